Partial Class viewInventario
    Inherits DorvoRio.viewBase

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim grdMovInv_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim grdMovInv_DesignTimeLayout_Reference_0 As Janus.Windows.Common.Layouts.JanusLayoutReference = New Janus.Windows.Common.Layouts.JanusLayoutReference("GridEXLayoutData.RootTable.Columns.Column17.ButtonImage")
        Dim GridEXLayout7 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout10 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout5 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridEXLayout3 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(viewInventario))
        Dim GridEXLayout6 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim SuperTipSettings1 As Janus.Windows.Common.SuperTipSettings = New Janus.Windows.Common.SuperTipSettings
        Dim SuperTipSettings5 As Janus.Windows.Common.SuperTipSettings = New Janus.Windows.Common.SuperTipSettings
        Dim SuperTipSettings4 As Janus.Windows.Common.SuperTipSettings = New Janus.Windows.Common.SuperTipSettings
        Dim SuperTipSettings3 As Janus.Windows.Common.SuperTipSettings = New Janus.Windows.Common.SuperTipSettings
        Dim SuperTipSettings2 As Janus.Windows.Common.SuperTipSettings = New Janus.Windows.Common.SuperTipSettings
        Me.btnEsci = New Janus.Windows.EditControls.UIButton()
        Me.btnSalva = New Janus.Windows.EditControls.UIButton()
        Me.grdMovInv = New Janus.Windows.GridEX.GridEX()
        Me.DBMovimentiInventarioBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.LayMovInv = New System.Windows.Forms.TableLayoutPanel()
        Me.fltMovInv = New Janus.Windows.FilterEditor.FilterEditor()
        Me.UiButton2 = New Janus.Windows.EditControls.UIButton()
        Me.UiGroupBox3 = New Janus.Windows.EditControls.UIGroupBox()
        Me.btnRicaricaTestata = New Janus.Windows.EditControls.UIButton()
        Me.Attuale = New Janus.Windows.UI.Tab.UITab()
        Me.UiTabPage1 = New Janus.Windows.UI.Tab.UITabPage()
        Me.cmbStagione = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.txtAnno = New System.Windows.Forms.TextBox()
        Me.txtIdArticolo = New System.Windows.Forms.TextBox()
        Me.txtPrezzo = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.txtQuantita = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmbColore = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.cmbTaglia = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnConf = New Janus.Windows.EditControls.UIButton()
        Me.txtDescrizione = New System.Windows.Forms.TextBox()
        Me.txtCodice = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.UiTabPage2 = New Janus.Windows.UI.Tab.UITabPage()
        Me.txtViewAnno = New System.Windows.Forms.TextBox()
        Me.txtViewTaglia = New System.Windows.Forms.TextBox()
        Me.txtViewColore = New System.Windows.Forms.TextBox()
        Me.txtViewStagione = New System.Windows.Forms.TextBox()
        Me.txtViewPrezzo = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtViewQta = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtViewCodice = New System.Windows.Forms.TextBox()
        Me.txtViewDescrizione = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.grdStagioni = New Janus.Windows.GridEX.GridEX()
        Me.chkAuto = New Janus.Windows.EditControls.UICheckBox()
        Me.txtBarCode = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.UiGroupBox4 = New Janus.Windows.EditControls.UIGroupBox()
        Me.chkEscludiUltimaPCK = New Janus.Windows.EditControls.UICheckBox()
        Me.UiGroupBox5 = New Janus.Windows.EditControls.UIGroupBox()
        Me.chkStornaQtaImportate = New Janus.Windows.EditControls.UICheckBox()
        Me.chkSommaQtaImportate = New Janus.Windows.EditControls.UICheckBox()
        Me.gRaggruppamento = New Janus.Windows.EditControls.UIGroupBox()
        Me.chkRaggruppo = New Janus.Windows.EditControls.UICheckBox()
        Me.Applica = New Janus.Windows.UI.CommandBars.UICommand("Applica")
        Me.Esci = New Janus.Windows.UI.CommandBars.UICommand("Esci")
        Me.DBNegozioBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.cmdImportaFileInventario = New Janus.Windows.UI.CommandBars.UICommand("cmdImportaFileInventario")
        Me.cmdNuovoInventario = New Janus.Windows.UI.CommandBars.UICommand("cmdNuovoInventario")
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox()
        Me.cmbStagioneEsclusa = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.chkEscludiStagione = New Janus.Windows.EditControls.UICheckBox()
        Me.cmbIDNegozio = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.checkNegozio = New Janus.Windows.EditControls.UICheckBox()
        Me.FiltraPerNegozio = New Janus.Windows.UI.CommandBars.UICommand("FiltraPerNegozio")
        Me.cmdCompletaInventario = New Janus.Windows.UI.CommandBars.UICommand("cmdCompletaInventario")
        Me.cmdConfrontaGiacenza = New Janus.Windows.UI.CommandBars.UICommand("cmdConfrontaGiacenza")
        Me.Label1 = New System.Windows.Forms.Label()
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.STRosso = New Janus.Windows.Common.JanusSuperTip(Me.components)
        Me.STGiallo = New Janus.Windows.Common.JanusSuperTip(Me.components)
        Me.STVerde = New Janus.Windows.Common.JanusSuperTip(Me.components)
        Me.STNero = New Janus.Windows.Common.JanusSuperTip(Me.components)
        Me.BindingNavigator1 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnImpostaStampa = New Janus.Windows.EditControls.UIButton()
        Me.btnStampa = New Janus.Windows.EditControls.UIButton()
        Me.GridEXPrintDocument1 = New Janus.Windows.GridEX.GridEXPrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.cmdEsportaAnagrafica = New Janus.Windows.UI.CommandBars.UICommand("cmdEsportaAnagrafica")
        Me.UiButton1 = New Janus.Windows.EditControls.UIButton()
        Me.STRGialloBrillante = New Janus.Windows.Common.JanusSuperTip(Me.components)
        Me.cmdSyncGiacenzaNegozio = New Janus.Windows.UI.CommandBars.UICommand("cmdSyncGiacenzaNegozio")
        Me.cmdImportaFileInventario1 = New Janus.Windows.UI.CommandBars.UICommand("cmdImportaFileInventario")
        Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdNuovoInventario1 = New Janus.Windows.UI.CommandBars.UICommand("cmdNuovoInventario")
        Me.Separator2 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdCompletaInventario1 = New Janus.Windows.UI.CommandBars.UICommand("cmdCompletaInventario")
        Me.Separator3 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdConfrontaGiacenza1 = New Janus.Windows.UI.CommandBars.UICommand("cmdConfrontaGiacenza")
        Me.Separator4 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdEsportaAnagrafica1 = New Janus.Windows.UI.CommandBars.UICommand("cmdEsportaAnagrafica")
        Me.cmdSyncArticoli = New Janus.Windows.UI.CommandBars.UICommand("cmdSyncArticoli")
        Me.cmdBarLibri = New Janus.Windows.UI.CommandBars.UICommandBar()
        Me.cmdSyncGiacenzaNegozio1 = New Janus.Windows.UI.CommandBars.UICommand("cmdSyncGiacenzaNegozio")
        Me.Separator7 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdSyncArticoli1 = New Janus.Windows.UI.CommandBars.UICommand("cmdSyncArticoli")
        Me.Separator8 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdGeneraVendite1 = New Janus.Windows.UI.CommandBars.UICommand("cmdGeneraVendite")
        Me.Separator9 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdGeneraVendite = New Janus.Windows.UI.CommandBars.UICommand("cmdGeneraVendite")
        Me.btnEsporta = New Janus.Windows.EditControls.UIButton()
        Me.GridEXExporter1 = New Janus.Windows.GridEX.Export.GridEXExporter(Me.components)
        Me.cmdEsportaInXls = New Janus.Windows.UI.CommandBars.UICommand("cmdEsportaInXls")
        Me.cmdCercaPerCategoria = New Janus.Windows.UI.CommandBars.UICommand("cmdCercaPerCategoria")
        Me.Separator10 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdCercaPerCategoria1 = New Janus.Windows.UI.CommandBars.UICommand("cmdCercaPerCategoria")
        Me.cmdCancellaInventario = New Janus.Windows.UI.CommandBars.UICommand("cmdCancellaInventario")
        Me.Separator11 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdCancellaInventario1 = New Janus.Windows.UI.CommandBars.UICommand("cmdCancellaInventario")
        Me.cmdAnticipaAData = New Janus.Windows.UI.CommandBars.UICommand("cmdAnticipaAData")
        Me.Separator12 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdAnticipaAData1 = New Janus.Windows.UI.CommandBars.UICommand("cmdAnticipaAData")
        Me.cmdELContinuativi = New Janus.Windows.UI.CommandBars.UICommand("cmdELContinuativi")
        Me.cmdELNONContinuativi = New Janus.Windows.UI.CommandBars.UICommand("cmdELNONContinuativi")
        Me.cmdElStagione = New Janus.Windows.UI.CommandBars.UICommand("cmdElStagione")
        Me.cmdMantieniSoloStagione = New Janus.Windows.UI.CommandBars.UICommand("cmdMantieniSoloStagione")
        Me.Separator13 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdGestioneDati = New Janus.Windows.UI.CommandBars.UICommandBar()
        Me.cmdELContinuativi1 = New Janus.Windows.UI.CommandBars.UICommand("cmdELContinuativi")
        Me.Separator14 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdELNONContinuativi1 = New Janus.Windows.UI.CommandBars.UICommand("cmdELNONContinuativi")
        Me.Separator15 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdElStagione1 = New Janus.Windows.UI.CommandBars.UICommand("cmdElStagione")
        Me.Separator16 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdMantieniSoloStagione1 = New Janus.Windows.UI.CommandBars.UICommand("cmdMantieniSoloStagione")
        Me.Separator5 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdSoloArticoliConNegativi1 = New Janus.Windows.UI.CommandBars.UICommand("cmdSoloArticoliConNegativi")
        Me.Separator6 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdArticoliNegativi1 = New Janus.Windows.UI.CommandBars.UICommand("cmdArticoliNegativi")
        Me.btnCollapse = New Janus.Windows.EditControls.UIButton()
        Me.btnExpand = New Janus.Windows.EditControls.UIButton()
        Me.cmdSoloArticoliConNegativi = New Janus.Windows.UI.CommandBars.UICommand("cmdSoloArticoliConNegativi")
        Me.cmdArticoliNegativi = New Janus.Windows.UI.CommandBars.UICommand("cmdArticoliNegativi")
        CType(Me.cmdViewManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TopRebar1.SuspendLayout()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdViewMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanelProva, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelProva.SuspendLayout()
        Me.uiPanelProvaContainer.SuspendLayout()
        CType(Me.grdMovInv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DBMovimentiInventarioBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayMovInv.SuspendLayout()
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox3.SuspendLayout()
        CType(Me.Attuale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Attuale.SuspendLayout()
        Me.UiTabPage1.SuspendLayout()
        CType(Me.cmbStagione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbColore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbTaglia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTabPage2.SuspendLayout()
        CType(Me.grdStagioni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox4.SuspendLayout()
        CType(Me.UiGroupBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox5.SuspendLayout()
        CType(Me.gRaggruppamento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gRaggruppamento.SuspendLayout()
        CType(Me.DBNegozioBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        CType(Me.cmbStagioneEsclusa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbIDNegozio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdBarLibri, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdGestioneDati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdViewManager
        '
        Me.cmdViewManager.CommandBars.AddRange(New Janus.Windows.UI.CommandBars.UICommandBar() {Me.cmdBarLibri, Me.cmdGestioneDati})
        Me.cmdViewManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.Applica, Me.Esci, Me.cmdImportaFileInventario, Me.cmdNuovoInventario, Me.FiltraPerNegozio, Me.cmdCompletaInventario, Me.cmdConfrontaGiacenza, Me.cmdEsportaAnagrafica, Me.cmdSyncGiacenzaNegozio, Me.cmdSyncArticoli, Me.cmdGeneraVendite, Me.cmdEsportaInXls, Me.cmdCercaPerCategoria, Me.cmdCancellaInventario, Me.cmdAnticipaAData, Me.cmdELContinuativi, Me.cmdELNONContinuativi, Me.cmdElStagione, Me.cmdMantieniSoloStagione, Me.cmdSoloArticoliConNegativi, Me.cmdArticoliNegativi})
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.AllowAutoHideAnimation = False
        Me.UiPanelManager1.AllowPanelDrag = False
        Me.UiPanelManager1.AllowPanelDrop = False
        Me.UiPanelManager1.DefaultPanelSettings.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.Never
        Me.UiPanelManager1.DefaultPanelSettings.AutoHideButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.None
        Me.UiPanelManager1.DefaultPanelSettings.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.Dotted
        Me.UiPanelManager1.DefaultPanelSettings.CloseButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.Dotted
        Me.uiPanelProva.Id = New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelProva)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(1018, 495), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'TopRebar1
        '
        Me.TopRebar1.CommandBars.AddRange(New Janus.Windows.UI.CommandBars.UICommandBar() {Me.cmdBarLibri, Me.cmdGestioneDati})
        Me.TopRebar1.Controls.Add(Me.cmdBarLibri)
        Me.TopRebar1.Controls.Add(Me.cmdGestioneDati)
        Me.TopRebar1.Size = New System.Drawing.Size(1024, 80)
        Me.TopRebar1.Controls.SetChildIndex(Me.cmdGestioneDati, 0)
        Me.TopRebar1.Controls.SetChildIndex(Me.cmdBarLibri, 0)
        Me.TopRebar1.Controls.SetChildIndex(Me.cmdViewMain, 0)
        '
        'LeftRebar1
        '
        Me.LeftRebar1.Size = New System.Drawing.Size(0, 581)
        '
        'BottomRebar1
        '
        Me.BottomRebar1.Location = New System.Drawing.Point(0, 581)
        Me.BottomRebar1.Size = New System.Drawing.Size(1024, 0)
        '
        'RightRebar1
        '
        Me.RightRebar1.Location = New System.Drawing.Point(1024, 0)
        Me.RightRebar1.Size = New System.Drawing.Size(0, 581)
        '
        'cmdViewMain
        '
        Me.cmdViewMain.CommandBarType = Janus.Windows.UI.CommandBars.CommandBarType.Menu
        Me.cmdViewMain.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdCancellaInventario1, Me.Separator3, Me.cmdImportaFileInventario1, Me.Separator1, Me.cmdNuovoInventario1, Me.Separator2, Me.cmdConfrontaGiacenza1, Me.Separator11, Me.cmdCompletaInventario1, Me.Separator4, Me.cmdEsportaAnagrafica1, Me.Separator10, Me.cmdCercaPerCategoria1, Me.Separator12, Me.cmdAnticipaAData1, Me.Separator13})
        Me.cmdViewMain.Size = New System.Drawing.Size(1024, 26)
        '
        'uiPanelProva
        '
        Me.uiPanelProva.Location = New System.Drawing.Point(3, 83)
        Me.uiPanelProva.Size = New System.Drawing.Size(1018, 495)
        Me.uiPanelProva.Text = "Gestione Inventario"
        '
        'uiPanelProvaContainer
        '
        Me.uiPanelProvaContainer.Controls.Add(Me.btnExpand)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnCollapse)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnEsporta)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnImpostaStampa)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnStampa)
        Me.uiPanelProvaContainer.Controls.Add(Me.UiGroupBox1)
        Me.uiPanelProvaContainer.Controls.Add(Me.UiGroupBox2)
        Me.uiPanelProvaContainer.Controls.Add(Me.LayMovInv)
        Me.uiPanelProvaContainer.Controls.Add(Me.gRaggruppamento)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnSalva)
        Me.uiPanelProvaContainer.Controls.Add(Me.UiButton1)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnEsci)
        Me.uiPanelProvaContainer.Controls.Add(Me.BindingNavigator1)
        Me.uiPanelProvaContainer.Size = New System.Drawing.Size(1016, 471)
        '
        'btnEsci
        '
        Me.btnEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsci.Image = Global.DorvoRio.My.Resources.Resources.button_cancel_24
        Me.btnEsci.Location = New System.Drawing.Point(905, 440)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(102, 23)
        Me.btnEsci.TabIndex = 0
        Me.btnEsci.Text = "Esci - F4"
        Me.btnEsci.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'btnSalva
        '
        Me.btnSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalva.Image = Global.DorvoRio.My.Resources.Resources.bottone_ok_24
        Me.btnSalva.Location = New System.Drawing.Point(797, 440)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(102, 23)
        Me.btnSalva.TabIndex = 33
        Me.btnSalva.Text = "Applica - F10"
        Me.btnSalva.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'grdMovInv
        '
        Me.grdMovInv.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
        Me.LayMovInv.SetColumnSpan(Me.grdMovInv, 2)
        Me.grdMovInv.DataSource = Me.DBMovimentiInventarioBindingSource
        grdMovInv_DesignTimeLayout_Reference_0.Instance = CType(resources.GetObject("grdMovInv_DesignTimeLayout_Reference_0.Instance"), System.Drawing.Image)
        grdMovInv_DesignTimeLayout.LayoutReferences.AddRange(New Janus.Windows.Common.Layouts.JanusLayoutReference() {grdMovInv_DesignTimeLayout_Reference_0})
        grdMovInv_DesignTimeLayout.LayoutString = resources.GetString("grdMovInv_DesignTimeLayout.LayoutString")
        Me.grdMovInv.DesignTimeLayout = grdMovInv_DesignTimeLayout
        Me.grdMovInv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdMovInv.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.grdMovInv.GroupTotals = Janus.Windows.GridEX.GroupTotals.ExpandedGroup
        Me.grdMovInv.HideColumnsWhenGrouped = Janus.Windows.GridEX.InheritableBoolean.True
        Me.grdMovInv.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
        Me.grdMovInv.Location = New System.Drawing.Point(3, 78)
        Me.grdMovInv.Name = "grdMovInv"
        Me.grdMovInv.SelectedFormatStyle.BackColor = System.Drawing.Color.RoyalBlue
        Me.grdMovInv.SelectedFormatStyle.ForeColor = System.Drawing.Color.White
        Me.grdMovInv.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
        Me.grdMovInv.Size = New System.Drawing.Size(792, 295)
        Me.grdMovInv.TabIndex = 1
        '
        'DBMovimentiInventarioBindingSource
        '
        Me.DBMovimentiInventarioBindingSource.DataSource = GetType(DorvoRio.DBMovimentiInventario)
        '
        'LayMovInv
        '
        Me.LayMovInv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LayMovInv.BackColor = System.Drawing.Color.Transparent
        Me.LayMovInv.ColumnCount = 3
        Me.LayMovInv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 57.0!))
        Me.LayMovInv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.LayMovInv.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 197.0!))
        Me.LayMovInv.Controls.Add(Me.fltMovInv, 1, 0)
        Me.LayMovInv.Controls.Add(Me.UiButton2, 0, 0)
        Me.LayMovInv.Controls.Add(Me.UiGroupBox3, 2, 2)
        Me.LayMovInv.Controls.Add(Me.grdMovInv, 0, 2)
        Me.LayMovInv.Controls.Add(Me.UiGroupBox4, 1, 1)
        Me.LayMovInv.Controls.Add(Me.UiGroupBox5, 2, 0)
        Me.LayMovInv.Location = New System.Drawing.Point(12, 1)
        Me.LayMovInv.Name = "LayMovInv"
        Me.LayMovInv.RowCount = 4
        Me.LayMovInv.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.LayMovInv.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.LayMovInv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.LayMovInv.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.LayMovInv.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.LayMovInv.Size = New System.Drawing.Size(995, 376)
        Me.LayMovInv.TabIndex = 33
        '
        'fltMovInv
        '
        Me.fltMovInv.AutoApply = True
        Me.fltMovInv.AutomaticHeightResize = True
        Me.fltMovInv.BackColor = System.Drawing.Color.Transparent
        Me.fltMovInv.BuiltInTextsData = resources.GetString("fltMovInv.BuiltInTextsData")
        Me.fltMovInv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.fltMovInv.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.fltMovInv.Location = New System.Drawing.Point(57, 0)
        Me.fltMovInv.Margin = New System.Windows.Forms.Padding(0)
        Me.fltMovInv.MinSize = New System.Drawing.Size(16, 44)
        Me.fltMovInv.Name = "fltMovInv"
        Me.LayMovInv.SetRowSpan(Me.fltMovInv, 2)
        Me.fltMovInv.ScrollMode = Janus.Windows.UI.Dock.ScrollMode.Vertical
        Me.fltMovInv.ScrollStep = 15
        Me.fltMovInv.Size = New System.Drawing.Size(741, 75)
        Me.fltMovInv.SourceControl = Me.grdMovInv
        Me.fltMovInv.VisualStyle = Janus.Windows.Common.VisualStyle.Office2007
        '
        'UiButton2
        '
        Me.UiButton2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiButton2.Image = Global.DorvoRio.My.Resources.Resources.bottone_ok_24
        Me.UiButton2.Location = New System.Drawing.Point(5, 18)
        Me.UiButton2.Margin = New System.Windows.Forms.Padding(5, 5, 5, 0)
        Me.UiButton2.Name = "UiButton2"
        Me.UiButton2.Size = New System.Drawing.Size(47, 27)
        Me.UiButton2.TabIndex = 90
        Me.UiButton2.ToolTipText = "Accetta Quantità per le righe selezionate"
        Me.UiButton2.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'UiGroupBox3
        '
        Me.UiGroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox3.Controls.Add(Me.btnRicaricaTestata)
        Me.UiGroupBox3.Controls.Add(Me.Attuale)
        Me.UiGroupBox3.Controls.Add(Me.grdStagioni)
        Me.UiGroupBox3.Controls.Add(Me.chkAuto)
        Me.UiGroupBox3.Controls.Add(Me.txtBarCode)
        Me.UiGroupBox3.Controls.Add(Me.Label5)
        Me.UiGroupBox3.Location = New System.Drawing.Point(801, 75)
        Me.UiGroupBox3.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.UiGroupBox3.Name = "UiGroupBox3"
        Me.UiGroupBox3.Size = New System.Drawing.Size(191, 298)
        Me.UiGroupBox3.TabIndex = 2
        '
        'btnRicaricaTestata
        '
        Me.btnRicaricaTestata.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRicaricaTestata.Image = Global.DorvoRio.My.Resources.Resources.sync_24
        Me.btnRicaricaTestata.Location = New System.Drawing.Point(6, 269)
        Me.btnRicaricaTestata.Margin = New System.Windows.Forms.Padding(5, 5, 5, 0)
        Me.btnRicaricaTestata.Name = "btnRicaricaTestata"
        Me.btnRicaricaTestata.Size = New System.Drawing.Size(45, 25)
        Me.btnRicaricaTestata.TabIndex = 91
        Me.btnRicaricaTestata.ToolTipText = "Aggiorna vista righe inventariate"
        Me.btnRicaricaTestata.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'Attuale
        '
        Me.Attuale.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Attuale.Enabled = False
        Me.Attuale.ImageSize = New System.Drawing.Size(8, 8)
        Me.Attuale.Location = New System.Drawing.Point(0, 114)
        Me.Attuale.Margin = New System.Windows.Forms.Padding(0)
        Me.Attuale.Name = "Attuale"
        Me.Attuale.PanelFormatStyle.BackColor = System.Drawing.Color.Transparent
        Me.Attuale.Size = New System.Drawing.Size(191, 183)
        Me.Attuale.TabDisplay = Janus.Windows.UI.Tab.TabDisplay.ImageAndText
        Me.Attuale.TabIndex = 47
        Me.Attuale.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.UiTabPage1, Me.UiTabPage2})
        Me.Attuale.TabsStateStyles.FormatStyle.BackColor = System.Drawing.Color.Transparent
        Me.Attuale.TabStripAlignment = Janus.Windows.UI.Tab.TabStripAlignment.Bottom
        Me.Attuale.VisualStyle = Janus.Windows.UI.Tab.TabVisualStyle.Office2003
        '
        'UiTabPage1
        '
        Me.UiTabPage1.Controls.Add(Me.cmbStagione)
        Me.UiTabPage1.Controls.Add(Me.txtAnno)
        Me.UiTabPage1.Controls.Add(Me.txtIdArticolo)
        Me.UiTabPage1.Controls.Add(Me.txtPrezzo)
        Me.UiTabPage1.Controls.Add(Me.txtQuantita)
        Me.UiTabPage1.Controls.Add(Me.Label14)
        Me.UiTabPage1.Controls.Add(Me.Label13)
        Me.UiTabPage1.Controls.Add(Me.cmbColore)
        Me.UiTabPage1.Controls.Add(Me.cmbTaglia)
        Me.UiTabPage1.Controls.Add(Me.Label11)
        Me.UiTabPage1.Controls.Add(Me.Label10)
        Me.UiTabPage1.Controls.Add(Me.btnConf)
        Me.UiTabPage1.Controls.Add(Me.txtDescrizione)
        Me.UiTabPage1.Controls.Add(Me.txtCodice)
        Me.UiTabPage1.Controls.Add(Me.Label9)
        Me.UiTabPage1.Controls.Add(Me.Label8)
        Me.UiTabPage1.Controls.Add(Me.Label7)
        Me.UiTabPage1.Controls.Add(Me.Label6)
        Me.UiTabPage1.Location = New System.Drawing.Point(1, 1)
        Me.UiTabPage1.Name = "UiTabPage1"
        Me.UiTabPage1.Size = New System.Drawing.Size(168, 181)
        Me.UiTabPage1.TabStop = True
        Me.UiTabPage1.Text = "Attuale"
        '
        'cmbStagione
        '
        Me.cmbStagione.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbStagione.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        GridEXLayout7.LayoutString = resources.GetString("cmbStagione_DesignTimeLayout.LayoutString")
        Me.cmbStagione.DesignTimeLayout = GridEXLayout7
        Me.cmbStagione.DisplayMember = "Codice"
        Me.cmbStagione.Location = New System.Drawing.Point(39, 127)
        Me.cmbStagione.Name = "cmbStagione"
        Me.cmbStagione.SelectedIndex = -1
        Me.cmbStagione.SelectedItem = Nothing
        Me.cmbStagione.Size = New System.Drawing.Size(46, 21)
        Me.cmbStagione.TabIndex = 6
        Me.cmbStagione.ValueMember = "Codice"
        '
        'txtAnno
        '
        Me.txtAnno.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtAnno.Location = New System.Drawing.Point(5, 127)
        Me.txtAnno.MaxLength = 2
        Me.txtAnno.Name = "txtAnno"
        Me.txtAnno.Size = New System.Drawing.Size(28, 21)
        Me.txtAnno.TabIndex = 5
        '
        'txtIdArticolo
        '
        Me.txtIdArticolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtIdArticolo.Location = New System.Drawing.Point(59, 156)
        Me.txtIdArticolo.Name = "txtIdArticolo"
        Me.txtIdArticolo.Size = New System.Drawing.Size(54, 21)
        Me.txtIdArticolo.TabIndex = 97
        Me.txtIdArticolo.Visible = False
        '
        'txtPrezzo
        '
        Me.txtPrezzo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtPrezzo.DecimalDigits = 2
        Me.txtPrezzo.Location = New System.Drawing.Point(113, 127)
        Me.txtPrezzo.MaxLength = 2
        Me.txtPrezzo.Name = "txtPrezzo"
        Me.txtPrezzo.Size = New System.Drawing.Size(48, 21)
        Me.txtPrezzo.TabIndex = 7
        Me.txtPrezzo.Text = "0,00"
        Me.txtPrezzo.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'txtQuantita
        '
        Me.txtQuantita.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtQuantita.DecimalDigits = 0
        Me.txtQuantita.Location = New System.Drawing.Point(129, 90)
        Me.txtQuantita.MaxLength = 2
        Me.txtQuantita.Name = "txtQuantita"
        Me.txtQuantita.Size = New System.Drawing.Size(32, 21)
        Me.txtQuantita.TabIndex = 4
        Me.txtQuantita.Text = "0"
        Me.txtQuantita.Value = CType(0, UInteger)
        Me.txtQuantita.ValueType = Janus.Windows.GridEX.NumericEditValueType.UInteger
        '
        'Label14
        '
        Me.Label14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(5, 113)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(32, 13)
        Me.Label14.TabIndex = 95
        Me.Label14.Text = "Anno"
        '
        'Label13
        '
        Me.Label13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(39, 113)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(33, 13)
        Me.Label13.TabIndex = 94
        Me.Label13.Text = "Stag."
        '
        'cmbColore
        '
        Me.cmbColore.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbColore.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        GridEXLayout10.LayoutString = resources.GetString("cmbColore_DesignTimeLayout.LayoutString")
        Me.cmbColore.DesignTimeLayout = GridEXLayout10
        Me.cmbColore.DisplayMember = "Descrizione"
        Me.cmbColore.Location = New System.Drawing.Point(65, 90)
        Me.cmbColore.Name = "cmbColore"
        Me.cmbColore.SelectedIndex = -1
        Me.cmbColore.SelectedItem = Nothing
        Me.cmbColore.Size = New System.Drawing.Size(56, 21)
        Me.cmbColore.TabIndex = 3
        Me.cmbColore.ValueMember = "Codice"
        '
        'cmbTaglia
        '
        Me.cmbTaglia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        GridEXLayout1.LayoutString = resources.GetString("cmbTaglia_DesignTimeLayout.LayoutString")
        Me.cmbTaglia.DesignTimeLayout = GridEXLayout1
        Me.cmbTaglia.DisplayMember = "Descrizione"
        Me.cmbTaglia.Location = New System.Drawing.Point(5, 90)
        Me.cmbTaglia.Name = "cmbTaglia"
        Me.cmbTaglia.SelectedIndex = -1
        Me.cmbTaglia.SelectedItem = Nothing
        Me.cmbTaglia.Size = New System.Drawing.Size(56, 21)
        Me.cmbTaglia.TabIndex = 2
        Me.cmbTaglia.ValueMember = "Codice"
        '
        'Label11
        '
        Me.Label11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(110, 113)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(22, 13)
        Me.Label11.TabIndex = 93
        Me.Label11.Text = "Prz"
        '
        'Label10
        '
        Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(125, 76)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(25, 13)
        Me.Label10.TabIndex = 92
        Me.Label10.Text = "Qtà"
        '
        'btnConf
        '
        Me.btnConf.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnConf.Image = Global.DorvoRio.My.Resources.Resources.bottone_ok_24
        Me.btnConf.Location = New System.Drawing.Point(118, 153)
        Me.btnConf.Name = "btnConf"
        Me.btnConf.Size = New System.Drawing.Size(45, 25)
        Me.btnConf.TabIndex = 8
        Me.btnConf.ToolTipText = "Inserisci nuova riga inventariata"
        Me.btnConf.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'txtDescrizione
        '
        Me.txtDescrizione.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtDescrizione.Location = New System.Drawing.Point(5, 52)
        Me.txtDescrizione.Name = "txtDescrizione"
        Me.txtDescrizione.Size = New System.Drawing.Size(156, 21)
        Me.txtDescrizione.TabIndex = 1
        '
        'txtCodice
        '
        Me.txtCodice.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtCodice.Location = New System.Drawing.Point(5, 15)
        Me.txtCodice.Name = "txtCodice"
        Me.txtCodice.Size = New System.Drawing.Size(156, 21)
        Me.txtCodice.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(5, 38)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(61, 13)
        Me.Label9.TabIndex = 86
        Me.Label9.Text = "Descrizione"
        '
        'Label8
        '
        Me.Label8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(65, 76)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 13)
        Me.Label8.TabIndex = 85
        Me.Label8.Text = "Colore"
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(5, 76)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 13)
        Me.Label7.TabIndex = 82
        Me.Label7.Text = "Taglia"
        '
        'Label6
        '
        Me.Label6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(5, 1)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 81
        Me.Label6.Text = "Codice"
        '
        'UiTabPage2
        '
        Me.UiTabPage2.Controls.Add(Me.txtViewAnno)
        Me.UiTabPage2.Controls.Add(Me.txtViewTaglia)
        Me.UiTabPage2.Controls.Add(Me.txtViewColore)
        Me.UiTabPage2.Controls.Add(Me.txtViewStagione)
        Me.UiTabPage2.Controls.Add(Me.txtViewPrezzo)
        Me.UiTabPage2.Controls.Add(Me.Label22)
        Me.UiTabPage2.Controls.Add(Me.txtViewQta)
        Me.UiTabPage2.Controls.Add(Me.Label21)
        Me.UiTabPage2.Controls.Add(Me.Label20)
        Me.UiTabPage2.Controls.Add(Me.Label15)
        Me.UiTabPage2.Controls.Add(Me.Label19)
        Me.UiTabPage2.Controls.Add(Me.Label16)
        Me.UiTabPage2.Controls.Add(Me.txtViewCodice)
        Me.UiTabPage2.Controls.Add(Me.txtViewDescrizione)
        Me.UiTabPage2.Controls.Add(Me.Label18)
        Me.UiTabPage2.Controls.Add(Me.Label17)
        Me.UiTabPage2.Location = New System.Drawing.Point(1, 1)
        Me.UiTabPage2.Name = "UiTabPage2"
        Me.UiTabPage2.Size = New System.Drawing.Size(168, 181)
        Me.UiTabPage2.TabStop = True
        Me.UiTabPage2.Text = "Ultimo"
        '
        'txtViewAnno
        '
        Me.txtViewAnno.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtViewAnno.Location = New System.Drawing.Point(5, 127)
        Me.txtViewAnno.Name = "txtViewAnno"
        Me.txtViewAnno.ReadOnly = True
        Me.txtViewAnno.Size = New System.Drawing.Size(28, 21)
        Me.txtViewAnno.TabIndex = 115
        '
        'txtViewTaglia
        '
        Me.txtViewTaglia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtViewTaglia.Location = New System.Drawing.Point(5, 90)
        Me.txtViewTaglia.Name = "txtViewTaglia"
        Me.txtViewTaglia.ReadOnly = True
        Me.txtViewTaglia.Size = New System.Drawing.Size(56, 21)
        Me.txtViewTaglia.TabIndex = 114
        '
        'txtViewColore
        '
        Me.txtViewColore.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtViewColore.Location = New System.Drawing.Point(65, 90)
        Me.txtViewColore.Name = "txtViewColore"
        Me.txtViewColore.ReadOnly = True
        Me.txtViewColore.Size = New System.Drawing.Size(56, 21)
        Me.txtViewColore.TabIndex = 113
        '
        'txtViewStagione
        '
        Me.txtViewStagione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtViewStagione.Location = New System.Drawing.Point(39, 127)
        Me.txtViewStagione.Name = "txtViewStagione"
        Me.txtViewStagione.ReadOnly = True
        Me.txtViewStagione.Size = New System.Drawing.Size(46, 21)
        Me.txtViewStagione.TabIndex = 112
        '
        'txtViewPrezzo
        '
        Me.txtViewPrezzo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtViewPrezzo.BackColor = System.Drawing.SystemColors.Control
        Me.txtViewPrezzo.DecimalDigits = 2
        Me.txtViewPrezzo.Location = New System.Drawing.Point(113, 127)
        Me.txtViewPrezzo.MaxLength = 2
        Me.txtViewPrezzo.Name = "txtViewPrezzo"
        Me.txtViewPrezzo.ReadOnly = True
        Me.txtViewPrezzo.Size = New System.Drawing.Size(48, 21)
        Me.txtViewPrezzo.TabIndex = 106
        Me.txtViewPrezzo.Text = "0,00"
        Me.txtViewPrezzo.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label22
        '
        Me.Label22.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Location = New System.Drawing.Point(5, 1)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(39, 13)
        Me.Label22.TabIndex = 98
        Me.Label22.Text = "Codice"
        '
        'txtViewQta
        '
        Me.txtViewQta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtViewQta.BackColor = System.Drawing.SystemColors.Control
        Me.txtViewQta.DecimalDigits = 0
        Me.txtViewQta.Location = New System.Drawing.Point(129, 90)
        Me.txtViewQta.MaxLength = 2
        Me.txtViewQta.Name = "txtViewQta"
        Me.txtViewQta.ReadOnly = True
        Me.txtViewQta.Size = New System.Drawing.Size(32, 21)
        Me.txtViewQta.TabIndex = 107
        Me.txtViewQta.Text = "0"
        Me.txtViewQta.Value = CType(0, UInteger)
        Me.txtViewQta.ValueType = Janus.Windows.GridEX.NumericEditValueType.UInteger
        '
        'Label21
        '
        Me.Label21.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(5, 76)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(35, 13)
        Me.Label21.TabIndex = 99
        Me.Label21.Text = "Taglia"
        '
        'Label20
        '
        Me.Label20.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Location = New System.Drawing.Point(65, 76)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(38, 13)
        Me.Label20.TabIndex = 102
        Me.Label20.Text = "Colore"
        '
        'Label15
        '
        Me.Label15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(5, 113)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(32, 13)
        Me.Label15.TabIndex = 111
        Me.Label15.Text = "Anno"
        '
        'Label19
        '
        Me.Label19.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(5, 38)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(61, 13)
        Me.Label19.TabIndex = 103
        Me.Label19.Text = "Descrizione"
        '
        'Label16
        '
        Me.Label16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Location = New System.Drawing.Point(39, 113)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(33, 13)
        Me.Label16.TabIndex = 110
        Me.Label16.Text = "Stag."
        '
        'txtViewCodice
        '
        Me.txtViewCodice.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtViewCodice.Location = New System.Drawing.Point(5, 15)
        Me.txtViewCodice.Name = "txtViewCodice"
        Me.txtViewCodice.ReadOnly = True
        Me.txtViewCodice.Size = New System.Drawing.Size(156, 21)
        Me.txtViewCodice.TabIndex = 97
        '
        'txtViewDescrizione
        '
        Me.txtViewDescrizione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtViewDescrizione.Location = New System.Drawing.Point(5, 52)
        Me.txtViewDescrizione.Name = "txtViewDescrizione"
        Me.txtViewDescrizione.ReadOnly = True
        Me.txtViewDescrizione.Size = New System.Drawing.Size(156, 21)
        Me.txtViewDescrizione.TabIndex = 105
        '
        'Label18
        '
        Me.Label18.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Location = New System.Drawing.Point(125, 76)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(25, 13)
        Me.Label18.TabIndex = 108
        Me.Label18.Text = "Qtà"
        '
        'Label17
        '
        Me.Label17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(110, 113)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(22, 13)
        Me.Label17.TabIndex = 109
        Me.Label17.Text = "Prz"
        '
        'grdStagioni
        '
        Me.grdStagioni.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdStagioni.AutomaticSort = False
        GridEXLayout5.LayoutString = resources.GetString("grdStagioni_DesignTimeLayout.LayoutString")
        Me.grdStagioni.DesignTimeLayout = GridEXLayout5
        Me.grdStagioni.GroupByBoxVisible = False
        Me.grdStagioni.Location = New System.Drawing.Point(5, 10)
        Me.grdStagioni.Name = "grdStagioni"
        Me.grdStagioni.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelectionSameTable
        Me.grdStagioni.Size = New System.Drawing.Size(185, 58)
        Me.grdStagioni.TabIndex = 46
        '
        'chkAuto
        '
        Me.chkAuto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkAuto.Location = New System.Drawing.Point(130, 72)
        Me.chkAuto.Name = "chkAuto"
        Me.chkAuto.Size = New System.Drawing.Size(45, 14)
        Me.chkAuto.TabIndex = 9
        Me.chkAuto.Text = "Auto"
        '
        'txtBarCode
        '
        Me.txtBarCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBarCode.Enabled = False
        Me.txtBarCode.Location = New System.Drawing.Point(6, 89)
        Me.txtBarCode.Name = "txtBarCode"
        Me.txtBarCode.Size = New System.Drawing.Size(156, 21)
        Me.txtBarCode.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "BarCode"
        '
        'UiGroupBox4
        '
        Me.UiGroupBox4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.UiGroupBox4.Controls.Add(Me.chkEscludiUltimaPCK)
        Me.UiGroupBox4.Location = New System.Drawing.Point(800, 45)
        Me.UiGroupBox4.Margin = New System.Windows.Forms.Padding(0)
        Me.UiGroupBox4.Name = "UiGroupBox4"
        Me.UiGroupBox4.Size = New System.Drawing.Size(192, 30)
        Me.UiGroupBox4.TabIndex = 3
        '
        'chkEscludiUltimaPCK
        '
        Me.chkEscludiUltimaPCK.Location = New System.Drawing.Point(5, 8)
        Me.chkEscludiUltimaPCK.Margin = New System.Windows.Forms.Padding(0)
        Me.chkEscludiUltimaPCK.Name = "chkEscludiUltimaPCK"
        Me.chkEscludiUltimaPCK.Size = New System.Drawing.Size(187, 19)
        Me.chkEscludiUltimaPCK.TabIndex = 3
        Me.chkEscludiUltimaPCK.Text = "Includi PL SOLO delle stag. selez."
        '
        'UiGroupBox5
        '
        Me.UiGroupBox5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.UiGroupBox5.Controls.Add(Me.chkStornaQtaImportate)
        Me.UiGroupBox5.Controls.Add(Me.chkSommaQtaImportate)
        Me.UiGroupBox5.Location = New System.Drawing.Point(800, 0)
        Me.UiGroupBox5.Margin = New System.Windows.Forms.Padding(0)
        Me.UiGroupBox5.Name = "UiGroupBox5"
        Me.UiGroupBox5.Size = New System.Drawing.Size(192, 45)
        Me.UiGroupBox5.TabIndex = 92
        '
        'chkStornaQtaImportate
        '
        Me.chkStornaQtaImportate.Location = New System.Drawing.Point(5, 25)
        Me.chkStornaQtaImportate.Name = "chkStornaQtaImportate"
        Me.chkStornaQtaImportate.Size = New System.Drawing.Size(179, 15)
        Me.chkStornaQtaImportate.TabIndex = 3
        Me.chkStornaQtaImportate.Text = "Storna i dati importati"
        '
        'chkSommaQtaImportate
        '
        Me.chkSommaQtaImportate.Location = New System.Drawing.Point(5, 8)
        Me.chkSommaQtaImportate.Name = "chkSommaQtaImportate"
        Me.chkSommaQtaImportate.Size = New System.Drawing.Size(179, 15)
        Me.chkSommaQtaImportate.TabIndex = 3
        Me.chkSommaQtaImportate.Text = "Somma i dati importati"
        '
        'gRaggruppamento
        '
        Me.gRaggruppamento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gRaggruppamento.BackColor = System.Drawing.Color.Transparent
        Me.gRaggruppamento.Controls.Add(Me.chkRaggruppo)
        Me.gRaggruppamento.Location = New System.Drawing.Point(680, 410)
        Me.gRaggruppamento.Name = "gRaggruppamento"
        Me.gRaggruppamento.Size = New System.Drawing.Size(111, 47)
        Me.gRaggruppamento.TabIndex = 4
        Me.gRaggruppamento.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'chkRaggruppo
        '
        Me.chkRaggruppo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkRaggruppo.Location = New System.Drawing.Point(4, 9)
        Me.chkRaggruppo.Name = "chkRaggruppo"
        Me.chkRaggruppo.Size = New System.Drawing.Size(105, 36)
        Me.chkRaggruppo.TabIndex = 3
        Me.chkRaggruppo.Text = "Ordina i dati come nelle stampe"
        '
        'Applica
        '
        Me.Applica.Key = "Applica"
        Me.Applica.Name = "Applica"
        Me.Applica.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.Applica.Text = "Applica - F10"
        '
        'Esci
        '
        Me.Esci.Key = "Esci"
        Me.Esci.Name = "Esci"
        Me.Esci.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.Esci.Text = "Esci - F4"
        '
        'DBNegozioBindingSource
        '
        Me.DBNegozioBindingSource.DataSource = GetType(DorvoRio.DBNegozio)
        '
        'cmdImportaFileInventario
        '
        Me.cmdImportaFileInventario.Key = "cmdImportaFileInventario"
        Me.cmdImportaFileInventario.Name = "cmdImportaFileInventario"
        Me.cmdImportaFileInventario.Shortcut = System.Windows.Forms.Shortcut.F6
        Me.cmdImportaFileInventario.Text = "Importa File Inv. - F6"
        '
        'cmdNuovoInventario
        '
        Me.cmdNuovoInventario.Key = "cmdNuovoInventario"
        Me.cmdNuovoInventario.Name = "cmdNuovoInventario"
        Me.cmdNuovoInventario.Shortcut = System.Windows.Forms.Shortcut.F7
        Me.cmdNuovoInventario.Text = "Nuovo Inv. - F7"
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox2.Controls.Add(Me.cmbStagioneEsclusa)
        Me.UiGroupBox2.Controls.Add(Me.chkEscludiStagione)
        Me.UiGroupBox2.Controls.Add(Me.cmbIDNegozio)
        Me.UiGroupBox2.Controls.Add(Me.checkNegozio)
        Me.UiGroupBox2.Location = New System.Drawing.Point(315, 382)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(359, 75)
        Me.UiGroupBox2.TabIndex = 84
        Me.UiGroupBox2.Text = "Filtro"
        Me.UiGroupBox2.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'cmbStagioneEsclusa
        '
        Me.cmbStagioneEsclusa.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDown
        GridEXLayout3.LayoutString = resources.GetString("cmbStagioneEsclusa_DesignTimeLayout.LayoutString")
        Me.cmbStagioneEsclusa.DesignTimeLayout = GridEXLayout3
        Me.cmbStagioneEsclusa.DisplayMember = "Collezione"
        Me.cmbStagioneEsclusa.Location = New System.Drawing.Point(172, 44)
        Me.cmbStagioneEsclusa.Name = "cmbStagioneEsclusa"
        Me.cmbStagioneEsclusa.SelectedIndex = -1
        Me.cmbStagioneEsclusa.SelectedItem = Nothing
        Me.cmbStagioneEsclusa.Size = New System.Drawing.Size(67, 21)
        Me.cmbStagioneEsclusa.TabIndex = 6
        Me.cmbStagioneEsclusa.ValueMember = "Stagione"
        '
        'chkEscludiStagione
        '
        Me.chkEscludiStagione.BackColor = System.Drawing.Color.Transparent
        Me.chkEscludiStagione.Location = New System.Drawing.Point(6, 44)
        Me.chkEscludiStagione.Name = "chkEscludiStagione"
        Me.chkEscludiStagione.Size = New System.Drawing.Size(160, 23)
        Me.chkEscludiStagione.TabIndex = 5
        Me.chkEscludiStagione.Text = "Escludi articoli della stagione"
        Me.chkEscludiStagione.VisualStyle = Janus.Windows.UI.VisualStyle.TwoTone
        '
        'cmbIDNegozio
        '
        Me.cmbIDNegozio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbIDNegozio.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDown
        GridEXLayout6.LayoutString = resources.GetString("cmbIDNegozio_DesignTimeLayout.LayoutString")
        Me.cmbIDNegozio.DesignTimeLayout = GridEXLayout6
        Me.cmbIDNegozio.DisplayMember = "Descrizione"
        Me.cmbIDNegozio.Location = New System.Drawing.Point(91, 17)
        Me.cmbIDNegozio.Name = "cmbIDNegozio"
        Me.cmbIDNegozio.SelectedIndex = -1
        Me.cmbIDNegozio.SelectedItem = Nothing
        Me.cmbIDNegozio.Size = New System.Drawing.Size(252, 21)
        Me.cmbIDNegozio.TabIndex = 4
        Me.cmbIDNegozio.ValueMember = "Negozio"
        '
        'checkNegozio
        '
        Me.checkNegozio.BackColor = System.Drawing.Color.Transparent
        Me.checkNegozio.Location = New System.Drawing.Point(7, 16)
        Me.checkNegozio.Name = "checkNegozio"
        Me.checkNegozio.Size = New System.Drawing.Size(83, 23)
        Me.checkNegozio.TabIndex = 3
        Me.checkNegozio.Text = "Negozio - F7"
        Me.checkNegozio.VisualStyle = Janus.Windows.UI.VisualStyle.TwoTone
        '
        'FiltraPerNegozio
        '
        Me.FiltraPerNegozio.Key = "FiltraPerNegozio"
        Me.FiltraPerNegozio.Name = "FiltraPerNegozio"
        Me.FiltraPerNegozio.Shortcut = System.Windows.Forms.Shortcut.F7
        Me.FiltraPerNegozio.Text = "Filtra per Negozio"
        '
        'cmdCompletaInventario
        '
        Me.cmdCompletaInventario.Key = "cmdCompletaInventario"
        Me.cmdCompletaInventario.Name = "cmdCompletaInventario"
        Me.cmdCompletaInventario.Shortcut = System.Windows.Forms.Shortcut.F12
        Me.cmdCompletaInventario.Text = "Completa Inv. - F12"
        '
        'cmdConfrontaGiacenza
        '
        Me.cmdConfrontaGiacenza.Key = "cmdConfrontaGiacenza"
        Me.cmdConfrontaGiacenza.Name = "cmdConfrontaGiacenza"
        Me.cmdConfrontaGiacenza.Shortcut = System.Windows.Forms.Shortcut.F11
        Me.cmdConfrontaGiacenza.Text = "Confronta Giacenza"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Red
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(64, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        SuperTipSettings1.HeaderText = "Riga di colore rosso:"
        SuperTipSettings1.ImageListProvider = Nothing
        SuperTipSettings1.Text = "Indica gli articoli presenti nell'anagrafica del server ma non trovati in fase di" & _
            " inventario."
        Me.STRosso.SetSuperTip(Me.Label1, SuperTipSettings1)
        Me.Label1.TabIndex = 85
        Me.Label1.Text = "_______"
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox1.Controls.Add(Me.Label12)
        Me.UiGroupBox1.Controls.Add(Me.Label4)
        Me.UiGroupBox1.Controls.Add(Me.Label3)
        Me.UiGroupBox1.Controls.Add(Me.Label2)
        Me.UiGroupBox1.Controls.Add(Me.Label1)
        Me.UiGroupBox1.Location = New System.Drawing.Point(20, 409)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(290, 47)
        Me.UiGroupBox1.TabIndex = 86
        Me.UiGroupBox1.Text = "Legenda (sposta il puntatore sul colore per informazioni)"
        Me.UiGroupBox1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Yellow
        Me.Label12.ForeColor = System.Drawing.Color.Yellow
        Me.Label12.Location = New System.Drawing.Point(121, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(49, 13)
        SuperTipSettings5.HeaderText = "Riga di colore giallo intenso:"
        SuperTipSettings5.ImageListProvider = Nothing
        SuperTipSettings5.Text = "Indica gli articoli non individuati dai client e presenti nel server in quantità n" & _
            "egativa.."
        Me.STRGialloBrillante.SetSuperTip(Me.Label12, SuperTipSettings5)
        Me.Label12.TabIndex = 89
        Me.Label12.Text = "_______"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(235, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 13)
        SuperTipSettings4.HeaderText = "Riga di colore nero:"
        SuperTipSettings4.ImageListProvider = Nothing
        SuperTipSettings4.Text = "Indica gli articoli trovati in fase di inventario ma che non esistono nel server."
        Me.STVerde.SetSuperTip(Me.Label4, SuperTipSettings4)
        Me.Label4.TabIndex = 88
        Me.Label4.Text = "_______"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(178, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        SuperTipSettings3.HeaderText = "Riga di colore verde:"
        SuperTipSettings3.ImageListProvider = Nothing
        SuperTipSettings3.Text = "Indica gli articoli con quantita di giacenza e di inventario uguale."
        Me.STVerde.SetSuperTip(Me.Label3, SuperTipSettings3)
        Me.Label3.TabIndex = 87
        Me.Label3.Text = "_______"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(7, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 13)
        SuperTipSettings2.HeaderText = "Riga di colore giallo:"
        SuperTipSettings2.ImageListProvider = Nothing
        SuperTipSettings2.Text = "Indica gli articoli con la quantità di inventario e la quantità di giacenza diver" & _
            "sa."
        Me.STGiallo.SetSuperTip(Me.Label2, SuperTipSettings2)
        Me.Label2.TabIndex = 86
        Me.Label2.Text = "_______"
        '
        'STRosso
        '
        Me.STRosso.AutoPopDelay = 6000
        Me.STRosso.ImageList = Nothing
        '
        'STGiallo
        '
        Me.STGiallo.AutoPopDelay = 6000
        Me.STGiallo.ImageList = Nothing
        '
        'STVerde
        '
        Me.STVerde.AutoPopDelay = 6000
        Me.STVerde.ImageList = Nothing
        '
        'STNero
        '
        Me.STNero.AutoPopDelay = 6000
        Me.STNero.ImageList = Nothing
        '
        'BindingNavigator1
        '
        Me.BindingNavigator1.AddNewItem = Nothing
        Me.BindingNavigator1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.BindingNavigator1.BindingSource = Me.DBMovimentiInventarioBindingSource
        Me.BindingNavigator1.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigator1.DeleteItem = Nothing
        Me.BindingNavigator1.Dock = System.Windows.Forms.DockStyle.None
        Me.BindingNavigator1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2})
        Me.BindingNavigator1.Location = New System.Drawing.Point(55, 381)
        Me.BindingNavigator1.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BindingNavigator1.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BindingNavigator1.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BindingNavigator1.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BindingNavigator1.Name = "BindingNavigator1"
        Me.BindingNavigator1.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigator1.Size = New System.Drawing.Size(111, 25)
        Me.BindingNavigator1.TabIndex = 87
        Me.BindingNavigator1.Text = "BindingNavigator1"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(34, 22)
        Me.BindingNavigatorCountItem.Text = "di {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Numero totale di elementi"
        '
        'BindingNavigatorMoveFirstItem
        '
        Me.BindingNavigatorMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
        Me.BindingNavigatorMoveFirstItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveFirstItem.Text = "Sposta in prima posizione"
        '
        'BindingNavigatorMoveLastItem
        '
        Me.BindingNavigatorMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
        Me.BindingNavigatorMoveLastItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveLastItem.Text = "Sposta in ultima posizione"
        '
        'BindingNavigatorMoveNextItem
        '
        Me.BindingNavigatorMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextItem.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
        Me.BindingNavigatorMoveNextItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveNextItem.Text = "Sposta avanti"
        '
        'BindingNavigatorMovePreviousItem
        '
        Me.BindingNavigatorMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
        Me.BindingNavigatorMovePreviousItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMovePreviousItem.Text = "Sposta indietro"
        '
        'BindingNavigatorPositionItem
        '
        Me.BindingNavigatorPositionItem.AccessibleName = "Posizione"
        Me.BindingNavigatorPositionItem.AutoSize = False
        Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
        Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(50, 21)
        Me.BindingNavigatorPositionItem.Text = "0"
        Me.BindingNavigatorPositionItem.ToolTipText = "Posizione corrente"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
        Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'btnImpostaStampa
        '
        Me.btnImpostaStampa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImpostaStampa.Image = Global.DorvoRio.My.Resources.Resources.PrintSetupHS
        Me.btnImpostaStampa.Location = New System.Drawing.Point(797, 413)
        Me.btnImpostaStampa.Name = "btnImpostaStampa"
        Me.btnImpostaStampa.Size = New System.Drawing.Size(102, 23)
        Me.btnImpostaStampa.TabIndex = 89
        Me.btnImpostaStampa.Text = "Imposta - F8"
        Me.btnImpostaStampa.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'btnStampa
        '
        Me.btnStampa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStampa.Image = Global.DorvoRio.My.Resources.Resources.stampa_24
        Me.btnStampa.Location = New System.Drawing.Point(905, 413)
        Me.btnStampa.Name = "btnStampa"
        Me.btnStampa.Size = New System.Drawing.Size(102, 23)
        Me.btnStampa.TabIndex = 88
        Me.btnStampa.Text = "Stampa - F9"
        Me.btnStampa.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'GridEXPrintDocument1
        '
        Me.GridEXPrintDocument1.FitColumns = Janus.Windows.GridEX.FitColumnsMode.SizingColumns
        Me.GridEXPrintDocument1.FooterDistance = 50
        Me.GridEXPrintDocument1.GridEX = Me.grdMovInv
        Me.GridEXPrintDocument1.HeaderDistance = 50
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Document = Me.GridEXPrintDocument1
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'PageSetupDialog1
        '
        Me.PageSetupDialog1.Document = Me.GridEXPrintDocument1
        '
        'cmdEsportaAnagrafica
        '
        Me.cmdEsportaAnagrafica.Key = "cmdEsportaAnagrafica"
        Me.cmdEsportaAnagrafica.Name = "cmdEsportaAnagrafica"
        Me.cmdEsportaAnagrafica.Text = "Esp. Anagrafica"
        '
        'UiButton1
        '
        Me.UiButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.UiButton1.Image = Global.DorvoRio.My.Resources.Resources.sync_out_24
        Me.UiButton1.Location = New System.Drawing.Point(19, 381)
        Me.UiButton1.Name = "UiButton1"
        Me.UiButton1.Size = New System.Drawing.Size(33, 25)
        Me.UiButton1.TabIndex = 40
        Me.UiButton1.ToolTipText = "Cambia dalla vista generale al dettaglio o viceversa."
        '
        'STRGialloBrillante
        '
        Me.STRGialloBrillante.AutoPopDelay = 6000
        Me.STRGialloBrillante.ImageList = Nothing
        '
        'cmdSyncGiacenzaNegozio
        '
        Me.cmdSyncGiacenzaNegozio.Key = "cmdSyncGiacenzaNegozio"
        Me.cmdSyncGiacenzaNegozio.Name = "cmdSyncGiacenzaNegozio"
        Me.cmdSyncGiacenzaNegozio.Text = "Esp. Giacenza (Gestionale)"
        '
        'cmdImportaFileInventario1
        '
        Me.cmdImportaFileInventario1.Key = "cmdImportaFileInventario"
        Me.cmdImportaFileInventario1.Name = "cmdImportaFileInventario1"
        Me.cmdImportaFileInventario1.Shortcut = System.Windows.Forms.Shortcut.F6
        '
        'Separator1
        '
        Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator1.Key = "Separator"
        Me.Separator1.Name = "Separator1"
        '
        'cmdNuovoInventario1
        '
        Me.cmdNuovoInventario1.Key = "cmdNuovoInventario"
        Me.cmdNuovoInventario1.Name = "cmdNuovoInventario1"
        '
        'Separator2
        '
        Me.Separator2.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator2.Key = "Separator"
        Me.Separator2.Name = "Separator2"
        '
        'cmdCompletaInventario1
        '
        Me.cmdCompletaInventario1.Key = "cmdCompletaInventario"
        Me.cmdCompletaInventario1.Name = "cmdCompletaInventario1"
        '
        'Separator3
        '
        Me.Separator3.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator3.Key = "Separator"
        Me.Separator3.Name = "Separator3"
        '
        'cmdConfrontaGiacenza1
        '
        Me.cmdConfrontaGiacenza1.Key = "cmdConfrontaGiacenza"
        Me.cmdConfrontaGiacenza1.Name = "cmdConfrontaGiacenza1"
        Me.cmdConfrontaGiacenza1.Text = "Ricalcola Giacenza - F11"
        '
        'Separator4
        '
        Me.Separator4.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator4.Key = "Separator"
        Me.Separator4.Name = "Separator4"
        '
        'cmdEsportaAnagrafica1
        '
        Me.cmdEsportaAnagrafica1.Key = "cmdEsportaAnagrafica"
        Me.cmdEsportaAnagrafica1.Name = "cmdEsportaAnagrafica1"
        Me.cmdEsportaAnagrafica1.Text = "Esp. Dati"
        Me.cmdEsportaAnagrafica1.ToolTipText = "Esporta file articoli per il palmare"
        '
        'cmdSyncArticoli
        '
        Me.cmdSyncArticoli.Key = "cmdSyncArticoli"
        Me.cmdSyncArticoli.Name = "cmdSyncArticoli"
        Me.cmdSyncArticoli.Text = "Sync Articoli (Gestionale)"
        '
        'cmdBarLibri
        '
        Me.cmdBarLibri.CommandBarType = Janus.Windows.UI.CommandBars.CommandBarType.Menu
        Me.cmdBarLibri.CommandManager = Me.cmdViewManager
        Me.cmdBarLibri.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdSyncGiacenzaNegozio1, Me.Separator7, Me.cmdSyncArticoli1, Me.Separator8, Me.cmdGeneraVendite1, Me.Separator9})
        Me.cmdBarLibri.Key = "cmdBarLibri"
        Me.cmdBarLibri.Location = New System.Drawing.Point(0, 26)
        Me.cmdBarLibri.Name = "cmdBarLibri"
        Me.cmdBarLibri.RowIndex = 1
        Me.cmdBarLibri.Size = New System.Drawing.Size(1024, 26)
        Me.cmdBarLibri.Text = "CommandBar1"
        '
        'cmdSyncGiacenzaNegozio1
        '
        Me.cmdSyncGiacenzaNegozio1.Key = "cmdSyncGiacenzaNegozio"
        Me.cmdSyncGiacenzaNegozio1.Name = "cmdSyncGiacenzaNegozio1"
        '
        'Separator7
        '
        Me.Separator7.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator7.Key = "Separator"
        Me.Separator7.Name = "Separator7"
        '
        'cmdSyncArticoli1
        '
        Me.cmdSyncArticoli1.Key = "cmdSyncArticoli"
        Me.cmdSyncArticoli1.Name = "cmdSyncArticoli1"
        '
        'Separator8
        '
        Me.Separator8.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator8.Key = "Separator"
        Me.Separator8.Name = "Separator8"
        '
        'cmdGeneraVendite1
        '
        Me.cmdGeneraVendite1.Key = "cmdGeneraVendite"
        Me.cmdGeneraVendite1.Name = "cmdGeneraVendite1"
        '
        'Separator9
        '
        Me.Separator9.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator9.Key = "Separator"
        Me.Separator9.Name = "Separator9"
        '
        'cmdGeneraVendite
        '
        Me.cmdGeneraVendite.Key = "cmdGeneraVendite"
        Me.cmdGeneraVendite.Name = "cmdGeneraVendite"
        Me.cmdGeneraVendite.Text = "Genera Vendite"
        '
        'btnEsporta
        '
        Me.btnEsporta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsporta.Image = Global.DorvoRio.My.Resources.Resources.xls_24
        Me.btnEsporta.Location = New System.Drawing.Point(905, 387)
        Me.btnEsporta.Name = "btnEsporta"
        Me.btnEsporta.Size = New System.Drawing.Size(102, 23)
        Me.btnEsporta.TabIndex = 90
        Me.btnEsporta.Text = "Esporta - F3"
        Me.btnEsporta.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'GridEXExporter1
        '
        Me.GridEXExporter1.GridEX = Me.grdMovInv
        Me.GridEXExporter1.IncludeFormatStyle = False
        Me.GridEXExporter1.SheetName = "Inventario"
        '
        'cmdEsportaInXls
        '
        Me.cmdEsportaInXls.Key = "cmdEsportaInXls"
        Me.cmdEsportaInXls.Name = "cmdEsportaInXls"
        Me.cmdEsportaInXls.Shortcut = System.Windows.Forms.Shortcut.F3
        Me.cmdEsportaInXls.Text = "Esporta - F3"
        '
        'cmdCercaPerCategoria
        '
        Me.cmdCercaPerCategoria.Key = "cmdCercaPerCategoria"
        Me.cmdCercaPerCategoria.Name = "cmdCercaPerCategoria"
        Me.cmdCercaPerCategoria.Shortcut = System.Windows.Forms.Shortcut.F12
        Me.cmdCercaPerCategoria.Text = "Categorie - F12"
        '
        'Separator10
        '
        Me.Separator10.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator10.Key = "Separator"
        Me.Separator10.Name = "Separator10"
        '
        'cmdCercaPerCategoria1
        '
        Me.cmdCercaPerCategoria1.Key = "cmdCercaPerCategoria"
        Me.cmdCercaPerCategoria1.Name = "cmdCercaPerCategoria1"
        '
        'cmdCancellaInventario
        '
        Me.cmdCancellaInventario.Key = "cmdCancellaInventario"
        Me.cmdCancellaInventario.Name = "cmdCancellaInventario"
        Me.cmdCancellaInventario.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.cmdCancellaInventario.Text = "Cancella Inv. - F5"
        '
        'Separator11
        '
        Me.Separator11.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator11.Key = "Separator"
        Me.Separator11.Name = "Separator11"
        '
        'cmdCancellaInventario1
        '
        Me.cmdCancellaInventario1.Key = "cmdCancellaInventario"
        Me.cmdCancellaInventario1.Name = "cmdCancellaInventario1"
        '
        'cmdAnticipaAData
        '
        Me.cmdAnticipaAData.Key = "cmdAnticipaAData"
        Me.cmdAnticipaAData.Name = "cmdAnticipaAData"
        Me.cmdAnticipaAData.Text = "Anticipa"
        '
        'Separator12
        '
        Me.Separator12.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator12.Key = "Separator"
        Me.Separator12.Name = "Separator12"
        '
        'cmdAnticipaAData1
        '
        Me.cmdAnticipaAData1.Key = "cmdAnticipaAData"
        Me.cmdAnticipaAData1.Name = "cmdAnticipaAData1"
        '
        'cmdELContinuativi
        '
        Me.cmdELContinuativi.Key = "cmdELContinuativi"
        Me.cmdELContinuativi.Name = "cmdELContinuativi"
        Me.cmdELContinuativi.Text = "Elimina Continuativi"
        '
        'cmdELNONContinuativi
        '
        Me.cmdELNONContinuativi.Key = "cmdELNONContinuativi"
        Me.cmdELNONContinuativi.Name = "cmdELNONContinuativi"
        Me.cmdELNONContinuativi.Text = "Mantieni Solo Continativi"
        '
        'cmdElStagione
        '
        Me.cmdElStagione.Key = "cmdElStagione"
        Me.cmdElStagione.Name = "cmdElStagione"
        Me.cmdElStagione.Text = "Elimina Una Stagione"
        '
        'cmdMantieniSoloStagione
        '
        Me.cmdMantieniSoloStagione.Key = "cmdMantieniSoloStagione"
        Me.cmdMantieniSoloStagione.Name = "cmdMantieniSoloStagione"
        Me.cmdMantieniSoloStagione.Text = "Mantieni solo la Stagione"
        '
        'Separator13
        '
        Me.Separator13.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator13.Key = "Separator"
        Me.Separator13.Name = "Separator13"
        '
        'cmdGestioneDati
        '
        Me.cmdGestioneDati.CommandManager = Me.cmdViewManager
        Me.cmdGestioneDati.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdELContinuativi1, Me.Separator14, Me.cmdELNONContinuativi1, Me.Separator15, Me.cmdElStagione1, Me.Separator16, Me.cmdMantieniSoloStagione1, Me.Separator5, Me.cmdSoloArticoliConNegativi1, Me.Separator6, Me.cmdArticoliNegativi1})
        Me.cmdGestioneDati.Key = "cmdGestioneDati"
        Me.cmdGestioneDati.Location = New System.Drawing.Point(0, 52)
        Me.cmdGestioneDati.Name = "cmdGestioneDati"
        Me.cmdGestioneDati.RowIndex = 2
        Me.cmdGestioneDati.Size = New System.Drawing.Size(565, 28)
        Me.cmdGestioneDati.Text = "cmdGestioneDati"
        '
        'cmdELContinuativi1
        '
        Me.cmdELContinuativi1.Key = "cmdELContinuativi"
        Me.cmdELContinuativi1.Name = "cmdELContinuativi1"
        '
        'Separator14
        '
        Me.Separator14.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator14.Key = "Separator"
        Me.Separator14.Name = "Separator14"
        '
        'cmdELNONContinuativi1
        '
        Me.cmdELNONContinuativi1.Key = "cmdELNONContinuativi"
        Me.cmdELNONContinuativi1.Name = "cmdELNONContinuativi1"
        '
        'Separator15
        '
        Me.Separator15.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator15.Key = "Separator"
        Me.Separator15.Name = "Separator15"
        '
        'cmdElStagione1
        '
        Me.cmdElStagione1.Key = "cmdElStagione"
        Me.cmdElStagione1.Name = "cmdElStagione1"
        '
        'Separator16
        '
        Me.Separator16.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator16.Key = "Separator"
        Me.Separator16.Name = "Separator16"
        '
        'cmdMantieniSoloStagione1
        '
        Me.cmdMantieniSoloStagione1.Key = "cmdMantieniSoloStagione"
        Me.cmdMantieniSoloStagione1.Name = "cmdMantieniSoloStagione1"
        '
        'Separator5
        '
        Me.Separator5.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator5.Key = "Separator"
        Me.Separator5.Name = "Separator5"
        '
        'cmdSoloArticoliConNegativi1
        '
        Me.cmdSoloArticoliConNegativi1.Key = "cmdSoloArticoliConNegativi"
        Me.cmdSoloArticoliConNegativi1.Name = "cmdSoloArticoliConNegativi1"
        '
        'Separator6
        '
        Me.Separator6.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator6.Key = "Separator"
        Me.Separator6.Name = "Separator6"
        '
        'cmdArticoliNegativi1
        '
        Me.cmdArticoliNegativi1.Key = "cmdArticoliNegativi"
        Me.cmdArticoliNegativi1.Name = "cmdArticoliNegativi1"
        '
        'btnCollapse
        '
        Me.btnCollapse.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCollapse.Location = New System.Drawing.Point(795, 385)
        Me.btnCollapse.Name = "btnCollapse"
        Me.btnCollapse.Size = New System.Drawing.Size(44, 23)
        Me.btnCollapse.TabIndex = 91
        Me.btnCollapse.Text = "[ - ]"
        Me.btnCollapse.ToolTipText = "Chiudi i nodi della griglia"
        Me.btnCollapse.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'btnExpand
        '
        Me.btnExpand.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExpand.Location = New System.Drawing.Point(857, 386)
        Me.btnExpand.Name = "btnExpand"
        Me.btnExpand.Size = New System.Drawing.Size(44, 23)
        Me.btnExpand.TabIndex = 92
        Me.btnExpand.Text = "[ + ]"
        Me.btnExpand.ToolTipText = "Apri tutti i nodi della griglia"
        Me.btnExpand.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'cmdSoloArticoliConNegativi
        '
        Me.cmdSoloArticoliConNegativi.Key = "cmdSoloArticoliConNegativi"
        Me.cmdSoloArticoliConNegativi.Name = "cmdSoloArticoliConNegativi"
        Me.cmdSoloArticoliConNegativi.Text = "Articoli Con Negativi"
        '
        'cmdArticoliNegativi
        '
        Me.cmdArticoliNegativi.Key = "cmdArticoliNegativi"
        Me.cmdArticoliNegativi.Name = "cmdArticoliNegativi"
        Me.cmdArticoliNegativi.Text = "Articoli Negativi"
        '
        'viewInventario
        '
        Me.Name = "viewInventario"
        Me.Size = New System.Drawing.Size(1024, 581)
        Me.Controls.SetChildIndex(Me.BottomRebar1, 0)
        Me.Controls.SetChildIndex(Me.RightRebar1, 0)
        Me.Controls.SetChildIndex(Me.LeftRebar1, 0)
        Me.Controls.SetChildIndex(Me.TopRebar1, 0)
        Me.Controls.SetChildIndex(Me.uiPanelProva, 0)
        CType(Me.cmdViewManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TopRebar1.ResumeLayout(False)
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdViewMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanelProva, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelProva.ResumeLayout(False)
        Me.uiPanelProvaContainer.ResumeLayout(False)
        Me.uiPanelProvaContainer.PerformLayout()
        CType(Me.grdMovInv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DBMovimentiInventarioBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayMovInv.ResumeLayout(False)
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox3.ResumeLayout(False)
        Me.UiGroupBox3.PerformLayout()
        CType(Me.Attuale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Attuale.ResumeLayout(False)
        Me.UiTabPage1.ResumeLayout(False)
        Me.UiTabPage1.PerformLayout()
        CType(Me.cmbStagione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbColore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbTaglia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTabPage2.ResumeLayout(False)
        Me.UiTabPage2.PerformLayout()
        CType(Me.grdStagioni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox4.ResumeLayout(False)
        CType(Me.UiGroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox5.ResumeLayout(False)
        CType(Me.gRaggruppamento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gRaggruppamento.ResumeLayout(False)
        CType(Me.DBNegozioBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        Me.UiGroupBox2.PerformLayout()
        CType(Me.cmbStagioneEsclusa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbIDNegozio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        Me.UiGroupBox1.PerformLayout()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdBarLibri, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdGestioneDati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


End Class
