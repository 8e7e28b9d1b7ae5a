<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAggiornaNegoziWeb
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
        Me.lblNegozi = New System.Windows.Forms.Label()
        Me.grdNegozi = New Janus.Windows.GridEX.GridEX()
        Me.btnAggiorna = New Janus.Windows.EditControls.UIButton()
        Me.btnEsci = New Janus.Windows.EditControls.UIButton()
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblNegozi
        '
        Me.lblNegozi.AutoSize = True
        Me.lblNegozi.BackColor = System.Drawing.Color.Transparent
        Me.lblNegozi.Location = New System.Drawing.Point(12, 12)
        Me.lblNegozi.Name = "lblNegozi"
        Me.lblNegozi.Size = New System.Drawing.Size(300, 13)
        Me.lblNegozi.TabIndex = 0
        Me.lblNegozi.Text = "Negozi esportati sul sito web:"
        '
        'grdNegozi
        '
        Me.grdNegozi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdNegozi.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.False
        Me.grdNegozi.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
        Me.grdNegozi.ColumnAutoResize = True
        Me.grdNegozi.GroupByBoxVisible = False
        Me.grdNegozi.Location = New System.Drawing.Point(12, 32)
        Me.grdNegozi.Name = "grdNegozi"
        Me.grdNegozi.Size = New System.Drawing.Size(536, 280)
        Me.grdNegozi.TabIndex = 1
        '
        'btnAggiorna
        '
        Me.btnAggiorna.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnAggiorna.Image = My.Resources.Resources.bottone_ok_24
        Me.btnAggiorna.Location = New System.Drawing.Point(356, 323)
        Me.btnAggiorna.Name = "btnAggiorna"
        Me.btnAggiorna.Size = New System.Drawing.Size(106, 25)
        Me.btnAggiorna.TabIndex = 2
        Me.btnAggiorna.Text = "Aggiorna - F10"
        Me.btnAggiorna.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnEsci
        '
        Me.btnEsci.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnEsci.Image = My.Resources.Resources.button_cancel_24
        Me.btnEsci.Location = New System.Drawing.Point(468, 323)
        Me.btnEsci.Name = "btnEsci"
        Me.btnEsci.Size = New System.Drawing.Size(80, 25)
        Me.btnEsci.TabIndex = 3
        Me.btnEsci.Text = "Esci - F4"
        Me.btnEsci.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'frmAggiornaNegoziWeb
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 360)
        Me.Controls.Add(Me.btnEsci)
        Me.Controls.Add(Me.btnAggiorna)
        Me.Controls.Add(Me.grdNegozi)
        Me.Controls.Add(Me.lblNegozi)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAggiornaNegoziWeb"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AGGIORNA DATI WEB"
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblNegozi As System.Windows.Forms.Label
    Friend WithEvents grdNegozi As Janus.Windows.GridEX.GridEX
    Friend WithEvents btnAggiorna As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnEsci As Janus.Windows.EditControls.UIButton
End Class
