<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStampaRiepilogoNegozi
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
        Dim grdNegozi_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStampaRiepilogoNegozi))
        Dim UiComboBoxItem1 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim UiComboBoxItem2 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim chkCmbGruppi_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim UiComboBoxItem3 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim UiComboBoxItem4 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim UiComboBoxItem5 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim UiComboBoxItem6 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim UiComboBoxItem7 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Dim UiComboBoxItem8 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanelNuovoSC = New Janus.Windows.UI.Dock.UIPanel
        Me.uiPanelNuovoSCContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.grdNegozi = New Janus.Windows.GridEX.GridEX
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton
        Me.btnOK = New Janus.Windows.EditControls.UIButton
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
        Me.cmbOrdinamento = New Janus.Windows.EditControls.UIComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.chkCmbGruppi = New Janus.Windows.GridEX.EditControls.CheckedComboBox
        Me.cmbDettaglioFinoA = New Janus.Windows.EditControls.UIComboBox
        Me.chkDettaglio = New Janus.Windows.EditControls.UICheckBox
        Me.chkRiepilogo = New Janus.Windows.EditControls.UICheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbStagione = New Janus.Windows.EditControls.UIComboBox
        Me.btnFiltri = New Janus.Windows.EditControls.UIButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.dtaAData = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.dtaDaData = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkIncludiFiltri = New Janus.Windows.EditControls.UICheckBox
        Me.Label3 = New System.Windows.Forms.Label
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanelNuovoSC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelNuovoSC.SuspendLayout()
        Me.uiPanelNuovoSCContainer.SuspendLayout()
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.uiPanelNuovoSC.Id = New System.Guid("8a2f968f-8b25-4afa-8eb4-6bcf773e912d")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelNuovoSC)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("8a2f968f-8b25-4afa-8eb4-6bcf773e912d"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(626, 440), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("8a2f968f-8b25-4afa-8eb4-6bcf773e912d"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPanelNuovoSC
        '
        Me.uiPanelNuovoSC.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelNuovoSC.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.uiPanelNuovoSC.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelNuovoSC.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelNuovoSC.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseTabPageBackgroundColor
        Me.uiPanelNuovoSC.InnerContainer = Me.uiPanelNuovoSCContainer
        Me.uiPanelNuovoSC.Location = New System.Drawing.Point(3, 3)
        Me.uiPanelNuovoSC.Name = "uiPanelNuovoSC"
        Me.uiPanelNuovoSC.Size = New System.Drawing.Size(626, 440)
        Me.uiPanelNuovoSC.TabIndex = 4
        Me.uiPanelNuovoSC.Text = "Scelta Negozio"
        '
        'uiPanelNuovoSCContainer
        '
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.grdNegozi)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.btnAnnulla)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.btnOK)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.UiGroupBox1)
        Me.uiPanelNuovoSCContainer.Location = New System.Drawing.Point(1, 1)
        Me.uiPanelNuovoSCContainer.Name = "uiPanelNuovoSCContainer"
        Me.uiPanelNuovoSCContainer.Size = New System.Drawing.Size(624, 438)
        Me.uiPanelNuovoSCContainer.TabIndex = 0
        '
        'grdNegozi
        '
        Me.grdNegozi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdNegozi.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Trasc" & _
            "ina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo" & _
            "></LocalizableData>"
        Me.grdNegozi.ColumnAutoResize = True
        grdNegozi_DesignTimeLayout.LayoutString = resources.GetString("grdNegozi_DesignTimeLayout.LayoutString")
        Me.grdNegozi.DesignTimeLayout = grdNegozi_DesignTimeLayout
        Me.grdNegozi.DynamicFiltering = True
        Me.grdNegozi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.grdNegozi.GroupByBoxVisible = False
        Me.grdNegozi.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightActive
        Me.grdNegozi.Location = New System.Drawing.Point(8, 186)
        Me.grdNegozi.Name = "grdNegozi"
        Me.grdNegozi.Size = New System.Drawing.Size(608, 203)
        Me.grdNegozi.TabIndex = 25
        Me.grdNegozi.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(512, 403)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 27)
        Me.btnAnnulla.TabIndex = 5
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(407, 403)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 27)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox1.Controls.Add(Me.cmbOrdinamento)
        Me.UiGroupBox1.Controls.Add(Me.cmbDettaglioFinoA)
        Me.UiGroupBox1.Controls.Add(Me.chkDettaglio)
        Me.UiGroupBox1.Controls.Add(Me.Label9)
        Me.UiGroupBox1.Controls.Add(Me.chkRiepilogo)
        Me.UiGroupBox1.Controls.Add(Me.Label1)
        Me.UiGroupBox1.Controls.Add(Me.Label8)
        Me.UiGroupBox1.Controls.Add(Me.cmbStagione)
        Me.UiGroupBox1.Controls.Add(Me.btnFiltri)
        Me.UiGroupBox1.Controls.Add(Me.chkCmbGruppi)
        Me.UiGroupBox1.Controls.Add(Me.Label5)
        Me.UiGroupBox1.Controls.Add(Me.dtaAData)
        Me.UiGroupBox1.Controls.Add(Me.dtaDaData)
        Me.UiGroupBox1.Controls.Add(Me.Label2)
        Me.UiGroupBox1.Controls.Add(Me.chkIncludiFiltri)
        Me.UiGroupBox1.Controls.Add(Me.Label3)
        Me.UiGroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(608, 166)
        Me.UiGroupBox1.TabIndex = 37
        Me.UiGroupBox1.Text = "Visualizza Articoli"
        '
        'cmbOrdinamento
        '
        Me.cmbOrdinamento.BorderStyle = Janus.Windows.UI.BorderStyle.None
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
        Me.cmbOrdinamento.Location = New System.Drawing.Point(399, 80)
        Me.cmbOrdinamento.Name = "cmbOrdinamento"
        Me.cmbOrdinamento.Size = New System.Drawing.Size(199, 20)
        Me.cmbOrdinamento.TabIndex = 114
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(314, 85)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 13)
        Me.Label9.TabIndex = 113
        Me.Label9.Text = "Ordina per"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(314, 60)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 13)
        Me.Label8.TabIndex = 112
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
        Me.chkCmbGruppi.Location = New System.Drawing.Point(399, 55)
        Me.chkCmbGruppi.Name = "chkCmbGruppi"
        Me.chkCmbGruppi.SaveSettings = False
        Me.chkCmbGruppi.Size = New System.Drawing.Size(199, 20)
        Me.chkCmbGruppi.TabIndex = 111
        Me.chkCmbGruppi.ValueItemDataMember = "(None)"
        Me.chkCmbGruppi.ValuesDataMember = Nothing
        '
        'cmbDettaglioFinoA
        '
        Me.cmbDettaglioFinoA.BorderStyle = Janus.Windows.UI.BorderStyle.None
        UiComboBoxItem3.FormatStyle.Alpha = 0
        UiComboBoxItem3.IsSeparator = False
        UiComboBoxItem3.Text = "Marchio"
        UiComboBoxItem3.Value = "Marchio"
        UiComboBoxItem4.FormatStyle.Alpha = 0
        UiComboBoxItem4.IsSeparator = False
        UiComboBoxItem4.Text = "Reparto"
        UiComboBoxItem4.Value = "Reparto"
        UiComboBoxItem5.FormatStyle.Alpha = 0
        UiComboBoxItem5.IsSeparator = False
        UiComboBoxItem5.Text = "Gruppo"
        UiComboBoxItem5.Value = "Gruppo"
        UiComboBoxItem6.FormatStyle.Alpha = 0
        UiComboBoxItem6.IsSeparator = False
        UiComboBoxItem6.Text = "Famiglia"
        UiComboBoxItem6.Value = "Famiglia"
        UiComboBoxItem7.FormatStyle.Alpha = 0
        UiComboBoxItem7.IsSeparator = False
        UiComboBoxItem7.Text = "Fascia"
        UiComboBoxItem7.Value = "Fascia"
        UiComboBoxItem8.FormatStyle.Alpha = 0
        UiComboBoxItem8.IsSeparator = False
        UiComboBoxItem8.Text = "Articolo"
        UiComboBoxItem8.Value = "Articolo"
        Me.cmbDettaglioFinoA.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UiComboBoxItem3, UiComboBoxItem4, UiComboBoxItem5, UiComboBoxItem6, UiComboBoxItem7, UiComboBoxItem8})
        Me.cmbDettaglioFinoA.Location = New System.Drawing.Point(120, 115)
        Me.cmbDettaglioFinoA.Name = "cmbDettaglioFinoA"
        Me.cmbDettaglioFinoA.Size = New System.Drawing.Size(165, 20)
        Me.cmbDettaglioFinoA.TabIndex = 82
        '
        'chkDettaglio
        '
        Me.chkDettaglio.Location = New System.Drawing.Point(135, 140)
        Me.chkDettaglio.Name = "chkDettaglio"
        Me.chkDettaglio.Size = New System.Drawing.Size(150, 20)
        Me.chkDettaglio.TabIndex = 80
        Me.chkDettaglio.Text = "Con dettaglio taglia colore"
        '
        'chkRiepilogo
        '
        Me.chkRiepilogo.Location = New System.Drawing.Point(317, 20)
        Me.chkRiepilogo.Name = "chkRiepilogo"
        Me.chkRiepilogo.Size = New System.Drawing.Size(158, 20)
        Me.chkRiepilogo.TabIndex = 90
        Me.chkRiepilogo.Text = "Somma i dati dei negozi"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(10, 120)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 13)
        Me.Label1.TabIndex = 81
        Me.Label1.Text = "Con dettaglio fino a "
        '
        'cmbStagione
        '
        Me.cmbStagione.BorderStyle = Janus.Windows.UI.BorderStyle.None
        Me.cmbStagione.Location = New System.Drawing.Point(161, 20)
        Me.cmbStagione.Name = "cmbStagione"
        Me.cmbStagione.Size = New System.Drawing.Size(125, 20)
        Me.cmbStagione.TabIndex = 56
        '
        'btnFiltri
        '
        Me.btnFiltri.Image = My.Resources.Resources.search_24
        Me.btnFiltri.ImageHorizontalAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Far
        Me.btnFiltri.ImageSize = New System.Drawing.Size(20, 20)
        Me.btnFiltri.Location = New System.Drawing.Point(471, 128)
        Me.btnFiltri.Name = "btnFiltri"
        Me.btnFiltri.Size = New System.Drawing.Size(99, 27)
        Me.btnFiltri.TabIndex = 89
        Me.btnFiltri.Text = "Apri filtri"
        Me.btnFiltri.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(15, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 55
        Me.Label5.Text = "Stagione"
        '
        'dtaAData
        '
        Me.dtaAData.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.None
        Me.dtaAData.Checked = False
        Me.dtaAData.DropDownCalendar.Name = ""
        Me.dtaAData.Location = New System.Drawing.Point(161, 75)
        Me.dtaAData.Name = "dtaAData"
        Me.dtaAData.ShowCheckBox = True
        Me.dtaAData.Size = New System.Drawing.Size(124, 20)
        Me.dtaAData.TabIndex = 54
        Me.dtaAData.TodayButtonText = "Oggi"
        '
        'dtaDaData
        '
        Me.dtaDaData.BorderStyle = Janus.Windows.CalendarCombo.BorderStyle.None
        Me.dtaDaData.Checked = False
        Me.dtaDaData.DropDownCalendar.Name = ""
        Me.dtaDaData.Location = New System.Drawing.Point(161, 50)
        Me.dtaDaData.Name = "dtaDaData"
        Me.dtaDaData.ShowCheckBox = True
        Me.dtaDaData.Size = New System.Drawing.Size(124, 20)
        Me.dtaDaData.TabIndex = 53
        Me.dtaDaData.TodayButtonText = "Oggi"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "Alla data"
        '
        'chkIncludiFiltri
        '
        Me.chkIncludiFiltri.Location = New System.Drawing.Point(317, 132)
        Me.chkIncludiFiltri.Name = "chkIncludiFiltri"
        Me.chkIncludiFiltri.Size = New System.Drawing.Size(110, 20)
        Me.chkIncludiFiltri.TabIndex = 44
        Me.chkIncludiFiltri.Text = "Usa i filtri di stampa"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 51
        Me.Label3.Text = "Dalla data"
        '
        'frmStampaRiepilogoNegozi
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
        Me.Name = "frmStampaRiepilogoNegozi"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Stampa Situazione Negozi"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanelNuovoSC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelNuovoSC.ResumeLayout(False)
        Me.uiPanelNuovoSCContainer.ResumeLayout(False)
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        Me.UiGroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanelNuovoSC As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanelNuovoSCContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents grdNegozi As Janus.Windows.GridEX.GridEX
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents chkIncludiFiltri As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkDettaglio As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents cmbDettaglioFinoA As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnFiltri As Janus.Windows.EditControls.UIButton
    Friend WithEvents chkRiepilogo As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents cmbStagione As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtaAData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents dtaDaData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbOrdinamento As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkCmbGruppi As Janus.Windows.GridEX.EditControls.CheckedComboBox
End Class
