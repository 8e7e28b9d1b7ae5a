Partial Class frmPagamentoScontrino
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim grdBuoni_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
        Dim grdCarte_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
        Dim Janus_Windows_GridEX_EditControls_NumericEditBox_Scheme As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme
        Dim Label1 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Dim Label10 As System.Windows.Forms.Label
        Dim Label6 As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Dim Label8 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPagamentoScontrino))
        grdBuoni_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout
        grdCarte_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.edVersatoCONT = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.VisualStyleManager1 = New Janus.Windows.Common.VisualStyleManager(Me.components)
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uipBottom = New Janus.Windows.UI.Dock.UIPanel
        Me.uipBottomContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.cmdTastiera = New Janus.Windows.EditControls.UIButton
        Me.pnlTastierino = New Janus.Windows.UI.Dock.UIPanel
        Me.uiPanel0Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.cmb1 = New Janus.Windows.EditControls.UIButton
        Me.cmb2 = New Janus.Windows.EditControls.UIButton
        Me.cmb3 = New Janus.Windows.EditControls.UIButton
        Me.UiButton4 = New Janus.Windows.EditControls.UIButton
        Me.UiButton5 = New Janus.Windows.EditControls.UIButton
        Me.UiButton6 = New Janus.Windows.EditControls.UIButton
        Me.UiButton7 = New Janus.Windows.EditControls.UIButton
        Me.UiButton8 = New Janus.Windows.EditControls.UIButton
        Me.UiButton9 = New Janus.Windows.EditControls.UIButton
        Me.cmb0 = New Janus.Windows.EditControls.UIButton
        Me.btnDel = New Janus.Windows.EditControls.UIButton
        Me.UiButtonVirgola = New Janus.Windows.EditControls.UIButton
        Me.uipMain = New Janus.Windows.UI.Dock.UIPanel
        Me.uipMainContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.uiTab = New Janus.Windows.UI.Tab.UITab
        Me.tabPagamento = New Janus.Windows.UI.Tab.UITabPage
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.gbPagamenti = New Janus.Windows.EditControls.UIGroupBox
        Me.btnPagamentoCONT = New Janus.Windows.EditControls.UIButton
        Me.edVersatoALTRO = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.edVersato = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.edVersatoASSEG = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.btnPagato = New Janus.Windows.EditControls.UIButton
        Me.btnPagamentoPOS = New Janus.Windows.EditControls.UIButton
        Me.edTotaleVersato = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.edVersatoCARTA = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnPagamentoCARTA = New Janus.Windows.EditControls.UIButton
        Me.edResto = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.edVersatoPOS = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnPagamentoASSEG = New Janus.Windows.EditControls.UIButton
        Me.btnResetPagamenti = New Janus.Windows.EditControls.UIButton
        Me.btnPagamentoALTRO = New Janus.Windows.EditControls.UIButton
        Me.gDatiScontrino = New Janus.Windows.EditControls.UIGroupBox
        Me.edImportoDedotto = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.lblDeduzioneRighe = New System.Windows.Forms.Label
        Me.edTotale = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.edTotaleScontato = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.edDeduzione = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox
        Me.cmdIncrementaScontrinidiCortesia = New Janus.Windows.EditControls.UIButton
        Me.edCodiceLotteria = New Janus.Windows.GridEX.EditControls.EditBox
        Me.txtNumeroScontriniDicortesia = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.chkScontrinoDiCortesia = New Janus.Windows.EditControls.UICheckBox
        Me.tabPromozioni = New Janus.Windows.UI.Tab.UITabPage
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
        Me.btnBS_Altro = New Janus.Windows.EditControls.UIButton
        Me.cntMenu_Buoni = New Janus.Windows.UI.CommandBars.UIContextMenu
        Me.UiCommandManager1 = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
        Me.cmdFC_Elverix = New Janus.Windows.UI.CommandBars.UICommand("FC_ELVERIX")
        Me.cmdFC_Negozio = New Janus.Windows.UI.CommandBars.UICommand("FC_NEGOZIO")
        Me.cmdFC_Altro = New Janus.Windows.UI.CommandBars.UICommand("FC_ALTRO")
        Me.cmdBS_Elverix = New Janus.Windows.UI.CommandBars.UICommand("BS_ELVERIX")
        Me.cmdBS_Negozio = New Janus.Windows.UI.CommandBars.UICommand("BS_NEGOZIO")
        Me.cmdBS_Altro = New Janus.Windows.UI.CommandBars.UICommand("BS_ALTRO")
        Me.cntMenu_Carte = New Janus.Windows.UI.CommandBars.UIContextMenu
        Me.cmdFC_ELVERIX1 = New Janus.Windows.UI.CommandBars.UICommand("FC_ELVERIX")
        Me.FC_NEGOZIO1 = New Janus.Windows.UI.CommandBars.UICommand("FC_NEGOZIO")
        Me.cmdFC_Altro1 = New Janus.Windows.UI.CommandBars.UICommand("FC_ALTRO")
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar
        Me.cmdBS_Elverix1 = New Janus.Windows.UI.CommandBars.UICommand("BS_ELVERIX")
        Me.BS_NEGOZIO1 = New Janus.Windows.UI.CommandBars.UICommand("BS_NEGOZIO")
        Me.cmdBS_Altro1 = New Janus.Windows.UI.CommandBars.UICommand("BS_ALTRO")
        Me.btnBS_Negozio = New Janus.Windows.EditControls.UIButton
        Me.btnBS_Elverix = New Janus.Windows.EditControls.UIButton
        Me.grdBuoni = New Janus.Windows.GridEX.GridEX
        Me.gbCarte = New Janus.Windows.EditControls.UIGroupBox
        Me.grdCarte = New Janus.Windows.GridEX.GridEX
        Me.btnFC_Altro = New Janus.Windows.EditControls.UIButton
        Me.btnFC_Negozio = New Janus.Windows.EditControls.UIButton
        Me.btnFC_Elverix = New Janus.Windows.EditControls.UIButton
        Me.tabNote = New Janus.Windows.UI.Tab.UITabPage
        Me.edNote = New Janus.Windows.GridEX.EditControls.EditBox
        Me.UiTabPage1 = New Janus.Windows.UI.Tab.UITabPage
        Label1 = New System.Windows.Forms.Label
        Label3 = New System.Windows.Forms.Label
        Label4 = New System.Windows.Forms.Label
        Label10 = New System.Windows.Forms.Label
        Label6 = New System.Windows.Forms.Label
        Label7 = New System.Windows.Forms.Label
        Label8 = New System.Windows.Forms.Label
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uipBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uipBottom.SuspendLayout()
        Me.uipBottomContainer.SuspendLayout()
        CType(Me.pnlTastierino, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTastierino.SuspendLayout()
        Me.uiPanel0Container.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.uipMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uipMain.SuspendLayout()
        Me.uipMainContainer.SuspendLayout()
        CType(Me.uiTab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiTab.SuspendLayout()
        Me.tabPagamento.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.gbPagamenti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPagamenti.SuspendLayout()
        CType(Me.gDatiScontrino, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gDatiScontrino.SuspendLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        Me.tabPromozioni.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.cntMenu_Buoni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiCommandManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cntMenu_Carte, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdBuoni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbCarte, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbCarte.SuspendLayout()
        CType(Me.grdCarte, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabNote.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Label1.BackColor = System.Drawing.Color.Transparent
        Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label1.Location = New System.Drawing.Point(15, 70)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(83, 35)
        Label1.TabIndex = 57
        Label1.Text = "Importo Scontrino:"
        Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Label3.BackColor = System.Drawing.Color.Transparent
        Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label3.Location = New System.Drawing.Point(15, 21)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(75, 43)
        Label3.TabIndex = 65
        Label3.Text = "Importo Totale:"
        Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.BackColor = System.Drawing.Color.Transparent
        Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label4.Location = New System.Drawing.Point(270, 119)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(109, 15)
        Label4.TabIndex = 67
        Label4.Text = "Deduzione applic.:"
        Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label10.BackColor = System.Drawing.Color.Transparent
        Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label10.Location = New System.Drawing.Point(305, 32)
        Label10.Name = "Label10"
        Label10.Size = New System.Drawing.Size(68, 13)
        Label10.TabIndex = 97
        Label10.Text = "Versato:"
        Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Label6.AutoSize = True
        Label6.BackColor = System.Drawing.Color.Transparent
        Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label6.Location = New System.Drawing.Point(270, 81)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(105, 15)
        Label6.TabIndex = 69
        Label6.Text = "Importo applicato:"
        Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Label7.BackColor = System.Drawing.Color.LightCyan
        Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label7.Location = New System.Drawing.Point(15, 164)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(128, 31)
        Label7.TabIndex = 100
        Label7.Text = "IMPORTO MERCE RESA"
        Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Label8.AutoSize = True
        Label8.BackColor = System.Drawing.Color.Transparent
        Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label8.Location = New System.Drawing.Point(10, 30)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(92, 15)
        Label8.TabIndex = 70
        Label8.Text = "Codice Lotteria:"
        Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edVersatoCONT
        '
        Me.edVersatoCONT.BackColor = System.Drawing.Color.LightCyan
        Me.edVersatoCONT.ControlStyle.ControlColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.edVersatoCONT.EditMode = Janus.Windows.GridEX.NumericEditMode.Value
        Me.edVersatoCONT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edVersatoCONT.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.edVersatoCONT.FormatString = "0.00"
        Me.edVersatoCONT.Location = New System.Drawing.Point(159, 25)
        Me.edVersatoCONT.Name = "edVersatoCONT"
        Me.edVersatoCONT.ReadOnly = True
        Me.edVersatoCONT.Size = New System.Drawing.Size(85, 22)
        Me.edVersatoCONT.TabIndex = 9
        Me.edVersatoCONT.TabStop = False
        Me.edVersatoCONT.Text = "0,00"
        Me.edVersatoCONT.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edVersatoCONT.VisualStyleManager = Me.VisualStyleManager1
        '
        'VisualStyleManager1
        '
        Janus_Windows_GridEX_EditControls_NumericEditBox_Scheme.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        Janus_Windows_GridEX_EditControls_NumericEditBox_Scheme.Name = "Scheme0"
        Janus_Windows_GridEX_EditControls_NumericEditBox_Scheme.Office2007CustomColor = System.Drawing.Color.Empty
        Janus_Windows_GridEX_EditControls_NumericEditBox_Scheme.VisualStyle = Janus.Windows.Common.VisualStyle.Office2007
        Me.VisualStyleManager1.ColorSchemes.Add(Janus_Windows_GridEX_EditControls_NumericEditBox_Scheme)
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = Global.DorvoRio.My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(735, 5)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 31)
        Me.btnAnnulla.TabIndex = 0
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        Me.btnAnnulla.VisualStyleManager = Me.VisualStyleManager1
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.AllowPanelDrag = False
        Me.UiPanelManager1.AllowPanelDrop = False
        Me.UiPanelManager1.AllowPanelResize = False
        Me.UiPanelManager1.ContainerControl = Me
        Me.UiPanelManager1.DefaultPanelSettings.AutoHideButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.None
        Me.UiPanelManager1.DefaultPanelSettings.CaptionVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.CloseButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.UiPanelManager1.DefaultPanelSettings.TabAlignment = Janus.Windows.UI.Dock.TabAlignment.Top
        Me.UiPanelManager1.DefaultPanelSettings.TabStateStyles.FormatStyle.FontSize = 8.0!
        Me.UiPanelManager1.DefaultPanelSettings.TabStateStyles.FormatStyle.ForeColor = System.Drawing.Color.Black
        Me.UiPanelManager1.DefaultPanelSettings.TabStateStyles.HotFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.UiPanelManager1.DefaultPanelSettings.TabStateStyles.PressedFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.UiPanelManager1.DefaultPanelSettings.TabStateStyles.SelectedFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.UiPanelManager1.DefaultPanelSettings.TabStateStyles.SelectedFormatStyle.ForeColor = System.Drawing.Color.Black
        Me.UiPanelManager1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        Me.UiPanelManager1.VisualStyleManager = Me.VisualStyleManager1
        '
        'uipBottom
        '
        Me.uipBottom.Id = New System.Guid("3cc516ba-18f1-4f30-b62f-56b695ebdf08")
        Me.UiPanelManager1.Panels.Add(Me.uipBottom)
        '
        'pnlTastierino
        '
        Me.pnlTastierino.Id = New System.Guid("3a65b2f9-9044-4249-89aa-b2a7cdfee1e4")
        Me.UiPanelManager1.Panels.Add(Me.pnlTastierino)
        '
        'uipMain
        '
        Me.uipMain.Id = New System.Guid("20b85c33-16a5-4145-80fb-8d3a7e56c86c")
        Me.UiPanelManager1.Panels.Add(Me.uipMain)
        '
        'UiPanelManager1.Panels
        '
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("3cc516ba-18f1-4f30-b62f-56b695ebdf08"), Janus.Windows.UI.Dock.PanelDockStyle.Bottom, New System.Drawing.Size(852, 50), True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("20b85c33-16a5-4145-80fb-8d3a7e56c86c"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(545, 553), True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("3a65b2f9-9044-4249-89aa-b2a7cdfee1e4"), Janus.Windows.UI.Dock.PanelDockStyle.Right, New System.Drawing.Size(307, 553), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("85bb65a3-d386-4508-9033-857c51395202"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("3cc516ba-18f1-4f30-b62f-56b695ebdf08"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("993378be-202c-4a07-9b96-31f9a4340b0f"), Janus.Windows.UI.Dock.PanelGroupStyle.Tab, True, New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("6232129d-90e5-4aa1-b129-e4b5cf10bc69"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("fbcf0302-cd9d-41c6-9144-2552fcaa57f3"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("20b85c33-16a5-4145-80fb-8d3a7e56c86c"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("3a65b2f9-9044-4249-89aa-b2a7cdfee1e4"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uipBottom
        '
        Me.uipBottom.AllowResize = Janus.Windows.UI.InheritableBoolean.False
        Me.uipBottom.InnerContainer = Me.uipBottomContainer
        Me.uipBottom.Location = New System.Drawing.Point(3, 556)
        Me.uipBottom.Name = "uipBottom"
        Me.uipBottom.Size = New System.Drawing.Size(852, 50)
        Me.uipBottom.TabIndex = 4
        Me.uipBottom.Text = "Panel 0"
        '
        'uipBottomContainer
        '
        Me.uipBottomContainer.Controls.Add(Me.cmdTastiera)
        Me.uipBottomContainer.Controls.Add(Me.btnAnnulla)
        Me.uipBottomContainer.Location = New System.Drawing.Point(1, 5)
        Me.uipBottomContainer.Name = "uipBottomContainer"
        Me.uipBottomContainer.Size = New System.Drawing.Size(850, 44)
        Me.uipBottomContainer.TabIndex = 0
        '
        'cmdTastiera
        '
        Me.cmdTastiera.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdTastiera.Icon = CType(resources.GetObject("cmdTastiera.Icon"), System.Drawing.Icon)
        Me.cmdTastiera.Location = New System.Drawing.Point(10, 5)
        Me.cmdTastiera.Name = "cmdTastiera"
        Me.cmdTastiera.Size = New System.Drawing.Size(99, 31)
        Me.cmdTastiera.TabIndex = 7
        Me.cmdTastiera.Text = "Tastiera"
        Me.cmdTastiera.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'pnlTastierino
        '
        Me.pnlTastierino.CaptionVisible = Janus.Windows.UI.InheritableBoolean.False
        Me.pnlTastierino.InnerContainer = Me.uiPanel0Container
        Me.pnlTastierino.Location = New System.Drawing.Point(548, 3)
        Me.pnlTastierino.Name = "pnlTastierino"
        Me.pnlTastierino.Size = New System.Drawing.Size(307, 553)
        Me.pnlTastierino.TabIndex = 4
        Me.pnlTastierino.Text = "Panel 0"
        '
        'uiPanel0Container
        '
        Me.uiPanel0Container.Controls.Add(Me.TableLayoutPanel2)
        Me.uiPanel0Container.Location = New System.Drawing.Point(5, 1)
        Me.uiPanel0Container.Name = "uiPanel0Container"
        Me.uiPanel0Container.Size = New System.Drawing.Size(301, 551)
        Me.uiPanel0Container.TabIndex = 0
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.cmb1, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.cmb2, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.cmb3, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.UiButton4, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.UiButton5, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.UiButton6, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.UiButton7, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.UiButton8, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.UiButton9, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cmb0, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.btnDel, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.UiButtonVirgola, 2, 4)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 6
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.60001!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.60001!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.60001!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.60001!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.60001!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 21.99993!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(301, 551)
        Me.TableLayoutPanel2.TabIndex = 3
        '
        'cmb1
        '
        Me.cmb1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmb1.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!)
        Me.cmb1.Location = New System.Drawing.Point(3, 173)
        Me.cmb1.Name = "cmb1"
        Me.cmb1.Size = New System.Drawing.Size(93, 79)
        Me.cmb1.TabIndex = 0
        Me.cmb1.Text = "1"
        Me.cmb1.VisualStyleManager = Me.VisualStyleManager1
        '
        'cmb2
        '
        Me.cmb2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmb2.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!)
        Me.cmb2.Location = New System.Drawing.Point(102, 173)
        Me.cmb2.Name = "cmb2"
        Me.cmb2.Size = New System.Drawing.Size(96, 79)
        Me.cmb2.TabIndex = 1
        Me.cmb2.Text = "2"
        Me.cmb2.VisualStyleManager = Me.VisualStyleManager1
        '
        'cmb3
        '
        Me.cmb3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmb3.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!)
        Me.cmb3.Location = New System.Drawing.Point(204, 173)
        Me.cmb3.Name = "cmb3"
        Me.cmb3.Size = New System.Drawing.Size(94, 79)
        Me.cmb3.TabIndex = 2
        Me.cmb3.Text = "3"
        Me.cmb3.VisualStyleManager = Me.VisualStyleManager1
        '
        'UiButton4
        '
        Me.UiButton4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiButton4.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!)
        Me.UiButton4.Location = New System.Drawing.Point(3, 88)
        Me.UiButton4.Name = "UiButton4"
        Me.UiButton4.Size = New System.Drawing.Size(93, 79)
        Me.UiButton4.TabIndex = 3
        Me.UiButton4.Text = "4"
        Me.UiButton4.VisualStyleManager = Me.VisualStyleManager1
        '
        'UiButton5
        '
        Me.UiButton5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiButton5.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!)
        Me.UiButton5.Location = New System.Drawing.Point(102, 88)
        Me.UiButton5.Name = "UiButton5"
        Me.UiButton5.Size = New System.Drawing.Size(96, 79)
        Me.UiButton5.TabIndex = 4
        Me.UiButton5.Text = "5"
        Me.UiButton5.VisualStyleManager = Me.VisualStyleManager1
        '
        'UiButton6
        '
        Me.UiButton6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiButton6.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!)
        Me.UiButton6.Location = New System.Drawing.Point(204, 88)
        Me.UiButton6.Name = "UiButton6"
        Me.UiButton6.Size = New System.Drawing.Size(94, 79)
        Me.UiButton6.TabIndex = 5
        Me.UiButton6.Text = "6"
        Me.UiButton6.VisualStyleManager = Me.VisualStyleManager1
        '
        'UiButton7
        '
        Me.UiButton7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiButton7.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!)
        Me.UiButton7.Location = New System.Drawing.Point(3, 3)
        Me.UiButton7.Name = "UiButton7"
        Me.UiButton7.Size = New System.Drawing.Size(93, 79)
        Me.UiButton7.TabIndex = 6
        Me.UiButton7.Text = "7"
        Me.UiButton7.VisualStyleManager = Me.VisualStyleManager1
        '
        'UiButton8
        '
        Me.UiButton8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiButton8.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!)
        Me.UiButton8.Location = New System.Drawing.Point(102, 3)
        Me.UiButton8.Name = "UiButton8"
        Me.UiButton8.Size = New System.Drawing.Size(96, 79)
        Me.UiButton8.TabIndex = 7
        Me.UiButton8.Text = "8"
        Me.UiButton8.VisualStyleManager = Me.VisualStyleManager1
        '
        'UiButton9
        '
        Me.UiButton9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiButton9.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!)
        Me.UiButton9.Location = New System.Drawing.Point(204, 3)
        Me.UiButton9.Name = "UiButton9"
        Me.UiButton9.Size = New System.Drawing.Size(94, 79)
        Me.UiButton9.TabIndex = 8
        Me.UiButton9.Text = "9"
        Me.UiButton9.VisualStyleManager = Me.VisualStyleManager1
        '
        'cmb0
        '
        Me.cmb0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmb0.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb0.Location = New System.Drawing.Point(102, 258)
        Me.cmb0.Name = "cmb0"
        Me.cmb0.Size = New System.Drawing.Size(96, 79)
        Me.cmb0.TabIndex = 9
        Me.cmb0.Text = "0"
        Me.cmb0.VisualStyleManager = Me.VisualStyleManager1
        '
        'btnDel
        '
        Me.btnDel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnDel.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDel.Location = New System.Drawing.Point(3, 343)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(93, 79)
        Me.btnDel.TabIndex = 10
        Me.btnDel.Text = "Del"
        Me.btnDel.VisualStyleManager = Me.VisualStyleManager1
        '
        'UiButtonVirgola
        '
        Me.UiButtonVirgola.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiButtonVirgola.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UiButtonVirgola.Location = New System.Drawing.Point(204, 343)
        Me.UiButtonVirgola.Name = "UiButtonVirgola"
        Me.UiButtonVirgola.Size = New System.Drawing.Size(94, 79)
        Me.UiButtonVirgola.TabIndex = 11
        Me.UiButtonVirgola.Text = ","
        Me.UiButtonVirgola.VisualStyleManager = Me.VisualStyleManager1
        '
        'uipMain
        '
        Me.uipMain.CaptionVisible = Janus.Windows.UI.InheritableBoolean.False
        Me.uipMain.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.False
        Me.uipMain.InnerContainer = Me.uipMainContainer
        Me.uipMain.Location = New System.Drawing.Point(3, 3)
        Me.uipMain.Name = "uipMain"
        Me.uipMain.Size = New System.Drawing.Size(545, 553)
        Me.uipMain.TabIndex = 4
        Me.uipMain.Text = "Main"
        '
        'uipMainContainer
        '
        Me.uipMainContainer.Controls.Add(Me.uiTab)
        Me.uipMainContainer.Location = New System.Drawing.Point(1, 1)
        Me.uipMainContainer.Name = "uipMainContainer"
        Me.uipMainContainer.Size = New System.Drawing.Size(543, 551)
        Me.uipMainContainer.TabIndex = 0
        '
        'uiTab
        '
        Me.uiTab.BackColor = System.Drawing.Color.Transparent
        Me.uiTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uiTab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uiTab.Location = New System.Drawing.Point(0, 0)
        Me.uiTab.Name = "uiTab"
        Me.uiTab.Size = New System.Drawing.Size(543, 551)
        Me.uiTab.TabIndex = 98
        Me.uiTab.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.tabPagamento, Me.tabPromozioni, Me.tabNote, Me.UiTabPage1})
        Me.uiTab.TabStripAlignment = Janus.Windows.UI.Tab.TabStripAlignment.Right
        Me.uiTab.VisualStyleManager = Me.VisualStyleManager1
        '
        'tabPagamento
        '
        Me.tabPagamento.Controls.Add(Me.TableLayoutPanel3)
        Me.tabPagamento.Location = New System.Drawing.Point(1, 1)
        Me.tabPagamento.Name = "tabPagamento"
        Me.tabPagamento.Size = New System.Drawing.Size(541, 529)
        Me.tabPagamento.TabStop = True
        Me.tabPagamento.Text = "&PAGAMENTI"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.gbPagamenti, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.gDatiScontrino, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.UiGroupBox2, 0, 2)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 160.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 250.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(541, 529)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'gbPagamenti
        '
        Me.gbPagamenti.BackColor = System.Drawing.Color.Transparent
        Me.gbPagamenti.Controls.Add(Me.btnPagamentoCONT)
        Me.gbPagamenti.Controls.Add(Me.edVersatoALTRO)
        Me.gbPagamenti.Controls.Add(Label10)
        Me.gbPagamenti.Controls.Add(Me.edVersato)
        Me.gbPagamenti.Controls.Add(Me.edVersatoASSEG)
        Me.gbPagamenti.Controls.Add(Me.btnPagato)
        Me.gbPagamenti.Controls.Add(Me.btnPagamentoPOS)
        Me.gbPagamenti.Controls.Add(Me.edTotaleVersato)
        Me.gbPagamenti.Controls.Add(Me.edVersatoCARTA)
        Me.gbPagamenti.Controls.Add(Me.Label5)
        Me.gbPagamenti.Controls.Add(Me.btnPagamentoCARTA)
        Me.gbPagamenti.Controls.Add(Me.edResto)
        Me.gbPagamenti.Controls.Add(Me.edVersatoPOS)
        Me.gbPagamenti.Controls.Add(Me.Label2)
        Me.gbPagamenti.Controls.Add(Me.btnPagamentoASSEG)
        Me.gbPagamenti.Controls.Add(Me.edVersatoCONT)
        Me.gbPagamenti.Controls.Add(Me.btnResetPagamenti)
        Me.gbPagamenti.Controls.Add(Me.btnPagamentoALTRO)
        Me.gbPagamenti.Controls.Add(Label7)
        Me.gbPagamenti.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbPagamenti.Location = New System.Drawing.Point(3, 163)
        Me.gbPagamenti.Name = "gbPagamenti"
        Me.gbPagamenti.Size = New System.Drawing.Size(535, 244)
        Me.gbPagamenti.TabIndex = 0
        Me.gbPagamenti.Text = "Pagamenti"
        Me.gbPagamenti.VisualStyleManager = Me.VisualStyleManager1
        '
        'btnPagamentoCONT
        '
        Me.btnPagamentoCONT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPagamentoCONT.ImageSize = New System.Drawing.Size(32, 32)
        Me.btnPagamentoCONT.Location = New System.Drawing.Point(14, 18)
        Me.btnPagamentoCONT.Name = "btnPagamentoCONT"
        Me.btnPagamentoCONT.Size = New System.Drawing.Size(129, 32)
        Me.btnPagamentoCONT.TabIndex = 4
        Me.btnPagamentoCONT.Text = "F1 - CONTANTI"
        Me.btnPagamentoCONT.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        Me.btnPagamentoCONT.VisualStyleManager = Me.VisualStyleManager1
        '
        'edVersatoALTRO
        '
        Me.edVersatoALTRO.BackColor = System.Drawing.Color.LightCyan
        Me.edVersatoALTRO.ControlStyle.ControlColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.edVersatoALTRO.EditMode = Janus.Windows.GridEX.NumericEditMode.Value
        Me.edVersatoALTRO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edVersatoALTRO.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.edVersatoALTRO.FormatString = "0.00"
        Me.edVersatoALTRO.Location = New System.Drawing.Point(159, 170)
        Me.edVersatoALTRO.Name = "edVersatoALTRO"
        Me.edVersatoALTRO.ReadOnly = True
        Me.edVersatoALTRO.Size = New System.Drawing.Size(85, 22)
        Me.edVersatoALTRO.TabIndex = 86
        Me.edVersatoALTRO.TabStop = False
        Me.edVersatoALTRO.Text = "0,00"
        Me.edVersatoALTRO.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edVersatoALTRO.VisualStyleManager = Me.VisualStyleManager1
        '
        'edVersato
        '
        Me.edVersato.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edVersato.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edVersato.EditMode = Janus.Windows.GridEX.NumericEditMode.Value
        Me.edVersato.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edVersato.ForeColor = System.Drawing.SystemColors.ControlText
        Me.edVersato.FormatString = "0.00"
        Me.edVersato.Location = New System.Drawing.Point(376, 18)
        Me.edVersato.Name = "edVersato"
        Me.edVersato.Size = New System.Drawing.Size(142, 35)
        Me.edVersato.TabIndex = 0
        Me.edVersato.Text = "0,00"
        Me.edVersato.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edVersato.VisualStyleManager = Me.VisualStyleManager1
        '
        'edVersatoASSEG
        '
        Me.edVersatoASSEG.BackColor = System.Drawing.Color.LightCyan
        Me.edVersatoASSEG.ControlStyle.ControlColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.edVersatoASSEG.EditMode = Janus.Windows.GridEX.NumericEditMode.Value
        Me.edVersatoASSEG.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edVersatoASSEG.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.edVersatoASSEG.FormatString = "0.00"
        Me.edVersatoASSEG.Location = New System.Drawing.Point(159, 134)
        Me.edVersatoASSEG.Name = "edVersatoASSEG"
        Me.edVersatoASSEG.ReadOnly = True
        Me.edVersatoASSEG.Size = New System.Drawing.Size(85, 22)
        Me.edVersatoASSEG.TabIndex = 84
        Me.edVersatoASSEG.TabStop = False
        Me.edVersatoASSEG.Text = "0,00"
        Me.edVersatoASSEG.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edVersatoASSEG.VisualStyleManager = Me.VisualStyleManager1
        '
        'btnPagato
        '
        Me.btnPagato.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPagato.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPagato.Image = Global.DorvoRio.My.Resources.Resources.Cash
        Me.btnPagato.ImageSize = New System.Drawing.Size(32, 32)
        Me.btnPagato.Location = New System.Drawing.Point(310, 160)
        Me.btnPagato.Name = "btnPagato"
        Me.btnPagato.Size = New System.Drawing.Size(210, 64)
        Me.btnPagato.TabIndex = 92
        Me.btnPagato.Text = "Invio - REGISTRA PAGAMENTO"
        Me.btnPagato.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        Me.btnPagato.VisualStyleManager = Me.VisualStyleManager1
        '
        'btnPagamentoPOS
        '
        Me.btnPagamentoPOS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPagamentoPOS.ImageSize = New System.Drawing.Size(32, 32)
        Me.btnPagamentoPOS.Location = New System.Drawing.Point(14, 55)
        Me.btnPagamentoPOS.Name = "btnPagamentoPOS"
        Me.btnPagamentoPOS.Size = New System.Drawing.Size(129, 32)
        Me.btnPagamentoPOS.TabIndex = 5
        Me.btnPagamentoPOS.Text = "F2 - POS"
        Me.btnPagamentoPOS.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        Me.btnPagamentoPOS.VisualStyleManager = Me.VisualStyleManager1
        '
        'edTotaleVersato
        '
        Me.edTotaleVersato.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edTotaleVersato.BackColor = System.Drawing.Color.Yellow
        Me.edTotaleVersato.EditMode = Janus.Windows.GridEX.NumericEditMode.Value
        Me.edTotaleVersato.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edTotaleVersato.ForeColor = System.Drawing.SystemColors.ControlText
        Me.edTotaleVersato.FormatString = "0.00"
        Me.edTotaleVersato.Location = New System.Drawing.Point(376, 54)
        Me.edTotaleVersato.Name = "edTotaleVersato"
        Me.edTotaleVersato.ReadOnly = True
        Me.edTotaleVersato.Size = New System.Drawing.Size(142, 35)
        Me.edTotaleVersato.TabIndex = 95
        Me.edTotaleVersato.TabStop = False
        Me.edTotaleVersato.Text = "0,00"
        Me.edTotaleVersato.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edTotaleVersato.VisualStyleManager = Me.VisualStyleManager1
        '
        'edVersatoCARTA
        '
        Me.edVersatoCARTA.BackColor = System.Drawing.Color.LightCyan
        Me.edVersatoCARTA.ControlStyle.ControlColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.edVersatoCARTA.EditMode = Janus.Windows.GridEX.NumericEditMode.Value
        Me.edVersatoCARTA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edVersatoCARTA.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.edVersatoCARTA.FormatString = "0.00"
        Me.edVersatoCARTA.Location = New System.Drawing.Point(159, 98)
        Me.edVersatoCARTA.Name = "edVersatoCARTA"
        Me.edVersatoCARTA.ReadOnly = True
        Me.edVersatoCARTA.Size = New System.Drawing.Size(85, 22)
        Me.edVersatoCARTA.TabIndex = 82
        Me.edVersatoCARTA.TabStop = False
        Me.edVersatoCARTA.Text = "0,00"
        Me.edVersatoCARTA.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edVersatoCARTA.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(305, 54)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 34)
        Me.Label5.TabIndex = 96
        Me.Label5.Text = "TOTALE Versato:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnPagamentoCARTA
        '
        Me.btnPagamentoCARTA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPagamentoCARTA.ImageSize = New System.Drawing.Size(32, 32)
        Me.btnPagamentoCARTA.Location = New System.Drawing.Point(14, 91)
        Me.btnPagamentoCARTA.Name = "btnPagamentoCARTA"
        Me.btnPagamentoCARTA.Size = New System.Drawing.Size(129, 32)
        Me.btnPagamentoCARTA.TabIndex = 6
        Me.btnPagamentoCARTA.Text = "F3 - CARTA"
        Me.btnPagamentoCARTA.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        Me.btnPagamentoCARTA.VisualStyleManager = Me.VisualStyleManager1
        '
        'edResto
        '
        Me.edResto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edResto.BackColor = System.Drawing.Color.Yellow
        Me.edResto.EditMode = Janus.Windows.GridEX.NumericEditMode.Value
        Me.edResto.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edResto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.edResto.FormatString = "0.00"
        Me.edResto.Location = New System.Drawing.Point(376, 90)
        Me.edResto.Name = "edResto"
        Me.edResto.ReadOnly = True
        Me.edResto.Size = New System.Drawing.Size(142, 40)
        Me.edResto.TabIndex = 93
        Me.edResto.TabStop = False
        Me.edResto.Text = "0,00"
        Me.edResto.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edResto.VisualStyleManager = Me.VisualStyleManager1
        '
        'edVersatoPOS
        '
        Me.edVersatoPOS.BackColor = System.Drawing.Color.LightCyan
        Me.edVersatoPOS.ControlStyle.ControlColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.edVersatoPOS.EditMode = Janus.Windows.GridEX.NumericEditMode.Value
        Me.edVersatoPOS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edVersatoPOS.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.edVersatoPOS.FormatString = "0.00"
        Me.edVersatoPOS.Location = New System.Drawing.Point(159, 62)
        Me.edVersatoPOS.Name = "edVersatoPOS"
        Me.edVersatoPOS.ReadOnly = True
        Me.edVersatoPOS.Size = New System.Drawing.Size(85, 22)
        Me.edVersatoPOS.TabIndex = 80
        Me.edVersatoPOS.TabStop = False
        Me.edVersatoPOS.Text = "0,00"
        Me.edVersatoPOS.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edVersatoPOS.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(305, 109)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 94
        Me.Label2.Text = "Resto:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnPagamentoASSEG
        '
        Me.btnPagamentoASSEG.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPagamentoASSEG.ImageSize = New System.Drawing.Size(32, 32)
        Me.btnPagamentoASSEG.Location = New System.Drawing.Point(14, 127)
        Me.btnPagamentoASSEG.Name = "btnPagamentoASSEG"
        Me.btnPagamentoASSEG.Size = New System.Drawing.Size(129, 32)
        Me.btnPagamentoASSEG.TabIndex = 7
        Me.btnPagamentoASSEG.Text = "F4 - ASSEGNO"
        Me.btnPagamentoASSEG.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        Me.btnPagamentoASSEG.VisualStyleManager = Me.VisualStyleManager1
        '
        'btnResetPagamenti
        '
        Me.btnResetPagamenti.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetPagamenti.ImageSize = New System.Drawing.Size(32, 32)
        Me.btnResetPagamenti.Location = New System.Drawing.Point(14, 200)
        Me.btnResetPagamenti.Name = "btnResetPagamenti"
        Me.btnResetPagamenti.Size = New System.Drawing.Size(129, 36)
        Me.btnResetPagamenti.TabIndex = 9
        Me.btnResetPagamenti.Text = "F12 - AZZERA IMPORTI"
        Me.btnResetPagamenti.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        Me.btnResetPagamenti.VisualStyleManager = Me.VisualStyleManager1
        '
        'btnPagamentoALTRO
        '
        Me.btnPagamentoALTRO.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPagamentoALTRO.ImageSize = New System.Drawing.Size(32, 32)
        Me.btnPagamentoALTRO.Location = New System.Drawing.Point(14, 163)
        Me.btnPagamentoALTRO.Name = "btnPagamentoALTRO"
        Me.btnPagamentoALTRO.Size = New System.Drawing.Size(129, 32)
        Me.btnPagamentoALTRO.TabIndex = 8
        Me.btnPagamentoALTRO.Text = "F5 - ALTRO"
        Me.btnPagamentoALTRO.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        Me.btnPagamentoALTRO.VisualStyleManager = Me.VisualStyleManager1
        '
        'gDatiScontrino
        '
        Me.gDatiScontrino.BackColor = System.Drawing.Color.Transparent
        Me.gDatiScontrino.Controls.Add(Label6)
        Me.gDatiScontrino.Controls.Add(Me.edImportoDedotto)
        Me.gDatiScontrino.Controls.Add(Me.lblDeduzioneRighe)
        Me.gDatiScontrino.Controls.Add(Me.edTotale)
        Me.gDatiScontrino.Controls.Add(Label1)
        Me.gDatiScontrino.Controls.Add(Me.edTotaleScontato)
        Me.gDatiScontrino.Controls.Add(Me.edDeduzione)
        Me.gDatiScontrino.Controls.Add(Label3)
        Me.gDatiScontrino.Controls.Add(Label4)
        Me.gDatiScontrino.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gDatiScontrino.Location = New System.Drawing.Point(3, 3)
        Me.gDatiScontrino.Name = "gDatiScontrino"
        Me.gDatiScontrino.Size = New System.Drawing.Size(535, 154)
        Me.gDatiScontrino.TabIndex = 1
        Me.gDatiScontrino.Text = "Importo Scontrino"
        Me.gDatiScontrino.VisualStyleManager = Me.VisualStyleManager1
        '
        'edImportoDedotto
        '
        Me.edImportoDedotto.BackColor = System.Drawing.Color.White
        Me.edImportoDedotto.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edImportoDedotto.EditMode = Janus.Windows.GridEX.NumericEditMode.Value
        Me.edImportoDedotto.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edImportoDedotto.ForeColor = System.Drawing.Color.Black
        Me.edImportoDedotto.FormatString = "0.00"
        Me.edImportoDedotto.Location = New System.Drawing.Point(376, 70)
        Me.edImportoDedotto.Name = "edImportoDedotto"
        Me.edImportoDedotto.Size = New System.Drawing.Size(142, 35)
        Me.edImportoDedotto.TabIndex = 68
        Me.edImportoDedotto.Text = "0,00"
        Me.edImportoDedotto.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edImportoDedotto.VisualStyleManager = Me.VisualStyleManager1
        '
        'lblDeduzioneRighe
        '
        Me.lblDeduzioneRighe.AutoSize = True
        Me.lblDeduzioneRighe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeduzioneRighe.Location = New System.Drawing.Point(65, 120)
        Me.lblDeduzioneRighe.Name = "lblDeduzioneRighe"
        Me.lblDeduzioneRighe.Size = New System.Drawing.Size(181, 13)
        Me.lblDeduzioneRighe.TabIndex = 3
        Me.lblDeduzioneRighe.Text = "(valore deduzioni su righe:  000,00 €)"
        Me.lblDeduzioneRighe.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'edTotale
        '
        Me.edTotale.BackColor = System.Drawing.Color.LightCyan
        Me.edTotale.EditMode = Janus.Windows.GridEX.NumericEditMode.Value
        Me.edTotale.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edTotale.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.edTotale.FormatString = "0.00"
        Me.edTotale.Location = New System.Drawing.Point(104, 70)
        Me.edTotale.Name = "edTotale"
        Me.edTotale.ReadOnly = True
        Me.edTotale.Size = New System.Drawing.Size(142, 35)
        Me.edTotale.TabIndex = 58
        Me.edTotale.TabStop = False
        Me.edTotale.Text = "0,00"
        Me.edTotale.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edTotale.VisualStyleManager = Me.VisualStyleManager1
        '
        'edTotaleScontato
        '
        Me.edTotaleScontato.BackColor = System.Drawing.Color.Yellow
        Me.edTotaleScontato.EditMode = Janus.Windows.GridEX.NumericEditMode.Value
        Me.edTotaleScontato.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edTotaleScontato.ForeColor = System.Drawing.SystemColors.ControlText
        Me.edTotaleScontato.FormatString = "0.00"
        Me.edTotaleScontato.Location = New System.Drawing.Point(104, 11)
        Me.edTotaleScontato.Name = "edTotaleScontato"
        Me.edTotaleScontato.ReadOnly = True
        Me.edTotaleScontato.Size = New System.Drawing.Size(414, 53)
        Me.edTotaleScontato.TabIndex = 66
        Me.edTotaleScontato.TabStop = False
        Me.edTotaleScontato.Text = "0,00"
        Me.edTotaleScontato.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edTotaleScontato.VisualStyleManager = Me.VisualStyleManager1
        '
        'edDeduzione
        '
        Me.edDeduzione.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edDeduzione.EditMode = Janus.Windows.GridEX.NumericEditMode.Value
        Me.edDeduzione.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edDeduzione.ForeColor = System.Drawing.SystemColors.ControlText
        Me.edDeduzione.FormatString = "0.00"
        Me.edDeduzione.Location = New System.Drawing.Point(376, 111)
        Me.edDeduzione.Name = "edDeduzione"
        Me.edDeduzione.Size = New System.Drawing.Size(142, 35)
        Me.edDeduzione.TabIndex = 0
        Me.edDeduzione.Text = "0,00"
        Me.edDeduzione.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edDeduzione.VisualStyleManager = Me.VisualStyleManager1
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox2.Controls.Add(Me.cmdIncrementaScontrinidiCortesia)
        Me.UiGroupBox2.Controls.Add(Me.edCodiceLotteria)
        Me.UiGroupBox2.Controls.Add(Me.txtNumeroScontriniDicortesia)
        Me.UiGroupBox2.Controls.Add(Label8)
        Me.UiGroupBox2.Controls.Add(Me.chkScontrinoDiCortesia)
        Me.UiGroupBox2.Location = New System.Drawing.Point(3, 413)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(535, 113)
        Me.UiGroupBox2.TabIndex = 2
        Me.UiGroupBox2.Text = "Dati Aggiuntivi"
        Me.UiGroupBox2.VisualStyleManager = Me.VisualStyleManager1
        '
        'cmdIncrementaScontrinidiCortesia
        '
        Me.cmdIncrementaScontrinidiCortesia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIncrementaScontrinidiCortesia.ImageSize = New System.Drawing.Size(32, 32)
        Me.cmdIncrementaScontrinidiCortesia.Location = New System.Drawing.Point(499, 17)
        Me.cmdIncrementaScontrinidiCortesia.Name = "cmdIncrementaScontrinidiCortesia"
        Me.cmdIncrementaScontrinidiCortesia.Size = New System.Drawing.Size(29, 36)
        Me.cmdIncrementaScontrinidiCortesia.TabIndex = 99
        Me.cmdIncrementaScontrinidiCortesia.Text = "+"
        Me.cmdIncrementaScontrinidiCortesia.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        Me.cmdIncrementaScontrinidiCortesia.VisualStyleManager = Me.VisualStyleManager1
        '
        'edCodiceLotteria
        '
        Me.edCodiceLotteria.CausesValidation = False
        Me.edCodiceLotteria.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold)
        Me.edCodiceLotteria.Location = New System.Drawing.Point(110, 15)
        Me.edCodiceLotteria.MaxLength = 8
        Me.edCodiceLotteria.Name = "edCodiceLotteria"
        Me.edCodiceLotteria.Size = New System.Drawing.Size(195, 35)
        Me.edCodiceLotteria.TabIndex = 71
        '
        'txtNumeroScontriniDicortesia
        '
        Me.txtNumeroScontriniDicortesia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNumeroScontriniDicortesia.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumeroScontriniDicortesia.DecimalDigits = 0
        Me.txtNumeroScontriniDicortesia.EditMode = Janus.Windows.GridEX.NumericEditMode.Value
        Me.txtNumeroScontriniDicortesia.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumeroScontriniDicortesia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtNumeroScontriniDicortesia.FormatString = "0"
        Me.txtNumeroScontriniDicortesia.Location = New System.Drawing.Point(454, 17)
        Me.txtNumeroScontriniDicortesia.Name = "txtNumeroScontriniDicortesia"
        Me.txtNumeroScontriniDicortesia.Size = New System.Drawing.Size(45, 35)
        Me.txtNumeroScontriniDicortesia.TabIndex = 98
        Me.txtNumeroScontriniDicortesia.Text = "1"
        Me.txtNumeroScontriniDicortesia.Value = CType(1, Short)
        Me.txtNumeroScontriniDicortesia.ValueType = Janus.Windows.GridEX.NumericEditValueType.Int16
        Me.txtNumeroScontriniDicortesia.VisualStyleManager = Me.VisualStyleManager1
        '
        'chkScontrinoDiCortesia
        '
        Me.chkScontrinoDiCortesia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkScontrinoDiCortesia.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkScontrinoDiCortesia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkScontrinoDiCortesia.Icon = CType(resources.GetObject("chkScontrinoDiCortesia.Icon"), System.Drawing.Icon)
        Me.chkScontrinoDiCortesia.Location = New System.Drawing.Point(317, 17)
        Me.chkScontrinoDiCortesia.Name = "chkScontrinoDiCortesia"
        Me.chkScontrinoDiCortesia.Size = New System.Drawing.Size(177, 34)
        Me.chkScontrinoDiCortesia.TabIndex = 91
        Me.chkScontrinoDiCortesia.Text = " S&ENZA Sc. di Cortesia"
        Me.chkScontrinoDiCortesia.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        Me.chkScontrinoDiCortesia.VisualStyleManager = Me.VisualStyleManager1
        '
        'tabPromozioni
        '
        Me.tabPromozioni.Controls.Add(Me.TableLayoutPanel1)
        Me.tabPromozioni.Location = New System.Drawing.Point(1, 1)
        Me.tabPromozioni.Name = "tabPromozioni"
        Me.tabPromozioni.Size = New System.Drawing.Size(541, 529)
        Me.tabPromozioni.TabStop = True
        Me.tabPromozioni.Text = "&CARTE / BUONI"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.UiGroupBox1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.gbCarte, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(541, 529)
        Me.TableLayoutPanel1.TabIndex = 15
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox1.Controls.Add(Me.btnBS_Altro)
        Me.UiGroupBox1.Controls.Add(Me.btnBS_Negozio)
        Me.UiGroupBox1.Controls.Add(Me.btnBS_Elverix)
        Me.UiGroupBox1.Controls.Add(Me.grdBuoni)
        Me.UiGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiGroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UiGroupBox1.Location = New System.Drawing.Point(3, 267)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(535, 259)
        Me.UiGroupBox1.TabIndex = 14
        Me.UiGroupBox1.Text = "BUONI Sconto"
        Me.UiGroupBox1.VisualStyleManager = Me.VisualStyleManager1
        '
        'btnBS_Altro
        '
        Me.btnBS_Altro.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBS_Altro.AssociatedUICommand = "BS_ALTRO"
        Me.btnBS_Altro.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.DropDown
        Me.btnBS_Altro.DropDownContextMenu = Me.cntMenu_Buoni
        Me.btnBS_Altro.Location = New System.Drawing.Point(384, 208)
        Me.btnBS_Altro.Name = "btnBS_Altro"
        Me.btnBS_Altro.Size = New System.Drawing.Size(100, 35)
        Me.btnBS_Altro.TabIndex = 15
        Me.btnBS_Altro.Text = "AL&TRO"
        Me.btnBS_Altro.VisualStyleManager = Me.VisualStyleManager1
        '
        'cntMenu_Buoni
        '
        Me.cntMenu_Buoni.CommandManager = Me.UiCommandManager1
        Me.cntMenu_Buoni.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdBS_Elverix1, Me.BS_NEGOZIO1, Me.cmdBS_Altro1})
        Me.cntMenu_Buoni.Key = "cntMenu_Buoni"
        Me.cntMenu_Buoni.PopupSettings.StateStyles.FormatStyle.FontSize = 10.0!
        Me.cntMenu_Buoni.UseThemes = Janus.Windows.UI.InheritableBoolean.True
        Me.cntMenu_Buoni.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'UiCommandManager1
        '
        Me.UiCommandManager1.BottomRebar = Me.BottomRebar1
        Me.UiCommandManager1.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdFC_Elverix, Me.cmdFC_Negozio, Me.cmdFC_Altro, Me.cmdBS_Elverix, Me.cmdBS_Negozio, Me.cmdBS_Altro})
        Me.UiCommandManager1.ContainerControl = Me
        Me.UiCommandManager1.ContextMenus.AddRange(New Janus.Windows.UI.CommandBars.UIContextMenu() {Me.cntMenu_Carte, Me.cntMenu_Buoni})
        Me.UiCommandManager1.Id = New System.Guid("daa649f1-93d0-4716-bbb2-267f9c72737f")
        Me.UiCommandManager1.LeftRebar = Me.LeftRebar1
        Me.UiCommandManager1.RightRebar = Me.RightRebar1
        Me.UiCommandManager1.TopRebar = Me.TopRebar1
        Me.UiCommandManager1.VisualStyleManager = Me.VisualStyleManager1
        '
        'BottomRebar1
        '
        Me.BottomRebar1.CommandManager = Me.UiCommandManager1
        Me.BottomRebar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomRebar1.Location = New System.Drawing.Point(0, 0)
        Me.BottomRebar1.Name = "BottomRebar1"
        Me.BottomRebar1.Size = New System.Drawing.Size(0, 0)
        '
        'cmdFC_Elverix
        '
        Me.cmdFC_Elverix.Image = CType(resources.GetObject("cmdFC_Elverix.Image"), System.Drawing.Image)
        Me.cmdFC_Elverix.Key = "FC_ELVERIX"
        Me.cmdFC_Elverix.Name = "cmdFC_Elverix"
        Me.cmdFC_Elverix.Text = "ELVERIX"
        '
        'cmdFC_Negozio
        '
        Me.cmdFC_Negozio.Image = CType(resources.GetObject("cmdFC_Negozio.Image"), System.Drawing.Image)
        Me.cmdFC_Negozio.Key = "FC_NEGOZIO"
        Me.cmdFC_Negozio.Name = "cmdFC_Negozio"
        Me.cmdFC_Negozio.Text = "NEGOZIO"
        '
        'cmdFC_Altro
        '
        Me.cmdFC_Altro.Image = CType(resources.GetObject("cmdFC_Altro.Image"), System.Drawing.Image)
        Me.cmdFC_Altro.Key = "FC_ALTRO"
        Me.cmdFC_Altro.Name = "cmdFC_Altro"
        Me.cmdFC_Altro.Text = "ALTRO"
        '
        'cmdBS_Elverix
        '
        Me.cmdBS_Elverix.Image = CType(resources.GetObject("cmdBS_Elverix.Image"), System.Drawing.Image)
        Me.cmdBS_Elverix.Key = "BS_ELVERIX"
        Me.cmdBS_Elverix.Name = "cmdBS_Elverix"
        Me.cmdBS_Elverix.Text = "ELVERIX"
        '
        'cmdBS_Negozio
        '
        Me.cmdBS_Negozio.Image = CType(resources.GetObject("cmdBS_Negozio.Image"), System.Drawing.Image)
        Me.cmdBS_Negozio.Key = "BS_NEGOZIO"
        Me.cmdBS_Negozio.Name = "cmdBS_Negozio"
        Me.cmdBS_Negozio.Text = "NEGOZIO"
        '
        'cmdBS_Altro
        '
        Me.cmdBS_Altro.Image = CType(resources.GetObject("cmdBS_Altro.Image"), System.Drawing.Image)
        Me.cmdBS_Altro.Key = "BS_ALTRO"
        Me.cmdBS_Altro.Name = "cmdBS_Altro"
        Me.cmdBS_Altro.Text = "ALTRO"
        '
        'cntMenu_Carte
        '
        Me.cntMenu_Carte.CommandManager = Me.UiCommandManager1
        Me.cntMenu_Carte.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdFC_ELVERIX1, Me.FC_NEGOZIO1, Me.cmdFC_Altro1})
        Me.cntMenu_Carte.Key = "cntMenu_Carte"
        Me.cntMenu_Carte.UseThemes = Janus.Windows.UI.InheritableBoolean.True
        Me.cntMenu_Carte.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdFC_ELVERIX1
        '
        Me.cmdFC_ELVERIX1.Key = "FC_ELVERIX"
        Me.cmdFC_ELVERIX1.Name = "cmdFC_ELVERIX1"
        Me.cmdFC_ELVERIX1.Text = "ELVERIX"
        '
        'FC_NEGOZIO1
        '
        Me.FC_NEGOZIO1.Key = "FC_NEGOZIO"
        Me.FC_NEGOZIO1.Name = "FC_NEGOZIO1"
        '
        'cmdFC_Altro1
        '
        Me.cmdFC_Altro1.Key = "FC_ALTRO"
        Me.cmdFC_Altro1.Name = "cmdFC_Altro1"
        '
        'LeftRebar1
        '
        Me.LeftRebar1.CommandManager = Me.UiCommandManager1
        Me.LeftRebar1.Dock = System.Windows.Forms.DockStyle.Left
        Me.LeftRebar1.Location = New System.Drawing.Point(0, 0)
        Me.LeftRebar1.Name = "LeftRebar1"
        Me.LeftRebar1.Size = New System.Drawing.Size(0, 0)
        '
        'RightRebar1
        '
        Me.RightRebar1.CommandManager = Me.UiCommandManager1
        Me.RightRebar1.Dock = System.Windows.Forms.DockStyle.Right
        Me.RightRebar1.Location = New System.Drawing.Point(0, 0)
        Me.RightRebar1.Name = "RightRebar1"
        Me.RightRebar1.Size = New System.Drawing.Size(0, 0)
        '
        'TopRebar1
        '
        Me.TopRebar1.CommandManager = Me.UiCommandManager1
        Me.TopRebar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopRebar1.Location = New System.Drawing.Point(0, 0)
        Me.TopRebar1.Name = "TopRebar1"
        Me.TopRebar1.Size = New System.Drawing.Size(858, 0)
        '
        'cmdBS_Elverix1
        '
        Me.cmdBS_Elverix1.Key = "BS_ELVERIX"
        Me.cmdBS_Elverix1.Name = "cmdBS_Elverix1"
        '
        'BS_NEGOZIO1
        '
        Me.BS_NEGOZIO1.Key = "BS_NEGOZIO"
        Me.BS_NEGOZIO1.Name = "BS_NEGOZIO1"
        '
        'cmdBS_Altro1
        '
        Me.cmdBS_Altro1.Key = "BS_ALTRO"
        Me.cmdBS_Altro1.Name = "cmdBS_Altro1"
        '
        'btnBS_Negozio
        '
        Me.btnBS_Negozio.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnBS_Negozio.AssociatedUICommand = "BS_NEGOZIO"
        Me.btnBS_Negozio.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.DropDown
        Me.btnBS_Negozio.DropDownContextMenu = Me.cntMenu_Buoni
        Me.btnBS_Negozio.Location = New System.Drawing.Point(213, 208)
        Me.btnBS_Negozio.Name = "btnBS_Negozio"
        Me.btnBS_Negozio.Size = New System.Drawing.Size(99, 35)
        Me.btnBS_Negozio.TabIndex = 14
        Me.btnBS_Negozio.Text = "NE&GOZIO"
        Me.btnBS_Negozio.VisualStyleManager = Me.VisualStyleManager1
        '
        'btnBS_Elverix
        '
        Me.btnBS_Elverix.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnBS_Elverix.AssociatedUICommand = "BS_ELVERIX"
        Me.btnBS_Elverix.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.DropDown
        Me.btnBS_Elverix.DropDownContextMenu = Me.cntMenu_Buoni
        Me.btnBS_Elverix.Location = New System.Drawing.Point(42, 208)
        Me.btnBS_Elverix.Name = "btnBS_Elverix"
        Me.btnBS_Elverix.Size = New System.Drawing.Size(99, 35)
        Me.btnBS_Elverix.TabIndex = 13
        Me.btnBS_Elverix.Text = "B&ENETTON"
        Me.btnBS_Elverix.VisualStyleManager = Me.VisualStyleManager1
        '
        'grdBuoni
        '
        Me.grdBuoni.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
        Me.grdBuoni.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdBuoni.AutoEdit = True
        Me.grdBuoni.BackColor = System.Drawing.SystemColors.Info
        Me.grdBuoni.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        Me.grdBuoni.CellToolTip = Janus.Windows.GridEX.CellToolTip.CurrentCell
        grdBuoni_DesignTimeLayout.LayoutString = resources.GetString("grdBuoni_DesignTimeLayout.LayoutString")
        Me.grdBuoni.DesignTimeLayout = grdBuoni_DesignTimeLayout
        Me.grdBuoni.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdBuoni.GroupByBoxVisible = False
        Me.grdBuoni.Location = New System.Drawing.Point(15, 19)
        Me.grdBuoni.Name = "grdBuoni"
        Me.grdBuoni.RowFormatStyle.BackColor = System.Drawing.SystemColors.Info
        Me.grdBuoni.RowHeaderContent = Janus.Windows.GridEX.RowHeaderContent.SequenceNumber
        Me.grdBuoni.Size = New System.Drawing.Size(497, 183)
        Me.grdBuoni.TabIndex = 0
        Me.grdBuoni.TotalRowPosition = Janus.Windows.GridEX.TotalRowPosition.BottomFixed
        Me.grdBuoni.UpdateMode = Janus.Windows.GridEX.UpdateMode.Immediate
        Me.grdBuoni.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        Me.grdBuoni.VisualStyleManager = Me.VisualStyleManager1
        '
        'gbCarte
        '
        Me.gbCarte.BackColor = System.Drawing.Color.Transparent
        Me.gbCarte.Controls.Add(Me.grdCarte)
        Me.gbCarte.Controls.Add(Me.btnFC_Altro)
        Me.gbCarte.Controls.Add(Me.btnFC_Negozio)
        Me.gbCarte.Controls.Add(Me.btnFC_Elverix)
        Me.gbCarte.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbCarte.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCarte.Location = New System.Drawing.Point(3, 3)
        Me.gbCarte.Name = "gbCarte"
        Me.gbCarte.Size = New System.Drawing.Size(535, 258)
        Me.gbCarte.TabIndex = 13
        Me.gbCarte.Text = "CARTE Fedeltà"
        Me.gbCarte.VisualStyleManager = Me.VisualStyleManager1
        '
        'grdCarte
        '
        Me.grdCarte.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
        Me.grdCarte.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdCarte.BackColor = System.Drawing.SystemColors.HighlightText
        Me.grdCarte.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        Me.grdCarte.CellToolTip = Janus.Windows.GridEX.CellToolTip.CurrentCell
        grdCarte_DesignTimeLayout.LayoutString = resources.GetString("grdCarte_DesignTimeLayout.LayoutString")
        Me.grdCarte.DesignTimeLayout = grdCarte_DesignTimeLayout
        Me.grdCarte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.grdCarte.GroupByBoxVisible = False
        Me.grdCarte.Location = New System.Drawing.Point(15, 19)
        Me.grdCarte.Name = "grdCarte"
        Me.grdCarte.RowFormatStyle.BackColor = System.Drawing.SystemColors.HighlightText
        Me.grdCarte.RowHeaderContent = Janus.Windows.GridEX.RowHeaderContent.SequenceNumber
        Me.grdCarte.ScrollBarWidth = 15
        Me.grdCarte.Size = New System.Drawing.Size(497, 191)
        Me.grdCarte.TabIndex = 14
        Me.grdCarte.TotalRowPosition = Janus.Windows.GridEX.TotalRowPosition.BottomFixed
        Me.grdCarte.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        Me.grdCarte.VisualStyleManager = Me.VisualStyleManager1
        '
        'btnFC_Altro
        '
        Me.btnFC_Altro.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFC_Altro.AssociatedUICommand = "FC_ALTRO"
        Me.btnFC_Altro.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.DropDown
        Me.btnFC_Altro.DropDownContextMenu = Me.cntMenu_Carte
        Me.btnFC_Altro.Location = New System.Drawing.Point(384, 216)
        Me.btnFC_Altro.Name = "btnFC_Altro"
        Me.btnFC_Altro.Size = New System.Drawing.Size(100, 35)
        Me.btnFC_Altro.TabIndex = 12
        Me.btnFC_Altro.Text = "A&LTRO"
        Me.btnFC_Altro.VisualStyleManager = Me.VisualStyleManager1
        '
        'btnFC_Negozio
        '
        Me.btnFC_Negozio.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnFC_Negozio.AssociatedUICommand = "FC_NEGOZIO"
        Me.btnFC_Negozio.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.DropDown
        Me.btnFC_Negozio.DropDownContextMenu = Me.cntMenu_Carte
        Me.btnFC_Negozio.Location = New System.Drawing.Point(213, 216)
        Me.btnFC_Negozio.Name = "btnFC_Negozio"
        Me.btnFC_Negozio.Size = New System.Drawing.Size(100, 35)
        Me.btnFC_Negozio.TabIndex = 11
        Me.btnFC_Negozio.Text = "&NEGOZIO"
        Me.btnFC_Negozio.VisualStyleManager = Me.VisualStyleManager1
        '
        'btnFC_Elverix
        '
        Me.btnFC_Elverix.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnFC_Elverix.AssociatedUICommand = "FC_ELVERIX"
        Me.btnFC_Elverix.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.DropDown
        Me.btnFC_Elverix.DropDownContextMenu = Me.cntMenu_Carte
        Me.btnFC_Elverix.Location = New System.Drawing.Point(42, 216)
        Me.btnFC_Elverix.Name = "btnFC_Elverix"
        Me.btnFC_Elverix.Size = New System.Drawing.Size(100, 35)
        Me.btnFC_Elverix.TabIndex = 10
        Me.btnFC_Elverix.Text = "&ELVERIX"
        Me.btnFC_Elverix.VisualStyleManager = Me.VisualStyleManager1
        '
        'tabNote
        '
        Me.tabNote.Controls.Add(Me.edNote)
        Me.tabNote.Location = New System.Drawing.Point(1, 1)
        Me.tabNote.Name = "tabNote"
        Me.tabNote.Size = New System.Drawing.Size(541, 529)
        Me.tabNote.TabStop = True
        Me.tabNote.Text = "&ANNOTAZIONI"
        '
        'edNote
        '
        Me.edNote.AcceptsReturn = True
        Me.edNote.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edNote.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edNote.Location = New System.Drawing.Point(15, 15)
        Me.edNote.MaxLength = 250
        Me.edNote.Multiline = True
        Me.edNote.Name = "edNote"
        Me.edNote.Size = New System.Drawing.Size(515, 508)
        Me.edNote.TabIndex = 81
        Me.edNote.VisualStyleManager = Me.VisualStyleManager1
        '
        'UiTabPage1
        '
        Me.UiTabPage1.Location = New System.Drawing.Point(0, 0)
        Me.UiTabPage1.Name = "UiTabPage1"
        Me.UiTabPage1.Size = New System.Drawing.Size(0, 0)
        Me.UiTabPage1.TabStop = True
        Me.UiTabPage1.Text = "VARIE"
        '
        'frmPagamentoScontrino
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(858, 609)
        Me.ControlBox = False
        Me.Controls.Add(Me.uipMain)
        Me.Controls.Add(Me.pnlTastierino)
        Me.Controls.Add(Me.uipBottom)
        Me.Controls.Add(Me.TopRebar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPagamentoScontrino"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "IMMISSIONE DATI PAGAMENTO SCONTRINO"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uipBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uipBottom.ResumeLayout(False)
        Me.uipBottomContainer.ResumeLayout(False)
        CType(Me.pnlTastierino, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTastierino.ResumeLayout(False)
        Me.uiPanel0Container.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.uipMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uipMain.ResumeLayout(False)
        Me.uipMainContainer.ResumeLayout(False)
        CType(Me.uiTab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiTab.ResumeLayout(False)
        Me.tabPagamento.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.gbPagamenti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPagamenti.ResumeLayout(False)
        Me.gbPagamenti.PerformLayout()
        CType(Me.gDatiScontrino, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gDatiScontrino.ResumeLayout(False)
        Me.gDatiScontrino.PerformLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        Me.UiGroupBox2.PerformLayout()
        Me.tabPromozioni.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        CType(Me.cntMenu_Buoni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiCommandManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cntMenu_Carte, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdBuoni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbCarte, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbCarte.ResumeLayout(False)
        CType(Me.grdCarte, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabNote.ResumeLayout(False)
        Me.tabNote.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
