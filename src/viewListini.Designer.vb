Partial Class viewListini
    Inherits viewBase

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(viewListini))
        Dim ColorScheme1 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme
        Dim grdArticoli_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim grdListino_Layout_0 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim grdListino_Layout_1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.ListinoDBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.CtxLSTListinoDBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ListinoTBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.VisualStyleManager1 = New Janus.Windows.Common.VisualStyleManager(Me.components)
        Me.uiPanelFloatListino = New Janus.Windows.UI.Dock.UIPanel
        Me.uiPanelFloatListinoContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.Label8 = New System.Windows.Forms.Label
        Me.chkNegozi = New Janus.Windows.EditControls.UIComboBox
        Me.ccADataT = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.ccDaDataT = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.edNote = New Janus.Windows.GridEX.EditControls.EditBox
        Me.btnVisualizza = New Janus.Windows.EditControls.UIButton
        Me.edListino = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.edCodice = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.uiPanelFloatArticolo = New Janus.Windows.UI.Dock.UIPanel
        Me.uiPanelFloatArticoloContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.chkUsaPrezzoDiAnagrafica = New Janus.Windows.EditControls.UICheckBox
        Me.btnAggiungiArticoli = New Janus.Windows.EditControls.UIButton
        Me.grdArticoli = New Janus.Windows.GridEX.GridEX
        Me.ArticoliBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.uipMain = New Janus.Windows.UI.Dock.UIPanelGroup
        Me.uiPanelDati = New Janus.Windows.UI.Dock.UIPanelGroup
        Me.uiPanelRighe = New Janus.Windows.UI.Dock.UIPanel
        Me.uiPanelRigheContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.grdListino = New Janus.Windows.GridEX.GridEX
        Me.gbPrezzo = New Janus.Windows.EditControls.UIGroupBox
        Me.UiGroupBox5 = New Janus.Windows.EditControls.UIGroupBox
        Me.edDeduzione = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.UiGroupBox4 = New Janus.Windows.EditControls.UIGroupBox
        Me.btnCancella = New Janus.Windows.EditControls.UIButton
        Me.btnInserisci = New Janus.Windows.EditControls.UIButton
        Me.btnAggiorna = New Janus.Windows.EditControls.UIButton
        Me.UiGroupBox3 = New Janus.Windows.EditControls.UIGroupBox
        Me.edSconto1 = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox
        Me.chkSuPrezzoArticolo = New Janus.Windows.EditControls.UICheckBox
        Me.edPrezzo = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.optMaggValore = New Janus.Windows.EditControls.UIRadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.optMaggPerc = New Janus.Windows.EditControls.UIRadioButton
        Me.edMaggiorazione = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
        Me.edDaQta = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.edAQta = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.FilterEditor1 = New Janus.Windows.FilterEditor.FilterEditor
        Me.uiPanelNote = New Janus.Windows.UI.Dock.UIPanel
        Me.uiPanelNoteContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.uiCommandManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.BottomRebar = New Janus.Windows.UI.CommandBars.UIRebar
        Me.uiCommandBar = New Janus.Windows.UI.CommandBars.UICommandBar
        Me.cmdSeleziona1 = New Janus.Windows.UI.CommandBars.UICommand("cmdSeleziona")
        Me.cmdNuovo1 = New Janus.Windows.UI.CommandBars.UICommand("cmdNuovo")
        Me.cmdDuplica1 = New Janus.Windows.UI.CommandBars.UICommand("cmdDuplica")
        Me.Separator4 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdCancella1 = New Janus.Windows.UI.CommandBars.UICommand("cmdCancella")
        Me.Separator3 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdSalva1 = New Janus.Windows.UI.CommandBars.UICommand("cmdSalva")
        Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdImporta1 = New Janus.Windows.UI.CommandBars.UICommand("cmdImporta")
        Me.cmdEsporta1 = New Janus.Windows.UI.CommandBars.UICommand("cmdEsporta")
        Me.cmdEsci1 = New Janus.Windows.UI.CommandBars.UICommand("cmdEsci")
        Me.cmdNuovo = New Janus.Windows.UI.CommandBars.UICommand("cmdNuovo")
        Me.cmdSalva = New Janus.Windows.UI.CommandBars.UICommand("cmdSalva")
        Me.cmdSeleziona = New Janus.Windows.UI.CommandBars.UICommand("cmdSeleziona")
        Me.cmdDuplica = New Janus.Windows.UI.CommandBars.UICommand("cmdDuplica")
        Me.cmdEsci = New Janus.Windows.UI.CommandBars.UICommand("cmdEsci")
        Me.cmdImporta = New Janus.Windows.UI.CommandBars.UICommand("cmdImporta")
        Me.cmdCancella = New Janus.Windows.UI.CommandBars.UICommand("cmdCancella")
        Me.cmdEsporta = New Janus.Windows.UI.CommandBars.UICommand("cmdEsporta")
        Me.LeftRebar = New Janus.Windows.UI.CommandBars.UIRebar
        Me.RightRebar = New Janus.Windows.UI.CommandBars.UIRebar
        Me.TopRebar = New Janus.Windows.UI.CommandBars.UIRebar
        Me.GridEXExporter1 = New Janus.Windows.GridEX.Export.GridEXExporter(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        CType(Me.cmdViewManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TopRebar1.SuspendLayout()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdViewMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ListinoDBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CtxLSTListinoDBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ListinoTBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanelFloatListino, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelFloatListino.SuspendLayout()
        Me.uiPanelFloatListinoContainer.SuspendLayout()
        CType(Me.uiPanelFloatArticolo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelFloatArticolo.SuspendLayout()
        Me.uiPanelFloatArticoloContainer.SuspendLayout()
        CType(Me.grdArticoli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArticoliBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uipMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uipMain.SuspendLayout()
        CType(Me.uiPanelDati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelDati.SuspendLayout()
        CType(Me.uiPanelRighe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelRighe.SuspendLayout()
        Me.uiPanelRigheContainer.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.grdListino, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbPrezzo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPrezzo.SuspendLayout()
        CType(Me.UiGroupBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox5.SuspendLayout()
        CType(Me.UiGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox4.SuspendLayout()
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox3.SuspendLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.uiPanelNote, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelNote.SuspendLayout()
        CType(Me.uiCommandManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiCommandBar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TopRebar.SuspendLayout()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.LayoutStream = CType(resources.GetObject("UiPanelManager1.LayoutStream"), System.IO.Stream)
        Me.UiPanelManager1.VisualStyleManager = Me.VisualStyleManager1
        '
        'uiPanelFloatListino
        '
        Me.uiPanelFloatListino.Id = New System.Guid("4cab64d6-2a3c-4153-b209-c976e5cec643")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelFloatListino)
        '
        'uiPanelFloatArticolo
        '
        Me.uiPanelFloatArticolo.Id = New System.Guid("df06e3da-7d93-4a3c-91c5-54e7ad2f184b")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelFloatArticolo)
        '
        'uipMain
        '
        Me.uipMain.Id = New System.Guid("a8b8c0f8-ca51-4e6b-a31e-e6189f73c01a")
        Me.uipMain.StaticGroup = True
        '
        'uiPanelDati
        '
        Me.uiPanelDati.Id = New System.Guid("a0c91399-b755-4eb7-b715-82783b84645c")
        Me.uiPanelDati.StaticGroup = True
        '
        'uiPanelRighe
        '
        Me.uiPanelRighe.Id = New System.Guid("3b19a948-6a44-4290-9aca-48a5bfa8d777")
        Me.uiPanelDati.Panels.Add(Me.uiPanelRighe)
        '
        'uiPanelNote
        '
        Me.uiPanelNote.Id = New System.Guid("1fffad52-a50e-4215-a4df-514eba552ab8")
        Me.uiPanelDati.Panels.Add(Me.uiPanelNote)
        Me.uipMain.Panels.Add(Me.uiPanelDati)
        Me.UiPanelManager1.Panels.Add(Me.uipMain)
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("4cab64d6-2a3c-4153-b209-c976e5cec643"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(1131, 79), True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("df06e3da-7d93-4a3c-91c5-54e7ad2f184b"), Janus.Windows.UI.Dock.PanelDockStyle.Bottom, New System.Drawing.Size(1131, 261), True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("a8b8c0f8-ca51-4e6b-a31e-e6189f73c01a"), Janus.Windows.UI.Dock.PanelGroupStyle.Tab, Janus.Windows.UI.Dock.PanelDockStyle.Fill, True, New System.Drawing.Size(1131, 360), True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("a0c91399-b755-4eb7-b715-82783b84645c"), New System.Guid("a8b8c0f8-ca51-4e6b-a31e-e6189f73c01a"), Janus.Windows.UI.Dock.PanelGroupStyle.VerticalTiles, True, 257, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("3b19a948-6a44-4290-9aca-48a5bfa8d777"), New System.Guid("a0c91399-b755-4eb7-b715-82783b84645c"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("1fffad52-a50e-4215-a4df-514eba552ab8"), New System.Guid("a0c91399-b755-4eb7-b715-82783b84645c"), -1, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("204e4a48-3cc7-4f2e-935a-9153d9e28eb6"), Janus.Windows.UI.Dock.PanelDockStyle.Left, New System.Drawing.Size(200, 519), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), New System.Drawing.Point(0, 0), New System.Drawing.Size(40, 40), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("a8b8c0f8-ca51-4e6b-a31e-e6189f73c01a"), Janus.Windows.UI.Dock.PanelGroupStyle.Tab, True, New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("b2899428-8494-4313-8fae-065e1557631e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("0fffe897-bb06-42bb-9f58-1686fa3413a6"), Janus.Windows.UI.Dock.PanelGroupStyle.VerticalTiles, True, New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("6bc29ea8-0c07-480f-a24b-3ee49ee770bd"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("fb0f94b3-157c-4e0a-8b8b-53b858bf3097"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("771093cb-163f-4684-8368-67437c19cd04"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("6a406382-f30f-4861-adcb-01186ade2dff"), Janus.Windows.UI.Dock.PanelGroupStyle.VerticalTiles, True, New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("dae789b0-8d39-4e7c-8b0a-52b60fbc9599"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("d54a4085-1cec-489d-8d29-70935671a33f"), New System.Drawing.Point(-36, 395), New System.Drawing.Size(575, 150), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'TopRebar1
        '
        Me.TopRebar1.Location = New System.Drawing.Point(0, 42)
        Me.TopRebar1.Size = New System.Drawing.Size(1137, 26)
        '
        'LeftRebar1
        '
        Me.LeftRebar1.Location = New System.Drawing.Point(0, 42)
        Me.LeftRebar1.Size = New System.Drawing.Size(0, 732)
        '
        'BottomRebar1
        '
        Me.BottomRebar1.Location = New System.Drawing.Point(0, 774)
        Me.BottomRebar1.Size = New System.Drawing.Size(1137, 0)
        '
        'RightRebar1
        '
        Me.RightRebar1.Location = New System.Drawing.Point(1137, 42)
        Me.RightRebar1.Size = New System.Drawing.Size(0, 732)
        '
        'cmdViewMain
        '
        Me.cmdViewMain.Size = New System.Drawing.Size(1137, 26)
        '
        'ListinoDBindingSource
        '
        Me.ListinoDBindingSource.DataSource = Me.CtxLSTListinoDBindingSource
        '
        'CtxLSTListinoDBindingSource
        '
        Me.CtxLSTListinoDBindingSource.DataSource = Me.ListinoTBindingSource
        '
        'VisualStyleManager1
        '
        ColorScheme1.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        ColorScheme1.Name = "Scheme0"
        ColorScheme1.Office2007CustomColor = System.Drawing.Color.Empty
        ColorScheme1.VisualStyle = Janus.Windows.Common.VisualStyle.VS2005
        Me.VisualStyleManager1.ColorSchemes.Add(ColorScheme1)
        '
        'uiPanelFloatListino
        '
        Me.uiPanelFloatListino.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.uiPanelFloatListino.InnerContainer = Me.uiPanelFloatListinoContainer
        Me.uiPanelFloatListino.Location = New System.Drawing.Point(3, 71)
        Me.uiPanelFloatListino.Name = "uiPanelFloatListino"
        Me.uiPanelFloatListino.Size = New System.Drawing.Size(1131, 79)
        Me.uiPanelFloatListino.TabIndex = 4
        Me.uiPanelFloatListino.Text = "Dati Listino"
        '
        'uiPanelFloatListinoContainer
        '
        Me.uiPanelFloatListinoContainer.Controls.Add(Me.Label8)
        Me.uiPanelFloatListinoContainer.Controls.Add(Me.chkNegozi)
        Me.uiPanelFloatListinoContainer.Controls.Add(Me.ccADataT)
        Me.uiPanelFloatListinoContainer.Controls.Add(Me.ccDaDataT)
        Me.uiPanelFloatListinoContainer.Controls.Add(Me.Label14)
        Me.uiPanelFloatListinoContainer.Controls.Add(Me.Label15)
        Me.uiPanelFloatListinoContainer.Controls.Add(Me.edNote)
        Me.uiPanelFloatListinoContainer.Controls.Add(Me.btnVisualizza)
        Me.uiPanelFloatListinoContainer.Controls.Add(Me.edListino)
        Me.uiPanelFloatListinoContainer.Controls.Add(Me.Label4)
        Me.uiPanelFloatListinoContainer.Controls.Add(Me.edCodice)
        Me.uiPanelFloatListinoContainer.Controls.Add(Me.Label7)
        Me.uiPanelFloatListinoContainer.Controls.Add(Me.Label1)
        Me.uiPanelFloatListinoContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uiPanelFloatListinoContainer.Location = New System.Drawing.Point(1, 1)
        Me.uiPanelFloatListinoContainer.Name = "uiPanelFloatListinoContainer"
        Me.uiPanelFloatListinoContainer.Size = New System.Drawing.Size(1129, 73)
        Me.uiPanelFloatListinoContainer.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(6, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 13)
        Me.Label8.TabIndex = 53
        Me.Label8.Text = "Negozio"
        '
        'chkNegozi
        '
        Me.chkNegozi.Location = New System.Drawing.Point(55, 35)
        Me.chkNegozi.Name = "chkNegozi"
        Me.chkNegozi.Size = New System.Drawing.Size(210, 21)
        Me.chkNegozi.TabIndex = 52
        Me.chkNegozi.Text = "UiComboBox1"
        '
        'ccADataT
        '
        Me.ccADataT.Checked = False
        Me.ccADataT.DropDownCalendar.Name = ""
        Me.ccADataT.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        Me.ccADataT.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccADataT.IsNullDate = True
        Me.ccADataT.Location = New System.Drawing.Point(510, 35)
        Me.ccADataT.Name = "ccADataT"
        Me.ccADataT.Size = New System.Drawing.Size(111, 21)
        Me.ccADataT.TabIndex = 49
        Me.ccADataT.TodayButtonText = "Oggi"
        Me.ccADataT.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        Me.ccADataT.VisualStyleManager = Me.VisualStyleManager1
        '
        'ccDaDataT
        '
        Me.ccDaDataT.Checked = False
        Me.ccDaDataT.DropDownCalendar.Name = ""
        Me.ccDaDataT.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        Me.ccDaDataT.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccDaDataT.IsNullDate = True
        Me.ccDaDataT.Location = New System.Drawing.Point(330, 35)
        Me.ccDaDataT.Name = "ccDaDataT"
        Me.ccDaDataT.Size = New System.Drawing.Size(111, 21)
        Me.ccDaDataT.TabIndex = 48
        Me.ccDaDataT.TodayButtonText = "Oggi"
        Me.ccDaDataT.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        Me.ccDaDataT.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(453, 39)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(44, 13)
        Me.Label14.TabIndex = 51
        Me.Label14.Text = "A data"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(273, 39)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(51, 13)
        Me.Label15.TabIndex = 50
        Me.Label15.Text = "Da data"
        '
        'edNote
        '
        Me.edNote.Location = New System.Drawing.Point(665, 6)
        Me.edNote.Multiline = True
        Me.edNote.Name = "edNote"
        Me.edNote.Size = New System.Drawing.Size(350, 47)
        Me.edNote.TabIndex = 4
        Me.edNote.VisualStyleManager = Me.VisualStyleManager1
        '
        'btnVisualizza
        '
        Me.btnVisualizza.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVisualizza.Location = New System.Drawing.Point(1030, 15)
        Me.btnVisualizza.Name = "btnVisualizza"
        Me.btnVisualizza.Size = New System.Drawing.Size(74, 28)
        Me.btnVisualizza.TabIndex = 46
        Me.btnVisualizza.Text = "Visualizza"
        Me.btnVisualizza.VisualStyleManager = Me.VisualStyleManager1
        '
        'edListino
        '
        Me.edListino.Location = New System.Drawing.Point(192, 6)
        Me.edListino.Name = "edListino"
        Me.edListino.Size = New System.Drawing.Size(431, 21)
        Me.edListino.TabIndex = 1
        Me.edListino.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(14, 170)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(14, 13)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "A"
        '
        'edCodice
        '
        Me.edCodice.Location = New System.Drawing.Point(58, 6)
        Me.edCodice.Name = "edCodice"
        Me.edCodice.ReadOnly = True
        Me.edCodice.Size = New System.Drawing.Size(128, 21)
        Me.edCodice.TabIndex = 0
        Me.edCodice.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(629, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(30, 13)
        Me.Label7.TabIndex = 43
        Me.Label7.Text = "Note"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(5, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Listino"
        '
        'uiPanelFloatArticolo
        '
        Me.uiPanelFloatArticolo.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.uiPanelFloatArticolo.InnerContainer = Me.uiPanelFloatArticoloContainer
        Me.uiPanelFloatArticolo.Location = New System.Drawing.Point(3, 510)
        Me.uiPanelFloatArticolo.Name = "uiPanelFloatArticolo"
        Me.uiPanelFloatArticolo.Size = New System.Drawing.Size(1131, 261)
        Me.uiPanelFloatArticolo.TabIndex = 6
        Me.uiPanelFloatArticolo.Text = "Listino articoli"
        '
        'uiPanelFloatArticoloContainer
        '
        Me.uiPanelFloatArticoloContainer.Controls.Add(Me.chkUsaPrezzoDiAnagrafica)
        Me.uiPanelFloatArticoloContainer.Controls.Add(Me.btnAggiungiArticoli)
        Me.uiPanelFloatArticoloContainer.Controls.Add(Me.grdArticoli)
        Me.uiPanelFloatArticoloContainer.Location = New System.Drawing.Point(1, 27)
        Me.uiPanelFloatArticoloContainer.Name = "uiPanelFloatArticoloContainer"
        Me.uiPanelFloatArticoloContainer.Size = New System.Drawing.Size(1129, 233)
        Me.uiPanelFloatArticoloContainer.TabIndex = 0
        '
        'chkUsaPrezzoDiAnagrafica
        '
        Me.chkUsaPrezzoDiAnagrafica.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkUsaPrezzoDiAnagrafica.Checked = True
        Me.chkUsaPrezzoDiAnagrafica.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUsaPrezzoDiAnagrafica.Location = New System.Drawing.Point(790, 210)
        Me.chkUsaPrezzoDiAnagrafica.Name = "chkUsaPrezzoDiAnagrafica"
        Me.chkUsaPrezzoDiAnagrafica.Size = New System.Drawing.Size(215, 18)
        Me.chkUsaPrezzoDiAnagrafica.TabIndex = 2
        Me.chkUsaPrezzoDiAnagrafica.Text = "Utilizza prezzo di vendita come default"
        '
        'btnAggiungiArticoli
        '
        Me.btnAggiungiArticoli.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAggiungiArticoli.Location = New System.Drawing.Point(1014, 206)
        Me.btnAggiungiArticoli.Name = "btnAggiungiArticoli"
        Me.btnAggiungiArticoli.Size = New System.Drawing.Size(101, 23)
        Me.btnAggiungiArticoli.TabIndex = 0
        Me.btnAggiungiArticoli.Text = "Aggiungi"
        Me.btnAggiungiArticoli.VisualStyleManager = Me.VisualStyleManager1
        '
        'grdArticoli
        '
        Me.grdArticoli.AlternatingRowFormatStyle.BackColor = System.Drawing.SystemColors.Info
        Me.grdArticoli.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdArticoli.BuiltInTextsData = resources.GetString("grdArticoli.BuiltInTextsData")
        Me.grdArticoli.DataSource = Me.ArticoliBindingSource
        Me.grdArticoli.DefaultFilterRowComparison = Janus.Windows.GridEX.FilterConditionOperator.Contains
        grdArticoli_DesignTimeLayout.LayoutString = resources.GetString("grdArticoli_DesignTimeLayout.LayoutString")
        Me.grdArticoli.DesignTimeLayout = grdArticoli_DesignTimeLayout
        Me.grdArticoli.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdArticoli.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.ConditionOperatorDropDown
        Me.grdArticoli.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.grdArticoli.FrozenColumns = 3
        Me.grdArticoli.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.Solid
        Me.grdArticoli.GroupByBoxVisible = False
        Me.grdArticoli.GroupMode = Janus.Windows.GridEX.GroupMode.Collapsed
        Me.grdArticoli.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdArticoli.Location = New System.Drawing.Point(0, 0)
        Me.grdArticoli.Name = "grdArticoli"
        Me.grdArticoli.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
        Me.grdArticoli.Size = New System.Drawing.Size(1129, 201)
        Me.grdArticoli.TabIndex = 1
        Me.grdArticoli.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        Me.grdArticoli.VisualStyleManager = Me.VisualStyleManager1
        '
        'uipMain
        '
        Me.uipMain.CaptionVisible = Janus.Windows.UI.InheritableBoolean.False
        Me.uipMain.Location = New System.Drawing.Point(3, 150)
        Me.uipMain.Name = "uipMain"
        Me.uipMain.Size = New System.Drawing.Size(1131, 360)
        Me.uipMain.TabIndex = 5
        Me.uipMain.Text = "Panel 0"
        '
        'uiPanelDati
        '
        Me.uiPanelDati.CaptionVisible = Janus.Windows.UI.InheritableBoolean.False
        Me.uiPanelDati.GroupStyle = Janus.Windows.UI.Dock.PanelGroupStyle.VerticalTiles
        Me.uiPanelDati.Location = New System.Drawing.Point(0, 0)
        Me.uiPanelDati.Name = "uiPanelDati"
        Me.uiPanelDati.SelectedPanel = Me.uiPanelRighe
        Me.uiPanelDati.Size = New System.Drawing.Size(1131, 360)
        Me.uiPanelDati.TabIndex = 0
        Me.uiPanelDati.Text = "Panel 0"
        '
        'uiPanelRighe
        '
        Me.uiPanelRighe.CaptionVisible = Janus.Windows.UI.InheritableBoolean.False
        Me.uiPanelRighe.InnerContainer = Me.uiPanelRigheContainer
        Me.uiPanelRighe.Location = New System.Drawing.Point(0, 0)
        Me.uiPanelRighe.Name = "uiPanelRighe"
        Me.uiPanelRighe.Size = New System.Drawing.Size(1131, 360)
        Me.uiPanelRighe.TabIndex = 0
        Me.uiPanelRighe.Text = "Righe"
        '
        'uiPanelRigheContainer
        '
        Me.uiPanelRigheContainer.Controls.Add(Me.TableLayoutPanel1)
        Me.uiPanelRigheContainer.Location = New System.Drawing.Point(1, 1)
        Me.uiPanelRigheContainer.Name = "uiPanelRigheContainer"
        Me.uiPanelRigheContainer.Size = New System.Drawing.Size(1129, 358)
        Me.uiPanelRigheContainer.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 188.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.grdListino, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.gbPrezzo, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.FilterEditor1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1129, 358)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'grdListino
        '
        Me.grdListino.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        Me.grdListino.DataSource = Me.ListinoDBindingSource
        Me.grdListino.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdListino.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdListino.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.ConditionOperatorDropDown
        Me.grdListino.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.grdListino.FrozenColumns = 11
        Me.grdListino.GroupRowFormatStyle.BackColor = System.Drawing.Color.White
        Me.grdListino.GroupRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.True
        Me.grdListino.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdListino.KeepRowSettings = True
        grdListino_Layout_0.DataSource = Me.ListinoDBindingSource
        grdListino_Layout_0.Description = "visualizzazione di default"
        grdListino_Layout_0.IsCurrentLayout = True
        grdListino_Layout_0.Key = "default"
        grdListino_Layout_0.LayoutString = resources.GetString("grdListino_Layout_0.LayoutString")
        grdListino_Layout_1.DataSource = Me.ListinoDBindingSource
        grdListino_Layout_1.Description = "per esportazione in XLS"
        grdListino_Layout_1.Key = "export"
        grdListino_Layout_1.LayoutString = resources.GetString("grdListino_Layout_1.LayoutString")
        Me.grdListino.Layouts.AddRange(New Janus.Windows.GridEX.GridEXLayout() {grdListino_Layout_0, grdListino_Layout_1})
        Me.grdListino.Location = New System.Drawing.Point(3, 53)
        Me.grdListino.Name = "grdListino"
        Me.grdListino.NewRowPosition = Janus.Windows.GridEX.NewRowPosition.BottomRow
        Me.TableLayoutPanel1.SetRowSpan(Me.grdListino, 2)
        Me.grdListino.Size = New System.Drawing.Size(935, 302)
        Me.grdListino.TabIndex = 0
        Me.grdListino.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        Me.grdListino.VisualStyleManager = Me.VisualStyleManager1
        '
        'gbPrezzo
        '
        Me.gbPrezzo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbPrezzo.Controls.Add(Me.UiGroupBox5)
        Me.gbPrezzo.Controls.Add(Me.UiGroupBox4)
        Me.gbPrezzo.Controls.Add(Me.UiGroupBox3)
        Me.gbPrezzo.Controls.Add(Me.UiGroupBox2)
        Me.gbPrezzo.Controls.Add(Me.UiGroupBox1)
        Me.gbPrezzo.Location = New System.Drawing.Point(944, 3)
        Me.gbPrezzo.Name = "gbPrezzo"
        Me.TableLayoutPanel1.SetRowSpan(Me.gbPrezzo, 2)
        Me.gbPrezzo.Size = New System.Drawing.Size(182, 387)
        Me.gbPrezzo.TabIndex = 1
        Me.gbPrezzo.Text = "Imposta Nuovi Valori"
        Me.gbPrezzo.VisualStyleManager = Me.VisualStyleManager1
        '
        'UiGroupBox5
        '
        Me.UiGroupBox5.Controls.Add(Me.edDeduzione)
        Me.UiGroupBox5.Controls.Add(Me.Label3)
        Me.UiGroupBox5.FrameStyle = Janus.Windows.EditControls.FrameStyle.Etched
        Me.UiGroupBox5.Location = New System.Drawing.Point(0, 210)
        Me.UiGroupBox5.Name = "UiGroupBox5"
        Me.UiGroupBox5.Size = New System.Drawing.Size(182, 36)
        Me.UiGroupBox5.TabIndex = 50
        Me.UiGroupBox5.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'edDeduzione
        '
        Me.edDeduzione.DecimalDigits = 0
        Me.edDeduzione.Location = New System.Drawing.Point(115, 15)
        Me.edDeduzione.Name = "edDeduzione"
        Me.edDeduzione.Size = New System.Drawing.Size(53, 21)
        Me.edDeduzione.TabIndex = 7
        Me.edDeduzione.Text = "0"
        Me.edDeduzione.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edDeduzione.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Deduzione"
        '
        'UiGroupBox4
        '
        Me.UiGroupBox4.Controls.Add(Me.btnCancella)
        Me.UiGroupBox4.Controls.Add(Me.btnInserisci)
        Me.UiGroupBox4.Controls.Add(Me.btnAggiorna)
        Me.UiGroupBox4.FrameStyle = Janus.Windows.EditControls.FrameStyle.Etched
        Me.UiGroupBox4.Location = New System.Drawing.Point(0, 245)
        Me.UiGroupBox4.Name = "UiGroupBox4"
        Me.UiGroupBox4.Size = New System.Drawing.Size(182, 63)
        Me.UiGroupBox4.TabIndex = 9
        Me.UiGroupBox4.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'btnCancella
        '
        Me.btnCancella.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancella.Location = New System.Drawing.Point(52, 38)
        Me.btnCancella.Name = "btnCancella"
        Me.btnCancella.Size = New System.Drawing.Size(75, 19)
        Me.btnCancella.TabIndex = 45
        Me.btnCancella.Text = "Cancella"
        Me.btnCancella.VisualStyleManager = Me.VisualStyleManager1
        '
        'btnInserisci
        '
        Me.btnInserisci.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInserisci.Location = New System.Drawing.Point(97, 13)
        Me.btnInserisci.Name = "btnInserisci"
        Me.btnInserisci.Size = New System.Drawing.Size(75, 19)
        Me.btnInserisci.TabIndex = 10
        Me.btnInserisci.Text = "Inserisci"
        Me.btnInserisci.VisualStyleManager = Me.VisualStyleManager1
        '
        'btnAggiorna
        '
        Me.btnAggiorna.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAggiorna.Location = New System.Drawing.Point(9, 13)
        Me.btnAggiorna.Name = "btnAggiorna"
        Me.btnAggiorna.Size = New System.Drawing.Size(75, 19)
        Me.btnAggiorna.TabIndex = 9
        Me.btnAggiorna.Text = "Aggiorna"
        Me.btnAggiorna.VisualStyleManager = Me.VisualStyleManager1
        '
        'UiGroupBox3
        '
        Me.UiGroupBox3.Controls.Add(Me.edSconto1)
        Me.UiGroupBox3.Controls.Add(Me.Label6)
        Me.UiGroupBox3.FrameStyle = Janus.Windows.EditControls.FrameStyle.Etched
        Me.UiGroupBox3.Location = New System.Drawing.Point(0, 175)
        Me.UiGroupBox3.Name = "UiGroupBox3"
        Me.UiGroupBox3.Size = New System.Drawing.Size(182, 36)
        Me.UiGroupBox3.TabIndex = 12
        Me.UiGroupBox3.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'edSconto1
        '
        Me.edSconto1.DecimalDigits = 0
        Me.edSconto1.Location = New System.Drawing.Point(115, 15)
        Me.edSconto1.Name = "edSconto1"
        Me.edSconto1.Size = New System.Drawing.Size(53, 21)
        Me.edSconto1.TabIndex = 7
        Me.edSconto1.Text = "0"
        Me.edSconto1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edSconto1.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Sconti"
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.Controls.Add(Me.chkSuPrezzoArticolo)
        Me.UiGroupBox2.Controls.Add(Me.edPrezzo)
        Me.UiGroupBox2.Controls.Add(Me.Label5)
        Me.UiGroupBox2.Controls.Add(Me.optMaggValore)
        Me.UiGroupBox2.Controls.Add(Me.Label2)
        Me.UiGroupBox2.Controls.Add(Me.optMaggPerc)
        Me.UiGroupBox2.Controls.Add(Me.edMaggiorazione)
        Me.UiGroupBox2.FrameStyle = Janus.Windows.EditControls.FrameStyle.Etched
        Me.UiGroupBox2.Location = New System.Drawing.Point(0, 60)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(182, 110)
        Me.UiGroupBox2.TabIndex = 49
        Me.UiGroupBox2.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'chkSuPrezzoArticolo
        '
        Me.chkSuPrezzoArticolo.Location = New System.Drawing.Point(25, 85)
        Me.chkSuPrezzoArticolo.Name = "chkSuPrezzoArticolo"
        Me.chkSuPrezzoArticolo.Size = New System.Drawing.Size(145, 23)
        Me.chkSuPrezzoArticolo.TabIndex = 48
        Me.chkSuPrezzoArticolo.Text = "Su Prz. Anagrafica"
        '
        'edPrezzo
        '
        Me.edPrezzo.Location = New System.Drawing.Point(58, 14)
        Me.edPrezzo.Name = "edPrezzo"
        Me.edPrezzo.Size = New System.Drawing.Size(111, 21)
        Me.edPrezzo.TabIndex = 5
        Me.edPrezzo.Text = "0,00"
        Me.edPrezzo.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edPrezzo.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(1, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Prezzo"
        '
        'optMaggValore
        '
        Me.optMaggValore.Checked = True
        Me.optMaggValore.Location = New System.Drawing.Point(56, 63)
        Me.optMaggValore.Name = "optMaggValore"
        Me.optMaggValore.Size = New System.Drawing.Size(60, 15)
        Me.optMaggValore.TabIndex = 47
        Me.optMaggValore.TabStop = True
        Me.optMaggValore.Text = "Valore"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(1, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(148, 13)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "maggiorazione prezzo attuale"
        '
        'optMaggPerc
        '
        Me.optMaggPerc.Location = New System.Drawing.Point(11, 63)
        Me.optMaggPerc.Name = "optMaggPerc"
        Me.optMaggPerc.Size = New System.Drawing.Size(45, 15)
        Me.optMaggPerc.TabIndex = 46
        Me.optMaggPerc.Text = " %"
        '
        'edMaggiorazione
        '
        Me.edMaggiorazione.DecimalDigits = 0
        Me.edMaggiorazione.Location = New System.Drawing.Point(116, 59)
        Me.edMaggiorazione.Name = "edMaggiorazione"
        Me.edMaggiorazione.Size = New System.Drawing.Size(53, 21)
        Me.edMaggiorazione.TabIndex = 6
        Me.edMaggiorazione.Text = "0"
        Me.edMaggiorazione.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edMaggiorazione.VisualStyleManager = Me.VisualStyleManager1
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Controls.Add(Me.edDaQta)
        Me.UiGroupBox1.Controls.Add(Me.Label11)
        Me.UiGroupBox1.Controls.Add(Me.edAQta)
        Me.UiGroupBox1.FrameStyle = Janus.Windows.EditControls.FrameStyle.Etched
        Me.UiGroupBox1.Location = New System.Drawing.Point(0, 15)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(182, 40)
        Me.UiGroupBox1.TabIndex = 48
        Me.UiGroupBox1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'edDaQta
        '
        Me.edDaQta.DecimalDigits = 0
        Me.edDaQta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edDaQta.Location = New System.Drawing.Point(60, 14)
        Me.edDaQta.Name = "edDaQta"
        Me.edDaQta.Size = New System.Drawing.Size(53, 21)
        Me.edDaQta.TabIndex = 2
        Me.edDaQta.Text = "1"
        Me.edDaQta.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.edDaQta.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(3, 19)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(57, 13)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "qtà Da-A"
        '
        'edAQta
        '
        Me.edAQta.DecimalDigits = 0
        Me.edAQta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edAQta.Location = New System.Drawing.Point(118, 14)
        Me.edAQta.Name = "edAQta"
        Me.edAQta.Size = New System.Drawing.Size(53, 21)
        Me.edAQta.TabIndex = 3
        Me.edAQta.Text = "999.999"
        Me.edAQta.Value = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.edAQta.VisualStyleManager = Me.VisualStyleManager1
        '
        'FilterEditor1
        '
        Me.FilterEditor1.AllowFilterByFieldValue = True
        Me.FilterEditor1.AllowNegateRootCondition = True
        Me.FilterEditor1.AutoApply = True
        Me.FilterEditor1.AutomaticHeightResize = True
        Me.FilterEditor1.BackColor = System.Drawing.Color.Transparent
        Me.FilterEditor1.BuiltInTextsData = resources.GetString("FilterEditor1.BuiltInTextsData")
        Me.FilterEditor1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FilterEditor1.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.FilterEditor1.Location = New System.Drawing.Point(3, 3)
        Me.FilterEditor1.MinSize = New System.Drawing.Size(16, 44)
        Me.FilterEditor1.Name = "FilterEditor1"
        Me.FilterEditor1.ScrollMode = Janus.Windows.UI.Dock.ScrollMode.Both
        Me.FilterEditor1.ScrollStep = 15
        Me.FilterEditor1.ShowChildTables = False
        Me.FilterEditor1.Size = New System.Drawing.Size(935, 44)
        Me.FilterEditor1.SortFieldList = False
        Me.FilterEditor1.SourceControl = Me.grdListino
        '
        'uiPanelNote
        '
        Me.uiPanelNote.CaptionVisible = Janus.Windows.UI.InheritableBoolean.False
        Me.uiPanelNote.Closed = True
        Me.uiPanelNote.InnerContainer = Me.uiPanelNoteContainer
        Me.uiPanelNote.Location = New System.Drawing.Point(0, 0)
        Me.uiPanelNote.Name = "uiPanelNote"
        Me.uiPanelNote.Size = New System.Drawing.Size(792, 320)
        Me.uiPanelNote.TabIndex = 1
        Me.uiPanelNote.Text = "Note"
        '
        'uiPanelNoteContainer
        '
        Me.uiPanelNoteContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiPanelNoteContainer.Name = "uiPanelNoteContainer"
        Me.uiPanelNoteContainer.Size = New System.Drawing.Size(792, 320)
        Me.uiPanelNoteContainer.TabIndex = 0
        '
        'uiCommandManager
        '
        Me.uiCommandManager.BottomRebar = Me.BottomRebar
        Me.uiCommandManager.CommandBars.AddRange(New Janus.Windows.UI.CommandBars.UICommandBar() {Me.uiCommandBar})
        Me.uiCommandManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdNuovo, Me.cmdSalva, Me.cmdSeleziona, Me.cmdDuplica, Me.cmdEsci, Me.cmdImporta, Me.cmdCancella, Me.cmdEsporta})
        Me.uiCommandManager.ContainerControl = Me
        Me.uiCommandManager.Id = New System.Guid("4d74cfab-55c4-4a3a-b1b7-3db6aa06279d")
        Me.uiCommandManager.LargeImageSize = New System.Drawing.Size(32, 32)
        Me.uiCommandManager.LeftRebar = Me.LeftRebar
        Me.uiCommandManager.RightRebar = Me.RightRebar
        Me.uiCommandManager.TopRebar = Me.TopRebar
        Me.uiCommandManager.View = Janus.Windows.UI.CommandBars.View.Office2003
        Me.uiCommandManager.VisualStyleManager = Me.VisualStyleManager1
        '
        'BottomRebar
        '
        Me.BottomRebar.CommandManager = Me.uiCommandManager
        Me.BottomRebar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomRebar.Location = New System.Drawing.Point(0, 551)
        Me.BottomRebar.Name = "BottomRebar"
        Me.BottomRebar.Size = New System.Drawing.Size(798, 0)
        '
        'uiCommandBar
        '
        Me.uiCommandBar.CommandManager = Me.uiCommandManager
        Me.uiCommandBar.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdSeleziona1, Me.cmdNuovo1, Me.cmdDuplica1, Me.Separator4, Me.cmdCancella1, Me.Separator3, Me.cmdSalva1, Me.Separator1, Me.cmdImporta1, Me.cmdEsporta1, Me.cmdEsci1})
        Me.uiCommandBar.FullRow = True
        Me.uiCommandBar.Key = "CommandBar1"
        Me.uiCommandBar.Location = New System.Drawing.Point(0, 0)
        Me.uiCommandBar.Name = "uiCommandBar"
        Me.uiCommandBar.RowIndex = 0
        Me.uiCommandBar.Size = New System.Drawing.Size(1137, 42)
        Me.uiCommandBar.Text = "CommandBar1"
        Me.uiCommandBar.Wrappable = Janus.Windows.UI.InheritableBoolean.True
        '
        'cmdSeleziona1
        '
        Me.cmdSeleziona1.Icon = CType(resources.GetObject("cmdSeleziona1.Icon"), System.Drawing.Icon)
        Me.cmdSeleziona1.Key = "cmdSeleziona"
        Me.cmdSeleziona1.Name = "cmdSeleziona1"
        '
        'cmdNuovo1
        '
        Me.cmdNuovo1.Icon = CType(resources.GetObject("cmdNuovo1.Icon"), System.Drawing.Icon)
        Me.cmdNuovo1.Key = "cmdNuovo"
        Me.cmdNuovo1.Name = "cmdNuovo1"
        '
        'cmdDuplica1
        '
        Me.cmdDuplica1.Key = "cmdDuplica"
        Me.cmdDuplica1.Name = "cmdDuplica1"
        '
        'Separator4
        '
        Me.Separator4.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator4.Key = "Separator"
        Me.Separator4.Name = "Separator4"
        '
        'cmdCancella1
        '
        Me.cmdCancella1.Icon = CType(resources.GetObject("cmdCancella1.Icon"), System.Drawing.Icon)
        Me.cmdCancella1.Key = "cmdCancella"
        Me.cmdCancella1.Name = "cmdCancella1"
        '
        'Separator3
        '
        Me.Separator3.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator3.Key = "Separator"
        Me.Separator3.Name = "Separator3"
        '
        'cmdSalva1
        '
        Me.cmdSalva1.Icon = CType(resources.GetObject("cmdSalva1.Icon"), System.Drawing.Icon)
        Me.cmdSalva1.Key = "cmdSalva"
        Me.cmdSalva1.Name = "cmdSalva1"
        '
        'Separator1
        '
        Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator1.Key = "Separator"
        Me.Separator1.Name = "Separator1"
        '
        'cmdImporta1
        '
        Me.cmdImporta1.Icon = CType(resources.GetObject("cmdImporta1.Icon"), System.Drawing.Icon)
        Me.cmdImporta1.Key = "cmdImporta"
        Me.cmdImporta1.Name = "cmdImporta1"
        '
        'cmdEsporta1
        '
        Me.cmdEsporta1.Icon = CType(resources.GetObject("cmdEsporta1.Icon"), System.Drawing.Icon)
        Me.cmdEsporta1.Key = "cmdEsporta"
        Me.cmdEsporta1.Name = "cmdEsporta1"
        '
        'cmdEsci1
        '
        Me.cmdEsci1.Icon = CType(resources.GetObject("cmdEsci1.Icon"), System.Drawing.Icon)
        Me.cmdEsci1.Key = "cmdEsci"
        Me.cmdEsci1.Name = "cmdEsci1"
        '
        'cmdNuovo
        '
        Me.cmdNuovo.Key = "cmdNuovo"
        Me.cmdNuovo.Name = "cmdNuovo"
        Me.cmdNuovo.Text = "Nuovo"
        '
        'cmdSalva
        '
        Me.cmdSalva.Key = "cmdSalva"
        Me.cmdSalva.Name = "cmdSalva"
        Me.cmdSalva.Text = "Salva"
        '
        'cmdSeleziona
        '
        Me.cmdSeleziona.Key = "cmdSeleziona"
        Me.cmdSeleziona.Name = "cmdSeleziona"
        Me.cmdSeleziona.Text = "Seleziona"
        '
        'cmdDuplica
        '
        Me.cmdDuplica.Key = "cmdDuplica"
        Me.cmdDuplica.Name = "cmdDuplica"
        Me.cmdDuplica.Text = "Duplica"
        '
        'cmdEsci
        '
        Me.cmdEsci.Key = "cmdEsci"
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Text = "Esci"
        '
        'cmdImporta
        '
        Me.cmdImporta.Key = "cmdImporta"
        Me.cmdImporta.Name = "cmdImporta"
        Me.cmdImporta.Text = "Importa da XLS"
        '
        'cmdCancella
        '
        Me.cmdCancella.Key = "cmdCancella"
        Me.cmdCancella.Name = "cmdCancella"
        Me.cmdCancella.Text = "Cancella"
        '
        'cmdEsporta
        '
        Me.cmdEsporta.Key = "cmdEsporta"
        Me.cmdEsporta.Name = "cmdEsporta"
        Me.cmdEsporta.Text = "Esporta in XLS"
        '
        'LeftRebar
        '
        Me.LeftRebar.CommandManager = Me.uiCommandManager
        Me.LeftRebar.Dock = System.Windows.Forms.DockStyle.Left
        Me.LeftRebar.Location = New System.Drawing.Point(0, 28)
        Me.LeftRebar.Name = "LeftRebar"
        Me.LeftRebar.Size = New System.Drawing.Size(0, 523)
        '
        'RightRebar
        '
        Me.RightRebar.CommandManager = Me.uiCommandManager
        Me.RightRebar.Dock = System.Windows.Forms.DockStyle.Right
        Me.RightRebar.Location = New System.Drawing.Point(798, 28)
        Me.RightRebar.Name = "RightRebar"
        Me.RightRebar.Size = New System.Drawing.Size(0, 523)
        '
        'TopRebar
        '
        Me.TopRebar.CommandBars.AddRange(New Janus.Windows.UI.CommandBars.UICommandBar() {Me.uiCommandBar})
        Me.TopRebar.CommandManager = Me.uiCommandManager
        Me.TopRebar.Controls.Add(Me.uiCommandBar)
        Me.TopRebar.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopRebar.Location = New System.Drawing.Point(0, 0)
        Me.TopRebar.Name = "TopRebar"
        Me.TopRebar.Size = New System.Drawing.Size(1137, 42)
        '
        'GridEXExporter1
        '
        Me.GridEXExporter1.GridEX = Me.grdListino
        Me.GridEXExporter1.SheetName = "Listino"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "xls"
        Me.SaveFileDialog1.Filter = "File excel|*.xls"
        '
        'viewListini
        '
        Me.Controls.Add(Me.uipMain)
        Me.Controls.Add(Me.uiPanelFloatArticolo)
        Me.Controls.Add(Me.uiPanelFloatListino)
        Me.Controls.Add(Me.TopRebar)
        Me.Name = "viewListini"
        Me.Size = New System.Drawing.Size(1137, 774)
        Me.Controls.SetChildIndex(Me.TopRebar, 0)
        Me.Controls.SetChildIndex(Me.BottomRebar1, 0)
        Me.Controls.SetChildIndex(Me.RightRebar1, 0)
        Me.Controls.SetChildIndex(Me.LeftRebar1, 0)
        Me.Controls.SetChildIndex(Me.TopRebar1, 0)
        Me.Controls.SetChildIndex(Me.uiPanelFloatListino, 0)
        Me.Controls.SetChildIndex(Me.uiPanelFloatArticolo, 0)
        Me.Controls.SetChildIndex(Me.uipMain, 0)
        CType(Me.cmdViewManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TopRebar1.ResumeLayout(False)
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdViewMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ListinoDBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CtxLSTListinoDBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ListinoTBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanelFloatListino, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelFloatListino.ResumeLayout(False)
        Me.uiPanelFloatListinoContainer.ResumeLayout(False)
        Me.uiPanelFloatListinoContainer.PerformLayout()
        CType(Me.uiPanelFloatArticolo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelFloatArticolo.ResumeLayout(False)
        Me.uiPanelFloatArticoloContainer.ResumeLayout(False)
        CType(Me.grdArticoli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArticoliBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uipMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uipMain.ResumeLayout(False)
        CType(Me.uiPanelDati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelDati.ResumeLayout(False)
        CType(Me.uiPanelRighe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelRighe.ResumeLayout(False)
        Me.uiPanelRigheContainer.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.grdListino, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbPrezzo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPrezzo.ResumeLayout(False)
        CType(Me.UiGroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox5.ResumeLayout(False)
        Me.UiGroupBox5.PerformLayout()
        CType(Me.UiGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox4.ResumeLayout(False)
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox3.ResumeLayout(False)
        Me.UiGroupBox3.PerformLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        Me.UiGroupBox2.PerformLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        Me.UiGroupBox1.PerformLayout()
        CType(Me.uiPanelNote, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelNote.ResumeLayout(False)
        CType(Me.uiCommandManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiCommandBar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TopRebar.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
