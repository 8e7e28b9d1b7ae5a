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

                    Dim frmM As New frmModificaRigaArticolo(gridArticoli.GetValue("IDArticolo").ToString, gridArticoli.GetValue("Articolo").ToString, gridArticoli.GetValue("Descrizione").ToString, Costo, Prezzo, VecchiaQta, gridArticoli.GetValue("Importo"), gridArticoli.GetValue("Sconto"), gridArticoli.GetValue("Deduzione"), gridArticoli.GetValue("Categoria"), Manager.ScontrinoManager.TipoVendita.SCA.ToString(), mScaricaBollaAlCosto, negozioMittente.IDNegozio, DataTrasferimentoNegozio.Date, True)

                    frmM.ShowDialog(frmDorvoRio)

                    If frmM.DialogResult = DialogResult.OK Then
                        NuovaQta = frmM.Quantita
                        Prezzo = frmM.Prezzo
                        ' A line with no cost takes the edited price as its cost.
                        If Costo = 0 Then Costo = Prezzo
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
                        NuovaGiacenza = GCMng.RilevaGiacenzaArticolo(id, negozioMittente.IDNegozio)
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
                        NuovaGiacenza = GCMng.RilevaGiacenzaArticolo(art, tg, cl, stg, negozioMittente.IDNegozio)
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
                    NuovaGiacenza = GCMng.RilevaGiacenzaArticolo(art, tg, cl, negozioMittente.IDNegozio)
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
                    Giacenza = GCMng.RilevaGiacenzaArticolo(id, negozioMittente.IDNegozio)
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

                    Giacenza = GCMng.RilevaGiacenzaArticolo(art, tg, cl, st, negozioMittente.IDNegozio)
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

                Giacenza = GCMng.RilevaGiacenzaArticolo(art, tg, cl, negozioMittente.IDNegozio)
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
                Dim art As String = frmDorvoRio.RicercaArticolo(gridArticoli.GetValue("Barcode").ToString, gridArticoli, False, negozioMittente.IDNegozio, "", Nothing)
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
    ''' A quantity changed in the grid gives the row its amount at the row's price and discount, and updates its
    ''' stock and the totals, as ModificaDatiArticolo does with a new quantity.
    ''' </summary>
    Private Sub gridArticoli_CellUpdated(ByVal sender As Object, ByVal e As ColumnActionEventArgs) Handles gridArticoli.CellUpdated
        If e.Column.Key = "Quantita" Then
            VisualizzaArticoloScelto(New Manager.ArticoliManager.Articolo(CStr(gridArticoli.GetValue("IdArticolo"))), gridArticoli.GetValue("Prezzo"), gridArticoli.GetValue("Quantita"), gridArticoli.GetValue("Sconto"), Nothing, gridArticoli.GetValue("Categoria"), gridArticoli.GetValue("Peso"))
            aggiornaGiacenzaArticolo(gridArticoli.GetValue("IdArticolo"), gridArticoli.GetValue("Articolo"), gridArticoli.GetValue("Taglia"), gridArticoli.GetValue("Colore"), gridArticoli.GetValue("Stagione"))
            CalcolaTotale()
            frmDorvoRio.AbilitazioneMenu(False)
        End If
    End Sub

    ''' <summary>
    ''' A line typed, scanned or chosen takes the sender's stock left after it (new lines go at the bottom); lines
    ''' added in bulk (AggiungiRigheArticoli) get theirs from aggiornaGiacenza once all are in.
    ''' </summary>
    Private Sub gridArticoli_RecordAdded(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridArticoli.RecordAdded
        If Not blnArticolicaricatiAutomaticamenteconRicalcoloFinale Then
            Dim r As GridEXRow = gridArticoli.GetDataRows().Last
            aggiornaGiacenzaArticolo(CStr(r.Cells("IdArticolo").Value), CStr(r.Cells("Articolo").Value), CStr(r.Cells("Taglia").Value), CStr(r.Cells("Colore").Value), CStr(r.Cells("Stagione").Value))
        End If
        CalcolaTotale()
        frmDorvoRio.AbilitazioneMenu(False)
    End Sub

    ''' <summary>
    ''' A row with no article (a code typed in a cell other than Barcode, where alone it is looked up) is not added
    ''' as a line: its typing is dropped.
    ''' </summary>
    Private Sub gridArticoli_AddingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gridArticoli.AddingRecord
        If DBNull2STR(gridArticoli.GetValue("IDArticolo")) = "" OrElse DBNull2STR(gridArticoli.GetValue("Articolo")) = "" Then
            e.Cancel = True
            gridArticoli.CancelCurrentEdit()
        End If
    End Sub

    Private Sub gridArticoli_RowDoubleClick(ByVal sender As Object, ByVal e As RowActionEventArgs) Handles gridArticoli.RowDoubleClick
        ModificaDatiArticolo()
    End Sub

    Private Sub gridArticoli_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridArticoli.SelectionChanged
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
        frmDorvoRio.PBAvanzamento.Value = Math.Min(perc, frmDorvoRio.PBAvanzamento.Maximum)
        ' This lets the bar repaint while the save is still running.
        My.Application.DoEvents()
    End Sub


    Public Sub New()
        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' The managers are created here, so they exist before VistaCaricata and the handlers use them.
        TRMng = New Manager.TrasferimentoManager(frmDorvoRio.lstofThread)
        CLMng = New Manager.ClientiManager
        NGMng = New Manager.NegoziManager
        DVMng = New fendalia.common.DesvarManager
        GCMng = New Manager.GiacenzeManager

        ' The unloading season starts as the configured one; CreaNuovoTR and SelezionaStagione may change it.
        stagioneCorrente = CFGManager.StagioneCorrente
    End Sub

    ''' <summary>
    ''' Shows a note loaded from the archive: its header, sender, destination and recipient, its reason with the
    ''' settings that go with it, and its lines. The note keeps its number and IDs, so saving it replaces the
    ''' stored copy; it goes back into sync as a modified note (NEW in a shop, SERVER at head office).
    ''' </summary>
    Private Sub CaricaTrasferimento(ByVal tr As Manager.TrasferimentoManager.Trasferimento)
        IDTrasferimentoTServer = tr.IDTrasferimentoTServer
        ' The stock shown is the sender's with the note as in the grid: without the movements of its stored copy.
        GCMng.BollaEsclusa = IDTrasferimentoTServer
        IDTrasferimentoTClient = tr.IDTrasferimentoTClient
        SyncCS = If(CFGManager.Modalita.ToUpper = "SERVER", "SERVER", "NEW")
        NumeroTrasferimentoNegozio = tr.NumeroTrasferimentoNegozio
        DataTrasferimentoNegozio = tr.DataTrasferimentoNegozio
        NumBolla = tr.NumeroBolla
        DataBolla = tr.DataBolla
        StatoBolla = tr.StatoBolla
        AnnoStagione = tr.AnnoStagione
        Stagione = tr.Stagione

        negozioMittente = NGMng.leggiNegozio(tr.IDNegozioMittente)
        CaricaMarchiNegozio(tr.IDNegozioMittente)
        ccDataTrasf.Value = DataTrasferimentoNegozio
        VisualizzaDatiMittente(negozioMittente)
        CaricaNegozi()
        caricaTaglieColori()

        ' The destination shop fills the recipient from its customer; the note's own data is shown after it.
        If Not String.IsNullOrEmpty(tr.IDNegozioDestinazione) Then cmbNegozioDestinazione.Value = tr.IDNegozioDestinazione
        If tr.IDClienteDestinazione.HasValue Then destinatario = CLMng.leggiCliente(tr.IDClienteDestinazione.Value.ToString)
        edIDClienteDestinatario.Text = If(tr.IDClienteDestinazione.HasValue, tr.IDClienteDestinazione.Value.ToString, "")
        edRagSocDestinatario.Text = tr.RagioneSocialeDestinatario
        edPIVADestinatario.Text = tr.PIVADestinatario
        edCFDestinatario.Text = tr.CFDestinatario
        edIndirizzoDestinatario.Text = tr.IndirizzoDestinatario
        edCAPDestinatario.Text = tr.CAPDestinatario
        edCittaDestinatario.Text = tr.CittaDestinatario
        edProvinciaDestinatario.Text = tr.ProvinciaDestinatario
        edPaeseDestinatario.Text = tr.PaeseDestinatario
        edIndirizzoDestinazione.Text = tr.IndirizzoDestinazione
        edCAPDestinazione.Text = tr.CAPDestinazione
        edCittaDestinazione.Text = tr.CittaDestinazione
        edProvinciaDestinazione.Text = tr.ProvinciaDestinazione
        edPaeseDestinazione.Text = tr.PaeseDestinazione
        btnConfermaConMail.Enabled = (CFGManager.InviaMailBollaClienteDestinatario AndAlso destinatario IsNot Nothing AndAlso Not String.IsNullOrEmpty(destinatario.EMail)) OrElse (CFGManager.InviaMailBollaNegozioDestinatario AndAlso negozioDestinazione IsNot Nothing AndAlso Not String.IsNullOrEmpty(negozioDestinazione.Mail))

        mCausale = tr.Causale
        Try
            cmbCausale.SelectedValue = mCausale
        Catch
            cmbCausale.Text = mCausale
        End Try
        CaricaImpostazioniTR(mCausale)
        cmbMezzo.Text = tr.MezzoTrasporto
        cmbAspetto.Text = tr.AspettoColli
        cmbPorto.Text = tr.Porto
        cmbVettore.SelectedValue = tr.Vettore
        edNrColli.Value = tr.Colli
        edPeso.Value = tr.Peso
        edNote.Text = tr.Note

        CaricaRighe(IDTrasferimentoTServer)
        SelezionaStagione(False)

        ' Filling the form is no change by the user.
        frmDorvoRio.DatiModificati = False
    End Sub

    ''' <summary>
    ''' The settings of the reason (DesVar CAUSALE): amounts at cost ("C ") or at price ("P ", "P0" for price 0),
    ''' the amount printed on the note, the recipient asked for each note. A reason that is not coded takes the
    ''' general setting ScaricaBollaAlCosto. The grid columns follow the settings.
    ''' </summary>
    Private Sub CaricaImpostazioniTR(ByVal Causale As String)
        mImpostazioni = Manager.TrasferimentoManager.getImpostazioniTrasferimento(Causale)
        If mImpostazioni IsNot Nothing Then
            mScaricaBollaAlCosto = mImpostazioni.tipoImporto.Trim = "C"
            mStampaImporto = mImpostazioni.stampaCampoImporto
            mDDTInRiga = mImpostazioni.datiDDTInRiga
        Else
            mScaricaBollaAlCosto = CFGManager.ScaricaBollaAlCosto
            mStampaImporto = False
            mDDTInRiga = False
        End If
        impostaPagina()
    End Sub

    ''' <summary>
    ''' Costs and amounts are hidden in a shop, and at head office to operators, when NascondiCostoSeClient is
    ''' set (the same rule as the archive of notes).
    ''' </summary>
    Private Function NascondiCosto() As Boolean
        Return CFGManager.NascondiCostoSeClient AndAlso (CFGManager.Modalita.ToUpper = "CLIENT" OrElse
            (CFGManager.Modalita.ToUpper = "SERVER" AndAlso fendalia.common.CurrentUser.GetInstance.Tipo = fendalia.common.CurrentUser.TipoUtente.operatore))
    End Function

    Private Sub ImpostaColonnaQuantita()
        If CFGManager.QuantitaDecimale Then
            gridArticoli.RootTable.Columns("Quantita").FormatString = "n3"
            gridArticoli.RootTable.Columns("Quantita").TotalFormatString = "n3"
        Else
            gridArticoli.RootTable.Columns("Quantita").FormatString = "n0"
            gridArticoli.RootTable.Columns("Quantita").TotalFormatString = "n0"
        End If
    End Sub

    ''' <summary>
    ''' Pieces and amount of the note from its lines. The amount is shown only when the Importo column is.
    ''' </summary>
    Private Sub CalcolaTotale()
        Dim totale, capi As Decimal
        Dim valore As Func(Of Object, Decimal) = Function(v) If(v Is Nothing OrElse v Is DBNull.Value, 0D, CDec(v))
        For Each r As GridEXRow In gridArticoli.GetDataRows
            If r.RowType <> RowType.Record Then Continue For
            capi += valore(r.Cells("Quantita").Value)
            totale += valore(r.Cells("Importo").Value)
        Next
        edNrCapi.Value = capi
        edTotale.Value = totale
        edTotale.Visible = gridArticoli.RootTable.Columns("Importo").Visible
        lblTotale.Visible = edTotale.Visible
    End Sub

    ''' <summary>
    ''' The Giacenza column holds the sending shop's stock left after each line (aggiornaGiacenza), so it is shown
    ''' once the sending shop is known, named after it.
    ''' </summary>
    Private Sub VisualizzaStatoGiacenza()
        Dim col As GridEXColumn = gridArticoli.RootTable.Columns("Giacenza")
        col.Visible = negozioMittente IsNot Nothing
        If negozioMittente IsNot Nothing Then col.Caption = "Giac. " & negozioMittente.IDNegozio
    End Sub

    ''' <summary>
    ''' Orange rows: article of a season other than the unloading one; blue text: brand not of the sending shop
    ''' (the legends under the grid); with ColoraGiacenza, the stock thresholds as on the receipt.
    ''' </summary>
    Private Sub ColoraGriglia()
        Dim grig As GridEXFormatCondition
        grig = New GridEXFormatCondition(gridArticoli.RootTable.Columns("InStagione"), ConditionOperator.Equal, "False")
        grig.FormatStyle.BackColor = Color.Orange
        grig.AllowMerge = True
        gridArticoli.RootTable.FormatConditions.Add(grig)

        If CFGManager.ColoraGiacenza Then
            ' The higher threshold goes first, so the lower one's colour wins where both apply.
            Dim soglie As New List(Of KeyValuePair(Of Integer, Color))
            soglie.Add(New KeyValuePair(Of Integer, Color)(CFGManager.SogliaAvvisoGiacenza, Color.GreenYellow))
            soglie.Add(New KeyValuePair(Of Integer, Color)(CFGManager.Soglia2AvvisoGiacenza, Color.Red))
            soglie.Sort(Function(a, b) b.Key.CompareTo(a.Key))
            For Each s As KeyValuePair(Of Integer, Color) In soglie
                grig = New GridEXFormatCondition(gridArticoli.RootTable.Columns("Giacenza"), ConditionOperator.LessThanOrEqualTo, s.Key)
                grig.FormatStyle.BackColor = s.Value
                gridArticoli.RootTable.FormatConditions.Add(grig)
            Next
        End If

        grig = New GridEXFormatCondition(gridArticoli.RootTable.Columns("InMarchi"), ConditionOperator.Equal, "False")
        grig.FormatStyle.ForeColor = Color.Blue
        grig.AllowMerge = True
        gridArticoli.RootTable.FormatConditions.Add(grig)
    End Sub

    ''' <summary>
    ''' With Chiedi the unloading season is asked (F9); then every line is checked against it (InStagione).
    ''' A changed season marks the note modified.
    ''' </summary>
    Private Sub SelezionaStagione(ByVal Chiedi As Boolean)
        If Chiedi Then
            Dim f As New frmSelezioneStagioneAnagrafica(stagioneCorrente, "Seleziona la Stagione per cui stai Scaricando la merce tramite la Bolla", "Seleziona la Stagione di Scarico per le Bolle", Nothing)
            Try
                If f.ShowDialog() <> DialogResult.OK Then Exit Sub
                If stagioneCorrente <> f.Stagione Then frmDorvoRio.DatiModificati = True
                stagioneCorrente = f.Stagione
                AnnoStagione = stagioneCorrente.Substring(4, 2)
                Stagione = stagioneCorrente.Substring(0, 1)
                uiPanelProva.Text = "Emissione Bolle - Scarico Articoli della Stagione " & stagioneCorrente & " - " & DataTrasferimentoNegozio.ToLongDateString
            Finally
                f.Dispose()
            End Try
        End If
        For Each r As GridEXRow In gridArticoli.GetDataRows
            r.BeginEdit()
            r.Cells("InStagione").Value = frmDorvoRio.valutaInStagione(r.Cells("Stagione").Text, stagioneCorrente)
            r.EndEdit()
        Next
    End Sub

    ''' <summary>
    ''' Returned goods (frmResoMerce) go on the note as lines with negative quantity, valued as the other lines.
    ''' </summary>
    Private Sub stornaResi()
        Dim f As New frmResoMerce(mScaricaBollaAlCosto, negozioMittente.Listino, DataTrasferimentoNegozio)
        Try
            If f.ShowDialog(frmDorvoRio) <> DialogResult.OK OrElse f.ArticoliResi.Count = 0 Then Exit Sub
            Dim resi As New List(Of SelectTaglieColori.ArticoloSelezionato)
            For Each a As SelectTaglieColori.ArticoloSelezionato In f.ArticoliResi
                resi.Add(New SelectTaglieColori.ArticoloSelezionato(a.IdArticolo, -Math.Abs(a.Quantita)))
            Next
            Dim mancanti As List(Of String) = AggiungiRigheArticoli(resi)
            aggiornaGiacenza()
            CalcolaTotale()
            frmDorvoRio.AbilitazioneMenu(False)
            If mancanti.Count > 0 Then
                fendalia.common.MyLog.UserError("viewTR", "Resi: articoli non inseriti: " & String.Join(";", mancanti.ToArray), Nothing)
                frmMsgBox.MostraMessaggio("ATTENZIONE: " & mancanti.Count & " ARTICOLI RESI NON INSERITI !!!" & vbCrLf & "(vedere la tab Messaggi per i dettagli)", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("viewTR", "Errore in stornaResi", ex)
            frmMsgBox.MostraMessaggio("Errore nell'inserimento dei resi: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Puts the article in the current line of the note. The line is valued at the sending shop's price (band
    ''' price, band discount, its price list at the note's date), or at the article's cost when the note goes at
    ''' cost; a reason "P0" values it at 0. A given price and discount replace those; the gap between the list
    ''' (or cost) value and the final price becomes the line's deduction, plus any given Deduzione per piece. A
    ''' negative quantity is a return. False, with the error logged, when the article cannot be shown.
    ''' </summary>
    Private Function VisualizzaArticoloScelto(ByVal Articolo As ArticoliManager.Articolo, ByVal prezzoUnitario As Decimal?, ByVal Quantita As Decimal,
                                              ByVal Sconto As Decimal?, ByVal Deduzione As Decimal?, ByVal categoria As Long, ByVal peso As Decimal) As Boolean
        Try
            If Articolo Is Nothing OrElse String.IsNullOrEmpty(Articolo.IdArticolo) Then Return False
            Dim listino As String = negozioMittente.Listino
            Dim fascia As Integer
            Dim prezzoFascia, prezzoAnagrafica, costo, scontoFascia As Decimal
            Dim descrizione As String

            ' categoria is 1-based and selects one piece of a complete article; 0 means the whole article.
            Dim matrice As ArticoliManager.Spezzato = Nothing
            If Articolo.Tipo = ArticoliManager.Articolo.TipoArticolo.Completo AndAlso categoria <> 0 Then matrice = Articolo.leggiSpezzati(categoria - 1)
            If matrice Is Nothing Then
                fascia = If(Articolo.PrezzoPerFascia(CFGManager.FasciaPrezzo, listino, DataTrasferimentoNegozio) <> Articolo.Prezzo(listino, DataTrasferimentoNegozio), CFGManager.FasciaPrezzo, 0)
                prezzoFascia = Articolo.PrezzoPerFascia(fascia, listino, DataTrasferimentoNegozio)
                prezzoAnagrafica = Articolo.Prezzo(listino, DataTrasferimentoNegozio)
                scontoFascia = Articolo.ScontoPerFascia(fascia)
                costo = Articolo.Costo
                descrizione = Articolo.Descrizione
            Else
                fascia = If(matrice.PrezzoPerFascia(CFGManager.FasciaPrezzo, "", Nothing) <> matrice.Prezzo, CFGManager.FasciaPrezzo, 0)
                prezzoFascia = matrice.PrezzoPerFascia(fascia, listino, Nothing)
                prezzoAnagrafica = matrice.Prezzo(listino, Nothing)
                scontoFascia = matrice.ScontoPerFascia(fascia)
                costo = matrice.Costo
                descrizione = matrice.Descrizione
            End If

            Dim prezzoBase As Decimal = If(mScaricaBollaAlCosto, costo, prezzoAnagrafica)
            Dim prezzoFinale As Decimal
            If prezzoUnitario.HasValue Then
                prezzoFinale = prezzoUnitario.Value
            ElseIf mScaricaBollaAlCosto Then
                prezzoFinale = costo
            ElseIf mImpostazioni IsNot Nothing AndAlso mImpostazioni.tipoImporto = "P0" Then
                prezzoFinale = 0
            Else
                prezzoFinale = prezzoFascia
            End If
            Dim scontoFinale As Decimal = If(Sconto.HasValue, Sconto.Value, If(mScaricaBollaAlCosto, 0D, scontoFascia))
            If prezzoBase = 0 Then prezzoBase = prezzoFinale

            ' Returns carry a negative quantity and deduction, as on the receipt.
            Dim segno As Decimal = If(Quantita < 0, -1D, 1D)
            Dim tipo As ScontrinoManager.TipoVendita = If(Quantita < 0, ScontrinoManager.TipoVendita.RES, ScontrinoManager.TipoVendita.SCA)
            Dim deduzioneUnitaria As Decimal = (If(Deduzione, 0D) + prezzoBase - prezzoFinale) * segno
            If scontoFinale <> 0 AndAlso deduzioneUnitaria <> 0 Then
                deduzioneUnitaria -= Math.Round(prezzoBase * scontoFinale / 100 * segno, 2, MidpointRounding.AwayFromZero)
            End If
            Dim valRiga As New ValoriRiga(prezzoBase, Quantita, scontoFinale, deduzioneUnitaria, tipo)

            ' A barcode already typed at the minimum length is kept.
            Dim barcode As Object = gridArticoli.GetValue("Barcode")
            If barcode Is Nothing OrElse barcode Is DBNull.Value OrElse barcode.ToString.Length < CFGManager.LunghezzaMinBarcode Then
                gridArticoli.SetValue("Barcode", If(String.IsNullOrEmpty(Articolo.Barcode), Articolo.IdArticolo, Articolo.Barcode))
            End If
            gridArticoli.SetValue("IDArticolo", Articolo.IdArticolo)
            gridArticoli.SetValue("Articolo", Articolo.Articolo)
            gridArticoli.SetValue("Taglia", Articolo.Taglia)
            gridArticoli.SetValue("Colore", Articolo.Colore)
            gridArticoli.SetValue("Descrizione", descrizione)
            gridArticoli.SetValue("CostoArticolo", costo)
            gridArticoli.SetValue("PrezzoArticolo", prezzoAnagrafica)
            gridArticoli.SetValue("Prezzo", Math.Abs(valRiga.PrezzoScontato))
            gridArticoli.SetValue("Quantita", valRiga.Quantita)
            gridArticoli.SetValue("Sconto", valRiga.Sconto)
            gridArticoli.SetValue("Deduzione", valRiga.DeduzioneImporto)
            gridArticoli.SetValue("Importo", valRiga.ImportoFinale)
            gridArticoli.SetValue("Categoria", categoria)
            gridArticoli.SetValue("Peso", peso)
            gridArticoli.SetValue("FasciaPrezzo", fascia)
            gridArticoli.SetValue("PrezzoFascia", prezzoFascia)
            gridArticoli.SetValue("Stagione", If(Articolo.Stagione = "C", "CCC", Articolo.Stagione & Articolo.Anno))
            gridArticoli.SetValue("InStagione", frmDorvoRio.valutaInStagione(Articolo.Stagione & Articolo.Anno, stagioneCorrente))
            gridArticoli.SetValue("InMarchi", lstMarchiNegozio Is Nothing OrElse lstMarchiNegozio.Contains(Articolo.Marchio))

            frmDorvoRio.DatiModificati = True
            Return True
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("viewTR", "Errore in VisualizzaArticoloScelto " & If(Articolo Is Nothing, "", Articolo.IdArticolo), ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Saves the note (F10): header from the form, one line per grid row, at dtaAzione. With InviaMail the note
    ''' is then mailed to the recipients set in the preferences. A new note and a note from the archive are saved
    ''' the same way: the stored copy with the same client ID is replaced. After the save the note may be printed
    ''' (ChiediStampaAlSalvaBolla) and the view is left; on an error the form stays as it is.
    ''' </summary>
    Private Sub Salva(ByVal dtaAzione As Date, ByVal InviaMail As Boolean)
        Dim errore As String = Nothing
        Dim conMail As Boolean = btnConfermaConMail.Enabled
        Try
            gridArticoli.UpdateData()
            If negozioMittente Is Nothing Then
                frmMsgBox.MostraMessaggio("NEGOZIO MITTENTE NON DEFINITO. Impossibile salvare i dati.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Exit Sub
            End If
            If gridArticoli.GetDataRows.Length = 0 Then
                frmMsgBox.MostraMessaggio("NESSUNA RIGA INSERITA. Impossibile salvare i dati.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Exit Sub
            End If
            btnConferma.Enabled = False
            btnConfermaConMail.Enabled = False
            Me.Cursor = Cursors.WaitCursor
            TempoFiltroLog = Now

            Dim idCliente As Long = 0
            Long.TryParse(edIDClienteDestinatario.Text, idCliente)
            mioTR = New Manager.TrasferimentoManager.Trasferimento(frmDorvoRio.lstofThread, negozioMittente.IDNegozio, CInt(edNumTrasf.Value), Year(DataTrasferimentoNegozio).ToString,
                DataTrasferimentoNegozio, edNegozioMittente.Text, edIndirizzoMittente.Text, edCittaMittente.Text, edCapMittente.Text, edProvinciaMittente.Text, edPaeseMittente.Text,
                edRagSocDestinatario.Text, edPIVADestinatario.Text, edCFDestinatario.Text, edIndirizzoDestinatario.Text, edCittaDestinatario.Text, edCAPDestinatario.Text,
                edProvinciaDestinatario.Text, edPaeseDestinatario.Text, If(destinatario Is Nothing, "", destinatario.Telefono), If(destinatario Is Nothing, "", destinatario.Fax),
                If(negozioDestinazione Is Nothing, "", negozioDestinazione.IDNegozio), If(negozioDestinazione Is Nothing, "", negozioDestinazione.Descrizione),
                edIndirizzoDestinazione.Text, edCittaDestinazione.Text, edCAPDestinazione.Text, edProvinciaDestinazione.Text, edPaeseDestinazione.Text,
                cmbMezzo.Text, mCausale, cmbAspetto.Text, CInt(edNrColli.Value), edNote.Text, cmbPorto.Text, CDec(edPeso.Value),
                If(NumBolla, 0), If(DataBolla, Date.MinValue), StatoBolla, IDTrasferimentoTServer, IDTrasferimentoTClient, AnnoStagione, Stagione, SyncCS, idCliente,
                If(cmbVettore.SelectedValue Is Nothing, "", cmbVettore.SelectedValue.ToString))

            Dim valore As Func(Of Object, Decimal) = Function(v) If(v Is Nothing OrElse v Is DBNull.Value, 0D, CDec(v))
            For Each r As GridEXRow In gridArticoli.GetDataRows
                Dim stg As String = r.Cells("Stagione").Text
                mioTR.InserisciRiga(r.Cells("IDArticolo").Text, valore(r.Cells("Prezzo").Value), valore(r.Cells("Quantita").Value), valore(r.Cells("Sconto").Value),
                    valore(r.Cells("Deduzione").Value), valore(r.Cells("Importo").Value), r.Cells("Note").Text, 0, SyncCS, False, CLng(valore(r.Cells("Categoria").Value)),
                    valore(r.Cells("Peso").Value), valore(r.Cells("PrezzoArticolo").Value), valore(r.Cells("CostoArticolo").Value), valore(r.Cells("PrezzoFascia").Value),
                    CInt(valore(r.Cells("FasciaPrezzo").Value)), If(stg.Length > 1, stg.Substring(1), ""), If(stg.Length > 0, stg.Substring(0, 1), ""))
            Next

            mioTR.Salva(CFGManager.Modalita, dtaAzione, False, InviaMail)

            frmDorvoRio.DatiModificati = False
            If CFGManager.ChiediStampaAlSalvaBolla AndAlso frmMsgBox.MostraMessaggio("Stampare la bolla n. " & mioTR.NumeroTrasferimentoNegozio & "?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, Nothing, Nothing) Then
                dlgReport.caricaReportBolla(mioTR.IDTrasferimentoTServer, CFGManager.DettaglioStampaBolle, CFGManager.OrdinamentoStampaBolle, mStampaImporto)
                dlgReport.ShowDialog()
            End If
        Catch ex As Exception
            errore = ex.Message & If(ex.InnerException Is Nothing, "", " (" & ex.InnerException.Message & ")")
            fendalia.common.MyLog.SystemError("viewTR", "Errore in salvataggio trasferimento", ex)
            fendalia.common.MyLog.UserError("viewTR", "Errore in salvataggio trasferimento: " & errore, Nothing)
        Finally
            Me.Cursor = Cursors.Default
            btnConferma.Enabled = True
            frmDorvoRio.PBAvanzamento.Value = 0
        End Try

        If errore IsNot Nothing Then
            btnConfermaConMail.Enabled = conMail
            If Not frmDorvoRio.VisualizzaLogUtente(TempoFiltroLog, "ERRORI IN SALVATAGGIO TRASFERIMENTO", "TR") Then
                frmMsgBox.MostraMessaggio("Errore in salvataggio trasferimento: " & errore, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If
            AttivaRiga(True)
        Else
            Uscita()
        End If
    End Sub

End Class
