' Builds the SQL SELECT statements for three store reports: till-receipt sales split into
' price-band columns, packing-list receipts, and stock adjustments. Each builder turns the
' selected stores in NegoziClienti, the DTda/DTa date range, an optional season and the general
' article filter into WHERE conditions, and writes a readable description of the filters into
' COP.Opzioni. With no store selected, each builder shows a message, unloads the current view and
' returns an empty string, so callers must treat an empty result as a stop. Column, join and
' grouping fragments that depend on CFGManager flags or on bTgColore must be switched together
' across SELECT, JOIN, GROUP BY and ORDER BY.
Imports Janus.Windows.GridEX

Partial Public Class viewReports
    Inherits viewBase

    ''' <summary>
    ''' When True the sales query returns real Taglia and Colore values and groups by them; when
    ''' False both columns are the constant '-', so one row per article covers all its sizes and
    ''' colours.
    ''' </summary>
    Private bTgColore As Boolean


    ''' <summary>
    ''' Sales come only from documents of type Scontrino. Six UNIONed branches each fill their own
    ''' Venduto/Prezzo/Costo triple and set the other five triples to zero, so the outer SUM turns
    ''' rows into columns. Example: an article sold 3 pieces in band 0 and 2 in band 2 gives branch
    ''' rows (3,0,...) and (...,Venduto2=2,...), which sum to Venduto=3 and Venduto2=2 on one row.
    ''' </summary>
    Private Function RitornaStringaSqlSvendite(Optional ByVal strFiltriAggiuntivi As String = "") As String
        Try
            Dim strRes As String
            Dim strNegozi As String = ""
            Dim strDate As String = ""
            Dim strFiltroSql As String = ""

            ' Builds an OR list of store conditions that is inserted unchanged into all six
            ' branches.
            If NegoziClienti.Count <> 0 Then
                For Each StrNegozio As String In NegoziClienti
                    strNegozi = strNegozi & "IDNegozio = '" & Replace(StrNegozio, "'", "''") & "' OR "
                Next
                ' Cuts the trailing " OR " (4 characters). Example: stores A and B give "
                ' (IDNegozio = 'A' OR IDNegozio = 'B' ) ".
                strNegozi = " (" & strNegozi.Substring(0, strNegozi.Length - 4) & " ) "
            Else
                ' With no stores the OR list would be empty and the SQL invalid, so the view is
                ' closed and an empty string is returned instead.
                frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                My.Forms.frmDorvoRio.objCurrentView.UnloadObjectView()
                Return ""
            End If
            ' Each date condition starts with " AND " so that it can follow strNegozi directly
            ' inside every branch.
            If DTda <> "" Then
                strDate = strDate & " AND (Data>='" & Replace(DTda, "'", "''") & "')"
                If Me.COP.Opzioni <> "" Then Me.COP.Opzioni = vbCrLf
                Me.COP.Opzioni = "Stampa dalla data " & Me.DTda & " "
            End If
            If DTa <> "" Then
                ' The end date gets " 23:59:59" appended so that movements from any time on that
                ' day are included.
                strDate = strDate & " AND (Data<='" & Replace(DTa, "'", "''") & " 23:59:59')"
                If Me.COP.Opzioni <> "" Then Me.COP.Opzioni = vbCrLf
                Me.COP.Opzioni = "Stampa fino alla data " & Me.DTa & " "
            End If

            ' The general article filter is built by the class's mngFiltro and is used after WHERE
            ' in the outer query, where Articolo and the lookup tables are joined.
            If blnUsaFiltriGenerali Then strFiltroSql = Me.mngFiltro.RitornaStringaSql(False, "Standard", "Articolo")

            ' Every non-aggregated column in the SELECT must also appear in the GROUP BY below.
            ' The Reparto, Gruppo, Fascia (gated by DisabilitaTagliaColore) and Famiglia fragments
            ' use the same conditions in SELECT, JOIN, GROUP BY and ORDER BY. Branch 0 takes
            ' FasciaPrezzo 0 or above 5, and branches 1 to 5 each take a single band. Sold
            ' quantity is rptVenduto multiplied by Peso.
            strRes = "SELECT  tblVendite.IDNegozio, Negozio.Descrizione AS DescNegozio, Negozio.Citta, Articolo.Articolo, " & _
                    IIf(Me.bTgColore, "Articolo.Taglia, Articolo.Colore, ", "'-' as Taglia, '-' as Colore, ") & _
                 " Articolo.Descrizione,Articolo.Anno + Articolo.Stagione AS Stagione, Articolo.Marchio, tblMarchio.Descrizione AS DescMarchio, " & _
                 If(Manager.CFGManager.DisabilitaReparto, "", " Articolo.Reparto, tblReparto.Descrizione AS DescReparto, ") & _
                 If(Manager.CFGManager.DisabilitaGruppo, "", " Articolo.Gruppo, tblGruppo.Descrizione AS DescGruppo, ") & _
                 If(Manager.CFGManager.DisabilitaTagliaColore, "", " Articolo.Fascia, tblFascia.Descrizione AS DescFascia,") & _
                 IIf(Me.strDettaglioFinoA = "Famiglia", " Articolo.Famiglia, tblFamiglia.Descrizione AS DescFamiglia, ", "") & _
                 " SUM(tblVendite.Venduto) AS Venduto, SUM(tblVendite.Prezzo) AS PrezzoVenduto, SUM(tblVendite.Costo) AS CostoVenduto, " & _
                         " SUM(tblVendite.Venduto1) AS Venduto1, SUM(tblVendite.Prezzo1)   AS PrezzoVenduto1, " & _
                         " SUM(tblVendite.Costo1) AS CostoVenduto1, " & _
                         " SUM(tblVendite.Venduto2) AS Venduto2, SUM(tblVendite.Prezzo2) AS PrezzoVenduto2, " & _
                         " SUM(tblVendite.Costo2) AS CostoVenduto2, " & _
                         " SUM(tblVendite.Venduto3) AS Venduto3, SUM(tblVendite.Prezzo3) AS PrezzoVenduto3, " & _
                         " SUM(tblVendite.Costo3) AS CostoVenduto3, " & _
                         " SUM(tblVendite.Venduto4) AS Venduto4, SUM(tblVendite.Prezzo4) AS PrezzoVenduto4, " & _
                         " SUM(tblVendite.Costo4) AS CostoVenduto4, " & _
                         " SUM(tblVendite.Venduto5) AS Venduto5, SUM(tblVendite.Prezzo5) AS PrezzoVenduto5, " & _
                         " SUM(tblVendite.Costo5) AS CostoVenduto5 " & _
                         " FROM Articolo INNER JOIN " & _
                         " (SELECT IDNegozio, IDArticolo, SUM(rptVenduto*Peso) AS Venduto, SUM(rptVendutoPrezzoImponibile) AS Prezzo, SUM(rptVendutoCostoImponibile) AS Costo, " & _
                         "0 AS Venduto1, 0 AS Prezzo1, 0 AS Costo1, 0 AS Venduto2, 0 AS Prezzo2, 0 AS Costo2, 0 AS Venduto3, 0 AS Prezzo3, 0 AS Costo3, " & _
                         "0 AS Venduto4, 0 AS Prezzo4, 0 AS Costo4, 0 AS Venduto5, 0 AS Prezzo5, 0 AS Costo5 " & _
                         " FROM Movimento WHERE (TipoDocumento = N'Scontrino') AND (FasciaPrezzo = 0 OR FasciaPrezzo > 5) AND " & strNegozi & strDate & _
                         " GROUP BY IDNegozio, IDArticolo " & _
                         " UNION " & _
                         " SELECT IDNegozio, IDArticolo, 0 AS Venduto, 0 AS Prezzo, 0 AS Costo, SUM(rptVenduto*Peso) AS Venduto1, SUM(rptVendutoPrezzoImponibile) AS Prezzo1, SUM(rptVendutoCostoImponibile) " & _
                         "AS Costo1, 0 AS Venduto2, 0 AS Prezzo2, 0 AS Costo2, 0 AS Venduto3, 0 AS Prezzo3, 0 AS Costo3, 0 AS Venduto4, 0 AS Prezzo4, 0 AS Costo4, 0 AS Venduto5, 0 AS Prezzo5, 0 AS Costo5 " & _
                         " FROM Movimento AS Movimento_5 WHERE (TipoDocumento = N'Scontrino') AND (FasciaPrezzo = 1) AND " & strNegozi & strDate & _
                         " GROUP BY IDNegozio, IDArticolo " & _
                         " UNION " & _
                         " SELECT IDNegozio, IDArticolo, 0 AS Venduto, 0 AS Prezzo, 0 AS Costo, 0 AS Venduto1, 0 AS Prezzo1, 0 AS Costo1, SUM(rptVenduto*Peso) AS Venduto2, SUM(rptVendutoPrezzoImponibile) AS Prezzo2, SUM(rptVendutoCostoImponibile) AS Costo2, 0 AS Venduto3, " & _
                         "0 AS Prezzo3, 0 AS Costo3, 0 AS Venduto4, 0 AS Prezzo4, 0 AS Costo4, 0 AS Venduto5, 0 AS Prezzo5, 0 AS Costo5 " & _
                         " FROM Movimento AS Movimento_4 WHERE (TipoDocumento = N'Scontrino') AND (FasciaPrezzo = 2) AND " & strNegozi & strDate & _
                         " GROUP BY IDNegozio, IDArticolo " & _
                         " UNION " & _
                         " SELECT IDNegozio, IDArticolo, 0 AS Venduto, 0 AS Prezzo, 0 AS Costo, 0 AS Venduto1, 0 AS Prezzo1, 0 AS Costo1, 0 AS Venduto2, 0 AS Prezzo2, 0 AS Costo2, SUM(rptVenduto*Peso) AS Venduto3, SUM(rptVendutoPrezzoImponibile) AS Prezzo3, " & _
                         "SUM(rptVendutoCostoImponibile) AS Costo3, 0 AS Venduto4, 0 AS Prezzo4, 0 AS Costo4, 0 AS Venduto5, 0 AS Prezzo5, 0 AS Costo5 " & _
                         " FROM Movimento AS Movimento_3 WHERE (TipoDocumento = N'Scontrino') AND (FasciaPrezzo = 3) AND " & strNegozi & strDate & _
                         " GROUP BY IDNegozio, IDArticolo " & _
                         " UNION " & _
                         " SELECT IDNegozio, IDArticolo, 0 AS Venduto, 0 AS Prezzo, 0 AS Costo, 0 AS Venduto1, 0 AS Prezzo1, 0 AS Costo1, 0 AS Venduto2, 0 AS Prezzo2, 0 AS Costo2, 0 AS Venduto3, 0 AS Prezzo3, 0 AS Costo3, SUM(rptVenduto*Peso) AS Venduto4, " & _
                         "SUM(rptVendutoPrezzoImponibile) AS Prezzo4, SUM(rptVendutoCostoImponibile) AS Costo4, 0 AS Venduto5, 0 AS Prezzo5, 0 AS Costo5 " & _
                         " FROM Movimento AS Movimento_2 WHERE (TipoDocumento = N'Scontrino') AND (FasciaPrezzo = 4) AND " & strNegozi & strDate & _
                         " GROUP BY IDNegozio, IDArticolo " & _
                         " UNION " & _
                         " SELECT IDNegozio, IDArticolo, 0 AS Venduto, 0 AS Prezzo, 0 AS Costo, 0 AS Venduto1, 0 AS Prezzo1, 0 AS Costo1, 0 AS Venduto2, 0 AS Prezzo2, 0 AS Costo2, 0 AS Venduto3, 0 AS Prezzo3, 0 AS Costo3, 0 AS Venduto4, 0 AS Prezzo4, " & _
                         "0 AS Costo4, SUM(rptVenduto*Peso) AS Venduto5, SUM(rptVendutoPrezzoImponibile) AS Prezzo5, SUM(rptVendutoCostoImponibile) AS Costo5 " & _
                         " FROM Movimento AS Movimento_1 WHERE (TipoDocumento = N'Scontrino') AND (FasciaPrezzo = 5) AND " & strNegozi & strDate & _
                         " GROUP BY IDNegozio, IDArticolo " & _
                         " ) AS tblVendite ON Articolo.IDArticolo = tblVendite.IDArticolo INNER JOIN Negozio ON tblVendite.IDNegozio = Negozio.IDNegozio  " & _
                         If(Manager.CFGManager.DisabilitaReparto, "", "LEFT OUTER JOIN tblReparto ON Articolo.Reparto = tblReparto.Codice ") & _
                         If(Manager.CFGManager.DisabilitaTagliaColore, "", "LEFT OUTER JOIN tblFascia ON Articolo.Fascia = tblFascia.Codice ") & _
                         If(Manager.CFGManager.DisabilitaGruppo, "", " LEFT OUTER JOIN tblGruppo ON Articolo.Gruppo = tblGruppo.Codice ") & _
                         "LEFT OUTER JOIN tblMarchio ON Articolo.Marchio = tblMarchio.Codice " & _
                         IIf(Me.strDettaglioFinoA = "Famiglia", " LEFT OUTER JOIN tblFamiglia ON Articolo.Famiglia = tblFamiglia.Codice  ", "") & _
                         IIf(strFiltroSql <> "", " WHERE ", "") & strFiltroSql & " " & _
                          " GROUP BY tblVendite.IDNegozio, Negozio.Descrizione, Negozio.Citta, Articolo.Marchio, tblMarchio.Descrizione, " & _
                          If(Manager.CFGManager.DisabilitaTagliaColore, "", "Articolo.Fascia, tblFascia.Descrizione,") & _
                          If(Manager.CFGManager.DisabilitaReparto, "", " Articolo.Reparto, tblReparto.Descrizione, ") & _
                          If(Manager.CFGManager.DisabilitaGruppo, "", " Articolo.Gruppo , tblGruppo.Descrizione, ") & _
                          IIf(Me.strDettaglioFinoA = "Famiglia", " Articolo.Famiglia, tblFamiglia.Descrizione , ", "") & _
                          " Articolo.Articolo, Articolo.Descrizione, Articolo.Anno + Articolo.Stagione " & IIf(Me.bTgColore, ", Articolo.Colore, Articolo.Taglia", "") & _
                          " ORDER BY tblVendite.IDNegozio, Negozio.Descrizione, Negozio.Citta, Articolo.Marchio, tblMarchio.Descrizione, " & _
                          If(Manager.CFGManager.DisabilitaTagliaColore, "", " Articolo.Fascia, tblFascia.Descrizione, ") & _
                          If(Manager.CFGManager.DisabilitaReparto, "", " Articolo.Reparto, tblReparto.Descrizione, ") & _
                          If(Manager.CFGManager.DisabilitaGruppo, "", " Articolo.Gruppo , tblGruppo.Descrizione, ") & _
                          IIf(Me.strDettaglioFinoA = "Famiglia", " Articolo.Famiglia, tblFamiglia.Descrizione , ", "") & _
                          " Articolo.Descrizione, Articolo.Articolo,  Articolo.Anno + Articolo.Stagione " & IIf(Me.bTgColore, ", Articolo.Colore, Articolo.Taglia", "")

            Return strRes
        Catch ex As Exception
            ' Any failure while building the string is rethrown with a report-specific message,
            ' and the original exception is kept as InnerException.
            Throw New Exception("Errore nella preparazione per la stampa svendite", ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the packing-list query. The whole WHERE clause is accumulated in strNegozi, starting
    ''' with TipoDocumento 'PackingList' and the store OR list, then appended after the joins.
    ''' mostraFornitori is ByRef and changes only when strFiltriAggiuntivi is not empty.
    ''' </summary>
    Private Function RitornaStringaSqlPL(ByVal strFiltriAggiuntivi As String, Optional ByRef mostraFornitori As Boolean = False) As String
        ' A new local FiltroManager supplies the general article filter for this query.
        Dim mngFiltro As New FiltroManager
        Dim strRes, strSup As String
        Dim strNegozi As String = ""

        ' The same store list is built as in the sales query, but qualified with Movimento because
        ' several joined tables have an IDNegozio column.
        If NegoziClienti.Count <> 0 Then
            For Each strNegozio As String In NegoziClienti
                strNegozi = strNegozi & "Movimento.IDNegozio = '" & Replace(strNegozio, "'", "''") & "' OR "
            Next
            ' The trailing " OR " is removed before the list is wrapped in parentheses, so it
            ' combines with the TipoDocumento test through AND.
            strNegozi = "WHERE (Movimento.TipoDocumento = 'PackingList' ) AND (" & strNegozi.Substring(0, strNegozi.Length - 4) & ")"
            ' The season filter applies only when both Anno and Stagione are set; one of them
            ' alone adds nothing.
            If Me.Stagione <> "" And Me.Anno <> "" Then
                If Me.COP.Opzioni <> "" Then Me.COP.Opzioni = vbCrLf
                Me.COP.Opzioni = "Stampa per la stagione " & Me.Anno & Me.Stagione
                strNegozi = strNegozi & " AND (Movimento.Anno=N'" & Replace(Me.Anno, "'", "''") & "') AND (Movimento.Stagione=N'" & Replace(Me.Stagione, "'", "''") & "')"
            End If

            If Me.DTda <> "" Then
                strNegozi = strNegozi & " AND (Movimento.Data>='" & Replace(Me.DTda, "'", "''") & "')"
                If Me.COP.Opzioni <> "" Then Me.COP.Opzioni = vbCrLf
                Me.COP.Opzioni = "Stampa dalla data " & Me.DTda & " "
            End If
            If Me.DTa <> "" Then
                ' As in the sales query, the end date is extended to 23:59:59 to include that
                ' whole day.
                strNegozi = strNegozi & " AND (Movimento.Data<='" & Replace(Me.DTa, "'", "''") & " 23:59:59')"
                If Me.COP.Opzioni <> "" Then Me.COP.Opzioni = vbCrLf
                Me.COP.Opzioni = "Stampa fino alla data " & Me.DTa & " "
            End If
            If Me.blnUsaFiltriGenerali Then
                strSup = mngFiltro.RitornaStringaSql(False, "Standard", "Articolo")
                ' An empty filter string adds nothing, which avoids a dangling " AND ".
                If strSup <> "" Then strNegozi = strNegozi & " AND " & strSup
            End If


            ' strFiltriAggiuntivi is a semicolon-separated list read by position: 0 trip number, 1
            ' delivery-note number, 2 supplier code, 3 supplier display name, 4 Boolean text for
            ' mostraFornitori. It needs at least five fields, otherwise GetValue throws an
            ' IndexOutOfRangeException. Example: "V1;;F01;Name;True" filters trip V1 and supplier
            ' F01, skips the delivery note and sets mostraFornitori to True.
            If strFiltriAggiuntivi <> "" Then
                Dim NumeroDDT As String
                Dim NumeroViaggio As String
                Dim Fornitore As String
                NumeroViaggio = strFiltriAggiuntivi.Split(";").GetValue(0).ToString
                If NumeroViaggio.CompareTo("") <> 0 Then
                    ' The trip number must match exactly.
                    strNegozi = strNegozi & " AND (PLT.NumeroViaggio=N'" & Replace(NumeroViaggio, "'", "''") & "')"
                    If Me.COP.Opzioni <> "" Then Me.COP.Opzioni = vbCrLf
                    Me.COP.Opzioni = "Stampa il viaggio " & NumeroViaggio & " "
                End If

                NumeroDDT = strFiltriAggiuntivi.Split(";").GetValue(1).ToString
                If NumeroDDT.CompareTo("") <> 0 Then
                    ' The delivery-note number is matched anywhere in PLD.NumeroDDT through LIKE
                    ' with % on both sides.
                    strNegozi = strNegozi & " AND (PLD.NumeroDDT LIKE N'%" & Replace(NumeroDDT, "'", "''") & "%')"
                    If Me.COP.Opzioni <> "" Then Me.COP.Opzioni = vbCrLf
                    Me.COP.Opzioni = "Stampa la bolla " & NumeroDDT & " "
                End If
                Fornitore = strFiltriAggiuntivi.Split(";").GetValue(2).ToString
                If Fornitore.CompareTo("") <> 0 Then
                    strNegozi = strNegozi & " AND (PLT.Fornitore = N'" & Replace(Fornitore, "'", "''") & "')"
                    If Me.COP.Opzioni <> "" Then Me.COP.Opzioni = vbCrLf
                    ' The filter uses the supplier code from field 2, while the description shows
                    ' field 3.
                    Me.COP.Opzioni = "Stampa per il fornitore " & strFiltriAggiuntivi.Split(";").GetValue(3).ToString & " "
                End If

                ' The string is converted to Boolean by VB conversion, so text such as "True" or
                ' "False" is expected. Other text raises an InvalidCastException.
                mostraFornitori = strFiltriAggiuntivi.Split(";").GetValue(4).ToString
            End If

            ' The query joins Movimento to its packing-list row via RigaDocumento = PLD.IDPLD,
            ' then to PLT for trip and supplier. The inner joins to tblTaglia and tblColore keep
            ' only articles whose size and colour have table entries. The Sequenza columns in
            ' GROUP BY and ORDER BY order sizes and colours by their configured sequence. Costo
            ' and Prezzo are grouped, so one article with two unit costs gives two rows. The
            ' supplier left join falls back to the PLT.Fornitore code through ISNULL when no
            ' Cliente of Tipo 'F' matches.
            strRes = "SELECT Negozio.IDNegozio + ' ' + Negozio.Descrizione AS IDNegozio, Negozio.Citta, PLT.NumeroViaggio, Movimento.Data, PLD.Numeroddt, SUM(Movimento.Quantita) AS TotCapi, " & _
                 "SUM(Movimento.Quantita * Movimento.Costo) AS TotCosto, Movimento.Costo,Movimento.Prezzo, Articolo.Articolo AS CodArticolo, Articolo.Descrizione AS DescArticolo, Articolo.Taglia, " & _
                 "Articolo.Colore, ISNULL(Fornitori.RagioneSociale, PLT.Fornitore) AS Fornitore, ISNULL(Fornitori.Citta, '') AS CittaFornitore  " & _
                 "FROM ( ( ( ( Movimento INNER JOIN Articolo ON Movimento.IDArticolo = Articolo.IDArticolo INNER JOIN  tblTaglia ON Articolo.Taglia = tblTaglia.Codice " & _
                 "INNER JOIN tblColore ON Articolo.Colore = tblColore.Codice) INNER JOIN Negozio ON Negozio.IDNegozio = Movimento.IDNegozio )INNER JOIN " & _
                 "(SELECT IDPLT, IDPLD, Numeroddt FROM PLD AS PLD_1) AS PLD ON Movimento.RigaDocumento = PLD.IDPLD )INNER JOIN PLT " & vbTab & "ON PLT.IDPLT = PLD.IDPLT ) LEFT OUTER JOIN " & _
                 "(SELECT RagioneSociale, Citta, Codice FROM Cliente WHERE (Tipo = N'F')) AS Fornitori ON PLT.Fornitore = Fornitori.Codice " & strNegozi & _
                 "GROUP BY Negozio.IDNegozio + ' ' + Negozio.Descrizione, Negozio.Citta, PLT.Fornitore, Fornitori.RagioneSociale,Fornitori.Citta, Movimento.Data, PLD.Numeroddt," & _
                 "PLT.NumeroViaggio,Movimento.Costo,Movimento.Prezzo,   Articolo.Descrizione, Articolo.Articolo, tblColore.Sequenza, Articolo.Colore, tblTaglia.Sequenza, Articolo.Taglia  " & _
                 "ORDER BY Negozio.IDNegozio + ' ' + Negozio.Descrizione, Negozio.Citta, Movimento.Data, PLD.Numeroddt, PLT.NumeroViaggio,   Articolo.Descrizione, Articolo.Articolo, " & _
                 "tblColore.Sequenza, Articolo.Colore, tblTaglia.Sequenza, Articolo.Taglia  "
            Return strRes
        Else
            ' This is the same no-store exit as in the other builders. The empty return tells the
            ' caller that no query was built.
            frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            My.Forms.frmDorvoRio.objCurrentView.UnloadObjectView()
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Returns the stock-adjustment query for documents of type Rettifica, joined to MOMAT through
    ''' Movimento.CodiceDocumento. Conditions are accumulated in strNegozi as in the packing-list
    ''' builder. Here the extra filters are added before the general article filter.
    ''' </summary>
    Private Function RitornaStringaSqlMoMa(ByVal strFiltriAggiuntivi As String) As String
        Dim mngFiltro As New FiltroManager
        Dim strRes, strFil As String
        Dim strNegozi As String = ""
        Dim strArticolo As String = ""
        Dim strTipoMovimento As String = ""

        If NegoziClienti.Count <> 0 Then
            For Each strNegozio As String In NegoziClienti
                strNegozi = strNegozi & "Movimento.IDNegozio = '" & Replace(strNegozio, "'", "''") & "' OR "
            Next
            strNegozi = "WHERE (Movimento.TipoDocumento = 'Rettifica') AND (" & strNegozi.Substring(0, strNegozi.Length - 4) & ")"
            ' Both Anno and Stagione must be non-empty for the season condition to apply.
            If Me.Stagione <> "" And Me.Anno <> "" Then
                If Me.COP.Opzioni <> "" Then Me.COP.Opzioni = vbCrLf
                Me.COP.Opzioni = "Stampa per l'anno " & Me.Anno & " e la stagione " & Me.Stagione
                strNegozi = strNegozi & " AND (Movimento.Anno=N'" & Replace(Me.Anno, "'", "''") & "') AND (Movimento.Stagione=N'" & Replace(Me.Stagione, "'", "''") & "')"
            End If

            If Me.DTda <> "" Then
                strNegozi = strNegozi & " AND (Movimento.Data>='" & Replace(Me.DTda, "'", "''") & "')"
                If Me.COP.Opzioni <> "" Then Me.COP.Opzioni = vbCrLf
                Me.COP.Opzioni = "Stampa dalla data " & Me.DTda & " "
            End If
            If Me.DTa <> "" Then
                strNegozi = strNegozi & " AND (Movimento.Data<='" & Replace(Me.DTa, "'", "''") & " 23:59:59')"
                If Me.COP.Opzioni <> "" Then Me.COP.Opzioni = vbCrLf
                Me.COP.Opzioni = "Stampa fino alla data " & Me.DTa & " "
            End If
            ' Field 0 is an article code and field 1 is a movement type. At least two fields are
            ' required whenever the string is not empty.
            If strFiltriAggiuntivi <> "" Then
                strArticolo = strFiltriAggiuntivi.Split(";").GetValue(0).ToString
                ' Only values longer than 2 characters filter. Example: "AB" is ignored, while
                ' "ABC" filters Articolo.Articolo = 'ABC'.
                If strArticolo.Length > 2 Then
                    strNegozi = strNegozi & " AND (Articolo.Articolo='" & Replace(strArticolo, "'", "''") & "')"
                    If Me.COP.Opzioni <> "" Then Me.COP.Opzioni = vbCrLf
                    Me.COP.Opzioni = "Stampa per l'articolo " & strArticolo & " "
                End If
                strTipoMovimento = strFiltriAggiuntivi.Split(";").GetValue(1).ToString
                ' The same length rule applies to the movement type, so values of 1 or 2
                ' characters add no condition.
                If strTipoMovimento.Length > 2 Then
                    strNegozi = strNegozi & " AND (Movimento.TipoMovimento='" & Replace(strTipoMovimento, "'", "''") & "')"
                    If Me.COP.Opzioni <> "" Then Me.COP.Opzioni = vbCrLf
                    Me.COP.Opzioni = "Stampa solo i movimenti di " & strTipoMovimento & " "
                End If
            End If

            If Me.blnUsaFiltriGenerali Then
                strFil = mngFiltro.RitornaStringaSql(False, "Standard", "Articolo")
                ' The general filter is appended only when it is non-empty, which avoids a
                ' dangling " AND ".
                If strFil <> "" Then strNegozi = strNegozi & " AND " & strFil
            End If

            ' TotCosto multiplies each quantity by the absolute cost, so only the sign of Quantita
            ' affects the total. The Stagione column replaces every 'I' with 'A' and every 'E'
            ' with 'P' anywhere in Anno + Stagione. Example: "xxI" becomes "xxA". With
            ' DisabilitaStagione the column is a constant blank and is left out of GROUP BY, so
            ' the SELECT and GROUP BY expressions must be kept identical when either is changed.
            strRes = "SELECT Negozio.IDNegozio + ' ' + Negozio.Descrizione AS IDNegozio, Negozio.Citta, MOMAT.IDMOMAT, MOMAT.NumeroMovimento, MOMAT.Note1, Movimento.Data, SUM(Movimento.Quantita) AS TotCapi, " & _
                 "SUM(Movimento.Quantita * abs(Movimento.Costo)) AS TotCosto, Articolo.Articolo AS CodArticolo, Articolo.Descrizione AS DescArticolo, Articolo.Taglia, " & _
                 "Articolo.Colore," & _
                 IIf(Manager.CFGManager.DisabilitaStagione, "' ' ", "REPLACE(REPLACE(Articolo.Anno + Articolo.Stagione ,'I', 'A')" & _
                ", 'E' , 'P')") & " AS Stagione FROM" & _
                " ( ( ( Movimento INNER JOIN Articolo ON Movimento.IDArticolo = Articolo.IDArticolo )" & _
                " INNER JOIN Negozio ON Negozio.IDNegozio = Movimento.IDNegozio ) INNER JOIN MOMAT ON Movimento.CodiceDocumento = MOMAT.IDMOMAT ) " & strNegozi & _
                "GROUP BY Negozio.IDNegozio + ' ' + Negozio.Descrizione, Negozio.Citta,  MOMAT.IDMOMAT, MOMAT.NumeroMovimento,Movimento.Data,MOMAT.Note1," & _
                "Articolo.Articolo, Articolo.Descrizione, Articolo.Taglia, Articolo.Colore" & _
                IIf(Manager.CFGManager.DisabilitaStagione, " ", ",REPLACE(REPLACE(Articolo.Anno + Articolo.Stagione ,'I', 'A')" & _
                ", 'E' , 'P') ") & "ORDER BY Negozio.IDNegozio + ' ' + Negozio.Descrizione, Negozio.Citta, Movimento.Data, MOMAT.NumeroMovimento," & _
                "Articolo.Descrizione, Articolo.Articolo, Articolo.Colore, Articolo.Taglia"
            Return strRes
        Else
            frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            My.Forms.frmDorvoRio.objCurrentView.UnloadObjectView()
            Return ""
        End If
    End Function

End Class
