<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfermaStampaEtichette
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
        Dim grdEtichette_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfermaStampaEtichette))
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanel0 = New Janus.Windows.UI.Dock.UIPanelGroup()
        Me.uiPanel1 = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanel1Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.grdEtichette = New Janus.Windows.GridEX.GridEX()
        Me.uiPanel2 = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanel2Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.cmdAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.cmdConferma = New Janus.Windows.EditControls.UIButton()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel0.SuspendLayout()
        CType(Me.uiPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel1.SuspendLayout()
        Me.uiPanel1Container.SuspendLayout()
        CType(Me.grdEtichette, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel2.SuspendLayout()
        Me.uiPanel2Container.SuspendLayout()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.uiPanel0.Id = New System.Guid("0f6b633d-9d92-4d96-a57e-c44f2f08660f")
        Me.uiPanel0.StaticGroup = True
        Me.uiPanel1.Id = New System.Guid("0820c21f-638e-416e-bc96-6d5241ca8eb7")
        Me.uiPanel0.Panels.Add(Me.uiPanel1)
        Me.uiPanel2.Id = New System.Guid("b2b78f7b-a25b-4689-8965-2c90dce84f12")
        Me.uiPanel0.Panels.Add(Me.uiPanel2)
        Me.UiPanelManager1.Panels.Add(Me.uiPanel0)
        '
        'Design time panel info
        '
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("0f6b633d-9d92-4d96-a57e-c44f2f08660f"), CType(0, Janus.Windows.UI.Dock.PanelGroupStyle), Janus.Windows.UI.Dock.PanelDockStyle.Fill, True, New System.Drawing.Size(809, 434), True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("0820c21f-638e-416e-bc96-6d5241ca8eb7"), New System.Guid("0f6b633d-9d92-4d96-a57e-c44f2f08660f"), 359, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("b2b78f7b-a25b-4689-8965-2c90dce84f12"), New System.Guid("0f6b633d-9d92-4d96-a57e-c44f2f08660f"), 71, True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("0f6b633d-9d92-4d96-a57e-c44f2f08660f"), CType(0, Janus.Windows.UI.Dock.PanelGroupStyle), True, New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("0820c21f-638e-416e-bc96-6d5241ca8eb7"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("b2b78f7b-a25b-4689-8965-2c90dce84f12"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPanel0
        '
        Me.uiPanel0.CaptionVisible = Janus.Windows.UI.InheritableBoolean.False
        Me.uiPanel0.Location = New System.Drawing.Point(3, 3)
        Me.uiPanel0.Name = "uiPanel0"
        Me.uiPanel0.Size = New System.Drawing.Size(809, 434)
        Me.uiPanel0.TabIndex = 4
        Me.uiPanel0.Text = "Panel 0"
        '
        'uiPanel1
        '
        Me.uiPanel1.CaptionVisible = Janus.Windows.UI.InheritableBoolean.False
        Me.uiPanel1.InnerContainer = Me.uiPanel1Container
        Me.uiPanel1.Location = New System.Drawing.Point(0, 0)
        Me.uiPanel1.Name = "uiPanel1"
        Me.uiPanel1.Size = New System.Drawing.Size(809, 359)
        Me.uiPanel1.TabIndex = 4
        Me.uiPanel1.Text = "Panel 1"
        '
        'uiPanel1Container
        '
        Me.uiPanel1Container.Controls.Add(Me.grdEtichette)
        Me.uiPanel1Container.Location = New System.Drawing.Point(1, 1)
        Me.uiPanel1Container.Name = "uiPanel1Container"
        Me.uiPanel1Container.Size = New System.Drawing.Size(807, 357)
        Me.uiPanel1Container.TabIndex = 0
        '
        'grdEtichette
        '
        Me.grdEtichette.AutomaticSort = False
        grdEtichette_DesignTimeLayout.LayoutString = resources.GetString("grdEtichette_DesignTimeLayout.LayoutString")
        Me.grdEtichette.DesignTimeLayout = grdEtichette_DesignTimeLayout
        Me.grdEtichette.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdEtichette.EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.MoveToNextCell
        Me.grdEtichette.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.grdEtichette.FrozenColumns = 1
        Me.grdEtichette.GroupByBoxVisible = False
        Me.grdEtichette.HeaderFormatStyle.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.grdEtichette.Location = New System.Drawing.Point(0, 0)
        Me.grdEtichette.Name = "grdEtichette"
        Me.grdEtichette.RecordNavigator = True
        Me.grdEtichette.RowFormatStyle.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.grdEtichette.RowHeaderFormatStyle.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        Me.grdEtichette.SelectionMode = Janus.Windows.GridEX.SelectionMode.MultipleSelection
        Me.grdEtichette.Size = New System.Drawing.Size(807, 357)
        Me.grdEtichette.TabIndex = 43
        Me.grdEtichette.UpdateMode = Janus.Windows.GridEX.UpdateMode.NoCells
        '
        'uiPanel2
        '
        Me.uiPanel2.CaptionVisible = Janus.Windows.UI.InheritableBoolean.False
        Me.uiPanel2.InnerContainer = Me.uiPanel2Container
        Me.uiPanel2.Location = New System.Drawing.Point(0, 363)
        Me.uiPanel2.Name = "uiPanel2"
        Me.uiPanel2.Size = New System.Drawing.Size(809, 71)
        Me.uiPanel2.TabIndex = 4
        Me.uiPanel2.Text = "Panel 2"
        '
        'uiPanel2Container
        '
        Me.uiPanel2Container.Controls.Add(Me.cmdAnnulla)
        Me.uiPanel2Container.Controls.Add(Me.cmdConferma)
        Me.uiPanel2Container.Location = New System.Drawing.Point(1, 1)
        Me.uiPanel2Container.Name = "uiPanel2Container"
        Me.uiPanel2Container.Size = New System.Drawing.Size(807, 69)
        Me.uiPanel2Container.TabIndex = 0
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.Location = New System.Drawing.Point(6, 8)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(69, 52)
        Me.cmdAnnulla.TabIndex = 1
        Me.cmdAnnulla.Text = "Annulla"
        '
        'cmdConferma
        '
        Me.cmdConferma.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdConferma.Location = New System.Drawing.Point(730, 8)
        Me.cmdConferma.Name = "cmdConferma"
        Me.cmdConferma.Size = New System.Drawing.Size(66, 52)
        Me.cmdConferma.TabIndex = 0
        Me.cmdConferma.Text = "Conferma"
        '
        'frmConfermaStampaEtichette
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(815, 440)
        Me.Controls.Add(Me.uiPanel0)
        Me.Name = "frmConfermaStampaEtichette"
        Me.Text = "frmConfermaStampaEtichette"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel0.ResumeLayout(False)
        CType(Me.uiPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel1.ResumeLayout(False)
        Me.uiPanel1Container.ResumeLayout(False)
        CType(Me.grdEtichette, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel2.ResumeLayout(False)
        Me.uiPanel2Container.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanel0 As Janus.Windows.UI.Dock.UIPanelGroup
    Friend WithEvents uiPanel1 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel1Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents grdEtichette As Janus.Windows.GridEX.GridEX
    Friend WithEvents uiPanel2 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel2Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents cmdAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdConferma As Janus.Windows.EditControls.UIButton
End Class
