<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImpostazioni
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
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblNegozio = New System.Windows.Forms.Label()
        Me.cmbIDNegozio = New Janus.Windows.EditControls.UIComboBox()
        Me.lblStagione = New System.Windows.Forms.Label()
        Me.cmbStagione = New Janus.Windows.EditControls.UIComboBox()
        Me.edAnnoStagione = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.lblCassa = New System.Windows.Forms.Label()
        Me.edCassaPredefinita = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.SuspendLayout()
        '
        'lblNegozio
        '
        Me.lblNegozio.AutoSize = True
        Me.lblNegozio.Text = "Negozio"
        Me.lblNegozio.Location = New System.Drawing.Point(12, 16)
        Me.lblNegozio.Name = "lblNegozio"
        Me.lblNegozio.Size = New System.Drawing.Size(100, 13)
        Me.lblNegozio.TabIndex = 0
        '
        'cmbIDNegozio
        '
        Me.cmbIDNegozio.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbIDNegozio.Location = New System.Drawing.Point(130, 12)
        Me.cmbIDNegozio.Name = "cmbIDNegozio"
        Me.cmbIDNegozio.Size = New System.Drawing.Size(258, 20)
        Me.cmbIDNegozio.TabIndex = 1
        '
        'lblStagione
        '
        Me.lblStagione.AutoSize = True
        Me.lblStagione.Text = "Stagione corrente"
        Me.lblStagione.Location = New System.Drawing.Point(12, 46)
        Me.lblStagione.Name = "lblStagione"
        Me.lblStagione.Size = New System.Drawing.Size(100, 13)
        Me.lblStagione.TabIndex = 2
        '
        'cmbStagione
        '
        Me.cmbStagione.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbStagione.Location = New System.Drawing.Point(130, 42)
        Me.cmbStagione.Name = "cmbStagione"
        Me.cmbStagione.Size = New System.Drawing.Size(170, 20)
        Me.cmbStagione.TabIndex = 3
        '
        'edAnnoStagione
        '
        Me.edAnnoStagione.DecimalDigits = 0
        Me.edAnnoStagione.FormatString = "0000"
        Me.edAnnoStagione.Text = "0"
        Me.edAnnoStagione.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edAnnoStagione.Location = New System.Drawing.Point(308, 42)
        Me.edAnnoStagione.Name = "edAnnoStagione"
        Me.edAnnoStagione.Size = New System.Drawing.Size(80, 20)
        Me.edAnnoStagione.TabIndex = 4
        '
        'lblCassa
        '
        Me.lblCassa.AutoSize = True
        Me.lblCassa.Text = "Cassa predefinita"
        Me.lblCassa.Location = New System.Drawing.Point(12, 76)
        Me.lblCassa.Name = "lblCassa"
        Me.lblCassa.Size = New System.Drawing.Size(100, 13)
        Me.lblCassa.TabIndex = 5
        '
        'edCassaPredefinita
        '
        Me.edCassaPredefinita.DecimalDigits = 0
        Me.edCassaPredefinita.Text = "0"
        Me.edCassaPredefinita.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edCassaPredefinita.Location = New System.Drawing.Point(130, 72)
        Me.edCassaPredefinita.Name = "edCassaPredefinita"
        Me.edCassaPredefinita.Size = New System.Drawing.Size(80, 20)
        Me.edCassaPredefinita.TabIndex = 6
        '
        'btnOK
        '
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Text = "OK"
        Me.btnOK.Location = New System.Drawing.Point(184, 134)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 24)
        Me.btnOK.TabIndex = 7
        '
        'btnAnnulla
        '
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.Location = New System.Drawing.Point(289, 134)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 24)
        Me.btnAnnulla.TabIndex = 8
        '
        'frmImpostazioni
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(400, 170)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblNegozio)
        Me.Controls.Add(Me.cmbIDNegozio)
        Me.Controls.Add(Me.lblStagione)
        Me.Controls.Add(Me.cmbStagione)
        Me.Controls.Add(Me.edAnnoStagione)
        Me.Controls.Add(Me.lblCassa)
        Me.Controls.Add(Me.edCassaPredefinita)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnAnnulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImpostazioni"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Impostazioni Generali"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblNegozio As System.Windows.Forms.Label
    Friend WithEvents cmbIDNegozio As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents lblStagione As System.Windows.Forms.Label
    Friend WithEvents cmbStagione As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents edAnnoStagione As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents lblCassa As System.Windows.Forms.Label
    Friend WithEvents edCassaPredefinita As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
End Class
