' Exports one store's receipts carrying an Elverix loyalty-card code as pipe-delimited text.
' esportaFidelityElverixHeader adds one header.txt row per receipt and card code, plus one CASH
' payment row in tender.txt for each receipt in state P. esportaFidelityElverixDetails adds one
' lines.txt row per receipt line. Both pick their date window the same way: with both bounds given
' they filter on the receipt date; otherwise they start from the store's SyncFidelityDradetix mark
' or a configured number of days back and filter on storage time. Each runs its query inside a
' TransactionScope on a newly opened connection and loads it into the class's DT table through its
' DA adapter, which every call replaces. Files are opened in append mode, so repeated calls add to
' the same files.
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager.DBCostantManager
Imports DorvoRio.Utility
Imports System.Transactions

Namespace Manager
    Partial Public Class SyncManager

#Region "Event Handler"
        ''' <summary>
        ''' Signatures for the class's completion and progress events; the InCorso variants carry a
        ''' progress value and a total.
        ''' </summary>
        Public Delegate Sub OperazioneCompletataEventHandler()
        Public Delegate Sub OperazioneInCorsoEventHandler(ByVal Avanzamento As Integer, ByVal Totale As Integer)
        Public Delegate Sub SalvataggioCompletatoEventHandler()
        Public Delegate Sub SalvataggioInCorsoEventHandler(ByVal Avanzamento As Integer, ByVal Totale As Integer)
#End Region

#Region "Variabili Classe"
#End Region

#Region "Private Procedure"
        ''' <summary>
        ''' Writes the Elverix loyalty receipts of one store to header.txt and tender.txt in the
        ''' pathFile folder. daData and aData may be Nothing; the date rules below decide the
        ''' window.
        ''' </summary>
        Private Sub esportaFidelityElverixHeader(ByVal negozio As NegoziManager.Negozio, ByVal daData As System.Nullable(Of Date), ByVal aData As System.Nullable(Of Date), ByVal pathFile As String)

            'Imposto la data di inizio e fine
            Dim dataIniziale As Date, dataFinale As Date
            ' Filter for the first UNION half, the receipts outside EL and AN;
            ' whereScontrinoTData2 filters the second half, so the two halves can use different
            ' date columns.
            Dim whereScontrinoTData As String = Nothing
            Dim whereScontrinoTData2 As String = Nothing

            'Imposto la data
            If daData.HasValue AndAlso daData > Date.MinValue AndAlso daData < Date.MaxValue AndAlso aData.HasValue AndAlso aData > Date.MinValue AndAlso aData < Date.MaxValue Then
                ' The start is cut to midnight, so the whole first day is included whatever time
                ' daData carries.
                dataIniziale = daData.Value.Date
                ' An earlier end day is covered up to 23:59:59.997, the last instant a SQL datetime
                ' holds on that day. When the end day is today, the given time is kept as the upper bound.
                If (aData.Value.Date = Now.Date) Then dataFinale = aData.Value Else dataFinale = aData.Value.Date.AddDays(1).AddMilliseconds(-3)
                ' In an explicit range both halves filter on the receipt's own date, Data, not on
                ' when the row was stored.
                whereScontrinoTData = "AND (ScontrinoT.Data >= @DataIni) AND (ScontrinoT.Data <= @DataFine) "
                whereScontrinoTData2 = "AND (ScontrinoT.Data >= @DataIni) AND (ScontrinoT.Data <= @DataFine) "
            Else
                ' Incremental mode: the store's SyncFidelityDradetix mark is the start with its
                ' time kept, so receipts stored earlier on that same day are not taken again.
                If negozio.SyncFidelityDradetix > Date.MinValue AndAlso negozio.SyncFidelityDradetix < Date.MaxValue Then
                    dataIniziale = negozio.SyncFidelityDradetix
                Else
                    ' Without a usable mark the window starts at midnight GiorniDiSincronizzazione
                    ' days ago; with 7 and a run at 10:00, it starts seven days earlier at 00:00.
                    dataIniziale = Now.Date.AddDays(-CFGManager.GiorniDiSincronizzazione)
                End If
                ' An end bound alone still caps the incremental window, with the same end-of-day
                ' rule as the explicit range.
                If (aData.HasValue AndAlso aData > Date.MinValue AndAlso aData < Date.MaxValue) Then
                    If (aData.Value.Date = Now.Date) Then dataFinale = aData.Value Else dataFinale = aData.Value.Date.AddDays(1).AddMilliseconds(-3)
                Else
                    ' No end bound: everything stored up to the moment of the run.
                    dataFinale = Now
                End If
                ' Incremental mode matches receipts outside EL and AN on insertion time DataIns,
                ' so a receipt is picked up by the first run after it is stored, whatever its
                ' Data.
                whereScontrinoTData = "AND (ScontrinoT.DataIns >= @DataIni) AND (ScontrinoT.DataIns <= @DataFine) "
                ' EL and AN receipts are matched on DataMod when it is set, falling back to
                ' DataIns, so a receipt changed after insertion falls in the window of its last
                ' change.
                whereScontrinoTData2 = "AND (ISNULL(ScontrinoT.DataMod,ScontrinoT.DataIns) >= @DataIni) AND (ISNULL(ScontrinoT.DataMod,ScontrinoT.DataIns) <= @DataFine) "
            End If

            'Carico tutti i dati
            Using Scope As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                ' Any exception skips Scope.Complete, so the scope ends without completing, and
                ' the exception is passed on to the caller. Text already appended to the files
                ' stays there, because file writes are not part of the transaction.
                Try
                    'Carico i dati giornalieri
                    Using cn As DbConnection = SQLDatabase.getNewOpenConnection
                        ' A fresh table on each call, stored in the class's DT member, so rows
                        ' from an earlier call never reach this export.
                        DT = New DataTable("Tabella")

                        'Preparo il comando
                        Dim DC As DbCommand = MyCastDB.NuovoCommand 'Preparo un nuovo comando
                        ' The two halves are joined by UNION ALL. The first takes receipts not in
                        ' EL or AN (with or without the CH_ prefix), so its Stato is always P. The
                        ' second takes only those receipts, mapping EL to D and AN to V. Promo is
                        ' grouped by receipt and card code, so a receipt with two different
                        ' Elverix codes yields two header rows. Tipo is RETURN only when the
                        ' receipt has returns and no sales; mixed receipts are SALE. Omaggi counts
                        ' lines with Importo 0 at list price times quantity. TicketTime keeps
                        ' hhmm, and DataIns is yyyymmdd followed by hhmmss, 14 characters in all.
                        DC.CommandText = _
                            "SELECT CONVERT(nvarchar(10),ScontrinoT.Data,112) AS TicketDate, " & _
                            "ScontrinoT.IDScontrinoTServer, " & _
                            "0 AS DWH," & _
                            "ScontrinoT.IDNegozio, " & _
                            "ScontrinoT.IDOperatore, " & _
                            "REPLACE(CONVERT(nvarchar(5),ScontrinoT.Data,8),':','') AS TicketTime, " & _
                            "'08' AS Currency, " & _
                            "CONVERT(decimal(18,2),ScontrinoT.Totale) AS Totale, " & _
                            "CONVERT(decimal(18,2),ScontrinoD.Iva) AS IVA, " & _
                            "CONVERT(decimal(18,2),ScontrinoD.ImportoVenduto+ScontrinoD.ImportoReso) AS Venduto, " & _
                            "CONVERT(decimal(18,2),ScontrinoD.ImportoOmaggi) AS Omaggi, " & _
                            "0.00 AS Tayloring, " & _
                            "0.00 AS Shipping, " & _
                            "0.00 AS Fees, " & _
                            "Promo.Codice AS Card, " & _
                            "CASE WHEN ScontrinoD.ImportoReso<0 AND ScontrinoD.ImportoVenduto=0 THEN 'RETURN' ELSE 'SALE' END AS Tipo, " & _
                            "CASE REPLACE(ScontrinoT.Stato,'CH_','') WHEN 'EL' THEN 'D' WHEN 'AN' THEN 'D' ELSE 'P' END AS Stato, " & _
                            "CONVERT(nvarchar(10),ScontrinoT.DataIns,112) + REPLACE(CONVERT(nvarchar(8),ScontrinoT.DataIns,8),':','') AS DataIns " & _
                            "FROM ScontrinoT " & _
                            "INNER JOIN (" & _
                                "SELECT IDScontrinoTServer, Codice " & _
                                "FROM ScontrinoT_Promo " & _
                                "WHERE Tipo='FC' AND Circuito = 'ELVERIX' " & _
                                "GROUP BY  IDScontrinoTServer, Codice" & _
                            ") AS Promo " & _
                            "ON ScontrinoT.IDScontrinoTServer = Promo.IDScontrinoTServer " & _
                            "INNER JOIN (" & _
                                "SELECT IDScontrinoTServer, " & _
                                "SUM(Quantita * (CASE TipoAzione WHEN 'RES' THEN - 1 ELSE 1 END)) AS Capi, " & _
                                "SUM(Importo * (CASE TipoAzione WHEN 'VEN' THEN 1 ELSE 0 END)) AS ImportoVenduto, " & _
                                "SUM(Importo * (CASE TipoAzione WHEN 'RES' THEN -1 ELSE 0 END)) AS ImportoReso, " & _
                                "SUM(PrezzoAn * Quantita * (CASE Importo WHEN 0 THEN 1 ELSE 0 END)) AS ImportoOmaggi, " & _
                                "SUM(Importo * (CASE TipoAzione WHEN 'RES' THEN -1 ELSE 1 END) * ( 1 - 100/ (100 + ISNULL(tblIva.prc_iva," & CFGManager.IVA & ")))) AS Iva " & _
                                "FROM ScontrinoD " & _
                                "LEFT OUTER JOIN tblIva ON ScontrinoD.IVA = tblIva.cod_iva " & _
                                "GROUP BY IDScontrinoTServer" & _
                            ") AS ScontrinoD " & _
                            "ON ScontrinoT.IDScontrinoTServer = ScontrinoD.IDScontrinoTServer " & _
                            "WHERE (ScontrinoT.IDNegozio = @IDNegozio) " & _
                            "AND (ScontrinoT.Stato <> N'EL') AND (ScontrinoT.Stato <> N'CH_EL') " & _
                            "AND (ScontrinoT.Stato <> N'AN') AND (ScontrinoT.Stato <> N'CH_AN') " & whereScontrinoTData & _
                            " UNION ALL " & _
                            "SELECT CONVERT(nvarchar(10),ScontrinoT.Data,112) AS TicketDate, " & _
                            "ScontrinoT.IDScontrinoTServer, " & _
                            "0 AS DWH," & _
                            "ScontrinoT.IDNegozio, " & _
                            "ScontrinoT.IDOperatore, " & _
                            "REPLACE(CONVERT(nvarchar(5),ScontrinoT.Data,8),':','') AS TicketTime, " & _
                            "'08' AS Currency, " & _
                            "CONVERT(decimal(18,2),ScontrinoT.Totale) AS Totale, " & _
                            "CONVERT(decimal(18,2),ScontrinoD.Iva) AS IVA, " & _
                            "CONVERT(decimal(18,2),ScontrinoD.ImportoVenduto+ScontrinoD.ImportoReso) AS Venduto, " & _
                            "CONVERT(decimal(18,2),ScontrinoD.ImportoOmaggi) AS Omaggi, " & _
                            "0.00 AS Tayloring, " & _
                            "0.00 AS Shipping, " & _
                            "0.00 AS Fees, " & _
                            "Promo.Codice AS Card, " & _
                            "CASE WHEN ScontrinoD.ImportoReso<0 AND ScontrinoD.ImportoVenduto=0 THEN 'RETURN' ELSE 'SALE' END AS Tipo, " & _
                            "CASE REPLACE(ScontrinoT.Stato,'CH_','') WHEN 'EL' THEN 'D' WHEN 'AN' THEN 'V' ELSE 'P' END AS Stato, " & _
                            "CONVERT(nvarchar(10),ScontrinoT.DataIns,112) + REPLACE(CONVERT(nvarchar(8),ScontrinoT.DataIns,8),':','') AS DataIns " & _
                            "FROM ScontrinoT " & _
                            "INNER JOIN (" & _
                                "SELECT IDScontrinoTServer, Codice " & _
                                "FROM ScontrinoT_Promo " & _
                                "WHERE Tipo='FC' AND Circuito = 'ELVERIX' " & _
                                "GROUP BY IDScontrinoTServer, Codice" & _
                            ") AS Promo " & _
                            "ON ScontrinoT.IDScontrinoTServer = Promo.IDScontrinoTServer " & _
                            "INNER JOIN (" & _
                                "SELECT IDScontrinoTServer, " & _
                                "SUM(Quantita * (CASE TipoAzione WHEN 'RES' THEN - 1 ELSE 1 END)) AS Capi, " & _
                                "SUM(Importo * (CASE TipoAzione WHEN 'VEN' THEN 1 ELSE 0 END)) AS ImportoVenduto, " & _
                                "SUM(Importo * (CASE TipoAzione WHEN 'RES' THEN -1 ELSE 0 END)) AS ImportoReso, " & _
                                "SUM(PrezzoAn * Quantita * (CASE Importo WHEN 0 THEN 1 ELSE 0 END)) AS ImportoOmaggi, " & _
                                "SUM(Importo * (CASE TipoAzione WHEN 'RES' THEN -1 ELSE 1 END) * ( 1 - 100/ (100 + ISNULL(tblIva.prc_iva," & CFGManager.IVA & ")))) AS Iva " & _
                                "FROM ScontrinoD " & _
                                "LEFT OUTER JOIN tblIva ON ScontrinoD.IVA = tblIva.cod_iva " & _
                                "GROUP BY IDScontrinoTServer" & _
                            ") AS ScontrinoD " & _
                            "ON ScontrinoT.IDScontrinoTServer = ScontrinoD.IDScontrinoTServer " & _
                            "WHERE (ScontrinoT.IDNegozio = @IDNegozio) " & _
                            "AND ((ScontrinoT.Stato = N'EL') OR (ScontrinoT.Stato = N'CH_EL') OR (ScontrinoT.Stato = N'AN') OR (ScontrinoT.Stato = N'CH_AN')) " & whereScontrinoTData2 & _
                            "ORDER BY ScontrinoT.IDNegozio,ScontrinoT.IDScontrinoTServer ASC"
                        ' The same three parameters serve both halves of the UNION. The inner
                        ' joins drop receipts with no ScontrinoD line or no FC ELVERIX promo row.
                        ' IVA takes each line's tblIva rate, or CFGManager.IVA written into the
                        ' SQL text when no row matches. Venduto is net: a VEN line of 100 and a
                        ' RES line with Importo 30 give 100 + (-30) = 70.
                        DC.Parameters.Add(MyCastDB.NuovoParametro("@DataIni", MyCastDB.tipiDati.Data, 50))
                        DC.Parameters.Add(MyCastDB.NuovoParametro("@DataFine", MyCastDB.tipiDati.Data, 50))
                        DC.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
                        ' Example: daData at 15:20 on day D and aData on an earlier day E (not
                        ' today) give @DataIni = D 00:00:00 and @DataFine = E 23:59:59.997.
                        DC.Parameters("@DataIni").Value = dataIniziale 'Giorno iniziale
                        DC.Parameters("@DataFine").Value = dataFinale 'Giorno finale
                        ' The store ID is bound as text, and both halves exclude rows of other
                        ' stores.
                        DC.Parameters("@IDNegozio").Value = negozio.IDNegozio
                        DC.Connection = cn
                        ' DA is a class member replaced on each call. Fill loads the 18 selected
                        ' columns in select order, which fixes the indexes used below.
                        Me.DA = MyCastDB.NuovoDataAdapter(DC)
                        Me.DA.Fill(DT)

                        'Preparo i dati per l'esportazione
                        Dim sbH As New StringBuilder()
                        ' sbT collects tender.txt rows; ultimoTender holds the receipt ID of the
                        ' last tender row written, starting empty.
                        Dim sbT As New StringBuilder()
                        Dim ultimoTender As String = Nothing
                        ' ORDER BY covers the whole UNION, so all header rows of one receipt sit
                        ' next to each other; the tender check below depends on that adjacency.
                        For Each row As DataRow In DT.Rows
                            'Righe Head
                            For i As Integer = 0 To row.ItemArray.Length - 1
                                ' Every column is written as text followed by a pipe, so a row
                                ' ends with a trailing pipe. Commas become dots, so a decimal
                                ' formatted as 12,50 is written as 12.50; commas inside text
                                ' values change too.
                                sbH.Append(CStr(row(i)).Replace(",", ".") & "|")
                            Next
                            sbH.AppendLine()

                            'Righe Tender
                            If CStr(row(16)) = "P" AndAlso CStr(row(1)) <> ultimoTender Then
                                ultimoTender = CStr(row(1))
                                ' Tender layout: TicketDate|receipt
                                ' ID|1|DWH|IDNegozio|CASH|0|Totale|Currency| followed by seven
                                ' empty fields.
                                For i2 As Integer = 0 To 1
                                    sbT.Append(CStr(row(i2)).Replace(",", ".") & "|")
                                Next
                                sbT.Append("1|")
                                For i3 As Integer = 2 To 3
                                    sbT.Append(CStr(row(i3)).Replace(",", ".") & "|")
                                Next
                                ' Column 7 is Totale and column 6 the currency code, written in
                                ' that order, so the whole receipt total is reported as one CASH
                                ' payment.
                                sbT.Append("CASH|0|" & CStr(row(7)).Replace(",", ".") & "|" & CStr(row(6)).Replace(",", ".") & "|")
                                sbT.Append("|||||||")
                                sbT.AppendLine()
                            End If
                        Next

                        'Scrivo nel file il risultato
                        My.Computer.FileSystem.WriteAllText(pathFile & "\header.txt", sbH.ToString(), True, Encoding.Default)
                        My.Computer.FileSystem.WriteAllText(pathFile & "\tender.txt", sbT.ToString(), True, Encoding.Default)
                    End Using

                    ' Su il Transaction Scope.
                    Scope.Complete()

                Catch ex As Exception
                    'Lancio eccezzione
                    Throw ex
                End Try
            End Using
        End Sub
        ''' <summary>
        ''' Appends one lines.txt row per receipt line, using the same date rules as the header
        ''' export. Only receipts outside the EL and AN states are exported. In incremental mode
        ''' they are matched on DataIns alone, without the DataMod fallback.
        ''' </summary>
        Private Sub esportaFidelityElverixDetails(ByVal negozio As NegoziManager.Negozio, ByVal daData As System.Nullable(Of Date), ByVal aData As System.Nullable(Of Date), ByVal pathFile As String)

            'Imposto la data di inizio e fine
            Dim dataIniziale As Date, dataFinale As Date
            ' One filter string suffices, because the details query has a single SELECT.
            Dim whereScontrinoTData As String = Nothing

            'Imposto la data
            If daData.HasValue AndAlso daData > Date.MinValue AndAlso daData < Date.MaxValue AndAlso aData.HasValue AndAlso aData > Date.MinValue AndAlso aData < Date.MaxValue Then
                dataIniziale = daData.Value.Date
                ' The end-of-day rule is the same as in the header export: a past day runs to
                ' 23:59:59.997, and today keeps the given time.
                If (aData.Value.Date = Now.Date) Then dataFinale = aData.Value Else dataFinale = aData.Value.Date.AddDays(1).AddMilliseconds(-3)
                whereScontrinoTData = "AND (ScontrinoT.Data >= @DataIni) AND (ScontrinoT.Data <= @DataFine) "
            Else
                If negozio.SyncFidelityDradetix > Date.MinValue AndAlso negozio.SyncFidelityDradetix < Date.MaxValue Then
                    dataIniziale = negozio.SyncFidelityDradetix
                Else
                    dataIniziale = Now.Date.AddDays(-CFGManager.GiorniDiSincronizzazione)
                End If
                If (aData.HasValue AndAlso aData > Date.MinValue AndAlso aData < Date.MaxValue) Then
                    If (aData.Value.Date = Now.Date) Then dataFinale = aData.Value Else dataFinale = aData.Value.Date.AddDays(1).AddMilliseconds(-3)
                Else
                    dataFinale = Now
                End If
                whereScontrinoTData = "AND (ScontrinoT.DataIns >= @DataIni) AND (ScontrinoT.DataIns <= @DataFine) "
            End If

            'Carico tutti i dati
            Using Scope As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                Try
                    'Carico i dati giornalieri
                    Using cn As DbConnection = SQLDatabase.getNewOpenConnection
                        ' A fresh table on each call, as in the header export, so the two exports
                        ' never share rows.
                        DT = New DataTable("Tabella")

                        'Preparo il comando
                        Dim DC As DbCommand = MyCastDB.NuovoCommand 'Preparo un nuovo comando
                        ' Promo is grouped by receipt only, so a receipt with several Elverix
                        ' codes still gives each line once. Lines whose IDArticolo has no Articolo
                        ' row are dropped by the inner join. Sequenza numbers each receipt's lines
                        ' from 1, but OVER orders only by its partition keys, so no line column
                        ' decides the numbering. Qta is negative for RES lines, while QtaScontata
                        ' keeps the unsigned quantity. With PrezzoAn 100 and Prezzo 80,
                        ' ScontoUnitario is 20.
                        DC.CommandText = _
                            "SELECT CONVERT(nvarchar(10), ScontrinoT.Data, 112) AS TicketDate, " & _
                            "ScontrinoT.IDScontrinoTServer AS TicketNr, " & _
                            "ROW_NUMBER() OVER(PARTITION BY ScontrinoT.IDNegozio, ScontrinoT.IDScontrinoTServer ORDER BY ScontrinoT.IDNegozio,ScontrinoT.IDScontrinoTServer  DESC) AS Sequenza, " & _
                            "0 AS DWH, " & _
                            "ScontrinoT.IDNegozio, " & _
                            "Articolo.Articolo, " & _
                            "ScontrinoD.AnnoAn + ScontrinoD.StagioneAn AS Stagione, " & _
                            "Articolo.Taglia, " & _
                            "Articolo.Colore, " & _
                            "CONVERT(int,ScontrinoD.Quantita * (CASE ScontrinoD.TipoAzione WHEN 'RES' THEN - 1 ELSE 1 END)) AS Qta, " & _
                            " CONVERT(decimal(18,2),ScontrinoD.Importo) AS Importo, " & _
                            "'08' AS ValutaVendita, " & _
                            " CONVERT(decimal(18,2),ScontrinoD.CostoAn) AS Costo, " & _
                            "CONVERT(decimal(18,2),ScontrinoD.CostoAn) AS CostoOrigine, " & _
                            "'08' AS ValutaCosto, " & _
                            " CONVERT(decimal(18,2),ScontrinoD.PrezzoAn) As PrezzoOrigine, " & _
                            "ISNULL(Articolo.Iva,'" & CFGManager.IVA & "') AS Iva, " & _
                            "ScontrinoT.IDOperatore, " & _
                            " CONVERT(decimal(18,2),ScontrinoD.PrezzoAn - ScontrinoD.Prezzo) AS ScontoUnitario, " & _
                            "CASE WHEN (ScontrinoD.PrezzoAn-ScontrinoD.Prezzo)<>0 THEN CONVERT(int,ScontrinoD.Quantita) ELSE 0 END AS QtaScontata " & _
                            "FROM ScontrinoT " & _
                            "INNER JOIN (" & _
                            "SELECT IDScontrinoTServer " & _
                            "FROM ScontrinoT_Promo " & _
                            "WHERE Tipo='FC' AND Circuito = 'ELVERIX' " & _
                            "GROUP BY IDScontrinoTServer" & _
                            ") AS Promo " & _
                            "ON ScontrinoT.IDScontrinoTServer = Promo.IDScontrinoTServer " & _
                            "INNER JOIN ScontrinoD " & _
                            "ON ScontrinoT.IDScontrinoTServer = ScontrinoD.IDScontrinoTServer " & _
                            "INNER JOIN Articolo " & _
                            "ON ScontrinoD.IDArticolo = Articolo.IDArticolo " & _
                            "WHERE (ScontrinoT.IDNegozio = @IDNegozio) " & _
                            "AND (ScontrinoT.Stato <> N'EL') AND (ScontrinoT.Stato <> N'CH_EL') " & _
                            "AND (ScontrinoT.Stato <> N'AN') AND (ScontrinoT.Stato <> N'CH_AN') " & whereScontrinoTData & _
                            "ORDER BY ScontrinoT.IDNegozio,ScontrinoT.IDScontrinoTServer ASC"
                        ' When Articolo.Iva is null, the Iva column falls back to CFGManager.IVA,
                        ' written into the SQL as a quoted text literal.
                        DC.Parameters.Add(MyCastDB.NuovoParametro("@DataIni", MyCastDB.tipiDati.Data, 50))
                        DC.Parameters.Add(MyCastDB.NuovoParametro("@DataFine", MyCastDB.tipiDati.Data, 50))
                        DC.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
                        DC.Parameters("@DataIni").Value = dataIniziale 'Giorno iniziale
                        DC.Parameters("@DataFine").Value = dataFinale 'Giorno finale
                        DC.Parameters("@IDNegozio").Value = negozio.IDNegozio
                        DC.Connection = cn
                        Me.DA = MyCastDB.NuovoDataAdapter(DC)
                        ' Fill yields 20 columns per row, in the order of the select list.
                        Me.DA.Fill(DT)

                        'Preparo i dati per l'esportazione
                        Dim sb As New StringBuilder()
                        For Each row As DataRow In DT.Rows
                            For i As Integer = 0 To row.ItemArray.Length - 1
                                ' Same pipe-terminated, comma-to-dot formatting as the header
                                ' rows.
                                sb.Append(CStr(row(i)).Replace(",", ".") & "|")
                            Next
                            ' After the 20 query columns each row gets two empty fields and a 0,
                            ' so every line holds 23 pipe-terminated fields.
                            sb.Append("||0|")
                            sb.AppendLine()
                        Next

                        'Scrivo nel file il risultato
                        My.Computer.FileSystem.WriteAllText(pathFile & "\lines.txt", sb.ToString(), True, Encoding.Default)

                    End Using

                    ' Su il Transaction Scope.
                    Scope.Complete()

                Catch ex As Exception
                    'Lancio eccezzione
                    Throw ex
                End Try
            End Using
        End Sub
        ''' <summary>
        ''' Runs when the class raises its own OperazioneInCorso event and receives the progress
        ''' value and total; the body does nothing with them.
        ''' </summary>
        Private Sub SyncManager_OperazioneInCorso(Avanzamento As Integer, Totale As Integer) Handles Me.OperazioneInCorso

        End Sub

#End Region

    End Class
End Namespace
