<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewArchivioFatture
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
    'Può essere modificata usando Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim gridArchivio_Layout_0 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim gridArchivio_Layout_1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim cmbIDNegozio_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(viewArchivioFatture))
        Me.FatturaTBS = New System.Windows.Forms.BindingSource(Me.components)
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.btnCollapse = New Janus.Windows.EditControls.UIButton()
        Me.btnExpand = New Janus.Windows.EditControls.UIButton()
        Me.gridArchivio = New Janus.Windows.GridEX.GridEX()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LblAnnulato = New System.Windows.Forms.Label()
        Me.lblChiuso = New System.Windows.Forms.Label()
        Me.btnEsci = New Janus.Windows.EditControls.UIButton()
        Me.btnImpostaStampa = New Janus.Windows.EditControls.UIButton()
        Me.GridEXPrintDocument1 = New Janus.Windows.GridEX.GridEXPrintDocument()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.btnStampa = New Janus.Windows.EditControls.UIButton()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.CancellaFattura = New Janus.Windows.UI.CommandBars.UICommand("CancellaFattura")
        Me.FiltraPerNegozio = New Janus.Windows.UI.CommandBars.UICommand("FiltraPerNegozio")
        Me.ModificaFattura = New Janus.Windows.UI.CommandBars.UICommand("ModificaFattura")
        Me.Esci2 = New Janus.Windows.UI.CommandBars.UICommand("Esci")
        Me.StampaFattura = New Janus.Windows.UI.CommandBars.UICommand("StampaFattura")
        Me.Stampa = New Janus.Windows.UI.CommandBars.UICommand("Stampa")
        Me.ImpostaPagina = New Janus.Windows.UI.CommandBars.UICommand("ImpostaPagina")
        Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Separator2 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.CancellaScontrino1 = New Janus.Windows.UI.CommandBars.UICommand("CancellaFattura")
        Me.Separator3 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.AnnullaScontrino1 = New Janus.Windows.UI.CommandBars.UICommand("StampaFattura")
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox()
        Me.btnVisualizza = New Janus.Windows.EditControls.UIButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbDataFine = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.cmbDataIni = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.cmbIDNegozio = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.checkNegozio = New Janus.Windows.EditControls.UICheckBox()
        Me.Visualizza = New Janus.Windows.UI.CommandBars.UICommand("Visualizza")
        Me.GridEXExporter1 = New Janus.Windows.GridEX.Export.GridEXExporter(Me.components)
        Me.btnEsporta = New Janus.Windows.EditControls.UIButton()
        Me.Esporta2 = New Janus.Windows.UI.CommandBars.UICommand("Esporta")
        Me.Separator4 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.FatturaDBS = New System.Windows.Forms.BindingSource(Me.components)
        Me.chkEsportaRighe = New Janus.Windows.EditControls.UICheckBox()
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
        CType(Me.FatturaTBS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.gridArchivio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        CType(Me.cmbIDNegozio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FatturaDBS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdViewManager
        '
        Me.cmdViewManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.CancellaFattura, Me.FiltraPerNegozio, Me.ModificaFattura, Me.StampaFattura, Me.Esci2, Me.Stampa, Me.ImpostaPagina, Me.Visualizza, Me.Esporta2})
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.DefaultPanelSettings.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.ActiveRow
        Me.UiPanelManager1.DefaultPanelSettings.AutoHideButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.MaximizePanelGroup
        Me.UiPanelManager1.DefaultPanelSettings.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.Dark
        Me.UiPanelManager1.DefaultPanelSettings.CloseButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.RoundCorner
        Me.uiPanelProva.Id = New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelProva)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(778, 385), True)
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
        Me.cmdViewMain.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.Separator1, Me.Separator2, Me.CancellaScontrino1, Me.Separator3, Me.AnnullaScontrino1, Me.Separator4})
        Me.cmdViewMain.Size = New System.Drawing.Size(784, 28)
        '
        'uiPanelProva
        '
        Me.uiPanelProva.Location = New System.Drawing.Point(3, 31)
        Me.uiPanelProva.Size = New System.Drawing.Size(778, 385)
        Me.uiPanelProva.Text = "Seleziona Fattura"
        '
        'uiPanelProvaContainer
        '
        Me.uiPanelProvaContainer.Controls.Add(Me.chkEsportaRighe)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnEsporta)
        Me.uiPanelProvaContainer.Controls.Add(Me.UiGroupBox2)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnImpostaStampa)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnStampa)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnEsci)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnOK)
        Me.uiPanelProvaContainer.Controls.Add(Me.UiGroupBox1)
        Me.uiPanelProvaContainer.Size = New System.Drawing.Size(776, 361)
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(570, 332)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(96, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "Modifica - F10"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox1.Controls.Add(Me.btnCollapse)
        Me.UiGroupBox1.Controls.Add(Me.btnExpand)
        Me.UiGroupBox1.Controls.Add(Me.gridArchivio)
        Me.UiGroupBox1.Controls.Add(Me.Label1)
        Me.UiGroupBox1.Controls.Add(Me.LblAnnulato)
        Me.UiGroupBox1.Controls.Add(Me.lblChiuso)
        Me.UiGroupBox1.Location = New System.Drawing.Point(7, 1)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(761, 277)
        Me.UiGroupBox1.TabIndex = 81
        Me.UiGroupBox1.Text = "Fatture archiviate"
        '
        'btnCollapse
        '
        Me.btnCollapse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCollapse.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.Seamless
        Me.btnCollapse.Location = New System.Drawing.Point(678, 27)
        Me.btnCollapse.Name = "btnCollapse"
        Me.btnCollapse.Size = New System.Drawing.Size(17, 17)
        Me.btnCollapse.TabIndex = 89
        Me.btnCollapse.Text = "-"
        '
        'btnExpand
        '
        Me.btnExpand.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExpand.Location = New System.Drawing.Point(701, 27)
        Me.btnExpand.Name = "btnExpand"
        Me.btnExpand.Size = New System.Drawing.Size(17, 17)
        Me.btnExpand.TabIndex = 88
        Me.btnExpand.Text = "+"
        '
        'gridArchivio
        '
        Me.gridArchivio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gridArchivio.ColumnAutoResize = True
        Me.gridArchivio.ColumnAutoSizeMode = Janus.Windows.GridEX.ColumnAutoSizeMode.DataAndHeaders
        Me.gridArchivio.DataSource = Me.FatturaTBS
        Me.gridArchivio.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridArchivio.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.ConditionOperatorDropDown
        Me.gridArchivio.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.gridArchivio.GroupMode = Janus.Windows.GridEX.GroupMode.Collapsed
        Me.gridArchivio.HeaderFormatStyle.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
        Me.gridArchivio.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
        Me.gridArchivio.Hierarchical = True
        gridArchivio_Layout_0.DataSource = Me.FatturaTBS
        gridArchivio_Layout_0.Description = "scontrini testate e righe"
        gridArchivio_Layout_0.IsCurrentLayout = True
        gridArchivio_Layout_0.Key = "scontriniT"
        gridArchivio_Layout_0.LayoutString = resources.GetString("gridArchivio_Layout_0.LayoutString")
        gridArchivio_Layout_1.Description = "scontrini per sole righe"
        gridArchivio_Layout_1.Key = "scontriniD"
        gridArchivio_Layout_1.LayoutString = resources.GetString("gridArchivio_Layout_1.LayoutString")
        Me.gridArchivio.Layouts.AddRange(New Janus.Windows.GridEX.GridEXLayout() {gridArchivio_Layout_0, gridArchivio_Layout_1})
        Me.gridArchivio.Location = New System.Drawing.Point(6, 20)
        Me.gridArchivio.Name = "gridArchivio"
        Me.gridArchivio.Size = New System.Drawing.Size(743, 226)
        Me.gridArchivio.TabIndex = 91
        Me.gridArchivio.TotalRow = Janus.Windows.GridEX.InheritableBoolean.True
        Me.gridArchivio.TotalRowPosition = Janus.Windows.GridEX.TotalRowPosition.TopFixed
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(11, 258)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 14)
        Me.Label1.TabIndex = 86
        Me.Label1.Text = "AT=Attivo"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LblAnnulato
        '
        Me.LblAnnulato.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LblAnnulato.BackColor = System.Drawing.Color.Gold
        Me.LblAnnulato.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblAnnulato.ForeColor = System.Drawing.Color.Black
        Me.LblAnnulato.Location = New System.Drawing.Point(173, 258)
        Me.LblAnnulato.Name = "LblAnnulato"
        Me.LblAnnulato.Size = New System.Drawing.Size(76, 14)
        Me.LblAnnulato.TabIndex = 84
        Me.LblAnnulato.Text = "AN=Annullato"
        Me.LblAnnulato.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblChiuso
        '
        Me.lblChiuso.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblChiuso.BackColor = System.Drawing.Color.LightGreen
        Me.lblChiuso.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblChiuso.Location = New System.Drawing.Point(92, 258)
        Me.lblChiuso.Name = "lblChiuso"
        Me.lblChiuso.Size = New System.Drawing.Size(76, 14)
        Me.lblChiuso.TabIndex = 85
        Me.lblChiuso.Text = "CH=Chiuso"
        Me.lblChiuso.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnEsci
        '
        Me.btnEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsci.Image = My.Resources.Resources.button_cancel_24
        Me.btnEsci.Location = New System.Drawing.Point(672, 332)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(96, 23)
        Me.btnEsci.TabIndex = 2
        Me.btnEsci.Text = "Esci -F4"
        Me.btnEsci.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'btnImpostaStampa
        '
        Me.btnImpostaStampa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImpostaStampa.Image = My.Resources.Resources.PrintSetupHS
        Me.btnImpostaStampa.Location = New System.Drawing.Point(570, 306)
        Me.btnImpostaStampa.Name = "btnImpostaStampa"
        Me.btnImpostaStampa.Size = New System.Drawing.Size(96, 23)
        Me.btnImpostaStampa.TabIndex = 87
        Me.btnImpostaStampa.Text = "Imposta - F8"
        Me.btnImpostaStampa.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'GridEXPrintDocument1
        '
        Me.GridEXPrintDocument1.FitColumns = Janus.Windows.GridEX.FitColumnsMode.SizingColumns
        Me.GridEXPrintDocument1.FooterDistance = 0
        Me.GridEXPrintDocument1.GridEX = Me.gridArchivio
        Me.GridEXPrintDocument1.HeaderDistance = 0
        Me.GridEXPrintDocument1.PageFooterFormatStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridEXPrintDocument1.PrintCellBackground = False
        Me.GridEXPrintDocument1.PrintCollapsedRows = False
        Me.GridEXPrintDocument1.PrintHierarchical = True
        '
        'PageSetupDialog1
        '
        Me.PageSetupDialog1.Document = Me.GridEXPrintDocument1
        '
        'btnStampa
        '
        Me.btnStampa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStampa.Image = My.Resources.Resources.stampa_24
        Me.btnStampa.Location = New System.Drawing.Point(672, 306)
        Me.btnStampa.Name = "btnStampa"
        Me.btnStampa.Size = New System.Drawing.Size(96, 23)
        Me.btnStampa.TabIndex = 86
        Me.btnStampa.Text = "Stampa - F9"
        Me.btnStampa.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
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
        'CancellaFattura
        '
        Me.CancellaFattura.Key = "CancellaFattura"
        Me.CancellaFattura.Name = "CancellaFattura"
        Me.CancellaFattura.Shortcut = System.Windows.Forms.Shortcut.F2
        Me.CancellaFattura.Text = "Annulla Fattura - F2"
        '
        'FiltraPerNegozio
        '
        Me.FiltraPerNegozio.Key = "FiltraPerNegozio"
        Me.FiltraPerNegozio.Name = "FiltraPerNegozio"
        Me.FiltraPerNegozio.Shortcut = System.Windows.Forms.Shortcut.F7
        Me.FiltraPerNegozio.Text = "FiltraPerNegozio"
        '
        'ModificaFattura
        '
        Me.ModificaFattura.Key = "ModificaFattura"
        Me.ModificaFattura.Name = "ModificaFattura"
        Me.ModificaFattura.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.ModificaFattura.Text = "Modifica"
        '
        'Esci2
        '
        Me.Esci2.Key = "Esci"
        Me.Esci2.Name = "Esci2"
        Me.Esci2.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.Esci2.Text = "Esci"
        '
        'StampaFattura
        '
        Me.StampaFattura.Key = "StampaFattura"
        Me.StampaFattura.Name = "StampaFattura"
        Me.StampaFattura.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.StampaFattura.Text = "Stampa Fattura - F5"
        '
        'Stampa
        '
        Me.Stampa.Key = "Stampa"
        Me.Stampa.Name = "Stampa"
        Me.Stampa.Shortcut = System.Windows.Forms.Shortcut.F9
        '
        'ImpostaPagina
        '
        Me.ImpostaPagina.Key = "ImpostaPagina"
        Me.ImpostaPagina.Name = "ImpostaPagina"
        Me.ImpostaPagina.Shortcut = System.Windows.Forms.Shortcut.F8
        '
        'Separator1
        '
        Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator1.Key = "Separator"
        Me.Separator1.Name = "Separator1"
        '
        'Separator2
        '
        Me.Separator2.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator2.Key = "Separator"
        Me.Separator2.Name = "Separator2"
        '
        'CancellaScontrino1
        '
        Me.CancellaScontrino1.Key = "CancellaFattura"
        Me.CancellaScontrino1.Name = "CancellaScontrino1"
        '
        'Separator3
        '
        Me.Separator3.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator3.Key = "Separator"
        Me.Separator3.Name = "Separator3"
        '
        'AnnullaScontrino1
        '
        Me.AnnullaScontrino1.Key = "StampaFattura"
        Me.AnnullaScontrino1.Name = "AnnullaScontrino1"
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox2.Controls.Add(Me.btnVisualizza)
        Me.UiGroupBox2.Controls.Add(Me.Label2)
        Me.UiGroupBox2.Controls.Add(Me.Label3)
        Me.UiGroupBox2.Controls.Add(Me.cmbDataFine)
        Me.UiGroupBox2.Controls.Add(Me.cmbDataIni)
        Me.UiGroupBox2.Controls.Add(Me.cmbIDNegozio)
        Me.UiGroupBox2.Controls.Add(Me.checkNegozio)
        Me.UiGroupBox2.Location = New System.Drawing.Point(7, 283)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(544, 72)
        Me.UiGroupBox2.TabIndex = 88
        Me.UiGroupBox2.Text = "Filtro"
        Me.UiGroupBox2.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'btnVisualizza
        '
        Me.btnVisualizza.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVisualizza.Image = My.Resources.Resources.search_24
        Me.btnVisualizza.Location = New System.Drawing.Point(441, 29)
        Me.btnVisualizza.Name = "btnVisualizza"
        Me.btnVisualizza.Size = New System.Drawing.Size(94, 23)
        Me.btnVisualizza.TabIndex = 91
        Me.btnVisualizza.Text = "Visualizza - F6"
        Me.btnVisualizza.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Location = New System.Drawing.Point(329, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 17)
        Me.Label2.TabIndex = 90
        Me.Label2.Text = "Al"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Location = New System.Drawing.Point(329, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 17)
        Me.Label3.TabIndex = 89
        Me.Label3.Text = "Dal"
        '
        'cmbDataFine
        '
        Me.cmbDataFine.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbDataFine.Location = New System.Drawing.Point(351, 45)
        Me.cmbDataFine.Name = "cmbDataFine"
        Me.cmbDataFine.Size = New System.Drawing.Size(82, 21)
        Me.cmbDataFine.TabIndex = 88
        Me.cmbDataFine.TodayButtonText = "Oggi"
        '
        'cmbDataIni
        '
        Me.cmbDataIni.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbDataIni.Location = New System.Drawing.Point(351, 18)
        Me.cmbDataIni.Name = "cmbDataIni"
        Me.cmbDataIni.Size = New System.Drawing.Size(82, 21)
        Me.cmbDataIni.TabIndex = 87
        Me.cmbDataIni.TodayButtonText = "Oggi"
        '
        'cmbIDNegozio
        '
        Me.cmbIDNegozio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbIDNegozio.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        cmbIDNegozio_DesignTimeLayout.LayoutString = resources.GetString("cmbIDNegozio_DesignTimeLayout.LayoutString")
        Me.cmbIDNegozio.DesignTimeLayout = cmbIDNegozio_DesignTimeLayout
        Me.cmbIDNegozio.DisplayMember = "Descrizione"
        Me.cmbIDNegozio.Location = New System.Drawing.Point(89, 19)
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
        Me.checkNegozio.Location = New System.Drawing.Point(6, 18)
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
        'btnEsporta
        '
        Me.btnEsporta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsporta.Image = My.Resources.Resources.xls_24
        Me.btnEsporta.Location = New System.Drawing.Point(570, 280)
        Me.btnEsporta.Name = "btnEsporta"
        Me.btnEsporta.Size = New System.Drawing.Size(96, 23)
        Me.btnEsporta.TabIndex = 89
        Me.btnEsporta.Text = "Esporta - F11"
        Me.btnEsporta.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'Esporta2
        '
        Me.Esporta2.Key = "Esporta"
        Me.Esporta2.Name = "Esporta2"
        Me.Esporta2.Shortcut = System.Windows.Forms.Shortcut.F11
        Me.Esporta2.Text = "Esporta - F11"
        '
        'Separator4
        '
        Me.Separator4.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator4.Key = "Separator"
        Me.Separator4.Name = "Separator4"
        '
        'FatturaDBS
        '
        Me.FatturaDBS.DataSource = Me.FatturaTBS
        '
        'chkEsportaRighe
        '
        Me.chkEsportaRighe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkEsportaRighe.BackColor = System.Drawing.Color.Transparent
        Me.chkEsportaRighe.Location = New System.Drawing.Point(672, 281)
        Me.chkEsportaRighe.Name = "chkEsportaRighe"
        Me.chkEsportaRighe.Size = New System.Drawing.Size(94, 20)
        Me.chkEsportaRighe.TabIndex = 92
        Me.chkEsportaRighe.Text = "esp. dett. righe"
        Me.chkEsportaRighe.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'viewArchivioFatture
        '
        Me.Name = "viewArchivioFatture"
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
        CType(Me.FatturaTBS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        CType(Me.gridArchivio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        Me.UiGroupBox2.PerformLayout()
        CType(Me.cmbIDNegozio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FatturaDBS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents btnEsci As Janus.Windows.EditControls.UIButton
    Friend WithEvents CancellaFattura As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents CancellaScontrino1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents FiltraPerNegozio As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents lblChiuso As System.Windows.Forms.Label
    Friend WithEvents LblAnnulato As System.Windows.Forms.Label
    Friend WithEvents ModificaFattura As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Esci2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents StampaFattura As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents AnnullaScontrino1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents btnImpostaStampa As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnStampa As Janus.Windows.EditControls.UIButton
    Friend WithEvents GridEXPrintDocument1 As Janus.Windows.GridEX.GridEXPrintDocument
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents Stampa As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents ImpostaPagina As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents btnVisualizza As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbDataFine As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents cmbDataIni As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents cmbIDNegozio As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents checkNegozio As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents Visualizza As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents btnCollapse As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnExpand As Janus.Windows.EditControls.UIButton
    Friend WithEvents gridArchivio As Janus.Windows.GridEX.GridEX
    Friend WithEvents GridEXExporter1 As Janus.Windows.GridEX.Export.GridEXExporter
    Friend WithEvents btnEsporta As Janus.Windows.EditControls.UIButton
    Friend WithEvents Esporta2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator4 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents FatturaTBS As System.Windows.Forms.BindingSource
    Friend WithEvents FatturaDBS As System.Windows.Forms.BindingSource
    Friend WithEvents chkEsportaRighe As Janus.Windows.EditControls.UICheckBox

End Class
