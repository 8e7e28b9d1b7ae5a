<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCodiceArticolo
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
        Me.lblCodice = New System.Windows.Forms.Label()
        Me.txtCodice = New System.Windows.Forms.TextBox()
        Me.chkUsaStagioneArticolo = New Janus.Windows.EditControls.UICheckBox()
        Me.edAnno = New System.Windows.Forms.TextBox()
        Me.cmbStagione = New Janus.Windows.EditControls.UIComboBox()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.SuspendLayout()
        '
        'lblCodice
        '
        Me.lblCodice.AutoSize = True
        Me.lblCodice.Text = "Articolo"
        Me.lblCodice.Location = New System.Drawing.Point(12, 16)
        Me.lblCodice.Name = "lblCodice"
        Me.lblCodice.Size = New System.Drawing.Size(60, 13)
        Me.lblCodice.TabIndex = 0
        '
        'txtCodice
        '
        Me.txtCodice.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodice.Location = New System.Drawing.Point(80, 12)
        Me.txtCodice.Name = "txtCodice"
        Me.txtCodice.Size = New System.Drawing.Size(288, 20)
        Me.txtCodice.TabIndex = 1
        '
        'chkUsaStagioneArticolo
        '
        Me.chkUsaStagioneArticolo.Text = "Solo la stagione"
        Me.chkUsaStagioneArticolo.Location = New System.Drawing.Point(12, 44)
        Me.chkUsaStagioneArticolo.Name = "chkUsaStagioneArticolo"
        Me.chkUsaStagioneArticolo.Size = New System.Drawing.Size(170, 20)
        Me.chkUsaStagioneArticolo.TabIndex = 2
        '
        'edAnno
        '
        Me.edAnno.MaxLength = 2
        Me.edAnno.Location = New System.Drawing.Point(190, 44)
        Me.edAnno.Name = "edAnno"
        Me.edAnno.Size = New System.Drawing.Size(40, 20)
        Me.edAnno.TabIndex = 3
        '
        'cmbStagione
        '
        Me.cmbStagione.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbStagione.Location = New System.Drawing.Point(238, 44)
        Me.cmbStagione.Name = "cmbStagione"
        Me.cmbStagione.Size = New System.Drawing.Size(130, 20)
        Me.cmbStagione.TabIndex = 4
        '
        'btnOK
        '
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Text = "OK"
        Me.btnOK.Location = New System.Drawing.Point(164, 104)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 24)
        Me.btnOK.TabIndex = 5
        '
        'btnAnnulla
        '
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.Location = New System.Drawing.Point(269, 104)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 24)
        Me.btnAnnulla.TabIndex = 6
        '
        'frmCodiceArticolo
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(380, 140)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblCodice)
        Me.Controls.Add(Me.txtCodice)
        Me.Controls.Add(Me.chkUsaStagioneArticolo)
        Me.Controls.Add(Me.edAnno)
        Me.Controls.Add(Me.cmbStagione)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnAnnulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCodiceArticolo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Codice Articolo"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCodice As System.Windows.Forms.Label
    Friend WithEvents txtCodice As System.Windows.Forms.TextBox
    Friend WithEvents chkUsaStagioneArticolo As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents edAnno As System.Windows.Forms.TextBox
    Friend WithEvents cmbStagione As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
End Class
