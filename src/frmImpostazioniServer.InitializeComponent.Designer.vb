Partial Class frmImpostazioniServer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim cmbModalita_Item1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbModalita_Item2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbOrdinamento_Item1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbOrdinamento_Item2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbOrdinamento_Item3 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbCassa_Item1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbCassa_Item2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbCassa_Item3 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbCassa_Item4 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbCassa_Item5 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbCassa_Item6 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbCassa_Item7 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbCassa_Item8 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbCassa_Item9 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbCassa_Item10 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbCassa_Item11 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbCassa_Item12 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbCassa_Item13 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbCassa_Item14 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbCassa_Item15 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbCassa_Item16 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbCassa_Item17 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbCassa_Item18 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbCassa_Item19 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbCassa_Item20 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbCassa_Item21 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbCassa_Item22 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbCassa_Item23 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbBaudRate_Item1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbBaudRate_Item2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbBaudRate_Item3 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbBaudRate_Item4 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbBaudRate_Item5 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbBaudRate_Item6 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbBaudRate_Item7 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbBaudRate_Item8 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbParita_Item1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbParita_Item2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbParita_Item3 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbBitStop_Item1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbBitStop_Item2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbBitStop_Item3 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbDataBits_Item1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbDataBits_Item2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbDataBits_Item3 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbDataBits_Item4 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbHandShake_Item1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbHandShake_Item2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbCarattereSeparatore_Item1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbCarattereSeparatore_Item2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbCarattereSeparatore_Item3 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbCarattereSeparatore_Item4 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbCarattereSeparatore_Item5 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbCarattereSeparatore_Item6 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbCarattereSeparatore_Item7 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbCarattereSeparatore_Item8 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbCarattereSeparatore_Item9 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbCarattereSeparatore_Item10 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbTipoGestioneArticolo_Item1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbTipoGestioneArticolo_Item2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbTipoBarcode_Item1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbTipoBarcode_Item2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbTipoBarcode_Item3 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbTipoBarcode_Item4 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbMinutiAttesaInvioScontriniNoninInviati_Item1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbMinutiAttesaInvioScontriniNoninInviati_Item2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbMinutiAttesaInvioScontriniNoninInviati_Item3 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbMinutiAttesaInvioScontriniNoninInviati_Item4 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbMinutiAttesaInvioScontriniNoninInviati_Item5 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbMinutiAttesaInvioScontriniNoninInviati_Item6 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbMinutiAttesaInvioScontriniNoninInviati_Item7 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbMinutiAttesaInvioScontriniNoninInviati_Item8 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbColoreFinestre_Item1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbColoreFinestre_Item2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbColoreFinestre_Item3 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbSMTPSSL_Item1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbSMTPSSL_Item2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbSMTPSSL_Item3 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbSMTPSSL_Item4 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanelBottom = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanelBottomContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.UiButtonAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.UiConferma = New Janus.Windows.EditControls.UIButton()
        Me.btnCaricaTblDesVar = New Janus.Windows.EditControls.UIButton()
        Me.cmdImportVecchioDB = New Janus.Windows.EditControls.UIButton()
        Me.fileDatabase = New System.Windows.Forms.OpenFileDialog()
        Me.lblLog = New System.Windows.Forms.Label()
        Me.uiImpostazioni = New Janus.Windows.UI.Dock.UIPanelGroup()
        Me.uiConnessioni = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiConnessioniContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.chkSYSFile = New System.Windows.Forms.CheckBox()
        Me.chkSysSQL = New System.Windows.Forms.CheckBox()
        Me.chkSysMDB = New System.Windows.Forms.CheckBox()
        Me.chkUserFile = New System.Windows.Forms.CheckBox()
        Me.chkUserSQL = New System.Windows.Forms.CheckBox()
        Me.chkUserMDB = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCnnPrincipale = New System.Windows.Forms.TextBox()
        Me.txtCnnSysLog = New System.Windows.Forms.TextBox()
        Me.txtCnnUserLog = New System.Windows.Forms.TextBox()
        Me.uiNegozio = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiCassaContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.uiGenerali = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiGeneraliContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.UiGroupBox3 = New Janus.Windows.EditControls.UIGroupBox()
        Me.txtIDNegozio = New System.Windows.Forms.TextBox()
        Me.txtCassaPredefinita = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtOperatorePredefinito = New System.Windows.Forms.TextBox()
        Me.txtStagioneCorrente = New System.Windows.Forms.TextBox()
        Me.txtIVA = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtIDProcesso = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.chkViewSystemLog = New System.Windows.Forms.CheckBox()
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox()
        Me.chkAbilitaImportExport = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chkDefaultUser = New System.Windows.Forms.CheckBox()
        Me.txtFilesSRCPath = New System.Windows.Forms.TextBox()
        Me.txtFTPPath = New System.Windows.Forms.TextBox()
        Me.txtFTPPassword = New System.Windows.Forms.TextBox()
        Me.txtTipoDB = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.uiScontrini = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiNegozi2Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.UiGroupBox4 = New Janus.Windows.EditControls.UIGroupBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtTentativiLetturaBarcode = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtGiorniRicercaResi = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.chkVisualizzaTempi = New System.Windows.Forms.CheckBox()
        Me.uiTools = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanel0Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.UiFTPBackup = New Janus.Windows.EditControls.UIButton()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.chkSogliaBloccoClient = New System.Windows.Forms.CheckBox()
        Me.uiCassa = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiImpostazioniCassaContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.UiGroupBox5 = New Janus.Windows.EditControls.UIGroupBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.txtTimeoutConnessioneCassa = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.btnTestCassa = New Janus.Windows.EditControls.UIButton()
        Me.UiGroupBox7 = New Janus.Windows.EditControls.UIGroupBox()
        Me.UiButton1 = New Janus.Windows.EditControls.UIButton()
        Me.UiGroupBox6 = New Janus.Windows.EditControls.UIGroupBox()
        Me.cmbBaudRate = New Janus.Windows.EditControls.UIComboBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.txtCOMPorta = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.cmbParita = New Janus.Windows.EditControls.UIComboBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.cmbBitStop = New Janus.Windows.EditControls.UIComboBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.cmbDataBits = New Janus.Windows.EditControls.UIComboBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.cmbCassa = New Janus.Windows.EditControls.UIComboBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.txtMillisecondiBuffer = New System.Windows.Forms.TextBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.txtByteBuffer = New System.Windows.Forms.TextBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.chkChiudiScontrino = New System.Windows.Forms.CheckBox()
        Me.UiGroupBox8 = New Janus.Windows.EditControls.UIGroupBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.txtCodiceNegozio = New System.Windows.Forms.TextBox()
        Me.UiButton2 = New Janus.Windows.EditControls.UIButton()
        Me.uiReports = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanelReportsContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.UiGroupBox9 = New Janus.Windows.EditControls.UIGroupBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.chkRptGiacenzaClient = New System.Windows.Forms.CheckBox()
        Me.uiPanelReportContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.uiPanelReport = New Janus.Windows.UI.Dock.UIPanel()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtSogliaReportStatVenduto = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.uiBolle = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanelBolleContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtSconto3 = New System.Windows.Forms.TextBox()
        Me.txtSconto2 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtSconto1 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtSogliaPrezzoDiverso = New System.Windows.Forms.TextBox()
        Me.chkBloccoPrezzoClient = New System.Windows.Forms.CheckBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtFasciaPrezzo = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.UiGroupBox10 = New Janus.Windows.EditControls.UIGroupBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.chkRaggruppaBolle = New System.Windows.Forms.CheckBox()
        Me.chkNuovoArticoloDaScontrino = New System.Windows.Forms.CheckBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.txtGiorniSyncCS = New System.Windows.Forms.TextBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.UiButton3 = New Janus.Windows.EditControls.UIButton()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.chkRptGiacenzaNegativa = New System.Windows.Forms.CheckBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.chkRptCostoVenduto = New System.Windows.Forms.CheckBox()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.chkModuloInventario = New System.Windows.Forms.CheckBox()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.chkRaggruppaInventario = New System.Windows.Forms.CheckBox()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.chkEscludiUltimaPLInventario = New System.Windows.Forms.CheckBox()
        Me.txtCartellaOutput = New System.Windows.Forms.TextBox()
        Me.txtCartellaInput = New System.Windows.Forms.TextBox()
        Me.cmdCartellaOutput = New Janus.Windows.EditControls.UIButton()
        Me.cmdCartellaInput = New Janus.Windows.EditControls.UIButton()
        Me.cartellaCassa = New System.Windows.Forms.FolderBrowserDialog()
        Me.lblCartellaCassaOutput = New System.Windows.Forms.Label()
        Me.lblCartellaCassaIn = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.chkRptOrdinatoGiacenzaClient = New System.Windows.Forms.CheckBox()
        Me.txtTimeoutCmdReport = New System.Windows.Forms.TextBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.chkControllaTotaleCassa = New System.Windows.Forms.CheckBox()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.chkChiediStagioneTR = New System.Windows.Forms.CheckBox()
        Me.optPrezzo = New Janus.Windows.EditControls.UIRadioButton()
        Me.optCosto = New Janus.Windows.EditControls.UIRadioButton()
        Me.cmbModalita = New Janus.Windows.EditControls.UIComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.chkModalitaLibri = New System.Windows.Forms.CheckBox()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.chkAbilitaBolleToPL = New System.Windows.Forms.CheckBox()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.chkAbilitaGruppiTaglie = New System.Windows.Forms.CheckBox()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.chkStampaBarcode = New System.Windows.Forms.CheckBox()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.chkMultiScontrini = New System.Windows.Forms.CheckBox()
        Me.uiPL_Ordini = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPL_OrdiniContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.chkBloccaDescrizione = New System.Windows.Forms.CheckBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.chkStagioneNonCorrente = New System.Windows.Forms.CheckBox()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.chkModificaArticoloDaOrdine = New System.Windows.Forms.CheckBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.chkChiediStagionePL = New System.Windows.Forms.CheckBox()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.chkCreaPLeOrdini = New System.Windows.Forms.CheckBox()
        Me.uiAnagrafica = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiAnagraficaContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.uiStoricizzazione = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiStoricizzazioneContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.txtPathBackupStoricizzazione = New System.Windows.Forms.TextBox()
        Me.chkBackupAutomaticoStoricizzazione = New System.Windows.Forms.CheckBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtSoglia2AvvisoGiacenza = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtSogliaAvvisoGiacenza = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.chkRipulisciArticoliNonUsati = New System.Windows.Forms.CheckBox()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.chkPermettiDisabilitazioneStampaFiscale = New System.Windows.Forms.CheckBox()
        Me.chkMostraStampaAnalisi = New System.Windows.Forms.CheckBox()
        Me.chkAttivaAutomaticamente2Scontrino = New System.Windows.Forms.CheckBox()
        Me.txtScontoMassimo = New System.Windows.Forms.TextBox()
        Me.Label304 = New System.Windows.Forms.Label()
        Me.txtCASSANumeroPagamentoContante = New System.Windows.Forms.TextBox()
        Me.Label305 = New System.Windows.Forms.Label()
        Me.txtCASSANumeroPagamentoElettronico = New System.Windows.Forms.TextBox()
        Me.Label306 = New System.Windows.Forms.Label()
        Me.chkEdiposViaTCP = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label307 = New System.Windows.Forms.Label()
        Me.txtCASSARepartoIva22 = New System.Windows.Forms.TextBox()
        Me.chkAbilitaStampeBarcode = New System.Windows.Forms.CheckBox()
        Me.txtDescrizioniAggiuntivi = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.chkMessaggiDebugCassa = New System.Windows.Forms.CheckBox()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.chkApriCassetto = New System.Windows.Forms.CheckBox()
        Me.chkStatisticheScontrino = New System.Windows.Forms.CheckBox()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.uiScontrini1 = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiScontrini1Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.UiGroupBox11 = New Janus.Windows.EditControls.UIGroupBox()
        Me.chkMostraPunti = New System.Windows.Forms.CheckBox()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.txtEuro_Punto = New System.Windows.Forms.TextBox()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.chkStgCommercialeDaStgArticolo = New System.Windows.Forms.CheckBox()
        Me.chkChiediStagioneArticolo = New System.Windows.Forms.CheckBox()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.txtCassaOlivettiLineeOutput = New System.Windows.Forms.TextBox()
        Me.Label136 = New System.Windows.Forms.Label()
        Me.Label135 = New System.Windows.Forms.Label()
        Me.Label137 = New System.Windows.Forms.Label()
        Me.chkTroncaDecimaliTotale = New System.Windows.Forms.CheckBox()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.txtDecimaliInTotale = New System.Windows.Forms.TextBox()
        Me.Label139 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.chkTroncaDecimaliPrezzo = New System.Windows.Forms.CheckBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtDecimaliInPrezzo = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label140 = New System.Windows.Forms.Label()
        Me.chkSommaQtaInventariate = New System.Windows.Forms.CheckBox()
        Me.Label142 = New System.Windows.Forms.Label()
        Me.chkDeduzioniConSconti = New System.Windows.Forms.CheckBox()
        Me.UiGroupBox12 = New Janus.Windows.EditControls.UIGroupBox()
        Me.UiButton4 = New Janus.Windows.EditControls.UIButton()
        Me.uipSyncDradetix = New Janus.Windows.UI.Dock.UIPanel()
        Me.uipSyncDradetixContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.UiGroupBox13 = New Janus.Windows.EditControls.UIGroupBox()
        Me.Label143 = New System.Windows.Forms.Label()
        Me.chkAbilitaSyncDradetix = New System.Windows.Forms.CheckBox()
        Me.Label152 = New System.Windows.Forms.Label()
        Me.txtSyncDradetixFTPPsw = New System.Windows.Forms.TextBox()
        Me.Label157 = New System.Windows.Forms.Label()
        Me.Label150 = New System.Windows.Forms.Label()
        Me.txtSyncDradetixFTPPrefisso = New System.Windows.Forms.TextBox()
        Me.Label151 = New System.Windows.Forms.Label()
        Me.Label153 = New System.Windows.Forms.Label()
        Me.Label154 = New System.Windows.Forms.Label()
        Me.txtSyncDradetixFTPFolder = New System.Windows.Forms.TextBox()
        Me.txtSyncDradetixFTPUser = New System.Windows.Forms.TextBox()
        Me.Label155 = New System.Windows.Forms.Label()
        Me.Label156 = New System.Windows.Forms.Label()
        Me.Label144 = New System.Windows.Forms.Label()
        Me.txtSyncDradetixFTPPath = New System.Windows.Forms.TextBox()
        Me.Label145 = New System.Windows.Forms.Label()
        Me.Label146 = New System.Windows.Forms.Label()
        Me.chkChiediPathBolleToPL = New System.Windows.Forms.CheckBox()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.txtFilesDESTPath = New System.Windows.Forms.TextBox()
        Me.Label158 = New System.Windows.Forms.Label()
        Me.chkChiediNDocOrigineFatt = New System.Windows.Forms.CheckBox()
        Me.chkStampaFatturaSalvata = New System.Windows.Forms.CheckBox()
        Me.Label148 = New System.Windows.Forms.Label()
        Me.chkAbilitaFatture = New System.Windows.Forms.CheckBox()
        Me.txtIVAOmaggi = New System.Windows.Forms.TextBox()
        Me.Label147 = New System.Windows.Forms.Label()
        Me.Label149 = New System.Windows.Forms.Label()
        Me.cmdSelezionaEseguibile = New Janus.Windows.EditControls.UIButton()
        Me.Label159 = New System.Windows.Forms.Label()
        Me.txtEseguibileCassa = New System.Windows.Forms.TextBox()
        Me.fileEseguibileCassa = New System.Windows.Forms.OpenFileDialog()
        Me.Label160 = New System.Windows.Forms.Label()
        Me.chkSyncSitoWeb = New System.Windows.Forms.CheckBox()
        Me.txtPrefissoFCDradetix = New System.Windows.Forms.TextBox()
        Me.Label169 = New System.Windows.Forms.Label()
        Me.Label171 = New System.Windows.Forms.Label()
        Me.txtSyncFCDradetixFTPFolder_PRIRIMEX = New System.Windows.Forms.TextBox()
        Me.Label170 = New System.Windows.Forms.Label()
        Me.Label162 = New System.Windows.Forms.Label()
        Me.txtSyncFCDradetixFTPPath = New System.Windows.Forms.TextBox()
        Me.Label163 = New System.Windows.Forms.Label()
        Me.Label164 = New System.Windows.Forms.Label()
        Me.txtSyncFCDradetixFTPPsw = New System.Windows.Forms.TextBox()
        Me.Label165 = New System.Windows.Forms.Label()
        Me.Label166 = New System.Windows.Forms.Label()
        Me.txtSyncFCDradetixFTPPrefisso = New System.Windows.Forms.TextBox()
        Me.Label167 = New System.Windows.Forms.Label()
        Me.Label168 = New System.Windows.Forms.Label()
        Me.Label172 = New System.Windows.Forms.Label()
        Me.txtSyncFCDradetixFTPFolder = New System.Windows.Forms.TextBox()
        Me.txtSyncFCDradetixFTPUser = New System.Windows.Forms.TextBox()
        Me.Label173 = New System.Windows.Forms.Label()
        Me.chkAbilitaSyncFCDradetix = New System.Windows.Forms.CheckBox()
        Me.Label174 = New System.Windows.Forms.Label()
        Me.Label175 = New System.Windows.Forms.Label()
        Me.txtLenMinFCDradetix = New System.Windows.Forms.TextBox()
        Me.Label183 = New System.Windows.Forms.Label()
        Me.Label184 = New System.Windows.Forms.Label()
        Me.Label189 = New System.Windows.Forms.Label()
        Me.Label190 = New System.Windows.Forms.Label()
        Me.Label191 = New System.Windows.Forms.Label()
        Me.Label192 = New System.Windows.Forms.Label()
        Me.txtCodiceCliente = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.chkAutoFTP = New System.Windows.Forms.CheckBox()
        Me.txtCnnWeb = New System.Windows.Forms.TextBox()
        Me.txtMaxPrezzoRiga = New System.Windows.Forms.TextBox()
        Me.Label195 = New System.Windows.Forms.Label()
        Me.txtMaxQtaRiga = New System.Windows.Forms.TextBox()
        Me.Label194 = New System.Windows.Forms.Label()
        Me.UiGroupBox15 = New Janus.Windows.EditControls.UIGroupBox()
        Me.Label197 = New System.Windows.Forms.Label()
        Me.txtIDArticolo = New System.Windows.Forms.TextBox()
        Me.btnCMP = New Janus.Windows.EditControls.UIButton()
        Me.Label198 = New System.Windows.Forms.Label()
        Me.chkEsportaRecorsetStampaInTxt = New System.Windows.Forms.CheckBox()
        Me.txtEsportaRecorsetStampaInTxtNomeFile = New System.Windows.Forms.TextBox()
        Me.gbArticoli = New System.Windows.Forms.GroupBox()
        Me.chkStampaBollaSalvata = New System.Windows.Forms.CheckBox()
        Me.cmbOrdinamento = New Janus.Windows.EditControls.UIComboBox()
        Me.optStampaArticolo = New Janus.Windows.EditControls.UIRadioButton()
        Me.Label201 = New System.Windows.Forms.Label()
        Me.optStampaTagliaColore = New Janus.Windows.EditControls.UIRadioButton()
        Me.chkBuoniSconto = New System.Windows.Forms.CheckBox()
        Me.txtOPOSNomeStampante = New System.Windows.Forms.TextBox()
        Me.Label203 = New System.Windows.Forms.Label()
        Me.Label205 = New System.Windows.Forms.Label()
        Me.edArticoliGenerici = New System.Windows.Forms.TextBox()
        Me.Label204 = New System.Windows.Forms.Label()
        Me.uipImportAnagrafica = New Janus.Windows.UI.Dock.UIPanel()
        Me.uipImportAnagraficaContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label213 = New System.Windows.Forms.Label()
        Me.txtQryImportStagione = New System.Windows.Forms.TextBox()
        Me.Label214 = New System.Windows.Forms.Label()
        Me.txtQryImportUscita = New System.Windows.Forms.TextBox()
        Me.Label215 = New System.Windows.Forms.Label()
        Me.txtQryImportTipologia = New System.Windows.Forms.TextBox()
        Me.Label210 = New System.Windows.Forms.Label()
        Me.txtQryImportFascia = New System.Windows.Forms.TextBox()
        Me.Label211 = New System.Windows.Forms.Label()
        Me.txtQryImportFamiglia = New System.Windows.Forms.TextBox()
        Me.Label212 = New System.Windows.Forms.Label()
        Me.txtQryImportGruppo = New System.Windows.Forms.TextBox()
        Me.Label209 = New System.Windows.Forms.Label()
        Me.txtQryImportSesso = New System.Windows.Forms.TextBox()
        Me.Label208 = New System.Windows.Forms.Label()
        Me.txtQryImportReparti = New System.Windows.Forms.TextBox()
        Me.Label207 = New System.Windows.Forms.Label()
        Me.txtQryImportMarchi = New System.Windows.Forms.TextBox()
        Me.Label216 = New System.Windows.Forms.Label()
        Me.txtQryImportColori = New System.Windows.Forms.TextBox()
        Me.Label217 = New System.Windows.Forms.Label()
        Me.txtQryImportTaglie = New System.Windows.Forms.TextBox()
        Me.Label219 = New System.Windows.Forms.Label()
        Me.Label220 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.txtOutput = New System.Windows.Forms.TextBox()
        Me.btnInviaSeriale = New Janus.Windows.EditControls.UIButton()
        Me.txtScrivi = New System.Windows.Forms.TextBox()
        Me.cmdChiudi = New Janus.Windows.EditControls.UIButton()
        Me.cmdApri = New Janus.Windows.EditControls.UIButton()
        Me.chkCampiGerarchici = New System.Windows.Forms.CheckBox()
        Me.txtLunghezzaMaxBarcode = New System.Windows.Forms.TextBox()
        Me.txtLunghezzaMaxArticolo = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.cmbTipoGestioneArticolo = New Janus.Windows.EditControls.UIComboBox()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.txtLunghezzaMinBarcode = New System.Windows.Forms.TextBox()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.txtLunghezzaMinArticolo = New System.Windows.Forms.TextBox()
        Me.chkIDArticoloDaBarcode = New System.Windows.Forms.CheckBox()
        Me.Label225 = New System.Windows.Forms.Label()
        Me.txtSogliaReportRiordino = New System.Windows.Forms.TextBox()
        Me.Label226 = New System.Windows.Forms.Label()
        Me.chkAbilitaSyncBSDradetix = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label228 = New System.Windows.Forms.Label()
        Me.Label227 = New System.Windows.Forms.Label()
        Me.txtLenMinBSDradetix = New System.Windows.Forms.TextBox()
        Me.txtScontoBSDradetix = New System.Windows.Forms.TextBox()
        Me.txtAcquistoMaxBSDradetix = New System.Windows.Forms.TextBox()
        Me.txtPrivacy = New System.Windows.Forms.TextBox()
        Me.Label229 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label230 = New System.Windows.Forms.Label()
        Me.Label231 = New System.Windows.Forms.Label()
        Me.Label232 = New System.Windows.Forms.Label()
        Me.txtLenMinBS = New System.Windows.Forms.TextBox()
        Me.txtScontoBS = New System.Windows.Forms.TextBox()
        Me.txtAcquistoMaxBS = New System.Windows.Forms.TextBox()
        Me.optCostoCostoScontato = New Janus.Windows.EditControls.UIRadioButton()
        Me.optCostoPrezzo = New Janus.Windows.EditControls.UIRadioButton()
        Me.gbArticoloDefault = New Janus.Windows.EditControls.UIGroupBox()
        Me.chkForzaStagioneArtInCreaPL = New Janus.Windows.EditControls.UICheckBox()
        Me.edQtaDefaultInCreaPL = New Janus.Windows.GridEX.EditControls.IntegerUpDown()
        Me.Label237 = New System.Windows.Forms.Label()
        Me.chkForzaEsistenzaArtInCreaPL = New Janus.Windows.EditControls.UICheckBox()
        Me.Label236 = New System.Windows.Forms.Label()
        Me.chkScontaPL = New System.Windows.Forms.CheckBox()
        Me.Label239 = New System.Windows.Forms.Label()
        Me.chkCMPperTagliaColore = New System.Windows.Forms.CheckBox()
        Me.Label240 = New System.Windows.Forms.Label()
        Me.chkNumeroContatoreBollaProgressivoInclusiEliminati = New System.Windows.Forms.CheckBox()
        Me.Label241 = New System.Windows.Forms.Label()
        Me.chkInterfacciaTouch = New System.Windows.Forms.CheckBox()
        Me.chkAbilitaScontoSoloDaServer = New System.Windows.Forms.CheckBox()
        Me.txtSyncDradetixByToolPath = New System.Windows.Forms.TextBox()
        Me.Label244 = New System.Windows.Forms.Label()
        Me.Label243 = New System.Windows.Forms.Label()
        Me.chkSyncDradetixByTool = New System.Windows.Forms.CheckBox()
        Me.grpVisualizzaWebNegozi = New Janus.Windows.EditControls.UIGroupBox()
        Me.txtUserNameSitoWeb = New System.Windows.Forms.TextBox()
        Me.Label245 = New System.Windows.Forms.Label()
        Me.chkAbilitaSitoWeb = New System.Windows.Forms.CheckBox()
        Me.txtIndirizzoSitoWeb = New System.Windows.Forms.TextBox()
        Me.Label247 = New System.Windows.Forms.Label()
        Me.txtPasswordSitoWeb = New System.Windows.Forms.TextBox()
        Me.Label246 = New System.Windows.Forms.Label()
        Me.VisualStyleManager1 = New Janus.Windows.Common.VisualStyleManager(Me.components)
        Me.UiTab1 = New Janus.Windows.UI.Tab.UITab()
        Me.UiTabPage1 = New Janus.Windows.UI.Tab.UITabPage()
        Me.UiTabPage2 = New Janus.Windows.UI.Tab.UITabPage()
        Me.txtLunghezzaStringaInizialeScontrinoNonFiscale = New System.Windows.Forms.TextBox()
        Me.Label235 = New System.Windows.Forms.Label()
        Me.chkStampaStringaInizialeScontrinoNonFiscale = New System.Windows.Forms.CheckBox()
        Me.txtStringaInizialeScontrinoNonFiscale = New System.Windows.Forms.TextBox()
        Me.Label233 = New System.Windows.Forms.Label()
        Me.txtLarghezzaStringaFinaleScontrinoFiscale = New System.Windows.Forms.TextBox()
        Me.Label234 = New System.Windows.Forms.Label()
        Me.chkStampaStringaFinaleScontrinoFiscale = New System.Windows.Forms.CheckBox()
        Me.txtStringaFinaleScontrinoFiscale = New System.Windows.Forms.TextBox()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.Label187 = New System.Windows.Forms.Label()
        Me.txtNumeroScontriniStampanteAggiuntiva = New System.Windows.Forms.TextBox()
        Me.Label188 = New System.Windows.Forms.Label()
        Me.Label185 = New System.Windows.Forms.Label()
        Me.txtIntervalloAttesaStampanteAggiuntiva = New System.Windows.Forms.TextBox()
        Me.Label186 = New System.Windows.Forms.Label()
        Me.Label181 = New System.Windows.Forms.Label()
        Me.txtLunghezzaMassimaTestoStampanteAggiuntiva = New System.Windows.Forms.TextBox()
        Me.Label182 = New System.Windows.Forms.Label()
        Me.Label179 = New System.Windows.Forms.Label()
        Me.txtTestataScontrinoAggiuntivo = New System.Windows.Forms.TextBox()
        Me.Label180 = New System.Windows.Forms.Label()
        Me.Label177 = New System.Windows.Forms.Label()
        Me.txtNomeStampanteScontrinoAggiuntivo = New System.Windows.Forms.TextBox()
        Me.Label178 = New System.Windows.Forms.Label()
        Me.Label176 = New System.Windows.Forms.Label()
        Me.chkStampaScontrinoSupplementareAggiuntivo = New System.Windows.Forms.CheckBox()
        Me.UiTabPage3 = New Janus.Windows.UI.Tab.UITabPage()
        Me.txtMessaggioVisdeoDefaultRiga2 = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtMessaggioVisdeoDefaultRiga1 = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label254 = New System.Windows.Forms.Label()
        Me.txtSerialePerDisplayCassaAutonomo = New System.Windows.Forms.TextBox()
        Me.Label253 = New System.Windows.Forms.Label()
        Me.chkDisplayCassaAutonomo = New System.Windows.Forms.CheckBox()
        Me.Label255 = New System.Windows.Forms.Label()
        Me.chkSegnalaArticoliNonInStagione = New System.Windows.Forms.CheckBox()
        Me.Label256 = New System.Windows.Forms.Label()
        Me.chkVisualizzaNegoziDisabilitatiNelleStampe = New System.Windows.Forms.CheckBox()
        Me.UiTab2 = New Janus.Windows.UI.Tab.UITab()
        Me.UiTabPage4 = New Janus.Windows.UI.Tab.UITabPage()
        Me.txtSqlPerMarchiImportArticolo = New System.Windows.Forms.TextBox()
        Me.txtSqlPerStagioniImportArticolo = New System.Windows.Forms.TextBox()
        Me.txtCommandPreImport = New System.Windows.Forms.TextBox()
        Me.chkEseguiCommandPreImport = New System.Windows.Forms.CheckBox()
        Me.Label206 = New System.Windows.Forms.Label()
        Me.txtQryImportArticoli = New System.Windows.Forms.TextBox()
        Me.txtCnnImportDaXLS = New System.Windows.Forms.TextBox()
        Me.Label202 = New System.Windows.Forms.Label()
        Me.chkImportAnagrafica = New System.Windows.Forms.CheckBox()
        Me.Label199 = New System.Windows.Forms.Label()
        Me.Label200 = New System.Windows.Forms.Label()
        Me.txtCnnImportAnagrafica = New System.Windows.Forms.TextBox()
        Me.UiTabPage5 = New Janus.Windows.UI.Tab.UITabPage()
        Me.Label258 = New System.Windows.Forms.Label()
        Me.Label259 = New System.Windows.Forms.Label()
        Me.txtStringaDASostituireImportNomeFile = New System.Windows.Forms.TextBox()
        Me.chkChiediNomeFileImport = New System.Windows.Forms.CheckBox()
        Me.chkFiltraDatiImportPerMArchioStagione = New System.Windows.Forms.CheckBox()
        Me.chkImportaTabelleDopoAnagrafica = New System.Windows.Forms.CheckBox()
        Me.txtEseguiComandoBatchDopoImportazione = New System.Windows.Forms.TextBox()
        Me.chkEseguiComandoBatchDopoImportazione = New System.Windows.Forms.CheckBox()
        Me.chkImportaAnagraficaPrimaDiFileBarcode = New System.Windows.Forms.CheckBox()
        Me.txtLunghezzaMaxTg = New System.Windows.Forms.TextBox()
        Me.Label260 = New System.Windows.Forms.Label()
        Me.txtLunghezzaMaxCOL = New System.Windows.Forms.TextBox()
        Me.Label261 = New System.Windows.Forms.Label()
        Me.chkUsaGruppoComeReparto = New System.Windows.Forms.CheckBox()
        Me.chkNote1InFattura = New System.Windows.Forms.CheckBox()
        Me.Label262 = New System.Windows.Forms.Label()
        Me.Label263 = New System.Windows.Forms.Label()
        Me.txtPathLogo = New System.Windows.Forms.TextBox()
        Me.UiTab3 = New Janus.Windows.UI.Tab.UITab()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.chkChiediImporto = New System.Windows.Forms.CheckBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.chkChiediDatiPagamento = New System.Windows.Forms.CheckBox()
        Me.chkPagamentoALTRO = New System.Windows.Forms.CheckBox()
        Me.chkPagamentoASSEGNO = New System.Windows.Forms.CheckBox()
        Me.chkPagamentoCARTA = New System.Windows.Forms.CheckBox()
        Me.chkPagamentoPOS = New System.Windows.Forms.CheckBox()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.chkSuddividiImporto = New System.Windows.Forms.CheckBox()
        Me.Label218 = New System.Windows.Forms.Label()
        Me.chkBeepSuRichiestaTagliaColore = New System.Windows.Forms.CheckBox()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.chkBeepSuRichiestaPrezzo = New System.Windows.Forms.CheckBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.chkBeep = New System.Windows.Forms.CheckBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.chkChiediOperatore = New System.Windows.Forms.CheckBox()
        Me.UiTabPage6 = New Janus.Windows.UI.Tab.UITabPage()
        Me.UiTabPage7 = New Janus.Windows.UI.Tab.UITabPage()
        Me.chkGestioneOperatoreInRiga = New System.Windows.Forms.CheckBox()
        Me.chkEscludiPromo = New System.Windows.Forms.CheckBox()
        Me.Label242 = New System.Windows.Forms.Label()
        Me.chkElaborazioneCassaSemplice = New System.Windows.Forms.CheckBox()
        Me.Label161 = New System.Windows.Forms.Label()
        Me.chkStampaBarcodeGrafici = New System.Windows.Forms.CheckBox()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.chkStampaScontrinoSupplementare = New System.Windows.Forms.CheckBox()
        Me.chkEmettiScontrinoFiscale = New System.Windows.Forms.CheckBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.chkLeggiDatiDaCassa = New System.Windows.Forms.CheckBox()
        Me.UiTabPage8 = New Janus.Windows.UI.Tab.UITabPage()
        Me.txtServerWebSalvaDocumenti = New System.Windows.Forms.TextBox()
        Me.chkUsaServerWebSalvaDocumenti = New System.Windows.Forms.CheckBox()
        Me.Label265 = New System.Windows.Forms.Label()
        Me.txtServerWebGiacenze = New System.Windows.Forms.TextBox()
        Me.txtServerWebTimeoutAperturaSecondi = New System.Windows.Forms.TextBox()
        Me.chkUsaServerWebGiacenze = New System.Windows.Forms.CheckBox()
        Me.Label264 = New System.Windows.Forms.Label()
        Me.txtServerWebDimensioneMassimoperRisposta = New System.Windows.Forms.TextBox()
        Me.Label268 = New System.Windows.Forms.Label()
        Me.txtDominioWebSalvaDocumenti = New System.Windows.Forms.TextBox()
        Me.Label267 = New System.Windows.Forms.Label()
        Me.txtPasswordWebSalvaDocumenti = New System.Windows.Forms.TextBox()
        Me.Label266 = New System.Windows.Forms.Label()
        Me.txtUsernameWebSalvaDocumenti = New System.Windows.Forms.TextBox()
        Me.UiTab4 = New Janus.Windows.UI.Tab.UITab()
        Me.UiTabPage9 = New Janus.Windows.UI.Tab.UITabPage()
        Me.Label257 = New System.Windows.Forms.Label()
        Me.txtFileEtichettaBarcodeGrafico = New System.Windows.Forms.TextBox()
        Me.txtPreElaborazionePL = New System.Windows.Forms.TextBox()
        Me.chkAbilitaPreElaborazionePL = New System.Windows.Forms.CheckBox()
        Me.txtStampanteEtichette = New System.Windows.Forms.TextBox()
        Me.chkStampaDirettamenteEtichette = New System.Windows.Forms.CheckBox()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.txtFileStampaBarcode = New System.Windows.Forms.TextBox()
        Me.UiTabPage10 = New Janus.Windows.UI.Tab.UITabPage()
        Me.chkCentraTestoEtichetta = New System.Windows.Forms.CheckBox()
        Me.Label269 = New System.Windows.Forms.Label()
        Me.txtLunghezzaTestoEtichettaCodiceArticolo = New System.Windows.Forms.TextBox()
        Me.chkAbilitaPreElaborazioneOrdini = New System.Windows.Forms.CheckBox()
        Me.chkStampaNumeroScontrino = New System.Windows.Forms.CheckBox()
        Me.chkStampaDataDiSostituzione = New System.Windows.Forms.CheckBox()
        Me.txtTestoDataDiSostituzione = New System.Windows.Forms.TextBox()
        Me.chkStampaBarcodeNumeroScontrino = New System.Windows.Forms.CheckBox()
        Me.txtNumeroMassimoRigheFineScontrino = New System.Windows.Forms.TextBox()
        Me.Label270 = New System.Windows.Forms.Label()
        Me.chkTentaDiInviareScontriniNonSpediti = New System.Windows.Forms.CheckBox()
        Me.cmbMinutiAttesaInvioScontriniNoninInviati = New Janus.Windows.EditControls.UIComboBox()
        Me.cmbHandShake = New Janus.Windows.EditControls.UIComboBox()
        Me.Label271 = New System.Windows.Forms.Label()
        Me.Label272 = New System.Windows.Forms.Label()
        Me.cmbCarattereSeparatore = New Janus.Windows.EditControls.UIComboBox()
        Me.Label274 = New System.Windows.Forms.Label()
        Me.Label273 = New System.Windows.Forms.Label()
        Me.chkNascondiCostoSeClient = New System.Windows.Forms.CheckBox()
        Me.txtCarattereResetVideo2 = New System.Windows.Forms.TextBox()
        Me.txtCarattereResetVideo1 = New System.Windows.Forms.TextBox()
        Me.Label275 = New System.Windows.Forms.Label()
        Me.txtCarattereResetVideo3 = New System.Windows.Forms.TextBox()
        Me.chkChiediStagioneInImportFileDiPackingListPerAnagrafica = New System.Windows.Forms.CheckBox()
        Me.Label276 = New System.Windows.Forms.Label()
        Me.chkScegliSempreTuttiElementiInScontrinoDiCortesia = New System.Windows.Forms.CheckBox()
        Me.Label277 = New System.Windows.Forms.Label()
        Me.chkScegliElementiInScontrinoDiCortesia = New System.Windows.Forms.CheckBox()
        Me.chkAbilitaPromoArticolo = New System.Windows.Forms.CheckBox()
        Me.chkDisabilitaFiltroFornitore = New System.Windows.Forms.CheckBox()
        Me.Label278 = New System.Windows.Forms.Label()
        Me.txtCassaIP = New System.Windows.Forms.TextBox()
        Me.chkCassaCollegataInLan = New System.Windows.Forms.CheckBox()
        Me.Label279 = New System.Windows.Forms.Label()
        Me.txtCassaIPPorta = New System.Windows.Forms.TextBox()
        Me.chkVisualizzaOperazioniCassa = New System.Windows.Forms.CheckBox()
        Me.Label280 = New System.Windows.Forms.Label()
        Me.UiGroupBox19 = New Janus.Windows.EditControls.UIGroupBox()
        Me.Label282 = New System.Windows.Forms.Label()
        Me.txtControllaServizioDatabaseSecondiDiAttesa = New System.Windows.Forms.TextBox()
        Me.chkControllaServizioDatabase = New System.Windows.Forms.CheckBox()
        Me.Label281 = New System.Windows.Forms.Label()
        Me.txtControllaServizioDatabaseNomeServizio = New System.Windows.Forms.TextBox()
        Me.Label283 = New System.Windows.Forms.Label()
        Me.chkCassaInvioSenzaControllo = New System.Windows.Forms.CheckBox()
        Me.Label284 = New System.Windows.Forms.Label()
        Me.chkDisplayCassaIntegrato = New System.Windows.Forms.CheckBox()
        Me.Label285 = New System.Windows.Forms.Label()
        Me.chkEdiposChiediENQSoloInizio = New System.Windows.Forms.CheckBox()
        Me.chkControlloAnnoDataFiscale2Caratteri = New System.Windows.Forms.CheckBox()
        Me.UiTabPage11 = New Janus.Windows.UI.Tab.UITabPage()
        Me.chkStampaEtichetteSeparatore = New System.Windows.Forms.CheckBox()
        Me.Label286 = New System.Windows.Forms.Label()
        Me.txtFileSeparatoreEtichettaBarcodeGrafico = New System.Windows.Forms.TextBox()
        Me.Label287 = New System.Windows.Forms.Label()
        Me.txtFileSeparatoreEtichettaBarcode = New System.Windows.Forms.TextBox()
        Me.txtStampaEtichettePercentuale = New System.Windows.Forms.TextBox()
        Me.chkStampaEtichetteAggiungiPercentuale = New System.Windows.Forms.CheckBox()
        Me.tabAnagrafica = New Janus.Windows.UI.Tab.UITab()
        Me.UiTabPage12 = New Janus.Windows.UI.Tab.UITabPage()
        Me.chkDisabilitaTipologia = New System.Windows.Forms.CheckBox()
        Me.chkDisabilitaSesso = New System.Windows.Forms.CheckBox()
        Me.chkDisabilitaGruppo = New System.Windows.Forms.CheckBox()
        Me.txtColoreDefault = New System.Windows.Forms.TextBox()
        Me.Label222 = New System.Windows.Forms.Label()
        Me.txtTagliaDefault = New System.Windows.Forms.TextBox()
        Me.chkDisabilitaUscita = New System.Windows.Forms.CheckBox()
        Me.Label223 = New System.Windows.Forms.Label()
        Me.chkDisabilitaViaggio = New System.Windows.Forms.CheckBox()
        Me.chkDisabilitaStagione = New System.Windows.Forms.CheckBox()
        Me.chkDisabilitaFamiglia = New System.Windows.Forms.CheckBox()
        Me.chkDisabilitaTagliaColore = New System.Windows.Forms.CheckBox()
        Me.chkDisabilitaReparto = New System.Windows.Forms.CheckBox()
        Me.UiTabPage13 = New Janus.Windows.UI.Tab.UITabPage()
        Me.UiTabPage14 = New Janus.Windows.UI.Tab.UITabPage()
        Me.chkStampaFigurini = New System.Windows.Forms.CheckBox()
        Me.txtEstensioneFigurini = New System.Windows.Forms.TextBox()
        Me.Label193 = New System.Windows.Forms.Label()
        Me.txtPathFigurini = New System.Windows.Forms.TextBox()
        Me.Label196 = New System.Windows.Forms.Label()
        Me.UiTabPage15 = New Janus.Windows.UI.Tab.UITabPage()
        Me.chkRichiediBarcode = New System.Windows.Forms.CheckBox()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.cmbTipoBarcode = New Janus.Windows.EditControls.UIComboBox()
        Me.Label141 = New System.Windows.Forms.Label()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.chkBarcodeEAN = New System.Windows.Forms.CheckBox()
        Me.chkEsportaFileInventarioChiedi = New System.Windows.Forms.CheckBox()
        Me.txtEsportaFileInventarioPath = New System.Windows.Forms.TextBox()
        Me.chkEsportaFileInventario = New System.Windows.Forms.CheckBox()
        Me.chkImportFileInventarioAutomaticoUsaNelleBolle = New System.Windows.Forms.CheckBox()
        Me.txtImportFileInventarioAutomaticoPath = New System.Windows.Forms.TextBox()
        Me.chkImportFileInventarioAutomatico = New System.Windows.Forms.CheckBox()
        Me.chkOrdineCreaProgressivoAutomatico = New System.Windows.Forms.CheckBox()
        Me.Label221 = New System.Windows.Forms.Label()
        Me.chkCassaEpsonChiudiScontrinoConcomando = New System.Windows.Forms.CheckBox()
        Me.chkImportFileTXTPLValorizzaBarcodeVuoti = New System.Windows.Forms.CheckBox()
        Me.Label288 = New System.Windows.Forms.Label()
        Me.chkImportPLComeOutlet = New System.Windows.Forms.CheckBox()
        Me.cmbColoreFinestre = New Janus.Windows.EditControls.UIComboBox()
        Me.Label289 = New System.Windows.Forms.Label()
        Me.txtOutletValoreScontoDefaultCreazioneDoc = New Janus.Windows.GridEX.EditControls.IntegerUpDown()
        Me.UiTabPage16 = New Janus.Windows.UI.Tab.UITabPage()
        Me.UiTabPage17 = New Janus.Windows.UI.Tab.UITabPage()
        Me.chkAbilitaFileEtichettaOutlet = New System.Windows.Forms.CheckBox()
        Me.Label291 = New System.Windows.Forms.Label()
        Me.txtFileEtichettaOutlet = New System.Windows.Forms.TextBox()
        Me.chkAbilitaFileSeparatoreSecondaEtichetta = New System.Windows.Forms.CheckBox()
        Me.Label292 = New System.Windows.Forms.Label()
        Me.txtFileSeparatoreSecondaEtichetta = New System.Windows.Forms.TextBox()
        Me.chkDesVarSegnalazioneDoppia = New System.Windows.Forms.CheckBox()
        Me.UiTabNegozio = New Janus.Windows.UI.Tab.UITab()
        Me.UiTabPageMailNegozio = New Janus.Windows.UI.Tab.UITabPage()
        Me.txtSmtpPassword = New System.Windows.Forms.TextBox()
        Me.lblSmtpPassword = New System.Windows.Forms.Label()
        Me.txtSmtpUser = New System.Windows.Forms.TextBox()
        Me.lblSmtpUser = New System.Windows.Forms.Label()
        Me.txtSmtpAddress = New System.Windows.Forms.TextBox()
        Me.lblSmtpAddress = New System.Windows.Forms.Label()
        Me.txtIndirizzoMail = New System.Windows.Forms.TextBox()
        Me.lblIndirizzoMail = New System.Windows.Forms.Label()
        Me.chkInviaMailAlImportPL = New System.Windows.Forms.CheckBox()
        Me.UiTabPageMailPL = New Janus.Windows.UI.Tab.UITabPage()
        Me.lblCorpoMailPL = New System.Windows.Forms.Label()
        Me.txtCorpoMailPL = New System.Windows.Forms.TextBox()
        Me.lblOggettoMailPL = New System.Windows.Forms.Label()
        Me.txtOggettoMailPL = New System.Windows.Forms.TextBox()
        Me.lblCaratteriSpecialiMailPL = New System.Windows.Forms.Label()
        Me.UiTabBolle = New Janus.Windows.UI.Tab.UITab()
        Me.UiTabPageColonneBolle = New Janus.Windows.UI.Tab.UITabPage()
        Me.UiTabPageStampaBolle = New Janus.Windows.UI.Tab.UITabPage()
        Me.UiTabPageFatturaBolle = New Janus.Windows.UI.Tab.UITabPage()
        Me.UiTabPagePLBolle = New Janus.Windows.UI.Tab.UITabPage()
        Me.UiTabPageMailBolle = New Janus.Windows.UI.Tab.UITabPage()
        Me.chkInviaMailAlClienteDestinatario = New System.Windows.Forms.CheckBox()
        Me.lblCaratteriSpecialiMailBolla = New System.Windows.Forms.Label()
        Me.lblCorpoMailBolla = New System.Windows.Forms.Label()
        Me.txtCorpoMailBolla = New System.Windows.Forms.TextBox()
        Me.lblOggettoMailBolla = New System.Windows.Forms.Label()
        Me.txtOggettoMailBolla = New System.Windows.Forms.TextBox()
        Me.txtSmtpPort = New System.Windows.Forms.TextBox()
        Me.lblSmtpPort = New System.Windows.Forms.Label()
        Me.chkPLCaricaSoloListinoConPrezzoECostoNoZero = New System.Windows.Forms.CheckBox()
        Me.chkCreaPLdaBolla = New System.Windows.Forms.CheckBox()
        Me.lblCreaPLdaBolla = New System.Windows.Forms.Label()
        Me.lblPLDaCaricare = New System.Windows.Forms.Label()
        Me.checkPLDaCaricare = New System.Windows.Forms.CheckBox()
        Me.chkSSLEnable = New System.Windows.Forms.CheckBox()
        Me.cmbSMTPSSL = New Janus.Windows.EditControls.UIComboBox()
        Me.chkInviaMailAlNegozioDestinatario = New System.Windows.Forms.CheckBox()
        Me.chkInviaMailAlNegozioMittente = New System.Windows.Forms.CheckBox()
        Me.chkCassaEpsonApricon88 = New System.Windows.Forms.CheckBox()
        Me.chkCassaEpsonApricon85 = New System.Windows.Forms.CheckBox()
        Me.chkCassaEpsonNonControllareRisposta = New System.Windows.Forms.CheckBox()
        Me.chkEdiposDisattivaENQ = New System.Windows.Forms.CheckBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.chkChiediDettaglioStagioneArticolo = New System.Windows.Forms.CheckBox()
        Me.chkDisabilitaModello = New System.Windows.Forms.CheckBox()
        Me.chkStampaEtichetteDuplicaRigaPerQuantita = New System.Windows.Forms.CheckBox()
        Me.txtScontriniImportoMassimo = New System.Windows.Forms.TextBox()
        Me.Label293 = New System.Windows.Forms.Label()
        Me.chkScontriniControllaMarchio = New System.Windows.Forms.CheckBox()
        Me.chkBarcodeAssociatoAPiuArticoli = New System.Windows.Forms.CheckBox()
        Me.chkStornaRigheDaScontrinoDiCortesia = New System.Windows.Forms.CheckBox()
        Me.chkStampaBarcodeOrdinamentoPerRiga = New System.Windows.Forms.CheckBox()
        Me.Label294 = New System.Windows.Forms.Label()
        Me.chkCassaModalitaRT = New System.Windows.Forms.CheckBox()
        Me.UiGroupBox14 = New Janus.Windows.EditControls.UIGroupBox()
        Me.Label295 = New System.Windows.Forms.Label()
        Me.txtProgrammaTastieraAVideo = New System.Windows.Forms.TextBox()
        Me.txtBolleStampaCodicePreConto = New System.Windows.Forms.TextBox()
        Me.chkBolleStampaPreConto = New System.Windows.Forms.CheckBox()
        Me.txtMatricolaCassa = New System.Windows.Forms.TextBox()
        Me.Label296 = New System.Windows.Forms.Label()
        Me.Label297 = New System.Windows.Forms.Label()
        Me.txtCassaNomeFileScontrino = New System.Windows.Forms.TextBox()
        Me.Label298 = New System.Windows.Forms.Label()
        Me.txtCoefficenteTimeoutReso = New System.Windows.Forms.TextBox()
        Me.chkEDIPOSNonChiedereTotaliInChiusura = New System.Windows.Forms.CheckBox()
        Me.chkKitAbilita = New System.Windows.Forms.CheckBox()
        Me.chkColoraGiacenza = New System.Windows.Forms.CheckBox()
        Me.chkAbilitaCambioFasciaPrezzo = New System.Windows.Forms.CheckBox()
        Me.txtPrefissoBarcodeScontrino = New System.Windows.Forms.TextBox()
        Me.chkUsaBarcodeScontrino = New System.Windows.Forms.CheckBox()
        Me.Label299 = New System.Windows.Forms.Label()
        Me.chkCambioPrezzoSync = New System.Windows.Forms.CheckBox()
        Me.cmbCambioPrezzoSync = New System.Windows.Forms.ComboBox()
        Me.chkControllaPrezzoResoRtConIDArticolo = New System.Windows.Forms.CheckBox()
        Me.chkCassaOlivettiSubtotale1028 = New System.Windows.Forms.CheckBox()
        Me.chkOlivettiPagamentoGestionale = New System.Windows.Forms.CheckBox()
        Me.UiTab5 = New Janus.Windows.UI.Tab.UITab()
        Me.UiTabPage18 = New Janus.Windows.UI.Tab.UITabPage()
        Me.chkRCHUsaMultidriver = New System.Windows.Forms.CheckBox()
        Me.chkRCHLanConAck = New System.Windows.Forms.CheckBox()
        Me.chkRCHIntestaFileScontrino = New System.Windows.Forms.CheckBox()
        Me.UiTabPage19 = New Janus.Windows.UI.Tab.UITabPage()
        Me.UiTabPage20 = New Janus.Windows.UI.Tab.UITabPage()
        Me.UiTabPage21 = New Janus.Windows.UI.Tab.UITabPage()
        Me.chkRCHForzaChiusuraTotaleContante = New System.Windows.Forms.CheckBox()
        Me.chkRCHConfermaRispostaAck = New System.Windows.Forms.CheckBox()
        Me.UiTabPage22 = New Janus.Windows.UI.Tab.UITabPage()
        Me.Label224 = New System.Windows.Forms.Label()
        Me.chkCassaFasyScontiSenzaSeparatoreDecimale = New System.Windows.Forms.CheckBox()
        Me.Label300 = New System.Windows.Forms.Label()
        Me.txtCoefficenteTimeoutOperazioniLunghe = New System.Windows.Forms.TextBox()
        Me.chkPostElaboraClient = New System.Windows.Forms.CheckBox()
        Me.txtPostElaboraClientFile = New System.Windows.Forms.TextBox()
        Me.chkEsportaSempreTuttaAnagraficaArticolo = New System.Windows.Forms.CheckBox()
        Me.UiTabPage23 = New Janus.Windows.UI.Tab.UITabPage()
        Me.chkMostraCodiceCard = New System.Windows.Forms.CheckBox()
        Me.UiTabPage24 = New Janus.Windows.UI.Tab.UITabPage()
        Me.chkImportRettificheAbilita = New System.Windows.Forms.CheckBox()
        Me.Label302 = New System.Windows.Forms.Label()
        Me.txtImportRettificheQryTestata = New System.Windows.Forms.TextBox()
        Me.Label301 = New System.Windows.Forms.Label()
        Me.txtImportRettificheQryRighe = New System.Windows.Forms.TextBox()
        Me.chkTouchAbilitato = New System.Windows.Forms.CheckBox()
        Me.chkGetPrezzoDaListino = New System.Windows.Forms.CheckBox()
        Me.chkGetPrezzoAnagraficaDaListino = New System.Windows.Forms.CheckBox()
        Me.UiTabPage25 = New Janus.Windows.UI.Tab.UITabPage()
        Me.chkStampaEtichettePrezziModificati = New System.Windows.Forms.CheckBox()
        Me.txtDividiDescrEtichettaCaratteriMax = New System.Windows.Forms.TextBox()
        Me.chkDividiDescrEtichettaMax4 = New System.Windows.Forms.CheckBox()
        Me.chkBilanciaAttiva = New System.Windows.Forms.CheckBox()
        Me.Label303 = New System.Windows.Forms.Label()
        Me.UiTabPage26 = New Janus.Windows.UI.Tab.UITabPage()
        Me.txtTermicaNomeStampante = New System.Windows.Forms.TextBox()
        Me.chkTermicaStampaCommessa = New System.Windows.Forms.CheckBox()
        Me.UiGroupBox18 = New Janus.Windows.EditControls.UIGroupBox()
        Me.optCassaESCPOS = New Janus.Windows.EditControls.UIRadioButton()
        Me.txt2CassaParita = New System.Windows.Forms.TextBox()
        Me.Label252 = New System.Windows.Forms.Label()
        Me.txt2CassaBitStop = New System.Windows.Forms.TextBox()
        Me.Label251 = New System.Windows.Forms.Label()
        Me.txt2CassaDataBit = New System.Windows.Forms.TextBox()
        Me.Label250 = New System.Windows.Forms.Label()
        Me.txt2CassaBaudRate = New System.Windows.Forms.TextBox()
        Me.Label249 = New System.Windows.Forms.Label()
        Me.txt2CassaSeriale = New System.Windows.Forms.TextBox()
        Me.Label248 = New System.Windows.Forms.Label()
        Me.opt2CassaAxon = New Janus.Windows.EditControls.UIRadioButton()
        Me.opt2CassaEpsonPosNet = New Janus.Windows.EditControls.UIRadioButton()
        Me.txtScontriniPathTavoli = New System.Windows.Forms.TextBox()
        Me.chkScontriniSalvaTavoli = New System.Windows.Forms.CheckBox()
        Me.chkScontriniApriTouchAllAvvio = New System.Windows.Forms.CheckBox()
        Me.chkScontriniInizializzaTavoliSeVuoti = New System.Windows.Forms.CheckBox()
        Me.lblCnnPrincipale = New System.Windows.Forms.Label()
        Me.lblCnnSysLog = New System.Windows.Forms.Label()
        Me.lblCnnUserLog = New System.Windows.Forms.Label()
        Me.lblCnnWeb = New System.Windows.Forms.Label()
        Me.lblControllaServizioDatabaseNomeServizio = New System.Windows.Forms.Label()
        Me.lblControllaServizioDatabaseSecondiDiAttesa = New System.Windows.Forms.Label()
        Me.lblCoefficenteTimeoutReso = New System.Windows.Forms.Label()
        Me.lblCoefficenteTimeoutOperazioniLunghe = New System.Windows.Forms.Label()
        Me.lblIndirizzoSitoWeb = New System.Windows.Forms.Label()
        Me.lblUserNameSitoWeb = New System.Windows.Forms.Label()
        Me.lblPasswordSitoWeb = New System.Windows.Forms.Label()
        Me.lblSMTPSSL = New System.Windows.Forms.Label()
        Me.lblIDNegozio = New System.Windows.Forms.Label()
        Me.lblCassaPredefinita = New System.Windows.Forms.Label()
        Me.lblOperatorePredefinito = New System.Windows.Forms.Label()
        Me.lblStagioneCorrente = New System.Windows.Forms.Label()
        Me.lblIVA = New System.Windows.Forms.Label()
        Me.lblIDProcesso = New System.Windows.Forms.Label()
        Me.lblModalita = New System.Windows.Forms.Label()
        Me.lblTipoDB = New System.Windows.Forms.Label()
        Me.lblCodiceCliente = New System.Windows.Forms.Label()
        Me.lblFilesSRCPath = New System.Windows.Forms.Label()
        Me.lblFilesDESTPath = New System.Windows.Forms.Label()
        Me.lblFTPPath = New System.Windows.Forms.Label()
        Me.lblFTPPassword = New System.Windows.Forms.Label()
        Me.lblGiorniSyncCS = New System.Windows.Forms.Label()
        Me.lblCambioPrezzoSync = New System.Windows.Forms.Label()
        Me.lblPostElaboraClientFile = New System.Windows.Forms.Label()
        Me.lblProgrammaTastieraAVideo = New System.Windows.Forms.Label()
        Me.lblColoreFinestre = New System.Windows.Forms.Label()
        Me.lblPathLogo = New System.Windows.Forms.Label()
        Me.lblPrivacy = New System.Windows.Forms.Label()
        Me.lblTentativiLetturaBarcode = New System.Windows.Forms.Label()
        Me.lblGiorniRicercaResi = New System.Windows.Forms.Label()
        Me.lblScontoMassimo = New System.Windows.Forms.Label()
        Me.lblMaxQtaRiga = New System.Windows.Forms.Label()
        Me.lblMaxPrezzoRiga = New System.Windows.Forms.Label()
        Me.lblScontriniImportoMassimo = New System.Windows.Forms.Label()
        Me.lblMinutiAttesaInvioScontriniNoninInviati = New System.Windows.Forms.Label()
        Me.lblPrefissoBarcodeScontrino = New System.Windows.Forms.Label()
        Me.lblServerWebSalvaDocumenti = New System.Windows.Forms.Label()
        Me.lblUsernameWebSalvaDocumenti = New System.Windows.Forms.Label()
        Me.lblPasswordWebSalvaDocumenti = New System.Windows.Forms.Label()
        Me.lblDominioWebSalvaDocumenti = New System.Windows.Forms.Label()
        Me.lblServerWebGiacenze = New System.Windows.Forms.Label()
        Me.lblServerWebTimeoutAperturaSecondi = New System.Windows.Forms.Label()
        Me.lblServerWebDimensioneMassimoperRisposta = New System.Windows.Forms.Label()
        Me.lblIDArticolo = New System.Windows.Forms.Label()
        Me.lblCassa = New System.Windows.Forms.Label()
        Me.lblCOMPorta = New System.Windows.Forms.Label()
        Me.lblBaudRate = New System.Windows.Forms.Label()
        Me.lblParita = New System.Windows.Forms.Label()
        Me.lblBitStop = New System.Windows.Forms.Label()
        Me.lblDataBits = New System.Windows.Forms.Label()
        Me.lblHandShake = New System.Windows.Forms.Label()
        Me.lblCarattereSeparatore = New System.Windows.Forms.Label()
        Me.lblMillisecondiBuffer = New System.Windows.Forms.Label()
        Me.lblByteBuffer = New System.Windows.Forms.Label()
        Me.lblTimeoutConnessioneCassa = New System.Windows.Forms.Label()
        Me.lblCassaIP = New System.Windows.Forms.Label()
        Me.lblCassaIPPorta = New System.Windows.Forms.Label()
        Me.lblMatricolaCassa = New System.Windows.Forms.Label()
        Me.lblCassaNomeFileScontrino = New System.Windows.Forms.Label()
        Me.lblEseguibileCassa = New System.Windows.Forms.Label()
        Me.lblOPOSNomeStampante = New System.Windows.Forms.Label()
        Me.lblCASSANumeroPagamentoContante = New System.Windows.Forms.Label()
        Me.lblCASSANumeroPagamentoElettronico = New System.Windows.Forms.Label()
        Me.lblCASSARepartoIva22 = New System.Windows.Forms.Label()
        Me.lblCodiceNegozio = New System.Windows.Forms.Label()
        Me.lblScrivi = New System.Windows.Forms.Label()
        Me.lblOutput = New System.Windows.Forms.Label()
        Me.lblCassaOlivettiLineeOutput = New System.Windows.Forms.Label()
        Me.lblEuro_Punto = New System.Windows.Forms.Label()
        Me.lblLenMinBS = New System.Windows.Forms.Label()
        Me.lblScontoBS = New System.Windows.Forms.Label()
        Me.lblAcquistoMaxBS = New System.Windows.Forms.Label()
        Me.lblImportRettificheQryTestata = New System.Windows.Forms.Label()
        Me.lblImportRettificheQryRighe = New System.Windows.Forms.Label()
        Me.lblDividiDescrEtichettaCaratteriMax = New System.Windows.Forms.Label()
        Me.lblTermicaNomeStampante = New System.Windows.Forms.Label()
        Me.lbl2CassaSeriale = New System.Windows.Forms.Label()
        Me.lbl2CassaBaudRate = New System.Windows.Forms.Label()
        Me.lbl2CassaDataBit = New System.Windows.Forms.Label()
        Me.lbl2CassaBitStop = New System.Windows.Forms.Label()
        Me.lbl2CassaParita = New System.Windows.Forms.Label()
        Me.lblScontriniPathTavoli = New System.Windows.Forms.Label()
        Me.lblEsportaRecorsetStampaInTxtNomeFile = New System.Windows.Forms.Label()
        Me.lblStampanteEtichette = New System.Windows.Forms.Label()
        Me.lblFileEtichettaBarcodeGrafico = New System.Windows.Forms.Label()
        Me.lblLunghezzaTestoEtichettaCodiceArticolo = New System.Windows.Forms.Label()
        Me.lblFileSeparatoreEtichettaBarcode = New System.Windows.Forms.Label()
        Me.lblFileSeparatoreEtichettaBarcodeGrafico = New System.Windows.Forms.Label()
        Me.lblStampaEtichettePercentuale = New System.Windows.Forms.Label()
        Me.lblSogliaReportStatVenduto = New System.Windows.Forms.Label()
        Me.lblSogliaReportRiordino = New System.Windows.Forms.Label()
        Me.lblTimeoutCmdReport = New System.Windows.Forms.Label()
        Me.lblSogliaAvvisoGiacenza = New System.Windows.Forms.Label()
        Me.lblSoglia2AvvisoGiacenza = New System.Windows.Forms.Label()
        Me.lblSconto1 = New System.Windows.Forms.Label()
        Me.lblSconto2 = New System.Windows.Forms.Label()
        Me.lblSconto3 = New System.Windows.Forms.Label()
        Me.lblSogliaPrezzoDiverso = New System.Windows.Forms.Label()
        Me.lblFasciaPrezzo = New System.Windows.Forms.Label()
        Me.lblOrdinamento = New System.Windows.Forms.Label()
        Me.lblBolleStampaCodicePreConto = New System.Windows.Forms.Label()
        Me.lblIVAOmaggi = New System.Windows.Forms.Label()
        Me.lblPreElaborazionePL = New System.Windows.Forms.Label()
        Me.lblOutletValoreScontoDefaultCreazioneDoc = New System.Windows.Forms.Label()
        Me.lblQtaDefaultInCreaPL = New System.Windows.Forms.Label()
        Me.lblTipoGestioneArticolo = New System.Windows.Forms.Label()
        Me.lblLunghezzaMinArticolo = New System.Windows.Forms.Label()
        Me.lblLunghezzaMaxArticolo = New System.Windows.Forms.Label()
        Me.lblLunghezzaMinBarcode = New System.Windows.Forms.Label()
        Me.lblLunghezzaMaxBarcode = New System.Windows.Forms.Label()
        Me.lblLunghezzaMaxTg = New System.Windows.Forms.Label()
        Me.lblLunghezzaMaxCOL = New System.Windows.Forms.Label()
        Me.lblArticoliGenerici = New System.Windows.Forms.Label()
        Me.lblDescrizioniAggiuntivi = New System.Windows.Forms.Label()
        Me.lblTagliaDefault = New System.Windows.Forms.Label()
        Me.lblColoreDefault = New System.Windows.Forms.Label()
        Me.lblPathFigurini = New System.Windows.Forms.Label()
        Me.lblEstensioneFigurini = New System.Windows.Forms.Label()
        Me.lblTipoBarcode = New System.Windows.Forms.Label()
        Me.lblFileStampaBarcode = New System.Windows.Forms.Label()
        Me.lblEsportaFileInventarioPath = New System.Windows.Forms.Label()
        Me.lblImportFileInventarioAutomaticoPath = New System.Windows.Forms.Label()
        Me.lblFileEtichettaOutlet = New System.Windows.Forms.Label()
        Me.lblFileSeparatoreSecondaEtichetta = New System.Windows.Forms.Label()
        Me.lblPathBackupStoricizzazione = New System.Windows.Forms.Label()
        Me.lblDecimaliInPrezzo = New System.Windows.Forms.Label()
        Me.lblDecimaliInTotale = New System.Windows.Forms.Label()
        Me.lblStringaInizialeScontrinoNonFiscale = New System.Windows.Forms.Label()
        Me.lblLunghezzaStringaInizialeScontrinoNonFiscale = New System.Windows.Forms.Label()
        Me.lblStringaFinaleScontrinoFiscale = New System.Windows.Forms.Label()
        Me.lblLarghezzaStringaFinaleScontrinoFiscale = New System.Windows.Forms.Label()
        Me.lblNumeroMassimoRigheFineScontrino = New System.Windows.Forms.Label()
        Me.lblTestoDataDiSostituzione = New System.Windows.Forms.Label()
        Me.lblNomeStampanteScontrinoAggiuntivo = New System.Windows.Forms.Label()
        Me.lblTestataScontrinoAggiuntivo = New System.Windows.Forms.Label()
        Me.lblLunghezzaMassimaTestoStampanteAggiuntiva = New System.Windows.Forms.Label()
        Me.lblIntervalloAttesaStampanteAggiuntiva = New System.Windows.Forms.Label()
        Me.lblNumeroScontriniStampanteAggiuntiva = New System.Windows.Forms.Label()
        Me.lblSerialePerDisplayCassaAutonomo = New System.Windows.Forms.Label()
        Me.lblMessaggioVisdeoDefaultRiga1 = New System.Windows.Forms.Label()
        Me.lblMessaggioVisdeoDefaultRiga2 = New System.Windows.Forms.Label()
        Me.lblCarattereResetVideo1 = New System.Windows.Forms.Label()
        Me.lblCarattereResetVideo2 = New System.Windows.Forms.Label()
        Me.lblCarattereResetVideo3 = New System.Windows.Forms.Label()
        Me.lblSyncDradetixFTPPath = New System.Windows.Forms.Label()
        Me.lblSyncDradetixFTPFolder = New System.Windows.Forms.Label()
        Me.lblSyncDradetixFTPUser = New System.Windows.Forms.Label()
        Me.lblSyncDradetixFTPPsw = New System.Windows.Forms.Label()
        Me.lblSyncDradetixFTPPrefisso = New System.Windows.Forms.Label()
        Me.lblSyncDradetixByToolPath = New System.Windows.Forms.Label()
        Me.lblLenMinBSDradetix = New System.Windows.Forms.Label()
        Me.lblScontoBSDradetix = New System.Windows.Forms.Label()
        Me.lblAcquistoMaxBSDradetix = New System.Windows.Forms.Label()
        Me.lblPrefissoFCDradetix = New System.Windows.Forms.Label()
        Me.lblLenMinFCDradetix = New System.Windows.Forms.Label()
        Me.lblSyncFCDradetixFTPPath = New System.Windows.Forms.Label()
        Me.lblSyncFCDradetixFTPFolder = New System.Windows.Forms.Label()
        Me.lblSyncFCDradetixFTPUser = New System.Windows.Forms.Label()
        Me.lblSyncFCDradetixFTPPsw = New System.Windows.Forms.Label()
        Me.lblSyncFCDradetixFTPPrefisso = New System.Windows.Forms.Label()
        Me.lblSyncFCDradetixFTPFolder_PRIRIMEX = New System.Windows.Forms.Label()
        Me.lblCnnImportAnagrafica = New System.Windows.Forms.Label()
        Me.lblQryImportArticoli = New System.Windows.Forms.Label()
        Me.lblQryImportTaglie = New System.Windows.Forms.Label()
        Me.lblQryImportColori = New System.Windows.Forms.Label()
        Me.lblQryImportMarchi = New System.Windows.Forms.Label()
        Me.lblQryImportReparti = New System.Windows.Forms.Label()
        Me.lblQryImportSesso = New System.Windows.Forms.Label()
        Me.lblQryImportGruppo = New System.Windows.Forms.Label()
        Me.lblQryImportFamiglia = New System.Windows.Forms.Label()
        Me.lblQryImportFascia = New System.Windows.Forms.Label()
        Me.lblQryImportTipologia = New System.Windows.Forms.Label()
        Me.lblQryImportUscita = New System.Windows.Forms.Label()
        Me.lblQryImportStagione = New System.Windows.Forms.Label()
        Me.lblCnnImportDaXLS = New System.Windows.Forms.Label()
        Me.lblCommandPreImport = New System.Windows.Forms.Label()
        Me.lblSqlPerStagioniImportArticolo = New System.Windows.Forms.Label()
        Me.lblSqlPerMarchiImportArticolo = New System.Windows.Forms.Label()
        Me.lblStringaDASostituireImportNomeFile = New System.Windows.Forms.Label()
        Me.lblEseguiComandoBatchDopoImportazione = New System.Windows.Forms.Label()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanelBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelBottom.SuspendLayout()
        Me.uiPanelBottomContainer.SuspendLayout()
        CType(Me.uiImpostazioni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiImpostazioni.SuspendLayout()
        CType(Me.uiConnessioni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiConnessioni.SuspendLayout()
        Me.uiConnessioniContainer.SuspendLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.uiNegozio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiNegozio.SuspendLayout()
        Me.uiCassaContainer.SuspendLayout()
        CType(Me.uiGenerali, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiGenerali.SuspendLayout()
        Me.uiGeneraliContainer.SuspendLayout()
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox3.SuspendLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        CType(Me.uiScontrini, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiScontrini.SuspendLayout()
        Me.uiNegozi2Container.SuspendLayout()
        CType(Me.UiGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox4.SuspendLayout()
        CType(Me.uiTools, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiTools.SuspendLayout()
        Me.uiPanel0Container.SuspendLayout()
        CType(Me.uiCassa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiCassa.SuspendLayout()
        Me.uiImpostazioniCassaContainer.SuspendLayout()
        CType(Me.UiGroupBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox5.SuspendLayout()
        CType(Me.UiGroupBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox7.SuspendLayout()
        CType(Me.UiGroupBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox6.SuspendLayout()
        CType(Me.cmbBaudRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbParita, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbBitStop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDataBits, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbCassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiGroupBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox8.SuspendLayout()
        CType(Me.uiReports, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiReports.SuspendLayout()
        Me.uiPanelReportsContainer.SuspendLayout()
        CType(Me.UiGroupBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox9.SuspendLayout()
        Me.uiPanelReportContainer.SuspendLayout()
        CType(Me.uiPanelReport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelReport.SuspendLayout()
        CType(Me.uiBolle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiBolle.SuspendLayout()
        Me.uiPanelBolleContainer.SuspendLayout()
        CType(Me.UiGroupBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox10.SuspendLayout()
        CType(Me.cmbModalita, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPL_Ordini, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPL_Ordini.SuspendLayout()
        Me.uiPL_OrdiniContainer.SuspendLayout()
        CType(Me.uiAnagrafica, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiAnagrafica.SuspendLayout()
        Me.uiAnagraficaContainer.SuspendLayout()
        CType(Me.uiStoricizzazione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiStoricizzazione.SuspendLayout()
        Me.uiStoricizzazioneContainer.SuspendLayout()
        CType(Me.uiScontrini1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiScontrini1.SuspendLayout()
        Me.uiScontrini1Container.SuspendLayout()
        CType(Me.UiGroupBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox11.SuspendLayout()
        CType(Me.UiGroupBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox12.SuspendLayout()
        CType(Me.uipSyncDradetix, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uipSyncDradetix.SuspendLayout()
        Me.uipSyncDradetixContainer.SuspendLayout()
        CType(Me.UiGroupBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox13.SuspendLayout()
        CType(Me.UiGroupBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox15.SuspendLayout()
        Me.gbArticoli.SuspendLayout()
        CType(Me.cmbOrdinamento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uipImportAnagrafica, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uipImportAnagrafica.SuspendLayout()
        Me.uipImportAnagraficaContainer.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.cmbTipoGestioneArticolo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.gbArticoloDefault, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbArticoloDefault.SuspendLayout()
        CType(Me.edQtaDefaultInCreaPL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpVisualizzaWebNegozi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpVisualizzaWebNegozi.SuspendLayout()
        CType(Me.UiTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTab1.SuspendLayout()
        Me.UiTabPage1.SuspendLayout()
        Me.UiTabPage2.SuspendLayout()
        Me.UiTabPage3.SuspendLayout()
        CType(Me.UiTab2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTab2.SuspendLayout()
        Me.UiTabPage4.SuspendLayout()
        Me.UiTabPage5.SuspendLayout()
        CType(Me.UiTab3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTab3.SuspendLayout()
        Me.UiTabPage6.SuspendLayout()
        Me.UiTabPage7.SuspendLayout()
        Me.UiTabPage8.SuspendLayout()
        CType(Me.UiTab4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTab4.SuspendLayout()
        Me.UiTabPage9.SuspendLayout()
        Me.UiTabPage10.SuspendLayout()
        CType(Me.cmbMinutiAttesaInvioScontriniNoninInviati, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbHandShake, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbCarattereSeparatore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiGroupBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox19.SuspendLayout()
        Me.UiTabPage11.SuspendLayout()
        CType(Me.tabAnagrafica, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAnagrafica.SuspendLayout()
        Me.UiTabPage12.SuspendLayout()
        Me.UiTabPage13.SuspendLayout()
        Me.UiTabPage14.SuspendLayout()
        Me.UiTabPage15.SuspendLayout()
        CType(Me.cmbTipoBarcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbColoreFinestre, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOutletValoreScontoDefaultCreazioneDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTabPage16.SuspendLayout()
        Me.UiTabPage17.SuspendLayout()
        CType(Me.UiTabNegozio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTabNegozio.SuspendLayout()
        Me.UiTabPageMailNegozio.SuspendLayout()
        Me.UiTabPageMailPL.SuspendLayout()
        CType(Me.UiTabBolle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTabBolle.SuspendLayout()
        Me.UiTabPageColonneBolle.SuspendLayout()
        Me.UiTabPageStampaBolle.SuspendLayout()
        Me.UiTabPageFatturaBolle.SuspendLayout()
        Me.UiTabPagePLBolle.SuspendLayout()
        Me.UiTabPageMailBolle.SuspendLayout()
        CType(Me.cmbSMTPSSL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiGroupBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox14.SuspendLayout()
        CType(Me.UiTab5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTab5.SuspendLayout()
        Me.UiTabPage18.SuspendLayout()
        Me.UiTabPage19.SuspendLayout()
        Me.UiTabPage20.SuspendLayout()
        Me.UiTabPage21.SuspendLayout()
        Me.UiTabPage22.SuspendLayout()
        Me.UiTabPage23.SuspendLayout()
        Me.UiTabPage24.SuspendLayout()
        Me.UiTabPage25.SuspendLayout()
        Me.UiTabPage26.SuspendLayout()
        CType(Me.UiGroupBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox18.SuspendLayout()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.uiImpostazioni.Id = New System.Guid("1e400734-0161-5966-a6ff-ef6bd0d94eb3")
        Me.uiConnessioni.Id = New System.Guid("d4dbf90a-7527-52f7-9ae4-43ce9a25ca80")
        Me.uiImpostazioni.Panels.Add(Me.uiConnessioni)
        Me.uiNegozio.Id = New System.Guid("1f62764c-9855-5885-be6e-36719532af3d")
        Me.uiImpostazioni.Panels.Add(Me.uiNegozio)
        Me.uiGenerali.Id = New System.Guid("9f8a33b9-f1fe-5d57-ad66-b5c6eb4b5de2")
        Me.uiImpostazioni.Panels.Add(Me.uiGenerali)
        Me.uiScontrini.Id = New System.Guid("513fd66a-572e-51c9-9119-0ddb8c1a9e89")
        Me.uiImpostazioni.Panels.Add(Me.uiScontrini)
        Me.uiTools.Id = New System.Guid("238d1cfe-b8af-5f5b-a6bc-2db10857b1fe")
        Me.uiImpostazioni.Panels.Add(Me.uiTools)
        Me.uiCassa.Id = New System.Guid("55524947-81ca-5ed3-9174-5deb45c9b195")
        Me.uiImpostazioni.Panels.Add(Me.uiCassa)
        Me.uiReports.Id = New System.Guid("29f3ae32-1784-53cb-a1d4-69b442255bc2")
        Me.uiImpostazioni.Panels.Add(Me.uiReports)
        Me.uiPanelReport.Id = New System.Guid("d50e1537-c65b-5b02-856e-ff40c89eace2")
        Me.uiImpostazioni.Panels.Add(Me.uiPanelReport)
        Me.uiBolle.Id = New System.Guid("acc94bb2-807e-56c5-9704-9be53005ca8e")
        Me.uiImpostazioni.Panels.Add(Me.uiBolle)
        Me.uiPL_Ordini.Id = New System.Guid("0728ec4e-2d46-5847-b4b7-200a235cf80b")
        Me.uiImpostazioni.Panels.Add(Me.uiPL_Ordini)
        Me.uiAnagrafica.Id = New System.Guid("64a15955-3bd3-5163-9470-afb7e3e101b4")
        Me.uiImpostazioni.Panels.Add(Me.uiAnagrafica)
        Me.uiStoricizzazione.Id = New System.Guid("9f16552f-1d3c-5a37-a31c-ed67562929c5")
        Me.uiImpostazioni.Panels.Add(Me.uiStoricizzazione)
        Me.uiScontrini1.Id = New System.Guid("6a6813be-10fd-54c6-9a54-2a716ad638e8")
        Me.uiImpostazioni.Panels.Add(Me.uiScontrini1)
        Me.uipSyncDradetix.Id = New System.Guid("209b547c-2d4e-507a-808f-913cd1dabb33")
        Me.uiImpostazioni.Panels.Add(Me.uipSyncDradetix)
        Me.uipImportAnagrafica.Id = New System.Guid("b2dc5711-50ab-5caf-87e5-00933ef4c203")
        Me.uiImpostazioni.Panels.Add(Me.uipImportAnagrafica)
        Me.UiPanelManager1.Panels.Add(Me.uiImpostazioni)
        Me.uiPanelBottom.Id = New System.Guid("c217e9d4-fd62-5e1e-8d88-777916252668")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelBottom)
        'Design Time Panel Info:
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("1e400734-0161-5966-a6ff-ef6bd0d94eb3"), Janus.Windows.UI.Dock.PanelGroupStyle.Tab, Janus.Windows.UI.Dock.PanelDockStyle.Fill, True, New System.Drawing.Size(1000, 652), True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("d4dbf90a-7527-52f7-9ae4-43ce9a25ca80"), New System.Guid("1e400734-0161-5966-a6ff-ef6bd0d94eb3"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("1f62764c-9855-5885-be6e-36719532af3d"), New System.Guid("1e400734-0161-5966-a6ff-ef6bd0d94eb3"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("9f8a33b9-f1fe-5d57-ad66-b5c6eb4b5de2"), New System.Guid("1e400734-0161-5966-a6ff-ef6bd0d94eb3"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("513fd66a-572e-51c9-9119-0ddb8c1a9e89"), New System.Guid("1e400734-0161-5966-a6ff-ef6bd0d94eb3"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("238d1cfe-b8af-5f5b-a6bc-2db10857b1fe"), New System.Guid("1e400734-0161-5966-a6ff-ef6bd0d94eb3"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("55524947-81ca-5ed3-9174-5deb45c9b195"), New System.Guid("1e400734-0161-5966-a6ff-ef6bd0d94eb3"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("29f3ae32-1784-53cb-a1d4-69b442255bc2"), New System.Guid("1e400734-0161-5966-a6ff-ef6bd0d94eb3"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("d50e1537-c65b-5b02-856e-ff40c89eace2"), New System.Guid("1e400734-0161-5966-a6ff-ef6bd0d94eb3"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("acc94bb2-807e-56c5-9704-9be53005ca8e"), New System.Guid("1e400734-0161-5966-a6ff-ef6bd0d94eb3"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("0728ec4e-2d46-5847-b4b7-200a235cf80b"), New System.Guid("1e400734-0161-5966-a6ff-ef6bd0d94eb3"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("64a15955-3bd3-5163-9470-afb7e3e101b4"), New System.Guid("1e400734-0161-5966-a6ff-ef6bd0d94eb3"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("9f16552f-1d3c-5a37-a31c-ed67562929c5"), New System.Guid("1e400734-0161-5966-a6ff-ef6bd0d94eb3"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("6a6813be-10fd-54c6-9a54-2a716ad638e8"), New System.Guid("1e400734-0161-5966-a6ff-ef6bd0d94eb3"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("209b547c-2d4e-507a-808f-913cd1dabb33"), New System.Guid("1e400734-0161-5966-a6ff-ef6bd0d94eb3"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("b2dc5711-50ab-5caf-87e5-00933ef4c203"), New System.Guid("1e400734-0161-5966-a6ff-ef6bd0d94eb3"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("c217e9d4-fd62-5e1e-8d88-777916252668"), Janus.Windows.UI.Dock.PanelDockStyle.Bottom, New System.Drawing.Size(1000, 48), True)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiImpostazioni
        '
        Me.uiImpostazioni.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiImpostazioni.GroupStyle = Janus.Windows.UI.Dock.PanelGroupStyle.Tab
        Me.uiImpostazioni.Location = New System.Drawing.Point(0, 0)
        Me.uiImpostazioni.Name = "uiImpostazioni"
        Me.uiImpostazioni.SelectedPanel = Me.uiConnessioni
        Me.uiImpostazioni.Size = New System.Drawing.Size(1000, 652)
        Me.uiImpostazioni.TabIndex = 0
        '
        'uiConnessioni
        '
        Me.uiConnessioni.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiConnessioni.InnerContainer = Me.uiConnessioniContainer
        Me.uiConnessioni.Location = New System.Drawing.Point(0, 0)
        Me.uiConnessioni.Name = "uiConnessioni"
        Me.uiConnessioni.Size = New System.Drawing.Size(1000, 627)
        Me.uiConnessioni.TabIndex = 0
        Me.uiConnessioni.Text = "Connessioni"
        '
        'uiConnessioniContainer
        '
        Me.uiConnessioniContainer.AutoScroll = True
        Me.uiConnessioniContainer.Controls.Add(Me.UiGroupBox1)
        Me.uiConnessioniContainer.Controls.Add(Me.lblCnnWeb)
        Me.uiConnessioniContainer.Controls.Add(Me.txtCnnWeb)
        Me.uiConnessioniContainer.Controls.Add(Me.UiGroupBox19)
        Me.uiConnessioniContainer.Controls.Add(Me.lblCoefficenteTimeoutReso)
        Me.uiConnessioniContainer.Controls.Add(Me.txtCoefficenteTimeoutReso)
        Me.uiConnessioniContainer.Controls.Add(Me.lblCoefficenteTimeoutOperazioniLunghe)
        Me.uiConnessioniContainer.Controls.Add(Me.txtCoefficenteTimeoutOperazioniLunghe)
        Me.uiConnessioniContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiConnessioniContainer.Name = "uiConnessioniContainer"
        Me.uiConnessioniContainer.Size = New System.Drawing.Size(1000, 627)
        Me.uiConnessioniContainer.TabIndex = 0
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Controls.Add(Me.lblCnnPrincipale)
        Me.UiGroupBox1.Controls.Add(Me.txtCnnPrincipale)
        Me.UiGroupBox1.Controls.Add(Me.lblCnnSysLog)
        Me.UiGroupBox1.Controls.Add(Me.txtCnnSysLog)
        Me.UiGroupBox1.Controls.Add(Me.chkSysSQL)
        Me.UiGroupBox1.Controls.Add(Me.chkSysMDB)
        Me.UiGroupBox1.Controls.Add(Me.chkSYSFile)
        Me.UiGroupBox1.Controls.Add(Me.lblCnnUserLog)
        Me.UiGroupBox1.Controls.Add(Me.txtCnnUserLog)
        Me.UiGroupBox1.Controls.Add(Me.chkUserSQL)
        Me.UiGroupBox1.Controls.Add(Me.chkUserMDB)
        Me.UiGroupBox1.Controls.Add(Me.chkUserFile)
        Me.UiGroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(944, 258)
        Me.UiGroupBox1.TabIndex = 0
        '
        'lblCnnPrincipale
        '
        Me.lblCnnPrincipale.Location = New System.Drawing.Point(8, 23)
        Me.lblCnnPrincipale.Name = "lblCnnPrincipale"
        Me.lblCnnPrincipale.Size = New System.Drawing.Size(300, 16)
        Me.lblCnnPrincipale.TabIndex = 0
        Me.lblCnnPrincipale.Text = "CnnPrincipale"
        '
        'txtCnnPrincipale
        '
        Me.txtCnnPrincipale.Location = New System.Drawing.Point(316, 20)
        Me.txtCnnPrincipale.Name = "txtCnnPrincipale"
        Me.txtCnnPrincipale.Size = New System.Drawing.Size(620, 20)
        Me.txtCnnPrincipale.TabIndex = 1
        '
        'lblCnnSysLog
        '
        Me.lblCnnSysLog.Location = New System.Drawing.Point(8, 49)
        Me.lblCnnSysLog.Name = "lblCnnSysLog"
        Me.lblCnnSysLog.Size = New System.Drawing.Size(300, 16)
        Me.lblCnnSysLog.TabIndex = 2
        Me.lblCnnSysLog.Text = "CnnSysLog"
        '
        'txtCnnSysLog
        '
        Me.txtCnnSysLog.Location = New System.Drawing.Point(316, 46)
        Me.txtCnnSysLog.Name = "txtCnnSysLog"
        Me.txtCnnSysLog.Size = New System.Drawing.Size(620, 20)
        Me.txtCnnSysLog.TabIndex = 3
        '
        'chkSysSQL
        '
        Me.chkSysSQL.Location = New System.Drawing.Point(8, 72)
        Me.chkSysSQL.Name = "chkSysSQL"
        Me.chkSysSQL.Size = New System.Drawing.Size(928, 20)
        Me.chkSysSQL.TabIndex = 4
        Me.chkSysSQL.Text = "SysSQL"
        Me.chkSysSQL.UseVisualStyleBackColor = True
        '
        'chkSysMDB
        '
        Me.chkSysMDB.Location = New System.Drawing.Point(8, 98)
        Me.chkSysMDB.Name = "chkSysMDB"
        Me.chkSysMDB.Size = New System.Drawing.Size(928, 20)
        Me.chkSysMDB.TabIndex = 5
        Me.chkSysMDB.Text = "SysMDB"
        Me.chkSysMDB.UseVisualStyleBackColor = True
        '
        'chkSYSFile
        '
        Me.chkSYSFile.Location = New System.Drawing.Point(8, 124)
        Me.chkSYSFile.Name = "chkSYSFile"
        Me.chkSYSFile.Size = New System.Drawing.Size(928, 20)
        Me.chkSYSFile.TabIndex = 6
        Me.chkSYSFile.Text = "SYSFile"
        Me.chkSYSFile.UseVisualStyleBackColor = True
        '
        'lblCnnUserLog
        '
        Me.lblCnnUserLog.Location = New System.Drawing.Point(8, 153)
        Me.lblCnnUserLog.Name = "lblCnnUserLog"
        Me.lblCnnUserLog.Size = New System.Drawing.Size(300, 16)
        Me.lblCnnUserLog.TabIndex = 7
        Me.lblCnnUserLog.Text = "CnnUserLog"
        '
        'txtCnnUserLog
        '
        Me.txtCnnUserLog.Location = New System.Drawing.Point(316, 150)
        Me.txtCnnUserLog.Name = "txtCnnUserLog"
        Me.txtCnnUserLog.Size = New System.Drawing.Size(620, 20)
        Me.txtCnnUserLog.TabIndex = 8
        '
        'chkUserSQL
        '
        Me.chkUserSQL.Location = New System.Drawing.Point(8, 176)
        Me.chkUserSQL.Name = "chkUserSQL"
        Me.chkUserSQL.Size = New System.Drawing.Size(928, 20)
        Me.chkUserSQL.TabIndex = 9
        Me.chkUserSQL.Text = "UserSQL"
        Me.chkUserSQL.UseVisualStyleBackColor = True
        '
        'chkUserMDB
        '
        Me.chkUserMDB.Location = New System.Drawing.Point(8, 202)
        Me.chkUserMDB.Name = "chkUserMDB"
        Me.chkUserMDB.Size = New System.Drawing.Size(928, 20)
        Me.chkUserMDB.TabIndex = 10
        Me.chkUserMDB.Text = "UserMDB"
        Me.chkUserMDB.UseVisualStyleBackColor = True
        '
        'chkUserFile
        '
        Me.chkUserFile.Location = New System.Drawing.Point(8, 228)
        Me.chkUserFile.Name = "chkUserFile"
        Me.chkUserFile.Size = New System.Drawing.Size(928, 20)
        Me.chkUserFile.TabIndex = 11
        Me.chkUserFile.Text = "UserFile"
        Me.chkUserFile.UseVisualStyleBackColor = True
        '
        'lblCnnWeb
        '
        Me.lblCnnWeb.Location = New System.Drawing.Point(8, 275)
        Me.lblCnnWeb.Name = "lblCnnWeb"
        Me.lblCnnWeb.Size = New System.Drawing.Size(300, 16)
        Me.lblCnnWeb.TabIndex = 1
        Me.lblCnnWeb.Text = "CnnWeb"
        '
        'txtCnnWeb
        '
        Me.txtCnnWeb.Location = New System.Drawing.Point(316, 272)
        Me.txtCnnWeb.Name = "txtCnnWeb"
        Me.txtCnnWeb.Size = New System.Drawing.Size(636, 20)
        Me.txtCnnWeb.TabIndex = 2
        '
        'UiGroupBox19
        '
        Me.UiGroupBox19.Controls.Add(Me.chkControllaServizioDatabase)
        Me.UiGroupBox19.Controls.Add(Me.lblControllaServizioDatabaseNomeServizio)
        Me.UiGroupBox19.Controls.Add(Me.txtControllaServizioDatabaseNomeServizio)
        Me.UiGroupBox19.Controls.Add(Me.lblControllaServizioDatabaseSecondiDiAttesa)
        Me.UiGroupBox19.Controls.Add(Me.txtControllaServizioDatabaseSecondiDiAttesa)
        Me.UiGroupBox19.Location = New System.Drawing.Point(8, 298)
        Me.UiGroupBox19.Name = "UiGroupBox19"
        Me.UiGroupBox19.Size = New System.Drawing.Size(944, 102)
        Me.UiGroupBox19.TabIndex = 3
        '
        'chkControllaServizioDatabase
        '
        Me.chkControllaServizioDatabase.Location = New System.Drawing.Point(8, 20)
        Me.chkControllaServizioDatabase.Name = "chkControllaServizioDatabase"
        Me.chkControllaServizioDatabase.Size = New System.Drawing.Size(928, 20)
        Me.chkControllaServizioDatabase.TabIndex = 0
        Me.chkControllaServizioDatabase.Text = "ControllaServizioDatabase"
        Me.chkControllaServizioDatabase.UseVisualStyleBackColor = True
        '
        'lblControllaServizioDatabaseNomeServizio
        '
        Me.lblControllaServizioDatabaseNomeServizio.Location = New System.Drawing.Point(8, 49)
        Me.lblControllaServizioDatabaseNomeServizio.Name = "lblControllaServizioDatabaseNomeServizio"
        Me.lblControllaServizioDatabaseNomeServizio.Size = New System.Drawing.Size(300, 16)
        Me.lblControllaServizioDatabaseNomeServizio.TabIndex = 1
        Me.lblControllaServizioDatabaseNomeServizio.Text = "ControllaServizioDatabaseNomeServizio"
        '
        'txtControllaServizioDatabaseNomeServizio
        '
        Me.txtControllaServizioDatabaseNomeServizio.Location = New System.Drawing.Point(316, 46)
        Me.txtControllaServizioDatabaseNomeServizio.Name = "txtControllaServizioDatabaseNomeServizio"
        Me.txtControllaServizioDatabaseNomeServizio.Size = New System.Drawing.Size(620, 20)
        Me.txtControllaServizioDatabaseNomeServizio.TabIndex = 2
        '
        'lblControllaServizioDatabaseSecondiDiAttesa
        '
        Me.lblControllaServizioDatabaseSecondiDiAttesa.Location = New System.Drawing.Point(8, 75)
        Me.lblControllaServizioDatabaseSecondiDiAttesa.Name = "lblControllaServizioDatabaseSecondiDiAttesa"
        Me.lblControllaServizioDatabaseSecondiDiAttesa.Size = New System.Drawing.Size(300, 16)
        Me.lblControllaServizioDatabaseSecondiDiAttesa.TabIndex = 3
        Me.lblControllaServizioDatabaseSecondiDiAttesa.Text = "ControllaServizioDatabaseSecondiDiAttesa"
        '
        'txtControllaServizioDatabaseSecondiDiAttesa
        '
        Me.txtControllaServizioDatabaseSecondiDiAttesa.Location = New System.Drawing.Point(316, 72)
        Me.txtControllaServizioDatabaseSecondiDiAttesa.Name = "txtControllaServizioDatabaseSecondiDiAttesa"
        Me.txtControllaServizioDatabaseSecondiDiAttesa.Size = New System.Drawing.Size(620, 20)
        Me.txtControllaServizioDatabaseSecondiDiAttesa.TabIndex = 4
        '
        'lblCoefficenteTimeoutReso
        '
        Me.lblCoefficenteTimeoutReso.Location = New System.Drawing.Point(8, 409)
        Me.lblCoefficenteTimeoutReso.Name = "lblCoefficenteTimeoutReso"
        Me.lblCoefficenteTimeoutReso.Size = New System.Drawing.Size(300, 16)
        Me.lblCoefficenteTimeoutReso.TabIndex = 4
        Me.lblCoefficenteTimeoutReso.Text = "CoefficenteTimeoutReso"
        '
        'txtCoefficenteTimeoutReso
        '
        Me.txtCoefficenteTimeoutReso.Location = New System.Drawing.Point(316, 406)
        Me.txtCoefficenteTimeoutReso.Name = "txtCoefficenteTimeoutReso"
        Me.txtCoefficenteTimeoutReso.Size = New System.Drawing.Size(636, 20)
        Me.txtCoefficenteTimeoutReso.TabIndex = 5
        '
        'lblCoefficenteTimeoutOperazioniLunghe
        '
        Me.lblCoefficenteTimeoutOperazioniLunghe.Location = New System.Drawing.Point(8, 435)
        Me.lblCoefficenteTimeoutOperazioniLunghe.Name = "lblCoefficenteTimeoutOperazioniLunghe"
        Me.lblCoefficenteTimeoutOperazioniLunghe.Size = New System.Drawing.Size(300, 16)
        Me.lblCoefficenteTimeoutOperazioniLunghe.TabIndex = 6
        Me.lblCoefficenteTimeoutOperazioniLunghe.Text = "CoefficenteTimeoutOperazioniLunghe"
        '
        'txtCoefficenteTimeoutOperazioniLunghe
        '
        Me.txtCoefficenteTimeoutOperazioniLunghe.Location = New System.Drawing.Point(316, 432)
        Me.txtCoefficenteTimeoutOperazioniLunghe.Name = "txtCoefficenteTimeoutOperazioniLunghe"
        Me.txtCoefficenteTimeoutOperazioniLunghe.Size = New System.Drawing.Size(636, 20)
        Me.txtCoefficenteTimeoutOperazioniLunghe.TabIndex = 7
        '
        'uiNegozio
        '
        Me.uiNegozio.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiNegozio.InnerContainer = Me.uiCassaContainer
        Me.uiNegozio.Location = New System.Drawing.Point(0, 0)
        Me.uiNegozio.Name = "uiNegozio"
        Me.uiNegozio.Size = New System.Drawing.Size(1000, 627)
        Me.uiNegozio.TabIndex = 0
        Me.uiNegozio.Text = "Negozio"
        '
        'uiCassaContainer
        '
        Me.uiCassaContainer.AutoScroll = True
        Me.uiCassaContainer.Controls.Add(Me.grpVisualizzaWebNegozi)
        Me.uiCassaContainer.Controls.Add(Me.UiTabNegozio)
        Me.uiCassaContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiCassaContainer.Name = "uiCassaContainer"
        Me.uiCassaContainer.Size = New System.Drawing.Size(1000, 627)
        Me.uiCassaContainer.TabIndex = 0
        '
        'grpVisualizzaWebNegozi
        '
        Me.grpVisualizzaWebNegozi.Controls.Add(Me.chkAbilitaSitoWeb)
        Me.grpVisualizzaWebNegozi.Controls.Add(Me.lblIndirizzoSitoWeb)
        Me.grpVisualizzaWebNegozi.Controls.Add(Me.txtIndirizzoSitoWeb)
        Me.grpVisualizzaWebNegozi.Controls.Add(Me.lblUserNameSitoWeb)
        Me.grpVisualizzaWebNegozi.Controls.Add(Me.txtUserNameSitoWeb)
        Me.grpVisualizzaWebNegozi.Controls.Add(Me.lblPasswordSitoWeb)
        Me.grpVisualizzaWebNegozi.Controls.Add(Me.txtPasswordSitoWeb)
        Me.grpVisualizzaWebNegozi.Controls.Add(Me.chkSyncSitoWeb)
        Me.grpVisualizzaWebNegozi.Location = New System.Drawing.Point(8, 8)
        Me.grpVisualizzaWebNegozi.Name = "grpVisualizzaWebNegozi"
        Me.grpVisualizzaWebNegozi.Size = New System.Drawing.Size(944, 154)
        Me.grpVisualizzaWebNegozi.TabIndex = 0
        Me.grpVisualizzaWebNegozi.Text = "VisualizzaWebNegozi"
        '
        'chkAbilitaSitoWeb
        '
        Me.chkAbilitaSitoWeb.Location = New System.Drawing.Point(8, 20)
        Me.chkAbilitaSitoWeb.Name = "chkAbilitaSitoWeb"
        Me.chkAbilitaSitoWeb.Size = New System.Drawing.Size(928, 20)
        Me.chkAbilitaSitoWeb.TabIndex = 0
        Me.chkAbilitaSitoWeb.Text = "AbilitaSitoWeb"
        Me.chkAbilitaSitoWeb.UseVisualStyleBackColor = True
        '
        'lblIndirizzoSitoWeb
        '
        Me.lblIndirizzoSitoWeb.Location = New System.Drawing.Point(8, 49)
        Me.lblIndirizzoSitoWeb.Name = "lblIndirizzoSitoWeb"
        Me.lblIndirizzoSitoWeb.Size = New System.Drawing.Size(300, 16)
        Me.lblIndirizzoSitoWeb.TabIndex = 1
        Me.lblIndirizzoSitoWeb.Text = "IndirizzoSitoWeb"
        '
        'txtIndirizzoSitoWeb
        '
        Me.txtIndirizzoSitoWeb.Location = New System.Drawing.Point(316, 46)
        Me.txtIndirizzoSitoWeb.Name = "txtIndirizzoSitoWeb"
        Me.txtIndirizzoSitoWeb.Size = New System.Drawing.Size(620, 20)
        Me.txtIndirizzoSitoWeb.TabIndex = 2
        '
        'lblUserNameSitoWeb
        '
        Me.lblUserNameSitoWeb.Location = New System.Drawing.Point(8, 75)
        Me.lblUserNameSitoWeb.Name = "lblUserNameSitoWeb"
        Me.lblUserNameSitoWeb.Size = New System.Drawing.Size(300, 16)
        Me.lblUserNameSitoWeb.TabIndex = 3
        Me.lblUserNameSitoWeb.Text = "UserNameSitoWeb"
        '
        'txtUserNameSitoWeb
        '
        Me.txtUserNameSitoWeb.Location = New System.Drawing.Point(316, 72)
        Me.txtUserNameSitoWeb.Name = "txtUserNameSitoWeb"
        Me.txtUserNameSitoWeb.Size = New System.Drawing.Size(620, 20)
        Me.txtUserNameSitoWeb.TabIndex = 4
        '
        'lblPasswordSitoWeb
        '
        Me.lblPasswordSitoWeb.Location = New System.Drawing.Point(8, 101)
        Me.lblPasswordSitoWeb.Name = "lblPasswordSitoWeb"
        Me.lblPasswordSitoWeb.Size = New System.Drawing.Size(300, 16)
        Me.lblPasswordSitoWeb.TabIndex = 5
        Me.lblPasswordSitoWeb.Text = "PasswordSitoWeb"
        '
        'txtPasswordSitoWeb
        '
        Me.txtPasswordSitoWeb.Location = New System.Drawing.Point(316, 98)
        Me.txtPasswordSitoWeb.Name = "txtPasswordSitoWeb"
        Me.txtPasswordSitoWeb.Size = New System.Drawing.Size(620, 20)
        Me.txtPasswordSitoWeb.TabIndex = 6
        '
        'chkSyncSitoWeb
        '
        Me.chkSyncSitoWeb.Location = New System.Drawing.Point(8, 124)
        Me.chkSyncSitoWeb.Name = "chkSyncSitoWeb"
        Me.chkSyncSitoWeb.Size = New System.Drawing.Size(928, 20)
        Me.chkSyncSitoWeb.TabIndex = 7
        Me.chkSyncSitoWeb.Text = "SyncSitoWeb"
        Me.chkSyncSitoWeb.UseVisualStyleBackColor = True
        '
        'UiTabNegozio
        '
        Me.UiTabNegozio.Location = New System.Drawing.Point(8, 168)
        Me.UiTabNegozio.Name = "UiTabNegozio"
        Me.UiTabNegozio.Size = New System.Drawing.Size(944, 219)
        Me.UiTabNegozio.TabIndex = 1
        Me.UiTabNegozio.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.UiTabPageMailNegozio, Me.UiTabPageMailPL})
        '
        'UiTabPageMailNegozio
        '
        Me.UiTabPageMailNegozio.Controls.Add(Me.lblIndirizzoMail)
        Me.UiTabPageMailNegozio.Controls.Add(Me.txtIndirizzoMail)
        Me.UiTabPageMailNegozio.Controls.Add(Me.lblSmtpAddress)
        Me.UiTabPageMailNegozio.Controls.Add(Me.txtSmtpAddress)
        Me.UiTabPageMailNegozio.Controls.Add(Me.lblSmtpPort)
        Me.UiTabPageMailNegozio.Controls.Add(Me.txtSmtpPort)
        Me.UiTabPageMailNegozio.Controls.Add(Me.chkSSLEnable)
        Me.UiTabPageMailNegozio.Controls.Add(Me.lblSMTPSSL)
        Me.UiTabPageMailNegozio.Controls.Add(Me.cmbSMTPSSL)
        Me.UiTabPageMailNegozio.Controls.Add(Me.lblSmtpUser)
        Me.UiTabPageMailNegozio.Controls.Add(Me.txtSmtpUser)
        Me.UiTabPageMailNegozio.Controls.Add(Me.lblSmtpPassword)
        Me.UiTabPageMailNegozio.Controls.Add(Me.txtSmtpPassword)
        Me.UiTabPageMailNegozio.AutoScroll = True
        Me.UiTabPageMailNegozio.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPageMailNegozio.Name = "UiTabPageMailNegozio"
        Me.UiTabPageMailNegozio.Size = New System.Drawing.Size(942, 197)
        Me.UiTabPageMailNegozio.TabStop = True
        Me.UiTabPageMailNegozio.Text = "MailNegozio"
        '
        'lblIndirizzoMail
        '
        Me.lblIndirizzoMail.Location = New System.Drawing.Point(8, 11)
        Me.lblIndirizzoMail.Name = "lblIndirizzoMail"
        Me.lblIndirizzoMail.Size = New System.Drawing.Size(300, 16)
        Me.lblIndirizzoMail.TabIndex = 0
        Me.lblIndirizzoMail.Text = "IndirizzoMail"
        '
        'txtIndirizzoMail
        '
        Me.txtIndirizzoMail.Location = New System.Drawing.Point(316, 8)
        Me.txtIndirizzoMail.Name = "txtIndirizzoMail"
        Me.txtIndirizzoMail.Size = New System.Drawing.Size(612, 20)
        Me.txtIndirizzoMail.TabIndex = 1
        '
        'lblSmtpAddress
        '
        Me.lblSmtpAddress.Location = New System.Drawing.Point(8, 37)
        Me.lblSmtpAddress.Name = "lblSmtpAddress"
        Me.lblSmtpAddress.Size = New System.Drawing.Size(300, 16)
        Me.lblSmtpAddress.TabIndex = 2
        Me.lblSmtpAddress.Text = "SmtpAddress"
        '
        'txtSmtpAddress
        '
        Me.txtSmtpAddress.Location = New System.Drawing.Point(316, 34)
        Me.txtSmtpAddress.Name = "txtSmtpAddress"
        Me.txtSmtpAddress.Size = New System.Drawing.Size(612, 20)
        Me.txtSmtpAddress.TabIndex = 3
        '
        'lblSmtpPort
        '
        Me.lblSmtpPort.Location = New System.Drawing.Point(8, 63)
        Me.lblSmtpPort.Name = "lblSmtpPort"
        Me.lblSmtpPort.Size = New System.Drawing.Size(300, 16)
        Me.lblSmtpPort.TabIndex = 4
        Me.lblSmtpPort.Text = "SmtpPort"
        '
        'txtSmtpPort
        '
        Me.txtSmtpPort.Location = New System.Drawing.Point(316, 60)
        Me.txtSmtpPort.Name = "txtSmtpPort"
        Me.txtSmtpPort.Size = New System.Drawing.Size(612, 20)
        Me.txtSmtpPort.TabIndex = 5
        '
        'chkSSLEnable
        '
        Me.chkSSLEnable.Location = New System.Drawing.Point(8, 86)
        Me.chkSSLEnable.Name = "chkSSLEnable"
        Me.chkSSLEnable.Size = New System.Drawing.Size(920, 20)
        Me.chkSSLEnable.TabIndex = 6
        Me.chkSSLEnable.Text = "SSLEnable"
        Me.chkSSLEnable.UseVisualStyleBackColor = True
        '
        'lblSMTPSSL
        '
        Me.lblSMTPSSL.Location = New System.Drawing.Point(8, 115)
        Me.lblSMTPSSL.Name = "lblSMTPSSL"
        Me.lblSMTPSSL.Size = New System.Drawing.Size(300, 16)
        Me.lblSMTPSSL.TabIndex = 7
        Me.lblSMTPSSL.Text = "SMTPSSL"
        '
        'cmbSMTPSSL
        '
        Me.cmbSMTPSSL.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        cmbSMTPSSL_Item1.Text = "Default"
        cmbSMTPSSL_Item1.Value = -2
        cmbSMTPSSL_Item2.Text = "None"
        cmbSMTPSSL_Item2.Value = 0
        cmbSMTPSSL_Item3.Text = "Ssl"
        cmbSMTPSSL_Item3.Value = 1
        cmbSMTPSSL_Item4.Text = "Tls"
        cmbSMTPSSL_Item4.Value = 2
        Me.cmbSMTPSSL.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {cmbSMTPSSL_Item1, cmbSMTPSSL_Item2, cmbSMTPSSL_Item3, cmbSMTPSSL_Item4})
        Me.cmbSMTPSSL.Location = New System.Drawing.Point(316, 112)
        Me.cmbSMTPSSL.Name = "cmbSMTPSSL"
        Me.cmbSMTPSSL.Size = New System.Drawing.Size(612, 21)
        Me.cmbSMTPSSL.TabIndex = 8
        '
        'lblSmtpUser
        '
        Me.lblSmtpUser.Location = New System.Drawing.Point(8, 142)
        Me.lblSmtpUser.Name = "lblSmtpUser"
        Me.lblSmtpUser.Size = New System.Drawing.Size(300, 16)
        Me.lblSmtpUser.TabIndex = 9
        Me.lblSmtpUser.Text = "SmtpUser"
        '
        'txtSmtpUser
        '
        Me.txtSmtpUser.Location = New System.Drawing.Point(316, 139)
        Me.txtSmtpUser.Name = "txtSmtpUser"
        Me.txtSmtpUser.Size = New System.Drawing.Size(612, 20)
        Me.txtSmtpUser.TabIndex = 10
        '
        'lblSmtpPassword
        '
        Me.lblSmtpPassword.Location = New System.Drawing.Point(8, 168)
        Me.lblSmtpPassword.Name = "lblSmtpPassword"
        Me.lblSmtpPassword.Size = New System.Drawing.Size(300, 16)
        Me.lblSmtpPassword.TabIndex = 11
        Me.lblSmtpPassword.Text = "SmtpPassword"
        '
        'txtSmtpPassword
        '
        Me.txtSmtpPassword.Location = New System.Drawing.Point(316, 165)
        Me.txtSmtpPassword.Name = "txtSmtpPassword"
        Me.txtSmtpPassword.Size = New System.Drawing.Size(612, 20)
        Me.txtSmtpPassword.TabIndex = 12
        '
        'UiTabPageMailPL
        '
        Me.UiTabPageMailPL.Controls.Add(Me.chkInviaMailAlImportPL)
        Me.UiTabPageMailPL.Controls.Add(Me.lblOggettoMailPL)
        Me.UiTabPageMailPL.Controls.Add(Me.txtOggettoMailPL)
        Me.UiTabPageMailPL.Controls.Add(Me.lblCorpoMailPL)
        Me.UiTabPageMailPL.Controls.Add(Me.txtCorpoMailPL)
        Me.UiTabPageMailPL.AutoScroll = True
        Me.UiTabPageMailPL.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPageMailPL.Name = "UiTabPageMailPL"
        Me.UiTabPageMailPL.Size = New System.Drawing.Size(942, 197)
        Me.UiTabPageMailPL.TabStop = True
        Me.UiTabPageMailPL.Text = "MailPL"
        '
        'chkInviaMailAlImportPL
        '
        Me.chkInviaMailAlImportPL.Location = New System.Drawing.Point(8, 8)
        Me.chkInviaMailAlImportPL.Name = "chkInviaMailAlImportPL"
        Me.chkInviaMailAlImportPL.Size = New System.Drawing.Size(920, 20)
        Me.chkInviaMailAlImportPL.TabIndex = 0
        Me.chkInviaMailAlImportPL.Text = "InviaMailAlImportPL"
        Me.chkInviaMailAlImportPL.UseVisualStyleBackColor = True
        '
        'lblOggettoMailPL
        '
        Me.lblOggettoMailPL.Location = New System.Drawing.Point(8, 37)
        Me.lblOggettoMailPL.Name = "lblOggettoMailPL"
        Me.lblOggettoMailPL.Size = New System.Drawing.Size(300, 16)
        Me.lblOggettoMailPL.TabIndex = 1
        Me.lblOggettoMailPL.Text = "OggettoMailPL"
        '
        'txtOggettoMailPL
        '
        Me.txtOggettoMailPL.Location = New System.Drawing.Point(316, 34)
        Me.txtOggettoMailPL.Name = "txtOggettoMailPL"
        Me.txtOggettoMailPL.Size = New System.Drawing.Size(612, 20)
        Me.txtOggettoMailPL.TabIndex = 2
        '
        'lblCorpoMailPL
        '
        Me.lblCorpoMailPL.Location = New System.Drawing.Point(8, 63)
        Me.lblCorpoMailPL.Name = "lblCorpoMailPL"
        Me.lblCorpoMailPL.Size = New System.Drawing.Size(300, 16)
        Me.lblCorpoMailPL.TabIndex = 3
        Me.lblCorpoMailPL.Text = "CorpoMailPL"
        '
        'txtCorpoMailPL
        '
        Me.txtCorpoMailPL.Multiline = True
        Me.txtCorpoMailPL.Location = New System.Drawing.Point(316, 60)
        Me.txtCorpoMailPL.Name = "txtCorpoMailPL"
        Me.txtCorpoMailPL.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCorpoMailPL.Size = New System.Drawing.Size(612, 60)
        Me.txtCorpoMailPL.TabIndex = 4
        '
        'uiGenerali
        '
        Me.uiGenerali.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiGenerali.InnerContainer = Me.uiGeneraliContainer
        Me.uiGenerali.Location = New System.Drawing.Point(0, 0)
        Me.uiGenerali.Name = "uiGenerali"
        Me.uiGenerali.Size = New System.Drawing.Size(1000, 627)
        Me.uiGenerali.TabIndex = 0
        Me.uiGenerali.Text = "Generali"
        '
        'uiGeneraliContainer
        '
        Me.uiGeneraliContainer.AutoScroll = True
        Me.uiGeneraliContainer.Controls.Add(Me.UiGroupBox3)
        Me.uiGeneraliContainer.Controls.Add(Me.UiGroupBox2)
        Me.uiGeneraliContainer.Controls.Add(Me.UiGroupBox14)
        Me.uiGeneraliContainer.Controls.Add(Me.lblColoreFinestre)
        Me.uiGeneraliContainer.Controls.Add(Me.cmbColoreFinestre)
        Me.uiGeneraliContainer.Controls.Add(Me.chkVisualizzaTempi)
        Me.uiGeneraliContainer.Controls.Add(Me.lblPathLogo)
        Me.uiGeneraliContainer.Controls.Add(Me.txtPathLogo)
        Me.uiGeneraliContainer.Controls.Add(Me.lblPrivacy)
        Me.uiGeneraliContainer.Controls.Add(Me.txtPrivacy)
        Me.uiGeneraliContainer.Controls.Add(Me.chkNascondiCostoSeClient)
        Me.uiGeneraliContainer.Controls.Add(Me.chkSogliaBloccoClient)
        Me.uiGeneraliContainer.Controls.Add(Me.chkModalitaLibri)
        Me.uiGeneraliContainer.Controls.Add(Me.chkKitAbilita)
        Me.uiGeneraliContainer.Controls.Add(Me.chkBilanciaAttiva)
        Me.uiGeneraliContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiGeneraliContainer.Name = "uiGeneraliContainer"
        Me.uiGeneraliContainer.Size = New System.Drawing.Size(1000, 627)
        Me.uiGeneraliContainer.TabIndex = 0
        '
        'UiGroupBox3
        '
        Me.UiGroupBox3.Controls.Add(Me.lblIDNegozio)
        Me.UiGroupBox3.Controls.Add(Me.txtIDNegozio)
        Me.UiGroupBox3.Controls.Add(Me.lblCassaPredefinita)
        Me.UiGroupBox3.Controls.Add(Me.txtCassaPredefinita)
        Me.UiGroupBox3.Controls.Add(Me.lblOperatorePredefinito)
        Me.UiGroupBox3.Controls.Add(Me.txtOperatorePredefinito)
        Me.UiGroupBox3.Controls.Add(Me.lblStagioneCorrente)
        Me.UiGroupBox3.Controls.Add(Me.txtStagioneCorrente)
        Me.UiGroupBox3.Controls.Add(Me.lblIVA)
        Me.UiGroupBox3.Controls.Add(Me.txtIVA)
        Me.UiGroupBox3.Controls.Add(Me.lblIDProcesso)
        Me.UiGroupBox3.Controls.Add(Me.txtIDProcesso)
        Me.UiGroupBox3.Controls.Add(Me.chkViewSystemLog)
        Me.UiGroupBox3.Location = New System.Drawing.Point(8, 8)
        Me.UiGroupBox3.Name = "UiGroupBox3"
        Me.UiGroupBox3.Size = New System.Drawing.Size(944, 206)
        Me.UiGroupBox3.TabIndex = 0
        '
        'lblIDNegozio
        '
        Me.lblIDNegozio.Location = New System.Drawing.Point(8, 23)
        Me.lblIDNegozio.Name = "lblIDNegozio"
        Me.lblIDNegozio.Size = New System.Drawing.Size(300, 16)
        Me.lblIDNegozio.TabIndex = 0
        Me.lblIDNegozio.Text = "IDNegozio"
        '
        'txtIDNegozio
        '
        Me.txtIDNegozio.Location = New System.Drawing.Point(316, 20)
        Me.txtIDNegozio.Name = "txtIDNegozio"
        Me.txtIDNegozio.Size = New System.Drawing.Size(620, 20)
        Me.txtIDNegozio.TabIndex = 1
        '
        'lblCassaPredefinita
        '
        Me.lblCassaPredefinita.Location = New System.Drawing.Point(8, 49)
        Me.lblCassaPredefinita.Name = "lblCassaPredefinita"
        Me.lblCassaPredefinita.Size = New System.Drawing.Size(300, 16)
        Me.lblCassaPredefinita.TabIndex = 2
        Me.lblCassaPredefinita.Text = "CassaPredefinita"
        '
        'txtCassaPredefinita
        '
        Me.txtCassaPredefinita.Location = New System.Drawing.Point(316, 46)
        Me.txtCassaPredefinita.Name = "txtCassaPredefinita"
        Me.txtCassaPredefinita.Size = New System.Drawing.Size(620, 20)
        Me.txtCassaPredefinita.TabIndex = 3
        '
        'lblOperatorePredefinito
        '
        Me.lblOperatorePredefinito.Location = New System.Drawing.Point(8, 75)
        Me.lblOperatorePredefinito.Name = "lblOperatorePredefinito"
        Me.lblOperatorePredefinito.Size = New System.Drawing.Size(300, 16)
        Me.lblOperatorePredefinito.TabIndex = 4
        Me.lblOperatorePredefinito.Text = "OperatorePredefinito"
        '
        'txtOperatorePredefinito
        '
        Me.txtOperatorePredefinito.Location = New System.Drawing.Point(316, 72)
        Me.txtOperatorePredefinito.Name = "txtOperatorePredefinito"
        Me.txtOperatorePredefinito.Size = New System.Drawing.Size(620, 20)
        Me.txtOperatorePredefinito.TabIndex = 5
        '
        'lblStagioneCorrente
        '
        Me.lblStagioneCorrente.Location = New System.Drawing.Point(8, 101)
        Me.lblStagioneCorrente.Name = "lblStagioneCorrente"
        Me.lblStagioneCorrente.Size = New System.Drawing.Size(300, 16)
        Me.lblStagioneCorrente.TabIndex = 6
        Me.lblStagioneCorrente.Text = "StagioneCorrente"
        '
        'txtStagioneCorrente
        '
        Me.txtStagioneCorrente.Location = New System.Drawing.Point(316, 98)
        Me.txtStagioneCorrente.Name = "txtStagioneCorrente"
        Me.txtStagioneCorrente.Size = New System.Drawing.Size(620, 20)
        Me.txtStagioneCorrente.TabIndex = 7
        '
        'lblIVA
        '
        Me.lblIVA.Location = New System.Drawing.Point(8, 127)
        Me.lblIVA.Name = "lblIVA"
        Me.lblIVA.Size = New System.Drawing.Size(300, 16)
        Me.lblIVA.TabIndex = 8
        Me.lblIVA.Text = "IVA"
        '
        'txtIVA
        '
        Me.txtIVA.Location = New System.Drawing.Point(316, 124)
        Me.txtIVA.Name = "txtIVA"
        Me.txtIVA.Size = New System.Drawing.Size(620, 20)
        Me.txtIVA.TabIndex = 9
        '
        'lblIDProcesso
        '
        Me.lblIDProcesso.Location = New System.Drawing.Point(8, 153)
        Me.lblIDProcesso.Name = "lblIDProcesso"
        Me.lblIDProcesso.Size = New System.Drawing.Size(300, 16)
        Me.lblIDProcesso.TabIndex = 10
        Me.lblIDProcesso.Text = "IDProcesso"
        '
        'txtIDProcesso
        '
        Me.txtIDProcesso.Location = New System.Drawing.Point(316, 150)
        Me.txtIDProcesso.Name = "txtIDProcesso"
        Me.txtIDProcesso.Size = New System.Drawing.Size(620, 20)
        Me.txtIDProcesso.TabIndex = 11
        '
        'chkViewSystemLog
        '
        Me.chkViewSystemLog.Location = New System.Drawing.Point(8, 176)
        Me.chkViewSystemLog.Name = "chkViewSystemLog"
        Me.chkViewSystemLog.Size = New System.Drawing.Size(928, 20)
        Me.chkViewSystemLog.TabIndex = 12
        Me.chkViewSystemLog.Text = "ViewSystemLog"
        Me.chkViewSystemLog.UseVisualStyleBackColor = True
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.Controls.Add(Me.lblModalita)
        Me.UiGroupBox2.Controls.Add(Me.cmbModalita)
        Me.UiGroupBox2.Controls.Add(Me.lblTipoDB)
        Me.UiGroupBox2.Controls.Add(Me.txtTipoDB)
        Me.UiGroupBox2.Controls.Add(Me.lblCodiceCliente)
        Me.UiGroupBox2.Controls.Add(Me.txtCodiceCliente)
        Me.UiGroupBox2.Controls.Add(Me.chkDefaultUser)
        Me.UiGroupBox2.Controls.Add(Me.chkAbilitaImportExport)
        Me.UiGroupBox2.Controls.Add(Me.lblFilesSRCPath)
        Me.UiGroupBox2.Controls.Add(Me.txtFilesSRCPath)
        Me.UiGroupBox2.Controls.Add(Me.lblFilesDESTPath)
        Me.UiGroupBox2.Controls.Add(Me.txtFilesDESTPath)
        Me.UiGroupBox2.Controls.Add(Me.lblFTPPath)
        Me.UiGroupBox2.Controls.Add(Me.txtFTPPath)
        Me.UiGroupBox2.Controls.Add(Me.lblFTPPassword)
        Me.UiGroupBox2.Controls.Add(Me.txtFTPPassword)
        Me.UiGroupBox2.Controls.Add(Me.chkAutoFTP)
        Me.UiGroupBox2.Controls.Add(Me.lblGiorniSyncCS)
        Me.UiGroupBox2.Controls.Add(Me.txtGiorniSyncCS)
        Me.UiGroupBox2.Controls.Add(Me.chkCambioPrezzoSync)
        Me.UiGroupBox2.Controls.Add(Me.lblCambioPrezzoSync)
        Me.UiGroupBox2.Controls.Add(Me.cmbCambioPrezzoSync)
        Me.UiGroupBox2.Controls.Add(Me.chkEsportaSempreTuttaAnagraficaArticolo)
        Me.UiGroupBox2.Controls.Add(Me.chkPostElaboraClient)
        Me.UiGroupBox2.Controls.Add(Me.lblPostElaboraClientFile)
        Me.UiGroupBox2.Controls.Add(Me.txtPostElaboraClientFile)
        Me.UiGroupBox2.Location = New System.Drawing.Point(8, 220)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(944, 442)
        Me.UiGroupBox2.TabIndex = 1
        '
        'lblModalita
        '
        Me.lblModalita.Location = New System.Drawing.Point(8, 23)
        Me.lblModalita.Name = "lblModalita"
        Me.lblModalita.Size = New System.Drawing.Size(300, 16)
        Me.lblModalita.TabIndex = 0
        Me.lblModalita.Text = "Modalita"
        '
        'cmbModalita
        '
        Me.cmbModalita.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        cmbModalita_Item1.Text = "SERVER"
        cmbModalita_Item1.Value = "SERVER"
        cmbModalita_Item2.Text = "CLIENT"
        cmbModalita_Item2.Value = "CLIENT"
        Me.cmbModalita.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {cmbModalita_Item1, cmbModalita_Item2})
        Me.cmbModalita.Location = New System.Drawing.Point(316, 20)
        Me.cmbModalita.Name = "cmbModalita"
        Me.cmbModalita.Size = New System.Drawing.Size(620, 21)
        Me.cmbModalita.TabIndex = 1
        '
        'lblTipoDB
        '
        Me.lblTipoDB.Location = New System.Drawing.Point(8, 50)
        Me.lblTipoDB.Name = "lblTipoDB"
        Me.lblTipoDB.Size = New System.Drawing.Size(300, 16)
        Me.lblTipoDB.TabIndex = 2
        Me.lblTipoDB.Text = "TipoDB"
        '
        'txtTipoDB
        '
        Me.txtTipoDB.Location = New System.Drawing.Point(316, 47)
        Me.txtTipoDB.Name = "txtTipoDB"
        Me.txtTipoDB.Size = New System.Drawing.Size(620, 20)
        Me.txtTipoDB.TabIndex = 3
        '
        'lblCodiceCliente
        '
        Me.lblCodiceCliente.Location = New System.Drawing.Point(8, 76)
        Me.lblCodiceCliente.Name = "lblCodiceCliente"
        Me.lblCodiceCliente.Size = New System.Drawing.Size(300, 16)
        Me.lblCodiceCliente.TabIndex = 4
        Me.lblCodiceCliente.Text = "CodiceCliente"
        '
        'txtCodiceCliente
        '
        Me.txtCodiceCliente.Location = New System.Drawing.Point(316, 73)
        Me.txtCodiceCliente.Name = "txtCodiceCliente"
        Me.txtCodiceCliente.Size = New System.Drawing.Size(620, 20)
        Me.txtCodiceCliente.TabIndex = 5
        '
        'chkDefaultUser
        '
        Me.chkDefaultUser.Location = New System.Drawing.Point(8, 99)
        Me.chkDefaultUser.Name = "chkDefaultUser"
        Me.chkDefaultUser.Size = New System.Drawing.Size(928, 20)
        Me.chkDefaultUser.TabIndex = 6
        Me.chkDefaultUser.Text = "DefaultUser"
        Me.chkDefaultUser.UseVisualStyleBackColor = True
        '
        'chkAbilitaImportExport
        '
        Me.chkAbilitaImportExport.Location = New System.Drawing.Point(8, 125)
        Me.chkAbilitaImportExport.Name = "chkAbilitaImportExport"
        Me.chkAbilitaImportExport.Size = New System.Drawing.Size(928, 20)
        Me.chkAbilitaImportExport.TabIndex = 7
        Me.chkAbilitaImportExport.Text = "AbilitaImportExport"
        Me.chkAbilitaImportExport.UseVisualStyleBackColor = True
        '
        'lblFilesSRCPath
        '
        Me.lblFilesSRCPath.Location = New System.Drawing.Point(8, 154)
        Me.lblFilesSRCPath.Name = "lblFilesSRCPath"
        Me.lblFilesSRCPath.Size = New System.Drawing.Size(300, 16)
        Me.lblFilesSRCPath.TabIndex = 8
        Me.lblFilesSRCPath.Text = "FilesSRCPath"
        '
        'txtFilesSRCPath
        '
        Me.txtFilesSRCPath.Location = New System.Drawing.Point(316, 151)
        Me.txtFilesSRCPath.Name = "txtFilesSRCPath"
        Me.txtFilesSRCPath.Size = New System.Drawing.Size(620, 20)
        Me.txtFilesSRCPath.TabIndex = 9
        '
        'lblFilesDESTPath
        '
        Me.lblFilesDESTPath.Location = New System.Drawing.Point(8, 180)
        Me.lblFilesDESTPath.Name = "lblFilesDESTPath"
        Me.lblFilesDESTPath.Size = New System.Drawing.Size(300, 16)
        Me.lblFilesDESTPath.TabIndex = 10
        Me.lblFilesDESTPath.Text = "FilesDESTPath"
        '
        'txtFilesDESTPath
        '
        Me.txtFilesDESTPath.Location = New System.Drawing.Point(316, 177)
        Me.txtFilesDESTPath.Name = "txtFilesDESTPath"
        Me.txtFilesDESTPath.Size = New System.Drawing.Size(620, 20)
        Me.txtFilesDESTPath.TabIndex = 11
        '
        'lblFTPPath
        '
        Me.lblFTPPath.Location = New System.Drawing.Point(8, 206)
        Me.lblFTPPath.Name = "lblFTPPath"
        Me.lblFTPPath.Size = New System.Drawing.Size(300, 16)
        Me.lblFTPPath.TabIndex = 12
        Me.lblFTPPath.Text = "FTPPath"
        '
        'txtFTPPath
        '
        Me.txtFTPPath.Location = New System.Drawing.Point(316, 203)
        Me.txtFTPPath.Name = "txtFTPPath"
        Me.txtFTPPath.Size = New System.Drawing.Size(620, 20)
        Me.txtFTPPath.TabIndex = 13
        '
        'lblFTPPassword
        '
        Me.lblFTPPassword.Location = New System.Drawing.Point(8, 232)
        Me.lblFTPPassword.Name = "lblFTPPassword"
        Me.lblFTPPassword.Size = New System.Drawing.Size(300, 16)
        Me.lblFTPPassword.TabIndex = 14
        Me.lblFTPPassword.Text = "FTPPassword"
        '
        'txtFTPPassword
        '
        Me.txtFTPPassword.Location = New System.Drawing.Point(316, 229)
        Me.txtFTPPassword.Name = "txtFTPPassword"
        Me.txtFTPPassword.Size = New System.Drawing.Size(620, 20)
        Me.txtFTPPassword.TabIndex = 15
        '
        'chkAutoFTP
        '
        Me.chkAutoFTP.Location = New System.Drawing.Point(8, 255)
        Me.chkAutoFTP.Name = "chkAutoFTP"
        Me.chkAutoFTP.Size = New System.Drawing.Size(928, 20)
        Me.chkAutoFTP.TabIndex = 16
        Me.chkAutoFTP.Text = "AutoFTP"
        Me.chkAutoFTP.UseVisualStyleBackColor = True
        '
        'lblGiorniSyncCS
        '
        Me.lblGiorniSyncCS.Location = New System.Drawing.Point(8, 284)
        Me.lblGiorniSyncCS.Name = "lblGiorniSyncCS"
        Me.lblGiorniSyncCS.Size = New System.Drawing.Size(300, 16)
        Me.lblGiorniSyncCS.TabIndex = 17
        Me.lblGiorniSyncCS.Text = "GiorniSyncCS"
        '
        'txtGiorniSyncCS
        '
        Me.txtGiorniSyncCS.Location = New System.Drawing.Point(316, 281)
        Me.txtGiorniSyncCS.Name = "txtGiorniSyncCS"
        Me.txtGiorniSyncCS.Size = New System.Drawing.Size(620, 20)
        Me.txtGiorniSyncCS.TabIndex = 18
        '
        'chkCambioPrezzoSync
        '
        Me.chkCambioPrezzoSync.Location = New System.Drawing.Point(8, 307)
        Me.chkCambioPrezzoSync.Name = "chkCambioPrezzoSync"
        Me.chkCambioPrezzoSync.Size = New System.Drawing.Size(928, 20)
        Me.chkCambioPrezzoSync.TabIndex = 19
        Me.chkCambioPrezzoSync.Text = "CambioPrezzoSync"
        Me.chkCambioPrezzoSync.UseVisualStyleBackColor = True
        '
        'lblCambioPrezzoSync
        '
        Me.lblCambioPrezzoSync.Location = New System.Drawing.Point(8, 336)
        Me.lblCambioPrezzoSync.Name = "lblCambioPrezzoSync"
        Me.lblCambioPrezzoSync.Size = New System.Drawing.Size(300, 16)
        Me.lblCambioPrezzoSync.TabIndex = 20
        Me.lblCambioPrezzoSync.Text = "CambioPrezzoSync"
        '
        'cmbCambioPrezzoSync
        '
        Me.cmbCambioPrezzoSync.FormattingEnabled = True
        Me.cmbCambioPrezzoSync.Items.AddRange(New Object() {"Articolo.Prezzo"})
        Me.cmbCambioPrezzoSync.Location = New System.Drawing.Point(316, 333)
        Me.cmbCambioPrezzoSync.Name = "cmbCambioPrezzoSync"
        Me.cmbCambioPrezzoSync.Size = New System.Drawing.Size(620, 21)
        Me.cmbCambioPrezzoSync.TabIndex = 21
        '
        'chkEsportaSempreTuttaAnagraficaArticolo
        '
        Me.chkEsportaSempreTuttaAnagraficaArticolo.Location = New System.Drawing.Point(8, 360)
        Me.chkEsportaSempreTuttaAnagraficaArticolo.Name = "chkEsportaSempreTuttaAnagraficaArticolo"
        Me.chkEsportaSempreTuttaAnagraficaArticolo.Size = New System.Drawing.Size(928, 20)
        Me.chkEsportaSempreTuttaAnagraficaArticolo.TabIndex = 22
        Me.chkEsportaSempreTuttaAnagraficaArticolo.Text = "EsportaSempreTuttaAnagraficaArticolo"
        Me.chkEsportaSempreTuttaAnagraficaArticolo.UseVisualStyleBackColor = True
        '
        'chkPostElaboraClient
        '
        Me.chkPostElaboraClient.Location = New System.Drawing.Point(8, 386)
        Me.chkPostElaboraClient.Name = "chkPostElaboraClient"
        Me.chkPostElaboraClient.Size = New System.Drawing.Size(928, 20)
        Me.chkPostElaboraClient.TabIndex = 23
        Me.chkPostElaboraClient.Text = "PostElaboraClient"
        Me.chkPostElaboraClient.UseVisualStyleBackColor = True
        '
        'lblPostElaboraClientFile
        '
        Me.lblPostElaboraClientFile.Location = New System.Drawing.Point(8, 415)
        Me.lblPostElaboraClientFile.Name = "lblPostElaboraClientFile"
        Me.lblPostElaboraClientFile.Size = New System.Drawing.Size(300, 16)
        Me.lblPostElaboraClientFile.TabIndex = 24
        Me.lblPostElaboraClientFile.Text = "PostElaboraClientFile"
        '
        'txtPostElaboraClientFile
        '
        Me.txtPostElaboraClientFile.Location = New System.Drawing.Point(316, 412)
        Me.txtPostElaboraClientFile.Name = "txtPostElaboraClientFile"
        Me.txtPostElaboraClientFile.Size = New System.Drawing.Size(620, 20)
        Me.txtPostElaboraClientFile.TabIndex = 25
        '
        'UiGroupBox14
        '
        Me.UiGroupBox14.Controls.Add(Me.chkInterfacciaTouch)
        Me.UiGroupBox14.Controls.Add(Me.chkTouchAbilitato)
        Me.UiGroupBox14.Controls.Add(Me.lblProgrammaTastieraAVideo)
        Me.UiGroupBox14.Controls.Add(Me.txtProgrammaTastieraAVideo)
        Me.UiGroupBox14.Location = New System.Drawing.Point(8, 668)
        Me.UiGroupBox14.Name = "UiGroupBox14"
        Me.UiGroupBox14.Size = New System.Drawing.Size(944, 102)
        Me.UiGroupBox14.TabIndex = 2
        '
        'chkInterfacciaTouch
        '
        Me.chkInterfacciaTouch.Location = New System.Drawing.Point(8, 20)
        Me.chkInterfacciaTouch.Name = "chkInterfacciaTouch"
        Me.chkInterfacciaTouch.Size = New System.Drawing.Size(928, 20)
        Me.chkInterfacciaTouch.TabIndex = 0
        Me.chkInterfacciaTouch.Text = "InterfacciaTouch"
        Me.chkInterfacciaTouch.UseVisualStyleBackColor = True
        '
        'chkTouchAbilitato
        '
        Me.chkTouchAbilitato.Location = New System.Drawing.Point(8, 46)
        Me.chkTouchAbilitato.Name = "chkTouchAbilitato"
        Me.chkTouchAbilitato.Size = New System.Drawing.Size(928, 20)
        Me.chkTouchAbilitato.TabIndex = 1
        Me.chkTouchAbilitato.Text = "TouchAbilitato"
        Me.chkTouchAbilitato.UseVisualStyleBackColor = True
        '
        'lblProgrammaTastieraAVideo
        '
        Me.lblProgrammaTastieraAVideo.Location = New System.Drawing.Point(8, 75)
        Me.lblProgrammaTastieraAVideo.Name = "lblProgrammaTastieraAVideo"
        Me.lblProgrammaTastieraAVideo.Size = New System.Drawing.Size(300, 16)
        Me.lblProgrammaTastieraAVideo.TabIndex = 2
        Me.lblProgrammaTastieraAVideo.Text = "ProgrammaTastieraAVideo"
        '
        'txtProgrammaTastieraAVideo
        '
        Me.txtProgrammaTastieraAVideo.Location = New System.Drawing.Point(316, 72)
        Me.txtProgrammaTastieraAVideo.Name = "txtProgrammaTastieraAVideo"
        Me.txtProgrammaTastieraAVideo.Size = New System.Drawing.Size(620, 20)
        Me.txtProgrammaTastieraAVideo.TabIndex = 3
        '
        'lblColoreFinestre
        '
        Me.lblColoreFinestre.Location = New System.Drawing.Point(8, 779)
        Me.lblColoreFinestre.Name = "lblColoreFinestre"
        Me.lblColoreFinestre.Size = New System.Drawing.Size(300, 16)
        Me.lblColoreFinestre.TabIndex = 3
        Me.lblColoreFinestre.Text = "ColoreFinestre"
        '
        'cmbColoreFinestre
        '
        Me.cmbColoreFinestre.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        cmbColoreFinestre_Item1.Text = "Default"
        cmbColoreFinestre_Item1.Value = 0
        cmbColoreFinestre_Item2.Text = "Black"
        cmbColoreFinestre_Item2.Value = 1
        cmbColoreFinestre_Item3.Text = "Silver"
        cmbColoreFinestre_Item3.Value = 2
        Me.cmbColoreFinestre.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {cmbColoreFinestre_Item1, cmbColoreFinestre_Item2, cmbColoreFinestre_Item3})
        Me.cmbColoreFinestre.Location = New System.Drawing.Point(316, 776)
        Me.cmbColoreFinestre.Name = "cmbColoreFinestre"
        Me.cmbColoreFinestre.Size = New System.Drawing.Size(636, 21)
        Me.cmbColoreFinestre.TabIndex = 4
        '
        'chkVisualizzaTempi
        '
        Me.chkVisualizzaTempi.Location = New System.Drawing.Point(8, 803)
        Me.chkVisualizzaTempi.Name = "chkVisualizzaTempi"
        Me.chkVisualizzaTempi.Size = New System.Drawing.Size(944, 20)
        Me.chkVisualizzaTempi.TabIndex = 5
        Me.chkVisualizzaTempi.Text = "VisualizzaTempi"
        Me.chkVisualizzaTempi.UseVisualStyleBackColor = True
        '
        'lblPathLogo
        '
        Me.lblPathLogo.Location = New System.Drawing.Point(8, 832)
        Me.lblPathLogo.Name = "lblPathLogo"
        Me.lblPathLogo.Size = New System.Drawing.Size(300, 16)
        Me.lblPathLogo.TabIndex = 6
        Me.lblPathLogo.Text = "PathLogo"
        '
        'txtPathLogo
        '
        Me.txtPathLogo.Location = New System.Drawing.Point(316, 829)
        Me.txtPathLogo.Name = "txtPathLogo"
        Me.txtPathLogo.Size = New System.Drawing.Size(636, 20)
        Me.txtPathLogo.TabIndex = 7
        '
        'lblPrivacy
        '
        Me.lblPrivacy.Location = New System.Drawing.Point(8, 858)
        Me.lblPrivacy.Name = "lblPrivacy"
        Me.lblPrivacy.Size = New System.Drawing.Size(300, 16)
        Me.lblPrivacy.TabIndex = 8
        Me.lblPrivacy.Text = "Privacy"
        '
        'txtPrivacy
        '
        Me.txtPrivacy.Multiline = True
        Me.txtPrivacy.Location = New System.Drawing.Point(316, 855)
        Me.txtPrivacy.Name = "txtPrivacy"
        Me.txtPrivacy.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPrivacy.Size = New System.Drawing.Size(636, 60)
        Me.txtPrivacy.TabIndex = 9
        '
        'chkNascondiCostoSeClient
        '
        Me.chkNascondiCostoSeClient.Location = New System.Drawing.Point(8, 921)
        Me.chkNascondiCostoSeClient.Name = "chkNascondiCostoSeClient"
        Me.chkNascondiCostoSeClient.Size = New System.Drawing.Size(944, 20)
        Me.chkNascondiCostoSeClient.TabIndex = 10
        Me.chkNascondiCostoSeClient.Text = "NascondiCostoSeClient"
        Me.chkNascondiCostoSeClient.UseVisualStyleBackColor = True
        '
        'chkSogliaBloccoClient
        '
        Me.chkSogliaBloccoClient.Location = New System.Drawing.Point(8, 947)
        Me.chkSogliaBloccoClient.Name = "chkSogliaBloccoClient"
        Me.chkSogliaBloccoClient.Size = New System.Drawing.Size(944, 20)
        Me.chkSogliaBloccoClient.TabIndex = 11
        Me.chkSogliaBloccoClient.Text = "SogliaBloccoClient"
        Me.chkSogliaBloccoClient.UseVisualStyleBackColor = True
        '
        'chkModalitaLibri
        '
        Me.chkModalitaLibri.Location = New System.Drawing.Point(8, 973)
        Me.chkModalitaLibri.Name = "chkModalitaLibri"
        Me.chkModalitaLibri.Size = New System.Drawing.Size(944, 20)
        Me.chkModalitaLibri.TabIndex = 12
        Me.chkModalitaLibri.Text = "ModalitaLibri"
        Me.chkModalitaLibri.UseVisualStyleBackColor = True
        '
        'chkKitAbilita
        '
        Me.chkKitAbilita.Location = New System.Drawing.Point(8, 999)
        Me.chkKitAbilita.Name = "chkKitAbilita"
        Me.chkKitAbilita.Size = New System.Drawing.Size(944, 20)
        Me.chkKitAbilita.TabIndex = 13
        Me.chkKitAbilita.Text = "KitAbilita"
        Me.chkKitAbilita.UseVisualStyleBackColor = True
        '
        'chkBilanciaAttiva
        '
        Me.chkBilanciaAttiva.Location = New System.Drawing.Point(8, 1025)
        Me.chkBilanciaAttiva.Name = "chkBilanciaAttiva"
        Me.chkBilanciaAttiva.Size = New System.Drawing.Size(944, 20)
        Me.chkBilanciaAttiva.TabIndex = 14
        Me.chkBilanciaAttiva.Text = "BilanciaAttiva"
        Me.chkBilanciaAttiva.UseVisualStyleBackColor = True
        '
        'uiScontrini
        '
        Me.uiScontrini.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiScontrini.InnerContainer = Me.uiNegozi2Container
        Me.uiScontrini.Location = New System.Drawing.Point(0, 0)
        Me.uiScontrini.Name = "uiScontrini"
        Me.uiScontrini.Size = New System.Drawing.Size(1000, 627)
        Me.uiScontrini.TabIndex = 0
        Me.uiScontrini.Text = "Scontrini"
        '
        'uiNegozi2Container
        '
        Me.uiNegozi2Container.AutoScroll = True
        Me.uiNegozi2Container.Controls.Add(Me.UiGroupBox4)
        Me.uiNegozi2Container.Controls.Add(Me.UiTab3)
        Me.uiNegozi2Container.Location = New System.Drawing.Point(0, 0)
        Me.uiNegozi2Container.Name = "uiNegozi2Container"
        Me.uiNegozi2Container.Size = New System.Drawing.Size(1000, 627)
        Me.uiNegozi2Container.TabIndex = 0
        '
        'UiGroupBox4
        '
        Me.UiGroupBox4.Controls.Add(Me.lblTentativiLetturaBarcode)
        Me.UiGroupBox4.Controls.Add(Me.txtTentativiLetturaBarcode)
        Me.UiGroupBox4.Controls.Add(Me.lblGiorniRicercaResi)
        Me.UiGroupBox4.Controls.Add(Me.txtGiorniRicercaResi)
        Me.UiGroupBox4.Controls.Add(Me.lblScontoMassimo)
        Me.UiGroupBox4.Controls.Add(Me.txtScontoMassimo)
        Me.UiGroupBox4.Controls.Add(Me.chkAbilitaScontoSoloDaServer)
        Me.UiGroupBox4.Controls.Add(Me.lblMaxQtaRiga)
        Me.UiGroupBox4.Controls.Add(Me.txtMaxQtaRiga)
        Me.UiGroupBox4.Controls.Add(Me.lblMaxPrezzoRiga)
        Me.UiGroupBox4.Controls.Add(Me.txtMaxPrezzoRiga)
        Me.UiGroupBox4.Controls.Add(Me.lblScontriniImportoMassimo)
        Me.UiGroupBox4.Controls.Add(Me.txtScontriniImportoMassimo)
        Me.UiGroupBox4.Controls.Add(Me.chkScontriniControllaMarchio)
        Me.UiGroupBox4.Location = New System.Drawing.Point(8, 8)
        Me.UiGroupBox4.Name = "UiGroupBox4"
        Me.UiGroupBox4.Size = New System.Drawing.Size(944, 232)
        Me.UiGroupBox4.TabIndex = 0
        '
        'lblTentativiLetturaBarcode
        '
        Me.lblTentativiLetturaBarcode.Location = New System.Drawing.Point(8, 23)
        Me.lblTentativiLetturaBarcode.Name = "lblTentativiLetturaBarcode"
        Me.lblTentativiLetturaBarcode.Size = New System.Drawing.Size(300, 16)
        Me.lblTentativiLetturaBarcode.TabIndex = 0
        Me.lblTentativiLetturaBarcode.Text = "TentativiLetturaBarcode"
        '
        'txtTentativiLetturaBarcode
        '
        Me.txtTentativiLetturaBarcode.Location = New System.Drawing.Point(316, 20)
        Me.txtTentativiLetturaBarcode.Name = "txtTentativiLetturaBarcode"
        Me.txtTentativiLetturaBarcode.Size = New System.Drawing.Size(620, 20)
        Me.txtTentativiLetturaBarcode.TabIndex = 1
        '
        'lblGiorniRicercaResi
        '
        Me.lblGiorniRicercaResi.Location = New System.Drawing.Point(8, 49)
        Me.lblGiorniRicercaResi.Name = "lblGiorniRicercaResi"
        Me.lblGiorniRicercaResi.Size = New System.Drawing.Size(300, 16)
        Me.lblGiorniRicercaResi.TabIndex = 2
        Me.lblGiorniRicercaResi.Text = "GiorniRicercaResi"
        '
        'txtGiorniRicercaResi
        '
        Me.txtGiorniRicercaResi.Location = New System.Drawing.Point(316, 46)
        Me.txtGiorniRicercaResi.Name = "txtGiorniRicercaResi"
        Me.txtGiorniRicercaResi.Size = New System.Drawing.Size(620, 20)
        Me.txtGiorniRicercaResi.TabIndex = 3
        '
        'lblScontoMassimo
        '
        Me.lblScontoMassimo.Location = New System.Drawing.Point(8, 75)
        Me.lblScontoMassimo.Name = "lblScontoMassimo"
        Me.lblScontoMassimo.Size = New System.Drawing.Size(300, 16)
        Me.lblScontoMassimo.TabIndex = 4
        Me.lblScontoMassimo.Text = "ScontoMassimo"
        '
        'txtScontoMassimo
        '
        Me.txtScontoMassimo.Location = New System.Drawing.Point(316, 72)
        Me.txtScontoMassimo.Name = "txtScontoMassimo"
        Me.txtScontoMassimo.Size = New System.Drawing.Size(620, 20)
        Me.txtScontoMassimo.TabIndex = 5
        '
        'chkAbilitaScontoSoloDaServer
        '
        Me.chkAbilitaScontoSoloDaServer.Location = New System.Drawing.Point(8, 98)
        Me.chkAbilitaScontoSoloDaServer.Name = "chkAbilitaScontoSoloDaServer"
        Me.chkAbilitaScontoSoloDaServer.Size = New System.Drawing.Size(928, 20)
        Me.chkAbilitaScontoSoloDaServer.TabIndex = 6
        Me.chkAbilitaScontoSoloDaServer.Text = "AbilitaScontoSoloDaServer"
        Me.chkAbilitaScontoSoloDaServer.UseVisualStyleBackColor = True
        '
        'lblMaxQtaRiga
        '
        Me.lblMaxQtaRiga.Location = New System.Drawing.Point(8, 127)
        Me.lblMaxQtaRiga.Name = "lblMaxQtaRiga"
        Me.lblMaxQtaRiga.Size = New System.Drawing.Size(300, 16)
        Me.lblMaxQtaRiga.TabIndex = 7
        Me.lblMaxQtaRiga.Text = "MaxQtaRiga"
        '
        'txtMaxQtaRiga
        '
        Me.txtMaxQtaRiga.Location = New System.Drawing.Point(316, 124)
        Me.txtMaxQtaRiga.Name = "txtMaxQtaRiga"
        Me.txtMaxQtaRiga.Size = New System.Drawing.Size(620, 20)
        Me.txtMaxQtaRiga.TabIndex = 8
        '
        'lblMaxPrezzoRiga
        '
        Me.lblMaxPrezzoRiga.Location = New System.Drawing.Point(8, 153)
        Me.lblMaxPrezzoRiga.Name = "lblMaxPrezzoRiga"
        Me.lblMaxPrezzoRiga.Size = New System.Drawing.Size(300, 16)
        Me.lblMaxPrezzoRiga.TabIndex = 9
        Me.lblMaxPrezzoRiga.Text = "MaxPrezzoRiga"
        '
        'txtMaxPrezzoRiga
        '
        Me.txtMaxPrezzoRiga.Location = New System.Drawing.Point(316, 150)
        Me.txtMaxPrezzoRiga.Name = "txtMaxPrezzoRiga"
        Me.txtMaxPrezzoRiga.Size = New System.Drawing.Size(620, 20)
        Me.txtMaxPrezzoRiga.TabIndex = 10
        '
        'lblScontriniImportoMassimo
        '
        Me.lblScontriniImportoMassimo.Location = New System.Drawing.Point(8, 179)
        Me.lblScontriniImportoMassimo.Name = "lblScontriniImportoMassimo"
        Me.lblScontriniImportoMassimo.Size = New System.Drawing.Size(300, 16)
        Me.lblScontriniImportoMassimo.TabIndex = 11
        Me.lblScontriniImportoMassimo.Text = "ScontriniImportoMassimo"
        '
        'txtScontriniImportoMassimo
        '
        Me.txtScontriniImportoMassimo.Location = New System.Drawing.Point(316, 176)
        Me.txtScontriniImportoMassimo.Name = "txtScontriniImportoMassimo"
        Me.txtScontriniImportoMassimo.Size = New System.Drawing.Size(620, 20)
        Me.txtScontriniImportoMassimo.TabIndex = 12
        '
        'chkScontriniControllaMarchio
        '
        Me.chkScontriniControllaMarchio.Location = New System.Drawing.Point(8, 202)
        Me.chkScontriniControllaMarchio.Name = "chkScontriniControllaMarchio"
        Me.chkScontriniControllaMarchio.Size = New System.Drawing.Size(928, 20)
        Me.chkScontriniControllaMarchio.TabIndex = 13
        Me.chkScontriniControllaMarchio.Text = "ScontriniControllaMarchio"
        Me.chkScontriniControllaMarchio.UseVisualStyleBackColor = True
        '
        'UiTab3
        '
        Me.UiTab3.Location = New System.Drawing.Point(8, 246)
        Me.UiTab3.Name = "UiTab3"
        Me.UiTab3.Size = New System.Drawing.Size(944, 583)
        Me.UiTab3.TabIndex = 1
        Me.UiTab3.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.UiTabPage6, Me.UiTabPage7, Me.UiTabPage8})
        '
        'UiTabPage6
        '
        Me.UiTabPage6.Controls.Add(Me.chkChiediImporto)
        Me.UiTabPage6.Controls.Add(Me.chkSuddividiImporto)
        Me.UiTabPage6.Controls.Add(Me.chkChiediDatiPagamento)
        Me.UiTabPage6.Controls.Add(Me.chkPagamentoPOS)
        Me.UiTabPage6.Controls.Add(Me.chkPagamentoCARTA)
        Me.UiTabPage6.Controls.Add(Me.chkPagamentoASSEGNO)
        Me.UiTabPage6.Controls.Add(Me.chkPagamentoALTRO)
        Me.UiTabPage6.Controls.Add(Me.chkChiediOperatore)
        Me.UiTabPage6.Controls.Add(Me.chkGestioneOperatoreInRiga)
        Me.UiTabPage6.Controls.Add(Me.chkBeep)
        Me.UiTabPage6.Controls.Add(Me.chkBeepSuRichiestaPrezzo)
        Me.UiTabPage6.Controls.Add(Me.chkBeepSuRichiestaTagliaColore)
        Me.UiTabPage6.AutoScroll = True
        Me.UiTabPage6.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage6.Name = "UiTabPage6"
        Me.UiTabPage6.Size = New System.Drawing.Size(942, 561)
        Me.UiTabPage6.TabStop = True
        Me.UiTabPage6.Text = "TabPage6"
        '
        'chkChiediImporto
        '
        Me.chkChiediImporto.Location = New System.Drawing.Point(8, 8)
        Me.chkChiediImporto.Name = "chkChiediImporto"
        Me.chkChiediImporto.Size = New System.Drawing.Size(920, 20)
        Me.chkChiediImporto.TabIndex = 0
        Me.chkChiediImporto.Text = "ChiediImporto"
        Me.chkChiediImporto.UseVisualStyleBackColor = True
        '
        'chkSuddividiImporto
        '
        Me.chkSuddividiImporto.Location = New System.Drawing.Point(8, 34)
        Me.chkSuddividiImporto.Name = "chkSuddividiImporto"
        Me.chkSuddividiImporto.Size = New System.Drawing.Size(920, 20)
        Me.chkSuddividiImporto.TabIndex = 1
        Me.chkSuddividiImporto.Text = "SuddividiImporto"
        Me.chkSuddividiImporto.UseVisualStyleBackColor = True
        '
        'chkChiediDatiPagamento
        '
        Me.chkChiediDatiPagamento.Location = New System.Drawing.Point(8, 60)
        Me.chkChiediDatiPagamento.Name = "chkChiediDatiPagamento"
        Me.chkChiediDatiPagamento.Size = New System.Drawing.Size(920, 20)
        Me.chkChiediDatiPagamento.TabIndex = 2
        Me.chkChiediDatiPagamento.Text = "ChiediDatiPagamento"
        Me.chkChiediDatiPagamento.UseVisualStyleBackColor = True
        '
        'chkPagamentoPOS
        '
        Me.chkPagamentoPOS.Location = New System.Drawing.Point(8, 86)
        Me.chkPagamentoPOS.Name = "chkPagamentoPOS"
        Me.chkPagamentoPOS.Size = New System.Drawing.Size(920, 20)
        Me.chkPagamentoPOS.TabIndex = 3
        Me.chkPagamentoPOS.Text = "PagamentoPOS"
        Me.chkPagamentoPOS.UseVisualStyleBackColor = True
        '
        'chkPagamentoCARTA
        '
        Me.chkPagamentoCARTA.Location = New System.Drawing.Point(8, 112)
        Me.chkPagamentoCARTA.Name = "chkPagamentoCARTA"
        Me.chkPagamentoCARTA.Size = New System.Drawing.Size(920, 20)
        Me.chkPagamentoCARTA.TabIndex = 4
        Me.chkPagamentoCARTA.Text = "PagamentoCARTA"
        Me.chkPagamentoCARTA.UseVisualStyleBackColor = True
        '
        'chkPagamentoASSEGNO
        '
        Me.chkPagamentoASSEGNO.Location = New System.Drawing.Point(8, 138)
        Me.chkPagamentoASSEGNO.Name = "chkPagamentoASSEGNO"
        Me.chkPagamentoASSEGNO.Size = New System.Drawing.Size(920, 20)
        Me.chkPagamentoASSEGNO.TabIndex = 5
        Me.chkPagamentoASSEGNO.Text = "PagamentoASSEGNO"
        Me.chkPagamentoASSEGNO.UseVisualStyleBackColor = True
        '
        'chkPagamentoALTRO
        '
        Me.chkPagamentoALTRO.Location = New System.Drawing.Point(8, 164)
        Me.chkPagamentoALTRO.Name = "chkPagamentoALTRO"
        Me.chkPagamentoALTRO.Size = New System.Drawing.Size(920, 20)
        Me.chkPagamentoALTRO.TabIndex = 6
        Me.chkPagamentoALTRO.Text = "PagamentoALTRO"
        Me.chkPagamentoALTRO.UseVisualStyleBackColor = True
        '
        'chkChiediOperatore
        '
        Me.chkChiediOperatore.Location = New System.Drawing.Point(8, 190)
        Me.chkChiediOperatore.Name = "chkChiediOperatore"
        Me.chkChiediOperatore.Size = New System.Drawing.Size(920, 20)
        Me.chkChiediOperatore.TabIndex = 7
        Me.chkChiediOperatore.Text = "ChiediOperatore"
        Me.chkChiediOperatore.UseVisualStyleBackColor = True
        '
        'chkGestioneOperatoreInRiga
        '
        Me.chkGestioneOperatoreInRiga.Location = New System.Drawing.Point(8, 216)
        Me.chkGestioneOperatoreInRiga.Name = "chkGestioneOperatoreInRiga"
        Me.chkGestioneOperatoreInRiga.Size = New System.Drawing.Size(920, 20)
        Me.chkGestioneOperatoreInRiga.TabIndex = 8
        Me.chkGestioneOperatoreInRiga.Text = "GestioneOperatoreInRiga"
        Me.chkGestioneOperatoreInRiga.UseVisualStyleBackColor = True
        '
        'chkBeep
        '
        Me.chkBeep.Location = New System.Drawing.Point(8, 242)
        Me.chkBeep.Name = "chkBeep"
        Me.chkBeep.Size = New System.Drawing.Size(920, 20)
        Me.chkBeep.TabIndex = 9
        Me.chkBeep.Text = "Beep"
        Me.chkBeep.UseVisualStyleBackColor = True
        '
        'chkBeepSuRichiestaPrezzo
        '
        Me.chkBeepSuRichiestaPrezzo.Location = New System.Drawing.Point(8, 268)
        Me.chkBeepSuRichiestaPrezzo.Name = "chkBeepSuRichiestaPrezzo"
        Me.chkBeepSuRichiestaPrezzo.Size = New System.Drawing.Size(920, 20)
        Me.chkBeepSuRichiestaPrezzo.TabIndex = 10
        Me.chkBeepSuRichiestaPrezzo.Text = "BeepSuRichiestaPrezzo"
        Me.chkBeepSuRichiestaPrezzo.UseVisualStyleBackColor = True
        '
        'chkBeepSuRichiestaTagliaColore
        '
        Me.chkBeepSuRichiestaTagliaColore.Location = New System.Drawing.Point(8, 294)
        Me.chkBeepSuRichiestaTagliaColore.Name = "chkBeepSuRichiestaTagliaColore"
        Me.chkBeepSuRichiestaTagliaColore.Size = New System.Drawing.Size(920, 20)
        Me.chkBeepSuRichiestaTagliaColore.TabIndex = 11
        Me.chkBeepSuRichiestaTagliaColore.Text = "BeepSuRichiestaTagliaColore"
        Me.chkBeepSuRichiestaTagliaColore.UseVisualStyleBackColor = True
        '
        'UiTabPage7
        '
        Me.UiTabPage7.Controls.Add(Me.chkEmettiScontrinoFiscale)
        Me.UiTabPage7.Controls.Add(Me.chkLeggiDatiDaCassa)
        Me.UiTabPage7.Controls.Add(Me.chkElaborazioneCassaSemplice)
        Me.UiTabPage7.Controls.Add(Me.chkEscludiPromo)
        Me.UiTabPage7.Controls.Add(Me.chkAbilitaPromoArticolo)
        Me.UiTabPage7.Controls.Add(Me.chkStampaBarcodeGrafici)
        Me.UiTabPage7.Controls.Add(Me.chkStampaScontrinoSupplementare)
        Me.UiTabPage7.Controls.Add(Me.chkMultiScontrini)
        Me.UiTabPage7.Controls.Add(Me.chkAttivaAutomaticamente2Scontrino)
        Me.UiTabPage7.Controls.Add(Me.chkPermettiDisabilitazioneStampaFiscale)
        Me.UiTabPage7.Controls.Add(Me.chkMostraStampaAnalisi)
        Me.UiTabPage7.Controls.Add(Me.chkStatisticheScontrino)
        Me.UiTabPage7.Controls.Add(Me.chkNuovoArticoloDaScontrino)
        Me.UiTabPage7.Controls.Add(Me.chkScegliElementiInScontrinoDiCortesia)
        Me.UiTabPage7.Controls.Add(Me.chkScegliSempreTuttiElementiInScontrinoDiCortesia)
        Me.UiTabPage7.Controls.Add(Me.chkStornaRigheDaScontrinoDiCortesia)
        Me.UiTabPage7.Controls.Add(Me.chkTentaDiInviareScontriniNonSpediti)
        Me.UiTabPage7.Controls.Add(Me.lblMinutiAttesaInvioScontriniNoninInviati)
        Me.UiTabPage7.Controls.Add(Me.cmbMinutiAttesaInvioScontriniNoninInviati)
        Me.UiTabPage7.Controls.Add(Me.chkUsaBarcodeScontrino)
        Me.UiTabPage7.Controls.Add(Me.lblPrefissoBarcodeScontrino)
        Me.UiTabPage7.Controls.Add(Me.txtPrefissoBarcodeScontrino)
        Me.UiTabPage7.Controls.Add(Me.chkControllaPrezzoResoRtConIDArticolo)
        Me.UiTabPage7.AutoScroll = True
        Me.UiTabPage7.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage7.Name = "UiTabPage7"
        Me.UiTabPage7.Size = New System.Drawing.Size(942, 561)
        Me.UiTabPage7.TabStop = True
        Me.UiTabPage7.Text = "TabPage7"
        '
        'chkEmettiScontrinoFiscale
        '
        Me.chkEmettiScontrinoFiscale.Location = New System.Drawing.Point(8, 8)
        Me.chkEmettiScontrinoFiscale.Name = "chkEmettiScontrinoFiscale"
        Me.chkEmettiScontrinoFiscale.Size = New System.Drawing.Size(920, 20)
        Me.chkEmettiScontrinoFiscale.TabIndex = 0
        Me.chkEmettiScontrinoFiscale.Text = "EmettiScontrinoFiscale"
        Me.chkEmettiScontrinoFiscale.UseVisualStyleBackColor = True
        '
        'chkLeggiDatiDaCassa
        '
        Me.chkLeggiDatiDaCassa.Location = New System.Drawing.Point(8, 34)
        Me.chkLeggiDatiDaCassa.Name = "chkLeggiDatiDaCassa"
        Me.chkLeggiDatiDaCassa.Size = New System.Drawing.Size(920, 20)
        Me.chkLeggiDatiDaCassa.TabIndex = 1
        Me.chkLeggiDatiDaCassa.Text = "LeggiDatiDaCassa"
        Me.chkLeggiDatiDaCassa.UseVisualStyleBackColor = True
        '
        'chkElaborazioneCassaSemplice
        '
        Me.chkElaborazioneCassaSemplice.Location = New System.Drawing.Point(8, 60)
        Me.chkElaborazioneCassaSemplice.Name = "chkElaborazioneCassaSemplice"
        Me.chkElaborazioneCassaSemplice.Size = New System.Drawing.Size(920, 20)
        Me.chkElaborazioneCassaSemplice.TabIndex = 2
        Me.chkElaborazioneCassaSemplice.Text = "ElaborazioneCassaSemplice"
        Me.chkElaborazioneCassaSemplice.UseVisualStyleBackColor = True
        '
        'chkEscludiPromo
        '
        Me.chkEscludiPromo.Location = New System.Drawing.Point(8, 86)
        Me.chkEscludiPromo.Name = "chkEscludiPromo"
        Me.chkEscludiPromo.Size = New System.Drawing.Size(920, 20)
        Me.chkEscludiPromo.TabIndex = 3
        Me.chkEscludiPromo.Text = "EscludiPromo"
        Me.chkEscludiPromo.UseVisualStyleBackColor = True
        '
        'chkAbilitaPromoArticolo
        '
        Me.chkAbilitaPromoArticolo.Location = New System.Drawing.Point(8, 112)
        Me.chkAbilitaPromoArticolo.Name = "chkAbilitaPromoArticolo"
        Me.chkAbilitaPromoArticolo.Size = New System.Drawing.Size(920, 20)
        Me.chkAbilitaPromoArticolo.TabIndex = 4
        Me.chkAbilitaPromoArticolo.Text = "AbilitaPromoArticolo"
        Me.chkAbilitaPromoArticolo.UseVisualStyleBackColor = True
        '
        'chkStampaBarcodeGrafici
        '
        Me.chkStampaBarcodeGrafici.Location = New System.Drawing.Point(8, 138)
        Me.chkStampaBarcodeGrafici.Name = "chkStampaBarcodeGrafici"
        Me.chkStampaBarcodeGrafici.Size = New System.Drawing.Size(920, 20)
        Me.chkStampaBarcodeGrafici.TabIndex = 5
        Me.chkStampaBarcodeGrafici.Text = "StampaBarcodeGrafici"
        Me.chkStampaBarcodeGrafici.UseVisualStyleBackColor = True
        '
        'chkStampaScontrinoSupplementare
        '
        Me.chkStampaScontrinoSupplementare.Location = New System.Drawing.Point(8, 164)
        Me.chkStampaScontrinoSupplementare.Name = "chkStampaScontrinoSupplementare"
        Me.chkStampaScontrinoSupplementare.Size = New System.Drawing.Size(920, 20)
        Me.chkStampaScontrinoSupplementare.TabIndex = 6
        Me.chkStampaScontrinoSupplementare.Text = "StampaScontrinoSupplementare"
        Me.chkStampaScontrinoSupplementare.UseVisualStyleBackColor = True
        '
        'chkMultiScontrini
        '
        Me.chkMultiScontrini.Location = New System.Drawing.Point(8, 190)
        Me.chkMultiScontrini.Name = "chkMultiScontrini"
        Me.chkMultiScontrini.Size = New System.Drawing.Size(920, 20)
        Me.chkMultiScontrini.TabIndex = 7
        Me.chkMultiScontrini.Text = "MultiScontrini"
        Me.chkMultiScontrini.UseVisualStyleBackColor = True
        '
        'chkAttivaAutomaticamente2Scontrino
        '
        Me.chkAttivaAutomaticamente2Scontrino.Location = New System.Drawing.Point(8, 216)
        Me.chkAttivaAutomaticamente2Scontrino.Name = "chkAttivaAutomaticamente2Scontrino"
        Me.chkAttivaAutomaticamente2Scontrino.Size = New System.Drawing.Size(920, 20)
        Me.chkAttivaAutomaticamente2Scontrino.TabIndex = 8
        Me.chkAttivaAutomaticamente2Scontrino.Text = "AttivaAutomaticamente2Scontrino"
        Me.chkAttivaAutomaticamente2Scontrino.UseVisualStyleBackColor = True
        '
        'chkPermettiDisabilitazioneStampaFiscale
        '
        Me.chkPermettiDisabilitazioneStampaFiscale.Location = New System.Drawing.Point(8, 242)
        Me.chkPermettiDisabilitazioneStampaFiscale.Name = "chkPermettiDisabilitazioneStampaFiscale"
        Me.chkPermettiDisabilitazioneStampaFiscale.Size = New System.Drawing.Size(920, 20)
        Me.chkPermettiDisabilitazioneStampaFiscale.TabIndex = 9
        Me.chkPermettiDisabilitazioneStampaFiscale.Text = "PermettiDisabilitazioneStampaFiscale"
        Me.chkPermettiDisabilitazioneStampaFiscale.UseVisualStyleBackColor = True
        '
        'chkMostraStampaAnalisi
        '
        Me.chkMostraStampaAnalisi.Location = New System.Drawing.Point(8, 268)
        Me.chkMostraStampaAnalisi.Name = "chkMostraStampaAnalisi"
        Me.chkMostraStampaAnalisi.Size = New System.Drawing.Size(920, 20)
        Me.chkMostraStampaAnalisi.TabIndex = 10
        Me.chkMostraStampaAnalisi.Text = "MostraStampaAnalisi"
        Me.chkMostraStampaAnalisi.UseVisualStyleBackColor = True
        '
        'chkStatisticheScontrino
        '
        Me.chkStatisticheScontrino.Location = New System.Drawing.Point(8, 294)
        Me.chkStatisticheScontrino.Name = "chkStatisticheScontrino"
        Me.chkStatisticheScontrino.Size = New System.Drawing.Size(920, 20)
        Me.chkStatisticheScontrino.TabIndex = 11
        Me.chkStatisticheScontrino.Text = "StatisticheScontrino"
        Me.chkStatisticheScontrino.UseVisualStyleBackColor = True
        '
        'chkNuovoArticoloDaScontrino
        '
        Me.chkNuovoArticoloDaScontrino.Location = New System.Drawing.Point(8, 320)
        Me.chkNuovoArticoloDaScontrino.Name = "chkNuovoArticoloDaScontrino"
        Me.chkNuovoArticoloDaScontrino.Size = New System.Drawing.Size(920, 20)
        Me.chkNuovoArticoloDaScontrino.TabIndex = 12
        Me.chkNuovoArticoloDaScontrino.Text = "NuovoArticoloDaScontrino"
        Me.chkNuovoArticoloDaScontrino.UseVisualStyleBackColor = True
        '
        'chkScegliElementiInScontrinoDiCortesia
        '
        Me.chkScegliElementiInScontrinoDiCortesia.Location = New System.Drawing.Point(8, 346)
        Me.chkScegliElementiInScontrinoDiCortesia.Name = "chkScegliElementiInScontrinoDiCortesia"
        Me.chkScegliElementiInScontrinoDiCortesia.Size = New System.Drawing.Size(920, 20)
        Me.chkScegliElementiInScontrinoDiCortesia.TabIndex = 13
        Me.chkScegliElementiInScontrinoDiCortesia.Text = "ScegliElementiInScontrinoDiCortesia"
        Me.chkScegliElementiInScontrinoDiCortesia.UseVisualStyleBackColor = True
        '
        'chkScegliSempreTuttiElementiInScontrinoDiCortesia
        '
        Me.chkScegliSempreTuttiElementiInScontrinoDiCortesia.Location = New System.Drawing.Point(8, 372)
        Me.chkScegliSempreTuttiElementiInScontrinoDiCortesia.Name = "chkScegliSempreTuttiElementiInScontrinoDiCortesia"
        Me.chkScegliSempreTuttiElementiInScontrinoDiCortesia.Size = New System.Drawing.Size(920, 20)
        Me.chkScegliSempreTuttiElementiInScontrinoDiCortesia.TabIndex = 14
        Me.chkScegliSempreTuttiElementiInScontrinoDiCortesia.Text = "ScegliSempreTuttiElementiInScontrinoDiCortesia"
        Me.chkScegliSempreTuttiElementiInScontrinoDiCortesia.UseVisualStyleBackColor = True
        '
        'chkStornaRigheDaScontrinoDiCortesia
        '
        Me.chkStornaRigheDaScontrinoDiCortesia.Location = New System.Drawing.Point(8, 398)
        Me.chkStornaRigheDaScontrinoDiCortesia.Name = "chkStornaRigheDaScontrinoDiCortesia"
        Me.chkStornaRigheDaScontrinoDiCortesia.Size = New System.Drawing.Size(920, 20)
        Me.chkStornaRigheDaScontrinoDiCortesia.TabIndex = 15
        Me.chkStornaRigheDaScontrinoDiCortesia.Text = "StornaRigheDaScontrinoDiCortesia"
        Me.chkStornaRigheDaScontrinoDiCortesia.UseVisualStyleBackColor = True
        '
        'chkTentaDiInviareScontriniNonSpediti
        '
        Me.chkTentaDiInviareScontriniNonSpediti.Location = New System.Drawing.Point(8, 424)
        Me.chkTentaDiInviareScontriniNonSpediti.Name = "chkTentaDiInviareScontriniNonSpediti"
        Me.chkTentaDiInviareScontriniNonSpediti.Size = New System.Drawing.Size(920, 20)
        Me.chkTentaDiInviareScontriniNonSpediti.TabIndex = 16
        Me.chkTentaDiInviareScontriniNonSpediti.Text = "TentaDiInviareScontriniNonSpediti"
        Me.chkTentaDiInviareScontriniNonSpediti.UseVisualStyleBackColor = True
        '
        'lblMinutiAttesaInvioScontriniNoninInviati
        '
        Me.lblMinutiAttesaInvioScontriniNoninInviati.Location = New System.Drawing.Point(8, 453)
        Me.lblMinutiAttesaInvioScontriniNoninInviati.Name = "lblMinutiAttesaInvioScontriniNoninInviati"
        Me.lblMinutiAttesaInvioScontriniNoninInviati.Size = New System.Drawing.Size(300, 16)
        Me.lblMinutiAttesaInvioScontriniNoninInviati.TabIndex = 17
        Me.lblMinutiAttesaInvioScontriniNoninInviati.Text = "MinutiAttesaInvioScontriniNoninInviati"
        '
        'cmbMinutiAttesaInvioScontriniNoninInviati
        '
        Me.cmbMinutiAttesaInvioScontriniNoninInviati.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        cmbMinutiAttesaInvioScontriniNoninInviati_Item1.Text = "1"
        cmbMinutiAttesaInvioScontriniNoninInviati_Item1.Value = 1
        cmbMinutiAttesaInvioScontriniNoninInviati_Item2.Text = "2"
        cmbMinutiAttesaInvioScontriniNoninInviati_Item2.Value = 2
        cmbMinutiAttesaInvioScontriniNoninInviati_Item3.Text = "3"
        cmbMinutiAttesaInvioScontriniNoninInviati_Item3.Value = 3
        cmbMinutiAttesaInvioScontriniNoninInviati_Item4.Text = "5"
        cmbMinutiAttesaInvioScontriniNoninInviati_Item4.Value = 5
        cmbMinutiAttesaInvioScontriniNoninInviati_Item5.Text = "10"
        cmbMinutiAttesaInvioScontriniNoninInviati_Item5.Value = 10
        cmbMinutiAttesaInvioScontriniNoninInviati_Item6.Text = "15"
        cmbMinutiAttesaInvioScontriniNoninInviati_Item6.Value = 15
        cmbMinutiAttesaInvioScontriniNoninInviati_Item7.Text = "30"
        cmbMinutiAttesaInvioScontriniNoninInviati_Item7.Value = 30
        cmbMinutiAttesaInvioScontriniNoninInviati_Item8.Text = "60"
        cmbMinutiAttesaInvioScontriniNoninInviati_Item8.Value = 60
        Me.cmbMinutiAttesaInvioScontriniNoninInviati.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {cmbMinutiAttesaInvioScontriniNoninInviati_Item1, cmbMinutiAttesaInvioScontriniNoninInviati_Item2, cmbMinutiAttesaInvioScontriniNoninInviati_Item3, cmbMinutiAttesaInvioScontriniNoninInviati_Item4, cmbMinutiAttesaInvioScontriniNoninInviati_Item5, cmbMinutiAttesaInvioScontriniNoninInviati_Item6, cmbMinutiAttesaInvioScontriniNoninInviati_Item7, cmbMinutiAttesaInvioScontriniNoninInviati_Item8})
        Me.cmbMinutiAttesaInvioScontriniNoninInviati.Location = New System.Drawing.Point(316, 450)
        Me.cmbMinutiAttesaInvioScontriniNoninInviati.Name = "cmbMinutiAttesaInvioScontriniNoninInviati"
        Me.cmbMinutiAttesaInvioScontriniNoninInviati.Size = New System.Drawing.Size(612, 21)
        Me.cmbMinutiAttesaInvioScontriniNoninInviati.TabIndex = 18
        '
        'chkUsaBarcodeScontrino
        '
        Me.chkUsaBarcodeScontrino.Location = New System.Drawing.Point(8, 477)
        Me.chkUsaBarcodeScontrino.Name = "chkUsaBarcodeScontrino"
        Me.chkUsaBarcodeScontrino.Size = New System.Drawing.Size(920, 20)
        Me.chkUsaBarcodeScontrino.TabIndex = 19
        Me.chkUsaBarcodeScontrino.Text = "UsaBarcodeScontrino"
        Me.chkUsaBarcodeScontrino.UseVisualStyleBackColor = True
        '
        'lblPrefissoBarcodeScontrino
        '
        Me.lblPrefissoBarcodeScontrino.Location = New System.Drawing.Point(8, 506)
        Me.lblPrefissoBarcodeScontrino.Name = "lblPrefissoBarcodeScontrino"
        Me.lblPrefissoBarcodeScontrino.Size = New System.Drawing.Size(300, 16)
        Me.lblPrefissoBarcodeScontrino.TabIndex = 20
        Me.lblPrefissoBarcodeScontrino.Text = "PrefissoBarcodeScontrino"
        '
        'txtPrefissoBarcodeScontrino
        '
        Me.txtPrefissoBarcodeScontrino.Location = New System.Drawing.Point(316, 503)
        Me.txtPrefissoBarcodeScontrino.Name = "txtPrefissoBarcodeScontrino"
        Me.txtPrefissoBarcodeScontrino.Size = New System.Drawing.Size(612, 20)
        Me.txtPrefissoBarcodeScontrino.TabIndex = 21
        '
        'chkControllaPrezzoResoRtConIDArticolo
        '
        Me.chkControllaPrezzoResoRtConIDArticolo.Location = New System.Drawing.Point(8, 529)
        Me.chkControllaPrezzoResoRtConIDArticolo.Name = "chkControllaPrezzoResoRtConIDArticolo"
        Me.chkControllaPrezzoResoRtConIDArticolo.Size = New System.Drawing.Size(920, 20)
        Me.chkControllaPrezzoResoRtConIDArticolo.TabIndex = 22
        Me.chkControllaPrezzoResoRtConIDArticolo.Text = "ControllaPrezzoResoRtConIDArticolo"
        Me.chkControllaPrezzoResoRtConIDArticolo.UseVisualStyleBackColor = True
        '
        'UiTabPage8
        '
        Me.UiTabPage8.Controls.Add(Me.chkUsaServerWebSalvaDocumenti)
        Me.UiTabPage8.Controls.Add(Me.lblServerWebSalvaDocumenti)
        Me.UiTabPage8.Controls.Add(Me.txtServerWebSalvaDocumenti)
        Me.UiTabPage8.Controls.Add(Me.lblUsernameWebSalvaDocumenti)
        Me.UiTabPage8.Controls.Add(Me.txtUsernameWebSalvaDocumenti)
        Me.UiTabPage8.Controls.Add(Me.lblPasswordWebSalvaDocumenti)
        Me.UiTabPage8.Controls.Add(Me.txtPasswordWebSalvaDocumenti)
        Me.UiTabPage8.Controls.Add(Me.lblDominioWebSalvaDocumenti)
        Me.UiTabPage8.Controls.Add(Me.txtDominioWebSalvaDocumenti)
        Me.UiTabPage8.Controls.Add(Me.chkUsaServerWebGiacenze)
        Me.UiTabPage8.Controls.Add(Me.lblServerWebGiacenze)
        Me.UiTabPage8.Controls.Add(Me.txtServerWebGiacenze)
        Me.UiTabPage8.Controls.Add(Me.lblServerWebTimeoutAperturaSecondi)
        Me.UiTabPage8.Controls.Add(Me.txtServerWebTimeoutAperturaSecondi)
        Me.UiTabPage8.Controls.Add(Me.lblServerWebDimensioneMassimoperRisposta)
        Me.UiTabPage8.Controls.Add(Me.txtServerWebDimensioneMassimoperRisposta)
        Me.UiTabPage8.AutoScroll = True
        Me.UiTabPage8.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage8.Name = "UiTabPage8"
        Me.UiTabPage8.Size = New System.Drawing.Size(942, 561)
        Me.UiTabPage8.TabStop = True
        Me.UiTabPage8.Text = "TabPage8"
        '
        'chkUsaServerWebSalvaDocumenti
        '
        Me.chkUsaServerWebSalvaDocumenti.Location = New System.Drawing.Point(8, 8)
        Me.chkUsaServerWebSalvaDocumenti.Name = "chkUsaServerWebSalvaDocumenti"
        Me.chkUsaServerWebSalvaDocumenti.Size = New System.Drawing.Size(920, 20)
        Me.chkUsaServerWebSalvaDocumenti.TabIndex = 0
        Me.chkUsaServerWebSalvaDocumenti.Text = "UsaServerWebSalvaDocumenti"
        Me.chkUsaServerWebSalvaDocumenti.UseVisualStyleBackColor = True
        '
        'lblServerWebSalvaDocumenti
        '
        Me.lblServerWebSalvaDocumenti.Location = New System.Drawing.Point(8, 37)
        Me.lblServerWebSalvaDocumenti.Name = "lblServerWebSalvaDocumenti"
        Me.lblServerWebSalvaDocumenti.Size = New System.Drawing.Size(300, 16)
        Me.lblServerWebSalvaDocumenti.TabIndex = 1
        Me.lblServerWebSalvaDocumenti.Text = "ServerWebSalvaDocumenti"
        '
        'txtServerWebSalvaDocumenti
        '
        Me.txtServerWebSalvaDocumenti.Location = New System.Drawing.Point(316, 34)
        Me.txtServerWebSalvaDocumenti.Name = "txtServerWebSalvaDocumenti"
        Me.txtServerWebSalvaDocumenti.Size = New System.Drawing.Size(612, 20)
        Me.txtServerWebSalvaDocumenti.TabIndex = 2
        '
        'lblUsernameWebSalvaDocumenti
        '
        Me.lblUsernameWebSalvaDocumenti.Location = New System.Drawing.Point(8, 63)
        Me.lblUsernameWebSalvaDocumenti.Name = "lblUsernameWebSalvaDocumenti"
        Me.lblUsernameWebSalvaDocumenti.Size = New System.Drawing.Size(300, 16)
        Me.lblUsernameWebSalvaDocumenti.TabIndex = 3
        Me.lblUsernameWebSalvaDocumenti.Text = "UsernameWebSalvaDocumenti"
        '
        'txtUsernameWebSalvaDocumenti
        '
        Me.txtUsernameWebSalvaDocumenti.Location = New System.Drawing.Point(316, 60)
        Me.txtUsernameWebSalvaDocumenti.Name = "txtUsernameWebSalvaDocumenti"
        Me.txtUsernameWebSalvaDocumenti.Size = New System.Drawing.Size(612, 20)
        Me.txtUsernameWebSalvaDocumenti.TabIndex = 4
        '
        'lblPasswordWebSalvaDocumenti
        '
        Me.lblPasswordWebSalvaDocumenti.Location = New System.Drawing.Point(8, 89)
        Me.lblPasswordWebSalvaDocumenti.Name = "lblPasswordWebSalvaDocumenti"
        Me.lblPasswordWebSalvaDocumenti.Size = New System.Drawing.Size(300, 16)
        Me.lblPasswordWebSalvaDocumenti.TabIndex = 5
        Me.lblPasswordWebSalvaDocumenti.Text = "PasswordWebSalvaDocumenti"
        '
        'txtPasswordWebSalvaDocumenti
        '
        Me.txtPasswordWebSalvaDocumenti.Location = New System.Drawing.Point(316, 86)
        Me.txtPasswordWebSalvaDocumenti.Name = "txtPasswordWebSalvaDocumenti"
        Me.txtPasswordWebSalvaDocumenti.Size = New System.Drawing.Size(612, 20)
        Me.txtPasswordWebSalvaDocumenti.TabIndex = 6
        '
        'lblDominioWebSalvaDocumenti
        '
        Me.lblDominioWebSalvaDocumenti.Location = New System.Drawing.Point(8, 115)
        Me.lblDominioWebSalvaDocumenti.Name = "lblDominioWebSalvaDocumenti"
        Me.lblDominioWebSalvaDocumenti.Size = New System.Drawing.Size(300, 16)
        Me.lblDominioWebSalvaDocumenti.TabIndex = 7
        Me.lblDominioWebSalvaDocumenti.Text = "DominioWebSalvaDocumenti"
        '
        'txtDominioWebSalvaDocumenti
        '
        Me.txtDominioWebSalvaDocumenti.Location = New System.Drawing.Point(316, 112)
        Me.txtDominioWebSalvaDocumenti.Name = "txtDominioWebSalvaDocumenti"
        Me.txtDominioWebSalvaDocumenti.Size = New System.Drawing.Size(612, 20)
        Me.txtDominioWebSalvaDocumenti.TabIndex = 8
        '
        'chkUsaServerWebGiacenze
        '
        Me.chkUsaServerWebGiacenze.Location = New System.Drawing.Point(8, 138)
        Me.chkUsaServerWebGiacenze.Name = "chkUsaServerWebGiacenze"
        Me.chkUsaServerWebGiacenze.Size = New System.Drawing.Size(920, 20)
        Me.chkUsaServerWebGiacenze.TabIndex = 9
        Me.chkUsaServerWebGiacenze.Text = "UsaServerWebGiacenze"
        Me.chkUsaServerWebGiacenze.UseVisualStyleBackColor = True
        '
        'lblServerWebGiacenze
        '
        Me.lblServerWebGiacenze.Location = New System.Drawing.Point(8, 167)
        Me.lblServerWebGiacenze.Name = "lblServerWebGiacenze"
        Me.lblServerWebGiacenze.Size = New System.Drawing.Size(300, 16)
        Me.lblServerWebGiacenze.TabIndex = 10
        Me.lblServerWebGiacenze.Text = "ServerWebGiacenze"
        '
        'txtServerWebGiacenze
        '
        Me.txtServerWebGiacenze.Location = New System.Drawing.Point(316, 164)
        Me.txtServerWebGiacenze.Name = "txtServerWebGiacenze"
        Me.txtServerWebGiacenze.Size = New System.Drawing.Size(612, 20)
        Me.txtServerWebGiacenze.TabIndex = 11
        '
        'lblServerWebTimeoutAperturaSecondi
        '
        Me.lblServerWebTimeoutAperturaSecondi.Location = New System.Drawing.Point(8, 193)
        Me.lblServerWebTimeoutAperturaSecondi.Name = "lblServerWebTimeoutAperturaSecondi"
        Me.lblServerWebTimeoutAperturaSecondi.Size = New System.Drawing.Size(300, 16)
        Me.lblServerWebTimeoutAperturaSecondi.TabIndex = 12
        Me.lblServerWebTimeoutAperturaSecondi.Text = "ServerWebTimeoutAperturaSecondi"
        '
        'txtServerWebTimeoutAperturaSecondi
        '
        Me.txtServerWebTimeoutAperturaSecondi.Location = New System.Drawing.Point(316, 190)
        Me.txtServerWebTimeoutAperturaSecondi.Name = "txtServerWebTimeoutAperturaSecondi"
        Me.txtServerWebTimeoutAperturaSecondi.Size = New System.Drawing.Size(612, 20)
        Me.txtServerWebTimeoutAperturaSecondi.TabIndex = 13
        '
        'lblServerWebDimensioneMassimoperRisposta
        '
        Me.lblServerWebDimensioneMassimoperRisposta.Location = New System.Drawing.Point(8, 219)
        Me.lblServerWebDimensioneMassimoperRisposta.Name = "lblServerWebDimensioneMassimoperRisposta"
        Me.lblServerWebDimensioneMassimoperRisposta.Size = New System.Drawing.Size(300, 16)
        Me.lblServerWebDimensioneMassimoperRisposta.TabIndex = 14
        Me.lblServerWebDimensioneMassimoperRisposta.Text = "ServerWebDimensioneMassimoperRisposta"
        '
        'txtServerWebDimensioneMassimoperRisposta
        '
        Me.txtServerWebDimensioneMassimoperRisposta.Location = New System.Drawing.Point(316, 216)
        Me.txtServerWebDimensioneMassimoperRisposta.Name = "txtServerWebDimensioneMassimoperRisposta"
        Me.txtServerWebDimensioneMassimoperRisposta.Size = New System.Drawing.Size(612, 20)
        Me.txtServerWebDimensioneMassimoperRisposta.TabIndex = 15
        '
        'uiTools
        '
        Me.uiTools.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiTools.InnerContainer = Me.uiPanel0Container
        Me.uiTools.Location = New System.Drawing.Point(0, 0)
        Me.uiTools.Name = "uiTools"
        Me.uiTools.Size = New System.Drawing.Size(1000, 627)
        Me.uiTools.TabIndex = 0
        Me.uiTools.Text = "Tools"
        '
        'uiPanel0Container
        '
        Me.uiPanel0Container.AutoScroll = True
        Me.uiPanel0Container.Controls.Add(Me.UiFTPBackup)
        Me.uiPanel0Container.Controls.Add(Me.btnCaricaTblDesVar)
        Me.uiPanel0Container.Controls.Add(Me.cmdImportVecchioDB)
        Me.uiPanel0Container.Controls.Add(Me.UiGroupBox15)
        Me.uiPanel0Container.Location = New System.Drawing.Point(0, 0)
        Me.uiPanel0Container.Name = "uiPanel0Container"
        Me.uiPanel0Container.Size = New System.Drawing.Size(1000, 627)
        Me.uiPanel0Container.TabIndex = 0
        '
        'UiFTPBackup
        '
        Me.UiFTPBackup.Location = New System.Drawing.Point(8, 8)
        Me.UiFTPBackup.Name = "UiFTPBackup"
        Me.UiFTPBackup.Size = New System.Drawing.Size(200, 24)
        Me.UiFTPBackup.TabIndex = 0
        Me.UiFTPBackup.Text = "FTPBackup"
        '
        'btnCaricaTblDesVar
        '
        Me.btnCaricaTblDesVar.Location = New System.Drawing.Point(8, 38)
        Me.btnCaricaTblDesVar.Name = "btnCaricaTblDesVar"
        Me.btnCaricaTblDesVar.Size = New System.Drawing.Size(200, 24)
        Me.btnCaricaTblDesVar.TabIndex = 1
        Me.btnCaricaTblDesVar.Text = "CaricaTblDesVar"
        '
        'cmdImportVecchioDB
        '
        Me.cmdImportVecchioDB.Location = New System.Drawing.Point(8, 68)
        Me.cmdImportVecchioDB.Name = "cmdImportVecchioDB"
        Me.cmdImportVecchioDB.Size = New System.Drawing.Size(200, 24)
        Me.cmdImportVecchioDB.TabIndex = 2
        Me.cmdImportVecchioDB.Text = "ImportVecchioDB"
        '
        'UiGroupBox15
        '
        Me.UiGroupBox15.Controls.Add(Me.lblIDArticolo)
        Me.UiGroupBox15.Controls.Add(Me.txtIDArticolo)
        Me.UiGroupBox15.Controls.Add(Me.btnCMP)
        Me.UiGroupBox15.Location = New System.Drawing.Point(8, 98)
        Me.UiGroupBox15.Name = "UiGroupBox15"
        Me.UiGroupBox15.Size = New System.Drawing.Size(944, 50)
        Me.UiGroupBox15.TabIndex = 3
        '
        'lblIDArticolo
        '
        Me.lblIDArticolo.Location = New System.Drawing.Point(8, 23)
        Me.lblIDArticolo.Name = "lblIDArticolo"
        Me.lblIDArticolo.Size = New System.Drawing.Size(300, 16)
        Me.lblIDArticolo.TabIndex = 0
        Me.lblIDArticolo.Text = "IDArticolo"
        '
        'txtIDArticolo
        '
        Me.txtIDArticolo.Location = New System.Drawing.Point(316, 20)
        Me.txtIDArticolo.Name = "txtIDArticolo"
        Me.txtIDArticolo.Size = New System.Drawing.Size(512, 20)
        Me.txtIDArticolo.TabIndex = 1
        '
        'btnCMP
        '
        Me.btnCMP.Location = New System.Drawing.Point(836, 18)
        Me.btnCMP.Name = "btnCMP"
        Me.btnCMP.Size = New System.Drawing.Size(100, 24)
        Me.btnCMP.TabIndex = 2
        Me.btnCMP.Text = "CMP"
        '
        'uiCassa
        '
        Me.uiCassa.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiCassa.InnerContainer = Me.uiImpostazioniCassaContainer
        Me.uiCassa.Location = New System.Drawing.Point(0, 0)
        Me.uiCassa.Name = "uiCassa"
        Me.uiCassa.Size = New System.Drawing.Size(1000, 627)
        Me.uiCassa.TabIndex = 0
        Me.uiCassa.Text = "Cassa"
        '
        'uiImpostazioniCassaContainer
        '
        Me.uiImpostazioniCassaContainer.AutoScroll = True
        Me.uiImpostazioniCassaContainer.Controls.Add(Me.UiGroupBox6)
        Me.uiImpostazioniCassaContainer.Controls.Add(Me.UiGroupBox5)
        Me.uiImpostazioniCassaContainer.Controls.Add(Me.UiGroupBox7)
        Me.uiImpostazioniCassaContainer.Controls.Add(Me.UiGroupBox8)
        Me.uiImpostazioniCassaContainer.Controls.Add(Me.GroupBox2)
        Me.uiImpostazioniCassaContainer.Controls.Add(Me.UiTab5)
        Me.uiImpostazioniCassaContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiImpostazioniCassaContainer.Name = "uiImpostazioniCassaContainer"
        Me.uiImpostazioniCassaContainer.Size = New System.Drawing.Size(1000, 627)
        Me.uiImpostazioniCassaContainer.TabIndex = 0
        '
        'UiGroupBox6
        '
        Me.UiGroupBox6.Controls.Add(Me.lblCassa)
        Me.UiGroupBox6.Controls.Add(Me.cmbCassa)
        Me.UiGroupBox6.Controls.Add(Me.lblCOMPorta)
        Me.UiGroupBox6.Controls.Add(Me.txtCOMPorta)
        Me.UiGroupBox6.Controls.Add(Me.lblBaudRate)
        Me.UiGroupBox6.Controls.Add(Me.cmbBaudRate)
        Me.UiGroupBox6.Controls.Add(Me.lblParita)
        Me.UiGroupBox6.Controls.Add(Me.cmbParita)
        Me.UiGroupBox6.Controls.Add(Me.lblBitStop)
        Me.UiGroupBox6.Controls.Add(Me.cmbBitStop)
        Me.UiGroupBox6.Controls.Add(Me.lblDataBits)
        Me.UiGroupBox6.Controls.Add(Me.cmbDataBits)
        Me.UiGroupBox6.Controls.Add(Me.lblHandShake)
        Me.UiGroupBox6.Controls.Add(Me.cmbHandShake)
        Me.UiGroupBox6.Controls.Add(Me.lblCarattereSeparatore)
        Me.UiGroupBox6.Controls.Add(Me.cmbCarattereSeparatore)
        Me.UiGroupBox6.Controls.Add(Me.lblMillisecondiBuffer)
        Me.UiGroupBox6.Controls.Add(Me.txtMillisecondiBuffer)
        Me.UiGroupBox6.Controls.Add(Me.lblByteBuffer)
        Me.UiGroupBox6.Controls.Add(Me.txtByteBuffer)
        Me.UiGroupBox6.Controls.Add(Me.chkChiudiScontrino)
        Me.UiGroupBox6.Location = New System.Drawing.Point(8, 8)
        Me.UiGroupBox6.Name = "UiGroupBox6"
        Me.UiGroupBox6.Size = New System.Drawing.Size(944, 317)
        Me.UiGroupBox6.TabIndex = 0
        '
        'lblCassa
        '
        Me.lblCassa.Location = New System.Drawing.Point(8, 23)
        Me.lblCassa.Name = "lblCassa"
        Me.lblCassa.Size = New System.Drawing.Size(300, 16)
        Me.lblCassa.TabIndex = 0
        Me.lblCassa.Text = "Cassa"
        '
        'cmbCassa
        '
        Me.cmbCassa.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        cmbCassa_Item1.Text = "RCH2000"
        cmbCassa_Item1.Value = 0
        cmbCassa_Item2.Text = "GLOBE"
        cmbCassa_Item2.Value = 1
        cmbCassa_Item3.Text = "CUSTOMKUBE"
        cmbCassa_Item3.Value = 2
        cmbCassa_Item4.Text = "XONDA"
        cmbCassa_Item4.Value = 3
        cmbCassa_Item5.Text = "ONDA"
        cmbCassa_Item5.Value = 4
        cmbCassa_Item6.Text = "RS40"
        cmbCassa_Item6.Value = 5
        cmbCassa_Item7.Text = "MIZAR"
        cmbCassa_Item7.Value = 6
        cmbCassa_Item8.Text = "ELAOLIVETTI"
        cmbCassa_Item8.Value = 7
        cmbCassa_Item9.Text = "ELAMANAGER"
        cmbCassa_Item9.Value = 8
        cmbCassa_Item10.Text = "SWEDAMICROPOS"
        cmbCassa_Item10.Value = 9
        cmbCassa_Item11.Text = "MICROLECEDIPOS"
        cmbCassa_Item11.Value = 10
        cmbCassa_Item12.Text = "SAREMAXONXOFF"
        cmbCassa_Item12.Value = 11
        cmbCassa_Item13.Text = "EPSON_FP"
        cmbCassa_Item13.Value = 12
        cmbCassa_Item14.Text = "ALTRA"
        cmbCassa_Item14.Value = 13
        cmbCassa_Item15.Text = "WINECR_DITRON"
        cmbCassa_Item15.Value = 14
        cmbCassa_Item16.Text = "NIXDORF_SMARTCOMM"
        cmbCassa_Item16.Value = 15
        cmbCassa_Item17.Text = "FASY_VOLA"
        cmbCassa_Item17.Value = 16
        cmbCassa_Item18.Text = "SWING"
        cmbCassa_Item18.Value = 17
        cmbCassa_Item19.Text = "CUSTOM"
        cmbCassa_Item19.Value = 18
        cmbCassa_Item20.Text = "OPOS"
        cmbCassa_Item20.Value = 19
        cmbCassa_Item21.Text = "XONXOFF"
        cmbCassa_Item21.Value = 20
        cmbCassa_Item22.Text = "EDIT"
        cmbCassa_Item22.Value = 21
        cmbCassa_Item23.Text = "SERIALE_XONXOFF"
        cmbCassa_Item23.Value = 22
        Me.cmbCassa.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {cmbCassa_Item1, cmbCassa_Item2, cmbCassa_Item3, cmbCassa_Item4, cmbCassa_Item5, cmbCassa_Item6, cmbCassa_Item7, cmbCassa_Item8, cmbCassa_Item9, cmbCassa_Item10, cmbCassa_Item11, cmbCassa_Item12, cmbCassa_Item13, cmbCassa_Item14, cmbCassa_Item15, cmbCassa_Item16, cmbCassa_Item17, cmbCassa_Item18, cmbCassa_Item19, cmbCassa_Item20, cmbCassa_Item21, cmbCassa_Item22, cmbCassa_Item23})
        Me.cmbCassa.Location = New System.Drawing.Point(316, 20)
        Me.cmbCassa.Name = "cmbCassa"
        Me.cmbCassa.Size = New System.Drawing.Size(620, 21)
        Me.cmbCassa.TabIndex = 1
        '
        'lblCOMPorta
        '
        Me.lblCOMPorta.Location = New System.Drawing.Point(8, 50)
        Me.lblCOMPorta.Name = "lblCOMPorta"
        Me.lblCOMPorta.Size = New System.Drawing.Size(300, 16)
        Me.lblCOMPorta.TabIndex = 2
        Me.lblCOMPorta.Text = "COMPorta"
        '
        'txtCOMPorta
        '
        Me.txtCOMPorta.Location = New System.Drawing.Point(316, 47)
        Me.txtCOMPorta.Name = "txtCOMPorta"
        Me.txtCOMPorta.Size = New System.Drawing.Size(620, 20)
        Me.txtCOMPorta.TabIndex = 3
        '
        'lblBaudRate
        '
        Me.lblBaudRate.Location = New System.Drawing.Point(8, 76)
        Me.lblBaudRate.Name = "lblBaudRate"
        Me.lblBaudRate.Size = New System.Drawing.Size(300, 16)
        Me.lblBaudRate.TabIndex = 4
        Me.lblBaudRate.Text = "BaudRate"
        '
        'cmbBaudRate
        '
        Me.cmbBaudRate.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        cmbBaudRate_Item1.Text = "1200"
        cmbBaudRate_Item1.Value = 1200
        cmbBaudRate_Item2.Text = "2400"
        cmbBaudRate_Item2.Value = 2400
        cmbBaudRate_Item3.Text = "4800"
        cmbBaudRate_Item3.Value = 4800
        cmbBaudRate_Item4.Text = "9600"
        cmbBaudRate_Item4.Value = 9600
        cmbBaudRate_Item5.Text = "19200"
        cmbBaudRate_Item5.Value = 19200
        cmbBaudRate_Item6.Text = "38400"
        cmbBaudRate_Item6.Value = 38400
        cmbBaudRate_Item7.Text = "57600"
        cmbBaudRate_Item7.Value = 57600
        cmbBaudRate_Item8.Text = "115200"
        cmbBaudRate_Item8.Value = 115200
        Me.cmbBaudRate.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {cmbBaudRate_Item1, cmbBaudRate_Item2, cmbBaudRate_Item3, cmbBaudRate_Item4, cmbBaudRate_Item5, cmbBaudRate_Item6, cmbBaudRate_Item7, cmbBaudRate_Item8})
        Me.cmbBaudRate.Location = New System.Drawing.Point(316, 73)
        Me.cmbBaudRate.Name = "cmbBaudRate"
        Me.cmbBaudRate.Size = New System.Drawing.Size(620, 21)
        Me.cmbBaudRate.TabIndex = 5
        '
        'lblParita
        '
        Me.lblParita.Location = New System.Drawing.Point(8, 103)
        Me.lblParita.Name = "lblParita"
        Me.lblParita.Size = New System.Drawing.Size(300, 16)
        Me.lblParita.TabIndex = 6
        Me.lblParita.Text = "Parita"
        '
        'cmbParita
        '
        Me.cmbParita.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        cmbParita_Item1.Text = "Even"
        cmbParita_Item1.Value = 0
        cmbParita_Item2.Text = "Odd"
        cmbParita_Item2.Value = 1
        cmbParita_Item3.Text = "None"
        cmbParita_Item3.Value = 2
        Me.cmbParita.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {cmbParita_Item1, cmbParita_Item2, cmbParita_Item3})
        Me.cmbParita.Location = New System.Drawing.Point(316, 100)
        Me.cmbParita.Name = "cmbParita"
        Me.cmbParita.Size = New System.Drawing.Size(620, 21)
        Me.cmbParita.TabIndex = 7
        '
        'lblBitStop
        '
        Me.lblBitStop.Location = New System.Drawing.Point(8, 130)
        Me.lblBitStop.Name = "lblBitStop"
        Me.lblBitStop.Size = New System.Drawing.Size(300, 16)
        Me.lblBitStop.TabIndex = 8
        Me.lblBitStop.Text = "BitStop"
        '
        'cmbBitStop
        '
        Me.cmbBitStop.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        cmbBitStop_Item1.Text = "One"
        cmbBitStop_Item1.Value = 0
        cmbBitStop_Item2.Text = "OnePointFive"
        cmbBitStop_Item2.Value = 1
        cmbBitStop_Item3.Text = "Two"
        cmbBitStop_Item3.Value = 2
        Me.cmbBitStop.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {cmbBitStop_Item1, cmbBitStop_Item2, cmbBitStop_Item3})
        Me.cmbBitStop.Location = New System.Drawing.Point(316, 127)
        Me.cmbBitStop.Name = "cmbBitStop"
        Me.cmbBitStop.Size = New System.Drawing.Size(620, 21)
        Me.cmbBitStop.TabIndex = 9
        '
        'lblDataBits
        '
        Me.lblDataBits.Location = New System.Drawing.Point(8, 157)
        Me.lblDataBits.Name = "lblDataBits"
        Me.lblDataBits.Size = New System.Drawing.Size(300, 16)
        Me.lblDataBits.TabIndex = 10
        Me.lblDataBits.Text = "DataBits"
        '
        'cmbDataBits
        '
        Me.cmbDataBits.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        cmbDataBits_Item1.Text = "5"
        cmbDataBits_Item1.Value = 5
        cmbDataBits_Item2.Text = "6"
        cmbDataBits_Item2.Value = 6
        cmbDataBits_Item3.Text = "7"
        cmbDataBits_Item3.Value = 7
        cmbDataBits_Item4.Text = "8"
        cmbDataBits_Item4.Value = 8
        Me.cmbDataBits.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {cmbDataBits_Item1, cmbDataBits_Item2, cmbDataBits_Item3, cmbDataBits_Item4})
        Me.cmbDataBits.Location = New System.Drawing.Point(316, 154)
        Me.cmbDataBits.Name = "cmbDataBits"
        Me.cmbDataBits.Size = New System.Drawing.Size(620, 21)
        Me.cmbDataBits.TabIndex = 11
        '
        'lblHandShake
        '
        Me.lblHandShake.Location = New System.Drawing.Point(8, 184)
        Me.lblHandShake.Name = "lblHandShake"
        Me.lblHandShake.Size = New System.Drawing.Size(300, 16)
        Me.lblHandShake.TabIndex = 12
        Me.lblHandShake.Text = "HandShake"
        '
        'cmbHandShake
        '
        Me.cmbHandShake.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        cmbHandShake_Item1.Text = "None"
        cmbHandShake_Item1.Value = 0
        cmbHandShake_Item2.Text = "XOnXOff"
        cmbHandShake_Item2.Value = 1
        Me.cmbHandShake.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {cmbHandShake_Item1, cmbHandShake_Item2})
        Me.cmbHandShake.Location = New System.Drawing.Point(316, 181)
        Me.cmbHandShake.Name = "cmbHandShake"
        Me.cmbHandShake.Size = New System.Drawing.Size(620, 21)
        Me.cmbHandShake.TabIndex = 13
        '
        'lblCarattereSeparatore
        '
        Me.lblCarattereSeparatore.Location = New System.Drawing.Point(8, 211)
        Me.lblCarattereSeparatore.Name = "lblCarattereSeparatore"
        Me.lblCarattereSeparatore.Size = New System.Drawing.Size(300, 16)
        Me.lblCarattereSeparatore.TabIndex = 14
        Me.lblCarattereSeparatore.Text = "CarattereSeparatore"
        '
        'cmbCarattereSeparatore
        '
        Me.cmbCarattereSeparatore.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        cmbCarattereSeparatore_Item1.Text = "0"
        cmbCarattereSeparatore_Item1.Value = 0
        cmbCarattereSeparatore_Item2.Text = "1"
        cmbCarattereSeparatore_Item2.Value = 1
        cmbCarattereSeparatore_Item3.Text = "2"
        cmbCarattereSeparatore_Item3.Value = 2
        cmbCarattereSeparatore_Item4.Text = "3"
        cmbCarattereSeparatore_Item4.Value = 3
        cmbCarattereSeparatore_Item5.Text = "4"
        cmbCarattereSeparatore_Item5.Value = 4
        cmbCarattereSeparatore_Item6.Text = "5"
        cmbCarattereSeparatore_Item6.Value = 5
        cmbCarattereSeparatore_Item7.Text = "6"
        cmbCarattereSeparatore_Item7.Value = 6
        cmbCarattereSeparatore_Item8.Text = "7"
        cmbCarattereSeparatore_Item8.Value = 7
        cmbCarattereSeparatore_Item9.Text = "8"
        cmbCarattereSeparatore_Item9.Value = 8
        cmbCarattereSeparatore_Item10.Text = "9"
        cmbCarattereSeparatore_Item10.Value = 9
        Me.cmbCarattereSeparatore.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {cmbCarattereSeparatore_Item1, cmbCarattereSeparatore_Item2, cmbCarattereSeparatore_Item3, cmbCarattereSeparatore_Item4, cmbCarattereSeparatore_Item5, cmbCarattereSeparatore_Item6, cmbCarattereSeparatore_Item7, cmbCarattereSeparatore_Item8, cmbCarattereSeparatore_Item9, cmbCarattereSeparatore_Item10})
        Me.cmbCarattereSeparatore.Location = New System.Drawing.Point(316, 208)
        Me.cmbCarattereSeparatore.Name = "cmbCarattereSeparatore"
        Me.cmbCarattereSeparatore.Size = New System.Drawing.Size(620, 21)
        Me.cmbCarattereSeparatore.TabIndex = 15
        '
        'lblMillisecondiBuffer
        '
        Me.lblMillisecondiBuffer.Location = New System.Drawing.Point(8, 238)
        Me.lblMillisecondiBuffer.Name = "lblMillisecondiBuffer"
        Me.lblMillisecondiBuffer.Size = New System.Drawing.Size(300, 16)
        Me.lblMillisecondiBuffer.TabIndex = 16
        Me.lblMillisecondiBuffer.Text = "MillisecondiBuffer"
        '
        'txtMillisecondiBuffer
        '
        Me.txtMillisecondiBuffer.Location = New System.Drawing.Point(316, 235)
        Me.txtMillisecondiBuffer.Name = "txtMillisecondiBuffer"
        Me.txtMillisecondiBuffer.Size = New System.Drawing.Size(620, 20)
        Me.txtMillisecondiBuffer.TabIndex = 17
        '
        'lblByteBuffer
        '
        Me.lblByteBuffer.Location = New System.Drawing.Point(8, 264)
        Me.lblByteBuffer.Name = "lblByteBuffer"
        Me.lblByteBuffer.Size = New System.Drawing.Size(300, 16)
        Me.lblByteBuffer.TabIndex = 18
        Me.lblByteBuffer.Text = "ByteBuffer"
        '
        'txtByteBuffer
        '
        Me.txtByteBuffer.Location = New System.Drawing.Point(316, 261)
        Me.txtByteBuffer.Name = "txtByteBuffer"
        Me.txtByteBuffer.Size = New System.Drawing.Size(620, 20)
        Me.txtByteBuffer.TabIndex = 19
        '
        'chkChiudiScontrino
        '
        Me.chkChiudiScontrino.Location = New System.Drawing.Point(8, 287)
        Me.chkChiudiScontrino.Name = "chkChiudiScontrino"
        Me.chkChiudiScontrino.Size = New System.Drawing.Size(928, 20)
        Me.chkChiudiScontrino.TabIndex = 20
        Me.chkChiudiScontrino.Text = "ChiudiScontrino"
        Me.chkChiudiScontrino.UseVisualStyleBackColor = True
        '
        'UiGroupBox5
        '
        Me.UiGroupBox5.Controls.Add(Me.lblTimeoutConnessioneCassa)
        Me.UiGroupBox5.Controls.Add(Me.txtTimeoutConnessioneCassa)
        Me.UiGroupBox5.Controls.Add(Me.btnTestCassa)
        Me.UiGroupBox5.Controls.Add(Me.chkCassaCollegataInLan)
        Me.UiGroupBox5.Controls.Add(Me.lblCassaIP)
        Me.UiGroupBox5.Controls.Add(Me.txtCassaIP)
        Me.UiGroupBox5.Controls.Add(Me.lblCassaIPPorta)
        Me.UiGroupBox5.Controls.Add(Me.txtCassaIPPorta)
        Me.UiGroupBox5.Controls.Add(Me.chkVisualizzaOperazioniCassa)
        Me.UiGroupBox5.Controls.Add(Me.chkCassaInvioSenzaControllo)
        Me.UiGroupBox5.Controls.Add(Me.chkMessaggiDebugCassa)
        Me.UiGroupBox5.Controls.Add(Me.chkControllaTotaleCassa)
        Me.UiGroupBox5.Controls.Add(Me.chkApriCassetto)
        Me.UiGroupBox5.Controls.Add(Me.chkCassaModalitaRT)
        Me.UiGroupBox5.Controls.Add(Me.lblMatricolaCassa)
        Me.UiGroupBox5.Controls.Add(Me.txtMatricolaCassa)
        Me.UiGroupBox5.Controls.Add(Me.lblCassaNomeFileScontrino)
        Me.UiGroupBox5.Controls.Add(Me.txtCassaNomeFileScontrino)
        Me.UiGroupBox5.Controls.Add(Me.lblEseguibileCassa)
        Me.UiGroupBox5.Controls.Add(Me.txtEseguibileCassa)
        Me.UiGroupBox5.Controls.Add(Me.cmdSelezionaEseguibile)
        Me.UiGroupBox5.Controls.Add(Me.lblCartellaCassaIn)
        Me.UiGroupBox5.Controls.Add(Me.txtCartellaInput)
        Me.UiGroupBox5.Controls.Add(Me.cmdCartellaInput)
        Me.UiGroupBox5.Controls.Add(Me.lblCartellaCassaOutput)
        Me.UiGroupBox5.Controls.Add(Me.txtCartellaOutput)
        Me.UiGroupBox5.Controls.Add(Me.cmdCartellaOutput)
        Me.UiGroupBox5.Controls.Add(Me.lblOPOSNomeStampante)
        Me.UiGroupBox5.Controls.Add(Me.txtOPOSNomeStampante)
        Me.UiGroupBox5.Controls.Add(Me.lblCASSANumeroPagamentoContante)
        Me.UiGroupBox5.Controls.Add(Me.txtCASSANumeroPagamentoContante)
        Me.UiGroupBox5.Controls.Add(Me.lblCASSANumeroPagamentoElettronico)
        Me.UiGroupBox5.Controls.Add(Me.txtCASSANumeroPagamentoElettronico)
        Me.UiGroupBox5.Controls.Add(Me.lblCASSARepartoIva22)
        Me.UiGroupBox5.Controls.Add(Me.txtCASSARepartoIva22)
        Me.UiGroupBox5.Location = New System.Drawing.Point(8, 331)
        Me.UiGroupBox5.Name = "UiGroupBox5"
        Me.UiGroupBox5.Size = New System.Drawing.Size(944, 548)
        Me.UiGroupBox5.TabIndex = 1
        '
        'lblTimeoutConnessioneCassa
        '
        Me.lblTimeoutConnessioneCassa.Location = New System.Drawing.Point(8, 23)
        Me.lblTimeoutConnessioneCassa.Name = "lblTimeoutConnessioneCassa"
        Me.lblTimeoutConnessioneCassa.Size = New System.Drawing.Size(300, 16)
        Me.lblTimeoutConnessioneCassa.TabIndex = 0
        Me.lblTimeoutConnessioneCassa.Text = "TimeoutConnessioneCassa"
        '
        'txtTimeoutConnessioneCassa
        '
        Me.txtTimeoutConnessioneCassa.Location = New System.Drawing.Point(316, 20)
        Me.txtTimeoutConnessioneCassa.Name = "txtTimeoutConnessioneCassa"
        Me.txtTimeoutConnessioneCassa.Size = New System.Drawing.Size(620, 20)
        Me.txtTimeoutConnessioneCassa.TabIndex = 1
        '
        'btnTestCassa
        '
        Me.btnTestCassa.Location = New System.Drawing.Point(8, 46)
        Me.btnTestCassa.Name = "btnTestCassa"
        Me.btnTestCassa.Size = New System.Drawing.Size(200, 24)
        Me.btnTestCassa.TabIndex = 2
        Me.btnTestCassa.Text = "TestCassa"
        '
        'chkCassaCollegataInLan
        '
        Me.chkCassaCollegataInLan.Location = New System.Drawing.Point(8, 76)
        Me.chkCassaCollegataInLan.Name = "chkCassaCollegataInLan"
        Me.chkCassaCollegataInLan.Size = New System.Drawing.Size(928, 20)
        Me.chkCassaCollegataInLan.TabIndex = 3
        Me.chkCassaCollegataInLan.Text = "CassaCollegataInLan"
        Me.chkCassaCollegataInLan.UseVisualStyleBackColor = True
        '
        'lblCassaIP
        '
        Me.lblCassaIP.Location = New System.Drawing.Point(8, 105)
        Me.lblCassaIP.Name = "lblCassaIP"
        Me.lblCassaIP.Size = New System.Drawing.Size(300, 16)
        Me.lblCassaIP.TabIndex = 4
        Me.lblCassaIP.Text = "CassaIP"
        '
        'txtCassaIP
        '
        Me.txtCassaIP.Location = New System.Drawing.Point(316, 102)
        Me.txtCassaIP.Name = "txtCassaIP"
        Me.txtCassaIP.Size = New System.Drawing.Size(620, 20)
        Me.txtCassaIP.TabIndex = 5
        '
        'lblCassaIPPorta
        '
        Me.lblCassaIPPorta.Location = New System.Drawing.Point(8, 131)
        Me.lblCassaIPPorta.Name = "lblCassaIPPorta"
        Me.lblCassaIPPorta.Size = New System.Drawing.Size(300, 16)
        Me.lblCassaIPPorta.TabIndex = 6
        Me.lblCassaIPPorta.Text = "CassaIPPorta"
        '
        'txtCassaIPPorta
        '
        Me.txtCassaIPPorta.Location = New System.Drawing.Point(316, 128)
        Me.txtCassaIPPorta.Name = "txtCassaIPPorta"
        Me.txtCassaIPPorta.Size = New System.Drawing.Size(620, 20)
        Me.txtCassaIPPorta.TabIndex = 7
        '
        'chkVisualizzaOperazioniCassa
        '
        Me.chkVisualizzaOperazioniCassa.Location = New System.Drawing.Point(8, 154)
        Me.chkVisualizzaOperazioniCassa.Name = "chkVisualizzaOperazioniCassa"
        Me.chkVisualizzaOperazioniCassa.Size = New System.Drawing.Size(928, 20)
        Me.chkVisualizzaOperazioniCassa.TabIndex = 8
        Me.chkVisualizzaOperazioniCassa.Text = "VisualizzaOperazioniCassa"
        Me.chkVisualizzaOperazioniCassa.UseVisualStyleBackColor = True
        '
        'chkCassaInvioSenzaControllo
        '
        Me.chkCassaInvioSenzaControllo.Location = New System.Drawing.Point(8, 180)
        Me.chkCassaInvioSenzaControllo.Name = "chkCassaInvioSenzaControllo"
        Me.chkCassaInvioSenzaControllo.Size = New System.Drawing.Size(928, 20)
        Me.chkCassaInvioSenzaControllo.TabIndex = 9
        Me.chkCassaInvioSenzaControllo.Text = "CassaInvioSenzaControllo"
        Me.chkCassaInvioSenzaControllo.UseVisualStyleBackColor = True
        '
        'chkMessaggiDebugCassa
        '
        Me.chkMessaggiDebugCassa.Location = New System.Drawing.Point(8, 206)
        Me.chkMessaggiDebugCassa.Name = "chkMessaggiDebugCassa"
        Me.chkMessaggiDebugCassa.Size = New System.Drawing.Size(928, 20)
        Me.chkMessaggiDebugCassa.TabIndex = 10
        Me.chkMessaggiDebugCassa.Text = "MessaggiDebugCassa"
        Me.chkMessaggiDebugCassa.UseVisualStyleBackColor = True
        '
        'chkControllaTotaleCassa
        '
        Me.chkControllaTotaleCassa.Location = New System.Drawing.Point(8, 232)
        Me.chkControllaTotaleCassa.Name = "chkControllaTotaleCassa"
        Me.chkControllaTotaleCassa.Size = New System.Drawing.Size(928, 20)
        Me.chkControllaTotaleCassa.TabIndex = 11
        Me.chkControllaTotaleCassa.Text = "ControllaTotaleCassa"
        Me.chkControllaTotaleCassa.UseVisualStyleBackColor = True
        '
        'chkApriCassetto
        '
        Me.chkApriCassetto.Location = New System.Drawing.Point(8, 258)
        Me.chkApriCassetto.Name = "chkApriCassetto"
        Me.chkApriCassetto.Size = New System.Drawing.Size(928, 20)
        Me.chkApriCassetto.TabIndex = 12
        Me.chkApriCassetto.Text = "ApriCassetto"
        Me.chkApriCassetto.UseVisualStyleBackColor = True
        '
        'chkCassaModalitaRT
        '
        Me.chkCassaModalitaRT.Location = New System.Drawing.Point(8, 284)
        Me.chkCassaModalitaRT.Name = "chkCassaModalitaRT"
        Me.chkCassaModalitaRT.Size = New System.Drawing.Size(928, 20)
        Me.chkCassaModalitaRT.TabIndex = 13
        Me.chkCassaModalitaRT.Text = "CassaModalitaRT"
        Me.chkCassaModalitaRT.UseVisualStyleBackColor = True
        '
        'lblMatricolaCassa
        '
        Me.lblMatricolaCassa.Location = New System.Drawing.Point(8, 313)
        Me.lblMatricolaCassa.Name = "lblMatricolaCassa"
        Me.lblMatricolaCassa.Size = New System.Drawing.Size(300, 16)
        Me.lblMatricolaCassa.TabIndex = 14
        Me.lblMatricolaCassa.Text = "MatricolaCassa"
        '
        'txtMatricolaCassa
        '
        Me.txtMatricolaCassa.Location = New System.Drawing.Point(316, 310)
        Me.txtMatricolaCassa.Name = "txtMatricolaCassa"
        Me.txtMatricolaCassa.Size = New System.Drawing.Size(620, 20)
        Me.txtMatricolaCassa.TabIndex = 15
        '
        'lblCassaNomeFileScontrino
        '
        Me.lblCassaNomeFileScontrino.Location = New System.Drawing.Point(8, 339)
        Me.lblCassaNomeFileScontrino.Name = "lblCassaNomeFileScontrino"
        Me.lblCassaNomeFileScontrino.Size = New System.Drawing.Size(300, 16)
        Me.lblCassaNomeFileScontrino.TabIndex = 16
        Me.lblCassaNomeFileScontrino.Text = "CassaNomeFileScontrino"
        '
        'txtCassaNomeFileScontrino
        '
        Me.txtCassaNomeFileScontrino.Location = New System.Drawing.Point(316, 336)
        Me.txtCassaNomeFileScontrino.Name = "txtCassaNomeFileScontrino"
        Me.txtCassaNomeFileScontrino.Size = New System.Drawing.Size(620, 20)
        Me.txtCassaNomeFileScontrino.TabIndex = 17
        '
        'lblEseguibileCassa
        '
        Me.lblEseguibileCassa.Location = New System.Drawing.Point(8, 365)
        Me.lblEseguibileCassa.Name = "lblEseguibileCassa"
        Me.lblEseguibileCassa.Size = New System.Drawing.Size(300, 16)
        Me.lblEseguibileCassa.TabIndex = 18
        Me.lblEseguibileCassa.Text = "EseguibileCassa"
        '
        'txtEseguibileCassa
        '
        Me.txtEseguibileCassa.Location = New System.Drawing.Point(316, 362)
        Me.txtEseguibileCassa.Name = "txtEseguibileCassa"
        Me.txtEseguibileCassa.Size = New System.Drawing.Size(512, 20)
        Me.txtEseguibileCassa.TabIndex = 19
        '
        'cmdSelezionaEseguibile
        '
        Me.cmdSelezionaEseguibile.Location = New System.Drawing.Point(836, 360)
        Me.cmdSelezionaEseguibile.Name = "cmdSelezionaEseguibile"
        Me.cmdSelezionaEseguibile.Size = New System.Drawing.Size(100, 24)
        Me.cmdSelezionaEseguibile.TabIndex = 20
        Me.cmdSelezionaEseguibile.Text = "SelezionaEseguibile"
        '
        'lblCartellaCassaIn
        '
        Me.lblCartellaCassaIn.Location = New System.Drawing.Point(8, 391)
        Me.lblCartellaCassaIn.Name = "lblCartellaCassaIn"
        Me.lblCartellaCassaIn.Size = New System.Drawing.Size(300, 16)
        Me.lblCartellaCassaIn.TabIndex = 21
        Me.lblCartellaCassaIn.Text = "CartellaInput"
        '
        'txtCartellaInput
        '
        Me.txtCartellaInput.Location = New System.Drawing.Point(316, 388)
        Me.txtCartellaInput.Name = "txtCartellaInput"
        Me.txtCartellaInput.Size = New System.Drawing.Size(512, 20)
        Me.txtCartellaInput.TabIndex = 22
        '
        'cmdCartellaInput
        '
        Me.cmdCartellaInput.Location = New System.Drawing.Point(836, 386)
        Me.cmdCartellaInput.Name = "cmdCartellaInput"
        Me.cmdCartellaInput.Size = New System.Drawing.Size(100, 24)
        Me.cmdCartellaInput.TabIndex = 23
        Me.cmdCartellaInput.Text = "CartellaInput"
        '
        'lblCartellaCassaOutput
        '
        Me.lblCartellaCassaOutput.Location = New System.Drawing.Point(8, 417)
        Me.lblCartellaCassaOutput.Name = "lblCartellaCassaOutput"
        Me.lblCartellaCassaOutput.Size = New System.Drawing.Size(300, 16)
        Me.lblCartellaCassaOutput.TabIndex = 24
        Me.lblCartellaCassaOutput.Text = "CartellaOutput"
        '
        'txtCartellaOutput
        '
        Me.txtCartellaOutput.Location = New System.Drawing.Point(316, 414)
        Me.txtCartellaOutput.Name = "txtCartellaOutput"
        Me.txtCartellaOutput.Size = New System.Drawing.Size(512, 20)
        Me.txtCartellaOutput.TabIndex = 25
        '
        'cmdCartellaOutput
        '
        Me.cmdCartellaOutput.Location = New System.Drawing.Point(836, 412)
        Me.cmdCartellaOutput.Name = "cmdCartellaOutput"
        Me.cmdCartellaOutput.Size = New System.Drawing.Size(100, 24)
        Me.cmdCartellaOutput.TabIndex = 26
        Me.cmdCartellaOutput.Text = "CartellaOutput"
        '
        'lblOPOSNomeStampante
        '
        Me.lblOPOSNomeStampante.Location = New System.Drawing.Point(8, 443)
        Me.lblOPOSNomeStampante.Name = "lblOPOSNomeStampante"
        Me.lblOPOSNomeStampante.Size = New System.Drawing.Size(300, 16)
        Me.lblOPOSNomeStampante.TabIndex = 27
        Me.lblOPOSNomeStampante.Text = "OPOSNomeStampante"
        '
        'txtOPOSNomeStampante
        '
        Me.txtOPOSNomeStampante.Location = New System.Drawing.Point(316, 440)
        Me.txtOPOSNomeStampante.Name = "txtOPOSNomeStampante"
        Me.txtOPOSNomeStampante.Size = New System.Drawing.Size(620, 20)
        Me.txtOPOSNomeStampante.TabIndex = 28
        '
        'lblCASSANumeroPagamentoContante
        '
        Me.lblCASSANumeroPagamentoContante.Location = New System.Drawing.Point(8, 469)
        Me.lblCASSANumeroPagamentoContante.Name = "lblCASSANumeroPagamentoContante"
        Me.lblCASSANumeroPagamentoContante.Size = New System.Drawing.Size(300, 16)
        Me.lblCASSANumeroPagamentoContante.TabIndex = 29
        Me.lblCASSANumeroPagamentoContante.Text = "CASSANumeroPagamentoContante"
        '
        'txtCASSANumeroPagamentoContante
        '
        Me.txtCASSANumeroPagamentoContante.Location = New System.Drawing.Point(316, 466)
        Me.txtCASSANumeroPagamentoContante.Name = "txtCASSANumeroPagamentoContante"
        Me.txtCASSANumeroPagamentoContante.Size = New System.Drawing.Size(620, 20)
        Me.txtCASSANumeroPagamentoContante.TabIndex = 30
        '
        'lblCASSANumeroPagamentoElettronico
        '
        Me.lblCASSANumeroPagamentoElettronico.Location = New System.Drawing.Point(8, 495)
        Me.lblCASSANumeroPagamentoElettronico.Name = "lblCASSANumeroPagamentoElettronico"
        Me.lblCASSANumeroPagamentoElettronico.Size = New System.Drawing.Size(300, 16)
        Me.lblCASSANumeroPagamentoElettronico.TabIndex = 31
        Me.lblCASSANumeroPagamentoElettronico.Text = "CASSANumeroPagamentoElettronico"
        '
        'txtCASSANumeroPagamentoElettronico
        '
        Me.txtCASSANumeroPagamentoElettronico.Location = New System.Drawing.Point(316, 492)
        Me.txtCASSANumeroPagamentoElettronico.Name = "txtCASSANumeroPagamentoElettronico"
        Me.txtCASSANumeroPagamentoElettronico.Size = New System.Drawing.Size(620, 20)
        Me.txtCASSANumeroPagamentoElettronico.TabIndex = 32
        '
        'lblCASSARepartoIva22
        '
        Me.lblCASSARepartoIva22.Location = New System.Drawing.Point(8, 521)
        Me.lblCASSARepartoIva22.Name = "lblCASSARepartoIva22"
        Me.lblCASSARepartoIva22.Size = New System.Drawing.Size(300, 16)
        Me.lblCASSARepartoIva22.TabIndex = 33
        Me.lblCASSARepartoIva22.Text = "CASSARepartoIva22"
        '
        'txtCASSARepartoIva22
        '
        Me.txtCASSARepartoIva22.Location = New System.Drawing.Point(316, 518)
        Me.txtCASSARepartoIva22.Name = "txtCASSARepartoIva22"
        Me.txtCASSARepartoIva22.Size = New System.Drawing.Size(620, 20)
        Me.txtCASSARepartoIva22.TabIndex = 34
        '
        'UiGroupBox7
        '
        Me.UiGroupBox7.Controls.Add(Me.UiButton1)
        Me.UiGroupBox7.Location = New System.Drawing.Point(8, 885)
        Me.UiGroupBox7.Name = "UiGroupBox7"
        Me.UiGroupBox7.Size = New System.Drawing.Size(944, 54)
        Me.UiGroupBox7.TabIndex = 2
        '
        'UiButton1
        '
        Me.UiButton1.Location = New System.Drawing.Point(8, 20)
        Me.UiButton1.Name = "UiButton1"
        Me.UiButton1.Size = New System.Drawing.Size(200, 24)
        Me.UiButton1.TabIndex = 0
        Me.UiButton1.Text = "Button1"
        '
        'UiGroupBox8
        '
        Me.UiGroupBox8.Controls.Add(Me.lblCodiceNegozio)
        Me.UiGroupBox8.Controls.Add(Me.txtCodiceNegozio)
        Me.UiGroupBox8.Controls.Add(Me.UiButton2)
        Me.UiGroupBox8.Location = New System.Drawing.Point(8, 945)
        Me.UiGroupBox8.Name = "UiGroupBox8"
        Me.UiGroupBox8.Size = New System.Drawing.Size(944, 80)
        Me.UiGroupBox8.TabIndex = 3
        '
        'lblCodiceNegozio
        '
        Me.lblCodiceNegozio.Location = New System.Drawing.Point(8, 23)
        Me.lblCodiceNegozio.Name = "lblCodiceNegozio"
        Me.lblCodiceNegozio.Size = New System.Drawing.Size(300, 16)
        Me.lblCodiceNegozio.TabIndex = 0
        Me.lblCodiceNegozio.Text = "CodiceNegozio"
        '
        'txtCodiceNegozio
        '
        Me.txtCodiceNegozio.Location = New System.Drawing.Point(316, 20)
        Me.txtCodiceNegozio.Name = "txtCodiceNegozio"
        Me.txtCodiceNegozio.Size = New System.Drawing.Size(620, 20)
        Me.txtCodiceNegozio.TabIndex = 1
        '
        'UiButton2
        '
        Me.UiButton2.Location = New System.Drawing.Point(8, 46)
        Me.UiButton2.Name = "UiButton2"
        Me.UiButton2.Size = New System.Drawing.Size(200, 24)
        Me.UiButton2.TabIndex = 2
        Me.UiButton2.Text = "Button2"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdApri)
        Me.GroupBox2.Controls.Add(Me.cmdChiudi)
        Me.GroupBox2.Controls.Add(Me.lblScrivi)
        Me.GroupBox2.Controls.Add(Me.txtScrivi)
        Me.GroupBox2.Controls.Add(Me.btnInviaSeriale)
        Me.GroupBox2.Controls.Add(Me.lblOutput)
        Me.GroupBox2.Controls.Add(Me.txtOutput)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 1031)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(944, 176)
        Me.GroupBox2.TabStop = False
        '
        'cmdApri
        '
        Me.cmdApri.Location = New System.Drawing.Point(8, 20)
        Me.cmdApri.Name = "cmdApri"
        Me.cmdApri.Size = New System.Drawing.Size(200, 24)
        Me.cmdApri.TabIndex = 0
        Me.cmdApri.Text = "Apri"
        '
        'cmdChiudi
        '
        Me.cmdChiudi.Location = New System.Drawing.Point(8, 50)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(200, 24)
        Me.cmdChiudi.TabIndex = 1
        Me.cmdChiudi.Text = "Chiudi"
        '
        'lblScrivi
        '
        Me.lblScrivi.Location = New System.Drawing.Point(8, 83)
        Me.lblScrivi.Name = "lblScrivi"
        Me.lblScrivi.Size = New System.Drawing.Size(300, 16)
        Me.lblScrivi.TabIndex = 2
        Me.lblScrivi.Text = "Scrivi"
        '
        'txtScrivi
        '
        Me.txtScrivi.Location = New System.Drawing.Point(316, 80)
        Me.txtScrivi.Name = "txtScrivi"
        Me.txtScrivi.Size = New System.Drawing.Size(512, 20)
        Me.txtScrivi.TabIndex = 3
        '
        'btnInviaSeriale
        '
        Me.btnInviaSeriale.Location = New System.Drawing.Point(836, 78)
        Me.btnInviaSeriale.Name = "btnInviaSeriale"
        Me.btnInviaSeriale.Size = New System.Drawing.Size(100, 24)
        Me.btnInviaSeriale.TabIndex = 4
        Me.btnInviaSeriale.Text = "InviaSeriale"
        '
        'lblOutput
        '
        Me.lblOutput.Location = New System.Drawing.Point(8, 109)
        Me.lblOutput.Name = "lblOutput"
        Me.lblOutput.Size = New System.Drawing.Size(300, 16)
        Me.lblOutput.TabIndex = 5
        Me.lblOutput.Text = "Output"
        '
        'txtOutput
        '
        Me.txtOutput.Multiline = True
        Me.txtOutput.Location = New System.Drawing.Point(316, 106)
        Me.txtOutput.Name = "txtOutput"
        Me.txtOutput.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtOutput.Size = New System.Drawing.Size(620, 60)
        Me.txtOutput.TabIndex = 6
        '
        'UiTab5
        '
        Me.UiTab5.Location = New System.Drawing.Point(8, 1213)
        Me.UiTab5.Name = "UiTab5"
        Me.UiTab5.Size = New System.Drawing.Size(944, 430)
        Me.UiTab5.TabIndex = 5
        Me.UiTab5.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.UiTabPage18, Me.UiTabPage19, Me.UiTabPage20, Me.UiTabPage21, Me.UiTabPage22, Me.UiTabPage23, Me.UiTabPage24, Me.UiTabPage25, Me.UiTabPage26})
        '
        'UiTabPage18
        '
        Me.UiTabPage18.Controls.Add(Me.chkRCHUsaMultidriver)
        Me.UiTabPage18.Controls.Add(Me.chkRCHLanConAck)
        Me.UiTabPage18.Controls.Add(Me.chkRCHIntestaFileScontrino)
        Me.UiTabPage18.Controls.Add(Me.chkRCHForzaChiusuraTotaleContante)
        Me.UiTabPage18.Controls.Add(Me.chkRCHConfermaRispostaAck)
        Me.UiTabPage18.AutoScroll = True
        Me.UiTabPage18.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage18.Name = "UiTabPage18"
        Me.UiTabPage18.Size = New System.Drawing.Size(942, 408)
        Me.UiTabPage18.TabStop = True
        Me.UiTabPage18.Text = "TabPage18"
        '
        'chkRCHUsaMultidriver
        '
        Me.chkRCHUsaMultidriver.Location = New System.Drawing.Point(8, 8)
        Me.chkRCHUsaMultidriver.Name = "chkRCHUsaMultidriver"
        Me.chkRCHUsaMultidriver.Size = New System.Drawing.Size(920, 20)
        Me.chkRCHUsaMultidriver.TabIndex = 0
        Me.chkRCHUsaMultidriver.Text = "RCHUsaMultidriver"
        Me.chkRCHUsaMultidriver.UseVisualStyleBackColor = True
        '
        'chkRCHLanConAck
        '
        Me.chkRCHLanConAck.Location = New System.Drawing.Point(8, 34)
        Me.chkRCHLanConAck.Name = "chkRCHLanConAck"
        Me.chkRCHLanConAck.Size = New System.Drawing.Size(920, 20)
        Me.chkRCHLanConAck.TabIndex = 1
        Me.chkRCHLanConAck.Text = "RCHLanConAck"
        Me.chkRCHLanConAck.UseVisualStyleBackColor = True
        '
        'chkRCHIntestaFileScontrino
        '
        Me.chkRCHIntestaFileScontrino.Location = New System.Drawing.Point(8, 60)
        Me.chkRCHIntestaFileScontrino.Name = "chkRCHIntestaFileScontrino"
        Me.chkRCHIntestaFileScontrino.Size = New System.Drawing.Size(920, 20)
        Me.chkRCHIntestaFileScontrino.TabIndex = 2
        Me.chkRCHIntestaFileScontrino.Text = "RCHIntestaFileScontrino"
        Me.chkRCHIntestaFileScontrino.UseVisualStyleBackColor = True
        '
        'chkRCHForzaChiusuraTotaleContante
        '
        Me.chkRCHForzaChiusuraTotaleContante.Location = New System.Drawing.Point(8, 86)
        Me.chkRCHForzaChiusuraTotaleContante.Name = "chkRCHForzaChiusuraTotaleContante"
        Me.chkRCHForzaChiusuraTotaleContante.Size = New System.Drawing.Size(920, 20)
        Me.chkRCHForzaChiusuraTotaleContante.TabIndex = 3
        Me.chkRCHForzaChiusuraTotaleContante.Text = "RCHForzaChiusuraTotaleContante"
        Me.chkRCHForzaChiusuraTotaleContante.UseVisualStyleBackColor = True
        '
        'chkRCHConfermaRispostaAck
        '
        Me.chkRCHConfermaRispostaAck.Location = New System.Drawing.Point(8, 112)
        Me.chkRCHConfermaRispostaAck.Name = "chkRCHConfermaRispostaAck"
        Me.chkRCHConfermaRispostaAck.Size = New System.Drawing.Size(920, 20)
        Me.chkRCHConfermaRispostaAck.TabIndex = 4
        Me.chkRCHConfermaRispostaAck.Text = "RCHConfermaRispostaAck"
        Me.chkRCHConfermaRispostaAck.UseVisualStyleBackColor = True
        '
        'UiTabPage19
        '
        Me.UiTabPage19.Controls.Add(Me.chkCassaEpsonChiudiScontrinoConcomando)
        Me.UiTabPage19.Controls.Add(Me.chkCassaEpsonApricon88)
        Me.UiTabPage19.Controls.Add(Me.chkCassaEpsonApricon85)
        Me.UiTabPage19.Controls.Add(Me.chkCassaEpsonNonControllareRisposta)
        Me.UiTabPage19.AutoScroll = True
        Me.UiTabPage19.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage19.Name = "UiTabPage19"
        Me.UiTabPage19.Size = New System.Drawing.Size(942, 408)
        Me.UiTabPage19.TabStop = True
        Me.UiTabPage19.Text = "TabPage19"
        '
        'chkCassaEpsonChiudiScontrinoConcomando
        '
        Me.chkCassaEpsonChiudiScontrinoConcomando.Location = New System.Drawing.Point(8, 8)
        Me.chkCassaEpsonChiudiScontrinoConcomando.Name = "chkCassaEpsonChiudiScontrinoConcomando"
        Me.chkCassaEpsonChiudiScontrinoConcomando.Size = New System.Drawing.Size(920, 20)
        Me.chkCassaEpsonChiudiScontrinoConcomando.TabIndex = 0
        Me.chkCassaEpsonChiudiScontrinoConcomando.Text = "CassaEpsonChiudiScontrinoConcomando"
        Me.chkCassaEpsonChiudiScontrinoConcomando.UseVisualStyleBackColor = True
        '
        'chkCassaEpsonApricon88
        '
        Me.chkCassaEpsonApricon88.Location = New System.Drawing.Point(8, 34)
        Me.chkCassaEpsonApricon88.Name = "chkCassaEpsonApricon88"
        Me.chkCassaEpsonApricon88.Size = New System.Drawing.Size(920, 20)
        Me.chkCassaEpsonApricon88.TabIndex = 1
        Me.chkCassaEpsonApricon88.Text = "CassaEpsonApricon88"
        Me.chkCassaEpsonApricon88.UseVisualStyleBackColor = True
        '
        'chkCassaEpsonApricon85
        '
        Me.chkCassaEpsonApricon85.Location = New System.Drawing.Point(8, 60)
        Me.chkCassaEpsonApricon85.Name = "chkCassaEpsonApricon85"
        Me.chkCassaEpsonApricon85.Size = New System.Drawing.Size(920, 20)
        Me.chkCassaEpsonApricon85.TabIndex = 2
        Me.chkCassaEpsonApricon85.Text = "CassaEpsonApricon85"
        Me.chkCassaEpsonApricon85.UseVisualStyleBackColor = True
        '
        'chkCassaEpsonNonControllareRisposta
        '
        Me.chkCassaEpsonNonControllareRisposta.Location = New System.Drawing.Point(8, 86)
        Me.chkCassaEpsonNonControllareRisposta.Name = "chkCassaEpsonNonControllareRisposta"
        Me.chkCassaEpsonNonControllareRisposta.Size = New System.Drawing.Size(920, 20)
        Me.chkCassaEpsonNonControllareRisposta.TabIndex = 3
        Me.chkCassaEpsonNonControllareRisposta.Text = "CassaEpsonNonControllareRisposta"
        Me.chkCassaEpsonNonControllareRisposta.UseVisualStyleBackColor = True
        '
        'UiTabPage20
        '
        Me.UiTabPage20.Controls.Add(Me.lblCassaOlivettiLineeOutput)
        Me.UiTabPage20.Controls.Add(Me.txtCassaOlivettiLineeOutput)
        Me.UiTabPage20.Controls.Add(Me.chkCassaOlivettiSubtotale1028)
        Me.UiTabPage20.Controls.Add(Me.chkOlivettiPagamentoGestionale)
        Me.UiTabPage20.AutoScroll = True
        Me.UiTabPage20.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage20.Name = "UiTabPage20"
        Me.UiTabPage20.Size = New System.Drawing.Size(942, 408)
        Me.UiTabPage20.TabStop = True
        Me.UiTabPage20.Text = "TabPage20"
        '
        'lblCassaOlivettiLineeOutput
        '
        Me.lblCassaOlivettiLineeOutput.Location = New System.Drawing.Point(8, 11)
        Me.lblCassaOlivettiLineeOutput.Name = "lblCassaOlivettiLineeOutput"
        Me.lblCassaOlivettiLineeOutput.Size = New System.Drawing.Size(300, 16)
        Me.lblCassaOlivettiLineeOutput.TabIndex = 0
        Me.lblCassaOlivettiLineeOutput.Text = "CassaOlivettiLineeOutput"
        '
        'txtCassaOlivettiLineeOutput
        '
        Me.txtCassaOlivettiLineeOutput.Location = New System.Drawing.Point(316, 8)
        Me.txtCassaOlivettiLineeOutput.Name = "txtCassaOlivettiLineeOutput"
        Me.txtCassaOlivettiLineeOutput.Size = New System.Drawing.Size(612, 20)
        Me.txtCassaOlivettiLineeOutput.TabIndex = 1
        '
        'chkCassaOlivettiSubtotale1028
        '
        Me.chkCassaOlivettiSubtotale1028.Location = New System.Drawing.Point(8, 34)
        Me.chkCassaOlivettiSubtotale1028.Name = "chkCassaOlivettiSubtotale1028"
        Me.chkCassaOlivettiSubtotale1028.Size = New System.Drawing.Size(920, 20)
        Me.chkCassaOlivettiSubtotale1028.TabIndex = 2
        Me.chkCassaOlivettiSubtotale1028.Text = "CassaOlivettiSubtotale1028"
        Me.chkCassaOlivettiSubtotale1028.UseVisualStyleBackColor = True
        '
        'chkOlivettiPagamentoGestionale
        '
        Me.chkOlivettiPagamentoGestionale.Location = New System.Drawing.Point(8, 60)
        Me.chkOlivettiPagamentoGestionale.Name = "chkOlivettiPagamentoGestionale"
        Me.chkOlivettiPagamentoGestionale.Size = New System.Drawing.Size(920, 20)
        Me.chkOlivettiPagamentoGestionale.TabIndex = 3
        Me.chkOlivettiPagamentoGestionale.Text = "OlivettiPagamentoGestionale"
        Me.chkOlivettiPagamentoGestionale.UseVisualStyleBackColor = True
        '
        'UiTabPage21
        '
        Me.UiTabPage21.Controls.Add(Me.chkEdiposViaTCP)
        Me.UiTabPage21.Controls.Add(Me.CheckBox1)
        Me.UiTabPage21.Controls.Add(Me.chkEdiposChiediENQSoloInizio)
        Me.UiTabPage21.Controls.Add(Me.chkEdiposDisattivaENQ)
        Me.UiTabPage21.Controls.Add(Me.chkEDIPOSNonChiedereTotaliInChiusura)
        Me.UiTabPage21.Controls.Add(Me.chkControlloAnnoDataFiscale2Caratteri)
        Me.UiTabPage21.AutoScroll = True
        Me.UiTabPage21.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage21.Name = "UiTabPage21"
        Me.UiTabPage21.Size = New System.Drawing.Size(942, 408)
        Me.UiTabPage21.TabStop = True
        Me.UiTabPage21.Text = "TabPage21"
        '
        'chkEdiposViaTCP
        '
        Me.chkEdiposViaTCP.Location = New System.Drawing.Point(8, 8)
        Me.chkEdiposViaTCP.Name = "chkEdiposViaTCP"
        Me.chkEdiposViaTCP.Size = New System.Drawing.Size(920, 20)
        Me.chkEdiposViaTCP.TabIndex = 0
        Me.chkEdiposViaTCP.Text = "EdiposViaTCP"
        Me.chkEdiposViaTCP.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(8, 34)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(920, 20)
        Me.CheckBox1.TabIndex = 1
        Me.CheckBox1.Text = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'chkEdiposChiediENQSoloInizio
        '
        Me.chkEdiposChiediENQSoloInizio.Location = New System.Drawing.Point(8, 60)
        Me.chkEdiposChiediENQSoloInizio.Name = "chkEdiposChiediENQSoloInizio"
        Me.chkEdiposChiediENQSoloInizio.Size = New System.Drawing.Size(920, 20)
        Me.chkEdiposChiediENQSoloInizio.TabIndex = 2
        Me.chkEdiposChiediENQSoloInizio.Text = "EdiposChiediENQSoloInizio"
        Me.chkEdiposChiediENQSoloInizio.UseVisualStyleBackColor = True
        '
        'chkEdiposDisattivaENQ
        '
        Me.chkEdiposDisattivaENQ.Location = New System.Drawing.Point(8, 86)
        Me.chkEdiposDisattivaENQ.Name = "chkEdiposDisattivaENQ"
        Me.chkEdiposDisattivaENQ.Size = New System.Drawing.Size(920, 20)
        Me.chkEdiposDisattivaENQ.TabIndex = 3
        Me.chkEdiposDisattivaENQ.Text = "EdiposDisattivaENQ"
        Me.chkEdiposDisattivaENQ.UseVisualStyleBackColor = True
        '
        'chkEDIPOSNonChiedereTotaliInChiusura
        '
        Me.chkEDIPOSNonChiedereTotaliInChiusura.Location = New System.Drawing.Point(8, 112)
        Me.chkEDIPOSNonChiedereTotaliInChiusura.Name = "chkEDIPOSNonChiedereTotaliInChiusura"
        Me.chkEDIPOSNonChiedereTotaliInChiusura.Size = New System.Drawing.Size(920, 20)
        Me.chkEDIPOSNonChiedereTotaliInChiusura.TabIndex = 4
        Me.chkEDIPOSNonChiedereTotaliInChiusura.Text = "EDIPOSNonChiedereTotaliInChiusura"
        Me.chkEDIPOSNonChiedereTotaliInChiusura.UseVisualStyleBackColor = True
        '
        'chkControlloAnnoDataFiscale2Caratteri
        '
        Me.chkControlloAnnoDataFiscale2Caratteri.Location = New System.Drawing.Point(8, 138)
        Me.chkControlloAnnoDataFiscale2Caratteri.Name = "chkControlloAnnoDataFiscale2Caratteri"
        Me.chkControlloAnnoDataFiscale2Caratteri.Size = New System.Drawing.Size(920, 20)
        Me.chkControlloAnnoDataFiscale2Caratteri.TabIndex = 5
        Me.chkControlloAnnoDataFiscale2Caratteri.Text = "ControlloAnnoDataFiscale2Caratteri"
        Me.chkControlloAnnoDataFiscale2Caratteri.UseVisualStyleBackColor = True
        '
        'UiTabPage22
        '
        Me.UiTabPage22.Controls.Add(Me.chkCassaFasyScontiSenzaSeparatoreDecimale)
        Me.UiTabPage22.AutoScroll = True
        Me.UiTabPage22.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage22.Name = "UiTabPage22"
        Me.UiTabPage22.Size = New System.Drawing.Size(942, 408)
        Me.UiTabPage22.TabStop = True
        Me.UiTabPage22.Text = "TabPage22"
        '
        'chkCassaFasyScontiSenzaSeparatoreDecimale
        '
        Me.chkCassaFasyScontiSenzaSeparatoreDecimale.Location = New System.Drawing.Point(8, 8)
        Me.chkCassaFasyScontiSenzaSeparatoreDecimale.Name = "chkCassaFasyScontiSenzaSeparatoreDecimale"
        Me.chkCassaFasyScontiSenzaSeparatoreDecimale.Size = New System.Drawing.Size(920, 20)
        Me.chkCassaFasyScontiSenzaSeparatoreDecimale.TabIndex = 0
        Me.chkCassaFasyScontiSenzaSeparatoreDecimale.Text = "CassaFasyScontiSenzaSeparatoreDecimale"
        Me.chkCassaFasyScontiSenzaSeparatoreDecimale.UseVisualStyleBackColor = True
        '
        'UiTabPage23
        '
        Me.UiTabPage23.Controls.Add(Me.chkMostraCodiceCard)
        Me.UiTabPage23.Controls.Add(Me.chkMostraPunti)
        Me.UiTabPage23.Controls.Add(Me.lblEuro_Punto)
        Me.UiTabPage23.Controls.Add(Me.txtEuro_Punto)
        Me.UiTabPage23.Controls.Add(Me.chkBuoniSconto)
        Me.UiTabPage23.Controls.Add(Me.GroupBox5)
        Me.UiTabPage23.AutoScroll = True
        Me.UiTabPage23.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage23.Name = "UiTabPage23"
        Me.UiTabPage23.Size = New System.Drawing.Size(942, 408)
        Me.UiTabPage23.TabStop = True
        Me.UiTabPage23.Text = "TabPage23"
        '
        'chkMostraCodiceCard
        '
        Me.chkMostraCodiceCard.Location = New System.Drawing.Point(8, 8)
        Me.chkMostraCodiceCard.Name = "chkMostraCodiceCard"
        Me.chkMostraCodiceCard.Size = New System.Drawing.Size(920, 20)
        Me.chkMostraCodiceCard.TabIndex = 0
        Me.chkMostraCodiceCard.Text = "MostraCodiceCard"
        Me.chkMostraCodiceCard.UseVisualStyleBackColor = True
        '
        'chkMostraPunti
        '
        Me.chkMostraPunti.Location = New System.Drawing.Point(8, 34)
        Me.chkMostraPunti.Name = "chkMostraPunti"
        Me.chkMostraPunti.Size = New System.Drawing.Size(920, 20)
        Me.chkMostraPunti.TabIndex = 1
        Me.chkMostraPunti.Text = "MostraPunti"
        Me.chkMostraPunti.UseVisualStyleBackColor = True
        '
        'lblEuro_Punto
        '
        Me.lblEuro_Punto.Location = New System.Drawing.Point(8, 63)
        Me.lblEuro_Punto.Name = "lblEuro_Punto"
        Me.lblEuro_Punto.Size = New System.Drawing.Size(300, 16)
        Me.lblEuro_Punto.TabIndex = 2
        Me.lblEuro_Punto.Text = "Euro_Punto"
        '
        'txtEuro_Punto
        '
        Me.txtEuro_Punto.Location = New System.Drawing.Point(316, 60)
        Me.txtEuro_Punto.Name = "txtEuro_Punto"
        Me.txtEuro_Punto.Size = New System.Drawing.Size(612, 20)
        Me.txtEuro_Punto.TabIndex = 3
        '
        'chkBuoniSconto
        '
        Me.chkBuoniSconto.Location = New System.Drawing.Point(8, 86)
        Me.chkBuoniSconto.Name = "chkBuoniSconto"
        Me.chkBuoniSconto.Size = New System.Drawing.Size(920, 20)
        Me.chkBuoniSconto.TabIndex = 4
        Me.chkBuoniSconto.Text = "BuoniSconto"
        Me.chkBuoniSconto.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lblLenMinBS)
        Me.GroupBox5.Controls.Add(Me.txtLenMinBS)
        Me.GroupBox5.Controls.Add(Me.lblScontoBS)
        Me.GroupBox5.Controls.Add(Me.txtScontoBS)
        Me.GroupBox5.Controls.Add(Me.lblAcquistoMaxBS)
        Me.GroupBox5.Controls.Add(Me.txtAcquistoMaxBS)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 112)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(920, 102)
        Me.GroupBox5.TabStop = False
        '
        'lblLenMinBS
        '
        Me.lblLenMinBS.Location = New System.Drawing.Point(8, 23)
        Me.lblLenMinBS.Name = "lblLenMinBS"
        Me.lblLenMinBS.Size = New System.Drawing.Size(300, 16)
        Me.lblLenMinBS.TabIndex = 0
        Me.lblLenMinBS.Text = "LenMinBS"
        '
        'txtLenMinBS
        '
        Me.txtLenMinBS.Location = New System.Drawing.Point(316, 20)
        Me.txtLenMinBS.Name = "txtLenMinBS"
        Me.txtLenMinBS.Size = New System.Drawing.Size(596, 20)
        Me.txtLenMinBS.TabIndex = 1
        '
        'lblScontoBS
        '
        Me.lblScontoBS.Location = New System.Drawing.Point(8, 49)
        Me.lblScontoBS.Name = "lblScontoBS"
        Me.lblScontoBS.Size = New System.Drawing.Size(300, 16)
        Me.lblScontoBS.TabIndex = 2
        Me.lblScontoBS.Text = "ScontoBS"
        '
        'txtScontoBS
        '
        Me.txtScontoBS.Location = New System.Drawing.Point(316, 46)
        Me.txtScontoBS.Name = "txtScontoBS"
        Me.txtScontoBS.Size = New System.Drawing.Size(596, 20)
        Me.txtScontoBS.TabIndex = 3
        '
        'lblAcquistoMaxBS
        '
        Me.lblAcquistoMaxBS.Location = New System.Drawing.Point(8, 75)
        Me.lblAcquistoMaxBS.Name = "lblAcquistoMaxBS"
        Me.lblAcquistoMaxBS.Size = New System.Drawing.Size(300, 16)
        Me.lblAcquistoMaxBS.TabIndex = 4
        Me.lblAcquistoMaxBS.Text = "AcquistoMaxBS"
        '
        'txtAcquistoMaxBS
        '
        Me.txtAcquistoMaxBS.Location = New System.Drawing.Point(316, 72)
        Me.txtAcquistoMaxBS.Name = "txtAcquistoMaxBS"
        Me.txtAcquistoMaxBS.Size = New System.Drawing.Size(596, 20)
        Me.txtAcquistoMaxBS.TabIndex = 5
        '
        'UiTabPage24
        '
        Me.UiTabPage24.Controls.Add(Me.chkImportRettificheAbilita)
        Me.UiTabPage24.Controls.Add(Me.lblImportRettificheQryTestata)
        Me.UiTabPage24.Controls.Add(Me.txtImportRettificheQryTestata)
        Me.UiTabPage24.Controls.Add(Me.lblImportRettificheQryRighe)
        Me.UiTabPage24.Controls.Add(Me.txtImportRettificheQryRighe)
        Me.UiTabPage24.AutoScroll = True
        Me.UiTabPage24.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage24.Name = "UiTabPage24"
        Me.UiTabPage24.Size = New System.Drawing.Size(942, 408)
        Me.UiTabPage24.TabStop = True
        Me.UiTabPage24.Text = "TabPage24"
        '
        'chkImportRettificheAbilita
        '
        Me.chkImportRettificheAbilita.Location = New System.Drawing.Point(8, 8)
        Me.chkImportRettificheAbilita.Name = "chkImportRettificheAbilita"
        Me.chkImportRettificheAbilita.Size = New System.Drawing.Size(920, 20)
        Me.chkImportRettificheAbilita.TabIndex = 0
        Me.chkImportRettificheAbilita.Text = "ImportRettificheAbilita"
        Me.chkImportRettificheAbilita.UseVisualStyleBackColor = True
        '
        'lblImportRettificheQryTestata
        '
        Me.lblImportRettificheQryTestata.Location = New System.Drawing.Point(8, 37)
        Me.lblImportRettificheQryTestata.Name = "lblImportRettificheQryTestata"
        Me.lblImportRettificheQryTestata.Size = New System.Drawing.Size(300, 16)
        Me.lblImportRettificheQryTestata.TabIndex = 1
        Me.lblImportRettificheQryTestata.Text = "ImportRettificheQryTestata"
        '
        'txtImportRettificheQryTestata
        '
        Me.txtImportRettificheQryTestata.Multiline = True
        Me.txtImportRettificheQryTestata.Location = New System.Drawing.Point(316, 34)
        Me.txtImportRettificheQryTestata.Name = "txtImportRettificheQryTestata"
        Me.txtImportRettificheQryTestata.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtImportRettificheQryTestata.Size = New System.Drawing.Size(612, 60)
        Me.txtImportRettificheQryTestata.TabIndex = 2
        '
        'lblImportRettificheQryRighe
        '
        Me.lblImportRettificheQryRighe.Location = New System.Drawing.Point(8, 103)
        Me.lblImportRettificheQryRighe.Name = "lblImportRettificheQryRighe"
        Me.lblImportRettificheQryRighe.Size = New System.Drawing.Size(300, 16)
        Me.lblImportRettificheQryRighe.TabIndex = 3
        Me.lblImportRettificheQryRighe.Text = "ImportRettificheQryRighe"
        '
        'txtImportRettificheQryRighe
        '
        Me.txtImportRettificheQryRighe.Multiline = True
        Me.txtImportRettificheQryRighe.Location = New System.Drawing.Point(316, 100)
        Me.txtImportRettificheQryRighe.Name = "txtImportRettificheQryRighe"
        Me.txtImportRettificheQryRighe.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtImportRettificheQryRighe.Size = New System.Drawing.Size(612, 60)
        Me.txtImportRettificheQryRighe.TabIndex = 4
        '
        'UiTabPage25
        '
        Me.UiTabPage25.Controls.Add(Me.chkStampaEtichettePrezziModificati)
        Me.UiTabPage25.Controls.Add(Me.chkDividiDescrEtichettaMax4)
        Me.UiTabPage25.Controls.Add(Me.lblDividiDescrEtichettaCaratteriMax)
        Me.UiTabPage25.Controls.Add(Me.txtDividiDescrEtichettaCaratteriMax)
        Me.UiTabPage25.AutoScroll = True
        Me.UiTabPage25.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage25.Name = "UiTabPage25"
        Me.UiTabPage25.Size = New System.Drawing.Size(942, 408)
        Me.UiTabPage25.TabStop = True
        Me.UiTabPage25.Text = "TabPage25"
        '
        'chkStampaEtichettePrezziModificati
        '
        Me.chkStampaEtichettePrezziModificati.Location = New System.Drawing.Point(8, 8)
        Me.chkStampaEtichettePrezziModificati.Name = "chkStampaEtichettePrezziModificati"
        Me.chkStampaEtichettePrezziModificati.Size = New System.Drawing.Size(920, 20)
        Me.chkStampaEtichettePrezziModificati.TabIndex = 0
        Me.chkStampaEtichettePrezziModificati.Text = "StampaEtichettePrezziModificati"
        Me.chkStampaEtichettePrezziModificati.UseVisualStyleBackColor = True
        '
        'chkDividiDescrEtichettaMax4
        '
        Me.chkDividiDescrEtichettaMax4.Location = New System.Drawing.Point(8, 34)
        Me.chkDividiDescrEtichettaMax4.Name = "chkDividiDescrEtichettaMax4"
        Me.chkDividiDescrEtichettaMax4.Size = New System.Drawing.Size(920, 20)
        Me.chkDividiDescrEtichettaMax4.TabIndex = 1
        Me.chkDividiDescrEtichettaMax4.Text = "DividiDescrEtichettaMax4"
        Me.chkDividiDescrEtichettaMax4.UseVisualStyleBackColor = True
        '
        'lblDividiDescrEtichettaCaratteriMax
        '
        Me.lblDividiDescrEtichettaCaratteriMax.Location = New System.Drawing.Point(8, 63)
        Me.lblDividiDescrEtichettaCaratteriMax.Name = "lblDividiDescrEtichettaCaratteriMax"
        Me.lblDividiDescrEtichettaCaratteriMax.Size = New System.Drawing.Size(300, 16)
        Me.lblDividiDescrEtichettaCaratteriMax.TabIndex = 2
        Me.lblDividiDescrEtichettaCaratteriMax.Text = "DividiDescrEtichettaCaratteriMax"
        '
        'txtDividiDescrEtichettaCaratteriMax
        '
        Me.txtDividiDescrEtichettaCaratteriMax.Location = New System.Drawing.Point(316, 60)
        Me.txtDividiDescrEtichettaCaratteriMax.Name = "txtDividiDescrEtichettaCaratteriMax"
        Me.txtDividiDescrEtichettaCaratteriMax.Size = New System.Drawing.Size(612, 20)
        Me.txtDividiDescrEtichettaCaratteriMax.TabIndex = 3
        '
        'UiTabPage26
        '
        Me.UiTabPage26.Controls.Add(Me.lblTermicaNomeStampante)
        Me.UiTabPage26.Controls.Add(Me.txtTermicaNomeStampante)
        Me.UiTabPage26.Controls.Add(Me.chkTermicaStampaCommessa)
        Me.UiTabPage26.Controls.Add(Me.UiGroupBox18)
        Me.UiTabPage26.Controls.Add(Me.chkScontriniSalvaTavoli)
        Me.UiTabPage26.Controls.Add(Me.lblScontriniPathTavoli)
        Me.UiTabPage26.Controls.Add(Me.txtScontriniPathTavoli)
        Me.UiTabPage26.Controls.Add(Me.chkScontriniApriTouchAllAvvio)
        Me.UiTabPage26.Controls.Add(Me.chkScontriniInizializzaTavoliSeVuoti)
        Me.UiTabPage26.AutoScroll = True
        Me.UiTabPage26.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage26.Name = "UiTabPage26"
        Me.UiTabPage26.Size = New System.Drawing.Size(942, 408)
        Me.UiTabPage26.TabStop = True
        Me.UiTabPage26.Text = "TabPage26"
        '
        'lblTermicaNomeStampante
        '
        Me.lblTermicaNomeStampante.Location = New System.Drawing.Point(8, 11)
        Me.lblTermicaNomeStampante.Name = "lblTermicaNomeStampante"
        Me.lblTermicaNomeStampante.Size = New System.Drawing.Size(300, 16)
        Me.lblTermicaNomeStampante.TabIndex = 0
        Me.lblTermicaNomeStampante.Text = "TermicaNomeStampante"
        '
        'txtTermicaNomeStampante
        '
        Me.txtTermicaNomeStampante.Location = New System.Drawing.Point(316, 8)
        Me.txtTermicaNomeStampante.Name = "txtTermicaNomeStampante"
        Me.txtTermicaNomeStampante.Size = New System.Drawing.Size(612, 20)
        Me.txtTermicaNomeStampante.TabIndex = 1
        '
        'chkTermicaStampaCommessa
        '
        Me.chkTermicaStampaCommessa.Location = New System.Drawing.Point(8, 34)
        Me.chkTermicaStampaCommessa.Name = "chkTermicaStampaCommessa"
        Me.chkTermicaStampaCommessa.Size = New System.Drawing.Size(920, 20)
        Me.chkTermicaStampaCommessa.TabIndex = 2
        Me.chkTermicaStampaCommessa.Text = "TermicaStampaCommessa"
        Me.chkTermicaStampaCommessa.UseVisualStyleBackColor = True
        '
        'UiGroupBox18
        '
        Me.UiGroupBox18.Controls.Add(Me.optCassaESCPOS)
        Me.UiGroupBox18.Controls.Add(Me.opt2CassaAxon)
        Me.UiGroupBox18.Controls.Add(Me.opt2CassaEpsonPosNet)
        Me.UiGroupBox18.Controls.Add(Me.lbl2CassaSeriale)
        Me.UiGroupBox18.Controls.Add(Me.txt2CassaSeriale)
        Me.UiGroupBox18.Controls.Add(Me.lbl2CassaBaudRate)
        Me.UiGroupBox18.Controls.Add(Me.txt2CassaBaudRate)
        Me.UiGroupBox18.Controls.Add(Me.lbl2CassaDataBit)
        Me.UiGroupBox18.Controls.Add(Me.txt2CassaDataBit)
        Me.UiGroupBox18.Controls.Add(Me.lbl2CassaBitStop)
        Me.UiGroupBox18.Controls.Add(Me.txt2CassaBitStop)
        Me.UiGroupBox18.Controls.Add(Me.lbl2CassaParita)
        Me.UiGroupBox18.Controls.Add(Me.txt2CassaParita)
        Me.UiGroupBox18.Location = New System.Drawing.Point(8, 60)
        Me.UiGroupBox18.Name = "UiGroupBox18"
        Me.UiGroupBox18.Size = New System.Drawing.Size(920, 232)
        Me.UiGroupBox18.TabIndex = 3
        '
        'optCassaESCPOS
        '
        Me.optCassaESCPOS.Location = New System.Drawing.Point(8, 20)
        Me.optCassaESCPOS.Name = "optCassaESCPOS"
        Me.optCassaESCPOS.Size = New System.Drawing.Size(904, 20)
        Me.optCassaESCPOS.TabIndex = 0
        Me.optCassaESCPOS.Text = "CassaESCPOS"
        '
        'opt2CassaAxon
        '
        Me.opt2CassaAxon.Location = New System.Drawing.Point(8, 46)
        Me.opt2CassaAxon.Name = "opt2CassaAxon"
        Me.opt2CassaAxon.Size = New System.Drawing.Size(904, 20)
        Me.opt2CassaAxon.TabIndex = 1
        Me.opt2CassaAxon.Text = "2CassaAxon"
        '
        'opt2CassaEpsonPosNet
        '
        Me.opt2CassaEpsonPosNet.Location = New System.Drawing.Point(8, 72)
        Me.opt2CassaEpsonPosNet.Name = "opt2CassaEpsonPosNet"
        Me.opt2CassaEpsonPosNet.Size = New System.Drawing.Size(904, 20)
        Me.opt2CassaEpsonPosNet.TabIndex = 2
        Me.opt2CassaEpsonPosNet.Text = "2CassaEpsonPosNet"
        '
        'lbl2CassaSeriale
        '
        Me.lbl2CassaSeriale.Location = New System.Drawing.Point(8, 101)
        Me.lbl2CassaSeriale.Name = "lbl2CassaSeriale"
        Me.lbl2CassaSeriale.Size = New System.Drawing.Size(300, 16)
        Me.lbl2CassaSeriale.TabIndex = 3
        Me.lbl2CassaSeriale.Text = "2CassaSeriale"
        '
        'txt2CassaSeriale
        '
        Me.txt2CassaSeriale.Location = New System.Drawing.Point(316, 98)
        Me.txt2CassaSeriale.Name = "txt2CassaSeriale"
        Me.txt2CassaSeriale.Size = New System.Drawing.Size(596, 20)
        Me.txt2CassaSeriale.TabIndex = 4
        '
        'lbl2CassaBaudRate
        '
        Me.lbl2CassaBaudRate.Location = New System.Drawing.Point(8, 127)
        Me.lbl2CassaBaudRate.Name = "lbl2CassaBaudRate"
        Me.lbl2CassaBaudRate.Size = New System.Drawing.Size(300, 16)
        Me.lbl2CassaBaudRate.TabIndex = 5
        Me.lbl2CassaBaudRate.Text = "2CassaBaudRate"
        '
        'txt2CassaBaudRate
        '
        Me.txt2CassaBaudRate.Location = New System.Drawing.Point(316, 124)
        Me.txt2CassaBaudRate.Name = "txt2CassaBaudRate"
        Me.txt2CassaBaudRate.Size = New System.Drawing.Size(596, 20)
        Me.txt2CassaBaudRate.TabIndex = 6
        '
        'lbl2CassaDataBit
        '
        Me.lbl2CassaDataBit.Location = New System.Drawing.Point(8, 153)
        Me.lbl2CassaDataBit.Name = "lbl2CassaDataBit"
        Me.lbl2CassaDataBit.Size = New System.Drawing.Size(300, 16)
        Me.lbl2CassaDataBit.TabIndex = 7
        Me.lbl2CassaDataBit.Text = "2CassaDataBit"
        '
        'txt2CassaDataBit
        '
        Me.txt2CassaDataBit.Location = New System.Drawing.Point(316, 150)
        Me.txt2CassaDataBit.Name = "txt2CassaDataBit"
        Me.txt2CassaDataBit.Size = New System.Drawing.Size(596, 20)
        Me.txt2CassaDataBit.TabIndex = 8
        '
        'lbl2CassaBitStop
        '
        Me.lbl2CassaBitStop.Location = New System.Drawing.Point(8, 179)
        Me.lbl2CassaBitStop.Name = "lbl2CassaBitStop"
        Me.lbl2CassaBitStop.Size = New System.Drawing.Size(300, 16)
        Me.lbl2CassaBitStop.TabIndex = 9
        Me.lbl2CassaBitStop.Text = "2CassaBitStop"
        '
        'txt2CassaBitStop
        '
        Me.txt2CassaBitStop.Location = New System.Drawing.Point(316, 176)
        Me.txt2CassaBitStop.Name = "txt2CassaBitStop"
        Me.txt2CassaBitStop.Size = New System.Drawing.Size(596, 20)
        Me.txt2CassaBitStop.TabIndex = 10
        '
        'lbl2CassaParita
        '
        Me.lbl2CassaParita.Location = New System.Drawing.Point(8, 205)
        Me.lbl2CassaParita.Name = "lbl2CassaParita"
        Me.lbl2CassaParita.Size = New System.Drawing.Size(300, 16)
        Me.lbl2CassaParita.TabIndex = 11
        Me.lbl2CassaParita.Text = "2CassaParita"
        '
        'txt2CassaParita
        '
        Me.txt2CassaParita.Location = New System.Drawing.Point(316, 202)
        Me.txt2CassaParita.Name = "txt2CassaParita"
        Me.txt2CassaParita.Size = New System.Drawing.Size(596, 20)
        Me.txt2CassaParita.TabIndex = 12
        '
        'chkScontriniSalvaTavoli
        '
        Me.chkScontriniSalvaTavoli.Location = New System.Drawing.Point(8, 298)
        Me.chkScontriniSalvaTavoli.Name = "chkScontriniSalvaTavoli"
        Me.chkScontriniSalvaTavoli.Size = New System.Drawing.Size(920, 20)
        Me.chkScontriniSalvaTavoli.TabIndex = 4
        Me.chkScontriniSalvaTavoli.Text = "ScontriniSalvaTavoli"
        Me.chkScontriniSalvaTavoli.UseVisualStyleBackColor = True
        '
        'lblScontriniPathTavoli
        '
        Me.lblScontriniPathTavoli.Location = New System.Drawing.Point(8, 327)
        Me.lblScontriniPathTavoli.Name = "lblScontriniPathTavoli"
        Me.lblScontriniPathTavoli.Size = New System.Drawing.Size(300, 16)
        Me.lblScontriniPathTavoli.TabIndex = 5
        Me.lblScontriniPathTavoli.Text = "ScontriniPathTavoli"
        '
        'txtScontriniPathTavoli
        '
        Me.txtScontriniPathTavoli.Location = New System.Drawing.Point(316, 324)
        Me.txtScontriniPathTavoli.Name = "txtScontriniPathTavoli"
        Me.txtScontriniPathTavoli.Size = New System.Drawing.Size(612, 20)
        Me.txtScontriniPathTavoli.TabIndex = 6
        '
        'chkScontriniApriTouchAllAvvio
        '
        Me.chkScontriniApriTouchAllAvvio.Location = New System.Drawing.Point(8, 350)
        Me.chkScontriniApriTouchAllAvvio.Name = "chkScontriniApriTouchAllAvvio"
        Me.chkScontriniApriTouchAllAvvio.Size = New System.Drawing.Size(920, 20)
        Me.chkScontriniApriTouchAllAvvio.TabIndex = 7
        Me.chkScontriniApriTouchAllAvvio.Text = "ScontriniApriTouchAllAvvio"
        Me.chkScontriniApriTouchAllAvvio.UseVisualStyleBackColor = True
        '
        'chkScontriniInizializzaTavoliSeVuoti
        '
        Me.chkScontriniInizializzaTavoliSeVuoti.Location = New System.Drawing.Point(8, 376)
        Me.chkScontriniInizializzaTavoliSeVuoti.Name = "chkScontriniInizializzaTavoliSeVuoti"
        Me.chkScontriniInizializzaTavoliSeVuoti.Size = New System.Drawing.Size(920, 20)
        Me.chkScontriniInizializzaTavoliSeVuoti.TabIndex = 8
        Me.chkScontriniInizializzaTavoliSeVuoti.Text = "ScontriniInizializzaTavoliSeVuoti"
        Me.chkScontriniInizializzaTavoliSeVuoti.UseVisualStyleBackColor = True
        '
        'uiReports
        '
        Me.uiReports.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiReports.InnerContainer = Me.uiPanelReportsContainer
        Me.uiReports.Location = New System.Drawing.Point(0, 0)
        Me.uiReports.Name = "uiReports"
        Me.uiReports.Size = New System.Drawing.Size(1000, 627)
        Me.uiReports.TabIndex = 0
        Me.uiReports.Text = "Reports"
        '
        'uiPanelReportsContainer
        '
        Me.uiPanelReportsContainer.AutoScroll = True
        Me.uiPanelReportsContainer.Controls.Add(Me.UiGroupBox9)
        Me.uiPanelReportsContainer.Controls.Add(Me.UiTab4)
        Me.uiPanelReportsContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiPanelReportsContainer.Name = "uiPanelReportsContainer"
        Me.uiPanelReportsContainer.Size = New System.Drawing.Size(1000, 627)
        Me.uiPanelReportsContainer.TabIndex = 0
        '
        'UiGroupBox9
        '
        Me.UiGroupBox9.Controls.Add(Me.chkRptGiacenzaClient)
        Me.UiGroupBox9.Controls.Add(Me.chkRptGiacenzaNegativa)
        Me.UiGroupBox9.Controls.Add(Me.chkRptOrdinatoGiacenzaClient)
        Me.UiGroupBox9.Controls.Add(Me.chkRptCostoVenduto)
        Me.UiGroupBox9.Controls.Add(Me.chkVisualizzaNegoziDisabilitatiNelleStampe)
        Me.UiGroupBox9.Controls.Add(Me.chkEsportaRecorsetStampaInTxt)
        Me.UiGroupBox9.Controls.Add(Me.lblEsportaRecorsetStampaInTxtNomeFile)
        Me.UiGroupBox9.Controls.Add(Me.txtEsportaRecorsetStampaInTxtNomeFile)
        Me.UiGroupBox9.Location = New System.Drawing.Point(8, 8)
        Me.UiGroupBox9.Name = "UiGroupBox9"
        Me.UiGroupBox9.Size = New System.Drawing.Size(944, 206)
        Me.UiGroupBox9.TabIndex = 0
        '
        'chkRptGiacenzaClient
        '
        Me.chkRptGiacenzaClient.Location = New System.Drawing.Point(8, 20)
        Me.chkRptGiacenzaClient.Name = "chkRptGiacenzaClient"
        Me.chkRptGiacenzaClient.Size = New System.Drawing.Size(928, 20)
        Me.chkRptGiacenzaClient.TabIndex = 0
        Me.chkRptGiacenzaClient.Text = "RptGiacenzaClient"
        Me.chkRptGiacenzaClient.UseVisualStyleBackColor = True
        '
        'chkRptGiacenzaNegativa
        '
        Me.chkRptGiacenzaNegativa.Location = New System.Drawing.Point(8, 46)
        Me.chkRptGiacenzaNegativa.Name = "chkRptGiacenzaNegativa"
        Me.chkRptGiacenzaNegativa.Size = New System.Drawing.Size(928, 20)
        Me.chkRptGiacenzaNegativa.TabIndex = 1
        Me.chkRptGiacenzaNegativa.Text = "RptGiacenzaNegativa"
        Me.chkRptGiacenzaNegativa.UseVisualStyleBackColor = True
        '
        'chkRptOrdinatoGiacenzaClient
        '
        Me.chkRptOrdinatoGiacenzaClient.Location = New System.Drawing.Point(8, 72)
        Me.chkRptOrdinatoGiacenzaClient.Name = "chkRptOrdinatoGiacenzaClient"
        Me.chkRptOrdinatoGiacenzaClient.Size = New System.Drawing.Size(928, 20)
        Me.chkRptOrdinatoGiacenzaClient.TabIndex = 2
        Me.chkRptOrdinatoGiacenzaClient.Text = "RptOrdinatoGiacenzaClient"
        Me.chkRptOrdinatoGiacenzaClient.UseVisualStyleBackColor = True
        '
        'chkRptCostoVenduto
        '
        Me.chkRptCostoVenduto.Location = New System.Drawing.Point(8, 98)
        Me.chkRptCostoVenduto.Name = "chkRptCostoVenduto"
        Me.chkRptCostoVenduto.Size = New System.Drawing.Size(928, 20)
        Me.chkRptCostoVenduto.TabIndex = 3
        Me.chkRptCostoVenduto.Text = "RptCostoVenduto"
        Me.chkRptCostoVenduto.UseVisualStyleBackColor = True
        '
        'chkVisualizzaNegoziDisabilitatiNelleStampe
        '
        Me.chkVisualizzaNegoziDisabilitatiNelleStampe.Location = New System.Drawing.Point(8, 124)
        Me.chkVisualizzaNegoziDisabilitatiNelleStampe.Name = "chkVisualizzaNegoziDisabilitatiNelleStampe"
        Me.chkVisualizzaNegoziDisabilitatiNelleStampe.Size = New System.Drawing.Size(928, 20)
        Me.chkVisualizzaNegoziDisabilitatiNelleStampe.TabIndex = 4
        Me.chkVisualizzaNegoziDisabilitatiNelleStampe.Text = "VisualizzaNegoziDisabilitatiNelleStampe"
        Me.chkVisualizzaNegoziDisabilitatiNelleStampe.UseVisualStyleBackColor = True
        '
        'chkEsportaRecorsetStampaInTxt
        '
        Me.chkEsportaRecorsetStampaInTxt.Location = New System.Drawing.Point(8, 150)
        Me.chkEsportaRecorsetStampaInTxt.Name = "chkEsportaRecorsetStampaInTxt"
        Me.chkEsportaRecorsetStampaInTxt.Size = New System.Drawing.Size(928, 20)
        Me.chkEsportaRecorsetStampaInTxt.TabIndex = 5
        Me.chkEsportaRecorsetStampaInTxt.Text = "EsportaRecorsetStampaInTxt"
        Me.chkEsportaRecorsetStampaInTxt.UseVisualStyleBackColor = True
        '
        'lblEsportaRecorsetStampaInTxtNomeFile
        '
        Me.lblEsportaRecorsetStampaInTxtNomeFile.Location = New System.Drawing.Point(8, 179)
        Me.lblEsportaRecorsetStampaInTxtNomeFile.Name = "lblEsportaRecorsetStampaInTxtNomeFile"
        Me.lblEsportaRecorsetStampaInTxtNomeFile.Size = New System.Drawing.Size(300, 16)
        Me.lblEsportaRecorsetStampaInTxtNomeFile.TabIndex = 6
        Me.lblEsportaRecorsetStampaInTxtNomeFile.Text = "EsportaRecorsetStampaInTxtNomeFile"
        '
        'txtEsportaRecorsetStampaInTxtNomeFile
        '
        Me.txtEsportaRecorsetStampaInTxtNomeFile.Location = New System.Drawing.Point(316, 176)
        Me.txtEsportaRecorsetStampaInTxtNomeFile.Name = "txtEsportaRecorsetStampaInTxtNomeFile"
        Me.txtEsportaRecorsetStampaInTxtNomeFile.Size = New System.Drawing.Size(620, 20)
        Me.txtEsportaRecorsetStampaInTxtNomeFile.TabIndex = 7
        '
        'UiTab4
        '
        Me.UiTab4.Location = New System.Drawing.Point(8, 220)
        Me.UiTab4.Name = "UiTab4"
        Me.UiTab4.Size = New System.Drawing.Size(944, 166)
        Me.UiTab4.TabIndex = 1
        Me.UiTab4.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.UiTabPage9, Me.UiTabPage10, Me.UiTabPage11})
        '
        'UiTabPage9
        '
        Me.UiTabPage9.Controls.Add(Me.chkStampaDirettamenteEtichette)
        Me.UiTabPage9.Controls.Add(Me.lblStampanteEtichette)
        Me.UiTabPage9.Controls.Add(Me.txtStampanteEtichette)
        Me.UiTabPage9.Controls.Add(Me.lblFileEtichettaBarcodeGrafico)
        Me.UiTabPage9.Controls.Add(Me.txtFileEtichettaBarcodeGrafico)
        Me.UiTabPage9.Controls.Add(Me.chkStampaEtichetteDuplicaRigaPerQuantita)
        Me.UiTabPage9.AutoScroll = True
        Me.UiTabPage9.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage9.Name = "UiTabPage9"
        Me.UiTabPage9.Size = New System.Drawing.Size(942, 144)
        Me.UiTabPage9.TabStop = True
        Me.UiTabPage9.Text = "TabPage9"
        '
        'chkStampaDirettamenteEtichette
        '
        Me.chkStampaDirettamenteEtichette.Location = New System.Drawing.Point(8, 8)
        Me.chkStampaDirettamenteEtichette.Name = "chkStampaDirettamenteEtichette"
        Me.chkStampaDirettamenteEtichette.Size = New System.Drawing.Size(920, 20)
        Me.chkStampaDirettamenteEtichette.TabIndex = 0
        Me.chkStampaDirettamenteEtichette.Text = "StampaDirettamenteEtichette"
        Me.chkStampaDirettamenteEtichette.UseVisualStyleBackColor = True
        '
        'lblStampanteEtichette
        '
        Me.lblStampanteEtichette.Location = New System.Drawing.Point(8, 37)
        Me.lblStampanteEtichette.Name = "lblStampanteEtichette"
        Me.lblStampanteEtichette.Size = New System.Drawing.Size(300, 16)
        Me.lblStampanteEtichette.TabIndex = 1
        Me.lblStampanteEtichette.Text = "StampanteEtichette"
        '
        'txtStampanteEtichette
        '
        Me.txtStampanteEtichette.Location = New System.Drawing.Point(316, 34)
        Me.txtStampanteEtichette.Name = "txtStampanteEtichette"
        Me.txtStampanteEtichette.Size = New System.Drawing.Size(612, 20)
        Me.txtStampanteEtichette.TabIndex = 2
        '
        'lblFileEtichettaBarcodeGrafico
        '
        Me.lblFileEtichettaBarcodeGrafico.Location = New System.Drawing.Point(8, 63)
        Me.lblFileEtichettaBarcodeGrafico.Name = "lblFileEtichettaBarcodeGrafico"
        Me.lblFileEtichettaBarcodeGrafico.Size = New System.Drawing.Size(300, 16)
        Me.lblFileEtichettaBarcodeGrafico.TabIndex = 3
        Me.lblFileEtichettaBarcodeGrafico.Text = "FileEtichettaBarcodeGrafico"
        '
        'txtFileEtichettaBarcodeGrafico
        '
        Me.txtFileEtichettaBarcodeGrafico.Location = New System.Drawing.Point(316, 60)
        Me.txtFileEtichettaBarcodeGrafico.Name = "txtFileEtichettaBarcodeGrafico"
        Me.txtFileEtichettaBarcodeGrafico.Size = New System.Drawing.Size(612, 20)
        Me.txtFileEtichettaBarcodeGrafico.TabIndex = 4
        '
        'chkStampaEtichetteDuplicaRigaPerQuantita
        '
        Me.chkStampaEtichetteDuplicaRigaPerQuantita.Location = New System.Drawing.Point(8, 86)
        Me.chkStampaEtichetteDuplicaRigaPerQuantita.Name = "chkStampaEtichetteDuplicaRigaPerQuantita"
        Me.chkStampaEtichetteDuplicaRigaPerQuantita.Size = New System.Drawing.Size(920, 20)
        Me.chkStampaEtichetteDuplicaRigaPerQuantita.TabIndex = 5
        Me.chkStampaEtichetteDuplicaRigaPerQuantita.Text = "StampaEtichetteDuplicaRigaPerQuantita"
        Me.chkStampaEtichetteDuplicaRigaPerQuantita.UseVisualStyleBackColor = True
        '
        'UiTabPage10
        '
        Me.UiTabPage10.Controls.Add(Me.chkCentraTestoEtichetta)
        Me.UiTabPage10.Controls.Add(Me.lblLunghezzaTestoEtichettaCodiceArticolo)
        Me.UiTabPage10.Controls.Add(Me.txtLunghezzaTestoEtichettaCodiceArticolo)
        Me.UiTabPage10.AutoScroll = True
        Me.UiTabPage10.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage10.Name = "UiTabPage10"
        Me.UiTabPage10.Size = New System.Drawing.Size(942, 144)
        Me.UiTabPage10.TabStop = True
        Me.UiTabPage10.Text = "TabPage10"
        '
        'chkCentraTestoEtichetta
        '
        Me.chkCentraTestoEtichetta.Location = New System.Drawing.Point(8, 8)
        Me.chkCentraTestoEtichetta.Name = "chkCentraTestoEtichetta"
        Me.chkCentraTestoEtichetta.Size = New System.Drawing.Size(920, 20)
        Me.chkCentraTestoEtichetta.TabIndex = 0
        Me.chkCentraTestoEtichetta.Text = "CentraTestoEtichetta"
        Me.chkCentraTestoEtichetta.UseVisualStyleBackColor = True
        '
        'lblLunghezzaTestoEtichettaCodiceArticolo
        '
        Me.lblLunghezzaTestoEtichettaCodiceArticolo.Location = New System.Drawing.Point(8, 37)
        Me.lblLunghezzaTestoEtichettaCodiceArticolo.Name = "lblLunghezzaTestoEtichettaCodiceArticolo"
        Me.lblLunghezzaTestoEtichettaCodiceArticolo.Size = New System.Drawing.Size(300, 16)
        Me.lblLunghezzaTestoEtichettaCodiceArticolo.TabIndex = 1
        Me.lblLunghezzaTestoEtichettaCodiceArticolo.Text = "LunghezzaTestoEtichettaCodiceArticolo"
        '
        'txtLunghezzaTestoEtichettaCodiceArticolo
        '
        Me.txtLunghezzaTestoEtichettaCodiceArticolo.Location = New System.Drawing.Point(316, 34)
        Me.txtLunghezzaTestoEtichettaCodiceArticolo.Name = "txtLunghezzaTestoEtichettaCodiceArticolo"
        Me.txtLunghezzaTestoEtichettaCodiceArticolo.Size = New System.Drawing.Size(612, 20)
        Me.txtLunghezzaTestoEtichettaCodiceArticolo.TabIndex = 2
        '
        'UiTabPage11
        '
        Me.UiTabPage11.Controls.Add(Me.chkStampaEtichetteSeparatore)
        Me.UiTabPage11.Controls.Add(Me.lblFileSeparatoreEtichettaBarcode)
        Me.UiTabPage11.Controls.Add(Me.txtFileSeparatoreEtichettaBarcode)
        Me.UiTabPage11.Controls.Add(Me.lblFileSeparatoreEtichettaBarcodeGrafico)
        Me.UiTabPage11.Controls.Add(Me.txtFileSeparatoreEtichettaBarcodeGrafico)
        Me.UiTabPage11.Controls.Add(Me.chkStampaEtichetteAggiungiPercentuale)
        Me.UiTabPage11.Controls.Add(Me.lblStampaEtichettePercentuale)
        Me.UiTabPage11.Controls.Add(Me.txtStampaEtichettePercentuale)
        Me.UiTabPage11.AutoScroll = True
        Me.UiTabPage11.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage11.Name = "UiTabPage11"
        Me.UiTabPage11.Size = New System.Drawing.Size(942, 144)
        Me.UiTabPage11.TabStop = True
        Me.UiTabPage11.Text = "TabPage11"
        '
        'chkStampaEtichetteSeparatore
        '
        Me.chkStampaEtichetteSeparatore.Location = New System.Drawing.Point(8, 8)
        Me.chkStampaEtichetteSeparatore.Name = "chkStampaEtichetteSeparatore"
        Me.chkStampaEtichetteSeparatore.Size = New System.Drawing.Size(920, 20)
        Me.chkStampaEtichetteSeparatore.TabIndex = 0
        Me.chkStampaEtichetteSeparatore.Text = "StampaEtichetteSeparatore"
        Me.chkStampaEtichetteSeparatore.UseVisualStyleBackColor = True
        '
        'lblFileSeparatoreEtichettaBarcode
        '
        Me.lblFileSeparatoreEtichettaBarcode.Location = New System.Drawing.Point(8, 37)
        Me.lblFileSeparatoreEtichettaBarcode.Name = "lblFileSeparatoreEtichettaBarcode"
        Me.lblFileSeparatoreEtichettaBarcode.Size = New System.Drawing.Size(300, 16)
        Me.lblFileSeparatoreEtichettaBarcode.TabIndex = 1
        Me.lblFileSeparatoreEtichettaBarcode.Text = "FileSeparatoreEtichettaBarcode"
        '
        'txtFileSeparatoreEtichettaBarcode
        '
        Me.txtFileSeparatoreEtichettaBarcode.Location = New System.Drawing.Point(316, 34)
        Me.txtFileSeparatoreEtichettaBarcode.Name = "txtFileSeparatoreEtichettaBarcode"
        Me.txtFileSeparatoreEtichettaBarcode.Size = New System.Drawing.Size(612, 20)
        Me.txtFileSeparatoreEtichettaBarcode.TabIndex = 2
        '
        'lblFileSeparatoreEtichettaBarcodeGrafico
        '
        Me.lblFileSeparatoreEtichettaBarcodeGrafico.Location = New System.Drawing.Point(8, 63)
        Me.lblFileSeparatoreEtichettaBarcodeGrafico.Name = "lblFileSeparatoreEtichettaBarcodeGrafico"
        Me.lblFileSeparatoreEtichettaBarcodeGrafico.Size = New System.Drawing.Size(300, 16)
        Me.lblFileSeparatoreEtichettaBarcodeGrafico.TabIndex = 3
        Me.lblFileSeparatoreEtichettaBarcodeGrafico.Text = "FileSeparatoreEtichettaBarcodeGrafico"
        '
        'txtFileSeparatoreEtichettaBarcodeGrafico
        '
        Me.txtFileSeparatoreEtichettaBarcodeGrafico.Location = New System.Drawing.Point(316, 60)
        Me.txtFileSeparatoreEtichettaBarcodeGrafico.Name = "txtFileSeparatoreEtichettaBarcodeGrafico"
        Me.txtFileSeparatoreEtichettaBarcodeGrafico.Size = New System.Drawing.Size(612, 20)
        Me.txtFileSeparatoreEtichettaBarcodeGrafico.TabIndex = 4
        '
        'chkStampaEtichetteAggiungiPercentuale
        '
        Me.chkStampaEtichetteAggiungiPercentuale.Location = New System.Drawing.Point(8, 86)
        Me.chkStampaEtichetteAggiungiPercentuale.Name = "chkStampaEtichetteAggiungiPercentuale"
        Me.chkStampaEtichetteAggiungiPercentuale.Size = New System.Drawing.Size(920, 20)
        Me.chkStampaEtichetteAggiungiPercentuale.TabIndex = 5
        Me.chkStampaEtichetteAggiungiPercentuale.Text = "StampaEtichetteAggiungiPercentuale"
        Me.chkStampaEtichetteAggiungiPercentuale.UseVisualStyleBackColor = True
        '
        'lblStampaEtichettePercentuale
        '
        Me.lblStampaEtichettePercentuale.Location = New System.Drawing.Point(8, 115)
        Me.lblStampaEtichettePercentuale.Name = "lblStampaEtichettePercentuale"
        Me.lblStampaEtichettePercentuale.Size = New System.Drawing.Size(300, 16)
        Me.lblStampaEtichettePercentuale.TabIndex = 6
        Me.lblStampaEtichettePercentuale.Text = "StampaEtichettePercentuale"
        '
        'txtStampaEtichettePercentuale
        '
        Me.txtStampaEtichettePercentuale.Location = New System.Drawing.Point(316, 112)
        Me.txtStampaEtichettePercentuale.Name = "txtStampaEtichettePercentuale"
        Me.txtStampaEtichettePercentuale.Size = New System.Drawing.Size(612, 20)
        Me.txtStampaEtichettePercentuale.TabIndex = 7
        '
        'uiPanelReport
        '
        Me.uiPanelReport.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelReport.InnerContainer = Me.uiPanelReportContainer
        Me.uiPanelReport.Location = New System.Drawing.Point(0, 0)
        Me.uiPanelReport.Name = "uiPanelReport"
        Me.uiPanelReport.Size = New System.Drawing.Size(1000, 627)
        Me.uiPanelReport.TabIndex = 0
        Me.uiPanelReport.Text = "PanelReport"
        '
        'uiPanelReportContainer
        '
        Me.uiPanelReportContainer.AutoScroll = True
        Me.uiPanelReportContainer.Controls.Add(Me.lblSogliaReportStatVenduto)
        Me.uiPanelReportContainer.Controls.Add(Me.txtSogliaReportStatVenduto)
        Me.uiPanelReportContainer.Controls.Add(Me.lblSogliaReportRiordino)
        Me.uiPanelReportContainer.Controls.Add(Me.txtSogliaReportRiordino)
        Me.uiPanelReportContainer.Controls.Add(Me.lblTimeoutCmdReport)
        Me.uiPanelReportContainer.Controls.Add(Me.txtTimeoutCmdReport)
        Me.uiPanelReportContainer.Controls.Add(Me.lblSogliaAvvisoGiacenza)
        Me.uiPanelReportContainer.Controls.Add(Me.txtSogliaAvvisoGiacenza)
        Me.uiPanelReportContainer.Controls.Add(Me.lblSoglia2AvvisoGiacenza)
        Me.uiPanelReportContainer.Controls.Add(Me.txtSoglia2AvvisoGiacenza)
        Me.uiPanelReportContainer.Controls.Add(Me.chkColoraGiacenza)
        Me.uiPanelReportContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiPanelReportContainer.Name = "uiPanelReportContainer"
        Me.uiPanelReportContainer.Size = New System.Drawing.Size(1000, 627)
        Me.uiPanelReportContainer.TabIndex = 0
        '
        'lblSogliaReportStatVenduto
        '
        Me.lblSogliaReportStatVenduto.Location = New System.Drawing.Point(8, 11)
        Me.lblSogliaReportStatVenduto.Name = "lblSogliaReportStatVenduto"
        Me.lblSogliaReportStatVenduto.Size = New System.Drawing.Size(300, 16)
        Me.lblSogliaReportStatVenduto.TabIndex = 0
        Me.lblSogliaReportStatVenduto.Text = "SogliaReportStatVenduto"
        '
        'txtSogliaReportStatVenduto
        '
        Me.txtSogliaReportStatVenduto.Location = New System.Drawing.Point(316, 8)
        Me.txtSogliaReportStatVenduto.Name = "txtSogliaReportStatVenduto"
        Me.txtSogliaReportStatVenduto.Size = New System.Drawing.Size(636, 20)
        Me.txtSogliaReportStatVenduto.TabIndex = 1
        '
        'lblSogliaReportRiordino
        '
        Me.lblSogliaReportRiordino.Location = New System.Drawing.Point(8, 37)
        Me.lblSogliaReportRiordino.Name = "lblSogliaReportRiordino"
        Me.lblSogliaReportRiordino.Size = New System.Drawing.Size(300, 16)
        Me.lblSogliaReportRiordino.TabIndex = 2
        Me.lblSogliaReportRiordino.Text = "SogliaReportRiordino"
        '
        'txtSogliaReportRiordino
        '
        Me.txtSogliaReportRiordino.Location = New System.Drawing.Point(316, 34)
        Me.txtSogliaReportRiordino.Name = "txtSogliaReportRiordino"
        Me.txtSogliaReportRiordino.Size = New System.Drawing.Size(636, 20)
        Me.txtSogliaReportRiordino.TabIndex = 3
        '
        'lblTimeoutCmdReport
        '
        Me.lblTimeoutCmdReport.Location = New System.Drawing.Point(8, 63)
        Me.lblTimeoutCmdReport.Name = "lblTimeoutCmdReport"
        Me.lblTimeoutCmdReport.Size = New System.Drawing.Size(300, 16)
        Me.lblTimeoutCmdReport.TabIndex = 4
        Me.lblTimeoutCmdReport.Text = "TimeoutCmdReport"
        '
        'txtTimeoutCmdReport
        '
        Me.txtTimeoutCmdReport.Location = New System.Drawing.Point(316, 60)
        Me.txtTimeoutCmdReport.Name = "txtTimeoutCmdReport"
        Me.txtTimeoutCmdReport.Size = New System.Drawing.Size(636, 20)
        Me.txtTimeoutCmdReport.TabIndex = 5
        '
        'lblSogliaAvvisoGiacenza
        '
        Me.lblSogliaAvvisoGiacenza.Location = New System.Drawing.Point(8, 89)
        Me.lblSogliaAvvisoGiacenza.Name = "lblSogliaAvvisoGiacenza"
        Me.lblSogliaAvvisoGiacenza.Size = New System.Drawing.Size(300, 16)
        Me.lblSogliaAvvisoGiacenza.TabIndex = 6
        Me.lblSogliaAvvisoGiacenza.Text = "SogliaAvvisoGiacenza"
        '
        'txtSogliaAvvisoGiacenza
        '
        Me.txtSogliaAvvisoGiacenza.Location = New System.Drawing.Point(316, 86)
        Me.txtSogliaAvvisoGiacenza.Name = "txtSogliaAvvisoGiacenza"
        Me.txtSogliaAvvisoGiacenza.Size = New System.Drawing.Size(636, 20)
        Me.txtSogliaAvvisoGiacenza.TabIndex = 7
        '
        'lblSoglia2AvvisoGiacenza
        '
        Me.lblSoglia2AvvisoGiacenza.Location = New System.Drawing.Point(8, 115)
        Me.lblSoglia2AvvisoGiacenza.Name = "lblSoglia2AvvisoGiacenza"
        Me.lblSoglia2AvvisoGiacenza.Size = New System.Drawing.Size(300, 16)
        Me.lblSoglia2AvvisoGiacenza.TabIndex = 8
        Me.lblSoglia2AvvisoGiacenza.Text = "Soglia2AvvisoGiacenza"
        '
        'txtSoglia2AvvisoGiacenza
        '
        Me.txtSoglia2AvvisoGiacenza.Location = New System.Drawing.Point(316, 112)
        Me.txtSoglia2AvvisoGiacenza.Name = "txtSoglia2AvvisoGiacenza"
        Me.txtSoglia2AvvisoGiacenza.Size = New System.Drawing.Size(636, 20)
        Me.txtSoglia2AvvisoGiacenza.TabIndex = 9
        '
        'chkColoraGiacenza
        '
        Me.chkColoraGiacenza.Location = New System.Drawing.Point(8, 138)
        Me.chkColoraGiacenza.Name = "chkColoraGiacenza"
        Me.chkColoraGiacenza.Size = New System.Drawing.Size(944, 20)
        Me.chkColoraGiacenza.TabIndex = 10
        Me.chkColoraGiacenza.Text = "ColoraGiacenza"
        Me.chkColoraGiacenza.UseVisualStyleBackColor = True
        '
        'uiBolle
        '
        Me.uiBolle.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiBolle.InnerContainer = Me.uiPanelBolleContainer
        Me.uiBolle.Location = New System.Drawing.Point(0, 0)
        Me.uiBolle.Name = "uiBolle"
        Me.uiBolle.Size = New System.Drawing.Size(1000, 627)
        Me.uiBolle.TabIndex = 0
        Me.uiBolle.Text = "Bolle"
        '
        'uiPanelBolleContainer
        '
        Me.uiPanelBolleContainer.AutoScroll = True
        Me.uiPanelBolleContainer.Controls.Add(Me.lblSconto1)
        Me.uiPanelBolleContainer.Controls.Add(Me.txtSconto1)
        Me.uiPanelBolleContainer.Controls.Add(Me.lblSconto2)
        Me.uiPanelBolleContainer.Controls.Add(Me.txtSconto2)
        Me.uiPanelBolleContainer.Controls.Add(Me.lblSconto3)
        Me.uiPanelBolleContainer.Controls.Add(Me.txtSconto3)
        Me.uiPanelBolleContainer.Controls.Add(Me.lblSogliaPrezzoDiverso)
        Me.uiPanelBolleContainer.Controls.Add(Me.txtSogliaPrezzoDiverso)
        Me.uiPanelBolleContainer.Controls.Add(Me.chkBloccoPrezzoClient)
        Me.uiPanelBolleContainer.Controls.Add(Me.lblFasciaPrezzo)
        Me.uiPanelBolleContainer.Controls.Add(Me.txtFasciaPrezzo)
        Me.uiPanelBolleContainer.Controls.Add(Me.chkAbilitaCambioFasciaPrezzo)
        Me.uiPanelBolleContainer.Controls.Add(Me.UiGroupBox10)
        Me.uiPanelBolleContainer.Controls.Add(Me.UiTabBolle)
        Me.uiPanelBolleContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiPanelBolleContainer.Name = "uiPanelBolleContainer"
        Me.uiPanelBolleContainer.Size = New System.Drawing.Size(1000, 627)
        Me.uiPanelBolleContainer.TabIndex = 0
        '
        'lblSconto1
        '
        Me.lblSconto1.Location = New System.Drawing.Point(8, 11)
        Me.lblSconto1.Name = "lblSconto1"
        Me.lblSconto1.Size = New System.Drawing.Size(300, 16)
        Me.lblSconto1.TabIndex = 0
        Me.lblSconto1.Text = "Sconto1"
        '
        'txtSconto1
        '
        Me.txtSconto1.Location = New System.Drawing.Point(316, 8)
        Me.txtSconto1.Name = "txtSconto1"
        Me.txtSconto1.Size = New System.Drawing.Size(636, 20)
        Me.txtSconto1.TabIndex = 1
        '
        'lblSconto2
        '
        Me.lblSconto2.Location = New System.Drawing.Point(8, 37)
        Me.lblSconto2.Name = "lblSconto2"
        Me.lblSconto2.Size = New System.Drawing.Size(300, 16)
        Me.lblSconto2.TabIndex = 2
        Me.lblSconto2.Text = "Sconto2"
        '
        'txtSconto2
        '
        Me.txtSconto2.Location = New System.Drawing.Point(316, 34)
        Me.txtSconto2.Name = "txtSconto2"
        Me.txtSconto2.Size = New System.Drawing.Size(636, 20)
        Me.txtSconto2.TabIndex = 3
        '
        'lblSconto3
        '
        Me.lblSconto3.Location = New System.Drawing.Point(8, 63)
        Me.lblSconto3.Name = "lblSconto3"
        Me.lblSconto3.Size = New System.Drawing.Size(300, 16)
        Me.lblSconto3.TabIndex = 4
        Me.lblSconto3.Text = "Sconto3"
        '
        'txtSconto3
        '
        Me.txtSconto3.Location = New System.Drawing.Point(316, 60)
        Me.txtSconto3.Name = "txtSconto3"
        Me.txtSconto3.Size = New System.Drawing.Size(636, 20)
        Me.txtSconto3.TabIndex = 5
        '
        'lblSogliaPrezzoDiverso
        '
        Me.lblSogliaPrezzoDiverso.Location = New System.Drawing.Point(8, 89)
        Me.lblSogliaPrezzoDiverso.Name = "lblSogliaPrezzoDiverso"
        Me.lblSogliaPrezzoDiverso.Size = New System.Drawing.Size(300, 16)
        Me.lblSogliaPrezzoDiverso.TabIndex = 6
        Me.lblSogliaPrezzoDiverso.Text = "SogliaPrezzoDiverso"
        '
        'txtSogliaPrezzoDiverso
        '
        Me.txtSogliaPrezzoDiverso.Location = New System.Drawing.Point(316, 86)
        Me.txtSogliaPrezzoDiverso.Name = "txtSogliaPrezzoDiverso"
        Me.txtSogliaPrezzoDiverso.Size = New System.Drawing.Size(636, 20)
        Me.txtSogliaPrezzoDiverso.TabIndex = 7
        '
        'chkBloccoPrezzoClient
        '
        Me.chkBloccoPrezzoClient.Location = New System.Drawing.Point(8, 112)
        Me.chkBloccoPrezzoClient.Name = "chkBloccoPrezzoClient"
        Me.chkBloccoPrezzoClient.Size = New System.Drawing.Size(944, 20)
        Me.chkBloccoPrezzoClient.TabIndex = 8
        Me.chkBloccoPrezzoClient.Text = "BloccoPrezzoClient"
        Me.chkBloccoPrezzoClient.UseVisualStyleBackColor = True
        '
        'lblFasciaPrezzo
        '
        Me.lblFasciaPrezzo.Location = New System.Drawing.Point(8, 141)
        Me.lblFasciaPrezzo.Name = "lblFasciaPrezzo"
        Me.lblFasciaPrezzo.Size = New System.Drawing.Size(300, 16)
        Me.lblFasciaPrezzo.TabIndex = 9
        Me.lblFasciaPrezzo.Text = "FasciaPrezzo"
        '
        'txtFasciaPrezzo
        '
        Me.txtFasciaPrezzo.Location = New System.Drawing.Point(316, 138)
        Me.txtFasciaPrezzo.Name = "txtFasciaPrezzo"
        Me.txtFasciaPrezzo.Size = New System.Drawing.Size(636, 20)
        Me.txtFasciaPrezzo.TabIndex = 10
        '
        'chkAbilitaCambioFasciaPrezzo
        '
        Me.chkAbilitaCambioFasciaPrezzo.Location = New System.Drawing.Point(8, 164)
        Me.chkAbilitaCambioFasciaPrezzo.Name = "chkAbilitaCambioFasciaPrezzo"
        Me.chkAbilitaCambioFasciaPrezzo.Size = New System.Drawing.Size(944, 20)
        Me.chkAbilitaCambioFasciaPrezzo.TabIndex = 11
        Me.chkAbilitaCambioFasciaPrezzo.Text = "AbilitaCambioFasciaPrezzo"
        Me.chkAbilitaCambioFasciaPrezzo.UseVisualStyleBackColor = True
        '
        'UiGroupBox10
        '
        Me.UiGroupBox10.Controls.Add(Me.chkRaggruppaBolle)
        Me.UiGroupBox10.Controls.Add(Me.chkChiediStagioneTR)
        Me.UiGroupBox10.Controls.Add(Me.optPrezzo)
        Me.UiGroupBox10.Controls.Add(Me.optCosto)
        Me.UiGroupBox10.Controls.Add(Me.UiButton3)
        Me.UiGroupBox10.Location = New System.Drawing.Point(8, 190)
        Me.UiGroupBox10.Name = "UiGroupBox10"
        Me.UiGroupBox10.Size = New System.Drawing.Size(944, 158)
        Me.UiGroupBox10.TabIndex = 12
        '
        'chkRaggruppaBolle
        '
        Me.chkRaggruppaBolle.Location = New System.Drawing.Point(8, 20)
        Me.chkRaggruppaBolle.Name = "chkRaggruppaBolle"
        Me.chkRaggruppaBolle.Size = New System.Drawing.Size(928, 20)
        Me.chkRaggruppaBolle.TabIndex = 0
        Me.chkRaggruppaBolle.Text = "RaggruppaBolle"
        Me.chkRaggruppaBolle.UseVisualStyleBackColor = True
        '
        'chkChiediStagioneTR
        '
        Me.chkChiediStagioneTR.Location = New System.Drawing.Point(8, 46)
        Me.chkChiediStagioneTR.Name = "chkChiediStagioneTR"
        Me.chkChiediStagioneTR.Size = New System.Drawing.Size(928, 20)
        Me.chkChiediStagioneTR.TabIndex = 1
        Me.chkChiediStagioneTR.Text = "ChiediStagioneTR"
        Me.chkChiediStagioneTR.UseVisualStyleBackColor = True
        '
        'optPrezzo
        '
        Me.optPrezzo.Location = New System.Drawing.Point(8, 72)
        Me.optPrezzo.Name = "optPrezzo"
        Me.optPrezzo.Size = New System.Drawing.Size(928, 20)
        Me.optPrezzo.TabIndex = 2
        Me.optPrezzo.Text = "Prezzo"
        '
        'optCosto
        '
        Me.optCosto.Location = New System.Drawing.Point(8, 98)
        Me.optCosto.Name = "optCosto"
        Me.optCosto.Size = New System.Drawing.Size(928, 20)
        Me.optCosto.TabIndex = 3
        Me.optCosto.Text = "Costo"
        '
        'UiButton3
        '
        Me.UiButton3.Location = New System.Drawing.Point(8, 124)
        Me.UiButton3.Name = "UiButton3"
        Me.UiButton3.Size = New System.Drawing.Size(200, 24)
        Me.UiButton3.TabIndex = 4
        Me.UiButton3.Text = "Button3"
        '
        'UiTabBolle
        '
        Me.UiTabBolle.Location = New System.Drawing.Point(8, 354)
        Me.UiTabBolle.Name = "UiTabBolle"
        Me.UiTabBolle.Size = New System.Drawing.Size(944, 223)
        Me.UiTabBolle.TabIndex = 13
        Me.UiTabBolle.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.UiTabPageColonneBolle, Me.UiTabPageStampaBolle, Me.UiTabPageFatturaBolle, Me.UiTabPagePLBolle, Me.UiTabPageMailBolle})
        '
        'UiTabPageColonneBolle
        '
        Me.UiTabPageColonneBolle.Controls.Add(Me.optCostoCostoScontato)
        Me.UiTabPageColonneBolle.Controls.Add(Me.optCostoPrezzo)
        Me.UiTabPageColonneBolle.Controls.Add(Me.chkNumeroContatoreBollaProgressivoInclusiEliminati)
        Me.UiTabPageColonneBolle.AutoScroll = True
        Me.UiTabPageColonneBolle.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPageColonneBolle.Name = "UiTabPageColonneBolle"
        Me.UiTabPageColonneBolle.Size = New System.Drawing.Size(942, 201)
        Me.UiTabPageColonneBolle.TabStop = True
        Me.UiTabPageColonneBolle.Text = "ColonneBolle"
        '
        'optCostoCostoScontato
        '
        Me.optCostoCostoScontato.Location = New System.Drawing.Point(8, 8)
        Me.optCostoCostoScontato.Name = "optCostoCostoScontato"
        Me.optCostoCostoScontato.Size = New System.Drawing.Size(920, 20)
        Me.optCostoCostoScontato.TabIndex = 0
        Me.optCostoCostoScontato.Text = "CostoCostoScontato"
        '
        'optCostoPrezzo
        '
        Me.optCostoPrezzo.Location = New System.Drawing.Point(8, 34)
        Me.optCostoPrezzo.Name = "optCostoPrezzo"
        Me.optCostoPrezzo.Size = New System.Drawing.Size(920, 20)
        Me.optCostoPrezzo.TabIndex = 1
        Me.optCostoPrezzo.Text = "CostoPrezzo"
        '
        'chkNumeroContatoreBollaProgressivoInclusiEliminati
        '
        Me.chkNumeroContatoreBollaProgressivoInclusiEliminati.Location = New System.Drawing.Point(8, 60)
        Me.chkNumeroContatoreBollaProgressivoInclusiEliminati.Name = "chkNumeroContatoreBollaProgressivoInclusiEliminati"
        Me.chkNumeroContatoreBollaProgressivoInclusiEliminati.Size = New System.Drawing.Size(920, 20)
        Me.chkNumeroContatoreBollaProgressivoInclusiEliminati.TabIndex = 2
        Me.chkNumeroContatoreBollaProgressivoInclusiEliminati.Text = "NumeroContatoreBollaProgressivoInclusiEliminati"
        Me.chkNumeroContatoreBollaProgressivoInclusiEliminati.UseVisualStyleBackColor = True
        '
        'UiTabPageStampaBolle
        '
        Me.UiTabPageStampaBolle.Controls.Add(Me.chkStampaBollaSalvata)
        Me.UiTabPageStampaBolle.Controls.Add(Me.gbArticoli)
        Me.UiTabPageStampaBolle.Controls.Add(Me.chkBolleStampaPreConto)
        Me.UiTabPageStampaBolle.Controls.Add(Me.lblBolleStampaCodicePreConto)
        Me.UiTabPageStampaBolle.Controls.Add(Me.txtBolleStampaCodicePreConto)
        Me.UiTabPageStampaBolle.AutoScroll = True
        Me.UiTabPageStampaBolle.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPageStampaBolle.Name = "UiTabPageStampaBolle"
        Me.UiTabPageStampaBolle.Size = New System.Drawing.Size(942, 201)
        Me.UiTabPageStampaBolle.TabStop = True
        Me.UiTabPageStampaBolle.Text = "StampaBolle"
        '
        'chkStampaBollaSalvata
        '
        Me.chkStampaBollaSalvata.Location = New System.Drawing.Point(8, 8)
        Me.chkStampaBollaSalvata.Name = "chkStampaBollaSalvata"
        Me.chkStampaBollaSalvata.Size = New System.Drawing.Size(920, 20)
        Me.chkStampaBollaSalvata.TabIndex = 0
        Me.chkStampaBollaSalvata.Text = "StampaBollaSalvata"
        Me.chkStampaBollaSalvata.UseVisualStyleBackColor = True
        '
        'gbArticoli
        '
        Me.gbArticoli.Controls.Add(Me.lblOrdinamento)
        Me.gbArticoli.Controls.Add(Me.cmbOrdinamento)
        Me.gbArticoli.Controls.Add(Me.optStampaArticolo)
        Me.gbArticoli.Controls.Add(Me.optStampaTagliaColore)
        Me.gbArticoli.Location = New System.Drawing.Point(8, 34)
        Me.gbArticoli.Name = "gbArticoli"
        Me.gbArticoli.Size = New System.Drawing.Size(920, 103)
        Me.gbArticoli.TabStop = False
        Me.gbArticoli.Text = "Articoli"
        '
        'lblOrdinamento
        '
        Me.lblOrdinamento.Location = New System.Drawing.Point(8, 23)
        Me.lblOrdinamento.Name = "lblOrdinamento"
        Me.lblOrdinamento.Size = New System.Drawing.Size(300, 16)
        Me.lblOrdinamento.TabIndex = 0
        Me.lblOrdinamento.Text = "Ordinamento"
        '
        'cmbOrdinamento
        '
        Me.cmbOrdinamento.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        cmbOrdinamento_Item1.Text = "Codice Articolo"
        cmbOrdinamento_Item1.Value = "Articolo, Taglia, Colore, Descrizione"
        cmbOrdinamento_Item2.Text = "Descrizione Articolo"
        cmbOrdinamento_Item2.Value = "Descrizione,Articolo,Taglia,Colore"
        cmbOrdinamento_Item3.Text = "Ordine di inserimento"
        cmbOrdinamento_Item3.Value = "Riga"
        Me.cmbOrdinamento.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {cmbOrdinamento_Item1, cmbOrdinamento_Item2, cmbOrdinamento_Item3})
        Me.cmbOrdinamento.Location = New System.Drawing.Point(316, 20)
        Me.cmbOrdinamento.Name = "cmbOrdinamento"
        Me.cmbOrdinamento.Size = New System.Drawing.Size(596, 21)
        Me.cmbOrdinamento.TabIndex = 1
        '
        'optStampaArticolo
        '
        Me.optStampaArticolo.Location = New System.Drawing.Point(8, 47)
        Me.optStampaArticolo.Name = "optStampaArticolo"
        Me.optStampaArticolo.Size = New System.Drawing.Size(904, 20)
        Me.optStampaArticolo.TabIndex = 2
        Me.optStampaArticolo.Text = "StampaArticolo"
        '
        'optStampaTagliaColore
        '
        Me.optStampaTagliaColore.Location = New System.Drawing.Point(8, 73)
        Me.optStampaTagliaColore.Name = "optStampaTagliaColore"
        Me.optStampaTagliaColore.Size = New System.Drawing.Size(904, 20)
        Me.optStampaTagliaColore.TabIndex = 3
        Me.optStampaTagliaColore.Text = "StampaTagliaColore"
        '
        'chkBolleStampaPreConto
        '
        Me.chkBolleStampaPreConto.Location = New System.Drawing.Point(8, 143)
        Me.chkBolleStampaPreConto.Name = "chkBolleStampaPreConto"
        Me.chkBolleStampaPreConto.Size = New System.Drawing.Size(920, 20)
        Me.chkBolleStampaPreConto.TabIndex = 2
        Me.chkBolleStampaPreConto.Text = "BolleStampaPreConto"
        Me.chkBolleStampaPreConto.UseVisualStyleBackColor = True
        '
        'lblBolleStampaCodicePreConto
        '
        Me.lblBolleStampaCodicePreConto.Location = New System.Drawing.Point(8, 172)
        Me.lblBolleStampaCodicePreConto.Name = "lblBolleStampaCodicePreConto"
        Me.lblBolleStampaCodicePreConto.Size = New System.Drawing.Size(300, 16)
        Me.lblBolleStampaCodicePreConto.TabIndex = 3
        Me.lblBolleStampaCodicePreConto.Text = "BolleStampaCodicePreConto"
        '
        'txtBolleStampaCodicePreConto
        '
        Me.txtBolleStampaCodicePreConto.Location = New System.Drawing.Point(316, 169)
        Me.txtBolleStampaCodicePreConto.Name = "txtBolleStampaCodicePreConto"
        Me.txtBolleStampaCodicePreConto.Size = New System.Drawing.Size(612, 20)
        Me.txtBolleStampaCodicePreConto.TabIndex = 4
        '
        'UiTabPageFatturaBolle
        '
        Me.UiTabPageFatturaBolle.Controls.Add(Me.chkAbilitaFatture)
        Me.UiTabPageFatturaBolle.Controls.Add(Me.chkChiediNDocOrigineFatt)
        Me.UiTabPageFatturaBolle.Controls.Add(Me.chkStampaFatturaSalvata)
        Me.UiTabPageFatturaBolle.Controls.Add(Me.chkNote1InFattura)
        Me.UiTabPageFatturaBolle.Controls.Add(Me.lblIVAOmaggi)
        Me.UiTabPageFatturaBolle.Controls.Add(Me.txtIVAOmaggi)
        Me.UiTabPageFatturaBolle.AutoScroll = True
        Me.UiTabPageFatturaBolle.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPageFatturaBolle.Name = "UiTabPageFatturaBolle"
        Me.UiTabPageFatturaBolle.Size = New System.Drawing.Size(942, 201)
        Me.UiTabPageFatturaBolle.TabStop = True
        Me.UiTabPageFatturaBolle.Text = "FatturaBolle"
        '
        'chkAbilitaFatture
        '
        Me.chkAbilitaFatture.Location = New System.Drawing.Point(8, 8)
        Me.chkAbilitaFatture.Name = "chkAbilitaFatture"
        Me.chkAbilitaFatture.Size = New System.Drawing.Size(920, 20)
        Me.chkAbilitaFatture.TabIndex = 0
        Me.chkAbilitaFatture.Text = "AbilitaFatture"
        Me.chkAbilitaFatture.UseVisualStyleBackColor = True
        '
        'chkChiediNDocOrigineFatt
        '
        Me.chkChiediNDocOrigineFatt.Location = New System.Drawing.Point(8, 34)
        Me.chkChiediNDocOrigineFatt.Name = "chkChiediNDocOrigineFatt"
        Me.chkChiediNDocOrigineFatt.Size = New System.Drawing.Size(920, 20)
        Me.chkChiediNDocOrigineFatt.TabIndex = 1
        Me.chkChiediNDocOrigineFatt.Text = "ChiediNDocOrigineFatt"
        Me.chkChiediNDocOrigineFatt.UseVisualStyleBackColor = True
        '
        'chkStampaFatturaSalvata
        '
        Me.chkStampaFatturaSalvata.Location = New System.Drawing.Point(8, 60)
        Me.chkStampaFatturaSalvata.Name = "chkStampaFatturaSalvata"
        Me.chkStampaFatturaSalvata.Size = New System.Drawing.Size(920, 20)
        Me.chkStampaFatturaSalvata.TabIndex = 2
        Me.chkStampaFatturaSalvata.Text = "StampaFatturaSalvata"
        Me.chkStampaFatturaSalvata.UseVisualStyleBackColor = True
        '
        'chkNote1InFattura
        '
        Me.chkNote1InFattura.Location = New System.Drawing.Point(8, 86)
        Me.chkNote1InFattura.Name = "chkNote1InFattura"
        Me.chkNote1InFattura.Size = New System.Drawing.Size(920, 20)
        Me.chkNote1InFattura.TabIndex = 3
        Me.chkNote1InFattura.Text = "Note1InFattura"
        Me.chkNote1InFattura.UseVisualStyleBackColor = True
        '
        'lblIVAOmaggi
        '
        Me.lblIVAOmaggi.Location = New System.Drawing.Point(8, 115)
        Me.lblIVAOmaggi.Name = "lblIVAOmaggi"
        Me.lblIVAOmaggi.Size = New System.Drawing.Size(300, 16)
        Me.lblIVAOmaggi.TabIndex = 4
        Me.lblIVAOmaggi.Text = "IVAOmaggi"
        '
        'txtIVAOmaggi
        '
        Me.txtIVAOmaggi.Location = New System.Drawing.Point(316, 112)
        Me.txtIVAOmaggi.Name = "txtIVAOmaggi"
        Me.txtIVAOmaggi.Size = New System.Drawing.Size(612, 20)
        Me.txtIVAOmaggi.TabIndex = 5
        '
        'UiTabPagePLBolle
        '
        Me.UiTabPagePLBolle.Controls.Add(Me.chkAbilitaBolleToPL)
        Me.UiTabPagePLBolle.Controls.Add(Me.chkChiediPathBolleToPL)
        Me.UiTabPagePLBolle.Controls.Add(Me.chkCreaPLdaBolla)
        Me.UiTabPagePLBolle.Controls.Add(Me.checkPLDaCaricare)
        Me.UiTabPagePLBolle.Controls.Add(Me.chkPLCaricaSoloListinoConPrezzoECostoNoZero)
        Me.UiTabPagePLBolle.AutoScroll = True
        Me.UiTabPagePLBolle.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPagePLBolle.Name = "UiTabPagePLBolle"
        Me.UiTabPagePLBolle.Size = New System.Drawing.Size(942, 201)
        Me.UiTabPagePLBolle.TabStop = True
        Me.UiTabPagePLBolle.Text = "PLBolle"
        '
        'chkAbilitaBolleToPL
        '
        Me.chkAbilitaBolleToPL.Location = New System.Drawing.Point(8, 8)
        Me.chkAbilitaBolleToPL.Name = "chkAbilitaBolleToPL"
        Me.chkAbilitaBolleToPL.Size = New System.Drawing.Size(920, 20)
        Me.chkAbilitaBolleToPL.TabIndex = 0
        Me.chkAbilitaBolleToPL.Text = "AbilitaBolleToPL"
        Me.chkAbilitaBolleToPL.UseVisualStyleBackColor = True
        '
        'chkChiediPathBolleToPL
        '
        Me.chkChiediPathBolleToPL.Location = New System.Drawing.Point(8, 34)
        Me.chkChiediPathBolleToPL.Name = "chkChiediPathBolleToPL"
        Me.chkChiediPathBolleToPL.Size = New System.Drawing.Size(920, 20)
        Me.chkChiediPathBolleToPL.TabIndex = 1
        Me.chkChiediPathBolleToPL.Text = "ChiediPathBolleToPL"
        Me.chkChiediPathBolleToPL.UseVisualStyleBackColor = True
        '
        'chkCreaPLdaBolla
        '
        Me.chkCreaPLdaBolla.Location = New System.Drawing.Point(8, 60)
        Me.chkCreaPLdaBolla.Name = "chkCreaPLdaBolla"
        Me.chkCreaPLdaBolla.Size = New System.Drawing.Size(920, 20)
        Me.chkCreaPLdaBolla.TabIndex = 2
        Me.chkCreaPLdaBolla.Text = "CreaPLdaBolla"
        Me.chkCreaPLdaBolla.UseVisualStyleBackColor = True
        '
        'checkPLDaCaricare
        '
        Me.checkPLDaCaricare.Location = New System.Drawing.Point(8, 86)
        Me.checkPLDaCaricare.Name = "checkPLDaCaricare"
        Me.checkPLDaCaricare.Size = New System.Drawing.Size(920, 20)
        Me.checkPLDaCaricare.TabIndex = 3
        Me.checkPLDaCaricare.Text = "PLDaCaricare"
        Me.checkPLDaCaricare.UseVisualStyleBackColor = True
        '
        'chkPLCaricaSoloListinoConPrezzoECostoNoZero
        '
        Me.chkPLCaricaSoloListinoConPrezzoECostoNoZero.Location = New System.Drawing.Point(8, 112)
        Me.chkPLCaricaSoloListinoConPrezzoECostoNoZero.Name = "chkPLCaricaSoloListinoConPrezzoECostoNoZero"
        Me.chkPLCaricaSoloListinoConPrezzoECostoNoZero.Size = New System.Drawing.Size(920, 20)
        Me.chkPLCaricaSoloListinoConPrezzoECostoNoZero.TabIndex = 4
        Me.chkPLCaricaSoloListinoConPrezzoECostoNoZero.Text = "PLCaricaSoloListinoConPrezzoECostoNoZero"
        Me.chkPLCaricaSoloListinoConPrezzoECostoNoZero.UseVisualStyleBackColor = True
        '
        'UiTabPageMailBolle
        '
        Me.UiTabPageMailBolle.Controls.Add(Me.chkInviaMailAlClienteDestinatario)
        Me.UiTabPageMailBolle.Controls.Add(Me.chkInviaMailAlNegozioDestinatario)
        Me.UiTabPageMailBolle.Controls.Add(Me.chkInviaMailAlNegozioMittente)
        Me.UiTabPageMailBolle.Controls.Add(Me.lblOggettoMailBolla)
        Me.UiTabPageMailBolle.Controls.Add(Me.txtOggettoMailBolla)
        Me.UiTabPageMailBolle.Controls.Add(Me.lblCorpoMailBolla)
        Me.UiTabPageMailBolle.Controls.Add(Me.txtCorpoMailBolla)
        Me.UiTabPageMailBolle.AutoScroll = True
        Me.UiTabPageMailBolle.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPageMailBolle.Name = "UiTabPageMailBolle"
        Me.UiTabPageMailBolle.Size = New System.Drawing.Size(942, 201)
        Me.UiTabPageMailBolle.TabStop = True
        Me.UiTabPageMailBolle.Text = "MailBolle"
        '
        'chkInviaMailAlClienteDestinatario
        '
        Me.chkInviaMailAlClienteDestinatario.Location = New System.Drawing.Point(8, 8)
        Me.chkInviaMailAlClienteDestinatario.Name = "chkInviaMailAlClienteDestinatario"
        Me.chkInviaMailAlClienteDestinatario.Size = New System.Drawing.Size(920, 20)
        Me.chkInviaMailAlClienteDestinatario.TabIndex = 0
        Me.chkInviaMailAlClienteDestinatario.Text = "InviaMailAlClienteDestinatario"
        Me.chkInviaMailAlClienteDestinatario.UseVisualStyleBackColor = True
        '
        'chkInviaMailAlNegozioDestinatario
        '
        Me.chkInviaMailAlNegozioDestinatario.Location = New System.Drawing.Point(8, 34)
        Me.chkInviaMailAlNegozioDestinatario.Name = "chkInviaMailAlNegozioDestinatario"
        Me.chkInviaMailAlNegozioDestinatario.Size = New System.Drawing.Size(920, 20)
        Me.chkInviaMailAlNegozioDestinatario.TabIndex = 1
        Me.chkInviaMailAlNegozioDestinatario.Text = "InviaMailAlNegozioDestinatario"
        Me.chkInviaMailAlNegozioDestinatario.UseVisualStyleBackColor = True
        '
        'chkInviaMailAlNegozioMittente
        '
        Me.chkInviaMailAlNegozioMittente.Location = New System.Drawing.Point(8, 60)
        Me.chkInviaMailAlNegozioMittente.Name = "chkInviaMailAlNegozioMittente"
        Me.chkInviaMailAlNegozioMittente.Size = New System.Drawing.Size(920, 20)
        Me.chkInviaMailAlNegozioMittente.TabIndex = 2
        Me.chkInviaMailAlNegozioMittente.Text = "InviaMailAlNegozioMittente"
        Me.chkInviaMailAlNegozioMittente.UseVisualStyleBackColor = True
        '
        'lblOggettoMailBolla
        '
        Me.lblOggettoMailBolla.Location = New System.Drawing.Point(8, 89)
        Me.lblOggettoMailBolla.Name = "lblOggettoMailBolla"
        Me.lblOggettoMailBolla.Size = New System.Drawing.Size(300, 16)
        Me.lblOggettoMailBolla.TabIndex = 3
        Me.lblOggettoMailBolla.Text = "OggettoMailBolla"
        '
        'txtOggettoMailBolla
        '
        Me.txtOggettoMailBolla.Location = New System.Drawing.Point(316, 86)
        Me.txtOggettoMailBolla.Name = "txtOggettoMailBolla"
        Me.txtOggettoMailBolla.Size = New System.Drawing.Size(612, 20)
        Me.txtOggettoMailBolla.TabIndex = 4
        '
        'lblCorpoMailBolla
        '
        Me.lblCorpoMailBolla.Location = New System.Drawing.Point(8, 115)
        Me.lblCorpoMailBolla.Name = "lblCorpoMailBolla"
        Me.lblCorpoMailBolla.Size = New System.Drawing.Size(300, 16)
        Me.lblCorpoMailBolla.TabIndex = 5
        Me.lblCorpoMailBolla.Text = "CorpoMailBolla"
        '
        'txtCorpoMailBolla
        '
        Me.txtCorpoMailBolla.Multiline = True
        Me.txtCorpoMailBolla.Location = New System.Drawing.Point(316, 112)
        Me.txtCorpoMailBolla.Name = "txtCorpoMailBolla"
        Me.txtCorpoMailBolla.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCorpoMailBolla.Size = New System.Drawing.Size(612, 60)
        Me.txtCorpoMailBolla.TabIndex = 6
        '
        'uiPL_Ordini
        '
        Me.uiPL_Ordini.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPL_Ordini.InnerContainer = Me.uiPL_OrdiniContainer
        Me.uiPL_Ordini.Location = New System.Drawing.Point(0, 0)
        Me.uiPL_Ordini.Name = "uiPL_Ordini"
        Me.uiPL_Ordini.Size = New System.Drawing.Size(1000, 627)
        Me.uiPL_Ordini.TabIndex = 0
        Me.uiPL_Ordini.Text = "PL_Ordini"
        '
        'uiPL_OrdiniContainer
        '
        Me.uiPL_OrdiniContainer.AutoScroll = True
        Me.uiPL_OrdiniContainer.Controls.Add(Me.chkBloccaDescrizione)
        Me.uiPL_OrdiniContainer.Controls.Add(Me.chkStagioneNonCorrente)
        Me.uiPL_OrdiniContainer.Controls.Add(Me.chkModificaArticoloDaOrdine)
        Me.uiPL_OrdiniContainer.Controls.Add(Me.chkChiediStagionePL)
        Me.uiPL_OrdiniContainer.Controls.Add(Me.chkCreaPLeOrdini)
        Me.uiPL_OrdiniContainer.Controls.Add(Me.chkScontaPL)
        Me.uiPL_OrdiniContainer.Controls.Add(Me.chkAbilitaGruppiTaglie)
        Me.uiPL_OrdiniContainer.Controls.Add(Me.chkOrdineCreaProgressivoAutomatico)
        Me.uiPL_OrdiniContainer.Controls.Add(Me.chkAbilitaPreElaborazionePL)
        Me.uiPL_OrdiniContainer.Controls.Add(Me.lblPreElaborazionePL)
        Me.uiPL_OrdiniContainer.Controls.Add(Me.txtPreElaborazionePL)
        Me.uiPL_OrdiniContainer.Controls.Add(Me.chkAbilitaPreElaborazioneOrdini)
        Me.uiPL_OrdiniContainer.Controls.Add(Me.chkImportFileTXTPLValorizzaBarcodeVuoti)
        Me.uiPL_OrdiniContainer.Controls.Add(Me.chkImportPLComeOutlet)
        Me.uiPL_OrdiniContainer.Controls.Add(Me.lblOutletValoreScontoDefaultCreazioneDoc)
        Me.uiPL_OrdiniContainer.Controls.Add(Me.txtOutletValoreScontoDefaultCreazioneDoc)
        Me.uiPL_OrdiniContainer.Controls.Add(Me.chkChiediStagioneInImportFileDiPackingListPerAnagrafica)
        Me.uiPL_OrdiniContainer.Controls.Add(Me.chkGetPrezzoDaListino)
        Me.uiPL_OrdiniContainer.Controls.Add(Me.chkGetPrezzoAnagraficaDaListino)
        Me.uiPL_OrdiniContainer.Controls.Add(Me.gbArticoloDefault)
        Me.uiPL_OrdiniContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiPL_OrdiniContainer.Name = "uiPL_OrdiniContainer"
        Me.uiPL_OrdiniContainer.Size = New System.Drawing.Size(1000, 627)
        Me.uiPL_OrdiniContainer.TabIndex = 0
        '
        'chkBloccaDescrizione
        '
        Me.chkBloccaDescrizione.Location = New System.Drawing.Point(8, 8)
        Me.chkBloccaDescrizione.Name = "chkBloccaDescrizione"
        Me.chkBloccaDescrizione.Size = New System.Drawing.Size(944, 20)
        Me.chkBloccaDescrizione.TabIndex = 0
        Me.chkBloccaDescrizione.Text = "BloccaDescrizione"
        Me.chkBloccaDescrizione.UseVisualStyleBackColor = True
        '
        'chkStagioneNonCorrente
        '
        Me.chkStagioneNonCorrente.Location = New System.Drawing.Point(8, 34)
        Me.chkStagioneNonCorrente.Name = "chkStagioneNonCorrente"
        Me.chkStagioneNonCorrente.Size = New System.Drawing.Size(944, 20)
        Me.chkStagioneNonCorrente.TabIndex = 1
        Me.chkStagioneNonCorrente.Text = "StagioneNonCorrente"
        Me.chkStagioneNonCorrente.UseVisualStyleBackColor = True
        '
        'chkModificaArticoloDaOrdine
        '
        Me.chkModificaArticoloDaOrdine.Location = New System.Drawing.Point(8, 60)
        Me.chkModificaArticoloDaOrdine.Name = "chkModificaArticoloDaOrdine"
        Me.chkModificaArticoloDaOrdine.Size = New System.Drawing.Size(944, 20)
        Me.chkModificaArticoloDaOrdine.TabIndex = 2
        Me.chkModificaArticoloDaOrdine.Text = "ModificaArticoloDaOrdine"
        Me.chkModificaArticoloDaOrdine.UseVisualStyleBackColor = True
        '
        'chkChiediStagionePL
        '
        Me.chkChiediStagionePL.Location = New System.Drawing.Point(8, 86)
        Me.chkChiediStagionePL.Name = "chkChiediStagionePL"
        Me.chkChiediStagionePL.Size = New System.Drawing.Size(944, 20)
        Me.chkChiediStagionePL.TabIndex = 3
        Me.chkChiediStagionePL.Text = "ChiediStagionePL"
        Me.chkChiediStagionePL.UseVisualStyleBackColor = True
        '
        'chkCreaPLeOrdini
        '
        Me.chkCreaPLeOrdini.Location = New System.Drawing.Point(8, 112)
        Me.chkCreaPLeOrdini.Name = "chkCreaPLeOrdini"
        Me.chkCreaPLeOrdini.Size = New System.Drawing.Size(944, 20)
        Me.chkCreaPLeOrdini.TabIndex = 4
        Me.chkCreaPLeOrdini.Text = "CreaPLeOrdini"
        Me.chkCreaPLeOrdini.UseVisualStyleBackColor = True
        '
        'chkScontaPL
        '
        Me.chkScontaPL.Location = New System.Drawing.Point(8, 138)
        Me.chkScontaPL.Name = "chkScontaPL"
        Me.chkScontaPL.Size = New System.Drawing.Size(944, 20)
        Me.chkScontaPL.TabIndex = 5
        Me.chkScontaPL.Text = "ScontaPL"
        Me.chkScontaPL.UseVisualStyleBackColor = True
        '
        'chkAbilitaGruppiTaglie
        '
        Me.chkAbilitaGruppiTaglie.Location = New System.Drawing.Point(8, 164)
        Me.chkAbilitaGruppiTaglie.Name = "chkAbilitaGruppiTaglie"
        Me.chkAbilitaGruppiTaglie.Size = New System.Drawing.Size(944, 20)
        Me.chkAbilitaGruppiTaglie.TabIndex = 6
        Me.chkAbilitaGruppiTaglie.Text = "AbilitaGruppiTaglie"
        Me.chkAbilitaGruppiTaglie.UseVisualStyleBackColor = True
        '
        'chkOrdineCreaProgressivoAutomatico
        '
        Me.chkOrdineCreaProgressivoAutomatico.Location = New System.Drawing.Point(8, 190)
        Me.chkOrdineCreaProgressivoAutomatico.Name = "chkOrdineCreaProgressivoAutomatico"
        Me.chkOrdineCreaProgressivoAutomatico.Size = New System.Drawing.Size(944, 20)
        Me.chkOrdineCreaProgressivoAutomatico.TabIndex = 7
        Me.chkOrdineCreaProgressivoAutomatico.Text = "OrdineCreaProgressivoAutomatico"
        Me.chkOrdineCreaProgressivoAutomatico.UseVisualStyleBackColor = True
        '
        'chkAbilitaPreElaborazionePL
        '
        Me.chkAbilitaPreElaborazionePL.Location = New System.Drawing.Point(8, 216)
        Me.chkAbilitaPreElaborazionePL.Name = "chkAbilitaPreElaborazionePL"
        Me.chkAbilitaPreElaborazionePL.Size = New System.Drawing.Size(944, 20)
        Me.chkAbilitaPreElaborazionePL.TabIndex = 8
        Me.chkAbilitaPreElaborazionePL.Text = "AbilitaPreElaborazionePL"
        Me.chkAbilitaPreElaborazionePL.UseVisualStyleBackColor = True
        '
        'lblPreElaborazionePL
        '
        Me.lblPreElaborazionePL.Location = New System.Drawing.Point(8, 245)
        Me.lblPreElaborazionePL.Name = "lblPreElaborazionePL"
        Me.lblPreElaborazionePL.Size = New System.Drawing.Size(300, 16)
        Me.lblPreElaborazionePL.TabIndex = 9
        Me.lblPreElaborazionePL.Text = "PreElaborazionePL"
        '
        'txtPreElaborazionePL
        '
        Me.txtPreElaborazionePL.Location = New System.Drawing.Point(316, 242)
        Me.txtPreElaborazionePL.Name = "txtPreElaborazionePL"
        Me.txtPreElaborazionePL.Size = New System.Drawing.Size(636, 20)
        Me.txtPreElaborazionePL.TabIndex = 10
        '
        'chkAbilitaPreElaborazioneOrdini
        '
        Me.chkAbilitaPreElaborazioneOrdini.Location = New System.Drawing.Point(8, 268)
        Me.chkAbilitaPreElaborazioneOrdini.Name = "chkAbilitaPreElaborazioneOrdini"
        Me.chkAbilitaPreElaborazioneOrdini.Size = New System.Drawing.Size(944, 20)
        Me.chkAbilitaPreElaborazioneOrdini.TabIndex = 11
        Me.chkAbilitaPreElaborazioneOrdini.Text = "AbilitaPreElaborazioneOrdini"
        Me.chkAbilitaPreElaborazioneOrdini.UseVisualStyleBackColor = True
        '
        'chkImportFileTXTPLValorizzaBarcodeVuoti
        '
        Me.chkImportFileTXTPLValorizzaBarcodeVuoti.Location = New System.Drawing.Point(8, 294)
        Me.chkImportFileTXTPLValorizzaBarcodeVuoti.Name = "chkImportFileTXTPLValorizzaBarcodeVuoti"
        Me.chkImportFileTXTPLValorizzaBarcodeVuoti.Size = New System.Drawing.Size(944, 20)
        Me.chkImportFileTXTPLValorizzaBarcodeVuoti.TabIndex = 12
        Me.chkImportFileTXTPLValorizzaBarcodeVuoti.Text = "ImportFileTXTPLValorizzaBarcodeVuoti"
        Me.chkImportFileTXTPLValorizzaBarcodeVuoti.UseVisualStyleBackColor = True
        '
        'chkImportPLComeOutlet
        '
        Me.chkImportPLComeOutlet.Location = New System.Drawing.Point(8, 320)
        Me.chkImportPLComeOutlet.Name = "chkImportPLComeOutlet"
        Me.chkImportPLComeOutlet.Size = New System.Drawing.Size(944, 20)
        Me.chkImportPLComeOutlet.TabIndex = 13
        Me.chkImportPLComeOutlet.Text = "ImportPLComeOutlet"
        Me.chkImportPLComeOutlet.UseVisualStyleBackColor = True
        '
        'lblOutletValoreScontoDefaultCreazioneDoc
        '
        Me.lblOutletValoreScontoDefaultCreazioneDoc.Location = New System.Drawing.Point(8, 349)
        Me.lblOutletValoreScontoDefaultCreazioneDoc.Name = "lblOutletValoreScontoDefaultCreazioneDoc"
        Me.lblOutletValoreScontoDefaultCreazioneDoc.Size = New System.Drawing.Size(300, 16)
        Me.lblOutletValoreScontoDefaultCreazioneDoc.TabIndex = 14
        Me.lblOutletValoreScontoDefaultCreazioneDoc.Text = "OutletValoreScontoDefaultCreazioneDoc"
        '
        'txtOutletValoreScontoDefaultCreazioneDoc
        '
        Me.txtOutletValoreScontoDefaultCreazioneDoc.Location = New System.Drawing.Point(316, 346)
        Me.txtOutletValoreScontoDefaultCreazioneDoc.Name = "txtOutletValoreScontoDefaultCreazioneDoc"
        Me.txtOutletValoreScontoDefaultCreazioneDoc.Size = New System.Drawing.Size(636, 20)
        Me.txtOutletValoreScontoDefaultCreazioneDoc.TabIndex = 15
        '
        'chkChiediStagioneInImportFileDiPackingListPerAnagrafica
        '
        Me.chkChiediStagioneInImportFileDiPackingListPerAnagrafica.Location = New System.Drawing.Point(8, 372)
        Me.chkChiediStagioneInImportFileDiPackingListPerAnagrafica.Name = "chkChiediStagioneInImportFileDiPackingListPerAnagrafica"
        Me.chkChiediStagioneInImportFileDiPackingListPerAnagrafica.Size = New System.Drawing.Size(944, 20)
        Me.chkChiediStagioneInImportFileDiPackingListPerAnagrafica.TabIndex = 16
        Me.chkChiediStagioneInImportFileDiPackingListPerAnagrafica.Text = "ChiediStagioneInImportFileDiPackingListPerAnagrafica"
        Me.chkChiediStagioneInImportFileDiPackingListPerAnagrafica.UseVisualStyleBackColor = True
        '
        'chkGetPrezzoDaListino
        '
        Me.chkGetPrezzoDaListino.Location = New System.Drawing.Point(8, 398)
        Me.chkGetPrezzoDaListino.Name = "chkGetPrezzoDaListino"
        Me.chkGetPrezzoDaListino.Size = New System.Drawing.Size(944, 20)
        Me.chkGetPrezzoDaListino.TabIndex = 17
        Me.chkGetPrezzoDaListino.Text = "GetPrezzoDaListino"
        Me.chkGetPrezzoDaListino.UseVisualStyleBackColor = True
        '
        'chkGetPrezzoAnagraficaDaListino
        '
        Me.chkGetPrezzoAnagraficaDaListino.Location = New System.Drawing.Point(8, 424)
        Me.chkGetPrezzoAnagraficaDaListino.Name = "chkGetPrezzoAnagraficaDaListino"
        Me.chkGetPrezzoAnagraficaDaListino.Size = New System.Drawing.Size(944, 20)
        Me.chkGetPrezzoAnagraficaDaListino.TabIndex = 18
        Me.chkGetPrezzoAnagraficaDaListino.Text = "GetPrezzoAnagraficaDaListino"
        Me.chkGetPrezzoAnagraficaDaListino.UseVisualStyleBackColor = True
        '
        'gbArticoloDefault
        '
        Me.gbArticoloDefault.Controls.Add(Me.chkForzaEsistenzaArtInCreaPL)
        Me.gbArticoloDefault.Controls.Add(Me.chkForzaStagioneArtInCreaPL)
        Me.gbArticoloDefault.Controls.Add(Me.lblQtaDefaultInCreaPL)
        Me.gbArticoloDefault.Controls.Add(Me.edQtaDefaultInCreaPL)
        Me.gbArticoloDefault.Location = New System.Drawing.Point(8, 450)
        Me.gbArticoloDefault.Name = "gbArticoloDefault"
        Me.gbArticoloDefault.Size = New System.Drawing.Size(944, 102)
        Me.gbArticoloDefault.TabIndex = 19
        Me.gbArticoloDefault.Text = "ArticoloDefault"
        '
        'chkForzaEsistenzaArtInCreaPL
        '
        Me.chkForzaEsistenzaArtInCreaPL.Location = New System.Drawing.Point(8, 20)
        Me.chkForzaEsistenzaArtInCreaPL.Name = "chkForzaEsistenzaArtInCreaPL"
        Me.chkForzaEsistenzaArtInCreaPL.Size = New System.Drawing.Size(928, 20)
        Me.chkForzaEsistenzaArtInCreaPL.TabIndex = 0
        Me.chkForzaEsistenzaArtInCreaPL.Text = "ForzaEsistenzaArtInCreaPL"
        '
        'chkForzaStagioneArtInCreaPL
        '
        Me.chkForzaStagioneArtInCreaPL.Location = New System.Drawing.Point(8, 46)
        Me.chkForzaStagioneArtInCreaPL.Name = "chkForzaStagioneArtInCreaPL"
        Me.chkForzaStagioneArtInCreaPL.Size = New System.Drawing.Size(928, 20)
        Me.chkForzaStagioneArtInCreaPL.TabIndex = 1
        Me.chkForzaStagioneArtInCreaPL.Text = "ForzaStagioneArtInCreaPL"
        '
        'lblQtaDefaultInCreaPL
        '
        Me.lblQtaDefaultInCreaPL.Location = New System.Drawing.Point(8, 75)
        Me.lblQtaDefaultInCreaPL.Name = "lblQtaDefaultInCreaPL"
        Me.lblQtaDefaultInCreaPL.Size = New System.Drawing.Size(300, 16)
        Me.lblQtaDefaultInCreaPL.TabIndex = 2
        Me.lblQtaDefaultInCreaPL.Text = "QtaDefaultInCreaPL"
        '
        'edQtaDefaultInCreaPL
        '
        Me.edQtaDefaultInCreaPL.Location = New System.Drawing.Point(316, 72)
        Me.edQtaDefaultInCreaPL.Name = "edQtaDefaultInCreaPL"
        Me.edQtaDefaultInCreaPL.Size = New System.Drawing.Size(620, 20)
        Me.edQtaDefaultInCreaPL.TabIndex = 3
        '
        'uiAnagrafica
        '
        Me.uiAnagrafica.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiAnagrafica.InnerContainer = Me.uiAnagraficaContainer
        Me.uiAnagrafica.Location = New System.Drawing.Point(0, 0)
        Me.uiAnagrafica.Name = "uiAnagrafica"
        Me.uiAnagrafica.Size = New System.Drawing.Size(1000, 627)
        Me.uiAnagrafica.TabIndex = 0
        Me.uiAnagrafica.Text = "Anagrafica"
        '
        'uiAnagraficaContainer
        '
        Me.uiAnagraficaContainer.AutoScroll = True
        Me.uiAnagraficaContainer.Controls.Add(Me.lblTipoGestioneArticolo)
        Me.uiAnagraficaContainer.Controls.Add(Me.cmbTipoGestioneArticolo)
        Me.uiAnagraficaContainer.Controls.Add(Me.lblLunghezzaMinArticolo)
        Me.uiAnagraficaContainer.Controls.Add(Me.txtLunghezzaMinArticolo)
        Me.uiAnagraficaContainer.Controls.Add(Me.lblLunghezzaMaxArticolo)
        Me.uiAnagraficaContainer.Controls.Add(Me.txtLunghezzaMaxArticolo)
        Me.uiAnagraficaContainer.Controls.Add(Me.lblLunghezzaMinBarcode)
        Me.uiAnagraficaContainer.Controls.Add(Me.txtLunghezzaMinBarcode)
        Me.uiAnagraficaContainer.Controls.Add(Me.lblLunghezzaMaxBarcode)
        Me.uiAnagraficaContainer.Controls.Add(Me.txtLunghezzaMaxBarcode)
        Me.uiAnagraficaContainer.Controls.Add(Me.lblLunghezzaMaxTg)
        Me.uiAnagraficaContainer.Controls.Add(Me.txtLunghezzaMaxTg)
        Me.uiAnagraficaContainer.Controls.Add(Me.lblLunghezzaMaxCOL)
        Me.uiAnagraficaContainer.Controls.Add(Me.txtLunghezzaMaxCOL)
        Me.uiAnagraficaContainer.Controls.Add(Me.chkIDArticoloDaBarcode)
        Me.uiAnagraficaContainer.Controls.Add(Me.chkCampiGerarchici)
        Me.uiAnagraficaContainer.Controls.Add(Me.chkCMPperTagliaColore)
        Me.uiAnagraficaContainer.Controls.Add(Me.lblArticoliGenerici)
        Me.uiAnagraficaContainer.Controls.Add(Me.edArticoliGenerici)
        Me.uiAnagraficaContainer.Controls.Add(Me.lblDescrizioniAggiuntivi)
        Me.uiAnagraficaContainer.Controls.Add(Me.txtDescrizioniAggiuntivi)
        Me.uiAnagraficaContainer.Controls.Add(Me.chkUsaGruppoComeReparto)
        Me.uiAnagraficaContainer.Controls.Add(Me.chkDisabilitaFiltroFornitore)
        Me.uiAnagraficaContainer.Controls.Add(Me.chkBarcodeAssociatoAPiuArticoli)
        Me.uiAnagraficaContainer.Controls.Add(Me.chkDesVarSegnalazioneDoppia)
        Me.uiAnagraficaContainer.Controls.Add(Me.tabAnagrafica)
        Me.uiAnagraficaContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiAnagraficaContainer.Name = "uiAnagraficaContainer"
        Me.uiAnagraficaContainer.Size = New System.Drawing.Size(1000, 627)
        Me.uiAnagraficaContainer.TabIndex = 0
        '
        'lblTipoGestioneArticolo
        '
        Me.lblTipoGestioneArticolo.Location = New System.Drawing.Point(8, 11)
        Me.lblTipoGestioneArticolo.Name = "lblTipoGestioneArticolo"
        Me.lblTipoGestioneArticolo.Size = New System.Drawing.Size(300, 16)
        Me.lblTipoGestioneArticolo.TabIndex = 0
        Me.lblTipoGestioneArticolo.Text = "TipoGestioneArticolo"
        '
        'cmbTipoGestioneArticolo
        '
        Me.cmbTipoGestioneArticolo.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        cmbTipoGestioneArticolo_Item1.Text = "Semplice"
        cmbTipoGestioneArticolo_Item1.Value = 0
        cmbTipoGestioneArticolo_Item2.Text = "Negozi"
        cmbTipoGestioneArticolo_Item2.Value = 1
        Me.cmbTipoGestioneArticolo.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {cmbTipoGestioneArticolo_Item1, cmbTipoGestioneArticolo_Item2})
        Me.cmbTipoGestioneArticolo.Location = New System.Drawing.Point(316, 8)
        Me.cmbTipoGestioneArticolo.Name = "cmbTipoGestioneArticolo"
        Me.cmbTipoGestioneArticolo.Size = New System.Drawing.Size(636, 21)
        Me.cmbTipoGestioneArticolo.TabIndex = 1
        '
        'lblLunghezzaMinArticolo
        '
        Me.lblLunghezzaMinArticolo.Location = New System.Drawing.Point(8, 38)
        Me.lblLunghezzaMinArticolo.Name = "lblLunghezzaMinArticolo"
        Me.lblLunghezzaMinArticolo.Size = New System.Drawing.Size(300, 16)
        Me.lblLunghezzaMinArticolo.TabIndex = 2
        Me.lblLunghezzaMinArticolo.Text = "LunghezzaMinArticolo"
        '
        'txtLunghezzaMinArticolo
        '
        Me.txtLunghezzaMinArticolo.Location = New System.Drawing.Point(316, 35)
        Me.txtLunghezzaMinArticolo.Name = "txtLunghezzaMinArticolo"
        Me.txtLunghezzaMinArticolo.Size = New System.Drawing.Size(636, 20)
        Me.txtLunghezzaMinArticolo.TabIndex = 3
        '
        'lblLunghezzaMaxArticolo
        '
        Me.lblLunghezzaMaxArticolo.Location = New System.Drawing.Point(8, 64)
        Me.lblLunghezzaMaxArticolo.Name = "lblLunghezzaMaxArticolo"
        Me.lblLunghezzaMaxArticolo.Size = New System.Drawing.Size(300, 16)
        Me.lblLunghezzaMaxArticolo.TabIndex = 4
        Me.lblLunghezzaMaxArticolo.Text = "LunghezzaMaxArticolo"
        '
        'txtLunghezzaMaxArticolo
        '
        Me.txtLunghezzaMaxArticolo.Location = New System.Drawing.Point(316, 61)
        Me.txtLunghezzaMaxArticolo.Name = "txtLunghezzaMaxArticolo"
        Me.txtLunghezzaMaxArticolo.Size = New System.Drawing.Size(636, 20)
        Me.txtLunghezzaMaxArticolo.TabIndex = 5
        '
        'lblLunghezzaMinBarcode
        '
        Me.lblLunghezzaMinBarcode.Location = New System.Drawing.Point(8, 90)
        Me.lblLunghezzaMinBarcode.Name = "lblLunghezzaMinBarcode"
        Me.lblLunghezzaMinBarcode.Size = New System.Drawing.Size(300, 16)
        Me.lblLunghezzaMinBarcode.TabIndex = 6
        Me.lblLunghezzaMinBarcode.Text = "LunghezzaMinBarcode"
        '
        'txtLunghezzaMinBarcode
        '
        Me.txtLunghezzaMinBarcode.Location = New System.Drawing.Point(316, 87)
        Me.txtLunghezzaMinBarcode.Name = "txtLunghezzaMinBarcode"
        Me.txtLunghezzaMinBarcode.Size = New System.Drawing.Size(636, 20)
        Me.txtLunghezzaMinBarcode.TabIndex = 7
        '
        'lblLunghezzaMaxBarcode
        '
        Me.lblLunghezzaMaxBarcode.Location = New System.Drawing.Point(8, 116)
        Me.lblLunghezzaMaxBarcode.Name = "lblLunghezzaMaxBarcode"
        Me.lblLunghezzaMaxBarcode.Size = New System.Drawing.Size(300, 16)
        Me.lblLunghezzaMaxBarcode.TabIndex = 8
        Me.lblLunghezzaMaxBarcode.Text = "LunghezzaMaxBarcode"
        '
        'txtLunghezzaMaxBarcode
        '
        Me.txtLunghezzaMaxBarcode.Location = New System.Drawing.Point(316, 113)
        Me.txtLunghezzaMaxBarcode.Name = "txtLunghezzaMaxBarcode"
        Me.txtLunghezzaMaxBarcode.Size = New System.Drawing.Size(636, 20)
        Me.txtLunghezzaMaxBarcode.TabIndex = 9
        '
        'lblLunghezzaMaxTg
        '
        Me.lblLunghezzaMaxTg.Location = New System.Drawing.Point(8, 142)
        Me.lblLunghezzaMaxTg.Name = "lblLunghezzaMaxTg"
        Me.lblLunghezzaMaxTg.Size = New System.Drawing.Size(300, 16)
        Me.lblLunghezzaMaxTg.TabIndex = 10
        Me.lblLunghezzaMaxTg.Text = "LunghezzaMaxTg"
        '
        'txtLunghezzaMaxTg
        '
        Me.txtLunghezzaMaxTg.Location = New System.Drawing.Point(316, 139)
        Me.txtLunghezzaMaxTg.Name = "txtLunghezzaMaxTg"
        Me.txtLunghezzaMaxTg.Size = New System.Drawing.Size(636, 20)
        Me.txtLunghezzaMaxTg.TabIndex = 11
        '
        'lblLunghezzaMaxCOL
        '
        Me.lblLunghezzaMaxCOL.Location = New System.Drawing.Point(8, 168)
        Me.lblLunghezzaMaxCOL.Name = "lblLunghezzaMaxCOL"
        Me.lblLunghezzaMaxCOL.Size = New System.Drawing.Size(300, 16)
        Me.lblLunghezzaMaxCOL.TabIndex = 12
        Me.lblLunghezzaMaxCOL.Text = "LunghezzaMaxCOL"
        '
        'txtLunghezzaMaxCOL
        '
        Me.txtLunghezzaMaxCOL.Location = New System.Drawing.Point(316, 165)
        Me.txtLunghezzaMaxCOL.Name = "txtLunghezzaMaxCOL"
        Me.txtLunghezzaMaxCOL.Size = New System.Drawing.Size(636, 20)
        Me.txtLunghezzaMaxCOL.TabIndex = 13
        '
        'chkIDArticoloDaBarcode
        '
        Me.chkIDArticoloDaBarcode.Location = New System.Drawing.Point(8, 191)
        Me.chkIDArticoloDaBarcode.Name = "chkIDArticoloDaBarcode"
        Me.chkIDArticoloDaBarcode.Size = New System.Drawing.Size(944, 20)
        Me.chkIDArticoloDaBarcode.TabIndex = 14
        Me.chkIDArticoloDaBarcode.Text = "IDArticoloDaBarcode"
        Me.chkIDArticoloDaBarcode.UseVisualStyleBackColor = True
        '
        'chkCampiGerarchici
        '
        Me.chkCampiGerarchici.Location = New System.Drawing.Point(8, 217)
        Me.chkCampiGerarchici.Name = "chkCampiGerarchici"
        Me.chkCampiGerarchici.Size = New System.Drawing.Size(944, 20)
        Me.chkCampiGerarchici.TabIndex = 15
        Me.chkCampiGerarchici.Text = "CampiGerarchici"
        Me.chkCampiGerarchici.UseVisualStyleBackColor = True
        '
        'chkCMPperTagliaColore
        '
        Me.chkCMPperTagliaColore.Location = New System.Drawing.Point(8, 243)
        Me.chkCMPperTagliaColore.Name = "chkCMPperTagliaColore"
        Me.chkCMPperTagliaColore.Size = New System.Drawing.Size(944, 20)
        Me.chkCMPperTagliaColore.TabIndex = 16
        Me.chkCMPperTagliaColore.Text = "CMPperTagliaColore"
        Me.chkCMPperTagliaColore.UseVisualStyleBackColor = True
        '
        'lblArticoliGenerici
        '
        Me.lblArticoliGenerici.Location = New System.Drawing.Point(8, 272)
        Me.lblArticoliGenerici.Name = "lblArticoliGenerici"
        Me.lblArticoliGenerici.Size = New System.Drawing.Size(300, 16)
        Me.lblArticoliGenerici.TabIndex = 17
        Me.lblArticoliGenerici.Text = "ArticoliGenerici"
        '
        'edArticoliGenerici
        '
        Me.edArticoliGenerici.Location = New System.Drawing.Point(316, 269)
        Me.edArticoliGenerici.Name = "edArticoliGenerici"
        Me.edArticoliGenerici.Size = New System.Drawing.Size(636, 20)
        Me.edArticoliGenerici.TabIndex = 18
        '
        'lblDescrizioniAggiuntivi
        '
        Me.lblDescrizioniAggiuntivi.Location = New System.Drawing.Point(8, 298)
        Me.lblDescrizioniAggiuntivi.Name = "lblDescrizioniAggiuntivi"
        Me.lblDescrizioniAggiuntivi.Size = New System.Drawing.Size(300, 16)
        Me.lblDescrizioniAggiuntivi.TabIndex = 19
        Me.lblDescrizioniAggiuntivi.Text = "DescrizioniAggiuntivi"
        '
        'txtDescrizioniAggiuntivi
        '
        Me.txtDescrizioniAggiuntivi.Location = New System.Drawing.Point(316, 295)
        Me.txtDescrizioniAggiuntivi.Name = "txtDescrizioniAggiuntivi"
        Me.txtDescrizioniAggiuntivi.Size = New System.Drawing.Size(636, 20)
        Me.txtDescrizioniAggiuntivi.TabIndex = 20
        '
        'chkUsaGruppoComeReparto
        '
        Me.chkUsaGruppoComeReparto.Location = New System.Drawing.Point(8, 321)
        Me.chkUsaGruppoComeReparto.Name = "chkUsaGruppoComeReparto"
        Me.chkUsaGruppoComeReparto.Size = New System.Drawing.Size(944, 20)
        Me.chkUsaGruppoComeReparto.TabIndex = 21
        Me.chkUsaGruppoComeReparto.Text = "UsaGruppoComeReparto"
        Me.chkUsaGruppoComeReparto.UseVisualStyleBackColor = True
        '
        'chkDisabilitaFiltroFornitore
        '
        Me.chkDisabilitaFiltroFornitore.Location = New System.Drawing.Point(8, 347)
        Me.chkDisabilitaFiltroFornitore.Name = "chkDisabilitaFiltroFornitore"
        Me.chkDisabilitaFiltroFornitore.Size = New System.Drawing.Size(944, 20)
        Me.chkDisabilitaFiltroFornitore.TabIndex = 22
        Me.chkDisabilitaFiltroFornitore.Text = "DisabilitaFiltroFornitore"
        Me.chkDisabilitaFiltroFornitore.UseVisualStyleBackColor = True
        '
        'chkBarcodeAssociatoAPiuArticoli
        '
        Me.chkBarcodeAssociatoAPiuArticoli.Location = New System.Drawing.Point(8, 373)
        Me.chkBarcodeAssociatoAPiuArticoli.Name = "chkBarcodeAssociatoAPiuArticoli"
        Me.chkBarcodeAssociatoAPiuArticoli.Size = New System.Drawing.Size(944, 20)
        Me.chkBarcodeAssociatoAPiuArticoli.TabIndex = 23
        Me.chkBarcodeAssociatoAPiuArticoli.Text = "BarcodeAssociatoAPiuArticoli"
        Me.chkBarcodeAssociatoAPiuArticoli.UseVisualStyleBackColor = True
        '
        'chkDesVarSegnalazioneDoppia
        '
        Me.chkDesVarSegnalazioneDoppia.Location = New System.Drawing.Point(8, 399)
        Me.chkDesVarSegnalazioneDoppia.Name = "chkDesVarSegnalazioneDoppia"
        Me.chkDesVarSegnalazioneDoppia.Size = New System.Drawing.Size(944, 20)
        Me.chkDesVarSegnalazioneDoppia.TabIndex = 24
        Me.chkDesVarSegnalazioneDoppia.Text = "DesVarSegnalazioneDoppia"
        Me.chkDesVarSegnalazioneDoppia.UseVisualStyleBackColor = True
        '
        'tabAnagrafica
        '
        Me.tabAnagrafica.Location = New System.Drawing.Point(8, 425)
        Me.tabAnagrafica.Name = "tabAnagrafica"
        Me.tabAnagrafica.Size = New System.Drawing.Size(944, 348)
        Me.tabAnagrafica.TabIndex = 25
        Me.tabAnagrafica.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.UiTabPage12, Me.UiTabPage13, Me.UiTabPage14, Me.UiTabPage15, Me.UiTabPage16, Me.UiTabPage17})
        '
        'UiTabPage12
        '
        Me.UiTabPage12.Controls.Add(Me.chkDisabilitaReparto)
        Me.UiTabPage12.Controls.Add(Me.chkDisabilitaGruppo)
        Me.UiTabPage12.Controls.Add(Me.chkDisabilitaFamiglia)
        Me.UiTabPage12.Controls.Add(Me.chkDisabilitaTipologia)
        Me.UiTabPage12.Controls.Add(Me.chkDisabilitaSesso)
        Me.UiTabPage12.Controls.Add(Me.chkDisabilitaStagione)
        Me.UiTabPage12.Controls.Add(Me.chkDisabilitaTagliaColore)
        Me.UiTabPage12.Controls.Add(Me.chkDisabilitaViaggio)
        Me.UiTabPage12.Controls.Add(Me.chkDisabilitaUscita)
        Me.UiTabPage12.Controls.Add(Me.chkDisabilitaModello)
        Me.UiTabPage12.Controls.Add(Me.lblTagliaDefault)
        Me.UiTabPage12.Controls.Add(Me.txtTagliaDefault)
        Me.UiTabPage12.Controls.Add(Me.lblColoreDefault)
        Me.UiTabPage12.Controls.Add(Me.txtColoreDefault)
        Me.UiTabPage12.AutoScroll = True
        Me.UiTabPage12.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage12.Name = "UiTabPage12"
        Me.UiTabPage12.Size = New System.Drawing.Size(942, 326)
        Me.UiTabPage12.TabStop = True
        Me.UiTabPage12.Text = "TabPage12"
        '
        'chkDisabilitaReparto
        '
        Me.chkDisabilitaReparto.Location = New System.Drawing.Point(8, 8)
        Me.chkDisabilitaReparto.Name = "chkDisabilitaReparto"
        Me.chkDisabilitaReparto.Size = New System.Drawing.Size(920, 20)
        Me.chkDisabilitaReparto.TabIndex = 0
        Me.chkDisabilitaReparto.Text = "DisabilitaReparto"
        Me.chkDisabilitaReparto.UseVisualStyleBackColor = True
        '
        'chkDisabilitaGruppo
        '
        Me.chkDisabilitaGruppo.Location = New System.Drawing.Point(8, 34)
        Me.chkDisabilitaGruppo.Name = "chkDisabilitaGruppo"
        Me.chkDisabilitaGruppo.Size = New System.Drawing.Size(920, 20)
        Me.chkDisabilitaGruppo.TabIndex = 1
        Me.chkDisabilitaGruppo.Text = "DisabilitaGruppo"
        Me.chkDisabilitaGruppo.UseVisualStyleBackColor = True
        '
        'chkDisabilitaFamiglia
        '
        Me.chkDisabilitaFamiglia.Location = New System.Drawing.Point(8, 60)
        Me.chkDisabilitaFamiglia.Name = "chkDisabilitaFamiglia"
        Me.chkDisabilitaFamiglia.Size = New System.Drawing.Size(920, 20)
        Me.chkDisabilitaFamiglia.TabIndex = 2
        Me.chkDisabilitaFamiglia.Text = "DisabilitaFamiglia"
        Me.chkDisabilitaFamiglia.UseVisualStyleBackColor = True
        '
        'chkDisabilitaTipologia
        '
        Me.chkDisabilitaTipologia.Location = New System.Drawing.Point(8, 86)
        Me.chkDisabilitaTipologia.Name = "chkDisabilitaTipologia"
        Me.chkDisabilitaTipologia.Size = New System.Drawing.Size(920, 20)
        Me.chkDisabilitaTipologia.TabIndex = 3
        Me.chkDisabilitaTipologia.Text = "DisabilitaTipologia"
        Me.chkDisabilitaTipologia.UseVisualStyleBackColor = True
        '
        'chkDisabilitaSesso
        '
        Me.chkDisabilitaSesso.Location = New System.Drawing.Point(8, 112)
        Me.chkDisabilitaSesso.Name = "chkDisabilitaSesso"
        Me.chkDisabilitaSesso.Size = New System.Drawing.Size(920, 20)
        Me.chkDisabilitaSesso.TabIndex = 4
        Me.chkDisabilitaSesso.Text = "DisabilitaSesso"
        Me.chkDisabilitaSesso.UseVisualStyleBackColor = True
        '
        'chkDisabilitaStagione
        '
        Me.chkDisabilitaStagione.Location = New System.Drawing.Point(8, 138)
        Me.chkDisabilitaStagione.Name = "chkDisabilitaStagione"
        Me.chkDisabilitaStagione.Size = New System.Drawing.Size(920, 20)
        Me.chkDisabilitaStagione.TabIndex = 5
        Me.chkDisabilitaStagione.Text = "DisabilitaStagione"
        Me.chkDisabilitaStagione.UseVisualStyleBackColor = True
        '
        'chkDisabilitaTagliaColore
        '
        Me.chkDisabilitaTagliaColore.Location = New System.Drawing.Point(8, 164)
        Me.chkDisabilitaTagliaColore.Name = "chkDisabilitaTagliaColore"
        Me.chkDisabilitaTagliaColore.Size = New System.Drawing.Size(920, 20)
        Me.chkDisabilitaTagliaColore.TabIndex = 6
        Me.chkDisabilitaTagliaColore.Text = "DisabilitaTagliaColore"
        Me.chkDisabilitaTagliaColore.UseVisualStyleBackColor = True
        '
        'chkDisabilitaViaggio
        '
        Me.chkDisabilitaViaggio.Location = New System.Drawing.Point(8, 190)
        Me.chkDisabilitaViaggio.Name = "chkDisabilitaViaggio"
        Me.chkDisabilitaViaggio.Size = New System.Drawing.Size(920, 20)
        Me.chkDisabilitaViaggio.TabIndex = 7
        Me.chkDisabilitaViaggio.Text = "DisabilitaViaggio"
        Me.chkDisabilitaViaggio.UseVisualStyleBackColor = True
        '
        'chkDisabilitaUscita
        '
        Me.chkDisabilitaUscita.Location = New System.Drawing.Point(8, 216)
        Me.chkDisabilitaUscita.Name = "chkDisabilitaUscita"
        Me.chkDisabilitaUscita.Size = New System.Drawing.Size(920, 20)
        Me.chkDisabilitaUscita.TabIndex = 8
        Me.chkDisabilitaUscita.Text = "DisabilitaUscita"
        Me.chkDisabilitaUscita.UseVisualStyleBackColor = True
        '
        'chkDisabilitaModello
        '
        Me.chkDisabilitaModello.Location = New System.Drawing.Point(8, 242)
        Me.chkDisabilitaModello.Name = "chkDisabilitaModello"
        Me.chkDisabilitaModello.Size = New System.Drawing.Size(920, 20)
        Me.chkDisabilitaModello.TabIndex = 9
        Me.chkDisabilitaModello.Text = "DisabilitaModello"
        Me.chkDisabilitaModello.UseVisualStyleBackColor = True
        '
        'lblTagliaDefault
        '
        Me.lblTagliaDefault.Location = New System.Drawing.Point(8, 271)
        Me.lblTagliaDefault.Name = "lblTagliaDefault"
        Me.lblTagliaDefault.Size = New System.Drawing.Size(300, 16)
        Me.lblTagliaDefault.TabIndex = 10
        Me.lblTagliaDefault.Text = "TagliaDefault"
        '
        'txtTagliaDefault
        '
        Me.txtTagliaDefault.Location = New System.Drawing.Point(316, 268)
        Me.txtTagliaDefault.Name = "txtTagliaDefault"
        Me.txtTagliaDefault.Size = New System.Drawing.Size(612, 20)
        Me.txtTagliaDefault.TabIndex = 11
        '
        'lblColoreDefault
        '
        Me.lblColoreDefault.Location = New System.Drawing.Point(8, 297)
        Me.lblColoreDefault.Name = "lblColoreDefault"
        Me.lblColoreDefault.Size = New System.Drawing.Size(300, 16)
        Me.lblColoreDefault.TabIndex = 12
        Me.lblColoreDefault.Text = "ColoreDefault"
        '
        'txtColoreDefault
        '
        Me.txtColoreDefault.Location = New System.Drawing.Point(316, 294)
        Me.txtColoreDefault.Name = "txtColoreDefault"
        Me.txtColoreDefault.Size = New System.Drawing.Size(612, 20)
        Me.txtColoreDefault.TabIndex = 13
        '
        'UiTabPage13
        '
        Me.UiTabPage13.Controls.Add(Me.chkStgCommercialeDaStgArticolo)
        Me.UiTabPage13.Controls.Add(Me.chkChiediStagioneArticolo)
        Me.UiTabPage13.Controls.Add(Me.chkChiediDettaglioStagioneArticolo)
        Me.UiTabPage13.Controls.Add(Me.chkSegnalaArticoliNonInStagione)
        Me.UiTabPage13.AutoScroll = True
        Me.UiTabPage13.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage13.Name = "UiTabPage13"
        Me.UiTabPage13.Size = New System.Drawing.Size(942, 326)
        Me.UiTabPage13.TabStop = True
        Me.UiTabPage13.Text = "TabPage13"
        '
        'chkStgCommercialeDaStgArticolo
        '
        Me.chkStgCommercialeDaStgArticolo.Location = New System.Drawing.Point(8, 8)
        Me.chkStgCommercialeDaStgArticolo.Name = "chkStgCommercialeDaStgArticolo"
        Me.chkStgCommercialeDaStgArticolo.Size = New System.Drawing.Size(920, 20)
        Me.chkStgCommercialeDaStgArticolo.TabIndex = 0
        Me.chkStgCommercialeDaStgArticolo.Text = "StgCommercialeDaStgArticolo"
        Me.chkStgCommercialeDaStgArticolo.UseVisualStyleBackColor = True
        '
        'chkChiediStagioneArticolo
        '
        Me.chkChiediStagioneArticolo.Location = New System.Drawing.Point(8, 34)
        Me.chkChiediStagioneArticolo.Name = "chkChiediStagioneArticolo"
        Me.chkChiediStagioneArticolo.Size = New System.Drawing.Size(920, 20)
        Me.chkChiediStagioneArticolo.TabIndex = 1
        Me.chkChiediStagioneArticolo.Text = "ChiediStagioneArticolo"
        Me.chkChiediStagioneArticolo.UseVisualStyleBackColor = True
        '
        'chkChiediDettaglioStagioneArticolo
        '
        Me.chkChiediDettaglioStagioneArticolo.Location = New System.Drawing.Point(8, 60)
        Me.chkChiediDettaglioStagioneArticolo.Name = "chkChiediDettaglioStagioneArticolo"
        Me.chkChiediDettaglioStagioneArticolo.Size = New System.Drawing.Size(920, 20)
        Me.chkChiediDettaglioStagioneArticolo.TabIndex = 2
        Me.chkChiediDettaglioStagioneArticolo.Text = "ChiediDettaglioStagioneArticolo"
        Me.chkChiediDettaglioStagioneArticolo.UseVisualStyleBackColor = True
        '
        'chkSegnalaArticoliNonInStagione
        '
        Me.chkSegnalaArticoliNonInStagione.Location = New System.Drawing.Point(8, 86)
        Me.chkSegnalaArticoliNonInStagione.Name = "chkSegnalaArticoliNonInStagione"
        Me.chkSegnalaArticoliNonInStagione.Size = New System.Drawing.Size(920, 20)
        Me.chkSegnalaArticoliNonInStagione.TabIndex = 3
        Me.chkSegnalaArticoliNonInStagione.Text = "SegnalaArticoliNonInStagione"
        Me.chkSegnalaArticoliNonInStagione.UseVisualStyleBackColor = True
        '
        'UiTabPage14
        '
        Me.UiTabPage14.Controls.Add(Me.chkStampaFigurini)
        Me.UiTabPage14.Controls.Add(Me.lblPathFigurini)
        Me.UiTabPage14.Controls.Add(Me.txtPathFigurini)
        Me.UiTabPage14.Controls.Add(Me.lblEstensioneFigurini)
        Me.UiTabPage14.Controls.Add(Me.txtEstensioneFigurini)
        Me.UiTabPage14.AutoScroll = True
        Me.UiTabPage14.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage14.Name = "UiTabPage14"
        Me.UiTabPage14.Size = New System.Drawing.Size(942, 326)
        Me.UiTabPage14.TabStop = True
        Me.UiTabPage14.Text = "TabPage14"
        '
        'chkStampaFigurini
        '
        Me.chkStampaFigurini.Location = New System.Drawing.Point(8, 8)
        Me.chkStampaFigurini.Name = "chkStampaFigurini"
        Me.chkStampaFigurini.Size = New System.Drawing.Size(920, 20)
        Me.chkStampaFigurini.TabIndex = 0
        Me.chkStampaFigurini.Text = "StampaFigurini"
        Me.chkStampaFigurini.UseVisualStyleBackColor = True
        '
        'lblPathFigurini
        '
        Me.lblPathFigurini.Location = New System.Drawing.Point(8, 37)
        Me.lblPathFigurini.Name = "lblPathFigurini"
        Me.lblPathFigurini.Size = New System.Drawing.Size(300, 16)
        Me.lblPathFigurini.TabIndex = 1
        Me.lblPathFigurini.Text = "PathFigurini"
        '
        'txtPathFigurini
        '
        Me.txtPathFigurini.Location = New System.Drawing.Point(316, 34)
        Me.txtPathFigurini.Name = "txtPathFigurini"
        Me.txtPathFigurini.Size = New System.Drawing.Size(612, 20)
        Me.txtPathFigurini.TabIndex = 2
        '
        'lblEstensioneFigurini
        '
        Me.lblEstensioneFigurini.Location = New System.Drawing.Point(8, 63)
        Me.lblEstensioneFigurini.Name = "lblEstensioneFigurini"
        Me.lblEstensioneFigurini.Size = New System.Drawing.Size(300, 16)
        Me.lblEstensioneFigurini.TabIndex = 3
        Me.lblEstensioneFigurini.Text = "EstensioneFigurini"
        '
        'txtEstensioneFigurini
        '
        Me.txtEstensioneFigurini.Location = New System.Drawing.Point(316, 60)
        Me.txtEstensioneFigurini.Name = "txtEstensioneFigurini"
        Me.txtEstensioneFigurini.Size = New System.Drawing.Size(612, 20)
        Me.txtEstensioneFigurini.TabIndex = 4
        '
        'UiTabPage15
        '
        Me.UiTabPage15.Controls.Add(Me.chkRichiediBarcode)
        Me.UiTabPage15.Controls.Add(Me.lblTipoBarcode)
        Me.UiTabPage15.Controls.Add(Me.cmbTipoBarcode)
        Me.UiTabPage15.Controls.Add(Me.chkBarcodeEAN)
        Me.UiTabPage15.Controls.Add(Me.chkAbilitaStampeBarcode)
        Me.UiTabPage15.Controls.Add(Me.lblFileStampaBarcode)
        Me.UiTabPage15.Controls.Add(Me.txtFileStampaBarcode)
        Me.UiTabPage15.Controls.Add(Me.chkStampaBarcode)
        Me.UiTabPage15.Controls.Add(Me.chkStampaBarcodeOrdinamentoPerRiga)
        Me.UiTabPage15.AutoScroll = True
        Me.UiTabPage15.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage15.Name = "UiTabPage15"
        Me.UiTabPage15.Size = New System.Drawing.Size(942, 326)
        Me.UiTabPage15.TabStop = True
        Me.UiTabPage15.Text = "TabPage15"
        '
        'chkRichiediBarcode
        '
        Me.chkRichiediBarcode.Location = New System.Drawing.Point(8, 8)
        Me.chkRichiediBarcode.Name = "chkRichiediBarcode"
        Me.chkRichiediBarcode.Size = New System.Drawing.Size(920, 20)
        Me.chkRichiediBarcode.TabIndex = 0
        Me.chkRichiediBarcode.Text = "RichiediBarcode"
        Me.chkRichiediBarcode.UseVisualStyleBackColor = True
        '
        'lblTipoBarcode
        '
        Me.lblTipoBarcode.Location = New System.Drawing.Point(8, 37)
        Me.lblTipoBarcode.Name = "lblTipoBarcode"
        Me.lblTipoBarcode.Size = New System.Drawing.Size(300, 16)
        Me.lblTipoBarcode.TabIndex = 1
        Me.lblTipoBarcode.Text = "TipoBarcode"
        '
        'cmbTipoBarcode
        '
        Me.cmbTipoBarcode.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        cmbTipoBarcode_Item1.Text = "0"
        cmbTipoBarcode_Item1.Value = 0
        cmbTipoBarcode_Item2.Text = "1"
        cmbTipoBarcode_Item2.Value = 1
        cmbTipoBarcode_Item3.Text = "2"
        cmbTipoBarcode_Item3.Value = 2
        cmbTipoBarcode_Item4.Text = "EAN13"
        cmbTipoBarcode_Item4.Value = 3
        Me.cmbTipoBarcode.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {cmbTipoBarcode_Item1, cmbTipoBarcode_Item2, cmbTipoBarcode_Item3, cmbTipoBarcode_Item4})
        Me.cmbTipoBarcode.Location = New System.Drawing.Point(316, 34)
        Me.cmbTipoBarcode.Name = "cmbTipoBarcode"
        Me.cmbTipoBarcode.Size = New System.Drawing.Size(612, 21)
        Me.cmbTipoBarcode.TabIndex = 2
        '
        'chkBarcodeEAN
        '
        Me.chkBarcodeEAN.Location = New System.Drawing.Point(8, 61)
        Me.chkBarcodeEAN.Name = "chkBarcodeEAN"
        Me.chkBarcodeEAN.Size = New System.Drawing.Size(920, 20)
        Me.chkBarcodeEAN.TabIndex = 3
        Me.chkBarcodeEAN.Text = "BarcodeEAN"
        Me.chkBarcodeEAN.UseVisualStyleBackColor = True
        '
        'chkAbilitaStampeBarcode
        '
        Me.chkAbilitaStampeBarcode.Location = New System.Drawing.Point(8, 87)
        Me.chkAbilitaStampeBarcode.Name = "chkAbilitaStampeBarcode"
        Me.chkAbilitaStampeBarcode.Size = New System.Drawing.Size(920, 20)
        Me.chkAbilitaStampeBarcode.TabIndex = 4
        Me.chkAbilitaStampeBarcode.Text = "AbilitaStampeBarcode"
        Me.chkAbilitaStampeBarcode.UseVisualStyleBackColor = True
        '
        'lblFileStampaBarcode
        '
        Me.lblFileStampaBarcode.Location = New System.Drawing.Point(8, 116)
        Me.lblFileStampaBarcode.Name = "lblFileStampaBarcode"
        Me.lblFileStampaBarcode.Size = New System.Drawing.Size(300, 16)
        Me.lblFileStampaBarcode.TabIndex = 5
        Me.lblFileStampaBarcode.Text = "FileStampaBarcode"
        '
        'txtFileStampaBarcode
        '
        Me.txtFileStampaBarcode.Location = New System.Drawing.Point(316, 113)
        Me.txtFileStampaBarcode.Name = "txtFileStampaBarcode"
        Me.txtFileStampaBarcode.Size = New System.Drawing.Size(612, 20)
        Me.txtFileStampaBarcode.TabIndex = 6
        '
        'chkStampaBarcode
        '
        Me.chkStampaBarcode.Location = New System.Drawing.Point(8, 139)
        Me.chkStampaBarcode.Name = "chkStampaBarcode"
        Me.chkStampaBarcode.Size = New System.Drawing.Size(920, 20)
        Me.chkStampaBarcode.TabIndex = 7
        Me.chkStampaBarcode.Text = "StampaBarcode"
        Me.chkStampaBarcode.UseVisualStyleBackColor = True
        '
        'chkStampaBarcodeOrdinamentoPerRiga
        '
        Me.chkStampaBarcodeOrdinamentoPerRiga.Location = New System.Drawing.Point(8, 165)
        Me.chkStampaBarcodeOrdinamentoPerRiga.Name = "chkStampaBarcodeOrdinamentoPerRiga"
        Me.chkStampaBarcodeOrdinamentoPerRiga.Size = New System.Drawing.Size(920, 20)
        Me.chkStampaBarcodeOrdinamentoPerRiga.TabIndex = 8
        Me.chkStampaBarcodeOrdinamentoPerRiga.Text = "StampaBarcodeOrdinamentoPerRiga"
        Me.chkStampaBarcodeOrdinamentoPerRiga.UseVisualStyleBackColor = True
        '
        'UiTabPage16
        '
        Me.UiTabPage16.Controls.Add(Me.chkModuloInventario)
        Me.UiTabPage16.Controls.Add(Me.chkRaggruppaInventario)
        Me.UiTabPage16.Controls.Add(Me.chkEscludiUltimaPLInventario)
        Me.UiTabPage16.Controls.Add(Me.chkEsportaFileInventario)
        Me.UiTabPage16.Controls.Add(Me.chkEsportaFileInventarioChiedi)
        Me.UiTabPage16.Controls.Add(Me.lblEsportaFileInventarioPath)
        Me.UiTabPage16.Controls.Add(Me.txtEsportaFileInventarioPath)
        Me.UiTabPage16.Controls.Add(Me.chkImportFileInventarioAutomatico)
        Me.UiTabPage16.Controls.Add(Me.chkImportFileInventarioAutomaticoUsaNelleBolle)
        Me.UiTabPage16.Controls.Add(Me.lblImportFileInventarioAutomaticoPath)
        Me.UiTabPage16.Controls.Add(Me.txtImportFileInventarioAutomaticoPath)
        Me.UiTabPage16.AutoScroll = True
        Me.UiTabPage16.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage16.Name = "UiTabPage16"
        Me.UiTabPage16.Size = New System.Drawing.Size(942, 326)
        Me.UiTabPage16.TabStop = True
        Me.UiTabPage16.Text = "TabPage16"
        '
        'chkModuloInventario
        '
        Me.chkModuloInventario.Location = New System.Drawing.Point(8, 8)
        Me.chkModuloInventario.Name = "chkModuloInventario"
        Me.chkModuloInventario.Size = New System.Drawing.Size(920, 20)
        Me.chkModuloInventario.TabIndex = 0
        Me.chkModuloInventario.Text = "ModuloInventario"
        Me.chkModuloInventario.UseVisualStyleBackColor = True
        '
        'chkRaggruppaInventario
        '
        Me.chkRaggruppaInventario.Location = New System.Drawing.Point(8, 34)
        Me.chkRaggruppaInventario.Name = "chkRaggruppaInventario"
        Me.chkRaggruppaInventario.Size = New System.Drawing.Size(920, 20)
        Me.chkRaggruppaInventario.TabIndex = 1
        Me.chkRaggruppaInventario.Text = "RaggruppaInventario"
        Me.chkRaggruppaInventario.UseVisualStyleBackColor = True
        '
        'chkEscludiUltimaPLInventario
        '
        Me.chkEscludiUltimaPLInventario.Location = New System.Drawing.Point(8, 60)
        Me.chkEscludiUltimaPLInventario.Name = "chkEscludiUltimaPLInventario"
        Me.chkEscludiUltimaPLInventario.Size = New System.Drawing.Size(920, 20)
        Me.chkEscludiUltimaPLInventario.TabIndex = 2
        Me.chkEscludiUltimaPLInventario.Text = "EscludiUltimaPLInventario"
        Me.chkEscludiUltimaPLInventario.UseVisualStyleBackColor = True
        '
        'chkEsportaFileInventario
        '
        Me.chkEsportaFileInventario.Location = New System.Drawing.Point(8, 86)
        Me.chkEsportaFileInventario.Name = "chkEsportaFileInventario"
        Me.chkEsportaFileInventario.Size = New System.Drawing.Size(920, 20)
        Me.chkEsportaFileInventario.TabIndex = 3
        Me.chkEsportaFileInventario.Text = "EsportaFileInventario"
        Me.chkEsportaFileInventario.UseVisualStyleBackColor = True
        '
        'chkEsportaFileInventarioChiedi
        '
        Me.chkEsportaFileInventarioChiedi.Location = New System.Drawing.Point(8, 112)
        Me.chkEsportaFileInventarioChiedi.Name = "chkEsportaFileInventarioChiedi"
        Me.chkEsportaFileInventarioChiedi.Size = New System.Drawing.Size(920, 20)
        Me.chkEsportaFileInventarioChiedi.TabIndex = 4
        Me.chkEsportaFileInventarioChiedi.Text = "EsportaFileInventarioChiedi"
        Me.chkEsportaFileInventarioChiedi.UseVisualStyleBackColor = True
        '
        'lblEsportaFileInventarioPath
        '
        Me.lblEsportaFileInventarioPath.Location = New System.Drawing.Point(8, 141)
        Me.lblEsportaFileInventarioPath.Name = "lblEsportaFileInventarioPath"
        Me.lblEsportaFileInventarioPath.Size = New System.Drawing.Size(300, 16)
        Me.lblEsportaFileInventarioPath.TabIndex = 5
        Me.lblEsportaFileInventarioPath.Text = "EsportaFileInventarioPath"
        '
        'txtEsportaFileInventarioPath
        '
        Me.txtEsportaFileInventarioPath.Location = New System.Drawing.Point(316, 138)
        Me.txtEsportaFileInventarioPath.Name = "txtEsportaFileInventarioPath"
        Me.txtEsportaFileInventarioPath.Size = New System.Drawing.Size(612, 20)
        Me.txtEsportaFileInventarioPath.TabIndex = 6
        '
        'chkImportFileInventarioAutomatico
        '
        Me.chkImportFileInventarioAutomatico.Location = New System.Drawing.Point(8, 164)
        Me.chkImportFileInventarioAutomatico.Name = "chkImportFileInventarioAutomatico"
        Me.chkImportFileInventarioAutomatico.Size = New System.Drawing.Size(920, 20)
        Me.chkImportFileInventarioAutomatico.TabIndex = 7
        Me.chkImportFileInventarioAutomatico.Text = "ImportFileInventarioAutomatico"
        Me.chkImportFileInventarioAutomatico.UseVisualStyleBackColor = True
        '
        'chkImportFileInventarioAutomaticoUsaNelleBolle
        '
        Me.chkImportFileInventarioAutomaticoUsaNelleBolle.Location = New System.Drawing.Point(8, 190)
        Me.chkImportFileInventarioAutomaticoUsaNelleBolle.Name = "chkImportFileInventarioAutomaticoUsaNelleBolle"
        Me.chkImportFileInventarioAutomaticoUsaNelleBolle.Size = New System.Drawing.Size(920, 20)
        Me.chkImportFileInventarioAutomaticoUsaNelleBolle.TabIndex = 8
        Me.chkImportFileInventarioAutomaticoUsaNelleBolle.Text = "ImportFileInventarioAutomaticoUsaNelleBolle"
        Me.chkImportFileInventarioAutomaticoUsaNelleBolle.UseVisualStyleBackColor = True
        '
        'lblImportFileInventarioAutomaticoPath
        '
        Me.lblImportFileInventarioAutomaticoPath.Location = New System.Drawing.Point(8, 219)
        Me.lblImportFileInventarioAutomaticoPath.Name = "lblImportFileInventarioAutomaticoPath"
        Me.lblImportFileInventarioAutomaticoPath.Size = New System.Drawing.Size(300, 16)
        Me.lblImportFileInventarioAutomaticoPath.TabIndex = 9
        Me.lblImportFileInventarioAutomaticoPath.Text = "ImportFileInventarioAutomaticoPath"
        '
        'txtImportFileInventarioAutomaticoPath
        '
        Me.txtImportFileInventarioAutomaticoPath.Location = New System.Drawing.Point(316, 216)
        Me.txtImportFileInventarioAutomaticoPath.Name = "txtImportFileInventarioAutomaticoPath"
        Me.txtImportFileInventarioAutomaticoPath.Size = New System.Drawing.Size(612, 20)
        Me.txtImportFileInventarioAutomaticoPath.TabIndex = 10
        '
        'UiTabPage17
        '
        Me.UiTabPage17.Controls.Add(Me.chkAbilitaFileEtichettaOutlet)
        Me.UiTabPage17.Controls.Add(Me.lblFileEtichettaOutlet)
        Me.UiTabPage17.Controls.Add(Me.txtFileEtichettaOutlet)
        Me.UiTabPage17.Controls.Add(Me.chkAbilitaFileSeparatoreSecondaEtichetta)
        Me.UiTabPage17.Controls.Add(Me.lblFileSeparatoreSecondaEtichetta)
        Me.UiTabPage17.Controls.Add(Me.txtFileSeparatoreSecondaEtichetta)
        Me.UiTabPage17.AutoScroll = True
        Me.UiTabPage17.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage17.Name = "UiTabPage17"
        Me.UiTabPage17.Size = New System.Drawing.Size(942, 326)
        Me.UiTabPage17.TabStop = True
        Me.UiTabPage17.Text = "TabPage17"
        '
        'chkAbilitaFileEtichettaOutlet
        '
        Me.chkAbilitaFileEtichettaOutlet.Location = New System.Drawing.Point(8, 8)
        Me.chkAbilitaFileEtichettaOutlet.Name = "chkAbilitaFileEtichettaOutlet"
        Me.chkAbilitaFileEtichettaOutlet.Size = New System.Drawing.Size(920, 20)
        Me.chkAbilitaFileEtichettaOutlet.TabIndex = 0
        Me.chkAbilitaFileEtichettaOutlet.Text = "AbilitaFileEtichettaOutlet"
        Me.chkAbilitaFileEtichettaOutlet.UseVisualStyleBackColor = True
        '
        'lblFileEtichettaOutlet
        '
        Me.lblFileEtichettaOutlet.Location = New System.Drawing.Point(8, 37)
        Me.lblFileEtichettaOutlet.Name = "lblFileEtichettaOutlet"
        Me.lblFileEtichettaOutlet.Size = New System.Drawing.Size(300, 16)
        Me.lblFileEtichettaOutlet.TabIndex = 1
        Me.lblFileEtichettaOutlet.Text = "FileEtichettaOutlet"
        '
        'txtFileEtichettaOutlet
        '
        Me.txtFileEtichettaOutlet.Location = New System.Drawing.Point(316, 34)
        Me.txtFileEtichettaOutlet.Name = "txtFileEtichettaOutlet"
        Me.txtFileEtichettaOutlet.Size = New System.Drawing.Size(612, 20)
        Me.txtFileEtichettaOutlet.TabIndex = 2
        '
        'chkAbilitaFileSeparatoreSecondaEtichetta
        '
        Me.chkAbilitaFileSeparatoreSecondaEtichetta.Location = New System.Drawing.Point(8, 60)
        Me.chkAbilitaFileSeparatoreSecondaEtichetta.Name = "chkAbilitaFileSeparatoreSecondaEtichetta"
        Me.chkAbilitaFileSeparatoreSecondaEtichetta.Size = New System.Drawing.Size(920, 20)
        Me.chkAbilitaFileSeparatoreSecondaEtichetta.TabIndex = 3
        Me.chkAbilitaFileSeparatoreSecondaEtichetta.Text = "AbilitaFileSeparatoreSecondaEtichetta"
        Me.chkAbilitaFileSeparatoreSecondaEtichetta.UseVisualStyleBackColor = True
        '
        'lblFileSeparatoreSecondaEtichetta
        '
        Me.lblFileSeparatoreSecondaEtichetta.Location = New System.Drawing.Point(8, 89)
        Me.lblFileSeparatoreSecondaEtichetta.Name = "lblFileSeparatoreSecondaEtichetta"
        Me.lblFileSeparatoreSecondaEtichetta.Size = New System.Drawing.Size(300, 16)
        Me.lblFileSeparatoreSecondaEtichetta.TabIndex = 4
        Me.lblFileSeparatoreSecondaEtichetta.Text = "FileSeparatoreSecondaEtichetta"
        '
        'txtFileSeparatoreSecondaEtichetta
        '
        Me.txtFileSeparatoreSecondaEtichetta.Location = New System.Drawing.Point(316, 86)
        Me.txtFileSeparatoreSecondaEtichetta.Name = "txtFileSeparatoreSecondaEtichetta"
        Me.txtFileSeparatoreSecondaEtichetta.Size = New System.Drawing.Size(612, 20)
        Me.txtFileSeparatoreSecondaEtichetta.TabIndex = 5
        '
        'uiStoricizzazione
        '
        Me.uiStoricizzazione.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiStoricizzazione.InnerContainer = Me.uiStoricizzazioneContainer
        Me.uiStoricizzazione.Location = New System.Drawing.Point(0, 0)
        Me.uiStoricizzazione.Name = "uiStoricizzazione"
        Me.uiStoricizzazione.Size = New System.Drawing.Size(1000, 627)
        Me.uiStoricizzazione.TabIndex = 0
        Me.uiStoricizzazione.Text = "Storicizzazione"
        '
        'uiStoricizzazioneContainer
        '
        Me.uiStoricizzazioneContainer.AutoScroll = True
        Me.uiStoricizzazioneContainer.Controls.Add(Me.chkBackupAutomaticoStoricizzazione)
        Me.uiStoricizzazioneContainer.Controls.Add(Me.lblPathBackupStoricizzazione)
        Me.uiStoricizzazioneContainer.Controls.Add(Me.txtPathBackupStoricizzazione)
        Me.uiStoricizzazioneContainer.Controls.Add(Me.chkRipulisciArticoliNonUsati)
        Me.uiStoricizzazioneContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiStoricizzazioneContainer.Name = "uiStoricizzazioneContainer"
        Me.uiStoricizzazioneContainer.Size = New System.Drawing.Size(1000, 627)
        Me.uiStoricizzazioneContainer.TabIndex = 0
        '
        'chkBackupAutomaticoStoricizzazione
        '
        Me.chkBackupAutomaticoStoricizzazione.Location = New System.Drawing.Point(8, 8)
        Me.chkBackupAutomaticoStoricizzazione.Name = "chkBackupAutomaticoStoricizzazione"
        Me.chkBackupAutomaticoStoricizzazione.Size = New System.Drawing.Size(944, 20)
        Me.chkBackupAutomaticoStoricizzazione.TabIndex = 0
        Me.chkBackupAutomaticoStoricizzazione.Text = "BackupAutomaticoStoricizzazione"
        Me.chkBackupAutomaticoStoricizzazione.UseVisualStyleBackColor = True
        '
        'lblPathBackupStoricizzazione
        '
        Me.lblPathBackupStoricizzazione.Location = New System.Drawing.Point(8, 37)
        Me.lblPathBackupStoricizzazione.Name = "lblPathBackupStoricizzazione"
        Me.lblPathBackupStoricizzazione.Size = New System.Drawing.Size(300, 16)
        Me.lblPathBackupStoricizzazione.TabIndex = 1
        Me.lblPathBackupStoricizzazione.Text = "PathBackupStoricizzazione"
        '
        'txtPathBackupStoricizzazione
        '
        Me.txtPathBackupStoricizzazione.Location = New System.Drawing.Point(316, 34)
        Me.txtPathBackupStoricizzazione.Name = "txtPathBackupStoricizzazione"
        Me.txtPathBackupStoricizzazione.Size = New System.Drawing.Size(636, 20)
        Me.txtPathBackupStoricizzazione.TabIndex = 2
        '
        'chkRipulisciArticoliNonUsati
        '
        Me.chkRipulisciArticoliNonUsati.Location = New System.Drawing.Point(8, 60)
        Me.chkRipulisciArticoliNonUsati.Name = "chkRipulisciArticoliNonUsati"
        Me.chkRipulisciArticoliNonUsati.Size = New System.Drawing.Size(944, 20)
        Me.chkRipulisciArticoliNonUsati.TabIndex = 3
        Me.chkRipulisciArticoliNonUsati.Text = "RipulisciArticoliNonUsati"
        Me.chkRipulisciArticoliNonUsati.UseVisualStyleBackColor = True
        '
        'uiScontrini1
        '
        Me.uiScontrini1.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiScontrini1.InnerContainer = Me.uiScontrini1Container
        Me.uiScontrini1.Location = New System.Drawing.Point(0, 0)
        Me.uiScontrini1.Name = "uiScontrini1"
        Me.uiScontrini1.Size = New System.Drawing.Size(1000, 627)
        Me.uiScontrini1.TabIndex = 0
        Me.uiScontrini1.Text = "Scontrini1"
        '
        'uiScontrini1Container
        '
        Me.uiScontrini1Container.AutoScroll = True
        Me.uiScontrini1Container.Controls.Add(Me.UiGroupBox11)
        Me.uiScontrini1Container.Controls.Add(Me.UiGroupBox12)
        Me.uiScontrini1Container.Controls.Add(Me.UiTab1)
        Me.uiScontrini1Container.Location = New System.Drawing.Point(0, 0)
        Me.uiScontrini1Container.Name = "uiScontrini1Container"
        Me.uiScontrini1Container.Size = New System.Drawing.Size(1000, 627)
        Me.uiScontrini1Container.TabIndex = 0
        '
        'UiGroupBox11
        '
        Me.UiGroupBox11.Controls.Add(Me.chkTroncaDecimaliPrezzo)
        Me.UiGroupBox11.Controls.Add(Me.lblDecimaliInPrezzo)
        Me.UiGroupBox11.Controls.Add(Me.txtDecimaliInPrezzo)
        Me.UiGroupBox11.Controls.Add(Me.chkTroncaDecimaliTotale)
        Me.UiGroupBox11.Controls.Add(Me.lblDecimaliInTotale)
        Me.UiGroupBox11.Controls.Add(Me.txtDecimaliInTotale)
        Me.UiGroupBox11.Controls.Add(Me.chkSommaQtaInventariate)
        Me.UiGroupBox11.Controls.Add(Me.chkDeduzioniConSconti)
        Me.UiGroupBox11.Location = New System.Drawing.Point(8, 8)
        Me.UiGroupBox11.Name = "UiGroupBox11"
        Me.UiGroupBox11.Size = New System.Drawing.Size(944, 180)
        Me.UiGroupBox11.TabIndex = 0
        '
        'chkTroncaDecimaliPrezzo
        '
        Me.chkTroncaDecimaliPrezzo.Location = New System.Drawing.Point(8, 20)
        Me.chkTroncaDecimaliPrezzo.Name = "chkTroncaDecimaliPrezzo"
        Me.chkTroncaDecimaliPrezzo.Size = New System.Drawing.Size(928, 20)
        Me.chkTroncaDecimaliPrezzo.TabIndex = 0
        Me.chkTroncaDecimaliPrezzo.Text = "TroncaDecimaliPrezzo"
        Me.chkTroncaDecimaliPrezzo.UseVisualStyleBackColor = True
        '
        'lblDecimaliInPrezzo
        '
        Me.lblDecimaliInPrezzo.Location = New System.Drawing.Point(8, 49)
        Me.lblDecimaliInPrezzo.Name = "lblDecimaliInPrezzo"
        Me.lblDecimaliInPrezzo.Size = New System.Drawing.Size(300, 16)
        Me.lblDecimaliInPrezzo.TabIndex = 1
        Me.lblDecimaliInPrezzo.Text = "DecimaliInPrezzo"
        '
        'txtDecimaliInPrezzo
        '
        Me.txtDecimaliInPrezzo.Location = New System.Drawing.Point(316, 46)
        Me.txtDecimaliInPrezzo.Name = "txtDecimaliInPrezzo"
        Me.txtDecimaliInPrezzo.Size = New System.Drawing.Size(620, 20)
        Me.txtDecimaliInPrezzo.TabIndex = 2
        '
        'chkTroncaDecimaliTotale
        '
        Me.chkTroncaDecimaliTotale.Location = New System.Drawing.Point(8, 72)
        Me.chkTroncaDecimaliTotale.Name = "chkTroncaDecimaliTotale"
        Me.chkTroncaDecimaliTotale.Size = New System.Drawing.Size(928, 20)
        Me.chkTroncaDecimaliTotale.TabIndex = 3
        Me.chkTroncaDecimaliTotale.Text = "TroncaDecimaliTotale"
        Me.chkTroncaDecimaliTotale.UseVisualStyleBackColor = True
        '
        'lblDecimaliInTotale
        '
        Me.lblDecimaliInTotale.Location = New System.Drawing.Point(8, 101)
        Me.lblDecimaliInTotale.Name = "lblDecimaliInTotale"
        Me.lblDecimaliInTotale.Size = New System.Drawing.Size(300, 16)
        Me.lblDecimaliInTotale.TabIndex = 4
        Me.lblDecimaliInTotale.Text = "DecimaliInTotale"
        '
        'txtDecimaliInTotale
        '
        Me.txtDecimaliInTotale.Location = New System.Drawing.Point(316, 98)
        Me.txtDecimaliInTotale.Name = "txtDecimaliInTotale"
        Me.txtDecimaliInTotale.Size = New System.Drawing.Size(620, 20)
        Me.txtDecimaliInTotale.TabIndex = 5
        '
        'chkSommaQtaInventariate
        '
        Me.chkSommaQtaInventariate.Location = New System.Drawing.Point(8, 124)
        Me.chkSommaQtaInventariate.Name = "chkSommaQtaInventariate"
        Me.chkSommaQtaInventariate.Size = New System.Drawing.Size(928, 20)
        Me.chkSommaQtaInventariate.TabIndex = 6
        Me.chkSommaQtaInventariate.Text = "SommaQtaInventariate"
        Me.chkSommaQtaInventariate.UseVisualStyleBackColor = True
        '
        'chkDeduzioniConSconti
        '
        Me.chkDeduzioniConSconti.Location = New System.Drawing.Point(8, 150)
        Me.chkDeduzioniConSconti.Name = "chkDeduzioniConSconti"
        Me.chkDeduzioniConSconti.Size = New System.Drawing.Size(928, 20)
        Me.chkDeduzioniConSconti.TabIndex = 7
        Me.chkDeduzioniConSconti.Text = "DeduzioniConSconti"
        Me.chkDeduzioniConSconti.UseVisualStyleBackColor = True
        '
        'UiGroupBox12
        '
        Me.UiGroupBox12.Controls.Add(Me.UiButton4)
        Me.UiGroupBox12.Location = New System.Drawing.Point(8, 194)
        Me.UiGroupBox12.Name = "UiGroupBox12"
        Me.UiGroupBox12.Size = New System.Drawing.Size(944, 54)
        Me.UiGroupBox12.TabIndex = 1
        '
        'UiButton4
        '
        Me.UiButton4.Location = New System.Drawing.Point(8, 20)
        Me.UiButton4.Name = "UiButton4"
        Me.UiButton4.Size = New System.Drawing.Size(200, 24)
        Me.UiButton4.TabIndex = 0
        Me.UiButton4.Text = "Button4"
        '
        'UiTab1
        '
        Me.UiTab1.Location = New System.Drawing.Point(8, 254)
        Me.UiTab1.Name = "UiTab1"
        Me.UiTab1.Size = New System.Drawing.Size(944, 402)
        Me.UiTab1.TabIndex = 2
        Me.UiTab1.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.UiTabPage1, Me.UiTabPage2, Me.UiTabPage3})
        '
        'UiTabPage1
        '
        Me.UiTabPage1.Controls.Add(Me.chkStampaStringaInizialeScontrinoNonFiscale)
        Me.UiTabPage1.Controls.Add(Me.lblStringaInizialeScontrinoNonFiscale)
        Me.UiTabPage1.Controls.Add(Me.txtStringaInizialeScontrinoNonFiscale)
        Me.UiTabPage1.Controls.Add(Me.lblLunghezzaStringaInizialeScontrinoNonFiscale)
        Me.UiTabPage1.Controls.Add(Me.txtLunghezzaStringaInizialeScontrinoNonFiscale)
        Me.UiTabPage1.Controls.Add(Me.chkStampaStringaFinaleScontrinoFiscale)
        Me.UiTabPage1.Controls.Add(Me.lblStringaFinaleScontrinoFiscale)
        Me.UiTabPage1.Controls.Add(Me.txtStringaFinaleScontrinoFiscale)
        Me.UiTabPage1.Controls.Add(Me.lblLarghezzaStringaFinaleScontrinoFiscale)
        Me.UiTabPage1.Controls.Add(Me.txtLarghezzaStringaFinaleScontrinoFiscale)
        Me.UiTabPage1.Controls.Add(Me.lblNumeroMassimoRigheFineScontrino)
        Me.UiTabPage1.Controls.Add(Me.txtNumeroMassimoRigheFineScontrino)
        Me.UiTabPage1.Controls.Add(Me.chkStampaNumeroScontrino)
        Me.UiTabPage1.Controls.Add(Me.chkStampaBarcodeNumeroScontrino)
        Me.UiTabPage1.Controls.Add(Me.chkStampaDataDiSostituzione)
        Me.UiTabPage1.Controls.Add(Me.lblTestoDataDiSostituzione)
        Me.UiTabPage1.Controls.Add(Me.txtTestoDataDiSostituzione)
        Me.UiTabPage1.AutoScroll = True
        Me.UiTabPage1.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage1.Name = "UiTabPage1"
        Me.UiTabPage1.Size = New System.Drawing.Size(942, 380)
        Me.UiTabPage1.TabStop = True
        Me.UiTabPage1.Text = "TabPage1"
        '
        'chkStampaStringaInizialeScontrinoNonFiscale
        '
        Me.chkStampaStringaInizialeScontrinoNonFiscale.Location = New System.Drawing.Point(8, 8)
        Me.chkStampaStringaInizialeScontrinoNonFiscale.Name = "chkStampaStringaInizialeScontrinoNonFiscale"
        Me.chkStampaStringaInizialeScontrinoNonFiscale.Size = New System.Drawing.Size(920, 20)
        Me.chkStampaStringaInizialeScontrinoNonFiscale.TabIndex = 0
        Me.chkStampaStringaInizialeScontrinoNonFiscale.Text = "StampaStringaInizialeScontrinoNonFiscale"
        Me.chkStampaStringaInizialeScontrinoNonFiscale.UseVisualStyleBackColor = True
        '
        'lblStringaInizialeScontrinoNonFiscale
        '
        Me.lblStringaInizialeScontrinoNonFiscale.Location = New System.Drawing.Point(8, 37)
        Me.lblStringaInizialeScontrinoNonFiscale.Name = "lblStringaInizialeScontrinoNonFiscale"
        Me.lblStringaInizialeScontrinoNonFiscale.Size = New System.Drawing.Size(300, 16)
        Me.lblStringaInizialeScontrinoNonFiscale.TabIndex = 1
        Me.lblStringaInizialeScontrinoNonFiscale.Text = "StringaInizialeScontrinoNonFiscale"
        '
        'txtStringaInizialeScontrinoNonFiscale
        '
        Me.txtStringaInizialeScontrinoNonFiscale.Multiline = True
        Me.txtStringaInizialeScontrinoNonFiscale.Location = New System.Drawing.Point(316, 34)
        Me.txtStringaInizialeScontrinoNonFiscale.Name = "txtStringaInizialeScontrinoNonFiscale"
        Me.txtStringaInizialeScontrinoNonFiscale.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtStringaInizialeScontrinoNonFiscale.Size = New System.Drawing.Size(612, 60)
        Me.txtStringaInizialeScontrinoNonFiscale.TabIndex = 2
        '
        'lblLunghezzaStringaInizialeScontrinoNonFiscale
        '
        Me.lblLunghezzaStringaInizialeScontrinoNonFiscale.Location = New System.Drawing.Point(8, 103)
        Me.lblLunghezzaStringaInizialeScontrinoNonFiscale.Name = "lblLunghezzaStringaInizialeScontrinoNonFiscale"
        Me.lblLunghezzaStringaInizialeScontrinoNonFiscale.Size = New System.Drawing.Size(300, 16)
        Me.lblLunghezzaStringaInizialeScontrinoNonFiscale.TabIndex = 3
        Me.lblLunghezzaStringaInizialeScontrinoNonFiscale.Text = "LunghezzaStringaInizialeScontrinoNonFiscale"
        '
        'txtLunghezzaStringaInizialeScontrinoNonFiscale
        '
        Me.txtLunghezzaStringaInizialeScontrinoNonFiscale.Location = New System.Drawing.Point(316, 100)
        Me.txtLunghezzaStringaInizialeScontrinoNonFiscale.Name = "txtLunghezzaStringaInizialeScontrinoNonFiscale"
        Me.txtLunghezzaStringaInizialeScontrinoNonFiscale.Size = New System.Drawing.Size(612, 20)
        Me.txtLunghezzaStringaInizialeScontrinoNonFiscale.TabIndex = 4
        '
        'chkStampaStringaFinaleScontrinoFiscale
        '
        Me.chkStampaStringaFinaleScontrinoFiscale.Location = New System.Drawing.Point(8, 126)
        Me.chkStampaStringaFinaleScontrinoFiscale.Name = "chkStampaStringaFinaleScontrinoFiscale"
        Me.chkStampaStringaFinaleScontrinoFiscale.Size = New System.Drawing.Size(920, 20)
        Me.chkStampaStringaFinaleScontrinoFiscale.TabIndex = 5
        Me.chkStampaStringaFinaleScontrinoFiscale.Text = "StampaStringaFinaleScontrinoFiscale"
        Me.chkStampaStringaFinaleScontrinoFiscale.UseVisualStyleBackColor = True
        '
        'lblStringaFinaleScontrinoFiscale
        '
        Me.lblStringaFinaleScontrinoFiscale.Location = New System.Drawing.Point(8, 155)
        Me.lblStringaFinaleScontrinoFiscale.Name = "lblStringaFinaleScontrinoFiscale"
        Me.lblStringaFinaleScontrinoFiscale.Size = New System.Drawing.Size(300, 16)
        Me.lblStringaFinaleScontrinoFiscale.TabIndex = 6
        Me.lblStringaFinaleScontrinoFiscale.Text = "StringaFinaleScontrinoFiscale"
        '
        'txtStringaFinaleScontrinoFiscale
        '
        Me.txtStringaFinaleScontrinoFiscale.Multiline = True
        Me.txtStringaFinaleScontrinoFiscale.Location = New System.Drawing.Point(316, 152)
        Me.txtStringaFinaleScontrinoFiscale.Name = "txtStringaFinaleScontrinoFiscale"
        Me.txtStringaFinaleScontrinoFiscale.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtStringaFinaleScontrinoFiscale.Size = New System.Drawing.Size(612, 60)
        Me.txtStringaFinaleScontrinoFiscale.TabIndex = 7
        '
        'lblLarghezzaStringaFinaleScontrinoFiscale
        '
        Me.lblLarghezzaStringaFinaleScontrinoFiscale.Location = New System.Drawing.Point(8, 221)
        Me.lblLarghezzaStringaFinaleScontrinoFiscale.Name = "lblLarghezzaStringaFinaleScontrinoFiscale"
        Me.lblLarghezzaStringaFinaleScontrinoFiscale.Size = New System.Drawing.Size(300, 16)
        Me.lblLarghezzaStringaFinaleScontrinoFiscale.TabIndex = 8
        Me.lblLarghezzaStringaFinaleScontrinoFiscale.Text = "LarghezzaStringaFinaleScontrinoFiscale"
        '
        'txtLarghezzaStringaFinaleScontrinoFiscale
        '
        Me.txtLarghezzaStringaFinaleScontrinoFiscale.Location = New System.Drawing.Point(316, 218)
        Me.txtLarghezzaStringaFinaleScontrinoFiscale.Name = "txtLarghezzaStringaFinaleScontrinoFiscale"
        Me.txtLarghezzaStringaFinaleScontrinoFiscale.Size = New System.Drawing.Size(612, 20)
        Me.txtLarghezzaStringaFinaleScontrinoFiscale.TabIndex = 9
        '
        'lblNumeroMassimoRigheFineScontrino
        '
        Me.lblNumeroMassimoRigheFineScontrino.Location = New System.Drawing.Point(8, 247)
        Me.lblNumeroMassimoRigheFineScontrino.Name = "lblNumeroMassimoRigheFineScontrino"
        Me.lblNumeroMassimoRigheFineScontrino.Size = New System.Drawing.Size(300, 16)
        Me.lblNumeroMassimoRigheFineScontrino.TabIndex = 10
        Me.lblNumeroMassimoRigheFineScontrino.Text = "NumeroMassimoRigheFineScontrino"
        '
        'txtNumeroMassimoRigheFineScontrino
        '
        Me.txtNumeroMassimoRigheFineScontrino.Location = New System.Drawing.Point(316, 244)
        Me.txtNumeroMassimoRigheFineScontrino.Name = "txtNumeroMassimoRigheFineScontrino"
        Me.txtNumeroMassimoRigheFineScontrino.Size = New System.Drawing.Size(612, 20)
        Me.txtNumeroMassimoRigheFineScontrino.TabIndex = 11
        '
        'chkStampaNumeroScontrino
        '
        Me.chkStampaNumeroScontrino.Location = New System.Drawing.Point(8, 270)
        Me.chkStampaNumeroScontrino.Name = "chkStampaNumeroScontrino"
        Me.chkStampaNumeroScontrino.Size = New System.Drawing.Size(920, 20)
        Me.chkStampaNumeroScontrino.TabIndex = 12
        Me.chkStampaNumeroScontrino.Text = "StampaNumeroScontrino"
        Me.chkStampaNumeroScontrino.UseVisualStyleBackColor = True
        '
        'chkStampaBarcodeNumeroScontrino
        '
        Me.chkStampaBarcodeNumeroScontrino.Location = New System.Drawing.Point(8, 296)
        Me.chkStampaBarcodeNumeroScontrino.Name = "chkStampaBarcodeNumeroScontrino"
        Me.chkStampaBarcodeNumeroScontrino.Size = New System.Drawing.Size(920, 20)
        Me.chkStampaBarcodeNumeroScontrino.TabIndex = 13
        Me.chkStampaBarcodeNumeroScontrino.Text = "StampaBarcodeNumeroScontrino"
        Me.chkStampaBarcodeNumeroScontrino.UseVisualStyleBackColor = True
        '
        'chkStampaDataDiSostituzione
        '
        Me.chkStampaDataDiSostituzione.Location = New System.Drawing.Point(8, 322)
        Me.chkStampaDataDiSostituzione.Name = "chkStampaDataDiSostituzione"
        Me.chkStampaDataDiSostituzione.Size = New System.Drawing.Size(920, 20)
        Me.chkStampaDataDiSostituzione.TabIndex = 14
        Me.chkStampaDataDiSostituzione.Text = "StampaDataDiSostituzione"
        Me.chkStampaDataDiSostituzione.UseVisualStyleBackColor = True
        '
        'lblTestoDataDiSostituzione
        '
        Me.lblTestoDataDiSostituzione.Location = New System.Drawing.Point(8, 351)
        Me.lblTestoDataDiSostituzione.Name = "lblTestoDataDiSostituzione"
        Me.lblTestoDataDiSostituzione.Size = New System.Drawing.Size(300, 16)
        Me.lblTestoDataDiSostituzione.TabIndex = 15
        Me.lblTestoDataDiSostituzione.Text = "TestoDataDiSostituzione"
        '
        'txtTestoDataDiSostituzione
        '
        Me.txtTestoDataDiSostituzione.Location = New System.Drawing.Point(316, 348)
        Me.txtTestoDataDiSostituzione.Name = "txtTestoDataDiSostituzione"
        Me.txtTestoDataDiSostituzione.Size = New System.Drawing.Size(612, 20)
        Me.txtTestoDataDiSostituzione.TabIndex = 16
        '
        'UiTabPage2
        '
        Me.UiTabPage2.Controls.Add(Me.chkStampaScontrinoSupplementareAggiuntivo)
        Me.UiTabPage2.Controls.Add(Me.lblNomeStampanteScontrinoAggiuntivo)
        Me.UiTabPage2.Controls.Add(Me.txtNomeStampanteScontrinoAggiuntivo)
        Me.UiTabPage2.Controls.Add(Me.lblTestataScontrinoAggiuntivo)
        Me.UiTabPage2.Controls.Add(Me.txtTestataScontrinoAggiuntivo)
        Me.UiTabPage2.Controls.Add(Me.lblLunghezzaMassimaTestoStampanteAggiuntiva)
        Me.UiTabPage2.Controls.Add(Me.txtLunghezzaMassimaTestoStampanteAggiuntiva)
        Me.UiTabPage2.Controls.Add(Me.lblIntervalloAttesaStampanteAggiuntiva)
        Me.UiTabPage2.Controls.Add(Me.txtIntervalloAttesaStampanteAggiuntiva)
        Me.UiTabPage2.Controls.Add(Me.lblNumeroScontriniStampanteAggiuntiva)
        Me.UiTabPage2.Controls.Add(Me.txtNumeroScontriniStampanteAggiuntiva)
        Me.UiTabPage2.AutoScroll = True
        Me.UiTabPage2.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage2.Name = "UiTabPage2"
        Me.UiTabPage2.Size = New System.Drawing.Size(942, 380)
        Me.UiTabPage2.TabStop = True
        Me.UiTabPage2.Text = "TabPage2"
        '
        'chkStampaScontrinoSupplementareAggiuntivo
        '
        Me.chkStampaScontrinoSupplementareAggiuntivo.Location = New System.Drawing.Point(8, 8)
        Me.chkStampaScontrinoSupplementareAggiuntivo.Name = "chkStampaScontrinoSupplementareAggiuntivo"
        Me.chkStampaScontrinoSupplementareAggiuntivo.Size = New System.Drawing.Size(920, 20)
        Me.chkStampaScontrinoSupplementareAggiuntivo.TabIndex = 0
        Me.chkStampaScontrinoSupplementareAggiuntivo.Text = "StampaScontrinoSupplementareAggiuntivo"
        Me.chkStampaScontrinoSupplementareAggiuntivo.UseVisualStyleBackColor = True
        '
        'lblNomeStampanteScontrinoAggiuntivo
        '
        Me.lblNomeStampanteScontrinoAggiuntivo.Location = New System.Drawing.Point(8, 37)
        Me.lblNomeStampanteScontrinoAggiuntivo.Name = "lblNomeStampanteScontrinoAggiuntivo"
        Me.lblNomeStampanteScontrinoAggiuntivo.Size = New System.Drawing.Size(300, 16)
        Me.lblNomeStampanteScontrinoAggiuntivo.TabIndex = 1
        Me.lblNomeStampanteScontrinoAggiuntivo.Text = "NomeStampanteScontrinoAggiuntivo"
        '
        'txtNomeStampanteScontrinoAggiuntivo
        '
        Me.txtNomeStampanteScontrinoAggiuntivo.Location = New System.Drawing.Point(316, 34)
        Me.txtNomeStampanteScontrinoAggiuntivo.Name = "txtNomeStampanteScontrinoAggiuntivo"
        Me.txtNomeStampanteScontrinoAggiuntivo.Size = New System.Drawing.Size(612, 20)
        Me.txtNomeStampanteScontrinoAggiuntivo.TabIndex = 2
        '
        'lblTestataScontrinoAggiuntivo
        '
        Me.lblTestataScontrinoAggiuntivo.Location = New System.Drawing.Point(8, 63)
        Me.lblTestataScontrinoAggiuntivo.Name = "lblTestataScontrinoAggiuntivo"
        Me.lblTestataScontrinoAggiuntivo.Size = New System.Drawing.Size(300, 16)
        Me.lblTestataScontrinoAggiuntivo.TabIndex = 3
        Me.lblTestataScontrinoAggiuntivo.Text = "TestataScontrinoAggiuntivo"
        '
        'txtTestataScontrinoAggiuntivo
        '
        Me.txtTestataScontrinoAggiuntivo.Multiline = True
        Me.txtTestataScontrinoAggiuntivo.Location = New System.Drawing.Point(316, 60)
        Me.txtTestataScontrinoAggiuntivo.Name = "txtTestataScontrinoAggiuntivo"
        Me.txtTestataScontrinoAggiuntivo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTestataScontrinoAggiuntivo.Size = New System.Drawing.Size(612, 60)
        Me.txtTestataScontrinoAggiuntivo.TabIndex = 4
        '
        'lblLunghezzaMassimaTestoStampanteAggiuntiva
        '
        Me.lblLunghezzaMassimaTestoStampanteAggiuntiva.Location = New System.Drawing.Point(8, 129)
        Me.lblLunghezzaMassimaTestoStampanteAggiuntiva.Name = "lblLunghezzaMassimaTestoStampanteAggiuntiva"
        Me.lblLunghezzaMassimaTestoStampanteAggiuntiva.Size = New System.Drawing.Size(300, 16)
        Me.lblLunghezzaMassimaTestoStampanteAggiuntiva.TabIndex = 5
        Me.lblLunghezzaMassimaTestoStampanteAggiuntiva.Text = "LunghezzaMassimaTestoStampanteAggiuntiva"
        '
        'txtLunghezzaMassimaTestoStampanteAggiuntiva
        '
        Me.txtLunghezzaMassimaTestoStampanteAggiuntiva.Location = New System.Drawing.Point(316, 126)
        Me.txtLunghezzaMassimaTestoStampanteAggiuntiva.Name = "txtLunghezzaMassimaTestoStampanteAggiuntiva"
        Me.txtLunghezzaMassimaTestoStampanteAggiuntiva.Size = New System.Drawing.Size(612, 20)
        Me.txtLunghezzaMassimaTestoStampanteAggiuntiva.TabIndex = 6
        '
        'lblIntervalloAttesaStampanteAggiuntiva
        '
        Me.lblIntervalloAttesaStampanteAggiuntiva.Location = New System.Drawing.Point(8, 155)
        Me.lblIntervalloAttesaStampanteAggiuntiva.Name = "lblIntervalloAttesaStampanteAggiuntiva"
        Me.lblIntervalloAttesaStampanteAggiuntiva.Size = New System.Drawing.Size(300, 16)
        Me.lblIntervalloAttesaStampanteAggiuntiva.TabIndex = 7
        Me.lblIntervalloAttesaStampanteAggiuntiva.Text = "IntervalloAttesaStampanteAggiuntiva"
        '
        'txtIntervalloAttesaStampanteAggiuntiva
        '
        Me.txtIntervalloAttesaStampanteAggiuntiva.Location = New System.Drawing.Point(316, 152)
        Me.txtIntervalloAttesaStampanteAggiuntiva.Name = "txtIntervalloAttesaStampanteAggiuntiva"
        Me.txtIntervalloAttesaStampanteAggiuntiva.Size = New System.Drawing.Size(612, 20)
        Me.txtIntervalloAttesaStampanteAggiuntiva.TabIndex = 8
        '
        'lblNumeroScontriniStampanteAggiuntiva
        '
        Me.lblNumeroScontriniStampanteAggiuntiva.Location = New System.Drawing.Point(8, 181)
        Me.lblNumeroScontriniStampanteAggiuntiva.Name = "lblNumeroScontriniStampanteAggiuntiva"
        Me.lblNumeroScontriniStampanteAggiuntiva.Size = New System.Drawing.Size(300, 16)
        Me.lblNumeroScontriniStampanteAggiuntiva.TabIndex = 9
        Me.lblNumeroScontriniStampanteAggiuntiva.Text = "NumeroScontriniStampanteAggiuntiva"
        '
        'txtNumeroScontriniStampanteAggiuntiva
        '
        Me.txtNumeroScontriniStampanteAggiuntiva.Location = New System.Drawing.Point(316, 178)
        Me.txtNumeroScontriniStampanteAggiuntiva.Name = "txtNumeroScontriniStampanteAggiuntiva"
        Me.txtNumeroScontriniStampanteAggiuntiva.Size = New System.Drawing.Size(612, 20)
        Me.txtNumeroScontriniStampanteAggiuntiva.TabIndex = 10
        '
        'UiTabPage3
        '
        Me.UiTabPage3.Controls.Add(Me.chkDisplayCassaIntegrato)
        Me.UiTabPage3.Controls.Add(Me.chkDisplayCassaAutonomo)
        Me.UiTabPage3.Controls.Add(Me.lblSerialePerDisplayCassaAutonomo)
        Me.UiTabPage3.Controls.Add(Me.txtSerialePerDisplayCassaAutonomo)
        Me.UiTabPage3.Controls.Add(Me.lblMessaggioVisdeoDefaultRiga1)
        Me.UiTabPage3.Controls.Add(Me.txtMessaggioVisdeoDefaultRiga1)
        Me.UiTabPage3.Controls.Add(Me.lblMessaggioVisdeoDefaultRiga2)
        Me.UiTabPage3.Controls.Add(Me.txtMessaggioVisdeoDefaultRiga2)
        Me.UiTabPage3.Controls.Add(Me.lblCarattereResetVideo1)
        Me.UiTabPage3.Controls.Add(Me.txtCarattereResetVideo1)
        Me.UiTabPage3.Controls.Add(Me.lblCarattereResetVideo2)
        Me.UiTabPage3.Controls.Add(Me.txtCarattereResetVideo2)
        Me.UiTabPage3.Controls.Add(Me.lblCarattereResetVideo3)
        Me.UiTabPage3.Controls.Add(Me.txtCarattereResetVideo3)
        Me.UiTabPage3.AutoScroll = True
        Me.UiTabPage3.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage3.Name = "UiTabPage3"
        Me.UiTabPage3.Size = New System.Drawing.Size(942, 380)
        Me.UiTabPage3.TabStop = True
        Me.UiTabPage3.Text = "TabPage3"
        '
        'chkDisplayCassaIntegrato
        '
        Me.chkDisplayCassaIntegrato.Location = New System.Drawing.Point(8, 8)
        Me.chkDisplayCassaIntegrato.Name = "chkDisplayCassaIntegrato"
        Me.chkDisplayCassaIntegrato.Size = New System.Drawing.Size(920, 20)
        Me.chkDisplayCassaIntegrato.TabIndex = 0
        Me.chkDisplayCassaIntegrato.Text = "DisplayCassaIntegrato"
        Me.chkDisplayCassaIntegrato.UseVisualStyleBackColor = True
        '
        'chkDisplayCassaAutonomo
        '
        Me.chkDisplayCassaAutonomo.Location = New System.Drawing.Point(8, 34)
        Me.chkDisplayCassaAutonomo.Name = "chkDisplayCassaAutonomo"
        Me.chkDisplayCassaAutonomo.Size = New System.Drawing.Size(920, 20)
        Me.chkDisplayCassaAutonomo.TabIndex = 1
        Me.chkDisplayCassaAutonomo.Text = "DisplayCassaAutonomo"
        Me.chkDisplayCassaAutonomo.UseVisualStyleBackColor = True
        '
        'lblSerialePerDisplayCassaAutonomo
        '
        Me.lblSerialePerDisplayCassaAutonomo.Location = New System.Drawing.Point(8, 63)
        Me.lblSerialePerDisplayCassaAutonomo.Name = "lblSerialePerDisplayCassaAutonomo"
        Me.lblSerialePerDisplayCassaAutonomo.Size = New System.Drawing.Size(300, 16)
        Me.lblSerialePerDisplayCassaAutonomo.TabIndex = 2
        Me.lblSerialePerDisplayCassaAutonomo.Text = "SerialePerDisplayCassaAutonomo"
        '
        'txtSerialePerDisplayCassaAutonomo
        '
        Me.txtSerialePerDisplayCassaAutonomo.Location = New System.Drawing.Point(316, 60)
        Me.txtSerialePerDisplayCassaAutonomo.Name = "txtSerialePerDisplayCassaAutonomo"
        Me.txtSerialePerDisplayCassaAutonomo.Size = New System.Drawing.Size(612, 20)
        Me.txtSerialePerDisplayCassaAutonomo.TabIndex = 3
        '
        'lblMessaggioVisdeoDefaultRiga1
        '
        Me.lblMessaggioVisdeoDefaultRiga1.Location = New System.Drawing.Point(8, 89)
        Me.lblMessaggioVisdeoDefaultRiga1.Name = "lblMessaggioVisdeoDefaultRiga1"
        Me.lblMessaggioVisdeoDefaultRiga1.Size = New System.Drawing.Size(300, 16)
        Me.lblMessaggioVisdeoDefaultRiga1.TabIndex = 4
        Me.lblMessaggioVisdeoDefaultRiga1.Text = "MessaggioVisdeoDefaultRiga1"
        '
        'txtMessaggioVisdeoDefaultRiga1
        '
        Me.txtMessaggioVisdeoDefaultRiga1.Location = New System.Drawing.Point(316, 86)
        Me.txtMessaggioVisdeoDefaultRiga1.Name = "txtMessaggioVisdeoDefaultRiga1"
        Me.txtMessaggioVisdeoDefaultRiga1.Size = New System.Drawing.Size(612, 20)
        Me.txtMessaggioVisdeoDefaultRiga1.TabIndex = 5
        '
        'lblMessaggioVisdeoDefaultRiga2
        '
        Me.lblMessaggioVisdeoDefaultRiga2.Location = New System.Drawing.Point(8, 115)
        Me.lblMessaggioVisdeoDefaultRiga2.Name = "lblMessaggioVisdeoDefaultRiga2"
        Me.lblMessaggioVisdeoDefaultRiga2.Size = New System.Drawing.Size(300, 16)
        Me.lblMessaggioVisdeoDefaultRiga2.TabIndex = 6
        Me.lblMessaggioVisdeoDefaultRiga2.Text = "MessaggioVisdeoDefaultRiga2"
        '
        'txtMessaggioVisdeoDefaultRiga2
        '
        Me.txtMessaggioVisdeoDefaultRiga2.Location = New System.Drawing.Point(316, 112)
        Me.txtMessaggioVisdeoDefaultRiga2.Name = "txtMessaggioVisdeoDefaultRiga2"
        Me.txtMessaggioVisdeoDefaultRiga2.Size = New System.Drawing.Size(612, 20)
        Me.txtMessaggioVisdeoDefaultRiga2.TabIndex = 7
        '
        'lblCarattereResetVideo1
        '
        Me.lblCarattereResetVideo1.Location = New System.Drawing.Point(8, 141)
        Me.lblCarattereResetVideo1.Name = "lblCarattereResetVideo1"
        Me.lblCarattereResetVideo1.Size = New System.Drawing.Size(300, 16)
        Me.lblCarattereResetVideo1.TabIndex = 8
        Me.lblCarattereResetVideo1.Text = "CarattereResetVideo1"
        '
        'txtCarattereResetVideo1
        '
        Me.txtCarattereResetVideo1.Location = New System.Drawing.Point(316, 138)
        Me.txtCarattereResetVideo1.Name = "txtCarattereResetVideo1"
        Me.txtCarattereResetVideo1.Size = New System.Drawing.Size(612, 20)
        Me.txtCarattereResetVideo1.TabIndex = 9
        '
        'lblCarattereResetVideo2
        '
        Me.lblCarattereResetVideo2.Location = New System.Drawing.Point(8, 167)
        Me.lblCarattereResetVideo2.Name = "lblCarattereResetVideo2"
        Me.lblCarattereResetVideo2.Size = New System.Drawing.Size(300, 16)
        Me.lblCarattereResetVideo2.TabIndex = 10
        Me.lblCarattereResetVideo2.Text = "CarattereResetVideo2"
        '
        'txtCarattereResetVideo2
        '
        Me.txtCarattereResetVideo2.Location = New System.Drawing.Point(316, 164)
        Me.txtCarattereResetVideo2.Name = "txtCarattereResetVideo2"
        Me.txtCarattereResetVideo2.Size = New System.Drawing.Size(612, 20)
        Me.txtCarattereResetVideo2.TabIndex = 11
        '
        'lblCarattereResetVideo3
        '
        Me.lblCarattereResetVideo3.Location = New System.Drawing.Point(8, 193)
        Me.lblCarattereResetVideo3.Name = "lblCarattereResetVideo3"
        Me.lblCarattereResetVideo3.Size = New System.Drawing.Size(300, 16)
        Me.lblCarattereResetVideo3.TabIndex = 12
        Me.lblCarattereResetVideo3.Text = "CarattereResetVideo3"
        '
        'txtCarattereResetVideo3
        '
        Me.txtCarattereResetVideo3.Location = New System.Drawing.Point(316, 190)
        Me.txtCarattereResetVideo3.Name = "txtCarattereResetVideo3"
        Me.txtCarattereResetVideo3.Size = New System.Drawing.Size(612, 20)
        Me.txtCarattereResetVideo3.TabIndex = 13
        '
        'uipSyncDradetix
        '
        Me.uipSyncDradetix.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uipSyncDradetix.InnerContainer = Me.uipSyncDradetixContainer
        Me.uipSyncDradetix.Location = New System.Drawing.Point(0, 0)
        Me.uipSyncDradetix.Name = "uipSyncDradetix"
        Me.uipSyncDradetix.Size = New System.Drawing.Size(1000, 627)
        Me.uipSyncDradetix.TabIndex = 0
        Me.uipSyncDradetix.Text = "SyncDradetix"
        '
        'uipSyncDradetixContainer
        '
        Me.uipSyncDradetixContainer.AutoScroll = True
        Me.uipSyncDradetixContainer.Controls.Add(Me.UiGroupBox13)
        Me.uipSyncDradetixContainer.Controls.Add(Me.GroupBox4)
        Me.uipSyncDradetixContainer.Controls.Add(Me.chkAbilitaSyncFCDradetix)
        Me.uipSyncDradetixContainer.Controls.Add(Me.lblPrefissoFCDradetix)
        Me.uipSyncDradetixContainer.Controls.Add(Me.txtPrefissoFCDradetix)
        Me.uipSyncDradetixContainer.Controls.Add(Me.lblLenMinFCDradetix)
        Me.uipSyncDradetixContainer.Controls.Add(Me.txtLenMinFCDradetix)
        Me.uipSyncDradetixContainer.Controls.Add(Me.lblSyncFCDradetixFTPPath)
        Me.uipSyncDradetixContainer.Controls.Add(Me.txtSyncFCDradetixFTPPath)
        Me.uipSyncDradetixContainer.Controls.Add(Me.lblSyncFCDradetixFTPFolder)
        Me.uipSyncDradetixContainer.Controls.Add(Me.txtSyncFCDradetixFTPFolder)
        Me.uipSyncDradetixContainer.Controls.Add(Me.lblSyncFCDradetixFTPUser)
        Me.uipSyncDradetixContainer.Controls.Add(Me.txtSyncFCDradetixFTPUser)
        Me.uipSyncDradetixContainer.Controls.Add(Me.lblSyncFCDradetixFTPPsw)
        Me.uipSyncDradetixContainer.Controls.Add(Me.txtSyncFCDradetixFTPPsw)
        Me.uipSyncDradetixContainer.Controls.Add(Me.lblSyncFCDradetixFTPPrefisso)
        Me.uipSyncDradetixContainer.Controls.Add(Me.txtSyncFCDradetixFTPPrefisso)
        Me.uipSyncDradetixContainer.Controls.Add(Me.lblSyncFCDradetixFTPFolder_PRIRIMEX)
        Me.uipSyncDradetixContainer.Controls.Add(Me.txtSyncFCDradetixFTPFolder_PRIRIMEX)
        Me.uipSyncDradetixContainer.Location = New System.Drawing.Point(0, 0)
        Me.uipSyncDradetixContainer.Name = "uipSyncDradetixContainer"
        Me.uipSyncDradetixContainer.Size = New System.Drawing.Size(1000, 627)
        Me.uipSyncDradetixContainer.TabIndex = 0
        '
        'UiGroupBox13
        '
        Me.UiGroupBox13.Controls.Add(Me.chkAbilitaSyncDradetix)
        Me.UiGroupBox13.Controls.Add(Me.lblSyncDradetixFTPPath)
        Me.UiGroupBox13.Controls.Add(Me.txtSyncDradetixFTPPath)
        Me.UiGroupBox13.Controls.Add(Me.lblSyncDradetixFTPFolder)
        Me.UiGroupBox13.Controls.Add(Me.txtSyncDradetixFTPFolder)
        Me.UiGroupBox13.Controls.Add(Me.lblSyncDradetixFTPUser)
        Me.UiGroupBox13.Controls.Add(Me.txtSyncDradetixFTPUser)
        Me.UiGroupBox13.Controls.Add(Me.lblSyncDradetixFTPPsw)
        Me.UiGroupBox13.Controls.Add(Me.txtSyncDradetixFTPPsw)
        Me.UiGroupBox13.Controls.Add(Me.lblSyncDradetixFTPPrefisso)
        Me.UiGroupBox13.Controls.Add(Me.txtSyncDradetixFTPPrefisso)
        Me.UiGroupBox13.Controls.Add(Me.chkSyncDradetixByTool)
        Me.UiGroupBox13.Controls.Add(Me.lblSyncDradetixByToolPath)
        Me.UiGroupBox13.Controls.Add(Me.txtSyncDradetixByToolPath)
        Me.UiGroupBox13.Location = New System.Drawing.Point(8, 8)
        Me.UiGroupBox13.Name = "UiGroupBox13"
        Me.UiGroupBox13.Size = New System.Drawing.Size(944, 232)
        Me.UiGroupBox13.TabIndex = 0
        '
        'chkAbilitaSyncDradetix
        '
        Me.chkAbilitaSyncDradetix.Location = New System.Drawing.Point(8, 20)
        Me.chkAbilitaSyncDradetix.Name = "chkAbilitaSyncDradetix"
        Me.chkAbilitaSyncDradetix.Size = New System.Drawing.Size(928, 20)
        Me.chkAbilitaSyncDradetix.TabIndex = 0
        Me.chkAbilitaSyncDradetix.Text = "AbilitaSyncDradetix"
        Me.chkAbilitaSyncDradetix.UseVisualStyleBackColor = True
        '
        'lblSyncDradetixFTPPath
        '
        Me.lblSyncDradetixFTPPath.Location = New System.Drawing.Point(8, 49)
        Me.lblSyncDradetixFTPPath.Name = "lblSyncDradetixFTPPath"
        Me.lblSyncDradetixFTPPath.Size = New System.Drawing.Size(300, 16)
        Me.lblSyncDradetixFTPPath.TabIndex = 1
        Me.lblSyncDradetixFTPPath.Text = "SyncDradetixFTPPath"
        '
        'txtSyncDradetixFTPPath
        '
        Me.txtSyncDradetixFTPPath.Location = New System.Drawing.Point(316, 46)
        Me.txtSyncDradetixFTPPath.Name = "txtSyncDradetixFTPPath"
        Me.txtSyncDradetixFTPPath.Size = New System.Drawing.Size(620, 20)
        Me.txtSyncDradetixFTPPath.TabIndex = 2
        '
        'lblSyncDradetixFTPFolder
        '
        Me.lblSyncDradetixFTPFolder.Location = New System.Drawing.Point(8, 75)
        Me.lblSyncDradetixFTPFolder.Name = "lblSyncDradetixFTPFolder"
        Me.lblSyncDradetixFTPFolder.Size = New System.Drawing.Size(300, 16)
        Me.lblSyncDradetixFTPFolder.TabIndex = 3
        Me.lblSyncDradetixFTPFolder.Text = "SyncDradetixFTPFolder"
        '
        'txtSyncDradetixFTPFolder
        '
        Me.txtSyncDradetixFTPFolder.Location = New System.Drawing.Point(316, 72)
        Me.txtSyncDradetixFTPFolder.Name = "txtSyncDradetixFTPFolder"
        Me.txtSyncDradetixFTPFolder.Size = New System.Drawing.Size(620, 20)
        Me.txtSyncDradetixFTPFolder.TabIndex = 4
        '
        'lblSyncDradetixFTPUser
        '
        Me.lblSyncDradetixFTPUser.Location = New System.Drawing.Point(8, 101)
        Me.lblSyncDradetixFTPUser.Name = "lblSyncDradetixFTPUser"
        Me.lblSyncDradetixFTPUser.Size = New System.Drawing.Size(300, 16)
        Me.lblSyncDradetixFTPUser.TabIndex = 5
        Me.lblSyncDradetixFTPUser.Text = "SyncDradetixFTPUser"
        '
        'txtSyncDradetixFTPUser
        '
        Me.txtSyncDradetixFTPUser.Location = New System.Drawing.Point(316, 98)
        Me.txtSyncDradetixFTPUser.Name = "txtSyncDradetixFTPUser"
        Me.txtSyncDradetixFTPUser.Size = New System.Drawing.Size(620, 20)
        Me.txtSyncDradetixFTPUser.TabIndex = 6
        '
        'lblSyncDradetixFTPPsw
        '
        Me.lblSyncDradetixFTPPsw.Location = New System.Drawing.Point(8, 127)
        Me.lblSyncDradetixFTPPsw.Name = "lblSyncDradetixFTPPsw"
        Me.lblSyncDradetixFTPPsw.Size = New System.Drawing.Size(300, 16)
        Me.lblSyncDradetixFTPPsw.TabIndex = 7
        Me.lblSyncDradetixFTPPsw.Text = "SyncDradetixFTPPsw"
        '
        'txtSyncDradetixFTPPsw
        '
        Me.txtSyncDradetixFTPPsw.Location = New System.Drawing.Point(316, 124)
        Me.txtSyncDradetixFTPPsw.Name = "txtSyncDradetixFTPPsw"
        Me.txtSyncDradetixFTPPsw.Size = New System.Drawing.Size(620, 20)
        Me.txtSyncDradetixFTPPsw.TabIndex = 8
        '
        'lblSyncDradetixFTPPrefisso
        '
        Me.lblSyncDradetixFTPPrefisso.Location = New System.Drawing.Point(8, 153)
        Me.lblSyncDradetixFTPPrefisso.Name = "lblSyncDradetixFTPPrefisso"
        Me.lblSyncDradetixFTPPrefisso.Size = New System.Drawing.Size(300, 16)
        Me.lblSyncDradetixFTPPrefisso.TabIndex = 9
        Me.lblSyncDradetixFTPPrefisso.Text = "SyncDradetixFTPPrefisso"
        '
        'txtSyncDradetixFTPPrefisso
        '
        Me.txtSyncDradetixFTPPrefisso.Location = New System.Drawing.Point(316, 150)
        Me.txtSyncDradetixFTPPrefisso.Name = "txtSyncDradetixFTPPrefisso"
        Me.txtSyncDradetixFTPPrefisso.Size = New System.Drawing.Size(620, 20)
        Me.txtSyncDradetixFTPPrefisso.TabIndex = 10
        '
        'chkSyncDradetixByTool
        '
        Me.chkSyncDradetixByTool.Location = New System.Drawing.Point(8, 176)
        Me.chkSyncDradetixByTool.Name = "chkSyncDradetixByTool"
        Me.chkSyncDradetixByTool.Size = New System.Drawing.Size(928, 20)
        Me.chkSyncDradetixByTool.TabIndex = 11
        Me.chkSyncDradetixByTool.Text = "SyncDradetixByTool"
        Me.chkSyncDradetixByTool.UseVisualStyleBackColor = True
        '
        'lblSyncDradetixByToolPath
        '
        Me.lblSyncDradetixByToolPath.Location = New System.Drawing.Point(8, 205)
        Me.lblSyncDradetixByToolPath.Name = "lblSyncDradetixByToolPath"
        Me.lblSyncDradetixByToolPath.Size = New System.Drawing.Size(300, 16)
        Me.lblSyncDradetixByToolPath.TabIndex = 12
        Me.lblSyncDradetixByToolPath.Text = "SyncDradetixByToolPath"
        '
        'txtSyncDradetixByToolPath
        '
        Me.txtSyncDradetixByToolPath.Location = New System.Drawing.Point(316, 202)
        Me.txtSyncDradetixByToolPath.Name = "txtSyncDradetixByToolPath"
        Me.txtSyncDradetixByToolPath.Size = New System.Drawing.Size(620, 20)
        Me.txtSyncDradetixByToolPath.TabIndex = 13
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkAbilitaSyncBSDradetix)
        Me.GroupBox4.Controls.Add(Me.lblLenMinBSDradetix)
        Me.GroupBox4.Controls.Add(Me.txtLenMinBSDradetix)
        Me.GroupBox4.Controls.Add(Me.lblScontoBSDradetix)
        Me.GroupBox4.Controls.Add(Me.txtScontoBSDradetix)
        Me.GroupBox4.Controls.Add(Me.lblAcquistoMaxBSDradetix)
        Me.GroupBox4.Controls.Add(Me.txtAcquistoMaxBSDradetix)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 246)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(944, 128)
        Me.GroupBox4.TabStop = False
        '
        'chkAbilitaSyncBSDradetix
        '
        Me.chkAbilitaSyncBSDradetix.Location = New System.Drawing.Point(8, 20)
        Me.chkAbilitaSyncBSDradetix.Name = "chkAbilitaSyncBSDradetix"
        Me.chkAbilitaSyncBSDradetix.Size = New System.Drawing.Size(928, 20)
        Me.chkAbilitaSyncBSDradetix.TabIndex = 0
        Me.chkAbilitaSyncBSDradetix.Text = "AbilitaSyncBSDradetix"
        Me.chkAbilitaSyncBSDradetix.UseVisualStyleBackColor = True
        '
        'lblLenMinBSDradetix
        '
        Me.lblLenMinBSDradetix.Location = New System.Drawing.Point(8, 49)
        Me.lblLenMinBSDradetix.Name = "lblLenMinBSDradetix"
        Me.lblLenMinBSDradetix.Size = New System.Drawing.Size(300, 16)
        Me.lblLenMinBSDradetix.TabIndex = 1
        Me.lblLenMinBSDradetix.Text = "LenMinBSDradetix"
        '
        'txtLenMinBSDradetix
        '
        Me.txtLenMinBSDradetix.Location = New System.Drawing.Point(316, 46)
        Me.txtLenMinBSDradetix.Name = "txtLenMinBSDradetix"
        Me.txtLenMinBSDradetix.Size = New System.Drawing.Size(620, 20)
        Me.txtLenMinBSDradetix.TabIndex = 2
        '
        'lblScontoBSDradetix
        '
        Me.lblScontoBSDradetix.Location = New System.Drawing.Point(8, 75)
        Me.lblScontoBSDradetix.Name = "lblScontoBSDradetix"
        Me.lblScontoBSDradetix.Size = New System.Drawing.Size(300, 16)
        Me.lblScontoBSDradetix.TabIndex = 3
        Me.lblScontoBSDradetix.Text = "ScontoBSDradetix"
        '
        'txtScontoBSDradetix
        '
        Me.txtScontoBSDradetix.Location = New System.Drawing.Point(316, 72)
        Me.txtScontoBSDradetix.Name = "txtScontoBSDradetix"
        Me.txtScontoBSDradetix.Size = New System.Drawing.Size(620, 20)
        Me.txtScontoBSDradetix.TabIndex = 4
        '
        'lblAcquistoMaxBSDradetix
        '
        Me.lblAcquistoMaxBSDradetix.Location = New System.Drawing.Point(8, 101)
        Me.lblAcquistoMaxBSDradetix.Name = "lblAcquistoMaxBSDradetix"
        Me.lblAcquistoMaxBSDradetix.Size = New System.Drawing.Size(300, 16)
        Me.lblAcquistoMaxBSDradetix.TabIndex = 5
        Me.lblAcquistoMaxBSDradetix.Text = "AcquistoMaxBSDradetix"
        '
        'txtAcquistoMaxBSDradetix
        '
        Me.txtAcquistoMaxBSDradetix.Location = New System.Drawing.Point(316, 98)
        Me.txtAcquistoMaxBSDradetix.Name = "txtAcquistoMaxBSDradetix"
        Me.txtAcquistoMaxBSDradetix.Size = New System.Drawing.Size(620, 20)
        Me.txtAcquistoMaxBSDradetix.TabIndex = 6
        '
        'chkAbilitaSyncFCDradetix
        '
        Me.chkAbilitaSyncFCDradetix.Location = New System.Drawing.Point(8, 380)
        Me.chkAbilitaSyncFCDradetix.Name = "chkAbilitaSyncFCDradetix"
        Me.chkAbilitaSyncFCDradetix.Size = New System.Drawing.Size(944, 20)
        Me.chkAbilitaSyncFCDradetix.TabIndex = 2
        Me.chkAbilitaSyncFCDradetix.Text = "AbilitaSyncFCDradetix"
        Me.chkAbilitaSyncFCDradetix.UseVisualStyleBackColor = True
        '
        'lblPrefissoFCDradetix
        '
        Me.lblPrefissoFCDradetix.Location = New System.Drawing.Point(8, 409)
        Me.lblPrefissoFCDradetix.Name = "lblPrefissoFCDradetix"
        Me.lblPrefissoFCDradetix.Size = New System.Drawing.Size(300, 16)
        Me.lblPrefissoFCDradetix.TabIndex = 3
        Me.lblPrefissoFCDradetix.Text = "PrefissoFCDradetix"
        '
        'txtPrefissoFCDradetix
        '
        Me.txtPrefissoFCDradetix.Location = New System.Drawing.Point(316, 406)
        Me.txtPrefissoFCDradetix.Name = "txtPrefissoFCDradetix"
        Me.txtPrefissoFCDradetix.Size = New System.Drawing.Size(636, 20)
        Me.txtPrefissoFCDradetix.TabIndex = 4
        '
        'lblLenMinFCDradetix
        '
        Me.lblLenMinFCDradetix.Location = New System.Drawing.Point(8, 435)
        Me.lblLenMinFCDradetix.Name = "lblLenMinFCDradetix"
        Me.lblLenMinFCDradetix.Size = New System.Drawing.Size(300, 16)
        Me.lblLenMinFCDradetix.TabIndex = 5
        Me.lblLenMinFCDradetix.Text = "LenMinFCDradetix"
        '
        'txtLenMinFCDradetix
        '
        Me.txtLenMinFCDradetix.Location = New System.Drawing.Point(316, 432)
        Me.txtLenMinFCDradetix.Name = "txtLenMinFCDradetix"
        Me.txtLenMinFCDradetix.Size = New System.Drawing.Size(636, 20)
        Me.txtLenMinFCDradetix.TabIndex = 6
        '
        'lblSyncFCDradetixFTPPath
        '
        Me.lblSyncFCDradetixFTPPath.Location = New System.Drawing.Point(8, 461)
        Me.lblSyncFCDradetixFTPPath.Name = "lblSyncFCDradetixFTPPath"
        Me.lblSyncFCDradetixFTPPath.Size = New System.Drawing.Size(300, 16)
        Me.lblSyncFCDradetixFTPPath.TabIndex = 7
        Me.lblSyncFCDradetixFTPPath.Text = "SyncFCDradetixFTPPath"
        '
        'txtSyncFCDradetixFTPPath
        '
        Me.txtSyncFCDradetixFTPPath.Location = New System.Drawing.Point(316, 458)
        Me.txtSyncFCDradetixFTPPath.Name = "txtSyncFCDradetixFTPPath"
        Me.txtSyncFCDradetixFTPPath.Size = New System.Drawing.Size(636, 20)
        Me.txtSyncFCDradetixFTPPath.TabIndex = 8
        '
        'lblSyncFCDradetixFTPFolder
        '
        Me.lblSyncFCDradetixFTPFolder.Location = New System.Drawing.Point(8, 487)
        Me.lblSyncFCDradetixFTPFolder.Name = "lblSyncFCDradetixFTPFolder"
        Me.lblSyncFCDradetixFTPFolder.Size = New System.Drawing.Size(300, 16)
        Me.lblSyncFCDradetixFTPFolder.TabIndex = 9
        Me.lblSyncFCDradetixFTPFolder.Text = "SyncFCDradetixFTPFolder"
        '
        'txtSyncFCDradetixFTPFolder
        '
        Me.txtSyncFCDradetixFTPFolder.Location = New System.Drawing.Point(316, 484)
        Me.txtSyncFCDradetixFTPFolder.Name = "txtSyncFCDradetixFTPFolder"
        Me.txtSyncFCDradetixFTPFolder.Size = New System.Drawing.Size(636, 20)
        Me.txtSyncFCDradetixFTPFolder.TabIndex = 10
        '
        'lblSyncFCDradetixFTPUser
        '
        Me.lblSyncFCDradetixFTPUser.Location = New System.Drawing.Point(8, 513)
        Me.lblSyncFCDradetixFTPUser.Name = "lblSyncFCDradetixFTPUser"
        Me.lblSyncFCDradetixFTPUser.Size = New System.Drawing.Size(300, 16)
        Me.lblSyncFCDradetixFTPUser.TabIndex = 11
        Me.lblSyncFCDradetixFTPUser.Text = "SyncFCDradetixFTPUser"
        '
        'txtSyncFCDradetixFTPUser
        '
        Me.txtSyncFCDradetixFTPUser.Location = New System.Drawing.Point(316, 510)
        Me.txtSyncFCDradetixFTPUser.Name = "txtSyncFCDradetixFTPUser"
        Me.txtSyncFCDradetixFTPUser.Size = New System.Drawing.Size(636, 20)
        Me.txtSyncFCDradetixFTPUser.TabIndex = 12
        '
        'lblSyncFCDradetixFTPPsw
        '
        Me.lblSyncFCDradetixFTPPsw.Location = New System.Drawing.Point(8, 539)
        Me.lblSyncFCDradetixFTPPsw.Name = "lblSyncFCDradetixFTPPsw"
        Me.lblSyncFCDradetixFTPPsw.Size = New System.Drawing.Size(300, 16)
        Me.lblSyncFCDradetixFTPPsw.TabIndex = 13
        Me.lblSyncFCDradetixFTPPsw.Text = "SyncFCDradetixFTPPsw"
        '
        'txtSyncFCDradetixFTPPsw
        '
        Me.txtSyncFCDradetixFTPPsw.Location = New System.Drawing.Point(316, 536)
        Me.txtSyncFCDradetixFTPPsw.Name = "txtSyncFCDradetixFTPPsw"
        Me.txtSyncFCDradetixFTPPsw.Size = New System.Drawing.Size(636, 20)
        Me.txtSyncFCDradetixFTPPsw.TabIndex = 14
        '
        'lblSyncFCDradetixFTPPrefisso
        '
        Me.lblSyncFCDradetixFTPPrefisso.Location = New System.Drawing.Point(8, 565)
        Me.lblSyncFCDradetixFTPPrefisso.Name = "lblSyncFCDradetixFTPPrefisso"
        Me.lblSyncFCDradetixFTPPrefisso.Size = New System.Drawing.Size(300, 16)
        Me.lblSyncFCDradetixFTPPrefisso.TabIndex = 15
        Me.lblSyncFCDradetixFTPPrefisso.Text = "SyncFCDradetixFTPPrefisso"
        '
        'txtSyncFCDradetixFTPPrefisso
        '
        Me.txtSyncFCDradetixFTPPrefisso.Location = New System.Drawing.Point(316, 562)
        Me.txtSyncFCDradetixFTPPrefisso.Name = "txtSyncFCDradetixFTPPrefisso"
        Me.txtSyncFCDradetixFTPPrefisso.Size = New System.Drawing.Size(636, 20)
        Me.txtSyncFCDradetixFTPPrefisso.TabIndex = 16
        '
        'lblSyncFCDradetixFTPFolder_PRIRIMEX
        '
        Me.lblSyncFCDradetixFTPFolder_PRIRIMEX.Location = New System.Drawing.Point(8, 591)
        Me.lblSyncFCDradetixFTPFolder_PRIRIMEX.Name = "lblSyncFCDradetixFTPFolder_PRIRIMEX"
        Me.lblSyncFCDradetixFTPFolder_PRIRIMEX.Size = New System.Drawing.Size(300, 16)
        Me.lblSyncFCDradetixFTPFolder_PRIRIMEX.TabIndex = 17
        Me.lblSyncFCDradetixFTPFolder_PRIRIMEX.Text = "SyncFCDradetixFTPFolder_PRIRIMEX"
        '
        'txtSyncFCDradetixFTPFolder_PRIRIMEX
        '
        Me.txtSyncFCDradetixFTPFolder_PRIRIMEX.Location = New System.Drawing.Point(316, 588)
        Me.txtSyncFCDradetixFTPFolder_PRIRIMEX.Name = "txtSyncFCDradetixFTPFolder_PRIRIMEX"
        Me.txtSyncFCDradetixFTPFolder_PRIRIMEX.Size = New System.Drawing.Size(636, 20)
        Me.txtSyncFCDradetixFTPFolder_PRIRIMEX.TabIndex = 18
        '
        'uipImportAnagrafica
        '
        Me.uipImportAnagrafica.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uipImportAnagrafica.InnerContainer = Me.uipImportAnagraficaContainer
        Me.uipImportAnagrafica.Location = New System.Drawing.Point(0, 0)
        Me.uipImportAnagrafica.Name = "uipImportAnagrafica"
        Me.uipImportAnagrafica.Size = New System.Drawing.Size(1000, 627)
        Me.uipImportAnagrafica.TabIndex = 0
        Me.uipImportAnagrafica.Text = "ImportAnagrafica"
        '
        'uipImportAnagraficaContainer
        '
        Me.uipImportAnagraficaContainer.AutoScroll = True
        Me.uipImportAnagraficaContainer.Controls.Add(Me.UiTab2)
        Me.uipImportAnagraficaContainer.Location = New System.Drawing.Point(0, 0)
        Me.uipImportAnagraficaContainer.Name = "uipImportAnagraficaContainer"
        Me.uipImportAnagraficaContainer.Size = New System.Drawing.Size(1000, 627)
        Me.uipImportAnagraficaContainer.TabIndex = 0
        '
        'UiTab2
        '
        Me.UiTab2.Location = New System.Drawing.Point(8, 8)
        Me.UiTab2.Name = "UiTab2"
        Me.UiTab2.Size = New System.Drawing.Size(944, 1160)
        Me.UiTab2.TabIndex = 0
        Me.UiTab2.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.UiTabPage4, Me.UiTabPage5})
        '
        'UiTabPage4
        '
        Me.UiTabPage4.Controls.Add(Me.chkImportAnagrafica)
        Me.UiTabPage4.Controls.Add(Me.lblCnnImportAnagrafica)
        Me.UiTabPage4.Controls.Add(Me.txtCnnImportAnagrafica)
        Me.UiTabPage4.Controls.Add(Me.lblQryImportArticoli)
        Me.UiTabPage4.Controls.Add(Me.txtQryImportArticoli)
        Me.UiTabPage4.Controls.Add(Me.GroupBox1)
        Me.UiTabPage4.Controls.Add(Me.lblCnnImportDaXLS)
        Me.UiTabPage4.Controls.Add(Me.txtCnnImportDaXLS)
        Me.UiTabPage4.Controls.Add(Me.chkEseguiCommandPreImport)
        Me.UiTabPage4.Controls.Add(Me.lblCommandPreImport)
        Me.UiTabPage4.Controls.Add(Me.txtCommandPreImport)
        Me.UiTabPage4.Controls.Add(Me.lblSqlPerStagioniImportArticolo)
        Me.UiTabPage4.Controls.Add(Me.txtSqlPerStagioniImportArticolo)
        Me.UiTabPage4.Controls.Add(Me.lblSqlPerMarchiImportArticolo)
        Me.UiTabPage4.Controls.Add(Me.txtSqlPerMarchiImportArticolo)
        Me.UiTabPage4.AutoScroll = True
        Me.UiTabPage4.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage4.Name = "UiTabPage4"
        Me.UiTabPage4.Size = New System.Drawing.Size(942, 1138)
        Me.UiTabPage4.TabStop = True
        Me.UiTabPage4.Text = "TabPage4"
        '
        'chkImportAnagrafica
        '
        Me.chkImportAnagrafica.Location = New System.Drawing.Point(8, 8)
        Me.chkImportAnagrafica.Name = "chkImportAnagrafica"
        Me.chkImportAnagrafica.Size = New System.Drawing.Size(920, 20)
        Me.chkImportAnagrafica.TabIndex = 0
        Me.chkImportAnagrafica.Text = "ImportAnagrafica"
        Me.chkImportAnagrafica.UseVisualStyleBackColor = True
        '
        'lblCnnImportAnagrafica
        '
        Me.lblCnnImportAnagrafica.Location = New System.Drawing.Point(8, 37)
        Me.lblCnnImportAnagrafica.Name = "lblCnnImportAnagrafica"
        Me.lblCnnImportAnagrafica.Size = New System.Drawing.Size(300, 16)
        Me.lblCnnImportAnagrafica.TabIndex = 1
        Me.lblCnnImportAnagrafica.Text = "CnnImportAnagrafica"
        '
        'txtCnnImportAnagrafica
        '
        Me.txtCnnImportAnagrafica.Location = New System.Drawing.Point(316, 34)
        Me.txtCnnImportAnagrafica.Name = "txtCnnImportAnagrafica"
        Me.txtCnnImportAnagrafica.Size = New System.Drawing.Size(612, 20)
        Me.txtCnnImportAnagrafica.TabIndex = 2
        '
        'lblQryImportArticoli
        '
        Me.lblQryImportArticoli.Location = New System.Drawing.Point(8, 63)
        Me.lblQryImportArticoli.Name = "lblQryImportArticoli"
        Me.lblQryImportArticoli.Size = New System.Drawing.Size(300, 16)
        Me.lblQryImportArticoli.TabIndex = 3
        Me.lblQryImportArticoli.Text = "QryImportArticoli"
        '
        'txtQryImportArticoli
        '
        Me.txtQryImportArticoli.Multiline = True
        Me.txtQryImportArticoli.Location = New System.Drawing.Point(316, 60)
        Me.txtQryImportArticoli.Name = "txtQryImportArticoli"
        Me.txtQryImportArticoli.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtQryImportArticoli.Size = New System.Drawing.Size(612, 60)
        Me.txtQryImportArticoli.TabIndex = 4
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblQryImportTaglie)
        Me.GroupBox1.Controls.Add(Me.txtQryImportTaglie)
        Me.GroupBox1.Controls.Add(Me.lblQryImportColori)
        Me.GroupBox1.Controls.Add(Me.txtQryImportColori)
        Me.GroupBox1.Controls.Add(Me.lblQryImportMarchi)
        Me.GroupBox1.Controls.Add(Me.txtQryImportMarchi)
        Me.GroupBox1.Controls.Add(Me.lblQryImportReparti)
        Me.GroupBox1.Controls.Add(Me.txtQryImportReparti)
        Me.GroupBox1.Controls.Add(Me.lblQryImportSesso)
        Me.GroupBox1.Controls.Add(Me.txtQryImportSesso)
        Me.GroupBox1.Controls.Add(Me.lblQryImportGruppo)
        Me.GroupBox1.Controls.Add(Me.txtQryImportGruppo)
        Me.GroupBox1.Controls.Add(Me.lblQryImportFamiglia)
        Me.GroupBox1.Controls.Add(Me.txtQryImportFamiglia)
        Me.GroupBox1.Controls.Add(Me.lblQryImportFascia)
        Me.GroupBox1.Controls.Add(Me.txtQryImportFascia)
        Me.GroupBox1.Controls.Add(Me.lblQryImportTipologia)
        Me.GroupBox1.Controls.Add(Me.txtQryImportTipologia)
        Me.GroupBox1.Controls.Add(Me.lblQryImportUscita)
        Me.GroupBox1.Controls.Add(Me.txtQryImportUscita)
        Me.GroupBox1.Controls.Add(Me.lblQryImportStagione)
        Me.GroupBox1.Controls.Add(Me.txtQryImportStagione)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 126)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(920, 750)
        Me.GroupBox1.TabStop = False
        '
        'lblQryImportTaglie
        '
        Me.lblQryImportTaglie.Location = New System.Drawing.Point(8, 23)
        Me.lblQryImportTaglie.Name = "lblQryImportTaglie"
        Me.lblQryImportTaglie.Size = New System.Drawing.Size(300, 16)
        Me.lblQryImportTaglie.TabIndex = 0
        Me.lblQryImportTaglie.Text = "QryImportTaglie"
        '
        'txtQryImportTaglie
        '
        Me.txtQryImportTaglie.Multiline = True
        Me.txtQryImportTaglie.Location = New System.Drawing.Point(316, 20)
        Me.txtQryImportTaglie.Name = "txtQryImportTaglie"
        Me.txtQryImportTaglie.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtQryImportTaglie.Size = New System.Drawing.Size(596, 60)
        Me.txtQryImportTaglie.TabIndex = 1
        '
        'lblQryImportColori
        '
        Me.lblQryImportColori.Location = New System.Drawing.Point(8, 89)
        Me.lblQryImportColori.Name = "lblQryImportColori"
        Me.lblQryImportColori.Size = New System.Drawing.Size(300, 16)
        Me.lblQryImportColori.TabIndex = 2
        Me.lblQryImportColori.Text = "QryImportColori"
        '
        'txtQryImportColori
        '
        Me.txtQryImportColori.Multiline = True
        Me.txtQryImportColori.Location = New System.Drawing.Point(316, 86)
        Me.txtQryImportColori.Name = "txtQryImportColori"
        Me.txtQryImportColori.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtQryImportColori.Size = New System.Drawing.Size(596, 60)
        Me.txtQryImportColori.TabIndex = 3
        '
        'lblQryImportMarchi
        '
        Me.lblQryImportMarchi.Location = New System.Drawing.Point(8, 155)
        Me.lblQryImportMarchi.Name = "lblQryImportMarchi"
        Me.lblQryImportMarchi.Size = New System.Drawing.Size(300, 16)
        Me.lblQryImportMarchi.TabIndex = 4
        Me.lblQryImportMarchi.Text = "QryImportMarchi"
        '
        'txtQryImportMarchi
        '
        Me.txtQryImportMarchi.Multiline = True
        Me.txtQryImportMarchi.Location = New System.Drawing.Point(316, 152)
        Me.txtQryImportMarchi.Name = "txtQryImportMarchi"
        Me.txtQryImportMarchi.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtQryImportMarchi.Size = New System.Drawing.Size(596, 60)
        Me.txtQryImportMarchi.TabIndex = 5
        '
        'lblQryImportReparti
        '
        Me.lblQryImportReparti.Location = New System.Drawing.Point(8, 221)
        Me.lblQryImportReparti.Name = "lblQryImportReparti"
        Me.lblQryImportReparti.Size = New System.Drawing.Size(300, 16)
        Me.lblQryImportReparti.TabIndex = 6
        Me.lblQryImportReparti.Text = "QryImportReparti"
        '
        'txtQryImportReparti
        '
        Me.txtQryImportReparti.Multiline = True
        Me.txtQryImportReparti.Location = New System.Drawing.Point(316, 218)
        Me.txtQryImportReparti.Name = "txtQryImportReparti"
        Me.txtQryImportReparti.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtQryImportReparti.Size = New System.Drawing.Size(596, 60)
        Me.txtQryImportReparti.TabIndex = 7
        '
        'lblQryImportSesso
        '
        Me.lblQryImportSesso.Location = New System.Drawing.Point(8, 287)
        Me.lblQryImportSesso.Name = "lblQryImportSesso"
        Me.lblQryImportSesso.Size = New System.Drawing.Size(300, 16)
        Me.lblQryImportSesso.TabIndex = 8
        Me.lblQryImportSesso.Text = "QryImportSesso"
        '
        'txtQryImportSesso
        '
        Me.txtQryImportSesso.Multiline = True
        Me.txtQryImportSesso.Location = New System.Drawing.Point(316, 284)
        Me.txtQryImportSesso.Name = "txtQryImportSesso"
        Me.txtQryImportSesso.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtQryImportSesso.Size = New System.Drawing.Size(596, 60)
        Me.txtQryImportSesso.TabIndex = 9
        '
        'lblQryImportGruppo
        '
        Me.lblQryImportGruppo.Location = New System.Drawing.Point(8, 353)
        Me.lblQryImportGruppo.Name = "lblQryImportGruppo"
        Me.lblQryImportGruppo.Size = New System.Drawing.Size(300, 16)
        Me.lblQryImportGruppo.TabIndex = 10
        Me.lblQryImportGruppo.Text = "QryImportGruppo"
        '
        'txtQryImportGruppo
        '
        Me.txtQryImportGruppo.Multiline = True
        Me.txtQryImportGruppo.Location = New System.Drawing.Point(316, 350)
        Me.txtQryImportGruppo.Name = "txtQryImportGruppo"
        Me.txtQryImportGruppo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtQryImportGruppo.Size = New System.Drawing.Size(596, 60)
        Me.txtQryImportGruppo.TabIndex = 11
        '
        'lblQryImportFamiglia
        '
        Me.lblQryImportFamiglia.Location = New System.Drawing.Point(8, 419)
        Me.lblQryImportFamiglia.Name = "lblQryImportFamiglia"
        Me.lblQryImportFamiglia.Size = New System.Drawing.Size(300, 16)
        Me.lblQryImportFamiglia.TabIndex = 12
        Me.lblQryImportFamiglia.Text = "QryImportFamiglia"
        '
        'txtQryImportFamiglia
        '
        Me.txtQryImportFamiglia.Multiline = True
        Me.txtQryImportFamiglia.Location = New System.Drawing.Point(316, 416)
        Me.txtQryImportFamiglia.Name = "txtQryImportFamiglia"
        Me.txtQryImportFamiglia.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtQryImportFamiglia.Size = New System.Drawing.Size(596, 60)
        Me.txtQryImportFamiglia.TabIndex = 13
        '
        'lblQryImportFascia
        '
        Me.lblQryImportFascia.Location = New System.Drawing.Point(8, 485)
        Me.lblQryImportFascia.Name = "lblQryImportFascia"
        Me.lblQryImportFascia.Size = New System.Drawing.Size(300, 16)
        Me.lblQryImportFascia.TabIndex = 14
        Me.lblQryImportFascia.Text = "QryImportFascia"
        '
        'txtQryImportFascia
        '
        Me.txtQryImportFascia.Multiline = True
        Me.txtQryImportFascia.Location = New System.Drawing.Point(316, 482)
        Me.txtQryImportFascia.Name = "txtQryImportFascia"
        Me.txtQryImportFascia.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtQryImportFascia.Size = New System.Drawing.Size(596, 60)
        Me.txtQryImportFascia.TabIndex = 15
        '
        'lblQryImportTipologia
        '
        Me.lblQryImportTipologia.Location = New System.Drawing.Point(8, 551)
        Me.lblQryImportTipologia.Name = "lblQryImportTipologia"
        Me.lblQryImportTipologia.Size = New System.Drawing.Size(300, 16)
        Me.lblQryImportTipologia.TabIndex = 16
        Me.lblQryImportTipologia.Text = "QryImportTipologia"
        '
        'txtQryImportTipologia
        '
        Me.txtQryImportTipologia.Multiline = True
        Me.txtQryImportTipologia.Location = New System.Drawing.Point(316, 548)
        Me.txtQryImportTipologia.Name = "txtQryImportTipologia"
        Me.txtQryImportTipologia.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtQryImportTipologia.Size = New System.Drawing.Size(596, 60)
        Me.txtQryImportTipologia.TabIndex = 17
        '
        'lblQryImportUscita
        '
        Me.lblQryImportUscita.Location = New System.Drawing.Point(8, 617)
        Me.lblQryImportUscita.Name = "lblQryImportUscita"
        Me.lblQryImportUscita.Size = New System.Drawing.Size(300, 16)
        Me.lblQryImportUscita.TabIndex = 18
        Me.lblQryImportUscita.Text = "QryImportUscita"
        '
        'txtQryImportUscita
        '
        Me.txtQryImportUscita.Multiline = True
        Me.txtQryImportUscita.Location = New System.Drawing.Point(316, 614)
        Me.txtQryImportUscita.Name = "txtQryImportUscita"
        Me.txtQryImportUscita.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtQryImportUscita.Size = New System.Drawing.Size(596, 60)
        Me.txtQryImportUscita.TabIndex = 19
        '
        'lblQryImportStagione
        '
        Me.lblQryImportStagione.Location = New System.Drawing.Point(8, 683)
        Me.lblQryImportStagione.Name = "lblQryImportStagione"
        Me.lblQryImportStagione.Size = New System.Drawing.Size(300, 16)
        Me.lblQryImportStagione.TabIndex = 20
        Me.lblQryImportStagione.Text = "QryImportStagione"
        '
        'txtQryImportStagione
        '
        Me.txtQryImportStagione.Multiline = True
        Me.txtQryImportStagione.Location = New System.Drawing.Point(316, 680)
        Me.txtQryImportStagione.Name = "txtQryImportStagione"
        Me.txtQryImportStagione.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtQryImportStagione.Size = New System.Drawing.Size(596, 60)
        Me.txtQryImportStagione.TabIndex = 21
        '
        'lblCnnImportDaXLS
        '
        Me.lblCnnImportDaXLS.Location = New System.Drawing.Point(8, 885)
        Me.lblCnnImportDaXLS.Name = "lblCnnImportDaXLS"
        Me.lblCnnImportDaXLS.Size = New System.Drawing.Size(300, 16)
        Me.lblCnnImportDaXLS.TabIndex = 6
        Me.lblCnnImportDaXLS.Text = "CnnImportDaXLS"
        '
        'txtCnnImportDaXLS
        '
        Me.txtCnnImportDaXLS.Location = New System.Drawing.Point(316, 882)
        Me.txtCnnImportDaXLS.Name = "txtCnnImportDaXLS"
        Me.txtCnnImportDaXLS.Size = New System.Drawing.Size(612, 20)
        Me.txtCnnImportDaXLS.TabIndex = 7
        '
        'chkEseguiCommandPreImport
        '
        Me.chkEseguiCommandPreImport.Location = New System.Drawing.Point(8, 908)
        Me.chkEseguiCommandPreImport.Name = "chkEseguiCommandPreImport"
        Me.chkEseguiCommandPreImport.Size = New System.Drawing.Size(920, 20)
        Me.chkEseguiCommandPreImport.TabIndex = 8
        Me.chkEseguiCommandPreImport.Text = "EseguiCommandPreImport"
        Me.chkEseguiCommandPreImport.UseVisualStyleBackColor = True
        '
        'lblCommandPreImport
        '
        Me.lblCommandPreImport.Location = New System.Drawing.Point(8, 937)
        Me.lblCommandPreImport.Name = "lblCommandPreImport"
        Me.lblCommandPreImport.Size = New System.Drawing.Size(300, 16)
        Me.lblCommandPreImport.TabIndex = 9
        Me.lblCommandPreImport.Text = "CommandPreImport"
        '
        'txtCommandPreImport
        '
        Me.txtCommandPreImport.Multiline = True
        Me.txtCommandPreImport.Location = New System.Drawing.Point(316, 934)
        Me.txtCommandPreImport.Name = "txtCommandPreImport"
        Me.txtCommandPreImport.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCommandPreImport.Size = New System.Drawing.Size(612, 60)
        Me.txtCommandPreImport.TabIndex = 10
        '
        'lblSqlPerStagioniImportArticolo
        '
        Me.lblSqlPerStagioniImportArticolo.Location = New System.Drawing.Point(8, 1003)
        Me.lblSqlPerStagioniImportArticolo.Name = "lblSqlPerStagioniImportArticolo"
        Me.lblSqlPerStagioniImportArticolo.Size = New System.Drawing.Size(300, 16)
        Me.lblSqlPerStagioniImportArticolo.TabIndex = 11
        Me.lblSqlPerStagioniImportArticolo.Text = "SqlPerStagioniImportArticolo"
        '
        'txtSqlPerStagioniImportArticolo
        '
        Me.txtSqlPerStagioniImportArticolo.Multiline = True
        Me.txtSqlPerStagioniImportArticolo.Location = New System.Drawing.Point(316, 1000)
        Me.txtSqlPerStagioniImportArticolo.Name = "txtSqlPerStagioniImportArticolo"
        Me.txtSqlPerStagioniImportArticolo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSqlPerStagioniImportArticolo.Size = New System.Drawing.Size(612, 60)
        Me.txtSqlPerStagioniImportArticolo.TabIndex = 12
        '
        'lblSqlPerMarchiImportArticolo
        '
        Me.lblSqlPerMarchiImportArticolo.Location = New System.Drawing.Point(8, 1069)
        Me.lblSqlPerMarchiImportArticolo.Name = "lblSqlPerMarchiImportArticolo"
        Me.lblSqlPerMarchiImportArticolo.Size = New System.Drawing.Size(300, 16)
        Me.lblSqlPerMarchiImportArticolo.TabIndex = 13
        Me.lblSqlPerMarchiImportArticolo.Text = "SqlPerMarchiImportArticolo"
        '
        'txtSqlPerMarchiImportArticolo
        '
        Me.txtSqlPerMarchiImportArticolo.Multiline = True
        Me.txtSqlPerMarchiImportArticolo.Location = New System.Drawing.Point(316, 1066)
        Me.txtSqlPerMarchiImportArticolo.Name = "txtSqlPerMarchiImportArticolo"
        Me.txtSqlPerMarchiImportArticolo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSqlPerMarchiImportArticolo.Size = New System.Drawing.Size(612, 60)
        Me.txtSqlPerMarchiImportArticolo.TabIndex = 14
        '
        'UiTabPage5
        '
        Me.UiTabPage5.Controls.Add(Me.chkChiediNomeFileImport)
        Me.UiTabPage5.Controls.Add(Me.lblStringaDASostituireImportNomeFile)
        Me.UiTabPage5.Controls.Add(Me.txtStringaDASostituireImportNomeFile)
        Me.UiTabPage5.Controls.Add(Me.chkFiltraDatiImportPerMArchioStagione)
        Me.UiTabPage5.Controls.Add(Me.chkImportaTabelleDopoAnagrafica)
        Me.UiTabPage5.Controls.Add(Me.chkEseguiComandoBatchDopoImportazione)
        Me.UiTabPage5.Controls.Add(Me.lblEseguiComandoBatchDopoImportazione)
        Me.UiTabPage5.Controls.Add(Me.txtEseguiComandoBatchDopoImportazione)
        Me.UiTabPage5.Controls.Add(Me.chkImportaAnagraficaPrimaDiFileBarcode)
        Me.UiTabPage5.AutoScroll = True
        Me.UiTabPage5.Location = New System.Drawing.Point(1, 21)
        Me.UiTabPage5.Name = "UiTabPage5"
        Me.UiTabPage5.Size = New System.Drawing.Size(942, 1138)
        Me.UiTabPage5.TabStop = True
        Me.UiTabPage5.Text = "TabPage5"
        '
        'chkChiediNomeFileImport
        '
        Me.chkChiediNomeFileImport.Location = New System.Drawing.Point(8, 8)
        Me.chkChiediNomeFileImport.Name = "chkChiediNomeFileImport"
        Me.chkChiediNomeFileImport.Size = New System.Drawing.Size(920, 20)
        Me.chkChiediNomeFileImport.TabIndex = 0
        Me.chkChiediNomeFileImport.Text = "ChiediNomeFileImport"
        Me.chkChiediNomeFileImport.UseVisualStyleBackColor = True
        '
        'lblStringaDASostituireImportNomeFile
        '
        Me.lblStringaDASostituireImportNomeFile.Location = New System.Drawing.Point(8, 37)
        Me.lblStringaDASostituireImportNomeFile.Name = "lblStringaDASostituireImportNomeFile"
        Me.lblStringaDASostituireImportNomeFile.Size = New System.Drawing.Size(300, 16)
        Me.lblStringaDASostituireImportNomeFile.TabIndex = 1
        Me.lblStringaDASostituireImportNomeFile.Text = "StringaDASostituireImportNomeFile"
        '
        'txtStringaDASostituireImportNomeFile
        '
        Me.txtStringaDASostituireImportNomeFile.Location = New System.Drawing.Point(316, 34)
        Me.txtStringaDASostituireImportNomeFile.Name = "txtStringaDASostituireImportNomeFile"
        Me.txtStringaDASostituireImportNomeFile.Size = New System.Drawing.Size(612, 20)
        Me.txtStringaDASostituireImportNomeFile.TabIndex = 2
        '
        'chkFiltraDatiImportPerMArchioStagione
        '
        Me.chkFiltraDatiImportPerMArchioStagione.Location = New System.Drawing.Point(8, 60)
        Me.chkFiltraDatiImportPerMArchioStagione.Name = "chkFiltraDatiImportPerMArchioStagione"
        Me.chkFiltraDatiImportPerMArchioStagione.Size = New System.Drawing.Size(920, 20)
        Me.chkFiltraDatiImportPerMArchioStagione.TabIndex = 3
        Me.chkFiltraDatiImportPerMArchioStagione.Text = "FiltraDatiImportPerMArchioStagione"
        Me.chkFiltraDatiImportPerMArchioStagione.UseVisualStyleBackColor = True
        '
        'chkImportaTabelleDopoAnagrafica
        '
        Me.chkImportaTabelleDopoAnagrafica.Location = New System.Drawing.Point(8, 86)
        Me.chkImportaTabelleDopoAnagrafica.Name = "chkImportaTabelleDopoAnagrafica"
        Me.chkImportaTabelleDopoAnagrafica.Size = New System.Drawing.Size(920, 20)
        Me.chkImportaTabelleDopoAnagrafica.TabIndex = 4
        Me.chkImportaTabelleDopoAnagrafica.Text = "ImportaTabelleDopoAnagrafica"
        Me.chkImportaTabelleDopoAnagrafica.UseVisualStyleBackColor = True
        '
        'chkEseguiComandoBatchDopoImportazione
        '
        Me.chkEseguiComandoBatchDopoImportazione.Location = New System.Drawing.Point(8, 112)
        Me.chkEseguiComandoBatchDopoImportazione.Name = "chkEseguiComandoBatchDopoImportazione"
        Me.chkEseguiComandoBatchDopoImportazione.Size = New System.Drawing.Size(920, 20)
        Me.chkEseguiComandoBatchDopoImportazione.TabIndex = 5
        Me.chkEseguiComandoBatchDopoImportazione.Text = "EseguiComandoBatchDopoImportazione"
        Me.chkEseguiComandoBatchDopoImportazione.UseVisualStyleBackColor = True
        '
        'lblEseguiComandoBatchDopoImportazione
        '
        Me.lblEseguiComandoBatchDopoImportazione.Location = New System.Drawing.Point(8, 141)
        Me.lblEseguiComandoBatchDopoImportazione.Name = "lblEseguiComandoBatchDopoImportazione"
        Me.lblEseguiComandoBatchDopoImportazione.Size = New System.Drawing.Size(300, 16)
        Me.lblEseguiComandoBatchDopoImportazione.TabIndex = 6
        Me.lblEseguiComandoBatchDopoImportazione.Text = "EseguiComandoBatchDopoImportazione"
        '
        'txtEseguiComandoBatchDopoImportazione
        '
        Me.txtEseguiComandoBatchDopoImportazione.Location = New System.Drawing.Point(316, 138)
        Me.txtEseguiComandoBatchDopoImportazione.Name = "txtEseguiComandoBatchDopoImportazione"
        Me.txtEseguiComandoBatchDopoImportazione.Size = New System.Drawing.Size(612, 20)
        Me.txtEseguiComandoBatchDopoImportazione.TabIndex = 7
        '
        'chkImportaAnagraficaPrimaDiFileBarcode
        '
        Me.chkImportaAnagraficaPrimaDiFileBarcode.Location = New System.Drawing.Point(8, 164)
        Me.chkImportaAnagraficaPrimaDiFileBarcode.Name = "chkImportaAnagraficaPrimaDiFileBarcode"
        Me.chkImportaAnagraficaPrimaDiFileBarcode.Size = New System.Drawing.Size(920, 20)
        Me.chkImportaAnagraficaPrimaDiFileBarcode.TabIndex = 8
        Me.chkImportaAnagraficaPrimaDiFileBarcode.Text = "ImportaAnagraficaPrimaDiFileBarcode"
        Me.chkImportaAnagraficaPrimaDiFileBarcode.UseVisualStyleBackColor = True
        '
        'uiPanelBottom
        '
        Me.uiPanelBottom.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelBottom.InnerContainer = Me.uiPanelBottomContainer
        Me.uiPanelBottom.Location = New System.Drawing.Point(0, 652)
        Me.uiPanelBottom.Name = "uiPanelBottom"
        Me.uiPanelBottom.Size = New System.Drawing.Size(1000, 48)
        Me.uiPanelBottom.TabIndex = 1
        '
        'uiPanelBottomContainer
        '
        Me.uiPanelBottomContainer.Controls.Add(Me.UiConferma)
        Me.uiPanelBottomContainer.Controls.Add(Me.UiButtonAnnulla)
        Me.uiPanelBottomContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiPanelBottomContainer.Name = "uiPanelBottomContainer"
        Me.uiPanelBottomContainer.Size = New System.Drawing.Size(1000, 48)
        Me.uiPanelBottomContainer.TabIndex = 0
        '
        'UiConferma
        '
        Me.UiConferma.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiConferma.Location = New System.Drawing.Point(772, 10)
        Me.UiConferma.Name = "UiConferma"
        Me.UiConferma.Size = New System.Drawing.Size(100, 26)
        Me.UiConferma.TabIndex = 0
        Me.UiConferma.Text = "Conferma"
        '
        'UiButtonAnnulla
        '
        Me.UiButtonAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiButtonAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.UiButtonAnnulla.Location = New System.Drawing.Point(880, 10)
        Me.UiButtonAnnulla.Name = "UiButtonAnnulla"
        Me.UiButtonAnnulla.Size = New System.Drawing.Size(100, 26)
        Me.UiButtonAnnulla.TabIndex = 1
        Me.UiButtonAnnulla.Text = "Annulla"
        '
        'lblLog
        '
        Me.lblLog.Name = "lblLog"
        Me.lblLog.Visible = False
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Visible = False
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Visible = False
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Visible = False
        '
        'Label11
        '
        Me.Label11.Name = "Label11"
        Me.Label11.Visible = False
        '
        'Label14
        '
        Me.Label14.Name = "Label14"
        Me.Label14.Visible = False
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Visible = False
        '
        'Label12
        '
        Me.Label12.Name = "Label12"
        Me.Label12.Visible = False
        '
        'Label15
        '
        Me.Label15.Name = "Label15"
        Me.Label15.Visible = False
        '
        'Label24
        '
        Me.Label24.Name = "Label24"
        Me.Label24.Visible = False
        '
        'Label16
        '
        Me.Label16.Name = "Label16"
        Me.Label16.Visible = False
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Visible = False
        '
        'Label7
        '
        Me.Label7.Name = "Label7"
        Me.Label7.Visible = False
        '
        'Label8
        '
        Me.Label8.Name = "Label8"
        Me.Label8.Visible = False
        '
        'Label13
        '
        Me.Label13.Name = "Label13"
        Me.Label13.Visible = False
        '
        'Label27
        '
        Me.Label27.Name = "Label27"
        Me.Label27.Visible = False
        '
        'Label25
        '
        Me.Label25.Name = "Label25"
        Me.Label25.Visible = False
        '
        'Label26
        '
        Me.Label26.Name = "Label26"
        Me.Label26.Visible = False
        '
        'Label30
        '
        Me.Label30.Name = "Label30"
        Me.Label30.Visible = False
        '
        'Label29
        '
        Me.Label29.Name = "Label29"
        Me.Label29.Visible = False
        '
        'Label28
        '
        Me.Label28.Name = "Label28"
        Me.Label28.Visible = False
        '
        'Label32
        '
        Me.Label32.Name = "Label32"
        Me.Label32.Visible = False
        '
        'Label31
        '
        Me.Label31.Name = "Label31"
        Me.Label31.Visible = False
        '
        'Label35
        '
        Me.Label35.Name = "Label35"
        Me.Label35.Visible = False
        '
        'Label34
        '
        Me.Label34.Name = "Label34"
        Me.Label34.Visible = False
        '
        'Label33
        '
        Me.Label33.Name = "Label33"
        Me.Label33.Visible = False
        '
        'Label39
        '
        Me.Label39.Name = "Label39"
        Me.Label39.Visible = False
        '
        'Label40
        '
        Me.Label40.Name = "Label40"
        Me.Label40.Visible = False
        '
        'Label56
        '
        Me.Label56.Name = "Label56"
        Me.Label56.Visible = False
        '
        'Label19
        '
        Me.Label19.Name = "Label19"
        Me.Label19.Visible = False
        '
        'Label54
        '
        Me.Label54.Name = "Label54"
        Me.Label54.Visible = False
        '
        'Label52
        '
        Me.Label52.Name = "Label52"
        Me.Label52.Visible = False
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.Visible = False
        '
        'Label58
        '
        Me.Label58.Name = "Label58"
        Me.Label58.Visible = False
        '
        'Label57
        '
        Me.Label57.Name = "Label57"
        Me.Label57.Visible = False
        '
        'Label59
        '
        Me.Label59.Name = "Label59"
        Me.Label59.Visible = False
        '
        'Label64
        '
        Me.Label64.Name = "Label64"
        Me.Label64.Visible = False
        '
        'Label63
        '
        Me.Label63.Name = "Label63"
        Me.Label63.Visible = False
        '
        'Label62
        '
        Me.Label62.Name = "Label62"
        Me.Label62.Visible = False
        '
        'Label68
        '
        Me.Label68.Name = "Label68"
        Me.Label68.Visible = False
        '
        'Label69
        '
        Me.Label69.Name = "Label69"
        Me.Label69.Visible = False
        '
        'Label70
        '
        Me.Label70.Name = "Label70"
        Me.Label70.Visible = False
        '
        'Label71
        '
        Me.Label71.Name = "Label71"
        Me.Label71.Visible = False
        '
        'Label72
        '
        Me.Label72.Name = "Label72"
        Me.Label72.Visible = False
        '
        'Label73
        '
        Me.Label73.Name = "Label73"
        Me.Label73.Visible = False
        '
        'Label74
        '
        Me.Label74.Name = "Label74"
        Me.Label74.Visible = False
        '
        'Label75
        '
        Me.Label75.Name = "Label75"
        Me.Label75.Visible = False
        '
        'Label76
        '
        Me.Label76.Name = "Label76"
        Me.Label76.Visible = False
        '
        'Label77
        '
        Me.Label77.Name = "Label77"
        Me.Label77.Visible = False
        '
        'Label78
        '
        Me.Label78.Name = "Label78"
        Me.Label78.Visible = False
        '
        'Label79
        '
        Me.Label79.Name = "Label79"
        Me.Label79.Visible = False
        '
        'Label80
        '
        Me.Label80.Name = "Label80"
        Me.Label80.Visible = False
        '
        'Label81
        '
        Me.Label81.Name = "Label81"
        Me.Label81.Visible = False
        '
        'Label84
        '
        Me.Label84.Name = "Label84"
        Me.Label84.Visible = False
        '
        'Label85
        '
        Me.Label85.Name = "Label85"
        Me.Label85.Visible = False
        '
        'Label82
        '
        Me.Label82.Name = "Label82"
        Me.Label82.Visible = False
        '
        'Label83
        '
        Me.Label83.Name = "Label83"
        Me.Label83.Visible = False
        '
        'Label86
        '
        Me.Label86.Name = "Label86"
        Me.Label86.Visible = False
        '
        'Label87
        '
        Me.Label87.Name = "Label87"
        Me.Label87.Visible = False
        '
        'Label88
        '
        Me.Label88.Name = "Label88"
        Me.Label88.Visible = False
        '
        'Label53
        '
        Me.Label53.Name = "Label53"
        Me.Label53.Visible = False
        '
        'Label23
        '
        Me.Label23.Name = "Label23"
        Me.Label23.Visible = False
        '
        'Label51
        '
        Me.Label51.Name = "Label51"
        Me.Label51.Visible = False
        '
        'Label10
        '
        Me.Label10.Name = "Label10"
        Me.Label10.Visible = False
        '
        'Label17
        '
        Me.Label17.Name = "Label17"
        Me.Label17.Visible = False
        '
        'Label18
        '
        Me.Label18.Name = "Label18"
        Me.Label18.Visible = False
        '
        'Label66
        '
        Me.Label66.Name = "Label66"
        Me.Label66.Visible = False
        '
        'Label67
        '
        Me.Label67.Name = "Label67"
        Me.Label67.Visible = False
        '
        'Label55
        '
        Me.Label55.Name = "Label55"
        Me.Label55.Visible = False
        '
        'Label20
        '
        Me.Label20.Name = "Label20"
        Me.Label20.Visible = False
        '
        'Label38
        '
        Me.Label38.Name = "Label38"
        Me.Label38.Visible = False
        '
        'Label89
        '
        Me.Label89.Name = "Label89"
        Me.Label89.Visible = False
        '
        'Label90
        '
        Me.Label90.Name = "Label90"
        Me.Label90.Visible = False
        '
        'Label93
        '
        Me.Label93.Name = "Label93"
        Me.Label93.Visible = False
        '
        'Label92
        '
        Me.Label92.Name = "Label92"
        Me.Label92.Visible = False
        '
        'Label94
        '
        Me.Label94.Name = "Label94"
        Me.Label94.Visible = False
        '
        'Label98
        '
        Me.Label98.Name = "Label98"
        Me.Label98.Visible = False
        '
        'Label97
        '
        Me.Label97.Name = "Label97"
        Me.Label97.Visible = False
        '
        'Label100
        '
        Me.Label100.Name = "Label100"
        Me.Label100.Visible = False
        '
        'Label99
        '
        Me.Label99.Name = "Label99"
        Me.Label99.Visible = False
        '
        'Label101
        '
        Me.Label101.Name = "Label101"
        Me.Label101.Visible = False
        '
        'Label103
        '
        Me.Label103.Name = "Label103"
        Me.Label103.Visible = False
        '
        'Label102
        '
        Me.Label102.Name = "Label102"
        Me.Label102.Visible = False
        '
        'Label106
        '
        Me.Label106.Name = "Label106"
        Me.Label106.Visible = False
        '
        'Label37
        '
        Me.Label37.Name = "Label37"
        Me.Label37.Visible = False
        '
        'Label107
        '
        Me.Label107.Name = "Label107"
        Me.Label107.Visible = False
        '
        'Label109
        '
        Me.Label109.Name = "Label109"
        Me.Label109.Visible = False
        '
        'Label110
        '
        Me.Label110.Name = "Label110"
        Me.Label110.Visible = False
        '
        'Label111
        '
        Me.Label111.Name = "Label111"
        Me.Label111.Visible = False
        '
        'Label114
        '
        Me.Label114.Name = "Label114"
        Me.Label114.Visible = False
        '
        'Label96
        '
        Me.Label96.Name = "Label96"
        Me.Label96.Visible = False
        '
        'Label36
        '
        Me.Label36.Name = "Label36"
        Me.Label36.Visible = False
        '
        'Label105
        '
        Me.Label105.Name = "Label105"
        Me.Label105.Visible = False
        '
        'Label95
        '
        Me.Label95.Name = "Label95"
        Me.Label95.Visible = False
        '
        'Label112
        '
        Me.Label112.Name = "Label112"
        Me.Label112.Visible = False
        '
        'Label125
        '
        Me.Label125.Name = "Label125"
        Me.Label125.Visible = False
        '
        'Label60
        '
        Me.Label60.Name = "Label60"
        Me.Label60.Visible = False
        '
        'Label61
        '
        Me.Label61.Name = "Label61"
        Me.Label61.Visible = False
        '
        'Label49
        '
        Me.Label49.Name = "Label49"
        Me.Label49.Visible = False
        '
        'Label22
        '
        Me.Label22.Name = "Label22"
        Me.Label22.Visible = False
        '
        'Label116
        '
        Me.Label116.Name = "Label116"
        Me.Label116.Visible = False
        '
        'Label115
        '
        Me.Label115.Name = "Label115"
        Me.Label115.Visible = False
        '
        'Label119
        '
        Me.Label119.Name = "Label119"
        Me.Label119.Visible = False
        '
        'Label121
        '
        Me.Label121.Name = "Label121"
        Me.Label121.Visible = False
        '
        'Label304
        '
        Me.Label304.Name = "Label304"
        Me.Label304.Visible = False
        '
        'Label305
        '
        Me.Label305.Name = "Label305"
        Me.Label305.Visible = False
        '
        'Label306
        '
        Me.Label306.Name = "Label306"
        Me.Label306.Visible = False
        '
        'Label307
        '
        Me.Label307.Name = "Label307"
        Me.Label307.Visible = False
        '
        'Label126
        '
        Me.Label126.Name = "Label126"
        Me.Label126.Visible = False
        '
        'Label127
        '
        Me.Label127.Name = "Label127"
        Me.Label127.Visible = False
        '
        'Label128
        '
        Me.Label128.Name = "Label128"
        Me.Label128.Visible = False
        '
        'Label129
        '
        Me.Label129.Name = "Label129"
        Me.Label129.Visible = False
        '
        'Label130
        '
        Me.Label130.Name = "Label130"
        Me.Label130.Visible = False
        '
        'Label131
        '
        Me.Label131.Name = "Label131"
        Me.Label131.Visible = False
        '
        'Label133
        '
        Me.Label133.Name = "Label133"
        Me.Label133.Visible = False
        '
        'Label136
        '
        Me.Label136.Name = "Label136"
        Me.Label136.Visible = False
        '
        'Label135
        '
        Me.Label135.Name = "Label135"
        Me.Label135.Visible = False
        '
        'Label137
        '
        Me.Label137.Name = "Label137"
        Me.Label137.Visible = False
        '
        'Label138
        '
        Me.Label138.Name = "Label138"
        Me.Label138.Visible = False
        '
        'Label139
        '
        Me.Label139.Name = "Label139"
        Me.Label139.Visible = False
        '
        'Label46
        '
        Me.Label46.Name = "Label46"
        Me.Label46.Visible = False
        '
        'Label50
        '
        Me.Label50.Name = "Label50"
        Me.Label50.Visible = False
        '
        'Label21
        '
        Me.Label21.Name = "Label21"
        Me.Label21.Visible = False
        '
        'Label140
        '
        Me.Label140.Name = "Label140"
        Me.Label140.Visible = False
        '
        'Label142
        '
        Me.Label142.Name = "Label142"
        Me.Label142.Visible = False
        '
        'Label143
        '
        Me.Label143.Name = "Label143"
        Me.Label143.Visible = False
        '
        'Label152
        '
        Me.Label152.Name = "Label152"
        Me.Label152.Visible = False
        '
        'Label157
        '
        Me.Label157.Name = "Label157"
        Me.Label157.Visible = False
        '
        'Label150
        '
        Me.Label150.Name = "Label150"
        Me.Label150.Visible = False
        '
        'Label151
        '
        Me.Label151.Name = "Label151"
        Me.Label151.Visible = False
        '
        'Label153
        '
        Me.Label153.Name = "Label153"
        Me.Label153.Visible = False
        '
        'Label154
        '
        Me.Label154.Name = "Label154"
        Me.Label154.Visible = False
        '
        'Label155
        '
        Me.Label155.Name = "Label155"
        Me.Label155.Visible = False
        '
        'Label156
        '
        Me.Label156.Name = "Label156"
        Me.Label156.Visible = False
        '
        'Label144
        '
        Me.Label144.Name = "Label144"
        Me.Label144.Visible = False
        '
        'Label145
        '
        Me.Label145.Name = "Label145"
        Me.Label145.Visible = False
        '
        'Label146
        '
        Me.Label146.Name = "Label146"
        Me.Label146.Visible = False
        '
        'Label108
        '
        Me.Label108.Name = "Label108"
        Me.Label108.Visible = False
        '
        'Label158
        '
        Me.Label158.Name = "Label158"
        Me.Label158.Visible = False
        '
        'Label148
        '
        Me.Label148.Name = "Label148"
        Me.Label148.Visible = False
        '
        'Label147
        '
        Me.Label147.Name = "Label147"
        Me.Label147.Visible = False
        '
        'Label149
        '
        Me.Label149.Name = "Label149"
        Me.Label149.Visible = False
        '
        'Label159
        '
        Me.Label159.Name = "Label159"
        Me.Label159.Visible = False
        '
        'Label160
        '
        Me.Label160.Name = "Label160"
        Me.Label160.Visible = False
        '
        'Label169
        '
        Me.Label169.Name = "Label169"
        Me.Label169.Visible = False
        '
        'Label171
        '
        Me.Label171.Name = "Label171"
        Me.Label171.Visible = False
        '
        'Label170
        '
        Me.Label170.Name = "Label170"
        Me.Label170.Visible = False
        '
        'Label162
        '
        Me.Label162.Name = "Label162"
        Me.Label162.Visible = False
        '
        'Label163
        '
        Me.Label163.Name = "Label163"
        Me.Label163.Visible = False
        '
        'Label164
        '
        Me.Label164.Name = "Label164"
        Me.Label164.Visible = False
        '
        'Label165
        '
        Me.Label165.Name = "Label165"
        Me.Label165.Visible = False
        '
        'Label166
        '
        Me.Label166.Name = "Label166"
        Me.Label166.Visible = False
        '
        'Label167
        '
        Me.Label167.Name = "Label167"
        Me.Label167.Visible = False
        '
        'Label168
        '
        Me.Label168.Name = "Label168"
        Me.Label168.Visible = False
        '
        'Label172
        '
        Me.Label172.Name = "Label172"
        Me.Label172.Visible = False
        '
        'Label173
        '
        Me.Label173.Name = "Label173"
        Me.Label173.Visible = False
        '
        'Label174
        '
        Me.Label174.Name = "Label174"
        Me.Label174.Visible = False
        '
        'Label175
        '
        Me.Label175.Name = "Label175"
        Me.Label175.Visible = False
        '
        'Label183
        '
        Me.Label183.Name = "Label183"
        Me.Label183.Visible = False
        '
        'Label184
        '
        Me.Label184.Name = "Label184"
        Me.Label184.Visible = False
        '
        'Label189
        '
        Me.Label189.Name = "Label189"
        Me.Label189.Visible = False
        '
        'Label190
        '
        Me.Label190.Name = "Label190"
        Me.Label190.Visible = False
        '
        'Label191
        '
        Me.Label191.Name = "Label191"
        Me.Label191.Visible = False
        '
        'Label192
        '
        Me.Label192.Name = "Label192"
        Me.Label192.Visible = False
        '
        'Label41
        '
        Me.Label41.Name = "Label41"
        Me.Label41.Visible = False
        '
        'Label195
        '
        Me.Label195.Name = "Label195"
        Me.Label195.Visible = False
        '
        'Label194
        '
        Me.Label194.Name = "Label194"
        Me.Label194.Visible = False
        '
        'Label197
        '
        Me.Label197.Name = "Label197"
        Me.Label197.Visible = False
        '
        'Label198
        '
        Me.Label198.Name = "Label198"
        Me.Label198.Visible = False
        '
        'Label201
        '
        Me.Label201.Name = "Label201"
        Me.Label201.Visible = False
        '
        'Label203
        '
        Me.Label203.Name = "Label203"
        Me.Label203.Visible = False
        '
        'Label205
        '
        Me.Label205.Name = "Label205"
        Me.Label205.Visible = False
        '
        'Label204
        '
        Me.Label204.Name = "Label204"
        Me.Label204.Visible = False
        '
        'Label213
        '
        Me.Label213.Name = "Label213"
        Me.Label213.Visible = False
        '
        'Label214
        '
        Me.Label214.Name = "Label214"
        Me.Label214.Visible = False
        '
        'Label215
        '
        Me.Label215.Name = "Label215"
        Me.Label215.Visible = False
        '
        'Label210
        '
        Me.Label210.Name = "Label210"
        Me.Label210.Visible = False
        '
        'Label211
        '
        Me.Label211.Name = "Label211"
        Me.Label211.Visible = False
        '
        'Label212
        '
        Me.Label212.Name = "Label212"
        Me.Label212.Visible = False
        '
        'Label209
        '
        Me.Label209.Name = "Label209"
        Me.Label209.Visible = False
        '
        'Label208
        '
        Me.Label208.Name = "Label208"
        Me.Label208.Visible = False
        '
        'Label207
        '
        Me.Label207.Name = "Label207"
        Me.Label207.Visible = False
        '
        'Label216
        '
        Me.Label216.Name = "Label216"
        Me.Label216.Visible = False
        '
        'Label217
        '
        Me.Label217.Name = "Label217"
        Me.Label217.Visible = False
        '
        'Label219
        '
        Me.Label219.Name = "Label219"
        Me.Label219.Visible = False
        '
        'Label220
        '
        Me.Label220.Name = "Label220"
        Me.Label220.Visible = False
        '
        'Label9
        '
        Me.Label9.Name = "Label9"
        Me.Label9.Visible = False
        '
        'Label113
        '
        Me.Label113.Name = "Label113"
        Me.Label113.Visible = False
        '
        'Label123
        '
        Me.Label123.Name = "Label123"
        Me.Label123.Visible = False
        '
        'Label118
        '
        Me.Label118.Name = "Label118"
        Me.Label118.Visible = False
        '
        'Label225
        '
        Me.Label225.Name = "Label225"
        Me.Label225.Visible = False
        '
        'Label226
        '
        Me.Label226.Name = "Label226"
        Me.Label226.Visible = False
        '
        'Label44
        '
        Me.Label44.Name = "Label44"
        Me.Label44.Visible = False
        '
        'Label228
        '
        Me.Label228.Name = "Label228"
        Me.Label228.Visible = False
        '
        'Label227
        '
        Me.Label227.Name = "Label227"
        Me.Label227.Visible = False
        '
        'Label229
        '
        Me.Label229.Name = "Label229"
        Me.Label229.Visible = False
        '
        'Label230
        '
        Me.Label230.Name = "Label230"
        Me.Label230.Visible = False
        '
        'Label231
        '
        Me.Label231.Name = "Label231"
        Me.Label231.Visible = False
        '
        'Label232
        '
        Me.Label232.Name = "Label232"
        Me.Label232.Visible = False
        '
        'Label237
        '
        Me.Label237.Name = "Label237"
        Me.Label237.Visible = False
        '
        'Label236
        '
        Me.Label236.Name = "Label236"
        Me.Label236.Visible = False
        '
        'Label239
        '
        Me.Label239.Name = "Label239"
        Me.Label239.Visible = False
        '
        'Label240
        '
        Me.Label240.Name = "Label240"
        Me.Label240.Visible = False
        '
        'Label241
        '
        Me.Label241.Name = "Label241"
        Me.Label241.Visible = False
        '
        'Label244
        '
        Me.Label244.Name = "Label244"
        Me.Label244.Visible = False
        '
        'Label243
        '
        Me.Label243.Name = "Label243"
        Me.Label243.Visible = False
        '
        'Label245
        '
        Me.Label245.Name = "Label245"
        Me.Label245.Visible = False
        '
        'Label247
        '
        Me.Label247.Name = "Label247"
        Me.Label247.Visible = False
        '
        'Label246
        '
        Me.Label246.Name = "Label246"
        Me.Label246.Visible = False
        '
        'Label235
        '
        Me.Label235.Name = "Label235"
        Me.Label235.Visible = False
        '
        'Label233
        '
        Me.Label233.Name = "Label233"
        Me.Label233.Visible = False
        '
        'Label234
        '
        Me.Label234.Name = "Label234"
        Me.Label234.Visible = False
        '
        'Label132
        '
        Me.Label132.Name = "Label132"
        Me.Label132.Visible = False
        '
        'Label187
        '
        Me.Label187.Name = "Label187"
        Me.Label187.Visible = False
        '
        'Label188
        '
        Me.Label188.Name = "Label188"
        Me.Label188.Visible = False
        '
        'Label185
        '
        Me.Label185.Name = "Label185"
        Me.Label185.Visible = False
        '
        'Label186
        '
        Me.Label186.Name = "Label186"
        Me.Label186.Visible = False
        '
        'Label181
        '
        Me.Label181.Name = "Label181"
        Me.Label181.Visible = False
        '
        'Label182
        '
        Me.Label182.Name = "Label182"
        Me.Label182.Visible = False
        '
        'Label179
        '
        Me.Label179.Name = "Label179"
        Me.Label179.Visible = False
        '
        'Label180
        '
        Me.Label180.Name = "Label180"
        Me.Label180.Visible = False
        '
        'Label177
        '
        Me.Label177.Name = "Label177"
        Me.Label177.Visible = False
        '
        'Label178
        '
        Me.Label178.Name = "Label178"
        Me.Label178.Visible = False
        '
        'Label176
        '
        Me.Label176.Name = "Label176"
        Me.Label176.Visible = False
        '
        'Label254
        '
        Me.Label254.Name = "Label254"
        Me.Label254.Visible = False
        '
        'Label253
        '
        Me.Label253.Name = "Label253"
        Me.Label253.Visible = False
        '
        'Label255
        '
        Me.Label255.Name = "Label255"
        Me.Label255.Visible = False
        '
        'Label256
        '
        Me.Label256.Name = "Label256"
        Me.Label256.Visible = False
        '
        'Label206
        '
        Me.Label206.Name = "Label206"
        Me.Label206.Visible = False
        '
        'Label202
        '
        Me.Label202.Name = "Label202"
        Me.Label202.Visible = False
        '
        'Label199
        '
        Me.Label199.Name = "Label199"
        Me.Label199.Visible = False
        '
        'Label200
        '
        Me.Label200.Name = "Label200"
        Me.Label200.Visible = False
        '
        'Label258
        '
        Me.Label258.Name = "Label258"
        Me.Label258.Visible = False
        '
        'Label259
        '
        Me.Label259.Name = "Label259"
        Me.Label259.Visible = False
        '
        'Label260
        '
        Me.Label260.Name = "Label260"
        Me.Label260.Visible = False
        '
        'Label261
        '
        Me.Label261.Name = "Label261"
        Me.Label261.Visible = False
        '
        'Label262
        '
        Me.Label262.Name = "Label262"
        Me.Label262.Visible = False
        '
        'Label263
        '
        Me.Label263.Name = "Label263"
        Me.Label263.Visible = False
        '
        'Label48
        '
        Me.Label48.Name = "Label48"
        Me.Label48.Visible = False
        '
        'Label42
        '
        Me.Label42.Name = "Label42"
        Me.Label42.Visible = False
        '
        'Label104
        '
        Me.Label104.Name = "Label104"
        Me.Label104.Visible = False
        '
        'Label218
        '
        Me.Label218.Name = "Label218"
        Me.Label218.Visible = False
        '
        'Label124
        '
        Me.Label124.Name = "Label124"
        Me.Label124.Visible = False
        '
        'Label91
        '
        Me.Label91.Name = "Label91"
        Me.Label91.Visible = False
        '
        'Label43
        '
        Me.Label43.Name = "Label43"
        Me.Label43.Visible = False
        '
        'Label242
        '
        Me.Label242.Name = "Label242"
        Me.Label242.Visible = False
        '
        'Label161
        '
        Me.Label161.Name = "Label161"
        Me.Label161.Visible = False
        '
        'Label134
        '
        Me.Label134.Name = "Label134"
        Me.Label134.Visible = False
        '
        'Label47
        '
        Me.Label47.Name = "Label47"
        Me.Label47.Visible = False
        '
        'Label45
        '
        Me.Label45.Name = "Label45"
        Me.Label45.Visible = False
        '
        'Label265
        '
        Me.Label265.Name = "Label265"
        Me.Label265.Visible = False
        '
        'Label264
        '
        Me.Label264.Name = "Label264"
        Me.Label264.Visible = False
        '
        'Label268
        '
        Me.Label268.Name = "Label268"
        Me.Label268.Visible = False
        '
        'Label267
        '
        Me.Label267.Name = "Label267"
        Me.Label267.Visible = False
        '
        'Label266
        '
        Me.Label266.Name = "Label266"
        Me.Label266.Visible = False
        '
        'Label257
        '
        Me.Label257.Name = "Label257"
        Me.Label257.Visible = False
        '
        'Label120
        '
        Me.Label120.Name = "Label120"
        Me.Label120.Visible = False
        '
        'Label269
        '
        Me.Label269.Name = "Label269"
        Me.Label269.Visible = False
        '
        'Label270
        '
        Me.Label270.Name = "Label270"
        Me.Label270.Visible = False
        '
        'Label271
        '
        Me.Label271.Name = "Label271"
        Me.Label271.Visible = False
        '
        'Label272
        '
        Me.Label272.Name = "Label272"
        Me.Label272.Visible = False
        '
        'Label274
        '
        Me.Label274.Name = "Label274"
        Me.Label274.Visible = False
        '
        'Label273
        '
        Me.Label273.Name = "Label273"
        Me.Label273.Visible = False
        '
        'Label275
        '
        Me.Label275.Name = "Label275"
        Me.Label275.Visible = False
        '
        'Label276
        '
        Me.Label276.Name = "Label276"
        Me.Label276.Visible = False
        '
        'Label277
        '
        Me.Label277.Name = "Label277"
        Me.Label277.Visible = False
        '
        'Label278
        '
        Me.Label278.Name = "Label278"
        Me.Label278.Visible = False
        '
        'Label279
        '
        Me.Label279.Name = "Label279"
        Me.Label279.Visible = False
        '
        'Label280
        '
        Me.Label280.Name = "Label280"
        Me.Label280.Visible = False
        '
        'Label282
        '
        Me.Label282.Name = "Label282"
        Me.Label282.Visible = False
        '
        'Label281
        '
        Me.Label281.Name = "Label281"
        Me.Label281.Visible = False
        '
        'Label283
        '
        Me.Label283.Name = "Label283"
        Me.Label283.Visible = False
        '
        'Label284
        '
        Me.Label284.Name = "Label284"
        Me.Label284.Visible = False
        '
        'Label285
        '
        Me.Label285.Name = "Label285"
        Me.Label285.Visible = False
        '
        'Label286
        '
        Me.Label286.Name = "Label286"
        Me.Label286.Visible = False
        '
        'Label287
        '
        Me.Label287.Name = "Label287"
        Me.Label287.Visible = False
        '
        'Label222
        '
        Me.Label222.Name = "Label222"
        Me.Label222.Visible = False
        '
        'Label223
        '
        Me.Label223.Name = "Label223"
        Me.Label223.Visible = False
        '
        'Label193
        '
        Me.Label193.Name = "Label193"
        Me.Label193.Visible = False
        '
        'Label196
        '
        Me.Label196.Name = "Label196"
        Me.Label196.Visible = False
        '
        'Label117
        '
        Me.Label117.Name = "Label117"
        Me.Label117.Visible = False
        '
        'Label141
        '
        Me.Label141.Name = "Label141"
        Me.Label141.Visible = False
        '
        'Label122
        '
        Me.Label122.Name = "Label122"
        Me.Label122.Visible = False
        '
        'Label221
        '
        Me.Label221.Name = "Label221"
        Me.Label221.Visible = False
        '
        'Label288
        '
        Me.Label288.Name = "Label288"
        Me.Label288.Visible = False
        '
        'Label289
        '
        Me.Label289.Name = "Label289"
        Me.Label289.Visible = False
        '
        'Label291
        '
        Me.Label291.Name = "Label291"
        Me.Label291.Visible = False
        '
        'Label292
        '
        Me.Label292.Name = "Label292"
        Me.Label292.Visible = False
        '
        'lblCaratteriSpecialiMailPL
        '
        Me.lblCaratteriSpecialiMailPL.Name = "lblCaratteriSpecialiMailPL"
        Me.lblCaratteriSpecialiMailPL.Visible = False
        '
        'lblCaratteriSpecialiMailBolla
        '
        Me.lblCaratteriSpecialiMailBolla.Name = "lblCaratteriSpecialiMailBolla"
        Me.lblCaratteriSpecialiMailBolla.Visible = False
        '
        'lblCreaPLdaBolla
        '
        Me.lblCreaPLdaBolla.Name = "lblCreaPLdaBolla"
        Me.lblCreaPLdaBolla.Visible = False
        '
        'lblPLDaCaricare
        '
        Me.lblPLDaCaricare.Name = "lblPLDaCaricare"
        Me.lblPLDaCaricare.Visible = False
        '
        'Label65
        '
        Me.Label65.Name = "Label65"
        Me.Label65.Visible = False
        '
        'Label293
        '
        Me.Label293.Name = "Label293"
        Me.Label293.Visible = False
        '
        'Label294
        '
        Me.Label294.Name = "Label294"
        Me.Label294.Visible = False
        '
        'Label295
        '
        Me.Label295.Name = "Label295"
        Me.Label295.Visible = False
        '
        'Label296
        '
        Me.Label296.Name = "Label296"
        Me.Label296.Visible = False
        '
        'Label297
        '
        Me.Label297.Name = "Label297"
        Me.Label297.Visible = False
        '
        'Label298
        '
        Me.Label298.Name = "Label298"
        Me.Label298.Visible = False
        '
        'Label299
        '
        Me.Label299.Name = "Label299"
        Me.Label299.Visible = False
        '
        'Label224
        '
        Me.Label224.Name = "Label224"
        Me.Label224.Visible = False
        '
        'Label300
        '
        Me.Label300.Name = "Label300"
        Me.Label300.Visible = False
        '
        'Label302
        '
        Me.Label302.Name = "Label302"
        Me.Label302.Visible = False
        '
        'Label301
        '
        Me.Label301.Name = "Label301"
        Me.Label301.Visible = False
        '
        'Label303
        '
        Me.Label303.Name = "Label303"
        Me.Label303.Visible = False
        '
        'Label252
        '
        Me.Label252.Name = "Label252"
        Me.Label252.Visible = False
        '
        'Label251
        '
        Me.Label251.Name = "Label251"
        Me.Label251.Visible = False
        '
        'Label250
        '
        Me.Label250.Name = "Label250"
        Me.Label250.Visible = False
        '
        'Label249
        '
        Me.Label249.Name = "Label249"
        Me.Label249.Visible = False
        '
        'Label248
        '
        Me.Label248.Name = "Label248"
        Me.Label248.Visible = False
        '
        'frmImpostazioniServer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.UiButtonAnnulla
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.uiImpostazioni)
        Me.Controls.Add(Me.uiPanelBottom)
        Me.Controls.Add(Me.lblLog)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.Label56)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label54)
        Me.Controls.Add(Me.Label52)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label58)
        Me.Controls.Add(Me.Label57)
        Me.Controls.Add(Me.Label59)
        Me.Controls.Add(Me.Label64)
        Me.Controls.Add(Me.Label63)
        Me.Controls.Add(Me.Label62)
        Me.Controls.Add(Me.Label68)
        Me.Controls.Add(Me.Label69)
        Me.Controls.Add(Me.Label70)
        Me.Controls.Add(Me.Label71)
        Me.Controls.Add(Me.Label72)
        Me.Controls.Add(Me.Label73)
        Me.Controls.Add(Me.Label74)
        Me.Controls.Add(Me.Label75)
        Me.Controls.Add(Me.Label76)
        Me.Controls.Add(Me.Label77)
        Me.Controls.Add(Me.Label78)
        Me.Controls.Add(Me.Label79)
        Me.Controls.Add(Me.Label80)
        Me.Controls.Add(Me.Label81)
        Me.Controls.Add(Me.Label84)
        Me.Controls.Add(Me.Label85)
        Me.Controls.Add(Me.Label82)
        Me.Controls.Add(Me.Label83)
        Me.Controls.Add(Me.Label86)
        Me.Controls.Add(Me.Label87)
        Me.Controls.Add(Me.Label88)
        Me.Controls.Add(Me.Label53)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label51)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label66)
        Me.Controls.Add(Me.Label67)
        Me.Controls.Add(Me.Label55)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Label89)
        Me.Controls.Add(Me.Label90)
        Me.Controls.Add(Me.Label93)
        Me.Controls.Add(Me.Label92)
        Me.Controls.Add(Me.Label94)
        Me.Controls.Add(Me.Label98)
        Me.Controls.Add(Me.Label97)
        Me.Controls.Add(Me.Label100)
        Me.Controls.Add(Me.Label99)
        Me.Controls.Add(Me.Label101)
        Me.Controls.Add(Me.Label103)
        Me.Controls.Add(Me.Label102)
        Me.Controls.Add(Me.Label106)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.Label107)
        Me.Controls.Add(Me.Label109)
        Me.Controls.Add(Me.Label110)
        Me.Controls.Add(Me.Label111)
        Me.Controls.Add(Me.Label114)
        Me.Controls.Add(Me.Label96)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.Label105)
        Me.Controls.Add(Me.Label95)
        Me.Controls.Add(Me.Label112)
        Me.Controls.Add(Me.Label125)
        Me.Controls.Add(Me.Label60)
        Me.Controls.Add(Me.Label61)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label116)
        Me.Controls.Add(Me.Label115)
        Me.Controls.Add(Me.Label119)
        Me.Controls.Add(Me.Label121)
        Me.Controls.Add(Me.Label304)
        Me.Controls.Add(Me.Label305)
        Me.Controls.Add(Me.Label306)
        Me.Controls.Add(Me.Label307)
        Me.Controls.Add(Me.Label126)
        Me.Controls.Add(Me.Label127)
        Me.Controls.Add(Me.Label128)
        Me.Controls.Add(Me.Label129)
        Me.Controls.Add(Me.Label130)
        Me.Controls.Add(Me.Label131)
        Me.Controls.Add(Me.Label133)
        Me.Controls.Add(Me.Label136)
        Me.Controls.Add(Me.Label135)
        Me.Controls.Add(Me.Label137)
        Me.Controls.Add(Me.Label138)
        Me.Controls.Add(Me.Label139)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.Label50)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label140)
        Me.Controls.Add(Me.Label142)
        Me.Controls.Add(Me.Label143)
        Me.Controls.Add(Me.Label152)
        Me.Controls.Add(Me.Label157)
        Me.Controls.Add(Me.Label150)
        Me.Controls.Add(Me.Label151)
        Me.Controls.Add(Me.Label153)
        Me.Controls.Add(Me.Label154)
        Me.Controls.Add(Me.Label155)
        Me.Controls.Add(Me.Label156)
        Me.Controls.Add(Me.Label144)
        Me.Controls.Add(Me.Label145)
        Me.Controls.Add(Me.Label146)
        Me.Controls.Add(Me.Label108)
        Me.Controls.Add(Me.Label158)
        Me.Controls.Add(Me.Label148)
        Me.Controls.Add(Me.Label147)
        Me.Controls.Add(Me.Label149)
        Me.Controls.Add(Me.Label159)
        Me.Controls.Add(Me.Label160)
        Me.Controls.Add(Me.Label169)
        Me.Controls.Add(Me.Label171)
        Me.Controls.Add(Me.Label170)
        Me.Controls.Add(Me.Label162)
        Me.Controls.Add(Me.Label163)
        Me.Controls.Add(Me.Label164)
        Me.Controls.Add(Me.Label165)
        Me.Controls.Add(Me.Label166)
        Me.Controls.Add(Me.Label167)
        Me.Controls.Add(Me.Label168)
        Me.Controls.Add(Me.Label172)
        Me.Controls.Add(Me.Label173)
        Me.Controls.Add(Me.Label174)
        Me.Controls.Add(Me.Label175)
        Me.Controls.Add(Me.Label183)
        Me.Controls.Add(Me.Label184)
        Me.Controls.Add(Me.Label189)
        Me.Controls.Add(Me.Label190)
        Me.Controls.Add(Me.Label191)
        Me.Controls.Add(Me.Label192)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.Label195)
        Me.Controls.Add(Me.Label194)
        Me.Controls.Add(Me.Label197)
        Me.Controls.Add(Me.Label198)
        Me.Controls.Add(Me.Label201)
        Me.Controls.Add(Me.Label203)
        Me.Controls.Add(Me.Label205)
        Me.Controls.Add(Me.Label204)
        Me.Controls.Add(Me.Label213)
        Me.Controls.Add(Me.Label214)
        Me.Controls.Add(Me.Label215)
        Me.Controls.Add(Me.Label210)
        Me.Controls.Add(Me.Label211)
        Me.Controls.Add(Me.Label212)
        Me.Controls.Add(Me.Label209)
        Me.Controls.Add(Me.Label208)
        Me.Controls.Add(Me.Label207)
        Me.Controls.Add(Me.Label216)
        Me.Controls.Add(Me.Label217)
        Me.Controls.Add(Me.Label219)
        Me.Controls.Add(Me.Label220)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label113)
        Me.Controls.Add(Me.Label123)
        Me.Controls.Add(Me.Label118)
        Me.Controls.Add(Me.Label225)
        Me.Controls.Add(Me.Label226)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.Label228)
        Me.Controls.Add(Me.Label227)
        Me.Controls.Add(Me.Label229)
        Me.Controls.Add(Me.Label230)
        Me.Controls.Add(Me.Label231)
        Me.Controls.Add(Me.Label232)
        Me.Controls.Add(Me.Label237)
        Me.Controls.Add(Me.Label236)
        Me.Controls.Add(Me.Label239)
        Me.Controls.Add(Me.Label240)
        Me.Controls.Add(Me.Label241)
        Me.Controls.Add(Me.Label244)
        Me.Controls.Add(Me.Label243)
        Me.Controls.Add(Me.Label245)
        Me.Controls.Add(Me.Label247)
        Me.Controls.Add(Me.Label246)
        Me.Controls.Add(Me.Label235)
        Me.Controls.Add(Me.Label233)
        Me.Controls.Add(Me.Label234)
        Me.Controls.Add(Me.Label132)
        Me.Controls.Add(Me.Label187)
        Me.Controls.Add(Me.Label188)
        Me.Controls.Add(Me.Label185)
        Me.Controls.Add(Me.Label186)
        Me.Controls.Add(Me.Label181)
        Me.Controls.Add(Me.Label182)
        Me.Controls.Add(Me.Label179)
        Me.Controls.Add(Me.Label180)
        Me.Controls.Add(Me.Label177)
        Me.Controls.Add(Me.Label178)
        Me.Controls.Add(Me.Label176)
        Me.Controls.Add(Me.Label254)
        Me.Controls.Add(Me.Label253)
        Me.Controls.Add(Me.Label255)
        Me.Controls.Add(Me.Label256)
        Me.Controls.Add(Me.Label206)
        Me.Controls.Add(Me.Label202)
        Me.Controls.Add(Me.Label199)
        Me.Controls.Add(Me.Label200)
        Me.Controls.Add(Me.Label258)
        Me.Controls.Add(Me.Label259)
        Me.Controls.Add(Me.Label260)
        Me.Controls.Add(Me.Label261)
        Me.Controls.Add(Me.Label262)
        Me.Controls.Add(Me.Label263)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.Label104)
        Me.Controls.Add(Me.Label218)
        Me.Controls.Add(Me.Label124)
        Me.Controls.Add(Me.Label91)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.Label242)
        Me.Controls.Add(Me.Label161)
        Me.Controls.Add(Me.Label134)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.Label265)
        Me.Controls.Add(Me.Label264)
        Me.Controls.Add(Me.Label268)
        Me.Controls.Add(Me.Label267)
        Me.Controls.Add(Me.Label266)
        Me.Controls.Add(Me.Label257)
        Me.Controls.Add(Me.Label120)
        Me.Controls.Add(Me.Label269)
        Me.Controls.Add(Me.Label270)
        Me.Controls.Add(Me.Label271)
        Me.Controls.Add(Me.Label272)
        Me.Controls.Add(Me.Label274)
        Me.Controls.Add(Me.Label273)
        Me.Controls.Add(Me.Label275)
        Me.Controls.Add(Me.Label276)
        Me.Controls.Add(Me.Label277)
        Me.Controls.Add(Me.Label278)
        Me.Controls.Add(Me.Label279)
        Me.Controls.Add(Me.Label280)
        Me.Controls.Add(Me.Label282)
        Me.Controls.Add(Me.Label281)
        Me.Controls.Add(Me.Label283)
        Me.Controls.Add(Me.Label284)
        Me.Controls.Add(Me.Label285)
        Me.Controls.Add(Me.Label286)
        Me.Controls.Add(Me.Label287)
        Me.Controls.Add(Me.Label222)
        Me.Controls.Add(Me.Label223)
        Me.Controls.Add(Me.Label193)
        Me.Controls.Add(Me.Label196)
        Me.Controls.Add(Me.Label117)
        Me.Controls.Add(Me.Label141)
        Me.Controls.Add(Me.Label122)
        Me.Controls.Add(Me.Label221)
        Me.Controls.Add(Me.Label288)
        Me.Controls.Add(Me.Label289)
        Me.Controls.Add(Me.Label291)
        Me.Controls.Add(Me.Label292)
        Me.Controls.Add(Me.lblCaratteriSpecialiMailPL)
        Me.Controls.Add(Me.lblCaratteriSpecialiMailBolla)
        Me.Controls.Add(Me.lblCreaPLdaBolla)
        Me.Controls.Add(Me.lblPLDaCaricare)
        Me.Controls.Add(Me.Label65)
        Me.Controls.Add(Me.Label293)
        Me.Controls.Add(Me.Label294)
        Me.Controls.Add(Me.Label295)
        Me.Controls.Add(Me.Label296)
        Me.Controls.Add(Me.Label297)
        Me.Controls.Add(Me.Label298)
        Me.Controls.Add(Me.Label299)
        Me.Controls.Add(Me.Label224)
        Me.Controls.Add(Me.Label300)
        Me.Controls.Add(Me.Label302)
        Me.Controls.Add(Me.Label301)
        Me.Controls.Add(Me.Label303)
        Me.Controls.Add(Me.Label252)
        Me.Controls.Add(Me.Label251)
        Me.Controls.Add(Me.Label250)
        Me.Controls.Add(Me.Label249)
        Me.Controls.Add(Me.Label248)
        Me.Name = "frmImpostazioniServer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ImpostazioniServer"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanelBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelBottom.ResumeLayout(False)
        Me.uiPanelBottomContainer.ResumeLayout(False)
        CType(Me.uiImpostazioni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiImpostazioni.ResumeLayout(False)
        CType(Me.uiConnessioni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiConnessioni.ResumeLayout(False)
        Me.uiConnessioniContainer.ResumeLayout(False)
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        CType(Me.uiNegozio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiNegozio.ResumeLayout(False)
        Me.uiCassaContainer.ResumeLayout(False)
        CType(Me.uiGenerali, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiGenerali.ResumeLayout(False)
        Me.uiGeneraliContainer.ResumeLayout(False)
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox3.ResumeLayout(False)
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        CType(Me.uiScontrini, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiScontrini.ResumeLayout(False)
        Me.uiNegozi2Container.ResumeLayout(False)
        CType(Me.UiGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox4.ResumeLayout(False)
        CType(Me.uiTools, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiTools.ResumeLayout(False)
        Me.uiPanel0Container.ResumeLayout(False)
        CType(Me.uiCassa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiCassa.ResumeLayout(False)
        Me.uiImpostazioniCassaContainer.ResumeLayout(False)
        CType(Me.UiGroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox5.ResumeLayout(False)
        CType(Me.UiGroupBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox7.ResumeLayout(False)
        CType(Me.UiGroupBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox6.ResumeLayout(False)
        CType(Me.cmbBaudRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbParita, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbBitStop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDataBits, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbCassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox8.ResumeLayout(False)
        CType(Me.uiReports, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiReports.ResumeLayout(False)
        Me.uiPanelReportsContainer.ResumeLayout(False)
        CType(Me.UiGroupBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox9.ResumeLayout(False)
        Me.uiPanelReportContainer.ResumeLayout(False)
        CType(Me.uiPanelReport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelReport.ResumeLayout(False)
        CType(Me.uiBolle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiBolle.ResumeLayout(False)
        Me.uiPanelBolleContainer.ResumeLayout(False)
        CType(Me.UiGroupBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox10.ResumeLayout(False)
        CType(Me.cmbModalita, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPL_Ordini, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPL_Ordini.ResumeLayout(False)
        Me.uiPL_OrdiniContainer.ResumeLayout(False)
        CType(Me.uiAnagrafica, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiAnagrafica.ResumeLayout(False)
        Me.uiAnagraficaContainer.ResumeLayout(False)
        CType(Me.uiStoricizzazione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiStoricizzazione.ResumeLayout(False)
        Me.uiStoricizzazioneContainer.ResumeLayout(False)
        CType(Me.uiScontrini1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiScontrini1.ResumeLayout(False)
        Me.uiScontrini1Container.ResumeLayout(False)
        CType(Me.UiGroupBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox11.ResumeLayout(False)
        CType(Me.UiGroupBox12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox12.ResumeLayout(False)
        CType(Me.uipSyncDradetix, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uipSyncDradetix.ResumeLayout(False)
        Me.uipSyncDradetixContainer.ResumeLayout(False)
        CType(Me.UiGroupBox13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox13.ResumeLayout(False)
        CType(Me.UiGroupBox15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox15.ResumeLayout(False)
        Me.gbArticoli.ResumeLayout(False)
        CType(Me.cmbOrdinamento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uipImportAnagrafica, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uipImportAnagrafica.ResumeLayout(False)
        Me.uipImportAnagraficaContainer.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.cmbTipoGestioneArticolo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.gbArticoloDefault, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbArticoloDefault.ResumeLayout(False)
        CType(Me.edQtaDefaultInCreaPL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpVisualizzaWebNegozi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpVisualizzaWebNegozi.ResumeLayout(False)
        CType(Me.UiTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTab1.ResumeLayout(False)
        Me.UiTabPage1.ResumeLayout(False)
        Me.UiTabPage2.ResumeLayout(False)
        Me.UiTabPage3.ResumeLayout(False)
        CType(Me.UiTab2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTab2.ResumeLayout(False)
        Me.UiTabPage4.ResumeLayout(False)
        Me.UiTabPage5.ResumeLayout(False)
        CType(Me.UiTab3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTab3.ResumeLayout(False)
        Me.UiTabPage6.ResumeLayout(False)
        Me.UiTabPage7.ResumeLayout(False)
        Me.UiTabPage8.ResumeLayout(False)
        CType(Me.UiTab4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTab4.ResumeLayout(False)
        Me.UiTabPage9.ResumeLayout(False)
        Me.UiTabPage10.ResumeLayout(False)
        CType(Me.cmbMinutiAttesaInvioScontriniNoninInviati, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbHandShake, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbCarattereSeparatore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox19, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox19.ResumeLayout(False)
        Me.UiTabPage11.ResumeLayout(False)
        CType(Me.tabAnagrafica, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabAnagrafica.ResumeLayout(False)
        Me.UiTabPage12.ResumeLayout(False)
        Me.UiTabPage13.ResumeLayout(False)
        Me.UiTabPage14.ResumeLayout(False)
        Me.UiTabPage15.ResumeLayout(False)
        CType(Me.cmbTipoBarcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbColoreFinestre, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOutletValoreScontoDefaultCreazioneDoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTabPage16.ResumeLayout(False)
        Me.UiTabPage17.ResumeLayout(False)
        CType(Me.UiTabNegozio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTabNegozio.ResumeLayout(False)
        Me.UiTabPageMailNegozio.ResumeLayout(False)
        Me.UiTabPageMailPL.ResumeLayout(False)
        CType(Me.UiTabBolle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTabBolle.ResumeLayout(False)
        Me.UiTabPageColonneBolle.ResumeLayout(False)
        Me.UiTabPageStampaBolle.ResumeLayout(False)
        Me.UiTabPageFatturaBolle.ResumeLayout(False)
        Me.UiTabPagePLBolle.ResumeLayout(False)
        Me.UiTabPageMailBolle.ResumeLayout(False)
        CType(Me.cmbSMTPSSL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox14.ResumeLayout(False)
        CType(Me.UiTab5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTab5.ResumeLayout(False)
        Me.UiTabPage18.ResumeLayout(False)
        Me.UiTabPage19.ResumeLayout(False)
        Me.UiTabPage20.ResumeLayout(False)
        Me.UiTabPage21.ResumeLayout(False)
        Me.UiTabPage22.ResumeLayout(False)
        Me.UiTabPage23.ResumeLayout(False)
        Me.UiTabPage24.ResumeLayout(False)
        Me.UiTabPage25.ResumeLayout(False)
        Me.UiTabPage26.ResumeLayout(False)
        CType(Me.UiGroupBox18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox18.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    'Edit captions, one Label beside each box, list and number field, showing the name of the setting.
    Friend WithEvents lblCnnPrincipale As System.Windows.Forms.Label
    Friend WithEvents lblCnnSysLog As System.Windows.Forms.Label
    Friend WithEvents lblCnnUserLog As System.Windows.Forms.Label
    Friend WithEvents lblCnnWeb As System.Windows.Forms.Label
    Friend WithEvents lblControllaServizioDatabaseNomeServizio As System.Windows.Forms.Label
    Friend WithEvents lblControllaServizioDatabaseSecondiDiAttesa As System.Windows.Forms.Label
    Friend WithEvents lblCoefficenteTimeoutReso As System.Windows.Forms.Label
    Friend WithEvents lblCoefficenteTimeoutOperazioniLunghe As System.Windows.Forms.Label
    Friend WithEvents lblIndirizzoSitoWeb As System.Windows.Forms.Label
    Friend WithEvents lblUserNameSitoWeb As System.Windows.Forms.Label
    Friend WithEvents lblPasswordSitoWeb As System.Windows.Forms.Label
    Friend WithEvents lblSMTPSSL As System.Windows.Forms.Label
    Friend WithEvents lblIDNegozio As System.Windows.Forms.Label
    Friend WithEvents lblCassaPredefinita As System.Windows.Forms.Label
    Friend WithEvents lblOperatorePredefinito As System.Windows.Forms.Label
    Friend WithEvents lblStagioneCorrente As System.Windows.Forms.Label
    Friend WithEvents lblIVA As System.Windows.Forms.Label
    Friend WithEvents lblIDProcesso As System.Windows.Forms.Label
    Friend WithEvents lblModalita As System.Windows.Forms.Label
    Friend WithEvents lblTipoDB As System.Windows.Forms.Label
    Friend WithEvents lblCodiceCliente As System.Windows.Forms.Label
    Friend WithEvents lblFilesSRCPath As System.Windows.Forms.Label
    Friend WithEvents lblFilesDESTPath As System.Windows.Forms.Label
    Friend WithEvents lblFTPPath As System.Windows.Forms.Label
    Friend WithEvents lblFTPPassword As System.Windows.Forms.Label
    Friend WithEvents lblGiorniSyncCS As System.Windows.Forms.Label
    Friend WithEvents lblCambioPrezzoSync As System.Windows.Forms.Label
    Friend WithEvents lblPostElaboraClientFile As System.Windows.Forms.Label
    Friend WithEvents lblProgrammaTastieraAVideo As System.Windows.Forms.Label
    Friend WithEvents lblColoreFinestre As System.Windows.Forms.Label
    Friend WithEvents lblPathLogo As System.Windows.Forms.Label
    Friend WithEvents lblPrivacy As System.Windows.Forms.Label
    Friend WithEvents lblTentativiLetturaBarcode As System.Windows.Forms.Label
    Friend WithEvents lblGiorniRicercaResi As System.Windows.Forms.Label
    Friend WithEvents lblScontoMassimo As System.Windows.Forms.Label
    Friend WithEvents lblMaxQtaRiga As System.Windows.Forms.Label
    Friend WithEvents lblMaxPrezzoRiga As System.Windows.Forms.Label
    Friend WithEvents lblScontriniImportoMassimo As System.Windows.Forms.Label
    Friend WithEvents lblMinutiAttesaInvioScontriniNoninInviati As System.Windows.Forms.Label
    Friend WithEvents lblPrefissoBarcodeScontrino As System.Windows.Forms.Label
    Friend WithEvents lblServerWebSalvaDocumenti As System.Windows.Forms.Label
    Friend WithEvents lblUsernameWebSalvaDocumenti As System.Windows.Forms.Label
    Friend WithEvents lblPasswordWebSalvaDocumenti As System.Windows.Forms.Label
    Friend WithEvents lblDominioWebSalvaDocumenti As System.Windows.Forms.Label
    Friend WithEvents lblServerWebGiacenze As System.Windows.Forms.Label
    Friend WithEvents lblServerWebTimeoutAperturaSecondi As System.Windows.Forms.Label
    Friend WithEvents lblServerWebDimensioneMassimoperRisposta As System.Windows.Forms.Label
    Friend WithEvents lblIDArticolo As System.Windows.Forms.Label
    Friend WithEvents lblCassa As System.Windows.Forms.Label
    Friend WithEvents lblCOMPorta As System.Windows.Forms.Label
    Friend WithEvents lblBaudRate As System.Windows.Forms.Label
    Friend WithEvents lblParita As System.Windows.Forms.Label
    Friend WithEvents lblBitStop As System.Windows.Forms.Label
    Friend WithEvents lblDataBits As System.Windows.Forms.Label
    Friend WithEvents lblHandShake As System.Windows.Forms.Label
    Friend WithEvents lblCarattereSeparatore As System.Windows.Forms.Label
    Friend WithEvents lblMillisecondiBuffer As System.Windows.Forms.Label
    Friend WithEvents lblByteBuffer As System.Windows.Forms.Label
    Friend WithEvents lblTimeoutConnessioneCassa As System.Windows.Forms.Label
    Friend WithEvents lblCassaIP As System.Windows.Forms.Label
    Friend WithEvents lblCassaIPPorta As System.Windows.Forms.Label
    Friend WithEvents lblMatricolaCassa As System.Windows.Forms.Label
    Friend WithEvents lblCassaNomeFileScontrino As System.Windows.Forms.Label
    Friend WithEvents lblEseguibileCassa As System.Windows.Forms.Label
    Friend WithEvents lblOPOSNomeStampante As System.Windows.Forms.Label
    Friend WithEvents lblCASSANumeroPagamentoContante As System.Windows.Forms.Label
    Friend WithEvents lblCASSANumeroPagamentoElettronico As System.Windows.Forms.Label
    Friend WithEvents lblCASSARepartoIva22 As System.Windows.Forms.Label
    Friend WithEvents lblCodiceNegozio As System.Windows.Forms.Label
    Friend WithEvents lblScrivi As System.Windows.Forms.Label
    Friend WithEvents lblOutput As System.Windows.Forms.Label
    Friend WithEvents lblCassaOlivettiLineeOutput As System.Windows.Forms.Label
    Friend WithEvents lblEuro_Punto As System.Windows.Forms.Label
    Friend WithEvents lblLenMinBS As System.Windows.Forms.Label
    Friend WithEvents lblScontoBS As System.Windows.Forms.Label
    Friend WithEvents lblAcquistoMaxBS As System.Windows.Forms.Label
    Friend WithEvents lblImportRettificheQryTestata As System.Windows.Forms.Label
    Friend WithEvents lblImportRettificheQryRighe As System.Windows.Forms.Label
    Friend WithEvents lblDividiDescrEtichettaCaratteriMax As System.Windows.Forms.Label
    Friend WithEvents lblTermicaNomeStampante As System.Windows.Forms.Label
    Friend WithEvents lbl2CassaSeriale As System.Windows.Forms.Label
    Friend WithEvents lbl2CassaBaudRate As System.Windows.Forms.Label
    Friend WithEvents lbl2CassaDataBit As System.Windows.Forms.Label
    Friend WithEvents lbl2CassaBitStop As System.Windows.Forms.Label
    Friend WithEvents lbl2CassaParita As System.Windows.Forms.Label
    Friend WithEvents lblScontriniPathTavoli As System.Windows.Forms.Label
    Friend WithEvents lblEsportaRecorsetStampaInTxtNomeFile As System.Windows.Forms.Label
    Friend WithEvents lblStampanteEtichette As System.Windows.Forms.Label
    Friend WithEvents lblFileEtichettaBarcodeGrafico As System.Windows.Forms.Label
    Friend WithEvents lblLunghezzaTestoEtichettaCodiceArticolo As System.Windows.Forms.Label
    Friend WithEvents lblFileSeparatoreEtichettaBarcode As System.Windows.Forms.Label
    Friend WithEvents lblFileSeparatoreEtichettaBarcodeGrafico As System.Windows.Forms.Label
    Friend WithEvents lblStampaEtichettePercentuale As System.Windows.Forms.Label
    Friend WithEvents lblSogliaReportStatVenduto As System.Windows.Forms.Label
    Friend WithEvents lblSogliaReportRiordino As System.Windows.Forms.Label
    Friend WithEvents lblTimeoutCmdReport As System.Windows.Forms.Label
    Friend WithEvents lblSogliaAvvisoGiacenza As System.Windows.Forms.Label
    Friend WithEvents lblSoglia2AvvisoGiacenza As System.Windows.Forms.Label
    Friend WithEvents lblSconto1 As System.Windows.Forms.Label
    Friend WithEvents lblSconto2 As System.Windows.Forms.Label
    Friend WithEvents lblSconto3 As System.Windows.Forms.Label
    Friend WithEvents lblSogliaPrezzoDiverso As System.Windows.Forms.Label
    Friend WithEvents lblFasciaPrezzo As System.Windows.Forms.Label
    Friend WithEvents lblOrdinamento As System.Windows.Forms.Label
    Friend WithEvents lblBolleStampaCodicePreConto As System.Windows.Forms.Label
    Friend WithEvents lblIVAOmaggi As System.Windows.Forms.Label
    Friend WithEvents lblPreElaborazionePL As System.Windows.Forms.Label
    Friend WithEvents lblOutletValoreScontoDefaultCreazioneDoc As System.Windows.Forms.Label
    Friend WithEvents lblQtaDefaultInCreaPL As System.Windows.Forms.Label
    Friend WithEvents lblTipoGestioneArticolo As System.Windows.Forms.Label
    Friend WithEvents lblLunghezzaMinArticolo As System.Windows.Forms.Label
    Friend WithEvents lblLunghezzaMaxArticolo As System.Windows.Forms.Label
    Friend WithEvents lblLunghezzaMinBarcode As System.Windows.Forms.Label
    Friend WithEvents lblLunghezzaMaxBarcode As System.Windows.Forms.Label
    Friend WithEvents lblLunghezzaMaxTg As System.Windows.Forms.Label
    Friend WithEvents lblLunghezzaMaxCOL As System.Windows.Forms.Label
    Friend WithEvents lblArticoliGenerici As System.Windows.Forms.Label
    Friend WithEvents lblDescrizioniAggiuntivi As System.Windows.Forms.Label
    Friend WithEvents lblTagliaDefault As System.Windows.Forms.Label
    Friend WithEvents lblColoreDefault As System.Windows.Forms.Label
    Friend WithEvents lblPathFigurini As System.Windows.Forms.Label
    Friend WithEvents lblEstensioneFigurini As System.Windows.Forms.Label
    Friend WithEvents lblTipoBarcode As System.Windows.Forms.Label
    Friend WithEvents lblFileStampaBarcode As System.Windows.Forms.Label
    Friend WithEvents lblEsportaFileInventarioPath As System.Windows.Forms.Label
    Friend WithEvents lblImportFileInventarioAutomaticoPath As System.Windows.Forms.Label
    Friend WithEvents lblFileEtichettaOutlet As System.Windows.Forms.Label
    Friend WithEvents lblFileSeparatoreSecondaEtichetta As System.Windows.Forms.Label
    Friend WithEvents lblPathBackupStoricizzazione As System.Windows.Forms.Label
    Friend WithEvents lblDecimaliInPrezzo As System.Windows.Forms.Label
    Friend WithEvents lblDecimaliInTotale As System.Windows.Forms.Label
    Friend WithEvents lblStringaInizialeScontrinoNonFiscale As System.Windows.Forms.Label
    Friend WithEvents lblLunghezzaStringaInizialeScontrinoNonFiscale As System.Windows.Forms.Label
    Friend WithEvents lblStringaFinaleScontrinoFiscale As System.Windows.Forms.Label
    Friend WithEvents lblLarghezzaStringaFinaleScontrinoFiscale As System.Windows.Forms.Label
    Friend WithEvents lblNumeroMassimoRigheFineScontrino As System.Windows.Forms.Label
    Friend WithEvents lblTestoDataDiSostituzione As System.Windows.Forms.Label
    Friend WithEvents lblNomeStampanteScontrinoAggiuntivo As System.Windows.Forms.Label
    Friend WithEvents lblTestataScontrinoAggiuntivo As System.Windows.Forms.Label
    Friend WithEvents lblLunghezzaMassimaTestoStampanteAggiuntiva As System.Windows.Forms.Label
    Friend WithEvents lblIntervalloAttesaStampanteAggiuntiva As System.Windows.Forms.Label
    Friend WithEvents lblNumeroScontriniStampanteAggiuntiva As System.Windows.Forms.Label
    Friend WithEvents lblSerialePerDisplayCassaAutonomo As System.Windows.Forms.Label
    Friend WithEvents lblMessaggioVisdeoDefaultRiga1 As System.Windows.Forms.Label
    Friend WithEvents lblMessaggioVisdeoDefaultRiga2 As System.Windows.Forms.Label
    Friend WithEvents lblCarattereResetVideo1 As System.Windows.Forms.Label
    Friend WithEvents lblCarattereResetVideo2 As System.Windows.Forms.Label
    Friend WithEvents lblCarattereResetVideo3 As System.Windows.Forms.Label
    Friend WithEvents lblSyncDradetixFTPPath As System.Windows.Forms.Label
    Friend WithEvents lblSyncDradetixFTPFolder As System.Windows.Forms.Label
    Friend WithEvents lblSyncDradetixFTPUser As System.Windows.Forms.Label
    Friend WithEvents lblSyncDradetixFTPPsw As System.Windows.Forms.Label
    Friend WithEvents lblSyncDradetixFTPPrefisso As System.Windows.Forms.Label
    Friend WithEvents lblSyncDradetixByToolPath As System.Windows.Forms.Label
    Friend WithEvents lblLenMinBSDradetix As System.Windows.Forms.Label
    Friend WithEvents lblScontoBSDradetix As System.Windows.Forms.Label
    Friend WithEvents lblAcquistoMaxBSDradetix As System.Windows.Forms.Label
    Friend WithEvents lblPrefissoFCDradetix As System.Windows.Forms.Label
    Friend WithEvents lblLenMinFCDradetix As System.Windows.Forms.Label
    Friend WithEvents lblSyncFCDradetixFTPPath As System.Windows.Forms.Label
    Friend WithEvents lblSyncFCDradetixFTPFolder As System.Windows.Forms.Label
    Friend WithEvents lblSyncFCDradetixFTPUser As System.Windows.Forms.Label
    Friend WithEvents lblSyncFCDradetixFTPPsw As System.Windows.Forms.Label
    Friend WithEvents lblSyncFCDradetixFTPPrefisso As System.Windows.Forms.Label
    Friend WithEvents lblSyncFCDradetixFTPFolder_PRIRIMEX As System.Windows.Forms.Label
    Friend WithEvents lblCnnImportAnagrafica As System.Windows.Forms.Label
    Friend WithEvents lblQryImportArticoli As System.Windows.Forms.Label
    Friend WithEvents lblQryImportTaglie As System.Windows.Forms.Label
    Friend WithEvents lblQryImportColori As System.Windows.Forms.Label
    Friend WithEvents lblQryImportMarchi As System.Windows.Forms.Label
    Friend WithEvents lblQryImportReparti As System.Windows.Forms.Label
    Friend WithEvents lblQryImportSesso As System.Windows.Forms.Label
    Friend WithEvents lblQryImportGruppo As System.Windows.Forms.Label
    Friend WithEvents lblQryImportFamiglia As System.Windows.Forms.Label
    Friend WithEvents lblQryImportFascia As System.Windows.Forms.Label
    Friend WithEvents lblQryImportTipologia As System.Windows.Forms.Label
    Friend WithEvents lblQryImportUscita As System.Windows.Forms.Label
    Friend WithEvents lblQryImportStagione As System.Windows.Forms.Label
    Friend WithEvents lblCnnImportDaXLS As System.Windows.Forms.Label
    Friend WithEvents lblCommandPreImport As System.Windows.Forms.Label
    Friend WithEvents lblSqlPerStagioniImportArticolo As System.Windows.Forms.Label
    Friend WithEvents lblSqlPerMarchiImportArticolo As System.Windows.Forms.Label
    Friend WithEvents lblStringaDASostituireImportNomeFile As System.Windows.Forms.Label
    Friend WithEvents lblEseguiComandoBatchDopoImportazione As System.Windows.Forms.Label
End Class
