' Replacement for SQL Server (not to be had here), serving the program's T-SQL on SQLite: turns one parsed
' T-SQL query or expression (ScriptDom) into SQLite SQL. It follows the types of columns, variables and
' literals so that + concatenates or adds, / divides as integers or not, dates compare as dates, and
' strings compare without regard to case or trailing blanks (collation TSQL).
Imports Microsoft.SqlServer.TransactSql.ScriptDom

''' <summary>A translated expression and its T-SQL type (Nothing when unknown).</summary>
Public Class Ex
    Public Sql As String
    Public T As SqlType
    Public Sub New(sql As String, t As SqlType)
        Me.Sql = sql : Me.T = t
    End Sub
End Class

Public Class Translator
    Private ReadOnly S As Session
    ''' <summary>Variables the SQL uses, to bind as SQLite parameters.</summary>
    Public ReadOnly Params As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    ''' <summary>Arguments of an inline table-valued function being expanded.</summary>
    Private _subst As Dictionary(Of String, Ex)
    Private ReadOnly _scopes As New List(Of List(Of Source))
    Private _n As Integer

    Private Class Source
        Public [Alias] As String
        Public Cols As List(Of Column)
    End Class

    Public Sub New(s As Session)
        Me.S = s
    End Sub

    Public Shared Function Q(name As String) As String
        Return """" & name.TrimEnd(" "c).Replace("""", """""") & """"
    End Function

    Private Shared Function Lit(s As String) As String
        Return "'" & s.Replace("'", "''") & "'"
    End Function

    Private Shared ReadOnly DateT As SqlType = SqlType.Parse("datetime")
    Private Shared ReadOnly IntT As SqlType = SqlType.Parse("int")
    Private Shared ReadOnly TextT As SqlType = SqlType.Parse("nvarchar(4000)")
    Private Shared ReadOnly FloatT As SqlType = SqlType.Parse("float")

    ' ---------------------------------------------------------------- queries

    ''' <summary>A query; cols gets its columns' names and types.</summary>
    Public Function Query(qe As QueryExpression, cols As List(Of Column)) As String
        Dim sql As String
        If TypeOf qe Is QuerySpecification Then
            sql = Spec(DirectCast(qe, QuerySpecification), cols)
        ElseIf TypeOf qe Is QueryParenthesisExpression Then
            sql = Query(DirectCast(qe, QueryParenthesisExpression).QueryExpression, cols)
        Else
            Dim b = DirectCast(qe, BinaryQueryExpression)
            Dim op = If(b.BinaryQueryExpressionType = BinaryQueryExpressionType.Union, "UNION", If(b.BinaryQueryExpressionType = BinaryQueryExpressionType.Except, "EXCEPT", "INTERSECT"))
            Dim more As New List(Of Column)
            sql = Part(b.FirstQueryExpression, cols) & " " & op & If(b.All, " ALL ", " ") & Part(b.SecondQueryExpression, more)
            ' each column of the type of highest precedence among the parts
            For i = 0 To Math.Min(cols.Count, more.Count) - 1
                If cols(i) IsNot Nothing AndAlso more(i) IsNot Nothing Then cols(i) = New Column With {.Name = cols(i).Name, .Type = Unify({New Ex("", cols(i).Type), New Ex("", more(i).Type)})}
            Next
        End If
        If qe.OrderByClause IsNot Nothing AndAlso Not TypeOf qe Is QuerySpecification Then sql &= OrderBy(qe.OrderByClause)
        Return sql
    End Function

    Private Function Part(qe As QueryExpression, cols As List(Of Column)) As String
        Dim sql = Query(qe, cols)
        If TypeOf qe Is QueryParenthesisExpression OrElse qe.OrderByClause IsNot Nothing OrElse (TypeOf qe Is QuerySpecification AndAlso DirectCast(qe, QuerySpecification).TopRowFilter IsNot Nothing) Then
            Return "SELECT * FROM (" & sql & ")"
        End If
        Return sql
    End Function

    Private Function OrderBy(o As OrderByClause) As String
        Return " ORDER BY " & String.Join(", ", o.OrderByElements.Select(Function(e) Expr(e.Expression).Sql & If(e.SortOrder = SortOrder.Descending, " DESC", "")))
    End Function

    ''' <summary>Variables assigned by SELECT @v = ..., in column order.</summary>
    Public ReadOnly Assigned As New List(Of String)

    Private Function Spec(qs As QuerySpecification, cols As List(Of Column)) As String
        _scopes.Add(New List(Of Source))
        Try
            Dim from = ""
            If qs.FromClause IsNot Nothing Then from = " FROM " & String.Join(", ", qs.FromClause.TableReferences.Select(Function(t) TableRef(t)))
            Dim items As New List(Of String)
            For Each el In qs.SelectElements
                If TypeOf el Is SelectScalarExpression Then
                    Dim se = DirectCast(el, SelectScalarExpression)
                    Dim e = Expr(se.Expression)
                    Dim name = If(se.ColumnName IsNot Nothing, If(se.ColumnName.Identifier IsNot Nothing, se.ColumnName.Identifier.Value, se.ColumnName.Value), If(TypeOf se.Expression Is ColumnReferenceExpression, LastName(DirectCast(se.Expression, ColumnReferenceExpression)), ""))
                    items.Add(e.Sql & " AS " & Q(name))
                    cols.Add(New Column With {.Name = name, .Type = e.T})
                ElseIf TypeOf el Is SelectSetVariable Then
                    Dim sv = DirectCast(el, SelectSetVariable)
                    Dim e = Expr(sv.Expression)
                    items.Add(e.Sql)
                    Assigned.Add(sv.Variable.Name)
                    cols.Add(New Column With {.Name = sv.Variable.Name, .Type = e.T})
                Else
                    Dim st = DirectCast(el, SelectStarExpression)
                    Dim scope = _scopes(_scopes.Count - 1)
                    If st.Qualifier IsNot Nothing Then
                        Dim a = st.Qualifier.Identifiers.Last().Value
                        items.Add(Q(a) & ".*")
                        scope = scope.Where(Function(x) String.Equals(x.Alias, a, StringComparison.OrdinalIgnoreCase)).ToList()
                    Else
                        items.Add("*")
                    End If
                    For Each src In scope
                        If src.Cols Is Nothing Then cols.Add(Nothing) Else cols.AddRange(src.Cols)
                    Next
                End If
            Next
            Dim sql = "SELECT " & If(qs.UniqueRowFilter = UniqueRowFilter.Distinct, "DISTINCT ", "") & String.Join(", ", items) & from
            If qs.WhereClause IsNot Nothing Then sql &= " WHERE " & Cond(qs.WhereClause.SearchCondition)
            If qs.GroupByClause IsNot Nothing Then
                sql &= " GROUP BY " & String.Join(", ", qs.GroupByClause.GroupingSpecifications.Select(Function(g) Expr(DirectCast(g, ExpressionGroupingSpecification).Expression).Sql))
            End If
            If qs.HavingClause IsNot Nothing Then sql &= " HAVING " & Cond(qs.HavingClause.SearchCondition)
            If qs.OrderByClause IsNot Nothing Then sql &= OrderBy(qs.OrderByClause)
            ' TOP ... PERCENT adds no LIMIT, so all rows come back, and WITH TIES is not looked
            ' at. SQL Server returns that share of the rows, and with WITH TIES it also returns
            ' rows tied with the last one.
            If qs.TopRowFilter IsNot Nothing AndAlso Not qs.TopRowFilter.Percent Then sql &= " LIMIT " & Expr(qs.TopRowFilter.Expression).Sql
            Return sql
        Finally
            _scopes.RemoveAt(_scopes.Count - 1)
        End Try
    End Function

    Private Shared Function LastName(c As ColumnReferenceExpression) As String
        If c.MultiPartIdentifier Is Nothing Then Return ""
        Return c.MultiPartIdentifier.Identifiers.Last().Value
    End Function

    Private Sub AddSource(name As String, cols As List(Of Column))
        _scopes(_scopes.Count - 1).Add(New Source With {.Alias = name, .Cols = cols})
    End Sub

    ''' <summary>A table name: #temp tables, tempdb and catalog views become SQLite's own.</summary>
    Public Function TableName(n As SchemaObjectName) As String
        ' Only the base name is kept, with schema and database parts dropped, so dbo.t and s.t
        ' name the same SQLite table. SQL Server tells them apart.
        Return Q(n.BaseIdentifier.Value)
    End Function

    Private Function SystemTable(n As SchemaObjectName) As String
        Dim b = n.BaseIdentifier.Value.ToLowerInvariant()
        Dim sch = If(n.SchemaIdentifier IsNot Nothing, n.SchemaIdentifier.Value.ToLowerInvariant(), "")
        Dim db = If(n.DatabaseIdentifier IsNot Nothing, n.DatabaseIdentifier.Value.ToLowerInvariant(), "")
        Dim master = If(db = "tempdb", "temp.sqlite_master", "main.sqlite_master")
        If b = "sysobjects" OrElse (sch = "sys" AndAlso (b = "objects" OrElse b = "tables" OrElse b = "views")) Then
            Return "(SELECT rowid AS id, rowid AS object_id, name, CASE type WHEN 'view' THEN 'V' ELSE 'U' END AS xtype, CASE type WHEN 'view' THEN 'V' ELSE 'U' END AS type FROM " & master & " WHERE type IN ('table','view'))"
        End If
        If sch = "sys" AndAlso b = "databases" Then
            ' the system databases, then the one this server serves (its file's name) and the one the session asked for
            Dim names = {"master", "tempdb", "model", "msdb", S.ServedName, S.DatabaseName}.Distinct(StringComparer.OrdinalIgnoreCase)
            Return "(" & String.Join(" UNION ALL ", names.Select(Function(x, i) "SELECT " & Lit(x) & " AS name, " & (i + 1) & " AS database_id")) & ")"
        End If
        If sch = "information_schema" AndAlso b = "tables" Then
            Return "(SELECT " & Lit(S.DatabaseName) & " AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, name AS TABLE_NAME, CASE type WHEN 'view' THEN 'VIEW' ELSE 'BASE TABLE' END AS TABLE_TYPE FROM main.sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite%' AND name <> '__modules')"
        End If
        If sch = "information_schema" AndAlso b = "columns" Then
            Return "(SELECT " & Lit(S.DatabaseName) & " AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, m.name AS TABLE_NAME, p.name AS COLUMN_NAME, p.cid + 1 AS ORDINAL_POSITION, p.type AS DATA_TYPE FROM main.sqlite_master m, pragma_table_info(m.name) p WHERE m.type IN ('table','view'))"
        End If
        Return Nothing
    End Function

    Private Function TableRef(t As TableReference) As String
        If TypeOf t Is NamedTableReference Then
            Dim nt = DirectCast(t, NamedTableReference)
            Dim a = If(nt.Alias IsNot Nothing, nt.Alias.Value, nt.SchemaObject.BaseIdentifier.Value)
            Dim sys = SystemTable(nt.SchemaObject)
            If sys IsNot Nothing Then AddSource(a, Nothing) : Return sys & " AS " & Q(a)
            AddSource(a, S.ColumnsOf(nt.SchemaObject.BaseIdentifier.Value))
            Return TableName(nt.SchemaObject) & If(nt.Alias IsNot Nothing, " AS " & Q(a), "")
        End If
        If TypeOf t Is QueryDerivedTable Then
            Dim dt = DirectCast(t, QueryDerivedTable)
            Dim cols As New List(Of Column)
            Dim sql = SubQuery(dt.QueryExpression, cols)
            If dt.Columns IsNot Nothing AndAlso dt.Columns.Count > 0 Then
                For i = 0 To Math.Min(cols.Count, dt.Columns.Count) - 1
                    If cols(i) IsNot Nothing Then cols(i).Name = dt.Columns(i).Value
                Next
                ' a compound SELECT takes its column names from its first part
                sql = "SELECT * FROM (SELECT " & String.Join(", ", dt.Columns.Select(Function(c) "NULL AS " & Q(c.Value))) & " WHERE 0 UNION ALL SELECT * FROM (" & sql & "))"
            End If
            AddSource(dt.Alias.Value, If(cols.Contains(Nothing), Nothing, cols))
            Return "(" & sql & ") AS " & Q(dt.Alias.Value)
        End If
        If TypeOf t Is QualifiedJoin Then
            Dim j = DirectCast(t, QualifiedJoin)
            Dim kind = If(j.QualifiedJoinType = QualifiedJoinType.LeftOuter, "LEFT JOIN", If(j.QualifiedJoinType = QualifiedJoinType.RightOuter, "RIGHT JOIN", If(j.QualifiedJoinType = QualifiedJoinType.FullOuter, "FULL JOIN", "JOIN")))
            Dim left = TableRef(j.FirstTableReference)
            Dim right = TableRef(j.SecondTableReference)
            If TypeOf j.SecondTableReference Is JoinTableReference Then right = "(" & right & ")"
            Return left & " " & kind & " " & right & " ON " & Cond(j.SearchCondition)
        End If
        If TypeOf t Is JoinParenthesisTableReference Then
            Return "(" & TableRef(DirectCast(t, JoinParenthesisTableReference).Join) & ")"
        End If
        If TypeOf t Is UnqualifiedJoin Then
            Dim j = DirectCast(t, UnqualifiedJoin)
            If j.UnqualifiedJoinType = UnqualifiedJoinType.CrossJoin Then Return TableRef(j.FirstTableReference) & " CROSS JOIN " & TableRef(j.SecondTableReference)
            Return Apply(j)
        End If
        If TypeOf t Is SchemaObjectFunctionTableReference Then
            Dim f = DirectCast(t, SchemaObjectFunctionTableReference)
            Dim cols As New List(Of Column)
            Dim sql = InlineFunction(f.SchemaObject.BaseIdentifier.Value, f.Parameters, cols)
            Dim a = If(f.Alias IsNot Nothing, f.Alias.Value, f.SchemaObject.BaseIdentifier.Value)
            AddSource(a, cols)
            Return "(" & sql & ") AS " & Q(a)
        End If
        If TypeOf t Is BulkOpenRowset Then
            Dim b = DirectCast(t, BulkOpenRowset)
            Dim a = If(b.Alias IsNot Nothing, b.Alias.Value, "BulkColumn")
            Dim col = If(b.Columns IsNot Nothing AndAlso b.Columns.Count > 0, b.Columns(0).Value, "BulkColumn")
            AddSource(a, New List(Of Column) From {New Column With {.Name = col, .Type = SqlType.Parse("varbinary(max)")}})
            Return "(SELECT tfile(" & Lit(DirectCast(b.DataFiles(0), StringLiteral).Value) & ") AS " & Q(col) & ") AS " & Q(a)
        End If
        If TypeOf t Is PivotedTableReference Then Return Pivot(DirectCast(t, PivotedTableReference))
        Throw New SqlError(40000, "This server does not take " & t.GetType().Name & " in FROM.")
    End Function

    ''' <summary>A subquery in its own scope (it sees the outer scopes' names).</summary>
    Private Function SubQuery(qe As QueryExpression, cols As List(Of Column)) As String
        Return Query(qe, cols)
    End Function

    ''' <summary>The body of an inline table-valued function, its parameters replaced by the arguments.</summary>
    Private Function InlineFunction(name As String, args As IList(Of ScalarExpression), cols As List(Of Column)) As String
        Dim f = TryCast(S.GetModule(name), FunctionStatementBody)
        If f Is Nothing OrElse Not TypeOf f.ReturnType Is SelectFunctionReturnType Then Throw New SqlError(208, "Invalid object name '" & name & "'.")
        Dim map As New Dictionary(Of String, Ex)(StringComparer.OrdinalIgnoreCase)
        For i = 0 To f.Parameters.Count - 1
            Dim p = f.Parameters(i)
            Dim a = If(i < args.Count AndAlso Not TypeOf args(i) Is DefaultLiteral, Expr(args(i)), Expr(p.Value))
            map(p.VariableName.Value) = New Ex("(" & a.Sql & ")", S.TypeFor(p.DataType))
        Next
        Dim inner As New Translator(S) With {._subst = map, ._n = _n + 100}
        Dim sql = inner.Query(DirectCast(f.ReturnType, SelectFunctionReturnType).SelectStatement.QueryExpression, cols)
        Params.UnionWith(inner.Params)
        Return sql
    End Function

    ''' <summary>Columns of CROSS/OUTER APPLY sources, each a correlated subquery on the outer row.</summary>
    Private ReadOnly _computed As New Dictionary(Of String, Dictionary(Of String, Ex))(StringComparer.OrdinalIgnoreCase)

    ''' <summary>CROSS/OUTER APPLY of an inline function whose body gives one row (aggregates): each of its
    ''' columns becomes a correlated subquery with the function's parameters bound to the outer row.</summary>
    Private Function Apply(j As UnqualifiedJoin) As String
        Dim left = TableRef(j.FirstTableReference)
        Dim f = TryCast(j.SecondTableReference, SchemaObjectFunctionTableReference)
        If f Is Nothing Then Throw New SqlError(40000, "This server takes APPLY only of a table-valued function.")
        Dim name = f.SchemaObject.BaseIdentifier.Value
        Dim fn = TryCast(S.GetModule(name, True), FunctionStatementBody)
        Dim rt = If(fn Is Nothing, Nothing, TryCast(fn.ReturnType, SelectFunctionReturnType))
        Dim qs = If(rt Is Nothing, Nothing, TryCast(rt.SelectStatement.QueryExpression, QuerySpecification))
        If qs Is Nothing Then Throw New SqlError(208, "Invalid object name '" & name & "'.")
        Dim map As New Dictionary(Of String, Ex)(StringComparer.OrdinalIgnoreCase)
        For i = 0 To fn.Parameters.Count - 1
            Dim p = fn.Parameters(i)
            Dim a = If(i < f.Parameters.Count, Expr(f.Parameters(i)), Expr(p.Value))
            map(p.VariableName.Value) = New Ex("(" & a.Sql & ")", S.TypeFor(p.DataType))
        Next
        Dim cols As New Dictionary(Of String, Ex)(StringComparer.OrdinalIgnoreCase)
        For Each el In qs.SelectElements.ToList()
            qs.SelectElements.Clear() : qs.SelectElements.Add(el)
            Dim inner As New Translator(S) With {._subst = map}
            Dim cl As New List(Of Column)
            Dim sql = inner.Query(qs, cl)
            Params.UnionWith(inner.Params)
            cols(cl(0).Name) = New Ex("(" & sql & ")", cl(0).Type)
        Next
        Dim al = If(f.Alias IsNot Nothing, f.Alias.Value, name)
        _computed(al) = cols
        AddSource(al, cols.Select(Function(c) New Column With {.Name = c.Key, .Type = c.Value.T}).ToList())
        Return left
    End Function

    ''' <summary>PIVOT: the source grouped by its other columns, one CASE aggregate per listed value.</summary>
    Private Function Pivot(p As PivotedTableReference) As String
        _scopes.Add(New List(Of Source))
        Dim src = TableRef(p.TableReference)
        Dim srcCols = S.QueryColumns("SELECT * FROM " & src, Params)
        _scopes.RemoveAt(_scopes.Count - 1)
        Dim pivotCol = LastName(p.PivotColumn)
        Dim valueCol = LastName(p.ValueColumns(0))
        Dim agg = p.AggregateFunctionIdentifier.Identifiers.Last().Value
        Dim others = srcCols.Where(Function(c) Not c.Equals(pivotCol, StringComparison.OrdinalIgnoreCase) AndAlso Not c.Equals(valueCol, StringComparison.OrdinalIgnoreCase)).ToList()
        Dim items = others.Select(Function(c) Q(c)).ToList()
        Dim outCols = others.Select(Function(c) New Column With {.Name = c}).ToList()
        For Each v In p.InColumns
            items.Add(agg & "(CASE WHEN " & Q(pivotCol) & " = " & Lit(v.Value) & " COLLATE TSQL THEN " & Q(valueCol) & " END) AS " & Q(v.Value))
            outCols.Add(New Column With {.Name = v.Value})
        Next
        AddSource(p.Alias.Value, Nothing)
        Return "(SELECT " & String.Join(", ", items) & " FROM " & src & If(others.Count > 0, " GROUP BY " & String.Join(", ", others.Select(Function(c) Q(c))), "") & ") AS " & Q(p.Alias.Value)
    End Function

    ' ---------------------------------------------------------------- expressions

    Private Function TypeOfColumn(c As ColumnReferenceExpression) As SqlType
        Dim ids = c.MultiPartIdentifier.Identifiers
        Dim col = ids.Last().Value
        Dim qual = If(ids.Count > 1, ids(ids.Count - 2).Value, Nothing)
        For k = _scopes.Count - 1 To 0 Step -1
            For Each src In _scopes(k)
                If qual IsNot Nothing AndAlso Not String.Equals(qual, src.Alias, StringComparison.OrdinalIgnoreCase) Then Continue For
                If src.Cols Is Nothing Then Continue For
                Dim hit = src.Cols.FirstOrDefault(Function(x) x IsNot Nothing AndAlso String.Equals(x.Name, col, StringComparison.OrdinalIgnoreCase))
                If hit IsNot Nothing Then Return hit.Type
            Next
        Next
        Return Nothing
    End Function

    Public Function Expr(e As ScalarExpression) As Ex
        Select Case True
            Case TypeOf e Is ColumnReferenceExpression
                Dim c = DirectCast(e, ColumnReferenceExpression)
                If c.ColumnType = ColumnType.Wildcard Then Return New Ex("*", Nothing)
                Dim ids = c.MultiPartIdentifier.Identifiers
                For Each comp In _computed
                    If (ids.Count = 1 OrElse String.Equals(ids(ids.Count - 2).Value, comp.Key, StringComparison.OrdinalIgnoreCase)) AndAlso comp.Value.ContainsKey(ids.Last().Value) Then Return comp.Value(ids.Last().Value)
                Next
                Dim sql = Q(ids.Last().Value)
                If ids.Count > 1 Then sql = Q(ids(ids.Count - 2).Value) & "." & sql
                Return New Ex(sql, TypeOfColumn(c))
            Case TypeOf e Is VariableReference
                Dim n = DirectCast(e, VariableReference).Name.ToLowerInvariant()
                If _subst IsNot Nothing AndAlso _subst.ContainsKey(n) Then Return _subst(n)
                Params.Add(n)
                Return New Ex(n, S.VariableType(n))
            Case TypeOf e Is GlobalVariableExpression
                Dim n = DirectCast(e, GlobalVariableExpression).Name.ToLowerInvariant()
                ' SQLite's last_insert_rowid() gives the rowid of the connection's most recent
                ' insert into any rowid table. SQL Server's @@IDENTITY changes only on inserts
                ' into tables with an identity column.
                If n = "@@identity" Then Return New Ex("last_insert_rowid()", SqlType.Parse("numeric(38,0)"))
                Params.Add("@__" & n.Substring(2))
                Return New Ex("@__" & n.Substring(2), If(n = "@@version" OrElse n = "@@servername", TextT, IntT))
            Case TypeOf e Is IntegerLiteral
                Return New Ex(DirectCast(e, Literal).Value, IntT)
            Case TypeOf e Is NumericLiteral, TypeOf e Is MoneyLiteral
                ' decimal(p, s) of its own digits: 12.50 is decimal(4,2)
                Dim v = DirectCast(e, Literal).Value.TrimStart("$"c)
                Dim dot = v.IndexOf("."c), sc = If(dot < 0, 0, v.Length - dot - 1)
                Return New Ex(If(dot = 0, "0" & v, v), SqlType.Parse("decimal(" & Math.Max(1, v.Substring(0, v.Length - sc - If(dot < 0, 0, 1)).TrimStart("0"c).Length + sc) & "," & sc & ")"))
            Case TypeOf e Is RealLiteral
                Return New Ex(DirectCast(e, Literal).Value, FloatT)
            Case TypeOf e Is StringLiteral
                Dim v = DirectCast(e, StringLiteral).Value
                ' N'...' literals get varchar here like any other string literal, where SQL Server
                ' types them nvarchar.
                Return New Ex(Lit(v), SqlType.Parse("varchar(" & Math.Max(1, v.Length) & ")"))
            Case TypeOf e Is NullLiteral
                Return New Ex("NULL", Nothing)
            Case TypeOf e Is BinaryLiteral
                Dim v = DirectCast(e, BinaryLiteral).Value.Substring(2)
                Return New Ex("X'" & If(v.Length Mod 2 = 1, "0" & v, v) & "'", SqlType.Parse("varbinary(max)"))
            Case TypeOf e Is ParenthesisExpression
                Dim i = Expr(DirectCast(e, ParenthesisExpression).Expression)
                Return New Ex("(" & i.Sql & ")", i.T)
            Case TypeOf e Is UnaryExpression
                Dim u = DirectCast(e, UnaryExpression)
                Dim i = Expr(u.Expression)
                Return New Ex(If(u.UnaryExpressionType = UnaryExpressionType.Negative, "-", If(u.UnaryExpressionType = UnaryExpressionType.BitwiseNot, "~", "+")) & i.Sql, i.T)
            Case TypeOf e Is BinaryExpression
                Return Binary(DirectCast(e, BinaryExpression))
            Case TypeOf e Is SearchedCaseExpression
                Dim c = DirectCast(e, SearchedCaseExpression)
                Dim whens = c.WhenClauses.Select(Function(w) New With {.C = Cond(w.WhenExpression), .V = Expr(w.ThenExpression)}).ToList()
                Dim els = If(c.ElseExpression IsNot Nothing, Expr(c.ElseExpression), Nothing)
                Dim t = Unify(whens.Select(Function(w) w.V).Concat(If(els Is Nothing, {}, {els})))
                Return New Ex("CASE " & String.Join(" ", whens.Select(Function(w) "WHEN " & w.C & " THEN " & Coerce(w.V, t))) & If(els IsNot Nothing, " ELSE " & Coerce(els, t), "") & " END", t)
            Case TypeOf e Is SimpleCaseExpression
                Dim c = DirectCast(e, SimpleCaseExpression)
                Dim input = Expr(c.InputExpression)
                Dim whens = c.WhenClauses.Select(Function(w) New With {.W = Expr(w.WhenExpression), .V = Expr(w.ThenExpression)}).ToList()
                Dim els = If(c.ElseExpression IsNot Nothing, Expr(c.ElseExpression), Nothing)
                Dim t = Unify(whens.Select(Function(w) w.V).Concat(If(els Is Nothing, {}, {els})))
                Return New Ex("CASE " & String.Join(" ", whens.Select(Function(w) "WHEN " & Compare(input, "=", w.W) & " THEN " & Coerce(w.V, t))) & If(els IsNot Nothing, " ELSE " & Coerce(els, t), "") & " END", t)
            Case TypeOf e Is CoalesceExpression
                Dim xs = DirectCast(e, CoalesceExpression).Expressions.Select(Function(x) Expr(x)).ToList()
                Dim t = Unify(xs)
                Return New Ex("coalesce(" & String.Join(", ", xs.Select(Function(x) Coerce(x, t))) & ")", t)
            Case TypeOf e Is NullIfExpression
                Dim n = DirectCast(e, NullIfExpression)
                Dim a = Expr(n.FirstExpression)
                Return New Ex("nullif(" & a.Sql & ", " & Expr(n.SecondExpression).Sql & ")", a.T)
            Case TypeOf e Is IIfCall
                Dim c = DirectCast(e, IIfCall)
                Dim a = Expr(c.ThenExpression), b = Expr(c.ElseExpression)
                Dim t = Unify({a, b})
                Return New Ex("CASE WHEN " & Cond(c.Predicate) & " THEN " & Coerce(a, t) & " ELSE " & Coerce(b, t) & " END", t)
            Case TypeOf e Is ScalarSubquery
                Dim cols As New List(Of Column)
                Dim sql = SubQuery(DirectCast(e, ScalarSubquery).QueryExpression, cols)
                Return New Ex("(" & sql & ")", If(cols.Count > 0 AndAlso cols(0) IsNot Nothing, cols(0).Type, Nothing))
            Case TypeOf e Is CastCall
                Dim c = DirectCast(e, CastCall)
                Return Convert(S.TypeFor(c.DataType), Expr(c.Parameter), Nothing)
            Case TypeOf e Is ConvertCall
                Dim c = DirectCast(e, ConvertCall)
                Return Convert(S.TypeFor(c.DataType), Expr(c.Parameter), c.Style)
            Case TypeOf e Is TryCastCall
                Dim c = DirectCast(e, TryCastCall)
                ' TRY_CAST takes the same path as CAST, with no separate handling of a conversion
                ' that fails. SQL Server's TRY_CAST gives NULL where CAST would raise an error.
                Return Convert(S.TypeFor(c.DataType), Expr(c.Parameter), Nothing)
            Case TypeOf e Is LeftFunctionCall
                Dim ps = DirectCast(e, LeftFunctionCall).Parameters
                Return New Ex("tleft(" & Expr(ps(0)).Sql & ", " & Expr(ps(1)).Sql & ")", TextT)
            Case TypeOf e Is RightFunctionCall
                Dim ps = DirectCast(e, RightFunctionCall).Parameters
                Return New Ex("tright(" & Expr(ps(0)).Sql & ", " & Expr(ps(1)).Sql & ")", TextT)
            Case TypeOf e Is ParameterlessCall
                If DirectCast(e, ParameterlessCall).ParameterlessCallType = ParameterlessCallType.CurrentTimestamp Then Return New Ex("tgetdate()", DateT)
                Return New Ex("'dbo'", TextT)
            Case TypeOf e Is FunctionCall
                Return Func(DirectCast(e, FunctionCall))
        End Select
        Throw New SqlError(40000, "This server does not take the expression " & e.GetType().Name & ".")
    End Function

    ''' <summary>The type of values of several types together (CASE, COALESCE, UNION): the one of highest
    ''' precedence; as decimal, with the most integer digits and the largest scale among them.</summary>
    Private Shared Function Unify(xs As IEnumerable(Of Ex)) As SqlType
        Dim ts = xs.Select(Function(x) x.T).Where(Function(x) x IsNot Nothing).ToList()
        Dim t As SqlType = Nothing
        For Each x In ts : t = Higher(t, x) : Next
        If t Is Nothing OrElse t.Kind <> "decimal" Then Return t
        Dim ds = ts.Where(Function(x) x.IsNumber).Select(Function(x) Digits(x)).ToList()
        Dim i = ds.Max(Function(d) d(0) - d(1)), sc = ds.Max(Function(d) d(1))
        Return Dec(i + sc, sc, i, False)
    End Function

    Private Shared Function Higher(t As SqlType, x As SqlType) As SqlType
        If t Is Nothing OrElse x IsNot Nothing AndAlso (Rank(x) > Rank(t) OrElse (x.IsString AndAlso t.IsString AndAlso (x.Len < 0 OrElse (t.Len >= 0 AndAlso x.Len > t.Len)))) Then Return x
        Return t
    End Function

    ''' <summary>Precision and scale of a number type as T-SQL takes them into a decimal.</summary>
    Private Shared Function Digits(t As SqlType) As Integer()
        Select Case t.Kind
            Case "decimal", "money" : Return {t.Prec, t.Scale}
            Case "bigint" : Return {19, 0}
            Case "int" : Return {10, 0}
            Case "smallint" : Return {5, 0}
            Case "tinyint" : Return {3, 0}
            Case Else : Return {1, 0}
        End Select
    End Function

    ''' <summary>decimal(p, s) with p at most 38: past it the scale gives way to the i integer digits, but a
    ''' product or quotient whose integer part passes 32 digits keeps up to 6 decimals.</summary>
    Private Shared Function Dec(p As Integer, s As Integer, i As Integer, product As Boolean) As SqlType
        If p > 38 Then
            s = If(product AndAlso i >= 32, Math.Min(s, 6), Math.Max(0, Math.Min(s, 38 - i)))
            p = 38
        End If
        Return SqlType.Parse("decimal(" & p & "," & s & ")")
    End Function

    ''' <summary>The type of a + - * / % result: the operand's of higher precedence (text takes the number's);
    ''' with a decimal, its precision and scale by T-SQL's rules for the operator.</summary>
    Private Shared Function Arith(op As BinaryExpressionType, a As SqlType, b As SqlType) As SqlType
        Dim t = Higher(a, b)
        If t Is Nothing OrElse t.Kind <> "decimal" OrElse a Is Nothing OrElse b Is Nothing OrElse Not a.IsNumber OrElse Not b.IsNumber Then Return t
        Dim p1 = Digits(a)(0), s1 = Digits(a)(1), p2 = Digits(b)(0), s2 = Digits(b)(1)
        Select Case op
            Case BinaryExpressionType.Multiply : Return Dec(p1 + p2 + 1, s1 + s2, p1 - s1 + p2 - s2 + 1, True)
            Case BinaryExpressionType.Divide
                Dim s = Math.Max(6, s1 + p2 + 1)
                Return Dec(p1 - s1 + s2 + s, s, p1 - s1 + s2, True)
            Case BinaryExpressionType.Modulo : Return Dec(Math.Min(p1 - s1, p2 - s2) + Math.Max(s1, s2), Math.Max(s1, s2), 0, False)
            Case Else : Return Dec(Math.Max(s1, s2) + Math.Max(p1 - s1, p2 - s2) + 1, Math.Max(s1, s2), Math.Max(p1 - s1, p2 - s2), False)
        End Select
    End Function

    ''' <summary>T-SQL's type precedence, higher wins.</summary>
    Private Shared Function Rank(t As SqlType) As Integer
        Return Array.IndexOf({"varbinary", "nvarchar", "uniqueidentifier", "bit", "tinyint", "smallint", "int", "bigint", "money", "decimal", "float", "datetime"}, t.Kind)
    End Function

    ''' <summary>An expression made to a result type where stored forms differ (dates, numbers from text) or
    ''' the type keeps less of a number (decimals, fractions).</summary>
    Private Function Coerce(x As Ex, t As SqlType) As String
        If t Is Nothing OrElse x.T Is Nothing OrElse x.Sql = "NULL" Then Return x.Sql
        If Not x.T.NarrowsTo(t) AndAlso (t.Kind = x.T.Kind OrElse (t.IsNumber AndAlso x.T.IsNumber) OrElse (t.IsString AndAlso x.T.IsString)) Then Return x.Sql
        Return Convert(t, x, Nothing).Sql
    End Function

    Private Function Convert(t As SqlType, x As Ex, style As ScalarExpression) As Ex
        If t Is Nothing Then Throw New SqlError(243, "Type is not a defined system type.")
        Dim st = If(style Is Nothing, "NULL", Expr(style).Sql)
        If x.Sql = "NULL" Then Return New Ex("NULL", t)
        ' a date written as a literal converts once, here
        If t.Kind = "datetime" AndAlso x.Sql.StartsWith("'") AndAlso x.Sql.EndsWith("'") AndAlso Not x.Sql.Substring(1).Contains("'") Then
            Dim st2 = If(style Is Nothing, -1, CInt(DirectCast(style, Literal).Value))
            Return New Ex(Lit(CStr(Conv.ToType(x.Sql.Trim("'"c), t, st2))), t)
        End If
        Return New Ex("tconv(" & Lit(t.Decl()) & ", " & x.Sql & ", " & st & ", " & If(x.T Is Nothing, "NULL", Lit(x.T.Decl())) & ")", t)
    End Function

    Private Function Binary(b As BinaryExpression) As Ex
        Dim a = Expr(b.FirstExpression), c = Expr(b.SecondExpression)
        Select Case b.BinaryExpressionType
            Case BinaryExpressionType.Add
                If a.Sql = "NULL" OrElse c.Sql = "NULL" Then Return New Ex("NULL", If(a.T, c.T))
                If a.T IsNot Nothing AndAlso c.T IsNot Nothing Then
                    If a.T.IsString AndAlso c.T.IsString Then Return New Ex(a.Sql & " || " & c.Sql, SqlType.Parse("nvarchar(" & If(a.T.Len < 0 OrElse c.T.Len < 0, "max", CStr(a.T.Len + c.T.Len)) & ")"))
                    If a.T.Kind = "datetime" AndAlso c.T.IsNumber Then Return New Ex("tdateadd('day', " & c.Sql & ", " & a.Sql & ")", DateT)
                    If c.T.Kind = "datetime" AndAlso a.T.IsNumber Then Return New Ex("tdateadd('day', " & a.Sql & ", " & c.Sql & ")", DateT)
                    If a.T.IsNumber AndAlso c.T.IsNumber Then Return New Ex(a.Sql & " + " & c.Sql, Arith(b.BinaryExpressionType, a.T, c.T))
                    If a.T.IsNumber OrElse c.T.IsNumber Then
                        Dim t = If(a.T.IsNumber, a.T, c.T)
                        Return New Ex(Coerce(a, t) & " + " & Coerce(c, t), t)
                    End If
                End If
                Return New Ex("tadd(" & a.Sql & ", " & c.Sql & ")", If(a.T IsNot Nothing AndAlso a.T.IsString OrElse c.T IsNot Nothing AndAlso c.T.IsString, TextT, If(a.T, c.T)))
            Case BinaryExpressionType.Subtract
                If a.T IsNot Nothing AndAlso a.T.Kind = "datetime" AndAlso c.T IsNot Nothing AndAlso c.T.IsNumber Then Return New Ex("tdateadd('day', -(" & c.Sql & "), " & a.Sql & ")", DateT)
                Return New Ex(a.Sql & " - " & c.Sql, Arith(b.BinaryExpressionType, a.T, c.T))
            Case BinaryExpressionType.Multiply
                Return New Ex(a.Sql & " * " & c.Sql, Arith(b.BinaryExpressionType, a.T, c.T))
            Case BinaryExpressionType.Divide
                Dim t = Arith(b.BinaryExpressionType, a.T, c.T)
                If t IsNot Nothing AndAlso t.IsInteger Then Return New Ex(a.Sql & " / " & c.Sql, t)
                Return New Ex("CAST(" & a.Sql & " AS REAL) / " & c.Sql, If(t, FloatT))
            Case BinaryExpressionType.Modulo
                Return New Ex(a.Sql & " % " & c.Sql, Arith(b.BinaryExpressionType, a.T, c.T))
            Case BinaryExpressionType.BitwiseAnd
                Return New Ex(a.Sql & " & " & c.Sql, Unify({a, c}))
            Case BinaryExpressionType.BitwiseOr
                Return New Ex(a.Sql & " | " & c.Sql, Unify({a, c}))
            Case Else
                Return New Ex("((" & a.Sql & ") | (" & c.Sql & ")) - ((" & a.Sql & ") & (" & c.Sql & "))", Unify({a, c}))
        End Select
    End Function

    Private Function DatePartName(e As ScalarExpression) As String
        If TypeOf e Is ColumnReferenceExpression Then Return LastName(DirectCast(e, ColumnReferenceExpression))
        If TypeOf e Is StringLiteral Then Return DirectCast(e, StringLiteral).Value
        Return e.ScriptTokenStream(e.FirstTokenIndex).Text
    End Function

    Private Function Func(f As FunctionCall) As Ex
        Dim name = f.FunctionName.Value.ToLowerInvariant()
        Dim ps = f.Parameters
        If f.CallTarget IsNot Nothing AndAlso Not {"count", "sum", "min", "max", "avg"}.Contains(name) OrElse S.GetModule(name) IsNot Nothing AndAlso TypeOf S.GetModule(name) Is FunctionStatementBody Then
            Dim m = TryCast(S.GetModule(name), FunctionStatementBody)
            If m Is Nothing Then Throw New SqlError(4121, "Cannot find either column ""dbo"" or the user-defined function or aggregate ""dbo." & f.FunctionName.Value & """, or the name is ambiguous.")
            Dim rt = TryCast(m.ReturnType, ScalarFunctionReturnType)
            Return New Ex("tudf(" & Lit(name) & String.Concat(ps.Select(Function(p) ", " & Expr(p).Sql)) & ")", If(rt Is Nothing, Nothing, S.TypeFor(rt.DataType)))
        End If
        Dim args = Function() String.Join(", ", ps.Select(Function(p) Expr(p).Sql))
        Dim a0 = Function() Expr(ps(0))
        Select Case name
            Case "isnull"
                Dim a = Expr(ps(0)), b = Expr(ps(1))
                Dim t = If(a.T, b.T)
                Return New Ex("ifnull(" & a.Sql & ", " & Coerce(b, t) & ")", t)
            Case "count", "count_big", "sum", "min", "max", "avg", "row_number", "rank", "dense_rank"
                Dim inner = If(ps.Count = 0, "", If(f.UniqueRowFilter = UniqueRowFilter.Distinct, "DISTINCT ", "") & args())
                Dim t = If(name.StartsWith("count") OrElse name.EndsWith("rank") OrElse name = "row_number", If(name = "count_big" OrElse name = "row_number", SqlType.Parse("bigint"), IntT), a0().T)
                If name = "sum" AndAlso t IsNot Nothing AndAlso (t.Kind = "tinyint" OrElse t.Kind = "smallint" OrElse t.Kind = "bit") Then t = IntT
                If t IsNot Nothing AndAlso t.Kind = "decimal" AndAlso (name = "sum" OrElse name = "avg") Then t = SqlType.Parse("decimal(38," & If(name = "avg", Math.Max(6, t.Scale), t.Scale) & ")")
                Dim sql = name.Replace("count_big", "count") & "(" & inner & ")"
                If name = "avg" AndAlso t IsNot Nothing AndAlso t.IsInteger Then sql = "CAST(" & sql & " AS INTEGER)"
                If f.OverClause IsNot Nothing Then
                    Dim o = f.OverClause
                    Dim parts As New List(Of String)
                    If o.Partitions IsNot Nothing AndAlso o.Partitions.Count > 0 Then parts.Add("PARTITION BY " & String.Join(", ", o.Partitions.Select(Function(p) Expr(p).Sql)))
                    If o.OrderByClause IsNot Nothing Then parts.Add(OrderBy(o.OrderByClause).Trim())
                    sql &= " OVER (" & String.Join(" ", parts) & ")"
                End If
                Return New Ex(sql, t)
            Case "len" : Return New Ex("tlen(" & args() & ")", IntT)
            Case "datalength" : Return New Ex("length(CAST(" & args() & " AS BLOB))", IntT)
            Case "substring" : Return New Ex("substr(" & args() & ")", a0().T)
            Case "upper", "lower" : Return New Ex(name & "(" & args() & ")", a0().T)
            Case "ltrim", "rtrim" : Return New Ex(name & "(" & args() & ", ' ')", a0().T)
            Case "trim" : Return New Ex("trim(" & args() & ", ' ')", a0().T)
            Case "replace" : Return New Ex("treplace(" & args() & ")", TextT)
            Case "charindex" : Return New Ex("tcharindex(" & args() & ")", IntT)
            ' The result is always typed varchar(10). SQL Server's STR gives a string as long as
            ' the length argument, with 10 only as the default.
            Case "str" : Return New Ex("tstr(" & args() & ")", SqlType.Parse("varchar(10)"))
            Case "char", "nchar" : Return New Ex("char(" & args() & ")", SqlType.Parse("nchar(1)"))
            ' ASCII and UNICODE both become SQLite's unicode(), which gives the code point. SQL
            ' Server's ASCII gives the code-page byte, which differs for characters above 127.
            Case "ascii", "unicode" : Return New Ex("unicode(" & args() & ")", IntT)
            Case "space" : Return New Ex("treplicate(' ', " & args() & ")", TextT)
            Case "replicate" : Return New Ex("treplicate(" & args() & ")", TextT)
            Case "reverse" : Return New Ex("reverse(" & args() & ")", TextT)
            Case "abs", "sign" : Return New Ex(name & "(" & args() & ")", a0().T)
            ' Any third argument is dropped, so ROUND(x, n, 1) rounds here where SQL Server
            ' truncates.
            Case "round" : Return New Ex("tround(" & Expr(ps(0)).Sql & ", " & Expr(ps(1)).Sql & ")", a0().T)
            Case "floor", "ceiling" : Return New Ex("t" & name & "(" & args() & ")", a0().T)
            ' The result is always typed float. SQL Server's POWER returns the type of its first
            ' argument, so POWER(2, 3) is an int 8 there.
            Case "power" : Return New Ex("tpower(" & args() & ")", FloatT)
            Case "getdate", "sysdatetime", "current_timestamp", "getutcdate"
                ' All four names become the same tgetdate() call typed datetime. SQL Server gives
                ' GETUTCDATE in UTC and SYSDATETIME as datetime2(7).
                Return New Ex("tgetdate()", DateT)
            Case "dateadd" : Return New Ex("tdateadd(" & Lit(DatePartName(ps(0))) & ", " & Expr(ps(1)).Sql & ", " & Expr(ps(2)).Sql & ")", DateT)
            Case "datediff" : Return New Ex("tdatediff(" & Lit(DatePartName(ps(0))) & ", " & Expr(ps(1)).Sql & ", " & Expr(ps(2)).Sql & ")", IntT)
            Case "datepart" : Return New Ex("tdatepart(" & Lit(DatePartName(ps(0))) & ", " & Expr(ps(1)).Sql & ")", IntT)
            Case "datename" : Return New Ex("tdatename(" & Lit(DatePartName(ps(0))) & ", " & Expr(ps(1)).Sql & ")", TextT)
            Case "year", "month", "day" : Return New Ex("tdatepart('" & name & "', " & args() & ")", IntT)
            Case "newid" : Return New Ex("tnewid()", SqlType.Parse("uniqueidentifier"))
            Case "isnumeric" : Return New Ex("tisnumeric(" & args() & ")", IntT)
            ' Both become last_insert_rowid(), and IDENT_CURRENT's table argument is ignored. SQL
            ' Server limits SCOPE_IDENTITY to the current scope and gives IDENT_CURRENT the last
            ' identity of the named table.
            Case "scope_identity", "ident_current" : Return New Ex("last_insert_rowid()", SqlType.Parse("numeric(38,0)"))
            Case "object_id"
                Dim n = Expr(ps(0)).Sql
                Return New Ex("(SELECT rowid FROM temp.sqlite_master WHERE type IN ('table','view') AND ('tempdb..' || name = " & n & " COLLATE NOCASE OR 'tempdb.dbo.' || name = " & n & " COLLATE NOCASE) UNION ALL SELECT rowid FROM main.sqlite_master WHERE type IN ('table','view') AND (name = " & n & " COLLATE NOCASE OR 'dbo.' || name = " & n & " COLLATE NOCASE) OR name = '__modules' AND EXISTS (SELECT 1 FROM main.__modules WHERE name = " & n & " COLLATE NOCASE OR 'dbo.' || name = " & n & " COLLATE NOCASE))", IntT)
            ' Any argument is ignored, and the session's database name comes back. SQL Server's
            ' DB_NAME(id) names the database with that id.
            Case "db_name" : Return New Ex(Lit(S.DatabaseName), TextT)
            Case "serverproperty"
                ' Only the EDITION property gives a value; every other property name gives NULL.
                ' SQL Server answers many more properties.
                Return New Ex("CASE upper(" & args() & ") WHEN 'EDITION' THEN 'Express Edition (replacement on SQLite)' END", TextT)
            Case "error_message" : Params.Add("@__errmsg") : Return New Ex("@__errmsg", TextT)
            Case "error_number" : Params.Add("@__errnum") : Return New Ex("@__errnum", IntT)
            ' All of these give the fixed text 'dbo'. SQL Server returns the actual login, user,
            ' client host name and application name.
            Case "user_name", "suser_sname", "suser_name", "current_user", "host_name", "app_name" : Return New Ex("'dbo'", TextT)
            ' The text is wrapped in brackets as it stands, and any second argument is dropped
            ' into the concatenation. SQL Server's QUOTENAME doubles a ] inside the name and takes
            ' the quote character from its second argument.
            Case "quotename" : Return New Ex("'[' || " & args() & " || ']'", TextT)
        End Select
        Throw New SqlError(195, "'" & f.FunctionName.Value & "' is not a recognized built-in function name.")
    End Function

    ' ---------------------------------------------------------------- conditions

    ''' <summary>A comparison as T-SQL makes it: the operand of lower precedence converted to the other's type
    ''' first (text to a number or a date, a number to a date), strings by collation TSQL.</summary>
    Private Function Compare(a As Ex, op As String, b As Ex) As String
        a = Align(a, b.T) : b = Align(b, a.T)
        If a.T IsNot Nothing AndAlso b.T IsNot Nothing AndAlso a.T.IsNumber AndAlso b.T.IsNumber Then Return a.Sql & " " & op & " " & b.Sql
        Return a.Sql & " " & op & " (" & b.Sql & ") COLLATE TSQL"
    End Function

    ''' <summary>x converted to t where t is a number or date type of higher precedence and another kind.</summary>
    Private Function Align(x As Ex, t As SqlType) As Ex
        If x.T Is Nothing OrElse t Is Nothing OrElse Rank(t) <= Rank(x.T) OrElse Not (t.IsNumber OrElse t.Kind = "datetime") OrElse x.T.IsNumber AndAlso t.IsNumber Then Return x
        Return Convert(t, x, Nothing)
    End Function

    Public Function Cond(b As BooleanExpression) As String
        Select Case True
            Case TypeOf b Is BooleanComparisonExpression
                Dim c = DirectCast(b, BooleanComparisonExpression)
                Dim op As String
                Select Case c.ComparisonType
                    Case BooleanComparisonType.Equals : op = "="
                    Case BooleanComparisonType.GreaterThan : op = ">"
                    Case BooleanComparisonType.LessThan : op = "<"
                    Case BooleanComparisonType.GreaterThanOrEqualTo, BooleanComparisonType.NotLessThan : op = ">="
                    Case BooleanComparisonType.LessThanOrEqualTo, BooleanComparisonType.NotGreaterThan : op = "<="
                    Case Else : op = "<>"
                End Select
                Return Compare(Expr(c.FirstExpression), op, Expr(c.SecondExpression))
            Case TypeOf b Is BooleanBinaryExpression
                Dim c = DirectCast(b, BooleanBinaryExpression)
                Return "(" & Cond(c.FirstExpression) & ") " & If(c.BinaryExpressionType = BooleanBinaryExpressionType.And, "AND", "OR") & " (" & Cond(c.SecondExpression) & ")"
            Case TypeOf b Is BooleanNotExpression
                Return "NOT (" & Cond(DirectCast(b, BooleanNotExpression).Expression) & ")"
            Case TypeOf b Is BooleanParenthesisExpression
                Return "(" & Cond(DirectCast(b, BooleanParenthesisExpression).Expression) & ")"
            Case TypeOf b Is BooleanIsNullExpression
                Dim c = DirectCast(b, BooleanIsNullExpression)
                Return Expr(c.Expression).Sql & If(c.IsNot, " IS NOT NULL", " IS NULL")
            Case TypeOf b Is BooleanTernaryExpression
                Dim c = DirectCast(b, BooleanTernaryExpression)
                Dim a = Expr(c.FirstExpression)
                Dim res = "(" & Compare(a, ">=", Expr(c.SecondExpression)) & " AND " & Compare(a, "<=", Expr(c.ThirdExpression)) & ")"
                Return If(c.TernaryExpressionType = BooleanTernaryExpressionType.NotBetween, "NOT " & res, res)
            Case TypeOf b Is LikePredicate
                Dim c = DirectCast(b, LikePredicate)
                ' The pattern goes to SQLite's LIKE without collation TSQL. SQLite has no [abc] or
                ' [^abc] character classes and ignores case only for ASCII letters, whereas SQL
                ' Server supports those classes and follows the collation.
                Return Expr(c.FirstExpression).Sql & If(c.NotDefined, " NOT LIKE ", " LIKE ") & Expr(c.SecondExpression).Sql & If(c.EscapeExpression IsNot Nothing, " ESCAPE " & Expr(c.EscapeExpression).Sql, "")
            Case TypeOf b Is InPredicate
                Dim c = DirectCast(b, InPredicate)
                Dim a = Expr(c.Expression)
                Dim rhs As String
                If c.Subquery IsNot Nothing Then
                    Dim cols As New List(Of Column)
                    rhs = SubQuery(c.Subquery.QueryExpression, cols)
                    If cols.Count > 0 AndAlso cols(0) IsNot Nothing Then a = Align(a, cols(0).Type)
                Else
                    Dim vs = c.Values.Select(Function(v) Expr(v)).ToList()
                    a = Align(a, Unify(vs))
                    rhs = String.Join(", ", vs.Select(Function(v) Align(v, a.T).Sql))
                End If
                Dim lhs = If(a.T IsNot Nothing AndAlso a.T.IsNumber, a.Sql, "(" & a.Sql & ") COLLATE TSQL")
                Return lhs & If(c.NotDefined, " NOT IN (", " IN (") & rhs & ")"
            Case TypeOf b Is ExistsPredicate
                Return "EXISTS (" & SubQuery(DirectCast(b, ExistsPredicate).Subquery.QueryExpression, New List(Of Column)) & ")"
        End Select
        Throw New SqlError(40000, "This server does not take the condition " & b.GetType().Name & ".")
    End Function

    ' ---------------------------------------------------------------- data changes

    ''' <summary>A value going into a column of type t.</summary>
    Public Function ValueFor(e As ScalarExpression, t As SqlType) As String
        Return Coerce(Expr(e), t)
    End Function

    ''' <summary>Starts a scope holding the target table of an UPDATE or DELETE.</summary>
    Public Sub OpenScope(Optional name As String = Nothing, Optional cols As List(Of Column) = Nothing)
        _scopes.Add(New List(Of Source))
        If name IsNot Nothing Then AddSource(name, cols)
    End Sub

    ''' <summary>FROM ... WHERE of an UPDATE/DELETE with a FROM clause, in the open scope.</summary>
    Public Function FromWhere(from As FromClause, where As WhereClause) As String
        Dim sql = " FROM " & String.Join(", ", from.TableReferences.Select(Function(t) TableRef(t)))
        If where IsNot Nothing Then sql &= " WHERE " & Cond(where.SearchCondition)
        Return sql
    End Function

    ''' <summary>Whether the FROM clause names the alias or table (UPDATE alias ... FROM t AS alias).</summary>
    Public Shared Function FindTable(from As FromClause, name As String) As NamedTableReference
        For Each t In from.TableReferences
            Dim hit = FindIn(t, name)
            If hit IsNot Nothing Then Return hit
        Next
        Return Nothing
    End Function

    Private Shared Function FindIn(t As TableReference, name As String) As NamedTableReference
        If TypeOf t Is NamedTableReference Then
            Dim n = DirectCast(t, NamedTableReference)
            Dim a = If(n.Alias IsNot Nothing, n.Alias.Value, n.SchemaObject.BaseIdentifier.Value)
            Return If(String.Equals(a, name, StringComparison.OrdinalIgnoreCase), n, Nothing)
        End If
        If TypeOf t Is JoinTableReference Then
            Dim j = DirectCast(t, JoinTableReference)
            Return If(FindIn(j.FirstTableReference, name), FindIn(j.SecondTableReference, name))
        End If
        If TypeOf t Is JoinParenthesisTableReference Then Return FindIn(DirectCast(t, JoinParenthesisTableReference).Join, name)
        Return Nothing
    End Function
End Class
