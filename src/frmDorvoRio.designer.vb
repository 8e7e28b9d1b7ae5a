Partial Class frmDorvoRio
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata utilizzando Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Standard_ColorScheme As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme
        Dim Grigio_ColorScheme As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme
        Dim Rosso_ColorScheme As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme
        Dim GridEXLog_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXSystemLog_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDorvoRio))
        Me.VisualStyleManager1 = New Janus.Windows.Common.VisualStyleManager(Me.components)
        Me.uiPanelMenu = New Janus.Windows.UI.Dock.UIPanelGroup()
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiMainPanel = New Janus.Windows.UI.Dock.UIPanelGroup()
        Me.uiTabVistaPanel = New Janus.Windows.UI.Dock.UIPanelGroup()
        Me.uiVistaPanel = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiVistaPanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.uiVista1Panel = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiVista1PanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.uiVista2Panel = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiVista2PanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.uiVista3Panel = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiVista3PanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.uiVista4Panel = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiVista4PanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.uiVista5Panel = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiVista5PanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.uiVista6Panel = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiVista6PanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.uiVista7Panel = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiVista7PanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.uiVista8Panel = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiVista8PanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.uiVista9Panel = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiVista9PanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.uiVista10Panel = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiVista10PanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.uiVista11Panel = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiVista11PanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.uiVista12Panel = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiVista12PanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.uiVista13Panel = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiVista13PanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.uiVista14Panel = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiVista14PanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.uiVista15Panel = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiVista15PanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.uiVista16Panel = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiVista16PanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.uiVista17Panel = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiVista17PanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.uiVista18Panel = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiVista18PanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.uiVista19Panel = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiVista19PanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.uiVista20Panel = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiVista20PanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.uiMessaggiPanel = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiMessaggiPanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.btnControllaLogSelezionato = New Janus.Windows.EditControls.UIButton()
        Me.btnControllaLogVisibili = New Janus.Windows.EditControls.UIButton()
        Me.GridEXLog = New Janus.Windows.GridEX.GridEX()
        Me.uiSystemLogsPanel = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiSystemLogPanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.GridEXSystemLog = New Janus.Windows.GridEX.GridEX()
        Me.uiVistePanel = New Janus.Windows.UI.Dock.UIPanelGroup()
        Me.uiLogPanel = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiLogPanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MainStatusBar = New Janus.Windows.Ribbon.RibbonStatusBar()
        Me.PBAvanzamento1 = New Janus.Windows.EditControls.UIProgressBar()
        Me.PBMemoria = New Janus.Windows.EditControls.UIProgressBar()
        Me.CCCUtente = New Janus.Windows.Ribbon.LabelCommand()
        Me.CCCAvanzamento = New Janus.Windows.Ribbon.ContainerControlCommand()
        Me.PBAvanzamento = New Janus.Windows.EditControls.UIProgressBar()
        Me.CCCAvanzamento1 = New Janus.Windows.Ribbon.ContainerControlCommand()
        Me.CCCMemoria = New Janus.Windows.Ribbon.ContainerControlCommand()
        Me.CCCTask = New Janus.Windows.Ribbon.ContainerControlCommand()
        Me.CCCData = New Janus.Windows.Ribbon.LabelCommand()
        Me.btnRichAssistenza = New Janus.Windows.Ribbon.ButtonCommand()
        Me.Ribbon1 = New Janus.Windows.Ribbon.Ribbon()
        Me.ButtonCommand5 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.ButtonCommand4 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.DropDownCommand1 = New Janus.Windows.Ribbon.DropDownCommand()
        Me.BCBarraDiStato = New Janus.Windows.Ribbon.ButtonCommand()
        Me.BCBarraDiMemoria = New Janus.Windows.Ribbon.ButtonCommand()
        Me.DropDownCommand2 = New Janus.Windows.Ribbon.DropDownCommand()
        Me.ButtonCommand3 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.ButtonCommand18 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnAbilitamodalitaRT = New Janus.Windows.Ribbon.ButtonCommand()
        Me.Strumenti = New Janus.Windows.Ribbon.DropDownCommand()
        Me.btnBackUp = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnForzaInvioTotaleScontrini = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnSincronizzaTutto = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnRicalcolaGiacenze = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnAggiornamenti = New Janus.Windows.Ribbon.ButtonCommand()
        Me.ButtonCommand1 = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnAggiornaWeb = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnAbilitaSconti = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnRegistraSw = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnCaricaScontriniCsv = New Janus.Windows.Ribbon.DropDownCommand()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.RTOrdini = New Janus.Windows.Ribbon.RibbonTab()
        Me.GROrdini = New Janus.Windows.Ribbon.RibbonGroup()
        Me.ImportaORD = New Janus.Windows.Ribbon.ButtonCommand()
        Me.StoricoORD = New Janus.Windows.Ribbon.ButtonCommand()
        Me.CreaORD = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnPreferenzeOrdini = New Janus.Windows.Ribbon.ButtonCommand()
        Me.RTPackinglist = New Janus.Windows.Ribbon.RibbonTab()
        Me.GRPackinglist = New Janus.Windows.Ribbon.RibbonGroup()
        Me.MostraPL = New Janus.Windows.Ribbon.ButtonCommand()
        Me.ImportaPL = New Janus.Windows.Ribbon.ButtonCommand()
        Me.StoricoPL = New Janus.Windows.Ribbon.ButtonCommand()
        Me.ScontaPL = New Janus.Windows.Ribbon.ButtonCommand()
        Me.CreaPL = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnPreferenzePL = New Janus.Windows.Ribbon.ButtonCommand()
        Me.RTScontrini = New Janus.Windows.Ribbon.RibbonTab()
        Me.GRScontrini = New Janus.Windows.Ribbon.RibbonGroup()
        Me.NuovoSC = New Janus.Windows.Ribbon.ButtonCommand()
        Me.CaricaSC = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnStoricoTirelle = New Janus.Windows.Ribbon.ButtonCommand()
        Me.PreferenzeSC = New Janus.Windows.Ribbon.ButtonCommand()
        Me.giacenzaWEB = New Janus.Windows.Ribbon.ButtonCommand()
        Me.RTTrasferimenti = New Janus.Windows.Ribbon.RibbonTab()
        Me.GRTrasferimenti = New Janus.Windows.Ribbon.RibbonGroup()
        Me.NuovoTR = New Janus.Windows.Ribbon.ButtonCommand()
        Me.CaricaTR = New Janus.Windows.Ribbon.ButtonCommand()
        Me.RaggruppaTR = New Janus.Windows.Ribbon.ButtonCommand()
        Me.PreferenzeTR = New Janus.Windows.Ribbon.ButtonCommand()
        Me.DefinizioniTR = New Janus.Windows.Ribbon.ButtonCommand()
        Me.EsportaTR = New Janus.Windows.Ribbon.ButtonCommand()
        Me.RTMagazzino = New Janus.Windows.Ribbon.RibbonTab()
        Me.GRMagazzino = New Janus.Windows.Ribbon.RibbonGroup()
        Me.SituazioneMG = New Janus.Windows.Ribbon.ButtonCommand()
        Me.RettificheMG = New Janus.Windows.Ribbon.ButtonCommand()
        Me.StoricoRettifiche = New Janus.Windows.Ribbon.ButtonCommand()
        Me.CmdInventario = New Janus.Windows.Ribbon.ButtonCommand()
        Me.cmdScortaMinima = New Janus.Windows.Ribbon.ButtonCommand()
        Me.RTFatture = New Janus.Windows.Ribbon.RibbonTab()
        Me.GRFatture = New Janus.Windows.Ribbon.RibbonGroup()
        Me.btnFatture = New Janus.Windows.Ribbon.ButtonCommand()
        Me.SeparatorCommand1 = New Janus.Windows.Ribbon.SeparatorCommand()
        Me.btnStoricoFatture = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnPreferenzaFAT = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnContatoriFatture = New Janus.Windows.Ribbon.ButtonCommand()
        Me.RTAnagrafica = New Janus.Windows.Ribbon.RibbonTab()
        Me.GRAnagrafica = New Janus.Windows.Ribbon.RibbonGroup()
        Me.Utenti = New Janus.Windows.Ribbon.ButtonCommand()
        Me.Fornitori = New Janus.Windows.Ribbon.ButtonCommand()
        Me.Clienti = New Janus.Windows.Ribbon.ButtonCommand()
        Me.Negozi = New Janus.Windows.Ribbon.ButtonCommand()
        Me.Articoli = New Janus.Windows.Ribbon.ButtonCommand()
        Me.Sconti = New Janus.Windows.Ribbon.ButtonCommand()
        Me.GruppiTaglie = New Janus.Windows.Ribbon.ButtonCommand()
        Me.Fidelity = New Janus.Windows.Ribbon.ButtonCommand()
        Me.Listini = New Janus.Windows.Ribbon.ButtonCommand()
        Me.PromoArticoli = New Janus.Windows.Ribbon.ButtonCommand()
        Me.RTStampe = New Janus.Windows.Ribbon.RibbonTab()
        Me.GRStampe = New Janus.Windows.Ribbon.RibbonGroup()
        Me.rptStampaOrdini = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rptStampaPackingList = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rptStampaScontrini = New Janus.Windows.Ribbon.DropDownCommand()
        Me.rptScontrini = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rptArticoliVenduti = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rptStampaBolleNegozi = New Janus.Windows.Ribbon.DropDownCommand()
        Me.rptStampaBollaIntestata = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rptStampaBolleTraNegozi = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rptStampaMagazzino = New Janus.Windows.Ribbon.DropDownCommand()
        Me.rptGiacenzaClient = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rptInventario = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rptStoricoMovimenti = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rptMoMa = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rptOrdinatoCaricato = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rptCaricatoVenduto = New Janus.Windows.Ribbon.ButtonCommand()
        Me.SeparatorCommand2 = New Janus.Windows.Ribbon.SeparatorCommand()
        Me.rptGiacenzaNegozi = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rptRiepilogoNegozi = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rptPiuVendutoNegozi = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rptStampaStatistiche = New Janus.Windows.Ribbon.DropDownCommand()
        Me.rptStatisticaPiuVenduto = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rptVenditeCard = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rptStatisticaStagioneNelPeriodo = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rptStatisticaStagione = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rptSvendite = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rptArticoliScontati = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rptOrdinatoCaricatoVenduto = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rptCaricatoVendutoTaglie = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rptVendutoComparativa = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rptStatisticaArticolo = New Janus.Windows.Ribbon.ButtonCommand()
        Me.rptStampaAnagrafiche = New Janus.Windows.Ribbon.DropDownCommand()
        Me.rptFiguriniArticoli = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnStampaAnalisi = New Janus.Windows.Ribbon.ButtonCommand()
        Me.RTImportExport = New Janus.Windows.Ribbon.RibbonTab()
        Me.RibbonGroup1 = New Janus.Windows.Ribbon.RibbonGroup()
        Me.btnImportaServer = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnEsportaServer = New Janus.Windows.Ribbon.ButtonCommand()
        Me.btnSyncServer = New Janus.Windows.Ribbon.ButtonCommand()
        Me.JanusSuperTip1 = New Janus.Windows.Common.JanusSuperTip(Me.components)
        Me.OfficeFormAdorner1 = New Janus.Windows.Ribbon.OfficeFormAdorner(Me.components)
        Me.tmrTask = New System.Windows.Forms.Timer(Me.components)
        CType(Me.uiPanelMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiMainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiMainPanel.SuspendLayout()
        CType(Me.uiTabVistaPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiTabVistaPanel.SuspendLayout()
        CType(Me.uiVistaPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiVistaPanel.SuspendLayout()
        CType(Me.uiVista1Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiVista1Panel.SuspendLayout()
        CType(Me.uiVista2Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiVista2Panel.SuspendLayout()
        CType(Me.uiVista3Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiVista3Panel.SuspendLayout()
        CType(Me.uiVista4Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiVista4Panel.SuspendLayout()
        CType(Me.uiVista5Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiVista5Panel.SuspendLayout()
        CType(Me.uiVista6Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiVista6Panel.SuspendLayout()
        CType(Me.uiVista7Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiVista7Panel.SuspendLayout()
        CType(Me.uiVista8Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiVista8Panel.SuspendLayout()
        CType(Me.uiVista9Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiVista9Panel.SuspendLayout()
        CType(Me.uiVista10Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiVista10Panel.SuspendLayout()
        CType(Me.uiVista11Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiVista11Panel.SuspendLayout()
        CType(Me.uiVista12Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiVista12Panel.SuspendLayout()
        CType(Me.uiVista13Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiVista13Panel.SuspendLayout()
        CType(Me.uiVista14Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiVista14Panel.SuspendLayout()
        CType(Me.uiVista15Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiVista15Panel.SuspendLayout()
        CType(Me.uiVista16Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiVista16Panel.SuspendLayout()
        CType(Me.uiVista17Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiVista17Panel.SuspendLayout()
        CType(Me.uiVista18Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiVista18Panel.SuspendLayout()
        CType(Me.uiVista19Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiVista19Panel.SuspendLayout()
        CType(Me.uiVista20Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiVista20Panel.SuspendLayout()
        CType(Me.uiMessaggiPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiMessaggiPanel.SuspendLayout()
        Me.uiMessaggiPanelContainer.SuspendLayout()
        CType(Me.GridEXLog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiSystemLogsPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiSystemLogsPanel.SuspendLayout()
        Me.uiSystemLogPanelContainer.SuspendLayout()
        CType(Me.GridEXSystemLog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiVistePanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiLogPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiLogPanel.SuspendLayout()
        Me.MainStatusBar.SuspendLayout()
        CType(Me.Ribbon1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OfficeFormAdorner1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Standard_ColorScheme
        '
        Standard_ColorScheme.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        Standard_ColorScheme.Name = "Standard"
        Standard_ColorScheme.Office2007CustomColor = System.Drawing.Color.Empty
        Standard_ColorScheme.VisualStyle = Janus.Windows.Common.VisualStyle.Office2003
        '
        'Grigio_ColorScheme
        '
        Grigio_ColorScheme.ActiveCaptionColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(126, Byte), Integer))
        Grigio_ColorScheme.ActiveCaptionTextColor = System.Drawing.Color.Black
        Grigio_ColorScheme.ControlColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Grigio_ColorScheme.ControlDarkColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(126, Byte), Integer))
        Grigio_ColorScheme.ControlTextColor = System.Drawing.Color.Black
        Grigio_ColorScheme.DisabledColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Grigio_ColorScheme.GrayTextColor = System.Drawing.Color.FromArgb(CType(CType(126, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(126, Byte), Integer))
        Grigio_ColorScheme.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(200, Byte), Integer))
        Grigio_ColorScheme.HighlightTextColor = System.Drawing.Color.Black
        Grigio_ColorScheme.InfoColor = System.Drawing.Color.Black
        Grigio_ColorScheme.InfoTextColor = System.Drawing.Color.Black
        Grigio_ColorScheme.MenuColor = System.Drawing.Color.White
        Grigio_ColorScheme.MenuTextColor = System.Drawing.Color.Black
        Grigio_ColorScheme.Name = "Grigio"
        Grigio_ColorScheme.Office2007CustomColor = System.Drawing.Color.Empty
        Grigio_ColorScheme.UseThemes = False
        Grigio_ColorScheme.WindowColor = System.Drawing.Color.White
        Grigio_ColorScheme.WindowTextColor = System.Drawing.Color.Black
        '
        'Rosso_ColorScheme
        '
        Rosso_ColorScheme.ActiveCaptionColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(39, Byte), Integer), CType(CType(0, Byte), Integer))
        Rosso_ColorScheme.ActiveCaptionTextColor = System.Drawing.Color.White
        Rosso_ColorScheme.ControlColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(0, Byte), Integer))
        Rosso_ColorScheme.ControlDarkColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(39, Byte), Integer), CType(CType(0, Byte), Integer))
        Rosso_ColorScheme.ControlTextColor = System.Drawing.Color.Black
        Rosso_ColorScheme.DisabledColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(0, Byte), Integer))
        Rosso_ColorScheme.GrayTextColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(39, Byte), Integer), CType(CType(0, Byte), Integer))
        Rosso_ColorScheme.HighlightColor = System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(39, Byte), Integer), CType(CType(0, Byte), Integer))
        Rosso_ColorScheme.HighlightTextColor = System.Drawing.Color.White
        Rosso_ColorScheme.InfoColor = System.Drawing.Color.White
        Rosso_ColorScheme.InfoTextColor = System.Drawing.Color.Black
        Rosso_ColorScheme.MenuColor = System.Drawing.Color.White
        Rosso_ColorScheme.MenuTextColor = System.Drawing.Color.Black
        Rosso_ColorScheme.Name = "Rosso"
        Rosso_ColorScheme.Office2007CustomColor = System.Drawing.Color.Empty
        Rosso_ColorScheme.UseThemes = False
        Rosso_ColorScheme.WindowColor = System.Drawing.Color.White
        Rosso_ColorScheme.WindowTextColor = System.Drawing.Color.Black
        '
        'VisualStyleManager1
        '
        Me.VisualStyleManager1.ColorSchemes.Add(Standard_ColorScheme)
        Me.VisualStyleManager1.ColorSchemes.Add(Grigio_ColorScheme)
        Me.VisualStyleManager1.ColorSchemes.Add(Rosso_ColorScheme)
        Me.VisualStyleManager1.DefaultColorScheme = "Standard"
        '
        'uiPanelMenu
        '
        Me.uiPanelMenu.GroupStyle = Janus.Windows.UI.Dock.PanelGroupStyle.HorizontalTiles
        Me.uiPanelMenu.Location = New System.Drawing.Point(3, 52)
        Me.uiPanelMenu.Name = "uiPanelMenu"
        Me.uiPanelMenu.Size = New System.Drawing.Size(182, 427)
        Me.uiPanelMenu.TabIndex = 4
        Me.uiPanelMenu.Text = "Funzioni"
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.AllowAutoHideAnimation = False
        Me.UiPanelManager1.AllowPanelDrag = False
        Me.UiPanelManager1.AllowPanelDrop = False
        Me.UiPanelManager1.ContainerControl = Me
        Me.UiPanelManager1.DefaultPanelSettings.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.ActiveDocument
        Me.UiPanelManager1.DefaultPanelSettings.AutoHideButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.Maximize
        Me.UiPanelManager1.DefaultPanelSettings.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.Normal
        Me.UiPanelManager1.DefaultPanelSettings.CaptionVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.CloseButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.ImageSize = New System.Drawing.Size(24, 24)
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.Border
        Me.UiPanelManager1.DefaultPanelSettings.MinimumSize = New System.Drawing.Size(80, 80)
        Me.UiPanelManager1.DefaultPanelSettings.TabStateStyles.FormatStyle.BackColor = System.Drawing.Color.Red
        Me.UiPanelManager1.TabStripFormatStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UiPanelManager1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        Me.UiPanelManager1.VisualStyleManager = Me.VisualStyleManager1
        Me.uiMainPanel.Id = New System.Guid("fc7b14d3-e8f9-4a61-9048-da4455eef2b1")
        Me.uiMainPanel.StaticGroup = True
        Me.uiTabVistaPanel.Id = New System.Guid("47977c95-2dc5-4fbe-9db1-b318c8bafc21")
        Me.uiTabVistaPanel.StaticGroup = True
        Me.uiVistaPanel.Id = New System.Guid("f36c3330-f2ca-4133-b538-9fa30e3c7e68")
        Me.uiTabVistaPanel.Panels.Add(Me.uiVistaPanel)
        Me.uiVista1Panel.Id = New System.Guid("dad0b097-178b-4f90-9c79-36cc196be84c")
        Me.uiTabVistaPanel.Panels.Add(Me.uiVista1Panel)
        Me.uiVista2Panel.Id = New System.Guid("1f20d49b-de52-4582-a5ae-391aa0975b2c")
        Me.uiTabVistaPanel.Panels.Add(Me.uiVista2Panel)
        Me.uiVista3Panel.Id = New System.Guid("de6204b1-d8ff-4e5b-8ed6-a0840bfa24eb")
        Me.uiTabVistaPanel.Panels.Add(Me.uiVista3Panel)
        Me.uiVista4Panel.Id = New System.Guid("2541c5b6-d3fe-443d-8f29-3f6756c48473")
        Me.uiTabVistaPanel.Panels.Add(Me.uiVista4Panel)
        Me.uiVista5Panel.Id = New System.Guid("091e58a2-d78f-4c04-9e6c-5a50262ed9ea")
        Me.uiTabVistaPanel.Panels.Add(Me.uiVista5Panel)
        Me.uiVista6Panel.Id = New System.Guid("160e85dd-6dfa-4ac1-a797-0c4bbbfbb48a")
        Me.uiTabVistaPanel.Panels.Add(Me.uiVista6Panel)
        Me.uiVista7Panel.Id = New System.Guid("b5a7f8b9-5002-49e4-a972-75f214e148e6")
        Me.uiTabVistaPanel.Panels.Add(Me.uiVista7Panel)
        Me.uiVista8Panel.Id = New System.Guid("3cd50f63-3402-41e4-bcd1-b126ef91c7ff")
        Me.uiTabVistaPanel.Panels.Add(Me.uiVista8Panel)
        Me.uiVista9Panel.Id = New System.Guid("4341c8d0-f548-4480-a1a0-452fd5c63ce2")
        Me.uiTabVistaPanel.Panels.Add(Me.uiVista9Panel)
        Me.uiVista10Panel.Id = New System.Guid("78642935-0036-4016-90fd-58829689ed9d")
        Me.uiTabVistaPanel.Panels.Add(Me.uiVista10Panel)
        Me.uiVista11Panel.Id = New System.Guid("3304f6cd-bb32-4e2c-9248-999613b26568")
        Me.uiTabVistaPanel.Panels.Add(Me.uiVista11Panel)
        Me.uiVista12Panel.Id = New System.Guid("a9cc0da4-7be9-4591-b259-e9116c74fcfe")
        Me.uiTabVistaPanel.Panels.Add(Me.uiVista12Panel)
        Me.uiVista13Panel.Id = New System.Guid("f084bbc6-a033-4dcf-a9c0-1bd4142884f1")
        Me.uiTabVistaPanel.Panels.Add(Me.uiVista13Panel)
        Me.uiVista14Panel.Id = New System.Guid("74313575-f8d6-47a5-ab2f-9393d55f6973")
        Me.uiTabVistaPanel.Panels.Add(Me.uiVista14Panel)
        Me.uiVista15Panel.Id = New System.Guid("e5fa7c50-7486-4472-a341-98651171b989")
        Me.uiTabVistaPanel.Panels.Add(Me.uiVista15Panel)
        Me.uiVista16Panel.Id = New System.Guid("26883808-26f6-4159-9852-89da2e995db2")
        Me.uiTabVistaPanel.Panels.Add(Me.uiVista16Panel)
        Me.uiVista17Panel.Id = New System.Guid("947cc7e4-6cda-4ec3-930b-0857e69cc167")
        Me.uiTabVistaPanel.Panels.Add(Me.uiVista17Panel)
        Me.uiVista18Panel.Id = New System.Guid("e47630bc-2cd4-4cb5-946c-58669686b0fe")
        Me.uiTabVistaPanel.Panels.Add(Me.uiVista18Panel)
        Me.uiVista19Panel.Id = New System.Guid("5446e4ad-a8b4-4d8e-ae37-d003dd965d8d")
        Me.uiTabVistaPanel.Panels.Add(Me.uiVista19Panel)
        Me.uiVista20Panel.Id = New System.Guid("980cc4a4-f918-491f-bc1f-4168737f96e5")
        Me.uiTabVistaPanel.Panels.Add(Me.uiVista20Panel)
        Me.uiMainPanel.Panels.Add(Me.uiTabVistaPanel)
        Me.uiMessaggiPanel.Id = New System.Guid("18fbd0ca-aec5-4cec-a8f6-eba58dd27885")
        Me.uiMainPanel.Panels.Add(Me.uiMessaggiPanel)
        Me.uiSystemLogsPanel.Id = New System.Guid("30868315-8005-4ef1-8418-b1d94880d76b")
        Me.uiMainPanel.Panels.Add(Me.uiSystemLogsPanel)
        Me.UiPanelManager1.Panels.Add(Me.uiMainPanel)
        '
        'Design Time Panel Info:
        '
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("fc7b14d3-e8f9-4a61-9048-da4455eef2b1"), Janus.Windows.UI.Dock.PanelGroupStyle.Tab, Janus.Windows.UI.Dock.PanelDockStyle.Fill, True, New System.Drawing.Size(934, 378), True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("47977c95-2dc5-4fbe-9db1-b318c8bafc21"), New System.Guid("fc7b14d3-e8f9-4a61-9048-da4455eef2b1"), Janus.Windows.UI.Dock.PanelGroupStyle.OutlookNavigator, True, -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("f36c3330-f2ca-4133-b538-9fa30e3c7e68"), New System.Guid("47977c95-2dc5-4fbe-9db1-b318c8bafc21"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("dad0b097-178b-4f90-9c79-36cc196be84c"), New System.Guid("47977c95-2dc5-4fbe-9db1-b318c8bafc21"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("1f20d49b-de52-4582-a5ae-391aa0975b2c"), New System.Guid("47977c95-2dc5-4fbe-9db1-b318c8bafc21"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("de6204b1-d8ff-4e5b-8ed6-a0840bfa24eb"), New System.Guid("47977c95-2dc5-4fbe-9db1-b318c8bafc21"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("2541c5b6-d3fe-443d-8f29-3f6756c48473"), New System.Guid("47977c95-2dc5-4fbe-9db1-b318c8bafc21"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("091e58a2-d78f-4c04-9e6c-5a50262ed9ea"), New System.Guid("47977c95-2dc5-4fbe-9db1-b318c8bafc21"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("160e85dd-6dfa-4ac1-a797-0c4bbbfbb48a"), New System.Guid("47977c95-2dc5-4fbe-9db1-b318c8bafc21"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("b5a7f8b9-5002-49e4-a972-75f214e148e6"), New System.Guid("47977c95-2dc5-4fbe-9db1-b318c8bafc21"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("3cd50f63-3402-41e4-bcd1-b126ef91c7ff"), New System.Guid("47977c95-2dc5-4fbe-9db1-b318c8bafc21"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("4341c8d0-f548-4480-a1a0-452fd5c63ce2"), New System.Guid("47977c95-2dc5-4fbe-9db1-b318c8bafc21"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("78642935-0036-4016-90fd-58829689ed9d"), New System.Guid("47977c95-2dc5-4fbe-9db1-b318c8bafc21"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("3304f6cd-bb32-4e2c-9248-999613b26568"), New System.Guid("47977c95-2dc5-4fbe-9db1-b318c8bafc21"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("a9cc0da4-7be9-4591-b259-e9116c74fcfe"), New System.Guid("47977c95-2dc5-4fbe-9db1-b318c8bafc21"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("f084bbc6-a033-4dcf-a9c0-1bd4142884f1"), New System.Guid("47977c95-2dc5-4fbe-9db1-b318c8bafc21"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("74313575-f8d6-47a5-ab2f-9393d55f6973"), New System.Guid("47977c95-2dc5-4fbe-9db1-b318c8bafc21"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("e5fa7c50-7486-4472-a341-98651171b989"), New System.Guid("47977c95-2dc5-4fbe-9db1-b318c8bafc21"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("26883808-26f6-4159-9852-89da2e995db2"), New System.Guid("47977c95-2dc5-4fbe-9db1-b318c8bafc21"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("947cc7e4-6cda-4ec3-930b-0857e69cc167"), New System.Guid("47977c95-2dc5-4fbe-9db1-b318c8bafc21"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("e47630bc-2cd4-4cb5-946c-58669686b0fe"), New System.Guid("47977c95-2dc5-4fbe-9db1-b318c8bafc21"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("5446e4ad-a8b4-4d8e-ae37-d003dd965d8d"), New System.Guid("47977c95-2dc5-4fbe-9db1-b318c8bafc21"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("980cc4a4-f918-491f-bc1f-4168737f96e5"), New System.Guid("47977c95-2dc5-4fbe-9db1-b318c8bafc21"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("18fbd0ca-aec5-4cec-a8f6-eba58dd27885"), New System.Guid("fc7b14d3-e8f9-4a61-9048-da4455eef2b1"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("30868315-8005-4ef1-8418-b1d94880d76b"), New System.Guid("fc7b14d3-e8f9-4a61-9048-da4455eef2b1"), -1, True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("7f2000bc-7aaa-47a1-aa6c-576acbbee3e2"), Janus.Windows.UI.Dock.PanelGroupStyle.HorizontalTiles, True, New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("55d99ede-790a-4655-a395-9bcce834e070"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("dde49c9d-3dae-4e0a-817e-bfff355dc7f5"), Janus.Windows.UI.Dock.PanelGroupStyle.VerticalTiles, True, New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("d94c889a-0317-481a-8564-0c0d9a772b21"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("18fbd0ca-aec5-4cec-a8f6-eba58dd27885"), New System.Drawing.Point(44, 58), New System.Drawing.Size(200, 200), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("fc7b14d3-e8f9-4a61-9048-da4455eef2b1"), Janus.Windows.UI.Dock.PanelGroupStyle.Tab, True, New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("30868315-8005-4ef1-8418-b1d94880d76b"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("47977c95-2dc5-4fbe-9db1-b318c8bafc21"), Janus.Windows.UI.Dock.PanelGroupStyle.OutlookNavigator, True, New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("f36c3330-f2ca-4133-b538-9fa30e3c7e68"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("17eca300-1379-491b-87ea-2d8ecf2cc718"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("5527ba0f-d5c8-4a13-ad66-650e54cdc463"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("dad0b097-178b-4f90-9c79-36cc196be84c"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("1f20d49b-de52-4582-a5ae-391aa0975b2c"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("de6204b1-d8ff-4e5b-8ed6-a0840bfa24eb"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("2541c5b6-d3fe-443d-8f29-3f6756c48473"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("091e58a2-d78f-4c04-9e6c-5a50262ed9ea"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("160e85dd-6dfa-4ac1-a797-0c4bbbfbb48a"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("b5a7f8b9-5002-49e4-a972-75f214e148e6"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("3cd50f63-3402-41e4-bcd1-b126ef91c7ff"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("4341c8d0-f548-4480-a1a0-452fd5c63ce2"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("78642935-0036-4016-90fd-58829689ed9d"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("3304f6cd-bb32-4e2c-9248-999613b26568"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("a9cc0da4-7be9-4591-b259-e9116c74fcfe"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("f084bbc6-a033-4dcf-a9c0-1bd4142884f1"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("74313575-f8d6-47a5-ab2f-9393d55f6973"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("e5fa7c50-7486-4472-a341-98651171b989"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("26883808-26f6-4159-9852-89da2e995db2"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("947cc7e4-6cda-4ec3-930b-0857e69cc167"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("e47630bc-2cd4-4cb5-946c-58669686b0fe"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("5446e4ad-a8b4-4d8e-ae37-d003dd965d8d"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("980cc4a4-f918-491f-bc1f-4168737f96e5"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiMainPanel
        '
        Me.uiMainPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uiMainPanel.GroupStyle = Janus.Windows.UI.Dock.PanelGroupStyle.Tab
        Me.uiMainPanel.Location = New System.Drawing.Point(3, 121)
        Me.uiMainPanel.Name = "uiMainPanel"
        Me.uiMainPanel.SelectedPanel = Me.uiTabVistaPanel
        Me.uiMainPanel.Size = New System.Drawing.Size(934, 378)
        Me.uiMainPanel.TabIndex = 4
        Me.uiMainPanel.Text = "Panel 0"
        '
        'uiTabVistaPanel
        '
        Me.uiTabVistaPanel.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.Dark
        Me.uiTabVistaPanel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.uiTabVistaPanel.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.False
        Me.uiTabVistaPanel.GroupStyle = Janus.Windows.UI.Dock.PanelGroupStyle.OutlookNavigator
        Me.uiTabVistaPanel.Location = New System.Drawing.Point(0, 0)
        Me.uiTabVistaPanel.Name = "uiTabVistaPanel"
        Me.uiTabVistaPanel.SelectedPanel = Me.uiVista20Panel
        Me.uiTabVistaPanel.Size = New System.Drawing.Size(934, 359)
        Me.uiTabVistaPanel.TabAlignment = Janus.Windows.UI.Dock.TabAlignment.Top
        Me.uiTabVistaPanel.TabDisplay = Janus.Windows.UI.Dock.TabDisplayMode.ImageAndText
        Me.uiTabVistaPanel.TabIndex = 4
        Me.uiTabVistaPanel.Text = "Vista"
        '
        'uiVistaPanel
        '
        Me.uiVistaPanel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.uiVistaPanel.Closed = True
        Me.uiVistaPanel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.uiVistaPanel.InnerContainer = Me.uiVistaPanelContainer
        Me.uiVistaPanel.Location = New System.Drawing.Point(0, 0)
        Me.uiVistaPanel.Name = "uiVistaPanel"
        Me.uiVistaPanel.Size = New System.Drawing.Size(934, 343)
        Me.uiVistaPanel.TabIndex = 4
        Me.uiVistaPanel.TabStateStyles.FormatStyle.BackColor = System.Drawing.Color.Gray
        Me.uiVistaPanel.TabStateStyles.FormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.uiVistaPanel.TabStateStyles.FormatStyle.FontSize = 9.0!
        Me.uiVistaPanel.TabStateStyles.FormatStyle.ForeColor = System.Drawing.Color.Gray
        Me.uiVistaPanel.TabStateStyles.PressedFormatStyle.ForeColor = System.Drawing.Color.Blue
        Me.uiVistaPanel.TabStateStyles.SelectedFormatStyle.ForeColor = System.Drawing.Color.Blue
        Me.uiVistaPanel.Text = "Vista1"
        '
        'uiVistaPanelContainer
        '
        Me.uiVistaPanelContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiVistaPanelContainer.Name = "uiVistaPanelContainer"
        Me.uiVistaPanelContainer.Size = New System.Drawing.Size(934, 343)
        Me.uiVistaPanelContainer.TabIndex = 0
        '
        'uiVista1Panel
        '
        Me.uiVista1Panel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.uiVista1Panel.Closed = True
        Me.uiVista1Panel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.uiVista1Panel.InnerContainer = Me.uiVista1PanelContainer
        Me.uiVista1Panel.Location = New System.Drawing.Point(0, 0)
        Me.uiVista1Panel.Name = "uiVista1Panel"
        Me.uiVista1Panel.Size = New System.Drawing.Size(934, 343)
        Me.uiVista1Panel.TabIndex = 4
        Me.uiVista1Panel.TabStateStyles.FormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.uiVista1Panel.TabStateStyles.FormatStyle.FontSize = 9.0!
        Me.uiVista1Panel.TabStateStyles.FormatStyle.ForeColor = System.Drawing.Color.Gray
        Me.uiVista1Panel.TabStateStyles.PressedFormatStyle.ForeColor = System.Drawing.Color.Blue
        Me.uiVista1Panel.TabStateStyles.SelectedFormatStyle.ForeColor = System.Drawing.Color.Blue
        Me.uiVista1Panel.Text = "Vista2"
        '
        'uiVista1PanelContainer
        '
        Me.uiVista1PanelContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiVista1PanelContainer.Name = "uiVista1PanelContainer"
        Me.uiVista1PanelContainer.Size = New System.Drawing.Size(934, 343)
        Me.uiVista1PanelContainer.TabIndex = 0
        '
        'uiVista2Panel
        '
        Me.uiVista2Panel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.uiVista2Panel.Closed = True
        Me.uiVista2Panel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.uiVista2Panel.InnerContainer = Me.uiVista2PanelContainer
        Me.uiVista2Panel.Location = New System.Drawing.Point(0, 20)
        Me.uiVista2Panel.Name = "uiVista2Panel"
        Me.uiVista2Panel.Size = New System.Drawing.Size(786, 846)
        Me.uiVista2Panel.TabIndex = 4
        Me.uiVista2Panel.TabStateStyles.FormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.uiVista2Panel.TabStateStyles.FormatStyle.FontSize = 9.0!
        Me.uiVista2Panel.TabStateStyles.FormatStyle.ForeColor = System.Drawing.Color.Gray
        Me.uiVista2Panel.TabStateStyles.PressedFormatStyle.ForeColor = System.Drawing.Color.Blue
        Me.uiVista2Panel.TabStateStyles.SelectedFormatStyle.ForeColor = System.Drawing.Color.Blue
        Me.uiVista2Panel.Text = "Vista3"
        '
        'uiVista2PanelContainer
        '
        Me.uiVista2PanelContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiVista2PanelContainer.Name = "uiVista2PanelContainer"
        Me.uiVista2PanelContainer.Size = New System.Drawing.Size(786, 846)
        Me.uiVista2PanelContainer.TabIndex = 0
        '
        'uiVista3Panel
        '
        Me.uiVista3Panel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.uiVista3Panel.Closed = True
        Me.uiVista3Panel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.uiVista3Panel.InnerContainer = Me.uiVista3PanelContainer
        Me.uiVista3Panel.Location = New System.Drawing.Point(0, 19)
        Me.uiVista3Panel.Name = "uiVista3Panel"
        Me.uiVista3Panel.Size = New System.Drawing.Size(786, 847)
        Me.uiVista3Panel.TabIndex = 4
        Me.uiVista3Panel.TabStateStyles.FormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.uiVista3Panel.TabStateStyles.FormatStyle.FontSize = 9.0!
        Me.uiVista3Panel.TabStateStyles.FormatStyle.ForeColor = System.Drawing.Color.Gray
        Me.uiVista3Panel.TabStateStyles.PressedFormatStyle.ForeColor = System.Drawing.Color.Blue
        Me.uiVista3Panel.TabStateStyles.SelectedFormatStyle.ForeColor = System.Drawing.Color.Blue
        '
        'uiVista3PanelContainer
        '
        Me.uiVista3PanelContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiVista3PanelContainer.Name = "uiVista3PanelContainer"
        Me.uiVista3PanelContainer.Size = New System.Drawing.Size(786, 847)
        Me.uiVista3PanelContainer.TabIndex = 0
        '
        'uiVista4Panel
        '
        Me.uiVista4Panel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.uiVista4Panel.Closed = True
        Me.uiVista4Panel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.uiVista4Panel.InnerContainer = Me.uiVista4PanelContainer
        Me.uiVista4Panel.Location = New System.Drawing.Point(0, 19)
        Me.uiVista4Panel.Name = "uiVista4Panel"
        Me.uiVista4Panel.Size = New System.Drawing.Size(786, 847)
        Me.uiVista4Panel.TabIndex = 4
        Me.uiVista4Panel.TabStateStyles.FormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.uiVista4Panel.TabStateStyles.FormatStyle.FontSize = 9.0!
        Me.uiVista4Panel.TabStateStyles.FormatStyle.ForeColor = System.Drawing.Color.Gray
        Me.uiVista4Panel.TabStateStyles.PressedFormatStyle.ForeColor = System.Drawing.Color.Blue
        Me.uiVista4Panel.TabStateStyles.SelectedFormatStyle.ForeColor = System.Drawing.Color.Blue
        '
        'uiVista4PanelContainer
        '
        Me.uiVista4PanelContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiVista4PanelContainer.Name = "uiVista4PanelContainer"
        Me.uiVista4PanelContainer.Size = New System.Drawing.Size(786, 847)
        Me.uiVista4PanelContainer.TabIndex = 0
        '
        'uiVista5Panel
        '
        Me.uiVista5Panel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.uiVista5Panel.Closed = True
        Me.uiVista5Panel.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.uiVista5Panel.InnerContainer = Me.uiVista5PanelContainer
        Me.uiVista5Panel.Location = New System.Drawing.Point(0, 19)
        Me.uiVista5Panel.Name = "uiVista5Panel"
        Me.uiVista5Panel.Size = New System.Drawing.Size(786, 847)
        Me.uiVista5Panel.TabIndex = 4
        Me.uiVista5Panel.TabStateStyles.FormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.uiVista5Panel.TabStateStyles.FormatStyle.FontSize = 9.0!
        Me.uiVista5Panel.TabStateStyles.FormatStyle.ForeColor = System.Drawing.Color.Gray
        Me.uiVista5Panel.TabStateStyles.PressedFormatStyle.ForeColor = System.Drawing.Color.Blue
        Me.uiVista5Panel.TabStateStyles.SelectedFormatStyle.ForeColor = System.Drawing.Color.Blue
        '
        'uiVista5PanelContainer
        '
        Me.uiVista5PanelContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiVista5PanelContainer.Name = "uiVista5PanelContainer"
        Me.uiVista5PanelContainer.Size = New System.Drawing.Size(786, 847)
        Me.uiVista5PanelContainer.TabIndex = 0
        '
        'uiVista6Panel
        '
        Me.uiVista6Panel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.uiVista6Panel.Closed = True
        Me.uiVista6Panel.InnerContainer = Me.uiVista6PanelContainer
        Me.uiVista6Panel.Location = New System.Drawing.Point(0, 20)
        Me.uiVista6Panel.Name = "uiVista6Panel"
        Me.uiVista6Panel.Size = New System.Drawing.Size(786, 285)
        Me.uiVista6Panel.TabIndex = 4
        '
        'uiVista6PanelContainer
        '
        Me.uiVista6PanelContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiVista6PanelContainer.Name = "uiVista6PanelContainer"
        Me.uiVista6PanelContainer.Size = New System.Drawing.Size(786, 285)
        Me.uiVista6PanelContainer.TabIndex = 0
        '
        'uiVista7Panel
        '
        Me.uiVista7Panel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.uiVista7Panel.Closed = True
        Me.uiVista7Panel.InnerContainer = Me.uiVista7PanelContainer
        Me.uiVista7Panel.Location = New System.Drawing.Point(0, 20)
        Me.uiVista7Panel.Name = "uiVista7Panel"
        Me.uiVista7Panel.Size = New System.Drawing.Size(786, 285)
        Me.uiVista7Panel.TabIndex = 4
        '
        'uiVista7PanelContainer
        '
        Me.uiVista7PanelContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiVista7PanelContainer.Name = "uiVista7PanelContainer"
        Me.uiVista7PanelContainer.Size = New System.Drawing.Size(786, 285)
        Me.uiVista7PanelContainer.TabIndex = 0
        '
        'uiVista8Panel
        '
        Me.uiVista8Panel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.uiVista8Panel.Closed = True
        Me.uiVista8Panel.InnerContainer = Me.uiVista8PanelContainer
        Me.uiVista8Panel.Location = New System.Drawing.Point(0, 20)
        Me.uiVista8Panel.Name = "uiVista8Panel"
        Me.uiVista8Panel.Size = New System.Drawing.Size(786, 285)
        Me.uiVista8Panel.TabIndex = 4
        '
        'uiVista8PanelContainer
        '
        Me.uiVista8PanelContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiVista8PanelContainer.Name = "uiVista8PanelContainer"
        Me.uiVista8PanelContainer.Size = New System.Drawing.Size(786, 285)
        Me.uiVista8PanelContainer.TabIndex = 0
        '
        'uiVista9Panel
        '
        Me.uiVista9Panel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.uiVista9Panel.Closed = True
        Me.uiVista9Panel.InnerContainer = Me.uiVista9PanelContainer
        Me.uiVista9Panel.Location = New System.Drawing.Point(0, 0)
        Me.uiVista9Panel.Name = "uiVista9Panel"
        Me.uiVista9Panel.Size = New System.Drawing.Size(934, 343)
        Me.uiVista9Panel.TabIndex = 4
        '
        'uiVista9PanelContainer
        '
        Me.uiVista9PanelContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiVista9PanelContainer.Name = "uiVista9PanelContainer"
        Me.uiVista9PanelContainer.Size = New System.Drawing.Size(934, 343)
        Me.uiVista9PanelContainer.TabIndex = 0
        '
        'uiVista10Panel
        '
        Me.uiVista10Panel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.uiVista10Panel.Closed = True
        Me.uiVista10Panel.InnerContainer = Me.uiVista10PanelContainer
        Me.uiVista10Panel.Location = New System.Drawing.Point(0, 0)
        Me.uiVista10Panel.Name = "uiVista10Panel"
        Me.uiVista10Panel.Size = New System.Drawing.Size(934, 343)
        Me.uiVista10Panel.TabIndex = 4
        '
        'uiVista10PanelContainer
        '
        Me.uiVista10PanelContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiVista10PanelContainer.Name = "uiVista10PanelContainer"
        Me.uiVista10PanelContainer.Size = New System.Drawing.Size(934, 343)
        Me.uiVista10PanelContainer.TabIndex = 0
        '
        'uiVista11Panel
        '
        Me.uiVista11Panel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.uiVista11Panel.Closed = True
        Me.uiVista11Panel.InnerContainer = Me.uiVista11PanelContainer
        Me.uiVista11Panel.Location = New System.Drawing.Point(0, 0)
        Me.uiVista11Panel.Name = "uiVista11Panel"
        Me.uiVista11Panel.Size = New System.Drawing.Size(934, 343)
        Me.uiVista11Panel.TabIndex = 4
        '
        'uiVista11PanelContainer
        '
        Me.uiVista11PanelContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiVista11PanelContainer.Name = "uiVista11PanelContainer"
        Me.uiVista11PanelContainer.Size = New System.Drawing.Size(934, 343)
        Me.uiVista11PanelContainer.TabIndex = 0
        '
        'uiVista12Panel
        '
        Me.uiVista12Panel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.uiVista12Panel.Closed = True
        Me.uiVista12Panel.InnerContainer = Me.uiVista12PanelContainer
        Me.uiVista12Panel.Location = New System.Drawing.Point(0, 0)
        Me.uiVista12Panel.Name = "uiVista12Panel"
        Me.uiVista12Panel.Size = New System.Drawing.Size(934, 343)
        Me.uiVista12Panel.TabIndex = 4
        '
        'uiVista12PanelContainer
        '
        Me.uiVista12PanelContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiVista12PanelContainer.Name = "uiVista12PanelContainer"
        Me.uiVista12PanelContainer.Size = New System.Drawing.Size(934, 343)
        Me.uiVista12PanelContainer.TabIndex = 0
        '
        'uiVista13Panel
        '
        Me.uiVista13Panel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.uiVista13Panel.Closed = True
        Me.uiVista13Panel.InnerContainer = Me.uiVista13PanelContainer
        Me.uiVista13Panel.Location = New System.Drawing.Point(0, 0)
        Me.uiVista13Panel.Name = "uiVista13Panel"
        Me.uiVista13Panel.Size = New System.Drawing.Size(934, 343)
        Me.uiVista13Panel.TabIndex = 4
        '
        'uiVista13PanelContainer
        '
        Me.uiVista13PanelContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiVista13PanelContainer.Name = "uiVista13PanelContainer"
        Me.uiVista13PanelContainer.Size = New System.Drawing.Size(934, 343)
        Me.uiVista13PanelContainer.TabIndex = 0
        '
        'uiVista14Panel
        '
        Me.uiVista14Panel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.uiVista14Panel.Closed = True
        Me.uiVista14Panel.InnerContainer = Me.uiVista14PanelContainer
        Me.uiVista14Panel.Location = New System.Drawing.Point(0, 0)
        Me.uiVista14Panel.Name = "uiVista14Panel"
        Me.uiVista14Panel.Size = New System.Drawing.Size(934, 343)
        Me.uiVista14Panel.TabIndex = 4
        '
        'uiVista14PanelContainer
        '
        Me.uiVista14PanelContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiVista14PanelContainer.Name = "uiVista14PanelContainer"
        Me.uiVista14PanelContainer.Size = New System.Drawing.Size(934, 343)
        Me.uiVista14PanelContainer.TabIndex = 0
        '
        'uiVista15Panel
        '
        Me.uiVista15Panel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.uiVista15Panel.Closed = True
        Me.uiVista15Panel.InnerContainer = Me.uiVista15PanelContainer
        Me.uiVista15Panel.Location = New System.Drawing.Point(0, 0)
        Me.uiVista15Panel.Name = "uiVista15Panel"
        Me.uiVista15Panel.Size = New System.Drawing.Size(934, 343)
        Me.uiVista15Panel.TabIndex = 4
        '
        'uiVista15PanelContainer
        '
        Me.uiVista15PanelContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiVista15PanelContainer.Name = "uiVista15PanelContainer"
        Me.uiVista15PanelContainer.Size = New System.Drawing.Size(934, 343)
        Me.uiVista15PanelContainer.TabIndex = 0
        '
        'uiVista16Panel
        '
        Me.uiVista16Panel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.uiVista16Panel.Closed = True
        Me.uiVista16Panel.InnerContainer = Me.uiVista16PanelContainer
        Me.uiVista16Panel.Location = New System.Drawing.Point(0, 0)
        Me.uiVista16Panel.Name = "uiVista16Panel"
        Me.uiVista16Panel.Size = New System.Drawing.Size(934, 343)
        Me.uiVista16Panel.TabIndex = 4
        '
        'uiVista16PanelContainer
        '
        Me.uiVista16PanelContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiVista16PanelContainer.Name = "uiVista16PanelContainer"
        Me.uiVista16PanelContainer.Size = New System.Drawing.Size(934, 343)
        Me.uiVista16PanelContainer.TabIndex = 0
        '
        'uiVista17Panel
        '
        Me.uiVista17Panel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.uiVista17Panel.Closed = True
        Me.uiVista17Panel.InnerContainer = Me.uiVista17PanelContainer
        Me.uiVista17Panel.Location = New System.Drawing.Point(0, 0)
        Me.uiVista17Panel.Name = "uiVista17Panel"
        Me.uiVista17Panel.Size = New System.Drawing.Size(934, 343)
        Me.uiVista17Panel.TabIndex = 4
        '
        'uiVista17PanelContainer
        '
        Me.uiVista17PanelContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiVista17PanelContainer.Name = "uiVista17PanelContainer"
        Me.uiVista17PanelContainer.Size = New System.Drawing.Size(934, 343)
        Me.uiVista17PanelContainer.TabIndex = 0
        '
        'uiVista18Panel
        '
        Me.uiVista18Panel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.uiVista18Panel.Closed = True
        Me.uiVista18Panel.InnerContainer = Me.uiVista18PanelContainer
        Me.uiVista18Panel.Location = New System.Drawing.Point(0, 0)
        Me.uiVista18Panel.Name = "uiVista18Panel"
        Me.uiVista18Panel.Size = New System.Drawing.Size(934, 343)
        Me.uiVista18Panel.TabIndex = 4
        '
        'uiVista18PanelContainer
        '
        Me.uiVista18PanelContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiVista18PanelContainer.Name = "uiVista18PanelContainer"
        Me.uiVista18PanelContainer.Size = New System.Drawing.Size(934, 343)
        Me.uiVista18PanelContainer.TabIndex = 0
        '
        'uiVista19Panel
        '
        Me.uiVista19Panel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.uiVista19Panel.Closed = True
        Me.uiVista19Panel.InnerContainer = Me.uiVista19PanelContainer
        Me.uiVista19Panel.Location = New System.Drawing.Point(0, 0)
        Me.uiVista19Panel.Name = "uiVista19Panel"
        Me.uiVista19Panel.Size = New System.Drawing.Size(934, 343)
        Me.uiVista19Panel.TabIndex = 4
        '
        'uiVista19PanelContainer
        '
        Me.uiVista19PanelContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiVista19PanelContainer.Name = "uiVista19PanelContainer"
        Me.uiVista19PanelContainer.Size = New System.Drawing.Size(934, 343)
        Me.uiVista19PanelContainer.TabIndex = 0
        '
        'uiVista20Panel
        '
        Me.uiVista20Panel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.uiVista20Panel.Closed = True
        Me.uiVista20Panel.InnerContainer = Me.uiVista20PanelContainer
        Me.uiVista20Panel.Location = New System.Drawing.Point(0, 0)
        Me.uiVista20Panel.Name = "uiVista20Panel"
        Me.uiVista20Panel.Size = New System.Drawing.Size(934, 343)
        Me.uiVista20Panel.TabIndex = 4
        '
        'uiVista20PanelContainer
        '
        Me.uiVista20PanelContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiVista20PanelContainer.Name = "uiVista20PanelContainer"
        Me.uiVista20PanelContainer.Size = New System.Drawing.Size(934, 343)
        Me.uiVista20PanelContainer.TabIndex = 0
        '
        'uiMessaggiPanel
        '
        Me.uiMessaggiPanel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.uiMessaggiPanel.FloatingLocation = New System.Drawing.Point(44, 58)
        Me.uiMessaggiPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uiMessaggiPanel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.uiMessaggiPanel.InnerContainer = Me.uiMessaggiPanelContainer
        Me.uiMessaggiPanel.Location = New System.Drawing.Point(0, 0)
        Me.uiMessaggiPanel.Name = "uiMessaggiPanel"
        Me.uiMessaggiPanel.Size = New System.Drawing.Size(934, 359)
        Me.uiMessaggiPanel.TabIndex = 4
        Me.uiMessaggiPanel.Text = "Messaggi"
        '
        'uiMessaggiPanelContainer
        '
        Me.uiMessaggiPanelContainer.Controls.Add(Me.btnControllaLogSelezionato)
        Me.uiMessaggiPanelContainer.Controls.Add(Me.btnControllaLogVisibili)
        Me.uiMessaggiPanelContainer.Controls.Add(Me.GridEXLog)
        Me.uiMessaggiPanelContainer.Location = New System.Drawing.Point(1, 32)
        Me.uiMessaggiPanelContainer.Name = "uiMessaggiPanelContainer"
        Me.uiMessaggiPanelContainer.Size = New System.Drawing.Size(932, 327)
        Me.uiMessaggiPanelContainer.TabIndex = 0
        '
        'btnControllaLogSelezionato
        '
        Me.btnControllaLogSelezionato.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnControllaLogSelezionato.Image = My.Resources.Resources.bottone_ok_24
        Me.btnControllaLogSelezionato.Location = New System.Drawing.Point(619, 301)
        Me.btnControllaLogSelezionato.Name = "btnControllaLogSelezionato"
        Me.btnControllaLogSelezionato.Size = New System.Drawing.Size(152, 23)
        Me.btnControllaLogSelezionato.TabIndex = 2
        Me.btnControllaLogSelezionato.Text = "Cancella Selezione - F11"
        Me.btnControllaLogSelezionato.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        Me.btnControllaLogSelezionato.VisualStyleManager = Me.VisualStyleManager1
        '
        'btnControllaLogVisibili
        '
        Me.btnControllaLogVisibili.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnControllaLogVisibili.Image = My.Resources.Resources.bottone_ok_24
        Me.btnControllaLogVisibili.Location = New System.Drawing.Point(775, 301)
        Me.btnControllaLogVisibili.Name = "btnControllaLogVisibili"
        Me.btnControllaLogVisibili.Size = New System.Drawing.Size(152, 23)
        Me.btnControllaLogVisibili.TabIndex = 1
        Me.btnControllaLogVisibili.Text = "Cancella Visualizzati - F12"
        Me.btnControllaLogVisibili.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        Me.btnControllaLogVisibili.VisualStyleManager = Me.VisualStyleManager1
        '
        'GridEXLog
        '
        Me.GridEXLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridEXLog.ColumnAutoResize = True
        GridEXLog_DesignTimeLayout.LayoutString = resources.GetString("GridEXLog_DesignTimeLayout.LayoutString")
        Me.GridEXLog.DesignTimeLayout = GridEXLog_DesignTimeLayout
        Me.GridEXLog.GroupByBoxVisible = False
        Me.GridEXLog.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.GridEXLog.Location = New System.Drawing.Point(0, 0)
        Me.GridEXLog.Name = "GridEXLog"
        Me.GridEXLog.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
        Me.GridEXLog.Size = New System.Drawing.Size(932, 295)
        Me.GridEXLog.TabIndex = 0
        Me.GridEXLog.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        Me.GridEXLog.VisualStyleManager = Me.VisualStyleManager1
        '
        'uiSystemLogsPanel
        '
        Me.uiSystemLogsPanel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.uiSystemLogsPanel.InnerContainer = Me.uiSystemLogPanelContainer
        Me.uiSystemLogsPanel.Location = New System.Drawing.Point(0, 0)
        Me.uiSystemLogsPanel.Name = "uiSystemLogsPanel"
        Me.uiSystemLogsPanel.Size = New System.Drawing.Size(934, 359)
        Me.uiSystemLogsPanel.TabIndex = 4
        Me.uiSystemLogsPanel.Text = "Log Sistema"
        '
        'uiSystemLogPanelContainer
        '
        Me.uiSystemLogPanelContainer.Controls.Add(Me.GridEXSystemLog)
        Me.uiSystemLogPanelContainer.Location = New System.Drawing.Point(1, 32)
        Me.uiSystemLogPanelContainer.Name = "uiSystemLogPanelContainer"
        Me.uiSystemLogPanelContainer.Size = New System.Drawing.Size(932, 327)
        Me.uiSystemLogPanelContainer.TabIndex = 0
        '
        'GridEXSystemLog
        '
        Me.GridEXSystemLog.ColumnAutoResize = True
        GridEXSystemLog_DesignTimeLayout.LayoutString = resources.GetString("GridEXSystemLog_DesignTimeLayout.LayoutString")
        Me.GridEXSystemLog.DesignTimeLayout = GridEXSystemLog_DesignTimeLayout
        Me.GridEXSystemLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridEXSystemLog.GroupByBoxVisible = False
        Me.GridEXSystemLog.Location = New System.Drawing.Point(0, 0)
        Me.GridEXSystemLog.Name = "GridEXSystemLog"
        Me.GridEXSystemLog.Size = New System.Drawing.Size(932, 327)
        Me.GridEXSystemLog.TabIndex = 1
        Me.GridEXSystemLog.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        Me.GridEXSystemLog.VisualStyleManager = Me.VisualStyleManager1
        '
        'uiVistePanel
        '
        Me.uiVistePanel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.False
        Me.uiVistePanel.Location = New System.Drawing.Point(0, 0)
        Me.uiVistePanel.Name = "uiVistePanel"
        Me.uiVistePanel.Size = New System.Drawing.Size(782, 423)
        Me.uiVistePanel.TabIndex = 4
        Me.uiVistePanel.Text = "Viste"
        '
        'uiLogPanel
        '
        Me.uiLogPanel.InnerContainer = Me.uiLogPanelContainer
        Me.uiLogPanel.Location = New System.Drawing.Point(0, 408)
        Me.uiLogPanel.Name = "uiLogPanel"
        Me.uiLogPanel.Size = New System.Drawing.Size(533, 84)
        Me.uiLogPanel.TabIndex = 4
        Me.uiLogPanel.Text = "Log"
        '
        'uiLogPanelContainer
        '
        Me.uiLogPanelContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiLogPanelContainer.Name = "uiLogPanelContainer"
        Me.uiLogPanelContainer.Size = New System.Drawing.Size(533, 84)
        Me.uiLogPanelContainer.TabIndex = 0
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'MainStatusBar
        '
        Me.MainStatusBar.Controls.Add(Me.PBAvanzamento1)
        Me.MainStatusBar.Controls.Add(Me.PBMemoria)
        Me.MainStatusBar.ImageSize = New System.Drawing.Size(16, 16)
        Me.MainStatusBar.LeftPanelCommands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.CCCUtente})
        Me.MainStatusBar.Location = New System.Drawing.Point(0, 502)
        Me.MainStatusBar.Name = "MainStatusBar"
        Me.MainStatusBar.Office2007CustomColor = System.Drawing.Color.Empty
        Me.MainStatusBar.RightPanelCommands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.CCCAvanzamento, Me.CCCAvanzamento1, Me.CCCMemoria, Me.CCCTask, Me.CCCData, Me.btnRichAssistenza})
        Me.MainStatusBar.ShowToolTips = False
        Me.MainStatusBar.Size = New System.Drawing.Size(940, 33)
        Me.MainStatusBar.SuperTipComponent.AutoPopDelay = 2000
        Me.MainStatusBar.SuperTipComponent.ImageList = Nothing
        Me.MainStatusBar.TabIndex = 6
        Me.MainStatusBar.Text = "RibbonStatusBar1"
        Me.MainStatusBar.UseCompatibleTextRendering = False
        '
        'PBAvanzamento1
        '
        Me.PBAvanzamento1.Location = New System.Drawing.Point(232, 9)
        Me.PBAvanzamento1.Name = "PBAvanzamento1"
        Me.PBAvanzamento1.ShowPercentage = True
        Me.PBAvanzamento1.Size = New System.Drawing.Size(150, 17)
        Me.PBAvanzamento1.TabIndex = 8
        Me.PBAvanzamento1.VisualStyleManager = Me.VisualStyleManager1
        '
        'PBMemoria
        '
        Me.PBMemoria.Location = New System.Drawing.Point(438, 8)
        Me.PBMemoria.Name = "PBMemoria"
        Me.PBMemoria.ShowPercentage = True
        Me.PBMemoria.Size = New System.Drawing.Size(150, 19)
        Me.PBMemoria.TabIndex = 7
        Me.PBMemoria.VisualStyleManager = Me.VisualStyleManager1
        '
        'CCCUtente
        '
        Me.CCCUtente.AllowAddToQuickAccessBar = False
        Me.CCCUtente.Image = CType(resources.GetObject("CCCUtente.Image"), System.Drawing.Image)
        Me.CCCUtente.Key = "Utente"
        Me.CCCUtente.LargeImage = CType(resources.GetObject("CCCUtente.LargeImage"), System.Drawing.Image)
        Me.CCCUtente.Name = "CCCUtente"
        Me.CCCUtente.SuperTipSettings.ImageListProvider = Me.CCCUtente
        Me.CCCUtente.Text = "Utente"
        '
        'CCCAvanzamento
        '
        Me.CCCAvanzamento.Control = Me.PBAvanzamento
        Me.CCCAvanzamento.ControlWidth = 150
        Me.CCCAvanzamento.Key = "Avanzamento"
        Me.CCCAvanzamento.Name = "CCCAvanzamento"
        Me.CCCAvanzamento.SuperTipSettings.ImageListProvider = Me.CCCAvanzamento
        Me.CCCAvanzamento.Text = "Avanzamento:"
        '
        'PBAvanzamento
        '
        Me.PBAvanzamento.Location = New System.Drawing.Point(94, 9)
        Me.PBAvanzamento.Name = "PBAvanzamento"
        Me.PBAvanzamento.ShowPercentage = True
        Me.PBAvanzamento.Size = New System.Drawing.Size(150, 17)
        Me.PBAvanzamento.TabIndex = 7
        Me.PBAvanzamento.VisualStyleManager = Me.VisualStyleManager1
        '
        'CCCAvanzamento1
        '
        Me.CCCAvanzamento1.Control = Me.PBAvanzamento1
        Me.CCCAvanzamento1.ControlWidth = 150
        Me.CCCAvanzamento1.Key = "ContainerControlCommand1"
        Me.CCCAvanzamento1.Name = "CCCAvanzamento1"
        Me.CCCAvanzamento1.SuperTipSettings.ImageListProvider = Me.CCCAvanzamento1
        Me.CCCAvanzamento1.Text = " Totale: "
        '
        'CCCMemoria
        '
        Me.CCCMemoria.Control = Me.PBMemoria
        Me.CCCMemoria.ControlWidth = 150
        Me.CCCMemoria.Key = "Memoria"
        Me.CCCMemoria.Name = "CCCMemoria"
        Me.CCCMemoria.SuperTipSettings.HeaderImage = CType(resources.GetObject("CCCMemoria.SuperTipSettings.HeaderImage"), System.Drawing.Image)
        Me.CCCMemoria.SuperTipSettings.HeaderText = "Info memoria utilizzata"
        Me.CCCMemoria.SuperTipSettings.ImageListProvider = Me.CCCMemoria
        Me.CCCMemoria.Text = "Memoria:"
        '
        'CCCTask
        '
        Me.CCCTask.Key = "Task"
        Me.CCCTask.Name = "CCCTask"
        Me.CCCTask.SuperTipSettings.ImageListProvider = Me.CCCTask
        Me.CCCTask.Text = "Task ( 0 / 0 )"
        '
        'CCCData
        '
        Me.CCCData.Key = "Data"
        Me.CCCData.Name = "CCCData"
        Me.CCCData.SuperTipSettings.ImageListProvider = Me.CCCData
        Me.CCCData.Text = ""
        '
        'btnRichAssistenza
        '
        Me.btnRichAssistenza.Icon = CType(resources.GetObject("btnRichAssistenza.Icon"), System.Drawing.Icon)
        Me.btnRichAssistenza.Key = "btnRichAssistenza"
        Me.btnRichAssistenza.Name = "btnRichAssistenza"
        Me.btnRichAssistenza.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.btnRichAssistenza.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.btnRichAssistenza.SuperTipSettings.ImageListProvider = Me.btnRichAssistenza
        Me.btnRichAssistenza.Text = "Richiesta di Assistenza"
        '
        'Ribbon1
        '
        Me.Ribbon1.BuiltInTextsData = resources.GetString("Ribbon1.BuiltInTextsData")
        Me.Ribbon1.ControlBoxDoubleClickAction = Janus.Windows.Ribbon.ControlBoxDoubleClickAction.Minimize
        Me.Ribbon1.ControlBoxMenu.BottomCommands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.ButtonCommand5, Me.ButtonCommand4})
        Me.Ribbon1.ControlBoxMenu.LeftCommands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.DropDownCommand1, Me.DropDownCommand2, Me.Strumenti})
        Me.Ribbon1.ControlBoxMenu.SuperTipSettings.ImageListProvider = Me.Ribbon1.ControlBoxMenu
        Me.Ribbon1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Ribbon1.EnableGlassEffect = False
        Me.Ribbon1.ImageList = Me.ImageList1
        Me.Ribbon1.ItemRows = 1
        Me.Ribbon1.LargeImageSize = New System.Drawing.Size(24, 24)
        Me.Ribbon1.Location = New System.Drawing.Point(0, 0)
        Me.Ribbon1.Name = "Ribbon1"
        Me.Ribbon1.ShowCustomizeButton = False
        Me.Ribbon1.ShowQuickCustomizeMenu = False
        Me.Ribbon1.Size = New System.Drawing.Size(940, 118)
        Me.Ribbon1.SmallImageSize = New System.Drawing.Size(24, 24)
        Me.Ribbon1.SuperTipComponent.AutoPopDelay = 2000
        Me.Ribbon1.SuperTipComponent.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ribbon1.SuperTipComponent.ImageList = Me.ImageList1
        Me.Ribbon1.TabIndex = 7
        Me.Ribbon1.TabMinWidth = 50
        Me.Ribbon1.Tabs.AddRange(New Janus.Windows.Ribbon.RibbonTab() {Me.RTOrdini, Me.RTPackinglist, Me.RTScontrini, Me.RTTrasferimenti, Me.RTMagazzino, Me.RTFatture, Me.RTAnagrafica, Me.RTStampe, Me.RTImportExport})
        '
        'ButtonCommand5
        '
        Me.ButtonCommand5.AllowAddToQuickAccessBar = False
        Me.ButtonCommand5.ImageKey = "Esci-24.png"
        Me.ButtonCommand5.Key = "Esci"
        Me.ButtonCommand5.Name = "ButtonCommand5"
        Me.ButtonCommand5.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Large
        Me.ButtonCommand5.SuperTipSettings.ImageListProvider = Me.ButtonCommand5
        Me.ButtonCommand5.Text = "Esci"
        '
        'ButtonCommand4
        '
        Me.ButtonCommand4.AllowAddToQuickAccessBar = False
        Me.ButtonCommand4.ImageKey = "info_24.png"
        Me.ButtonCommand4.Key = "Informazioni"
        Me.ButtonCommand4.KeyTip = "Informazioni"
        Me.ButtonCommand4.Name = "ButtonCommand4"
        Me.ButtonCommand4.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Large
        Me.ButtonCommand4.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.ButtonCommand4.SuperTipSettings.ImageListProvider = Me.ButtonCommand4
        Me.ButtonCommand4.Text = "Informazioni"
        '
        'DropDownCommand1
        '
        Me.DropDownCommand1.AllowAddToQuickAccessBar = False
        Me.DropDownCommand1.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.BCBarraDiStato, Me.BCBarraDiMemoria})
        Me.DropDownCommand1.CommandsSizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Large
        Me.DropDownCommand1.ImageKey = "view_24.png"
        Me.DropDownCommand1.Key = "DDOpzioni"
        Me.DropDownCommand1.Name = "DropDownCommand1"
        Me.DropDownCommand1.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Large
        Me.DropDownCommand1.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.DropDownCommand1.SuperTipSettings.ImageListProvider = Me.DropDownCommand1
        Me.DropDownCommand1.Text = "Opzioni Visualizzazione"
        '
        'BCBarraDiStato
        '
        Me.BCBarraDiStato.Checked = True
        Me.BCBarraDiStato.CheckOnClick = True
        Me.BCBarraDiStato.Description = "Permette di visualizzare o nascondere la barra di stato nella parte bassa dell'a" & _
            "pplicazione"
        Me.BCBarraDiStato.ImageKey = "memorymonitor_24.png"
        Me.BCBarraDiStato.Key = "BarraDiStato"
        Me.BCBarraDiStato.Name = "BCBarraDiStato"
        Me.BCBarraDiStato.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Large
        Me.BCBarraDiStato.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.BCBarraDiStato.SuperTipSettings.ImageListProvider = Me.BCBarraDiStato
        Me.BCBarraDiStato.Text = "Barra di stato"
        '
        'BCBarraDiMemoria
        '
        Me.BCBarraDiMemoria.Checked = True
        Me.BCBarraDiMemoria.CheckOnClick = True
        Me.BCBarraDiMemoria.Description = "Permette di visualizzare o nascondere la barra di memoria nella parte bassa dell" & _
            "'applicazione"
        Me.BCBarraDiMemoria.ImageKey = "memorymonitor_24.png"
        Me.BCBarraDiMemoria.Key = "BarraDiMemoria"
        Me.BCBarraDiMemoria.Name = "BCBarraDiMemoria"
        Me.BCBarraDiMemoria.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Large
        Me.BCBarraDiMemoria.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.BCBarraDiMemoria.SuperTipSettings.ImageListProvider = Me.BCBarraDiMemoria
        Me.BCBarraDiMemoria.Text = "Barra di memoria"
        '
        'DropDownCommand2
        '
        Me.DropDownCommand2.AllowAddToQuickAccessBar = False
        Me.DropDownCommand2.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.ButtonCommand3, Me.ButtonCommand18, Me.btnAbilitamodalitaRT})
        Me.DropDownCommand2.CommandsSizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Large
        Me.DropDownCommand2.ImageKey = "ControlPanel-24.png"
        Me.DropDownCommand2.Key = "DDImpostazioni"
        Me.DropDownCommand2.Name = "DropDownCommand2"
        Me.DropDownCommand2.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Large
        Me.DropDownCommand2.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.DropDownCommand2.SuperTipSettings.ImageListProvider = Me.DropDownCommand2
        Me.DropDownCommand2.Text = "Impostazioni"
        '
        'ButtonCommand3
        '
        Me.ButtonCommand3.Description = "Permette di scegliere le impostazioni generali dell'applicazione"
        Me.ButtonCommand3.ImageKey = "ControlPanel-24.png"
        Me.ButtonCommand3.Key = "Impostazioni"
        Me.ButtonCommand3.Name = "ButtonCommand3"
        Me.ButtonCommand3.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Large
        Me.ButtonCommand3.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.ButtonCommand3.SuperTipSettings.ImageListProvider = Me.ButtonCommand3
        Me.ButtonCommand3.Text = "Impostazioni Generali"
        '
        'ButtonCommand18
        '
        Me.ButtonCommand18.ImageKey = "search_24.png"
        Me.ButtonCommand18.Key = "FiltriStampe"
        Me.ButtonCommand18.Name = "ButtonCommand18"
        Me.ButtonCommand18.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Large
        Me.ButtonCommand18.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.ButtonCommand18.SuperTipSettings.ImageListProvider = Me.ButtonCommand18
        Me.ButtonCommand18.Text = "Filtri Stampe"
        '
        'btnAbilitamodalitaRT
        '
        Me.btnAbilitamodalitaRT.ImageKey = "Cash_24.png"
        Me.btnAbilitamodalitaRT.Key = "ModalitaRT"
        Me.btnAbilitamodalitaRT.Name = "btnAbilitamodalitaRT"
        Me.btnAbilitamodalitaRT.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Large
        Me.btnAbilitamodalitaRT.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.btnAbilitamodalitaRT.SuperTipSettings.ImageListProvider = Me.btnAbilitamodalitaRT
        Me.btnAbilitamodalitaRT.Text = "Abilita Modalità RT"
        '
        'Strumenti
        '
        Me.Strumenti.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.btnBackUp, Me.btnForzaInvioTotaleScontrini, Me.btnSincronizzaTutto, Me.btnRicalcolaGiacenze, Me.btnAggiornamenti, Me.ButtonCommand1, Me.btnAggiornaWeb, Me.btnAbilitaSconti, Me.btnRegistraSw, Me.btnCaricaScontriniCsv})
        Me.Strumenti.ImageKey = "conf_24.png"
        Me.Strumenti.Key = "Strumenti"
        Me.Strumenti.Name = "Strumenti"
        Me.Strumenti.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Large
        Me.Strumenti.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.Strumenti.SuperTipSettings.ImageListProvider = Me.Strumenti
        Me.Strumenti.Text = "Strumenti"
        '
        'btnBackUp
        '
        Me.btnBackUp.ImageKey = "Backup_24.png"
        Me.btnBackUp.Key = "Backup"
        Me.btnBackUp.Name = "btnBackUp"
        Me.btnBackUp.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Large
        Me.btnBackUp.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.btnBackUp.SuperTipSettings.ImageListProvider = Me.btnBackUp
        Me.btnBackUp.Text = "Esegue una copia di sicurezza dei dati"
        '
        'btnForzaInvioTotaleScontrini
        '
        Me.btnForzaInvioTotaleScontrini.ImageKey = "sync_24.png"
        Me.btnForzaInvioTotaleScontrini.Key = "ForzaInvioTotaleScontrini"
        Me.btnForzaInvioTotaleScontrini.Name = "btnForzaInvioTotaleScontrini"
        Me.btnForzaInvioTotaleScontrini.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Large
        Me.btnForzaInvioTotaleScontrini.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.btnForzaInvioTotaleScontrini.SuperTipSettings.ImageListProvider = Me.btnForzaInvioTotaleScontrini
        Me.btnForzaInvioTotaleScontrini.Text = "Forza il reinvio completo degli scontrini verso il server"
        '
        'btnSincronizzaTutto
        '
        Me.btnSincronizzaTutto.CheckOnClick = True
        Me.btnSincronizzaTutto.ImageKey = "sync_out_24.png"
        Me.btnSincronizzaTutto.Key = "SincronizzaTutto"
        Me.btnSincronizzaTutto.Name = "btnSincronizzaTutto"
        Me.btnSincronizzaTutto.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Large
        Me.btnSincronizzaTutto.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.btnSincronizzaTutto.SuperTipSettings.ImageListProvider = Me.btnSincronizzaTutto
        Me.btnSincronizzaTutto.Text = "Forza invio al client tutti i dati da sincronizzare"
        '
        'btnRicalcolaGiacenze
        '
        Me.btnRicalcolaGiacenze.ImageKey = "Magazzino_24.png"
        Me.btnRicalcolaGiacenze.Key = "RicalcolaGiacenze"
        Me.btnRicalcolaGiacenze.Name = "btnRicalcolaGiacenze"
        Me.btnRicalcolaGiacenze.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Large
        Me.btnRicalcolaGiacenze.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.btnRicalcolaGiacenze.SuperTipSettings.ImageListProvider = Me.btnRicalcolaGiacenze
        Me.btnRicalcolaGiacenze.Text = "Ricalcola le Giacenze"
        '
        'btnAggiornamenti
        '
        Me.btnAggiornamenti.Description = "Permette di verificare ed installare eventuali aggiornamenti del software"
        Me.btnAggiornamenti.ImageKey = "Update_24.png"
        Me.btnAggiornamenti.Key = "Aggiornamenti"
        Me.btnAggiornamenti.Name = "btnAggiornamenti"
        Me.btnAggiornamenti.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Large
        Me.btnAggiornamenti.SuperTipSettings.ImageListProvider = Me.btnAggiornamenti
        Me.btnAggiornamenti.Text = "Aggiornamenti"
        '
        'ButtonCommand1
        '
        Me.ButtonCommand1.ImageKey = "PackingList_24.png"
        Me.ButtonCommand1.Key = "StoricizzazioneDati"
        Me.ButtonCommand1.Name = "ButtonCommand1"
        Me.ButtonCommand1.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Large
        Me.ButtonCommand1.SuperTipSettings.ImageListProvider = Me.ButtonCommand1
        Me.ButtonCommand1.Text = "Storicizzazione dati"
        '
        'btnAggiornaWeb
        '
        Me.btnAggiornaWeb.ImageKey = "cache_24.png"
        Me.btnAggiornaWeb.Key = "btnAggiornaWeb"
        Me.btnAggiornaWeb.Name = "btnAggiornaWeb"
        Me.btnAggiornaWeb.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Large
        Me.btnAggiornaWeb.SuperTipSettings.ImageListProvider = Me.btnAggiornaWeb
        Me.btnAggiornaWeb.Text = "Aggiorna Dati WEB"
        '
        'btnAbilitaSconti
        '
        Me.btnAbilitaSconti.ImageKey = "Lock_24.png"
        Me.btnAbilitaSconti.Key = "btnAbilitaSconti"
        Me.btnAbilitaSconti.Name = "btnAbilitaSconti"
        Me.btnAbilitaSconti.SuperTipSettings.ImageListProvider = Me.btnAbilitaSconti
        Me.btnAbilitaSconti.Text = "Abilita Sconti"
        Me.btnAbilitaSconti.Visible = False
        '
        'btnRegistraSw
        '
        Me.btnRegistraSw.ImageKey = "Bolla_24.png"
        Me.btnRegistraSw.Key = "btnRegistraSw"
        Me.btnRegistraSw.Name = "btnRegistraSw"
        Me.btnRegistraSw.SuperTipSettings.ImageListProvider = Me.btnRegistraSw
        Me.btnRegistraSw.Text = "Registra DorvoRio"
        Me.btnRegistraSw.Visible = False
        '
        'btnCaricaScontriniCsv
        '
        Me.btnCaricaScontriniCsv.ImageKey = "Cash_24.png"
        Me.btnCaricaScontriniCsv.Key = "DropDownCommand3"
        Me.btnCaricaScontriniCsv.Name = "btnCaricaScontriniCsv"
        Me.btnCaricaScontriniCsv.SuperTipSettings.ImageListProvider = Me.btnCaricaScontriniCsv
        Me.btnCaricaScontriniCsv.Text = "Carica scontrini da file"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Anagrafica_24.png")
        Me.ImageList1.Images.SetKeyName(1, "Articoli_24.png")
        Me.ImageList1.Images.SetKeyName(2, "Bolla_24.png")
        Me.ImageList1.Images.SetKeyName(3, "Backup_24.png")
        Me.ImageList1.Images.SetKeyName(4, "cache_24.png")
        Me.ImageList1.Images.SetKeyName(5, "Carica_24.png")
        Me.ImageList1.Images.SetKeyName(6, "Cash_24.png")
        Me.ImageList1.Images.SetKeyName(7, "conf_24.png")
        Me.ImageList1.Images.SetKeyName(8, "config_24.png")
        Me.ImageList1.Images.SetKeyName(9, "ControlPanel-24.png")
        Me.ImageList1.Images.SetKeyName(10, "Esci-24.png")
        Me.ImageList1.Images.SetKeyName(11, "fattura_24.png")
        Me.ImageList1.Images.SetKeyName(12, "forfe_24.png")
        Me.ImageList1.Images.SetKeyName(13, "gruccia_24.png")
        Me.ImageList1.Images.SetKeyName(14, "info_24.png")
        Me.ImageList1.Images.SetKeyName(15, "Lock_24.png")
        Me.ImageList1.Images.SetKeyName(16, "Magazzino_24.png")
        Me.ImageList1.Images.SetKeyName(17, "memorymonitor_24.png")
        Me.ImageList1.Images.SetKeyName(18, "Negozio_24.png")
        Me.ImageList1.Images.SetKeyName(19, "Nuova_Bolla_24.png")
        Me.ImageList1.Images.SetKeyName(20, "Nuovo_Scontrino_24.png")
        Me.ImageList1.Images.SetKeyName(21, "Operatore_24.png")
        Me.ImageList1.Images.SetKeyName(22, "Ordine_24.png")
        Me.ImageList1.Images.SetKeyName(23, "PackingList_24.png")
        Me.ImageList1.Images.SetKeyName(24, "search_24.png")
        Me.ImageList1.Images.SetKeyName(25, "stampa_24.png")
        Me.ImageList1.Images.SetKeyName(26, "Storico_24.png")
        Me.ImageList1.Images.SetKeyName(27, "sync_24.png")
        Me.ImageList1.Images.SetKeyName(28, "sync_in_24.png")
        Me.ImageList1.Images.SetKeyName(29, "sync_out_24.png")
        Me.ImageList1.Images.SetKeyName(30, "Update_24.png")
        Me.ImageList1.Images.SetKeyName(31, "users_24.png")
        Me.ImageList1.Images.SetKeyName(32, "Viaggio_24.png")
        Me.ImageList1.Images.SetKeyName(33, "view_24.png")
        Me.ImageList1.Images.SetKeyName(34, "xls_24.png")
        Me.ImageList1.Images.SetKeyName(35, "credit-cards.png")
        Me.ImageList1.Images.SetKeyName(36, "Revenue_24x24.png")
        '
        'RTOrdini
        '
        Me.RTOrdini.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.GROrdini})
        Me.RTOrdini.ImageKey = "Ordine_24.png"
        Me.RTOrdini.Key = "Ordini"
        Me.RTOrdini.KeyTip = "O"
        Me.RTOrdini.Name = "RTOrdini"
        Me.RTOrdini.Text = "Ordini"
        '
        'GROrdini
        '
        Me.GROrdini.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.ImportaORD, Me.StoricoORD, Me.CreaORD, Me.btnPreferenzeOrdini})
        Me.GROrdini.DialogButtonSuperTipSettings.ImageListProvider = Me.GROrdini
        Me.GROrdini.ImageKey = ""
        Me.GROrdini.Key = "RibbonGroup3"
        Me.GROrdini.Name = "GROrdini"
        Me.GROrdini.SuperTipSettings.ImageListProvider = Me.GROrdini
        '
        'ImportaORD
        '
        Me.ImportaORD.ImageKey = "Carica_24.png"
        Me.ImportaORD.Key = "ImportaORD"
        Me.ImportaORD.KeyTip = "C"
        Me.ImportaORD.Name = "ImportaORD"
        Me.ImportaORD.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.ImportaORD.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.ImportaORD.SuperTipSettings.ImageListProvider = Me.ImportaORD
        Me.ImportaORD.Text = "Carica"
        '
        'StoricoORD
        '
        Me.StoricoORD.ImageKey = "Storico_24.png"
        Me.StoricoORD.Key = "StoricoORD"
        Me.StoricoORD.KeyTip = "S"
        Me.StoricoORD.Name = "StoricoORD"
        Me.StoricoORD.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.StoricoORD.SuperTipSettings.ImageListProvider = Me.StoricoORD
        Me.StoricoORD.Text = "Storico"
        '
        'CreaORD
        '
        Me.CreaORD.ImageKey = "Magazzino_24.png"
        Me.CreaORD.Key = "CreaORD"
        Me.CreaORD.Name = "CreaORD"
        Me.CreaORD.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.CreaORD.SuperTipSettings.ImageListProvider = Me.CreaORD
        Me.CreaORD.Text = "Crea"
        '
        'btnPreferenzeOrdini
        '
        Me.btnPreferenzeOrdini.ImageKey = "config_24.png"
        Me.btnPreferenzeOrdini.Key = "PreferenzeORD"
        Me.btnPreferenzeOrdini.KeyTip = "p"
        Me.btnPreferenzeOrdini.Name = "btnPreferenzeOrdini"
        Me.btnPreferenzeOrdini.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.btnPreferenzeOrdini.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.btnPreferenzeOrdini.SuperTipSettings.ImageListProvider = Me.btnPreferenzeOrdini
        Me.btnPreferenzeOrdini.Text = "Preferenze"
        '
        'RTPackinglist
        '
        Me.RTPackinglist.AllowMerge = False
        Me.RTPackinglist.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.GRPackinglist})
        Me.RTPackinglist.ImageKey = "PackingList_24.png"
        Me.RTPackinglist.Key = "PackingList"
        Me.RTPackinglist.KeyTip = "P"
        Me.RTPackinglist.Name = "RTPackinglist"
        Me.RTPackinglist.Text = "PackingList"
        '
        'GRPackinglist
        '
        Me.GRPackinglist.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.MostraPL, Me.ImportaPL, Me.StoricoPL, Me.ScontaPL, Me.CreaPL, Me.btnPreferenzePL})
        Me.GRPackinglist.DialogButtonSuperTipSettings.ImageListProvider = Me.GRPackinglist
        Me.GRPackinglist.ImageKey = ""
        Me.GRPackinglist.Key = "Operazioni"
        Me.GRPackinglist.Name = "GRPackinglist"
        Me.GRPackinglist.SuperTipSettings.ImageListProvider = Me.GRPackinglist
        '
        'MostraPL
        '
        Me.MostraPL.ImageKey = "search_24.png"
        Me.MostraPL.Key = "MostraPL"
        Me.MostraPL.Name = "MostraPL"
        Me.MostraPL.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.MostraPL.SuperTipSettings.ImageListProvider = Me.MostraPL
        Me.MostraPL.Text = "Visualizza"
        '
        'ImportaPL
        '
        Me.ImportaPL.ImageKey = "Carica_24.png"
        Me.ImportaPL.Key = "ImportaPL"
        Me.ImportaPL.KeyTip = "C"
        Me.ImportaPL.Name = "ImportaPL"
        Me.ImportaPL.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.ImportaPL.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.ImportaPL.SuperTipSettings.ImageListProvider = Me.ImportaPL
        Me.ImportaPL.Text = "Carica"
        '
        'StoricoPL
        '
        Me.StoricoPL.ImageKey = "Storico_24.png"
        Me.StoricoPL.Key = "StoricoPL"
        Me.StoricoPL.KeyTip = "S"
        Me.StoricoPL.Name = "StoricoPL"
        Me.StoricoPL.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.StoricoPL.SuperTipSettings.ImageListProvider = Me.StoricoPL
        Me.StoricoPL.Text = "Storico"
        '
        'ScontaPL
        '
        Me.ScontaPL.ImageKey = "forfe_24.png"
        Me.ScontaPL.Key = "ScontaPL"
        Me.ScontaPL.KeyTip = "S"
        Me.ScontaPL.Name = "ScontaPL"
        Me.ScontaPL.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.ScontaPL.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.ScontaPL.SuperTipSettings.ImageListProvider = Me.ScontaPL
        Me.ScontaPL.Text = "Sconta"
        '
        'CreaPL
        '
        Me.CreaPL.ImageKey = "Magazzino_24.png"
        Me.CreaPL.Key = "CreaPL"
        Me.CreaPL.KeyTip = "N"
        Me.CreaPL.Name = "CreaPL"
        Me.CreaPL.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.CreaPL.SuperTipSettings.ImageListProvider = Me.CreaPL
        Me.CreaPL.Text = "Crea"
        '
        'btnPreferenzePL
        '
        Me.btnPreferenzePL.ImageKey = "config_24.png"
        Me.btnPreferenzePL.Key = "PreferenzePL"
        Me.btnPreferenzePL.KeyTip = "P"
        Me.btnPreferenzePL.Name = "btnPreferenzePL"
        Me.btnPreferenzePL.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.btnPreferenzePL.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.btnPreferenzePL.SuperTipSettings.ImageListProvider = Me.btnPreferenzePL
        Me.btnPreferenzePL.Text = "Preferenze"
        '
        'RTScontrini
        '
        Me.RTScontrini.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.GRScontrini})
        Me.RTScontrini.ImageKey = "Cash_24.png"
        Me.RTScontrini.Key = "Scontrini"
        Me.RTScontrini.KeyTip = "S"
        Me.RTScontrini.Name = "RTScontrini"
        Me.RTScontrini.Text = "Scontrini"
        '
        'GRScontrini
        '
        Me.GRScontrini.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.NuovoSC, Me.CaricaSC, Me.btnStoricoTirelle, Me.PreferenzeSC, Me.giacenzaWEB})
        Me.GRScontrini.DialogButtonSuperTipSettings.ImageListProvider = Me.GRScontrini
        Me.GRScontrini.ImageKey = ""
        Me.GRScontrini.Key = "RibbonGroup4"
        Me.GRScontrini.Name = "GRScontrini"
        Me.GRScontrini.SuperTipSettings.ImageListProvider = Me.GRScontrini
        '
        'NuovoSC
        '
        Me.NuovoSC.ImageKey = "Nuovo_Scontrino_24.png"
        Me.NuovoSC.Key = "NuovoSC"
        Me.NuovoSC.KeyTip = "N"
        Me.NuovoSC.Name = "NuovoSC"
        Me.NuovoSC.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.NuovoSC.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.NuovoSC.SuperTipSettings.ImageListProvider = Me.NuovoSC
        Me.NuovoSC.Text = "Nuovo"
        '
        'CaricaSC
        '
        Me.CaricaSC.ImageKey = "Storico_24.png"
        Me.CaricaSC.Key = "CaricaSC"
        Me.CaricaSC.KeyTip = "S"
        Me.CaricaSC.Name = "CaricaSC"
        Me.CaricaSC.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.CaricaSC.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.CaricaSC.SuperTipSettings.ImageListProvider = Me.CaricaSC
        Me.CaricaSC.Text = "Storico"
        '
        'btnStoricoTirelle
        '
        Me.btnStoricoTirelle.ImageKey = "Storico_24.png"
        Me.btnStoricoTirelle.Key = "StoricoTirelle"
        Me.btnStoricoTirelle.KeyTip = "T"
        Me.btnStoricoTirelle.Name = "btnStoricoTirelle"
        Me.btnStoricoTirelle.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.btnStoricoTirelle.SuperTipSettings.ImageListProvider = Me.btnStoricoTirelle
        Me.btnStoricoTirelle.Text = "Storico Tirelle"
        '
        'PreferenzeSC
        '
        Me.PreferenzeSC.ImageKey = "config_24.png"
        Me.PreferenzeSC.Key = "PreferenzeSC"
        Me.PreferenzeSC.KeyTip = "P"
        Me.PreferenzeSC.Name = "PreferenzeSC"
        Me.PreferenzeSC.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.PreferenzeSC.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.PreferenzeSC.SuperTipSettings.ImageListProvider = Me.PreferenzeSC
        Me.PreferenzeSC.Text = "Preferenze"
        '
        'giacenzaWEB
        '
        Me.giacenzaWEB.ImageKey = "cache_24.png"
        Me.giacenzaWEB.Key = "giacenzaWEB"
        Me.giacenzaWEB.KeyTip = "G"
        Me.giacenzaWEB.Name = "giacenzaWEB"
        Me.giacenzaWEB.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.giacenzaWEB.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.giacenzaWEB.SuperTipSettings.ImageListProvider = Me.giacenzaWEB
        Me.giacenzaWEB.Text = "Giacenza Web"
        '
        'RTTrasferimenti
        '
        Me.RTTrasferimenti.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.GRTrasferimenti})
        Me.RTTrasferimenti.ImageKey = "Bolla_24.png"
        Me.RTTrasferimenti.Key = "Trasferimenti"
        Me.RTTrasferimenti.KeyTip = "B"
        Me.RTTrasferimenti.Name = "RTTrasferimenti"
        Me.RTTrasferimenti.Text = "Bolle"
        '
        'GRTrasferimenti
        '
        Me.GRTrasferimenti.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.NuovoTR, Me.CaricaTR, Me.RaggruppaTR, Me.PreferenzeTR, Me.DefinizioniTR, Me.EsportaTR})
        Me.GRTrasferimenti.DialogButtonSuperTipSettings.ImageListProvider = Me.GRTrasferimenti
        Me.GRTrasferimenti.ImageKey = ""
        Me.GRTrasferimenti.Key = "RibbonGroup5"
        Me.GRTrasferimenti.Name = "GRTrasferimenti"
        Me.GRTrasferimenti.SuperTipSettings.ImageListProvider = Me.GRTrasferimenti
        '
        'NuovoTR
        '
        Me.NuovoTR.ImageKey = "Nuova_Bolla_24.png"
        Me.NuovoTR.Key = "NuovoTR"
        Me.NuovoTR.KeyTip = "N"
        Me.NuovoTR.Name = "NuovoTR"
        Me.NuovoTR.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.NuovoTR.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.NuovoTR.SuperTipSettings.ImageListProvider = Me.NuovoTR
        Me.NuovoTR.Text = "Nuovo"
        '
        'CaricaTR
        '
        Me.CaricaTR.ImageKey = "Storico_24.png"
        Me.CaricaTR.Key = "CaricaTR"
        Me.CaricaTR.KeyTip = "S"
        Me.CaricaTR.Name = "CaricaTR"
        Me.CaricaTR.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.CaricaTR.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.CaricaTR.SuperTipSettings.ImageListProvider = Me.CaricaTR
        Me.CaricaTR.Text = "Storico"
        '
        'RaggruppaTR
        '
        Me.RaggruppaTR.ImageKey = "Raggruppa_32.png"
        Me.RaggruppaTR.Key = "AssegnaBL"
        Me.RaggruppaTR.KeyTip = "R"
        Me.RaggruppaTR.Name = "RaggruppaTR"
        Me.RaggruppaTR.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.RaggruppaTR.SuperTipSettings.ImageListProvider = Me.RaggruppaTR
        Me.RaggruppaTR.Text = "Raggruppa"
        Me.RaggruppaTR.Visible = False
        '
        'PreferenzeTR
        '
        Me.PreferenzeTR.ImageKey = "config_24.png"
        Me.PreferenzeTR.Key = "PreferenzeTR"
        Me.PreferenzeTR.KeyTip = "P"
        Me.PreferenzeTR.Name = "PreferenzeTR"
        Me.PreferenzeTR.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.PreferenzeTR.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.PreferenzeTR.SuperTipSettings.ImageListProvider = Me.PreferenzeTR
        Me.PreferenzeTR.Text = "Preferenze"
        '
        'DefinizioniTR
        '
        Me.DefinizioniTR.ImageKey = "conf_24.png"
        Me.DefinizioniTR.Key = "DefinizioniTR"
        Me.DefinizioniTR.KeyTip = "D"
        Me.DefinizioniTR.Name = "DefinizioniTR"
        Me.DefinizioniTR.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.DefinizioniTR.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.DefinizioniTR.SuperTipSettings.ImageListProvider = Me.DefinizioniTR
        Me.DefinizioniTR.Text = "Definizioni"
        '
        'EsportaTR
        '
        Me.EsportaTR.ImageKey = "PackingList_24.png"
        Me.EsportaTR.Key = "EsportaTR"
        Me.EsportaTR.Name = "EsportaTR"
        Me.EsportaTR.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.EsportaTR.SuperTipSettings.ImageListProvider = Me.EsportaTR
        Me.EsportaTR.Text = "Esporta in PL"
        '
        'RTMagazzino
        '
        Me.RTMagazzino.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.GRMagazzino})
        Me.RTMagazzino.ImageKey = "Negozio_24.png"
        Me.RTMagazzino.Key = "Magazzino"
        Me.RTMagazzino.KeyTip = "M"
        Me.RTMagazzino.Name = "RTMagazzino"
        Me.RTMagazzino.Text = "Magazzino"
        '
        'GRMagazzino
        '
        Me.GRMagazzino.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.SituazioneMG, Me.RettificheMG, Me.StoricoRettifiche, Me.CmdInventario, Me.cmdScortaMinima})
        Me.GRMagazzino.DialogButtonSuperTipSettings.ImageListProvider = Me.GRMagazzino
        Me.GRMagazzino.ImageKey = ""
        Me.GRMagazzino.Key = "GRMagazzino"
        Me.GRMagazzino.Name = "GRMagazzino"
        Me.GRMagazzino.SuperTipSettings.ImageListProvider = Me.GRMagazzino
        '
        'SituazioneMG
        '
        Me.SituazioneMG.ImageKey = "Magazzino_24.png"
        Me.SituazioneMG.Key = "SituazioneMG"
        Me.SituazioneMG.KeyTip = "G"
        Me.SituazioneMG.Name = "SituazioneMG"
        Me.SituazioneMG.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.SituazioneMG.SuperTipSettings.ImageListProvider = Me.SituazioneMG
        Me.SituazioneMG.Text = "Giacenze"
        '
        'RettificheMG
        '
        Me.RettificheMG.ImageKey = "Nuova_Bolla_24.png"
        Me.RettificheMG.Key = "btnCreaMoma"
        Me.RettificheMG.KeyTip = "R"
        Me.RettificheMG.Name = "RettificheMG"
        Me.RettificheMG.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.RettificheMG.SuperTipSettings.ImageListProvider = Me.RettificheMG
        Me.RettificheMG.Text = "Rettifiche"
        '
        'StoricoRettifiche
        '
        Me.StoricoRettifiche.ImageKey = "Storico_24.png"
        Me.StoricoRettifiche.Key = "btnVisualizzaMoMa"
        Me.StoricoRettifiche.Name = "StoricoRettifiche"
        Me.StoricoRettifiche.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.StoricoRettifiche.SuperTipSettings.ImageListProvider = Me.StoricoRettifiche
        Me.StoricoRettifiche.Text = "Storico"
        '
        'CmdInventario
        '
        Me.CmdInventario.ImageKey = "PackingList_24.png"
        Me.CmdInventario.Key = "btnInventario"
        Me.CmdInventario.Name = "CmdInventario"
        Me.CmdInventario.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.CmdInventario.SuperTipSettings.ImageListProvider = Me.CmdInventario
        Me.CmdInventario.Text = "Inventario"
        '
        'cmdScortaMinima
        '
        Me.cmdScortaMinima.ImageKey = "Articoli_24.png"
        Me.cmdScortaMinima.Key = "btnScortaMinima"
        Me.cmdScortaMinima.Name = "cmdScortaMinima"
        Me.cmdScortaMinima.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.cmdScortaMinima.SuperTipSettings.ImageListProvider = Me.cmdScortaMinima
        Me.cmdScortaMinima.Text = "Scorta Minima"
        '
        'RTFatture
        '
        Me.RTFatture.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.GRFatture})
        Me.RTFatture.ImageKey = "fattura_24.png"
        Me.RTFatture.Key = "Fatture"
        Me.RTFatture.KeyTip = "F"
        Me.RTFatture.Name = "RTFatture"
        Me.RTFatture.Text = "Fatture"
        '
        'GRFatture
        '
        Me.GRFatture.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.btnFatture, Me.SeparatorCommand1, Me.btnStoricoFatture, Me.btnPreferenzaFAT, Me.btnContatoriFatture})
        Me.GRFatture.DialogButtonSuperTipSettings.ImageListProvider = Me.GRFatture
        Me.GRFatture.ImageKey = ""
        Me.GRFatture.Key = "GRFatture"
        Me.GRFatture.Name = "GRFatture"
        Me.GRFatture.SuperTipSettings.ImageListProvider = Me.GRFatture
        '
        'btnFatture
        '
        Me.btnFatture.Image = CType(resources.GetObject("btnFatture.Image"), System.Drawing.Image)
        Me.btnFatture.Key = "btnFatture"
        Me.btnFatture.KeyTip = "N"
        Me.btnFatture.Name = "btnFatture"
        Me.btnFatture.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.btnFatture.SuperTipSettings.ImageListProvider = Me.btnFatture
        Me.btnFatture.Text = "Fattura"
        Me.btnFatture.Visible = False
        '
        'SeparatorCommand1
        '
        Me.SeparatorCommand1.Key = "SeparatorCommand1"
        Me.SeparatorCommand1.Name = "SeparatorCommand1"
        Me.SeparatorCommand1.Visible = False
        '
        'btnStoricoFatture
        '
        Me.btnStoricoFatture.ImageKey = "Storico_24.png"
        Me.btnStoricoFatture.Key = "btnStoricoFatture"
        Me.btnStoricoFatture.KeyTip = "S"
        Me.btnStoricoFatture.Name = "btnStoricoFatture"
        Me.btnStoricoFatture.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.btnStoricoFatture.SuperTipSettings.ImageListProvider = Me.btnStoricoFatture
        Me.btnStoricoFatture.Text = "Storico"
        '
        'btnPreferenzaFAT
        '
        Me.btnPreferenzaFAT.ImageKey = "config_24.png"
        Me.btnPreferenzaFAT.Key = "btnPreferenzaFAT"
        Me.btnPreferenzaFAT.Name = "btnPreferenzaFAT"
        Me.btnPreferenzaFAT.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.btnPreferenzaFAT.SuperTipSettings.ImageListProvider = Me.btnPreferenzaFAT
        Me.btnPreferenzaFAT.Text = "Preferenze"
        '
        'btnContatoriFatture
        '
        Me.btnContatoriFatture.ImageKey = "conf_24.png"
        Me.btnContatoriFatture.Key = "btnContatoreFatture"
        Me.btnContatoriFatture.Name = "btnContatoriFatture"
        Me.btnContatoriFatture.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.btnContatoriFatture.SuperTipSettings.ImageListProvider = Me.btnContatoriFatture
        Me.btnContatoriFatture.Text = "Contatori"
        '
        'RTAnagrafica
        '
        Me.RTAnagrafica.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.GRAnagrafica})
        Me.RTAnagrafica.ImageKey = "Anagrafica_24.png"
        Me.RTAnagrafica.Key = "Anagrafica"
        Me.RTAnagrafica.KeyTip = "A"
        Me.RTAnagrafica.Name = "RTAnagrafica"
        Me.RTAnagrafica.Text = "Anagrafiche"
        '
        'GRAnagrafica
        '
        Me.GRAnagrafica.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.Utenti, Me.Fornitori, Me.Clienti, Me.Negozi, Me.Articoli, Me.Sconti, Me.GruppiTaglie, Me.Fidelity, Me.Listini, Me.PromoArticoli})
        Me.GRAnagrafica.DialogButtonSuperTipSettings.ImageListProvider = Me.GRAnagrafica
        Me.GRAnagrafica.ImageKey = ""
        Me.GRAnagrafica.Key = "GRAnagrafica"
        Me.GRAnagrafica.Name = "GRAnagrafica"
        Me.GRAnagrafica.SuperTipSettings.ImageListProvider = Me.GRAnagrafica
        '
        'Utenti
        '
        Me.Utenti.ImageKey = "users_24.png"
        Me.Utenti.Key = "AnagraficaUtenti"
        Me.Utenti.KeyTip = "U"
        Me.Utenti.Name = "Utenti"
        Me.Utenti.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.Utenti.SuperTipSettings.ImageListProvider = Me.Utenti
        Me.Utenti.Text = "Utenti"
        '
        'Fornitori
        '
        Me.Fornitori.ImageKey = "Viaggio_24.png"
        Me.Fornitori.Key = "AnagraficaFornitori"
        Me.Fornitori.KeyTip = "F"
        Me.Fornitori.Name = "Fornitori"
        Me.Fornitori.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.Fornitori.SuperTipSettings.ImageListProvider = Me.Fornitori
        Me.Fornitori.Text = "Fornitori"
        '
        'Clienti
        '
        Me.Clienti.ImageKey = "Operatore_24.png"
        Me.Clienti.Key = "AnagraficaClienti"
        Me.Clienti.KeyTip = "C"
        Me.Clienti.Name = "Clienti"
        Me.Clienti.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.Clienti.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.Clienti.SuperTipSettings.ImageListProvider = Me.Clienti
        Me.Clienti.Text = "Clienti"
        '
        'Negozi
        '
        Me.Negozi.ImageKey = "Negozio_24.png"
        Me.Negozi.Key = "AnagraficaNegozi"
        Me.Negozi.KeyTip = "N"
        Me.Negozi.Name = "Negozi"
        Me.Negozi.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.Negozi.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.Negozi.SuperTipSettings.ImageListProvider = Me.Negozi
        Me.Negozi.Text = "Negozi"
        '
        'Articoli
        '
        Me.Articoli.ImageKey = "Articoli_24.png"
        Me.Articoli.Key = "AnagraficaArticoli"
        Me.Articoli.KeyTip = "A"
        Me.Articoli.Name = "Articoli"
        Me.Articoli.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.Articoli.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.Articoli.SuperTipSettings.ImageListProvider = Me.Articoli
        Me.Articoli.Text = "Articoli"
        '
        'Sconti
        '
        Me.Sconti.ImageKey = "forfe_24.png"
        Me.Sconti.Key = "Sconti"
        Me.Sconti.KeyTip = "S"
        Me.Sconti.Name = "Sconti"
        Me.Sconti.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.Sconti.SuperTipSettings.ImageListProvider = Me.Sconti
        Me.Sconti.Text = "Sconti"
        '
        'GruppiTaglie
        '
        Me.GruppiTaglie.ImageKey = "gruccia_24.png"
        Me.GruppiTaglie.Key = "GruppiTaglie"
        Me.GruppiTaglie.Name = "GruppiTaglie"
        Me.GruppiTaglie.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.GruppiTaglie.SuperTipSettings.ImageListProvider = Me.GruppiTaglie
        Me.GruppiTaglie.Text = "Gruppi Taglie"
        '
        'Fidelity
        '
        Me.Fidelity.ImageKey = "credit-cards.png"
        Me.Fidelity.Key = "Fidelity"
        Me.Fidelity.Name = "Fidelity"
        Me.Fidelity.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.Fidelity.SuperTipSettings.ImageListProvider = Me.Fidelity
        Me.Fidelity.Text = "Fidelity"
        '
        'Listini
        '
        Me.Listini.Key = "Listini"
        Me.Listini.Name = "Listini"
        Me.Listini.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.Listini.SuperTipSettings.ImageListProvider = Me.Listini
        Me.Listini.Text = "listini"
        Me.Listini.Visible = False
        '
        'PromoArticoli
        '
        Me.PromoArticoli.ImageKey = "Revenue_24x24.png"
        Me.PromoArticoli.Key = "PromoArticoli"
        Me.PromoArticoli.Name = "PromoArticoli"
        Me.PromoArticoli.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.PromoArticoli.SuperTipSettings.ImageListProvider = Me.PromoArticoli
        Me.PromoArticoli.Text = "promo articoli"
        '
        'RTStampe
        '
        Me.RTStampe.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.GRStampe})
        Me.RTStampe.ImageKey = "stampa_24.png"
        Me.RTStampe.Key = "Stampe"
        Me.RTStampe.KeyTip = "T"
        Me.RTStampe.Name = "RTStampe"
        Me.RTStampe.Text = "Stampe"
        '
        'GRStampe
        '
        Me.GRStampe.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rptStampaOrdini, Me.rptStampaPackingList, Me.rptStampaScontrini, Me.rptStampaBolleNegozi, Me.rptStampaMagazzino, Me.rptStampaStatistiche, Me.rptStampaAnagrafiche, Me.btnStampaAnalisi})
        Me.GRStampe.DialogButtonSuperTipSettings.ImageListProvider = Me.GRStampe
        Me.GRStampe.ImageKey = ""
        Me.GRStampe.Key = "GRStampe"
        Me.GRStampe.Name = "GRStampe"
        Me.GRStampe.SuperTipSettings.ImageListProvider = Me.GRStampe
        '
        'rptStampaOrdini
        '
        Me.rptStampaOrdini.Description = "(stampa lo storico degli ordini caricati, suddivisi per documento)"
        Me.rptStampaOrdini.ImageKey = "stampa_24.png"
        Me.rptStampaOrdini.Key = "rptStampaOrdini"
        Me.rptStampaOrdini.KeyTip = "O"
        Me.rptStampaOrdini.Name = "rptStampaOrdini"
        Me.rptStampaOrdini.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.rptStampaOrdini.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.rptStampaOrdini.SuperTipSettings.ImageListProvider = Me.rptStampaOrdini
        Me.rptStampaOrdini.SuperTipSettings.Text = "stampa gli Ordini caricati, raggruppati per data e n. ordine"
        Me.rptStampaOrdini.Text = "Ordini"
        '
        'rptStampaPackingList
        '
        Me.rptStampaPackingList.ImageKey = "stampa_24.png"
        Me.rptStampaPackingList.Key = "rptStampaPackingList"
        Me.rptStampaPackingList.KeyTip = "P"
        Me.rptStampaPackingList.Name = "rptStampaPackingList"
        Me.rptStampaPackingList.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.rptStampaPackingList.SuperTipSettings.ImageListProvider = Me.rptStampaPackingList
        Me.rptStampaPackingList.SuperTipSettings.Text = "stampa le PackingList caricate, raggruppate per data, n.bolla e n.viaggio"
        Me.rptStampaPackingList.Text = "PackingList"
        '
        'rptStampaScontrini
        '
        Me.rptStampaScontrini.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rptScontrini, Me.rptArticoliVenduti})
        Me.rptStampaScontrini.ImageKey = "stampa_24.png"
        Me.rptStampaScontrini.Key = "rptStampaScontrini"
        Me.rptStampaScontrini.KeyTip = "S"
        Me.rptStampaScontrini.Name = "rptStampaScontrini"
        Me.rptStampaScontrini.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.rptStampaScontrini.SuperTipSettings.ImageListProvider = Me.rptStampaScontrini
        Me.rptStampaScontrini.Text = "Scontrini"
        '
        'rptScontrini
        '
        Me.rptScontrini.Description = "(stampa l'elenco degli scontrini emessi)"
        Me.rptScontrini.DescriptionForegroundStyle.FontItalic = True
        Me.rptScontrini.ImageKey = "stampa_24.png"
        Me.rptScontrini.Key = "rptScontrini"
        Me.rptScontrini.KeyTip = "S"
        Me.rptScontrini.Name = "rptScontrini"
        Me.rptScontrini.SuperTipSettings.ImageListProvider = Me.rptScontrini
        Me.rptScontrini.SuperTipSettings.Text = "stampa l'elenco degli scontrini emessi "
        Me.rptScontrini.Text = "Scontrini"
        '
        'rptArticoliVenduti
        '
        Me.rptArticoliVenduti.Description = "(stampa l'elenco degli articoli venduti)"
        Me.rptArticoliVenduti.DescriptionForegroundStyle.FontItalic = True
        Me.rptArticoliVenduti.ImageKey = "stampa_24.png"
        Me.rptArticoliVenduti.Key = "rptArticoliVenduti"
        Me.rptArticoliVenduti.KeyTip = "A"
        Me.rptArticoliVenduti.Name = "rptArticoliVenduti"
        Me.rptArticoliVenduti.SuperTipSettings.ImageListProvider = Me.rptArticoliVenduti
        Me.rptArticoliVenduti.SuperTipSettings.Text = "stampa l'elenco degli articoli venduti "
        Me.rptArticoliVenduti.Text = "Articoli Venduti"
        '
        'rptStampaBolleNegozi
        '
        Me.rptStampaBolleNegozi.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rptStampaBollaIntestata, Me.rptStampaBolleTraNegozi})
        Me.rptStampaBolleNegozi.ImageKey = "stampa_24.png"
        Me.rptStampaBolleNegozi.Key = "rptStampaBolleNegozi"
        Me.rptStampaBolleNegozi.KeyTip = "B"
        Me.rptStampaBolleNegozi.Name = "rptStampaBolleNegozi"
        Me.rptStampaBolleNegozi.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.rptStampaBolleNegozi.SuperTipSettings.ImageListProvider = Me.rptStampaBolleNegozi
        Me.rptStampaBolleNegozi.Text = "Bolle"
        '
        'rptStampaBollaIntestata
        '
        Me.rptStampaBollaIntestata.ImageKey = "stampa_24.png"
        Me.rptStampaBollaIntestata.Key = "rptStampaBollaIntestata"
        Me.rptStampaBollaIntestata.KeyTip = "D"
        Me.rptStampaBollaIntestata.Name = "rptStampaBollaIntestata"
        Me.rptStampaBollaIntestata.SuperTipSettings.ImageListProvider = Me.rptStampaBollaIntestata
        Me.rptStampaBollaIntestata.SuperTipSettings.Text = "stampa il documento di trasporto per la merce in uscita"
        Me.rptStampaBollaIntestata.Text = "Stampa DDT"
        '
        'rptStampaBolleTraNegozi
        '
        Me.rptStampaBolleTraNegozi.ImageKey = "stampa_24.png"
        Me.rptStampaBolleTraNegozi.Key = "rptStampaBolleTraNegozi"
        Me.rptStampaBolleTraNegozi.KeyTip = "B"
        Me.rptStampaBolleTraNegozi.Name = "rptStampaBolleTraNegozi"
        Me.rptStampaBolleTraNegozi.SuperTipSettings.ImageListProvider = Me.rptStampaBolleTraNegozi
        Me.rptStampaBolleTraNegozi.SuperTipSettings.Text = "stampa l'elenco delle bolle emesse"
        Me.rptStampaBolleTraNegozi.Text = "Bolle"
        '
        'rptStampaMagazzino
        '
        Me.rptStampaMagazzino.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rptGiacenzaClient, Me.rptInventario, Me.rptStoricoMovimenti, Me.rptMoMa, Me.rptOrdinatoCaricato, Me.rptCaricatoVenduto, Me.SeparatorCommand2, Me.rptGiacenzaNegozi, Me.rptRiepilogoNegozi, Me.rptPiuVendutoNegozi})
        Me.rptStampaMagazzino.ImageKey = "stampa_24.png"
        Me.rptStampaMagazzino.Key = "rptStampaMagazzino"
        Me.rptStampaMagazzino.KeyTip = "M"
        Me.rptStampaMagazzino.Name = "rptStampaMagazzino"
        Me.rptStampaMagazzino.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.rptStampaMagazzino.SuperTipSettings.ImageListProvider = Me.rptStampaMagazzino
        Me.rptStampaMagazzino.Text = "Magazzino"
        '
        'rptGiacenzaClient
        '
        Me.rptGiacenzaClient.ImageKey = "stampa_24.png"
        Me.rptGiacenzaClient.Key = "rptGiacenzaClient"
        Me.rptGiacenzaClient.KeyTip = "G"
        Me.rptGiacenzaClient.Name = "rptGiacenzaClient"
        Me.rptGiacenzaClient.SuperTipSettings.ImageListProvider = Me.rptGiacenzaClient
        Me.rptGiacenzaClient.SuperTipSettings.Text = "visualizza lo stato corrente del magazzino in capi"
        Me.rptGiacenzaClient.Text = "Situazione"
        '
        'rptInventario
        '
        Me.rptInventario.ImageKey = "stampa_24.png"
        Me.rptInventario.Key = "rptInventario"
        Me.rptInventario.Name = "rptInventario"
        Me.rptInventario.SuperTipSettings.ImageListProvider = Me.rptInventario
        Me.rptInventario.SuperTipSettings.Text = "fornisce la lista degli articoli presenti nel punto vendita, con o senza valore i" & _
            "n capi e costo"
        Me.rptInventario.Text = "Inventario"
        '
        'rptStoricoMovimenti
        '
        Me.rptStoricoMovimenti.ImageKey = "stampa_24.png"
        Me.rptStoricoMovimenti.Key = "rptStoricoMovimenti"
        Me.rptStoricoMovimenti.KeyTip = "M"
        Me.rptStoricoMovimenti.Name = "rptStoricoMovimenti"
        Me.rptStoricoMovimenti.SuperTipSettings.ImageListProvider = Me.rptStoricoMovimenti
        Me.rptStoricoMovimenti.SuperTipSettings.Text = "visualizza la lista dei movimenti effettuati in un intervallo di tempo"
        Me.rptStoricoMovimenti.Text = "Movimenti"
        '
        'rptMoMa
        '
        Me.rptMoMa.ImageKey = "stampa_24.png"
        Me.rptMoMa.Key = "rptMoMa"
        Me.rptMoMa.KeyTip = "R"
        Me.rptMoMa.Name = "rptMoMa"
        Me.rptMoMa.SuperTipSettings.ImageListProvider = Me.rptMoMa
        Me.rptMoMa.SuperTipSettings.Text = "visualizza le Rettifiche di Magazzino effettuate"
        Me.rptMoMa.Text = "Rettifiche"
        '
        'rptOrdinatoCaricato
        '
        Me.rptOrdinatoCaricato.AllowAddToQuickAccessBar = False
        Me.rptOrdinatoCaricato.ImageKey = "stampa_24.png"
        Me.rptOrdinatoCaricato.Key = "rptOrdinatoCaricato"
        Me.rptOrdinatoCaricato.KeyTip = "O"
        Me.rptOrdinatoCaricato.Name = "rptOrdinatoCaricato"
        Me.rptOrdinatoCaricato.SuperTipSettings.ImageListProvider = Me.rptOrdinatoCaricato
        Me.rptOrdinatoCaricato.SuperTipSettings.Text = "permette di confrontare l'Ordinato ed il caricato da PackingList, in capi e valore" & _
            ""
        Me.rptOrdinatoCaricato.Text = "Ordinato - Caricato"
        '
        'rptCaricatoVenduto
        '
        Me.rptCaricatoVenduto.Key = "rptCaricatoVenduto"
        Me.rptCaricatoVenduto.Name = "rptCaricatoVenduto"
        Me.rptCaricatoVenduto.SuperTipSettings.ImageListProvider = Me.rptCaricatoVenduto
        Me.rptCaricatoVenduto.Text = "Caricato / Venduto"
        Me.rptCaricatoVenduto.Visible = False
        '
        'SeparatorCommand2
        '
        Me.SeparatorCommand2.Key = "SeparatorCommand2"
        Me.SeparatorCommand2.Name = "SeparatorCommand2"
        '
        'rptGiacenzaNegozi
        '
        Me.rptGiacenzaNegozi.ImageKey = "stampa_24.png"
        Me.rptGiacenzaNegozi.Key = "rptGiacenzaNegozi"
        Me.rptGiacenzaNegozi.KeyTip = "N"
        Me.rptGiacenzaNegozi.Name = "rptGiacenzaNegozi"
        Me.rptGiacenzaNegozi.SuperTipSettings.ImageListProvider = Me.rptGiacenzaNegozi
        Me.rptGiacenzaNegozi.SuperTipSettings.Text = "permette di confrontare la giacenza degli articoli in più negozi (massimo 10)"
        Me.rptGiacenzaNegozi.Text = "Giacenza Negozi"
        '
        'rptRiepilogoNegozi
        '
        Me.rptRiepilogoNegozi.ImageKey = "stampa_24.png"
        Me.rptRiepilogoNegozi.Key = "rptRiepilogoNegozi"
        Me.rptRiepilogoNegozi.KeyTip = "S"
        Me.rptRiepilogoNegozi.Name = "rptRiepilogoNegozi"
        Me.rptRiepilogoNegozi.SuperTipSettings.ImageListProvider = Me.rptRiepilogoNegozi
        Me.rptRiepilogoNegozi.SuperTipSettings.Text = "permette di confrontare lo stato del magazzino per un massimo di 3 negozi, per il " & _
            "solo numero di capi"
        Me.rptRiepilogoNegozi.Text = "Situazione Negozi"
        '
        'rptPiuVendutoNegozi
        '
        Me.rptPiuVendutoNegozi.ImageKey = "stampa_24.png"
        Me.rptPiuVendutoNegozi.Key = "rptPiuVendutoNegozi"
        Me.rptPiuVendutoNegozi.Name = "rptPiuVendutoNegozi"
        Me.rptPiuVendutoNegozi.SuperTipSettings.ImageListProvider = Me.rptPiuVendutoNegozi
        Me.rptPiuVendutoNegozi.Text = "Più Venduto Negozi"
        '
        'rptStampaStatistiche
        '
        Me.rptStampaStatistiche.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rptStatisticaPiuVenduto, Me.rptVenditeCard, Me.rptStatisticaStagioneNelPeriodo, Me.rptStatisticaStagione, Me.rptSvendite, Me.rptArticoliScontati, Me.rptOrdinatoCaricatoVenduto, Me.rptCaricatoVendutoTaglie, Me.rptVendutoComparativa, Me.rptStatisticaArticolo})
        Me.rptStampaStatistiche.ImageKey = "stampa_24.png"
        Me.rptStampaStatistiche.Key = "rptStampaStatistiche"
        Me.rptStampaStatistiche.KeyTip = "S"
        Me.rptStampaStatistiche.Name = "rptStampaStatistiche"
        Me.rptStampaStatistiche.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.rptStampaStatistiche.SuperTipSettings.ImageListProvider = Me.rptStampaStatistiche
        Me.rptStampaStatistiche.Text = "Statistiche"
        '
        'rptStatisticaPiuVenduto
        '
        Me.rptStatisticaPiuVenduto.ImageKey = "stampa_24.png"
        Me.rptStatisticaPiuVenduto.Key = "rptStatisticaPiuVenduto"
        Me.rptStatisticaPiuVenduto.KeyTip = "A"
        Me.rptStatisticaPiuVenduto.Name = "rptStatisticaPiuVenduto"
        Me.rptStatisticaPiuVenduto.SuperTipSettings.ImageListProvider = Me.rptStatisticaPiuVenduto
        Me.rptStatisticaPiuVenduto.SuperTipSettings.Text = "elenca gli articoli più venduti in numero di capi in un intervallo di tempo selezi" & _
            "onabile"
        Me.rptStatisticaPiuVenduto.Text = "Articoli più venduti"
        '
        'rptVenditeCard
        '
        Me.rptVenditeCard.ImageKey = "stampa_24.png"
        Me.rptVenditeCard.Key = "rptVenditeCard"
        Me.rptVenditeCard.KeyTip = "C"
        Me.rptVenditeCard.Name = "rptVenditeCard"
        Me.rptVenditeCard.SuperTipSettings.ImageListProvider = Me.rptVenditeCard
        Me.rptVenditeCard.SuperTipSettings.Text = "visualizza i dati del venduti per cliente"
        Me.rptVenditeCard.Text = "Venduto per cliente"
        '
        'rptStatisticaStagioneNelPeriodo
        '
        Me.rptStatisticaStagioneNelPeriodo.ImageKey = "stampa_24.png"
        Me.rptStatisticaStagioneNelPeriodo.Key = "rptStatisticaStagioneNelPeriodo"
        Me.rptStatisticaStagioneNelPeriodo.KeyTip = "P"
        Me.rptStatisticaStagioneNelPeriodo.Name = "rptStatisticaStagioneNelPeriodo"
        Me.rptStatisticaStagioneNelPeriodo.SuperTipSettings.ImageListProvider = Me.rptStatisticaStagioneNelPeriodo
        Me.rptStatisticaStagioneNelPeriodo.SuperTipSettings.Text = "valuta il venduto (in stagione o ad una data) e permette di confrontare i dati ot" & _
            "tenuti con le vendite in un intervallo temporale specifico."
        Me.rptStatisticaStagioneNelPeriodo.Text = "Venduto nel periodo"
        '
        'rptStatisticaStagione
        '
        Me.rptStatisticaStagione.ImageKey = "stampa_24.png"
        Me.rptStatisticaStagione.Key = "rptStatisticaStagione"
        Me.rptStatisticaStagione.KeyTip = "V"
        Me.rptStatisticaStagione.Name = "rptStatisticaStagione"
        Me.rptStatisticaStagione.SuperTipSettings.ImageListProvider = Me.rptStatisticaStagione
        Me.rptStatisticaStagione.SuperTipSettings.Text = "fornisce i dati dettagliati del magazzino per stagione o ad una data"
        Me.rptStatisticaStagione.Text = "Situazione Venduto"
        '
        'rptSvendite
        '
        Me.rptSvendite.ImageKey = "stampa_24.png"
        Me.rptSvendite.Key = "rptSvendite"
        Me.rptSvendite.KeyTip = "S"
        Me.rptSvendite.Name = "rptSvendite"
        Me.rptSvendite.SuperTipSettings.ImageListProvider = Me.rptSvendite
        Me.rptSvendite.SuperTipSettings.Text = "Visualizza il venduto per fascia svendita"
        Me.rptSvendite.Text = "Svendite"
        '
        'rptArticoliScontati
        '
        Me.rptArticoliScontati.ImageKey = "stampa_24.png"
        Me.rptArticoliScontati.Key = "rptArticoliScontati"
        Me.rptArticoliScontati.KeyTip = "N"
        Me.rptArticoliScontati.Name = "rptArticoliScontati"
        Me.rptArticoliScontati.SuperTipSettings.ImageListProvider = Me.rptArticoliScontati
        Me.rptArticoliScontati.SuperTipSettings.Text = "visualizza le vendite scontate dall'operatore"
        Me.rptArticoliScontati.Text = "Articoli Scontati"
        '
        'rptOrdinatoCaricatoVenduto
        '
        Me.rptOrdinatoCaricatoVenduto.ImageKey = "stampa_24.png"
        Me.rptOrdinatoCaricatoVenduto.Key = "rptOrdinatoCaricatoVenduto"
        Me.rptOrdinatoCaricatoVenduto.KeyTip = "O"
        Me.rptOrdinatoCaricatoVenduto.Name = "rptOrdinatoCaricatoVenduto"
        Me.rptOrdinatoCaricatoVenduto.SuperTipSettings.ImageListProvider = Me.rptOrdinatoCaricatoVenduto
        Me.rptOrdinatoCaricatoVenduto.SuperTipSettings.Text = "permette di confrontare il dettaglio dell'ordinato con il caricato ed il venduto"
        Me.rptOrdinatoCaricatoVenduto.Text = "Caricato-Ordinato-Venduto"
        '
        'rptCaricatoVendutoTaglie
        '
        Me.rptCaricatoVendutoTaglie.ImageKey = "stampa_24.png"
        Me.rptCaricatoVendutoTaglie.Key = "rptCaricatoVendutoTaglie"
        Me.rptCaricatoVendutoTaglie.Name = "rptCaricatoVendutoTaglie"
        Me.rptCaricatoVendutoTaglie.SuperTipSettings.ImageListProvider = Me.rptCaricatoVendutoTaglie
        Me.rptCaricatoVendutoTaglie.Text = "Caricato-Venduto per Taglie"
        '
        'rptVendutoComparativa
        '
        Me.rptVendutoComparativa.ImageKey = "stampa_24.png"
        Me.rptVendutoComparativa.Key = "rptVendutoComparativa"
        Me.rptVendutoComparativa.Name = "rptVendutoComparativa"
        Me.rptVendutoComparativa.SuperTipSettings.ImageListProvider = Me.rptVendutoComparativa
        Me.rptVendutoComparativa.Text = "Venduto Comparativa"
        '
        'rptStatisticaArticolo
        '
        Me.rptStatisticaArticolo.ImageKey = "stampa_24.png"
        Me.rptStatisticaArticolo.Key = "rptStatisticaArticolo"
        Me.rptStatisticaArticolo.Name = "rptStatisticaArticolo"
        Me.rptStatisticaArticolo.SuperTipSettings.ImageListProvider = Me.rptStatisticaArticolo
        Me.rptStatisticaArticolo.Text = "Situazione Articolo"
        '
        'rptStampaAnagrafiche
        '
        Me.rptStampaAnagrafiche.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.rptFiguriniArticoli})
        Me.rptStampaAnagrafiche.ImageKey = "stampa_24.png"
        Me.rptStampaAnagrafiche.Key = "rptStampaAnagrafiche"
        Me.rptStampaAnagrafiche.Name = "rptStampaAnagrafiche"
        Me.rptStampaAnagrafiche.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.rptStampaAnagrafiche.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.rptStampaAnagrafiche.SuperTipSettings.ImageListProvider = Me.rptStampaAnagrafiche
        Me.rptStampaAnagrafiche.Text = "Anagrafiche"
        '
        'rptFiguriniArticoli
        '
        Me.rptFiguriniArticoli.Description = "Articoli"
        Me.rptFiguriniArticoli.ImageKey = "stampa_24.png"
        Me.rptFiguriniArticoli.Key = "rptFiguriniArticoli"
        Me.rptFiguriniArticoli.Name = "rptFiguriniArticoli"
        Me.rptFiguriniArticoli.SuperTipSettings.ImageListProvider = Me.rptFiguriniArticoli
        Me.rptFiguriniArticoli.Text = "Articoli"
        '
        'btnStampaAnalisi
        '
        Me.btnStampaAnalisi.ImageKey = "fattura_24.png"
        Me.btnStampaAnalisi.Key = "InterrogazioniSQL"
        Me.btnStampaAnalisi.KeyTip = "I"
        Me.btnStampaAnalisi.Name = "btnStampaAnalisi"
        Me.btnStampaAnalisi.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.btnStampaAnalisi.SuperTipSettings.ImageListProvider = Me.btnStampaAnalisi
        Me.btnStampaAnalisi.Text = "Analisi"
        '
        'RTImportExport
        '
        Me.RTImportExport.Groups.AddRange(New Janus.Windows.Ribbon.RibbonGroup() {Me.RibbonGroup1})
        Me.RTImportExport.ImageKey = "sync_24.png"
        Me.RTImportExport.Key = "ImportExport"
        Me.RTImportExport.KeyTip = "I"
        Me.RTImportExport.Name = "RTImportExport"
        Me.RTImportExport.Text = "Invia - Ricevi"
        '
        'RibbonGroup1
        '
        Me.RibbonGroup1.Commands.AddRange(New Janus.Windows.Ribbon.CommandBase() {Me.btnImportaServer, Me.btnEsportaServer, Me.btnSyncServer})
        Me.RibbonGroup1.DialogButtonSuperTipSettings.ImageListProvider = Me.RibbonGroup1
        Me.RibbonGroup1.ImageKey = ""
        Me.RibbonGroup1.Key = "RibbonGroup1"
        Me.RibbonGroup1.Name = "RibbonGroup1"
        Me.RibbonGroup1.SuperTipSettings.ImageListProvider = Me.RibbonGroup1
        '
        'btnImportaServer
        '
        Me.btnImportaServer.Description = "Permette di importare i dati dal server."
        Me.btnImportaServer.ImageKey = "sync_in_24.png"
        Me.btnImportaServer.Key = "Import"
        Me.btnImportaServer.KeyTip = "I"
        Me.btnImportaServer.Name = "btnImportaServer"
        Me.btnImportaServer.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.btnImportaServer.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.btnImportaServer.SuperTipSettings.ImageListProvider = Me.btnImportaServer
        Me.btnImportaServer.Text = "Ricevi Dati"
        '
        'btnEsportaServer
        '
        Me.btnEsportaServer.Description = "Permette di esportare i dati verso il server."
        Me.btnEsportaServer.ImageKey = "sync_out_24.png"
        Me.btnEsportaServer.Key = "Export"
        Me.btnEsportaServer.KeyTip = "E"
        Me.btnEsportaServer.Name = "btnEsportaServer"
        Me.btnEsportaServer.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.btnEsportaServer.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.btnEsportaServer.SuperTipSettings.ImageListProvider = Me.btnEsportaServer
        Me.btnEsportaServer.Text = "Invia Dati"
        '
        'btnSyncServer
        '
        Me.btnSyncServer.Description = "Sincronizza i dati con il server"
        Me.btnSyncServer.ImageKey = "sync_24.png"
        Me.btnSyncServer.Key = "SincronizzaDati"
        Me.btnSyncServer.KeyTip = "S"
        Me.btnSyncServer.Name = "btnSyncServer"
        Me.btnSyncServer.SizeStyle = Janus.Windows.Ribbon.CommandSizeStyle.Small
        Me.btnSyncServer.Style = Janus.Windows.Ribbon.CommandStyle.TextImage
        Me.btnSyncServer.SuperTipSettings.ImageListProvider = Me.btnSyncServer
        Me.btnSyncServer.Text = "Sincronizza Dati"
        '
        'JanusSuperTip1
        '
        Me.JanusSuperTip1.AutoPopDelay = 2000
        Me.JanusSuperTip1.ImageList = Nothing
        '
        'OfficeFormAdorner1
        '
        Me.OfficeFormAdorner1.Form = Me
        Me.OfficeFormAdorner1.Office2007CustomColor = System.Drawing.Color.Empty
        '
        'tmrTask
        '
        Me.tmrTask.Enabled = True
        Me.tmrTask.Interval = 5000
        '
        'frmDorvoRio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(940, 535)
        Me.Controls.Add(Me.uiMainPanel)
        Me.Controls.Add(Me.Ribbon1)
        Me.Controls.Add(Me.MainStatusBar)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Name = "frmDorvoRio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.uiPanelMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiMainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiMainPanel.ResumeLayout(False)
        CType(Me.uiTabVistaPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiTabVistaPanel.ResumeLayout(False)
        CType(Me.uiVistaPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiVistaPanel.ResumeLayout(False)
        CType(Me.uiVista1Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiVista1Panel.ResumeLayout(False)
        CType(Me.uiVista2Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiVista2Panel.ResumeLayout(False)
        CType(Me.uiVista3Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiVista3Panel.ResumeLayout(False)
        CType(Me.uiVista4Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiVista4Panel.ResumeLayout(False)
        CType(Me.uiVista5Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiVista5Panel.ResumeLayout(False)
        CType(Me.uiVista6Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiVista6Panel.ResumeLayout(False)
        CType(Me.uiVista7Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiVista7Panel.ResumeLayout(False)
        CType(Me.uiVista8Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiVista8Panel.ResumeLayout(False)
        CType(Me.uiVista9Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiVista9Panel.ResumeLayout(False)
        CType(Me.uiVista10Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiVista10Panel.ResumeLayout(False)
        CType(Me.uiVista11Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiVista11Panel.ResumeLayout(False)
        CType(Me.uiVista12Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiVista12Panel.ResumeLayout(False)
        CType(Me.uiVista13Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiVista13Panel.ResumeLayout(False)
        CType(Me.uiVista14Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiVista14Panel.ResumeLayout(False)
        CType(Me.uiVista15Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiVista15Panel.ResumeLayout(False)
        CType(Me.uiVista16Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiVista16Panel.ResumeLayout(False)
        CType(Me.uiVista17Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiVista17Panel.ResumeLayout(False)
        CType(Me.uiVista18Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiVista18Panel.ResumeLayout(False)
        CType(Me.uiVista19Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiVista19Panel.ResumeLayout(False)
        CType(Me.uiVista20Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiVista20Panel.ResumeLayout(False)
        CType(Me.uiMessaggiPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiMessaggiPanel.ResumeLayout(False)
        Me.uiMessaggiPanelContainer.ResumeLayout(False)
        CType(Me.GridEXLog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiSystemLogsPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiSystemLogsPanel.ResumeLayout(False)
        Me.uiSystemLogPanelContainer.ResumeLayout(False)
        CType(Me.GridEXSystemLog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiVistePanel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiLogPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiLogPanel.ResumeLayout(False)
        Me.MainStatusBar.ResumeLayout(False)
        CType(Me.Ribbon1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OfficeFormAdorner1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
