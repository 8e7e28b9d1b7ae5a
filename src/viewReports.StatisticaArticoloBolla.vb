Imports DorvoRio.Utility
Imports DorvoRio.Database
Imports DorvoRio.Database.Manager.DBManager
Imports log4net
Imports DorvoRio.PeriodoUtils
Imports DorvoRio.Manager

Partial Public Class viewReports
    Inherits viewBase


    Public Function RitornaStringaSqlStatisticaArticolo(Optional ByVal strFiltriAggiuntivi As String = "", Optional ByRef strTipoRiepilogo As String = "Nessuno", Optional ByRef blnStampaOrdinato As Boolean = False) As String
        'Resituisce la stringa di condizione sql per filtrare gli articoli in base a 
        'stagione e disponibilità
        Dim blnStampaSoloLogo As Boolean = False
        Dim strCondizioneStagione As String = ""
        Dim strOrdinarePer As String = ""
        Dim strCampoOrdinamento As String = ""
        Dim blnDecrescente As Boolean = False
        ' Any exception raised while reading the filters is swallowed, so values parsed before the
        ' failure are kept and the rest stay at their defaults. For example, "True;False;Negozio"
        ' sets the logo flag, the ordered flag and the summary type, then GetValue(3) throws and
        ' no sort key is applied. strTipoRiepilogo and blnStampaOrdinato are ByRef, so the caller
        ' receives the parsed values.
        Try

            Dim strFiltroCliente As String = ""
            'Controllo se passato il raggruppamento per societa
            If Me.NegoziClienti.Count <> 0 Then

                ' Each selected shop adds an equality test followed by " OR ", so the list always
                ' ends with one trailing separator.
                For Each negozio As String In Me.NegoziClienti
                    strFiltroCliente = strFiltroCliente & "IDNegozio = '" & negozio & "' OR "

                Next
                ' Drops the last four characters (" OR ") and wraps the rest in parentheses. For
                ' shops A and B, "IDNegozio = 'A' OR IDNegozio = 'B' OR " becomes " (IDNegozio =
                ' 'A' OR IDNegozio = 'B' ) ". The Count check above ensures there is a separator
                ' to remove.
                strFiltroCliente = " (" & strFiltroCliente.Substring(0, strFiltroCliente.Length - 4) & " ) "
            End If

            If strFiltriAggiuntivi <> "" Then

                ' The filter string is positional and separated by ';': 0 is the logo-only flag, 1
                ' the ordered flag, 2 the summary type, 3 the sort key and 4 the descending flag.
                ' Boolean.TryParse leaves False for any text it cannot parse.
                Dim Filtri As String() = strFiltriAggiuntivi.Split(Char.Parse(";"))
                Boolean.TryParse(Filtri.GetValue(0).ToString(), blnStampaSoloLogo)
                Boolean.TryParse(Filtri.GetValue(1).ToString(), blnStampaOrdinato)
                strTipoRiepilogo = Filtri.GetValue(2).ToString()
                strOrdinarePer = Filtri.GetValue(3).ToString()
                Boolean.TryParse(Filtri.GetValue(4).ToString(), blnDecrescente)


            End If

        Catch ex As Exception

        End Try


        ' The sort keys map to the Disponibilita, Venduto and pVenduto aliases of the final
        ' SELECT. An unknown key leaves strCampoOrdinamento empty, so the ORDER BY falls back to
        ' the grouping columns and strOrdinamento.
        If strOrdinarePer <> "" Then
            Select Case strOrdinarePer
                Case "disponibilita"
                    strCampoOrdinamento = " Disponibilita"
                    If COP.Opzioni <> "" Then COP.Opzioni = vbCrLf
                    COP.Opzioni = "Stampa ordinata per disponibilità "
                Case "venduto"
                    strCampoOrdinamento = " Venduto"
                    If COP.Opzioni <> "" Then COP.Opzioni = vbCrLf
                    COP.Opzioni = "Stampa ordinata per Venduto "
                Case "pvenduto"
                    strCampoOrdinamento = " pVenduto"
                    If COP.Opzioni <> "" Then COP.Opzioni = vbCrLf
                    COP.Opzioni = "Stampa ordinata per percentuale venduto/disponibilità "
            End Select

            ' DESC is only added when a sort key was given, because it is appended to the chosen
            ' column.
            If blnDecrescente Then
                strCampoOrdinamento = strCampoOrdinamento & " DESC"
                COP.Opzioni = " decrescente "
            End If
        End If


        Dim strCondizioneFiltroGenerale As String = ""
        Dim strCondizioneSoloConLoghi As String = ""
        Dim strNonRiaggregareIlNegozio As String = ""

        ' The general filter is used twice. It becomes the WHERE clause of the #tmpLoghi build,
        ' and it is passed to creaTabelleTmpStagione below.
        If blnUsaFiltriGenerali Then
            strCondizioneFiltroGenerale = mngFiltro.RitornaStringaSql(False, "Standard", "Articolo")
            If strCondizioneFiltroGenerale <> "" Then
                strNonRiaggregareIlNegozio = " WHERE " & strCondizioneFiltroGenerale
            End If
        End If

        ' This condition is appended after the joins of the final SELECT, so only articles whose
        ' image file was found are kept.
        If blnStampaSoloLogo Then
            strCondizioneSoloConLoghi = " WHERE esisteLogo = 1"
        End If

        ' DTda and DTa are read as yyyyMMdd strings: characters 0-3 give the year, 4-5 the month
        ' and 6-7 the day. A shorter string makes Substring throw, and this code is outside the
        ' Try, so the exception reaches the caller.
        If bnlStampaStagionale Then
            If COP.Opzioni <> "" Then COP.Opzioni = vbCrLf

            COP.Opzioni = "Stampa per la stagione " & Anno & Stagione & " dalla data " & Microsoft.VisualBasic.DateSerial(Me.DTda.Substring(0, 4), Me.DTda.Substring(4, 2), Me.DTda.Substring(6, 2)).ToShortDateString & " alla data " & Microsoft.VisualBasic.DateSerial(Me.DTa.Substring(0, 4), Me.DTa.Substring(4, 2), Me.DTa.Substring(6, 2)).ToShortDateString & " "

        Else
            If COP.Opzioni <> "" Then COP.Opzioni = vbCrLf

            COP.Opzioni = "Stampa alla data " & Microsoft.VisualBasic.DateSerial(Me.DTa.Substring(0, 4), Me.DTa.Substring(4, 2), Me.DTa.Substring(6, 2)).ToShortDateString & " "
        End If

        ' The returned batch reads #tmpFinale but never creates it, so that table must already
        ' exist on the connection that runs the batch. This call comes first and receives the same
        ' seasonal flag and general filter.
        creaTabelleTmpStagione(bnlStampaStagionale, False, strCondizioneFiltroGenerale, False, False)

        ' #tmpLoghi is dropped first because the SELECT INTO below fails if the table already
        ' exists, for example when the batch runs twice on one connection.
        Dim strSql As String = "IF EXISTS (SELECT * FROM tempdb..sysobjects WHERE id=OBJECT_ID('tempdb..#tmpLoghi')) " & _
                                  "DROP TABLE #tmpLoghi"

        ' Creates one #tmpLoghi row per distinct Articolo. The image path is the configured
        ' folder, plus the article code, plus the configured extension. Single quotes are doubled
        ' so the configured values stay inside the SQL literals. The logo column is created as a
        ' NULL varbinary(max), so SELECT INTO gives it a type that can later hold the file bytes.
        strSql = strSql & vbCrLf & "SELECT Articolo, '" & Replace(CFGManager.PathFileFigurini, "'", "''") & "' + Articolo + '" & _
                                  Replace(CFGManager.EstensioneFileFigurini, "'", "''") & "' AS fileLogo, " & _
                                  " [dbo].[fc_FileExists]('" & Replace(CFGManager.PathFileFigurini, "'", "''") & "' + Articolo + '" & _
                                  Replace(CFGManager.EstensioneFileFigurini, "'", "''") & "') AS esisteLogo, CONVERT (varbinary(max),NULL) as logo INTO #tmpLoghi FROM Articolo " & strNonRiaggregareIlNegozio & " GROUP BY Articolo" & vbCrLf


        ' OPENROWSET BULK only accepts a literal file name, so the cursor builds a separate
        ' dynamic UPDATE for each article whose file exists. The path has its quotes doubled again
        ' to sit inside that dynamic string, and the article code is passed as a real parameter.
        ' Articles without a file keep a NULL logo.
        strSql = strSql & vbCrLf & _
                "DECLARE @name NVARCHAR(max) " & vbCrLf & _
                "DECLARE @path NVARCHAR(max) " & vbCrLf & _
                "DECLARE @sql_string nvarchar(max) " & vbCrLf & _
                "DECLARE db_cursor CURSOR FOR SELECT articolo, fileLogo from #tmpLoghi where esisteLogo=1 " & vbCrLf & _
                "OPEN db_cursor  " & vbCrLf & _
                "FETCH NEXT FROM db_cursor INTO @name, @path  " & vbCrLf & _
                "WHILE @@FETCH_STATUS = 0  " & vbCrLf & _
                "BEGIN  " & vbCrLf & _
                "       SET @sql_string = N'UPDATE #tmpLoghi SET logo  = (SELECT loghi.* FROM OPENROWSET(BULK ''' + REPLACE(@path, '''', '''''') + ''', SINGLE_BLOB) loghi(logo)) WHERE Articolo = @articolo' " & vbCrLf & _
                vbTab & vbTab & "EXECUTE sp_executesql @sql_string, N'@articolo NVARCHAR(max)', @articolo = @name " & vbCrLf & _
                "       FETCH NEXT FROM db_cursor INTO @name, @path    " & vbCrLf & _
                "END  " & vbCrLf & _
                "CLOSE db_cursor  " & vbCrLf & _
                "DEALLOCATE db_cursor " & vbCrLf

        ' These two expressions set the first two output columns and the first grouping levels.
        ' "Negozio" gives shop id, shop description and company name; "Societa" gives the company
        ' only; any other value gives the constant placeholders 'tutti' and ''.
        Dim strSelectCliente, strSelectCitta As String
        If strTipoRiepilogo = "Negozio" Then
            strSelectCliente = "[#tmpFinale].IdNegozio + ' ' + Negozio.Descrizione + ' - ' + Cliente.RagioneSociale"
            strSelectCitta = "Negozio.Citta"


        ElseIf strTipoRiepilogo = "Societa" Then
            strSelectCliente = "Cliente.RagioneSociale"
            strSelectCitta = "Cliente.Citta"

        Else
            strSelectCliente = "'tutti'"
            strSelectCitta = "''"
        End If


        ' Each optional grouping level (Marchio, Fascia, Reparto, Gruppo, Famiglia) appears four
        ' times, in the SELECT list, the LEFT JOIN, the GROUP BY and the ORDER BY, and all four
        ' must change together. The inner join to #tmpLoghi drops any article that the general
        ' filter excluded when that table was built. The constant placeholders are left out of
        ' GROUP BY by comparing against the exact literals 'tutti' and '', so changing them above
        ' also means changing those comparisons.
        strSql = strSql & vbCrLf & "SELECT " & strSelectCliente & " AS IDNegozio, " & strSelectCitta & ", Articolo.Articolo , Articolo.Descrizione as DescArticolo, " & _
        " MAX(Articolo.Costo) AS Costo, MAX(Articolo.Prezzo) AS Prezzo, " & _
                        IIf(lstRaggruppamenti.Contains("Marchio"), " Articolo.Marchio, tblMarchio.Descrizione AS DescMarchio, ", "") & _
                        IIf(lstRaggruppamenti.Contains("Fascia"), " Articolo.Fascia, tblFascia.Descrizione AS DescFascia, ", "") & _
                        IIf(lstRaggruppamenti.Contains("Reparto"), " Articolo.Reparto, tblReparto.Descrizione AS DescReparto, ", "") & _
                        IIf(lstRaggruppamenti.Contains("Gruppo"), " Articolo.Gruppo, tblGruppo.Descrizione AS DescGruppo, ", "") & _
                        IIf(lstRaggruppamenti.Contains("Famiglia"), " Articolo.Famiglia, tblFamiglia.Descrizione AS DescFamiglia, ", "") & _
                        " SUM(Ordinato) AS Ordinato, SUM(Venduto+QtaVendPrec) AS Venduto, SUM(Disponibilita+QtaScarPrec) AS Disponibilita, " & _
                        " 100 * (SUM(Venduto+QtaVendPrec)/(CASE " & _
                        " WHEN SUM(Disponibilita+QtaScarPrec)<=0 THEN 100" & _
                        " ELSE SUM(Disponibilita+QtaScarPrec) END)) AS pVenduto" & _
                        ", [#tmpLoghi].Logo " & _
        " FROM [#tmpFinale]" & _
                        " INNER JOIN Articolo ON [#tmpFinale].IdArticolo = Articolo.IDArticolo INNER JOIN " & _
                        " [#tmpLoghi] ON [#tmpLoghi].Articolo = Articolo.Articolo INNER JOIN " & _
                        " Negozio ON [#tmpFinale].IdNegozio = Negozio.IDNegozio LEFT JOIN Cliente ON Negozio.IDCliente = Cliente.IDCliente " & _
                        IIf(lstRaggruppamenti.Contains("Famiglia"), " LEFT OUTER JOIN tblFamiglia ON tblFamiglia.Codice = Articolo.Famiglia ", "") & _
                        IIf(lstRaggruppamenti.Contains("Gruppo"), " LEFT OUTER JOIN tblGruppo ON Articolo.Gruppo = tblGruppo.Codice ", "") & _
                        IIf(lstRaggruppamenti.Contains("Reparto"), " LEFT OUTER JOIN tblReparto ON Articolo.Reparto = tblReparto.Codice ", "") & _
                        IIf(lstRaggruppamenti.Contains("Fascia"), " LEFT OUTER JOIN tblFascia ON Articolo.Fascia = tblFascia.Codice ", "") & _
                        IIf(lstRaggruppamenti.Contains("Marchio"), " LEFT OUTER JOIN tblMarchio ON Articolo.Marchio = tblMarchio.Codice ", "") & strCondizioneSoloConLoghi & _
        " GROUP BY " & IIf(Not strSelectCliente = "'tutti'", strSelectCliente & ", ", "") & _
        IIf(Not strSelectCitta = "''", strSelectCitta & ", ", "") & _
        IIf(lstRaggruppamenti.Contains("Marchio"), " Articolo.Marchio, tblMarchio.Descrizione , ", "") & _
        IIf(lstRaggruppamenti.Contains("Fascia"), " Articolo.Fascia, tblFascia.Descrizione , ", "") & _
        IIf(lstRaggruppamenti.Contains("Reparto"), " Articolo.Reparto, tblReparto.Descrizione , ", "") & _
        IIf(lstRaggruppamenti.Contains("Gruppo"), " Articolo.Gruppo, tblGruppo.Descrizione , ", "") & _
        IIf(lstRaggruppamenti.Contains("Famiglia"), " Articolo.Famiglia, tblFamiglia.Descrizione , ", "") & _
        " Articolo.Descrizione, Articolo.Articolo,[#tmpLoghi].Logo "


        ' Rows are ordered by the IDNegozio alias, then by the active grouping levels, then by the
        ' optional sort column, and last by code or description depending on strOrdinamento. For
        ' example, "venduto" with the descending flag and strOrdinamento = "Codice" ends with "
        ' Venduto DESC, Articolo.Articolo, Articolo.Descrizione". When no sort key was given, no
        ' extra comma is added.
        strSql = strSql & " ORDER BY IDNegozio, " & _
                            IIf(lstRaggruppamenti.Contains("Marchio"), " Articolo.Marchio, tblMarchio.Descrizione , ", "") & _
                            IIf(lstRaggruppamenti.Contains("Fascia"), " Articolo.Fascia, tblFascia.Descrizione , ", "") & _
                            IIf(lstRaggruppamenti.Contains("Reparto"), " Articolo.Reparto, tblReparto.Descrizione , ", "") & _
                            IIf(lstRaggruppamenti.Contains("Gruppo"), " Articolo.Gruppo, tblGruppo.Descrizione , ", "") & _
                            IIf(lstRaggruppamenti.Contains("Famiglia"), " Articolo.Famiglia, tblFamiglia.Descrizione, ", "") & _
                            strCampoOrdinamento & IIf(strCampoOrdinamento <> "", ", ", "") & IIf(strOrdinamento = "Codice", "Articolo.Articolo, Articolo.Descrizione", "Articolo.Descrizione, Articolo.Articolo ")

        ' Only the SQL text is returned; running the batch and reading the results is left to the
        ' caller.
        Return strSql


    End Function

    ''' <summary>
    ''' Builds the query for one transfer document, identified by IDBolla. An id of zero or less
    ''' returns an empty string, so callers must check for that before executing. strOrdinamento is
    ''' inserted directly after ORDER BY and must be a valid, non-empty column list.
    ''' </summary>
    Public Shared Function RitornaStringaSqlBolla(IDBolla As Integer, strDettaglio As String, strOrdinamento As String, Optional stampaImporti As Boolean = False) As String

        If (IDBolla > 0) Then

            Dim strSql As String
            Dim condColonnaLogo As String

            ' The file is checked with File.Exists on the application side, but OPENROWSET BULK
            ' reads the path on the database server. The logo is therefore only loaded when the
            ' same path is valid on both.
            If (System.IO.File.Exists(CFGManager.FileLogo)) Then
                condColonnaLogo = ", (SELECT loghi.* FROM OPENROWSET (BULK '" + Replace(CFGManager.FileLogo, "'", "''") + "', SINGLE_BLOB) Loghi(logo)) as logo "
            Else
                ' When no logo file exists, a NULL varbinary column is returned instead, so the
                ' result always has the same set of columns.
                condColonnaLogo = ", convert(varbinary(max),null) as logo "
            End If

            ' One row is produced per article, or per article, size and colour unless strDettaglio
            ' is "Articolo". Quantities are summed, and MIN(Riga) keeps the first detail line.
            ' Every non-aggregated SELECT expression, including the concatenated address strings,
            ' is repeated in GROUP BY, so any new column must be added to both. The logo subquery
            ' is uncorrelated and is not grouped. Recipient VAT number and tax code come from the
            ' transfer header when present, otherwise from the Destinatario client row.
            strSql = "SELECT TrasferimentoT.IDTrasferimentoTServer, " _
                & "TrasferimentoT.NumeroTrasferimentoNegozio AS Numero, " _
                & "TrasferimentoT.DataTrasferimentoNegozio AS Data," _
                & "Cliente.RagioneSociale, " _
                & "Cliente.Note AS NoteSocieta, " _
                & "Cliente.PIva, " _
                & "Cliente.CodiceFiscale, " _
                & "Cliente.CapitaleSociale, " _
                & "Cliente.IscrizioneRegistro, " _
                & "Cliente.Indirizzo, " _
                & "Cliente.CAP + ' ' + Cliente.Citta + ' (' + Cliente.Provincia + ') ' + Cliente.Paese AS Paese, " _
                & "TrasferimentoT.IDNegozio AS IDNegozioOrigine, " _
                & "TrasferimentoT.DescrizioneMittente AS Negozio, " _
                & "TrasferimentoT.IndirizzoMittente AS IndirizzoNegozio, " _
                & "TrasferimentoT.CAPMittente + ' ' + TrasferimentoT.CittaMittente + ' (' + TrasferimentoT.ProvinciaMittente + ') ' + TrasferimentoT.PaeseMittente AS PaeseNegozio," _
                & "ISNULL(TrasferimentoT.IDClienteDestinazione, 0) AS IDestinatario, " _
                & "TrasferimentoT.RagSocialeDestinatario, " _
                & "TrasferimentoT.IndirizzoDestinatario, " _
                & "TrasferimentoT.CAPDestinatario + ' ' + TrasferimentoT.CittaDestinatario + ' (' + TrasferimentoT.ProvinciaDestinatario + ') ' + TrasferimentoT.PaeseDestinatario AS PaeseDestinatario, " _
                & "TrasferimentoT.TelefonoDestinatario," _
                & "TrasferimentoT.FaxDestinatario, " _
                & "ISNULL(TrasferimentoT.PIvaDestinatario, Destinatario.PIva) AS PIvaDestinatario, " _
                & "ISNULL(TrasferimentoT.CFDestinatario, Destinatario.CodiceFiscale) AS CFDestinatario, " _
                & "TrasferimentoT.IDNegozioDestinazione, " _
                & "TrasferimentoT.DescrizioneDestinazione AS NegozioDestinazione, " _
                & "TrasferimentoT.IndirizzoDestinazione, " _
                & "TrasferimentoT.CAPDestinazione + ' ' + TrasferimentoT.CittaDestinazione + ' (' + TrasferimentoT.ProvinciaDestinazione + ') ' + TrasferimentoT.PaeseDestinazione AS PaeseDestinazione, " _
                & "TrasferimentoT.Mezzo, " _
                & "ISNULL(tblCausaleBolle.Descrizione, TrasferimentoT.Causale) AS Causale, " _
                & "TrasferimentoT.Porto, " _
                & "TrasferimentoT.Aspetto, " _
                & "TrasferimentoT.Colli, " _
                & "TrasferimentoT.Peso, " _
                & "TrasferimentoT.Note, Articolo.Articolo, " _
                & IIf(strDettaglio = "Articolo", "'-' AS Taglia, '-' AS Colore,", "Articolo.Taglia, coalesce(tblColore.Descrizione , Articolo.Colore) as Colore, ") &
                " Articolo.Descrizione, Spezzato.Descrizione AS Spezzato, MIN(TrasferimentoD.Riga) AS Riga, SUM(TrasferimentoD.Quantita) AS Quantita" _
                & IIf(stampaImporti, ",SUM(TrasferimentoD.Importo) AS Importo ", " ") _
                & ", Vettore.Note as IndirizzoVettore, TrasferimentoD.Note AS NoteRiga " _
                & condColonnaLogo _
                & ", AppComposizione.Descrizione as Composizione" _
                & " FROM Cliente AS Destinatario " _
                & "RIGHT OUTER JOIN Articolo INNER JOIN " _
                & "TrasferimentoD ON Articolo.IDArticolo = TrasferimentoD.IDArticolo INNER JOIN " _
                & "TrasferimentoT ON TrasferimentoD.IDTrasferimentoTServer = TrasferimentoT.IDTrasferimentoTServer ON " _
                & "Destinatario.IDCliente = TrasferimentoT.IDClienteDestinazione LEFT OUTER JOIN " _
                & "Cliente INNER JOIN Negozio ON Cliente.IDCliente = Negozio.IDCliente ON " _
                & "TrasferimentoT.IDNegozio = Negozio.IDNegozio LEFT OUTER JOIN " _
                & "Spezzato ON Articolo.IDArticolo = Spezzato.IDArticolo AND TrasferimentoD.Categoria = Spezzato.Categoria " _
                & "LEFT OUTER JOIN tblCausaleBolle ON TrasferimentoT.Causale = tblCausaleBolle.Codice " _
                & " LEFT JOIN tblColore on Articolo.Colore=tblColore.Codice " _
                & " LEFT JOIN DesVar as Vettore on TrasferimentoT.Vettore=Vettore.Codice and Vettore.Chiave='VETTORE' " _
                & " LEFT JOIN DesVar as AppComposizione on Articolo.Composizione = AppComposizione.Codice AND AppComposizione.Chiave= 'COM'" _
                & " WHERE TrasferimentoT.IDTrasferimentoTServer = " & IDBolla & " GROUP BY TrasferimentoT.IDTrasferimentoTServer, " _
                & "TrasferimentoT.NumeroTrasferimentoNegozio, TrasferimentoT.DataTrasferimentoNegozio, Cliente.IDCliente, TrasferimentoT.IDClienteDestinazione, " _
                & "Cliente.RagioneSociale, Cliente.Note, Cliente.PIva,Destinatario.PIva, TrasferimentoT.PIvaDestinatario, Cliente.CodiceFiscale, " _
                & "Destinatario.CodiceFiscale,TrasferimentoT.CFDestinatario, Cliente.CapitaleSociale, Cliente.IscrizioneRegistro, " _
                & "Cliente.Indirizzo, Cliente.CAP + ' ' + Cliente.Citta + ' (' + Cliente.Provincia + ') ' + Cliente.Paese, TrasferimentoT.IDNegozio, " _
                & "TrasferimentoT.DescrizioneMittente, TrasferimentoT.IndirizzoMittente, TrasferimentoT.CAPMittente + ' ' + TrasferimentoT.CittaMittente + ' (' + " _
                & "TrasferimentoT.ProvinciaMittente + ') ' + TrasferimentoT.PaeseMittente, TrasferimentoT.RagSocialeDestinatario, " _
                & "TrasferimentoT.IndirizzoDestinatario, TrasferimentoT.CAPDestinatario + ' ' + TrasferimentoT.CittaDestinatario + ' (' + " _
                & "TrasferimentoT.ProvinciaDestinatario + ') ' + TrasferimentoT.PaeseDestinatario,TrasferimentoT.PIvaDestinatario, " _
                & "TrasferimentoT.IDNegozioDestinazione, " _
                & "TrasferimentoT.DescrizioneDestinazione, TrasferimentoT.IndirizzoDestinazione, TrasferimentoT.CAPDestinazione + ' ' + " _
                & "TrasferimentoT.CittaDestinazione + ' (' + TrasferimentoT.ProvinciaDestinazione + ') ' + TrasferimentoT.PaeseDestinazione," _
                & "TrasferimentoT.TelefonoDestinatario,TrasferimentoT.FaxDestinatario, " _
                & "TrasferimentoT.Mezzo, TrasferimentoT.Causale, tblCausaleBolle.Descrizione, " _
                & "TrasferimentoT.Porto, TrasferimentoT.Aspetto, TrasferimentoT.Colli, " _
                & "TrasferimentoT.Peso, TrasferimentoT.Note, Articolo.Articolo " _
                & IIf(strDettaglio = "Articolo", "", ", Taglia, coalesce(tblColore.Descrizione , Articolo.Colore)") _
                & ", Articolo.Descrizione, Spezzato.Descrizione, Vettore.Note, AppComposizione.Descrizione,TrasferimentoD.Note  " _
                & "ORDER BY " & strOrdinamento

        ' IDBolla is an Integer concatenated into the WHERE clause, so the text holds exactly one
        ' numeric id.
        Return strSql
        Else
            Return ""
        End If

    End Function


End Class
