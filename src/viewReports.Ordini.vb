' Builds the SQL text for two order reports of the viewReports view, driven by fields the caller
' sets beforehand: selected stores, date bounds, year and season, filter flags and the cover
' object COP, whose Opzioni text describes the chosen print options. RitornaStringaSqlOrdini
' returns one order-detail SELECT. RitornaStringaSqlOrdinatoCaricatoVenduto first runs a script
' that fills the temp table #tmpOrdinato from order rows and from #TmpFinale. It then returns a
' SELECT that aggregates that table per store and article. Both functions show a message, unload
' the current view and return an empty string when no store is selected.
Option Explicit On
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager.CFGManager
Imports DorvoRio.Manager

Partial Public Class viewReports
    Inherits viewBase

    ''' <summary>
    ''' Store codes the reports are restricted to; both functions read Count on it, so it must be
    ''' assigned before either is called.
    ''' </summary>
    Public NegoziClienti As List(Of String)
    ''' <summary>
    ''' Date bounds kept as strings; the second function parses them positionally (first four
    ''' characters year, next two month, next two day), so there they must be eight-digit
    ''' year-month-day text.
    ''' </summary>
    Dim DTda, DTa As String
    Dim mngFiltro As FiltroManager
    Dim COP As Copertina
    Dim strFiltri As String
    Dim Anno, Stagione, strDettaglioFinoA As String
    ''' <summary>
    ''' blnDivisoPerFornitore is overwritten by RitornaStringaSqlOrdini whenever extra filters are
    ''' passed, and the value persists in the field for later calls.
    ''' </summary>
    Dim blnUsaFiltriGenerali, bnlStampaStagionale, blnDivisoPerFornitore As Boolean

    ''' <summary>
    ''' Returns an order-detail query, one row per order line, limited to the selected stores and
    ''' optional filters. strFiltriAggiuntivi, when not empty, is three semicolon-separated fields:
    ''' order number, horizontal-print flag, split-by-supplier flag. blnStampaOrizzontale is only
    ''' assigned in that case.
    ''' </summary>
    Private Function RitornaStringaSqlOrdini(ByVal strFiltriAggiuntivi As String, ByRef blnStampaOrizzontale As Boolean) As String
        Dim Where As String = ""
        Dim Filtro As String = ""
        Dim sRet, StampaFornitore As String

        StampaFornitore = ""

        ' Each store adds "OrdineT.IDNegozio = '<code>' OR " with single quotes doubled, e.g.
        ' stores A and B give "...= 'A' OR ...= 'B' OR ". The Substring below drops the trailing
        ' four characters " OR ".
        If NegoziClienti.Count <> 0 Then

            For Each ns As String In NegoziClienti
                Where &= "OrdineT.IDNegozio = '" & Replace(ns, "'", "''") & "' OR "
            Next
            ' The store conditions are bracketed as one group so that later " AND " clauses apply
            ' to all of them.
            Where = "WHERE (Desvar.Chiave = N'RAV') AND (" & Where.Substring(0, Where.Length - 4) & ")"

            If blnUsaFiltriGenerali Then
                'Filtri Articolo
                Filtro = mngFiltro.RitornaStringaSql(False, "Standard", "Articolo")
                ' The general filter from mngFiltro is appended as is; it can only reference
                ' tables joined in the FROM below, such as Articolo.
                If Filtro <> "" Then Where &= " AND " & Filtro
            End If

            'Aggiunto per stampa anno/stagione
            If Stagione <> "" And Anno <> "" Then
                If COP.Opzioni <> "" Then COP.Opzioni = vbNewLine
                ' Matches orders of the given year whose season equals Stagione or a paired code:
                ' "A" also matches "I", and any other season also matches "E".
                COP.Opzioni = "Stampa per l'anno " & Anno & " e la stagione " & Stagione
                Where &= " AND (OrdineT.Anno=N'" & Replace(Anno, "'", "''") & "') AND ((OrdineT.Stagione=N'" & Replace(Stagione, "'", "''") & "') OR (OrdineT.Stagione=N'" & IIf(Stagione = "A", "I", "E") & "'))"
            End If

            'Date
            If DTda <> "" Then
                Where &= " AND (OrdineT.DataOrd>='" & Replace(DTda, "'", "''") & "')"
                If COP.Opzioni <> "" Then COP.Opzioni = vbNewLine
                COP.Opzioni = "Stampa dalla data " & DTda & " "
            End If
            ' The time suffix makes the upper bound cover the whole final day, not just its
            ' midnight.
            If DTa <> "" Then
                Where &= " AND (OrdineT.DataOrd<='" & Replace(DTa, "'", "''") & " 23:59:59')"
                If COP.Opzioni <> "" Then COP.Opzioni = vbNewLine
                COP.Opzioni = "Stampa fino alla data " & DTa & " "
            End If


            ' Split and GetValue throw if fewer than three fields are present, and CBool throws on
            ' text that is not a boolean. Nothing here catches these, so they reach the caller.
            If strFiltriAggiuntivi <> "" Then
                StampaFornitore = strFiltriAggiuntivi.Split(CChar(";")).GetValue(0).ToString
                blnStampaOrizzontale = CBool(strFiltriAggiuntivi.Split(CChar(";")).GetValue(1).ToString)

                blnDivisoPerFornitore = CBool(strFiltriAggiuntivi.Split(CChar(";")).GetValue(2).ToString)
                ' The first field filters by OrdineT.NumOrd; an empty first field still lets the
                ' two flags apply.
                If StampaFornitore <> "" Then
                    Where &= " AND (OrdineT.NumOrd=N'" & Replace(StampaFornitore, "'", "''") & "')"
                    If COP.Opzioni <> "" Then COP.Opzioni = vbNewLine
                    COP.Opzioni = "Stampa l'ordine n. " & StampaFornitore & " "
                End If

            End If

            ' When blnDivisoPerFornitore is set, supplier code and name columns are added together
            ' with a LEFT JOIN on Cliente, so orders without a matching supplier are kept.
            ' ImportoAtteso removes the IVA rate from the price: quantity 2 at price 122 with a
            ' rate of 22 gives 2*122*100/122 = 200.
            sRet = "SELECT Negozio.IDNegozio + ' ' + Negozio.Descrizione AS IdNegozio, Negozio.Citta, OrdineT.NumOrd as Numero, OrdineT.DataOrd AS Data, Desvar.Descrizione as TipoCampionario, OrdineT.Anno+OrdineT.Stagione AS Stagione, " & _
                "  OrdineD.Articolo as CodArticolo, OrdineD.Taglia, COALESCE(tblColore.Descrizione,OrdineD.Colore) as Colore, OrdineD.Descrizione AS DescArticolo, OrdineD.Costo * OrdineD.Quantita as Valore, " & _
                " OrdineD.Quantita * OrdineD.Prezzo * 100 / ( 100 + " & IVA & ") AS ImportoAtteso, OrdineD.Quantita as Capi, OrdineD.Costo, OrdineD.Prezzo " & IIf(blnDivisoPerFornitore, " , Cliente.Codice as CodFornitore, Cliente.RagioneSociale as Fornitore  ", " ") & _
                " FROM ( ( ( ( OrdineT INNER JOIN OrdineD ON OrdineT.IDOrdineT = OrdineD.IDOrdineT ) INNER JOIN Negozio ON OrdineT.IDNegozio = Negozio.IDNegozio ) INNER JOIN Desvar ON OrdineT.TipoCampionario = Desvar.Codice ) INNER JOIN Articolo ON OrdineD.IDArticolo=Articolo.IDArticolo " & _
                "INNER JOIN  tblTaglia ON Articolo.Taglia = tblTaglia.Codice INNER JOIN tblColore ON Articolo.Colore = tblColore.Codice) " & _
                IIf(blnDivisoPerFornitore, " LEFT Join Cliente ON OrdineT.Fornitore  = Cliente.Codice ", " ") & _
            Where & " ORDER BY Data, Numero, CodArticolo,tblColore.Sequenza, OrdineD.Colore, tblTaglia.Sequenza, OrdineD.Taglia"

            Return (sRet)
        Else
            ' Empty store list: the caller receives "" and must not run it as a query.
            frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            frmDorvoRio.objCurrentView.UnloadObjectView()
            Return ("")
        End If

    End Function

    ''' <summary>
    ''' Returns the ordered/loaded/sold query. ValorizzaPer, TipoCosto and blnStampaImportoConIva
    ''' are ByRef, so the values parsed here are passed back to the caller. Any failure is rethrown
    ''' wrapped in a single exception with the original as inner exception.
    ''' </summary>
    Private Function RitornaStringaSqlOrdinatoCaricatoVenduto(Optional ByVal strFiltriAggiuntivi As String = "", Optional ByRef ValorizzaPer As String = "disponibilita", Optional ByRef TipoCosto As String = CMPORDINATOVENDUTO, Optional ByRef blnStampaImportoConIva As Boolean = False) As String
        Dim where As String = ""
        Dim Filtro As String = ""
        Dim StampaFornitore As String = ""
        Dim StampaBuoni As Boolean = True
        Dim sRet As String

        Try

            If NegoziClienti.Count <> 0 Then

                For Each ns As String In NegoziClienti
                    where &= "OrdineT.IDNegozio = '" & Replace(ns, "'", "''") & "' OR "
                Next
                ' Unlike the detail query there is no Desvar condition, and no date clause yet;
                ' the season or date condition below is appended with " AND ".
                where = " WHERE (" & where.Substring(0, where.Length - 4) & ")"
            Else
                frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                frmDorvoRio.objCurrentView.UnloadObjectView()
                Return ("")
            End If

            ' The four option values are split from the field strFiltri, and only when
            ' strFiltriAggiuntivi is non-empty. The inner Try swallows parse errors, so any value
            ' not yet assigned keeps its previous or default value. StampaBuoni stays True unless
            ' its field parses as False.
            If strFiltriAggiuntivi <> "" Then

                StampaBuoni = True
                Try
                    ValorizzaPer = strFiltri.Split(CChar(";")).GetValue(0).ToString
                    TipoCosto = strFiltri.Split(CChar(";")).GetValue(1).ToString
                    ' An empty cost type falls back to CMPORDINATOVENDUTO.
                    If TipoCosto = "" Then TipoCosto = CMPORDINATOVENDUTO
                    StampaBuoni = CBool(strFiltri.Split(CChar(";")).GetValue(2).ToString)
                    blnStampaImportoConIva = CBool(strFiltri.Split(CChar(";")).GetValue(3).ToString)
                Catch ex As Exception
                End Try
            End If

            ' Filtro is not merged into where. It is added separately with " AND " in the batch,
            ' with " WHERE " in the final query, and passed to creaTabelleTmpStagione.
            If blnUsaFiltriGenerali Then
                'Filtri Articolo
                Filtro = mngFiltro.RitornaStringaSql(False, "Standard", "Articolo")
            End If

            ' Seasonal mode needs both DTda and DTa in eight-digit form because both are converted
            ' with DateSerial for the cover text. Short or non-numeric strings throw and end in
            ' the wrapping exception.
            If bnlStampaStagionale Then
                If COP.Opzioni <> "" Then COP.Opzioni = vbNewLine
                COP.Opzioni = "Stampa per la stagione " & Anno & Stagione & " dalla data " & DateSerial(CInt(DTda.Substring(0, 4)), CInt(DTda.Substring(4, 2)), CInt(DTda.Substring(6, 2))).ToShortDateString & " alla data " & DateSerial(CInt(DTa.Substring(0, 4)), CInt(DTa.Substring(4, 2)), CInt(DTa.Substring(6, 2))).ToShortDateString & " "
                where &= " AND (OrdineT.Anno=N'" & Replace(Anno, "'", "''") & "') AND ((OrdineT.Stagione=N'" & Replace(Stagione, "'", "''") & "') OR (OrdineT.Stagione=N'" & IIf(Stagione = "A", "I", "E") & "'))"
            Else
                If COP.Opzioni <> "" Then COP.Opzioni = vbNewLine
                ' Non-seasonal mode uses only the upper bound: every order up to the end of DTa,
                ' whatever its season.
                COP.Opzioni = "Stampa alla data " & DateSerial(CInt(DTa.Substring(0, 4)), CInt(DTa.Substring(4, 2)), CInt(DTa.Substring(6, 2))).ToShortDateString & " "
                where &= " AND (OrdineT.DataOrd <= '" & Replace(DTa, "'", "''") & " 23:59:59')"
            End If

            ' Only the cost types "CM", "CA" and "CMP" add a line to the cover; any other value
            ' adds nothing and is not rejected.
            Select Case TipoCosto
                Case "CM"
                    If COP.Opzioni <> "" Then COP.Opzioni = vbNewLine
                    COP.Opzioni = "Calcola i dati in valore al costo del Movimento"

                Case "CA"
                    If COP.Opzioni <> "" Then COP.Opzioni = vbNewLine
                    COP.Opzioni = "Calcola i dati in valore al costo Attuale"

                Case "CMP"
                    If COP.Opzioni <> "" Then COP.Opzioni = vbNewLine
                    COP.Opzioni = "Calcola i dati in valore al costo Medio Ponderato"
            End Select

            ' The batch built next reads #TmpFinale. That table must therefore already exist in
            ' the session that runs it, and this call comes first for that reason.
            creaTabelleTmpStagione(bnlStampaStagionale, False, Filtro, blnStampaImportoConIva, False)

            ' prima tabella per l'ordinato per tipoordine
            sRet = "IF EXISTS (SELECT * FROM tempdb..sysobjects WHERE id=OBJECT_ID('tempdb..#tmpOrdinato')) DROP TABLE #tmpOrdinato" & vbNewLine & _
                   "GO" & vbNewLine & _
                   "SELECT * INTO #tmpOrdinato from (SELECT TOP(100) percent ordinato.IDNegozio,ordinato.IDArticolo,[B]AS BASE,[F] AS FLASH,[I] AS INTEGR,[M] AS [MODA 1]," & _
                                                                               "[N] AS [MODA 2],[P] AS PRONTI,[R] AS RIASS,[T] AS TREND ,[W] AS WEB, " & _
                                                                               "Ordinato, OrdinatoCosto, OrdinatoImportoAtteso, Carico, Scarico, Venduto, " & _
                                                                               "VendutoCostoImponibile, VendutoPrezzoImponibile, PackingList, PackingListCosto, " & _
                                                                               "PackingListImportoAtteso, Disponibilita, DisponibilitaCostoImponibile, " & _
                                                                               "QtaPrecedente, QtaPrecedenteImponibile, QtaScarPrec, ValScarPrec, QtaVendPrec, ValVendPrec, PrzVendPrec" & _
                                                                               "  FROM " & _
                                                                               " (SELECT OrdineT.IDNegozio, OrdineD.IDArticolo, SUM(OrdineD.Quantita) AS Ordinato, OrdineT.TipoCampionario FROM OrdineD INNER JOIN Articolo ON OrdineD.IDArticolo = Articolo.IDArticolo " & _
                                                                               "LEFT OUTER JOIN OrdineT ON OrdineD.IDOrdineT = OrdineT.IDOrdineT " & where & IIf(Filtro = "", "", " AND " & Filtro) & _
                                                                               " GROUP BY OrdineT.IDNegozio, OrdineD.IDArticolo, OrdineT.TipoCampionario)AS Ord " & _
                                                                               "pivot (SUM(Ordinato) FOR TipoCampionario IN ([B],[F],[I],[M],[N],[P],[R],[T],[W],[S])) AS TipoOrdinato " & _
                                                                               " RIGHT OUTER JOIN (SELECT TOP(100) percent  Ord.IDNegozio, Ord.IDArticolo, SUM(Ordinato) AS Ordinato, SUM(OrdinatoCosto) AS OrdinatoCosto, SUM(OrdinatoImportoAtteso) AS OrdinatoImportoAtteso, " & _
                                                                               " SUM(Carico) AS Carico, SUM(Scarico) AS Scarico, SUM(Venduto) AS Venduto, SUM(VendutoCostoImponibile) AS VendutoCostoImponibile," & _
                                                                               "SUM(VendutoPrezzoImponibile) AS VendutoPrezzoImponibile, SUM(PackingList) AS PackingList, SUM(PackingListCosto) as PackingListCosto," & _
                                                                               "SUM(PackingListImportoAtteso) as PackingListImportoAtteso, SUM(Disponibilita) AS Disponibilita, SUM(DisponibilitaCostoImponibile) AS DisponibilitaCostoImponibile, " & _
                                                                               "SUM(QtaPrecedente) AS QtaPrecedente, SUM(QtaPrecedenteImponibile) AS QtaPrecedenteImponibile, " & _
                                                                               "SUM(QtaScarPrec) as QtaScarPrec, SUM(ValScarPrec) as ValScarPrec, SUM(QtaVendPrec) as QtaVendPrec, SUM(ValVendPrec) as ValVendPrec,SUM(PrzVendPrec) as PrzVendPrec " & _
                                                                               "FROM " & _
                                                                               " (SELECT OrdineT.IDNegozio, OrdineD.IDArticolo, SUM(OrdineD.Quantita ) AS Ordinato, SUM(OrdineD.Quantita * OrdineD.Costo " & IIf(blnStampaImportoConIva = True, " *( 100 + ISNULL(tblIva.prc_iva," & IVA & "))/100", "") & ") AS OrdinatoCosto," & _
                                                                               "SUM(OrdineD.Quantita * OrdineD.Prezzo " & IIf(blnStampaImportoConIva = True, "", " * 100 / ( 100 + ISNULL(tblIva.prc_iva," & IVA & "))") & ") AS OrdinatoImportoAtteso, 0 AS Carico, 0 AS Scarico, 0 AS Venduto, 0 AS VendutoCostoImponibile, 0 AS VendutoPrezzoImponibile," & _
                                                                               "0 AS PackingList, 0 AS PackingListCosto, 0 AS PackingListImportoAtteso, 0 AS Disponibilita, 0 AS DisponibilitaCostoImponibile, " & _
                                                                               "0 AS QtaPrecedente, 0 AS QtaPrecedenteImponibile, 0 as QtaScarPrec, 0 as ValScarPrec, 0 as QtaVendPrec, 0 as ValVendPrec,0 as PrzVendPrec  " & _
                                                                               "FROM OrdineD INNER JOIN Articolo ON OrdineD.IDArticolo = Articolo.IDArticolo LEFT OUTER JOIN tblIva ON Articolo.Iva = tblIva.cod_iva " & _
                                                                               "LEFT OUTER JOIN OrdineT ON OrdineD.IDOrdineT = OrdineT.IDOrdineT  " & where & IIf(Filtro = "", "", " AND " & Filtro) & _
                                                                               " GROUP BY OrdineT.IDNegozio, OrdineD.IDArticolo " & _
                                                                               " UNION ALL " & _
                                                                               "SELECT  #TmpFinale.IDNegozio,  #TmpFinale.IDArticolo, 0 AS Ordinato, 0 AS OrdinatoCosto, 0 AS OrdinatoImportoAtteso, " & _
                                                                               "SUM(Carico) AS Carico, SUM(Scarico) AS Scarico, SUM(Venduto) AS Venduto, SUM(VendutoCosto) AS VendutoCostoImponibile," & _
                                                                               "SUM(VendutoPrezzo) AS VendutoPrezzoImponibile, SUM(PackingList) AS PackingList, SUM(PackingListCosto) as PackingListCosto, " & _
                                                                               "SUM(PackingListImportoAtteso) as PackingListImportoAtteso, SUM(Disponibilita) AS Disponibilita, " & _
                                                                               "SUM(DisponibilitaCosto) AS DisponibilitaCostoImponibile, SUM(ISNULL(DispPrecedente,0)) - SUM(ISNULL(VendutoPrecedente,0)) AS QtaPrecedente," & _
                                                                               "SUM(DispPrecedenteCosto) - SUM(VendutoPrecedenteCosto) AS QtaPrecedenteImponibile, SUM(QtaScarPrec) as QtaScarPrec,SUM(ValScarPrec) as ValScarPrec," & _
                                                                               " SUM(QtaVendPrec) as QtaVendPrec, SUM(ValVendPrec) as ValVendPrec,SUM(PrzVendPrec) as PrzVendPrec  " & _
                                                                               "FROM #TmpFinale GROUP BY #TmpFinale.IDNegozio, #TmpFinale.IDArticolo) As Ord " & _
                                                                               " GROUP BY Ord.IDNegozio,Ord.IDArticolo) as Ordinato ON Ordinato.IDNegozio=TipoOrdinato.IDNegozio AND Ordinato.IDArticolo=TipoOrdinato.IDArticolo ORDER BY IDNegozio,IDArticolo) AS TB" & vbNewLine & _
                   "GO" & vbNewLine

            ' The batch drops and recreates #tmpOrdinato. Order quantities per store, article and
            ' TipoCampionario are pivoted into columns B, F, I, M, N, P, R, T and W, renamed BASE,
            ' FLASH and so on. The totals side joined on the right unions order sums with sums
            ' from #TmpFinale, so articles that have movement but no orders still appear, with
            ' NULL pivot columns. With blnStampaImportoConIva set, costs are grossed up by
            ' (100+rate)/100 and prices left as they are. Otherwise costs stay net and prices are
            ' divided by (100+rate)/100, using tblIva.prc_iva per article or IVA when that is
            ' missing.
            Dim sConn As New Microsoft.SqlServer.Management.Common.ServerConnection(SQLDatabase.getDefaultOpenConnection)

            ' The script contains GO separators, which SMO's ServerConnection.ExecuteNonQuery
            ' splits into separate batches. #tmpOrdinato is session-local, so the query returned
            ' below only works on the session that ran this script.
            sConn.ExecuteNonQuery(sRet)
            ' da recuperare le info dalla tabella temporanea
            Dim SelColoreTaglia, GroupByColoreTaglia, OrderByColoreTaglia As String
            ' Colour and size are always part of the selection, grouping and ordering; the three
            ' strings must change together to keep the SELECT, GROUP BY and ORDER BY consistent.
            SelColoreTaglia = "Articolo.Colore, Articolo.Taglia,"
            GroupByColoreTaglia = "Articolo.Colore, Articolo.Taglia,"
            OrderByColoreTaglia = ", Colore, Taglia"

            ' Each optional column added to the SELECT under a flag (Fascia, Reparto, Gruppo,
            ' Famiglia) has a matching join and GROUP BY entry under the same flag. Adding one
            ' without the others makes SQL Server reject the query. Article averages are computed
            ' per Articolo and Fascia and rejoined, so every IDArticolo sharing those two values
            ' gets the same averaged cost, price and CMP. With StampaBuoni, HAVING keeps only
            ' groups whose summed Ordinato is above zero.
            sRet = "SELECT Articolo.Articolo, Articolo.Descrizione AS DescArticolo, " & SelColoreTaglia & _
                    " AVG(Articolo.Prezzo) AS Prezzo, AVG(Articolo.Costo) AS Costo, AVG(Articolo.CMP) AS CMP, Negozio.IDNegozio, Negozio.Descrizione AS DescNegozio, Negozio.Citta, Articolo.Marchio, tblMarchio.Descrizione AS DescMarchio, " & _
                    IIf(DisabilitaTagliaColore = True, "", " Articolo.Fascia, tblFascia.Descrizione AS DescFascia, ") & _
                    IIf(DisabilitaReparto = True, "", "Articolo.Reparto, tblReparto.Descrizione AS DescReparto, ") & _
                    IIf(DisabilitaGruppo = True, "", " Articolo.Gruppo, tblGruppo.Descrizione AS DescGruppo, ") & _
                    IIf(strDettaglioFinoA = "Famiglia", "Articolo.Famiglia, tblFamiglia.Descrizione AS DescFamiglia, ", "") & _
                    " SUM(BASE) AS BASE,SUM(FLASH) AS FLASH,SUM(INTEGR) AS INTEGR,SUM([MODA 1]) AS [MODA 1],SUM([MODA 2]) AS [MODA 2],SUM(PRONTI) AS PRONTI,SUM(RIASS) AS RIASS,SUM(TREND) AS TREND ,SUM(WEB) AS WEB , " & _
                    "SUM(Ordinato) AS Ordinato, SUM(OrdinatoCosto) AS OrdinatoCosto, SUM(OrdinatoImportoAtteso) AS OrdinatoCosto, SUM(OrdinatoImportoAtteso) AS OrdinatoImportoAtteso, SUM(Carico) AS Carico, SUM(Scarico) AS Scarico, SUM(Venduto) AS Venduto, " & _
                    "SUM(VendutoCostoImponibile) AS VendutoCostoImponibile, SUM(VendutoPrezzoImponibile) AS VendutoPrezzoImponibile, SUM(PackingList) AS PackingList, SUM(PackingListCosto) as PackingListCosto," & _
                    "SUM(PackingListImportoAtteso) as PackingListImportoAtteso, " & _
                    " SUM(Disponibilita) AS Disponibilita, SUM(DisponibilitaCostoImponibile) AS DisponibilitaCostoImponibile, SUM(QtaPrecedente) AS QtaPrecedente, SUM(QtaPrecedenteImponibile) AS QtaPrecedenteImponibile, " & _
                     " sum(QtaScarPrec) as QtaScarPrec, sum(ValScarPrec) as ValScarPrec, sum(QtaVendPrec) as QtaVendPrec, sum(ValVendPrec) as ValVendPrec, sum(PrzVendPrec) as PrzVendPrec" & _
                " FROM  [#tmpOrdinato] INNER JOIN Negozio ON Negozio.IDNegozio = [#tmpOrdinato].IDNegozio INNER JOIN " & _
                " (SELECT Articolo.IDArticolo, Articolo.Articolo, Articolo.Descrizione, Articolo.Taglia, Articolo.Colore, " & _
                "Articolo.Modello, Articolo.Continuativo, Articolo.StampaInStagione, Articolo.Marchio, Articolo.Reparto, " & _
                "Articolo.Gruppo, Articolo.Fascia, Articolo.Famiglia, Articolo.Tipologia, Articolo.Sesso, Articolo.Anno, " & _
                "Articolo.Stagione,Articolo.Azione, AVGArticolo.Costo, AVGArticolo.Prezzo, AVGArticolo.CMP FROM Articolo INNER JOIN " & _
                " (SELECT Articolo, Fascia, AVG(Costo" & IIf(blnStampaImportoConIva = True, " * ( 100 + ISNULL(tblIva.prc_iva," & IVA & "))/100", "") & ") AS Costo, AVG(Prezzo " & IIf(blnStampaImportoConIva = True, "", " * 100 / ( 100 + ISNULL(tblIva.prc_iva," & IVA & "))") & ") AS Prezzo, AVG(CMP" & IIf(blnStampaImportoConIva = True, " * ( 100 + ISNULL(tblIva.prc_iva," & IVA & "))/100", "") & ") AS CMP FROM Articolo AS Articolo_1 LEFT OUTER JOIN tblIva ON Articolo_1.Iva = tblIva.cod_iva GROUP BY Articolo, Fascia) AS AVGArticolo ON Articolo.Articolo = AVGArticolo.Articolo AND Articolo.Fascia = AVGArticolo.Fascia) AS Articolo " & _
                " ON [#tmpOrdinato].IDArticolo = Articolo.IDArticolo " & _
                IIf(DisabilitaGruppo = True, "", " LEFT OUTER JOIN  tblGruppo ON Articolo.Gruppo = tblGruppo.Codice ") & _
                IIf(DisabilitaReparto = True, "", " LEFT OUTER JOIN  tblReparto ON Articolo.Reparto = tblReparto.Codice ") & _
                IIf(DisabilitaTagliaColore = True, "", "LEFT OUTER JOIN  tblFascia ON Articolo.Fascia = tblFascia.Codice ") & _
                " LEFT OUTER JOIN  tblMarchio ON Articolo.Marchio = tblMarchio.Codice " & _
                IIf(strDettaglioFinoA = "Famiglia", " LEFT OUTER JOIN  tblFamiglia ON Articolo.Famiglia = tblFamiglia.Codice ", " ") & _
            " " & IIf(Filtro = "", "", " WHERE " & Filtro) & _
                " GROUP BY Negozio.IDNegozio, Negozio.Descrizione, Articolo.Articolo, " & GroupByColoreTaglia & " Negozio.Citta, Articolo.Marchio, tblMarchio.Descrizione, " & _
                IIf(DisabilitaTagliaColore = True, "", "Articolo.Fascia, tblFascia.Descrizione, ") & _
                IIf(DisabilitaReparto = True, "", "Articolo.Reparto, tblReparto.Descrizione, ") & _
                IIf(DisabilitaGruppo = True, "", " Articolo.Gruppo, tblGruppo.Descrizione, ") & _
                " Articolo.Descrizione " & IIf(strDettaglioFinoA = "Famiglia", ", Articolo.Famiglia, tblFamiglia.Descrizione ", "") & _
                IIf(StampaBuoni = True, " HAVING SUM (Ordinato)>0 ", "") & _
                " ORDER BY Citta,IdNegozio, Marchio" & IIf(DisabilitaReparto = True, "", ",Reparto") & IIf(DisabilitaGruppo = True, "", ",Gruppo") & ",DescArticolo,Articolo" & OrderByColoreTaglia

            Return (sRet)


        Catch ex As Exception
            ' Every failure, including date parsing and SQL errors from the temp-table script,
            ' reaches the caller as this exception with the cause kept as inner exception.
            Throw New Exception("Errore nella preparazione per la stampa Ordinato/Venduto", ex)
        End Try

    End Function

End Class
