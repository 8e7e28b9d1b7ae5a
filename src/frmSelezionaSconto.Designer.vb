<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelezionaSconto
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
        Me.gbSconto = New Janus.Windows.EditControls.UIGroupBox()
        Me.btnSconto1 = New Janus.Windows.EditControls.UIButton()
        Me.btnSconto2 = New Janus.Windows.EditControls.UIButton()
        Me.edSconto3 = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.btnSconto3 = New Janus.Windows.EditControls.UIButton()
        Me.btnNoSconto = New Janus.Windows.EditControls.UIButton()
        Me.chkScontoComposto = New Janus.Windows.EditControls.UICheckBox()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        CType(Me.gbSconto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSconto.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbSconto
        '
        Me.gbSconto.Controls.Add(Me.btnSconto1)
        Me.gbSconto.Controls.Add(Me.btnSconto2)
        Me.gbSconto.Controls.Add(Me.edSconto3)
        Me.gbSconto.Controls.Add(Me.btnSconto3)
        Me.gbSconto.Controls.Add(Me.btnNoSconto)
        Me.gbSconto.BackColor = System.Drawing.Color.Transparent
        Me.gbSconto.Text = "Sconti Applicabili"
        Me.gbSconto.Location = New System.Drawing.Point(17, 10)
        Me.gbSconto.Name = "gbSconto"
        Me.gbSconto.Size = New System.Drawing.Size(355, 233)
        Me.gbSconto.TabIndex = 0
        '
        'btnSconto1
        '
        Me.btnSconto1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSconto1.Text = "10% F1"
        Me.btnSconto1.Location = New System.Drawing.Point(25, 33)
        Me.btnSconto1.Name = "btnSconto1"
        Me.btnSconto1.Size = New System.Drawing.Size(95, 76)
        Me.btnSconto1.TabIndex = 1
        '
        'btnSconto2
        '
        Me.btnSconto2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSconto2.Text = "30% F2"
        Me.btnSconto2.Location = New System.Drawing.Point(126, 33)
        Me.btnSconto2.Name = "btnSconto2"
        Me.btnSconto2.Size = New System.Drawing.Size(95, 76)
        Me.btnSconto2.TabIndex = 2
        '
        'edSconto3
        '
        Me.edSconto3.BackColor = System.Drawing.Color.Yellow
        Me.edSconto3.DecimalDigits = 0
        Me.edSconto3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edSconto3.MaxLength = 2
        Me.edSconto3.Text = "0"
        Me.edSconto3.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edSconto3.Location = New System.Drawing.Point(239, 42)
        Me.edSconto3.Name = "edSconto3"
        Me.edSconto3.Size = New System.Drawing.Size(39, 31)
        Me.edSconto3.TabIndex = 3
        '
        'btnSconto3
        '
        Me.btnSconto3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSconto3.Text = "F3"
        Me.btnSconto3.Location = New System.Drawing.Point(230, 33)
        Me.btnSconto3.Name = "btnSconto3"
        Me.btnSconto3.Size = New System.Drawing.Size(95, 76)
        Me.btnSconto3.TabIndex = 4
        '
        'btnNoSconto
        '
        Me.btnNoSconto.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNoSconto.Text = "ANNULLA SCONTO - F5"
        Me.btnNoSconto.Location = New System.Drawing.Point(25, 126)
        Me.btnNoSconto.Name = "btnNoSconto"
        Me.btnNoSconto.Size = New System.Drawing.Size(300, 76)
        Me.btnNoSconto.TabIndex = 5
        '
        'chkScontoComposto
        '
        Me.chkScontoComposto.Text = "Sconto composto (sullo sconto già applicato)"
        Me.chkScontoComposto.Location = New System.Drawing.Point(17, 262)
        Me.chkScontoComposto.Name = "chkScontoComposto"
        Me.chkScontoComposto.Size = New System.Drawing.Size(240, 23)
        Me.chkScontoComposto.TabIndex = 6
        '
        'btnAnnulla
        '
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.Location = New System.Drawing.Point(273, 262)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 24)
        Me.btnAnnulla.TabIndex = 7
        '
        'frmSelezionaSconto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(400, 316)
        Me.ControlBox = False
        Me.Controls.Add(Me.gbSconto)
        Me.Controls.Add(Me.chkScontoComposto)
        Me.Controls.Add(Me.btnAnnulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelezionaSconto"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "APPLICAZIONE SCONTO"
        CType(Me.gbSconto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSconto.ResumeLayout(False)
        Me.gbSconto.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbSconto As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents btnSconto1 As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnSconto2 As Janus.Windows.EditControls.UIButton
    Friend WithEvents edSconto3 As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents btnSconto3 As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnNoSconto As Janus.Windows.EditControls.UIButton
    Friend WithEvents chkScontoComposto As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
End Class
