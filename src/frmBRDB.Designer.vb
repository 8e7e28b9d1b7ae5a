<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBRDB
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
        Me.components = New System.ComponentModel.Container()
        Me.lblDatabase = New System.Windows.Forms.Label()
        Me.lblServer = New System.Windows.Forms.Label()
        Me.txtFileName = New System.Windows.Forms.TextBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.txtPwd = New System.Windows.Forms.TextBox()
        Me.lblPWD = New System.Windows.Forms.Label()
        Me.txtUID = New System.Windows.Forms.TextBox()
        Me.lblUID = New System.Windows.Forms.Label()
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiMain = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiMainContainer = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.btnOpenFile = New Janus.Windows.EditControls.UIButton()
        Me.btnConnetti = New Janus.Windows.EditControls.UIButton()
        Me.btnSearch = New Janus.Windows.EditControls.UIButton()
        Me.btnInviaFTP = New Janus.Windows.EditControls.UIButton()
        Me.btnRestore = New Janus.Windows.EditControls.UIButton()
        Me.btnVerify = New Janus.Windows.EditControls.UIButton()
        Me.btnBackup = New Janus.Windows.EditControls.UIButton()
        Me.chkIncremental = New Janus.Windows.EditControls.UICheckBox()
        Me.chkSSPI = New Janus.Windows.EditControls.UICheckBox()
        Me.cboServers = New Janus.Windows.EditControls.UIComboBox()
        Me.cboDatabase = New Janus.Windows.EditControls.UIComboBox()
        Me.progressBar1 = New Janus.Windows.EditControls.UIProgressBar()
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiMain.SuspendLayout()
        Me.uiMainContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblDatabase
        '
        Me.lblDatabase.AutoSize = True
        Me.lblDatabase.BackColor = System.Drawing.Color.Transparent
        Me.lblDatabase.Location = New System.Drawing.Point(11, 142)
        Me.lblDatabase.Name = "lblDatabase"
        Me.lblDatabase.Size = New System.Drawing.Size(53, 13)
        Me.lblDatabase.TabIndex = 39
        Me.lblDatabase.Text = "&Database"
        '
        'lblServer
        '
        Me.lblServer.AutoSize = True
        Me.lblServer.BackColor = System.Drawing.Color.Transparent
        Me.lblServer.Location = New System.Drawing.Point(9, 10)
        Me.lblServer.Margin = New System.Windows.Forms.Padding(3, 3, 3, 2)
        Me.lblServer.Name = "lblServer"
        Me.lblServer.Size = New System.Drawing.Size(41, 13)
        Me.lblServer.TabIndex = 34
        Me.lblServer.Text = "&Server:"
        '
        'txtFileName
        '
        Me.txtFileName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFileName.Location = New System.Drawing.Point(12, 209)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(209, 20)
        Me.txtFileName.TabIndex = 26
        Me.txtFileName.Text = "c:\DataBase.bak"
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.BackColor = System.Drawing.Color.Transparent
        Me.label3.Location = New System.Drawing.Point(11, 193)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(23, 13)
        Me.label3.TabIndex = 25
        Me.label3.Text = "File"
        '
        'txtPwd
        '
        Me.txtPwd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPwd.Enabled = False
        Me.txtPwd.Location = New System.Drawing.Point(58, 101)
        Me.txtPwd.Name = "txtPwd"
        Me.txtPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPwd.Size = New System.Drawing.Size(130, 20)
        Me.txtPwd.TabIndex = 45
        Me.txtPwd.UseSystemPasswordChar = True
        '
        'lblPWD
        '
        Me.lblPWD.AutoSize = True
        Me.lblPWD.BackColor = System.Drawing.Color.Transparent
        Me.lblPWD.Enabled = False
        Me.lblPWD.Location = New System.Drawing.Point(11, 101)
        Me.lblPWD.Name = "lblPWD"
        Me.lblPWD.Size = New System.Drawing.Size(33, 13)
        Me.lblPWD.TabIndex = 44
        Me.lblPWD.Text = "PWD"
        '
        'txtUID
        '
        Me.txtUID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUID.Enabled = False
        Me.txtUID.Location = New System.Drawing.Point(58, 75)
        Me.txtUID.Name = "txtUID"
        Me.txtUID.Size = New System.Drawing.Size(130, 20)
        Me.txtUID.TabIndex = 43
        '
        'lblUID
        '
        Me.lblUID.AutoSize = True
        Me.lblUID.BackColor = System.Drawing.Color.Transparent
        Me.lblUID.Enabled = False
        Me.lblUID.Location = New System.Drawing.Point(11, 75)
        Me.lblUID.Name = "lblUID"
        Me.lblUID.Size = New System.Drawing.Size(26, 13)
        Me.lblUID.TabIndex = 42
        Me.lblUID.Text = "UID"
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.ContainerControl = Me
        Me.UiPanelManager1.VisualStyle = CType(4, Janus.Windows.UI.Dock.PanelVisualStyle)
        Me.uiMain.Id = New System.Guid("9e9894a8-339f-4cd4-9e17-762aec5df161")
        Me.UiPanelManager1.Panels.Add(Me.uiMain)
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("9e9894a8-339f-4cd4-9e17-762aec5df161"), CType(4, Janus.Windows.UI.Dock.PanelDockStyle), New System.Drawing.Size(262, 360), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("9e9894a8-339f-4cd4-9e17-762aec5df161"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiMain
        '
        Me.uiMain.AutoHideButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiMain.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiMain.CloseButtonVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiMain.InnerAreaStyle = CType(2, Janus.Windows.UI.Dock.PanelInnerAreaStyle)
        Me.uiMain.InnerContainer = Me.uiMainContainer
        Me.uiMain.Location = New System.Drawing.Point(3, 3)
        Me.uiMain.Name = "uiMain"
        Me.uiMain.Size = New System.Drawing.Size(262, 360)
        Me.uiMain.TabIndex = 4
        Me.uiMain.Text = "Main"
        '
        'uiMainContainer
        '
        Me.uiMainContainer.Controls.Add(Me.progressBar1)
        Me.uiMainContainer.Controls.Add(Me.btnOpenFile)
        Me.uiMainContainer.Controls.Add(Me.btnConnetti)
        Me.uiMainContainer.Controls.Add(Me.btnSearch)
        Me.uiMainContainer.Controls.Add(Me.btnInviaFTP)
        Me.uiMainContainer.Controls.Add(Me.btnRestore)
        Me.uiMainContainer.Controls.Add(Me.btnVerify)
        Me.uiMainContainer.Controls.Add(Me.btnBackup)
        Me.uiMainContainer.Controls.Add(Me.chkIncremental)
        Me.uiMainContainer.Controls.Add(Me.chkSSPI)
        Me.uiMainContainer.Controls.Add(Me.cboServers)
        Me.uiMainContainer.Controls.Add(Me.cboDatabase)
        Me.uiMainContainer.Controls.Add(Me.label3)
        Me.uiMainContainer.Controls.Add(Me.txtFileName)
        Me.uiMainContainer.Controls.Add(Me.lblServer)
        Me.uiMainContainer.Controls.Add(Me.lblDatabase)
        Me.uiMainContainer.Controls.Add(Me.txtUID)
        Me.uiMainContainer.Controls.Add(Me.lblUID)
        Me.uiMainContainer.Controls.Add(Me.lblPWD)
        Me.uiMainContainer.Controls.Add(Me.txtPwd)
        Me.uiMainContainer.Location = New System.Drawing.Point(1, 1)
        Me.uiMainContainer.Name = "uiMainContainer"
        Me.uiMainContainer.Size = New System.Drawing.Size(260, 358)
        Me.uiMainContainer.TabIndex = 0
        '
        'btnOpenFile
        '
        Me.btnOpenFile.Location = New System.Drawing.Point(223, 208)
        Me.btnOpenFile.Name = "btnOpenFile"
        Me.btnOpenFile.Size = New System.Drawing.Size(26, 21)
        Me.btnOpenFile.TabIndex = 57
        Me.btnOpenFile.Text = "..."
        Me.btnOpenFile.VisualStyle = CType(5, Janus.Windows.UI.VisualStyle)
        '
        'btnConnetti
        '
        Me.btnConnetti.Location = New System.Drawing.Point(192, 100)
        Me.btnConnetti.Name = "btnConnetti"
        Me.btnConnetti.Size = New System.Drawing.Size(57, 21)
        Me.btnConnetti.TabIndex = 56
        Me.btnConnetti.Text = "Connetti"
        Me.btnConnetti.VisualStyle = CType(5, Janus.Windows.UI.VisualStyle)
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(223, 26)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(26, 21)
        Me.btnSearch.TabIndex = 55
        Me.btnSearch.Text = "..."
        Me.btnSearch.VisualStyle = CType(5, Janus.Windows.UI.VisualStyle)
        '
        'btnInviaFTP
        '
        Me.btnInviaFTP.Location = New System.Drawing.Point(191, 272)
        Me.btnInviaFTP.Name = "btnInviaFTP"
        Me.btnInviaFTP.Size = New System.Drawing.Size(58, 44)
        Me.btnInviaFTP.TabIndex = 54
        Me.btnInviaFTP.Text = "Invia a FTP"
        Me.btnInviaFTP.VisualStyle = CType(5, Janus.Windows.UI.VisualStyle)
        '
        'btnRestore
        '
        Me.btnRestore.Location = New System.Drawing.Point(72, 272)
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.Size = New System.Drawing.Size(58, 44)
        Me.btnRestore.TabIndex = 53
        Me.btnRestore.Text = "Ripristino"
        Me.btnRestore.VisualStyle = CType(5, Janus.Windows.UI.VisualStyle)
        '
        'btnVerify
        '
        Me.btnVerify.Location = New System.Drawing.Point(132, 272)
        Me.btnVerify.Name = "btnVerify"
        Me.btnVerify.Size = New System.Drawing.Size(58, 44)
        Me.btnVerify.TabIndex = 52
        Me.btnVerify.Text = "Verfica Backup"
        Me.btnVerify.VisualStyle = CType(5, Janus.Windows.UI.VisualStyle)
        '
        'btnBackup
        '
        Me.btnBackup.Location = New System.Drawing.Point(12, 272)
        Me.btnBackup.Name = "btnBackup"
        Me.btnBackup.Size = New System.Drawing.Size(58, 44)
        Me.btnBackup.TabIndex = 51
        Me.btnBackup.Text = "Backup"
        Me.btnBackup.VisualStyle = CType(5, Janus.Windows.UI.VisualStyle)
        '
        'chkIncremental
        '
        Me.chkIncremental.BackColor = System.Drawing.Color.Transparent
        Me.chkIncremental.Location = New System.Drawing.Point(12, 235)
        Me.chkIncremental.Name = "chkIncremental"
        Me.chkIncremental.Size = New System.Drawing.Size(104, 23)
        Me.chkIncremental.TabIndex = 50
        Me.chkIncremental.Text = "Incrementale"
        Me.chkIncremental.VisualStyle = CType(5, Janus.Windows.UI.VisualStyle)
        '
        'chkSSPI
        '
        Me.chkSSPI.BackColor = System.Drawing.Color.Transparent
        Me.chkSSPI.Checked = True
        Me.chkSSPI.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSSPI.Location = New System.Drawing.Point(12, 52)
        Me.chkSSPI.Name = "chkSSPI"
        Me.chkSSPI.Size = New System.Drawing.Size(180, 17)
        Me.chkSSPI.TabIndex = 49
        Me.chkSSPI.Text = "Usa autentificazione di Windows"
        Me.chkSSPI.VisualStyle = CType(5, Janus.Windows.UI.VisualStyle)
        '
        'cboServers
        '
        Me.cboServers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboServers.Location = New System.Drawing.Point(12, 26)
        Me.cboServers.Name = "cboServers"
        Me.cboServers.Size = New System.Drawing.Size(209, 20)
        Me.cboServers.TabIndex = 48
        Me.cboServers.VisualStyle = CType(5, Janus.Windows.UI.VisualStyle)
        '
        'cboDatabase
        '
        Me.cboDatabase.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboDatabase.Location = New System.Drawing.Point(12, 158)
        Me.cboDatabase.Name = "cboDatabase"
        Me.cboDatabase.Size = New System.Drawing.Size(209, 20)
        Me.cboDatabase.TabIndex = 47
        Me.cboDatabase.VisualStyle = CType(5, Janus.Windows.UI.VisualStyle)
        '
        'progressBar1
        '
        Me.progressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.progressBar1.Location = New System.Drawing.Point(12, 325)
        Me.progressBar1.Name = "progressBar1"
        Me.progressBar1.ShowPercentage = True
        Me.progressBar1.Size = New System.Drawing.Size(237, 23)
        Me.progressBar1.TabIndex = 58
        Me.progressBar1.VisualStyle = CType(5, Janus.Windows.UI.VisualStyle)
        '
        'frmBRDB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(268, 366)
        Me.Controls.Add(Me.uiMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmBRDB"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Backup / Restore --> Data Base"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiMain.ResumeLayout(False)
        Me.uiMainContainer.ResumeLayout(False)
        Me.uiMainContainer.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents lblDatabase As System.Windows.Forms.Label
    Private WithEvents lblServer As System.Windows.Forms.Label
    Private WithEvents txtFileName As System.Windows.Forms.TextBox
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents txtPwd As System.Windows.Forms.TextBox
    Private WithEvents lblPWD As System.Windows.Forms.Label
    Private WithEvents txtUID As System.Windows.Forms.TextBox
    Private WithEvents lblUID As System.Windows.Forms.Label
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiMain As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiMainContainer As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents chkSSPI As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents cboServers As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cboDatabase As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents btnInviaFTP As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnRestore As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnVerify As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnBackup As Janus.Windows.EditControls.UIButton
    Friend WithEvents chkIncremental As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents btnOpenFile As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnConnetti As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnSearch As Janus.Windows.EditControls.UIButton
    Friend WithEvents progressBar1 As Janus.Windows.EditControls.UIProgressBar
End Class
