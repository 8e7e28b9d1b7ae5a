' Adds article rows to the order's detail grid and keeps the document and trip numbers in step on
' the order header. Rows come either one at a time, through the article-code and size/colour
' dialogs (aggiungiRigheTagliaColore writes each pick into the grid through
' VisualizzaArticoloScelto), or in bulk from a text file or a database export (importaListaBarcode
' and importaListaBarcodeConAnagrafica feed CaricaArticoliDaFile, which hands a list to
' AggiungiRigheArticoli). Both paths fill a row the same way: they look up the Articolo, take the
' price for the chosen shop and date, build a fallback barcode, and apply the outlet discount.
' While rows are being added, both paths hold the shared validaDati flag at False and set it back
' to True when they finish.
Imports DorvoRio.fendalia.common

Partial Public Class viewCreaOrdine
    Inherits DorvoRio.viewBase

#Region "Variabili"
#End Region

#Region "Eventi Controllo"


#Region "TeseDocumenti"

    ''' <summary>
    ''' Runs when the document number box loses focus. Nothing happens if the configuration disables
    ''' the trip number or the box is blank. Otherwise the number is saved on the current header
    ''' without '.' and '_' characters, and a blank trip number is filled from the number's
    ''' rightmost lenViaggio characters. For example, with lenDDT 8 and lenViaggio 3, "12.345"
    ''' becomes "12345", is padded to "00012345", and Substring(5,3) gives "345". Text longer than
    ''' lenDDT is not padded, so the substring then starts at the same position and does not take
    ''' the last digits. Any exception is swallowed.
    ''' </summary>
    Private Sub NumeroDocumentoEditBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumeroDocumentoEditBox.LostFocus
        If Not (Manager.CFGManager.DisabilitaNrViaggioPL OrElse NumeroDocumentoEditBox.Text.Trim = "") Then
            Try
                ' With no current header record, nothing is written and the user is told to create
                ' the document with F1 first.
                If Not DOCTBindingSource.Current Is Nothing Then
                    DirectCast(DOCTBindingSource.Current, DocumentiT).NumeroDocumento = NumeroDocumentoEditBox.Text.Replace(".", "").Replace("_", "")

                    If NumeroViaggioEditBox.Text.Trim = "" Then
                        DirectCast(DOCTBindingSource.Current, DocumentiT).NumeroViaggio = NumeroDocumentoEditBox.Text.Replace(".", "").Replace("_", "").PadLeft(lenDDT, "0"c).Substring(lenDDT - lenViaggio, lenViaggio)
                    End If
                Else
                    frmMsgBox.MostraMessaggio("Per inserire un nuovo documento premere il pulsante 'Nuovo - F1'", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub NumeroViaggioEditBox_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumeroViaggioEditBox.GotFocus
        ' Selecting the whole text on entry means the user's typing replaces the old trip number
        ' instead of adding to it.
        NumeroViaggioEditBox.SelectAll()
    End Sub

    Private Sub NumeroViaggioEditBox_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles NumeroViaggioEditBox.LostFocus
        Try
            If Not DOCTBindingSource.Current Is Nothing Then
                ' Left-pads with zeros to lenViaggio; with lenViaggio 3, "7" is stored as "007"
                ' and a blank box as "000". Longer text is stored unchanged.
                DirectCast(DOCTBindingSource.Current, DocumentiT).NumeroViaggio = NumeroViaggioEditBox.Text.PadLeft(lenViaggio, "0"c)
            Else
                frmMsgBox.MostraMessaggio("Per inserire un nuovo documento premere il pulsante 'Nuovo - F1'", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region

#End Region

#Region "Metodi"

    ''' <summary>
    ''' Adds articles picked interactively. The code dialog opens preset with the current row's
    ''' article and the season filters. If a valid code comes back, the size/colour dialog returns a
    ''' list of IDs and quantities, and each one is written into the grid starting at the current
    ''' row. IDNegozio is passed along to choose the shop price. The outer Finally sets validaDati
    ''' back to True even if an exception escapes the inner handler.
    ''' </summary>
    Private Sub aggiungiRigheTagliaColore(Optional ByVal IDNegozio As String = "")
        Try
            Dim dlgTC As frmCodiceArticolo = Nothing
            Dim ArticoloScelto As List(Of SelectTaglieColori.ArticoloSelezionato) = Nothing
            Dim articoloSelezionato As SelectTaglieColori.ArticoloSelezionato
            Try


                ' The values below are written into the grid's current row, so a new record is
                ' opened when no row is selected.
                If gridRighe.GetRow Is Nothing Then
                    gridRighe.MoveToNewRecord()
                End If
                'può essere abbozzo o ordine
                dlgTC = New frmCodiceArticolo(Not Manager.CFGManager.DisabilitaStagione, If(gridRighe.GetValue("Articolo"), ""), "%", "Disponibilita Taglia/Colore", edAnnoStagione.Value, cmbStagione.SelectedValue)
                dlgTC.ShowDialog(Me)

                If dlgTC.DialogResult = System.Windows.Forms.DialogResult.OK Then
                    Dim Articolo As String = dlgTC.CodiceArticolo

                    ' A code of Nothing means it was not found in the article register. "NESSUNA
                    ' SELEZIONE" or an empty string means the user chose nothing, and nothing is
                    ' added.
                    If Articolo Is Nothing Then
                        frmDorvoRio.segnalaErrore("Articolo NON PRESENTE in anagrafica!")
                    ElseIf Articolo <> "NESSUNA SELEZIONE" And Articolo <> "" Then
                        ' The last argument is the inverse of the "force existing articles" check
                        ' box. The selection is read before the Using block disposes the dialog.
                        Using dlgSTC As New SelectTaglieColori(Articolo, Nothing, dlgTC.Anno, dlgTC.Stagione, False, False, Not chkForzaArticoliEsistenti.Checked)
                            dlgSTC.ShowDialog(Me)

                            ArticoloScelto = dlgSTC.ArticoliSelezionati
                        End Using
                    End If
                End If
                dlgTC.Dispose()

                If ArticoloScelto IsNot Nothing AndAlso ArticoloScelto.Count > 0 Then
                    ' validaDati stays False while the whole selection is written and goes back to
                    ' True after the loop.
                    validaDati = False
                    For Each articoloSelezionato In ArticoloScelto

                        If VisualizzaArticoloScelto(articoloSelezionato.IdArticolo, articoloSelezionato.Quantita, IDNegozio) Then
                            ' The grid moves to the next row only when the article was found. An
                            ' ID that is not found leaves the row in place, so the next selection
                            ' overwrites it.
                            gridRighe.Row += 1
                        End If
                    Next
                    validaDati = True
                End If
            Catch ex As Exception
                ' Errors, including the ones VisualizzaArticoloScelto rethrows, are shown to the
                ' user and logged here, not passed to the caller.
                frmDorvoRio.segnalaErrore("Impossibile visualizzazione i dati di disponibilità Taglia/Colore.")
                MyLog.SystemError("viewMoMa", "Errore nella visualizzazione dei dati di disponibilità.", ex)
            Finally
                If dlgTC IsNot Nothing Then dlgTC.Dispose()
            End Try
        Finally
            validaDati = True
        End Try
    End Sub

    'Attiva l'ultima riga della griglia della riga di dettaglio
    Private Function AttivaRiga(Optional ByVal nuovaRiga As Boolean = False) As Integer
        Try
            ' With nuovaRiga, Row is set to the data-row count, one past the last index. With 3
            ' rows that is Row 3, the new-record position, opened in edit mode. Otherwise the last
            ' data row (index 2) is selected read-only. The method returns -1 when there are no
            ' rows and no new row was asked for, and also on any error.
            If nuovaRiga Then
                gridRighe.Row = gridRighe.GetDataRows().Length()
                gridRighe.EditMode = Janus.Windows.GridEX.EditMode.EditOn
                gridRighe.Select()
                Return gridRighe.Row
            ElseIf gridRighe.GetDataRows.Length > 0 Then
                gridRighe.Row = gridRighe.GetDataRows.Length() - 1
                gridRighe.EditMode = Janus.Windows.GridEX.EditMode.EditOff
                gridRighe.Select()
                Return gridRighe.Row
            End If

            Return -1
        Catch ex As Exception
            Return -1
        End Try
    End Function

    'visualizza l'anagrafica dell'articolo passato
    Private Function VisualizzaArticoloScelto(ByVal IDArticolo As String, Optional ByVal quantita As Decimal = 1, Optional ByVal IDNegozio As String = "", Optional ByVal DataOrd As Object = Nothing) As Boolean
        Try
            ' Loads the article by ID. An IdArticolo of Nothing or "" means no match: the grid is
            ' left untouched and False is returned so the caller does not move to the next row.
            Dim articolo As New Manager.ArticoliManager.Articolo(IDArticolo)

            If Not articolo.IdArticolo Is Nothing _
                AndAlso articolo.IdArticolo <> "" Then


                gridRighe.SetValue("Articolo", articolo.Articolo)
                gridRighe.SetValue("Taglia", articolo.Taglia)
                gridRighe.SetValue("Colore", articolo.Colore)
                gridRighe.SetValue("Descrizione", articolo.Descrizione)
                gridRighe.SetValue("Quantita", quantita)

                gridRighe.SetValue("Marchio", articolo.Marchio)
                gridRighe.SetValue("Reparto", articolo.Reparto)
                gridRighe.SetValue("Gruppo", articolo.Gruppo)
                gridRighe.SetValue("Famiglia", articolo.Famiglia)
                gridRighe.SetValue("Sesso", articolo.Sesso)

                gridRighe.SetValue("Costo", articolo.Costo)
                'Attenzione si presume che le tabelle dei prezzi siano uguali per tutti i negozi
                gridRighe.SetValue("Prezzo", articolo.Prezzo(IDNegozio, DataOrd))
                gridRighe.SetValue("Fascia", articolo.Fascia)

                ' The row is marked continuous ("Y") when the article has that flag or its season
                ' is "C"; otherwise the value is empty.
                Dim Continuativo As String = If(articolo.Continuativo = "Y" OrElse articolo.Stagione = "C", "Y", "")

                Dim Barcode As String = articolo.Barcode
                ' A missing barcode is generated only when the configuration does not require one.
                ' The suffix is the last two digits of the year plus the season: Anno "2024" gives
                ' "002024", Substring(4,2) gives "24", and season "E" makes "24E". Anno "5" gives
                ' "05".
                If Barcode Is Nothing AndAlso Not Manager.CFGManager.RichiediBarcode Then
                    Barcode = DocumentiManager.getBarcode(articolo.Articolo, articolo.Taglia, articolo.Colore, ("00" & articolo.Anno).Substring(Len("00" & articolo.Anno) - 2, 2) & articolo.Stagione)
                End If
                gridRighe.SetValue("Barcode", Barcode)
                gridRighe.SetValue("Continuativo", Continuativo)

                gridRighe.SetValue("Stagione", articolo.Stagione)
                gridRighe.SetValue("Anno", articolo.Anno)

                ' In outlet import mode, the row gets the outlet original price and discount. A
                ' stored discount of 0 is replaced by one calculated from the original outlet
                ' price and the current shop price.
                If Manager.CFGManager.ImportPLComeOutlet Then
                    gridRighe.SetValue("PrezzoOriginale", articolo.PrezzoOriginaleOutlet)
                    gridRighe.SetValue("Sconto", articolo.ScontoOutlet)

                    If articolo.ScontoOutlet = 0 Then
                        gridRighe.SetValue("Sconto", Manager.ModificaPrezziManager.GetSconto(articolo.PrezzoOriginaleOutlet(True), articolo.Prezzo(IDNegozio, DataOrd)))
                    End If
                End If

                articolo = Nothing
                Return True
            End If

            articolo = Nothing
            Return False
        Catch ex As Exception
            ' The error is logged and then rethrown wrapped, so the caller's handler decides what
            ' the user sees.
            MyLog.SystemError("viewCreaOrdine", "Errore in VisualizzaDatiArticoloScelto", ex)
            Throw New Exception("Errore in Visualizza Dati Articolo Scelto", ex)
        End Try
    End Function

    Private Sub StampaBarcodeOrdine()
        If False Then
            Dim articolo As Manager.ArticoliManager.Articolo

            'da usare per capire se cambia il modello
            Dim Modello As String
            Dim Marchio As String
            Dim Sesso As String

            Dim descModello As String = ""
            Dim descComposizione As String

            Dim aggiungiPercentuale As Boolean

            Dim prezzoOutletCorrente As Decimal
            Dim modPrezzoOutlet As Manager.ModificaPrezziManager

            Dim Index As Integer

            modPrezzoOutlet = New Manager.ModificaPrezziManager
            If Not gridDocumenti.GetRow Is Nothing Then

                aggiungiPercentuale = Functions.ChiediPercentualeDaAggiungere()

                Dim riga As Janus.Windows.GridEX.GridEXRow = Nothing
                If gridDocumenti.GetRow().Table Is gridDocumenti.RootTable Then
                    If gridDocumenti.GetRow().RowType = Janus.Windows.GridEX.RowType.Record Then
                        riga = gridDocumenti.GetRow()
                    Else
                        frmDorvoRio.segnalaErrore("Nessun Ordine selezionato.")
                        Exit Sub
                    End If
                Else
                    frmDorvoRio.segnalaErrore("Nessun Ordine selezionato.")
                    Exit Sub
                End If

                Dim rispostaStampa As Boolean

                Try
                    rispostaStampa = frmMsgBox.MostraMessaggio( _
                        "Vuoi Stampare le etichette per l'ordine " & vbCrLf & _
                        " numero " & riga.Cells("NumeroDocumento").Value.ToString() & " del " & CDate(riga.Cells("DataDocumento").Value) & vbCrLf & _
                        " per il negozio " & riga.Cells("IDNegozio").Value.ToString() & " ?", _
                        frmMsgBox.tipoFinestra.SiNo, _
                        frmMsgBox.defaultposition.No, Nothing, Nothing)

                    If rispostaStampa Then
                        Me.Cursor = Cursors.WaitCursor
                        Application.DoEvents()

                        Dim inseritoDivisore As String = ""
                        Dim stampa As Byte() = System.Text.Encoding.UTF8.GetBytes("")
                        For Each articoloRiga As Janus.Windows.GridEX.GridEXRow In gridRighe.GetDataRows

                            Dim DesVarM As New DesvarManager
                            Dim list As List(Of DesvarManager.DesVar) = DesVarM.leggi("SES", articoloRiga.Cells("Sesso").Value)
                            If list.Count > 0 Then
                                Sesso = list(0).Descrizione
                            Else
                                Sesso = ""
                            End If
                            list = DesVarM.leggi("MAR", articoloRiga.Cells("Marchio").Value)
                            If list.Count > 0 Then
                                Marchio = list(0).Descrizione
                            Else
                                Marchio = ""
                            End If

                            If CStr(articoloRiga.Cells("Modello").Value) <> "" Then
                                list = DesVarM.leggi("MOD", articoloRiga.Cells("Modello").Value)
                                If list.Count > 0 Then
                                    Modello = list(0).Descrizione
                                Else
                                    Modello = ""
                                End If

                            Else
                                Modello = ""
                            End If

                            articolo = New Manager.ArticoliManager.Articolo(CStr(articoloRiga.Cells("Articolo").Value), CStr(articoloRiga.Cells("Taglia").Value), CStr(articoloRiga.Cells("Colore").Value), CStr(articoloRiga.Cells("Anno").Value), CStr(articoloRiga.Cells("Stagione").Value))
                            If Not articolo Is Nothing Then
                                prezzoOutletCorrente = 0
                                If Manager.CFGManager.StampaEtichettaSeparatore Then
                                    If inseritoDivisore <> articolo.Articolo Then


                                        Dim TestoStampaOrdine As Byte() = Functions.GetTestoDivisoreStampaMatricole(CStr(articoloRiga.Cells("IDArticolo").Value))
                                        Index = stampa.Length
                                        System.Array.Resize(stampa, stampa.Length + TestoStampaOrdine.Length)
                                        System.Array.Copy(TestoStampaOrdine, 0, stampa, Index, TestoStampaOrdine.Length)

                                        inseritoDivisore = articolo.Articolo
                                    End If
                                End If


                                If Modello = "" Then
                                    If String.IsNullOrEmpty(articolo.Modello) Then
                                        Modello = ""
                                    Else
                                        list = DesVarM.leggi("MOD", articolo.Modello)
                                        If list.Count > 0 Then
                                            Modello = list(0).Descrizione
                                        Else
                                            Modello = ""
                                        End If
                                    End If
                                End If

                                If String.IsNullOrEmpty(articolo.Composizione) Then
                                    descComposizione = ""
                                Else
                                    list = DesVarM.leggi("COM", articolo.Composizione)
                                    If list.Count > 0 Then
                                        descComposizione = list(0).Descrizione
                                    Else
                                        descComposizione = ""
                                    End If
                                End If

                                If Manager.CFGManager.ImportPLComeOutlet Then
                                    prezzoOutletCorrente = modPrezzoOutlet.GetUltimoPrezzo(articolo.IdArticolo, Nothing)
                                End If

                                Dim r As Byte() = Functions.GetTestoStampaMatricole("", articoloRiga.Cells("Articolo").Value, articoloRiga.Cells("Barcode").Value _
                                                                          , articoloRiga.Cells("Taglia").Value, articoloRiga.Cells("Colore").Value _
                                                                          , articoloRiga.Cells("Descrizione").Value, CInt(articoloRiga.Cells("Quantita").Value), articoloRiga.Cells("Costo").Value _
                                                                          , articoloRiga.Cells("Prezzo").Value, Marchio, Sesso, Modello, descComposizione, "", "" _
                                                                          , IIf(articolo.Esiste(Manager.ArticoliManager.Articolo.StatoArticolo.Visibile), articolo.Prezzo5, ""), aggiungiPercentuale, prezzoOutletCorrente, riga.Cells("IDNegozio").Value.ToString())


                                Index = stampa.Length
                                System.Array.Resize(stampa, stampa.Length + r.Length)
                                System.Array.Copy(r, 0, stampa, Index, r.Length)
                            End If

                        Next
                        Functions.StampaTestoEtichette(stampa)

                        Me.Cursor = Cursors.Default
                    End If
                Catch ex As Exception
                    MyLog.SystemError("viewArchordine", "Errore nella stampa etichette da Ordine", ex)
                    frmDorvoRio.segnalaErrore("Errore nella stampa etichette da Ordine")
                Finally
                    Me.Cursor = Cursors.Default
                End Try

            Else
                frmDorvoRio.segnalaErrore("Nessun Ordine selezionato.")
            End If
        Else
            ' Writes a warning to the log that order barcode printing is not implemented.
            MyLog.SystemWarnig("viewCreaOrdine", "Stampa barcode ordine non implementata", Nothing)
        End If
    End Sub

    Private Sub CaricaArticoliDaFile(ByVal strFileTXT As String, ByVal blnIgnoraRigheNonValide As Boolean)
        Try
            ' Parses the file into a list of IDs and quantities. The import gets the "ignore
            ' invalid rows" flag and a new empty list of strings.
            Dim strFile As New Griglia2File(strFileTXT)

            Dim listaArticoli As List(Of SelectTaglieColori.ArticoloSelezionato) = strFile.AvviaProceduraImport(blnIgnoraRigheNonValide, New List(Of String))
            ' nonEsistente is True here, so IDs that are not in the register still become visible
            ' placeholder rows instead of being lost.
            AggiungiRigheArticoli(listaArticoli, True)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Adds a detail row to DOCDBindingSource for each list entry. If rows already exist, the user
    ''' chooses: Yes clears them, No appends. Prices use the shop combo and the document date, or
    ''' Nothing when the calendar holds a null date. A splash form and the main progress bar show
    ''' progress. Grid binding is suspended during the adds, and any error is rethrown wrapped for
    ''' the caller.
    ''' </summary>
    Private Sub AggiungiRigheArticoli(ByRef lstArticolo As List(Of SelectTaglieColori.ArticoloSelezionato), Optional ByVal nonEsistente As Boolean = False)
        Dim frmSW As New frmSplashWait()
        Dim bindingSospeso As Boolean = False
        If DOCDBindingSource.Count > 0 Then
            If frmMsgBox.MostraMessaggio("Sovrascrivo i dati inseriti?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, Nothing, Nothing) Then
                DOCDBindingSource.Clear()
            End If
        End If

        Try
            Dim IDNegozio As String = cmbIDNegozio.Value
            Dim defaultData As Object = Nothing
            If Not DataDocumentoCalendarCombo.IsNullDate Then
                defaultData = DataDocumentoCalendarCombo.Value
            End If

            Me.Cursor = Cursors.WaitCursor
            frmSW.Show(frmDorvoRio)
            frmSW.Update()
            If lstArticolo.Count > 0 Then
                frmDorvoRio.PBAvanzamento.Maximum = lstArticolo.Count
                frmDorvoRio.PBAvanzamento.Value = 0
                validaDati = False
                gridRighe.SuspendBinding()
                ' bindingSospeso records that binding is suspended, so the Finally block resumes
                ' it only if the normal path did not already do so.
                bindingSospeso = True
                For Each itemart As SelectTaglieColori.ArticoloSelezionato In lstArticolo
                    Dim num As New DocumentiD
                    Dim articolo As New Manager.ArticoliManager.Articolo(itemart.IdArticolo)
                    If Not articolo.IdArticolo Is Nothing AndAlso articolo.IdArticolo <> "" Then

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
                        'Attenzione si presume che le tabelle dei prezzi siano uguali per tutti i negozi
                        num.Prezzo = articolo.Prezzo(IDNegozio, defaultData)
                        num.FasciaEta = articolo.Fascia

                        Dim contin As String = If(articolo.Continuativo = "Y" OrElse articolo.Stagione = "C", "Y", "")
                        ' A non-empty defaultStagione or defaultAnno replaces the article's own
                        ' season or year. The barcode below is built from these row values, so the
                        ' override also changes a generated barcode.
                        num.Stagione = IIf(defaultStagione Is Nothing OrElse defaultStagione = "", articolo.Stagione, defaultStagione)
                        num.Anno = IIf(defaultAnno Is Nothing OrElse defaultAnno = "", articolo.Anno, defaultAnno)
                        Dim Barcode As String = articolo.Barcode
                        If Barcode Is Nothing AndAlso Not Manager.CFGManager.RichiediBarcode Then
                            ' Same fallback as in VisualizzaArticoloScelto, but it uses the row's
                            ' year and season: year "2023" with season "PE" gives the suffix
                            ' "23PE".
                            Barcode = DocumentiManager.getBarcode(articolo.Articolo, articolo.Taglia, articolo.Colore, ("00" & num.Anno).Substring(Len("00" & num.Anno) - 2, 2) & num.Stagione)
                        End If

                        num.BarCode = Barcode
                        num.Continuativo = contin
                        If Manager.CFGManager.ImportPLComeOutlet Then
                            num.PrezzoOriginale = articolo.PrezzoOriginaleOutlet
                            num.Sconto = articolo.ScontoOutlet
                            ' A stored outlet discount of 0 is calculated instead from the
                            ' original outlet price and the shop price for the default date.
                            If articolo.ScontoOutlet = 0 Then
                                num.Sconto = Manager.ModificaPrezziManager.GetSconto(articolo.PrezzoOriginaleOutlet(True), articolo.Prezzo(IDNegozio, defaultData))
                            End If
                        End If

                        articolo = Nothing
                    Else
                        ' A placeholder row has zero cost and price and dashes or spaces in its
                        ' descriptive fields. The ID as read is kept in BarCode so the user can
                        ' see which entry did not match.
                        If (nonEsistente) Then
                            num.Articolo = ART_NON_ESISTENTE
                            num.Taglia = "-"
                            num.Colore = "-"
                            num.Descrizione = "ART. NON ESISTENTE"
                            num.Quantita = itemart.Quantita
                            num.Marchio = " "
                            num.Reparto = " "
                            num.Gruppo = " "
                            num.Famiglia = " "
                            num.Sesso = " "
                            num.Costo = 0D
                            num.Prezzo = 0D
                            num.FasciaEta = " "
                            num.BarCode = itemart.IdArticolo
                            num.Continuativo = " "
                            num.Stagione = " "
                            num.Anno = " "
                            articolo = Nothing
                        Else
                            articolo = Nothing
                        End If
                    End If
                    DOCDBindingSource.Add(num)

                    ' DoEvents lets the splash form and the progress bar repaint during a long
                    ' import.
                    My.Application.DoEvents()
                    ' Math.Min keeps the value at or below Maximum, which was set to the list
                    ' count.
                    frmDorvoRio.PBAvanzamento.Value = _
                        Math.Min(frmDorvoRio.PBAvanzamento.Value + 1, frmDorvoRio.PBAvanzamento.Maximum)
                Next
                validaDati = True
                gridRighe.ResumeBinding()
                bindingSospeso = False
                ' After binding resumes, the grid searches the Articolo column for the first
                ' placeholder row, so unmatched entries are brought into view.
                gridRighe.Find(gridRighe.RootTable.Columns("Articolo"), Janus.Windows.GridEX.ConditionOperator.Equal, ART_NON_ESISTENTE, -1, 1)
            End If
        Catch exImp As Exception
            Throw New Exception("Errore nel carico del file di testo nei trasferimenti", exImp)
        Finally
            ' This runs only when an exception left binding suspended. It resets validaDati and
            ' resumes the grid so the view is not left frozen.
            If bindingSospeso Then
                validaDati = True
                gridRighe.ResumeBinding()
            End If
            ' The splash form is closed and the cursor restored on every path, whether the import
            ' succeeded or failed.
            frmSW.Close()
            frmSW.Dispose()
            frmSW = Nothing
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub importaListaBarcodeConAnagrafica()
        Dim dlgFile As New System.Windows.Forms.OpenFileDialog
        Try
            ' This runs only when the configuration asks for the article register to be imported
            ' before the barcode file; otherwise the method does nothing.
            If Manager.CFGManager.ImportaAnagraficaPrimaDiFileBarcode Then

                Dim anno As String = edAnnoStagione.Value.ToString
                Dim stg As String = cmbStagioneArticolo.SelectedValue.ToString
                Dim vai As String = stg.ToUpper()
                Select Case vai
                    Case "A", "I"
                        stg = "AI"
                    Case "P", "E"
                        stg = "PE"
                    Case "C"
                        stg = "CC"
                End Select

                Dim strFile As String = viewArticoli.CaricaArticoliDaDB(stg & anno, "")
                ' An empty path means no file was produced, and nothing is loaded. Invalid lines
                ' are skipped (True), because the file comes from the register and not from the
                ' user.
                If strFile <> "" Then
                    CaricaArticoliDaFile(strFile, True)
                End If
            End If

        Catch ex As Exception
            ' Errors from the export or the load are shown with their message and not rethrown.
            frmDorvoRio.segnalaErrore("Impossibile caricare l'elenco dei Barcode con Anagrafica:" & vbCrLf & ex.Message)
        Finally
            dlgFile = Nothing
        End Try
    End Sub

    Private Sub importaListaBarcode()
        Dim dlgFile As New System.Windows.Forms.OpenFileDialog
        Try
            ' A file is loaded only when the user confirms the dialog and the chosen path exists.
            ' Invalid lines are not skipped (False), so the import routine handles them.
            If dlgFile.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                If IO.File.Exists(dlgFile.FileName) Then

                    CaricaArticoliDaFile(dlgFile.FileName, False)

                End If
            End If

        Catch ex As Exception
            ' Any import error, including the wrapped ones from AggiungiRigheArticoli, ends up
            ' here and is shown with its message.
            frmDorvoRio.segnalaErrore("Impossibile caricare l'elenco dei Barcode:" & vbCrLf & ex.Message)
        Finally
            dlgFile = Nothing
        End Try
    End Sub

#End Region

End Class
