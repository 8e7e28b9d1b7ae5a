Imports System.IO
Imports System.Data.Common
Imports DorvoRio.fendalia.common

Namespace Manager

    ''' <summary>
    ''' Supplier orders: the order files (Ordini.txt, fixed-width records, one line per row, see
    ''' TracciatoRecord) with the TABELLE and NEGOZI files that travel with them, the creation of an
    ''' order file from the documents of viewCreaOrdine, and the order labels.
    ''' </summary>
    Public Class OrdiniManager

        Public Enum tipoOrigineOrdine
            ORD
        End Enum

        Public Enum statoExportOrdine
            EXP
            IMP
        End Enum

        Public Event LetturaCompletata()
        Public Event LetturaCompletataConErrori()
        Public Event LetturaCompletataConWarning()
        Public Event LetturaNegoziInCorso(ByVal Avanzamento As Integer, ByVal Totale As Integer)
        Public Event LetturaNegoziCompletato()
        Public Event SalvataggioTabelleInCorso(ByVal Avanzamento As Integer, ByVal Totale As Integer)
        Public Event SalvataggioTabelleCompletato()
        Public Event SalvataggioTabelleCompletatoConRigheNonInserite(ByVal nRighe As Integer)

        Private Const strChiave_Log As String = "OrdiniManager"
        ''' <summary>
        ''' Chiamante of the user log rows of the order reading and saving.
        ''' </summary>
        Friend Const LogUtenteORD As String = "ORD"

        Private Shared ReadOnly CampiOrdine As String() = {"NUMORD=1;10", "DATAORD=11;8", "NEGOZIO=19;10", "FORNITORE=29;5", "ANNO=34;5", "STAGIONE=39;5",
            "AZIONE=44;10", "MARCHIO=54;5", "COLLEZIONE=59;10", "TIPOCAMPIONARIO=69;5", "SCONTOORDINE=74;5;2", "BARCODE=79;20", "ARTICOLO=99;20",
            "TAGLIA=119;5", "COLORE=124;5", "DESCRIZIONE=129;50", "REPARTO=179;5", "GRUPPO=184;10", "FAMIGLIA=194;10", "SESSO=204;5", "FASCIA=209;5",
            "CONTINUATIVO=214;5", "MODELLO=219;5", "COMPOSIZIONE=224;5", "QUANTITA=229;9;2", "COSTO=238;12;4", "PREZZO=250;12;2", "SCONTO=262;5;2"}

        ''' <summary>
        ''' Shop data read from the NEGOZI files: ragione sociale, address, city, CAP, province and
        ''' country by shop code. An order for a shop not yet in the registry offers them.
        ''' </summary>
        Private Shared mNegoziDaFile As New Dictionary(Of String, String())(StringComparer.OrdinalIgnoreCase)

        Private mTracciato As TracciatoRecord

        Public Sub New()
            mTracciato = New TracciatoRecord(CampiOrdine, Path.Combine(System.Windows.Forms.Application.StartupPath, "ConfigurationFiles", "ORDCfg.xml"))
        End Sub

        Friend Shared Function DatiNegozio(ByVal IDNegozio As String) As String()
            Dim dati As String() = Nothing
            If mNegoziDaFile.TryGetValue(IDNegozio, dati) Then Return dati
            Return New String() {"", "", "", "", "", ""}
        End Function

        ''' <summary>
        ''' Reads an order file: its lines are grouped into one order per number, date, shop and
        ''' supplier. Unreadable lines are logged for the user and skipped, as are lines without
        ''' article or quantity (warnings).
        ''' </summary>
        Public Function CaricaDatiDaFile(ByVal NomeFile As String) As List(Of Ordine)
            Dim lista As New List(Of Ordine)
            Dim errori As Integer = 0
            Dim avvisi As Integer = 0
            Dim t As TracciatoRecord = mTracciato
            Dim nRiga As Integer = 0
            For Each riga As String In File.ReadAllLines(NomeFile, System.Text.Encoding.Default)
                nRiga += 1
                If riga.Trim = "" Then Continue For
                Try
                    Dim numOrd As String = t.Testo(riga, "NUMORD")
                    Dim data As Date = t.Data(riga, "DATAORD")
                    Dim negozio As String = t.Testo(riga, "NEGOZIO")
                    Dim fornitore As String = t.Testo(riga, "FORNITORE")
                    If data = Date.MinValue Then Throw New FormatException("data ordine non valida")
                    If numOrd = "" OrElse negozio = "" Then Throw New FormatException("numero ordine o negozio mancante")

                    Dim ord As Ordine = lista.Find(Function(x) x.NumOrd = numOrd AndAlso x.DataOrdine = data AndAlso x.IDNegozio = negozio AndAlso x.Fornitore = fornitore)
                    If ord Is Nothing Then
                        ord = New Ordine(fornitore, t.Testo(riga, "ANNO"), t.Testo(riga, "COLLEZIONE"), t.Testo(riga, "STAGIONE"), numOrd, data, negozio,
                                         t.Testo(riga, "MARCHIO"), t.Testo(riga, "TIPOCAMPIONARIO"), t.Testo(riga, "AZIONE"), "", "", "", "", "",
                                         t.Numero(riga, "SCONTOORDINE"), NomeFile)
                        lista.Add(ord)
                    End If
                    Dim quantita As Decimal = t.Numero(riga, "QUANTITA")
                    If t.Testo(riga, "ARTICOLO") = "" OrElse quantita = 0 Then
                        avvisi += 1
                        MyLog.UserWarnig(LogUtenteORD, "File " & Path.GetFileName(NomeFile) & ", riga " & nRiga & ": articolo o quantità mancante, riga ignorata")
                        Continue For
                    End If
                    ord.AddRiga(t.Testo(riga, "BARCODE"), t.Testo(riga, "ARTICOLO"), t.Testo(riga, "TAGLIA"), t.Testo(riga, "COLORE"), t.Testo(riga, "DESCRIZIONE"),
                                t.Testo(riga, "GRUPPO"), t.Testo(riga, "FAMIGLIA"), t.Testo(riga, "SESSO"), "", "", t.Testo(riga, "CONTINUATIVO"), t.Testo(riga, "FASCIA"),
                                t.Testo(riga, "REPARTO"), "", "", t.Testo(riga, "MODELLO"), t.Testo(riga, "COMPOSIZIONE"), t.Numero(riga, "COSTO"),
                                t.Numero(riga, "PREZZO"), quantita, t.Numero(riga, "SCONTO"))
                Catch ex As Exception
                    errori += 1
                    MyLog.UserError(LogUtenteORD, "File " & Path.GetFileName(NomeFile) & ", riga " & nRiga & " non leggibile: " & ex.Message)
                End Try
            Next
            If errori > 0 Then
                RaiseEvent LetturaCompletataConErrori()
            ElseIf avvisi > 0 Then
                RaiseEvent LetturaCompletataConWarning()
            End If
            RaiseEvent LetturaCompletata()
            Return lista
        End Function

        ''' <summary>
        ''' The order of the file with that shop, number and date; Nothing when the file holds none.
        ''' </summary>
        Public Function CaricaDatiOrdineDaFile(ByVal NomeFile As String, ByVal IDNegozio As String, ByVal NumOrd As String, ByVal DataOrdine As Date) As Ordine
            Return CaricaDatiDaFile(NomeFile).Find(Function(o) o.IDNegozio = IDNegozio AndAlso o.NumOrd = NumOrd AndAlso o.DataOrdine.Date = DataOrdine.Date)
        End Function

        ''' <summary>
        ''' Reads a NEGOZI file, one shop a line with code, ragione sociale, address, city, CAP,
        ''' province and country separated by tabs.
        ''' </summary>
        Public Sub CaricaNegozi(ByVal NomeFile As String)
            Try
                Dim righe As String() = File.ReadAllLines(NomeFile, System.Text.Encoding.Default)
                For i As Integer = 0 To righe.Length - 1
                    Dim campi As String() = (righe(i) & New String(ControlChars.Tab, 6)).Split(ControlChars.Tab)
                    If campi(0).Trim <> "" Then
                        mNegoziDaFile(campi(0).Trim) = New String() {campi(1).Trim, campi(2).Trim, campi(3).Trim, campi(4).Trim, campi(5).Trim, campi(6).Trim}
                    End If
                    RaiseEvent LetturaNegoziInCorso(i + 1, righe.Length)
                Next
            Catch ex As Exception
                MyLog.SystemError(strChiave_Log, "Errore nella lettura del file negozi " & NomeFile, ex)
                Throw New Exception("Errore nella lettura del file negozi", ex)
            Finally
                RaiseEvent LetturaNegoziCompletato()
            End Try
        End Sub

        ''' <summary>
        ''' Loads a TABELLE file (key, code and description separated by tabs, as
        ''' DesvarManager.EsportaDesVar writes it) into Desvar: a code already defined for its key is
        ''' left as it is and counted as not inserted.
        ''' </summary>
        Public Sub CaricaTabelle(ByVal NomeFile As String)
            Dim nonInseriti As Integer = 0
            Try
                Dim dvMng As New DesvarManager
                Dim righe As String() = File.ReadAllLines(NomeFile, System.Text.Encoding.Default)
                For i As Integer = 0 To righe.Length - 1
                    Dim campi As String() = righe(i).Split(New Char() {ControlChars.Tab}, 3)
                    If campi.Length < 3 OrElse campi(0).Trim = "" OrElse campi(1).Trim = "" OrElse dvMng.leggi(campi(0).Trim, campi(1).Trim).Count > 0 Then
                        If righe(i).Trim <> "" Then nonInseriti += 1
                    Else
                        dvMng.nuovo(New DesvarManager.DesVar(campi(0).Trim, campi(1).Trim, campi(2).Trim))
                    End If
                    RaiseEvent SalvataggioTabelleInCorso(i + 1, righe.Length)
                Next
            Catch ex As Exception
                MyLog.SystemError(strChiave_Log, "Errore nel caricamento del file tabelle " & NomeFile, ex)
                Throw New Exception("Errore nel caricamento del file tabelle", ex)
            End Try
            If nonInseriti > 0 Then
                MyLog.UserWarnig(LogUtenteORD, "File " & Path.GetFileName(NomeFile) & ": " & nonInseriti & " righe non inserite (già presenti o incomplete)")
                RaiseEvent SalvataggioTabelleCompletatoConRigheNonInserite(nonInseriti)
            Else
                RaiseEvent SalvataggioTabelleCompletato()
            End If
        End Sub

        ''' <summary>
        ''' Writes the order file Ordini.txt in DestPath from the order documents (DocumentiT)
        ''' given, Fornitore being the supplier code written in it. Costs lose ScontoCosto percent
        ''' and prices ScontoPrezzo percent. Returns the file, or Nothing when the documents hold no
        ''' row. NumeroDocumento, when given, replaces the documents' number.
        ''' </summary>
        Public Function creaFileOrdine(ByVal IDDocumenti As List(Of Long), ByVal DestPath As String, ByVal ForzaSconto As Boolean, ByVal ScontoCosto As Integer,
                                       ByVal ScontoPrezzo As Integer, ByVal NumeroDocumento As String, ByVal Fornitore As String, ByVal Origine As tipoOrigineOrdine) As List(Of String)
            Dim righe As New List(Of String)
            Dim t As TracciatoRecord = mTracciato
            Try
                Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                    For Each id As Long In IDDocumenti
                        Dim comm As DbCommand = MyCastDB.NuovoCommand("SELECT T.IDNegozio, T.NumeroDocumento, T.DataDocumento, T.Anno AS AnnoT, T.Stagione AS StagioneT, " &
                            "D.Articolo, D.Taglia, D.Colore, D.BarCode, D.Descrizione, D.Marchio, D.Reparto, D.Gruppo, D.Famiglia, D.Sesso, D.FasciaEta, D.Continuativo, " &
                            "D.Anno, D.Stagione, D.Modello, D.Composizione, D.Costo, D.Prezzo, D.Quantita, D.Sconto FROM DocumentiT AS T INNER JOIN DocumentiD AS D ON D.IDT = T.ID " &
                            "WHERE T.ID = @ID AND T.TipoDocumento = @Tipo ORDER BY D.ID", conn)
                        AggiungiParametro(comm, "@ID", MyCastDB.tipiDati.Intero, 50, id)
                        AggiungiParametro(comm, "@Tipo", MyCastDB.tipiDati.Testo, 10, Origine.ToString)
                        Using dr As DbDataReader = comm.ExecuteReader
                            While dr.Read
                                Dim r As Char() = t.NuovoRecord
                                ' the header's season as the order files and viewOrdini read it: the letter of the
                                ' document's season and the year's last two digits (AI 2024 gives A and 24)
                                Dim stagione As String = Left(Functions.DBNull2STR(dr("StagioneT")), 1)
                                Dim anno As String = Right(Functions.DBNull2STR(dr("AnnoT")), 2)
                                Dim marchio As String = Functions.DBNull2STR(dr("Marchio"))
                                t.Scrivi(r, "NUMORD", If(String.IsNullOrEmpty(NumeroDocumento), Functions.DBNull2STR(dr("NumeroDocumento")), NumeroDocumento))
                                t.Scrivi(r, "DATAORD", CDate(dr("DataDocumento")))
                                t.Scrivi(r, "NEGOZIO", Functions.DBNull2STR(dr("IDNegozio")))
                                t.Scrivi(r, "FORNITORE", Fornitore)
                                t.Scrivi(r, "ANNO", anno)
                                t.Scrivi(r, "STAGIONE", stagione)
                                t.Scrivi(r, "MARCHIO", marchio)
                                t.Scrivi(r, "COLLEZIONE", anno & PLManager.TipoStagione(stagione) & marchio & Functions.DBNull2STR(dr("Stagione")))
                                t.Scrivi(r, "TIPOCAMPIONARIO", PLManager.TipoStagione(stagione))
                                t.Scrivi(r, "BARCODE", Functions.DBNull2STR(dr("BarCode")))
                                t.Scrivi(r, "FASCIA", Functions.DBNull2STR(dr("FasciaEta")))
                                For Each campo As String In New String() {"ARTICOLO", "TAGLIA", "COLORE", "DESCRIZIONE", "REPARTO", "GRUPPO", "FAMIGLIA", "SESSO",
                                                                          "CONTINUATIVO", "MODELLO", "COMPOSIZIONE"}
                                    t.Scrivi(r, campo, Functions.DBNull2STR(dr(campo)))
                                Next
                                t.Scrivi(r, "QUANTITA", PLManager.DBNull2Dec(dr("Quantita")))
                                t.Scrivi(r, "COSTO", Math.Round(PLManager.DBNull2Dec(dr("Costo")) * (100 - ScontoCosto) / 100, 4))
                                t.Scrivi(r, "PREZZO", Math.Round(PLManager.DBNull2Dec(dr("Prezzo")) * (100 - ScontoPrezzo) / 100, 2))
                                t.Scrivi(r, "SCONTO", If(ForzaSconto, CDec(ScontoPrezzo), PLManager.DBNull2Dec(dr("Sconto"))))
                                righe.Add(New String(r))
                            End While
                        End Using
                    Next
                End Using
                If righe.Count = 0 Then Return Nothing
                Dim nome As String = Path.Combine(DestPath, "Ordini.txt")
                File.WriteAllLines(nome, righe.ToArray, System.Text.Encoding.Default)
                Return New List(Of String)(New String() {nome})
            Catch ex As Exception
                MyLog.SystemError(strChiave_Log, "Errore nella creazione del file ordine " & NumeroDocumento, ex)
                Throw New Exception("Errore nella creazione del file dell'ordine", ex)
            End Try
        End Function

        ''' <summary>
        ''' Opens the label dialog on the rows of the order; after OK the labels chosen are printed
        ''' and recorded in TrackPrint.
        ''' </summary>
        Public Shared Sub StampaBarcodeOrdine(ByVal IDOrdineT As Integer, ByVal NumOrd As String, ByVal Stampa As Boolean, ByVal IDNegozio As String, ByVal DataOrdine As Date)
            Using dlg As New dlgStampaEtichette(dlgStampaEtichette.TipoDocumento.ORD, New List(Of Integer)(New Integer() {IDOrdineT}), Stampa)
                If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    PLManager.StampaEtichette(dlg, IDNegozio, DataOrdine, "ORD " & NumOrd)
                End If
            End Using
        End Sub

    End Class

End Namespace
