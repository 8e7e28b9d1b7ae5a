<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSegnalazioni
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
        Me.components = New System.ComponentModel.Container()
        Dim GridEX1_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgSegnalazioni))
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uipMain = New Janus.Windows.UI.Dock.UIPanel()
        Me.uipMainContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.btnEsporta = New Janus.Windows.EditControls.UIButton()
        Me.GridEX1 = New Janus.Windows.GridEX.GridEX()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        Me.GridEXExporter1 = New Janus.Windows.GridEX.Export.GridEXExporter(Me.components)
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uipMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uipMain.SuspendLayout()
        Me.uipMainContainer.SuspendLayout()
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.AllowPanelDrag = False
        Me.UiPanelManager1.AllowPanelDrop = False
        Me.UiPanelManager1.AllowPanelResize = False
        Me.UiPanelManager1.ContainerControl = Me
        Me.UiPanelManager1.DefaultPanelSettings.CaptionVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.GradientGlass
        Me.uipMain.Id = New System.Guid("139c82ed-4f3e-4590-9981-9596f20c7f11")
        Me.UiPanelManager1.Panels.Add(Me.uipMain)
        '
        'Design Time Panel Info:
        '
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("139c82ed-4f3e-4590-9981-9596f20c7f11"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(676, 395), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("139c82ed-4f3e-4590-9981-9596f20c7f11"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uipMain
        '
        Me.uipMain.InnerContainer = Me.uipMainContainer
        Me.uipMain.Location = New System.Drawing.Point(3, 3)
        Me.uipMain.Name = "uipMain"
        Me.uipMain.Size = New System.Drawing.Size(676, 395)
        Me.uipMain.TabIndex = 4
        Me.uipMain.Text = "Panel 0"
        '
        'uipMainContainer
        '
        Me.uipMainContainer.Controls.Add(Me.btnEsporta)
        Me.uipMainContainer.Controls.Add(Me.GridEX1)
        Me.uipMainContainer.Controls.Add(Me.btnOK)
        Me.uipMainContainer.Location = New System.Drawing.Point(1, 1)
        Me.uipMainContainer.Name = "uipMainContainer"
        Me.uipMainContainer.Size = New System.Drawing.Size(674, 393)
        Me.uipMainContainer.TabIndex = 0
        '
        'btnEsporta
        '
        Me.btnEsporta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsporta.Image = Global.DorvoRio.My.Resources.Resources.xls_24
        Me.btnEsporta.Location = New System.Drawing.Point(34, 356)
        Me.btnEsporta.Name = "btnEsporta"
        Me.btnEsporta.Size = New System.Drawing.Size(75, 23)
        Me.btnEsporta.TabIndex = 90
        Me.btnEsporta.Text = "Esporta"
        Me.btnEsporta.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'GridEX1
        '
        Me.GridEX1.AllowColumnDrag = False
        Me.GridEX1.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.GridEX1.BoundMode = Janus.Windows.GridEX.BoundMode.Bound
        Me.GridEX1.ColumnAutoResize = True
        Me.GridEX1.ColumnHeaders = Janus.Windows.GridEX.InheritableBoolean.[False]
        GridEX1_DesignTimeLayout.LayoutString = resources.GetString("GridEX1_DesignTimeLayout.LayoutString")
        Me.GridEX1.DesignTimeLayout = GridEX1_DesignTimeLayout
        Me.GridEX1.GroupByBoxVisible = False
        Me.GridEX1.Location = New System.Drawing.Point(22, 17)
        Me.GridEX1.Name = "GridEX1"
        Me.GridEX1.Size = New System.Drawing.Size(630, 323)
        Me.GridEX1.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = Global.DorvoRio.My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(566, 356)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'GridEXExporter1
        '
        '
        'dlgSegnalazioni
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(682, 401)
        Me.ControlBox = False
        Me.Controls.Add(Me.uipMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgSegnalazioni"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Segnalazioni"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uipMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uipMain.ResumeLayout(False)
        Me.uipMainContainer.ResumeLayout(False)
        CType(Me.GridEX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uipMain As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uipMainContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Friend WithEvents btnEsporta As Janus.Windows.EditControls.UIButton
    Friend WithEvents GridEXExporter1 As Janus.Windows.GridEX.Export.GridEXExporter
End Class
