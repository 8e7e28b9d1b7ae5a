<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPromozione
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
        Me.lblDescrizione = New System.Windows.Forms.Label()
        Me.edDescrizione = New Janus.Windows.GridEX.EditControls.EditBox()
        Me.lblInizio = New System.Windows.Forms.Label()
        Me.ccInizio = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.lblFine = New System.Windows.Forms.Label()
        Me.ccFine = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.lblPuntiRichiesti = New System.Windows.Forms.Label()
        Me.edPuntiRichiesti = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.lblPuntiPerEuro = New System.Windows.Forms.Label()
        Me.edPuntiPerEuro = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.lblEuroPerPunto = New System.Windows.Forms.Label()
        Me.edEuroPerPunto = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.lblPuntiCompleanno = New System.Windows.Forms.Label()
        Me.edPuntiCompleanno = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.lblScontoMax = New System.Windows.Forms.Label()
        Me.edScontoMax = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.lblPercentualeSconto = New System.Windows.Forms.Label()
        Me.edPercentualeSconto = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.lblValoreSconto = New System.Windows.Forms.Label()
        Me.edValoreSconto = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.lblAcquistoMinimo = New System.Windows.Forms.Label()
        Me.edAcquistoMinimo = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.lblAcquistoMultiploDi = New System.Windows.Forms.Label()
        Me.edAcquistoMultiploDi = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.chkPuntiCumulabili = New Janus.Windows.EditControls.UICheckBox()
        Me.chkSingoloAcquisto = New Janus.Windows.EditControls.UICheckBox()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        Me.SuspendLayout()
        '
        'lblDescrizione
        '
        Me.lblDescrizione.AutoSize = True
        Me.lblDescrizione.BackColor = System.Drawing.Color.Transparent
        Me.lblDescrizione.Location = New System.Drawing.Point(12, 15)
        Me.lblDescrizione.Name = "lblDescrizione"
        Me.lblDescrizione.Size = New System.Drawing.Size(110, 13)
        Me.lblDescrizione.TabIndex = 0
        Me.lblDescrizione.Text = "Descrizione:"
        '
        'edDescrizione
        '
        Me.edDescrizione.MaxLength = 50
        Me.edDescrizione.Location = New System.Drawing.Point(170, 12)
        Me.edDescrizione.Name = "edDescrizione"
        Me.edDescrizione.Size = New System.Drawing.Size(300, 20)
        Me.edDescrizione.TabIndex = 1
        '
        'lblInizio
        '
        Me.lblInizio.AutoSize = True
        Me.lblInizio.BackColor = System.Drawing.Color.Transparent
        Me.lblInizio.Location = New System.Drawing.Point(12, 43)
        Me.lblInizio.Name = "lblInizio"
        Me.lblInizio.Size = New System.Drawing.Size(110, 13)
        Me.lblInizio.TabIndex = 2
        Me.lblInizio.Text = "Inizio validità:"
        '
        'ccInizio
        '
        Me.ccInizio.Nullable = True
        Me.ccInizio.ShowNullButton = True
        Me.ccInizio.Location = New System.Drawing.Point(170, 40)
        Me.ccInizio.Name = "ccInizio"
        Me.ccInizio.Size = New System.Drawing.Size(120, 20)
        Me.ccInizio.TabIndex = 3
        '
        'lblFine
        '
        Me.lblFine.AutoSize = True
        Me.lblFine.BackColor = System.Drawing.Color.Transparent
        Me.lblFine.Location = New System.Drawing.Point(12, 71)
        Me.lblFine.Name = "lblFine"
        Me.lblFine.Size = New System.Drawing.Size(110, 13)
        Me.lblFine.TabIndex = 4
        Me.lblFine.Text = "Fine validità:"
        '
        'ccFine
        '
        Me.ccFine.Nullable = True
        Me.ccFine.ShowNullButton = True
        Me.ccFine.Location = New System.Drawing.Point(170, 68)
        Me.ccFine.Name = "ccFine"
        Me.ccFine.Size = New System.Drawing.Size(120, 20)
        Me.ccFine.TabIndex = 5
        '
        'lblPuntiRichiesti
        '
        Me.lblPuntiRichiesti.AutoSize = True
        Me.lblPuntiRichiesti.BackColor = System.Drawing.Color.Transparent
        Me.lblPuntiRichiesti.Location = New System.Drawing.Point(12, 99)
        Me.lblPuntiRichiesti.Name = "lblPuntiRichiesti"
        Me.lblPuntiRichiesti.Size = New System.Drawing.Size(140, 13)
        Me.lblPuntiRichiesti.TabIndex = 6
        Me.lblPuntiRichiesti.Text = "Punti richiesti:"
        '
        'edPuntiRichiesti
        '
        Me.edPuntiRichiesti.FormatString = "##0.00"
        Me.edPuntiRichiesti.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.edPuntiRichiesti.Location = New System.Drawing.Point(170, 96)
        Me.edPuntiRichiesti.Name = "edPuntiRichiesti"
        Me.edPuntiRichiesti.Size = New System.Drawing.Size(120, 20)
        Me.edPuntiRichiesti.TabIndex = 7
        '
        'lblPuntiPerEuro
        '
        Me.lblPuntiPerEuro.AutoSize = True
        Me.lblPuntiPerEuro.BackColor = System.Drawing.Color.Transparent
        Me.lblPuntiPerEuro.Location = New System.Drawing.Point(12, 127)
        Me.lblPuntiPerEuro.Name = "lblPuntiPerEuro"
        Me.lblPuntiPerEuro.Size = New System.Drawing.Size(140, 13)
        Me.lblPuntiPerEuro.TabIndex = 8
        Me.lblPuntiPerEuro.Text = "Punti per euro:"
        '
        'edPuntiPerEuro
        '
        Me.edPuntiPerEuro.FormatString = "##0.00"
        Me.edPuntiPerEuro.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.edPuntiPerEuro.Location = New System.Drawing.Point(170, 124)
        Me.edPuntiPerEuro.Name = "edPuntiPerEuro"
        Me.edPuntiPerEuro.Size = New System.Drawing.Size(120, 20)
        Me.edPuntiPerEuro.TabIndex = 9
        '
        'lblEuroPerPunto
        '
        Me.lblEuroPerPunto.AutoSize = True
        Me.lblEuroPerPunto.BackColor = System.Drawing.Color.Transparent
        Me.lblEuroPerPunto.Location = New System.Drawing.Point(12, 155)
        Me.lblEuroPerPunto.Name = "lblEuroPerPunto"
        Me.lblEuroPerPunto.Size = New System.Drawing.Size(140, 13)
        Me.lblEuroPerPunto.TabIndex = 10
        Me.lblEuroPerPunto.Text = "Euro per punto:"
        '
        'edEuroPerPunto
        '
        Me.edEuroPerPunto.FormatString = "##0.00"
        Me.edEuroPerPunto.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.edEuroPerPunto.Location = New System.Drawing.Point(170, 152)
        Me.edEuroPerPunto.Name = "edEuroPerPunto"
        Me.edEuroPerPunto.Size = New System.Drawing.Size(120, 20)
        Me.edEuroPerPunto.TabIndex = 11
        '
        'lblPuntiCompleanno
        '
        Me.lblPuntiCompleanno.AutoSize = True
        Me.lblPuntiCompleanno.BackColor = System.Drawing.Color.Transparent
        Me.lblPuntiCompleanno.Location = New System.Drawing.Point(12, 183)
        Me.lblPuntiCompleanno.Name = "lblPuntiCompleanno"
        Me.lblPuntiCompleanno.Size = New System.Drawing.Size(140, 13)
        Me.lblPuntiCompleanno.TabIndex = 12
        Me.lblPuntiCompleanno.Text = "Punti compleanno:"
        '
        'edPuntiCompleanno
        '
        Me.edPuntiCompleanno.FormatString = "##0.00"
        Me.edPuntiCompleanno.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.edPuntiCompleanno.Location = New System.Drawing.Point(170, 180)
        Me.edPuntiCompleanno.Name = "edPuntiCompleanno"
        Me.edPuntiCompleanno.Size = New System.Drawing.Size(120, 20)
        Me.edPuntiCompleanno.TabIndex = 13
        '
        'lblScontoMax
        '
        Me.lblScontoMax.AutoSize = True
        Me.lblScontoMax.BackColor = System.Drawing.Color.Transparent
        Me.lblScontoMax.Location = New System.Drawing.Point(12, 211)
        Me.lblScontoMax.Name = "lblScontoMax"
        Me.lblScontoMax.Size = New System.Drawing.Size(140, 13)
        Me.lblScontoMax.TabIndex = 14
        Me.lblScontoMax.Text = "Sconto massimo:"
        '
        'edScontoMax
        '
        Me.edScontoMax.FormatString = "##0.00"
        Me.edScontoMax.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.edScontoMax.Location = New System.Drawing.Point(170, 208)
        Me.edScontoMax.Name = "edScontoMax"
        Me.edScontoMax.Size = New System.Drawing.Size(120, 20)
        Me.edScontoMax.TabIndex = 15
        '
        'lblPercentualeSconto
        '
        Me.lblPercentualeSconto.AutoSize = True
        Me.lblPercentualeSconto.BackColor = System.Drawing.Color.Transparent
        Me.lblPercentualeSconto.Location = New System.Drawing.Point(12, 239)
        Me.lblPercentualeSconto.Name = "lblPercentualeSconto"
        Me.lblPercentualeSconto.Size = New System.Drawing.Size(140, 13)
        Me.lblPercentualeSconto.TabIndex = 16
        Me.lblPercentualeSconto.Text = "Sconto %:"
        '
        'edPercentualeSconto
        '
        Me.edPercentualeSconto.FormatString = "##0.00"
        Me.edPercentualeSconto.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.edPercentualeSconto.Location = New System.Drawing.Point(170, 236)
        Me.edPercentualeSconto.Name = "edPercentualeSconto"
        Me.edPercentualeSconto.Size = New System.Drawing.Size(120, 20)
        Me.edPercentualeSconto.TabIndex = 17
        '
        'lblValoreSconto
        '
        Me.lblValoreSconto.AutoSize = True
        Me.lblValoreSconto.BackColor = System.Drawing.Color.Transparent
        Me.lblValoreSconto.Location = New System.Drawing.Point(12, 267)
        Me.lblValoreSconto.Name = "lblValoreSconto"
        Me.lblValoreSconto.Size = New System.Drawing.Size(140, 13)
        Me.lblValoreSconto.TabIndex = 18
        Me.lblValoreSconto.Text = "Sconto a valore:"
        '
        'edValoreSconto
        '
        Me.edValoreSconto.FormatString = "##0.00"
        Me.edValoreSconto.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.edValoreSconto.Location = New System.Drawing.Point(170, 264)
        Me.edValoreSconto.Name = "edValoreSconto"
        Me.edValoreSconto.Size = New System.Drawing.Size(120, 20)
        Me.edValoreSconto.TabIndex = 19
        '
        'lblAcquistoMinimo
        '
        Me.lblAcquistoMinimo.AutoSize = True
        Me.lblAcquistoMinimo.BackColor = System.Drawing.Color.Transparent
        Me.lblAcquistoMinimo.Location = New System.Drawing.Point(12, 295)
        Me.lblAcquistoMinimo.Name = "lblAcquistoMinimo"
        Me.lblAcquistoMinimo.Size = New System.Drawing.Size(140, 13)
        Me.lblAcquistoMinimo.TabIndex = 20
        Me.lblAcquistoMinimo.Text = "Acquisto minimo:"
        '
        'edAcquistoMinimo
        '
        Me.edAcquistoMinimo.FormatString = "##0.00"
        Me.edAcquistoMinimo.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.edAcquistoMinimo.Location = New System.Drawing.Point(170, 292)
        Me.edAcquistoMinimo.Name = "edAcquistoMinimo"
        Me.edAcquistoMinimo.Size = New System.Drawing.Size(120, 20)
        Me.edAcquistoMinimo.TabIndex = 21
        '
        'lblAcquistoMultiploDi
        '
        Me.lblAcquistoMultiploDi.AutoSize = True
        Me.lblAcquistoMultiploDi.BackColor = System.Drawing.Color.Transparent
        Me.lblAcquistoMultiploDi.Location = New System.Drawing.Point(12, 323)
        Me.lblAcquistoMultiploDi.Name = "lblAcquistoMultiploDi"
        Me.lblAcquistoMultiploDi.Size = New System.Drawing.Size(140, 13)
        Me.lblAcquistoMultiploDi.TabIndex = 22
        Me.lblAcquistoMultiploDi.Text = "Acquisto multiplo di:"
        '
        'edAcquistoMultiploDi
        '
        Me.edAcquistoMultiploDi.FormatString = "##0.00"
        Me.edAcquistoMultiploDi.Value = New Decimal(New Integer() {0, 0, 0, 131072})
        Me.edAcquistoMultiploDi.Location = New System.Drawing.Point(170, 320)
        Me.edAcquistoMultiploDi.Name = "edAcquistoMultiploDi"
        Me.edAcquistoMultiploDi.Size = New System.Drawing.Size(120, 20)
        Me.edAcquistoMultiploDi.TabIndex = 23
        '
        'chkPuntiCumulabili
        '
        Me.chkPuntiCumulabili.Location = New System.Drawing.Point(310, 96)
        Me.chkPuntiCumulabili.Name = "chkPuntiCumulabili"
        Me.chkPuntiCumulabili.Size = New System.Drawing.Size(160, 20)
        Me.chkPuntiCumulabili.TabIndex = 24
        Me.chkPuntiCumulabili.Text = "Punti cumulabili"
        Me.chkPuntiCumulabili.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'chkSingoloAcquisto
        '
        Me.chkSingoloAcquisto.Location = New System.Drawing.Point(310, 124)
        Me.chkSingoloAcquisto.Name = "chkSingoloAcquisto"
        Me.chkSingoloAcquisto.Size = New System.Drawing.Size(160, 20)
        Me.chkSingoloAcquisto.TabIndex = 25
        Me.chkSingoloAcquisto.Text = "Sconto su singolo acquisto"
        Me.chkSingoloAcquisto.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnOK
        '
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Location = New System.Drawing.Point(304, 360)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 25)
        Me.btnOK.TabIndex = 26
        Me.btnOK.Text = "OK"
        Me.btnOK.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'btnAnnulla
        '
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Location = New System.Drawing.Point(390, 360)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(80, 25)
        Me.btnAnnulla.TabIndex = 27
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.VisualStyle = Janus.Windows.UI.VisualStyle.Office2007
        '
        'frmPromozione
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(482, 397)
        Me.Controls.Add(Me.btnAnnulla)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.chkSingoloAcquisto)
        Me.Controls.Add(Me.chkPuntiCumulabili)
        Me.Controls.Add(Me.edAcquistoMultiploDi)
        Me.Controls.Add(Me.lblAcquistoMultiploDi)
        Me.Controls.Add(Me.edAcquistoMinimo)
        Me.Controls.Add(Me.lblAcquistoMinimo)
        Me.Controls.Add(Me.edValoreSconto)
        Me.Controls.Add(Me.lblValoreSconto)
        Me.Controls.Add(Me.edPercentualeSconto)
        Me.Controls.Add(Me.lblPercentualeSconto)
        Me.Controls.Add(Me.edScontoMax)
        Me.Controls.Add(Me.lblScontoMax)
        Me.Controls.Add(Me.edPuntiCompleanno)
        Me.Controls.Add(Me.lblPuntiCompleanno)
        Me.Controls.Add(Me.edEuroPerPunto)
        Me.Controls.Add(Me.lblEuroPerPunto)
        Me.Controls.Add(Me.edPuntiPerEuro)
        Me.Controls.Add(Me.lblPuntiPerEuro)
        Me.Controls.Add(Me.edPuntiRichiesti)
        Me.Controls.Add(Me.lblPuntiRichiesti)
        Me.Controls.Add(Me.ccFine)
        Me.Controls.Add(Me.lblFine)
        Me.Controls.Add(Me.ccInizio)
        Me.Controls.Add(Me.lblInizio)
        Me.Controls.Add(Me.edDescrizione)
        Me.Controls.Add(Me.lblDescrizione)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPromozione"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "PROMOZIONE"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDescrizione As System.Windows.Forms.Label
    Friend WithEvents edDescrizione As Janus.Windows.GridEX.EditControls.EditBox
    Friend WithEvents lblInizio As System.Windows.Forms.Label
    Friend WithEvents ccInizio As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents lblFine As System.Windows.Forms.Label
    Friend WithEvents ccFine As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents lblPuntiRichiesti As System.Windows.Forms.Label
    Friend WithEvents edPuntiRichiesti As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents lblPuntiPerEuro As System.Windows.Forms.Label
    Friend WithEvents edPuntiPerEuro As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents lblEuroPerPunto As System.Windows.Forms.Label
    Friend WithEvents edEuroPerPunto As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents lblPuntiCompleanno As System.Windows.Forms.Label
    Friend WithEvents edPuntiCompleanno As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents lblScontoMax As System.Windows.Forms.Label
    Friend WithEvents edScontoMax As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents lblPercentualeSconto As System.Windows.Forms.Label
    Friend WithEvents edPercentualeSconto As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents lblValoreSconto As System.Windows.Forms.Label
    Friend WithEvents edValoreSconto As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents lblAcquistoMinimo As System.Windows.Forms.Label
    Friend WithEvents edAcquistoMinimo As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents lblAcquistoMultiploDi As System.Windows.Forms.Label
    Friend WithEvents edAcquistoMultiploDi As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents chkPuntiCumulabili As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkSingoloAcquisto As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
End Class
