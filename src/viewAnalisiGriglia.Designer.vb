<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class viewAnalisiGriglia
    Inherits DorvoRio.viewBase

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
        Dim grdDati_Layout_0 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout()
        Me.uiPanel0 = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanel0Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.filtroApplica = New Janus.Windows.EditControls.UIButton()
        Me.filtroLblData = New System.Windows.Forms.Label()
        Me.filtroLblTesto = New System.Windows.Forms.Label()
        Me.filtroData = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.filtroTesto = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.cmbScelta = New Janus.Windows.EditControls.UIComboBox()
        Me.DesvarBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DesVarDS = New DorvoRio.DesVarDS()
        Me.uiPanel1 = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanel1Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.btnSalva = New Janus.Windows.EditControls.UIButton()
        Me.btnEsci = New Janus.Windows.EditControls.UIButton()
        Me.grdDati = New Janus.Windows.GridEX.GridEX()
        Me.GridEXExporter1 = New Janus.Windows.GridEX.Export.GridEXExporter(Me.components)
        Me.Esci2 = New Janus.Windows.UI.CommandBars.UICommand("Esci")
        Me.Esporta = New Janus.Windows.UI.CommandBars.UICommand("Esporta")
        Me.DesvarTableAdapter = New DorvoRio.DesVarDSTableAdapters.DesvarTableAdapter()
        CType(Me.cmdViewManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TopRebar1.SuspendLayout()
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdViewMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanelProva, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelProva.SuspendLayout()
        Me.uiPanelProvaContainer.SuspendLayout()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel0.SuspendLayout()
        Me.uiPanel0Container.SuspendLayout()
        CType(Me.DesvarBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DesVarDS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel1.SuspendLayout()
        Me.uiPanel1Container.SuspendLayout()
        CType(Me.grdDati, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdViewManager
        '
        Me.cmdViewManager.Commands.AddRange(New Janus.Windows.UI.CommandBars.UICommand() {Me.Esci2, Me.Esporta})
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.DefaultPanelSettings.ActiveCaptionMode = Janus.Windows.UI.Dock.ActiveCaptionMode.Always
        Me.UiPanelManager1.DefaultPanelSettings.AutoHideButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.None
        Me.UiPanelManager1.DefaultPanelSettings.CaptionStyle = Janus.Windows.UI.Dock.PanelCaptionStyle.Custom
        Me.UiPanelManager1.DefaultPanelSettings.CloseButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseHeaderFormatStyles
        '
        'uiPanel0
        '
        Me.uiPanel0.Id = New System.Guid("a28b5511-7e11-4f19-a4c5-4686ef354f34")
        Me.UiPanelManager1.Panels.Add(Me.uiPanel0)
        '
        'uiPanel1
        '
        Me.uiPanel1.Id = New System.Guid("e487b294-8696-45f5-a6b2-f507785816ec")
        Me.UiPanelManager1.Panels.Add(Me.uiPanel1)
        '
        'uiPanelProva
        '
        Me.uiPanelProva.Id = New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelProva)
        '
        '_Design_
        '
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("a28b5511-7e11-4f19-a4c5-4686ef354f34"), Janus.Windows.UI.Dock.PanelDockStyle.Top, New System.Drawing.Size(673, 85), True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(673, 320), True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("e487b294-8696-45f5-a6b2-f507785816ec"), Janus.Windows.UI.Dock.PanelDockStyle.Bottom, New System.Drawing.Size(673, 45), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("23bb2275-ad49-4ab5-b50e-17bf0f23ee87"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("a28b5511-7e11-4f19-a4c5-4686ef354f34"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("e487b294-8696-45f5-a6b2-f507785816ec"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPanelProva
        '
        Me.uiPanelProva.CaptionVisible = Janus.Windows.UI.InheritableBoolean.False
        Me.uiPanelProva.Location = New System.Drawing.Point(3, 114)
        Me.uiPanelProva.Size = New System.Drawing.Size(673, 320)
        '
        'uiPanelProvaContainer
        '
        Me.uiPanelProvaContainer.Controls.Add(Me.grdDati)
        Me.uiPanelProvaContainer.Location = New System.Drawing.Point(1, 1)
        Me.uiPanelProvaContainer.Size = New System.Drawing.Size(671, 318)
        '
        'uiPanel0
        '
        Me.uiPanel0.CaptionVisible = Janus.Windows.UI.InheritableBoolean.False
        Me.uiPanel0.InnerContainer = Me.uiPanel0Container
        Me.uiPanel0.Location = New System.Drawing.Point(3, 29)
        Me.uiPanel0.Name = "uiPanel0"
        Me.uiPanel0.Size = New System.Drawing.Size(673, 85)
        Me.uiPanel0.TabIndex = 4
        Me.uiPanel0.Text = "Panel 0"
        '
        'uiPanel0Container
        '
        Me.uiPanel0Container.Controls.Add(Me.filtroApplica)
        Me.uiPanel0Container.Controls.Add(Me.filtroLblData)
        Me.uiPanel0Container.Controls.Add(Me.filtroLblTesto)
        Me.uiPanel0Container.Controls.Add(Me.filtroData)
        Me.uiPanel0Container.Controls.Add(Me.filtroTesto)
        Me.uiPanel0Container.Controls.Add(Me.cmbScelta)
        Me.uiPanel0Container.Location = New System.Drawing.Point(1, 1)
        Me.uiPanel0Container.Name = "uiPanel0Container"
        Me.uiPanel0Container.Size = New System.Drawing.Size(671, 79)
        Me.uiPanel0Container.TabIndex = 0
        '
        'filtroApplica
        '
        Me.filtroApplica.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.filtroApplica.Image = My.Resources.Resources.bottone_ok_24
        Me.filtroApplica.Location = New System.Drawing.Point(515, 30)
        Me.filtroApplica.Name = "filtroApplica"
        Me.filtroApplica.Size = New System.Drawing.Size(107, 45)
        Me.filtroApplica.TabIndex = 7
        Me.filtroApplica.Text = "Applica"
        Me.filtroApplica.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'filtroLblData
        '
        Me.filtroLblData.BackColor = System.Drawing.Color.Transparent
        Me.filtroLblData.Location = New System.Drawing.Point(10, 35)
        Me.filtroLblData.Name = "filtroLblData"
        Me.filtroLblData.Size = New System.Drawing.Size(185, 15)
        Me.filtroLblData.TabIndex = 4
        Me.filtroLblData.Text = "Label2"
        Me.filtroLblData.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'filtroLblTesto
        '
        Me.filtroLblTesto.BackColor = System.Drawing.Color.Transparent
        Me.filtroLblTesto.Location = New System.Drawing.Point(10, 60)
        Me.filtroLblTesto.Name = "filtroLblTesto"
        Me.filtroLblTesto.Size = New System.Drawing.Size(185, 15)
        Me.filtroLblTesto.TabIndex = 3
        Me.filtroLblTesto.Text = "Label1"
        Me.filtroLblTesto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'filtroData
        '
        Me.filtroData.DropDownCalendar.Name = ""
        Me.filtroData.Location = New System.Drawing.Point(210, 30)
        Me.filtroData.Name = "filtroData"
        Me.filtroData.Size = New System.Drawing.Size(200, 21)
        Me.filtroData.TabIndex = 2
        '
        'filtroTesto
        '
        Me.filtroTesto.Location = New System.Drawing.Point(210, 55)
        Me.filtroTesto.Name = "filtroTesto"
        Me.filtroTesto.Size = New System.Drawing.Size(100, 21)
        Me.filtroTesto.TabIndex = 1
        '
        'cmbScelta
        '
        Me.cmbScelta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbScelta.DataSource = Me.DesvarBindingSource
        Me.cmbScelta.DisplayMember = "Descrizione"
        Me.cmbScelta.Location = New System.Drawing.Point(5, 5)
        Me.cmbScelta.Name = "cmbScelta"
        Me.cmbScelta.Size = New System.Drawing.Size(620, 21)
        Me.cmbScelta.TabIndex = 0
        Me.cmbScelta.ValueMember = "Note"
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
        'uiPanel1
        '
        Me.uiPanel1.CaptionVisible = Janus.Windows.UI.InheritableBoolean.False
        Me.uiPanel1.InnerContainer = Me.uiPanel1Container
        Me.uiPanel1.Location = New System.Drawing.Point(3, 434)
        Me.uiPanel1.Name = "uiPanel1"
        Me.uiPanel1.Size = New System.Drawing.Size(673, 45)
        Me.uiPanel1.TabIndex = 4
        Me.uiPanel1.Text = "Panel 1"
        '
        'uiPanel1Container
        '
        Me.uiPanel1Container.Controls.Add(Me.btnSalva)
        Me.uiPanel1Container.Controls.Add(Me.btnEsci)
        Me.uiPanel1Container.Location = New System.Drawing.Point(1, 5)
        Me.uiPanel1Container.Name = "uiPanel1Container"
        Me.uiPanel1Container.Size = New System.Drawing.Size(671, 39)
        Me.uiPanel1Container.TabIndex = 0
        '
        'btnSalva
        '
        Me.btnSalva.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSalva.Image = My.Resources.Resources.bottone_ok_24
        Me.btnSalva.Location = New System.Drawing.Point(6, 11)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(102, 23)
        Me.btnSalva.TabIndex = 6
        Me.btnSalva.Text = "Esporta - F10"
        Me.btnSalva.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnEsci
        '
        Me.btnEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsci.Image = My.Resources.Resources.button_cancel_24
        Me.btnEsci.Location = New System.Drawing.Point(565, 11)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(102, 23)
        Me.btnEsci.TabIndex = 7
        Me.btnEsci.Text = "Esci - F4"
        Me.btnEsci.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'grdDati
        '
        Me.grdDati.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.False
        grdDati_Layout_0.LayoutString = "<GridEXLayoutData><RootTable><GroupCondition /></RootTable></GridEXLayoutData>"
        Me.grdDati.DesignTimeLayout = grdDati_Layout_0
        Me.grdDati.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdDati.FilterMode = Janus.Windows.GridEX.FilterMode.Manual
        Me.grdDati.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.ConditionOperatorDropDown
        Me.grdDati.Location = New System.Drawing.Point(0, 0)
        Me.grdDati.Name = "grdDati"
        Me.grdDati.RecordNavigator = True
        Me.grdDati.Size = New System.Drawing.Size(671, 318)
        Me.grdDati.TabIndex = 0
        '
        'Esci2
        '
        Me.Esci2.Key = "Esci"
        Me.Esci2.Name = "Esci2"
        Me.Esci2.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.Esci2.Text = "Esci"
        '
        'Esporta
        '
        Me.Esporta.Key = "Esporta"
        Me.Esporta.Name = "Esporta"
        Me.Esporta.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.Esporta.Text = "Esporta"
        '
        'DesvarTableAdapter
        '
        Me.DesvarTableAdapter.ClearBeforeFill = True
        '
        'viewAnalisiGriglia
        '
        Me.Controls.Add(Me.uiPanel1)
        Me.Controls.Add(Me.uiPanel0)
        Me.Name = "viewAnalisiGriglia"
        Me.Controls.SetChildIndex(Me.BottomRebar1, 0)
        Me.Controls.SetChildIndex(Me.RightRebar1, 0)
        Me.Controls.SetChildIndex(Me.LeftRebar1, 0)
        Me.Controls.SetChildIndex(Me.TopRebar1, 0)
        Me.Controls.SetChildIndex(Me.uiPanel0, 0)
        Me.Controls.SetChildIndex(Me.uiPanel1, 0)
        Me.Controls.SetChildIndex(Me.uiPanelProva, 0)
        CType(Me.cmdViewManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TopRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TopRebar1.ResumeLayout(False)
        CType(Me.LeftRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BottomRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightRebar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdViewMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanelProva, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelProva.ResumeLayout(False)
        Me.uiPanelProvaContainer.ResumeLayout(False)
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel0.ResumeLayout(False)
        Me.uiPanel0Container.ResumeLayout(False)
        Me.uiPanel0Container.PerformLayout()
        CType(Me.DesvarBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DesVarDS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel1.ResumeLayout(False)
        Me.uiPanel1Container.ResumeLayout(False)
        CType(Me.grdDati, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents uiPanel0 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel0Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiPanel1 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel1Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents cmbScelta As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents btnSalva As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnEsci As Janus.Windows.EditControls.UIButton
    Friend WithEvents grdDati As Janus.Windows.GridEX.GridEX
    Friend WithEvents GridEXExporter1 As Janus.Windows.GridEX.Export.GridEXExporter
    Friend WithEvents Esci2 As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents Esporta As Janus.Windows.UI.CommandBars.UICommand
    Friend WithEvents filtroLblData As System.Windows.Forms.Label
    Friend WithEvents filtroLblTesto As System.Windows.Forms.Label
    Friend WithEvents filtroData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents filtroTesto As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents filtroApplica As Janus.Windows.EditControls.UIButton
    Friend WithEvents DesvarBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DesVarDS As DorvoRio.DesVarDS
    Friend WithEvents DesvarTableAdapter As DorvoRio.DesVarDSTableAdapters.DesvarTableAdapter

End Class
