<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewArchivioTrasferimenti
    Inherits viewBase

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
        Me.components = New System.ComponentModel.Container()
        Dim gridArchivio_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim cmbIDNegozioDest_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(viewArchivioTrasferimenti))
        Dim cmbIDNegozio_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.btnAnnullaCaricaTrasferimento = New Janus.Windows.EditControls.UIButton()
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.btnCollapse = New Janus.Windows.EditControls.UIButton()
        Me.btnExpand = New Janus.Windows.EditControls.UIButton()
        Me.gridArchivio = New Janus.Windows.GridEX.GridEX()
        Me.BolleT_BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox()
        Me.btnVisualizza = New Janus.Windows.EditControls.UIButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbDataFine = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.cmbDataIni = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.checkNegozioDest = New Janus.Windows.EditControls.UICheckBox()
        Me.cmbIDNegozioDest = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.cmbIDNegozio = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.checkNegozio = New Janus.Windows.EditControls.UICheckBox()
        Me.btnEsci = New Janus.Windows.EditControls.UIButton()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        Me.btnImpostaStampa = New Janus.Windows.EditControls.UIButton()
        Me.btnStampa = New Janus.Windows.EditControls.UIButton()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.GridEXPrintDocument1 = New Janus.Windows.GridEX.GridEXPrintDocument()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.BolleD_BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.FiltraPerNegozio = New Janus.Windows.UI.CommandBars.UICommand("FiltraPerNegozioMitt")
        Me.Uscita = New Janus.Windows.UI.CommandBars.UICommand("Esci")
        Me.Carica = New Janus.Windows.UI.CommandBars.UICommand("Modifica")
        Me.Cancella = New Janus.Windows.UI.CommandBars.UICommand("Cancella")
        Me.ImpostaPagina = New Janus.Windows.UI.CommandBars.UICommand("ImpostaPagina")
        Me.Stampa = New Janus.Windows.UI.CommandBars.UICommand("Stampa")
        Me.FiltraPerNegozioDest = New Janus.Windows.UI.CommandBars.UICommand("FiltraPerNegozioDest")
        Me.Cancella1 = New Janus.Windows.UI.CommandBars.UICommand("Cancella")
        Me.Visualizza = New Janus.Windows.UI.CommandBars.UICommand("Visualizza")
        Me.GridEXExporter1 = New Janus.Windows.GridEX.Export.GridEXExporter(Me.components)
        Me.Esporta2 = New Janus.Windows.UI.CommandBars.UICommand("Esporta")
        Me.Fattura = New Janus.Windows.UI.CommandBars.UICommand("Fattura")
        Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Fattura1 = New Janus.Windows.UI.CommandBars.UICommand("Fattura")
        Me.StampaBolla = New Janus.Windows.UI.CommandBars.UICommand("StampaBolla")
        Me.StampaBolla1 = New Janus.Windows.UI.CommandBars.UICommand("StampaBolla")
        Me.StampaBolla2 = New Janus.Windows.UI.CommandBars.UICommand("StampaBolla")
        Me.Separator3 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.StampaBolla3 = New Janus.Windows.UI.CommandBars.UICommand("StampaBolla")
        Me.btnEsporta = New Janus.Windows.EditControls.UIButton()
        Me.chkEsportaRighe = New Janus.Windows.EditControls.UICheckBox()
        Me.CercaNumeroBolla = New Janus.Windows.UI.CommandBars.UICommand("CercaNumeroBolla")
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
        CType(Me.BolleT_BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        CType(Me.cmbIDNegozioDest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbIDNegozio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BolleD_BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdViewManager
        '
        Me.cmdViewManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.FiltraPerNegozio, Me.Uscita, Me.Carica, Me.Cancella, Me.ImpostaPagina, Me.Stampa, Me.FiltraPerNegozioDest, Me.Visualizza, Me.Esporta2, Me.Fattura, Me.StampaBolla2, Me.CercaNumeroBolla})
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.DefaultPanelSettings.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.Never
        Me.UiPanelManager1.DefaultPanelSettings.AutoHideButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.None
        Me.UiPanelManager1.DefaultPanelSettings.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.Dialog
        Me.UiPanelManager1.DefaultPanelSettings.CloseButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.Default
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
        Me.cmdViewMain.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.Cancella1, Me.Separator1, Me.StampaBolla3, Me.Separator3, Me.Fattura1})
        Me.cmdViewMain.Size = New System.Drawing.Size(784, 28)
        '
        'uiPanelProva
        '
        Me.uiPanelProva.Location = New System.Drawing.Point(3, 31)
        Me.uiPanelProva.Size = New System.Drawing.Size(778, 385)
        Me.uiPanelProva.Text = "Seleziona Trasferimento"
        '
        'uiPanelProvaContainer
        '
        Me.uiPanelProvaContainer.Controls.Add(Me.chkEsportaRighe)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnEsporta)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnImpostaStampa)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnEsci)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnStampa)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnOK)
        Me.uiPanelProvaContainer.Controls.Add(Me.UiGroupBox2)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnAnnullaCaricaTrasferimento)
        Me.uiPanelProvaContainer.Controls.Add(Me.UiGroupBox1)
        Me.uiPanelProvaContainer.Size = New System.Drawing.Size(776, 361)
        '
        'btnAnnullaCaricaTrasferimento
        '
        Me.btnAnnullaCaricaTrasferimento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnullaCaricaTrasferimento.Location = New System.Drawing.Point(783, 338)
        Me.btnAnnullaCaricaTrasferimento.Name = "btnAnnullaCaricaTrasferimento"
        Me.btnAnnullaCaricaTrasferimento.Size = New System.Drawing.Size(75, 23)
        Me.btnAnnullaCaricaTrasferimento.TabIndex = 67
        Me.btnAnnullaCaricaTrasferimento.Text = "Annulla"
        Me.btnAnnullaCaricaTrasferimento.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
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
        Me.UiGroupBox1.Location = New System.Drawing.Point(8, 2)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(762, 273)
        Me.UiGroupBox1.TabIndex = 0
        Me.UiGroupBox1.Text = "Trasferimenti archiviati"
        '
        'btnCollapse
        '
        Me.btnCollapse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCollapse.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.Style4
        Me.btnCollapse.Location = New System.Drawing.Point(693, 25)
        Me.btnCollapse.Name = "btnCollapse"
        Me.btnCollapse.Size = New System.Drawing.Size(17, 17)
        Me.btnCollapse.TabIndex = 10
        Me.btnCollapse.Text = "-"
        '
        'btnExpand
        '
        Me.btnExpand.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExpand.Location = New System.Drawing.Point(713, 25)
        Me.btnExpand.Name = "btnExpand"
        Me.btnExpand.Size = New System.Drawing.Size(17, 17)
        Me.btnExpand.TabIndex = 9
        Me.btnExpand.Text = "+"
        '
        'gridArchivio
        '
        Me.gridArchivio.AllowChildTableGroups = True
        Me.gridArchivio.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridArchivio.BuiltInTextsData = resources.GetString("gridArchivio.BuiltInTextsData")
        Me.gridArchivio.CellToolTip = Janus.Windows.GridEX.CellToolTip.MultipleLines
        Me.gridArchivio.ColumnAutoResize = True
        Me.gridArchivio.DataSource = Me.BolleT_BindingSource
        gridArchivio_DesignTimeLayout.LayoutString = resources.GetString("gridArchivio_DesignTimeLayout.LayoutString")
        Me.gridArchivio.DesignTimeLayout = gridArchivio_DesignTimeLayout
        Me.gridArchivio.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridArchivio.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.ConditionOperatorDropDown
        Me.gridArchivio.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.gridArchivio.GroupMode = Janus.Windows.GridEX.GroupMode.Collapsed
        Me.gridArchivio.HeaderFormatStyle.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
        Me.gridArchivio.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridArchivio.Hierarchical = True
        Me.gridArchivio.Location = New System.Drawing.Point(9, 19)
        Me.gridArchivio.Name = "gridArchivio"
        Me.gridArchivio.Size = New System.Drawing.Size(745, 245)
        Me.gridArchivio.TabIndex = 1
        Me.gridArchivio.TotalRow = Janus.Windows.GridEX.InheritableBoolean.True
        Me.gridArchivio.TotalRowPosition = Janus.Windows.GridEX.TotalRowPosition.BottomFixed
        Me.gridArchivio.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'BolleT_BindingSource
        '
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
        Me.UiGroupBox2.Controls.Add(Me.checkNegozioDest)
        Me.UiGroupBox2.Controls.Add(Me.cmbIDNegozioDest)
        Me.UiGroupBox2.Controls.Add(Me.cmbIDNegozio)
        Me.UiGroupBox2.Controls.Add(Me.checkNegozio)
        Me.UiGroupBox2.Location = New System.Drawing.Point(6, 280)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(564, 77)
        Me.UiGroupBox2.TabIndex = 1
        Me.UiGroupBox2.Text = "Filtro"
        Me.UiGroupBox2.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2007
        '
        'btnVisualizza
        '
        Me.btnVisualizza.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVisualizza.Image = My.Resources.Resources.search_24
        Me.btnVisualizza.Location = New System.Drawing.Point(460, 29)
        Me.btnVisualizza.Name = "btnVisualizza"
        Me.btnVisualizza.Size = New System.Drawing.Size(94, 23)
        Me.btnVisualizza.TabIndex = 96
        Me.btnVisualizza.Text = "Visualizza - F6"
        Me.btnVisualizza.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(341, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 13)
        Me.Label2.TabIndex = 95
        Me.Label2.Text = "Al"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(341, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(22, 13)
        Me.Label1.TabIndex = 94
        Me.Label1.Text = "Dal"
        '
        'cmbDataFine
        '
        Me.cmbDataFine.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbDataFine.Location = New System.Drawing.Point(364, 48)
        Me.cmbDataFine.Name = "cmbDataFine"
        Me.cmbDataFine.Size = New System.Drawing.Size(82, 21)
        Me.cmbDataFine.TabIndex = 93
        Me.cmbDataFine.TodayButtonText = "Oggi"
        '
        'cmbDataIni
        '
        Me.cmbDataIni.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbDataIni.Location = New System.Drawing.Point(364, 18)
        Me.cmbDataIni.Name = "cmbDataIni"
        Me.cmbDataIni.Size = New System.Drawing.Size(82, 21)
        Me.cmbDataIni.TabIndex = 92
        Me.cmbDataIni.TodayButtonText = "Oggi"
        '
        'checkNegozioDest
        '
        Me.checkNegozioDest.BackColor = System.Drawing.Color.Transparent
        Me.checkNegozioDest.Location = New System.Drawing.Point(5, 49)
        Me.checkNegozioDest.Name = "checkNegozioDest"
        Me.checkNegozioDest.Size = New System.Drawing.Size(83, 18)
        Me.checkNegozioDest.TabIndex = 6
        Me.checkNegozioDest.Text = "Destinat. - F5"
        Me.checkNegozioDest.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmbIDNegozioDest
        '
        Me.cmbIDNegozioDest.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbIDNegozioDest.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        cmbIDNegozioDest_DesignTimeLayout.LayoutString = resources.GetString("cmbIDNegozioDest_DesignTimeLayout.LayoutString")
        Me.cmbIDNegozioDest.DesignTimeLayout = cmbIDNegozioDest_DesignTimeLayout
        Me.cmbIDNegozioDest.DisplayMember = "Descrizione"
        Me.cmbIDNegozioDest.Enabled = False
        Me.cmbIDNegozioDest.Location = New System.Drawing.Point(91, 48)
        Me.cmbIDNegozioDest.Name = "cmbIDNegozioDest"
        Me.cmbIDNegozioDest.SelectedIndex = -1
        Me.cmbIDNegozioDest.SelectedItem = Nothing
        Me.cmbIDNegozioDest.Size = New System.Drawing.Size(238, 21)
        Me.cmbIDNegozioDest.TabIndex = 5
        Me.cmbIDNegozioDest.ValueMember = "Negozio"
        '
        'cmbIDNegozio
        '
        Me.cmbIDNegozio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbIDNegozio.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        cmbIDNegozio_DesignTimeLayout.LayoutString = resources.GetString("cmbIDNegozio_DesignTimeLayout.LayoutString")
        Me.cmbIDNegozio.DesignTimeLayout = cmbIDNegozio_DesignTimeLayout
        Me.cmbIDNegozio.DisplayMember = "Descrizione"
        Me.cmbIDNegozio.Location = New System.Drawing.Point(91, 18)
        Me.cmbIDNegozio.Name = "cmbIDNegozio"
        Me.cmbIDNegozio.SelectedIndex = -1
        Me.cmbIDNegozio.SelectedItem = Nothing
        Me.cmbIDNegozio.Size = New System.Drawing.Size(238, 21)
        Me.cmbIDNegozio.TabIndex = 1
        Me.cmbIDNegozio.ValueMember = "Negozio"
        '
        'checkNegozio
        '
        Me.checkNegozio.BackColor = System.Drawing.Color.Transparent
        Me.checkNegozio.Location = New System.Drawing.Point(5, 19)
        Me.checkNegozio.Name = "checkNegozio"
        Me.checkNegozio.Size = New System.Drawing.Size(79, 18)
        Me.checkNegozio.TabIndex = 0
        Me.checkNegozio.Text = "Mittente - F7"
        Me.checkNegozio.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnEsci
        '
        Me.btnEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsci.Image = My.Resources.Resources.button_cancel_24
        Me.btnEsci.Location = New System.Drawing.Point(674, 333)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(94, 23)
        Me.btnEsci.TabIndex = 3
        Me.btnEsci.Text = "Esci -F4"
        Me.btnEsci.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(576, 333)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(94, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "Modifica - F10"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'btnImpostaStampa
        '
        Me.btnImpostaStampa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImpostaStampa.Image = My.Resources.Resources.PrintSetupHS
        Me.btnImpostaStampa.Location = New System.Drawing.Point(576, 305)
        Me.btnImpostaStampa.Name = "btnImpostaStampa"
        Me.btnImpostaStampa.Size = New System.Drawing.Size(94, 23)
        Me.btnImpostaStampa.TabIndex = 89
        Me.btnImpostaStampa.Text = "Imposta - F8"
        Me.btnImpostaStampa.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'btnStampa
        '
        Me.btnStampa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStampa.Image = My.Resources.Resources.stampa_24
        Me.btnStampa.Location = New System.Drawing.Point(674, 305)
        Me.btnStampa.Name = "btnStampa"
        Me.btnStampa.Size = New System.Drawing.Size(94, 23)
        Me.btnStampa.TabIndex = 88
        Me.btnStampa.Text = "Stampa - F9"
        Me.btnStampa.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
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
        'GridEXPrintDocument1
        '
        Me.GridEXPrintDocument1.FitColumns = Janus.Windows.GridEX.FitColumnsMode.SizingColumns
        Me.GridEXPrintDocument1.FooterDistance = 50
        Me.GridEXPrintDocument1.HeaderDistance = 50
        Me.GridEXPrintDocument1.PageFooterFormatStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridEXPrintDocument1.PrintCellBackground = False
        Me.GridEXPrintDocument1.PrintCollapsedRows = False
        Me.GridEXPrintDocument1.PrintHierarchical = True
        '
        'PageSetupDialog1
        '
        Me.PageSetupDialog1.Document = Me.GridEXPrintDocument1
        '
        'BolleD_BindingSource
        '
        Me.BolleD_BindingSource.DataSource = Me.BolleT_BindingSource
        '
        'FiltraPerNegozio
        '
        Me.FiltraPerNegozio.Key = "FiltraPerNegozioMitt"
        Me.FiltraPerNegozio.Name = "FiltraPerNegozio"
        Me.FiltraPerNegozio.Shortcut = System.Windows.Forms.Shortcut.F7
        Me.FiltraPerNegozio.Text = "Filtra Per Negozio - F7"
        '
        'Uscita
        '
        Me.Uscita.Key = "Esci"
        Me.Uscita.Name = "Uscita"
        Me.Uscita.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.Uscita.Text = "Esci - F4"
        '
        'Carica
        '
        Me.Carica.Key = "Modifica"
        Me.Carica.Name = "Carica"
        Me.Carica.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.Carica.Text = "Carica - F10"
        '
        'Cancella
        '
        Me.Cancella.Key = "Cancella"
        Me.Cancella.Name = "Cancella"
        Me.Cancella.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.Cancella.Text = "Cancella - F1"
        '
        'ImpostaPagina
        '
        Me.ImpostaPagina.Key = "ImpostaPagina"
        Me.ImpostaPagina.Name = "ImpostaPagina"
        Me.ImpostaPagina.Shortcut = System.Windows.Forms.Shortcut.F8
        '
        'Stampa
        '
        Me.Stampa.Key = "Stampa"
        Me.Stampa.Name = "Stampa"
        Me.Stampa.Shortcut = System.Windows.Forms.Shortcut.F9
        '
        'FiltraPerNegozioDest
        '
        Me.FiltraPerNegozioDest.Key = "FiltraPerNegozioDest"
        Me.FiltraPerNegozioDest.Name = "FiltraPerNegozioDest"
        Me.FiltraPerNegozioDest.Shortcut = System.Windows.Forms.Shortcut.F5
        '
        'Cancella1
        '
        Me.Cancella1.Key = "Cancella"
        Me.Cancella1.Name = "Cancella1"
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
        'Fattura
        '
        Me.Fattura.Key = "Fattura"
        Me.Fattura.Name = "Fattura"
        Me.Fattura.Shortcut = System.Windows.Forms.Shortcut.ShiftF12
        Me.Fattura.Text = "Crea Fattura - F12"
        '
        'Separator1
        '
        Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator1.Key = "Separator"
        Me.Separator1.Name = "Separator1"
        '
        'Fattura1
        '
        Me.Fattura1.Key = "Fattura"
        Me.Fattura1.Name = "Fattura1"
        '
        'StampaBolla
        '
        Me.StampaBolla.Key = "StampaBolla"
        Me.StampaBolla.Name = "StampaBolla"
        Me.StampaBolla.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.StampaBolla.Text = "Stampa Bolla - F5"
        '
        'StampaBolla1
        '
        Me.StampaBolla1.Key = "StampaBolla"
        Me.StampaBolla1.Name = "StampaBolla1"
        '
        'StampaBolla2
        '
        Me.StampaBolla2.Key = "StampaBolla"
        Me.StampaBolla2.Name = "StampaBolla2"
        Me.StampaBolla2.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.StampaBolla2.Text = "Stampa DDT - F5"
        '
        'Separator3
        '
        Me.Separator3.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator3.Key = "Separator"
        Me.Separator3.Name = "Separator3"
        '
        'StampaBolla3
        '
        Me.StampaBolla3.Key = "StampaBolla"
        Me.StampaBolla3.Name = "StampaBolla3"
        '
        'btnEsporta
        '
        Me.btnEsporta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsporta.Image = My.Resources.Resources.xls_24
        Me.btnEsporta.Location = New System.Drawing.Point(576, 276)
        Me.btnEsporta.Name = "btnEsporta"
        Me.btnEsporta.Size = New System.Drawing.Size(95, 23)
        Me.btnEsporta.TabIndex = 90
        Me.btnEsporta.Text = "Esporta - F11"
        Me.btnEsporta.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'chkEsportaRighe
        '
        Me.chkEsportaRighe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkEsportaRighe.BackColor = System.Drawing.Color.Transparent
        Me.chkEsportaRighe.Location = New System.Drawing.Point(674, 278)
        Me.chkEsportaRighe.Name = "chkEsportaRighe"
        Me.chkEsportaRighe.Size = New System.Drawing.Size(94, 20)
        Me.chkEsportaRighe.TabIndex = 91
        Me.chkEsportaRighe.Text = "esp. dett. righe"
        Me.chkEsportaRighe.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'CercaNumeroBolla
        '
        Me.CercaNumeroBolla.Enabled = Janus.Windows.UI.InheritableBoolean.False
        Me.CercaNumeroBolla.Key = "CercaNumeroBolla"
        Me.CercaNumeroBolla.Name = "CercaNumeroBolla"
        Me.CercaNumeroBolla.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.CercaNumeroBolla.Text = "Cerca N°Doc - F4"
        '
        'viewArchivioTrasferimenti
        '
        Me.Name = "viewArchivioTrasferimenti"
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
        CType(Me.BolleT_BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        Me.UiGroupBox2.PerformLayout()
        CType(Me.cmbIDNegozioDest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbIDNegozio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BolleD_BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnAnnullaCaricaTrasferimento As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents cmbIDNegozio As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents checkNegozio As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents btnEsci As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents FiltraPerNegozio As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Uscita As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Carica As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Cancella As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Cancella1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents btnImpostaStampa As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnStampa As Janus.Windows.EditControls.UIButton
    Friend WithEvents ImpostaPagina As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Stampa As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents GridEXPrintDocument1 As Janus.Windows.GridEX.GridEXPrintDocument
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents cmbIDNegozioDest As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents checkNegozioDest As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents FiltraPerNegozioDest As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents BolleT_BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents BolleD_BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents btnVisualizza As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents cmbDataFine As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents cmbDataIni As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents gridArchivio As Janus.Windows.GridEX.GridEX
    Friend WithEvents Visualizza As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents btnCollapse As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnExpand As Janus.Windows.EditControls.UIButton
    Friend WithEvents GridEXExporter1 As Janus.Windows.GridEX.Export.GridEXExporter
    Friend WithEvents Esporta2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Fattura As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Fattura1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents StampaBolla As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents StampaBolla1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents StampaBolla2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents StampaBolla3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents btnEsporta As Janus.Windows.EditControls.UIButton
    Friend WithEvents chkEsportaRighe As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents CercaNumeroBolla As Janus.Windows.UI.CommandBars.UICommand
End Class
