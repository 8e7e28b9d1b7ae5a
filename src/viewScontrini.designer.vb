Partial Class viewScontrini
    Inherits viewBase

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim gridArticoli_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim cmbIDOperatore_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim Label1 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim Label15 As System.Windows.Forms.Label
        Dim Label17 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Dim Label6 As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Dim Label10 As System.Windows.Forms.Label
        Dim Label12 As System.Windows.Forms.Label
        Dim Label13 As System.Windows.Forms.Label
        Dim Label18 As System.Windows.Forms.Label
        Dim Label20 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(viewScontrini))
        Me.NumeroScontrinoCassaLabel = New System.Windows.Forms.Label()
        Me.grTestata = New Janus.Windows.EditControls.UIGroupBox()
        Me.edPrzCapi = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.edNrCapi = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.edTotale = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.lblNonInStagione = New System.Windows.Forms.Label()
        Me.lblSoglia2 = New System.Windows.Forms.Label()
        Me.lblSoglia1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.gridArticoli = New Janus.Windows.GridEX.GridEX()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.gNegozio = New Janus.Windows.EditControls.UIGroupBox()
        Me.txtDescrizioneAggiuntiva = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.chkStampaScontrinoSupplementareAggiuntivo = New Janus.Windows.EditControls.UICheckBox()
        Me.chkStampaScontrinoSupplementareCortesia = New Janus.Windows.EditControls.UICheckBox()
        Me.cmbIDOperatore = New Janus.Windows.GridEX.EditControls.MultiColumnCombo()
        Me.chkFiscale = New Janus.Windows.EditControls.UICheckBox()
        Me.lblNScontrinoCassa = New System.Windows.Forms.Label()
        Me.lblNCassa = New System.Windows.Forms.Label()
        Me.lblDataSC = New System.Windows.Forms.Label()
        Me.lblNegozio = New System.Windows.Forms.Label()
        Me.Separator1 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.gTotaliScontrino = New Janus.Windows.EditControls.UIGroupBox()
        Me.edNote = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.edTotaleScontato = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.edDeduzione = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.dlgApriFileBarcode = New System.Windows.Forms.OpenFileDialog()
        Me.dlgSalvaFileBarcode = New System.Windows.Forms.SaveFileDialog()
        Me.Separator7 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.tmrImpostaVideoDefault = New System.Windows.Forms.Timer(Me.components)
        Me.Salva = New Janus.Windows.UI.CommandBars.UICommand("Salva")
        Me.Esci = New Janus.Windows.UI.CommandBars.UICommand("Esci")
        Me.ScontoRiga = New Janus.Windows.UI.CommandBars.UICommand("ScontoRiga")
        Me.ScontoRighe = New Janus.Windows.UI.CommandBars.UICommand("ScontoRighe")
        Me.TipoAzione = New Janus.Windows.UI.CommandBars.UICommand("TipoAzione")
        Me.CancellaRiga = New Janus.Windows.UI.CommandBars.UICommand("CancellaRiga")
        Me.Importo = New Janus.Windows.UI.CommandBars.UICommand("Importo")
        Me.SCFiscale = New Janus.Windows.UI.CommandBars.UICommand("SCFiscale")
        Me.Totali = New Janus.Windows.UI.CommandBars.UICommand("Totali")
        Me.RipetiArticolo = New Janus.Windows.UI.CommandBars.UICommand("RipetiArticolo")
        Me.Giacenza = New Janus.Windows.UI.CommandBars.UICommand("Giacenza")
        Me.ImportaFile = New Janus.Windows.UI.CommandBars.UICommand("ImportaFile")
        Me.EsportaElenco = New Janus.Windows.UI.CommandBars.UICommand("EsportaElenco")
        Me.cmdCercaPerCategoria = New Janus.Windows.UI.CommandBars.UICommand("cmdCercaPerCategoria")
        Me.CommandPerAltezza = New Janus.Windows.UI.CommandBars.UICommand("CommandPerAltezza")
        Me.cmdCambiaOperatore = New Janus.Windows.UI.CommandBars.UICommand("cmdCambiaOperatore")
        Me.RipetiArticolo1 = New Janus.Windows.UI.CommandBars.UICommand("RipetiArticolo")
        Me.Separator9 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.ScontoRiga1 = New Janus.Windows.UI.CommandBars.UICommand("ScontoRiga")
        Me.ScontoRighe1 = New Janus.Windows.UI.CommandBars.UICommand("ScontoRighe")
        Me.Separator4 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.CancellaRiga1 = New Janus.Windows.UI.CommandBars.UICommand("CancellaRiga")
        Me.Separator5 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.TipoAzione1 = New Janus.Windows.UI.CommandBars.UICommand("TipoAzione")
        Me.Separator6 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Importo1 = New Janus.Windows.UI.CommandBars.UICommand("Importo")
        Me.Separator2 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Totali1 = New Janus.Windows.UI.CommandBars.UICommand("Totali")
        Me.Separator8 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Giacenza1 = New Janus.Windows.UI.CommandBars.UICommand("Giacenza")
        Me.Separator10 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.ImportaFile1 = New Janus.Windows.UI.CommandBars.UICommand("ImportaFile")
        Me.EsportaElenco1 = New Janus.Windows.UI.CommandBars.UICommand("EsportaElenco")
        Me.Separator3 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdCercaPerCategoria1 = New Janus.Windows.UI.CommandBars.UICommand("cmdCercaPerCategoria")
        Me.Separator13 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdCambiaOperatore1 = New Janus.Windows.UI.CommandBars.UICommand("cmdCambiaOperatore")
        Me.btnEsci = New Janus.Windows.EditControls.UIButton()
        Me.btnSalva = New Janus.Windows.EditControls.UIButton()
        Me.grpStatistiche = New Janus.Windows.EditControls.UIGroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Statistica2 = New DorvoRio.ctrStatisticaScontrino()
        Me.Statistica1 = New DorvoRio.ctrStatisticaScontrino()
        Me.Statistica3 = New DorvoRio.ctrStatisticaScontrino()
        Me.Statistica4 = New DorvoRio.ctrStatisticaScontrino()
        Me.Statistica5 = New DorvoRio.ctrStatisticaScontrino()
        Me.btnAggiornaStatistiche = New Janus.Windows.EditControls.UIButton()
        Me.cmdApplicaPromo = New Janus.Windows.UI.CommandBars.UICommand("cmdApplicaPromo")
        Me.cmdStornaPromo = New Janus.Windows.UI.CommandBars.UICommand("cmdStornaPromo")
        Me.Separator14 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdApplicaPromo1 = New Janus.Windows.UI.CommandBars.UICommand("cmdApplicaPromo")
        Me.cmdStornaPromo1 = New Janus.Windows.UI.CommandBars.UICommand("cmdStornaPromo")
        Me.Separator15 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdAperturaCassetto = New Janus.Windows.UI.CommandBars.UICommand("cmdAperturaCassetto")
        Me.cmdChiusuraFiscale = New Janus.Windows.UI.CommandBars.UICommand("cmdChiusuraFiscale")
        Me.cmdUltimoScontrino = New Janus.Windows.UI.CommandBars.UICommand("cmdUltimoScontrino")
        Me.cmdStampaGiornata = New Janus.Windows.UI.CommandBars.UICommand("cmdStampaGiornata")
        Me.cmdFinanziarioGenerale = New Janus.Windows.UI.CommandBars.UICommand("cmdFinanziarioGenerale")
        Me.imgMenu = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdViewCassa = New Janus.Windows.UI.CommandBars.UICommandBar()
        Me.cmdAperturaCassetto1 = New Janus.Windows.UI.CommandBars.UICommand("cmdAperturaCassetto")
        Me.Separator17 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdChiusuraFiscale1 = New Janus.Windows.UI.CommandBars.UICommand("cmdChiusuraFiscale")
        Me.Separator18 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdUltimoScontrino1 = New Janus.Windows.UI.CommandBars.UICommand("cmdUltimoScontrino")
        Me.Separator19 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdStampaGiornata1 = New Janus.Windows.UI.CommandBars.UICommand("cmdStampaGiornata")
        Me.Separator20 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.cmdGenerale = New Janus.Windows.UI.CommandBars.UICommand("cmdFinanziarioGenerale")
        Me.DatiReso = New Janus.Windows.UI.CommandBars.UICommand("DatiReso")
        Me.DatiReso1 = New Janus.Windows.UI.CommandBars.UICommand("DatiReso")
        Me.Separator21 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.Omaggio = New Janus.Windows.UI.CommandBars.UICommand("Omaggio")
        Me.Omaggio1 = New Janus.Windows.UI.CommandBars.UICommand("Omaggio")
        Me.pnlTouch = New Janus.Windows.UI.Dock.UIPanelGroup()
        Me.pnlCategorie = New Janus.Windows.UI.Dock.UIPanelGroup()
        Me.pnlArticoli = New Janus.Windows.UI.Dock.UIPanel()
        Me.pnlArticoliContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.grigliaTouchArticoli = New System.Windows.Forms.FlowLayoutPanel()
        Me.vsBottoni = New Janus.Windows.Common.VisualStyleManager(Me.components)
        Me.cmdApriTouch = New Janus.Windows.UI.CommandBars.UICommand("cmdApriTouch")
        Me.cmdApriTouch1 = New Janus.Windows.UI.CommandBars.UICommand("cmdApriTouch")
        Me.chkParziale = New Janus.Windows.EditControls.UICheckBox()
        Me.Separator11 = New Janus.Windows.UI.CommandBars.UICommand("Separator")
        Me.StampaComanda = New Janus.Windows.UI.CommandBars.UICommand("StampaComanda")
        Me.StampaComanda1 = New Janus.Windows.UI.CommandBars.UICommand("StampaComanda")
        Me.ApriVistaTavoli = New Janus.Windows.UI.CommandBars.UICommand("ApriVistaTavoli")
        Me.ApriVistaTavoli1 = New Janus.Windows.UI.CommandBars.UICommand("ApriVistaTavoli")
        Label1 = New System.Windows.Forms.Label()
        Label2 = New System.Windows.Forms.Label()
        Label15 = New System.Windows.Forms.Label()
        Label17 = New System.Windows.Forms.Label()
        Label4 = New System.Windows.Forms.Label()
        Label6 = New System.Windows.Forms.Label()
        Label7 = New System.Windows.Forms.Label()
        Label10 = New System.Windows.Forms.Label()
        Label12 = New System.Windows.Forms.Label()
        Label13 = New System.Windows.Forms.Label()
        Label18 = New System.Windows.Forms.Label()
        Label20 = New System.Windows.Forms.Label()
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
        CType(Me.grTestata, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grTestata.SuspendLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.gridArticoli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gNegozio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gNegozio.SuspendLayout()
        CType(Me.cmbIDOperatore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gTotaliScontrino, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gTotaliScontrino.SuspendLayout()
        CType(Me.grpStatistiche, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpStatistiche.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.cmdViewCassa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlTouch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTouch.SuspendLayout()
        CType(Me.pnlCategorie, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlArticoli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlArticoli.SuspendLayout()
        Me.pnlArticoliContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdViewManager
        '
        Me.cmdViewManager.CommandBars.AddRange(New Janus.Windows.UI.CommandBars.UICommandBar() {Me.cmdViewCassa})
        Me.cmdViewManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.Salva, Me.Esci, Me.ScontoRiga, Me.ScontoRighe, Me.TipoAzione, Me.CancellaRiga, Me.Importo, Me.SCFiscale, Me.Totali, Me.RipetiArticolo, Me.Giacenza, Me.ImportaFile, Me.EsportaElenco, Me.cmdCercaPerCategoria, Me.CommandPerAltezza, Me.cmdCambiaOperatore, Me.cmdApplicaPromo, Me.cmdStornaPromo, Me.cmdAperturaCassetto, Me.cmdChiusuraFiscale, Me.cmdUltimoScontrino, Me.cmdStampaGiornata, Me.cmdFinanziarioGenerale, Me.DatiReso, Me.Omaggio, Me.cmdApriTouch, Me.StampaComanda, Me.ApriVistaTavoli})
        Me.cmdViewManager.LockCommandBars = True
        Me.cmdViewManager.VisualStyle = CType(3, Janus.Windows.UI.VisualStyle)
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.DefaultPanelSettings.ActiveCaptionMode = CType(3, Janus.Windows.UI.Dock.ActiveCaptionMode)
        Me.UiPanelManager1.DefaultPanelSettings.AutoHideButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.CaptionDoubleClickAction = CType(1, Janus.Windows.UI.Dock.CaptionDoubleClickAction)
        Me.UiPanelManager1.DefaultPanelSettings.CaptionStyle = CType(2, Janus.Windows.UI.Dock.PanelCaptionStyle)
        Me.UiPanelManager1.DefaultPanelSettings.CloseButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = CType(2, Janus.Windows.UI.Dock.PanelInnerAreaStyle)
        Me.pnlTouch.Id = New System.Guid("3a97a957-235f-4dbc-8e91-af94edf990b8")
        Me.pnlTouch.StaticGroup = True
        Me.pnlCategorie.Id = New System.Guid("b3c2466e-e1af-40e0-bada-9e05cddcae76")
        Me.pnlCategorie.StaticGroup = True
        Me.pnlTouch.Panels.Add(Me.pnlCategorie)
        Me.pnlArticoli.Id = New System.Guid("f0457356-8369-4ceb-b0f5-e6c4a75e3c55")
        Me.pnlTouch.Panels.Add(Me.pnlArticoli)
        Me.UiPanelManager1.Panels.Add(Me.pnlTouch)
        Me.uiPanelProva.Id = New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelProva)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("3a97a957-235f-4dbc-8e91-af94edf990b8"), CType(1, Janus.Windows.UI.Dock.PanelGroupStyle), Janus.Windows.UI.Dock.PanelDockStyle.Left, True, New System.Drawing.Size(433, 329), True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("b3c2466e-e1af-40e0-bada-9e05cddcae76"), New System.Guid("3a97a957-235f-4dbc-8e91-af94edf990b8"), CType(0, Janus.Windows.UI.Dock.PanelGroupStyle), True, 123, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("f0457356-8369-4ceb-b0f5-e6c4a75e3c55"), New System.Guid("3a97a957-235f-4dbc-8e91-af94edf990b8"), 302, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(1204, 329), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("3a97a957-235f-4dbc-8e91-af94edf990b8"), CType(1, Janus.Windows.UI.Dock.PanelGroupStyle), True, New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("b3c2466e-e1af-40e0-bada-9e05cddcae76"), CType(0, Janus.Windows.UI.Dock.PanelGroupStyle), True, New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("f0457356-8369-4ceb-b0f5-e6c4a75e3c55"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'TopRebar1
        '
        Me.TopRebar1.CommandBars.AddRange(New Janus.Windows.UI.CommandBars.UICommandBar() {Me.cmdViewCassa})
        Me.TopRebar1.Controls.Add(Me.cmdViewCassa)
        Me.TopRebar1.Size = New System.Drawing.Size(1210, 84)
        Me.TopRebar1.Controls.SetChildIndex(Me.cmdViewCassa, 0)
        Me.TopRebar1.Controls.SetChildIndex(Me.cmdViewMain, 0)
        '
        'LeftRebar1
        '
        Me.LeftRebar1.Size = New System.Drawing.Size(0, 419)
        '
        'BottomRebar1
        '
        Me.BottomRebar1.Location = New System.Drawing.Point(0, 419)
        Me.BottomRebar1.Size = New System.Drawing.Size(1210, 0)
        '
        'RightRebar1
        '
        Me.RightRebar1.Location = New System.Drawing.Point(1210, 0)
        Me.RightRebar1.Size = New System.Drawing.Size(0, 419)
        '
        'cmdViewMain
        '
        Me.cmdViewMain.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.RipetiArticolo1, Me.Separator9, Me.ScontoRiga1, Me.ScontoRighe1, Me.Separator4, Me.CancellaRiga1, Me.Separator5, Me.TipoAzione1, Me.Omaggio1, Me.Separator6, Me.Importo1, Me.Separator2, Me.Totali1, Me.Separator8, Me.Giacenza1, Me.Separator10, Me.ImportaFile1, Me.EsportaElenco1, Me.Separator3, Me.cmdCercaPerCategoria1, Me.Separator13, Me.DatiReso1, Me.Separator21, Me.cmdCambiaOperatore1, Me.Separator14, Me.cmdApplicaPromo1, Me.cmdStornaPromo1, Me.Separator15, Me.cmdApriTouch1, Me.Separator11, Me.StampaComanda1, Me.ApriVistaTavoli1})
        Me.cmdViewMain.CommandsStyle = CType(3, Janus.Windows.UI.CommandBars.CommandStyle)
        Me.cmdViewMain.MinimumSize = New System.Drawing.Size(0, 20)
        Me.cmdViewMain.Padding = New System.Windows.Forms.Padding(2)
        Me.cmdViewMain.Size = New System.Drawing.Size(1210, 58)
        Me.cmdViewMain.VisualStyle = CType(4, Janus.Windows.UI.VisualStyle)
        Me.cmdViewMain.Wrappable = Janus.Windows.UI.InheritableBoolean.True
        '
        'uiPanelProva
        '
        Me.uiPanelProva.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.uiPanelProva.Location = New System.Drawing.Point(3, 87)
        Me.uiPanelProva.Size = New System.Drawing.Size(1204, 329)
        Me.uiPanelProva.Text = "Inserimento Dati Scontrino"
        '
        'uiPanelProvaContainer
        '
        Me.uiPanelProvaContainer.Controls.Add(Me.chkParziale)
        Me.uiPanelProvaContainer.Controls.Add(Me.grpStatistiche)
        Me.uiPanelProvaContainer.Controls.Add(Me.gTotaliScontrino)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnEsci)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnSalva)
        Me.uiPanelProvaContainer.Controls.Add(Me.gNegozio)
        Me.uiPanelProvaContainer.Controls.Add(Me.UiGroupBox1)
        Me.uiPanelProvaContainer.Controls.Add(Me.grTestata)
        Me.uiPanelProvaContainer.Size = New System.Drawing.Size(1202, 305)
        '
        'Label1
        '
        Label1.BackColor = System.Drawing.Color.Transparent
        Label1.Location = New System.Drawing.Point(387, 20)
        Label1.Name = "IDOperatoreLabel"
        Label1.Size = New System.Drawing.Size(61, 18)
        Label1.TabIndex = 25
        Label1.Text = "Operatore:"
        Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Label2.BackColor = System.Drawing.Color.Transparent
        Label2.Location = New System.Drawing.Point(20, 20)
        Label2.Name = "IDNegozioLabel"
        Label2.Size = New System.Drawing.Size(49, 18)
        Label2.TabIndex = 22
        Label2.Text = "Negozio:"
        Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Label15.Location = New System.Drawing.Point(0, 0)
        Label15.Name = "Label5"
        Label15.Size = New System.Drawing.Size(100, 23)
        Label15.TabIndex = 0
        '
        'Label17
        '
        Label17.BackColor = System.Drawing.Color.Transparent
        Label17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label17.Location = New System.Drawing.Point(89, 21)
        Label17.Name = "Label2"
        Label17.Size = New System.Drawing.Size(58, 17)
        Label17.TabIndex = 51
        Label17.Text = "Importo:"
        Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label4.AutoSize = True
        Label4.BackColor = System.Drawing.Color.Transparent
        Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label4.Location = New System.Drawing.Point(5, 23)
        Label4.Name = "Label3"
        Label4.Size = New System.Drawing.Size(37, 13)
        Label4.TabIndex = 53
        Label4.Text = "Capi: "
        Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Label6.BackColor = System.Drawing.Color.Transparent
        Label6.Location = New System.Drawing.Point(20, 47)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(49, 18)
        Label6.TabIndex = 52
        Label6.Text = "Data:"
        Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Label7.BackColor = System.Drawing.Color.Transparent
        Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label7.Location = New System.Drawing.Point(220, 47)
        Label7.Name = "lblCassa"
        Label7.Size = New System.Drawing.Size(53, 18)
        Label7.TabIndex = 29
        Label7.Text = "N. Cassa:"
        Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Label10.AutoSize = True
        Label10.BackColor = System.Drawing.Color.Transparent
        Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label10.Location = New System.Drawing.Point(129, 20)
        Label10.Name = "Label1"
        Label10.Size = New System.Drawing.Size(49, 13)
        Label10.TabIndex = 53
        Label10.Text = "Totale: "
        Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Label12.BackColor = System.Drawing.Color.Transparent
        Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label12.Location = New System.Drawing.Point(11, 18)
        Label12.Name = "Label4"
        Label12.Size = New System.Drawing.Size(49, 17)
        Label12.TabIndex = 51
        Label12.Text = "Deduz.:"
        Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Label13.BackColor = System.Drawing.Color.Transparent
        Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label13.Location = New System.Drawing.Point(355, 18)
        Label13.Name = "Label8"
        Label13.Size = New System.Drawing.Size(49, 17)
        Label13.TabIndex = 55
        Label13.Text = "Note:"
        Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Label18.BackColor = System.Drawing.Color.Transparent
        Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label18.Location = New System.Drawing.Point(221, 21)
        Label18.Name = "Label9"
        Label18.Size = New System.Drawing.Size(58, 17)
        Label18.TabIndex = 55
        Label18.Text = "Prz. Capi:"
        Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Label20.BackColor = System.Drawing.Color.Transparent
        Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label20.Location = New System.Drawing.Point(990, 48)
        Label20.Name = "Label10"
        Label20.Size = New System.Drawing.Size(49, 17)
        Label20.TabIndex = 57
        Label20.Text = "Titolo:"
        Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumeroScontrinoCassaLabel
        '
        Me.NumeroScontrinoCassaLabel.BackColor = System.Drawing.Color.Transparent
        Me.NumeroScontrinoCassaLabel.Location = New System.Drawing.Point(508, 47)
        Me.NumeroScontrinoCassaLabel.Name = "NumeroScontrinoCassaLabel"
        Me.NumeroScontrinoCassaLabel.Size = New System.Drawing.Size(105, 18)
        Me.NumeroScontrinoCassaLabel.TabIndex = 28
        Me.NumeroScontrinoCassaLabel.Text = "N. Scontrino Fiscale:"
        Me.NumeroScontrinoCassaLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.NumeroScontrinoCassaLabel.Visible = False
        '
        'grTestata
        '
        Me.grTestata.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grTestata.BackColor = System.Drawing.Color.Transparent
        Me.grTestata.Controls.Add(Me.edPrzCapi)
        Me.grTestata.Controls.Add(Label18)
        Me.grTestata.Controls.Add(Me.edNrCapi)
        Me.grTestata.Controls.Add(Label4)
        Me.grTestata.Controls.Add(Me.edTotale)
        Me.grTestata.Controls.Add(Label17)
        Me.grTestata.Location = New System.Drawing.Point(6, 255)
        Me.grTestata.Name = "grTestata"
        Me.grTestata.Size = New System.Drawing.Size(331, 45)
        Me.grTestata.TabIndex = 22
        Me.grTestata.Text = "Totali"
        Me.grTestata.VisualStyle = CType(3, Janus.Windows.UI.Dock.PanelVisualStyle)
        '
        'edPrzCapi
        '
        Me.edPrzCapi.BackColor = System.Drawing.Color.White
        Me.edPrzCapi.DecimalDigits = 2
        Me.edPrzCapi.DisabledBackColor = System.Drawing.Color.White
        Me.edPrzCapi.DisabledForeColor = System.Drawing.SystemColors.WindowText
        Me.edPrzCapi.EditMode = CType(1, Janus.Windows.GridEX.NumericEditMode)
        Me.edPrzCapi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edPrzCapi.FormatMask = CType(1, Janus.Windows.GridEX.NumericEditFormatMask)
        Me.edPrzCapi.FormatString = "0.00"
        Me.edPrzCapi.Location = New System.Drawing.Point(269, 19)
        Me.edPrzCapi.Name = "edPrzCapi"
        Me.edPrzCapi.ReadOnly = True
        Me.edPrzCapi.Size = New System.Drawing.Size(55, 20)
        Me.edPrzCapi.TabIndex = 54
        Me.edPrzCapi.TabStop = False
        Me.edPrzCapi.Text = "0,00"
        Me.edPrzCapi.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'edNrCapi
        '
        Me.edNrCapi.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edNrCapi.DecimalDigits = 0
        Me.edNrCapi.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edNrCapi.DisabledForeColor = System.Drawing.SystemColors.WindowText
        Me.edNrCapi.EditMode = CType(1, Janus.Windows.GridEX.NumericEditMode)
        Me.edNrCapi.Enabled = False
        Me.edNrCapi.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.edNrCapi.FormatMask = CType(0, Janus.Windows.GridEX.NumericEditFormatMask)
        Me.edNrCapi.FormatString = "0"
        Me.edNrCapi.Location = New System.Drawing.Point(42, 18)
        Me.edNrCapi.Name = "edNrCapi"
        Me.edNrCapi.ReadOnly = True
        Me.edNrCapi.Size = New System.Drawing.Size(41, 23)
        Me.edNrCapi.TabIndex = 52
        Me.edNrCapi.TabStop = False
        Me.edNrCapi.Text = "0"
        Me.edNrCapi.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'edTotale
        '
        Me.edTotale.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edTotale.DecimalDigits = 2
        Me.edTotale.DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.edTotale.DisabledForeColor = System.Drawing.SystemColors.WindowText
        Me.edTotale.EditMode = CType(1, Janus.Windows.GridEX.NumericEditMode)
        Me.edTotale.Enabled = False
        Me.edTotale.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
        Me.edTotale.FormatMask = CType(1, Janus.Windows.GridEX.NumericEditFormatMask)
        Me.edTotale.FormatString = "0.00"
        Me.edTotale.Location = New System.Drawing.Point(147, 18)
        Me.edTotale.Name = "edTotale"
        Me.edTotale.ReadOnly = True
        Me.edTotale.Size = New System.Drawing.Size(70, 23)
        Me.edTotale.TabIndex = 50
        Me.edTotale.TabStop = False
        Me.edTotale.Text = "0,00"
        Me.edTotale.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox1.Controls.Add(Me.lblNonInStagione)
        Me.UiGroupBox1.Controls.Add(Me.lblSoglia2)
        Me.UiGroupBox1.Controls.Add(Me.lblSoglia1)
        Me.UiGroupBox1.Controls.Add(Me.Label7)
        Me.UiGroupBox1.Controls.Add(Me.gridArticoli)
        Me.UiGroupBox1.Location = New System.Drawing.Point(6, 81)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(1188, 126)
        Me.UiGroupBox1.TabIndex = 0
        Me.UiGroupBox1.Text = "Articoli"
        Me.UiGroupBox1.VisualStyle = CType(3, Janus.Windows.UI.Dock.PanelVisualStyle)
        '
        'lblNonInStagione
        '
        Me.lblNonInStagione.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblNonInStagione.BackColor = System.Drawing.Color.Orange
        Me.lblNonInStagione.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNonInStagione.ForeColor = System.Drawing.Color.Black
        Me.lblNonInStagione.Location = New System.Drawing.Point(470, 105)
        Me.lblNonInStagione.Name = "lblNonInStagione"
        Me.lblNonInStagione.Size = New System.Drawing.Size(246, 15)
        Me.lblNonInStagione.TabIndex = 4
        Me.lblNonInStagione.Text = "STAGIONE ARTICOLO ≠ STAGIONE DI VENDITA"
        Me.lblNonInStagione.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNonInStagione.Visible = False
        '
        'lblSoglia2
        '
        Me.lblSoglia2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSoglia2.BackColor = System.Drawing.Color.Red
        Me.lblSoglia2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSoglia2.ForeColor = System.Drawing.Color.Black
        Me.lblSoglia2.Location = New System.Drawing.Point(161, 105)
        Me.lblSoglia2.Name = "lblSoglia2"
        Me.lblSoglia2.Size = New System.Drawing.Size(152, 15)
        Me.lblSoglia2.TabIndex = 3
        Me.lblSoglia2.Text = "N. CAPI< SOGLIA 2 GIACENZA"
        Me.lblSoglia2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSoglia1
        '
        Me.lblSoglia1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSoglia1.BackColor = System.Drawing.Color.GreenYellow
        Me.lblSoglia1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSoglia1.ForeColor = System.Drawing.Color.Black
        Me.lblSoglia1.Location = New System.Drawing.Point(7, 105)
        Me.lblSoglia1.Name = "lblSoglia1"
        Me.lblSoglia1.Size = New System.Drawing.Size(152, 15)
        Me.lblSoglia1.TabIndex = 2
        Me.lblSoglia1.Text = "N. CAPI<= SOGLIA 1 GIACENZA"
        Me.lblSoglia1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(315, 105)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(152, 15)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "MARCHIO NON DEL NEGOZIO"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gridArticoli
        '
        Me.gridArticoli.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.True
        Me.gridArticoli.AllowColumnDrag = False
        Me.gridArticoli.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True
        Me.gridArticoli.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridArticoli.AutomaticSort = False
        Me.gridArticoli.CellToolTip = CType(4, Janus.Windows.GridEX.CellToolTip)
        Me.gridArticoli.ColumnAutoResize = True
        gridArticoli_DesignTimeLayout.LayoutString = resources.GetString("gridArticoli_DesignTimeLayout.LayoutString")
        Me.gridArticoli.DesignTimeLayout = gridArticoli_DesignTimeLayout
        Me.gridArticoli.EmptyRows = True
        Me.gridArticoli.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.gridArticoli.GroupByBoxVisible = False
        Me.gridArticoli.HeaderFormatStyle.FontSize = 8.0!
        Me.gridArticoli.HideSelection = CType(2, Janus.Windows.GridEX.HideSelection)
        Me.gridArticoli.ImageList = Me.ImageList1
        Me.gridArticoli.Location = New System.Drawing.Point(9, 18)
        Me.gridArticoli.Name = "gridArticoli"
        Me.gridArticoli.NewRowEnterKeyBehavior = CType(4, Janus.Windows.GridEX.NewRowEnterKeyBehavior)
        Me.gridArticoli.NewRowPosition = CType(2, Janus.Windows.GridEX.NewRowPosition)
        Me.gridArticoli.RowFormatStyle.FontSize = 9.0!
        Me.gridArticoli.RowHeaders = Janus.Windows.GridEX.InheritableBoolean.True
        Me.gridArticoli.SelectedInactiveFormatStyle.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.gridArticoli.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
        Me.gridArticoli.Size = New System.Drawing.Size(1170, 80)
        Me.gridArticoli.TabIndex = 0
        Me.gridArticoli.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.ColumnNavigation
        Me.gridArticoli.TotalRow = Janus.Windows.GridEX.InheritableBoolean.True
        Me.gridArticoli.TotalRowFormatStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.gridArticoli.TotalRowPosition = CType(1, Janus.Windows.GridEX.TotalRowPosition)
        Me.gridArticoli.UpdateMode = Janus.Windows.GridEX.UpdateMode.CellUpdate
        Me.gridArticoli.UpdateOnLeave = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Revenue_16x16.png")
        Me.ImageList1.Images.SetKeyName(1, "employee.png")
        '
        'gNegozio
        '
        Me.gNegozio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gNegozio.BackColor = System.Drawing.Color.Transparent
        Me.gNegozio.Controls.Add(Me.txtDescrizioneAggiuntiva)
        Me.gNegozio.Controls.Add(Label20)
        Me.gNegozio.Controls.Add(Me.chkStampaScontrinoSupplementareAggiuntivo)
        Me.gNegozio.Controls.Add(Me.chkStampaScontrinoSupplementareCortesia)
        Me.gNegozio.Controls.Add(Me.cmbIDOperatore)
        Me.gNegozio.Controls.Add(Me.chkFiscale)
        Me.gNegozio.Controls.Add(Me.lblNScontrinoCassa)
        Me.gNegozio.Controls.Add(Me.NumeroScontrinoCassaLabel)
        Me.gNegozio.Controls.Add(Me.lblNCassa)
        Me.gNegozio.Controls.Add(Me.lblDataSC)
        Me.gNegozio.Controls.Add(Label7)
        Me.gNegozio.Controls.Add(Label6)
        Me.gNegozio.Controls.Add(Me.lblNegozio)
        Me.gNegozio.Controls.Add(Label2)
        Me.gNegozio.Controls.Add(Label1)
        Me.gNegozio.Location = New System.Drawing.Point(6, 3)
        Me.gNegozio.Name = "gNegozio"
        Me.gNegozio.Size = New System.Drawing.Size(1188, 73)
        Me.gNegozio.TabIndex = 3
        Me.gNegozio.Text = "Dati Testata"
        Me.gNegozio.VisualStyle = CType(3, Janus.Windows.UI.Dock.PanelVisualStyle)
        '
        'txtDescrizioneAggiuntiva
        '
        Me.txtDescrizioneAggiuntiva.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDescrizioneAggiuntiva.DisabledBackColor = System.Drawing.SystemColors.Window
        Me.txtDescrizioneAggiuntiva.DisabledForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDescrizioneAggiuntiva.Location = New System.Drawing.Point(1025, 46)
        Me.txtDescrizioneAggiuntiva.Name = "txtDescrizioneAggiuntiva"
        Me.txtDescrizioneAggiuntiva.Size = New System.Drawing.Size(155, 21)
        Me.txtDescrizioneAggiuntiva.TabIndex = 58
        Me.txtDescrizioneAggiuntiva.TabStop = False
        '
        'chkStampaScontrinoSupplementareAggiuntivo
        '
        Me.chkStampaScontrinoSupplementareAggiuntivo.Location = New System.Drawing.Point(830, 45)
        Me.chkStampaScontrinoSupplementareAggiuntivo.Name = "chkStampaScontrinoSupplementareAggiuntivo"
        Me.chkStampaScontrinoSupplementareAggiuntivo.Size = New System.Drawing.Size(153, 23)
        Me.chkStampaScontrinoSupplementareAggiuntivo.TabIndex = 178
        Me.chkStampaScontrinoSupplementareAggiuntivo.Text = "Scontrino Supplementare"
        Me.chkStampaScontrinoSupplementareAggiuntivo.Visible = False
        '
        'chkStampaScontrinoSupplementareCortesia
        '
        Me.chkStampaScontrinoSupplementareCortesia.Location = New System.Drawing.Point(690, 45)
        Me.chkStampaScontrinoSupplementareCortesia.Name = "chkStampaScontrinoSupplementareCortesia"
        Me.chkStampaScontrinoSupplementareCortesia.Size = New System.Drawing.Size(120, 23)
        Me.chkStampaScontrinoSupplementareCortesia.TabIndex = 177
        Me.chkStampaScontrinoSupplementareCortesia.Text = "Scontrino di Cortesia"
        Me.chkStampaScontrinoSupplementareCortesia.Visible = False
        '
        'cmbIDOperatore
        '
        Me.cmbIDOperatore.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        cmbIDOperatore_DesignTimeLayout.LayoutString = resources.GetString("cmbIDOperatore_DesignTimeLayout.LayoutString")
        Me.cmbIDOperatore.DesignTimeLayout = cmbIDOperatore_DesignTimeLayout
        Me.cmbIDOperatore.DisplayMember = "Nome"
        Me.cmbIDOperatore.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbIDOperatore.Location = New System.Drawing.Point(454, 17)
        Me.cmbIDOperatore.Name = "cmbIDOperatore"
        Me.cmbIDOperatore.SelectedIndex = -1
        Me.cmbIDOperatore.SelectedItem = Nothing
        Me.cmbIDOperatore.Size = New System.Drawing.Size(725, 23)
        Me.cmbIDOperatore.TabIndex = 54
        Me.cmbIDOperatore.ValueMember = "ID"
        '
        'chkFiscale
        '
        Me.chkFiscale.Location = New System.Drawing.Point(390, 47)
        Me.chkFiscale.Name = "chkFiscale"
        Me.chkFiscale.Size = New System.Drawing.Size(112, 18)
        Me.chkFiscale.TabIndex = 2
        Me.chkFiscale.Text = "Scontrino Fiscale"
        '
        'lblNScontrinoCassa
        '
        Me.lblNScontrinoCassa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNScontrinoCassa.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNScontrinoCassa.Location = New System.Drawing.Point(619, 47)
        Me.lblNScontrinoCassa.Name = "lblNScontrinoCassa"
        Me.lblNScontrinoCassa.Size = New System.Drawing.Size(66, 18)
        Me.lblNScontrinoCassa.TabIndex = 53
        Me.lblNScontrinoCassa.Text = "0"
        Me.lblNScontrinoCassa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNScontrinoCassa.Visible = False
        '
        'lblNCassa
        '
        Me.lblNCassa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNCassa.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNCassa.Location = New System.Drawing.Point(286, 47)
        Me.lblNCassa.Name = "lblNCassa"
        Me.lblNCassa.Size = New System.Drawing.Size(66, 18)
        Me.lblNCassa.TabIndex = 30
        Me.lblNCassa.Text = "0"
        Me.lblNCassa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDataSC
        '
        Me.lblDataSC.BackColor = System.Drawing.Color.Transparent
        Me.lblDataSC.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataSC.Location = New System.Drawing.Point(69, 47)
        Me.lblDataSC.Name = "lblDataSC"
        Me.lblDataSC.Size = New System.Drawing.Size(149, 18)
        Me.lblDataSC.TabIndex = 2
        Me.lblDataSC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNegozio
        '
        Me.lblNegozio.BackColor = System.Drawing.Color.Transparent
        Me.lblNegozio.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNegozio.Location = New System.Drawing.Point(69, 20)
        Me.lblNegozio.Name = "lblNegozio"
        Me.lblNegozio.Size = New System.Drawing.Size(312, 18)
        Me.lblNegozio.TabIndex = 51
        Me.lblNegozio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Separator1
        '
        Me.Separator1.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator1.Key = "Separator"
        Me.Separator1.Name = "Separator1"
        '
        'gTotaliScontrino
        '
        Me.gTotaliScontrino.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gTotaliScontrino.BackColor = System.Drawing.Color.Transparent
        Me.gTotaliScontrino.Controls.Add(Me.edNote)
        Me.gTotaliScontrino.Controls.Add(Label13)
        Me.gTotaliScontrino.Controls.Add(Me.edTotaleScontato)
        Me.gTotaliScontrino.Controls.Add(Label10)
        Me.gTotaliScontrino.Controls.Add(Me.edDeduzione)
        Me.gTotaliScontrino.Controls.Add(Label12)
        Me.gTotaliScontrino.Location = New System.Drawing.Point(6, 209)
        Me.gTotaliScontrino.Name = "gTotaliScontrino"
        Me.gTotaliScontrino.Size = New System.Drawing.Size(1188, 44)
        Me.gTotaliScontrino.TabIndex = 23
        Me.gTotaliScontrino.Text = "Dati Pagamento effettuato"
        Me.gTotaliScontrino.Visible = False
        Me.gTotaliScontrino.VisualStyle = CType(3, Janus.Windows.UI.Dock.PanelVisualStyle)
        '
        'edNote
        '
        Me.edNote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edNote.DisabledBackColor = System.Drawing.SystemColors.Window
        Me.edNote.DisabledForeColor = System.Drawing.SystemColors.WindowText
        Me.edNote.Location = New System.Drawing.Point(390, 16)
        Me.edNote.Multiline = True
        Me.edNote.Name = "edNote"
        Me.edNote.ReadOnly = True
        Me.edNote.Size = New System.Drawing.Size(790, 21)
        Me.edNote.TabIndex = 56
        Me.edNote.TabStop = False
        '
        'edTotaleScontato
        '
        Me.edTotaleScontato.BackColor = System.Drawing.Color.White
        Me.edTotaleScontato.DecimalDigits = 2
        Me.edTotaleScontato.DisabledBackColor = System.Drawing.SystemColors.Window
        Me.edTotaleScontato.DisabledForeColor = System.Drawing.SystemColors.WindowText
        Me.edTotaleScontato.EditMode = CType(1, Janus.Windows.GridEX.NumericEditMode)
        Me.edTotaleScontato.Enabled = False
        Me.edTotaleScontato.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edTotaleScontato.FormatMask = CType(1, Janus.Windows.GridEX.NumericEditFormatMask)
        Me.edTotaleScontato.FormatString = "0.00"
        Me.edTotaleScontato.Location = New System.Drawing.Point(186, 16)
        Me.edTotaleScontato.Name = "edTotaleScontato"
        Me.edTotaleScontato.ReadOnly = True
        Me.edTotaleScontato.Size = New System.Drawing.Size(107, 22)
        Me.edTotaleScontato.TabIndex = 52
        Me.edTotaleScontato.TabStop = False
        Me.edTotaleScontato.Text = "0,00"
        Me.edTotaleScontato.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'edDeduzione
        '
        Me.edDeduzione.BackColor = System.Drawing.Color.White
        Me.edDeduzione.ButtonFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edDeduzione.DecimalDigits = 2
        Me.edDeduzione.DisabledBackColor = System.Drawing.SystemColors.Window
        Me.edDeduzione.DisabledForeColor = System.Drawing.SystemColors.WindowText
        Me.edDeduzione.EditMode = CType(1, Janus.Windows.GridEX.NumericEditMode)
        Me.edDeduzione.Enabled = False
        Me.edDeduzione.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edDeduzione.FormatMask = CType(1, Janus.Windows.GridEX.NumericEditFormatMask)
        Me.edDeduzione.FormatString = "0.00"
        Me.edDeduzione.Location = New System.Drawing.Point(56, 16)
        Me.edDeduzione.Name = "edDeduzione"
        Me.edDeduzione.ReadOnly = True
        Me.edDeduzione.Size = New System.Drawing.Size(56, 22)
        Me.edDeduzione.TabIndex = 50
        Me.edDeduzione.TabStop = False
        Me.edDeduzione.Text = "0,00"
        Me.edDeduzione.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'dlgApriFileBarcode
        '
        Me.dlgApriFileBarcode.DefaultExt = "txt"
        Me.dlgApriFileBarcode.RestoreDirectory = True
        Me.dlgApriFileBarcode.Title = "Seleziona l'elenco dei Barcode"
        '
        'dlgSalvaFileBarcode
        '
        Me.dlgSalvaFileBarcode.DefaultExt = "txt"
        Me.dlgSalvaFileBarcode.FileName = "EsportBarcode"
        Me.dlgSalvaFileBarcode.Filter = "File TXT|*.txt"
        '
        'Separator7
        '
        Me.Separator7.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator7.Key = "Separator"
        Me.Separator7.Name = "Separator7"
        '
        'tmrImpostaVideoDefault
        '
        Me.tmrImpostaVideoDefault.Interval = 3000
        '
        'Salva
        '
        Me.Salva.CommandType = CType(5, Janus.Windows.UI.CommandBars.CommandType)
        Me.Salva.ControlValue = ""
        Me.Salva.IsEditableControl = Janus.Windows.UI.InheritableBoolean.[True]
        Me.Salva.Key = "Salva"
        Me.Salva.Name = "Salva"
        Me.Salva.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.Salva.Text = "Conferma"
        '
        'Esci
        '
        Me.Esci.Key = "Esci"
        Me.Esci.Name = "Esci"
        Me.Esci.Shortcut = System.Windows.Forms.Shortcut.F4
        '
        'ScontoRiga
        '
        Me.ScontoRiga.Key = "ScontoRiga"
        Me.ScontoRiga.Name = "ScontoRiga"
        Me.ScontoRiga.Shortcut = System.Windows.Forms.Shortcut.F2
        Me.ScontoRiga.Text = "Sconto RIGA - F2"
        '
        'ScontoRighe
        '
        Me.ScontoRighe.Key = "ScontoRighe"
        Me.ScontoRighe.Name = "ScontoRighe"
        Me.ScontoRighe.Shortcut = System.Windows.Forms.Shortcut.F3
        Me.ScontoRighe.Text = "Sconto RIGHE - F3"
        '
        'TipoAzione
        '
        Me.TipoAzione.Key = "TipoAzione"
        Me.TipoAzione.Name = "TipoAzione"
        Me.TipoAzione.Shortcut = System.Windows.Forms.Shortcut.F6
        Me.TipoAzione.Text = "RES/OMG/VEN - F6"
        '
        'CancellaRiga
        '
        Me.CancellaRiga.Key = "CancellaRiga"
        Me.CancellaRiga.Name = "CancellaRiga"
        Me.CancellaRiga.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.CancellaRiga.Text = "CANCELLA - F5"
        '
        'Importo
        '
        Me.Importo.Key = "Importo"
        Me.Importo.Name = "Importo"
        Me.Importo.Shortcut = System.Windows.Forms.Shortcut.F7
        Me.Importo.Text = "PREZZO - F7"
        '
        'SCFiscale
        '
        Me.SCFiscale.Key = "SCFiscale"
        Me.SCFiscale.Name = "SCFiscale"
        Me.SCFiscale.Shortcut = System.Windows.Forms.Shortcut.F9
        Me.SCFiscale.Text = "Sc. Fiscale - F9"
        Me.SCFiscale.Visible = Janus.Windows.UI.InheritableBoolean.[False]
        '
        'Totali
        '
        Me.Totali.Key = "Totali"
        Me.Totali.Name = "Totali"
        Me.Totali.Shortcut = System.Windows.Forms.Shortcut.F8
        Me.Totali.Text = "Incasso - F8"
        '
        'RipetiArticolo
        '
        Me.RipetiArticolo.ControlWidth = 100
        Me.RipetiArticolo.ImageAlignment = CType(7, Janus.Windows.UI.CommandBars.ContentAlignment)
        Me.RipetiArticolo.Key = "RipetiArticolo"
        Me.RipetiArticolo.Name = "RipetiArticolo"
        Me.RipetiArticolo.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.RipetiArticolo.Text = "Ultimo F1"
        Me.RipetiArticolo.TextAlignment = CType(4, Janus.Windows.UI.CommandBars.ContentAlignment)
        Me.RipetiArticolo.TextImageRelation = CType(3, Janus.Windows.UI.CommandBars.TextImageRelation)
        '
        'Giacenza
        '
        Me.Giacenza.Key = "Giacenza"
        Me.Giacenza.Name = "Giacenza"
        Me.Giacenza.Shortcut = System.Windows.Forms.Shortcut.F9
        Me.Giacenza.Text = "Giacenza - F9"
        '
        'ImportaFile
        '
        Me.ImportaFile.Key = "ImportaFile"
        Me.ImportaFile.Name = "ImportaFile"
        Me.ImportaFile.Shortcut = System.Windows.Forms.Shortcut.F11
        Me.ImportaFile.Text = "<= Da File - F11"
        '
        'EsportaElenco
        '
        Me.EsportaElenco.Key = "EsportaElenco"
        Me.EsportaElenco.Name = "EsportaElenco"
        Me.EsportaElenco.Shortcut = System.Windows.Forms.Shortcut.ShiftF11
        Me.EsportaElenco.Text = "=> A File - Sh+F11"
        '
        'cmdCercaPerCategoria
        '
        Me.cmdCercaPerCategoria.Key = "cmdCercaPerCategoria"
        Me.cmdCercaPerCategoria.Name = "cmdCercaPerCategoria"
        Me.cmdCercaPerCategoria.Shortcut = System.Windows.Forms.Shortcut.F12
        Me.cmdCercaPerCategoria.Text = "Categoria - F12"
        '
        'CommandPerAltezza
        '
        Me.CommandPerAltezza.Key = "CommandPerAltezza"
        Me.CommandPerAltezza.Name = "CommandPerAltezza"
        Me.CommandPerAltezza.Size = New System.Drawing.Size(0, 50)
        '
        'cmdCambiaOperatore
        '
        Me.cmdCambiaOperatore.Key = "cmdCambiaOperatore"
        Me.cmdCambiaOperatore.Name = "cmdCambiaOperatore"
        Me.cmdCambiaOperatore.Shortcut = System.Windows.Forms.Shortcut.ShiftF6
        Me.cmdCambiaOperatore.Text = "Operatore - Sh+F6"
        '
        'RipetiArticolo1
        '
        Me.RipetiArticolo1.Key = "RipetiArticolo"
        Me.RipetiArticolo1.Name = "RipetiArticolo1"
        '
        'Separator9
        '
        Me.Separator9.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator9.Key = "Separator"
        Me.Separator9.Name = "Separator9"
        '
        'ScontoRiga1
        '
        Me.ScontoRiga1.Key = "ScontoRiga"
        Me.ScontoRiga1.Name = "ScontoRiga1"
        '
        'ScontoRighe1
        '
        Me.ScontoRighe1.Key = "ScontoRighe"
        Me.ScontoRighe1.Name = "ScontoRighe1"
        '
        'Separator4
        '
        Me.Separator4.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator4.Key = "Separator"
        Me.Separator4.Name = "Separator4"
        '
        'CancellaRiga1
        '
        Me.CancellaRiga1.Key = "CancellaRiga"
        Me.CancellaRiga1.Name = "CancellaRiga1"
        '
        'Separator5
        '
        Me.Separator5.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator5.Key = "Separator"
        Me.Separator5.Name = "Separator5"
        '
        'TipoAzione1
        '
        Me.TipoAzione1.Key = "TipoAzione"
        Me.TipoAzione1.Name = "TipoAzione1"
        '
        'Separator6
        '
        Me.Separator6.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator6.Key = "Separator"
        Me.Separator6.Name = "Separator6"
        '
        'Importo1
        '
        Me.Importo1.Key = "Importo"
        Me.Importo1.Name = "Importo1"
        '
        'Separator2
        '
        Me.Separator2.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator2.Key = "Separator"
        Me.Separator2.Name = "Separator2"
        '
        'Totali1
        '
        Me.Totali1.Key = "Totali"
        Me.Totali1.Name = "Totali1"
        '
        'Separator8
        '
        Me.Separator8.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator8.Key = "Separator"
        Me.Separator8.Name = "Separator8"
        '
        'Giacenza1
        '
        Me.Giacenza1.Key = "Giacenza"
        Me.Giacenza1.Name = "Giacenza1"
        '
        'Separator10
        '
        Me.Separator10.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator10.Key = "Separator"
        Me.Separator10.Name = "Separator10"
        '
        'ImportaFile1
        '
        Me.ImportaFile1.Key = "ImportaFile"
        Me.ImportaFile1.Name = "ImportaFile1"
        '
        'EsportaElenco1
        '
        Me.EsportaElenco1.Key = "EsportaElenco"
        Me.EsportaElenco1.Name = "EsportaElenco1"
        '
        'Separator3
        '
        Me.Separator3.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator3.Key = "Separator"
        Me.Separator3.Name = "Separator3"
        '
        'cmdCercaPerCategoria1
        '
        Me.cmdCercaPerCategoria1.Key = "cmdCercaPerCategoria"
        Me.cmdCercaPerCategoria1.Name = "cmdCercaPerCategoria1"
        '
        'Separator13
        '
        Me.Separator13.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator13.Key = "Separator"
        Me.Separator13.Name = "Separator13"
        '
        'cmdCambiaOperatore1
        '
        Me.cmdCambiaOperatore1.Key = "cmdCambiaOperatore"
        Me.cmdCambiaOperatore1.Name = "cmdCambiaOperatore1"
        '
        'btnEsci
        '
        Me.btnEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsci.Image = My.Resources.Resources.button_cancel_24
        Me.btnEsci.Location = New System.Drawing.Point(1092, 270)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(102, 32)
        Me.btnEsci.TabIndex = 4
        Me.btnEsci.Text = "Esci - F4"
        Me.btnEsci.VisualStyle = CType(5, Janus.Windows.UI.VisualStyle)
        '
        'btnSalva
        '
        Me.btnSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalva.Image = My.Resources.Resources.bottone_ok_24
        Me.btnSalva.Location = New System.Drawing.Point(984, 270)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(102, 32)
        Me.btnSalva.TabIndex = 3
        Me.btnSalva.Text = "Conferma - F10"
        Me.btnSalva.VisualStyle = CType(5, Janus.Windows.UI.VisualStyle)
        '
        'grpStatistiche
        '
        Me.grpStatistiche.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpStatistiche.BackColor = System.Drawing.Color.Transparent
        Me.grpStatistiche.Controls.Add(Me.TableLayoutPanel1)
        Me.grpStatistiche.Location = New System.Drawing.Point(343, 254)
        Me.grpStatistiche.Name = "grpStatistiche"
        Me.grpStatistiche.Size = New System.Drawing.Size(487, 50)
        Me.grpStatistiche.TabIndex = 54
        Me.grpStatistiche.Visible = False
        Me.grpStatistiche.VisualStyle = CType(3, Janus.Windows.UI.Dock.PanelVisualStyle)
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 6
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Statistica2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Statistica1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Statistica3, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Statistica4, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Statistica5, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnAggiornaStatistiche, 5, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 8)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(481, 39)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Statistica2
        '
        Me.Statistica2.BackColor = System.Drawing.Color.Transparent
        Me.Statistica2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statistica2.Location = New System.Drawing.Point(93, 3)
        Me.Statistica2.Name = "Statistica2"
        Me.Statistica2.Size = New System.Drawing.Size(84, 33)
        Me.Statistica2.TabIndex = 68
        '
        'Statistica1
        '
        Me.Statistica1.BackColor = System.Drawing.Color.Transparent
        Me.Statistica1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statistica1.Location = New System.Drawing.Point(3, 3)
        Me.Statistica1.Name = "Statistica1"
        Me.Statistica1.Size = New System.Drawing.Size(84, 33)
        Me.Statistica1.TabIndex = 63
        '
        'Statistica3
        '
        Me.Statistica3.BackColor = System.Drawing.Color.Transparent
        Me.Statistica3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statistica3.Location = New System.Drawing.Point(183, 3)
        Me.Statistica3.Name = "Statistica3"
        Me.Statistica3.Size = New System.Drawing.Size(84, 33)
        Me.Statistica3.TabIndex = 64
        '
        'Statistica4
        '
        Me.Statistica4.BackColor = System.Drawing.Color.Transparent
        Me.Statistica4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statistica4.Location = New System.Drawing.Point(273, 3)
        Me.Statistica4.Name = "Statistica4"
        Me.Statistica4.Size = New System.Drawing.Size(84, 33)
        Me.Statistica4.TabIndex = 65
        '
        'Statistica5
        '
        Me.Statistica5.BackColor = System.Drawing.Color.Transparent
        Me.Statistica5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Statistica5.Location = New System.Drawing.Point(363, 3)
        Me.Statistica5.Name = "Statistica5"
        Me.Statistica5.Size = New System.Drawing.Size(84, 33)
        Me.Statistica5.TabIndex = 66
        '
        'btnAggiornaStatistiche
        '
        Me.btnAggiornaStatistiche.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnAggiornaStatistiche.Image = My.Resources.Resources.sync_24
        Me.btnAggiornaStatistiche.ImageSize = New System.Drawing.Size(20, 20)
        Me.btnAggiornaStatistiche.Location = New System.Drawing.Point(453, 7)
        Me.btnAggiornaStatistiche.Name = "btnAggiornaStatistiche"
        Me.btnAggiornaStatistiche.Size = New System.Drawing.Size(25, 25)
        Me.btnAggiornaStatistiche.TabIndex = 62
        Me.btnAggiornaStatistiche.VisualStyle = CType(5, Janus.Windows.UI.VisualStyle)
        '
        'cmdApplicaPromo
        '
        Me.cmdApplicaPromo.Key = "cmdApplicaPromo"
        Me.cmdApplicaPromo.Name = "cmdApplicaPromo"
        Me.cmdApplicaPromo.Shortcut = System.Windows.Forms.Shortcut.ShiftF7
        Me.cmdApplicaPromo.Text = "APPL. Prom. - Sh+F7"
        '
        'cmdStornaPromo
        '
        Me.cmdStornaPromo.Key = "cmdStornaPromo"
        Me.cmdStornaPromo.Name = "cmdStornaPromo"
        Me.cmdStornaPromo.Shortcut = System.Windows.Forms.Shortcut.ShiftF8
        Me.cmdStornaPromo.Text = "STOR. Prom. - Sh+F8"
        '
        'Separator14
        '
        Me.Separator14.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator14.Key = "Separator"
        Me.Separator14.Name = "Separator14"
        '
        'cmdApplicaPromo1
        '
        Me.cmdApplicaPromo1.Key = "cmdApplicaPromo"
        Me.cmdApplicaPromo1.Name = "cmdApplicaPromo1"
        '
        'cmdStornaPromo1
        '
        Me.cmdStornaPromo1.Key = "cmdStornaPromo"
        Me.cmdStornaPromo1.Name = "cmdStornaPromo1"
        '
        'Separator15
        '
        Me.Separator15.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator15.Key = "Separator"
        Me.Separator15.Name = "Separator15"
        '
        'cmdAperturaCassetto
        '
        Me.cmdAperturaCassetto.Key = "cmdAperturaCassetto"
        Me.cmdAperturaCassetto.Name = "cmdAperturaCassetto"
        Me.cmdAperturaCassetto.Text = "Cassetto"
        '
        'cmdChiusuraFiscale
        '
        Me.cmdChiusuraFiscale.Key = "cmdChiusuraFiscale"
        Me.cmdChiusuraFiscale.Name = "cmdChiusuraFiscale"
        Me.cmdChiusuraFiscale.Text = "Ch. Fiscale"
        '
        'cmdUltimoScontrino
        '
        Me.cmdUltimoScontrino.Key = "cmdUltimoScontrino"
        Me.cmdUltimoScontrino.Name = "cmdUltimoScontrino"
        Me.cmdUltimoScontrino.Text = "Ult. Scontrino"
        '
        'cmdStampaGiornata
        '
        Me.cmdStampaGiornata.Key = "cmdStampaGiornata"
        Me.cmdStampaGiornata.Name = "cmdStampaGiornata"
        Me.cmdStampaGiornata.Text = "Stampa Giornata"
        '
        'cmdFinanziarioGenerale
        '
        Me.cmdFinanziarioGenerale.CommandStyle = CType(2, Janus.Windows.UI.CommandBars.CommandStyle)
        Me.cmdFinanziarioGenerale.CommandType = CType(8, Janus.Windows.UI.CommandBars.CommandType)
        Me.cmdFinanziarioGenerale.IsEditableControl = Janus.Windows.UI.InheritableBoolean.[True]
        Me.cmdFinanziarioGenerale.Key = "cmdFinanziarioGenerale"
        Me.cmdFinanziarioGenerale.Name = "cmdFinanziarioGenerale"
        Me.cmdFinanziarioGenerale.Text = "Finanziario"
        '
        'imgMenu
        '
        Me.imgMenu.ImageStream = CType(resources.GetObject("imgMenu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgMenu.TransparentColor = System.Drawing.Color.Transparent
        Me.imgMenu.Images.SetKeyName(0, "Cassetto")
        Me.imgMenu.Images.SetKeyName(1, "Chiusura")
        Me.imgMenu.Images.SetKeyName(2, "Scontrino")
        Me.imgMenu.Images.SetKeyName(3, "Giornata")
        Me.imgMenu.Images.SetKeyName(4, "Esporta")
        Me.imgMenu.Images.SetKeyName(5, "Importa")
        Me.imgMenu.Images.SetKeyName(6, "coin.png")
        '
        'cmdViewCassa
        '
        Me.cmdViewCassa.CommandManager = Me.cmdViewManager
        Me.cmdViewCassa.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.cmdAperturaCassetto1, Me.Separator17, Me.cmdChiusuraFiscale1, Me.Separator18, Me.cmdUltimoScontrino1, Me.Separator19, Me.cmdStampaGiornata1, Me.Separator20, Me.cmdGenerale})
        Me.cmdViewCassa.FullRow = True
        Me.cmdViewCassa.ImageList = Me.imgMenu
        Me.cmdViewCassa.Key = "cmdViewCassa"
        Me.cmdViewCassa.Location = New System.Drawing.Point(0, 58)
        Me.cmdViewCassa.Name = "cmdViewCassa"
        Me.cmdViewCassa.RowIndex = 1
        Me.cmdViewCassa.Size = New System.Drawing.Size(1210, 26)
        Me.cmdViewCassa.Text = "CommandBar1"
        Me.cmdViewCassa.VisualStyle = CType(4, Janus.Windows.UI.VisualStyle)
        Me.cmdViewCassa.Wrappable = Janus.Windows.UI.InheritableBoolean.True
        '
        'cmdAperturaCassetto1
        '
        Me.cmdAperturaCassetto1.CommandStyle = CType(2, Janus.Windows.UI.CommandBars.CommandStyle)
        Me.cmdAperturaCassetto1.ImageIndex = 0
        Me.cmdAperturaCassetto1.Key = "cmdAperturaCassetto"
        Me.cmdAperturaCassetto1.Name = "cmdAperturaCassetto1"
        Me.cmdAperturaCassetto1.TagString = "Apertura Cassetto"
        '
        'Separator17
        '
        Me.Separator17.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator17.Key = "Separator"
        Me.Separator17.Name = "Separator17"
        '
        'cmdChiusuraFiscale1
        '
        Me.cmdChiusuraFiscale1.CommandStyle = CType(2, Janus.Windows.UI.CommandBars.CommandStyle)
        Me.cmdChiusuraFiscale1.ImageIndex = 1
        Me.cmdChiusuraFiscale1.Key = "cmdChiusuraFiscale"
        Me.cmdChiusuraFiscale1.Name = "cmdChiusuraFiscale1"
        Me.cmdChiusuraFiscale1.ToolTipText = "Stampa Chiusura Fiscale"
        '
        'Separator18
        '
        Me.Separator18.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator18.Key = "Separator"
        Me.Separator18.Name = "Separator18"
        '
        'cmdUltimoScontrino1
        '
        Me.cmdUltimoScontrino1.CommandStyle = CType(2, Janus.Windows.UI.CommandBars.CommandStyle)
        Me.cmdUltimoScontrino1.ImageIndex = 2
        Me.cmdUltimoScontrino1.Key = "cmdUltimoScontrino"
        Me.cmdUltimoScontrino1.Name = "cmdUltimoScontrino1"
        Me.cmdUltimoScontrino1.ToolTipText = "Stampa ultimo scontrino"
        '
        'Separator19
        '
        Me.Separator19.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator19.Key = "Separator"
        Me.Separator19.Name = "Separator19"
        '
        'cmdStampaGiornata1
        '
        Me.cmdStampaGiornata1.CommandStyle = CType(2, Janus.Windows.UI.CommandBars.CommandStyle)
        Me.cmdStampaGiornata1.ImageIndex = 3
        Me.cmdStampaGiornata1.Key = "cmdStampaGiornata"
        Me.cmdStampaGiornata1.Name = "cmdStampaGiornata1"
        Me.cmdStampaGiornata1.ToolTipText = "Stampa tutti gli scontrini della data selezioanata"
        '
        'Separator20
        '
        Me.Separator20.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator20.Key = "Separator"
        Me.Separator20.Name = "Separator20"
        '
        'cmdGenerale
        '
        Me.cmdGenerale.CommandStyle = CType(2, Janus.Windows.UI.CommandBars.CommandStyle)
        Me.cmdGenerale.ImageIndex = 6
        Me.cmdGenerale.Key = "cmdFinanziarioGenerale"
        Me.cmdGenerale.Name = "cmdGenerale"
        '
        'DatiReso
        '
        Me.DatiReso.Key = "DatiReso"
        Me.DatiReso.Name = "DatiReso"
        Me.DatiReso.Shortcut = System.Windows.Forms.Shortcut.ShiftF5
        Me.DatiReso.Text = "Dati Reso - Sh+F5"
        '
        'DatiReso1
        '
        Me.DatiReso1.Key = "DatiReso"
        Me.DatiReso1.Name = "DatiReso1"
        '
        'Separator21
        '
        Me.Separator21.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator21.Key = "Separator"
        Me.Separator21.Name = "Separator21"
        '
        'Omaggio
        '
        Me.Omaggio.Key = "Omaggio"
        Me.Omaggio.Name = "Omaggio"
        Me.Omaggio.Shortcut = System.Windows.Forms.Shortcut.ShiftF9
        Me.Omaggio.Text = "OMG/VEN - Sh+F9"
        '
        'Omaggio1
        '
        Me.Omaggio1.Key = "Omaggio"
        Me.Omaggio1.Name = "Omaggio1"
        '
        'pnlTouch
        '
        Me.pnlTouch.AllowPanelDrop = Janus.Windows.UI.InheritableBoolean.[False]
        Me.pnlTouch.AllowResize = Janus.Windows.UI.InheritableBoolean.[True]
        Me.pnlTouch.CaptionDoubleClickAction = CType(1, Janus.Windows.UI.Dock.CaptionDoubleClickAction)
        Me.pnlTouch.Closed = True
        Me.pnlTouch.GroupStyle = CType(1, Janus.Windows.UI.Dock.PanelGroupStyle)
        Me.pnlTouch.Location = New System.Drawing.Point(3, 87)
        Me.pnlTouch.Name = "pnlTouch"
        Me.pnlTouch.Size = New System.Drawing.Size(433, 329)
        Me.pnlTouch.TabIndex = 4
        Me.pnlTouch.Text = "Articoli"
        '
        'pnlCategorie
        '
        Me.pnlCategorie.Location = New System.Drawing.Point(0, 22)
        Me.pnlCategorie.Name = "pnlCategorie"
        Me.pnlCategorie.Size = New System.Drawing.Size(123, 307)
        Me.pnlCategorie.TabIndex = 4
        Me.pnlCategorie.Text = "Categorie"
        '
        'pnlArticoli
        '
        Me.pnlArticoli.InnerContainer = Me.pnlArticoliContainer
        Me.pnlArticoli.Location = New System.Drawing.Point(127, 22)
        Me.pnlArticoli.Name = "pnlArticoli"
        Me.pnlArticoli.Size = New System.Drawing.Size(302, 307)
        Me.pnlArticoli.TabIndex = 4
        Me.pnlArticoli.Text = "Articoli"
        '
        'pnlArticoliContainer
        '
        Me.pnlArticoliContainer.Controls.Add(Me.grigliaTouchArticoli)
        Me.pnlArticoliContainer.Location = New System.Drawing.Point(0, 0)
        Me.pnlArticoliContainer.Name = "pnlArticoliContainer"
        Me.pnlArticoliContainer.Size = New System.Drawing.Size(302, 307)
        Me.pnlArticoliContainer.TabIndex = 0
        '
        'grigliaTouchArticoli
        '
        Me.grigliaTouchArticoli.AutoScroll = True
        Me.grigliaTouchArticoli.BackColor = System.Drawing.Color.Transparent
        Me.grigliaTouchArticoli.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grigliaTouchArticoli.Location = New System.Drawing.Point(0, 0)
        Me.grigliaTouchArticoli.Name = "grigliaTouchArticoli"
        Me.grigliaTouchArticoli.Size = New System.Drawing.Size(302, 307)
        Me.grigliaTouchArticoli.TabIndex = 0
        '
        'cmdApriTouch
        '
        Me.cmdApriTouch.Key = "cmdApriTouch"
        Me.cmdApriTouch.Name = "cmdApriTouch"
        Me.cmdApriTouch.Text = "Apri Touch"
        '
        'cmdApriTouch1
        '
        Me.cmdApriTouch1.Key = "cmdApriTouch"
        Me.cmdApriTouch1.Name = "cmdApriTouch1"
        '
        'chkParziale
        '
        Me.chkParziale.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkParziale.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkParziale.Image = My.Resources.Resources.Bolla_32_32
        Me.chkParziale.Location = New System.Drawing.Point(880, 270)
        Me.chkParziale.Name = "chkParziale"
        Me.chkParziale.Size = New System.Drawing.Size(90, 30)
        Me.chkParziale.TabIndex = 55
        Me.chkParziale.Text = "PARZIALE"
        Me.chkParziale.TextAlignment = CType(2, Janus.Windows.EditControls.TextAlignment)
        Me.chkParziale.VisualStyle = CType(5, Janus.Windows.UI.VisualStyle)
        '
        'Separator11
        '
        Me.Separator11.CommandType = Janus.Windows.UI.CommandBars.CommandType.Separator
        Me.Separator11.Key = "Separator"
        Me.Separator11.Name = "Separator11"
        '
        'StampaComanda
        '
        Me.StampaComanda.Key = "StampaComanda"
        Me.StampaComanda.Name = "StampaComanda"
        Me.StampaComanda.Text = "Comanda"
        '
        'StampaComanda1
        '
        Me.StampaComanda1.Key = "StampaComanda"
        Me.StampaComanda1.Name = "StampaComanda1"
        '
        'ApriVistaTavoli
        '
        Me.ApriVistaTavoli.Key = "ApriVistaTavoli"
        Me.ApriVistaTavoli.Name = "ApriVistaTavoli"
        Me.ApriVistaTavoli.Text = "Tavoli"
        '
        'ApriVistaTavoli1
        '
        Me.ApriVistaTavoli1.Key = "ApriVistaTavoli"
        Me.ApriVistaTavoli1.Name = "ApriVistaTavoli1"
        '
        'viewScontrini
        '
        Me.Controls.Add(Me.pnlTouch)
        Me.Name = "viewScontrini"
        Me.Size = New System.Drawing.Size(1210, 419)
        Me.Controls.SetChildIndex(Me.BottomRebar1, 0)
        Me.Controls.SetChildIndex(Me.RightRebar1, 0)
        Me.Controls.SetChildIndex(Me.LeftRebar1, 0)
        Me.Controls.SetChildIndex(Me.TopRebar1, 0)
        Me.Controls.SetChildIndex(Me.pnlTouch, 0)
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
        CType(Me.grTestata, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grTestata.ResumeLayout(False)
        Me.grTestata.PerformLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        CType(Me.gridArticoli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gNegozio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gNegozio.ResumeLayout(False)
        Me.gNegozio.PerformLayout()
        CType(Me.cmbIDOperatore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gTotaliScontrino, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gTotaliScontrino.ResumeLayout(False)
        Me.gTotaliScontrino.PerformLayout()
        CType(Me.grpStatistiche, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpStatistiche.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.cmdViewCassa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlTouch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTouch.ResumeLayout(False)
        CType(Me.pnlCategorie, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlArticoli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlArticoli.ResumeLayout(False)
        Me.pnlArticoliContainer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
