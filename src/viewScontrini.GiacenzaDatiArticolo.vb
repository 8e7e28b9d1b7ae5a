' Keeps a receipt view's grid and its main window in step. The "Giacenza" column shows each line's
' store stock, read through GCMng, minus the "Quantita" of every matching line at or above it. A
' dialog edits a single line, with the line's promotion reversed for the duration of the edit. A
' price moved beyond a configured threshold can be written back to the article. Changes are
' tracked in datiModificati and merged into frmDorvoRio.DatiModificati, which also decides whether
' the menus are enabled. Leaving the view unloads or reuses it according to Multiscontrini, the
' number of open tabs and whether the receipt came from the archive.
Imports DorvoRio.Manager.CFGManager
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager.ScontrinoManager
Imports System.Transactions
Imports DorvoRio.Manager.GiacenzeManager
Imports Microsoft.PointOfService
Imports DorvoRio.Manager
Imports DorvoRio.Manager.ArticoliManager
Imports DorvoRio.Functions
Imports DorvoRio.fendalia.common.PointOfSale
Imports Janus.Windows.GridEX


Partial Public Class viewScontrini
    Inherits viewBase

#Region "Variabili Modulo"

    ''' <summary>
    ''' Does nothing unless blnAggiornaLavistaPerArticolo is set. Each row matching the given key
    ''' gets its stock recalculated. The key is IdArticolo alone, or articolo, taglia, colore and
    ''' stagione, or only the first three, depending on the two season options. Example: stock 5
    ''' with matching rows of quantity 1, 2 and 1 gives 4, 2 and 1 in turn. A return row stored as
    ''' -1 (see CalcolaQuantita) adds one back instead.
    ''' </summary>
    Private Sub aggiornaGiacenzaArticolo(ByVal id As String, ByVal art As String, ByVal tg As String, ByVal cl As String, ByVal stg As String)
        If blnAggiornaLavistaPerArticolo Then
            Dim gr As GridEXRow
            Dim rs As GridEXRow

            Dim DecGiac As Decimal = 0

            ' Every matching row triggers a fresh stock read and a second pass over the grid, so
            ' the work grows with the square of the row count.
            For Each gr In gridArticoli.GetDataRows
                If CFGManager.ChiediStagioneArticoli Then
                    If CFGManager.ChiediDettaglioStagioneArticoli Then
                        If id = CType(gr.Cells("IdArticolo").Value, String) Then
                            'Funzione per calcolare la giacenza dopo aver fatto una vendita
                            DecGiac = GCMng.RilevaGiacenzaArticolo(id, IDNegozio)
                            For Each rs In gridArticoli.GetDataRows
                                ' Only rows up to and including the current one are subtracted.
                                ' The first row with a greater Position ends the inner scan.
                                If rs.Position <= gr.Position Then
                                    If id = CType(rs.Cells("IdArticolo").Value, String) Then
                                        DecGiac = DecGiac - CType(rs.Cells("Quantita").Value, Decimal)
                                    End If
                                Else
                                    Exit For
                                End If
                            Next
                            ' BeginEdit and EndEdit bracket the write so the grid commits the new
                            ' value to the row.
                            gr.BeginEdit()
                            gr.Cells("Giacenza").Value = DecGiac
                            gr.EndEdit()
                        End If
                    Else
                        stg = stg.Replace("I", "A").Replace("E", "P")
                        If art = CType(gr.Cells("Articolo").Value, String) AndAlso _
                            tg = CType(gr.Cells("Taglia").Value, String) AndAlso _
                            cl = CType(gr.Cells("Colore").Value, String) AndAlso _
                            stg = CType(gr.Cells("Stagione").Value, String).Replace("I", "A").Replace("E", "P") Then
                            'Funzione per calcolare la giacenza dopo aver fatto una vendita
                            DecGiac = GCMng.RilevaGiacenzaArticolo(art, tg, cl, stg, IDNegozio)
                            For Each rs In gridArticoli.GetDataRows
                                If rs.Position <= gr.Position Then
                                    If art = CType(rs.Cells("Articolo").Value, String) AndAlso _
                                    tg = CType(rs.Cells("Taglia").Value, String) AndAlso _
                                    cl = CType(rs.Cells("Colore").Value, String) AndAlso _
                                    stg = CType(rs.Cells("Stagione").Value, String).Replace("I", "A").Replace("E", "P") Then
                                        DecGiac = DecGiac - CType(rs.Cells("Quantita").Value, Decimal)
                                    End If
                                Else
                                    Exit For
                                End If
                            Next
                            gr.BeginEdit()
                            gr.Cells("Giacenza").Value = DecGiac
                            gr.EndEdit()
                        End If
                    End If
                Else
                    ' Without season handling, rows with the same articolo, taglia and colore
                    ' share one stock figure whatever their season.
                    If art = CType(gr.Cells("Articolo").Value, String) AndAlso _
                        tg = CType(gr.Cells("Taglia").Value, String) AndAlso _
                        cl = CType(gr.Cells("Colore").Value, String) Then
                        'Funzione per calcolare la giacenza dopo aver fatto una vendita
                        DecGiac = GCMng.RilevaGiacenzaArticolo(art, tg, cl, IDNegozio)
                        For Each rs In gridArticoli.GetDataRows
                            If rs.Position <= gr.Position Then
                                If art = CType(rs.Cells("Articolo").Value, String) AndAlso _
                                tg = CType(rs.Cells("Taglia").Value, String) AndAlso _
                                cl = CType(rs.Cells("Colore").Value, String) Then
                                    DecGiac = DecGiac - CType(rs.Cells("Quantita").Value, Decimal)
                                End If
                            Else
                                Exit For
                            End If
                        Next
                        gr.BeginEdit()
                        gr.Cells("Giacenza").Value = DecGiac
                        gr.EndEdit()
                    End If
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' Runs only when the receipt state is CH. It opens the closing dialog modally for this store
    ''' and the receipt's date, passing zero and empty placeholders, and disposes it once it is
    ''' closed.
    ''' </summary>
    Private Sub aggiornaChiusuraGiornata()
        If Stato = ScontrinoManager.Scontrino.StatoScontrino.CH Then
            Dim frmCh As frmChiusuraSC = New frmChiusuraSC(IDNegozio, Data.Date, 0, 0, 0, 0, 0, "", 0, 0)
            frmCh.ShowDialog(frmDorvoRio)
            frmCh.Dispose()
        End If
    End Sub

    'Funzione per calcolare la giacenza per chiamata globale dopo aver fatto una vendita
    Private Sub aggiornaGiacenza()
        ' Unlike aggiornaGiacenzaArticolo, this ignores blnAggiornaLavistaPerArticolo and rewrites
        ' every row. Each row gets its own stock read and an inner scan. These variables are
        ' overwritten on every iteration, so no value carries over between rows.
        Dim artic As String = ""
        Dim color As String = ""
        Dim tg As String = ""
        Dim stg As String = ""
        Dim idArt As String = ""
        Dim giac As Decimal = 0
        For Each gr As GridEXRow In gridArticoli.GetDataRows
            If CFGManager.ChiediStagioneArticoli Then
                If CFGManager.ChiediDettaglioStagioneArticoli Then
                    ' The cell Object is assigned to a String through implicit conversion. The
                    ' same key rules as the per-article routine apply, chosen by the two season
                    ' options.
                    idArt = gr.Cells("IdArticolo").Value
                    giac = GCMng.RilevaGiacenzaArticolo(idArt, IDNegozio)
                    For Each rs As GridEXRow In gridArticoli.GetDataRows
                        If rs.Position <= gr.Position Then
                            If idArt = CStr(rs.Cells("idArticolo").Value) Then
                                giac = giac - CDec(rs.Cells("Quantita").Value)
                            End If
                        Else
                            Exit For
                        End If
                    Next
                    gr.BeginEdit()
                    gr.Cells("Giacenza").Value = giac
                    gr.EndEdit()
                Else
                    artic = gr.Cells("Articolo").Value
                    tg = gr.Cells("Taglia").Value
                    color = gr.Cells("Colore").Value
                    ' The season is normalised exactly as in aggiornaGiacenzaArticolo, before both
                    ' the lookup and the comparisons, so the two routines agree on which rows
                    ' match.
                    stg = CStr(gr.Cells("Stagione").Value).Replace("I", "A").Replace("E", "P")
                    giac = GCMng.RilevaGiacenzaArticolo(artic, tg, color, stg, IDNegozio)
                    For Each rs As GridEXRow In gridArticoli.GetDataRows
                        If rs.Position <= gr.Position Then
                            If artic = CStr(rs.Cells("Articolo").Value) AndAlso _
                            tg = CStr(rs.Cells("Taglia").Value) AndAlso _
                            color = CStr(rs.Cells("Colore").Value) AndAlso _
                            stg = CStr(rs.Cells("Stagione").Value).Replace("I", "A").Replace("E", "P") Then
                                giac = giac - CDec(rs.Cells("Quantita").Value)
                            End If
                        Else
                            Exit For
                        End If
                    Next
                    gr.BeginEdit()
                    gr.Cells("Giacenza").Value = giac
                    gr.EndEdit()
                End If
            Else
                artic = gr.Cells("Articolo").Value
                tg = gr.Cells("Taglia").Value
                color = gr.Cells("Colore").Value
                giac = GCMng.RilevaGiacenzaArticolo(artic, tg, color, IDNegozio)
                For Each rs As GridEXRow In gridArticoli.GetDataRows
                    If rs.Position <= gr.Position Then
                        If artic = CStr(rs.Cells("Articolo").Value) AndAlso _
                        tg = CStr(rs.Cells("Taglia").Value) AndAlso _
                        color = CStr(rs.Cells("Colore").Value) Then
                            giac = giac - CDec(rs.Cells("Quantita").Value)
                        End If
                    Else
                        Exit For
                    End If
                Next
                gr.BeginEdit()
                gr.Cells("Giacenza").Value = giac
                gr.EndEdit()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Counts the ScontrinoT rows whose SyncCS differs from all three listed markers. Under SQL
    ''' comparison rules, rows with a NULL SyncCS are not counted either. Any exception returns 0,
    ''' so 0 means either no rows or a failed query.
    ''' </summary>
    Private Function SalvataggiEffettuati() As Integer
        Dim sql As String = "SELECT COUNT(*) AS cnt FROM ScontrinoT WHERE  (SyncCS <> N'SERVERELI') AND (SyncCS <> N'NEWELI') AND (SyncCS <> N'ELI')"
        Dim cmd As System.Data.Common.DbCommand

        cmd = MyCastDB.NuovoCommand(sql)
        Try
            ' The connection is opened fresh and released by Using. It is attached to the command
            ' before ExecuteScalar runs.
            Using con As System.Data.Common.DbConnection = SQLDatabase.getNewOpenConnection
                cmd.Connection = con
                Return CInt(cmd.ExecuteScalar)
            End Using
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' nuovoScontrino is stored before the confirmation prompt, so CaricoNuovoScontrino holds it
    ''' even if the user decides to stay.
    ''' </summary>
    Private Sub Uscita(Optional ByVal nuovoScontrino As Boolean = False)
        'PER LA FUNZIONE DI CHIUSURA DELLA PAGINA DOPO AVER SALVATO O ELIMINATO UNO SCONTRINO SI DEVE UTILIZZARE
        'IL METODO scaricaTabViste(nomeTabView) FORNITO DALLA frmDorvoRio
        'VIENE PASSATO IL NOME DELLA VISTA DA SCARICARE... BALLING o CAPI o VEND o SCONT
        'E VIENE EFFETTUATO IL CONTROLLO IN BASE AL VALORE DEL FLAG "CFGManager.Multiscontrini"
        'NEL FORM PRINCIPALE IL CONTROLLO SI EFFETTUA TRAMITE IL TAGLIO DEL "uiTabVistaPanel.SelectedPanel.Name"

        CaricoNuovoScontrino = nuovoScontrino

        ' When there are unsaved changes and the user answers No, a row is reactivated and the
        ' view stays open with nothing unloaded.
        If datiModificati Then
            If Not frmMsgBox.MostraMessaggio("SEI SICURO DI VOLER USCIRE SENZA SALVARE I DATI?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
                AttivaRiga(True)
                Exit Sub
            End If
        End If

        ' With several receipts, if more than one tab is open or a new receipt follows, only the
        ' menus are refreshed from the main window's flag. In every other case the local flag is
        ' cleared through scontrinoModificato.
        If Multiscontrini = True Then
            If frmDorvoRio.objTabViewOpened > 0 Then
                If frmDorvoRio.objTabViewOpened > 1 Or CaricoNuovoScontrino Then
                    frmDorvoRio.AbilitazioneMenu(Not frmDorvoRio.DatiModificati)
                Else
                    scontrinoModificato(False)
                End If
            Else
                scontrinoModificato(False)
            End If
        Else
            scontrinoModificato(False)
        End If

        'PER LA FUNZIONE DI CHIUSURA DELLA PAGINA DOPO AVER SALVATO UNO SCONTRINO NON VA BENE IL METODO UTILIZZATO NELLE ALTRE
        'PAGINE CON LA FUNZIONE objCurrentView.SwitchCanUnload.

        If CaricoDaArchivio Then

            ' An archived receipt in single mode, or in the last open tab, re-fires the ribbon's
            ' CaricaSC command. Otherwise only the selected tab, found by its panel name, is
            ' unloaded.
            If Multiscontrini = False Or frmDorvoRio.objTabViewOpened <= 1 Then
                frmDorvoRio.Ribbon1_CommandClick(Me, New Janus.Windows.Ribbon.CommandEventArgs(frmDorvoRio.CaricaSC))
            Else
                frmDorvoRio.scaricaTabViste(frmDorvoRio.uiTabVistaPanel.SelectedPanel.Name)

            End If
            scontrinoModificato(False)

        Else

            ' The recovery file is removed only when table-saving of receipts is configured.
            If ScontriniSalvaTavoli Then EliminaFileDiRecupero()

            If CaricoNuovoScontrino Then
                ' In single mode the same view is reused: the flag is reset, a new receipt is
                ' started and a row is activated. With several receipts the current tab is
                ' unloaded instead.
                If Multiscontrini = False Then
                    CaricoNuovoScontrino = False
                    Me.NuovoScontrino(False)

                    AttivaRiga(True)
                Else

                    frmDorvoRio.scaricaTabViste(frmDorvoRio.uiTabVistaPanel.SelectedPanel.Name)
                End If


            Else
                If Multiscontrini Then
                    ' When no new receipt follows, several receipts unload the tab with the extra
                    ' True argument, while single mode unloads the current view object.
                    frmDorvoRio.scaricaTabViste(frmDorvoRio.uiTabVistaPanel.SelectedPanel.Name, True)
                Else
                    frmDorvoRio.objCurrentView.UnloadObjectView()
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' The sign comes only from the action, never from the input. RES always gives a negative
    ''' amount and anything else a positive one. Examples: RES with 3 or -3 gives -3, and any other
    ''' action with -2 gives 2.
    ''' </summary>
    Private Function CalcolaQuantita(ByVal TipoAzione As String, ByVal Quantita As Decimal) As Decimal
        If TipoAzione = TipoVendita2String(TipoVendita.RES) Then
            Return Math.Abs(Quantita) * -1
        Else
            Return Math.Abs(Quantita)
        End If
    End Function

    ''' <summary>
    ''' Acts only when Confronta reports a confirmed out-of-threshold change. With price band 0, the
    ''' new price doubles as the original and goes to field "Prezzo". Otherwise the user must type
    ''' the original price and the field is "Prezzo" followed by the band, so band 2 gives
    ''' "Prezzo2".
    ''' </summary>
    Private Sub ControllaCambioPrezzoArticoloClient(ByVal strIDArticolo As String, ByVal decNuovoPrezzo As Decimal, ByVal decVecchioPrezzo As Decimal)
        If Confronta(decNuovoPrezzo, decVecchioPrezzo) Then
            Dim artmgr As New ArticoliManager.Articolo(strIDArticolo)
            Dim decPrezzoOriginale As Decimal
            Dim strStringa As String
            Dim strPrezzo As String

            If FasciaPrezzo = 0 Then
                decPrezzoOriginale = decNuovoPrezzo
                strStringa = "Prezzo"
            Else
                strPrezzo = "<prezzo originale>"

                ' The prompt repeats until the text is numeric. Cancelling the InputBox yields an
                ' empty string, which is not numeric, so the loop cannot be left without a number.
                Do Until IsNumeric(strPrezzo)

                    strPrezzo = InputBox("Inserire il prezzo originale riportato nel cartellino", "Prezzo Originale", strPrezzo)
                    If Not IsNumeric(strPrezzo) Then
                        frmMsgBox.MostraMessaggio("Attenzione: inserire un valore numerico", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                    End If

                Loop

                ' The numeric string is converted to Decimal implicitly, using the current
                ' culture's number format.
                decPrezzoOriginale = strPrezzo
                strStringa = "Prezzo" & Manager.CFGManager.FasciaPrezzo

            End If

            ' The price state is written only when an article record was found with a non-empty
            ' id.
            If Not artmgr Is Nothing AndAlso artmgr.IdArticolo <> "" Then
                artmgr.SetStatoPrezzoArticoloClient(ArticoliManager.Articolo.StatoPrezzoArticolo.Chiuso, decPrezzoOriginale, artmgr.Costo, artmgr.Taglia, decNuovoPrezzo, strStringa, "")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when three conditions hold. The new price must lie outside old ±
    ''' SogliaPrezzoBloccoClient, ChiediPrezzoBloccoClient must be on, and the user must answer Yes.
    ''' Example: with old price 50 and threshold 5, a new price of 44 prompts the user, while 45 or
    ''' 55 return False without asking.
    ''' </summary>
    Private Function Confronta(ByVal decNuovoPrezzo As Decimal, ByVal decVecchioPrezzo As Decimal) As Boolean
        if decNuovoPrezzo < (decVecchioPrezzo - Manager.CFGManager.SogliaPrezzoBloccoClient) _
             or  decNuovoPrezzo > (decVecchioPrezzo + Manager.CFGManager.SogliaPrezzoBloccoClient) then
            if Manager.CFGManager.ChiediPrezzoBloccoClient then
                if frmMsgBox.MostraMessaggio("Vuoi rendere permanenti le modifiche del prezzo all'articolo indicato?" ,frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No)
					Return true
                Else
                    return false
                End If
            else
                Return False
            End If
        else
            Return False 
        End If
    End Function


    Private Sub CambiaDatiArticolo()
        ' Nothing happens unless the authorization check succeeds.
        If ChiediAutorizzazione("Sblocca Cambia Dati Riga Scontrino") Then
            Dim rigaScelta As Integer = -1
            Try
                ' Any pending cell edit is cancelled, so the values read below are the committed
                ' ones.
                gridArticoli.CancelCurrentEdit()
                ' Without a current record row, AttivaRiga(False) supplies one. A result of -1
                ' means no row is available and the whole edit is skipped.
                If gridArticoli.GetRow Is Nothing OrElse Not gridArticoli.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then
                    rigaScelta = AttivaRiga(False)
                Else
                    rigaScelta = gridArticoli.Row
                End If

                If rigaScelta <> -1 Then

                    gridArticoli.Row = rigaScelta

                    Dim opz As String = gridArticoli.GetValue("TipoAzione").ToString
                    ' The promotion is reversed before the line's values are read, so the dialog
                    ' works on the figures without the promotion; on cancel it is applied again.
                    Dim promoStornata As Boolean = CType(gridArticoli.GetValue("promoApplicata"), Boolean)
                    If promoStornata = True Then
                        stornoPromoArticolo(gridArticoli.GetRow, True)
                    End If
                    Dim oldPrezzoArt As Decimal = CType(gridArticoli.GetValue("PrezzoArticolo"), Decimal)
                    Dim vecPrezzo As Decimal = CType(gridArticoli.GetValue("Prezzo"), Decimal)
                    Dim vecQ As Decimal = CType(gridArticoli.GetValue("Quantita"), Decimal)
                    Dim oldQ As Decimal = vecQ
                    Dim vecSc As Decimal = CType(gridArticoli.GetValue("Sconto"), Decimal)
                    Dim vecFs As Integer = CType(gridArticoli.GetValue("FasciaPrezzo"), Integer)
                    Dim vecDeduz As Decimal = CType(gridArticoli.GetValue("Deduzione"), Decimal)
                    Dim newDeduz As Decimal = 0
                    Dim vecCatg As Integer = CType(gridArticoli.GetValue("Categoria"), Integer)
                    Dim vecPeso As Integer = CType(gridArticoli.GetValue("Peso"), Integer)
                    Dim vecTot As Decimal = CType(gridArticoli.GetValue("Importo"), Decimal)
                    Dim frmR As New frmModificaRigaArticolo(CType(gridArticoli.GetValue("IDArticolo"), String), _
                                                            CType(gridArticoli.GetValue("Articolo"), String), _
                                                            CType(gridArticoli.GetValue("Descrizione"), String), _
                                                            oldPrezzoArt, vecPrezzo, vecQ, vecTot, vecSc, vecDeduz, _
                                                            CType(gridArticoli.GetValue("Categoria"), Integer), opz, False, _
                                                            appNegozio.IDNegozio, Data, True)
                    'Opzione True: Concede Promo Strappo
                    'Opzione False: Non Concede

                    frmR.ShowDialog(frmDorvoRio)

                    ' The article's base price is checked first, against the dialog's price and
                    ' original price.
                    If frmR.DialogResult = Windows.Forms.DialogResult.OK Then
                        'controllo se devo modificare il prezzo base
                        ControllaCambioPrezzoArticoloClient(CType(gridArticoli.GetValue("IdArticolo"), String), frmR.Prezzo, frmR.PrezzoOriginale)

                        opz = frmR.TipoAzione
                        ' An OMG line that had no price band is given the current band.
                        If opz = TipoVendita2String(TipoVendita.OMG) AndAlso vecFs = 0 Then
                            vecFs = FasciaPrezzo
                        End If

                        ' The quantity's sign follows the chosen action, so switching to RES turns
                        ' 2 into -2.
                        vecQ = CalcolaQuantita(opz, frmR.Quantita)
                        vecPrezzo = frmR.Prezzo
                        If oldPrezzoArt = 0 Then oldPrezzoArt = vecPrezzo
                        vecSc = frmR.Sconto

                        ' The deduction passed on is always zero. When only a discount is set, the
                        ' original price is passed so the discount applies to it. The other two
                        ' cases pass the dialog's price.
                        newDeduz = 0
                        If Not frmR.DeduzionePrezzo = 0 Then
                            VisualizzaArticoloScelto(New Articolo(CType(gridArticoli.GetValue("IdArticolo"), String)), _
                                                     opz, vecPrezzo, vecQ, vecSc, newDeduz, _
                                                     Nothing, vecCatg, vecPeso, False)
                        ElseIf Not vecSc = 0 Then
                            VisualizzaArticoloScelto(New Articolo(CType(gridArticoli.GetValue("IdArticolo"), String)), _
                                                     opz, frmR.PrezzoOriginale, vecQ, vecSc, newDeduz, _
                                                     Nothing, vecCatg, vecPeso, False)
                        Else
                            VisualizzaArticoloScelto(New Articolo(CType(gridArticoli.GetValue("IdArticolo"), String)), _
                                                     opz, vecPrezzo, vecQ, vecSc, newDeduz, _
                                                     Nothing, vecCatg, vecPeso, False)
                        End If


                        ' Stock is refreshed only when the quantity changed, including a change of
                        ' sign alone. For example, 2 sold turned into a return of 2 becomes -2,
                        ' which triggers a refresh.
                        If Not vecQ = oldQ Then
                            aggiornaGiacenzaArticolo(CType(gridArticoli.GetValue("IdArticolo"), String), _
                                                     CType(gridArticoli.GetValue("Articolo"), String), _
                                                     CType(gridArticoli.GetValue("Taglia"), String), _
                                                     CType(gridArticoli.GetValue("Colore"), String), _
                                                     CType(gridArticoli.GetValue("Stagione"), String))
                        End If

                        ' The totals are recalculated and the receipt is marked modified only
                        ' after the line has been rewritten.
                        CalcolaTotale()
                        scontrinoModificato(True)

                    ElseIf promoStornata Then
                        applicaPromoArticoli()
                        CalcolaTotale()
                    End If
                    frmR = Nothing
                End If
            Catch ex As Exception
                ' Errors are logged and shown to the user rather than rethrown.
                MyLog.SystemError("viewSC", "Errore in ModificaDatiArticolo", ex)
                frmMsgBox.MostraMessaggio("Errore in impostazione dati articolo: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Finally
                ' Runs on every path after authorization, errors included, so a row is always
                ' reactivated afterwards.
                AttivaRiga(True)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The local flag is always set. With several receipts and more than one tab, clearing the flag
    ''' ORs it with the main window's flag, so another tab's pending changes still count. With a
    ''' single tab or in single mode, the main flag is simply overwritten. Menus are enabled only
    ''' when the main window has nothing modified.
    ''' </summary>
    Private Sub scontrinoModificato(ByVal modificato As Boolean)
        datiModificati = modificato
        If Multiscontrini = True Then
            If frmDorvoRio.objTabViewOpened > 0 Then
                If frmDorvoRio.objTabViewOpened > 1 Or modificato Then
                    If Me.datiModificati Then
                        frmDorvoRio.DatiModificati = Me.datiModificati
                    Else
                        frmDorvoRio.DatiModificati = Me.datiModificati OrElse frmDorvoRio.DatiModificati
                    End If
                Else
                    frmDorvoRio.DatiModificati = Me.datiModificati
                End If
            Else
                frmDorvoRio.DatiModificati = Me.datiModificati
            End If
        Else
            frmDorvoRio.DatiModificati = Me.datiModificati
        End If
        frmDorvoRio.AbilitazioneMenu(Not frmDorvoRio.DatiModificati)
    End Sub

#End Region

End Class
