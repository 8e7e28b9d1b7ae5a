<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelezioneStagioneAnagrafica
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
        Me.lblIntestazione = New System.Windows.Forms.Label()
        Me.lblStagione = New System.Windows.Forms.Label()
        Me.cmbStagione = New Janus.Windows.EditControls.UIComboBox()
        Me.lblAnno = New System.Windows.Forms.Label()
        Me.edAnno = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.lblDescrizione = New System.Windows.Forms.Label()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.SuspendLayout()
        '
        'lblIntestazione
        '
        Me.lblIntestazione.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIntestazione.Location = New System.Drawing.Point(12, 9)
        Me.lblIntestazione.Name = "lblIntestazione"
        Me.lblIntestazione.Size = New System.Drawing.Size(356, 30)
        Me.lblIntestazione.TabIndex = 0
        '
        'lblStagione
        '
        Me.lblStagione.AutoSize = True
        Me.lblStagione.Text = "Stagione"
        Me.lblStagione.Location = New System.Drawing.Point(12, 48)
        Me.lblStagione.Name = "lblStagione"
        Me.lblStagione.Size = New System.Drawing.Size(60, 13)
        Me.lblStagione.TabIndex = 1
        '
        'cmbStagione
        '
        Me.cmbStagione.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbStagione.Location = New System.Drawing.Point(80, 44)
        Me.cmbStagione.Name = "cmbStagione"
        Me.cmbStagione.Size = New System.Drawing.Size(150, 20)
        Me.cmbStagione.TabIndex = 2
        '
        'lblAnno
        '
        Me.lblAnno.AutoSize = True
        Me.lblAnno.Text = "Anno"
        Me.lblAnno.Location = New System.Drawing.Point(245, 48)
        Me.lblAnno.Name = "lblAnno"
        Me.lblAnno.Size = New System.Drawing.Size(40, 13)
        Me.lblAnno.TabIndex = 3
        '
        'edAnno
        '
        Me.edAnno.DecimalDigits = 0
        Me.edAnno.FormatString = "0000"
        Me.edAnno.Text = "0"
        Me.edAnno.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edAnno.Location = New System.Drawing.Point(290, 44)
        Me.edAnno.Name = "edAnno"
        Me.edAnno.Size = New System.Drawing.Size(78, 20)
        Me.edAnno.TabIndex = 4
        '
        'lblDescrizione
        '
        Me.lblDescrizione.Location = New System.Drawing.Point(12, 74)
        Me.lblDescrizione.Name = "lblDescrizione"
        Me.lblDescrizione.Size = New System.Drawing.Size(356, 50)
        Me.lblDescrizione.TabIndex = 5
        '
        'btnOK
        '
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Text = "OK"
        Me.btnOK.Location = New System.Drawing.Point(164, 134)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 24)
        Me.btnOK.TabIndex = 6
        '
        'btnAnnulla
        '
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.Location = New System.Drawing.Point(269, 134)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 24)
        Me.btnAnnulla.TabIndex = 7
        '
        'frmSelezioneStagioneAnagrafica
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(380, 170)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblIntestazione)
        Me.Controls.Add(Me.lblStagione)
        Me.Controls.Add(Me.cmbStagione)
        Me.Controls.Add(Me.lblAnno)
        Me.Controls.Add(Me.edAnno)
        Me.Controls.Add(Me.lblDescrizione)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnAnnulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelezioneStagioneAnagrafica"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Stagione"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblIntestazione As System.Windows.Forms.Label
    Friend WithEvents lblStagione As System.Windows.Forms.Label
    Friend WithEvents cmbStagione As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents lblAnno As System.Windows.Forms.Label
    Friend WithEvents edAnno As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents lblDescrizione As System.Windows.Forms.Label
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
End Class
