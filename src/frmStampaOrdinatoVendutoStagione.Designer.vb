<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStampaOrdinatoVendutoStagione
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
        Dim grdNegozi_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager
        Dim UIComboBoxItem9 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem10 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem11 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem12 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem13 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        Dim UIComboBoxItem14 As Janus.Windows.EditControls.UIComboBoxItem = New Janus.Windows.EditControls.UIComboBoxItem()
        grdNegozi_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout()
        resources = New System.ComponentModel.ComponentResourceManager(GetType(frmStampaOrdinatoVendutoStagione))
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanelNuovoSC = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanelNuovoSCContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.UiGroupBox2 = New Janus.Windows.EditControls.UIGroupBox()
        Me.btnFiltri = New Janus.Windows.EditControls.UIButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbDettaglioFinoA = New Janus.Windows.EditControls.UIComboBox()
        Me.chkDettaglio = New Janus.Windows.EditControls.UICheckBox()
        Me.chkIncludiFiltri = New Janus.Windows.EditControls.UICheckBox()
        Me.grdNegozi = New Janus.Windows.GridEX.GridEX()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        Me.UiGroupBox1 = New Janus.Windows.EditControls.UIGroupBox()
        Me.dtaDaData = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkContinuativi = New Janus.Windows.EditControls.UICheckBox()
        Me.cmbStagione = New Janus.Windows.EditControls.UIComboBox()
        Me.cmbAnno = New Janus.Windows.EditControls.UIComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtaAData = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanelNuovoSC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelNuovoSC.SuspendLayout()
        Me.uiPanelNuovoSCContainer.SuspendLayout()
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UiGroupBox2.SuspendLayout()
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
        Me.uiPanelNuovoSC.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.[True]
        Me.uiPanelNuovoSC.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.uiPanelNuovoSC.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[True]
        Me.uiPanelNuovoSC.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[True]
        Me.uiPanelNuovoSC.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.WithoutBorders
        Me.uiPanelNuovoSC.InnerContainer = Me.uiPanelNuovoSCContainer
        Me.uiPanelNuovoSC.Location = New System.Drawing.Point(3, 3)
        Me.uiPanelNuovoSC.Name = "uiPanelNuovoSC"
        Me.uiPanelNuovoSC.Size = New System.Drawing.Size(626, 440)
        Me.uiPanelNuovoSC.TabIndex = 4
        Me.uiPanelNuovoSC.Text = "Scelta Negozio"
        '
        'uiPanelNuovoSCContainer
        '
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.UiGroupBox2)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.grdNegozi)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.btnAnnulla)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.btnOK)
        Me.uiPanelNuovoSCContainer.Controls.Add(Me.UiGroupBox1)
        Me.uiPanelNuovoSCContainer.Location = New System.Drawing.Point(1, 1)
        Me.uiPanelNuovoSCContainer.Name = "uiPanelNuovoSCContainer"
        Me.uiPanelNuovoSCContainer.Size = New System.Drawing.Size(624, 438)
        Me.uiPanelNuovoSCContainer.TabIndex = 0
        '
        'UiGroupBox2
        '
        Me.UiGroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox2.Controls.Add(Me.btnFiltri)
        Me.UiGroupBox2.Controls.Add(Me.Label1)
        Me.UiGroupBox2.Controls.Add(Me.cmbDettaglioFinoA)
        Me.UiGroupBox2.Controls.Add(Me.chkDettaglio)
        Me.UiGroupBox2.Controls.Add(Me.chkIncludiFiltri)
        Me.UiGroupBox2.Location = New System.Drawing.Point(9, 104)
        Me.UiGroupBox2.Name = "UiGroupBox2"
        Me.UiGroupBox2.Size = New System.Drawing.Size(608, 80)
        Me.UiGroupBox2.TabIndex = 38
        Me.UiGroupBox2.Text = "Mostra dati"
        '
        'btnFiltri
        '
        Me.btnFiltri.Image = My.Resources.Resources.search
        Me.btnFiltri.ImageHorizontalAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Far
        Me.btnFiltri.ImageSize = New System.Drawing.Size(20, 20)
        Me.btnFiltri.Location = New System.Drawing.Point(518, 46)
        Me.btnFiltri.Name = "btnFiltri"
        Me.btnFiltri.Size = New System.Drawing.Size(75, 24)
        Me.btnFiltri.TabIndex = 89
        Me.btnFiltri.Text = "Apri filtri"
        Me.btnFiltri.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(16, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 13)
        Me.Label1.TabIndex = 81
        Me.Label1.Text = "Con dettaglio fino a "
        '
        'cmbDettaglioFinoA
        '
        UIComboBoxItem9.FormatStyle.Alpha = 0
        UIComboBoxItem9.IsSeparator = False
        UIComboBoxItem9.Text = "Negozio"
        UIComboBoxItem9.Value = "Negozio"
        UIComboBoxItem10.FormatStyle.Alpha = 0
        UIComboBoxItem10.IsSeparator = False
        UIComboBoxItem10.Text = "Marchio"
        UIComboBoxItem10.Value = "Marchio"
        UIComboBoxItem11.FormatStyle.Alpha = 0
        UIComboBoxItem11.IsSeparator = False
        UIComboBoxItem11.Text = "Reparto"
        UIComboBoxItem11.Value = "Reparto"
        UIComboBoxItem12.FormatStyle.Alpha = 0
        UIComboBoxItem12.IsSeparator = False
        UIComboBoxItem12.Text = "Gruppo"
        UIComboBoxItem12.Value = "Gruppo"
        UIComboBoxItem13.FormatStyle.Alpha = 0
        UIComboBoxItem13.IsSeparator = False
        UIComboBoxItem13.Text = "Famiglia"
        UIComboBoxItem13.Value = "Famiglia"
        UIComboBoxItem14.FormatStyle.Alpha = 0
        UIComboBoxItem14.IsSeparator = False
        UIComboBoxItem14.Text = "Articolo"
        UIComboBoxItem14.Value = "Articolo"
        Me.cmbDettaglioFinoA.Items.AddRange(New Janus.Windows.EditControls.UIComboBoxItem() {UIComboBoxItem9, UIComboBoxItem10, UIComboBoxItem11, UIComboBoxItem12, UIComboBoxItem13, UIComboBoxItem14})
        Me.cmbDettaglioFinoA.Location = New System.Drawing.Point(126, 22)
        Me.cmbDettaglioFinoA.Name = "cmbDettaglioFinoA"
        Me.cmbDettaglioFinoA.Size = New System.Drawing.Size(125, 21)
        Me.cmbDettaglioFinoA.TabIndex = 82
        '
        'chkDettaglio
        '
        Me.chkDettaglio.Location = New System.Drawing.Point(126, 50)
        Me.chkDettaglio.Name = "chkDettaglio"
        Me.chkDettaglio.Size = New System.Drawing.Size(180, 20)
        Me.chkDettaglio.TabIndex = 80
        Me.chkDettaglio.Text = "con dettaglio taglia colore"
        '
        'chkIncludiFiltri
        '
        Me.chkIncludiFiltri.Location = New System.Drawing.Point(388, 50)
        Me.chkIncludiFiltri.Name = "chkIncludiFiltri"
        Me.chkIncludiFiltri.Size = New System.Drawing.Size(110, 20)
        Me.chkIncludiFiltri.TabIndex = 44
        Me.chkIncludiFiltri.Text = "Usa i filtri di stampa"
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
        Me.grdNegozi.Location = New System.Drawing.Point(8, 201)
        Me.grdNegozi.Name = "grdNegozi"
        Me.grdNegozi.Size = New System.Drawing.Size(608, 170)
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
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 23)
        Me.btnAnnulla.TabIndex = 5
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(408, 397)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'UiGroupBox1
        '
        Me.UiGroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.UiGroupBox1.Controls.Add(Me.dtaDaData)
        Me.UiGroupBox1.Controls.Add(Me.Label4)
        Me.UiGroupBox1.Controls.Add(Me.chkContinuativi)
        Me.UiGroupBox1.Controls.Add(Me.cmbStagione)
        Me.UiGroupBox1.Controls.Add(Me.cmbAnno)
        Me.UiGroupBox1.Controls.Add(Me.Label5)
        Me.UiGroupBox1.Controls.Add(Me.Label3)
        Me.UiGroupBox1.Controls.Add(Me.dtaAData)
        Me.UiGroupBox1.Controls.Add(Me.Label2)
        Me.UiGroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.UiGroupBox1.Name = "UiGroupBox1"
        Me.UiGroupBox1.Size = New System.Drawing.Size(608, 90)
        Me.UiGroupBox1.TabIndex = 37
        Me.UiGroupBox1.Text = "Visualizza articoli"
        '
        'dtaDaData
        '
        Me.dtaDaData.DropDownCalendar.Name = ""
        Me.dtaDaData.Location = New System.Drawing.Point(325, 25)
        Me.dtaDaData.Name = "dtaDaData"
        Me.dtaDaData.Size = New System.Drawing.Size(125, 21)
        Me.dtaDaData.TabIndex = 84
        Me.dtaDaData.TodayButtonText = "Oggi"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(242, 29)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 83
        Me.Label4.Text = "Dalla data"
        '
        'chkContinuativi
        '
        Me.chkContinuativi.Checked = True
        Me.chkContinuativi.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkContinuativi.Location = New System.Drawing.Point(484, 25)
        Me.chkContinuativi.Name = "chkContinuativi"
        Me.chkContinuativi.Size = New System.Drawing.Size(110, 20)
        Me.chkContinuativi.TabIndex = 78
        Me.chkContinuativi.Text = "Solo Continuativi"
        '
        'cmbStagione
        '
        Me.cmbStagione.Location = New System.Drawing.Point(98, 55)
        Me.cmbStagione.Name = "cmbStagione"
        Me.cmbStagione.Size = New System.Drawing.Size(125, 21)
        Me.cmbStagione.TabIndex = 42
        '
        'cmbAnno
        '
        Me.cmbAnno.Location = New System.Drawing.Point(98, 25)
        Me.cmbAnno.Name = "cmbAnno"
        Me.cmbAnno.Size = New System.Drawing.Size(125, 21)
        Me.cmbAnno.TabIndex = 41
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(15, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 39
        Me.Label5.Text = "Stagione"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(15, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 13)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "Anno"
        '
        'dtaAData
        '
        Me.dtaAData.DropDownCalendar.Name = ""
        Me.dtaAData.Location = New System.Drawing.Point(325, 55)
        Me.dtaAData.Name = "dtaAData"
        Me.dtaAData.Size = New System.Drawing.Size(125, 21)
        Me.dtaAData.TabIndex = 17
        Me.dtaAData.TodayButtonText = "Oggi"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(242, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Fino alla data"
        '
        'frmStampaOrdinatoVendutoStagione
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
        Me.Name = "frmStampaOrdinatoVendutoStagione"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Stampa Statistica Ordinato/Venduto in Stagione"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanelNuovoSC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelNuovoSC.ResumeLayout(False)
        Me.uiPanelNuovoSCContainer.ResumeLayout(False)
        CType(Me.UiGroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UiGroupBox2.ResumeLayout(False)
        Me.UiGroupBox2.PerformLayout()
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
    Friend WithEvents cmbStagione As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbAnno As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtaAData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkIncludiFiltri As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkContinuativi As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkDettaglio As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents cmbDettaglioFinoA As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtaDaData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents UiGroupBox2 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents btnFiltri As Janus.Windows.EditControls.UIButton
End Class
