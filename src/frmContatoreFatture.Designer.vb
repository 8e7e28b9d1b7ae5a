<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmContatoreFatture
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
        Dim grdContatoreFatture_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmContatoreFatture))
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uipCmd = New Janus.Windows.UI.Dock.UIPanel
        Me.uipCmdContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.btnOK = New Janus.Windows.EditControls.UIButton
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton
        Me.uipMain = New Janus.Windows.UI.Dock.UIPanel
        Me.uipmainContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.grdContatoreFatture = New Janus.Windows.GridEX.GridEX
        Me.ContatoreFattureBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ContatoreFattureDataSet = New DorvoRio.ContatoreFattureDataSet
        Me.ContatoreFattureTableAdapter = New DorvoRio.ContatoreFattureDataSetTableAdapters.ContatoreFattureTableAdapter
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uipCmd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uipCmd.SuspendLayout()
        Me.uipCmdContainer.SuspendLayout()
        CType(Me.uipMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uipMain.SuspendLayout()
        Me.uipmainContainer.SuspendLayout()
        CType(Me.grdContatoreFatture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ContatoreFattureBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ContatoreFattureDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.AllowPanelDrag = False
        Me.UiPanelManager1.AllowPanelDrop = False
        Me.UiPanelManager1.AllowPanelResize = False
        Me.UiPanelManager1.ContainerControl = Me
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormStyle
        Me.uipCmd.Id = New System.Guid("a2d227e0-88e8-42ec-9491-b4d274f9da07")
        Me.UiPanelManager1.Panels.Add(Me.uipCmd)
        Me.uipMain.Id = New System.Guid("fbbf2003-5fb5-4e29-b3c8-bb3bff36ae83")
        Me.UiPanelManager1.Panels.Add(Me.uipMain)
        '
        'Design Time Panel Info:
        '
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("fbbf2003-5fb5-4e29-b3c8-bb3bff36ae83"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(659, 384), True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("a2d227e0-88e8-42ec-9491-b4d274f9da07"), Janus.Windows.UI.Dock.PanelDockStyle.Bottom, New System.Drawing.Size(659, 61), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("fbbf2003-5fb5-4e29-b3c8-bb3bff36ae83"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("a2d227e0-88e8-42ec-9491-b4d274f9da07"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uipCmd
        '
        Me.uipCmd.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uipCmd.InnerContainer = Me.uipCmdContainer
        Me.uipCmd.Location = New System.Drawing.Point(3, 387)
        Me.uipCmd.Name = "uipCmd"
        Me.uipCmd.Size = New System.Drawing.Size(659, 61)
        Me.uipCmd.TabIndex = 4
        Me.uipCmd.Text = "Panel 0"
        '
        'uipCmdContainer
        '
        Me.uipCmdContainer.Controls.Add(Me.btnOK)
        Me.uipCmdContainer.Controls.Add(Me.btnAnnulla)
        Me.uipCmdContainer.Location = New System.Drawing.Point(1, 5)
        Me.uipCmdContainer.Name = "uipCmdContainer"
        Me.uipCmdContainer.Size = New System.Drawing.Size(657, 55)
        Me.uipCmdContainer.TabIndex = 0
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(445, 20)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 23)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "Salva - F10"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(550, 20)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 23)
        Me.btnAnnulla.TabIndex = 8
        Me.btnAnnulla.Text = "Esci - F4"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'uipMain
        '
        Me.uipMain.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uipMain.InnerContainer = Me.uipmainContainer
        Me.uipMain.Location = New System.Drawing.Point(3, 3)
        Me.uipMain.Name = "uipMain"
        Me.uipMain.Size = New System.Drawing.Size(659, 384)
        Me.uipMain.TabIndex = 4
        Me.uipMain.Text = "Panel 0"
        '
        'uipmainContainer
        '
        Me.uipmainContainer.Controls.Add(Me.grdContatoreFatture)
        Me.uipmainContainer.Location = New System.Drawing.Point(1, 1)
        Me.uipmainContainer.Name = "uipmainContainer"
        Me.uipmainContainer.Size = New System.Drawing.Size(657, 382)
        Me.uipmainContainer.TabIndex = 0
        '
        'grdContatoreFatture
        '
        Me.grdContatoreFatture.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.grdContatoreFatture.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdContatoreFatture.BuiltInTextsData = "<LocalizableData ID=""LocalizableStrings"" Collection=""true""><GroupByBoxInfo>Trasci" & _
            "na qui la testata per raggruppare per una colonna</GroupByBoxInfo></LocalizableDa" & _
            "ta>"
        Me.grdContatoreFatture.ColumnAutoResize = True
        Me.grdContatoreFatture.DataSource = Me.ContatoreFattureBindingSource
        grdContatoreFatture_DesignTimeLayout.LayoutString = resources.GetString("grdContatoreFatture_DesignTimeLayout.LayoutString")
        Me.grdContatoreFatture.DesignTimeLayout = grdContatoreFatture_DesignTimeLayout
        Me.grdContatoreFatture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.grdContatoreFatture.Location = New System.Drawing.Point(19, 19)
        Me.grdContatoreFatture.Name = "grdContatoreFatture"
        Me.grdContatoreFatture.Size = New System.Drawing.Size(622, 337)
        Me.grdContatoreFatture.TabIndex = 2
        '
        'ContatoreFattureBindingSource
        '
        Me.ContatoreFattureBindingSource.DataMember = "ContatoreFatture"
        Me.ContatoreFattureBindingSource.DataSource = Me.ContatoreFattureDataSet
        '
        'ContatoreFattureDataSet
        '
        Me.ContatoreFattureDataSet.DataSetName = "ContatoreFattureDataSet"
        Me.ContatoreFattureDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ContatoreFattureTableAdapter
        '
        Me.ContatoreFattureTableAdapter.ClearBeforeFill = True
        '
        'frmContatoreFatture
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(665, 451)
        Me.ControlBox = False
        Me.Controls.Add(Me.uipMain)
        Me.Controls.Add(Me.uipCmd)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmContatoreFatture"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Contatore Fatture"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uipCmd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uipCmd.ResumeLayout(False)
        Me.uipCmdContainer.ResumeLayout(False)
        CType(Me.uipMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uipMain.ResumeLayout(False)
        Me.uipmainContainer.ResumeLayout(False)
        CType(Me.grdContatoreFatture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ContatoreFattureBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ContatoreFattureDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uipMain As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uipmainContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uipCmd As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uipCmdContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents ContatoreFattureBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ContatoreFattureDataSet As DorvoRio.ContatoreFattureDataSet
    Friend WithEvents ContatoreFattureTableAdapter As DorvoRio.ContatoreFattureDataSetTableAdapters.ContatoreFattureTableAdapter
    Friend WithEvents grdContatoreFatture As Janus.Windows.GridEX.GridEX
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
End Class
