<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyLogDialog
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
        Dim GridEXLog_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MyLogDialog))
        Me.GridEXLog = New Janus.Windows.GridEX.GridEX()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.pMyLog = New Janus.Windows.UI.Dock.UIPanel()
        Me.pMyLogContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        CType(Me.GridEXLog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pMyLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pMyLog.SuspendLayout()
        Me.pMyLogContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'GridEXLog
        '
        Me.GridEXLog.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GridEXLog.AutomaticSort = False
        Me.GridEXLog.CellToolTip = Janus.Windows.GridEX.CellToolTip.Cell
        GridEXLog_DesignTimeLayout.LayoutString = resources.GetString("GridEXLog_DesignTimeLayout.LayoutString")
        Me.GridEXLog.DesignTimeLayout = GridEXLog_DesignTimeLayout
        Me.GridEXLog.GroupByBoxVisible = False
        Me.GridEXLog.Location = New System.Drawing.Point(16, 15)
        Me.GridEXLog.Name = "GridEXLog"
        Me.GridEXLog.Size = New System.Drawing.Size(611, 216)
        Me.GridEXLog.TabIndex = 1
        Me.GridEXLog.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(528, 244)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.AllowPanelDrag = False
        Me.UiPanelManager1.AllowPanelDrop = False
        Me.UiPanelManager1.AllowPanelResize = False
        Me.UiPanelManager1.ContainerControl = Me
        Me.pMyLog.Id = New System.Guid("c029afae-663f-45af-be32-d7c314819e8e")
        Me.UiPanelManager1.Panels.Add(Me.pMyLog)
        '_DO_NOT_VALIDATE_Panel0
        '
        '_DO_NOT_VALIDATE_Panel0_Container
        '
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("c029afae-663f-45af-be32-d7c314819e8e"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(649, 280), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("c029afae-663f-45af-be32-d7c314819e8e"), New System.Drawing.Point(22, 22), New System.Drawing.Size(200, 200), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'pMyLog
        '
        Me.pMyLog.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.pMyLog.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.None
        Me.pMyLog.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.[True]
        Me.pMyLog.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.pMyLog.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.pMyLog.FloatingLocation = New System.Drawing.Point(22, 22)
        Me.pMyLog.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.pMyLog.InnerContainer = Me.pMyLogContainer
        Me.pMyLog.Location = New System.Drawing.Point(5, 5)
        Me.pMyLog.Name = "pMyLog"
        Me.pMyLog.Size = New System.Drawing.Size(649, 280)
        Me.pMyLog.TabIndex = 4
        Me.pMyLog.Text = "MyLogDialog"
        '
        'pMyLogContainer
        '
        Me.pMyLogContainer.Controls.Add(Me.GridEXLog)
        Me.pMyLogContainer.Controls.Add(Me.btnOK)
        Me.pMyLogContainer.Location = New System.Drawing.Point(1, 1)
        Me.pMyLogContainer.Name = "pMyLogContainer"
        Me.pMyLogContainer.Size = New System.Drawing.Size(647, 278)
        Me.pMyLogContainer.TabIndex = 0
        '
        'MyLogDialog
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(659, 290)
        Me.ControlBox = False
        Me.Controls.Add(Me.pMyLog)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MyLogDialog"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Lista errori"
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        CType(Me.GridEXLog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pMyLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pMyLog.ResumeLayout(False)
        Me.pMyLogContainer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents GridEXLog As Janus.Windows.GridEX.GridEX
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents pMyLogContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Public WithEvents pMyLog As Janus.Windows.UI.Dock.UIPanel
    Public WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
End Class
