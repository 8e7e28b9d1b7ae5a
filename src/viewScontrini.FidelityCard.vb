' Builds the fidelity-card and discount-voucher entries of a receipt and acts on them.
' getDatiFidelityCard picks a card circuit from configuration, asking the user only when both
' circuits are enabled. It reads a card code through a dialog and turns it into PromoScontrino
' entries tagged with the given ID. valutaPromoScontrino later walks a receipt's Promo list. For
' shop fidelity entries it shows points messages and offers a voucher; for shop vouchers it
' registers their use. Init creates the store, stock and receipt managers, and only the receipt
' manager receives the thread list.
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager.ScontrinoManager
Imports DorvoRio.Manager.ArticoliManager
Imports DorvoRio.Manager.TessereManager
Imports DorvoRio.Manager.ScontrinoManager.Scontrino.RigaScontrinoManager

Partial Public Class viewScontrini
    Inherits viewBase

#Region "   Gestione frmFidelityCard"

    ''' <summary>
    ''' Has three outcomes. Nothing means no code was entered, the code was blank, or an exception
    ''' occurred. An empty list means neither circuit is enabled, or a NEGOZIO card was not found or
    ''' is disabled. Otherwise it returns entries that each carry ID, type FC, the circuit name and
    ''' the card code.
    ''' </summary>
    Private Function getDatiFidelityCard(ByVal ID As Integer) As List(Of Scontrino.PromoScontrinoManager.PromoScontrino)
        Dim lstRis As New List(Of Scontrino.PromoScontrinoManager.PromoScontrino)
        If Manager.CFGManager.AbilitaCardNegozio OrElse Manager.CFGManager.AbilitaSyncFCDradetix Then
            Try
                '   Alcuni parametri in caso di utilizzo della card collegata
                Dim Tipo As Manager.PromozioniManager.tipoPromo = Manager.PromozioniManager.tipoPromo.FC
                ' ALTRO is the fallback. If the selection dialog is cancelled, no Select Case
                ' branch matches, codiceCard stays Nothing, and the function returns Nothing.
                Dim circuito As Manager.PromozioniManager.circuitoPromo = Manager.PromozioniManager.circuitoPromo.ALTRO
                Dim codiceCard As String = Nothing
                Dim codiceCliente As String = Nothing
                ' The user chooses a circuit only when both are enabled. With exactly one enabled,
                ' that circuit is used without a dialog.
                If Manager.CFGManager.AbilitaCardNegozio AndAlso Manager.CFGManager.AbilitaSyncFCDradetix Then
                    '   Apri la finestra per selezionare il circuito
                    Dim frmSelCircuito As New frmSelezionaCircuitoPromo
                    frmSelCircuito.ShowDialog(Me)
                    If frmSelCircuito.DialogResult = Windows.Forms.DialogResult.OK Then
                        circuito = frmSelCircuito.circuito
                    End If
                    ' Dispose runs only after the chosen circuit has been read from the form.
                    frmSelCircuito.Dispose()
                ElseIf Manager.CFGManager.AbilitaCardNegozio Then
                    circuito = Manager.PromozioniManager.circuitoPromo.NEGOZIO
                ElseIf Manager.CFGManager.AbilitaSyncFCDradetix Then
                    circuito = Manager.PromozioniManager.circuitoPromo.ELVERIX
                End If

                '   In base al tipo di fidelity ottieni il dato
                Select Case circuito
                    Case Manager.PromozioniManager.circuitoPromo.NEGOZIO
                        Dim frmFidCardNeg As New frmFidelityCardNegozio(Manager.PromozioniManager.circuitoPromo.NEGOZIO.ToString())
                        frmFidCardNeg.ShowDialog(Me)
                        If frmFidCardNeg.DialogResult = Windows.Forms.DialogResult.OK Then
                            codiceCard = frmFidCardNeg.CodiceCarta
                            codiceCliente = frmFidCardNeg.Cliente
                        End If
                        frmFidCardNeg.Dispose()

                    Case Manager.PromozioniManager.circuitoPromo.ELVERIX
                        ' Tipo is always FC here, so the dialog gets the strings "FC" and
                        ' "ELVERIX".
                        Dim frm As New frmDatiPromo(Tipo.ToString, circuito.ToString, "", 99999, 0)
                        frm.ShowDialog(Me)
                        ' Ricevuta registrazione della fidelity card per euro acquisiti, non fa parte sello scontrino, è indipendente
                        If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                            codiceCard = frm.Codice
                        End If
                        frm.Dispose()

                End Select
                ' A code made only of spaces counts as no card and gives Nothing, the same as a
                ' cancelled dialog.
                If codiceCard IsNot Nothing AndAlso Not codiceCard.Trim = "" Then
                    If circuito = Manager.PromozioniManager.circuitoPromo.NEGOZIO Then
                        ' The card is looked up by code plus the circuit name as a string, the
                        ' same pair later passed to getFidelity in valutaPromoScontrino.
                        Dim card As Manager.PromozioniManager.Fidelity = Manager.PromozioniManager.getFidelity(codiceCard, circuito.ToString)
                        ' A missing or disabled card adds nothing. The function then returns an
                        ' empty list, not Nothing.
                        If card IsNot Nothing AndAlso card.Abilitata Then
                            If card.Promozioni IsNot Nothing Then
                                ' One entry is added per active promotion. For example, a card
                                ' with promotion 5 active and 7 inactive yields one entry with
                                ' IDPromo 5.
                                For Each prmFedCard As Manager.PromozioniManager.PromoFidelity In card.Promozioni
                                    If prmFedCard.Attiva Then
                                        lstRis.Add(New Scontrino.PromoScontrinoManager.PromoScontrino(ID, Tipo.ToString, circuito.ToString, codiceCard, prmFedCard.IDPromo, Nothing, Nothing))
                                    End If
                                Next
                                ' Nel caso le promozioni si trovino tutte inattive aggiungo la fetler senza promozioni
                                ' per memorizzare comunque nello scontrino la card fidelity
                                ' (aggiunta 20171110)
                                If lstRis.Count = 0 Then
                                    lstRis.Add(New Scontrino.PromoScontrinoManager.PromoScontrino(ID, Tipo.ToString, circuito.ToString, codiceCard, Nothing, Nothing, Nothing))
                                End If
                            Else
                                ' Questa forma si usa solo per mantenere la retro compatibilità (aggiunta 20171110)
                                lstRis.Add(New Scontrino.PromoScontrinoManager.PromoScontrino(ID, Tipo.ToString, circuito.ToString, codiceCard, Nothing, Nothing, Nothing))
                            End If
                        End If
                    Else
                        ' ELVERIX cards are not looked up here. One entry without a promotion is
                        ' stored for the card.
                        lstRis.Add(New Scontrino.PromoScontrinoManager.PromoScontrino(ID, Tipo.ToString, circuito.ToString, codiceCard, Nothing, Nothing, Nothing))
                    End If
                Else
                    ' Nothing is returned here instead of an empty list, so a missing code stays
                    ' distinguishable from a card that produced no entries.
                    lstRis = Nothing
                End If
            Catch ex As Exception
                ' The exception is logged as a warning and not rethrown, so a failed lookup
                ' reaches the caller as Nothing.
                MyLog.SystemWarnig("viewSC", "Errore in richiesta dati fidelity card", ex)
                lstRis = Nothing
            End Try
        End If
        Return lstRis
    End Function

    ''' <summary>
    ''' Only shows messages and dialogs and registers voucher use. The receipt and its entries are
    ''' not modified here.
    ''' </summary>
    Private Sub valutaPromoScontrino(ByVal sc As Scontrino)
        ' One 12-point bold font, built from the message box label's family and unit, is reused
        ' for every message in the loop.
        Dim fontMsgNormale As New Font(frmMsgBox.lblMsg.Font.FontFamily, 12, FontStyle.Bold, frmMsgBox.lblMsg.Font.Unit)
        For Each prm As Scontrino.PromoScontrinoManager.PromoScontrino In sc.Promo
            ' Only fidelity entries on the NEGOZIO circuit are evaluated. ELVERIX entries are
            ' skipped.
            If prm.Tipo = Manager.PromozioniManager.tipoPromo.FC.ToString AndAlso prm.Circuito = Manager.PromozioniManager.circuitoPromo.NEGOZIO.ToString Then
                ' The card record only gates the evaluation. The points figures come from the
                ' receipt entry itself.
                Dim fidelitycard As Manager.PromozioniManager.Fidelity = Manager.PromozioniManager.getFidelity(prm.Codice, prm.Circuito)
                If fidelitycard IsNot Nothing Then
                    ' Entries stored without a promotion, such as card-only entries, produce no
                    ' messages.
                    If prm.IDPromo.HasValue Then
                        Dim promoFedelity As Manager.PromozioniManager.PromoFidelity = Manager.PromozioniManager.getPromoFidelity(prm.Codice, prm.Circuito, prm.IDPromo.Value)
                        If promoFedelity IsNot Nothing Then
                            ' Worked example: current 40, acquired 15, redeemed 10. The acquired
                            ' message shows 55 total, the redeemed message shows 45, and the
                            ' threshold check uses 45.
                            Dim PuntiResidui As Decimal = prm.punti_correnti
                            If prm.punti_acquisiti > 0 Then
                                PuntiResidui += prm.punti_acquisiti
                                If Manager.CFGManager.AvvisaPuntiFideAcquisiti Then
                                    frmMsgBox.MostraMessaggio(prm.punti_acquisiti.ToString("f0") & vbCrLf & " punti acquisiti per la promozione " & prm.DesPromo & vbCrLf & "Punti totali: " & PuntiResidui.ToString("f0"),
                                                              frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, "Punti acquisiti per promo " & prm.DesPromo.ToUpper, fontMsgNormale)
                                End If
                            End If
                            If prm.punti_stornati > 0 Then
                                PuntiResidui -= prm.punti_stornati
                                If Manager.CFGManager.AvvisaPuntiFideStornati Then
                                    ' The discount shown is redeemed points times EuroPerPunto.
                                    ' For example, 10 points at 0.50 per point shows 5.00€.
                                    frmMsgBox.MostraMessaggio(prm.punti_stornati.ToString("f0") & vbCrLf & " punti stornati per sconto di  " & (prm.punti_stornati * promoFedelity.EuroPerPunto).ToString("f2") & "€ sulla promozione " & promoFedelity.Descrizione & vbCrLf & "Punti totali: " & PuntiResidui.ToString("f0"),
                                                              frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, "Punti stornati per sconto su promo " & promoFedelity.Descrizione.ToUpper, fontMsgNormale)
                                End If
                            End If
                            ' The threshold applies only to cumulative promotions. It uses >=, so
                            ' reaching exactly PuntiRichiesti triggers it, compared after both the
                            ' acquired and redeemed adjustments.
                            If promoFedelity.PuntiCumulabili Then
                                If PuntiResidui >= promoFedelity.PuntiRichiesti Then
                                    ' When shop vouchers are enabled the user may issue one.
                                    ' Otherwise the same notice is shown with only an OK button.
                                    If Manager.CFGManager.AbilitaBuoniNegozio Then
                                        Dim risp As Boolean = frmMsgBox.MostraMessaggio("ATTENZIONE: raggiunto il n. di " & promoFedelity.PuntiRichiesti.ToString("f0") & " punti richiesti per la promozione " & prm.DesPromo & vbCrLf & "(Punti card: " & PuntiResidui.ToString("f0") & ")" & vbCrLf & "Vuoi emettere un buono sconto?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, "Punti raggiunti per " & promoFedelity.Descrizione, fontMsgNormale)
                                        If risp Then
                                            ' The voucher form receives the promotion and the
                                            ' receipt's store ID and is shown without an owner
                                            ' window.
                                            Dim frmEmettiBuono As New frmEmettiPromo(promoFedelity, sc.IDNegozio)
                                            frmEmettiBuono.ShowDialog()
                                            frmEmettiBuono.Dispose()
                                        End If
                                    Else
                                        frmMsgBox.MostraMessaggio("ATTENZIONE: raggiunto il n. di " & promoFedelity.PuntiRichiesti.ToString("f0") & " punti richiesti per la promozione " & prm.DesPromo & vbCrLf & "(Punti card: " & PuntiResidui.ToString("f0") & ")",
                                                                  frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, "Punti raggiunti per " & promoFedelity.Descrizione, fontMsgNormale)
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            ElseIf prm.Tipo = Manager.PromozioniManager.tipoPromo.BS.ToString AndAlso prm.Circuito = Manager.PromozioniManager.circuitoPromo.NEGOZIO.ToString AndAlso
                    Manager.CFGManager.ScontoBuoniNegozio = 0 Then
                ' Shop voucher entries reach this branch only when ScontoBuoniNegozio is 0. A
                ' voucher found by code is registered through its object. Otherwise its use is
                ' registered from the raw code and amounts on the entry.
                Dim bs As Manager.PromozioniManager.BuonoSconto = Manager.PromozioniManager.getBuonoSconto(prm.Codice, prm.Circuito)
                If bs IsNot Nothing Then
                    Manager.PromozioniManager.registraUtilizzoBuonoSconto(bs, sc.IDNegozio, sc.IDScontrinoTClient, sc.SyncCS, prm.Note)
                Else
                    ' The sign of Sconto selects which argument is filled. -0.15 gives 15 and 0; 5
                    ' gives 0 and 5; a missing Sconto gives 0 and 0.
                    Manager.PromozioniManager.registraUtilizzoBuonoSconto(prm.Codice, prm.Circuito, sc.IDNegozio, If(prm.Sconto.HasValue AndAlso prm.Sconto.Value < 0, -100 * prm.Sconto.Value, 0),
                                                                          If(prm.Sconto.HasValue AndAlso prm.Sconto.Value > 0, prm.Sconto.Value, 0),
                                                                          prm.Note, sc.IDScontrinoTClient, sc.SyncCS, Nothing, Nothing, 0)
                End If
            End If
        Next
    End Sub

#End Region
    ''' <summary>
    ''' Replaces the three manager fields with new instances on each call. The thread list goes only
    ''' to ScontrinoManager.
    ''' </summary>
    Private Sub Init(ByRef lstOfThread As List(Of Threading.Thread))
        NGMng = New Manager.NegoziManager
        GCMng = New Manager.GiacenzeManager
        SCMng = New Manager.ScontrinoManager(lstOfThread)
    End Sub


End Class
