<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSelezionaDate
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New Janus.Windows.EditControls.UIButton
        Me.Cancel_Button = New Janus.Windows.EditControls.UIButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uipMain = New Janus.Windows.UI.Dock.UIPanel
        Me.uipMainContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.dtFineValidita = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.dtInizioValidita = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uipMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uipMain.SuspendLayout()
        Me.uipMainContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.68493!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.31507!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(334, 76)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Annulla"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(282, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(14, 13)
        Me.Label4.TabIndex = 43
        Me.Label4.Text = "A"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(33, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 13)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "Da"
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.AllowPanelDrag = False
        Me.UiPanelManager1.AllowPanelDrop = False
        Me.UiPanelManager1.AllowPanelResize = False
        Me.UiPanelManager1.ContainerControl = Me
        Me.uipMain.Id = New System.Guid("1188b54c-b4dd-4387-a815-8511962f9ad3")
        Me.UiPanelManager1.Panels.Add(Me.uipMain)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("1188b54c-b4dd-4387-a815-8511962f9ad3"), CType(4, Janus.Windows.UI.Dock.PanelDockStyle), New System.Drawing.Size(496, 115), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("1188b54c-b4dd-4387-a815-8511962f9ad3"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uipMain
        '
        Me.uipMain.CaptionVisible = Janus.Windows.UI.InheritableBoolean.False
        Me.uipMain.InnerAreaStyle = CType(2, Janus.Windows.UI.Dock.PanelInnerAreaStyle)
        Me.uipMain.InnerContainer = Me.uipMainContainer
        Me.uipMain.Location = New System.Drawing.Point(3, 3)
        Me.uipMain.Name = "uipMain"
        Me.uipMain.Size = New System.Drawing.Size(496, 115)
        Me.uipMain.TabIndex = 4
        Me.uipMain.Text = "Panel 0"
        '
        'uipMainContainer
        '
        Me.uipMainContainer.Controls.Add(Me.dtFineValidita)
        Me.uipMainContainer.Controls.Add(Me.dtInizioValidita)
        Me.uipMainContainer.Controls.Add(Me.Label3)
        Me.uipMainContainer.Controls.Add(Me.Label4)
        Me.uipMainContainer.Controls.Add(Me.TableLayoutPanel1)
        Me.uipMainContainer.Location = New System.Drawing.Point(1, 1)
        Me.uipMainContainer.Name = "uipMainContainer"
        Me.uipMainContainer.Size = New System.Drawing.Size(494, 113)
        Me.uipMainContainer.TabIndex = 0
        '
        'dtFineValidita
        '
        Me.dtFineValidita.DateFormat = CType(0, Janus.Windows.CalendarCombo.DateFormat)
        Me.dtFineValidita.DropDownCalendar.VisualStyle = CType(4, Janus.Windows.CalendarCombo.VisualStyle)
        Me.dtFineValidita.Location = New System.Drawing.Point(302, 28)
        Me.dtFineValidita.Name = "dtFineValidita"
        Me.dtFineValidita.Size = New System.Drawing.Size(178, 20)
        Me.dtFineValidita.TabIndex = 1
        Me.dtFineValidita.TodayButtonText = "Oggi"
        Me.dtFineValidita.VisualStyle = CType(4, Janus.Windows.CalendarCombo.VisualStyle)
        '
        'dtInizioValidita
        '
        Me.dtInizioValidita.DateFormat = CType(0, Janus.Windows.CalendarCombo.DateFormat)
        Me.dtInizioValidita.DropDownCalendar.VisualStyle = CType(4, Janus.Windows.CalendarCombo.VisualStyle)
        Me.dtInizioValidita.Location = New System.Drawing.Point(60, 28)
        Me.dtInizioValidita.Name = "dtInizioValidita"
        Me.dtInizioValidita.Size = New System.Drawing.Size(178, 20)
        Me.dtInizioValidita.TabIndex = 0
        Me.dtInizioValidita.TodayButtonText = "Oggi"
        Me.dtInizioValidita.VisualStyle = CType(4, Janus.Windows.CalendarCombo.VisualStyle)
        '
        'dlgSelezionaDate
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(502, 121)
        Me.ControlBox = False
        Me.Controls.Add(Me.uipMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgSelezionaDate"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Seleziona Intervallo"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uipMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uipMain.ResumeLayout(False)
        Me.uipMainContainer.ResumeLayout(False)
        Me.uipMainContainer.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uipMain As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uipMainContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents OK_Button As Janus.Windows.EditControls.UIButton
    Friend WithEvents Cancel_Button As Janus.Windows.EditControls.UIButton
    Friend WithEvents dtFineValidita As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents dtInizioValidita As Janus.Windows.CalendarCombo.CalendarCombo

End Class
