<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgVisualizzaTavoli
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgVisualizzaTavoli))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblSpesa = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lblTavolo = New System.Windows.Forms.Label()
        Me.lblBanco = New System.Windows.Forms.Label()
        Me.pnlLocale = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.lblSpesa)
        Me.Panel1.Controls.Add(Me.lblTavolo)
        Me.Panel1.Controls.Add(Me.lblBanco)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(125, 497)
        Me.Panel1.TabIndex = 0
        '
        'lblSpesa
        '
        Me.lblSpesa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSpesa.ImageIndex = 2
        Me.lblSpesa.ImageList = Me.ImageList1
        Me.lblSpesa.Location = New System.Drawing.Point(10, 220)
        Me.lblSpesa.Name = "lblSpesa"
        Me.lblSpesa.Size = New System.Drawing.Size(110, 95)
        Me.lblSpesa.TabIndex = 3
        Me.lblSpesa.Tag = "2"
        Me.lblSpesa.Text = "Spesa"
        Me.lblSpesa.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Birra.png")
        Me.ImageList1.Images.SetKeyName(1, "Tavolo.png")
        Me.ImageList1.Images.SetKeyName(2, "Carrello.jpg")
        '
        'lblTavolo
        '
        Me.lblTavolo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTavolo.ImageIndex = 1
        Me.lblTavolo.ImageList = Me.ImageList1
        Me.lblTavolo.Location = New System.Drawing.Point(10, 110)
        Me.lblTavolo.Name = "lblTavolo"
        Me.lblTavolo.Size = New System.Drawing.Size(110, 95)
        Me.lblTavolo.TabIndex = 2
        Me.lblTavolo.Tag = "1"
        Me.lblTavolo.Text = "Tavolo"
        Me.lblTavolo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblBanco
        '
        Me.lblBanco.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBanco.ImageIndex = 0
        Me.lblBanco.ImageList = Me.ImageList1
        Me.lblBanco.Location = New System.Drawing.Point(10, 5)
        Me.lblBanco.Name = "lblBanco"
        Me.lblBanco.Size = New System.Drawing.Size(110, 95)
        Me.lblBanco.TabIndex = 1
        Me.lblBanco.Tag = "0"
        Me.lblBanco.Text = "BANCO"
        Me.lblBanco.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pnlLocale
        '
        Me.pnlLocale.AllowDrop = True
        Me.pnlLocale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLocale.Location = New System.Drawing.Point(125, 0)
        Me.pnlLocale.Name = "pnlLocale"
        Me.pnlLocale.Size = New System.Drawing.Size(798, 497)
        Me.pnlLocale.TabIndex = 1
        '
        'dlgVisualizzaTavoli
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(923, 497)
        Me.Controls.Add(Me.pnlLocale)
        Me.Controls.Add(Me.Panel1)
        Me.MinimumSize = New System.Drawing.Size(200, 200)
        Me.Name = "dlgVisualizzaTavoli"
        Me.Text = "Disposizioni tavole e comande"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pnlLocale As System.Windows.Forms.Panel
    Friend WithEvents lblBanco As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents lblSpesa As System.Windows.Forms.Label
    Friend WithEvents lblTavolo As System.Windows.Forms.Label
End Class
