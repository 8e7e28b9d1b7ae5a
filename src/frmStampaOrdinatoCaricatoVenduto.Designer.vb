<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStampaOrdinatoCaricatoVenduto
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim UiComboBoxItem7 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim chkCmbGruppi_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStampaOrdinatoCaricatoVenduto))
        Dim UiComboBoxItem3 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem4 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem5 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem6 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem8 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem9 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem10 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UiComboBoxItem11 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim grdNegozi_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanelNuovoSC = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanelNuovoSCContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.chkStampaImportoIvaInclusa = New Janus.Windows.EditControls.UICheckBox()
        Me.cmbOrdinamento = New Janus.Windows.EditControls.UIComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkCmbGruppi = New Janus.Windows.GridEX.EditControls.CheckedComboBox()
        Me.chkOrdineObbligatorio = New Janus.Windows.EditControls.UICheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.optMarkUP = New Janus.Windows.EditControls.UIRadioButton()
        Me.otpMargine = New Janus.Windows.EditControls.UIRadioButton()
        Me.dtaDaData = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.cmbValorizzaPer = New Janus.Windows.EditControls.UIComboBox()
        Me.cmbStagione = New Janus.Windows.EditControls.UIComboBox()
        Me.dtaAData = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.btnFiltri = New Janus.Windows.EditControls.UIButton()
        Me.optStampaCompleta = New Janus.Windows.EditControls.UIRadioButton()
        Me.chkDettaglio = New Janus.Windows.EditControls.UICheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.optStampaStagione = New Janus.Windows.EditControls.UIRadioButton()
        Me.cmbDettaglioFinoA = New Janus.Windows.EditControls.UIComboBox()
        Me.chkIncludiFiltri = New Janus.Windows.EditControls.UICheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.gbValore = New Janus.Windows.EditControls.UIGroupBox()
        Me.OptCostoMovimento = New Janus.Windows.EditControls.UIRadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.optCostoAnagrafica = New Janus.Windows.EditControls.UIRadioButton()
        Me.optCostoMedio = New Janus.Windows.EditControls.UIRadioButton()
        Me.grdNegozi = New Janus.Windows.GridEX.GridEX()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanelNuovoSC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelNuovoSC.SuspendLayout()
        Me.uiPanelNuovoSCContainer.SuspendLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        CType(Me.gbValore, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbValore.SuspendLayout()
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.uiPanelNuovoSC.Id = New System.Guid("8a2f968f-8b25-4afa-8eb4-6bcf773e912d")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelNuovoSC)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("8a2f968f-8b25-4afa-8eb4-6bcf773e912d"), Janus.Windows.UI.Dock.PanelDockStyle.Bottom, New System.Drawing.Size(626, 440), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("8a2f968f-8b25-4afa-8eb4-6bcf773e912d"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPanelNuovoSC
        '
        Me.uiPanelNuovoSC.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelNuovoSC.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.uiPanelNuovoSC.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelNuovoSC.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelNuovoSC.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormContainerLook
        Me.uiPanelNuovoSC.InnerContainer = Me.uiPanelNuovoSCContainer
        Me.uiPanelNuovoSC.Location = New System.Drawing.Point(3, 3)
        Me.uiPanelNuovoSC.Name = "uiPanelNuovoSC"
        Me.uiPanelNuovoSC.Size = New System.Drawing.Size(626, 440)
        Me.uiPanelNuovoSC.TabIndex = 4
        Me.uiPanelNuovoSC.Text = "Scelta Negozio"
        '
        'uiPanelNuovoSCContainer
        '
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.UiGroupBox1)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.grdNegozi)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.btnAnnulla)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.btnOK)
        Me.uiPanelNuovoSCContainer.Location = New System.Drawing.Point(1, 1)
        Me.uiPanelNuovoSCContainer.Name = "uiPanelNuovoSCContainer"
        Me.uiPanelNuovoSCContainer.Size = New System.Drawing.Size(624, 438)
        Me.uiPanelNuovoSCContainer.TabIndex = 0
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox1.Controls.Add(Me.chkStampaImportoIvaInclusa)
        Me.UiGroupBox1.Controls.Add(Me.cmbOrdinamento)
        Me.UiGroupBox1.Controls.Add(Me.Label9)
        Me.UiGroupBox1.Controls.Add(Me.Label8)
        Me.UiGroupBox1.Controls.Add(Me.chkCmbGruppi)
        Me.UiGroupBox1.Controls.Add(Me.chkOrdineObbligatorio)
        Me.UiGroupBox1.Controls.Add(Me.Label4)
        Me.UiGroupBox1.Controls.Add(Me.UiGroupBox2)
        Me.UiGroupBox1.Controls.Add(Me.dtaDaData)
        Me.UiGroupBox1.Controls.Add(Me.cmbValorizzaPer)
        Me.UiGroupBox1.Controls.Add(Me.cmbStagione)
        Me.UiGroupBox1.Controls.Add(Me.dtaAData)
        Me.UiGroupBox1.Controls.Add(Me.btnFiltri)
        Me.UiGroupBox1.Controls.Add(Me.optStampaCompleta)
        Me.UiGroupBox1.Controls.Add(Me.chkDettaglio)
        Me.UiGroupBox1.Controls.Add(Me.Label1)
        Me.UiGroupBox1.Controls.Add(Me.optStampaStagione)
        Me.UiGroupBox1.Controls.Add(Me.cmbDettaglioFinoA)
        Me.UiGroupBox1.Controls.Add(Me.chkIncludiFiltri)
        Me.UiGroupBox1.Controls.Add(Me.Label2)
        Me.UiGroupBox1.Controls.Add(Me.Label5)
        Me.UiGroupBox1.Controls.Add(Me.Label3)
        Me.UiGroupBox1.Controls.Add(Me.gbValore)
        Me.UiGroupBox1.Location = New System.Drawing.Point(8, 1)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(608, 207)
        Me.UiGroupBox1.TabIndex = 95
        Me.UiGroupBox1.Text = "Visualizza"
        '
        'chkStampaImportoIvaInclusa
        '
        Me.chkStampaImportoIvaInclusa.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkStampaImportoIvaInclusa.Location = New System.Drawing.Point(21, 125)
        Me.chkStampaImportoIvaInclusa.Name = "chkStampaImportoIvaInclusa"
        Me.chkStampaImportoIvaInclusa.Size = New System.Drawing.Size(280, 15)
        Me.chkStampaImportoIvaInclusa.TabIndex = 111
        Me.chkStampaImportoIvaInclusa.Text = "Stampa gli importo con iva inclusa"
        '
        'cmbOrdinamento
        '
        Me.cmbOrdinamento.BorderStyle = Janus.Windows.UI.BorderStyle.Flat
        Me.cmbOrdinamento.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbOrdinamento.DropListFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        UiComboBoxItem7.FormatStyle.Alpha = 0
        UiComboBoxItem7.IsSeparator = False
        UiComboBoxItem7.Text = "Codice Articolo"
        UiComboBoxItem7.Value = "Codice"
        UiComboBoxItem1.FormatStyle.Alpha = 0
        UiComboBoxItem1.IsSeparator = False
        UiComboBoxItem1.Text = "Descrizione Articolo"
        UiComboBoxItem1.Value = "Descrizione"
        Me.cmbOrdinamento.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem7, UiComboBoxItem1})
        Me.cmbOrdinamento.Location = New System.Drawing.Point(400, 125)
        Me.cmbOrdinamento.Name = "cmbOrdinamento"
        Me.cmbOrdinamento.Size = New System.Drawing.Size(199, 20)
        Me.cmbOrdinamento.TabIndex = 110
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(320, 129)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 13)
        Me.Label9.TabIndex = 109
        Me.Label9.Text = "Ordina per"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(320, 104)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 13)
        Me.Label8.TabIndex = 108
        Me.Label8.Text = "Raggruppa per"
        '
        'chkCmbGruppi
        '
        Me.chkCmbGruppi.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        chkCmbGruppi_DesignTimeLayout.LayoutString = resources.GetString("chkCmbGruppi_DesignTimeLayout.LayoutString")
        Me.chkCmbGruppi.DesignTimeLayout = chkCmbGruppi_DesignTimeLayout
        Me.chkCmbGruppi.DropDownButtonsVisible = False
        Me.chkCmbGruppi.DropDownDisplayMember = "Descrizione"
        Me.chkCmbGruppi.DropDownValueMember = "Codice"
        Me.chkCmbGruppi.Location = New System.Drawing.Point(400, 100)
        Me.chkCmbGruppi.Name = "chkCmbGruppi"
        Me.chkCmbGruppi.SaveSettings = False
        Me.chkCmbGruppi.Size = New System.Drawing.Size(199, 20)
        Me.chkCmbGruppi.TabIndex = 107
        Me.chkCmbGruppi.ValueItemDataMember = "(None)"
        Me.chkCmbGruppi.ValuesDataMember = Nothing
        '
        'chkOrdineObbligatorio
        '
        Me.chkOrdineObbligatorio.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkOrdineObbligatorio.Location = New System.Drawing.Point(21, 105)
        Me.chkOrdineObbligatorio.Name = "chkOrdineObbligatorio"
        Me.chkOrdineObbligatorio.Size = New System.Drawing.Size(280, 14)
        Me.chkOrdineObbligatorio.TabIndex = 95
        Me.chkOrdineObbligatorio.Text = "Visualizza solo gli articoli che hanno l'ordine"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 152)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(123, 13)
        Me.Label4.TabIndex = 84
        Me.Label4.Text = "Rapporta venduto con  :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.Controls.Add(Me.Label7)
        Me.UiGroupBox2.Controls.Add(Me.optMarkUP)
        Me.UiGroupBox2.Controls.Add(Me.otpMargine)
        Me.UiGroupBox2.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.UiGroupBox2.Location = New System.Drawing.Point(469, 17)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(131, 70)
        Me.UiGroupBox2.TabIndex = 102
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label7.Location = New System.Drawing.Point(-3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(136, 13)
        Me.Label7.TabIndex = 103
        Me.Label7.Text = "Percentuale analisi stampa:"
        '
        'optMarkUP
        '
        Me.optMarkUP.Location = New System.Drawing.Point(17, 36)
        Me.optMarkUP.Name = "optMarkUP"
        Me.optMarkUP.Size = New System.Drawing.Size(75, 20)
        Me.optMarkUP.TabIndex = 1
        Me.optMarkUP.Text = "Mark-UP"
        '
        'otpMargine
        '
        Me.otpMargine.Location = New System.Drawing.Point(17, 16)
        Me.otpMargine.Name = "otpMargine"
        Me.otpMargine.Size = New System.Drawing.Size(71, 20)
        Me.otpMargine.TabIndex = 0
        Me.otpMargine.Text = "Margine"
        '
        'dtaDaData
        '
        Me.dtaDaData.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.Flat
        Me.dtaDaData.DisabledBackColor = System.Drawing.SystemColors.ControlLightLight
        Me.dtaDaData.DisabledForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.dtaDaData.Enabled = False
        Me.dtaDaData.IsNullDate = True
        Me.dtaDaData.Location = New System.Drawing.Point(185, 45)
        Me.dtaDaData.Name = "dtaDaData"
        Me.dtaDaData.Nullable = True
        Me.dtaDaData.Size = New System.Drawing.Size(116, 20)
        Me.dtaDaData.TabIndex = 93
        Me.dtaDaData.TodayButtonText = "Oggi"
        '
        'cmbValorizzaPer
        '
        Me.cmbValorizzaPer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbValorizzaPer.BorderStyle = Janus.Windows.UI.BorderStyle.Flat
        Me.cmbValorizzaPer.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbValorizzaPer.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbValorizzaPer.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        UiComboBoxItem3.FormatStyle.Alpha = 0
        UiComboBoxItem3.IsSeparator = False
        UiComboBoxItem3.Text = "Ordinato"
        UiComboBoxItem3.Value = "Ordinato"
        UiComboBoxItem4.FormatStyle.Alpha = 0
        UiComboBoxItem4.IsSeparator = False
        UiComboBoxItem4.Text = "Caricato"
        UiComboBoxItem4.Value = "PL"
        UiComboBoxItem5.FormatStyle.Alpha = 0
        UiComboBoxItem5.IsSeparator = False
        UiComboBoxItem5.Text = "Differenza"
        UiComboBoxItem5.Value = "Differenza"
        Me.cmbValorizzaPer.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem3, UiComboBoxItem4, UiComboBoxItem5})
        Me.cmbValorizzaPer.Location = New System.Drawing.Point(147, 147)
        Me.cmbValorizzaPer.Name = "cmbValorizzaPer"
        Me.cmbValorizzaPer.Size = New System.Drawing.Size(154, 21)
        Me.cmbValorizzaPer.TabIndex = 83
        Me.cmbValorizzaPer.VisualStyle = Janus.Windows.UI.VisualStyle.OfficeXP
        '
        'cmbStagione
        '
        Me.cmbStagione.BorderStyle = Janus.Windows.UI.BorderStyle.Flat
        Me.cmbStagione.Location = New System.Drawing.Point(185, 19)
        Me.cmbStagione.Name = "cmbStagione"
        Me.cmbStagione.Size = New System.Drawing.Size(116, 20)
        Me.cmbStagione.TabIndex = 92
        '
        'dtaAData
        '
        Me.dtaAData.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.Flat
        Me.dtaAData.Location = New System.Drawing.Point(185, 72)
        Me.dtaAData.Name = "dtaAData"
        Me.dtaAData.Nullable = True
        Me.dtaAData.Size = New System.Drawing.Size(116, 20)
        Me.dtaAData.TabIndex = 91
        Me.dtaAData.TodayButtonText = "Oggi"
        '
        'btnFiltri
        '
        Me.btnFiltri.Image = My.Resources.Resources.search_24
        Me.btnFiltri.ImageHorizontalAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Far
        Me.btnFiltri.ImageSize = New System.Drawing.Size(20, 20)
        Me.btnFiltri.Location = New System.Drawing.Point(147, 174)
        Me.btnFiltri.Name = "btnFiltri"
        Me.btnFiltri.Size = New System.Drawing.Size(99, 27)
        Me.btnFiltri.TabIndex = 90
        Me.btnFiltri.Text = "Apri filtri"
        Me.btnFiltri.VisualStyle = Janus.Windows.UI.VisualStyle.OfficeXP
        '
        'optStampaCompleta
        '
        Me.optStampaCompleta.Checked = True
        Me.optStampaCompleta.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optStampaCompleta.ForeColor = System.Drawing.Color.Blue
        Me.optStampaCompleta.Location = New System.Drawing.Point(25, 71)
        Me.optStampaCompleta.Name = "optStampaCompleta"
        Me.optStampaCompleta.Size = New System.Drawing.Size(75, 20)
        Me.optStampaCompleta.TabIndex = 0
        Me.optStampaCompleta.TabStop = True
        Me.optStampaCompleta.Text = "Alla data"
        '
        'chkDettaglio
        '
        Me.chkDettaglio.Location = New System.Drawing.Point(457, 177)
        Me.chkDettaglio.Name = "chkDettaglio"
        Me.chkDettaglio.Size = New System.Drawing.Size(142, 15)
        Me.chkDettaglio.TabIndex = 80
        Me.chkDettaglio.Text = "con dettaglio taglia colore"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(319, 155)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 13)
        Me.Label1.TabIndex = 81
        Me.Label1.Text = "Con dettaglio fino a "
        '
        'optStampaStagione
        '
        Me.optStampaStagione.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optStampaStagione.ForeColor = System.Drawing.Color.Blue
        Me.optStampaStagione.Location = New System.Drawing.Point(25, 21)
        Me.optStampaStagione.Name = "optStampaStagione"
        Me.optStampaStagione.Size = New System.Drawing.Size(85, 20)
        Me.optStampaStagione.TabIndex = 1
        Me.optStampaStagione.Text = "Stagionale"
        '
        'cmbDettaglioFinoA
        '
        Me.cmbDettaglioFinoA.BorderStyle = Janus.Windows.UI.BorderStyle.Flat
        UiComboBoxItem6.FormatStyle.Alpha = 0
        UiComboBoxItem6.IsSeparator = False
        UiComboBoxItem6.Text = "Negozio"
        UiComboBoxItem6.Value = "Negozio"
        UiComboBoxItem8.FormatStyle.Alpha = 0
        UiComboBoxItem8.IsSeparator = False
        UiComboBoxItem8.Text = "Marchio"
        UiComboBoxItem8.Value = "Marchio"
        UiComboBoxItem9.FormatStyle.Alpha = 0
        UiComboBoxItem9.IsSeparator = False
        UiComboBoxItem9.Text = "Reparto"
        UiComboBoxItem9.Value = "Reparto"
        UiComboBoxItem10.FormatStyle.Alpha = 0
        UiComboBoxItem10.IsSeparator = False
        UiComboBoxItem10.Text = "Gruppo"
        UiComboBoxItem10.Value = "Gruppo"
        UiComboBoxItem2.FormatStyle.Alpha = 0
        UiComboBoxItem2.IsSeparator = False
        UiComboBoxItem2.Text = "Famiglia"
        UiComboBoxItem2.Value = "Famiglia"
        UiComboBoxItem11.FormatStyle.Alpha = 0
        UiComboBoxItem11.IsSeparator = False
        UiComboBoxItem11.Text = "Articolo"
        UiComboBoxItem11.Value = "Articolo"
        Me.cmbDettaglioFinoA.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem6, UiComboBoxItem8, UiComboBoxItem9, UiComboBoxItem10, UiComboBoxItem2, UiComboBoxItem11})
        Me.cmbDettaglioFinoA.Location = New System.Drawing.Point(426, 151)
        Me.cmbDettaglioFinoA.Name = "cmbDettaglioFinoA"
        Me.cmbDettaglioFinoA.Size = New System.Drawing.Size(173, 20)
        Me.cmbDettaglioFinoA.TabIndex = 82
        '
        'chkIncludiFiltri
        '
        Me.chkIncludiFiltri.Location = New System.Drawing.Point(31, 181)
        Me.chkIncludiFiltri.Name = "chkIncludiFiltri"
        Me.chkIncludiFiltri.Size = New System.Drawing.Size(110, 20)
        Me.chkIncludiFiltri.TabIndex = 88
        Me.chkIncludiFiltri.Text = "Usa i filtri di stampa"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(110, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 83
        Me.Label2.Text = "Dalla data"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(110, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 39
        Me.Label5.Text = "Stagione"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(110, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Fino alla data"
        '
        'gbValore
        '
        Me.gbValore.Controls.Add(Me.OptCostoMovimento)
        Me.gbValore.Controls.Add(Me.Label6)
        Me.gbValore.Controls.Add(Me.optCostoAnagrafica)
        Me.gbValore.Controls.Add(Me.optCostoMedio)
        Me.gbValore.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.gbValore.Location = New System.Drawing.Point(320, 7)
        Me.gbValore.Name = "gbValore"
        Me.gbValore.Size = New System.Drawing.Size(144, 96)
        Me.gbValore.TabIndex = 94
        '
        'OptCostoMovimento
        '
        Me.OptCostoMovimento.Location = New System.Drawing.Point(12, 66)
        Me.OptCostoMovimento.Name = "OptCostoMovimento"
        Me.OptCostoMovimento.Size = New System.Drawing.Size(127, 20)
        Me.OptCostoMovimento.TabIndex = 95
        Me.OptCostoMovimento.Text = "Costo del Movimento"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label6.Location = New System.Drawing.Point(-3, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(127, 13)
        Me.Label6.TabIndex = 93
        Me.Label6.Text = "Calcola campi Valore per:"
        '
        'optCostoAnagrafica
        '
        Me.optCostoAnagrafica.Location = New System.Drawing.Point(12, 46)
        Me.optCostoAnagrafica.Name = "optCostoAnagrafica"
        Me.optCostoAnagrafica.Size = New System.Drawing.Size(96, 20)
        Me.optCostoAnagrafica.TabIndex = 1
        Me.optCostoAnagrafica.Text = "Costo Attuale"
        '
        'optCostoMedio
        '
        Me.optCostoMedio.Location = New System.Drawing.Point(12, 26)
        Me.optCostoMedio.Name = "optCostoMedio"
        Me.optCostoMedio.Size = New System.Drawing.Size(133, 20)
        Me.optCostoMedio.TabIndex = 0
        Me.optCostoMedio.Text = "Costo Medio Ponderato"
        '
        'grdNegozi
        '
        Me.grdNegozi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdNegozi.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Tras" & _
            "cina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo" & _
            "></LocalizableData>"
        Me.grdNegozi.ColumnAutoResize = True
        grdNegozi_DesignTimeLayout.LayoutString = resources.GetString("grdNegozi_DesignTimeLayout.LayoutString")
        Me.grdNegozi.DesignTimeLayout = grdNegozi_DesignTimeLayout
        Me.grdNegozi.DynamicFiltering = True
        Me.grdNegozi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.grdNegozi.GroupByBoxVisible = False
        Me.grdNegozi.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
        Me.grdNegozi.Location = New System.Drawing.Point(8, 215)
        Me.grdNegozi.Name = "grdNegozi"
        Me.grdNegozi.Size = New System.Drawing.Size(608, 174)
        Me.grdNegozi.TabIndex = 25
        Me.grdNegozi.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(513, 397)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 27)
        Me.btnAnnulla.TabIndex = 5
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.OfficeXP
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(408, 397)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 27)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.OfficeXP
        '
        'frmStampaOrdinatoCaricatoVenduto
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(632, 446)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiPanelNuovoSC)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStampaOrdinatoCaricatoVenduto"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Stampa Statistica Ordinato-Caricato-Venduto"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanelNuovoSC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelNuovoSC.ResumeLayout(False)
        Me.uiPanelNuovoSCContainer.ResumeLayout(False)
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        Me.UiGroupBox1.PerformLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        Me.UiGroupBox2.PerformLayout()
        CType(Me.gbValore, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbValore.ResumeLayout(False)
        Me.gbValore.PerformLayout()
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanelNuovoSC As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanelNuovoSCContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents grdNegozi As Janus.Windows.GridEX.GridEX
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents btnFiltri As Janus.Windows.EditControls.UIButton
    Friend WithEvents optStampaCompleta As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optStampaStagione As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents chkIncludiFiltri As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbDettaglioFinoA As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents chkDettaglio As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbValorizzaPer As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents dtaDaData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents cmbStagione As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents dtaAData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents gbValore As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents optCostoAnagrafica As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optCostoMedio As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents chkOrdineObbligatorio As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents OptCostoMovimento As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents optMarkUP As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents otpMargine As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents cmbOrdinamento As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkCmbGruppi As Janus.Windows.GridEX.EditControls.CheckedComboBox
    Friend WithEvents chkStampaImportoIvaInclusa As Janus.Windows.EditControls.UICheckBox
End Class
