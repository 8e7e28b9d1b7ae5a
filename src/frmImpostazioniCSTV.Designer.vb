<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImpostazioniCSTV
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
        Me.components = New System.ComponentModel.Container()
        Dim JanusColorScheme1 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme()
        Me.VisualStyleManager1 = New Janus.Windows.Common.VisualStyleManager(Me.components)
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanelBottini = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanelBottiniContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        Me.uiPanelMessage = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanelMessageContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPassword = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtUsername = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtIstanza = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.txtServer = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDatabase = New Janus.Windows.GridEX.EditControls.EditBox()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanelBottini, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelBottini.SuspendLayout()
        Me.uiPanelBottiniContainer.SuspendLayout()
        CType(Me.uiPanelMessage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelMessage.SuspendLayout()
        Me.uiPanelMessageContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'VisualStyleManager1
        '
        JanusColorScheme1.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        JanusColorScheme1.Name = "Scheme0"
        JanusColorScheme1.Office2007CustomColor = System.Drawing.Color.Empty
        JanusColorScheme1.VisualStyle = Janus.Windows.Common.VisualStyle.Office2007
        Me.VisualStyleManager1.ColorSchemes.Add(JanusColorScheme1)
        Me.VisualStyleManager1.DefaultColorScheme = "Scheme0"
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.UiPanelManager1.DefaultPanelSettings.AutoHideButtonVisible = False
        Me.UiPanelManager1.DefaultPanelSettings.BorderCaption = False
        Me.UiPanelManager1.DefaultPanelSettings.BorderPanel = False
        Me.UiPanelManager1.DefaultPanelSettings.CloseButtonVisible = False
        Me.UiPanelManager1.SplitterSize = 0
        Me.UiPanelManager1.VisualStyleManager = Me.VisualStyleManager1
        Me.uiPanelBottini.Id = New System.Guid("dd2d4b7c-50e9-41af-a674-0bcc101e0be0")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelBottini)
        Me.uiPanelMessage.Id = New System.Guid("d276b376-abde-484b-91f2-edf3e9d31963")
        Me.UiPanelManager1.Panels.Add(Me.uiPanelMessage)
        '
        'Design Time Panel Info
        '
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("d276b376-abde-484b-91f2-edf3e9d31963"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(435, 123), True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("dd2d4b7c-50e9-41af-a674-0bcc101e0be0"), Janus.Windows.UI.Dock.PanelDockStyle.Bottom, New System.Drawing.Size(435, 48), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("dd2d4b7c-50e9-41af-a674-0bcc101e0be0"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("d276b376-abde-484b-91f2-edf3e9d31963"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPanelBottini
        '
        Me.uiPanelBottini.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelBottini.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.uiPanelBottini.InnerContainer = Me.uiPanelBottiniContainer
        Me.uiPanelBottini.Location = New System.Drawing.Point(3, 126)
        Me.uiPanelBottini.Name = "uiPanelBottini"
        Me.uiPanelBottini.Size = New System.Drawing.Size(435, 48)
        Me.uiPanelBottini.TabIndex = 4
        Me.uiPanelBottini.Text = "Panel 0"
        '
        'uiPanelBottiniContainer
        '
        Me.uiPanelBottiniContainer.Controls.Add(Me.btnAnnulla)
        Me.uiPanelBottiniContainer.Controls.Add(Me.btnOK)
        Me.uiPanelBottiniContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiPanelBottiniContainer.Name = "uiPanelBottiniContainer"
        Me.uiPanelBottiniContainer.Size = New System.Drawing.Size(435, 48)
        Me.uiPanelBottiniContainer.TabIndex = 0
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_32
        Me.btnAnnulla.Location = New System.Drawing.Point(320, 10)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(100, 23)
        Me.btnAnnulla.TabIndex = 5
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.TabletPC
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.button_ok_32
        Me.btnOK.Location = New System.Drawing.Point(210, 10)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyleManager = Me.VisualStyleManager1
        '
        'uiPanelMessage
        '
        Me.uiPanelMessage.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelMessage.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.uiPanelMessage.InnerContainer = Me.uiPanelMessageContainer
        Me.uiPanelMessage.Location = New System.Drawing.Point(3, 3)
        Me.uiPanelMessage.Name = "uiPanelMessage"
        Me.uiPanelMessage.Size = New System.Drawing.Size(435, 123)
        Me.uiPanelMessage.TabIndex = 4
        Me.uiPanelMessage.Text = "Panel 0"
        '
        'uiPanelMessageContainer
        '
        Me.uiPanelMessageContainer.Controls.Add(Me.Label5)
        Me.uiPanelMessageContainer.Controls.Add(Me.txtDatabase)
        Me.uiPanelMessageContainer.Controls.Add(Me.Label4)
        Me.uiPanelMessageContainer.Controls.Add(Me.Label3)
        Me.uiPanelMessageContainer.Controls.Add(Me.Label2)
        Me.uiPanelMessageContainer.Controls.Add(Me.Label1)
        Me.uiPanelMessageContainer.Controls.Add(Me.txtPassword)
        Me.uiPanelMessageContainer.Controls.Add(Me.txtUsername)
        Me.uiPanelMessageContainer.Controls.Add(Me.txtIstanza)
        Me.uiPanelMessageContainer.Controls.Add(Me.txtServer)
        Me.uiPanelMessageContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiPanelMessageContainer.Name = "uiPanelMessageContainer"
        Me.uiPanelMessageContainer.Size = New System.Drawing.Size(435, 123)
        Me.uiPanelMessageContainer.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(230, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Password"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(10, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "UserName"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(10, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Istanza"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(10, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Server"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(310, 100)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(110, 21)
        Me.txtPassword.TabIndex = 3
        Me.txtPassword.Text = ""
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(110, 100)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(100, 21)
        Me.txtUsername.TabIndex = 2
        Me.txtUsername.Text = "sa"
        '
        'txtIstanza
        '
        Me.txtIstanza.Location = New System.Drawing.Point(110, 40)
        Me.txtIstanza.Name = "txtIstanza"
        Me.txtIstanza.Size = New System.Drawing.Size(310, 21)
        Me.txtIstanza.TabIndex = 1
        '
        'txtServer
        '
        Me.txtServer.Location = New System.Drawing.Point(110, 10)
        Me.txtServer.Name = "txtServer"
        Me.txtServer.Size = New System.Drawing.Size(310, 21)
        Me.txtServer.TabIndex = 0
        Me.txtServer.Text = "(local)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(10, 70)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Database"
        '
        'txtDatabase
        '
        Me.txtDatabase.Location = New System.Drawing.Point(110, 70)
        Me.txtDatabase.Name = "txtDatabase"
        Me.txtDatabase.Size = New System.Drawing.Size(310, 21)
        Me.txtDatabase.TabIndex = 8
        Me.txtDatabase.Text = "benemag"
        '
        'frmImpostazioniCSTV
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(441, 177)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiPanelMessage)
        Me.Controls.Add(Me.uiPanelBottini)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmImpostazioniCSTV"
        Me.Text = "Messaggio:"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanelBottini, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelBottini.ResumeLayout(False)
        Me.uiPanelBottiniContainer.ResumeLayout(False)
        CType(Me.uiPanelMessage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelMessage.ResumeLayout(False)
        Me.uiPanelMessageContainer.ResumeLayout(False)
        Me.uiPanelMessageContainer.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents VisualStyleManager1 As Janus.Windows.Common.VisualStyleManager
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanelMessage As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanelMessageContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiPanelBottini As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanelBottiniContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents txtUsername As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents txtIstanza As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents txtServer As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDatabase As Janus.Windows.GridEX.EditControls.EditBox
End Class
