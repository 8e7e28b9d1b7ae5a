' Replacement for SQL Server (not to be had here), serving the program's T-SQL on SQLite: one client
' session. Parses each batch with ScriptDom and runs its statements: queries and data changes through the
' Translator on the session's own SQLite connection (so #temp tables live per connection, across batches),
' variables, IF/WHILE/TRY, cursors, transactions, dynamic SQL, procedures, functions and AFTER UPDATE triggers
' kept in the database, tables and views, BACKUP/RESTORE as copies of the database file.
Imports System.Collections.Concurrent
Imports System.IO
Imports Microsoft.Data.Sqlite
Imports Microsoft.SqlServer.TransactSql.ScriptDom

Public Class Session
    Public Db As SqliteConnection
    Public Out As New Tokens()
    Public DatabaseName As String = "master"
    ''' <summary>The database this server serves: its file's name.</summary>
    Public ReadOnly Property ServedName As String
        Get
            Return Path.GetFileNameWithoutExtension(_path)
        End Get
    End Property
    Private ReadOnly _path As String
    Private _vars As New Dictionary(Of String, Variable)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly _cursors As New Dictionary(Of String, Cursor)(StringComparer.OrdinalIgnoreCase)
    Private _tranCount As Integer
    Private _tranId As Long
    Private _inProc As Boolean
    Private _silent As Integer
    Private _rowCount As Long
    Private _fetchStatus As Long = -1
    Private _errorMessage As String
    Private _errorNumber As Long

    ''' <summary>Procedures and functions of the database (table __modules), by name.</summary>
    Private Shared ReadOnly Modules As New ConcurrentDictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private Shared ReadOnly Parsed As New ConcurrentDictionary(Of String, TSqlStatement)

    Private Class Cursor
        Public Query As SelectStatement
        Public Rows As List(Of Object())
        Public Types As List(Of Column)
        Public Pos As Integer
    End Class

    Private Class ReturnSignal
        Inherits Exception
        Public Value As Object
    End Class
    Private Class BreakSignal
        Inherits Exception
    End Class
    Private Class ContinueSignal
        Inherits Exception
    End Class

    Public Sub New(path As String)
        _path = path
        Db = New SqliteConnection("Data Source=" & path & ";Pooling=False")
        Db.Open()
        ' a "name" that is no column is an error, as in T-SQL, not a string (SQLITE_DBCONFIG_DQS_DML, _DDL)
        SQLitePCL.raw.sqlite3_db_config(Db.Handle, 1013, 0, Nothing)
        SQLitePCL.raw.sqlite3_db_config(Db.Handle, 1014, 0, Nothing)
        Conv.Register(Db, Me)
        Run("CREATE TABLE IF NOT EXISTS __modules (name TEXT PRIMARY KEY COLLATE NOCASE, body TEXT)")
        If Modules.IsEmpty Then
            Using c = Cmd("SELECT name, body FROM __modules", {}), r = c.ExecuteReader()
                While r.Read() : Modules(r.GetString(0)) = r.GetString(1) : End While
            End Using
        End If
    End Sub

    Public Sub Close()
        Db.Dispose()
    End Sub

    ''' <summary>A pooled connection taken again: its temp tables and cursors go (sp_reset_connection).</summary>
    Public Sub ResetState()
        For Each t In Names("SELECT name FROM temp.sqlite_master WHERE type = 'table'")
            Run("DROP TABLE temp." & Translator.Q(t))
        Next
        _cursors.Clear()
    End Sub

    Private Function Names(sql As String) As List(Of String)
        Dim l As New List(Of String)
        Using c = Cmd(sql, {}), r = c.ExecuteReader()
            While r.Read() : l.Add(r.GetString(0)) : End While
        End Using
        Return l
    End Function

    ' ---------------------------------------------------------------- SQLite access

    Private Function Cmd(sql As String, names As IEnumerable(Of String)) As SqliteCommand
        Dim c = Db.CreateCommand()
        c.CommandText = sql
        c.CommandTimeout = 20
        For Each n In names
            c.Parameters.AddWithValue(n, If(Lookup(n), DBNull.Value))
        Next
        Return c
    End Function

    Public Function Run(sql As String, Optional names As IEnumerable(Of String) = Nothing) As Integer
        Using c = Cmd(sql, If(names, {}))
            Return c.ExecuteNonQuery()
        End Using
    End Function

    Private Function Lookup(n As String) As Object
        Select Case n.ToLowerInvariant()
            Case "@__fetch_status" : Return _fetchStatus
            Case "@__rowcount" : Return _rowCount
            Case "@__trancount" : Return CLng(_tranCount)
            Case "@__error" : Return _errorNumber
            ' Every session reports the same @@SPID, 51. SQL Server gives each connection its own
            ' session id.
            Case "@__spid" : Return 51L
            Case "@__version" : Return "Microsoft SQL Server 2017 (replacement on SQLite)"
            Case "@__servername" : Return "DorvoRio"
            Case "@__errmsg" : Return _errorMessage
            Case "@__errnum" : Return If(_errorMessage Is Nothing, Nothing, CObj(_errorNumber))
        End Select
        Dim v As Variable = Nothing
        If Not _vars.TryGetValue(n, v) Then Throw New SqlError(137, "Must declare the scalar variable """ & n & """.", 15)
        Return v.Value
    End Function

    Public Function VariableType(n As String) As SqlType
        Dim v As Variable = Nothing
        Return If(_vars.TryGetValue(n, v), v.Type, Nothing)
    End Function

    ''' <summary>Columns of a table or view (temp first, as SQLite looks them up).</summary>
    Public Function ColumnsOf(table As String) As List(Of Column)
        Dim l As New List(Of Column)
        Using c = Cmd("SELECT name, type, pk FROM pragma_table_info(@t, 'temp') UNION ALL SELECT name, type, pk FROM pragma_table_info(@t, 'main') WHERE NOT EXISTS (SELECT 1 FROM temp.sqlite_master WHERE name = @t COLLATE NOCASE)", {}), r = Nothing
            c.Parameters.AddWithValue("@t", table)
            Using rd = c.ExecuteReader()
                While rd.Read()
                    l.Add(New Column With {.Name = rd.GetString(0), .Type = If(SqlType.Parse(rd.GetString(1)), SqlType.Parse("nvarchar(max)")), .Plp = rd.GetString(1) = "INTEGER" AndAlso rd.GetInt64(2) = 1})
                End While
            End Using
        End Using
        Return l
    End Function

    ''' <summary>Column names of a query (PIVOT needs its source's).</summary>
    Public Function QueryColumns(sql As String, names As IEnumerable(Of String)) As List(Of String)
        Using c = Cmd(sql & " LIMIT 0", names), r = c.ExecuteReader()
            Return Enumerable.Range(0, r.FieldCount).Select(Function(i) r.GetName(i)).ToList()
        End Using
    End Function

    ''' <summary>Runs a translated query; the columns get their T-SQL types from the translation, the schema, or the values.</summary>
    Private Function Fetch(sql As String, tr As Translator, cols As List(Of Column)) As List(Of Object())
        Dim rows As New List(Of Object())
        Using c = Cmd(sql, tr.Params), r = c.ExecuteReader()
            Dim n = r.FieldCount
            Dim decl = Enumerable.Range(0, n).Select(Function(i) DeclType(r, i)).ToList()
            While r.Read()
                Dim row(n - 1) As Object
                For i = 0 To n - 1
                    Dim v = r.GetValue(i)
                    row(i) = If(TypeOf v Is DBNull, Nothing, v)
                Next
                rows.Add(row)
            End While
            If cols.Count <> n OrElse cols.Contains(Nothing) Then
                cols.Clear()
                For i = 0 To n - 1 : cols.Add(New Column With {.Name = r.GetName(i)}) : Next
            End If
            For i = 0 To n - 1
                If cols(i).Type Is Nothing Then cols(i).Type = If(SqlType.Parse(decl(i)), Infer(rows, i))
                Dim t = cols(i).Type
                ' An int column whose values go past the int range is widened to bigint. SQL
                ' Server raises an arithmetic overflow error instead.
                If t.Kind = "int" AndAlso rows.Any(Function(x) TypeOf x(i) Is Long AndAlso Math.Abs(CLng(x(i))) > Integer.MaxValue) Then cols(i).Type = SqlType.Parse("bigint")
                For Each row In rows
                    Try
                        row(i) = Conv.ToType(row(i), cols(i).Type)
                    Catch ex As SqlError
                        ' A value that cannot be converted to its column's type turns the whole
                        ' column into nvarchar(max) text. SQL Server raises the conversion error.
                        cols(i).Type = SqlType.Parse("nvarchar(max)")
                        row(i) = Conv.ToText(row(i))
                    End Try
                Next
                If t.Kind = "nvarchar" OrElse t.Kind = "varbinary" Then
                    Dim longest = rows.Select(Function(x) If(x(i) Is Nothing, 0, If(TypeOf x(i) Is Byte(), DirectCast(x(i), Byte()).Length, CStr(x(i)).Length))).DefaultIfEmpty(0).Max()
                    cols(i).Plp = t.Len < 0 OrElse longest > If(t.Kind = "nvarchar", 4000, 8000)
                    If Not cols(i).Plp AndAlso longest > t.Len Then cols(i).Type = SqlType.Parse(t.Kind & "(" & longest & ")")
                End If
            Next
        End Using
        Return rows
    End Function

    Private Shared Function DeclType(r As SqliteDataReader, i As Integer) As String
        Try
            Dim d = r.GetDataTypeName(i)
            Return If(d = "INTEGER" OrElse d = "REAL" OrElse d = "TEXT" OrElse d = "BLOB" OrElse d = "NULL", Nothing, d)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Shared Function Infer(rows As List(Of Object()), i As Integer) As SqlType
        Dim vals = rows.Select(Function(x) x(i)).Where(Function(v) v IsNot Nothing).ToList()
        If vals.Count = 0 Then Return SqlType.Parse("int")
        If vals.All(Function(v) TypeOf v Is Long) Then Return SqlType.Parse("int")
        If vals.All(Function(v) TypeOf v Is Long OrElse TypeOf v Is Double) Then Return SqlType.Parse("float")
        If vals.All(Function(v) TypeOf v Is Byte()) Then Return SqlType.Parse("varbinary(max)")
        Return SqlType.Parse("nvarchar(4000)")
    End Function

    ' ---------------------------------------------------------------- requests

    Public Shared Function Parse(text As String) As TSqlScript
        Dim errors As IList(Of ParseError) = Nothing
        Dim script = New TSql160Parser(True).Parse(New StringReader(text), errors)
        ' Only the first parse error is reported. It always comes back as error 102, with the
        ' parser's own message and line, whatever the kind of mistake. SQL Server's 102 reads
        ' "Incorrect syntax near …".
        If errors.Count > 0 Then Throw New SqlError(102, errors(0).Message & " (line " & errors(0).Line & ")", 15)
        Return DirectCast(script, TSqlScript)
    End Function

    ''' <summary>A SQL batch from the client; vars are sp_executesql's parameters.</summary>
    Public Sub RunBatch(text As String, vars As List(Of Variable))
        Try
            RunText(text, vars)
        Catch ex As Exception
            SendError(ex)
        End Try
        If Not Out.EndsWithDone Then Out.Done(If(_inProc, &HFF, &HFD), 0, 0, 0)
    End Sub

    ''' <summary>Runs a script (--init): every GO batch, reporting errors and going on.</summary>
    Public Sub RunScript(text As String)
        For Each b In Parse(text).Batches
            _vars.Clear()
            Try
                For Each st In b.Statements : Exec(st) : Next
            Catch ex As Exception
                Console.Error.WriteLine("init: " & Describe(ex).Message & " in: " & SourceOf(b).Substring(0, Math.Min(120, SourceOf(b).Length)).Replace(vbLf, " "))
            End Try
        Next
    End Sub

    Private Sub RunText(text As String, vars As List(Of Variable))
        Dim saved = _vars
        _vars = New Dictionary(Of String, Variable)(StringComparer.OrdinalIgnoreCase)
        If vars IsNot Nothing Then
            For Each v In vars : _vars(v.Name) = v : Next
        End If
        Try
            For Each b In Parse(text).Batches
                For Each st In b.Statements : Exec(st) : Next
            Next
        Catch r As ReturnSignal
        Finally
            _vars = saved
        End Try
    End Sub

    Private Shared Function Describe(ex As Exception) As SqlError
        If TypeOf ex Is SqlError Then Return DirectCast(ex, SqlError)
        If TypeOf ex Is SqliteException AndAlso ex.InnerException IsNot Nothing AndAlso TypeOf ex.InnerException Is SqlError Then Return DirectCast(ex.InnerException, SqlError)
        Dim m = ex.Message
        If TypeOf ex Is SqliteException AndAlso m.Contains("'") Then m = m.Substring(m.IndexOf("'") + 1, Math.Max(0, m.LastIndexOf("'") - m.IndexOf("'") - 1))
        Dim tail = If(m.Contains(": "), m.Substring(m.LastIndexOf(": ") + 2).Trim().TrimEnd("."c), "")
        If m.Contains("no such table") Then Return New SqlError(208, "Invalid object name '" & tail & "'.")
        If m.Contains("no such column") Then Return New SqlError(207, "Invalid column name '" & tail.Split(" - ")(0).Trim(""""c) & "'.")
        ' Every SQLite UNIQUE failure comes back as error 2627 naming a PRIMARY KEY constraint,
        ' even when a plain UNIQUE constraint or index caused it. SQL Server names the actual
        ' constraint and uses 2601 for a unique index.
        If m.Contains("UNIQUE constraint failed") Then Return New SqlError(2627, "Violation of PRIMARY KEY constraint. Cannot insert duplicate key (" & tail & ").", 14)
        If m.Contains("NOT NULL constraint failed") Then Return New SqlError(515, "Cannot insert the value NULL into column '" & tail & "'; column does not allow nulls.")
        If m.Contains("already exists") Then Return New SqlError(2714, "There is already an object named '" & m.Split(""""c)(1) & "' in the database.")
        Return New SqlError(50000, m)
    End Function

    Private Sub SendError(ex As Exception)
        Dim e = Describe(ex)
        If TypeOf ex Is NullReferenceException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is ArgumentException Then Console.Error.WriteLine(ex)
        Out.ErrorToken(e.Number, e.Severity, e.Message)
        Out.Done(If(_inProc, &HFF, &HFD), 2, 0, 0)
    End Sub

    ''' <summary>RPC: sp_executesql or a procedure of the database.</summary>
    Public Sub RunRpc(name As String, params As List(Of Variable))
        name = name.Split("."c).Last().Trim("["c, "]"c)
        _inProc = True
        Dim status = 0
        Try
            Select Case name.ToLowerInvariant()
                Case "sp_executesql"
                    ' The declaration list in the second parameter is not applied here. The
                    ' remaining parameters keep the names, types and values the client sent, while
                    ' SQL Server converts them to the declared types.
                    RunText(CStr(params(0).Value), params.Skip(2).ToList())
                Case "sp_prepare", "sp_prepexec"
                    ' a handle for the statement and its parameter list, returned in the first (output) parameter
                    _lastHandle += 1
                    _prepared(_lastHandle) = {Conv.ToText(params(2).Value), Conv.ToText(If(params(1).Value, ""))}
                    params(0).Value = CLng(_lastHandle) : params(0).Type = SqlType.Parse("int")
                    If name.Equals("sp_prepexec", StringComparison.OrdinalIgnoreCase) Then RunPrepared(_lastHandle, params.Skip(3).ToList())
                Case "sp_execute" : RunPrepared(CInt(CLng(params(0).Value)), params.Skip(1).ToList())
                Case "sp_unprepare" : _prepared.Remove(CInt(CLng(params(0).Value)))
                Case Else
                    CallProcedure(name, params.Select(Function(p) New KeyValuePair(Of String, Variable)(p.Name, p)).ToList())
            End Select
        Catch ex As Exception
            Dim e = Describe(ex)
            Out.ErrorToken(e.Number, e.Severity, e.Message)
            status = 2
        Finally
            _inProc = False
        End Try
        Dim ord = 0
        For Each p In params.Where(Function(x) x.IsOutput)
            Out.ReturnValue(ord, p.Name, p.Type, p.Value) : ord += 1
        Next
        ' The return status sent is always 0, even when the procedure ends with RETURN n. SQL
        ' Server sends the procedure's own return value.
        Out.ReturnStatus(0)
        Out.Done(&HFE, status, &HE0, 0)
    End Sub

    ''' <summary>Statements prepared on this connection (sp_prepare, sp_prepexec): handle → {SQL text, parameter list}.</summary>
    Private ReadOnly _prepared As New Dictionary(Of Integer, String())
    Private _lastHandle As Integer

    Private Sub RunPrepared(handle As Integer, values As List(Of Variable))
        Dim p As String() = Nothing
        If Not _prepared.TryGetValue(handle, p) Then Throw New SqlError(8179, "Could not find prepared statement with handle " & handle & ".")
        Dim decls = ParseDeclarations(p(1))
        For i = 0 To values.Count - 1
            If values(i).Name = "" AndAlso i < decls.Count Then values(i).Name = decls(i).Name
        Next
        RunText(p(0), values)
    End Sub

    Private Sub Done(count As Long, curCmd As Integer)
        _rowCount = count
        If _silent = 0 Then Out.Done(If(_inProc, &HFF, &HFD), &H10, curCmd, count)
    End Sub

    ' ---------------------------------------------------------------- transactions

    Public Sub BeginTran(fromClient As Boolean)
        If _tranCount = 0 Then
            ' the write lock is taken at the start, so that a transaction that reads before it writes waits for
            ' another connection's write (as SQL Server's locks block) instead of failing on a stale snapshot
            Run("BEGIN IMMEDIATE")
            _tranId += 1
            Out.EnvChange(8, BitConverter.GetBytes(_tranId), Array.Empty(Of Byte)())
        End If
        _tranCount = If(fromClient, 1, _tranCount + 1)
    End Sub

    Public Sub CommitTran(fromClient As Boolean)
        If _tranCount = 0 Then Throw New SqlError(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        _tranCount = If(fromClient, 0, _tranCount - 1)
        If _tranCount = 0 Then
            Run("COMMIT")
            Out.EnvChange(9, Array.Empty(Of Byte)(), BitConverter.GetBytes(_tranId))
        End If
    End Sub

    Public Sub RollbackTran(fromClient As Boolean)
        If _tranCount = 0 Then Throw New SqlError(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        ' ROLLBACK always undoes the whole transaction, since no savepoint name reaches this
        ' method. In SQL Server, ROLLBACK to a savepoint undoes only the work after that
        ' savepoint.
        _tranCount = 0
        Run("ROLLBACK")
        Out.EnvChange(10, Array.Empty(Of Byte)(), BitConverter.GetBytes(_tranId))
    End Sub

    ' ---------------------------------------------------------------- statements

    Private Function Eval(e As ScalarExpression, Optional ByRef t As SqlType = Nothing) As Object
        Dim tr As New Translator(Me)
        Dim x = tr.Expr(e)
        t = x.T
        Using c = Cmd("SELECT " & x.Sql, tr.Params)
            Dim v = c.ExecuteScalar()
            Return If(TypeOf v Is DBNull, Nothing, v)
        End Using
    End Function

    Private Function Test(b As BooleanExpression) As Boolean
        Dim tr As New Translator(Me)
        Using c = Cmd("SELECT CASE WHEN " & tr.Cond(b) & " THEN 1 ELSE 0 END", tr.Params)
            Return CLng(c.ExecuteScalar()) = 1
        End Using
    End Function

    Private Sub SetVar(name As String, value As Object, src As SqlType)
        Dim v As Variable = Nothing
        If Not _vars.TryGetValue(name, v) Then Throw New SqlError(137, "Must declare the scalar variable """ & name & """.", 15)
        v.Value = Conv.ToType(value, v.Type, -1, src)
    End Sub

    Public Function TypeFor(dt As DataTypeReference) As SqlType
        Return SqlType.Parse(SourceOf(dt))
    End Function

    Private Shared Function SourceOf(f As TSqlFragment) As String
        Return String.Concat(Enumerable.Range(f.FirstTokenIndex, f.LastTokenIndex - f.FirstTokenIndex + 1).Select(Function(i) f.ScriptTokenStream(i).Text))
    End Function

    Private Sub Exec(st As TSqlStatement)
        Select Case True
            Case TypeOf st Is SelectStatement : ExecSelect(DirectCast(st, SelectStatement))
            Case TypeOf st Is InsertStatement : Insert(DirectCast(st, InsertStatement).InsertSpecification)
            Case TypeOf st Is UpdateStatement : Update(DirectCast(st, UpdateStatement).UpdateSpecification)
            Case TypeOf st Is DeleteStatement : Delete(DirectCast(st, DeleteStatement).DeleteSpecification)
            Case TypeOf st Is DeclareVariableStatement
                For Each d In DirectCast(st, DeclareVariableStatement).Declarations
                    Dim v As New Variable With {.Name = d.VariableName.Value, .Type = TypeFor(d.DataType)}
                    _vars(v.Name) = v
                    If d.Value IsNot Nothing Then
                        Dim t As SqlType = Nothing
                        Dim x = Eval(d.Value, t)
                        SetVar(v.Name, x, t)
                    End If
                Next
            Case TypeOf st Is SetVariableStatement
                Dim s = DirectCast(st, SetVariableStatement)
                Dim t As SqlType = Nothing
                Dim x = Eval(s.Expression, t)
                If s.AssignmentKind <> AssignmentKind.Equals Then
                    Dim op = {"+", "-", "*", "/"}(Array.IndexOf({AssignmentKind.AddEquals, AssignmentKind.SubtractEquals, AssignmentKind.MultiplyEquals, AssignmentKind.DivideEquals}, s.AssignmentKind))
                    Dim b As New BinaryExpression With {.FirstExpression = s.Variable, .SecondExpression = s.Expression, .BinaryExpressionType = {BinaryExpressionType.Add, BinaryExpressionType.Subtract, BinaryExpressionType.Multiply, BinaryExpressionType.Divide}(Array.IndexOf({"+", "-", "*", "/"}, op))}
                    x = Eval(b, t)
                End If
                SetVar(s.Variable.Name, x, t)
            Case TypeOf st Is IfStatement
                Dim s = DirectCast(st, IfStatement)
                If Test(s.Predicate) Then
                    Exec(s.ThenStatement)
                ElseIf s.ElseStatement IsNot Nothing Then
                    Exec(s.ElseStatement)
                End If
            Case TypeOf st Is WhileStatement
                Dim s = DirectCast(st, WhileStatement)
                While Test(s.Predicate)
                    Try
                        Exec(s.Statement)
                    Catch ex As BreakSignal
                        Exit While
                    Catch ex As ContinueSignal
                    End Try
                End While
            Case TypeOf st Is BeginEndBlockStatement
                For Each x In DirectCast(st, BeginEndBlockStatement).StatementList.Statements : Exec(x) : Next
            Case TypeOf st Is TryCatchStatement
                Dim s = DirectCast(st, TryCatchStatement)
                Try
                    For Each x In s.TryStatements.Statements : Exec(x) : Next
                Catch ex As Exception When Not TypeOf ex Is ReturnSignal AndAlso Not TypeOf ex Is BreakSignal AndAlso Not TypeOf ex Is ContinueSignal
                    Dim e = Describe(ex)
                    If Environment.GetEnvironmentVariable("SQLSERVER_TRACE") = "1" Then Console.Error.WriteLine("caught: " & ex.ToString())
                    _errorMessage = e.Message : _errorNumber = e.Number
                    For Each x In s.CatchStatements.Statements : Exec(x) : Next
                    _errorMessage = Nothing
                End Try
            Case TypeOf st Is BeginTransactionStatement : BeginTran(False)
            Case TypeOf st Is CommitTransactionStatement : CommitTran(False)
            Case TypeOf st Is RollbackTransactionStatement : RollbackTran(False)
            Case TypeOf st Is DeclareCursorStatement
                Dim s = DirectCast(st, DeclareCursorStatement)
                _cursors(s.Name.Value) = New Cursor With {.Query = s.CursorDefinition.Select}
            Case TypeOf st Is OpenCursorStatement
                Dim c = FindCursor(DirectCast(st, OpenCursorStatement).Cursor)
                Dim tr As New Translator(Me)
                c.Types = New List(Of Column)
                ' All rows are read when the cursor opens, so changes made to the tables
                ' afterwards are never seen, whatever cursor options were declared. In SQL Server,
                ' only a STATIC cursor behaves that way.
                c.Rows = Fetch(tr.Query(c.Query.QueryExpression, c.Types), tr, c.Types)
                c.Pos = 0
            Case TypeOf st Is FetchCursorStatement
                Dim s = DirectCast(st, FetchCursorStatement)
                Dim c = FindCursor(s.Cursor)
                If c.Rows Is Nothing Then Throw New SqlError(16917, "Cursor is not open.")
                ' The fetch direction is not looked at: FETCH PRIOR, FIRST, LAST, ABSOLUTE or
                ' RELATIVE all act as FETCH NEXT here, unlike SQL Server.
                If c.Pos < c.Rows.Count Then
                    For i = 0 To s.IntoVariables.Count - 1 : SetVar(s.IntoVariables(i).Name, c.Rows(c.Pos)(i), c.Types(i).Type) : Next
                    c.Pos += 1 : _fetchStatus = 0
                Else
                    _fetchStatus = -1
                End If
            Case TypeOf st Is CloseCursorStatement : FindCursor(DirectCast(st, CloseCursorStatement).Cursor).Rows = Nothing
            ' Deallocating a cursor that does not exist passes silently here. SQL Server reports
            ' error 16916.
            Case TypeOf st Is DeallocateCursorStatement : _cursors.Remove(DirectCast(st, DeallocateCursorStatement).Cursor.Name.Value)
            Case TypeOf st Is ExecuteStatement : Execute(DirectCast(st, ExecuteStatement))
            Case TypeOf st Is PrintStatement
                If _silent = 0 Then Out.ErrorToken(0, 0, Conv.ToText(If(Eval(DirectCast(st, PrintStatement).Expression), "")), &HAB)
            Case TypeOf st Is RaiseErrorStatement
                Dim s = DirectCast(st, RaiseErrorStatement)
                Dim sev = CInt(CLng(Eval(s.SecondParameter)))
                Dim msg = Conv.ToText(Eval(s.FirstParameter))
                ' Only %s, %d and %i are filled, in order and without width or precision. A
                ' message number given in place of text is used as the text itself, the state is
                ' ignored and the error number is always 50000. SQL Server instead looks a message
                ' number up in sys.messages.
                For Each a In s.OptionalParameters : msg = New Text.RegularExpressions.Regex("%[sdi]").Replace(msg, Conv.ToText(Eval(a)).Replace("$", "$$"), 1) : Next
                If sev > 10 Then Throw New SqlError(50000, msg, sev)
                If _silent = 0 Then Out.ErrorToken(50000, sev, msg, &HAB)
            Case TypeOf st Is ReturnStatement
                Dim s = DirectCast(st, ReturnStatement)
                Throw New ReturnSignal With {.Value = If(s.Expression Is Nothing, Nothing, Eval(s.Expression))}
            Case TypeOf st Is BreakStatement : Throw New BreakSignal()
            Case TypeOf st Is ContinueStatement : Throw New ContinueSignal()
            Case TypeOf st Is TruncateTableStatement
                ' Emptying the table with DELETE leaves the AUTOINCREMENT counter where it was, so
                ' new identity values carry on from the old ones. SQL Server's TRUNCATE TABLE
                ' resets the identity to its seed.
                Run("DELETE FROM " & Translator.Q(DirectCast(st, TruncateTableStatement).TableName.BaseIdentifier.Value))
            Case TypeOf st Is DropTableStatement
                Dim s = DirectCast(st, DropTableStatement)
                For Each o In s.Objects
                    Run("DROP TABLE " & If(s.IsIfExists, "IF EXISTS ", "") & Translator.Q(o.BaseIdentifier.Value))
                Next
            Case TypeOf st Is DropViewStatement
                Dim s = DirectCast(st, DropViewStatement)
                For Each o In s.Objects : Run("DROP VIEW " & If(s.IsIfExists, "IF EXISTS ", "") & Translator.Q(o.BaseIdentifier.Value)) : Next
            Case TypeOf st Is DropProcedureStatement, TypeOf st Is DropFunctionStatement
                For Each o In DirectCast(st, DropObjectsStatement).Objects
                    ' Dropping a procedure or function that does not exist passes silently here,
                    ' even without IF EXISTS. SQL Server reports error 3701.
                    Modules.TryRemove(o.BaseIdentifier.Value, Nothing)
                    Using c = Cmd("DELETE FROM __modules WHERE name = @n", {})
                        c.Parameters.AddWithValue("@n", o.BaseIdentifier.Value) : c.ExecuteNonQuery()
                    End Using
                Next
            Case TypeOf st Is CreateTableStatement : CreateTable(DirectCast(st, CreateTableStatement))
            Case TypeOf st Is ViewStatementBody
                Dim s = DirectCast(st, ViewStatementBody)
                Dim tr As New Translator(Me)
                Dim name = Translator.Q(s.SchemaObjectName.BaseIdentifier.Value)
                Dim sql = tr.Query(s.SelectStatement.QueryExpression, New List(Of Column))
                If Not TypeOf st Is CreateViewStatement Then Run("DROP VIEW IF EXISTS " & name)
                Run("CREATE VIEW " & name & If(s.Columns IsNot Nothing AndAlso s.Columns.Count > 0, " (" & String.Join(", ", s.Columns.Select(Function(c) Translator.Q(c.Value))) & ")", "") & " AS " & sql)
            Case TypeOf st Is ProcedureStatementBody, TypeOf st Is FunctionStatementBody, TypeOf st Is TriggerStatementBody
                Dim trg = TryCast(st, TriggerStatementBody)
                If trg IsNot Nothing AndAlso (trg.TriggerType = TriggerType.InsteadOf OrElse trg.TriggerActions.Any(Function(a) a.TriggerActionType <> TriggerActionType.Update)) Then
                    Throw New SqlError(40000, "This server takes only AFTER UPDATE triggers.")
                End If
                Dim name = If(TypeOf st Is ProcedureStatementBody, DirectCast(st, ProcedureStatementBody).ProcedureReference.Name, If(trg IsNot Nothing, trg.Name, DirectCast(st, FunctionStatementBody).Name)).BaseIdentifier.Value
                ' ALTER of a procedure, function or trigger that does not exist stores it as new,
                ' where SQL Server reports it missing. CREATE checks the name only against other
                ' modules, not against tables or views.
                If (TypeOf st Is CreateProcedureStatement OrElse TypeOf st Is CreateFunctionStatement OrElse TypeOf st Is CreateTriggerStatement) AndAlso Modules.ContainsKey(name) Then
                    Throw New SqlError(2714, "There is already an object named '" & name & "' in the database.")
                End If
                Dim body = SourceOf(st)
                Using c = Cmd("INSERT OR REPLACE INTO __modules (name, body) VALUES (@n, @b)", {})
                    c.Parameters.AddWithValue("@n", name) : c.Parameters.AddWithValue("@b", body) : c.ExecuteNonQuery()
                End Using
                Modules(name) = body
            Case TypeOf st Is CreateIndexStatement
                Dim s = DirectCast(st, CreateIndexStatement)
                Dim tbl = s.OnName.BaseIdentifier.Value
                ' Clustering, sort order and INCLUDE columns are dropped, and the index is named
                ' after both table and index. Because of IF NOT EXISTS, repeating the statement
                ' passes silently, where SQL Server reports error 1913.
                Run("CREATE " & If(s.Unique, "UNIQUE ", "") & "INDEX IF NOT EXISTS " & Translator.Q(tbl & "_" & s.Name.Value) & " ON " & Translator.Q(tbl) & " (" & String.Join(", ", s.Columns.Select(Function(c) Translator.Q(c.Column.MultiPartIdentifier.Identifiers.Last().Value))) & ")")
            Case TypeOf st Is AlterTableAddTableElementStatement
                Dim s = DirectCast(st, AlterTableAddTableElementStatement)
                Dim tbl = s.SchemaObjectName.BaseIdentifier.Value
                For Each cd In s.Definition.ColumnDefinitions
                    Run("ALTER TABLE " & Translator.Q(tbl) & " ADD COLUMN " & ColumnDecl(cd, New Translator(Me), Nothing))
                Next
                For Each tc In s.Definition.TableConstraints.OfType(Of UniqueConstraintDefinition)()
                    Run("CREATE UNIQUE INDEX IF NOT EXISTS " & Translator.Q(tbl & "_" & If(tc.ConstraintIdentifier IsNot Nothing, tc.ConstraintIdentifier.Value, "pk")) & " ON " & Translator.Q(tbl) & " (" & String.Join(", ", tc.Columns.Select(Function(c) Translator.Q(c.Column.MultiPartIdentifier.Identifiers.Last().Value))) & ")")
                Next
            Case TypeOf st Is BackupDatabaseStatement
                Dim s = DirectCast(st, BackupDatabaseStatement)
                Dim file = Conv.ToText(Eval(s.Devices(0).PhysicalDevice)).Replace("\"c, IO.Path.DirectorySeparatorChar)
                If Not IO.Directory.Exists(IO.Path.GetDirectoryName(IO.Path.GetFullPath(file))) Then Throw New SqlError(3201, "Cannot open backup device '" & file & "'. Operating system error 3(The system cannot find the path specified.).")
                ' An existing backup file is always replaced. SQL Server appends a new backup set
                ' unless WITH INIT or FORMAT is given.
                If IO.File.Exists(file) Then IO.File.Delete(file)
                Using dst As New SqliteConnection("Data Source=" & file & ";Pooling=False")
                    dst.Open()
                    Db.BackupDatabase(dst)
                End Using
                Progress(st, "BACKUP DATABASE successfully processed.")
            Case TypeOf st Is RestoreStatement
                Dim s = DirectCast(st, RestoreStatement)
                Dim file = Conv.ToText(Eval(s.Devices(0).PhysicalDevice)).Replace("\"c, IO.Path.DirectorySeparatorChar)
                If Not IO.File.Exists(file) Then Throw New SqlError(3201, "Cannot open backup device '" & file & "'. Operating system error 2(The system cannot find the file specified.).")
                Using src As New SqliteConnection("Data Source=" & file & ";Mode=ReadOnly;Pooling=False")
                    src.Open()
                    Conv.Register(src, Me)
                    Using c = src.CreateCommand()
                        c.CommandText = "PRAGMA integrity_check"
                        If CStr(c.ExecuteScalar()) <> "ok" Then Throw New SqlError(3013, "RESTORE DATABASE is terminating abnormally.")
                    End Using
                    ' RESTORE DATABASE copies the file over this session's database, whatever
                    ' database name the statement names, and without the exclusive access SQL
                    ' Server demands. Every other kind of restore only checks the file.
                    If s.Kind = RestoreStatementKind.Database Then src.BackupDatabase(Db)
                End Using
                Progress(st, If(s.Kind = RestoreStatementKind.Database, "RESTORE DATABASE successfully processed.", "The backup set on file 1 is valid."))
            ' SET NOCOUNT ON is ignored, so row counts are still sent. USE leaves DatabaseName
            ' unchanged. Explicit values for an identity column are taken even without SET
            ' IDENTITY_INSERT ON, whereas SQL Server rejects them with error 544.
            Case TypeOf st Is SetOnOffStatement, TypeOf st Is SetTransactionIsolationLevelStatement, TypeOf st Is UseStatement,
                 TypeOf st Is SetCommandStatement, TypeOf st Is SetIdentityInsertStatement
                ' session options SQLite has no counterpart for
            Case Else
                Throw New SqlError(40000, "This server does not take the statement " & st.GetType().Name & ".")
        End Select
    End Sub

    ''' <summary>The messages of a finished BACKUP/RESTORE: with STATS [= n], "n percent processed." for each step of n.</summary>
    Private Sub Progress(st As TSqlStatement, done As String)
        If _silent > 0 Then Return
        Dim m = System.Text.RegularExpressions.Regex.Match(SourceOf(st), "\bSTATS\b(\s*=\s*(\d+))?", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        Dim n = If(m.Groups(2).Success, Math.Max(1, CInt(m.Groups(2).Value)), 10)
        If m.Success Then
            For p = n To 100 Step n : Out.ErrorToken(3211, 0, p & " percent processed.", &HAB) : Next
        End If
        Out.ErrorToken(3014, 0, done, &HAB)
    End Sub

    Private Function FindCursor(c As CursorId) As Cursor
        Dim cur As Cursor = Nothing
        If Not _cursors.TryGetValue(c.Name.Value, cur) Then Throw New SqlError(16916, "A cursor with the name '" & c.Name.Value & "' does not exist.")
        Return cur
    End Function

    Private Sub ExecSelect(s As SelectStatement)
        Dim tr As New Translator(Me)
        Dim cols As New List(Of Column)
        Dim sql = tr.Query(s.QueryExpression, cols)
        If tr.Assigned.Count > 0 Then
            Dim rows = Fetch(sql, tr, cols)
            For Each row In rows
                For i = 0 To tr.Assigned.Count - 1 : SetVar(tr.Assigned(i), row(i), cols(i).Type) : Next
            Next
            _rowCount = rows.Count
            Return
        End If
        If s.Into IsNot Nothing Then
            Dim rows = Fetch(sql, tr, cols)
            Dim name = s.Into.BaseIdentifier.Value
            If cols.Any(Function(c) c.Name = "") Then Throw New SqlError(1038, "An object or column name is missing or empty.")
            Run("CREATE " & If(name.StartsWith("#"), "TEMP ", "") & "TABLE " & Translator.Q(name) & " (" & String.Join(", ", cols.Select(Function(c) Translator.Q(c.Name) & " " & c.Type.Decl())) & ")")
            InsertRows(name, rows)
            Done(rows.Count, &HC1)
            Return
        End If
        Dim result = Fetch(sql, tr, cols)
        If _capture IsNot Nothing Then _capture.AddRange(result)
        If _silent > 0 OrElse _capture IsNot Nothing Then _rowCount = result.Count : Return
        Out.Columns(cols)
        For Each row In result : Out.Row(cols, row) : Next
        Done(result.Count, &HC1)
    End Sub

    Private Sub InsertRows(table As String, rows As List(Of Object()))
        If rows.Count = 0 Then Return
        Dim own = _tranCount = 0
        If own Then Run("BEGIN")
        Try
            Using c = Cmd("INSERT INTO " & Translator.Q(table) & " VALUES (" & String.Join(", ", Enumerable.Range(0, rows(0).Length).Select(Function(i) "@p" & i)) & ")", {})
                For i = 0 To rows(0).Length - 1 : c.Parameters.Add(New SqliteParameter("@p" & i, Nothing)) : Next
                For Each row In rows
                    For i = 0 To row.Length - 1 : c.Parameters(i).Value = If(row(i), DBNull.Value) : Next
                    c.ExecuteNonQuery()
                Next
            End Using
            If own Then Run("COMMIT")
        Catch
            If own Then Run("ROLLBACK")
            Throw
        End Try
    End Sub

    Private Function TargetName(t As TableReference) As String
        Dim n = TryCast(t, NamedTableReference)
        If n Is Nothing Then Throw New SqlError(40000, "This server takes only named tables as targets of data changes.")
        Return n.SchemaObject.BaseIdentifier.Value
    End Function

    Private Function Existing(table As String) As List(Of Column)
        Dim cols = ColumnsOf(table)
        If cols.Count = 0 Then Throw New SqlError(208, "Invalid object name '" & table & "'.")
        Return cols
    End Function

    Private Shared Function ColName(c As ColumnReferenceExpression) As String
        Return c.MultiPartIdentifier.Identifiers.Last().Value
    End Function

    Private Shared Function TypeIn(cols As List(Of Column), name As String) As SqlType
        Dim c = cols.FirstOrDefault(Function(x) x.Name.Equals(name, StringComparison.OrdinalIgnoreCase))
        If c Is Nothing Then Throw New SqlError(207, "Invalid column name '" & name & "'.")
        Return c.Type
    End Function

    Private Sub Insert(spec As InsertSpecification)
        Dim table = TargetName(spec.Target)
        Dim tcols = Existing(table)
        Dim names = If(spec.Columns.Count > 0, spec.Columns.Select(Function(c) ColName(c)).ToList(), tcols.Where(Function(c) Not c.Plp).Select(Function(c) c.Name).ToList())
        Dim types = names.Select(Function(n) TypeIn(tcols, n)).ToList()
        Dim tr As New Translator(Me)
        Dim src As String
        If TypeOf spec.InsertSource Is ValuesInsertSource Then
            Dim vs = DirectCast(spec.InsertSource, ValuesInsertSource)
            If vs.IsDefaultValues Then
                src = "DEFAULT VALUES"
            Else
                src = "VALUES " & String.Join(", ", vs.RowValues.Select(Function(r) "(" & String.Join(", ", r.ColumnValues.Select(Function(v, i) tr.ValueFor(v, types(i)))) & ")"))
            End If
        ElseIf TypeOf spec.InsertSource Is SelectInsertSource Then
            Dim cols As New List(Of Column)
            Dim q = tr.Query(DirectCast(spec.InsertSource, SelectInsertSource).Select, cols)
            ' values whose stored form differs from the column's (dates from text) are converted
            If cols.Count = names.Count AndAlso Not cols.Contains(Nothing) AndAlso Enumerable.Range(0, cols.Count).Any(Function(i) NeedsConversion(cols(i).Type, types(i))) Then
                Dim rows = Fetch(q, tr, cols)
                For Each row In rows
                    For i = 0 To row.Length - 1 : row(i) = Conv.ToType(row(i), types(i), -1, cols(i).Type) : Next
                Next
                Dim tmp = "__ins" & Environment.TickCount
                Run("CREATE TEMP TABLE " & Translator.Q(tmp) & " (" & String.Join(", ", names.Select(Function(n, i) "c" & i)) & ")")
                Try
                    InsertRows(tmp, rows)
                    Done(Run("INSERT INTO " & Translator.Q(table) & " (" & String.Join(", ", names.Select(Function(n) Translator.Q(n))) & ") SELECT * FROM temp." & Translator.Q(tmp)), &HC3)
                Finally
                    Run("DROP TABLE temp." & Translator.Q(tmp))
                End Try
                Return
            End If
            src = q
        Else
            Dim ex = DirectCast(spec.InsertSource, ExecuteInsertSource).Execute
            Dim saved = Out
            Out = New Tokens()
            Dim captured As List(Of Object())
            Try
                captured = CaptureRows(Sub() Execute(New ExecuteStatement With {.ExecuteSpecification = ex}))
            Finally
                Out = saved
            End Try
            Dim tmpRows = captured.Select(Function(r) r.Select(Function(v, i) Conv.ToType(v, types(i))).ToArray()).ToList()
            Dim n = 0
            For Each row In tmpRows
                Using c = Cmd("INSERT INTO " & Translator.Q(table) & " (" & String.Join(", ", names.Select(Function(x) Translator.Q(x))) & ") VALUES (" & String.Join(", ", row.Select(Function(v, i) "@p" & i)) & ")", {})
                    For i = 0 To row.Length - 1 : c.Parameters.AddWithValue("@p" & i, If(row(i), DBNull.Value)) : Next
                    n += c.ExecuteNonQuery()
                End Using
            Next
            Done(n, &HC3)
            Return
        End If
        Done(Run("INSERT INTO " & Translator.Q(table) & " (" & String.Join(", ", names.Select(Function(n) Translator.Q(n))) & ") " & src, tr.Params), &HC3)
    End Sub

    Private _capture As List(Of Object())

    ''' <summary>Rows of the result sets a procedure sends (INSERT ... EXEC).</summary>
    Private Function CaptureRows(run As Action) As List(Of Object())
        Dim saved = _capture
        _capture = New List(Of Object())
        Try
            run()
            Return _capture
        Finally
            _capture = saved
        End Try
    End Function

    Private Shared Function NeedsConversion(src As SqlType, dst As SqlType) As Boolean
        If src Is Nothing OrElse dst Is Nothing Then Return dst IsNot Nothing AndAlso dst.Kind = "datetime"
        Return src.Kind <> dst.Kind AndAlso (dst.Kind = "datetime" OrElse src.Kind = "datetime" OrElse (dst.IsNumber AndAlso src.IsString)) OrElse src.NarrowsTo(dst)
    End Function

    Private Sub Update(spec As UpdateSpecification)
        Dim target = TargetName(spec.Target)
        Dim tr As New Translator(Me)
        Dim hit = If(spec.FromClause Is Nothing, Nothing, Translator.FindTable(spec.FromClause, target))
        Dim table = If(hit Is Nothing, target, hit.SchemaObject.BaseIdentifier.Value)
        Dim tcols = Existing(table)
        Dim sets = spec.SetClauses.OfType(Of AssignmentSetClause)().ToList()
        ' Only column = expression is taken. SQL Server also allows compound forms such as column
        ' += value, @variable = expression and .WRITE.
        If sets.Count <> spec.SetClauses.Count OrElse sets.Any(Function(s) s.Column Is Nothing) Then Throw New SqlError(40000, "This server takes only column = value in UPDATE ... SET.")
        Dim sql, keys As String
        If hit IsNot Nothing Then
            ' UPDATE alias SET ... FROM t AS alias JOIN ...: each value from the joined row of the same target row
            tr.OpenScope()
            Dim fw = tr.FromWhere(spec.FromClause, spec.WhereClause)
            Dim where = If(spec.WhereClause Is Nothing, "", fw.Substring(fw.LastIndexOf(" WHERE ")))
            Dim fromPart = fw.Substring(0, fw.Length - where.Length)
            Dim own = Translator.Q(target) & ".rowid"
            Dim cond = " WHERE " & own & " = ""__u"".rowid" & If(where = "", "", " AND (" & where.Substring(7) & ")")
            sql = "UPDATE " & Translator.Q(table) & " AS ""__u"" SET " &
                String.Join(", ", sets.Select(Function(s) Translator.Q(ColName(s.Column)) & " = (SELECT " & tr.ValueFor(s.NewValue, TypeIn(tcols, ColName(s.Column))) & fromPart & cond & " LIMIT 1)")) &
                " WHERE ""__u"".rowid IN (SELECT " & own & fromPart & where & ")"
            keys = "SELECT " & own & fromPart & where
        Else
            tr.OpenScope(target, tcols)
            Dim fw = If(spec.FromClause Is Nothing, If(spec.WhereClause Is Nothing, "", " WHERE " & tr.Cond(spec.WhereClause.SearchCondition)), "")
            If spec.FromClause IsNot Nothing Then fw = tr.FromWhere(spec.FromClause, spec.WhereClause)
            sql = "UPDATE " & Translator.Q(table) & " SET " & String.Join(", ", sets.Select(Function(s) Translator.Q(ColName(s.Column)) & " = " & tr.ValueFor(s.NewValue, TypeIn(tcols, ColName(s.Column))))) & fw
            keys = "SELECT " & Translator.Q(table) & ".rowid" & If(spec.FromClause Is Nothing, " FROM " & Translator.Q(table) & fw, fw.Insert(6, Translator.Q(table) & ", "))
        End If
        ' Only UPDATE statements ever run triggers. INSERT and DELETE here never fire any.
        Dim triggers = Modules.Keys.Select(Function(k) TryCast(GetModule(k), TriggerStatementBody)).Where(Function(t) t IsNot Nothing AndAlso t.TriggerObject.Name.BaseIdentifier.Value.Equals(table, StringComparison.OrdinalIgnoreCase)).ToList()
        If triggers.Count = 0 Then
            Done(Run(sql, tr.Params), &HC5)
        Else
            Done(WithTriggers(table, triggers, keys, tr.Params, Function() Run(sql, tr.Params)), &HC5)
        End If
    End Sub

    ''' <summary>A data change on a table with triggers, as SQL Server makes it: the rows it changes, before
    ''' (deleted) and after (inserted), in temp tables of those names; then the body of each trigger, once for the
    ''' statement and in its transaction, with no counts of its own (SET NOCOUNT ON).</summary>
    Private Function WithTriggers(table As String, triggers As List(Of TriggerStatementBody), keys As String, names As IEnumerable(Of String), change As Func(Of Integer)) As Integer
        Dim cols = String.Join(", ", Existing(table).Select(Function(c) Translator.Q(c.Name) & " " & c.Type.Decl()))
        Dim rows = " SELECT * FROM " & Translator.Q(table) & " WHERE rowid IN (SELECT id FROM temp.""__changed"")"
        Dim own = _tranCount = 0
        If own Then Run("BEGIN IMMEDIATE")
        Try
            Run("CREATE TEMP TABLE ""__changed"" (id INTEGER)")
            Run("INSERT INTO temp.""__changed"" " & keys, names)
            Run("CREATE TEMP TABLE ""deleted"" (" & cols & ")")
            Run("CREATE TEMP TABLE ""inserted"" (" & cols & ")")
            Run("INSERT INTO temp.""deleted""" & rows)
            Dim n = change()
            Run("INSERT INTO temp.""inserted""" & rows)
            Dim saved = _vars
            _silent += 1
            Try
                For Each t In triggers
                    _vars = New Dictionary(Of String, Variable)(StringComparer.OrdinalIgnoreCase)
                    Try
                        For Each st In t.StatementList.Statements : Exec(st) : Next
                    Catch r As ReturnSignal
                    End Try
                Next
            Finally
                _silent -= 1
                _vars = saved
            End Try
            If own Then Run("COMMIT")
            Return n
        Catch
            If own Then Run("ROLLBACK")
            Throw
        Finally
            For Each t In {"__changed", "deleted", "inserted"} : Run("DROP TABLE IF EXISTS temp." & Translator.Q(t)) : Next
        End Try
    End Function

    Private Sub Delete(spec As DeleteSpecification)
        Dim target = TargetName(spec.Target)
        Dim tr As New Translator(Me)
        Dim hit = If(spec.FromClause Is Nothing, Nothing, Translator.FindTable(spec.FromClause, target))
        Dim table = If(hit Is Nothing, target, hit.SchemaObject.BaseIdentifier.Value)
        Dim tcols = Existing(table)
        Dim sql As String
        If spec.FromClause IsNot Nothing Then
            tr.OpenScope(If(hit Is Nothing, target, Nothing), If(hit Is Nothing, tcols, Nothing))
            Dim fw = tr.FromWhere(spec.FromClause, spec.WhereClause)
            If hit Is Nothing Then fw = fw.Replace(" FROM ", " FROM " & Translator.Q(table) & ", ")
            sql = "DELETE FROM " & Translator.Q(table) & " WHERE rowid IN (SELECT " & Translator.Q(target) & ".rowid" & fw & ")"
        Else
            tr.OpenScope(target, tcols)
            sql = "DELETE FROM " & Translator.Q(table) & If(spec.WhereClause Is Nothing, "", " WHERE " & tr.Cond(spec.WhereClause.SearchCondition))
        End If
        Done(Run(sql, tr.Params), &HC4)
    End Sub

    Private Function ColumnDecl(cd As ColumnDefinition, tr As Translator, pk As List(Of String)) As String
        Dim name = cd.ColumnIdentifier.Value
        Dim s = Translator.Q(name) & " "
        If cd.IdentityOptions IsNot Nothing Then
            ' IDENTITY seed and increment are ignored: values always start at 1 and step by 1,
            ' unlike IDENTITY(seed, increment) in SQL Server.
            s &= "INTEGER PRIMARY KEY AUTOINCREMENT"
        Else
            s &= If(TypeFor(cd.DataType), SqlType.Parse("nvarchar(max)")).Decl()
        End If
        For Each c In cd.Constraints
            If TypeOf c Is NullableConstraintDefinition AndAlso Not DirectCast(c, NullableConstraintDefinition).Nullable Then s &= " NOT NULL"
            If TypeOf c Is UniqueConstraintDefinition AndAlso cd.IdentityOptions Is Nothing Then
                If DirectCast(c, UniqueConstraintDefinition).IsPrimaryKey AndAlso pk IsNot Nothing Then pk.Add(name) Else s &= " UNIQUE"
            End If
        Next
        If cd.DefaultConstraint IsNot Nothing Then s &= " DEFAULT (" & tr.Expr(cd.DefaultConstraint.Expression).Sql & ")"
        Return s
    End Function

    Private Sub CreateTable(ct As CreateTableStatement)
        Dim name = ct.SchemaObjectName.BaseIdentifier.Value
        Dim tr As New Translator(Me)
        Dim pk As New List(Of String)
        Dim parts = ct.Definition.ColumnDefinitions.Select(Function(cd) ColumnDecl(cd, tr, pk)).ToList()
        Dim hasIdentity = ct.Definition.ColumnDefinitions.Any(Function(cd) cd.IdentityOptions IsNot Nothing)
        For Each tc In ct.Definition.TableConstraints.OfType(Of UniqueConstraintDefinition)()
            Dim cols = tc.Columns.Select(Function(c) ColName(c.Column)).ToList()
            If tc.IsPrimaryKey Then pk.AddRange(cols) Else parts.Add("UNIQUE (" & String.Join(", ", cols.Select(Function(c) Translator.Q(c))) & ")")
        Next
        For Each dc In ct.Definition.TableConstraints.OfType(Of DefaultConstraintDefinition)()
            Dim i = ct.Definition.ColumnDefinitions.ToList().FindIndex(Function(cd) cd.ColumnIdentifier.Value.Equals(dc.Column.Value, StringComparison.OrdinalIgnoreCase))
            If i >= 0 Then parts(i) &= " DEFAULT (" & tr.Expr(dc.Expression).Sql & ")"
        Next
        If pk.Count > 0 Then parts.Add(If(hasIdentity, "UNIQUE (", "PRIMARY KEY (") & String.Join(", ", pk.Select(Function(c) Translator.Q(c))) & ")")
        ' Only the base name is used, so tables that differ only in schema, such as dbo.T and
        ' other.T, are the same table here.
        Run("CREATE " & If(name.StartsWith("#"), "TEMP ", "") & "TABLE " & Translator.Q(name) & " (" & String.Join(", ", parts) & ")")
    End Sub

    ' ---------------------------------------------------------------- procedures, functions, dynamic SQL

    Public Function GetModule(name As String, Optional fresh As Boolean = False) As TSqlStatement
        Dim body As String = Nothing
        If Not Modules.TryGetValue(name, body) Then Return Nothing
        If fresh Then Return Parse(body).Batches(0).Statements(0)
        Return Parsed.GetOrAdd(body, Function(b) Parse(b).Batches(0).Statements(0))
    End Function

    Private Sub Execute(es As ExecuteStatement)
        Dim spec = es.ExecuteSpecification
        If TypeOf spec.ExecutableEntity Is ExecutableStringList Then
            Dim parts = DirectCast(spec.ExecutableEntity, ExecutableStringList).Strings.Select(Function(s) Conv.ToText(If(Eval(s), ""))).ToList()
            RunText(String.Concat(parts), Nothing)
            Return
        End If
        Dim pr = DirectCast(spec.ExecutableEntity, ExecutableProcedureReference)
        Dim name = pr.ProcedureReference.ProcedureReference.Name.BaseIdentifier.Value
        Dim args As New List(Of KeyValuePair(Of String, Variable))
        For Each p In pr.Parameters
            Dim t As SqlType = Nothing
            Dim v = Eval(p.ParameterValue, t)
            args.Add(New KeyValuePair(Of String, Variable)(If(p.Variable Is Nothing, Nothing, p.Variable.Name), New Variable With {.Value = v, .Type = t, .IsOutput = p.IsOutput}))
        Next
        Dim status As Object = 0L
        Select Case name.ToLowerInvariant()
            Case "sp_executesql"
                Dim decls = If(args.Count > 1, ParseDeclarations(Conv.ToText(args(1).Value.Value)), New List(Of Variable))
                Dim vars As New List(Of Variable)
                For i = 2 To args.Count - 1
                    Dim d = If(args(i).Key Is Nothing, decls(i - 2), decls.First(Function(x) x.Name.Equals(args(i).Key, StringComparison.OrdinalIgnoreCase)))
                    vars.Add(New Variable With {.Name = d.Name, .Type = d.Type, .Value = Conv.ToType(args(i).Value.Value, d.Type, -1, args(i).Value.Type)})
                Next
                RunText(Conv.ToText(args(0).Value.Value), vars)
                For i = 2 To args.Count - 1
                    If args(i).Value.IsOutput Then SetVar(DirectCast(pr.Parameters(i).ParameterValue, VariableReference).Name, vars(i - 2).Value, vars(i - 2).Type)
                Next
            Case "xp_fileexist"
                Dim exists = If(IO.File.Exists(Conv.ServerPath(Conv.ToText(args(0).Value.Value))), 1L, 0L)
                If args.Count > 1 Then
                    SetVar(DirectCast(pr.Parameters(1).ParameterValue, VariableReference).Name, exists, Nothing)
                ElseIf _silent = 0 Then
                    ' Only the "File Exists" column is returned. SQL Server's xp_fileexist also
                    ' returns "File is a Directory" and "Parent Directory Exists".
                    Dim cols = New List(Of Column) From {New Column With {.Name = "File Exists", .Type = SqlType.Parse("int")}}
                    Out.Columns(cols) : Out.Row(cols, {CObj(exists)}) : Done(1, &HC1)
                End If
            Case Else
                status = CallProcedure(name, args)
                For i = 0 To args.Count - 1
                    If args(i).Value.IsOutput Then SetVar(DirectCast(pr.Parameters(i).ParameterValue, VariableReference).Name, args(i).Value.Value, args(i).Value.Type)
                Next
        End Select
        If spec.Variable IsNot Nothing Then SetVar(spec.Variable.Name, status, Nothing)
    End Sub

    ''' <summary>sp_executesql's parameter list, e.g. N'@articolo NVARCHAR(max), @n int OUTPUT'.</summary>
    Private Function ParseDeclarations(text As String) As List(Of Variable)
        Dim l As New List(Of Variable)
        If String.IsNullOrWhiteSpace(text) Then Return l
        Dim s = DirectCast(Parse("DECLARE " & System.Text.RegularExpressions.Regex.Replace(text, "\s+(OUTPUT|OUT)\b", "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)).Batches(0).Statements(0), DeclareVariableStatement)
        For Each d In s.Declarations : l.Add(New Variable With {.Name = d.VariableName.Value, .Type = TypeFor(d.DataType)}) : Next
        Return l
    End Function

    ''' <summary>Runs a stored procedure; arguments by name or position; output values written back into args.</summary>
    Private Function CallProcedure(name As String, args As List(Of KeyValuePair(Of String, Variable))) As Object
        Dim p = TryCast(GetModule(name), ProcedureStatementBody)
        If p Is Nothing Then Throw New SqlError(2812, "Could not find stored procedure '" & name & "'.")
        Dim frame As New List(Of Variable)
        For i = 0 To p.Parameters.Count - 1
            Dim pp = p.Parameters(i)
            Dim t = TypeFor(pp.DataType)
            Dim idx = args.FindIndex(Function(a) a.Key IsNot Nothing AndAlso a.Key.Equals(pp.VariableName.Value, StringComparison.OrdinalIgnoreCase))
            If idx < 0 AndAlso i < args.Count AndAlso args(i).Key Is Nothing Then idx = i
            Dim v As Object
            If idx >= 0 Then
                v = Conv.ToType(args(idx).Value.Value, t, -1, args(idx).Value.Type)
            ElseIf pp.Value IsNot Nothing Then
                v = Conv.ToType(Eval(pp.Value), t)
            Else
                Throw New SqlError(201, "Procedure or function '" & name & "' expects parameter '" & pp.VariableName.Value & "', which was not supplied.")
            End If
            frame.Add(New Variable With {.Name = pp.VariableName.Value, .Type = t, .Value = v})
        Next
        Dim saved = _vars
        _vars = frame.ToDictionary(Function(v) v.Name, StringComparer.OrdinalIgnoreCase)
        Dim status As Object = 0L
        Try
            For Each st In p.StatementList.Statements : Exec(st) : Next
        Catch r As ReturnSignal
            status = If(r.Value, 0L)
        Finally
            Dim fr = _vars
            _vars = saved
            For Each a In args
                Dim k = If(a.Key, If(args.IndexOf(a) < frame.Count, frame(args.IndexOf(a)).Name, Nothing))
                If a.Value.IsOutput AndAlso k IsNot Nothing AndAlso fr.ContainsKey(k) Then a.Value.Value = fr(k).Value : a.Value.Type = fr(k).Type
            Next
        End Try
        Return status
    End Function

    ''' <summary>A scalar function of the database, called from SQLite (tudf).</summary>
    Public Function CallFunction(name As String, args As Object()) As Object
        Dim f = TryCast(GetModule(name), FunctionStatementBody)
        Dim rt = If(f Is Nothing, Nothing, TryCast(f.ReturnType, ScalarFunctionReturnType))
        If rt Is Nothing Then Throw New SqlError(4121, "Cannot find the user-defined function '" & name & "'.")
        Dim saved = _vars
        _vars = New Dictionary(Of String, Variable)(StringComparer.OrdinalIgnoreCase)
        For i = 0 To f.Parameters.Count - 1
            Dim t = TypeFor(f.Parameters(i).DataType)
            ' Missing arguments become NULL and parameter defaults are not applied. SQL Server
            ' rejects a call with too few arguments (error 313).
            _vars(f.Parameters(i).VariableName.Value) = New Variable With {.Name = f.Parameters(i).VariableName.Value, .Type = t, .Value = Conv.ToType(If(i < args.Length, args(i), Nothing), t)}
        Next
        _silent += 1
        Try
            For Each st In f.StatementList.Statements : Exec(st) : Next
            ' A function whose body ends without RETURN gives NULL here. SQL Server rejects such a
            ' function when it is created (error 455).
            Return Nothing
        Catch r As ReturnSignal
            Return Conv.ToType(r.Value, TypeFor(rt.DataType))
        Finally
            _silent -= 1
            _vars = saved
        End Try
    End Function
End Class
