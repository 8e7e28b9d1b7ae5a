<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStampaScontrini
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim grdNegozi_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStampaScontrini))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkEscludiResiDaOperatore = New Janus.Windows.EditControls.UICheckBox
        Me.chkVisualizzaSconto = New Janus.Windows.EditControls.UICheckBox
        Me.chkGrpCassa = New Janus.Windows.EditControls.UICheckBox
        Me.chkGrpOperatore = New Janus.Windows.EditControls.UICheckBox
        Me.chkScNonFiscali = New Janus.Windows.EditControls.UICheckBox
        Me.chkScFiscali = New Janus.Windows.EditControls.UICheckBox
        Me.chkQtaCompleti = New Janus.Windows.EditControls.UICheckBox
        Me.chkDataIns = New Janus.Windows.EditControls.UICheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbCassa = New Janus.Windows.EditControls.UIComboBox
        Me.btnFiltri = New Janus.Windows.EditControls.UIButton
        Me.chkScontriniSingoli = New Janus.Windows.EditControls.UICheckBox
        Me.chkIncludiFiltri = New Janus.Windows.EditControls.UICheckBox
        Me.dtaAData = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.dtaDaData = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.grdNegozi = New Janus.Windows.GridEX.GridEX
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.optStampaScontrino = New Janus.Windows.EditControls.UIRadioButton
        Me.optStampaRiga = New Janus.Windows.EditControls.UIRadioButton
        Me.optStampaData = New Janus.Windows.EditControls.UIRadioButton
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton
        Me.btnOK = New Janus.Windows.EditControls.UIButton
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiMainPanel = New Janus.Windows.UI.Dock.UIPanel
        Me.uiMainPanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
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
        Me.GroupBox1.Controls.Add(Me.chkEscludiResiDaOperatore)
        Me.GroupBox1.Controls.Add(Me.chkVisualizzaSconto)
        Me.GroupBox1.Controls.Add(Me.chkGrpCassa)
        Me.GroupBox1.Controls.Add(Me.chkGrpOperatore)
        Me.GroupBox1.Controls.Add(Me.chkScNonFiscali)
        Me.GroupBox1.Controls.Add(Me.chkScFiscali)
        Me.GroupBox1.Controls.Add(Me.chkQtaCompleti)
        Me.GroupBox1.Controls.Add(Me.chkDataIns)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cmbCassa)
        Me.GroupBox1.Controls.Add(Me.btnFiltri)
        Me.GroupBox1.Controls.Add(Me.chkScontriniSingoli)
        Me.GroupBox1.Controls.Add(Me.chkIncludiFiltri)
        Me.GroupBox1.Controls.Add(Me.dtaAData)
        Me.GroupBox1.Controls.Add(Me.dtaDaData)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(608, 148)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Visualizza scontrini in data: "
        '
        'chkEscludiResiDaOperatore
        '
        Me.chkEscludiResiDaOperatore.Location = New System.Drawing.Point(452, 65)
        Me.chkEscludiResiDaOperatore.Name = "chkEscludiResiDaOperatore"
        Me.chkEscludiResiDaOperatore.Size = New System.Drawing.Size(147, 29)
        Me.chkEscludiResiDaOperatore.TabIndex = 99
        Me.chkEscludiResiDaOperatore.Text = "Escludi i Resi dal venduto per operatore"
        '
        'chkVisualizzaSconto
        '
        Me.chkVisualizzaSconto.Location = New System.Drawing.Point(301, 90)
        Me.chkVisualizzaSconto.Name = "chkVisualizzaSconto"
        Me.chkVisualizzaSconto.Size = New System.Drawing.Size(259, 21)
        Me.chkVisualizzaSconto.TabIndex = 98
        Me.chkVisualizzaSconto.Text = "Visualizza percentuale di sconto applicata"
        '
        'chkGrpCassa
        '
        Me.chkGrpCassa.Location = New System.Drawing.Point(301, 43)
        Me.chkGrpCassa.Name = "chkGrpCassa"
        Me.chkGrpCassa.Size = New System.Drawing.Size(127, 21)
        Me.chkGrpCassa.TabIndex = 97
        Me.chkGrpCassa.Text = "Raggruppa per cassa"
        '
        'chkGrpOperatore
        '
        Me.chkGrpOperatore.Location = New System.Drawing.Point(301, 66)
        Me.chkGrpOperatore.Name = "chkGrpOperatore"
        Me.chkGrpOperatore.Size = New System.Drawing.Size(145, 21)
        Me.chkGrpOperatore.TabIndex = 96
        Me.chkGrpOperatore.Text = "Raggruppa per operatore"
        '
        'chkScNonFiscali
        '
        Me.chkScNonFiscali.Location = New System.Drawing.Point(82, 116)
        Me.chkScNonFiscali.Name = "chkScNonFiscali"
        Me.chkScNonFiscali.Size = New System.Drawing.Size(86, 24)
        Me.chkScNonFiscali.TabIndex = 95
        Me.chkScNonFiscali.Text = "Non Fiscali"
        '
        'chkScFiscali
        '
        Me.chkScFiscali.Location = New System.Drawing.Point(18, 116)
        Me.chkScFiscali.Name = "chkScFiscali"
        Me.chkScFiscali.Size = New System.Drawing.Size(77, 24)
        Me.chkScFiscali.TabIndex = 94
        Me.chkScFiscali.Text = "Fiscali"
        '
        'chkQtaCompleti
        '
        Me.chkQtaCompleti.Location = New System.Drawing.Point(301, 20)
        Me.chkQtaCompleti.Name = "chkQtaCompleti"
        Me.chkQtaCompleti.Size = New System.Drawing.Size(193, 24)
        Me.chkQtaCompleti.TabIndex = 90
        Me.chkQtaCompleti.Text = "Mostra quantità per articolo completo"
        '
        'chkDataIns
        '
        Me.chkDataIns.Location = New System.Drawing.Point(18, 75)
        Me.chkDataIns.Name = "chkDataIns"
        Me.chkDataIns.Size = New System.Drawing.Size(120, 20)
        Me.chkDataIns.TabIndex = 93
        Me.chkDataIns.Text = "Usa ora inserimento"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(452, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 13)
        Me.Label4.TabIndex = 92
        Me.Label4.Text = "Cassa :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbCassa
        '
        Me.cmbCassa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbCassa.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cmbCassa.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCassa.Location = New System.Drawing.Point(500, 43)
        Me.cmbCassa.Name = "cmbCassa"
        Me.cmbCassa.Size = New System.Drawing.Size(61, 21)
        Me.cmbCassa.TabIndex = 91
        Me.cmbCassa.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'btnFiltri
        '
        Me.btnFiltri.Image = Global.DorvoRio.My.Resources.Resources.search_24
        Me.btnFiltri.ImageHorizontalAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Far
        Me.btnFiltri.ImageSize = New System.Drawing.Size(20, 20)
        Me.btnFiltri.Location = New System.Drawing.Point(486, 112)
        Me.btnFiltri.Name = "btnFiltri"
        Me.btnFiltri.Size = New System.Drawing.Size(75, 24)
        Me.btnFiltri.TabIndex = 89
        Me.btnFiltri.Text = "Apri filtri"
        Me.btnFiltri.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'chkScontriniSingoli
        '
        Me.chkScontriniSingoli.Location = New System.Drawing.Point(18, 95)
        Me.chkScontriniSingoli.Name = "chkScontriniSingoli"
        Me.chkScontriniSingoli.Size = New System.Drawing.Size(193, 21)
        Me.chkScontriniSingoli.TabIndex = 15
        Me.chkScontriniSingoli.Text = "Solo scontrini con vendita singola"
        '
        'chkIncludiFiltri
        '
        Me.chkIncludiFiltri.Location = New System.Drawing.Point(301, 116)
        Me.chkIncludiFiltri.Name = "chkIncludiFiltri"
        Me.chkIncludiFiltri.Size = New System.Drawing.Size(126, 20)
        Me.chkIncludiFiltri.TabIndex = 14
        Me.chkIncludiFiltri.Text = "Usa i filtri di stampa"
        '
        'dtaAData
        '
        Me.dtaAData.Checked = False
        Me.dtaAData.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Long
        Me.dtaAData.Location = New System.Drawing.Point(76, 49)
        Me.dtaAData.Name = "dtaAData"
        Me.dtaAData.ShowCheckBox = True
        Me.dtaAData.Size = New System.Drawing.Size(158, 20)
        Me.dtaAData.TabIndex = 13
        Me.dtaAData.TodayButtonText = "Oggi"
        '
        'dtaDaData
        '
        Me.dtaDaData.Checked = False
        Me.dtaDaData.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Long
        Me.dtaDaData.Location = New System.Drawing.Point(76, 21)
        Me.dtaDaData.Name = "dtaDaData"
        Me.dtaDaData.ShowCheckBox = True
        Me.dtaDaData.Size = New System.Drawing.Size(158, 20)
        Me.dtaDaData.TabIndex = 12
        Me.dtaDaData.TodayButtonText = "Oggi"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Alla data"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Dalla data"
        '
        'grdNegozi
        '
        Me.grdNegozi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdNegozi.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Tras" & _
            "cina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo>" & _
            "</LocalizableData>"
        Me.grdNegozi.ColumnAutoResize = True
        grdNegozi_DesignTimeLayout.LayoutString = resources.GetString("grdNegozi_DesignTimeLayout.LayoutString")
        Me.grdNegozi.DesignTimeLayout = grdNegozi_DesignTimeLayout
        Me.grdNegozi.DynamicFiltering = True
        Me.grdNegozi.EmptyRows = True
        Me.grdNegozi.GroupByBoxVisible = False
        Me.grdNegozi.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdNegozi.Location = New System.Drawing.Point(8, 163)
        Me.grdNegozi.Name = "grdNegozi"
        Me.grdNegozi.Size = New System.Drawing.Size(608, 157)
        Me.grdNegozi.TabIndex = 26
        Me.grdNegozi.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.optStampaScontrino)
        Me.GroupBox2.Controls.Add(Me.optStampaRiga)
        Me.GroupBox2.Controls.Add(Me.optStampaData)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 324)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(608, 69)
        Me.GroupBox2.TabIndex = 27
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Seleziona il dettaglio di stampa "
        '
        'optStampaScontrino
        '
        Me.optStampaScontrino.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.optStampaScontrino.Image = Global.DorvoRio.My.Resources.Resources.Cash
        Me.optStampaScontrino.ImageSize = New System.Drawing.Size(32, 32)
        Me.optStampaScontrino.Location = New System.Drawing.Point(251, 16)
        Me.optStampaScontrino.Name = "optStampaScontrino"
        Me.optStampaScontrino.Size = New System.Drawing.Size(107, 47)
        Me.optStampaScontrino.TabIndex = 32
        Me.optStampaScontrino.Text = "Per &Scontrino"
        Me.optStampaScontrino.TextAlignment = Janus.Windows.EditControls.TextAlignment.Far
        Me.optStampaScontrino.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'optStampaRiga
        '
        Me.optStampaRiga.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.optStampaRiga.Image = CType(resources.GetObject("optStampaRiga.Image"), System.Drawing.Image)
        Me.optStampaRiga.ImageSize = New System.Drawing.Size(32, 32)
        Me.optStampaRiga.Location = New System.Drawing.Point(441, 16)
        Me.optStampaRiga.Name = "optStampaRiga"
        Me.optStampaRiga.Size = New System.Drawing.Size(110, 47)
        Me.optStampaRiga.TabIndex = 31
        Me.optStampaRiga.Text = "Per &Riga"
        Me.optStampaRiga.TextAlignment = Janus.Windows.EditControls.TextAlignment.Far
        Me.optStampaRiga.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'optStampaData
        '
        Me.optStampaData.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.optStampaData.Checked = True
        Me.optStampaData.Image = CType(resources.GetObject("optStampaData.Image"), System.Drawing.Image)
        Me.optStampaData.ImageSize = New System.Drawing.Size(32, 32)
        Me.optStampaData.Location = New System.Drawing.Point(58, 16)
        Me.optStampaData.Name = "optStampaData"
        Me.optStampaData.Size = New System.Drawing.Size(110, 47)
        Me.optStampaData.TabIndex = 30
        Me.optStampaData.TabStop = True
        Me.optStampaData.Text = "Per &Data"
        Me.optStampaData.TextAlignment = Janus.Windows.EditControls.TextAlignment.Far
        Me.optStampaData.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = Global.DorvoRio.My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(508, 406)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 23)
        Me.btnAnnulla.TabIndex = 29
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = Global.DorvoRio.My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(403, 406)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 23)
        Me.btnOK.TabIndex = 28
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.uiMainPanel.Id = New System.Guid("f38dd1ab-340f-49ce-83ac-330bc2eeacb0")
        Me.UiPanelManager1.Panels.Add(Me.uiMainPanel)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("f38dd1ab-340f-49ce-83ac-330bc2eeacb0"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(626, 440), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("f38dd1ab-340f-49ce-83ac-330bc2eeacb0"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiMainPanel
        '
        Me.uiMainPanel.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.False
        Me.uiMainPanel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.False
        Me.uiMainPanel.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.False
        Me.uiMainPanel.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.GradientBackground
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
        'frmStampaScontrini
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(632, 446)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiMainPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmStampaScontrini"
        Me.Text = "Stampa Scontrini"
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
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grdNegozi As Janus.Windows.GridEX.GridEX
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiMainPanel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiMainPanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents optStampaData As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optStampaScontrino As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optStampaRiga As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents dtaAData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents dtaDaData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents chkIncludiFiltri As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkScontriniSingoli As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents btnFiltri As Janus.Windows.EditControls.UIButton
    Friend WithEvents chkQtaCompleti As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbCassa As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents chkDataIns As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkScNonFiscali As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkScFiscali As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkGrpOperatore As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkGrpCassa As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkVisualizzaSconto As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkEscludiResiDaOperatore As Janus.Windows.EditControls.UICheckBox
End Class
