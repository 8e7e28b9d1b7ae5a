<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStoricizzaStagioneArticoli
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
        Dim grdArticoli_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStoricizzaStagioneArticoli))
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uipMain = New Janus.Windows.UI.Dock.UIPanel()
        Me.uipMainContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grdArticoli = New Janus.Windows.GridEX.GridEX()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.btnStoricizza = New Janus.Windows.EditControls.UIButton()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uipMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uipMain.SuspendLayout()
        Me.uipMainContainer.SuspendLayout()
        CType(Me.grdArticoli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.AllowPanelDrag = False
        Me.UiPanelManager1.AllowPanelDrop = False
        Me.UiPanelManager1.AllowPanelResize = False
        Me.UiPanelManager1.ContainerControl = Me
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.uipMain.Id = New System.Guid("e37cd96b-7d60-42b4-b464-7d45eceeae29")
        Me.UiPanelManager1.Panels.Add(Me.uipMain)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("e37cd96b-7d60-42b4-b464-7d45eceeae29"), Janus.Windows.UI.Dock.PanelDockStyle.Left, New System.Drawing.Size(240, 397), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("e37cd96b-7d60-42b4-b464-7d45eceeae29"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uipMain
        '
        Me.uipMain.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uipMain.InnerContainer = Me.uipMainContainer
        Me.uipMain.Location = New System.Drawing.Point(3, 3)
        Me.uipMain.Name = "uipMain"
        Me.uipMain.Size = New System.Drawing.Size(240, 397)
        Me.uipMain.TabIndex = 4
        Me.uipMain.Text = "Panel 0"
        '
        'uipMainContainer
        '
        Me.uipMainContainer.Controls.Add(Me.Label1)
        Me.uipMainContainer.Controls.Add(Me.grdArticoli)
        Me.uipMainContainer.Controls.Add(Me.btnAnnulla)
        Me.uipMainContainer.Controls.Add(Me.btnStoricizza)
        Me.uipMainContainer.Location = New System.Drawing.Point(1, 1)
        Me.uipMainContainer.Name = "uipMainContainer"
        Me.uipMainContainer.Size = New System.Drawing.Size(238, 395)
        Me.uipMainContainer.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(15, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Seleziona l'ultima stagione da storicizzare"
        '
        'grdArticoli
        '
        Me.grdArticoli.AutomaticSort = False
        grdArticoli_DesignTimeLayout.LayoutString = resources.GetString("grdArticoli_DesignTimeLayout.LayoutString")
        Me.grdArticoli.DesignTimeLayout = grdArticoli_DesignTimeLayout
        Me.grdArticoli.GroupByBoxVisible = False
        Me.grdArticoli.Location = New System.Drawing.Point(35, 58)
        Me.grdArticoli.Name = "grdArticoli"
        Me.grdArticoli.Size = New System.Drawing.Size(168, 270)
        Me.grdArticoli.TabIndex = 4
        '
        'btnAnnulla
        '
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(140, 355)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.btnAnnulla.TabIndex = 3
        Me.btnAnnulla.Text = "Esci"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'btnStoricizza
        '
        Me.btnStoricizza.Image = My.Resources.Resources.bottone_ok_24
        Me.btnStoricizza.Location = New System.Drawing.Point(59, 355)
        Me.btnStoricizza.Name = "btnStoricizza"
        Me.btnStoricizza.Size = New System.Drawing.Size(75, 23)
        Me.btnStoricizza.TabIndex = 2
        Me.btnStoricizza.Text = "Storicizza"
        Me.btnStoricizza.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'frmStoricizzaStagioneArticoli
        '
        Me.AcceptButton = Me.btnStoricizza
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(246, 403)
        Me.ControlBox = False
        Me.Controls.Add(Me.uipMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStoricizzaStagioneArticoli"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Storicizza Articoli"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uipMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uipMain.ResumeLayout(False)
        Me.uipMainContainer.ResumeLayout(False)
        Me.uipMainContainer.PerformLayout()
        CType(Me.grdArticoli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uipMain As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uipMainContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents grdArticoli As Janus.Windows.GridEX.GridEX
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnStoricizza As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
