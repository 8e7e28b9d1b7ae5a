<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectDialog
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelectDialog))
        Dim GridEXLayout1 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.pSelect = New Janus.Windows.UI.Dock.UIPanel
        Me.pSelectContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.lblAvviso = New System.Windows.Forms.Label
        Me.btnCreaNuovoArticolo = New Janus.Windows.EditControls.UIButton
        Me.btnResi = New Janus.Windows.EditControls.UIButton
        Me.GridEX = New Janus.Windows.GridEX.GridEX
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton
        Me.btnOK = New Janus.Windows.EditControls.UIButton
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pSelect.SuspendLayout()
        Me.pSelectContainer.SuspendLayout()
        CType(Me.GridEX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.AllowPanelDrag = False
        Me.UiPanelManager1.AllowPanelDrop = False
        Me.UiPanelManager1.AllowPanelResize = False
        Me.UiPanelManager1.ContainerControl = Me
        Me.pSelect.Id = New System.Guid("f0c7a430-300d-4242-8b78-07cdda8d3e10")
        Me.UiPanelManager1.Panels.Add(Me.pSelect)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("f0c7a430-300d-4242-8b78-07cdda8d3e10"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(725, 426), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("f0c7a430-300d-4242-8b78-07cdda8d3e10"), New System.Drawing.Point(87, 155), New System.Drawing.Size(717, 253), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'pSelect
        '
        Me.pSelect.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.[True]
        Me.pSelect.BackColor = System.Drawing.SystemColors.Control
        Me.pSelect.CaptionFormatStyle.FontBold = Janus.Windows.UI.TriState.True
        Me.pSelect.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[True]
        Me.pSelect.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[True]
        Me.pSelect.FloatingLocation = New System.Drawing.Point(87, 155)
        Me.pSelect.FloatingSize = New System.Drawing.Size(717, 253)
        Me.pSelect.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.Transparent
        Me.pSelect.InnerContainer = Me.pSelectContainer
        Me.pSelect.Location = New System.Drawing.Point(5, 5)
        Me.pSelect.Name = "pSelect"
        Me.pSelect.Size = New System.Drawing.Size(725, 426)
        Me.pSelect.TabIndex = 4
        Me.pSelect.Text = "Select"
        '
        'pSelectContainer
        '
        Me.pSelectContainer.BackColor = System.Drawing.SystemColors.Control
        Me.pSelectContainer.Controls.Add(Me.lblAvviso)
        Me.pSelectContainer.Controls.Add(Me.btnCreaNuovoArticolo)
        Me.pSelectContainer.Controls.Add(Me.btnResi)
        Me.pSelectContainer.Controls.Add(Me.GridEX)
        Me.pSelectContainer.Controls.Add(Me.btnAnnulla)
        Me.pSelectContainer.Controls.Add(Me.btnOK)
        Me.pSelectContainer.Location = New System.Drawing.Point(1, 1)
        Me.pSelectContainer.Name = "pSelectContainer"
        Me.pSelectContainer.Size = New System.Drawing.Size(723, 424)
        Me.pSelectContainer.TabIndex = 0
        '
        'lblAvviso
        '
        Me.lblAvviso.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAvviso.BackColor = System.Drawing.Color.Transparent
        Me.lblAvviso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvviso.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblAvviso.Location = New System.Drawing.Point(15, 363)
        Me.lblAvviso.Name = "lblAvviso"
        Me.lblAvviso.Size = New System.Drawing.Size(693, 13)
        Me.lblAvviso.TabIndex = 51
        Me.lblAvviso.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCreaNuovoArticolo
        '
        Me.btnCreaNuovoArticolo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCreaNuovoArticolo.Location = New System.Drawing.Point(140, 392)
        Me.btnCreaNuovoArticolo.Name = "btnCreaNuovoArticolo"
        Me.btnCreaNuovoArticolo.Size = New System.Drawing.Size(110, 23)
        Me.btnCreaNuovoArticolo.TabIndex = 4
        Me.btnCreaNuovoArticolo.Text = "Nuovo Articolo - F9"
        Me.btnCreaNuovoArticolo.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnResi
        '
        Me.btnResi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnResi.Location = New System.Drawing.Point(15, 392)
        Me.btnResi.Name = "btnResi"
        Me.btnResi.Size = New System.Drawing.Size(115, 23)
        Me.btnResi.TabIndex = 1
        Me.btnResi.Text = "Cerca Venduto - F8"
        Me.btnResi.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'GridEX
        '
        Me.GridEX.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridEX.BuiltInTextsData = resources.GetString("GridEX.BuiltInTextsData")
        Me.GridEX.ColumnAutoResize = True
        GridEXLayout1.LayoutString = "<GridEXLayoutData><RootTable><GroupCondition /></RootTable></GridEXLayoutData>"
        Me.GridEX.DesignTimeLayout = GridEXLayout1
        Me.GridEX.DynamicFiltering = True
        Me.GridEX.EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.ImatedTab
        Me.GridEX.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.GridEX.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.EqualOperator
        Me.GridEX.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.GridEX.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridEX.GroupByBoxVisible = False
        Me.GridEX.Location = New System.Drawing.Point(15, 14)
        Me.GridEX.Name = "GridEX"
        Me.GridEX.RowFormatStyle.BackColor = System.Drawing.Color.Transparent
        Me.GridEX.RowFormatStyle.BackColorGradient = System.Drawing.Color.White
        Me.GridEX.RowFormatStyle.BackgroundImageDrawMode = Janus.Windows.GridEX.BackgroundImageDrawMode.UpperLeft
        Me.GridEX.RowFormatStyle.FontBold = Janus.Windows.GridEX.TriState.[True]
        Me.GridEX.Size = New System.Drawing.Size(693, 346)
        Me.GridEX.TabIndex = 0
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(597, 392)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 23)
        Me.btnAnnulla.TabIndex = 3
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(492, 392)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'SelectDialog
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(735, 436)
        Me.ControlBox = False
        Me.Controls.Add(Me.pSelect)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SelectDialog"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Selezione Articolo"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pSelect, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pSelect.ResumeLayout(False)
        Me.pSelectContainer.ResumeLayout(False)
        CType(Me.GridEX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents pSelect As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents pSelectContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents GridEX As Janus.Windows.GridEX.GridEX
    Friend WithEvents btnResi As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnCreaNuovoArticolo As Janus.Windows.EditControls.UIButton
    Friend WithEvents lblAvviso As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
