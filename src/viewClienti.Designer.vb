<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewClienti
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
        Dim gridCliente_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim gridNegozi_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(viewClienti))
        Dim cmbIva_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim cmbPagamento_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.gSelezione = New Janus.Windows.EditControls.UIGroupBox
        Me.gridCliente = New Janus.Windows.GridEX.GridEX
        Me.btnEsci = New Janus.Windows.EditControls.UIButton
        Me.Esci = New Janus.Windows.UI.CommandBars.UICommand("Esci")
        Me.IvaDataSet = New DorvoRio.IvaDataSet
        Me.btnSalva = New Janus.Windows.EditControls.UIButton
        Me.Conferma = New Janus.Windows.UI.CommandBars.UICommand("Conferma")
        Me.Nuovo = New Janus.Windows.UI.CommandBars.UICommand("Nuovo")
        Me.Nuovo1 = New Janus.Windows.UI.CommandBars.UICommand("Nuovo")
        Me.Cancella = New Janus.Windows.UI.CommandBars.UICommand("Cancella")
        Me.Cancella1 = New Janus.Windows.UI.CommandBars.UICommand("Cancella")
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.gNegozi = New Janus.Windows.EditControls.UIGroupBox
        Me.gridNegozi = New Janus.Windows.GridEX.GridEX
        Me.uitCliente = New Janus.Windows.UI.Tab.UITab
        Me.uitDatiCommerciali = New Janus.Windows.UI.Tab.UITabPage
        Me.chkFornitore = New Janus.Windows.EditControls.UICheckBox
        Me.chkCliente = New Janus.Windows.EditControls.UICheckBox
        Me.edID = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.gbFiscale = New Janus.Windows.EditControls.UIGroupBox
        Me.edRagSociale = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edCodiceFiscale = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.edCapitaleSociale = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.edIscrizioneRegistro = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.edPIVA = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edCodice = New Janus.Windows.GridEX.EditControls.EditBox
        Me.gbPagamenti = New Janus.Windows.EditControls.UIGroupBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.cmbIva = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Label24 = New System.Windows.Forms.Label
        Me.cmbPagamento = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.uitAnagrafica = New Janus.Windows.UI.Tab.UITabPage
        Me.gDestinazioneMerce = New Janus.Windows.EditControls.UIGroupBox
        Me.edPaeseMerce = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.edProvinciaMerce = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.edCAPMerce = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.edCittaMerce = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.edIndirizzoMerce = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.gbRecapito = New Janus.Windows.EditControls.UIGroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.edIndirizzo = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edCitta = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.edPaese = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edProvincia = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edCAP = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.uitContatti = New Janus.Windows.UI.Tab.UITabPage
        Me.gNote = New Janus.Windows.EditControls.UIGroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.edNote1 = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edNote = New Janus.Windows.GridEX.EditControls.EditBox
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.edEMail = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.edTelefono = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edFax = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.aliquoteIVA = New Janus.Windows.UI.CommandBars.UICommand("aliquoteIVA")
        Me.aliquoteIVA1 = New Janus.Windows.UI.CommandBars.UICommand("aliquoteIVA")
        Me.TblIvaTableAdapter = New DorvoRio.IvaDataSetTableAdapters.tblIvaTableAdapter
        Me.Separator2 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.defPagamento = New Janus.Windows.UI.CommandBars.UICommand("defPagamento")
        Me.defPagamento1 = New Janus.Windows.UI.CommandBars.UICommand("defPagamento")
        Me.contatoriFatture = New Janus.Windows.UI.CommandBars.UICommand("contatoriFatture")
        Me.contatoriFatture1 = New Janus.Windows.UI.CommandBars.UICommand("contatoriFatture")
        Me.cmdEsportaCliFor = New Janus.Windows.UI.CommandBars.UICommand("cmdEsportaCliFor")
        Me.Separator3 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdEsportaCliFor1 = New Janus.Windows.UI.CommandBars.UICommand("cmdEsportaCliFor")
        Me.GridEXExporter1 = New Janus.Windows.GridEX.Export.GridEXExporter(Me.components)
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
        CType(Me.gSelezione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gSelezione.SuspendLayout()
        CType(Me.gridCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IvaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.gNegozi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gNegozi.SuspendLayout()
        CType(Me.gridNegozi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uitCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uitCliente.SuspendLayout()
        Me.uitDatiCommerciali.SuspendLayout()
        CType(Me.gbFiscale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbFiscale.SuspendLayout()
        CType(Me.gbPagamenti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPagamenti.SuspendLayout()
        CType(Me.cmbIva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPagamento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uitAnagrafica.SuspendLayout()
        CType(Me.gDestinazioneMerce, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gDestinazioneMerce.SuspendLayout()
        CType(Me.gbRecapito, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbRecapito.SuspendLayout()
        Me.uitContatti.SuspendLayout()
        CType(Me.gNote, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gNote.SuspendLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdViewManager
        '
        Me.cmdViewManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.Esci, Me.Conferma, Me.Nuovo, Me.Cancella, Me.aliquoteIVA, Me.defPagamento, Me.contatoriFatture, Me.cmdEsportaCliFor})
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.DefaultPanelSettings.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.TabCaption
        Me.UiPanelManager1.DefaultPanelSettings.AutoHideButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.SlidingDock
        Me.UiPanelManager1.DefaultPanelSettings.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.Nonstandard
        Me.UiPanelManager1.DefaultPanelSettings.CloseButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.ButtonPanel
        Me.uiPanelProva.Id = New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelProva)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(634, 380), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'TopRebar1
        '
        Me.TopRebar1.Size = New System.Drawing.Size(640, 28)
        '
        'LeftRebar1
        '
        Me.LeftRebar1.Size = New System.Drawing.Size(0, 414)
        '
        'BottomRebar1
        '
        Me.BottomRebar1.Location = New System.Drawing.Point(0, 414)
        '
        'RightRebar1
        '
        Me.RightRebar1.Size = New System.Drawing.Size(0, 414)
        '
        'cmdViewMain
        '
        Me.cmdViewMain.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.Nuovo1, Me.Cancella1, Me.Separator1, Me.contatoriFatture1, Me.Separator2, Me.aliquoteIVA1, Me.defPagamento1, Me.Separator3, Me.cmdEsportaCliFor1})
        Me.cmdViewMain.Size = New System.Drawing.Size(640, 28)
        '
        'uiPanelProva
        '
        Me.uiPanelProva.Location = New System.Drawing.Point(3, 31)
        Me.uiPanelProva.Size = New System.Drawing.Size(634, 380)
        Me.uiPanelProva.TabStop = False
        Me.uiPanelProva.Text = "Anagrafica Clienti"
        '
        'uiPanelProvaContainer
        '
        Me.uiPanelProvaContainer.Controls.Add(Me.TableLayoutPanel1)
        Me.uiPanelProvaContainer.Size = New System.Drawing.Size(632, 356)
        Me.uiPanelProvaContainer.TabStop = False
        '
        'gSelezione
        '
        Me.gSelezione.BackColor = System.Drawing.Color.Transparent
        Me.gSelezione.Controls.Add(Me.gridCliente)
        Me.gSelezione.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gSelezione.Location = New System.Drawing.Point(3, 3)
        Me.gSelezione.Name = "gSelezione"
        Me.gSelezione.Size = New System.Drawing.Size(229, 186)
        Me.gSelezione.TabIndex = 0
        Me.gSelezione.Text = "Seleziona Cliente"
        '
        'gridCliente
        '
        Me.gridCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gridCliente.CellToolTip = Janus.Windows.GridEX.CellToolTip.Enabled
        gridCliente_DesignTimeLayout.LayoutString = resources.GetString("gridCliente_DesignTimeLayout.LayoutString")
        Me.gridCliente.DesignTimeLayout = gridCliente_DesignTimeLayout
        Me.gridCliente.DynamicFiltering = True
        Me.gridCliente.EmptyRows = True
        Me.gridCliente.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.gridCliente.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.gridCliente.GroupByBoxVisible = False
        Me.gridCliente.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridCliente.Location = New System.Drawing.Point(9, 17)
        Me.gridCliente.Name = "gridCliente"
        Me.gridCliente.Size = New System.Drawing.Size(211, 163)
        Me.gridCliente.TabIndex = 27
        Me.gridCliente.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'btnEsci
        '
        Me.btnEsci.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnEsci.Image = My.Resources.Resources.button_cancel_24
        Me.btnEsci.Location = New System.Drawing.Point(527, 326)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(102, 23)
        Me.btnEsci.TabIndex = 4
        Me.btnEsci.Text = "Esci - F4"
        Me.btnEsci.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Esci
        '
        Me.Esci.Key = "Esci"
        Me.Esci.Name = "Esci"
        Me.Esci.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.Esci.Text = "Esci - F4"
        '
        'IvaDataSet
        '
        Me.IvaDataSet.DataSetName = "IvaDataSet"
        Me.IvaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'btnSalva
        '
        Me.btnSalva.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.btnSalva.Image = My.Resources.Resources.bottone_ok_24
        Me.btnSalva.Location = New System.Drawing.Point(418, 326)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(102, 23)
        Me.btnSalva.TabIndex = 3
        Me.btnSalva.Text = "Conferma - F10"
        Me.btnSalva.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Conferma
        '
        Me.Conferma.Key = "Conferma"
        Me.Conferma.Name = "Conferma"
        Me.Conferma.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.Conferma.Text = "Conferma - F10"
        '
        'Nuovo
        '
        Me.Nuovo.Key = "Nuovo"
        Me.Nuovo.Name = "Nuovo"
        Me.Nuovo.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.Nuovo.Text = "Nuovo - F1"
        '
        'Nuovo1
        '
        Me.Nuovo1.Key = "Nuovo"
        Me.Nuovo1.Name = "Nuovo1"
        '
        'Cancella
        '
        Me.Cancella.Key = "Cancella"
        Me.Cancella.Name = "Cancella"
        Me.Cancella.Shortcut = System.Windows.Forms.Shortcut.F2
        Me.Cancella.Text = "Cancella - F2"
        '
        'Cancella1
        '
        Me.Cancella1.Key = "Cancella"
        Me.Cancella1.Name = "Cancella1"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.Controls.Add(Me.btnEsci, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.gNegozi, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSalva, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.uitCliente, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gSelezione, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(632, 356)
        Me.TableLayoutPanel1.TabIndex = 32
        '
        'gNegozi
        '
        Me.gNegozi.BackColor = System.Drawing.Color.Transparent
        Me.gNegozi.Controls.Add(Me.gridNegozi)
        Me.gNegozi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gNegozi.Location = New System.Drawing.Point(3, 195)
        Me.gNegozi.Name = "gNegozi"
        Me.gNegozi.Size = New System.Drawing.Size(229, 122)
        Me.gNegozi.TabIndex = 33
        Me.gNegozi.Text = "Negozi Associati"
        '
        'gridNegozi
        '
        Me.gridNegozi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gridNegozi.CellToolTip = Janus.Windows.GridEX.CellToolTip.Enabled
        gridNegozi_DesignTimeLayout.LayoutString = resources.GetString("gridNegozi_DesignTimeLayout.LayoutString")
        Me.gridNegozi.DesignTimeLayout = gridNegozi_DesignTimeLayout
        Me.gridNegozi.EmptyRows = True
        Me.gridNegozi.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.gridNegozi.GroupByBoxVisible = False
        Me.gridNegozi.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.gridNegozi.Location = New System.Drawing.Point(8, 18)
        Me.gridNegozi.Name = "gridNegozi"
        Me.gridNegozi.Size = New System.Drawing.Size(212, 97)
        Me.gridNegozi.TabIndex = 26
        Me.gridNegozi.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'uitCliente
        '
        Me.uitCliente.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.SetColumnSpan(Me.uitCliente, 2)
        Me.uitCliente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uitCliente.Location = New System.Drawing.Point(238, 3)
        Me.uitCliente.Name = "uitCliente"
        Me.TableLayoutPanel1.SetRowSpan(Me.uitCliente, 2)
        Me.uitCliente.Size = New System.Drawing.Size(391, 314)
        Me.uitCliente.TabIndex = 32
        Me.uitCliente.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.uitDatiCommerciali, Me.uitAnagrafica, Me.uitContatti})
        Me.uitCliente.TabsStateStyles.FormatStyle.BackColor = System.Drawing.Color.Transparent
        Me.uitCliente.VisualStyle = Janus.Windows.UI.Tab.TabVisualStyle.Office2007
        '
        'uitDatiCommerciali
        '
        Me.uitDatiCommerciali.Controls.Add(Me.chkFornitore)
        Me.uitDatiCommerciali.Controls.Add(Me.chkCliente)
        Me.uitDatiCommerciali.Controls.Add(Me.edID)
        Me.uitDatiCommerciali.Controls.Add(Me.Label14)
        Me.uitDatiCommerciali.Controls.Add(Me.Label8)
        Me.uitDatiCommerciali.Controls.Add(Me.gbFiscale)
        Me.uitDatiCommerciali.Controls.Add(Me.edCodice)
        Me.uitDatiCommerciali.Controls.Add(Me.gbPagamenti)
        Me.uitDatiCommerciali.Location = New System.Drawing.Point(1, 21)
        Me.uitDatiCommerciali.Name = "uitDatiCommerciali"
        Me.uitDatiCommerciali.Size = New System.Drawing.Size(389, 292)
        Me.uitDatiCommerciali.TabStop = True
        Me.uitDatiCommerciali.Text = "Dati Commerciali"
        '
        'chkFornitore
        '
        Me.chkFornitore.BackColor = System.Drawing.Color.Transparent
        Me.chkFornitore.Location = New System.Drawing.Point(262, 23)
        Me.chkFornitore.Name = "chkFornitore"
        Me.chkFornitore.Size = New System.Drawing.Size(59, 18)
        Me.chkFornitore.TabIndex = 48
        Me.chkFornitore.Text = "fornitore"
        '
        'chkCliente
        '
        Me.chkCliente.BackColor = System.Drawing.Color.Transparent
        Me.chkCliente.Location = New System.Drawing.Point(197, 23)
        Me.chkCliente.Name = "chkCliente"
        Me.chkCliente.Size = New System.Drawing.Size(59, 18)
        Me.chkCliente.TabIndex = 47
        Me.chkCliente.Text = "cliente"
        '
        'edID
        '
        Me.edID.BackColor = System.Drawing.Color.WhiteSmoke
        Me.edID.DisabledBackColor = System.Drawing.Color.WhiteSmoke
        Me.edID.Enabled = False
        Me.edID.Location = New System.Drawing.Point(15, 19)
        Me.edID.Name = "edID"
        Me.edID.ReadOnly = True
        Me.edID.Size = New System.Drawing.Size(48, 21)
        Me.edID.TabIndex = 39
        Me.edID.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(15, 4)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(18, 13)
        Me.Label14.TabIndex = 40
        Me.Label14.Text = "ID"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(70, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 13)
        Me.Label8.TabIndex = 37
        Me.Label8.Text = "Codice"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gbFiscale
        '
        Me.gbFiscale.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbFiscale.BackColor = System.Drawing.Color.Transparent
        Me.gbFiscale.Controls.Add(Me.edRagSociale)
        Me.gbFiscale.Controls.Add(Me.edCodiceFiscale)
        Me.gbFiscale.Controls.Add(Me.Label13)
        Me.gbFiscale.Controls.Add(Me.edCapitaleSociale)
        Me.gbFiscale.Controls.Add(Me.Label21)
        Me.gbFiscale.Controls.Add(Me.edIscrizioneRegistro)
        Me.gbFiscale.Controls.Add(Me.Label1)
        Me.gbFiscale.Controls.Add(Me.Label22)
        Me.gbFiscale.Controls.Add(Me.Label2)
        Me.gbFiscale.Controls.Add(Me.edPIVA)
        Me.gbFiscale.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbFiscale.Location = New System.Drawing.Point(6, 46)
        Me.gbFiscale.Name = "gbFiscale"
        Me.gbFiscale.Size = New System.Drawing.Size(376, 180)
        Me.gbFiscale.TabIndex = 1
        Me.gbFiscale.Text = "Dati Fiscali"
        '
        'edRagSociale
        '
        Me.edRagSociale.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edRagSociale.BackColor = System.Drawing.Color.White
        Me.edRagSociale.ButtonFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edRagSociale.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edRagSociale.Location = New System.Drawing.Point(9, 31)
        Me.edRagSociale.MaxLength = 150
        Me.edRagSociale.Name = "edRagSociale"
        Me.edRagSociale.Size = New System.Drawing.Size(359, 21)
        Me.edRagSociale.TabIndex = 0
        '
        'edCodiceFiscale
        '
        Me.edCodiceFiscale.BackColor = System.Drawing.Color.White
        Me.edCodiceFiscale.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.edCodiceFiscale.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.edCodiceFiscale.Location = New System.Drawing.Point(191, 70)
        Me.edCodiceFiscale.MaxLength = 50
        Me.edCodiceFiscale.Name = "edCodiceFiscale"
        Me.edCodiceFiscale.Size = New System.Drawing.Size(177, 21)
        Me.edCodiceFiscale.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label13.Location = New System.Drawing.Point(188, 55)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(74, 13)
        Me.Label13.TabIndex = 38
        Me.Label13.Text = "Codice Fiscale"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edCapitaleSociale
        '
        Me.edCapitaleSociale.BackColor = System.Drawing.Color.White
        Me.edCapitaleSociale.ButtonFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.edCapitaleSociale.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.edCapitaleSociale.Location = New System.Drawing.Point(9, 148)
        Me.edCapitaleSociale.MaxLength = 50
        Me.edCapitaleSociale.Name = "edCapitaleSociale"
        Me.edCapitaleSociale.Size = New System.Drawing.Size(174, 21)
        Me.edCapitaleSociale.TabIndex = 4
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label21.Location = New System.Drawing.Point(6, 132)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(82, 13)
        Me.Label21.TabIndex = 42
        Me.Label21.Text = "Capitale Sociale"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edIscrizioneRegistro
        '
        Me.edIscrizioneRegistro.BackColor = System.Drawing.Color.White
        Me.edIscrizioneRegistro.ButtonFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.edIscrizioneRegistro.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.edIscrizioneRegistro.Location = New System.Drawing.Point(9, 109)
        Me.edIscrizioneRegistro.MaxLength = 150
        Me.edIscrizioneRegistro.Name = "edIscrizioneRegistro"
        Me.edIscrizioneRegistro.Size = New System.Drawing.Size(359, 21)
        Me.edIscrizioneRegistro.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label1.Location = New System.Drawing.Point(6, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Partita Iva"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label22.Location = New System.Drawing.Point(6, 93)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(137, 13)
        Me.Label22.TabIndex = 43
        Me.Label22.Text = "Iscrizione Registro Imprese"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(119, 13)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Ragione Sociale / Nome"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edPIVA
        '
        Me.edPIVA.BackColor = System.Drawing.Color.White
        Me.edPIVA.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.edPIVA.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.edPIVA.Location = New System.Drawing.Point(9, 70)
        Me.edPIVA.MaxLength = 50
        Me.edPIVA.Name = "edPIVA"
        Me.edPIVA.Size = New System.Drawing.Size(174, 21)
        Me.edPIVA.TabIndex = 1
        '
        'edCodice
        '
        Me.edCodice.BackColor = System.Drawing.Color.White
        Me.edCodice.Location = New System.Drawing.Point(69, 20)
        Me.edCodice.MaxLength = 5
        Me.edCodice.Name = "edCodice"
        Me.edCodice.Size = New System.Drawing.Size(119, 21)
        Me.edCodice.TabIndex = 0
        '
        'gbPagamenti
        '
        Me.gbPagamenti.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbPagamenti.BackColor = System.Drawing.Color.Transparent
        Me.gbPagamenti.Controls.Add(Me.Label18)
        Me.gbPagamenti.Controls.Add(Me.cmbIva)
        Me.gbPagamenti.Controls.Add(Me.Label24)
        Me.gbPagamenti.Controls.Add(Me.cmbPagamento)
        Me.gbPagamenti.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbPagamenti.Location = New System.Drawing.Point(6, 226)
        Me.gbPagamenti.Name = "gbPagamenti"
        Me.gbPagamenti.Size = New System.Drawing.Size(376, 61)
        Me.gbPagamenti.TabIndex = 45
        Me.gbPagamenti.Text = "Dati Pagamenti"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label18.Location = New System.Drawing.Point(8, 15)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(65, 13)
        Me.Label18.TabIndex = 41
        Me.Label18.Text = "Aliquota Iva"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbIva
        '
        Me.cmbIva.DataMember = "tblIva"
        Me.cmbIva.DataSource = Me.IvaDataSet
        cmbIva_DesignTimeLayout.LayoutString = resources.GetString("cmbIva_DesignTimeLayout.LayoutString")
        Me.cmbIva.DesignTimeLayout = cmbIva_DesignTimeLayout
        Me.cmbIva.DisplayMember = "des_iva"
        Me.cmbIva.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.cmbIva.Location = New System.Drawing.Point(8, 31)
        Me.cmbIva.Name = "cmbIva"
        Me.cmbIva.SelectedIndex = -1
        Me.cmbIva.SelectedItem = Nothing
        Me.cmbIva.Size = New System.Drawing.Size(117, 21)
        Me.cmbIva.TabIndex = 0
        Me.cmbIva.ValueMember = "cod_iva"
        Me.cmbIva.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(135, 15)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(115, 13)
        Me.Label24.TabIndex = 44
        Me.Label24.Text = "Modalità di Pagamento"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbPagamento
        '
        cmbPagamento_DesignTimeLayout.LayoutString = resources.GetString("cmbPagamento_DesignTimeLayout.LayoutString")
        Me.cmbPagamento.DesignTimeLayout = cmbPagamento_DesignTimeLayout
        Me.cmbPagamento.DisplayMember = "descrizione"
        Me.cmbPagamento.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.cmbPagamento.Location = New System.Drawing.Point(131, 31)
        Me.cmbPagamento.Name = "cmbPagamento"
        Me.cmbPagamento.SelectedIndex = -1
        Me.cmbPagamento.SelectedItem = Nothing
        Me.cmbPagamento.Size = New System.Drawing.Size(236, 21)
        Me.cmbPagamento.TabIndex = 1
        Me.cmbPagamento.ValueMember = "codice"
        Me.cmbPagamento.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'uitAnagrafica
        '
        Me.uitAnagrafica.Controls.Add(Me.gDestinazioneMerce)
        Me.uitAnagrafica.Controls.Add(Me.gbRecapito)
        Me.uitAnagrafica.Location = New System.Drawing.Point(1, 21)
        Me.uitAnagrafica.Name = "uitAnagrafica"
        Me.uitAnagrafica.Size = New System.Drawing.Size(389, 292)
        Me.uitAnagrafica.TabStop = True
        Me.uitAnagrafica.Text = "Dati Anagrafici / Dest. Merce"
        '
        'gDestinazioneMerce
        '
        Me.gDestinazioneMerce.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gDestinazioneMerce.BackColor = System.Drawing.Color.Transparent
        Me.gDestinazioneMerce.Controls.Add(Me.edPaeseMerce)
        Me.gDestinazioneMerce.Controls.Add(Me.Label15)
        Me.gDestinazioneMerce.Controls.Add(Me.edProvinciaMerce)
        Me.gDestinazioneMerce.Controls.Add(Me.Label16)
        Me.gDestinazioneMerce.Controls.Add(Me.edCAPMerce)
        Me.gDestinazioneMerce.Controls.Add(Me.Label17)
        Me.gDestinazioneMerce.Controls.Add(Me.edCittaMerce)
        Me.gDestinazioneMerce.Controls.Add(Me.Label19)
        Me.gDestinazioneMerce.Controls.Add(Me.edIndirizzoMerce)
        Me.gDestinazioneMerce.Controls.Add(Me.Label20)
        Me.gDestinazioneMerce.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gDestinazioneMerce.Location = New System.Drawing.Point(6, 149)
        Me.gDestinazioneMerce.Name = "gDestinazioneMerce"
        Me.gDestinazioneMerce.Size = New System.Drawing.Size(376, 129)
        Me.gDestinazioneMerce.TabIndex = 18
        Me.gDestinazioneMerce.Text = " Destinazione Merce"
        '
        'edPaeseMerce
        '
        Me.edPaeseMerce.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edPaeseMerce.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.edPaeseMerce.Location = New System.Drawing.Point(303, 84)
        Me.edPaeseMerce.MaxLength = 50
        Me.edPaeseMerce.Name = "edPaeseMerce"
        Me.edPaeseMerce.Size = New System.Drawing.Size(63, 21)
        Me.edPaeseMerce.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label15.Location = New System.Drawing.Point(300, 69)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(45, 13)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Nazione"
        '
        'edProvinciaMerce
        '
        Me.edProvinciaMerce.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edProvinciaMerce.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.edProvinciaMerce.Location = New System.Drawing.Point(267, 84)
        Me.edProvinciaMerce.MaxLength = 20
        Me.edProvinciaMerce.Name = "edProvinciaMerce"
        Me.edProvinciaMerce.Size = New System.Drawing.Size(30, 21)
        Me.edProvinciaMerce.TabIndex = 9
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label16.Location = New System.Drawing.Point(264, 69)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(33, 13)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "Prov."
        '
        'edCAPMerce
        '
        Me.edCAPMerce.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.edCAPMerce.Location = New System.Drawing.Point(9, 84)
        Me.edCAPMerce.MaxLength = 20
        Me.edCAPMerce.Name = "edCAPMerce"
        Me.edCAPMerce.Size = New System.Drawing.Size(48, 21)
        Me.edCAPMerce.TabIndex = 7
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label17.Location = New System.Drawing.Point(6, 69)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(27, 13)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "CAP"
        '
        'edCittaMerce
        '
        Me.edCittaMerce.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edCittaMerce.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.edCittaMerce.Location = New System.Drawing.Point(63, 84)
        Me.edCittaMerce.MaxLength = 50
        Me.edCittaMerce.Name = "edCittaMerce"
        Me.edCittaMerce.Size = New System.Drawing.Size(198, 21)
        Me.edCittaMerce.TabIndex = 8
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label19.Location = New System.Drawing.Point(60, 69)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(30, 13)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "Città"
        '
        'edIndirizzoMerce
        '
        Me.edIndirizzoMerce.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edIndirizzoMerce.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.edIndirizzoMerce.Location = New System.Drawing.Point(9, 34)
        Me.edIndirizzoMerce.MaxLength = 150
        Me.edIndirizzoMerce.Multiline = True
        Me.edIndirizzoMerce.Name = "edIndirizzoMerce"
        Me.edIndirizzoMerce.Size = New System.Drawing.Size(357, 32)
        Me.edIndirizzoMerce.TabIndex = 6
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label20.Location = New System.Drawing.Point(6, 18)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(47, 13)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Indirizzo"
        '
        'gbRecapito
        '
        Me.gbRecapito.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbRecapito.BackColor = System.Drawing.Color.Transparent
        Me.gbRecapito.Controls.Add(Me.Label3)
        Me.gbRecapito.Controls.Add(Me.edIndirizzo)
        Me.gbRecapito.Controls.Add(Me.edCitta)
        Me.gbRecapito.Controls.Add(Me.Label4)
        Me.gbRecapito.Controls.Add(Me.edPaese)
        Me.gbRecapito.Controls.Add(Me.edProvincia)
        Me.gbRecapito.Controls.Add(Me.edCAP)
        Me.gbRecapito.Controls.Add(Me.Label5)
        Me.gbRecapito.Controls.Add(Me.Label6)
        Me.gbRecapito.Controls.Add(Me.Label7)
        Me.gbRecapito.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbRecapito.Location = New System.Drawing.Point(6, 14)
        Me.gbRecapito.Name = "gbRecapito"
        Me.gbRecapito.Size = New System.Drawing.Size(376, 129)
        Me.gbRecapito.TabIndex = 19
        Me.gbRecapito.Text = "Dati Anagrafici"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label3.Location = New System.Drawing.Point(6, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Indirizzo"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edIndirizzo
        '
        Me.edIndirizzo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edIndirizzo.BackColor = System.Drawing.Color.White
        Me.edIndirizzo.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.edIndirizzo.Location = New System.Drawing.Point(9, 40)
        Me.edIndirizzo.MaxLength = 150
        Me.edIndirizzo.Multiline = True
        Me.edIndirizzo.Name = "edIndirizzo"
        Me.edIndirizzo.Size = New System.Drawing.Size(357, 32)
        Me.edIndirizzo.TabIndex = 4
        '
        'edCitta
        '
        Me.edCitta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edCitta.BackColor = System.Drawing.Color.White
        Me.edCitta.ButtonFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.edCitta.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.edCitta.Location = New System.Drawing.Point(63, 90)
        Me.edCitta.MaxLength = 50
        Me.edCitta.Name = "edCitta"
        Me.edCitta.Size = New System.Drawing.Size(198, 21)
        Me.edCitta.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label4.Location = New System.Drawing.Point(60, 75)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Città"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edPaese
        '
        Me.edPaese.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edPaese.BackColor = System.Drawing.Color.White
        Me.edPaese.ButtonFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.edPaese.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.edPaese.Location = New System.Drawing.Point(303, 90)
        Me.edPaese.MaxLength = 50
        Me.edPaese.Name = "edPaese"
        Me.edPaese.Size = New System.Drawing.Size(63, 21)
        Me.edPaese.TabIndex = 4
        '
        'edProvincia
        '
        Me.edProvincia.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edProvincia.BackColor = System.Drawing.Color.White
        Me.edProvincia.ButtonFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.edProvincia.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.edProvincia.Location = New System.Drawing.Point(267, 90)
        Me.edProvincia.MaxLength = 20
        Me.edProvincia.Name = "edProvincia"
        Me.edProvincia.Size = New System.Drawing.Size(30, 21)
        Me.edProvincia.TabIndex = 3
        '
        'edCAP
        '
        Me.edCAP.BackColor = System.Drawing.Color.White
        Me.edCAP.ButtonFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.edCAP.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.edCAP.Location = New System.Drawing.Point(9, 90)
        Me.edCAP.MaxLength = 20
        Me.edCAP.Name = "edCAP"
        Me.edCAP.Size = New System.Drawing.Size(49, 21)
        Me.edCAP.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label5.Location = New System.Drawing.Point(6, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "CAP"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label6.Location = New System.Drawing.Point(264, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Prov."
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label7.Location = New System.Drawing.Point(300, 75)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Nazione"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'uitContatti
        '
        Me.uitContatti.Controls.Add(Me.gNote)
        Me.uitContatti.Controls.Add(Me.UiGroupBox1)
        Me.uitContatti.Location = New System.Drawing.Point(1, 21)
        Me.uitContatti.Name = "uitContatti"
        Me.uitContatti.Size = New System.Drawing.Size(389, 292)
        Me.uitContatti.TabStop = True
        Me.uitContatti.Text = "Contatti / Note"
        '
        'gNote
        '
        Me.gNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gNote.BackColor = System.Drawing.Color.Transparent
        Me.gNote.Controls.Add(Me.Label10)
        Me.gNote.Controls.Add(Me.Label9)
        Me.gNote.Controls.Add(Me.edNote1)
        Me.gNote.Controls.Add(Me.edNote)
        Me.gNote.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gNote.Location = New System.Drawing.Point(6, 128)
        Me.gNote.Name = "gNote"
        Me.gNote.Size = New System.Drawing.Size(376, 152)
        Me.gNote.TabIndex = 47
        Me.gNote.Text = "Note"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(81, 13)
        Me.Label10.TabIndex = 48
        Me.Label10.Text = "note documenti"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 81)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 13)
        Me.Label9.TabIndex = 47
        Me.Label9.Text = "note interne"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edNote1
        '
        Me.edNote1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edNote1.BackColor = System.Drawing.Color.White
        Me.edNote1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.edNote1.Location = New System.Drawing.Point(11, 36)
        Me.edNote1.MaxLength = 255
        Me.edNote1.Multiline = True
        Me.edNote1.Name = "edNote1"
        Me.edNote1.Size = New System.Drawing.Size(352, 38)
        Me.edNote1.TabIndex = 1
        '
        'edNote
        '
        Me.edNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.edNote.BackColor = System.Drawing.Color.White
        Me.edNote.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.edNote.Location = New System.Drawing.Point(11, 97)
        Me.edNote.MaxLength = 255
        Me.edNote.Multiline = True
        Me.edNote.Name = "edNote"
        Me.edNote.Size = New System.Drawing.Size(352, 40)
        Me.edNote.TabIndex = 0
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox1.Controls.Add(Me.Label28)
        Me.UiGroupBox1.Controls.Add(Me.edEMail)
        Me.UiGroupBox1.Controls.Add(Me.Label25)
        Me.UiGroupBox1.Controls.Add(Me.Label26)
        Me.UiGroupBox1.Controls.Add(Me.edTelefono)
        Me.UiGroupBox1.Controls.Add(Me.edFax)
        Me.UiGroupBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UiGroupBox1.Location = New System.Drawing.Point(6, 13)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(376, 109)
        Me.UiGroupBox1.TabIndex = 0
        Me.UiGroupBox1.Text = "Contatti"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(8, 58)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(35, 13)
        Me.Label28.TabIndex = 46
        Me.Label28.Text = "e-mail"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edEMail
        '
        Me.edEMail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edEMail.BackColor = System.Drawing.Color.White
        Me.edEMail.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.edEMail.Location = New System.Drawing.Point(11, 74)
        Me.edEMail.MaxLength = 50
        Me.edEMail.Name = "edEMail"
        Me.edEMail.Size = New System.Drawing.Size(352, 21)
        Me.edEMail.TabIndex = 3
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Label25.Location = New System.Drawing.Point(8, 18)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(49, 13)
        Me.Label25.TabIndex = 41
        Me.Label25.Text = "Telefono"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(194, 18)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(25, 13)
        Me.Label26.TabIndex = 44
        Me.Label26.Text = "Fax"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edTelefono
        '
        Me.edTelefono.BackColor = System.Drawing.Color.White
        Me.edTelefono.ButtonFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.edTelefono.Location = New System.Drawing.Point(11, 34)
        Me.edTelefono.MaxLength = 20
        Me.edTelefono.Name = "edTelefono"
        Me.edTelefono.Size = New System.Drawing.Size(174, 21)
        Me.edTelefono.TabIndex = 1
        '
        'edFax
        '
        Me.edFax.BackColor = System.Drawing.Color.White
        Me.edFax.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.edFax.Location = New System.Drawing.Point(191, 34)
        Me.edFax.MaxLength = 20
        Me.edFax.Name = "edFax"
        Me.edFax.Size = New System.Drawing.Size(172, 21)
        Me.edFax.TabIndex = 2
        '
        'Separator1
        '
        Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator1.Key = "Separator"
        Me.Separator1.Name = "Separator1"
        '
        'aliquoteIVA
        '
        Me.aliquoteIVA.Key = "aliquoteIVA"
        Me.aliquoteIVA.Name = "aliquoteIVA"
        Me.aliquoteIVA.Shortcut = System.Windows.Forms.Shortcut.F11
        Me.aliquoteIVA.Text = "Aliquote IVA - F11"
        '
        'aliquoteIVA1
        '
        Me.aliquoteIVA1.Key = "aliquoteIVA"
        Me.aliquoteIVA1.Name = "aliquoteIVA1"
        '
        'TblIvaTableAdapter
        '
        Me.TblIvaTableAdapter.ClearBeforeFill = True
        '
        'Separator2
        '
        Me.Separator2.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator2.Key = "Separator"
        Me.Separator2.Name = "Separator2"
        '
        'defPagamento
        '
        Me.defPagamento.Key = "defPagamento"
        Me.defPagamento.Name = "defPagamento"
        Me.defPagamento.Shortcut = System.Windows.Forms.Shortcut.F12
        Me.defPagamento.Text = "Mod.Pagamento - F12"
        '
        'defPagamento1
        '
        Me.defPagamento1.Key = "defPagamento"
        Me.defPagamento1.Name = "defPagamento1"
        '
        'contatoriFatture
        '
        Me.contatoriFatture.Key = "contatoriFatture"
        Me.contatoriFatture.Name = "contatoriFatture"
        Me.contatoriFatture.Shortcut = System.Windows.Forms.Shortcut.F3
        Me.contatoriFatture.Text = "Contatori Fatture - F3"
        '
        'contatoriFatture1
        '
        Me.contatoriFatture1.Key = "contatoriFatture"
        Me.contatoriFatture1.Name = "contatoriFatture1"
        '
        'cmdEsportaCliFor
        '
        Me.cmdEsportaCliFor.Key = "cmdEsportaCliFor"
        Me.cmdEsportaCliFor.Name = "cmdEsportaCliFor"
        Me.cmdEsportaCliFor.Shortcut = System.Windows.Forms.Shortcut.F9
        Me.cmdEsportaCliFor.Text = "Esporta Lista Cli/For - F9"
        '
        'Separator3
        '
        Me.Separator3.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator3.Key = "Separator"
        Me.Separator3.Name = "Separator3"
        '
        'cmdEsportaCliFor1
        '
        Me.cmdEsportaCliFor1.Key = "cmdEsportaCliFor"
        Me.cmdEsportaCliFor1.Name = "cmdEsportaCliFor1"
        '
        'GridEXExporter1
        '
        Me.GridEXExporter1.GridEX = Me.gridCliente
        '
        'viewClienti
        '
        Me.Name = "viewClienti"
        Me.Size = New System.Drawing.Size(640, 414)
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
        CType(Me.gSelezione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gSelezione.ResumeLayout(False)
        CType(Me.gridCliente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IvaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.gNegozi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gNegozi.ResumeLayout(False)
        CType(Me.gridNegozi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uitCliente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uitCliente.ResumeLayout(False)
        Me.uitDatiCommerciali.ResumeLayout(False)
        Me.uitDatiCommerciali.PerformLayout()
        CType(Me.gbFiscale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbFiscale.ResumeLayout(False)
        Me.gbFiscale.PerformLayout()
        CType(Me.gbPagamenti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPagamenti.ResumeLayout(False)
        Me.gbPagamenti.PerformLayout()
        CType(Me.cmbIva, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPagamento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uitAnagrafica.ResumeLayout(False)
        CType(Me.gDestinazioneMerce, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gDestinazioneMerce.ResumeLayout(False)
        Me.gDestinazioneMerce.PerformLayout()
        CType(Me.gbRecapito, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbRecapito.ResumeLayout(False)
        Me.gbRecapito.PerformLayout()
        Me.uitContatti.ResumeLayout(False)
        CType(Me.gNote, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gNote.ResumeLayout(False)
        Me.gNote.PerformLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        Me.UiGroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gSelezione As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents btnEsci As Janus.Windows.EditControls.UIButton
    Friend WithEvents Esci As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Conferma As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Nuovo As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Nuovo1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents btnSalva As Janus.Windows.EditControls.UIButton
    Friend WithEvents Cancella As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Cancella1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents gridCliente As Janus.Windows.GridEX.GridEX
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents aliquoteIVA As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents aliquoteIVA1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents IvaDataSet As DorvoRio.IvaDataSet
    Friend WithEvents TblIvaTableAdapter As DorvoRio.IvaDataSetTableAdapters.tblIvaTableAdapter
    Friend WithEvents defPagamento As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents defPagamento1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents contatoriFatture As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents contatoriFatture1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents gNegozi As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents gridNegozi As Janus.Windows.GridEX.GridEX
    Friend WithEvents uitCliente As Janus.Windows.UI.Tab.UITab
    Friend WithEvents uitDatiCommerciali As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents uitContatti As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents uitAnagrafica As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents edID As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbPagamento As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents edPIVA As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents edIscrizioneRegistro As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents edRagSociale As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents edCapitaleSociale As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents edCodiceFiscale As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbIva As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents edCodice As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents edIndirizzo As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents edCitta As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents edCAP As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents edProvincia As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents edPaese As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents edTelefono As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents edFax As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents edEMail As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents gDestinazioneMerce As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents edPaeseMerce As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents edProvinciaMerce As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents edCAPMerce As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents edCittaMerce As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents edIndirizzoMerce As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents edNote As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents gbPagamenti As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents gbFiscale As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents gbRecapito As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents gNote As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents chkFornitore As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkCliente As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents edNote1 As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents cmdEsportaCliFor As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Separator3 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents cmdEsportaCliFor1 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents GridEXExporter1 As Janus.Windows.GridEX.Export.GridEXExporter

End Class
