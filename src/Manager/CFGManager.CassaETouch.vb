' Holds a group of program-wide settings that are stored in Generale.xml, inside the
' ConfigurationFiles folder under PathCartellaFileXML, and exposes them as Shared properties of
' CFGManager. Each property pairs a Shared backing field with a string key in that file. A read
' comes from the field alone. An assignment goes to the file first and to the field second,
' through a new XMLFileConfig created for that one call. The properties share only
' PathCartellaFileXML and the file itself, so they can be assigned in any order.
Namespace Manager
Partial Public Class CFGManager
#Region "Variabili configurazione Generale.xml"
    'ColoraGiacenza
    ''' <summary>
    ''' Every property in this region follows one pattern. The getter returns only the Shared field
    ''' and never reads Generale.xml, so an edit made to the file from outside is not seen. The
    ''' setter writes the value under a key and then stores it in the field. Being Shared, each
    ''' value is one per process for the whole program. Until something assigns it, the getter
    ''' returns the type's default: False, 0 or Nothing.
    ''' </summary>
    Public Shared Property ColoraGiacenza() As Boolean
        Get
            ' Reading needs no file access and creates no object, so it is cheap to call
            ' repeatedly. The result is whatever was last stored in mColoraGiacenza within this
            ' process.
            Return mColoraGiacenza
        End Get
        Set(ByVal value As Boolean)
            ' The path is rebuilt from PathCartellaFileXML on every assignment, so a later change
            ' to that folder sends later writes to the new location. For example, a folder of
            ' D:\Dati gives D:\Dati\ConfigurationFiles\Generale.xml.
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' The file is written before the field changes. If the constructor or SetSetting
            ' throws, the exception leaves the setter here and mColoraGiacenza keeps its previous
            ' value, so the getter does not report a value whose write call failed to return.
            cfg.SetSetting("ColoraGiacenza", value)
            ' No comparison with the current value is made. Assigning the value the field already
            ' holds still builds a config object and calls SetSetting again.
            mColoraGiacenza = value
            ' Only the local reference is cleared. The setter calls no Dispose or Save on cfg, so
            ' the SetSetting call above is all the persisting this setter does.
            cfg = Nothing
        End Set
    End Property

    'AbilitaCambioFasciaPrezzo
    Public Shared Property AbilitaCambioFasciaPrezzo() As Boolean
        Get
            ' The key passed to SetSetting is a separate string literal and is not derived from
            ' the property name. Renaming the property therefore leaves the key in Generale.xml
            ' unchanged, and the reverse also holds.
            Return mAbilitaCambioFasciaPrezzo
        End Get
        Set(ByVal value As Boolean)
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            cfg.SetSetting("AbilitaCambioFasciaPrezzo", value)
            mAbilitaCambioFasciaPrezzo = value
            cfg = Nothing
        End Set
    End Property

    'UsaBarcodeScontrino
    Public Shared Property UsaBarcodeScontrino() As Boolean
        Get
            Return mUsaBarcodeScontrino
        End Get
        Set(ByVal value As Boolean)
            ' Each assignment constructs its own XMLFileConfig. For example, assigning
            ' UsaBarcodeScontrino and then PrefissoBarcodeScontrino creates two objects for the
            ' same file and makes two separate SetSetting calls.
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            cfg.SetSetting("UsaBarcodeScontrino", value)
            mUsaBarcodeScontrino = value
            cfg = Nothing
        End Set
    End Property

    'PrefissoBarcodeScontrino
    Public Shared Property PrefissoBarcodeScontrino() As String
        Get
            Return mPrefissoBarcodeScontrino
        End Get
        Set(ByVal value As String)
            ' A String value reaches SetSetting unchanged, so an empty string or Nothing is handed
            ' on as it is. If SetSetting returns, the field then holds that same empty string or
            ' Nothing.
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            cfg.SetSetting("PrefissoBarcodeScontrino", value)
            mPrefissoBarcodeScontrino = value
            cfg = Nothing
        End Set
    End Property

    'ControllaPrezzoResoRtConIDArticolo
    Public Shared Property ControllaPrezzoResoRtConIDArticolo() As Boolean
        Get
            Return mControllaPrezzoResoRtConIDArticolo
        End Get
        Set(ByVal value As Boolean)
            ' Boolean settings are passed to SetSetting as Boolean. How True and False become text
            ' in the file is decided inside XMLFileConfig, not here.
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            cfg.SetSetting("ControllaPrezzoResoRtConIDArticolo", value)
            mControllaPrezzoResoRtConIDArticolo = value
            cfg = Nothing
        End Set
    End Property

    'CambioPrezzoSyncCampo
    Public Shared Property CambioPrezzoSyncCampo() As String
        Get
            Return mCambioPrezzoSyncCampo
        End Get
        Set(ByVal value As String)
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' CambioPrezzoSyncCampo and CambioPrezzoSyncAbilitato are written by two separate
            ' setters under two different keys. Assigning one never changes the other, so enabling
            ' the sync leaves the stored field name as it was, including Nothing if it was never
            ' assigned.
            cfg.SetSetting("CambioPrezzoSyncCampo", value)
            mCambioPrezzoSyncCampo = value
            cfg = Nothing
        End Set
    End Property

    'CambioPrezzoSyncAbilitato
    Public Shared Property CambioPrezzoSyncAbilitato() As Boolean
        Get
            Return mCambioPrezzoSyncAbilitato
        End Get
        Set(ByVal value As Boolean)
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            cfg.SetSetting("CambioPrezzoSyncAbilitato", value)
            mCambioPrezzoSyncAbilitato = value
            cfg = Nothing
        End Set
    End Property

    'CassaOlivettiSubtotale1028
    Public Shared Property CassaOlivettiSubtotale1028() As Boolean
        Get
            Return mCassaOlivettiSubtotale1028
        End Get
        Set(ByVal value As Boolean)
            ' As in every setter here, the folder is read at assignment time. It is not captured
            ' when the class is first used.
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            cfg.SetSetting("CassaOlivettiSubtotale1028", value)
            mCassaOlivettiSubtotale1028 = value
            cfg = Nothing
        End Set
    End Property

    'OlivettiPagamentoGestionale
    Public Shared Property OlivettiPagamentoGestionale() As Boolean
        Get
            Return mOlivettiPagamentoGestionale
        End Get
        Set(ByVal value As Boolean)
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' This flag and CassaOlivettiSubtotale1028 are independent keys, and neither setter
            ' checks the other, so both can be True at the same time.
            cfg.SetSetting("OlivettiPagamentoGestionale", value)
            mOlivettiPagamentoGestionale = value
            cfg = Nothing
        End Set
    End Property

    'RCHConfermaRispostaAck
    Public Shared Property RCHConfermaRispostaAck() As Boolean
        Get
            Return mRCHConfermaRispostaAck
        End Get
        Set(ByVal value As Boolean)
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' RCHConfermaRispostaAck and RCHForzaChiusuraTotaleContante are written one key at a
            ' time. Changing both takes two separate writes. If the second one throws, the first
            ' key stays written and its field stays updated.
            cfg.SetSetting("RCHConfermaRispostaAck", value)
            mRCHConfermaRispostaAck = value
            cfg = Nothing
        End Set
    End Property

    'RCHForzaChiusuraTotaleContante
    Public Shared Property RCHForzaChiusuraTotaleContante() As Boolean
        Get
            Return mRCHForzaChiusuraTotaleContante
        End Get
        Set(ByVal value As Boolean)
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            cfg.SetSetting("RCHForzaChiusuraTotaleContante", value)
            mRCHForzaChiusuraTotaleContante = value
            cfg = Nothing
        End Set
    End Property

    'CoefficenteTimeoutOperazioniLunghe
    ''' <summary>
    ''' No range check is done here: zero or a negative coefficient is stored and written as given.
    ''' </summary>
    Public Shared Property CoefficenteTimeoutOperazioniLunghe() As Integer
        Get
            Return mCoefficenteTimeoutOperazioniLunghe
        End Get
        Set(ByVal value As Integer)
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' The Integer is passed on with no conversion or rounding. For example, assigning 3
            ' writes 3 under this key, and the getter then returns 3.
            cfg.SetSetting("CoefficenteTimeoutOperazioniLunghe", value)
            mCoefficenteTimeoutOperazioniLunghe = value
            cfg = Nothing
        End Set
    End Property

    'QuantitaDecimale
    Public Shared Property QuantitaDecimale() As Boolean
        Get
            Return mQuantitaDecimale
        End Get
        Set(ByVal value As Boolean)
            ' QuantitaDecimale is stored separately from UMRichiediQtaDecimale and UMChiediQta.
            ' Setting it changes none of them, and no setter here keeps those values in step.
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            cfg.SetSetting("QuantitaDecimale", value)
            mQuantitaDecimale = value
            cfg = Nothing
        End Set
    End Property

    'UMChiediQta
    Public Shared Property UMChiediQta() As String
        Get
            Return mUMChiediQta
        End Get
        Set(ByVal value As String)
            ' The unit text is stored exactly as typed. No trimming or case change happens here,
            ' so "KG" and "kg " are kept as two different values.
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            cfg.SetSetting("UMChiediQta", value)
            mUMChiediQta = value
            cfg = Nothing
        End Set
    End Property

    'UMRichiediQtaDecimale
    Public Shared Property UMRichiediQtaDecimale() As Boolean
        Get
            Return mUMRichiediQtaDecimale
        End Get
        Set(ByVal value As Boolean)
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            cfg.SetSetting("UMRichiediQta", value)
            mUMRichiediQtaDecimale = value
            cfg = Nothing
        End Set
    End Property

    'BilanciaAttiva
    Public Shared Property BilanciaAttiva() As Boolean
        Get
            Return mBilanciaAttiva
        End Get
        Set(ByVal value As Boolean)
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' Only the enable flag is written here. No other setting is read or changed by this
            ' setter, and nothing checks for a connected device.
            cfg.SetSetting("BilanciaAttiva", value)
            mBilanciaAttiva = value
            cfg = Nothing
        End Set
    End Property

    'PostElaboraClient
    Public Shared Property PostElaboraClient() As Boolean
        Get
            Return mPostElaboraClient
        End Get
        Set(ByVal value As Boolean)
            ' Turning PostElaboraClient on does not require PostElaboraClientFile to be set first.
            ' The two setters run independently and neither reads the other's field, so the flag
            ' can be True while the file path is still Nothing.
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            cfg.SetSetting("PostElaboraClient", value)
            mPostElaboraClient = value
            cfg = Nothing
        End Set
    End Property

    'PostElaboraClientFile
    ''' <summary>
    ''' The path is stored as given; nothing here checks that the file exists.
    ''' </summary>
    Public Shared Property PostElaboraClientFile() As String
        Get
            Return mPostElaboraClientFile
        End Get
        Set(ByVal value As String)
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' A relative path is stored as relative. This setter does not resolve it against
            ' PathCartellaFileXML or any other folder.
            cfg.SetSetting("PostElaboraClientFile", value)
            mPostElaboraClientFile = value
            cfg = Nothing
        End Set
    End Property

    'EsportaSempreTuttaAnagraficaArticolo
    Public Shared Property EsportaSempreTuttaAnagraficaArticolo() As Boolean
        Get
            Return mEsportaSempreTuttaAnagraficaArticolo
        End Get
        Set(ByVal value As Boolean)
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' Like the other flags, this is written even when it is unchanged. Toggling it from a
            ' settings screen that reassigns every property rewrites this key each time.
            cfg.SetSetting("EsportaSempreTuttaAnagraficaArticolo", value)
            mEsportaSempreTuttaAnagraficaArticolo = value
            cfg = Nothing
        End Set
    End Property

    'StampaEtichettePrezziModificati
    Public Shared Property StampaEtichettePrezziModificati() As Boolean
        Get
            Return mStampaEtichettePrezziModificati
        End Get
        Set(ByVal value As Boolean)
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            cfg.SetSetting("StampaEtichettePrezziModificati", value)
            mStampaEtichettePrezziModificati = value
            cfg = Nothing
        End Set
    End Property

    'TouchAbilitato
    Public Shared Property TouchAbilitato() As Boolean
        Get
            Return mTouchAbilitato
        End Get
        Set(ByVal value As Boolean)
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' TouchAbilitato and ScontriniApriTouchAllAvvio are separate keys. Setting one does
            ' not set or clear the other, so callers combining them must read both.
            cfg.SetSetting("TouchAbilitato", value)
            mTouchAbilitato = value
            cfg = Nothing
        End Set
    End Property

    'ImportRettificheAbilita
    Public Shared Property ImportRettificheAbilita() As Boolean
        Get
            Return mImportRettificheAbilita
        End Get
        Set(ByVal value As Boolean)
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' ImportRettificheAbilita is independent of the two query settings. Enabling it leaves
            ' ImportRettificheQryTestata and ImportRettificheQryRighe at whatever they held,
            ' possibly Nothing.
            cfg.SetSetting("ImportRettificheAbilita", value)
            mImportRettificheAbilita = value
            cfg = Nothing
        End Set
    End Property

    'ImportRettificheQryTestata
    ''' <summary>
    ''' The query text is stored as given; nothing here checks that it is valid or not empty.
    ''' </summary>
    Public Shared Property ImportRettificheQryTestata() As String
        Get
            Return mImportRettificheQryTestata
        End Get
        Set(ByVal value As String)
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' Multi-line query text reaches SetSetting unchanged. This setter does no escaping, so
            ' any escaping needed to store it in the XML file is left to XMLFileConfig.
            cfg.SetSetting("ImportRettificheQryTestata", value)
            mImportRettificheQryTestata = value
            cfg = Nothing
        End Set
    End Property

    'ImportRettificheQryRighe
    ''' <summary>
    ''' As with the header query, the text is stored without any check.
    ''' </summary>
    Public Shared Property ImportRettificheQryRighe() As String
        Get
            Return mImportRettificheQryRighe
        End Get
        Set(ByVal value As String)
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            cfg.SetSetting("ImportRettificheQryRighe", value)
            mImportRettificheQryRighe = value
            cfg = Nothing
        End Set
    End Property

    'DividiDescrEtichettaMax4
    Public Shared Property DividiDescrEtichettaMax4() As Boolean
        Get
            Return mDividiDescrEtichettaMax4
        End Get
        Set(ByVal value As Boolean)
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' The flag and DividiDescrEtichettaCaratteriMax are written by separate setters, so
            ' enabling the split does not also store a character count; the count keeps its
            ' previous value, 0 if never assigned.
            cfg.SetSetting("DividiDescrEtichettaMax4", value)
            mDividiDescrEtichettaMax4 = value
            cfg = Nothing
        End Set
    End Property

    'DividiDescrEtichettaCaratteriMax
    ''' <summary>
    ''' No range check here: zero or a negative character count is stored and written as given.
    ''' </summary>
    Public Shared Property DividiDescrEtichettaCaratteriMax() As Integer
        Get
            Return mDividiDescrEtichettaCaratteriMax
        End Get
        Set(ByVal value As Integer)
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            cfg.SetSetting("DividiDescrEtichettaCaratteriMax", value)
            mDividiDescrEtichettaCaratteriMax = value
            cfg = Nothing
        End Set
    End Property

    'SogliaAvvisoStampaEtichette
    ''' <summary>
    ''' No range check here: any Integer, including zero or a negative one, is stored as the
    ''' threshold.
    ''' </summary>
    Public Shared Property SogliaAvvisoStampaEtichette() As Integer
        Get
            Return mSogliaAvvisoStampaEtichette
        End Get
        Set(ByVal value As Integer)
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' The threshold is written as the Integer given. This setter makes no comparison
            ' against label counts.
            cfg.SetSetting("SogliaAvvisoStampaEtichette", value)
            mSogliaAvvisoStampaEtichette = value
            cfg = Nothing
        End Set
    End Property

    'TERMICANomeStampante
    Public Shared Property TERMICANomeStampante() As String
        Get
            Return mTERMICANomeStampante
        End Get
        Set(ByVal value As String)
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' The printer name is kept as typed. Nothing here checks it against the printers
            ' installed on the machine.
            cfg.SetSetting("TERMICANomeStampante", value)
            mTERMICANomeStampante = value
            cfg = Nothing
        End Set
    End Property

    'TERMICAStampaCommessa
    Public Shared Property TERMICAStampaCommessa() As Boolean
        Get
            Return mTERMICAStampaCommessa
        End Get
        Set(ByVal value As Boolean)
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            cfg.SetSetting("TERMICAStampaCommessa", value)
            mTERMICAStampaCommessa = value
            cfg = Nothing
        End Set
    End Property

    'ScontriniSalvaTavoli
    Public Shared Property ScontriniSalvaTavoli() As Boolean
        Get
            Return mScontriniSalvaTavoli
        End Get
        Set(ByVal value As Boolean)
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' ScontriniSalvaTavoli and ScontriniPathTavoli are assigned separately. Enabling
            ' saving does not require the path to be set, and neither setter reads the other's
            ' field.
            cfg.SetSetting("ScontriniSalvaTavoli", value)
            mScontriniSalvaTavoli = value
            cfg = Nothing
        End Set
    End Property

    'ScontriniPathTavoli
    ''' <summary>
    ''' The folder path is stored as given; nothing here checks that it exists or ends with a
    ''' separator.
    ''' </summary>
    Public Shared Property ScontriniPathTavoli() As String
        Get
            Return mScontriniPathTavoli
        End Get
        Set(ByVal value As String)
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            cfg.SetSetting("ScontriniPathTavoli", value)
            mScontriniPathTavoli = value
            cfg = Nothing
        End Set
    End Property

    'ScontriniApriTouchAllAvvio
    Public Shared Property ScontriniApriTouchAllAvvio() As Boolean
        Get
            Return mScontriniApriTouchAllAvvio
        End Get
        Set(ByVal value As Boolean)
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            cfg.SetSetting("ScontriniApriTouchAllAvvio", value)
            mScontriniApriTouchAllAvvio = value
            cfg = Nothing
        End Set
    End Property

    'ScontriniInizializzaTavoliSeVuoti
    Public Shared Property ScontriniInizializzaTavoliSeVuoti() As Boolean
        Get
            Return mScontriniInizializzaTavoliSeVuoti
        End Get
        Set(ByVal value As Boolean)
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' Stored independently of ScontriniSalvaTavoli and ScontriniPathTavoli. This setter
            ' changes only its own key and field.
            cfg.SetSetting("ScontriniInizializzaTavoliSeVuoti", value)
            mScontriniInizializzaTavoliSeVuoti = value
            cfg = Nothing
        End Set
    End Property

    'PermettiDisabilitazioneStampaFiscale
    Public Shared Property PermettiDisabilitazioneStampaFiscale() As Boolean
        Get
            Return mPermettiDisabilitazioneStampaFiscale
        End Get
        Set(ByVal value As Boolean)
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' Only this permission flag is written. This setter does not change any other field in
            ' the region.
            cfg.SetSetting("PermettiDisabilitazioneStampaFiscale", value)
            mPermettiDisabilitazioneStampaFiscale = value
            cfg = Nothing
        End Set
    End Property

    'MostraStampaAnalisi
    Public Shared Property MostraStampaAnalisi() As Boolean
        Get
            Return mMostraStampaAnalisi
        End Get
        Set(ByVal value As Boolean)
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            cfg.SetSetting("MostraStampaAnalisi", value)
            mMostraStampaAnalisi = value
            cfg = Nothing
        End Set
    End Property

    'ScontoMassimoInterfaccia
    ''' <summary>
    ''' No bounds are enforced here: a negative value or one above 100 is stored and written like
    ''' any other.
    ''' </summary>
    Public Shared Property ScontoMassimoInterfaccia() As Integer
        Get
            Return mScontoMassimoInterfaccia
        End Get
        Set(ByVal value As Integer)
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' The Integer is written unchanged, so an assignment of 150 stores 150 and the getter
            ' returns 150.
            cfg.SetSetting("ScontoMassimoInterfaccia", value)
            mScontoMassimoInterfaccia = value
            cfg = Nothing
        End Set
    End Property

    'EdiposViaTCP
    Public Shared Property EdiposViaTCP() As Boolean
        Get
            Return mEdiposViaTCP
        End Get
        Set(ByVal value As Boolean)
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' This flag is written alone. No address or port setting is read or written by this
            ' setter.
            cfg.SetSetting("EdiposViaTCP", value)
            mEdiposViaTCP = value
            cfg = Nothing
        End Set
    End Property

    'CASSANumeroPagamentoElettronico
    ''' <summary>
    ''' The number is kept as a String, so leading zeros and non-numeric text are kept as typed;
    ''' nothing here checks that it is a number.
    ''' </summary>
    Public Shared Property CASSANumeroPagamentoElettronico() As String
        Get
            Return mCASSANumeroPagamentoElettronico
        End Get
        Set(ByVal value As String)
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            cfg.SetSetting("CASSANumeroPagamentoElettronico", value)
            mCASSANumeroPagamentoElettronico = value
            cfg = Nothing
        End Set
    End Property

    'CASSANumeroPagamentoContante
    ''' <summary>
    ''' Kept as a String like the electronic payment number, with no numeric check here.
    ''' </summary>
    Public Shared Property CASSANumeroPagamentoContante() As String
        Get
            Return mCASSANumeroPagamentoContante
        End Get
        Set(ByVal value As String)
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' The cash payment number and the electronic payment number are stored under separate
            ' keys. Nothing here stops both from holding the same text.
            cfg.SetSetting("CASSANumeroPagamentoContante", value)
            mCASSANumeroPagamentoContante = value
            cfg = Nothing
        End Set
    End Property

    'CASSAReparoIva22
    ''' <summary>
    ''' Kept as a String; no numeric check is done on assignment.
    ''' </summary>
    Public Shared Property CASSAReparoIva22() As String
        Get
            Return mCASSAReparoIva22
        End Get
        Set(ByVal value As String)
            Dim cfg As New DorvoRio.fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' This is the region's last setter. A property added here needs its own backing field,
            ' key literal and setter in this same shape, with the file write kept before the field
            ' assignment so that a failed write leaves the old value in place.
            cfg.SetSetting("CASSAReparoIva22", value)
            mCASSAReparoIva22 = value
            cfg = Nothing
        End Set
    End Property
#End Region

End Class
End Namespace
