<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChiusuraSC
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
        Me.lblGiornata = New System.Windows.Forms.Label()
        Me.lblTitCalcolato = New System.Windows.Forms.Label()
        Me.lblTitContato = New System.Windows.Forms.Label()
        Me.lblCONT = New System.Windows.Forms.Label()
        Me.edCalcolatoCONT = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.edConfermatoCONT = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.lblPOS = New System.Windows.Forms.Label()
        Me.edCalcolatoPOS = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.edConfermatoPOS = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.lblCARTA = New System.Windows.Forms.Label()
        Me.edCalcolatoCARTA = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.edConfermatoCARTA = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.lblASSEGNI = New System.Windows.Forms.Label()
        Me.edCalcolatoASSEGNI = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.edConfermatoASSEGNI = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.lblALTRO = New System.Windows.Forms.Label()
        Me.edCalcolatoALTRO = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.edConfermatoALTRO = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.lblTotale = New System.Windows.Forms.Label()
        Me.edCalcolato = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.edConfermato = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.lblCapi = New System.Windows.Forms.Label()
        Me.edCapi = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.lblFondoCassa = New System.Windows.Forms.Label()
        Me.edFondoCassa = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.lblPrelievi = New System.Windows.Forms.Label()
        Me.edPrelievi = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.lblContantiAttesi = New System.Windows.Forms.Label()
        Me.edContantiAttesi = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.edNote = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.SuspendLayout()
        '
        'lblGiornata
        '
        Me.lblGiornata.AutoSize = True
        Me.lblGiornata.BackColor = System.Drawing.Color.Transparent
        Me.lblGiornata.Location = New System.Drawing.Point(12, 12)
        Me.lblGiornata.Name = "lblGiornata"
        Me.lblGiornata.Size = New System.Drawing.Size(390, 13)
        Me.lblGiornata.TabIndex = 0
        '
        'lblTitCalcolato
        '
        Me.lblTitCalcolato.AutoSize = True
        Me.lblTitCalcolato.BackColor = System.Drawing.Color.Transparent
        Me.lblTitCalcolato.Location = New System.Drawing.Point(150, 40)
        Me.lblTitCalcolato.Name = "lblTitCalcolato"
        Me.lblTitCalcolato.Size = New System.Drawing.Size(60, 13)
        Me.lblTitCalcolato.TabIndex = 1
        Me.lblTitCalcolato.Text = "Calcolato"
        '
        'lblTitContato
        '
        Me.lblTitContato.AutoSize = True
        Me.lblTitContato.BackColor = System.Drawing.Color.Transparent
        Me.lblTitContato.Location = New System.Drawing.Point(280, 40)
        Me.lblTitContato.Name = "lblTitContato"
        Me.lblTitContato.Size = New System.Drawing.Size(60, 13)
        Me.lblTitContato.TabIndex = 2
        Me.lblTitContato.Text = "Contato"
        '
        'lblCONT
        '
        Me.lblCONT.AutoSize = True
        Me.lblCONT.BackColor = System.Drawing.Color.Transparent
        Me.lblCONT.Location = New System.Drawing.Point(12, 65)
        Me.lblCONT.Name = "lblCONT"
        Me.lblCONT.Size = New System.Drawing.Size(80, 13)
        Me.lblCONT.TabIndex = 3
        Me.lblCONT.Text = "Contanti:"
        '
        'edCalcolatoCONT
        '
        Me.edCalcolatoCONT.FormatString = "##0.00"
        Me.edCalcolatoCONT.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.edCalcolatoCONT.ReadOnly = True
        Me.edCalcolatoCONT.Location = New System.Drawing.Point(150, 62)
        Me.edCalcolatoCONT.Name = "edCalcolatoCONT"
        Me.edCalcolatoCONT.Size = New System.Drawing.Size(110, 20)
        Me.edCalcolatoCONT.TabIndex = 4
        '
        'edConfermatoCONT
        '
        Me.edConfermatoCONT.FormatString = "##0.00"
        Me.edConfermatoCONT.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.edConfermatoCONT.Location = New System.Drawing.Point(280, 62)
        Me.edConfermatoCONT.Name = "edConfermatoCONT"
        Me.edConfermatoCONT.Size = New System.Drawing.Size(110, 20)
        Me.edConfermatoCONT.TabIndex = 5
        '
        'lblPOS
        '
        Me.lblPOS.AutoSize = True
        Me.lblPOS.BackColor = System.Drawing.Color.Transparent
        Me.lblPOS.Location = New System.Drawing.Point(12, 93)
        Me.lblPOS.Name = "lblPOS"
        Me.lblPOS.Size = New System.Drawing.Size(80, 13)
        Me.lblPOS.TabIndex = 6
        Me.lblPOS.Text = "POS:"
        '
        'edCalcolatoPOS
        '
        Me.edCalcolatoPOS.FormatString = "##0.00"
        Me.edCalcolatoPOS.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.edCalcolatoPOS.ReadOnly = True
        Me.edCalcolatoPOS.Location = New System.Drawing.Point(150, 90)
        Me.edCalcolatoPOS.Name = "edCalcolatoPOS"
        Me.edCalcolatoPOS.Size = New System.Drawing.Size(110, 20)
        Me.edCalcolatoPOS.TabIndex = 7
        '
        'edConfermatoPOS
        '
        Me.edConfermatoPOS.FormatString = "##0.00"
        Me.edConfermatoPOS.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.edConfermatoPOS.Location = New System.Drawing.Point(280, 90)
        Me.edConfermatoPOS.Name = "edConfermatoPOS"
        Me.edConfermatoPOS.Size = New System.Drawing.Size(110, 20)
        Me.edConfermatoPOS.TabIndex = 8
        '
        'lblCARTA
        '
        Me.lblCARTA.AutoSize = True
        Me.lblCARTA.BackColor = System.Drawing.Color.Transparent
        Me.lblCARTA.Location = New System.Drawing.Point(12, 121)
        Me.lblCARTA.Name = "lblCARTA"
        Me.lblCARTA.Size = New System.Drawing.Size(80, 13)
        Me.lblCARTA.TabIndex = 9
        Me.lblCARTA.Text = "Carta:"
        '
        'edCalcolatoCARTA
        '
        Me.edCalcolatoCARTA.FormatString = "##0.00"
        Me.edCalcolatoCARTA.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.edCalcolatoCARTA.ReadOnly = True
        Me.edCalcolatoCARTA.Location = New System.Drawing.Point(150, 118)
        Me.edCalcolatoCARTA.Name = "edCalcolatoCARTA"
        Me.edCalcolatoCARTA.Size = New System.Drawing.Size(110, 20)
        Me.edCalcolatoCARTA.TabIndex = 10
        '
        'edConfermatoCARTA
        '
        Me.edConfermatoCARTA.FormatString = "##0.00"
        Me.edConfermatoCARTA.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.edConfermatoCARTA.Location = New System.Drawing.Point(280, 118)
        Me.edConfermatoCARTA.Name = "edConfermatoCARTA"
        Me.edConfermatoCARTA.Size = New System.Drawing.Size(110, 20)
        Me.edConfermatoCARTA.TabIndex = 11
        '
        'lblASSEGNI
        '
        Me.lblASSEGNI.AutoSize = True
        Me.lblASSEGNI.BackColor = System.Drawing.Color.Transparent
        Me.lblASSEGNI.Location = New System.Drawing.Point(12, 149)
        Me.lblASSEGNI.Name = "lblASSEGNI"
        Me.lblASSEGNI.Size = New System.Drawing.Size(80, 13)
        Me.lblASSEGNI.TabIndex = 12
        Me.lblASSEGNI.Text = "Assegni:"
        '
        'edCalcolatoASSEGNI
        '
        Me.edCalcolatoASSEGNI.FormatString = "##0.00"
        Me.edCalcolatoASSEGNI.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.edCalcolatoASSEGNI.ReadOnly = True
        Me.edCalcolatoASSEGNI.Location = New System.Drawing.Point(150, 146)
        Me.edCalcolatoASSEGNI.Name = "edCalcolatoASSEGNI"
        Me.edCalcolatoASSEGNI.Size = New System.Drawing.Size(110, 20)
        Me.edCalcolatoASSEGNI.TabIndex = 13
        '
        'edConfermatoASSEGNI
        '
        Me.edConfermatoASSEGNI.FormatString = "##0.00"
        Me.edConfermatoASSEGNI.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.edConfermatoASSEGNI.Location = New System.Drawing.Point(280, 146)
        Me.edConfermatoASSEGNI.Name = "edConfermatoASSEGNI"
        Me.edConfermatoASSEGNI.Size = New System.Drawing.Size(110, 20)
        Me.edConfermatoASSEGNI.TabIndex = 14
        '
        'lblALTRO
        '
        Me.lblALTRO.AutoSize = True
        Me.lblALTRO.BackColor = System.Drawing.Color.Transparent
        Me.lblALTRO.Location = New System.Drawing.Point(12, 177)
        Me.lblALTRO.Name = "lblALTRO"
        Me.lblALTRO.Size = New System.Drawing.Size(80, 13)
        Me.lblALTRO.TabIndex = 15
        Me.lblALTRO.Text = "Altro:"
        '
        'edCalcolatoALTRO
        '
        Me.edCalcolatoALTRO.FormatString = "##0.00"
        Me.edCalcolatoALTRO.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.edCalcolatoALTRO.ReadOnly = True
        Me.edCalcolatoALTRO.Location = New System.Drawing.Point(150, 174)
        Me.edCalcolatoALTRO.Name = "edCalcolatoALTRO"
        Me.edCalcolatoALTRO.Size = New System.Drawing.Size(110, 20)
        Me.edCalcolatoALTRO.TabIndex = 16
        '
        'edConfermatoALTRO
        '
        Me.edConfermatoALTRO.FormatString = "##0.00"
        Me.edConfermatoALTRO.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.edConfermatoALTRO.Location = New System.Drawing.Point(280, 174)
        Me.edConfermatoALTRO.Name = "edConfermatoALTRO"
        Me.edConfermatoALTRO.Size = New System.Drawing.Size(110, 20)
        Me.edConfermatoALTRO.TabIndex = 17
        '
        'lblTotale
        '
        Me.lblTotale.AutoSize = True
        Me.lblTotale.BackColor = System.Drawing.Color.Transparent
        Me.lblTotale.Location = New System.Drawing.Point(12, 205)
        Me.lblTotale.Name = "lblTotale"
        Me.lblTotale.Size = New System.Drawing.Size(80, 13)
        Me.lblTotale.TabIndex = 18
        Me.lblTotale.Text = "Totale:"
        '
        'edCalcolato
        '
        Me.edCalcolato.FormatString = "##0.00"
        Me.edCalcolato.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.edCalcolato.ReadOnly = True
        Me.edCalcolato.Location = New System.Drawing.Point(150, 202)
        Me.edCalcolato.Name = "edCalcolato"
        Me.edCalcolato.Size = New System.Drawing.Size(110, 20)
        Me.edCalcolato.TabIndex = 19
        '
        'edConfermato
        '
        Me.edConfermato.FormatString = "##0.00"
        Me.edConfermato.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.edConfermato.ReadOnly = True
        Me.edConfermato.Location = New System.Drawing.Point(280, 202)
        Me.edConfermato.Name = "edConfermato"
        Me.edConfermato.Size = New System.Drawing.Size(110, 20)
        Me.edConfermato.TabIndex = 20
        '
        'lblCapi
        '
        Me.lblCapi.AutoSize = True
        Me.lblCapi.BackColor = System.Drawing.Color.Transparent
        Me.lblCapi.Location = New System.Drawing.Point(12, 233)
        Me.lblCapi.Name = "lblCapi"
        Me.lblCapi.Size = New System.Drawing.Size(80, 13)
        Me.lblCapi.TabIndex = 21
        Me.lblCapi.Text = "Capi:"
        '
        'edCapi
        '
        Me.edCapi.FormatString = "##0"
        Me.edCapi.Value = 0
        Me.edCapi.ReadOnly = True
        Me.edCapi.Location = New System.Drawing.Point(150, 230)
        Me.edCapi.Name = "edCapi"
        Me.edCapi.Size = New System.Drawing.Size(110, 20)
        Me.edCapi.TabIndex = 22
        '
        'lblFondoCassa
        '
        Me.lblFondoCassa.AutoSize = True
        Me.lblFondoCassa.BackColor = System.Drawing.Color.Transparent
        Me.lblFondoCassa.Location = New System.Drawing.Point(12, 271)
        Me.lblFondoCassa.Name = "lblFondoCassa"
        Me.lblFondoCassa.Size = New System.Drawing.Size(80, 13)
        Me.lblFondoCassa.TabIndex = 23
        Me.lblFondoCassa.Text = "Fondo cassa:"
        '
        'edFondoCassa
        '
        Me.edFondoCassa.FormatString = "##0.00"
        Me.edFondoCassa.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.edFondoCassa.Location = New System.Drawing.Point(150, 268)
        Me.edFondoCassa.Name = "edFondoCassa"
        Me.edFondoCassa.Size = New System.Drawing.Size(110, 20)
        Me.edFondoCassa.TabIndex = 24
        '
        'lblPrelievi
        '
        Me.lblPrelievi.AutoSize = True
        Me.lblPrelievi.BackColor = System.Drawing.Color.Transparent
        Me.lblPrelievi.Location = New System.Drawing.Point(12, 299)
        Me.lblPrelievi.Name = "lblPrelievi"
        Me.lblPrelievi.Size = New System.Drawing.Size(80, 13)
        Me.lblPrelievi.TabIndex = 25
        Me.lblPrelievi.Text = "Prelievi:"
        '
        'edPrelievi
        '
        Me.edPrelievi.FormatString = "##0.00"
        Me.edPrelievi.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.edPrelievi.Location = New System.Drawing.Point(150, 296)
        Me.edPrelievi.Name = "edPrelievi"
        Me.edPrelievi.Size = New System.Drawing.Size(110, 20)
        Me.edPrelievi.TabIndex = 26
        '
        'lblContantiAttesi
        '
        Me.lblContantiAttesi.AutoSize = True
        Me.lblContantiAttesi.BackColor = System.Drawing.Color.Transparent
        Me.lblContantiAttesi.Location = New System.Drawing.Point(12, 327)
        Me.lblContantiAttesi.Name = "lblContantiAttesi"
        Me.lblContantiAttesi.Size = New System.Drawing.Size(100, 13)
        Me.lblContantiAttesi.TabIndex = 27
        Me.lblContantiAttesi.Text = "Contanti attesi:"
        '
        'edContantiAttesi
        '
        Me.edContantiAttesi.FormatString = "##0.00"
        Me.edContantiAttesi.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.edContantiAttesi.ReadOnly = True
        Me.edContantiAttesi.Location = New System.Drawing.Point(150, 324)
        Me.edContantiAttesi.Name = "edContantiAttesi"
        Me.edContantiAttesi.Size = New System.Drawing.Size(110, 20)
        Me.edContantiAttesi.TabIndex = 28
        '
        'lblNote
        '
        Me.lblNote.AutoSize = True
        Me.lblNote.BackColor = System.Drawing.Color.Transparent
        Me.lblNote.Location = New System.Drawing.Point(12, 363)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(40, 13)
        Me.lblNote.TabIndex = 29
        Me.lblNote.Text = "Note:"
        '
        'edNote
        '
        Me.edNote.MaxLength = 255
        Me.edNote.Location = New System.Drawing.Point(80, 360)
        Me.edNote.Name = "edNote"
        Me.edNote.Size = New System.Drawing.Size(310, 20)
        Me.edNote.TabIndex = 30
        '
        'btnOK
        '
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(200, 400)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(105, 25)
        Me.btnOK.TabIndex = 31
        Me.btnOK.Text = "Conferma - F10"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(310, 400)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(80, 25)
        Me.btnAnnulla.TabIndex = 32
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'frmChiusuraSC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(404, 440)
        Me.Controls.Add(Me.btnAnnulla)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.edNote)
        Me.Controls.Add(Me.lblNote)
        Me.Controls.Add(Me.edContantiAttesi)
        Me.Controls.Add(Me.lblContantiAttesi)
        Me.Controls.Add(Me.edPrelievi)
        Me.Controls.Add(Me.lblPrelievi)
        Me.Controls.Add(Me.edFondoCassa)
        Me.Controls.Add(Me.lblFondoCassa)
        Me.Controls.Add(Me.edCapi)
        Me.Controls.Add(Me.lblCapi)
        Me.Controls.Add(Me.edConfermato)
        Me.Controls.Add(Me.edCalcolato)
        Me.Controls.Add(Me.lblTotale)
        Me.Controls.Add(Me.edConfermatoALTRO)
        Me.Controls.Add(Me.edCalcolatoALTRO)
        Me.Controls.Add(Me.lblALTRO)
        Me.Controls.Add(Me.edConfermatoASSEGNI)
        Me.Controls.Add(Me.edCalcolatoASSEGNI)
        Me.Controls.Add(Me.lblASSEGNI)
        Me.Controls.Add(Me.edConfermatoCARTA)
        Me.Controls.Add(Me.edCalcolatoCARTA)
        Me.Controls.Add(Me.lblCARTA)
        Me.Controls.Add(Me.edConfermatoPOS)
        Me.Controls.Add(Me.edCalcolatoPOS)
        Me.Controls.Add(Me.lblPOS)
        Me.Controls.Add(Me.edConfermatoCONT)
        Me.Controls.Add(Me.edCalcolatoCONT)
        Me.Controls.Add(Me.lblCONT)
        Me.Controls.Add(Me.lblTitContato)
        Me.Controls.Add(Me.lblTitCalcolato)
        Me.Controls.Add(Me.lblGiornata)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmChiusuraSC"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "CHIUSURA GIORNATA"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblGiornata As System.Windows.Forms.Label
    Friend WithEvents lblTitCalcolato As System.Windows.Forms.Label
    Friend WithEvents lblTitContato As System.Windows.Forms.Label
    Friend WithEvents lblCONT As System.Windows.Forms.Label
    Friend WithEvents edCalcolatoCONT As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edConfermatoCONT As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents lblPOS As System.Windows.Forms.Label
    Friend WithEvents edCalcolatoPOS As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edConfermatoPOS As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents lblCARTA As System.Windows.Forms.Label
    Friend WithEvents edCalcolatoCARTA As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edConfermatoCARTA As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents lblASSEGNI As System.Windows.Forms.Label
    Friend WithEvents edCalcolatoASSEGNI As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edConfermatoASSEGNI As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents lblALTRO As System.Windows.Forms.Label
    Friend WithEvents edCalcolatoALTRO As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edConfermatoALTRO As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents lblTotale As System.Windows.Forms.Label
    Friend WithEvents edCalcolato As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edConfermato As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents lblCapi As System.Windows.Forms.Label
    Friend WithEvents edCapi As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents lblFondoCassa As System.Windows.Forms.Label
    Friend WithEvents edFondoCassa As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents lblPrelievi As System.Windows.Forms.Label
    Friend WithEvents edPrelievi As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents lblContantiAttesi As System.Windows.Forms.Label
    Friend WithEvents edContantiAttesi As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents edNote As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
End Class
