Imports Janus.Windows.GridEX
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager

''' <summary>
''' Rows added from the catalogue (Taglie/Colori, the barcode lists) and labels of the rows, as
''' viewCreaOrdine does for orders, through the same dialogs and managers.
''' </summary>
Partial Public Class viewCreaPL
    Inherits viewBase

    ''' <summary>
    ''' An article chosen in the code dialog, then its sizes and colours with their quantities:
    ''' each becomes a row.
    ''' </summary>
    Private Sub aggiungiRigheTagliaColore()
        Try
            If Not togliNuovaRiga() Then Exit Sub
            Dim ArticoloScelto As List(Of SelectTaglieColori.ArticoloSelezionato) = Nothing
            ' The article dialog opens with the season filter enabled unless
            ' CFGManager.DisabilitaStagione is set, and with the form's year and season preset.
            ' The chosen year and season are then read back from the dialog, not from the form.
            Using dlgTC As New frmCodiceArticolo(Not CFGManager.DisabilitaStagione, "", "%", "Disponibilita Taglia/Colore", edAnnoStagione.Value, cmbStagione.SelectedValue)
                If dlgTC.ShowDialog(Me) = DialogResult.OK Then
                    Dim Articolo As String = dlgTC.CodiceArticolo
                    ' A Nothing code means the typed article is not in the catalogue. The sentinel
                    ' "NESSUNA SELEZIONE" and an empty code both mean the user picked nothing, so
                    ' in that case neither an error nor a second dialog is shown.
                    If Articolo Is Nothing Then
                        frmDorvoRio.segnalaErrore("Articolo NON PRESENTE in anagrafica!")
                    ElseIf Articolo <> "NESSUNA SELEZIONE" And Articolo <> "" Then
                        ' The last argument is the negation of chkForzaArticoliEsistenti, so
                        ' ticking that box changes which sizes and colours the grid dialog offers.
                        Using dlgSTC As New SelectTaglieColori(Articolo, Nothing, dlgTC.Anno, dlgTC.Stagione, False, False, Not chkForzaArticoliEsistenti.Checked)
                            ' The dialog's result is ignored, and whatever ArticoliSelezionati
                            ' holds when it closes is taken as the selection.
                            dlgSTC.ShowDialog(Me)
                            ArticoloScelto = dlgSTC.ArticoliSelezionati
                        End Using
                    End If
                End If
            End Using
            ' Rows are added only after both dialogs are disposed, and only for a non-empty
            ' selection. An error raised while adding rows is caught below like a dialog error.
            If ArticoloScelto IsNot Nothing AndAlso ArticoloScelto.Count > 0 Then AggiungiRigheArticoli(ArticoloScelto)
        Catch ex As Exception
            frmDorvoRio.segnalaErrore("Impossibile visualizzazione i dati di disponibilità Taglia/Colore.")
            MyLog.SystemError("viewCreaPL", "Errore nella visualizzazione dei dati di disponibilità.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' The file's barcodes and quantities as rows, replacing the rows typed if the user wants; a code
    ''' not found becomes a row of ART_NON_ESISTENTE with the code in its barcode.
    ''' </summary>
    Private Sub CaricaArticoliDaFile(ByVal strFileTXT As String, ByVal blnIgnoraRigheNonValide As Boolean)
        ' The file is parsed before togliNuovaRiga runs, so a bad file fails here without touching
        ' the grid. Callers catch the exception.
        Dim listaArticoli As List(Of SelectTaglieColori.ArticoloSelezionato) = New Griglia2File(strFileTXT).AvviaProceduraImport(blnIgnoraRigheNonValide, New List(Of String))
        If Not togliNuovaRiga() Then Exit Sub
        ' The question is asked only when rows already exist. Answering No appends the file's rows
        ' after them.
        If DOCDBindingSource.Count > 0 AndAlso frmMsgBox.MostraMessaggio("Sovrascrivo i dati inseriti?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, Nothing, Nothing) Then
            For Each docD As DocumentiD In DOCDBindingSource.List
                ' Rows with ID 0 have never been saved, so they are only dropped from the binding
                ' source. Saved rows are queued for deletion in the LINQ to SQL context and
                ' removed when changes are submitted.
                If docD.ID <> 0 Then ctx.DocumentiD.DeleteOnSubmit(docD)
            Next
            DOCDBindingSource.Clear()
        End If
        ' nonEsistente is True here, so unmatched barcodes from the file stay visible as
        ' placeholder rows instead of being dropped.
        AggiungiRigheArticoli(listaArticoli, True)
    End Sub

    ''' <summary>
    ''' A row for each article chosen, with its values from the catalogue (the forced season and
    ''' year when set) and its quantity; with nonEsistente an article not found is a row of
    ''' ART_NON_ESISTENTE, shown at the end.
    ''' </summary>
    Private Sub AggiungiRigheArticoli(ByVal lstArticolo As List(Of SelectTaglieColori.ArticoloSelezionato), Optional ByVal nonEsistente As Boolean = False)
        ' Shop and document date select the price list in articolo.Prezzo. With no date set,
        ' Nothing is passed instead of an empty date.
        Dim IDNegozio As String = DBNull2STR(cmbIDNegozio.Value)
        Dim defaultData As Object = If(DataDocumentoCalendarCombo.IsNullDate, Nothing, CObj(DataDocumentoCalendarCombo.Value))
        Me.Cursor = Cursors.WaitCursor
        Try
            For Each itemart As SelectTaglieColori.ArticoloSelezionato In lstArticolo
                Dim num As New DocumentiD
                ' The catalogue lookup uses the selected IdArticolo (a barcode when coming from a
                ' file). An empty IdArticolo on the result means no match.
                Dim articolo As New ArticoliManager.Articolo(itemart.IdArticolo)
                If articolo.IdArticolo IsNot Nothing AndAlso articolo.IdArticolo <> "" Then
                    num.Articolo = articolo.Articolo
                    num.Taglia = articolo.Taglia
                    num.Colore = articolo.Colore
                    num.Descrizione = articolo.Descrizione
                    num.Quantita = itemart.Quantita
                    num.Marchio = articolo.Marchio
                    num.Reparto = articolo.Reparto
                    num.Gruppo = articolo.Gruppo
                    num.Famiglia = articolo.Famiglia
                    num.Sesso = articolo.Sesso
                    num.Costo = articolo.Costo
                    num.Prezzo = articolo.Prezzo(IDNegozio, defaultData)
                    num.FasciaEta = articolo.Fascia
                    ' A non-empty defaultStagione or defaultAnno overrides the article's own
                    ' season or year for every row.
                    num.Stagione = If(String.IsNullOrEmpty(defaultStagione), articolo.Stagione, defaultStagione)
                    num.Anno = If(String.IsNullOrEmpty(defaultAnno), articolo.Anno, defaultAnno)
                    num.BarCode = articolo.Barcode
                    If num.BarCode Is Nothing AndAlso Not CFGManager.RichiediBarcode Then
                        ' A barcode is generated only when the catalogue has none and the
                        ' configuration does not require one. The year is padded and cut to its
                        ' last two digits, then the season is appended. For example, Anno "2024"
                        ' gives "002024", whose last two characters are "24". Anno "5" gives
                        ' "005", which yields "05".
                        num.BarCode = DocumentiManager.getBarcode(articolo.Articolo, articolo.Taglia, articolo.Colore, ("00" & num.Anno).Substring(Len("00" & num.Anno) - 2, 2) & num.Stagione)
                    End If
                    ' A row is marked continuative ("Y") when the article is flagged "Y" or its
                    ' catalogue season is "C"; otherwise the mark is empty.
                    num.Continuativo = If(articolo.Continuativo = "Y" OrElse articolo.Stagione = "C", "Y", "")
                    If CFGManager.ImportPLComeOutlet Then
                        num.PrezzoOriginale = articolo.PrezzoOriginaleOutlet
                        num.Sconto = articolo.ScontoOutlet
                        ' When the article has no stored outlet discount, one is computed by
                        ' GetSconto from the original outlet price and the current shop price.
                        If articolo.ScontoOutlet = 0 Then
                            num.Sconto = ModificaPrezziManager.GetSconto(articolo.PrezzoOriginaleOutlet(True), articolo.Prezzo(IDNegozio, defaultData))
                        End If
                    End If
                ElseIf nonEsistente Then
                    ' A placeholder row keeps the typed quantity with zero cost and price. The
                    ' unmatched code is stored in BarCode so the user can see what was not found.
                    num.Articolo = ART_NON_ESISTENTE
                    num.Taglia = "-"
                    num.Colore = "-"
                    num.Descrizione = "ART. NON ESISTENTE"
                    num.Quantita = itemart.Quantita
                    num.Costo = 0D
                    num.Prezzo = 0D
                    num.BarCode = itemart.IdArticolo
                Else
                    ' Without nonEsistente, unknown articles are skipped silently.
                    Continue For
                End If
                DOCDBindingSource.Add(num)
            Next
            ' Searches the Articolo column for ART_NON_ESISTENTE so that placeholder rows, if any,
            ' are brought into view.
            gridRighe.Find(gridRighe.RootTable.Columns("Articolo"), ConditionOperator.Equal, ART_NON_ESISTENTE, -1, 1)
        Finally
            ' Exceptions are not caught here and reach the caller, but the cursor is restored
            ' either way.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>The catalogue's articles of the article season and year, as a barcode list (viewArticoli).</summary>
    Private Sub importaListaBarcodeConAnagrafica()
        Try
            ' When ImportaAnagraficaPrimaDiFileBarcode is off, nothing happens.
            If CFGManager.ImportaAnagraficaPrimaDiFileBarcode Then
                Dim stg As String = cmbStagioneArticolo.SelectedValue.ToString
                ' Single-letter seasons are widened to the pair codes used in the catalogue key:
                ' "A" or "I" becomes "AI", "P" or "E" becomes "PE", and "C" becomes "CC". Other
                ' values pass unchanged. For example, "i" with year 2024 gives "AI2024".
                Select Case stg.ToUpper()
                    Case "A", "I"
                        stg = "AI"
                    Case "P", "E"
                        stg = "PE"
                    Case "C"
                        stg = "CC"
                End Select
                Dim strFile As String = viewArticoli.CaricaArticoliDaDB(stg & edAnnoStagione.Value.ToString, "")
                ' An empty path means no file was produced. Invalid lines are ignored for this
                ' generated file, while a user-chosen file (below) keeps them.
                If strFile <> "" Then CaricaArticoliDaFile(strFile, True)
            End If
        Catch ex As Exception
            frmDorvoRio.segnalaErrore("Impossibile caricare l'elenco dei Barcode con Anagrafica:" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub importaListaBarcode()
        Try
            Using dlgFile As New OpenFileDialog
                If dlgFile.ShowDialog() = DialogResult.OK AndAlso IO.File.Exists(dlgFile.FileName) Then
                    CaricaArticoliDaFile(dlgFile.FileName, False)
                End If
            End Using
        Catch ex As Exception
            frmDorvoRio.segnalaErrore("Impossibile caricare l'elenco dei Barcode:" & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>The labels of the rows, as many as their pieces, on the label printer's mask.</summary>
    Private Sub StampaBarcodeRighe()
        If Not frmMsgBox.MostraMessaggio("Vuoi Stampare le etichette per la Packing List " & vbCrLf & "n. DTT " & NumeroDocumentoEditBox.Text & "  ?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The percentage question is asked once and applies to every label.
            Dim aggiungiPercentuale As Boolean = Functions.ChiediPercentualeDaAggiungere()
            Dim DesVarM As New DesvarManager
            ' Looks up a description for a code under a table key ("MAR", "SES", "MOD", "COM"). An
            ' empty or DBNull code, or a code with no entries, yields "". With several entries,
            ' the first one wins.
            Dim descrizione As Func(Of String, Object, String) = Function(chiave, codice)
                                                                     If DBNull2STR(codice) = "" Then Return ""
                                                                     Dim list As List(Of DesvarManager.DesVar) = DesVarM.leggi(chiave, DBNull2STR(codice))
                                                                     Return If(list.Count > 0, list(0).Descrizione, "")
                                                                 End Function
            ' Label bytes for all rows are gathered first and sent to the printer in a single call
            ' at the end.
            Dim stampa As New List(Of Byte)
            For Each r As GridEXRow In gridRighe.GetDataRows
                ' Placeholder rows for unknown articles get no labels.
                If CStr(r.Cells("Articolo").Value) = ART_NON_ESISTENTE Then Continue For
                ' PrezzoOriginale is printed only in outlet mode. Val turns an empty or
                ' non-numeric cell into 0.
                stampa.AddRange(Functions.GetTestoStampaMatricole("", CStr(r.Cells("Articolo").Value), DBNull2STR(r.Cells("Barcode").Value), CStr(r.Cells("Taglia").Value), CStr(r.Cells("Colore").Value),
                        DBNull2STR(r.Cells("Descrizione").Value), CInt(r.Cells("Quantita").Value), CDec(r.Cells("Costo").Value), CDec(r.Cells("Prezzo").Value),
                        descrizione("MAR", r.Cells("Marchio").Value), descrizione("SES", r.Cells("Sesso").Value), descrizione("MOD", r.Cells("Modello").Value), descrizione("COM", r.Cells("Composizione").Value),
                        "", "", "", aggiungiPercentuale, If(CFGManager.ImportPLComeOutlet, CDec(Val(DBNull2STR(r.Cells("PrezzoOriginale").Value))), 0D), DBNull2STR(cmbIDNegozio.Value)))
            Next
            Functions.StampaTestoEtichette(stampa.ToArray)
        Catch ex As Exception
            MyLog.SystemError("viewCreaPL", "Errore nella stampa etichette da PackingList", ex)
            frmDorvoRio.segnalaErrore("Errore nella stampa etichette da PackingList")
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
