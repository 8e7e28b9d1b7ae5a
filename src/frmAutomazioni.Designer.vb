<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAutomazioni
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
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanel0 = New Janus.Windows.UI.Dock.UIPanelGroup
        Me.uiPanel1 = New Janus.Windows.UI.Dock.UIPanel
        Me.uiPanel1Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.uiPanel2 = New Janus.Windows.UI.Dock.UIPanel
        Me.uiPanel2Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.cmbAutomazioni = New Janus.Windows.EditControls.UIComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdEsci = New Janus.Windows.EditControls.UIButton
        Me.cmdApplica = New Janus.Windows.EditControls.UIButton
        Me.DesVarBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel0.SuspendLayout()
        CType(Me.uiPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel1.SuspendLayout()
        Me.uiPanel1Container.SuspendLayout()
        CType(Me.uiPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel2.SuspendLayout()
        Me.uiPanel2Container.SuspendLayout()
        CType(Me.DesVarBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.uiPanel0.Id = New System.Guid("3f6be659-afcc-4b05-a9f9-d90c3ca603b7")
        Me.uiPanel0.StaticGroup = True
        Me.uiPanel1.Id = New System.Guid("e417d961-66a0-46da-8137-0848d140bf2c")
        Me.uiPanel0.Panels.Add(Me.uiPanel1)
        Me.uiPanel2.Id = New System.Guid("a608d168-5791-4554-84f5-dc33b070269e")
        Me.uiPanel0.Panels.Add(Me.uiPanel2)
        Me.UiPanelManager1.Panels.Add(Me.uiPanel0)
        '
        'Design Time Panel Info:
        '
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("3f6be659-afcc-4b05-a9f9-d90c3ca603b7"), Janus.Windows.UI.Dock.PanelGroupStyle.Tab, Janus.Windows.UI.Dock.PanelDockStyle.Fill, True, New System.Drawing.Size(458, 171), True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("e417d961-66a0-46da-8137-0848d140bf2c"), New System.Guid("3f6be659-afcc-4b05-a9f9-d90c3ca603b7"), 127, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("a608d168-5791-4554-84f5-dc33b070269e"), New System.Guid("3f6be659-afcc-4b05-a9f9-d90c3ca603b7"), 40, True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("3f6be659-afcc-4b05-a9f9-d90c3ca603b7"), Janus.Windows.UI.Dock.PanelGroupStyle.Tab, True, New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("e417d961-66a0-46da-8137-0848d140bf2c"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("a608d168-5791-4554-84f5-dc33b070269e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPanel0
        '
        Me.uiPanel0.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanel0.Location = New System.Drawing.Point(3, 3)
        Me.uiPanel0.Name = "uiPanel0"
        Me.uiPanel0.Size = New System.Drawing.Size(458, 171)
        Me.uiPanel0.TabIndex = 4
        Me.uiPanel0.Text = "Panel 0"
        '
        'uiPanel1
        '
        Me.uiPanel1.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanel1.InnerContainer = Me.uiPanel1Container
        Me.uiPanel1.Location = New System.Drawing.Point(0, 0)
        Me.uiPanel1.Name = "uiPanel1"
        Me.uiPanel1.Size = New System.Drawing.Size(458, 127)
        Me.uiPanel1.TabIndex = 4
        Me.uiPanel1.Text = "Panel 1"
        '
        'uiPanel1Container
        '
        Me.uiPanel1Container.Controls.Add(Me.Label1)
        Me.uiPanel1Container.Controls.Add(Me.cmbAutomazioni)
        Me.uiPanel1Container.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uiPanel1Container.Location = New System.Drawing.Point(1, 1)
        Me.uiPanel1Container.Name = "uiPanel1Container"
        Me.uiPanel1Container.Size = New System.Drawing.Size(456, 125)
        Me.uiPanel1Container.TabIndex = 0
        '
        'uiPanel2
        '
        Me.uiPanel2.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanel2.InnerContainer = Me.uiPanel2Container
        Me.uiPanel2.Location = New System.Drawing.Point(0, 131)
        Me.uiPanel2.Name = "uiPanel2"
        Me.uiPanel2.Size = New System.Drawing.Size(458, 40)
        Me.uiPanel2.TabIndex = 4
        Me.uiPanel2.Text = "Panel 2"
        '
        'uiPanel2Container
        '
        Me.uiPanel2Container.Controls.Add(Me.cmdApplica)
        Me.uiPanel2Container.Controls.Add(Me.cmdEsci)
        Me.uiPanel2Container.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.uiPanel2Container.Location = New System.Drawing.Point(1, 1)
        Me.uiPanel2Container.Name = "uiPanel2Container"
        Me.uiPanel2Container.Size = New System.Drawing.Size(456, 38)
        Me.uiPanel2Container.TabIndex = 0
        '
        'cmbAutomazioni
        '
        Me.cmbAutomazioni.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbAutomazioni.DataSource = Me.DesVarBindingSource
        Me.cmbAutomazioni.DisplayMember = "Descrizione"
        Me.cmbAutomazioni.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAutomazioni.Location = New System.Drawing.Point(60, 20)
        Me.cmbAutomazioni.Name = "cmbAutomazioni"
        Me.cmbAutomazioni.Size = New System.Drawing.Size(390, 22)
        Me.cmbAutomazioni.TabIndex = 0
        Me.cmbAutomazioni.ValueMember = "Note"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Applica:"
        '
        'cmdEsci
        '
        Me.cmdEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEsci.Location = New System.Drawing.Point(390, 5)
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Size = New System.Drawing.Size(60, 25)
        Me.cmdEsci.TabIndex = 0
        Me.cmdEsci.Text = "Esci"
        '
        'cmdApplica
        '
        Me.cmdApplica.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdApplica.Location = New System.Drawing.Point(5, 5)
        Me.cmdApplica.Name = "cmdApplica"
        Me.cmdApplica.Size = New System.Drawing.Size(60, 25)
        Me.cmdApplica.TabIndex = 1
        Me.cmdApplica.Text = "Applica"
        '
        'DesVarBindingSource
        '
        Me.DesVarBindingSource.DataSource = GetType(Global.DorvoRio.fendalia.common.DesvarManager.DesVar)
        '
        'frmAutomazioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(464, 177)
        Me.Controls.Add(Me.uiPanel0)
        Me.Name = "frmAutomazioni"
        Me.Text = "Automazioni"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel0.ResumeLayout(False)
        CType(Me.uiPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel1.ResumeLayout(False)
        Me.uiPanel1Container.ResumeLayout(False)
        Me.uiPanel1Container.PerformLayout()
        CType(Me.uiPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel2.ResumeLayout(False)
        Me.uiPanel2Container.ResumeLayout(False)
        CType(Me.DesVarBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanel0 As Janus.Windows.UI.Dock.UIPanelGroup
    Friend WithEvents uiPanel1 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel1Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiPanel2 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel2Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbAutomazioni As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmdApplica As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdEsci As Janus.Windows.EditControls.UIButton
    Friend WithEvents DesVarBindingSource As System.Windows.Forms.BindingSource
End Class
