<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStampaBolleNegozio
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim UIComboBoxItem1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem3 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim grdNegozi_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStampaBolleNegozio))
        Dim UIComboBoxItem4 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem5 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem6 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkStampaComeMittente = New Janus.Windows.EditControls.UICheckBox()
        Me.intAnnoDocumento = New Janus.Windows.GridEX.EditControls.IntegerUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbRaggruppaPer = New Janus.Windows.EditControls.UIComboBox()
        Me.dtaAData = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.btnFiltri = New Janus.Windows.EditControls.UIButton()
        Me.chkIncludiFiltri = New Janus.Windows.EditControls.UICheckBox()
        Me.cmbStagione = New Janus.Windows.EditControls.UIComboBox()
        Me.dtaDaData = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblStagione = New System.Windows.Forms.Label()
        Me.txtNumeroDocumento = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.grdNegozi = New Janus.Windows.GridEX.GridEX()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.optStampaArticolo = New Janus.Windows.EditControls.UIRadioButton()
        Me.optStampaTagliaColore = New Janus.Windows.EditControls.UIRadioButton()
        Me.optStampaDocumento = New Janus.Windows.EditControls.UIRadioButton()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiMainPanel = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiMainPanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbCausale = New Janus.Windows.EditControls.UIComboBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiMainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiMainPanel.SuspendLayout()
        Me.uiMainPanelContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.cmbCausale)
        Me.GroupBox1.Controls.Add(Me.chkStampaComeMittente)
        Me.GroupBox1.Controls.Add(Me.intAnnoDocumento)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cmbRaggruppaPer)
        Me.GroupBox1.Controls.Add(Me.dtaAData)
        Me.GroupBox1.Controls.Add(Me.btnFiltri)
        Me.GroupBox1.Controls.Add(Me.chkIncludiFiltri)
        Me.GroupBox1.Controls.Add(Me.cmbStagione)
        Me.GroupBox1.Controls.Add(Me.dtaDaData)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblStagione)
        Me.GroupBox1.Controls.Add(Me.txtNumeroDocumento)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(608, 142)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Visualizza i dati : "
        '
        'chkStampaComeMittente
        '
        Me.chkStampaComeMittente.Location = New System.Drawing.Point(22, 116)
        Me.chkStampaComeMittente.Name = "chkStampaComeMittente"
        Me.chkStampaComeMittente.Size = New System.Drawing.Size(255, 20)
        Me.chkStampaComeMittente.TabIndex = 98
        Me.chkStampaComeMittente.Text = "Considera i negozi selezionati come Mittenti"
        '
        'intAnnoDocumento
        '
        Me.intAnnoDocumento.Enabled = False
        Me.intAnnoDocumento.Location = New System.Drawing.Point(513, 27)
        Me.intAnnoDocumento.Maximum = 2100
        Me.intAnnoDocumento.Minimum = 2000
        Me.intAnnoDocumento.Name = "intAnnoDocumento"
        Me.intAnnoDocumento.NullBehavior = Janus.Windows.GridEX.NumericEditNullBehavior.Zero
        Me.intAnnoDocumento.Size = New System.Drawing.Size(52, 20)
        Me.intAnnoDocumento.TabIndex = 30
        Me.intAnnoDocumento.Value = 2000
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(475, 31)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 13)
        Me.Label5.TabIndex = 97
        Me.Label5.Text = "Anno"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(308, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 96
        Me.Label3.Text = "Raggruppa per:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbRaggruppaPer
        '
        Me.cmbRaggruppaPer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbRaggruppaPer.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbRaggruppaPer.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbRaggruppaPer.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        UIComboBoxItem1.FormatStyle.Alpha = 0
        UIComboBoxItem1.IsSeparator = False
        UIComboBoxItem1.Text = "Ordinato"
        UIComboBoxItem1.Value = "Ordinato"
        UIComboBoxItem2.FormatStyle.Alpha = 0
        UIComboBoxItem2.IsSeparator = False
        UIComboBoxItem2.Text = "Caricato"
        UIComboBoxItem2.Value = "PL"
        UIComboBoxItem3.FormatStyle.Alpha = 0
        UIComboBoxItem3.IsSeparator = False
        UIComboBoxItem3.Text = "Differenza"
        UIComboBoxItem3.Value = "Differenza"
        Me.cmbRaggruppaPer.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UIComboBoxItem1, UIComboBoxItem2, UIComboBoxItem3})
        Me.cmbRaggruppaPer.Location = New System.Drawing.Point(395, 50)
        Me.cmbRaggruppaPer.Name = "cmbRaggruppaPer"
        Me.cmbRaggruppaPer.Size = New System.Drawing.Size(171, 21)
        Me.cmbRaggruppaPer.TabIndex = 95
        Me.cmbRaggruppaPer.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'dtaAData
        '
        Me.dtaAData.Checked = False
        Me.dtaAData.DropDownCalendar.Name = ""
        Me.dtaAData.Location = New System.Drawing.Point(72, 84)
        Me.dtaAData.Name = "dtaAData"
        Me.dtaAData.ShowCheckBox = True
        Me.dtaAData.Size = New System.Drawing.Size(124, 20)
        Me.dtaAData.TabIndex = 93
        Me.dtaAData.TodayButtonText = "Oggi"
        '
        'btnFiltri
        '
        Me.btnFiltri.Image = My.Resources.Resources.search_24
        Me.btnFiltri.ImageHorizontalAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Far
        Me.btnFiltri.ImageSize = New System.Drawing.Size(20, 20)
        Me.btnFiltri.Location = New System.Drawing.Point(490, 104)
        Me.btnFiltri.Name = "btnFiltri"
        Me.btnFiltri.Size = New System.Drawing.Size(75, 24)
        Me.btnFiltri.TabIndex = 21
        Me.btnFiltri.Text = "Apri filtri"
        Me.btnFiltri.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkIncludiFiltri
        '
        Me.chkIncludiFiltri.Location = New System.Drawing.Point(310, 108)
        Me.chkIncludiFiltri.Name = "chkIncludiFiltri"
        Me.chkIncludiFiltri.Size = New System.Drawing.Size(120, 20)
        Me.chkIncludiFiltri.TabIndex = 16
        Me.chkIncludiFiltri.Text = "Usa i filtri di stampa"
        '
        'cmbStagione
        '
        Me.cmbStagione.Location = New System.Drawing.Point(71, 26)
        Me.cmbStagione.Name = "cmbStagione"
        Me.cmbStagione.Size = New System.Drawing.Size(125, 20)
        Me.cmbStagione.TabIndex = 94
        '
        'dtaDaData
        '
        Me.dtaDaData.Checked = False
        Me.dtaDaData.DropDownCalendar.Name = ""
        Me.dtaDaData.Location = New System.Drawing.Point(72, 56)
        Me.dtaDaData.Name = "dtaDaData"
        Me.dtaDaData.ShowCheckBox = True
        Me.dtaDaData.Size = New System.Drawing.Size(124, 20)
        Me.dtaDaData.TabIndex = 92
        Me.dtaDaData.TodayButtonText = "Oggi"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 13)
        Me.Label2.TabIndex = 91
        Me.Label2.Text = "Al"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 13)
        Me.Label1.TabIndex = 90
        Me.Label1.Text = "Dal"
        '
        'lblStagione
        '
        Me.lblStagione.AutoSize = True
        Me.lblStagione.Location = New System.Drawing.Point(19, 30)
        Me.lblStagione.Name = "lblStagione"
        Me.lblStagione.Size = New System.Drawing.Size(49, 13)
        Me.lblStagione.TabIndex = 89
        Me.lblStagione.Text = "Stagione"
        '
        'txtNumeroDocumento
        '
        Me.txtNumeroDocumento.Location = New System.Drawing.Point(394, 27)
        Me.txtNumeroDocumento.Name = "txtNumeroDocumento"
        Me.txtNumeroDocumento.Size = New System.Drawing.Size(77, 20)
        Me.txtNumeroDocumento.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(307, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "N. Bolla"
        '
        'grdNegozi
        '
        Me.grdNegozi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdNegozi.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Trasc" & _
            "ina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo>" & _
            "</LocalizableData>"
        Me.grdNegozi.ColumnAutoResize = True
        grdNegozi_DesignTimeLayout.LayoutString = resources.GetString("grdNegozi_DesignTimeLayout.LayoutString")
        Me.grdNegozi.DesignTimeLayout = grdNegozi_DesignTimeLayout
        Me.grdNegozi.DynamicFiltering = True
        Me.grdNegozi.GroupByBoxVisible = False
        Me.grdNegozi.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdNegozi.Location = New System.Drawing.Point(8, 155)
        Me.grdNegozi.Name = "grdNegozi"
        Me.grdNegozi.Size = New System.Drawing.Size(608, 174)
        Me.grdNegozi.TabIndex = 26
        Me.grdNegozi.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.optStampaArticolo)
        Me.GroupBox2.Controls.Add(Me.optStampaTagliaColore)
        Me.GroupBox2.Controls.Add(Me.optStampaDocumento)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 333)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(608, 69)
        Me.GroupBox2.TabIndex = 27
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Seleziona il tipo di stampa "
        '
        'optStampaArticolo
        '
        Me.optStampaArticolo.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.optStampaArticolo.Checked = True
        Me.optStampaArticolo.Image = My.Resources.Resources.Articoli_32
        Me.optStampaArticolo.ImageSize = New System.Drawing.Size(32, 32)
        Me.optStampaArticolo.Location = New System.Drawing.Point(234, 19)
        Me.optStampaArticolo.Name = "optStampaArticolo"
        Me.optStampaArticolo.Size = New System.Drawing.Size(147, 43)
        Me.optStampaArticolo.TabIndex = 32
        Me.optStampaArticolo.TabStop = True
        Me.optStampaArticolo.Text = "Per &Articolo"
        Me.optStampaArticolo.TextAlignment = Janus.Windows.EditControls.TextAlignment.Far
        Me.optStampaArticolo.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'optStampaTagliaColore
        '
        Me.optStampaTagliaColore.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optStampaTagliaColore.Image = My.Resources.Resources.TaglieColori_32
        Me.optStampaTagliaColore.ImageSize = New System.Drawing.Size(32, 32)
        Me.optStampaTagliaColore.Location = New System.Drawing.Point(445, 19)
        Me.optStampaTagliaColore.Name = "optStampaTagliaColore"
        Me.optStampaTagliaColore.Size = New System.Drawing.Size(147, 43)
        Me.optStampaTagliaColore.TabIndex = 31
        Me.optStampaTagliaColore.Text = "Per &Taglia/Colore"
        Me.optStampaTagliaColore.TextAlignment = Janus.Windows.EditControls.TextAlignment.Far
        Me.optStampaTagliaColore.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'optStampaDocumento
        '
        Me.optStampaDocumento.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.optStampaDocumento.Image = My.Resources.Resources.Viaggio_32
        Me.optStampaDocumento.ImageSize = New System.Drawing.Size(32, 32)
        Me.optStampaDocumento.Location = New System.Drawing.Point(24, 19)
        Me.optStampaDocumento.Name = "optStampaDocumento"
        Me.optStampaDocumento.Size = New System.Drawing.Size(147, 43)
        Me.optStampaDocumento.TabIndex = 30
        Me.optStampaDocumento.Text = "Per &Bolla"
        Me.optStampaDocumento.TextAlignment = Janus.Windows.EditControls.TextAlignment.Far
        Me.optStampaDocumento.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(507, 407)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 23)
        Me.btnAnnulla.TabIndex = 29
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(402, 407)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 23)
        Me.btnOK.TabIndex = 28
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.uiMainPanel.Id = New System.Guid("f38dd1ab-340f-49ce-83ac-330bc2eeacb0")
        Me.UiPanelManager1.Panels.Add(Me.uiMainPanel)
        '
        'Design Time Panel Info:
        '
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("f38dd1ab-340f-49ce-83ac-330bc2eeacb0"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(626, 440), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("f38dd1ab-340f-49ce-83ac-330bc2eeacb0"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiMainPanel
        '
        Me.uiMainPanel.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiMainPanel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiMainPanel.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiMainPanel.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormStyle
        Me.uiMainPanel.InnerContainer = Me.uiMainPanelContainer
        Me.uiMainPanel.Location = New System.Drawing.Point(3, 3)
        Me.uiMainPanel.Name = "uiMainPanel"
        Me.uiMainPanel.Size = New System.Drawing.Size(626, 440)
        Me.uiMainPanel.TabIndex = 4
        Me.uiMainPanel.Text = "Main"
        '
        'uiMainPanelContainer
        '
        Me.uiMainPanelContainer.Controls.Add(Me.btnAnnulla)
        Me.uiMainPanelContainer.Controls.Add(Me.btnOK)
        Me.uiMainPanelContainer.Controls.Add(Me.grdNegozi)
        Me.uiMainPanelContainer.Controls.Add(Me.GroupBox1)
        Me.uiMainPanelContainer.Controls.Add(Me.GroupBox2)
        Me.uiMainPanelContainer.Location = New System.Drawing.Point(1, 1)
        Me.uiMainPanelContainer.Name = "uiMainPanelContainer"
        Me.uiMainPanelContainer.Size = New System.Drawing.Size(624, 438)
        Me.uiMainPanelContainer.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(285, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(108, 13)
        Me.Label6.TabIndex = 100
        Me.Label6.Text = "Stampa solo causale:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbCausale
        '
        Me.cmbCausale.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbCausale.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbCausale.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbCausale.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        UIComboBoxItem4.FormatStyle.Alpha = 0
        UIComboBoxItem4.IsSeparator = False
        UIComboBoxItem4.Text = "Ordinato"
        UIComboBoxItem4.Value = "Ordinato"
        UIComboBoxItem5.FormatStyle.Alpha = 0
        UIComboBoxItem5.IsSeparator = False
        UIComboBoxItem5.Text = "Caricato"
        UIComboBoxItem5.Value = "PL"
        UIComboBoxItem6.FormatStyle.Alpha = 0
        UIComboBoxItem6.IsSeparator = False
        UIComboBoxItem6.Text = "Differenza"
        UIComboBoxItem6.Value = "Differenza"
        Me.cmbCausale.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UIComboBoxItem4, UIComboBoxItem5, UIComboBoxItem6})
        Me.cmbCausale.Location = New System.Drawing.Point(395, 75)
        Me.cmbCausale.Name = "cmbCausale"
        Me.cmbCausale.Size = New System.Drawing.Size(171, 21)
        Me.cmbCausale.TabIndex = 99
        Me.cmbCausale.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'frmStampaBolleNegozio
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(632, 446)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiMainPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmStampaBolleNegozio"
        Me.Text = "Stampa Bolle"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiMainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiMainPanel.ResumeLayout(False)
        Me.uiMainPanelContainer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents grdNegozi As Janus.Windows.GridEX.GridEX
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents txtNumeroDocumento As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiMainPanel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiMainPanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents optStampaDocumento As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optStampaArticolo As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optStampaTagliaColore As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents chkIncludiFiltri As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents btnFiltri As Janus.Windows.EditControls.UIButton
    Friend WithEvents dtaAData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents cmbStagione As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents dtaDaData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblStagione As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbRaggruppaPer As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents intAnnoDocumento As Janus.Windows.GridEX.EditControls.IntegerUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkStampaComeMittente As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbCausale As Janus.Windows.EditControls.UIComboBox
End Class
