Imports System.Data.Common
Imports System.Globalization
Imports System.IO
Imports System.Transactions
Imports DorvoRio.fendalia.common

Namespace Manager

    ''' <summary>
    ''' Article promotions (ArticoliPromoT with its articles in ArticoliPromoD, shops enabled through
    ''' Accesso rows of Tabella 'PromoArticoli'): "buy QtaVendita at PrzVendita, QtaPromo of them at
    ''' PrzPromo", a negative PrzPromo being a percentage discount. A cancelled promotion or article
    ''' keeps its row with Stato 1, so that the change reaches the shops.
    ''' </summary>
    Public Class PromoArticolo

        ''' <summary>
        ''' Context passed as the first argument of every MyLog.SystemError call in this class.
        ''' </summary>
        Private Const strChiave_Log As String = "PromoArticolo"
        ''' <summary>
        ''' Written into Accesso.Tabella by AbilitaTuttiINegozi; the query in getArticoloPromo
        ''' repeats the same text as a literal, so the two must match for shop enabling to take
        ''' effect.
        ''' </summary>
        Private Const TabellaAccesso As String = "PromoArticoli"
        ''' <summary>
        ''' Set by CambiaStato; getArticoloPromo and IDPromoDaCodice count a row as active only when
        ''' its Stato is 0 or NULL, so this value hides the row from both.
        ''' </summary>
        Private Const StatoCancellato As Integer = 1

        ''' <summary>
        ''' A promotion as created by frmNuovaPromoArticoli.
        ''' </summary>
        Public Class Promo
            Public Property ID As Integer
            Public Property Codice As String
            Public Property Descrizione As String
            Public Property QtaVendita As Integer
            Public Property QtaPromo As Integer
            Public Property PrzVendita As Decimal
            Public Property PrzPromo As Decimal
            Public Property InizioValidita As Date
            Public Property FineValidita As Date
            Public Property Note As String

            Public Sub New(ByVal ID As Integer, ByVal Codice As String, ByVal Descrizione As String, ByVal QtaVendita As Integer, ByVal QtaPromo As Integer,
                           ByVal PrzVendita As Decimal, ByVal PrzPromo As Decimal, ByVal InizioValidita As Date, ByVal FineValidita As Date, ByVal Note As String)
                Me.ID = ID
                Me.Codice = Codice
                Me.Descrizione = Descrizione
                Me.QtaVendita = QtaVendita
                Me.QtaPromo = QtaPromo
                Me.PrzVendita = PrzVendita
                Me.PrzPromo = PrzPromo
                Me.InizioValidita = InizioValidita
                Me.FineValidita = FineValidita
                Me.Note = Note
            End Sub
        End Class

        ''' <summary>
        ''' The promotion that applies to a receipt line: out of each quantitaVenduta pieces,
        ''' quantitaDaScontare are sold at prezzoScontato (a negative value is a percentage).
        ''' </summary>
        Public Class ArticoloPromo
            Public Property idPromo As Integer
            Public Property codicePromo As String
            ''' <summary>
            ''' Always positive when filled by getArticoloPromo, because its query keeps only
            ''' promotions with QtaVendita &gt; 0.
            ''' </summary>
            Public Property quantitaVenduta As Integer
            ''' <summary>
            ''' 0 when the promotion row has no QtaPromo.
            ''' </summary>
            Public Property quantitaDaScontare As Integer
            Public Property prezzoScontato As Decimal
        End Class

        ''' <summary>
        ''' The latest active promotion of the article (a promotion row with empty size, colour, year
        ''' or season covers all of them, and so do the year 'CC' and season 'C' that the promotion
        ''' screen gives its rows, as getIDArticolo takes them) valid on the date, for the unit price
        ''' (when the promotion names one) and the shop (when the promotion has Accesso rows); Nothing
        ''' when none.
        ''' </summary>
        Public Shared Function getArticoloPromo(ByVal Articolo As String, ByVal Taglia As String, ByVal Colore As String, ByVal Anno As String, ByVal Stagione As String,
                                                ByVal PrezzoUnitario As Decimal, ByVal Data As Date, ByVal IDNegozio As String) As ArticoloPromo
            ' Each call opens its own connection, and the Using disposes it even when the reader
            ' returns early.
            Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                ' The join yields one row per matching article row, so one promotion can appear
                ' several times; ORDER BY T.ID DESC puts the highest ID first and only that row is
                ' read. A promotion with no Accesso rows applies to every shop; once it has any,
                ' the shop needs its own row with Accesso = 1. Example: a D row with Taglia '' and
                ' Colore 'NERO' matches any size in NERO but not ROSSO.
                Dim comm As DbCommand = MyCastDB.NuovoCommand("SELECT T.ID, T.Codice, T.QtaVendita, T.QtaPromo, T.PrzPromo FROM ArticoliPromoT AS T INNER JOIN ArticoliPromoD AS D ON D.IDT = T.ID " &
                    "WHERE D.Articolo = @Articolo AND (COALESCE(D.Taglia, '') = '' OR D.Taglia = @Taglia) AND (COALESCE(D.Colore, '') = '' OR D.Colore = @Colore) " &
                    "AND (COALESCE(D.Anno, '') IN ('', 'CC') OR D.Anno = @Anno) AND (COALESCE(D.Stagione, '') IN ('', 'C') OR D.Stagione = @Stagione) " &
                    "AND COALESCE(T.Stato, 0) = 0 AND COALESCE(D.Stato, 0) = 0 AND (T.InizioValidita IS NULL OR T.InizioValidita <= @Data1) " &
                    "AND (T.FineValidita IS NULL OR T.FineValidita >= @Data2) AND (COALESCE(T.PrzVendita, 0) = 0 OR T.PrzVendita = @Prezzo) " &
                    "AND COALESCE(T.QtaVendita, 0) > 0 AND (NOT EXISTS (SELECT * FROM Accesso WHERE Accesso.Tabella = 'PromoArticoli' AND Accesso.Chiave = T.ID) " &
                    "OR EXISTS (SELECT * FROM Accesso WHERE Accesso.Tabella = 'PromoArticoli' AND Accesso.Chiave = T.ID AND Accesso.IDNegozio = @IDNegozio AND Accesso.Accesso = 1)) " &
                    "ORDER BY T.ID DESC", conn)
                ' Nothing becomes "", so no parameter is ever null; a blank value then matches
                ' only blank or wildcard promotion rows.
                For Each campo As String() In New String()() {New String() {"@Articolo", Articolo}, New String() {"@Taglia", Taglia}, New String() {"@Colore", Colore},
                                                              New String() {"@Anno", Anno}, New String() {"@Stagione", Stagione}}
                    AggiungiParametro(comm, campo(0), MyCastDB.tipiDati.Testo, 50, If(campo(1), ""))
                Next
                ' The time part is dropped, and salvaArticoloPromoT stores dates without time, so
                ' a promotion stays valid for the whole of its last day.
                AggiungiParametro(comm, "@Data1", MyCastDB.tipiDati.Data, 50, Data.Date)
                AggiungiParametro(comm, "@Data2", MyCastDB.tipiDati.Data, 50, Data.Date)
                ' Matched exactly against T.PrzVendita, unless the promotion leaves that price 0
                ' or NULL, which matches any price.
                AggiungiParametro(comm, "@Prezzo", MyCastDB.tipiDati.Decimale, 50, PrezzoUnitario)
                AggiungiParametro(comm, "@IDNegozio", MyCastDB.tipiDati.Testo, 10, If(IDNegozio, ""))
                Using dr As DbDataReader = comm.ExecuteReader
                    ' No matching promotion yields Nothing, not an empty object.
                    If Not dr.Read Then Return Nothing
                    ' QtaVendita needs no DBNull check, since the WHERE clause already excludes
                    ' NULL and zero.
                    Return New ArticoloPromo With {.idPromo = CInt(dr("ID")), .codicePromo = Functions.DBNull2STR(dr("Codice")),
                        .quantitaVenduta = CInt(dr("QtaVendita")), .quantitaDaScontare = If(IsDBNull(dr("QtaPromo")), 0, CInt(dr("QtaPromo"))),
                        .prezzoScontato = PLManager.DBNull2Dec(dr("PrzPromo"))}
                End Using
            End Using
        End Function

        ''' <summary>
        ''' Writes the promotion: a new one (ID 0 or less) gets the next ID, an existing ID is
        ''' updated, an unknown one (from head office) inserted with that ID. Date.MinValue leaves a
        ''' validity end open. Returns the ID.
        ''' </summary>
        Public Shared Function salvaArticoloPromoT(ByVal Codice As String, ByVal Descrizione As String, ByVal InizioValidita As Date, ByVal FineValidita As Date,
                                                   ByVal QtaVendita As Integer, ByVal QtaPromo As Integer, ByVal PrzVendita As Decimal, ByVal PrzPromo As Decimal,
                                                   ByVal Note As String, ByVal Stato As Integer, ByVal ID As Integer) As Integer
            ' Example: QtaVendita 3, PrzVendita 20 gives 60.
            Dim przTotVendita As Decimal = QtaVendita * PrzVendita
            ' A negative PrzPromo is a percentage off the unit price. Example: PrzVendita 20 and
            ' PrzPromo -30 give 20 * 70 / 100 = 14.00, rounded to 2 decimals. A non-negative value
            ' is taken as the unit price itself.
            Dim przUnitaPromo As Decimal = If(PrzPromo >= 0, PrzPromo, Math.Round(PrzVendita * (100 + PrzPromo) / 100, 2))
            ' Only QtaPromo of the QtaVendita pieces get the promotion price. Continuing the
            ' example with QtaPromo 1: 2 * 20 + 1 * 14 = 54, against a przTotVendita of 60.
            Dim przTotPromo As Decimal = (QtaVendita - QtaPromo) * PrzVendita + QtaPromo * przUnitaPromo
            Try
                ' Required joins an ambient transaction when the caller has one. The ID lookup and
                ' the write run inside this scope and on this connection, so they commit or roll
                ' back together.
                Using scope As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                    Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                        ' Must run before the command is built, because @ID takes the value
                        ' returned here.
                        ID = IDDaSalvare(conn, "ArticoliPromoT", ID)
                        ' The UPDATE comes first. Zero rows affected means the ID is not in the
                        ' table, whether it was just allocated or came from outside, and the
                        ' INSERT below follows.
                        Dim comm As DbCommand = MyCastDB.NuovoCommand("UPDATE ArticoliPromoT SET Codice = @Codice, Descrizione = @Descrizione, InizioValidita = @InizioValidita, " &
                            "FineValidita = @FineValidita, QtaVendita = @QtaVendita, QtaPromo = @QtaPromo, PrzVendita = @PrzVendita, PrzPromo = @PrzPromo, PrzTotVendita = @PrzTotVendita, " &
                            "PrzTotPromo = @PrzTotPromo, Note = @Note, Stato = @Stato, UserMod = @Utente, DataMod = @Data WHERE ID = @ID", conn)
                        AggiungiParametro(comm, "@Codice", MyCastDB.tipiDati.Testo, 50, If(Codice, ""))
                        AggiungiParametro(comm, "@Descrizione", MyCastDB.tipiDati.Testo, 250, If(Descrizione, ""))
                        ' Date.MinValue is stored as NULL, which getArticoloPromo treats as no
                        ' limit on that side.
                        AggiungiParametro(comm, "@InizioValidita", MyCastDB.tipiDati.Data, 50, If(InizioValidita = Date.MinValue, CObj(DBNull.Value), InizioValidita.Date))
                        AggiungiParametro(comm, "@FineValidita", MyCastDB.tipiDati.Data, 50, If(FineValidita = Date.MinValue, CObj(DBNull.Value), FineValidita.Date))
                        AggiungiParametro(comm, "@QtaVendita", MyCastDB.tipiDati.Intero, 50, QtaVendita)
                        AggiungiParametro(comm, "@QtaPromo", MyCastDB.tipiDati.Intero, 50, QtaPromo)
                        AggiungiParametro(comm, "@PrzVendita", MyCastDB.tipiDati.Decimale, 50, PrzVendita)
                        AggiungiParametro(comm, "@PrzPromo", MyCastDB.tipiDati.Decimale, 50, PrzPromo)
                        AggiungiParametro(comm, "@PrzTotVendita", MyCastDB.tipiDati.Decimale, 50, przTotVendita)
                        AggiungiParametro(comm, "@PrzTotPromo", MyCastDB.tipiDati.Decimale, 50, przTotPromo)
                        AggiungiParametro(comm, "@Note", MyCastDB.tipiDati.Testo, 4000, If(Note, ""))
                        AggiungiParametro(comm, "@Stato", MyCastDB.tipiDati.Intero, 50, Stato)
                        ' The same @Utente and @Data parameters fill UserMod/DataMod on update and
                        ' UserIns/DataIns on insert.
                        AggiungiParametro(comm, "@Utente", MyCastDB.tipiDati.Testo, 50, CurrentUser.GetInstance.Nome)
                        AggiungiParametro(comm, "@Data", MyCastDB.tipiDati.Data, 50, Now)
                        AggiungiParametro(comm, "@ID", MyCastDB.tipiDati.Intero, 50, ID)
                        ' ExecuteNonQuery returns the number of rows the UPDATE changed.
                        If comm.ExecuteNonQuery() = 0 Then
                            ' Only CommandText changes. The parameters added above stay on the
                            ' command, so the INSERT reuses every value, ID included.
                            comm.CommandText = "INSERT INTO ArticoliPromoT (Codice, Descrizione, InizioValidita, FineValidita, QtaVendita, QtaPromo, PrzVendita, PrzPromo, PrzTotVendita, " &
                                "PrzTotPromo, Note, Stato, UserIns, DataIns, ID) VALUES (@Codice, @Descrizione, @InizioValidita, @FineValidita, @QtaVendita, @QtaPromo, @PrzVendita, " &
                                "@PrzPromo, @PrzTotVendita, @PrzTotPromo, @Note, @Stato, @Utente, @Data, @ID)"
                            comm.ExecuteNonQuery()
                        End If
                    End Using
                    ' Without Complete, disposing the scope rolls back both the update and the
                    ' insert.
                    scope.Complete()
                End Using
                Return ID
            Catch ex As Exception
                ' The error is logged and then rethrown wrapped, so callers get the original
                ' exception as InnerException.
                MyLog.SystemError(strChiave_Log, "Errore nel salvataggio della promozione " & Codice, ex)
                Throw New Exception("Errore nel salvataggio della promozione " & Codice, ex)
            End Try
        End Function

        ''' <summary>
        ''' Writes an article of a promotion, with the same rules for the ID as salvaArticoloPromoT.
        ''' </summary>
        Public Shared Function salvaArticoloPromoD(ByVal IDT As Integer, ByVal Articolo As String, ByVal Taglia As String, ByVal Colore As String, ByVal Anno As String,
                                                   ByVal Stagione As String, ByVal Stato As Integer, ByVal ID As Integer) As Integer
            Try
                Using scope As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                    Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                        ' A caller passing -1 or 0 always gets a new row at MAX(ID) + 1.
                        ID = IDDaSalvare(conn, "ArticoliPromoD", ID)
                        Dim comm As DbCommand = MyCastDB.NuovoCommand("UPDATE ArticoliPromoD SET IDT = @IDT, Articolo = @Articolo, Taglia = @Taglia, Colore = @Colore, Anno = @Anno, " &
                            "Stagione = @Stagione, Stato = @Stato, UserMod = @Utente, DataMod = @Data WHERE ID = @ID", conn)
                        AggiungiParametro(comm, "@IDT", MyCastDB.tipiDati.Intero, 50, IDT)
                        ' Nothing becomes "". getArticoloPromo reads a blank Taglia, Colore, Anno
                        ' or Stagione as covering every value, so leaving a field out widens the
                        ' match.
                        For Each campo As String() In New String()() {New String() {"@Articolo", Articolo}, New String() {"@Taglia", Taglia}, New String() {"@Colore", Colore},
                                                                      New String() {"@Anno", Anno}, New String() {"@Stagione", Stagione}}
                            AggiungiParametro(comm, campo(0), MyCastDB.tipiDati.Testo, 50, If(campo(1), ""))
                        Next
                        AggiungiParametro(comm, "@Stato", MyCastDB.tipiDati.Intero, 50, Stato)
                        AggiungiParametro(comm, "@Utente", MyCastDB.tipiDati.Testo, 50, CurrentUser.GetInstance.Nome)
                        AggiungiParametro(comm, "@Data", MyCastDB.tipiDati.Data, 50, Now)
                        AggiungiParametro(comm, "@ID", MyCastDB.tipiDati.Intero, 50, ID)
                        ' The same update-then-insert order as salvaArticoloPromoT, with the
                        ' parameters carried over to the INSERT.
                        If comm.ExecuteNonQuery() = 0 Then
                            comm.CommandText = "INSERT INTO ArticoliPromoD (IDT, Articolo, Taglia, Colore, Anno, Stagione, Stato, UserIns, DataIns, ID) " &
                                               "VALUES (@IDT, @Articolo, @Taglia, @Colore, @Anno, @Stagione, @Stato, @Utente, @Data, @ID)"
                            comm.ExecuteNonQuery()
                        End If
                    End Using
                    ' Nothing is written unless this is reached before the scope is disposed.
                    scope.Complete()
                End Using
                Return ID
            Catch ex As Exception
                ' Both the article and the promotion ID go into the log, but only the article goes
                ' into the exception message.
                MyLog.SystemError(strChiave_Log, "Errore nel salvataggio dell'articolo " & Articolo & " della promozione " & IDT, ex)
                Throw New Exception("Errore nel salvataggio dell'articolo in promozione " & Articolo, ex)
            End Try
        End Function

        ''' <summary>
        ''' The ID itself when positive, else one past the highest of the table.
        ''' </summary>
        Private Shared Function IDDaSalvare(ByVal conn As DbConnection, ByVal Tabella As String, ByVal ID As Integer) As Integer
            ' A positive ID is returned even when no row has it yet; that is how a row is inserted
            ' under an ID chosen elsewhere.
            If ID > 0 Then Return ID
            ' Example: with IDs 1 to 7 the result is 8; on an empty table COALESCE gives 0 + 1 =
            ' 1. The table name is concatenated into the SQL, and the calls in this class pass
            ' only the two fixed table names.
            Return CInt(MyCastDB.NuovoCommand("SELECT COALESCE(MAX(ID), 0) + 1 FROM " & Tabella, conn).ExecuteScalar())
        End Function

        ''' <summary>
        ''' Cancels the promotion and its articles (Stato 1).
        ''' </summary>
        Public Shared Sub cancellaArticoloPromoT(ByVal ID As Integer)
            ' The header is marked first. Each CambiaStato call opens its own connection and this
            ' method starts no transaction, so the two updates commit separately.
            CambiaStato("UPDATE ArticoliPromoT SET Stato = @Stato, UserMod = @Utente, DataMod = @Data WHERE ID = @ID", ID)
            ' Matching on IDT marks every article row of the promotion, including rows already
            ' cancelled.
            CambiaStato("UPDATE ArticoliPromoD SET Stato = @Stato, UserMod = @Utente, DataMod = @Data WHERE IDT = @ID", ID)
        End Sub

        ''' <summary>
        ''' Takes the article out of its promotion (Stato 1).
        ''' </summary>
        Public Shared Sub cancellaArticoloPromoD(ByVal ID As Integer)
            ' Only the single article row is marked; the promotion and its other articles stay
            ' active.
            CambiaStato("UPDATE ArticoliPromoD SET Stato = @Stato, UserMod = @Utente, DataMod = @Data WHERE ID = @ID", ID)
        End Sub

        Private Shared Sub CambiaStato(ByVal sql As String, ByVal ID As Integer)
            Try
                Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                    Dim comm As DbCommand = MyCastDB.NuovoCommand(sql, conn)
                    AggiungiParametro(comm, "@Stato", MyCastDB.tipiDati.Intero, 50, StatoCancellato)
                    AggiungiParametro(comm, "@Utente", MyCastDB.tipiDati.Testo, 50, CurrentUser.GetInstance.Nome)
                    AggiungiParametro(comm, "@Data", MyCastDB.tipiDati.Data, 50, Now)
                    AggiungiParametro(comm, "@ID", MyCastDB.tipiDati.Intero, 50, ID)
                    comm.ExecuteNonQuery()
                End Using
            Catch ex As Exception
                MyLog.SystemError(strChiave_Log, "Errore nella cancellazione della promozione " & ID, ex)
                Throw New Exception("Errore nella cancellazione della promozione", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Loads promotions from a CSV file (";" separated), one article a line: code, description,
        ''' validity start and end (dd/MM/yyyy), quantity sold, quantity discounted, unit price,
        ''' promotion price (negative for a percentage), article, size, colour, year, season. Lines
        ''' with the same code make one promotion; a code already saved is updated, a new one is
        ''' enabled for every shop. A first line that isn't data (a heading) is skipped.
        ''' </summary>
        Public Shared Sub caricaFileArticoliPromo(ByVal NomeFile As String)
            ' Maps each code in the file to its saved header ID. The comparison ignores case, so
            ' "PR1" and "pr1" form one promotion.
            Dim promo As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
            ' Blank lines are counted too, so the number in the error message is the line's
            ' position in the file.
            Dim nRiga As Integer = 0
            For Each riga As String In File.ReadAllLines(NomeFile, System.Text.Encoding.Default)
                nRiga += 1
                If riga.Trim = "" Then Continue For
                ' Appending 12 separators guarantees at least 13 fields, so c(12) exists even for
                ' a short line, and the last real field is left unchanged. Example: "A;B" becomes
                ' "A;B;;;;;;;;;;;;", which splits into A, B and 12 empty fields. Fields past the
                ' thirteenth are ignored.
                Dim c As String() = (riga & New String(";"c, 12)).Split(";"c)
                Dim inizio, fine As Date
                Dim qtaVendita, qtaPromo As Integer
                Dim przVendita, przPromo As Decimal
                ' Every line needs both dates, both quantities, both prices and a non-empty
                ' article to be valid. Dates must match dd/MM/yyyy exactly, so a day without its
                ' leading zero fails. Header fields are checked on every line, even though only
                ' the first line of a code saves them.
                If Not (Date.TryParseExact(c(2).Trim, "dd/MM/yyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, inizio) AndAlso
                        Date.TryParseExact(c(3).Trim, "dd/MM/yyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, fine) AndAlso
                        Integer.TryParse(c(4).Trim, qtaVendita) AndAlso Integer.TryParse(c(5).Trim, qtaPromo) AndAlso
                        Numero(c(6), przVendita) AndAlso Numero(c(7), przPromo)) OrElse c(8).Trim = "" Then
                    ' A failing line aborts the load. Rows saved by earlier lines stay committed,
                    ' because each save completes its own scope, unless the caller holds an
                    ' ambient transaction.
                    If nRiga = 1 Then Continue For
                    Throw New FormatException("Riga " & nRiga & " del file promozioni non valida: " & riga)
                End If
                Dim codice As String = c(0).Trim
                If Not promo.ContainsKey(codice) Then
                    ' Only active headers are searched, so a code whose promotion was cancelled
                    ' gets a new promotion instead of reviving the old one.
                    Dim esistente As Integer = IDPromoDaCodice(codice)
                    ' Description, dates, quantities and prices come from the first line of each
                    ' code only. Notes are written as "" and Stato as 0, replacing what an
                    ' existing header had.
                    promo(codice) = salvaArticoloPromoT(codice, c(1).Trim, inizio, fine, qtaVendita, qtaPromo, przVendita, przPromo, "", 0, esistente)
                    ' Only new promotions get Accesso rows, one per shop listed now. Because a
                    ' promotion with Accesso rows applies only to those shops, a shop added later
                    ' has no row and is excluded.
                    If esistente = 0 Then AbilitaTuttiINegozi(promo(codice))
                End If
                ' ID -1 always inserts a new article row, so loading a file again for an existing
                ' code adds its articles again.
                salvaArticoloPromoD(promo(codice), c(8).Trim, c(9).Trim, c(10).Trim, c(11).Trim, c(12).Trim, 0, -1)
            Next
        End Sub

        Private Shared Function Numero(ByVal testo As String, ByRef valore As Decimal) As Boolean
            ' The current culture is tried first and the invariant culture only when that fails,
            ' so text that parses both ways is read the current culture's way.
            Return Decimal.TryParse(testo.Trim, NumberStyles.Number, CultureInfo.CurrentCulture, valore) OrElse
                   Decimal.TryParse(testo.Trim, NumberStyles.Number, CultureInfo.InvariantCulture, valore)
        End Function

        Private Shared Function IDPromoDaCodice(ByVal Codice As String) As Integer
            Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                ' MAX over no rows gives NULL, which the Return below turns into 0, meaning no
                ' active promotion has this code.
                Dim comm As DbCommand = MyCastDB.NuovoCommand("SELECT MAX(ID) FROM ArticoliPromoT WHERE Codice = @Codice AND COALESCE(Stato, 0) = 0", conn)
                AggiungiParametro(comm, "@Codice", MyCastDB.tipiDati.Testo, 50, Codice)
                Dim id As Object = comm.ExecuteScalar()
                Return If(id Is Nothing OrElse IsDBNull(id), 0, CInt(id))
            End Using
        End Function

        Private Shared Sub AbilitaTuttiINegozi(ByVal IDPromo As Integer)
            Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                ' Every shop from ListaNegozi gets an Accesso row with Accesso = 1, the value
                ' getArticoloPromo requires. This method opens no transaction, so the rows are
                ' written as each INSERT runs.
                For Each neg As NegoziManager.Negozio In New NegoziManager().ListaNegozi()
                    ' A new command for each shop, so each INSERT carries only its own three
                    ' parameters.
                    Dim comm As DbCommand = MyCastDB.NuovoCommand("INSERT INTO Accesso (Tabella, Chiave, IDNegozio, Accesso) VALUES (@Tabella, @Chiave, @IDNegozio, 1)", conn)
                    AggiungiParametro(comm, "@Tabella", MyCastDB.tipiDati.Testo, 50, TabellaAccesso)
                    AggiungiParametro(comm, "@Chiave", MyCastDB.tipiDati.Intero, 50, IDPromo)
                    AggiungiParametro(comm, "@IDNegozio", MyCastDB.tipiDati.Testo, 10, neg.IDNegozio)
                    comm.ExecuteNonQuery()
                Next
            End Using
        End Sub

    End Class

End Namespace
