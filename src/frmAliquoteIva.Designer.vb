<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAliquoteIva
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim gridIva_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAliquoteIva))
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uipBottom = New Janus.Windows.UI.Dock.UIPanel
        Me.uipBottomContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.btnSostituisci = New Janus.Windows.EditControls.UIButton
        Me.btnOK = New Janus.Windows.EditControls.UIButton
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton
        Me.uipMain = New Janus.Windows.UI.Dock.UIPanel
        Me.uipMainContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.gridIva = New Janus.Windows.GridEX.GridEX
        Me.IvaBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.IvaDataSet = New DorvoRio.IvaDataSet
        Me.IvaTableAdapter = New DorvoRio.IvaDataSetTableAdapters.tblIvaTableAdapter
        Me.TableAdapterManager = New DorvoRio.IvaDataSetTableAdapters.TableAdapterManager
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uipBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uipBottom.SuspendLayout()
        Me.uipBottomContainer.SuspendLayout()
        CType(Me.uipMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uipMain.SuspendLayout()
        Me.uipMainContainer.SuspendLayout()
        CType(Me.gridIva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IvaBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IvaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.AllowPanelDrag = False
        Me.UiPanelManager1.AllowPanelDrop = False
        Me.UiPanelManager1.AllowPanelResize = False
        Me.UiPanelManager1.ContainerControl = Me
        Me.UiPanelManager1.DefaultPanelSettings.CaptionVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseTabPageColor
        Me.UiPanelManager1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        Me.uipBottom.Id = New System.Guid("6aee2f7f-3c41-462e-813d-906fc996d9fa")
        Me.UiPanelManager1.Panels.Add(Me.uipBottom)
        Me.uipMain.Id = New System.Guid("f75713c1-1cb1-45a2-92a4-3e446dccc4c0")
        Me.UiPanelManager1.Panels.Add(Me.uipMain)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("f75713c1-1cb1-45a2-92a4-3e446dccc4c0"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(543, 418), True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("6aee2f7f-3c41-462e-813d-906fc996d9fa"), Janus.Windows.UI.Dock.PanelDockStyle.Bottom, New System.Drawing.Size(543, 55), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("6aee2f7f-3c41-462e-813d-906fc996d9fa"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("f75713c1-1cb1-45a2-92a4-3e446dccc4c0"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uipBottom
        '
        Me.uipBottom.InnerContainer = Me.uipBottomContainer
        Me.uipBottom.Location = New System.Drawing.Point(3, 421)
        Me.uipBottom.Name = "uipBottom"
        Me.uipBottom.Size = New System.Drawing.Size(543, 55)
        Me.uipBottom.TabIndex = 4
        Me.uipBottom.Text = "Panel 0"
        '
        'uipBottomContainer
        '
        Me.uipBottomContainer.Controls.Add(Me.btnSostituisci)
        Me.uipBottomContainer.Controls.Add(Me.btnOK)
        Me.uipBottomContainer.Controls.Add(Me.btnAnnulla)
        Me.uipBottomContainer.Location = New System.Drawing.Point(1, 5)
        Me.uipBottomContainer.Name = "uipBottomContainer"
        Me.uipBottomContainer.Size = New System.Drawing.Size(541, 49)
        Me.uipBottomContainer.TabIndex = 0
        '
        'btnSostituisci
        '
        Me.btnSostituisci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSostituisci.Image = Global.DorvoRio.My.Resources.Resources.sync_24
        Me.btnSostituisci.ImageSize = New System.Drawing.Size(24, 24)
        Me.btnSostituisci.Location = New System.Drawing.Point(20, 5)
        Me.btnSostituisci.Name = "btnSostituisci"
        Me.btnSostituisci.Size = New System.Drawing.Size(99, 38)
        Me.btnSostituisci.TabIndex = 7
        Me.btnSostituisci.Text = "Sostituisci Aliquota"
        Me.btnSostituisci.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = Global.DorvoRio.My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(322, 5)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 38)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "Salva - F10"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.Image = Global.DorvoRio.My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(427, 5)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 38)
        Me.btnAnnulla.TabIndex = 6
        Me.btnAnnulla.Text = "Esci - F4"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'uipMain
        '
        Me.uipMain.InnerContainer = Me.uipMainContainer
        Me.uipMain.Location = New System.Drawing.Point(3, 3)
        Me.uipMain.Name = "uipMain"
        Me.uipMain.Size = New System.Drawing.Size(543, 418)
        Me.uipMain.TabIndex = 4
        Me.uipMain.Text = "Panel 0"
        '
        'uipMainContainer
        '
        Me.uipMainContainer.Controls.Add(Me.gridIva)
        Me.uipMainContainer.Location = New System.Drawing.Point(1, 1)
        Me.uipMainContainer.Name = "uipMainContainer"
        Me.uipMainContainer.Size = New System.Drawing.Size(541, 416)
        Me.uipMainContainer.TabIndex = 0
        '
        'gridIva
        '
        Me.gridIva.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gridIva.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gridIva.DataSource = Me.IvaBindingSource
        gridIva_DesignTimeLayout.LayoutString = resources.GetString("gridIva_DesignTimeLayout.LayoutString")
        Me.gridIva.DesignTimeLayout = gridIva_DesignTimeLayout
        Me.gridIva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridIva.GroupByBoxVisible = False
        Me.gridIva.Location = New System.Drawing.Point(0, 0)
        Me.gridIva.Name = "gridIva"
        Me.gridIva.RowHeaders = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.gridIva.Size = New System.Drawing.Size(541, 416)
        Me.gridIva.TabIndex = 0
        Me.gridIva.UpdateMode = Janus.Windows.GridEX.UpdateMode.CellUpdate
        Me.gridIva.UpdateOnLeave = False
        '
        'IvaBindingSource
        '
        Me.IvaBindingSource.DataMember = "tblIva"
        Me.IvaBindingSource.DataSource = Me.IvaDataSet
        '
        'IvaDataSet
        '
        Me.IvaDataSet.DataSetName = "IvaDataSet"
        Me.IvaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'IvaTableAdapter
        '
        Me.IvaTableAdapter.ClearBeforeFill = True
        '
        'TableAdapterManager
        '
        Me.TableAdapterManager.BackupDataSetBeforeUpdate = False
        Me.TableAdapterManager.tblIvaTableAdapter = Me.IvaTableAdapter
        Me.TableAdapterManager.UpdateOrder = DorvoRio.IvaDataSetTableAdapters.TableAdapterManager.UpdateOrderOption.UpdateInsertDelete
        '
        'frmAliquoteIva
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(549, 479)
        Me.ControlBox = False
        Me.Controls.Add(Me.uipMain)
        Me.Controls.Add(Me.uipBottom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAliquoteIva"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DEFINIZIONI ALIQUOTE IVA"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uipBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uipBottom.ResumeLayout(False)
        Me.uipBottomContainer.ResumeLayout(False)
        CType(Me.uipMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uipMain.ResumeLayout(False)
        Me.uipMainContainer.ResumeLayout(False)
        CType(Me.gridIva, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IvaBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IvaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uipMain As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uipMainContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uipBottom As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uipBottomContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents IvaBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents IvaDataSet As DorvoRio.IvaDataSet
    Friend WithEvents IvaTableAdapter As DorvoRio.IvaDataSetTableAdapters.tblIvaTableAdapter
    Friend WithEvents TableAdapterManager As DorvoRio.IvaDataSetTableAdapters.TableAdapterManager
    Friend WithEvents gridIva As Janus.Windows.GridEX.GridEX
    Friend WithEvents btnSostituisci As Janus.Windows.EditControls.UIButton
End Class
