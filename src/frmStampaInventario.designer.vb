<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStampaInventario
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
        Me.components = New System.ComponentModel.Container
        Dim UiComboBoxItem1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim UiComboBoxItem2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim chkCmbGruppi_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStampaInventario))
        Dim grdNegozi_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanelNuovoSC = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanelNuovoSCContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.UiGroupBox3 = New Janus.Windows.EditControls.UIGroupBox()
        Me.optRiepilogaSocieta = New Janus.Windows.EditControls.UIRadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.optRiepilogaNegozio = New Janus.Windows.EditControls.UIRadioButton()
        Me.optRiepilogaNessuno = New Janus.Windows.EditControls.UIRadioButton()
        Me.gbLayout = New Janus.Windows.EditControls.UIGroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.optLayoutOriz = New Janus.Windows.EditControls.UIRadioButton()
        Me.optLayoutVert = New Janus.Windows.EditControls.UIRadioButton()
        Me.txtScortaMinima = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.cmbOrdinamento = New Janus.Windows.EditControls.UIComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox()
        Me.chkPrezzo = New Janus.Windows.EditControls.UICheckBox()
        Me.chkVisualizzaGiacenzaValorizzataAllaVendita = New Janus.Windows.EditControls.UICheckBox()
        Me.chkStagione = New Janus.Windows.EditControls.UICheckBox()
        Me.chkCosto = New Janus.Windows.EditControls.UICheckBox()
        Me.chkArticoliAZero = New Janus.Windows.EditControls.UICheckBox()
        Me.chkNascondiValori = New Janus.Windows.EditControls.UICheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkCmbGruppi = New Janus.Windows.GridEX.EditControls.CheckedComboBox()
        Me.gbValore = New Janus.Windows.EditControls.UIGroupBox()
        Me.OptCostoMovimento = New Janus.Windows.EditControls.UIRadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.optCostoAnagrafica = New Janus.Windows.EditControls.UIRadioButton()
        Me.optCostoMedio = New Janus.Windows.EditControls.UIRadioButton()
        Me.btnFiltri = New Janus.Windows.EditControls.UIButton()
        Me.optStampaCompleta = New Janus.Windows.EditControls.UIRadioButton()
        Me.optStampaStagione = New Janus.Windows.EditControls.UIRadioButton()
        Me.chkIncludiFiltri = New Janus.Windows.EditControls.UICheckBox()
        Me.dtaDaData = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbStagione = New Janus.Windows.EditControls.UIComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtaAData = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.gbTipoStampa = New System.Windows.Forms.GroupBox()
        Me.optStampaArticolo = New Janus.Windows.EditControls.UIRadioButton()
        Me.optStampaTagliaColore = New Janus.Windows.EditControls.UIRadioButton()
        Me.optStampaFascia = New Janus.Windows.EditControls.UIRadioButton()
        Me.grdNegozi = New Janus.Windows.GridEX.GridEX()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanelNuovoSC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelNuovoSC.SuspendLayout()
        Me.uiPanelNuovoSCContainer.SuspendLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox3.SuspendLayout()
        CType(Me.gbLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbLayout.SuspendLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
        CType(Me.gbValore, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbValore.SuspendLayout()
        Me.gbTipoStampa.SuspendLayout()
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.uiPanelNuovoSC.Id = New System.Guid("8a2f968f-8b25-4afa-8eb4-6bcf773e912d")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelNuovoSC)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("8a2f968f-8b25-4afa-8eb4-6bcf773e912d"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(648, 474), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("8a2f968f-8b25-4afa-8eb4-6bcf773e912d"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPanelNuovoSC
        '
        Me.uiPanelNuovoSC.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelNuovoSC.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.uiPanelNuovoSC.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelNuovoSC.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelNuovoSC.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseInnerContainer
        Me.uiPanelNuovoSC.InnerContainer = Me.uiPanelNuovoSCContainer
        Me.uiPanelNuovoSC.Location = New System.Drawing.Point(3, 3)
        Me.uiPanelNuovoSC.Name = "uiPanelNuovoSC"
        Me.uiPanelNuovoSC.Size = New System.Drawing.Size(648, 474)
        Me.uiPanelNuovoSC.TabIndex = 4
        Me.uiPanelNuovoSC.Text = "Scelta Negozio"
        '
        'uiPanelNuovoSCContainer
        '
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.UiGroupBox1)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.gbTipoStampa)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.grdNegozi)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.btnAnnulla)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.btnOK)
        Me.uiPanelNuovoSCContainer.Location = New System.Drawing.Point(1, 1)
        Me.uiPanelNuovoSCContainer.Name = "uiPanelNuovoSCContainer"
        Me.uiPanelNuovoSCContainer.Size = New System.Drawing.Size(646, 472)
        Me.uiPanelNuovoSCContainer.TabIndex = 0
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox1.Controls.Add(Me.UiGroupBox3)
        Me.UiGroupBox1.Controls.Add(Me.gbLayout)
        Me.UiGroupBox1.Controls.Add(Me.txtScortaMinima)
        Me.UiGroupBox1.Controls.Add(Me.cmbOrdinamento)
        Me.UiGroupBox1.Controls.Add(Me.Label9)
        Me.UiGroupBox1.Controls.Add(Me.Label1)
        Me.UiGroupBox1.Controls.Add(Me.UiGroupBox2)
        Me.UiGroupBox1.Controls.Add(Me.Label8)
        Me.UiGroupBox1.Controls.Add(Me.chkCmbGruppi)
        Me.UiGroupBox1.Controls.Add(Me.gbValore)
        Me.UiGroupBox1.Controls.Add(Me.btnFiltri)
        Me.UiGroupBox1.Controls.Add(Me.optStampaCompleta)
        Me.UiGroupBox1.Controls.Add(Me.optStampaStagione)
        Me.UiGroupBox1.Controls.Add(Me.chkIncludiFiltri)
        Me.UiGroupBox1.Controls.Add(Me.dtaDaData)
        Me.UiGroupBox1.Controls.Add(Me.Label2)
        Me.UiGroupBox1.Controls.Add(Me.cmbStagione)
        Me.UiGroupBox1.Controls.Add(Me.Label5)
        Me.UiGroupBox1.Controls.Add(Me.dtaAData)
        Me.UiGroupBox1.Controls.Add(Me.Label3)
        Me.UiGroupBox1.Location = New System.Drawing.Point(8, 0)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(632, 235)
        Me.UiGroupBox1.TabIndex = 92
        Me.UiGroupBox1.Text = "Visualizza"
        '
        'UiGroupBox3
        '
        Me.UiGroupBox3.Controls.Add(Me.optRiepilogaSocieta)
        Me.UiGroupBox3.Controls.Add(Me.Label12)
        Me.UiGroupBox3.Controls.Add(Me.optRiepilogaNegozio)
        Me.UiGroupBox3.Controls.Add(Me.optRiepilogaNessuno)
        Me.UiGroupBox3.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.UiGroupBox3.Location = New System.Drawing.Point(25, 155)
        Me.UiGroupBox3.Name = "UiGroupBox3"
        Me.UiGroupBox3.Size = New System.Drawing.Size(317, 20)
        Me.UiGroupBox3.TabIndex = 114
        '
        'optRiepilogaSocieta
        '
        Me.optRiepilogaSocieta.Location = New System.Drawing.Point(136, 1)
        Me.optRiepilogaSocieta.Name = "optRiepilogaSocieta"
        Me.optRiepilogaSocieta.Size = New System.Drawing.Size(79, 15)
        Me.optRiepilogaSocieta.TabIndex = 94
        Me.optRiepilogaSocieta.Text = "per società"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label12.Location = New System.Drawing.Point(-3, 2)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 13)
        Me.Label12.TabIndex = 93
        Me.Label12.Text = "Suddividi"
        '
        'optRiepilogaNegozio
        '
        Me.optRiepilogaNegozio.Checked = True
        Me.optRiepilogaNegozio.Location = New System.Drawing.Point(49, 1)
        Me.optRiepilogaNegozio.Name = "optRiepilogaNegozio"
        Me.optRiepilogaNegozio.Size = New System.Drawing.Size(79, 15)
        Me.optRiepilogaNegozio.TabIndex = 1
        Me.optRiepilogaNegozio.TabStop = True
        Me.optRiepilogaNegozio.Text = "per negozio"
        '
        'optRiepilogaNessuno
        '
        Me.optRiepilogaNessuno.Location = New System.Drawing.Point(223, 1)
        Me.optRiepilogaNessuno.Name = "optRiepilogaNessuno"
        Me.optRiepilogaNessuno.Size = New System.Drawing.Size(92, 15)
        Me.optRiepilogaNessuno.TabIndex = 0
        Me.optRiepilogaNessuno.Text = "non suddividere"
        '
        'gbLayout
        '
        Me.gbLayout.Controls.Add(Me.Label4)
        Me.gbLayout.Controls.Add(Me.optLayoutOriz)
        Me.gbLayout.Controls.Add(Me.optLayoutVert)
        Me.gbLayout.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.gbLayout.Location = New System.Drawing.Point(358, 117)
        Me.gbLayout.Name = "gbLayout"
        Me.gbLayout.Size = New System.Drawing.Size(264, 23)
        Me.gbLayout.TabIndex = 98
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label4.Location = New System.Drawing.Point(5, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 15)
        Me.Label4.TabIndex = 95
        Me.Label4.Text = "Layout pagina"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'optLayoutOriz
        '
        Me.optLayoutOriz.Location = New System.Drawing.Point(84, 0)
        Me.optLayoutOriz.Name = "optLayoutOriz"
        Me.optLayoutOriz.Size = New System.Drawing.Size(78, 23)
        Me.optLayoutOriz.TabIndex = 95
        Me.optLayoutOriz.Text = "Orizzontale"
        '
        'optLayoutVert
        '
        Me.optLayoutVert.Checked = True
        Me.optLayoutVert.Location = New System.Drawing.Point(168, 0)
        Me.optLayoutVert.Name = "optLayoutVert"
        Me.optLayoutVert.Size = New System.Drawing.Size(81, 23)
        Me.optLayoutVert.TabIndex = 96
        Me.optLayoutVert.TabStop = True
        Me.optLayoutVert.Text = "Verticale"
        '
        'txtScortaMinima
        '
        Me.txtScortaMinima.DecimalDigits = 0
        Me.txtScortaMinima.Location = New System.Drawing.Point(496, 88)
        Me.txtScortaMinima.Name = "txtScortaMinima"
        Me.txtScortaMinima.Size = New System.Drawing.Size(54, 20)
        Me.txtScortaMinima.TabIndex = 94
        Me.txtScortaMinima.Text = "0"
        Me.txtScortaMinima.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'cmbOrdinamento
        '
        Me.cmbOrdinamento.BorderStyle = Janus.Windows.UI.BorderStyle.Flat
        Me.cmbOrdinamento.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbOrdinamento.DropListFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        UiComboBoxItem1.FormatStyle.Alpha = 0
        UiComboBoxItem1.IsSeparator = False
        UiComboBoxItem1.Text = "Codice Articolo"
        UiComboBoxItem1.Value = "Codice"
        UiComboBoxItem2.FormatStyle.Alpha = 0
        UiComboBoxItem2.IsSeparator = False
        UiComboBoxItem2.Text = "Descrizione Articolo"
        UiComboBoxItem2.Value = "Descrizione"
        Me.cmbOrdinamento.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem1, UiComboBoxItem2})
        Me.cmbOrdinamento.Location = New System.Drawing.Point(115, 127)
        Me.cmbOrdinamento.Name = "cmbOrdinamento"
        Me.cmbOrdinamento.Size = New System.Drawing.Size(199, 20)
        Me.cmbOrdinamento.TabIndex = 110
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(22, 131)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 13)
        Me.Label9.TabIndex = 109
        Me.Label9.Text = "Ordina per"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(360, 90)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 13)
        Me.Label1.TabIndex = 95
        Me.Label1.Text = "Evidenzia giacenza <= di"
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox2.Controls.Add(Me.chkPrezzo)
        Me.UiGroupBox2.Controls.Add(Me.chkVisualizzaGiacenzaValorizzataAllaVendita)
        Me.UiGroupBox2.Controls.Add(Me.chkStagione)
        Me.UiGroupBox2.Controls.Add(Me.chkCosto)
        Me.UiGroupBox2.Controls.Add(Me.chkArticoliAZero)
        Me.UiGroupBox2.Controls.Add(Me.chkNascondiValori)
        Me.UiGroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.UiGroupBox2.FrameStyle = Janus.Windows.EditControls.FrameStyle.Top
        Me.UiGroupBox2.Location = New System.Drawing.Point(1, 177)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(625, 54)
        Me.UiGroupBox2.TabIndex = 38
        Me.UiGroupBox2.Text = "Mostra dati"
        '
        'chkPrezzo
        '
        Me.chkPrezzo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPrezzo.Location = New System.Drawing.Point(263, 36)
        Me.chkPrezzo.Name = "chkPrezzo"
        Me.chkPrezzo.Size = New System.Drawing.Size(158, 20)
        Me.chkPrezzo.TabIndex = 95
        Me.chkPrezzo.Text = "con Prezzo di anagrafica"
        '
        'chkVisualizzaGiacenzaValorizzataAllaVendita
        '
        Me.chkVisualizzaGiacenzaValorizzataAllaVendita.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkVisualizzaGiacenzaValorizzataAllaVendita.Location = New System.Drawing.Point(463, 39)
        Me.chkVisualizzaGiacenzaValorizzataAllaVendita.Name = "chkVisualizzaGiacenzaValorizzataAllaVendita"
        Me.chkVisualizzaGiacenzaValorizzataAllaVendita.Size = New System.Drawing.Size(158, 15)
        Me.chkVisualizzaGiacenzaValorizzataAllaVendita.TabIndex = 97
        Me.chkVisualizzaGiacenzaValorizzataAllaVendita.Text = "Valorizza alla vendita"
        '
        'chkStagione
        '
        Me.chkStagione.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkStagione.Location = New System.Drawing.Point(463, 16)
        Me.chkStagione.Name = "chkStagione"
        Me.chkStagione.Size = New System.Drawing.Size(158, 20)
        Me.chkStagione.TabIndex = 96
        Me.chkStagione.Text = " con Stagione di anagrafica"
        '
        'chkCosto
        '
        Me.chkCosto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCosto.Location = New System.Drawing.Point(263, 16)
        Me.chkCosto.Name = "chkCosto"
        Me.chkCosto.Size = New System.Drawing.Size(158, 20)
        Me.chkCosto.TabIndex = 94
        Me.chkCosto.Text = " con Costo di anagrafica"
        '
        'chkArticoliAZero
        '
        Me.chkArticoliAZero.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkArticoliAZero.Location = New System.Drawing.Point(24, 36)
        Me.chkArticoliAZero.Name = "chkArticoliAZero"
        Me.chkArticoliAZero.Size = New System.Drawing.Size(158, 20)
        Me.chkArticoliAZero.TabIndex = 93
        Me.chkArticoliAZero.Text = "con articoli a Giacenza 0 "
        '
        'chkNascondiValori
        '
        Me.chkNascondiValori.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNascondiValori.Location = New System.Drawing.Point(24, 16)
        Me.chkNascondiValori.Name = "chkNascondiValori"
        Me.chkNascondiValori.Size = New System.Drawing.Size(209, 20)
        Me.chkNascondiValori.TabIndex = 91
        Me.chkNascondiValori.Text = "solo lista Articoli  (senza valore e n. capi)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(22, 105)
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
        Me.chkCmbGruppi.Location = New System.Drawing.Point(115, 101)
        Me.chkCmbGruppi.Name = "chkCmbGruppi"
        Me.chkCmbGruppi.SaveSettings = False
        Me.chkCmbGruppi.Size = New System.Drawing.Size(199, 20)
        Me.chkCmbGruppi.TabIndex = 107
        Me.chkCmbGruppi.ValueItemDataMember = "(None)"
        Me.chkCmbGruppi.ValuesDataMember = Nothing
        '
        'gbValore
        '
        Me.gbValore.Controls.Add(Me.OptCostoMovimento)
        Me.gbValore.Controls.Add(Me.Label6)
        Me.gbValore.Controls.Add(Me.optCostoAnagrafica)
        Me.gbValore.Controls.Add(Me.optCostoMedio)
        Me.gbValore.FrameStyle = Janus.Windows.EditControls.FrameStyle.None
        Me.gbValore.Location = New System.Drawing.Point(335, 9)
        Me.gbValore.Name = "gbValore"
        Me.gbValore.Size = New System.Drawing.Size(258, 64)
        Me.gbValore.TabIndex = 95
        '
        'OptCostoMovimento
        '
        Me.OptCostoMovimento.Location = New System.Drawing.Point(108, 43)
        Me.OptCostoMovimento.Name = "OptCostoMovimento"
        Me.OptCostoMovimento.Size = New System.Drawing.Size(135, 23)
        Me.OptCostoMovimento.TabIndex = 94
        Me.OptCostoMovimento.Text = "Costo del Movimento"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label6.Location = New System.Drawing.Point(25, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 33)
        Me.Label6.TabIndex = 93
        Me.Label6.Text = "Calcola campi Valore per:"
        '
        'optCostoAnagrafica
        '
        Me.optCostoAnagrafica.Location = New System.Drawing.Point(108, 23)
        Me.optCostoAnagrafica.Name = "optCostoAnagrafica"
        Me.optCostoAnagrafica.Size = New System.Drawing.Size(135, 23)
        Me.optCostoAnagrafica.TabIndex = 1
        Me.optCostoAnagrafica.Text = "Costo Attuale"
        '
        'optCostoMedio
        '
        Me.optCostoMedio.Location = New System.Drawing.Point(108, 3)
        Me.optCostoMedio.Name = "optCostoMedio"
        Me.optCostoMedio.Size = New System.Drawing.Size(135, 23)
        Me.optCostoMedio.TabIndex = 0
        Me.optCostoMedio.Text = "Costo Medio Ponderato"
        '
        'btnFiltri
        '
        Me.btnFiltri.Image = My.Resources.Resources.search_24
        Me.btnFiltri.ImageHorizontalAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Far
        Me.btnFiltri.ImageSize = New System.Drawing.Size(20, 20)
        Me.btnFiltri.Location = New System.Drawing.Point(496, 150)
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
        Me.optStampaCompleta.Location = New System.Drawing.Point(25, 69)
        Me.optStampaCompleta.Name = "optStampaCompleta"
        Me.optStampaCompleta.Size = New System.Drawing.Size(75, 20)
        Me.optStampaCompleta.TabIndex = 0
        Me.optStampaCompleta.TabStop = True
        Me.optStampaCompleta.Text = "Alla data"
        '
        'optStampaStagione
        '
        Me.optStampaStagione.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optStampaStagione.ForeColor = System.Drawing.Color.Blue
        Me.optStampaStagione.Location = New System.Drawing.Point(25, 19)
        Me.optStampaStagione.Name = "optStampaStagione"
        Me.optStampaStagione.Size = New System.Drawing.Size(85, 20)
        Me.optStampaStagione.TabIndex = 1
        Me.optStampaStagione.Text = "Stagionale"
        '
        'chkIncludiFiltri
        '
        Me.chkIncludiFiltri.Location = New System.Drawing.Point(363, 154)
        Me.chkIncludiFiltri.Name = "chkIncludiFiltri"
        Me.chkIncludiFiltri.Size = New System.Drawing.Size(110, 20)
        Me.chkIncludiFiltri.TabIndex = 88
        Me.chkIncludiFiltri.Text = "Usa i filtri di stampa"
        '
        'dtaDaData
        '
        Me.dtaDaData.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.Flat
        Me.dtaDaData.Checked = False
        Me.dtaDaData.DisabledBackColor = System.Drawing.SystemColors.ControlLightLight
        Me.dtaDaData.DisabledForeColor = System.Drawing.SystemColors.GrayText
        Me.dtaDaData.DropDownCalendar.Name = ""
        Me.dtaDaData.Enabled = False
        Me.dtaDaData.IsNullDate = True
        Me.dtaDaData.Location = New System.Drawing.Point(198, 42)
        Me.dtaDaData.Name = "dtaDaData"
        Me.dtaDaData.ReadOnly = True
        Me.dtaDaData.Size = New System.Drawing.Size(116, 20)
        Me.dtaDaData.TabIndex = 84
        Me.dtaDaData.TodayButtonText = "Oggi"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(119, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 83
        Me.Label2.Text = "Dalla data"
        '
        'cmbStagione
        '
        Me.cmbStagione.BorderStyle = Janus.Windows.UI.BorderStyle.Flat
        Me.cmbStagione.Location = New System.Drawing.Point(198, 17)
        Me.cmbStagione.Name = "cmbStagione"
        Me.cmbStagione.Size = New System.Drawing.Size(116, 20)
        Me.cmbStagione.TabIndex = 42
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(119, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 39
        Me.Label5.Text = "Stagione"
        '
        'dtaAData
        '
        Me.dtaAData.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.Flat
        Me.dtaAData.DropDownCalendar.Name = ""
        Me.dtaAData.IsNullDate = True
        Me.dtaAData.Location = New System.Drawing.Point(198, 69)
        Me.dtaAData.Name = "dtaAData"
        Me.dtaAData.Size = New System.Drawing.Size(116, 20)
        Me.dtaAData.TabIndex = 17
        Me.dtaAData.TodayButtonText = "Oggi"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(119, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Fino alla data"
        '
        'gbTipoStampa
        '
        Me.gbTipoStampa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbTipoStampa.BackColor = System.Drawing.Color.Transparent
        Me.gbTipoStampa.Controls.Add(Me.optStampaArticolo)
        Me.gbTipoStampa.Controls.Add(Me.optStampaTagliaColore)
        Me.gbTipoStampa.Controls.Add(Me.optStampaFascia)
        Me.gbTipoStampa.Location = New System.Drawing.Point(4, 405)
        Me.gbTipoStampa.Name = "gbTipoStampa"
        Me.gbTipoStampa.Size = New System.Drawing.Size(426, 60)
        Me.gbTipoStampa.TabIndex = 39
        Me.gbTipoStampa.TabStop = False
        Me.gbTipoStampa.Text = "Seleziona il tipo di stampa "
        '
        'optStampaArticolo
        '
        Me.optStampaArticolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.optStampaArticolo.BackColor = System.Drawing.Color.Transparent
        Me.optStampaArticolo.Checked = True
        Me.optStampaArticolo.Image = My.Resources.Resources.Articoli_32
        Me.optStampaArticolo.ImageSize = New System.Drawing.Size(32, 32)
        Me.optStampaArticolo.Location = New System.Drawing.Point(9, 21)
        Me.optStampaArticolo.Name = "optStampaArticolo"
        Me.optStampaArticolo.Size = New System.Drawing.Size(85, 33)
        Me.optStampaArticolo.TabIndex = 32
        Me.optStampaArticolo.TabStop = True
        Me.optStampaArticolo.Text = "&Articolo"
        Me.optStampaArticolo.TextAlignment = Janus.Windows.EditControls.TextAlignment.Far
        Me.optStampaArticolo.VisualStyle = Janus.Windows.UI.VisualStyle.OfficeXP
        '
        'optStampaTagliaColore
        '
        Me.optStampaTagliaColore.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optStampaTagliaColore.Image = My.Resources.Resources.TaglieColori_32
        Me.optStampaTagliaColore.ImageSize = New System.Drawing.Size(32, 32)
        Me.optStampaTagliaColore.Location = New System.Drawing.Point(265, 19)
        Me.optStampaTagliaColore.Name = "optStampaTagliaColore"
        Me.optStampaTagliaColore.Size = New System.Drawing.Size(154, 33)
        Me.optStampaTagliaColore.TabIndex = 31
        Me.optStampaTagliaColore.Text = "Articolo, Fascia età, &Taglia e Colore"
        Me.optStampaTagliaColore.TextAlignment = Janus.Windows.EditControls.TextAlignment.Far
        Me.optStampaTagliaColore.VisualStyle = Janus.Windows.UI.VisualStyle.OfficeXP
        '
        'optStampaFascia
        '
        Me.optStampaFascia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optStampaFascia.Image = My.Resources.Resources.Operatore_32
        Me.optStampaFascia.ImageSize = New System.Drawing.Size(32, 32)
        Me.optStampaFascia.Location = New System.Drawing.Point(104, 19)
        Me.optStampaFascia.Name = "optStampaFascia"
        Me.optStampaFascia.Size = New System.Drawing.Size(154, 33)
        Me.optStampaFascia.TabIndex = 30
        Me.optStampaFascia.Text = "Articolo e &Fascia età"
        Me.optStampaFascia.TextAlignment = Janus.Windows.EditControls.TextAlignment.Far
        Me.optStampaFascia.VisualStyle = Janus.Windows.UI.VisualStyle.OfficeXP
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
        Me.grdNegozi.EmptyRows = True
        Me.grdNegozi.GroupByBoxVisible = False
        Me.grdNegozi.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
        Me.grdNegozi.Location = New System.Drawing.Point(8, 240)
        Me.grdNegozi.Name = "grdNegozi"
        Me.grdNegozi.Size = New System.Drawing.Size(630, 158)
        Me.grdNegozi.TabIndex = 25
        Me.grdNegozi.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2003
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(541, 427)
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
        Me.btnOK.Location = New System.Drawing.Point(436, 427)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 27)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.OfficeXP
        '
        'frmStampaInventario
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(654, 480)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiPanelNuovoSC)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStampaInventario"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Stampa Inventario"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanelNuovoSC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelNuovoSC.ResumeLayout(False)
        Me.uiPanelNuovoSCContainer.ResumeLayout(False)
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        Me.UiGroupBox1.PerformLayout()
        CType(Me.UiGroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox3.ResumeLayout(False)
        Me.UiGroupBox3.PerformLayout()
        CType(Me.gbLayout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbLayout.ResumeLayout(False)
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        CType(Me.gbValore, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbValore.ResumeLayout(False)
        Me.gbTipoStampa.ResumeLayout(False)
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanelNuovoSC As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanelNuovoSCContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents grdNegozi As Janus.Windows.GridEX.GridEX
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents gbTipoStampa As System.Windows.Forms.GroupBox
    Friend WithEvents optStampaArticolo As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optStampaTagliaColore As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optStampaFascia As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents chkArticoliAZero As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkNascondiValori As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents btnFiltri As Janus.Windows.EditControls.UIButton
    Friend WithEvents chkIncludiFiltri As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents optStampaCompleta As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optStampaStagione As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents dtaDaData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbStagione As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtaAData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkPrezzo As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkCosto As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkStagione As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents gbValore As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents OptCostoMovimento As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents optCostoAnagrafica As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optCostoMedio As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents txtScortaMinima As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbOrdinamento As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkCmbGruppi As Janus.Windows.GridEX.EditControls.CheckedComboBox
    Friend WithEvents chkVisualizzaGiacenzaValorizzataAllaVendita As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents optLayoutVert As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents optLayoutOriz As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents gbLayout As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents UiGroupBox3 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents optRiepilogaSocieta As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents optRiepilogaNegozio As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optRiepilogaNessuno As Janus.Windows.EditControls.UIRadioButton
End Class
