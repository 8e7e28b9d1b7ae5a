<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgDuplicaListino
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
        Me.btnNuovo = New Janus.Windows.EditControls.UIButton
        Me.Cancel_Button = New Janus.Windows.EditControls.UIButton
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uipMain = New Janus.Windows.UI.Dock.UIPanel
        Me.uiPanel0Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.btnDuplica = New Janus.Windows.EditControls.UIButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.ccAData = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.ccDaData = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.edDaQta = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.edMaggiorazione = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.edPrezzo = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.edSconto1 = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.edDeduzione = New Janus.Windows.GridEX.EditControls.NumericEditBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.edAQta = New Janus.Windows.GridEX.EditControls.NumericEditBox
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uipMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uipMain.SuspendLayout()
        Me.uiPanel0Container.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnNuovo
        '
        Me.btnNuovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNuovo.Location = New System.Drawing.Point(164, 306)
        Me.btnNuovo.Name = "btnNuovo"
        Me.btnNuovo.Size = New System.Drawing.Size(57, 23)
        Me.btnNuovo.TabIndex = 10
        Me.btnNuovo.Text = "Nuovo "
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(227, 306)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(57, 23)
        Me.Cancel_Button.TabIndex = 11
        Me.Cancel_Button.Text = "Annulla"
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.UiPanelManager1.DefaultPanelSettings.InnerAreaStyle = CType(2, Janus.Windows.UI.Dock.PanelInnerAreaStyle)
        Me.uipMain.Id = New System.Guid("9a4366ae-14a9-44b7-b58f-afc1f372fa0e")
        Me.UiPanelManager1.Panels.Add(Me.uipMain)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("9a4366ae-14a9-44b7-b58f-afc1f372fa0e"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(314, 339), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("9a4366ae-14a9-44b7-b58f-afc1f372fa0e"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uipMain
        '
        Me.uipMain.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uipMain.InnerContainer = Me.uiPanel0Container
        Me.uipMain.Location = New System.Drawing.Point(3, 3)
        Me.uipMain.Name = "uipMain"
        Me.uipMain.Size = New System.Drawing.Size(314, 339)
        Me.uipMain.TabIndex = 4
        Me.uipMain.Text = "Panel 0"
        '
        'uiPanel0Container
        '
        Me.uiPanel0Container.Controls.Add(Me.btnDuplica)
        Me.uiPanel0Container.Controls.Add(Me.Cancel_Button)
        Me.uiPanel0Container.Controls.Add(Me.btnNuovo)
        Me.uiPanel0Container.Controls.Add(Me.Label3)
        Me.uiPanel0Container.Controls.Add(Me.ccAData)
        Me.uiPanel0Container.Controls.Add(Me.ccDaData)
        Me.uiPanel0Container.Controls.Add(Me.Label14)
        Me.uiPanel0Container.Controls.Add(Me.Label15)
        Me.uiPanel0Container.Controls.Add(Me.Label1)
        Me.uiPanel0Container.Controls.Add(Me.edDaQta)
        Me.uiPanel0Container.Controls.Add(Me.edMaggiorazione)
        Me.uiPanel0Container.Controls.Add(Me.edPrezzo)
        Me.uiPanel0Container.Controls.Add(Me.Label2)
        Me.uiPanel0Container.Controls.Add(Me.edSconto1)
        Me.uiPanel0Container.Controls.Add(Me.edDeduzione)
        Me.uiPanel0Container.Controls.Add(Me.Label5)
        Me.uiPanel0Container.Controls.Add(Me.Label6)
        Me.uiPanel0Container.Controls.Add(Me.Label11)
        Me.uiPanel0Container.Controls.Add(Me.edAQta)
        Me.uiPanel0Container.Location = New System.Drawing.Point(1, 1)
        Me.uiPanel0Container.Name = "uiPanel0Container"
        Me.uiPanel0Container.Size = New System.Drawing.Size(312, 337)
        Me.uiPanel0Container.TabIndex = 0
        '
        'btnDuplica
        '
        Me.btnDuplica.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDuplica.Location = New System.Drawing.Point(101, 306)
        Me.btnDuplica.Name = "btnDuplica"
        Me.btnDuplica.Size = New System.Drawing.Size(57, 23)
        Me.btnDuplica.TabIndex = 9
        Me.btnDuplica.Text = "Duplica"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(20, 270)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 61
        Me.Label3.Text = "Deduzione"
        '
        'ccAData
        '
        Me.ccAData.CausesValidation = False
        Me.ccAData.DateFormat = CType(0, Janus.Windows.CalendarCombo.DateFormat)
        Me.ccAData.DropDownCalendar.Name = ""
        Me.ccAData.DropDownCalendar.VisualStyle = CType(4, Janus.Windows.CalendarCombo.VisualStyle)
        Me.ccAData.Location = New System.Drawing.Point(101, 50)
        Me.ccAData.Name = "ccAData"
        Me.ccAData.Size = New System.Drawing.Size(165, 20)
        Me.ccAData.TabIndex = 1
        Me.ccAData.TodayButtonText = "Oggi"
        Me.ccAData.VisualStyle = CType(4, Janus.Windows.CalendarCombo.VisualStyle)
        '
        'ccDaData
        '
        Me.ccDaData.DateFormat = CType(0, Janus.Windows.CalendarCombo.DateFormat)
        Me.ccDaData.DropDownCalendar.Name = ""
        Me.ccDaData.DropDownCalendar.VisualStyle = CType(4, Janus.Windows.CalendarCombo.VisualStyle)
        Me.ccDaData.Location = New System.Drawing.Point(101, 24)
        Me.ccDaData.Name = "ccDaData"
        Me.ccDaData.Size = New System.Drawing.Size(165, 20)
        Me.ccDaData.TabIndex = 0
        Me.ccDaData.TodayButtonText = "Oggi"
        Me.ccDaData.VisualStyle = CType(4, Janus.Windows.CalendarCombo.VisualStyle)
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(20, 58)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(38, 13)
        Me.Label14.TabIndex = 58
        Me.Label14.Text = "A data"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(20, 32)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(45, 13)
        Me.Label15.TabIndex = 57
        Me.Label15.Text = "Da data"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(20, 125)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "A quantità"
        '
        'edDaQta
        '
        Me.edDaQta.DecimalDigits = 0
        Me.edDaQta.Location = New System.Drawing.Point(217, 97)
        Me.edDaQta.Name = "edDaQta"
        Me.edDaQta.Size = New System.Drawing.Size(49, 20)
        Me.edDaQta.TabIndex = 2
        Me.edDaQta.Text = "1"
        Me.edDaQta.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'edMaggiorazione
        '
        Me.edMaggiorazione.DecimalDigits = 0
        Me.edMaggiorazione.Location = New System.Drawing.Point(217, 213)
        Me.edMaggiorazione.Name = "edMaggiorazione"
        Me.edMaggiorazione.Size = New System.Drawing.Size(49, 20)
        Me.edMaggiorazione.TabIndex = 6
        Me.edMaggiorazione.Text = "0"
        Me.edMaggiorazione.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'edPrezzo
        '
        Me.edPrezzo.Location = New System.Drawing.Point(165, 189)
        Me.edPrezzo.Name = "edPrezzo"
        Me.edPrezzo.Size = New System.Drawing.Size(101, 20)
        Me.edPrezzo.TabIndex = 5
        Me.edPrezzo.Text = "0,00"
        Me.edPrezzo.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(20, 212)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "maggiorazione"
        '
        'edSconto1
        '
        Me.edSconto1.DecimalDigits = 0
        Me.edSconto1.Location = New System.Drawing.Point(217, 239)
        Me.edSconto1.Name = "edSconto1"
        Me.edSconto1.Size = New System.Drawing.Size(49, 20)
        Me.edSconto1.TabIndex = 7
        Me.edSconto1.Text = "0"
        Me.edSconto1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'edDeduzione
        '
        Me.edDeduzione.DecimalDigits = 0
        Me.edDeduzione.Location = New System.Drawing.Point(217, 263)
        Me.edDeduzione.Name = "edDeduzione"
        Me.edDeduzione.Size = New System.Drawing.Size(49, 20)
        Me.edDeduzione.TabIndex = 8
        Me.edDeduzione.Text = "0"
        Me.edDeduzione.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(20, 192)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Prezzo"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(20, 246)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Sconto 1"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(20, 104)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(62, 13)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Da quantità"
        '
        'edAQta
        '
        Me.edAQta.DecimalDigits = 0
        Me.edAQta.Location = New System.Drawing.Point(217, 122)
        Me.edAQta.Name = "edAQta"
        Me.edAQta.Size = New System.Drawing.Size(49, 20)
        Me.edAQta.TabIndex = 3
        Me.edAQta.Text = "999.999"
        Me.edAQta.Value = New Decimal(New Integer() {999999, 0, 0, 0})
        '
        'dlgDuplicaListino
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(320, 345)
        Me.ControlBox = False
        Me.Controls.Add(Me.uipMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgDuplicaListino"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Duplica Listino"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uipMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uipMain.ResumeLayout(False)
        Me.uiPanel0Container.ResumeLayout(False)
        Me.uiPanel0Container.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnNuovo As Janus.Windows.EditControls.UIButton
    Friend WithEvents Cancel_Button As Janus.Windows.EditControls.UIButton
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uipMain As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel0Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents edDaQta As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edMaggiorazione As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edPrezzo As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents edSconto1 As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edDeduzione As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents edAQta As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents ccAData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccDaData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnDuplica As Janus.Windows.EditControls.UIButton

End Class
