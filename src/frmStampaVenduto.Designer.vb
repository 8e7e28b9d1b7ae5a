<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStampaVenduto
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim grdNegozi_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStampaVenduto))
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanelNuovoSC = New Janus.Windows.UI.Dock.UIPanel
        Me.uiPanelNuovoSCContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.cmbStagione = New Janus.Windows.EditControls.UIComboBox
        Me.cmbAnno = New Janus.Windows.EditControls.UIComboBox
        Me.chkContinuativi = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkDettaglio = New System.Windows.Forms.CheckBox
        Me.GRPPeriodo = New Janus.Windows.EditControls.UIGroupBox
        Me.edSogliaReportVenduto = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.dtaAData = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label23 = New System.Windows.Forms.Label
        Me.dtaDaData = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.grdNegozi = New Janus.Windows.GridEX.GridEX
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton
        Me.btnOK = New Janus.Windows.EditControls.UIButton
        Me.chkPeriodo = New System.Windows.Forms.CheckBox
        Me.chkNonContinuativi = New System.Windows.Forms.CheckBox
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanelNuovoSC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelNuovoSC.SuspendLayout()
        Me.uiPanelNuovoSCContainer.SuspendLayout()
        CType(Me.GRPPeriodo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GRPPeriodo.SuspendLayout()
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.uiPanelNuovoSC.Id = New System.Guid("8a2f968f-8b25-4afa-8eb4-6bcf773e912d")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelNuovoSC)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("8a2f968f-8b25-4afa-8eb4-6bcf773e912d"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(626, 426), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("8a2f968f-8b25-4afa-8eb4-6bcf773e912d"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPanelNuovoSC
        '
        Me.uiPanelNuovoSC.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelNuovoSC.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.uiPanelNuovoSC.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelNuovoSC.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelNuovoSC.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.Flat
        Me.uiPanelNuovoSC.InnerContainer = Me.uiPanelNuovoSCContainer
        Me.uiPanelNuovoSC.Location = New System.Drawing.Point(3, 3)
        Me.uiPanelNuovoSC.Name = "uiPanelNuovoSC"
        Me.uiPanelNuovoSC.Size = New System.Drawing.Size(626, 426)
        Me.uiPanelNuovoSC.TabIndex = 4
        Me.uiPanelNuovoSC.Text = "Scelta Negozio"
        '
        'uiPanelNuovoSCContainer
        '
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.chkNonContinuativi)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.cmbStagione)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.cmbAnno)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.chkContinuativi)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.Label5)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.Label3)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.chkDettaglio)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.GRPPeriodo)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.grdNegozi)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.btnAnnulla)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.btnOK)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.chkPeriodo)
        Me.uiPanelNuovoSCContainer.Location = New System.Drawing.Point(1, 1)
        Me.uiPanelNuovoSCContainer.Name = "uiPanelNuovoSCContainer"
        Me.uiPanelNuovoSCContainer.Size = New System.Drawing.Size(624, 424)
        Me.uiPanelNuovoSCContainer.TabIndex = 0
        '
        'cmbStagione
        '
        Me.cmbStagione.Location = New System.Drawing.Point(98, 118)
        Me.cmbStagione.Name = "cmbStagione"
        Me.cmbStagione.Size = New System.Drawing.Size(125, 21)
        Me.cmbStagione.TabIndex = 35
        '
        'cmbAnno
        '
        Me.cmbAnno.Location = New System.Drawing.Point(98, 89)
        Me.cmbAnno.Name = "cmbAnno"
        Me.cmbAnno.Size = New System.Drawing.Size(125, 21)
        Me.cmbAnno.TabIndex = 34
        '
        'chkContinuativi
        '
        Me.chkContinuativi.AutoSize = True
        Me.chkContinuativi.BackColor = System.Drawing.Color.Transparent
        Me.chkContinuativi.Checked = True
        Me.chkContinuativi.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkContinuativi.Location = New System.Drawing.Point(34, 63)
        Me.chkContinuativi.Name = "chkContinuativi"
        Me.chkContinuativi.Size = New System.Drawing.Size(83, 17)
        Me.chkContinuativi.TabIndex = 33
        Me.chkContinuativi.Text = "Continuativi"
        Me.chkContinuativi.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(31, 121)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "Stagione"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(31, 94)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 13)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "Anno"
        '
        'chkDettaglio
        '
        Me.chkDettaglio.AutoSize = True
        Me.chkDettaglio.BackColor = System.Drawing.Color.Transparent
        Me.chkDettaglio.Location = New System.Drawing.Point(34, 37)
        Me.chkDettaglio.Name = "chkDettaglio"
        Me.chkDettaglio.Size = New System.Drawing.Size(107, 17)
        Me.chkDettaglio.TabIndex = 28
        Me.chkDettaglio.Text = "Dettaglio CL / TG"
        Me.chkDettaglio.UseVisualStyleBackColor = False
        '
        'GRPPeriodo
        '
        Me.GRPPeriodo.BackColor = System.Drawing.Color.Transparent
        Me.GRPPeriodo.Controls.Add(Me.edSogliaReportVenduto)
        Me.GRPPeriodo.Controls.Add(Me.Label4)
        Me.GRPPeriodo.Controls.Add(Me.dtaAData)
        Me.GRPPeriodo.Controls.Add(Me.Label23)
        Me.GRPPeriodo.Controls.Add(Me.dtaDaData)
        Me.GRPPeriodo.Controls.Add(Me.Label2)
        Me.GRPPeriodo.Controls.Add(Me.Label1)
        Me.GRPPeriodo.Location = New System.Drawing.Point(246, 8)
        Me.GRPPeriodo.Name = "GRPPeriodo"
        Me.GRPPeriodo.Size = New System.Drawing.Size(370, 131)
        Me.GRPPeriodo.TabIndex = 27
        Me.GRPPeriodo.Text = "Opzioni del report sul periodo"
        Me.GRPPeriodo.Visible = False
        '
        'edSogliaReportVenduto
        '
        Me.edSogliaReportVenduto.DecimalDigits = 2
        Me.edSogliaReportVenduto.Location = New System.Drawing.Point(9, 82)
        Me.edSogliaReportVenduto.MaxLength = 6
        Me.edSogliaReportVenduto.Name = "edSogliaReportVenduto"
        Me.edSogliaReportVenduto.Size = New System.Drawing.Size(77, 21)
        Me.edSogliaReportVenduto.TabIndex = 29
        Me.edSogliaReportVenduto.Text = "0,00"
        Me.edSogliaReportVenduto.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(92, 86)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 13)
        Me.Label4.TabIndex = 65
        Me.Label4.Text = "%"
        '
        'dtaAData
        '
        Me.dtaAData.Checked = False
        Me.dtaAData.DropDownCalendar.Name = ""
        Me.dtaAData.Location = New System.Drawing.Point(245, 86)
        Me.dtaAData.Name = "dtaAData"
        Me.dtaAData.Size = New System.Drawing.Size(119, 21)
        Me.dtaAData.TabIndex = 13
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(6, 37)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(173, 29)
        Me.Label23.TabIndex = 63
        Me.Label23.Text = "Soglia oltre la quale evidenziare le righe di vendita"
        '
        'dtaDaData
        '
        Me.dtaDaData.Checked = False
        Me.dtaDaData.DropDownCalendar.Name = ""
        Me.dtaDaData.Location = New System.Drawing.Point(245, 37)
        Me.dtaDaData.Name = "dtaDaData"
        Me.dtaDaData.Size = New System.Drawing.Size(119, 21)
        Me.dtaDaData.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(184, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Alla data"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(184, 41)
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
            "cina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo" & _
            "></LocalizableData>"
        Me.grdNegozi.ColumnAutoResize = True
        grdNegozi_DesignTimeLayout.LayoutString = resources.GetString("grdNegozi_DesignTimeLayout.LayoutString")
        Me.grdNegozi.DesignTimeLayout = grdNegozi_DesignTimeLayout
        Me.grdNegozi.DynamicFiltering = True
        Me.grdNegozi.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdNegozi.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdNegozi.Location = New System.Drawing.Point(8, 154)
        Me.grdNegozi.Name = "grdNegozi"
        Me.grdNegozi.Size = New System.Drawing.Size(608, 233)
        Me.grdNegozi.TabIndex = 25
        Me.grdNegozi.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(517, 393)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 23)
        Me.btnAnnulla.TabIndex = 5
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.OfficeXP
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(412, 393)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.OfficeXP
        '
        'chkPeriodo
        '
        Me.chkPeriodo.AutoSize = True
        Me.chkPeriodo.BackColor = System.Drawing.Color.Transparent
        Me.chkPeriodo.Location = New System.Drawing.Point(34, 11)
        Me.chkPeriodo.Name = "chkPeriodo"
        Me.chkPeriodo.Size = New System.Drawing.Size(79, 17)
        Me.chkPeriodo.TabIndex = 27
        Me.chkPeriodo.Text = "Sul periodo"
        Me.chkPeriodo.UseVisualStyleBackColor = False
        '
        'chkNonContinuativi
        '
        Me.chkNonContinuativi.AutoSize = True
        Me.chkNonContinuativi.BackColor = System.Drawing.Color.Transparent
        Me.chkNonContinuativi.Checked = True
        Me.chkNonContinuativi.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNonContinuativi.Location = New System.Drawing.Point(120, 63)
        Me.chkNonContinuativi.Name = "chkNonContinuativi"
        Me.chkNonContinuativi.Size = New System.Drawing.Size(103, 17)
        Me.chkNonContinuativi.TabIndex = 36
        Me.chkNonContinuativi.Text = "Non continuativi"
        Me.chkNonContinuativi.UseVisualStyleBackColor = False
        '
        'frmStampaVenduto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 432)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiPanelNuovoSC)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStampaVenduto"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Stampa statistica Venduto"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanelNuovoSC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelNuovoSC.ResumeLayout(False)
        Me.uiPanelNuovoSCContainer.ResumeLayout(False)
        Me.uiPanelNuovoSCContainer.PerformLayout()
        CType(Me.GRPPeriodo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GRPPeriodo.ResumeLayout(False)
        Me.GRPPeriodo.PerformLayout()
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanelNuovoSC As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanelNuovoSCContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents grdNegozi As Janus.Windows.GridEX.GridEX
    Friend WithEvents dtaAData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents dtaDaData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GRPPeriodo As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents chkPeriodo As System.Windows.Forms.CheckBox
    Friend WithEvents edSogliaReportVenduto As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents chkDettaglio As System.Windows.Forms.CheckBox
    Friend WithEvents chkContinuativi As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbStagione As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbAnno As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents chkNonContinuativi As System.Windows.Forms.CheckBox
End Class
