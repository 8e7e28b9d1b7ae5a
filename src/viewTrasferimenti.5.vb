Imports Janus.Windows.GridEX
Imports DorvoRio.My.Resources
Imports System.ServiceModel
Imports DorvoRio.Manager.NegoziManager
Imports log4net
Imports System.ServiceProcess
Imports DorvoRio.Manager
Imports System.Linq

Imports System.Management

Partial Class viewTrasferimenti
    Inherits viewBase

#Region "Proprieta"


#End Region

    ''' <summary>
    ''' Permette di modificare quantità, prezzo e sconto in una riga già inserita
    ''' </summary>
    Private Sub ModificaDatiArticolo()
        Dim riga As Integer = -1
        ' The Finally block always moves the grid to a new row, whether the edit was confirmed,
        ' cancelled or failed.
        Try 'Potrebbe verificarsi un errore, passare comunque in AttivaRiga(true)

            Dim Deduzione As Decimal
            Dim NuovaQta, VecchiaQta As Decimal
            Dim Prezzo, Costo, Sconto As Decimal
            Dim Categoria As Integer
            Dim Peso As Integer
            Dim FasciaPrezzo As Integer

            ' The whole edit is skipped when NascondiCosto returns True.
            If Not NascondiCosto() Then
                'Occorre attivare la modifica
                gridArticoli.CancelCurrentEdit()
                'Occorre spostarsi sulla riga dell'articolo da variare (selezionata/corrente)
                If gridArticoli.GetRow Is Nothing OrElse gridArticoli.GetRow.RowType <> RowType.Record Then
                    riga = AttivaRiga(False)
                Else
                    riga = gridArticoli.Row
                End If

                ' A value of -1 means there is no data row to edit, and nothing is changed.
                If riga <> -1 Then
                    ' When the transfer is billed at cost, both cost and price come from
                    ' CostoArticolo. IIf evaluates both branches, so both cells are always read.
                    ' An empty cell that cannot convert to Decimal throws and is reported by the
                    ' Catch.
                    Costo = IIf(mScaricaBollaAlCosto, gridArticoli.GetValue("CostoArticolo"), gridArticoli.GetValue("PrezzoArticolo"))
                    Prezzo = IIf(mScaricaBollaAlCosto, gridArticoli.GetValue("CostoArticolo"), gridArticoli.GetValue("Prezzo"))

                    VecchiaQta = gridArticoli.GetValue("Quantita")
                    NuovaQta = VecchiaQta
                    Sconto = 0
                    FasciaPrezzo = gridArticoli.GetValue("FasciaPrezzo")

                    Deduzione = gridArticoli.GetValue("Deduzione")

                    Categoria = gridArticoli.GetValue("Categoria")
                    Peso = gridArticoli.GetValue("Peso")

                    Dim frmM As New frmModificaRigaArticolo(gridArticoli.GetValue("IDArticolo").ToString, gridArticoli.GetValue("Articolo").ToString, gridArticoli.GetValue("Descrizione").ToString, Costo, Prezzo, VecchiaQta, gridArticoli.GetValue("Importo"), gridArticoli.GetValue("Sconto"), gridArticoli.GetValue("Deduzione"), gridArticoli.GetValue("Categoria"), Manager.ScontrinoManager.TipoVendita.SCA.ToString(), mScaricaBollaAlCosto, negozioMittente.ma, DataTrasferimentoNegozio.Date, True)

                    frmM.ShowDialog(frmDorvoRio)

                    If frmM.DialogResult = DialogResult.OK Then
                        NuovaQta = frmM.Quantita
                        Prezzo = frmM.Prezzo
                        ' A line with no cost takes the edited price as its cost.
                        If CDec(Costo) = 0 Then Costo = Prezzo
                        Sconto = frmM.Sconto
                        ' Any deduction is cleared once the line has been edited by hand.
                        Deduzione = 0

                        ' CInt rounds the quantity to a whole number, with halves going to the
                        ' even neighbour, so 2.5 becomes 2.
                        VisualizzaArticoloScelto(New Manager.ArticoliManager.Articolo(CStr(gridArticoli.GetValue("IdArticolo"))), Prezzo, CInt(NuovaQta), Sconto, Deduzione, Categoria, Peso)


                        'Aggiorna giacenza articolo, se modificata quantità
                        If NuovaQta <> VecchiaQta Then aggiornaGiacenzaArticolo(gridArticoli.GetValue("IdArticolo"), gridArticoli.GetValue("Articolo"), gridArticoli.GetValue("Taglia"), gridArticoli.GetValue("Colore"), gridArticoli.GetValue("Stagione"))
                        ' The total is recalculated even when only the quantity changed, because
                        ' price and discount may also have changed.
                        CalcolaTotale()

                        frmDorvoRio.AbilitazioneMenu(False)
                    End If

                    frmM = Nothing
                End If
            End If

        Catch ex As Exception
            fendalia.common.MyLog.SystemError("viewTR", "Errore in ModificaDatiArticolo", ex)
            frmMsgBox.MostraMessaggio("Errore in impostazione dati articolo: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            AttivaRiga(True)
        End Try
    End Sub

    ''' <summary>
    ''' Dopo aver modificato la quantità dell'articolo procede a rivedere la giacenza dello stesso
    ''' </summary>
    Private Sub aggiornaGiacenzaArticolo(ByVal id As String, ByVal art As String, ByVal tg As String, ByVal cl As String, ByVal stg As String)

        Dim NuovaGiacenza As Decimal = 0
        'Se la stagione è prevista appare in ultima posizione nella chiave
        'alias art + tg + cl + stg

        For Each p As GridEXRow In gridArticoli.GetDataRows()
            ' The key depends on configuration: article id alone, or article, size and colour,
            ' with season added when season is asked but not in detail. Only rows sharing the
            ' edited key are rewritten, because an earlier row's quantity change shifts the
            ' remaining stock of every later row with that key.
            If DorvoRio.Manager.CFGManager.ChiediStagioneArticoli Then
                'Caso di gestione per articoli
                If DorvoRio.Manager.CFGManager.ChiediDettaglioStagioneArticoli Then
                    'Caso di gestione per articoli , non per varianti
                    If id = CStr(p.Cells("IdArticolo").Value) Then
                        '----------------------------------------
                        'Prima modifica: 20 marzo 2015
                        'Provo a prendere direttamente la giacenza rilevata da MySql
                        'Per poi togliere le RIGHE superiori presenti in GridArticoli
                        '----------------------------------------
                        'Elenco in GridArticoli ha sempre il fondo aggiornato
                        NuovaGiacenza = GCMng.RilevaGiacenzaArticolo(id, negozioMittente.ma)
                        For Each el As GridEXRow In gridArticoli.GetDataRows()
                            ' Running stock for this row is the stored stock minus the quantity of
                            ' every row with the same article id from the top down to this row,
                            ' this one included. With stock 10, 3 on an earlier row and 2 on this
                            ' one, the row shows 5. Stopping at the first later row assumes
                            ' GetDataRows returns rows in position order.
                            If el.Position <= p.Position Then
                                If id = CStr(el.Cells("IdArticolo").Value) Then
                                    NuovaGiacenza -= CDec(el.Cells("Quantita").Value)
                                End If
                            Else
                                Exit For
                            End If
                        Next
                        p.BeginEdit()
                        p.Cells("Giacenza").Value = NuovaGiacenza
                        p.EndEdit()
                    End If

                Else
                    ' Both sides of the match get the same letter replacement, so season codes
                    ' that differ only in those letters count as the same key. Repeating it on
                    ' each pass leaves stg unchanged after the first.
                    stg = stg.Replace("I", "A").Replace("E", "P")
                    If art = CStr(p.Cells("Articolo").Value) AndAlso tg = CStr(p.Cells("Taglia").Value) AndAlso cl = CStr(p.Cells("Colore").Value) AndAlso stg = CStr(p.Cells("Stagione").Value).Replace("I", "A").Replace("E", "P") Then
                        '----------------------------------------
                        'Prima modifica: 20 marzo 2015
                        'Provo a prendere direttamente la giacenza rilevata da MySql
                        'Per poi togliere le RIGHE superiori presenti in GridArticoli
                        '----------------------------------------
                        'Elenco in GridArticoli ha sempre il fondo aggiornato
                        NuovaGiacenza = GCMng.RilevaGiacenzaArticolo(art, tg, cl, stg, negozioMittente.ma)
                        For Each el As GridEXRow In gridArticoli.GetDataRows()
                            If el.Position <= p.Position Then
                                If art = CStr(el.Cells("Articolo").Value) AndAlso tg = CStr(el.Cells("Taglia").Value) AndAlso cl = CStr(el.Cells("Colore").Value) AndAlso stg = CStr(el.Cells("Stagione").Value).Replace("I", "A").Replace("E", "P") Then
                                    NuovaGiacenza -= CDec(el.Cells("Quantita").Value)
                                End If
                            Else
                                Exit For
                            End If
                        Next
                        p.BeginEdit()
                        p.Cells("Giacenza").Value = NuovaGiacenza
                        p.EndEdit()
                    End If
                End If
            Else
                If art = CStr(p.Cells("Articolo").Value) AndAlso tg = CStr(p.Cells("Taglia").Value) AndAlso cl = CStr(p.Cells("Colore").Value) Then
                    '----------------------------------------
                    'Prima modifica: 20 marzo 2015
                    'Provo a prendere direttamente la giacenza rilevata da MySql
                    'Per poi togliere le RIGHE superiori presenti in GridArticoli
                    '----------------------------------------
                    'Elenco in GridArticoli ha sempre il fondo aggiornato
                    NuovaGiacenza = GCMng.RilevaGiacenzaArticolo(art, tg, cl, negozioMittente.ma)
                    For Each el As GridEXRow In gridArticoli.GetDataRows()
                        If el.Position <= p.Position Then
                            If art = CStr(el.Cells("Articolo").Value) AndAlso tg = CStr(el.Cells("Taglia").Value) AndAlso cl = CStr(el.Cells("Colore").Value) Then
                                NuovaGiacenza -= CDec(el.Cells("Quantita").Value)
                            End If
                        Else
                            Exit For
                        End If
                    Next
                    p.BeginEdit()
                    p.Cells("Giacenza").Value = NuovaGiacenza
                    p.EndEdit()
                End If
            End If
        Next
    End Sub

    Private Sub aggiornaGiacenza()
        Dim art As String = ""
        Dim cl As String = ""
        Dim tg As String = ""
        Dim st As String = ""
        Dim id As String = ""

        Dim Giacenza As Decimal = 0

        'Se la stagione è prevista appare in ultima posizione nella chiave
        'alias art + tg + cl + stg
        For Each r As GridEXRow In gridArticoli.GetDataRows()
            ' Unlike aggiornaGiacenzaArticolo, this rewrites every row and queries stored stock
            ' once per row, so the cost grows with the row count.
            If DorvoRio.Manager.CFGManager.ChiediStagioneArticoli Then
                If DorvoRio.Manager.CFGManager.ChiediDettaglioStagioneArticoli Then
                    id = CStr(r.Cells("IdArticolo").Value)
                    Giacenza = GCMng.RilevaGiacenzaArticolo(id, negozioMittente.ma)
                    ' Same running subtraction as in aggiornaGiacenzaArticolo. Each row's value
                    ' depends on the rows above it, so rows must not be reordered after this runs.
                    For Each el As GridEXRow In gridArticoli.GetDataRows()
                        If el.Position <= r.Position Then
                            If id = CStr(el.Cells("idArticolo").Value) Then

                                Giacenza -= CDec(el.Cells("Quantita").Value)
                            End If
                        Else
                            Exit For
                        End If
                    Next
                    r.BeginEdit()
                    r.Cells("Giacenza").Value = Giacenza
                    r.EndEdit()
                Else
                    art = CStr(r.Cells("Articolo").Value)
                    tg = CStr(r.Cells("Taglia").Value)
                    cl = CStr(r.Cells("Colore").Value)
                    st = CStr(r.Cells("Stagione").Value).Replace("I", "A").Replace("E", "P")

                    Giacenza = GCMng.RilevaGiacenzaArticolo(art, tg, cl, st, negozioMittente.ma)
                    For Each el As GridEXRow In gridArticoli.GetDataRows()
                        If el.Position <= r.Position Then
                            If art = CStr(el.Cells("Articolo").Value) AndAlso tg = CStr(el.Cells("Taglia").Value) AndAlso cl = CStr(el.Cells("Colore").Value) AndAlso st = CStr(el.Cells("Stagione").Value).Replace("I", "A").Replace("E", "P") Then
                                Giacenza -= CDec(el.Cells("Quantita").Value)
                            End If
                        Else
                            Exit For
                        End If
                    Next
                    r.BeginEdit()
                    r.Cells("Giacenza").Value = Giacenza
                    r.EndEdit()
                End If
            Else
                art = CStr(r.Cells("Articolo").Value)
                tg = CStr(r.Cells("Taglia").Value)
                cl = CStr(r.Cells("Colore").Value)

                Giacenza = GCMng.RilevaGiacenzaArticolo(art, tg, cl, negozioMittente.ma)
                For Each el As GridEXRow In gridArticoli.GetDataRows()
                    If el.Position <= r.Position Then
                        If art = CStr(el.Cells("Articolo").Value) AndAlso tg = CStr(el.Cells("Taglia").Value) AndAlso cl = CStr(el.Cells("Colore").Value) Then
                            Giacenza -= CDec(el.Cells("Quantita").Value)
                        End If
                    Else
                        Exit For
                    End If
                Next
                r.BeginEdit()
                r.Cells("Giacenza").Value = Giacenza
                r.EndEdit()
            End If

        Next

    End Sub

    ''' <summary>
    ''' Posiziona la griglia su una nuova riga oppure sull'ultima riga presente
    ''' </summary>
    Private Function AttivaRiga(Optional ByVal nuovaRiga As Boolean = False) As Integer
        Try
            If nuovaRiga Then
                gridArticoli.MoveToNewRecord()
                frmDorvoRio.Activate()
                gridArticoli.Select()
                gridArticoli.SelectCurrentCellText()
                Return gridArticoli.Row
            End If

            ' Positions the grid on the last data row, whose index is count minus 1. It returns -1
            ' when the grid is empty or any step throws.
            If gridArticoli.GetDataRows().Length > 0 Then
                gridArticoli.Row = gridArticoli.GetDataRows().Length - 1
                frmDorvoRio.Activate()
                gridArticoli.Select()
                Return gridArticoli.Row
            End If

            Return -1
        Catch ex As Exception
            Return -1
        End Try
    End Function

#Region " Eventi griglia "

    ''' <summary>
    ''' A barcode typed or scanned in a row is looked up and its article shown in the row with
    ''' quantity 1, as when it is chosen by category; an unknown or abandoned code cancels the
    ''' edit.
    ''' </summary>
    Private Sub gridArticoli_UpdatingCell(ByVal sender As Object, ByVal e As UpdatingCellEventArgs) Handles gridArticoli.UpdatingCell
        Try
            If e.Column.Key = "Barcode" Then
                ' Nothing means the article is not in the catalogue, "NESSUNA SELEZIONE" that the
                ' search was left without a choice.
                Dim art As String = frmDorvoRio.RicercaArticolo(gridArticoli.GetValue("Barcode").ToString, gridArticoli, False, negozioMittente.ma, "", Nothing)
                If art Is Nothing Then
                    frmDorvoRio.segnalaErrore("Articolo NON PRESENTE in anagrafica!")
                    gridArticoli.CancelCurrentEdit()
                    e.Cancel = True
                ElseIf art = "NESSUNA SELEZIONE" OrElse Not VisualizzaArticoloScelto(New Manager.ArticoliManager.Articolo(art), Nothing, 1D, Nothing, Nothing, 0, 1D) Then
                    gridArticoli.CancelCurrentEdit()
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("viewTR", "Errore in gridArticoli.UpdatingCell", ex)
            e.Cancel = True
        Finally
            ' After a cancel the cell text is selected so the user can retype straight away.
            If e.Cancel Then gridArticoli.SelectCurrentCellText()
        End Try
    End Sub

    ''' <summary>
    ''' A quantity changed in the grid updates the row's stock and the totals, as after
    ''' ModificaDatiArticolo.
    ''' </summary>
    Private Sub gridArticoli_CellUpdated(ByVal sender As Object, ByVal e As ColumnActionEventArgs) Handles gridArticoli.CellUpdated
        If e.Column.Key = "Quantita" Then
            aggiornaGiacenzaArticolo(gridArticoli.GetValue("IdArticolo"), gridArticoli.GetValue("Articolo"), gridArticoli.GetValue("Taglia"), gridArticoli.GetValue("Colore"), gridArticoli.GetValue("Stagione"))
            CalcolaTotale()
            frmDorvoRio.AbilitazioneMenu(False)
        End If
    End Sub

    Private Sub gridArticoli_RecordAdded(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridArticoli.RecordAdded
        CalcolaTotale()
        frmDorvoRio.AbilitazioneMenu(False)
    End Sub

    Private Sub gridArticoli_RowDoubleClick(ByVal sender As Object, ByVal e As RowActionEventArgs) Handles gridArticoli.RowDoubleClick
        ModificaDatiArticolo()
    End Sub

    ''' <summary>
    ''' Delete on a saved row removes it through CancellaRiga, which asks first and updates stock
    ''' and totals, instead of the grid's own delete.
    ''' </summary>
    Private Sub gridArticoli_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gridArticoli.KeyDown
        If e.KeyCode = Keys.Delete AndAlso gridArticoli.GetRow IsNot Nothing AndAlso gridArticoli.GetRow.RowType = RowType.Record Then
            e.Handled = True
            CancellaRiga()
            AttivaRiga(True)
        End If
    End Sub

#End Region

    Private Sub mioTR_SalvataggioCompletato() Handles mioTR.SalvataggioCompletato
        ' The bar is reset to 0 so the next save starts from empty.
        frmDorvoRio.PBAvanzamento.Value = 0
    End Sub

    Private Sub mioTR_SalvataggioInCorso(ByVal Avanzamento As Integer, ByVal Totale As Integer) Handles mioTR.SalvataggioInCorso
        Dim perc As Integer
        ' A negative progress value is clamped to 0. When Totale is 0 the percentage stays 0,
        ' which avoids a division by zero. For example, 3 of 8 gives 37.5, which CInt rounds to
        ' 38.
        If Avanzamento < 0 Then Avanzamento = 0
        ' Avanzamento * 100 is Integer arithmetic and throws an overflow error above about 21
        ' million.
        If Totale > 0 Then perc = CInt(((Avanzamento * 100) / Totale))
        frmDorvoRio.PBAvanzamento.Maximum = 100
        ' The value is capped at 100 in case progress exceeds the total.
        frmDorvoRio.PBAvanzamento.Value = Math.Min(CInt(perc), frmDorvoRio.PBAvanzamento.Maximum)
        ' This lets the bar repaint while the save is still running.
        My.Application.DoEvents()
    End Sub

End Class
