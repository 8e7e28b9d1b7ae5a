' Dialog that creates an article promotion. The user enters a quantity and unit price, then either
' a requested total for the bundle or a percentage discount. Changing the quantity, unit price or
' requested total recomputes the sale total and calls calcolaPrzPromo, which fills the promo price
' and promo quantity fields. On OK the values go to Manager.PromoArticolo.salvaArticoloPromoT.
' When that returns a positive id, they are also kept in a Promo object that the caller reads
' through the promo property after the dialog closes.
Imports Janus.Windows.GridEX

Public Class frmNuovaPromoArticoli
    ''' <summary>
    ''' Stays Nothing unless OK saved a row with a positive id, so cancelled or failed saves leave
    ''' it Nothing.
    ''' </summary>
    Private _promoa As Manager.PromoArticolo.Promo = Nothing

    Public ReadOnly Property promo() As Manager.PromoArticolo.Promo
        Get
            Return _promoa
        End Get
    End Property

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            Dim IdPromoa As Integer = -1
            If optValore.Checked Then
                IdPromoa = Manager.PromoArticolo.salvaArticoloPromoT(edCodice.Text, edDescrizione.Text, ccInizioValidita.Value.Date, ccFineValidita.Value.Date, edQtaVendita.Value, edQtaPromo.Value, edPrzVendita.Value, edPrzPromo.Value, "", 0, -1)
            Else
                ' In percentage mode the percentage is passed negated in the promo price position,
                ' e.g. 15 becomes -15.
                IdPromoa = Manager.PromoArticolo.salvaArticoloPromoT(edCodice.Text, edDescrizione.Text, ccInizioValidita.Value.Date, ccFineValidita.Value.Date, edQtaVendita.Value, edQtaPromo.Value, edPrzVendita.Value, CDec(edScontoPercentuale.Value) * (-1), "", 0, -1)
            End If


            If IdPromoa > 0 Then
                If optValore.Checked Then
                    _promoa = New Manager.PromoArticolo.Promo(IdPromoa, edCodice.Text, edDescrizione.Text, edQtaVendita.Value, edQtaPromo.Value, edPrzVendita.Value, edPrzPromo.Value, ccInizioValidita.Value, ccFineValidita.Value, "")
                Else
                    ' Mirrors the save call, so the Promo object carries the same negated
                    ' percentage that was stored.
                    _promoa = New Manager.PromoArticolo.Promo(IdPromoa, edCodice.Text, edDescrizione.Text, edQtaVendita.Value, edQtaPromo.Value, edPrzVendita.Value, CDec(edScontoPercentuale.Value) * (-1), ccInizioValidita.Value, ccFineValidita.Value, "")
                End If
            End If

            ' Reached even when the returned id is not positive, so the caller can get OK while
            ' promo is still Nothing.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        Catch ex As Exception
            ' On any exception the dialog stays open with no result set, so the user can correct
            ' the input and press OK again.
            fendalia.common.MyLog.SystemError("frmNuovaPromo", "Errore in salvataggio dati", ex)
            frmDorvoRio.segnalaErrore("Errore nel salvataggio dei dati: " + ex.Message)
        End Try
    End Sub

    Private Sub Esci()
        ' Abort tells the caller that nothing was saved.
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Esci()
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Default validity runs from now to six months ahead.
        Me.ccInizioValidita.Value = Now()
        Me.ccFineValidita.Value = Now.AddMonths(6)
    End Sub

    Private Sub frmNuovaPromoArticolo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        Me.Owner = frmDorvoRio

    End Sub

    ''' <summary>
    ''' Spreads the gap between the full sale total and the requested total over as few units as
    ''' possible, then writes the promo unit price and unit count. It does nothing when the quantity
    ''' is zero or negative.
    ''' </summary>
    Private Sub calcolaPrzPromo()
        Dim qtaPromo As Integer = 1
        Dim qta As Integer = edQtaVendita.Value

        Dim przApiceRawEd As Decimal = edPrzVendita.Value

        Dim przApiceTotRawEd As Decimal = edImportoPromoRichiesto.Value
        Dim przImportoVendita As Decimal = edImportoVendita.Value

        edImportoPromo.Value = edImportoPromoRichiesto.Value
        edImportoPromo.BackColor = edImportoVendita.BackColor

        Dim przApiceTotRawTot As Decimal
        Dim przApiceTotMod As Decimal

        If qta > 0 Then
            ' A requested total above the full sale total is clamped to it, so the promo never
            ' raises the price.
            If (przApiceTotRawEd > przImportoVendita) Then
                przApiceTotRawEd = przImportoVendita
            End If
            ' calcolo per regola del 3
            przApiceTotMod = Math.Round(przApiceTotRawEd / qta, 2, MidpointRounding.AwayFromZero)

            przApiceTotRawTot = przApiceTotMod * qta

            ' Even split across all units: 3 units at 10 with 27 requested gives 9 on each of the
            ' 3 units.
            If przApiceTotRawTot = przApiceTotRawEd Then
                qtaPromo = qta
            ElseIf (przApiceRawEd < (przImportoVendita - przApiceTotRawEd)) Then

                'somma il prezzo maggiorato fino ad ottenere il totale del prezzo richiesto
                If Fix((przImportoVendita - przApiceTotRawEd) / przApiceRawEd) < (przImportoVendita - przApiceTotRawEd) / przApiceRawEd Then
                    ' Starts from the fewest units that can absorb the discount, i.e. the ceiling
                    ' of discount divided by unit price.
                    qtaPromo = CInt(Fix((przImportoVendita - przApiceTotRawEd) / przApiceRawEd)) + 1
                Else
                    qtaPromo = CInt(Fix((przImportoVendita - przApiceTotRawEd) / przApiceRawEd))
                End If
                ' In this branch the value is first the discount spread over qtaPromo units; the
                ' unit price is taken from it after the loop.
                przApiceTotMod = Math.Round(((przImportoVendita - przApiceTotRawEd) / qtaPromo), 2, MidpointRounding.AwayFromZero)
                ' Adds units until the discount divides into whole cents or every unit is
                ' included.
                Do While Not (((przApiceTotMod * qtaPromo) = (przImportoVendita - przApiceTotRawEd))) And qtaPromo < qta
                    qtaPromo = qtaPromo + 1
                    przApiceTotMod = Math.Round(((przImportoVendita - przApiceTotRawEd) / qtaPromo), 2, MidpointRounding.AwayFromZero)
                Loop
                ' No exact cent split was found, so it reverts to the minimum count and shows the
                ' reachable total in red. For example, 4 units at 10 with 17.01 requested gives a
                ' discount of 22.99, 3 units at 7.66 off, promo price 2.34 and a total of 17.02.
                If qtaPromo = qta Then
                    If Fix((przImportoVendita - przApiceTotRawEd) / przApiceRawEd) < (przImportoVendita - przApiceTotRawEd) / przApiceRawEd Then
                        qtaPromo = CInt(Fix((przImportoVendita - przApiceTotRawEd) / przApiceRawEd)) + 1
                    Else
                        qtaPromo = CInt(Fix((przImportoVendita - przApiceTotRawEd) / przApiceRawEd))
                    End If
                    przApiceTotMod = Math.Round(((przImportoVendita - przApiceTotRawEd) / qtaPromo), 2, MidpointRounding.AwayFromZero)

                    przApiceTotRawEd = przImportoVendita - (qtaPromo * przApiceTotMod)
                    edImportoPromo.Value = przApiceTotRawEd
                    edImportoPromo.BackColor = Drawing.Color.Red
                End If
                ' Turns the per-unit discount into the discounted unit price.
                przApiceTotMod = przApiceRawEd - przApiceTotMod
            Else
                ' The whole discount fits on one unit, e.g. 3 at 10 with 25 requested puts one
                ' unit at 5. The result is floored at zero.
                przApiceTotMod = przApiceRawEd - (przImportoVendita - przApiceTotRawEd)
                If (przApiceTotMod < 0) Then
                    przApiceTotMod = 0
                End If
            End If

            edPrzPromo.Value = przApiceTotMod
            edQtaPromo.Value = qtaPromo


        End If

    End Sub

    Private Sub edQtaVendita_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edQtaVendita.ValueChanged
        ' The sale total is updated first because calcolaPrzPromo reads it.
        edImportoVendita.Value = CInt(edQtaVendita.Value) * CDec(edPrzVendita.Value)
        calcolaPrzPromo()
    End Sub

    Private Sub edImportoPromoRichiesto_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edImportoPromoRichiesto.ValueChanged
        calcolaPrzPromo()
    End Sub

    Private Sub edPrzVendita_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edPrzVendita.ValueChanged
        edImportoVendita.Value = CInt(edQtaVendita.Value) * CDec(edPrzVendita.Value)
        calcolaPrzPromo()
    End Sub

    Private Sub edImportoPromo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles edImportoPromo.Click

    End Sub

    Private Sub optValore_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optValore.CheckedChanged
        ' The value and percentage groups are mutually exclusive, and btnOK reads only the set
        ' chosen by optValore.
        grpVAlore.Enabled = True
        grpSconto.Enabled = False
    End Sub

    Private Sub otpPercentuale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles otpPercentuale.CheckedChanged
        grpVAlore.Enabled = False
        grpSconto.Enabled = True
    End Sub
End Class
