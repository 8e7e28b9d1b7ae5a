' Two classes live here. Marchio holds an ID, code and description that are set only through its
' constructors. Stagione models one season of a store (type, start date, optional end date and
' two-digit year) stored in the Stagione table, where a row is identified by year, season name and
' store ID. Every Stagione constructor calls Init, which builds the delete, count, insert and
' update commands once per instance. Elimina and Salva then fill those commands and run them on a
' fresh connection inside a TransactionScope. The shared StagioneCorrente looks up which season
' applies to a store on a given date.
Imports DorvoRio.fendalia.common
Imports DorvoRio.NegoziManager
Imports System.Data.Common

Namespace Manager
    ''' <summary>
    ''' Has no setters, so its values can only come from a constructor.
    ''' </summary>
    Public Class Marchio

        Private mID As Integer
        Private mCodice As String
        Private mDescrizione As String

        Public ReadOnly Property ID() As Integer
            Get
                Return mID
            End Get
        End Property

        Public ReadOnly Property Codice() As String
            Get
                Return mCodice
            End Get
        End Property

        Public ReadOnly Property Descrizione() As String
            Get
                Return mDescrizione
            End Get
        End Property

        Sub New(ByVal ID As Integer, ByVal Codice As String, ByVal Descrizione As String)
            mID = ID
            mCodice = Codice
            mDescrizione = Descrizione
        End Sub

        Sub New(ByVal Codice As String, ByVal Descrizione As String)
            mID = ID
            mCodice = Codice
            mDescrizione = Descrizione
        End Sub

    End Class

    ''' <summary>
    ''' The property setters normalise dates and validate the year. Persistence always goes through
    ''' the commands prepared by Init, keyed on Anno, the enum name and the store passed in.
    ''' </summary>
    Public Class Stagione

        ''' <summary>
        ''' Each enum name is written as it stands into the Stagione column ("CC", "AI" or "PE"),
        ''' and its first letter becomes the suffix of AnnoStagione.
        ''' </summary>
        Public Enum TipoStagione
            CC
            AI
            PE
        End Enum

        ''' <summary>
        ''' This is a public field, so it can change after construction. Elimina and Salva read it
        ''' at call time, so changing it makes the same instance target a different row.
        ''' </summary>
        Public mTipoStagione As TipoStagione
        Private mDataInizio As DateTime
        Private mDataFine As Nullable(Of DateTime)
        Private mAnno As String

        ''' <summary>
        ''' These four commands are created once in Init and reused by every call on this instance.
        ''' Each call overwrites their parameter values and their Connection before running them.
        ''' </summary>
        Private comElimina As DbCommand
        Private comCerca As DbCommand
        Private comInserisci As DbCommand
        Private comAggiorna As DbCommand

        ''' <summary>
        ''' Used as the log key for every error this class logs through its instance methods.
        ''' </summary>
        Private strChiave_log As String = "Stagione"

        ''' <summary>
        ''' Assigning through the properties applies their rules: the start date moves to midnight,
        ''' the end date moves to 23:59:59, and a year that is not numeric or is longer than two
        ''' characters throws before Init runs.
        ''' </summary>
        Sub New(ByVal appTipoStagione As TipoStagione, _
                ByVal appDataInizio As Date, ByVal appdataFine As Nullable(Of Date), ByVal appAnno As String)
            mTipoStagione = appTipoStagione
            Me.DataInizio = appDataInizio
            Me.DataFine = appdataFine
            Me.Anno = appAnno
            Init()
        End Sub

        ''' <summary>
        ''' Defaults to an AI season that starts at midnight today and ends at 23:59:59 today, with
        ''' no year set.
        ''' </summary>
        Sub New()
            mTipoStagione = TipoStagione.AI
            DataInizio = Now
            DataFine = Now
            ' Assigns the field directly because the Anno setter would reject an empty string and
            ' throw.
            mAnno = ""
            Init()
        End Sub

        ''' <summary>
        ''' Only builds the SQL text and the typed, sized parameters. No connection is opened here,
        ''' and values are filled in later by Elimina and Salva.
        ''' </summary>
        Private Sub Init()
            Dim strAggiorna As String
            Dim strCerca As String
            Dim strInserisci As String
            Dim strElimina As String

            strElimina = " DELETE FROM Stagione WHERE (Anno = @Anno) AND (Stagione = @Stagione) AND (IDNegozio = @Negozio) "
            Me.comElimina = MyCastDB.NuovoCommand(strElimina)
            Me.comElimina.Parameters.Add(MyCastDB.NuovoParametro("@Anno", tipiDati.Testo, 5))
            Me.comElimina.Parameters.Add(MyCastDB.NuovoParametro("@Stagione", tipiDati.Testo, 5))
            Me.comElimina.Parameters.Add(MyCastDB.NuovoParametro("@Negozio", tipiDati.Testo, 10))

            ' Salva uses this count to decide between the update and the insert, matching on the
            ' same three columns as the delete.
            strCerca = "SELECT count(*) as NumStagioni FROM Stagione WHERE (Anno = @Anno) AND (Stagione = @Stagione) AND (IDNegozio = @Negozio) "
            Me.comCerca = MyCastDB.NuovoCommand(strCerca)
            Me.comCerca.Parameters.Add(MyCastDB.NuovoParametro("@Anno", tipiDati.Testo, 5))
            Me.comCerca.Parameters.Add(MyCastDB.NuovoParametro("@Stagione", tipiDati.Testo, 5))
            Me.comCerca.Parameters.Add(MyCastDB.NuovoParametro("@Negozio", tipiDati.Testo, 10))


            ' The insert is the only statement that sets IDStagione and the DataIns/UserIns audit
            ' columns. The update leaves them untouched.
            strInserisci = "INSERT INTO Stagione (IDStagione, IDNegozio, DataInizio, DataFine, Anno, Stagione, Nota1, Nota2, Nota3, DataIns, UserIns)  VALUES (@IDStagione, @IDNegozio, @DataInizio, @DataFine, @Anno, @Stagione, @Nota1, @Nota2, @Nota3, @DataIns, @UserIns) "
            Me.comInserisci = MyCastDB.NuovoCommand(strInserisci)
            comInserisci.Parameters.Add(MyCastDB.NuovoParametro("@IDStagione", tipiDati.Intero, 50))
            Me.comInserisci.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", tipiDati.Testo, 10))
            comInserisci.Parameters.Add(MyCastDB.NuovoParametro("@DataInizio", tipiDati.Data, 50))
            comInserisci.Parameters.Add(MyCastDB.NuovoParametro("@DataFine", tipiDati.Data, 50))
            comInserisci.Parameters.Add(MyCastDB.NuovoParametro("@Anno", tipiDati.Testo, 5))
            comInserisci.Parameters.Add(MyCastDB.NuovoParametro("@Stagione", tipiDati.Testo, 5))
            comInserisci.Parameters.Add(MyCastDB.NuovoParametro("@Nota1", tipiDati.Testo, 255))
            comInserisci.Parameters.Add(MyCastDB.NuovoParametro("@Nota2", tipiDati.Testo, 255))
            comInserisci.Parameters.Add(MyCastDB.NuovoParametro("@Nota3", tipiDati.Testo, 255))
            comInserisci.Parameters.Add(MyCastDB.NuovoParametro("@DataIns", tipiDati.Data, 50))
            comInserisci.Parameters.Add(MyCastDB.NuovoParametro("@UserIns", tipiDati.Testo, 50))

            ' The key columns appear only in the WHERE clause, so an update can never move a row
            ' to another year, season or store.
            strAggiorna = "UPDATE Stagione " & _
                             "SET DataInizio=@DataInizio, " & _
                               " DataFine=@DataFine, " & _
                               "Nota1=@Nota1, " & _
                               " Nota2=@Nota2, " & _
                               "Nota3=@Nota3, " & _
                               " DataMod=@DataMod, " & _
                               "UserMod=@UserMod " & _
                             "WHERE IDNegozio=@IDNegozio AND Anno=@Anno AND Stagione=@Stagione "

            Me.comAggiorna = MyCastDB.NuovoCommand(strAggiorna)
            Me.comAggiorna.Parameters.Add(MyCastDB.NuovoParametro("@DataInizio", tipiDati.Data, 50))
            Me.comAggiorna.Parameters.Add(MyCastDB.NuovoParametro("@DataFine", tipiDati.Data, 50))
            Me.comAggiorna.Parameters.Add(MyCastDB.NuovoParametro("@Nota1", tipiDati.Testo, 255))
            Me.comAggiorna.Parameters.Add(MyCastDB.NuovoParametro("@Nota2", tipiDati.Testo, 255))
            Me.comAggiorna.Parameters.Add(MyCastDB.NuovoParametro("@Nota3", tipiDati.Testo, 255))
            Me.comAggiorna.Parameters.Add(MyCastDB.NuovoParametro("@DataMod", tipiDati.Data, 50))
            Me.comAggiorna.Parameters.Add(MyCastDB.NuovoParametro("@UserMod", tipiDati.Testo, 50))
            Me.comAggiorna.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", tipiDati.Testo, 10))
            Me.comAggiorna.Parameters.Add(MyCastDB.NuovoParametro("@Anno", tipiDati.Testo, 5))
            Me.comAggiorna.Parameters.Add(MyCastDB.NuovoParametro("@Stagione", tipiDati.Testo, 5))

        End Sub

        Property DataInizio() As DateTime
            Get
                DataInizio = mDataInizio
            End Get
            Set(ByVal Value As DateTime)
                ' Formats the value as a date string with a zero time and converts it back. For
                ' example, 2021-03-10 15:42 is stored as 2021-03-10 00:00:00.
                mDataInizio = Format(Value, "yyyy-MM-dd") & " 00:00:00"
            End Set
        End Property

        Property DataFine() As Nullable(Of DateTime)
            Get
                Return mDataFine
            End Get
            Set(ByVal Value As Nullable(Of DateTime))
                ' Nothing is kept as it is, so Salva can write DBNull for an open-ended season.
                If Value Is Nothing Then
                    mDataFine = Value
                Else
                    ' Pushes the end to the last second of its day. For example, 2021-06-30 08:00
                    ' becomes 2021-06-30 23:59:59, so the whole day counts as inside the season.
                    mDataFine = Format(Value, "yyyy-MM-dd") & " 23:59:59"
                End If
            End Set
        End Property

        Property Anno() As String
            Get
                If mAnno <> "" Then
                    ' Pads the stored year to two digits. For example, "7" reads as "07", which is
                    ' the value sent to every query.
                    Return Format(CInt(mAnno), "00")
                Else
                    Return ""
                End If
            End Get
            Set(ByVal Value As String)
                ' Accepts only numeric strings of at most two characters. For example, "21" is
                ' kept, while "2021" clears the year and throws.
                If IsNumeric(Value) And Value.Length <= 2 Then
                    mAnno = Value
                Else
                    mAnno = ""
                    Throw (New Exception("Valore dell'anno non corretto"))
                End If
            End Set
        End Property

        ReadOnly Property AnnoStagione() As String
            Get
                Dim retVal As String
                If mAnno = "" Then
                    Throw (New Exception("Anno non impostato"))
                End If
                ' Joins the padded year with the first letter of the season name. For example,
                ' year "7" with PE gives "07P".
                retVal = Anno & [Enum].GetName(GetType(TipoStagione), mTipoStagione).Substring(0, 1)
                Return retVal
            End Get
        End Property

        ''' <summary>
        ''' Deletes the row for this year and season belonging to the given store. The three
        ''' parameters must be set before the command runs, so the year must already be set.
        ''' </summary>
        Public Sub Elimina(ByVal appNegozio As Negozio)
            Me.comElimina.Parameters.Item("@Anno").Value = Anno
            Me.comElimina.Parameters.Item("@Stagione").Value = [Enum].GetName(GetType(TipoStagione), mTipoStagione)
            Me.comElimina.Parameters.Item("@Negozio").Value = appNegozio.IDNegozio
            'SE è un negozio il codice del negozio è il codice aziende
            Using transazAggiornaNegozio As New Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, _
                                                                              SQLDatabase.objTO)
                ' The connection is opened inside the scope so it can take part in the ambient
                ' transaction, and it is disposed before the scope completes.
                Try
                    Using conAggiornaNegozio As DbConnection = SQLDatabase.getNewOpenConnection()
                        Me.comElimina.Connection = conAggiornaNegozio
                        Me.comElimina.ExecuteNonQuery()
                        conAggiornaNegozio.Close()
                    End Using
                    ' This line is reached only when the delete succeeds. On an exception the
                    ' scope is disposed without Complete, so the work is rolled back, and the
                    ' error is logged and rethrown wrapped.
                    transazAggiornaNegozio.Complete()
                Catch ex As Exception
                    MyLog.SystemError(strChiave_log, "Errore nell'eliminazione della stagione", ex)
                    Throw (New Exception("Errore nell'eliminazione della stagione", ex))
                End Try
            End Using
        End Sub

        ''' <summary>
        ''' Works as an upsert. It first validates the date range, then counts matching rows and
        ''' either updates the existing row or inserts a new one, all inside one transaction scope.
        ''' </summary>
        Public Sub Salva(ByVal appNegozio As Negozio)
            Dim Count As Integer

            ' Rejects the call only when an end date exists and falls before the start. A start of
            ' 2021-03-10 00:00 with an end on the same day (23:59:59) passes.
            If Not (Me.DataFine Is Nothing) AndAlso ((Me.DataInizio <= Me.DataFine) = False) Then
                Throw (New Exception("Errore nell'aggiornamento della stagione, intervallo date errato"))
            End If

            Me.comCerca.Parameters.Item("@Anno").Value = Anno
            Me.comCerca.Parameters.Item("@Stagione").Value = [Enum].GetName(GetType(TipoStagione), mTipoStagione)
            Me.comCerca.Parameters.Item("@Negozio").Value = appNegozio.IDNegozio

            Using TransazNegozio As New Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, SQLDatabase.objTO)
                Try
                    Using conNegozio As DbConnection = SQLDatabase.getNewOpenConnection()
                        Me.comCerca.Connection = conNegozio
                        Count = Me.comCerca.ExecuteScalar
                        ' Updates only when exactly one matching row exists. Any other count,
                        ' including zero, takes the insert branch.
                        If Count = 1 Then
                            Me.comAggiorna.Parameters.Item("@DataInizio").Value = Me.DataInizio
                            If (Me.DataFine Is Nothing) Then
                                Me.comAggiorna.Parameters.Item("@DataFine").Value = System.DBNull.Value
                            Else
                                Me.comAggiorna.Parameters.Item("@DataFine").Value = Me.DataFine
                            End If
                            Me.comAggiorna.Parameters.Item("@DataMod").Value = Now
                            Me.comAggiorna.Parameters.Item("@UserMod").Value = CurrentUser.GetInstance().Nome
                            Me.comAggiorna.Parameters.Item("@IDNegozio").Value = appNegozio.IDNegozio
                            Me.comAggiorna.Parameters.Item("@Anno").Value = Me.Anno
                            Me.comAggiorna.Parameters.Item("@Stagione").Value = [Enum].GetName(GetType(TipoStagione), mTipoStagione)
                            ' Saving always blanks the three note columns, so any notes already on
                            ' the row are overwritten with empty strings.
                            Me.comAggiorna.Parameters.Item("@Nota1").Value = ""
                            Me.comAggiorna.Parameters.Item("@Nota2").Value = ""
                            Me.comAggiorna.Parameters.Item("@Nota3").Value = ""

                            Me.comAggiorna.Connection = conNegozio
                            Me.comAggiorna.ExecuteNonQuery()
                        Else
                            ' The new key comes from the counter service on the default
                            ' connection, not on conNegozio. If that call fails, the resulting
                            ' exception triggers the rollback of this scope.
                            Me.comInserisci.Parameters.Item("@IDStagione").Value = Me.getIdStagione()
                            Me.comInserisci.Parameters.Item("@IDNegozio").Value = appNegozio.IDNegozio
                            Me.comInserisci.Parameters.Item("@DataInizio").Value = Me.DataInizio
                            If (Me.DataFine Is Nothing) Then
                                Me.comInserisci.Parameters.Item("@DataFine").Value = System.DBNull.Value
                            Else
                                Me.comInserisci.Parameters.Item("@DataFine").Value = Me.DataFine
                            End If

                            Me.comInserisci.Parameters.Item("@Anno").Value = Me.Anno
                            Me.comInserisci.Parameters.Item("@Stagione").Value = [Enum].GetName(GetType(TipoStagione), mTipoStagione)
                            Me.comInserisci.Parameters.Item("@Nota1").Value = ""
                            Me.comInserisci.Parameters.Item("@Nota2").Value = ""
                            Me.comInserisci.Parameters.Item("@Nota3").Value = ""
                            Me.comInserisci.Parameters.Item("@DataIns").Value = Now
                            Me.comInserisci.Parameters.Item("@UserIns").Value = CurrentUser.GetInstance().Nome

                            Me.comInserisci.Connection = conNegozio
                            Me.comInserisci.ExecuteNonQuery()
                            conNegozio.Close()
                        End If
                    End Using
                    TransazNegozio.Complete()
                Catch ex As Exception
                    MyLog.SystemError(strChiave_log, "Errore nell'aggiornamento della stagione", ex)
                    Throw (New Exception("Errore nell'aggiornamento della stagione", ex))
                End Try
            End Using
        End Sub

        ''' <summary>
        ''' Gets the next value of the "Stagione" counter through ContatoreManager. Any failure is
        ''' logged and rethrown wrapped.
        ''' </summary>
        Private Function getIdStagione() As Long
            Dim IDStagione As Long

            Try
                'apertura sessione db
                IDStagione = ContatoreManager.getInstance().getLngContatore(Fendalia.common.SQLDatabase.getDefaultOpenConnection(), "Stagione")
                Return IDStagione
            Catch ex As Exception
                MyLog.SystemError(strChiave_log, "Errore nella creazione chiave Barcode", ex)
                Throw (New Exception("Errore nella creazione chiave Barcode", ex))
            End Try
        End Function

        ''' <summary>
        ''' Returns the season whose start date is the latest one on or before Data for the given
        ''' store, written as season name followed by year (for example "AI07"). This order is the
        ''' reverse of AnnoStagione.
        ''' </summary>
        Public Shared Function StagioneCorrente(ByVal appNegozio As Negozio, ByVal Data As Date) As String
            Dim retVal As String = Nothing
            'Also in years which was that season
            Dim comCerca As DbCommand = MyCastDB.NuovoCommand("SELECT TOP(1) Stagione + Anno AS Stagione " & _
                                                       "FROM Stagione " & _
                                                       "WHERE (DataInizio <= @Data) AND (IDNegozio = @Negozio) " & _
                                                       "ORDER BY DataInizio DESC")
            comCerca.Parameters.Add(MyCastDB.NuovoParametro("@Data", tipiDati.Data, 50))
            comCerca.Parameters.Add(MyCastDB.NuovoParametro("@Negozio", tipiDati.Testo, 10))
            Try
                Using con As DbConnection = SQLDatabase.getNewOpenConnection
                    comCerca.Connection = con
                    comCerca.Parameters.Item("@Data").Value = Data
                    comCerca.Parameters.Item("@Negozio").Value = appNegozio.IDNegozio
                    ' When no season starts on or before Data, ExecuteScalar returns Nothing, and
                    ' so does this function.
                    retVal = comCerca.ExecuteScalar
                    con.Close()
                End Using
                Return retVal
            Catch ex As System.Exception
                MyLog.SystemError("Stagione", "Errore nel recupero della stagione alla data", ex)
                Throw (New Exception("Errore nel recupero della stagione alla data", ex))
            End Try
        End Function
    End Class
End Namespace
