' Places a chosen article on the current row of the receipt grid gridArticoli, working out list
' price, final price, discount, deduction, VAT and signed quantity, then handling promotions,
' notes and return-receipt data. Prices come from the article itself or from one of its split
' components when a category index is given, and a price-list row overrides them when that is
' enabled. The figures pass through ValoriRiga and are written cell by cell into the grid. The
' helpers that follow supply default arguments, insert several split components in a row, or let
' the user pick them. As a side effect the form-level return fields (numScReso, chiusuraScReso and
' the rest) and IDUltimoArticolo are updated.
Imports DorvoRio.Manager.ScontrinoManager.Scontrino

Partial Public Class viewScontrini
    Inherits DorvoRio.viewBase



#Region " DICHIARAZIONI GESTIONE RESI"
#End Region


    ''' <summary>
    ''' Dato un articolo ed un tipo di azione effettua tutte le azioni necessarie ad inserire l'articolo scelto
    ''' all'interno dello scontrino
    ''' </summary>
    ''' <param name="Articolo">Articolo da inserire nello scontrino</param>
    ''' <param name="TipoAzione">Tipo di azione VEN, RES, OMG ecc</param>
    ''' <remarks></remarks>
    Private Function VisualizzaArticoloScelto(ByVal Articolo As Manager.ArticoliManager.Articolo,
                                              ByVal TipoAzione As String,
                                              ByVal prezzoUnitario As Decimal?,
                                              ByVal decAppQuantita As Decimal,
                                              ByVal decAppSconto As Decimal?,
                                              ByVal decAppDeduzione As Decimal?,
                                              ByVal artReso As Manager.ScontrinoManager.ArticoloReso,
                                              Optional ByVal categoria As Long = 0,
                                              Optional ByVal peso As Decimal = 1,
                                              Optional ByVal Articolokit As Boolean = False,
                                              Optional ByVal PrezzoAnagrafica As Decimal = 0) As Boolean
        ' Any exception deletes the current row if it is an already committed record, logs the
        ' error and rethrows it wrapped, so callers must handle it.
        Try
            Dim decAppCosto As Decimal,
     strDescrizione As String,
     intAppFasciaPrezzo As Integer,
     decAppPrezzo As Decimal,
     decAppPrezzoFascia As Decimal,
     decAppPrezzoFinale As Decimal,
     decDeduzioneArticolo As Decimal = CType(IIf(decAppDeduzione Is Nothing, 0, decAppDeduzione), Decimal),
     strAppIva As String,
     decAppQuantitaValFinale As Decimal,
     decAppScontoFinale As Decimal,
     valRiga As Manager.ValoriRiga

            Dim matrice As Manager.ArticoliManager.Spezzato = Nothing

            ' categoria is 1-based and 0 means the whole article, so categoria 2 reads the split
            ' component at index 1. Only articles of type Completo are split this way.
            If Articolo.Tipo = Manager.ArticoliManager.Articolo.TipoArticolo.Completo AndAlso categoria <> 0 Then
                matrice = Articolo.leggiSpezzati(categoria - 1)
            End If

            Dim rigaListino As DorvoRio.Manager.RigaListinoPrezzi = Nothing
            ' The price-list lookup uses the split component's own IdArticolo when there is one.
            ' It passes the absolute quantity, so a return (negative quantity) gets the same tier
            ' as a sale.
            If Manager.CFGManager.GetPrezzoDaListino Then
                If matrice Is Nothing Then
                    rigaListino = Manager.ListinoPrezziManager.getRigaListino(appNegozio.Listino, Articolo.IdArticolo, Data, Math.Abs(decAppQuantita), True)
                Else
                    rigaListino = Manager.ListinoPrezziManager.getRigaListino(appNegozio.Listino, matrice.IdArticolo, Data, Math.Abs(decAppQuantita), True)
                End If
            End If
            If matrice Is Nothing Then
                ' A price band is used only when the configured band price differs from the base
                ' price; otherwise the band is 0. For example, band price 9.00 against base 10.00
                ' gives the configured band, and equal prices give 0.
                intAppFasciaPrezzo = CType(IIf(Articolo.PrezzoPerFascia(Manager.CFGManager.FasciaPrezzo, appNegozio.Listino, Data) <> Articolo.Prezzo(appNegozio.Listino, Data), Manager.CFGManager.FasciaPrezzo, 0), Integer)
                If rigaListino IsNot Nothing Then
                    decAppPrezzoFascia = rigaListino.Prezzo
                Else
                    decAppPrezzoFascia = Articolo.PrezzoPerFascia(intAppFasciaPrezzo, appNegozio.Listino, Data)
                End If
                decAppPrezzo = Articolo.Prezzo(appNegozio.Listino, Data)
                ' For kit components, a nonzero PrezzoAnagrafica replaces the list price read from
                ' the article.
                If Articolokit And PrezzoAnagrafica <> 0 Then
                    decAppPrezzo = PrezzoAnagrafica
                End If
                decAppCosto = Articolo.Costo
                strDescrizione = Articolo.Descrizione
            Else
                ' For a split component the band test compares prices with an empty listino and no
                ' date, while the prices actually used below are read with the shop's listino.
                intAppFasciaPrezzo = CType(IIf(matrice.PrezzoPerFascia(Manager.CFGManager.FasciaPrezzo, "", Nothing) <> matrice.Prezzo, Manager.CFGManager.FasciaPrezzo, 0), Integer)
                If rigaListino IsNot Nothing Then
                    decAppPrezzoFascia = rigaListino.Prezzo
                Else
                    decAppPrezzoFascia = matrice.PrezzoPerFascia(intAppFasciaPrezzo, appNegozio.Listino, Nothing)
                End If
                decAppPrezzo = matrice.Prezzo(appNegozio.Listino, Nothing)
                decAppCosto = matrice.Costo
                strDescrizione = matrice.Descrizione
            End If


            'ESTRAGGO L'IVA DA LIEXT
            If Not (appNegozio.IVA Is Nothing OrElse appNegozio.IVA.codice Is Nothing OrElse appNegozio.IVA.codice = "") Then
                strAppIva = appNegozio.IVA.codice
            Else
                strAppIva = Articolo.AliquotaIva
            End If

            ' An explicit unit price overrides the band or price-list price. decAppPrezzo stays
            ' the list price, so the gap between the two later becomes the deduction.
            If prezzoUnitario Is Nothing Then
                decAppPrezzoFinale = decAppPrezzoFascia
            Else
                decAppPrezzoFinale = prezzoUnitario
            End If

            ' An explicit discount wins. Otherwise the price-list row's discount is used, and
            ' without a price-list row the band discount of the article or component applies.
            If decAppSconto Is Nothing Then
                If matrice Is Nothing Then
                    If rigaListino IsNot Nothing Then
                        decAppScontoFinale = rigaListino.Sconto
                    Else
                        decAppScontoFinale = Articolo.ScontoPerFascia(intAppFasciaPrezzo)
                    End If
                Else
                    If rigaListino IsNot Nothing Then
                        decAppScontoFinale = rigaListino.Sconto
                    Else
                        decAppScontoFinale = matrice.ScontoPerFascia(intAppFasciaPrezzo)
                    End If
                End If
            Else
                decAppScontoFinale = decAppSconto
            End If
            ' A return record forces RES whatever TipoAzione was passed in; the callers that
            ' insert new articles pass "VEN".
            If artReso IsNot Nothing Then
                TipoAzione = Manager.ScontrinoManager.TipoVendita.RES.ToString
            End If
            ' Quantity sign is set here and not taken from the caller. RES makes it negative and
            ' every other action makes it positive, so -2 as a sale becomes 2.
            If TipoAzione = Manager.ScontrinoManager.TipoVendita.RES.ToString Then
                decAppQuantitaValFinale = Math.Abs(decAppQuantita) * -1
            Else
                decAppQuantitaValFinale = Math.Abs(decAppQuantita)
            End If

            Dim artCategoria As Long = categoria
            Dim artPeso As Decimal = peso

            ' With no list price the final price is used as the list price, which makes the
            ' computed deduction zero.
            If decAppPrezzo = 0 Then
                decAppPrezzo = decAppPrezzoFinale
            End If

            ' The deduction is the price-list deduction, or else list price minus final price, and
            ' it is negated for RES. Example: list price 20 and final price 15 give 5 as a sale
            ' and -5 as a return.
            If rigaListino IsNot Nothing AndAlso rigaListino.Deduzione <> 0 Then
                decDeduzioneArticolo = rigaListino.Deduzione * CType(IIf(TipoAzione <> "RES", 1, -1), Decimal)
            Else
                decDeduzioneArticolo = decAppPrezzo * CType(IIf(TipoAzione <> "RES", 1, -1), Decimal) - decAppPrezzoFinale * CType(IIf(TipoAzione <> "RES", 1, -1), Decimal)
            End If



            ' When both a discount and a deduction exist, the discount amount on the list price is
            ' taken out of the deduction so it is not counted twice. Example: list price 20, final
            ' price 15, 10% discount gives 5 - 2.00 = 3.00.
            If decAppScontoFinale <> 0 And decDeduzioneArticolo <> 0 Then
                decDeduzioneArticolo = decDeduzioneArticolo - Math.Round(decAppPrezzo * decAppScontoFinale / 100 * CType(IIf(TipoAzione <> "RES", 1, -1), Decimal), 2, MidpointRounding.AwayFromZero)
            End If

            'RINTRACCIO I VALORI DI RIGA
            valRiga = New Manager.ValoriRiga(decAppPrezzo, decAppQuantitaValFinale, decAppScontoFinale, decDeduzioneArticolo, Manager.ScontrinoManager.String2TipoVendita(TipoAzione))
            ' The grid shows the discounted unit price unsigned; the sign lives only in the
            ' quantity and the amount.
            decAppPrezzoFinale = Math.Abs(valRiga.PrezzoScontato)


            '------- SE L'ARTICOLO NON è LO STESSO GLI "ASSEGNO" LA PROMO -----------
            IDUltimoArticolo = Articolo.IdArticolo
            ' These form fields are overwritten on every call, including the recursive call below
            ' and each split component.
            UltimoArticolo = Articolo.Articolo

            'DATO CHE NEL GRID C'è LA FORMATTAZIONE DEL BARCODE NON RETTIFICARE
            If gridArticoli.GetValue("Barcode") Is Nothing Then gridArticoli.SetValue("Barcode", "")
            ' A barcode already in the cell is kept if it reaches the configured minimum length;
            ' otherwise the article's barcode, or an empty string, is written.
            If gridArticoli.GetValue("Barcode").ToString.Length < Manager.CFGManager.LunghezzaMinBarcode Then gridArticoli.SetValue("Barcode", IIf(Articolo.Barcode IsNot Nothing, Articolo.Barcode, ""))
            gridArticoli.SetValue("IDArticolo", Articolo.IdArticolo)
            gridArticoli.SetValue("Articolo", Articolo.Articolo)
            gridArticoli.SetValue("Taglia", Articolo.Taglia)
            gridArticoli.SetValue("Colore", Articolo.Colore)
            gridArticoli.SetValue("Descrizione", strDescrizione)
            gridArticoli.SetValue("CostoArticolo", decAppCosto)
            ' PrezzoArticolo holds the list price and Prezzo the discounted unit price, while the
            ' amount, rounding and deduction come from ValoriRiga.
            gridArticoli.SetValue("PrezzoArticolo", decAppPrezzo)
            gridArticoli.SetValue("Prezzo", decAppPrezzoFinale)
            gridArticoli.SetValue("Quantita", valRiga.Quantita)
            gridArticoli.SetValue("Sconto", valRiga.Sconto)
            gridArticoli.SetValue("Importo", valRiga.ImportoFinale)
            gridArticoli.SetValue("Aprossimazione", valRiga.Approssimazione)
            gridArticoli.SetValue("Deduzione", valRiga.DeduzioneImporto)
            gridArticoli.SetValue("TipoAzione", TipoAzione)
            gridArticoli.SetValue("Marchio", Articolo.Marchio)
            gridArticoli.SetValue("InMarchi", ValutaAppartenenzaMarchio(Articolo.Marchio))
            gridArticoli.SetValue("Categoria", artCategoria)
            gridArticoli.SetValue("Peso", artPeso)
            gridArticoli.SetValue("FasciaPrezzo", intAppFasciaPrezzo)
            gridArticoli.SetValue("PrezzoFascia", decAppPrezzoFascia)
            ' Season "C" is stored as "CCC"; any other season is stored with the year appended.
            gridArticoli.SetValue("Stagione", CType(IIf(Articolo.Stagione = "C", "CCC", Articolo.Stagione & Articolo.Anno), String))
            gridArticoli.SetValue("Iva", strAppIva)
            ' a line read in goes on the next kitchen order (Comanda)
            If gridArticoli.GetRow.RowType = Janus.Windows.GridEX.RowType.NewRecord Then elencoNuoviArticoliComanda.Add(valRiga.Quantita.ToString("0.##") & " x " & strDescrizione)


            ' With no operator selected, 0 is stored.
            If cmbIDOperatore.SelectedIndex >= 0 Then
                gridArticoli.SetValue("IDOperatore", cmbIDOperatore.Value)
            Else
                gridArticoli.SetValue("IDOperatore", 0)
            End If
            ' InStagione is always true for returns or when the check is disabled; otherwise
            ' season plus year is compared with the current season.
            gridArticoli.SetValue("InStagione", IIf(Manager.CFGManager.SegnalaArticoliNonInStagione AndAlso TipoAzione <> Manager.ScontrinoManager.TipoVendita.RES.ToString, frmDorvoRio.valutaInStagione(String.Concat(Articolo.Stagione, Articolo.Anno), Manager.CFGManager.StagioneCorrente), True))

            'GESTIONE RESI
            If artReso IsNot Nothing Then
                ' For returns, values from the original sale override the computed ones and the
                ' discount is zeroed. Example: PrezzoAnagrafica 30 and Deduzione 5 give Prezzo 25,
                ' Importo -25 and Deduzione -5.
                gridArticoli.SetValue("Importo", (artReso.PrezzoAnagrafica - artReso.Deduzione) * -1)
                gridArticoli.SetValue("PrezzoArticolo", artReso.PrezzoAnagrafica)
                gridArticoli.SetValue("Prezzo", artReso.PrezzoAnagrafica - artReso.Deduzione)
                gridArticoli.SetValue("Sconto", 0)
                gridArticoli.SetValue("Deduzione", artReso.Deduzione * -1)

                gridArticoli.SetValue("dataScReso", artReso.DataScReso)
                gridArticoli.SetValue("numScReso", artReso.NumScReso)
                gridArticoli.SetValue("numChiusScReso", artReso.ChiusuraScReso)
                gridArticoli.SetValue("cassaScReso", artReso.CassaScReso)
                gridArticoli.SetValue("idNegozioScReso", artReso.NegozioScReso)
                gridArticoli.SetValue("MatricolaRTReso", artReso.MatricolaScReso)
                ' Incomplete return data only triggers a warning and a log entry, and the row
                ' stays. Or evaluates all four tests. The RT block further down then asks for the
                ' receipt when numScReso is empty.
                If artReso.DataScReso Is Nothing Or artReso.NumScReso Is Nothing Or artReso.ChiusuraScReso Is Nothing Or artReso.MatricolaScReso Is Nothing Then
                    MessageBox.Show("Errore!  I Dati del reso sono incompleti! Probabilmente la cassa non era in modalità RT. Indicare manualmente gli estremi!", "Errore dati Reso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    fendalia.common.MyLog.SystemError("viewSC", "Errore!  I Dati del reso csono incompleti! Probabilmente la cassa non era in modalità RT. Indicare manualmente gi estremi!", Nothing)
                End If
            End If


            '--------------- GESTIONE OFFERTA PROMOZIONALE PER IL CAMBIO PREZZO ----------------------
            Dim escludiPromo As Boolean = False
            ' Promo quantities come from the current row, as set by an earlier pass; when absent
            ' they count as 0.
            Dim qtaVenPromo As Decimal = CType(IIf(gridArticoli.GetValue("qtaVenPromo") IsNot Nothing, gridArticoli.GetValue("qtaVenPromo"), 0), Integer)
            Dim qtaScoPromo As Decimal = CType(IIf(gridArticoli.GetValue("qtaScoPromo") IsNot Nothing, gridArticoli.GetValue("qtaScoPromo"), 0), Integer)
            Dim qta As Decimal = Math.Abs(valRiga.Quantita)

            ' qtaEffSco is the number of units entitled to the promo price. Example: buy 3 with 1
            ' discounted (qtaVen 3, qtaSco 1) and 6 units gives 2 units. prezzoScontato is then
            ' the average of 2 units at the promo price and 4 at the list price.
            Dim qtaEffSco As Decimal = CInt(If(qtaVenPromo <= 0, 0, qtaScoPromo * qta / qtaVenPromo))
            Dim prezzoScontato As Decimal = Math.Round((CDec(gridArticoli.GetValue("prezzoPromo")) * qtaEffSco + (qta - qtaEffSco) * decAppPrezzo) / qta, 2, MidpointRounding.AwayFromZero)


            ' The promo is excluded for gifts (OMG), or when the final price matches neither the
            ' promo average nor the list price, meaning the price was changed by hand.
            escludiPromo = Not ((TipoAzione <> Manager.ScontrinoManager.TipoVendita.OMG.ToString) AndAlso (decAppPrezzoFinale = prezzoScontato OrElse decAppPrezzoFinale = decAppPrezzo))
            gridArticoli.SetValue("escludiPromo", escludiPromo)


            ' A row with no promo gets one looked up. A row whose promo was already applied has it
            ' reversed, because its values have just been recomputed.
            If gridArticoli.GetValue("IDPromo") Is Nothing OrElse CType(gridArticoli.GetValue("IDPromo"), Long) = 0 Then
                If TipoAzione <> Manager.ScontrinoManager.TipoVendita.OMG.ToString AndAlso Math.Abs(valRiga.Quantita) > 0 Then
                    Dim proPromo As Manager.PromoArticolo.ArticoloPromo = getPromoRiga(Articolo, TipoAzione, decAppPrezzoFinale, Math.Abs(valRiga.Quantita), Data)

                    If proPromo IsNot Nothing Then
                        gridArticoli.SetValue("IDPromo", proPromo.idPromo)
                        gridArticoli.SetValue("Promo", proPromo.codicePromo)
                        gridArticoli.SetValue("qtaVenPromo", proPromo.quantitaVenduta)
                        gridArticoli.SetValue("qtaScoPromo", proPromo.quantitaDaScontare)
                        gridArticoli.SetValue("prezzoPromo", proPromo.prezzoScontato)
                        gridArticoli.SetValue("promoApplicata", False)
                        ' The promo is applied at once only when the quantity is an exact multiple
                        ' of quantitaVenduta; with quantitaVenduta 3, quantity 6 applies it and 4
                        ' does not.
                        If (Math.Abs(valRiga.Quantita) Mod proPromo.quantitaVenduta) = 0 Then
                            applicaPromo(gridArticoli.GetRow)
                        End If
                    End If
                End If
            Else
                If gridArticoli.GetValue("promoApplicata") Then
                    stornoPromoArticolo(gridArticoli.GetRow(), False, Nothing)
                End If
            End If

            '-------------- NOTE ARTICOLO LEGATE ALLA LETTERA --------------

            If Manager.CFGManager.ChiediNoteArticoli.Contains(Articolo.Articolo) Then
                'CHIEDE INFO SUPPLEMENTARI SE SI TRATTA DI SCONTRINO PARLANTE
                Dim frmNote As New dlgNote("Inserisci la descrizione o il codice dell'articolo:")
                ' The note is written only on OK; cancelling leaves the Note cell as it was.
                If frmNote.ShowDialog = Windows.Forms.DialogResult.OK Then
                    gridArticoli.SetValue("Note", frmNote.edNote.Text)
                End If
                frmNote = Nothing


            End If

            '############ GESTIONE RESI #############
            If Manager.CFGManager.CassaModalitaRT And TipoAzione = Manager.ScontrinoManager.TipoVendita.RES.ToString Then
                ' The dialog opens only when the row lacks a positive receipt number, so returns
                ' that arrive with complete artReso data skip it. The dialog is prefilled from the
                ' form fields, which hold the last return entered.
                If String.IsNullOrEmpty(gridArticoli.GetValue("numScReso")) OrElse
                    CType(gridArticoli.GetValue("numScReso"), Integer) < 1 Then

                    Dim frmGestioneResi As New dlgDatiScontrinoReso(IDNegozio, NumeroCassa,
                                                                    numScReso, chiusuraScReso,
                                                                    dataScReso, matricolaScReso,
                                                                    gridArticoli.GetValue("importo"),
                                                                    gridArticoli.GetValue("IDArticolo").ToString,
                                                                    False)

                    frmGestioneResi.ShowDialog()

                    ' On OK the details go both to the form fields, which prefill the next return,
                    ' and to the row. On cancel the function exits returning False, skipping
                    ' scontrinoModificato and the customer display.
                    If frmGestioneResi.DialogResult = Windows.Forms.DialogResult.OK Then
                        numScReso = frmGestioneResi.numeroScontrino
                        chiusuraScReso = frmGestioneResi.numeroChiusuraScontrino
                        dataScReso = frmGestioneResi.dataScontrino
                        matricolaScReso = frmGestioneResi.matricolaRT
                        negozioScReso = frmGestioneResi.idNegozio
                        cassaScReso = frmGestioneResi.numeroCassa

                        gridArticoli.SetValue("dataScReso", dataScReso.ToShortDateString)
                        gridArticoli.SetValue("numScReso", numScReso)
                        gridArticoli.SetValue("numChiusScReso", chiusuraScReso)
                        gridArticoli.SetValue("cassaScReso", cassaScReso)
                        gridArticoli.SetValue("idNegozioScReso", negozioScReso)
                        gridArticoli.SetValue("MatricolaRTReso", matricolaScReso)

                        'Se l'importo è stato modificato si procede al 
                        'ricalcolo delle variabili dell'articolo
                        'pertanto si chiama se stessa
                        ' ATTENZIONE  !!!!  
                        ' MI RACCOMANDO
                        If frmGestioneResi.nuovoImportoReso <> 0 Then

                            ' With a new amount, the discount is zeroed and the deduction
                            ' recomputed, and the function calls itself with these values as
                            ' explicit inputs. The nested call keeps category and weight, has no
                            ' artReso and reapplies the RES sign. Because numScReso is now set on
                            ' the row, it does not open the dialog again.
                            decAppPrezzoFinale = frmGestioneResi.nuovoImportoReso


                            If decAppPrezzo = 0 Then
                                decAppPrezzo = decAppPrezzoFinale
                            End If

                            decAppScontoFinale = 0

                            decDeduzioneArticolo = decAppPrezzo * CType(IIf(TipoAzione <> "RES", 1, -1), Decimal) - decAppPrezzoFinale * CType(IIf(TipoAzione <> "RES", 1, -1), Decimal)

                            'Qui vi entra nuovamente se stessa al termine dello stesso lo sottosegue
                            VisualizzaArticoloScelto(New Manager.ArticoliManager.Articolo(CStr(gridArticoli.GetValue("IdArticolo"))), TipoAzione, decAppPrezzoFinale, decAppQuantitaValFinale, decAppScontoFinale, decDeduzioneArticolo, Nothing, artCategoria, artPeso)

                            ' Totals are recalculated after the nested call; this outer call then
                            ' carries on and finishes the same row.
                            CalcolaTotale()
                            scontrinoModificato(True)
                        End If

                    Else
                        Exit Function
                    End If

                End If

            Else
                ' Non-return rows have their return cells cleared, so a row changed from RES to
                ' another action keeps no old receipt data.
                If TipoAzione <> Manager.ScontrinoManager.TipoVendita.RES.ToString Then
                    gridArticoli.SetValue("dataScReso", Nothing)
                    gridArticoli.SetValue("numScReso", Nothing)
                    gridArticoli.SetValue("numChiusScReso", Nothing)
                    gridArticoli.SetValue("cassaScReso", Nothing)
                    gridArticoli.SetValue("idNegozioScReso", Nothing)
                    gridArticoli.SetValue("MatricolaRTReso", Nothing)
                End If
            End If


            ' Articolo is passed ByVal, so clearing it affects only this local reference.
            Articolo = Nothing

            scontrinoModificato(True)
            ' The customer display is driven only for fiscal receipts when reading from the
            ' register and a standalone display are both configured. It shows the description and
            ' the amount with two decimals.
            If ScontrinoFiscale And Manager.CFGManager.LeggiDatiDaCassa And Manager.CFGManager.DisplayCassaAutonomo Then
                Dim display As New Manager.CassaManager(Manager.CFGManager.TipoCassa, Manager.CFGManager.COMPorta, Manager.CFGManager.COMVelocita, Manager.CFGManager.GetCOMParita, Manager.CFGManager.COMDataBits, Manager.CFGManager.GetCOMStop, Manager.CFGManager.StampaBarcodeInScontrino)
                display.MessaggiDebug = Manager.CFGManager.MessaggiDebugCassa
                display.StampaAVideo(strDescrizione, valRiga.ImportoFinale.ToString("#,##0.00"))
            End If
            Return True

        Catch ex As Exception
            ' Only a committed row is deleted; a row still in new-record state is left as it is.
            If gridArticoli.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then gridArticoli.GetRow.Delete()
            fendalia.common.MyLog.SystemError("viewSC", "Errore in VisualizzaDatiArticoloSconto", ex)
            Throw New Exception("Errore in VisualizzaDatiArticoloScelto", ex)

        End Try

    End Function

    ''' <summary>
    ''' The quantity is 1. With an explicit price, discount and deduction are forced to 0 so that
    ''' price is not reduced further; without one, the nulls let band and price-list values apply.
    ''' </summary>
    Private Sub VisualizzaArticoloScelto(ByVal Articolo As Manager.ArticoliManager.Articolo, ByVal TipoAzione As String, ByVal prezzoUnitario As Decimal?)
        If prezzoUnitario Is Nothing Then
            VisualizzaArticoloScelto(Articolo, TipoAzione, prezzoUnitario, 1, Nothing, Nothing, Nothing)
        Else
            VisualizzaArticoloScelto(Articolo, TipoAzione, prezzoUnitario, 1, 0, 0, Nothing)
        End If


    End Sub


    ''' <summary>
    ''' The quantity dialog appears only when the article's unit matches the configured one
    ''' (case-insensitive) and decimal quantities are enabled. Cancelling keeps 1.
    ''' </summary>
    Private Sub InserisciNuovoArticolo(ByVal Articolo As Manager.ArticoliManager.Articolo, ByVal ArtReso As Manager.ScontrinoManager.ArticoloReso)
        Dim qta As Decimal
        If Articolo.Um.ToUpper = Manager.CFGManager.UMChiediQta.ToUpper And Manager.CFGManager.UMRichiediQtaDecimale Then
            qta = 1
            Dim frmQta As New dlgChiediQuantita(qta)
            If frmQta.ShowDialog = Windows.Forms.DialogResult.OK Then qta = frmQta.valore
        Else
            qta = 1
        End If
        VisualizzaArticoloScelto(Articolo, "VEN", Nothing, qta, Nothing, Nothing, ArtReso)

    End Sub

    ''' <summary>
    ''' The caller supplies the quantity directly, and no dialog is shown.
    ''' </summary>
    Private Sub InserisciNuovoArticolo(ByVal Articolo As Manager.ArticoliManager.Articolo, ByVal ArtReso As Manager.ScontrinoManager.ArticoloReso, decQta As Decimal)
        VisualizzaArticoloScelto(Articolo, "VEN", Nothing, decQta, Nothing, Nothing, ArtReso)

    End Sub


    ''' <summary>
    ''' Restores the default two-line message on the customer display, under the same conditions
    ''' used when an article is shown.
    ''' </summary>
    Private Sub ImpostaVideoEsternoDefault()
        If ScontrinoFiscale And Manager.CFGManager.LeggiDatiDaCassa And Manager.CFGManager.DisplayCassaAutonomo Then
            Dim display As New Manager.CassaManager(Manager.CFGManager.TipoCassa, Manager.CFGManager.COMPorta, Manager.CFGManager.COMVelocita, Manager.CFGManager.GetCOMParita, Manager.CFGManager.COMDataBits, Manager.CFGManager.GetCOMStop, Manager.CFGManager.StampaBarcodeInScontrino)
            display.MessaggiDebug = Manager.CFGManager.MessaggiDebugCassa
            display.StampaAVideo(Manager.CFGManager.MessaggioVideoDefaultRiga1, Manager.CFGManager.MessaggioVideoDefaultRiga2)
        End If
    End Sub

    ''' <summary>
    ''' An empty list does nothing, although Finally still runs. The complete article is built from
    ''' the first element's IdArticolo, and each component is inserted as a sale with its category
    ''' and its Quantita as the weight.
    ''' </summary>
    Private Sub InserisciListaArticoli(ByVal lstSpezzati As List(Of Manager.ArticoliManager.Spezzato), Optional ByVal TipoAzione As String = "VEN")
        Try
            If lstSpezzati.Count > 0 Then

                gridArticoli.EditMode = Janus.Windows.GridEX.EditMode.Yes
                gridArticoli.MoveToNewRecord()

                Dim artCompleto As Manager.ArticoliManager.Articolo = New Manager.ArticoliManager.Articolo(lstSpezzati(0).IdArticolo)

                For Each spezzato As Manager.ArticoliManager.Spezzato In lstSpezzati
                    VisualizzaArticoloScelto(artCompleto, "VEN", Nothing, 1, Nothing, Nothing, Nothing, spezzato.Categoria, spezzato.Quantita)
                    ' Setting Row past the last data row moves to the new-record row, ready for
                    ' the next component.
                    gridArticoli.Row = gridArticoli.GetDataRows.Length + 1
                Next
                artCompleto = Nothing
                scontrinoModificato(True)
            End If
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("viewSC", "Errore in InserisciListaArticolo", ex)
            Throw New Exception("Errore in InserisciListaArticolo", ex)

        Finally
            ' Editing is switched off and the row reactivated even when an insertion fails.
            gridArticoli.EditMode = Janus.Windows.GridEX.EditMode.No
            AttivaRiga(True)
        End Try
    End Sub

    ''' <summary>
    ''' There are three outcomes: a partial selection is returned as is, an empty list means the
    ''' whole article, and Nothing means the dialog was cancelled.
    ''' </summary>
    Private Function SelezioneSpezzato(ByRef artCompleto As Manager.ArticoliManager.Articolo) As List(Of Manager.ArticoliManager.Spezzato)
        Try
            Dim lstSpezzato As List(Of Manager.ArticoliManager.Spezzato) = artCompleto.leggiSpezzati

            Dim selezione As New frmSelezionaFigli(lstSpezzato, True, False)
            selezione.ShowDialog(frmDorvoRio)

            If selezione.DialogResult = Windows.Forms.DialogResult.OK Then
                ' Example: with 4 components, selecting all 4 returns an empty list, while
                ' selecting 2 returns those 2.
                If selezione.ListaSelezionati.Count <> lstSpezzato.Count Then    'SE HANO SELEZIONATO TUTTI GLI SPEZZATI VUOL DIRE CHE VUOLE L'ART INTERO
                    Return selezione.ListaSelezionati
                Else
                    Return New List(Of Manager.ArticoliManager.Spezzato)
                End If
            Else
                Return Nothing
            End If

        Catch ex As Exception
            fendalia.common.MyLog.SystemError("viewSC", "Errore in Selezione degli spezzati", ex)
            Throw New Exception("Errore in Selezione degli spezzati", ex)
        End Try

    End Function


End Class
