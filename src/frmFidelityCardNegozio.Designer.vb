<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFidelityCardNegozio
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
        Me.edCodiceCarta = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.lblNome = New System.Windows.Forms.Label()
        Me.edNomeCliente = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.grdCarte = New Janus.Windows.GridEX.GridEX()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        CType(Me.grdCarte, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCodice
        '
        Me.lblCodice.AutoSize = True
        Me.lblCodice.BackColor = System.Drawing.Color.Transparent
        Me.lblCodice.Location = New System.Drawing.Point(12, 15)
        Me.lblCodice.Name = "lblCodice"
        Me.lblCodice.Size = New System.Drawing.Size(80, 13)
        Me.lblCodice.TabIndex = 0
        Me.lblCodice.Text = "Codice carta:"
        '
        'edCodiceCarta
        '
        Me.edCodiceCarta.MaxLength = 50
        Me.edCodiceCarta.Location = New System.Drawing.Point(110, 12)
        Me.edCodiceCarta.Name = "edCodiceCarta"
        Me.edCodiceCarta.Size = New System.Drawing.Size(200, 20)
        Me.edCodiceCarta.TabIndex = 1
        '
        'lblNome
        '
        Me.lblNome.AutoSize = True
        Me.lblNome.BackColor = System.Drawing.Color.Transparent
        Me.lblNome.Location = New System.Drawing.Point(12, 43)
        Me.lblNome.Name = "lblNome"
        Me.lblNome.Size = New System.Drawing.Size(80, 13)
        Me.lblNome.TabIndex = 2
        Me.lblNome.Text = "Cliente:"
        '
        'edNomeCliente
        '
        Me.edNomeCliente.MaxLength = 150
        Me.edNomeCliente.Location = New System.Drawing.Point(110, 40)
        Me.edNomeCliente.Name = "edNomeCliente"
        Me.edNomeCliente.Size = New System.Drawing.Size(390, 20)
        Me.edNomeCliente.TabIndex = 3
        '
        'grdCarte
        '
        Me.grdCarte.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdCarte.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.False
        Me.grdCarte.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
        Me.grdCarte.ColumnAutoResize = True
        Me.grdCarte.GroupByBoxVisible = False
        Me.grdCarte.Location = New System.Drawing.Point(12, 70)
        Me.grdCarte.Name = "grdCarte"
        Me.grdCarte.Size = New System.Drawing.Size(496, 260)
        Me.grdCarte.TabIndex = 4
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(342, 343)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 25)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(428, 343)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(80, 25)
        Me.btnAnnulla.TabIndex = 6
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'frmFidelityCardNegozio
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(520, 380)
        Me.Controls.Add(Me.btnAnnulla)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.grdCarte)
        Me.Controls.Add(Me.edNomeCliente)
        Me.Controls.Add(Me.lblNome)
        Me.Controls.Add(Me.edCodiceCarta)
        Me.Controls.Add(Me.lblCodice)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFidelityCardNegozio"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "CARD NEGOZIO"
        CType(Me.grdCarte, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCodice As System.Windows.Forms.Label
    Friend WithEvents edCodiceCarta As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblNome As System.Windows.Forms.Label
    Friend WithEvents edNomeCliente As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents grdCarte As Janus.Windows.GridEX.GridEX
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
End Class
