' Recomputes an inventory's stock against shop movements and manages the inventory editing screen.
' ricalcolaGiacenza first saves pending grid edits and realigns article IDs. It then sends one
' long SQL script through a ServerConnection. The script adds rows for articles that were not
' counted, writes the stock at the inventory date and the last packing-list season, and deletes
' rows that hold nothing. The remaining handlers edit rows through the data context DB, fill the
' entry boxes from a barcode or a typed code, and print the grid.
Imports Microsoft.SqlServer.Management.Common
Imports Janus.Windows.GridEX

Partial Public Class viewInventario
    Inherits DorvoRio.viewBase

    '// Dati inventario da inserire quando faccio rientro nella videata

    Private Sub ricalcolaGiacenza()
        If ControllaUnicoInventario() = False Then Exit Sub

        ' The value is 1 only when the exclusion box is ticked and no season is checked in
        ' grdStagioni, which means every packing-list load would be left out. In every other case
        ' it is 0, and the If below treats 0 as False.
        Dim soloUltimaStagione As Integer = If(chkEscludiUltimaPCK.Checked = False OrElse grdStagioni.GetCheckedRows.Count <> 0, 0, 1)

        If soloUltimaStagione Then
            If Not frmMsgBox.MostraMessaggio("Hai escluso TUTTE le stagioni di carico delle PackingList." & vbCrLf & _
                      "Sei sicuro di voler calcolare la giacenza SENZA i carichi delle PackingList?", _
                    frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then Exit Sub
        End If

        ' Any failure below is only logged to the user log; the Finally block re-enables the
        ' screen whether the run ends normally, by an error or by an early Exit Sub after the
        ' second prompt.
        Try


            Dim sconn As ServerConnection
            sconn = New ServerConnection(fendalia.common.SQLDatabase.getDefaultOpenConnection)

            Dim strSQL As String = ""

            Dim UltimoAnno As String = ""
            Dim UltimaStagione As String = ""

            ' The quotes are doubled because these three values are pasted into SQL string
            ' literals throughout the script rather than passed as parameters.
            Dim IDNegozioSQL As String = Replace(IDNegozio, "'", "''")
            Dim DataInventarioSQL As String = Replace(DataInventario, "'", "''")
            Dim NoteSQL As String = Replace(Note, "'", "''")

            strSQL = "SELECT TOP 1 Anno FROM Movimento WHERE ( IDNegozio = '" & IDNegozioSQL & "' AND Anno<>'CC' ) ORDER BY Anno Desc"
            UltimoAnno = sconn.ExecuteScalar(strSQL)
            strSQL = "SELECT TOP 1 Stagione FROM Movimento WHERE ( IDNegozio = '" & IDNegozioSQL & "' AND Anno = '" & Replace(UltimoAnno, "'", "''") & "' ) ORDER BY Stagione"
            UltimaStagione = sconn.ExecuteScalar(strSQL)


            ' DataInventario is read as yyyyMMdd, the same layout CONVERT style 112 expects
            ' further down, so "20240315" is shown as 15/03/2024.
            If Not frmMsgBox.MostraMessaggio("Calcolo la giacenza in data " & DataInventario.Substring(6, 2) & "/" & DataInventario.Substring(4, 2) & "/" & DataInventario.Substring(0, 4) & _
                vbCrLf & " INCLUDENDO i carichi delle PackingList " & CStr(IIf(chkEscludiUltimaPCK.Checked = True, "SOLO delle stagioni SELEZIONATE nella lista?", "di TUTTE le stagioni?")), _
                frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, Nothing, Nothing) Then Exit Sub

            ' The toolbar, exit, save and grid layout stay disabled for the whole run, so the data
            ' cannot be edited or left while the SQL rewrites MovimentiInventario; the Finally
            ' block turns them back on.
            cmdViewManager.TopRebar.Enabled = False
            btnEsci.Enabled = False
            btnSalva.Enabled = False
            LayMovInv.Enabled = False
            My.Application.DoEvents()


            Cursor.Current = Cursors.WaitCursor
            My.Application.DoEvents()

            ' Pending grid edits are offered for saving first, because the bound rows are detached
            ' just after and the SQL below overwrites the same table.
            ControllaModifichePendenti()

            DBMovimentiInventarioBindingSource.DataSource = Nothing

            Application.DoEvents()
            My.Application.DoEvents()

            Cursor.Current = Cursors.WaitCursor
            My.Application.DoEvents()

            My.Application.DoEvents()
            Cursor.Current = Cursors.WaitCursor
            My.Application.DoEvents()


            'Controllo e correggo eventualmente righe dell'inventario
            strSQL = "UPDATE MovimentiInventario SET  " & _
"MovimentiInventario.IDArticolo= Articolo.IDArticolo " & _
"FROM MovimentiInventario INNER JOIN Articolo ON " & _
"MovimentiInventario.Codice = Articolo.Articolo AND MovimentiInventario.TG = Articolo.Taglia AND MovimentiInventario.CL = Articolo.Colore AND MovimentiInventario.Anno = Articolo.Anno AND MovimentiInventario.Stagione = Articolo.Stagione where " & _
"(MovimentiInventario.IDNegozio = '" & IDNegozioSQL & "') AND (MovimentiInventario.IDArticolo <> Articolo.IDArticolo) "

            ' Any inventory row whose code, size, colour, year and season match an article, but
            ' which carries a different IDArticolo, is repointed to that article's ID.
            sconn.ExecuteNonQuery(strSQL)

            strSQL = "UPDATE  MovimentiInventario SET IDArticolo = '' " & _
       "FROM Articolo RIGHT OUTER JOIN " & _
       "MovimentiInventario ON Articolo.IDArticolo = MovimentiInventario.IDArticolo AND Articolo.Articolo = MovimentiInventario.Codice AND Articolo.Taglia = MovimentiInventario.TG AND Articolo.Colore = MovimentiInventario.CL AND Articolo.Anno = MovimentiInventario.Anno AND Articolo.Stagione = MovimentiInventario.Stagione " & _
       "WHERE (MovimentiInventario.IDNegozio = '" & IDNegozioSQL & "') AND (Articolo.IDArticolo IS NULL) AND ( MovimentiInventario.IDArticolo <> '')"

            ' After the realignment, rows whose non-empty IDArticolo no longer matches an article
            ' on the full key get an empty ID, so the script's joins on IDArticolo skip them.
            sconn.ExecuteNonQuery(strSQL)

            ' The script is split into batches at each GO line and runs on one session, so the
            ' #tmp tables survive from batch to batch. Steps 1 to 6 take every article with
            ' movements at the shop, using the highest barcode and quantity 0. Articles not yet in
            ' the inventory are inserted with SyncCS 'RIC' and DescInv set to the date, a tab and
            ' the note, the same layout AddingNew uses. Stock and purchase season are then set to
            ' NULL for the whole shop, so step 17 can find rows that step 8 did not reach.
            strSQL = "print '1 - Cancello le tabelle temporanee' " & _
            "IF EXISTS (SELECT * FROM tempdb..sysobjects WHERE id=OBJECT_ID('tempdb..#tmp_1')) " & _
        "DROP TABLE #tmp_1 " & _
        "IF EXISTS (SELECT * FROM tempdb..sysobjects WHERE id=OBJECT_ID('tempdb..#tmp_2')) " & _
        "DROP TABLE #tmp_2 " & _
        "IF EXISTS (SELECT * FROM tempdb..sysobjects WHERE id=OBJECT_ID('tempdb..#tmp_3')) " & _
    "DROP TABLE #tmp_3 " & _
    vbCrLf & " GO " & vbCrLf & _
    "print '2 - Carico gli Articoli del negozio' " & _
    "SELECT MAX(coalesce(Barcode.Barcode,'')) AS BarCode, Articolo.IDArticolo, Articolo.Articolo AS Codice, Articolo.Taglia, Articolo.Colore, Articolo.Anno, Articolo.Stagione, Articolo.Descrizione, Articolo.Prezzo, 0 as Quantita INTO [#tmp_1] " & _
    "FROM Articolo INNER JOIN Movimento ON Articolo.IDArticolo = Movimento.IDArticolo LEFT OUTER JOIN " & _
    "Barcode ON Articolo.IDArticolo = Barcode.IDArticolo " & _
    "WHERE (Movimento.IDNegozio = '" & IDNegozioSQL & "') " & _
    "GROUP BY Articolo.IDArticolo, Articolo.Articolo, Articolo.Taglia, Articolo.Colore, Articolo.Anno, Articolo.Stagione, Articolo.Descrizione, Articolo.Prezzo " & _
    vbCrLf & " GO " & vbCrLf & _
    "print '3 - Carico gli Articoli del negozio inventariati' " & _
    "SELECT BarCode, IDArticolo, Codice, TG as Taglia, CL as Colore, Anno, Stagione, Descrizione, Prezzo, Quantita INTO [#tmp_2] FROM MovimentiInventario WHERE (IDNegozio = '" & IDNegozioSQL & "') GROUP BY BarCode, IDArticolo, Codice, TG, CL, Anno, Stagione, Descrizione, Prezzo, Quantita " & vbCrLf & _
    " GO " & vbCrLf & _
    "print '4 - Seleziono gli articoli non inventariati' " & _
    "SELECT [#tmp_1].* INTO [#tmp_3] FROM [#tmp_1] LEFT JOIN [#tmp_2] ON [#tmp_1].IDArticolo=[#tmp_2].IDArticolo WHERE [#tmp_2].Codice IS NULL " & _
    vbCrLf & " GO " & vbCrLf & _
    "print '5 - Aggiungo le righe tra i movimenti inventario' " & _
    "INSERT INTO MovimentiInventario SELECT '" & IDNegozioSQL & "' AS IDNegozio, " & NumeroInventario & " AS IDInventario, '" & DataInventarioSQL & vbTab & NoteSQL & "' AS DescInv, IDArticolo, BarCode, Codice, Taglia, Colore, Descrizione, Prezzo, Quantita, 0 AS GiacenzaInData, 'RIC' AS SyncCS, NULL AS StagioneAcq, 0 AS chkQtaOK, Anno, Stagione FROM [#tmp_3] " & _
     vbCrLf & " GO " & vbCrLf & _
    "print '5a - Annullo i valori di giacenza in MovimentiInventario' UPDATE MovimentiInventario SET GiacenzaInData = NULL, StagioneAcq=NULL WHERE (MovimentiInventario.IDNegozio = '" & IDNegozioSQL & "') " & vbCrLf & _
    " GO " & vbCrLf & _
    "print '6 - Cancello le tabelle temporanee' " & _
        "IF EXISTS (SELECT * FROM tempdb..sysobjects WHERE id=OBJECT_ID('tempdb..#tmp_1')) " & _
    "DROP TABLE #tmp_1 " & _
    "IF EXISTS (SELECT * FROM tempdb..sysobjects WHERE id=OBJECT_ID('tempdb..#tmp_2')) " & _
    "DROP TABLE #tmp_2 " & _
    "IF EXISTS (SELECT * FROM tempdb..sysobjects WHERE id=OBJECT_ID('tempdb..#tmp_3')) " & _
    "DROP TABLE #tmp_3 " & _
    vbCrLf & " GO " & vbCrLf
            ' Seasons left unchecked in grdStagioni become an IN list of Anno followed by a season
            ' letter. The list starts with '' so it is never empty, even when every row is
            ' checked. With "24I" and "23E" unchecked it becomes '', '24I', '23E' after the last
            ' ", " is cut.
            If chkEscludiUltimaPCK.Checked Then
                Dim ListaEscluse As String = "'', "
                For Each ROWInventario As GridEXRow In grdStagioni.GetDataRows
                    If Not ROWInventario.IsChecked Then
                        ListaEscluse = ListaEscluse + "'" & Replace(ROWInventario.Cells(1).Value.ToString(), "'", "''") & "', "
                    End If
                Next
                ListaEscluse = ListaEscluse.Substring(0, Len(ListaEscluse) - 2)

                strSQL = strSQL & _
                "print '7 - Calcolo la giacenza in data degli articoli inventariati senza i carichi per ultima stagione e le inserisco in una tabella temporanea' " & _
                "SELECT Articolo.IDArticolo as IDArticolo, Articolo.Articolo AS Codice, Articolo.Taglia, Articolo.Colore, Articolo.Anno, Articolo.Stagione, SUM(Movimento.Quantita * Movimento.Peso) AS Quantita INTO [#tmp_1] " & _
                "FROM Articolo INNER JOIN Movimento ON Articolo.IDArticolo = Movimento.IDArticolo " & _
                "WHERE ((Movimento.IDNegozio = '" & IDNegozioSQL & "') AND (Movimento.Data <= CONVERT(DATETIME, '" & DataInventarioSQL & " 23:59:59',112)) AND (not Movimento.TipoDocumento like 'PackingList%')) OR " & _
                "((Movimento.IDNegozio = '" & IDNegozioSQL & "') AND (Movimento.Data <= CONVERT(DATETIME, '" & DataInventarioSQL & " 23:59:59',112)) AND (Movimento.TipoDocumento = 'PackingList' or Movimento.TipoDocumento = 'PackingListBL') AND (Movimento.Anno + (CASE Movimento.Stagione WHEN 'A' THEN 'I' WHEN 'P' THEN 'E' ELSE Movimento.Stagione END) not in (" & ListaEscluse & "))) " & _
                "GROUP BY Articolo.IDArticolo, Articolo.Colore, Articolo.Taglia, Articolo.Articolo, Articolo.Anno, Articolo.Stagione "
            Else
                ' Without exclusion, every movement of the shop up to the end of the inventory day
                ' counts, packing lists included.
                strSQL = strSQL & _
                "print '7 - Calcolo la giacenza in data degli articoli inventariati e le inserisco in una tabella temporanea' " & _
                "SELECT Articolo.IDArticolo as IDArticolo, Articolo.Articolo AS Codice, Articolo.Taglia, Articolo.Colore, Articolo.Anno, Articolo.Stagione, SUM(Movimento.Quantita * Movimento.Peso)  AS Quantita INTO [#tmp_1] " & _
                "FROM Articolo INNER JOIN " & _
                "Movimento ON Articolo.IDArticolo = Movimento.IDArticolo " & _
                "WHERE (Movimento.Data <= CONVERT(DATETIME,'" & DataInventarioSQL & " 23:59:59',112)) AND (Movimento.IDNegozio = '" & IDNegozioSQL & "')  " & _
                "GROUP BY Articolo.IDArticolo, Articolo.Colore, Articolo.Taglia, Articolo.Articolo, Articolo.Anno, Articolo.Stagione "
            End If

            ' Step 8 copies each article's computed stock into its inventory rows; rows of
            ' articles with no movement up to the date keep NULL. Step 10 then deletes rows where
            ' both the counted quantity and the stock are 0. Rows with NULL stock are kept,
            ' because NULL = 0 is not true.
            strSQL = strSQL & vbCrLf & _
        " GO " & vbCrLf & _
        "print '8 - Aggiorno i valori di giacenza in MovimentiInventario' " & _
        "UPDATE MovimentiInventario SET " & _
        "GiacenzaInData = [#tmp_1].Quantita " & _
        "FROM [#tmp_1] LEFT OUTER JOIN " & _
             "MovimentiInventario ON MovimentiInventario.IDArticolo = [#tmp_1].IDArticolo " & _
        "WHERE (MovimentiInventario.IDNegozio = '" & IDNegozioSQL & "') " & vbCrLf & _
        " GO " & vbCrLf & _
        "print '9 - Cancello la tabella temporanea' " & _
        "IF EXISTS (SELECT * FROM tempdb..sysobjects WHERE id=OBJECT_ID('tempdb..#tmp_1')) " & _
        "DROP TABLE #tmp_1 " & vbCrLf & _
        " GO " & vbCrLf & _
        "print '10 - Cancello le righe con Quantita e Giacenza in data nulle' " & _
        "DELETE from MovimentiInventario WHERE IDNegozio='" & IDNegozioSQL & "' AND Quantita= 0 AND GiacenzaINData=0 " & vbCrLf & _
    " GO " & vbCrLf
            '    Carico l'ultima stagione di carico degli articoli
            strSQL = strSQL & _
        "print '11 - Trovo l''ultimo anno PackingList di carico degli articoli e lo carico in una tabella temporanea' " & _
        "SELECT Articolo.IDArticolo, MovimentiInventario.Codice, MovimentiInventario.TG, MovimentiInventario.CL, MAX(Movimento.Anno) AS UltAnno INTO [#tmp_1] " & _
        "FROM Articolo INNER JOIN " & _
        "MovimentiInventario ON Articolo.IDArticolo = MovimentiInventario.IDArticolo INNER JOIN " & _
        "Movimento ON Articolo.IDArticolo = Movimento.IDArticolo " & _
        "WHERE (MovimentiInventario.IDNegozio = '" & IDNegozioSQL & "') AND (Movimento.TipoDocumento = N'PackingList' or Movimento.TipoDocumento = N'PackingListBL') AND (Movimento.IDNegozio = '" & IDNegozioSQL & "') " & _
        "GROUP BY MovimentiInventario.Codice, MovimentiInventario.TG, MovimentiInventario.CL, Articolo.IDArticolo " & vbCrLf & _
        " GO " & vbCrLf & _
        "print '12 - Rilevo in una tabella temporanea l''ultima stagione di acquisto' " & _
        "SELECT [#tmp_1].IDArticolo, [#tmp_1].Codice, [#tmp_1].TG, [#tmp_1].CL, Movimento.Anno , MAX(CASE WHEN Movimento.Stagione = 'P' THEN 'E' WHEN Stagione = 'A' THEN 'I' ELSE '' END) AS Stagione INTO [#tmp_2] " & _
        "FROM [#tmp_1] INNER JOIN " & _
             "Movimento ON [#tmp_1].IDArticolo = Movimento.IDArticolo AND Movimento.Anno = [#tmp_1 ].UltAnno AND (Movimento.TipoDocumento = 'PackingList' OR " & _
             "Movimento.TipoDocumento = 'PackingListBL') AND Movimento.IDNegozio = '" & IDNegozioSQL & "' " & _
        "GROUP BY [#tmp_1].IDArticolo, [#tmp_1].Codice, [#tmp_1].TG, [#tmp_1].CL, Movimento.Anno " & vbCrLf & _
        " GO " & vbCrLf & _
        "print '13 - Cancello la tabelle [#temp_1]' " & _
        "IF EXISTS (SELECT * FROM tempdb..sysobjects WHERE id=OBJECT_ID('tempdb..#tmp_1')) " & _
        "DROP TABLE #tmp_1 " & vbCrLf & _
        " GO " & vbCrLf & _
        "print '14 - Appoggio in [#temp_1]' " & _
        "SELECT [#tmp_2].IDArticolo, [#tmp_2].Codice, [#tmp_2].TG, [#tmp_2].CL, Anno + CASE WHEN Stagione =  'E' THEN 'P' WHEN Stagione = 'I' THEN 'A' ELSE '' END as Stagione INTO [#tmp_1] from [#tmp_2] " & vbCrLf & _
    " GO " & vbCrLf & _
        "print '15 - Aggiorno la stagione su MovimentiInventario' " & _
    "UPDATE MovimentiInventario SET " & _
    "StagioneAcq = [#tmp_1].Stagione " & _
    "FROM [#tmp_1] LEFT OUTER JOIN " & _
         "MovimentiInventario ON MovimentiInventario.IDArticolo = [#tmp_1].IDArticolo " & _
    "WHERE (MovimentiInventario.IDNegozio = '" & IDNegozioSQL & "') " & vbCrLf & _
    " GO " & vbCrLf & _
    "print '16 - Cancello le tabelle temporanee' " & _
    "IF EXISTS (SELECT * FROM tempdb..sysobjects WHERE id=OBJECT_ID('tempdb..#tmp_1')) " & _
    "DROP TABLE #tmp_1 " & _
    "IF EXISTS (SELECT * FROM tempdb..sysobjects WHERE id=OBJECT_ID('tempdb..#tmp_2')) " & _
    "DROP TABLE #tmp_2 " & vbCrLf & _
    " GO " & vbCrLf & _
    "print '17 - Per quegli articoli non aggiornati nella stagione ultima di acquisto controllo anche se sono presenti in anagrafica. imponendo una quantità a 0' " & _
        "UPDATE MovimentiInventario SET " & _
        "StagioneAcq = (Articolo.anno + Articolo.Stagione), GiacenzaInData=0 " & _
        "FROM [Articolo] INNER JOIN " & _
        "MovimentiInventario ON MovimentiInventario.IDArticolo = Articolo.IDArticolo " & _
        "WHERE (MovimentiInventario.IDNegozio = '" & IDNegozioSQL & "') AND MovimentiInventario.GiacenzaInData is null " & vbCrLf & _
        " GO "

            sconn.ExecuteNonQuery(strSQL)

            ' Annullo i valori di articoli o spezzati non eliminati dalla tabella di inventario
            strSQL = "DELETE FROM MovimentiInventario FROM MovimentiInventario INNER JOIN " & _
"( SELECT Articolo.Articolo, Articolo.Taglia, Articolo.Colore, Articolo.Anno, Articolo.Stagione " & _
   "FROM Spezzato LEFT OUTER JOIN Articolo ON Spezzato.IDArticolo = Articolo.IDArticolo " & _
   "GROUP BY Spezzato.IDArticolo, Articolo.Articolo, Articolo.Taglia, Articolo.Colore, Articolo.Anno, Articolo.Stagione) AS derivedtbl_1 " & _
       "ON MovimentiInventario.Codice = derivedtbl_1.Articolo AND MovimentiInventario.TG = derivedtbl_1.Taglia AND MovimentiInventario.CL = derivedtbl_1.Colore AND MovimentiInventario.Anno = derivedtbl_1.Anno AND MovimentiInventario.Stagione = derivedtbl_1.Stagione " & _
       "WHERE (MovimentiInventario.IDNegozio = '" & IDNegozioSQL & "')"
            ' Inventory rows of the shop whose code, size, colour, year and season match any
            ' article referenced in Spezzato are removed after the script.
            sconn.ExecuteNonQuery(strSQL)

            ' Carico ora la videata per la visualizzazione dei dati
            visualizzaDati(1, IDNegozio, NumeroInventario, False, "")

            ' Tolgo il cursore di attesa dopo il completamento della videata
            My.Application.DoEvents()
            ' The default cursor is restored only after visualizzaDati has reloaded the grid, and
            ' CaricamentoCompletato is raised only on this success path.
            Cursor = Cursors.Default
            My.Application.DoEvents()

            RaiseEvent CaricamentoCompletato()

        Catch ex As Exception
            ' The error message goes to the user log only, so a run that fails partway leaves
            ' whatever batches had already finished applied.
            frmDorvoRio.VisualizzaLogUtente(Now, "Errore : " & ex.Message, Nothing)

        Finally

            cmdViewManager.TopRebar.Enabled = True
            btnEsci.Enabled = True
            btnSalva.Enabled = True
            LayMovInv.Enabled = True

            ' The controls and the cursor are reset here too, because the Catch path never reaches
            ' the reset inside the Try.
            GC.Collect()
            My.Application.DoEvents()
            Cursor = Cursors.Default
            My.Application.DoEvents()
        End Try
    End Sub
    ''' <summary>
    ''' Returns Stagione followed by Anno from the most recent PackingList or PackingListBL movement
    ''' at the shop for the code, size and colour, across all years and seasons, ordering by
    ''' movement date. ExecuteScalar gives Nothing when there is no such movement, and
    ''' cmbTaglia_ValueChanged then leaves the boxes unchanged.
    ''' </summary>
    Private Function CalcolaStagioneAcquisto(ByVal IDNegozio As String, ByVal Codice As String, ByVal Taglia As String, ByVal Colore As String) As String
        Dim Cmd As Common.DbCommand

        Cmd = MyCastDB.NuovoCommand("SELECT TOP (1) Movimento.Stagione + Movimento.Anno as Stagione " & _
                    "FROM Movimento LEFT OUTER JOIN Articolo ON Movimento.IDArticolo = Articolo.IDArticolo " & _
                    "GROUP BY Movimento.TipoDocumento, Movimento.Data, Movimento.IDNegozio, Movimento.Anno, Movimento.Stagione, Articolo.Articolo, Articolo.Taglia, Articolo.Colore " & _
                     "HAVING ( Movimento.TipoDocumento = N'PackingList' or Movimento.TipoDocumento = N'PackingListBL') AND (Movimento.IDNegozio = @IDNegozio) AND (Articolo.Articolo = @Codice) AND (Articolo.Taglia = @Taglia) AND (Articolo.Colore = @Colore) " & _
                            "ORDER BY Movimento.Data DESC")

        ' The parameters are declared as text with these maximum sizes, and their values are set
        ' only once a connection is attached.
        Cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
        Cmd.Parameters.Add(MyCastDB.NuovoParametro("@Codice", MyCastDB.tipiDati.Testo, 50))
        Cmd.Parameters.Add(MyCastDB.NuovoParametro("@Taglia", MyCastDB.tipiDati.Testo, 10))
        Cmd.Parameters.Add(MyCastDB.NuovoParametro("@Colore", MyCastDB.tipiDati.Testo, 10))

        ' A fresh connection is opened for each call and closed by Using, separate from the
        ' default connection the recalculation uses.
        Using conn As Common.DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
            Cmd.Connection = conn
            Cmd.Parameters("@IDNegozio").Value = IDNegozio
            Cmd.Parameters("@Codice").Value = Codice
            Cmd.Parameters("@Taglia").Value = Taglia
            Cmd.Parameters("@Colore").Value = Colore

            Return CType(Cmd.ExecuteScalar(), String)
        End Using
    End Function

    ''' <summary>
    ''' Leaving goes through Uscita, which first offers to save pending grid edits.
    ''' </summary>
    Private Sub btnEsci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        Uscita()
    End Sub

    ''' <summary>
    ''' Applies the changes made in the grid, the same submit that ControllaModifichePendenti
    ''' offers when leaving.
    ''' </summary>
    Private Sub btnSalva_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSalva.Click
        If Not DB Is Nothing Then DB.SubmitChanges()
    End Sub

    Private Sub btnEsporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsporta.Click
        Esporta()
    End Sub

    ''' <summary>
    ''' Collapsing and expanding both act on records and on groups, in opposite orders, under a wait
    ''' cursor.
    ''' </summary>
    Private Sub btnCollapse_Click(sender As System.Object, e As System.EventArgs) Handles btnCollapse.Click
        Cursor.Current = Cursors.WaitCursor
        Me.grdMovInv.CollapseRecords()
        Me.grdMovInv.CollapseGroups()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub btnExpand_Click(sender As System.Object, e As System.EventArgs) Handles btnExpand.Click
        Cursor.Current = Cursors.WaitCursor
        Me.grdMovInv.ExpandGroups()
        Me.grdMovInv.ExpandRecords()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Accepts the counted quantity of the ticked rows: completaInventario books only rows with
    ''' chkQtaOK set.
    ''' </summary>
    Private Sub UiButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UiButton2.Click
        ' Each checked row is put in edit mode so the new chkQtaOK value is committed to the bound
        ' row and shows up among the data context's pending updates.
        For Each r As GridEXRow In grdMovInv.GetCheckedRows()
            r.BeginEdit()
            r.Cells("chkQtaOK").Value = 1
            r.EndEdit()
        Next
    End Sub

    ''' <summary>
    ''' "Ordina i dati come nelle stampe" reloads the rows in the chosen order, as the reload
    ''' button does.
    ''' </summary>
    Private Sub chkRaggruppo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRaggruppo.Click
        visualizzaDati(1, IDNegozio, NumeroInventario, False, CodiceArticolo)
    End Sub

    ' Imported quantities are either added to the counted ones or subtracted from them, so
    ' ticking one box clears the other.
    Private Sub chkSommaQtaImportate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSommaQtaImportate.CheckedChanged
        If chkSommaQtaImportate.Checked Then chkStornaQtaImportate.Checked = False
    End Sub

    Private Sub chkStornaQtaImportate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStornaQtaImportate.CheckedChanged
        If chkStornaQtaImportate.Checked Then chkSommaQtaImportate.Checked = False
    End Sub

    ''' <summary>
    ''' Command keys are matched as exact strings; an unknown key does nothing. The two continuativi
    ''' commands share one routine, told apart by the boolean argument.
    ''' </summary>
    Private Sub cmdGestioneDati_CommandClick(ByVal sender As System.Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdGestioneDati.CommandClick
        Select Case e.Command.Key
            Case "cmdElStagione"
                EliminaStagione()
            Case "cmdMantieniSoloStagione"
                MantieniStagione()
            Case "cmdELContinuativi"
                EliminaContinuativi(False)
            Case "cmdELNONContinuativi"
                EliminaContinuativi(True)
        End Select
    End Sub
    ''' <summary>
    ''' Pending edits must be handled before the view is unloaded, because unloading drops the data
    ''' context they live in; the main menu is enabled again afterwards.
    ''' </summary>
    Private Sub Uscita()
        ControllaModifichePendenti()
        frmDorvoRio.objCurrentView.UnloadObjectView()
        frmDorvoRio.AbilitazioneMenu(True)
    End Sub

    ''' <summary>
    ''' Rows added from the grid are given the current shop, inventory number and DescInv with the
    ''' same date, tab and note layout the recalculation writes. SyncCS is "NEW" rather than 'RIC',
    ''' and quantity, stock and price all start at 0.
    ''' </summary>
    Private Sub DBMovimentiInventarioBindingSource_AddingNew(ByVal sender As Object, ByVal e As System.ComponentModel.AddingNewEventArgs) Handles DBMovimentiInventarioBindingSource.AddingNew
        Dim obj As New DBMovimentiInventario
        obj.IDNegozio = IDNegozio
        obj.IDInventario = NumeroInventario
        obj.DescInv = DataInventario & vbTab & Note
        obj.SyncCS = "NEW"
        obj.Quantita = 0
        obj.GiacenzaInData = 0
        obj.Prezzo = 0

        e.NewObject = obj
    End Sub

    ''' <summary>
    ''' The insert, delete and update counts of the change set are added together, and the prompt
    ''' appears only when the total is above zero. Its default answer is Yes, and only Yes submits
    ''' the changes.
    ''' </summary>
    Private Sub ControllaModifichePendenti()
        If Not DB Is Nothing AndAlso _
                    DB.GetChangeSet.Deletes.Count + _
                    DB.GetChangeSet.Inserts.Count + _
                    DB.GetChangeSet.Updates.Count > 0 Then
            ' modifiche presenti ... vedo se memorizzarle
            If frmMsgBox.MostraMessaggio("Esistono alcune modifiche all'inventario. Volete confermarle?", _
                    frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, Nothing, Nothing) Then
                DB.SubmitChanges()
            End If
        End If
    End Sub
    Private Sub btnImpostaStampa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImpostaStampa.Click
        ImpostaPaginaStampa()
    End Sub

    ''' <summary>
    ''' The margins are in hundredths of an inch, so 50 gives half an inch on each side, and the
    ''' page is set to landscape before the dialog lets the user change it.
    ''' </summary>
    Private Sub ImpostaPaginaStampa()
        PageSetupDialog1.PageSettings.Margins.Bottom = 50
        PageSetupDialog1.PageSettings.Margins.Top = 50
        PageSetupDialog1.PageSettings.Margins.Left = 50
        PageSetupDialog1.PageSettings.Margins.Right = 50
        PageSetupDialog1.PageSettings.Landscape = True

        PageSetupDialog1.ShowDialog(frmDorvoRio)
    End Sub

    Private Sub btnStampa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStampa.Click
        StampaArchivio()
    End Sub

    Private Sub StampaArchivio()
        Cursor = Cursors.WaitCursor

        GridEXPrintDocument1.DocumentName = "Stampa Movimenti Inventari"
        GridEXPrintDocument1.PrintCellBackground = False
        GridEXPrintDocument1.DefaultPageSettings = PageSetupDialog1.PageSettings

        ' The header and footer sit at half the top and bottom margins, using integer division, so
        ' a margin of 50 puts them at 25. The title is set only when that distance is at least 10,
        ' so narrow margins print without it.
        GridEXPrintDocument1.HeaderDistance = PageSetupDialog1.PageSettings.Margins.Top \ 2
        GridEXPrintDocument1.FooterDistance = PageSetupDialog1.PageSettings.Margins.Bottom \ 2
        If GridEXPrintDocument1.HeaderDistance >= 10 Then
            ' The shop's code and description are added to the title only when the shop filter is
            ' ticked and a shop is selected.
            If checkNegozio.Checked AndAlso Not cmbIDNegozio.SelectedItem Is Nothing Then
                GridEXPrintDocument1.PageHeaderCenter = "Stampa Movimenti Inventari negozio " & CType(cmbIDNegozio.SelectedItem, Manager.NegoziManager.Negozio).Negozio & " - " & CType(cmbIDNegozio.SelectedItem, Manager.NegoziManager.Negozio).Descrizione
            Else
                GridEXPrintDocument1.PageHeaderCenter = "Stampa Movimenti Inventari"
            End If
        End If

        ' Predisposizione della finestra di anteprima per occupare tutta la lunghezza e la larghezza della finestra famiglia
        PrintPreviewDialog1.Width = frmDorvoRio.Width
        PrintPreviewDialog1.Height = frmDorvoRio.Height
        PrintPreviewDialog1.Top = frmDorvoRio.Top
        PrintPreviewDialog1.Left = frmDorvoRio.Left
        ' Visualizzazione effettiva dell'anteprima di stampa
        PrintPreviewDialog1.ShowDialog(frmDorvoRio)
        Cursor = Cursors.Default
    End Sub

    Private Sub txtBarCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBarCode.KeyDown
        ' Only the Enter key starts the lookup; other keys are left to the text box.
        If e.KeyCode = Keys.Return Then
            Dim strIDArticolo As String
            Try
                ' Nothing from the search means no article matches, and an error message is shown.
                ' The "NESSUNA SELEZIONE" result leaves the boxes as they are.
                strIDArticolo = frmDorvoRio.RicercaArticolo(txtBarCode.Text, Nothing, False, "%", "", Nothing)

                If strIDArticolo Is Nothing Then
                    frmMsgBox.MostraMessaggio("Articolo inesistente. ", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    Exit Sub
                End If
                If strIDArticolo <> "NESSUNA SELEZIONE" Then

                    Dim mArticolo As Manager.ArticoliManager.Articolo
                    mArticolo = New Manager.ArticoliManager.Articolo(strIDArticolo)
                    'Forzo il cambiamento in Articolo e Taglia
                    eseguiControllo = False
                    With mArticolo
                        txtIdArticolo.Text = strIDArticolo
                        txtCodice.Text = .Articolo
                        txtDescrizione.Text = .Descrizione
                        txtAnno.Text = .Anno
                        cmbStagione.Value = .Stagione
                        cmbTaglia.Value = .Taglia
                        cmbColore.Value = .Colore
                        ' The price is taken for the current shop and shown with two decimals, and
                        ' the quantity always starts at 1 for a barcode read.
                        txtPrezzo.Text = String.Format("{0:#0.00}", mArticolo.Prezzo(IDNegozio, Nothing))
                        txtQuantita.Text = "1"
                        txtBarCode.Text = .Barcode
                    End With
                Else
                    ' se non sono sull'inserimento di una nuova riga esco dallo 
                    ' stamento
                    Exit Sub
                End If
                ' With automatic mode on, the filled row is inserted right away, so each scan adds
                ' one line.
                If chkAuto.Checked Then InseriscoRigaInventario()

            Catch ex As Exception
                frmDorvoRio.segnalaErrore("Errore in inserimento nuovo articolo inventario: " & ex.Message)
            Finally
                eseguiControllo = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' A code typed by hand with its size and colour takes the season and year of the article's
    ''' last packing-list load at the shop. Skipped while a barcode read fills the boxes.
    ''' </summary>
    Private Sub cmbTaglia_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTaglia.ValueChanged, cmbColore.ValueChanged
        ' This handler is shared by size and colour and does nothing until code, size and colour
        ' are all present and no barcode fill is running.
        If Not eseguiControllo OrElse txtCodice.Text = "" OrElse cmbTaglia.Value Is Nothing OrElse cmbColore.Value Is Nothing Then Exit Sub
        ' Stagione + Anno, e.g. "A24": the year is the last two characters.
        Dim stagioneAcquisto As String = CalcolaStagioneAcquisto(IDNegozio, txtCodice.Text, cmbTaglia.Value, cmbColore.Value)
        If stagioneAcquisto Is Nothing Then Exit Sub
        cmbStagione.Value = stagioneAcquisto.Substring(0, stagioneAcquisto.Length - 2)
        txtAnno.Text = stagioneAcquisto.Substring(stagioneAcquisto.Length - 2)
    End Sub

    ''' <summary>
    ''' With code, size, colour, year and season typed by hand the article is looked up and its
    ''' description, price and barcode filled in, as a barcode read fills them.
    ''' </summary>
    Private Sub cmbStagione_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbStagione.ValueChanged, txtAnno.TextChanged
        If Not eseguiControllo OrElse txtCodice.Text = "" OrElse cmbTaglia.Value Is Nothing OrElse cmbColore.Value Is Nothing Then Exit Sub
        ' All five key values plus the shop are needed to find one article; when none matches, the
        ' boxes filled so far stay as they are.
        Dim strIDArticolo As String = Manager.ArticoliManager.getIDArticolo(txtCodice.Text, cmbTaglia.Value, cmbColore.Value, txtAnno.Text, CStr(cmbStagione.Value), , IDNegozio)
        If strIDArticolo Is Nothing Then Exit Sub
        Dim mArticolo As New Manager.ArticoliManager.Articolo(strIDArticolo)
        txtIdArticolo.Text = strIDArticolo
        txtDescrizione.Text = mArticolo.Descrizione
        txtPrezzo.Text = String.Format("{0:#0.00}", mArticolo.Prezzo(IDNegozio, Nothing))
        txtBarCode.Text = mArticolo.Barcode
    End Sub

End Class
