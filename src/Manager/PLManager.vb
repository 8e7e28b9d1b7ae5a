Imports System.IO
Imports System.Data.Common
Imports System.Transactions
Imports System.Threading
Imports DorvoRio.fendalia.common

Namespace Manager

    ''' <summary>
    ''' Packing lists: the PL files (fixed-width records, one line per row, see TracciatoRecord) with
    ''' their optional LS price-list file, the archive PLT/PLD with one PackingList stock movement per
    ''' row, the discount of those movements, the weighted average cost (Articolo.CMP) and the labels.
    ''' </summary>
    Public Class PLManager

        ''' <summary>
        ''' TipoDocumento of the stock movements of a packing list.
        ''' </summary>
        Public Const TipoDocumento As String = "PackingList"

        ''' <summary>
        ''' Chooses which query creaFilePL reads: documents for PL, transfers for Trasferimento.
        ''' </summary>
        Public Enum tipoOriginePL
            PL
            Trasferimento
        End Enum

        ''' <summary>
        ''' PL.Salva stores the name of one of these values ("OK" or "ERR") in StatoSalvataggio.
        ''' </summary>
        Public Enum statoImportPL
            OK
            ERR
        End Enum

        Public Enum statoExportPL
            EXP
            IMP
        End Enum

        ''' <summary>
        ''' CaricaDatiDaFile raises at most one of these per call, and errors take precedence over
        ''' warnings.
        ''' </summary>
        Public Event LetturaCompletataConErrori()
        Public Event LetturaCompletataConWarning()

        ''' <summary>
        ''' Key under which this class writes its system errors to MyLog.
        ''' </summary>
        Private Const strChiave_Log As String = "PLManager"
        ''' <summary>
        ''' Chiamante of the user log rows of the PL reading (viewVisualizzaPL filters on it).
        ''' </summary>
        Friend Const LogUtentePL As String = "PL"

        ''' <summary>
        ''' Each entry is NAME=start;length, with a third number only on the numeric fields. Starts
        ''' are 1-based and contiguous: NUMVIAGGIO takes 1-4, NUMDDT begins at 5 and runs 7
        ''' characters, DATADDT begins at 12, and PAESE closes the record at 417.
        ''' </summary>
        Private Shared ReadOnly CampiPL As String() = {"NUMVIAGGIO=1;4", "NUMDDT=5;7", "DATADDT=12;8", "NEGOZIO=20;10", "FORNITORE=30;5",
            "NUMEROORDINE=35;10", "AZIONEVENDITA=45;10", "BARCODE=55;20", "ARTICOLO=75;20", "TAGLIA=95;5", "COLORE=100;5", "DESCRIZIONE=105;50",
            "MARCHIO=155;5", "REPARTO=160;5", "GRUPPO=165;10", "FAMIGLIA=175;10", "SESSO=185;5", "FASCIA=190;5", "CONTINUATIVO=195;5",
            "ANNO=200;5", "STAGIONE=205;5", "COLLEZIONE=210;10", "MODELLO=220;5", "COMPOSIZIONE=225;5", "QUANTITA=230;9;2", "COSTO=239;12;4",
            "PREZZO=251;12;2", "SCONTO=263;5;2", "IVA=268;5", "RAGIONESOCIALE=273;50", "INDIRIZZO=323;50", "CITTA=373;30", "CAP=403;5",
            "PROVINCIA=408;5", "PAESE=413;5"}
        ''' <summary>
        ''' Layout of the LS price list, also contiguous (ARTICOLO 1-20, TAGLIA 21-25, and so on to
        ''' IVA ending at 54). Article plus size is the key that PL.SalvaArticolo looks up.
        ''' </summary>
        Private Shared ReadOnly CampiLS As String() = {"ARTICOLO=1;20", "TAGLIA=21;5", "COSTO=26;12;4", "PREZZO=38;12;2", "IVA=50;5"}

        ''' <summary>
        ''' Positions of the trip and DDT numbers in the PL record ("start;length"), also read by
        ''' viewCreaPL from PLCfg.xml to size its boxes.
        ''' </summary>
        Public NUMVIAGGIO As String
        Public NUMDDT As String
        Public SEPARATORE As String

        ''' <summary>
        ''' Built once in New and used for both reading and writing PL files. The LS layout is built
        ''' anew on each creaFilePL call.
        ''' </summary>
        Private mTracciato As TracciatoRecord

        ''' <summary>
        ''' Field positions and the separator are copied from the layout when the manager is
        ''' created, so later layout changes do not reach an existing instance.
        ''' </summary>
        Public Sub New()
            mTracciato = TracciatoPL()
            NUMVIAGGIO = mTracciato.Campo("NUMVIAGGIO")
            NUMDDT = mTracciato.Campo("NUMDDT")
            SEPARATORE = mTracciato.Separatore
        End Sub

        ''' <summary>
        ''' Shared, so the layout can be built without a PLManager. The XML file is looked for under
        ''' ConfigurationFiles next to the executable.
        ''' </summary>
        Friend Shared Function TracciatoPL() As TracciatoRecord
            Return New TracciatoRecord(CampiPL, Path.Combine(System.Windows.Forms.Application.StartupPath, "ConfigurationFiles", "PLCfg.xml"))
        End Function

        Friend Shared Function TracciatoLS() As TracciatoRecord
            Return New TracciatoRecord(CampiLS, Path.Combine(System.Windows.Forms.Application.StartupPath, "ConfigurationFiles", "LSCfg.xml"))
        End Function

        ''' <summary>
        ''' Length of the supplier code, the width of the FORNITORE field.
        ''' </summary>
        Public ReadOnly Property LunghezzaCodiceFornitore() As Integer
            Get
                ' In the built-in layout this is 5.
                Return mTracciato.Lunghezza("FORNITORE")
            End Get
        End Property

#Region "File PL"

        ''' <summary>
        ''' Reads a PL file: its lines are grouped into one packing list per trip, DDT number and
        ''' date, shop and supplier. The LS file with the same name after "PL", when present, is
        ''' attached to each. A line that can't be read is logged for the user and skipped, and so is
        ''' a line without article or quantity (a warning); the matching event is raised at the end.
        ''' </summary>
        Public Function CaricaDatiDaFile(ByVal NomeFile As String) As List(Of PL)
            Dim lista As New List(Of PL)
            Dim errori As Integer = 0
            Dim avvisi As Integer = 0
            Dim t As TracciatoRecord = mTracciato
            ' The LS name is "LS" plus the PL file name without its first two characters:
            ' "PL0012.txt" gives "LS0012.txt" in the same folder. This runs outside the Try, so a
            ' file name shorter than two characters throws to the caller.
            Dim fileLS As String = Path.Combine(Path.GetDirectoryName(NomeFile), "LS" & Path.GetFileName(NomeFile).Substring(2))
            ' An empty path makes PL.Salva skip the price list.
            If Not File.Exists(fileLS) Then fileLS = ""

            Dim nRiga As Integer = 0
            ' The whole file is read at once with the system default encoding, the same one
            ' creaFilePL writes with. nRiga counts every line, blank ones included, so logged
            ' numbers match the file.
            For Each riga As String In File.ReadAllLines(NomeFile, System.Text.Encoding.Default)
                nRiga += 1
                ' Blank lines are skipped before the Try and count as neither errors nor warnings.
                If riga.Trim = "" Then Continue For
                Try
                    Dim viaggio As String = t.Testo(riga, "NUMVIAGGIO")
                    Dim ddt As String = t.Testo(riga, "NUMDDT")
                    Dim data As Date = t.Data(riga, "DATADDT")
                    Dim negozio As String = t.Testo(riga, "NEGOZIO")
                    Dim fornitore As String = t.Testo(riga, "FORNITORE")
                    ' A line whose DDT date comes back as Date.MinValue, or whose shop is empty,
                    ' goes to the Catch below as an error.
                    If data = Date.MinValue Then Throw New FormatException("data DDT non valida")
                    If negozio = "" Then Throw New FormatException("negozio mancante")

                    ' Lines are grouped by trip, DDT number, date, shop and supplier, so one file
                    ' can yield several packing lists. The search is linear over the lists built
                    ' so far.
                    Dim plFile As PL = lista.Find(Function(x) x.NumeroViaggio = viaggio AndAlso x.NumeroDDT = ddt AndAlso x.DataPL = data AndAlso x.Negozio = negozio AndAlso x.Fornitore = fornitore)
                    If plFile Is Nothing Then
                        ' The company name and address come from the first line of the group;
                        ' later lines of the same group do not change them.
                        plFile = New PL(data, viaggio, negozio, NomeFile, fileLS, ddt, fornitore, t.Testo(riga, "RAGIONESOCIALE"), t.Testo(riga, "INDIRIZZO"),
                                        t.Testo(riga, "CITTA"), t.Testo(riga, "CAP"), t.Testo(riga, "PROVINCIA"), t.Testo(riga, "PAESE"), 0, 0, negozio)
                        lista.Add(plFile)
                    End If

                    Dim quantita As Decimal = t.Numero(riga, "QUANTITA")
                    ' This check runs after the PL is created, so a group whose lines all lack
                    ' article or quantity is still returned, with no rows.
                    If t.Testo(riga, "ARTICOLO") = "" OrElse quantita = 0 Then
                        avvisi += 1
                        MyLog.UserWarnig(LogUtentePL, "File " & Path.GetFileName(NomeFile) & ", riga " & nRiga & ": articolo o quantità mancante, riga ignorata")
                        Continue For
                    End If
                    Dim stagione As String = t.Testo(riga, "STAGIONE")
                    ' Riga receives the file line number, TipoStagione is derived from the season,
                    ' and fields the layout does not carry are passed as empty strings or 0.
                    plFile.AggiungiRiga(t.Testo(riga, "NUMEROORDINE"), t.Testo(riga, "AZIONEVENDITA"), t.Numero(riga, "SCONTO"), t.Testo(riga, "COLLEZIONE"),
                                        t.Testo(riga, "ARTICOLO"), quantita, t.Testo(riga, "COLORE"), t.Testo(riga, "TAGLIA"), t.Testo(riga, "ANNO"), stagione,
                                        t.Testo(riga, "MARCHIO"), TipoStagione(stagione), "", data, viaggio, ddt, nRiga, t.Testo(riga, "CONTINUATIVO"),
                                        t.Testo(riga, "FASCIA"), "", "", t.Testo(riga, "BARCODE"), t.Testo(riga, "DESCRIZIONE"), t.Testo(riga, "GRUPPO"),
                                        t.Testo(riga, "FAMIGLIA"), t.Testo(riga, "SESSO"), "", t.Testo(riga, "REPARTO"), "", "", "", "",
                                        t.Testo(riga, "COMPOSIZIONE"), "", t.Numero(riga, "PREZZO"), t.Numero(riga, "COSTO"), 0, t.Testo(riga, "IVA"),
                                        t.Testo(riga, "MODELLO"))
                Catch ex As Exception
                    ' An exception after the PL was added leaves that PL in the list; only this
                    ' line is lost.
                    errori += 1
                    MyLog.UserError(LogUtentePL, "File " & Path.GetFileName(NomeFile) & ", riga " & nRiga & " non leggibile: " & ex.Message)
                End Try
            Next

            If errori > 0 Then
                RaiseEvent LetturaCompletataConErrori()
            ElseIf avvisi > 0 Then
                RaiseEvent LetturaCompletataConWarning()
            End If
            Return lista
        End Function

        ''' <summary>
        ''' A and I are autumn-winter (A), every other season spring-summer (P).
        ''' </summary>
        Friend Shared Function TipoStagione(ByVal Stagione As String) As String
            ' Exact, case-sensitive match: "a", an empty string and Nothing all give "P".
            Return If(Stagione = "A" OrElse Stagione = "I", "A", "P")
        End Function

        ''' <summary>
        ''' Writes the packing list file PL&lt;Chiave&gt;.txt in DestPath from the documents (DocumentiT,
        ''' origin PL) or the transfers (TrasferimentoT, origin Trasferimento) given. Costs lose
        ''' ScontoCosto percent and prices ScontoPrezzo percent; with ForzaScontoAPrezzo the
        ''' discounted prices also go into LS&lt;Chiave&gt;.txt, the price list that the receiving
        ''' shop applies to its articles. Returns the PL file and, when written, the LS file; Nothing
        ''' when the documents hold no row.
        ''' </summary>
        Public Function creaFilePL(ByVal IDDocumenti As List(Of Long), ByVal DestPath As String, ByVal ForzaScontoAPrezzo As Boolean, ByVal ScontoCosto As Integer,
                                   ByVal ScontoPrezzo As Integer, ByVal Chiave As String, ByVal Origine As tipoOriginePL) As List(Of String)
            ' Records are gathered in memory and written only after all reads succeed, so a
            ' failing query leaves no file behind.
            Dim righe As New List(Of Char())
            Dim righeLS As New List(Of Char())
            ' Keys "article;size" so that each pair is written to LS once; the discounted values
            ' of its first row are the ones kept.
            Dim articoliLS As New List(Of String)
            Dim t As TracciatoRecord = mTracciato
            Dim tLS As TracciatoRecord = TracciatoLS()
            Dim negMng As New NegoziManager

            Try
                ' A single connection serves every document, without a transaction, since this
                ' path only reads.
                Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                    For Each id As Long In IDDocumenti
                        Dim comm As DbCommand
                        ' Document rows carry no VAT, so the LS record takes CFGManager.IVA for
                        ' them.
                        If Origine = tipoOriginePL.PL Then
                            comm = MyCastDB.NuovoCommand("SELECT T.IDNegozio, T.Fornitore, T.NumeroDocumento AS NumeroDDT, T.DataDocumento AS DataDDT, T.NumeroViaggio, " &
                                "D.Articolo, D.Taglia, D.Colore, D.BarCode, D.Descrizione, D.Marchio, D.Reparto, D.Gruppo, D.Famiglia, D.Sesso, D.FasciaEta AS Fascia, " &
                                "D.Continuativo, D.Anno, D.Stagione, D.Modello, D.Composizione, D.Costo, D.Prezzo, D.Quantita, '' AS Iva " &
                                "FROM DocumentiT AS T INNER JOIN DocumentiD AS D ON D.IDT = T.ID WHERE T.ID = @ID ORDER BY D.ID", conn)
                        Else
                            ' For transfers, the destination shop becomes NEGOZIO and the source
                            ' shop FORNITORE. The bill number and date are preferred over the shop
                            ' transfer ones, row cost and price over the article's, and the lowest
                            ' barcode per article is taken. The trip number is empty.
                            comm = MyCastDB.NuovoCommand("SELECT T.IDNegozioDestinazione AS IDNegozio, T.IDNegozio AS Fornitore, " &
                                "COALESCE(T.NumeroBolla, T.NumeroTrasferimentoNegozio) AS NumeroDDT, COALESCE(T.DataBolla, T.DataTrasferimentoNegozio) AS DataDDT, '' AS NumeroViaggio, " &
                                "A.Articolo, A.Taglia, A.Colore, B.Barcode, A.Descrizione, A.Marchio, A.Reparto, A.Gruppo, A.Famiglia, A.Sesso, A.Fascia, " &
                                "A.Continuativo, A.Anno, A.Stagione, A.Modello, A.Composizione, COALESCE(D.CostoAn, A.Costo) AS Costo, COALESCE(D.PrezzoAn, A.Prezzo) AS Prezzo, D.Quantita, A.Iva " &
                                "FROM TrasferimentoT AS T INNER JOIN TrasferimentoD AS D ON D.IDTrasferimentoTServer = T.IDTrasferimentoTServer " &
                                "INNER JOIN Articolo AS A ON A.IDArticolo = D.IDArticolo " &
                                "LEFT OUTER JOIN (SELECT MIN(Barcode) AS Barcode, IDArticolo FROM Barcode GROUP BY IDArticolo) AS B ON B.IDArticolo = A.IDArticolo " &
                                "WHERE T.IDTrasferimentoTServer = @ID ORDER BY D.Riga", conn)
                        End If
                        AggiungiParametro(comm, "@ID", MyCastDB.tipiDati.Intero, 50, id)

                        Using dr As DbDataReader = comm.ExecuteReader
                            While dr.Read
                                ' The shop is read for every row; when it is not found, the
                                ' address fields stay as NuovoRecord left them.
                                Dim negozio As NegoziManager.Negozio = negMng.leggiNegozio(Functions.DBNull2STR(dr("IDNegozio")))
                                ' For example, Costo 50 with ScontoCosto 20 gives 40.0000 (four
                                ' decimals), and Prezzo 99.90 with ScontoPrezzo 10 gives 89.91
                                ' (two decimals). A discount of 0 keeps the values.
                                Dim costo As Decimal = Math.Round(DBNull2Dec(dr("Costo")) * (100 - ScontoCosto) / 100, 4)
                                Dim prezzo As Decimal = Math.Round(DBNull2Dec(dr("Prezzo")) * (100 - ScontoPrezzo) / 100, 2)
                                Dim r As Char() = t.NuovoRecord
                                t.Scrivi(r, "NUMVIAGGIO", dr("NumeroViaggio"))
                                t.Scrivi(r, "NUMDDT", dr("NumeroDDT"))
                                t.Scrivi(r, "DATADDT", CDate(dr("DataDDT")))
                                t.Scrivi(r, "NEGOZIO", dr("IDNegozio"))
                                t.Scrivi(r, "FORNITORE", dr("Fornitore"))
                                ' Field names double as column names, so both queries must return
                                ' a column for each of them (hence the Fascia aliases).
                                For Each campo As String In New String() {"ARTICOLO", "TAGLIA", "COLORE", "BARCODE", "DESCRIZIONE", "MARCHIO", "REPARTO", "GRUPPO",
                                                                          "FAMIGLIA", "SESSO", "FASCIA", "CONTINUATIVO", "ANNO", "STAGIONE", "MODELLO", "COMPOSIZIONE", "IVA"}
                                    t.Scrivi(r, campo, Functions.DBNull2STR(dr(campo)))
                                Next
                                ' A NULL quantity is written as 0.
                                t.Scrivi(r, "QUANTITA", DBNull2Dec(dr("Quantita")))
                                t.Scrivi(r, "COSTO", costo)
                                t.Scrivi(r, "PREZZO", prezzo)
                                If negozio IsNot Nothing Then
                                    t.Scrivi(r, "RAGIONESOCIALE", negozio.Descrizione)
                                    t.Scrivi(r, "INDIRIZZO", negozio.Indirizzo)
                                    t.Scrivi(r, "CITTA", negozio.Citta)
                                    t.Scrivi(r, "CAP", negozio.CAP)
                                    t.Scrivi(r, "PROVINCIA", negozio.Provincia)
                                    t.Scrivi(r, "PAESE", negozio.Paese)
                                End If
                                ' The PL record is added whether or not an LS record is made for
                                ' the same row.
                                righe.Add(r)

                                Dim chiaveLS As String = Functions.DBNull2STR(dr("Articolo")) & ";" & Functions.DBNull2STR(dr("Taglia"))
                                ' LS records exist only with ForzaScontoAPrezzo, and carry the
                                ' same discounted cost and price as the PL record.
                                If ForzaScontoAPrezzo AndAlso Not articoliLS.Contains(chiaveLS) Then
                                    articoliLS.Add(chiaveLS)
                                    Dim l As Char() = tLS.NuovoRecord
                                    tLS.Scrivi(l, "ARTICOLO", dr("Articolo"))
                                    tLS.Scrivi(l, "TAGLIA", dr("Taglia"))
                                    tLS.Scrivi(l, "COSTO", costo)
                                    tLS.Scrivi(l, "PREZZO", prezzo)
                                    tLS.Scrivi(l, "IVA", If(Functions.DBNull2STR(dr("Iva")) = "", CFGManager.IVA, Functions.DBNull2STR(dr("Iva"))))
                                    righeLS.Add(l)
                                End If
                            End While
                        End Using
                    Next
                End Using

                ' When no document has rows, no file is created; the connection is already closed
                ' at this point.
                If righe.Count = 0 Then Return Nothing
                Dim files As New List(Of String)
                files.Add(Path.Combine(DestPath, "PL" & Chiave & ".txt"))
                ' The PL file uses the system default encoding, matching CaricaDatiDaFile, while
                ' the LS file below is written as UTF-8.
                File.WriteAllLines(files(0), righe.ConvertAll(Function(c) New String(c)), System.Text.Encoding.Default)
                ' Holds records only when ForzaScontoAPrezzo was set and at least one row was
                ' read.
                If righeLS.Count > 0 Then
                    files.Add(Path.Combine(DestPath, "LS" & Chiave & ".txt"))
                    File.WriteAllLines(files(1), righeLS.ConvertAll(Function(c) New String(c)), System.Text.Encoding.UTF8)
                End If
                Return files
            Catch ex As Exception
                ' The error is logged, then rethrown wrapped. A failure while writing LS comes
                ' after the PL file already exists.
                MyLog.SystemError(strChiave_Log, "Errore nella creazione del file PL " & Chiave, ex)
                Throw New Exception("Errore nella creazione del file di PackingList", ex)
            End Try
        End Function

        ''' <summary>
        ''' Nothing and DBNull give 0; any other value goes through CDec, so a non-numeric value
        ''' throws. PL.EliminaPL uses it too.
        ''' </summary>
        Friend Shared Function DBNull2Dec(ByVal valore As Object) As Decimal
            If valore Is Nothing OrElse IsDBNull(valore) Then Return 0D
            Return CDec(valore)
        End Function

#End Region

#Region "Movimenti e costi"

        ''' <summary>
        ''' Gives the movements the cost of their PL row less Sconto percent and records the discount
        ''' on the row (0 removes it and restores the row's cost); the stock values of the movements
        ''' follow the new cost.
        ''' </summary>
        Public Shared Sub ScontaMovimentiPL(ByVal Sconto As Decimal, ByVal IDMovimenti As List(Of Integer))
            ' All movements are discounted in one transaction, so a single failure rolls back
            ' every change before the wrapped exception is rethrown.
            Try
                Using scope As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                    Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                        For Each idMov As Integer In IDMovimenti
                            ' Pairs the movement with its PLD row through RigaDocumento. When the
                            ' row's cost is NULL, the movement's current cost is used as the base.
                            Dim leggi As DbCommand = MyCastDB.NuovoCommand("SELECT PLD.IDPLD, COALESCE(PLD.Costo, Movimento.Costo) AS CostoRiga FROM Movimento INNER JOIN PLD ON Movimento.RigaDocumento = PLD.IDPLD " &
                                                                           "WHERE Movimento.IDMovimento = @IDMovimento AND Movimento.TipoDocumento = @Tipo", conn)
                            AggiungiParametro(leggi, "@IDMovimento", MyCastDB.tipiDati.Intero, 50, idMov)
                            AggiungiParametro(leggi, "@Tipo", MyCastDB.tipiDati.Testo, 50, TipoDocumento)
                            Dim idPLD As Integer
                            Dim costoRiga As Decimal
                            Using dr As DbDataReader = leggi.ExecuteReader
                                ' A movement that is not a PackingList load, or has no PLD row, is
                                ' skipped; Continue For still disposes the reader.
                                If Not dr.Read Then Continue For
                                idPLD = CInt(dr("IDPLD"))
                                costoRiga = DBNull2Dec(dr("CostoRiga"))
                            End Using
                            ' Always computed from the row's undiscounted cost, so discounts do
                            ' not compound: 40 at 10% gives 36.0000, and a later 20% gives 32, not
                            ' 28.8.
                            Dim costo As Decimal = Math.Round(costoRiga * (100 - Sconto) / 100, 4)

                            ' The stock values are recalculated from the new cost, with a NULL
                            ' PercIva treated as 0. For example, rptDisponibilita 3, cost 36 and
                            ' PercIva 22 give 108 without VAT and 131.76 with VAT.
                            Dim aggMov As DbCommand = MyCastDB.NuovoCommand("UPDATE Movimento SET Costo = @Costo, rptDisponibilitaCostoImponibile = rptDisponibilita * @Costo2, " &
                                "rptDisponibilitaCostoIvato = rptDisponibilita * @Costo3 * (100 + COALESCE(PercIva, 0)) / 100, rptVendutoCostoImponibile = rptVenduto * @Costo4, " &
                                "rptVendutoCostoIvato = rptVenduto * @Costo5 * (100 + COALESCE(PercIva, 0)) / 100, UserMod = @Utente, DataMod = @Data WHERE IDMovimento = @IDMovimento", conn)
                            ' Binds @Costo, @Costo2 … @Costo5, all to the same cost.
                            For i As Integer = 1 To 5
                                AggiungiParametro(aggMov, "@Costo" & If(i = 1, "", i.ToString), MyCastDB.tipiDati.Decimale, 50, costo)
                            Next
                            AggiungiParametro(aggMov, "@Utente", MyCastDB.tipiDati.Testo, 50, CurrentUser.GetInstance.Nome)
                            ' The modification time is the current clock, not a date passed by the
                            ' caller.
                            AggiungiParametro(aggMov, "@Data", MyCastDB.tipiDati.Data, 50, Now)
                            AggiungiParametro(aggMov, "@IDMovimento", MyCastDB.tipiDati.Intero, 50, idMov)
                            aggMov.ExecuteNonQuery()

                            Dim aggRiga As DbCommand = MyCastDB.NuovoCommand("UPDATE PLD SET Costo = @Costo, Sconto = @Sconto, UserMod = @Utente, DataMod = @Data WHERE IDPLD = @IDPLD", conn)
                            ' PLD.Costo keeps the undiscounted base. This also fills it from the
                            ' movement's cost when it was NULL, so the next discount starts from
                            ' the same value.
                            AggiungiParametro(aggRiga, "@Costo", MyCastDB.tipiDati.Decimale, 50, costoRiga)
                            ' A discount of 0 clears PLD.Sconto to NULL, matching what SalvaRiga
                            ' stores for rows without a discount.
                            AggiungiParametro(aggRiga, "@Sconto", MyCastDB.tipiDati.Decimale, 50, If(Sconto = 0, CObj(DBNull.Value), Sconto))
                            AggiungiParametro(aggRiga, "@Utente", MyCastDB.tipiDati.Testo, 50, CurrentUser.GetInstance.Nome)
                            AggiungiParametro(aggRiga, "@Data", MyCastDB.tipiDati.Data, 50, Now)
                            AggiungiParametro(aggRiga, "@IDPLD", MyCastDB.tipiDati.Intero, 50, idPLD)
                            aggRiga.ExecuteNonQuery()
                        Next
                    End Using
                    scope.Complete()
                End Using
            Catch ex As Exception
                MyLog.SystemError(strChiave_Log, "Errore nello sconto dei movimenti PL", ex)
                Throw New Exception("Errore nell'applicazione dello sconto alle righe PL", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Recomputes the weighted average cost of the article (all articles when IdArticolo is
        ''' empty) in a background thread.
        ''' </summary>
        Public Shared Sub CalcolaCMP(ByVal IdArticolo As String)
            ' Same as CalcolaCMP(True, IdArticolo): the caller returns at once and does not wait
            ' for the update.
            CalcolaCMP(True, IdArticolo)
        End Sub

        ''' <summary>
        ''' Articolo.CMP becomes the cost of the article's packing-list loads weighted by their
        ''' quantities, or its list cost when it has none. InBackground runs it in a background thread,
        ''' whose errors are only logged.
        ''' </summary>
        Public Shared Sub CalcolaCMP(ByVal InBackground As Boolean, ByVal IdArticolo As String)
            ' As a background thread it does not keep the process alive at exit. Errors are
            ' swallowed and logged only in this branch; the foreground call lets them reach the
            ' caller.
            If InBackground Then
                Dim thr As New Thread(Sub()
                                          Try
                                              AggiornaCMP(IdArticolo)
                                          Catch ex As Exception
                                              MyLog.SystemError(strChiave_Log, "Errore nel calcolo del costo medio ponderato", ex)
                                          End Try
                                      End Sub)
                thr.IsBackground = True
                thr.Start()
            Else
                AggiornaCMP(IdArticolo)
            End If
        End Sub

        ''' <summary>
        ''' A single UPDATE with no transaction. An empty or Nothing IdArticolo updates every
        ''' article.
        ''' </summary>
        Private Shared Sub AggiornaCMP(ByVal IdArticolo As String)
            Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                ' Only positive-quantity PackingList movements count, so the divisor is never
                ' zero. For example, loads of 2 at 10 and 3 at 20 give (20 + 60) / 5 = 16, and an
                ' article with no loads keeps its Costo as CMP.
                Dim comm As DbCommand = MyCastDB.NuovoCommand("UPDATE Articolo SET CMP = COALESCE((SELECT SUM(M.Quantita * M.Costo) / SUM(M.Quantita) FROM Movimento AS M " &
                    "WHERE M.IDArticolo = Articolo.IDArticolo AND M.TipoDocumento = @Tipo AND M.Quantita > 0), Costo) WHERE (@IDArticolo = '' OR IDArticolo = @IDArticolo2)", conn)
                AggiungiParametro(comm, "@Tipo", MyCastDB.tipiDati.Testo, 50, TipoDocumento)
                AggiungiParametro(comm, "@IDArticolo", MyCastDB.tipiDati.Testo, 50, If(IdArticolo, ""))
                ' The same ID is bound twice because the WHERE clause uses it under two names.
                AggiungiParametro(comm, "@IDArticolo2", MyCastDB.tipiDati.Testo, 50, If(IdArticolo, ""))
                comm.ExecuteNonQuery()
            End Using
        End Sub

#End Region

#Region "Etichette"

        ''' <summary>
        ''' Opens the label dialog on the rows of the packing list; after OK the labels chosen are
        ''' printed and recorded in TrackPrint. With Stampa False the dialog only records prices.
        ''' </summary>
        Public Shared Sub StampaBarcodePL(ByVal IDPLT As Integer, ByVal NumeroDDT As String, ByVal Stampa As Boolean, ByVal IDNegozio As String, ByVal DataDoc As Object)
            ' The dialog gets the single packing list ID; NumeroDDT only labels the batch, as in
            ' "PL 12 DDT 0034".
            Using dlg As New dlgStampaEtichette(dlgStampaEtichette.TipoDocumento.PL, New List(Of Integer)(New Integer() {IDPLT}), Stampa)
                If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    StampaEtichette(dlg, IDNegozio, DataDoc, "PL " & IDPLT & " DDT " & NumeroDDT)
                End If
            End Using
        End Sub

        ''' <summary>
        ''' Prints the labels chosen in the dialog (outlet labels when the dialog asks for the second
        ''' label) and records them under a new TrackPrint batch.
        ''' </summary>
        Friend Shared Sub StampaEtichette(ByVal dlg As dlgStampaEtichette, ByVal IDNegozio As String, ByVal DataDoc As Object, ByVal Note As String)
            ' When the list is Nothing, nothing is printed and no TrackPrint batch is recorded. An
            ' empty list still reaches SalvaElenco below.
            Dim elenco As List(Of dlgStampaEtichette.EtichettaInStampa) = dlg.ListaEtichette
            If elenco Is Nothing Then Exit Sub
            Dim testo As New List(Of Byte)
            For Each et As dlgStampaEtichette.EtichettaInStampa In elenco
                Dim parte As Byte()
                ' The dialog's choice applies to every label in the list, not per label.
                If dlg.StampaSecondaEtichetta Then
                    parte = Functions.GetTestoStampaEtichettaOutlet(et.qta, True, et.PrezzoOriginale, et.idArticolo, IDNegozio, DataDoc)
                Else
                    ' A positive PrezzoOriginale sets the flag passed third.
                    parte = Functions.GetTestoStampaMatricole(et.idArticolo, et.qta, et.PrezzoOriginale > 0, et.PrezzoOriginale, 0D, IDNegozio, DataDoc)
                End If
                ' Parts that come back as Nothing are skipped; the rest are joined into one byte
                ' stream sent as a single print.
                If parte IsNot Nothing Then testo.AddRange(parte)
            Next
            If testo.Count > 0 Then Functions.StampaTestoEtichette(testo.ToArray)
            Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                ' The batch number is the next "TrackPrint" counter value, read on a connection
                ' opened just for this.
                dlg.SalvaElenco(ContatoreManager.getInstance.getLngContatore(conn, "TrackPrint"), Note)
            End Using
        End Sub

#End Region

    End Class

End Namespace
