<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgReport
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
        Me.CrystalReportViewer1 = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uipCommand = New Janus.Windows.UI.Dock.UIPanel
        Me.uipCommandContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton
        Me.uipMain = New Janus.Windows.UI.Dock.UIPanel
        Me.uipMainContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uipCommand, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uipCommand.SuspendLayout()
        Me.uipCommandContainer.SuspendLayout()
        CType(Me.uipMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uipMain.SuspendLayout()
        Me.uipMainContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'CrystalReportViewer1
        '
        Me.CrystalReportViewer1.ActiveViewIndex = -1
        Me.CrystalReportViewer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CrystalReportViewer1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CrystalReportViewer1.DisplayBackgroundEdge = False
        Me.CrystalReportViewer1.DisplayStatusBar = False
        Me.CrystalReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CrystalReportViewer1.Location = New System.Drawing.Point(0, 0)
        Me.CrystalReportViewer1.Name = "CrystalReportViewer1"
        Me.CrystalReportViewer1.ShowCloseButton = False
        Me.CrystalReportViewer1.ShowGotoPageButton = False
        Me.CrystalReportViewer1.ShowGroupTreeButton = False
        Me.CrystalReportViewer1.ShowParameterPanelButton = False
        Me.CrystalReportViewer1.ShowRefreshButton = False
        Me.CrystalReportViewer1.ShowTextSearchButton = False
        Me.CrystalReportViewer1.Size = New System.Drawing.Size(776, 506)
        Me.CrystalReportViewer1.TabIndex = 1
        Me.CrystalReportViewer1.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.uipCommand.Id = New System.Guid("fc98bbb0-74e8-434d-8aff-31eceb13eaf7")
        Me.UiPanelManager1.Panels.Add(Me.uipCommand)
        Me.uipMain.Id = New System.Guid("8d410583-3174-4050-ac6a-4bf13f6ac980")
        Me.UiPanelManager1.Panels.Add(Me.uipMain)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("8d410583-3174-4050-ac6a-4bf13f6ac980"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(778, 508), True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("fc98bbb0-74e8-434d-8aff-31eceb13eaf7"), Janus.Windows.UI.Dock.PanelDockStyle.Bottom, New System.Drawing.Size(778, 51), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("fc98bbb0-74e8-434d-8aff-31eceb13eaf7"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("8d410583-3174-4050-ac6a-4bf13f6ac980"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uipCommand
        '
        Me.uipCommand.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uipCommand.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.uipCommand.InnerContainer = Me.uipCommandContainer
        Me.uipCommand.Location = New System.Drawing.Point(3, 511)
        Me.uipCommand.Name = "uipCommand"
        Me.uipCommand.Size = New System.Drawing.Size(778, 51)
        Me.uipCommand.TabIndex = 4
        Me.uipCommand.Text = "Panel 0"
        '
        'uipCommandContainer
        '
        Me.uipCommandContainer.Controls.Add(Me.btnAnnulla)
        Me.uipCommandContainer.Location = New System.Drawing.Point(1, 5)
        Me.uipCommandContainer.Name = "uipCommandContainer"
        Me.uipCommandContainer.Size = New System.Drawing.Size(776, 45)
        Me.uipCommandContainer.TabIndex = 0
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnAnnulla.Location = New System.Drawing.Point(669, 14)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 23)
        Me.btnAnnulla.TabIndex = 30
        Me.btnAnnulla.Text = "Chiudi"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'uipMain
        '
        Me.uipMain.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uipMain.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.uipMain.InnerContainer = Me.uipMainContainer
        Me.uipMain.Location = New System.Drawing.Point(3, 3)
        Me.uipMain.Name = "uipMain"
        Me.uipMain.Size = New System.Drawing.Size(778, 508)
        Me.uipMain.TabIndex = 4
        Me.uipMain.Text = "Panel 0"
        '
        'uipMainContainer
        '
        Me.uipMainContainer.Controls.Add(Me.CrystalReportViewer1)
        Me.uipMainContainer.Location = New System.Drawing.Point(1, 1)
        Me.uipMainContainer.Name = "uipMainContainer"
        Me.uipMainContainer.Size = New System.Drawing.Size(776, 506)
        Me.uipMainContainer.TabIndex = 0
        '
        'dlgReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 565)
        Me.Controls.Add(Me.uipMain)
        Me.Controls.Add(Me.uipCommand)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MinimizeBox = False
        Me.Name = "dlgReport"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Report"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uipCommand, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uipCommand.ResumeLayout(False)
        Me.uipCommandContainer.ResumeLayout(False)
        CType(Me.uipMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uipMain.ResumeLayout(False)
        Me.uipMainContainer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CrystalReportViewer1 As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uipMain As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uipMainContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uipCommand As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uipCommandContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
End Class
