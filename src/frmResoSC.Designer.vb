<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmResoSC
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Puï essere modificata in Progettazione Windows Form.
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim GridEX_Layout_0 As Janus.Windows.GridEX.GridEXLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmResoSC))
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanel0 = New Janus.Windows.UI.Dock.UIPanel
        Me.uiPanel0Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.gIntervalloDataReso = New Janus.Windows.EditControls.UIGroupBox
        Me.btnVisualizza = New Janus.Windows.EditControls.UIButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.ccGiornoFine = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label1 = New System.Windows.Forms.Label
        Me.ccGiornoInizio = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.GridEX = New Janus.Windows.GridEX.GridEX
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton
        Me.btnOK = New Janus.Windows.EditControls.UIButton
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel0.SuspendLayout()
        Me.uiPanel0Container.SuspendLayout()
        CType(Me.gIntervalloDataReso, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gIntervalloDataReso.SuspendLayout()
        CType(Me.GridEX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.AllowPanelDrag = False
        Me.UiPanelManager1.AllowPanelDrop = False
        Me.UiPanelManager1.AllowPanelResize = False
        Me.UiPanelManager1.ContainerControl = Me
        Me.uiPanel0.Id = New System.Guid("926aedab-dd9c-4fce-8d2a-2fcda81fb61b")
        Me.UiPanelManager1.Panels.Add(Me.uiPanel0)
        '
        'Design Time Panel Info:
        '
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("926aedab-dd9c-4fce-8d2a-2fcda81fb61b"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(828, 448), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("926aedab-dd9c-4fce-8d2a-2fcda81fb61b"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPanel0
        '
        Me.uiPanel0.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanel0.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.ControlContainer
        Me.uiPanel0.InnerContainer = Me.uiPanel0Container
        Me.uiPanel0.Location = New System.Drawing.Point(3, 3)
        Me.uiPanel0.Name = "uiPanel0"
        Me.uiPanel0.Size = New System.Drawing.Size(828, 448)
        Me.uiPanel0.TabIndex = 4
        Me.uiPanel0.Text = "Panel 0"
        '
        'uiPanel0Container
        '
        Me.uiPanel0Container.Controls.Add(Me.gIntervalloDataReso)
        Me.uiPanel0Container.Controls.Add(Me.GridEX)
        Me.uiPanel0Container.Controls.Add(Me.btnAnnulla)
        Me.uiPanel0Container.Controls.Add(Me.btnOK)
        Me.uiPanel0Container.Location = New System.Drawing.Point(1, 1)
        Me.uiPanel0Container.Name = "uiPanel0Container"
        Me.uiPanel0Container.Size = New System.Drawing.Size(826, 446)
        Me.uiPanel0Container.TabIndex = 0
        Me.uiPanel0Container.TabStop = False
        '
        'gIntervalloDataReso
        '
        Me.gIntervalloDataReso.BackColor = System.Drawing.Color.Transparent
        Me.gIntervalloDataReso.Controls.Add(Me.btnVisualizza)
        Me.gIntervalloDataReso.Controls.Add(Me.Label2)
        Me.gIntervalloDataReso.Controls.Add(Me.ccGiornoFine)
        Me.gIntervalloDataReso.Controls.Add(Me.Label1)
        Me.gIntervalloDataReso.Controls.Add(Me.ccGiornoInizio)
        Me.gIntervalloDataReso.Location = New System.Drawing.Point(8, 380)
        Me.gIntervalloDataReso.Name = "gIntervalloDataReso"
        Me.gIntervalloDataReso.Size = New System.Drawing.Size(469, 58)
        Me.gIntervalloDataReso.TabIndex = 3
        Me.gIntervalloDataReso.Text = "Intevallo di Ricerca"
        '
        'btnVisualizza
        '
        Me.btnVisualizza.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnVisualizza.Image = My.Resources.Resources.bottone_ok_24
        Me.btnVisualizza.Location = New System.Drawing.Point(358, 21)
        Me.btnVisualizza.Name = "btnVisualizza"
        Me.btnVisualizza.Size = New System.Drawing.Size(99, 23)
        Me.btnVisualizza.TabIndex = 2
        Me.btnVisualizza.Text = "Cerca - F10"
        Me.btnVisualizza.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(180, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Al Giorno:"
        '
        'ccGiornoFine
        '
        Me.ccGiornoFine.DropDownCalendar.Name = ""
        Me.ccGiornoFine.Location = New System.Drawing.Point(239, 22)
        Me.ccGiornoFine.Name = "ccGiornoFine"
        Me.ccGiornoFine.Size = New System.Drawing.Size(91, 20)
        Me.ccGiornoFine.TabIndex = 1
        Me.ccGiornoFine.TodayButtonText = "Oggi"
        Me.ccGiornoFine.Value = New Date(2019, 11, 11, 0, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Dal Giorno:"
        '
        'ccGiornoInizio
        '
        Me.ccGiornoInizio.DropDownCalendar.Name = ""
        Me.ccGiornoInizio.Location = New System.Drawing.Point(70, 22)
        Me.ccGiornoInizio.Name = "ccGiornoInizio"
        Me.ccGiornoInizio.Size = New System.Drawing.Size(91, 20)
        Me.ccGiornoInizio.TabIndex = 0
        Me.ccGiornoInizio.TodayButtonText = "Oggi"
        Me.ccGiornoInizio.Value = New Date(2019, 11, 11, 0, 0, 0, 0)
        '
        'GridEX
        '
        Me.GridEX.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.GridEX.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridEX.ColumnAutoResize = True
        Me.GridEX.DefaultAlphaMode = Janus.Windows.GridEX.AlphaMode.Dotted
        Me.GridEX.EnterKeyBehavior = Janus.Windows.GridEX.EnterKeyBehavior.None
        Me.GridEX.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GridEX.GroupByBoxVisible = False
        Me.GridEX.HeaderFormatStyle.FontSize = 8.0!
        Me.GridEX.HideSelection = Janus.Windows.GridEX.HideSelection.HighlightInactive
        GridEX_Layout_0.IsCurrentLayout = True
        GridEX_Layout_0.Key = "ResoScontrino"
        GridEX_Layout_0.LayoutString = resources.GetString("GridEX_Layout_0.LayoutString")
        Me.GridEX.Layouts.AddRange(New Janus.Windows.GridEX.GridEXLayout() {GridEX_Layout_0})
        Me.GridEX.Location = New System.Drawing.Point(8, 8)
        Me.GridEX.Name = "GridEX"
        Me.GridEX.Size = New System.Drawing.Size(809, 362)
        Me.GridEX.TabIndex = 0
        Me.GridEX.TabKeyBehavior = Janus.Windows.GridEX.TabKeyBehavior.ColumnWise
        Me.GridEX.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(718, 402)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 23)
        Me.btnAnnulla.TabIndex = 1
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(613, 402)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2003
        '
        'frmResoSC
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(834, 454)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiPanel0)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmResoSC"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ricerca Reso Articolo"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel0.ResumeLayout(False)
        Me.uiPanel0Container.ResumeLayout(False)
        CType(Me.gIntervalloDataReso, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gIntervalloDataReso.ResumeLayout(False)
        Me.gIntervalloDataReso.PerformLayout()
        CType(Me.GridEX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanel0 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel0Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents gIntervalloDataReso As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents ccGiornoInizio As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents GridEX As Janus.Windows.GridEX.GridEX
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ccGiornoFine As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnVisualizza As Janus.Windows.EditControls.UIButton
End Class
