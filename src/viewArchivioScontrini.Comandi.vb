Imports System.Data.Common
Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common
Imports Janus.Windows.GridEX

Partial Public Class viewArchivioScontrini

    ''' <summary>
    ''' Restores the shop and dates chosen before a receipt was opened. The first load waits for
    ''' the view-loaded notification handled by VistaCaricata.
    ''' </summary>
    Private Sub viewArchivioScontrini_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The first query runs when the view-loaded notification arrives, not here; VistaCaricata
        ' detaches itself after the first match.
        AddHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
        ' SCMng is shared with CancellaScontrini, which deletes through it, and with
        ' ScontrinoSelezionato, which passes on its myLstOfThread.
        SCMng = New ScontrinoManager(frmDorvoRio.lstofThread)
        lstGroup = New List(Of String)
        ' Page margins are in hundredths of an inch, so 50 gives half an inch on each side, on a
        ' landscape page.
        PageSetupDialog1.PageSettings.Margins.Bottom = 50
        PageSetupDialog1.PageSettings.Margins.Top = 50
        PageSetupDialog1.PageSettings.Margins.Left = 50
        PageSetupDialog1.PageSettings.Margins.Right = 50
        PageSetupDialog1.PageSettings.Landscape = True
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        frmDorvoRio.SCSel = Nothing

        CaricaNegozi()
        ' On the server the shop filter starts on only when a shop was saved in
        ' SelezioneNegozioArchivioSC, and that shop is put back in the combo.
        If CFGManager.IDNegozio.ToUpper = "SERVER" Then
            checkNegozio.Checked = frmDorvoRio.SelezioneNegozioArchivioSC IsNot Nothing
            checkNegozio.Enabled = True
            cmbIDNegozio.Enabled = checkNegozio.Checked
            If checkNegozio.Checked Then cmbIDNegozio.Value = frmDorvoRio.SelezioneNegozioArchivioSC
            FiltraPerNegozio.Enabled = Janus.Windows.UI.InheritableBoolean.True
        Else
            ' A shop machine is fixed on its own shop: the check, the combo and the
            ' FiltraPerNegozio command are all disabled.
            cmbIDNegozio.Value = CFGManager.IDNegozio
            checkNegozio.Checked = True
            checkNegozio.Enabled = False
            cmbIDNegozio.Enabled = False
            FiltraPerNegozio.Enabled = Janus.Windows.UI.InheritableBoolean.False
        End If
        ' singoloNegozio takes the state of the shop check as it stands after the branch above.
        singoloNegozio = checkNegozio.Checked
        ' The dates come from the main form, so they survive a receipt being opened; Esci resets
        ' them to today.
        cmbDataIni.Value = frmDorvoRio.SelezioneDataIniArchivioSC
        cmbDataFine.Value = frmDorvoRio.SelezioneDataFineArchivioSC
    End Sub

    Private Sub VistaCaricata(ByVal Vista As String)
        ' Notifications about other views are ignored; removing the handler keeps later
        ' notifications from reloading the archive.
        If Vista.Contains(Me.Name) Then
            RemoveHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
            VisualizzaArchivio(True)
        End If
    End Sub

    ''' <summary>
    ''' Loads the receipts of the shop (all shops when empty; a shop machine always its own) in the
    ''' date range, with their lines as child rows, or only the lines with the receipt data when
    ''' "solo dati Riga" is ticked. The query runs again only when forced or when shop or dates
    ''' changed. Deleted receipts (EL) are left out unless IncludiEliminati.
    ''' </summary>
    Private Sub VisualizzaDati(ByVal IDNegozio As String, ByVal forzaRefresh As Boolean, ByVal IncludiEliminati As Boolean)
        ' A shop machine always queries its own shop, whatever the caller passes.
        If CFGManager.IDNegozio.ToUpper <> "SERVER" Then IDNegozio = CFGManager.IDNegozio
        ' mIDNegozio, mDataIni and mDataFine hold the last successful load; with forzaRefresh
        ' False and the same shop and dates, no query runs.
        If Not (forzaRefresh OrElse mIDNegozio <> IDNegozio OrElse mDataIni <> cmbDataIni.Value OrElse mDataFine <> cmbDataFine.Value) Then Exit Sub

        ' Columns 10, 19 and 20 are the total, the pieces and the deduction that calcolaTotali sums.
        Const testata As String = "SELECT T.IDScontrinoTServer, T.IDScontrinoTClient, T.IDNegozio, N.Descrizione AS Negozio, N.Citta AS CittaNegozio, T.NumeroCassa, " &
            "T.NumeroScontrinoCassa, ISNULL(T.NumeroScontrinoCassa, 0) AS NumeroScontrinoFiscale, T.Data, T.Sconto, T.Totale, T.TotaleVersato, T.Resto, T.TipoPagamento, " &
            "T.Stato, T.CodiceCard, F.Fattura, T.SyncCS, T.Note, "
        ' ISNULL keeps the Stagione column from turning NULL when only the year or only the season
        ' is missing.
        Const riga As String = "D.IDScontrinoDServer, D.IDArticolo, A.Articolo, A.Descrizione, A.Taglia, A.Colore, ISNULL(A.Anno, '') + ISNULL(A.Stagione, '') AS Stagione, " &
            "A.Marchio, A.Reparto, A.Gruppo, A.Famiglia, A.Sesso, A.Tipologia, D.Prezzo, D.Sconto AS ScontoRiga, D.Importo, D.TipoAzione "
        ' Lines with TipoAzione RES count negative, so a line of 2 pieces returned gives -2 and
        ' sums net out the returns.
        Const capi As String = "(CASE WHEN D.TipoAzione = 'RES' THEN -D.Quantita ELSE D.Quantita END)"
        ' The invoice subquery keeps one row per receipt, the highest number among non-annulled
        ' invoices from that receipt, so the join cannot duplicate a receipt.
        Const testate As String = "FROM ScontrinoT AS T LEFT OUTER JOIN Negozio AS N ON T.IDNegozio = N.IDNegozio " &
            "LEFT OUTER JOIN (SELECT IDNegozio, DocOrigineIDDocClient, MAX(Numero) AS Fattura FROM FatturaT WHERE DocOrigineTipo = 'scontrino' AND Annullata = @NonAnnullata " &
            "GROUP BY IDNegozio, DocOrigineIDDocClient) AS F ON F.IDNegozio = T.IDNegozio AND F.DocOrigineIDDocClient = T.IDScontrinoTClient "
        ' The inner join drops receipts without lines, both in the lines-only list and in the
        ' child query.
        Const righe As String = "INNER JOIN ScontrinoD AS D ON D.IDScontrinoTServer = T.IDScontrinoTServer LEFT OUTER JOIN Articolo AS A ON D.IDArticolo = A.IDArticolo "
        ' Both queries share this filter, so the lines fetched belong to the receipts fetched; the
        ' shop condition is added only for a non-empty shop, and states EL and CH_EL are left out
        ' unless asked for.
        Dim filtro As String = "WHERE T.Data >= @DataIni AND T.Data <= @DataFine" & If(IDNegozio <> "", " AND T.IDNegozio = @IDNegozio", "") &
            If(IncludiEliminati, "", " AND T.Stato <> 'EL' AND T.Stato <> 'CH_EL'")

        Dim cmdT As DbCommand = MyCastDB.NuovoCommand()
        Dim cmdD As DbCommand = MyCastDB.NuovoCommand()
        ' Lines-only mode gives one row per line with the receipt columns repeated; pieces and
        ' deduction come from the line itself and cmdD is not used.
        If chkSoloRighe.Checked Then
            cmdT.CommandText = testata & capi & " AS Capi, ISNULL(D.Deduzione, 0) AS DeduzioneTotale, " & riga & testate & righe & filtro & " ORDER BY T.Data, T.IDScontrinoTServer"
        Else
            ' R sums signed pieces and line deductions per receipt; DeduzioneTotale adds the
            ' receipt's own deduction, and ISNULL gives 0 for receipts with no lines.
            cmdT.CommandText = testata & "ISNULL(R.Capi, 0) AS Capi, ISNULL(T.Deduzione, 0) + ISNULL(R.Deduzione, 0) AS DeduzioneTotale " & testate &
                "LEFT OUTER JOIN (SELECT IDScontrinoTServer, SUM(CASE WHEN TipoAzione = 'RES' THEN -Quantita ELSE Quantita END) AS Capi, SUM(Deduzione) AS Deduzione " &
                "FROM ScontrinoD GROUP BY IDScontrinoTServer) AS R ON R.IDScontrinoTServer = T.IDScontrinoTServer " & filtro & " ORDER BY T.Data, T.IDScontrinoTServer"
            ' Child rows: the lines of the same filtered receipts, with the signed quantity,
            ' linked by IDScontrinoTServer.
            cmdD.CommandText = "SELECT D.IDScontrinoTServer, " & riga & ", " & capi & " AS Quantita, D.Deduzione FROM ScontrinoT AS T " & righe & filtro
        End If
        ' Every parameter goes on both commands, even when a command's text does not use it.
        For Each cmd As DbCommand In New DbCommand() {cmdT, cmdD}
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@DataIni", MyCastDB.tipiDati.Data, 50))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@DataFine", MyCastDB.tipiDati.Data, 50))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@NonAnnullata", MyCastDB.tipiDati.Intero, 50))
            cmd.Parameters("@DataIni").Value = cmbDataIni.Value.Date
            ' The end bound is the last second of the chosen day, so 10 March becomes 10 March
            ' 23:59:59 and the whole day is included.
            cmd.Parameters("@DataFine").Value = cmbDataFine.Value.Date.AddDays(1).AddSeconds(-1)
            cmd.Parameters("@IDNegozio").Value = IDNegozio
            cmd.Parameters("@NonAnnullata").Value = Global.DorvoRio.Manager.Fattura.FatturaManager.Annullata.NonAnnullata
            cmd.CommandTimeout = CFGManager.RptTimeoutComandoSql
        Next

        Dim dtt As New DataTable("ScontrinoT")
        Dim dtd As New DataTable("ScontrinoD")
        Try
            Cursor.Current = Cursors.WaitCursor
            ' With both sources unbound first, a failed load leaves the grid empty rather than
            ' showing the old archive.
            ScontriniTBindingSource.DataSource = Nothing
            ScontriniDBindingSource.DataSource = Nothing
            Using cnn As DbConnection = SQLDatabase.getNewOpenConnection
                cmdT.Connection = cnn
                MyCastDB.NuovoDataAdapter(cmdT).Fill(dtt)
                Dim ds As New DataSet
                ds.Tables.Add(dtt)
                If Not chkSoloRighe.Checked Then
                    cmdD.Connection = cnn
                    MyCastDB.NuovoDataAdapter(cmdD).Fill(dtd)
                    ds.Tables.Add(dtd)
                    ' Adding the relation checks that each line has its receipt in dtt; the shared
                    ' filter makes that hold.
                    ds.Relations.Add(New DataRelation("ScontrinoT_ScontrinoD", dtt.Columns("IDScontrinoTServer"), dtd.Columns("IDScontrinoTServer")))
                    ScontriniDBindingSource.DataSource = dtd
                End If
            End Using
            ' The receipts are bound last; their lines appear as child rows through the relation.
            ScontriniTBindingSource.DataSource = dtt
            gridArchivio.Refetch()
            RaggruppaPerNegozio()
            ' The remembered shop and dates change only after a successful load, so a failed load
            ' is tried again on the next call.
            mIDNegozio = IDNegozio
            mDataIni = cmbDataIni.Value
            mDataFine = cmbDataFine.Value
            calcolaTotali()
            abilitaTasti()
        Catch ex As Exception
            MyLog.SystemError("viewArchivioScontrini", "Errore in VisualizzaArchivio", ex)
            frmMsgBox.MostraMessaggio("Errore in recupero archivio Scontrini", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub cmdViewManager_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick
        Select Case e.Command.Key
            Case "ModificaScontrino"
                SelezioneScontrino()
            Case "CancellaScontrino"
                CancellaScontrini(False)
            Case "CancellaGiornata"
                CancellaScontrini(True)
            Case "FiltraPerNegozio"
                checkNegozio.Checked = Not checkNegozio.Checked
            Case "Visualizza"
                VisualizzaArchivio(True)
            Case "Stampa"
                StampaArchivio()
            Case "ImpostaPagina"
                ImpostaPaginaStampa()
            Case "Esporta"
                Esporta()
            Case "ViewResi"
                VisualizzaResiAssociati()
            Case "AnnullaScontrino"
                AnnullaScontrinoSelezionato()
            Case "ChiudiGiornata"
                ChiusuraGiornata()
            Case "StampaScontrino"
                StampaScontrinoCortesia()
            Case "Fattura"
                FatturaScontrino()
            Case "Esci"
                ' Esci resets the saved dates to today; the saved shop is left as it is.
                frmDorvoRio.SelezioneDataIniArchivioSC = Now.Date
                frmDorvoRio.SelezioneDataFineArchivioSC = Now.Date
                frmDorvoRio.objCurrentView.UnloadObjectView()
        End Select
    End Sub

    ''' <summary>
    ''' The invoice of the selected receipt: the receipt is loaded before this view is unloaded,
    ''' then the invoice view of its shop is filled with it.
    ''' </summary>
    Private Sub FatturaScontrino()
        If gridArchivio.GetRow Is Nothing Then Exit Sub
        Dim gridEXRow As GridEXRow = gridArchivio.GetRow
        ' On a line row, the receipt is taken from its parent row.
        If gridEXRow.Table IsNot gridArchivio.RootTable Then gridEXRow = gridEXRow.Parent
        Dim sc As New ScontrinoManager.Scontrino(CInt(gridEXRow.Cells("IDScontrinoTServer").Value), frmDorvoRio.lstofThread, False, True)
        frmDorvoRio.objCurrentView.UnloadObjectView()

        ' The invoice view is opened for the receipt's shop and filled only after it has become
        ' the current view.
        Dim ff As New viewFatture(sc.IDNegozio, Nothing)
        frmDorvoRio.objCurrentView.LoadObjectView(ff)
        ff.CaricaFatturaDaScontrino(sc)
    End Sub

    ''' <summary>
    ''' Deletes the selected receipt, or every receipt listed for the day. A shop only marks them
    ''' deleted (EL), so that the head office learns of it; the head office removes them.
    ''' </summary>
    Private Sub CancellaScontrini(ByVal giornata As Boolean)
        Dim ids As New List(Of Integer)
        If giornata Then
            ' GetDataRows includes line rows; only root rows are taken, each receipt once, so the
            ' count in the question equals the receipts listed.
            For Each r As GridEXRow In gridArchivio.GetDataRows
                If r.Table Is gridArchivio.RootTable AndAlso Not ids.Contains(CInt(r.Cells("IDScontrinoTServer").Value)) Then ids.Add(CInt(r.Cells("IDScontrinoTServer").Value))
            Next
        ElseIf gridArchivio.GetRow IsNot Nothing AndAlso gridArchivio.GetRow.RowType = RowType.Record Then
            Dim r As GridEXRow = If(gridArchivio.GetRow.Table Is gridArchivio.RootTable, gridArchivio.GetRow, gridArchivio.GetRow.Parent)
            ids.Add(CInt(r.Cells("IDScontrinoTServer").Value))
        End If
        ' With nothing selected no question is asked; the question defaults to No.
        If ids.Count = 0 OrElse Not frmMsgBox.MostraMessaggio("Sei proprio sicuro di voler cancellare " & If(giornata, "i " & ids.Count & " scontrini della giornata", "lo scontrino selezionato") & "?",
                                                             frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then Exit Sub
        Try
            Cursor.Current = Cursors.WaitCursor
            For Each id As Integer In ids
                ' The second argument is True only in CLIENT mode. An exception stops the loop:
                ' receipts already handled stay deleted, the rest are untouched.
                SCMng.CancellaScontrino(id, CFGManager.Modalita.ToUpper = "CLIENT", True)
            Next
        Catch ex As Exception
            MyLog.SystemError("viewArchivioSC", "Errore in cancellazione scontrini", ex)
            frmMsgBox.MostraMessaggio("Errore in cancellazione scontrino:" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            Cursor.Current = Cursors.Default
        End Try
        ' The forced reload runs after success and after failure alike.
        VisualizzaArchivio(True)
    End Sub

    ''' <summary>
    ''' The receipt of the current row (a line's own receipt for a line row); Nothing without one.
    ''' </summary>
    Private Function ScontrinoSelezionato() As ScontrinoManager.Scontrino
        ' No current row, or a row that is not a record, gives Nothing.
        If gridArchivio.GetRow Is Nothing OrElse gridArchivio.GetRow.RowType <> RowType.Record Then Return Nothing
        Dim r As GridEXRow = If(gridArchivio.GetRow.Table Is gridArchivio.RootTable, gridArchivio.GetRow, gridArchivio.GetRow.Parent)
        Return New ScontrinoManager.Scontrino(CInt(r.Cells("IDScontrinoTServer").Value), SCMng.myLstOfThread, False, False)
    End Function

    ''' <summary>
    ''' Annuls the selected receipt: it and its lines are saved again in state AN, which the day
    ''' totals leave out. Closed or already annulled receipts are refused.
    ''' </summary>
    Private Sub AnnullaScontrinoSelezionato()
        Try
            Dim sc As ScontrinoManager.Scontrino = ScontrinoSelezionato()
            If sc Is Nothing Then Exit Sub
            ' Only state AT is accepted; the message names the receipt's actual state.
            If sc.Stato <> ScontrinoManager.Scontrino.StatoScontrino.AT Then
                frmMsgBox.MostraMessaggio("Scontrino " & sc.Stato.ToString & ": impossibile annullarlo!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Exit Sub
            End If
            If Not frmMsgBox.MostraMessaggio("Sei proprio sicuro di voler annullare lo scontrino selezionato?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then Exit Sub
            Cursor.Current = Cursors.WaitCursor
            ' The receipt and every line get state AN before the single Salva call.
            sc.Stato = ScontrinoManager.Scontrino.StatoScontrino.AN
            For Each r As ScontrinoManager.Scontrino.Riga In sc.Righe
                r.Stato = ScontrinoManager.Scontrino.StatoScontrino.AN
            Next
            sc.Salva(CFGManager.Modalita, Now, False, True)
        Catch ex As Exception
            MyLog.SystemError("viewArchivioSC", "Errore in annullamento scontrino", ex)
            frmMsgBox.MostraMessaggio("Errore in annullamento scontrino:" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            Cursor.Current = Cursors.Default
        End Try
        ' Reloads even after a refusal or an error.
        VisualizzaArchivio(True)
    End Sub

    ''' <summary>
    ''' Closes the first day shown (its Tirella) for the shop of the archive: this shop on a client,
    ''' the chosen shop on the server.
    ''' </summary>
    Private Sub ChiusuraGiornata()
        ' Client: its own shop. Server: the combo value, or an empty string when none is chosen,
        ' which is refused below.
        Dim negozio As String = If(CFGManager.IDNegozio.ToUpper <> "SERVER", CFGManager.IDNegozio, If(cmbIDNegozio.Value Is Nothing, "", cmbIDNegozio.Value.ToString))
        If negozio = "" Then
            frmMsgBox.MostraMessaggio("Selezionare il negozio della giornata da chiudere.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Exit Sub
        End If
        ' The day to close is the start date of the range shown.
        Dim frmTirella As New frmChiusuraSC(negozio, cmbDataIni.Value.Date, 0D, 0D, 0D, 0D, 0D, "", 0D, 0D)
        ' The archive reloads only when the closing form ends with OK.
        If frmTirella.ShowDialog(frmDorvoRio) = Windows.Forms.DialogResult.OK Then VisualizzaArchivio(True)
    End Sub

    ''' <summary>
    ''' Prints the courtesy copy of the selected receipt on the fiscal register.
    ''' </summary>
    Private Sub StampaScontrinoCortesia()
        Try
            Dim sc As ScontrinoManager.Scontrino = ScontrinoSelezionato()
            If sc Is Nothing Then Exit Sub
            ' The register is built each time from the port and print settings in CFGManager.
            Dim CS As New CassaManager(CFGManager.TipoCassa, CFGManager.COMPorta, CFGManager.COMVelocita, CFGManager.GetCOMParita, CFGManager.COMDataBits, CFGManager.GetCOMStop, CFGManager.StampaBarcodeInScontrino)
            CS.MessaggiDebug = CFGManager.MessaggiDebugCassa
            ' The copy uses the receipt's own register number, closure number and date.
            CS.StampaScontrinoSupplementare(sc, CFGManager.ScegliElementiInScontrinoDiCortesia, sc.NumeroCassa, sc.NumeroChiusura, sc.Data)
        Catch ex As Exception
            MyLog.SystemError("viewArchivioSC", "Errore nella stampa dello scontrino di cortesia", ex)
            frmMsgBox.MostraMessaggio("Errore nella stampa dello scontrino di cortesia:" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try
    End Sub

End Class
