<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStagione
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
        Me.lblNegozio = New System.Windows.Forms.Label()
        Me.lblTipo = New System.Windows.Forms.Label()
        Me.cmbTipo = New Janus.Windows.EditControls.UIComboBox()
        Me.lblAnno = New System.Windows.Forms.Label()
        Me.edAnno = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.lblInizio = New System.Windows.Forms.Label()
        Me.ccInizio = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.lblFine = New System.Windows.Forms.Label()
        Me.ccFine = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.SuspendLayout()
        '
        'lblNegozio
        '
        Me.lblNegozio.AutoSize = True
        Me.lblNegozio.BackColor = System.Drawing.Color.Transparent
        Me.lblNegozio.Location = New System.Drawing.Point(12, 12)
        Me.lblNegozio.Name = "lblNegozio"
        Me.lblNegozio.Size = New System.Drawing.Size(300, 13)
        Me.lblNegozio.TabIndex = 0
        '
        'lblTipo
        '
        Me.lblTipo.AutoSize = True
        Me.lblTipo.BackColor = System.Drawing.Color.Transparent
        Me.lblTipo.Location = New System.Drawing.Point(12, 43)
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.Size = New System.Drawing.Size(90, 13)
        Me.lblTipo.TabIndex = 1
        Me.lblTipo.Text = "Stagione:"
        '
        'cmbTipo
        '
        Me.cmbTipo.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbTipo.Location = New System.Drawing.Point(110, 40)
        Me.cmbTipo.Name = "cmbTipo"
        Me.cmbTipo.Size = New System.Drawing.Size(150, 20)
        Me.cmbTipo.TabIndex = 2
        '
        'lblAnno
        '
        Me.lblAnno.AutoSize = True
        Me.lblAnno.BackColor = System.Drawing.Color.Transparent
        Me.lblAnno.Location = New System.Drawing.Point(12, 71)
        Me.lblAnno.Name = "lblAnno"
        Me.lblAnno.Size = New System.Drawing.Size(90, 13)
        Me.lblAnno.TabIndex = 3
        Me.lblAnno.Text = "Anno (aa):"
        '
        'edAnno
        '
        Me.edAnno.MaxLength = 2
        Me.edAnno.Location = New System.Drawing.Point(110, 68)
        Me.edAnno.Name = "edAnno"
        Me.edAnno.Size = New System.Drawing.Size(40, 20)
        Me.edAnno.TabIndex = 4
        '
        'lblInizio
        '
        Me.lblInizio.AutoSize = True
        Me.lblInizio.BackColor = System.Drawing.Color.Transparent
        Me.lblInizio.Location = New System.Drawing.Point(12, 99)
        Me.lblInizio.Name = "lblInizio"
        Me.lblInizio.Size = New System.Drawing.Size(90, 13)
        Me.lblInizio.TabIndex = 5
        Me.lblInizio.Text = "Data inizio:"
        '
        'ccInizio
        '
        Me.ccInizio.Nullable = False
        Me.ccInizio.Location = New System.Drawing.Point(110, 96)
        Me.ccInizio.Name = "ccInizio"
        Me.ccInizio.Size = New System.Drawing.Size(120, 20)
        Me.ccInizio.TabIndex = 6
        '
        'lblFine
        '
        Me.lblFine.AutoSize = True
        Me.lblFine.BackColor = System.Drawing.Color.Transparent
        Me.lblFine.Location = New System.Drawing.Point(12, 127)
        Me.lblFine.Name = "lblFine"
        Me.lblFine.Size = New System.Drawing.Size(90, 13)
        Me.lblFine.TabIndex = 7
        Me.lblFine.Text = "Data fine:"
        '
        'ccFine
        '
        Me.ccFine.Nullable = True
        Me.ccFine.ShowNullButton = True
        Me.ccFine.Location = New System.Drawing.Point(110, 124)
        Me.ccFine.Name = "ccFine"
        Me.ccFine.Size = New System.Drawing.Size(120, 20)
        Me.ccFine.TabIndex = 8
        '
        'btnOK
        '
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(162, 152)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 25)
        Me.btnOK.TabIndex = 9
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(248, 152)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(80, 25)
        Me.btnAnnulla.TabIndex = 10
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'frmStagione
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(340, 185)
        Me.Controls.Add(Me.btnAnnulla)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.ccFine)
        Me.Controls.Add(Me.lblFine)
        Me.Controls.Add(Me.ccInizio)
        Me.Controls.Add(Me.lblInizio)
        Me.Controls.Add(Me.edAnno)
        Me.Controls.Add(Me.lblAnno)
        Me.Controls.Add(Me.cmbTipo)
        Me.Controls.Add(Me.lblTipo)
        Me.Controls.Add(Me.lblNegozio)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStagione"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "STAGIONE"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblNegozio As System.Windows.Forms.Label
    Friend WithEvents lblTipo As System.Windows.Forms.Label
    Friend WithEvents cmbTipo As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents lblAnno As System.Windows.Forms.Label
    Friend WithEvents edAnno As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblInizio As System.Windows.Forms.Label
    Friend WithEvents ccInizio As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents lblFine As System.Windows.Forms.Label
    Friend WithEvents ccFine As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
End Class
