' Builds the SQL text for the size-statistics report of the report view, comparing packing-list
' quantities with sold quantities per store and article, split across numbered size columns. The
' selected store list and the size group (group name, sizes and optional extra filter, read as
' semicolon-separated parts) drive the column layout, which is also returned through the taglie
' array as column headers. The cover-page options text is set on COP. Temporary season tables are
' built before the query string is returned. When there are no stores, no size group or no sizes,
' a message is shown, the current view is unloaded and an empty string is returned.
Imports DorvoRio.Manager

Partial Public Class viewReports

    Inherits viewBase

    ''' <summary>
    ''' taglie is filled positionally with the header for each tgNN column pair, so it needs at
    ''' least GruppiTaglieManager.MAX_TAGLIE slots; unused slots become empty strings and, on
    ''' overflow, the last slot becomes "Altre".
    ''' </summary>
    Private Function RitornaStringaSqlStatisticaTaglie(ByRef taglie() As String, Optional ByVal strFiltriAggiuntivi As String = "") As String
        Try
            Dim strQuerySql As String = "", strFiltriGenerali As String = "", strNegozi As String = ""
            Dim strFiltroGruppoTaglie As String = "", strCampiTaglieVenduto As String = "", strTaglie As String = ""
            Dim strFiltroWhere As String = "", strCampiTaglieInPacking As String = ""
            Dim strCampiTaglieSumComposizionePacking As String = ""

            'compongo la stringa negozi
            If NegoziClienti.Count <> 0 Then
                For Each NegozioCliente As String In NegoziClienti
                    strNegozi = strNegozi & "IDNegozio = '" & NegozioCliente & "' OR "
                Next

                strNegozi = " (" & strNegozi.Substring(0, strNegozi.Length - 4) & " ) "
            Else
                frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                frmDorvoRio.objCurrentView.UnloadObjectView()
                Return ""
            End If

            'eseguo la manipolazione dei filtri strFiltriAggiuntivi

            If strFiltriAggiuntivi <> "" Then
                Try
                    ' The field strFiltri is split on ";" into group name, size list and
                    ' where-filter; if a part is missing, the index error is swallowed and that
                    ' part and any later ones keep their empty starting values.
                    strFiltroGruppoTaglie = strFiltri.Split(CChar(";")).GetValue(0).ToString
                    strTaglie = strFiltri.Split(CChar(";")).GetValue(1).ToString
                    strFiltroWhere = strFiltri.Split(CChar(";")).GetValue(2).ToString
                Catch ex As Exception

                End Try
                If COP.Opzioni <> "" Then COP.Opzioni = vbCrLf
                ' AND/OR/NOT become Italian words only in the cover text; the filter used in the
                ' query keeps the original operators.
                COP.Opzioni = "Gruppo taglie '" & strFiltroGruppoTaglie.ToUpper & "'" & vbCrLf & _
                              "         taglie: " & strTaglie & _
                              CStr(IIf(strFiltroWhere.Trim <> "", vbCrLf & "         filtro:" & strFiltroWhere.Replace("AND", "e").Replace("OR", "o").Replace("NOT", "non"), ""))
                Dim arrTaglie() As String = strTaglie.Split(GruppiTaglieManager.separatore)
                strTaglie = ""

                ' Split on a non-empty separator never returns zero elements, so a blank size list
                ' shows up as a single empty element.
                If arrTaglie.Length = 0 OrElse (arrTaglie.Length = 1 AndAlso arrTaglie(0) = "") Then
                    frmMsgBox.MostraMessaggio("Nessuna taglia definita nel gruppo taglie selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                    frmDorvoRio.objCurrentView.UnloadObjectView()
                    Return ""
                End If

                ' When the group has at least MAX_TAGLIE sizes, the first MAX_TAGLIE-1 sizes get
                ' one column pair each and the last slot is handled below.
                If arrTaglie.Length >= GruppiTaglieManager.MAX_TAGLIE Then
                    Dim intA As Integer = 0, strAppoggio As String = ""

                    For intA = 0 To GruppiTaglieManager.MAX_TAGLIE - 2
                        taglie(intA) = arrTaglie(intA)
                        ' Column numbers are padded to two digits, so size index 0 becomes
                        ' tg01c/tg01v.
                        strAppoggio = (intA + 1).ToString.PadLeft(2, CChar("0"))
                        strTaglie = strTaglie & ",[" & arrTaglie(intA) & "]"
                        ' strCampiTaglieVenduto is applied to the pivot of PackingList, putting
                        ' each size into the c column with v set to 0; strCampiTaglieInPacking
                        ' does the reverse on the pivot of Venduto.
                        strCampiTaglieVenduto = strCampiTaglieVenduto & _
                                                ",[" & arrTaglie(intA) & "] AS [tg" & strAppoggio & "c], 0 AS [tg" & strAppoggio & "v]"

                        strCampiTaglieInPacking = strCampiTaglieInPacking & _
                                                  ",0 AS [tg" & strAppoggio & "c], [" & arrTaglie(intA) & "] AS [tg" & strAppoggio & "v]"

                        strCampiTaglieSumComposizionePacking = strCampiTaglieSumComposizionePacking & _
                                                               ",SUM([tg" & strAppoggio & "c]) AS [tg" & strAppoggio & "c],SUM([tg" & strAppoggio & "v]) AS [tg" & strAppoggio & "v]"
                    Next

                    ' After the For loop, intA equals MAX_TAGLIE-1, the index of the last slot;
                    ' with exactly MAX_TAGLIE sizes that size gets its own column pair like the
                    ' others.
                    If arrTaglie.Length = GruppiTaglieManager.MAX_TAGLIE Then
                        taglie(intA) = arrTaglie(intA)
                        strAppoggio = (intA + 1).ToString.PadLeft(2, CChar("0"))
                        strTaglie = strTaglie & ",[" & arrTaglie(intA) & "]"
                        strCampiTaglieVenduto = strCampiTaglieVenduto & _
                                                ",[" & arrTaglie(intA) & "] AS [tg" & strAppoggio & "c], 0 AS [tg" & strAppoggio & "v]"
                        strCampiTaglieInPacking = strCampiTaglieInPacking & _
                                                  ",0 AS [tg" & strAppoggio & "c],[" & arrTaglie(intA) & "] AS [tg" & strAppoggio & "v]"
                        strCampiTaglieSumComposizionePacking = strCampiTaglieSumComposizionePacking & _
                                                               ",SUM([tg" & strAppoggio & "c]) AS [tg" & strAppoggio & "c],SUM([tg" & strAppoggio & "v]) AS [tg" & strAppoggio & "v]"
                    Else
                        ' With more sizes than slots, every extra size still gets its own inner
                        ' pivot column, but the outer select adds them into one "Altre" pair; e.g.
                        ' MAX_TAGLIE 3 and sizes S,M,L,XL,XXL give tg01=S, tg02=M, and tg03c =
                        ' SUM(tg03c)+SUM(tg04c)+SUM(tg05c).
                        taglie(intA) = "Altre"
                        Dim strCampiTaglieSumComposizioneVendutoC As String = "", strCampiTaglieSUMComposizioneVendutoV As String = ""
                        For intB As Integer = GruppiTaglieManager.MAX_TAGLIE - 1 To arrTaglie.Length - 1
                            strAppoggio = (intB + 1).ToString.PadLeft(2, CChar("0"))
                            strTaglie = strTaglie & ",[" & arrTaglie(intB) & "]"
                            strCampiTaglieVenduto = strCampiTaglieVenduto & _
                                                    ",[" & arrTaglie(intB) & "] AS [tg" & strAppoggio & "c], 0 AS [tg" & strAppoggio & "v]"
                            strCampiTaglieInPacking = strCampiTaglieInPacking & _
                                                      ",0 AS [tg" & strAppoggio & "c],[" & arrTaglie(intB) & "] AS [tg" & strAppoggio & "v]"
                            strCampiTaglieSumComposizioneVendutoC = strCampiTaglieSumComposizioneVendutoC & _
                                                                   "+ SUM([tg" & strAppoggio & "c])  "
                            strCampiTaglieSUMComposizioneVendutoV = strCampiTaglieSUMComposizioneVendutoV & _
                                                                    "+ SUM([tg" & strAppoggio & "v]) "
                        Next
                        ' intA+1 equals MAX_TAGLIE here, so the summed extra sizes appear as the
                        ' last column pair; Substring(1) drops the leading "+".
                        strAppoggio = (intA + 1).ToString.PadLeft(2, CChar("0"))
                        strCampiTaglieSumComposizionePacking = strCampiTaglieSumComposizionePacking & _
                                                               ",(" & strCampiTaglieSumComposizioneVendutoC.Substring(1) & ") AS [tg" & strAppoggio & "c], (" & strCampiTaglieSUMComposizioneVendutoV.Substring(1) & ") AS [tg" & strAppoggio & "v]"
                    End If

                    ' Removes the leading comma so strTaglie becomes the PIVOT IN list, e.g.
                    ' "[S],[M],[L]".
                    strTaglie = strTaglie.Substring(1)

                Else

                    Dim intA As Integer = 0, strAppoggio As String = ""
                    For intA = 0 To arrTaglie.Length - 1
                        taglie(intA) = arrTaglie(intA)
                        strAppoggio = (intA + 1).ToString.PadLeft(2, CChar("0"))
                        strTaglie = strTaglie & ",[" & arrTaglie(intA) & "]"
                        strCampiTaglieVenduto = strCampiTaglieVenduto & _
                                                ",[" & arrTaglie(intA) & "] AS [tg" & strAppoggio & "c], 0 AS [tg" & strAppoggio & "v]"
                        strCampiTaglieInPacking = strCampiTaglieInPacking & _
                                                  ",0 AS [tg" & strAppoggio & "c], [" & arrTaglie(intA) & "] AS [tg" & strAppoggio & "v]"
                        strCampiTaglieSumComposizionePacking = strCampiTaglieSumComposizionePacking & _
                                                               ",SUM([tg" & strAppoggio & "c]) AS [tg" & strAppoggio & "c],SUM([tg" & strAppoggio & "v]) AS [tg" & strAppoggio & "v]"
                    Next

                    ' Missing slots are filled with constant 0 columns and empty headers, so the
                    ' outer select always exposes tg01 to tgMAX_TAGLIE pairs whatever the group
                    ' size.
                    For intA = arrTaglie.Length To GruppiTaglieManager.MAX_TAGLIE - 1
                        taglie(intA) = ""
                        strAppoggio = (intA + 1).ToString.PadLeft(2, CChar("0"))
                        strCampiTaglieSumComposizionePacking = strCampiTaglieSumComposizionePacking & _
                                                               ",0 AS [tg" & strAppoggio & "c],0 AS [tg" & strAppoggio & "v]"
                    Next

                    strTaglie = strTaglie.Substring(1)
                End If

            Else

                frmMsgBox.MostraMessaggio("Nessun gruppo taglie selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                frmDorvoRio.objCurrentView.UnloadObjectView()
                Return ""

            End If

            'eseguo la manipolazione dei filtri generali
            If blnUsaFiltriGenerali = True Then
                ' The general filter string is passed only to the temporary-table build below, not
                ' into the final query text.
                strFiltriGenerali = mngFiltro.RitornaStringaSql(False, "Standard", "Articolo")
            End If

            ''applico la data alla copertina
            If bnlStampaStagionale = True Then
                If COP.Opzioni <> "" Then COP.Opzioni = vbCrLf
                ' DTda and DTa are read as yyyyMMdd strings: chars 0-3 year, 4-5 month, 6-7 day.
                COP.Opzioni = "Stampa per la stagione " & Anno & Stagione & " dalla data " & DateSerial(CInt(DTda.Substring(0, 4)), CInt(DTda.Substring(4, 2)), CInt(DTda.Substring(6, 2))).ToShortDateString & " alla data " & DateSerial(CInt(DTa.Substring(0, 4)), CInt(DTa.Substring(4, 2)), CInt(DTa.Substring(6, 2))).ToShortDateString & " "

            Else
                If COP.Opzioni <> "" Then COP.Opzioni = vbCrLf
                COP.Opzioni = "Stampa alla data " & DateSerial(CInt(DTa.Substring(0, 4)), CInt(DTa.Substring(4, 2)), CInt(DTa.Substring(6, 2))).ToShortDateString & " "

            End If

            ''applico gli eventuali filtri aggiuntivi
            If strFiltroWhere.Trim <> "" Then
                ' Order matters: Articolo is qualified first and Descrizione before the
                ' code+description expressions, because the later replacements insert "Articolo."
                ' and "Descrizione" text that earlier steps would otherwise rewrite again.
                strFiltroWhere = strFiltroWhere.Replace("Articolo", "Articolo.Articolo")
                strFiltroWhere = strFiltroWhere.Replace("Descrizione", "Articolo.Descrizione")
                strFiltroWhere = strFiltroWhere.Replace("Collezione", "Articolo.Collezione")
                strFiltroWhere = strFiltroWhere.Replace("Marchio", "Articolo.Marchio + ' ' + tblMarchio.Descrizione")
                strFiltroWhere = strFiltroWhere.Replace("Fascia", "Articolo.Fascia + ' ' + tblFascia.Descrizione")
                strFiltroWhere = strFiltroWhere.Replace("Reparto", "Articolo.Reparto + ' ' + tblReparto.Descrizione")
                strFiltroWhere = strFiltroWhere.Replace("Gruppo", "Articolo.Gruppo + ' ' + tblGruppo.Descrizione")
                strFiltroWhere = strFiltroWhere.Replace("Famiglia", "Articolo.Famiglia + ' ' + tblFamiglia.Descrizione")
                strFiltroWhere = " WHERE " & strFiltroWhere.Trim
            End If

            'richiamo la creazione della tabella temporanea
            Me.creaTabelleTmpStagione(bnlStampaStagionale, False, strFiltriGenerali, False, False)

            Dim strCompoRis As String
            ' Totals per store, article and size, adding current and previous sales; it is the
            ' source of both pivots below.
            strCompoRis = "SELECT IDNegozio, Articolo.IDArticolo, Articolo.Taglia, SUM(Venduto +  VendutoPrecedente) AS Venduto, SUM(PackingList) AS PackingList " & _
                          "FROM #tmpFinale " & _
                          "INNER JOIN Articolo ON Articolo.IDarticolo = #tmpFinale.IDarticolo " & _
                          "GROUP BY IDNegozio, Articolo.IDArticolo, Articolo.Taglia"

            ' The two pivots are joined by UNION into tblFinale, one giving packing in the c
            ' columns and the other sales in the v columns, and the outer SUMs merge them into one
            ' row per store and article. The CFGManager flags drop the Reparto and Gruppo columns
            ' from both SELECT and GROUP BY, which must list the same expressions. The extra WHERE
            ' comes before GROUP BY.
            strQuerySql = "SELECT Negozio.IDNegozio,Negozio.Descrizione AS DescNegozio,Negozio.Citta, Articolo.Marchio + ' ' + tblMarchio.Descrizione AS Marchio, " & _
                           If(CFGManager.DisabilitaReparto, "", " Articolo.Reparto + ' ' + tblReparto.Descrizione AS Reparto, ") & _
                           If(CFGManager.DisabilitaGruppo, "", " Articolo.Gruppo + ' ' + tblGruppo.Descrizione AS Gruppo,") & _
            " Articolo.Articolo,Articolo.Descrizione,Articolo.StampaInStagione" & _
            strCampiTaglieSumComposizionePacking & " FROM ( SELECT IDNegozio, IDArticolo" & strCampiTaglieVenduto & _
                          " FROM (" & strCompoRis & ") AS tblOrigine pivot (SUM (PackingList) FOR Taglia IN (" & strTaglie & ")) As pvt " & _
                          "UNION SELECT IDNegozio,IDArticolo " & strCampiTaglieInPacking & _
                          " FROM (" & strCompoRis & ") AS tblOrigine pivot (SUM (Venduto) FOR Taglia IN (" & strTaglie & ")) As pvt) AS tblFinale " & _
                          "INNER JOIN Negozio ON Negozio.IDNegozio=tblFinale.IDNegozio " & _
                          " INNER JOIN Articolo ON Articolo.idarticolo = tblFinale.idarticolo " & _
                          If(CFGManager.DisabilitaReparto, "", " LEFT OUTER JOIN tblReparto ON Articolo.Reparto = tblReparto.Codice ") & _
                          If(CFGManager.DisabilitaGruppo, "", " LEFT OUTER JOIN tblGruppo ON Articolo.Gruppo = tblGruppo.Codice ") & _
                          If(CFGManager.DisabilitaFamiglia, "", "LEFT OUTER JOIN  tblFamiglia ON Articolo.Famiglia = tblFamiglia.Codice ") & _
                          If(CFGManager.DisabilitaTagliaColore, "", " LEFT OUTER JOIN tblFascia ON Articolo.Fascia = tblFascia.Codice ") & _
                          " LEFT OUTER JOIN tblMarchio ON Articolo.Marchio = tblMarchio.Codice " & _
                          strFiltroWhere & "GROUP BY Negozio.IDNegozio, Negozio.Descrizione,Negozio.Citta, Articolo.Marchio + ' ' + tblMarchio.Descrizione," & _
                           If(CFGManager.DisabilitaReparto, "", "Articolo.Reparto + ' ' + tblReparto.Descrizione, ") & _
                           If(CFGManager.DisabilitaGruppo, "", " Articolo.Gruppo + ' ' + tblGruppo.Descrizione,") & _
                           " Articolo.Articolo, " & _
                          "Articolo.Descrizione, Articolo.StampaInStagione"

            Return strQuerySql

        Catch ex As Exception
            ' Any failure, including bad date strings or a short taglie array, is rethrown with a
            ' report-specific message and the original exception as inner exception.
            Throw New Exception("Errore nella preparazione per la stampa Statistica Taglie", ex)
        End Try
    End Function


End Class
