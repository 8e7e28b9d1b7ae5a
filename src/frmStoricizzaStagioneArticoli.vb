Imports System.Data.Common
Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common
Imports Janus.Windows.GridEX

''' <summary>
''' Dialog that lists article seasons with their article counts and archives everything up to the
''' selected past season.
''' </summary>
Public Class frmStoricizzaStagioneArticoli


#Region " Code "
    ''' <summary>
    ''' Only delegates. Every check, the confirmation and the archive run inside storicizza, which
    ''' returns early with a message when a rule fails, so the dialog stays open for another choice.
    ''' </summary>
    Private Sub btnStoricizza_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnStoricizza.Click

        storicizza()

    End Sub

    ''' <summary>
    ''' DialogResult is set to Cancel before Close, so a caller that opened the dialog with
    ''' ShowDialog reads Cancel. The archive path never sets a result and leaves the form open.
    ''' </summary>
    Private Sub btnannulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub caricaStagioniArticoli()
        Dim cmd As DbCommand = MyCastDB.NuovoCommand
        Dim listArti As New DataTable("ListaArticoli")
        Dim da As DbDataAdapter = MyCastDB.NuovoDataAdapter(cmd)

        Try
            Cursor.Current = Cursors.WaitCursor
            ' costruisco la query per il caricamento degli articoli
            cmd.CommandText = _
                "SELECT Anno + (CASE Stagione " & _
                        "WHEN 'A' THEN 'I' " & _
                        "WHEN 'P' THEN 'E' " & _
                        "ELSE stagione " & _
                "END) AS Stagione, COUNT(*) AS Articoli FROM Articolo " & _
                "where Anno<>'00' AND Anno<>'CC' " & _
                "GROUP BY Anno + (CASE Stagione " & _
                "WHEN 'A' THEN 'I' " & _
                "WHEN 'P' THEN 'E' " & _
                "ELSE stagione " & _
                "END) " & _
                "ORDER BY Stagione DESC"

            Using cnn As DbConnection = SQLDatabase.getNewOpenConnection
                ' cmd gets its connection only here, inside the Using, so it is tied to a
                ' connection that is disposed when the block ends.
                cmd.Connection = cnn
                ' The column names come from the aliases Stagione and Articoli. storicizza and
                ' grdArticoli_LoadingRow read the cell named Stagione, so renaming that alias
                ' breaks both.
                da.Fill(listArti)

                ' The DataTable is filled disconnected, so it stays bound after the connection is
                ' disposed.
                grdArticoli.DataSource = listArti
            End Using

        Catch ex As Exception
            ' On failure the error is only logged, and the grid keeps its previous data source.
            MyLog.SystemError("viewStoricizzaStagioneArticoli", "Errore in caricamento lista stagioni anagrafica", ex)
        Finally
            ' Only the local references are cleared; the grid keeps the DataTable through its
            ' DataSource.
            da = Nothing
            listArti = Nothing

            ' Restored in Finally, so the wait cursor ends on both success and a logged failure.
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    Private Sub frmStoricizzaStagioneArticoli_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Registers the whole form with the main form's visual style manager before the grid is
        ' filled.
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        ' carico la lista delle stagioni
        caricaStagioniArticoli()

    End Sub


    ''' <summary>
    ''' Checks the selected row against the current season and asks for confirmation before
    ''' archiving.
    ''' </summary>
    Private Sub storicizza()
        ' The values below put the selected grid row and the program's current season into the
        ' same shape, a two-digit year as Integer and a one-letter upper-case season, so the
        ' checks can compare them directly.
        Dim annoStoricizza As Integer
        Dim annoCorrente As Integer
        Dim stagioneStoricizza As String
        Dim stagioneCorrente As String

        ' CurrentRow is Nothing when the list is empty or no row is selected.
        If grdArticoli.CurrentRow Is Nothing Then
            ' With nothing selected, only a message is shown and nothing changes.
            frmMsgBox.MostraMessaggio("Nessuna stagione selezionata!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Exit Sub
        End If
        ' verifico che la stagione selezionata non sia futura o corrente
        annoCorrente = CInt(frmDorvoRio.annostagioneCorrente.Substring(2, 2))
        ' annostagioneCorrente is read from its third character for two characters, so a
        ' four-digit year keeps its last two digits and matches the two-digit Anno codes in the
        ' grid. Only the first letter of stagioneCorrente counts, upper-cased.
        stagioneCorrente = frmDorvoRio.stagioneCorrente.Substring(0, 1).ToUpper
        ' The grid value keeps the remapped form, e.g. "23I", which gives year 23 and season A
        ' once mapped back.
        annoStoricizza = CInt(grdArticoli.CurrentRow.Cells("Stagione").Value.ToString.Substring(0, 2))
        stagioneStoricizza = grdArticoli.CurrentRow.Cells("Stagione").Value.ToString.Substring(2, 1).ToUpper.Replace("I", "A").Replace("E", "P")

        ' Within one year A follows P, so an A season counts as future while the current one is P.
        If (annoStoricizza > annoCorrente) OrElse (annoStoricizza = annoCorrente AndAlso stagioneCorrente = "P" AndAlso stagioneStoricizza = "A") Then
            ' Example: with the current season 23P, selecting 24E (year 24) or 23I (year 23,
            ' season A) stops here, while selecting 23E or any row of year 22 goes on.
            frmMsgBox.MostraMessaggio("Non è possibile storicizzare stagioni future!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Exit Sub
        End If

        If (annoStoricizza = annoCorrente AndAlso stagioneStoricizza = stagioneCorrente) Then
            ' Example: with the current season 23A, selecting 23I maps to 23A and stops here.
            ' Selecting 23E (23P) passes, so the P articles of 23 and all earlier years are
            ' archived.
            frmMsgBox.MostraMessaggio("Non è possibile storicizzare la stagione corrente!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Exit Sub
        End If

        ' chiedo conferma
        If Not frmMsgBox.MostraMessaggio("Sei sicuro di voler storicizzare tutti gli articoli delle stagioni precedenti la stagione " & grdArticoli.CurrentRow.Cells("Stagione").Value.ToString.Replace("I", "A").Replace("E", "P") & "?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, Nothing, Nothing) Then
            ' A negative answer ends here with nothing changed. The question shows the grid code
            ' mapped back, so 23I appears as 23A.
            Exit Sub
        End If

        ' The program's own backup comes first when the technical settings ask for one; without it nothing is archived.
        If CFGManager.BackupAutomaticoStoricizzazione AndAlso Not frmDorvoRio.Backup(CFGManager.PathBackupStoricizzazione) Then Exit Sub

        ' ok, storicizzo
        storicizzaArticoli_con_MOMA(annoStoricizza, stagioneStoricizza, annoCorrente, stagioneCorrente)
    End Sub

    ''' <summary>
    ''' The parameter is created by the command itself, so it matches whatever provider MyCastDB
    ''' supplies. Its type comes from the value.
    ''' </summary>
    Private Sub aggiungiParametro(ByVal cmd As DbCommand, ByVal nome As String, ByVal valore As Object)
        Dim par As DbParameter = cmd.CreateParameter()
        par.ParameterName = nome
        par.Value = valore
        ' The names passed in carry the @ and must match the @p tokens in the batch text exactly,
        ' since the batch refers to them by name.
        cmd.Parameters.Add(par)
    End Sub

    ''' <summary>
    ''' Archives every article up to the chosen season in one SQL transaction. Older versions of the
    ''' same Articolo/Taglia/Colore are marked Obsoleto. Their per-shop stock is unloaded with a
    ''' negative rettifica and loaded onto the newest version. The old rows then become Invisibile
    ''' with Anno '00', and the newest is set back to Visibile. With anno 23 and stagione 'A', every
    ''' article of year 23 or earlier is taken. With 'P', only earlier years plus the P/E articles
    ''' of 23 are taken. A runtime error inside the batch is rolled back by its CATCH block and
    ''' raised again, so ExecuteNonQuery throws in that case.
    ''' </summary>
    Private Sub storicizzaArticoli_con_MOMA(ByVal anno As Integer, ByVal stagione As String, ByVal annoCorrente As Integer, ByVal stagioneCorrente As String)
        ' The temp tables are dropped first so that SELECT INTO does not fail when the same
        ' session still holds them. #tmpUltimoArticolo picks, for each Articolo, Taglia and Colore
        ' among the Obsoleto rows, the row whose year plus remapped season is the highest text.
        ' Between 22I, 23E and 23I for one key, 23I wins. A null Anno counts as 00. If two rows
        ' tie on the highest code, both enter the table.
        Dim strSql As String
        ' #tmpCambioArticolo holds one row per Giacenza row of an older Obsoleto version, with its
        ' shop, its total stock and the ID of the newest version. Versions without Giacenza rows
        ' are not in it, so the Barcode and Spezzato updates and the stock moves below reach only
        ' versions that have stock rows.
        Dim cmd As DbCommand
        ' Final steps of the batch: every Obsoleto row, the newest versions included, gets
        ' Invisibile and Anno '00'. Only then are the rows in #tmpUltimoArticolo set back to
        ' Visibile, so the newest versions end Visibile but with Anno '00'. Swapping these two
        ' updates would leave the newest versions Invisibile.
        Dim gm As GiacenzeManager

        ' For each shop in #tmpCambioArticolo, one MomaT header gets max(IDMomaT)+1, and the MomaD
        ' and Movimento rows continue from their table's current maximum through ROW_NUMBER. The
        ' maximum is read again before each insert, so numbers follow on. With MomaD at 100 and
        ' three old versions in a shop, the Scarico rows take 101 to 103 and the Carico rows 104
        ' to 106. Each Movimento insert builds RigaDocumento from the same offset as the MomaD
        ' insert of its pass.
        strSql = "DECLARE @anno AS integer, @stagione AS nvarchar(5) " & vbCrLf & _
        "SET @anno = " & anno & vbCrLf & _
        "SET @stagione = @pStagione" & vbCrLf & _
        "BEGIN TRAN" & vbCrLf & _
        " BEGIN TRY" & vbCrLf & _
        "  BEGIN" & vbCrLf & _
        "" & vbCrLf & _
        " -- **** cancello le tabelle temporanee .....  ****" & vbCrLf & _
        "   IF EXISTS (SELECT * FROM tempdb..sysobjects WHERE id=OBJECT_ID('tempdb..#tmpUltimoArticolo')) DROP TABLE #tmpUltimoArticolo" & vbCrLf & _
        "   IF EXISTS (SELECT * FROM tempdb..sysobjects WHERE id=OBJECT_ID('tempdb..#tmpCambioArticolo')) DROP TABLE #tmpCambioArticolo" & vbCrLf & _
        " -- **** aggiorno lo stato delle anagrafiche da archiviare *****" & vbCrLf & _
        "   IF @stagione='P' " & vbCrLf & _
        "    UPDATE Articolo SET Stato='Obsoleto' WHERE Stato <> 'Invisibile' AND Anno <> 'CC' AND ( convert(integer,Anno)< @anno  OR ( convert(integer,Anno)= @anno AND (Stagione = 'P' OR Stagione='E')))" & vbCrLf & _
        "   ELSE" & vbCrLf & _
        "    UPDATE Articolo SET Stato='Obsoleto' WHERE Stato <> 'Invisibile' AND Anno <> 'CC' AND convert(integer,Anno)<= @anno" & vbCrLf & _
        " -- **** ricreo le tabelle temporanee con i dati correnti ****" & vbCrLf & _
        "   SELECT derivedtbl_1.IDArticolo, derivedtbl_1.Colore, derivedtbl_1.Taglia, derivedtbl_1.Articolo " & _
                "INTO #tmpUltimoArticolo " & _
                "   FROM (SELECT  ISNULL(Anno,'00') + (case stagione when 'A' then 'I' when 'P' then 'E' else stagione end) AS Stagione, Articolo, Taglia, Colore, IDArticolo FROM Articolo AS Articolo_1  WHERE (Stato = 'Obsoleto')) AS derivedtbl_1 " & _
                "INNER JOIN  " & _
                "(SELECT MAX(ISNULL(Anno,'00') + (case stagione when 'A' then 'I' when 'P' then 'E' else stagione end)) AS Stagione, Articolo, Taglia, Colore FROM Articolo AS Articolo_1 WHERE (Stato = 'Obsoleto') GROUP BY Articolo, Taglia, Colore) AS derivedtbl_2 " & _
                "    ON derivedtbl_1.Stagione = derivedtbl_2.Stagione AND derivedtbl_1.Articolo = derivedtbl_2.Articolo AND derivedtbl_1.Taglia = derivedtbl_2.Taglia And derivedtbl_1.Colore = derivedtbl_2.Colore " & vbCrLf & _
        "   SELECT  Giacenza.IDArticolo, Giacenza.IDNegozio, Giacenza.GiacenzaTotale, IDArticoloNew INTO  #tmpCambioArticolo " & _
                    "FROM Giacenza " & _
                      "INNER JOIN (SELECT  Articolo.IDArticolo, #tmpUltimoArticolo.IDArticolo AS IDArticoloNew " & _
                        "FROM Articolo " & _
                            "INNER JOIN #tmpUltimoArticolo ON Articolo.Articolo = #tmpUltimoArticolo.Articolo AND Articolo.Taglia = #tmpUltimoArticolo.Taglia AND Articolo.Colore = #tmpUltimoArticolo.Colore AND Articolo.IDArticolo <> #tmpUltimoArticolo.IDArticolo " & _
                        "WHERE (Stato = 'Obsoleto')) AS derivedtbl_1 ON Giacenza.IDArticolo = derivedtbl_1.IDArticolo" & vbCrLf & _
        " -- **** aggiorno tabelle con nuovo IDArticolo ****" & vbCrLf & _
        "   UPDATE Barcode SET IDArticolo = #tmpCambioArticolo.IDArticoloNew FROM Barcode INNER JOIN #tmpCambioArticolo ON Barcode.IDArticolo =  #tmpCambioArticolo.IDArticolo" & vbCrLf & _
        "   UPDATE Spezzato SET IDArticolo = #tmpCambioArticolo.IDArticoloNew FROM Spezzato INNER JOIN #tmpCambioArticolo ON Spezzato.IDArticolo =  #tmpCambioArticolo.IDArticolo" & vbCrLf & _
        " -- **** creo Moma di scarico articoli vecchi e carico su articolo nuovo ****" & vbCrLf & _
        "   DECLARE @idNegozio nvarchar(10),  @grpContMov as int, @grpContMomaT as int, @grpContMomaD as int" & vbCrLf & _
        "   DECLARE Negozi CURSOR FOR SELECT IDNegozio FROM #tmpCambioArticolo GROUP BY IDNegozio" & vbCrLf & _
        "   OPEN Negozi FETCH NEXT FROM Negozi INTO @idNegozio" & vbCrLf & _
        "   WHILE (@@FETCH_STATUS=0)" & vbCrLf & _
        "    BEGIN" & vbCrLf & _
        "      print ' '" & vbCrLf & _
        "      print 'aggiorno il negozio ' + @idNegozio " & vbCrLf & _
        "		-- ****   Inserimento Testata Moma    *****" & vbCrLf & _
        "      SET @grpContMomaT = (select coalesce(max(IDMomaT),0) from MomaT) + 1" & vbCrLf & _
        "  	   INSERT INTO [MOMAT]([IDMOMAT],[Data],[NumeroMovimento],[IDNegozio],[Note1],[Note2],[Note3],[UserIns],[DataIns],[UserMod],[DataMod],[IDOperatore],[Anno],[Stagione]) " & _
        "VALUES ( @grpContMomaT,GETDATE(),0,@idNegozio,'Archiviazione Articoli Obsoleti','','','ARCH_ART',GETDATE(),'ARCH_ART',GETDATE(),NULL,'" & Format(annoCorrente, "00") & "',@pStagioneCorrenteIniziale)" & vbCrLf & _
        "		-- ****   Inserimento righe MomaD di Scarico articoli vecchi   *****" & vbCrLf & _
        "       SET @grpContMomaD = (select coalesce(max(IDMomaD),0) from MomaD)" & vbCrLf & _
        "       INSERT INTO [MOMAD] ([IDMOMAD],[IDMOMAT],[IDArticolo],[TipoAzione],[Quantita],[Valore],[AnnoAn],[StagioneAn],[UserIns],[DataIns],[UserMod],[DataMod],[Categoria],[Peso]) " & _
        "       SELECT ROW_NUMBER() OVER(ORDER BY Articolo.IdArticolo) + @grpContMomaD AS IDMomaD, @grpContMomaT  AS IDMOMAT, #tmpCambioArticolo.IDArticolo,  'Scarico' AS TipoAzione, -1* #tmpCambioArticolo.GiacenzaTotale AS Quantita, Articolo.Costo, Articolo.Anno AS AnnoAn, Articolo.Stagione AS Stagione, 'ARCH_ART' AS UserIns, GETDATE() AS DataIns, 'ARCH_ART' AS UserMod, GETDATE() AS DataMod, Articolo.Categoria AS Categoria, 1 AS Peso " & _
               "      FROM  Articolo INNER JOIN #tmpCambioArticolo ON Articolo.IDArticolo = #tmpCambioArticolo.IDArticolo WHERE #tmpCambioArticolo.IDNegozio = @idNegozio" & vbCrLf & _
        "		-- ****   Inserimento righe Movimento di Scarico   *****  " & vbCrLf & _
        "       SET @grpContMov = (select coalesce(max(IDMovimento),0) from Movimento)" & vbCrLf & _
        "       INSERT INTO Movimento (IDMovimento, IDNegozio, IDArticolo, Quantita, Data, TipoMovimento, CodiceDocumento, TipoDocumento, Prezzo, Costo, Stagione, Anno, rptPackingList, rptCarico, rptScarico, rptDisponibilita, rptDisponibilitaCostoImponibile, rptDisponibilitaCostoIvato, rptVenduto, rptVendutoPrezzoIvato, rptVendutoPrezzoImponibile, rptVendutoCostoImponibile, rptVendutoCostoIvato, UserIns, DataIns, UserMod, DataMod, FasciaPrezzo, Categoria, Peso, RigaDocumento, Causale, PercIva)" & _
                "        SELECT ROW_NUMBER() OVER(ORDER BY Articolo.IdArticolo) + @grpContMov AS IDMovimento, @idNegozio AS IDNegozio, Articolo.IDArticolo, -1 * #tmpCambioArticolo.GiacenzaTotale AS Quantita, GETDATE() AS Data, 'Scarico' AS TipoMovimento, @grpContMomaT AS CodiceDocumento, 'Rettifica' AS TipoDocumento, Articolo.Prezzo AS Prezzo, Articolo.Costo, @pStagioneCorrente AS Stagione, '" & Format(annoCorrente, "00") & "' AS Anno, 0 AS rptPackingList, 0 AS rptCarico, -1* #tmpCambioArticolo.GiacenzaTotale  AS rptScarico, " & _
                "       -1 * #tmpCambioArticolo.GiacenzaTotale AS rptDisponibilita, -1 * #tmpCambioArticolo.GiacenzaTotale * Articolo.Costo AS rptDisponibilitaCostoImponibile, -1 * #tmpCambioArticolo.GiacenzaTotale * Articolo.Costo * ( 100  + ISNULL(tblIva.prc_iva,@pIva)) / 100 AS rptDisponibilitaCostoIvato, 0 AS rptVenduto, 0 AS rptVendutoPrezzoIvato, 0 AS rptVendutoPrezzoImponibile, 0 AS rptVendutoCostoImponibile, 0 AS rptVendutoCostoIvato, 'ARCH_ART' AS UserIns, GETDATE() AS DataIns, 'ARCH_ART' AS UserMod, GETDATE() AS DataMod, 0 AS FasciaPrezzo, 0 AS Categoria, 1 AS Peso, ROW_NUMBER() OVER(ORDER BY Articolo.IdArticolo) + @grpContMomaD AS RigaDocumento,'MoMaS' AS Causale, ISNULL(tblIva.prc_iva,@pIva) AS PercIva " & _
                "      FROM Articolo INNER JOIN  #tmpCambioArticolo ON Articolo.IDArticolo = #tmpCambioArticolo.IDArticolo LEFT OUTER JOIN tblIva ON Articolo.Iva = tblIva.cod_iva " & _
                "WHERE #tmpCambioArticolo.IDNegozio = @idNegozio" & vbCrLf & _
        "	    -- ****    Inserimento righe MomaD di Carico articoli nuovo ****" & vbCrLf & _
        "       SET @grpContMomaD = (select coalesce(max(IDMomaD),0) from MomaD)" & vbCrLf & _
        "		INSERT INTO [MOMAD] ([IDMOMAD],[IDMOMAT],[IDArticolo],[TipoAzione],[Quantita],[Valore],[AnnoAn],[StagioneAn],[UserIns],[DataIns],[UserMod],[DataMod],[Categoria],[Peso]) " & _
                "      SELECT ROW_NUMBER() OVER(ORDER BY Articolo.IdArticolo) + @grpContMomaD AS IDMomaD, @grpContMomaT AS IDMOMAT, #tmpCambioArticolo.IDArticoloNew,  'Carico' AS TipoAzione,  #tmpCambioArticolo.GiacenzaTotale AS Quantita, Articolo.Costo, Articolo.Anno AS AnnoAn, Articolo.Stagione AS Stagione, 'ARCH_ART' AS UserIns, GETDATE() AS DataIns, 'ARCH_ART' AS UserMod, GETDATE() AS DataMod, Articolo.Categoria AS Categoria, 1 AS Peso " & _
                "       FROM Articolo INNER JOIN #tmpCambioArticolo ON Articolo.IDArticolo = #tmpCambioArticolo.IDArticoloNew LEFT OUTER JOIN tblIva ON Articolo.Iva = tblIva.cod_iva WHERE #tmpCambioArticolo.IDNegozio = @idNegozio" & vbCrLf & _
        "		-- ****    Inserimento righe Movimento di Carico" & vbCrLf & _
        "       SET @grpContMov = (select coalesce(max(IDMovimento),0) from Movimento)" & vbCrLf & _
        "       INSERT INTO Movimento (IDMovimento, IDNegozio, IDArticolo, Quantita, Data, TipoMovimento, CodiceDocumento, TipoDocumento, Prezzo, Costo, Stagione, Anno, rptPackingList, rptCarico, rptScarico, rptDisponibilita, rptDisponibilitaCostoImponibile, rptDisponibilitaCostoIvato, rptVenduto, rptVendutoPrezzoIvato, rptVendutoPrezzoImponibile, rptVendutoCostoImponibile, rptVendutoCostoIvato, UserIns, DataIns, UserMod, DataMod, FasciaPrezzo, Categoria, Peso, RigaDocumento, Causale, PercIva)" & _
                "        SELECT ROW_NUMBER() OVER(ORDER BY Articolo.IdArticolo) + @grpContMov AS IDMovimento, @idNegozio AS IDNegozio, #tmpCambioArticolo.IDArticoloNew, #tmpCambioArticolo.GiacenzaTotale AS Quantita, GETDATE() AS Data, 'Carico' AS TipoMovimento, @grpContMomaT AS CodiceDocumento, 'Rettifica' AS TipoDocumento, Articolo.Prezzo AS Prezzo, Articolo.Costo, @pStagioneCorrente AS Stagione, '" & Format(annoCorrente, "00") & "' AS Anno, 0 AS rptPackingList,  #tmpCambioArticolo.GiacenzaTotale AS rptCarico, 0 AS rptScarico, " & _
                "       #tmpCambioArticolo.GiacenzaTotale AS rptDisponibilita, #tmpCambioArticolo.GiacenzaTotale * Articolo.Costo AS rptDisponibilitaCostoImponibile, #tmpCambioArticolo.GiacenzaTotale * Articolo.Costo * ( 100  + ISNULL(tblIva.prc_iva,@pIva)) / 100 AS rptDisponibilitaCostoIvato, 0 AS rptVenduto, 0 AS rptVendutoPrezzoIvato, 0 AS rptVendutoPrezzoImponibile, 0 AS rptVendutoCostoImponibile, 0 AS rptVendutoCostoIvato, 'ARCH_ART' AS UserIns, GETDATE() AS DataIns, 'ARCH_ART' AS UserMod, GETDATE() AS DataMod, 0 AS FasciaPrezzo, 0 AS Categoria, 1 AS Peso,ROW_NUMBER() OVER(ORDER BY Articolo.IdArticolo) + @grpContMomaD AS RigaDocumento, 'MoMaC' AS Causale, ISNULL(tblIva.prc_iva,@pIva) AS PercIva " & _
                "      FROM Articolo INNER JOIN  #tmpCambioArticolo ON Articolo.IDArticolo = #tmpCambioArticolo.IDArticoloNew LEFT OUTER JOIN tblIva ON Articolo.Iva = tblIva.cod_iva WHERE #tmpCambioArticolo.IDNegozio = @idNegozio" & vbCrLf & _
        "       --  ****   passo al negozio successivo   ****" & vbCrLf & _
        "       FETCH NEXT FROM Negozi INTO @idNegozio" & vbCrLf & _
        "    END" & vbCrLf & _
        "   CLOSE Negozi" & vbCrLf & _
        "   DEALLOCATE Negozi" & vbCrLf & _
        "  -- **** impongo stato Invisibile ai vecchi articoli ****" & vbCrLf & _
        "   UPDATE Articolo SET Stato = 'Invisibile', Anno = N'00' FROM Articolo WHERE (Articolo.Stato = 'Obsoleto')" & vbCrLf & _
        "  -- **** impongo stato Visibile all'ultimo articolo ****" & vbCrLf & _
        "   UPDATE Articolo SET Stato = 'Visibile' FROM Articolo INNER JOIN #tmpUltimoArticolo ON Articolo.IDArticolo = #tmpUltimoArticolo.IDArticolo" & vbCrLf & _
        "  -- ****    aggiorno i contatori  ****" & vbCrLf & _
        "   UPDATE [Contatore] SET [Valore] = (SELECT MAX(IDMomaT) from MomaT) WHERE IDContatore='MomaT'" & vbCrLf & _
        "   UPDATE [Contatore] SET [Valore] = (SELECT MAX(IDMomaD) from MomaD) WHERE IDContatore='MomaD'" & vbCrLf & _
        "  END" & vbCrLf & _
        " END TRY" & vbCrLf & _
        " BEGIN  CATCH " & vbCrLf & _
        "   print 'effettuo rollback ed esco'" & vbCrLf & _
        "   DECLARE @errMsg nvarchar(4000) SET @errMsg = ERROR_MESSAGE()" & vbCrLf & _
        "   ROLLBACK" & vbCrLf & _
        "   RAISERROR('%s', 16, 1, @errMsg)" & vbCrLf & _
        "   RETURN" & vbCrLf & _
        " END CATCH" & vbCrLf & vbCrLf & _
        " print 'effettuo il commit'" & vbCrLf & _
        " COMMIT" & vbCrLf


        ' The form's own Cursor is set here, not Cursor.Current as in caricaStagioniArticoli. Both
        ' exits of the Try set it back to Default.
        Cursor = Cursors.WaitCursor
        ' Lets the wait cursor paint before the long blocking call on the UI thread.
        Application.DoEvents()
        ' At the end of the batch, the MomaT and MomaD rows of Contatore are set to the new
        ' maxima, so later numbering starts after the rows just added. rptDisponibilitaCostoIvato
        ' is quantity times Costo times (100 + rate) / 100, with @pIva when tblIva has no match.
        ' For example, 4 pieces at cost 10 and rate 22 give 48.8 on the Carico row and -48.8 on
        ' the Scarico row.
        cmd = MyCastDB.NuovoCommand(strSql)
        Try
            ' Upper case because the batch tests @stagione = 'P'.
            aggiungiParametro(cmd, "@pStagione", stagione.ToUpper)
            ' As called from storicizza, stagioneCorrente already holds one upper-case letter, so
            ' this parameter and the next carry the same value. Movimento.Stagione gets it whole.
            aggiungiParametro(cmd, "@pStagioneCorrente", stagioneCorrente)
            ' MomaT.Stagione takes only the first letter of the current season.
            aggiungiParametro(cmd, "@pStagioneCorrenteIniziale", stagioneCorrente.Substring(0, 1))
            ' Default VAT rate for articles whose Iva code has no match in tblIva.
            aggiungiParametro(cmd, "@pIva", DorvoRio.Manager.CFGManager.IVA)

            ' eseguo l'archiviazione con relativa creazione dei moma
            Using cnn As DbConnection = SQLDatabase.getNewOpenConnection
                cmd.Connection = cnn
                ' The CATCH block passes the caught message as an argument to '%s', so percent
                ' signs in it are not read as format codes. Severity 16 makes the error reach the
                ' client, and it lands in the Catch below.
                cmd.ExecuteNonQuery()

                Application.DoEvents()
            End Using

            ' ricostruisco le giacenze
            gm = New GiacenzeManager()
            ' Rebuilt after the commit because the batch adds Movimento rows but never updates
            ' Giacenza.
            gm.RicalcoloTotaleGiacenze()

            Application.DoEvents()

            gm = Nothing

            ' Reload so the archived seasons, now Anno '00', drop out of the list.
            caricaStagioniArticoli()
            ' The cursor is reset before the message box, so the wait cursor does not stay while
            ' the message is shown.
            Cursor = Cursors.Default
            frmMsgBox.MostraMessaggio("Storicizzazione completata con successo!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)

        Catch ex As Exception
            ' Any exception from the batch, the stock rebuild or the reload ends here. The batch
            ' commits before RicalcoloTotaleGiacenze runs, so an error shown at this point may
            ' come after the archive is already saved.
            Cursor = Cursors.Default
            frmMsgBox.MostraMessaggio("Errore: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try

    End Sub


    ''' <summary>
    ''' Archives without stock movements. The chosen rows get Anno '00' directly, and the newest
    ''' version of each Articolo, Taglia and Colore is the one with the highest IDArticolo, not the
    ''' highest season code. Older versions become Invisibile, and their IDs are moved to the newest
    ''' in ten detail tables. Unlike the MOMA variant, its CATCH rolls back and returns without
    ''' raising the error again.
    ''' </summary>
    Private Sub storicizzaArticoli(ByVal anno As Integer, ByVal stagione As String)
        Dim strSql As String
        Dim cmd As DbCommand
        Dim gm As GiacenzeManager

        ' #tmpUltimoArticolo groups all Anno '00' rows here, so rows archived in earlier runs take
        ' part too. If an earlier run left ID 120 and this run adds ID 340 for the same key, 340
        ' becomes the target and 120 turns Invisibile. The newest row's Stato is not touched.
        strSql = "DECLARE @anno AS integer, @stagione AS nvarchar(5) " & vbCrLf & _
        "SET @anno = " & anno & vbCrLf & _
        "SET @stagione = @pStagione" & vbCrLf & _
        "BEGIN TRAN" & vbCrLf & _
        " BEGIN TRY" & vbCrLf & _
        "  BEGIN" & vbCrLf & _
        "" & vbCrLf & _
        "-- **** cancello le tabelle temporanee .....  ****" & vbCrLf & _
        "  IF EXISTS (SELECT * FROM tempdb..sysobjects WHERE id=OBJECT_ID('tempdb..#tmpUltimoArticolo')) DROP TABLE #tmpUltimoArticolo" & vbCrLf & _
        "  IF EXISTS (SELECT * FROM tempdb..sysobjects WHERE id=OBJECT_ID('tempdb..#tmpCambioArticolo')) DROP TABLE #tmpCambioArticolo" & vbCrLf & _
        "-- **** aggiorno l'anno delle anagrafiche da archiviare *****" & vbCrLf & _
        "  IF @stagione='P' " & vbCrLf & _
        "    UPDATE Articolo SET Anno='00'WHERE Anno <> 'CC' AND ( convert(integer,Anno)< @anno  OR ( convert(integer,Anno)= @anno AND (Stagione = 'P' OR Stagione='E')))" & vbCrLf & _
        "  ELSE" & vbCrLf & _
        "  UPDATE Articolo SET Anno='00'WHERE Anno <> 'CC' AND convert(integer,Anno)<= @anno" & vbCrLf & _
        "-- **** ricreo le tabelle temporanee con i dati correnti ****" & vbCrLf & _
        "  SELECT MAX(IDArticolo) AS IDArticolo, Articolo, Taglia, Colore  INTO #tmpUltimoArticolo FROM Articolo WHERE (Anno = '00') GROUP BY Articolo, Taglia, Colore" & vbCrLf & _
        "  SELECT Articolo.IDArticolo, #tmpUltimoArticolo.IDArticolo AS IDArticoloNew INTO #tmpCambioArticolo " & _
        "FROM Articolo INNER JOIN #tmpUltimoArticolo ON Articolo.Articolo = #tmpUltimoArticolo.Articolo AND          Articolo.Taglia = #tmpUltimoArticolo.Taglia AND Articolo.Colore = #tmpUltimoArticolo.Colore AND Articolo.IDArticolo <> #tmpUltimoArticolo.IDArticolo " & _
        "WHERE (Articolo.Anno = '00')" & vbCrLf & _
        "-- **** impongo stato Invisibile ai vecchi articoli ****" & vbCrLf & _
        "  UPDATE Articolo SET Stato = 'Invisibile' FROM Articolo INNER JOIN #tmpUltimoArticolo ON Articolo.Articolo = #tmpUltimoArticolo.Articolo AND Articolo.Taglia = #tmpUltimoArticolo.Taglia AND Articolo.Colore = #tmpUltimoArticolo.Colore AND Articolo.IDArticolo <> #tmpUltimoArticolo.IDArticolo WHERE (Articolo.Anno = '00')" & vbCrLf & _
        "-- **** aggiorno tabelle con nuovo IDArticolo ****" & vbCrLf & _
        "  UPDATE Barcode SET IDArticolo = #tmpCambioArticolo.IDArticoloNew FROM Barcode INNER JOIN #tmpCambioArticolo ON Barcode.IDArticolo =  #tmpCambioArticolo.IDArticolo" & vbCrLf & _
        "  UPDATE FatturaD SET IDArticolo = #tmpCambioArticolo.IDArticoloNew FROM FatturaD INNER JOIN #tmpCambioArticolo ON FatturaD.IDArticolo =  #tmpCambioArticolo.IDArticolo" & vbCrLf & _
        "  UPDATE Listino SET IDArticolo = #tmpCambioArticolo.IDArticoloNew FROM Listino INNER JOIN #tmpCambioArticolo ON Listino.IDArticolo =  #tmpCambioArticolo.IDArticolo" & vbCrLf & _
        "  UPDATE MomaD SET IDArticolo = #tmpCambioArticolo.IDArticoloNew FROM MomaD INNER JOIN #tmpCambioArticolo ON MomaD.IDArticolo =  #tmpCambioArticolo.IDArticolo" & vbCrLf & _
        "  UPDATE Movimento SET IDArticolo = #tmpCambioArticolo.IDArticoloNew FROM Movimento INNER JOIN #tmpCambioArticolo ON Movimento.IDArticolo =  #tmpCambioArticolo.IDArticolo" & vbCrLf & _
        "  UPDATE OrdineD SET IDArticolo = #tmpCambioArticolo.IDArticoloNew	FROM OrdineD INNER JOIN #tmpCambioArticolo ON OrdineD.IDArticolo =  #tmpCambioArticolo.IDArticolo" & vbCrLf & _
        "  UPDATE PLD SET IDArticolo = #tmpCambioArticolo.IDArticoloNew	 FROM PLD INNER JOIN #tmpCambioArticolo ON PLD.IDArticolo =  #tmpCambioArticolo.IDArticolo" & vbCrLf & _
        "  UPDATE ScontrinoD SET IDArticolo = #tmpCambioArticolo.IDArticoloNew FROM ScontrinoD INNER JOIN #tmpCambioArticolo ON ScontrinoD.IDArticolo =  #tmpCambioArticolo.IDArticolo" & vbCrLf & _
        "  UPDATE Spezzato SET IDArticolo = #tmpCambioArticolo.IDArticoloNew FROM Spezzato INNER JOIN #tmpCambioArticolo ON Spezzato.IDArticolo =  #tmpCambioArticolo.IDArticolo" & vbCrLf & _
        "  UPDATE TrasferimentoD SET IDArticolo = #tmpCambioArticolo.IDArticoloNew FROM TrasferimentoD INNER JOIN #tmpCambioArticolo ON TrasferimentoD.IDArticolo =  #tmpCambioArticolo.IDArticolo" & vbCrLf & _
        "  END" & vbCrLf & _
        " END TRY" & vbCrLf & _
        " BEGIN  CATCH " & vbCrLf & _
        "   print 'effettuo rollback ed esco'" & vbCrLf & _
        "   ROLLBACK" & vbCrLf & _
        "   RETURN" & vbCrLf & _
        " END CATCH" & vbCrLf & vbCrLf & _
        " print 'effettuo il commit'" & vbCrLf & _
        " COMMIT" & vbCrLf

        ' Same execution path as the MOMA variant: wait cursor, one ExecuteNonQuery on a new
        ' connection, stock rebuild, then list reload.
        Cursor = Cursors.WaitCursor
        Application.DoEvents()
        cmd = MyCastDB.NuovoCommand(strSql)
        Try
            ' Only @pStagione is needed. The year is written into the text, and this batch writes
            ' no MOMA or Movimento rows.
            aggiungiParametro(cmd, "@pStagione", stagione.ToUpper)

            ' eseguo l'archiviazione
            Using cnn As DbConnection = SQLDatabase.getNewOpenConnection
                cmd.Connection = cnn
                cmd.ExecuteNonQuery()

                Application.DoEvents()
            End Using

            ' ricostruisco le giacenze
            gm = New GiacenzeManager()
            ' Stock is recalculated after the batch has moved Movimento and the other tables to
            ' the newest IDs.
            gm.RicalcoloTotaleGiacenze()

            Application.DoEvents()

            gm = Nothing

            ' Reload so the rows now holding Anno '00' drop out of the list.
            caricaStagioniArticoli()
            Cursor = Cursors.Default
            frmMsgBox.MostraMessaggio("Storicizzazione completata con successo!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)

        Catch ex As Exception
            Cursor = Cursors.Default
            frmMsgBox.MostraMessaggio("Errore: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try

    End Sub


#End Region

    ''' <summary>
    ''' Only the displayed text is mapped back to A/P. Value keeps the I/E form that the sort and
    ''' storicizza rely on.
    ''' </summary>
    Private Sub grdArticoli_LoadingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles grdArticoli.LoadingRow
        ' The guard skips a missing row.
        If Not e.Row Is Nothing Then
            e.Row.Cells("Stagione").Text = e.Row.Cells("Stagione").Value.ToString.ToUpper.Replace("I", "A").Replace("E", "P")
        End If
    End Sub
End Class
