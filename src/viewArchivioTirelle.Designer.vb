<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewArchivioTirelle
    Inherits DorvoRio.viewBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim gridArchivio_Layout_0 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim cmbIDNegozio_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(viewArchivioTirelle))
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
        Me.btnCollapse = New Janus.Windows.EditControls.UIButton
        Me.btnExpand = New Janus.Windows.EditControls.UIButton
        Me.gridArchivio = New Janus.Windows.GridEX.GridEX
        Me.btnEsci = New Janus.Windows.EditControls.UIButton
        Me.Modifica = New Janus.Windows.UI.CommandBars.UICommand("Modifica")
        Me.Modifica1 = New Janus.Windows.UI.CommandBars.UICommand("Modifica")
        Me.FiltraPerNegozio = New Janus.Windows.UI.CommandBars.UICommand("FiltraPerNegozio")
        Me.Esci2 = New Janus.Windows.UI.CommandBars.UICommand("Esci")
        Me.GridEXPrintDocument1 = New Janus.Windows.GridEX.GridEXPrintDocument
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.Stampa = New Janus.Windows.UI.CommandBars.UICommand("Stampa")
        Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog
        Me.btnStampa = New Janus.Windows.EditControls.UIButton
        Me.btnImpostaStampa = New Janus.Windows.EditControls.UIButton
        Me.ImpostaPagina = New Janus.Windows.UI.CommandBars.UICommand("ImpostaPagina")
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox
        Me.btnVisualizza = New Janus.Windows.EditControls.UIButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbDataFine = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.cmbDataIni = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.cmbIDNegozio = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.checkNegozio = New Janus.Windows.EditControls.UICheckBox
        Me.Visualizza = New Janus.Windows.UI.CommandBars.UICommand("Visualizza")
        Me.GridEXExporter1 = New Janus.Windows.GridEX.Export.GridEXExporter(Me.components)
        Me.Esporta2 = New Janus.Windows.UI.CommandBars.UICommand("Esporta")
        Me.btnEsporta = New Janus.Windows.EditControls.UIButton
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
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.gridArchivio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        CType(Me.cmbIDNegozio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdViewManager
        '
        Me.cmdViewManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.Modifica, Me.FiltraPerNegozio, Me.Esci2, Me.Stampa, Me.ImpostaPagina, Me.Visualizza, Me.Esporta2})
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.DefaultPanelSettings.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.Selected
        Me.UiPanelManager1.DefaultPanelSettings.AutoHideButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.Dock
        Me.UiPanelManager1.DefaultPanelSettings.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.Normal
        Me.UiPanelManager1.DefaultPanelSettings.CloseButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.uiPanelProva.Id = New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelProva)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(778, 385), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'TopRebar1
        '
        Me.TopRebar1.Size = New System.Drawing.Size(784, 28)
        '
        'LeftRebar1
        '
        Me.LeftRebar1.Size = New System.Drawing.Size(0, 419)
        '
        'BottomRebar1
        '
        Me.BottomRebar1.Location = New System.Drawing.Point(0, 419)
        Me.BottomRebar1.Size = New System.Drawing.Size(784, 0)
        '
        'RightRebar1
        '
        Me.RightRebar1.Location = New System.Drawing.Point(784, 0)
        Me.RightRebar1.Size = New System.Drawing.Size(0, 419)
        '
        'cmdViewMain
        '
        Me.cmdViewMain.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.Modifica1, Me.Separator1})
        Me.cmdViewMain.Size = New System.Drawing.Size(784, 28)
        '
        'uiPanelProva
        '
        Me.uiPanelProva.Location = New System.Drawing.Point(3, 31)
        Me.uiPanelProva.Size = New System.Drawing.Size(778, 385)
        Me.uiPanelProva.Text = "Seleziona Tirelle"
        '
        'uiPanelProvaContainer
        '
        Me.uiPanelProvaContainer.Controls.Add(Me.btnEsporta)
        Me.uiPanelProvaContainer.Controls.Add(Me.UiGroupBox2)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnImpostaStampa)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnStampa)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnEsci)
        Me.uiPanelProvaContainer.Controls.Add(Me.UiGroupBox1)
        Me.uiPanelProvaContainer.Size = New System.Drawing.Size(776, 361)
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox1.Controls.Add(Me.btnCollapse)
        Me.UiGroupBox1.Controls.Add(Me.btnExpand)
        Me.UiGroupBox1.Controls.Add(Me.gridArchivio)
        Me.UiGroupBox1.Location = New System.Drawing.Point(13, 5)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(744, 277)
        Me.UiGroupBox1.TabIndex = 81
        Me.UiGroupBox1.Text = "Tirelle archiviate"
        '
        'btnCollapse
        '
        Me.btnCollapse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCollapse.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.Button
        Me.btnCollapse.Location = New System.Drawing.Point(656, 24)
        Me.btnCollapse.Name = "btnCollapse"
        Me.btnCollapse.Size = New System.Drawing.Size(17, 17)
        Me.btnCollapse.TabIndex = 91
        Me.btnCollapse.Text = "-"
        '
        'btnExpand
        '
        Me.btnExpand.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExpand.Location = New System.Drawing.Point(679, 24)
        Me.btnExpand.Name = "btnExpand"
        Me.btnExpand.Size = New System.Drawing.Size(17, 17)
        Me.btnExpand.TabIndex = 90
        Me.btnExpand.Text = "+"
        '
        'gridArchivio
        '
        Me.gridArchivio.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.gridArchivio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.gridArchivio.ColumnAutoResize = True
        Me.gridArchivio.ExpandableGroups = Janus.Windows.GridEX.InheritableBoolean.[Default]
        Me.gridArchivio.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridArchivio.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.ConditionalOperator
        Me.gridArchivio.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.gridArchivio.GridLineStyle = Janus.Windows.GridEX.GridLineStyle.NoBorders
        Me.gridArchivio.GroupMode = Janus.Windows.GridEX.GroupMode.Collapsed
        Me.gridArchivio.GroupTotalRowFormatStyle.BackColor = System.Drawing.SystemColors.Control
        Me.gridArchivio.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        gridArchivio_Layout_0.IsCurrentLayout = True
        gridArchivio_Layout_0.Key = "ArchivioTirelle"
        gridArchivio_Layout_0.LayoutString = resources.GetString("gridArchivio_Layout_0.LayoutString")
        Me.gridArchivio.Layouts.AddRange(New Janus.Windows.GridEX.GridEXLayout() {gridArchivio_Layout_0})
        Me.gridArchivio.Location = New System.Drawing.Point(8, 18)
        Me.gridArchivio.Name = "gridArchivio"
        Me.gridArchivio.RowHeaders = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gridArchivio.Size = New System.Drawing.Size(726, 250)
        Me.gridArchivio.TabIndex = 0
        Me.gridArchivio.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.NextCellNextControl
        Me.gridArchivio.TotalRow = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gridArchivio.TotalRowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.gridArchivio.TotalRowPosition = Janus.Windows.GridEX.TotalRowPosition.BottomFixed
        Me.gridArchivio.TreeLineColor = System.Drawing.SystemColors.Control
        Me.gridArchivio.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'btnEsci
        '
        Me.btnEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsci.Image = Global.DorvoRio.My.Resources.Resources.button_cancel_24
        Me.btnEsci.Location = New System.Drawing.Point(661, 323)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(96, 23)
        Me.btnEsci.TabIndex = 2
        Me.btnEsci.Text = "Esci -F4"
        Me.btnEsci.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'Modifica
        '
        Me.Modifica.Key = "Modifica"
        Me.Modifica.Name = "Modifica"
        Me.Modifica.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.Modifica.Text = "Modifica - F1"
        '
        'Modifica1
        '
        Me.Modifica1.Key = "Modifica"
        Me.Modifica1.Name = "Modifica1"
        Me.Modifica1.Text = "Modifica - F1"
        '
        'FiltraPerNegozio
        '
        Me.FiltraPerNegozio.Key = "FiltraPerNegozio"
        Me.FiltraPerNegozio.Name = "FiltraPerNegozio"
        Me.FiltraPerNegozio.Shortcut = System.Windows.Forms.Shortcut.F7
        Me.FiltraPerNegozio.Text = "FiltraPerNegozio"
        '
        'Esci2
        '
        Me.Esci2.Key = "Esci"
        Me.Esci2.Name = "Esci2"
        Me.Esci2.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.Esci2.Text = "Esci"
        '
        'GridEXPrintDocument1
        '
        Me.GridEXPrintDocument1.FitColumns = Janus.Windows.GridEX.FitColumnsMode.FitPageWidth
        Me.GridEXPrintDocument1.FooterDistance = 50
        Me.GridEXPrintDocument1.GridEX = Me.gridArchivio
        Me.GridEXPrintDocument1.HeaderDistance = 50
        Me.GridEXPrintDocument1.PageFooterFormatStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridEXPrintDocument1.PrintCellBackground = False
        Me.GridEXPrintDocument1.PrintCollapsedRows = False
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
        'Stampa
        '
        Me.Stampa.Key = "Stampa"
        Me.Stampa.Name = "Stampa"
        Me.Stampa.Shortcut = System.Windows.Forms.Shortcut.F9
        Me.Stampa.Text = "Stampa - F3"
        '
        'Separator1
        '
        Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator1.Key = "Separator"
        Me.Separator1.Name = "Separator1"
        '
        'PageSetupDialog1
        '
        Me.PageSetupDialog1.Document = Me.GridEXPrintDocument1
        '
        'btnStampa
        '
        Me.btnStampa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStampa.Image = Global.DorvoRio.My.Resources.Resources.stampa_24
        Me.btnStampa.Location = New System.Drawing.Point(661, 294)
        Me.btnStampa.Name = "btnStampa"
        Me.btnStampa.Size = New System.Drawing.Size(96, 23)
        Me.btnStampa.TabIndex = 84
        Me.btnStampa.Text = "Stampa - F9"
        Me.btnStampa.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'btnImpostaStampa
        '
        Me.btnImpostaStampa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImpostaStampa.Image = Global.DorvoRio.My.Resources.Resources.PrintSetupHS
        Me.btnImpostaStampa.Location = New System.Drawing.Point(559, 294)
        Me.btnImpostaStampa.Name = "btnImpostaStampa"
        Me.btnImpostaStampa.Size = New System.Drawing.Size(96, 23)
        Me.btnImpostaStampa.TabIndex = 85
        Me.btnImpostaStampa.Text = "Imposta - F8"
        Me.btnImpostaStampa.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'ImpostaPagina
        '
        Me.ImpostaPagina.Key = "ImpostaPagina"
        Me.ImpostaPagina.Name = "ImpostaPagina"
        Me.ImpostaPagina.Shortcut = System.Windows.Forms.Shortcut.F8
        Me.ImpostaPagina.Text = "Imposta - F2"
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox2.Controls.Add(Me.btnVisualizza)
        Me.UiGroupBox2.Controls.Add(Me.Label2)
        Me.UiGroupBox2.Controls.Add(Me.Label1)
        Me.UiGroupBox2.Controls.Add(Me.cmbDataFine)
        Me.UiGroupBox2.Controls.Add(Me.cmbDataIni)
        Me.UiGroupBox2.Controls.Add(Me.cmbIDNegozio)
        Me.UiGroupBox2.Controls.Add(Me.checkNegozio)
        Me.UiGroupBox2.Location = New System.Drawing.Point(9, 281)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(544, 72)
        Me.UiGroupBox2.TabIndex = 86
        Me.UiGroupBox2.Text = "Filtro"
        Me.UiGroupBox2.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'btnVisualizza
        '
        Me.btnVisualizza.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVisualizza.Image = Global.DorvoRio.My.Resources.Resources.search_24
        Me.btnVisualizza.Location = New System.Drawing.Point(441, 29)
        Me.btnVisualizza.Name = "btnVisualizza"
        Me.btnVisualizza.Size = New System.Drawing.Size(94, 23)
        Me.btnVisualizza.TabIndex = 91
        Me.btnVisualizza.Text = "Visualizza - F6"
        Me.btnVisualizza.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Location = New System.Drawing.Point(324, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 17)
        Me.Label2.TabIndex = 90
        Me.Label2.Text = "Al"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(324, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(22, 17)
        Me.Label1.TabIndex = 89
        Me.Label1.Text = "Dal"
        '
        'cmbDataFine
        '
        Me.cmbDataFine.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'cmbDataFine.DropDownCalendar
        '
        Me.cmbDataFine.DropDownCalendar.Name = ""
        Me.cmbDataFine.Location = New System.Drawing.Point(346, 45)
        Me.cmbDataFine.Name = "cmbDataFine"
        Me.cmbDataFine.Size = New System.Drawing.Size(82, 21)
        Me.cmbDataFine.TabIndex = 88
        Me.cmbDataFine.TodayButtonText = "Oggi"
        '
        'cmbDataIni
        '
        Me.cmbDataIni.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'cmbDataIni.DropDownCalendar
        '
        Me.cmbDataIni.DropDownCalendar.Name = ""
        Me.cmbDataIni.Location = New System.Drawing.Point(346, 18)
        Me.cmbDataIni.Name = "cmbDataIni"
        Me.cmbDataIni.Size = New System.Drawing.Size(82, 21)
        Me.cmbDataIni.TabIndex = 87
        Me.cmbDataIni.TodayButtonText = "Oggi"
        '
        'cmbIDNegozio
        '
        Me.cmbIDNegozio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbIDNegozio.ComboStyle = Janus.Windows.GridEX.ComboStyle.SuggestAppend
        cmbIDNegozio_DesignTimeLayout.LayoutString = resources.GetString("cmbIDNegozio_DesignTimeLayout.LayoutString")
        Me.cmbIDNegozio.DesignTimeLayout = cmbIDNegozio_DesignTimeLayout
        Me.cmbIDNegozio.DisplayMember = "Descrizione"
        Me.cmbIDNegozio.Location = New System.Drawing.Point(89, 21)
        Me.cmbIDNegozio.Name = "cmbIDNegozio"
        Me.cmbIDNegozio.SelectedIndex = -1
        Me.cmbIDNegozio.SelectedItem = Nothing
        Me.cmbIDNegozio.Size = New System.Drawing.Size(230, 21)
        Me.cmbIDNegozio.TabIndex = 4
        Me.cmbIDNegozio.ValueMember = "Negozio"
        '
        'checkNegozio
        '
        Me.checkNegozio.BackColor = System.Drawing.Color.Transparent
        Me.checkNegozio.Location = New System.Drawing.Point(6, 19)
        Me.checkNegozio.Name = "checkNegozio"
        Me.checkNegozio.Size = New System.Drawing.Size(92, 23)
        Me.checkNegozio.TabIndex = 3
        Me.checkNegozio.Text = "Negozio - F7"
        Me.checkNegozio.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Visualizza
        '
        Me.Visualizza.Key = "Visualizza"
        Me.Visualizza.Name = "Visualizza"
        Me.Visualizza.Shortcut = System.Windows.Forms.Shortcut.F6
        Me.Visualizza.Text = "Visualizza - F6"
        '
        'Esporta2
        '
        Me.Esporta2.Key = "Esporta"
        Me.Esporta2.Name = "Esporta2"
        Me.Esporta2.Shortcut = System.Windows.Forms.Shortcut.F11
        Me.Esporta2.Text = "Esporta - F11"
        '
        'btnEsporta
        '
        Me.btnEsporta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsporta.Image = Global.DorvoRio.My.Resources.Resources.xls_24
        Me.btnEsporta.Location = New System.Drawing.Point(559, 323)
        Me.btnEsporta.Name = "btnEsporta"
        Me.btnEsporta.Size = New System.Drawing.Size(96, 23)
        Me.btnEsporta.TabIndex = 87
        Me.btnEsporta.Text = "Esporta- F11"
        Me.btnEsporta.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'viewArchivioTirelle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.Name = "viewArchivioTirelle"
        Me.Size = New System.Drawing.Size(784, 419)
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
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        CType(Me.gridArchivio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        Me.UiGroupBox2.PerformLayout()
        CType(Me.cmbIDNegozio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents btnEsci As Janus.Windows.EditControls.UIButton
    Friend WithEvents Modifica As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Modifica1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents gridArchivio As Janus.Windows.GridEX.GridEX
    Friend WithEvents FiltraPerNegozio As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Esci2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Stampa As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents GridEXPrintDocument1 As Janus.Windows.GridEX.GridEXPrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents btnImpostaStampa As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnStampa As Janus.Windows.EditControls.UIButton
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents ImpostaPagina As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents btnVisualizza As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbDataFine As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents cmbDataIni As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents cmbIDNegozio As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents checkNegozio As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents Visualizza As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents btnCollapse As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnExpand As Janus.Windows.EditControls.UIButton
    Friend WithEvents GridEXExporter1 As Janus.Windows.GridEX.Export.GridEXExporter
    Friend WithEvents Esporta2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents btnEsporta As Janus.Windows.EditControls.UIButton
End Class
