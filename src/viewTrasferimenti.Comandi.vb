' Handles the commands and buttons of the transfer note view and keeps its article grid, totals
' and stock figures in step. The command bar's keys go to saving, leaving, discounts, row
' deletion, article search and barcode file import or export. Articles reach gridArticoli through
' VisualizzaArticoloScelto, either one at a time or in bulk through AggiungiRigheArticoli, which
' the file import and the availability check both use. After rows change, CalcolaTotale and
' aggiornaGiacenza or aggiornaGiacenzaArticolo recompute totals and stock, and AttivaRiga(True)
' puts the focus back on the grid. Header edits raise the main form's DatiModificati flag, which
' Uscita checks before leaving.
Imports Janus.Windows.GridEX
Imports Janus.Windows.UI.CommandBars
Imports Janus.Data
Imports System.Data.SqlClient
Imports DorvoRio.Manager
Imports DorvoRio.Manager.NegoziManager
Imports DorvoRio.Manager.ScontrinoManager
Imports DorvoRio.Manager.ArticoliManager
Imports DorvoRio.strutture
Imports DorvoRio.Manager.ClientiManager
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager.DDTManager
Imports DorvoRio.Manager.UtentiManager
Imports DorvoRio.SelectTaglieColori

Partial Public Class viewTrasferimenti
    Inherits DorvoRio.viewBase


    ''' <summary>
    ''' Dispatches on the command key. Keys not listed fall through and do nothing. After the
    ''' discount, delete and amount commands, AttivaRiga(True) returns the focus to the grid.
    ''' </summary>
    Private Sub cmdViewManager_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick
        Select Case e.Command.Key
            Case "Esci"
                Uscita()
            Case "Conferma"
                ' The current time is the save timestamp, and False skips the mail step that
                ' btnConfermaConMail requests with True.
                Salva(Now, False)
            Case "ScontoRiga" 'INFO: sconto sulla singola riga
                ApplicaScontoSuRiga()
            Case "ScontoRighe" 'INFO: sconto progressivo a tutte le righe
                ' -1 tells ApplicaSconto to walk every data row instead of only the selected
                ' items.
                ApplicaSconto(-1)
                AttivaRiga(True)
            Case "CancellaRiga"
                ' With no current row, AttivaRiga(False) picks one. A negative result means there
                ' is no row to delete, so nothing is asked or removed.
                If gridArticoli.CurrentRow Is Nothing Then
                    If AttivaRiga(False) >= 0 Then
                        CancellaRiga()
                    End If
                Else
                    CancellaRiga()
                End If
                AttivaRiga(True)
            Case "Importo"
                ModificaDatiArticolo()
                AttivaRiga(True)
            Case "CambiaStagione"
                ' The grid is refreshed so its rows redraw after the season change.
                SelezionaStagione(True)
                gridArticoli.Refresh()
            Case "comSelezionaCodice"
                ControllaDisponibilita()
            Case "ImportaLista"
                'OP: Importo una lista di taglie e
                If CFGManager.ImportFileInventarioAutomaticoUsaNelleBolle Then
                    ' The dialog starts in the configured inventory import folder only when that
                    ' option is on. Otherwise it keeps whatever initial directory it already has.
                    dlgApriFileBarcode.InitialDirectory = CFGManager.ImportFileInventarioAutomaticoPath
                End If
                If dlgApriFileBarcode.ShowDialog() = DialogResult.OK Then
                    ' A file name that does not exist on disk is ignored without a message.
                    If System.IO.File.Exists(dlgApriFileBarcode.FileName) Then
                        CaricaArticoliDaFile(dlgApriFileBarcode.FileName)
                    End If
                End If

            Case "cmdReso"
                stornaResi()

            Case "DatiClienteDaAna"
                selezionaCliente()

            Case "DatiClienteMan"
                inserisciDatiCliente()

            Case "EsportaElenco"
                If dlgSalvaFileBarcode.ShowDialog() = DialogResult.OK Then
                    SalvaElencoInFile(dlgSalvaFileBarcode.FileName)
                End If

            Case "cmdCercaPerCategoria"
                ' The chosen article is written into the new-record row, so the cursor moves there
                ' first unless it is already on it.
                If gridArticoli.GetRow.RowType <> Janus.Windows.GridEX.RowType.NewRecord Then
                    gridArticoli.MoveToNewRecord()
                End If
                ' Nothing from the search is reported as no articles present. The literal NESSUNA
                ' SELEZIONE is treated as no choice and skipped.
                Dim varidArticolo As String = frmDorvoRio.ricercaArticoloPerCategoria(False, negozioMittente.IDNegozio, "", Nothing)
                If varidArticolo Is Nothing Then
                    frmMsgBox.MostraMessaggio("NESSUN ARTICOLO PRESENTE!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Else
                    If varidArticolo <> "NESSUNA SELEZIONE" Then
                        Try
                            ' The article is added with quantity 1 and the same trailing 0 and 1D
                            ' that AggiungiRigheArticoli passes. MoveNext then leaves the row just
                            ' filled.
                            VisualizzaArticoloScelto(New Articolo(varidArticolo), Nothing, 1D, Nothing, Nothing, 0, 1D)
                            gridArticoli.MoveNext()
                        Catch ex As Exception
                            frmMsgBox.MostraMessaggio("Impossibile aggiungere l'articolo selezionato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                            MyLog.SystemError("viewTrasferimenti", "Impossibile aggiungere l'articolo selezionato per categoria.", ex)
                        End Try

                    End If
                End If
        End Select
    End Sub

    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        Uscita()
    End Sub

    Private Sub btnConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConferma.Click
        Salva(Now, False)
    End Sub

    ''' <summary>
    ''' The same save as Conferma, which then mails the note to the recipients set in the
    ''' preferences.
    ''' </summary>
    Private Sub btnConfermaConMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfermaConMail.Click
        Salva(Now, True)
    End Sub

    ''' <summary>
    ''' The number is recomputed only when the year changes, because numbers run per calendar
    ''' year; a note opened from the archive keeps its number, as in VisualizzaDatiMittente.
    ''' </summary>
    Private Sub ccDataTrasf_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccDataTrasf.ValueChanged
        If negozioMittente IsNot Nothing AndAlso Not TrasfDaArchivio AndAlso Year(DataTrasferimentoNegozio) <> Year(ccDataTrasf.Value) Then
            aggiornaNumeroTrasferimento(negozioMittente, ccDataTrasf.Value)
        End If
        ' The new date is stored only after the year comparison above, which needs the previous
        ' date.
        DataTrasferimentoNegozio = ccDataTrasf.Value
        frmDorvoRio.DatiModificati = True
    End Sub

    Private Sub cmbNegozioDestinazione_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNegozioDestinazione.ValueChanged
        ' VisualizzaDatiDestinazione reads negozioDestinazione, so it is set first.
        negozioDestinazione = DirectCast(cmbNegozioDestinazione.SelectedItem, Manager.NegoziManager.Negozio)
        VisualizzaDatiDestinazione(negozioDestinazione)
    End Sub

    ''' <summary>
    ''' The settings of the note (amount type, DDT data in the rows, ...) follow its reason, as
    ''' when the reason is chosen in CreaNuovoTR. Clearing the combo keeps the last reason.
    ''' </summary>
    Private Sub cmbCausale_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCausale.SelectedValueChanged
        If cmbCausale.SelectedValue IsNot Nothing Then
            mCausale = cmbCausale.SelectedValue.ToString
            CaricaImpostazioniTR(mCausale)
        End If
        frmDorvoRio.DatiModificati = True
    End Sub

    ''' <summary>
    ''' Any change to the note's header marks it modified, so Uscita asks before leaving without
    ''' saving, as when the recipient is chosen.
    ''' </summary>
    Private Sub DatiTestata_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAspetto.TextChanged, cmbMezzo.TextChanged, cmbPorto.TextChanged, cmbVettore.SelectedValueChanged,
        edCAPDestinatario.TextChanged, edCittaDestinatario.TextChanged, edIndirizzoDestinatario.TextChanged, edPIVADestinatario.TextChanged, edPaeseDestinatario.TextChanged, edProvinciaDestinatario.TextChanged,
        edCAPDestinazione.TextChanged, edCittaDestinazione.TextChanged, edIndirizzoDestinazione.TextChanged, edPaeseDestinazione.TextChanged,
        edNrColli.ValueChanged, edNumTrasf.ValueChanged, edPeso.ValueChanged
        frmDorvoRio.DatiModificati = True
    End Sub

    ''' <summary>
    ''' Opens the customer form prefilled with the recipient and destination fields currently on
    ''' screen. Its first argument is true when the configured mode is SERVER. Only an OK result
    ''' replaces destinatario, redraws it and marks the note modified. Cancelling leaves everything
    ''' as it was.
    ''' </summary>
    Private Sub inserisciDatiCliente()
        Dim idcliente As Integer = 0
        ' An empty or non-numeric id leaves idcliente at 0.
        Integer.TryParse(edIDClienteDestinatario.Text, idcliente)
        Dim f As New frmNuovoCliente(CFGManager.Modalita.ToUpper = "SERVER",
                                     True, True, edRagSocDestinatario.Text,
                                     edPIVADestinatario.Text,
                                     edCFDestinatario.Text, "", "",
                                     edIndirizzoDestinatario.Text,
                                     edCAPDestinatario.Text,
                                     edCittaDestinatario.Text,
                                     edProvinciaDestinatario.Text,
                                     edPaeseDestinatario.Text,
                                     edIndirizzoDestinazione.Text,
                                     edCAPDestinazione.Text,
                                     edCittaDestinazione.Text,
                                     edProvinciaDestinazione.Text,
                                     edPaeseDestinazione.Text,
                                     idcliente)

        f.ShowDialog()
        If f.DialogResult = DialogResult.OK Then
            destinatario = f.Cliente
            VisualizzaDatiDestinatario(destinatario)
            frmDorvoRio.DatiModificati = True
        End If
        f.Dispose()
    End Sub
    ''' <summary>
    ''' Opens the customer picker on the current recipient id, or on 0 when the field does not parse
    ''' as a Long. An OK result replaces destinatario and marks the note modified.
    ''' </summary>
    Private Sub selezionaCliente()
        Dim idcliente As Long = 0
        Long.TryParse(edIDClienteDestinatario.Text, idcliente)
        Dim f As New frmSelezionaCliente(idcliente)
        f.ShowDialog()
        If f.DialogResult = DialogResult.OK Then
            destinatario = f.Cliente
            VisualizzaDatiDestinatario(destinatario)
            frmDorvoRio.DatiModificati = True
        End If
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Writes the grid's rows to the chosen file through Griglia2File. A failure is shown and
    ''' logged rather than thrown, so the command handler carries on.
    ''' </summary>
    Private Sub SalvaElencoInFile(ByVal strFile As String)
        Try
            Dim fileADDest As New Griglia2File(strFile)
            fileADDest.AvviaProceduraExport(gridArticoli, Nothing)
        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Impossibile esportare l'elenco dei Barcode.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            MyLog.SystemError("viewTrasferimenti", "Impossibile esportare l'elenco dei Barcode.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Imports barcodes from the file. The import returns the articles it resolved and fills
    ''' lstBarcodeNonTrovati with the codes it could not resolve. Both those codes and the articles
    ''' AggiungiRigheArticoli failed to add are reported as one count. For example, 2 unknown
    ''' barcodes plus 1 rejected article gives "3 ARTICOLI NON TROVATI". The full list goes to the
    ''' user log.
    ''' </summary>
    Private Sub CaricaArticoliDaFile(strFileTXT As String)
        Try
            Dim fileInventariale As New Griglia2File(strFileTXT)
            Dim lstBarcodeNonTrovati As New List(Of String)
            Dim LstArticoli As List(Of SelectTaglieColori.ArticoloSelezionato)
            LstArticoli = fileInventariale.AvviaProceduraImport(False, lstBarcodeNonTrovati)
            If LstArticoli.Count > 0 Then
                ' prende la lista di articoli e ciclo
                Dim ListaArticoliMancanti As List(Of String) = Me.AggiungiRigheArticoli(LstArticoli)
                ' Codes returned by the import in lstBarcodeNonTrovati are counted and logged together
                ' with the articles that could not be added.
                ListaArticoliMancanti.AddRange(lstBarcodeNonTrovati)
                ' Stock is recomputed once for the whole batch rather than per row.
                aggiornaGiacenza()
                If (ListaArticoliMancanti IsNot Nothing AndAlso ListaArticoliMancanti.Count > 0) Then
                    MyLog.UserError("viewTR", "Carico bolle da file " & strFileTXT & ": articoli non trovati:" & String.Join(";", ListaArticoliMancanti.ToArray), Nothing)
                    frmMsgBox.MostraMessaggio("ATTENZIONE: " & ListaArticoliMancanti.Count & " ARTICOLI NON TROVATI !!!" & vbCrLf & "(vedere la tab Messaggi per i dettagli)", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, "ARTICOLI NON TROVATI NEL CARICO DA FILE", Nothing)
                End If

            End If
            ' Totals are recomputed even when the file yielded no articles.
            CalcolaTotale()
        Catch ex As Exception
            ' Errors from AggiungiRigheArticoli arrive here wrapped, so the message shows the
            ' wrapper's text.
            frmMsgBox.MostraMessaggio("Errore nel caricamento dei dati da file: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            MyLog.SystemError("viewTRasferimenti", "Nel carico di file di Barcode all'interno delle bolle.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing when NascondiCosto() is true. Any pending cell edit is cancelled first, so the
    ''' discount reads committed values. On a saved record, the current row index is passed on.
    ''' Elsewhere, AttivaRiga(False) chooses the row, and a negative index opens no dialog.
    ''' </summary>
    Public Sub ApplicaScontoSuRiga()
        If Not NascondiCosto() Then
            gridArticoli.CancelCurrentEdit()
            Dim RigaSel As Integer = -1
            If gridArticoli.GetRow().RowType = Janus.Windows.GridEX.RowType.Record Then
                RigaSel = gridArticoli.Row
                If RigaSel >= 0 Then
                    ApplicaSconto(RigaSel)
                End If
            Else
                RigaSel = AttivaRiga(False)
                If RigaSel >= 0 Then
                    Me.ApplicaSconto(RigaSel)
                End If
            End If
        End If
    End Sub

    'INFO: verifica esistenza taglia colore e giacenza
    Private Sub ControllaDisponibilita()
        Try
            ' stagioneCorrente must hold at least six characters. Characters 3 to 6 and then the
            ' first two are passed as the form's last two arguments. A shorter value throws and
            ' ends in the Catch below.
            Dim f As New frmCodiceArticolo(Not CFGManager.DisabilitaStagione, "", negozioMittente.IDNegozio, "Disponibilita Taglia/Colore", stagioneCorrente.Substring(2, 4), stagioneCorrente.Substring(0, 2))
            f.ShowDialog(Me)
            If f.DialogResult = DialogResult.OK Then
                Dim varidArticolo As String = f.CodiceArticolo
                If varidArticolo Is Nothing Then
                    frmDorvoRio.segnalaErrore("Articolo NON PRESENTE in anagrafica!")
                Else
                    ' Nothing, NESSUNA SELEZIONE and an empty code all mean there is no article to
                    ' open.
                    If varidArticolo <> "NESSUNA SELEZIONE" And varidArticolo <> "" Then
                        ' The size/colour picker works on the chosen code, using the Anno,
                        ' Stagione and UsaStagioneArticolo values that the code form returned.
                        Dim frmSG As New SelectTaglieColori(varidArticolo, negozioMittente.IDNegozio, f.Anno, f.Stagione, f.UsaStagioneArticolo, False, False)
                        frmSG.ShowDialog(Me)
                        Dim ListaArticoliSelezionati As List(Of ArticoloSelezionato) = frmSG.ArticoliSelezionati
                        ' Picked combinations go through the same bulk path as a file import. The
                        ' list of articles that could not be added is not used here.
                        If ListaArticoliSelezionati.Count > 0 Then
                            Me.AggiungiRigheArticoli(ListaArticoliSelezionati)
                        End If
                        frmSG.Dispose()
                    End If
                End If
            End If
            f.Dispose()
        Catch ex As Exception
            ' Both forms are disposed only on the normal path. An exception reaches this message
            ' and the log instead.
            frmMsgBox.MostraMessaggio("Impossibile visualizzazione i dati di disponibilità.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            MyLog.SystemError("viewMoMa", "Errore nella visualizzazione dei dati di disponibilità.", ex)
        End Try
    End Sub


    'INFO: Carico dati dalla lista.
    Private Function AggiungiRigheArticoli(ByRef lstArticolo As List(Of SelectTaglieColori.ArticoloSelezionato)) As List(Of String)
        ' Adds one grid row per selected entry through VisualizzaArticoloScelto. Each IdArticolo
        ' that could not be added is collected once, so duplicates in the input give one entry.
        ' The Finally block always closes the splash, restores the cursor, clears the bulk flag,
        ' refocuses the grid and switches editing back on, even after an error. Errors are
        ' rethrown wrapped, so callers must catch them.
        Dim splash As New frmSplashWait
        Dim mancanti As New List(Of String)
        Try
            Dim numMaxRiga As Integer


            Me.Cursor = Cursors.WaitCursor

            splash.Show(frmDorvoRio)
            splash.Update()

            gridArticoli.EditMode = Janus.Windows.GridEX.EditMode.EditOff ' Blocco ridisegno griglia
            ' Loading starts from the new-record row, so existing rows are not overwritten.
            gridArticoli.MoveToNewRecord() ' Inserisco nuova riga

            If lstArticolo.Count > 0 Then
                ' Raised only while the list is being added. Finally always lowers it, whether the
                ' load succeeds or fails.
                blnArticolicaricatiAutomaticamenteconRicalcoloFinale = True
                ' The progress bar's range equals the number of entries, so one step is taken per
                ' entry.
                frmDorvoRio.PBAvanzamento.Maximum = lstArticolo.Count
                frmDorvoRio.PBAvanzamento.Value = 0

                Dim objArt As Articolo = Nothing
                For Each articolo As SelectTaglieColori.ArticoloSelezionato In lstArticolo
                    objArt = New Articolo(articolo.IdArticolo)
                    ' An entry counts as missing when its IdArticolo gives an Articolo with an
                    ' empty id or VisualizzaArticoloScelto refuses it. The quantity goes through
                    ' CInt, which rounds to even, so 2.5 becomes 2 and 3.5 becomes 4.
                    If Not objArt Is Nothing AndAlso objArt.IdArticolo <> "" AndAlso VisualizzaArticoloScelto(objArt, Nothing, CInt(articolo.Quantita), Nothing, Nothing, 0, 1D) Then
                        ' After a successful add, the cursor is moved to the position after the
                        ' last data row. With 3 data rows it sets Row = 4.
                        numMaxRiga = gridArticoli.GetDataRows.Length + 1
                        gridArticoli.Row = numMaxRiga
                    Else
                        ' riga articolo non inserita!
                        If Not mancanti.Contains(articolo.IdArticolo) Then
                            mancanti.Add(articolo.IdArticolo)
                        End If
                    End If

                    'INFO: per non far vedere le finestre sovrapposte da windows
                    My.Application.DoEvents()
                    'NOTA: Evito che lo spostamento sia fuori campo
                    frmDorvoRio.PBAvanzamento.Value = Math.Min(frmDorvoRio.PBAvanzamento.Value + 1, frmDorvoRio.PBAvanzamento.Maximum)
                Next
            End If


            'Muovo il focus alla prima colonna (Barcode)
            AttivaRiga(True)


        Catch ex As Exception
            ' Wraps the failure with the original as the inner exception.
            Throw New Exception("Errore nel carico del file di testo nei trasferimenti", ex)
        Finally
            splash.Close()
            splash.Dispose()
            splash = Nothing
            Me.Cursor = Cursors.Default
            blnArticolicaricatiAutomaticamenteconRicalcoloFinale = False
            AttivaRiga(True)
            gridArticoli.EditMode = Janus.Windows.GridEX.EditMode.EditOn
        End Try
        Return mancanti
    End Function

    ''' <summary>
    ''' With more than one item selected, the user is asked once, then every selected row is
    ''' deleted, and totals and all stock are recomputed. With a single saved record,
    ''' CancellaRigaCorrente runs after confirmation. On the new-record row, a typed barcode is
    ''' cleared without asking. An empty barcode falls back to the row AttivaRiga(False) finds.
    ''' </summary>
    Private Sub CancellaRiga()
        If gridArticoli.SelectedItems.Count > 1 Then
            If frmMsgBox.MostraMessaggio("Cancello la righe selezionate?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                gridArticoli.Delete()
                CalcolaTotale()
                aggiornaGiacenza()
                ' Menus stay disabled once rows have changed. Uscita re-enables them.
                frmDorvoRio.AbilitazioneMenu(False)
            End If
        Else
            If gridArticoli.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then
                'Se leggo solo 1 riga cancello il vettore

                If (frmMsgBox.MostraMessaggio("Cancello la riga selezionata?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing)) Then
                    CancellaRigaCorrente()
                End If
            ElseIf gridArticoli.GetRow.RowType = Janus.Windows.GridEX.RowType.NewRecord Then
                If gridArticoli.GetValue("Barcode").ToString.Trim <> "" Then
                    ' The pending edit is cancelled and Barcode is blanked, so the unfinished row
                    ' is discarded rather than saved.
                    gridArticoli.GetRow.CancelEdit()
                    gridArticoli.SetValue("Barcode", String.Empty)

                ElseIf Me.AttivaRiga(False) >= 0 Then
                    If frmMsgBox.MostraMessaggio("Cancello la riga selezionata?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                        CancellaRigaCorrente()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The row's article, size, colour and season are read before Delete, so they are still
    ''' available after the row is gone. Stock is then refreshed for that single combination instead
    ''' of the whole note, followed by the totals.
    ''' </summary>
    Private Sub CancellaRigaCorrente()
        Dim varIdArticolo, varArticolo, varTaglia, varColore, varStagione As String
        varIdArticolo = CStr(gridArticoli.CurrentRow.Cells("IdArticolo").Value)
        varArticolo = CStr(gridArticoli.CurrentRow.Cells("Articolo").Value)
        varTaglia = CStr(gridArticoli.CurrentRow.Cells("Taglia").Value)
        varColore = CStr(gridArticoli.CurrentRow.Cells("Colore").Value)
        varStagione = CStr(gridArticoli.CurrentRow.Cells("Stagione").Value)

        gridArticoli.CurrentRow.Delete()

        aggiornaGiacenzaArticolo(varIdArticolo, varArticolo, varTaglia, varColore, varStagione)
        CalcolaTotale()
        frmDorvoRio.AbilitazioneMenu(False)
    End Sub

    ''' <summary>
    ''' With unsaved changes, leaving requires a Yes, and answering No keeps the view open. A note
    ''' opened from the archive returns to the archive view, while a new note just unloads its view.
    ''' </summary>
    Private Sub Uscita()
        If frmDorvoRio.DatiModificati Then
            If Not frmMsgBox.MostraMessaggio("SEI SICURO DI VOLER USCIRE SENZA SALVARE I DATI?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then Exit Sub
        End If

        frmDorvoRio.AbilitazioneMenu(True)
        If TrasfDaArchivio Then
            frmDorvoRio.objCurrentView.LoadObjectView("DorvoRio.viewArchivioTrasferimenti")
        Else
            frmDorvoRio.objCurrentView.UnloadObjectView()
        End If
    End Sub

    'OP: inserice sconti per singolo articolo o per tutti
    Private Sub ApplicaSconto(ByVal Riga As Integer, Optional Originale As Boolean = True)
        ' Skipped entirely when NascondiCosto() is true. Each affected row is rebuilt through
        ' VisualizzaArticoloScelto with the new discount and its own quantity, Categoria and Peso
        ' values. Riga below 0 walks every data row. Any Riga of 0 or more walks the grid's
        ' selected items, not only the row at that index.
        If Not NascondiCosto() Then
            Dim scReq As Decimal

            Dim qtaBolla As Decimal
            Dim scBolla As Decimal
            Dim prcListino As Integer
            Dim idArticolo As String
            Dim prezzo, prezzModif As Decimal
            Dim scCateg As Integer
            Dim scStag As Integer

            ' The dialog receives the three configured discounts and mScaricaBollaAlCosto.
            Dim frmSconto As New frmSelezionaSconto(CFGManager.Sconto1, CFGManager.Sconto2, CFGManager.Sconto3, False, 0D, mScaricaBollaAlCosto)
            Try
                Try
                    ' The pending edit is cancelled so the values read below are the committed
                    ' ones.
                    gridArticoli.CancelCurrentEdit()
                    frmSconto.ShowDialog(frmDorvoRio)
                    If frmSconto.DialogResult = DialogResult.OK Then

                        If Riga >= 0 Then
                            ' Passo riga per riga...
                            For Each sel As Janus.Windows.GridEX.GridEXSelectedItem In gridArticoli.SelectedItems
                                ' GetValue reads the current row, so Row is moved to each selected
                                ' position before reading.
                                gridArticoli.Row = sel.Position
                                ' The base amount follows mScaricaBollaAlCosto: CostoArticolo when
                                ' it is set, PrezzoArticolo otherwise.
                                prezzo = CDec(IIf(mScaricaBollaAlCosto, gridArticoli.GetValue("CostoArticolo"), gridArticoli.GetValue("PrezzoArticolo")))
                                qtaBolla = CDec(gridArticoli.GetRow.Cells("Quantita").Value)
                                scBolla = CDec(gridArticoli.GetRow.Cells("Sconto").Value)
                                prcListino = CInt(gridArticoli.GetRow.Cells("FasciaPrezzo").Value)
                                scCateg = CInt(gridArticoli.GetRow.Cells("Categoria").Value)
                                ' The value passed as the last argument of
                                ' VisualizzaArticoloScelto comes from the Peso column.
                                scStag = CInt(gridArticoli.GetRow.Cells("Peso").Value)
                                ' With Originale, the new discount starts from the list price. For
                                ' example, a list price of 100 with a 20% discount gives 80,
                                ' whatever the row's current Prezzo. Without it, the discount
                                ' starts from the row's current Prezzo, so 20% on an earlier 80
                                ' gives 64. At cost, CostoArticolo is used either way.
                                If Originale Then
                                    prezzModif = prezzo
                                Else
                                    prezzModif = CDec(IIf(mScaricaBollaAlCosto, gridArticoli.GetValue("CostoArticolo"), gridArticoli.GetValue("Prezzo")))
                                End If
                                ' For a composite discount, the dialog's base is reset to each
                                ' row's own Sconto before Sconto is read. The result therefore
                                ' combines with that row's discount, not with the previous row's.
                                If frmSconto.ScontoComposto Then
                                    If frmSconto.ScontoBase <> scBolla Then
                                        frmSconto.ScontoBase = scBolla
                                    End If
                                End If
                                scReq = frmSconto.Sconto
                                VisualizzaArticoloScelto(New Articolo(CStr(gridArticoli.GetRow.Cells("IDArticolo").Value)), prezzModif, CInt(qtaBolla), scReq, Nothing, scCateg, scStag)
                            Next
                        Else
                            ' PER TUTTE
                            For RigaAttuale As Integer = 0 To gridArticoli.GetDataRows.Length - 1
                                ' Rows are walked by index from 0 to the data-row count minus 1,
                                ' moving Row each time so GetValue reads that row.
                                gridArticoli.Row = RigaAttuale
                                prezzo = CDec(IIf(mScaricaBollaAlCosto, gridArticoli.GetValue("CostoArticolo"), gridArticoli.GetValue("PrezzoArticolo")))
                                qtaBolla = CDec(gridArticoli.GetRow.Cells("Quantita").Value)
                                scBolla = CDec(gridArticoli.GetRow.Cells("Sconto").Value)
                                prcListino = CInt(gridArticoli.GetRow.Cells("FasciaPrezzo").Value)
                                scCateg = CInt(gridArticoli.GetValue("Categoria"))
                                scStag = CInt(gridArticoli.GetValue("Peso"))

                                If Originale Then
                                    prezzModif = prezzo
                                Else
                                    prezzModif = CDec(IIf(mScaricaBollaAlCosto, gridArticoli.GetValue("CostoArticolo"), gridArticoli.GetValue("Prezzo")))
                                End If

                                If frmSconto.ScontoComposto Then
                                    If frmSconto.ScontoBase <> scBolla Then
                                        frmSconto.ScontoBase = scBolla
                                    End If

                                End If
                                scReq = frmSconto.Sconto
                                VisualizzaArticoloScelto(New Articolo(CStr(gridArticoli.GetRow.Cells("IDArticolo").Value)), prezzModif, CInt(qtaBolla), scReq, Nothing, scCateg, scStag)
                            Next
                        End If
                        ' Totals are recomputed once after all rows change. A cancelled dialog
                        ' leaves rows, totals and menus untouched.
                        CalcolaTotale()
                        frmDorvoRio.AbilitazioneMenu(False)
                    End If
                Catch ex As Exception
                    ' Errors are only logged. The user sees no message, and rows updated before
                    ' the failure keep their new values.
                    MyLog.SystemError("viewSC", "Errore in InserisciSconto", ex)
                End Try
            Finally
                ' Runs after OK, cancel or error, returning focus to the grid and releasing the
                ' dialog.
                AttivaRiga(True)
                frmSconto.Dispose()
            End Try
        End If
    End Sub
End Class
