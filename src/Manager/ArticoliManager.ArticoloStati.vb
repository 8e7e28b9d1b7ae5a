Imports System
Imports Microsoft.VisualBasic
Imports System.Collections.Generic
Imports System.Data.Common
Imports DorvoRio.fendalia.common
Imports System.Data.SqlClient
Imports DorvoRio.SetupManager
Imports DorvoRio.UpdateManager
Imports System.Transactions

Namespace Manager
Partial Public Class ArticoliManager

    Partial Public Class Articolo
        Implements ICloneable

        ''' <summary>
        ''' Verifica se esiste già un record con quell'id articolo
        ''' </summary>
        Protected Function idExists(ByVal idArticolo As String) As Boolean
            ' Checks whether idArticolo is already used by running the shared prepared command
            ' comCercaIdArticolo on a fresh connection, which the Using block closes whatever the
            ' outcome.
            Try
                ' Any exception is logged and rethrown, so an error is never read as a code that
                ' does not exist.
                Using myConn As DbConnection = SQLDatabase.getNewOpenConnection
                    Dim risultato As Integer
                    ' The command object is a field reused across calls, so its parameter value
                    ' and its connection are overwritten on each call.
                    comCercaIdArticolo.Parameters("@IdArticolo").Value = idArticolo
                    comCercaIdArticolo.Connection = myConn
                    ' With the implicit conversion to Integer, a Nothing result from ExecuteScalar
                    ' becomes 0 and is read as a free code.
                    risultato = comCercaIdArticolo.ExecuteScalar
                    ' The scalar is converted to Integer. A count of 1 or more means the code is
                    ' already taken.
                    If risultato > 0 Then
                        Return True
                    Else
                        Return False
                    End If
                End Using
            Catch ex As Exception
                ' The log entry uses strChiave_Log as its key, and the wrapped exception keeps the
                ' original as InnerException for the caller.
                MyLog.SystemError(strChiave_Log, "Errore nel controllo IdArticolo", ex)
                Throw New Exception("Errore nel controllo IdArticolo", ex)
            End Try
        End Function

#Region "Cloning Function"
        ''' <summary>
        ''' MemberwiseClone is shallow: the clone shares mListBarcode and the prepared DbCommand
        ''' objects with the original.
        ''' </summary>
        Public Shadows Function Clone() As Object Implements System.ICloneable.Clone
            ' Value-type and string fields are copied, so reassigning them on the clone leaves the
            ' original untouched, while other reference fields still point to the same objects.
            Return Me.MemberwiseClone()
        End Function

#End Region

#Region "Gestione Spezzati (Articolo Figlio) con parametrizazione Mini Gestione in Padre o Figlio"

        ''' <summary>
        ''' Replaces the stored sub-articles of this parent with artSpezzati, sets the parent's Tipo
        ''' from whether the list is empty, and saves the parent, all inside one transaction scope;
        ''' typeGestioneArticoli is passed through unchanged to aggiornaDB.
        ''' </summary>
        Public Sub Esplodi(ByVal typeGestioneArticoli As TipoGestione, ByVal artSpezzati As List(Of Spezzato))

            ' The parent check runs in its own Try before any scope is opened, so an article
            ' without IdArticolo fails without touching the database.
            Try
                ' Controllo articolo padre
                If Me.IdArticolo = "" Then
                    MyLog.SystemInfo(strChiave_Log, "Articoli ESPLODI: L'articolo padre non esiste", Nothing)
                    ' This is caught by the Catch just below and rethrown as a plain Exception
                    ' wrapping it, so callers never see ArticoloException directly.
                    Throw New ArticoliManager.ArticoloException("Articolo padre inesistente")
                End If
            Catch ex As Exception
                ' Catches the ArticoloException thrown above and logs it a second time, now as an
                ' error, after the info entry.
                MyLog.SystemError(strChiave_Log, "Errore nella creazione dell'elenco degli articoli figlio", ex)
                Throw New Exception("Errore nella creazione dell'elenco articoli", ex)
            End Try

            Try
                ' Required joins a transaction already running around the caller or starts a new
                ' one, using the options in SQLDatabase.objTO. Work that enlists in it commits
                ' only if Complete is reached below.
                Using transactionScope As New Transactions.TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)

                ' Existing sub-articles are deleted before the new list is written, so artSpezzati
                ' replaces the stored set rather than adding to it.
                EliminaSpezzati()

                ' Sub-articles are written in list order after the delete; if any ScriviDB throws,
                ' the loop stops, Complete is skipped and the scope rolls back the enlisted
                ' deletes and writes.
                For Each spezzatoTmp As Spezzato In artSpezzati
                    spezzatoTmp.ScriviDB()
                Next

                ' An empty list turns the article back into Intero, and any sub-articles are
                ' removed.
                If artSpezzati.Count > 0 Then
                    Me.mTipo = TipoArticolo.Completo
                Else
                    Me.mTipo = TipoArticolo.Intero
                End If
                ' Set before aggiornaDB so the save is recorded as a master-data change.
                Me.mTipoModifica = TipoModifica.Anagrafica

                ' Runs inside the same scope as the delete and the writes, so the new mTipo and
                ' mTipoModifica are saved in the same unit of work.
                aggiornaDB(typeGestioneArticoli, False, True, False, -1, False)
                    ' Complete is the last step; disposing the scope without it, as happens on any
                    ' exception above, rolls the transaction back.
                    transactionScope.Complete()
                End Using

            Catch ex As ArticoloException
                ' Both handlers log and wrap in the same way, so the caller gets a plain Exception
                ' whose InnerException is the original error whatever its type.
                MyLog.SystemError(strChiave_Log, "Errore nella salvataggio degli articoli figlio", ex)
                Throw New Exception("Errore nella creazione dell'elenco articoli", ex)

            Catch ex As Exception
                MyLog.SystemError(strChiave_Log, "Errore nella salvataggio degli articoli figlio", ex)
                Throw New Exception("Errore nella creazione dell'elenco articoli", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Deletes every Spezzato row for this article's IdArticolo. The command is built fresh on
        ''' each call rather than kept in a field.
        ''' </summary>
        Private Sub EliminaSpezzati()
            Dim comCancellaSpezzati As DbCommand
            Dim strCancellaSpezzati As String
            ' Declared here so that the Catch below can use it; Catch with a variable of type
            ' Exception catches any exception.
            Dim exTrans As Exception
            Try
                strCancellaSpezzati = "DELETE FROM Spezzato WHERE IDArticolo=@IDArticolo"
                comCancellaSpezzati = MyCastDB.NuovoCommand(strCancellaSpezzati)
                ' The parameter is declared as text of size 50; its value is filled from
                ' IdArticolo just before the command runs.
                comCancellaSpezzati.Parameters.Add(MyCastDB.NuovoParametro("@IDArticolo", MyCastDB.tipiDati.Testo, 50))

                ' Required joins an ambient transaction if one exists. The connection opened
                ' inside the scope enlists in it, and Complete is reached only if the delete
                ' succeeds.
                Using transactionScope As New Transactions.TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                    Using myConn As DbConnection = SQLDatabase.getNewOpenConnection
                        ' If no rows match, ExecuteNonQuery simply affects none and no error is
                        ' raised, so an article with no sub-articles passes through this step
                        ' unchanged.
                        comCancellaSpezzati.Parameters("@IDArticolo").Value = IdArticolo
                        comCancellaSpezzati.Connection = myConn
                        comCancellaSpezzati.ExecuteNonQuery()
                    End Using
                    transactionScope.Complete()
                End Using
            Catch exTrans

                ' Nothing is logged here; the error is wrapped and left to the caller, which in
                ' Esplodi logs it.
                Throw New Exception("Errore nella cancellazione degli spezzati", exTrans)
            End Try
        End Sub

        ''' <summary>
        ''' When Categoria is 0, sets it to one more than the highest Categoria among Articolo rows
        ''' with the same article code and the same state, and leaves it unchanged otherwise. Unlike
        ''' GetCategoriaSpezzato, the result is stored in Me.Categoria.
        ''' </summary>
        Private Sub ImpostaNuovaCategoria_old()
            Dim comSelezionaCategoria As DbCommand
            Dim strSelezionaCategoria As String
            Dim exTrans As Exception
            Try
                If Me.Categoria = 0 Then
                    strSelezionaCategoria = "SELECT Categoria " &
                                            "FROM Articolo  " &
                                            "WHERE Articolo=@Articolo AND Stato=@StatoArticolo  " &
                                            "ORDER By Categoria DESC"
                    comSelezionaCategoria = MyCastDB.NuovoCommand(strSelezionaCategoria)
                    comSelezionaCategoria.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", MyCastDB.tipiDati.Testo, 50))
                    comSelezionaCategoria.Parameters.Add(MyCastDB.NuovoParametro("@StatoArticolo", MyCastDB.tipiDati.Testo, 10))
                    comSelezionaCategoria.Parameters("@Articolo").Value = Me.Articolo
                    ' The state is turned into its string form with StatoArticolo2String so it can
                    ' be compared with the text column in the WHERE clause.
                    comSelezionaCategoria.Parameters("@StatoArticolo").Value = Me.StatoArticolo2String(Me.Stato)

                    ' Although the query only reads, it runs inside a Required scope, so it joins
                    ' any ambient transaction on the caller's side.
                    Using transactionScope As New Transactions.TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                        Using myConn As DbConnection = SQLDatabase.getNewOpenConnection
                            comSelezionaCategoria.Connection = myConn
                            ' ExecuteScalar returns the first column of the first row, the highest
                            ' category thanks to DESC. CInt(Nothing) is 0, so with no matching
                            ' rows Categoria becomes 1; with a highest of 5 it becomes 6.
                            Me.Categoria = CInt(comSelezionaCategoria.ExecuteScalar) + 1
                        End Using
                        transactionScope.Complete()
                    End Using
                End If
            Catch exTrans

                Throw New Exception("Errore nel recupero di una nuova categoria per articoli Figlio", exTrans)
            End Try
        End Sub

        ''' <summary>
        ''' Computes the next free category number among the Spezzato rows of this article but does
        ''' not assign it to Categoria; the caller decides what to do with it.
        ''' </summary>
        Public Function GetCategoriaSpezzato() As Long
            Dim comSelezionaCategoria As DbCommand
            Dim strSelezionaCategoria As String
            Dim exTrans As Exception
            Dim risultato As Object
            Dim intResult As Long
            Try
                ' When Categoria is already set, no query runs and the function returns 0.
                If Me.Categoria = 0 Then
                    ' The inner join keeps only Spezzato rows whose IDArticolo also exists in
                    ' Articolo, and the WHERE clause limits them to this article's IdArticolo.
                    strSelezionaCategoria = "SELECT Spezzato.Categoria " &
                                            "FROM Spezzato INNER JOIN Articolo  " &
                                            "ON Spezzato.IDArticolo=Articolo.IDArticolo  " &
                                            "WHERE Spezzato.IDArticolo=@IDArticolo " &
                                            "ORDER By Categoria DESC"
                    comSelezionaCategoria = MyCastDB.NuovoCommand(strSelezionaCategoria)
                    comSelezionaCategoria.Parameters.Add(MyCastDB.NuovoParametro("@IDArticolo", MyCastDB.tipiDati.Testo, 50))
                    comSelezionaCategoria.Parameters("@IDArticolo").Value = Me.IdArticolo

                    Using transactionScope As New Transactions.TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                        Using myConn As DbConnection = SQLDatabase.getNewOpenConnection
                            comSelezionaCategoria.Connection = myConn
                            ' With the descending order, the first row holds the highest category
                            ' for this article.
                            risultato = comSelezionaCategoria.ExecuteScalar
                            If Not risultato Is Nothing Then
                                ' For example, a highest existing category of 3 gives 4. With no
                                ' sub-articles the scalar is Nothing and numbering starts at 1.
                                intResult = CInt(risultato) + 1
                            Else
                                intResult = 1
                            End If

                        End Using
                        ' Complete is needed even for a read: when this scope has joined an outer
                        ' transaction, disposing it without Complete would doom that outer
                        ' transaction.
                        transactionScope.Complete()
                    End Using
                End If
            Catch exTrans

                ' No log entry is written here, unlike in the public setters below; the message
                ' and the inner exception are all the caller gets.
                Throw New Exception("Errore nel recupero di una nuova categoria per articoli Figlio", exTrans)
            End Try

            Return intResult
        End Function

        ''' <summary>
        ''' Writes the new state with the shared prepared command comSetStatoArticolo, stamping the
        ''' current user and time, and for NonValido or Cancellato also deletes the article's
        ''' barcodes held in memory.
        ''' </summary>
        Public Sub SetStatoArticolo(ByVal Stato As StatoArticolo)
            Try

                Using myConnection As DbConnection = SQLDatabase.getNewOpenConnection
                    comSetStatoArticolo.Parameters("@Stato").Value = StatoArticolo2String(Stato)
                    ' The user recorded in UserMod is read from the CurrentUser singleton at the
                    ' moment of the call.
                    comSetStatoArticolo.Parameters("@UserMod").Value = fendalia.common.CurrentUser.GetInstance.Nome
                    ' Now() is the local time of the machine running this code, not the time of
                    ' the database server.
                    comSetStatoArticolo.Parameters("@DataMod").Value = Now()
                    comSetStatoArticolo.Parameters("@IDArticolo").Value = Me.IdArticolo

                    comSetStatoArticolo.Connection = myConnection

                    ' The database is updated before the in-memory Stato, so Me.Stato changes only
                    ' after a successful write.
                    comSetStatoArticolo.ExecuteNonQuery()
                    Me.Stato = Stato

                    ' Any other state, including a return to a valid one, leaves the barcodes
                    ' untouched; barcodes removed earlier are not restored.
                    Select Case Stato
                        ' Only NonValido and Cancellato remove barcodes. The barcodes deleted are
                        ' those held in mListBarcode, not re-read from the database.
                        Case StatoArticolo.NonValido, StatoArticolo.Cancellato
                            MyLog.SystemInfo("Articolo.SetStatoArticolo", _
                                             "All'idarticolo " + Me.IdArticolo + " è stato impostato lo stato " + StatoArticolo2String(Stato) + _
                                             ". Verranno cancellati i Barcode", Nothing)
                            ' A new BarcodeManager is created on each call, and each barcode is
                            ' deleted by its code together with this article's IdArticolo.
                            Dim BarcodeMan As New BarcodeManager()
                            'Gestione codici a barre 
                            For Each barcodeTmp As BarcodeManager.Barcode In mListBarcode
                                ' If a deletion fails, the new state is already saved and Me.Stato
                                ' already changed. The error is still wrapped and rethrown.
                                BarcodeMan.EliminaBarcode(barcodeTmp.Barcode, Me.IdArticolo)
                            Next
                    End Select
                End Using
            Catch ex As Exception
                ' The requested state is logged as its integer value via CInt, so the log shows
                ' the enum number rather than its string form.
                MyLog.SystemError("Articolo", "Errore in impostazione StatoArticolo: articolo " + Me.IdArticolo + _
                                  ", stato richiesto  " & CInt(Stato), ex)
                Throw New Exception("Errore in impostazione StatoArticolo.", ex)
            End Try
        End Sub

        ''' Codice articolo (Articolo), col nome usato dalle maschere.
        Public ReadOnly Property codArticolo() As String
            Get
                Return Articolo
            End Get
        End Property

        ''' Vero se il barcode è uno di quelli dell'articolo.
        Public Function mioBarcode(ByVal strBarcode As String) As Boolean
            ' Without a barcode list, or with a Nothing argument, the answer is False instead of
            ' an exception.
            If mListBarcode Is Nothing OrElse strBarcode Is Nothing Then Return False
            For Each b As BarcodeManager.Barcode In mListBarcode
                ' Stops at the first barcode whose code equals strBarcode.
                If b.Barcode = strBarcode Then Return True
            Next
            Return False
        End Function

        ''' Blocca o sblocca la modifica di tutte le taglie e colori dell'articolo.
        Public Sub SetLockArticolo(ByVal Stato As StatoLockArticolo)
            ' The update is keyed by Articolo rather than IdArticolo, so it hits every row sharing
            ' the article code; this is how all sizes and colours get locked or unlocked together.
            Try
                Using myConnection As DbConnection = SQLDatabase.getNewOpenConnection
                    comSetLockArticolo.Parameters("@LockArticolo").Value = StatoLockArticolo2String(Stato)
                    comSetLockArticolo.Parameters("@UserMod").Value = fendalia.common.CurrentUser.GetInstance.Nome
                    comSetLockArticolo.Parameters("@DataMod").Value = Now()
                    comSetLockArticolo.Parameters("@Articolo").Value = Me.Articolo
                    comSetLockArticolo.Connection = myConnection
                    comSetLockArticolo.ExecuteNonQuery()
                    ' mLockArticolo changes only after ExecuteNonQuery has returned without error.
                    mLockArticolo = Stato
                End Using
            Catch ex As Exception
                MyLog.SystemError("Articolo", "Errore in impostazione LockArticolo: articolo " + Me.Articolo, ex)
                Throw New Exception("Errore in impostazione LockArticolo.", ex)
            End Try
        End Sub

        ''' Apre o chiude i prezzi dell'articolo; una taglia o un colore vuoti valgono per tutti.
        Public Sub SetStatoPrezzoArticolo(ByVal Stato As StatoPrezzoArticolo, ByVal Taglia As String, ByVal Colore As String)
            Try
                Using myConnection As DbConnection = SQLDatabase.getNewOpenConnection
                    ' The shared prepared command is used when no size or colour is given;
                    ' otherwise a new filtered command takes its place for this call only.
                    Dim cmd As DbCommand = comSetStatoPrezzoArticolo
                    ' In Visual Basic, Nothing compares equal to "", so a Nothing size or colour
                    ' is treated as empty and means all.
                    If Taglia <> "" OrElse Colore <> "" Then
                        ' An empty @Taglia or @Colore makes its OR condition true and switches
                        ' that filter off. For example, Taglia "42" with Colore "" updates every
                        ' colour of size 42 of this article.
                        cmd = MyCastDB.NuovoCommand("UPDATE Articolo SET StatoPrezzo=@StatoPrezzo, UserMod=@UserMod, DataMod=@DataMod " & _
                            "WHERE Articolo=@Articolo AND (@Taglia = '' OR Taglia = @Taglia) AND (@Colore = '' OR Colore = @Colore)")
                        For Each p As String In New String() {"@StatoPrezzo", "@UserMod"}
                            cmd.Parameters.Add(MyCastDB.NuovoParametro(p, tipiDati.Testo, 50))
                        Next
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@DataMod", tipiDati.Data, 50))
                        For Each p As String In New String() {"@Articolo", "@Taglia", "@Colore"}
                            cmd.Parameters.Add(MyCastDB.NuovoParametro(p, tipiDati.Testo, 50))
                        Next
                        ' Nothing is turned into "" because a null parameter would make both sides
                        ' of the OR unknown, and then no rows would match.
                        cmd.Parameters("@Taglia").Value = If(Taglia, "")
                        cmd.Parameters("@Colore").Value = If(Colore, "")
                    End If
                    ' These values are set on whichever command was chosen, so the shared default
                    ' command has to expose the same @StatoPrezzo, @UserMod, @DataMod and
                    ' @Articolo parameters.
                    cmd.Parameters("@StatoPrezzo").Value = StatoPrezzoArticolo2String(Stato)
                    cmd.Parameters("@UserMod").Value = fendalia.common.CurrentUser.GetInstance.Nome
                    cmd.Parameters("@DataMod").Value = Now()
                    cmd.Parameters("@Articolo").Value = Me.Articolo
                    cmd.Connection = myConnection
                    cmd.ExecuteNonQuery()
                    ' mStatoPrezzo takes the new state even when only some sizes or colours were
                    ' updated.
                    mStatoPrezzo = Stato
                End Using
            Catch ex As Exception
                MyLog.SystemError("Articolo", "Errore in impostazione StatoPrezzo: articolo " + Me.Articolo, ex)
                Throw New Exception("Errore in impostazione StatoPrezzo.", ex)
            End Try
        End Sub

        ''' Nel client apre o chiude il prezzo (StatoPrezzoClient) delle taglie e dei colori indicati
        ''' (vuoti = tutti) e vi scrive costo e nuovo prezzo nella colonna CampoPrezzo (Prezzo o Prezzo1..5).
        Public Sub SetStatoPrezzoArticoloClient(ByVal Stato As StatoPrezzoArticolo, ByVal PrezzoOriginale As Decimal, ByVal Costo As Decimal, ByVal Taglia As String, ByVal NuovoPrezzo As Decimal, ByVal CampoPrezzo As String, ByVal Colore As String)
            ' The column name is concatenated into the SQL text below, so it is first checked
            ' against a fixed list. This check sits outside the Try, so the ArgumentException
            ' reaches the caller without being logged or wrapped.
            If Array.IndexOf(New String() {"Prezzo", "Prezzo1", "Prezzo2", "Prezzo3", "Prezzo4", "Prezzo5"}, CampoPrezzo) < 0 Then
                Throw New ArgumentException("Colonna prezzo non valida: " & CampoPrezzo)
            End If
            Try
                Using myConnection As DbConnection = SQLDatabase.getNewOpenConnection
                    ' The command is created already bound to myConnection, so no separate
                    ' Connection assignment is needed.
                    Dim cmd As DbCommand = MyCastDB.NuovoCommand("UPDATE Articolo SET StatoPrezzoClient=@StatoPrezzo, Costo=@Costo, " & _
                        CampoPrezzo & "=@Prezzo, UserMod=@UserMod, DataMod=@DataMod " & _
                        "WHERE Articolo=@Articolo AND (@Taglia = '' OR Taglia = @Taglia) AND (@Colore = '' OR Colore = @Colore)", myConnection)
                    For Each p As String In New String() {"@StatoPrezzo", "@UserMod", "@Articolo", "@Taglia", "@Colore"}
                        cmd.Parameters.Add(MyCastDB.NuovoParametro(p, tipiDati.Testo, 50))
                    Next
                    cmd.Parameters.Add(MyCastDB.NuovoParametro("@Costo", tipiDati.Decimale, 50))
                    cmd.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo", tipiDati.Decimale, 50))
                    cmd.Parameters.Add(MyCastDB.NuovoParametro("@DataMod", tipiDati.Data, 50))
                    cmd.Parameters("@StatoPrezzo").Value = StatoPrezzoArticolo2String(Stato)
                    cmd.Parameters("@UserMod").Value = fendalia.common.CurrentUser.GetInstance.Nome
                    cmd.Parameters("@Articolo").Value = Me.Articolo
                    cmd.Parameters("@Taglia").Value = If(Taglia, "")
                    cmd.Parameters("@Colore").Value = If(Colore, "")
                    ' PrezzoOriginale is not written to the database; it appears only in the log
                    ' line below.
                    cmd.Parameters("@Costo").Value = Costo
                    cmd.Parameters("@Prezzo").Value = NuovoPrezzo
                    cmd.Parameters("@DataMod").Value = Now()
                    cmd.ExecuteNonQuery()
                    ' Only the in-memory client state is updated here; the new price and cost are
                    ' not copied into this object's fields.
                    mStatoPrezzoClient = Stato
                    MyLog.SystemInfo("Articolo", "Articolo " & Me.Articolo & ": " & CampoPrezzo & " da " & PrezzoOriginale & " a " & NuovoPrezzo & ", prezzo " & StatoPrezzoArticolo2String(Stato))
                End Using
            Catch ex As Exception
                MyLog.SystemError("Articolo", "Errore in impostazione StatoPrezzoClient: articolo " + Me.Articolo, ex)
                Throw New Exception("Errore in impostazione StatoPrezzoClient.", ex)
            End Try
        End Sub

        ''' Imposta il continuativo dell'articolo; anno, stagione, taglia o colore vuoti valgono per tutti.
        Public Sub SetContinuativo(ByVal Continuativo As String, ByVal Taglia As String, ByVal Colore As String)
            ' Passes empty year and season, so the update is not restricted by Anno or Stagione.
            SetContinuativo(Continuativo, "", "", Taglia, Colore)
        End Sub
        Public Sub SetContinuativo(ByVal Continuativo As String, ByVal Anno As String, ByVal Stagione As String, ByVal Taglia As String, ByVal Colore As String)
            Try
                Using myConnection As DbConnection = SQLDatabase.getNewOpenConnection
                    ' Each call builds a new command and stores it in the field
                    ' comSetContinuativo, replacing whatever that field held before.
                    comSetContinuativo = MyCastDB.NuovoCommand("UPDATE Articolo SET Continuativo=@Continuativo, UserMod=@UserMod, DataMod=@DataMod " & _
                        "WHERE Articolo=@Articolo AND (@Anno = '' OR Anno = @Anno) AND (@Stagione = '' OR Stagione = @Stagione) " & _
                        "AND (@Taglia = '' OR Taglia = @Taglia) AND (@Colore = '' OR Colore = @Colore)", myConnection)
                    For Each p As String In New String() {"@Continuativo", "@UserMod", "@Articolo", "@Anno", "@Stagione", "@Taglia", "@Colore"}
                        comSetContinuativo.Parameters.Add(MyCastDB.NuovoParametro(p, tipiDati.Testo, 50))
                    Next
                    comSetContinuativo.Parameters.Add(MyCastDB.NuovoParametro("@DataMod", tipiDati.Data, 50))
                    ' Nothing becomes "" in the database, but mContinuativo below keeps the
                    ' argument as passed, so a Nothing stays Nothing in memory.
                    comSetContinuativo.Parameters("@Continuativo").Value = If(Continuativo, "")
                    comSetContinuativo.Parameters("@UserMod").Value = fendalia.common.CurrentUser.GetInstance.Nome
                    comSetContinuativo.Parameters("@Articolo").Value = Me.Articolo
                    comSetContinuativo.Parameters("@Anno").Value = If(Anno, "")
                    comSetContinuativo.Parameters("@Stagione").Value = If(Stagione, "")
                    comSetContinuativo.Parameters("@Taglia").Value = If(Taglia, "")
                    comSetContinuativo.Parameters("@Colore").Value = If(Colore, "")
                    comSetContinuativo.Parameters("@DataMod").Value = Now()
                    comSetContinuativo.ExecuteNonQuery()
                    mContinuativo = Continuativo
                End Using
            Catch ex As Exception
                MyLog.SystemError("Articolo", "Errore in impostazione Continuativo: articolo " + Me.Articolo, ex)
                Throw New Exception("Errore in impostazione Continuativo.", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Moves this article row to another year and season, refusing the change when the same
        ''' article, size and colour already exist there; the update is keyed by IdArticolo, so only
        ''' this row changes.
        ''' </summary>
        Public Sub SetAnnoStagioneArticolo(ByVal Anno As String, ByVal Stagione As String)
            ' Verifica se l'articolo anno stagione taglia colore esiste già
            If ControlloCambioAnnoStagione(Anno, Stagione) = True Then
                Try
                    Using myConnection As DbConnection = SQLDatabase.getNewOpenConnection
                        ' The parameters are filled on the shared prepared command
                        ' comSetAnnoStagioneArticolo, which is then sent on a fresh connection.
                        comSetAnnoStagioneArticolo.Parameters("@Anno").Value = Anno
                        comSetAnnoStagioneArticolo.Parameters("@Stagione").Value = Stagione
                        comSetAnnoStagioneArticolo.Parameters("@UserMod").Value = fendalia.common.CurrentUser.GetInstance.Nome
                        comSetAnnoStagioneArticolo.Parameters("@DataMod").Value = Now()
                        comSetAnnoStagioneArticolo.Parameters("@IDArticolo").Value = Me.IdArticolo

                        comSetAnnoStagioneArticolo.Connection = myConnection

                        comSetAnnoStagioneArticolo.ExecuteNonQuery()
                        ' Anno and Stagione change in memory only after the update has executed
                        ' without error.
                        Me.Anno = Anno
                        Me.Stagione = Stagione
                    End Using
                Catch ex As Exception
                    ' Year and season are concatenated without a separator in the log message.
                    MyLog.SystemError("Articolo", "Errore in impostazione Anno/Stagione Articolo: articolo " + Me.Articolo + _
                                      ", Anno/Stagione richiesto  " + Anno + Stagione, ex)
                    Throw New Exception("Errore in impostazione Anno/Stagione Articolo.", ex)
                End Try
            Else
                ' Raised both when a duplicate exists and when the duplicate check itself failed.
                Throw New Exception("Errore. L'articolo esiste già nell'anno e nella stagione selezionata.")
            End If
        End Sub

        ''' <summary>
        ''' Counts rows with this object's Articolo, Taglia and Colore in the target year and
        ''' season, and returns True only when that count is zero.
        ''' </summary>
        Private Function ControlloCambioAnnoStagione(ByVal Anno As String, ByVal Stagione As String) As Boolean
            ' Starts at 100 and is reset to 100 on error, so a failed count returns False and the
            ' move is refused rather than allowed.
            Dim iResult As Integer = 100

            Try
                Using myConnection As DbConnection = SQLDatabase.getNewOpenConnection
                    comCercaPerCambioAnnoStagione.Parameters("@Articolo").Value = Me.Articolo
                    comCercaPerCambioAnnoStagione.Parameters("@Taglia").Value = Me.Taglia
                    comCercaPerCambioAnnoStagione.Parameters("@Colore").Value = Me.Colore
                    comCercaPerCambioAnnoStagione.Parameters("@Anno").Value = Anno
                    comCercaPerCambioAnnoStagione.Parameters("@Stagione").Value = Stagione

                    comCercaPerCambioAnnoStagione.Connection = myConnection

                    ' ExecuteScalar returns the number of articles with the same Articolo, Taglia
                    ' and Colore already in the target year and season. Any count above zero
                    ' blocks the move.
                    iResult = comCercaPerCambioAnnoStagione.ExecuteScalar

                End Using
            Catch ex As Exception
                MyLog.SystemError("Articolo", "Errore nel count dell'articolo taglia colore per stagione/anno ", ex)
                iResult = 100
            End Try

            ' For example, a count of 0 returns True, 2 returns False, and an error leaves 100 and
            ' returns False. A Nothing scalar converts to 0 and is read as no duplicate.
            If iResult > 0 Then
                Return False
            Else
                Return True
            End If
        End Function

#End Region

    End Class

End Class
End Namespace
