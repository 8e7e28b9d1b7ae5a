' Code-behind for the receipt grid of the viewScontrini view, which adds, retypes and deletes
' receipt rows in gridArticoli. The two loaders share one sequence: show a splash form, put the
' grid in edit mode and on its new record, and feed each item through VisualizzaArticoloScelto
' while advancing the main form's progress bar. CambiaTipoVendita and CambiaOmaggioVendita rewrite
' the current row through that same method, then refresh stock, totals and the modified flag.
' Almost every path ends in AttivaRiga(True), so focus returns to the grid's new record after each
' action.
Imports Janus.Windows.GridEX
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports DorvoRio.Manager
Imports System.Transactions

Partial Public Class viewScontrini
    Inherits viewBase

    ''' <summary>
    ''' Adds one grid row per selected item and returns the distinct IdArticolo values that
    ''' VisualizzaArticoloScelto accepted. Rejected items are left out, so the caller can tell which
    ''' articles really reached the data set.
    ''' </summary>
    Private Function AggiungiRigheArticoli(ByRef lstArticolo As List(Of DorvoRio.SelectTaglieColori.ArticoloSelezionato)) As List(Of String)
        Dim lstArticoliAggiunti As New List(Of String)
        Dim FrmSplash As New frmSplashWait
        ' The type is decided per item: a negative quantity gives RES, then a non-null zero price
        ' gives OMG, and anything else gives VEN. Quantity is tested first, so an item with
        ' Quantita -1 and Prezzo 0 becomes RES, not OMG.
        Dim TipoAzioneStr As String = ScontrinoManager.TipoVendita.VEN.ToString
        Try
            'forzo la grid ad andare in edit
            Me.Cursor = Cursors.WaitCursor
            FrmSplash.Show(frmDorvoRio)
            FrmSplash.Update()

            ' Edit mode and the new record must be set before the loop, because each
            ' VisualizzaArticoloScelto call fills the row the grid is currently on.
            gridArticoli.EditMode = EditMode.On        'vado in edit
            gridArticoli.MoveToNewRecord()

            ' With an empty list nothing is added, CalcolaTotale is skipped, and the Finally block
            ' still restores the grid.
            If lstArticolo.Count > 0 Then


                frmDorvoRio.PBAvanzamento.Maximum = lstArticolo.Count
                frmDorvoRio.PBAvanzamento.Value = 0
                Dim oArticolo As ArticoliManager.Articolo = Nothing
                For Each item As DorvoRio.SelectTaglieColori.ArticoloSelezionato In lstArticolo
                    If item.Quantita < 0 Then
                        TipoAzioneStr = ScontrinoManager.TipoVendita.RES.ToString
                    ElseIf item.Prezzo IsNot Nothing AndAlso item.Prezzo = 0 Then
                        TipoAzioneStr = ScontrinoManager.TipoVendita.OMG.ToString
                    Else
                        TipoAzioneStr = ScontrinoManager.TipoVendita.VEN.ToString
                    End If

                    oArticolo = New ArticoliManager.Articolo(item.IdArticolo)
                    ' When the article has no id or VisualizzaArticoloScelto refuses it, the row
                    ' is set past the last data row so the next item starts on a fresh row instead
                    ' of the rejected one.
                    If oArticolo Is Nothing OrElse oArticolo.IdArticolo = "" OrElse Not VisualizzaArticoloScelto(oArticolo, TipoAzioneStr, item.Prezzo, item.Quantita, 0, 0, Nothing, 0, 1, False, 0) Then
                        'vai alla riga successiva
                        gridArticoli.Row = gridArticoli.GetDataRows.Length + 1
                    Else
                        'Tracciatura articoli inseriti (includo solo quelli inseriti effettivamente nel data set)
                        If Not lstArticoliAggiunti.Contains(item.IdArticolo) Then lstArticoliAggiunti.Add(item.IdArticolo)
                    End If

                    ' DoEvents lets the splash form and progress bar repaint during a long list.
                    ' Math.Min keeps Value from going past Maximum.
                    My.Application.DoEvents()
                    frmDorvoRio.PBAvanzamento.Value = Math.Min(frmDorvoRio.PBAvanzamento.Value + 1, frmDorvoRio.PBAvanzamento.Maximum)
                Next
                ' The total is computed once after all rows are in, not once per row.
                CalcolaTotale()
            End If
        Catch ex As Exception
            ' Any failure is rethrown wrapped, keeping the original exception as InnerException
            ' for the caller.
            Throw New Exception("Errore nel carico del file di testo negli scontrini", ex)
        Finally
            ' Cleanup runs on success and on failure: splash closed and disposed, cursor reset,
            ' focus back on the new record, and edit mode off.
            FrmSplash.Close()
            FrmSplash.Dispose()
            FrmSplash = Nothing

            Me.Cursor = Cursors.Default

            AttivaRiga(True)

            gridArticoli.EditMode = EditMode.Off
        End Try
        Return lstArticoliAggiunti

    End Function

    ''' <summary>
    ''' Same flow as AggiungiRigheArticoli, but for the child articles of a kit. Each child always
    ''' gets an explicit price and is passed to VisualizzaArticoloScelto with True and that price as
    ''' the last two arguments.
    ''' </summary>
    Private Function AggiungiRigheArticoliDaKit(ByRef lstArticolo As List(Of DorvoRio.SelectTaglieColori.ArticoloSelezionato)) As List(Of String)
        Dim lstArticoliAggiunti As New List(Of String)
        Dim FrmSplash As New frmSplashWait
        Dim TipoAzioneStr As String = ScontrinoManager.TipoVendita.VEN.ToString
        Try
            'forzo la grid ad andare in edit
            Me.Cursor = Cursors.WaitCursor
            FrmSplash.Show(frmDorvoRio)
            FrmSplash.Update()

            gridArticoli.EditMode = EditMode.On        'vado in edit
            gridArticoli.MoveToNewRecord()

            If lstArticolo.Count > 0 Then

                frmDorvoRio.PBAvanzamento.Maximum = lstArticolo.Count
                frmDorvoRio.PBAvanzamento.Value = 0
                Dim oArticolo As ArticoliManager.Articolo = Nothing
                Dim PrezzoFiglioArticolo As Decimal
                ' The flag stays set for the whole loop and is cleared in Finally, so it does not
                ' stay raised if a child fails.
                blnNonCalcolareTotaleMentreCaricoKit = True
                For Each item As DorvoRio.SelectTaglieColori.ArticoloSelezionato In lstArticolo
                    If item.Quantita < 0 Then
                        TipoAzioneStr = ScontrinoManager.TipoVendita.RES.ToString
                    ElseIf item.Prezzo IsNot Nothing AndAlso item.Prezzo = 0 Then
                        TipoAzioneStr = ScontrinoManager.TipoVendita.OMG.ToString
                    Else
                        TipoAzioneStr = ScontrinoManager.TipoVendita.VEN.ToString
                    End If

                    oArticolo = New ArticoliManager.Articolo(item.IdArticolo)

                    ' A missing or zero item price is replaced by the article's price for this
                    ' shop at the receipt date. A child with Prezzo 0 is therefore typed OMG but
                    ' still carries its list price, for example 25, instead of 0.
                    If item.Prezzo Is Nothing Then
                        PrezzoFiglioArticolo = oArticolo.Prezzo(appNegozio.IDNegozio, Data)
                    ElseIf item.Prezzo = 0 Then
                        PrezzoFiglioArticolo = oArticolo.Prezzo(appNegozio.IDNegozio, Data)
                    Else
                        PrezzoFiglioArticolo = item.Prezzo
                    End If

                    ' This rejection check runs after oArticolo.Prezzo has already been read for
                    ' the price above.
                    If oArticolo Is Nothing OrElse oArticolo.IdArticolo = "" OrElse Not VisualizzaArticoloScelto(oArticolo, TipoAzioneStr, PrezzoFiglioArticolo, item.Quantita, 0, 0, Nothing, 0, 1, True, PrezzoFiglioArticolo) Then
                        'vai alla riga successiva
                        gridArticoli.Row = gridArticoli.GetDataRows.Length + 1
                    Else
                        'Tracciatura articoli inseriti (includo solo quelli inseriti effettivamente nel data set)
                        If Not lstArticoliAggiunti.Contains(item.IdArticolo) Then lstArticoliAggiunti.Add(item.IdArticolo)
                    End If

                    My.Application.DoEvents()
                    frmDorvoRio.PBAvanzamento.Value = Math.Min(frmDorvoRio.PBAvanzamento.Value + 1, frmDorvoRio.PBAvanzamento.Maximum)
                Next

                CalcolaTotale()
            End If
        Catch ex As Exception
            ' Failures are rewrapped with a kit-specific message so they can be told apart from
            ' the plain loader.
            Throw New Exception("Errore nel carico dei figli del kit", ex)
        Finally
            FrmSplash.Close()
            FrmSplash.Dispose()
            FrmSplash = Nothing

            Me.Cursor = Cursors.Default
            AttivaRiga(True)
            gridArticoli.EditMode = EditMode.Off
            blnNonCalcolareTotaleMentreCaricoKit = False
        End Try
        Return lstArticoliAggiunti

    End Function

    ''' <summary>
    ''' Opens the totals dialog for this shop, the configured default register and the receipt date,
    ''' then disposes it once the modal dialog closes.
    ''' </summary>
    Private Sub VisualizzaTotali()
        Cursor.Current = Cursors.WaitCursor
        Dim fTotali As New frmTotaliSC(IDNegozio, CFGManager.CassaPredefinita, Data)
        fTotali.ShowDialog(frmDorvoRio)
        fTotali.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Flips the fiscal-receipt flag, keeps chkFiscale in step with it, and returns focus to the
    ''' new row.
    ''' </summary>
    Private Sub EmissioneSCFiscale()
        ScontrinoFiscale = Not (ScontrinoFiscale)
        chkFiscale.Checked = ScontrinoFiscale
        AttivaRiga(True)
    End Sub

    ''' <summary>
    ''' Flips the flag for printing a second receipt, mirrors it on its checkbox, and returns focus
    ''' to the new row.
    ''' </summary>
    Private Sub Emissione2oScontrino()
        Stampa2oScontrino = Not (Stampa2oScontrino)
        chkStampaScontrinoSupplementareCortesia.Checked = Stampa2oScontrino
        AttivaRiga(True)
    End Sub

    Private Sub CaricaMarchiNegozio(ByVal IDNegozio As String)
        ' Replaces the cached list of brand codes for the given shop. Nothing else happens here.
        lstMarchiNegozio = NGMng.ListaCodiciMarchiNegozio(IDNegozio)
    End Sub

    ''' <summary>
    ''' Steps the current row through the cycle VEN → RES → OMG → VEN. When
    ''' AbilitaScontoSoloDaServer is set, RES goes back to VEN instead of OMG. The row is rebuilt
    ''' through VisualizzaArticoloScelto with the new type.
    ''' </summary>
    Private Sub CambiaTipoVendita()
        Try
            Dim idRiga As Integer
            Dim Categoria As Integer
            Dim Prezzo2 As Decimal
            Dim FasciaPrezzo As Integer, Peso As Integer
            Dim PrezzoNew As System.Nullable(Of Decimal)
            Dim PrezzoOriginale As Decimal
            Dim Quantita As Decimal
            Dim ScontoNew As System.Nullable(Of Decimal)
            Dim TipoAzioneAttuale As String
            Dim TipoAzioneNuova As String
            Dim oArticolo As ArticoliManager.Articolo

            idRiga = -1
            'QUANDO CHIUDO DA TOOLTIP NON CI SONO DEI ROW TYPE IN mainGrid
            If gridArticoli.GetRow IsNot Nothing AndAlso gridArticoli.GetRow.RowType = RowType.Record Then
                ' A real record row is used as it is. Otherwise AttivaRiga() moves to the last
                ' data row, or returns -1 when the grid has no data rows, and then nothing is
                ' changed.
                idRiga = gridArticoli.Row
            Else
                idRiga = AttivaRiga()
            End If

            If idRiga <> -1 Then
                Quantita = CDec(gridArticoli.GetValue("Quantita"))

                PrezzoNew = CDec(gridArticoli.GetValue("Prezzo"))
                ScontoNew = CDec(gridArticoli.GetValue("Sconto"))
                PrezzoOriginale = CDec(gridArticoli.GetValue("PrezzoArticolo"))
                FasciaPrezzo = CInt(gridArticoli.GetValue("FasciaPrezzo"))
                ' Any TipoAzione not matched below keeps this VEN default, along with the row's
                ' current price and discount.
                TipoAzioneNuova = ScontrinoManager.TipoVendita2String(ScontrinoManager.TipoVendita.VEN)
                Prezzo2 = PrezzoOriginale - PrezzoNew 'campo non usato
                Categoria = CInt(gridArticoli.GetValue("Categoria"))
                Peso = CInt(gridArticoli.GetValue("Peso"))
                oArticolo = New ArticoliManager.Articolo(CStr(gridArticoli.GetValue("IDArticolo")))

                TipoAzioneAttuale = gridArticoli.GetValue("TipoAzione").ToString

                Select Case TipoAzioneAttuale
                    ' Example: a VEN row with Prezzo 0 and PrezzoArticolo 50 becomes RES with a
                    ' price of 50.
                    Case ScontrinoManager.TipoVendita2String(ScontrinoManager.TipoVendita.VEN)
                        'nel caso fosse una vendita e voglio cambiare in reso... e non è un obbligato misto
                        TipoAzioneNuova = ScontrinoManager.TipoVendita2String(ScontrinoManager.TipoVendita.RES)

                        'porto il prezzo del reso allo stesso valore del prezzo non scontato, perchè su disponibile non e possibile stornare il singolo articolo.
                        'quindi l giacenza dell'articolo viene mantenuta al periodo precedente allo storno sul disponibile.
                        If PrezzoNew = 0 Then PrezzoNew = PrezzoOriginale

                    Case ScontrinoManager.TipoVendita2String(ScontrinoManager.TipoVendita.RES)
                        'nel caso fosse un reso e voglio cambiare in omaggio
                        If CFGManager.AbilitaScontoSoloDaServer Then
                            TipoAzioneNuova = ScontrinoManager.TipoVendita2String(ScontrinoManager.TipoVendita.VEN)
                            Prezzo2 = 0
                            ' Price and discount are passed as Nothing rather than as the old row
                            ' values when the row goes back to VEN.
                            PrezzoNew = Nothing
                            ScontoNew = Nothing
                        Else
                            TipoAzioneNuova = ScontrinoManager.TipoVendita2String(ScontrinoManager.TipoVendita.OMG)
                            PrezzoNew = 0
                            ScontoNew = 0
                            ' A row with no price band gets the configured default band before it
                            ' becomes OMG, and the grid is updated at once.
                            If FasciaPrezzo = 0 Then
                                FasciaPrezzo = CFGManager.FasciaPrezzo
                                gridArticoli.SetValue("FasciaPrezzo", FasciaPrezzo)
                            End If
                        End If

                    Case ScontrinoManager.TipoVendita2String(ScontrinoManager.TipoVendita.OMG)
                        'nel caso fosse un omaggio e voglio tornare vendita
                        TipoAzioneNuova = ScontrinoManager.TipoVendita2String(ScontrinoManager.TipoVendita.VEN)
                        Prezzo2 = 0
                        PrezzoNew = Nothing
                        ScontoNew = Nothing
                End Select

                ' CInt rounds the decimal quantity to an integer. VB uses banker's rounding, so
                ' 2.5 becomes 2.
                VisualizzaArticoloScelto(oArticolo, TipoAzioneNuova, PrezzoNew, CInt(Quantita), ScontoNew, 0, Nothing, Categoria, Peso, False, 0)

                'Se ho cambiato tipo azione devo aggiornare la giacenza 
                If TipoAzioneAttuale <> TipoAzioneNuova Then aggiornaGiacenzaArticolo(CStr(gridArticoli.GetValue("IdArticolo")), CStr(gridArticoli.GetValue("Articolo")), CStr(gridArticoli.GetValue("Taglia")), CStr(gridArticoli.GetValue("Colore")), CStr(gridArticoli.GetValue("Stagione")))

                CalcolaTotale()
                scontrinoModificato(True)

                My.Application.DoEvents()
            End If

        Catch ex As Exception
            ' Errors are logged and shown to the user, not rethrown. Focus still returns to the
            ' new row in Finally.
            fendalia.common.MyLog.SystemError("viewSC", "Errore in CambiaTipoVendita", ex)
            frmMsgBox.MostraMessaggio("Errore in cambio tipo vendita: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        Finally
            AttivaRiga(True)
        End Try
    End Sub

    ''' <summary>
    ''' Two-way switch between VEN and OMG on the current row, using the same row lookup and rebuild
    ''' steps as CambiaTipoVendita. A RES row matches no case and is rebuilt as VEN with its current
    ''' price and discount.
    ''' </summary>
    Private Sub CambiaOmaggioVendita()
        Try
            Dim idRiga As Integer
            Dim Categoria As Integer
            Dim Prezzo2 As Decimal
            Dim FasciaPrezzo As Integer, Peso As Integer
            Dim PrezzoNew As System.Nullable(Of Decimal)
            Dim PrezzoOriginale As Decimal
            Dim Quantita As Decimal
            Dim ScontoNew As System.Nullable(Of Decimal)
            Dim TipoAzioneAttuale As String
            Dim TipoAzioneNuova As String
            Dim oArticolo As ArticoliManager.Articolo

            idRiga = -1
            'QUANDO CHIUDO DA TOOLTIP NON CI SONO DEI ROW TYPE IN mainGrid
            If gridArticoli.GetRow IsNot Nothing AndAlso gridArticoli.GetRow.RowType = RowType.Record Then
                idRiga = gridArticoli.Row
            Else
                idRiga = AttivaRiga()
            End If

            If idRiga <> -1 Then
                Quantita = CDec(gridArticoli.GetValue("Quantita"))

                PrezzoNew = CDec(gridArticoli.GetValue("Prezzo"))
                ScontoNew = CDec(gridArticoli.GetValue("Sconto"))
                PrezzoOriginale = CDec(gridArticoli.GetValue("PrezzoArticolo"))
                FasciaPrezzo = CInt(gridArticoli.GetValue("FasciaPrezzo"))
                TipoAzioneNuova = ScontrinoManager.TipoVendita2String(ScontrinoManager.TipoVendita.VEN)
                Prezzo2 = PrezzoOriginale - PrezzoNew   'campo non usato
                Categoria = CInt(gridArticoli.GetValue("Categoria"))
                Peso = CInt(gridArticoli.GetValue("Peso"))
                oArticolo = New ArticoliManager.Articolo(CStr(gridArticoli.GetValue("IDArticolo")))

                TipoAzioneAttuale = gridArticoli.GetValue("TipoAzione").ToString

                Select Case TipoAzioneAttuale
                    Case ScontrinoManager.TipoVendita2String(ScontrinoManager.TipoVendita.VEN)
                        'nel caso fosse una vendita e voglio cambiare in omaggio
                        TipoAzioneNuova = ScontrinoManager.TipoVendita2String(ScontrinoManager.TipoVendita.OMG)
                        ' Becoming OMG sets both price and discount to 0. If the row has no price
                        ' band, the configured default is written to it first.
                        PrezzoNew = 0
                        ScontoNew = 0
                        If FasciaPrezzo = 0 Then
                            FasciaPrezzo = CFGManager.FasciaPrezzo
                            gridArticoli.SetValue("FasciaPrezzo", FasciaPrezzo)
                        End If
                    Case ScontrinoManager.TipoVendita2String(ScontrinoManager.TipoVendita.OMG)
                        'nel caso fosse un omaggio e voglio tornare vendita
                        TipoAzioneNuova = ScontrinoManager.TipoVendita2String(ScontrinoManager.TipoVendita.VEN)
                        Prezzo2 = 0
                        ' Going back to VEN passes price and discount as Nothing instead of the
                        ' zeros the OMG row held.
                        PrezzoNew = Nothing
                        ScontoNew = Nothing
                End Select

                VisualizzaArticoloScelto(oArticolo, TipoAzioneNuova, PrezzoNew, CInt(Quantita), ScontoNew, 0, Nothing, Categoria, Peso, False, 0)

                'Se ho cambiato tipo azione devo aggiornare la giacenza 
                If TipoAzioneAttuale <> TipoAzioneNuova Then aggiornaGiacenzaArticolo(CStr(gridArticoli.GetValue("IdArticolo")), CStr(gridArticoli.GetValue("Articolo")), CStr(gridArticoli.GetValue("Taglia")), CStr(gridArticoli.GetValue("Colore")), CStr(gridArticoli.GetValue("Stagione")))

                CalcolaTotale()
                scontrinoModificato(True)

                My.Application.DoEvents()
            End If

        Catch ex As Exception
            fendalia.common.MyLog.SystemError("viewSC", "Errore in CambiaOmaggioVendita", ex)
            frmMsgBox.MostraMessaggio("Errore in cambio omaggio/vendita: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        Finally
            AttivaRiga(True)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every selected grid row, asking for confirmation first when blnChiediConferma is
    ''' True. The question is worded for one row or for several.
    ''' </summary>
    Private Sub CancellaRigaScontrino(ByVal blnChiediConferma As Boolean)
        ' The pending edit is cancelled before the selection is read.
        gridArticoli.CancelCurrentEdit()

        ' The selected rows are captured up front because the loops below keep moving the current
        ' row.
        listRigheSelezionate = New List(Of Integer)()
        Dim righeSelezionate As New List(Of GridEXRow)
        For Each rigaSelezionata As GridEXSelectedItem In gridArticoli.SelectedItems
            righeSelezionate.Add(rigaSelezionata.GetRow())
        Next

        Dim ContinuaAzione As Boolean = False
        If blnChiediConferma Then
            If righeSelezionate.Count > 1 Then
                ContinuaAzione = frmMsgBox.MostraMessaggio("Cancello le righe selezionate?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing)
            Else
                ContinuaAzione = frmMsgBox.MostraMessaggio("Cancello la riga selezionata?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing)
            End If
        Else
            ContinuaAzione = True
        End If

        If ContinuaAzione Then
            ' First pass: promotions are reversed on every selected record while all rows still
            ' exist, before any deletion starts.
            For Each riga As GridEXRow In righeSelezionate
                gridArticoli.Row = riga.Position
                If gridArticoli.GetRow.RowType = RowType.Record Then
                    If CBool(gridArticoli.GetValue("promoApplicata")) Then stornoPromoArticolo(gridArticoli.GetRow(), True, True)
                End If
            Next

            ' Rows are deleted from the highest position down so earlier deletions don't shift the
            ' rows still to delete. With positions 1 and 3, deleting 3 first keeps 1 valid;
            ' deleting 1 first would move the old 3 to 2.
            righeSelezionate.Sort(Function(a, b) b.Position.CompareTo(a.Position))
            For Each riga As GridEXRow In righeSelezionate
                gridArticoli.Row = riga.Position
                If gridArticoli.GetRow.RowType = RowType.Record Then
                    gridArticoli.GetRow.Delete()
                ElseIf gridArticoli.GetRow.RowType = RowType.NewRecord Then
                    If gridArticoli.GetValue("Barcode").ToString.Trim <> "" Then
                        gridArticoli.GetRow.CancelEdit()
                        gridArticoli.SetValue("Barcode", String.Empty)
                    End If
                End If
            Next
            ' Stock, totals and the modified flag are refreshed once, after all rows are gone.
            aggiornaGiacenza()

            CalcolaTotale()
            scontrinoModificato(True)

        End If
        ' Runs even when the user declines, so focus always returns to the new row.
        AttivaRiga(True)

    End Sub

    ''' <summary>
    ''' Moves the grid to the new record (nuovaRiga True) or to the last data row, gives focus to
    ''' the main form and the grid, and returns the resulting row index. It returns -1 when there
    ''' are no data rows or when anything throws, and callers read -1 as "no row".
    ''' </summary>
    Public Function AttivaRiga(Optional ByVal nuovaRiga As Boolean = False) As Integer
        Dim idRiga As Integer
        Try
            If nuovaRiga Then
                'nuovo record
                gridArticoli.MoveToNewRecord()
                frmDorvoRio.Activate()
                gridArticoli.Select()
                SelezionaRigheParziali()
                idRiga = gridArticoli.Row
            Else
                'ultimo record
                If gridArticoli.GetDataRows.Length > 0 Then
                    ' GetDataRows is zero-based, so with three data rows this selects index 2.
                    gridArticoli.Row = gridArticoli.GetDataRows.Length - 1

                    frmDorvoRio.Activate()
                    gridArticoli.Select()
                    SelezionaRigheParziali()
                    idRiga = gridArticoli.Row
                Else
                    idRiga = -1
                End If
            End If

        Catch ex As Exception
            ' Exceptions are swallowed here, and -1 is returned instead.
            idRiga = -1
        End Try
        Return idRiga
    End Function


End Class
