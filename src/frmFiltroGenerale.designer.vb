<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFiltroGenerale
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Colore As System.Windows.Forms.Label
        Dim grdArticolo_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
        Dim grdColore_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
        Dim grdEscludiArticolo_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
        Dim grdEscludiColore_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
        Dim grdEscludiEta_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
        Dim grdEscludiFamiglia_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
        Dim grdEscludiGruppo_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
        Dim grdEscludiMarchio_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
        Dim grdEscludiModello_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
        Dim grdEscludiReparto_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
        Dim grdEscludiSesso_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
        Dim grdEscludiTaglia_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
        Dim grdEscludiTipologia_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
        Dim grdEta_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
        Dim grdFamiglia_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
        Dim grdFiltro_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
        Dim grdFornitore_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
        Dim grdGruppo_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
        Dim grdMarchio_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
        Dim grdModello_DesignTimeLayout As New Janus.Windows.GridEX.GridEXLayout
        Dim grdOrdine_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
        Dim grdReparto_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
        Dim grdSesso_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
        Dim grdStagione_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
        Dim grdTaglia_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
        Dim grdTipologia_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
        Dim Label1 As System.Windows.Forms.Label
        Dim Label10 As System.Windows.Forms.Label
        Dim Label11 As System.Windows.Forms.Label
        Dim Label12 As System.Windows.Forms.Label
        Dim Label13 As System.Windows.Forms.Label
        Dim Label14 As System.Windows.Forms.Label
        Dim Label15 As System.Windows.Forms.Label
        Dim Label16 As System.Windows.Forms.Label
        Dim Label17 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Dim Label6 As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Dim Label9 As System.Windows.Forms.Label
        Dim lblStagioni As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFiltroGenerale))
        Dim Taglia As System.Windows.Forms.Label
        grdFornitore_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout
        grdOrdine_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout
        grdTipologia_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout
        grdColore_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout
        grdTaglia_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout
        grdStagione_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout
        grdArticolo_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout
        grdReparto_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout
        grdSesso_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout
        grdEta_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout
        grdGruppo_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout
        grdFamiglia_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout
        grdMarchio_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout
        grdEscludiModello_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout
        grdEscludiArticolo_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout
        grdEscludiMarchio_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout
        grdEscludiEta_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout
        grdEscludiGruppo_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout
        grdEscludiTipologia_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout
        grdEscludiReparto_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout
        grdEscludiColore_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout
        grdEscludiTaglia_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout
        grdEscludiFamiglia_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout
        grdEscludiSesso_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout
        grdFiltro_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.lblReparto = New System.Windows.Forms.Label
        Me.lblSesso = New System.Windows.Forms.Label
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiBottonPanel = New Janus.Windows.UI.Dock.UIPanel
        Me.uiBottonPanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.cmdRegistraFiltro = New Janus.Windows.EditControls.UIButton
        Me.btnEvidenzia = New Janus.Windows.EditControls.UIButton
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton
        Me.btnConferma = New Janus.Windows.EditControls.UIButton
        Me.uiTopPanel = New Janus.Windows.UI.Dock.UIPanel
        Me.uiTopPanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.UiTab1 = New Janus.Windows.UI.Tab.UITab
        Me.tabFiltro = New Janus.Windows.UI.Tab.UITabPage
        Me.lblModello = New System.Windows.Forms.Label
        Me.grdModello = New Janus.Windows.GridEX.GridEX
        Me.txtFiltroBarcode = New Janus.Windows.GridEX.EditControls.EditBox
        Me.grdFornitore = New Janus.Windows.GridEX.GridEX
        Me.lblFornitore = New System.Windows.Forms.Label
        Me.gbStagione = New Janus.Windows.EditControls.UIGroupBox
        Me.chkSTAC = New Janus.Windows.EditControls.UICheckBox
        Me.chkSTAE = New Janus.Windows.EditControls.UICheckBox
        Me.chkSTAP = New Janus.Windows.EditControls.UICheckBox
        Me.chkSTAI = New Janus.Windows.EditControls.UICheckBox
        Me.chkSTAA = New Janus.Windows.EditControls.UICheckBox
        Me.grdOrdine = New Janus.Windows.GridEX.GridEX
        Me.lblOrdine = New System.Windows.Forms.Label
        Me.gbContinuativi = New Janus.Windows.EditControls.UIGroupBox
        Me.chkSoloCCStagionali = New Janus.Windows.EditControls.UICheckBox
        Me.chkSoloContinuativi = New Janus.Windows.EditControls.UIRadioButton
        Me.chkEscludiNellaStampa = New Janus.Windows.EditControls.UIRadioButton
        Me.chkIncludiNellaStampa = New Janus.Windows.EditControls.UIRadioButton
        Me.grdTipologia = New Janus.Windows.GridEX.GridEX
        Me.lblTipologia = New System.Windows.Forms.Label
        Me.grdColore = New Janus.Windows.GridEX.GridEX
        Me.grdTaglia = New Janus.Windows.GridEX.GridEX
        Me.grdStagione = New Janus.Windows.GridEX.GridEX
        Me.grdArticolo = New Janus.Windows.GridEX.GridEX
        Me.grdReparto = New Janus.Windows.GridEX.GridEX
        Me.grdSesso = New Janus.Windows.GridEX.GridEX
        Me.grdEta = New Janus.Windows.GridEX.GridEX
        Me.grdGruppo = New Janus.Windows.GridEX.GridEX
        Me.grdFamiglia = New Janus.Windows.GridEX.GridEX
        Me.grdMarchio = New Janus.Windows.GridEX.GridEX
        Me.tabEsclusione = New Janus.Windows.UI.Tab.UITabPage
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
        Me.lblEscludiTipologia = New System.Windows.Forms.Label
        Me.lblEscludiModello = New System.Windows.Forms.Label
        Me.grdEscludiModello = New Janus.Windows.GridEX.GridEX
        Me.txtEslusioneBarcode = New Janus.Windows.GridEX.EditControls.EditBox
        Me.grdEscludiArticolo = New Janus.Windows.GridEX.GridEX
        Me.grdEscludiMarchio = New Janus.Windows.GridEX.GridEX
        Me.grdEscludiEta = New Janus.Windows.GridEX.GridEX
        Me.grdEscludiGruppo = New Janus.Windows.GridEX.GridEX
        Me.grdEscludiTipologia = New Janus.Windows.GridEX.GridEX
        Me.grdEscludiReparto = New Janus.Windows.GridEX.GridEX
        Me.grdEscludiColore = New Janus.Windows.GridEX.GridEX
        Me.grdEscludiTaglia = New Janus.Windows.GridEX.GridEX
        Me.chkAttivaEsclusioni = New Janus.Windows.EditControls.UICheckBox
        Me.grdEscludiFamiglia = New Janus.Windows.GridEX.GridEX
        Me.grdEscludiSesso = New Janus.Windows.GridEX.GridEX
        Me.tabGestioneFiltri = New Janus.Windows.UI.Tab.UITabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.cmdEliminaFiltro = New Janus.Windows.EditControls.UIButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmdImpostaEsclusione = New Janus.Windows.EditControls.UIButton
        Me.cmdImpostaFiltro = New Janus.Windows.EditControls.UIButton
        Me.grdFiltro = New Janus.Windows.GridEX.GridEX
        Me.btnArticoli = New Janus.Windows.EditControls.UIButton
        Me.fdElencoCodici = New System.Windows.Forms.OpenFileDialog
        Me.cmdFamiglia = New Janus.Windows.EditControls.UIButton
        lblStagioni = New System.Windows.Forms.Label
        Label7 = New System.Windows.Forms.Label
        Label3 = New System.Windows.Forms.Label
        Label2 = New System.Windows.Forms.Label
        Label1 = New System.Windows.Forms.Label
        Label4 = New System.Windows.Forms.Label
        Label9 = New System.Windows.Forms.Label
        Label10 = New System.Windows.Forms.Label
        Label11 = New System.Windows.Forms.Label
        Label12 = New System.Windows.Forms.Label
        Label13 = New System.Windows.Forms.Label
        Label14 = New System.Windows.Forms.Label
        Label15 = New System.Windows.Forms.Label
        Colore = New System.Windows.Forms.Label
        Taglia = New System.Windows.Forms.Label
        Label16 = New System.Windows.Forms.Label
        Label17 = New System.Windows.Forms.Label
        Label6 = New System.Windows.Forms.Label
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiBottonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiBottonPanel.SuspendLayout()
        Me.uiBottonPanelContainer.SuspendLayout()
        CType(Me.uiTopPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiTopPanel.SuspendLayout()
        Me.uiTopPanelContainer.SuspendLayout()
        CType(Me.UiTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiTab1.SuspendLayout()
        Me.tabFiltro.SuspendLayout()
        CType(Me.grdModello, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdFornitore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbStagione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbStagione.SuspendLayout()
        CType(Me.grdOrdine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbContinuativi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbContinuativi.SuspendLayout()
        CType(Me.grdTipologia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdColore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdTaglia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdStagione, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdArticolo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdReparto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdSesso, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdEta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdGruppo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdFamiglia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdMarchio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabEsclusione.SuspendLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.grdEscludiModello, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdEscludiArticolo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdEscludiMarchio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdEscludiEta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdEscludiGruppo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdEscludiTipologia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdEscludiReparto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdEscludiColore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdEscludiTaglia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdEscludiFamiglia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdEscludiSesso, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabGestioneFiltri.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdFiltro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblStagioni
        '
        lblStagioni.BackColor = System.Drawing.Color.Transparent
        lblStagioni.Location = New System.Drawing.Point(404, 354)
        lblStagioni.Name = "lblStagioni"
        lblStagioni.Size = New System.Drawing.Size(122, 13)
        lblStagioni.TabIndex = 110
        lblStagioni.Text = "Stagioni di anagrafica:"
        lblStagioni.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Label7.BackColor = System.Drawing.Color.Transparent
        Label7.Location = New System.Drawing.Point(9, 354)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(97, 13)
        Label7.TabIndex = 108
        Label7.Text = "Articolo:"
        Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Label3.BackColor = System.Drawing.Color.Transparent
        Label3.Location = New System.Drawing.Point(193, 2)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(97, 13)
        Label3.TabIndex = 103
        Label3.Text = "Fascia età:"
        Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Label2.BackColor = System.Drawing.Color.Transparent
        Label2.Location = New System.Drawing.Point(9, 119)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(97, 13)
        Label2.TabIndex = 102
        Label2.Text = "Gruppo:"
        Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Label1.BackColor = System.Drawing.Color.Transparent
        Label1.Location = New System.Drawing.Point(193, 119)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(97, 13)
        Label1.TabIndex = 101
        Label1.Text = "Famiglia:"
        Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Label4.BackColor = System.Drawing.Color.Transparent
        Label4.Location = New System.Drawing.Point(9, 2)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(97, 13)
        Label4.TabIndex = 100
        Label4.Text = "Marchio:"
        Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Label9.BackColor = System.Drawing.Color.Transparent
        Label9.Location = New System.Drawing.Point(377, 2)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(97, 13)
        Label9.TabIndex = 131
        Label9.Text = "Reparto:"
        Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Label10.BackColor = System.Drawing.Color.Transparent
        Label10.Location = New System.Drawing.Point(376, 119)
        Label10.Name = "Label10"
        Label10.Size = New System.Drawing.Size(97, 13)
        Label10.TabIndex = 129
        Label10.Text = "Sesso:"
        Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Label11.BackColor = System.Drawing.Color.Transparent
        Label11.Location = New System.Drawing.Point(193, 2)
        Label11.Name = "Label11"
        Label11.Size = New System.Drawing.Size(97, 13)
        Label11.TabIndex = 128
        Label11.Text = "Fascia età:"
        Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Label12.BackColor = System.Drawing.Color.Transparent
        Label12.Location = New System.Drawing.Point(9, 119)
        Label12.Name = "Label12"
        Label12.Size = New System.Drawing.Size(97, 13)
        Label12.TabIndex = 127
        Label12.Text = "Gruppo:"
        Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Label13.BackColor = System.Drawing.Color.Transparent
        Label13.Location = New System.Drawing.Point(193, 119)
        Label13.Name = "Label13"
        Label13.Size = New System.Drawing.Size(97, 13)
        Label13.TabIndex = 126
        Label13.Text = "Famiglia:"
        Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Label14.BackColor = System.Drawing.Color.Transparent
        Label14.Location = New System.Drawing.Point(9, 2)
        Label14.Name = "Label14"
        Label14.Size = New System.Drawing.Size(97, 13)
        Label14.TabIndex = 125
        Label14.Text = "Marchio:"
        Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Label15.BackColor = System.Drawing.Color.Transparent
        Label15.Location = New System.Drawing.Point(3, 10)
        Label15.Name = "Label15"
        Label15.Size = New System.Drawing.Size(97, 13)
        Label15.TabIndex = 105
        Label15.Text = "Filtri Presenti:"
        Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Colore
        '
        Colore.BackColor = System.Drawing.Color.Transparent
        Colore.Location = New System.Drawing.Point(9, 237)
        Colore.Name = "Colore"
        Colore.Size = New System.Drawing.Size(97, 13)
        Colore.TabIndex = 114
        Colore.Text = "Colore:"
        Colore.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Taglia
        '
        Taglia.BackColor = System.Drawing.Color.Transparent
        Taglia.Location = New System.Drawing.Point(147, 237)
        Taglia.Name = "Taglia"
        Taglia.Size = New System.Drawing.Size(97, 13)
        Taglia.TabIndex = 113
        Taglia.Text = "Taglia:"
        Taglia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Label16.BackColor = System.Drawing.Color.Transparent
        Label16.Location = New System.Drawing.Point(9, 237)
        Label16.Name = "Label16"
        Label16.Size = New System.Drawing.Size(97, 13)
        Label16.TabIndex = 135
        Label16.Text = "Colore:"
        Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Label17.BackColor = System.Drawing.Color.Transparent
        Label17.Location = New System.Drawing.Point(147, 237)
        Label17.Name = "Label17"
        Label17.Size = New System.Drawing.Size(97, 13)
        Label17.TabIndex = 134
        Label17.Text = "Taglia:"
        Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Label6.BackColor = System.Drawing.Color.Transparent
        Label6.Location = New System.Drawing.Point(9, 354)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(97, 13)
        Label6.TabIndex = 139
        Label6.Text = "Articolo:"
        Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblReparto
        '
        Me.lblReparto.BackColor = System.Drawing.Color.Transparent
        Me.lblReparto.Location = New System.Drawing.Point(377, 2)
        Me.lblReparto.Name = "lblReparto"
        Me.lblReparto.Size = New System.Drawing.Size(97, 13)
        Me.lblReparto.TabIndex = 106
        Me.lblReparto.Text = "Reparto:"
        Me.lblReparto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSesso
        '
        Me.lblSesso.BackColor = System.Drawing.Color.Transparent
        Me.lblSesso.Location = New System.Drawing.Point(377, 119)
        Me.lblSesso.Name = "lblSesso"
        Me.lblSesso.Size = New System.Drawing.Size(97, 13)
        Me.lblSesso.TabIndex = 104
        Me.lblSesso.Text = "Sesso:"
        Me.lblSesso.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.AllowPanelDrag = False
        Me.UiPanelManager1.AllowPanelDrop = False
        Me.UiPanelManager1.AllowPanelResize = False
        Me.UiPanelManager1.ContainerControl = Me
        Me.uiBottonPanel.Id = New System.Guid("88c293b0-07c2-4d94-933e-87e81f72b5e0")
        Me.UiPanelManager1.Panels.Add(Me.uiBottonPanel)
        Me.uiTopPanel.Id = New System.Guid("4c46a1d7-7780-43eb-905f-147b9382c570")
        Me.UiPanelManager1.Panels.Add(Me.uiTopPanel)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("88c293b0-07c2-4d94-933e-87e81f72b5e0"), Janus.Windows.UI.Dock.PanelDockStyle.Bottom, New System.Drawing.Size(771, 50), True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("4c46a1d7-7780-43eb-905f-147b9382c570"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(771, 628), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("88c293b0-07c2-4d94-933e-87e81f72b5e0"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("4c46a1d7-7780-43eb-905f-147b9382c570"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiBottonPanel
        '
        Me.uiBottonPanel.AllowResize = Janus.Windows.UI.InheritableBoolean.[True]
        Me.uiBottonPanel.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.[True]
        Me.uiBottonPanel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[True]
        Me.uiBottonPanel.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[True]
        Me.uiBottonPanel.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.uiBottonPanel.InnerContainer = Me.uiBottonPanelContainer
        Me.uiBottonPanel.Location = New System.Drawing.Point(3, 631)
        Me.uiBottonPanel.Name = "uiBottonPanel"
        Me.uiBottonPanel.Size = New System.Drawing.Size(771, 50)
        Me.uiBottonPanel.TabIndex = 4
        Me.uiBottonPanel.Text = "BottonPanel"
        '
        'uiBottonPanelContainer
        '
        Me.uiBottonPanelContainer.Controls.Add(Me.cmdRegistraFiltro)
        Me.uiBottonPanelContainer.Controls.Add(Me.btnEvidenzia)
        Me.uiBottonPanelContainer.Controls.Add(Me.btnAnnulla)
        Me.uiBottonPanelContainer.Controls.Add(Me.btnConferma)
        Me.uiBottonPanelContainer.Location = New System.Drawing.Point(1, 5)
        Me.uiBottonPanelContainer.Name = "uiBottonPanelContainer"
        Me.uiBottonPanelContainer.Size = New System.Drawing.Size(769, 44)
        Me.uiBottonPanelContainer.TabIndex = 0
        '
        'cmdRegistraFiltro
        '
        Me.cmdRegistraFiltro.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.cmdRegistraFiltro.Image = CType(resources.GetObject("cmdRegistraFiltro.Image"), System.Drawing.Image)
        Me.cmdRegistraFiltro.ImageSize = New System.Drawing.Size(24, 24)
        Me.cmdRegistraFiltro.Location = New System.Drawing.Point(318, 5)
        Me.cmdRegistraFiltro.Name = "cmdRegistraFiltro"
        Me.cmdRegistraFiltro.Size = New System.Drawing.Size(115, 34)
        Me.cmdRegistraFiltro.TabIndex = 3
        Me.cmdRegistraFiltro.Text = "Registra selezioni"
        Me.cmdRegistraFiltro.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnEvidenzia
        '
        Me.btnEvidenzia.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.btnEvidenzia.Image = CType(resources.GetObject("btnEvidenzia.Image"), System.Drawing.Image)
        Me.btnEvidenzia.ImageSize = New System.Drawing.Size(24, 24)
        Me.btnEvidenzia.Location = New System.Drawing.Point(144, 5)
        Me.btnEvidenzia.Name = "btnEvidenzia"
        Me.btnEvidenzia.Size = New System.Drawing.Size(115, 34)
        Me.btnEvidenzia.TabIndex = 2
        Me.btnEvidenzia.Text = "Evidenzia selezioni"
        Me.btnEvidenzia.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(663, 9)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(91, 29)
        Me.btnAnnulla.TabIndex = 1
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnConferma
        '
        Me.btnConferma.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.btnConferma.Image = My.Resources.Resources.bottone_ok_24
        Me.btnConferma.Location = New System.Drawing.Point(562, 9)
        Me.btnConferma.Name = "btnConferma"
        Me.btnConferma.Size = New System.Drawing.Size(91, 29)
        Me.btnConferma.TabIndex = 0
        Me.btnConferma.Text = "OK"
        Me.btnConferma.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'uiTopPanel
        '
        Me.uiTopPanel.AllowResize = Janus.Windows.UI.InheritableBoolean.[True]
        Me.uiTopPanel.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.[True]
        Me.uiTopPanel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[True]
        Me.uiTopPanel.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[True]
        Me.uiTopPanel.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.uiTopPanel.InnerContainer = Me.uiTopPanelContainer
        Me.uiTopPanel.Location = New System.Drawing.Point(3, 3)
        Me.uiTopPanel.Name = "uiTopPanel"
        Me.uiTopPanel.Size = New System.Drawing.Size(771, 628)
        Me.uiTopPanel.TabIndex = 4
        Me.uiTopPanel.Text = "TopPanel"
        '
        'uiTopPanelContainer
        '
        Me.uiTopPanelContainer.Controls.Add(Me.UiTab1)
        Me.uiTopPanelContainer.Location = New System.Drawing.Point(1, 1)
        Me.uiTopPanelContainer.Name = "uiTopPanelContainer"
        Me.uiTopPanelContainer.Size = New System.Drawing.Size(769, 626)
        Me.uiTopPanelContainer.TabIndex = 0
        '
        'UiTab1
        '
        Me.UiTab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiTab1.FlatBorderColor = System.Drawing.SystemColors.ControlText
        Me.UiTab1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UiTab1.Location = New System.Drawing.Point(0, 0)
        Me.UiTab1.Name = "UiTab1"
        Me.UiTab1.Size = New System.Drawing.Size(769, 626)
        Me.UiTab1.TabIndex = 80
        Me.UiTab1.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.tabFiltro, Me.tabEsclusione, Me.tabGestioneFiltri})
        Me.UiTab1.TabsStateStyles.SelectedFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.UiTab1.TabsStateStyles.SelectedFormatStyle.FontSize = 9.0!
        Me.UiTab1.TabStripAlignment = Janus.Windows.UI.Tab.TabStripAlignment.Top
        Me.UiTab1.VisualStyle = Janus.Windows.UI.Tab.TabVisualStyle.Office2003
        '
        'tabFiltro
        '
        Me.tabFiltro.Controls.Add(Me.cmdFamiglia)
        Me.tabFiltro.Controls.Add(Me.btnArticoli)
        Me.tabFiltro.Controls.Add(Me.lblModello)
        Me.tabFiltro.Controls.Add(Me.grdModello)
        Me.tabFiltro.Controls.Add(Me.txtFiltroBarcode)
        Me.tabFiltro.Controls.Add(Me.grdFornitore)
        Me.tabFiltro.Controls.Add(Me.lblFornitore)
        Me.tabFiltro.Controls.Add(Me.gbStagione)
        Me.tabFiltro.Controls.Add(Me.grdOrdine)
        Me.tabFiltro.Controls.Add(Me.lblOrdine)
        Me.tabFiltro.Controls.Add(Me.gbContinuativi)
        Me.tabFiltro.Controls.Add(Me.grdTipologia)
        Me.tabFiltro.Controls.Add(Me.lblTipologia)
        Me.tabFiltro.Controls.Add(Colore)
        Me.tabFiltro.Controls.Add(Taglia)
        Me.tabFiltro.Controls.Add(Me.grdColore)
        Me.tabFiltro.Controls.Add(Me.grdTaglia)
        Me.tabFiltro.Controls.Add(lblStagioni)
        Me.tabFiltro.Controls.Add(Me.grdStagione)
        Me.tabFiltro.Controls.Add(Label7)
        Me.tabFiltro.Controls.Add(Me.grdArticolo)
        Me.tabFiltro.Controls.Add(Me.lblReparto)
        Me.tabFiltro.Controls.Add(Me.grdReparto)
        Me.tabFiltro.Controls.Add(Me.lblSesso)
        Me.tabFiltro.Controls.Add(Label3)
        Me.tabFiltro.Controls.Add(Label2)
        Me.tabFiltro.Controls.Add(Label1)
        Me.tabFiltro.Controls.Add(Label4)
        Me.tabFiltro.Controls.Add(Me.grdSesso)
        Me.tabFiltro.Controls.Add(Me.grdEta)
        Me.tabFiltro.Controls.Add(Me.grdGruppo)
        Me.tabFiltro.Controls.Add(Me.grdFamiglia)
        Me.tabFiltro.Controls.Add(Me.grdMarchio)
        Me.tabFiltro.Image = My.Resources.Resources.search_24
        Me.tabFiltro.Location = New System.Drawing.Point(1, 1)
        Me.tabFiltro.Name = "tabFiltro"
        Me.tabFiltro.PanelFormatStyle.BackgroundGradientMode = Janus.Windows.UI.BackgroundGradientMode.ForwardDiagonal
        Me.tabFiltro.Size = New System.Drawing.Size(745, 624)
        Me.tabFiltro.TabStop = True
        Me.tabFiltro.Text = "Filtri"
        '
        'lblModello
        '
        Me.lblModello.BackColor = System.Drawing.Color.Transparent
        Me.lblModello.Location = New System.Drawing.Point(561, 2)
        Me.lblModello.Name = "lblModello"
        Me.lblModello.Size = New System.Drawing.Size(97, 13)
        Me.lblModello.TabIndex = 124
        Me.lblModello.Text = "Modello:"
        Me.lblModello.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grdModello
        '
        Me.grdModello.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        Me.grdModello.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Tras" & _
            "cina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo" & _
            "></LocalizableData>"
        Me.grdModello.ColumnAutoResize = True
        grdModello_DesignTimeLayout.LayoutString = resources.GetString("grdModello_DesignTimeLayout.LayoutString")
        Me.grdModello.DesignTimeLayout = grdModello_DesignTimeLayout
        Me.grdModello.DynamicFiltering = True
        Me.grdModello.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdModello.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdModello.GroupByBoxVisible = False
        Me.grdModello.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdModello.Location = New System.Drawing.Point(561, 17)
        Me.grdModello.Name = "grdModello"
        Me.grdModello.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdModello.Size = New System.Drawing.Size(179, 97)
        Me.grdModello.TabIndex = 123
        Me.grdModello.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'txtFiltroBarcode
        '
        Me.txtFiltroBarcode.Location = New System.Drawing.Point(90, 352)
        Me.txtFiltroBarcode.Name = "txtFiltroBarcode"
        Me.txtFiltroBarcode.Size = New System.Drawing.Size(270, 21)
        Me.txtFiltroBarcode.TabIndex = 122
        '
        'grdFornitore
        '
        Me.grdFornitore.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Tras" & _
            "cina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo" & _
            "></LocalizableData>"
        Me.grdFornitore.ColumnAutoResize = True
        grdFornitore_DesignTimeLayout.LayoutString = resources.GetString("grdFornitore_DesignTimeLayout.LayoutString")
        Me.grdFornitore.DesignTimeLayout = grdFornitore_DesignTimeLayout
        Me.grdFornitore.DynamicFiltering = True
        Me.grdFornitore.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdFornitore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdFornitore.GroupByBoxVisible = False
        Me.grdFornitore.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdFornitore.Location = New System.Drawing.Point(423, 250)
        Me.grdFornitore.Name = "grdFornitore"
        Me.grdFornitore.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdFornitore.Size = New System.Drawing.Size(315, 97)
        Me.grdFornitore.TabIndex = 121
        Me.grdFornitore.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'lblFornitore
        '
        Me.lblFornitore.BackColor = System.Drawing.Color.Transparent
        Me.lblFornitore.Location = New System.Drawing.Point(423, 237)
        Me.lblFornitore.Name = "lblFornitore"
        Me.lblFornitore.Size = New System.Drawing.Size(97, 13)
        Me.lblFornitore.TabIndex = 120
        Me.lblFornitore.Text = "Fornitore:"
        Me.lblFornitore.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gbStagione
        '
        Me.gbStagione.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbStagione.BackColor = System.Drawing.Color.Transparent
        Me.gbStagione.Controls.Add(Me.chkSTAC)
        Me.gbStagione.Controls.Add(Me.chkSTAE)
        Me.gbStagione.Controls.Add(Me.chkSTAP)
        Me.gbStagione.Controls.Add(Me.chkSTAI)
        Me.gbStagione.Controls.Add(Me.chkSTAA)
        Me.gbStagione.Location = New System.Drawing.Point(527, 355)
        Me.gbStagione.Name = "gbStagione"
        Me.gbStagione.Size = New System.Drawing.Size(65, 120)
        Me.gbStagione.TabIndex = 119
        Me.gbStagione.Text = "Stagione"
        '
        'chkSTAC
        '
        Me.chkSTAC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSTAC.Location = New System.Drawing.Point(10, 95)
        Me.chkSTAC.Name = "chkSTAC"
        Me.chkSTAC.Size = New System.Drawing.Size(50, 20)
        Me.chkSTAC.TabIndex = 9
        Me.chkSTAC.Text = "C"
        Me.chkSTAC.Visible = False
        '
        'chkSTAE
        '
        Me.chkSTAE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSTAE.Location = New System.Drawing.Point(10, 75)
        Me.chkSTAE.Name = "chkSTAE"
        Me.chkSTAE.Size = New System.Drawing.Size(50, 20)
        Me.chkSTAE.TabIndex = 8
        Me.chkSTAE.Text = "E"
        '
        'chkSTAP
        '
        Me.chkSTAP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSTAP.Location = New System.Drawing.Point(10, 55)
        Me.chkSTAP.Name = "chkSTAP"
        Me.chkSTAP.Size = New System.Drawing.Size(50, 20)
        Me.chkSTAP.TabIndex = 7
        Me.chkSTAP.Text = "P"
        '
        'chkSTAI
        '
        Me.chkSTAI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSTAI.Location = New System.Drawing.Point(10, 35)
        Me.chkSTAI.Name = "chkSTAI"
        Me.chkSTAI.Size = New System.Drawing.Size(50, 20)
        Me.chkSTAI.TabIndex = 6
        Me.chkSTAI.Text = "I"
        '
        'chkSTAA
        '
        Me.chkSTAA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSTAA.Location = New System.Drawing.Point(10, 15)
        Me.chkSTAA.Name = "chkSTAA"
        Me.chkSTAA.Size = New System.Drawing.Size(50, 20)
        Me.chkSTAA.TabIndex = 5
        Me.chkSTAA.Text = "A"
        '
        'grdOrdine
        '
        Me.grdOrdine.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        Me.grdOrdine.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Tras" & _
            "cina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo" & _
            "></LocalizableData>"
        Me.grdOrdine.ColumnAutoResize = True
        grdOrdine_DesignTimeLayout.LayoutString = resources.GetString("grdOrdine_DesignTimeLayout.LayoutString")
        Me.grdOrdine.DesignTimeLayout = grdOrdine_DesignTimeLayout
        Me.grdOrdine.DynamicFiltering = True
        Me.grdOrdine.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdOrdine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdOrdine.GroupByBoxVisible = False
        Me.grdOrdine.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdOrdine.Location = New System.Drawing.Point(561, 134)
        Me.grdOrdine.Name = "grdOrdine"
        Me.grdOrdine.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdOrdine.Size = New System.Drawing.Size(179, 97)
        Me.grdOrdine.TabIndex = 118
        Me.grdOrdine.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'lblOrdine
        '
        Me.lblOrdine.BackColor = System.Drawing.Color.Transparent
        Me.lblOrdine.Location = New System.Drawing.Point(561, 119)
        Me.lblOrdine.Name = "lblOrdine"
        Me.lblOrdine.Size = New System.Drawing.Size(97, 13)
        Me.lblOrdine.TabIndex = 117
        Me.lblOrdine.Text = "Ultimo Ordine:"
        Me.lblOrdine.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gbContinuativi
        '
        Me.gbContinuativi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbContinuativi.BackColor = System.Drawing.Color.Transparent
        Me.gbContinuativi.Controls.Add(Me.chkSoloCCStagionali)
        Me.gbContinuativi.Controls.Add(Me.chkSoloContinuativi)
        Me.gbContinuativi.Controls.Add(Me.chkEscludiNellaStampa)
        Me.gbContinuativi.Controls.Add(Me.chkIncludiNellaStampa)
        Me.gbContinuativi.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.gbContinuativi.Location = New System.Drawing.Point(597, 355)
        Me.gbContinuativi.Name = "gbContinuativi"
        Me.gbContinuativi.Size = New System.Drawing.Size(78, 117)
        Me.gbContinuativi.TabIndex = 115
        Me.gbContinuativi.Text = "Continuativi"
        Me.gbContinuativi.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        '
        'chkSoloCCStagionali
        '
        Me.chkSoloCCStagionali.ForeColor = System.Drawing.SystemColors.Highlight
        Me.chkSoloCCStagionali.Location = New System.Drawing.Point(3, 89)
        Me.chkSoloCCStagionali.Name = "chkSoloCCStagionali"
        Me.chkSoloCCStagionali.Size = New System.Drawing.Size(72, 28)
        Me.chkSoloCCStagionali.TabIndex = 4
        Me.chkSoloCCStagionali.Text = "solo stg.an. selezionate"
        '
        'chkSoloContinuativi
        '
        Me.chkSoloContinuativi.Location = New System.Drawing.Point(6, 67)
        Me.chkSoloContinuativi.Name = "chkSoloContinuativi"
        Me.chkSoloContinuativi.Size = New System.Drawing.Size(72, 20)
        Me.chkSoloContinuativi.TabIndex = 2
        Me.chkSoloContinuativi.Text = "Solo Cont."
        '
        'chkEscludiNellaStampa
        '
        Me.chkEscludiNellaStampa.Location = New System.Drawing.Point(6, 42)
        Me.chkEscludiNellaStampa.Name = "chkEscludiNellaStampa"
        Me.chkEscludiNellaStampa.Size = New System.Drawing.Size(72, 20)
        Me.chkEscludiNellaStampa.TabIndex = 1
        Me.chkEscludiNellaStampa.Text = "Escludi"
        '
        'chkIncludiNellaStampa
        '
        Me.chkIncludiNellaStampa.Checked = True
        Me.chkIncludiNellaStampa.Location = New System.Drawing.Point(6, 17)
        Me.chkIncludiNellaStampa.Name = "chkIncludiNellaStampa"
        Me.chkIncludiNellaStampa.Size = New System.Drawing.Size(72, 20)
        Me.chkIncludiNellaStampa.TabIndex = 0
        Me.chkIncludiNellaStampa.TabStop = True
        Me.chkIncludiNellaStampa.Text = "Includi"
        '
        'grdTipologia
        '
        Me.grdTipologia.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        Me.grdTipologia.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Tras" & _
            "cina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo" & _
            "></LocalizableData>"
        Me.grdTipologia.ColumnAutoResize = True
        grdTipologia_DesignTimeLayout.LayoutString = resources.GetString("grdTipologia_DesignTimeLayout.LayoutString")
        Me.grdTipologia.DesignTimeLayout = grdTipologia_DesignTimeLayout
        Me.grdTipologia.DynamicFiltering = True
        Me.grdTipologia.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdTipologia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdTipologia.GroupByBoxVisible = False
        Me.grdTipologia.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdTipologia.Location = New System.Drawing.Point(285, 250)
        Me.grdTipologia.Name = "grdTipologia"
        Me.grdTipologia.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdTipologia.Size = New System.Drawing.Size(134, 97)
        Me.grdTipologia.TabIndex = 116
        Me.grdTipologia.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'lblTipologia
        '
        Me.lblTipologia.BackColor = System.Drawing.Color.Transparent
        Me.lblTipologia.Location = New System.Drawing.Point(285, 237)
        Me.lblTipologia.Name = "lblTipologia"
        Me.lblTipologia.Size = New System.Drawing.Size(97, 13)
        Me.lblTipologia.TabIndex = 115
        Me.lblTipologia.Text = "Tipologia:"
        Me.lblTipologia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grdColore
        '
        Me.grdColore.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        Me.grdColore.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Tras" & _
            "cina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo" & _
            "></LocalizableData>"
        Me.grdColore.ColumnAutoResize = True
        grdColore_DesignTimeLayout.LayoutString = resources.GetString("grdColore_DesignTimeLayout.LayoutString")
        Me.grdColore.DesignTimeLayout = grdColore_DesignTimeLayout
        Me.grdColore.DynamicFiltering = True
        Me.grdColore.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdColore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdColore.GroupByBoxVisible = False
        Me.grdColore.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdColore.Location = New System.Drawing.Point(9, 251)
        Me.grdColore.Name = "grdColore"
        Me.grdColore.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdColore.Size = New System.Drawing.Size(134, 97)
        Me.grdColore.TabIndex = 111
        Me.grdColore.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'grdTaglia
        '
        Me.grdTaglia.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        Me.grdTaglia.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Tras" & _
            "cina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo" & _
            "></LocalizableData>"
        Me.grdTaglia.ColumnAutoResize = True
        grdTaglia_DesignTimeLayout.LayoutString = resources.GetString("grdTaglia_DesignTimeLayout.LayoutString")
        Me.grdTaglia.DesignTimeLayout = grdTaglia_DesignTimeLayout
        Me.grdTaglia.DynamicFiltering = True
        Me.grdTaglia.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdTaglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdTaglia.GroupByBoxVisible = False
        Me.grdTaglia.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdTaglia.Location = New System.Drawing.Point(147, 251)
        Me.grdTaglia.Name = "grdTaglia"
        Me.grdTaglia.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdTaglia.Size = New System.Drawing.Size(134, 97)
        Me.grdTaglia.TabIndex = 112
        Me.grdTaglia.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'grdStagione
        '
        Me.grdStagione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdStagione.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Tras" & _
            "cina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo" & _
            "></LocalizableData>"
        Me.grdStagione.ColumnAutoResize = True
        grdStagione_DesignTimeLayout.LayoutString = resources.GetString("grdStagione_DesignTimeLayout.LayoutString")
        Me.grdStagione.DesignTimeLayout = grdStagione_DesignTimeLayout
        Me.grdStagione.DynamicFiltering = True
        Me.grdStagione.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdStagione.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdStagione.GroupByBoxVisible = False
        Me.grdStagione.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdStagione.Location = New System.Drawing.Point(403, 375)
        Me.grdStagione.Name = "grdStagione"
        Me.grdStagione.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdStagione.Size = New System.Drawing.Size(120, 239)
        Me.grdStagione.TabIndex = 7
        Me.grdStagione.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'grdArticolo
        '
        Me.grdArticolo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdArticolo.BuiltInTextsData = resources.GetString("grdArticolo.BuiltInTextsData")
        Me.grdArticolo.ColumnAutoResize = True
        grdArticolo_DesignTimeLayout.LayoutString = resources.GetString("grdArticolo_DesignTimeLayout.LayoutString")
        Me.grdArticolo.DesignTimeLayout = grdArticolo_DesignTimeLayout
        Me.grdArticolo.DynamicFiltering = True
        Me.grdArticolo.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.grdArticolo.GroupByBoxVisible = False
        Me.grdArticolo.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdArticolo.Location = New System.Drawing.Point(9, 375)
        Me.grdArticolo.Name = "grdArticolo"
        Me.grdArticolo.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdArticolo.Size = New System.Drawing.Size(381, 239)
        Me.grdArticolo.TabIndex = 6
        Me.grdArticolo.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'grdReparto
        '
        Me.grdReparto.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        Me.grdReparto.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Tras" & _
            "cina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo" & _
            "></LocalizableData>"
        Me.grdReparto.ColumnAutoResize = True
        grdReparto_DesignTimeLayout.LayoutString = resources.GetString("grdReparto_DesignTimeLayout.LayoutString")
        Me.grdReparto.DesignTimeLayout = grdReparto_DesignTimeLayout
        Me.grdReparto.DynamicFiltering = True
        Me.grdReparto.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdReparto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdReparto.GroupByBoxVisible = False
        Me.grdReparto.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdReparto.Location = New System.Drawing.Point(377, 17)
        Me.grdReparto.Name = "grdReparto"
        Me.grdReparto.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdReparto.Size = New System.Drawing.Size(179, 97)
        Me.grdReparto.TabIndex = 2
        Me.grdReparto.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'grdSesso
        '
        Me.grdSesso.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        Me.grdSesso.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Tras" & _
            "cina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo" & _
            "></LocalizableData>"
        Me.grdSesso.ColumnAutoResize = True
        grdSesso_DesignTimeLayout.LayoutString = resources.GetString("grdSesso_DesignTimeLayout.LayoutString")
        Me.grdSesso.DesignTimeLayout = grdSesso_DesignTimeLayout
        Me.grdSesso.DynamicFiltering = True
        Me.grdSesso.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdSesso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdSesso.GroupByBoxVisible = False
        Me.grdSesso.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdSesso.Location = New System.Drawing.Point(377, 134)
        Me.grdSesso.Name = "grdSesso"
        Me.grdSesso.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdSesso.Size = New System.Drawing.Size(179, 97)
        Me.grdSesso.TabIndex = 5
        Me.grdSesso.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'grdEta
        '
        Me.grdEta.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        Me.grdEta.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Tras" & _
            "cina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo" & _
            "></LocalizableData>"
        Me.grdEta.ColumnAutoResize = True
        grdEta_DesignTimeLayout.LayoutString = resources.GetString("grdEta_DesignTimeLayout.LayoutString")
        Me.grdEta.DesignTimeLayout = grdEta_DesignTimeLayout
        Me.grdEta.DynamicFiltering = True
        Me.grdEta.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdEta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdEta.GroupByBoxVisible = False
        Me.grdEta.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdEta.Location = New System.Drawing.Point(193, 17)
        Me.grdEta.Name = "grdEta"
        Me.grdEta.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdEta.Size = New System.Drawing.Size(179, 97)
        Me.grdEta.TabIndex = 1
        Me.grdEta.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'grdGruppo
        '
        Me.grdGruppo.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        Me.grdGruppo.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Tras" & _
            "cina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo" & _
            "></LocalizableData>"
        Me.grdGruppo.ColumnAutoResize = True
        grdGruppo_DesignTimeLayout.LayoutString = resources.GetString("grdGruppo_DesignTimeLayout.LayoutString")
        Me.grdGruppo.DesignTimeLayout = grdGruppo_DesignTimeLayout
        Me.grdGruppo.DynamicFiltering = True
        Me.grdGruppo.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdGruppo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdGruppo.GroupByBoxVisible = False
        Me.grdGruppo.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdGruppo.Location = New System.Drawing.Point(9, 134)
        Me.grdGruppo.Name = "grdGruppo"
        Me.grdGruppo.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdGruppo.Size = New System.Drawing.Size(179, 97)
        Me.grdGruppo.TabIndex = 3
        Me.grdGruppo.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'grdFamiglia
        '
        Me.grdFamiglia.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        Me.grdFamiglia.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Tras" & _
            "cina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo" & _
            "></LocalizableData>"
        Me.grdFamiglia.ColumnAutoResize = True
        grdFamiglia_DesignTimeLayout.LayoutString = resources.GetString("grdFamiglia_DesignTimeLayout.LayoutString")
        Me.grdFamiglia.DesignTimeLayout = grdFamiglia_DesignTimeLayout
        Me.grdFamiglia.DynamicFiltering = True
        Me.grdFamiglia.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdFamiglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdFamiglia.GroupByBoxVisible = False
        Me.grdFamiglia.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdFamiglia.Location = New System.Drawing.Point(193, 134)
        Me.grdFamiglia.Name = "grdFamiglia"
        Me.grdFamiglia.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdFamiglia.Size = New System.Drawing.Size(179, 97)
        Me.grdFamiglia.TabIndex = 4
        Me.grdFamiglia.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'grdMarchio
        '
        Me.grdMarchio.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        Me.grdMarchio.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Tras" & _
            "cina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo" & _
            "></LocalizableData>"
        Me.grdMarchio.ColumnAutoResize = True
        grdMarchio_DesignTimeLayout.LayoutString = resources.GetString("grdMarchio_DesignTimeLayout.LayoutString")
        Me.grdMarchio.DesignTimeLayout = grdMarchio_DesignTimeLayout
        Me.grdMarchio.DynamicFiltering = True
        Me.grdMarchio.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdMarchio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdMarchio.GroupByBoxVisible = False
        Me.grdMarchio.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdMarchio.Location = New System.Drawing.Point(9, 17)
        Me.grdMarchio.Name = "grdMarchio"
        Me.grdMarchio.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdMarchio.Size = New System.Drawing.Size(179, 97)
        Me.grdMarchio.TabIndex = 0
        Me.grdMarchio.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'tabEsclusione
        '
        Me.tabEsclusione.Controls.Add(Me.UiGroupBox1)
        Me.tabEsclusione.Image = My.Resources.Resources.forfe_24
        Me.tabEsclusione.Location = New System.Drawing.Point(1, 1)
        Me.tabEsclusione.Name = "tabEsclusione"
        Me.tabEsclusione.PanelFormatStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.tabEsclusione.PanelFormatStyle.BackgroundGradientMode = Janus.Windows.UI.BackgroundGradientMode.Solid
        Me.tabEsclusione.Size = New System.Drawing.Size(743, 484)
        Me.tabEsclusione.TabStop = True
        Me.tabEsclusione.Text = "Esclusioni"
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox1.BorderColor = System.Drawing.Color.Black
        Me.UiGroupBox1.Controls.Add(Me.lblEscludiTipologia)
        Me.UiGroupBox1.Controls.Add(Me.lblEscludiModello)
        Me.UiGroupBox1.Controls.Add(Me.grdEscludiModello)
        Me.UiGroupBox1.Controls.Add(Me.txtEslusioneBarcode)
        Me.UiGroupBox1.Controls.Add(Label6)
        Me.UiGroupBox1.Controls.Add(Me.grdEscludiArticolo)
        Me.UiGroupBox1.Controls.Add(Me.grdEscludiMarchio)
        Me.UiGroupBox1.Controls.Add(Me.grdEscludiEta)
        Me.UiGroupBox1.Controls.Add(Me.grdEscludiGruppo)
        Me.UiGroupBox1.Controls.Add(Me.grdEscludiTipologia)
        Me.UiGroupBox1.Controls.Add(Me.grdEscludiReparto)
        Me.UiGroupBox1.Controls.Add(Label16)
        Me.UiGroupBox1.Controls.Add(Label17)
        Me.UiGroupBox1.Controls.Add(Me.grdEscludiColore)
        Me.UiGroupBox1.Controls.Add(Me.grdEscludiTaglia)
        Me.UiGroupBox1.Controls.Add(Label9)
        Me.UiGroupBox1.Controls.Add(Me.chkAttivaEsclusioni)
        Me.UiGroupBox1.Controls.Add(Me.grdEscludiFamiglia)
        Me.UiGroupBox1.Controls.Add(Label13)
        Me.UiGroupBox1.Controls.Add(Me.grdEscludiSesso)
        Me.UiGroupBox1.Controls.Add(Label11)
        Me.UiGroupBox1.Controls.Add(Label10)
        Me.UiGroupBox1.Controls.Add(Label14)
        Me.UiGroupBox1.Controls.Add(Label12)
        Me.UiGroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UiGroupBox1.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.UiGroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Padding = New System.Windows.Forms.Padding(3)
        Me.UiGroupBox1.Size = New System.Drawing.Size(743, 484)
        Me.UiGroupBox1.TabIndex = 133
        '
        'lblEscludiTipologia
        '
        Me.lblEscludiTipologia.BackColor = System.Drawing.Color.Transparent
        Me.lblEscludiTipologia.Location = New System.Drawing.Point(285, 237)
        Me.lblEscludiTipologia.Name = "lblEscludiTipologia"
        Me.lblEscludiTipologia.Size = New System.Drawing.Size(97, 13)
        Me.lblEscludiTipologia.TabIndex = 143
        Me.lblEscludiTipologia.Text = "Tipologia:"
        Me.lblEscludiTipologia.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEscludiModello
        '
        Me.lblEscludiModello.BackColor = System.Drawing.Color.Transparent
        Me.lblEscludiModello.Location = New System.Drawing.Point(561, 2)
        Me.lblEscludiModello.Name = "lblEscludiModello"
        Me.lblEscludiModello.Size = New System.Drawing.Size(97, 13)
        Me.lblEscludiModello.TabIndex = 142
        Me.lblEscludiModello.Text = "Modello:"
        Me.lblEscludiModello.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grdEscludiModello
        '
        Me.grdEscludiModello.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        Me.grdEscludiModello.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Tras" & _
            "cina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo" & _
            "></LocalizableData>"
        Me.grdEscludiModello.ColumnAutoResize = True
        grdEscludiModello_DesignTimeLayout.LayoutString = resources.GetString("grdEscludiModello_DesignTimeLayout.LayoutString")
        Me.grdEscludiModello.DesignTimeLayout = grdEscludiModello_DesignTimeLayout
        Me.grdEscludiModello.DynamicFiltering = True
        Me.grdEscludiModello.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdEscludiModello.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdEscludiModello.GroupByBoxVisible = False
        Me.grdEscludiModello.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdEscludiModello.Location = New System.Drawing.Point(561, 17)
        Me.grdEscludiModello.Name = "grdEscludiModello"
        Me.grdEscludiModello.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdEscludiModello.Size = New System.Drawing.Size(179, 97)
        Me.grdEscludiModello.TabIndex = 141
        Me.grdEscludiModello.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'txtEslusioneBarcode
        '
        Me.txtEslusioneBarcode.Location = New System.Drawing.Point(90, 352)
        Me.txtEslusioneBarcode.Name = "txtEslusioneBarcode"
        Me.txtEslusioneBarcode.Size = New System.Drawing.Size(280, 21)
        Me.txtEslusioneBarcode.TabIndex = 140
        '
        'grdEscludiArticolo
        '
        Me.grdEscludiArticolo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdEscludiArticolo.BuiltInTextsData = resources.GetString("grdEscludiArticolo.BuiltInTextsData")
        Me.grdEscludiArticolo.ColumnAutoResize = True
        grdEscludiArticolo_DesignTimeLayout.LayoutString = resources.GetString("grdEscludiArticolo_DesignTimeLayout.LayoutString")
        Me.grdEscludiArticolo.DesignTimeLayout = grdEscludiArticolo_DesignTimeLayout
        Me.grdEscludiArticolo.DynamicFiltering = True
        Me.grdEscludiArticolo.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdEscludiArticolo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.grdEscludiArticolo.GroupByBoxVisible = False
        Me.grdEscludiArticolo.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdEscludiArticolo.Location = New System.Drawing.Point(9, 375)
        Me.grdEscludiArticolo.Name = "grdEscludiArticolo"
        Me.grdEscludiArticolo.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdEscludiArticolo.Size = New System.Drawing.Size(384, 97)
        Me.grdEscludiArticolo.TabIndex = 138
        Me.grdEscludiArticolo.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'grdEscludiMarchio
        '
        Me.grdEscludiMarchio.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        Me.grdEscludiMarchio.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Tras" & _
            "cina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo" & _
            "></LocalizableData>"
        Me.grdEscludiMarchio.ColumnAutoResize = True
        grdEscludiMarchio_DesignTimeLayout.LayoutString = resources.GetString("grdEscludiMarchio_DesignTimeLayout.LayoutString")
        Me.grdEscludiMarchio.DesignTimeLayout = grdEscludiMarchio_DesignTimeLayout
        Me.grdEscludiMarchio.DynamicFiltering = True
        Me.grdEscludiMarchio.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdEscludiMarchio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.grdEscludiMarchio.GroupByBoxVisible = False
        Me.grdEscludiMarchio.HeaderFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.grdEscludiMarchio.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdEscludiMarchio.Location = New System.Drawing.Point(9, 17)
        Me.grdEscludiMarchio.Name = "grdEscludiMarchio"
        Me.grdEscludiMarchio.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdEscludiMarchio.Size = New System.Drawing.Size(179, 97)
        Me.grdEscludiMarchio.TabIndex = 0
        Me.grdEscludiMarchio.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'grdEscludiEta
        '
        Me.grdEscludiEta.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        Me.grdEscludiEta.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Tras" & _
            "cina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo" & _
            "></LocalizableData>"
        Me.grdEscludiEta.ColumnAutoResize = True
        grdEscludiEta_DesignTimeLayout.LayoutString = resources.GetString("grdEscludiEta_DesignTimeLayout.LayoutString")
        Me.grdEscludiEta.DesignTimeLayout = grdEscludiEta_DesignTimeLayout
        Me.grdEscludiEta.DynamicFiltering = True
        Me.grdEscludiEta.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdEscludiEta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdEscludiEta.GroupByBoxVisible = False
        Me.grdEscludiEta.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdEscludiEta.Location = New System.Drawing.Point(193, 17)
        Me.grdEscludiEta.Name = "grdEscludiEta"
        Me.grdEscludiEta.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdEscludiEta.Size = New System.Drawing.Size(179, 97)
        Me.grdEscludiEta.TabIndex = 1
        Me.grdEscludiEta.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'grdEscludiGruppo
        '
        Me.grdEscludiGruppo.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        Me.grdEscludiGruppo.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Tras" & _
            "cina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo" & _
            "></LocalizableData>"
        Me.grdEscludiGruppo.ColumnAutoResize = True
        grdEscludiGruppo_DesignTimeLayout.LayoutString = resources.GetString("grdEscludiGruppo_DesignTimeLayout.LayoutString")
        Me.grdEscludiGruppo.DesignTimeLayout = grdEscludiGruppo_DesignTimeLayout
        Me.grdEscludiGruppo.DynamicFiltering = True
        Me.grdEscludiGruppo.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdEscludiGruppo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.grdEscludiGruppo.GroupByBoxVisible = False
        Me.grdEscludiGruppo.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdEscludiGruppo.Location = New System.Drawing.Point(9, 134)
        Me.grdEscludiGruppo.Name = "grdEscludiGruppo"
        Me.grdEscludiGruppo.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdEscludiGruppo.Size = New System.Drawing.Size(179, 97)
        Me.grdEscludiGruppo.TabIndex = 3
        Me.grdEscludiGruppo.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'grdEscludiTipologia
        '
        Me.grdEscludiTipologia.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        Me.grdEscludiTipologia.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Tras" & _
            "cina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo" & _
            "></LocalizableData>"
        Me.grdEscludiTipologia.ColumnAutoResize = True
        grdEscludiTipologia_DesignTimeLayout.LayoutString = resources.GetString("grdEscludiTipologia_DesignTimeLayout.LayoutString")
        Me.grdEscludiTipologia.DesignTimeLayout = grdEscludiTipologia_DesignTimeLayout
        Me.grdEscludiTipologia.DynamicFiltering = True
        Me.grdEscludiTipologia.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdEscludiTipologia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdEscludiTipologia.GroupByBoxVisible = False
        Me.grdEscludiTipologia.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdEscludiTipologia.Location = New System.Drawing.Point(285, 250)
        Me.grdEscludiTipologia.Name = "grdEscludiTipologia"
        Me.grdEscludiTipologia.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdEscludiTipologia.Size = New System.Drawing.Size(134, 97)
        Me.grdEscludiTipologia.TabIndex = 137
        Me.grdEscludiTipologia.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'grdEscludiReparto
        '
        Me.grdEscludiReparto.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        Me.grdEscludiReparto.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Tras" & _
            "cina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo" & _
            "></LocalizableData>"
        Me.grdEscludiReparto.ColumnAutoResize = True
        grdEscludiReparto_DesignTimeLayout.LayoutString = resources.GetString("grdEscludiReparto_DesignTimeLayout.LayoutString")
        Me.grdEscludiReparto.DesignTimeLayout = grdEscludiReparto_DesignTimeLayout
        Me.grdEscludiReparto.DynamicFiltering = True
        Me.grdEscludiReparto.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdEscludiReparto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdEscludiReparto.GroupByBoxVisible = False
        Me.grdEscludiReparto.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdEscludiReparto.Location = New System.Drawing.Point(377, 17)
        Me.grdEscludiReparto.Name = "grdEscludiReparto"
        Me.grdEscludiReparto.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdEscludiReparto.Size = New System.Drawing.Size(179, 97)
        Me.grdEscludiReparto.TabIndex = 2
        Me.grdEscludiReparto.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'grdEscludiColore
        '
        Me.grdEscludiColore.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        Me.grdEscludiColore.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Tras" & _
            "cina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo" & _
            "></LocalizableData>"
        Me.grdEscludiColore.ColumnAutoResize = True
        grdEscludiColore_DesignTimeLayout.LayoutString = resources.GetString("grdEscludiColore_DesignTimeLayout.LayoutString")
        Me.grdEscludiColore.DesignTimeLayout = grdEscludiColore_DesignTimeLayout
        Me.grdEscludiColore.DynamicFiltering = True
        Me.grdEscludiColore.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdEscludiColore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdEscludiColore.GroupByBoxVisible = False
        Me.grdEscludiColore.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdEscludiColore.Location = New System.Drawing.Point(9, 251)
        Me.grdEscludiColore.Name = "grdEscludiColore"
        Me.grdEscludiColore.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdEscludiColore.Size = New System.Drawing.Size(134, 97)
        Me.grdEscludiColore.TabIndex = 132
        Me.grdEscludiColore.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'grdEscludiTaglia
        '
        Me.grdEscludiTaglia.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        Me.grdEscludiTaglia.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Tras" & _
            "cina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo" & _
            "></LocalizableData>"
        Me.grdEscludiTaglia.ColumnAutoResize = True
        grdEscludiTaglia_DesignTimeLayout.LayoutString = resources.GetString("grdEscludiTaglia_DesignTimeLayout.LayoutString")
        Me.grdEscludiTaglia.DesignTimeLayout = grdEscludiTaglia_DesignTimeLayout
        Me.grdEscludiTaglia.DynamicFiltering = True
        Me.grdEscludiTaglia.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdEscludiTaglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdEscludiTaglia.GroupByBoxVisible = False
        Me.grdEscludiTaglia.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdEscludiTaglia.Location = New System.Drawing.Point(147, 251)
        Me.grdEscludiTaglia.Name = "grdEscludiTaglia"
        Me.grdEscludiTaglia.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdEscludiTaglia.Size = New System.Drawing.Size(134, 97)
        Me.grdEscludiTaglia.TabIndex = 133
        Me.grdEscludiTaglia.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'chkAttivaEsclusioni
        '
        Me.chkAttivaEsclusioni.BackColor = System.Drawing.Color.Transparent
        Me.chkAttivaEsclusioni.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAttivaEsclusioni.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAttivaEsclusioni.Location = New System.Drawing.Point(570, 270)
        Me.chkAttivaEsclusioni.Name = "chkAttivaEsclusioni"
        Me.chkAttivaEsclusioni.Size = New System.Drawing.Size(143, 23)
        Me.chkAttivaEsclusioni.TabIndex = 0
        Me.chkAttivaEsclusioni.Text = "Attiva Esclusioni"
        '
        'grdEscludiFamiglia
        '
        Me.grdEscludiFamiglia.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        Me.grdEscludiFamiglia.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Tras" & _
            "cina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo" & _
            "></LocalizableData>"
        Me.grdEscludiFamiglia.ColumnAutoResize = True
        grdEscludiFamiglia_DesignTimeLayout.LayoutString = resources.GetString("grdEscludiFamiglia_DesignTimeLayout.LayoutString")
        Me.grdEscludiFamiglia.DesignTimeLayout = grdEscludiFamiglia_DesignTimeLayout
        Me.grdEscludiFamiglia.DynamicFiltering = True
        Me.grdEscludiFamiglia.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdEscludiFamiglia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdEscludiFamiglia.GroupByBoxVisible = False
        Me.grdEscludiFamiglia.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdEscludiFamiglia.Location = New System.Drawing.Point(193, 134)
        Me.grdEscludiFamiglia.Name = "grdEscludiFamiglia"
        Me.grdEscludiFamiglia.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdEscludiFamiglia.Size = New System.Drawing.Size(179, 97)
        Me.grdEscludiFamiglia.TabIndex = 1
        Me.grdEscludiFamiglia.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'grdEscludiSesso
        '
        Me.grdEscludiSesso.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        Me.grdEscludiSesso.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Tras" & _
            "cina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo" & _
            "></LocalizableData>"
        Me.grdEscludiSesso.ColumnAutoResize = True
        grdEscludiSesso_DesignTimeLayout.LayoutString = resources.GetString("grdEscludiSesso_DesignTimeLayout.LayoutString")
        Me.grdEscludiSesso.DesignTimeLayout = grdEscludiSesso_DesignTimeLayout
        Me.grdEscludiSesso.DynamicFiltering = True
        Me.grdEscludiSesso.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdEscludiSesso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdEscludiSesso.GroupByBoxVisible = False
        Me.grdEscludiSesso.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdEscludiSesso.Location = New System.Drawing.Point(377, 134)
        Me.grdEscludiSesso.Name = "grdEscludiSesso"
        Me.grdEscludiSesso.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdEscludiSesso.Size = New System.Drawing.Size(179, 97)
        Me.grdEscludiSesso.TabIndex = 2
        Me.grdEscludiSesso.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'tabGestioneFiltri
        '
        Me.tabGestioneFiltri.Controls.Add(Me.Panel2)
        Me.tabGestioneFiltri.Location = New System.Drawing.Point(1, 1)
        Me.tabGestioneFiltri.Name = "tabGestioneFiltri"
        Me.tabGestioneFiltri.Size = New System.Drawing.Size(743, 484)
        Me.tabGestioneFiltri.TabStop = True
        Me.tabGestioneFiltri.Text = "Gestione Filtri"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.cmdEliminaFiltro)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Label15)
        Me.Panel2.Controls.Add(Me.grdFiltro)
        Me.Panel2.Location = New System.Drawing.Point(5, 5)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(733, 475)
        Me.Panel2.TabIndex = 0
        '
        'cmdEliminaFiltro
        '
        Me.cmdEliminaFiltro.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEliminaFiltro.Image = CType(resources.GetObject("cmdEliminaFiltro.Image"), System.Drawing.Image)
        Me.cmdEliminaFiltro.Location = New System.Drawing.Point(620, 414)
        Me.cmdEliminaFiltro.Name = "cmdEliminaFiltro"
        Me.cmdEliminaFiltro.Size = New System.Drawing.Size(91, 37)
        Me.cmdEliminaFiltro.TabIndex = 107
        Me.cmdEliminaFiltro.Text = "Elimina"
        Me.cmdEliminaFiltro.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.cmdImpostaEsclusione)
        Me.GroupBox1.Controls.Add(Me.cmdImpostaFiltro)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 399)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(567, 70)
        Me.GroupBox1.TabIndex = 106
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Carica la regola selezionata come:"
        '
        'cmdImpostaEsclusione
        '
        Me.cmdImpostaEsclusione.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImpostaEsclusione.Image = My.Resources.Resources.forfe_24
        Me.cmdImpostaEsclusione.Location = New System.Drawing.Point(457, 23)
        Me.cmdImpostaEsclusione.Name = "cmdImpostaEsclusione"
        Me.cmdImpostaEsclusione.Size = New System.Drawing.Size(91, 37)
        Me.cmdImpostaEsclusione.TabIndex = 2
        Me.cmdImpostaEsclusione.Text = "Esclusione"
        Me.cmdImpostaEsclusione.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'cmdImpostaFiltro
        '
        Me.cmdImpostaFiltro.Image = My.Resources.Resources.search_24
        Me.cmdImpostaFiltro.Location = New System.Drawing.Point(14, 23)
        Me.cmdImpostaFiltro.Name = "cmdImpostaFiltro"
        Me.cmdImpostaFiltro.Size = New System.Drawing.Size(91, 37)
        Me.cmdImpostaFiltro.TabIndex = 1
        Me.cmdImpostaFiltro.Text = "Filtro"
        Me.cmdImpostaFiltro.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'grdFiltro
        '
        Me.grdFiltro.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdFiltro.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        Me.grdFiltro.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Tras" & _
            "cina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo" & _
            "></LocalizableData>"
        Me.grdFiltro.ColumnAutoResize = True
        grdFiltro_DesignTimeLayout.LayoutString = resources.GetString("grdFiltro_DesignTimeLayout.LayoutString")
        Me.grdFiltro.DesignTimeLayout = grdFiltro_DesignTimeLayout
        Me.grdFiltro.DynamicFiltering = True
        Me.grdFiltro.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdFiltro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.grdFiltro.GroupByBoxVisible = False
        Me.grdFiltro.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdFiltro.Location = New System.Drawing.Point(3, 27)
        Me.grdFiltro.Name = "grdFiltro"
        Me.grdFiltro.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdFiltro.Size = New System.Drawing.Size(728, 352)
        Me.grdFiltro.TabIndex = 104
        Me.grdFiltro.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'btnArticoli
        '
        Me.btnArticoli.Location = New System.Drawing.Point(365, 350)
        Me.btnArticoli.Name = "btnArticoli"
        Me.btnArticoli.Size = New System.Drawing.Size(25, 23)
        Me.btnArticoli.TabIndex = 125
        Me.btnArticoli.Text = "..."
        '
        'fdElencoCodici
        '
        Me.fdElencoCodici.Title = "Seleziona l'elenco articoli"
        '
        'cmdFamiglia
        '
        Me.cmdFamiglia.Location = New System.Drawing.Point(345, 115)
        Me.cmdFamiglia.Name = "cmdFamiglia"
        Me.cmdFamiglia.Size = New System.Drawing.Size(25, 18)
        Me.cmdFamiglia.TabIndex = 126
        Me.cmdFamiglia.Text = "..."
        '
        'frmFiltroGenerale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(777, 684)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiTopPanel)
        Me.Controls.Add(Me.uiBottonPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmFiltroGenerale"
        Me.Text = "Filtro in Anagrafica Articoli"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiBottonPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiBottonPanel.ResumeLayout(False)
        Me.uiBottonPanelContainer.ResumeLayout(False)
        CType(Me.uiTopPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiTopPanel.ResumeLayout(False)
        Me.uiTopPanelContainer.ResumeLayout(False)
        CType(Me.UiTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiTab1.ResumeLayout(False)
        Me.tabFiltro.ResumeLayout(False)
        Me.tabFiltro.PerformLayout()
        CType(Me.grdModello, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdFornitore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbStagione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbStagione.ResumeLayout(False)
        CType(Me.grdOrdine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbContinuativi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbContinuativi.ResumeLayout(False)
        CType(Me.grdTipologia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdColore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdTaglia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdStagione, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdArticolo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdReparto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdSesso, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdEta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdGruppo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdFamiglia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdMarchio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabEsclusione.ResumeLayout(False)
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        Me.UiGroupBox1.PerformLayout()
        CType(Me.grdEscludiModello, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdEscludiArticolo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdEscludiMarchio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdEscludiEta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdEscludiGruppo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdEscludiTipologia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdEscludiReparto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdEscludiColore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdEscludiTaglia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdEscludiFamiglia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdEscludiSesso, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabGestioneFiltri.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdFiltro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents lblReparto As System.Windows.Forms.Label
    Friend WithEvents lblSesso As System.Windows.Forms.Label
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiBottonPanel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiBottonPanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents cmdRegistraFiltro As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnEvidenzia As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnConferma As Janus.Windows.EditControls.UIButton
    Friend WithEvents uiTopPanel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiTopPanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents UiTab1 As Janus.Windows.UI.Tab.UITab
    Friend WithEvents tabFiltro As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents lblModello As System.Windows.Forms.Label
    Friend WithEvents grdModello As Janus.Windows.GridEX.GridEX
    Friend WithEvents txtFiltroBarcode As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents grdFornitore As Janus.Windows.GridEX.GridEX
    Friend WithEvents lblFornitore As System.Windows.Forms.Label
    Friend WithEvents gbStagione As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents chkSTAC As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkSTAE As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkSTAP As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkSTAI As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkSTAA As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents grdOrdine As Janus.Windows.GridEX.GridEX
    Friend WithEvents lblOrdine As System.Windows.Forms.Label
    Friend WithEvents gbContinuativi As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents chkSoloCCStagionali As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkSoloContinuativi As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents chkEscludiNellaStampa As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents chkIncludiNellaStampa As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents grdTipologia As Janus.Windows.GridEX.GridEX
    Friend WithEvents lblTipologia As System.Windows.Forms.Label
    Friend WithEvents grdColore As Janus.Windows.GridEX.GridEX
    Friend WithEvents grdTaglia As Janus.Windows.GridEX.GridEX
    Friend WithEvents grdStagione As Janus.Windows.GridEX.GridEX
    Friend WithEvents grdArticolo As Janus.Windows.GridEX.GridEX
    Friend WithEvents grdReparto As Janus.Windows.GridEX.GridEX
    Friend WithEvents grdSesso As Janus.Windows.GridEX.GridEX
    Friend WithEvents grdEta As Janus.Windows.GridEX.GridEX
    Friend WithEvents grdGruppo As Janus.Windows.GridEX.GridEX
    Friend WithEvents grdFamiglia As Janus.Windows.GridEX.GridEX
    Friend WithEvents grdMarchio As Janus.Windows.GridEX.GridEX
    Friend WithEvents tabEsclusione As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents lblEscludiTipologia As System.Windows.Forms.Label
    Friend WithEvents lblEscludiModello As System.Windows.Forms.Label
    Friend WithEvents grdEscludiModello As Janus.Windows.GridEX.GridEX
    Friend WithEvents txtEslusioneBarcode As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents grdEscludiArticolo As Janus.Windows.GridEX.GridEX
    Friend WithEvents grdEscludiMarchio As Janus.Windows.GridEX.GridEX
    Friend WithEvents grdEscludiEta As Janus.Windows.GridEX.GridEX
    Friend WithEvents grdEscludiGruppo As Janus.Windows.GridEX.GridEX
    Friend WithEvents grdEscludiTipologia As Janus.Windows.GridEX.GridEX
    Friend WithEvents grdEscludiReparto As Janus.Windows.GridEX.GridEX
    Friend WithEvents grdEscludiColore As Janus.Windows.GridEX.GridEX
    Friend WithEvents grdEscludiTaglia As Janus.Windows.GridEX.GridEX
    Friend WithEvents chkAttivaEsclusioni As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents grdEscludiFamiglia As Janus.Windows.GridEX.GridEX
    Friend WithEvents grdEscludiSesso As Janus.Windows.GridEX.GridEX
    Friend WithEvents tabGestioneFiltri As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdEliminaFiltro As Janus.Windows.EditControls.UIButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdImpostaEsclusione As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdImpostaFiltro As Janus.Windows.EditControls.UIButton
    Friend WithEvents grdFiltro As Janus.Windows.GridEX.GridEX
    Friend WithEvents btnArticoli As Janus.Windows.EditControls.UIButton
    Friend WithEvents fdElencoCodici As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdFamiglia As Janus.Windows.EditControls.UIButton

End Class
