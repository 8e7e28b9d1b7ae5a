' Builds the SQL text for a report of receipt sales made with loyalty cards, limited to the card
' and circuit pairs held in NegoziClienti. The query can also be limited by an optional date range
' and by the general article filter. While it builds the query, the code appends lines to
' COP.Opzioni that describe the chosen print options. There are two query shapes. One groups by
' article, size and colour. The other groups by article only. Both add optional grouping columns
' taken from lstRaggruppamenti. When no card is selected, a message is shown and an empty string
' is returned instead of SQL.
Imports Janus.Windows.GridEX
Imports System.Data.SqlClient


Partial Public Class viewReports
    Inherits viewBase

    ''' <summary>
    ''' Reads the class members NegoziClienti, DTda, DTa, blnUsaFiltriGenerali, bTgColore,
    ''' lstRaggruppamenti, strOrdinamento and strDettaglioFinoA. It only adds to COP.Opzioni and
    ''' never clears it, so any text already there is kept ahead of these lines.
    ''' </summary>
    Private Function RitornaStringaSqlVendutoCard() As String

        Dim FM As New FiltroManager
        Dim StringaSql As String
        Dim StrFiltroCodArt As String
        Dim StrWhere As String = ""
        Dim strDataDalla As String = ""
        Dim strDataAlla As String = ""

        Dim StrFiltroDati As String

        Dim ComponentiCodiceCard() As String

        ' Each entry must have the form "card;circuit". An entry with no ";" gives Split a single
        ' element, so reading index 1 throws IndexOutOfRangeException.
        If Not NegoziClienti Is Nothing AndAlso NegoziClienti.Count > 0 Then

            For Each Card As String In NegoziClienti

                ComponentiCodiceCard = Split(Card, ";")
                ' Single quotes are doubled so that each code stays inside its SQL literal. For
                ' example, the entry "123;A" adds "(Fidelity.CodiceCard = '123' AND
                ' Fidelity.CodiceCircuito = 'A') OR ", and the card code "O'K" becomes 'O''K'.
                StrWhere = StrWhere + "(Fidelity.CodiceCard = '" & Replace(ComponentiCodiceCard(0), "'", "''") & "' AND Fidelity.CodiceCircuito = '" & Replace(ComponentiCodiceCard(1), "'", "''") & "') OR "
            Next

            ' Removes the trailing " OR " (4 characters) left by the loop, then wraps the
            ' alternatives in parentheses. This lets later filters be joined with AND without
            ' mixing with the ORs. For example, two cards give "WHERE ((…) OR (…)) ".
            StrWhere = "WHERE (" & StrWhere.Substring(0, StrWhere.Length - 4) & ") "

            ' DTda must be at least eight characters in yyyyMMdd form, because the option text
            ' slices positions 0–4, 4–6 and 6–8. The date condition is placed inside the Movimento
            ' subquery, not the outer WHERE, so it limits which movements are summed.
            If DTda <> "" Then
                strDataDalla = " AND (Movimento.Data>='" & DataToString(StringToData(DTda, True), True) & "')"
                ' Inserts a line break only when text is already present, so the first option line
                ' has no leading blank line.
                If COP.Opzioni <> "" Then COP.Opzioni &= vbCrLf
                COP.Opzioni &= "Stampa dalla data " & DateSerial(DTda.Substring(0, 4), DTda.Substring(4, 2), DTda.Substring(6, 2)).ToShortDateString
            End If

            If DTa <> "" Then
                ' Same pattern as the start date, with <= so movements on the end date itself are
                ' included.
                strDataAlla = " AND (Movimento.Data<='" & DataToString(StringToData(DTa, True), True) & "')"
                If COP.Opzioni <> "" Then COP.Opzioni &= vbCrLf
                COP.Opzioni &= "Stampa fino alla data " & DateSerial(DTa.Substring(0, 4), DTa.Substring(4, 2), DTa.Substring(6, 2)).ToShortDateString
            End If

            ' StrFiltroDati always starts with the WHERE built above. Any article filter is
            ' appended with AND, so it applies only within the selected cards.
            StrFiltroDati = StrWhere

            If blnUsaFiltriGenerali Then

                ' The filter is appended only when it is non-empty, which avoids a dangling " AND
                ' " in the query.
                StrFiltroCodArt = FM.RitornaStringaSql(False, "Standard", "Articolo")
                If StrFiltroCodArt <> "" Then
                    StrFiltroDati = StrFiltroDati & " AND " & StrFiltroCodArt

                End If
            End If

            ' Chooses between the article, size and colour grouping and the article-only grouping.
            ' Both queries share the same joins and filters.
            If bTgColore Then

                If COP.Opzioni <> "" Then COP.Opzioni &= vbCrLf
                COP.Opzioni &= "Stampa per Articolo, Taglia e Colore"

                ' Movimento quantity is multiplied by -1, and price and cost are multiplied by
                ' that negated quantity, so Qta, QtaXPrezzo and QtaXCosto are line totals with the
                ' sign flipped. Only ScontrinoT_Promo rows with Tipo 'FC' are joined. Cliente is a
                ' LEFT join, so a card with no linked client still appears, and ISNULL falls back
                ' to the Fidelity name and city. Each optional grouping adds a select column, a
                ' LEFT join and GROUP BY entries, and these three must stay in step or SQL Server
                ' rejects the non-grouped column. GROUP BY includes IDScontrinoTServer, so totals
                ' are per receipt and article, not per article overall.
                StringaSql = " SELECT  ScontrinoT.IDNegozio, Negozio.Descrizione, Negozio.Citta, SUM(Movimento.Quantita) AS Qta, SUM(Movimento.Prezzo) AS QtaXPrezzo, SUM(Movimento.Costo) AS QtaXCosto, Articolo.Articolo, " &
                                IIf(lstRaggruppamenti.Contains("Marchio"), " Articolo.Marchio + ' ' + tblMarchio.Descrizione AS Marchio, ", "") &
                                IIf(lstRaggruppamenti.Contains("Reparto"), " Articolo.Reparto + ' ' + tblReparto.Descrizione AS Reparto, ", "") &
                                IIf(lstRaggruppamenti.Contains("Fascia"), " Articolo.Fascia + ' ' + tblFascia.Descrizione AS Fascia, ", "") &
                                IIf(lstRaggruppamenti.Contains("Gruppo"), " Articolo.Gruppo + ' ' + tblGruppo.Descrizione AS Gruppo, ", "") &
                                IIf(lstRaggruppamenti.Contains("Famiglia"), " Articolo.Famiglia + ' ' + tblFamiglia.Descrizione AS Famiglia, ", "") &
                                "Articolo.Taglia, Articolo.Colore, Articolo.Descrizione AS DescArticolo,  " &
                                 "ScontrinoT_Promo.Codice AS CodiceCard, Cliente.IDCliente, ISNULL(Cliente.RagioneSociale,Fidelity.RagioneSociale) AS RagioneSociale, ISNULL(Cliente.Citta,Fidelity.Citta) AS CittaCliente, " &
                                IIf(lstRaggruppamenti.Contains("Data"), " ScontrinoT.Data,", "") &
                                " ScontrinoT.IDScontrinoTServer " &
                                " FROM ScontrinoT INNER JOIN " &
                                " (SELECT IDScontrinoTServer, Codice, Circuito FROM ScontrinoT_Promo WHERE  (Tipo = 'FC')) AS ScontrinoT_Promo ON ScontrinoT.IDScontrinoTServer = ScontrinoT_Promo.IDScontrinoTServer INNER JOIN " &
                                " Negozio ON ScontrinoT.IDNegozio = Negozio.IDNegozio INNER JOIN " &
                                " (SELECT  IDNegozio, CodiceDocumento, IDArticolo, Quantita * - 1 AS Quantita, Prezzo * Quantita * - 1 AS Prezzo, Costo * Quantita * - 1 AS Costo FROM  Movimento WHERE (Movimento.TipoDocumento = N'Scontrino') " & strDataDalla & strDataAlla & ") AS Movimento ON ScontrinoT.IDScontrinoTServer = Movimento.CodiceDocumento AND ScontrinoT.IDNegozio = Movimento.IDNegozio INNER JOIN " &
                                " Articolo ON Movimento.IDArticolo = Articolo.IDArticolo INNER JOIN " &
                                " Fidelity ON ScontrinoT_Promo.Codice = Fidelity.CodiceCard AND ScontrinoT_Promo.Circuito = Fidelity.CodiceCircuito LEFT OUTER JOIN " &
                                " Cliente ON Fidelity.IDCliente = Cliente.IDCliente " &
                                 IIf(lstRaggruppamenti.Contains("Reparto"), " LEFT OUTER JOIN tblReparto ON Articolo.Reparto = tblReparto.Codice ", "") &
                                IIf(lstRaggruppamenti.Contains("Marchio"), " LEFT OUTER JOIN tblMarchio ON Articolo.Marchio = tblMarchio.Codice ", "") &
                                IIf(lstRaggruppamenti.Contains("Fascia"), " LEFT OUTER JOIN tblFascia  ON tblFascia.Codice = Articolo.Fascia ", "") &
                                IIf(lstRaggruppamenti.Contains("Gruppo"), " LEFT OUTER JOIN tblGruppo ON Articolo.Gruppo = tblGruppo.Codice ", "") &
                                IIf(lstRaggruppamenti.Contains("Famiglia"), " LEFT OUTER JOIN tblFamiglia  ON tblFamiglia.Codice = Articolo.Famiglia ", "") &
                                StrFiltroDati &
                                " GROUP BY ScontrinoT_Promo.Codice, Cliente.IDCliente, ISNULL(Cliente.RagioneSociale,Fidelity.RagioneSociale), ISNULL(Cliente.Citta,Fidelity.Citta), ScontrinoT.IDNegozio, Negozio.Descrizione, Negozio.Citta " &
                                IIf(lstRaggruppamenti.Contains("Data"), ", ScontrinoT.Data", "") &
                                ", ScontrinoT.IDScontrinoTServer , Articolo.Articolo, Articolo.Taglia, Articolo.Colore, Articolo.Descrizione " &
                                IIf(lstRaggruppamenti.Contains("Famiglia"), " ,Articolo.Famiglia,tblFamiglia.Descrizione ", "") &
                                IIf(lstRaggruppamenti.Contains("Gruppo"), " ,Articolo.Gruppo, tblGruppo.Descrizione ", "") &
                                IIf(lstRaggruppamenti.Contains("Fascia"), " ,Articolo.Fascia, tblFascia.Descrizione ", "") &
                                IIf(lstRaggruppamenti.Contains("Reparto"), " ,Articolo.Reparto, tblReparto.Descrizione ", "") &
                                IIf(lstRaggruppamenti.Contains("Marchio"), " ,Articolo.Marchio,tblMarchio.Descrizione ", "") &
                                " ORDER BY " & IIf(strOrdinamento = "Codice", " Articolo.Articolo, Articolo.Descrizione", "Articolo.Descrizione, Articolo.Articolo") & ", Articolo.Taglia, Articolo.Colore"

            Else
                ' Records the detail level from strDettaglioFinoA in the print options. Nothing in
                ' this method uses that value to change the SQL.
                If COP.Opzioni <> "" Then COP.Opzioni &= vbCrLf
                COP.Opzioni &= "Stampa con dettaglio " & strDettaglioFinoA

                ' Same query as the size and colour branch, but without Articolo.Taglia and
                ' Articolo.Colore in SELECT, GROUP BY and ORDER BY. Quantities of every size and
                ' colour of an article on one receipt are therefore summed into one row. Sorting
                ' uses only code and description, in the order that strOrdinamento selects.
                StringaSql = " SELECT  ScontrinoT.IDNegozio, Negozio.Descrizione, Negozio.Citta, SUM(Movimento.Quantita) AS Qta, SUM(Movimento.Prezzo) AS QtaXPrezzo, SUM(Movimento.Costo) AS QtaXCosto, Articolo.Articolo, " &
                                IIf(lstRaggruppamenti.Contains("Marchio"), " Articolo.Marchio + ' ' + tblMarchio.Descrizione AS Marchio, ", "") &
                                IIf(lstRaggruppamenti.Contains("Reparto"), " Articolo.Reparto + ' ' + tblReparto.Descrizione AS Reparto, ", "") &
                                IIf(lstRaggruppamenti.Contains("Fascia"), " Articolo.Fascia + ' ' + tblFascia.Descrizione AS Fascia, ", "") &
                                IIf(lstRaggruppamenti.Contains("Gruppo"), " Articolo.Gruppo + ' ' + tblGruppo.Descrizione AS Gruppo, ", "") &
                                IIf(lstRaggruppamenti.Contains("Famiglia"), " Articolo.Famiglia + ' ' + tblFamiglia.Descrizione AS Famiglia, ", "") &
                                "Articolo.Descrizione AS DescArticolo, " &
                                " ScontrinoT_Promo.Codice AS CodiceCard, Cliente.IDCliente, ISNULL(Cliente.RagioneSociale,Fidelity.RagioneSociale) AS RagioneSociale, ISNULL(Cliente.Citta,Fidelity.Citta) AS CittaCliente, " &
                                IIf(lstRaggruppamenti.Contains("Data"), " ScontrinoT.Data,", "") &
                                " ScontrinoT.IDScontrinoTServer " &
                                " FROM ScontrinoT INNER JOIN " &
                                " (SELECT IDScontrinoTServer, Codice, Circuito FROM ScontrinoT_Promo WHERE  (Tipo = 'FC')) AS ScontrinoT_Promo ON ScontrinoT.IDScontrinoTServer = ScontrinoT_Promo.IDScontrinoTServer INNER JOIN " &
                                " Negozio ON ScontrinoT.IDNegozio = Negozio.IDNegozio INNER JOIN " &
                                " (SELECT  IDNegozio, CodiceDocumento, IDArticolo, Quantita * - 1 AS Quantita, Prezzo * Quantita * - 1 AS Prezzo, Costo * Quantita * - 1 AS Costo FROM  Movimento WHERE (Movimento.TipoDocumento = N'Scontrino') " & strDataDalla & strDataAlla & ") AS Movimento ON ScontrinoT.IDScontrinoTServer = Movimento.CodiceDocumento AND  ScontrinoT.IDNegozio = Movimento.IDNegozio INNER JOIN " &
                                " Articolo ON Movimento.IDArticolo = Articolo.IDArticolo  INNER JOIN " &
                                " Fidelity ON ScontrinoT_Promo.Codice = Fidelity.CodiceCard AND ScontrinoT_Promo.Circuito = Fidelity.CodiceCircuito LEFT OUTER JOIN " &
                                " Cliente ON Fidelity.IDCliente = Cliente.IDCliente " &
                                 IIf(lstRaggruppamenti.Contains("Reparto"), " LEFT OUTER JOIN tblReparto ON Articolo.Reparto = tblReparto.Codice ", "") &
                                IIf(lstRaggruppamenti.Contains("Marchio"), " LEFT OUTER JOIN tblMarchio ON Articolo.Marchio = tblMarchio.Codice ", "") &
                                IIf(lstRaggruppamenti.Contains("Fascia"), " LEFT OUTER JOIN tblFascia  ON tblFascia.Codice = Articolo.Fascia ", "") &
                                IIf(lstRaggruppamenti.Contains("Gruppo"), " LEFT OUTER JOIN tblGruppo ON Articolo.Gruppo = tblGruppo.Codice ", "") &
                                IIf(lstRaggruppamenti.Contains("Famiglia"), " LEFT OUTER JOIN tblFamiglia  ON tblFamiglia.Codice = Articolo.Famiglia ", "") &
                                StrFiltroDati &
                                " GROUP BY ScontrinoT_Promo.Codice, Cliente.IDCliente, ISNULL(Cliente.RagioneSociale,Fidelity.RagioneSociale),  ISNULL(Cliente.Citta,Fidelity.Citta), ScontrinoT.IDNegozio, Negozio.Descrizione, Negozio.Citta " &
                                IIf(lstRaggruppamenti.Contains("Data"), ", ScontrinoT.Data", "") &
                                ", ScontrinoT.IDScontrinoTServer , Articolo.Articolo, Articolo.Descrizione " &
                                IIf(lstRaggruppamenti.Contains("Famiglia"), ", Articolo.Famiglia, tblFamiglia.Descrizione ", "") &
                                IIf(lstRaggruppamenti.Contains("Gruppo"), ", Articolo.Gruppo, tblGruppo.Descrizione ", "") &
                                IIf(lstRaggruppamenti.Contains("Fascia"), ", Articolo.Fascia, tblFascia.Descrizione ", "") &
                                IIf(lstRaggruppamenti.Contains("Reparto"), ", Articolo.Reparto, tblReparto.Descrizione ", "") &
                                IIf(lstRaggruppamenti.Contains("Marchio"), ", Articolo.Marchio,tblMarchio.Descrizione ", "") &
                                " ORDER BY " & IIf(strOrdinamento = "Codice", " Articolo.Articolo, Articolo.Descrizione", " Articolo.Descrizione, Articolo.Articolo")

            End If

        Else
            ' With no selected card there would be no WHERE clause, so the query would cover every
            ' card sale; the user is warned instead.
            frmMsgBox.MostraMessaggio("Nessun cliente selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            ' Callers must treat an empty string as "no query" and not run it.
            Return ""
        End If

        ' StringaSql is assigned in both branches of the bTgColore test, so it is always set when
        ' this point is reached.
        Return StringaSql

    End Function


End Class
