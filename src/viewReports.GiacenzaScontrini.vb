' Builds the SQL text for two reports: stock per shop and article from the Giacenza table, and
' receipt lines from ScontrinoT and ScontrinoD. Each function splits a semicolon-separated option
' string into positional fields and turns them into flags and sort choices. Each builds an OR
' filter from the shop codes in NegoziClienti and, when blnUsaFiltriGenerali is set, adds text
' from FiltroManager.RitornaStringaSql. Each writes descriptive text into COP.Opzioni. With
' bTgColore set, the stock report first runs a script on the default connection that fills
' #tmpArticolo, and the returned query joins that table.
Partial Public Class viewReports
    Inherits viewBase

    ''' <summary>
    ''' Compared with "GiacenzaClientReparto" and "GiacenzaClientFascia" to add the reparto or
    ''' fascia columns, joins, GROUP BY terms and sort keys; any other value yields the '-'
    ''' placeholder columns instead.
    ''' </summary>
    Public tipo As String

    ''' <summary>
    ''' Option fields by index: 0 is the sort field, 1 is the direction text appended after each
    ''' sort column, 2 is Boolean text, and 3 is an integer written back through scortaminima. For
    ''' example "Venduto;DESC;True;5" sorts by TotVenduto DESC then TotDisponibilita DESC, keeps
    ''' zero-stock rows and sets scortaminima to 5.
    ''' </summary>
    Private Function RitornaStringaSqlGiacenzaClient(ByVal strFiltriAggiuntivi As String, Optional ByRef scortaminima As Integer = 0) As String
        ' ricostruisco la stringa di query
        Dim fF As New FiltroManager
        Dim strSQL As String = ""
        Dim sFiltroNegozio As String = "", StrFiltri As String = ""
        Dim StrGiacenzaTot As String = ""
        Dim StrColonne As String = ""
        Dim StrCaricoScarico As String = ""
        Dim strCampiGiacenza As String
        Dim strSempreMaiVenduti As String = ""
        Dim JoinTotArticoli As String = ""
        ' When True, both HAVING clauses that drop zero-stock groups are left out, so articles
        ' with no stock are listed.
        Dim blnEscludiGiacenzeConValoreZero As Boolean = False
        ' GROUP BY article columns: with bTgColore they include colour, size, year and season so
        ' each variant is its own row; otherwise only code and description, so variants merge.
        Dim strQueryArticoliUnivoci As String
        ' Stays empty unless the temp-table script runs without an exception.
        Dim strColoreJoin As String = ""
        If NegoziClienti.Count() <> 0 Then
            sFiltroNegozio = " WHERE "
            For Each strNegozio In NegoziClienti
                ' Single quotes in a shop code are doubled so the code stays one SQL literal.
                sFiltroNegozio += "IDNegozio = '" & Replace(strNegozio, "'", "''") & "' OR "
            Next
            ' For shops A and B the loop gives " WHERE IDNegozio = 'A' OR IDNegozio = 'B' OR ",
            ' and cutting 3 characters leaves a trailing space before the next clause.
            sFiltroNegozio = sFiltroNegozio.Substring(0, sFiltroNegozio.Length - 3) 'con questa sottostringa tolgo l'ultima OR messa in più dal ciclo

            If strFiltriAggiuntivi <> "" Then
                'qui mette l'ordinamento
                Dim arrString() As String = strFiltriAggiuntivi.Split(Char.Parse(";"))

                'Mette il tipo di ordinamento Venduto, disponibilità o percentuale(0,1,2) e lo stato di ordinamento decrescente o crescente(1° e 2°), il secondo ;
                Dim descStatoOrdinamento As String = ""
                Dim campoOrdinamento As String = ""
                ' If the string has fewer than 2 or 4 fields, GetValue throws and the catch leaves
                ' the direction empty or scortaminima unchanged. Index 1 is read first, so a
                ' missing index 3 alone still keeps the direction.
                Try
                    descStatoOrdinamento = arrString.GetValue(1).ToString
                    Integer.TryParse(arrString.GetValue(3).ToString, scortaminima)
                Catch ex As Exception

                End Try
                ' Split on a non-empty string always returns at least one element, so index 0
                ' needs no guard.
                campoOrdinamento = arrString.GetValue(0).ToString
                ' Index 2 is parsed after the Select inside this Try, so a two-field string still
                ' gets its sort while the zero-stock flag stays False.
                Try
                    ' StrFiltri holds the ORDER BY tail on the aggregated Tot* columns; StrColonne
                    ' holds the same order on the temp-table columns and is used only on the
                    ' bTgColore path.
                    Select Case campoOrdinamento
                        Case "Venduto"
                            StrFiltri = ", TotVenduto " & descStatoOrdinamento & ", TotDisponibilita " & descStatoOrdinamento
                            StrColonne = ", Venduto " & descStatoOrdinamento & ", Disponibilita  " & descStatoOrdinamento
                            If COP.Opzioni <> "" Then COP.Opzioni = vbNewLine
                            COP.Opzioni = "Stampa ordinata per Venduto "
                        Case "Percentuale"
                            StrFiltri = ", TotPercentuale " & descStatoOrdinamento & ", TotDisponibilita " & descStatoOrdinamento & ", TotVenduto " & descStatoOrdinamento
                            StrColonne = ", Percentuale  " & descStatoOrdinamento & ", Venduto " & descStatoOrdinamento & ", Disponibilita  " & descStatoOrdinamento
                            COP.Opzioni = "Stampa ordinata per percentuale del venduto "
                        Case "Disponibilita"
                            StrFiltri = ", TotDisponibilita " & descStatoOrdinamento & ", TotVenduto " & descStatoOrdinamento
                            StrColonne = ", Disponibilita  " & descStatoOrdinamento & ", Venduto " & descStatoOrdinamento
                            If COP.Opzioni <> "" Then COP.Opzioni = vbNewLine
                            COP.Opzioni = "Stampa ordinata per Disponibilità "
                        ' Any unrecognised field, including an empty one, sorts by description
                        ' then article code and leaves StrColonne empty.
                        Case Else
                            StrFiltri = ", Articolo.Descrizione, Articolo.Articolo"
                            If COP.Opzioni <> "" Then COP.Opzioni = vbNewLine
                            COP.Opzioni = "Stampa ordinata per Descrizione articolo "
                    End Select
                    If descStatoOrdinamento <> "" Then COP.Opzioni = " decrescente " 'perchè la stringa è vuota se NON è decrescente
                    'con questo mette se dobbiamo vedere merce che ha giacenza 0
                    Boolean.TryParse(arrString.GetValue(2).ToString, blnEscludiGiacenzeConValoreZero)
                Catch ex As Exception

                End Try
            End If

            ' The cover text is set after the option parsing, so it reflects the flag read at
            ' index 2.
            If blnEscludiGiacenzeConValoreZero Then
                If COP.Opzioni <> "" Then COP.Opzioni = vbNewLine
                COP.Opzioni = "Stampa include gli articoli con giacenza a 0"
            End If

            'QUESTO PER IL SINGOLO ARTICOLO!!!!
            If blnUsaFiltriGenerali Then
                With fF
                    ' The returned condition text is placed right after the last join, both in the
                    ' temp-table script and in the main query.
                    Dim strAddG As String = .RitornaStringaSql(True, "Standard", "Articolo")
                    If strAddG <> "" Then
                        StrGiacenzaTot = strAddG
                    End If
                End With
            End If

            ' Stagione joins Anno and Stagione: '00C' becomes 'CCC', season 'A' becomes 'I' and
            ' 'P' becomes 'E'; for example Anno '23' with Stagione 'A' gives '23I'.
            If bTgColore Then
                strCampiGiacenza = "Articolo.Articolo, Articolo.Descrizione AS DescArticolo, Articolo.Taglia, Articolo.Colore, " & _
                "CASE (Articolo.Anno + Articolo.Stagione) WHEN '00C' THEN 'CCC' ELSE (Articolo.Anno + (CASE Articolo.Stagione WHEN 'A' THEN 'I' WHEN 'P' THEN  'E' ELSE " & _
                "Articolo.Stagione END)) END AS Stagione, "

                'creo la tabella temporanea 
                strQueryArticoliUnivoci = "Articolo.Articolo, Articolo.Descrizione, Articolo.Colore, Articolo.Taglia, Articolo.Anno, Articolo.Stagione, "
                ' The colour path always sorts by article code; for a Venduto sort StrFiltri
                ' becomes " , Articolo.Articolo , TotVenduto DESC, TotDisponibilita DESC".
                If Not StrFiltri.Contains("Articolo.Articolo") Then
                    StrFiltri = " , Articolo.Articolo " & StrFiltri
                End If
                ' The script drops any existing #tmpArticolo, then sums Giacenza per shop and
                ' IDArticolo. It regroups those sums per shop and article code across variants,
                ' and right-joins them back to each Articolo row with that code. Each size or
                ' colour thus carries its whole article's Venduto and Disponibilita. The GO lines
                ' separate batches, which ServerConnection.ExecuteNonQuery accepts. Unless zero
                ' stock is included, groups whose movement columns sum to 0 are dropped.
                strSQL = "IF EXISTS (SELECT * FROM tempdb..sysobjects WHERE id=OBJECT_ID('tempdb..#tmpArticolo')) DROP TABLE #tmpArticolo" & vbCrLf & _
                   "GO" & vbCrLf & _
                   "SELECT TotArt.IDNegozio,Articolo.IDArticolo, MAX(TotArt.Ordinato) as Ordinato, MAX(TotArt.PackingList) AS PackingList, MAX(Disponibilita) AS Disponibilita, MAX(TotArt.Venduto) AS Venduto " & _
                                     "into #tmpArticolo FROM  Articolo RIGHT OUTER JOIN " & _
                          "((SELECT TB.IDNegozio, SUM(TB.Ordinato) AS Ordinato, SUM(TB.PackingList) AS PackingList, SUM(TB.Disponibilita) AS Disponibilita, SUM(TB.Venduto) AS Venduto, Articolo.Articolo " & _
                          "FROM (SELECT IDNegozio, IDArticolo, SUM(Ordinato) AS Ordinato, SUM(PackingList) AS PackingList, SUM(CaricoBolleServer + CaricoBolleClient + CaricoRettifica) AS Carico, " & _
                          "SUM(ScaricoBolleServer + ScaricoBolleClient + ScaricoRettifica) AS Scarico, " & _
                          "SUM(PackingList + CaricoBolleServer + CaricoBolleClient + CaricoRettifica + (ScaricoBolleServer + ScaricoBolleClient + ScaricoRettifica)) AS Disponibilita," & _
                          "SUM (-CaricoScontriniServer - CaricoScontriniClient - ScaricoScontriniServer - ScaricoScontriniClient) AS Venduto " & _
                          "FROM Giacenza " & sFiltroNegozio & _
                          "  GROUP BY IDNegozio, IDArticolo " & _
              IIf(blnEscludiGiacenzeConValoreZero, "", " HAVING SUM(PackingList + CaricoBolleServer + CaricoBolleClient + CaricoRettifica + ScaricoBolleServer + ScaricoBolleClient + ScaricoRettifica + CaricoScontriniServer + CaricoScontriniClient + ScaricoScontriniServer + ScaricoScontriniClient)<>0 ") & ") AS TB " & _
                          " LEFT OUTER JOIN Articolo ON TB.IDArticolo = Articolo.IDArticolo " & _
                          "GROUP BY TB.IDNegozio, Articolo.Articolo)) AS TotArt ON Articolo.Articolo = TotArt.Articolo " & StrGiacenzaTot & " " & _
                          "GROUP BY TotArt.IDNegozio,Articolo.IDArticolo" & vbCrLf & _
                          "GO" & vbCrLf
                ' If the script throws, the three join strings are cleared and the main query runs
                ' without the article-level columns. StrFiltri keeps the Articolo.Articolo prefix.
                Try
                    ' #tmpArticolo is a local temp table, so the returned query that joins it
                    ' depends on it existing in the session that runs it.
                    Dim srvConnection As New Microsoft.SqlServer.Management.Common.ServerConnection(fendalia.common.SQLDatabase.getDefaultOpenConnection())
                    srvConnection.ExecuteNonQuery(strSQL)

                    'vado a fare il join su ora grazie alla tabella temporanea
                    strColoreJoin = " LEFT OUTER JOIN #tmpArticolo ON TB.IdNegozio=#tmpArticolo.IDNegozio AND TB.IDArticolo=#tmpArticolo.IDArticolo "

                    ' The sort tail for a Venduto DESC sort becomes ", Venduto DESC, Disponibilita
                    ' DESC , Articolo.Articolo , TotVenduto DESC, TotDisponibilita DESC,
                    ' Articolo.Colore, Articolo.Taglia".
                    StrFiltri = StrColonne & StrFiltri & ", Articolo.Colore, Articolo.Taglia"
                    ' The CASE returns 0 when the article's Disponibilita is 0, so the percentage
                    ' never divides by zero.
                    JoinTotArticoli = ", MAX(#tmpArticolo.Venduto) AS Venduto, MAX (#tmpArticolo.Disponibilita) AS Disponibilita, case MAX (#tmpArticolo.Disponibilita) when 0 THEN 0 else MAX (#tmpArticolo.Venduto)/MAX (#tmpArticolo.Disponibilita)*100 END AS Percentuale "
                Catch ex As Exception
                    strColoreJoin = ""
                    StrColonne = ""
                    JoinTotArticoli = ""
                End Try
            Else
                ' Without colour rows, Taglia and Colore become '-', and Stagione is wrapped in
                ' MAX because Anno and Stagione are not in this branch's GROUP BY.
                strCampiGiacenza = "Articolo.Articolo, Articolo.Descrizione AS DescArticolo, '-' as Taglia,'-' as Colore, " & _
          "CASE MAX(Articolo.Anno + Articolo.Stagione) WHEN '00C' THEN 'CCC' ELSE MAX(Articolo.Anno + (CASE Articolo.Stagione WHEN 'A' THEN 'I' WHEN 'P' THEN  'E' ELSE " & _
          "Articolo.Stagione END)) END AS Stagione, "
                ' The trailing comma joins this list to the Marchio column that follows in the
                ' GROUP BY.
                strQueryArticoliUnivoci = "Articolo.Articolo, Articolo.Descrizione,"
            End If

            ' TB computes, per Giacenza row of the chosen shops, Carico, Scarico, Disponibilita
            ' (PackingList plus carico and scarico columns) and Venduto (the negated sum of the
            ' four scontrini columns). Rows are summed per shop and article group, and
            ' TotPercentuale is 0 when TotDisponibilita is 0. The nested RIGHT OUTER JOINs close
            ' with the ON clauses after TB. Gruppo, reparto, fascia and ordered columns follow
            ' CFGManager and tipo. Unless zero stock is included, groups where Disponibilita minus
            ' Venduto sums to 0 are dropped.
            strSQL = "SELECT " & strCampiGiacenza & " AVG(Articolo.Prezzo) AS Prezzo, TB.IDNegozio, Negozio.Descrizione AS DescNegozio, Negozio.Citta, Articolo.Marchio, " & _
            "tblMarchio.Descrizione AS DescMarchio, " & _
            If(Manager.CFGManager.DisabilitaGruppo, "", " Articolo.Gruppo, tblGruppo.Descrizione AS DescGruppo, ") & _
                If(tipo = "GiacenzaClientReparto", " Articolo.Reparto, tblReparto.Descrizione AS DescReparto, ", " '-' AS Reparto, '' AS DescReparto, ") & _
                If(tipo = "GiacenzaClientFascia", " Articolo.Fascia, tblFascia.Descrizione AS DescFascia, ", " '-' AS Fascia, '' AS DescFascia, ") & _
                If(Manager.CFGManager.RptOrdinatoGiacenzaClient, "SUM (TB.Ordinato) AS TotOrdinato, ", "") & _
                "SUM(TB.PackingList) AS TotPackingList, SUM(TB.Carico) AS TotCarico, SUM(TB.Scarico) AS TotScarico, SUM(TB.Disponibilita) AS TotDisponibilita, " & _
                " SUM(TB.Venduto) AS TotVenduto, case SUM(TB.Disponibilita) when 0 THEN 0 else SUM(TB.Venduto)/SUM(TB.Disponibilita)*100 END as TotPercentuale " & JoinTotArticoli & _
                "FROM tblGruppo RIGHT OUTER JOIN tblMarchio RIGHT OUTER JOIN Negozio INNER JOIN " & _
                " ( SELECT Giacenza.IDNegozio, Giacenza.IDArticolo, Ordinato, PackingList, CaricoBolleServer + CaricoBolleClient + CaricoRettifica AS Carico, " & _
                "ScaricoBolleServer + ScaricoBolleClient + ScaricoRettifica AS Scarico, PackingList + CaricoBolleServer + CaricoBolleClient + CaricoRettifica + " & _
                "(ScaricoBolleServer + ScaricoBolleClient + ScaricoRettifica) AS Disponibilita, -CaricoScontriniServer - CaricoScontriniClient - ScaricoScontriniServer " & _
                "- ScaricoScontriniClient AS Venduto   FROM Giacenza LEFT OUTER JOIN Articolo ON Giacenza.IdArticolo=Articolo.IDArticolo " & sFiltroNegozio & ") AS TB " & strColoreJoin & _
                " INNER JOIN Articolo ON TB.IDArticolo = Articolo.IDArticolo ON Negozio.IDNegozio = TB.IDNegozio " & _
                " ON tblMarchio.Codice = Articolo.Marchio " & _
                " ON tblGruppo.Codice = Articolo.Gruppo " & _
                If(tipo = "GiacenzaClientFascia", " LEFT OUTER JOIN tblFascia ON Articolo.Fascia = tblFascia.Codice ", "") & _
                If(tipo = "GiacenzaClientReparto", " LEFT OUTER JOIN tblReparto ON Articolo.Reparto=tblReparto.Codice ", "") & _
                StrGiacenzaTot & _
                "GROUP BY TB.IDNegozio, " & strQueryArticoliUnivoci & " Articolo.Marchio,  tblMarchio.Descrizione , " & _
                If(Manager.CFGManager.DisabilitaGruppo, "", " Articolo.Gruppo, tblGruppo.Descrizione, ") & _
                If(tipo = "GiacenzaClientFascia", "Articolo.Fascia,  tblFascia.Descrizione,", "") & _
                If(tipo = "GiacenzaClientReparto", " Articolo.Reparto,  tblReparto.Descrizione,", "") & _
                "Negozio.Descrizione, Negozio.Citta " & _
                IIf(blnEscludiGiacenzeConValoreZero, "", " HAVING (SUM(TB.Disponibilita - TB.Venduto))<>0 ") & _
                "ORDER BY TB.IDNegozio, Articolo.Marchio " & _
                If(tipo = "GiacenzaClientReparto", ", Articolo.Reparto", "") & _
                If(tipo = "GiacenzaClientFascia", ", Articolo.Fascia", "") & If(Manager.CFGManager.DisabilitaGruppo, "", ", Articolo.Gruppo ") & _
                StrFiltri
            ' The query always starts ORDER BY TB.IDNegozio, Articolo.Marchio, followed by the
            ' optional reparto, fascia and gruppo keys and then the option-driven tail.
            Return strSQL
        Else
            ' With no shop selected the user gets a message, the current view is unloaded and the
            ' caller receives an empty string.
            frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            frmDorvoRio.objCurrentView.UnloadObjectView()
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Field 0 is the cash register, returned through strCassa; fields 1 to 9 are Boolean texts,
    ''' with field 8 returned through blnVisualizzaPercentualeSconto. For "3;True;False;True" the
    ''' read of field 4 throws, so fields 4 to 9 keep their defaults.
    ''' </summary>
    Private Function RitornaStringaSqlScontrini(ByVal strFiltriAggiuntivi As String, ByRef strCassa As String, ByRef blnVisualizzaPercentualeSconto As Boolean) As String
        ' ricostruisco la stringa di query
        Dim fF As New FiltroManager
        Dim strSQL As String = "", sFiltroNegozio As String = "", StrFiltri As String = "", StrGiacenzaTot As String = ""
        Dim blnConsideraPezzoDoppio As Boolean = False
        Dim blnFiltraCassa As Boolean = False
        Dim blnUsaSoloScontriniConIDOperatore As Boolean = False
        Dim strJoinScontriniSingoli As String = ""
        Dim strPESO As String
        Dim blnScontriniSingoli As Boolean = False
        Dim blnfiltranoora As Boolean = False
        ' Both cash-receipt flags default to True, and when they are equal no NumeroScontrinoCassa
        ' condition is added.
        Dim blnFiltraScontriniCassa As Boolean = True
        Dim blnFiltraScontriniNonCassa As Boolean = True
        Dim blnSoloRitiroOriginale As Boolean = False

        If strFiltriAggiuntivi <> "" Then
            Dim arrString() As String = strFiltriAggiuntivi.Split(Char.Parse(";"))
            ' Fields are parsed in order, so the first missing index stops parsing and leaves
            ' every later flag at its initial value.
            Try
                strCassa = arrString.GetValue(0).ToString
                Boolean.TryParse(arrString.GetValue(1).ToString, blnfiltranoora)
                Boolean.TryParse(arrString.GetValue(2).ToString, blnScontriniSingoli)
                Boolean.TryParse(arrString.GetValue(3).ToString, blnConsideraPezzoDoppio)
                Boolean.TryParse(arrString.GetValue(4).ToString, blnFiltraScontriniCassa)
                Boolean.TryParse(arrString.GetValue(5).ToString, blnFiltraScontriniNonCassa)
                Boolean.TryParse(arrString.GetValue(6).ToString, blnUsaSoloScontriniConIDOperatore)
                Boolean.TryParse(arrString.GetValue(7).ToString, blnFiltraCassa)
                Boolean.TryParse(arrString.GetValue(8).ToString, blnVisualizzaPercentualeSconto)
                Boolean.TryParse(arrString.GetValue(9).ToString, blnSoloRitiroOriginale)
            Catch ex As Exception

            End Try
        End If

        If Not blnUsaSoloScontriniConIDOperatore Then blnSoloRitiroOriginale = False 'Se non ho l'operatore non posso far vedere il ritiro


        ' The subquery keeps receipts whose signed quantity sums to 1, with RES lines counted
        ' negative, or as zero when only the original sale counts. A sale of 2 with a return of 1
        ' gives 1 and is kept. With blnSoloRitiroOriginale it gives 2 and is dropped. With the
        ' operator option, COUNT(IDOperatore) counts only non-null values, so every line needs an
        ' operator. The text ends in INNER JOIN, ready for Articolo.
        If blnScontriniSingoli Then
            'Aggiunge la query che crea il giro dell'articolo medesimo per una determinata fatture
            strJoinScontriniSingoli = " (SELECT IDScontrinoTServer AS CodiceDocumentoSingolo FROM ScontrinoD AS ScontrinoD_1 " & _
                                       "GROUP BY IDScontrinoTServer  HAVING (SUM(CASE WHEN ScontrinoD_1.TipoAzione = 'RES' THEN  " & _
                                       If(blnSoloRitiroOriginale, "0", "-1") & " * ScontrinoD_1.Quantita ELSE ScontrinoD_1.Quantita END) = 1) " & _
                                       If(blnUsaSoloScontriniConIDOperatore, " AND (COUNT(IDOperatore) = COUNT(IDScontrinoTServer)) ", "") & _
                                       ") AS ScontriniVenditaSingola ON ScontrinoT.IDScontrinoTServer = ScontriniVenditaSingola.CodiceDocumentoSingolo INNER JOIN "
            'Aggiunge la copertinina nel caso avessi bisogno di spiegare qualcosa all'utente
            If COP.Opzioni <> "" Then COP.Opzioni = vbNewLine
            COP.Opzioni = "Stampa per i soli scontrini con un singolo importo"
        End If
        ' With Peso applied, a line of Quantita 1 and Peso 2 yields Qta 2, or -2 for a RES line.
        strPESO = If(blnConsideraPezzoDoppio, " * ScontrinoD.Peso", "")
        If blnConsideraPezzoDoppio Then
            'Qui diamo un'indicazione al cliente se ha optato per la modalità Completo
            If COP.Opzioni <> "" Then COP.Opzioni = vbNewLine
            COP.Opzioni = "Considera il numero dei capi spezzati venduti per articolo Completo"
        End If
        Dim StrFiltroData As Date
        'filtro per i negozi client
        If NegoziClienti.Count() <> 0 Then
            For Each strNegozio In NegoziClienti
                sFiltroNegozio += "ScontrinoT.IDNegozio = '" & Replace(strNegozio, "'", "''") & "' OR "
            Next
            ' Receipts whose SyncCS ends in 'ELI' or equals 'CAN' are excluded. StrFiltri and
            ' StrGiacenzaTot are still empty here, and cutting 4 characters removes the last " OR
            ' ", giving "(ScontrinoT.IDNegozio = 'A' OR ScontrinoT.IDNegozio = 'B')".
            strSQL = " WHERE (ScontrinoT.SyncCS NOT LIKE '%ELI' AND ScontrinoT.SyncCS<>'CAN') AND " & StrFiltri & StrGiacenzaTot & " (" & sFiltroNegozio.Substring(0, sFiltroNegozio.Length - 4) & ")"

            ' Both branches add the same condition and differ only in the cover text. DTda carries
            ' yyyyMMdd in characters 0 to 7 and an eight-character time from character 9.
            If DTda <> "" Then
                If blnfiltranoora Then
                    strSQL += " AND (ScontrinoT.Data >= '" & DataToString(StringToData(DTda, True), True) & "')"
                    If COP.Opzioni <> "" Then COP.Opzioni = vbNewLine
                    COP.Opzioni = "Stampa dalla data: " & DateSerial(DTda.Substring(0, 4), DTda.Substring(4, 2), DTda.Substring(6, 2)).ToShortDateString() & " dalle ore: " & DTda.Substring(9, 8)
                Else
                    strSQL += " AND (ScontrinoT.Data >= '" & DataToString(StringToData(DTda, True), True) & "')"
                    If COP.Opzioni <> "" Then COP.Opzioni = vbNewLine
                    COP.Opzioni = "Stampa dalla data: " & DateSerial(DTda.Substring(0, 4), DTda.Substring(4, 2), DTda.Substring(6, 2)).ToShortDateString() & " "
                End If
            End If

            ' The end bound mirrors the start bound, using the same text layout for DTa.
            If DTa <> "" Then
                If blnfiltranoora Then
                    strSQL += " AND (ScontrinoT.Data <= '" & DataToString(StringToData(DTa, True), True) & "')"
                    If COP.Opzioni <> "" Then COP.Opzioni = vbNewLine
                    COP.Opzioni = "Stampa fino alla data: " & DateSerial(DTa.Substring(0, 4), DTa.Substring(4, 2), DTa.Substring(6, 2)).ToShortDateString() & " alle ore: " & DTa.Substring(9, 8)
                Else
                    strSQL += " AND (ScontrinoT.Data <='" & DataToString(StringToData(DTa, True), True) & "')"
                    If COP.Opzioni <> "" Then COP.Opzioni = vbNewLine
                    COP.Opzioni = "Stampa fino alla data: " & DateSerial(DTa.Substring(0, 4), DTa.Substring(4, 2), DTa.Substring(6, 2)).ToShortDateString() & " "
                End If
            End If

            ' A filter is added only when exactly one flag is True: receipts with a register
            ' number above 0, or those with none or 0.
            If blnFiltraScontriniCassa <> blnFiltraScontriniNonCassa Then
                If blnFiltraScontriniCassa Then
                    strSQL &= " AND (ScontrinoT.NumeroScontrinoCassa IS NOT NULL AND ScontrinoT.NumeroScontrinoCassa > 0) "
                Else
                    strSQL &= " AND (ScontrinoT.NumeroScontrinoCassa IS NULL OR ScontrinoT.NumeroScontrinoCassa = 0) "
                End If
            End If

            'qui mette il riempimento con i filtri generali
            If blnUsaFiltriGenerali Then
                Dim strWHERE As String
                With fF
                    ' Unlike the stock report, the general filter text is requested with False and
                    ' joined with AND inside the WHERE clause.
                    strWHERE = .RitornaStringaSql(False, "Standard", "Articolo")
                End With
                If strWHERE <> "" Then strSQL += " AND " & strWHERE
            End If

            'qui filtra solo le righe che hanno la CASSA che è stata scelta
            If strCassa <> "" Then
                ' Val reads the leading number of strCassa, so "3a" filters register 3 and
                ' non-numeric text filters register 0.
                strSQL += " AND (ScontrinoT.NumeroCassa = " & Val(strCassa) & ") "
                If COP.Opzioni <> "" Then COP.Opzioni = vbNewLine
                COP.Opzioni = "Stampa solo i dati della cassa " & strCassa
                ' Setting this flag makes the query select and sort by the real NumeroCassa
                ' instead of -1.
                blnFiltraCassa = True
            Else
                ' Without a chosen register, strCassa returns "-1", matching the -1 AS NumeroCassa
                ' column.
                If Not blnFiltraCassa Then strCassa = "-1"
            End If
            'qui ci sta la query generale 
            Dim StrQueryFinale As String
            ' RES lines turn Qta, QtaXPrezzo, QtaXCosto and DeduzioneRiga negative. DeduzioneRiga
            ' is list value minus amount: PrezzoAn 50, Quantita 2, Importo 80 gives 20, or -20 on
            ' a RES line. Operator columns come from the line, come from the line except on RES
            ' lines, or are constants. When strJoinScontriniSingoli is empty, the INNER JOIN goes
            ' straight to Articolo.
            StrQueryFinale = " SELECT ScontrinoT.IDNegozio, Negozio.Descrizione, Negozio.Citta," & If(blnFiltraCassa, " ScontrinoT.NumeroCassa,", "-1 AS NumeroCassa,") & " ScontrinoT.Data,ScontrinoT.IDScontrinoTServer, ScontrinoT.IDScontrinoTClient, " & _
                If(blnUsaSoloScontriniConIDOperatore, If(blnSoloRitiroOriginale, " CASE WHEN ScontrinoD.TipoAzione='RES' THEN 0 ELSE ScontrinoD.IDOperatore END AS IDOperatore, CASE WHEN ScontrinoD.TipoAzione='RES' THEN '[no op.]' ELSE ISNULL(Operatore.Commesso,'[no op.]') END  AS NomeOperatore, ", "ScontrinoD.IDOperatore, ISNULL(Operatore.Commesso,'[no op.]') as NomeOperatore, "), "0 AS IDOperatore, '' AS NomeOperatore, ") & _
                " CASE WHEN ScontrinoD.TipoAzione='RES' THEN -1 * ScontrinoD.Quantita " & strPESO & " ELSE ScontrinoD.Quantita " & strPESO & " END AS Qta, " & _
                "CASE WHEN ScontrinoD.TipoAzione='RES' THEN ScontrinoD.Importo * -1 ELSE ScontrinoD.Importo END AS QtaXPrezzo, CASE WHEN ScontrinoD.TipoAzione='RES' THEN ScontrinoD.CostoAn * ScontrinoD.Quantita * -1 ELSE ScontrinoD.CostoAn * ScontrinoD.Quantita END AS QtaXCosto, ScontrinoT.Deduzione, " & _
                "((ScontrinoD.PrezzoAn * ScontrinoD.Quantita - ScontrinoD.Importo) * (CASE TipoAzione WHEN 'RES' THEN - 1 ELSE 1 END)) AS DeduzioneRiga, " & _
                " Articolo.Articolo, Articolo.Taglia, Articolo.Colore, Articolo.Descrizione AS DescArticolo, ScontrinoD.AnnoAn + ScontrinoD.StagioneAn AS Stagione, " & _
                "Articolo.Prezzo as PrezzoAnagraficaArticolo  " & _
                "FROM ScontrinoT INNER JOIN  ScontrinoD ON ScontrinoT.IDScontrinoTServer = ScontrinoD.IDScontrinoTServer INNER JOIN " & _
                strJoinScontriniSingoli & _
                " Articolo ON ScontrinoD.IDArticolo = Articolo.IDArticolo LEFT OUTER JOIN  " & _
                "Negozio ON ScontrinoT.IDNegozio = Negozio.IDNegozio " & _
                If(blnUsaSoloScontriniConIDOperatore, " LEFT OUTER JOIN Operatore ON ScontrinoT.IDNegozio = Operatore.IDNegozio AND ScontrinoD.IDOperatore = Operatore.IDOperatore ", "") & _
                strSQL & " ORDER BY IdNegozio, " & If(blnFiltraCassa, " ScontrinoT.NumeroCassa,", "") & _
                If(blnUsaSoloScontriniConIDOperatore, "ScontrinoT.IDOperatore, Operatore.Commesso, ", "") & " ScontrinoT.Data, ScontrinoT.IDScontrinoTServer, Articolo.Articolo, Articolo.Taglia, Articolo.Colore"
            ' Rows are ordered by shop, then register and operator when selected, then date,
            ' receipt and article code, size and colour.
            Return StrQueryFinale
        Else
            ' As in the stock report, an empty shop list shows a message, unloads the view and
            ' yields an empty string.
            frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            frmDorvoRio.objCurrentView.UnloadObjectView()
        End If
        Return ""
    End Function
End Class
