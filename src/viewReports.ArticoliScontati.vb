' Builds the SQL text for a report that compares the price each receipt line was sold at with a
' reference price, and returns it as a string for the caller to run. The single method reads
' filter state held by the class and a semicolon-separated option string. The class state is the
' shop list, date range, grouping list, sort order, size/colour flag and general filter. These
' become WHERE, SELECT and GROUP BY fragments that are spliced into one of two nearly identical
' queries. The deduction flag chooses the query, deciding whether ScontrinoD.PrezzoFascia or
' ScontrinoD.PrezzoAn is the reference price. Along the way it sets COP.Opzioni to describe the
' chosen options and writes several parsed options back to the caller through ByRef parameters.
Partial Public Class viewReports
    Inherits viewBase


    ''' <summary>
    ''' The ByRef parameters bMostraSconto, bRaggruppaPerSconto, strTipoCosto and bLayoutOrizzontale
    ''' are overwritten by the fields parsed from strFiltriAggiuntivi, so the caller sees the parsed
    ''' values. When the option string is empty, they keep the values the caller passed in. The
    ''' option string is read by position: bRaggruppaPerOperatore, bEscludiResi, bMostraSpezzati,
    ''' bAbilitaDeduzione, strDeduzione, bMostraSconto, bRaggruppaPerSconto, strTipoCosto,
    ''' bEscludiResiOperatore, bLivelloDeduzione, bLayoutOrizzontale.
    ''' </summary>
    Private Function RitornaStringaSqlArticoliScontati(ByRef bRaggruppaPerSconto As Boolean, _
                                                       ByRef bMostraSconto As Boolean, _
                                                       Optional strFiltriAggiuntivi As String = "", _
                                                       Optional ByRef strTipoCosto As String = "CMP", _
                                                       Optional ByRef bLayoutOrizzontale As Boolean = False) As String

        Try
            ' strSqlF ends up as a single parenthesised condition in both branches below, never
            ' empty, because the WHERE clause places it directly before the " AND ..." fragments
            ' of strExtraSql.
            Dim strSqlF As String = ""
            Dim strTc As String
            ' Every fragment added here starts with " AND ", so the text can be appended straight
            ' after strSqlF; it stays empty when there is no date and no general filter.
            Dim strExtraSql As String = ""

            Dim strFiltroArticoli As String = ""

            Dim bRaggruppaPerOperatore As Boolean = False
            Dim bEscludiResiOperatore As Boolean = False
            Dim bEscludiResi As Boolean = False
            ' Defaults to True, so with no option string the PrezzoFascia query is built.
            Dim bAbilitaDeduzione As Boolean = True
            ' Defaults to True, so with no option string the FasciaPrezzo condition is added to
            ' the WHERE clause.
            Dim bLivelloDeduzione As Boolean = True
            Dim bMostraSpezzati As Boolean = False
            ' With the default "0", iValoreSconto parses to 0 and no discount-threshold filter is
            ' added.
            Dim strDeduzione As String = "0"


            'Filtri aggiuntivi
            If NegoziClienti.Count <> 0 Then
                For Each strID As String In NegoziClienti
                    ' Single quotes in each ID are doubled so the value stays inside its SQL
                    ' string literal.
                    strSqlF = strSqlF & "Negozio.IDNegozio = '" & Replace(strID, "'", "''") & "' OR "
                Next
                ' The last four characters " OR " are cut off: with IDs N1 and N2 the text becomes
                ' " (Negozio.IDNegozio = 'N1' OR Negozio.IDNegozio = 'N2' ) ".
                strSqlF = " (" & strSqlF.Substring(0, strSqlF.Length - 4) & " ) "
            Else
                ' A condition that is always true keeps the WHERE syntax valid and leaves every
                ' shop in the report.
                strSqlF = " (1=1) "
            End If

            If DTda <> "" Then
                ' The time " 00:00:00" is appended to the start date so the whole first day is
                ' included.
                strExtraSql = strExtraSql & " AND (Movimento.Data>='" & Replace(DTda, "'", "''") & " 00:00:00')"
                If COP.Opzioni <> "" Then COP.Opzioni = vbCrLf
                COP.Opzioni = "Stampa dalla data " & DTda & " "
            End If
            If DTa <> "" Then
                ' The time " 23:59:59" is appended to the end date so sales during the whole last
                ' day are included.
                strExtraSql = strExtraSql & " AND (Movimento.Data<='" & Replace(DTa, "'", "''") & " 23:59:59')"
                If COP.Opzioni <> "" Then COP.Opzioni = vbCrLf
                COP.Opzioni = "Stampa fino alla data " & DTa & " "
            End If
            If blnUsaFiltriGenerali Then
                ' Only a non-empty filter text is added, joined with AND.
                strFiltroArticoli = mngFiltro.RitornaStringaSql(False, "Standard", "Articolo")
                If strFiltroArticoli <> "" Then strExtraSql = strExtraSql & " AND " & strFiltroArticoli
            End If

            If strFiltriAggiuntivi <> "" Then

                ' The fields are split on ';' and read by position.
                Dim lstOpzioni() As String = strFiltriAggiuntivi.Split(CChar(";"))

                ' If the string has too few fields, GetValue throws and the empty Catch stops
                ' parsing at that point. Fields read before the missing one keep their parsed
                ' values, and later variables keep their defaults. Boolean.TryParse sets its
                ' target to False when the text is not "True" or "False", so a blank or wrong
                ' field switches off even a default-True flag such as bAbilitaDeduzione.
                Try
                    Boolean.TryParse(lstOpzioni.GetValue(0).ToString, bRaggruppaPerOperatore)
                    Boolean.TryParse(lstOpzioni.GetValue(1).ToString, bEscludiResi)
                    Boolean.TryParse(lstOpzioni.GetValue(2).ToString, bMostraSpezzati)

                    Boolean.TryParse(lstOpzioni.GetValue(3).ToString, bAbilitaDeduzione)
                    ' strDeduzione is kept as raw text, for example "10%" for a percentage
                    ' threshold or "5" for an amount.
                    strDeduzione = lstOpzioni.GetValue(4).ToString
                    Boolean.TryParse(lstOpzioni.GetValue(5).ToString, bMostraSconto)
                    Boolean.TryParse(lstOpzioni.GetValue(6).ToString, bRaggruppaPerSconto)

                    ' strTipoCosto is copied as it stands; only "CM", "CA" and "CMP" produce an
                    ' option text below, and the SQL does not depend on it.
                    strTipoCosto = lstOpzioni.GetValue(7).ToString

                    Boolean.TryParse(lstOpzioni.GetValue(8).ToString, bEscludiResiOperatore)
                    Boolean.TryParse(lstOpzioni.GetValue(9).ToString, bLivelloDeduzione)
                    Boolean.TryParse(lstOpzioni.GetValue(10).ToString, bLayoutOrizzontale)

                Catch ex As Exception
                End Try
            End If

            Dim strTg As String
            Dim strTc1 As String
            Dim strComma As String
            ' When bTgColore is set, size, colour and model come from real columns and strComma
            ' adds them to GROUP BY. Otherwise constant '-' columns keep the result shape and add
            ' no grouping. Inside the UNION, Replace turns " Articolo.Taglia " into "
            ' Articolo_1.Taglia "; the '-' forms contain no "Articolo" and pass through unchanged.
            If bTgColore Then
                strTg = " Articolo.Taglia "
                strTc1 = " Articolo.Colore, Articolo.Modello "
                strComma = " ,Articolo.Taglia, Articolo.Colore, Articolo.Modello "
            Else
                strTg = " '-' as Taglia "
                strTc1 = " '-' as Colore, '-' as Modello "
                strComma = " "
            End If

            If bEscludiResi Then
                If COP.Opzioni <> "" Then COP.Opzioni = vbCrLf
                COP.Opzioni = "Escludi la deduzione complessiva sull'intero scontrino"
            End If


            ' With bEscludiResi, the sold amount comes from ScontrinoD.Importo, negated on 'RES'
            ' lines so returns subtract; otherwise it comes from Movimento.rptVendutoPrezzoIvato.
            Dim strCampoPrezzoEffettivo As String = CStr(IIf(bEscludiResi, "CASE WHEN ScontrinoD.TipoAzione='RES' THEN ScontrinoD.Importo * -1 ELSE ScontrinoD.Importo END", "Movimento.rptVendutoPrezzoIvato"))
            ' This is the price that the filters below compare against the reference price:
            ' ScontrinoD.Prezzo when bEscludiResi is set, otherwise Movimento.Prezzo.
            Dim strCampoPrezzoAttesoScontrino As String = CStr(IIf(bEscludiResi, "ScontrinoD.Prezzo", "Movimento.Prezzo"))

            Dim strFiltroSconto As String = ""
            Dim bPercentuale As Boolean = False
            Dim iValoreSconto As Decimal

            ' A trailing "%" marks a percentage threshold. For "10%", bPercentuale becomes True
            ' and iValoreSconto becomes 10.
            If strDeduzione.EndsWith("%") Then
                bPercentuale = True
                ' Decimal.TryParse leaves 0 when the text doesn't parse, which means no threshold
                ' filter is added.
                Decimal.TryParse(strDeduzione.Substring(0, strDeduzione.Length - 1), iValoreSconto)
            Else
                Decimal.TryParse(strDeduzione, iValoreSconto)
                ' The "€" suffix is only for the COP.Opzioni text; the SQL uses iValoreSconto.
                strDeduzione = strDeduzione & "€"
            End If

            ' A threshold of 0 adds no filter, so every row passing the other conditions is kept.
            If iValoreSconto <> 0 Then
                If bAbilitaDeduzione Then
                    If bPercentuale Then
                        ' The percentage case keeps a line when the relative difference reaches
                        ' the threshold. With PrezzoFascia 50, price 44 and "10%": ABS(50-44)/50 =
                        ' 0.12 >= 10/100.00, so the line is kept. NULLIF turns a zero reference
                        ' price into NULL, so the comparison is not true and the line is dropped.
                        ' Replace(",", ".") is there because CStr follows the current culture and
                        ' may write 2,5, which SQL would not read as 2.5.
                        strFiltroSconto = " (ABS(ScontrinoD.PrezzoFascia - " & strCampoPrezzoAttesoScontrino & ")/NULLIF(ScontrinoD.PrezzoFascia, 0) >= " & CStr(iValoreSconto).Replace(",", ".") & "/100.00) AND  "
                    Else
                        ' The amount case compares the absolute difference directly: with
                        ' threshold "5", PrezzoFascia 50 and price 44, ABS(6) >= 5 keeps the line.
                        strFiltroSconto = " (ABS(ScontrinoD.PrezzoFascia - " & strCampoPrezzoAttesoScontrino & ") >= " & CStr(iValoreSconto).Replace(",", ".") & ") AND  "
                    End If
                Else
                    ' When deduction is disabled, the same thresholds are measured against
                    ' PrezzoAn instead of PrezzoFascia.
                    If bPercentuale Then
                        strFiltroSconto = " (ABS(ScontrinoD.PrezzoAn - " & strCampoPrezzoAttesoScontrino & ")/NULLIF(ScontrinoD.PrezzoAn, 0) >= " & CStr(iValoreSconto).Replace(",", ".") & "/100.00) AND  "
                    Else
                        strFiltroSconto = " (ABS(ScontrinoD.PrezzoAn- " & strCampoPrezzoAttesoScontrino & ") >= " & CStr(iValoreSconto).Replace(",", ".") & ") AND  "
                    End If
                End If
                If COP.Opzioni <> "" Then COP.Opzioni = vbCrLf
                COP.Opzioni = "Considera solo gli sconti superiori a " & strDeduzione
            End If

            Dim strSconto As String
            Dim strSconto2 As String
            ' When the discount is shown, ScontrinoD.Sconto goes in both SELECT and GROUP BY, so
            ' rows with different discounts are not merged. Otherwise a constant -1 keeps the
            ' Sconto column in the result without adding a grouping.
            If bMostraSconto Then
                strSconto = ", ScontrinoD.Sconto as Sconto"
                strSconto2 = ", ScontrinoD.Sconto"
            Else
                strSconto = ", -1 as Sconto"
                strSconto2 = ""
            End If

            '******Per il momento è volutamente mancante bRaggruppaPerSconto****
            If bMostraSpezzati Then
                If COP.Opzioni <> "" Then COP.Opzioni = vbCrLf
                COP.Opzioni = "Mostra gli Spezzati venduti per Completo"
            End If

            ' With bMostraSpezzati, each quantity in the Qta sum is multiplied by ScontrinoD.Peso;
            ' otherwise the text is empty and quantities are summed as they are.
            Dim strMostraSpezzati As String = CStr(IIf(bMostraSpezzati, " * ScontrinoD.Peso", ""))

            ' This only sets the option text; the query returns Costo, CostoAn and CMP for every
            ' cost type.
            Select Case strTipoCosto
                Case "CM"
                    If COP.Opzioni <> "" Then COP.Opzioni = vbCrLf
                    COP.Opzioni = "Calcola i dati in valore al costo del Movimento"
                Case "CA"
                    If COP.Opzioni <> "" Then COP.Opzioni = vbCrLf
                    COP.Opzioni = "Calcola i dati in valore al costo Attuale"
                Case "CMP"
                    If COP.Opzioni <> "" Then COP.Opzioni = vbCrLf
                    COP.Opzioni = "Calcola i dati in valore al costo Medio Ponderato"
            End Select

            ' Operator grouping adds joins to ScontrinoT and Operatore, matched on operator and
            ' shop. Lines with no matching operator fall under ID 0 and '[no op.]'.
            If bRaggruppaPerOperatore Then
                If COP.Opzioni <> "" Then COP.Opzioni = vbCrLf
                COP.Opzioni = "Raggruppa per Operatore"

                ' With bEscludiResiOperatore, 'RES' lines are also put under ID 0 and '[no op.]'
                ' instead of the operator who recorded them.
                If bEscludiResiOperatore Then
                    If COP.Opzioni <> "" Then COP.Opzioni = vbCrLf
                    COP.Opzioni = "Escludi i Resi dal venduto per operatore"
                End If
            End If




            ' This flag picks the reference price: PrezzoFascia in this branch and PrezzoAn in the
            ' other. The flag drives ImportoAtteso, the inequality filter and the threshold
            ' filter.
            If bAbilitaDeduzione Then
                ' The SELECT list, derived-table columns, lookup joins and GROUP BY must stay in
                ' step. Each grouping found in lstRaggruppamenti adds its code and description to
                ' SELECT, its code to both halves of the UNION ALL, a LEFT OUTER JOIN to its
                ' lookup table and the same pair to GROUP BY. Non-aggregated SELECT expressions,
                ' such as the operator CASE, must be repeated exactly in GROUP BY or the database
                ' rejects the query. ImportoAtteso is PrezzoFascia times quantity, negated on
                ' 'RES' lines.
                strTc = "SELECT  Negozio.IDNegozio, Negozio.Descrizione + ' ' + Cliente.RagioneSociale AS DescNegozio, " & _
                        "Negozio.Citta, Articolo.Articolo," & strTg & ", " & strTc1 & ", " & _
                        "REPLACE(REPLACE(Articolo.AnnoStagione,'I','A'),'E','P') AS Stagione, " & _
                        "  Articolo.Descrizione AS DescArticolo," & _
                        IIf(lstRaggruppamenti.Contains("Marchio"), " Articolo.Marchio, tblMarchio.Descrizione AS DescMarchio, ", "") & _
                        IIf(lstRaggruppamenti.Contains("Reparto"), " Articolo.Reparto, tblReparto.Descrizione AS DescReparto, ", "") & _
                        IIf(lstRaggruppamenti.Contains("Gruppo"), " Articolo.Gruppo, tblGruppo.Descrizione AS DescGruppo, ", "") & _
                        IIf(lstRaggruppamenti.Contains("Fascia"), " Articolo.Fascia, tblFascia.Descrizione AS DescFascia,", "") & _
                        IIf(lstRaggruppamenti.Contains("Famiglia"), "  Articolo.Famiglia, tblFamiglia.Descrizione AS DescFamiglia, ", "") & _
                        " AVG(Movimento.Costo) AS Costo,  AVG(Articolo.Costo) AS CostoAn, AVG(Articolo.CMP) AS CMP " & _
                        strSconto & " , SUM(CASE WHEN ScontrinoD.TipoAzione='RES' THEN -1 * ScontrinoD.Quantita " & strMostraSpezzati & " ELSE ScontrinoD.Quantita " & strMostraSpezzati & " END) AS Qta, " & _
                        "SUM(" & strCampoPrezzoEffettivo & ") AS ImportoEffettivo, " & _
                        "SUM(CASE WHEN ScontrinoD.TipoAzione='RES' THEN -1 * ScontrinoD.PrezzoFascia * ScontrinoD.Quantita ELSE ScontrinoD.PrezzoFascia * ScontrinoD.Quantita END) AS ImportoAtteso " & _
                        IIf(bRaggruppaPerOperatore, _
                            If(bEscludiResiOperatore, " , CASE WHEN ScontrinoD.TipoAzione='RES' THEN 0 ELSE ISNULL(Operatore.IDOperatore,0) END AS IDOperatore, " & _
                                                      "CASE WHEN ScontrinoD.TipoAzione='RES' THEN '[no op.]' ELSE ISNULL(Operatore.Commesso,'[no op.]') END AS NomeOperatore ", _
                               " ,ISNULL(Operatore.IDOperatore,0) AS IDOperatore, ISNULL(Operatore.Commesso,'[no op.]') as NomeOperatore "), "") & _
                        " , coalesce(prc_iva,0) as PercIva " & _
                        " FROM  ScontrinoD INNER JOIN" & _
                        " (SELECT IDArticolo, Articolo, Taglia, Colore, Modello, Descrizione, Anno, Stagione, REPLACE(REPLACE(REPLACE(Anno + Stagione, 'A', 'I'), 'P', 'E'), '00C', 'CCC') AS AnnoStagione, " & _
                        "Continuativo,Azione, Articolo.Costo, Articolo.CMP, 0 AS Categoria, " & _
                        IIf(lstRaggruppamenti.Contains("Marchio"), "Marchio, ", "") & _
                        IIf(lstRaggruppamenti.Contains("Fascia"), "Fascia, ", "") & _
                        IIf(lstRaggruppamenti.Contains("Reparto"), "Reparto, ", "") & _
                        IIf(lstRaggruppamenti.Contains("Gruppo"), "Gruppo, ", "") & _
                        IIf(lstRaggruppamenti.Contains("Famiglia"), "Famiglia, ", "") & _
                        "Sesso, IVA   " & _
                        "FROM Articolo " & _
                        "WHERE (Articolo.Stato = 'Visibile') " & _
                        " UNION ALL " & _
                        " SELECT Articolo_1.IDArticolo, Articolo_1.Articolo, " & Replace(strTg, "Articolo", "Articolo_1") & ", " & Replace(strTc1, "Articolo", "Articolo_1") & ", " & _
                        "Articolo_1.Descrizione, Articolo_1.Anno, Articolo_1.Stagione, REPLACE(REPLACE(REPLACE(Articolo_1.Anno + Articolo_1.Stagione, 'A', 'I'), 'P', 'E'), '00C', 'CCC') AS AnnoStagione," & _
                        "Articolo_1.Continuativo, Articolo_1.Azione, ISNULL(Spezzato.Costo, Articolo_1.costo)AS Costo,Articolo_1.CMP,  ISNULL(Spezzato.Categoria, 0) AS Categoria, " & _
                        IIf(lstRaggruppamenti.Contains("Marchio"), "Articolo_1.Marchio, ", "") & _
                        IIf(lstRaggruppamenti.Contains("Fascia"), "Articolo_1.Fascia, ", "") & _
                        IIf(lstRaggruppamenti.Contains("Reparto"), "Articolo_1.Reparto, ", "") & _
                        IIf(lstRaggruppamenti.Contains("Gruppo"), "Articolo_1.Gruppo, ", "") & _
                        IIf(lstRaggruppamenti.Contains("Famiglia"), "Articolo_1.Famiglia, ", "") & _
                        "Articolo_1.Sesso, Articolo_1.IVA " & _
                        " FROM Articolo AS Articolo_1 INNER JOIN Spezzato ON Articolo_1.IDArticolo = Spezzato.IDArticolo WHERE (Articolo_1.Stato = 'Visibile'))  AS Articolo ON ScontrinoD.IDArticolo = Articolo.IDArticolo AND " & _
                        "ScontrinoD.Categoria = Articolo.Categoria  INNER JOIN  Movimento ON Movimento.CodiceDocumento = ScontrinoD.IDScontrinoTServer AND " & _
                        "Movimento.RigaDocumento = ScontrinoD.IDScontrinoDServer INNER JOIN  Negozio ON Movimento.IDNegozio = Negozio.IDNegozio  LEFT JOIN Cliente ON " & _
                        "Negozio.IDCliente = Cliente.IDCliente " & _
                        IIf(lstRaggruppamenti.Contains("Gruppo"), " LEFT OUTER JOIN tblGruppo ON Articolo.Gruppo = tblGruppo.Codice ", "") & _
                        IIf(lstRaggruppamenti.Contains("Famiglia"), " LEFT OUTER JOIN tblFamiglia ON Articolo.Famiglia = tblFamiglia.Codice ", "") & _
                        IIf(lstRaggruppamenti.Contains("Reparto"), " LEFT OUTER JOIN tblReparto ON Articolo.Reparto = tblReparto.Codice ", "") & _
                        IIf(lstRaggruppamenti.Contains("Fascia"), " LEFT OUTER JOIN tblFascia ON Articolo.Fascia = tblFascia.Codice ", "") & _
                        IIf(lstRaggruppamenti.Contains("Marchio"), " LEFT OUTER JOIN tblMarchio ON Articolo.Marchio = tblMarchio.Codice ", "") & _
                        IIf(bRaggruppaPerOperatore, " INNER Join ScontrinoT ON ScontrinoD.IDScontrinoTServer= ScontrinoT.IDScontrinoTServer LEFT OUTER JOIN Operatore ON ScontrinoD.IDOperatore = Operatore.IDOperatore AND " & _
                        "ScontrinoT.IDNegozio = Operatore.IDNegozio ", "") & _
                        " LEFT JOIN tblIVA on Articolo.IVA=tblIVA.Cod_iva " & _
                        " WHERE " & _
                        IIf(bAbilitaDeduzione, "(ScontrinoD.PrezzoFascia <> " & strCampoPrezzoAttesoScontrino & ") AND ", " ") & _
                        IIf(bLivelloDeduzione, "(ScontrinoD.FasciaPrezzo > 5 ) AND ", " ") & _
                        " " & strFiltroSconto & strSqlF & strExtraSql & _
                        " AND (Movimento.TipoDocumento = N'Scontrino') " & _
                        " GROUP BY Negozio.IDNegozio, Negozio.Descrizione + ' ' + Cliente.RagioneSociale, Negozio.Citta, Articolo.Articolo, Articolo.Descrizione " & strComma & " ,Articolo.AnnoStagione" & _
                        IIf(bRaggruppaPerOperatore, _
                            If(bEscludiResiOperatore, " ,CASE WHEN ScontrinoD.TipoAzione='RES' THEN 0 ELSE ISNULL(Operatore.IDOperatore,0) END, " & _
                                                      "CASE WHEN ScontrinoD.TipoAzione='RES' THEN '[no op.]' ELSE ISNULL(Operatore.Commesso,'[no op.]') END ", _
                               " ,ISNULL(Operatore.IDOperatore,0), ISNULL(Operatore.Commesso,'[no op.]') "), "") & _
                        IIf(lstRaggruppamenti.Contains("Marchio"), ", Articolo.Marchio, tblMarchio.Descrizione ", "") & _
                        IIf(lstRaggruppamenti.Contains("Fascia"), ", Articolo.Fascia, tblFascia.Descrizione ", "") & _
                        IIf(lstRaggruppamenti.Contains("Reparto"), ", Articolo.Reparto, tblReparto.Descrizione ", "") & _
                        IIf(lstRaggruppamenti.Contains("Gruppo"), ", Articolo.Gruppo, tblGruppo.Descrizione ", "") & _
                        IIf(lstRaggruppamenti.Contains("Famiglia"), ", Articolo.Famiglia, tblFamiglia.Descrizione ", "") & _
                        strSconto2 & _
                        " ,prc_iva " & _
                        " ORDER BY Negozio.IDNegozio, " & IIf(strOrdinamento = "Codice", "Articolo.Articolo, Articolo.Descrizione", "Articolo.Descrizione, Articolo.Articolo")
            Else
                ' The derived table named Articolo combines, through UNION ALL, visible articles
                ' with Categoria 0 and visible articles with Spezzato rows. The second set carries
                ' Spezzato.Categoria (0 when null) and Spezzato.Costo, falling back to the article
                ' cost. Joining on both IDArticolo and Categoria matches each receipt line to the
                ' row of its own category. Here bAbilitaDeduzione is False, so the inequality
                ' condition becomes a blank and only strFiltroSconto compares prices.
                ' ImportoAtteso uses PrezzoAn.
                strTc = "SELECT  Negozio.IDNegozio, Negozio.Descrizione + ' ' + Cliente.RagioneSociale AS DescNegozio, " & _
                        "Negozio.Citta, Articolo.Articolo, " & strTg & ", " & strTc1 & ", " & _
                        "REPLACE(REPLACE(Articolo.AnnoStagione,'I','A'),'E','P') AS Stagione, " & _
                        " Articolo.Descrizione AS DescArticolo, " & _
                        IIf(lstRaggruppamenti.Contains("Marchio"), "Articolo.Marchio, tblMarchio.Descrizione AS DescMarchio, ", "") & _
                        IIf(lstRaggruppamenti.Contains("Reparto"), "Articolo.Reparto, tblReparto.Descrizione AS DescReparto, ", "") & _
                        IIf(lstRaggruppamenti.Contains("Gruppo"), "Articolo.Gruppo, tblGruppo.Descrizione AS DescGruppo, ", "") & _
                        IIf(lstRaggruppamenti.Contains("Fascia"), "Articolo.Fascia, tblFascia.Descrizione AS DescFascia,", "") & _
                        IIf(lstRaggruppamenti.Contains("Famiglia"), " Articolo.Famiglia, tblFamiglia.Descrizione AS DescFamiglia, ", "") & _
                        " AVG(Movimento.Costo) AS Costo, AVG(Articolo.Costo) AS CostoAn, AVG(Articolo.CMP) AS CMP " & _
                        strSconto & " , SUM(CASE WHEN ScontrinoD.TipoAzione='RES' THEN -1 * ScontrinoD.Quantita " & strMostraSpezzati & " ELSE ScontrinoD.Quantita " & strMostraSpezzati & " END) AS Qta, " & _
                        "SUM(" & strCampoPrezzoEffettivo & ") AS ImportoEffettivo, " & _
                        "SUM(CASE WHEN ScontrinoD.TipoAzione='RES' THEN -1 * ScontrinoD.PrezzoAn * ScontrinoD.Quantita ELSE ScontrinoD.PrezzoAn* ScontrinoD.Quantita END) AS ImportoAtteso " & _
                        IIf(bRaggruppaPerOperatore, _
                            If(bEscludiResiOperatore, " , CASE WHEN ScontrinoD.TipoAzione='RES' THEN 0 ELSE ISNULL(Operatore.IDOperatore,0) END AS IDOperatore, " & _
                                                      "CASE WHEN ScontrinoD.TipoAzione='RES' THEN '[no op.]' ELSE ISNULL(Operatore.Commesso,'[no op.]') END AS NomeOperatore ", _
                               " ,ISNULL(Operatore.IDOperatore,0) AS IDOperatore, ISNULL(Operatore.Commesso,'[no op.]') as NomeOperatore "), "") & _
                        " , coalesce(prc_iva,0) as PercIva " & _
                        " FROM  ScontrinoD INNER JOIN" & _
                        " (SELECT IDArticolo, Articolo, Taglia, Colore, Modello, Descrizione, Anno, Stagione, REPLACE(REPLACE(REPLACE(Anno + Stagione, 'A', 'I'), 'P', 'E'), '00C', 'CCC') AS AnnoStagione, " & _
                        "Articolo.Continuativo, Articolo.Azione, Articolo.Costo, Articolo.CMP, 0 AS Categoria, " & _
                        IIf(lstRaggruppamenti.Contains("Marchio"), " Marchio, ", "") & _
                        IIf(lstRaggruppamenti.Contains("Fascia"), "Fascia, ", "") & _
                        IIf(lstRaggruppamenti.Contains("Reparto"), "Reparto, ", "") & _
                        IIf(lstRaggruppamenti.Contains("Gruppo"), "Gruppo, ", "") & _
                        IIf(lstRaggruppamenti.Contains("Famiglia"), "Famiglia, ", "") & _
                        "Sesso, IVA " & _
                        " FROM Articolo " & _
                        "WHERE (Articolo.Stato = 'Visibile') " & _
                        " UNION ALL " & _
                        " SELECT Articolo_1.IDArticolo, Articolo_1.Articolo, " & Replace(strTg, "Articolo", "Articolo_1") & ", " & Replace(strTc1, "Articolo", "Articolo_1") & ", " & _
                        "Articolo_1.Descrizione, Articolo_1.Anno, Articolo_1.Stagione, REPLACE(REPLACE(REPLACE(Articolo_1.Anno + Articolo_1.Stagione, 'A', 'I'), 'P', 'E'), '00C', 'CCC') AS AnnoStagione, " & _
                        "Articolo_1.Continuativo, Articolo_1.Azione, ISNULL(Spezzato.Costo, Articolo_1.costo)AS Costo,Articolo_1.CMP,  ISNULL(Spezzato.Categoria, 0) AS Categoria, " & _
                        IIf(lstRaggruppamenti.Contains("Marchio"), " Articolo_1.Marchio, ", "") & _
                        IIf(lstRaggruppamenti.Contains("Fascia"), " Articolo_1.Fascia, ", "") & _
                        IIf(lstRaggruppamenti.Contains("Reparto"), " Articolo_1.Reparto, ", "") & _
                        IIf(lstRaggruppamenti.Contains("Gruppo"), "Articolo_1.Gruppo, ", "") & _
                        IIf(lstRaggruppamenti.Contains("Famiglia"), " Articolo_1.Famiglia, ", "") & _
                        "Articolo_1.Sesso, Articolo_1.IVA" & _
                        " FROM Articolo AS Articolo_1 INNER JOIN Spezzato ON Articolo_1.IDArticolo = Spezzato.IDArticolo WHERE (Articolo_1.Stato = 'Visibile'))  AS Articolo ON ScontrinoD.IDArticolo = Articolo.IDArticolo AND " & _
                        "ScontrinoD.Categoria = Articolo.Categoria  INNER JOIN  Movimento ON Movimento.CodiceDocumento = ScontrinoD.IDScontrinoTServer AND " & _
                        "Movimento.RigaDocumento = ScontrinoD.IDScontrinoDServer INNER JOIN  Negozio ON Movimento.IDNegozio = Negozio.IDNegozio  LEFT JOIN Cliente ON " & _
                        "Negozio.IDCliente = Cliente.IDCliente " & _
                        IIf(lstRaggruppamenti.Contains("Gruppo"), " LEFT OUTER JOIN tblGruppo ON Articolo.Gruppo = tblGruppo.Codice ", "") & _
                        IIf(lstRaggruppamenti.Contains("Famiglia"), " LEFT OUTER JOIN tblFamiglia ON Articolo.Famiglia = tblFamiglia.Codice ", "") & _
                        IIf(lstRaggruppamenti.Contains("Reparto"), " LEFT OUTER JOIN tblReparto ON Articolo.Reparto = tblReparto.Codice ", "") & _
                        IIf(lstRaggruppamenti.Contains("Fascia"), " LEFT OUTER JOIN tblFascia ON Articolo.Fascia = tblFascia.Codice ", "") & _
                        IIf(lstRaggruppamenti.Contains("Marchio"), " LEFT OUTER JOIN tblMarchio ON Articolo.Marchio = tblMarchio.Codice ", "") & _
                        IIf(bRaggruppaPerOperatore, " INNER Join ScontrinoT ON ScontrinoD.IDScontrinoTServer= ScontrinoT.IDScontrinoTServer LEFT OUTER JOIN Operatore ON ScontrinoD.IDOperatore = Operatore.IDOperatore AND " & _
                        "ScontrinoT.IDNegozio = Operatore.IDNegozio ", "") & _
                        " LEFT JOIN tblIVA on Articolo.IVA=tblIVA.Cod_iva " & _
                        " WHERE " & _
                        IIf(bAbilitaDeduzione, "(ScontrinoD.PrezzoAn <> " & strCampoPrezzoAttesoScontrino & ") AND ", " ") & _
                        IIf(bLivelloDeduzione, "(ScontrinoD.FasciaPrezzo > 5 ) AND ", " ") & _
                        " " & strFiltroSconto & strSqlF & strExtraSql & _
                        " AND (Movimento.TipoDocumento = N'Scontrino') " & _
                        " GROUP BY Negozio.IDNegozio, Negozio.Descrizione + ' ' + Cliente.RagioneSociale, Negozio.Citta, Articolo.Articolo, Articolo.Descrizione " & strComma & " ,Articolo.AnnoStagione" & _
                        IIf(bRaggruppaPerOperatore, _
                            If(bEscludiResiOperatore, " ,CASE WHEN ScontrinoD.TipoAzione='RES' THEN 0 ELSE ISNULL(Operatore.IDOperatore,0) END, " & _
                                                      "CASE WHEN ScontrinoD.TipoAzione='RES' THEN '[no op.]' ELSE ISNULL(Operatore.Commesso,'[no op.]') END ", _
                               " ,ISNULL(Operatore.IDOperatore,0), ISNULL(Operatore.Commesso,'[no op.]') "), "") & _
                        IIf(lstRaggruppamenti.Contains("Marchio"), ", Articolo.Marchio, tblMarchio.Descrizione ", "") & _
                        IIf(lstRaggruppamenti.Contains("Fascia"), " , Articolo.Fascia, tblFascia.Descrizione ", "") & _
                        IIf(lstRaggruppamenti.Contains("Reparto"), ", Articolo.Reparto, tblReparto.Descrizione ", "") & _
                        IIf(lstRaggruppamenti.Contains("Gruppo"), ", Articolo.Gruppo, tblGruppo.Descrizione ", "") & _
                        IIf(lstRaggruppamenti.Contains("Famiglia"), ", Articolo.Famiglia, tblFamiglia.Descrizione ", "") & _
                        strSconto2 & _
                        " ,prc_iva " & _
                        " ORDER BY Negozio.IDNegozio, " & IIf(strOrdinamento = "Codice", "Articolo.Articolo, Articolo.Descrizione", "Articolo.Descrizione, Articolo.Articolo")
            End If

            ' Only the SQL text is returned; running it and using the ByRef values is up to the
            ' caller.
            Return strTc
        Catch ex As Exception
            ' Any exception raised while building is wrapped in a new Exception, with the original
            ' kept as InnerException.
            Throw New Exception("Errore nella preparazione per la stampa svendite", ex)
        End Try
    End Function

End Class
