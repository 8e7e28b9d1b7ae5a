' Exposes application settings as shared properties of CFGManager. Each property pairs a cached
' backing field with a key in Generale.xml, which sits in the ConfigurationFiles folder under
' PathCartellaFileXML. Getters return only the cached field and never read the file. Nearly every
' setter builds an XMLFileConfig on that file, calls SetSetting with the new value and only then
' assigns the field, so a value reaches the cache only after SetSetting has returned. Activated
' and MaxSalvataggi are the two exceptions: their setters change the field alone. GetCOMParita and
' GetCOMStop translate stored integer codes into System.IO.Ports enum values.
Imports DorvoRio.fendalia.common

Namespace Manager
Partial Public Class CFGManager

    ''' <summary>
    ''' String kept under the key SyncDradetixFTPPrefisso. This setter passes the value to
    ''' SetSetting as given, with no trimming or null check.
    ''' </summary>
    Public Shared Property SyncDradetixFTPPrefisso() As String
        Get
            ' Returns the cached field only, so an edit made directly in Generale.xml after the
            ' field was filled is not seen through this getter.
            Return mSyncDradetixFTPPrefisso
        End Get
        Set(ByVal value As String)
            ' A new XMLFileConfig is built on every assignment. Setting several properties in a
            ' row therefore opens the same file path once per property.
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            ' The file write comes before the field update. If SetSetting throws, the exception
            ' skips the next line and mSyncDradetixFTPPrefisso keeps its previous value, so the
            ' cache never gets ahead of the write.
            fileXml.SetSetting("SyncDradetixFTPPrefisso", value)
            ' Every persisting setter below repeats these steps in this order: build the
            ' XMLFileConfig, call SetSetting with a key, assign the backing field, clear the
            ' local.
            mSyncDradetixFTPPrefisso = value
            ' Clearing the local only drops this method's reference to the XMLFileConfig; no other
            ' call is made on it here.
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' This key is separate from SyncDradetixFTPPrefisso, and setting one prefix never touches the
    ''' other.
    ''' </summary>
    Public Shared Property SyncFCDradetixFTPPrefisso() As String
        Get
            Return mSyncFCDradetixFTPPrefisso
        End Get
        Set(ByVal value As String)
            ' Same file and the same write-then-cache order as the prefix setter above; only the
            ' key string differs.
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("SyncFCDradetixFTPPrefisso", value)
            mSyncFCDradetixFTPPrefisso = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A Boolean stored under AutoFTP. The Boolean itself is handed to SetSetting, so its text form
    ''' in the file is decided by XMLFileConfig, not here.
    ''' </summary>
    Public Shared Property AutoFTP() As Boolean
        Get
            Return mAutoFTP
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("AutoFTP", value)
            mAutoFTP = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A Boolean under TempiDiEsecuzione, written and cached in the same order as the others.
    ''' </summary>
    Public Shared Property TempiDiEsecuzione() As Boolean
        Get
            Return mTempiDiEsecuzione
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("TempiDiEsecuzione", value)
            mTempiDiEsecuzione = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A Decimal under SogliaPrezzoBloccoClient. There is no sign or range check, so zero or a
    ''' negative amount is written and cached exactly as given.
    ''' </summary>
    Public Shared Property SogliaPrezzoBloccoClient() As Decimal
        Get
            Return mSogliaPrezzoBloccoClient
        End Get
        Set(ByVal value As Decimal)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("SogliaPrezzoBloccoClient", value)
            mSogliaPrezzoBloccoClient = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A Boolean under ChiediPrezzoBloccoClient. It is a separate key from the Decimal threshold
    ''' above, and setting one never rewrites the other.
    ''' </summary>
    Public Shared Property ChiediPrezzoBloccoClient() As Boolean
        Get
            Return mChiediPrezzoBloccoClient
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("ChiediPrezzoBloccoClient", value)
            mChiediPrezzoBloccoClient = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The property name and the storage differ here. The value goes to the key EscludiPromo and
    ''' the field mEscludiPromo, so anything reading the XML directly must look for EscludiPromo,
    ''' not EscludiPromoDaVendita.
    ''' </summary>
    Public Shared Property EscludiPromoDaVendita() As Boolean
        Get
            Return mEscludiPromo
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("EscludiPromo", value)
            mEscludiPromo = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' An Integer under TimeoutConnessioneCassa. This code fixes no unit, and zero or negative
    ''' values are accepted unchanged.
    ''' </summary>
    Public Shared Property TimeoutConnessioneCassa() As Integer
        Get
            Return mTimeoutConnessioneCassa
        End Get
        Set(ByVal value As Integer)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("TimeoutConnessioneCassa", value)
            mTimeoutConnessioneCassa = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' An Integer under COMPorta, stored with no range check in this setter.
    ''' </summary>
    Public Shared Property COMPorta() As Integer
        Get
            Return mCOMPorta
        End Get
        Set(ByVal value As Integer)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("COMPorta", value)
            mCOMPorta = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' An Integer under COMVelocita, passed through without validation. Any value the caller
    ''' supplies is written and cached.
    ''' </summary>
    Public Shared Property COMVelocita() As Integer
        Get
            Return mCOMVelocita
        End Get
        Set(ByVal value As Integer)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("COMVelocita", value)
            mCOMVelocita = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Maps the stored COMParita code to a Parity value: 0 gives Even, 1 gives Odd, 2 gives None.
    ''' Any other code matches no Case, and the getter ends without a Return, yielding the enum
    ''' default 0, which is Parity.None. For example, a stored 3 reads as None, and Mark or Space
    ''' can never come out of this property.
    ''' </summary>
    Public Shared ReadOnly Property GetCOMParita() As System.IO.Ports.Parity
        Get
            ' The stored codes are not the enum's own numbers (Parity.Even is 2 and Parity.Odd is
            ' 1), so the integer cannot simply be cast to Parity.
            Select Case mCOMParita
                Case 0
                    Return IO.Ports.Parity.Even
                Case 1
                    Return IO.Ports.Parity.Odd
                Case 2
                    Return IO.Ports.Parity.None
            End Select
        End Get
    End Property

    ''' <summary>
    ''' The raw code behind GetCOMParita. The setter accepts any Integer, so a value outside 0 to 2
    ''' is persisted and cached as is and shows up only as Parity.None when read through
    ''' GetCOMParita.
    ''' </summary>
    Public Shared Property COMParita() As Integer
        Get
            Return mCOMParita
        End Get
        Set(ByVal value As Integer)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("COMParita", value)
            mCOMParita = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Maps COMStop codes: 0 gives One, 1 gives OnePointFive, 2 gives Two, 3 gives None. Any other
    ''' code falls through to the default StopBits value 0, which is StopBits.None, so a stored 7
    ''' reads the same as a stored 3.
    ''' </summary>
    Public Shared ReadOnly Property GetCOMStop() As System.IO.Ports.StopBits
        Get
            ' This numbering differs from StopBits itself, where One is 1 and OnePointFive is 3.
            ' Code 1 therefore yields one and a half stop bits, not one. Changing either table
            ' means changing the other too, or stored values will map differently.
            Select Case mCOMStop
                Case 0
                    Return System.IO.Ports.StopBits.One
                Case 1
                    Return System.IO.Ports.StopBits.OnePointFive
                Case 2
                    Return System.IO.Ports.StopBits.Two
                Case 3
                    Return System.IO.Ports.StopBits.None
            End Select
        End Get
    End Property

    ''' <summary>
    ''' The raw COMStop code, stored under the key COMStop. The setter does not check it against the
    ''' four codes GetCOMStop understands.
    ''' </summary>
    Public Shared Property COMStop() As Integer
        Get
            Return mCOMStop
        End Get
        Set(ByVal value As Integer)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("COMStop", value)
            mCOMStop = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' An Integer under COMDataBits, passed straight through. Unlike parity and stop bits, it has
    ''' no translating getter, so callers get the stored number itself.
    ''' </summary>
    Public Shared Property COMDataBits() As Integer
        Get
            Return mCOMDataBits
        End Get
        Set(ByVal value As Integer)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("COMDataBits", value)
            mCOMDataBits = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' An Integer code under TipoCassa. Any Integer is accepted and stored, and this file gives no
    ''' code a meaning.
    ''' </summary>
    Public Shared Property TipoCassa() As Integer
        Get
            Return mTipoCassa
        End Get
        Set(ByVal value As Integer)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("TipoCassa", value)
            mTipoCassa = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' An Integer under MillisecondiAttesaCustom with no lower bound, so zero or negative values
    ''' are stored as given.
    ''' </summary>
    Public Shared Property MillisecondiAttesaCustom() As Integer
        Get
            Return mMillisecondiAttesaCustom
        End Get
        Set(ByVal value As Integer)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("MillisecondiAttesaCustom", value)
            mMillisecondiAttesaCustom = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' An Integer under ByteBufferCustom, also unchecked. A zero is written and cached like any
    ''' other value.
    ''' </summary>
    Public Shared Property ByteBufferCustom() As Integer
        Get
            Return mByteBufferCustom
        End Get
        Set(ByVal value As Integer)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("ByteBufferCustom", value)
            mByteBufferCustom = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A Boolean under ChiudiScontrino, with the standard write-then-cache setter.
    ''' </summary>
    Public Shared Property ChiudiScontrino() As Boolean
        Get
            Return mChiudiScontrino
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("ChiudiScontrino", value)
            mChiudiScontrino = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A Boolean under ControllaTotaleCassa. This flag and the other flags in this file are
    ''' separate keys, and setting one leaves the rest of the file's keys to SetSetting alone.
    ''' </summary>
    Public Shared Property ControllaTotaleCassa() As Boolean
        Get
            Return mControllaTotaleCassa
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("ControllaTotaleCassa", value)
            mControllaTotaleCassa = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Each Rpt Boolean from here writes a key equal to its own property name; RptTimeoutComandoSql
    ''' below is the only Rpt property that breaks that pattern.
    ''' </summary>
    Public Shared Property RptGiacenzaClient() As Boolean
        Get
            Return mRptGiacenzaClient
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("RptGiacenzaClient", value)
            mRptGiacenzaClient = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A Boolean under RptOrdinatoGiacenzaClient, separate from RptGiacenzaClient above. Setting
    ''' one does not change the other.
    ''' </summary>
    Public Shared Property RptOrdinatoGiacenzaClient() As Boolean
        Get
            Return mRptOrdinatoGiacenzaClient
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("RptOrdinatoGiacenzaClient", value)
            mRptOrdinatoGiacenzaClient = value
            fileXml = Nothing
        End Set
    End Property
    ''' <summary>
    ''' A Boolean under RptCostoVenduto.
    ''' </summary>
    Public Shared Property RptCostoVenduto() As Boolean
        Get
            Return mRptCostoVenduto
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("RptCostoVenduto", value)
            mRptCostoVenduto = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A Boolean under RptGiacenzaNegativa.
    ''' </summary>
    Public Shared Property RptGiacenzaNegativa() As Boolean
        Get
            Return mRptGiacenzaNegativa
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("RptGiacenzaNegativa", value)
            mRptGiacenzaNegativa = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Stored under the key RptCmdTimeoutMs but cached in mRptTimeoutComandoSql, so the XML entry
    ''' does not carry the property name. No conversion is done, and the Integer goes to the file
    ''' and the cache exactly as given.
    ''' </summary>
    Public Shared Property RptTimeoutComandoSql() As Integer
        Get
            Return mRptTimeoutComandoSql
        End Get
        Set(ByVal value As Integer)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("RptCmdTimeoutMs", value)
            mRptTimeoutComandoSql = value
            fileXml = Nothing
        End Set
    End Property
    ''' <summary>
    ''' A Boolean under NuovoArticoloDaScontrino.
    ''' </summary>
    Public Shared Property NuovoArticoloDaScontrino() As Boolean
        Get
            Return mNuovoArticoloDaScontrino
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("NuovoArticoloDaScontrino", value)
            mNuovoArticoloDaScontrino = value
            fileXml = Nothing
        End Set
    End Property
    ''' <summary>
    ''' An Integer count under GiorniDiSincronizzazione with no range check. Zero or negative values
    ''' are stored unchanged.
    ''' </summary>
    Public Shared Property GiorniDiSincronizzazione() As Integer
        Get
            Return mGiorniDiSincronizzazione
        End Get
        Set(ByVal value As Integer)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("GiorniDiSincronizzazione", value)
            mGiorniDiSincronizzazione = value
            fileXml = Nothing
        End Set
    End Property
    ''' <summary>
    ''' The three Beep flags that start here are independent. Each one writes its own key named
    ''' after its property.
    ''' </summary>
    Public Shared Property BeepSuInserimentoArticoliInScontrino() As Boolean
        Get
            Return mBeepSuInserimentoArticoliInScontrino
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("BeepSuInserimentoArticoliInScontrino", value)
            mBeepSuInserimentoArticoliInScontrino = value
            fileXml = Nothing
        End Set
    End Property
    ''' <summary>
    ''' A Boolean under BeepSuRichiestaPrezzo.
    ''' </summary>
    Public Shared Property BeepSuRichiestaPrezzo() As Boolean
        Get
            Return mBeepSuRichiestaPrezzo
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("BeepSuRichiestaPrezzo", value)
            mBeepSuRichiestaPrezzo = value
            fileXml = Nothing
        End Set
    End Property
    ''' <summary>
    ''' A Boolean under BeepSuRichiestaTagliaColore.
    ''' </summary>
    Public Shared Property BeepSuRichiestaTagliaColore() As Boolean
        Get
            Return mBeepSuRichiestaTagliaColore
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("BeepSuRichiestaTagliaColore", value)
            mBeepSuRichiestaTagliaColore = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A Long under ActivationKey, written and cached in the same order as the rest. Only the local
    ''' is named tEC here instead of fileXml.
    ''' </summary>
    Public Shared Property ActivationKey() As Long
        Get
            Return mActivationKey
        End Get
        Set(ByVal value As Long)
            Dim tEC As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            tEC.SetSetting("ActivationKey", value)
            mActivationKey = value
            tEC = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Unlike its neighbours, this setter only assigns mActivated and writes nothing to
    ''' Generale.xml. Setting it leaves the file exactly as it was.
    ''' </summary>
    Public Shared Property Activated() As Boolean
        Get
            Return mActivated
        End Get
        Set(ByVal value As Boolean)
            mActivated = value
        End Set
    End Property

    ''' <summary>
    ''' Like Activated, this setter only assigns mMaxSalvataggi. No key is written, and any Integer,
    ''' including zero or a negative value, is accepted.
    ''' </summary>
    Public Shared Property MaxSalvataggi() As Integer
        Get
            Return mMaxSalvataggi
        End Get
        Set(ByVal value As Integer)
            mMaxSalvataggi = value
        End Set
    End Property

    ''' <summary>
    ''' A Boolean under ModuloInventario.
    ''' </summary>
    Public Shared Property ModuloInventario() As Boolean
        Get
            Return mModuloInventario
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("ModuloInventario", value)
            mModuloInventario = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A Boolean under SommaQtaInventariate, stored separately from ModuloInventario. Turning that
    ''' module flag off does not reset this one.
    ''' </summary>
    Public Shared Property SommaQtaInventariate() As Boolean
        Get
            Return mSommaQtaInventariate
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("SommaQtaInventariate", value)
            mSommaQtaInventariate = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A Boolean under BloccaDescrizione.
    ''' </summary>
    Public Shared Property BloccaDescrizione() As Boolean
        Get
            Return mBloccaDescrizione
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("BloccaDescrizione", value)
            mBloccaDescrizione = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A String under CartellaInputCassaFiscale, stored as given. This setter does not test whether
    ''' the string names an existing location.
    ''' </summary>
    Public Shared Property CartellaInputCassaFiscale() As String
        Get
            Return mCartellaInputCassaFiscale
        End Get
        Set(ByVal value As String)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("CartellaInputCassaFiscale", value)
            mCartellaInputCassaFiscale = value
            fileXml = Nothing
        End Set
    End Property
    ''' <summary>
    ''' A String under CartellaOutputCassaFiscale. It is independent of the input string above, so
    ''' the two may be set to the same value without any check here.
    ''' </summary>
    Public Shared Property CartellaOutputCassaFiscale() As String
        Get
            Return mCartellaOutputCassaFiscale
        End Get
        Set(ByVal value As String)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("CartellaOutputCassaFiscale", value)
            mCartellaOutputCassaFiscale = value
            fileXml = Nothing
        End Set
    End Property
    ''' <summary>
    ''' A String under EseguibileCassa, stored as given with no existence check in this setter.
    ''' </summary>
    Public Shared Property EseguibileCassa() As String
        Get
            Return mEseguibileCassa
        End Get
        Set(ByVal value As String)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("EseguibileCassa", value)
            mEseguibileCassa = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A Boolean under EscludiUltimaPLInventario.
    ''' </summary>
    Public Shared Property EscludiUltimaPLInventario() As Boolean
        Get
            Return mEscludiUltimaPLInventario
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("EscludiUltimaPLInventario", value)
            mEscludiUltimaPLInventario = value
            fileXml = Nothing
        End Set
    End Property
    ''' <summary>
    ''' A Boolean under RaggruppaInventario.
    ''' </summary>
    Public Shared Property RaggruppaInventario() As Boolean
        Get
            Return mRaggruppaInventario
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("RaggruppaInventario", value)
            mRaggruppaInventario = value
            fileXml = Nothing
        End Set
    End Property
    ''' <summary>
    ''' A Boolean under ModalitaLibri.
    ''' </summary>
    Public Shared Property ModalitaLibri() As Boolean
        Get
            Return mModalitaLibri
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("ModalitaLibri", value)
            mModalitaLibri = value
            fileXml = Nothing
        End Set
    End Property
    ''' <summary>
    ''' Each Disabilita Boolean from here writes one key. Most keys match their property names, but
    ''' DisabilitaNrViaggioPL and DisabilitaUscitaOrdine use shorter keys.
    ''' </summary>
    Public Shared Property DisabilitaReparto() As Boolean
        Get
            Return mDisabilitaReparto
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("DisabilitaReparto", value)
            mDisabilitaReparto = value
            fileXml = Nothing
        End Set
    End Property
    ''' <summary>
    ''' A Boolean under DisabilitaModello.
    ''' </summary>
    Public Shared Property DisabilitaModello() As Boolean
        Get
            Return mDisabilitaModello
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("DisabilitaModello", value)
            mDisabilitaModello = value
            fileXml = Nothing
        End Set
    End Property
    ''' <summary>
    ''' A Boolean under DisabilitaGruppo.
    ''' </summary>
    Public Shared Property DisabilitaGruppo() As Boolean
        Get
            Return mDisabilitaGruppo
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("DisabilitaGruppo", value)
            mDisabilitaGruppo = value
            fileXml = Nothing
        End Set
    End Property
    ''' <summary>
    ''' A Boolean under DisabilitaSesso.
    ''' </summary>
    Public Shared Property DisabilitaSesso() As Boolean
        Get
            Return mDisabilitaSesso
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("DisabilitaSesso", value)
            mDisabilitaSesso = value
            fileXml = Nothing
        End Set
    End Property
    ''' <summary>
    ''' A Boolean under DisabilitaFamiglia.
    ''' </summary>
    Public Shared Property DisabilitaFamiglia() As Boolean
        Get
            Return mDisabilitaFamiglia
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("DisabilitaFamiglia", value)
            mDisabilitaFamiglia = value
            fileXml = Nothing
        End Set
    End Property
    ''' <summary>
    ''' A Boolean under DisabilitaTipologia.
    ''' </summary>
    Public Shared Property DisabilitaTipologia() As Boolean
        Get
            Return mDisabilitaTipologia
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("DisabilitaTipologia", value)
            mDisabilitaTipologia = value
            fileXml = Nothing
        End Set
    End Property
    ''' <summary>
    ''' A Boolean under DisabilitaStagione.
    ''' </summary>
    Public Shared Property DisabilitaStagione() As Boolean
        Get
            Return mDisabilitaStagione
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("DisabilitaStagione", value)
            mDisabilitaStagione = value
            fileXml = Nothing
        End Set
    End Property
    ''' <summary>
    ''' The key is DisabilitaViaggio and the field is mDisabilitaViaggio, not the property name. A
    ''' search of the XML for DisabilitaNrViaggioPL finds nothing.
    ''' </summary>
    Public Shared Property DisabilitaNrViaggioPL() As Boolean
        Get
            Return mDisabilitaViaggio
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("DisabilitaViaggio", value)
            mDisabilitaViaggio = value
            fileXml = Nothing
        End Set
    End Property
    ''' <summary>
    ''' Stored under the key DisabilitaUscita and the field mDisabilitaUscita, so this is another
    ''' property whose name differs from its XML entry.
    ''' </summary>
    Public Shared Property DisabilitaUscitaOrdine() As Boolean
        Get
            Return mDisabilitaUscita
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("DisabilitaUscita", value)
            mDisabilitaUscita = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A String under TagliaDefault, passed to SetSetting without trimming or an empty check.
    ''' </summary>
    Public Shared Property TagliaDefault() As String
        Get
            Return mTagliaDefault
        End Get
        Set(ByVal value As String)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("TagliaDefault", value)
            mTagliaDefault = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A String under ColoreDefault, handled the same way as TagliaDefault.
    ''' </summary>
    Public Shared Property ColoreDefault() As String
        Get
            Return mColoreDefault
        End Get
        Set(ByVal value As String)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("ColoreDefault", value)
            mColoreDefault = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A Boolean under DisabilitaTagliaColore. Setting it does not clear or change TagliaDefault or
    ''' ColoreDefault.
    ''' </summary>
    Public Shared Property DisabilitaTagliaColore() As Boolean
        Get
            Return mDisabilitaTagliaColore
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("DisabilitaTagliaColore", value)
            mDisabilitaTagliaColore = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A Boolean under AbilitaGruppiTaglie.
    ''' </summary>
    Public Shared Property AbilitaGruppiTaglie() As Boolean
        Get
            Return mAbilitaGruppiTaglie
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("AbilitaGruppiTaglie", value)
            mAbilitaGruppiTaglie = value
            fileXml = Nothing
        End Set
    End Property
    ''' <summary>
    ''' A Boolean under AbilitaBolleToPL. Each related flag below has its own key, so setting this
    ''' one to False leaves CreaPLdaBolla and ChiediPathBolleToPL as they were.
    ''' </summary>
    Public Shared Property AbilitaBolleToPL() As Boolean
        Get
            Return mAbilitaBolleToPL
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("AbilitaBolleToPL", value)
            mAbilitaBolleToPL = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A Boolean under CreaPLdaBolla.
    ''' </summary>
    Public Shared Property CreaPLdaBolla() As Boolean
        Get
            Return mCreaPLdaBolla
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("CreaPLdaBolla", value)
            mCreaPLdaBolla = value
            fileXml = Nothing
        End Set
    End Property
    ''' <summary>
    ''' A Boolean under ControllaPLDaCaricare.
    ''' </summary>
    Public Shared Property ControllaPLDaCaricare() As Boolean
        Get
            Return mControllaPLDaCaricare
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("ControllaPLDaCaricare", value)
            mControllaPLDaCaricare = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A Boolean under ChiediPathBolleToPL.
    ''' </summary>
    Public Shared Property ChiediPathBolleToPL() As Boolean
        Get
            Return mChiediPathBolleToPL
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("ChiediPathBolleToPL", value)
            mChiediPathBolleToPL = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A Boolean under StampaBarcodeInScontrino.
    ''' </summary>
    Public Shared Property StampaBarcodeInScontrino() As Boolean
        Get
            Return mStampaBarcodeInScontrino
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("StampaBarcodeInScontrino", value)
            mStampaBarcodeInScontrino = value
            fileXml = Nothing
        End Set
    End Property
    ''' <summary>
    ''' A Boolean under MessaggiDebugCassa.
    ''' </summary>
    Public Shared Property MessaggiDebugCassa() As Boolean
        Get
            Return mMessaggiDebugCassa
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("MessaggiDebugCassa", value)
            mMessaggiDebugCassa = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A Boolean under CreaPLeOrdini. Enabling it does not set either of the two Forza flags below,
    ''' which keep their own keys.
    ''' </summary>
    Public Shared Property CreaPLeOrdini() As Boolean
        Get
            Return mCreaPLeOrdini
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("CreaPLeOrdini", value)
            mCreaPLeOrdini = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A Boolean under ScontaPL.
    ''' </summary>
    Public Shared Property ScontaPL() As Boolean
        Get
            Return mScontaPL
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("ScontaPL", value)
            mScontaPL = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A Boolean under ForzaEsistenzaArticoliInCreaPLeOrdini, independent of CreaPLeOrdini.
    ''' </summary>
    Public Shared Property ForzaEsistenzaArticoliInCreaPLeOrdini() As Boolean
        Get
            Return mForzaEsistenzaArticoliInCreaPLeOrdini
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("ForzaEsistenzaArticoliInCreaPLeOrdini", value)
            mForzaEsistenzaArticoliInCreaPLeOrdini = value
            fileXml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A Boolean under ForzaStagioneArticoliInCreaPLeOrdini. Like every persisting setter here, it
    ''' writes the file before caching, so a failing SetSetting leaves the old value in
    ''' mForzaStagioneArticoliInCreaPLeOrdini.
    ''' </summary>
    Public Shared Property ForzaStagioneArticoliInCreaPLeOrdini() As Boolean
        Get
            Return mForzaStagioneArticoliInCreaPLeOrdini
        End Get
        Set(ByVal value As Boolean)
            Dim fileXml As XMLFileConfig = New XMLFileConfig(CFGManager.PathCartellaFileXML + "\ConfigurationFiles\Generale.xml")
            fileXml.SetSetting("ForzaStagioneArticoliInCreaPLeOrdini", value)
            mForzaStagioneArticoliInCreaPLeOrdini = value
            fileXml = Nothing
        End Set
    End Property


End Class
End Namespace
