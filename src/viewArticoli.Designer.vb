Partial Class viewArticoli
    Inherits DorvoRio.viewBase

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(viewArticoli))
        Dim grdArticoli_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.lblNrArticoli = New System.Windows.Forms.Label()
        Me.chkConAnomalie = New Janus.Windows.EditControls.UICheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.edSelezionaArticolo = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.grdArticoli = New Janus.Windows.GridEX.GridEX()
        Me.ArticoloBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.gLegenda = New Janus.Windows.EditControls.UIGroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.optArtEliminati = New Janus.Windows.EditControls.UIRadioButton()
        Me.optArtDisabilitati = New Janus.Windows.EditControls.UIRadioButton()
        Me.optArtAttivi = New Janus.Windows.EditControls.UIRadioButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.UIGBoxStagione = New Janus.Windows.EditControls.UIGroupBox()
        Me.edAnnoStagione = New Janus.Windows.GridEX.EditControls.IntegerUpDown()
        Me.cmbStagioneCorrente = New Janus.Windows.EditControls.UIComboBox()
        Me.chkStagioneTgCl = New Janus.Windows.EditControls.UICheckBox()
        Me.chkFiltraStagione = New Janus.Windows.EditControls.UICheckBox()
        Me.GridEXExporter1 = New Janus.Windows.GridEX.Export.GridEXExporter(Me.components)
        Me.Esci = New Janus.Windows.UI.CommandBars.UICommand("Esci")
        Me.Nuovo = New Janus.Windows.UI.CommandBars.UICommand("Nuovo")
        Me.Copia = New Janus.Windows.UI.CommandBars.UICommand("Copia")
        Me.LockArticolo = New Janus.Windows.UI.CommandBars.UICommand("LockArticolo")
        Me.StatoArticolo = New Janus.Windows.UI.CommandBars.UICommand("StatoArticolo")
        Me.Figli = New Janus.Windows.UI.CommandBars.UICommand("Figli")
        Me.StatoPrezzo = New Janus.Windows.UI.CommandBars.UICommand("StatoPrezzo")
        Me.Anomalie = New Janus.Windows.UI.CommandBars.UICommand("Anomalie")
        Me.Definizioni = New Janus.Windows.UI.CommandBars.UICommand("Definizioni")
        Me.Modifica = New Janus.Windows.UI.CommandBars.UICommand("Modifica")
        Me.cmdEsporta = New Janus.Windows.UI.CommandBars.UICommand("cmdEsporta")
        Me.cmdCancella = New Janus.Windows.UI.CommandBars.UICommand("cmdCancella")
        Me.cmdImportSketch = New Janus.Windows.UI.CommandBars.UICommand("cmdImportSketch")
        Me.Nuovo1 = New Janus.Windows.UI.CommandBars.UICommand("Nuovo")
        Me.Copia1 = New Janus.Windows.UI.CommandBars.UICommand("Copia")
        Me.Modifica1 = New Janus.Windows.UI.CommandBars.UICommand("Modifica")
        Me.cmdCancella1 = New Janus.Windows.UI.CommandBars.UICommand("cmdCancella")
        Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Figli1 = New Janus.Windows.UI.CommandBars.UICommand("Figli")
        Me.LockArticolo1 = New Janus.Windows.UI.CommandBars.UICommand("LockArticolo")
        Me.StatoArticolo1 = New Janus.Windows.UI.CommandBars.UICommand("StatoArticolo")
        Me.Separator4 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.StatoPrezzoClient1 = New Janus.Windows.UI.CommandBars.UICommand("StatoPrezzo")
        Me.Separator2 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.SelezionaAnomalie1 = New Janus.Windows.UI.CommandBars.UICommand("Anomalie")
        Me.Separator3 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Definizioni1 = New Janus.Windows.UI.CommandBars.UICommand("Definizioni")
        Me.Separator5 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdImportSketch1 = New Janus.Windows.UI.CommandBars.UICommand("cmdImportSketch")
        Me.UiButton1 = New Janus.Windows.EditControls.UIButton()
        Me.btnEsci = New Janus.Windows.EditControls.UIButton()
        Me.ArticoloTagliaColoreBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.cmdImportArticoli = New Janus.Windows.UI.CommandBars.UICommand("cmdImportArticoli")
        Me.cmdImportTabelle = New Janus.Windows.UI.CommandBars.UICommand("cmdImportTabelle")
        Me.Separator6 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdImportArticoli1 = New Janus.Windows.UI.CommandBars.UICommand("cmdImportArticoli")
        Me.cmdImportTabelle1 = New Janus.Windows.UI.CommandBars.UICommand("cmdImportTabelle")
        Me.Separator7 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdImportaDaEsterno = New Janus.Windows.UI.CommandBars.UICommand("cmdImportaDaEsterno")
        Me.cmdImportaDaEsterno1 = New Janus.Windows.UI.CommandBars.UICommand("cmdImportaDaEsterno")
        Me.dlgOpenXLS = New System.Windows.Forms.OpenFileDialog()
        Me.dlgSaveFileLog = New System.Windows.Forms.SaveFileDialog()
        Me.IvaBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.IvaDataSet = New DorvoRio.IvaDataSet()
        Me.TblIvaTableAdapter = New DorvoRio.IvaDataSetTableAdapters.tblIvaTableAdapter()
        Me.cmdAliquoteIVA = New Janus.Windows.UI.CommandBars.UICommand("cmdAliquoteIVA")
        Me.cmdAliquoteIVA1 = New Janus.Windows.UI.CommandBars.UICommand("cmdAliquoteIVA")
        Me.cmdStampaEtichette = New Janus.Windows.UI.CommandBars.UICommand("cmdStampaEtichette")
        Me.cmdStampaEtichette1 = New Janus.Windows.UI.CommandBars.UICommand("cmdStampaEtichette")
        Me.cmdStampaSecondaria = New Janus.Windows.UI.CommandBars.UICommand("cmdStampaSecondaria")
        Me.cmdStampaSecondaria1 = New Janus.Windows.UI.CommandBars.UICommand("cmdStampaSecondaria")
        Me.cmdStampaModifichePrezzi = New Janus.Windows.UI.CommandBars.UICommand("cmdStampaModifichePrezzi")
        Me.StampaModifichePrezzi = New Janus.Windows.UI.CommandBars.UICommand("cmdStampaModifichePrezzi")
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
        CType(Me.grdArticoli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ArticoloBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gLegenda, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gLegenda.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UIGBoxStagione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UIGBoxStagione.SuspendLayout()
        CType(Me.ArticoloTagliaColoreBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IvaBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IvaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdViewManager
        '
        Me.cmdViewManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.Esci, Me.Nuovo, Me.Copia, Me.LockArticolo, Me.StatoArticolo, Me.Figli, Me.StatoPrezzo, Me.Anomalie, Me.Definizioni, Me.Modifica, Me.cmdEsporta, Me.cmdCancella, Me.cmdImportSketch, Me.cmdImportArticoli, Me.cmdImportTabelle, Me.cmdImportaDaEsterno, Me.cmdAliquoteIVA, Me.cmdStampaEtichette, Me.cmdStampaSecondaria, Me.cmdStampaModifichePrezzi})
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.DefaultPanelSettings.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.None
        Me.UiPanelManager1.DefaultPanelSettings.AutoHideButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.AutoHide
        Me.UiPanelManager1.DefaultPanelSettings.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.Normal
        Me.UiPanelManager1.DefaultPanelSettings.CloseButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.uiPanelProva.Id = New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelProva)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(778, 355), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'TopRebar1
        '
        Me.TopRebar1.Size = New System.Drawing.Size(784, 58)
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
        Me.cmdViewMain.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.Nuovo1, Me.Copia1, Me.Modifica1, Me.cmdCancella1, Me.Separator1, Me.Figli1, Me.LockArticolo1, Me.StatoArticolo1, Me.Separator4, Me.StatoPrezzoClient1, Me.Separator2, Me.SelezionaAnomalie1, Me.Separator3, Me.cmdAliquoteIVA1, Me.Definizioni1, Me.Separator5, Me.cmdImportSketch1, Me.Separator6, Me.cmdImportaDaEsterno1, Me.cmdImportArticoli1, Me.cmdImportTabelle1, Me.Separator7, Me.cmdStampaEtichette1, Me.cmdStampaSecondaria1, Me.StampaModifichePrezzi})
        Me.cmdViewMain.Size = New System.Drawing.Size(784, 58)
        Me.cmdViewMain.Wrappable = Janus.Windows.UI.InheritableBoolean.[True]
        '
        'uiPanelProva
        '
        Me.uiPanelProva.Location = New System.Drawing.Point(3, 61)
        Me.uiPanelProva.Size = New System.Drawing.Size(778, 355)
        Me.uiPanelProva.Text = "Anagrafica Articolo"
        '
        'uiPanelProvaContainer
        '
        Me.uiPanelProvaContainer.Controls.Add(Me.UiButton1)
        Me.uiPanelProvaContainer.Controls.Add(Me.TableLayoutPanel1)
        Me.uiPanelProvaContainer.Controls.Add(Me.gLegenda)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnEsci)
        Me.uiPanelProvaContainer.Size = New System.Drawing.Size(776, 331)
        '
        'lblNrArticoli
        '
        Me.lblNrArticoli.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblNrArticoli, 5)
        Me.lblNrArticoli.Location = New System.Drawing.Point(3, 260)
        Me.lblNrArticoli.Name = "lblNrArticoli"
        Me.lblNrArticoli.Size = New System.Drawing.Size(370, 13)
        Me.lblNrArticoli.TabIndex = 46
        Me.lblNrArticoli.Text = "( articoli )"
        Me.lblNrArticoli.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkConAnomalie
        '
        Me.chkConAnomalie.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkConAnomalie.Location = New System.Drawing.Point(351, 21)
        Me.chkConAnomalie.Name = "chkConAnomalie"
        Me.chkConAnomalie.Size = New System.Drawing.Size(69, 48)
        Me.chkConAnomalie.TabIndex = 46
        Me.chkConAnomalie.Text = "Articoli con Anomalie"
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(3, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 33)
        Me.Label8.TabIndex = 37
        Me.Label8.Text = "Seleziona Articolo:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edSelezionaArticolo
        '
        Me.edSelezionaArticolo.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.edSelezionaArticolo.Location = New System.Drawing.Point(61, 34)
        Me.edSelezionaArticolo.Name = "edSelezionaArticolo"
        Me.edSelezionaArticolo.Size = New System.Drawing.Size(189, 21)
        Me.edSelezionaArticolo.TabIndex = 0
        '
        'grdArticoli
        '
        Me.grdArticoli.BorderStyle = Janus.Windows.GridEX.BorderStyle.None
        Me.grdArticoli.BuiltInTextsData = resources.GetString("grdArticoli.BuiltInTextsData")
        Me.grdArticoli.ColumnAutoResize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.grdArticoli, 6)
        Me.grdArticoli.DataSource = Me.ArticoloBindingSource
        grdArticoli_DesignTimeLayout.LayoutString = resources.GetString("grdArticoli_DesignTimeLayout.LayoutString")
        Me.grdArticoli.DesignTimeLayout = grdArticoli_DesignTimeLayout
        Me.grdArticoli.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdArticoli.DynamicFiltering = True
        Me.grdArticoli.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdArticoli.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.ConditionOperatorDropDown
        Me.grdArticoli.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.grdArticoli.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.grdArticoli.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
        Me.grdArticoli.Hierarchical = True
        Me.grdArticoli.IncrementalSearchMode = Janus.Windows.GridEX.IncrementalSearchMode.StartsWith
        Me.grdArticoli.Location = New System.Drawing.Point(3, 93)
        Me.grdArticoli.Name = "grdArticoli"
        Me.grdArticoli.Size = New System.Drawing.Size(774, 161)
        Me.grdArticoli.TabIndex = 1
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.LightGray
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Location = New System.Drawing.Point(125, 17)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(111, 17)
        Me.Label16.TabIndex = 43
        Me.Label16.Text = "Art. NON Modificabile"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.LightGray
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label17.ForeColor = System.Drawing.Color.DimGray
        Me.Label17.Location = New System.Drawing.Point(242, 17)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(111, 17)
        Me.Label17.TabIndex = 44
        Me.Label17.Text = "Art. DISABILITATO"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gLegenda
        '
        Me.gLegenda.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gLegenda.BackColor = System.Drawing.Color.Transparent
        Me.gLegenda.Controls.Add(Me.Label1)
        Me.gLegenda.Controls.Add(Me.Label9)
        Me.gLegenda.Controls.Add(Me.Label16)
        Me.gLegenda.Controls.Add(Me.Label17)
        Me.gLegenda.Location = New System.Drawing.Point(3, 282)
        Me.gLegenda.Name = "gLegenda"
        Me.gLegenda.Size = New System.Drawing.Size(478, 40)
        Me.gLegenda.TabIndex = 45
        Me.gLegenda.Text = "Legenda"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.DarkGray
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(359, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 17)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "Art. ELIMINATO"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Location = New System.Drawing.Point(8, 17)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(111, 17)
        Me.Label9.TabIndex = 45
        Me.Label9.Text = "Art.  Modificabile"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 6
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 58.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 195.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 95.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.UiGroupBox1, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.grdArticoli, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNrArticoli, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.edSelezionaArticolo, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox1, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.chkConAnomalie, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.UIGBoxStagione, 5, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(774, 276)
        Me.TableLayoutPanel1.TabIndex = 47
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Controls.Add(Me.optArtEliminati)
        Me.UiGroupBox1.Controls.Add(Me.optArtDisabilitati)
        Me.UiGroupBox1.Controls.Add(Me.optArtAttivi)
        Me.UiGroupBox1.Location = New System.Drawing.Point(426, 3)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(119, 84)
        Me.UiGroupBox1.TabIndex = 51
        Me.UiGroupBox1.Text = "Stato dell'articolo"
        '
        'optArtEliminati
        '
        Me.optArtEliminati.Location = New System.Drawing.Point(10, 65)
        Me.optArtEliminati.Name = "optArtEliminati"
        Me.optArtEliminati.Size = New System.Drawing.Size(105, 15)
        Me.optArtEliminati.TabIndex = 56
        Me.optArtEliminati.Text = "Articoli Eliminati"
        '
        'optArtDisabilitati
        '
        Me.optArtDisabilitati.Location = New System.Drawing.Point(10, 40)
        Me.optArtDisabilitati.Name = "optArtDisabilitati"
        Me.optArtDisabilitati.Size = New System.Drawing.Size(105, 15)
        Me.optArtDisabilitati.TabIndex = 55
        Me.optArtDisabilitati.Text = "Articoli Disabilitati"
        '
        'optArtAttivi
        '
        Me.optArtAttivi.Location = New System.Drawing.Point(10, 15)
        Me.optArtAttivi.Name = "optArtAttivi"
        Me.optArtAttivi.Size = New System.Drawing.Size(105, 15)
        Me.optArtAttivi.TabIndex = 54
        Me.optArtAttivi.Text = "Articoli Attivi"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(253, 0)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(90, 90)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 49
        Me.PictureBox1.TabStop = False
        '
        'UIGBoxStagione
        '
        Me.UIGBoxStagione.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.UIGBoxStagione.Controls.Add(Me.edAnnoStagione)
        Me.UIGBoxStagione.Controls.Add(Me.cmbStagioneCorrente)
        Me.UIGBoxStagione.Controls.Add(Me.chkStagioneTgCl)
        Me.UIGBoxStagione.Controls.Add(Me.chkFiltraStagione)
        Me.UIGBoxStagione.Location = New System.Drawing.Point(551, 3)
        Me.UIGBoxStagione.Name = "UIGBoxStagione"
        Me.UIGBoxStagione.Size = New System.Drawing.Size(220, 84)
        Me.UIGBoxStagione.TabIndex = 52
        Me.UIGBoxStagione.Text = "Filtro Per Stagione"
        '
        'edAnnoStagione
        '
        Me.edAnnoStagione.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edAnnoStagione.Enabled = False
        Me.edAnnoStagione.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edAnnoStagione.Location = New System.Drawing.Point(156, 49)
        Me.edAnnoStagione.Maximum = 2100
        Me.edAnnoStagione.Minimum = 2000
        Me.edAnnoStagione.Name = "edAnnoStagione"
        Me.edAnnoStagione.Size = New System.Drawing.Size(59, 21)
        Me.edAnnoStagione.TabIndex = 12
        Me.edAnnoStagione.TextAlignment = Janus.Windows.GridEX.TextAlignment.Center
        Me.edAnnoStagione.Value = 2000
        '
        'cmbStagioneCorrente
        '
        Me.cmbStagioneCorrente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbStagioneCorrente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbStagioneCorrente.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbStagioneCorrente.Enabled = False
        Me.cmbStagioneCorrente.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStagioneCorrente.Location = New System.Drawing.Point(4, 49)
        Me.cmbStagioneCorrente.Name = "cmbStagioneCorrente"
        Me.cmbStagioneCorrente.Size = New System.Drawing.Size(146, 21)
        Me.cmbStagioneCorrente.TabIndex = 11
        Me.cmbStagioneCorrente.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkStagioneTgCl
        '
        Me.chkStagioneTgCl.BackColor = System.Drawing.Color.Transparent
        Me.chkStagioneTgCl.Location = New System.Drawing.Point(6, 20)
        Me.chkStagioneTgCl.Name = "chkStagioneTgCl"
        Me.chkStagioneTgCl.Size = New System.Drawing.Size(75, 22)
        Me.chkStagioneTgCl.TabIndex = 10
        Me.chkStagioneTgCl.Text = "Tg/Cl in stg."
        Me.chkStagioneTgCl.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkFiltraStagione
        '
        Me.chkFiltraStagione.BackColor = System.Drawing.Color.Transparent
        Me.chkFiltraStagione.Location = New System.Drawing.Point(92, 21)
        Me.chkFiltraStagione.Name = "chkFiltraStagione"
        Me.chkFiltraStagione.Size = New System.Drawing.Size(87, 22)
        Me.chkFiltraStagione.TabIndex = 9
        Me.chkFiltraStagione.Text = "ultima stg. art."
        Me.chkFiltraStagione.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'GridEXExporter1
        '
        Me.GridEXExporter1.IncludeChildTables = True
        Me.GridEXExporter1.SheetName = "Scontrini"
        '
        'Esci
        '
        Me.Esci.Key = "Esci"
        Me.Esci.Name = "Esci"
        Me.Esci.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.Esci.Text = "Esci"
        '
        'Nuovo
        '
        Me.Nuovo.Key = "Nuovo"
        Me.Nuovo.Name = "Nuovo"
        Me.Nuovo.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.Nuovo.Text = "Nuovo - F1"
        '
        'Copia
        '
        Me.Copia.Key = "Copia"
        Me.Copia.Name = "Copia"
        Me.Copia.Shortcut = System.Windows.Forms.Shortcut.F2
        Me.Copia.Text = "Copia - F2"
        '
        'LockArticolo
        '
        Me.LockArticolo.Key = "LockArticolo"
        Me.LockArticolo.Name = "LockArticolo"
        Me.LockArticolo.Shortcut = System.Windows.Forms.Shortcut.F6
        Me.LockArticolo.Text = "S/Blocca Art. - F6"
        '
        'StatoArticolo
        '
        Me.StatoArticolo.Key = "StatoArticolo"
        Me.StatoArticolo.Name = "StatoArticolo"
        Me.StatoArticolo.Shortcut = System.Windows.Forms.Shortcut.F7
        Me.StatoArticolo.Text = "Disabilita Art. - F7"
        '
        'Figli
        '
        Me.Figli.Key = "Figli"
        Me.Figli.Name = "Figli"
        Me.Figli.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.Figli.Text = "Spezzati - F5"
        '
        'StatoPrezzo
        '
        Me.StatoPrezzo.Key = "StatoPrezzo"
        Me.StatoPrezzo.Name = "StatoPrezzo"
        Me.StatoPrezzo.Shortcut = System.Windows.Forms.Shortcut.F8
        Me.StatoPrezzo.Text = "S/Blocca Prezzo - F8"
        '
        'Anomalie
        '
        Me.Anomalie.Key = "Anomalie"
        Me.Anomalie.Name = "Anomalie"
        Me.Anomalie.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.Anomalie.Text = "Seleziona Anomalie - F10"
        '
        'Definizioni
        '
        Me.Definizioni.Key = "Definizioni"
        Me.Definizioni.Name = "Definizioni"
        Me.Definizioni.Shortcut = System.Windows.Forms.Shortcut.F12
        Me.Definizioni.Text = "Definizioni - F12"
        '
        'Modifica
        '
        Me.Modifica.Key = "Modifica"
        Me.Modifica.Name = "Modifica"
        Me.Modifica.Shortcut = System.Windows.Forms.Shortcut.F3
        Me.Modifica.Text = "Modifica - F3"
        '
        'cmdEsporta
        '
        Me.cmdEsporta.Key = "cmdEsporta"
        Me.cmdEsporta.Name = "cmdEsporta"
        Me.cmdEsporta.Shortcut = System.Windows.Forms.Shortcut.ShiftF11
        Me.cmdEsporta.Text = "Esporta - F11"
        '
        'cmdCancella
        '
        Me.cmdCancella.Key = "cmdCancella"
        Me.cmdCancella.Name = "cmdCancella"
        Me.cmdCancella.Shortcut = System.Windows.Forms.Shortcut.F9
        Me.cmdCancella.Text = "Cancella - F9"
        '
        'cmdImportSketch
        '
        Me.cmdImportSketch.Key = "cmdImportSketch"
        Me.cmdImportSketch.Name = "cmdImportSketch"
        Me.cmdImportSketch.Text = "Importa Figurini"
        '
        'Nuovo1
        '
        Me.Nuovo1.Key = "Nuovo"
        Me.Nuovo1.Name = "Nuovo1"
        Me.Nuovo1.Text = "Nuovo-F1"
        '
        'Copia1
        '
        Me.Copia1.Key = "Copia"
        Me.Copia1.Name = "Copia1"
        Me.Copia1.Text = "Copia-F2"
        '
        'Modifica1
        '
        Me.Modifica1.Key = "Modifica"
        Me.Modifica1.Name = "Modifica1"
        Me.Modifica1.Text = "Modifica-F3"
        '
        'cmdCancella1
        '
        Me.cmdCancella1.Key = "cmdCancella"
        Me.cmdCancella1.Name = "cmdCancella1"
        Me.cmdCancella1.Text = "Cancella-F9"
        '
        'Separator1
        '
        Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator1.Key = "Separator"
        Me.Separator1.Name = "Separator1"
        '
        'Figli1
        '
        Me.Figli1.Key = "Figli"
        Me.Figli1.Name = "Figli1"
        Me.Figli1.Text = "Spezzati-F5"
        '
        'LockArticolo1
        '
        Me.LockArticolo1.Key = "LockArticolo"
        Me.LockArticolo1.Name = "LockArticolo1"
        Me.LockArticolo1.Text = "S/Blocca Art.-F6"
        '
        'StatoArticolo1
        '
        Me.StatoArticolo1.Key = "StatoArticolo"
        Me.StatoArticolo1.Name = "StatoArticolo1"
        Me.StatoArticolo1.Text = "Disabilita Art.-F7"
        '
        'Separator4
        '
        Me.Separator4.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator4.Key = "Separator"
        Me.Separator4.Name = "Separator4"
        '
        'StatoPrezzoClient1
        '
        Me.StatoPrezzoClient1.Key = "StatoPrezzo"
        Me.StatoPrezzoClient1.Name = "StatoPrezzoClient1"
        Me.StatoPrezzoClient1.Text = "S/Blocca Prezzo-F8"
        '
        'Separator2
        '
        Me.Separator2.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator2.Key = "Separator"
        Me.Separator2.Name = "Separator2"
        '
        'SelezionaAnomalie1
        '
        Me.SelezionaAnomalie1.Key = "Anomalie"
        Me.SelezionaAnomalie1.Name = "SelezionaAnomalie1"
        Me.SelezionaAnomalie1.Text = "Seleziona Anomalie-F10"
        '
        'Separator3
        '
        Me.Separator3.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator3.Key = "Separator"
        Me.Separator3.Name = "Separator3"
        '
        'Definizioni1
        '
        Me.Definizioni1.Key = "Definizioni"
        Me.Definizioni1.Name = "Definizioni1"
        Me.Definizioni1.Text = "Definizioni-F12"
        '
        'Separator5
        '
        Me.Separator5.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator5.Key = "Separator"
        Me.Separator5.Name = "Separator5"
        '
        'cmdImportSketch1
        '
        Me.cmdImportSketch1.Key = "cmdImportSketch"
        Me.cmdImportSketch1.Name = "cmdImportSketch1"
        '
        'UiButton1
        '
        Me.UiButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiButton1.Image = My.Resources.Resources.xls_24
        Me.UiButton1.Location = New System.Drawing.Point(557, 285)
        Me.UiButton1.Name = "UiButton1"
        Me.UiButton1.Size = New System.Drawing.Size(96, 37)
        Me.UiButton1.TabIndex = 90
        Me.UiButton1.Text = "Esporta - Sh+F11"
        Me.UiButton1.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnEsci
        '
        Me.btnEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsci.Image = My.Resources.Resources.button_cancel_24
        Me.btnEsci.Location = New System.Drawing.Point(659, 285)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(102, 37)
        Me.btnEsci.TabIndex = 0
        Me.btnEsci.Text = "Esci - F4"
        Me.btnEsci.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'ArticoloTagliaColoreBindingSource
        '
        Me.ArticoloTagliaColoreBindingSource.DataSource = Me.ArticoloBindingSource
        '
        'cmdImportArticoli
        '
        Me.cmdImportArticoli.Enabled = Janus.Windows.UI.InheritableBoolean.[False]
        Me.cmdImportArticoli.Key = "cmdImportArticoli"
        Me.cmdImportArticoli.Name = "cmdImportArticoli"
        Me.cmdImportArticoli.Text = "Importa Articoli da DB"
        '
        'cmdImportTabelle
        '
        Me.cmdImportTabelle.Enabled = Janus.Windows.UI.InheritableBoolean.[False]
        Me.cmdImportTabelle.Key = "cmdImportTabelle"
        Me.cmdImportTabelle.Name = "cmdImportTabelle"
        Me.cmdImportTabelle.Text = "Importa Tabelle da DB"
        '
        'Separator6
        '
        Me.Separator6.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator6.Key = "Separator"
        Me.Separator6.Name = "Separator6"
        '
        'cmdImportArticoli1
        '
        Me.cmdImportArticoli1.Key = "cmdImportArticoli"
        Me.cmdImportArticoli1.Name = "cmdImportArticoli1"
        Me.cmdImportArticoli1.Visible = Janus.Windows.UI.InheritableBoolean.[False]
        '
        'cmdImportTabelle1
        '
        Me.cmdImportTabelle1.Key = "cmdImportTabelle"
        Me.cmdImportTabelle1.Name = "cmdImportTabelle1"
        Me.cmdImportTabelle1.Visible = Janus.Windows.UI.InheritableBoolean.[False]
        '
        'Separator7
        '
        Me.Separator7.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator7.Key = "Separator"
        Me.Separator7.Name = "Separator7"
        '
        'cmdImportaDaEsterno
        '
        Me.cmdImportaDaEsterno.Key = "cmdImportaDaEsterno"
        Me.cmdImportaDaEsterno.Name = "cmdImportaDaEsterno"
        Me.cmdImportaDaEsterno.Text = "Importa da XLS"
        '
        'cmdImportaDaEsterno1
        '
        Me.cmdImportaDaEsterno1.Key = "cmdImportaDaEsterno"
        Me.cmdImportaDaEsterno1.Name = "cmdImportaDaEsterno1"
        '
        'dlgOpenXLS
        '
        Me.dlgOpenXLS.DefaultExt = "xls"
        Me.dlgOpenXLS.FileName = "Anagrafica.xls"
        Me.dlgOpenXLS.Filter = "File EXCEL|*.xls"
        Me.dlgOpenXLS.RestoreDirectory = True
        Me.dlgOpenXLS.Title = "Seleziona il file delle anagrafiche"
        '
        'IvaBindingSource
        '
        Me.IvaBindingSource.DataMember = "tblIva"
        Me.IvaBindingSource.DataSource = Me.IvaDataSet
        '
        'IvaDataSet
        '
        Me.IvaDataSet.DataSetName = "IvaDataSet"
        Me.IvaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'TblIvaTableAdapter
        '
        Me.TblIvaTableAdapter.ClearBeforeFill = True
        '
        'cmdAliquoteIVA
        '
        Me.cmdAliquoteIVA.Key = "cmdAliquoteIVA"
        Me.cmdAliquoteIVA.Name = "cmdAliquoteIVA"
        Me.cmdAliquoteIVA.Shortcut = System.Windows.Forms.Shortcut.F11
        Me.cmdAliquoteIVA.Text = "Aliquote IVA - F11"
        '
        'cmdAliquoteIVA1
        '
        Me.cmdAliquoteIVA1.Key = "cmdAliquoteIVA"
        Me.cmdAliquoteIVA1.Name = "cmdAliquoteIVA1"
        '
        'cmdStampaEtichette
        '
        Me.cmdStampaEtichette.Key = "cmdStampaEtichette"
        Me.cmdStampaEtichette.Name = "cmdStampaEtichette"
        Me.cmdStampaEtichette.Text = "Etichette"
        '
        'cmdStampaEtichette1
        '
        Me.cmdStampaEtichette1.Key = "cmdStampaEtichette"
        Me.cmdStampaEtichette1.Name = "cmdStampaEtichette1"
        '
        'cmdStampaSecondaria
        '
        Me.cmdStampaSecondaria.Key = "cmdStampaSecondaria"
        Me.cmdStampaSecondaria.Name = "cmdStampaSecondaria"
        Me.cmdStampaSecondaria.Text = "2° Etichetta"
        '
        'cmdStampaSecondaria1
        '
        Me.cmdStampaSecondaria1.Key = "cmdStampaSecondaria"
        Me.cmdStampaSecondaria1.Name = "cmdStampaSecondaria1"
        '
        'cmdStampaModifichePrezzi
        '
        Me.cmdStampaModifichePrezzi.Key = "cmdStampaModifichePrezzi"
        Me.cmdStampaModifichePrezzi.Name = "cmdStampaModifichePrezzi"
        Me.cmdStampaModifichePrezzi.Text = "Prezzi Aggiornati"
        '
        'StampaModifichePrezzi
        '
        Me.StampaModifichePrezzi.Key = "cmdStampaModifichePrezzi"
        Me.StampaModifichePrezzi.Name = "StampaModifichePrezzi"
        '
        'viewArticoli
        '
        Me.Name = "viewArticoli"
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
        CType(Me.grdArticoli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ArticoloBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gLegenda, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gLegenda.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UIGBoxStagione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UIGBoxStagione.ResumeLayout(False)
        Me.UIGBoxStagione.PerformLayout()
        CType(Me.ArticoloTagliaColoreBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IvaBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IvaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
