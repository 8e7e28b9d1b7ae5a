<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFidelity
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
        Me.lblCodice = New System.Windows.Forms.Label()
        Me.edCodice = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.lblCircuito = New System.Windows.Forms.Label()
        Me.cmbCircuito = New Janus.Windows.EditControls.UIComboBox()
        Me.lblRagioneSociale = New System.Windows.Forms.Label()
        Me.edRagioneSociale = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.lblTelefono = New System.Windows.Forms.Label()
        Me.edTelefono = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.lblCellulare = New System.Windows.Forms.Label()
        Me.edCellulare = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.edEmail = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.edNote = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.SuspendLayout()
        '
        'lblCodice
        '
        Me.lblCodice.AutoSize = True
        Me.lblCodice.BackColor = System.Drawing.Color.Transparent
        Me.lblCodice.Location = New System.Drawing.Point(12, 15)
        Me.lblCodice.Name = "lblCodice"
        Me.lblCodice.Size = New System.Drawing.Size(90, 13)
        Me.lblCodice.TabIndex = 0
        Me.lblCodice.Text = "Codice carta:"
        '
        'edCodice
        '
        Me.edCodice.MaxLength = 50
        Me.edCodice.Location = New System.Drawing.Point(120, 12)
        Me.edCodice.Name = "edCodice"
        Me.edCodice.Size = New System.Drawing.Size(200, 20)
        Me.edCodice.TabIndex = 1
        '
        'lblCircuito
        '
        Me.lblCircuito.AutoSize = True
        Me.lblCircuito.BackColor = System.Drawing.Color.Transparent
        Me.lblCircuito.Location = New System.Drawing.Point(12, 43)
        Me.lblCircuito.Name = "lblCircuito"
        Me.lblCircuito.Size = New System.Drawing.Size(90, 13)
        Me.lblCircuito.TabIndex = 2
        Me.lblCircuito.Text = "Circuito:"
        '
        'cmbCircuito
        '
        Me.cmbCircuito.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbCircuito.Location = New System.Drawing.Point(120, 40)
        Me.cmbCircuito.Name = "cmbCircuito"
        Me.cmbCircuito.Size = New System.Drawing.Size(200, 20)
        Me.cmbCircuito.TabIndex = 3
        '
        'lblRagioneSociale
        '
        Me.lblRagioneSociale.AutoSize = True
        Me.lblRagioneSociale.BackColor = System.Drawing.Color.Transparent
        Me.lblRagioneSociale.Location = New System.Drawing.Point(12, 71)
        Me.lblRagioneSociale.Name = "lblRagioneSociale"
        Me.lblRagioneSociale.Size = New System.Drawing.Size(100, 13)
        Me.lblRagioneSociale.TabIndex = 4
        Me.lblRagioneSociale.Text = "Ragione sociale:"
        '
        'edRagioneSociale
        '
        Me.edRagioneSociale.MaxLength = 150
        Me.edRagioneSociale.Location = New System.Drawing.Point(120, 68)
        Me.edRagioneSociale.Name = "edRagioneSociale"
        Me.edRagioneSociale.Size = New System.Drawing.Size(290, 20)
        Me.edRagioneSociale.TabIndex = 5
        '
        'lblTelefono
        '
        Me.lblTelefono.AutoSize = True
        Me.lblTelefono.BackColor = System.Drawing.Color.Transparent
        Me.lblTelefono.Location = New System.Drawing.Point(12, 99)
        Me.lblTelefono.Name = "lblTelefono"
        Me.lblTelefono.Size = New System.Drawing.Size(100, 13)
        Me.lblTelefono.TabIndex = 6
        Me.lblTelefono.Text = "Telefono:"
        '
        'edTelefono
        '
        Me.edTelefono.MaxLength = 50
        Me.edTelefono.Location = New System.Drawing.Point(120, 96)
        Me.edTelefono.Name = "edTelefono"
        Me.edTelefono.Size = New System.Drawing.Size(290, 20)
        Me.edTelefono.TabIndex = 7
        '
        'lblCellulare
        '
        Me.lblCellulare.AutoSize = True
        Me.lblCellulare.BackColor = System.Drawing.Color.Transparent
        Me.lblCellulare.Location = New System.Drawing.Point(12, 127)
        Me.lblCellulare.Name = "lblCellulare"
        Me.lblCellulare.Size = New System.Drawing.Size(100, 13)
        Me.lblCellulare.TabIndex = 8
        Me.lblCellulare.Text = "Cellulare:"
        '
        'edCellulare
        '
        Me.edCellulare.MaxLength = 50
        Me.edCellulare.Location = New System.Drawing.Point(120, 124)
        Me.edCellulare.Name = "edCellulare"
        Me.edCellulare.Size = New System.Drawing.Size(290, 20)
        Me.edCellulare.TabIndex = 9
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.BackColor = System.Drawing.Color.Transparent
        Me.lblEmail.Location = New System.Drawing.Point(12, 155)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(100, 13)
        Me.lblEmail.TabIndex = 10
        Me.lblEmail.Text = "E-mail:"
        '
        'edEmail
        '
        Me.edEmail.MaxLength = 100
        Me.edEmail.Location = New System.Drawing.Point(120, 152)
        Me.edEmail.Name = "edEmail"
        Me.edEmail.Size = New System.Drawing.Size(290, 20)
        Me.edEmail.TabIndex = 11
        '
        'lblNote
        '
        Me.lblNote.AutoSize = True
        Me.lblNote.BackColor = System.Drawing.Color.Transparent
        Me.lblNote.Location = New System.Drawing.Point(12, 183)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(100, 13)
        Me.lblNote.TabIndex = 12
        Me.lblNote.Text = "Note:"
        '
        'edNote
        '
        Me.edNote.MaxLength = 250
        Me.edNote.Location = New System.Drawing.Point(120, 180)
        Me.edNote.Name = "edNote"
        Me.edNote.Size = New System.Drawing.Size(290, 20)
        Me.edNote.TabIndex = 13
        '
        'btnOK
        '
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(244, 215)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 25)
        Me.btnOK.TabIndex = 14
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(330, 215)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(80, 25)
        Me.btnAnnulla.TabIndex = 15
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'frmFidelity
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(422, 252)
        Me.Controls.Add(Me.btnAnnulla)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.edNote)
        Me.Controls.Add(Me.lblNote)
        Me.Controls.Add(Me.edEmail)
        Me.Controls.Add(Me.lblEmail)
        Me.Controls.Add(Me.edCellulare)
        Me.Controls.Add(Me.lblCellulare)
        Me.Controls.Add(Me.edTelefono)
        Me.Controls.Add(Me.lblTelefono)
        Me.Controls.Add(Me.edRagioneSociale)
        Me.Controls.Add(Me.lblRagioneSociale)
        Me.Controls.Add(Me.cmbCircuito)
        Me.Controls.Add(Me.lblCircuito)
        Me.Controls.Add(Me.edCodice)
        Me.Controls.Add(Me.lblCodice)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFidelity"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "CARD"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCodice As System.Windows.Forms.Label
    Friend WithEvents edCodice As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblCircuito As System.Windows.Forms.Label
    Friend WithEvents cmbCircuito As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents lblRagioneSociale As System.Windows.Forms.Label
    Friend WithEvents edRagioneSociale As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblTelefono As System.Windows.Forms.Label
    Friend WithEvents edTelefono As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblCellulare As System.Windows.Forms.Label
    Friend WithEvents edCellulare As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents edEmail As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents edNote As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
End Class
