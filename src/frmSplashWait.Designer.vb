<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplashWait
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
        Me.lblMessaggio = New System.Windows.Forms.Label()
        Me.pbAttesa = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'lblMessaggio
        '
        Me.lblMessaggio.Text = "Elaborazione in corso, attendere prego..."
        Me.lblMessaggio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblMessaggio.Location = New System.Drawing.Point(12, 12)
        Me.lblMessaggio.Name = "lblMessaggio"
        Me.lblMessaggio.Size = New System.Drawing.Size(296, 20)
        Me.lblMessaggio.TabIndex = 0
        '
        'pbAttesa
        '
        Me.pbAttesa.MarqueeAnimationSpeed = 30
        Me.pbAttesa.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.pbAttesa.Location = New System.Drawing.Point(12, 42)
        Me.pbAttesa.Name = "pbAttesa"
        Me.pbAttesa.Size = New System.Drawing.Size(296, 20)
        Me.pbAttesa.TabIndex = 1
        '
        'frmSplashWait
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(320, 80)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblMessaggio)
        Me.Controls.Add(Me.pbAttesa)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSplashWait"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Attendere"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMessaggio As System.Windows.Forms.Label
    Friend WithEvents pbAttesa As System.Windows.Forms.ProgressBar
End Class
