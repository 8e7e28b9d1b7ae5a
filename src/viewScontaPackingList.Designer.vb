<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewScontaPackingList
    Inherits DorvoRio.viewBase

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim NeweWritOff1Layout_0 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim cmbIDNegozio_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(viewScontaPackingList))
        Me.BindingSourcePL = New System.Windows.Forms.BindingSource(Me.components)
        Me.checkNegozio = New Janus.Windows.EditControls.UICheckBox
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
        Me.btnCollapse = New Janus.Windows.EditControls.UIButton
        Me.btnExpand = New Janus.Windows.EditControls.UIButton
        Me.gridArchivio = New Janus.Windows.GridEX.GridEX
        Me.btnEsci = New Janus.Windows.EditControls.UIButton
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtNumeroOrdine = New System.Windows.Forms.TextBox
        Me.lblViaggio = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtViaggio = New Janus.Windows.GridEX.EditControls.MaskedEditBox
        Me.txtNumeroDocumento = New System.Windows.Forms.TextBox
        Me.btnVisualizza = New Janus.Windows.EditControls.UIButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbDataFine = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.cmbDataIni = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.cmbIDNegozio = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.GridEXPrintDocument1 = New Janus.Windows.GridEX.GridEXPrintDocument
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog
        Me.FiltraPerNegozio = New Janus.Windows.UI.CommandBars.UICommand("FiltraPerNegozio")
        Me.Esci2 = New Janus.Windows.UI.CommandBars.UICommand("Esci")
        Me.Stampa = New Janus.Windows.UI.CommandBars.UICommand("Stampa")
        Me.ImpostaPagina = New Janus.Windows.UI.CommandBars.UICommand("ImpostaPagina")
        Me.Visualizza = New Janus.Windows.UI.CommandBars.UICommand("Visualizza")
        Me.GridEXExporter1 = New Janus.Windows.GridEX.Export.GridEXExporter(Me.components)
        Me.Esporta2 = New Janus.Windows.UI.CommandBars.UICommand("Esporta")
        Me.Sconta = New Janus.Windows.EditControls.UIButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.edSconto = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.Label6 = New System.Windows.Forms.Label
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
        CType(Me.BindingSourcePL, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.cmdViewManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.FiltraPerNegozio, Me.Esci2, Me.Stampa, Me.ImpostaPagina, Me.Visualizza, Me.Esporta2})
        ' 
        'UiPanelManager1
        '
        Me.UiPanelManager1.DefaultPanelSettings.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.Never
        Me.UiPanelManager1.DefaultPanelSettings.AutoHideButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.AutoHide
        Me.UiPanelManager1.DefaultPanelSettings.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.VisualStudio
        Me.UiPanelManager1.DefaultPanelSettings.CloseButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.Container
        Me.uiPanelProva.Id = New Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelProva)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(778, 387), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'TopRebar1
        '
        Me.TopRebar1.Size = New System.Drawing.Size(784, 26)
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
        Me.cmdViewMain.Size = New System.Drawing.Size(784, 26)
        '
        'uiPanelProva
        '
        Me.uiPanelProva.Size = New System.Drawing.Size(778, 387)
        Me.uiPanelProva.Text = "Seleziona le Packing List da Scontare"
        '
        'uiPanelProvaContainer
        '
        Me.uiPanelProvaContainer.Controls.Add(Me.edSconto)
        Me.uiPanelProvaContainer.Controls.Add(Me.UiGroupBox2)
        Me.uiPanelProvaContainer.Controls.Add(Me.Label3)
        Me.uiPanelProvaContainer.Controls.Add(Me.Label6)
        Me.uiPanelProvaContainer.Controls.Add(Me.Sconta)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnEsci)
        Me.uiPanelProvaContainer.Controls.Add(Me.UiGroupBox1)
        Me.uiPanelProvaContainer.Size = New System.Drawing.Size(776, 363)
        '
        'BindingSourcePL
        '
        Me.BindingSourcePL.AllowNew = False
        '
        'checkNegozio
        '
        Me.checkNegozio.BackColor = System.Drawing.Color.Transparent
        Me.checkNegozio.Location = New System.Drawing.Point(10, 12)
        Me.checkNegozio.Name = "checkNegozio"
        Me.checkNegozio.Size = New System.Drawing.Size(76, 32)
        Me.checkNegozio.TabIndex = 3
        Me.checkNegozio.Text = "Negozio - F7"
        Me.checkNegozio.TextAlignment = Janus.Windows.EditControls.TextAlignment.Far
        Me.checkNegozio.VisualStyle = Janus.Windows.UI.VisualStyle.OfficeXP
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
        Me.UiGroupBox1.Location = New System.Drawing.Point(7, 108)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(761, 202)
        Me.UiGroupBox1.TabIndex = 81
        Me.UiGroupBox1.Text = "Packing List archiviati"
        '
        'btnCollapse
        '
        Me.btnCollapse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCollapse.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.Borderless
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
        Me.gridArchivio.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.gridArchivio.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridArchivio.ColumnAutoResize = True
        Me.gridArchivio.DataSource = Me.BindingSourcePL
        Me.gridArchivio.EmptyRows = True
        Me.gridArchivio.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridArchivio.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.ConditionOperatorDropDown
        Me.gridArchivio.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.gridArchivio.GroupMode = Janus.Windows.GridEX.GroupMode.Collapsed
        Me.gridArchivio.HeaderFormatStyle.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.gridArchivio.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        NeweWritOff1Layout_0.DataSource = Me.BindingSourcePL
        NeweWritOff1Layout_0.IsCurrentLayout = True
        NeweWritOff1Layout_0.Key = "testata_righe"
        NeweWritOff1Layout_0.LayoutString = resources.GetString("gridArchivio_Layout_0.LayoutString")
        Me.gridArchivio.Layouts.AddRange(New Janus.Windows.GridEX.GridEXLayout() {NeweWritOff1Layout_0})
        Me.gridArchivio.Location = New System.Drawing.Point(8, 17)
        Me.gridArchivio.Name = "gridArchivio"
        Me.gridArchivio.Size = New System.Drawing.Size(747, 176)
        Me.gridArchivio.TabIndex = 1
        Me.gridArchivio.TotalRow = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gridArchivio.TotalRowPosition = Janus.Windows.GridEX.TotalRowPosition.BottomFixed
        Me.gridArchivio.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'btnEsci
        '
        Me.btnEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsci.Image = My.Resources.Resources.button_cancel_24
        Me.btnEsci.Location = New System.Drawing.Point(678, 323)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(90, 23)
        Me.btnEsci.TabIndex = 2
        Me.btnEsci.Text = "Esci -F4"
        Me.btnEsci.VisualStyle = Janus.Windows.UI.VisualStyle.VisualStudio2005
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox2.Controls.Add(Me.Label5)
        Me.UiGroupBox2.Controls.Add(Me.txtNumeroOrdine)
        Me.UiGroupBox2.Controls.Add(Me.lblViaggio)
        Me.UiGroupBox2.Controls.Add(Me.Label4)
        Me.UiGroupBox2.Controls.Add(Me.txtViaggio)
        Me.UiGroupBox2.Controls.Add(Me.txtNumeroDocumento)
        Me.UiGroupBox2.Controls.Add(Me.btnVisualizza)
        Me.UiGroupBox2.Controls.Add(Me.Label2)
        Me.UiGroupBox2.Controls.Add(Me.Label1)
        Me.UiGroupBox2.Controls.Add(Me.cmbDataFine)
        Me.UiGroupBox2.Controls.Add(Me.cmbDataIni)
        Me.UiGroupBox2.Controls.Add(Me.cmbIDNegozio)
        Me.UiGroupBox2.Controls.Add(Me.checkNegozio)
        Me.UiGroupBox2.Location = New System.Drawing.Point(7, 3)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(645, 99)
        Me.UiGroupBox2.TabIndex = 83
        Me.UiGroupBox2.Text = "Filtro"
        Me.UiGroupBox2.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(47, 74)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 13)
        Me.Label5.TabIndex = 91
        Me.Label5.Text = "Ordine"
        Me.Label5.Visible = False
        '
        'txtNumeroOrdine
        '
        Me.txtNumeroOrdine.Location = New System.Drawing.Point(91, 70)
        Me.txtNumeroOrdine.Name = "txtNumeroOrdine"
        Me.txtNumeroOrdine.Size = New System.Drawing.Size(121, 21)
        Me.txtNumeroOrdine.TabIndex = 92
        Me.txtNumeroOrdine.Visible = False
        '
        'lblViaggio
        '
        Me.lblViaggio.AutoSize = True
        Me.lblViaggio.Location = New System.Drawing.Point(230, 49)
        Me.lblViaggio.Name = "lblViaggio"
        Me.lblViaggio.Size = New System.Drawing.Size(41, 13)
        Me.lblViaggio.TabIndex = 87
        Me.lblViaggio.Text = "Viaggio"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(49, 49)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 13)
        Me.Label4.TabIndex = 88
        Me.Label4.Text = "Bolla"
        '
        'txtViaggio
        '
        Me.txtViaggio.Location = New System.Drawing.Point(277, 45)
        Me.txtViaggio.MaxLength = 4
        Me.txtViaggio.Name = "txtViaggio"
        Me.txtViaggio.PromptChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtViaggio.Size = New System.Drawing.Size(71, 21)
        Me.txtViaggio.TabIndex = 90
        '
        'txtNumeroDocumento
        '
        Me.txtNumeroDocumento.Location = New System.Drawing.Point(91, 45)
        Me.txtNumeroDocumento.MaxLength = 7
        Me.txtNumeroDocumento.Name = "txtNumeroDocumento"
        Me.txtNumeroDocumento.Size = New System.Drawing.Size(121, 21)
        Me.txtNumeroDocumento.TabIndex = 89
        '
        'btnVisualizza
        '
        Me.btnVisualizza.Image = My.Resources.Resources.search_24
        Me.btnVisualizza.Location = New System.Drawing.Point(523, 38)
        Me.btnVisualizza.Name = "btnVisualizza"
        Me.btnVisualizza.Size = New System.Drawing.Size(94, 23)
        Me.btnVisualizza.TabIndex = 86
        Me.btnVisualizza.Text = "Visualizza - F6"
        Me.btnVisualizza.VisualStyle = Janus.Windows.UI.VisualStyle.VisualStudio2005
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(370, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Al"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(370, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(22, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Dal"
        '
        'cmbDataFine
        '
        Me.cmbDataFine.Location = New System.Drawing.Point(392, 70)
        Me.cmbDataFine.Name = "cmbDataFine"
        Me.cmbDataFine.Size = New System.Drawing.Size(82, 21)
        Me.cmbDataFine.TabIndex = 7
        '
        'cmbDataIni
        '
        Me.cmbDataIni.Location = New System.Drawing.Point(392, 45)
        Me.cmbDataIni.Name = "cmbDataIni"
        Me.cmbDataIni.Size = New System.Drawing.Size(82, 21)
        Me.cmbDataIni.TabIndex = 6
        '
        'cmbIDNegozio
        '
        Me.cmbIDNegozio.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        cmbIDNegozio_DesignTimeLayout.LayoutString = resources.GetString("cmbIDNegozio_DesignTimeLayout.LayoutString")
        Me.cmbIDNegozio.DesignTimeLayout = cmbIDNegozio_DesignTimeLayout
        Me.cmbIDNegozio.DisplayMember = "Descrizione"
        Me.cmbIDNegozio.Location = New System.Drawing.Point(91, 18)
        Me.cmbIDNegozio.Name = "cmbIDNegozio"
        Me.cmbIDNegozio.SelectedIndex = -1
        Me.cmbIDNegozio.SelectedItem = Nothing
        Me.cmbIDNegozio.Size = New System.Drawing.Size(257, 21)
        Me.cmbIDNegozio.TabIndex = 5
        Me.cmbIDNegozio.ValueMember = "Negozio"
        '
        'GridEXPrintDocument1
        '
        Me.GridEXPrintDocument1.FitColumns = Janus.Windows.GridEX.FitColumnsMode.FitWidth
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
        'Visualizza
        '
        Me.Visualizza.Key = "Visualizza"
        Me.Visualizza.Name = "Visualizza"
        Me.Visualizza.Shortcut = System.Windows.Forms.Shortcut.F6
        '
        'Esporta2
        '
        Me.Esporta2.Key = "Esporta"
        Me.Esporta2.Name = "Esporta2"
        Me.Esporta2.Shortcut = System.Windows.Forms.Shortcut.F11
        Me.Esporta2.Text = "Esporta - F11"
        '
        'Sconta
        '
        Me.Sconta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Sconta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sconta.Image = My.Resources.Resources.bottone_ok_24
        Me.Sconta.Location = New System.Drawing.Point(582, 323)
        Me.Sconta.Name = "Sconta"
        Me.Sconta.Size = New System.Drawing.Size(90, 23)
        Me.Sconta.TabIndex = 85
        Me.Sconta.Text = "Applica - F10"
        Me.Sconta.VisualStyle = Janus.Windows.UI.VisualStyle.VisualStudio2005
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(418, 327)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 14)
        Me.Label3.TabIndex = 86
        Me.Label3.Text = "Sconto"
        '
        'edSconto
        '
        Me.edSconto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edSconto.DecimalDigits = 2
        Me.edSconto.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edSconto.Location = New System.Drawing.Point(470, 322)
        Me.edSconto.MaxLength = 5
        Me.edSconto.Name = "edSconto"
        Me.edSconto.Size = New System.Drawing.Size(72, 23)
        Me.edSconto.TabIndex = 87
        Me.edSconto.Text = "0,00"
        Me.edSconto.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(548, 327)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(19, 14)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "%"
        '
        'viewScontaPackingList
        '
        Me.Name = "viewScontaPackingList"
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
        Me.uiPanelProvaContainer.PerformLayout()
        CType(Me.BindingSourcePL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        CType(Me.gridArchivio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        Me.UiGroupBox2.PerformLayout()
        CType(Me.cmbIDNegozio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents checkNegozio As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents btnEsci As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents FiltraPerNegozio As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Esci2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Stampa As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents GridEXPrintDocument1 As Janus.Windows.GridEX.GridEXPrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents ImpostaPagina As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmbIDNegozio As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents BindingSourcePL As System.Windows.Forms.BindingSource
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbDataFine As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents cmbDataIni As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Visualizza As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents btnVisualizza As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnCollapse As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnExpand As Janus.Windows.EditControls.UIButton
    Friend WithEvents GridEXExporter1 As Janus.Windows.GridEX.Export.GridEXExporter
    Friend WithEvents Esporta2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Sconta As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents gridArchivio As Janus.Windows.GridEX.GridEX
    Friend WithEvents lblViaggio As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtViaggio As Janus.Windows.GridEX.EditControls.MaskedEditBox
    Friend WithEvents txtNumeroDocumento As System.Windows.Forms.TextBox
    Friend WithEvents edSconto As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNumeroOrdine As System.Windows.Forms.TextBox
End Class
