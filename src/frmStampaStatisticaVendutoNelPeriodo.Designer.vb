<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStampaStatisticaVendutoNelPeriodo
    Inherits System.Windows.Forms.Form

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
    'Non modificarla inizializzandola nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim grdNegozi_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStampaStatisticaVendutoNelPeriodo))
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanelNuovoSC = New Janus.Windows.UI.Dock.UIPanel
        Me.uiPanelNuovoSCContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.grdNegozi = New Janus.Windows.GridEX.GridEX
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton
        Me.btnOK = New Janus.Windows.EditControls.UIButton
        Me.gPeriodo = New Janus.Windows.EditControls.UIGroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.dtaPeriodoA = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.edSogliaReportVenduto = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.dtaPeriodoDa = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.gArticoliStagione = New Janus.Windows.EditControls.UIGroupBox
        Me.chkContinuativi = New Janus.Windows.EditControls.UICheckBox
        Me.cmbStagione = New Janus.Windows.EditControls.UIComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbAnno = New Janus.Windows.EditControls.UIComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.dtaAData = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnFiltri = New Janus.Windows.EditControls.UIButton
        Me.chkIncludiFiltri = New Janus.Windows.EditControls.UICheckBox
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanelNuovoSC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelNuovoSC.SuspendLayout()
        Me.uiPanelNuovoSCContainer.SuspendLayout()
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gPeriodo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gPeriodo.SuspendLayout()
        CType(Me.gArticoliStagione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gArticoliStagione.SuspendLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.uiPanelNuovoSC.Id = New System.Guid("8a2f968f-8b25-4afa-8eb4-6bcf773e912d")
        '
        'UiPanelManager1.Panels
        '
        Me.UiPanelManager1.Panels.Add(Me.uiPanelNuovoSC)
        '
        'Design Time Panel Info:
        '
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("8a2f968f-8b25-4afa-8eb4-6bcf773e912d"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(626, 440), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("8a2f968f-8b25-4afa-8eb4-6bcf773e912d"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPanelNuovoSC
        '
        Me.uiPanelNuovoSC.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.[True]
        Me.uiPanelNuovoSC.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.uiPanelNuovoSC.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[True]
        Me.uiPanelNuovoSC.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[True]
        Me.uiPanelNuovoSC.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.uiPanelNuovoSC.InnerContainer = Me.uiPanelNuovoSCContainer
        Me.uiPanelNuovoSC.Location = New System.Drawing.Point(3, 3)
        Me.uiPanelNuovoSC.Name = "uiPanelNuovoSC"
        Me.uiPanelNuovoSC.Size = New System.Drawing.Size(626, 440)
        Me.uiPanelNuovoSC.TabIndex = 4
        Me.uiPanelNuovoSC.Text = "Scelta Negozio"
        '
        'uiPanelNuovoSCContainer
        '
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.gPeriodo)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.gArticoliStagione)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.UiGroupBox1)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.grdNegozi)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.btnAnnulla)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.btnOK)
        Me.uiPanelNuovoSCContainer.Location = New System.Drawing.Point(1, 1)
        Me.uiPanelNuovoSCContainer.Name = "uiPanelNuovoSCContainer"
        Me.uiPanelNuovoSCContainer.Size = New System.Drawing.Size(624, 438)
        Me.uiPanelNuovoSCContainer.TabIndex = 0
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
        Me.grdNegozi.Location = New System.Drawing.Point(8, 198)
        Me.grdNegozi.Name = "grdNegozi"
        Me.grdNegozi.Size = New System.Drawing.Size(608, 176)
        Me.grdNegozi.TabIndex = 25
        Me.grdNegozi.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(507, 403)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 23)
        Me.btnAnnulla.TabIndex = 5
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(402, 403)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'gPeriodo
        '
        Me.gPeriodo.BackColor = System.Drawing.Color.Transparent
        Me.gPeriodo.Controls.Add(Me.Label4)
        Me.gPeriodo.Controls.Add(Me.Label10)
        Me.gPeriodo.Controls.Add(Me.dtaPeriodoA)
        Me.gPeriodo.Controls.Add(Me.Label23)
        Me.gPeriodo.Controls.Add(Me.Label9)
        Me.gPeriodo.Controls.Add(Me.edSogliaReportVenduto)
        Me.gPeriodo.Controls.Add(Me.dtaPeriodoDa)
        Me.gPeriodo.Location = New System.Drawing.Point(365, 9)
        Me.gPeriodo.Name = "gPeriodo"
        Me.gPeriodo.Size = New System.Drawing.Size(250, 121)
        Me.gPeriodo.TabIndex = 33
        Me.gPeriodo.Text = "Intervallo da evidenziare"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(225, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 13)
        Me.Label4.TabIndex = 69
        Me.Label4.Text = "%"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(7, 29)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(55, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Dalla data"
        '
        'dtaPeriodoA
        '
        Me.dtaPeriodoA.Checked = False
        '
        'dtaPeriodoA.DropDownCalendar
        '
        Me.dtaPeriodoA.DropDownCalendar.Name = ""
        Me.dtaPeriodoA.Location = New System.Drawing.Point(112, 53)
        Me.dtaPeriodoA.Name = "dtaPeriodoA"
        Me.dtaPeriodoA.Size = New System.Drawing.Size(107, 21)
        Me.dtaPeriodoA.TabIndex = 13
        Me.dtaPeriodoA.TodayButtonText = "Oggi"
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(6, 88)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(158, 30)
        Me.Label23.TabIndex = 67
        Me.Label23.Text = "Soglia oltre la quale evidenziare le righe di vendita"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(7, 58)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(49, 13)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Alla data"
        '
        'edSogliaReportVenduto
        '
        Me.edSogliaReportVenduto.DecimalDigits = 0
        Me.edSogliaReportVenduto.Location = New System.Drawing.Point(175, 90)
        Me.edSogliaReportVenduto.MaxLength = 3
        Me.edSogliaReportVenduto.Name = "edSogliaReportVenduto"
        Me.edSogliaReportVenduto.Size = New System.Drawing.Size(45, 21)
        Me.edSogliaReportVenduto.TabIndex = 68
        Me.edSogliaReportVenduto.Text = "0"
        Me.edSogliaReportVenduto.Value = CType(0, Byte)
        Me.edSogliaReportVenduto.ValueType = Janus.Windows.GridEX.NumericEditValueType.Percent
        '
        'dtaPeriodoDa
        '
        Me.dtaPeriodoDa.Checked = False
        '
        'dtaPeriodoDa.DropDownCalendar
        '
        Me.dtaPeriodoDa.DropDownCalendar.Name = ""
        Me.dtaPeriodoDa.Location = New System.Drawing.Point(112, 24)
        Me.dtaPeriodoDa.Name = "dtaPeriodoDa"
        Me.dtaPeriodoDa.Size = New System.Drawing.Size(107, 21)
        Me.dtaPeriodoDa.TabIndex = 12
        Me.dtaPeriodoDa.TodayButtonText = "Oggi"
        '
        'gArticoliStagione
        '
        Me.gArticoliStagione.BackColor = System.Drawing.Color.Transparent
        Me.gArticoliStagione.Controls.Add(Me.chkContinuativi)
        Me.gArticoliStagione.Controls.Add(Me.cmbStagione)
        Me.gArticoliStagione.Controls.Add(Me.Label2)
        Me.gArticoliStagione.Controls.Add(Me.cmbAnno)
        Me.gArticoliStagione.Controls.Add(Me.Label5)
        Me.gArticoliStagione.Controls.Add(Me.dtaAData)
        Me.gArticoliStagione.Controls.Add(Me.Label3)
        Me.gArticoliStagione.Location = New System.Drawing.Point(8, 8)
        Me.gArticoliStagione.Name = "gArticoliStagione"
        Me.gArticoliStagione.Size = New System.Drawing.Size(349, 119)
        Me.gArticoliStagione.TabIndex = 32
        Me.gArticoliStagione.Text = "Visualizza Articoli"
        '
        'chkContinuativi
        '
        Me.chkContinuativi.Checked = True
        Me.chkContinuativi.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkContinuativi.Location = New System.Drawing.Point(13, 89)
        Me.chkContinuativi.Name = "chkContinuativi"
        Me.chkContinuativi.Size = New System.Drawing.Size(131, 20)
        Me.chkContinuativi.TabIndex = 76
        Me.chkContinuativi.Text = "Solo Continuativi"
        '
        'cmbStagione
        '
        Me.cmbStagione.Location = New System.Drawing.Point(61, 54)
        Me.cmbStagione.Name = "cmbStagione"
        Me.cmbStagione.Size = New System.Drawing.Size(83, 21)
        Me.cmbStagione.TabIndex = 74
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(160, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Fino alla data"
        '
        'cmbAnno
        '
        Me.cmbAnno.Location = New System.Drawing.Point(61, 25)
        Me.cmbAnno.Name = "cmbAnno"
        Me.cmbAnno.Size = New System.Drawing.Size(83, 21)
        Me.cmbAnno.TabIndex = 73
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(9, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 72
        Me.Label5.Text = "Stagione"
        '
        'dtaAData
        '
        Me.dtaAData.Checked = False
        '
        'dtaAData.DropDownCalendar
        '
        Me.dtaAData.DropDownCalendar.Name = ""
        Me.dtaAData.Location = New System.Drawing.Point(237, 53)
        Me.dtaAData.Name = "dtaAData"
        Me.dtaAData.ShowCheckBox = True
        Me.dtaAData.Size = New System.Drawing.Size(101, 21)
        Me.dtaAData.TabIndex = 13
        Me.dtaAData.TodayButtonText = "Oggi"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(9, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 13)
        Me.Label3.TabIndex = 71
        Me.Label3.Text = "Anno"
        '
        'btnFiltri
        '
        Me.btnFiltri.Image = My.Resources.Resources.search
        Me.btnFiltri.ImageHorizontalAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Far
        Me.btnFiltri.ImageSize = New System.Drawing.Size(20, 20)
        Me.btnFiltri.Location = New System.Drawing.Point(510, 13)
        Me.btnFiltri.Name = "btnFiltri"
        Me.btnFiltri.Size = New System.Drawing.Size(75, 24)
        Me.btnFiltri.TabIndex = 89
        Me.btnFiltri.Text = "Apri filtri"
        Me.btnFiltri.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'chkIncludiFiltri
        '
        Me.chkIncludiFiltri.Location = New System.Drawing.Point(366, 15)
        Me.chkIncludiFiltri.Name = "chkIncludiFiltri"
        Me.chkIncludiFiltri.Size = New System.Drawing.Size(110, 20)
        Me.chkIncludiFiltri.TabIndex = 75
        Me.chkIncludiFiltri.Text = "Usa i filtri di stampa"
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox1.Controls.Add(Me.btnFiltri)
        Me.UiGroupBox1.Controls.Add(Me.chkIncludiFiltri)
        Me.UiGroupBox1.Location = New System.Drawing.Point(8, 133)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(608, 47)
        Me.UiGroupBox1.TabIndex = 31
        Me.UiGroupBox1.Text = "Mostra dati"
        '
        'frmStampaStatisticaVendutoNelPeriodo
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(632, 446)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiPanelNuovoSC)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStampaStatisticaVendutoNelPeriodo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Stampa Statistica Venduto nel Periodo"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanelNuovoSC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelNuovoSC.ResumeLayout(False)
        Me.uiPanelNuovoSCContainer.ResumeLayout(False)
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gPeriodo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gPeriodo.ResumeLayout(False)
        Me.gPeriodo.PerformLayout()
        CType(Me.gArticoliStagione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gArticoliStagione.ResumeLayout(False)
        Me.gArticoliStagione.PerformLayout()
        CType(Me.UiGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanelNuovoSC As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanelNuovoSCContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents grdNegozi As Janus.Windows.GridEX.GridEX
    Friend WithEvents gPeriodo As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents dtaPeriodoA As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents edSogliaReportVenduto As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents dtaPeriodoDa As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents gArticoliStagione As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents chkContinuativi As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents cmbStagione As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbAnno As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtaAData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents btnFiltri As Janus.Windows.EditControls.UIButton
    Friend WithEvents chkIncludiFiltri As Janus.Windows.EditControls.UICheckBox
End Class
