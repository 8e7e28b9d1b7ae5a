' Lists archived transfer notes, each a header with its article lines, in a Janus GridEX grid. The
' list can be filtered by date range, sender store, recipient store and, optionally, note number.
' Filter controls and command-bar events all go through VisualizzaArchivio, which resolves the
' filters and calls VisualizzaDati. VisualizzaDati reruns the two queries only when a refresh is
' forced or the filters differ from the cached m* fields. It then binds the header and line
' tables, related by IDTrasferimentoTServer, and RaggruppaPerNegozio groups them. Row actions
' (edit, print, delete, invoice) work on the header row, and the filter state passes to other
' views through frmDorvoRio, where VistaCaricata restores it and Esci resets it.
Imports Janus.Windows.GridEX
Imports Janus.Data
Imports Janus.Windows.UI.CommandBars
Imports System.Data.Common
Imports DorvoRio.fendalia.common

Public Class viewArchivioTrasferimenti

    Private TRSel As Manager.TrasferimentoManager.Trasferimento
    ''' <summary>
    ''' Created in the constructor with frmDorvoRio.lstofThread; used to load a note for editing or
    ''' invoicing and to delete one.
    ''' </summary>
    Private TRMng As Manager.TrasferimentoManager
    Private NrTrasferimenti As Integer = 0

    ''' <summary>
    ''' Date filters of the last successful load. VisualizzaDati compares them with the combos to
    ''' decide whether a requery is needed.
    ''' </summary>
    Private mDataIni As DateTime
    Private mDataFine As DateTime

    ''' <summary>
    ''' Sender store of the last successful load; "" stands for every store.
    ''' </summary>
    Private mIDNegozioOrigine As String = ""

    ''' <summary>
    ''' Recipient store of the last successful load; "" stands for every store.
    ''' </summary>
    Private mIDNegozioDestinazione As String = ""

    ''' <summary>
    ''' Clears the format conditions first, so calling this again does not stack them. Rows whose
    ''' DataMailDestinazione is not null are tinted only while one of the two mail options is on.
    ''' </summary>
    Private Sub ColoraStatoGriglia()
        gridArchivio.RootTable.FormatConditions.Clear()

        If Manager.CFGManager.InviaMailBollaClienteDestinatario OrElse Manager.CFGManager.InviaMailBollaNegozioDestinatario Then
            Dim col As New GridEXFormatCondition(gridArchivio.RootTable.Columns("DataMailDestinazione"), ConditionOperator.NotIsNull, Nothing)
            col.FormatStyle.BackColor = Color.LightGoldenrodYellow
            gridArchivio.RootTable.FormatConditions.Add(col)
        End If
    End Sub

    ''' <summary>
    ''' Both combos are bound to the same store list. On failure the error is only logged and the
    ''' combos stay cleared.
    ''' </summary>
    Private Sub CaricaNegozi()
        Dim mng As New Manager.NegoziManager
        Dim listaNegozi As List(Of Manager.NegoziManager.Negozio)
        Try
            listaNegozi = mng.ListaNegozi(False, False)

            cmbIDNegozio.Clear()
            cmbIDNegozio.DataSource = listaNegozi

            cmbIDNegozioDest.Clear()
            cmbIDNegozioDest.DataSource = listaNegozi
        Catch ex As Exception
            MyLog.SystemError("viewArchTR", "Errore in CaricaNegozi", ex)
        Finally
            listaNegozi = Nothing
            mng = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Binds each grid dropdown to the table DesvarManager.leggi returns for a code, using the
    ''' second argument of SetDataBinding as the data member.
    ''' </summary>
    Private Sub caricaDropDowns()
        Dim desMng As New fendalia.common.DesvarManager

        CType(gridArchivio.DropDowns("Taglie"), GridEX).SetDataBinding(desMng.leggi("TAGLIA", ""), "Taglia")
        CType(gridArchivio.DropDowns("Colori"), GridEX).SetDataBinding(desMng.leggi("COLORE", ""), "Colore")
        CType(gridArchivio.DropDowns("Marchio"), GridEX).SetDataBinding(desMng.leggi("MAR", ""), "Marchio")
        CType(gridArchivio.DropDowns("Reparto"), GridEX).SetDataBinding(desMng.leggi("REP", ""), "Reparto")
        CType(gridArchivio.DropDowns("Gruppo"), GridEX).SetDataBinding(desMng.leggi("GRP", ""), "Gruppo")
        CType(gridArchivio.DropDowns("Famiglia"), GridEX).SetDataBinding(desMng.leggi("FAM", ""), "Famiglia")
        CType(gridArchivio.DropDowns("Sesso"), GridEX).SetDataBinding(desMng.leggi("SES", ""), "Sesso")
        CType(gridArchivio.DropDowns("Tipologia"), GridEX).SetDataBinding(desMng.leggi("TIP", ""), "Tipologia")

        desMng = Nothing
    End Sub

    ''' <summary>
    ''' Opens the selected note for editing in viewTrasferimenti. It refuses when nothing is
    ''' selected, when a SERVER install selects a note not issued by the server, or when the note is
    ''' already invoiced. Before switching view it stores the current filters in frmDorvoRio so that
    ''' VistaCaricata can restore them on return.
    ''' </summary>
    Private Sub SelezionaTrasferimento()
        If gridArchivio.GetRow Is Nothing Then
            frmMsgBox.MostraMessaggio("Nessuna selezione effettuata.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor

            Dim TrasferimentoID As Integer = 0
            Dim DataRow As GridEXRow = Nothing
            ' The first child table holds the article lines, so when a line is selected its parent
            ' header supplies the ID and status.
            If gridArchivio.GetRow.Table Is gridArchivio.RootTable Then
                DataRow = gridArchivio.GetRow
            ElseIf gridArchivio.GetRow.Table Is gridArchivio.RootTable.ChildTables(0) Then
                DataRow = gridArchivio.GetRow.Parent
            End If

            TrasferimentoID = CInt(DataRow.Cells("IDTrasferimentoTServer").Value)
            Dim trasfSyncCS As String = DataRow.Cells("SyncCS").Value.ToString
            ' In SERVER mode only notes whose SyncCS starts with "SER" can be edited. Substring
            ' throws when SyncCS is shorter than three characters, and that ends in the Catch
            ' below.
            If Manager.CFGManager.Modalita.ToUpper = "SERVER" AndAlso trasfSyncCS.Substring(0, 3) <> "SER" Then

                frmMsgBox.MostraMessaggio("Trasferimento EMESSO DAL CLIENT: Impossibile modificarlo!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Exit Sub
            End If

            ' A note with a non-empty Fattura value already has an invoice, so it is read-only
            ' here.
            If Not DataRow.Cells("Fattura").Value Is DBNull.Value AndAlso CStr(DataRow.Cells("Fattura").Value) <> "" Then
                frmMsgBox.MostraMessaggio("IMPOSSIBILE MODIFICARE una bolla FATTURATA!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Exit Sub
            End If

            ' The loaded note becomes frmDorvoRio.TRSel. If the manager returns Nothing, a message
            ' is shown and the view is not switched.
            frmDorvoRio.TRSel = TRMng.CaricaTrasferimento(TrasferimentoID, frmDorvoRio.lstofThread, True)
            If frmDorvoRio.TRSel Is Nothing Then
                frmMsgBox.MostraMessaggio("Errore nel caricamento del traferimento.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Else
                ' The sender and recipient are saved as text, or Nothing when a combo is empty;
                ' VistaCaricata treats Nothing as "filter off".
                If Not cmbIDNegozio.Value Is Nothing Then
                    frmDorvoRio.SelezioneNegozioMittenteArchivioTR = cmbIDNegozio.Value.ToString
                Else
                    frmDorvoRio.SelezioneNegozioMittenteArchivioTR = Nothing
                End If
                If Not cmbIDNegozioDest.Value Is Nothing Then
                    frmDorvoRio.SelezioneNegozioDestinatarioArchivioTR = cmbIDNegozioDest.Value.ToString
                Else
                    frmDorvoRio.SelezioneNegozioDestinatarioArchivioTR = Nothing
                End If
                ' The dates are saved in every mode, but VistaCaricata restores them only when
                ' Modalita is not "SERVER".
                frmDorvoRio.SelezioneDataIniArchivioTR = cmbDataIni.Value
                frmDorvoRio.SelezioneDataFineArchivioTR = cmbDataFine.Value

                frmDorvoRio.objCurrentView.LoadObjectView("DorvoRio.viewTrasferimenti")
            End If
        Catch ex As Exception
            ' Any failure here clears the selection, logs the error and shows a message.
            frmDorvoRio.TRSel = Nothing
            MyLog.SystemError("viewArchTR", "Errore in SelezionaTrasferimento", ex)
            frmMsgBox.MostraMessaggio("Errore nel caricamento del traferimento:" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <param name="strNumeroBolla">Se diverso da null, visualizza le bolle con numero contente quella indicata</param>
    Private Sub VisualizzaArchivio(Optional ByVal forzaRefresh As Boolean = False, Optional ByVal strNumeroBolla As String = Nothing)
        ' A store filter counts only when its checkbox is ticked and its combo has a value;
        ' otherwise it stays "", which VisualizzaDati turns into a match-all pattern.
        Dim IDNegozioMitt As String = ""
        Dim IDNegozioDest As String = ""

        If checkNegozio.Checked AndAlso Not cmbIDNegozio.Value Is Nothing Then IDNegozioMitt = cmbIDNegozio.Value.ToString
        If checkNegozioDest.Checked AndAlso Not cmbIDNegozioDest.Value Is Nothing Then IDNegozioDest = cmbIDNegozioDest.Value.ToString

        gridArchivio.RootTable.Columns("Fattura").Visible = Manager.CFGManager.AbilitaFatture

        ' In caso di ricerca per numero documento, imposta un ampia ricerca sulle date
        If strNumeroBolla Is Nothing Then
            VisualizzaDati(IDNegozioMitt, IDNegozioDest, forzaRefresh)
        Else
            ' The number search ignores both store filters and widens the dates to one year back.
            ' For example, at 14:00 on some day the range runs from one year earlier at 00:00 to
            ' that day at 23:59:59, because VisualizzaDati uses only the date parts.
            cmbDataIni.Value = DateAdd(DateInterval.Year, -1, Now)
            cmbDataFine.Value = Now
            VisualizzaDati("", "", forzaRefresh, strNumeroBolla)
        End If
    End Sub

    ''' <summary>
    ''' Runs the header and line queries and binds the results. A client install (IDNegozio not
    ''' "SERVER") always uses its own store as the sender, overriding the argument, even for a
    ''' number search. When nothing has changed and no refresh is forced, the grid is left
    ''' untouched.
    ''' </summary>
    Private Sub VisualizzaDati(Optional ByVal IDNegozioMitt As String = "", Optional ByVal IDNegozioDest As String = "", Optional ByVal forzaRefresh As Boolean = False, Optional ByVal strNumeroBolla As String = Nothing)
        Dim DbCommandBollaT As DbCommand = MyCastDB.NuovoCommand
        Dim dbCommandBollaD As DbCommand = MyCastDB.NuovoCommand
        Dim dtBolleT As New DataTable("BolleT")
        Dim dtBolleD As New DataTable("BolleD")

        Dim adpT As DbDataAdapter = MyCastDB.NuovoDataAdapter(DbCommandBollaT)
        Dim adpD As DbDataAdapter = MyCastDB.NuovoDataAdapter(dbCommandBollaD)
        Dim ds As New DataSet

        Try
            Cursor.Current = Cursors.WaitCursor

            If Manager.CFGManager.IDNegozio.ToUpper() <> "SERVER" Then
                IDNegozioMitt = Manager.CFGManager.IDNegozio
            End If

            ' The cached values are compared with the current filters. Any difference, or
            ' forzaRefresh, triggers a reload; for example, picking the same store again causes no
            ' query.
            If forzaRefresh OrElse mIDNegozioOrigine <> IDNegozioMitt OrElse _
                mIDNegozioDestinazione <> IDNegozioDest OrElse _
                mDataIni <> cmbDataIni.Value OrElse mDataFine <> cmbDataFine.Value Then

                ' The grid is unbound before querying. If a query then fails, the grid stays empty
                ' and the cache is not updated, so the next call tries again.
                BolleT_BindingSource.DataSource = Nothing
                BolleD_BindingSource.DataSource = Nothing

                ' The header query sums Importo and Quantita per note, over the lines the line query
                ' lists (SyncCS not ending in ELI, not CAN). The INNER JOIN on
                ' TrasferimentoD means a note with no lines never appears. Notes whose SyncCS ends
                ' in ELI or equals CAN are excluded. Fattura is the two-digit year, a dot and the
                ' number of a non-annulled invoice created from a BOLLA; for example, Anno 2024
                ' with Numero 37 gives "24.37". Causale falls back to the raw code when
                ' tblCausaleBolle has no match, and AbilitaFattura and StampaImporto default to 0.
                DbCommandBollaT.CommandText = "SELECT TrasferimentoT.IDTrasferimentoTServer,  TrasferimentoT.IDTrasferimentoTClient, TrasferimentoT.IDNegozio, TrasferimentoT.DescrizioneMittente, TrasferimentoT.RagSocialeDestinatario, TrasferimentoT.IDNegozioDestinazione, " & _
                    "TrasferimentoT.DescrizioneDestinazione, TrasferimentoT.DataTrasferimentoNegozio,TrasferimentoT.NumeroTrasferimentoNegozio, TrasferimentoT.Note, TrasferimentoT.SyncCS, SUM(CASE WHEN (NOT (TrasferimentoD.SyncCS LIKE N'%ELI')) AND (TrasferimentoD.SyncCS <> N'CAN') THEN TrasferimentoD.Importo ELSE 0 END) AS Importo, SUM(CASE WHEN (NOT (TrasferimentoD.SyncCS LIKE N'%ELI')) AND (TrasferimentoD.SyncCS <> N'CAN') THEN TrasferimentoD.Quantita ELSE 0 END) AS Capi, " & _
                    "TrasferimentoT.CittaMittente, TrasferimentoT.CittaDestinazione, TrasferimentoT.DataMailDestinatario, Fatture.Fattura,ISNULL(tblCausaleBolle.Descrizione,TrasferimentoT.Causale) AS Causale, ISNULL(tblCausaleBolle.Fattura,0) AS AbilitaFattura, ISNULL(tblCausaleBolle.StampaImporto,0) AS StampaImporto  " & _
                    " FROM TrasferimentoT INNER JOIN TrasferimentoD ON TrasferimentoT.IDTrasferimentoTServer = TrasferimentoD.IDTrasferimentoTServer  LEFT OUTER JOIN " & _
                            "(SELECT RIGHT(CAST(Anno AS nvarchar(4)), 2) + '.' +  Numero AS Fattura, DocOrigineIDDocServer FROM FatturaT WHERE (DocOrigineTipo = 'BOLLA') AND (Annullata = 0)) AS Fatture ON  TrasferimentoT.IDTrasferimentoTServer = Fatture.DocOrigineIDDocServer " & _
                            " LEFT JOIN tblCausaleBolle ON TrasferimentoT.Causale = tblCausaleBolle.Codice " & _
                        "WHERE (NOT (TrasferimentoT.SyncCS LIKE N'%ELI')) AND (TrasferimentoT.SyncCS <> N'CAN') AND (TrasferimentoT.DataTrasferimentoNegozio >= @DataIni) AND " & _
                            "(TrasferimentoT.DataTrasferimentoNegozio <= @DataFine) AND (TrasferimentoT.IDNegozio LIKE @IDNegozioMittente) AND " & _
                            "(TrasferimentoT.IDNegozioDestinazione LIKE @IDNegozioDestinatario) " & IIf(strNumeroBolla Is Nothing, " ", " AND NumeroTrasferimentoNegozio LIKE @NumeroBolla") & " GROUP BY " & _
                            "TrasferimentoT.IDTrasferimentoTServer,TrasferimentoT.IDTrasferimentoTClient, TrasferimentoT.IDNegozio,TrasferimentoT.DescrizioneMittente, TrasferimentoT.RagSocialeDestinatario,TrasferimentoT.IDNegozioDestinazione, " & _
                            "TrasferimentoT.DescrizioneDestinazione, TrasferimentoT.DataTrasferimentoNegozio,TrasferimentoT.NumeroTrasferimentoNegozio, TrasferimentoT.Note, TrasferimentoT.SyncCS, TrasferimentoT.CittaMittente,TrasferimentoT.CittaDestinazione, " & _
                            "TrasferimentoT.DataMailDestinatario, Fatture.Fattura, tblCausaleBolle.Descrizione,TrasferimentoT.Causale,tblCausaleBolle.Fattura, tblCausaleBolle.StampaImporto"

                ' The parameters exist on both commands because each command needs its own
                ' parameter collection; the same names appear in both SQL texts.
                DbCommandBollaT.Parameters.Add(MyCastDB.NuovoParametro("@DataIni", MyCastDB.tipiDati.Data, 50))
                DbCommandBollaT.Parameters.Add(MyCastDB.NuovoParametro("@DataFine", MyCastDB.tipiDati.Data, 50))
                DbCommandBollaT.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozioMittente", MyCastDB.tipiDati.Testo, 10))
                DbCommandBollaT.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozioDestinatario", MyCastDB.tipiDati.Testo, 10))

                ' @NumeroBolla is added only when the IIf above placed the matching clause in the
                ' SQL, so the parameter list and the text always agree.
                If Not strNumeroBolla Is Nothing Then DbCommandBollaT.Parameters.Add(MyCastDB.NuovoParametro("@NumeroBolla", MyCastDB.tipiDati.Testo, 10))


                ' The start bound is midnight of the start day and the end bound is 23:59:59 of
                ' the end day. For example, an end value of 09:30 becomes 23:59:59 of that day, so
                ' both days are fully included.
                DbCommandBollaT.Parameters("@DataIni").Value = cmbDataIni.Value.Date
                DbCommandBollaT.Parameters("@DataFine").Value = cmbDataFine.Value.Date.AddDays(1).AddSeconds(-1)
                ' An empty store filter becomes "%", which LIKE matches against any ID. A concrete
                ' ID has no wildcard, so it matches only that ID.
                DbCommandBollaT.Parameters("@IDNegozioMittente").Value = If(IDNegozioMitt = "", "%", IDNegozioMitt)
                DbCommandBollaT.Parameters("@IDNegozioDestinatario").Value = If(IDNegozioDest = "", "%", IDNegozioDest)
                ' The number is wrapped in wildcards, so a search for 12 also finds 112 or 1203.
                If Not strNumeroBolla Is Nothing Then DbCommandBollaT.Parameters("@NumeroBolla").Value = "%" & strNumeroBolla & "%"

                ' The line query repeats the header's date, store and number filters through its
                ' join with TrasferimentoT. It also drops lines whose SyncCS ends in ELI or equals
                ' CAN. Barcode is the highest barcode of the article, or IDArticolo when it has
                ' none.
                dbCommandBollaD.CommandText = "SELECT TrasferimentoD.IDTrasferimentoTServer, TrasferimentoD.Quantita, TrasferimentoD.Sconto, TrasferimentoD.Importo, Articolo.Articolo, Articolo.Taglia, Articolo.Colore, Articolo.Descrizione, Articolo.Marchio,Articolo.Famiglia,Articolo.Gruppo,Articolo.Reparto,Articolo.Sesso,Articolo.Tipologia, " & _
                            "TrasferimentoD.SyncCS, TrasferimentoD.Deduzione, "
                ' When StoricoBolleCostoeCostoScontato is on, Prezzo is the line price and
                ' PrezzoAn is CostoAn for FasciaPrezzo -1, otherwise PrezzoAn. When it is off,
                ' Prezzo shows PrezzoAn and PrezzoAn shows CostoAn. The captions set further down
                ' follow the same switch.
                If Manager.CFGManager.StoricoBolleCostoeCostoScontato Then
                    dbCommandBollaD.CommandText = dbCommandBollaD.CommandText & " TrasferimentoD.Prezzo, CASE WHEN FasciaPrezzo=-1 THEN TrasferimentoD.CostoAn ELSE TrasferimentoD.PrezzoAn END AS PrezzoAn, "
                Else
                    dbCommandBollaD.CommandText = dbCommandBollaD.CommandText & " TrasferimentoD.PrezzoAn as Prezzo, TrasferimentoD.CostoAn  AS PrezzoAn, "
                End If
                dbCommandBollaD.CommandText = dbCommandBollaD.CommandText & " TrasferimentoD.AnnoAn+TrasferimentoD.StagioneAn AS Stagione, ISNULL(Barcode.Barcode,Articolo.IDArticolo) AS Barcode, TrasferimentoD.Note FROM TrasferimentoD INNER JOIN Articolo ON TrasferimentoD.IDArticolo = Articolo.IDArticolo" & _
                            " LEFT OUTER JOIN (SELECT IDArticolo,MAX(Barcode) AS Barcode FROM Barcode GROUP BY IDArticolo) AS Barcode ON Articolo.IDArticolo= Barcode.IDArticolo" & _
                            " INNER JOIN TrasferimentoT ON TrasferimentoD.IDTrasferimentoTServer = TrasferimentoT.IDTrasferimentoTServer WHERE " & _
                            "(NOT (TrasferimentoD.SyncCS LIKE N'%ELI')) AND (TrasferimentoD.SyncCS <> N'CAN') AND (TrasferimentoT.DataTrasferimentoNegozio >= @DataIni) AND " & _
                            "(TrasferimentoT.DataTrasferimentoNegozio <= @DataFine) AND (TrasferimentoT.IDNegozio LIKE @IDNegozioMittente) AND " & _
                            "(TrasferimentoT.IDNegozioDestinazione LIKE @IDNegozioDestinatario) " & IIf(strNumeroBolla Is Nothing, " ", " AND TrasferimentoT.NumeroTrasferimentoNegozio LIKE @NumeroBolla")

                ' The line command gets the same four parameters, plus @NumeroBolla when
                ' searching, with the same values as the header command.
                dbCommandBollaD.Parameters.Add(MyCastDB.NuovoParametro("@DataIni", MyCastDB.tipiDati.Data, 50))
                dbCommandBollaD.Parameters.Add(MyCastDB.NuovoParametro("@DataFine", MyCastDB.tipiDati.Data, 50))
                dbCommandBollaD.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozioMittente", MyCastDB.tipiDati.Testo, 10))
                dbCommandBollaD.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozioDestinatario", MyCastDB.tipiDati.Testo, 10))
                If Not strNumeroBolla Is Nothing Then dbCommandBollaD.Parameters.Add(MyCastDB.NuovoParametro("@NumeroBolla", MyCastDB.tipiDati.Testo, 10))

                dbCommandBollaD.Parameters("@DataIni").Value = cmbDataIni.Value.Date
                dbCommandBollaD.Parameters("@DataFine").Value = cmbDataFine.Value.Date.AddDays(1).AddSeconds(-1)
                dbCommandBollaD.Parameters("@IDNegozioMittente").Value = If(IDNegozioMitt = "", "%", IDNegozioMitt)
                dbCommandBollaD.Parameters("@IDNegozioDestinatario").Value = If(IDNegozioDest = "", "%", IDNegozioDest)
                If Not strNumeroBolla Is Nothing Then dbCommandBollaD.Parameters("@NumeroBolla").Value = "%" & strNumeroBolla & "%"

                ' Both fills share one newly opened connection, which the Finally disposes whether
                ' or not they succeed.
                Dim dbCon As DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
                Try
                    ' The report timeout from configuration is used, since a wide date range can
                    ' make these aggregate queries slow.
                    DbCommandBollaT.CommandTimeout = Manager.CFGManager.RptTimeoutComandoSql
                    DbCommandBollaT.Connection = dbCon
                    adpT.Fill(dtBolleT)

                    dbCommandBollaD.CommandTimeout = Manager.CFGManager.RptTimeoutComandoSql
                    dbCommandBollaD.Connection = dbCon
                    adpD.Fill(dtBolleD)

                    ds.Tables.Add(dtBolleT)
                    ds.Tables.Add(dtBolleD)

                    ' The relation ties each header row to its lines by IDTrasferimentoTServer,
                    ' which lets the grid show lines under their note.
                    ds.Relations.Add(New DataRelation("BolleD_BolleT", dtBolleT.Columns("IDTrasferimentoTServer"), dtBolleD.Columns("IDTrasferimentoTServer")))

                    BolleT_BindingSource.DataSource = dtBolleT
                    BolleD_BindingSource.DataSource = dtBolleD
                Finally
                    If Not dbCon Is Nothing Then dbCon.Dispose()
                End Try
                ' Grouping runs after binding because it inspects the rows now present in the
                ' grid.
                RaggruppaPerNegozio()

                ' The cache is written only after a successful load; an exception skips these
                ' lines and goes to the Catch.
                mIDNegozioOrigine = IDNegozioMitt
                mIDNegozioDestinazione = IDNegozioDest
                mDataIni = cmbDataIni.Value
                mDataFine = cmbDataFine.Value

                'cambia intestazione dataalla colonna richiesta
                If Manager.CFGManager.StoricoBolleCostoeCostoScontato Then
                    gridArchivio.RootTable.ChildTables(0).Columns("PrezzoAn").Caption = "Prezzo Anag."
                    gridArchivio.RootTable.ChildTables(0).Columns("Prezzo").Caption = "Prezzo / Costo"
                Else
                    gridArchivio.RootTable.ChildTables(0).Columns("PrezzoAn").Caption = "Costo An."
                    gridArchivio.RootTable.ChildTables(0).Columns("Prezzo").Caption = "Prezzo An."
                End If

            End If
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            ' The error is logged and reported. The cached filters keep their old values, so the
            ' same request will be retried.
            Cursor.Current = Cursors.Default
            MyLog.SystemError("viewArchTR", "Errore in VisualizzaArchivio", ex)
            frmMsgBox.MostraMessaggio("Errore in recupero archivio trasferimenti", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            dtBolleD = Nothing
            dtBolleT = Nothing
            adpD = Nothing
            adpT = Nothing
            ds = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' With a SERVER configuration, it makes sure the root table is grouped by NegozioMittente,
    ''' without adding the group twice. A client sees only its own store, so any such group is
    ''' removed there. When a specific sender store is chosen, groups are expanded to show its
    ''' notes; otherwise they are collapsed to one header per store. With no rows nothing changes.
    ''' </summary>
    Private Sub RaggruppaPerNegozio()
        If gridArchivio.GetDataRows.Count() > 0 Then
            If Manager.CFGManager.IDNegozio.ToUpper() = "SERVER" Then

                'forza l'ordinamento per negozio.
                Dim bolChiaveTrovata As Boolean = False
                For Each g As GridEXGroup In gridArchivio.RootTable.Groups
                    If g.Column.Key = "NegozioMittente" Then
                        bolChiaveTrovata = True
                        Exit For
                    End If
                Next
                If Not bolChiaveTrovata Then
                    gridArchivio.RootTable.Groups.Add(New GridEXGroup(gridArchivio.RootTable.Columns("NegozioMittente")))
                End If
            Else
                For Each g As GridEXGroup In gridArchivio.RootTable.Groups
                    If g.Column.Key = "NegozioMittente" Then
                        ' Leaving the loop right after Remove means the collection is never
                        ' enumerated again after it has been changed.
                        gridArchivio.RootTable.Groups.Remove(g)
                        Exit For
                    End If
                Next
            End If

            If checkNegozio.Checked AndAlso Not cmbIDNegozio.SelectedItem Is Nothing Then
                gridArchivio.CollapseRecords()
                gridArchivio.ExpandGroups()
                gridArchivio.Row = 0
            Else
                gridArchivio.CollapseRecords()
                gridArchivio.CollapseGroups()
                gridArchivio.Row = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' VistaCaricata is subscribed first, so it receives the loaded-view event for this instance.
    ''' The shared selection is then cleared, and columns, colours, store lists and dropdowns are
    ''' set up from configuration before any data is loaded.
    ''' </summary>
    Private Sub viewArchivioTrasferimenti_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        AddHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)


        frmDorvoRio.TRSel = Nothing


        ColoraStatoGriglia()

        CaricaNegozi()

        caricaDropDowns()

        If Manager.CFGManager.DisabilitaTagliaColore Then
            gridArchivio.RootTable.ChildTables(0).Columns("Taglia").Visible = False
            gridArchivio.RootTable.ChildTables(0).Columns("Colore").Visible = False
        End If

        ' Without invoicing, the Fattura command is disabled and Fattura1 is hidden.
        If Not Manager.CFGManager.AbilitaFatture Then
            Fattura.Enabled = InheritableBoolean.False
            Fattura1.Visible = InheritableBoolean.False
        End If
        gridArchivio.RootTable.ChildTables(0).Columns("Stagione").Visible = Not Manager.CFGManager.DisabilitaStagione

        ' The mail-date column appears under the same condition that ColoraStatoGriglia uses to
        ' colour it.
        gridArchivio.RootTable.Columns("DataMailDestinazione").Visible = Manager.CFGManager.InviaMailBollaClienteDestinatario OrElse Manager.CFGManager.InviaMailBollaNegozioDestinatario
        ImpostaColonnaQuantita()
    End Sub


    ''' <summary>
    ''' Sets the number format of the header quantity total (Capi) and of the line quantity
    ''' together. For example, 1.25 shows with three decimals under QuantitaDecimale and rounded to
    ''' 1 otherwise.
    ''' </summary>
    Private Sub ImpostaColonnaQuantita()
        If Manager.CFGManager.QuantitaDecimale Then
            gridArchivio.RootTable.Columns("Capi").FormatString = "n3"
            gridArchivio.RootTable.Columns("Capi").TotalFormatString = "n3"
            gridArchivio.RootTable.ChildTables("TrasferimentoD_TrasferimentoT").Columns("Quantita").FormatString = "n3"
            gridArchivio.RootTable.ChildTables("TrasferimentoD_TrasferimentoT").Columns("Quantita").TotalFormatString = "n3"
        Else
            gridArchivio.RootTable.Columns("Capi").FormatString = "n0"
            gridArchivio.RootTable.Columns("Capi").TotalFormatString = "n0"
            gridArchivio.RootTable.ChildTables("TrasferimentoD_TrasferimentoT").Columns("Quantita").FormatString = "n0"
            gridArchivio.RootTable.ChildTables("TrasferimentoD_TrasferimentoT").Columns("Quantita").TotalFormatString = "n0"
        End If
    End Sub

    ''' <summary>
    ''' Reacts only when the loaded view's name contains this control's Name, then unsubscribes, so
    ''' the setup runs once per instance. Margins of 50 hundredths of an inch in landscape match
    ''' what ImpostaPaginaStampa resets to. The filters are then restored from frmDorvoRio and the
    ''' first load runs.
    ''' </summary>
    Private Sub VistaCaricata(ByVal Vista As String)
        If Vista.Contains(Me.Name) Then
            RemoveHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata

            PageSetupDialog1.PageSettings.Margins.Bottom = 50
            PageSetupDialog1.PageSettings.Margins.Top = 50
            PageSetupDialog1.PageSettings.Margins.Left = 50
            PageSetupDialog1.PageSettings.Margins.Right = 50
            PageSetupDialog1.PageSettings.Landscape = True
            ' On a server, the sender filter is restored from the saved selection and can be
            ' changed. On a client, it is forced to the install's own store and its controls are
            ' locked.
            If Manager.CFGManager.IDNegozio.ToUpper = "SERVER" Then
                checkNegozio.Enabled = True
                If frmDorvoRio.SelezioneNegozioMittenteArchivioTR Is Nothing Then
                    checkNegozio.Checked = False
                    cmbIDNegozio.Enabled = False
                    cmbIDNegozio.Value = Nothing
                Else
                    checkNegozio.Checked = True
                    cmbIDNegozio.Enabled = True
                    cmbIDNegozio.Value = frmDorvoRio.SelezioneNegozioMittenteArchivioTR
                End If
                FiltraPerNegozio.Enabled = InheritableBoolean.True
            Else
                ' Setting the checkbox and combo here can raise their change handlers, which
                ' reload early; the explicit VisualizzaArchivio call below then settles on the
                ' final filters.
                frmDorvoRio.SelezioneNegozioMittenteArchivioTR = Manager.CFGManager.IDNegozio
                checkNegozio.Checked = True
                checkNegozio.Enabled = False
                cmbIDNegozio.Enabled = False
                cmbIDNegozio.Value = frmDorvoRio.SelezioneNegozioMittenteArchivioTR
                FiltraPerNegozio.Enabled = InheritableBoolean.False
            End If

            checkNegozioDest.Enabled = True
            cmbIDNegozioDest.Enabled = True
            If frmDorvoRio.SelezioneNegozioDestinatarioArchivioTR Is Nothing Then
                checkNegozioDest.Checked = False
                cmbIDNegozioDest.Value = Nothing
            Else
                checkNegozioDest.Checked = True
                cmbIDNegozioDest.Value = frmDorvoRio.SelezioneNegozioDestinatarioArchivioTR
            End If

            ' Modalita is compared as-is here, so only the exact text SERVER takes the one-month
            ' default. Any other value restores the dates saved by SelezionaTrasferimento or Esci.
            If Manager.CFGManager.Modalita = "SERVER" Then
                cmbDataIni.Value = Now.AddMonths(-1)
                cmbDataFine.Value = Now
            Else
                cmbDataIni.Value = frmDorvoRio.SelezioneDataIniArchivioTR
                cmbDataFine.Value = frmDorvoRio.SelezioneDataFineArchivioTR
            End If

            ' No refresh is forced; if an earlier handler already loaded with these exact filters,
            ' the cache makes this call a no-op.
            VisualizzaArchivio()

            cmbDataFine.Select()
        End If
    End Sub

    ''' <summary>
    ''' Cost columns are hidden when NascondiCostoSeClient is on and the mode is CLIENT. They are
    ''' also hidden when that option is on, the mode is SERVER and the current user is an operator.
    ''' This is done once, at construction.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        TRMng = New Manager.TrasferimentoManager(frmDorvoRio.lstofThread)

        frmDorvoRio.TRSel = Nothing

        If (Manager.CFGManager.NascondiCostoSeClient And Manager.CFGManager.Modalita.ToUpper = "CLIENT") Or _
            (Manager.CFGManager.Modalita.ToUpper = "SERVER" And Manager.CFGManager.NascondiCostoSeClient And _
             fendalia.common.CurrentUser.GetInstance.Tipo = fendalia.common.CurrentUser.TipoUtente.operatore) Then
            gridArchivio.RootTable.Columns("Importo").Visible = False
            gridArchivio.RootTable.ChildTables("TrasferimentoD_TrasferimentoT").Columns("Prezzo").Visible = False
            gridArchivio.RootTable.ChildTables("TrasferimentoD_TrasferimentoT").Columns("PrezzoAn").Visible = False
            gridArchivio.RootTable.ChildTables("TrasferimentoD_TrasferimentoT").Columns("Sconto").Visible = False
            gridArchivio.RootTable.ChildTables("TrasferimentoD_TrasferimentoT").Columns("Deduzione").Visible = False
            gridArchivio.RootTable.ChildTables("TrasferimentoD_TrasferimentoT").Columns("Importo").Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Unticking clears the value, which raises ValueChanged and so a reload. Ticking only moves
    ''' focus, and the reload waits until a store is picked.
    ''' </summary>
    Private Sub checkNegozio_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles checkNegozio.CheckedChanged
        cmbIDNegozio.Enabled = checkNegozio.Checked

        If checkNegozio.Checked Then
            cmbIDNegozio.Select()
        Else
            If Not cmbIDNegozio.Value Is Nothing Then cmbIDNegozio.Value = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Replaces the shown text of SyncCS on header rows with a status label; the cell value stays
    ''' the raw code, which SelezionaTrasferimento and CancellaTrasferimento still test. For
    ''' example, NEW shows as DA INVIARE. Any code not listed, such as one starting with SER, shows
    ''' blank.
    ''' </summary>
    Private Sub gridArchivio_LoadingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gridArchivio.LoadingRow
        Try
            If e.Row.Table Is gridArchivio.RootTable Then
                If Not e.Row.Cells("SyncCS").Value Is Nothing Then
                    Dim stato As String = e.Row.Cells("SyncCS").Value.ToString

                    If stato = "NEW" Then
                        e.Row.Cells("SyncCS").Text = "DA INVIARE"
                    ElseIf stato = "SPE" OrElse stato = "CAN" Then
                        e.Row.Cells("SyncCS").Text = "SPEDITO"
                    ElseIf stato = "RIC" OrElse stato = "ELI" Then
                        e.Row.Cells("SyncCS").Text = "RICEVUTO"
                    Else
                        e.Row.Cells("SyncCS").Text = ""
                    End If
                Else
                    e.Row.Cells("SyncCS").Text = ""
                End If
            End If
        Catch ex As Exception
            MyLog.SystemError("viewArchivioTR", "Errore in gridArchivio_LoadingRow", ex)
        End Try
    End Sub

    Private Sub gridArchivio_RowDoubleClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowActionEventArgs) Handles gridArchivio.RowDoubleClick
        SelezionaTrasferimento()
    End Sub

    ''' <summary>
    ''' Dispatches the command-bar keys. Most keys call the same methods as the matching buttons;
    ''' "Visualizza" forces a requery.
    ''' </summary>
    Private Sub cmdViewManager_CommandClick(ByVal sender As System.Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick
        Select Case e.Command.Key

            Case "Cancella" : CancellaTrasferimento()
            Case "StampaBolla" : stampaBollaSelezionata()
            Case "FiltraPerNegozioMitt" : checkNegozio.Checked = Not checkNegozio.Checked
            Case "FiltraPerNegozioDest" : checkNegozioDest.Checked = Not checkNegozioDest.Checked
            Case "Visualizza" : VisualizzaArchivio(True)
            Case "Stampa" : StampaArchivio()
            Case "ImpostaPagina" : ImpostaPaginaStampa()
            Case "Modifica" : SelezionaTrasferimento()
            Case "Esci" : Esci()
            Case "Esporta" : Esporta()
            Case "Fattura" : FatturaBolla()
            Case "CercaNumeroBolla"
                ' Cancelling the input box returns an empty string, which still runs the search
                ' and matches every number in the past year.
                Dim num As String = InputBox("Inserisci il numero documento da cercare", "Cerca Documento", "0")
                VisualizzaArchivio(True, num)
                ' When exactly one note is found, it descends from group headers to the first
                ' record and opens that note for editing.
                If gridArchivio.RecordCount = 1 Then
                    gridArchivio.ExpandGroups()
                    gridArchivio.Row = 0
                    While gridArchivio.GetRow.RowType = RowType.GroupHeader
                        gridArchivio.Row = gridArchivio.GetRow.GetChildRecords().First().Position
                    End While
                    SelezionaTrasferimento()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Prints the selected note through dlgReport. The ID and StampaImporto are parsed from the
    ''' header row's cell values; when the ID is 0 or cannot be parsed, nothing is printed and no
    ''' message is shown. When StampaImporto cannot be parsed as a boolean, amounts are printed with
    ''' StampaImp left False.
    ''' </summary>
    Private Sub stampaBollaSelezionata()
        Try
            If Not gridArchivio.GetRow() Is Nothing Then
                Dim bollaID As Integer = 0
                Dim StampaImp As Boolean = False
                Dim DataRow As GridEXRow = Nothing
                If gridArchivio.GetRow.Table Is gridArchivio.RootTable Then
                    DataRow = gridArchivio.GetRow
                ElseIf gridArchivio.GetRow.Table Is gridArchivio.RootTable.ChildTables(0) Then
                    DataRow = gridArchivio.GetRow.Parent
                End If
                Integer.TryParse(DataRow.Cells("IDTrasferimentoTServer").Value, bollaID)
                Boolean.TryParse(DataRow.Cells("StampaImporto").Value, StampaImp)

                If bollaID > 0 Then
                    Me.Cursor = Cursors.WaitCursor
                    ' The detail level and sort order of the print come from configuration;
                    ' StampaImp comes from the causal code's StampaImporto flag.
                    dlgReport.caricaReportBolla(bollaID, Manager.CFGManager.DettaglioStampaBolle, Manager.CFGManager.OrdinamentoStampaBolle, StampaImp)

                    dlgReport.ShowDialog()
                End If
            End If
        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore nella preparazione della stampa:" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Prints the grid as it is shown, through a preview window sized and placed like the main
    ''' form.
    ''' </summary>
    Private Sub StampaArchivio()
        Me.Cursor = Cursors.WaitCursor

        GridEXPrintDocument1.GridEX = gridArchivio
        GridEXPrintDocument1.DocumentName = "Stampa Trasferimenti"
        GridEXPrintDocument1.PrintCellBackground = False
        GridEXPrintDocument1.DefaultPageSettings = PageSetupDialog1.PageSettings

        ' Header and footer sit at half the top and bottom margins, using integer division; with
        ' the default 50 each distance is 25.
        GridEXPrintDocument1.HeaderDistance = PageSetupDialog1.PageSettings.Margins.Top \ 2
        GridEXPrintDocument1.FooterDistance = PageSetupDialog1.PageSettings.Margins.Bottom \ 2

        ' The title is printed only when the header distance is at least 10, which needs a top
        ' margin of at least 20 (19 \ 2 gives 9). The footer in PrintPage uses the same threshold.
        If GridEXPrintDocument1.HeaderDistance >= 10 Then
            If checkNegozio.Checked AndAlso Not cmbIDNegozio.SelectedItem Is Nothing Then
                GridEXPrintDocument1.PageHeaderCenter = "Stampa Trasferimenti negozio " & CType(cmbIDNegozio.SelectedItem, Manager.NegoziManager.Negozio).IDNegozio & " - " & CType(cmbIDNegozio.SelectedItem, Manager.NegoziManager.Negozio).Descrizione
            Else
                GridEXPrintDocument1.PageHeaderCenter = "Stampa Trasferimenti"
            End If
            GridEXPrintDocument1.PageHeaderCenter = GridEXPrintDocument1.PageHeaderCenter & " dal " & cmbDataIni.Value.ToLongDateString & " al " & cmbDataFine.Value.ToLongDateString
        End If

        PrintPreviewDialog1.Width = frmDorvoRio.Width
        PrintPreviewDialog1.Height = frmDorvoRio.Height
        PrintPreviewDialog1.Top = frmDorvoRio.Top
        PrintPreviewDialog1.Left = frmDorvoRio.Left
        PrintPreviewDialog1.ShowDialog(frmDorvoRio)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The defaults are reapplied before the dialog opens, so earlier changes are discarded each
    ''' time page setup is opened.
    ''' </summary>
    Private Sub ImpostaPaginaStampa()
        PageSetupDialog1.PageSettings.Margins.Bottom = 50
        PageSetupDialog1.PageSettings.Margins.Top = 50
        PageSetupDialog1.PageSettings.Margins.Left = 50
        PageSetupDialog1.PageSettings.Margins.Right = 50
        PageSetupDialog1.PageSettings.Landscape = True

        PageSetupDialog1.ShowDialog(frmDorvoRio)
    End Sub

    ''' <summary>
    ''' Deletes the selected note after confirmation, with No as the default answer. SyncCS is
    ''' trimmed before the SERVER-mode check that only notes starting with SER may be deleted. After
    ''' deletion the archive is reloaded with a forced refresh, so the removed note disappears even
    ''' though the filters did not change.
    ''' </summary>
    Private Sub CancellaTrasferimento()
        If Not gridArchivio.GetRow Is Nothing Then
            Try
                Dim DataRow As GridEXRow = Nothing
                If gridArchivio.GetRow.Table Is gridArchivio.RootTable Then
                    DataRow = gridArchivio.GetRow
                ElseIf gridArchivio.GetRow.Table Is gridArchivio.RootTable.ChildTables(0) Then
                    DataRow = gridArchivio.GetRow.Parent
                End If
                Dim trasfSyncCS As String = DataRow.Cells("SyncCS").Value.ToString().Trim()
                If Manager.CFGManager.Modalita.ToUpper = "SERVER" AndAlso trasfSyncCS.Substring(0, 3) <> "SER" Then
                    frmMsgBox.MostraMessaggio("Bolla EMESSA DAL CLIENT: Impossibile cancellarla!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    Exit Sub
                End If

                ' The prompt uses the note number, its date, the sender ID and the sender name as
                ' shown in the grid.
                Dim msg() As String = {"Vuoi veramente cancellare il trasferimento ", _
                                       vbCrLf & "n. DTT " & DataRow.Cells("NumeroTrasferimentoNegozio").Value.ToString & " del " & CType(DataRow.Cells("DataTrasferimentoNegozio").Value, Date), _
                                       vbCrLf & "per il negozio '" & DataRow.Cells("IDNegozio").Value.ToString & "-" & DataRow.Cells("NegozioMittente").Text & "' ?"}

                If frmMsgBox.MostraMessaggio(String.Concat(msg), frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                    TRMng.CancellaTrasferimento(CInt(DataRow.Cells("IDTrasferimentoTServer").Value), False)
                    VisualizzaArchivio(True)

                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                End If
            Catch ex As Exception
                MyLog.SystemError("viewArchTR", "Errore in cancellazione trasferimento", ex)
                frmMsgBox.MostraMessaggio("Errore in cancellazione bolla:" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Finally
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            End Try
        Else
            frmMsgBox.MostraMessaggio("Nessun trasferimento selezionato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Resets the shared filter state to the defaults for the next opening: today's date, no
    ''' recipient, and no sender on a server or the own store on a client. It then unloads this
    ''' view. FatturaBolla also calls it before switching to invoicing.
    ''' </summary>
    Private Sub Esci()
        frmDorvoRio.SelezioneDataIniArchivioTR = Now.Date
        frmDorvoRio.SelezioneDataFineArchivioTR = Now.Date
        If Manager.CFGManager.Modalita.ToUpper = "SERVER" Then
            frmDorvoRio.SelezioneNegozioMittenteArchivioTR = Nothing
        Else
            frmDorvoRio.SelezioneNegozioMittenteArchivioTR = Manager.CFGManager.IDNegozio
        End If
        frmDorvoRio.SelezioneNegozioDestinatarioArchivioTR = Nothing

        frmDorvoRio.objCurrentView.UnloadObjectView()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        SelezionaTrasferimento()
    End Sub

    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        Esci()
    End Sub

    Private Sub cmbIDNegozio_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbIDNegozio.LostFocus

    End Sub

    ''' <summary>
    ''' Every sender change reloads; on a client the effective sender is always the own store, so
    ''' the cache usually skips the query.
    ''' </summary>
    Private Sub comboIDNegozio_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbIDNegozio.ValueChanged
        VisualizzaArchivio()
    End Sub

    Private Sub GridEXPrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles GridEXPrintDocument1.PrintPage
        If GridEXPrintDocument1.FooterDistance >= 10 Then GridEXPrintDocument1.PageFooterCenter = "Pagina " & GridEXPrintDocument1.Page.ToString
    End Sub

    Private Sub btnStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStampa.Click
        StampaArchivio()
    End Sub

    Private Sub btnImpostaStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImpostaStampa.Click
        ImpostaPaginaStampa()
    End Sub

    ''' <summary>
    ''' If enabling the buttons fails, deletion stays disabled.
    ''' </summary>
    Private Sub gridArchivio_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gridArchivio.SelectionChanged
        Try
            abilitaTastiRiga()
        Catch ex As Exception
            MyLog.SystemError("viewArchivioTR", "Errore in gridArchivio_SelectionChanged", ex)
            Cancella.Enabled = InheritableBoolean.False
        End Try
    End Sub

    ''' <summary>
    ''' Delete is enabled for a record whose header has no invoice. Invoicing is enabled only when
    ''' there is no invoice and the causal code's AbilitaFattura is true. An invoiced note disables
    ''' both. A non-record row, such as a group header, disables delete but leaves the invoice
    ''' button as it was.
    ''' </summary>
    Private Sub abilitaTastiRiga()
        Try
            If Not gridArchivio.GetRow Is Nothing AndAlso gridArchivio.GetRow.RowType = RowType.Record Then
                Dim DataRow As GridEXRow = Nothing
                If gridArchivio.GetRow.Table Is gridArchivio.RootTable Then
                    DataRow = gridArchivio.GetRow
                ElseIf gridArchivio.GetRow.Table Is gridArchivio.RootTable.ChildTables(0) Then
                    DataRow = gridArchivio.GetRow.Parent
                End If

                Cancella.Enabled = InheritableBoolean.True
                If Not DataRow Is Nothing Then
                    If DataRow.Cells("Fattura").Value Is DBNull.Value OrElse DataRow.Cells("Fattura").Value.ToString = "" Then
                        If Not DataRow.Cells("AbilitaFattura").Value Is DBNull.Value AndAlso CType(DataRow.Cells("AbilitaFattura").Value, Boolean) = True Then
                            Fattura.Enabled = InheritableBoolean.True
                        Else
                            Fattura.Enabled = InheritableBoolean.False
                        End If
                    Else
                        Fattura.Enabled = InheritableBoolean.False
                        Cancella.Enabled = InheritableBoolean.False
                    End If
                Else
                    Cancella.Enabled = InheritableBoolean.False
                End If
            Else
                Cancella.Enabled = InheritableBoolean.False
            End If
        Catch ex As Exception
            MyLog.SystemError("viewArchivioSc", "Errore in abilitaTastiRiga", ex)
            Cancella.Enabled = InheritableBoolean.False
            Fattura.Enabled = InheritableBoolean.False
        End Try
    End Sub

    ''' <summary>
    ''' Ticking reloads only if a recipient is already chosen. Unticking clears the value, which
    ''' fires ValueChanged and a first reload, so the explicit second call finds the same filters
    ''' and does not requery.
    ''' </summary>
    Private Sub checkNegozioDest_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkNegozioDest.CheckedChanged
        cmbIDNegozioDest.Enabled = checkNegozioDest.Checked

        If checkNegozioDest.Checked Then
            cmbIDNegozioDest.Select()
            If Not cmbIDNegozioDest.Value Is Nothing Then VisualizzaArchivio()
        Else
            cmbIDNegozioDest.Value = Nothing
            VisualizzaArchivio()
        End If
    End Sub

    Private Sub cmbIDNegozioDest_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbIDNegozioDest.ValueChanged
        VisualizzaArchivio()
    End Sub

    ''' <summary>
    ''' For an operator on a client install the range is a single day: the end date follows the
    ''' start date. Otherwise the end date moves up only when it falls before the new start date.
    ''' The same logic runs on close-up, on Enter and on validation; the cache absorbs the repeated
    ''' calls.
    ''' </summary>
    Private Sub cmbDataIni_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDataIni.CloseUp
        Refresh()
        If Manager.CFGManager.IDNegozio.ToUpper <> "SERVER" AndAlso fendalia.common.CurrentUser.GetInstance.Tipo = fendalia.common.CurrentUser.TipoUtente.operatore Then
            cmbDataFine.Value = cmbDataIni.Value
        Else
            If cmbDataFine.Value < cmbDataIni.Value Then cmbDataFine.Value = cmbDataIni.Value
        End If
        VisualizzaArchivio()
    End Sub

    Private Sub cmbDataIni_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbDataIni.KeyUp
        If e.KeyCode = Keys.Enter Then
            If Manager.CFGManager.IDNegozio.ToUpper <> "SERVER" AndAlso fendalia.common.CurrentUser.GetInstance.Tipo = fendalia.common.CurrentUser.TipoUtente.operatore Then
                cmbDataFine.Value = cmbDataIni.Value
            Else
                If cmbDataFine.Value < cmbDataIni.Value Then cmbDataFine.Value = cmbDataIni.Value
            End If
            VisualizzaArchivio()
        End If
    End Sub

    Private Sub cmbDataIni_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDataIni.Validated
        If Manager.CFGManager.IDNegozio.ToUpper <> "SERVER" AndAlso fendalia.common.CurrentUser.GetInstance.Tipo = fendalia.common.CurrentUser.TipoUtente.operatore Then
            cmbDataFine.Value = cmbDataIni.Value
        Else
            If cmbDataFine.Value < cmbDataIni.Value Then cmbDataFine.Value = cmbDataIni.Value
        End If
        VisualizzaArchivio()
    End Sub

    ''' <summary>
    ''' The start date moves back to the end date when the end date falls before it. Unlike the
    ''' start handlers, this lets a client operator widen the range by moving the end date.
    ''' </summary>
    Private Sub cmbDataFine_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDataFine.CloseUp
        Refresh()
        If cmbDataFine.Value < cmbDataIni.Value Then cmbDataIni.Value = cmbDataFine.Value
        VisualizzaArchivio()
    End Sub

    Private Sub cmbDataFine_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbDataFine.KeyUp
        If e.KeyCode = Keys.Enter Then
            If cmbDataFine.Value < cmbDataIni.Value Then cmbDataIni.Value = cmbDataFine.Value
            VisualizzaArchivio()
        End If
    End Sub

    Private Sub cmbDataFine_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDataFine.Validated
        If cmbDataFine.Value < cmbDataIni.Value Then cmbDataIni.Value = cmbDataFine.Value
        VisualizzaArchivio()
    End Sub

    ''' <summary>
    ''' The button always forces a requery, bypassing the filter cache.
    ''' </summary>
    Private Sub btnVisualizza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVisualizza.Click
        VisualizzaArchivio(True)
    End Sub

    ''' <summary>
    ''' Collapses the notes and then the store groups, leaving one line per group.
    ''' </summary>
    Private Sub btnCollapse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCollapse.Click
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        gridArchivio.CollapseRecords()
        gridArchivio.CollapseGroups()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub btnExpand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpand.Click
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        gridArchivio.ExpandGroups()
        gridArchivio.ExpandRecords()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub btnEsporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsporta.Click
        Esporta()
    End Sub

    ''' <summary>
    ''' Exports the grid to an .xls file chosen by the user; FileMode.Create overwrites an existing
    ''' file. Cancelling the dialog leaves fs as Nothing, so no export and no message follow.
    ''' </summary>
    Private Sub Esporta()
        Try

            Dim fs As System.IO.FileStream = Nothing
            Dim sd As New SaveFileDialog
            sd.Filter = "Cartella di lavoro di Excel 97-2003 (*.xls)|*.xls|Tutti i files (*.*)|*.*"
            sd.FilterIndex = 0
            sd.DefaultExt = "xls"
            sd.AddExtension = True
            sd.RestoreDirectory = True
            sd.Title = "File di esportazione dei dati di archivio Bolle"

            If sd.ShowDialog() = Windows.Forms.DialogResult.OK AndAlso Not sd.FileName Is Nothing Then
                fs = New System.IO.FileStream(sd.FileName, IO.FileMode.Create)
            End If

            Me.Refresh()

            If Not fs Is Nothing Then
                Try
                    Cursor.Current = Cursors.WaitCursor

                    ' The article description columns are shown only for the export, with Marchio
                    ' always included and the others unless disabled in configuration.
                    gridArchivio.RootTable.ChildTables(0).Columns("Marchio").Visible = True
                    gridArchivio.RootTable.ChildTables(0).Columns("Reparto").Visible = Not Manager.CFGManager.DisabilitaReparto
                    gridArchivio.RootTable.ChildTables(0).Columns("Gruppo").Visible = Not Manager.CFGManager.DisabilitaGruppo
                    gridArchivio.RootTable.ChildTables(0).Columns("Famiglia").Visible = Not Manager.CFGManager.DisabilitaFamiglia
                    gridArchivio.RootTable.ChildTables(0).Columns("Sesso").Visible = Not Manager.CFGManager.DisabilitaSesso
                    gridArchivio.RootTable.ChildTables(0).Columns("Tipologia").Visible = Not Manager.CFGManager.DisabilitaTipologia

                    GridEXExporter1.GridEX = gridArchivio
                    ' Lines are exported only when chkEsportaRighe is ticked; collapsed rows are
                    ' included either way.
                    GridEXExporter1.IncludeChildTables = chkEsportaRighe.Checked
                    GridEXExporter1.IncludeCollapsedRows = True
                    GridEXExporter1.IncludeFormatStyle = True
                    GridEXExporter1.IncludeHeaders = True
                    GridEXExporter1.Export(fs)
                    fs.Dispose()

                Catch ex As Exception
                    Throw ex
                Finally
                    fs.Dispose()
                    ' Afterwards all six columns are hidden, whatever their visibility was before
                    ' the export.
                    gridArchivio.RootTable.ChildTables(0).Columns("Marchio").Visible = False
                    gridArchivio.RootTable.ChildTables(0).Columns("Reparto").Visible = False
                    gridArchivio.RootTable.ChildTables(0).Columns("Gruppo").Visible = False
                    gridArchivio.RootTable.ChildTables(0).Columns("Famiglia").Visible = False
                    gridArchivio.RootTable.ChildTables(0).Columns("Sesso").Visible = False
                    gridArchivio.RootTable.ChildTables(0).Columns("Tipologia").Visible = False
                End Try
                Cursor.Current = Cursors.Default

                frmMsgBox.MostraMessaggio("Esportazione completata.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If

        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore in esportazione dati: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Starts an invoice from the selected note. A note numbered 0 is refused. The note is loaded
    ''' before leaving, and Esci resets the filters and unloads this view. viewFatture then opens
    ''' for the sender store, and only after it is loaded is it filled from the note.
    ''' </summary>
    Private Sub FatturaBolla()
        If Not gridArchivio.GetRow() Is Nothing Then

            Dim dwRow As GridEXRow = Nothing
            If gridArchivio.GetRow.Table Is gridArchivio.RootTable Then
                dwRow = gridArchivio.GetRow
            ElseIf gridArchivio.GetRow.Table Is gridArchivio.RootTable.ChildTables(0) Then
                dwRow = gridArchivio.GetRow.Parent
            End If
            If CInt(dwRow.Cells("NumeroTrasferimentoNegozio").Value) = 0 Then
                frmMsgBox.MostraMessaggio("Impossibile fatturare una bolla con numero non valido (n. 0)!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Exit Sub
            End If

            Dim Trasf As Global.DorvoRio.Manager.TrasferimentoManager.Trasferimento

            Trasf = TRMng.CaricaTrasferimento(CInt(dwRow.Cells("IDTrasferimentoTServer").Value), frmDorvoRio.lstofThread, False)
            If Trasf Is Nothing Then
                frmMsgBox.MostraMessaggio("Errore nel caricamento del traferimento.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Exit Sub
            End If

            Esci()

            Dim ff As New viewFatture(Trasf.IDNegozioMittente, Nothing)
            frmDorvoRio.objCurrentView.LoadObjectView(ff)
            ff.CaricaFatturaDaTrasferimento(Trasf)
        End If
    End Sub

    Private Sub BolleT_BindingSource_CurrentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BolleT_BindingSource.CurrentChanged
    End Sub

End Class
