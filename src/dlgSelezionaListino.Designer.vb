<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSelezionaListino
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            ctx.Dispose()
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
        Dim cmbListino_DesignTimeLayout As Janus.Windows.GridEX.GridEXLayout
        Dim Scheme0 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme
        cmbListino_DesignTimeLayout = New Janus.Windows.GridEX.GridEXLayout
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgSelezionaListino))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New Janus.Windows.EditControls.UIButton
        Me.VisualStyleManager1 = New Janus.Windows.Common.VisualStyleManager(Me.components)
        Me.Cancel_Button = New Janus.Windows.EditControls.UIButton
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPMain = New Janus.Windows.UI.Dock.UIPanel
        Me.uiPMainContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.edNote = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edDescrizione = New Janus.Windows.GridEX.EditControls.EditBox
        Me.edCodice = New Janus.Windows.GridEX.EditControls.EditBox
        Me.cmbListino = New Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.chkNegozi = New Janus.Windows.EditControls.UIComboBox
        Me.ccADataT = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.ccDaDataT = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPMain.SuspendLayout()
        Me.uiPMainContainer.SuspendLayout()
        CType(Me.cmbListino, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(396, 174)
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
        Me.OK_Button.VisualStyleManager = Me.VisualStyleManager1
        '
        'VisualStyleManager1
        '
        Scheme0.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        Scheme0.Name = "Scheme0"
        Scheme0.Office2007CustomColor = System.Drawing.Color.Empty
        Scheme0.VisualStyle = Janus.Windows.Common.VisualStyle.Office2007
        Me.VisualStyleManager1.ColorSchemes.Add(Scheme0)
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.VisualStyleManager = Me.VisualStyleManager1
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.UiPanelManager1.VisualStyleManager = Me.VisualStyleManager1
        '
        'uiPMain
        '
        Me.uiPMain.Id = New System.Guid("5b41b4fb-9757-483f-b2ab-769e8d1a964c")
        Me.UiPanelManager1.Panels.Add(Me.uiPMain)
        '
        'Design Time Panel Info:
        '
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("5b41b4fb-9757-483f-b2ab-769e8d1a964c"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(552, 213), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("5b41b4fb-9757-483f-b2ab-769e8d1a964c"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPMain
        '
        Me.uiPMain.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPMain.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.Window
        Me.uiPMain.InnerContainer = Me.uiPMainContainer
        Me.uiPMain.Location = New System.Drawing.Point(3, 3)
        Me.uiPMain.Name = "uiPMain"
        Me.uiPMain.Size = New System.Drawing.Size(552, 213)
        Me.uiPMain.TabIndex = 4
        Me.uiPMain.Text = "Panel 0"
        '
        'uiPMainContainer
        '
        Me.uiPMainContainer.Controls.Add(Me.Label8)
        Me.uiPMainContainer.Controls.Add(Me.chkNegozi)
        Me.uiPMainContainer.Controls.Add(Me.ccADataT)
        Me.uiPMainContainer.Controls.Add(Me.ccDaDataT)
        Me.uiPMainContainer.Controls.Add(Me.Label14)
        Me.uiPMainContainer.Controls.Add(Me.Label15)
        Me.uiPMainContainer.Controls.Add(Me.edNote)
        Me.uiPMainContainer.Controls.Add(Me.edDescrizione)
        Me.uiPMainContainer.Controls.Add(Me.edCodice)
        Me.uiPMainContainer.Controls.Add(Me.cmbListino)
        Me.uiPMainContainer.Controls.Add(Me.Label7)
        Me.uiPMainContainer.Controls.Add(Me.TableLayoutPanel1)
        Me.uiPMainContainer.Controls.Add(Me.Label1)
        Me.uiPMainContainer.Location = New System.Drawing.Point(1, 1)
        Me.uiPMainContainer.Name = "uiPMainContainer"
        Me.uiPMainContainer.Size = New System.Drawing.Size(550, 211)
        Me.uiPMainContainer.TabIndex = 0
        '
        'edNote
        '
        Me.edNote.Location = New System.Drawing.Point(64, 99)
        Me.edNote.Multiline = True
        Me.edNote.Name = "edNote"
        Me.edNote.Size = New System.Drawing.Size(464, 50)
        Me.edNote.TabIndex = 5
        Me.edNote.VisualStyleManager = Me.VisualStyleManager1
        '
        'edDescrizione
        '
        Me.edDescrizione.Location = New System.Drawing.Point(168, 19)
        Me.edDescrizione.Name = "edDescrizione"
        Me.edDescrizione.Size = New System.Drawing.Size(360, 20)
        Me.edDescrizione.TabIndex = 2
        Me.edDescrizione.VisualStyleManager = Me.VisualStyleManager1
        '
        'edCodice
        '
        Me.edCodice.Location = New System.Drawing.Point(64, 19)
        Me.edCodice.Name = "edCodice"
        Me.edCodice.Size = New System.Drawing.Size(100, 20)
        Me.edCodice.TabIndex = 1
        Me.edCodice.VisualStyleManager = Me.VisualStyleManager1
        '
        'cmbListino
        '
        Me.cmbListino.ComboStyle = Janus.Windows.GridEX.ComboStyle.DropDownList
        cmbListino_DesignTimeLayout.LayoutString = resources.GetString("cmbListino_DesignTimeLayout.LayoutString")
        Me.cmbListino.DesignTimeLayout = cmbListino_DesignTimeLayout
        Me.cmbListino.DisplayMember = "Descrizione"
        Me.cmbListino.Location = New System.Drawing.Point(64, 20)
        Me.cmbListino.Name = "cmbListino"
        Me.cmbListino.SelectedIndex = -1
        Me.cmbListino.SelectedItem = Nothing
        Me.cmbListino.Size = New System.Drawing.Size(464, 20)
        Me.cmbListino.TabIndex = 0
        Me.cmbListino.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(12, 107)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(30, 13)
        Me.Label7.TabIndex = 43
        Me.Label7.Text = "Note"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(10, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Codice"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(5, 50)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 13)
        Me.Label8.TabIndex = 59
        Me.Label8.Text = "Negozio"
        '
        'chkNegozi
        '
        Me.chkNegozi.Location = New System.Drawing.Point(65, 45)
        Me.chkNegozi.Name = "chkNegozi"
        Me.chkNegozi.Size = New System.Drawing.Size(210, 20)
        Me.chkNegozi.TabIndex = 58
        Me.chkNegozi.Text = "UiComboBox1"
        '
        'ccADataT
        '
        Me.ccADataT.Checked = False
        Me.ccADataT.DropDownCalendar.Name = ""
        Me.ccADataT.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        Me.ccADataT.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccADataT.IsNullDate = True
        Me.ccADataT.Location = New System.Drawing.Point(242, 71)
        Me.ccADataT.Name = "ccADataT"
        Me.ccADataT.Size = New System.Drawing.Size(111, 21)
        Me.ccADataT.TabIndex = 55
        Me.ccADataT.TodayButtonText = "Oggi"
        Me.ccADataT.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        Me.ccADataT.VisualStyleManager = Me.VisualStyleManager1
        '
        'ccDaDataT
        '
        Me.ccDaDataT.Checked = False
        Me.ccDaDataT.DropDownCalendar.Name = ""
        Me.ccDaDataT.DropDownCalendar.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        Me.ccDaDataT.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccDaDataT.IsNullDate = True
        Me.ccDaDataT.Location = New System.Drawing.Point(62, 71)
        Me.ccDaDataT.Name = "ccDaDataT"
        Me.ccDaDataT.Size = New System.Drawing.Size(111, 21)
        Me.ccDaDataT.TabIndex = 54
        Me.ccDaDataT.TodayButtonText = "Oggi"
        Me.ccDaDataT.VisualStyle = Janus.Windows.CalendarCombo.VisualStyle.Office2007
        Me.ccDaDataT.VisualStyleManager = Me.VisualStyleManager1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(185, 75)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(44, 13)
        Me.Label14.TabIndex = 57
        Me.Label14.Text = "A data"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(5, 75)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(51, 13)
        Me.Label15.TabIndex = 56
        Me.Label15.Text = "Da data"
        '
        'dlgSelezionaListino
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(558, 219)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiPMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgSelezionaListino"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Seleziona Listino"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPMain.ResumeLayout(False)
        Me.uiPMainContainer.ResumeLayout(False)
        Me.uiPMainContainer.PerformLayout()
        CType(Me.cmbListino, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPMain As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPMainContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents edNote As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents cmbListino As Janus.Windows.GridEX.EditControls.MultiColumnCombo
    Friend WithEvents edDescrizione As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents edCodice As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents OK_Button As Janus.Windows.EditControls.UIButton
    Friend WithEvents VisualStyleManager1 As Janus.Windows.Common.VisualStyleManager
    Friend WithEvents Cancel_Button As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkNegozi As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents ccADataT As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents ccDaDataT As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label

End Class
