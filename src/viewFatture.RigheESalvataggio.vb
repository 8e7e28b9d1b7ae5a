' Manages the invoice form's article lines and the saving of the invoice. Grid events check a
' barcode typed on a new line against the article registry and rework a line's deduction and
' amount when its quantity changes. Toolbar commands, buttons and keys lead to deleting a line,
' changing its data, discounting one or all lines, adding articles by size and colour or from a
' barcode file, and picking the recipient. Every path that changes lines then calls CalcolaTotale
' and frmDorvoRio.AbilitazioneMenu(False); only a successful save calls AbilitazioneMenu(True).
' All of them work on the DataTable bound to gridArticoli, which SalvaFattura writes, together
' with the recipient fields, into FatturaT and FatturaD in one transaction.
Imports DorvoRio.Manager.ScontrinoManager

Imports Janus.Windows.GridEX
Imports Janus.Windows.UI.CommandBars

Partial Public Class viewFatture
    Inherits viewBase

#Region " Property "


#End Region

    'Informazioni destinatario

    Private Sub gridArticoli_UpdatingCell(sender As Object, e As Janus.Windows.GridEX.UpdatingCellEventArgs) Handles gridArticoli.UpdatingCell
        ' Any exception while a cell is being changed is logged and cancels the edit, so a failed
        ' lookup never leaves a half-set line.
        Try


            ' Only the Quantita and Barcode columns are checked here; edits in any other column
            ' are committed as typed.
            Select Case e.Column.Key
                Case "Quantita"
                    ' The row's Deduzione over the quantity before the edit (e.InitialValue) is
                    ' the deduction per piece: the new e.Value takes the row's article price,
                    ' discount and that deduction to Importo, as ScriviValoriRiga writes a line,
                    ' before the edit is committed.
                    Dim qta As Decimal = Numero(e.InitialValue)
                    ' Worked example: a Deduzione of 6 on an initial quantity of 3 gives 2 per
                    ' piece, which ValoriRiga then applies to the new quantity; an initial
                    ' quantity of 0 gives a per-piece deduction of 0 and avoids a division by
                    ' zero.
                    Dim valRiga As New Manager.ValoriRiga(Numero(gridArticoli.CurrentRow.Cells("PrezzoArticolo").Value), Numero(e.Value), Numero(gridArticoli.CurrentRow.Cells("Sconto").Value),
                                                          If(qta = 0, 0D, Numero(gridArticoli.CurrentRow.Cells("Deduzione").Value) / qta), TipoVendita.VEN)
                    ' The row gets the new Deduzione and Importo before the quantity itself is
                    ' committed, so CellUpdated and CalcolaTotale read values that already agree.
                    gridArticoli.CurrentRow.Cells("Deduzione").Value = valRiga.DeduzioneImporto
                    gridArticoli.CurrentRow.Cells("Importo").Value = valRiga.ImportoFinale

                    frmDorvoRio.AbilitazioneMenu(False)

                Case "Barcode"
                    ' When daScontrini or daBolle is set, the barcode is committed with no lookup
                    ' in the registry.
                    If daScontrini OrElse daBolle Then
                        'skip
                    Else
                        ' Three outcomes are handled: Nothing means the code is not in the
                        ' registry, "NESSUNA SELEZIONE" means the choice was dropped, and any
                        ' other value is the chosen article's code.
                        Dim art As String = frmDorvoRio.RicercaArticolo(e.Value.ToString, gridArticoli, False, negozioMittente.IDNegozio, "", Nothing)
                        If art Is Nothing Then
                            frmDorvoRio.segnalaErrore("Articolo NON PRESENTE in anagrafica!")
                            gridArticoli.CancelCurrentEdit()
                            e.Cancel = True
                        ElseIf art <> "NESSUNA SELEZIONE" Then
                            ' A row that already has a quantity other than empty or "0" keeps the
                            ' typed barcode as it is; only a row without a quantity goes through
                            ' the article selection below.
                            If gridArticoli.GetValue("Quantita").ToString <> "" And gridArticoli.GetValue("Quantita").ToString <> "0" Then


                            Else
                                '-----------------------------------------------------
                                'SPEZZATO
                                '-----------------------------------------------------
                                Dim ArticoloScelto As New Manager.ArticoliManager.Articolo(art)

                                ' An article of type Completo with a non-empty id is offered for
                                ' splitting in SelezioneSpezzato; any other article is shown on
                                ' the line directly in the Else branch.
                                If Not (ArticoloScelto Is Nothing) AndAlso
                               ArticoloScelto.IdArticolo <> "" AndAlso
                               ArticoloScelto.Tipo = Manager.ArticoliManager.Articolo.TipoArticolo.Completo Then
                                    ' SelezioneSpezzato returning Nothing cancels the edit, a
                                    ' non-empty list shows the chosen pieces from the current row
                                    ' on, and an empty list shows the whole article as a single
                                    ' line.
                                    Dim Lista As List(Of Manager.ArticoliManager.Spezzato) = SelezioneSpezzato(ArticoloScelto)
                                    If Lista Is Nothing Then
                                        gridArticoli.CancelCurrentEdit()
                                        e.Cancel = True
                                    ElseIf Lista.Count > 0 Then
                                        ' VisualizzaArticoloScelto returning False means the
                                        ' pieces could not be shown, and the barcode edit is
                                        ' undone.
                                        If VisualizzaArticoloScelto(Lista, 1, gridArticoli.CurrentRow.AbsolutePosition) = False Then
                                            gridArticoli.CancelCurrentEdit()
                                            e.Cancel = True
                                        End If

                                    ElseIf VisualizzaArticoloScelto(ArticoloScelto, 1, gridArticoli.CurrentRow.AbsolutePosition) Then
                                        ' A value shorter than LunghezzaMinBarcode is taken as a
                                        ' code with no size yet. With a minimum of 8, a
                                        ' 5-character code is replaced by the article's own
                                        ' barcode or, when the article has none, by the article
                                        ' code.
                                        If e.Value.ToString.Length < Manager.CFGManager.LunghezzaMinBarcode Then
                                            'scelto un articolo ma ancora senza taglia 
                                            If Not ArticoloScelto.Barcode Is Nothing AndAlso ArticoloScelto.Barcode <> "" Then
                                                e.Value = ArticoloScelto.Barcode
                                            Else
                                                'metto il codice finche non accede la la taglia 
                                                e.Value = art
                                            End If
                                        End If
                                    Else
                                        gridArticoli.CancelCurrentEdit()
                                        e.Cancel = True

                                    End If

                                Else
                                    'non è spezzato, visualizzo il det,qta e importo
                                    If VisualizzaArticoloScelto(ArticoloScelto, 1, gridArticoli.CurrentRow.AbsolutePosition) Then
                                        ' The same short-code replacement as in the split path,
                                        ' for an article shown directly.
                                        If e.Value.ToString.Length < Manager.CFGManager.LunghezzaMinBarcode Then
                                            'scelto un articolo ma ancora senza taglia 
                                            If Not ArticoloScelto.Barcode Is Nothing AndAlso ArticoloScelto.Barcode <> "" Then
                                                e.Value = ArticoloScelto.Barcode
                                            Else
                                                'metto il codice finche non accede la la taglia 
                                                e.Value = art
                                            End If
                                        End If
                                    Else
                                        ' A line the article could not be shown on keeps its
                                        ' previous value.
                                        gridArticoli.CancelCurrentEdit()
                                        e.Cancel = True
                                    End If

                                End If

                            End If

                        Else
                            'non voglio più inserire l'articolo
                            gridArticoli.CancelCurrentEdit()
                            ' "NESSUNA SELEZIONE" undoes the edit, so the line keeps its previous
                            ' value.
                            e.Cancel = True

                        End If

                    End If


            End Select

        Catch ex As Exception
            fendalia.common.MyLog.SystemError("viewFatture", "Errore in gridArticoli.UpdatingCell", ex)
            ' The error is only logged, so the user sees just the cancelled edit.
            e.Cancel = True
        Finally
            ' On every cancel the cell's text is selected again, so the user can type over it at
            ' once.
            If e.Cancel Then gridArticoli.SelectCurrentCellText()
        End Try
    End Sub

    ' Totals follow each committed quantity and each new row.
    Private Sub gridArticoli_CellUpdated(sender As Object, e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles gridArticoli.CellUpdated
        ' Only a committed quantity changes the totals; a committed barcode is not counted here.
        If e.Column.Key = "Quantita" Then
            ' Importo followed the quantity, so the row's taxable amount is worked out again.
            gridArticoli.CurrentRow.Cells("Imponibile").Value = Nothing
            CalcolaTotale()
        End If
    End Sub

    ''' <summary>
    ''' A newly added row is counted in the totals at once, and the menu state follows the change.
    ''' </summary>
    Private Sub gridArticoli_RecordAdded(sender As Object, e As EventArgs) Handles gridArticoli.RecordAdded
        CalcolaTotale()
        frmDorvoRio.AbilitazioneMenu(False)
    End Sub

    Private Sub btnEsci_Click(sender As Object, e As EventArgs) Handles btnEsci.Click
        Uscita()
    End Sub

    Private Sub btnConferma_Click(sender As Object, e As EventArgs) Handles btnConferma.Click
        ' The form closes only when the save succeeds; on failure the invoice stays open with all
        ' its data.
        If SalvaFattura() Then Uscita()
    End Sub

    Private Sub cmdViewManager_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick
        Select Case e.Command.Key
            Case "Esci"
                Uscita()
            Case "Conferma"
                ' The command honours btnConferma.Enabled, so its shortcut cannot save while the
                ' button is disabled.
                If btnConferma.Enabled AndAlso SalvaFattura() Then Uscita()
            Case "CancellaRiga"
                CancellaRiga()
            Case "ScontoRiga"
                ApplicaSconto(False)
            Case "ScontoRighe"
                ApplicaSconto(True)
            Case "Importo"
                ModificaDatiArticolo()
            Case "comSelezionaCodice"
                ControllaDisponibilita()
            Case "ImportaLista"
                ' When ImportFileInventarioAutomaticoUsaNelleBolle is set, the file dialog opens
                ' in the automatic inventory import folder.
                If Manager.CFGManager.ImportFileInventarioAutomaticoUsaNelleBolle Then dlgApriFileBarcode.InitialDirectory = Manager.CFGManager.ImportFileInventarioAutomaticoPath
                ' Only a file that still exists after the OK is loaded.
                If dlgApriFileBarcode.ShowDialog() = DialogResult.OK AndAlso System.IO.File.Exists(dlgApriFileBarcode.FileName) Then CaricaArticoliDaFile(dlgApriFileBarcode.FileName)
            Case "DatiClienteDaAna"
                selezionaCliente()
            Case "DatiClienteMan"
                inserisciDatiCliente()
        End Select
    End Sub

    ''' <summary>
    ''' Delete on a line, as 'Cancella Riga - F5': asked, then the line goes and the totals follow.
    ''' </summary>
    Private Sub gridArticoli_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gridArticoli.KeyDown
        ' Only a record row is handled; e.Handled keeps the grid from deleting the row itself, so
        ' the confirmation in CancellaRiga always comes first.
        If e.KeyCode = Keys.Delete AndAlso gridArticoli.GetRow IsNot Nothing AndAlso gridArticoli.GetRow.RowType = RowType.Record Then
            e.Handled = True
            CancellaRiga()
        End If
    End Sub

    Private Sub gridArticoli_RowDoubleClick(ByVal sender As Object, ByVal e As RowActionEventArgs) Handles gridArticoli.RowDoubleClick
        ModificaDatiArticolo()
    End Sub

    Private Sub gridArticoli_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles gridArticoli.SelectionChanged

    End Sub

    Private Sub CancellaRiga()
        ' The conditions are evaluated left to right with short-circuiting, so the question is
        ' asked only when the grid allows deletion and a record row is current.
        If gridArticoli.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.True AndAlso gridArticoli.GetRow IsNot Nothing AndAlso
           gridArticoli.GetRow.RowType = Janus.Windows.GridEX.RowType.Record AndAlso
           frmMsgBox.MostraMessaggio("Cancello la riga selezionata?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
            gridArticoli.CurrentRow.Delete()
            CalcolaTotale()
            frmDorvoRio.AbilitazioneMenu(False)
        End If
        ' AttivaRiga(True) runs whether or not the line was deleted.
        AttivaRiga(True)
    End Sub

    ''' <summary>
    ''' The current line at a price, quantity and discount, written as the transfer's and the
    ''' receipt's lines are (ValoriRiga from the article's price, a price other than its discounted
    ''' one as a deduction); CalcolaTotale works out its taxable amount again.
    ''' </summary>
    Private Sub ScriviValoriRiga(ByVal Prezzo As Decimal, ByVal Quantita As Decimal, ByVal Sconto As Decimal)
        ' The article's registry price is the base; when it is 0, the given price becomes the base
        ' and no deduction arises from the price.
        Dim prezzoBase As Decimal = Numero(gridArticoli.GetValue("PrezzoArticolo"))
        If prezzoBase = 0 Then prezzoBase = Prezzo
        ' The deduction is the part of the price cut that the discount does not explain. Worked
        ' example: base 100, price 80 and discount 10 give 20 - 10 = 10. With a discount of 0 the
        ' whole 20 stays as the deduction, and with a price equal to the base it is 0.
        Dim deduzione As Decimal = prezzoBase - Prezzo
        If Sconto <> 0 AndAlso deduzione <> 0 Then deduzione -= Math.Round(prezzoBase * Sconto / 100, 2, MidpointRounding.AwayFromZero)
        ' ValoriRiga works out the discounted price, deduction and final amount, and each of them
        ' is written back to the current row.
        Dim valRiga As New Manager.ValoriRiga(prezzoBase, Quantita, Sconto, deduzione, TipoVendita.VEN)
        gridArticoli.SetValue("Prezzo", valRiga.PrezzoScontato)
        gridArticoli.SetValue("Quantita", valRiga.Quantita)
        gridArticoli.SetValue("Sconto", valRiga.Sconto)
        gridArticoli.SetValue("Deduzione", valRiga.DeduzioneImporto)
        gridArticoli.SetValue("Importo", valRiga.ImportoFinale)
        gridArticoli.SetValue("Imponibile", Nothing)
    End Sub

    ''' <summary>
    ''' 'Cambia Dati - F7' and a double-click: the line's quantity, price and discount changed in
    ''' frmModificaRigaArticolo (the last line from the new row), as the transfer's
    ''' ModificaDatiArticolo does.
    ''' </summary>
    Private Sub ModificaDatiArticolo()
        Try
            ' Any pending cell edit is dropped, so the dialog reads the row's committed values.
            gridArticoli.CancelCurrentEdit()
            ' When the cursor is not on a record, AttivaRiga(False) is tried; a result of -1 ends
            ' the method with no dialog.
            If (gridArticoli.GetRow Is Nothing OrElse gridArticoli.GetRow.RowType <> RowType.Record) AndAlso AttivaRiga(False) = -1 Then Exit Sub
            Dim frmM As New frmModificaRigaArticolo(Testo(gridArticoli.GetValue("IDArticolo")), Testo(gridArticoli.GetValue("Articolo")), Testo(gridArticoli.GetValue("Descrizione")),
                                                   Numero(gridArticoli.GetValue("PrezzoArticolo")), Numero(gridArticoli.GetValue("Prezzo")), Numero(gridArticoli.GetValue("Quantita")),
                                                   Numero(gridArticoli.GetValue("Importo")), Numero(gridArticoli.GetValue("Sconto")), Numero(gridArticoli.GetValue("Deduzione")), 0,
                                                   TipoVendita.SCA.ToString, False, negozioMittente.IDNegozio, DataFatturaNegozio, True)
            ' Only OK writes the dialog's price, quantity and discount back to the line and
            ' updates the totals.
            If frmM.ShowDialog(frmDorvoRio) = DialogResult.OK Then
                ScriviValoriRiga(frmM.Prezzo, frmM.Quantita, frmM.Sconto)
                CalcolaTotale()
                frmDorvoRio.AbilitazioneMenu(False)
            End If
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("viewFatture", "Errore in ModificaDatiArticolo", ex)
            frmMsgBox.MostraMessaggio("Errore in impostazione dati articolo: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            ' Runs after a save, a cancel or an error alike.
            AttivaRiga(True)
        End Try
    End Sub

    ''' <summary>
    ''' 'Sconta Riga - F2' (the current line, the last one from the new row) and 'Sconta Righe - F3'
    ''' (every line): the discount picked in frmSelezionaSconto on the article's price, with 'sconto
    ''' composto' over the line's own, as the transfer's ApplicaSconto does.
    ''' </summary>
    Private Sub ApplicaSconto(ByVal Tutte As Boolean)
        Try
            gridArticoli.CancelCurrentEdit()
            ' One line needs a record row, reached through AttivaRiga(False) when needed; for
            ' every line this check is skipped.
            If Not Tutte AndAlso (gridArticoli.GetRow Is Nothing OrElse gridArticoli.GetRow.RowType <> RowType.Record) AndAlso AttivaRiga(False) = -1 Then Exit Sub
            ' The rows are fixed before the dialog opens: all data rows, or just the current one.
            Dim righe() As GridEXRow = If(Tutte, gridArticoli.GetDataRows, {gridArticoli.GetRow})
            Dim frmSconto As New frmSelezionaSconto(Manager.CFGManager.Sconto1, Manager.CFGManager.Sconto2, Manager.CFGManager.Sconto3)
            If frmSconto.ShowDialog(frmDorvoRio) = DialogResult.OK Then
                For Each rw As GridEXRow In righe
                    ' Making each row current lets ScriviValoriRiga's GetValue and SetValue calls
                    ' act on that row.
                    gridArticoli.Row = rw.Position
                    ' With sconto composto, ScontoBase is set to the line's own discount before
                    ' frmSconto.Sconto is read, so each line's result builds on that line's
                    ' discount.
                    If frmSconto.ScontoComposto Then frmSconto.ScontoBase = Numero(gridArticoli.GetValue("Sconto"))
                    ' The registry price is passed as the price, so in ScriviValoriRiga the
                    ' deduction is always 0: applying a discount drops any earlier price deduction
                    ' on the line.
                    ScriviValoriRiga(Numero(gridArticoli.GetValue("PrezzoArticolo")), Numero(gridArticoli.GetValue("Quantita")), frmSconto.Sconto)
                Next
                ' Totals and menu are updated once, after every line has been written.
                CalcolaTotale()
                frmDorvoRio.AbilitazioneMenu(False)
            End If
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("viewFatture", "Errore in ApplicaSconto", ex)
        Finally
            AttivaRiga(True)
        End Try
    End Sub

    ''' <summary>
    ''' 'Taglia/Colore - F8': an article's code asked, its sizes and colours picked with the shop's
    ''' stock, the picked ones added, as the transfer's ControllaDisponibilita does.
    ''' </summary>
    Private Sub ControllaDisponibilita()
        Try
            ' stagioneCorrente must hold at least 6 characters: characters 2 to 5 and 0 to 1 go as
            ' separate arguments, and a shorter value throws into the Catch below.
            Dim f As New frmCodiceArticolo(Not Manager.CFGManager.DisabilitaStagione, "", negozioMittente.IDNegozio, "Disponibilita Taglia/Colore", stagioneCorrente.Substring(2, 4), stagioneCorrente.Substring(0, 2))
            If f.ShowDialog(Me) = DialogResult.OK Then
                ' Nothing means the code is not in the registry; "NESSUNA SELEZIONE" and an empty
                ' code add nothing.
                If f.CodiceArticolo Is Nothing Then
                    frmDorvoRio.segnalaErrore("Articolo NON PRESENTE in anagrafica!")
                ElseIf f.CodiceArticolo <> "NESSUNA SELEZIONE" And f.CodiceArticolo <> "" Then
                    Dim frmSG As New SelectTaglieColori(f.CodiceArticolo, negozioMittente.IDNegozio, f.Anno, f.Stagione, f.UsaStagioneArticolo, False, False)
                    frmSG.ShowDialog(Me)
                    ' Whatever ArticoliSelezionati holds once SelectTaglieColori closes is added;
                    ' the dialog's result is not checked.
                    AggiungiRigheArticoli(frmSG.ArticoliSelezionati)
                End If
            End If
            f.Dispose()
        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Impossibile visualizzazione i dati di disponibilità.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            fendalia.common.MyLog.SystemError("viewFatture", "Errore nella visualizzazione dei dati di disponibilità.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' 'Importa lista Barcode - F11': the articles of a barcode list file added, those not found
    ''' reported, as the transfer's CaricaArticoliDaFile does.
    ''' </summary>
    Private Sub CaricaArticoliDaFile(ByVal strFileTXT As String)
        Try
            Dim lstNonTrovati As New List(Of String)
            ' AvviaProceduraImport puts the codes it could not read into lstNonTrovati, and
            ' AggiungiRigheArticoli returns the codes missing from the registry; both lists are
            ' reported together.
            Dim ListaArticoliMancanti As List(Of String) = AggiungiRigheArticoli(New Griglia2File(strFileTXT).AvviaProceduraImport(False, lstNonTrovati))
            ListaArticoliMancanti.AddRange(lstNonTrovati)
            ' All missing codes go to the log, while the message box shows only their count.
            If ListaArticoliMancanti.Count > 0 Then
                fendalia.common.MyLog.UserError("viewFatture", "Carico fattura da file " & strFileTXT & ": articoli non trovati:" & String.Join(";", ListaArticoliMancanti.ToArray), Nothing)
                frmMsgBox.MostraMessaggio("ATTENZIONE: " & ListaArticoliMancanti.Count & " ARTICOLI NON TROVATI !!!" & vbCrLf & "(vedere la tab Messaggi per i dettagli)", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, "ARTICOLI NON TROVATI NEL CARICO DA FILE", Nothing)
            End If
        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore nel caricamento dei dati da file: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            fendalia.common.MyLog.SystemError("viewFatture", "Nel carico di file di Barcode nella fattura.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' The articles picked or read from a file, each a line of its quantity at the shop's price, as
    ''' a line typed is, numbered after the last; returns the codes that are no article.
    ''' </summary>
    Private Function AggiungiRigheArticoli(ByVal lstArticolo As List(Of SelectTaglieColori.ArticoloSelezionato)) As List(Of String)
        Dim mancanti As New List(Of String)
        Dim dt As DataTable = CType(gridArticoli.DataSource, DataTable)
        ' New lines are numbered on from the table's highest Sequenza: with a highest of 4, three
        ' added articles become 5, 6 and 7.
        Dim sequenza As Integer = CInt(Numero(dt.Compute("MAX(Sequenza)", "")))
        For Each articolo As SelectTaglieColori.ArticoloSelezionato In lstArticolo
            Dim art As New Manager.ArticoliManager.Articolo(articolo.IdArticolo)
            ' An article whose IdArticolo is empty after loading is not in the registry; each
            ' missing code is listed once, however often it occurs.
            If art.IdArticolo = "" Then
                If Not mancanti.Contains(articolo.IdArticolo) Then mancanti.Add(articolo.IdArticolo)
            Else
                ' The shop's list price on the invoice date is used both as registry price and as
                ' line price, with no discount and no deduction, and Scontrino.CalcolaImporto
                ' works out the amount.
                Dim prezzo As Decimal = art.Prezzo(negozioMittente.Listino, DataFatturaNegozio)
                AggiungiRigaDocumento(dt, art.IdArticolo, prezzo, prezzo, 0D, 0D, articolo.Quantita, Scontrino.CalcolaImporto(articolo.Quantita, prezzo, 0D, 0D, "VEN", True), sequenza + 1, "")
                ' Sequenza moves on only for lines actually added, so the numbers stay consecutive
                ' when some codes are missing.
                sequenza += 1
            End If
        Next
        ' Totals, stock state, row activation and menu are updated once after the whole list, not
        ' line by line.
        CalcolaTotale()
        VisualizzaStatoGiacenza()
        AttivaRiga(True)
        frmDorvoRio.AbilitazioneMenu(False)
        Return mancanti
    End Function

    ''' <summary>
    ''' Saves the invoice (FatturaT and its rows FatturaD) in one transaction: a new one is
    ''' inserted, one from the archive is rewritten with its rows. The number must be free for
    ''' the shop and year. Returns True once saved.
    ''' </summary>
    Private Function SalvaFattura() As Boolean
        ' A recipient needs a company name plus either a VAT number or a fiscal code; either one
        ' of the two is enough.
        If edRagSocDestinatario.Text.Trim = "" OrElse (edPIVADestinatario.Text.Trim = "" AndAlso edCFDestinatario.Text.Trim = "") Then
            frmMsgBox.MostraMessaggio("E' necessario inserire la Ragione Sociale e la Partita Iva o il Codice Fiscale dell'intestatario.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Return False
        End If
        Dim righe As New List(Of GridEXRow)
        ' Rows with an empty IdArticolo are left out of the save; with no row left, the invoice is
        ' refused.
        For Each rw As GridEXRow In gridArticoli.GetDataRows()
            If Testo(rw.Cells("IdArticolo").Value) <> "" Then righe.Add(rw)
        Next
        If righe.Count = 0 Then
            frmMsgBox.MostraMessaggio("La fattura non ha righe.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Return False
        End If

        ' The totals are worked out again right before saving, because the header takes them from
        ' edTotale, edTotaleImponibile, edTotaleIVA and edNrCapi.
        CalcolaTotale()
        Dim anno As Integer = Year(DataFatturaNegozio)
        ' The number is the prefix followed by the counter padded as the counter says. Worked
        ' example: prefix "A", number 7, PadLen 4 and PadChar "0" give "A0007"; with no counter
        ' the pad length is 0 and the number stays unpadded.
        Dim numFattura As String = edPrefissoFattNegozio.Text & NumeroFatturaNegozio.ToString.PadLeft(If(cntFatt Is Nothing, 0, cntFatt.PadLen), If(cntFatt Is Nothing, "0"c, cntFatt.PadChar))
        ' When no client is read, IDClienteFatt and TipoPagamento are saved as NULL.
        Dim cliente As Manager.ClientiManager.Cliente = CLMng.leggiCliente(edIDClienteDestinatario.Text)
        ' Server mode saves with SyncCS "SERVER"; any other mode saves with "NEW".
        SyncCS = If(Manager.CFGManager.Modalita.ToUpper = "SERVER", "SERVER", "NEW")

        Try
            ' The number check, the header and every row share one transaction; any exception, or
            ' a Return before Complete, rolls it all back.
            Using scope As New Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, fendalia.common.SQLDatabase.objTO)
                Using conn As Common.DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
                    ' The check excludes the invoice's own IDFatturaTServer, so saving again with
                    ' an unchanged number passes; a new invoice has ID 0.
                    Dim cerca As Common.DbCommand = MyCastDB.NuovoCommand("SELECT COUNT(*) FROM FatturaT WHERE IDNegozio = @IDNegozio AND Anno = @Anno AND Numero = @Numero AND IDFatturaTServer <> @ID", conn)
                    Manager.AggiungiParametro(cerca, "@IDNegozio", MyCastDB.tipiDati.Testo, 10, negozioMittente.IDNegozio)
                    Manager.AggiungiParametro(cerca, "@Anno", MyCastDB.tipiDati.Intero, 50, anno)
                    Manager.AggiungiParametro(cerca, "@Numero", MyCastDB.tipiDati.Testo, 20, numFattura)
                    Manager.AggiungiParametro(cerca, "@ID", MyCastDB.tipiDati.Intero, 50, IDFatturaTServer)
                    If CInt(cerca.ExecuteScalar()) > 0 Then
                        frmMsgBox.MostraMessaggio("Il numero " & numFattura & " è già di un'altra fattura del " & anno & ".", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                        Return False
                    End If

                    Dim testata As Common.DbCommand
                    ' ID 0 inserts a header and reads its identity back. Otherwise the header is
                    ' updated and all its old rows are deleted in the same batch, to be inserted
                    ' again from the grid below.
                    If IDFatturaTServer = 0 Then
                        testata = MyCastDB.NuovoCommand("INSERT INTO FatturaT (IDFatturaTClient, IDCliente, IDNegozio, Anno, Numero, Data, IDClienteFatt, RagioneSociale, Indirizzo, Citta, CAP, Provincia, Paese, Telefono, Fax, PIVA, CF, " &
                            "NonModificabile, Annullata, TotImporto, TotImponibile, TotImposta, TotQta, TipoPagamento, IVA, DocOrigineTipo, DocOrigineIDDocClient, DocOrigineIDDocServer, Note, SyncCS, UserIns, DataIns) VALUES " &
                            "(@IDFatturaTClient, @IDCliente, @IDNegozio, @Anno, @Numero, @Data, @IDClienteFatt, @RagioneSociale, @Indirizzo, @Citta, @CAP, @Provincia, @Paese, @Telefono, @Fax, @PIVA, @CF, " &
                            "0, 0, @TotImporto, @TotImponibile, @TotImposta, @TotQta, @TipoPagamento, @IVA, @DocOrigineTipo, @DocOrigineIDDocClient, @DocOrigineIDDocServer, @Note, @SyncCS, @Utente, @Ora); SELECT CAST(SCOPE_IDENTITY() AS int)", conn)
                    Else
                        testata = MyCastDB.NuovoCommand("UPDATE FatturaT SET IDFatturaTClient = @IDFatturaTClient, IDCliente = @IDCliente, IDNegozio = @IDNegozio, Anno = @Anno, Numero = @Numero, Data = @Data, IDClienteFatt = @IDClienteFatt, " &
                            "RagioneSociale = @RagioneSociale, Indirizzo = @Indirizzo, Citta = @Citta, CAP = @CAP, Provincia = @Provincia, Paese = @Paese, Telefono = @Telefono, Fax = @Fax, PIVA = @PIVA, CF = @CF, " &
                            "TotImporto = @TotImporto, TotImponibile = @TotImponibile, TotImposta = @TotImposta, TotQta = @TotQta, TipoPagamento = @TipoPagamento, IVA = @IVA, DocOrigineTipo = @DocOrigineTipo, " &
                            "DocOrigineIDDocClient = @DocOrigineIDDocClient, DocOrigineIDDocServer = @DocOrigineIDDocServer, Note = @Note, SyncCS = @SyncCS, UserMod = @Utente, DataMod = @Ora WHERE IDFatturaTServer = @ID; " &
                            "DELETE FROM FatturaD WHERE IDFatturaTServer = @ID", conn)
                        ' @ID is added only for the update; the insert statement does not use it.
                        Manager.AggiungiParametro(testata, "@ID", MyCastDB.tipiDati.Intero, 50, IDFatturaTServer)
                    End If
                    Dim valoriT As New Dictionary(Of String, Object) From {
                        {"@IDFatturaTClient", IDFatturaTClient}, {"@IDCliente", negozioMittente.Cliente}, {"@IDNegozio", negozioMittente.IDNegozio}, {"@Anno", anno},
                        {"@Numero", numFattura}, {"@Data", DataFatturaNegozio}, {"@IDClienteFatt", If(cliente Is Nothing, CObj(DBNull.Value), cliente.IDCliente)},
                        {"@RagioneSociale", edRagSocDestinatario.Text}, {"@Indirizzo", edIndirizzoDestinatario.Text}, {"@Citta", edCittaDestinatario.Text},
                        {"@CAP", edCAPDestinatario.Text}, {"@Provincia", edProvinciaDestinatario.Text}, {"@Paese", edPaeseDestinatario.Text},
                        {"@Telefono", edTelDestinatario.Text}, {"@Fax", edFaxDestinatario.Text}, {"@PIVA", edPIVADestinatario.Text}, {"@CF", edCFDestinatario.Text},
                        {"@TotImporto", Numero(edTotale.Value)}, {"@TotImponibile", Numero(edTotaleImponibile.Value)}, {"@TotImposta", Numero(edTotaleIVA.Value)},
                        {"@TotQta", Numero(edNrCapi.Value)}, {"@TipoPagamento", If(cliente Is Nothing OrElse cliente.Pagamento = "", CObj(DBNull.Value), cliente.Pagamento)},
                        {"@IVA", If(String.IsNullOrEmpty(codIvaCliente), CObj(DBNull.Value), codIvaCliente)},
                        {"@DocOrigineTipo", If(origTipo, CObj(DBNull.Value))}, {"@DocOrigineIDDocClient", origIDTClient}, {"@DocOrigineIDDocServer", origIDTServer},
                        {"@Note", edNote.Text}, {"@SyncCS", SyncCS}, {"@Utente", fendalia.common.CurrentUser.GetInstance.Nome}, {"@Ora", Now}}
                    ' The parameter types follow the .NET types of the values, as
                    ' AggiungiParametri picks them.
                    AggiungiParametri(testata, valoriT)
                    Dim idNuovo As Integer = IDFatturaTServer
                    ' ExecuteScalar returns the new header's id from SCOPE_IDENTITY; an update
                    ' keeps the id the invoice already has.
                    If IDFatturaTServer = 0 Then idNuovo = CInt(testata.ExecuteScalar()) Else testata.ExecuteNonQuery()

                    ' Each kept row is inserted under idNuovo with its grid values; Imponibile is
                    ' saved as the row holds it after CalcolaTotale.
                    For Each rw As GridEXRow In righe
                        Dim riga As Common.DbCommand = MyCastDB.NuovoCommand("INSERT INTO FatturaD (IDFatturaTServer, IDArticolo, Descrizione, Sequenza, PrezzoAnagrafica, Prezzo, Sconto, Deduzione, IVA, Qta, Importo, Imponibile, ValoreIva, " &
                            "IDNegozioOrigine, DocOrigineIDTServer, DocOrigineIDTClient, DocOrigineTipo, Note, SyncCS, UserIns, DataIns) VALUES (@IDFatturaTServer, @IDArticolo, @Descrizione, @Sequenza, @PrezzoAnagrafica, @Prezzo, " &
                            "@Sconto, @Deduzione, @IVA, @Qta, @Importo, @Imponibile, @ValoreIva, @IDNegozioOrigine, @DocOrigineIDTServer, @DocOrigineIDTClient, @DocOrigineTipo, @Note, @SyncCS, @Utente, @Ora)", conn)
                        AggiungiParametri(riga, New Dictionary(Of String, Object) From {
                            {"@IDFatturaTServer", idNuovo}, {"@IDArticolo", Testo(rw.Cells("IdArticolo").Value)}, {"@Descrizione", Testo(rw.Cells("Descrizione").Value)},
                            {"@Sequenza", CInt(Numero(rw.Cells("Sequenza").Value))}, {"@PrezzoAnagrafica", Numero(rw.Cells("PrezzoArticolo").Value)},
                            {"@Prezzo", Numero(rw.Cells("Prezzo").Value)}, {"@Sconto", Numero(rw.Cells("Sconto").Value)}, {"@Deduzione", Numero(rw.Cells("Deduzione").Value)},
                            {"@IVA", Testo(rw.Cells("IVA").Value)}, {"@Qta", Numero(rw.Cells("Quantita").Value)}, {"@Importo", Numero(rw.Cells("Importo").Value)},
                            {"@Imponibile", Numero(rw.Cells("Imponibile").Value)},
                            {"@ValoreIva", ValoreIva(rw)},
                            {"@IDNegozioOrigine", If(origNegozio, CObj(DBNull.Value))}, {"@DocOrigineIDTServer", origIDTServer}, {"@DocOrigineIDTClient", origIDTClient},
                            {"@DocOrigineTipo", If(origTipo, CObj(DBNull.Value))}, {"@Note", Testo(rw.Cells("Note").Value)}, {"@SyncCS", SyncCS},
                            {"@Utente", fendalia.common.CurrentUser.GetInstance.Nome}, {"@Ora", Now}})
                        riga.ExecuteNonQuery()
                    Next
                    ' The form takes the new id before Complete, so a later save of the same
                    ' invoice updates it instead of inserting a second one.
                    IDFatturaTServer = idNuovo
                End Using
                ' The transaction commits only here, when the scope is disposed after Complete.
                scope.Complete()
            End Using
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("viewFatture", "Errore nel salvataggio della fattura " & numFattura, ex)
            frmMsgBox.MostraMessaggio("Errore nel salvataggio della fattura:" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Return False
        End Try

        ' The menu is enabled again only after a successful save.
        frmDorvoRio.AbilitazioneMenu(True)
        ' The printout needs the kind of origin document (rptFattura's two layouts).
        If Manager.CFGManager.ChiediStampaAlSalvaFattura AndAlso Not String.IsNullOrEmpty(origTipo) AndAlso
           frmMsgBox.MostraMessaggio("Stampo la fattura " & numFattura & "?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, Nothing, Nothing) Then
            ' origTipo must match a TipoDocumento name; the prompt is shown only when printing on
            ' save is configured and origTipo is not empty.
            dlgReport.caricaReportFattura(IDFatturaTServer, CType([Enum].Parse(GetType(Manager.Fattura.FatturaManager.TipoDocumento), origTipo), Manager.Fattura.FatturaManager.TipoDocumento))
            dlgReport.ShowDialog()
        End If
        Return True
    End Function

    ''' <summary>
    ''' Each value's type gives its parameter's: text, whole number, amount or date; Nothing and
    ''' DBNull go as NULL text.
    ''' </summary>
    Private Shared Sub AggiungiParametri(ByVal cmd As Common.DbCommand, ByVal valori As Dictionary(Of String, Object))
        ' Each value picks its parameter type: Integer gives Intero, Decimal gives Decimale, Date
        ' gives Data, and anything else gives Testo. Every parameter has size 250.
        For Each kv As KeyValuePair(Of String, Object) In valori
            Dim tipo As MyCastDB.tipiDati = MyCastDB.tipiDati.Testo
            If TypeOf kv.Value Is Integer Then tipo = MyCastDB.tipiDati.Intero
            If TypeOf kv.Value Is Decimal Then tipo = MyCastDB.tipiDati.Decimale
            If TypeOf kv.Value Is Date Then tipo = MyCastDB.tipiDati.Data
            Manager.AggiungiParametro(cmd, kv.Key, tipo, 250, If(kv.Value, DBNull.Value))
        Next
    End Sub

    ''' <summary>
    ''' A number typed by hand replaces the one taken from the invoice counter.
    ''' </summary>
    Private Sub edNumFatt_ValueChanged(sender As Object, e As EventArgs) Handles edNumFatt.ValueChanged
        ' The counter's number is overwritten by whatever is typed, and SalvaFattura builds the
        ' invoice number from it.
        NumeroFatturaNegozio = CInt(edNumFatt.Value)
    End Sub

#Region " Dati Cliente "

    Private Sub inserisciDatiCliente()

        Dim IdCliente As Integer = 0
        ' An id that is not numeric leaves IdCliente at 0.
        Integer.TryParse(edIDClienteDestinatario.Text, IdCliente)
        ' The dialog opens filled with the recipient data already on the form.
        Dim fNC As New frmNuovoCliente(Manager.CFGManager.Modalita.ToUpper = "SERVER",
                                      True,
                                      False,
                                      edRagSocDestinatario.Text,
                                      edPIVADestinatario.Text,
                                      edCFDestinatario.Text,
                                      edTelDestinatario.Text,
                                      edFaxDestinatario.Text,
                                      edIndirizzoDestinatario.Text,
                                      edCAPDestinatario.Text,
                                      edCittaDestinatario.Text,
                                      edProvinciaDestinatario.Text,
                                      edPaeseDestinatario.Text,
                                       "",
                                      "",
                                      "",
                                      "",
                                      "", IdCliente)

        fNC.ShowDialog()
        ' Only OK copies the edited client into the recipient fields.
        If fNC.DialogResult = Windows.Forms.DialogResult.OK Then
            VisualizzaDatiDestinatario(fNC.Cliente)
        End If
    End Sub
    Private Sub selezionaCliente()


        'selezione da tabella clienti 
        Dim fSel As New frmSelezionaCliente(-1L)
        ' The selection list is modal, and the form waits for it to close.
        fSel.ShowDialog()

        ' Only a confirmed choice replaces the recipient data.
        If fSel.DialogResult = Windows.Forms.DialogResult.OK Then
            VisualizzaDatiDestinatario(fSel.Cliente)
        End If

    End Sub

#End Region

    Private Sub ccDataFatt_ValueChanged(sender As Object, e As EventArgs) Handles ccDataFatt.ValueChanged

        ' The number is worked out again only when the year changes, since SalvaFattura checks
        ' that a number is free per shop and year.
        If Year(DataFatturaNegozio) = Year(ccDataFatt.Value) Then
            'skip 
        Else
            aggiornaNumeroFattura()
        End If

        ' DataFatturaNegozio takes the new date only after aggiornaNumeroFattura has run.
        DataFatturaNegozio = ccDataFatt.Value

        ' The panel title shows the season and the invoice date in long form.
        uiPanelProva.Text = "Emissione Fatture - Stagione " & stagioneCorrente & " - " & DataFatturaNegozio.ToLongDateString

    End Sub

End Class
