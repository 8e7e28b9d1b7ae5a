<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgRichiestaNSCFiscale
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
    'Non modificarla con l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.UiPanelManager1 = New Janus.Windows.UI.Dock.UIPanelManager(Me.components)
        Me.uiPanel0 = New Janus.Windows.UI.Dock.UIPanel()
        Me.uiPanel0Container = New Janus.Windows.UI.Dock.UIPanelInnerContainer()
        Me.ccData = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.edNSCF = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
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
        Me.UiPanelManager1.VisualStyle = Janus.Windows.UI.Dock.PanelVisualStyle.Office2010
        Me.uiPanel0.Id = New System.Guid("f49ebaf6-b13e-42bf-a74a-76a589f5b689")
        Me.UiPanelManager1.Panels.Add(Me.uiPanel0)
        '
        'Design time panel info
        '
        Me.UiPanelManager1.BeginPanelInfo()
        Me.UiPanelManager1.AddDockPanelInfo(New System.Guid("f49ebaf6-b13e-42bf-a74a-76a589f5b689"), Janus.Windows.UI.Dock.PanelDockStyle.Fill, New System.Drawing.Size(383, 260), True)
        Me.UiPanelManager1.AddFloatingPanelInfo(New System.Guid("f49ebaf6-b13e-42bf-a74a-76a589f5b689"), New System.Drawing.Point(-1, -1), New System.Drawing.Size(-1, -1), False)
        Me.UiPanelManager1.EndPanelInfo()
        '
        'uiPanel0
        '
        Me.uiPanel0.CaptionVisible = Janus.Windows.UI.InheritableBoolean.True
        Me.uiPanel0.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.ControlContainer
        Me.uiPanel0.InnerContainer = Me.uiPanel0Container
        Me.uiPanel0.Location = New System.Drawing.Point(3, 3)
        Me.uiPanel0.Name = "uiPanel0"
        Me.uiPanel0.Size = New System.Drawing.Size(383, 260)
        Me.uiPanel0.TabIndex = 4
        Me.uiPanel0.Text = "Panel 0"
        '
        'uiPanel0Container
        '
        Me.uiPanel0Container.Controls.Add(Me.ccData)
        Me.uiPanel0Container.Controls.Add(Me.Label1)
        Me.uiPanel0Container.Controls.Add(Me.edNSCF)
        Me.uiPanel0Container.Controls.Add(Me.Label2)
        Me.uiPanel0Container.Controls.Add(Me.btnAnnulla)
        Me.uiPanel0Container.Controls.Add(Me.btnOK)
        Me.uiPanel0Container.Location = New System.Drawing.Point(1, 1)
        Me.uiPanel0Container.Name = "uiPanel0Container"
        Me.uiPanel0Container.Size = New System.Drawing.Size(381, 258)
        Me.uiPanel0Container.TabIndex = 0
        '
        'ccData
        '
        Me.ccData.DropDownCalendar.WeekNumbers = True
        Me.ccData.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccData.IsNullDate = True
        Me.ccData.Location = New System.Drawing.Point(81, 149)
        Me.ccData.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.ccData.Name = "ccData"
        Me.ccData.Size = New System.Drawing.Size(218, 27)
        Me.ccData.TabIndex = 1
        Me.ccData.TodayButtonText = "Oggi"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(42, 107)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(297, 28)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Inserisci la DATA riportata nello SCONTRINO che stai fatturando."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'edNSCF
        '
        Me.edNSCF.BackColor = System.Drawing.Color.White
        Me.edNSCF.ButtonFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edNSCF.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.edNSCF.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edNSCF.Location = New System.Drawing.Point(81, 61)
        Me.edNSCF.MaxLength = 9
        Me.edNSCF.Name = "edNSCF"
        Me.edNSCF.Size = New System.Drawing.Size(218, 27)
        Me.edNSCF.TabIndex = 0
        Me.edNSCF.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(42, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(297, 28)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Inserisci il NUMERO riportato nello SCONTRINO che stai fatturando."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAnnulla
        '
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(273, 212)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(83, 23)
        Me.btnAnnulla.TabIndex = 3
        Me.btnAnnulla.Text = "Annulla "
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'btnOK
        '
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(184, 212)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(83, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2010
        '
        'dlgRichiestaNSCFiscale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(389, 266)
        Me.ControlBox = False
        Me.Controls.Add(Me.uiPanel0)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgRichiestaNSCFiscale"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "CONFERMA/INSERIMENTO NUMERO e DATA SCONTRINO"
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
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents edNSCF As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents ccData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
