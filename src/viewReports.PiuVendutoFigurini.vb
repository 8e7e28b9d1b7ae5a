' Builds the SQL text for two reports: best-selling articles per shop, and an article list with
' picture files. RitornaStringaSqlPiuVenduto turns the selected shops, the date range, an options
' string and the general filter into one grouped SELECT. For seasonal prints that SELECT reads the
' temp table #tmpFinale; otherwise it reads Movimento. It also writes readable print notes into
' COP.Opzioni. RitornaStringaSqlFiguriniArticoli returns a whole T-SQL batch that stages one row
' per article in #tmpLoghi, loads each existing picture file, then selects the articles with
' optional lookup descriptions. Both methods only return text, and the caller runs it.
Imports DorvoRio.Manager

Partial Public Class viewReports
    Inherits viewBase

    ''' <summary>
    ''' Returns the best-seller query, or an empty string when no shop is selected.
    ''' strFiltriAggiuntivi is read as "threshold;sortKey;descending", for example "5;venduto;True".
    ''' </summary>
    Private Function RitornaStringaSqlPiuVenduto(Optional ByVal strFiltriAggiuntivi As String = "") As String
        Dim StrWhereQty As String = ""
        Dim StrWhereQtyPeriodoVariato As String = ""
        Dim strCondizioniHaving As String
        Dim strCurrentSort As String
        Dim CondMarchio As String
        Dim StrSQL As String
        Dim strCondWhereFiltroGenerale As String
        Dim strFasciaOrdinamento As String
        Dim bDecrescente As Boolean
        Dim intSoglia As Integer

        StrWhereQty = ""
        StrWhereQtyPeriodoVariato = ""
        strCondizioniHaving = ""
        strCurrentSort = ""
        CondMarchio = ""
        strCondWhereFiltroGenerale = ""
        strFasciaOrdinamento = ""
        intSoglia = 0
        bDecrescente = False

        ' The whole query depends on at least one shop. The Else branch below handles an empty
        ' selection.
        If Me.NegoziClienti.Count <> 0 Then
            For Each x As String In Me.NegoziClienti
                ' Each shop id has its single quotes doubled so it can sit inside a SQL literal.
                ' The two strings start identical but then get different date bounds.
                StrWhereQty = StrWhereQty & ("Movimento.IDNegozio = '" & Replace(x, "'", "''") & "' OR ")
                StrWhereQtyPeriodoVariato = StrWhereQtyPeriodoVariato & ("Movimento.IDNegozio = '" & Replace(x, "'", "''") & "' OR ")
            Next
            'sistemo le stringhe dei negozi, ultimo or e tronco
            StrWhereQty = "WHERE (" & StrWhereQty.Substring(0, StrWhereQty.Length - 4) & ") "
            ' Strips the trailing " OR " (4 characters) and wraps the chain. One shop "A" gives
            ' "WHERE (Movimento.IDNegozio = 'A') ".
            StrWhereQtyPeriodoVariato = "WHERE (" & StrWhereQtyPeriodoVariato.Substring(0, StrWhereQtyPeriodoVariato.Length - 4) & ") "
            'sistemo le date per la query stringa fra le date

            If Me.bnlStampaStagionale = True Then
                ' In the seasonal case the date range only appears in the print notes. Filtering
                ' by date is left to the temp tables built further down.
                If COP.Opzioni <> "" Then COP.Opzioni = ControlChars.CrLf
                COP.Opzioni = "Stampa per la stagione " & Anno & Me.Stagione & " dalla data " & Functions.StringToData(Me.DTda, True).ToShortDateString & " alla data " & Functions.StringToData(Me.DTa, True).ToShortDateString & " "
            Else
                ' The start date bounds only the sales part, beginning at midnight of that day.
                If Me.DTda <> "" Then
                    StrWhereQty = StrWhereQty & " And (Movimento.Data >= '" & Replace(Me.DTda, "'", "''") & " 00:00:00')"
                    If COP.Opzioni <> "" Then COP.Opzioni = ControlChars.CrLf
                    COP.Opzioni = "Stampa dalla data " & Functions.StringToData(Me.DTda, True).ToShortDateString & " "
                End If
                ' The end date, taken up to 23:59:59 so the whole day counts, bounds both parts.
                ' Availability therefore sums every stock movement up to DTa, while sales cover
                ' only DTda..DTa.
                If Me.DTa <> "" Then
                    StrWhereQty = StrWhereQty & " And (Movimento.Data <= '" & Replace(Me.DTa, "'", "''") & " 23:59:59')"
                    StrWhereQtyPeriodoVariato = StrWhereQtyPeriodoVariato & " And (Movimento.Data <= '" & Replace(Me.DTa, "'", "''") & " 23:59:59')"
                    If COP.Opzioni <> "" Then COP.Opzioni = ControlChars.CrLf
                    COP.Opzioni = "Stampa fino alla data " & Functions.StringToData(Me.DTa, True).ToShortDateString & " "
                End If
            End If

            'Recupero le opzioni della stampa(soglia minima venduto e ordinamento),

            If strFiltriAggiuntivi <> "" Then
                ' Parts 0, 1 and 2 give the minimum sold quantity, the sort key and the descending
                ' flag. A value that fails TryParse leaves the threshold at 0 or the flag at
                ' False.
                Integer.TryParse(strFiltriAggiuntivi.Split(CChar(";")).GetValue(0).ToString(), intSoglia)
                strCurrentSort = strFiltriAggiuntivi.Split(CChar(";")).GetValue(1).ToString()
                Boolean.TryParse(strFiltriAggiuntivi.Split(CChar(";")).GetValue(2).ToString(), bDecrescente)
            End If

            ' A threshold of 0 or less adds no HAVING clause. For example, 5 in the seasonal case
            ' keeps groups whose summed current plus previous sales reach at least 5.
            If intSoglia > 0 Then
                If bnlStampaStagionale = True Then
                    strCondizioniHaving = " HAVING SUM(Movimenti.Venduto + Movimenti.QtaVendPrec) >= " & intSoglia.ToString()
                Else
                    strCondizioniHaving = " HAVING SUM(Movimenti.rptVenduto)>= " & intSoglia.ToString()
                End If
                If COP.Opzioni <> "" Then COP.Opzioni = ControlChars.CrLf
                COP.Opzioni = "La stampa visualizza solo gli articoli che hanno venduto almeno " & intSoglia & " capi "
            End If

            ' Only "disponibilita", "venduto" and "pvenduto" select a column. Each key matches an
            ' alias in the SELECT lists below, so ORDER BY can use the alias.
            If strCurrentSort <> "" Then
                strFasciaOrdinamento = " ORDER BY "
                Select Case strCurrentSort
                    Case "disponibilita"
                        strFasciaOrdinamento = " ORDER BY Disponibilita"
                        If COP.Opzioni <> "" Then COP.Opzioni = ControlChars.CrLf
                        COP.Opzioni = "Stampa ordinata per disponibilità "
                    Case "venduto"
                        strFasciaOrdinamento = " ORDER BY  venduto"
                        If COP.Opzioni <> "" Then COP.Opzioni = ControlChars.CrLf
                        COP.Opzioni = "Stampa ordinata per Venduto "
                    Case "pvenduto"
                        strFasciaOrdinamento = " ORDER BY  pVenduto"
                        If COP.Opzioni <> "" Then COP.Opzioni = ControlChars.CrLf
                        COP.Opzioni = "Stampa ordinata per percentuale venduto/disponibilità "
                End Select
                ' The descending flag is appended after the column chosen above, giving for
                ' example " ORDER BY  venduto DESC".
                If bDecrescente = True Then
                    strFasciaOrdinamento = strFasciaOrdinamento & " DESC"
                    COP.Opzioni = " decrescente "
                End If

            End If


            ' The general filter text is used twice: as a WHERE on the outer query, and passed to
            ' the seasonal temp-table builder.
            If Me.blnUsaFiltriGenerali = True Then
                'Aggiungo il filtro generale ai settori altrimetni lo restituisce come stringa vuota
                strCondWhereFiltroGenerale = mngFiltro.RitornaStringaSql(False, "Standard", "Articolo")
                If strCondWhereFiltroGenerale <> "" Then 'solo se ci sono condizioni
                    CondMarchio = " WHERE " & strCondWhereFiltroGenerale
                End If
            End If

            ' Seasonal prints call creaTabelleTmpStagione before building the text. That query
            ' reads [#tmpFinale] instead of Movimento, so the shop and date strings built above
            ' are not part of it.
            If Me.bnlStampaStagionale = True Then

                creaTabelleTmpStagione(bnlStampaStagionale, False, strCondWhereFiltroGenerale, False, False)

                ' Current and previous-period columns are added before summing. bTgColore decides
                ' whether colour and size are real grouped columns or constant '-' placeholders.
                ' pVenduto divides by 1 when summed availability is 0 or negative, so selling 3
                ' with 0 available gives 3 rather than a division error.
                StrSQL = "" & _
                        "SELECT Articolo.Articolo, Articolo.Descrizione AS DescArticolo," & CStr(IIf(bTgColore, "Articolo.Colore, Articolo.Taglia", "'-' AS colore,'-' AS taglia")) & _
                        ", Negozio.IDNegozio, Negozio.Descrizione AS DescNegozio , Negozio.Citta, " & _
                        "SUM(Movimenti.Venduto + Movimenti.QtaVendPrec) / (CASE  WHEN  SUM(Movimenti.Disponibilita + Movimenti.QtaScarPrec) <= 0 THEN 1 ELSE SUM(Movimenti.Disponibilita + Movimenti.QtaScarPrec) END ) AS pVenduto, " & _
                        "SUM(Movimenti.Disponibilita + Movimenti.QtaScarPrec) AS Disponibilita, " & _
                        "SUM(Movimenti.DisponibilitaCosto + Movimenti.ValScarPrec) AS DisponibilitaCostoImponibile, " & _
                        "SUM(Movimenti.Venduto + Movimenti.QtaVendPrec) AS Venduto, " & _
                        "SUM(Movimenti.VendutoPrezzo + Movimenti.PrzVendPrec) AS VendutoPrezzoImponibile, " & _
                        "SUM(Movimenti.VendutoCosto + Movimenti.ValVendPrec) AS VendutoCostoImponibile " & _
                        "FROM Articolo INNER JOIN [#tmpFinale] AS Movimenti ON Articolo.IDArticolo = Movimenti.IDArticolo " & _
                        "INNER JOIN Negozio ON Movimenti.IDNegozio = Negozio.IDNegozio " & _
                        CondMarchio & _
                        "GROUP BY Negozio.IDNegozio, Articolo.Articolo " & CStr(IIf(bTgColore, ",Articolo.Colore, Articolo.Taglia", "")) & " ,Articolo.Descrizione, Negozio.Descrizione, Negozio.Citta " & strCondizioniHaving & strFasciaOrdinamento

            Else
                ' A UNION ALL of two passes over Movimento keeps availability and sales apart: the
                ' first row set carries only availability, bounded by the end date, and the second
                ' only sales, bounded by both dates. Each quantity is multiplied by Peso. Zeros
                ' fill the other side so the outer SUMs add them per shop and article. pVenduto is
                ' guarded against zero the same way as in the seasonal query.
                StrSQL = "" & _
                        "SELECT Articolo.Articolo, Articolo.Descrizione AS DescArticolo," & CStr(IIf(bTgColore, "Articolo.Colore, Articolo.Taglia", "'-' AS colore,'-' AS taglia")) & _
                        ", Negozio.IDNegozio, Negozio.Descrizione AS DescNegozio , Negozio.Citta, " & _
                        "SUM(Movimenti.rptVenduto ) / (CASE  WHEN  SUM(Movimenti.rptDisponibilita) <= 0 THEN 1 ELSE SUM(Movimenti.rptDisponibilita) END ) AS pVenduto, " & _
                        " SUM(Movimenti.rptDisponibilita ) AS Disponibilita, " & _
                        "SUM(Movimenti.rptDisponibilitaCostoImponibile) AS DisponibilitaCostoImponibile, " & _
                        "SUM(Movimenti.rptVenduto) AS Venduto, " & _
                        "SUM(Movimenti.rptVendutoPrezzoImponibile) AS VendutoPrezzoImponibile, " & _
                        "SUM(Movimenti.rptVendutoCostoImponibile) AS VendutoCostoImponibile " & _
                        "FROM Articolo INNER JOIN (SELECT IDArticolo, IDNegozio, rptDisponibilita * Peso AS rptDisponibilita, rptDisponibilitaCostoImponibile, 0 as rptVenduto, 0 as rptVendutoPrezzoImponibile, 0 rptVendutoCostoImponibile  FROM Movimento " & StrWhereQtyPeriodoVariato & _
                        " UNION ALL " & _
                        "SELECT  IDArticolo, IDNegozio, 0 AS rptDisponibilita, 0 AS rptDisponibilitaCostoImponibile, rptVenduto * Peso AS rptVenduto, rptVendutoPrezzoImponibile, rptVendutoCostoImponibile FROM Movimento " & StrWhereQty & _
                        ") AS Movimenti ON Articolo.IDArticolo = Movimenti.IDArticolo " & _
                        "INNER JOIN Negozio ON Movimenti.IDNegozio = Negozio.IDNegozio " & _
                        CondMarchio & _
                        "GROUP BY Negozio.IDNegozio, Articolo.Articolo " & CStr(IIf(bTgColore, ",Articolo.Colore, Articolo.Taglia", "")) & " ,Articolo.Descrizione, Negozio.Descrizione, Negozio.Citta " & strCondizioniHaving & strFasciaOrdinamento
            End If
            Return StrSQL
        Else
            ' With no shops the user is told, the current view is unloaded and the caller gets an
            ' empty string instead of SQL.
            Call frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            frmDorvoRio.objCurrentView.UnloadObjectView()
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Returns a T-SQL batch, not a single query. It drops and rebuilds #tmpLoghi, fills picture
    ''' blobs with a cursor, and ends with the SELECT whose rows the report reads.
    ''' </summary>
    Public Function RitornaStringaSqlFiguriniArticoli(Optional ByVal strFiltriAggiuntivi As String = "") As String

        Dim bSoloConFiguretta As Boolean = False
        'Gestione dei filtri    
        Dim stringFiltroGenerale As String = ""
        Dim strSQLWhere As String = ""
        Dim strSqlLooghi As String = ""
        Dim strSqlWhereDefault As String

        ' Only the first ";"-separated value is read, as the "only articles with a picture" flag.
        ' Any parse failure is swallowed and the flag stays False.
        Try
            'Legge le opzioni dal filtro
            If strFiltriAggiuntivi <> "" Then
                Dim arrTmpStringSql() As String
                arrTmpStringSql = strFiltriAggiuntivi.Split(";".ToCharArray)
                Boolean.TryParse(arrTmpStringSql.GetValue(0).ToString, bSoloConFiguretta)
            End If
        Catch ex As Exception
        End Try

        ' Deleted articles are always excluded from the staging table, with or without the general
        ' filter.
        If blnUsaFiltriGenerali = True Then
            'Costruisce la strnga per l filtro generale
            stringFiltroGenerale = mngFiltro.RitornaStringaSql(False, "Standard", "Articolo")
            If stringFiltroGenerale <> "" Then 'solo se ci sono condizioni
                strSQLWhere = " WHERE (" & stringFiltroGenerale & ") AND stato<>'Eliminato' "
            Else
                strSQLWhere = " WHERE stato<>'Eliminato' "
            End If
        Else
            strSQLWhere = " WHERE stato<>'Eliminato' "
        End If



        ' This filter is applied to the final SELECT, after #tmpLoghi has been filled.
        If bSoloConFiguretta = True Then
            strSqlLooghi = " WHERE esisteLogo = 1"
        End If


        ' Dropping an existing #tmpLoghi first lets the batch run again on the same connection.
        strSqlWhereDefault = "IF EXISTS (SELECT * FROM tempdb..sysobjects WHERE id=OBJECT_ID('tempdb..#tmpLoghi')) " & "DROP TABLE #tmpLoghi"

        ' Builds one row per article code (GROUP BY Articolo). The file path is the configured
        ' folder plus the article code plus the extension, with quotes doubled for the literal.
        ' fc_FileExists fills esisteLogo, and logo starts as a NULL varbinary(max) so the cursor
        ' can fill it.
        strSqlWhereDefault = strSqlWhereDefault & ControlChars.CrLf & "SELECT Articolo, '" & Replace(CFGManager.PathFileFigurini, "'", "''") & "' + Articolo + '" & Replace(CFGManager.EstensioneFileFigurini, "'", "''") & "' AS fileLogo, " & " [dbo].[fc_FileExists]('" & Replace(CFGManager.PathFileFigurini, "'", "''") & "' + Articolo + '" & Replace(CFGManager.EstensioneFileFigurini, "'", "''") & "') AS esisteLogo," & " CONVERT (varbinary(max),NULL) as logo " & "INTO #tmpLoghi " & _
            "FROM Articolo " & _
            strSQLWhere & _
            " GROUP BY Articolo" & ControlChars.CrLf

        ' For each article whose file exists, the cursor reads the file as one blob with
        ' OPENROWSET(BULK ..., SINGLE_BLOB). The path is spliced into dynamic SQL as a literal
        ' with quotes doubled, while the article code is passed to sp_executesql as the @articolo
        ' parameter.
        strSqlWhereDefault = strSqlWhereDefault & ControlChars.CrLf & _
        "DECLARE @name NVARCHAR(max) " & ControlChars.CrLf & _
        "DECLARE @path NVARCHAR(max) " & ControlChars.CrLf & _
        "DECLARE @sql_string nvarchar(max) " & ControlChars.CrLf & _
        "DECLARE db_cursor CURSOR FOR SELECT articolo, fileLogo from #tmpLoghi where esisteLogo=1 " & ControlChars.CrLf & _
        "OPEN db_cursor  " & ControlChars.CrLf & _
        "FETCH NEXT FROM db_cursor INTO @name, @path  " & ControlChars.CrLf & _
        "WHILE @@FETCH_STATUS = 0  " & ControlChars.CrLf & _
        "BEGIN  " & ControlChars.CrLf & _
        "       SET @sql_string = N'UPDATE #tmpLoghi SET logo  = (SELECT loghi.* FROM OPENROWSET(BULK ''' + REPLACE(@path, '''', '''''') + ''', SINGLE_BLOB) loghi(logo)) WHERE Articolo = @articolo' " & ControlChars.CrLf & _
        ControlChars.Tab & ControlChars.Tab & "EXECUTE sp_executesql @sql_string, N'@articolo NVARCHAR(max)', @articolo = @name " & ControlChars.CrLf & _
        "       FETCH NEXT FROM db_cursor INTO @name, @path    " & ControlChars.CrLf & _
        "END  " & ControlChars.CrLf & _
        "CLOSE db_cursor  " & ControlChars.CrLf & _
        "DEALLOCATE db_cursor " & ControlChars.CrLf

        ' Costo and Prezzo use MAX because several Articolo rows can share one article code. Each
        ' optional grouping in lstRaggruppamenti adds its columns, its LEFT OUTER JOIN and its
        ' GROUP BY entries together, so articles without a lookup row are still listed.
        strSqlWhereDefault = strSqlWhereDefault & ControlChars.CrLf & "SELECT  Articolo.Articolo, Articolo.Descrizione, " & _
            "MAX(Articolo.Costo) AS Costo, MAX(Articolo.Prezzo) AS Prezzo, [#tmpLoghi].fileLogo, [#tmpLoghi].esisteLogo, " & _
            "[#tmpLoghi].logo" & ControlChars.CrLf & _
            CStr(IIf(Me.lstRaggruppamenti.Contains("Marchio"), ", Articolo.Marchio, tblMarchio.Descrizione AS DescMarchio", "")) & _
            CStr(IIf(Me.lstRaggruppamenti.Contains("Fascia"), ", Articolo.Fascia, tblFascia.Descrizione AS DescFascia", "")) & _
            CStr(IIf(Me.lstRaggruppamenti.Contains("Reparto"), ", Articolo.Reparto, tblReparto.Descrizione AS DescReparto", "")) & _
            CStr(IIf(Me.lstRaggruppamenti.Contains("Gruppo"), ", Articolo.Gruppo, tblGruppo.Descrizione AS DescGruppo", "")) & _
            CStr(IIf(Me.lstRaggruppamenti.Contains("Famiglia"), ", Articolo.Famiglia, tblFamiglia.Descrizione AS DescFamiglia", "")) & _
            " FROM #tmpLoghi INNER JOIN Articolo ON [#tmpLoghi].Articolo = Articolo.Articolo " & _
            CStr(IIf(Me.lstRaggruppamenti.Contains("Famiglia"), " LEFT OUTER JOIN tblFamiglia ON Articolo.Famiglia= tblFamiglia.Codice ", "")) & _
            CStr(IIf(Me.lstRaggruppamenti.Contains("Gruppo"), " LEFT OUTER JOIN tblGruppo ON Articolo.Gruppo = tblGruppo.Codice  ", "")) & _
            CStr(IIf(Me.lstRaggruppamenti.Contains("Reparto"), " LEFT OUTER JOIN tblReparto ON Articolo.Reparto = tblReparto.Codice ", "")) & _
            CStr(IIf(Me.lstRaggruppamenti.Contains("Fascia"), " LEFT OUTER JOIN tblFascia ON Articolo.Fascia = tblFascia.Codice ", "")) & _
            CStr(IIf(Me.lstRaggruppamenti.Contains("Marchio"), " LEFT OUTER JOIN tblMarchio ON Articolo.Marchio = tblMarchio.Codice ", "")) & _
            strSqlLooghi & _
            " GROUP BY  Articolo.Articolo, Articolo.Descrizione,  [#tmpLoghi].fileLogo, [#tmpLoghi].esisteLogo, [#tmpLoghi].logo " & _
            CStr(IIf(Me.lstRaggruppamenti.Contains("Marchio"), ", Articolo.Marchio, tblMarchio.Descrizione", "")) & _
            CStr(IIf(Me.lstRaggruppamenti.Contains("Fascia"), ", Articolo.Fascia, tblFascia.Descrizione", "")) & _
            CStr(IIf(Me.lstRaggruppamenti.Contains("Reparto"), ", Articolo.Reparto, tblReparto.Descrizione", "")) & _
            CStr(IIf(Me.lstRaggruppamenti.Contains("Gruppo"), ", Articolo.Gruppo, tblGruppo.Descrizione", "")) & _
            CStr(IIf(Me.lstRaggruppamenti.Contains("Famiglia"), ", Articolo.Famiglia, tblFamiglia.Descrizione", ""))

        ' The caller must run the whole batch on one connection so the temp table and the cursor
        ' see each other.
        Return strSqlWhereDefault
    End Function

End Class
