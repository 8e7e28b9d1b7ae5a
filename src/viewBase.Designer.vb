<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewBase
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanelProva = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanelProvaContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.cmdViewManager = New Janus.Windows.UI.CommandBars.UICommandManager(Me.components)
        Me.BottomRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.cmdViewMain = New Janus.Windows.UI.CommandBars.UICommandBar()
        Me.LeftRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.RightRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.TopRebar1 = New Janus.Windows.UI.CommandBars.UIRebar()
        Me.OfficeFormAdorner1 = New Janus.Windows.Ribbon.OfficeFormAdorner(Me.components)
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanelProva, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelProva.SuspendLayout()
        CType(Me.cmdViewManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdViewMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TopRebar1.SuspendLayout()
        CType(Me.OfficeFormAdorner1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.UiPanelManager1.DefaultPanelSettings.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.Selection
        Me.UiPanelManager1.DefaultPanelSettings.AutoHideButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.Close
        Me.UiPanelManager1.DefaultPanelSettings.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.Office11
        Me.UiPanelManager1.DefaultPanelSettings.CloseButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.Office11
        Me.uiPanelProva.Id = New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelProva)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(673, 450), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPanelProva
        '
        Me.uiPanelProva.InnerContainer = Me.uiPanelProvaContainer
        Me.uiPanelProva.Location = New System.Drawing.Point(3, 29)
        Me.uiPanelProva.Margin = New System.Windows.Forms.Padding(0)
        Me.uiPanelProva.Name = "uiPanelProva"
        Me.uiPanelProva.Size = New System.Drawing.Size(673, 450)
        Me.uiPanelProva.TabIndex = 4
        Me.uiPanelProva.Text = "viewName"
        '
        'uiPanelProvaContainer
        '
        Me.uiPanelProvaContainer.Location = New System.Drawing.Point(1, 23)
        Me.uiPanelProvaContainer.Name = "uiPanelProvaContainer"
        Me.uiPanelProvaContainer.Size = New System.Drawing.Size(671, 426)
        Me.uiPanelProvaContainer.TabIndex = 0
        '
        'cmdViewManager
        '
        Me.cmdViewManager.BottomRebar = Me.BottomRebar1
        Me.cmdViewManager.CommandBars.AddRange(New Janus.Windows.UI.CommandBars.UICommandBar() {Me.cmdViewMain})
        Me.cmdViewManager.ContainerControl = Me
        Me.cmdViewManager.Id = New System.Guid("0cafd26e-7e60-483f-8020-0c3f35e1e8d5")
        Me.cmdViewManager.LeftRebar = Me.LeftRebar1
        Me.cmdViewManager.RightRebar = Me.RightRebar1
        Me.cmdViewManager.TopRebar = Me.TopRebar1
        '
        'BottomRebar1
        '
        Me.BottomRebar1.CommandManager = Me.cmdViewManager
        Me.BottomRebar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomRebar1.Location = New System.Drawing.Point(0, 482)
        Me.BottomRebar1.Name = "BottomRebar1"
        Me.BottomRebar1.Size = New System.Drawing.Size(679, 0)
        '
        'cmdViewMain
        '
        Me.cmdViewMain.AllowMerge = Janus.Windows.UI.InheritableBoolean.[True]
        Me.cmdViewMain.CommandManager = Me.cmdViewManager
        Me.cmdViewMain.FullRow = True
        Me.cmdViewMain.Key = "cmdViewMain"
        Me.cmdViewMain.Location = New System.Drawing.Point(0, 0)
        Me.cmdViewMain.MergeRowOrder = 2
        Me.cmdViewMain.Name = "cmdViewMain"
        Me.cmdViewMain.RowIndex = 0
        Me.cmdViewMain.ShowAddRemoveButton = Janus.Windows.UI.InheritableBoolean.[False]
        Me.cmdViewMain.ShowCustomizeButton = Janus.Windows.UI.InheritableBoolean.[False]
        Me.cmdViewMain.Size = New System.Drawing.Size(679, 26)
        Me.cmdViewMain.Text = "cmdViewMain"
        Me.cmdViewMain.View = Janus.Windows.UI.CommandBars.View.Flat
        '
        'LeftRebar1
        '
        Me.LeftRebar1.CommandManager = Me.cmdViewManager
        Me.LeftRebar1.Dock = System.Windows.Forms.DockStyle.Left
        Me.LeftRebar1.Location = New System.Drawing.Point(0, 0)
        Me.LeftRebar1.Name = "LeftRebar1"
        Me.LeftRebar1.Size = New System.Drawing.Size(0, 482)
        '
        'RightRebar1
        '
        Me.RightRebar1.CommandManager = Me.cmdViewManager
        Me.RightRebar1.Dock = System.Windows.Forms.DockStyle.Right
        Me.RightRebar1.Location = New System.Drawing.Point(679, 0)
        Me.RightRebar1.Name = "RightRebar1"
        Me.RightRebar1.Size = New System.Drawing.Size(0, 482)
        '
        'TopRebar1
        '
        Me.TopRebar1.CommandBars.AddRange(New Janus.Windows.UI.CommandBars.UICommandBar() {Me.cmdViewMain})
        Me.TopRebar1.CommandManager = Me.cmdViewManager
        Me.TopRebar1.Controls.Add(Me.cmdViewMain)
        Me.TopRebar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopRebar1.Location = New System.Drawing.Point(0, 0)
        Me.TopRebar1.Name = "TopRebar1"
        Me.TopRebar1.Size = New System.Drawing.Size(679, 26)
        '
        'OfficeFormAdorner1
        '
        Me.OfficeFormAdorner1.Office2007CustomColor = System.Drawing.Color.Empty
        '
        'viewBase
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.uiPanelProva)
        Me.Controls.Add(Me.TopRebar1)
        Me.Controls.Add(Me.LeftRebar1)
        Me.Controls.Add(Me.RightRebar1)
        Me.Controls.Add(Me.BottomRebar1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "viewBase"
        Me.Size = New System.Drawing.Size(679, 482)
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanelProva, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelProva.ResumeLayout(False)
        CType(Me.cmdViewManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdViewMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TopRebar1.ResumeLayout(False)
        CType(Me.OfficeFormAdorner1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents cmdViewManager As Janus.Windows.UI.CommandBars.UICommandManager
    Public WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Public WithEvents TopRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Public WithEvents LeftRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Public WithEvents BottomRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Public WithEvents RightRebar1 As Janus.Windows.UI.CommandBars.UIRebar
    Public WithEvents cmdViewMain As Janus.Windows.UI.CommandBars.UICommandBar
    Protected WithEvents uiPanelProva As Janus.Windows.UI.Dock.UIPanel
    Protected WithEvents uiPanelProvaContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents OfficeFormAdorner1 As Janus.Windows.Ribbon.OfficeFormAdorner

End Class
