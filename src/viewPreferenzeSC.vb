<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class viewPreferenzeSC
    Inherits DorvoRio.viewBase

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' With disposing False the call comes from finalization, where other managed objects must
        ' not be touched, so the container is released only on an explicit Dispose; components
        ' stays Nothing when no designer component needs a container.
        If disposing AndAlso components IsNot Nothing Then
            ' Each designer component registered in the container is disposed through this one
            ' call, so controls and components created in the designer part of the class need no
            ' separate release here.
            components.Dispose()
        End If
        ' The base call runs on both paths and must stay last, so the base view releases its own
        ' resources after this form's components are gone.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Loaded from BeepSuInserimentoArticoliInScontrino and written back to the same setting; the
    ''' other controls declared here pair with their settings in the same way in
    ''' VisualizzaImpostazioniSC and SalvaImpostazioniSC.
    ''' </summary>
    Friend WithEvents chkBeep As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents UiTabPage4 As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents Label264 As System.Windows.Forms.Label
    Friend WithEvents Label265 As System.Windows.Forms.Label
    ''' <summary>
    ''' Both server-web settings are free text as well, so any number read from them must be parsed
    ''' before use.
    ''' </summary>
    Friend WithEvents txtServerWebTimeoutAperturaSecondi As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Filled from ServerWebDimensioneMassimoperRisposta and saved back as raw text, with no
    ''' IsNumeric test, unlike the voucher and length boxes.
    ''' </summary>
    Friend WithEvents txtServerWebDimensioneMassimoperRisposta As System.Windows.Forms.TextBox
    Friend WithEvents chkUsaServerWebGiacenze As System.Windows.Forms.CheckBox
    Friend WithEvents chkRigheParieDispari As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    ''' <summary>
    ''' The server address goes to ServerWebGiacenze exactly as typed; nothing here checks its form.
    ''' </summary>
    Friend WithEvents txtServerWebGiacenze As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Its SelectedValue is read with CInt when saving, so the items need integer values for the
    ''' stored font size to mean anything.
    ''' </summary>
    Friend WithEvents cmbDimensioneFont As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents uiGrpNascondi As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents chkNascondiApprosimazione As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkNascondiColore As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkNascondiTaglia As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkNascondiStagione As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkNascondiOperatore As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkNascondiPrezzoAn As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkNascondiIva As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkNascondiNote As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' The five statistic combos are saved with CInt(SelectedValue), one per StatisticaScontrini1
    ''' to 5; a combo with no selection writes 0, since CInt of Nothing is 0.
    ''' </summary>
    Friend WithEvents cmbStat1 As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbStat5 As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbStat4 As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbStat3 As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents cmbStat2 As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents tabTestateScontrino As Janus.Windows.UI.Tab.UITabPage
    ''' <summary>
    ''' Free-text field like those on the other tabs; any length read from it arrives as a string.
    ''' </summary>
    Friend WithEvents txtLunghezzaStringaInizialeScontrinoNonFiscale As System.Windows.Forms.TextBox
    Friend WithEvents Label235 As System.Windows.Forms.Label
    Friend WithEvents chkStampaStringaInizialeScontrinoNonFiscale As System.Windows.Forms.CheckBox
    Friend WithEvents txtStringaInizialeScontrinoNonFiscale As System.Windows.Forms.TextBox
    Friend WithEvents Label233 As System.Windows.Forms.Label
    Friend WithEvents Label179 As System.Windows.Forms.Label
    Friend WithEvents txtTestataScontrinoAggiuntivo As System.Windows.Forms.TextBox
    Friend WithEvents Label180 As System.Windows.Forms.Label
    Friend WithEvents UiTabPage5 As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents chkStampaStringaFinaleScontrinoFiscale As System.Windows.Forms.CheckBox
    Friend WithEvents txtStringaFinaleScontrinoFiscale As System.Windows.Forms.TextBox
    Friend WithEvents chkStampaDataDiSostituzione As System.Windows.Forms.CheckBox
    Friend WithEvents txtTestoDataDiSostituzione As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Paired with LunghezzaStringaFinaleScontrinoFiscale, despite the different word in its name,
    ''' and guarded by the same IsNumeric test on save.
    ''' </summary>
    Friend WithEvents txtLarghezzaStringaFinaleScontrinoFiscale As System.Windows.Forms.TextBox
    Friend WithEvents Label234 As System.Windows.Forms.Label
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' Unlike the two length boxes, this count is written to NumeroMassimoRigheFineScontrino
    ''' without an IsNumeric test.
    ''' </summary>
    Friend WithEvents txtNumeroMassimoRigheFineScontrino As System.Windows.Forms.TextBox
    Friend WithEvents Label270 As System.Windows.Forms.Label
    Friend WithEvents tabFidelity As Janus.Windows.UI.Tab.UITabPage
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtTestoStampaScontrinoFidelity As System.Windows.Forms.TextBox
    Friend WithEvents chkCodiceCard As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents grpStampaFidelity As Janus.Windows.EditControls.UIGroupBox
    ''' <summary>
    ''' The three fidelity buttons map to StampaFidelitySe: NoZero gives 2, Modificato gives 3, and
    ''' Sempre gives 1.
    ''' </summary>
    Friend WithEvents optFidelityModificato As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optFidelityNoZero As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents optFidelitySempre As Janus.Windows.EditControls.UIRadioButton
    Friend WithEvents UiGroupBox1 As Janus.Windows.EditControls.UIGroupBox
    Friend WithEvents chkPuntiFideDaStornare As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkPuntiFideDaAcquisire As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkStampaScontrinoFidelity As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkPuntiFideStornati As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkPuntiFideAcquisiti As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkScegliSempreTuttiElementiInScontrinoDiCortesia As System.Windows.Forms.CheckBox
    Friend WithEvents Label277 As System.Windows.Forms.Label
    Friend WithEvents chkScegliElementiInScontrinoDiCortesia As System.Windows.Forms.CheckBox
    Friend WithEvents chkAbilitaPromoArticolo As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkGiacenzeWEBAncheNegativi As System.Windows.Forms.CheckBox
    Friend WithEvents chkCassaStampaRiferimentiArticolo As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkScontriniApriTouchAllAvvio As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Bound to AttivaAutomaticamente2Scontrino in both directions; the misspelt control name and
    ''' the setting name differ, so search on either when tracing it.
    ''' </summary>
    Friend WithEvents chkAttivaAutomaticmanete2Scontrino As Janus.Windows.EditControls.UICheckBox

    ''' <summary>
    ''' Dim at class level makes these Private, shared by every partial part of the class; being
    ''' Integer, they hold 0 until assigned.
    ''' </summary>
    Dim FasciaPrezzo As Integer
    ''' <summary>
    ''' Holds the checked decimals button's position, 0 to 2; SalvaImpostazioniSC writes it to
    ''' DecimaliInPrezzo, so it must be kept in step with the buttons.
    ''' </summary>
    Dim CifreDecimali As Integer
    ''' <summary>
    ''' Same scheme for the total's decimals, written to DecimaliInPrezzoTotale.
    ''' </summary>
    Dim CifreDecimaliTotale As Integer

    ' Each group of options keeps its choice as the position of the checked button: "Pieno" is
    ' price band 0 and Prezzo 1-5 are bands 1-5; '9', '9,9' and '9,99' are 0, 1 and 2 decimals.
    Private Sub rbPrezzo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbPrezzoPieno.CheckedChanged, rbPrezzo1.CheckedChanged, rbPrezzo2.CheckedChanged, rbPrezzo3.CheckedChanged, rbPrezzo4.CheckedChanged, rbPrezzo5.CheckedChanged
        ' Array.IndexOf finds the sender by position in this list, so the list order must match
        ' rbFascia in VisualizzaImpostazioniSC. The Checked test skips the event raised when a
        ' button is unchecked; switching from rbPrezzo2 to rbPrezzo4 can raise both, and only
        ' rbPrezzo4's event sets FasciaPrezzo, to 4, whichever event comes first.
        If CType(sender, Janus.Windows.EditControls.UIRadioButton).Checked Then FasciaPrezzo = Array.IndexOf(New Object() {rbPrezzoPieno, rbPrezzo1, rbPrezzo2, rbPrezzo3, rbPrezzo4, rbPrezzo5}, sender)
    End Sub

    ''' <summary>
    ''' One handler serves all three decimals buttons; sender says which one changed.
    ''' </summary>
    Private Sub rbDecimali_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbDecimali0.CheckedChanged, rbDecimali1.CheckedChanged, rbDecimali2.CheckedChanged
        ' Checking rbDecimali1 finds it at index 1, so CifreDecimali becomes 1; the list order
        ' must match rbDecimali in VisualizzaImpostazioniSC.
        If CType(sender, Janus.Windows.EditControls.UIRadioButton).Checked Then CifreDecimali = Array.IndexOf(New Object() {rbDecimali0, rbDecimali1, rbDecimali2}, sender)
    End Sub

    ''' <summary>
    ''' Kept apart from rbDecimali_CheckedChanged because the total price has its own decimals
    ''' setting and field.
    ''' </summary>
    Private Sub rbDecimaliTotale_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbDecimaliTotale0.CheckedChanged, rbDecimaliTotale1.CheckedChanged, rbDecimaliTotale2.CheckedChanged
        ' The same index lookup fills CifreDecimaliTotale; for example, rbDecimaliTotale2 gives 2.
        If CType(sender, Janus.Windows.EditControls.UIRadioButton).Checked Then CifreDecimaliTotale = Array.IndexOf(New Object() {rbDecimaliTotale0, rbDecimaliTotale1, rbDecimaliTotale2}, sender)
    End Sub

    ''' <summary>
    ''' Cancelling writes nothing. Every edit lives only in the controls and the three fields until
    ''' SalvaImpostazioniSC copies them to Manager.CFGManager, so leaving here discards them.
    ''' </summary>
    Private Sub btnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        ' Uscita also drops the VistaCaricata handler, which matters if the view is left before
        ' its load was reported.
        Uscita()
    End Sub

    Private Sub viewPreferenzeSC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Applies the main form's visual style to this view before any settings are shown.
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        ' The settings are shown when the main form reports this view as loaded.
        AddHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
    End Sub

    ''' <summary>
    ''' Receives the loaded view's identifier from the main form; every load notification arrives
    ''' here while the handler is attached.
    ''' </summary>
    Private Sub VistaCaricata(ByVal Vista As String)
        ' This is a substring test, so any identifier that contains this form's Name counts as
        ' this view being loaded.
        If Vista.Contains(Me.Name) Then
            ' Detached before filling, so the controls are filled once. A later notification would
            ' otherwise reload the settings over the user's edits. A delegate being invoked still
            ' completes after the handler is removed.
            RemoveHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
            ' Runs only after the main form reports the view as loaded.
            VisualizzaImpostazioniSC()
        End If
    End Sub

    ''' <summary>
    ''' Fills every tab from the receipt settings. The three option fields are set here as well,
    ''' because checking a button that is already checked raises no CheckedChanged.
    ''' </summary>
    Private Sub VisualizzaImpostazioniSC()
        ' Impostazione Dati Scontrino
        edSconto1.Value = Manager.CFGManager.Sconto1
        ' Each numeric editor takes its setting's value directly; these six are saved back in the
        ' same order at the top of SalvaImpostazioniSC.
        edSconto2.Value = Manager.CFGManager.Sconto2
        edSconto3.Value = Manager.CFGManager.Sconto3
        edGiorniReso.Value = Manager.CFGManager.GiorniRicercaResi
        edGiacenza.Value = Manager.CFGManager.SogliaAvvisoGiacenza
        edGiacenza2.Value = Manager.CFGManager.Soglia2AvvisoGiacenza

        ' The fields are set before any button is checked. A loaded value outside a button list's
        ' range then survives to saving: FasciaPrezzo 7 checks no button and is written back as 7
        ' unless the user picks a band.
        FasciaPrezzo = Manager.CFGManager.FasciaPrezzo
        CifreDecimali = Manager.CFGManager.DecimaliInPrezzo
        CifreDecimaliTotale = Manager.CFGManager.DecimaliInPrezzoTotale
        ' Index i of this array is band i. It must list the buttons in the same order as the array
        ' in rbPrezzo_CheckedChanged, or loading and saving would disagree.
        Dim rbFascia() As Janus.Windows.EditControls.UIRadioButton = {rbPrezzoPieno, rbPrezzo1, rbPrezzo2, rbPrezzo3, rbPrezzo4, rbPrezzo5}
        ' Checking the button raises rbPrezzo_CheckedChanged, which stores the same index again;
        ' the range test avoids an out-of-range access for bad stored values.
        If FasciaPrezzo >= 0 AndAlso FasciaPrezzo < rbFascia.Length Then rbFascia(FasciaPrezzo).Checked = True
        Dim rbDecimali() As Janus.Windows.EditControls.UIRadioButton = {rbDecimali0, rbDecimali1, rbDecimali2}
        ' With CifreDecimali 2, rbDecimali2 is checked and its handler stores 2 again.
        If CifreDecimali >= 0 AndAlso CifreDecimali < rbDecimali.Length Then rbDecimali(CifreDecimali).Checked = True
        Dim rbDecimaliTotale() As Janus.Windows.EditControls.UIRadioButton = {rbDecimaliTotale0, rbDecimaliTotale1, rbDecimaliTotale2}
        If CifreDecimaliTotale >= 0 AndAlso CifreDecimaliTotale < rbDecimaliTotale.Length Then rbDecimaliTotale(CifreDecimaliTotale).Checked = True
        ' The truncation flags are plain checkboxes, independent of which decimals button is
        ' chosen.
        chkTroncaDecimali.Checked = Manager.CFGManager.TroncaDecimali
        chkTroncaDecimaliTotale.Checked = Manager.CFGManager.TroncaDecimaliPrezzoTotale

        ' Impostazioni salvataggio scontrino
        chkScontrinoFiscale.Checked = Manager.CFGManager.EmettiScontrinoFiscale
        chkChiediVersato.Checked = Manager.CFGManager.ChiediImporto
        chkDatiPagamento.Checked = Manager.CFGManager.ChiediDatiPagamento
        chkOperatore.Checked = Manager.CFGManager.ChiediOperatore
        chkLeggiDatiScDaCassa.Checked = Manager.CFGManager.LeggiDatiDaCassa
        chkStampaScontrinoSupplementare.Checked = Manager.CFGManager.StampaScontrinoSupplementare
        chkStampaScontrinoSupplementareAggiuntivo.Checked = Manager.CFGManager.StampaScontrinoAggiuntivo
        chkAttivaAutomaticmanete2Scontrino.Checked = Manager.CFGManager.AttivaAutomaticamente2Scontrino
        chkScegliElementiInScontrinoDiCortesia.Checked = Manager.CFGManager.ScegliElementiInScontrinoDiCortesia
        chkScegliSempreTuttiElementiInScontrinoDiCortesia.Checked = Manager.CFGManager.ScegliSempreTuttiElementiInScontrinoDiCortesia

        ' Regole buoni sconto e punti
        chkBuoniSconto.Checked = Manager.CFGManager.AbilitaBuoniNegozio
        ' The numeric voucher settings are shown as text; typed text is checked when focus leaves
        ' (discount only) and again with IsNumeric when saving.
        txtScontoBS.Text = Manager.CFGManager.ScontoBuoniNegozio
        txtAcquistoMaxBS.Text = Manager.CFGManager.MaxAcquistoBuoniNegozio
        txtLenMinBS.Text = Manager.CFGManager.LunghezzaMinimaBuoniNegozio
        chkMostraPunti.Checked = Manager.CFGManager.VisualizzaPunti
        ' Saved back from the same editor's Value as EuroPerPunto.
        edEuroPunto.Value = Manager.CFGManager.EuroPerPunto
        chkAbilitaPromoArticolo.Checked = Manager.CFGManager.AbilitaPromoArticolo

        ' Comportamenti vari
        chkBeep.Checked = Manager.CFGManager.BeepSuInserimentoArticoliInScontrino
        chkBeepRichiestaPrezzo.Checked = Manager.CFGManager.BeepSuRichiestaPrezzo
        chkBeepRichiestaTagliaColore.Checked = Manager.CFGManager.BeepSuRichiestaTagliaColore
        chkEscludiPromo.Checked = Manager.CFGManager.EscludiPromoDaVendita
        chkStatisticheVendite.Checked = Manager.CFGManager.AbilitaStatisticheScontrino
        chkGestioneOperatoreInRiga.Checked = Manager.CFGManager.GestioneOperatorePerRigaVendita
        chkSegnalaArticoliNonInStagione.Checked = Manager.CFGManager.SegnalaArticoliNonInStagione
        chkCassaStampaRiferimentiArticolo.Checked = Manager.CFGManager.CassaStampaRiferimentiArticolo
        ' Item values 0-9 are the statistics (0 = none).
        cmbStat1.SelectedValue = Manager.CFGManager.StatisticaScontrini1
        cmbStat2.SelectedValue = Manager.CFGManager.StatisticaScontrini2
        cmbStat3.SelectedValue = Manager.CFGManager.StatisticaScontrini3
        cmbStat4.SelectedValue = Manager.CFGManager.StatisticaScontrini4
        cmbStat5.SelectedValue = Manager.CFGManager.StatisticaScontrini5

        ' Interfaccia Scontrini
        chkRigheParieDispari.Checked = Manager.CFGManager.ScontriniRighePariDispari
        ' Must equal one of the item values 9, 10, 12 or 14.
        cmbDimensioneFont.SelectedValue = Manager.CFGManager.ScontriniDimensioniFontGriglia
        chkNascondiNote.Checked = Manager.CFGManager.ScontriniNascondiNote
        chkNascondiIva.Checked = Manager.CFGManager.ScontriniNascondiIva
        chkNascondiPrezzoAn.Checked = Manager.CFGManager.ScontriniNascondiPrezzoAn
        chkNascondiOperatore.Checked = Manager.CFGManager.ScontriniNascondiOperatore
        chkNascondiStagione.Checked = Manager.CFGManager.ScontriniNascondiStagione
        chkNascondiTaglia.Checked = Manager.CFGManager.ScontriniNascondiTaglia
        chkNascondiColore.Checked = Manager.CFGManager.ScontriniNascondiColore
        chkNascondiApprosimazione.Checked = Manager.CFGManager.ScontriniNascondiApprossimazione
        chkUsaServerWebGiacenze.Checked = Manager.CFGManager.UsaServerWebGiacenze
        ' The server-web address and its two limits are shown as text and saved back without
        ' conversion checks.
        txtServerWebGiacenze.Text = Manager.CFGManager.ServerWebGiacenze
        txtServerWebDimensioneMassimoperRisposta.Text = Manager.CFGManager.ServerWebDimensioneMassimoperRisposta
        txtServerWebTimeoutAperturaSecondi.Text = Manager.CFGManager.ServerWebTimeoutAperturaSecondi
        chkGiacenzeWEBAncheNegativi.Checked = Manager.CFGManager.GiacenzeWEBAncheNegativi
        chkScontriniApriTouchAllAvvio.Checked = Manager.CFGManager.ScontriniApriTouchAllAvvio

        ' Testate Scontrino
        txtTestataScontrinoAggiuntivo.Text = Manager.CFGManager.TestataScontrinoAggiuntivo
        chkStampaStringaInizialeScontrinoNonFiscale.Checked = Manager.CFGManager.StampaStringaInizialeScontrinoNonFiscale
        txtStringaInizialeScontrinoNonFiscale.Text = Manager.CFGManager.StringaInizialeScontrinoNonFiscale
        ' Shown as text; saved back only if it is numeric.
        txtLunghezzaStringaInizialeScontrinoNonFiscale.Text = Manager.CFGManager.LunghezzaStringaInizialeScontrinoNonFiscale

        ' Piede scontrino
        chkStampaStringaFinaleScontrinoFiscale.Checked = Manager.CFGManager.StampaStringaFinaleScontrinoFiscale
        txtStringaFinaleScontrinoFiscale.Text = Manager.CFGManager.StringaFinaleScontrinoFiscale
        ' LunghezzaStringaFinaleScontrinoFiscale appears in the box named Larghezza; the pair is
        ' the same in SalvaImpostazioniSC.
        txtLarghezzaStringaFinaleScontrinoFiscale.Text = Manager.CFGManager.LunghezzaStringaFinaleScontrinoFiscale
        ' StampaDataDiRestituzione and TestoDataDiRestituzione are bound to the controls named
        ' DataDiSostituzione.
        chkStampaDataDiSostituzione.Checked = Manager.CFGManager.StampaDataDiRestituzione
        txtTestoDataDiSostituzione.Text = Manager.CFGManager.TestoDataDiRestituzione
        ' Shown as text; saved back as typed.
        txtNumeroMassimoRigheFineScontrino.Text = Manager.CFGManager.NumeroMassimoRigheFineScontrino

        ' Fidelity. StampaFidelitySe numbers the buttons in their tab order: 1 Sempre (the
        ' default), 2 with any points above zero, 3 with points gained or reversed.
        chkCodiceCard.Checked = Manager.CFGManager.AbilitaCardNegozio
        chkStampaScontrinoFidelity.Checked = Manager.CFGManager.StampaScontrinoFidelity
        txtTestoStampaScontrinoFidelity.Text = Manager.CFGManager.TestoStampaScontrinoFidelity
        ' Any stored value other than 2 or 3 falls to Sempre. A stored 0 is therefore shown as
        ' Sempre and saved as 1.
        Select Case Manager.CFGManager.StampaFidelitySe
            Case 2
                optFidelityNoZero.Checked = True
            Case 3
                optFidelityModificato.Checked = True
            Case Else
                optFidelitySempre.Checked = True
        End Select
        ' The four point-warning flags pair one to one with their checkboxes in both directions.
        chkPuntiFideDaAcquisire.Checked = Manager.CFGManager.AvvisaPuntiFideDaAcquisire
        chkPuntiFideDaStornare.Checked = Manager.CFGManager.AvvisaPuntiFideDaStornare
        chkPuntiFideAcquisiti.Checked = Manager.CFGManager.AvvisaPuntiFideAcquisiti
        chkPuntiFideStornati.Checked = Manager.CFGManager.AvvisaPuntiFideStornati
    End Sub

    ''' <summary>
    ''' Writes every tab back to the receipt settings in the same order, then closes the view.
    ''' The two string lengths and the voucher's discount, maximum amount and code's minimum length
    ''' are kept when their text is no number, as in the settings form.
    ''' </summary>
    Private Sub SalvaImpostazioniSC()
        ' Saving follows the loading order block by block, which makes a missing pair easy to spot
        ' by comparing the two methods.
        Manager.CFGManager.Sconto1 = edSconto1.Value
        Manager.CFGManager.Sconto2 = edSconto2.Value
        Manager.CFGManager.Sconto3 = edSconto3.Value
        Manager.CFGManager.GiorniRicercaResi = edGiorniReso.Value
        Manager.CFGManager.SogliaAvvisoGiacenza = edGiacenza.Value
        Manager.CFGManager.Soglia2AvvisoGiacenza = edGiacenza2.Value

        ' These are the latest indices from the CheckedChanged handlers, or the loaded values if
        ' the user clicked no button.
        Manager.CFGManager.FasciaPrezzo = FasciaPrezzo
        Manager.CFGManager.DecimaliInPrezzo = CifreDecimali
        Manager.CFGManager.DecimaliInPrezzoTotale = CifreDecimaliTotale
        Manager.CFGManager.TroncaDecimali = chkTroncaDecimali.Checked
        Manager.CFGManager.TroncaDecimaliPrezzoTotale = chkTroncaDecimaliTotale.Checked

        ' Checkbox states are copied straight into their settings; no flag depends on another
        ' here.
        Manager.CFGManager.EmettiScontrinoFiscale = chkScontrinoFiscale.Checked
        Manager.CFGManager.ChiediImporto = chkChiediVersato.Checked
        Manager.CFGManager.ChiediDatiPagamento = chkDatiPagamento.Checked
        Manager.CFGManager.ChiediOperatore = chkOperatore.Checked
        Manager.CFGManager.LeggiDatiDaCassa = chkLeggiDatiScDaCassa.Checked
        Manager.CFGManager.StampaScontrinoSupplementare = chkStampaScontrinoSupplementare.Checked
        Manager.CFGManager.StampaScontrinoAggiuntivo = chkStampaScontrinoSupplementareAggiuntivo.Checked
        Manager.CFGManager.AttivaAutomaticamente2Scontrino = chkAttivaAutomaticmanete2Scontrino.Checked
        Manager.CFGManager.ScegliElementiInScontrinoDiCortesia = chkScegliElementiInScontrinoDiCortesia.Checked
        Manager.CFGManager.ScegliSempreTuttiElementiInScontrinoDiCortesia = chkScegliSempreTuttiElementiInScontrinoDiCortesia.Checked

        Manager.CFGManager.AbilitaBuoniNegozio = chkBuoniSconto.Checked
        ' IsNumeric follows the current culture's number format, so text such as "abc" leaves
        ' ScontoBuoniNegozio unchanged instead of storing it.
        If IsNumeric(txtScontoBS.Text) Then
            Manager.CFGManager.ScontoBuoniNegozio = txtScontoBS.Text
        End If
        ' The same guard applies to the maximum purchase: bad text keeps the previous maximum.
        If IsNumeric(txtAcquistoMaxBS.Text) Then
            Manager.CFGManager.MaxAcquistoBuoniNegozio = txtAcquistoMaxBS.Text
        End If
        ' The same guard applies to the voucher code's minimum length.
        If IsNumeric(txtLenMinBS.Text) Then
            Manager.CFGManager.LunghezzaMinimaBuoniNegozio = txtLenMinBS.Text
        End If
        Manager.CFGManager.VisualizzaPunti = chkMostraPunti.Checked
        Manager.CFGManager.EuroPerPunto = edEuroPunto.Value
        Manager.CFGManager.AbilitaPromoArticolo = chkAbilitaPromoArticolo.Checked

        Manager.CFGManager.BeepSuInserimentoArticoliInScontrino = chkBeep.Checked
        Manager.CFGManager.BeepSuRichiestaPrezzo = chkBeepRichiestaPrezzo.Checked
        Manager.CFGManager.BeepSuRichiestaTagliaColore = chkBeepRichiestaTagliaColore.Checked
        Manager.CFGManager.EscludiPromoDaVendita = chkEscludiPromo.Checked
        Manager.CFGManager.AbilitaStatisticheScontrino = chkStatisticheVendite.Checked
        Manager.CFGManager.GestioneOperatorePerRigaVendita = chkGestioneOperatoreInRiga.Checked
        Manager.CFGManager.SegnalaArticoliNonInStagione = chkSegnalaArticoliNonInStagione.Checked
        Manager.CFGManager.CassaStampaRiferimentiArticolo = chkCassaStampaRiferimentiArticolo.Checked
        ' CInt turns the selected item's value into the statistic number; if nothing is selected,
        ' SelectedValue is Nothing and 0 is stored.
        Manager.CFGManager.StatisticaScontrini1 = CInt(cmbStat1.SelectedValue)
        Manager.CFGManager.StatisticaScontrini2 = CInt(cmbStat2.SelectedValue)
        Manager.CFGManager.StatisticaScontrini3 = CInt(cmbStat3.SelectedValue)
        Manager.CFGManager.StatisticaScontrini4 = CInt(cmbStat4.SelectedValue)
        Manager.CFGManager.StatisticaScontrini5 = CInt(cmbStat5.SelectedValue)

        Manager.CFGManager.ScontriniRighePariDispari = chkRigheParieDispari.Checked
        ' With no font size selected, this stores 0.
        Manager.CFGManager.ScontriniDimensioniFontGriglia = CInt(cmbDimensioneFont.SelectedValue)
        Manager.CFGManager.ScontriniNascondiNote = chkNascondiNote.Checked
        Manager.CFGManager.ScontriniNascondiIva = chkNascondiIva.Checked
        Manager.CFGManager.ScontriniNascondiPrezzoAn = chkNascondiPrezzoAn.Checked
        Manager.CFGManager.ScontriniNascondiOperatore = chkNascondiOperatore.Checked
        Manager.CFGManager.ScontriniNascondiStagione = chkNascondiStagione.Checked
        Manager.CFGManager.ScontriniNascondiTaglia = chkNascondiTaglia.Checked
        Manager.CFGManager.ScontriniNascondiColore = chkNascondiColore.Checked
        Manager.CFGManager.ScontriniNascondiApprossimazione = chkNascondiApprosimazione.Checked
        Manager.CFGManager.UsaServerWebGiacenze = chkUsaServerWebGiacenze.Checked
        ' Stored exactly as typed; the two limits below are also stored as text without a numeric
        ' check.
        Manager.CFGManager.ServerWebGiacenze = txtServerWebGiacenze.Text
        Manager.CFGManager.ServerWebDimensioneMassimoperRisposta = txtServerWebDimensioneMassimoperRisposta.Text
        Manager.CFGManager.ServerWebTimeoutAperturaSecondi = txtServerWebTimeoutAperturaSecondi.Text
        Manager.CFGManager.GiacenzeWEBAncheNegativi = chkGiacenzeWEBAncheNegativi.Checked
        Manager.CFGManager.ScontriniApriTouchAllAvvio = chkScontriniApriTouchAllAvvio.Checked

        Manager.CFGManager.TestataScontrinoAggiuntivo = txtTestataScontrinoAggiuntivo.Text
        Manager.CFGManager.StampaStringaInizialeScontrinoNonFiscale = chkStampaStringaInizialeScontrinoNonFiscale.Checked
        Manager.CFGManager.StringaInizialeScontrinoNonFiscale = txtStringaInizialeScontrinoNonFiscale.Text
        ' If the text is not numeric, the stored initial-string length stays as it was.
        If IsNumeric(txtLunghezzaStringaInizialeScontrinoNonFiscale.Text) Then
            Manager.CFGManager.LunghezzaStringaInizialeScontrinoNonFiscale = txtLunghezzaStringaInizialeScontrinoNonFiscale.Text
        End If

        Manager.CFGManager.StampaStringaFinaleScontrinoFiscale = chkStampaStringaFinaleScontrinoFiscale.Checked
        Manager.CFGManager.StringaFinaleScontrinoFiscale = txtStringaFinaleScontrinoFiscale.Text
        ' The same guard protects the final-string length.
        If IsNumeric(txtLarghezzaStringaFinaleScontrinoFiscale.Text) Then
            Manager.CFGManager.LunghezzaStringaFinaleScontrinoFiscale = txtLarghezzaStringaFinaleScontrinoFiscale.Text
        End If
        Manager.CFGManager.StampaDataDiRestituzione = chkStampaDataDiSostituzione.Checked
        Manager.CFGManager.TestoDataDiRestituzione = txtTestoDataDiSostituzione.Text
        ' Written as typed; no IsNumeric test guards this value.
        Manager.CFGManager.NumeroMassimoRigheFineScontrino = txtNumeroMassimoRigheFineScontrino.Text

        Manager.CFGManager.AbilitaCardNegozio = chkCodiceCard.Checked
        Manager.CFGManager.StampaScontrinoFidelity = chkStampaScontrinoFidelity.Checked
        Manager.CFGManager.TestoStampaScontrinoFidelity = txtTestoStampaScontrinoFidelity.Text
        ' The tests run in order NoZero, then Modificato, else 1, so with none checked the setting
        ' becomes 1, matching how Case Else shows unknown values as Sempre.
        If optFidelityNoZero.Checked Then
            Manager.CFGManager.StampaFidelitySe = 2
        ElseIf optFidelityModificato.Checked Then
            Manager.CFGManager.StampaFidelitySe = 3
        Else
            Manager.CFGManager.StampaFidelitySe = 1
        End If
        Manager.CFGManager.AvvisaPuntiFideDaAcquisire = chkPuntiFideDaAcquisire.Checked
        Manager.CFGManager.AvvisaPuntiFideDaStornare = chkPuntiFideDaStornare.Checked
        Manager.CFGManager.AvvisaPuntiFideAcquisiti = chkPuntiFideAcquisiti.Checked
        Manager.CFGManager.AvvisaPuntiFideStornati = chkPuntiFideStornati.Checked

        ' Saving always closes the view, as in the other preference views.
        Uscita()
    End Sub

    ''' <summary>
    ''' Shared exit for cancel, save and the Esci command, so every path detaches the load handler
    ''' and unloads the view in the same way.
    ''' </summary>
    Private Sub Uscita()
        ' Also removed here, so leaving before the load is reported leaves no handler behind.
        RemoveHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
        ' Asks the main form to unload the current view; any unsaved edits are lost from here on.
        frmDorvoRio.objCurrentView.UnloadObjectView()
    End Sub

    ''' <summary>
    ''' OK and the Applica command both end in SalvaImpostazioniSC, which saves and then leaves.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Saving also closes the view, since SalvaImpostazioniSC ends by calling Uscita.
        SalvaImpostazioniSC()
    End Sub

    ''' <summary>
    ''' The voucher discount is a number: other text is refused, and the box shows again the
    ''' discount in force.
    ''' </summary>
    Private Sub txtScontoBS_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtScontoBS.LostFocus
        ' Only the discount box is checked on focus loss. With "abc" typed, the box shows the
        ' stored discount again, while the other numeric boxes are filtered only on save.
        If Not IsNumeric(txtScontoBS.Text) Then txtScontoBS.Text = Manager.CFGManager.ScontoBuoniNegozio
    End Sub

    ''' <summary>
    ''' The F4 and F10 commands route to the same routines as the two buttons.
    ''' </summary>
    Private Sub cmdViewManager_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick
        ' Keys are matched exactly, so command keys spelt differently in case are ignored, as is
        ' any other key.
        Select Case e.Command.Key
            Case "Esci"
                ' Same exit path as the cancel button.
                Uscita()
            Case "Applica"
                ' Same save-and-close path as the OK button.
                SalvaImpostazioniSC()
        End Select
    End Sub
End Class
