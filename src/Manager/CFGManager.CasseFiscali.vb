' Keeps the program's general settings in shared properties that write through to an XML file.
' Each writable property returns a shared backing field from its getter. Its setter opens
' Generale.xml under PathCartellaFileXML, stores the value under a key equal to the property name,
' and only then updates the field. Getters never read the file, so the fields and the file agree
' only as far as assignments made through these setters go. Two members differ: Tabella_QtaDoc
' builds a name from IDProcesso on each read, and CassaIdProgressivo is a counter that advances
' and wraps on every read.
Imports System.Xml
Imports System.Security.AccessControl
Imports DorvoRio.CFG
Imports DorvoRio.common


Namespace Manager
    Partial Public Class CFGManager



        ''' <summary>
        ''' The getter returns only the cached shared field and never opens Generale.xml, so a
        ''' change made to the file by hand or by another process is not seen here until the
        ''' property is assigned again.
        ''' </summary>
        Public Shared Property EdiposChiediENQSoloInizio() As Boolean
            Get
                ' Fields such as mEdiposChiediENQSoloInizio are Shared, so the value is
                ' process-wide: every caller and every form sees the same setting.
                Return mEdiposChiediENQSoloInizio
            End Get
            Set(ByVal Value As Boolean)
                ' Each assignment builds a fresh XMLFileConfig on a path made by plain string
                ' concatenation. PathCartellaFileXML is read at set time, so if it changes, later
                ' writes go to another file while the cached values already held stay as they are.
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                ' The key is the literal property name. If the property is renamed, this string
                ' must keep its old text, or values already saved under the old key stop being
                ' updated.
                objConfig.SetSetting("EdiposChiediENQSoloInizio", Value)

                ' The field is assigned only after SetSetting returns. If writing the file throws,
                ' the exception reaches the caller and the getter keeps the previous value, so
                ' cache and file do not drift apart.
                mEdiposChiediENQSoloInizio = Value
                ' Clearing the local only drops the reference; nothing here calls Close or Dispose
                ' on the config object.
                objConfig = Nothing
            End Set
        End Property

        ''' <summary>
        ''' Saved under its own key, independent of EdiposChiediENQSoloInizio. Setting one never
        ''' alters the other, and this class lets both be True at the same time.
        ''' </summary>
        Public Shared Property EdiposDisattivaENQ() As Boolean
            Get
                Return mEdiposDisattivaENQ
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("EdiposDisattivaENQ", Value)

                mEdiposDisattivaENQ = Value
                objConfig = Nothing
            End Set
        End Property


        ''' <summary>
        ''' Follows the same write-then-cache sequence. The flag only stores the choice; no date is
        ''' checked or trimmed inside this class.
        ''' </summary>
        Public Shared Property ControlloAnnoDataFiscale2Caratteri() As Boolean
            Get
                Return mControlloAnnoDataFiscale2Caratteri
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("ControlloAnnoDataFiscale2Caratteri", Value)

                mControlloAnnoDataFiscale2Caratteri = Value
                objConfig = Nothing
            End Set
        End Property


        Public Shared Property StampaEtichettaSeparatore() As Boolean
            Get
                Return mStampaEtichettaSeparatore
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("StampaEtichettaSeparatore", Value)

                mStampaEtichettaSeparatore = Value
                objConfig = Nothing
            End Set
        End Property


        ''' <summary>
        ''' String settings are written and cached verbatim, with no trimming, path validation or
        ''' file-existence check. Assigning Nothing leaves the getter returning Nothing.
        ''' </summary>
        Public Shared Property FileSeparatoreEtichettaBarcode() As String
            Get
                Return mFileSeparatoreEtichettaBarcode
            End Get
            Set(ByVal Value As String)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("FileSeparatoreEtichettaBarcode", Value)

                mFileSeparatoreEtichettaBarcode = Value
                objConfig = Nothing
            End Set
        End Property

        ''' <summary>
        ''' Kept under a key separate from FileSeparatoreEtichettaBarcode, so the two values can
        ''' name different files, and updating one leaves the other untouched.
        ''' </summary>
        Public Shared Property FileSeparatoreEtichettaBarcodeGrafico() As String
            Get
                Return mFileSeparatoreEtichettaBarcodeGrafico
            End Get
            Set(ByVal Value As String)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("FileSeparatoreEtichettaBarcodeGrafico", Value)

                mFileSeparatoreEtichettaBarcodeGrafico = Value
                objConfig = Nothing
            End Set
        End Property

        Public Shared Property StampaEtichetteAggiungiPercentuale() As Boolean
            Get
                Return mStampaEtichetteAggiungiPercentuale
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("StampaEtichetteAggiungiPercentuale", Value)

                mStampaEtichetteAggiungiPercentuale = Value
                objConfig = Nothing
            End Set
        End Property

        ''' <summary>
        ''' Accepts any Integer with no range check, so values such as 150 or -5 are saved and
        ''' returned unchanged. The setter does not consult StampaEtichetteAggiungiPercentuale.
        ''' </summary>
        Public Shared Property StampaEtichettePercentuale() As Integer
            Get
                Return mStampaEtichettePercentuale
            End Get
            Set(ByVal Value As Integer)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                ' The Integer goes straight to SetSetting, the same call that receives Boolean,
                ' String and Decimal values elsewhere in this class. Its text form in the file is
                ' whatever XMLFileConfig produces for that type.
                objConfig.SetSetting("StampaEtichettePercentuale", Value)

                mStampaEtichettePercentuale = Value
                objConfig = Nothing
            End Set
        End Property

        ''' <summary>
        ''' The three EsportaFileInventario settings are independent keys. Setting all three costs
        ''' three separate open-and-write cycles on Generale.xml, one per assignment.
        ''' </summary>
        Public Shared Property EsportaFileInventario() As Boolean
            Get
                Return mEsportaFileInventario
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("EsportaFileInventario", Value)

                mEsportaFileInventario = Value
                objConfig = Nothing
            End Set
        End Property

        Public Shared Property EsportaFileInventarioChiedi() As Boolean
            Get
                Return mEsportaFileInventarioChiedi
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("EsportaFileInventarioChiedi", Value)

                mEsportaFileInventarioChiedi = Value
                objConfig = Nothing
            End Set
        End Property

        Public Shared Property EsportaFileInventarioPath() As String
            Get
                Return mEsportaFileInventarioPath
            End Get
            Set(ByVal Value As String)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("EsportaFileInventarioPath", Value)

                mEsportaFileInventarioPath = Value
                objConfig = Nothing
            End Set
        End Property

        ''' <summary>
        ''' The automatic-import settings are saved one key at a time. A caller that sets the flag
        ''' before the path leaves the file holding the new flag with the old path until the second
        ''' assignment completes.
        ''' </summary>
        Public Shared Property ImportFileInventarioAutomatico() As Boolean
            Get
                Return mImportFileInventarioAutomatico
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("ImportFileInventarioAutomatico", Value)

                mImportFileInventarioAutomatico = Value
                objConfig = Nothing
            End Set
        End Property

        Public Shared Property ImportFileInventarioAutomaticoUsaNelleBolle() As Boolean
            Get
                Return mImportFileInventarioAutomaticoUsaNelleBolle
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("ImportFileInventarioAutomaticoUsaNelleBolle", Value)

                mImportFileInventarioAutomaticoUsaNelleBolle = Value
                objConfig = Nothing
            End Set
        End Property

        Public Shared Property ImportFileInventarioAutomaticoPath() As String
            Get
                Return mImportFileInventarioAutomaticoPath
            End Get
            Set(ByVal Value As String)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("ImportFileInventarioAutomaticoPath", Value)

                mImportFileInventarioAutomaticoPath = Value
                objConfig = Nothing
            End Set
        End Property


        ''' <summary>
        ''' A plain flag: its value is only cached and persisted. The one counter this class keeps
        ''' is CassaIdProgressivo, which is not tied to this setting.
        ''' </summary>
        Public Shared Property OrdineCreaProgressivoAutomatico() As Boolean
            Get
                Return mOrdineCreaProgressivoAutomatico
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("OrdineCreaProgressivoAutomatico", Value)

                mOrdineCreaProgressivoAutomatico = Value
                objConfig = Nothing
            End Set
        End Property

        ''' <summary>
        ''' Each setter writes on every assignment, so assigning a property the value it already
        ''' holds still reopens and rewrites the file.
        ''' </summary>
        Public Shared Property CassaEpsonChiudiScontrinoConcomando() As Boolean
            Get
                Return mCassaEpsonChiudiScontrinoConcomando
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("CassaEpsonChiudiScontrinoConcomando", Value)

                mCassaEpsonChiudiScontrinoConcomando = Value
                objConfig = Nothing
            End Set
        End Property

        ''' <summary>
        ''' CassaEpsonApricon88 and CassaEpsonApricon85 are separate keys with no mutual exclusion
        ''' here, so both can be True together.
        ''' </summary>
        Public Shared Property CassaEpsonApricon88() As Boolean
            Get
                Return mCassaEpsonApricon88
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("CassaEpsonApricon88", Value)

                mCassaEpsonApricon88 = Value
                objConfig = Nothing
            End Set
        End Property

        Public Shared Property CassaEpsonApricon85() As Boolean
            Get
                Return mCassaEpsonApricon85
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("CassaEpsonApricon85", Value)

                mCassaEpsonApricon85 = Value
                objConfig = Nothing
            End Set
        End Property


        ''' <summary>
        ''' Only records the choice; this setter sends nothing to any device.
        ''' </summary>
        Public Shared Property CassaEpsonNonControllareRisposta() As Boolean
            Get
                Return mCassaEpsonNonControllareRisposta
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("CassaEpsonNonControllareRisposta", Value)

                mCassaEpsonNonControllareRisposta = Value
                objConfig = Nothing
            End Set
        End Property

        Public Shared Property CassaFasyScontiSenzaSeparatoreDecimale() As Boolean
            Get
                Return mCassaFasyScontiSenzaSeparatoreDecimale
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("CassaFasyScontiSenzaSeparatoreDecimale", Value)

                mCassaFasyScontiSenzaSeparatoreDecimale = Value
                objConfig = Nothing
            End Set
        End Property

        Public Shared Property ImportFileTXTPLValorizzaBarcodeVuoti() As Boolean
            Get
                Return mImportFileTXTPLValorizzaBarcodeVuoti
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("ImportFileTXTPLValorizzaBarcodeVuoti", Value)

                mImportFileTXTPLValorizzaBarcodeVuoti = Value
                objConfig = Nothing
            End Set
        End Property

        ''' <summary>
        ''' The name is rebuilt on each read by appending IDProcesso to "_QtaDoc_". For example,
        ''' IDProcesso 42 yields "_QtaDoc_42", so the result changes whenever IDProcesso does. There
        ''' is no setter, and nothing is written to Generale.xml for it.
        ''' </summary>
        Public Shared ReadOnly Property Tabella_QtaDoc() As String
            Get
                Return "_QtaDoc_" & IDProcesso
            End Get
        End Property

        ''' <summary>
        ''' Persisted under ImportPLComeOutlet only. Setting it does not change
        ''' OutletValoreScontoDefaultCreazioneDoc or the outlet label settings below.
        ''' </summary>
        Public Shared Property ImportPLComeOutlet() As Boolean
            Get
                Return mImportPLComeOutlet
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("ImportPLComeOutlet", Value)

                mImportPLComeOutlet = Value
                objConfig = Nothing
            End Set
        End Property

        ''' <summary>
        ''' The colour is kept as a plain Integer. No conversion to or from a colour type and no
        ''' validity check happen here.
        ''' </summary>
        Public Shared Property ColoreFinestre() As Integer
            Get
                Return mColoreFinestre
            End Get
            Set(ByVal Value As Integer)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("ColoreFinestre", Value)

                mColoreFinestre = Value
                objConfig = Nothing
            End Set
        End Property
        ''' <summary>
        ''' Typed as Integer, so a fractional discount cannot be stored through this property. A
        ''' Double assigned to it is narrowed to Integer before the setter runs, or refused at
        ''' compile time if implicit narrowing is disallowed.
        ''' </summary>
        Public Shared Property OutletValoreScontoDefaultCreazioneDoc() As Integer
            Get
                Return mOutletValoreScontoDefaultCreazioneDoc
            End Get
            Set(ByVal Value As Integer)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("OutletValoreScontoDefaultCreazioneDoc", Value)

                mOutletValoreScontoDefaultCreazioneDoc = Value
                objConfig = Nothing
            End Set
        End Property


        ''' <summary>
        ''' The path and its enable flag, AbilitaFileEtichettaOutlet, are stored separately. The
        ''' path stays cached and saved while the flag is False, and re-enabling the flag finds the
        ''' same path still in place.
        ''' </summary>
        Public Shared Property FileEtichettaOutlet() As String
            Get
                Return mFileEtichettaOutlet
            End Get
            Set(ByVal Value As String)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("FileEtichettaOutlet", Value)

                mFileEtichettaOutlet = Value
                objConfig = Nothing
            End Set
        End Property

        Public Shared Property AbilitaFileEtichettaOutlet() As Boolean
            Get
                Return mAbilitaFileEtichettaOutlet
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("AbilitaFileEtichettaOutlet", Value)

                mAbilitaFileEtichettaOutlet = Value
                objConfig = Nothing
            End Set
        End Property

        ''' <summary>
        ''' Same separation as the outlet label: enabling or disabling the second separator label
        ''' never clears FileSeparatoreSecondaEtichetta.
        ''' </summary>
        Public Shared Property AbilitaFileSeparatoreSecondaEtichetta() As Boolean
            Get
                Return mAbilitaFileSeparatoreSecondaEtichetta
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("AbilitaFileSeparatoreSecondaEtichetta", Value)

                mAbilitaFileSeparatoreSecondaEtichetta = Value
                objConfig = Nothing
            End Set
        End Property

        Public Shared Property FileSeparatoreSecondaEtichetta() As String
            Get
                Return mFileSeparatoreSecondaEtichetta
            End Get
            Set(ByVal Value As String)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("FileSeparatoreSecondaEtichetta", Value)

                mFileSeparatoreSecondaEtichetta = Value
                objConfig = Nothing
            End Set
        End Property


        Public Shared Property DesVarSegnalazioneDoppia() As Boolean
            Get
                Return mDesVarSegnalazioneDoppia
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("DesVarSegnalazioneDoppia", Value)

                mDesVarSegnalazioneDoppia = Value
                objConfig = Nothing
            End Set
        End Property
        ''' <summary>
        ''' Font size is not bounded here; zero or negative sizes are saved and returned as given.
        ''' </summary>
        Public Shared Property PreferenzePLDimensioniFont() As Integer
            Get
                Return mPreferenzePLDimensioniFont
            End Get
            Set(ByVal Value As Integer)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("PreferenzePLDimensioniFont", Value)

                mPreferenzePLDimensioniFont = Value
                objConfig = Nothing
            End Set
        End Property
        Public Shared Property PreferenzePLRigheParieDispari() As Boolean
            Get
                Return mPreferenzePLRigheParieDispari
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("PreferenzePLRigheParieDispari", Value)

                mPreferenzePLRigheParieDispari = Value
                objConfig = Nothing
            End Set
        End Property

        Public Shared Property PreferenzeOrdiniDimensioniFont() As Integer
            Get
                Return mPreferenzeOrdiniDimensioniFont
            End Get
            Set(ByVal Value As Integer)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("PreferenzeOrdiniDimensioniFont", Value)

                mPreferenzeOrdiniDimensioniFont = Value
                objConfig = Nothing
            End Set
        End Property

        Public Shared Property PreferenzeOrdiniRigheParieDispari() As Boolean
            Get
                Return mPreferenzeOrdiniRigheParieDispari
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("PreferenzeOrdiniRigheParieDispari", Value)

                mPreferenzeOrdiniRigheParieDispari = Value
                objConfig = Nothing
            End Set
        End Property

        ''' <summary>
        ''' PreferenzeOrdiniPLVisualizzaGruppo, PreferenzeOrdiniPLVisualizzaReparto and
        ''' PreferenzeOrdiniPLVisualizzaFamiglia are three independent flags. Nothing here requires
        ''' at least one to be True, so all three may be False at once.
        ''' </summary>
        Public Shared Property PreferenzeOrdiniPLVisualizzaGruppo() As Boolean
            Get
                Return mPreferenzeOrdiniPLVisualizzaGruppo
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("PreferenzeOrdiniPLVisualizzaGruppo", Value)

                mPreferenzeOrdiniPLVisualizzaGruppo = Value
                objConfig = Nothing
            End Set
        End Property

        Public Shared Property PreferenzeOrdiniPLVisualizzaReparto() As Boolean
            Get
                Return mPreferenzeOrdiniPLVisualizzaReparto
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("PreferenzeOrdiniPLVisualizzaReparto", Value)

                mPreferenzeOrdiniPLVisualizzaReparto = Value
                objConfig = Nothing
            End Set
        End Property

        Public Shared Property PreferenzeOrdiniPLVisualizzaFamiglia() As Boolean
            Get
                Return mPreferenzeOrdiniPLVisualizzaFamiglia
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("PreferenzeOrdiniPLVisualizzaFamiglia", Value)

                mPreferenzeOrdiniPLVisualizzaFamiglia = Value
                objConfig = Nothing
            End Set
        End Property


        Public Shared Property PLCaricaSoloListinoConPrezzoECostoNoZero() As Boolean
            Get
                Return mPLCaricaSoloListinoConPrezzoECostoNoZero
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("PLCaricaSoloListinoConPrezzoECostoNoZero", Value)

                mPLCaricaSoloListinoConPrezzoECostoNoZero = Value
                objConfig = Nothing
            End Set
        End Property

        ''' <summary>
        ''' Stored as a bare Integer with no enumeration or range check in this class; no meaning is
        ''' attached to each number here.
        ''' </summary>
        Public Shared Property SMTPTipoCrittografia() As Integer
            Get
                Return mSMTPTipoCrittografia
            End Get
            Set(ByVal Value As Integer)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("SMTPTipoCrittografia", Value)

                mSMTPTipoCrittografia = Value
                objConfig = Nothing
            End Set
        End Property


        Public Shared Property GiacenzeWEBAncheNegativi() As Boolean
            Get
                Return mGiacenzeWEBAncheNegativi
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("GiacenzeWEBAncheNegativi", Value)

                mGiacenzeWEBAncheNegativi = Value
                objConfig = Nothing
            End Set
        End Property




        ''' <summary>
        ''' A ReadOnly property whose Get changes state. Every read advances the shared counter and
        ''' returns the new value, wrapping back to 1. maxvalue is passed per read, so different
        ''' callers can wrap at different bounds against the same counter.
        ''' </summary>
        Public Shared ReadOnly Property CassaIdProgressivo(Optional ByVal maxvalue As Integer = 100) As Integer
            Get
                ' The increment comes before the bound test, so starting from 0 the first read
                ' returns 1, never 0.
                mCassaIdProgressivo += 1
                ' The test uses >=, so maxvalue itself is never returned. With the default 100,
                ' reads give 1 through 99, and the read that would give 100 gives 1 instead. If
                ' the counter sits at 50 and a caller passes 10, 51 >= 10 resets it to 1. With
                ' maxvalue 1 or less, every read returns 1.
                If mCassaIdProgressivo >= maxvalue Then
                    mCassaIdProgressivo = 1
                End If
                ' Each evaluation consumes a number, including one made by a watch window or by a
                ' repeated expression. Read it once into a local when the same id is needed twice.
                Return mCassaIdProgressivo
            End Get
        End Property

        Public Shared Property StampaEtichetteDuplicaRigaPerQuantita() As Boolean
            Get
                Return mStampaEtichetteDuplicaRigaPerQuantita
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("StampaEtichetteDuplicaRigaPerQuantita", Value)

                mStampaEtichetteDuplicaRigaPerQuantita = Value
                objConfig = Nothing
            End Set
        End Property


        ''' <summary>
        ''' A Decimal limit with no sign or zero check; 0 or a negative amount is stored like any
        ''' other value.
        ''' </summary>
        Public Shared Property ScontriniImportoMassimo() As Decimal
            Get
                Return mScontriniImportoMassimo
            End Get
            Set(ByVal Value As Decimal)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("ScontriniImportoMassimo", Value)

                mScontriniImportoMassimo = Value
                objConfig = Nothing
            End Set
        End Property

        Public Shared Property ScontriniControllaMarchio() As Boolean
            Get
                Return mScontriniControllaMarchio
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("ScontriniControllaMarchio", Value)

                mScontriniControllaMarchio = Value
                objConfig = Nothing
            End Set
        End Property

        Public Shared Property BarcodeAssociatoAPiuArticoli() As Boolean
            Get
                Return mBarcodeAssociatoAPiuArticoli
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("BarcodeAssociatoAPiuArticoli", Value)

                mBarcodeAssociatoAPiuArticoli = Value
                objConfig = Nothing
            End Set
        End Property


        Public Shared Property StornaRigheDaScontrinoDiCortesia() As Boolean
            Get
                Return mStornaRigheDaScontrinoDiCortesia
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("StornaRigheDaScontrinoDiCortesia", Value)

                mStornaRigheDaScontrinoDiCortesia = Value
                objConfig = Nothing
            End Set
        End Property


        Public Shared Property StampaBarcodeOrdinamentoPerRiga() As Boolean
            Get
                Return mStampaBarcodeOrdinamentoPerRiga
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("StampaBarcodeOrdinamentoPerRiga", Value)

                mStampaBarcodeOrdinamentoPerRiga = Value
                objConfig = Nothing
            End Set
        End Property

        ''' <summary>
        ''' Stored like any other flag. Switching it does not reset CassaIdProgressivo or change any
        ''' other Cassa setting.
        ''' </summary>
        Public Shared Property CassaModalitaRT() As Boolean
            Get
                Return mCassaModalitaRT
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("CassaModalitaRT", Value)

                mCassaModalitaRT = Value
                objConfig = Nothing
            End Set
        End Property

        ''' <summary>
        ''' Stored as text only; nothing here starts a process or checks that the path exists.
        ''' </summary>
        Public Shared Property ProgrammaTastieraAVideo() As String
            Get
                Return mProgrammaTastieraAVideo
            End Get
            Set(ByVal Value As String)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("ProgrammaTastieraAVideo", Value)

                mProgrammaTastieraAVideo = Value
                objConfig = Nothing
            End Set
        End Property

        Public Shared Property BolleStampaPreConto() As Boolean
            Get
                Return mBolleStampaPreConto
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("BolleStampaPreConto", Value)

                mBolleStampaPreConto = Value
                objConfig = Nothing
            End Set
        End Property

        ''' <summary>
        ''' Saved whether or not BolleStampaPreConto is True; the two keys are not linked in this
        ''' class.
        ''' </summary>
        Public Shared Property BolleStampaCodicePreConto() As String
            Get
                Return mBolleStampaCodicePreConto
            End Get
            Set(ByVal Value As String)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("BolleStampaCodicePreConto", Value)

                mBolleStampaCodicePreConto = Value
                objConfig = Nothing
            End Set
        End Property


        ''' <summary>
        ''' A String, so leading zeros and letters survive exactly as assigned, unlike the Integer
        ''' and Decimal properties in this class.
        ''' </summary>
        Public Shared Property CassaMatricolaFiscale() As String
            Get
                Return mCassaMatricolaFiscale
            End Get
            Set(ByVal Value As String)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("CassaMatricolaFiscale", Value)

                mCassaMatricolaFiscale = Value
                objConfig = Nothing
            End Set
        End Property

        Public Shared Property CassaNomeFileScontrino() As String
            Get
                Return mCassaNomeFileScontrino
            End Get
            Set(ByVal Value As String)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("CassaNomeFileScontrino", Value)

                mCassaNomeFileScontrino = Value
                objConfig = Nothing
            End Set
        End Property

        ''' <summary>
        ''' RCHIntestaFileScontrino, RCHLanconAck and RCHUsaMultidriver are independent Booleans;
        ''' setting one never changes another.
        ''' </summary>
        Public Shared Property RCHIntestaFileScontrino() As Boolean
            Get
                Return mRCHIntestaFileScontrino
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("RCHIntestaFileScontrino", Value)

                mRCHIntestaFileScontrino = Value
                objConfig = Nothing
            End Set
        End Property

        Public Shared Property RCHLanconAck() As Boolean
            Get
                Return mRCHLanconAck
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("RCHLanconAck", Value)

                mRCHLanconAck = Value
                objConfig = Nothing
            End Set
        End Property

        Public Shared Property RCHUsaMultidriver() As Boolean
            Get
                Return mRCHUsaMultidriver
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("RCHUsaMultidriver", Value)

                mRCHUsaMultidriver = Value
                objConfig = Nothing
            End Set
        End Property


        ''' <summary>
        ''' An Integer with no lower bound here. A value of 0 or less is persisted as given, and
        ''' nothing in this class applies it to any timeout.
        ''' </summary>
        Public Shared Property CoefficenteTimeoutReso() As Integer
            Get
                Return mCoefficenteTimeoutReso
            End Get
            Set(ByVal Value As Integer)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("CoefficenteTimeoutReso", Value)

                mCoefficenteTimeoutReso = Value
                objConfig = Nothing
            End Set
        End Property

        Public Shared Property EDIPOSNonChiedereTotaliInChiusura() As Boolean
            Get
                Return mEDIPOSNonChiedereTotaliInChiusura
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("EDIPOSNonChiedereTotaliInChiusura", Value)

                mEDIPOSNonChiedereTotaliInChiusura = Value
                objConfig = Nothing
            End Set
        End Property

        Public Shared Property CassaStampaRiferimentiArticolo() As Boolean
            Get
                Return mCassaStampaRiferimentiArticolo
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("CassaStampaRiferimentiArticolo", Value)

                mCassaStampaRiferimentiArticolo = Value
                objConfig = Nothing
            End Set
        End Property


        ''' <summary>
        ''' Keeps the same write-then-cache order, so a failing write leaves KitAbilita at its
        ''' previous value.
        ''' </summary>
        Public Shared Property KitAbilita() As Boolean
            Get
                Return mKitAbilita
            End Get
            Set(ByVal Value As Boolean)
                Dim objConfig As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
                objConfig.SetSetting("KitAbilita", Value)

                mKitAbilita = Value
                objConfig = Nothing
            End Set
        End Property

    End Class
End Namespace
