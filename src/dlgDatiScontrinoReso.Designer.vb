<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgDatiScontrinoReso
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgDatiScontrinoReso))
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanel0 = New Janus.Windows.UI.Dock.UIPanel
        Me.uiPanel0Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer
        Me.cmdAnnulla = New Janus.Windows.EditControls.UIButton
        Me.cmdTastiera = New Janus.Windows.EditControls.UIButton
        Me.edMatricolaRT = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.edChiusura = New Janus.Windows.GridEX.EditControls.EditBox
        Me.ccData = New Janus.Windows.CalendarCombo.CalendarCombo
        Me.Label1 = New System.Windows.Forms.Label
        Me.edNSCF = New Janus.Windows.GridEX.EditControls.EditBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnOK = New Janus.Windows.EditControls.UIButton
        Me.btnCerca = New Janus.Windows.EditControls.UIButton
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.uiPanel0.SuspendLayout()
        Me.uiPanel0Container.SuspendLayout()
        Me.SuspendLayout()
        '
        'UiPanelManager1
        '
        Me.UiPanelManager1.AllowPanelDrag = False
        Me.UiPanelManager1.AllowPanelDrop = False
        Me.UiPanelManager1.AllowPanelResize = False
        Me.UiPanelManager1.ContainerControl = Me
        Me.UiPanelManager1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2003
        Me.uiPanel0.Id = New System.Guid("f49ebaf6-b13e-42bf-a74a-76a589f5b689")
        Me.UiPanelManager1.Panels.Add(Me.uiPanel0)
        '
        'Design time panel info
        '
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("f49ebaf6-b13e-42bf-a74a-76a589f5b689"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(383, 319), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("f49ebaf6-b13e-42bf-a74a-76a589f5b689"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPanel0
        '
        Me.uiPanel0.CaptionVisible = Janus.Windows.UI.InheritableBoolean.[False]
        Me.uiPanel0.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.UseFormatStyle
        Me.uiPanel0.InnerContainer = Me.uiPanel0Container
        Me.uiPanel0.Location = New System.Drawing.Point(3, 3)
        Me.uiPanel0.Name = "uiPanel0"
        Me.uiPanel0.Size = New System.Drawing.Size(383, 319)
        Me.uiPanel0.TabIndex = 4
        Me.uiPanel0.Text = "Panel 0"
        '
        'uiPanel0Container
        '
        Me.uiPanel0Container.Controls.Add(Me.btnCerca)
        Me.uiPanel0Container.Controls.Add(Me.cmdAnnulla)
        Me.uiPanel0Container.Controls.Add(Me.cmdTastiera)
        Me.uiPanel0Container.Controls.Add(Me.edMatricolaRT)
        Me.uiPanel0Container.Controls.Add(Me.Label5)
        Me.uiPanel0Container.Controls.Add(Me.Label4)
        Me.uiPanel0Container.Controls.Add(Me.Label3)
        Me.uiPanel0Container.Controls.Add(Me.edChiusura)
        Me.uiPanel0Container.Controls.Add(Me.ccData)
        Me.uiPanel0Container.Controls.Add(Me.Label1)
        Me.uiPanel0Container.Controls.Add(Me.edNSCF)
        Me.uiPanel0Container.Controls.Add(Me.Label2)
        Me.uiPanel0Container.Controls.Add(Me.btnOK)
        Me.uiPanel0Container.Location = New System.Drawing.Point(1, 1)
        Me.uiPanel0Container.Name = "uiPanel0Container"
        Me.uiPanel0Container.Size = New System.Drawing.Size(381, 317)
        Me.uiPanel0Container.TabIndex = 0
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Image = Global.DorvoRio.My.Resources.Resources.button_cancel_24
        Me.cmdAnnulla.Location = New System.Drawing.Point(195, 286)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(83, 23)
        Me.cmdAnnulla.TabIndex = 5
        Me.cmdAnnulla.Text = "ANNULLA"
        Me.cmdAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'cmdTastiera
        '
        Me.cmdTastiera.Icon = CType(resources.GetObject("cmdTastiera.Icon"), System.Drawing.Icon)
        Me.cmdTastiera.Location = New System.Drawing.Point(13, 286)
        Me.cmdTastiera.Name = "cmdTastiera"
        Me.cmdTastiera.Size = New System.Drawing.Size(83, 23)
        Me.cmdTastiera.TabIndex = 6
        Me.cmdTastiera.Text = "Tastiera"
        Me.cmdTastiera.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'edMatricolaRT
        '
        Me.edMatricolaRT.BackColor = System.Drawing.Color.White
        Me.edMatricolaRT.ButtonFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edMatricolaRT.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.edMatricolaRT.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edMatricolaRT.Location = New System.Drawing.Point(81, 236)
        Me.edMatricolaRT.MaxLength = 0
        Me.edMatricolaRT.Name = "edMatricolaRT"
        Me.edMatricolaRT.Size = New System.Drawing.Size(218, 27)
        Me.edMatricolaRT.TabIndex = 3
        Me.edMatricolaRT.TextAlignment = Janus.Windows.GridEX.TextAlignment.Near
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(36, 206)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(297, 28)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Se lo scontrino è di un'altra cassa fiscale indicarne la matricola"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 28)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Chiusura"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(10, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 28)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Scontrino"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'edChiusura
        '
        Me.edChiusura.BackColor = System.Drawing.Color.White
        Me.edChiusura.ButtonFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edChiusura.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.edChiusura.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edChiusura.Location = New System.Drawing.Point(81, 81)
        Me.edChiusura.MaxLength = 0
        Me.edChiusura.Name = "edChiusura"
        Me.edChiusura.Size = New System.Drawing.Size(218, 27)
        Me.edChiusura.TabIndex = 1
        Me.edChiusura.TextAlignment = Janus.Windows.GridEX.TextAlignment.Near
        '
        'ccData
        '
        Me.ccData.DropDownCalendar.Name = ""
        Me.ccData.DropDownCalendar.WeekNumbers = True
        Me.ccData.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccData.IsNullDate = True
        Me.ccData.Location = New System.Drawing.Point(81, 163)
        Me.ccData.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.ccData.Name = "ccData"
        Me.ccData.Size = New System.Drawing.Size(218, 27)
        Me.ccData.TabIndex = 2
        Me.ccData.TodayButtonText = "Oggi"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(42, 129)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(297, 28)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Inserisci la DATA riportata nello SCONTRINO che stai rendendo."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'edNSCF
        '
        Me.edNSCF.BackColor = System.Drawing.Color.White
        Me.edNSCF.ButtonFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edNSCF.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.edNSCF.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edNSCF.Location = New System.Drawing.Point(81, 51)
        Me.edNSCF.MaxLength = 0
        Me.edNSCF.Name = "edNSCF"
        Me.edNSCF.Size = New System.Drawing.Size(218, 27)
        Me.edNSCF.TabIndex = 0
        Me.edNSCF.TextAlignment = Janus.Windows.GridEX.TextAlignment.Near
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(42, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(297, 28)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Inserisci il NUMERO riportato nello SCONTRINO che stai rendendo."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnOK
        '
        Me.btnOK.Image = Global.DorvoRio.My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(285, 286)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(83, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'btnCerca
        '
        Me.btnCerca.Image = Global.DorvoRio.My.Resources.Resources.search_24
        Me.btnCerca.Location = New System.Drawing.Point(100, 286)
        Me.btnCerca.Name = "btnCerca"
        Me.btnCerca.Size = New System.Drawing.Size(83, 23)
        Me.btnCerca.TabIndex = 27
        Me.btnCerca.Text = "Cerca"
        Me.btnCerca.VisualStyle = Janus.Windows.UI.VisualStyle.VS2005
        '
        'dlgDatiScontrinoReso
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdAnnulla
        Me.ClientSize = New System.Drawing.Size(389, 325)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiPanel0)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgDatiScontrinoReso"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "INSERISCI NUMERO e DATA dello SCONTRINO RESO"
        CType(Me.UiPanelManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.uiPanel0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.uiPanel0.ResumeLayout(False)
        Me.uiPanel0Container.ResumeLayout(False)
        Me.uiPanel0Container.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UiPanelManager1 As Janus.Windows.UI.Dock.UIPanelManager
    Friend WithEvents uiPanel0 As Janus.Windows.UI.Dock.UIPanel
    Friend WithEvents uiPanel0Container As Janus.Windows.UI.Dock.UIPanelInnerContainer
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents edNSCF As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents ccData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents edChiusura As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents edMatricolaRT As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdTastiera As Janus.Windows.EditControls.UIButton
    Friend WithEvents cmdAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnCerca As Janus.Windows.EditControls.UIButton
End Class
