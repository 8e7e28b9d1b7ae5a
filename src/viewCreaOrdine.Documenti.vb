Imports DorvoRio.Manager

Partial Public Class viewCreaOrdine
    Inherits viewBase

    'Memorizza il contesto

    'Memorizza l'ID dell'ordine selezionato

    'ARTICOLO NON ESISTENTE

    'dimensione creata dal file di configurazione

    'Ritorna lo stato di errore
    Private Function salva() As Boolean

        'Se i dati inseriti sono validi
        If validaTestata() Then
            Try

                'Toglie la riga vuota
                If togliNuovaRiga() = False Then
                    salva = False
                    Exit Function
                End If

                'Controlla dati nelle righe inserite
                Dim filtroTaglia1 As New Janus.Windows.GridEX.GridEXFilterCondition(gridRighe.RootTable.Columns("Taglia"), Janus.Windows.GridEX.ConditionOperator.IsNull, Nothing)
                ' The first four checks (size, colour, quantity, description) block the save
                ' outright; the later ones (article, barcode, cost/price) only ask for
                ' confirmation, with No as the default answer.
                If (CInt(gridRighe.GetTotal(gridRighe.RootTable.Columns("Taglia"), Janus.Windows.GridEX.AggregateFunction.Count, filtroTaglia1)) > 0) Then
                    frmMsgBox.MostraMessaggio("Alcune righe presentano TAGLIA non inserita!" & vbCrLf & "Impossibile salvare i dati inseriti.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)

                    'Posiziona sulla griglia
                    gridRighe.Find(gridRighe.RootTable.Columns("Taglia"), Janus.Windows.GridEX.ConditionOperator.IsNull, Nothing)
                    ' Moves the cursor to the offending column of the row found, so the user lands
                    ' on the empty cell.
                    gridRighe.Col = gridRighe.RootTable.Columns("Taglia").Position
                    salva = False
                    Exit Function
                End If
                Dim filtroColore As New Janus.Windows.GridEX.GridEXFilterCondition(gridRighe.RootTable.Columns("Colore"), Janus.Windows.GridEX.ConditionOperator.IsNull, Nothing)
                If (CInt(gridRighe.GetTotal(gridRighe.RootTable.Columns("Colore"), Janus.Windows.GridEX.AggregateFunction.Count, filtroColore)) > 0) Then
                    frmMsgBox.MostraMessaggio("Alcune righe presentano COLORE non inserito!" & vbCrLf & "Impossibile salvare i dati inseriti.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)

                    'Posiziona sulla griglia
                    gridRighe.Find(gridRighe.RootTable.Columns("Colore"), Janus.Windows.GridEX.ConditionOperator.IsNull, Nothing)
                    gridRighe.Col = gridRighe.RootTable.Columns("Colore").Position
                    salva = False
                    Exit Function
                End If
                ' Zero and negative quantities are both rejected, not only empty ones.
                Dim filtroQnt As New Janus.Windows.GridEX.GridEXFilterCondition(gridRighe.RootTable.Columns("Quantita"), Janus.Windows.GridEX.ConditionOperator.LessThanOrEqualTo, 0)
                If (CInt(gridRighe.GetTotal(gridRighe.RootTable.Columns("Quantita"), Janus.Windows.GridEX.AggregateFunction.Count, filtroQnt)) > 0) Then
                    frmMsgBox.MostraMessaggio("Alcune righe presentano QUANTITA' non inserita!" & vbCrLf & "Impossibile salvare i dati inseriti.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)

                    'Posiziona sulle griglia
                    gridRighe.Find(gridRighe.RootTable.Columns("Quantita"), Janus.Windows.GridEX.ConditionOperator.LessThanOrEqualTo, 0)
                    gridRighe.Col = gridRighe.RootTable.Columns("Quantita").Position
                    salva = False
                    Exit Function
                End If
                Dim filtroDesc As New Janus.Windows.GridEX.GridEXFilterCondition(gridRighe.RootTable.Columns("Descrizione"), Janus.Windows.GridEX.ConditionOperator.IsNull, Nothing)
                If (CInt(gridRighe.GetTotal(gridRighe.RootTable.Columns("Descrizione"), Janus.Windows.GridEX.AggregateFunction.Count, filtroDesc)) > 0) Then
                    frmMsgBox.MostraMessaggio("Alcune righe presentano DESCRIZIONE non inserita!" & vbCrLf & "Impossibile salvare i dati inseriti.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)

                    'Posiziona sulla griglia
                    gridRighe.Find(gridRighe.RootTable.Columns("Descrizione"), Janus.Windows.GridEX.ConditionOperator.IsNull, Nothing)
                    gridRighe.Col = gridRighe.RootTable.Columns("Descrizione").Position
                    salva = False
                    Exit Function
                End If

                Dim filtroArt As New Janus.Windows.GridEX.GridEXFilterCondition(gridRighe.RootTable.Columns("Articolo"), Janus.Windows.GridEX.ConditionOperator.Equal, ART_NON_ESISTENTE)
                If (CInt(gridRighe.GetTotal(gridRighe.RootTable.Columns("Articolo"), Janus.Windows.GridEX.AggregateFunction.Count, filtroArt)) > 0) Then
                    If Not frmMsgBox.MostraMessaggio("Alcune righe sono associate ad ARTICOLI NON ESISTENTI in anagrafica!" & vbCrLf & "Sei sicuro di voler salvare i dati inseriti?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then

                        'Posiziona sulla griglia
                        gridRighe.Find(gridRighe.RootTable.Columns("Articolo"), Janus.Windows.GridEX.ConditionOperator.Equal, ART_NON_ESISTENTE)
                        salva = False
                        Exit Function
                    End If
                End If

                Dim filtroBARCODE As New Janus.Windows.GridEX.GridEXFilterCondition(gridRighe.RootTable.Columns("Barcode"), Janus.Windows.GridEX.ConditionOperator.IsNull, Nothing)
                If (CInt(gridRighe.GetTotal(gridRighe.RootTable.Columns("Barcode"), Janus.Windows.GridEX.AggregateFunction.Count, filtroBARCODE)) > 0) Then
                    If Not frmMsgBox.MostraMessaggio("Alcune righe presentano BARCODE non inseriti!" & vbCrLf & "Sei sicuro di voler salvare i dati inseriti?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                        'Posiziona sulle griglia
                        gridRighe.Find(gridRighe.RootTable.Columns("Barcode"), Janus.Windows.GridEX.ConditionOperator.IsNull, Nothing)
                        gridRighe.Col = gridRighe.RootTable.Columns("Barcode").Position
                        salva = False
                        Exit Function
                    End If
                End If

                'Carica i filtri per il controllo dei prezzi con articolo valido
                Dim filtroPrezzo As New Janus.Windows.GridEX.GridEXFilterCondition(gridRighe.RootTable.Columns("Prezzo"), Janus.Windows.GridEX.ConditionOperator.Equal, 0)
                ' Rows with an unknown article are left out of the zero price and cost count,
                ' since the article confirmation above already covers them.
                filtroPrezzo.AddCondition(New Janus.Windows.GridEX.GridEXFilterCondition(gridRighe.RootTable.Columns("Articolo"), Janus.Windows.GridEX.ConditionOperator.NotEqual, ART_NON_ESISTENTE))
                Dim filtroCosto As New Janus.Windows.GridEX.GridEXFilterCondition(gridRighe.RootTable.Columns("Costo"), Janus.Windows.GridEX.ConditionOperator.Equal, 0)
                filtroCosto.AddCondition(New Janus.Windows.GridEX.GridEXFilterCondition(gridRighe.RootTable.Columns("Articolo"), Janus.Windows.GridEX.ConditionOperator.NotEqual, ART_NON_ESISTENTE))

                'Se sono presenti dei prezzi o costi pari a 0
                If (CInt(gridRighe.GetTotal(gridRighe.RootTable.Columns("Costo"), Janus.Windows.GridEX.AggregateFunction.Count, filtroCosto)) > 0 Or CInt(gridRighe.GetTotal(gridRighe.RootTable.Columns("Prezzo"), Janus.Windows.GridEX.AggregateFunction.Count, filtroPrezzo)) > 0) Then
                    If Not frmMsgBox.MostraMessaggio("Alcune righe presentano COSTO o PREZZO a 0!" & vbCrLf & "Sei sicuro di voler salvare i dati inseriti?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then

                        'Posiziona sulla griglia
                        If gridRighe.Find(gridRighe.RootTable.Columns("Costo"), Janus.Windows.GridEX.ConditionOperator.LessThanOrEqualTo, 0) Then
                            gridRighe.Col = gridRighe.RootTable.Columns("Costo").Position
                        ElseIf gridRighe.Find(gridRighe.RootTable.Columns("Prezzo"), Janus.Windows.GridEX.ConditionOperator.LessThanOrEqualTo, 0) Then
                            gridRighe.Col = gridRighe.RootTable.Columns("Prezzo").Position
                        End If

                        salva = False
                        Exit Function
                    End If
                End If

                'Se è un nuovo ordine
                If DOCTBindingSource.Current Is Nothing Then

                    'Genera i numeri ordine e viaggio
                    Dim strNumOrdine As String = NumeroDocumentoEditBox.Text.Replace(".", "").PadLeft(lenDDT, "0"c)
                    Dim strNumViaggio As String = ""

                    'Controlla se deve applicare il progressivo
                    If NumeroViaggioEditBox.Text.Trim() <> "" Then
                        strNumViaggio = NumeroViaggioEditBox.Text.Replace(".", "").PadLeft(lenViaggio, "0"c)
                    Else
                        ' With no trip number, it is taken from the padded order number,
                        ' lenViaggio characters starting at lenDDT - lenViaggio. Example: lenDDT
                        ' 8, lenViaggio 4, order "123" gives "00000123" and trip "0123". If
                        ' lenViaggio is greater than lenDDT, Substring throws and the save fails
                        ' through the Catch below.
                        strNumViaggio = strNumOrdine.Substring(lenDDT - lenViaggio, lenViaggio)
                    End If

                    'Carica il nuovo ordine su db
                    Dim newOrdineT As New DocumentiT
                    newOrdineT.ID = 0
                    newOrdineT.TipoDocumento = OrdiniManager.tipoOrigineOrdine.ORD.ToString()
                    newOrdineT.IDNegozio = cmbIDNegozio.Value.ToString()
                    newOrdineT.Fornitore = cmbFornitore.Value.ToString()
                    newOrdineT.NumeroDocumento = strNumOrdine
                    newOrdineT.DataDocumento = DataDocumentoCalendarCombo.Value
                    newOrdineT.NumeroViaggio = strNumViaggio
                    newOrdineT.UserIns = My.User.Name
                    newOrdineT.DataIns = Now

                    'Aggiunge il nuovo ordine
                    ctx.DocumentiT.InsertOnSubmit(newOrdineT)
                    ' The header is submitted together with its rows; if that submit fails, the
                    ' pending header is withdrawn so that a later save does not send it again.

                    'Salva le righe inserite per IDT aggiornato
                    For Each dato As DocumentiD In DOCDBindingSource.List
                        ' Rows are linked through the DocumentiT association rather than by
                        ' setting IDT directly.
                        dato.DocumentiT = newOrdineT
                        dato.UserIns = My.Computer.Name
                        dato.DataIns = Now()
                        ctx.DocumentiD.InsertOnSubmit(dato)
                    Next
                    Try
                        ctx.SubmitChanges()
                    Catch
                        ctx.DocumentiT.DeleteOnSubmit(newOrdineT)
                        Throw
                    End Try
                Else    'Se è un'ordine gia esistente

                    'Recupera oggetto
                    Dim docT As DocumentiT = CType(DOCTBindingSource.Current, DocumentiT)

                    'Se è un nuovo record (ID=0)
                    If docT.ID = 0 Then
                        'Imposta i dati mancanti della testata
                        docT.TipoDocumento = OrdiniManager.tipoOrigineOrdine.ORD.ToString()
                        ' ID 0 marks the record added by nuovo that is not yet in the database.
                        ' Its numbers come from the bound record as it stands, with no padding or
                        ' derived trip number as in the branch above.
                        docT.UserIns = My.User.Name
                        docT.DataIns = Now
                        ctx.DocumentiT.InsertOnSubmit(docT)

                        'Inserisce tutte le righe
                        For Each docD As DocumentiD In DOCDBindingSource.List
                            docD.DocumentiT = docT
                            docD.UserIns = My.Computer.Name
                            docD.DataIns = Now()
                            ctx.DocumentiD.InsertOnSubmit(docD)
                        Next
                    Else

                        'Modifica i dati testata
                        docT.UserMod = My.User.Name
                        ' Existing rows are only stamped here; their edited values are sent by the
                        ' final SubmitChanges through the context's change tracking.
                        docT.DataMod = Now

                        'Aggiorna tutte le righe
                        For Each docD As DocumentiD In DOCDBindingSource.List

                            'Se la riga presenta ID=0 è nuova e deve essere aggiunta
                            If docD.ID = 0 Then

                                'Inserisce la riga
                                docD.DocumentiT = docT
                                docD.UserIns = My.Computer.Name
                                docD.DataIns = Now()
                                ctx.DocumentiD.InsertOnSubmit(docD)
                            Else

                                'Modifica informazioni
                                docD.UserMod = My.Computer.Name
                                docD.DataMod = Now()

                            End If
                        Next

                    End If
                End If

                'Applica le modifiche
                ctx.SubmitChanges()

                'Ha salvato
                salva = True
            Catch ex As Exception
                ' Any failure, including one from the row checks, is logged and shown, and the
                ' method returns False.
                fendalia.common.MyLog.SystemError("viewCreaOrdine", "Errore in salvataggio dati", ex)
                frmDorvoRio.segnalaErrore("Errore nel salvataggio dei dati: " & ex.Message)
                salva = False
            End Try
        End If
    End Function

    'Carica i documenti
    Private Sub caricaDocumenti(ByVal completati As Boolean, ByVal blnDaFormPrincipale As Boolean)
        Try

            'Rimuove i filtri
            Me.gridDocumenti.RemoveFilters()

            'Svuota le liste e le griglie per evitare reload
            gridRighe.DataSource = Nothing
            ' The row grid is detached before the header list is replaced, so moving through the
            ' new header list does not act on rows from the previous list.
            DOCDBindingSource.DataSource = Nothing

            gridRighe.Refetch()
            gridRighe.Refresh()

            'Legge tutti i documenti se non vengono chiesti solo i completati
            If Not completati Then
                ' Open orders are those with no Stato; completed ones have a Stato. When the open
                ' list is empty, a new order is started automatically; otherwise the last row is
                ' selected.
                DOCTBindingSource.DataSource = (From obj In ctx.DocumentiT Where obj.TipoDocumento = OrdiniManager.tipoOrigineOrdine.ORD.ToString() AndAlso obj.Stato Is Nothing Select obj).ToList
                If Not gridDocumenti.GetDataRows Is Nothing Then
                    If gridDocumenti.GetDataRows.Count = 0 Then
                        nuovo(True)
                    Else
                        gridDocumenti.MoveLast()
                    End If
                End If
            Else
                DOCTBindingSource.DataSource = (From obj In ctx.DocumentiT Where obj.TipoDocumento = OrdiniManager.tipoOrigineOrdine.ORD.ToString() AndAlso obj.Stato IsNot Nothing Select obj).ToList
                ' An empty completed list is left empty: no new order is created in that case.
                If Not gridDocumenti.GetDataRows Is Nothing AndAlso gridDocumenti.GetDataRows.Count > 0 Then
                    gridDocumenti.MoveLast()
                End If
            End If

            'Carica le righe
            gridRighe.DataSource = DOCDBindingSource
            ' New rows take the season and year in the boxes, which were set while the rows were unbound.
            cmbStagione_SelectedValueChanged(Me, New System.EventArgs)
            edAnnoStagione_ValueChanged(Me, New System.EventArgs)

            ' Totals are recalculated after the rows are bound again, so they reflect the selected
            ' document.
            RicalcolaTotaliDocumento()
        Catch ex As Exception
            frmDorvoRio.segnalaErrore(ex.Message)
            fendalia.common.MyLog.SystemError("viewCreaOrdine", "Errore nel carico di tutti i documenti", ex)
        End Try
    End Sub

    'Crea un nuovo ordine
    Private Sub nuovo(ByVal blnDaFormPrincipale As Boolean)
        Try

            'Controlla se è possibile aggiungere un nuovo documento (ultimo già inserito)
            If controllaDatiDaSalvare(blnDaFormPrincipale) Then

                'Se esiste un binding source
                If Not DOCTBindingSource.DataSource Is Nothing Then

                    'Controlla che il documento non sia già stato salvato
                    Dim duplica As Integer = 1
                    ' When the current record already has ID 0, it is an unsaved new order, so no
                    ' second one is added. With no header data source, nothing is created at all.
                    If Not DOCTBindingSource.Current Is Nothing Then
                        If CType(DOCTBindingSource.Current, DocumentiT).ID = 0 Then
                            duplica = 0
                        End If
                    End If

                    'Crea nuovo record
                    If duplica Then
                        ' The new order starts with the row list of IDT 0 bound to the row grid.
                        DOCTBindingSource.AddNew()
                        ' The new order is the one shown (Mono's BindingSource leaves the position where it was).
                        DOCTBindingSource.Position = DOCTBindingSource.Count - 1

                        'Imposta l'ID selezionato
                        IDTSel = 0

                        'Legge tutte le righe da salvare
                        DOCDBindingSource.DataSource = (From obj In ctx.DocumentiD Where obj.IDT = IDTSel Select obj).ToList

                        'Reimposta la data documento
                        DataDocumentoCalendarCombo.IsNullDate = True

                        ' StagioneCorrente must be at least 6 characters: the first 2 are the
                        ' season and the next 4 the year, e.g. "XX1234" gives "XX" and "1234".
                        ' Shorter text throws after AddNew, and the Catch below only logs it.
                        CType(DOCTBindingSource.Current, DocumentiT).Stagione = CFGManager.StagioneCorrente.Substring(0, 2)
                        CType(DOCTBindingSource.Current, DocumentiT).Anno = CFGManager.StagioneCorrente.Substring(2, 4)
                        CType(DOCTBindingSource.Current, DocumentiT).TipoDocumento = OrdiniManager.tipoOrigineOrdine.ORD.ToString
                        ' The bound boxes show the season and year just set (Mono's BindingSource passes on no
                        ' change of the record itself, as .NET's does).
                        DOCTBindingSource.ResetBindings(False)

                        'SE L'OPZIONE E' ABILITATA, CALCOLO IL PROGRESSIVO
                        If CFGManager.OrdineCreaProgressivoAutomatico Then
                            ' The counter is read through its own new connection, outside ctx. The
                            ' same value is used as both order and trip number, and it is written
                            ' both to the edit boxes and to the bound record.
                            Me.NumeroDocumentoEditBox.Text = fendalia.common.ContatoreManager.getInstance().getLngContatore(fendalia.common.SQLDatabase.getNewOpenConnection(), "NumeroOrdine").ToString()
                            Me.NumeroViaggioEditBox.Text = Me.NumeroDocumentoEditBox.Text
                            'IMPOSTO IL PROGRESSIVO SUL DataSource
                            CType(DOCTBindingSource.Current, DocumentiT).NumeroDocumento = Me.NumeroDocumentoEditBox.Text
                            CType(DOCTBindingSource.Current, DocumentiT).NumeroViaggio = Me.NumeroViaggioEditBox.Text
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            ' Errors here are only logged; the user sees no message.
            fendalia.common.MyLog.SystemError("viewCreaOrdine", "Errore in creazione nuova Ordine", ex)
        End Try
    End Sub

End Class
