<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgMultiSelezione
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
        Me.components = New System.ComponentModel.Container
        Dim Scheme0 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgMultiSelezione))
        Dim grdElementi_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.VisualStyleManager1 = New Janus.Windows.Common.VisualStyleManager(Me.components)
        Me.uiPanel0 = New Janus.Windows.UI.Dock.UIPanelGroup
        Me.pnlDati = New Janus.Windows.UI.Dock.UIPanel
        Me.pnlDatiContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.grdElementi = New Janus.Windows.GridEX.GridEX
        Me.pnlButton = New Janus.Windows.UI.Dock.UIPanel
        Me.pnlButtonContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton
        Me.btnOK = New Janus.Windows.EditControls.UIButton
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel0.SuspendLayout()
        CType(Me.pnlDati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDati.SuspendLayout()
        Me.pnlDatiContainer.SuspendLayout()
        CType(Me.grdElementi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlButton.SuspendLayout()
        Me.pnlButtonContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.AllowPanelDrag = False
        Me.UiPanelManager1.AllowPanelDrop = False
        Me.UiPanelManager1.AllowPanelResize = False
        Me.UiPanelManager1.ContainerControl = Me
        Me.UiPanelManager1.VisualStyleManager = Me.VisualStyleManager1
        Me.uiPanel0.Id = New System.Guid("f534e28b-f7a7-4668-bbf3-75de0732561c")
        Me.uiPanel0.StaticGroup = True
        Me.pnlDati.Id = New System.Guid("e42a3ddc-b6e5-484a-8900-07d94bd31e05")
        Me.uiPanel0.Panels.Add(Me.pnlDati)
        Me.pnlButton.Id = New System.Guid("36dc7b78-efbf-4f33-84a6-43eb09d124ee")
        Me.uiPanel0.Panels.Add(Me.pnlButton)
        Me.UiPanelManager1.Panels.Add(Me.uiPanel0)
        '
        'Design Time Panel Info:
        '
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("f534e28b-f7a7-4668-bbf3-75de0732561c"), Janus.Windows.UI.Dock.PanelGroupStyle.HorizontalTiles, Janus.Windows.UI.Dock.PanelDockStyle.Top, True, New System.Drawing.Size(836, 410), True)

        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("e42a3ddc-b6e5-484a-8900-07d94bd31e05"), New System.Guid("f534e28b-f7a7-4668-bbf3-75de0732561c"), 336, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("36dc7b78-efbf-4f33-84a6-43eb09d124ee"), New System.Guid("f534e28b-f7a7-4668-bbf3-75de0732561c"), 48, True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("f534e28b-f7a7-4668-bbf3-75de0732561c"), Janus.Windows.UI.Dock.PanelGroupStyle.HorizontalTiles, True, New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("e42a3ddc-b6e5-484a-8900-07d94bd31e05"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("36dc7b78-efbf-4f33-84a6-43eb09d124ee"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        Scheme0.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        Scheme0.Name = "Scheme0"
        Scheme0.Office2007CustomColor = System.Drawing.Color.Empty
        Me.VisualStyleManager1.ColorSchemes.Add(Scheme0)
        '
        'uiPanel0
        '
        Me.uiPanel0.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanel0.Location = New System.Drawing.Point(3, 3)
        Me.uiPanel0.Name = "uiPanel0"
        Me.uiPanel0.Size = New System.Drawing.Size(836, 410)
        Me.uiPanel0.TabIndex = 4
        Me.uiPanel0.Text = "Panel 0"
        '
        'pnlDati
        '
        Me.pnlDati.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[True]
        Me.pnlDati.InnerContainer = Me.pnlDatiContainer
        Me.pnlDati.Location = New System.Drawing.Point(0, 0)
        Me.pnlDati.Name = "pnlDati"
        Me.pnlDati.Size = New System.Drawing.Size(836, 355)
        Me.pnlDati.TabIndex = 4
        Me.pnlDati.Text = "Elementi da scegliere"
        '
        'pnlDatiContainer
        '
        Me.pnlDatiContainer.Controls.Add(Me.grdElementi)
        Me.pnlDatiContainer.Location = New System.Drawing.Point(1, 23)
        Me.pnlDatiContainer.Name = "pnlDatiContainer"
        Me.pnlDatiContainer.Size = New System.Drawing.Size(834, 331)
        Me.pnlDatiContainer.TabIndex = 0
        '
        'grdElementi
        '
        Me.grdElementi.BuiltInTextsData = resources.GetString("grdElementi.BuiltInTextsData")
        Me.grdElementi.ColumnAutoResize = True
        grdElementi_DesignTimeLayout.LayoutString = resources.GetString("grdElementi_DesignTimeLayout.LayoutString")
        Me.grdElementi.DesignTimeLayout = grdElementi_DesignTimeLayout
        Me.grdElementi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdElementi.DynamicFiltering = True
        Me.grdElementi.EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.MoveToNextColumn
        Me.grdElementi.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.grdElementi.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.ConditionOperatorDropDown
        Me.grdElementi.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.grdElementi.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.grdElementi.GroupByBoxVisible = False
        Me.grdElementi.Location = New System.Drawing.Point(0, 0)
        Me.grdElementi.Name = "grdElementi"
        Me.grdElementi.RowFormatStyle.BackColor = System.Drawing.Color.Transparent
        Me.grdElementi.RowFormatStyle.BackColorGradient = System.Drawing.Color.White
        Me.grdElementi.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.Stretch
        Me.grdElementi.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.grdElementi.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
        Me.grdElementi.Size = New System.Drawing.Size(834, 331)
        Me.grdElementi.TabIndex = 1
        Me.grdElementi.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        Me.grdElementi.VisualStyleManager = Me.VisualStyleManager1
        '
        'pnlButton
        '
        Me.pnlButton.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.pnlButton.InnerContainer = Me.pnlButtonContainer
        Me.pnlButton.Location = New System.Drawing.Point(0, 359)
        Me.pnlButton.Name = "pnlButton"
        Me.pnlButton.Size = New System.Drawing.Size(836, 51)
        Me.pnlButton.TabIndex = 4
        Me.pnlButton.Text = "Panel 1"
        '
        'pnlButtonContainer
        '
        Me.pnlButtonContainer.Controls.Add(Me.btnAnnulla)
        Me.pnlButtonContainer.Controls.Add(Me.btnOK)
        Me.pnlButtonContainer.Location = New System.Drawing.Point(1, 1)
        Me.pnlButtonContainer.Name = "pnlButtonContainer"
        Me.pnlButtonContainer.Size = New System.Drawing.Size(834, 49)
        Me.pnlButtonContainer.TabIndex = 0
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(727, 14)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 23)
        Me.btnAnnulla.TabIndex = 5
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(622, 14)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'dlgMultiSelezione
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(842, 416)
        Me.Controls.Add(Me.uiPanel0)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgMultiSelezione"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "dlgMultiSelezione"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel0.ResumeLayout(False)
        CType(Me.pnlDati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDati.ResumeLayout(False)
        Me.pnlDatiContainer.ResumeLayout(False)
        CType(Me.grdElementi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlButton.ResumeLayout(False)
        Me.pnlButtonContainer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanel0 As Janus.Windows.UI.Dock.UIPanelGroup
    Friend WithEvents pnlDati As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents pnlDatiContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents pnlButton As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents pnlButtonContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents grdElementi As Janus.Windows.GridEX.GridEX
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents VisualStyleManager1 As Janus.Windows.Common.VisualStyleManager
End Class
