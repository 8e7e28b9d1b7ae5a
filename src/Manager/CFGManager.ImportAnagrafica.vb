' Stores settings as Shared properties of CFGManager, each backed by a shared field with an m
' prefix. Every getter returns its field and never touches a file. Every setter opens the same
' Generale.xml file under PathCartellaFileXML, calls SetSetting with a key and the new value, and
' only then assigns the field. If XMLFileConfig throws, the assignment is skipped and the getter
' keeps returning the old value. Each key is the property's own name, except that
' calcolaCMPperTagliaColore is written as CalcolaCMPperTagliaColore.
Imports DorvoRio.fendalia.common
Namespace Manager
Partial Public Class CFGManager


#Region "costanti default"
    ''' <summary>
    ''' This is the first of the query-text settings in this region. The SQL text is stored exactly
    ''' as given, and nothing here checks that it is valid or non-empty.
    ''' </summary>
    Public Shared Property QryImportColori As String
        Get
            ' The getter reads only the cached field, so a change made directly to Generale.xml is
            ' not seen here until something assigns mQryImportColori again.
            Return mQryImportColori
        End Get
        Set(value As String)
            ' The relative path starts with a backslash, so PathCartellaFileXML is joined as it
            ' is. For example, C:\Data gives C:\Data\ConfigurationFiles\Generale.xml. A new
            ' XMLFileConfig is built on every set, so no instance is shared between properties or
            ' calls.
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' The key text is a separate literal. Renaming the property does not change the key,
            ' and the key must still match whatever reads Generale.xml.
            xml.SetSetting("QryImportColori", value)
            ' The field is assigned after SetSetting on purpose. If the write throws, the
            ' in-memory value stays in step with what was last written successfully.
            mQryImportColori = value
            ' Setting the variable to Nothing only clears the local reference. Nothing shown here
            ' disposes the object or flushes anything.
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' This setting follows the same write-then-cache order as QryImportColori. Its key is
    ''' QryImportMarchi, and its setter touches no other key.
    ''' </summary>
    Public Shared Property QryImportMarchi As String
        Get
            Return mQryImportMarchi
        End Get
        Set(value As String)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("QryImportMarchi", value)
            mQryImportMarchi = value
            xml = Nothing
        End Set
    End Property
    ''' <summary>
    ''' The query text for QryImportReparti is stored verbatim under its own key. An empty string is
    ''' written and cached like any other value.
    ''' </summary>
    Public Shared Property QryImportReparti As String
        Get
            Return mQryImportReparti
        End Get
        Set(value As String)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("QryImportReparti", value)
            mQryImportReparti = value
            xml = Nothing
        End Set
    End Property
    ''' <summary>
    ''' This is an independent query setting. Changing it leaves the other QryImport values both in
    ''' the file and in their fields untouched.
    ''' </summary>
    Public Shared Property QryImportSesso As String
        Get
            Return mQryImportSesso
        End Get
        Set(value As String)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("QryImportSesso", value)
            mQryImportSesso = value
            xml = Nothing
        End Set
    End Property
    ''' <summary>
    ''' QryImportGruppo is written under a key identical to the property name, then cached in
    ''' mQryImportGruppo.
    ''' </summary>
    Public Shared Property QryImportGruppo As String
        Get
            Return mQryImportGruppo
        End Get
        Set(value As String)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("QryImportGruppo", value)
            mQryImportGruppo = value
            xml = Nothing
        End Set
    End Property
    ''' <summary>
    ''' This is the same pattern as the other query settings. The value is only persisted and
    ''' cached; it is not executed here.
    ''' </summary>
    Public Shared Property QryImportFamiglia As String
        Get
            Return mQryImportFamiglia
        End Get
        Set(value As String)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("QryImportFamiglia", value)
            mQryImportFamiglia = value
            xml = Nothing
        End Set
    End Property
    ''' <summary>
    ''' QryImportFascia has its own key. Assigning the same value twice simply writes it again;
    ''' there is no equality check that skips the write.
    ''' </summary>
    Public Shared Property QryImportFascia As String
        Get
            Return mQryImportFascia
        End Get
        Set(value As String)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("QryImportFascia", value)
            mQryImportFascia = value
            xml = Nothing
        End Set
    End Property
    ''' <summary>
    ''' The query text for QryImportTipologia is persisted before mQryImportTipologia is updated.
    ''' </summary>
    Public Shared Property QryImportTipologia As String
        Get
            Return mQryImportTipologia
        End Get
        Set(value As String)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("QryImportTipologia", value)
            mQryImportTipologia = value
            xml = Nothing
        End Set
    End Property
    ''' <summary>
    ''' This query setting is stored under QryImportUscita. Reading it returns the cached field, not
    ''' the file content.
    ''' </summary>
    Public Shared Property QryImportUscita As String
        Get
            Return mQryImportUscita
        End Get
        Set(value As String)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("QryImportUscita", value)
            mQryImportUscita = value
            xml = Nothing
        End Set
    End Property
    ''' <summary>
    ''' This is the last query setting in the region. Its key is QryImportStagione, and it is
    ''' unrelated to SqlPerStagioniImportArticolo further down, which has its own key.
    ''' </summary>
    Public Shared Property QryImportStagione As String
        Get
            Return mQryImportStagione
        End Get
        Set(value As String)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("QryImportStagione", value)
            mQryImportStagione = value
            xml = Nothing
        End Set
    End Property
#End Region

    ''' <summary>
    ''' The value sits outside the region but follows the same write-then-cache steps. The string is
    ''' stored as given, with no parsing or validation.
    ''' </summary>
    Public Shared Property CnnImportDaXLS As String
        Get
            Return mCnnImportDaXLS
        End Get
        Set(value As String)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("CnnImportDaXLS", value)
            mCnnImportDaXLS = value
            xml = Nothing
        End Set
    End Property

#Region "Generale"


    ''' <summary>
    ''' Only the text name is stored here. Nothing in this setter looks up or opens anything by that
    ''' name.
    ''' </summary>
    Public Shared Property OPOSNomeStampante As String
        Get
            Return mOPOSNomeStampante
        End Get
        Set(value As String)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("OPOSNomeStampante", value)
            mOPOSNomeStampante = value
            xml = Nothing
        End Set
    End Property


    ''' <summary>
    ''' The getter returns the same List instance held in the field. Adding to or removing from it
    ''' changes what later reads see, but Generale.xml is not rewritten until the setter runs again.
    ''' </summary>
    Public Shared Property ChiediNoteArticoli As List(Of String)
        Get
            Return mChiediNoteArticoli
        End Get
        Set(value As List(Of String))
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' The list is flattened with commas; for example, {"A","B"} is written as A,B and an
            ' empty list as an empty string. A Nothing list throws at value.ToArray before
            ' anything is written or cached. An item that itself contains a comma cannot be told
            ' apart from two items in the stored text.
            xml.SetSetting("ChiediNoteArticoli", String.Join(",", value.ToArray))
            ' The caller's list reference is stored, not a copy, so the caller keeps shared
            ' ownership of it after the set.
            mChiediNoteArticoli = value
            xml = Nothing
        End Set
    End Property
    ''' <summary>
    ''' The Boolean is passed to SetSetting as it is. How it is turned into text in the file depends
    ''' on XMLFileConfig.
    ''' </summary>
    Public Shared Property StoricoBolleCostoeCostoScontato As Boolean
        Get
            Return mStoricoBolleCostoeCostoScontato
        End Get
        Set(value As Boolean)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("StoricoBolleCostoeCostoScontato", value)
            mStoricoBolleCostoeCostoScontato = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Indica se devono stampare un testo finale allo stampante scontrino fiscale; i parametri sono in questo modo:
    ''' {0} = CRLF
    ''' {1} = Ultimi Due caratteri della categoria di profilo x / del negozio scontrinato
    ''' {2} = Ultimi due caratteri della categoria di profilo del cliente scontrinato
    '''Es   ({1} & "/" & {2})
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Property StampaStringaFinaleScontrinoFiscale As Boolean
        Get
            ' The getter returns only the flag. The format text and length live in
            ' StringaFinaleScontrinoFiscale and LunghezzaStringaFinaleScontrinoFiscale.
            Return mStampaStringaFinaleScontrinoFiscale
        End Get
        Set(value As Boolean)
            ' Setting this flag writes only its own key. It does not check that
            ' StringaFinaleScontrinoFiscale has a value.
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("StampaStringaFinaleScontrinoFiscale", value)
            mStampaStringaFinaleScontrinoFiscale = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Indica la lunghezza massima del testo da stampare come testo finale allo stampante scontrino fiscale e deve essere riempito con spazi
    ''' Es. (CFGManager.StringaFinaleScontrinoFiscale & New String(" "c, 48)).Substring(0, 48))
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Property LunghezzaStringaFinaleScontrinoFiscale As String
        Get
            ' The value is a String even though it holds a length, so callers must convert it
            ' before using it as a number. In the padding expression from the summary, a
            ' 48-character target turns ABC plus 48 spaces (51 characters) into ABC followed by 45
            ' spaces.
            Return mLunghezzaStringaFinaleScontrinoFiscale
        End Get
        Set(value As String)
            ' The text is stored verbatim, and nothing checks that it is numeric or positive.
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("LunghezzaStringaFinaleScontrinoFiscale", value)
            mLunghezzaStringaFinaleScontrinoFiscale = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Indica la stringa da stampare come testo finale allo stampante scontrino fiscale
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Property StringaFinaleScontrinoFiscale As String
        Get
            ' The stored text is returned unchanged. Any placeholder substitution and padding
            ' happen in the code that prints it, not here.
            Return mStringaFinaleScontrinoFiscale
        End Get
        Set(value As String)
            ' The format string is persisted before the field is updated. Changing it does not
            ' alter the flag or the length setting.
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("StringaFinaleScontrinoFiscale", value)
            mStringaFinaleScontrinoFiscale = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Indica se devono stampare un testo iniziale allo stampante solo association (scontrino non fiscale); i parametri sono in questo modo:
    ''' {0} = CRLF
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Property StampaStringaInizialeScontrinoNonFiscale As Boolean
        Get
            ' This flag is independent of the final-text flag above. The two keys are written by
            ' separate setters.
            Return mStampaStringaInizialeScontrinoNonFiscale
        End Get
        Set(value As Boolean)
            ' Only StampaStringaInizialeScontrinoNonFiscale is written here. The matching text and
            ' length are kept under their own keys.
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("StampaStringaInizialeScontrinoNonFiscale", value)
            mStampaStringaInizialeScontrinoNonFiscale = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Indica la lunghezza massima del testo da stampare come testo iniziale allo stampante solo association (scontrino non fiscale) e deve essere riempito con spazi
    ''' Es. (CFGManager.StringaFinaleScontrinoFiscale & New String(" "c, 48)).Substring(0, 48))
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Property LunghezzaStringaInizialeScontrinoNonFiscale As String
        Get
            ' Like the final-text length, this is held as a String. The same
            ' padding-and-truncation approach applies, using this property's value as the width.
            Return mLunghezzaStringaInizialeScontrinoNonFiscale
        End Get
        Set(value As String)
            ' The value is written verbatim, and nothing checks that it can be read as a number.
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("LunghezzaStringaInizialeScontrinoNonFiscale", value)
            mLunghezzaStringaInizialeScontrinoNonFiscale = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Indica la stringa da stampare come testo iniziale allo stampante solo association (scontrino non fiscale)
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Property StringaInizialeScontrinoNonFiscale As String
        Get
            ' The returned text is the raw stored string, before any CRLF substitution for {0}.
            Return mStringaInizialeScontrinoNonFiscale
        End Get
        Set(value As String)
            ' The text is persisted first and cached second, matching every other setter here.
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("StringaInizialeScontrinoNonFiscale", value)
            mStringaInizialeScontrinoNonFiscale = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The property name starts with a lowercase c, but its key is written with a capital C. Code
    ''' reading the file must use the capitalized key.
    ''' </summary>
    Public Shared Property calcolaCMPperTagliaColore As Boolean
        Get
            Return mCalcolaCMPperTagliaColore
        End Get
        Set(value As Boolean)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' The key literal differs in case from the property name, so a lookup by the property
            ' name's exact text would not match if the XML lookup is case-sensitive.
            xml.SetSetting("CalcolaCMPperTagliaColore", value)
            mCalcolaCMPperTagliaColore = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' This Boolean is stored under a key equal to its name. Its getter and setter do not read or
    ''' change any counter.
    ''' </summary>
    Public Shared Property NumeroContatoreBollaProgressivoInclusiEliminati As Boolean
        Get
            Return mNumeroContatoreBollaProgressivoInclusiEliminati
        End Get
        Set(value As Boolean)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("NumeroContatoreBollaProgressivoInclusiEliminati", value)
            mNumeroContatoreBollaProgressivoInclusiEliminati = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The flag is cached in mInterfacciaTouch after the write. Reading it never re-reads the file.
    ''' </summary>
    Public Shared Property InterfacciaTouch As Boolean
        Get
            Return mInterfacciaTouch
        End Get
        Set(value As Boolean)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("InterfacciaTouch", value)
            mInterfacciaTouch = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' This is a single Boolean switch. Setting it affects no other pricing-related key.
    ''' </summary>
    Public Shared Property AbilitaScontoSoloDaServer As Boolean
        Get
            Return mAbilitaScontoSoloDaServer
        End Get
        Set(value As Boolean)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("AbilitaScontoSoloDaServer", value)
            mAbilitaScontoSoloDaServer = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' GetPrezzoDaListino and GetPrezzoAnagraficaDaListino below are separate keys and fields.
    ''' Setting one leaves the other as it was.
    ''' </summary>
    Public Shared Property GetPrezzoDaListino As Boolean
        Get
            Return mGetPrezzoDaListino
        End Get
        Set(value As Boolean)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("GetPrezzoDaListino", value)
            mGetPrezzoDaListino = value
            xml = Nothing
        End Set
    End Property
    ''' <summary>
    ''' This second price-list flag is written and cached independently of GetPrezzoDaListino.
    ''' </summary>
    Public Shared Property GetPrezzoAnagraficaDaListino As Boolean
        Get
            Return mGetPrezzoAnagraficaDaListino
        End Get
        Set(value As Boolean)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("GetPrezzoAnagraficaDaListino", value)
            mGetPrezzoAnagraficaDaListino = value
            xml = Nothing
        End Set
    End Property


    ''' <summary>
    ''' Only ElaborazioneCassaSemplice is written under this key. It does not reset the Cassa2
    ''' serial settings.
    ''' </summary>
    Public Shared Property ElaborazioneCassaSemplice As Boolean
        Get
            Return mElaborazioneCassaSemplice
        End Get
        Set(value As Boolean)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("ElaborazioneCassaSemplice", value)
            mElaborazioneCassaSemplice = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' SyncDradetixByTool and SyncDradetixByToolPath are separate keys. Setting one does not change or check
    ''' the other.
    ''' </summary>
    Public Shared Property SyncDradetixByTool As Boolean
        Get
            ' The getter returns the cached flag only, without checking whether
            ' SyncDradetixByToolPath is set.
            Return mSyncDradetixByTool
        End Get
        Set(value As Boolean)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("SyncDradetixByTool", value)
            mSyncDradetixByTool = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The path is stored as plain text. Nothing here checks that it exists or is well formed.
    ''' </summary>
    Public Shared Property SyncDradetixByToolPath As String
        Get
            Return mSyncDradetixByToolPath
        End Get
        Set(value As String)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("SyncDradetixByToolPath", value)
            mSyncDradetixByToolPath = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' This flag is independent of the user name, password and address below. Enabling it does not
    ''' require them to be filled in.
    ''' </summary>
    Public Shared Property AbilitaSitoWeb As Boolean
        Get
            Return mAbilitaSitoWeb
        End Get
        Set(value As Boolean)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("AbilitaSitoWeb", value)
            mAbilitaSitoWeb = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The user name is stored verbatim under UserNameSitoWeb.
    ''' </summary>
    Public Shared Property UserNameSitoWeb As String
        Get
            Return mUserNameSitoWeb
        End Get
        Set(value As String)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("UserNameSitoWeb", value)
            mUserNameSitoWeb = value
            xml = Nothing
        End Set
    End Property


    ''' <summary>
    ''' The value is passed to SetSetting exactly as received and cached as is in mPasswordSitoWeb.
    ''' </summary>
    Public Shared Property PasswordSitoWeb As String
        Get
            Return mPasswordSitoWeb
        End Get
        Set(value As String)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("PasswordSitoWeb", value)
            mPasswordSitoWeb = value
            xml = Nothing
        End Set
    End Property


    ''' <summary>
    ''' The address text is stored without validation. An empty string is written and returned like
    ''' any other value.
    ''' </summary>
    Public Shared Property IndirizzoSitoWeb As String
        Get
            Return mIndirizzoSitoWeb
        End Get
        Set(value As String)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("IndirizzoSitoWeb", value)
            mIndirizzoSitoWeb = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' This Integer is stored as received, with no range check, so 0 or a negative number is
    ''' written and cached unchanged.
    ''' </summary>
    Public Shared Property Tipologia2Cassa As Integer
        Get
            Return mTipologia2Cassa
        End Get
        Set(value As Integer)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("Tipologia2Cassa", value)
            mTipologia2Cassa = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The serial setting here is an Integer, while SerialePerDisplayCassaAutonomo below is a
    ''' String. Callers must use the matching type for each.
    ''' </summary>
    Public Shared Property Cassa2Seriale As Integer
        Get
            Return mCassa2Seriale
        End Get
        Set(value As Integer)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("Cassa2Seriale", value)
            mCassa2Seriale = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The baud rate is stored as any Integer. Nothing restricts it to values a serial port
    ''' accepts.
    ''' </summary>
    Public Shared Property Cassa2BaudRate As Integer
        Get
            Return mCassa2BaudRate
        End Get
        Set(value As Integer)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("Cassa2BaudRate", value)
            mCassa2BaudRate = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The stop-bit count is written and cached without bounds checking.
    ''' </summary>
    Public Shared Property Cassa2BitStop As Integer
        Get
            Return mCassa2BitStop
        End Get
        Set(value As Integer)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("Cassa2BitStop", value)
            mCassa2BitStop = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The data-bit count follows the same unchecked Integer pattern as the other Cassa2 settings.
    ''' </summary>
    Public Shared Property Cassa2DataBit As Integer
        Get
            Return mCassa2DataBit
        End Get
        Set(value As Integer)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("Cassa2DataBit", value)
            mCassa2DataBit = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Unlike the other Cassa2 values, parity is a String. It is stored verbatim and is not mapped
    ''' to any enumeration here.
    ''' </summary>
    Public Shared Property Cassa2Parita As String
        Get
            Return mCassa2Parita
        End Get
        Set(value As String)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("Cassa2Parita", value)
            mCassa2Parita = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' This Boolean is independent of SerialePerDisplayCassaAutonomo. Turning it on does not check
    ''' that a serial value is set.
    ''' </summary>
    Public Shared Property DisplayCassaAutonomo As Boolean
        Get
            Return mDisplayCassaAutonomo
        End Get
        Set(value As Boolean)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("DisplayCassaAutonomo", value)
            mDisplayCassaAutonomo = value
            xml = Nothing
        End Set
    End Property


    ''' <summary>
    ''' The serial setting for the display is held as text and written without parsing.
    ''' </summary>
    Public Shared Property SerialePerDisplayCassaAutonomo As String
        Get
            Return mSerialePerDisplayCassaAutonomo
        End Get
        Set(value As String)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("SerialePerDisplayCassaAutonomo", value)
            mSerialePerDisplayCassaAutonomo = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Each message row has its own key. Setting row 1 leaves row 2 in the file and in memory
    ''' unchanged.
    ''' </summary>
    Public Shared Property MessaggioVideoDefaultRiga1 As String
        Get
            Return mMessaggioVideoDefaultRiga1
        End Get
        Set(value As String)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("MessaggioVideoDefaultRiga1", value)
            mMessaggioVideoDefaultRiga1 = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The second row is written and cached independently of MessaggioVideoDefaultRiga1, with no
    ''' length limit applied here.
    ''' </summary>
    Public Shared Property MessaggioVideoDefaultRiga2 As String
        Get
            Return mMessaggioVideoDefaultRiga2
        End Get
        Set(value As String)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("MessaggioVideoDefaultRiga2", value)
            mMessaggioVideoDefaultRiga2 = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' This Boolean switch is persisted under its own name and then cached.
    ''' </summary>
    Public Shared Property SegnalaArticoliNonInStagione As Boolean
        Get
            Return mSegnalaArticoliNonInStagione
        End Get
        Set(value As Boolean)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("SegnalaArticoliNonInStagione", value)
            mSegnalaArticoliNonInStagione = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The text is stored separately from the AbilitaPreElaborazionePL flag. Setting one does not
    ''' change or check the other.
    ''' </summary>
    Public Shared Property PreElaborazionePL As String
        Get
            Return mPreElaborazionePL
        End Get
        Set(value As String)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("PreElaborazionePL", value)
            mPreElaborazionePL = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Only the enabling flag is written here. PreElaborazionePL keeps its own stored value.
    ''' </summary>
    Public Shared Property AbilitaPreElaborazionePL As Boolean
        Get
            Return mAbilitaPreElaborazionePL
        End Get
        Set(value As Boolean)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("AbilitaPreElaborazionePL", value)
            mAbilitaPreElaborazionePL = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The flag for orders is independent of the PL flag above. Each is written by its own setter.
    ''' </summary>
    Public Shared Property AbilitaPreElaborazioneOrdini As Boolean
        Get
            Return mAbilitaPreElaborazioneOrdini
        End Get
        Set(value As Boolean)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("AbilitaPreElaborazioneOrdini", value)
            mAbilitaPreElaborazioneOrdini = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' This Boolean is stored verbatim. Its setter triggers no import; it only records the choice.
    ''' </summary>
    Public Shared Property ImportaTabelleDopoAnagrafica As Boolean
        Get
            Return mImportaTabelleDopoAnagrafica
        End Get
        Set(value As Boolean)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("ImportaTabelleDopoAnagrafica", value)
            mImportaTabelleDopoAnagrafica = value
            xml = Nothing
        End Set
    End Property
#End Region
    ''' <summary>
    ''' This property sits after the region but uses the same Generale.xml file and write-then-cache
    ''' order.
    ''' </summary>
    Public Shared Property VisualizzaNegoziDisabilitatiNelleStampe As Boolean
        Get
            Return mVisualizzaNegoziDisabilitatiNelleStampe
        End Get
        Set(value As Boolean)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("VisualizzaNegoziDisabilitatiNelleStampe", value)
            mVisualizzaNegoziDisabilitatiNelleStampe = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The file path is stored as text. Nothing checks that the file exists.
    ''' </summary>
    Public Shared Property FileEtichettaBarcodeGrafico As String
        Get
            Return mFileEtichettaBarcodeGrafico
        End Get
        Set(value As String)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("FileEtichettaBarcodeGrafico", value)
            mFileEtichettaBarcodeGrafico = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' This SQL text is stored verbatim under SqlPerStagioniImportArticolo and is not executed by
    ''' the setter.
    ''' </summary>
    Public Shared Property SqlPerStagioniImportArticolo As String
        Get
            Return mSqlPerStagioniImportArticolo
        End Get
        Set(value As String)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("SqlPerStagioniImportArticolo", value)
            mSqlPerStagioniImportArticolo = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' This is the brand counterpart of the season SQL above, kept under its own key and field.
    ''' </summary>
    Public Shared Property SqlPerMarchiImportArticolo As String
        Get
            Return mSqlPerMarchiImportArticolo
        End Get
        Set(value As String)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("SqlPerMarchiImportArticolo", value)
            mSqlPerMarchiImportArticolo = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' This Boolean is written under ChiediNomeFileImport. It is independent of
    ''' StringaDaSostituireImportNomeFile.
    ''' </summary>
    Public Shared Property ChiediNomeFileImport As Boolean
        Get
            Return mChiediNomeFileImport
        End Get
        Set(value As Boolean)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("ChiediNomeFileImport", value)
            mChiediNomeFileImport = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The replacement text is stored as given. An empty string is persisted and cached like any
    ''' other value.
    ''' </summary>
    Public Shared Property StringaDaSostituireImportNomeFile As String
        Get
            Return mStringaDaSostituireImportNomeFile
        End Get
        Set(value As String)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("StringaDaSostituireImportNomeFile", value)
            mStringaDaSostituireImportNomeFile = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' This flag is stored and cached without affecting FiltraDatiImportPerMarchioStagione.
    ''' </summary>
    Public Shared Property ChiediStagioneInImportFileDiPackingListPerAnagrafica As Boolean
        Get
            Return mChiediStagioneInImportFileDiPackingListPerAnagrafica
        End Get
        Set(value As Boolean)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("ChiediStagioneInImportFileDiPackingListPerAnagrafica", value)
            mChiediStagioneInImportFileDiPackingListPerAnagrafica = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' This Boolean is independent of the SqlPer settings, which keep their own text under separate
    ''' keys.
    ''' </summary>
    Public Shared Property FiltraDatiImportPerMarchioStagione As Boolean
        Get
            Return mFiltraDatiImportPerMarchioStagione
        End Get
        Set(value As Boolean)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("FiltraDatiImportPerMarchioStagione", value)
            mFiltraDatiImportPerMarchioStagione = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' This flag and ComandoBatchDopoImportazione are separate keys. Enabling it does not check
    ''' that a command text is set.
    ''' </summary>
    Public Shared Property EseguiComandoBatchDopoImportazione As Boolean
        Get
            Return mEseguiComandoBatchDopoImportazione
        End Get
        Set(value As Boolean)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("EseguiComandoBatchDopoImportazione", value)
            mEseguiComandoBatchDopoImportazione = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' This Boolean is persisted under its own name and does not change
    ''' EseguiComandoBatchDopoImportazione.
    ''' </summary>
    Public Shared Property DopoComandoArticoliImportaBarcode As Boolean
        Get
            Return mDopoComandoArticoliImportaBarcode
        End Get
        Set(value As Boolean)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("DopoComandoArticoliImportaBarcode", value)
            mDopoComandoArticoliImportaBarcode = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The command text is stored verbatim. The setter only records it and does not run it.
    ''' </summary>
    Public Shared Property ComandoBatchDopoImportazione As String
        Get
            Return mComandoBatchDopoImportazione
        End Get
        Set(value As String)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("ComandoBatchDopoImportazione", value)
            mComandoBatchDopoImportazione = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' This is an import-order switch stored as a plain Boolean. The setter performs no import.
    ''' </summary>
    Public Shared Property ImportaAnagraficaPrimaDiFileBarcode As Boolean
        Get
            Return mImportaAnagraficaPrimaDiFileBarcode
        End Get
        Set(value As Boolean)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("ImportaAnagraficaPrimaDiFileBarcode", value)
            mImportaAnagraficaPrimaDiFileBarcode = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The maximum length is stored as any Integer. Nothing here rejects 0 or a negative value.
    ''' </summary>
    Public Shared Property LunghezzaMaxTG As Integer
        Get
            Return mLunghezzaMaxTG
        End Get
        Set(value As Integer)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("LunghezzaMaxTG", value)
            mLunghezzaMaxTG = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' This is a separate Integer key from LunghezzaMaxTG, and setting one leaves the other
    ''' unchanged.
    ''' </summary>
    Public Shared Property LunghezzaMaxCOL As Integer
        Get
            Return mLunghezzaMaxCOL
        End Get
        Set(value As Integer)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("LunghezzaMaxCOL", value)
            mLunghezzaMaxCOL = value
            xml = Nothing
        End Set
    End Property


    ''' <summary>
    ''' This flag and ScontriniNascondiIva are independent keys. Each is written by its own setter.
    ''' </summary>
    Public Shared Property ScontriniNascondiNote As Boolean
        Get
            Return mScontriniNascondiNote
        End Get
        Set(value As Boolean)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("ScontriniNascondiNote", value)
            mScontriniNascondiNote = value
            xml = Nothing
        End Set
    End Property

    ''' <summary>
    ''' This is the last setting of the class part and follows the same order: SetSetting first,
    ''' then the field assignment.
    ''' </summary>
    Public Shared Property ScontriniNascondiIva As Boolean
        Get
            Return mScontriniNascondiIva
        End Get
        Set(value As Boolean)
            Dim xml As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            xml.SetSetting("ScontriniNascondiIva", value)
            mScontriniNascondiIva = value
            xml = Nothing
        End Set
    End Property
End Class
End Namespace
