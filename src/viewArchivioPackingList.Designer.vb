<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewArchivioPackingList
    Inherits viewBase

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ' NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    ' Può essere modificata in Progettazione Windows Form.  
    ' Non modificarla all'interno dell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim cmbIDNegozio_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim gridArchivio_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(viewArchivioPackingList))
        Me.checkNegozio = New Janus.Windows.EditControls.UICheckBox
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
        Me.btnCollapse = New Janus.Windows.EditControls.UIButton
        Me.btnExpand = New Janus.Windows.EditControls.UIButton
        Me.gridArchivio = New Janus.Windows.GridEX.GridEX
        Me.BindingSourcePLT = New System.Windows.Forms.BindingSource(Me.components)
        Me.btnEsci = New Janus.Windows.EditControls.UIButton
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox
        Me.btnVisualizza = New Janus.Windows.EditControls.UIButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbDataFine = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.cmbDataIni = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.cmbIDNegozio = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.GridEXPrintDocument1 = New Janus.Windows.GridEX.GridEXPrintDocument
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog
        Me.btnStampa = New Janus.Windows.EditControls.UIButton
        Me.btnImpostaStampa = New Janus.Windows.EditControls.UIButton
        Me.Cancella = New Janus.Windows.UI.CommandBars.UICommand("Cancella")
        Me.FiltraPerNegozio = New Janus.Windows.UI.CommandBars.UICommand("FiltraPerNegozio")
        Me.Esci2 = New Janus.Windows.UI.CommandBars.UICommand("Esci")
        Me.Stampa = New Janus.Windows.UI.CommandBars.UICommand("Stampa")
        Me.ImpostaPagina = New Janus.Windows.UI.CommandBars.UICommand("ImpostaPagina")
        Me.Cancella1 = New Janus.Windows.UI.CommandBars.UICommand("Cancella")
        Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.BindingSourcePLD = New System.Windows.Forms.BindingSource(Me.components)
        Me.Visualizza = New Janus.Windows.UI.CommandBars.UICommand("Visualizza")
        Me.StampaBarcode = New Janus.Windows.UI.CommandBars.UICommand("StampaBarcode")
        Me.StampaBarcode1 = New Janus.Windows.UI.CommandBars.UICommand("StampaBarcode")
        Me.Separator2 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.dlgSalvaFileBarcode = New System.Windows.Forms.SaveFileDialog
        Me.GridEXExporter1 = New Janus.Windows.GridEX.Export.GridEXExporter(Me.components)
        Me.Esporta2 = New Janus.Windows.UI.CommandBars.UICommand("Esporta")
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
        CType(Me.BindingSourcePLT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        CType(Me.cmbIDNegozio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSourcePLD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdViewManager
        '
        Me.cmdViewManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.Cancella, Me.FiltraPerNegozio, Me.Esci2, Me.Stampa, Me.ImpostaPagina, Me.Visualizza, Me.StampaBarcode, Me.Esporta2})
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.DefaultPanelSettings.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.Always
        Me.UiPanelManager1.DefaultPanelSettings.AutoHideButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.None
        Me.UiPanelManager1.DefaultPanelSettings.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.Light
        Me.UiPanelManager1.DefaultPanelSettings.CloseButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseTabPageColor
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
        Me.cmdViewMain.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.Cancella1, Me.Separator1, Me.StampaBarcode1, Me.Separator2})
        Me.cmdViewMain.Size = New System.Drawing.Size(784, 28)
        '
        'uiPanelProva
        '
        Me.uiPanelProva.Location = New System.Drawing.Point(3, 31)
        Me.uiPanelProva.Size = New System.Drawing.Size(778, 385)
        Me.uiPanelProva.Text = "Seleziona Packing List"
        '
        'uiPanelProvaContainer
        '
        Me.uiPanelProvaContainer.Controls.Add(Me.btnImpostaStampa)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnStampa)
        Me.uiPanelProvaContainer.Controls.Add(Me.UiGroupBox2)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnEsci)
        Me.uiPanelProvaContainer.Controls.Add(Me.UiGroupBox1)
        Me.uiPanelProvaContainer.Size = New System.Drawing.Size(776, 361)
        '
        'checkNegozio
        '
        Me.checkNegozio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.checkNegozio.BackColor = System.Drawing.Color.Transparent
        Me.checkNegozio.Location = New System.Drawing.Point(8, 12)
        Me.checkNegozio.Name = "checkNegozio"
        Me.checkNegozio.Size = New System.Drawing.Size(76, 32)
        Me.checkNegozio.TabIndex = 3
        Me.checkNegozio.Text = "Negozio - F7"
        Me.checkNegozio.TextAlignment = Janus.Windows.EditControls.TextAlignment.Far
        Me.checkNegozio.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox1.Controls.Add(Me.btnCollapse)
        Me.UiGroupBox1.Controls.Add(Me.btnExpand)
        Me.UiGroupBox1.Controls.Add(Me.gridArchivio)
        Me.UiGroupBox1.Location = New System.Drawing.Point(7, 2)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(761, 280)
        Me.UiGroupBox1.TabIndex = 81
        Me.UiGroupBox1.Text = "Packing List archiviati"
        '
        'btnCollapse
        '
        Me.btnCollapse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCollapse.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.Button
        Me.btnCollapse.Location = New System.Drawing.Point(695, 27)
        Me.btnCollapse.Name = "btnCollapse"
        Me.btnCollapse.Size = New System.Drawing.Size(17, 17)
        Me.btnCollapse.TabIndex = 12
        Me.btnCollapse.Text = "-"
        '
        'btnExpand
        '
        Me.btnExpand.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExpand.Location = New System.Drawing.Point(715, 27)
        Me.btnExpand.Name = "btnExpand"
        Me.btnExpand.Size = New System.Drawing.Size(17, 17)
        Me.btnExpand.TabIndex = 11
        Me.btnExpand.Text = "+"
        '
        'gridArchivio
        '
        Me.gridArchivio.AllowChildTableGroups = True
        Me.gridArchivio.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.False
        Me.gridArchivio.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridArchivio.BuiltInTextsData = resources.GetString("gridArchivio.BuiltInTextsData")
        Me.gridArchivio.ColumnAutoResize = True
        Me.gridArchivio.DataSource = Me.BindingSourcePLT
        gridArchivio_DesignTimeLayout.LayoutString = resources.GetString("gridArchivio_DesignTimeLayout.LayoutString")
        Me.gridArchivio.DesignTimeLayout = gridArchivio_DesignTimeLayout
        Me.gridArchivio.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridArchivio.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.ConditionOperatorDropDown
        Me.gridArchivio.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.gridArchivio.GroupMode = Janus.Windows.GridEX.GroupMode.Collapsed
        Me.gridArchivio.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridArchivio.Hierarchical = True
        Me.gridArchivio.Location = New System.Drawing.Point(8, 20)
        Me.gridArchivio.Name = "gridArchivio"
        Me.gridArchivio.Size = New System.Drawing.Size(747, 247)
        Me.gridArchivio.TabIndex = 1
        Me.gridArchivio.TotalRow = Janus.Windows.GridEX.InheritableBoolean.True
        Me.gridArchivio.TotalRowPosition = Janus.Windows.GridEX.TotalRowPosition.BottomFixed
        Me.gridArchivio.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        '
        'BindingSourcePLT
        '
        Me.BindingSourcePLT.AllowNew = False
        '
        'btnEsci
        '
        Me.btnEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsci.Image = My.Resources.Resources.button_cancel_24
        Me.btnEsci.Location = New System.Drawing.Point(678, 327)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(90, 23)
        Me.btnEsci.TabIndex = 2
        Me.btnEsci.Text = "Esci -F4"
        Me.btnEsci.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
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
        Me.UiGroupBox2.Location = New System.Drawing.Point(7, 284)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(571, 68)
        Me.UiGroupBox2.TabIndex = 83
        Me.UiGroupBox2.Text = "Filtro"
        Me.UiGroupBox2.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'btnVisualizza
        '
        Me.btnVisualizza.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVisualizza.Image = My.Resources.Resources.search_24
        Me.btnVisualizza.Location = New System.Drawing.Point(471, 27)
        Me.btnVisualizza.Name = "btnVisualizza"
        Me.btnVisualizza.Size = New System.Drawing.Size(94, 23)
        Me.btnVisualizza.TabIndex = 86
        Me.btnVisualizza.Text = "Visualizza - F6"
        Me.btnVisualizza.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Location = New System.Drawing.Point(354, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 17)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Al"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(354, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(22, 17)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Dal"
        '
        'cmbDataFine
        '
        Me.cmbDataFine.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbDataFine.DropDownCalendar.Name = ""
        Me.cmbDataFine.Location = New System.Drawing.Point(376, 41)
        Me.cmbDataFine.Name = "cmbDataFine"
        Me.cmbDataFine.Size = New System.Drawing.Size(82, 21)
        Me.cmbDataFine.TabIndex = 7
        '
        'cmbDataIni
        '
        Me.cmbDataIni.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbDataIni.DropDownCalendar.Name = ""
        Me.cmbDataIni.Location = New System.Drawing.Point(376, 17)
        Me.cmbDataIni.Name = "cmbDataIni"
        Me.cmbDataIni.Size = New System.Drawing.Size(82, 21)
        Me.cmbDataIni.TabIndex = 6
        '
        'cmbIDNegozio
        '
        Me.cmbIDNegozio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbIDNegozio.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        cmbIDNegozio_DesignTimeLayout.LayoutString = resources.GetString("cmbIDNegozio_DesignTimeLayout.LayoutString")
        Me.cmbIDNegozio.DesignTimeLayout = cmbIDNegozio_DesignTimeLayout
        Me.cmbIDNegozio.DisplayMember = "Descrizione"
        Me.cmbIDNegozio.Location = New System.Drawing.Point(89, 18)
        Me.cmbIDNegozio.Name = "cmbIDNegozio"
        Me.cmbIDNegozio.SelectedIndex = -1
        Me.cmbIDNegozio.SelectedItem = Nothing
        Me.cmbIDNegozio.Size = New System.Drawing.Size(257, 21)
        Me.cmbIDNegozio.TabIndex = 5
        Me.cmbIDNegozio.ValueMember = "Negozio"
        '
        'GridEXPrintDocument1
        '
        Me.GridEXPrintDocument1.FitColumns = Janus.Windows.GridEX.FitColumnsMode.SizingColumns
        Me.GridEXPrintDocument1.FooterDistance = 50
        Me.GridEXPrintDocument1.GridEX = Me.gridArchivio
        Me.GridEXPrintDocument1.HeaderDistance = 50
        Me.GridEXPrintDocument1.PageFooterFormatStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridEXPrintDocument1.PrintCellBackground = False
        Me.GridEXPrintDocument1.PrintCollapsedRows = False
        Me.GridEXPrintDocument1.PrintHierarchical = True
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
        'btnStampa
        '
        Me.btnStampa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStampa.Image = My.Resources.Resources.stampa_24
        Me.btnStampa.Location = New System.Drawing.Point(678, 298)
        Me.btnStampa.Name = "btnStampa"
        Me.btnStampa.Size = New System.Drawing.Size(90, 23)
        Me.btnStampa.TabIndex = 84
        Me.btnStampa.Text = "Stampa - F9"
        Me.btnStampa.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'btnImpostaStampa
        '
        Me.btnImpostaStampa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImpostaStampa.Image = My.Resources.Resources.PrintSetupHS
        Me.btnImpostaStampa.Location = New System.Drawing.Point(584, 298)
        Me.btnImpostaStampa.Name = "btnImpostaStampa"
        Me.btnImpostaStampa.Size = New System.Drawing.Size(90, 23)
        Me.btnImpostaStampa.TabIndex = 85
        Me.btnImpostaStampa.Text = "Imposta - F8"
        Me.btnImpostaStampa.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'Cancella
        '
        Me.Cancella.Key = "Cancella"
        Me.Cancella.Name = "Cancella"
        Me.Cancella.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.Cancella.Text = "Cancella Scontrino - F3"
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
        'Stampa
        '
        Me.Stampa.Key = "Stampa"
        Me.Stampa.Name = "Stampa"
        Me.Stampa.Shortcut = System.Windows.Forms.Shortcut.F9
        Me.Stampa.Text = "Stampa - F9"
        '
        'ImpostaPagina
        '
        Me.ImpostaPagina.Key = "ImpostaPagina"
        Me.ImpostaPagina.Name = "ImpostaPagina"
        Me.ImpostaPagina.Shortcut = System.Windows.Forms.Shortcut.F8
        Me.ImpostaPagina.Text = "Imposta - F8"
        '
        'Cancella1
        '
        Me.Cancella1.Key = "Cancella"
        Me.Cancella1.Name = "Cancella1"
        Me.Cancella1.Text = "Cancella Packing List - F1"
        '
        'Separator1
        '
        Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator1.Key = "Separator"
        Me.Separator1.Name = "Separator1"
        '
        'BindingSourcePLD
        '
        Me.BindingSourcePLD.AllowNew = False
        Me.BindingSourcePLD.DataSource = Me.BindingSourcePLT
        '
        'Visualizza
        '
        Me.Visualizza.Key = "Visualizza"
        Me.Visualizza.Name = "Visualizza"
        Me.Visualizza.Shortcut = System.Windows.Forms.Shortcut.F6
        '
        'StampaBarcode
        '
        Me.StampaBarcode.Key = "StampaBarcode"
        Me.StampaBarcode.Name = "StampaBarcode"
        Me.StampaBarcode.Shortcut = System.Windows.Forms.Shortcut.F2
        Me.StampaBarcode.Text = "Stampa Barcode"
        '
        'StampaBarcode1
        '
        Me.StampaBarcode1.Key = "StampaBarcode"
        Me.StampaBarcode1.Name = "StampaBarcode1"
        Me.StampaBarcode1.Text = "Stampa Barcode - F2"
        '
        'Separator2
        '
        Me.Separator2.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator2.Key = "Separator"
        Me.Separator2.Name = "Separator2"
        '
        'dlgSalvaFileBarcode
        '
        Me.dlgSalvaFileBarcode.DefaultExt = "txt"
        Me.dlgSalvaFileBarcode.FileName = "Barcode"
        Me.dlgSalvaFileBarcode.Filter = "File di testo|*.txt"
        Me.dlgSalvaFileBarcode.RestoreDirectory = True
        Me.dlgSalvaFileBarcode.Title = "Salva il documento di stampa barcode"
        '
        'GridEXExporter1
        '
        '
        'Esporta2
        '
        Me.Esporta2.Key = "Esporta"
        Me.Esporta2.Name = "Esporta2"
        Me.Esporta2.Shortcut = System.Windows.Forms.Shortcut.F11
        Me.Esporta2.Text = "Esporta - F11"
        '
        'viewArchivioPackingList
        '
        Me.Name = "viewArchivioPackingList"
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
        CType(Me.BindingSourcePLT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        Me.UiGroupBox2.PerformLayout()
        CType(Me.cmbIDNegozio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSourcePLD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents checkNegozio As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents btnEsci As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Cancella As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Cancella1 As Janus.Windows.UI.CommandBars.UICommand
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
    Friend WithEvents cmbIDNegozio As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents gridArchivio As Janus.Windows.GridEX.GridEX
    Friend WithEvents BindingSourcePLT As System.Windows.Forms.BindingSource
    Friend WithEvents BindingSourcePLD As System.Windows.Forms.BindingSource
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbDataFine As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents cmbDataIni As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Visualizza As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents btnVisualizza As Janus.Windows.EditControls.UIButton
    Friend WithEvents StampaBarcode As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents StampaBarcode1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents dlgSalvaFileBarcode As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnCollapse As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnExpand As Janus.Windows.EditControls.UIButton
    Friend WithEvents GridEXExporter1 As Janus.Windows.GridEX.Export.GridEXExporter
    Friend WithEvents Esporta2 As Janus.Windows.UI.CommandBars.UICommand
End Class
