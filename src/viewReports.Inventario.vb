' Builds the SQL text for the stock inventory report and writes human-readable descriptions of the
' chosen print options into COP.Opzioni. The function first requires a non-empty NegoziClienti,
' then unpacks a semicolon-separated option string into its ByRef parameters, so the caller
' receives the parsed values as well. It fills the shared tipo field with the size/colour layout
' while the query is assembled, and restores the caller's value afterwards. The query reads
' [#tmpFinale], is grouped at the chosen summary level, and adds columns, joins, grouping and
' sorting for each entry in lstRaggruppamenti.
Partial Public Class viewReports 
    Inherits viewBase
#Region "Dichiarazioni"

#End Region

#Region "Report"
    
    ''' <summary>
    ''' The ByRef optionals are outputs when strFiltriAggiuntivi is given and inputs otherwise. An
    ''' empty return means no shop was selected and the view has already been unloaded.
    ''' </summary>
    Private Function RitornaStringaSqlInventario(ByVal Stagionale As Boolean, Optional ByVal strFiltriAggiuntivi As String = "",
                                         Optional ByRef bNascondiValore As Boolean = False, Optional ByRef bMostraArticoliAZero As Boolean = False,
                                         Optional ByRef bMostraPrezzo As Boolean = False, Optional ByRef bMostraCosto As Boolean = False,
                                         Optional ByRef bMostraStagione As Boolean = False, Optional ByRef strTipoRiepilogo As String = "Nessuno",
                                         Optional ByRef sTipoCosto As String = "CMP", Optional ByRef scortaminima As Integer = 0, Optional ByRef bMostraValoreGiacenzaVendite As Boolean = False,
                                         Optional ByRef bLayoutOrizzontale As Boolean = False) As String
        Dim strSql As String = ""
        Dim sFld As String = ""
        Dim sGroupBy As String = ""
        Dim sFiltro As String = ""
        Dim sFiltroAndRiga As String = ""
        Dim sWhere As String = ""
        Try
            
            'controllo che il filtro back-end ci sia e sia completo
            If NegoziClienti.Count <> 0 Then
                For Each strKey As String In NegoziClienti
                    sFiltroAndRiga = sFiltroAndRiga & "IDNegozio = '" & strKey & "' OR "
                Next
                ' Removes the trailing " OR " (4 characters). For shops A and B, "IDNegozio = 'A'
                ' OR IDNegozio = 'B' OR " becomes " (IDNegozio = 'A' OR IDNegozio = 'B' ) ".
                sFiltroAndRiga = " (" & sFiltroAndRiga.Substring(0, sFiltroAndRiga.Length - 4) & " ) "
            Else
                ' With no shop selected, the user is warned, the current view is unloaded and an
                ' empty string is returned instead of SQL.
                frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                frmDorvoRio.objCurrentView.UnloadObjectView()
                Return ""
            End If
            If strFiltriAggiuntivi <> "" Then
                ' The fields are positional: costo, prezzo, stagione, nascondi valore, articoli a
                ' zero, tipo riepilogo, tipo costo, scorta minima, valore giacenza vendite, layout
                ' orizzontale. With fewer than ten fields, GetValue throws, and the Catch block
                ' logs and wraps the error.
                Dim arr As String() = strFiltriAggiuntivi.Split(";")

                Boolean.TryParse(arr.GetValue(0).ToString, bMostraCosto)
                Boolean.TryParse(arr.GetValue(1).ToString, bMostraPrezzo)
                Boolean.TryParse(arr.GetValue(2).ToString, bMostraStagione)
                Boolean.TryParse(arr.GetValue(3).ToString, bNascondiValore)
                Boolean.TryParse(arr.GetValue(4).ToString, bMostraArticoliAZero)
                strTipoRiepilogo = arr.GetValue(5)
                sTipoCosto = arr.GetValue(6).ToString
                Int32.TryParse(arr.GetValue(7).ToString, scortaminima)
                Boolean.TryParse(arr.GetValue(8).ToString, bMostraValoreGiacenzaVendite)
                Boolean.TryParse(arr.GetValue(9).ToString, bLayoutOrizzontale)
            End If
            ' The general filter text is inserted verbatim into the query between the last join
            ' and GROUP BY.
            If blnUsaFiltriGenerali Then sFiltro = mngFiltro.RitornaStringaSql(True, "Standard", "Articolo")
            If Stagionale Then
                If COP.Opzioni <> "" Then COP.Opzioni = vbCrLf
                ' DTda and DTa are read as fixed-position strings: characters 0-3 are the year,
                ' 4-5 the month and 6-7 the day. They are turned into short dates for the
                ' description.
                COP.Opzioni = "Stampa per la stagione " & Anno & Stagione & " dalla data " & DateSerial(CInt(DTda.Substring(0, 4)), CInt(DTda.Substring(4, 2)), CInt(DTda.Substring(6, 2))).ToShortDateString & " alla data " & DateSerial(CInt(DTa.Substring(0, 4)), CInt(DTa.Substring(4, 2)), CInt(DTa.Substring(6, 2))).ToShortDateString & " "
            Else
                COP.Opzioni = "Stampa alla data " & DateSerial(CInt(DTa.Substring(0, 4)), CInt(DTa.Substring(4, 2)), CInt(DTa.Substring(6, 2))).ToShortDateString & " "
            End If

            If bMostraArticoliAZero Then
                If COP.Opzioni <> "" Then COP.Opzioni = vbCrLf
                COP.Opzioni = "Stampa Articoli con n. capi a 0 (il loro eventuale valore residuo di magazzino verrà conteggiato nel valore di magazzino complessivo.)"
            End If
            If bNascondiValore Then
                If COP.Opzioni <> "" Then COP.Opzioni = vbCrLf
                COP.Opzioni = "Stampa senza valore e n. capi."
            Else
                ' Only the three known cost codes produce a description; any other sTipoCosto adds
                ' none here.
                Select Case sTipoCosto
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
            End If

            ' Called before the SQL text is built, using the Stagionale flag. The query produced
            ' below selects from [#tmpFinale].
            creaTabelleTmpStagione(Stagionale, False, "", False, False)

            Dim sCopiaTipo As String
            sCopiaTipo = tipo

            ' Forcing this value means the SQL is always built with the Fascia/Colore/Taglia
            ' columns, and with the tblTaglia and tblColore joins tested further down.
            tipo = "InventarioTaglia"
            Select Case tipo
                Case "InventarioFascia"
                    sFld = "ISNULL(tblFascia.Descrizione,Articolo.Fascia) AS Fascia, ' ' as Colore,' ' as DesColore, " &
                        " ' ' as Taglia, 0 AS SeqColore, 0 AS SeqTaglia,  "
                    sGroupBy = "Articolo.Fascia, tblFascia.Descrizione, "
                    sWhere = ", Fascia "
                Case "InventarioTaglia"
                    sFld = "ISNULL(tblFascia.Descrizione,Articolo.Fascia) AS Fascia, "
                    sFld += " " &
                        " Coalesce(tblColore.Descrizione,Articolo.Colore) as DesColore, Articolo.Colore, "

                    sFld += " ISNULL(tblColore.Sequenza,0) AS seqColore, Articolo.Taglia, " &
                        "ISNULL(tblTaglia.Sequenza,0) AS seqTaglia,  "

                    ' Every non-aggregated column added to sFld must also appear here, or the
                    ' GROUP BY would reject the SELECT.
                    sGroupBy = " Articolo.Fascia, tblFascia.Descrizione, tblColore.Sequenza, "

                    sGroupBy += " " &
                        " Coalesce(tblColore.Descrizione,Articolo.Colore) ,Articolo.Colore, "

                    sGroupBy += " ISNULL(tblColore.Sequenza,0), ISNULL(tblTaglia.Sequenza,0), Articolo.Taglia, Articolo.Modello, "

                    ' sWhere is appended at the very end of ORDER BY, so in this layout rows
                    ' inside each article are sorted by fascia, colour sequence, colour, size
                    ' sequence and size.
                    sWhere = ", Fascia, seqColore,  "

                    sWhere += " " &
                            " Coalesce(tblColore.Descrizione,Articolo.Colore),Articolo.Colore, "

                    sWhere += " seqTaglia, Taglia "
                Case Else
                    sFld = "' ' AS Fascia, ' ' AS Colore,  ' ' AS Taglia, 0 AS SeqColore, " &
                        "0 AS SeqTaglia, "
                    sGroupBy = ""
                    sWhere = ""
            End Select


            Select Case sCopiaTipo
                Case "InventarioFascia"
                    If COP.Opzioni <> "" Then COP.Opzioni = vbCrLf
                    COP.Opzioni = "Stampa per Articolo e Fascia età."

                Case "InventarioTaglia"
                    If COP.Opzioni <> "" Then COP.Opzioni = vbCrLf
                    COP.Opzioni = "Stampa  per Articolo, Fascia età, Taglia e Colore."
                Case Else
                    If COP.Opzioni <> "" Then COP.Opzioni = vbCrLf
                    COP.Opzioni = "Stampa per Articolo."
            End Select

            If bMostraCosto Then sFld &= "  MAX(Articolo.Costo) AS Costo,"
            ' Prezzo is always present in the result, and is the constant 0 unless either price
            ' flag is set, so the report layout can rely on the column.
            If bMostraPrezzo Or bMostraValoreGiacenzaVendite Then
                sFld &= "  MAX(Articolo.Prezzo) AS Prezzo,"
            Else
                sFld &= "  0 AS Prezzo,"
            End If

            If bMostraStagione Then
                If tipo = "InventarioTaglia" Then
                    sFld &= "REPLACE(REPLACE(REPLACE(Articolo.Anno + Articolo.Stagione ,'I', 'A'), 'E' , 'P'),'00C','CCC') AS Collezione,"
                    sGroupBy &= "Articolo.Anno, Articolo.Stagione,"
                Else
                    sFld &= "MAX( REPLACE(REPLACE(REPLACE(Articolo.Anno + Articolo.Stagione ,'I', 'A'), 'E' , 'P'),'00C','CCC')) AS Collezione,"
                End If
            Else
                sFld &= " ' ' AS Collezione,"
            End If

            Dim sNegozio As String
            Dim sCliente As String
            Dim sCittà As String
            ' The summary level sets the first three output columns: per shop, per customer
            ' ("Societa"), or a single constant group labelled 'tutti' with empty description and
            ' city.
            If strTipoRiepilogo = "Negozio" Then
                sNegozio = "Negozio.IdNegozio"
                sCliente = "Negozio.Descrizione + ' - ' + Cliente.RagioneSociale"
                sCittà = "Negozio.Citta"
            Else
                If strTipoRiepilogo = "Societa" Then
                    sNegozio = "CAST(Cliente.IDCliente  AS nvarchar (10))"
                    sCliente = "Cliente.RagioneSociale"
                    sCittà = "Cliente.Citta"
                Else
                    sNegozio = "'tutti'"
                    sCliente = "''"
                    sCittà = "''"
                End If
            End If
            ' The derived table AVGArticolo averages Prezzo, Costo and CMP per Articolo and
            ' Fascia, so every variant of an article in one fascia carries the same values.
            ' Constant summary columns are left out of GROUP BY by comparing them against their
            ' literal values. Unless bMostraArticoliAZero is set, HAVING drops rows whose stock
            ' sums to zero. For example, Disponibilita 10, Venduto 4, QtaScarPrec 0 and
            ' QtaVendPrec 6 give 0, so that row is excluded. ORDER BY follows the grouping chosen
            ' in lstRaggruppamenti, then strOrdinamento, then sWhere.
            strSql = "SELECT " & sNegozio & " AS IDNegozio, " & sCliente & " AS DescNegozio," &
                    sCittà & " AS Citta,Articolo.Articolo, Articolo.Descrizione AS DescArticolo, " &
                    sFld & " AVG(Articolo.Costo) AS CostoAttuale, " &
                    "AVG(Articolo.CMP) AS CMP, " & IIf(lstRaggruppamenti.Contains("Famiglia"), " Articolo.Famiglia, tblFamiglia.Descrizione AS DescFamiglia, ", "") &
                    IIf(lstRaggruppamenti.Contains("Gruppo"), " Articolo.Gruppo, tblGruppo.Descrizione AS DescGruppo, ", "") &
                    IIf(lstRaggruppamenti.Contains("Reparto"), " Articolo.Reparto, tblReparto.Descrizione AS DescReparto,", "") &
                    IIf(lstRaggruppamenti.Contains("Marchio"), " Articolo.Marchio, tblMarchio.Descrizione AS DescMarchio, ", "") &
                    "  Articolo.StampaInStagione, " &
                    " SUM(Disponibilita  - Venduto + QtaScarPrec - QtaVendPrec) AS Giac, " &
                    "SUM(DisponibilitaCosto - VendutoCosto + ValScarPrec - ValVendPrec) AS GiacCosto  " &
                    "FROM [#tmpFinale] LEFT OUTER JOIN  " &
                    "Negozio ON [#tmpFinale].IDNegozio = Negozio.IDNegozio LEFT JOIN " &
                    "Cliente ON Negozio.IDCliente = Cliente.IDCliente INNER JOIN " &
                    "(SELECT Articolo.IDArticolo, Articolo.Articolo, Articolo.Descrizione, Articolo.Taglia, Articolo.Colore, Articolo.Modello, " &
                    "Articolo.Continuativo, Articolo.StampaInStagione, Articolo.Sesso, Articolo.Anno, Articolo.Stagione, Articolo.Azione, " &
                    "Articolo.Marchio, Articolo.Reparto, Articolo.Gruppo, Articolo.Fascia, " &
                    "Articolo.Famiglia, Articolo.Tipologia, AVGArticolo.Prezzo, AVGArticolo.Costo, AVGArticolo.CMP FROM Articolo INNER JOIN " &
                    "(SELECT Articolo,Fascia, AVG(Prezzo) AS Prezzo, AVG(Costo) AS Costo, " &
                    "AVG(CMP) AS CMP FROM Articolo AS Articolo_1 GROUP BY Articolo, Fascia) AS AVGArticolo ON Articolo.Articolo = AVGArticolo.Articolo AND " &
                    "Articolo.Fascia = AVGArticolo.Fascia) AS Articolo ON [#tmpFinale].IdArticolo = Articolo.IDArticolo  " &
                    "LEFT JOIN tblFascia ON " &
                    "Articolo.Fascia = tblFascia.Codice " &
                    IIf(lstRaggruppamenti.Contains("Famiglia"), " LEFT OUTER JOIN tblFamiglia ON tblFamiglia.Codice = Articolo.Famiglia ", "") &
                    IIf(lstRaggruppamenti.Contains("Gruppo"), " LEFT OUTER JOIN tblGruppo ON Articolo.Gruppo = tblGruppo.Codice ", "") &
                    IIf(lstRaggruppamenti.Contains("Reparto"), " LEFT OUTER JOIN tblReparto ON Articolo.Reparto = tblReparto.Codice ", "") &
                    IIf(lstRaggruppamenti.Contains("Marchio"), " LEFT OUTER JOIN tblMarchio ON Articolo.Marchio = tblMarchio.Codice ", "") &
                    IIf(tipo = "InventarioTaglia", " LEFT OUTER JOIN tblTaglia ON Articolo.Taglia = tblTaglia.Codice ", "") &
                    IIf(tipo = "InventarioTaglia", " LEFT OUTER JOIN tblColore ON Articolo.Colore = tblColore.Codice ", "") &
                    IIf(sFiltro <> "", sFiltro, "") & " GROUP BY " & IIf(sNegozio <> "'tutti'", sNegozio & ", ", "") & IIf(sCliente <> "''", sCliente & ", ", "") & IIf(sCittà <> "''", sCittà & ", ", "") & " Articolo.Articolo, Articolo.Descrizione, " & sGroupBy &
                    IIf(lstRaggruppamenti.Contains("Marchio"), " Articolo.Marchio, tblMarchio.Descrizione , ", "") &
                    IIf(lstRaggruppamenti.Contains("Reparto"), " Articolo.Reparto, tblReparto.Descrizione , ", "") &
                    IIf(lstRaggruppamenti.Contains("Gruppo"), " Articolo.Gruppo, tblGruppo.Descrizione , ", "") &
                    IIf(lstRaggruppamenti.Contains("Famiglia"), " Articolo.Famiglia, tblFamiglia.Descrizione , ", "") &
                    " Articolo.StampaInStagione  " & IIf(bMostraArticoliAZero, "", " HAVING SUM(Disponibilita  - Venduto + QtaScarPrec - QtaVendPrec)<>0 ") &
                    "ORDER BY  Citta, IDNegozio,  " & IIf(lstRaggruppamenti.Contains("Marchio"), " Marchio, ", "") &
                    IIf(lstRaggruppamenti.Contains("Reparto"), " Reparto,", "") &
                    IIf(lstRaggruppamenti.Contains("Gruppo"), " Gruppo, ", "") &
                    IIf(lstRaggruppamenti.Contains("Famiglia"), " Famiglia, ", "") &
                    IIf(strOrdinamento = "Codice", "Articolo, DescArticolo", "DescArticolo, Articolo ") & sWhere


            ' Restores the shared tipo so that later reports see the caller's value, not the
            ' forced size layout.
            tipo = sCopiaTipo

            Return strSql
        Catch ex As Exception
            ' The error is logged and then rethrown wrapped with a report-specific message, so
            ' callers get the original exception as InnerException.
            fendalia.common.MyLog.SystemError("viwReports", "Errore in RitornaStringaSqlInventario", ex)
            Throw New Exception("Errore nella preparazione per la stampa Inventario ", ex)
        End Try
    End Function

#End Region


End Class
