' Completes a shop's stock count in a fixed order: two guard checks and a confirmation, a backup,
' a season choice, and then a locked UI while SQL runs on one ServerConnection. Each count row in
' MovimentiInventario for IDNegozio is compared with its GiacenzaInData, and each nonzero
' difference becomes a detail row and a movement row under one new header. The counter updates,
' the missing Giacenza rows and the removal of the count rows run in the same transaction. The
' counters are read before the script is built because their values are written into it, and stock
' totals are recalculated only after the commit.
Imports Microsoft.SqlServer.Management.Common
Imports DorvoRio.Manager

Partial Public Class viewInventario
    Inherits viewBase

    ''' <summary>
    ''' Books the stock count for the current shop as one MoMaT document with its MoMaD rows and
    ''' matching Movimento rows. It then clears the count rows and refreshes stock totals.
    ''' </summary>
    Private Sub completaInventario()

        ' Select Case True runs the first Case whose expression is True, so the checks run in
        ' order and a failed first check stops the second from running.
        Select Case True

            Case Not Me.ControllaUnicoInventario()
                ' A failed check returns before the backup and before any change to the database.
                Return

            Case Not Me.ControllaNumeroRigheMovimentiInventario()
                Return

            Case Else

                ' The dialog's default button is No. A False result means the user declined, and
                ' the method ends with nothing written.
                If frmMsgBox.MostraMessaggio("Sei sicuro di completare l'inventario?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) = False Then
                    Return
                End If

                ' The backup is taken before the season dialog, so it is saved even if the user
                ' then cancels that dialog.
                SalvaBackupInventario(DataInventario, NumeroInventario, Me.IDNegozio)

                Dim Stagione As String = CFGManager.StagioneCorrente

                ' The dialog opens with the configured current season preselected.
                Dim selSt As New frmSelezioneStagione(Stagione, "Seleziona la Stagione commerciale di cui stai facendo l'inventario", "Seleziona la Stagione dell'inventario", Nothing)
                selSt.ShowDialog()

                ' Leaving the dialog without OK ends the method before the UI is locked and before
                ' any SQL runs.
                If Not selSt.DialogResult = Windows.Forms.DialogResult.OK Then Exit Sub
                ' The chosen value must be at least six characters long, because the script takes
                ' Substring(0, 1) as Stagione and Substring(4, 2) as Anno. For example, "abcdef"
                ' gives "a" and "ef". A shorter value throws while the script is built, after
                ' BEGIN TRANSACTION, so the Catch rolls back.
                Stagione = selSt.Stagione

                Try

                    ' These controls stay disabled for the whole run so the user cannot leave,
                    ' save or edit the grid midway; the Finally block enables them again on every
                    ' path.
                    Me.cmdViewManager.TopRebar.Enabled = False
                    Me.btnEsci.Enabled = False
                    Me.btnSalva.Enabled = False
                    Me.LayMovInv.Enabled = False

                    ' The first DoEvents repaints the disabled controls and the second shows the
                    ' wait cursor before the long database work blocks the UI thread.
                    My.Application.DoEvents()
                    Windows.Forms.Cursor.Current = Cursors.WaitCursor
                    My.Application.DoEvents()

                    ' This is called before the first statement that reads or deletes
                    ' MovimentiInventario rows.
                    ControllaModifichePendenti()

                    ' Doubling single quotes lets these values sit inside the T-SQL string
                    ' literals below. For example, ab'c becomes ab''c.
                    Dim idNegozioSql As String = Replace(Me.IDNegozio, "'", "''")
                    Dim dataInventarioSql As String = Replace(DataInventario, "'", "''")
                    Dim noteSql As String = Replace(Note, "'", "''")

                    Dim servo As ServerConnection
                    ' Every statement through this ServerConnection runs on the same connection,
                    ' which is why BEGIN TRANSACTION and COMMIT TRANSACTION cover the statements
                    ' sent between them.
                    servo = New ServerConnection(fendalia.common.SQLDatabase.getDefaultOpenConnection())
                    Dim sql_str As String

                    ' This delete runs before BEGIN TRANSACTION, so the unchecked count rows stay
                    ' removed even if a later step fails and rolls back.
                    sql_str = "DELETE FROM MovimentiInventario WHERE ( chkQtaOK = 0 AND IDNegozio = '" & idNegozioSql & "')"
                    servo.ExecuteNonQuery(sql_str)

                    ' The header ID is ContMomaT itself, and detail and movement IDs start one
                    ' above their counter through ROW_NUMBER. For example, with ContMomaD = 500
                    ' and three positive rows, the MoMaD IDs are 501, 502 and 503.
                    Dim ContMomaT As Integer = fendalia.common.ContatoreManager.getInstance().getLngContatore(fendalia.common.SQLDatabase.getDefaultOpenConnection(), "MoMaT")
                    Dim ContMomaD As Integer = fendalia.common.ContatoreManager.getInstance().getLngContatore(fendalia.common.SQLDatabase.getDefaultOpenConnection(), "MoMaD")
                    Dim ContMov As Integer = fendalia.common.ContatoreManager.getInstance().getLngContatore(fendalia.common.SQLDatabase.getDefaultOpenConnection(), "Movimento")

                    ' ServerConnection.ExecuteNonQuery from SMO splits the script on the GO lines
                    ' and runs each part as its own batch. The DECLAREd variables live only in the
                    ' first batch, so the counter updates after the first GO must not use them.
                    ' The batches up to the deletion of the count rows run in one transaction on
                    ' this connection, so a failure books nothing and keeps the count.
                    servo.ExecuteNonQuery("BEGIN TRANSACTION")
                    ' The difference is Quantita minus GiacenzaInData, kept signed. For example, a
                    ' count of 12 against stock of 10 gives a Carico row of 2, and 7 against 10
                    ' gives a Scarico row with Quantita -3. A zero or NULL difference books
                    ' nothing. The Stato filter also drops count rows with no matching Articolo,
                    ' since a NULL Stato fails the comparison. Before the negative rows,
                    ' @contMomaD and @contMov are reset to the table maximum, so the negative IDs
                    ' follow the positive ones (504 onward in the example above). RigaDocumento
                    ' uses ContMomaD for positive rows and the reset @contMomaD for negative rows,
                    ' which matches each movement to its MoMaD ID. The VAT column uses tblIva's
                    ' rate or CFGManager.IVA. For example, a difference of 2, Costo 10 and rate 22
                    ' gives 2*10*122/100 = 24.4 with a decimal Costo.
                    sql_str = _
                        "DECLARE @contMomaT int, @contMov as int, @contMomaD as int " _
                    & "SET @contMomaT = " & ContMomaT & "  SET @contMomaD = " & ContMomaD & "   SET @contMov = " & ContMov & vbCrLf _
                    & vbCrLf _
                    & "print '1 - Inserimento testata moma' " _
                    & "INSERT INTO [MOMAT]([IDMOMAT],[Data],[NumeroMovimento],[IDNegozio],[Anno],[Stagione],[Note1],[Note2],[Note3],[UserIns],[DataIns],[UserMod],[DataMod],[IDOperatore]) " _
                    & "VALUES (@contMomaT,CONVERT(DATETIME,'" & dataInventarioSql & " 00:00:00',112),0,'" & idNegozioSql & "','" & Stagione.Substring(4, 2) & "', '" & Stagione.Substring(0, 1) & "', 'INVENTARIO', '" & noteSql & "','','PRIRIMEX',GETDATE(),'PRIRIMEX',GETDATE(),NULL) " & vbCrLf _
                    & vbCrLf _
                    & "print '2 - Inserimento righe MomaD con quantita positive' " _
                    & "INSERT INTO [MOMAD] ([IDMOMAD],[IDMOMAT],[IDArticolo],[TipoAzione],[Quantita],[Valore],[AnnoAn],[StagioneAn],[UserIns],[DataIns],[UserMod],[DataMod],[Categoria],[Peso]) " _
                    & "SELECT ROW_NUMBER() OVER(ORDER BY MovimentiInventario.IdArticolo) + @contMomaD AS IDMomaD, @contMomaT, MovimentiInventario.IDArticolo, " _
                    & " 'Carico' AS TipoAzione, MovimentiInventario.Quantita - MovimentiInventario.GiacenzaInData AS Quantita, Articolo.Costo, MovimentiInventario.Anno, " _
                    & "MovimentiInventario.Stagione, 'PRIRIMEX' AS UserIns, GETDATE() AS DataIns, 'PRIRIMEX' AS UserMod, GETDATE() AS DataMod, 0 AS Categoria, 1 AS Peso " _
                    & "FROM MovimentiInventario LEFT OUTER JOIN Articolo ON MovimentiInventario.IDArticolo = Articolo.IDArticolo " _
                    & "WHERE ( MovimentiInventario.Quantita - MovimentiInventario.GiacenzaInData > 0 AND MovimentiInventario.IDNegozio = '" & idNegozioSql & "' AND Articolo.Stato <> N'Invisibile') " & vbCrLf _
                    & vbCrLf _
                    & "print '3 - Inserimento righe MomaD con quantita negative' " _
                    & "SET @contMomaD = (select coalesce(max(IDMomaD),0) from MomaD) " _
                    & "INSERT INTO [MOMAD] ([IDMOMAD],[IDMOMAT],[IDArticolo],[TipoAzione],[Quantita],[Valore],[AnnoAn],[StagioneAn],[UserIns],[DataIns],[UserMod],[DataMod],[Categoria],[Peso]) " _
                    & "SELECT ROW_NUMBER() OVER(ORDER BY MovimentiInventario.IdArticolo) + @contMomaD AS IDMomaD, @contMomaT, MovimentiInventario.IDArticolo, " _
                    & " 'Scarico' AS TipoAzione, MovimentiInventario.Quantita - MovimentiInventario.GiacenzaInData AS Quantita, Articolo.Costo, MovimentiInventario.Anno, " _
                    & "MovimentiInventario.Stagione, 'PRIRIMEX' AS UserIns, GETDATE() AS DataIns, 'PRIRIMEX' AS UserMod, GETDATE() AS DataMod, 0 AS Categoria, 1 AS Peso " _
                    & "FROM MovimentiInventario LEFT OUTER JOIN Articolo ON MovimentiInventario.IDArticolo = Articolo.IDArticolo " _
                    & "WHERE ( MovimentiInventario.Quantita - MovimentiInventario.GiacenzaInData < 0 AND MovimentiInventario.IDNegozio = '" & idNegozioSql & "' AND Articolo.Stato <> N'Invisibile' ) " & vbCrLf _
                    & vbCrLf _
                    & "print '4 -Inserimento righe Movimento per quantita positive' " _
                    & "INSERT INTO Movimento (IDMovimento, IDNegozio, IDArticolo, Quantita, Data, TipoMovimento, CodiceDocumento, " _
                    & "TipoDocumento, Prezzo, Costo, Stagione, Anno, rptPackingList, rptCarico, rptScarico, rptDisponibilita, " _
                    & "rptDisponibilitaCostoImponibile, rptDisponibilitaCostoIvato, rptVenduto, rptVendutoPrezzoIvato, rptVendutoPrezzoImponibile, " _
                    & "rptVendutoCostoImponibile, rptVendutoCostoIvato, UserIns, DataIns, UserMod, DataMod, FasciaPrezzo, Categoria, Peso, RigaDocumento, Causale, PercIva) " _
                    & "SELECT ROW_NUMBER() OVER(ORDER BY MovimentiInventario.IdArticolo) + @contMov AS IDMovimento, '" & idNegozioSql & "', MovimentiInventario.IDArticolo, " _
                    & "(MovimentiInventario.Quantita - MovimentiInventario.GiacenzaInData) AS Quantita, CONVERT(DATETIME,'" & dataInventarioSql & " 00:00:00',112) AS Data, 'Carico' AS TipoMovimento, @contMomaT AS CodiceDocumento, 'Rettifica' AS TipoDocumento, " _
                    & "Articolo.Prezzo, Articolo.Costo, '" & Stagione.Substring(0, 1) & "' AS Stagione, '" & Stagione.Substring(4, 2) & "' AS Anno, 0 AS rptPackingList, (MovimentiInventario.Quantita - MovimentiInventario.GiacenzaInData) AS rptCarico, " _
                    & "0 AS rptScarico, (MovimentiInventario.Quantita - MovimentiInventario.GiacenzaInData)  AS rptDisponibilita, " _
                    & "(MovimentiInventario.Quantita - MovimentiInventario.GiacenzaInData) * Articolo.Costo AS rptDisponibilitaCostoImponibile, (MovimentiInventario.Quantita - MovimentiInventario.GiacenzaInData) * Articolo.Costo * ( 100  + ISNULL(tblIva.prc_iva," & CFGManager.IVA & ")) / 100 AS rptDisponibilitaCostoIvato, " _
                    & "0 AS rptVenduto, 0 AS rptVendutoPrezzoIvato, 0 AS rptVendutoPrezzoImponibile, 0 AS rptVendutoCostoImponibile, 0 AS rptVendutoCostoIvato, " _
                    & "'PRIRIMEX' AS UserIns, GETDATE() AS DataIns, 'PRIRIMEX' AS UserMod, GETDATE() AS DataMod, 0 AS FasciaPrezzo, 0 AS Categoria, 1 AS Peso, ROW_NUMBER() OVER(ORDER BY Articolo.IdArticolo) + " & ContMomaD & " AS RigaDocumento,'MoMaC' AS Causale, ISNULL(tblIva.prc_iva," & CFGManager.IVA & ") AS PercIva  " _
                    & "FROM MovimentiInventario LEFT OUTER JOIN Articolo ON MovimentiInventario.IDArticolo = Articolo.IDArticolo LEFT OUTER JOIN tblIva ON Articolo.Iva = tblIva.cod_iva WHERE ( (MovimentiInventario.Quantita - MovimentiInventario.GiacenzaInData) > 0 AND MovimentiInventario.IDNegozio = '" & idNegozioSql & "' AND Articolo.Stato <> N'Invisibile'  ) " & vbCrLf _
                    & vbCrLf _
                    & "print '5 -Inserimento righe Movimento per quantita negative' " _
                    & "SET @contMov = (select coalesce(max(IDMovimento),0) from Movimento) " _
                    & "INSERT INTO Movimento (IDMovimento, IDNegozio, IDArticolo, Quantita, Data, TipoMovimento, CodiceDocumento, " _
                    & "TipoDocumento, Prezzo, Costo, Stagione, Anno, rptPackingList, rptCarico, rptScarico, rptDisponibilita, " _
                    & "rptDisponibilitaCostoImponibile, rptDisponibilitaCostoIvato, rptVenduto, rptVendutoPrezzoIvato, rptVendutoPrezzoImponibile, " _
                    & "rptVendutoCostoImponibile, rptVendutoCostoIvato, UserIns, DataIns, UserMod, DataMod, FasciaPrezzo, Categoria, Peso, RigaDocumento, Causale, PercIva) " _
                    & "SELECT ROW_NUMBER() OVER(ORDER BY MovimentiInventario.IdArticolo) + @contMov AS IDMovimento, '" & idNegozioSql & "', MovimentiInventario.IDArticolo, " _
                    & "(MovimentiInventario.Quantita - MovimentiInventario.GiacenzaInData) AS Quantita, CONVERT(DATETIME,'" & dataInventarioSql & " 00:00:00',112) AS Data, 'Scarico' AS TipoMovimento, @contMomaT AS CodiceDocumento, 'Rettifica' AS TipoDocumento, " _
                    & "Articolo.Prezzo, Articolo.Costo, '" & Stagione.Substring(0, 1) & "' AS Stagione, '" & Stagione.Substring(4, 2) & "' AS Anno, 0 AS rptPackingList, 0 AS rptCarico, " _
                    & "(MovimentiInventario.Quantita - MovimentiInventario.GiacenzaInData) AS rptScarico, MovimentiInventario.Quantita - MovimentiInventario.GiacenzaInData AS rptDisponibilita,  " _
                    & "(MovimentiInventario.Quantita - MovimentiInventario.GiacenzaInData) * Articolo.Costo AS rptDisponibilitaCostoImponibile, (MovimentiInventario.Quantita - MovimentiInventario.GiacenzaInData) * Articolo.Costo * ( 100  + ISNULL(tblIva.prc_iva," & CFGManager.IVA & ")) / 100 AS rptDisponibilitaCostoIvato, " _
                    & "0 AS rptVenduto, 0 AS rptVendutoPrezzoIvato, 0 AS rptVendutoPrezzoImponibile, 0 AS rptVendutoCostoImponibile, 0 AS rptVendutoCostoIvato, " _
                    & "'PRIRIMEX' AS UserIns, GETDATE() AS DataIns, 'PRIRIMEX' AS UserMod, GETDATE() AS DataMod, 0 AS FasciaPrezzo, 0 AS Categoria, 1 AS Peso,ROW_NUMBER() OVER(ORDER BY Articolo.IdArticolo) + @contMomaD AS RigaDocumento,'MoMaS' AS Causale, ISNULL(tblIva.prc_iva," & CFGManager.IVA & ") AS PercIva  " _
                    & "FROM MovimentiInventario LEFT OUTER JOIN Articolo ON MovimentiInventario.IDArticolo = Articolo.IDArticolo LEFT OUTER JOIN tblIva ON Articolo.Iva = tblIva.cod_iva WHERE ( (MovimentiInventario.Quantita - MovimentiInventario.GiacenzaInData) < 0 AND MovimentiInventario.IDNegozio = '" & idNegozioSql & "' AND Articolo.Stato <> N'Invisibile'  ) " & vbCrLf _
                    & vbCrLf _
                    & "print '6 - Aggiornamento Contatori' " & vbCrLf _
                    & vbCrLf _
                    & "UPDATE [Contatore] SET [Valore] = (SELECT MAX(IDMomaT) from MomaT) WHERE IDContatore='MomaT' " & vbCrLf _
                    & "GO " & vbCrLf _
                    & "UPDATE [Contatore] SET [Valore] = (SELECT MAX(IDMomaD) from MomaD) WHERE IDContatore='MomaD' " & vbCrLf _
                    & "GO " & vbCrLf _
                    & "UPDATE [dbo].[Contatore] SET [Valore] = (SELECT MAX(IDMovimento) from Movimento) WHERE IDContatore='Movimento' " & vbCrLf _
                    & "GO " & vbCrLf

                    ' A SQL error in any batch raises an exception here, and the Catch rolls back
                    ' the open transaction.
                    servo.ExecuteNonQuery(sql_str)

                    ' Se per il negozio non ci sono articoli scaricati prima  Nel Caso inserisce il record in Giacenze

                    sql_str = _
                    "INSERT INTO Giacenza" & _
                    " SELECT ArticoliMovimentati.IDArticolo, '" & idNegozioSql & "'" & _
                    " AS IDNegozio, 0 AS Ordinato, 0 AS PackingList, 0 AS CaricoBolleServer, 0 AS ScaricoBolleServer," & _
                    " 0 AS CaricoScontriniServer, 0 AS ScaricoScontriniServer, 0 AS CaricoBolleClient," & _
                    " 0 AS ScaricoBolleClient, 0 AS CaricoScontriniClient, 0 AS ScaricoScontriniClient, 0 AS CaricoRettifica," & _
                    " 0 AS ScaricoRettifica, 0 AS GiacenzaTotale, NULL AS DataAggTotaleGiacenza, 'PRIRIMEX' AS UserIns, GETDATE()" & _
                    " AS DataIns, NULL AS UserMod, NULL AS DataMod" & _
                    " FROM Giacenza AS Giacenza_1 RIGHT OUTER JOIN" & _
                    " ( SELECT Articolo.IDArticolo, MovimentiInventario.IDNegozio FROM Articolo INNER JOIN" & _
                    " MovimentiInventario ON Articolo.IDArticolo = MovimentiInventario.IDArticolo" & _
                    " GROUP BY MovimentiInventario.IDNegozio, Articolo.IDArticolo" & _
                    " HAVING (MovimentiInventario.IDNegozio = '" & idNegozioSql & "' )) AS ArticoliMovimentati ON" & _
                    " Giacenza_1.IDNegozio = ArticoliMovimentati.IDNegozio AND Giacenza_1.IDArticolo = ArticoliMovimentati.IDArticolo" & _
                    " WHERE ( Giacenza_1.IDArticolo IS NULL)"

                    ' The RIGHT JOIN with IS NULL keeps only the articles counted for this shop
                    ' that have no Giacenza row yet, and GROUP BY lists each such article once
                    ' even if it was counted on several rows. The rows are inserted with zero
                    ' totals. The insert has no column list, so the SELECT order must match
                    ' Giacenza's column order. It reads MovimentiInventario, so it must run before
                    ' the count rows are deleted.
                    servo.ExecuteNonQuery(sql_str)

                    'Conclusione ed eliminazione delle righe di MovimentiInventario
                    sql_str = "DELETE FROM MovimentiInventario WHERE ( GiacenzaInData is not NULL AND IDNegozio = '" & idNegozioSql & "')"
                    ' Rows with a NULL GiacenzaInData are not deleted. Their difference is NULL,
                    ' so the script above never booked them either.
                    servo.ExecuteNonQuery(sql_str)
                    ' After the commit the booking is permanent, so a failure in the recalculation
                    ' or the reload leaves the booked documents in place.
                    servo.ExecuteNonQuery("COMMIT TRANSACTION")

                    ' 7. Aggiornamento delle giacenze tramite il metodo
                    Dim giacenzeManager As New GiacenzeManager()
                    ' This must follow the Movimento inserts, because the totals are recalculated
                    ' from the movements just booked. It runs on a connection of its own, so it
                    ' follows the commit.
                    giacenzeManager.RicalcoloTotaleGiacenze(Me.IDNegozio)
                    giacenzeManager = Nothing

                    ' Caricamento dati della Ricerca

                    Me.visualizzaDati(1, Me.IDNegozio, Me.NumeroInventario, False, "")

                    ' fine del caricamento

                    RaiseEvent CaricamentoCompletato()

                Catch ex As Exception
                    ' @@TRANCOUNT guards the rollback, so a failure before BEGIN TRANSACTION or
                    ' after COMMIT does not raise a second error from ROLLBACK with no open
                    ' transaction.
                    MyCastDB.NuovoCommand("IF @@TRANCOUNT > 0 ROLLBACK TRANSACTION", fendalia.common.SQLDatabase.getDefaultOpenConnection()).ExecuteNonQuery()
                    ' The error reaches the user only through this log entry.
                    ' CaricamentoCompletato is not raised on failure.
                    frmDorvoRio.VisualizzaLogUtente(Now, "Errore : " & ex.Message, Nothing)
                    ' Returning from the Catch still runs the Finally block, so the UI is unlocked
                    ' on failure too.
                    Return

                Finally

                    ' These four lines re-enable the same controls disabled before the work,
                    ' whether the run succeeded or failed.
                    Me.cmdViewManager.TopRebar.Enabled = True
                    Me.btnEsci.Enabled = True
                    Me.btnSalva.Enabled = True
                    Me.LayMovInv.Enabled = True

                    System.GC.Collect()
                    Me.Cursor = Cursors.Default

                    ' Lets the re-enabled controls and the restored cursor repaint before control
                    ' returns to the caller.
                    My.Application.DoEvents()

                End Try

        End Select

    End Sub

End Class
