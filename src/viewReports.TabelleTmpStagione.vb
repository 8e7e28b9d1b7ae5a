Imports DorvoRio.fendalia.common
Imports log4net

Imports System.Drawing.Printing
Imports System.Management

Imports Microsoft.SqlServer.Management.Common

Imports System.Text.RegularExpressions

Partial Public Class viewReports
    Inherits viewBase

    ''' <summary>
    ''' Builds one multi-batch T-SQL script and runs it in a single call to fill session temp tables
    ''' for a season stock and sales report, one row per article and shop. #tmpStagione sums
    ''' movement quantities and values up to DTa and appends order quantities. In seasonal mode,
    ''' #tmpNoStagione copies single movements of related articles so that earlier-period totals can
    ''' be added. #tmpFinale_NoGroup unions these rows, plus optional period sales from
    ''' View_VendutoPerPeriodo, and #tmpFinale groups them by article and shop. Seasonal runs then
    ''' update the earlier-period columns in #tmpFinale, and blnIncludiIva and
    ''' blnStampaAlPrezzoDiVendita choose VAT-inclusive or taxable amounts and sale price or cost.
    ''' </summary>
    Private Sub creaTabelleTmpStagione(Optional ByVal Stagionale As Boolean = True, Optional ByVal blnIncludePeriodo As Boolean = False, Optional ByVal strFiltriGenerali As String = "", Optional ByVal blnIncludiIva As Boolean = False, Optional ByVal blnStampaAlPrezzoDiVendita As Boolean = False)

        Dim strSQL As String
        Dim strCondizioneNegozio As String = ""
        ' Holds the earlier-period SELECT; it stays empty when Stagionale is False, so nothing is
        ' appended for that part.
        Dim strDoesExists As String = ""
        Dim strSql_select As String = ""

        Try

            ' Builds an OR chain of shop tests with a bare IDNegozio column; later steps Replace
            ' that name to qualify it for their own joins. An empty NegoziClienti gives (1 = 1),
            ' so every shop matches.
            If NegoziClienti.Count <> 0 Then
                For i As Integer = 0 To NegoziClienti.Count - 1
                    strCondizioneNegozio &= "IDNegozio = '" & NegoziClienti(i) & "' OR "
                Next
                ' Drops the trailing " OR " (4 characters). For shops 01 and 02, the loop builds
                ' "IDNegozio = '01' OR IDNegozio = '02' OR ", and this line turns it into "
                ' (IDNegozio = '01' OR IDNegozio = '02' ) ".
                strCondizioneNegozio = " (" & strCondizioneNegozio.Substring(0, (strCondizioneNegozio.Length() - 4)) + " ) "
            Else
                strCondizioneNegozio = " (1 = 1) "
            End If

            ' SMO ServerConnection over the default open connection. Its ExecuteNonQuery accepts
            ' the GO separators used below, and the # tables created here live in that
            ' connection's session.
            Dim cnMgr = New ServerConnection(fendalia.common.SQLDatabase.getDefaultOpenConnection)

            ' Drops any #tmpStagione left in the session by an earlier run, because the SELECT
            ' INTO below fails if the table already exists.
            strSQL = "IF EXISTS (SELECT * FROM tempdb..sysobjects WHERE id=OBJECT_ID('tempdb..#tmpStagione')) DROP TABLE #tmpStagione"
            strSQL &= vbNewLine & "GO " & vbNewLine

            ' Quantity columns are weighted by Peso. Value columns pick the VAT-inclusive or
            ' taxable precomputed column by blnIncludiIva. Costo is treated as net, so VAT is
            ' added when included: Costo 50 at 22% gives 50*122/100 = 61. Prezzo is treated as
            ' gross, so VAT is removed when excluded: 122*100/122 = 100. The zero columns keep the
            ' column list in the same order as every other branch, because UNION ALL matches
            ' columns by position. In RimanenzaCosto the "sum(" opened inside the IIf is closed by
            ' the ") as RimanenzaCosto" that follows it.
            strSql_select = "SELECT Movimento.IDArticolo, Movimento.IDNegozio, sum(Movimento.rptCarico * Movimento.Peso) as Carico, " _
                            & " sum(Movimento.rptScarico * Movimento.Peso) as Scarico, " _
                            & " sum(Movimento.rptVenduto * Movimento.Peso) as Venduto, " _
                            & " " & IIf(blnIncludiIva, "sum(Movimento.rptVendutoPrezzoIvato)", "sum(Movimento.rptVendutoPrezzoImponibile)") & " as VendutoPrezzo, " _
                            & " " & IIf(blnIncludiIva, "sum(Movimento.rptVendutoCostoIvato)", "sum(Movimento.rptVendutoCostoImponibile)") & " as VendutoCosto, " _
                            & " sum(Movimento.rptPackingList * Movimento.Peso) as PackingList, " _
                            & " sum(Movimento.rptPackingList * Movimento.Costo " & IIf(blnIncludiIva, " * ( 100 + Movimento.PercIva) / 100", " ") & ") as PackingListCosto, " _
                            & " sum(Movimento.rptPackingList * Movimento.Prezzo " & IIf(blnIncludiIva, "", "* 100 / ( 100 + Movimento.PercIva)") & ") as PackingListImportoAtteso, " _
                            & "sum(Movimento.rptDisponibilita * Movimento.Peso) as Disponibilita, " _
                            & " " & IIf(blnStampaAlPrezzoDiVendita, "sum(Movimento.rptDisponibilita * Movimento.Peso * Movimento.Prezzo " & IIf(blnIncludiIva, "", "* 100 / ( 100 + Movimento.PercIva)") & ") ", IIf(blnIncludiIva, "sum(rptDisponibilitaCostoIvato)", "sum(rptDisponibilitaCostoImponibile)")) _
                            & " as DisponibilitaCosto, " _
                            & "0 as PlFuture, " _
                            & "0 as PlFutureCosto, " _
                            & "0 as DispPrecedente, " _
                            & "0 as DispPrecedenteCosto, " _
                            & "0 as VendutoPrecedente," _
                            & "0 as VendutoPrecedenteCosto, " _
                            & "0 as VendutoPrecedentePrezzo, " _
                            & "sum(Movimento.Quantita * Movimento.Peso) as Rimanenza, " _
                            & "" & IIf(blnStampaAlPrezzoDiVendita, "sum(Movimento.Quantita * Movimento.Prezzo " & IIf(blnIncludiIva, "", "* 100 / ( 100 + Movimento.PercIva)"), "sum(Movimento.Quantita * Movimento.Costo" & IIf(blnIncludiIva, " * ( 100 + Movimento.PercIva) / 100", " ")) _
                            & ") as RimanenzaCosto, " _
                            & "0 as QtaPeriodo, " _
                            & "0 as QtaPeriodoCosto, " _
                            & "0 as QtaPeriodoPrezzo, " _
                            & "AVG(Movimento.PercIva) AS PercIva, " _
                            & "0 as Ordinato" _
                            & " INTO #tmpStagione " _
                            & "FROM Movimento LEFT OUTER JOIN Articolo ON Articolo.IDArticolo = Movimento.IDArticolo "

            ' Adds order rows in which only Ordinato and PercIva carry values. The LEFT JOIN to
            ' tblIva yields NULL when an article's Iva code has no rate, and ISNULL then falls
            ' back to the configured CFGManager.IVA.
            Dim strSQLOrd As String = "SELECT  Articolo.IDArticolo, OrdineT.IDNegozio, " & _
                            "0 as Carico, " & _
                            "0 as Scarico, " & _
                            "0 as Venduto, " & _
                            " 0 as VendutoPrezzo, " & _
                            " 0 as VendutoCosto, " & _
                            " 0 as PackingList, " & _
                            " 0 as PackingListCosto, " & _
                            "0 as PackingListImportoAtteso, " & _
                            " 0 as Disponibilita, " & _
                            " 0 as DisponibilitaCosto, " & _
                            "0 as PlFuture, " & _
                            "0 as PlFutureCosto, " & _
                            "0 as DispPrecedente, " & _
                            "0 as DispPrecedenteCosto, " & _
                            "0 as VendutoPrecedente, " & _
                            "0 as VendutoPrecedenteCosto, " & _
                            "0 as VendutoPrecedentePrezzo, " & _
                            "0 as Rimanenza, " & _
                            "0 as RimanenzaCosto, " & _
                            "0 as QtaPeriodo, " & _
                            "0 as QtaPeriodoCosto, " & _
                            "0 as QtaPeriodoPrezzo, " & _
                            "AVG(ISNULL(tblIva.prc_iva, " & Manager.CFGManager.IVA & ")) AS PercIva, " & _
                            "SUM(OrdineD.Quantita) AS Ordinato " & _
                            "FROM ( OrdineD " & _
                            "INNER JOIN OrdineT ON OrdineD.IDOrdineT = OrdineT.IDOrdineT " & _
                            "INNER JOIN Articolo ON OrdineD.IDArticolo = Articolo.IDArticolo " & _
                            "LEFT OUTER JOIN tblIva ON Articolo.Iva = tblIva.cod_iva) "

            ' Non-seasonal: takes every movement and order dated up to the end of DTa. DTa is
            ' spliced into CONVERT style 112, so it must be text in the yyyymmdd form.
            If Not Stagionale Then
                strSql_select &= "WHERE (Movimento.Data <= CONVERT(DATETIME,'" & DTa & " 23:59:59',112)) "
                strSQLOrd &= "WHERE (OrdineT.DataOrd <= CONVERT(DATETIME,'" & DTa & " 23:59:59',112)) "
            Else
                ' Seasonal, with the season taken from the movement: only movements tagged with
                ' the selected Stagione and Anno, up to the end of DTa.
                If Manager.CFGManager.StagioneCommercialeDaStgArticolo Then
                    strSql_select &= "WHERE ((Movimento.Data <= CONVERT(DATETIME,'" & DTa & " 23:59:59',112)) AND " & _
                       " (Movimento.Stagione = '" & Stagione & "') AND " & _
                       "(Movimento.Anno = '" & Anno & "')) "
                Else
                    ' Otherwise, non-Scontrino movements are filtered by season and year.
                    ' Scontrino movements ignore the season tag and are limited to the date window
                    ' from the start of DTda to the end of DTa.
                    strSql_select &= "WHERE (((Movimento.TipoDocumento <> N'Scontrino') AND (Movimento.Data <= CONVERT(DATETIME,'" & DTa & " 23:59:59',112)) AND " & _
                        " (Movimento.Stagione = '" & Stagione & "') AND (Movimento.Anno = '" & Anno & "')" & _
                        ") OR ((Movimento.TipoDocumento = N'Scontrino') AND (Movimento.Data <= CONVERT(DATETIME,'" & DTa & " 23:59:59',112)) " & _
                        "AND (Movimento.Data >= CONVERT(DATETIME,'" & DTda & " 00:00:00',112))) )"
                End If

                ' Orders match the season or its pair. Stagione "A" also accepts "I", and any
                ' other value accepts "E"; for example, "P" matches P or E.
                strSQLOrd &= "WHERE  (OrdineT.Anno=N'" & Anno & "') AND " & _
                    "((OrdineT.Stagione=N'" & Stagione & "') OR (OrdineT.Stagione=N'" & IIf(Stagione = "A", "I", "E") & "')) AND " & _
                    "(OrdineT.DataOrd <= CONVERT(DATETIME,'" & DTa & " 23:59:59',112)) "

            End If

            ' strFiltriGenerali is raw SQL added with AND to both queries, so it may only name
            ' columns that both queries can reach; both join Articolo.
            If strFiltriGenerali <> "" Then
                strSql_select &= " AND " & strFiltriGenerali
                strSQLOrd &= " AND " & strFiltriGenerali
            End If

            strSql_select &= " AND (" & strCondizioneNegozio & ")"

            ' The movement branch must receive its GROUP BY before the UNION ALL is appended,
            ' because each SELECT of a union is grouped on its own.
            strSql_select &= " GROUP BY Movimento.IdArticolo, Movimento.IDNegozio"

            strSQLOrd &= " AND (" & strCondizioneNegozio & ")"
            strSQLOrd &= " GROUP BY Articolo.IdArticolo, OrdineT.IDNegozio"


            ' An article and shop pair can now appear twice, once with movement totals and once
            ' with Ordinato. The rows are merged only by the GROUP BY that builds #tmpFinale. The
            ' INTO in the first SELECT makes the whole union fill #tmpStagione.
            strSql_select &= " UNION ALL " & strSQLOrd

            strSQL &= strSql_select & vbNewLine & "GO " & vbNewLine

            ' Needs #tmpStagione, because the next query reads its article codes.
            If Stagionale Then
                ' Seleziono tutti i movimenti di periodi precedenti per i capi di stagione
                strSQL &= "IF EXISTS (SELECT * FROM tempdb..sysobjects WHERE id=OBJECT_ID('tempdb..#tmpNoStagione')) DROP TABLE #tmpNoStagione " & vbNewLine & _
                    "GO " & vbNewLine

                ' Copies single movements, not totals, for every article whose Articolo code
                ' appears in #tmpStagione for the selected shops or is flagged StampaInStagione.
                ' The Articolo_3/Articolo_4 self-join maps each movement to the lowest IDArticolo
                ' with the same Articolo, Taglia and Colore, so variants of one item collapse onto
                ' one ID. Grouping on every copied column keeps one row per movement, even when a
                ' code comes from both halves of the CodArticolo UNION ALL. General filters apply
                ' only when blnUsaFiltriGenerali is set and the string is not empty.
                strSQL &= " SELECT Movimento.IDMovimento, Movimento.IDNegozio, " & _
                    "MIN(Articolo_4.IDArticolo) AS IDArticolo, " & _
                    "Movimento.Quantita, " & _
                    "Movimento.Data, " & _
                    " Movimento.TipoMovimento, " & _
                    "Movimento.CodiceDocumento, " & _
                    "Movimento.TipoDocumento, " & _
                    "Movimento.Prezzo " & IIf(blnIncludiIva, "", "* 100 / ( 100 + Movimento.PercIva)") & " as Prezzo, " & _
                    "Movimento.Costo " & IIf(blnIncludiIva, " * ( 100 + Movimento.PercIva) / 100", " ") & " as costo, " & _
                    " Movimento.Stagione, " & _
                    " Movimento.Anno, " & _
                    "Movimento.rptPackingList, " & _
                    "Movimento.rptCarico, " & _
                    "Movimento.rptScarico, " & _
                    "Movimento.rptDisponibilita, " & _
                    IIf(blnIncludiIva, " Movimento.rptDisponibilitaCostoIvato", " Movimento.rptDisponibilitaCostoImponibile ") & " as rptDisponibilitaCostoImponibile, " & _
                    " Movimento.rptDisponibilitaCostoIvato, " & _
                    " Movimento.rptVenduto, " & _
                    " Movimento.rptVendutoPrezzoIvato, " & _
                    IIf(blnIncludiIva, " Movimento.rptVendutoPrezzoIvato ", " Movimento.rptVendutoPrezzoImponibile ") & "  as rptVendutoPrezzoImponibile, " & _
                    IIf(blnIncludiIva, " Movimento.rptVendutoCostoIvato ", " Movimento.rptVendutoCostoImponibile ") & " as rptVendutoCostoImponibile, " & _
                    " Movimento.rptVendutoCostoIvato, " & _
                    " Movimento.FasciaPrezzo, " & _
                    "Movimento.Categoria, Movimento.Peso,  Movimento.RigaDocumento, Movimento.Causale, Movimento.PercIva " & _
                    "INTO #tmpNoStagione FROM Movimento INNER JOIN Articolo ON " & _
                    "Articolo.IdArticolo = Movimento.IdArticolo  INNER JOIN (" & _
                    "select Articolo.Articolo FROM Articolo INNER JOIN #tmpStagione ON Articolo.IdArticolo = #tmpStagione.IdArticolo  WHERE " & _
                    Replace(strCondizioneNegozio, "IDNegozio", "#tmpStagione.IDNegozio") & IIf(blnUsaFiltriGenerali And strFiltriGenerali <> "", " AND " & strFiltriGenerali, "") & " group by Articolo.Articolo UNION ALL " & _
                    "SELECT Articolo.Articolo FROM Articolo WHERE  Articolo.StampaInStagione=1 " & IIf(blnUsaFiltriGenerali And strFiltriGenerali <> "", " AND " & strFiltriGenerali, "") & " group by Articolo.Articolo) as CodArticolo ON " & _
                    "Articolo.Articolo = CodArticolo.Articolo " & _
                    " INNER JOIN Articolo AS Articolo_3 ON Movimento.IDArticolo = Articolo_3.IDArticolo INNER JOIN " & _
                    " Articolo AS Articolo_4 ON Articolo_3.Articolo = Articolo_4.Articolo AND Articolo_3.Taglia = Articolo_4.Taglia AND " & _
                    " Articolo_3.Colore = Articolo_4.Colore " & _
                    "WHERE " & Replace(strCondizioneNegozio, "IDNegozio", "Movimento.IDNegozio") & _
                    " GROUP BY Movimento.IDMovimento, Movimento.IDNegozio, Movimento.Quantita, Movimento.Data, Movimento.TipoMovimento, Movimento.CodiceDocumento, " & _
                    " Movimento.TipoDocumento, Movimento.Prezzo " & IIf(blnIncludiIva, "", "* 100 / ( 100 + Movimento.PercIva)") & _
                    ", Movimento.Costo" & IIf(blnIncludiIva, " * ( 100 + Movimento.PercIva) / 100", " ") & _
                    ", Movimento.Stagione, Movimento.Anno, Movimento.rptPackingList,  Movimento.rptCarico, Movimento.rptScarico, Movimento.rptDisponibilita, Movimento.rptDisponibilitaCostoImponibile, " & _
                    " Movimento.rptDisponibilitaCostoIvato, Movimento.rptVenduto, Movimento.rptVendutoPrezzoIvato, Movimento.rptVendutoPrezzoImponibile, " & _
                    " Movimento.rptVendutoCostoImponibile, Movimento.rptVendutoCostoIvato, " & _
                    " Movimento.FasciaPrezzo, Movimento.Categoria, Movimento.Peso, Movimento.RigaDocumento, Movimento.Causale, Movimento.PercIva, " & _
                    " Articolo_4.Articolo, Articolo_4.Taglia, Articolo_4.Colore"

                ' Ends the batch so that #tmpNoStagione exists before the earlier-period SELECT
                ' reads it.
                strSQL &= vbNewLine & "GO " & vbNewLine

            End If

            ' Both final tables are dropped for the same reason as #tmpStagione, so the SELECT
            ' INTO statements below can recreate them.
            strSQL &= "IF EXISTS (SELECT * FROM tempdb..sysobjects WHERE id=OBJECT_ID('tempdb..#tmpFinale_NoGroup')) DROP TABLE #tmpFinale_NoGroup" & vbNewLine & _
                "GO " & vbNewLine

            strSQL &= "IF EXISTS (SELECT * FROM tempdb..sysobjects WHERE id=OBJECT_ID('tempdb..#tmpFinale')) DROP TABLE #tmpFinale" & vbNewLine & _
                "GO " & vbNewLine

            ' Adds five decimal(10,4) zero columns. Every branch declares them the same way, so
            ' the union column is decimal rather than integer, and the later UPDATEs can store
            ' fractional values in it.
            If Not Stagionale Then
                strSQL &= "SELECT *, CONVERT(decimal(10,4),0) as QtaVendPrec , CONVERT(decimal(10,4),0) as ValVendPrec , CONVERT(decimal(10,4),0) as PrzVendPrec " & _
                        ", CONVERT(decimal(10,4),0) as QtaScarPrec, CONVERT(decimal(10,4),0) as ValScarPrec INTO #tmpFinale_NoGroup from #tmpStagione "
            Else
                ' Ends with UNION ALL, so the earlier-period SELECT in strDoesExists must follow.
                strSQL &= "SELECT *, CONVERT(decimal(10,4),0) as QtaVendPrec , CONVERT(decimal(10,4),0) as ValVendPrec , CONVERT(decimal(10,4),0) as PrzVendPrec " & _
                        ", CONVERT(decimal(10,4),0) as QtaScarPrec, CONVERT(decimal(10,4),0) as ValScarPrec " & _
                        " INTO #tmpFinale_NoGroup from #tmpStagione UNION ALL "
            End If

            If Stagionale Then
                ' Earlier-period rows for the season-from-movement setting: movements in
                ' #tmpNoStagione dated before the end of DTa that are not of the selected season
                ' and year. They fill DispPrecedente, VendutoPrecedente and their values, and they
                ' add to Rimanenza and RimanenzaCosto. Costo already carries the VAT choice made
                ' in #tmpNoStagione.
                If Manager.CFGManager.StagioneCommercialeDaStgArticolo Then
                    strDoesExists = "SELECT IdArticolo, IDNegozio, " & _
                         "0 as Carico, " & _
                         "0 as Scarico, " & _
                         "0 as Venduto, " & _
                         "0 as VendutoPrezzo, " & _
                         "0 as VendutoCosto, " & _
                         "0 as PackingList, " & _
                         "0 as PackingListCosto, " & _
                         "0 as PackingListImportoAtteso, " & _
                         "0 as Disponibilita, " & _
                         "0 as DisponibilitaCosto, " & _
                         " 0 as PlFuture, " & _
                         "0 as PlFutureCosto, " & _
                         "sum(rptDisponibilita * Peso) as DispPrecedente, " & _
                         IIf(blnIncludiIva, " sum(rptDisponibilitaCostoIvato)", " sum(rptDisponibilitaCostoImponibile)") & _
                         " as DispPrecedenteCosto, " & _
                         " sum(rptVenduto * Peso) as VendutoPrecedente, " & _
                         IIf(blnIncludiIva, " sum(rptVendutoCostoIvato)", " sum(rptVendutoCostoImponibile)") & _
                         " as VendutoPrecedenteCosto, " & _
                         IIf(blnIncludiIva, " sum(rptVendutoPrezzoIvato)", " sum(rptVendutoPrezzoImponibile)") & _
                         " as VendutoPrecedentePrezzo, " & _
                         " sum(Quantita * Peso) as Rimanenza, " & _
                         " sum(Quantita * Costo) as RimanenzaCosto, " & _
                         " 0 as QtaPeriodo, 0 as QtaPeriodoCosto, 0 as QtaPeriodoPrezzo, AVG(PercIva) AS PercIva, 0 as Ordinato  " & _
                         ",CONVERT(decimal(10,4),0) as QtaVendPrec , CONVERT(decimal(10,4),0) as ValVendPrec " & _
                         ", CONVERT(decimal(10,4),0) as PrzVendPrec , CONVERT(decimal(10,4),0) as QtaScarPrec, CONVERT(decimal(10,4),0) as ValScarPrec" & _
                         " FROM  #tmpNoStagione " & _
                         " WHERE (Data < CONVERT(DATETIME,'" & DTa & " 23:59:59',112)) AND " & _
                         " NOT ( (Stagione = '" & Stagione & "') AND (Anno = '" & Anno & "')) " & _
                         "GROUP BY IdArticolo, IDNegozio"
                Else
                    ' Otherwise, earlier means dated before the start of DTda. Only PackingList,
                    ' Rettifica, PackingListBL and Bolla documents of the current season and year
                    ' are excluded, so other current-season documents before DTda still count
                    ' here.
                    strDoesExists = "SELECT IdArticolo, IDNegozio, " & _
                                 "0 as Carico, " & _
                                 "0 as Scarico, " & _
                                 "0 as Venduto, " & _
                                 "0 as VendutoPrezzo, " & _
                                 "0 as VendutoCosto, " & _
                                 "0 as PackingList, " & _
                                 "0 as PackingListCosto, " & _
                                 "0 as PackingListImportoAtteso, " & _
                                 "0 as Disponibilita, " & _
                                 "0 as DisponibilitaCosto, " & _
                                 " 0 as PlFuture, " & _
                                 "0 as PlFutureCosto, " & _
                                 "sum(rptDisponibilita * Peso) as DispPrecedente, " & _
                                 IIf(blnIncludiIva, " sum(rptDisponibilitaCostoIvato)", " sum(rptDisponibilitaCostoImponibile)") & _
                                 " as DispPrecedenteCosto, " & _
                                 "sum(rptVenduto * Peso) as VendutoPrecedente, " & _
                                 IIf(blnIncludiIva, " sum(rptVendutoCostoIvato)", " sum(rptVendutoCostoImponibile)") & _
                                 " as VendutoPrecedenteCosto, " & _
                                 IIf(blnIncludiIva, " sum(rptVendutoPrezzoIvato)", " sum(rptVendutoPrezzoImponibile)") & _
                                 " as VendutoPrecedentePrezzo, " & _
                                 " sum(Quantita * Peso) as Rimanenza, " & _
                                 " sum(Quantita * Costo) as RimanenzaCosto, " & _
                                 " 0 as QtaPeriodo, 0 as QtaPeriodoCosto, 0 as QtaPeriodoPrezzo, AVG(PercIva) AS PercIva, 0 as Ordinato  " & _
                                 ",CONVERT(decimal(10,4),0) as QtaVendPrec , CONVERT(decimal(10,4),0) as ValVendPrec " & _
                                 ", CONVERT(decimal(10,4),0) as PrzVendPrec , CONVERT(decimal(10,4),0) as QtaScarPrec, CONVERT(decimal(10,4),0) as ValScarPrec" & _
                                 " FROM  #tmpNoStagione " & _
                                 " WHERE (Data < CONVERT(DATETIME,'" & DTda & " 00:00:00',112)) AND " & _
                                 " NOT ((TipoDocumento = N'PackingList' OR TipoDocumento = N'Rettifica' OR TipoDocumento = N'PackingListBL' OR TipoDocumento = N'Bolla') AND " & _
                                 "  (Stagione = '" & Stagione & "') AND (Anno = '" & Anno & "')) " & _
                                 "GROUP BY IdArticolo, IDNegozio"
                End If

            End If

            ' Without the period data, the earlier-period SELECT closes the union; when Stagionale
            ' is False it is empty, and #tmpFinale_NoGroup holds #tmpStagione alone.
            If Not blnIncludePeriodo Then ' se non sono stampe regionali e nazionali guardo disponiible iniziale + carico + rettifiche iniziali e scarichi < data iniziale
                strSQL = strSQL & strDoesExists
            Else
                ' With blnIncludePeriodo and Stagionale False, strDoesExists is empty. The text
                ' becomes "from #tmpStagione  UNION ALL SELECT ...", which is still valid SQL.
                strSQL = strSQL & strDoesExists & " UNION ALL "
                ' Period sales come from View_VendutoPerPeriodo joined to its Movimento rows.
                ' QtaPeriodo is weighted by Movimento.Peso, and the values use the VAT-inclusive
                ' or taxable columns by blnIncludiIva.
                strDoesExists = " SELECT Movimento.IdArticolo, Movimento.IdNegozio, 0 as Carico, 0 as Scarico, 0 as Venduto, 0 as VendutoPrezzo, 0 as VendutoCosto, " & _
                    "0 as PackingList, 0 as PackingListCosto, 0 as PackingListImportoAtteso, " & _
                    " 0 as Disponibilita, 0 as DisponibilitaCosto, 0 as PlFuture, 0 as PlFutureCosto, " & _
                    " 0 as DispPrecedente, 0 as DispPrecedenteCosto, 0 as VendutoPrecedente, 0 as VendutoPrecedenteCosto, 0 as VendutoPrecedentePrezzo, " & _
                    " 0 as Rimanenza, 0 as RimanenzaCosto, " & _
                    " sum(View_VendutoPerPeriodo.rptVenduto * Movimento.Peso) as QtaPeriodo," & _
                    IIf(blnIncludiIva, " sum(VendutoCostoIvato) ", " sum(VendutoCostoImponibile) ") & _
                    "  as QtaPeriodoCosto, " & _
                    IIf(blnIncludiIva, " sum(VendutoPrezzoIvato) ", " sum(VendutoPrezzoImponibile) ") & _
                    " as QtaPeriodoPrezzo, AVG(PercIva) AS PercIva, 0 as Ordinato  " & _
                    ",CONVERT(decimal(10,4),0) as QtaVendPrec , CONVERT(decimal(10,4),0) as ValVendPrec " & _
                    ", CONVERT(decimal(10,4),0) as PrzVendPrec , CONVERT(decimal(10,4),0) as QtaScarPrec, CONVERT(decimal(10,4),0) as ValScarPrec" & _
                    " FROM View_VendutoPerPeriodo " & _
                    "inner join Movimento ON View_VendutoPerPeriodo.IdMovimento = Movimento.IdMovimento " & _
                    "inner join Articolo on  Movimento.IdArticolo = Articolo.IdArticolo  WHERE  " & strCondizioneNegozio

                If blnUsaFiltriGenerali Then
                    ' Replaces the caller's strFiltriGenerali with the string from mngFiltro, and
                    ' only when blnUsaFiltriGenerali is set; the caller's value is not used for
                    ' this branch.
                    strFiltriGenerali = mngFiltro.RitornaStringaSql(False, "Standard", "Articolo")
                    If strFiltriGenerali <> "" Then
                        strDoesExists &= " AND " & strFiltriGenerali
                    End If
                End If
                strDoesExists &= " GROUP BY Movimento.IdArticolo, Movimento.IDNegozio "
                strSQL = strSQL & strDoesExists
            End If

            ' Collapses all branches into one row per IDArticolo and IDNegozio. PercIva is a plain
            ' average of the branch rows, not weighted by quantity: rows at 22 and 10 give 16.
            strSQL &= vbCrLf & "GO" & vbCrLf & _
                "SELECT IDArticolo, IDNegozio, sum(Carico) as Carico, " & _
                " sum(Scarico) as Scarico, " & _
                " sum(Venduto) as Venduto, " & _
                " sum(VendutoPrezzo) as VendutoPrezzo, " & _
                "  sum(VendutoCosto) as VendutoCosto, " & _
                " sum(PackingList) as PackingList, " & _
                " sum(PackingListCosto) as PackingListCosto, " & _
                "sum(PackingListImportoAtteso) as PackingListImportoAtteso, " & _
                "sum(Disponibilita) as Disponibilita, " & _
                "  sum(DisponibilitaCosto) as DisponibilitaCosto, " & _
                "sum(PlFuture) as PlFuture, " & _
                "sum(PlFutureCosto) as PlFutureCosto, " & _
                "sum(DispPrecedente) as DispPrecedente, " & _
                " sum(DispPrecedenteCosto) as DispPrecedenteCosto, " & _
                "sum(VendutoPrecedente) as VendutoPrecedente, " & _
                "sum(VendutoPrecedenteCosto) as VendutoPrecedenteCosto, " & _
                "sum(VendutoPrecedentePrezzo) as VendutoPrecedentePrezzo, " & _
                " sum(Rimanenza) as Rimanenza, " & _
                "sum(RimanenzaCosto) as RimanenzaCosto, " & _
                "sum(QtaPeriodo) as QtaPeriodo, " & _
                "sum(QtaPeriodoCosto) as QtaPeriodoCosto, " & _
                " sum(QtaPeriodoPrezzo) as QtaPeriodoPrezzo, " & _
                "sum(Ordinato) as Ordinato, " & _
                "sum(QtaVendPrec) as QtaVendPrec, " & _
                "sum(ValVendPrec) as ValVendPrec , " & _
                " sum(PrzVendPrec) as PrzVendPrec, " & _
                "sum(QtaScarPrec) as QtaScarPrec, " & _
                "sum(ValScarPrec) as ValScarPrec, " & _
                "AVG(PercIva) AS PercIva INTO #tmpFinale from #tmpFinale_NoGroup " & _
                "GROUP BY IDArticolo, IDNegozio"


            If Stagionale Then
                ' Seasonal updates touch three separate sets of rows: balance DispPrecedente -
                ' VendutoPrecedente below 0 with DispPrecedente = 0, balance below 0 with
                ' DispPrecedente <> 0, and balance above 0. Rows with a zero balance keep their
                ' zeros.
                If Manager.CFGManager.StagioneCommercialeDaStgArticolo Then
                    ' Fills the sold quantity, cost and price from Movimento outside the selected
                    ' season or year. The result is joined on IDArticolo alone, so each shop row
                    ' of an article receives the total over all selected shops.
                    strSQL &= vbCrLf & "GO" & vbCrLf & _
                        "UPDATE #tmpFinale SET #tmpFinale.QtaVendPrec = app.Venduto, #tmpFinale.ValVendPrec = app.VendutoCosto , #tmpFinale.PrzVendPrec = app.VendutoPrezzo " & _
                        " FROM #tmpFinale inner join (SELECT sum(Movimento.rptVenduto * Movimento.Peso) as Venduto, " & _
                        " " & IIf(blnIncludiIva, " sum(Movimento.rptVendutoPrezzoIvato)", " sum(Movimento.rptVendutoPrezzoImponibile)") & _
                        " as VendutoPrezzo, " & _
                        " " & IIf(blnIncludiIva, " sum(Movimento.rptVendutoCostoIvato)", " sum(Movimento.rptVendutoCostoImponibile)") & _
                        " as VendutoCosto, Movimento.IDArticolo FROM Movimento INNER JOIN (SELECT IDArticolo FROM #tmpFinale WHERE (#tmpFinale.DispPrecedente-#tmpFinale.VendutoPrecedente)<0 and #tmpFinale.DispPrecedente=0 GROUP BY IDArticolo) as Art " & _
                        " ON Movimento.IdArticolo = Art.IdArticolo WHERE " & strCondizioneNegozio & " AND  (Movimento.Anno <> '" & Anno & "' OR Movimento.Stagione<>'" & Stagione & "') " & _
                        " GROUP BY Movimento.IDArticolo) as app ON #tmpFinale.IDArticolo = app.IDArticolo"
                Else
                    ' Same as the branch above, except that "earlier" means movements dated before
                    ' the start of DTda.
                    strSQL &= vbCrLf & "GO" & vbCrLf & _
                        "UPDATE #tmpFinale SET #tmpFinale.QtaVendPrec = app.Venduto, #tmpFinale.ValVendPrec = app.VendutoCosto, #tmpFinale.PrzVendPrec = app.VendutoPrezzo " & _
                        " FROM #tmpFinale inner join (SELECT sum(Movimento.rptVenduto * Movimento.Peso) as Venduto, " & _
                        "  " & IIf(blnIncludiIva, " sum(Movimento.rptVendutoPrezzoIvato)", " sum(Movimento.rptVendutoPrezzoImponibile)") & _
                        " as VendutoPrezzo, " & _
                        " " & IIf(blnIncludiIva, " sum(Movimento.rptVendutoCostoIvato)", " sum(Movimento.rptVendutoCostoImponibile)") & _
                        " as VendutoCosto, Movimento.IDArticolo FROM Movimento INNER JOIN (SELECT IDArticolo FROM #tmpFinale WHERE (#tmpFinale.DispPrecedente-#tmpFinale.VendutoPrecedente)<0 and #tmpFinale.DispPrecedente=0 GROUP BY IDArticolo) as Art " & _
                        " ON Movimento.IdArticolo = Art.IdArticolo WHERE " & _
                        strCondizioneNegozio & " AND  (Data < CONVERT(DATETIME,'" & DTda & " 00:00:00',112)) " & _
                        " GROUP BY Movimento.IDArticolo) as app ON #tmpFinale.IDArticolo = app.IDArticolo"
                End If

                ' For a negative balance with nonzero availability, such as DispPrecedente 5 and
                ' VendutoPrecedente 8 giving -3, CROSS APPLY calls dbo.RimanenzaNegativa with that
                ' balance. ValVend gets VAT added and PrzVend gets VAT removed by the same rules
                ' as Costo and Prezzo. Rows for which the function returns nothing are left
                ' unchanged.
                strSQL &= vbCrLf & "GO" & vbCrLf & _
                   "UPDATE final SET final.QtaVendPrec = Rim.QtaVend,final.ValVendPrec = Rim.ValVend " & _
                   "" & IIf(blnIncludiIva, " * ( 100 + final.PercIva) / 100", " ") & _
                   ", final.PrzVendPrec = Rim.PrzVend " & _
                   "" & IIf(blnIncludiIva, "", "* 100 / ( 100 + final.PercIva)") & _
                   ", final.QtaScarPrec = Rim.QtaScar, final.ValScarPrec = Rim.ValScar " & _
                   " FROM #tmpFinale AS final inner join articolo on final.idarticolo=articolo.idarticolo CROSS APPLY dbo.RimanenzaNegativa(articolo.articolo, articolo.taglia, articolo.colore, final.IDNegozio ,  " & _
                   " CONVERT(DATETIME,'" & DTda & " 00:00:00',112), (final.DispPrecedente - final.VendutoPrecedente), '" & Anno & "', '" & Stagione & "') as Rim " & _
                   " WHERE (final.DispPrecedente - final.VendutoPrecedente)<0 AND final.DispPrecedente<>0 "

                ' For a positive balance, the leftover becomes the earlier unloaded quantity and
                ' value. DispPrecedente 10 with VendutoPrecedente 4 gives QtaScarPrec 6, and
                ' ValScarPrec is the matching cost difference.
                strSQL &= vbCrLf & "GO" & vbCrLf & _
                        "UPDATE final SET final.QtaScarPrec = (final.DispPrecedente - final.VendutoPrecedente), final.ValScarPrec = (final.DispPrecedenteCosto - final.VendutoPrecedenteCosto) " & _
                        " FROM #tmpFinale AS final WHERE (final.DispPrecedente - final.VendutoPrecedente)>0 "

            End If

            ' The final GO ends the last batch.
            strSQL &= vbNewLine & "GO " & vbNewLine

            ' The whole script is sent in this single call, and any exception it raises is handled
            ' by the Catch below.
            cnMgr.ExecuteNonQuery(strSQL)

        Catch ex As Exception
            ' Logs the failure, then throws a new exception with the same message and the original
            ' as its InnerException.
            MyLog.SystemError("viewReports", "Errore nella preparazione dei dati temporanei per stampa stagione", ex)
            Throw New Exception("Errore nella preparazione dei dati temporanei per stampa stagione", ex)
        End Try


    End Sub


End Class
