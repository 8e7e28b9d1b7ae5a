<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDefinizioni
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
        Dim GridDesVar_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDefinizioni))
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiMainPanel = New Janus.Windows.UI.Dock.UIPanelGroup
        Me.uiTopPanel = New Janus.Windows.UI.Dock.UIPanel
        Me.uiTopPanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.btnColore = New Janus.Windows.EditControls.UIButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbGruppi = New Janus.Windows.EditControls.UIComboBox
        Me.uiMiddlePanel = New Janus.Windows.UI.Dock.UIPanel
        Me.uiMiddlePanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.GridDesVar = New Janus.Windows.GridEX.GridEX
        Me.DesvarBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DesVarDS = New DorvoRio.DesVarDS
        Me.uiBottomPanel = New Janus.Windows.UI.Dock.UIPanel
        Me.uiBottomPanelContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.cmbEsporta = New Janus.Windows.EditControls.UIButton
        Me.cmdStampa = New Janus.Windows.EditControls.UIButton
        Me.btnOK = New Janus.Windows.EditControls.UIButton
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.GridEXPrintDocument1 = New Janus.Windows.GridEX.GridEXPrintDocument
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.GridEXExporter1 = New Janus.Windows.GridEX.Export.GridEXExporter(Me.components)
        Me.dlgEsporta = New System.Windows.Forms.SaveFileDialog
        Me.DesvarTableAdapter = New DorvoRio.DesVarDSTableAdapters.DesvarTableAdapter
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiMainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiMainPanel.SuspendLayout()
        CType(Me.uiTopPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiTopPanel.SuspendLayout()
        Me.uiTopPanelContainer.SuspendLayout()
        CType(Me.uiMiddlePanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiMiddlePanel.SuspendLayout()
        Me.uiMiddlePanelContainer.SuspendLayout()
        CType(Me.GridDesVar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DesvarBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DesVarDS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiBottomPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiBottomPanel.SuspendLayout()
        Me.uiBottomPanelContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.AllowPanelDrag = False
        Me.UiPanelManager1.AllowPanelDrop = False
        Me.UiPanelManager1.AllowPanelResize = False
        Me.UiPanelManager1.ContainerControl = Me
        Me.uiMainPanel.Id = New System.Guid("9a067329-97fa-4672-9c05-265d88e51c6e")
        Me.uiMainPanel.StaticGroup = True
        Me.uiTopPanel.Id = New System.Guid("48f1b802-4e92-4b59-95cb-0448789dbc9c")
        Me.uiMainPanel.Panels.Add(Me.uiTopPanel)
        Me.uiMiddlePanel.Id = New System.Guid("4d139adb-98e2-41fd-80bc-eb1929894ff7")
        Me.uiMainPanel.Panels.Add(Me.uiMiddlePanel)
        Me.uiBottomPanel.Id = New System.Guid("c9849767-3a02-4e94-808b-2933cdb6a6d6")
        Me.uiMainPanel.Panels.Add(Me.uiBottomPanel)
        Me.UiPanelManager1.Panels.Add(Me.uiMainPanel)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("9a067329-97fa-4672-9c05-265d88e51c6e"), Janus.Windows.UI.Dock.PanelGroupStyle.HorizontalTiles, Janus.Windows.UI.Dock.PanelDockStyle.Fill, True, New System.Drawing.Size(742, 486), True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("48f1b802-4e92-4b59-95cb-0448789dbc9c"), New System.Guid("9a067329-97fa-4672-9c05-265d88e51c6e"), 63, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("4d139adb-98e2-41fd-80bc-eb1929894ff7"), New System.Guid("9a067329-97fa-4672-9c05-265d88e51c6e"), 365, True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("c9849767-3a02-4e94-808b-2933cdb6a6d6"), New System.Guid("9a067329-97fa-4672-9c05-265d88e51c6e"), 50, True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("9a067329-97fa-4672-9c05-265d88e51c6e"), Janus.Windows.UI.Dock.PanelGroupStyle.HorizontalTiles, True, New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("48f1b802-4e92-4b59-95cb-0448789dbc9c"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("4d139adb-98e2-41fd-80bc-eb1929894ff7"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("c9849767-3a02-4e94-808b-2933cdb6a6d6"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiMainPanel
        '
        Me.uiMainPanel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiMainPanel.Location = New System.Drawing.Point(3, 3)
        Me.uiMainPanel.Name = "uiMainPanel"
        Me.uiMainPanel.Size = New System.Drawing.Size(742, 486)
        Me.uiMainPanel.TabIndex = 4
        Me.uiMainPanel.Text = "Panel 0"
        '
        'uiTopPanel
        '
        Me.uiTopPanel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiTopPanel.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.uiTopPanel.InnerContainer = Me.uiTopPanelContainer
        Me.uiTopPanel.Location = New System.Drawing.Point(0, 0)
        Me.uiTopPanel.Name = "uiTopPanel"
        Me.uiTopPanel.Size = New System.Drawing.Size(742, 63)
        Me.uiTopPanel.TabIndex = 4
        Me.uiTopPanel.Text = "Panel 0"
        '
        'uiTopPanelContainer
        '
        Me.uiTopPanelContainer.Controls.Add(Me.btnColore)
        Me.uiTopPanelContainer.Controls.Add(Me.Label1)
        Me.uiTopPanelContainer.Controls.Add(Me.cmbGruppi)
        Me.uiTopPanelContainer.Location = New System.Drawing.Point(1, 1)
        Me.uiTopPanelContainer.Name = "uiTopPanelContainer"
        Me.uiTopPanelContainer.Size = New System.Drawing.Size(740, 61)
        Me.uiTopPanelContainer.TabIndex = 0
        '
        'btnColore
        '
        Me.btnColore.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnColore.Image = My.Resources.Resources.TaglieColori_32
        Me.btnColore.ImageSize = New System.Drawing.Size(24, 24)
        Me.btnColore.Location = New System.Drawing.Point(601, 14)
        Me.btnColore.Name = "btnColore"
        Me.btnColore.Size = New System.Drawing.Size(97, 35)
        Me.btnColore.TabIndex = 2
        Me.btnColore.Text = "Associa Colore"
        Me.btnColore.VisualStyle = Janus.Windows.UI.VisualStyle.OfficeXP
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(117, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(163, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Seleziona il Gruppo di Definizioni:"
        '
        'cmbGruppi
        '
        Me.cmbGruppi.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbGruppi.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbGruppi.Location = New System.Drawing.Point(299, 23)
        Me.cmbGruppi.Name = "cmbGruppi"
        Me.cmbGruppi.Size = New System.Drawing.Size(279, 20)
        Me.cmbGruppi.TabIndex = 0
        '
        'uiMiddlePanel
        '
        Me.uiMiddlePanel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiMiddlePanel.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.uiMiddlePanel.InnerContainer = Me.uiMiddlePanelContainer
        Me.uiMiddlePanel.Location = New System.Drawing.Point(0, 67)
        Me.uiMiddlePanel.Name = "uiMiddlePanel"
        Me.uiMiddlePanel.Size = New System.Drawing.Size(742, 365)
        Me.uiMiddlePanel.TabIndex = 4
        Me.uiMiddlePanel.Text = "Panel 0"
        '
        'uiMiddlePanelContainer
        '
        Me.uiMiddlePanelContainer.Controls.Add(Me.GridDesVar)
        Me.uiMiddlePanelContainer.Location = New System.Drawing.Point(1, 1)
        Me.uiMiddlePanelContainer.Name = "uiMiddlePanelContainer"
        Me.uiMiddlePanelContainer.Size = New System.Drawing.Size(740, 363)
        Me.uiMiddlePanelContainer.TabIndex = 0
        '
        'GridDesVar
        '
        Me.GridDesVar.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GridDesVar.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GridDesVar.AlternatingColors = True
        Me.GridDesVar.DataSource = Me.DesvarBindingSource
        GridDesVar_DesignTimeLayout.LayoutString = resources.GetString("GridDesVar_DesignTimeLayout.LayoutString")
        Me.GridDesVar.DesignTimeLayout = GridDesVar_DesignTimeLayout
        Me.GridDesVar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridDesVar.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.GridDesVar.GroupByBoxVisible = False
        Me.GridDesVar.Location = New System.Drawing.Point(0, 0)
        Me.GridDesVar.Name = "GridDesVar"
        Me.GridDesVar.NewRowPosition = Janus.Windows.GridEX.NewRowPosition.BottomRow
        Me.GridDesVar.RowHeaders = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GridDesVar.SelectedFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.GridDesVar.SelectedFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
        Me.GridDesVar.SelectedFormatStyle.ForeColor = System.Drawing.Color.Empty
        Me.GridDesVar.SelectedInactiveFormatStyle.BackColor = System.Drawing.Color.Empty
        Me.GridDesVar.SelectedInactiveFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[False]
        Me.GridDesVar.SelectedInactiveFormatStyle.ForeColor = System.Drawing.Color.Empty
        Me.GridDesVar.Size = New System.Drawing.Size(740, 363)
        Me.GridDesVar.TabIndex = 0
        Me.GridDesVar.UpdateMode = Janus.Windows.GridEX.UpdateMode.CellUpdate
        Me.GridDesVar.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'DesvarBindingSource
        '
        Me.DesvarBindingSource.DataMember = "Desvar"
        Me.DesvarBindingSource.DataSource = Me.DesVarDS
        '
        'DesVarDS
        '
        Me.DesVarDS.DataSetName = "DesVarDS"
        Me.DesVarDS.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'uiBottomPanel
        '
        Me.uiBottomPanel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiBottomPanel.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.uiBottomPanel.InnerContainer = Me.uiBottomPanelContainer
        Me.uiBottomPanel.Location = New System.Drawing.Point(0, 436)
        Me.uiBottomPanel.Name = "uiBottomPanel"
        Me.uiBottomPanel.Size = New System.Drawing.Size(742, 50)
        Me.uiBottomPanel.TabIndex = 4
        Me.uiBottomPanel.Text = "Panel 0"
        '
        'uiBottomPanelContainer
        '
        Me.uiBottomPanelContainer.Controls.Add(Me.cmbEsporta)
        Me.uiBottomPanelContainer.Controls.Add(Me.cmdStampa)
        Me.uiBottomPanelContainer.Controls.Add(Me.btnOK)
        Me.uiBottomPanelContainer.Controls.Add(Me.btnAnnulla)
        Me.uiBottomPanelContainer.Location = New System.Drawing.Point(1, 1)
        Me.uiBottomPanelContainer.Name = "uiBottomPanelContainer"
        Me.uiBottomPanelContainer.Size = New System.Drawing.Size(740, 48)
        Me.uiBottomPanelContainer.TabIndex = 0
        '
        'cmbEsporta
        '
        Me.cmbEsporta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbEsporta.Image = My.Resources.Resources.xls_24
        Me.cmbEsporta.Location = New System.Drawing.Point(120, 15)
        Me.cmbEsporta.Name = "cmbEsporta"
        Me.cmbEsporta.Size = New System.Drawing.Size(99, 23)
        Me.cmbEsporta.TabIndex = 3
        Me.cmbEsporta.Text = "Esporta"
        Me.cmbEsporta.VisualStyle = Janus.Windows.UI.VisualStyle.OfficeXP
        '
        'cmdStampa
        '
        Me.cmdStampa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdStampa.Image = My.Resources.Resources.stampa_24
        Me.cmdStampa.Location = New System.Drawing.Point(10, 15)
        Me.cmdStampa.Name = "cmdStampa"
        Me.cmdStampa.Size = New System.Drawing.Size(99, 23)
        Me.cmdStampa.TabIndex = 2
        Me.cmdStampa.Text = "Stampa"
        Me.cmdStampa.VisualStyle = Janus.Windows.UI.VisualStyle.OfficeXP
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(525, 17)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "Salva - F10"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.OfficeXP
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(630, 17)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 23)
        Me.btnAnnulla.TabIndex = 1
        Me.btnAnnulla.Text = "Esci - F4"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.OfficeXP
        '
        'ColorDialog1
        '
        Me.ColorDialog1.AnyColor = True
        Me.ColorDialog1.FullOpen = True
        '
        'PageSetupDialog1
        '
        Me.PageSetupDialog1.Document = Me.GridEXPrintDocument1
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Document = Me.GridEXPrintDocument1
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'GridEXExporter1
        '
        Me.GridEXExporter1.GridEX = Me.GridDesVar
        '
        'DesvarTableAdapter
        '
        Me.DesvarTableAdapter.ClearBeforeFill = True
        '
        'frmDefinizioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(748, 492)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiMainPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDefinizioni"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Definizioni Campi"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiMainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiMainPanel.ResumeLayout(False)
        CType(Me.uiTopPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiTopPanel.ResumeLayout(False)
        Me.uiTopPanelContainer.ResumeLayout(False)
        Me.uiTopPanelContainer.PerformLayout()
        CType(Me.uiMiddlePanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiMiddlePanel.ResumeLayout(False)
        Me.uiMiddlePanelContainer.ResumeLayout(False)
        CType(Me.GridDesVar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DesvarBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DesVarDS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiBottomPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiBottomPanel.ResumeLayout(False)
        Me.uiBottomPanelContainer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiMainPanel As Janus.Windows.UI.Dock.UIPanelGroup
    Friend WithEvents uiTopPanel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiTopPanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiMiddlePanel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiMiddlePanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiBottomPanel As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiBottomPanelContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents GridDesVar As Janus.Windows.GridEX.GridEX
    Friend WithEvents DesvarBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DesVarDS As DorvoRio.DesVarDS
    Friend WithEvents DesvarTableAdapter As DorvoRio.DesVarDSTableAdapters.DesvarTableAdapter
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmbGruppi As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents btnColore As Janus.Windows.EditControls.UIButton
    Friend WithEvents GridEXPrintDocument1 As Janus.Windows.GridEX.GridEXPrintDocument
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents cmdStampa As Janus.Windows.EditControls.UIButton
    Friend WithEvents GridEXExporter1 As Janus.Windows.GridEX.Export.GridEXExporter
    Friend WithEvents dlgEsporta As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cmbEsporta As Janus.Windows.EditControls.UIButton
End Class
