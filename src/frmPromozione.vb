Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common

''' <summary>
''' Promotion editor: a new fidelity promotion (no promotion given) or the rules of an existing one
''' (points, discount, validity), saved through PromozioniManager.
''' </summary>
Public Class frmPromozione

    Private mPromo As PromozioniManager.Promozione

    Public Sub New(Optional ByVal Promo As PromozioniManager.Promozione = Nothing)
        InitializeComponent()
        mPromo = Promo
    End Sub

    Private Sub frmPromozione_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        If mPromo Is Nothing Then
            Me.Text = "NUOVA PROMOZIONE"
            chkPuntiCumulabili.Checked = True
            ccInizio.Value = Today
            ccFine.IsNullDate = True
            Return
        End If
        Me.Text = "MODIFICA PROMOZIONE"
        edDescrizione.Text = mPromo.Descrizione
        If mPromo.InizioValidita.HasValue Then ccInizio.Value = mPromo.InizioValidita.Value Else ccInizio.IsNullDate = True
        If mPromo.FineValidita.HasValue Then ccFine.Value = mPromo.FineValidita.Value Else ccFine.IsNullDate = True
        edPuntiRichiesti.Value = mPromo.PuntiRichiesti
        edPuntiPerEuro.Value = mPromo.PuntiPerEuro
        edEuroPerPunto.Value = mPromo.EuroPerPunto
        edPuntiCompleanno.Value = mPromo.PuntiPerCompleanno
        chkPuntiCumulabili.Checked = mPromo.PuntiCumulabili
        edScontoMax.Value = mPromo.ValoreScontoMassimo
        edPercentualeSconto.Value = mPromo.PercentualeSconto
        edValoreSconto.Value = mPromo.ValoreSconto
        chkSingoloAcquisto.Checked = mPromo.scontoSuUnicoAcquisto
        edAcquistoMinimo.Value = mPromo.AcquistoMinimo
        edAcquistoMultiploDi.Value = mPromo.AcqistoMultiploDi
    End Sub

    Private Function Numero(ByVal ed As Janus.Windows.GridEX.EditControls.NumericEditBox) As Decimal
        If ed.Value Is Nothing OrElse ed.Value Is DBNull.Value Then Return 0D
        Return CDec(ed.Value)
    End Function

    Private Function Data(ByVal cc As Janus.Windows.CalendarCombo.CalendarCombo) As Nullable(Of Date)
        If cc.IsNullDate Then Return Nothing
        Return cc.Value.Date
    End Function

    Private Sub Salva()
        If edDescrizione.Text.Trim = "" Then
            frmMsgBox.MostraMessaggio("Inserisci la descrizione della promozione.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            edDescrizione.Focus()
            Return
        End If
        If Data(ccInizio).HasValue AndAlso Data(ccFine).HasValue AndAlso Data(ccFine).Value < Data(ccInizio).Value Then
            frmMsgBox.MostraMessaggio("La fine validità precede l'inizio.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Return
        End If
        Try
            If mPromo Is Nothing Then
                PromozioniManager.creaPromozione(edDescrizione.Text.Trim, Numero(edPuntiRichiesti), Numero(edPuntiPerEuro), Numero(edEuroPerPunto), Data(ccInizio), Data(ccFine), _
                                                 chkPuntiCumulabili.Checked, Numero(edPuntiCompleanno), Numero(edScontoMax), Numero(edPercentualeSconto), Numero(edValoreSconto), _
                                                 chkSingoloAcquisto.Checked, Numero(edAcquistoMinimo), Numero(edAcquistoMultiploDi))
            Else
                PromozioniManager.aggiornaPromozione(mPromo.ID, edDescrizione.Text.Trim, Numero(edPuntiRichiesti), Numero(edPuntiPerEuro), Numero(edEuroPerPunto), Data(ccInizio), Data(ccFine), _
                                                     chkPuntiCumulabili.Checked, Numero(edPuntiCompleanno), Numero(edScontoMax), Numero(edPercentualeSconto), Numero(edValoreSconto), _
                                                     chkSingoloAcquisto.Checked, Numero(edAcquistoMinimo), Numero(edAcquistoMultiploDi))
            End If
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MyLog.SystemError("frmPromozione", "Errore nel salvataggio della promozione " & edDescrizione.Text, ex)
            frmMsgBox.MostraMessaggio("Errore nel salvataggio della promozione: " & If(ex.InnerException Is Nothing, ex.Message, ex.InnerException.Message), frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Salva()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
