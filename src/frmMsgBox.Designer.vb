<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMsgBox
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMsgBox))
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.VisualStyleManager1 = New Janus.Windows.Common.VisualStyleManager(Me.components)
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanelBottini = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanelBottiniContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.btnNo = New Janus.Windows.EditControls.UIButton()
        Me.btnSi = New Janus.Windows.EditControls.UIButton()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        Me.uiPanelMessage = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanelMessageContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanelBottini, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelBottini.SuspendLayout()
        Me.uiPanelBottiniContainer.SuspendLayout()
        CType(Me.uiPanelMessage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanelMessage.SuspendLayout()
        Me.uiPanelMessageContainer.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMsg
        '
        Me.lblMsg.BackColor = System.Drawing.Color.Transparent
        Me.lblMsg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMsg.Location = New System.Drawing.Point(75, 0)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(449, 138)
        Me.lblMsg.TabIndex = 0
        Me.lblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.UiPanelManager1.AllowPanelDrag = False
        Me.UiPanelManager1.AllowPanelDrop = False
        Me.UiPanelManager1.AllowPanelResize = False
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
        'Design Time Panel Info:
        '
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("d276b376-abde-484b-91f2-edf3e9d31963"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(524, 167), True)
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("dd2d4b7c-50e9-41af-a674-0bcc101e0be0"), Janus.Windows.UI.Dock.PanelDockStyle.Bottom, New System.Drawing.Size(524, 52), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("dd2d4b7c-50e9-41af-a674-0bcc101e0be0"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("d276b376-abde-484b-91f2-edf3e9d31963"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPanelBottini
        '
        Me.uiPanelBottini.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanelBottini.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.uiPanelBottini.InnerContainer = Me.uiPanelBottiniContainer
        Me.uiPanelBottini.Location = New System.Drawing.Point(3, 170)
        Me.uiPanelBottini.Name = "uiPanelBottini"
        Me.uiPanelBottini.Size = New System.Drawing.Size(524, 52)
        Me.uiPanelBottini.TabIndex = 4
        Me.uiPanelBottini.Text = "Panel 0"
        '
        'uiPanelBottiniContainer
        '
        Me.uiPanelBottiniContainer.Controls.Add(Me.btnNo)
        Me.uiPanelBottiniContainer.Controls.Add(Me.btnSi)
        Me.uiPanelBottiniContainer.Controls.Add(Me.btnOK)
        Me.uiPanelBottiniContainer.Location = New System.Drawing.Point(0, 0)
        Me.uiPanelBottiniContainer.Name = "uiPanelBottiniContainer"
        Me.uiPanelBottiniContainer.Size = New System.Drawing.Size(524, 52)
        Me.uiPanelBottiniContainer.TabIndex = 0
        '
        'btnNo
        '
        Me.btnNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNo.Image = My.Resources.Resources.button_cancel_24
        Me.btnNo.Location = New System.Drawing.Point(160, 14)
        Me.btnNo.Name = "btnNo"
        Me.btnNo.Size = New System.Drawing.Size(87, 25)
        Me.btnNo.TabIndex = 1
        Me.btnNo.Text = "No"
        Me.btnNo.VisualStyleManager = Me.VisualStyleManager1
        '
        'btnSi
        '
        Me.btnSi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSi.Image = My.Resources.Resources.bottone_ok_24
        Me.btnSi.Location = New System.Drawing.Point(311, 14)
        Me.btnSi.Name = "btnSi"
        Me.btnSi.Size = New System.Drawing.Size(87, 25)
        Me.btnSi.TabIndex = 2
        Me.btnSi.Text = "Si"
        Me.btnSi.VisualStyleManager = Me.VisualStyleManager1
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(236, 14)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(87, 25)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyleManager = Me.VisualStyleManager1
        '
        'uiPanelMessage
        '
        Me.uiPanelMessage.ActiveCaptionFormatStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uiPanelMessage.ActiveCaptionFormatStyle.FontSize = 8.0!
        Me.uiPanelMessage.CaptionDoubleClickAction = Janus.Windows.UI.Dock.CaptionDoubleClickAction.None
        Me.uiPanelMessage.CaptionFormatStyle.FontSize = 10.0!
        Me.uiPanelMessage.CaptionHeight = 30
        Me.uiPanelMessage.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.uiPanelMessage.InnerContainer = Me.uiPanelMessageContainer
        Me.uiPanelMessage.Location = New System.Drawing.Point(3, 3)
        Me.uiPanelMessage.Name = "uiPanelMessage"
        Me.uiPanelMessage.Size = New System.Drawing.Size(524, 167)
        Me.uiPanelMessage.TabIndex = 4
        Me.uiPanelMessage.Text = "Messaggio"
        '
        'uiPanelMessageContainer
        '
        Me.uiPanelMessageContainer.Controls.Add(Me.lblMsg)
        Me.uiPanelMessageContainer.Controls.Add(Me.PictureBox1)
        Me.uiPanelMessageContainer.Location = New System.Drawing.Point(0, 29)
        Me.uiPanelMessageContainer.Name = "uiPanelMessageContainer"
        Me.uiPanelMessageContainer.Size = New System.Drawing.Size(524, 138)
        Me.uiPanelMessageContainer.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(75, 138)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'frmMsgBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(530, 225)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiPanelMessage)
        Me.Controls.Add(Me.uiPanelBottini)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmMsgBox"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Messaggio"
        Me.TopMost = True
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanelBottini, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelBottini.ResumeLayout(False)
        Me.uiPanelBottiniContainer.ResumeLayout(False)
        CType(Me.uiPanelMessage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanelMessage.ResumeLayout(False)
        Me.uiPanelMessageContainer.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents VisualStyleManager1 As Janus.Windows.Common.VisualStyleManager
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanelMessage As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanelMessageContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents uiPanelBottini As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanelBottiniContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnNo As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnSi As Janus.Windows.EditControls.UIButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
