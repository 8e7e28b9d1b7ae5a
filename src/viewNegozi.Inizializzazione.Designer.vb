Partial Class viewNegozi
  Inherits DorvoRio.viewBase

  'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
  'Può essere modificata in Progettazione Windows Form.  
  'Non modificarla nell'editor del codice.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Dim cmbIDCliente_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
    Dim cmbIDNegozio_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
    Dim grdMarchi_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
    Dim grdOperatori_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
    Dim grdStagioni_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
    Dim cmbIva_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
    Dim cmbIdNegozioInSostituzione_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
    Dim IDNegozioLabel As System.Windows.Forms.Label
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(viewNegozi))
    cmbIDNegozio_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout()
    grdMarchi_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout()
    grdOperatori_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout()
    grdStagioni_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout()
    cmbIva_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout()
    cmbIdNegozioInSostituzione_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout()
    Me.chkExportWeb = New Janus.Windows.EditControls.UICheckBox()
    Me.chkSyncCS = New Janus.Windows.EditControls.UICheckBox()
    Me.edReferente = New Janus.Windows.GridEX.EditControls.EditBox()
    Me.lblReferente = New System.Windows.Forms.Label()
    Me.edMail = New Janus.Windows.GridEX.EditControls.EditBox()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.edFax = New Janus.Windows.GridEX.EditControls.EditBox()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.edTelefono = New Janus.Windows.GridEX.EditControls.EditBox()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.cmbIDCliente = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
    Me.edCodice = New Janus.Windows.GridEX.EditControls.EditBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.edPaese = New Janus.Windows.GridEX.EditControls.EditBox()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.edProvincia = New Janus.Windows.GridEX.EditControls.EditBox()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.edCAP = New Janus.Windows.GridEX.EditControls.EditBox()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.edCitta = New Janus.Windows.GridEX.EditControls.EditBox()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.edIndirizzo = New Janus.Windows.GridEX.EditControls.EditBox()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.edDescrizione = New Janus.Windows.GridEX.EditControls.EditBox()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.gSelezione = New Janus.Windows.EditControls.UIGroupBox()
    Me.cmbIDNegozio = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
    Me.btnSalva = New Janus.Windows.EditControls.UIButton()
    Me.btnEsci = New Janus.Windows.EditControls.UIButton()
    Me.Esci2 = New Janus.Windows.UI.CommandBars.UICommand("Esci")
    Me.Conferma2 = New Janus.Windows.UI.CommandBars.UICommand("Conferma")
    Me.Nuovo = New Janus.Windows.UI.CommandBars.UICommand("NuovoNegozio")
    Me.Nuovo1 = New Janus.Windows.UI.CommandBars.UICommand("NuovoNegozio")
    Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
    Me.grdMarchi = New Janus.Windows.GridEX.GridEX()
    Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox()
    Me.grdOperatori = New Janus.Windows.GridEX.GridEX()
    Me.Cancella = New Janus.Windows.UI.CommandBars.UICommand("CancellaNegozio")
    Me.NuovoOperatore = New Janus.Windows.UI.CommandBars.UICommand("NuovoOperatore")
    Me.CancellaOperatore = New Janus.Windows.UI.CommandBars.UICommand("CancellaOperatore")
    Me.CancellaNegozio1 = New Janus.Windows.UI.CommandBars.UICommand("CancellaNegozio")
    Me.Separator2 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
    Me.NuovoOperatore1 = New Janus.Windows.UI.CommandBars.UICommand("NuovoOperatore")
    Me.ModificaOperatore = New Janus.Windows.UI.CommandBars.UICommand("ModificaOperatore")
    Me.gbStagioni = New Janus.Windows.EditControls.UIGroupBox()
    Me.TimeLine1 = New Janus.Windows.TimeLine.TimeLine()
    Me.grdStagioni = New Janus.Windows.GridEX.GridEX()
    Me.NuovaStagione = New Janus.Windows.UI.CommandBars.UICommand("NuovaStagione")
    Me.Separator5 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
    Me.NuovaStagione1 = New Janus.Windows.UI.CommandBars.UICommand("NuovaStagione")
    Me.ModificaStagione = New Janus.Windows.UI.CommandBars.UICommand("ModificaStagione")
    Me.ModificaStagione1 = New Janus.Windows.UI.CommandBars.UICommand("ModificaStagione")
    Me.CancellaStagione = New Janus.Windows.UI.CommandBars.UICommand("CancellaStagione")
    Me.CancellaStagione1 = New Janus.Windows.UI.CommandBars.UICommand("CancellaStagione")
    Me.ModificaOperatore1 = New Janus.Windows.UI.CommandBars.UICommand("ModificaOperatore")
    Me.CancellaOperatore1 = New Janus.Windows.UI.CommandBars.UICommand("CancellaOperatore")
    Me.cmdGruppiWeb = New Janus.Windows.UI.CommandBars.UICommand("cmdGruppiWeb")
    Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
    Me.cmdGruppiWeb1 = New Janus.Windows.UI.CommandBars.UICommand("cmdGruppiWeb")
    Me.DisabilitaNegozio = New Janus.Windows.UI.CommandBars.UICommand("DisabilitaNegozio")
    Me.DisabilitaNegozio1 = New Janus.Windows.UI.CommandBars.UICommand("DisabilitaNegozio")
    Me.uiNegozio = New Janus.Windows.UI.Tab.UITab()
    Me.uiDatiNegozi = New Janus.Windows.UI.Tab.UITabPage()
    Me.chkDisabilitato = New Janus.Windows.EditControls.UICheckBox()
    Me.UiGroupBox3 = New Janus.Windows.EditControls.UIGroupBox()
    Me.uiContatti = New Janus.Windows.UI.Tab.UITabPage()
    Me.uiSync = New Janus.Windows.UI.Tab.UITabPage()
    Me.gbSyncDradetix = New Janus.Windows.EditControls.UIGroupBox()
    Me.btnResetSellout = New Janus.Windows.EditControls.UIButton()
    Me.btnStartUP = New Janus.Windows.EditControls.UIButton()
    Me.dtaStartUP = New Janus.Windows.GridEX.EditControls.EditBox()
    Me.Label13 = New System.Windows.Forms.Label()
    Me.btnSyncDradetix = New Janus.Windows.EditControls.UIButton()
    Me.btnSyncFCDradetix = New Janus.Windows.EditControls.UIButton()
    Me.dtaSyncDradetix = New Janus.Windows.GridEX.EditControls.EditBox()
    Me.lblSynvDradetix = New System.Windows.Forms.Label()
    Me.dtaSyncFCDradetix = New Janus.Windows.GridEX.EditControls.EditBox()
    Me.lblSyncFCDradetix = New System.Windows.Forms.Label()
    Me.btnInvioSync = New Janus.Windows.EditControls.UIButton()
    Me.btnRicezioneSync = New Janus.Windows.EditControls.UIButton()
    Me.dtaInvioSync = New Janus.Windows.GridEX.EditControls.EditBox()
    Me.lblSyncIN = New System.Windows.Forms.Label()
    Me.dtaRicezioneSync = New Janus.Windows.GridEX.EditControls.EditBox()
    Me.lblSyncOUT = New System.Windows.Forms.Label()
    Me.UiTabPage1 = New Janus.Windows.UI.Tab.UITabPage()
    Me.gbPagamenti = New Janus.Windows.EditControls.UIGroupBox()
    Me.Label18 = New System.Windows.Forms.Label()
    Me.cmbIva = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
    Me.IvaDataSet = New DorvoRio.IvaDataSet()
    Me.UiGroupBox4 = New Janus.Windows.EditControls.UIGroupBox()
    Me.cmdCancellaSostituzione = New Janus.Windows.EditControls.UIButton()
    Me.txtSostituitoIl = New Janus.Windows.GridEX.EditControls.EditBox()
    Me.Label12 = New System.Windows.Forms.Label()
    Me.Label11 = New System.Windows.Forms.Label()
    Me.cmbIdNegozioInSostituzione = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
    Me.TblIvaTableAdapter = New DorvoRio.IvaDataSetTableAdapters.tblIvaTableAdapter()
    IDNegozioLabel = New System.Windows.Forms.Label()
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
    CType(Me.cmbIDCliente, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.gSelezione, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.gSelezione.SuspendLayout()
    CType(Me.cmbIDNegozio, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.UiGroupBox1.SuspendLayout()
    CType(Me.grdMarchi, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.UiGroupBox2.SuspendLayout()
    CType(Me.grdOperatori, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.gbStagioni, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.gbStagioni.SuspendLayout()
    CType(Me.TimeLine1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.grdStagioni, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.uiNegozio, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.uiNegozio.SuspendLayout()
    Me.uiDatiNegozi.SuspendLayout()
    CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.UiGroupBox3.SuspendLayout()
    Me.uiContatti.SuspendLayout()
    Me.uiSync.SuspendLayout()
    CType(Me.gbSyncDradetix, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.gbSyncDradetix.SuspendLayout()
    Me.UiTabPage1.SuspendLayout()
    CType(Me.gbPagamenti, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.gbPagamenti.SuspendLayout()
    CType(Me.cmbIva, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.IvaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.UiGroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.UiGroupBox4.SuspendLayout()
    CType(Me.cmbIdNegozioInSostituzione, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'cmdViewManager
    '
    Me.cmdViewManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.Esci2, Me.Conferma2, Me.Nuovo, Me.DisabilitaNegozio, Me.Cancella, Me.NuovoOperatore, Me.ModificaOperatore, Me.CancellaOperatore, Me.NuovaStagione, Me.ModificaStagione, Me.CancellaStagione, Me.cmdGruppiWeb})
    '
    'UiPanelManager1
    '
    Me.UiPanelManager1.DefaultPanelSettings.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.Never
    Me.UiPanelManager1.DefaultPanelSettings.AutoHideButtonVisible = False
    Me.UiPanelManager1.DefaultPanelSettings.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.HidePanel
    Me.UiPanelManager1.DefaultPanelSettings.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.VisualStudio2008
    Me.UiPanelManager1.DefaultPanelSettings.CloseButtonVisible = False
    Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.Window3D
    Me.uiPanelProva.Id = New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87")
    Me.UiPanelManager1.Panels.Add(Me.uiPanelProva)
    Me.UiPanelManager1.BeginPanelInfo()
    Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(778, 503), True)
    Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
    Me.UiPanelManager1.EndPanelInfo()
    '
    'TopRebar1
    '
    Me.TopRebar1.Size = New System.Drawing.Size(784, 58)
    '
    'LeftRebar1
    '
    Me.LeftRebar1.Size = New System.Drawing.Size(0, 567)
    '
    'BottomRebar1
    '
    Me.BottomRebar1.Location = New System.Drawing.Point(0, 567)
    Me.BottomRebar1.Size = New System.Drawing.Size(784, 0)
    '
    'RightRebar1
    '
    Me.RightRebar1.Location = New System.Drawing.Point(784, 0)
    Me.RightRebar1.Size = New System.Drawing.Size(0, 567)
    '
    'cmdViewMain
    '
    Me.cmdViewMain.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.Nuovo1, Me.CancellaNegozio1, Me.DisabilitaNegozio1, Me.Separator2, Me.NuovoOperatore1, Me.ModificaOperatore1, Me.CancellaOperatore1, Me.Separator5, Me.NuovaStagione1, Me.ModificaStagione1, Me.CancellaStagione1, Me.Separator1, Me.cmdGruppiWeb1})
    Me.cmdViewMain.Size = New System.Drawing.Size(784, 58)
    Me.cmdViewMain.Wrappable = Janus.Windows.UI.InheritableBoolean.[False]
    '
    'uiPanelProva
    '
    Me.uiPanelProva.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.Window3D
    Me.uiPanelProva.Location = New System.Drawing.Point(3, 61)
    Me.uiPanelProva.Size = New System.Drawing.Size(778, 503)
    Me.uiPanelProva.Text = "Anagrafica Negozi"
    '
    'uiPanelProvaContainer
    '
    Me.uiPanelProvaContainer.Controls.Add(Me.uiNegozio)
    Me.uiPanelProvaContainer.Controls.Add(Me.gbStagioni)
    Me.uiPanelProvaContainer.Controls.Add(Me.UiGroupBox2)
    Me.uiPanelProvaContainer.Controls.Add(Me.UiGroupBox1)
    Me.uiPanelProvaContainer.Controls.Add(Me.btnSalva)
    Me.uiPanelProvaContainer.Controls.Add(Me.btnEsci)
    Me.uiPanelProvaContainer.Controls.Add(Me.gSelezione)
    Me.uiPanelProvaContainer.Size = New System.Drawing.Size(776, 479)
    '
    'IDNegozioLabel
    '
    IDNegozioLabel.AutoSize = True
    IDNegozioLabel.BackColor = System.Drawing.Color.Transparent
    IDNegozioLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    IDNegozioLabel.Location = New System.Drawing.Point(9, 51)
    IDNegozioLabel.Name = "IDNegozioLabel"
    IDNegozioLabel.Size = New System.Drawing.Size(50, 13)
    IDNegozioLabel.TabIndex = 7
    IDNegozioLabel.Text = "Cliente:"
    '
    'chkExportWeb
    '
    Me.chkExportWeb.BackColor = System.Drawing.Color.Transparent
    Me.chkExportWeb.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.chkExportWeb.Location = New System.Drawing.Point(13, 130)
    Me.chkExportWeb.Name = "chkExportWeb"
    Me.chkExportWeb.Size = New System.Drawing.Size(131, 23)
    Me.chkExportWeb.TabIndex = 19
    Me.chkExportWeb.Text = "esporta per web"
    '
    'chkSyncCS
    '
    Me.chkSyncCS.BackColor = System.Drawing.Color.Transparent
    Me.chkSyncCS.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.chkSyncCS.Location = New System.Drawing.Point(13, 27)
    Me.chkSyncCS.Name = "chkSyncCS"
    Me.chkSyncCS.Size = New System.Drawing.Size(131, 23)
    Me.chkSyncCS.TabIndex = 1
    Me.chkSyncCS.Text = "abilita sincronizza dati"
    '
    'edReferente
    '
    Me.edReferente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.edReferente.BackColor = System.Drawing.Color.White
    Me.edReferente.Location = New System.Drawing.Point(69, 20)
    Me.edReferente.MaxLength = 50
    Me.edReferente.Name = "edReferente"
    Me.edReferente.Size = New System.Drawing.Size(348, 21)
    Me.edReferente.TabIndex = 4
    '
    'lblReferente
    '
    Me.lblReferente.AutoSize = True
    Me.lblReferente.BackColor = System.Drawing.Color.Transparent
    Me.lblReferente.Location = New System.Drawing.Point(11, 24)
    Me.lblReferente.Name = "lblReferente"
    Me.lblReferente.Size = New System.Drawing.Size(60, 13)
    Me.lblReferente.TabIndex = 18
    Me.lblReferente.Text = "Referente:"
    Me.lblReferente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'edMail
    '
    Me.edMail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.edMail.BackColor = System.Drawing.Color.White
    Me.edMail.Location = New System.Drawing.Point(69, 128)
    Me.edMail.MaxLength = 50
    Me.edMail.Name = "edMail"
    Me.edMail.Size = New System.Drawing.Size(348, 21)
    Me.edMail.TabIndex = 12
    '
    'Label8
    '
    Me.Label8.AutoSize = True
    Me.Label8.BackColor = System.Drawing.Color.Transparent
    Me.Label8.Location = New System.Drawing.Point(11, 132)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(29, 13)
    Me.Label8.TabIndex = 15
    Me.Label8.Text = "Mail:"
    Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'edFax
    '
    Me.edFax.BackColor = System.Drawing.Color.White
    Me.edFax.Location = New System.Drawing.Point(69, 92)
    Me.edFax.MaxLength = 20
    Me.edFax.Name = "edFax"
    Me.edFax.Size = New System.Drawing.Size(150, 21)
    Me.edFax.TabIndex = 11
    '
    'Label9
    '
    Me.Label9.AutoSize = True
    Me.Label9.BackColor = System.Drawing.Color.Transparent
    Me.Label9.Location = New System.Drawing.Point(11, 97)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(29, 13)
    Me.Label9.TabIndex = 14
    Me.Label9.Text = "Fax:"
    '
    'edTelefono
    '
    Me.edTelefono.BackColor = System.Drawing.Color.White
    Me.edTelefono.Location = New System.Drawing.Point(69, 56)
    Me.edTelefono.MaxLength = 20
    Me.edTelefono.Name = "edTelefono"
    Me.edTelefono.Size = New System.Drawing.Size(150, 21)
    Me.edTelefono.TabIndex = 10
    '
    'Label10
    '
    Me.Label10.AutoSize = True
    Me.Label10.BackColor = System.Drawing.Color.Transparent
    Me.Label10.Location = New System.Drawing.Point(11, 59)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(53, 13)
    Me.Label10.TabIndex = 11
    Me.Label10.Text = "Telefono:"
    Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'cmbIDCliente
    '
    Me.cmbIDCliente.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmbIDCliente.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
    Me.cmbIDCliente.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDown
    cmbIDCliente_DesignTimeLayout.LayoutString = resources.GetString("cmbIDCliente_DesignTimeLayout.LayoutString")
    Me.cmbIDCliente.DesignTimeLayout = cmbIDCliente_DesignTimeLayout
    Me.cmbIDCliente.DisplayMember = "RagioneSociale"
    Me.cmbIDCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmbIDCliente.Location = New System.Drawing.Point(64, 49)
    Me.cmbIDCliente.Name = "cmbIDCliente"
    Me.cmbIDCliente.SelectedIndex = -1
    Me.cmbIDCliente.SelectedItem = Nothing
    Me.cmbIDCliente.Size = New System.Drawing.Size(355, 20)
    Me.cmbIDCliente.TabIndex = 2
    Me.cmbIDCliente.ValueMember = "IDCliente"
    '
    'edCodice
    '
    Me.edCodice.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
    Me.edCodice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.edCodice.Location = New System.Drawing.Point(64, 19)
    Me.edCodice.MaxLength = 10
    Me.edCodice.Name = "edCodice"
    Me.edCodice.Size = New System.Drawing.Size(104, 20)
    Me.edCodice.TabIndex = 0
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.BackColor = System.Drawing.Color.Transparent
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.Location = New System.Drawing.Point(9, 23)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(50, 13)
    Me.Label1.TabIndex = 9
    Me.Label1.Text = "Codice:"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'edPaese
    '
    Me.edPaese.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.edPaese.BackColor = System.Drawing.Color.White
    Me.edPaese.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.edPaese.Location = New System.Drawing.Point(53, 139)
    Me.edPaese.MaxLength = 50
    Me.edPaese.Name = "edPaese"
    Me.edPaese.Size = New System.Drawing.Size(362, 21)
    Me.edPaese.TabIndex = 9
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.BackColor = System.Drawing.Color.Transparent
    Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label7.Location = New System.Drawing.Point(3, 143)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(40, 13)
    Me.Label7.TabIndex = 6
    Me.Label7.Text = "Paese:"
    Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'edProvincia
    '
    Me.edProvincia.BackColor = System.Drawing.Color.White
    Me.edProvincia.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.edProvincia.Location = New System.Drawing.Point(53, 165)
    Me.edProvincia.MaxLength = 20
    Me.edProvincia.Name = "edProvincia"
    Me.edProvincia.Size = New System.Drawing.Size(46, 21)
    Me.edProvincia.TabIndex = 8
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.BackColor = System.Drawing.Color.Transparent
    Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label6.Location = New System.Drawing.Point(3, 169)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(37, 13)
    Me.Label6.TabIndex = 5
    Me.Label6.Text = "Prov.:"
    '
    'edCAP
    '
    Me.edCAP.BackColor = System.Drawing.Color.White
    Me.edCAP.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.edCAP.Location = New System.Drawing.Point(53, 114)
    Me.edCAP.MaxLength = 20
    Me.edCAP.Name = "edCAP"
    Me.edCAP.Size = New System.Drawing.Size(46, 21)
    Me.edCAP.TabIndex = 7
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.BackColor = System.Drawing.Color.Transparent
    Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label5.Location = New System.Drawing.Point(3, 118)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(31, 13)
    Me.Label5.TabIndex = 4
    Me.Label5.Text = "CAP:"
    Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'edCitta
    '
    Me.edCitta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.edCitta.BackColor = System.Drawing.Color.White
    Me.edCitta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.edCitta.Location = New System.Drawing.Point(53, 76)
    Me.edCitta.MaxLength = 50
    Me.edCitta.Multiline = True
    Me.edCitta.Name = "edCitta"
    Me.edCitta.Size = New System.Drawing.Size(362, 32)
    Me.edCitta.TabIndex = 6
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.BackColor = System.Drawing.Color.Transparent
    Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label4.Location = New System.Drawing.Point(3, 79)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(34, 13)
    Me.Label4.TabIndex = 3
    Me.Label4.Text = "Città:"
    Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'edIndirizzo
    '
    Me.edIndirizzo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.edIndirizzo.BackColor = System.Drawing.Color.White
    Me.edIndirizzo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.edIndirizzo.Location = New System.Drawing.Point(53, 26)
    Me.edIndirizzo.MaxLength = 150
    Me.edIndirizzo.Multiline = True
    Me.edIndirizzo.Name = "edIndirizzo"
    Me.edIndirizzo.Size = New System.Drawing.Size(362, 45)
    Me.edIndirizzo.TabIndex = 5
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.BackColor = System.Drawing.Color.Transparent
    Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.Location = New System.Drawing.Point(3, 23)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(51, 13)
    Me.Label3.TabIndex = 2
    Me.Label3.Text = "Indirizzo:"
    Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'edDescrizione
    '
    Me.edDescrizione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.edDescrizione.BackColor = System.Drawing.Color.White
    Me.edDescrizione.Location = New System.Drawing.Point(64, 80)
    Me.edDescrizione.MaxLength = 150
    Me.edDescrizione.Multiline = True
    Me.edDescrizione.Name = "edDescrizione"
    Me.edDescrizione.Size = New System.Drawing.Size(355, 35)
    Me.edDescrizione.TabIndex = 3
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.BackColor = System.Drawing.Color.Transparent
    Me.Label2.Location = New System.Drawing.Point(9, 78)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(49, 13)
    Me.Label2.TabIndex = 0
    Me.Label2.Text = "Descriz.:"
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'gSelezione
    '
    Me.gSelezione.BackColor = System.Drawing.Color.Transparent
    Me.gSelezione.Controls.Add(Me.cmbIDNegozio)
    Me.gSelezione.Location = New System.Drawing.Point(11, 6)
    Me.gSelezione.Name = "gSelezione"
    Me.gSelezione.Size = New System.Drawing.Size(318, 57)
    Me.gSelezione.TabIndex = 0
    Me.gSelezione.Text = "Seleziona Negozio"
    '
    'cmbIDNegozio
    '
    Me.cmbIDNegozio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmbIDNegozio.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDown
    cmbIDNegozio_DesignTimeLayout.LayoutString = resources.GetString("cmbIDNegozio_DesignTimeLayout.LayoutString")
    Me.cmbIDNegozio.DesignTimeLayout = cmbIDNegozio_DesignTimeLayout
    Me.cmbIDNegozio.DisplayMember = "Descrizione"
    Me.cmbIDNegozio.Location = New System.Drawing.Point(8, 20)
    Me.cmbIDNegozio.Name = "cmbIDNegozio"
    Me.cmbIDNegozio.SelectedIndex = -1
    Me.cmbIDNegozio.SelectedItem = Nothing
    Me.cmbIDNegozio.Size = New System.Drawing.Size(301, 21)
    Me.cmbIDNegozio.TabIndex = 0
    Me.cmbIDNegozio.ValueMember = "Negozio"
    Me.cmbIDNegozio.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
    '
    'btnSalva
    '
    Me.btnSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnSalva.Image = Global.DorvoRio.My.Resources.Resources.bottone_ok_24
    Me.btnSalva.Location = New System.Drawing.Point(536, 449)
    Me.btnSalva.Name = "btnSalva"
    Me.btnSalva.Size = New System.Drawing.Size(102, 23)
    Me.btnSalva.TabIndex = 4
    Me.btnSalva.Text = "Conferma - F10"
    Me.btnSalva.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
    '
    'btnEsci
    '
    Me.btnEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnEsci.Image = Global.DorvoRio.My.Resources.Resources.button_cancel_24
    Me.btnEsci.Location = New System.Drawing.Point(644, 449)
    Me.btnEsci.Name = "btnEsci"
    Me.btnEsci.Size = New System.Drawing.Size(102, 23)
    Me.btnEsci.TabIndex = 5
    Me.btnEsci.Text = "Esci - F4"
    Me.btnEsci.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
    '
    'Esci2
    '
    Me.Esci2.Key = "Esci"
    Me.Esci2.Name = "Esci2"
    Me.Esci2.Shortcut = System.Windows.Forms.Shortcut.F4
    Me.Esci2.Text = "Esci - F4"
    '
    'Conferma2
    '
    Me.Conferma2.Key = "Conferma"
    Me.Conferma2.Name = "Conferma2"
    Me.Conferma2.Shortcut = System.Windows.Forms.Shortcut.F10
    Me.Conferma2.Text = "Conferma - F10"
    '
    'Nuovo
    '
    Me.Nuovo.Key = "NuovoNegozio"
    Me.Nuovo.Name = "Nuovo"
    Me.Nuovo.Shortcut = System.Windows.Forms.Shortcut.F1
    Me.Nuovo.Text = "Nuovo - F1 |"
    '
    'Nuovo1
    '
    Me.Nuovo1.Key = "NuovoNegozio"
    Me.Nuovo1.Name = "Nuovo1"
    Me.Nuovo1.Text = "Nuovo - F1"
    '
    'UiGroupBox1
    '
    Me.UiGroupBox1.BackColor = System.Drawing.Color.Transparent
    Me.UiGroupBox1.Controls.Add(Me.grdMarchi)
    Me.UiGroupBox1.Location = New System.Drawing.Point(11, 66)
    Me.UiGroupBox1.Name = "UiGroupBox1"
    Me.UiGroupBox1.Size = New System.Drawing.Size(318, 140)
    Me.UiGroupBox1.TabIndex = 2
    Me.UiGroupBox1.Text = "Marchi Associati"
    '
    'grdMarchi
    '
    Me.grdMarchi.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.True
    Me.grdMarchi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
    Me.grdMarchi.ColumnAutoResize = True
    grdMarchi_DesignTimeLayout.LayoutString = resources.GetString("grdMarchi_DesignTimeLayout.LayoutString")
    Me.grdMarchi.DesignTimeLayout = grdMarchi_DesignTimeLayout
    Me.grdMarchi.EmptyRows = True
    Me.grdMarchi.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.grdMarchi.GroupByBoxVisible = False
    Me.grdMarchi.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
    Me.grdMarchi.Location = New System.Drawing.Point(8, 19)
    Me.grdMarchi.Name = "grdMarchi"
    Me.grdMarchi.Size = New System.Drawing.Size(301, 113)
    Me.grdMarchi.TabIndex = 0
    Me.grdMarchi.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
    '
    'UiGroupBox2
    '
    Me.UiGroupBox2.BackColor = System.Drawing.Color.Transparent
    Me.UiGroupBox2.Controls.Add(Me.grdOperatori)
    Me.UiGroupBox2.Location = New System.Drawing.Point(10, 210)
    Me.UiGroupBox2.Name = "UiGroupBox2"
    Me.UiGroupBox2.Size = New System.Drawing.Size(318, 137)
    Me.UiGroupBox2.TabIndex = 3
    Me.UiGroupBox2.Text = "Operatori Associati"
    '
    'grdOperatori
    '
    Me.grdOperatori.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.True
    Me.grdOperatori.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
    Me.grdOperatori.ColumnAutoResize = True
    grdOperatori_DesignTimeLayout.LayoutString = resources.GetString("grdOperatori_DesignTimeLayout.LayoutString")
    Me.grdOperatori.DesignTimeLayout = grdOperatori_DesignTimeLayout
    Me.grdOperatori.EmptyRows = True
    Me.grdOperatori.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.grdOperatori.GroupByBoxVisible = False
    Me.grdOperatori.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
    Me.grdOperatori.Location = New System.Drawing.Point(8, 17)
    Me.grdOperatori.Name = "grdOperatori"
    Me.grdOperatori.Size = New System.Drawing.Size(302, 112)
    Me.grdOperatori.TabIndex = 0
    Me.grdOperatori.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
    '
    'Cancella
    '
    Me.Cancella.Key = "CancellaNegozio"
    Me.Cancella.Name = "Cancella"
    Me.Cancella.Shortcut = System.Windows.Forms.Shortcut.F2
    Me.Cancella.Text = "Cancella - F2"
    '
    'NuovoOperatore
    '
    Me.NuovoOperatore.Key = "NuovoOperatore"
    Me.NuovoOperatore.Name = "NuovoOperatore"
    Me.NuovoOperatore.Shortcut = System.Windows.Forms.Shortcut.F5
    Me.NuovoOperatore.Text = "Nuovo Op. - F5 |"
    '
    'CancellaOperatore
    '
    Me.CancellaOperatore.Key = "CancellaOperatore"
    Me.CancellaOperatore.Name = "CancellaOperatore"
    Me.CancellaOperatore.Shortcut = System.Windows.Forms.Shortcut.F7
    Me.CancellaOperatore.Text = "Cancella Op. - F7"
    '
    'CancellaNegozio1
    '
    Me.CancellaNegozio1.Key = "CancellaNegozio"
    Me.CancellaNegozio1.Name = "CancellaNegozio1"
    Me.CancellaNegozio1.Text = "Cancella - F2"
    '
    'Separator2
    '
    Me.Separator2.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
    Me.Separator2.Key = "Separator"
    Me.Separator2.Name = "Separator2"
    '
    'NuovoOperatore1
    '
    Me.NuovoOperatore1.Key = "NuovoOperatore"
    Me.NuovoOperatore1.Name = "NuovoOperatore1"
    Me.NuovoOperatore1.Text = "Nuovo Op. - F5"
    '
    'ModificaOperatore
    '
    Me.ModificaOperatore.Key = "ModificaOperatore"
    Me.ModificaOperatore.Name = "ModificaOperatore"
    Me.ModificaOperatore.Shortcut = System.Windows.Forms.Shortcut.F6
    Me.ModificaOperatore.Text = "Modifica Op. - F6 |"
    '
    'gbStagioni
    '
    Me.gbStagioni.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.gbStagioni.BackColor = System.Drawing.Color.Transparent
    Me.gbStagioni.Controls.Add(Me.TimeLine1)
    Me.gbStagioni.Controls.Add(Me.grdStagioni)
    Me.gbStagioni.Location = New System.Drawing.Point(10, 350)
    Me.gbStagioni.Name = "gbStagioni"
    Me.gbStagioni.Size = New System.Drawing.Size(757, 89)
    Me.gbStagioni.TabIndex = 6
    Me.gbStagioni.Text = "Stagioni del Negozio"
    '
    'TimeLine1
    '
    Me.TimeLine1.AllowEdit = False
    Me.TimeLine1.AllowExpandRowHeader = False
    Me.TimeLine1.AllowItemDrag = Janus.Windows.TimeLine.AllowItemDrag.SameGroup
    Me.TimeLine1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.TimeLine1.BorderStyle = Janus.Windows.TimeLine.BorderStyle.FixedSingle
    Me.TimeLine1.BottomTier.CustomFormat = "dd"
    Me.TimeLine1.BottomTier.Interval = Janus.Windows.TimeLine.TimeLineInterval.Day
    Me.TimeLine1.DropDownCalendar.Name = ""
    Me.TimeLine1.FirstDate = New Date(2009, 4, 7, 0, 0, 0, 0)
    Me.TimeLine1.GroupIndent = 60
    Me.TimeLine1.ItemSizeMode = Janus.Windows.TimeLine.ItemSizeMode.CascadeSingleLine
    Me.TimeLine1.Location = New System.Drawing.Point(333, 18)
    Me.TimeLine1.MiddleTier.CustomFormat = "MMMM/yy"
    Me.TimeLine1.MiddleTier.Interval = Janus.Windows.TimeLine.TimeLineInterval.Month
    Me.TimeLine1.MinItemWidth = 60
    Me.TimeLine1.Name = "TimeLine1"
    Me.TimeLine1.RowHeaderWidth = 60
    Me.TimeLine1.RowHeight = 60
    Me.TimeLine1.Size = New System.Drawing.Size(412, 63)
    Me.TimeLine1.TabIndex = 7
    Me.TimeLine1.Text = "TimeLine1"
    Me.TimeLine1.ToolTipDelay = 10000
    Me.TimeLine1.TooltipFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.TimeLine1.VisualStyle = Janus.Windows.TimeLine.VisualStyle.Office2007
    '
    'grdStagioni
    '
    Me.grdStagioni.AllowColumnDrag = False
    Me.grdStagioni.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.True
    Me.grdStagioni.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.grdStagioni.AutomaticSort = False
    Me.grdStagioni.ColumnAutoResize = True
    grdStagioni_DesignTimeLayout.LayoutString = resources.GetString("grdStagioni_DesignTimeLayout.LayoutString")
    Me.grdStagioni.DesignTimeLayout = grdStagioni_DesignTimeLayout
    Me.grdStagioni.EmptyRows = True
    Me.grdStagioni.Font = New System.Drawing.Font("Tahoma", 8.25!)
    Me.grdStagioni.GroupByBoxVisible = False
    Me.grdStagioni.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
    Me.grdStagioni.Location = New System.Drawing.Point(10, 17)
    Me.grdStagioni.Name = "grdStagioni"
    Me.grdStagioni.Size = New System.Drawing.Size(301, 64)
    Me.grdStagioni.TabIndex = 0
    Me.grdStagioni.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
    '
    'NuovaStagione
    '
    Me.NuovaStagione.Key = "NuovaStagione"
    Me.NuovaStagione.Name = "NuovaStagione"
    Me.NuovaStagione.Shortcut = System.Windows.Forms.Shortcut.F8
    Me.NuovaStagione.Text = "Nuova St. - F8 |"
    '
    'Separator5
    '
    Me.Separator5.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
    Me.Separator5.Key = "Separator"
    Me.Separator5.Name = "Separator5"
    '
    'NuovaStagione1
    '
    Me.NuovaStagione1.Key = "NuovaStagione"
    Me.NuovaStagione1.Name = "NuovaStagione1"
    Me.NuovaStagione1.Text = "Nuova St. - F8"
    '
    'ModificaStagione
    '
    Me.ModificaStagione.Key = "ModificaStagione"
    Me.ModificaStagione.Name = "ModificaStagione"
    Me.ModificaStagione.Shortcut = System.Windows.Forms.Shortcut.F9
    Me.ModificaStagione.Text = "Modifica St. - F9 |"
    '
    'ModificaStagione1
    '
    Me.ModificaStagione1.Key = "ModificaStagione"
    Me.ModificaStagione1.Name = "ModificaStagione1"
    Me.ModificaStagione1.Text = "Modifica St. - F9"
    '
    'CancellaStagione
    '
    Me.CancellaStagione.Key = "CancellaStagione"
    Me.CancellaStagione.Name = "CancellaStagione"
    Me.CancellaStagione.Shortcut = System.Windows.Forms.Shortcut.F12
    Me.CancellaStagione.Text = "Cancella St.- F12"
    '
    'CancellaStagione1
    '
    Me.CancellaStagione1.Key = "CancellaStagione"
    Me.CancellaStagione1.Name = "CancellaStagione1"
    '
    'ModificaOperatore1
    '
    Me.ModificaOperatore1.Key = "ModificaOperatore"
    Me.ModificaOperatore1.Name = "ModificaOperatore1"
    Me.ModificaOperatore1.Text = "Modifica Op. - F6"
    '
    'CancellaOperatore1
    '
    Me.CancellaOperatore1.Key = "CancellaOperatore"
    Me.CancellaOperatore1.Name = "CancellaOperatore1"
    '
    'cmdGruppiWeb
    '
    Me.cmdGruppiWeb.Key = "cmdGruppiWeb"
    Me.cmdGruppiWeb.Name = "cmdGruppiWeb"
    Me.cmdGruppiWeb.Text = "Gruppi Web"
    '
    'Separator1
    '
    Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
    Me.Separator1.Key = "Separator"
    Me.Separator1.Name = "Separator1"
    '
    'cmdGruppiWeb1
    '
    Me.cmdGruppiWeb1.Key = "cmdGruppiWeb"
    Me.cmdGruppiWeb1.Name = "cmdGruppiWeb1"
    '
    'DisabilitaNegozio
    '
    Me.DisabilitaNegozio.Key = "DisabilitaNegozio"
    Me.DisabilitaNegozio.Name = "DisabilitaNegozio"
    Me.DisabilitaNegozio.Shortcut = System.Windows.Forms.Shortcut.F3
    Me.DisabilitaNegozio.Text = "Disabilita - F3"
    '
    'DisabilitaNegozio1
    '
    Me.DisabilitaNegozio1.Key = "DisabilitaNegozio"
    Me.DisabilitaNegozio1.Name = "DisabilitaNegozio1"
    '
    'uiNegozio
    '
    Me.uiNegozio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.uiNegozio.BackColor = System.Drawing.Color.Transparent
    Me.uiNegozio.Location = New System.Drawing.Point(335, 6)
    Me.uiNegozio.Name = "uiNegozio"
    Me.uiNegozio.Size = New System.Drawing.Size(432, 341)
    Me.uiNegozio.TabIndex = 20
    Me.uiNegozio.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.uiDatiNegozi, Me.uiContatti, Me.uiSync, Me.UiTabPage1})
    Me.uiNegozio.VisualStyle = Janus.Windows.UI.Tab.TabVisualStyle.Office2007
    '
    'uiDatiNegozi
    '
    Me.uiDatiNegozi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.uiDatiNegozi.Controls.Add(Me.chkDisabilitato)
    Me.uiDatiNegozi.Controls.Add(Me.UiGroupBox3)
    Me.uiDatiNegozi.Controls.Add(Me.edCodice)
    Me.uiDatiNegozi.Controls.Add(Me.cmbIDCliente)
    Me.uiDatiNegozi.Controls.Add(Me.Label2)
    Me.uiDatiNegozi.Controls.Add(Me.edDescrizione)
    Me.uiDatiNegozi.Controls.Add(Me.Label1)
    Me.uiDatiNegozi.Controls.Add(IDNegozioLabel)
    Me.uiDatiNegozi.Location = New System.Drawing.Point(1, 21)
    Me.uiDatiNegozi.Name = "uiDatiNegozi"
    Me.uiDatiNegozi.Size = New System.Drawing.Size(430, 319)
    Me.uiDatiNegozi.TabStop = True
    Me.uiDatiNegozi.Text = "Dati Negozio"
    '
    'chkDisabilitato
    '
    Me.chkDisabilitato.BackColor = System.Drawing.Color.Transparent
    Me.chkDisabilitato.Enabled = False
    Me.chkDisabilitato.Location = New System.Drawing.Point(186, 17)
    Me.chkDisabilitato.Name = "chkDisabilitato"
    Me.chkDisabilitato.Size = New System.Drawing.Size(104, 23)
    Me.chkDisabilitato.TabIndex = 11
    Me.chkDisabilitato.TabStop = False
    Me.chkDisabilitato.Text = "disabilitato"
    Me.chkDisabilitato.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
    '
    'UiGroupBox3
    '
    Me.UiGroupBox3.BackColor = System.Drawing.Color.Transparent
    Me.UiGroupBox3.Controls.Add(Me.edIndirizzo)
    Me.UiGroupBox3.Controls.Add(Me.edPaese)
    Me.UiGroupBox3.Controls.Add(Me.edCAP)
    Me.UiGroupBox3.Controls.Add(Me.Label7)
    Me.UiGroupBox3.Controls.Add(Me.Label5)
    Me.UiGroupBox3.Controls.Add(Me.edCitta)
    Me.UiGroupBox3.Controls.Add(Me.edProvincia)
    Me.UiGroupBox3.Controls.Add(Me.Label4)
    Me.UiGroupBox3.Controls.Add(Me.Label3)
    Me.UiGroupBox3.Controls.Add(Me.Label6)
    Me.UiGroupBox3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.UiGroupBox3.FrameStyle = Janus.Windows.EditControls.FrameStyle.Top
    Me.UiGroupBox3.Location = New System.Drawing.Point(3, 121)
    Me.UiGroupBox3.Name = "UiGroupBox3"
    Me.UiGroupBox3.Size = New System.Drawing.Size(420, 196)
    Me.UiGroupBox3.TabIndex = 10
    Me.UiGroupBox3.Text = "Recapito"
    '
    'uiContatti
    '
    Me.uiContatti.Controls.Add(Me.edReferente)
    Me.uiContatti.Controls.Add(Me.edFax)
    Me.uiContatti.Controls.Add(Me.Label9)
    Me.uiContatti.Controls.Add(Me.edMail)
    Me.uiContatti.Controls.Add(Me.lblReferente)
    Me.uiContatti.Controls.Add(Me.Label8)
    Me.uiContatti.Controls.Add(Me.edTelefono)
    Me.uiContatti.Controls.Add(Me.Label10)
    Me.uiContatti.Location = New System.Drawing.Point(1, 21)
    Me.uiContatti.Name = "uiContatti"
    Me.uiContatti.Size = New System.Drawing.Size(430, 319)
    Me.uiContatti.TabStop = True
    Me.uiContatti.Text = "Contatti"
    '
    'uiSync
    '
    Me.uiSync.Controls.Add(Me.gbSyncDradetix)
    Me.uiSync.Controls.Add(Me.btnInvioSync)
    Me.uiSync.Controls.Add(Me.btnRicezioneSync)
    Me.uiSync.Controls.Add(Me.dtaInvioSync)
    Me.uiSync.Controls.Add(Me.lblSyncIN)
    Me.uiSync.Controls.Add(Me.dtaRicezioneSync)
    Me.uiSync.Controls.Add(Me.lblSyncOUT)
    Me.uiSync.Controls.Add(Me.chkExportWeb)
    Me.uiSync.Controls.Add(Me.chkSyncCS)
    Me.uiSync.Location = New System.Drawing.Point(1, 21)
    Me.uiSync.Name = "uiSync"
    Me.uiSync.Size = New System.Drawing.Size(430, 319)
    Me.uiSync.TabStop = True
    Me.uiSync.Text = "Sincronizzazione"
    '
    'gbSyncDradetix
    '
    Me.gbSyncDradetix.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.gbSyncDradetix.BackColor = System.Drawing.Color.Transparent
    Me.gbSyncDradetix.Controls.Add(Me.btnResetSellout)
    Me.gbSyncDradetix.Controls.Add(Me.btnStartUP)
    Me.gbSyncDradetix.Controls.Add(Me.dtaStartUP)
    Me.gbSyncDradetix.Controls.Add(Me.Label13)
    Me.gbSyncDradetix.Controls.Add(Me.btnSyncDradetix)
    Me.gbSyncDradetix.Controls.Add(Me.btnSyncFCDradetix)
    Me.gbSyncDradetix.Controls.Add(Me.dtaSyncDradetix)
    Me.gbSyncDradetix.Controls.Add(Me.lblSynvDradetix)
    Me.gbSyncDradetix.Controls.Add(Me.dtaSyncFCDradetix)
    Me.gbSyncDradetix.Controls.Add(Me.lblSyncFCDradetix)
    Me.gbSyncDradetix.Location = New System.Drawing.Point(13, 183)
    Me.gbSyncDradetix.Name = "gbSyncDradetix"
    Me.gbSyncDradetix.Size = New System.Drawing.Size(406, 129)
    Me.gbSyncDradetix.TabIndex = 26
    Me.gbSyncDradetix.Text = "Invio dati a Benetton"
    '
    'btnResetSellout
    '
    Me.btnResetSellout.Location = New System.Drawing.Point(329, 42)
    Me.btnResetSellout.Name = "btnResetSellout"
    Me.btnResetSellout.Size = New System.Drawing.Size(69, 41)
    Me.btnResetSellout.TabIndex = 35
    Me.btnResetSellout.Text = "Resetta Sell-Out"
    Me.btnResetSellout.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
    '
    'btnStartUP
    '
    Me.btnStartUP.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.Button
    Me.btnStartUP.Location = New System.Drawing.Point(297, 35)
    Me.btnStartUP.Name = "btnStartUP"
    Me.btnStartUP.Size = New System.Drawing.Size(23, 23)
    Me.btnStartUP.TabIndex = 34
    Me.btnStartUP.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
    '
    'dtaStartUP
    '
    Me.dtaStartUP.BackColor = System.Drawing.Color.White
    Me.dtaStartUP.Location = New System.Drawing.Point(177, 35)
    Me.dtaStartUP.MaxLength = 20
    Me.dtaStartUP.Name = "dtaStartUP"
    Me.dtaStartUP.ReadOnly = True
    Me.dtaStartUP.Size = New System.Drawing.Size(111, 21)
    Me.dtaStartUP.TabIndex = 33
    Me.dtaStartUP.TabStop = False
    '
    'Label13
    '
    Me.Label13.AutoSize = True
    Me.Label13.BackColor = System.Drawing.Color.Transparent
    Me.Label13.Location = New System.Drawing.Point(5, 40)
    Me.Label13.Name = "Label13"
    Me.Label13.Size = New System.Drawing.Size(85, 13)
    Me.Label13.TabIndex = 32
    Me.Label13.Text = "Data di StartUP:"
    '
    'btnSyncDradetix
    '
    Me.btnSyncDradetix.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.Button
    Me.btnSyncDradetix.Location = New System.Drawing.Point(297, 65)
    Me.btnSyncDradetix.Name = "btnSyncDradetix"
    Me.btnSyncDradetix.Size = New System.Drawing.Size(23, 23)
    Me.btnSyncDradetix.TabIndex = 31
    Me.btnSyncDradetix.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
    '
    'btnSyncFCDradetix
    '
    Me.btnSyncFCDradetix.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.Button
    Me.btnSyncFCDradetix.Location = New System.Drawing.Point(297, 95)
    Me.btnSyncFCDradetix.Name = "btnSyncFCDradetix"
    Me.btnSyncFCDradetix.Size = New System.Drawing.Size(23, 23)
    Me.btnSyncFCDradetix.TabIndex = 30
    Me.btnSyncFCDradetix.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
    '
    'dtaSyncDradetix
    '
    Me.dtaSyncDradetix.BackColor = System.Drawing.Color.White
    Me.dtaSyncDradetix.Location = New System.Drawing.Point(177, 65)
    Me.dtaSyncDradetix.MaxLength = 20
    Me.dtaSyncDradetix.Name = "dtaSyncDradetix"
    Me.dtaSyncDradetix.ReadOnly = True
    Me.dtaSyncDradetix.Size = New System.Drawing.Size(111, 21)
    Me.dtaSyncDradetix.TabIndex = 28
    Me.dtaSyncDradetix.TabStop = False
    '
    'lblSynvDradetix
    '
    Me.lblSynvDradetix.AutoSize = True
    Me.lblSynvDradetix.BackColor = System.Drawing.Color.Transparent
    Me.lblSynvDradetix.Location = New System.Drawing.Point(5, 70)
    Me.lblSynvDradetix.Name = "lblSynvDradetix"
    Me.lblSynvDradetix.Size = New System.Drawing.Size(149, 13)
    Me.lblSynvDradetix.TabIndex = 29
    Me.lblSynvDradetix.Text = "data ultimo invio per Sell-Out:"
    '
    'dtaSyncFCDradetix
    '
    Me.dtaSyncFCDradetix.BackColor = System.Drawing.Color.White
    Me.dtaSyncFCDradetix.Location = New System.Drawing.Point(177, 95)
    Me.dtaSyncFCDradetix.MaxLength = 20
    Me.dtaSyncFCDradetix.Name = "dtaSyncFCDradetix"
    Me.dtaSyncFCDradetix.ReadOnly = True
    Me.dtaSyncFCDradetix.Size = New System.Drawing.Size(111, 21)
    Me.dtaSyncFCDradetix.TabIndex = 26
    Me.dtaSyncFCDradetix.TabStop = False
    '
    'lblSyncFCDradetix
    '
    Me.lblSyncFCDradetix.AutoSize = True
    Me.lblSyncFCDradetix.BackColor = System.Drawing.Color.Transparent
    Me.lblSyncFCDradetix.Location = New System.Drawing.Point(5, 100)
    Me.lblSyncFCDradetix.Name = "lblSyncFCDradetix"
    Me.lblSyncFCDradetix.Size = New System.Drawing.Size(171, 13)
    Me.lblSyncFCDradetix.TabIndex = 27
    Me.lblSyncFCDradetix.Text = "data ultimo invio per Fidelity Card:"
    Me.lblSyncFCDradetix.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'btnInvioSync
    '
    Me.btnInvioSync.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.Button
    Me.btnInvioSync.Location = New System.Drawing.Point(396, 26)
    Me.btnInvioSync.Name = "btnInvioSync"
    Me.btnInvioSync.Size = New System.Drawing.Size(23, 23)
    Me.btnInvioSync.TabIndex = 25
    Me.btnInvioSync.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
    '
    'btnRicezioneSync
    '
    Me.btnRicezioneSync.ButtonStyle = Janus.Windows.EditControls.ButtonStyle.Button
    Me.btnRicezioneSync.Location = New System.Drawing.Point(396, 62)
    Me.btnRicezioneSync.Name = "btnRicezioneSync"
    Me.btnRicezioneSync.Size = New System.Drawing.Size(23, 23)
    Me.btnRicezioneSync.TabIndex = 24
    Me.btnRicezioneSync.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
    '
    'dtaInvioSync
    '
    Me.dtaInvioSync.BackColor = System.Drawing.Color.White
    Me.dtaInvioSync.Location = New System.Drawing.Point(278, 27)
    Me.dtaInvioSync.MaxLength = 20
    Me.dtaInvioSync.Name = "dtaInvioSync"
    Me.dtaInvioSync.ReadOnly = True
    Me.dtaInvioSync.Size = New System.Drawing.Size(111, 21)
    Me.dtaInvioSync.TabIndex = 22
    Me.dtaInvioSync.TabStop = False
    '
    'lblSyncIN
    '
    Me.lblSyncIN.AutoSize = True
    Me.lblSyncIN.BackColor = System.Drawing.Color.Transparent
    Me.lblSyncIN.Location = New System.Drawing.Point(157, 26)
    Me.lblSyncIN.Name = "lblSyncIN"
    Me.lblSyncIN.Size = New System.Drawing.Size(118, 26)
    Me.lblSyncIN.TabIndex = 23
    Me.lblSyncIN.Text = "data ultima RICEZIONE" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "DAL negozio:"
    '
    'dtaRicezioneSync
    '
    Me.dtaRicezioneSync.BackColor = System.Drawing.Color.White
    Me.dtaRicezioneSync.Location = New System.Drawing.Point(278, 63)
    Me.dtaRicezioneSync.MaxLength = 20
    Me.dtaRicezioneSync.Name = "dtaRicezioneSync"
    Me.dtaRicezioneSync.ReadOnly = True
    Me.dtaRicezioneSync.Size = New System.Drawing.Size(111, 21)
    Me.dtaRicezioneSync.TabIndex = 20
    Me.dtaRicezioneSync.TabStop = False
    '
    'lblSyncOUT
    '
    Me.lblSyncOUT.AutoSize = True
    Me.lblSyncOUT.BackColor = System.Drawing.Color.Transparent
    Me.lblSyncOUT.Location = New System.Drawing.Point(157, 63)
    Me.lblSyncOUT.Name = "lblSyncOUT"
    Me.lblSyncOUT.Size = New System.Drawing.Size(92, 26)
    Me.lblSyncOUT.TabIndex = 21
    Me.lblSyncOUT.Text = "data ultimo INVIO" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AL negozio:"
    Me.lblSyncOUT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'UiTabPage1
    '
    Me.UiTabPage1.Controls.Add(Me.gbPagamenti)
    Me.UiTabPage1.Controls.Add(Me.UiGroupBox4)
    Me.UiTabPage1.Location = New System.Drawing.Point(1, 21)
    Me.UiTabPage1.Name = "UiTabPage1"
    Me.UiTabPage1.Size = New System.Drawing.Size(430, 319)
    Me.UiTabPage1.TabStop = True
    Me.UiTabPage1.Text = "Altro"
    '
    'gbPagamenti
    '
    Me.gbPagamenti.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.gbPagamenti.BackColor = System.Drawing.Color.Transparent
    Me.gbPagamenti.Controls.Add(Me.Label18)
    Me.gbPagamenti.Controls.Add(Me.cmbIva)
    Me.gbPagamenti.Font = New System.Drawing.Font("Tahoma", 8.25!)
    Me.gbPagamenti.Location = New System.Drawing.Point(7, 95)
    Me.gbPagamenti.Name = "gbPagamenti"
    Me.gbPagamenti.Size = New System.Drawing.Size(418, 61)
    Me.gbPagamenti.TabIndex = 46
    Me.gbPagamenti.Text = "Gestione personalizzata"
    '
    'Label18
    '
    Me.Label18.AutoSize = True
    Me.Label18.BackColor = System.Drawing.Color.Transparent
    Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!)
    Me.Label18.Location = New System.Drawing.Point(8, 25)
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
    Me.cmbIva.Location = New System.Drawing.Point(79, 20)
    Me.cmbIva.Name = "cmbIva"
    Me.cmbIva.SelectedIndex = -1
    Me.cmbIva.SelectedItem = Nothing
    Me.cmbIva.Size = New System.Drawing.Size(304, 21)
    Me.cmbIva.TabIndex = 0
    Me.cmbIva.ValueMember = "cod_iva"
    Me.cmbIva.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
    '
    'IvaDataSet
    '
    Me.IvaDataSet.DataSetName = "IvaDataSet"
    Me.IvaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
    '
    'UiGroupBox4
    '
    Me.UiGroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.UiGroupBox4.BackColor = System.Drawing.Color.Transparent
    Me.UiGroupBox4.Controls.Add(Me.cmdCancellaSostituzione)
    Me.UiGroupBox4.Controls.Add(Me.txtSostituitoIl)
    Me.UiGroupBox4.Controls.Add(Me.Label12)
    Me.UiGroupBox4.Controls.Add(Me.Label11)
    Me.UiGroupBox4.Controls.Add(Me.cmbIdNegozioInSostituzione)
    Me.UiGroupBox4.Location = New System.Drawing.Point(5, 5)
    Me.UiGroupBox4.Name = "UiGroupBox4"
    Me.UiGroupBox4.Size = New System.Drawing.Size(420, 70)
    Me.UiGroupBox4.TabIndex = 24
    Me.UiGroupBox4.Text = "Negozio in sostituzione"
    '
    'cmdCancellaSostituzione
    '
    Me.cmdCancellaSostituzione.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdCancellaSostituzione.Image = Global.DorvoRio.My.Resources.Resources.Esci_24
    Me.cmdCancellaSostituzione.Location = New System.Drawing.Point(390, 15)
    Me.cmdCancellaSostituzione.Name = "cmdCancellaSostituzione"
    Me.cmdCancellaSostituzione.Size = New System.Drawing.Size(25, 20)
    Me.cmdCancellaSostituzione.TabIndex = 26
    Me.cmdCancellaSostituzione.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
    '
    'txtSostituitoIl
    '
    Me.txtSostituitoIl.BackColor = System.Drawing.Color.White
    Me.txtSostituitoIl.Location = New System.Drawing.Point(90, 41)
    Me.txtSostituitoIl.MaxLength = 20
    Me.txtSostituitoIl.Name = "txtSostituitoIl"
    Me.txtSostituitoIl.ReadOnly = True
    Me.txtSostituitoIl.Size = New System.Drawing.Size(136, 21)
    Me.txtSostituitoIl.TabIndex = 25
    Me.txtSostituitoIl.TabStop = False
    '
    'Label12
    '
    Me.Label12.AutoSize = True
    Me.Label12.BackColor = System.Drawing.Color.Transparent
    Me.Label12.Location = New System.Drawing.Point(10, 45)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(73, 13)
    Me.Label12.TabIndex = 24
    Me.Label12.Text = "Sostituito dal:"
    Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label11
    '
    Me.Label11.AutoSize = True
    Me.Label11.BackColor = System.Drawing.Color.Transparent
    Me.Label11.Location = New System.Drawing.Point(10, 20)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(75, 13)
    Me.Label11.TabIndex = 4
    Me.Label11.Text = "Sostituito da.:"
    Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'cmbIdNegozioInSostituzione
    '
    Me.cmbIdNegozioInSostituzione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmbIdNegozioInSostituzione.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDown
    cmbIdNegozioInSostituzione_DesignTimeLayout.LayoutString = resources.GetString("cmbIdNegozioInSostituzione_DesignTimeLayout.LayoutString")
    Me.cmbIdNegozioInSostituzione.DesignTimeLayout = cmbIdNegozioInSostituzione_DesignTimeLayout
    Me.cmbIdNegozioInSostituzione.DisplayMember = "Descrizione"
    Me.cmbIdNegozioInSostituzione.Location = New System.Drawing.Point(90, 15)
    Me.cmbIdNegozioInSostituzione.Name = "cmbIdNegozioInSostituzione"
    Me.cmbIdNegozioInSostituzione.SelectedIndex = -1
    Me.cmbIdNegozioInSostituzione.SelectedItem = Nothing
    Me.cmbIdNegozioInSostituzione.Size = New System.Drawing.Size(295, 21)
    Me.cmbIdNegozioInSostituzione.TabIndex = 3
    Me.cmbIdNegozioInSostituzione.ValueMember = "Negozio"
    Me.cmbIdNegozioInSostituzione.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
    '
    'TblIvaTableAdapter
    '
    Me.TblIvaTableAdapter.ClearBeforeFill = True
    '
    'viewNegozi
    '
    Me.Name = "viewNegozi"
    Me.Size = New System.Drawing.Size(784, 567)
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
    CType(Me.cmbIDCliente, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gSelezione, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gSelezione.ResumeLayout(False)
    Me.gSelezione.PerformLayout()
    CType(Me.cmbIDNegozio, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.UiGroupBox1.ResumeLayout(False)
    CType(Me.grdMarchi, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
    Me.UiGroupBox2.ResumeLayout(False)
    CType(Me.grdOperatori, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.gbStagioni, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gbStagioni.ResumeLayout(False)
    CType(Me.TimeLine1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.grdStagioni, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.uiNegozio, System.ComponentModel.ISupportInitialize).EndInit()
    Me.uiNegozio.ResumeLayout(False)
    Me.uiDatiNegozi.ResumeLayout(False)
    Me.uiDatiNegozi.PerformLayout()
    CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
    Me.UiGroupBox3.ResumeLayout(False)
    Me.UiGroupBox3.PerformLayout()
    Me.uiContatti.ResumeLayout(False)
    Me.uiContatti.PerformLayout()
    Me.uiSync.ResumeLayout(False)
    Me.uiSync.PerformLayout()
    CType(Me.gbSyncDradetix, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gbSyncDradetix.ResumeLayout(False)
    Me.gbSyncDradetix.PerformLayout()
    Me.UiTabPage1.ResumeLayout(False)
    CType(Me.gbPagamenti, System.ComponentModel.ISupportInitialize).EndInit()
    Me.gbPagamenti.ResumeLayout(False)
    Me.gbPagamenti.PerformLayout()
    CType(Me.cmbIva, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.IvaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.UiGroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
    Me.UiGroupBox4.ResumeLayout(False)
    Me.UiGroupBox4.PerformLayout()
    CType(Me.cmbIdNegozioInSostituzione, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

End Class
