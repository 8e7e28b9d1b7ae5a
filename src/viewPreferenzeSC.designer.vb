Partial Class viewPreferenzeSC
    Inherits DorvoRio.viewBase

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container
Dim JanusColorScheme1 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme
Dim UiComboBoxItem57 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem56 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem62 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem63 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem58 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem59 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem60 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem61 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem77 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem78 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem79 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem80 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem81 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem82 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem83 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem84 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem85 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem86 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem4 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem12 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem17 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem3 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem5 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem6 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem7 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem8 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem9 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem10 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem11 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem13 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem14 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem15 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem16 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem18 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem19 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem20 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem21 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem22 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem23 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem24 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem25 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem26 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem27 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem28 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem29 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem30 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem31 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem32 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem33 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem34 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem35 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem36 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Dim UiComboBoxItem37 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
Me.geDatiSc = New Janus.Windows.EditControls.UIGroupBox
Me.gbCifreDec = New Janus.Windows.EditControls.UIGroupBox
Me.chkTroncaDecimali = New System.Windows.Forms.CheckBox
Me.rbDecimali2 = New Janus.Windows.EditControls.UIRadioButton
Me.VisualStyleManager1 = New Janus.Windows.Common.VisualStyleManager(Me.components)
Me.rbDecimali1 = New Janus.Windows.EditControls.UIRadioButton
Me.rbDecimali0 = New Janus.Windows.EditControls.UIRadioButton
Me.gbCifreDecTotale = New Janus.Windows.EditControls.UIGroupBox
Me.chkTroncaDecimaliTotale = New System.Windows.Forms.CheckBox
Me.rbDecimaliTotale2 = New Janus.Windows.EditControls.UIRadioButton
Me.rbDecimaliTotale1 = New Janus.Windows.EditControls.UIRadioButton
Me.rbDecimaliTotale0 = New Janus.Windows.EditControls.UIRadioButton
Me.edGiacenza2 = New Janus.Windows.GridEX.EditControls.NumericEditBox
Me.Label1 = New System.Windows.Forms.Label
Me.Label6 = New System.Windows.Forms.Label
Me.edSconto3 = New Janus.Windows.GridEX.EditControls.NumericEditBox
Me.Label4 = New System.Windows.Forms.Label
Me.Label5 = New System.Windows.Forms.Label
Me.gbFasciaPrezzo = New Janus.Windows.EditControls.UIGroupBox
Me.rbPrezzoPieno = New Janus.Windows.EditControls.UIRadioButton
Me.rbPrezzo1 = New Janus.Windows.EditControls.UIRadioButton
Me.rbPrezzo5 = New Janus.Windows.EditControls.UIRadioButton
Me.rbPrezzo2 = New Janus.Windows.EditControls.UIRadioButton
Me.rbPrezzo4 = New Janus.Windows.EditControls.UIRadioButton
Me.rbPrezzo3 = New Janus.Windows.EditControls.UIRadioButton
Me.edGiacenza = New Janus.Windows.GridEX.EditControls.NumericEditBox
Me.Label2 = New System.Windows.Forms.Label
Me.edGiorniReso = New Janus.Windows.GridEX.EditControls.NumericEditBox
Me.lblSconto2 = New System.Windows.Forms.Label
Me.edSconto2 = New Janus.Windows.GridEX.EditControls.NumericEditBox
Me.lblSconto1 = New System.Windows.Forms.Label
Me.edSconto1 = New Janus.Windows.GridEX.EditControls.NumericEditBox
Me.Label8 = New System.Windows.Forms.Label
Me.Label7 = New System.Windows.Forms.Label
Me.btnAnnulla = New Janus.Windows.EditControls.UIButton
Me.btnOK = New Janus.Windows.EditControls.UIButton
Me.Applica = New Janus.Windows.UI.CommandBars.UICommand("Applica")
Me.Esci = New Janus.Windows.UI.CommandBars.UICommand("Esci")
Me.UiTabPage4 = New Janus.Windows.UI.Tab.UITabPage
Me.chkScontriniApriTouchAllAvvio = New System.Windows.Forms.CheckBox
Me.chkGiacenzeWEBAncheNegativi = New System.Windows.Forms.CheckBox
Me.Label264 = New System.Windows.Forms.Label
Me.Label265 = New System.Windows.Forms.Label
Me.txtServerWebTimeoutAperturaSecondi = New System.Windows.Forms.TextBox
Me.txtServerWebDimensioneMassimoperRisposta = New System.Windows.Forms.TextBox
Me.chkUsaServerWebGiacenze = New System.Windows.Forms.CheckBox
Me.chkRigheParieDispari = New System.Windows.Forms.CheckBox
Me.Label9 = New System.Windows.Forms.Label
Me.txtServerWebGiacenze = New System.Windows.Forms.TextBox
Me.cmbDimensioneFont = New Janus.Windows.EditControls.UIComboBox
Me.uiGrpNascondi = New Janus.Windows.EditControls.UIGroupBox
Me.chkNascondiApprosimazione = New Janus.Windows.EditControls.UICheckBox
Me.chkNascondiColore = New Janus.Windows.EditControls.UICheckBox
Me.chkNascondiTaglia = New Janus.Windows.EditControls.UICheckBox
Me.chkNascondiStagione = New Janus.Windows.EditControls.UICheckBox
Me.chkNascondiOperatore = New Janus.Windows.EditControls.UICheckBox
Me.chkNascondiPrezzoAn = New Janus.Windows.EditControls.UICheckBox
Me.chkNascondiIva = New Janus.Windows.EditControls.UICheckBox
Me.chkNascondiNote = New Janus.Windows.EditControls.UICheckBox
Me.UiTabPage3 = New Janus.Windows.UI.Tab.UITabPage
Me.chkCassaStampaRiferimentiArticolo = New Janus.Windows.EditControls.UICheckBox
Me.cmbStat5 = New Janus.Windows.EditControls.UIComboBox
Me.cmbStat4 = New Janus.Windows.EditControls.UIComboBox
Me.cmbStat3 = New Janus.Windows.EditControls.UIComboBox
Me.cmbStat2 = New Janus.Windows.EditControls.UIComboBox
Me.Label10 = New System.Windows.Forms.Label
Me.cmbStat1 = New Janus.Windows.EditControls.UIComboBox
Me.chkSegnalaArticoliNonInStagione = New Janus.Windows.EditControls.UICheckBox
Me.chkBeepRichiestaTagliaColore = New Janus.Windows.EditControls.UICheckBox
Me.chkGestioneOperatoreInRiga = New Janus.Windows.EditControls.UICheckBox
Me.chkStatisticheVendite = New Janus.Windows.EditControls.UICheckBox
Me.chkEscludiPromo = New Janus.Windows.EditControls.UICheckBox
Me.chkBeepRichiestaPrezzo = New Janus.Windows.EditControls.UICheckBox
Me.chkBeep = New Janus.Windows.EditControls.UICheckBox
Me.UiTabPage2 = New Janus.Windows.UI.Tab.UITabPage
Me.chkAbilitaPromoArticolo = New Janus.Windows.EditControls.UICheckBox
Me.edEuroPunto = New Janus.Windows.GridEX.EditControls.NumericEditBox
Me.Label3 = New System.Windows.Forms.Label
Me.chkMostraPunti = New Janus.Windows.EditControls.UICheckBox
Me.chkBuoniSconto = New Janus.Windows.EditControls.UICheckBox
Me.Label230 = New System.Windows.Forms.Label
Me.Label231 = New System.Windows.Forms.Label
Me.Label232 = New System.Windows.Forms.Label
Me.txtLenMinBS = New System.Windows.Forms.TextBox
Me.txtScontoBS = New System.Windows.Forms.TextBox
Me.txtAcquistoMaxBS = New System.Windows.Forms.TextBox
Me.UiTabPage1 = New Janus.Windows.UI.Tab.UITabPage
Me.chkAttivaAutomaticmanete2Scontrino = New Janus.Windows.EditControls.UICheckBox
Me.chkScegliSempreTuttiElementiInScontrinoDiCortesia = New System.Windows.Forms.CheckBox
Me.Label277 = New System.Windows.Forms.Label
Me.chkScegliElementiInScontrinoDiCortesia = New System.Windows.Forms.CheckBox
Me.chkStampaScontrinoSupplementareAggiuntivo = New Janus.Windows.EditControls.UICheckBox
Me.chkStampaScontrinoSupplementare = New Janus.Windows.EditControls.UICheckBox
Me.chkLeggiDatiScDaCassa = New Janus.Windows.EditControls.UICheckBox
Me.chkOperatore = New Janus.Windows.EditControls.UICheckBox
Me.chkDatiPagamento = New Janus.Windows.EditControls.UICheckBox
Me.chkChiediVersato = New Janus.Windows.EditControls.UICheckBox
Me.chkScontrinoFiscale = New Janus.Windows.EditControls.UICheckBox
Me.UiTab1 = New Janus.Windows.UI.Tab.UITab
Me.tabTestateScontrino = New Janus.Windows.UI.Tab.UITabPage
Me.Label179 = New System.Windows.Forms.Label
Me.txtTestataScontrinoAggiuntivo = New System.Windows.Forms.TextBox
Me.Label180 = New System.Windows.Forms.Label
Me.txtLunghezzaStringaInizialeScontrinoNonFiscale = New System.Windows.Forms.TextBox
Me.Label235 = New System.Windows.Forms.Label
Me.chkStampaStringaInizialeScontrinoNonFiscale = New System.Windows.Forms.CheckBox
Me.txtStringaInizialeScontrinoNonFiscale = New System.Windows.Forms.TextBox
Me.Label233 = New System.Windows.Forms.Label
Me.UiTabPage5 = New Janus.Windows.UI.Tab.UITabPage
Me.txtNumeroMassimoRigheFineScontrino = New System.Windows.Forms.TextBox
Me.Label270 = New System.Windows.Forms.Label
Me.Label11 = New System.Windows.Forms.Label
Me.Label132 = New System.Windows.Forms.Label
Me.chkStampaDataDiSostituzione = New System.Windows.Forms.CheckBox
Me.txtTestoDataDiSostituzione = New System.Windows.Forms.TextBox
Me.txtLarghezzaStringaFinaleScontrinoFiscale = New System.Windows.Forms.TextBox
Me.Label234 = New System.Windows.Forms.Label
Me.chkStampaStringaFinaleScontrinoFiscale = New System.Windows.Forms.CheckBox
Me.txtStringaFinaleScontrinoFiscale = New System.Windows.Forms.TextBox
Me.tabFidelity = New Janus.Windows.UI.Tab.UITabPage
Me.chkStampaScontrinoFidelity = New Janus.Windows.EditControls.UICheckBox
Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
Me.Label14 = New System.Windows.Forms.Label
Me.Label13 = New System.Windows.Forms.Label
Me.chkPuntiFideStornati = New Janus.Windows.EditControls.UICheckBox
Me.chkPuntiFideAcquisiti = New Janus.Windows.EditControls.UICheckBox
Me.chkPuntiFideDaStornare = New Janus.Windows.EditControls.UICheckBox
Me.chkPuntiFideDaAcquisire = New Janus.Windows.EditControls.UICheckBox
Me.grpStampaFidelity = New Janus.Windows.EditControls.UIGroupBox
Me.optFidelityModificato = New Janus.Windows.EditControls.UIRadioButton
Me.optFidelityNoZero = New Janus.Windows.EditControls.UIRadioButton
Me.optFidelitySempre = New Janus.Windows.EditControls.UIRadioButton
Me.Label12 = New System.Windows.Forms.Label
Me.txtTestoStampaScontrinoFidelity = New System.Windows.Forms.TextBox
Me.chkCodiceCard = New Janus.Windows.EditControls.UICheckBox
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
CType(Me.geDatiSc, System.ComponentModel.ISupportInitialize).BeginInit()
Me.geDatiSc.SuspendLayout()
CType(Me.gbCifreDec, System.ComponentModel.ISupportInitialize).BeginInit()
Me.gbCifreDec.SuspendLayout()
CType(Me.gbCifreDecTotale, System.ComponentModel.ISupportInitialize).BeginInit()
Me.gbCifreDecTotale.SuspendLayout()
CType(Me.gbFasciaPrezzo, System.ComponentModel.ISupportInitialize).BeginInit()
Me.gbFasciaPrezzo.SuspendLayout()
Me.UiTabPage4.SuspendLayout()
CType(Me.uiGrpNascondi, System.ComponentModel.ISupportInitialize).BeginInit()
Me.uiGrpNascondi.SuspendLayout()
Me.UiTabPage3.SuspendLayout()
Me.UiTabPage2.SuspendLayout()
Me.UiTabPage1.SuspendLayout()
CType(Me.UiTab1, System.ComponentModel.ISupportInitialize).BeginInit()
Me.UiTab1.SuspendLayout()
Me.tabTestateScontrino.SuspendLayout()
Me.UiTabPage5.SuspendLayout()
Me.tabFidelity.SuspendLayout()
CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
Me.UiGroupBox1.SuspendLayout()
CType(Me.grpStampaFidelity, System.ComponentModel.ISupportInitialize).BeginInit()
Me.grpStampaFidelity.SuspendLayout()
Me.SuspendLayout()
'
'cmdViewManager
'
Me.cmdViewManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.Applica, Me.Esci})
Me.cmdViewManager.VisualStyleManager = Me.VisualStyleManager1
'
'UiPanelManager1
'
Me.UiPanelManager1.DefaultPanelSettings.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.Never
Me.UiPanelManager1.DefaultPanelSettings.AutoHideButtonVisible = False
Me.UiPanelManager1.DefaultPanelSettings.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.None
Me.UiPanelManager1.DefaultPanelSettings.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.Flat
Me.UiPanelManager1.DefaultPanelSettings.CloseButtonVisible = False
Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.Flat
Me.UiPanelManager1.VisualStyleManager = Me.VisualStyleManager1
Me.uiPanelProva.Id = New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87")
Me.UiPanelManager1.Panels.Add(Me.uiPanelProva)
Me.UiPanelManager1.BeginPanelInfo()
Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(845, 452), True)
Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
Me.UiPanelManager1.EndPanelInfo()
'
'TopRebar1
'
Me.TopRebar1.Size = New System.Drawing.Size(851, 26)
'
'LeftRebar1
'
Me.LeftRebar1.Size = New System.Drawing.Size(0, 484)
'
'BottomRebar1
'
Me.BottomRebar1.Location = New System.Drawing.Point(0, 484)
Me.BottomRebar1.Size = New System.Drawing.Size(851, 0)
'
'RightRebar1
'
Me.RightRebar1.Location = New System.Drawing.Point(851, 0)
Me.RightRebar1.Size = New System.Drawing.Size(0, 484)
'
'cmdViewMain
'
Me.cmdViewMain.Size = New System.Drawing.Size(851, 26)
'
'uiPanelProva
'
Me.uiPanelProva.Size = New System.Drawing.Size(845, 452)
Me.uiPanelProva.Text = "Impostazioni Scontrino"
'
'uiPanelProvaContainer
'
Me.uiPanelProvaContainer.Controls.Add(Me.UiTab1)
Me.uiPanelProvaContainer.Controls.Add(Me.btnAnnulla)
Me.uiPanelProvaContainer.Controls.Add(Me.btnOK)
Me.uiPanelProvaContainer.Controls.Add(Me.geDatiSc)
Me.uiPanelProvaContainer.Size = New System.Drawing.Size(843, 428)
'
'geDatiSc
'
Me.geDatiSc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.geDatiSc.BackColor = System.Drawing.Color.Transparent
Me.geDatiSc.Controls.Add(Me.gbCifreDec)
Me.geDatiSc.Controls.Add(Me.gbCifreDecTotale)
Me.geDatiSc.Controls.Add(Me.edGiacenza2)
Me.geDatiSc.Controls.Add(Me.Label1)
Me.geDatiSc.Controls.Add(Me.Label6)
Me.geDatiSc.Controls.Add(Me.edSconto3)
Me.geDatiSc.Controls.Add(Me.Label4)
Me.geDatiSc.Controls.Add(Me.Label5)
Me.geDatiSc.Controls.Add(Me.gbFasciaPrezzo)
Me.geDatiSc.Controls.Add(Me.edGiacenza)
Me.geDatiSc.Controls.Add(Me.Label2)
Me.geDatiSc.Controls.Add(Me.edGiorniReso)
Me.geDatiSc.Controls.Add(Me.lblSconto2)
Me.geDatiSc.Controls.Add(Me.edSconto2)
Me.geDatiSc.Controls.Add(Me.lblSconto1)
Me.geDatiSc.Controls.Add(Me.edSconto1)
Me.geDatiSc.Controls.Add(Me.Label8)
Me.geDatiSc.Controls.Add(Me.Label7)
Me.geDatiSc.Location = New System.Drawing.Point(11, 2)
Me.geDatiSc.Name = "geDatiSc"
Me.geDatiSc.Size = New System.Drawing.Size(811, 223)
Me.geDatiSc.TabIndex = 0
Me.geDatiSc.Text = " Impostazione Dati Scontrino"
Me.geDatiSc.VisualStyleManager = Me.VisualStyleManager1
'
'gbCifreDec
'
Me.gbCifreDec.Controls.Add(Me.chkTroncaDecimali)
Me.gbCifreDec.Controls.Add(Me.rbDecimali2)
Me.gbCifreDec.Controls.Add(Me.rbDecimali1)
Me.gbCifreDec.Controls.Add(Me.rbDecimali0)
Me.gbCifreDec.Location = New System.Drawing.Point(296, 150)
Me.gbCifreDec.Name = "gbCifreDec"
Me.gbCifreDec.Size = New System.Drawing.Size(430, 50)
Me.gbCifreDec.TabIndex = 20
Me.gbCifreDec.Text = "Arrotondamento Prezzo in Riga"
Me.gbCifreDec.VisualStyleManager = Me.VisualStyleManager1
'
'chkTroncaDecimali
'
Me.chkTroncaDecimali.AutoSize = True
Me.chkTroncaDecimali.BackColor = System.Drawing.Color.Transparent
Me.chkTroncaDecimali.Location = New System.Drawing.Point(15, 21)
Me.chkTroncaDecimali.Name = "chkTroncaDecimali"
Me.chkTroncaDecimali.Size = New System.Drawing.Size(100, 17)
Me.chkTroncaDecimali.TabIndex = 69
Me.chkTroncaDecimali.Text = "Tronca Decimali"
Me.chkTroncaDecimali.UseVisualStyleBackColor = False
'
'rbDecimali2
'
Me.rbDecimali2.Location = New System.Drawing.Point(147, 22)
Me.rbDecimali2.Name = "rbDecimali2"
Me.rbDecimali2.Size = New System.Drawing.Size(61, 19)
Me.rbDecimali2.TabIndex = 0
Me.rbDecimali2.Text = " '9,99'"
Me.rbDecimali2.VisualStyleManager = Me.VisualStyleManager1
'
'VisualStyleManager1
'
JanusColorScheme1.HighlightTextColor = System.Drawing.SystemColors.HighlightText
JanusColorScheme1.Name = "Scheme0"
JanusColorScheme1.Office2007CustomColor = System.Drawing.Color.Empty
JanusColorScheme1.VisualStyle = Janus.Windows.Common.VisualStyle.Office2007
Me.VisualStyleManager1.ColorSchemes.Add(JanusColorScheme1)
'
'rbDecimali1
'
Me.rbDecimali1.Location = New System.Drawing.Point(261, 22)
Me.rbDecimali1.Name = "rbDecimali1"
Me.rbDecimali1.Size = New System.Drawing.Size(61, 19)
Me.rbDecimali1.TabIndex = 1
Me.rbDecimali1.Text = " '9,9'"
Me.rbDecimali1.VisualStyleManager = Me.VisualStyleManager1
'
'rbDecimali0
'
Me.rbDecimali0.Location = New System.Drawing.Point(363, 21)
Me.rbDecimali0.Name = "rbDecimali0"
Me.rbDecimali0.Size = New System.Drawing.Size(61, 19)
Me.rbDecimali0.TabIndex = 2
Me.rbDecimali0.Text = " '9'"
Me.rbDecimali0.VisualStyleManager = Me.VisualStyleManager1
'
'gbCifreDecTotale
'
Me.gbCifreDecTotale.Controls.Add(Me.chkTroncaDecimaliTotale)
Me.gbCifreDecTotale.Controls.Add(Me.rbDecimaliTotale2)
Me.gbCifreDecTotale.Controls.Add(Me.rbDecimaliTotale1)
Me.gbCifreDecTotale.Controls.Add(Me.rbDecimaliTotale0)
Me.gbCifreDecTotale.Location = New System.Drawing.Point(296, 79)
Me.gbCifreDecTotale.Name = "gbCifreDecTotale"
Me.gbCifreDecTotale.Size = New System.Drawing.Size(430, 47)
Me.gbCifreDecTotale.TabIndex = 30
Me.gbCifreDecTotale.Text = "Arrotondamento Prezzo in Importo Totale"
Me.gbCifreDecTotale.VisualStyleManager = Me.VisualStyleManager1
'
'chkTroncaDecimaliTotale
'
Me.chkTroncaDecimaliTotale.AutoSize = True
Me.chkTroncaDecimaliTotale.BackColor = System.Drawing.Color.Transparent
Me.chkTroncaDecimaliTotale.Location = New System.Drawing.Point(15, 21)
Me.chkTroncaDecimaliTotale.Name = "chkTroncaDecimaliTotale"
Me.chkTroncaDecimaliTotale.Size = New System.Drawing.Size(100, 17)
Me.chkTroncaDecimaliTotale.TabIndex = 69
Me.chkTroncaDecimaliTotale.Text = "Tronca Decimali"
Me.chkTroncaDecimaliTotale.UseVisualStyleBackColor = False
'
'rbDecimaliTotale2
'
Me.rbDecimaliTotale2.Location = New System.Drawing.Point(147, 22)
Me.rbDecimaliTotale2.Name = "rbDecimaliTotale2"
Me.rbDecimaliTotale2.Size = New System.Drawing.Size(61, 19)
Me.rbDecimaliTotale2.TabIndex = 0
Me.rbDecimaliTotale2.Text = " '9,99'"
Me.rbDecimaliTotale2.VisualStyleManager = Me.VisualStyleManager1
'
'rbDecimaliTotale1
'
Me.rbDecimaliTotale1.Location = New System.Drawing.Point(261, 22)
Me.rbDecimaliTotale1.Name = "rbDecimaliTotale1"
Me.rbDecimaliTotale1.Size = New System.Drawing.Size(61, 19)
Me.rbDecimaliTotale1.TabIndex = 1
Me.rbDecimaliTotale1.Text = " '9,9'"
Me.rbDecimaliTotale1.VisualStyleManager = Me.VisualStyleManager1
'
'rbDecimaliTotale0
'
Me.rbDecimaliTotale0.Location = New System.Drawing.Point(363, 21)
Me.rbDecimaliTotale0.Name = "rbDecimaliTotale0"
Me.rbDecimaliTotale0.Size = New System.Drawing.Size(61, 19)
Me.rbDecimaliTotale0.TabIndex = 2
Me.rbDecimaliTotale0.Text = " '9'"
Me.rbDecimaliTotale0.VisualStyleManager = Me.VisualStyleManager1
'
'edGiacenza2
'
Me.edGiacenza2.BackColor = System.Drawing.Color.Red
Me.edGiacenza2.DecimalDigits = 0
Me.edGiacenza2.Location = New System.Drawing.Point(131, 140)
Me.edGiacenza2.Name = "edGiacenza2"
Me.edGiacenza2.Size = New System.Drawing.Size(94, 21)
Me.edGiacenza2.TabIndex = 26
Me.edGiacenza2.Text = "0"
Me.edGiacenza2.Value = CType(0, Short)
Me.edGiacenza2.ValueType = Janus.Windows.GridEX.NumericEditValueType.UnsignedInteger
Me.edGiacenza2.VisualStyleManager = Me.VisualStyleManager1
'
'Label1
'
Me.Label1.AutoSize = True
Me.Label1.Location = New System.Drawing.Point(231, 71)
Me.Label1.Name = "Label1"
Me.Label1.Size = New System.Drawing.Size(26, 13)
Me.Label1.TabIndex = 25
Me.Label1.Text = "(%)"
'
'Label6
'
Me.Label6.AutoSize = True
Me.Label6.Location = New System.Drawing.Point(10, 71)
Me.Label6.Name = "Label6"
Me.Label6.Size = New System.Drawing.Size(86, 13)
Me.Label6.TabIndex = 24
Me.Label6.Text = "Valore Sconto 3:"
'
'edSconto3
'
Me.edSconto3.DecimalDigits = 0
Me.edSconto3.Location = New System.Drawing.Point(131, 67)
Me.edSconto3.Name = "edSconto3"
Me.edSconto3.Size = New System.Drawing.Size(94, 21)
Me.edSconto3.TabIndex = 23
Me.edSconto3.Text = "0"
Me.edSconto3.Value = CType(0, Byte)
Me.edSconto3.ValueType = Janus.Windows.GridEX.NumericEditValueType.UnsignedTinyInt
Me.edSconto3.VisualStyleManager = Me.VisualStyleManager1
'
'Label4
'
Me.Label4.AutoSize = True
Me.Label4.Location = New System.Drawing.Point(231, 46)
Me.Label4.Name = "Label4"
Me.Label4.Size = New System.Drawing.Size(26, 13)
Me.Label4.TabIndex = 22
Me.Label4.Text = "(%)"
'
'Label5
'
Me.Label5.AutoSize = True
Me.Label5.Location = New System.Drawing.Point(231, 21)
Me.Label5.Name = "Label5"
Me.Label5.Size = New System.Drawing.Size(26, 13)
Me.Label5.TabIndex = 21
Me.Label5.Text = "(%)"
'
'gbFasciaPrezzo
'
Me.gbFasciaPrezzo.BackColor = System.Drawing.Color.Transparent
Me.gbFasciaPrezzo.Controls.Add(Me.rbPrezzoPieno)
Me.gbFasciaPrezzo.Controls.Add(Me.rbPrezzo1)
Me.gbFasciaPrezzo.Controls.Add(Me.rbPrezzo5)
Me.gbFasciaPrezzo.Controls.Add(Me.rbPrezzo2)
Me.gbFasciaPrezzo.Controls.Add(Me.rbPrezzo4)
Me.gbFasciaPrezzo.Controls.Add(Me.rbPrezzo3)
Me.gbFasciaPrezzo.Location = New System.Drawing.Point(296, 14)
Me.gbFasciaPrezzo.Name = "gbFasciaPrezzo"
Me.gbFasciaPrezzo.Size = New System.Drawing.Size(430, 46)
Me.gbFasciaPrezzo.TabIndex = 19
Me.gbFasciaPrezzo.Text = "Fascia Prezzo Applicata"
Me.gbFasciaPrezzo.VisualStyleManager = Me.VisualStyleManager1
'
'rbPrezzoPieno
'
Me.rbPrezzoPieno.Location = New System.Drawing.Point(15, 20)
Me.rbPrezzoPieno.Name = "rbPrezzoPieno"
Me.rbPrezzoPieno.Size = New System.Drawing.Size(61, 23)
Me.rbPrezzoPieno.TabIndex = 0
Me.rbPrezzoPieno.Text = "Pieno"
Me.rbPrezzoPieno.VisualStyleManager = Me.VisualStyleManager1
'
'rbPrezzo1
'
Me.rbPrezzo1.Location = New System.Drawing.Point(81, 20)
Me.rbPrezzo1.Name = "rbPrezzo1"
Me.rbPrezzo1.Size = New System.Drawing.Size(61, 23)
Me.rbPrezzo1.TabIndex = 1
Me.rbPrezzo1.Text = "Prezzo 1"
Me.rbPrezzo1.VisualStyleManager = Me.VisualStyleManager1
'
'rbPrezzo5
'
Me.rbPrezzo5.Location = New System.Drawing.Point(345, 20)
Me.rbPrezzo5.Name = "rbPrezzo5"
Me.rbPrezzo5.Size = New System.Drawing.Size(61, 23)
Me.rbPrezzo5.TabIndex = 5
Me.rbPrezzo5.Text = "Prezzo 5"
Me.rbPrezzo5.VisualStyleManager = Me.VisualStyleManager1
'
'rbPrezzo2
'
Me.rbPrezzo2.Location = New System.Drawing.Point(147, 20)
Me.rbPrezzo2.Name = "rbPrezzo2"
Me.rbPrezzo2.Size = New System.Drawing.Size(61, 23)
Me.rbPrezzo2.TabIndex = 2
Me.rbPrezzo2.Text = "Prezzo 2"
Me.rbPrezzo2.VisualStyleManager = Me.VisualStyleManager1
'
'rbPrezzo4
'
Me.rbPrezzo4.Location = New System.Drawing.Point(279, 20)
Me.rbPrezzo4.Name = "rbPrezzo4"
Me.rbPrezzo4.Size = New System.Drawing.Size(61, 23)
Me.rbPrezzo4.TabIndex = 4
Me.rbPrezzo4.Text = "Prezzo 4"
Me.rbPrezzo4.VisualStyleManager = Me.VisualStyleManager1
'
'rbPrezzo3
'
Me.rbPrezzo3.Location = New System.Drawing.Point(213, 20)
Me.rbPrezzo3.Name = "rbPrezzo3"
Me.rbPrezzo3.Size = New System.Drawing.Size(61, 23)
Me.rbPrezzo3.TabIndex = 3
Me.rbPrezzo3.Text = "Prezzo 3"
Me.rbPrezzo3.VisualStyleManager = Me.VisualStyleManager1
'
'edGiacenza
'
Me.edGiacenza.BackColor = System.Drawing.Color.GreenYellow
Me.edGiacenza.DecimalDigits = 0
Me.edGiacenza.ForeColor = System.Drawing.Color.Black
Me.edGiacenza.Location = New System.Drawing.Point(131, 113)
Me.edGiacenza.Name = "edGiacenza"
Me.edGiacenza.Size = New System.Drawing.Size(94, 21)
Me.edGiacenza.TabIndex = 3
Me.edGiacenza.Text = "0"
Me.edGiacenza.Value = CType(0, Short)
Me.edGiacenza.ValueType = Janus.Windows.GridEX.NumericEditValueType.UnsignedInteger
Me.edGiacenza.VisualStyleManager = Me.VisualStyleManager1
'
'Label2
'
Me.Label2.Location = New System.Drawing.Point(10, 190)
Me.Label2.Name = "Label2"
Me.Label2.Size = New System.Drawing.Size(105, 32)
Me.Label2.TabIndex = 16
Me.Label2.Text = "Cerca Venduto nei precedenti n. giorni:"
'
'edGiorniReso
'
Me.edGiorniReso.DecimalDigits = 0
Me.edGiorniReso.Location = New System.Drawing.Point(131, 190)
Me.edGiorniReso.Name = "edGiorniReso"
Me.edGiorniReso.Size = New System.Drawing.Size(94, 21)
Me.edGiorniReso.TabIndex = 2
Me.edGiorniReso.Text = "0"
Me.edGiorniReso.Value = CType(0, Byte)
Me.edGiorniReso.ValueType = Janus.Windows.GridEX.NumericEditValueType.UnsignedTinyInt
Me.edGiorniReso.VisualStyleManager = Me.VisualStyleManager1
'
'lblSconto2
'
Me.lblSconto2.AutoSize = True
Me.lblSconto2.Location = New System.Drawing.Point(10, 46)
Me.lblSconto2.Name = "lblSconto2"
Me.lblSconto2.Size = New System.Drawing.Size(86, 13)
Me.lblSconto2.TabIndex = 3
Me.lblSconto2.Text = "Valore Sconto 2:"
'
'edSconto2
'
Me.edSconto2.DecimalDigits = 0
Me.edSconto2.Location = New System.Drawing.Point(131, 42)
Me.edSconto2.Name = "edSconto2"
Me.edSconto2.Size = New System.Drawing.Size(94, 21)
Me.edSconto2.TabIndex = 1
Me.edSconto2.Text = "0"
Me.edSconto2.Value = CType(0, Byte)
Me.edSconto2.ValueType = Janus.Windows.GridEX.NumericEditValueType.UnsignedTinyInt
Me.edSconto2.VisualStyleManager = Me.VisualStyleManager1
'
'lblSconto1
'
Me.lblSconto1.AutoSize = True
Me.lblSconto1.Location = New System.Drawing.Point(10, 21)
Me.lblSconto1.Name = "lblSconto1"
Me.lblSconto1.Size = New System.Drawing.Size(86, 13)
Me.lblSconto1.TabIndex = 1
Me.lblSconto1.Text = "Valore Sconto 1:"
'
'edSconto1
'
Me.edSconto1.DecimalDigits = 0
Me.edSconto1.Location = New System.Drawing.Point(131, 17)
Me.edSconto1.Name = "edSconto1"
Me.edSconto1.Size = New System.Drawing.Size(94, 21)
Me.edSconto1.TabIndex = 0
Me.edSconto1.Text = "0"
Me.edSconto1.Value = CType(0, Byte)
Me.edSconto1.ValueType = Janus.Windows.GridEX.NumericEditValueType.UnsignedTinyInt
Me.edSconto1.VisualStyleManager = Me.VisualStyleManager1
'
'Label8
'
Me.Label8.Location = New System.Drawing.Point(10, 143)
Me.Label8.Name = "Label8"
Me.Label8.Size = New System.Drawing.Size(124, 16)
Me.Label8.TabIndex = 28
Me.Label8.Text = "Segnala giacenza <= di:"
'
'Label7
'
Me.Label7.Location = New System.Drawing.Point(10, 116)
Me.Label7.Name = "Label7"
Me.Label7.Size = New System.Drawing.Size(131, 19)
Me.Label7.TabIndex = 27
Me.Label7.Text = "Segnala giacenza <=di:"
'
'btnAnnulla
'
Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
Me.btnAnnulla.Location = New System.Drawing.Point(724, 398)
Me.btnAnnulla.Name = "btnAnnulla"
Me.btnAnnulla.Size = New System.Drawing.Size(90, 23)
Me.btnAnnulla.TabIndex = 1
Me.btnAnnulla.Text = "Esci - F4"
Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
Me.btnAnnulla.VisualStyleManager = Me.VisualStyleManager1
'
'btnOK
'
Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
Me.btnOK.Location = New System.Drawing.Point(628, 398)
Me.btnOK.Name = "btnOK"
Me.btnOK.Size = New System.Drawing.Size(90, 23)
Me.btnOK.TabIndex = 0
Me.btnOK.Text = "Applica - F10"
Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
Me.btnOK.VisualStyleManager = Me.VisualStyleManager1
'
'Applica
'
Me.Applica.Key = "Applica"
Me.Applica.Name = "Applica"
Me.Applica.Shortcut = System.Windows.Forms.Shortcut.F10
Me.Applica.Text = "Applica"
'
'Esci
'
Me.Esci.Key = "Esci"
Me.Esci.Name = "Esci"
Me.Esci.Shortcut = System.Windows.Forms.Shortcut.F4
Me.Esci.Text = "Esci"
'
'UiTabPage4
'
Me.UiTabPage4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
Me.UiTabPage4.Controls.Add(Me.chkScontriniApriTouchAllAvvio)
Me.UiTabPage4.Controls.Add(Me.chkGiacenzeWEBAncheNegativi)
Me.UiTabPage4.Controls.Add(Me.Label264)
Me.UiTabPage4.Controls.Add(Me.Label265)
Me.UiTabPage4.Controls.Add(Me.txtServerWebTimeoutAperturaSecondi)
Me.UiTabPage4.Controls.Add(Me.txtServerWebDimensioneMassimoperRisposta)
Me.UiTabPage4.Controls.Add(Me.chkUsaServerWebGiacenze)
Me.UiTabPage4.Controls.Add(Me.chkRigheParieDispari)
Me.UiTabPage4.Controls.Add(Me.Label9)
Me.UiTabPage4.Controls.Add(Me.txtServerWebGiacenze)
Me.UiTabPage4.Controls.Add(Me.cmbDimensioneFont)
Me.UiTabPage4.Controls.Add(Me.uiGrpNascondi)
Me.UiTabPage4.Location = New System.Drawing.Point(1, 21)
Me.UiTabPage4.Name = "UiTabPage4"
Me.UiTabPage4.Size = New System.Drawing.Size(820, 138)
Me.UiTabPage4.TabStop = True
Me.UiTabPage4.Text = "Interfaccia Scontrini"
'
'chkScontriniApriTouchAllAvvio
'
Me.chkScontriniApriTouchAllAvvio.AutoSize = True
Me.chkScontriniApriTouchAllAvvio.BackColor = System.Drawing.Color.Transparent
Me.chkScontriniApriTouchAllAvvio.Location = New System.Drawing.Point(345, 115)
Me.chkScontriniApriTouchAllAvvio.Name = "chkScontriniApriTouchAllAvvio"
Me.chkScontriniApriTouchAllAvvio.Size = New System.Drawing.Size(190, 17)
Me.chkScontriniApriTouchAllAvvio.TabIndex = 222
Me.chkScontriniApriTouchAllAvvio.Text = "Apri Touch all'avvio dello scontrino"
Me.chkScontriniApriTouchAllAvvio.UseVisualStyleBackColor = False
'
'chkGiacenzeWEBAncheNegativi
'
Me.chkGiacenzeWEBAncheNegativi.AutoSize = True
Me.chkGiacenzeWEBAncheNegativi.BackColor = System.Drawing.Color.Transparent
Me.chkGiacenzeWEBAncheNegativi.Location = New System.Drawing.Point(600, 90)
Me.chkGiacenzeWEBAncheNegativi.Name = "chkGiacenzeWEBAncheNegativi"
Me.chkGiacenzeWEBAncheNegativi.Size = New System.Drawing.Size(181, 17)
Me.chkGiacenzeWEBAncheNegativi.TabIndex = 219
Me.chkGiacenzeWEBAncheNegativi.Text = "Considera anche i valori negativi"
Me.chkGiacenzeWEBAncheNegativi.UseVisualStyleBackColor = False
'
'Label264
'
Me.Label264.AutoSize = True
Me.Label264.BackColor = System.Drawing.Color.Transparent
Me.Label264.Location = New System.Drawing.Point(345, 65)
Me.Label264.Name = "Label264"
Me.Label264.Size = New System.Drawing.Size(121, 13)
Me.Label264.TabIndex = 216
Me.Label264.Text = "Dim. Max. della risposta"
'
'Label265
'
Me.Label265.AutoSize = True
Me.Label265.BackColor = System.Drawing.Color.Transparent
Me.Label265.Location = New System.Drawing.Point(345, 90)
Me.Label265.Name = "Label265"
Me.Label265.Size = New System.Drawing.Size(152, 13)
Me.Label265.TabIndex = 218
Me.Label265.Text = "Secondi Attesa di connessione"
'
'txtServerWebTimeoutAperturaSecondi
'
Me.txtServerWebTimeoutAperturaSecondi.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txtServerWebTimeoutAperturaSecondi.Location = New System.Drawing.Point(505, 85)
Me.txtServerWebTimeoutAperturaSecondi.Name = "txtServerWebTimeoutAperturaSecondi"
Me.txtServerWebTimeoutAperturaSecondi.Size = New System.Drawing.Size(85, 21)
Me.txtServerWebTimeoutAperturaSecondi.TabIndex = 217
'
'txtServerWebDimensioneMassimoperRisposta
'
Me.txtServerWebDimensioneMassimoperRisposta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txtServerWebDimensioneMassimoperRisposta.Location = New System.Drawing.Point(505, 60)
Me.txtServerWebDimensioneMassimoperRisposta.Name = "txtServerWebDimensioneMassimoperRisposta"
Me.txtServerWebDimensioneMassimoperRisposta.Size = New System.Drawing.Size(210, 21)
Me.txtServerWebDimensioneMassimoperRisposta.TabIndex = 215
'
'chkUsaServerWebGiacenze
'
Me.chkUsaServerWebGiacenze.AutoSize = True
Me.chkUsaServerWebGiacenze.BackColor = System.Drawing.Color.Transparent
Me.chkUsaServerWebGiacenze.Location = New System.Drawing.Point(346, 36)
Me.chkUsaServerWebGiacenze.Name = "chkUsaServerWebGiacenze"
Me.chkUsaServerWebGiacenze.Size = New System.Drawing.Size(159, 17)
Me.chkUsaServerWebGiacenze.TabIndex = 214
Me.chkUsaServerWebGiacenze.Text = "Giacenza via Web as server"
Me.chkUsaServerWebGiacenze.UseVisualStyleBackColor = False
'
'chkRigheParieDispari
'
Me.chkRigheParieDispari.AutoSize = True
Me.chkRigheParieDispari.BackColor = System.Drawing.Color.Transparent
Me.chkRigheParieDispari.Location = New System.Drawing.Point(345, 10)
Me.chkRigheParieDispari.Name = "chkRigheParieDispari"
Me.chkRigheParieDispari.Size = New System.Drawing.Size(174, 17)
Me.chkRigheParieDispari.TabIndex = 191
Me.chkRigheParieDispari.Text = "Usa colori in righe pari e dispari"
Me.chkRigheParieDispari.UseVisualStyleBackColor = False
'
'Label9
'
Me.Label9.AutoSize = True
Me.Label9.BackColor = System.Drawing.Color.Transparent
Me.Label9.Location = New System.Drawing.Point(540, 10)
Me.Label9.Name = "Label9"
Me.Label9.Size = New System.Drawing.Size(128, 13)
Me.Label9.TabIndex = 190
Me.Label9.Text = "Dimensione Font in griglia"
'
'txtServerWebGiacenze
'
Me.txtServerWebGiacenze.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txtServerWebGiacenze.Location = New System.Drawing.Point(505, 35)
Me.txtServerWebGiacenze.Name = "txtServerWebGiacenze"
Me.txtServerWebGiacenze.Size = New System.Drawing.Size(310, 21)
Me.txtServerWebGiacenze.TabIndex = 213
'
'cmbDimensioneFont
'
UiComboBoxItem57.FormatStyle.Alpha = 0
UiComboBoxItem57.IsSeparator = False
UiComboBoxItem57.Text = "Piccolo"
UiComboBoxItem57.Value = 9
UiComboBoxItem56.FormatStyle.Alpha = 0
UiComboBoxItem56.IsSeparator = False
UiComboBoxItem56.Text = "Medio"
UiComboBoxItem56.Value = 10
UiComboBoxItem62.FormatStyle.Alpha = 0
UiComboBoxItem62.IsSeparator = False
UiComboBoxItem62.Text = "Grande"
UiComboBoxItem62.Value = 12
UiComboBoxItem63.FormatStyle.Alpha = 0
UiComboBoxItem63.IsSeparator = False
UiComboBoxItem63.Text = "+ Grande"
UiComboBoxItem63.Value = 14
Me.cmbDimensioneFont.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem57, UiComboBoxItem56, UiComboBoxItem62, UiComboBoxItem63})
Me.cmbDimensioneFont.Location = New System.Drawing.Point(675, 10)
Me.cmbDimensioneFont.Name = "cmbDimensioneFont"
Me.cmbDimensioneFont.Size = New System.Drawing.Size(110, 21)
Me.cmbDimensioneFont.TabIndex = 189
Me.cmbDimensioneFont.Text = "UiComboBox1"
Me.cmbDimensioneFont.VisualStyleManager = Me.VisualStyleManager1
'
'uiGrpNascondi
'
Me.uiGrpNascondi.BackColor = System.Drawing.Color.Transparent
Me.uiGrpNascondi.Controls.Add(Me.chkNascondiApprosimazione)
Me.uiGrpNascondi.Controls.Add(Me.chkNascondiColore)
Me.uiGrpNascondi.Controls.Add(Me.chkNascondiTaglia)
Me.uiGrpNascondi.Controls.Add(Me.chkNascondiStagione)
Me.uiGrpNascondi.Controls.Add(Me.chkNascondiOperatore)
Me.uiGrpNascondi.Controls.Add(Me.chkNascondiPrezzoAn)
Me.uiGrpNascondi.Controls.Add(Me.chkNascondiIva)
Me.uiGrpNascondi.Controls.Add(Me.chkNascondiNote)
Me.uiGrpNascondi.Location = New System.Drawing.Point(5, 5)
Me.uiGrpNascondi.Name = "uiGrpNascondi"
Me.uiGrpNascondi.Size = New System.Drawing.Size(335, 105)
Me.uiGrpNascondi.TabIndex = 188
Me.uiGrpNascondi.Text = "Nascondi i seguenti campi"
Me.uiGrpNascondi.VisualStyleManager = Me.VisualStyleManager1
'
'chkNascondiApprosimazione
'
Me.chkNascondiApprosimazione.BackColor = System.Drawing.Color.Transparent
Me.chkNascondiApprosimazione.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chkNascondiApprosimazione.CheckedValue = "1"
Me.chkNascondiApprosimazione.Location = New System.Drawing.Point(180, 80)
Me.chkNascondiApprosimazione.Name = "chkNascondiApprosimazione"
Me.chkNascondiApprosimazione.Size = New System.Drawing.Size(127, 20)
Me.chkNascondiApprosimazione.TabIndex = 195
Me.chkNascondiApprosimazione.Text = "Approssimazione"
Me.chkNascondiApprosimazione.UncheckedValue = "0"
Me.chkNascondiApprosimazione.VisualStyleManager = Me.VisualStyleManager1
'
'chkNascondiColore
'
Me.chkNascondiColore.BackColor = System.Drawing.Color.Transparent
Me.chkNascondiColore.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chkNascondiColore.CheckedValue = "1"
Me.chkNascondiColore.Location = New System.Drawing.Point(180, 60)
Me.chkNascondiColore.Name = "chkNascondiColore"
Me.chkNascondiColore.Size = New System.Drawing.Size(127, 20)
Me.chkNascondiColore.TabIndex = 194
Me.chkNascondiColore.Text = "Colore"
Me.chkNascondiColore.UncheckedValue = "0"
Me.chkNascondiColore.VisualStyleManager = Me.VisualStyleManager1
'
'chkNascondiTaglia
'
Me.chkNascondiTaglia.BackColor = System.Drawing.Color.Transparent
Me.chkNascondiTaglia.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chkNascondiTaglia.CheckedValue = "1"
Me.chkNascondiTaglia.Location = New System.Drawing.Point(180, 40)
Me.chkNascondiTaglia.Name = "chkNascondiTaglia"
Me.chkNascondiTaglia.Size = New System.Drawing.Size(127, 20)
Me.chkNascondiTaglia.TabIndex = 193
Me.chkNascondiTaglia.Text = "Taglia"
Me.chkNascondiTaglia.UncheckedValue = "0"
Me.chkNascondiTaglia.VisualStyleManager = Me.VisualStyleManager1
'
'chkNascondiStagione
'
Me.chkNascondiStagione.BackColor = System.Drawing.Color.Transparent
Me.chkNascondiStagione.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chkNascondiStagione.CheckedValue = "1"
Me.chkNascondiStagione.Location = New System.Drawing.Point(180, 20)
Me.chkNascondiStagione.Name = "chkNascondiStagione"
Me.chkNascondiStagione.Size = New System.Drawing.Size(127, 20)
Me.chkNascondiStagione.TabIndex = 192
Me.chkNascondiStagione.Text = "Stagione"
Me.chkNascondiStagione.UncheckedValue = "0"
Me.chkNascondiStagione.VisualStyleManager = Me.VisualStyleManager1
'
'chkNascondiOperatore
'
Me.chkNascondiOperatore.BackColor = System.Drawing.Color.Transparent
Me.chkNascondiOperatore.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chkNascondiOperatore.CheckedValue = "1"
Me.chkNascondiOperatore.Location = New System.Drawing.Point(28, 80)
Me.chkNascondiOperatore.Name = "chkNascondiOperatore"
Me.chkNascondiOperatore.Size = New System.Drawing.Size(127, 20)
Me.chkNascondiOperatore.TabIndex = 191
Me.chkNascondiOperatore.Text = "Operatore in riga"
Me.chkNascondiOperatore.UncheckedValue = "0"
Me.chkNascondiOperatore.VisualStyleManager = Me.VisualStyleManager1
'
'chkNascondiPrezzoAn
'
Me.chkNascondiPrezzoAn.BackColor = System.Drawing.Color.Transparent
Me.chkNascondiPrezzoAn.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chkNascondiPrezzoAn.CheckedValue = "1"
Me.chkNascondiPrezzoAn.Location = New System.Drawing.Point(28, 60)
Me.chkNascondiPrezzoAn.Name = "chkNascondiPrezzoAn"
Me.chkNascondiPrezzoAn.Size = New System.Drawing.Size(127, 20)
Me.chkNascondiPrezzoAn.TabIndex = 190
Me.chkNascondiPrezzoAn.Text = "Prezzo Anagrafica"
Me.chkNascondiPrezzoAn.UncheckedValue = "0"
Me.chkNascondiPrezzoAn.VisualStyleManager = Me.VisualStyleManager1
'
'chkNascondiIva
'
Me.chkNascondiIva.BackColor = System.Drawing.Color.Transparent
Me.chkNascondiIva.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chkNascondiIva.CheckedValue = "1"
Me.chkNascondiIva.Location = New System.Drawing.Point(28, 40)
Me.chkNascondiIva.Name = "chkNascondiIva"
Me.chkNascondiIva.Size = New System.Drawing.Size(127, 20)
Me.chkNascondiIva.TabIndex = 189
Me.chkNascondiIva.Text = "IVA"
Me.chkNascondiIva.UncheckedValue = "0"
Me.chkNascondiIva.VisualStyleManager = Me.VisualStyleManager1
'
'chkNascondiNote
'
Me.chkNascondiNote.BackColor = System.Drawing.Color.Transparent
Me.chkNascondiNote.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chkNascondiNote.CheckedValue = "1"
Me.chkNascondiNote.Location = New System.Drawing.Point(28, 20)
Me.chkNascondiNote.Name = "chkNascondiNote"
Me.chkNascondiNote.Size = New System.Drawing.Size(127, 20)
Me.chkNascondiNote.TabIndex = 188
Me.chkNascondiNote.Text = "Note riga"
Me.chkNascondiNote.UncheckedValue = "0"
Me.chkNascondiNote.VisualStyleManager = Me.VisualStyleManager1
'
'UiTabPage3
'
Me.UiTabPage3.Controls.Add(Me.chkCassaStampaRiferimentiArticolo)
Me.UiTabPage3.Controls.Add(Me.cmbStat5)
Me.UiTabPage3.Controls.Add(Me.cmbStat4)
Me.UiTabPage3.Controls.Add(Me.cmbStat3)
Me.UiTabPage3.Controls.Add(Me.cmbStat2)
Me.UiTabPage3.Controls.Add(Me.Label10)
Me.UiTabPage3.Controls.Add(Me.cmbStat1)
Me.UiTabPage3.Controls.Add(Me.chkSegnalaArticoliNonInStagione)
Me.UiTabPage3.Controls.Add(Me.chkBeepRichiestaTagliaColore)
Me.UiTabPage3.Controls.Add(Me.chkGestioneOperatoreInRiga)
Me.UiTabPage3.Controls.Add(Me.chkStatisticheVendite)
Me.UiTabPage3.Controls.Add(Me.chkEscludiPromo)
Me.UiTabPage3.Controls.Add(Me.chkBeepRichiestaPrezzo)
Me.UiTabPage3.Controls.Add(Me.chkBeep)
Me.UiTabPage3.Location = New System.Drawing.Point(1, 21)
Me.UiTabPage3.Name = "UiTabPage3"
Me.UiTabPage3.Size = New System.Drawing.Size(820, 138)
Me.UiTabPage3.TabStop = True
Me.UiTabPage3.Text = "Comportamenti vari"
'
'chkCassaStampaRiferimentiArticolo
'
Me.chkCassaStampaRiferimentiArticolo.BackColor = System.Drawing.Color.Transparent
Me.chkCassaStampaRiferimentiArticolo.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chkCassaStampaRiferimentiArticolo.CheckedValue = "1"
Me.chkCassaStampaRiferimentiArticolo.Location = New System.Drawing.Point(540, 30)
Me.chkCassaStampaRiferimentiArticolo.Name = "chkCassaStampaRiferimentiArticolo"
Me.chkCassaStampaRiferimentiArticolo.Size = New System.Drawing.Size(250, 21)
Me.chkCassaStampaRiferimentiArticolo.TabIndex = 199
Me.chkCassaStampaRiferimentiArticolo.Text = "Stampa dati articolo in scontrino di cortesia"
Me.chkCassaStampaRiferimentiArticolo.UncheckedValue = "0"
Me.chkCassaStampaRiferimentiArticolo.VisualStyleManager = Me.VisualStyleManager1
'
'cmbStat5
'
UiComboBoxItem58.FormatStyle.Alpha = 0
UiComboBoxItem58.IsSeparator = False
UiComboBoxItem58.Text = "Nessuno"
UiComboBoxItem58.Value = 0
UiComboBoxItem59.FormatStyle.Alpha = 0
UiComboBoxItem59.IsSeparator = False
UiComboBoxItem59.Text = "Numero Scontrini"
UiComboBoxItem59.Value = 1
UiComboBoxItem60.FormatStyle.Alpha = 0
UiComboBoxItem60.IsSeparator = False
UiComboBoxItem60.Text = "Media Scontrini"
UiComboBoxItem60.Value = 2
UiComboBoxItem61.FormatStyle.Alpha = 0
UiComboBoxItem61.IsSeparator = False
UiComboBoxItem61.Text = "Media Articolo"
UiComboBoxItem61.Value = 3
UiComboBoxItem77.FormatStyle.Alpha = 0
UiComboBoxItem77.IsSeparator = False
UiComboBoxItem77.Text = "Scontrini Singoli"
UiComboBoxItem77.Value = 4
UiComboBoxItem78.FormatStyle.Alpha = 0
UiComboBoxItem78.IsSeparator = False
UiComboBoxItem78.Text = "UPT"
UiComboBoxItem78.Value = 5
UiComboBoxItem79.FormatStyle.Alpha = 0
UiComboBoxItem79.IsSeparator = False
UiComboBoxItem79.Text = "Media Qta per Scontrino"
UiComboBoxItem79.Value = 6
UiComboBoxItem80.FormatStyle.Alpha = 0
UiComboBoxItem80.IsSeparator = False
UiComboBoxItem80.Text = "Qta Venduta"
UiComboBoxItem80.Value = 7
UiComboBoxItem81.FormatStyle.Alpha = 0
UiComboBoxItem81.IsSeparator = False
UiComboBoxItem81.Text = "Importo Tot"
UiComboBoxItem81.Value = 8
UiComboBoxItem1.FormatStyle.Alpha = 0
UiComboBoxItem1.IsSeparator = False
UiComboBoxItem1.Text = "Ultimo Scontrino"
UiComboBoxItem1.Value = 9
Me.cmbStat5.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem58, UiComboBoxItem59, UiComboBoxItem60, UiComboBoxItem61, UiComboBoxItem77, UiComboBoxItem78, UiComboBoxItem79, UiComboBoxItem80, UiComboBoxItem81, UiComboBoxItem1})
Me.cmbStat5.Location = New System.Drawing.Point(695, 75)
Me.cmbStat5.Name = "cmbStat5"
Me.cmbStat5.Size = New System.Drawing.Size(120, 21)
Me.cmbStat5.TabIndex = 198
Me.cmbStat5.VisualStyleManager = Me.VisualStyleManager1
'
'cmbStat4
'
UiComboBoxItem82.FormatStyle.Alpha = 0
UiComboBoxItem82.IsSeparator = False
UiComboBoxItem82.Text = "Nessuno"
UiComboBoxItem82.Value = 0
UiComboBoxItem83.FormatStyle.Alpha = 0
UiComboBoxItem83.IsSeparator = False
UiComboBoxItem83.Text = "Numero Scontrini"
UiComboBoxItem83.Value = 1
UiComboBoxItem84.FormatStyle.Alpha = 0
UiComboBoxItem84.IsSeparator = False
UiComboBoxItem84.Text = "Media Scontrini"
UiComboBoxItem84.Value = 2
UiComboBoxItem85.FormatStyle.Alpha = 0
UiComboBoxItem85.IsSeparator = False
UiComboBoxItem85.Text = "Media Articolo"
UiComboBoxItem85.Value = 3
UiComboBoxItem86.FormatStyle.Alpha = 0
UiComboBoxItem86.IsSeparator = False
UiComboBoxItem86.Text = "Scontrini Singoli"
UiComboBoxItem86.Value = 4
UiComboBoxItem4.FormatStyle.Alpha = 0
UiComboBoxItem4.IsSeparator = False
UiComboBoxItem4.Text = "UPT"
UiComboBoxItem4.Value = 5
UiComboBoxItem12.FormatStyle.Alpha = 0
UiComboBoxItem12.IsSeparator = False
UiComboBoxItem12.Text = "Media Qta per Scontrino"
UiComboBoxItem12.Value = 6
UiComboBoxItem17.FormatStyle.Alpha = 0
UiComboBoxItem17.IsSeparator = False
UiComboBoxItem17.Text = "Qta Venduta"
UiComboBoxItem17.Value = 7
UiComboBoxItem3.FormatStyle.Alpha = 0
UiComboBoxItem3.IsSeparator = False
UiComboBoxItem3.Text = "Importo Tot"
UiComboBoxItem3.Value = 8
UiComboBoxItem5.FormatStyle.Alpha = 0
UiComboBoxItem5.IsSeparator = False
UiComboBoxItem5.Text = "Ultimo Scontrino"
UiComboBoxItem5.Value = 9
Me.cmbStat4.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem82, UiComboBoxItem83, UiComboBoxItem84, UiComboBoxItem85, UiComboBoxItem86, UiComboBoxItem4, UiComboBoxItem12, UiComboBoxItem17, UiComboBoxItem3, UiComboBoxItem5})
Me.cmbStat4.Location = New System.Drawing.Point(560, 75)
Me.cmbStat4.Name = "cmbStat4"
Me.cmbStat4.Size = New System.Drawing.Size(130, 21)
Me.cmbStat4.TabIndex = 197
Me.cmbStat4.VisualStyleManager = Me.VisualStyleManager1
'
'cmbStat3
'
UiComboBoxItem6.FormatStyle.Alpha = 0
UiComboBoxItem6.IsSeparator = False
UiComboBoxItem6.Text = "Nessuno"
UiComboBoxItem6.Value = 0
UiComboBoxItem7.FormatStyle.Alpha = 0
UiComboBoxItem7.IsSeparator = False
UiComboBoxItem7.Text = "Numero Scontrini"
UiComboBoxItem7.Value = 1
UiComboBoxItem8.FormatStyle.Alpha = 0
UiComboBoxItem8.IsSeparator = False
UiComboBoxItem8.Text = "Media Scontrini"
UiComboBoxItem8.Value = 2
UiComboBoxItem9.FormatStyle.Alpha = 0
UiComboBoxItem9.IsSeparator = False
UiComboBoxItem9.Text = "Media Articolo"
UiComboBoxItem9.Value = 3
UiComboBoxItem10.FormatStyle.Alpha = 0
UiComboBoxItem10.IsSeparator = False
UiComboBoxItem10.Text = "Scontrini Singoli"
UiComboBoxItem10.Value = 4
UiComboBoxItem11.FormatStyle.Alpha = 0
UiComboBoxItem11.IsSeparator = False
UiComboBoxItem11.Text = "UPT"
UiComboBoxItem11.Value = 5
UiComboBoxItem13.FormatStyle.Alpha = 0
UiComboBoxItem13.IsSeparator = False
UiComboBoxItem13.Text = "Media Qta per Scontrino"
UiComboBoxItem13.Value = 6
UiComboBoxItem14.FormatStyle.Alpha = 0
UiComboBoxItem14.IsSeparator = False
UiComboBoxItem14.Text = "Qta Venduta"
UiComboBoxItem14.Value = 7
UiComboBoxItem15.FormatStyle.Alpha = 0
UiComboBoxItem15.IsSeparator = False
UiComboBoxItem15.Text = "Importo Tot"
UiComboBoxItem15.Value = 8
UiComboBoxItem16.FormatStyle.Alpha = 0
UiComboBoxItem16.IsSeparator = False
UiComboBoxItem16.Text = "Ultimo Scontrino"
UiComboBoxItem16.Value = 9
Me.cmbStat3.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem6, UiComboBoxItem7, UiComboBoxItem8, UiComboBoxItem9, UiComboBoxItem10, UiComboBoxItem11, UiComboBoxItem13, UiComboBoxItem14, UiComboBoxItem15, UiComboBoxItem16})
Me.cmbStat3.Location = New System.Drawing.Point(420, 75)
Me.cmbStat3.Name = "cmbStat3"
Me.cmbStat3.Size = New System.Drawing.Size(135, 21)
Me.cmbStat3.TabIndex = 196
Me.cmbStat3.VisualStyleManager = Me.VisualStyleManager1
'
'cmbStat2
'
UiComboBoxItem18.FormatStyle.Alpha = 0
UiComboBoxItem18.IsSeparator = False
UiComboBoxItem18.Text = "Nessuno"
UiComboBoxItem18.Value = 0
UiComboBoxItem19.FormatStyle.Alpha = 0
UiComboBoxItem19.IsSeparator = False
UiComboBoxItem19.Text = "Numero Scontrini"
UiComboBoxItem19.Value = 1
UiComboBoxItem20.FormatStyle.Alpha = 0
UiComboBoxItem20.IsSeparator = False
UiComboBoxItem20.Text = "Media Scontrini"
UiComboBoxItem20.Value = 2
UiComboBoxItem21.FormatStyle.Alpha = 0
UiComboBoxItem21.IsSeparator = False
UiComboBoxItem21.Text = "Media Articolo"
UiComboBoxItem21.Value = 3
UiComboBoxItem22.FormatStyle.Alpha = 0
UiComboBoxItem22.IsSeparator = False
UiComboBoxItem22.Text = "Scontrini Singoli"
UiComboBoxItem22.Value = 4
UiComboBoxItem23.FormatStyle.Alpha = 0
UiComboBoxItem23.IsSeparator = False
UiComboBoxItem23.Text = "UPT"
UiComboBoxItem23.Value = 5
UiComboBoxItem24.FormatStyle.Alpha = 0
UiComboBoxItem24.IsSeparator = False
UiComboBoxItem24.Text = "Media Qta per Scontrino"
UiComboBoxItem24.Value = 6
UiComboBoxItem25.FormatStyle.Alpha = 0
UiComboBoxItem25.IsSeparator = False
UiComboBoxItem25.Text = "Qta Venduta"
UiComboBoxItem25.Value = 7
UiComboBoxItem26.FormatStyle.Alpha = 0
UiComboBoxItem26.IsSeparator = False
UiComboBoxItem26.Text = "Importo Tot"
UiComboBoxItem26.Value = 8
UiComboBoxItem27.FormatStyle.Alpha = 0
UiComboBoxItem27.IsSeparator = False
UiComboBoxItem27.Text = "Ultimo Scontrino"
UiComboBoxItem27.Value = 9
Me.cmbStat2.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem18, UiComboBoxItem19, UiComboBoxItem20, UiComboBoxItem21, UiComboBoxItem22, UiComboBoxItem23, UiComboBoxItem24, UiComboBoxItem25, UiComboBoxItem26, UiComboBoxItem27})
Me.cmbStat2.Location = New System.Drawing.Point(280, 75)
Me.cmbStat2.Name = "cmbStat2"
Me.cmbStat2.Size = New System.Drawing.Size(135, 21)
Me.cmbStat2.TabIndex = 195
Me.cmbStat2.VisualStyleManager = Me.VisualStyleManager1
'
'Label10
'
Me.Label10.AutoSize = True
Me.Label10.BackColor = System.Drawing.Color.Transparent
Me.Label10.Location = New System.Drawing.Point(15, 75)
Me.Label10.Name = "Label10"
Me.Label10.Size = New System.Drawing.Size(130, 13)
Me.Label10.TabIndex = 194
Me.Label10.Text = "Statistiche da visualizzare"
'
'cmbStat1
'
UiComboBoxItem28.FormatStyle.Alpha = 0
UiComboBoxItem28.IsSeparator = False
UiComboBoxItem28.Text = "Nessuno"
UiComboBoxItem28.Value = 0
UiComboBoxItem29.FormatStyle.Alpha = 0
UiComboBoxItem29.IsSeparator = False
UiComboBoxItem29.Text = "Numero Scontrini"
UiComboBoxItem29.Value = 1
UiComboBoxItem30.FormatStyle.Alpha = 0
UiComboBoxItem30.IsSeparator = False
UiComboBoxItem30.Text = "Media Scontrini"
UiComboBoxItem30.Value = 2
UiComboBoxItem31.FormatStyle.Alpha = 0
UiComboBoxItem31.IsSeparator = False
UiComboBoxItem31.Text = "Media Articolo"
UiComboBoxItem31.Value = 3
UiComboBoxItem32.FormatStyle.Alpha = 0
UiComboBoxItem32.IsSeparator = False
UiComboBoxItem32.Text = "Scontrini Singoli"
UiComboBoxItem32.Value = 4
UiComboBoxItem33.FormatStyle.Alpha = 0
UiComboBoxItem33.IsSeparator = False
UiComboBoxItem33.Text = "UPT"
UiComboBoxItem33.Value = 5
UiComboBoxItem34.FormatStyle.Alpha = 0
UiComboBoxItem34.IsSeparator = False
UiComboBoxItem34.Text = "Media Qta per Scontrino"
UiComboBoxItem34.Value = 6
UiComboBoxItem35.FormatStyle.Alpha = 0
UiComboBoxItem35.IsSeparator = False
UiComboBoxItem35.Text = "Qta Venduta"
UiComboBoxItem35.Value = 7
UiComboBoxItem36.FormatStyle.Alpha = 0
UiComboBoxItem36.IsSeparator = False
UiComboBoxItem36.Text = "Importo Tot"
UiComboBoxItem36.Value = 8
UiComboBoxItem37.FormatStyle.Alpha = 0
UiComboBoxItem37.IsSeparator = False
UiComboBoxItem37.Text = "Ultimo Scontrino"
UiComboBoxItem37.Value = 9
Me.cmbStat1.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem28, UiComboBoxItem29, UiComboBoxItem30, UiComboBoxItem31, UiComboBoxItem32, UiComboBoxItem33, UiComboBoxItem34, UiComboBoxItem35, UiComboBoxItem36, UiComboBoxItem37})
Me.cmbStat1.Location = New System.Drawing.Point(150, 75)
Me.cmbStat1.Name = "cmbStat1"
Me.cmbStat1.Size = New System.Drawing.Size(125, 21)
Me.cmbStat1.TabIndex = 190
Me.cmbStat1.VisualStyleManager = Me.VisualStyleManager1
'
'chkSegnalaArticoliNonInStagione
'
Me.chkSegnalaArticoliNonInStagione.BackColor = System.Drawing.Color.Transparent
Me.chkSegnalaArticoliNonInStagione.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chkSegnalaArticoliNonInStagione.CheckedValue = "1"
Me.chkSegnalaArticoliNonInStagione.Location = New System.Drawing.Point(260, 30)
Me.chkSegnalaArticoliNonInStagione.Name = "chkSegnalaArticoliNonInStagione"
Me.chkSegnalaArticoliNonInStagione.Size = New System.Drawing.Size(250, 21)
Me.chkSegnalaArticoliNonInStagione.TabIndex = 181
Me.chkSegnalaArticoliNonInStagione.Text = "Avvisa se Articolo Non della Stagione"
Me.chkSegnalaArticoliNonInStagione.UncheckedValue = "0"
Me.chkSegnalaArticoliNonInStagione.VisualStyleManager = Me.VisualStyleManager1
'
'chkBeepRichiestaTagliaColore
'
Me.chkBeepRichiestaTagliaColore.BackColor = System.Drawing.Color.Transparent
Me.chkBeepRichiestaTagliaColore.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chkBeepRichiestaTagliaColore.CheckedValue = "1"
Me.chkBeepRichiestaTagliaColore.Location = New System.Drawing.Point(10, 30)
Me.chkBeepRichiestaTagliaColore.Name = "chkBeepRichiestaTagliaColore"
Me.chkBeepRichiestaTagliaColore.Size = New System.Drawing.Size(245, 20)
Me.chkBeepRichiestaTagliaColore.TabIndex = 182
Me.chkBeepRichiestaTagliaColore.Text = "Emetti Beep in apertura finestra taglia/colore"
Me.chkBeepRichiestaTagliaColore.UncheckedValue = "0"
Me.chkBeepRichiestaTagliaColore.VisualStyleManager = Me.VisualStyleManager1
'
'chkGestioneOperatoreInRiga
'
Me.chkGestioneOperatoreInRiga.BackColor = System.Drawing.Color.Transparent
Me.chkGestioneOperatoreInRiga.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chkGestioneOperatoreInRiga.CheckedValue = "1"
Me.chkGestioneOperatoreInRiga.Location = New System.Drawing.Point(539, 9)
Me.chkGestioneOperatoreInRiga.Name = "chkGestioneOperatoreInRiga"
Me.chkGestioneOperatoreInRiga.Size = New System.Drawing.Size(250, 21)
Me.chkGestioneOperatoreInRiga.TabIndex = 180
Me.chkGestioneOperatoreInRiga.Text = "Gestione Operatore per Riga vendita"
Me.chkGestioneOperatoreInRiga.UncheckedValue = "0"
Me.chkGestioneOperatoreInRiga.VisualStyleManager = Me.VisualStyleManager1
'
'chkStatisticheVendite
'
Me.chkStatisticheVendite.BackColor = System.Drawing.Color.Transparent
Me.chkStatisticheVendite.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chkStatisticheVendite.CheckedValue = "1"
Me.chkStatisticheVendite.Location = New System.Drawing.Point(10, 50)
Me.chkStatisticheVendite.Name = "chkStatisticheVendite"
Me.chkStatisticheVendite.Size = New System.Drawing.Size(245, 20)
Me.chkStatisticheVendite.TabIndex = 186
Me.chkStatisticheVendite.Text = "Mostra Statistiche Vendite"
Me.chkStatisticheVendite.UncheckedValue = "0"
Me.chkStatisticheVendite.VisualStyleManager = Me.VisualStyleManager1
'
'chkEscludiPromo
'
Me.chkEscludiPromo.BackColor = System.Drawing.Color.Transparent
Me.chkEscludiPromo.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chkEscludiPromo.CheckedValue = "1"
Me.chkEscludiPromo.Location = New System.Drawing.Point(260, 50)
Me.chkEscludiPromo.Name = "chkEscludiPromo"
Me.chkEscludiPromo.Size = New System.Drawing.Size(250, 21)
Me.chkEscludiPromo.TabIndex = 29
Me.chkEscludiPromo.Text = "Non proporre mat. promozionale"
Me.chkEscludiPromo.UncheckedValue = "0"
Me.chkEscludiPromo.VisualStyleManager = Me.VisualStyleManager1
'
'chkBeepRichiestaPrezzo
'
Me.chkBeepRichiestaPrezzo.BackColor = System.Drawing.Color.Transparent
Me.chkBeepRichiestaPrezzo.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chkBeepRichiestaPrezzo.CheckedValue = "1"
Me.chkBeepRichiestaPrezzo.Location = New System.Drawing.Point(260, 10)
Me.chkBeepRichiestaPrezzo.Name = "chkBeepRichiestaPrezzo"
Me.chkBeepRichiestaPrezzo.Size = New System.Drawing.Size(250, 20)
Me.chkBeepRichiestaPrezzo.TabIndex = 181
Me.chkBeepRichiestaPrezzo.Text = "Emetti Beep in apertura finestra prezzo/stag."
Me.chkBeepRichiestaPrezzo.UncheckedValue = "0"
Me.chkBeepRichiestaPrezzo.VisualStyleManager = Me.VisualStyleManager1
'
'chkBeep
'
Me.chkBeep.BackColor = System.Drawing.Color.Transparent
Me.chkBeep.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chkBeep.CheckedValue = "1"
Me.chkBeep.Location = New System.Drawing.Point(10, 10)
Me.chkBeep.Name = "chkBeep"
Me.chkBeep.Size = New System.Drawing.Size(245, 19)
Me.chkBeep.TabIndex = 180
Me.chkBeep.Text = "Emetti Beep in inserimento articolo"
Me.chkBeep.UncheckedValue = "0"
Me.chkBeep.VisualStyleManager = Me.VisualStyleManager1
'
'UiTabPage2
'
Me.UiTabPage2.Controls.Add(Me.chkAbilitaPromoArticolo)
Me.UiTabPage2.Controls.Add(Me.edEuroPunto)
Me.UiTabPage2.Controls.Add(Me.Label3)
Me.UiTabPage2.Controls.Add(Me.chkMostraPunti)
Me.UiTabPage2.Controls.Add(Me.chkBuoniSconto)
Me.UiTabPage2.Controls.Add(Me.Label230)
Me.UiTabPage2.Controls.Add(Me.Label231)
Me.UiTabPage2.Controls.Add(Me.Label232)
Me.UiTabPage2.Controls.Add(Me.txtLenMinBS)
Me.UiTabPage2.Controls.Add(Me.txtScontoBS)
Me.UiTabPage2.Controls.Add(Me.txtAcquistoMaxBS)
Me.UiTabPage2.Location = New System.Drawing.Point(1, 21)
Me.UiTabPage2.Name = "UiTabPage2"
Me.UiTabPage2.Size = New System.Drawing.Size(820, 138)
Me.UiTabPage2.TabStop = True
Me.UiTabPage2.Text = "Regole buoni sconto e punti"
'
'chkAbilitaPromoArticolo
'
Me.chkAbilitaPromoArticolo.BackColor = System.Drawing.Color.Transparent
Me.chkAbilitaPromoArticolo.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chkAbilitaPromoArticolo.CheckedValue = "1"
Me.chkAbilitaPromoArticolo.Location = New System.Drawing.Point(680, 10)
Me.chkAbilitaPromoArticolo.Name = "chkAbilitaPromoArticolo"
Me.chkAbilitaPromoArticolo.Size = New System.Drawing.Size(123, 21)
Me.chkAbilitaPromoArticolo.TabIndex = 195
Me.chkAbilitaPromoArticolo.Text = "Abilita PromoArticoli"
Me.chkAbilitaPromoArticolo.UncheckedValue = "0"
Me.chkAbilitaPromoArticolo.VisualStyleManager = Me.VisualStyleManager1
'
'edEuroPunto
'
Me.edEuroPunto.DecimalDigits = 0
Me.edEuroPunto.Location = New System.Drawing.Point(532, 33)
Me.edEuroPunto.Name = "edEuroPunto"
Me.edEuroPunto.Size = New System.Drawing.Size(49, 21)
Me.edEuroPunto.TabIndex = 194
Me.edEuroPunto.Text = "0"
Me.edEuroPunto.Value = CType(0, Byte)
Me.edEuroPunto.ValueType = Janus.Windows.GridEX.NumericEditValueType.UnsignedTinyInt
Me.edEuroPunto.VisualStyleManager = Me.VisualStyleManager1
'
'Label3
'
Me.Label3.AutoSize = True
Me.Label3.BackColor = System.Drawing.Color.Transparent
Me.Label3.Location = New System.Drawing.Point(391, 37)
Me.Label3.Name = "Label3"
Me.Label3.Size = New System.Drawing.Size(83, 13)
Me.Label3.TabIndex = 192
Me.Label3.Text = "Euro per Punto:"
'
'chkMostraPunti
'
Me.chkMostraPunti.BackColor = System.Drawing.Color.Transparent
Me.chkMostraPunti.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chkMostraPunti.CheckedValue = "1"
Me.chkMostraPunti.Location = New System.Drawing.Point(391, 9)
Me.chkMostraPunti.Name = "chkMostraPunti"
Me.chkMostraPunti.Size = New System.Drawing.Size(190, 22)
Me.chkMostraPunti.TabIndex = 193
Me.chkMostraPunti.Text = "Visualizza Punti acquisiti"
Me.chkMostraPunti.UncheckedValue = "0"
Me.chkMostraPunti.VisualStyleManager = Me.VisualStyleManager1
'
'chkBuoniSconto
'
Me.chkBuoniSconto.BackColor = System.Drawing.Color.Transparent
Me.chkBuoniSconto.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chkBuoniSconto.CheckedValue = "1"
Me.chkBuoniSconto.Location = New System.Drawing.Point(15, 10)
Me.chkBuoniSconto.Name = "chkBuoniSconto"
Me.chkBuoniSconto.Size = New System.Drawing.Size(123, 21)
Me.chkBuoniSconto.TabIndex = 191
Me.chkBuoniSconto.Text = "Abilita Buoni Sconti"
Me.chkBuoniSconto.UncheckedValue = "0"
Me.chkBuoniSconto.VisualStyleManager = Me.VisualStyleManager1
'
'Label230
'
Me.Label230.AutoSize = True
Me.Label230.BackColor = System.Drawing.Color.Transparent
Me.Label230.Location = New System.Drawing.Point(14, 85)
Me.Label230.Name = "Label230"
Me.Label230.Size = New System.Drawing.Size(114, 13)
Me.Label230.TabIndex = 180
Me.Label230.Text = "Lunghezza Min. codice"
'
'Label231
'
Me.Label231.AutoSize = True
Me.Label231.BackColor = System.Drawing.Color.Transparent
Me.Label231.Location = New System.Drawing.Point(15, 61)
Me.Label231.Name = "Label231"
Me.Label231.Size = New System.Drawing.Size(110, 13)
Me.Label231.TabIndex = 182
Me.Label231.Text = "Max Importo x Buono"
'
'Label232
'
Me.Label232.AutoSize = True
Me.Label232.BackColor = System.Drawing.Color.Transparent
Me.Label232.Location = New System.Drawing.Point(15, 37)
Me.Label232.Name = "Label232"
Me.Label232.Size = New System.Drawing.Size(122, 13)
Me.Label232.TabIndex = 181
Me.Label232.Text = "Sconto x buono (% o €)"
'
'txtLenMinBS
'
Me.txtLenMinBS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txtLenMinBS.Location = New System.Drawing.Point(140, 82)
Me.txtLenMinBS.Name = "txtLenMinBS"
Me.txtLenMinBS.Size = New System.Drawing.Size(58, 21)
Me.txtLenMinBS.TabIndex = 177
'
'txtScontoBS
'
Me.txtScontoBS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txtScontoBS.Location = New System.Drawing.Point(140, 33)
Me.txtScontoBS.Name = "txtScontoBS"
Me.txtScontoBS.Size = New System.Drawing.Size(58, 21)
Me.txtScontoBS.TabIndex = 178
'
'txtAcquistoMaxBS
'
Me.txtAcquistoMaxBS.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txtAcquistoMaxBS.Location = New System.Drawing.Point(140, 58)
Me.txtAcquistoMaxBS.Name = "txtAcquistoMaxBS"
Me.txtAcquistoMaxBS.Size = New System.Drawing.Size(58, 21)
Me.txtAcquistoMaxBS.TabIndex = 179
'
'UiTabPage1
'
Me.UiTabPage1.Controls.Add(Me.chkAttivaAutomaticmanete2Scontrino)
Me.UiTabPage1.Controls.Add(Me.chkScegliSempreTuttiElementiInScontrinoDiCortesia)
Me.UiTabPage1.Controls.Add(Me.Label277)
Me.UiTabPage1.Controls.Add(Me.chkScegliElementiInScontrinoDiCortesia)
Me.UiTabPage1.Controls.Add(Me.chkStampaScontrinoSupplementareAggiuntivo)
Me.UiTabPage1.Controls.Add(Me.chkStampaScontrinoSupplementare)
Me.UiTabPage1.Controls.Add(Me.chkLeggiDatiScDaCassa)
Me.UiTabPage1.Controls.Add(Me.chkOperatore)
Me.UiTabPage1.Controls.Add(Me.chkDatiPagamento)
Me.UiTabPage1.Controls.Add(Me.chkChiediVersato)
Me.UiTabPage1.Controls.Add(Me.chkScontrinoFiscale)
Me.UiTabPage1.Location = New System.Drawing.Point(1, 21)
Me.UiTabPage1.Name = "UiTabPage1"
Me.UiTabPage1.Size = New System.Drawing.Size(820, 138)
Me.UiTabPage1.TabStop = True
Me.UiTabPage1.Text = "Impostazioni salvataggio scontrino"
'
'chkAttivaAutomaticmanete2Scontrino
'
Me.chkAttivaAutomaticmanete2Scontrino.BackColor = System.Drawing.Color.Transparent
Me.chkAttivaAutomaticmanete2Scontrino.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chkAttivaAutomaticmanete2Scontrino.Location = New System.Drawing.Point(565, 70)
Me.chkAttivaAutomaticmanete2Scontrino.Name = "chkAttivaAutomaticmanete2Scontrino"
Me.chkAttivaAutomaticmanete2Scontrino.Size = New System.Drawing.Size(230, 15)
Me.chkAttivaAutomaticmanete2Scontrino.TabIndex = 193
Me.chkAttivaAutomaticmanete2Scontrino.Text = "Attiva automaticamente 2° sc. Aggiuntivo"
Me.chkAttivaAutomaticmanete2Scontrino.VisualStyleManager = Me.VisualStyleManager1
'
'chkScegliSempreTuttiElementiInScontrinoDiCortesia
'
Me.chkScegliSempreTuttiElementiInScontrinoDiCortesia.AutoSize = True
Me.chkScegliSempreTuttiElementiInScontrinoDiCortesia.BackColor = System.Drawing.Color.Transparent
Me.chkScegliSempreTuttiElementiInScontrinoDiCortesia.Location = New System.Drawing.Point(620, 35)
Me.chkScegliSempreTuttiElementiInScontrinoDiCortesia.Name = "chkScegliSempreTuttiElementiInScontrinoDiCortesia"
Me.chkScegliSempreTuttiElementiInScontrinoDiCortesia.Size = New System.Drawing.Size(198, 17)
Me.chkScegliSempreTuttiElementiInScontrinoDiCortesia.TabIndex = 192
Me.chkScegliSempreTuttiElementiInScontrinoDiCortesia.Text = "Seleziona tutti gli elementi di default"
Me.chkScegliSempreTuttiElementiInScontrinoDiCortesia.UseVisualStyleBackColor = False
'
'Label277
'
Me.Label277.BackColor = System.Drawing.Color.Transparent
Me.Label277.ForeColor = System.Drawing.Color.Gray
Me.Label277.Location = New System.Drawing.Point(390, 50)
Me.Label277.Name = "Label277"
Me.Label277.Size = New System.Drawing.Size(385, 15)
Me.Label277.TabIndex = 191
Me.Label277.Text = "( per la stampa del secondo scontrino  chiedi sempre che elementi stampare)"
'
'chkScegliElementiInScontrinoDiCortesia
'
Me.chkScegliElementiInScontrinoDiCortesia.AutoSize = True
Me.chkScegliElementiInScontrinoDiCortesia.BackColor = System.Drawing.Color.Transparent
Me.chkScegliElementiInScontrinoDiCortesia.Location = New System.Drawing.Point(395, 35)
Me.chkScegliElementiInScontrinoDiCortesia.Name = "chkScegliElementiInScontrinoDiCortesia"
Me.chkScegliElementiInScontrinoDiCortesia.Size = New System.Drawing.Size(206, 17)
Me.chkScegliElementiInScontrinoDiCortesia.TabIndex = 190
Me.chkScegliElementiInScontrinoDiCortesia.Text = "Scegli elementi in scontrino di cortesia"
Me.chkScegliElementiInScontrinoDiCortesia.UseVisualStyleBackColor = False
'
'chkStampaScontrinoSupplementareAggiuntivo
'
Me.chkStampaScontrinoSupplementareAggiuntivo.BackColor = System.Drawing.Color.Transparent
Me.chkStampaScontrinoSupplementareAggiuntivo.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chkStampaScontrinoSupplementareAggiuntivo.Location = New System.Drawing.Point(380, 70)
Me.chkStampaScontrinoSupplementareAggiuntivo.Name = "chkStampaScontrinoSupplementareAggiuntivo"
Me.chkStampaScontrinoSupplementareAggiuntivo.Size = New System.Drawing.Size(175, 15)
Me.chkStampaScontrinoSupplementareAggiuntivo.TabIndex = 189
Me.chkStampaScontrinoSupplementareAggiuntivo.Text = "Abilita Stampa 2° sc. Aggiuntivo"
Me.chkStampaScontrinoSupplementareAggiuntivo.VisualStyleManager = Me.VisualStyleManager1
'
'chkStampaScontrinoSupplementare
'
Me.chkStampaScontrinoSupplementare.BackColor = System.Drawing.Color.Transparent
Me.chkStampaScontrinoSupplementare.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chkStampaScontrinoSupplementare.Location = New System.Drawing.Point(380, 10)
Me.chkStampaScontrinoSupplementare.Name = "chkStampaScontrinoSupplementare"
Me.chkStampaScontrinoSupplementare.Size = New System.Drawing.Size(175, 15)
Me.chkStampaScontrinoSupplementare.TabIndex = 188
Me.chkStampaScontrinoSupplementare.Text = "Abilita Stampa 2° sc. di cortesia"
Me.chkStampaScontrinoSupplementare.VisualStyleManager = Me.VisualStyleManager1
'
'chkLeggiDatiScDaCassa
'
Me.chkLeggiDatiScDaCassa.BackColor = System.Drawing.Color.Transparent
Me.chkLeggiDatiScDaCassa.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chkLeggiDatiScDaCassa.CheckedValue = "1"
Me.chkLeggiDatiScDaCassa.Location = New System.Drawing.Point(190, 34)
Me.chkLeggiDatiScDaCassa.Name = "chkLeggiDatiScDaCassa"
Me.chkLeggiDatiScDaCassa.Size = New System.Drawing.Size(175, 15)
Me.chkLeggiDatiScDaCassa.TabIndex = 183
Me.chkLeggiDatiScDaCassa.Text = "Leggi Dati Scontrino Da Cassa"
Me.chkLeggiDatiScDaCassa.UncheckedValue = "0"
Me.chkLeggiDatiScDaCassa.VisualStyleManager = Me.VisualStyleManager1
'
'chkOperatore
'
Me.chkOperatore.BackColor = System.Drawing.Color.Transparent
Me.chkOperatore.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chkOperatore.CheckedValue = "1"
Me.chkOperatore.Location = New System.Drawing.Point(10, 5)
Me.chkOperatore.Name = "chkOperatore"
Me.chkOperatore.Size = New System.Drawing.Size(141, 28)
Me.chkOperatore.TabIndex = 184
Me.chkOperatore.Text = "Richiedi Operatore"
Me.chkOperatore.UncheckedValue = "0"
Me.chkOperatore.VisualStyleManager = Me.VisualStyleManager1
'
'chkDatiPagamento
'
Me.chkDatiPagamento.BackColor = System.Drawing.Color.Transparent
Me.chkDatiPagamento.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chkDatiPagamento.CheckedValue = "1"
Me.chkDatiPagamento.Location = New System.Drawing.Point(10, 30)
Me.chkDatiPagamento.Name = "chkDatiPagamento"
Me.chkDatiPagamento.Size = New System.Drawing.Size(141, 28)
Me.chkDatiPagamento.TabIndex = 185
Me.chkDatiPagamento.Text = "Chiedi Dati Pagamento"
Me.chkDatiPagamento.UncheckedValue = "0"
Me.chkDatiPagamento.VisualStyleManager = Me.VisualStyleManager1
'
'chkChiediVersato
'
Me.chkChiediVersato.BackColor = System.Drawing.Color.Transparent
Me.chkChiediVersato.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chkChiediVersato.CheckedValue = "1"
Me.chkChiediVersato.Location = New System.Drawing.Point(10, 56)
Me.chkChiediVersato.Name = "chkChiediVersato"
Me.chkChiediVersato.Size = New System.Drawing.Size(141, 28)
Me.chkChiediVersato.TabIndex = 186
Me.chkChiediVersato.Text = "Chiedi Importo Versato"
Me.chkChiediVersato.UncheckedValue = "0"
Me.chkChiediVersato.VisualStyleManager = Me.VisualStyleManager1
'
'chkScontrinoFiscale
'
Me.chkScontrinoFiscale.BackColor = System.Drawing.Color.Transparent
Me.chkScontrinoFiscale.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chkScontrinoFiscale.CheckedValue = "1"
Me.chkScontrinoFiscale.Location = New System.Drawing.Point(190, 9)
Me.chkScontrinoFiscale.Name = "chkScontrinoFiscale"
Me.chkScontrinoFiscale.Size = New System.Drawing.Size(175, 15)
Me.chkScontrinoFiscale.TabIndex = 182
Me.chkScontrinoFiscale.Text = "Emetti Scontrino Fiscale"
Me.chkScontrinoFiscale.UncheckedValue = "0"
Me.chkScontrinoFiscale.VisualStyleManager = Me.VisualStyleManager1
'
'UiTab1
'
Me.UiTab1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
Me.UiTab1.Location = New System.Drawing.Point(10, 230)
Me.UiTab1.Name = "UiTab1"
Me.UiTab1.Size = New System.Drawing.Size(822, 160)
Me.UiTab1.TabIndex = 2
Me.UiTab1.TabPages.AddRange(New Janus.Windows.UI.Tab.UITabPage() {Me.UiTabPage1, Me.UiTabPage2, Me.UiTabPage3, Me.UiTabPage4, Me.tabTestateScontrino, Me.UiTabPage5, Me.tabFidelity})
Me.UiTab1.VisualStyleManager = Me.VisualStyleManager1
'
'tabTestateScontrino
'
Me.tabTestateScontrino.Controls.Add(Me.Label179)
Me.tabTestateScontrino.Controls.Add(Me.txtTestataScontrinoAggiuntivo)
Me.tabTestateScontrino.Controls.Add(Me.Label180)
Me.tabTestateScontrino.Controls.Add(Me.txtLunghezzaStringaInizialeScontrinoNonFiscale)
Me.tabTestateScontrino.Controls.Add(Me.Label235)
Me.tabTestateScontrino.Controls.Add(Me.chkStampaStringaInizialeScontrinoNonFiscale)
Me.tabTestateScontrino.Controls.Add(Me.txtStringaInizialeScontrinoNonFiscale)
Me.tabTestateScontrino.Controls.Add(Me.Label233)
Me.tabTestateScontrino.Location = New System.Drawing.Point(1, 21)
Me.tabTestateScontrino.Name = "tabTestateScontrino"
Me.tabTestateScontrino.Size = New System.Drawing.Size(820, 138)
Me.tabTestateScontrino.TabStop = True
Me.tabTestateScontrino.Text = "Testate Scontrino"
'
'Label179
'
Me.Label179.BackColor = System.Drawing.Color.Transparent
Me.Label179.ForeColor = System.Drawing.Color.Gray
Me.Label179.Location = New System.Drawing.Point(545, 25)
Me.Label179.Name = "Label179"
Me.Label179.Size = New System.Drawing.Size(65, 60)
Me.Label179.TabIndex = 231
Me.Label179.Text = "(Testata dello scontrino Aggiuntivo)"
'
'txtTestataScontrinoAggiuntivo
'
Me.txtTestataScontrinoAggiuntivo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txtTestataScontrinoAggiuntivo.Location = New System.Drawing.Point(345, 25)
Me.txtTestataScontrinoAggiuntivo.Multiline = True
Me.txtTestataScontrinoAggiuntivo.Name = "txtTestataScontrinoAggiuntivo"
Me.txtTestataScontrinoAggiuntivo.Size = New System.Drawing.Size(195, 80)
Me.txtTestataScontrinoAggiuntivo.TabIndex = 230
'
'Label180
'
Me.Label180.AutoSize = True
Me.Label180.BackColor = System.Drawing.Color.Transparent
Me.Label180.Location = New System.Drawing.Point(350, 5)
Me.Label180.Name = "Label180"
Me.Label180.Size = New System.Drawing.Size(146, 13)
Me.Label180.TabIndex = 229
Me.Label180.Text = "Testata Scontrino Aggiuntivo"
'
'txtLunghezzaStringaInizialeScontrinoNonFiscale
'
Me.txtLunghezzaStringaInizialeScontrinoNonFiscale.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txtLunghezzaStringaInizialeScontrinoNonFiscale.Location = New System.Drawing.Point(125, 85)
Me.txtLunghezzaStringaInizialeScontrinoNonFiscale.Name = "txtLunghezzaStringaInizialeScontrinoNonFiscale"
Me.txtLunghezzaStringaInizialeScontrinoNonFiscale.Size = New System.Drawing.Size(71, 21)
Me.txtLunghezzaStringaInizialeScontrinoNonFiscale.TabIndex = 228
'
'Label235
'
Me.Label235.AutoSize = True
Me.Label235.BackColor = System.Drawing.Color.Transparent
Me.Label235.Location = New System.Drawing.Point(10, 85)
Me.Label235.Name = "Label235"
Me.Label235.Size = New System.Drawing.Size(108, 13)
Me.Label235.TabIndex = 227
Me.Label235.Text = "Larghezza di stampa "
'
'chkStampaStringaInizialeScontrinoNonFiscale
'
Me.chkStampaStringaInizialeScontrinoNonFiscale.AutoSize = True
Me.chkStampaStringaInizialeScontrinoNonFiscale.BackColor = System.Drawing.Color.Transparent
Me.chkStampaStringaInizialeScontrinoNonFiscale.Location = New System.Drawing.Point(15, 5)
Me.chkStampaStringaInizialeScontrinoNonFiscale.Name = "chkStampaStringaInizialeScontrinoNonFiscale"
Me.chkStampaStringaInizialeScontrinoNonFiscale.Size = New System.Drawing.Size(233, 17)
Me.chkStampaStringaInizialeScontrinoNonFiscale.TabIndex = 226
Me.chkStampaStringaInizialeScontrinoNonFiscale.Text = "Stampa Scritta testata scontrino di cortesia"
Me.chkStampaStringaInizialeScontrinoNonFiscale.UseVisualStyleBackColor = False
'
'txtStringaInizialeScontrinoNonFiscale
'
Me.txtStringaInizialeScontrinoNonFiscale.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txtStringaInizialeScontrinoNonFiscale.Location = New System.Drawing.Point(10, 25)
Me.txtStringaInizialeScontrinoNonFiscale.Multiline = True
Me.txtStringaInizialeScontrinoNonFiscale.Name = "txtStringaInizialeScontrinoNonFiscale"
Me.txtStringaInizialeScontrinoNonFiscale.Size = New System.Drawing.Size(240, 55)
Me.txtStringaInizialeScontrinoNonFiscale.TabIndex = 225
'
'Label233
'
Me.Label233.BackColor = System.Drawing.Color.Transparent
Me.Label233.ForeColor = System.Drawing.Color.Gray
Me.Label233.Location = New System.Drawing.Point(255, 10)
Me.Label233.Name = "Label233"
Me.Label233.Size = New System.Drawing.Size(80, 95)
Me.Label233.TabIndex = 224
Me.Label233.Text = "(Testata dello scontrino di cortesia, se lunghezza=0 allineamento a Sx, altrimen" & _
    "ti centrale)"
'
'UiTabPage5
'
Me.UiTabPage5.Controls.Add(Me.txtNumeroMassimoRigheFineScontrino)
Me.UiTabPage5.Controls.Add(Me.Label270)
Me.UiTabPage5.Controls.Add(Me.Label11)
Me.UiTabPage5.Controls.Add(Me.Label132)
Me.UiTabPage5.Controls.Add(Me.chkStampaDataDiSostituzione)
Me.UiTabPage5.Controls.Add(Me.txtTestoDataDiSostituzione)
Me.UiTabPage5.Controls.Add(Me.txtLarghezzaStringaFinaleScontrinoFiscale)
Me.UiTabPage5.Controls.Add(Me.Label234)
Me.UiTabPage5.Controls.Add(Me.chkStampaStringaFinaleScontrinoFiscale)
Me.UiTabPage5.Controls.Add(Me.txtStringaFinaleScontrinoFiscale)
Me.UiTabPage5.Location = New System.Drawing.Point(1, 21)
Me.UiTabPage5.Name = "UiTabPage5"
Me.UiTabPage5.Size = New System.Drawing.Size(820, 138)
Me.UiTabPage5.TabStop = True
Me.UiTabPage5.Text = "Piè Scontrino"
'
'txtNumeroMassimoRigheFineScontrino
'
Me.txtNumeroMassimoRigheFineScontrino.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txtNumeroMassimoRigheFineScontrino.Location = New System.Drawing.Point(550, 30)
Me.txtNumeroMassimoRigheFineScontrino.Name = "txtNumeroMassimoRigheFineScontrino"
Me.txtNumeroMassimoRigheFineScontrino.Size = New System.Drawing.Size(50, 21)
Me.txtNumeroMassimoRigheFineScontrino.TabIndex = 233
'
'Label270
'
Me.Label270.BackColor = System.Drawing.Color.Transparent
Me.Label270.Location = New System.Drawing.Point(495, 0)
Me.Label270.Name = "Label270"
Me.Label270.Size = New System.Drawing.Size(170, 30)
Me.Label270.TabIndex = 232
Me.Label270.Text = "Numero massimo righe footer (fine + data)"
'
'Label11
'
Me.Label11.BackColor = System.Drawing.Color.Transparent
Me.Label11.ForeColor = System.Drawing.Color.Gray
Me.Label11.Location = New System.Drawing.Point(495, 60)
Me.Label11.Name = "Label11"
Me.Label11.Size = New System.Drawing.Size(175, 35)
Me.Label11.TabIndex = 231
Me.Label11.Text = "Caratteri Speciali" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- ? --> data di restituzione"
'
'Label132
'
Me.Label132.BackColor = System.Drawing.Color.Transparent
Me.Label132.ForeColor = System.Drawing.Color.Gray
Me.Label132.Location = New System.Drawing.Point(690, 45)
Me.Label132.Name = "Label132"
Me.Label132.Size = New System.Drawing.Size(125, 70)
Me.Label132.TabIndex = 230
Me.Label132.Text = "(Per alcune stampanti impostare FIDELITY [RCH], se lunghezza=0 allineamento a Sx," & _
    " altrimenti centrale)"
'
'chkStampaDataDiSostituzione
'
Me.chkStampaDataDiSostituzione.AutoSize = True
Me.chkStampaDataDiSostituzione.BackColor = System.Drawing.Color.Transparent
Me.chkStampaDataDiSostituzione.Location = New System.Drawing.Point(225, 5)
Me.chkStampaDataDiSostituzione.Name = "chkStampaDataDiSostituzione"
Me.chkStampaDataDiSostituzione.Size = New System.Drawing.Size(238, 17)
Me.chkStampaDataDiSostituzione.TabIndex = 229
Me.chkStampaDataDiSostituzione.Text = "Stampa Data di Restituzione e punti acquisiti"
Me.chkStampaDataDiSostituzione.UseVisualStyleBackColor = False
'
'txtTestoDataDiSostituzione
'
Me.txtTestoDataDiSostituzione.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txtTestoDataDiSostituzione.Location = New System.Drawing.Point(225, 25)
Me.txtTestoDataDiSostituzione.Multiline = True
Me.txtTestoDataDiSostituzione.Name = "txtTestoDataDiSostituzione"
Me.txtTestoDataDiSostituzione.Size = New System.Drawing.Size(240, 85)
Me.txtTestoDataDiSostituzione.TabIndex = 228
'
'txtLarghezzaStringaFinaleScontrinoFiscale
'
Me.txtLarghezzaStringaFinaleScontrinoFiscale.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txtLarghezzaStringaFinaleScontrinoFiscale.Location = New System.Drawing.Point(715, 20)
Me.txtLarghezzaStringaFinaleScontrinoFiscale.Name = "txtLarghezzaStringaFinaleScontrinoFiscale"
Me.txtLarghezzaStringaFinaleScontrinoFiscale.Size = New System.Drawing.Size(71, 21)
Me.txtLarghezzaStringaFinaleScontrinoFiscale.TabIndex = 227
'
'Label234
'
Me.Label234.AutoSize = True
Me.Label234.BackColor = System.Drawing.Color.Transparent
Me.Label234.Location = New System.Drawing.Point(690, 5)
Me.Label234.Name = "Label234"
Me.Label234.Size = New System.Drawing.Size(108, 13)
Me.Label234.TabIndex = 226
Me.Label234.Text = "Larghezza di stampa "
'
'chkStampaStringaFinaleScontrinoFiscale
'
Me.chkStampaStringaFinaleScontrinoFiscale.AutoSize = True
Me.chkStampaStringaFinaleScontrinoFiscale.BackColor = System.Drawing.Color.Transparent
Me.chkStampaStringaFinaleScontrinoFiscale.Location = New System.Drawing.Point(10, 5)
Me.chkStampaStringaFinaleScontrinoFiscale.Name = "chkStampaStringaFinaleScontrinoFiscale"
Me.chkStampaStringaFinaleScontrinoFiscale.Size = New System.Drawing.Size(163, 17)
Me.chkStampaStringaFinaleScontrinoFiscale.TabIndex = 218
Me.chkStampaStringaFinaleScontrinoFiscale.Text = "Stampa scritta fine scontrino"
Me.chkStampaStringaFinaleScontrinoFiscale.UseVisualStyleBackColor = False
'
'txtStringaFinaleScontrinoFiscale
'
Me.txtStringaFinaleScontrinoFiscale.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txtStringaFinaleScontrinoFiscale.Location = New System.Drawing.Point(5, 25)
Me.txtStringaFinaleScontrinoFiscale.Multiline = True
Me.txtStringaFinaleScontrinoFiscale.Name = "txtStringaFinaleScontrinoFiscale"
Me.txtStringaFinaleScontrinoFiscale.Size = New System.Drawing.Size(215, 85)
Me.txtStringaFinaleScontrinoFiscale.TabIndex = 217
'
'tabFidelity
'
Me.tabFidelity.Controls.Add(Me.chkStampaScontrinoFidelity)
Me.tabFidelity.Controls.Add(Me.UiGroupBox1)
Me.tabFidelity.Controls.Add(Me.grpStampaFidelity)
Me.tabFidelity.Controls.Add(Me.Label12)
Me.tabFidelity.Controls.Add(Me.txtTestoStampaScontrinoFidelity)
Me.tabFidelity.Controls.Add(Me.chkCodiceCard)
Me.tabFidelity.Location = New System.Drawing.Point(1, 21)
Me.tabFidelity.Name = "tabFidelity"
Me.tabFidelity.Size = New System.Drawing.Size(820, 138)
Me.tabFidelity.TabStop = True
Me.tabFidelity.Text = "Fidelity"
'
'chkStampaScontrinoFidelity
'
Me.chkStampaScontrinoFidelity.BackColor = System.Drawing.Color.Transparent
Me.chkStampaScontrinoFidelity.CheckedValue = "1"
Me.chkStampaScontrinoFidelity.Location = New System.Drawing.Point(165, 3)
Me.chkStampaScontrinoFidelity.Name = "chkStampaScontrinoFidelity"
Me.chkStampaScontrinoFidelity.Size = New System.Drawing.Size(153, 21)
Me.chkStampaScontrinoFidelity.TabIndex = 237
Me.chkStampaScontrinoFidelity.Text = "Stampa scontrino Fidelity"
Me.chkStampaScontrinoFidelity.UncheckedValue = "0"
Me.chkStampaScontrinoFidelity.VisualStyleManager = Me.VisualStyleManager1
'
'UiGroupBox1
'
Me.UiGroupBox1.BackColor = System.Drawing.Color.Transparent
Me.UiGroupBox1.Controls.Add(Me.Label14)
Me.UiGroupBox1.Controls.Add(Me.Label13)
Me.UiGroupBox1.Controls.Add(Me.chkPuntiFideStornati)
Me.UiGroupBox1.Controls.Add(Me.chkPuntiFideAcquisiti)
Me.UiGroupBox1.Controls.Add(Me.chkPuntiFideDaStornare)
Me.UiGroupBox1.Controls.Add(Me.chkPuntiFideDaAcquisire)
Me.UiGroupBox1.Location = New System.Drawing.Point(645, 10)
Me.UiGroupBox1.Name = "UiGroupBox1"
Me.UiGroupBox1.Size = New System.Drawing.Size(166, 125)
Me.UiGroupBox1.TabIndex = 236
Me.UiGroupBox1.Text = "Avvisi fidelity:"
Me.UiGroupBox1.VisualStyleManager = Me.VisualStyleManager1
'
'Label14
'
Me.Label14.AutoSize = True
Me.Label14.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label14.ForeColor = System.Drawing.Color.DimGray
Me.Label14.Location = New System.Drawing.Point(3, 21)
Me.Label14.Name = "Label14"
Me.Label14.Size = New System.Drawing.Size(81, 11)
Me.Label14.TabIndex = 194
Me.Label14.Text = "IN PAGAMENTO"
'
'Label13
'
Me.Label13.AutoSize = True
Me.Label13.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label13.ForeColor = System.Drawing.SystemColors.ControlDarkDark
Me.Label13.Location = New System.Drawing.Point(3, 76)
Me.Label13.Name = "Label13"
Me.Label13.Size = New System.Drawing.Size(118, 11)
Me.Label13.TabIndex = 193
Me.Label13.Text = "DOPO IL SALVATAGGIO"
'
'chkPuntiFideStornati
'
Me.chkPuntiFideStornati.BackColor = System.Drawing.Color.Transparent
Me.chkPuntiFideStornati.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chkPuntiFideStornati.CheckedValue = "1"
Me.chkPuntiFideStornati.Location = New System.Drawing.Point(13, 104)
Me.chkPuntiFideStornati.Name = "chkPuntiFideStornati"
Me.chkPuntiFideStornati.Size = New System.Drawing.Size(147, 18)
Me.chkPuntiFideStornati.TabIndex = 192
Me.chkPuntiFideStornati.Text = "Se stornati punti"
Me.chkPuntiFideStornati.UncheckedValue = "0"
Me.chkPuntiFideStornati.VisualStyleManager = Me.VisualStyleManager1
'
'chkPuntiFideAcquisiti
'
Me.chkPuntiFideAcquisiti.BackColor = System.Drawing.Color.Transparent
Me.chkPuntiFideAcquisiti.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chkPuntiFideAcquisiti.CheckedValue = "1"
Me.chkPuntiFideAcquisiti.Location = New System.Drawing.Point(13, 84)
Me.chkPuntiFideAcquisiti.Name = "chkPuntiFideAcquisiti"
Me.chkPuntiFideAcquisiti.Size = New System.Drawing.Size(147, 18)
Me.chkPuntiFideAcquisiti.TabIndex = 191
Me.chkPuntiFideAcquisiti.Text = "Se acquisito punti"
Me.chkPuntiFideAcquisiti.UncheckedValue = "0"
Me.chkPuntiFideAcquisiti.VisualStyleManager = Me.VisualStyleManager1
'
'chkPuntiFideDaStornare
'
Me.chkPuntiFideDaStornare.BackColor = System.Drawing.Color.Transparent
Me.chkPuntiFideDaStornare.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chkPuntiFideDaStornare.CheckedValue = "1"
Me.chkPuntiFideDaStornare.Location = New System.Drawing.Point(13, 49)
Me.chkPuntiFideDaStornare.Name = "chkPuntiFideDaStornare"
Me.chkPuntiFideDaStornare.Size = New System.Drawing.Size(147, 18)
Me.chkPuntiFideDaStornare.TabIndex = 190
Me.chkPuntiFideDaStornare.Text = "Se verranno stornati punti"
Me.chkPuntiFideDaStornare.UncheckedValue = "0"
Me.chkPuntiFideDaStornare.VisualStyleManager = Me.VisualStyleManager1
'
'chkPuntiFideDaAcquisire
'
Me.chkPuntiFideDaAcquisire.BackColor = System.Drawing.Color.Transparent
Me.chkPuntiFideDaAcquisire.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chkPuntiFideDaAcquisire.CheckedValue = "1"
Me.chkPuntiFideDaAcquisire.Location = New System.Drawing.Point(13, 29)
Me.chkPuntiFideDaAcquisire.Name = "chkPuntiFideDaAcquisire"
Me.chkPuntiFideDaAcquisire.Size = New System.Drawing.Size(147, 18)
Me.chkPuntiFideDaAcquisire.TabIndex = 189
Me.chkPuntiFideDaAcquisire.Text = "Se verranno acquisiti punti"
Me.chkPuntiFideDaAcquisire.UncheckedValue = "0"
Me.chkPuntiFideDaAcquisire.VisualStyleManager = Me.VisualStyleManager1
'
'grpStampaFidelity
'
Me.grpStampaFidelity.BackColor = System.Drawing.Color.Transparent
Me.grpStampaFidelity.Controls.Add(Me.optFidelityModificato)
Me.grpStampaFidelity.Controls.Add(Me.optFidelityNoZero)
Me.grpStampaFidelity.Controls.Add(Me.optFidelitySempre)
Me.grpStampaFidelity.Location = New System.Drawing.Point(410, 10)
Me.grpStampaFidelity.Name = "grpStampaFidelity"
Me.grpStampaFidelity.Size = New System.Drawing.Size(180, 125)
Me.grpStampaFidelity.TabIndex = 235
Me.grpStampaFidelity.Text = "Stampa fidelity se:"
Me.grpStampaFidelity.VisualStyleManager = Me.VisualStyleManager1
'
'optFidelityModificato
'
Me.optFidelityModificato.Location = New System.Drawing.Point(10, 81)
Me.optFidelityModificato.Name = "optFidelityModificato"
Me.optFidelityModificato.Size = New System.Drawing.Size(160, 30)
Me.optFidelityModificato.TabIndex = 3
Me.optFidelityModificato.Text = "con punti Acquisiti o Stornati maggiori di zero"
Me.optFidelityModificato.VisualStyleManager = Me.VisualStyleManager1
'
'optFidelityNoZero
'
Me.optFidelityNoZero.Location = New System.Drawing.Point(10, 41)
Me.optFidelityNoZero.Name = "optFidelityNoZero"
Me.optFidelityNoZero.Size = New System.Drawing.Size(160, 40)
Me.optFidelityNoZero.TabIndex = 2
Me.optFidelityNoZero.Text = "con punti Correnti o Acquisiti o Stornati maggiori di zero"
Me.optFidelityNoZero.VisualStyleManager = Me.VisualStyleManager1
'
'optFidelitySempre
'
Me.optFidelitySempre.Location = New System.Drawing.Point(10, 21)
Me.optFidelitySempre.Name = "optFidelitySempre"
Me.optFidelitySempre.Size = New System.Drawing.Size(125, 19)
Me.optFidelitySempre.TabIndex = 1
Me.optFidelitySempre.Text = "Sempre"
Me.optFidelitySempre.VisualStyleManager = Me.VisualStyleManager1
'
'Label12
'
Me.Label12.BackColor = System.Drawing.Color.Transparent
Me.Label12.ForeColor = System.Drawing.Color.Gray
Me.Label12.Location = New System.Drawing.Point(5, 33)
Me.Label12.Name = "Label12"
Me.Label12.Size = New System.Drawing.Size(155, 95)
Me.Label12.TabIndex = 234
Me.Label12.Text = "Caratteri Speciali" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- <PC> --> Punti Correnti" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- <PA> --> Punti Acquisiti" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- <" & _
    "PS> --> Punti Stornati" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- <PT> --> Punti Totali" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- <VS> --> Valore Sconto" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- <NS> --> Descrizione Promo"
'
'txtTestoStampaScontrinoFidelity
'
Me.txtTestoStampaScontrinoFidelity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txtTestoStampaScontrinoFidelity.Location = New System.Drawing.Point(165, 30)
Me.txtTestoStampaScontrinoFidelity.Multiline = True
Me.txtTestoStampaScontrinoFidelity.Name = "txtTestoStampaScontrinoFidelity"
Me.txtTestoStampaScontrinoFidelity.Size = New System.Drawing.Size(240, 85)
Me.txtTestoStampaScontrinoFidelity.TabIndex = 232
'
'chkCodiceCard
'
Me.chkCodiceCard.BackColor = System.Drawing.Color.Transparent
Me.chkCodiceCard.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
Me.chkCodiceCard.CheckedValue = "1"
Me.chkCodiceCard.Location = New System.Drawing.Point(10, 3)
Me.chkCodiceCard.Name = "chkCodiceCard"
Me.chkCodiceCard.Size = New System.Drawing.Size(123, 21)
Me.chkCodiceCard.TabIndex = 188
Me.chkCodiceCard.Text = "Abilita FidelityCard"
Me.chkCodiceCard.UncheckedValue = "0"
Me.chkCodiceCard.VisualStyleManager = Me.VisualStyleManager1
'
'viewPreferenzeSC
'
Me.Name = "viewPreferenzeSC"
Me.Size = New System.Drawing.Size(851, 484)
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
CType(Me.geDatiSc, System.ComponentModel.ISupportInitialize).EndInit()
Me.geDatiSc.ResumeLayout(False)
Me.geDatiSc.PerformLayout()
CType(Me.gbCifreDec, System.ComponentModel.ISupportInitialize).EndInit()
Me.gbCifreDec.ResumeLayout(False)
Me.gbCifreDec.PerformLayout()
CType(Me.gbCifreDecTotale, System.ComponentModel.ISupportInitialize).EndInit()
Me.gbCifreDecTotale.ResumeLayout(False)
Me.gbCifreDecTotale.PerformLayout()
CType(Me.gbFasciaPrezzo, System.ComponentModel.ISupportInitialize).EndInit()
Me.gbFasciaPrezzo.ResumeLayout(False)
Me.UiTabPage4.ResumeLayout(False)
Me.UiTabPage4.PerformLayout()
CType(Me.uiGrpNascondi, System.ComponentModel.ISupportInitialize).EndInit()
Me.uiGrpNascondi.ResumeLayout(False)
Me.UiTabPage3.ResumeLayout(False)
Me.UiTabPage3.PerformLayout()
Me.UiTabPage2.ResumeLayout(False)
Me.UiTabPage2.PerformLayout()
Me.UiTabPage1.ResumeLayout(False)
Me.UiTabPage1.PerformLayout()
CType(Me.UiTab1, System.ComponentModel.ISupportInitialize).EndInit()
Me.UiTab1.ResumeLayout(False)
Me.tabTestateScontrino.ResumeLayout(False)
Me.tabTestateScontrino.PerformLayout()
Me.UiTabPage5.ResumeLayout(False)
Me.UiTabPage5.PerformLayout()
Me.tabFidelity.ResumeLayout(False)
Me.tabFidelity.PerformLayout()
CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
Me.UiGroupBox1.ResumeLayout(False)
Me.UiGroupBox1.PerformLayout()
CType(Me.grpStampaFidelity, System.ComponentModel.ISupportInitialize).EndInit()
Me.grpStampaFidelity.ResumeLayout(False)
Me.ResumeLayout(False)

End Sub
End Class
