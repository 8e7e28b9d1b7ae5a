<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStampaArticoliScontati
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
        Me.grpOpzioni = New Janus.Windows.EditControls.UIGroupBox()
        Me.lblDaData = New System.Windows.Forms.Label()
        Me.dtaDaData = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.lblAData = New System.Windows.Forms.Label()
        Me.dtaAData = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.chkRaggruppaPerOperatore = New Janus.Windows.EditControls.UICheckBox()
        Me.chkEscludiResiDaOperatore = New Janus.Windows.EditControls.UICheckBox()
        Me.chkEscludiDeduzioneTotale = New Janus.Windows.EditControls.UICheckBox()
        Me.chkQuantitaPerCompleto = New Janus.Windows.EditControls.UICheckBox()
        Me.chkSoloArticoliScontati = New Janus.Windows.EditControls.UICheckBox()
        Me.chkSoloPromozioni = New Janus.Windows.EditControls.UICheckBox()
        Me.lblScontoMinimo = New System.Windows.Forms.Label()
        Me.edScontoMinimo = New Janus.Windows.GridEX.EditControls.NumericEditBox()
        Me.chkScontoPercentuale = New Janus.Windows.EditControls.UICheckBox()
        Me.lblTipoCosto = New System.Windows.Forms.Label()
        Me.cmbTipoCosto = New Janus.Windows.EditControls.UIComboBox()
        Me.chkMostraSconto = New Janus.Windows.EditControls.UICheckBox()
        Me.chkRaggruppaPerSconto = New Janus.Windows.EditControls.UICheckBox()
        Me.chkStampaOrizzontale = New Janus.Windows.EditControls.UICheckBox()
        Me.chkDettaglio = New Janus.Windows.EditControls.UICheckBox()
        Me.lblDettaglio = New System.Windows.Forms.Label()
        Me.cmbDettaglioFinoA = New Janus.Windows.EditControls.UIComboBox()
        Me.lblRaggruppa = New System.Windows.Forms.Label()
        Me.chkCmbGruppi = New Janus.Windows.GridEX.EditControls.CheckedComboBox()
        Me.lblOrdina = New System.Windows.Forms.Label()
        Me.cmbOrdinamento = New Janus.Windows.EditControls.UIComboBox()
        Me.grdNegozi = New Janus.Windows.GridEX.GridEX()
        Me.btnFiltri = New Janus.Windows.EditControls.UIButton()
        Me.chkIncludiFiltri = New Janus.Windows.EditControls.UICheckBox()
        Me.btnOK = New Janus.Windows.EditControls.UIButton()
        Me.btnAnnulla = New Janus.Windows.EditControls.UIButton()
        CType(Me.grpOpzioni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpOpzioni.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpOpzioni
        '
        Me.grpOpzioni.Controls.Add(Me.lblDaData)
        Me.grpOpzioni.Controls.Add(Me.dtaDaData)
        Me.grpOpzioni.Controls.Add(Me.lblAData)
        Me.grpOpzioni.Controls.Add(Me.dtaAData)
        Me.grpOpzioni.Controls.Add(Me.chkRaggruppaPerOperatore)
        Me.grpOpzioni.Controls.Add(Me.chkEscludiResiDaOperatore)
        Me.grpOpzioni.Controls.Add(Me.chkEscludiDeduzioneTotale)
        Me.grpOpzioni.Controls.Add(Me.chkQuantitaPerCompleto)
        Me.grpOpzioni.Controls.Add(Me.chkSoloArticoliScontati)
        Me.grpOpzioni.Controls.Add(Me.chkSoloPromozioni)
        Me.grpOpzioni.Controls.Add(Me.lblScontoMinimo)
        Me.grpOpzioni.Controls.Add(Me.edScontoMinimo)
        Me.grpOpzioni.Controls.Add(Me.chkScontoPercentuale)
        Me.grpOpzioni.Controls.Add(Me.lblTipoCosto)
        Me.grpOpzioni.Controls.Add(Me.cmbTipoCosto)
        Me.grpOpzioni.Controls.Add(Me.chkMostraSconto)
        Me.grpOpzioni.Controls.Add(Me.chkRaggruppaPerSconto)
        Me.grpOpzioni.Controls.Add(Me.chkStampaOrizzontale)
        Me.grpOpzioni.Controls.Add(Me.chkDettaglio)
        Me.grpOpzioni.Controls.Add(Me.lblDettaglio)
        Me.grpOpzioni.Controls.Add(Me.cmbDettaglioFinoA)
        Me.grpOpzioni.Controls.Add(Me.lblRaggruppa)
        Me.grpOpzioni.Controls.Add(Me.chkCmbGruppi)
        Me.grpOpzioni.Controls.Add(Me.lblOrdina)
        Me.grpOpzioni.Controls.Add(Me.cmbOrdinamento)
        Me.grpOpzioni.BackColor = System.Drawing.Color.Transparent
        Me.grpOpzioni.Text = "Opzioni di stampa"
        Me.grpOpzioni.Location = New System.Drawing.Point(8, 8)
        Me.grpOpzioni.Name = "grpOpzioni"
        Me.grpOpzioni.Size = New System.Drawing.Size(616, 258)
        Me.grpOpzioni.TabIndex = 0
        '
        'lblDaData
        '
        Me.lblDaData.Text = "Dalla data"
        Me.lblDaData.Location = New System.Drawing.Point(12, 24)
        Me.lblDaData.Name = "lblDaData"
        Me.lblDaData.Size = New System.Drawing.Size(95, 13)
        Me.lblDaData.TabIndex = 1
        '
        'dtaDaData
        '
        Me.dtaDaData.ShowCheckBox = True
        Me.dtaDaData.TodayButtonText = "Oggi"
        Me.dtaDaData.Location = New System.Drawing.Point(110, 20)
        Me.dtaDaData.Name = "dtaDaData"
        Me.dtaDaData.Size = New System.Drawing.Size(120, 20)
        Me.dtaDaData.TabIndex = 2
        '
        'lblAData
        '
        Me.lblAData.Text = "Alla data"
        Me.lblAData.Location = New System.Drawing.Point(316, 24)
        Me.lblAData.Name = "lblAData"
        Me.lblAData.Size = New System.Drawing.Size(95, 13)
        Me.lblAData.TabIndex = 3
        '
        'dtaAData
        '
        Me.dtaAData.ShowCheckBox = True
        Me.dtaAData.TodayButtonText = "Oggi"
        Me.dtaAData.Location = New System.Drawing.Point(414, 20)
        Me.dtaAData.Name = "dtaAData"
        Me.dtaAData.Size = New System.Drawing.Size(120, 20)
        Me.dtaAData.TabIndex = 4
        '
        'chkRaggruppaPerOperatore
        '
        Me.chkRaggruppaPerOperatore.Text = "Raggruppa per operatore"
        Me.chkRaggruppaPerOperatore.Location = New System.Drawing.Point(12, 46)
        Me.chkRaggruppaPerOperatore.Name = "chkRaggruppaPerOperatore"
        Me.chkRaggruppaPerOperatore.Size = New System.Drawing.Size(280, 20)
        Me.chkRaggruppaPerOperatore.TabIndex = 5
        '
        'chkEscludiResiDaOperatore
        '
        Me.chkEscludiResiDaOperatore.Text = "Escludi i resi dagli operatori"
        Me.chkEscludiResiDaOperatore.Location = New System.Drawing.Point(316, 46)
        Me.chkEscludiResiDaOperatore.Name = "chkEscludiResiDaOperatore"
        Me.chkEscludiResiDaOperatore.Size = New System.Drawing.Size(280, 20)
        Me.chkEscludiResiDaOperatore.TabIndex = 6
        '
        'chkEscludiDeduzioneTotale
        '
        Me.chkEscludiDeduzioneTotale.Text = "Escludi la deduzione sull'intero scontrino"
        Me.chkEscludiDeduzioneTotale.Location = New System.Drawing.Point(12, 72)
        Me.chkEscludiDeduzioneTotale.Name = "chkEscludiDeduzioneTotale"
        Me.chkEscludiDeduzioneTotale.Size = New System.Drawing.Size(280, 20)
        Me.chkEscludiDeduzioneTotale.TabIndex = 7
        '
        'chkQuantitaPerCompleto
        '
        Me.chkQuantitaPerCompleto.Text = "Quantità per completo"
        Me.chkQuantitaPerCompleto.Location = New System.Drawing.Point(316, 72)
        Me.chkQuantitaPerCompleto.Name = "chkQuantitaPerCompleto"
        Me.chkQuantitaPerCompleto.Size = New System.Drawing.Size(280, 20)
        Me.chkQuantitaPerCompleto.TabIndex = 8
        '
        'chkSoloArticoliScontati
        '
        Me.chkSoloArticoliScontati.Text = "Considera solo gli articoli scontati"
        Me.chkSoloArticoliScontati.Location = New System.Drawing.Point(12, 98)
        Me.chkSoloArticoliScontati.Name = "chkSoloArticoliScontati"
        Me.chkSoloArticoliScontati.Size = New System.Drawing.Size(280, 20)
        Me.chkSoloArticoliScontati.TabIndex = 9
        '
        'chkSoloPromozioni
        '
        Me.chkSoloPromozioni.Text = "Considera solo le promozioni"
        Me.chkSoloPromozioni.Location = New System.Drawing.Point(316, 98)
        Me.chkSoloPromozioni.Name = "chkSoloPromozioni"
        Me.chkSoloPromozioni.Size = New System.Drawing.Size(280, 20)
        Me.chkSoloPromozioni.TabIndex = 10
        '
        'lblScontoMinimo
        '
        Me.lblScontoMinimo.Text = "Sconto minimo"
        Me.lblScontoMinimo.Location = New System.Drawing.Point(12, 128)
        Me.lblScontoMinimo.Name = "lblScontoMinimo"
        Me.lblScontoMinimo.Size = New System.Drawing.Size(95, 13)
        Me.lblScontoMinimo.TabIndex = 11
        '
        'edScontoMinimo
        '
        Me.edScontoMinimo.DecimalDigits = 0
        Me.edScontoMinimo.Text = "0"
        Me.edScontoMinimo.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.edScontoMinimo.Location = New System.Drawing.Point(110, 124)
        Me.edScontoMinimo.Name = "edScontoMinimo"
        Me.edScontoMinimo.Size = New System.Drawing.Size(60, 20)
        Me.edScontoMinimo.TabIndex = 12
        '
        'chkScontoPercentuale
        '
        Me.chkScontoPercentuale.Checked = True
        Me.chkScontoPercentuale.Text = "%"
        Me.chkScontoPercentuale.Location = New System.Drawing.Point(176, 124)
        Me.chkScontoPercentuale.Name = "chkScontoPercentuale"
        Me.chkScontoPercentuale.Size = New System.Drawing.Size(60, 20)
        Me.chkScontoPercentuale.TabIndex = 13
        '
        'lblTipoCosto
        '
        Me.lblTipoCosto.Text = "Costo"
        Me.lblTipoCosto.Location = New System.Drawing.Point(316, 128)
        Me.lblTipoCosto.Name = "lblTipoCosto"
        Me.lblTipoCosto.Size = New System.Drawing.Size(95, 13)
        Me.lblTipoCosto.TabIndex = 14
        '
        'cmbTipoCosto
        '
        Me.cmbTipoCosto.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbTipoCosto.Location = New System.Drawing.Point(414, 124)
        Me.cmbTipoCosto.Name = "cmbTipoCosto"
        Me.cmbTipoCosto.Size = New System.Drawing.Size(180, 20)
        Me.cmbTipoCosto.TabIndex = 15
        '
        'chkMostraSconto
        '
        Me.chkMostraSconto.Text = "Mostra lo sconto"
        Me.chkMostraSconto.Location = New System.Drawing.Point(12, 150)
        Me.chkMostraSconto.Name = "chkMostraSconto"
        Me.chkMostraSconto.Size = New System.Drawing.Size(280, 20)
        Me.chkMostraSconto.TabIndex = 16
        '
        'chkRaggruppaPerSconto
        '
        Me.chkRaggruppaPerSconto.Text = "Raggruppa per sconto"
        Me.chkRaggruppaPerSconto.Location = New System.Drawing.Point(316, 150)
        Me.chkRaggruppaPerSconto.Name = "chkRaggruppaPerSconto"
        Me.chkRaggruppaPerSconto.Size = New System.Drawing.Size(280, 20)
        Me.chkRaggruppaPerSconto.TabIndex = 17
        '
        'chkStampaOrizzontale
        '
        Me.chkStampaOrizzontale.Text = "Stampa orizzontale"
        Me.chkStampaOrizzontale.Location = New System.Drawing.Point(12, 176)
        Me.chkStampaOrizzontale.Name = "chkStampaOrizzontale"
        Me.chkStampaOrizzontale.Size = New System.Drawing.Size(280, 20)
        Me.chkStampaOrizzontale.TabIndex = 18
        '
        'chkDettaglio
        '
        Me.chkDettaglio.Text = "Con dettaglio taglia colore"
        Me.chkDettaglio.Location = New System.Drawing.Point(12, 202)
        Me.chkDettaglio.Name = "chkDettaglio"
        Me.chkDettaglio.Size = New System.Drawing.Size(280, 20)
        Me.chkDettaglio.TabIndex = 19
        '
        'lblDettaglio
        '
        Me.lblDettaglio.Text = "Dettaglio fino a"
        Me.lblDettaglio.Location = New System.Drawing.Point(316, 206)
        Me.lblDettaglio.Name = "lblDettaglio"
        Me.lblDettaglio.Size = New System.Drawing.Size(95, 13)
        Me.lblDettaglio.TabIndex = 20
        '
        'cmbDettaglioFinoA
        '
        Me.cmbDettaglioFinoA.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbDettaglioFinoA.Location = New System.Drawing.Point(414, 202)
        Me.cmbDettaglioFinoA.Name = "cmbDettaglioFinoA"
        Me.cmbDettaglioFinoA.Size = New System.Drawing.Size(180, 20)
        Me.cmbDettaglioFinoA.TabIndex = 21
        '
        'lblRaggruppa
        '
        Me.lblRaggruppa.Text = "Raggruppa per"
        Me.lblRaggruppa.Location = New System.Drawing.Point(12, 232)
        Me.lblRaggruppa.Name = "lblRaggruppa"
        Me.lblRaggruppa.Size = New System.Drawing.Size(95, 13)
        Me.lblRaggruppa.TabIndex = 22
        '
        'chkCmbGruppi
        '
        Me.chkCmbGruppi.Location = New System.Drawing.Point(110, 228)
        Me.chkCmbGruppi.Name = "chkCmbGruppi"
        Me.chkCmbGruppi.Size = New System.Drawing.Size(180, 20)
        Me.chkCmbGruppi.TabIndex = 23
        '
        'lblOrdina
        '
        Me.lblOrdina.Text = "Ordina per"
        Me.lblOrdina.Location = New System.Drawing.Point(316, 232)
        Me.lblOrdina.Name = "lblOrdina"
        Me.lblOrdina.Size = New System.Drawing.Size(95, 13)
        Me.lblOrdina.TabIndex = 24
        '
        'cmbOrdinamento
        '
        Me.cmbOrdinamento.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbOrdinamento.Location = New System.Drawing.Point(414, 228)
        Me.cmbOrdinamento.Name = "cmbOrdinamento"
        Me.cmbOrdinamento.Size = New System.Drawing.Size(180, 20)
        Me.cmbOrdinamento.TabIndex = 25
        '
        'grdNegozi
        '
        Me.grdNegozi.ColumnAutoResize = True
        Me.grdNegozi.GroupByBoxVisible = False
        Me.grdNegozi.Location = New System.Drawing.Point(8, 274)
        Me.grdNegozi.Name = "grdNegozi"
        Me.grdNegozi.Size = New System.Drawing.Size(616, 152)
        Me.grdNegozi.TabIndex = 26
        '
        'btnFiltri
        '
        Me.btnFiltri.Image = My.Resources.Resources.search_24
        Me.btnFiltri.Text = "Apri filtri"
        Me.btnFiltri.Location = New System.Drawing.Point(8, 436)
        Me.btnFiltri.Name = "btnFiltri"
        Me.btnFiltri.Size = New System.Drawing.Size(75, 24)
        Me.btnFiltri.TabIndex = 27
        '
        'chkIncludiFiltri
        '
        Me.chkIncludiFiltri.Text = "Usa i filtri di stampa"
        Me.chkIncludiFiltri.Location = New System.Drawing.Point(90, 438)
        Me.chkIncludiFiltri.Name = "chkIncludiFiltri"
        Me.chkIncludiFiltri.Size = New System.Drawing.Size(130, 20)
        Me.chkIncludiFiltri.TabIndex = 28
        '
        'btnOK
        '
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Text = "OK"
        Me.btnOK.Location = New System.Drawing.Point(420, 436)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 24)
        Me.btnOK.TabIndex = 29
        '
        'btnAnnulla
        '
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.Location = New System.Drawing.Point(525, 436)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 24)
        Me.btnAnnulla.TabIndex = 30
        '
        'frmStampaArticoliScontati
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnAnnulla
        Me.ClientSize = New System.Drawing.Size(632, 470)
        Me.ControlBox = False
        Me.Controls.Add(Me.grpOpzioni)
        Me.Controls.Add(Me.grdNegozi)
        Me.Controls.Add(Me.btnFiltri)
        Me.Controls.Add(Me.chkIncludiFiltri)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnAnnulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStampaArticoliScontati"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Stampa Articoli Scontati"
        CType(Me.grpOpzioni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpOpzioni.ResumeLayout(False)
        Me.grpOpzioni.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpOpzioni As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents lblDaData As System.Windows.Forms.Label
    Friend WithEvents dtaDaData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents lblAData As System.Windows.Forms.Label
    Friend WithEvents dtaAData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents chkRaggruppaPerOperatore As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkEscludiResiDaOperatore As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkEscludiDeduzioneTotale As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkQuantitaPerCompleto As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkSoloArticoliScontati As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkSoloPromozioni As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents lblScontoMinimo As System.Windows.Forms.Label
    Friend WithEvents edScontoMinimo As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents chkScontoPercentuale As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents lblTipoCosto As System.Windows.Forms.Label
    Friend WithEvents cmbTipoCosto As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents chkMostraSconto As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkRaggruppaPerSconto As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkStampaOrizzontale As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkDettaglio As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents lblDettaglio As System.Windows.Forms.Label
    Friend WithEvents cmbDettaglioFinoA As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents lblRaggruppa As System.Windows.Forms.Label
    Friend WithEvents chkCmbGruppi As Janus.Windows.GridEX.EditControls.CheckedComboBox
    Friend WithEvents lblOrdina As System.Windows.Forms.Label
    Friend WithEvents cmbOrdinamento As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents grdNegozi As Janus.Windows.GridEX.GridEX
    Friend WithEvents btnFiltri As Janus.Windows.EditControls.UIButton
    Friend WithEvents chkIncludiFiltri As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents btnOK As Janus.Windows.EditControls.UIButton
    Friend WithEvents btnAnnulla As Janus.Windows.EditControls.UIButton
End Class
