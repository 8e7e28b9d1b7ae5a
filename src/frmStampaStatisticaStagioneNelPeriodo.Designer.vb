<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStampaStatisticaStagioneNelPeriodo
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
        Me.optStampaCompleta = New Janus.Windows.EditControls.UIRadioButton()
        Me.optStampaStagione = New Janus.Windows.EditControls.UIRadioButton()
        Me.cmbStagione = New Janus.Windows.EditControls.UIComboBox()
        Me.lblDaData = New System.Windows.Forms.Label()
        Me.dtaDaData = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.lblAData = New System.Windows.Forms.Label()
        Me.dtaAData = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.lblPeriodoDa = New System.Windows.Forms.Label()
        Me.dtaPeriodoDaData = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.lblPeriodoA = New System.Windows.Forms.Label()
        Me.dtaPeriodoAData = New Janus.Windows.CalendarCombo.CalendarCombo()
        Me.lblTipoCosto = New System.Windows.Forms.Label()
        Me.cmbTipoCosto = New Janus.Windows.EditControls.UIComboBox()
        Me.lblRiepilogo = New System.Windows.Forms.Label()
        Me.cmbTipoRiepilogo = New Janus.Windows.EditControls.UIComboBox()
        Me.chkSoloVendutiNelPeriodo = New Janus.Windows.EditControls.UICheckBox()
        Me.chkLayoutOrizzontale = New Janus.Windows.EditControls.UICheckBox()
        Me.chkNascondiImporto = New Janus.Windows.EditControls.UICheckBox()
        Me.chkNascondiValore = New Janus.Windows.EditControls.UICheckBox()
        Me.chkVisualizzaDisponibilita = New Janus.Windows.EditControls.UICheckBox()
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
        Me.grpOpzioni.Controls.Add(Me.optStampaCompleta)
        Me.grpOpzioni.Controls.Add(Me.optStampaStagione)
        Me.grpOpzioni.Controls.Add(Me.cmbStagione)
        Me.grpOpzioni.Controls.Add(Me.lblDaData)
        Me.grpOpzioni.Controls.Add(Me.dtaDaData)
        Me.grpOpzioni.Controls.Add(Me.lblAData)
        Me.grpOpzioni.Controls.Add(Me.dtaAData)
        Me.grpOpzioni.Controls.Add(Me.lblPeriodoDa)
        Me.grpOpzioni.Controls.Add(Me.dtaPeriodoDaData)
        Me.grpOpzioni.Controls.Add(Me.lblPeriodoA)
        Me.grpOpzioni.Controls.Add(Me.dtaPeriodoAData)
        Me.grpOpzioni.Controls.Add(Me.lblTipoCosto)
        Me.grpOpzioni.Controls.Add(Me.cmbTipoCosto)
        Me.grpOpzioni.Controls.Add(Me.lblRiepilogo)
        Me.grpOpzioni.Controls.Add(Me.cmbTipoRiepilogo)
        Me.grpOpzioni.Controls.Add(Me.chkSoloVendutiNelPeriodo)
        Me.grpOpzioni.Controls.Add(Me.chkLayoutOrizzontale)
        Me.grpOpzioni.Controls.Add(Me.chkNascondiImporto)
        Me.grpOpzioni.Controls.Add(Me.chkNascondiValore)
        Me.grpOpzioni.Controls.Add(Me.chkVisualizzaDisponibilita)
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
        'optStampaCompleta
        '
        Me.optStampaCompleta.Checked = True
        Me.optStampaCompleta.Text = "Alla data"
        Me.optStampaCompleta.Location = New System.Drawing.Point(12, 20)
        Me.optStampaCompleta.Name = "optStampaCompleta"
        Me.optStampaCompleta.Size = New System.Drawing.Size(90, 20)
        Me.optStampaCompleta.TabIndex = 1
        '
        'optStampaStagione
        '
        Me.optStampaStagione.Text = "Per stagione"
        Me.optStampaStagione.Location = New System.Drawing.Point(110, 20)
        Me.optStampaStagione.Name = "optStampaStagione"
        Me.optStampaStagione.Size = New System.Drawing.Size(100, 20)
        Me.optStampaStagione.TabIndex = 2
        '
        'cmbStagione
        '
        Me.cmbStagione.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbStagione.Enabled = False
        Me.cmbStagione.Location = New System.Drawing.Point(414, 20)
        Me.cmbStagione.Name = "cmbStagione"
        Me.cmbStagione.Size = New System.Drawing.Size(100, 20)
        Me.cmbStagione.TabIndex = 3
        '
        'lblDaData
        '
        Me.lblDaData.Text = "Dalla data"
        Me.lblDaData.Location = New System.Drawing.Point(12, 50)
        Me.lblDaData.Name = "lblDaData"
        Me.lblDaData.Size = New System.Drawing.Size(95, 13)
        Me.lblDaData.TabIndex = 4
        '
        'dtaDaData
        '
        Me.dtaDaData.ShowCheckBox = False
        Me.dtaDaData.TodayButtonText = "Oggi"
        Me.dtaDaData.Location = New System.Drawing.Point(110, 46)
        Me.dtaDaData.Name = "dtaDaData"
        Me.dtaDaData.Size = New System.Drawing.Size(120, 20)
        Me.dtaDaData.TabIndex = 5
        '
        'lblAData
        '
        Me.lblAData.Text = "Alla data"
        Me.lblAData.Location = New System.Drawing.Point(316, 50)
        Me.lblAData.Name = "lblAData"
        Me.lblAData.Size = New System.Drawing.Size(95, 13)
        Me.lblAData.TabIndex = 6
        '
        'dtaAData
        '
        Me.dtaAData.ShowCheckBox = False
        Me.dtaAData.TodayButtonText = "Oggi"
        Me.dtaAData.Location = New System.Drawing.Point(414, 46)
        Me.dtaAData.Name = "dtaAData"
        Me.dtaAData.Size = New System.Drawing.Size(120, 20)
        Me.dtaAData.TabIndex = 7
        '
        'lblPeriodoDa
        '
        Me.lblPeriodoDa.Text = "Periodo dal"
        Me.lblPeriodoDa.Location = New System.Drawing.Point(12, 76)
        Me.lblPeriodoDa.Name = "lblPeriodoDa"
        Me.lblPeriodoDa.Size = New System.Drawing.Size(95, 13)
        Me.lblPeriodoDa.TabIndex = 8
        '
        'dtaPeriodoDaData
        '
        Me.dtaPeriodoDaData.ShowCheckBox = False
        Me.dtaPeriodoDaData.TodayButtonText = "Oggi"
        Me.dtaPeriodoDaData.Location = New System.Drawing.Point(110, 72)
        Me.dtaPeriodoDaData.Name = "dtaPeriodoDaData"
        Me.dtaPeriodoDaData.Size = New System.Drawing.Size(120, 20)
        Me.dtaPeriodoDaData.TabIndex = 9
        '
        'lblPeriodoA
        '
        Me.lblPeriodoA.Text = "Periodo al"
        Me.lblPeriodoA.Location = New System.Drawing.Point(316, 76)
        Me.lblPeriodoA.Name = "lblPeriodoA"
        Me.lblPeriodoA.Size = New System.Drawing.Size(95, 13)
        Me.lblPeriodoA.TabIndex = 10
        '
        'dtaPeriodoAData
        '
        Me.dtaPeriodoAData.ShowCheckBox = False
        Me.dtaPeriodoAData.TodayButtonText = "Oggi"
        Me.dtaPeriodoAData.Location = New System.Drawing.Point(414, 72)
        Me.dtaPeriodoAData.Name = "dtaPeriodoAData"
        Me.dtaPeriodoAData.Size = New System.Drawing.Size(120, 20)
        Me.dtaPeriodoAData.TabIndex = 11
        '
        'lblTipoCosto
        '
        Me.lblTipoCosto.Text = "Costo"
        Me.lblTipoCosto.Location = New System.Drawing.Point(12, 102)
        Me.lblTipoCosto.Name = "lblTipoCosto"
        Me.lblTipoCosto.Size = New System.Drawing.Size(95, 13)
        Me.lblTipoCosto.TabIndex = 12
        '
        'cmbTipoCosto
        '
        Me.cmbTipoCosto.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbTipoCosto.Location = New System.Drawing.Point(110, 98)
        Me.cmbTipoCosto.Name = "cmbTipoCosto"
        Me.cmbTipoCosto.Size = New System.Drawing.Size(180, 20)
        Me.cmbTipoCosto.TabIndex = 13
        '
        'lblRiepilogo
        '
        Me.lblRiepilogo.Text = "Riepilogo"
        Me.lblRiepilogo.Location = New System.Drawing.Point(316, 102)
        Me.lblRiepilogo.Name = "lblRiepilogo"
        Me.lblRiepilogo.Size = New System.Drawing.Size(95, 13)
        Me.lblRiepilogo.TabIndex = 14
        '
        'cmbTipoRiepilogo
        '
        Me.cmbTipoRiepilogo.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbTipoRiepilogo.Location = New System.Drawing.Point(414, 98)
        Me.cmbTipoRiepilogo.Name = "cmbTipoRiepilogo"
        Me.cmbTipoRiepilogo.Size = New System.Drawing.Size(180, 20)
        Me.cmbTipoRiepilogo.TabIndex = 15
        '
        'chkSoloVendutiNelPeriodo
        '
        Me.chkSoloVendutiNelPeriodo.Text = "Solo articoli venduti nel periodo"
        Me.chkSoloVendutiNelPeriodo.Location = New System.Drawing.Point(12, 124)
        Me.chkSoloVendutiNelPeriodo.Name = "chkSoloVendutiNelPeriodo"
        Me.chkSoloVendutiNelPeriodo.Size = New System.Drawing.Size(280, 20)
        Me.chkSoloVendutiNelPeriodo.TabIndex = 16
        '
        'chkLayoutOrizzontale
        '
        Me.chkLayoutOrizzontale.Text = "Stampa orizzontale"
        Me.chkLayoutOrizzontale.Location = New System.Drawing.Point(316, 124)
        Me.chkLayoutOrizzontale.Name = "chkLayoutOrizzontale"
        Me.chkLayoutOrizzontale.Size = New System.Drawing.Size(280, 20)
        Me.chkLayoutOrizzontale.TabIndex = 17
        '
        'chkNascondiImporto
        '
        Me.chkNascondiImporto.Text = "Nascondi importo venduto nel periodo"
        Me.chkNascondiImporto.Location = New System.Drawing.Point(12, 150)
        Me.chkNascondiImporto.Name = "chkNascondiImporto"
        Me.chkNascondiImporto.Size = New System.Drawing.Size(280, 20)
        Me.chkNascondiImporto.TabIndex = 18
        '
        'chkNascondiValore
        '
        Me.chkNascondiValore.Text = "Nascondi valore venduto nel periodo"
        Me.chkNascondiValore.Location = New System.Drawing.Point(316, 150)
        Me.chkNascondiValore.Name = "chkNascondiValore"
        Me.chkNascondiValore.Size = New System.Drawing.Size(280, 20)
        Me.chkNascondiValore.TabIndex = 19
        '
        'chkVisualizzaDisponibilita
        '
        Me.chkVisualizzaDisponibilita.Text = "Visualizza disponibilità nel periodo"
        Me.chkVisualizzaDisponibilita.Location = New System.Drawing.Point(12, 176)
        Me.chkVisualizzaDisponibilita.Name = "chkVisualizzaDisponibilita"
        Me.chkVisualizzaDisponibilita.Size = New System.Drawing.Size(280, 20)
        Me.chkVisualizzaDisponibilita.TabIndex = 20
        '
        'chkDettaglio
        '
        Me.chkDettaglio.Text = "Con dettaglio taglia colore"
        Me.chkDettaglio.Location = New System.Drawing.Point(12, 202)
        Me.chkDettaglio.Name = "chkDettaglio"
        Me.chkDettaglio.Size = New System.Drawing.Size(280, 20)
        Me.chkDettaglio.TabIndex = 21
        '
        'lblDettaglio
        '
        Me.lblDettaglio.Text = "Dettaglio fino a"
        Me.lblDettaglio.Location = New System.Drawing.Point(316, 206)
        Me.lblDettaglio.Name = "lblDettaglio"
        Me.lblDettaglio.Size = New System.Drawing.Size(95, 13)
        Me.lblDettaglio.TabIndex = 22
        '
        'cmbDettaglioFinoA
        '
        Me.cmbDettaglioFinoA.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbDettaglioFinoA.Location = New System.Drawing.Point(414, 202)
        Me.cmbDettaglioFinoA.Name = "cmbDettaglioFinoA"
        Me.cmbDettaglioFinoA.Size = New System.Drawing.Size(180, 20)
        Me.cmbDettaglioFinoA.TabIndex = 23
        '
        'lblRaggruppa
        '
        Me.lblRaggruppa.Text = "Raggruppa per"
        Me.lblRaggruppa.Location = New System.Drawing.Point(12, 232)
        Me.lblRaggruppa.Name = "lblRaggruppa"
        Me.lblRaggruppa.Size = New System.Drawing.Size(95, 13)
        Me.lblRaggruppa.TabIndex = 24
        '
        'chkCmbGruppi
        '
        Me.chkCmbGruppi.Location = New System.Drawing.Point(110, 228)
        Me.chkCmbGruppi.Name = "chkCmbGruppi"
        Me.chkCmbGruppi.Size = New System.Drawing.Size(180, 20)
        Me.chkCmbGruppi.TabIndex = 25
        '
        'lblOrdina
        '
        Me.lblOrdina.Text = "Ordina per"
        Me.lblOrdina.Location = New System.Drawing.Point(316, 232)
        Me.lblOrdina.Name = "lblOrdina"
        Me.lblOrdina.Size = New System.Drawing.Size(95, 13)
        Me.lblOrdina.TabIndex = 26
        '
        'cmbOrdinamento
        '
        Me.cmbOrdinamento.ComboStyle = Janus.Windows.EditControls.ComboStyle.DropDownList
        Me.cmbOrdinamento.Location = New System.Drawing.Point(414, 228)
        Me.cmbOrdinamento.Name = "cmbOrdinamento"
        Me.cmbOrdinamento.Size = New System.Drawing.Size(180, 20)
        Me.cmbOrdinamento.TabIndex = 27
        '
        'grdNegozi
        '
        Me.grdNegozi.ColumnAutoResize = True
        Me.grdNegozi.GroupByBoxVisible = False
        Me.grdNegozi.Location = New System.Drawing.Point(8, 274)
        Me.grdNegozi.Name = "grdNegozi"
        Me.grdNegozi.Size = New System.Drawing.Size(616, 152)
        Me.grdNegozi.TabIndex = 28
        '
        'btnFiltri
        '
        Me.btnFiltri.Image = My.Resources.Resources.search_24
        Me.btnFiltri.Text = "Apri filtri"
        Me.btnFiltri.Location = New System.Drawing.Point(8, 436)
        Me.btnFiltri.Name = "btnFiltri"
        Me.btnFiltri.Size = New System.Drawing.Size(75, 24)
        Me.btnFiltri.TabIndex = 29
        '
        'chkIncludiFiltri
        '
        Me.chkIncludiFiltri.Text = "Usa i filtri di stampa"
        Me.chkIncludiFiltri.Location = New System.Drawing.Point(90, 438)
        Me.chkIncludiFiltri.Name = "chkIncludiFiltri"
        Me.chkIncludiFiltri.Size = New System.Drawing.Size(130, 20)
        Me.chkIncludiFiltri.TabIndex = 30
        '
        'btnOK
        '
        Me.btnOK.Image = My.Resources.Resources.bottone_ok_24
        Me.btnOK.Text = "OK"
        Me.btnOK.Location = New System.Drawing.Point(420, 436)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 24)
        Me.btnOK.TabIndex = 31
        '
        'btnAnnulla
        '
        Me.btnAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAnnulla.Image = My.Resources.Resources.button_cancel_24
        Me.btnAnnulla.Text = "Annulla"
        Me.btnAnnulla.Location = New System.Drawing.Point(525, 436)
        Me.btnAnnulla.Name = "btnAnnulla"
        Me.btnAnnulla.Size = New System.Drawing.Size(99, 24)
        Me.btnAnnulla.TabIndex = 32
        '
        'frmStampaStatisticaStagioneNelPeriodo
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
        Me.Name = "frmStampaStatisticaStagioneNelPeriodo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Stampa Venduto nel Periodo"
        CType(Me.grpOpzioni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdNegozi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpOpzioni.ResumeLayout(False)
        Me.grpOpzioni.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpOpzioni As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents optStampaCompleta As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optStampaStagione As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents cmbStagione As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents lblDaData As System.Windows.Forms.Label
    Friend WithEvents dtaDaData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents lblAData As System.Windows.Forms.Label
    Friend WithEvents dtaAData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents lblPeriodoDa As System.Windows.Forms.Label
    Friend WithEvents dtaPeriodoDaData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents lblPeriodoA As System.Windows.Forms.Label
    Friend WithEvents dtaPeriodoAData As Janus.Windows.CalendarCombo.CalendarCombo
    Friend WithEvents lblTipoCosto As System.Windows.Forms.Label
    Friend WithEvents cmbTipoCosto As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents lblRiepilogo As System.Windows.Forms.Label
    Friend WithEvents cmbTipoRiepilogo As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents chkSoloVendutiNelPeriodo As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkLayoutOrizzontale As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkNascondiImporto As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkNascondiValore As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkVisualizzaDisponibilita As Janus.Windows.EditControls.UICheckBox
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
