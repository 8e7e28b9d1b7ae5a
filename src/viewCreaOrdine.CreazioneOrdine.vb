' Manages the rows and header of a purchase document in two grids and turns the saved document
' into an order file, which it can also import as an order. When the new-record row of `gridRighe`
' is selected, it is pre-filled from `ultimoArticolo`, and every row update runs `validaRiga`.
' Deletions and duplication go through the shared `ctx` data context and the
' `DOCTBindingSource`/`DOCDBindingSource` pair. `creaOrdine` first calls `salva`, then asks
' `OrdiniManager` for the order file. On import it copies the file, builds a `Manager.Ordine` from
' the grid rows, saves it and catalogs the file. Finally it marks the document `EXP` or `IMP` and
' submits the change.
Option Explicit On
Option Strict On
Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common

Partial Public Class viewCreaOrdine
    Inherits viewBase

    Private Sub gridRighe_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridRighe.SelectionChanged
        Try
            Dim negozio As String = DBNull2STR(cmbIDNegozio.Value)
            ' Today's date is used when the document date is empty, so the price lookup below
            ' always gets a date.
            Dim dataDocumento As DateTime = Now.Date
            If Not Me.DataDocumentoCalendarCombo.IsNullDate Then
                dataDocumento = Me.DataDocumentoCalendarCombo.Value
            End If
            If Not gridRighe.GetRow Is Nothing Then
                ' Pre-filling happens only on the new-record row, never on existing records or
                ' group rows.
                If gridRighe.GetRow.RowType = Janus.Windows.GridEX.RowType.NewRecord Then
                    ' The flag is reset each time the new-record row is entered and set to True
                    ' only when a last article is there to copy.
                    rigaPreparata = False
                    ' Pre-filling is skipped while `cancellaDati` is set or when the user forces
                    ' existing articles.
                    If Not cancellaDati AndAlso Not chkForzaArticoliEsistenti.Checked Then
                        'INSERISCO L'ULTIMO ARTICOLO
                        If Not Me.ultimoArticolo Is Nothing Then
                            rigaPreparata = True
                            Try
                                gridRighe.SetValue("Articolo", ultimoArticolo.codice)
                                gridRighe.SetValue("Descrizione", ultimoArticolo.descrizione)
                                gridRighe.SetValue("Marchio", ultimoArticolo.marchio)
                                gridRighe.SetValue("Reparto", ultimoArticolo.reparto)
                                gridRighe.SetValue("Gruppo", ultimoArticolo.gruppo)
                                gridRighe.SetValue("Famiglia", ultimoArticolo.famiglia)
                                gridRighe.SetValue("Sesso", ultimoArticolo.sesso)
                                gridRighe.SetValue("Costo", ultimoArticolo.costo)
                                ' The price depends on the store and the document date, unlike the
                                ' other fields, which are copied as they are.
                                gridRighe.SetValue("Prezzo", ultimoArticolo.prezzo(negozio, dataDocumento))
                                gridRighe.SetValue("PrezzoOriginale", ultimoArticolo.prezzoOriginale)
                                ' A discount of 0 on the last article falls back to the outlet
                                ' discount typed in the header. For example, 0 with 30 in the
                                ' header gives 30, while 15 stays 15.
                                If ultimoArticolo.Sconto = 0 Then
                                    gridRighe.SetValue("sconto", Me.txtScontoOutlet.Value)
                                Else
                                    gridRighe.SetValue("sconto", ultimoArticolo.Sconto)
                                End If
                                gridRighe.SetValue("Fascia", ultimoArticolo.fasciaEta)
                                ' Only an exact "Y" is kept; any other value, including "y" or
                                ' null, becomes an empty string.
                                gridRighe.SetValue("Continuativo", If(ultimoArticolo.continuativo = "Y", "Y", ""))
                                gridRighe.SetValue("Stagione", ultimoArticolo.stagione)
                                gridRighe.SetValue("Anno", ultimoArticolo.anno)
                            Catch ex As Exception
                            End Try
                        End If
                        ' The caret moves to the article column even when nothing was pre-filled,
                        ' so typing starts from the article code.
                        gridRighe.Col = gridRighe.RootTable.Columns("Articolo").Position
                    End If
                End If
            End If
        Catch ex As Exception
            frmDorvoRio.segnalaErrore(ex.Message)
            MyLog.SystemError("viewCreaOrdine", "Errore nel cambio di selezione delle righe", ex)
        End Try
    End Sub
    Private Sub gridRighe_UpdatingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gridRighe.UpdatingRecord
        Try
            'qui lancio la valdazione
            If Not validaRiga(False) Then e.Cancel = True
        Catch ex As Exception
            frmDorvoRio.segnalaErrore(ex.Message)
            MyLog.SystemError("viewCreaOrdine", "Errore nel controllo dati riga", ex)
        End Try
    End Sub
    Private Sub cancellaRiga()
        If Not gridRighe.GetRow Is Nothing Then

            ' Only data records can be deleted here; the new-record row and group rows are
            ' ignored.
            If gridRighe.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then
                If frmMsgBox.MostraMessaggio("Sei proprio sicuro di voler cancellare la riga selezionata?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                    Try
                        ' The entity is only marked for deletion in the context. It leaves the
                        ' database on the next `SubmitChanges`. If marking fails, the grid row is
                        ' still removed below.
                        ctx.DocumentiD.DeleteOnSubmit(CType(DOCDBindingSource.Current, DocumentiD))
                    Catch ex As Exception
                    End Try
                    gridRighe.GetRow.Delete()
                End If
            End If
        End If
    End Sub
    Private Sub cancella()
        If Not gridDocumenti.GetRow Is Nothing Then
            If frmMsgBox.MostraMessaggio("Sei proprio sicuro di voler cancellare il documento selezionato?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                Try
                    ' Detail rows are queued before their header and both are sent in a single
                    ' `SubmitChanges`. The grid row is removed only after the submit succeeds, so
                    ' on error the document stays visible.
                    ctx.DocumentiD.DeleteAllOnSubmit(CType(DOCTBindingSource.Current, DocumentiT).DocumentiD)
                    ctx.DocumentiT.DeleteOnSubmit(CType(DOCTBindingSource.Current, DocumentiT))
                    ctx.SubmitChanges()
                    gridDocumenti.GetRow.Delete()
                Catch ex As Exception
                    frmDorvoRio.segnalaErrore("Errore nella cancellazione del documento: " & ex.Message)
                End Try
            End If
        End If
    End Sub
    Private Sub Duplica()
        If Not gridDocumenti.GetRow Is Nothing Then
            If frmMsgBox.MostraMessaggio("Sei proprio sicuro di voler DUPLICARE il documento selezionato?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                Try
                    ' Header values are read before `AddNew`, because `AddNew` moves the binding
                    ' source to a new empty document and the bound controls then show that empty
                    ' record.
                    Dim fornIDX As Integer = cmbFornitore.SelectedIndex
                    Dim anno As Integer = Me.edAnnoStagione.Value
                    Dim stagioneIDX As Integer = Me.cmbStagione.SelectedIndex
                    Dim dataDocumento As DateTime = Me.DataDocumentoCalendarCombo.Value
                    Dim numeroDocumento As String = Me.NumeroDocumentoEditBox.Text
                    Dim numeroViaggio As String = Me.NumeroViaggioEditBox.Text
                    Dim idPadre As Long = CType(DOCTBindingSource.Current, DocumentiT).ID
                    DOCTBindingSource.AddNew()
                    ' The store is cleared, so the copy has no store until one is chosen.
                    Me.cmbIDNegozio.SelectedIndex = -1
                    Me.cmbFornitore.SelectedIndex = fornIDX
                    ' Each header value is written both to its control and directly to the new
                    ' `DocumentiT`, so the entity holds the values whatever the binding does.
                    CType(DOCTBindingSource.Current, DocumentiT).Fornitore = CStr(Me.cmbFornitore.Value)
                    Me.edAnnoArticolo.Value = anno
                    CType(DOCTBindingSource.Current, DocumentiT).Anno = CStr(anno)
                    Me.cmbStagione.SelectedIndex = stagioneIDX
                    CType(DOCTBindingSource.Current, DocumentiT).Stagione = CStr(Me.cmbStagione.SelectedValue)
                    Me.DataDocumentoCalendarCombo.Value = dataDocumento
                    CType(DOCTBindingSource.Current, DocumentiT).DataDocumento = dataDocumento
                    Me.NumeroDocumentoEditBox.Text = numeroDocumento
                    CType(DOCTBindingSource.Current, DocumentiT).NumeroDocumento = numeroDocumento
                    Me.NumeroViaggioEditBox.Text = numeroViaggio
                    CType(DOCTBindingSource.Current, DocumentiT).NumeroViaggio = numeroViaggio

                    ' The source rows are loaded from the context by the parent ID captured before
                    ' `AddNew`.
                    Dim righe As List(Of DocumentiD) = (From obj As DocumentiD In ctx.DocumentiD _
                           Where obj.IDT = idPadre _
                           Select obj).ToList

                    Dim Newrighe As New List(Of DocumentiD)
                    For Each r As DocumentiD In righe
                        ' Each row is copied field by field into a new `DocumentiD`. Its ID and
                        ' parent ID are not assigned here.
                        Dim newRiga As New DocumentiD
                        newRiga.Anno = r.Anno
                        newRiga.Articolo = r.Articolo
                        newRiga.Descrizione = r.Descrizione
                        newRiga.BarCode = r.BarCode
                        newRiga.Colore = r.Colore
                        newRiga.Continuativo = r.Continuativo
                        newRiga.Costo = r.Costo
                        newRiga.Famiglia = r.Famiglia
                        newRiga.FasciaEta = r.FasciaEta
                        newRiga.Gruppo = r.Gruppo
                        newRiga.Marchio = r.Marchio
                        newRiga.Prezzo = r.Prezzo
                        newRiga.Sconto = r.Sconto
                        newRiga.PrezzoOriginale = r.PrezzoOriginale
                        newRiga.Quantita = r.Quantita
                        newRiga.Reparto = r.Reparto
                        newRiga.Sesso = r.Sesso
                        newRiga.Stagione = r.Stagione
                        newRiga.Taglia = r.Taglia
                        Newrighe.Add(newRiga)
                    Next
                    ' The detail grid now shows an in-memory list. These rows are not added to
                    ' `ctx` in this method.
                    DOCDBindingSource.DataSource = Newrighe


                    ' Moving to the new-record row raises `SelectionChanged`, which can pre-fill
                    ' it from the last article.
                    Me.gridRighe.MoveToNewRecord()
                Catch ex As Exception
                    frmDorvoRio.segnalaErrore("Errore nella Duplicazione del Documento del documento: " & ex.Message)
                End Try
            End If
        End If
    End Sub

    Private Sub creaOrdine(Optional ByVal importa As Boolean = False)
        Dim ordineGenerato As String = Nothing
        ' Rows carrying this article code are logged and left out of the imported order.
        Const ART_NON_ESISTENTE As String = "NN_ESISTE"
        If Not gridDocumenti.GetRow Is Nothing Then
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' Nothing is exported unless `salva` returns True.
            If salva() Then 'salvo le modifiche 
                'costruisco gli articoli da passare all'ordine
                Dim dm As New Manager.OrdiniManager
                Dim lID As New List(Of Long)
                Try
                    'eseguito il salvataggio recupero e genero l'ordine 
                    If Not System.IO.Directory.Exists(CFGManager.FilesDestPath) Then
                        System.IO.Directory.CreateDirectory(CFGManager.FilesDestPath)
                    End If
                    ' Dots and underscores are stripped from the document number. For example,
                    ' "12.3_4" becomes "1234".
                    Dim numDocumento As String = gridDocumenti.GetValue("NumeroDocumento").ToString.Replace(".", "").Replace("_", "")
                    ' The order is built from one document only: the one selected in the document
                    ' grid.
                    lID.Add(CType(gridDocumenti.GetValue("ID"), Long))
                    ' The supplier's code is passed, or "-" when the supplier is null.
                    Dim fileOrdine As List(Of String) = dm.creaFileOrdine(lID, CFGManager.FilesDestPath, False, 0, 0, numDocumento, If(gridDocumenti.GetValue("Fornitore"), "-").ToString, Manager.OrdiniManager.tipoOrigineOrdine.ORD)
                    ' A null or empty file list stops here, and the document state is not changed.
                    If fileOrdine Is Nothing OrElse fileOrdine.Count = 0 Then
                        frmDorvoRio.segnalaErrore("Impossibile creare il file dell'ordine")
                        Exit Sub
                    End If
                    ' The first returned file is the generated order. On export, its name is what
                    ' the final message shows.
                    ordineGenerato = If(fileOrdine.Count > 0, fileOrdine(0), "")
                    If importa Then
                        Dim fm As New Manager.FilesManager(CFGManager.FilesDestPath, CFGManager.FTPPath)
                        ' The file is fetched again through `FilesManager`. The first copied path
                        ' replaces `ordineGenerato`, and the local file is then deleted, with any
                        ' error ignored.
                        Dim filescopiati As List(Of String) = fm.getFile(fileOrdine(0), Manager.FilesManager.TipoFile.Ordine)
                        If filescopiati Is Nothing OrElse filescopiati.Count = 0 Then
                            frmDorvoRio.segnalaErrore("Errore nell'importazione del file dell'ordine")
                            Exit Sub
                        End If
                        ordineGenerato = filescopiati(0)
                        Try
                            My.Computer.FileSystem.DeleteFile(fileOrdine(0))
                        Catch ex As Exception

                        End Try

                        '*****CREO L'ORDINE****

                        Dim rigaProva As Janus.Windows.GridEX.GridEXRow = gridRighe.GetDataRows(0)

                        ' This takes the last two digits of the year; 2024 gives "24".
                        Dim anno As String = edAnnoStagione.Value.ToString.Substring(2, 2) 'anno 
                        ' With seasons disabled, the season code is always "C"; otherwise it is
                        ' the first character of the selected season.
                        Dim stagione As String = If(CFGManager.DisabilitaStagione = False, cmbStagione.SelectedValue.ToString.Substring(0, 1), "C") 'stagione
                        ' Total quantity is read as the grid's Sum aggregate over the Quantita
                        ' column.
                        Dim quantita As Integer = CInt(gridRighe.GetTotal(gridRighe.RootTable.Columns("Quantita"), Janus.Windows.GridEX.AggregateFunction.Sum))
                        ' This builds year + season + brand + row season. Year "24", season "A",
                        ' brand "XY" and row season "I" give "24AXYI". If the row has no season,
                        ' the header season is used instead.
                        Dim annoStagione As String = anno + stagione +
                                 If(Not rigaProva.Cells("Marchio").Value Is Nothing, rigaProva.Cells("Marchio").Value.ToString, "") +
                                 If(Not rigaProva.Cells("Stagione").Value Is Nothing, rigaProva.Cells("Stagione").Value.ToString.Trim, stagione)
                        Dim ordine As New Manager.Ordine(If(gridDocumenti.GetValue("Fornitore"), "-").ToString, anno, annoStagione, stagione, numDocumento, DataDocumentoCalendarCombo.Value,
                                                         cmbIDNegozio.Value.ToString, If(Not rigaProva.Cells("Marchio").Value Is Nothing, rigaProva.Cells("Marchio").Value.ToString, ""),
                                                         If(stagione = "A" OrElse stagione = "I", "A", "P"), "", "", "IT", "EU", "IT", "EU", 0, ordineGenerato)

                        'ciclo nelle righe e le controllo una ad una   
                        For Each row As Janus.Windows.GridEX.GridEXRow In gridRighe.GetDataRows
                            ' The logged row number is 1-based (`Position + 1`) so it matches what
                            ' the user sees.
                            If CStr(row.Cells("Articolo").Value) = ART_NON_ESISTENTE Then
                                MyLog.UserInfo("viewCreaOrdine", "CREAZIONE ORD: ARTICOLO NON ESISTENTE ALLA RIGA " & (row.Position + 1) & " DEL DDT N. " & numDocumento & " DEL " & DataDocumentoCalendarCombo.Value & " (BARCODE ARTICOLO: " & CStr(row.Cells("Barcode").Value) & ")", Nothing)
                                Continue For
                            End If

                            Dim stagRiga As String = If(Not row.Cells("Stagione").Value Is Nothing, row.Cells("Stagione").Value.ToString.Trim, stagione)
                            Dim stagioneArt As String = If(stagRiga = "A" OrElse stagRiga = "I", "A", "P")
                            Dim annonumerico As String = If(Not row.Cells("Anno").Value Is Nothing, row.Cells("Anno").Value.ToString.Trim, anno)
                            Dim annostag As String = annonumerico + stagioneArt + If(Not row.Cells("Marchio").Value Is Nothing, row.Cells("Marchio").Value.ToString, "") + stagRiga
                            ' Barcode and the optional text cells fall back to "" when null, and a
                            ' null cost becomes 0. Articolo, Taglia, colore, Prezzo and Quantita
                            ' are read without a null check, so they must be filled in.
                            ordine.AddRiga(If(Not row.Cells("Barcode").Value Is Nothing, row.Cells("Barcode").Value.ToString.Trim, ""),
                                           row.Cells("Articolo").Value.ToString.Trim,
                                           row.Cells("Taglia").Value.ToString.Trim,
                                           row.Cells("colore").Value.ToString.Trim,
                                           If(Not row.Cells("Descrizione").Value Is Nothing, row.Cells("Descrizione").Value.ToString.Trim, ""),
                                           If(Not row.Cells("Gruppo").Value Is Nothing, row.Cells("Gruppo").Value.ToString, ""),
                                           If(Not row.Cells("Famiglia").Value Is Nothing, row.Cells("Famiglia").Value.ToString, ""),
                                           If(Not row.Cells("Sesso").Value Is Nothing, row.Cells("Sesso").Value.ToString, ""),
                                           "", "", If(Not row.Cells("Continuativo").Value Is Nothing, row.Cells("Continuativo").Value.ToString, ""),
                                           If(Not row.Cells("Fascia").Value Is Nothing, row.Cells("Fascia").Value.ToString.Trim, ""),
                                           If(Not row.Cells("Reparto").Value Is Nothing, row.Cells("Reparto").Value.ToString, ""),
                                           "", "", "", If(Not row.Cells("Composizione").Value Is Nothing, row.Cells("Composizione").Value.ToString, ""),
                                           If(Not row.Cells("Costo").Value Is Nothing, CType(row.Cells("Costo").Value, Decimal), 0),
                                           CType(row.Cells("Prezzo").Value, Decimal), CType(row.Cells("Quantita").Value, Decimal), 0)
                        Next
                        ' The order is saved once, after all its rows have been added.
                        ordine.Salva(Now, False)
                        ' When this setting is on, one price change is queued for every data row,
                        ' built from its original price and discount; the skipped marker rows are
                        ' included. Year and season fall back to the header values when the cell
                        ' is null.
                        If CFGManager.ImportPLComeOutlet Then
                            Dim mpm As New ModificaPrezziManager
                            Dim listaArt As List(Of ModificaPrezziManager.NuovoArticoloModifica) = Nothing
                            For Each r As Janus.Windows.GridEX.GridEXRow In gridRighe.GetDataRows
                                Dim stagioneArt2 As String = If(Not r.Cells("Stagione").Value Is Nothing, r.Cells("Stagione").Value.ToString.Trim, stagione)
                                Dim Annoart As String = If(Not r.Cells("Anno").Value Is Nothing, r.Cells("Anno").Value.ToString.Trim, anno)
                                mpm.AggiungiModificaPrezzo(New ModificaPrezziManager.NuovoArticoloModifica(r.Cells("Articolo").Value.ToString.Trim, r.Cells("Taglia").Value.ToString.Trim, _
                                                            r.Cells("Colore").Value.ToString.Trim, Annoart, _
                                                            stagioneArt2, CDec(r.Cells("PrezzoOriginale").Value.ToString.Trim), _
                                                            CInt(r.Cells("Sconto").Value.ToString.Trim)))
                            Next
                        End If
                        ' A barcode printing error is only logged, so the import still goes on to
                        ' cataloging and the state update.
                        If CFGManager.AbilitaStampeBarcode Then
                            Try
                                Manager.OrdiniManager.StampaBarcodeOrdine(ordine.IDOrdineT, ordine.NumOrd, True, ordine.IDNegozio, ordine.DataOrdine)
                            Catch ex As Exception
                                MyLog.SystemError("viewCreaOrdine", "Errore nella stampa dei barcode. Ripovare dallo storico ordini", ex)
                            End Try
                        End If
                        ' Cataloging receives the two-digit year in a one-element list, together
                        ' with the header season.
                        Dim l As New List(Of String)
                        l.Add(anno)
                        fm.catalogaOrdine(ordineGenerato, stagione, l, True)
                    End If

                    '**** CATALOGAZIONE FILE ORDINE ******
                    '********************************************
                    Try
                        'aggiorno lo stato del documento
                        CType(gridDocumenti.GetRow.DataRow, DocumentiT).Stato = If(importa = False, Manager.OrdiniManager.statoExportOrdine.EXP.ToString, Manager.OrdiniManager.statoExportOrdine.IMP.ToString)
                        ctx.SubmitChanges()
                    Catch ex As Exception
                        Throw
                    End Try

                    ' When only open documents are listed, the processed document is removed from
                    ' the grid. If none remain, `nuovo(False)` starts a blank one; otherwise the
                    ' next document is selected.
                    If Not Me.chkCompletate.Checked Then
                        gridDocumenti.GetRow.Delete()

                        If gridDocumenti.GetDataRows.Count = 0 Then
                            nuovo(False)
                        Else
                            gridDocumenti.MoveNext()
                        End If
                    End If
                    If importa Then
                        frmMsgBox.MostraMessaggio("Ordine importato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    Else
                        frmMsgBox.MostraMessaggio("Ordine esportato nel file " & ordineGenerato, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    End If
                Catch ex As Exception
                    frmDorvoRio.segnalaErrore("ATTENZIONE: errore nel tentativo di creare l'ordine:" & ex.Message)
                    MyLog.SystemError("viewCreaOrdine", "Errore nel tentativo di creare l'ordine", ex)
                Finally
                    ' The local references are released whether or not the order was created.
                    lID = Nothing
                    dm = Nothing
                End Try
            End If
            ' The default cursor comes back only when the code reaches this point.
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End If

    End Sub

    Private Sub btnEsportaTxt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsportaTxt.Click
        ' With no argument, only the order file is written; nothing is imported.
        creaOrdine()
    End Sub


    Private Sub chkCompletate_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCompletate.CheckedChanged
        ' The document list is reloaded to include completed documents or not, following the
        ' checkbox.
        caricaDocumenti(chkCompletate.Checked, False)
    End Sub


    Private Sub btnImporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportaOrdine.Click
        ' Passing True also imports the generated file as an order.
        creaOrdine(True)
    End Sub

    Private Sub cmbStagione_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbStagione.SelectedValueChanged
        ' The DBNull check stops `CStr` and `Substring` from running when no season is selected.
        If Not gridRighe.DataSource Is Nothing AndAlso Not cmbStagione.SelectedValue Is DBNull.Value Then
            ' New rows default to the first character of the selected season, and the article
            ' season combo is kept in step with it.
            gridRighe.RootTable.Columns("Stagione").DefaultValue = CStr(cmbStagione.SelectedValue).Substring(0, 1)
            cmbStagioneArticolo.SelectedValue = CStr(cmbStagione.SelectedValue).Substring(0, 1)
        End If
    End Sub

    Private Sub edAnnoStagione_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edAnnoStagione.ValueChanged
        If Not gridRighe.DataSource Is Nothing Then
            ' New rows default to the last two digits of the year; 2024 gives "24". This assumes a
            ' four-digit value.
            gridRighe.RootTable.Columns("Anno").DefaultValue = CStr(edAnnoStagione.Value).Substring(2, 2)
            edAnnoArticolo.Value = edAnnoStagione.Value
        End If
    End Sub

    Private Sub NumeroDocumentoEditBox_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumeroDocumentoEditBox.GotFocus
        ' Selecting the whole text on focus lets a new document number replace the old one in a
        ' single typing pass.
        Me.NumeroDocumentoEditBox.SelectAll()
    End Sub

End Class
