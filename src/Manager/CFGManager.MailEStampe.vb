' Holds a set of shared configuration values as properties with one pattern throughout: each
' getter returns a shared backing field held in memory, and each setter opens Generale.xml under
' the ConfigurationFiles folder of CFGManager.PathCartellaFileXML through
' fendalia.common.XMLFileConfig, writes the value under a named key with SetSetting, and only then
' updates the field. Getters never touch the file, so what they return is whatever was last
' assigned to the field. Each assignment opens the file again with its own XMLFileConfig instance,
' so setting several properties in a row writes to the file that many times. Two getters reshape
' the stored text on the way out; every other value is returned exactly as stored.
Namespace Manager
Partial Public Class CFGManager

    ''' <summary>
    ''' String value kept in mColoreDefaultInCreaPLeOrdini and saved under the key of the same name;
    ''' Nothing or an empty string is passed to SetSetting unchanged, since this setter does no
    ''' checking.
    ''' </summary>
    Public Shared Property ColoreDefaultInCreaPLeOrdini() As String
        Get
            Return mColoreDefaultInCreaPLeOrdini
        End Get
        Set(ByVal value As String)
            ' The path is rebuilt from CFGManager.PathCartellaFileXML on every assignment, so a
            ' change to that folder affects later writes from every setter in this class.
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' Writing to the file comes before updating the field: if SetSetting throws, the
            ' exception leaves the setter before the assignment, and the cached value keeps its
            ' old content instead of disagreeing with the file.
            fileXml.SetSetting("ColoreDefaultInCreaPLeOrdini", value)
            ' From here on the getter returns the new value; there is no comparison with the old
            ' one, so assigning the same value still rewrites the key.
            mColoreDefaultInCreaPLeOrdini = value
            ' Only clears the local reference; the setter calls no Close or Dispose on the
            ' XMLFileConfig instance.
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Integer kept in mQtaDefaultInCreaPLeOrdini; any Int32 is accepted and saved, including zero
    ''' and negative numbers, because no range check is made here.
    ''' </summary>
    Public Shared Property QtaDefaultInCreaPLeOrdini() As Integer
        Get
            Return mQtaDefaultInCreaPLeOrdini
        End Get
        Set(ByVal value As Integer)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("QtaDefaultInCreaPLeOrdini", value)
            mQtaDefaultInCreaPLeOrdini = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Boolean flag saved under the key MarchioGruppoFamigliaGerarchici; the Boolean is handed to
    ''' SetSetting as is, and how it becomes text in the XML is left to that method.
    ''' </summary>
    Public Shared Property MarchioGruppoFamigliaGerarchici() As Boolean
        Get
            Return mMarchioGruppoFamigliaGerarchici
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("MarchioGruppoFamigliaGerarchici", value)
            mMarchioGruppoFamigliaGerarchici = value
            fileXml = Nothing
        End Set
    End Property


    ''' <summary>
    ''' Boolean saved under BackupAutomaticoStoricizzazione; it is stored independently of
    ''' PathBackupStoricizzazione, and nothing in this class checks that one is set when the other
    ''' is.
    ''' </summary>
    Public Shared Property BackupAutomaticoStoricizzazione() As Boolean
        Get
            Return mBackupAutomaticoStoricizzazione
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("BackupAutomaticoStoricizzazione", value)
            mBackupAutomaticoStoricizzazione = value
            fileXml = Nothing
        End Set
    End Property


    ''' <summary>
    ''' Boolean saved under RichiediBarcode, with the same write-then-cache order as every other
    ''' setter here.
    ''' </summary>
    Public Shared Property RichiediBarcode() As Boolean
        Get
            Return mRichiediBarcode
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("RichiediBarcode", value)
            mRichiediBarcode = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Boolean saved under IDArticoloDaBarcode; this code keeps it apart from RichiediBarcode, and
    ''' the two can hold any combination of values.
    ''' </summary>
    Public Shared Property IDArticoloDaBarcode() As Boolean
        Get
            Return mIDArticoloDaBarcode
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("IDArticoloDaBarcode", value)
            mIDArticoloDaBarcode = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Path stored as plain text under PathBackupStoricizzazione; unlike PathFileFigurini, its
    ''' getter adds no trailing backslash, so "D:\Backup" comes back exactly as "D:\Backup".
    ''' </summary>
    Public Shared Property PathBackupStoricizzazione() As String
        Get
            Return mPathBackupStoricizzazione
        End Get
        Set(ByVal value As String)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("PathBackupStoricizzazione", value)
            mPathBackupStoricizzazione = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Boolean saved under RipulisciDaArticoliNonUsati; the setter only records the choice and
    ''' starts no work of its own.
    ''' </summary>
    Public Shared Property RipulisciDaArticoliNonUsati() As Boolean
        Get
            Return mRipulisciDaArticoliNonUsati
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("RipulisciDaArticoliNonUsati", value)
            mRipulisciDaArticoliNonUsati = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Typed as the ArticoliManager.TipoGestione enum, so callers can only assign values of that
    ''' type, although an integer cast to the enum type compiles even if it matches no named member.
    ''' </summary>
    Public Shared Property TipoGestioneArticolo() As ArticoliManager.TipoGestione
        Get
            Return mTipoGestioneArticolo
        End Get
        Set(ByVal value As ArticoliManager.TipoGestione)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' The enum value is passed straight to SetSetting; the form it takes in the file
            ' depends on that method, and anything reading the key back must accept that same
            ' form.
            fileXml.SetSetting("TipoGestioneArticolo", value)
            mTipoGestioneArticolo = value
            fileXml = Nothing
        End Set
    End Property
 
    ''' <summary>
    ''' String saved under FileEtichettaBarcode; the name is stored as given and this setter does
    ''' not check that such a file exists.
    ''' </summary>
    Public Shared Property FileEtichettaBarcode() As String
        Get
            Return mFileEtichettaBarcode
        End Get
        Set(ByVal value As String)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("FileEtichettaBarcode", value)
            mFileEtichettaBarcode = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Boolean saved under AbilitaStampeBarcode.
    ''' </summary>
    Public Shared Property AbilitaStampeBarcode() As Boolean
        Get
            Return mAbilitaStampeBarcode
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("AbilitaStampeBarcode", value)
            mAbilitaStampeBarcode = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The property name and the storage names differ: this reads and writes
    ''' mGestioneArticoliconStagione and the XML key GestioneArticoliconStagione, so a search of
    ''' Generale.xml for StagioneCommercialeDaStgArticolo finds nothing.
    ''' </summary>
    Public Shared Property StagioneCommercialeDaStgArticolo() As Boolean
        Get
            Return mGestioneArticoliconStagione
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' The key written here is GestioneArticoliconStagione; renaming it would leave values
            ' already in the file under the old key.
            fileXml.SetSetting("GestioneArticoliconStagione", value)
            mGestioneArticoliconStagione = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Boolean saved under ApriCassettoFineScontrino.
    ''' </summary>
    Public Shared Property ApriCassettoFineScontrino() As Boolean
        Get
            Return mApriCassettoFineScontrino
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("ApriCassettoFineScontrino", value)
            mApriCassettoFineScontrino = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Boolean saved under AbilitaStatisticheScontrino.
    ''' </summary>
    Public Shared Property AbilitaStatisticheScontrino() As Boolean
        Get
            Return mAbilitaStatisticheScontrino
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("AbilitaStatisticheScontrino", value)
            mAbilitaStatisticheScontrino = value
            fileXml = Nothing
        End Set
    End Property


    ''' <summary>
    ''' Boolean saved under VisualizzaPunti; it is stored independently of EuroPerPunto.
    ''' </summary>
    Public Shared Property VisualizzaPunti() As Boolean
        Get
            Return mVisualizzaPunti
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("VisualizzaPunti", value)
            mVisualizzaPunti = value
            fileXml = Nothing
        End Set
    End Property
     
    ''' <summary>
    ''' Decimal kept in mEuroPerPunto; zero and negative amounts are accepted and saved, because the
    ''' setter does no validation, so any division by this value must guard against zero itself.
    ''' </summary>
    Public Shared Property EuroPerPunto() As Decimal
        Get
            Return mEuroPerPunto
        End Get
        Set(ByVal value As Decimal)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("EuroPerPunto", value)
            mEuroPerPunto = value
            fileXml = Nothing
        End Set
    End Property
     
    ''' <summary>
    ''' Boolean saved under ChiediStagioneArticoli.
    ''' </summary>
    Public Shared Property ChiediStagioneArticoli() As Boolean
        Get
            Return mChiediStagioneArticoli
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("ChiediStagioneArticoli", value)
            mChiediStagioneArticoli = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Boolean saved under ChiediDettaglioStagioneArticoli; this code does not make it depend on
    ''' ChiediStagioneArticoli, so it can be True while that one is False.
    ''' </summary>
    Public Shared Property ChiediDettaglioStagioneArticoli() As Boolean
        Get
            Return mChiediDettaglioStagioneArticoli
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("ChiediDettaglioStagioneArticoli", value)
            mChiediDettaglioStagioneArticoli = value
            fileXml = Nothing
        End Set
    End Property


    ''' <summary>
    ''' Boolean saved under StampaScontrinoSupplementare, a key separate from
    ''' StampaScontrinoAggiuntivo even though the names are close.
    ''' </summary>
    Public Shared Property StampaScontrinoSupplementare() As Boolean
        Get
            Return mStampaScontrinoSupplementare
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("StampaScontrinoSupplementare", value)
            mStampaScontrinoSupplementare = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Boolean saved under StampaScontrinoAggiuntivo; the printer name, header, text length, wait
    ''' interval and count read by the properties further down are stored under their own keys
    ''' whatever this flag holds.
    ''' </summary>
    Public Shared Property StampaScontrinoAggiuntivo() As Boolean
        Get
            Return mStampaScontrinoAggiuntivo
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("StampaScontrinoAggiuntivo", value)
            mStampaScontrinoAggiuntivo = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Boolean saved under AttivaAutomaticamente2Scontrino.
    ''' </summary>
    Public Shared Property AttivaAutomaticamente2Scontrino() As Boolean
        Get
            Return mAttivaAutomaticamente2Scontrino
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("AttivaAutomaticamente2Scontrino", value)
            mAttivaAutomaticamente2Scontrino = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Boolean saved under StampaBarcodeGrafico.
    ''' </summary>
    Public Shared Property StampaBarcodeGrafico() As Boolean
        Get
            Return mStampaBarcodeGrafico
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("StampaBarcodeGrafico", value)
            mStampaBarcodeGrafico = value
            fileXml = Nothing
        End Set
    End Property


    ''' <summary>
    ''' Integer saved under CassaOlivettiLineeOutput; any Int32, zero and negatives included, is
    ''' accepted without a range check.
    ''' </summary>
    Public Shared Property CassaOlivettiLineeOutput() As Integer
        Get
            Return mCassaOlivettiLineeOutput
        End Get
        Set(ByVal value As Integer)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("CassaOlivettiLineeOutput", value)
            mCassaOlivettiLineeOutput = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Boolean saved under StampaDirettamenteEtichette.
    ''' </summary>
    Public Shared Property StampaDirettamenteEtichette() As Boolean
        Get
            Return mStampaDirettamenteEtichette
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("StampaDirettamenteEtichette", value)
            mStampaDirettamenteEtichette = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Boolean saved under DeduzioniConSconti.
    ''' </summary>
    Public Shared Property DeduzioniConSconti() As Boolean
        Get
            Return mDeduzioniConSconti
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("DeduzioniConSconti", value)
            mDeduzioniConSconti = value
            fileXml = Nothing
        End Set
    End Property


    ''' <summary>
    ''' Printer name saved under StampanteEtichette exactly as given; the setter does not check that
    ''' such a printer is installed.
    ''' </summary>
    Public Shared Property StampanteEtichette() As String
        Get
            Return mStampanteEtichette
        End Get
        Set(ByVal value As String)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("StampanteEtichette", value)
            mStampanteEtichette = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Plain Integer rather than an enum, so any number can be saved under TipoBarcode; code that
    ''' reads it has to handle values it doesn't recognise.
    ''' </summary>
    Public Shared Property TipoBarcode() As Integer
        Get
            Return mTipoBarcode
        End Get
        Set(ByVal value As Integer)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("TipoBarcode", value)
            mTipoBarcode = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' String saved under RecapitoTelefono with no format check.
    ''' </summary>
    Public Shared Property RecapitoTelefono() As String
        Get
            Return mRecapitoTelefono
        End Get
        Set(ByVal value As String)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("RecapitoTelefono", value)
            mRecapitoTelefono = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' String saved under RecapitoMail; the setter does not check the address format.
    ''' </summary>
    Public Shared Property RecapitoMail() As String
        Get
            Return mRecapitoMail
        End Get
        Set(ByVal value As String)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("RecapitoMail", value)
            mRecapitoMail = value
            fileXml = Nothing
        End Set
    End Property


    ''' <summary>
    ''' Host name for SMTP saved under SmtpAddress as plain text; together with SmtpPort,
    ''' SmtpSSLEnable, SmtpUser and SmtpPassword it makes up the SMTP settings, each under its own
    ''' key and each saved by its own file write.
    ''' </summary>
    Public Shared Property SmtpAddress() As String
        Get
            Return mSmtpAddress
        End Get
        Set(ByVal value As String)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("SmtpAddress", value)
            mSmtpAddress = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Integer saved under SmtpPort; values outside the TCP port range 0 to 65535 are not rejected
    ''' here.
    ''' </summary>
    Public Shared Property SmtpPort() As Integer
        Get
            Return mSmtpPort
        End Get
        Set(ByVal value As Integer)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("SmtpPort", value)
            mSmtpPort = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Boolean saved under SmtpSSLEnable.
    ''' </summary>
    Public Shared Property SmtpSSLEnable() As Boolean
        Get
            Return mSmtpSSLEnable
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("SmtpSSLEnable", value)
            mSmtpSSLEnable = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' String saved under SmtpUser exactly as given.
    ''' </summary>
    Public Shared Property SmtpUser() As String
        Get
            Return mSmtpUser
        End Get
        Set(ByVal value As String)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("SmtpUser", value)
            mSmtpUser = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The password goes to SetSetting as the same string the caller assigns, and the getter hands
    ''' back that cached string; this code does no transformation of its own in either direction.
    ''' </summary>
    Public Shared Property SmtpPassword() As String
        Get
            Return mSmtpPassword
        End Get
        Set(ByVal value As String)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("SmtpPassword", value)
            mSmtpPassword = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The property name and the key differ: the cache is mInviaMailBollaClienteDestinatario but
    ''' the XML key is InviaMailBollaAlCliente.
    ''' </summary>
    Public Shared Property InviaMailBollaClienteDestinatario() As Boolean
        Get
            Return mInviaMailBollaClienteDestinatario
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' The XML key is InviaMailBollaAlCliente, not the property name; code that reads
            ' Generale.xml directly must use this key.
            fileXml.SetSetting("InviaMailBollaAlCliente", value)
            mInviaMailBollaClienteDestinatario = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The cache is mInviaMailBollaNegozioDestinatario while the key written is
    ''' InviaMailBollaAlNegozio.
    ''' </summary>
    Public Shared Property InviaMailBollaNegozioDestinatario() As Boolean
        Get
            Return mInviaMailBollaNegozioDestinatario
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' The key is InviaMailBollaAlNegozio; it must stay as it is so that values already
            ' stored in the file keep being found.
            fileXml.SetSetting("InviaMailBollaAlNegozio", value)
            mInviaMailBollaNegozioDestinatario = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The cache is mInviaMailBollaNegozioMittente while the key written is
    ''' InviaMailBollaAlMittente.
    ''' </summary>
    Public Shared Property InviaMailBollaNegozioMittente() As Boolean
        Get
            Return mInviaMailBollaNegozioMittente
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' The key is InviaMailBollaAlMittente; of the three recipient flags, each is written
            ' to its own key, and saving one leaves the other two as they are.
            fileXml.SetSetting("InviaMailBollaAlMittente", value)
            mInviaMailBollaNegozioMittente = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Subject text saved under OggettoMailBolla as given; empty or Nothing is stored the same way.
    ''' </summary>
    Public Shared Property OggettoMailBolla() As String
        Get
            Return mOggettoMailBolla
        End Get
        Set(ByVal value As String)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("OggettoMailBolla", value)
            mOggettoMailBolla = value
            fileXml = Nothing
        End Set
    End Property


    ''' <summary>
    ''' Body text saved under CorpoMailBolla; line breaks and any placeholders in the text are
    ''' passed through to SetSetting untouched, and how they are kept in the XML depends on that
    ''' method.
    ''' </summary>
    Public Shared Property CorpoMailBolla() As String
        Get
            Return mCorpoMailBolla
        End Get
        Set(ByVal value As String)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("CorpoMailBolla", value)
            mCorpoMailBolla = value
            fileXml = Nothing
        End Set
    End Property


    ''' <summary>
    ''' Boolean saved under InviaMailPL; stored apart from the subject and body keys that follow.
    ''' </summary>
    Public Shared Property InviaMailPL() As Boolean
        Get
            Return mInviaMailPL
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("InviaMailPL", value)
            mInviaMailPL = value
            fileXml = Nothing
        End Set
    End Property


    ''' <summary>
    ''' Subject text saved under OggettoMailPL.
    ''' </summary>
    Public Shared Property OggettoMailPL() As String
        Get
            Return mOggettoMailPL
        End Get
        Set(ByVal value As String)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("OggettoMailPL", value)
            mOggettoMailPL = value
            fileXml = Nothing
        End Set
    End Property


    ''' <summary>
    ''' Body text saved under CorpoMailPL, passed through to SetSetting unchanged as for
    ''' CorpoMailBolla.
    ''' </summary>
    Public Shared Property CorpoMailPL() As String
        Get
            Return mCorpoMailPL
        End Get
        Set(ByVal value As String)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("CorpoMailPL", value)
            mCorpoMailPL = value
            fileXml = Nothing
        End Set
    End Property


    ''' <summary>
    ''' Boolean saved under ChiediNDocOrigineFattura.
    ''' </summary>
    Public Shared Property ChiediNDocOrigineFattura() As Boolean
        Get
            Return mChiediNDocOrigineFattura
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("ChiediNDocOrigineFattura", value)
            mChiediNDocOrigineFattura = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Boolean saved under ChiediStampaAlSalvaFattura.
    ''' </summary>
    Public Shared Property ChiediStampaAlSalvaFattura() As Boolean
        Get
            Return mChiediStampaAlSalvaFattura
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("ChiediStampaAlSalvaFattura", value)
            mChiediStampaAlSalvaFattura = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Boolean saved under StampaNote1InFattura.
    ''' </summary>
    Public Shared Property StampaNote1InFattura() As Boolean
        Get
            Return mStampaNote1InFattura
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("StampaNote1InFattura", value)
            mStampaNote1InFattura = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Boolean saved under AbilitaFatture; this code does not tie the other invoice settings above
    ''' to this flag.
    ''' </summary>
    Public Shared Property AbilitaFatture() As Boolean
        Get
            Return mAbilitaFatture
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("AbilitaFatture", value)
            mAbilitaFatture = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Boolean saved under SyncSitoWeb; setting it performs no synchronisation itself.
    ''' </summary>
    Public Shared Property SyncSitoWeb() As Boolean
        Get
            Return mSyncSitoWeb
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("SyncSitoWeb", value)
            mSyncSitoWeb = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Integer saved under TipoStampaContinuativi with no check against a fixed set of values.
    ''' </summary>
    Public Shared Property TipoStampaContinuativi() As Integer
        Get
            Return mTipoStampaContinuativi
        End Get
        Set(ByVal value As Integer)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("TipoStampaContinuativi", value)
            mTipoStampaContinuativi = value
            fileXml = Nothing
        End Set
    End Property


    ''' <summary>
    ''' Header text saved under TestataScontrinoAggiuntivo; its length is not compared with
    ''' LunghezzaMassimaTestoStampanteAggiuntiva here.
    ''' </summary>
    Public Shared Property TestataScontrinoAggiuntivo() As String
        Get
            Return mTestataScontrinoAggiuntivo
        End Get
        Set(ByVal value As String)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("TestataScontrinoAggiuntivo", value)
            mTestataScontrinoAggiuntivo = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Printer name saved under NomeStampanteScontrinoAggiuntivo, stored as given.
    ''' </summary>
    Public Shared Property NomeStampanteScontrinoAggiuntivo() As String
        Get
            Return mNomeStampanteScontrinoAggiuntivo
        End Get
        Set(ByVal value As String)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("NomeStampanteScontrinoAggiuntivo", value)
            mNomeStampanteScontrinoAggiuntivo = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Integer saved under LunghezzaMassimaTestoStampanteAggiuntiva; zero or negative values are
    ''' accepted, so code that cuts text to this length has to deal with them.
    ''' </summary>
    Public Shared Property LunghezzaMassimaTestoStampanteAggiuntiva() As Integer
        Get
            Return mLunghezzaMassimaTestoStampanteAggiuntiva
        End Get
        Set(ByVal value As Integer)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("LunghezzaMassimaTestoStampanteAggiuntiva", value)
            mLunghezzaMassimaTestoStampanteAggiuntiva = value
            fileXml = Nothing
        End Set
    End Property


    ''' <summary>
    ''' Integer saved under IntervalloAttesaStampanteAggiuntiva; the number is stored with no unit
    ''' conversion or lower bound.
    ''' </summary>
    Public Shared Property IntervalloAttesaStampanteAggiuntiva() As Integer
        Get
            Return mIntervalloAttesaStampanteAggiuntiva
        End Get
        Set(ByVal value As Integer)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("IntervalloAttesaStampanteAggiuntiva", value)
            mIntervalloAttesaStampanteAggiuntiva = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Integer saved under NumeroScontriniStampanteAggiuntiva; zero and negatives are stored like
    ''' any other value.
    ''' </summary>
    Public Shared Property NumeroScontriniStampanteAggiuntiva() As Integer
        Get
            Return mNumeroScontriniStampanteAggiuntiva
        End Get
        Set(ByVal value As Integer)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("NumeroScontriniStampanteAggiuntiva", value)
            mNumeroScontriniStampanteAggiuntiva = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The file keeps the extension exactly as assigned, but the getter always returns it with one
    ''' leading dot.
    ''' </summary>
    Public Shared Property EstensioneFileFigurini() As String
        Get
            ' A dot is added only when missing: "jpg" becomes ".jpg", ".jpg" stays ".jpg", and an
            ' empty string becomes "."; the field must not be Nothing when this runs, because
            ' StartsWith is called on it.
            Return If(mEstensioneFileFigurini.StartsWith("."), "", ".") & mEstensioneFileFigurini
        End Get
        Set(ByVal value As String)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("EstensioneFileFigurini", value)
            ' The raw value is cached, not the dotted form, so the dot is added again on every
            ' read and never written back to the file.
            mEstensioneFileFigurini = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The file keeps the folder exactly as assigned, but the getter always returns it ending in a
    ''' backslash, ready for a file name to be appended.
    ''' </summary>
    Public Shared Property PathFileFigurini() As String
        Get
            ' A backslash is added only when missing: "C:\Figurini" becomes "C:\Figurini\",
            ' "C:\Figurini\" is unchanged, and an empty string becomes "\"; the field must not be
            ' Nothing here, since EndsWith is called on it.
            Return mPathFileFigurini & If(mPathFileFigurini.EndsWith("\"), "", "\")
        End Get
        Set(ByVal value As String)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("PathFileFigurini", value)
            mPathFileFigurini = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Boolean saved under ImportAnagrafica; it is stored apart from the connection string and
    ''' queries below, which can be set whatever this flag holds.
    ''' </summary>
    Public Shared Property ImportAnagrafica() As Boolean
        Get
            Return mImportAnagrafica
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("ImportAnagrafica", value)
            mImportAnagrafica = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The property name differs from its storage: it reads and writes mStampaFigurini and the XML
    ''' key StampaFigurini, and it begins with a lower-case letter, which matters to callers only in
    ''' case-sensitive lookups such as reflection, since Visual Basic itself ignores case.
    ''' </summary>
    Public Shared Property mostraStampeFigurini() As Boolean
        Get
            Return mStampaFigurini
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' The key written is StampaFigurini, not mostraStampeFigurini.
            fileXml.SetSetting("StampaFigurini", value)
            mStampaFigurini = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Boolean saved under EsportaRecorsetStampaInTxt; the file name used with it comes from the
    ''' next property and is stored separately.
    ''' </summary>
    Public Shared Property EsportaRecorsetStampaInTxt() As Boolean
        Get
            Return mEsportaRecorsetStampaInTxt
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("EsportaRecorsetStampaInTxt", value)
            mEsportaRecorsetStampaInTxt = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' File name saved under EsportaRecorsetStampaInTxtNomeFile exactly as given; no folder or
    ''' extension is added, unlike the figurini properties.
    ''' </summary>
    Public Shared Property EsportaRecorsetStampaInTxtNomeFile() As String
        Get
            Return mEsportaRecorsetStampaInTxtNomeFile
        End Get
        Set(ByVal value As String)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("EsportaRecorsetStampaInTxtNomeFile", value)
            mEsportaRecorsetStampaInTxtNomeFile = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Connection string saved under CnnImportAnagrafica as plain text in the same file as the
    ''' other settings; it is not parsed or tested when assigned.
    ''' </summary>
    Public Shared Property CnnImportAnagrafica() As String
        Get
            Return mCnnImportAnagrafica
        End Get
        Set(ByVal value As String)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("CnnImportAnagrafica", value)
            mCnnImportAnagrafica = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Command text saved under CommandPreImport; the setter only stores it and runs nothing.
    ''' </summary>
    Public Shared Property CommandPreImport() As String
        Get
            Return mCommandPreImport
        End Get
        Set(ByVal value As String)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("CommandPreImport", value)
            mCommandPreImport = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Boolean saved under EseguiCommandPreImport; it is stored separately from CommandPreImport,
    ''' so the flag can be True while the command text is empty.
    ''' </summary>
    Public Shared Property EseguiCommandPreImport() As Boolean
        Get
            Return mEseguiCommandPreImport
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("EseguiCommandPreImport", value)
            mEseguiCommandPreImport = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Query text saved under QryImportArticoli; it is not checked or run when assigned, so errors
    ''' in it show up only where it is executed.
    ''' </summary>
    Public Shared Property QryImportArticoli() As String
        Get
            Return mQryImportArticoli
        End Get
        Set(ByVal value As String)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("QryImportArticoli", value)
            mQryImportArticoli = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Query text saved under QryImportTaglie, handled the same way as QryImportArticoli.
    ''' </summary>
    Public Shared Property QryImportTaglie() As String
        Get
            Return mQryImportTaglie
        End Get
        Set(ByVal value As String)
            Dim fileXml As New fendalia.common.XMLFileConfig(CFGManager.PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("QryImportTaglie", value)
            mQryImportTaglie = value
            fileXml = Nothing
        End Set
    End Property

End Class
End Namespace
