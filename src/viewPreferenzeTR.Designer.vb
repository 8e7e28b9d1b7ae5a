<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewPreferenzeTR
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
        Dim cmbOrdinamento_Item1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbOrdinamento_Item2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim cmbOrdinamento_Item3 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.chkNumeroContatoreBollaProgressivoInclusiEliminati = New System.Windows.Forms.CheckBox()
        Me.UiGroupBox3 = New Janus.Windows.EditControls.UIGroupBox()
        Me.optCostoCostoScontato = New Janus.Windows.EditControls.UIRadioButton()
        Me.optCostoPrezzo = New Janus.Windows.EditControls.UIRadioButton()
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox()
        Me.txtDicituraPrivacy = New System.Windows.Forms.TextBox()
        Me.Label180 = New System.Windows.Forms.Label()
        Me.cmbOrdinamento = New Janus.Windows.EditControls.UIComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.optStampaArticolo = New Janus.Windows.EditControls.UIRadioButton()
        Me.chkStampaBollaSalvata = New Janus.Windows.EditControls.UICheckBox()
        Me.optStampaTagliaColore = New Janus.Windows.EditControls.UIRadioButton()
        Me.chkChiediStagioneTR = New Janus.Windows.EditControls.UICheckBox()
        Me.chkRaggruppaBolle = New Janus.Windows.EditControls.UICheckBox()
        Me.Esci = New Janus.Windows.UI.CommandBars.UICommand("Esci")
        Me.Applica = New Janus.Windows.UI.CommandBars.UICommand("Applica")
        Me.gbInvioMailTr = New Janus.Windows.EditControls.UIGroupBox()
        Me.chkInviaMailTrAlMittente = New Janus.Windows.EditControls.UICheckBox()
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
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox3.SuspendLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        CType(Me.gbInvioMailTr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbInvioMailTr.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdViewManager
        '
        Me.cmdViewManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.Esci, Me.Applica})
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.DefaultPanelSettings.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.ActiveIfDockIsActive
        Me.UiPanelManager1.DefaultPanelSettings.AutoHideButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.Disabled
        Me.UiPanelManager1.DefaultPanelSettings.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.VisualStudio2008
        Me.UiPanelManager1.DefaultPanelSettings.CloseButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.VisualStudio2008
        Me.uiPanelProva.Id = New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelProva)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(778, 387), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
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
        Me.uiPanelProva.Text = "Impostazioni Bolle"
        '
        'uiPanelProvaContainer
        '
        Me.uiPanelProvaContainer.Controls.Add(Me.UiGroupBox1)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnAnnulla)
        Me.uiPanelProvaContainer.Controls.Add(Me.btnOK)
        Me.uiPanelProvaContainer.Size = New System.Drawing.Size(776, 363)
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(655, 326)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(90, 23)
        Me.btnAnnulla.TabIndex = 4
        Me.btnAnnulla.Text = "Esci - F4"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'btnOK
        '
        Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(559, 326)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(90, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "Applica - F10"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox1.Controls.Add(Me.gbInvioMailTr)
        Me.UiGroupBox1.Controls.Add(Me.chkNumeroContatoreBollaProgressivoInclusiEliminati)
        Me.UiGroupBox1.Controls.Add(Me.UiGroupBox3)
        Me.UiGroupBox1.Controls.Add(Me.UiGroupBox2)
        Me.UiGroupBox1.Controls.Add(Me.chkChiediStagioneTR)
        Me.UiGroupBox1.Controls.Add(Me.chkRaggruppaBolle)
        Me.UiGroupBox1.Location = New System.Drawing.Point(15, 11)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(744, 309)
        Me.UiGroupBox1.TabIndex = 5
        Me.UiGroupBox1.Text = " Impostazione Generazione Bolle"
        '
        'chkNumeroContatoreBollaProgressivoInclusiEliminati
        '
        Me.chkNumeroContatoreBollaProgressivoInclusiEliminati.BackColor = System.Drawing.Color.Transparent
        Me.chkNumeroContatoreBollaProgressivoInclusiEliminati.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkNumeroContatoreBollaProgressivoInclusiEliminati.Location = New System.Drawing.Point(278, 29)
        Me.chkNumeroContatoreBollaProgressivoInclusiEliminati.Name = "chkNumeroContatoreBollaProgressivoInclusiEliminati"
        Me.chkNumeroContatoreBollaProgressivoInclusiEliminati.Size = New System.Drawing.Size(184, 17)
        Me.chkNumeroContatoreBollaProgressivoInclusiEliminati.TabIndex = 103
        Me.chkNumeroContatoreBollaProgressivoInclusiEliminati.Text = "Usa Contatore Progressivo"
        Me.chkNumeroContatoreBollaProgressivoInclusiEliminati.UseVisualStyleBackColor = False
        '
        'UiGroupBox3
        '
        Me.UiGroupBox3.Controls.Add(Me.optCostoCostoScontato)
        Me.UiGroupBox3.Controls.Add(Me.optCostoPrezzo)
        Me.UiGroupBox3.FrameStyle = Janus.Windows.EditControls.FrameStyle.Bottom
        Me.UiGroupBox3.Location = New System.Drawing.Point(13, 59)
        Me.UiGroupBox3.Name = "UiGroupBox3"
        Me.UiGroupBox3.Size = New System.Drawing.Size(715, 58)
        Me.UiGroupBox3.TabIndex = 30
        Me.UiGroupBox3.Text = "Colonne prezzi"
        '
        'optCostoCostoScontato
        '
        Me.optCostoCostoScontato.Checked = True
        Me.optCostoCostoScontato.Location = New System.Drawing.Point(385, 20)
        Me.optCostoCostoScontato.Name = "optCostoCostoScontato"
        Me.optCostoCostoScontato.Size = New System.Drawing.Size(330, 30)
        Me.optCostoCostoScontato.TabIndex = 9
        Me.optCostoCostoScontato.TabStop = True
        Me.optCostoCostoScontato.Text = "Visualizza prezzo/costo di anagrafica e prezzo/costo unitario eventulamente sconta" & _
            "to"
        '
        'optCostoPrezzo
        '
        Me.optCostoPrezzo.Location = New System.Drawing.Point(10, 20)
        Me.optCostoPrezzo.Name = "optCostoPrezzo"
        Me.optCostoPrezzo.Size = New System.Drawing.Size(300, 30)
        Me.optCostoPrezzo.TabIndex = 8
        Me.optCostoPrezzo.Text = "Visualizza prezzo di anagrafica e costo di anagrafica"
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UiGroupBox2.Controls.Add(Me.txtDicituraPrivacy)
        Me.UiGroupBox2.Controls.Add(Me.Label180)
        Me.UiGroupBox2.Controls.Add(Me.cmbOrdinamento)
        Me.UiGroupBox2.Controls.Add(Me.Label2)
        Me.UiGroupBox2.Controls.Add(Me.optStampaArticolo)
        Me.UiGroupBox2.Controls.Add(Me.chkStampaBollaSalvata)
        Me.UiGroupBox2.Controls.Add(Me.optStampaTagliaColore)
        Me.UiGroupBox2.FrameStyle = Janus.Windows.EditControls.FrameStyle.Bottom
        Me.UiGroupBox2.Location = New System.Drawing.Point(13, 114)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(713, 135)
        Me.UiGroupBox2.TabIndex = 29
        Me.UiGroupBox2.Text = "Stampa"
        '
        'txtDicituraPrivacy
        '
        Me.txtDicituraPrivacy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDicituraPrivacy.Location = New System.Drawing.Point(449, 37)
        Me.txtDicituraPrivacy.Multiline = True
        Me.txtDicituraPrivacy.Name = "txtDicituraPrivacy"
        Me.txtDicituraPrivacy.Size = New System.Drawing.Size(242, 90)
        Me.txtDicituraPrivacy.TabIndex = 195
        '
        'Label180
        '
        Me.Label180.AutoSize = True
        Me.Label180.BackColor = System.Drawing.Color.Transparent
        Me.Label180.Location = New System.Drawing.Point(443, 18)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(81, 13)
        Me.Label180.TabIndex = 194
        Me.Label180.Text = "Dicitura Privacy"
        '
        'cmbOrdinamento
        '
        Me.cmbOrdinamento.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        cmbOrdinamento_Item1.FormatStyle.Alpha = 0
        cmbOrdinamento_Item1.IsSeparator = False
        cmbOrdinamento_Item1.Text = "Codice Articolo"
        cmbOrdinamento_Item1.Value = "Articolo, Taglia, Colore, Descrizione"
        cmbOrdinamento_Item2.FormatStyle.Alpha = 0
        cmbOrdinamento_Item2.IsSeparator = False
        cmbOrdinamento_Item2.Text = "Descrizione Articolo"
        cmbOrdinamento_Item2.Value = "Descrizione,Articolo,Taglia,Colore"
        cmbOrdinamento_Item3.FormatStyle.Alpha = 0
        cmbOrdinamento_Item3.IsSeparator = False
        cmbOrdinamento_Item3.Text = "Ordine di inserimento"
        cmbOrdinamento_Item3.Value = "Riga"
        Me.cmbOrdinamento.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {cmbOrdinamento_Item1, cmbOrdinamento_Item2, cmbOrdinamento_Item3})
        Me.cmbOrdinamento.Location = New System.Drawing.Point(79, 87)
        Me.cmbOrdinamento.Name = "cmbOrdinamento"
        Me.cmbOrdinamento.Size = New System.Drawing.Size(162, 21)
        Me.cmbOrdinamento.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Ordina per"
        '
        'optStampaArticolo
        '
        Me.optStampaArticolo.Checked = True
        Me.optStampaArticolo.ImageSize = New System.Drawing.Size(32, 32)
        Me.optStampaArticolo.Location = New System.Drawing.Point(252, 77)
        Me.optStampaArticolo.Name = "optStampaArticolo"
        Me.optStampaArticolo.Size = New System.Drawing.Size(164, 19)
        Me.optStampaArticolo.TabIndex = 32
        Me.optStampaArticolo.TabStop = True
        Me.optStampaArticolo.Text = " con dettaglio Articolo"
        Me.optStampaArticolo.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'chkStampaBollaSalvata
        '
        Me.chkStampaBollaSalvata.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkStampaBollaSalvata.CheckedValue = "1"
        Me.chkStampaBollaSalvata.Location = New System.Drawing.Point(18, 37)
        Me.chkStampaBollaSalvata.Name = "chkStampaBollaSalvata"
        Me.chkStampaBollaSalvata.Size = New System.Drawing.Size(201, 18)
        Me.chkStampaBollaSalvata.TabIndex = 92
        Me.chkStampaBollaSalvata.Text = " Chiedi Stampa della Bolla Salvata"
        Me.chkStampaBollaSalvata.UncheckedValue = "0"
        '
        'optStampaTagliaColore
        '
        Me.optStampaTagliaColore.ImageSize = New System.Drawing.Size(32, 32)
        Me.optStampaTagliaColore.Location = New System.Drawing.Point(252, 98)
        Me.optStampaTagliaColore.Name = "optStampaTagliaColore"
        Me.optStampaTagliaColore.Size = New System.Drawing.Size(164, 25)
        Me.optStampaTagliaColore.TabIndex = 31
        Me.optStampaTagliaColore.Text = "con dettaglio Taglia/Colore"
        Me.optStampaTagliaColore.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'chkChiediStagioneTR
        '
        Me.chkChiediStagioneTR.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkChiediStagioneTR.Location = New System.Drawing.Point(34, 28)
        Me.chkChiediStagioneTR.Name = "chkChiediStagioneTR"
        Me.chkChiediStagioneTR.Size = New System.Drawing.Size(184, 15)
        Me.chkChiediStagioneTR.TabIndex = 6
        Me.chkChiediStagioneTR.Text = "Chiedi Stagione di Scarico merce "
        '
        'chkRaggruppaBolle
        '
        Me.chkRaggruppaBolle.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkRaggruppaBolle.CheckedValue = "1"
        Me.chkRaggruppaBolle.Location = New System.Drawing.Point(522, 31)
        Me.chkRaggruppaBolle.Name = "chkRaggruppaBolle"
        Me.chkRaggruppaBolle.Size = New System.Drawing.Size(184, 15)
        Me.chkRaggruppaBolle.TabIndex = 4
        Me.chkRaggruppaBolle.Text = "Abilita Raggruppamento  Bolle"
        Me.chkRaggruppaBolle.UncheckedValue = "0"
        Me.chkRaggruppaBolle.Visible = False
        '
        'Esci
        '
        Me.Esci.Key = "Esci"
        Me.Esci.Name = "Esci"
        Me.Esci.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.Esci.Text = "Esci - F4"
        '
        'Applica
        '
        Me.Applica.Key = "Applica"
        Me.Applica.Name = "Applica"
        Me.Applica.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.Applica.Text = "Applica - F10"
        '
        'gbInvioMailTr
        '
        Me.gbInvioMailTr.Controls.Add(Me.chkInviaMailTrAlMittente)
        Me.gbInvioMailTr.FrameStyle = Janus.Windows.EditControls.FrameStyle.Bottom
        Me.gbInvioMailTr.Location = New System.Drawing.Point(11, 252)
        Me.gbInvioMailTr.Name = "gbInvioMailTr"
        Me.gbInvioMailTr.Size = New System.Drawing.Size(715, 51)
        Me.gbInvioMailTr.TabIndex = 31
        Me.gbInvioMailTr.Text = "Invio mail"
        '
        'chkInviaMailTrAlMittente
        '
        Me.chkInviaMailTrAlMittente.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkInviaMailTrAlMittente.Location = New System.Drawing.Point(12, 25)
        Me.chkInviaMailTrAlMittente.Name = "chkInviaMailTrAlMittente"
        Me.chkInviaMailTrAlMittente.Size = New System.Drawing.Size(195, 15)
        Me.chkInviaMailTrAlMittente.TabIndex = 104
        Me.chkInviaMailTrAlMittente.Text = "Inviami copia della mail spedita"
        '
        'viewPreferenzeTR
        '
        Me.Name = "viewPreferenzeTR"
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
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox3.ResumeLayout(False)
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        Me.UiGroupBox2.PerformLayout()
        CType(Me.gbInvioMailTr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbInvioMailTr.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents chkRaggruppaBolle As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents Esci As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Applica As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents chkChiediStagioneTR As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents cmbOrdinamento As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents optStampaArticolo As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents optStampaTagliaColore As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents chkStampaBollaSalvata As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents txtDicituraPrivacy As System.Windows.Forms.TextBox
    Friend WithEvents Label180 As System.Windows.Forms.Label
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents UiGroupBox3 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents optCostoCostoScontato As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optCostoPrezzo As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents chkNumeroContatoreBollaProgressivoInclusiEliminati As System.Windows.Forms.CheckBox
    Friend WithEvents gbInvioMailTr As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents chkInviaMailTrAlMittente As Janus.Windows.EditControls.UICheckBox

End Class
