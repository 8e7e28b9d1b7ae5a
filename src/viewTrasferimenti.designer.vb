Partial Class viewTrasferimenti
    Inherits DorvoRio.viewBase

    'NOTA: La procedura che segue è richiesta da Progettazione Windows Form.
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'Editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Scheme1 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme
        Dim cmbNegozioDestinazione_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim GridArticoli_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim Label23 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(viewTrasferimenti))
        Me.gbDestinazione = New Janus.Windows.EditControls.UIGroupBox
        Me.edPaeseDestinazione = New Janus.Windows.GridEX.EditControls.EditBox
        Me.VisualStyleManager1 = New Janus.Windows.Common.VisualStyleManager(Me.components)
        Me.cmbNegozioDestinazione = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.edProvinciaDestinazione = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.edCAPDestinazione = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edIndirizzoDestinazione = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edCittaDestinazione = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.gbDestinatario = New Janus.Windows.EditControls.UIGroupBox
        Me.edIDClienteDestinatario = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edRagSocDestinatario = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edCFDestinatario = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edPaeseDestinatario = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edProvinciaDestinatario = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edCAPDestinatario = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edCittaDestinatario = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edPIVADestinatario = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edIndirizzoDestinatario = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.gbMittente = New Janus.Windows.EditControls.UIGroupBox
        Me.edNegozioMittente = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edPaeseMittente = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edProvinciaMittente = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edCapMittente = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edCittaMittente = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edIndirizzoMittente = New Janus.Windows.GridEX.EditControls.EditBox
        Me.lblRagSociale = New System.Windows.Forms.Label
        Me.lblIndirizzo = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.gbGenerale = New Janus.Windows.EditControls.UIGroupBox
        Me.cmbVettore = New Janus.Windows.EditControls.UIComboBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.cmbPorto = New Janus.Windows.EditControls.UIComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.edPeso = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.cmbMezzo = New Janus.Windows.EditControls.UIComboBox
        Me.cmbCausale = New Janus.Windows.EditControls.UIComboBox
        Me.cmbAspetto = New Janus.Windows.EditControls.UIComboBox
        Me.edNrColli = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Negozio = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.NumTrasfNeg = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.DataTrasferimento = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.gDatiTrasferimento = New Janus.Windows.EditControls.UIGroupBox
        Me.ccDataTrasf = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.edNumTrasf = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.lblNonInStagione = New System.Windows.Forms.Label
        Me.gridArticoli = New Janus.Windows.GridEX.GridEX
        Me.grTestata = New Janus.Windows.EditControls.UIGroupBox
        Me.lblTotale = New System.Windows.Forms.Label
        Me.edNrCapi = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.edTotale = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.edNote = New Janus.Windows.GridEX.EditControls.EditBox
        Me.dlgApriFileBarcode = New System.Windows.Forms.OpenFileDialog
        Me.Esci = New Janus.Windows.UI.CommandBars.UICommand("Esci")
        Me.Conferma = New Janus.Windows.UI.CommandBars.UICommand("Conferma")
        Me.ScontoRiga = New Janus.Windows.UI.CommandBars.UICommand("ScontoRiga")
        Me.ScontoRighe = New Janus.Windows.UI.CommandBars.UICommand("ScontoRighe")
        Me.CancellaRigaGrid = New Janus.Windows.UI.CommandBars.UICommand("CancellaRiga")
        Me.Importo = New Janus.Windows.UI.CommandBars.UICommand("Importo")
        Me.comSelezionaCodice = New Janus.Windows.UI.CommandBars.UICommand("comSelezionaCodice")
        Me.CambiaStagione = New Janus.Windows.UI.CommandBars.UICommand("CambiaStagione")
        Me.ImportaLista = New Janus.Windows.UI.CommandBars.UICommand("ImportaLista")
        Me.ScontoRiga1 = New Janus.Windows.UI.CommandBars.UICommand("ScontoRiga")
        Me.ScontoRighe1 = New Janus.Windows.UI.CommandBars.UICommand("ScontoRighe")
        Me.Separator2 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.CancellaRiga1 = New Janus.Windows.UI.CommandBars.UICommand("CancellaRiga")
        Me.Separator3 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Importo1 = New Janus.Windows.UI.CommandBars.UICommand("Importo")
        Me.Separator4 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.comSelezionaCodice1 = New Janus.Windows.UI.CommandBars.UICommand("comSelezionaCodice")
        Me.Separator5 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.CambiaStagione1 = New Janus.Windows.UI.CommandBars.UICommand("CambiaStagione")
        Me.Separator6 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.ImportaLista1 = New Janus.Windows.UI.CommandBars.UICommand("ImportaLista")
        Me.btnEsci = New Janus.Windows.EditControls.UIButton
        Me.btnConferma = New Janus.Windows.EditControls.UIButton
        Me.cmdReso = New Janus.Windows.UI.CommandBars.UICommand("cmdReso")
        Me.cmdReso1 = New Janus.Windows.UI.CommandBars.UICommand("cmdReso")
        Me.DatiClienteDaAna = New Janus.Windows.UI.CommandBars.UICommand("DatiClienteDaAna")
        Me.DatiClienteMan = New Janus.Windows.UI.CommandBars.UICommand("DatiClienteMan")
        Me.cmdDatiCliente = New Janus.Windows.UI.CommandBars.UICommandBar
        Me.DatiClienteDaAna1 = New Janus.Windows.UI.CommandBars.UICommand("DatiClienteDaAna")
        Me.Separator8 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.DatiClienteMan1 = New Janus.Windows.UI.CommandBars.UICommand("DatiClienteMan")
        Me.EsportaElenco = New Janus.Windows.UI.CommandBars.UICommand("EsportaElenco")
        Me.dlgSalvaFileBarcode = New System.Windows.Forms.SaveFileDialog
        Me.EsportaElenco1 = New Janus.Windows.UI.CommandBars.UICommand("EsportaElenco")
        Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdCercaPerCategoria = New Janus.Windows.UI.CommandBars.UICommand("cmdCercaPerCategoria")
        Me.cmdCercaPerCategoria1 = New Janus.Windows.UI.CommandBars.UICommand("cmdCercaPerCategoria")
        Me.CommandPerDimensionamento = New Janus.Windows.UI.CommandBars.UICommand("CommandPerDimensionamento")
        Me.CommandPerDimensionamento1 = New Janus.Windows.UI.CommandBars.UICommand("CommandPerDimensionamento")
        Me.btnConfermaConMail = New Janus.Windows.EditControls.UIButton
        Label23 = New System.Windows.Forms.Label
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
        CType(Me.gbDestinazione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDestinazione.SuspendLayout()
        CType(Me.cmbNegozioDestinazione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbDestinatario, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDestinatario.SuspendLayout()
        CType(Me.gbMittente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbMittente.SuspendLayout()
        CType(Me.gbGenerale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbGenerale.SuspendLayout()
        CType(Me.gDatiTrasferimento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gDatiTrasferimento.SuspendLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.gridArticoli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grTestata, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grTestata.SuspendLayout()
        CType(Me.cmdDatiCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'cmdViewManager
        Me.cmdViewManager.CommandBars.AddRange(New Janus.Windows.UI.CommandBars.UICommandBar() {Me.cmdDatiCliente})
        Me.cmdViewManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.Esci, Me.Conferma, Me.ScontoRiga, Me.ScontoRighe, Me.CancellaRigaGrid, Me.Importo, Me.comSelezionaCodice, Me.CambiaStagione, Me.ImportaLista, Me.EsportaElenco, Me.cmdReso, Me.DatiClienteDaAna, Me.DatiClienteMan, Me.cmdCercaPerCategoria, Me.CommandPerDimensionamento})
        Me.cmdViewManager.VisualStyleManager = Me.VisualStyleManager1
        'UiPanelManager1
        Me.UiPanelManager1.DefaultPanelSettings.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.Never
        Me.UiPanelManager1.DefaultPanelSettings.AutoHideButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.Float
        Me.UiPanelManager1.DefaultPanelSettings.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.Caption
        Me.UiPanelManager1.DefaultPanelSettings.CloseButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.Window
        Me.UiPanelManager1.TabbedMdiSettings.ShowCloseButton = False
        Me.UiPanelManager1.VisualStyleManager = Me.VisualStyleManager1
        Me.uiPanelProva.Id = New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelProva)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(955, 398), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("21236ae7-86b9-407e-ba03-8377e7cff2fd"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("7adec758-e713-4369-b0ba-579ab3a34af9"), Janus.Windows.UI.Dock.PanelGroupStyle.TabHeader, True, New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        'TopRebar1
        Me.TopRebar1.CommandBars.AddRange(New Janus.Windows.UI.CommandBars.UICommandBar() {Me.cmdDatiCliente})
        Me.TopRebar1.Controls.Add(Me.cmdDatiCliente)
        Me.TopRebar1.Size = New System.Drawing.Size(961, 56)
        Me.TopRebar1.Controls.SetChildIndex(Me.cmdDatiCliente, 0)
        Me.TopRebar1.Controls.SetChildIndex(Me.cmdViewMain, 0)
        'LeftRebar1
        Me.LeftRebar1.Size = New System.Drawing.Size(0, 460)
        'BottomRebar1
        Me.BottomRebar1.Location = New System.Drawing.Point(0, 460)
        Me.BottomRebar1.Size = New System.Drawing.Size(961, 0)
        'RightRebar1
        Me.RightRebar1.Location = New System.Drawing.Point(961, 0)
        Me.RightRebar1.Size = New System.Drawing.Size(0, 460)
        'cmdViewMain
        Me.cmdViewMain.AllowMerge = Janus.Windows.UI.InheritableBoolean.[False]
        Me.cmdViewMain.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.ScontoRiga1, Me.ScontoRighe1, Me.Separator2, Me.CancellaRiga1, Me.Separator3, Me.Importo1, Me.Separator4, Me.comSelezionaCodice1, Me.Separator5, Me.CambiaStagione1, Me.Separator6, Me.ImportaLista1, Me.EsportaElenco1, Me.Separator1, Me.cmdCercaPerCategoria1, Me.cmdReso1, Me.CommandPerDimensionamento1})
        Me.cmdViewMain.FloatingSize = New System.Drawing.Size(892, 50)
        Me.cmdViewMain.Padding = New System.Windows.Forms.Padding(10)
        Me.cmdViewMain.Size = New System.Drawing.Size(961, 28)
        Me.cmdViewMain.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        'uiPanelProva
        Me.uiPanelProva.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[False]
        Me.uiPanelProva.Location = New System.Drawing.Point(3, 59)
        Me.uiPanelProva.Size = New System.Drawing.Size(955, 398)
        Me.uiPanelProva.Text = "Trasferimento"
        'uiPanelProvaContainer
        Me.uiPanelProvaContainer.Controls.Add(Me.btnConfermaConMail)
        Me.uiPanelProvaContainer.Controls.Add(Me.edNote)
        Me.uiPanelProvaContainer.Controls.Add(Me.UiGroupBox1)
        Me.uiPanelProvaContainer.Controls.Add(Me.Label28)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnConferma)
        Me.uiPanelProvaContainer.Controls.Add(Me.gbDestinatario)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnEsci)
        Me.uiPanelProvaContainer.Controls.Add(Me.gDatiTrasferimento)
        Me.uiPanelProvaContainer.Controls.Add(Me.gbMittente)
        Me.uiPanelProvaContainer.Controls.Add(Me.gbGenerale)
        Me.uiPanelProvaContainer.Controls.Add(Me.gbDestinazione)
        Me.uiPanelProvaContainer.Controls.Add(Me.grTestata)
        Me.uiPanelProvaContainer.Size = New System.Drawing.Size(953, 374)
        'Label23
        Label23.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label23.AutoSize = True
        Label23.BackColor = System.Drawing.Color.Transparent
        Label23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label23.Location = New System.Drawing.Point(3, 14)
        Label23.Name = "Label23"
        Label23.Size = New System.Drawing.Size(37, 13)
        Label23.TabIndex = 53
        Label23.Text = "Capi: "
        Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'gbDestinazione
        Me.gbDestinazione.BackColor = System.Drawing.Color.Transparent
        Me.gbDestinazione.Controls.Add(Me.edPaeseDestinazione)
        Me.gbDestinazione.Controls.Add(Me.cmbNegozioDestinazione)
        Me.gbDestinazione.Controls.Add(Me.edProvinciaDestinazione)
        Me.gbDestinazione.Controls.Add(Me.Label16)
        Me.gbDestinazione.Controls.Add(Me.edCAPDestinazione)
        Me.gbDestinazione.Controls.Add(Me.edIndirizzoDestinazione)
        Me.gbDestinazione.Controls.Add(Me.edCittaDestinazione)
        Me.gbDestinazione.Controls.Add(Me.Label15)
        Me.gbDestinazione.Controls.Add(Me.Label14)
        Me.gbDestinazione.Controls.Add(Me.Label11)
        Me.gbDestinazione.Controls.Add(Me.Label13)
        Me.gbDestinazione.Controls.Add(Me.Label12)
        Me.gbDestinazione.Location = New System.Drawing.Point(252, 0)
        Me.gbDestinazione.Name = "gbDestinazione"
        Me.gbDestinazione.Size = New System.Drawing.Size(529, 175)
        Me.gbDestinazione.TabIndex = 2
        Me.gbDestinazione.Text = "Destinazione"
        Me.gbDestinazione.VisualStyleManager = Me.VisualStyleManager1
        'edPaeseDestinazione
        Me.edPaeseDestinazione.Location = New System.Drawing.Point(479, 64)
        Me.edPaeseDestinazione.MaxLength = 50
        Me.edPaeseDestinazione.Name = "edPaeseDestinazione"
        Me.edPaeseDestinazione.ReadOnly = True
        Me.edPaeseDestinazione.Size = New System.Drawing.Size(43, 21)
        Me.edPaeseDestinazione.TabIndex = 5
        Me.edPaeseDestinazione.VisualStyleManager = Me.VisualStyleManager1
        'VisualStyleManager1
        Scheme1.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        Scheme1.Name = "Scheme0"
        Scheme1.Office2007CustomColor = System.Drawing.Color.Empty
        Scheme1.VisualStyle = Janus.Windows.Common.VisualStyle.Office2007
        Me.VisualStyleManager1.ColorSchemes.Add(Scheme1)
        'cmbNegozioDestinazione
        Me.cmbNegozioDestinazione.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmbNegozioDestinazione.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        cmbNegozioDestinazione_DesignTimeLayout.LayoutString = resources.GetString("cmbNegozioDestinazione_DesignTimeLayout.LayoutString")
        Me.cmbNegozioDestinazione.DesignTimeLayout = cmbNegozioDestinazione_DesignTimeLayout
        Me.cmbNegozioDestinazione.DisplayMember = "Descrizione"
        Me.cmbNegozioDestinazione.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNegozioDestinazione.Location = New System.Drawing.Point(43, 16)
        Me.cmbNegozioDestinazione.Name = "cmbNegozioDestinazione"
        Me.cmbNegozioDestinazione.SelectedIndex = -1
        Me.cmbNegozioDestinazione.SelectedItem = Nothing
        Me.cmbNegozioDestinazione.Size = New System.Drawing.Size(224, 22)
        Me.cmbNegozioDestinazione.TabIndex = 0
        Me.cmbNegozioDestinazione.ValueMember = "Negozio"
        Me.cmbNegozioDestinazione.VisualStyleManager = Me.VisualStyleManager1
        'edProvinciaDestinazione
        Me.edProvinciaDestinazione.Location = New System.Drawing.Point(419, 64)
        Me.edProvinciaDestinazione.MaxLength = 20
        Me.edProvinciaDestinazione.Name = "edProvinciaDestinazione"
        Me.edProvinciaDestinazione.ReadOnly = True
        Me.edProvinciaDestinazione.Size = New System.Drawing.Size(20, 21)
        Me.edProvinciaDestinazione.TabIndex = 4
        Me.edProvinciaDestinazione.VisualStyleManager = Me.VisualStyleManager1
        'Label16
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(3, 21)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(30, 13)
        Me.Label16.TabIndex = 18
        Me.Label16.Text = "Neg:"
        'edCAPDestinazione
        Me.edCAPDestinazione.Location = New System.Drawing.Point(341, 64)
        Me.edCAPDestinazione.MaxLength = 20
        Me.edCAPDestinazione.Name = "edCAPDestinazione"
        Me.edCAPDestinazione.ReadOnly = True
        Me.edCAPDestinazione.Size = New System.Drawing.Size(39, 21)
        Me.edCAPDestinazione.TabIndex = 3
        Me.edCAPDestinazione.VisualStyleManager = Me.VisualStyleManager1
        'edIndirizzoDestinazione
        Me.edIndirizzoDestinazione.Location = New System.Drawing.Point(43, 41)
        Me.edIndirizzoDestinazione.MaxLength = 150
        Me.edIndirizzoDestinazione.Name = "edIndirizzoDestinazione"
        Me.edIndirizzoDestinazione.ReadOnly = True
        Me.edIndirizzoDestinazione.Size = New System.Drawing.Size(480, 21)
        Me.edIndirizzoDestinazione.TabIndex = 1
        Me.edIndirizzoDestinazione.VisualStyleManager = Me.VisualStyleManager1
        'edCittaDestinazione
        Me.edCittaDestinazione.Location = New System.Drawing.Point(43, 64)
        Me.edCittaDestinazione.MaxLength = 50
        Me.edCittaDestinazione.Name = "edCittaDestinazione"
        Me.edCittaDestinazione.ReadOnly = True
        Me.edCittaDestinazione.Size = New System.Drawing.Size(256, 21)
        Me.edCittaDestinazione.TabIndex = 2
        Me.edCittaDestinazione.VisualStyleManager = Me.VisualStyleManager1
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(3, 68)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(34, 13)
        Me.Label15.TabIndex = 42
        Me.Label15.Text = "Città:"
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(383, 68)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(37, 13)
        Me.Label14.TabIndex = 43
        Me.Label14.Text = "Prov.:"
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(307, 68)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(31, 13)
        Me.Label11.TabIndex = 45
        Me.Label11.Text = "CAP:"
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(442, 68)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 13)
        Me.Label13.TabIndex = 44
        Me.Label13.Text = "Paese:"
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 45)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(33, 13)
        Me.Label12.TabIndex = 41
        Me.Label12.Text = "Indir:"
        'gbDestinatario
        Me.gbDestinatario.BackColor = System.Drawing.Color.Transparent
        Me.gbDestinatario.Controls.Add(Me.edIDClienteDestinatario)
        Me.gbDestinatario.Controls.Add(Me.edRagSocDestinatario)
        Me.gbDestinatario.Controls.Add(Me.edCFDestinatario)
        Me.gbDestinatario.Controls.Add(Me.edPaeseDestinatario)
        Me.gbDestinatario.Controls.Add(Me.edProvinciaDestinatario)
        Me.gbDestinatario.Controls.Add(Me.edCAPDestinatario)
        Me.gbDestinatario.Controls.Add(Me.edCittaDestinatario)
        Me.gbDestinatario.Controls.Add(Me.edPIVADestinatario)
        Me.gbDestinatario.Controls.Add(Me.edIndirizzoDestinatario)
        Me.gbDestinatario.Controls.Add(Me.Label7)
        Me.gbDestinatario.Controls.Add(Me.Label9)
        Me.gbDestinatario.Controls.Add(Me.Label5)
        Me.gbDestinatario.Controls.Add(Me.Label6)
        Me.gbDestinatario.Controls.Add(Me.Label10)
        Me.gbDestinatario.Controls.Add(Me.Label8)
        Me.gbDestinatario.Controls.Add(Me.Label18)
        Me.gbDestinatario.FrameStyle = Janus.Windows.EditControls.FrameStyle.Top
        Me.gbDestinatario.Location = New System.Drawing.Point(254, 87)
        Me.gbDestinatario.Name = "gbDestinatario"
        Me.gbDestinatario.Size = New System.Drawing.Size(521, 85)
        Me.gbDestinatario.TabIndex = 1
        Me.gbDestinatario.Text = "Destinatario"
        Me.gbDestinatario.VisualStyleManager = Me.VisualStyleManager1
        'edIDClienteDestinatario
        Me.edIDClienteDestinatario.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edIDClienteDestinatario.Location = New System.Drawing.Point(249, 16)
        Me.edIDClienteDestinatario.MaxLength = 50
        Me.edIDClienteDestinatario.Name = "edIDClienteDestinatario"
        Me.edIDClienteDestinatario.ReadOnly = True
        Me.edIDClienteDestinatario.Size = New System.Drawing.Size(23, 21)
        Me.edIDClienteDestinatario.TabIndex = 86
        Me.edIDClienteDestinatario.Visible = False
        Me.edIDClienteDestinatario.VisualStyleManager = Me.VisualStyleManager1
        'edRagSocDestinatario
        Me.edRagSocDestinatario.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edRagSocDestinatario.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edRagSocDestinatario.ButtonFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edRagSocDestinatario.Location = New System.Drawing.Point(41, 16)
        Me.edRagSocDestinatario.MaxLength = 150
        Me.edRagSocDestinatario.Name = "edRagSocDestinatario"
        Me.edRagSocDestinatario.ReadOnly = True
        Me.edRagSocDestinatario.Size = New System.Drawing.Size(224, 21)
        Me.edRagSocDestinatario.TabIndex = 85
        Me.edRagSocDestinatario.VisualStyleManager = Me.VisualStyleManager1
        'edCFDestinatario
        Me.edCFDestinatario.Location = New System.Drawing.Point(419, 17)
        Me.edCFDestinatario.MaxLength = 50
        Me.edCFDestinatario.Name = "edCFDestinatario"
        Me.edCFDestinatario.ReadOnly = True
        Me.edCFDestinatario.Size = New System.Drawing.Size(102, 21)
        Me.edCFDestinatario.TabIndex = 35
        Me.edCFDestinatario.VisualStyleManager = Me.VisualStyleManager1
        'edPaeseDestinatario
        Me.edPaeseDestinatario.Location = New System.Drawing.Point(478, 63)
        Me.edPaeseDestinatario.MaxLength = 50
        Me.edPaeseDestinatario.Name = "edPaeseDestinatario"
        Me.edPaeseDestinatario.ReadOnly = True
        Me.edPaeseDestinatario.Size = New System.Drawing.Size(43, 21)
        Me.edPaeseDestinatario.TabIndex = 6
        Me.edPaeseDestinatario.VisualStyleManager = Me.VisualStyleManager1
        'edProvinciaDestinatario
        Me.edProvinciaDestinatario.Location = New System.Drawing.Point(419, 63)
        Me.edProvinciaDestinatario.MaxLength = 20
        Me.edProvinciaDestinatario.Name = "edProvinciaDestinatario"
        Me.edProvinciaDestinatario.ReadOnly = True
        Me.edProvinciaDestinatario.Size = New System.Drawing.Size(20, 21)
        Me.edProvinciaDestinatario.TabIndex = 5
        Me.edProvinciaDestinatario.VisualStyleManager = Me.VisualStyleManager1
        'edCAPDestinatario
        Me.edCAPDestinatario.Location = New System.Drawing.Point(341, 63)
        Me.edCAPDestinatario.MaxLength = 20
        Me.edCAPDestinatario.Name = "edCAPDestinatario"
        Me.edCAPDestinatario.ReadOnly = True
        Me.edCAPDestinatario.Size = New System.Drawing.Size(39, 21)
        Me.edCAPDestinatario.TabIndex = 4
        Me.edCAPDestinatario.VisualStyleManager = Me.VisualStyleManager1
        'edCittaDestinatario
        Me.edCittaDestinatario.Location = New System.Drawing.Point(41, 63)
        Me.edCittaDestinatario.MaxLength = 50
        Me.edCittaDestinatario.Name = "edCittaDestinatario"
        Me.edCittaDestinatario.ReadOnly = True
        Me.edCittaDestinatario.Size = New System.Drawing.Size(258, 21)
        Me.edCittaDestinatario.TabIndex = 3
        Me.edCittaDestinatario.VisualStyleManager = Me.VisualStyleManager1
        'edPIVADestinatario
        Me.edPIVADestinatario.Location = New System.Drawing.Point(320, 17)
        Me.edPIVADestinatario.MaxLength = 50
        Me.edPIVADestinatario.Name = "edPIVADestinatario"
        Me.edPIVADestinatario.ReadOnly = True
        Me.edPIVADestinatario.Size = New System.Drawing.Size(98, 21)
        Me.edPIVADestinatario.TabIndex = 1
        Me.edPIVADestinatario.VisualStyleManager = Me.VisualStyleManager1
        'edIndirizzoDestinatario
        Me.edIndirizzoDestinatario.Location = New System.Drawing.Point(41, 40)
        Me.edIndirizzoDestinatario.MaxLength = 150
        Me.edIndirizzoDestinatario.Name = "edIndirizzoDestinatario"
        Me.edIndirizzoDestinatario.ReadOnly = True
        Me.edIndirizzoDestinatario.Size = New System.Drawing.Size(480, 21)
        Me.edIndirizzoDestinatario.TabIndex = 2
        Me.edIndirizzoDestinatario.VisualStyleManager = Me.VisualStyleManager1
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(307, 67)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 13)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "CAP:"
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(1, 44)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 13)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "Indir:"
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(442, 67)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Paese:"
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(383, 67)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "Prov.:"
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(1, 21)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 13)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Cli/For:"
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(1, 67)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 13)
        Me.Label8.TabIndex = 26
        Me.Label8.Text = "Città:"
        'Label18
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(271, 21)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(54, 13)
        Me.Label18.TabIndex = 30
        Me.Label18.Text = "P.I./C.F.:"
        'gbMittente
        Me.gbMittente.BackColor = System.Drawing.Color.Transparent
        Me.gbMittente.Controls.Add(Me.edNegozioMittente)
        Me.gbMittente.Controls.Add(Me.edPaeseMittente)
        Me.gbMittente.Controls.Add(Me.edProvinciaMittente)
        Me.gbMittente.Controls.Add(Me.edCapMittente)
        Me.gbMittente.Controls.Add(Me.edCittaMittente)
        Me.gbMittente.Controls.Add(Me.edIndirizzoMittente)
        Me.gbMittente.Controls.Add(Me.lblRagSociale)
        Me.gbMittente.Controls.Add(Me.lblIndirizzo)
        Me.gbMittente.Controls.Add(Me.Label4)
        Me.gbMittente.Controls.Add(Me.Label1)
        Me.gbMittente.Controls.Add(Me.Label3)
        Me.gbMittente.Controls.Add(Me.Label2)
        Me.gbMittente.Location = New System.Drawing.Point(6, 0)
        Me.gbMittente.Name = "gbMittente"
        Me.gbMittente.Size = New System.Drawing.Size(242, 130)
        Me.gbMittente.TabIndex = 0
        Me.gbMittente.Text = "Cedente"
        Me.gbMittente.VisualStyleManager = Me.VisualStyleManager1
        'edNegozioMittente
        Me.edNegozioMittente.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edNegozioMittente.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edNegozioMittente.Location = New System.Drawing.Point(34, 13)
        Me.edNegozioMittente.MaxLength = 150
        Me.edNegozioMittente.Name = "edNegozioMittente"
        Me.edNegozioMittente.ReadOnly = True
        Me.edNegozioMittente.Size = New System.Drawing.Size(201, 22)
        Me.edNegozioMittente.TabIndex = 28
        Me.edNegozioMittente.TabStop = False
        Me.edNegozioMittente.VisualStyleManager = Me.VisualStyleManager1
        'edPaeseMittente
        Me.edPaeseMittente.BackColor = System.Drawing.Color.White
        Me.edPaeseMittente.Location = New System.Drawing.Point(192, 104)
        Me.edPaeseMittente.MaxLength = 50
        Me.edPaeseMittente.Name = "edPaeseMittente"
        Me.edPaeseMittente.ReadOnly = True
        Me.edPaeseMittente.Size = New System.Drawing.Size(43, 21)
        Me.edPaeseMittente.TabIndex = 5
        Me.edPaeseMittente.TabStop = False
        Me.edPaeseMittente.VisualStyleManager = Me.VisualStyleManager1
        'edProvinciaMittente
        Me.edProvinciaMittente.BackColor = System.Drawing.Color.White
        Me.edProvinciaMittente.Location = New System.Drawing.Point(122, 104)
        Me.edProvinciaMittente.MaxLength = 20
        Me.edProvinciaMittente.Name = "edProvinciaMittente"
        Me.edProvinciaMittente.ReadOnly = True
        Me.edProvinciaMittente.Size = New System.Drawing.Size(20, 21)
        Me.edProvinciaMittente.TabIndex = 4
        Me.edProvinciaMittente.TabStop = False
        Me.edProvinciaMittente.VisualStyleManager = Me.VisualStyleManager1
        'edCapMittente
        Me.edCapMittente.BackColor = System.Drawing.Color.White
        Me.edCapMittente.Location = New System.Drawing.Point(34, 103)
        Me.edCapMittente.MaxLength = 20
        Me.edCapMittente.Name = "edCapMittente"
        Me.edCapMittente.ReadOnly = True
        Me.edCapMittente.Size = New System.Drawing.Size(39, 21)
        Me.edCapMittente.TabIndex = 3
        Me.edCapMittente.TabStop = False
        Me.edCapMittente.VisualStyleManager = Me.VisualStyleManager1
        'edCittaMittente
        Me.edCittaMittente.BackColor = System.Drawing.Color.White
        Me.edCittaMittente.Location = New System.Drawing.Point(34, 80)
        Me.edCittaMittente.MaxLength = 50
        Me.edCittaMittente.Multiline = True
        Me.edCittaMittente.Name = "edCittaMittente"
        Me.edCittaMittente.ReadOnly = True
        Me.edCittaMittente.Size = New System.Drawing.Size(201, 21)
        Me.edCittaMittente.TabIndex = 2
        Me.edCittaMittente.TabStop = False
        Me.edCittaMittente.VisualStyleManager = Me.VisualStyleManager1
        'edIndirizzoMittente
        Me.edIndirizzoMittente.BackColor = System.Drawing.Color.White
        Me.edIndirizzoMittente.Location = New System.Drawing.Point(34, 37)
        Me.edIndirizzoMittente.MaxLength = 150
        Me.edIndirizzoMittente.Multiline = True
        Me.edIndirizzoMittente.Name = "edIndirizzoMittente"
        Me.edIndirizzoMittente.ReadOnly = True
        Me.edIndirizzoMittente.Size = New System.Drawing.Size(201, 40)
        Me.edIndirizzoMittente.TabIndex = 1
        Me.edIndirizzoMittente.TabStop = False
        Me.edIndirizzoMittente.VisualStyleManager = Me.VisualStyleManager1
        'lblRagSociale
        Me.lblRagSociale.AutoSize = True
        Me.lblRagSociale.Location = New System.Drawing.Point(3, 16)
        Me.lblRagSociale.Name = "lblRagSociale"
        Me.lblRagSociale.Size = New System.Drawing.Size(30, 13)
        Me.lblRagSociale.TabIndex = 18
        Me.lblRagSociale.Text = "Neg:"
        'lblIndirizzo
        Me.lblIndirizzo.AutoSize = True
        Me.lblIndirizzo.Location = New System.Drawing.Point(2, 41)
        Me.lblIndirizzo.Name = "lblIndirizzo"
        Me.lblIndirizzo.Size = New System.Drawing.Size(33, 13)
        Me.lblIndirizzo.TabIndex = 21
        Me.lblIndirizzo.Text = "Indir:"
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(151, 109)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "Paese:"
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(2, 85)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Città:"
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(88, 109)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "Prov.:"
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(2, 107)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "CAP:"
        'gbGenerale
        Me.gbGenerale.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbGenerale.BackColor = System.Drawing.Color.Transparent
        Me.gbGenerale.Controls.Add(Me.cmbVettore)
        Me.gbGenerale.Controls.Add(Me.Label29)
        Me.gbGenerale.Controls.Add(Me.cmbPorto)
        Me.gbGenerale.Controls.Add(Me.Label19)
        Me.gbGenerale.Controls.Add(Me.edPeso)
        Me.gbGenerale.Controls.Add(Me.Label17)
        Me.gbGenerale.Controls.Add(Me.cmbMezzo)
        Me.gbGenerale.Controls.Add(Me.cmbCausale)
        Me.gbGenerale.Controls.Add(Me.cmbAspetto)
        Me.gbGenerale.Controls.Add(Me.edNrColli)
        Me.gbGenerale.Controls.Add(Me.Label24)
        Me.gbGenerale.Controls.Add(Me.Label20)
        Me.gbGenerale.Controls.Add(Me.Label21)
        Me.gbGenerale.Controls.Add(Me.Label22)
        Me.gbGenerale.Location = New System.Drawing.Point(5, 299)
        Me.gbGenerale.Name = "gbGenerale"
        Me.gbGenerale.Size = New System.Drawing.Size(648, 70)
        Me.gbGenerale.TabIndex = 5
        Me.gbGenerale.Text = "Dati Trasporto "
        Me.gbGenerale.VisualStyleManager = Me.VisualStyleManager1
        'cmbVettore
        Me.cmbVettore.BorderStyle = Janus.Windows.UI.BorderStyle.RoundedFlat
        Me.cmbVettore.Location = New System.Drawing.Point(330, 18)
        Me.cmbVettore.Name = "cmbVettore"
        Me.cmbVettore.Size = New System.Drawing.Size(311, 21)
        Me.cmbVettore.TabIndex = 49
        Me.cmbVettore.VisualStyleManager = Me.VisualStyleManager1
        'Label29
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(285, 22)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(47, 13)
        Me.Label29.TabIndex = 50
        Me.Label29.Text = "Vettore:"
        'cmbPorto
        Me.cmbPorto.BorderStyle = Janus.Windows.UI.BorderStyle.RoundedFlat
        Me.cmbPorto.Location = New System.Drawing.Point(331, 43)
        Me.cmbPorto.Name = "cmbPorto"
        Me.cmbPorto.Size = New System.Drawing.Size(131, 21)
        Me.cmbPorto.TabIndex = 5
        Me.cmbPorto.VisualStyleManager = Me.VisualStyleManager1
        'Label19
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(291, 47)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(37, 13)
        Me.Label19.TabIndex = 48
        Me.Label19.Text = "Porto:"
        'edPeso
        Me.edPeso.DecimalDigits = 2
        Me.edPeso.Location = New System.Drawing.Point(49, 18)
        Me.edPeso.Name = "edPeso"
        Me.edPeso.Size = New System.Drawing.Size(56, 21)
        Me.edPeso.TabIndex = 1
        Me.edPeso.Text = "0,00"
        Me.edPeso.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edPeso.VisualStyleManager = Me.VisualStyleManager1
        'Label17
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(4, 21)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(34, 13)
        Me.Label17.TabIndex = 46
        Me.Label17.Text = "Peso:"
        'cmbMezzo
        Me.cmbMezzo.BorderStyle = Janus.Windows.UI.BorderStyle.RoundedFlat
        Me.cmbMezzo.Location = New System.Drawing.Point(510, 43)
        Me.cmbMezzo.Name = "cmbMezzo"
        Me.cmbMezzo.Size = New System.Drawing.Size(131, 21)
        Me.cmbMezzo.TabIndex = 4
        Me.cmbMezzo.VisualStyleManager = Me.VisualStyleManager1
        'cmbCausale
        Me.cmbCausale.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmbCausale.BorderStyle = Janus.Windows.UI.BorderStyle.RoundedFlat
        Me.cmbCausale.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbCausale.Location = New System.Drawing.Point(154, 18)
        Me.cmbCausale.Name = "cmbCausale"
        Me.cmbCausale.Size = New System.Drawing.Size(131, 21)
        Me.cmbCausale.TabIndex = 3
        Me.cmbCausale.VisualStyleManager = Me.VisualStyleManager1
        'cmbAspetto
        Me.cmbAspetto.BorderStyle = Janus.Windows.UI.BorderStyle.RoundedFlat
        Me.cmbAspetto.Location = New System.Drawing.Point(154, 43)
        Me.cmbAspetto.Name = "cmbAspetto"
        Me.cmbAspetto.Size = New System.Drawing.Size(131, 21)
        Me.cmbAspetto.TabIndex = 2
        Me.cmbAspetto.VisualStyleManager = Me.VisualStyleManager1
        'edNrColli
        Me.edNrColli.DecimalDigits = 0
        Me.edNrColli.Location = New System.Drawing.Point(49, 42)
        Me.edNrColli.Name = "edNrColli"
        Me.edNrColli.Size = New System.Drawing.Size(56, 21)
        Me.edNrColli.TabIndex = 0
        Me.edNrColli.Text = "0"
        Me.edNrColli.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edNrColli.VisualStyleManager = Me.VisualStyleManager1
        'Label24
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(467, 47)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(44, 13)
        Me.Label24.TabIndex = 30
        Me.Label24.Text = " Mezzo:"
        'Label20
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(109, 47)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(49, 13)
        Me.Label20.TabIndex = 29
        Me.Label20.Text = "Aspetto:"
        'Label21
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(109, 22)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(49, 13)
        Me.Label21.TabIndex = 28
        Me.Label21.Text = "Causale:"
        'Label22
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 46)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(46, 13)
        Me.Label22.TabIndex = 27
        Me.Label22.Text = "N. Collli:"
        'Label27
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(97, 21)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(34, 13)
        Me.Label27.TabIndex = 38
        Me.Label27.Text = "Data:"
        'Label25
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(2, 21)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(22, 13)
        Me.Label25.TabIndex = 32
        Me.Label25.Text = "N.:"
        'Negozio
        Me.Negozio.Location = New System.Drawing.Point(154, 339)
        Me.Negozio.Name = "Negozio"
        Me.Negozio.Size = New System.Drawing.Size(96, 20)
        Me.Negozio.TabIndex = 66
        'Label34
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Location = New System.Drawing.Point(37, 341)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(46, 13)
        Me.Label34.TabIndex = 67
        Me.Label34.Text = "Negozio"
        'NumTrasfNeg
        Me.NumTrasfNeg.Location = New System.Drawing.Point(154, 365)
        Me.NumTrasfNeg.Name = "NumTrasfNeg"
        Me.NumTrasfNeg.Size = New System.Drawing.Size(96, 20)
        Me.NumTrasfNeg.TabIndex = 64
        'Label33
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Location = New System.Drawing.Point(37, 367)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(111, 13)
        Me.Label33.TabIndex = 65
        Me.Label33.Text = "Numero Trasferimento"
        'DataTrasferimento
        Me.DataTrasferimento.Location = New System.Drawing.Point(154, 391)
        Me.DataTrasferimento.Name = "DataTrasferimento"
        Me.DataTrasferimento.Size = New System.Drawing.Size(100, 20)
        Me.DataTrasferimento.TabIndex = 62
        'Label32
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Location = New System.Drawing.Point(37, 393)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(94, 13)
        Me.Label32.TabIndex = 63
        Me.Label32.Text = "DataTrasferimento"
        'gDatiTrasferimento
        Me.gDatiTrasferimento.BackColor = System.Drawing.Color.Transparent
        Me.gDatiTrasferimento.Controls.Add(Me.ccDataTrasf)
        Me.gDatiTrasferimento.Controls.Add(Me.edNumTrasf)
        Me.gDatiTrasferimento.Controls.Add(Me.Label25)
        Me.gDatiTrasferimento.Controls.Add(Me.Label27)
        Me.gDatiTrasferimento.Location = New System.Drawing.Point(6, 130)
        Me.gDatiTrasferimento.Name = "gDatiTrasferimento"
        Me.gDatiTrasferimento.Size = New System.Drawing.Size(242, 45)
        Me.gDatiTrasferimento.TabIndex = 3
        Me.gDatiTrasferimento.Text = "Dati Trasferimento"
        Me.gDatiTrasferimento.VisualStyleManager = Me.VisualStyleManager1
        'ccDataTrasf
        Me.ccDataTrasf.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ccDataTrasf.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.Flat
        Me.ccDataTrasf.DropDownCalendar.BackColor = System.Drawing.Color.White
        Me.ccDataTrasf.DropDownCalendar.Name = ""
        Me.ccDataTrasf.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccDataTrasf.Location = New System.Drawing.Point(130, 16)
        Me.ccDataTrasf.Name = "ccDataTrasf"
        Me.ccDataTrasf.Size = New System.Drawing.Size(105, 22)
        Me.ccDataTrasf.TabIndex = 40
        Me.ccDataTrasf.TodayButtonText = "Oggi"
        Me.ccDataTrasf.Value = New Date(2019, 1, 23, 0, 0, 0, 0)
        'edNumTrasf
        Me.edNumTrasf.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edNumTrasf.DecimalDigits = 0
        Me.edNumTrasf.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edNumTrasf.Location = New System.Drawing.Point(24, 17)
        Me.edNumTrasf.Name = "edNumTrasf"
        Me.edNumTrasf.Size = New System.Drawing.Size(66, 22)
        Me.edNumTrasf.TabIndex = 0
        Me.edNumTrasf.Text = "0"
        Me.edNumTrasf.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edNumTrasf.VisualStyleManager = Me.VisualStyleManager1
        'UiGroupBox1
        Me.UiGroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox1.Controls.Add(Me.Label26)
        Me.UiGroupBox1.Controls.Add(Me.lblNonInStagione)
        Me.UiGroupBox1.Controls.Add(Me.gridArticoli)
        Me.UiGroupBox1.Location = New System.Drawing.Point(4, 175)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(944, 97)
        Me.UiGroupBox1.TabIndex = 8
        Me.UiGroupBox1.Text = "Articoli"
        Me.UiGroupBox1.VisualStyleManager = Me.VisualStyleManager1
        'Label26
        Me.Label26.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label26.ForeColor = System.Drawing.Color.Blue
        Me.Label26.Location = New System.Drawing.Point(8, 79)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(152, 15)
        Me.Label26.TabIndex = 3
        Me.Label26.Text = "MARCHIO NON DEL NEGOZIO"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'lblNonInStagione
        Me.lblNonInStagione.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblNonInStagione.BackColor = System.Drawing.Color.Orange
        Me.lblNonInStagione.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNonInStagione.ForeColor = System.Drawing.Color.Black
        Me.lblNonInStagione.Location = New System.Drawing.Point(166, 79)
        Me.lblNonInStagione.Name = "lblNonInStagione"
        Me.lblNonInStagione.Size = New System.Drawing.Size(246, 15)
        Me.lblNonInStagione.TabIndex = 2
        Me.lblNonInStagione.Text = "STAGIONE ARTICOLO ≠ STAGIONE DI SCARICO"
        Me.lblNonInStagione.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'gridArticoli
        Me.gridArticoli.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gridArticoli.AllowColumnDrag = False
        Me.gridArticoli.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gridArticoli.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridArticoli.AutomaticSort = False
        Me.gridArticoli.CellToolTip = Janus.Windows.GridEX.CellToolTip.None
        Me.gridArticoli.ColumnAutoResize = True
        GridArticoli_DesignTimeLayout.LayoutString = resources.GetString("gridArticoli_DesignTimeLayout.LayoutString")
        Me.gridArticoli.DesignTimeLayout = GridArticoli_DesignTimeLayout
        Me.gridArticoli.EmptyRows = True
        Me.gridArticoli.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.gridArticoli.GroupByBoxVisible = False
        Me.gridArticoli.HeaderFormatStyle.FontSize = 8.0!
        Me.gridArticoli.HideSelection = Janus.Windows.GridEX.HideSelection.WithoutInactiveMarker
        Me.gridArticoli.Location = New System.Drawing.Point(7, 17)
        Me.gridArticoli.Name = "gridArticoli"
        Me.gridArticoli.NewRowEnterKeyBehavior = Janus.Windows.GridEX.NewRowEnterKeyBehavior.AddRow
        Me.gridArticoli.NewRowPosition = Janus.Windows.GridEX.NewRowPosition.BottomRow
        Me.gridArticoli.RowHeaders = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gridArticoli.SelectedInactiveFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gridArticoli.SelectionMode = Janus.Windows.GridEX.SelectionMode.SingleSelection
        Me.gridArticoli.Size = New System.Drawing.Size(930, 57)
        Me.gridArticoli.TabIndex = 0
        Me.gridArticoli.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.ControlNavigation
        Me.gridArticoli.UpdateMode = Janus.Windows.GridEX.UpdateMode.CellUpdate
        Me.gridArticoli.UpdateOnLeave = False
        Me.gridArticoli.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        Me.gridArticoli.VisualStyleManager = Me.VisualStyleManager1
        'grTestata
        Me.grTestata.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grTestata.BackColor = System.Drawing.Color.Transparent
        Me.grTestata.Controls.Add(Me.lblTotale)
        Me.grTestata.Controls.Add(Me.edNrCapi)
        Me.grTestata.Controls.Add(Label23)
        Me.grTestata.Controls.Add(Me.edTotale)
        Me.grTestata.Location = New System.Drawing.Point(659, 299)
        Me.grTestata.Name = "grTestata"
        Me.grTestata.Size = New System.Drawing.Size(288, 35)
        Me.grTestata.TabIndex = 23
        Me.grTestata.VisualStyleManager = Me.VisualStyleManager1
        'lblTotale
        Me.lblTotale.AutoSize = True
        Me.lblTotale.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotale.Location = New System.Drawing.Point(123, 14)
        Me.lblTotale.Name = "lblTotale"
        Me.lblTotale.Size = New System.Drawing.Size(57, 13)
        Me.lblTotale.TabIndex = 54
        Me.lblTotale.Text = "Importo:"
        'edNrCapi
        Me.edNrCapi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edNrCapi.DecimalDigits = 0
        Me.edNrCapi.EditMode = Janus.Windows.GridEX.NumericEditMode.IsRealNumber
        Me.edNrCapi.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edNrCapi.FormatMask = Janus.Windows.GridEX.NumericEditFormatMask.Numeric
        Me.edNrCapi.FormatString = "0"
        Me.edNrCapi.Location = New System.Drawing.Point(40, 9)
        Me.edNrCapi.Name = "edNrCapi"
        Me.edNrCapi.ReadOnly = True
        Me.edNrCapi.Size = New System.Drawing.Size(77, 23)
        Me.edNrCapi.TabIndex = 52
        Me.edNrCapi.TabStop = False
        Me.edNrCapi.Text = "0"
        Me.edNrCapi.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edNrCapi.VisualStyleManager = Me.VisualStyleManager1
        'edTotale
        Me.edTotale.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edTotale.DecimalDigits = 2
        Me.edTotale.EditMode = Janus.Windows.GridEX.NumericEditMode.IsRealNumber
        Me.edTotale.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edTotale.FormatMask = Janus.Windows.GridEX.NumericEditFormatMask.RealNumeric
        Me.edTotale.FormatString = "0.00"
        Me.edTotale.Location = New System.Drawing.Point(180, 9)
        Me.edTotale.Name = "edTotale"
        Me.edTotale.ReadOnly = True
        Me.edTotale.Size = New System.Drawing.Size(99, 23)
        Me.edTotale.TabIndex = 50
        Me.edTotale.TabStop = False
        Me.edTotale.Text = "0,00"
        Me.edTotale.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edTotale.VisualStyleManager = Me.VisualStyleManager1
        'Label28
        Me.Label28.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Location = New System.Drawing.Point(8, 281)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(34, 13)
        Me.Label28.TabIndex = 50
        Me.Label28.Text = "Note:"
        'edNote
        Me.edNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edNote.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edNote.Location = New System.Drawing.Point(48, 277)
        Me.edNote.MaxLength = 50
        Me.edNote.Name = "edNote"
        Me.edNote.Size = New System.Drawing.Size(892, 21)
        Me.edNote.TabIndex = 46
        Me.edNote.VisualStyleManager = Me.VisualStyleManager1
        'dlgApriFileBarcode
        Me.dlgApriFileBarcode.DefaultExt = "txt"
        Me.dlgApriFileBarcode.RestoreDirectory = True
        Me.dlgApriFileBarcode.Title = "Seleziona l'elenco dei Barcode"
        'Esci
        Me.Esci.Key = "Esci"
        Me.Esci.Name = "Esci"
        Me.Esci.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.Esci.Text = "Esci - F4"
        'Conferma
        Me.Conferma.Key = "Conferma"
        Me.Conferma.Name = "Conferma"
        Me.Conferma.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.Conferma.Text = "Conferma - F10"
        'ScontoRiga
        Me.ScontoRiga.Enabled = Janus.Windows.UI.InheritableBoolean.[False]
        Me.ScontoRiga.Key = "ScontoRiga"
        Me.ScontoRiga.Name = "ScontoRiga"
        Me.ScontoRiga.Shortcut = System.Windows.Forms.Shortcut.F2
        Me.ScontoRiga.Text = "Sconto RIGA - F2"
        'ScontoRighe
        Me.ScontoRighe.Enabled = Janus.Windows.UI.InheritableBoolean.[False]
        Me.ScontoRighe.Key = "ScontoRighe"
        Me.ScontoRighe.Name = "ScontoRighe"
        Me.ScontoRighe.Shortcut = System.Windows.Forms.Shortcut.F3
        Me.ScontoRighe.Text = "Sconto RIGHE - F3"
        'CancellaRigaGrid
        Me.CancellaRigaGrid.Key = "CancellaRiga"
        Me.CancellaRigaGrid.Name = "CancellaRigaGrid"
        Me.CancellaRigaGrid.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.CancellaRigaGrid.Text = "CANCELLA - F5"
        'Importo
        Me.Importo.Key = "Importo"
        Me.Importo.Name = "Importo"
        Me.Importo.Shortcut = System.Windows.Forms.Shortcut.F7
        Me.Importo.Text = "PREZZO - F7"
        'comSelezionaCodice
        Me.comSelezionaCodice.Key = "comSelezionaCodice"
        Me.comSelezionaCodice.Name = "comSelezionaCodice"
        Me.comSelezionaCodice.Shortcut = System.Windows.Forms.Shortcut.F8
        Me.comSelezionaCodice.Text = "TG/CL - F8"
        'CambiaStagione
        Me.CambiaStagione.Key = "CambiaStagione"
        Me.CambiaStagione.Name = "CambiaStagione"
        Me.CambiaStagione.Shortcut = System.Windows.Forms.Shortcut.F9
        Me.CambiaStagione.Text = "Stagione - F9"
        'ImportaLista
        Me.ImportaLista.Key = "ImportaLista"
        Me.ImportaLista.Name = "ImportaLista"
        Me.ImportaLista.Shortcut = System.Windows.Forms.Shortcut.F11
        Me.ImportaLista.Text = "<= Da File - F11"
        'ScontoRiga1
        Me.ScontoRiga1.Key = "ScontoRiga"
        Me.ScontoRiga1.Name = "ScontoRiga1"
        'ScontoRighe1
        Me.ScontoRighe1.Key = "ScontoRighe"
        Me.ScontoRighe1.Name = "ScontoRighe1"
        'Separator2
        Me.Separator2.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator2.Key = "Separator"
        Me.Separator2.Name = "Separator2"
        'CancellaRiga1
        Me.CancellaRiga1.Key = "CancellaRiga"
        Me.CancellaRiga1.Name = "CancellaRiga1"
        'Separator3
        Me.Separator3.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator3.Key = "Separator"
        Me.Separator3.Name = "Separator3"
        'Importo1
        Me.Importo1.Key = "Importo"
        Me.Importo1.Name = "Importo1"
        'Separator4
        Me.Separator4.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator4.Key = "Separator"
        Me.Separator4.Name = "Separator4"
        'comSelezionaCodice1
        Me.comSelezionaCodice1.Key = "comSelezionaCodice"
        Me.comSelezionaCodice1.Name = "comSelezionaCodice1"
        'Separator5
        Me.Separator5.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator5.Key = "Separator"
        Me.Separator5.Name = "Separator5"
        'CambiaStagione1
        Me.CambiaStagione1.Key = "CambiaStagione"
        Me.CambiaStagione1.Name = "CambiaStagione1"
        'Separator6
        Me.Separator6.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator6.Key = "Separator"
        Me.Separator6.Name = "Separator6"
        'ImportaLista1
        Me.ImportaLista1.Key = "ImportaLista"
        Me.ImportaLista1.Name = "ImportaLista1"
        'btnEsci
        Me.btnEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsci.Image = My.Resources.Resources.button_cancel_24
        Me.btnEsci.Location = New System.Drawing.Point(854, 338)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(95, 30)
        Me.btnEsci.TabIndex = 7
        Me.btnEsci.Text = "Esci - F4"
        Me.btnEsci.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        Me.btnEsci.VisualStyleManager = Me.VisualStyleManager1
        'btnConferma
        Me.btnConferma.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConferma.Image = My.Resources.Resources.bottone_ok_24
        Me.btnConferma.Location = New System.Drawing.Point(659, 338)
        Me.btnConferma.Name = "btnConferma"
        Me.btnConferma.Size = New System.Drawing.Size(95, 30)
        Me.btnConferma.TabIndex = 6
        Me.btnConferma.Text = "Salva - F10"
        Me.btnConferma.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        Me.btnConferma.VisualStyleManager = Me.VisualStyleManager1
        'cmdReso
        Me.cmdReso.Key = "cmdReso"
        Me.cmdReso.Name = "cmdReso"
        Me.cmdReso.Shortcut = System.Windows.Forms.Shortcut.ShiftF12
        Me.cmdReso.Text = "Resi - Sh+F12"
        'cmdReso1
        Me.cmdReso1.Key = "cmdReso"
        Me.cmdReso1.Name = "cmdReso1"
        'DatiClienteDaAna
        Me.DatiClienteDaAna.Key = "DatiClienteDaAna"
        Me.DatiClienteDaAna.Name = "DatiClienteDaAna"
        Me.DatiClienteDaAna.Text = "Anagrafica Cliente"
        'DatiClienteMan
        Me.DatiClienteMan.Key = "DatiClienteMan"
        Me.DatiClienteMan.Name = "DatiClienteMan"
        Me.DatiClienteMan.Text = "Inser. Man. Dati Clienti"
        'cmdDatiCliente
        Me.cmdDatiCliente.CommandManager = Me.cmdViewManager
        Me.cmdDatiCliente.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.DatiClienteDaAna1, Me.Separator8, Me.DatiClienteMan1})
        Me.cmdDatiCliente.FullRow = True
        Me.cmdDatiCliente.Key = "cmdDatiCliente"
        Me.cmdDatiCliente.Location = New System.Drawing.Point(0, 28)
        Me.cmdDatiCliente.Name = "cmdDatiCliente"
        Me.cmdDatiCliente.RowIndex = 1
        Me.cmdDatiCliente.ShowAddRemoveButton = Janus.Windows.UI.InheritableBoolean.[False]
        Me.cmdDatiCliente.ShowCustomizeButton = Janus.Windows.UI.InheritableBoolean.[False]
        Me.cmdDatiCliente.Size = New System.Drawing.Size(961, 28)
        Me.cmdDatiCliente.Text = "cmdDatiCliente"
        Me.cmdDatiCliente.View = Janus.Windows.UI.CommandBars.View.Office2003
        Me.cmdDatiCliente.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        'DatiClienteDaAna1
        Me.DatiClienteDaAna1.Key = "DatiClienteDaAna"
        Me.DatiClienteDaAna1.Name = "DatiClienteDaAna1"
        'Separator8
        Me.Separator8.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator8.Key = "Separator"
        Me.Separator8.Name = "Separator8"
        'DatiClienteMan1
        Me.DatiClienteMan1.Key = "DatiClienteMan"
        Me.DatiClienteMan1.Name = "DatiClienteMan1"
        'EsportaElenco
        Me.EsportaElenco.Key = "EsportaElenco"
        Me.EsportaElenco.Name = "EsportaElenco"
        Me.EsportaElenco.Shortcut = System.Windows.Forms.Shortcut.ShiftF11
        Me.EsportaElenco.Text = "=> A File - Sh+F11"
        'dlgSalvaFileBarcode
        Me.dlgSalvaFileBarcode.DefaultExt = "txt"
        Me.dlgSalvaFileBarcode.FileName = "EsportBarcode"
        Me.dlgSalvaFileBarcode.Filter = "File TXT|*.txt"
        'EsportaElenco1
        Me.EsportaElenco1.Key = "EsportaElenco"
        Me.EsportaElenco1.Name = "EsportaElenco1"
        'Separator1
        Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator1.Key = "Separator"
        Me.Separator1.Name = "Separator1"
        'cmdCercaPerCategoria
        Me.cmdCercaPerCategoria.Key = "cmdCercaPerCategoria"
        Me.cmdCercaPerCategoria.Name = "cmdCercaPerCategoria"
        Me.cmdCercaPerCategoria.Shortcut = System.Windows.Forms.Shortcut.F12
        Me.cmdCercaPerCategoria.Text = "Categoria - F12"
        'cmdCercaPerCategoria1
        Me.cmdCercaPerCategoria1.Key = "cmdCercaPerCategoria"
        Me.cmdCercaPerCategoria1.Name = "cmdCercaPerCategoria1"
        'CommandPerDimensionamento
        Me.CommandPerDimensionamento.Key = "CommandPerDimensionamento"
        Me.CommandPerDimensionamento.Name = "CommandPerDimensionamento"
        Me.CommandPerDimensionamento.Size = New System.Drawing.Size(0, 50)
        Me.CommandPerDimensionamento.Text = " "
        'CommandPerDimensionamento1
        Me.CommandPerDimensionamento1.Key = "CommandPerDimensionamento"
        Me.CommandPerDimensionamento1.Name = "CommandPerDimensionamento1"
        'btnConfermaConMail
        Me.btnConfermaConMail.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConfermaConMail.Image = My.Resources.Resources.mail_24
        Me.btnConfermaConMail.Location = New System.Drawing.Point(756, 338)
        Me.btnConfermaConMail.Name = "btnConfermaConMail"
        Me.btnConfermaConMail.Size = New System.Drawing.Size(95, 30)
        Me.btnConfermaConMail.TabIndex = 51
        Me.btnConfermaConMail.Text = "Salva e Invia mail"
        Me.btnConfermaConMail.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        Me.btnConfermaConMail.VisualStyleManager = Me.VisualStyleManager1
        'viewTrasferimenti
        Me.Name = "viewTrasferimenti"
        Me.Size = New System.Drawing.Size(961, 460)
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
        CType(Me.gbDestinazione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDestinazione.ResumeLayout(False)
        Me.gbDestinazione.PerformLayout()
        CType(Me.cmbNegozioDestinazione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbDestinatario, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDestinatario.ResumeLayout(False)
        Me.gbDestinatario.PerformLayout()
        CType(Me.gbMittente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbMittente.ResumeLayout(False)
        Me.gbMittente.PerformLayout()
        CType(Me.gbGenerale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbGenerale.ResumeLayout(False)
        Me.gbGenerale.PerformLayout()
        CType(Me.gDatiTrasferimento, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gDatiTrasferimento.ResumeLayout(False)
        Me.gDatiTrasferimento.PerformLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        CType(Me.gridArticoli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grTestata, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grTestata.ResumeLayout(False)
        Me.grTestata.PerformLayout()
        CType(Me.cmdDatiCliente, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
