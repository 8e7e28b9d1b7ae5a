<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmettiPromo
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
        Me.lblPromo = New System.Windows.Forms.Label()
        Me.lblCodiceBuono = New System.Windows.Forms.Label()
        Me.edCodiceBuono = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.lblSconto = New System.Windows.Forms.Label()
        Me.edSconto = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.chkPercentuale = New Janus.Windows.EditControls.UICheckBox()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.edNote = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.SuspendLayout()
        '
        'lblPromo
        '
        Me.lblPromo.BackColor = System.Drawing.Color.Transparent
        Me.lblPromo.Location = New System.Drawing.Point(12, 12)
        Me.lblPromo.Name = "lblPromo"
        Me.lblPromo.Size = New System.Drawing.Size(376, 45)
        Me.lblPromo.TabIndex = 0
        '
        'lblCodiceBuono
        '
        Me.lblCodiceBuono.AutoSize = True
        Me.lblCodiceBuono.BackColor = System.Drawing.Color.Transparent
        Me.lblCodiceBuono.Location = New System.Drawing.Point(12, 73)
        Me.lblCodiceBuono.Name = "lblCodiceBuono"
        Me.lblCodiceBuono.Size = New System.Drawing.Size(90, 13)
        Me.lblCodiceBuono.TabIndex = 1
        Me.lblCodiceBuono.Text = "Codice buono:"
        '
        'edCodiceBuono
        '
        Me.edCodiceBuono.MaxLength = 50
        Me.edCodiceBuono.Location = New System.Drawing.Point(120, 70)
        Me.edCodiceBuono.Name = "edCodiceBuono"
        Me.edCodiceBuono.Size = New System.Drawing.Size(200, 20)
        Me.edCodiceBuono.TabIndex = 2
        '
        'lblSconto
        '
        Me.lblSconto.AutoSize = True
        Me.lblSconto.BackColor = System.Drawing.Color.Transparent
        Me.lblSconto.Location = New System.Drawing.Point(12, 101)
        Me.lblSconto.Name = "lblSconto"
        Me.lblSconto.Size = New System.Drawing.Size(90, 13)
        Me.lblSconto.TabIndex = 3
        Me.lblSconto.Text = "Sconto:"
        '
        'edSconto
        '
        Me.edSconto.FormatString = "##0.00"
        Me.edSconto.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.edSconto.Location = New System.Drawing.Point(120, 98)
        Me.edSconto.Name = "edSconto"
        Me.edSconto.Size = New System.Drawing.Size(100, 20)
        Me.edSconto.TabIndex = 4
        '
        'chkPercentuale
        '
        Me.chkPercentuale.Location = New System.Drawing.Point(230, 98)
        Me.chkPercentuale.Name = "chkPercentuale"
        Me.chkPercentuale.Size = New System.Drawing.Size(150, 20)
        Me.chkPercentuale.TabIndex = 5
        Me.chkPercentuale.Text = "Sconto in percentuale"
        Me.chkPercentuale.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'lblNote
        '
        Me.lblNote.AutoSize = True
        Me.lblNote.BackColor = System.Drawing.Color.Transparent
        Me.lblNote.Location = New System.Drawing.Point(12, 129)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(90, 13)
        Me.lblNote.TabIndex = 6
        Me.lblNote.Text = "Note:"
        '
        'edNote
        '
        Me.edNote.MaxLength = 250
        Me.edNote.AcceptsReturn = True
        Me.edNote.Multiline = True
        Me.edNote.Location = New System.Drawing.Point(120, 126)
        Me.edNote.Name = "edNote"
        Me.edNote.Size = New System.Drawing.Size(268, 60)
        Me.edNote.TabIndex = 7
        '
        'btnOK
        '
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(222, 212)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 25)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "Emetti"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(308, 212)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(80, 25)
        Me.btnAnnulla.TabIndex = 9
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'frmEmettiPromo
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(400, 250)
        Me.Controls.Add(Me.btnAnnulla)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.edNote)
        Me.Controls.Add(Me.lblNote)
        Me.Controls.Add(Me.chkPercentuale)
        Me.Controls.Add(Me.edSconto)
        Me.Controls.Add(Me.lblSconto)
        Me.Controls.Add(Me.edCodiceBuono)
        Me.Controls.Add(Me.lblCodiceBuono)
        Me.Controls.Add(Me.lblPromo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEmettiPromo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "EMETTI BUONO SCONTO"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPromo As System.Windows.Forms.Label
    Friend WithEvents lblCodiceBuono As System.Windows.Forms.Label
    Friend WithEvents edCodiceBuono As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblSconto As System.Windows.Forms.Label
    Friend WithEvents edSconto As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents chkPercentuale As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents edNote As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
End Class
