<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStampaFiguriniArticoli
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStampaFiguriniArticoli))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkSoloFigurini = New Janus.Windows.EditControls.UICheckBox()
        Me.chkIncludiFiltri = New Janus.Windows.EditControls.UICheckBox()
        Me.btnFiltri = New Janus.Windows.EditControls.UIButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.grdRaggruppamento = New Janus.Windows.GridEX.GridEX()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiMainPanel = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiMainPanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdRaggruppamento, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.GroupBox1.Controls.Add(Me.chkSoloFigurini)
        Me.GroupBox1.Controls.Add(Me.chkIncludiFiltri)
        Me.GroupBox1.Controls.Add(Me.btnFiltri)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.grdRaggruppamento)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(619, 383)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Seleziona gli articoli da stampare"
        '
        'chkSoloFigurini
        '
        Me.chkSoloFigurini.BackColor = System.Drawing.Color.Transparent
        Me.chkSoloFigurini.Location = New System.Drawing.Point(103, 213)
        Me.chkSoloFigurini.Name = "chkSoloFigurini"
        Me.chkSoloFigurini.Size = New System.Drawing.Size(197, 20)
        Me.chkSoloFigurini.TabIndex = 108
        Me.chkSoloFigurini.Text = "Solo articoli con figurini"
        '
        'chkIncludiFiltri
        '
        Me.chkIncludiFiltri.BackColor = System.Drawing.Color.Transparent
        Me.chkIncludiFiltri.Location = New System.Drawing.Point(101, 261)
        Me.chkIncludiFiltri.Name = "chkIncludiFiltri"
        Me.chkIncludiFiltri.Size = New System.Drawing.Size(110, 20)
        Me.chkIncludiFiltri.TabIndex = 106
        Me.chkIncludiFiltri.Text = "Usa i filtri di stampa"
        '
        'btnFiltri
        '
        Me.btnFiltri.Image = My.Resources.Resources.search_24
        Me.btnFiltri.ImageHorizontalAlignment = Janus.Windows.EditControls.ImageHorizontalAlignment.Near
        Me.btnFiltri.ImageSize = New System.Drawing.Size(20, 20)
        Me.btnFiltri.Location = New System.Drawing.Point(217, 259)
        Me.btnFiltri.Name = "btnFiltri"
        Me.btnFiltri.Size = New System.Drawing.Size(101, 24)
        Me.btnFiltri.TabIndex = 107
        Me.btnFiltri.Text = "Apri filtri"
        Me.btnFiltri.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(6, 50)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 13)
        Me.Label8.TabIndex = 105
        Me.Label8.Text = "Raggruppa per"
        '
        'grdRaggruppamento
        '
        Me.grdRaggruppamento.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Tr" & _
            "ascina qui la testata di una colonna per raggruppare per la colonna</GroupByBoxIn" & _
            "fo></LocalizableData>"
        Me.grdRaggruppamento.ColumnAutoResize = True
        GridEXLayout1.LayoutString = resources.GetString("grdRaggruppamento_DesignTimeLayout.LayoutString")
        Me.grdRaggruppamento.DesignTimeLayout = GridEXLayout1
        Me.grdRaggruppamento.DynamicFiltering = True
        Me.grdRaggruppamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdRaggruppamento.GroupByBoxVisible = False
        Me.grdRaggruppamento.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdRaggruppamento.Location = New System.Drawing.Point(103, 43)
        Me.grdRaggruppamento.Name = "grdRaggruppamento"
        Me.grdRaggruppamento.ScrollBars = Janus.Windows.GridEX.ScrollBars.Vertical
        Me.grdRaggruppamento.Size = New System.Drawing.Size(226, 124)
        Me.grdRaggruppamento.TabIndex = 1
        Me.grdRaggruppamento.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(525, 419)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 23)
        Me.btnAnnulla.TabIndex = 29
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(420, 419)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 23)
        Me.btnOK.TabIndex = 28
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.uiMainPanel.Id = New System.Guid("f38dd1ab-340f-49ce-83ac-330bc2eeacb0")
        Me.UiPanelManager1.Panels.Add(Me.uiMainPanel)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("f38dd1ab-340f-49ce-83ac-330bc2eeacb0"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(639, 462), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("f38dd1ab-340f-49ce-83ac-330bc2eeacb0"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiMainPanel
        '
        Me.uiMainPanel.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiMainPanel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiMainPanel.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiMainPanel.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseInnerAreaPadding
        Me.uiMainPanel.InnerContainer = Me.uiMainPanelContainer
        Me.uiMainPanel.Location = New System.Drawing.Point(3, 3)
        Me.uiMainPanel.Name = "uiMainPanel"
        Me.uiMainPanel.Size = New System.Drawing.Size(639, 462)
        Me.uiMainPanel.TabIndex = 4
        Me.uiMainPanel.Text = "Main"
        '
        'uiMainPanelContainer
        '
        Me.uiMainPanelContainer.Controls.Add(Me.btnAnnulla)
        Me.uiMainPanelContainer.Controls.Add(Me.btnOK)
        Me.uiMainPanelContainer.Controls.Add(Me.GroupBox1)
        Me.uiMainPanelContainer.Location = New System.Drawing.Point(1, 1)
        Me.uiMainPanelContainer.Name = "uiMainPanelContainer"
        Me.uiMainPanelContainer.Size = New System.Drawing.Size(637, 460)
        Me.uiMainPanelContainer.TabIndex = 0
        '
        'frmStampaFiguriniArticoli
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(645, 468)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiMainPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmStampaFiguriniArticoli"
        Me.Text = "Stampa Figurini Articoli"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.grdRaggruppamento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiMainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiMainPanel.ResumeLayout(False)
        Me.uiMainPanelContainer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiMainPanel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiMainPanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents grdRaggruppamento As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkIncludiFiltri As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents btnFiltri As Janus.Windows.EditControls.UIButton
    Friend WithEvents chkSoloFigurini As Janus.Windows.EditControls.UICheckBox
End Class
