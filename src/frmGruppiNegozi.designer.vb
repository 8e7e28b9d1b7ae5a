<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGruppiNegozi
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
        Me.components = New System.ComponentModel.Container
        Dim grdGruppo_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim grdMarchi_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGruppiNegozi))
        Dim grdNegozi_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uipTop = New Janus.Windows.UI.Dock.UIPanel
        Me.uipTopContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.grdGruppo = New Janus.Windows.GridEX.GridEX
        Me.uipBottom = New Janus.Windows.UI.Dock.UIPanel
        Me.uipBottomContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.btnEsporta = New Janus.Windows.EditControls.UIButton
        Me.btnCancella = New Janus.Windows.EditControls.UIButton
        Me.btnOK = New Janus.Windows.EditControls.UIButton
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton
        Me.uipMain = New Janus.Windows.UI.Dock.UIPanel
        Me.uipMainContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.grdMarchi = New Janus.Windows.GridEX.GridEX
        Me.grdNegozi = New Janus.Windows.GridEX.GridEX
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uipTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uipTop.SuspendLayout()
        Me.uipTopContainer.SuspendLayout()
        CType(Me.grdGruppo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uipBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uipBottom.SuspendLayout()
        Me.uipBottomContainer.SuspendLayout()
        CType(Me.uipMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uipMain.SuspendLayout()
        Me.uipMainContainer.SuspendLayout()
        CType(Me.grdMarchi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.AllowPanelDrag = False
        Me.UiPanelManager1.AllowPanelDrop = False
        Me.UiPanelManager1.AllowPanelResize = False
        Me.UiPanelManager1.ContainerControl = Me
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.uipTop.Id = New System.Guid("4e9ac47e-4d6d-4785-b4a8-3a644ffa793b")
        Me.UiPanelManager1.Panels.Add(Me.uipTop)
        Me.uipBottom.Id = New System.Guid("b15ad5b4-5a99-4753-a743-bdeb7a964787")
        Me.UiPanelManager1.Panels.Add(Me.uipBottom)
        Me.uipMain.Id = New System.Guid("808b137a-6fc0-4876-afe9-8ad64c55c2b8")
        Me.UiPanelManager1.Panels.Add(Me.uipMain)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("4e9ac47e-4d6d-4785-b4a8-3a644ffa793b"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(679, 183), True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("b15ad5b4-5a99-4753-a743-bdeb7a964787"), Janus.Windows.UI.Dock.PanelDockStyle.Bottom, New System.Drawing.Size(679, 63), True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("808b137a-6fc0-4876-afe9-8ad64c55c2b8"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(679, 276), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("b15ad5b4-5a99-4753-a743-bdeb7a964787"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("808b137a-6fc0-4876-afe9-8ad64c55c2b8"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("4e9ac47e-4d6d-4785-b4a8-3a644ffa793b"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uipTop
        '
        Me.uipTop.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uipTop.InnerContainer = Me.uipTopContainer
        Me.uipTop.Location = New System.Drawing.Point(3, 3)
        Me.uipTop.Name = "uipTop"
        Me.uipTop.Size = New System.Drawing.Size(679, 183)
        Me.uipTop.TabIndex = 4
        Me.uipTop.Text = "Panel 0"
        '
        'uipTopContainer
        '
        Me.uipTopContainer.Controls.Add(Me.grdGruppo)
        Me.uipTopContainer.Location = New System.Drawing.Point(1, 1)
        Me.uipTopContainer.Name = "uipTopContainer"
        Me.uipTopContainer.Size = New System.Drawing.Size(677, 177)
        Me.uipTopContainer.TabIndex = 0
        '
        'grdGruppo
        '
        Me.grdGruppo.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.grdGruppo.ColumnAutoResize = True
        grdGruppo_DesignTimeLayout.LayoutString = resources.GetString("grdGruppo_DesignTimeLayout.LayoutString")
        Me.grdGruppo.DesignTimeLayout = grdGruppo_DesignTimeLayout
        Me.grdGruppo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdGruppo.GroupByBoxVisible = False
        Me.grdGruppo.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdGruppo.Location = New System.Drawing.Point(24, 16)
        Me.grdGruppo.Name = "grdGruppo"
        Me.grdGruppo.Size = New System.Drawing.Size(629, 145)
        Me.grdGruppo.TabIndex = 28
        Me.grdGruppo.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'uipBottom
        '
        Me.uipBottom.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uipBottom.InnerContainer = Me.uipBottomContainer
        Me.uipBottom.Location = New System.Drawing.Point(3, 462)
        Me.uipBottom.Name = "uipBottom"
        Me.uipBottom.Size = New System.Drawing.Size(679, 63)
        Me.uipBottom.TabIndex = 4
        Me.uipBottom.Text = "Panel 0"
        '
        'uipBottomContainer
        '
        Me.uipBottomContainer.Controls.Add(Me.btnEsporta)
        Me.uipBottomContainer.Controls.Add(Me.btnCancella)
        Me.uipBottomContainer.Controls.Add(Me.btnOK)
        Me.uipBottomContainer.Controls.Add(Me.btnAnnulla)
        Me.uipBottomContainer.Location = New System.Drawing.Point(1, 5)
        Me.uipBottomContainer.Name = "uipBottomContainer"
        Me.uipBottomContainer.Size = New System.Drawing.Size(677, 57)
        Me.uipBottomContainer.TabIndex = 0
        '
        'btnEsporta
        '
        Me.btnEsporta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsporta.Image = My.Resources.Resources.sync_out_24
        Me.btnEsporta.ImageSize = New System.Drawing.Size(24, 24)
        Me.btnEsporta.Location = New System.Drawing.Point(270, 13)
        Me.btnEsporta.Name = "btnEsporta"
        Me.btnEsporta.Size = New System.Drawing.Size(99, 33)
        Me.btnEsporta.TabIndex = 12
        Me.btnEsporta.Text = "Esporta"
        Me.btnEsporta.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnCancella
        '
        Me.btnCancella.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancella.Image = My.Resources.Resources.button_cancel_24
        Me.btnCancella.Location = New System.Drawing.Point(148, 13)
        Me.btnCancella.Name = "btnCancella"
        Me.btnCancella.Size = New System.Drawing.Size(99, 33)
        Me.btnCancella.TabIndex = 11
        Me.btnCancella.Text = "Elimina"
        Me.btnCancella.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(26, 13)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 33)
        Me.btnOK.TabIndex = 9
        Me.btnOK.Text = "Salva"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.Location = New System.Drawing.Point(553, 13)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 33)
        Me.btnAnnulla.TabIndex = 10
        Me.btnAnnulla.Text = "Esci"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'uipMain
        '
        Me.uipMain.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uipMain.InnerContainer = Me.uipMainContainer
        Me.uipMain.Location = New System.Drawing.Point(3, 186)
        Me.uipMain.Name = "uipMain"
        Me.uipMain.Size = New System.Drawing.Size(679, 276)
        Me.uipMain.TabIndex = 4
        Me.uipMain.Text = "Panel 0"
        '
        'uipMainContainer
        '
        Me.uipMainContainer.Controls.Add(Me.Label3)
        Me.uipMainContainer.Controls.Add(Me.Label1)
        Me.uipMainContainer.Controls.Add(Me.grdMarchi)
        Me.uipMainContainer.Controls.Add(Me.grdNegozi)
        Me.uipMainContainer.Location = New System.Drawing.Point(1, 1)
        Me.uipMainContainer.Name = "uipMainContainer"
        Me.uipMainContainer.Size = New System.Drawing.Size(677, 274)
        Me.uipMainContainer.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(26, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Negozi:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(26, 153)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 13)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Marchi:"
        '
        'grdMarchi
        '
        Me.grdMarchi.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.grdMarchi.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.grdMarchi.ColumnAutoResize = True
        grdMarchi_DesignTimeLayout.LayoutString = resources.GetString("grdMarchi_DesignTimeLayout.LayoutString")
        Me.grdMarchi.DesignTimeLayout = grdMarchi_DesignTimeLayout
        Me.grdMarchi.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.grdMarchi.GroupByBoxVisible = False
        Me.grdMarchi.Location = New System.Drawing.Point(23, 169)
        Me.grdMarchi.Name = "grdMarchi"
        Me.grdMarchi.NewRowPosition = Janus.Windows.GridEX.NewRowPosition.BottomRow
        Me.grdMarchi.SelectedFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.grdMarchi.SelectedFormatStyle.ForeColor = System.Drawing.Color.Empty
        Me.grdMarchi.SelectedInactiveFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.grdMarchi.SelectedInactiveFormatStyle.ForeColor = System.Drawing.Color.Empty
        Me.grdMarchi.Size = New System.Drawing.Size(629, 94)
        Me.grdMarchi.TabIndex = 27
        Me.grdMarchi.UpdateMode = Janus.Windows.GridEX.UpdateMode.CellUpdate
        Me.grdMarchi.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'grdNegozi
        '
        Me.grdNegozi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdNegozi.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Trascin" & _
            "a qui la testata di una colonna per raggruppare per la colonna</GroupByBoxInfo></Lo" & _
            "calizableData>"
        grdNegozi_DesignTimeLayout.LayoutString = resources.GetString("grdNegozi_DesignTimeLayout.LayoutString")
        Me.grdNegozi.DesignTimeLayout = grdNegozi_DesignTimeLayout
        Me.grdNegozi.DynamicFiltering = True
        Me.grdNegozi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdNegozi.GroupByBoxVisible = False
        Me.grdNegozi.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.grdNegozi.Location = New System.Drawing.Point(23, 27)
        Me.grdNegozi.Name = "grdNegozi"
        Me.grdNegozi.SelectedFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.grdNegozi.SelectedInactiveFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.grdNegozi.Size = New System.Drawing.Size(630, 122)
        Me.grdNegozi.TabIndex = 26
        Me.grdNegozi.UpdateMode = Janus.Windows.GridEX.UpdateMode.CellUpdate
        Me.grdNegozi.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'frmGruppiNegozi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(685, 528)
        Me.ControlBox = False
        Me.Controls.Add(Me.uipMain)
        Me.Controls.Add(Me.uipBottom)
        Me.Controls.Add(Me.uipTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGruppiNegozi"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Gruppi Negozi per pagine Web"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uipTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uipTop.ResumeLayout(False)
        Me.uipTopContainer.ResumeLayout(False)
        CType(Me.grdGruppo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uipBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uipBottom.ResumeLayout(False)
        Me.uipBottomContainer.ResumeLayout(False)
        CType(Me.uipMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uipMain.ResumeLayout(False)
        Me.uipMainContainer.ResumeLayout(False)
        Me.uipMainContainer.PerformLayout()
        CType(Me.grdMarchi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uipMain As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uipMainContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uipBottom As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uipBottomContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents grdNegozi As Janus.Windows.GridEX.GridEX
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grdMarchi As Janus.Windows.GridEX.GridEX
    Friend WithEvents uipTop As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uipTopContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents grdGruppo As Janus.Windows.GridEX.GridEX
    Friend WithEvents btnCancella As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnEsporta As Janus.Windows.EditControls.UIButton
End Class
