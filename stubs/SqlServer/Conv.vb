' Replacement for SQL Server (not to be had here), serving the program's T-SQL on SQLite: SQL types, the
' conversions between T-SQL types (CAST/CONVERT and their date styles) and the T-SQL functions SQLite lacks,
' registered on every SQLite connection, with the case- and trailing-blank-insensitive collation TSQL.
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports Microsoft.Data.Sqlite

''' <summary>A T-SQL type. Kind is the family its values are stored and sent as.</summary>
Public Class SqlType
    Public Kind As String
    Public Name As String
    Public Len As Integer
    Public Prec As Integer = 18
    Public Scale As Integer

    Public Shared Function Parse(decl As String) As SqlType
        If String.IsNullOrWhiteSpace(decl) Then Return Nothing
        Dim s = decl.Replace("[", "").Replace("]", "").Trim()
        Dim args As String() = {}
        Dim p = s.IndexOf("("c)
        If p >= 0 Then args = s.Substring(p + 1, Math.Max(0, s.IndexOf(")"c, p) - p - 1)).Split(","c) : s = s.Substring(0, p)
        Dim t As New SqlType With {.Name = s.Trim().ToLowerInvariant(), .Len = 30}
        If t.Name.Contains(" ") Then t.Name = t.Name.Split(" "c)(0)
        Dim a0 = If(args.Length > 0, args(0).Trim().ToLowerInvariant(), "")
        Select Case t.Name
            Case "int", "integer" : t.Kind = "int"
            Case "bigint", "smallint", "tinyint", "bit", "uniqueidentifier" : t.Kind = t.Name
            Case "decimal", "numeric", "dec"
                t.Kind = "decimal"
                If a0 <> "" Then t.Prec = CInt(a0)
                If args.Length > 1 Then t.Scale = CInt(args(1))
            Case "money", "smallmoney" : t.Kind = "money" : t.Prec = 19 : t.Scale = 4
            Case "float", "real", "double" : t.Kind = "float"
            Case "datetime", "smalldatetime", "date", "datetime2", "datetimeoffset" : t.Kind = "datetime"
            Case "varbinary", "binary", "image", "blob", "timestamp", "rowversion"
                t.Kind = "varbinary" : t.Len = If(t.Name = "image" OrElse t.Name = "blob", -1, 30)
            Case "nvarchar", "varchar", "nchar", "char", "ntext", "text", "sysname", "xml", "time"
                t.Kind = "nvarchar"
                If t.Name = "ntext" OrElse t.Name = "text" OrElse t.Name = "xml" Then t.Len = -1
                If t.Name = "sysname" Then t.Len = 128
            Case Else : Return Nothing
        End Select
        If (t.Kind = "nvarchar" OrElse t.Kind = "varbinary") AndAlso a0 <> "" Then t.Len = If(a0 = "max" OrElse a0 = "-1", -1, CInt(a0))
        If decl = "NUMERIC" Then t.Prec = 38 : t.Scale = 8
        If decl = "TEXT" OrElse decl = "BLOB" Then t.Len = -1
        Return t
    End Function

    Public ReadOnly Property IsString As Boolean
        Get
            Return Kind = "nvarchar"
        End Get
    End Property
    Public ReadOnly Property IsInteger As Boolean
        Get
            Return Kind = "int" OrElse Kind = "bigint" OrElse Kind = "smallint" OrElse Kind = "tinyint" OrElse Kind = "bit"
        End Get
    End Property
    Public ReadOnly Property IsNumber As Boolean
        Get
            Return IsInteger OrElse Kind = "decimal" OrElse Kind = "money" OrElse Kind = "float"
        End Get
    End Property

    ''' <summary>The column declaration SQLite keeps, read back by Parse.</summary>
    Public Function Decl() As String
        Dim l = If(Len < 0 OrElse Len > 4000, "-1", CStr(Math.Max(Len, 1)))
        Select Case Kind
            Case "decimal" : Return If(Name = "numeric", "numeric", "decimal") & "(" & Prec & "," & Scale & ")"
            Case "nvarchar" : Return If(Name = "varchar" OrElse Name = "char" OrElse Name = "nchar", Name, "nvarchar") & "(" & l & ") COLLATE TSQL"
            Case "varbinary" : Return "varbinary(" & l & ")"
            Case Else : Return If(Name = "integer", "int", Name)
        End Select
    End Function
End Class

''' <summary>A T-SQL variable or parameter: its type and its value in stored (SQLite) form.</summary>
Public Class Variable
    Public Name As String
    Public Type As SqlType
    Public Value As Object
    Public IsOutput As Boolean
End Class

''' <summary>A T-SQL error, sent to the client as an ERROR token.</summary>
Public Class SqlError
    Inherits Exception
    Public ReadOnly Number As Integer
    Public ReadOnly Severity As Integer
    Public Sub New(number As Integer, message As String, Optional severity As Integer = 16)
        MyBase.New(message)
        Me.Number = number : Me.Severity = severity
    End Sub
End Class

Public Module Conv
    Public ReadOnly Latin As Encoding = GetLatin()
    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Private ReadOnly DateFormats As String() = {"yyyy-MM-dd HH:mm:ss.fff", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy-MM-dd",
        "yyyy-MM-ddTHH:mm:ss.fff", "yyyy-MM-ddTHH:mm:ss", "yyyyMMdd", "yyyyMMdd HH:mm:ss", "yyyyMMdd HH:mm:ss.fff", "yyyyMMdd HH:mm",
        "MM/dd/yyyy", "MM/dd/yyyy HH:mm:ss", "M/d/yyyy", "M/d/yyyy H:mm:ss", "yyyy/MM/dd", "yyyy.MM.dd", "MM-dd-yyyy", "yyyy-MM-dd HH:mm:ss.fffffff"}

    Private Function GetLatin() As Encoding
        Encoding.RegisterProvider(CodePagesEncodingProvider.Instance)
        Return Encoding.GetEncoding(1252)
    End Function

    Public Function DateText(d As DateTime) As String
        Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", Inv)
    End Function

    Public Function IsDateText(s As String) As Boolean
        Return s.Length = 23 AndAlso s(4) = "-"c AndAlso s(10) = " "c AndAlso s(19) = "."c
    End Function

    ''' <summary>Reads a date from text as T-SQL does, in the given CONVERT style (or any usual form).</summary>
    Public Function ParseDate(s As String, Optional style As Integer = -1) As DateTime
        s = s.Trim()
        Dim datePart = s, timePart = ""
        Dim sp = s.IndexOf(" "c)
        If sp > 0 Then datePart = s.Substring(0, sp) : timePart = s.Substring(sp + 1).Trim()
        Dim fmt As String = Nothing
        Select Case style Mod 100
            Case 3 : fmt = If(style >= 100, "dd/MM/yyyy", "dd/MM/yy")
            Case 4 : fmt = If(style >= 100, "dd.MM.yyyy", "dd.MM.yy")
            Case 5 : fmt = If(style >= 100, "dd-MM-yyyy", "dd-MM-yy")
            Case 1 : fmt = If(style >= 100, "MM/dd/yyyy", "MM/dd/yy")
            Case 2 : fmt = If(style >= 100, "yyyy.MM.dd", "yy.MM.dd")
            Case 12 : fmt = If(style >= 100, "yyyyMMdd", "yyMMdd")
            Case 10 : fmt = If(style >= 100, "MM-dd-yyyy", "MM-dd-yy")
            Case 11 : fmt = If(style >= 100, "yyyy/MM/dd", "yy/MM/dd")
        End Select
        Dim d As DateTime
        If fmt IsNot Nothing AndAlso DateTime.TryParseExact(datePart, {fmt, fmt.Replace("dd", "d").Replace("MM", "M")}, Inv, DateTimeStyles.None, d) Then
            If timePart <> "" Then d = d.Add(TimeSpan.Parse(timePart, Inv))
            Return d
        End If
        If DateTime.TryParseExact(s, DateFormats, Inv, DateTimeStyles.None, d) Then Return d
        If DateTime.TryParse(s, Inv, DateTimeStyles.None, d) Then Return d
        Throw New SqlError(241, "Conversion failed when converting date and/or time from character string.")
    End Function

    ''' <summary>A date as text in a CONVERT style.</summary>
    Public Function FormatDate(d As DateTime, style As Integer) As String
        Dim f As String
        Select Case style
            Case 1 : f = "MM/dd/yy"
            Case 101 : f = "MM/dd/yyyy"
            Case 2 : f = "yy.MM.dd"
            Case 102 : f = "yyyy.MM.dd"
            Case 3 : f = "dd/MM/yy"
            Case 103 : f = "dd/MM/yyyy"
            Case 4 : f = "dd.MM.yy"
            Case 104 : f = "dd.MM.yyyy"
            Case 5 : f = "dd-MM-yy"
            Case 105 : f = "dd-MM-yyyy"
            Case 8, 108 : f = "HH:mm:ss"
            Case 10 : f = "MM-dd-yy"
            Case 110 : f = "MM-dd-yyyy"
            Case 11 : f = "yy/MM/dd"
            Case 111 : f = "yyyy/MM/dd"
            Case 12 : f = "yyMMdd"
            Case 112 : f = "yyyyMMdd"
            Case 14, 114 : f = "HH:mm:ss:fff"
            Case 20, 120 : f = "yyyy-MM-dd HH:mm:ss"
            Case 21, 121, 25 : f = "yyyy-MM-dd HH:mm:ss.fff"
            Case 23 : f = "yyyy-MM-dd"
            Case 126, 127 : f = "yyyy-MM-ddTHH:mm:ss.fff"
            Case Else
                Return d.ToString("MMM ", Inv) & d.Day.ToString().PadLeft(2) & d.ToString(" yyyy ", Inv) &
                    d.ToString("%h", Inv).PadLeft(2) & d.ToString(":mmtt", Inv)
        End Select
        Return d.ToString(f, Inv)
    End Function

    Public Function ToText(v As Object, Optional src As SqlType = Nothing, Optional style As Integer = -1) As String
        If TypeOf v Is String Then
            Dim s = CStr(v)
            If (src Is Nothing OrElse src.Kind = "datetime") AndAlso IsDateText(s) OrElse src IsNot Nothing AndAlso src.Kind = "datetime" AndAlso style >= 0 Then
                If src IsNot Nothing AndAlso src.Kind = "datetime" OrElse style >= 0 Then Return FormatDate(ParseDate(s), style)
            End If
            Return s
        End If
        If TypeOf v Is Double Then
            Dim d = CDbl(v)
            If src IsNot Nothing AndAlso (src.Kind = "decimal" OrElse src.Kind = "money") Then Return d.ToString("F" & If(src.Kind = "money", 2, src.Scale), Inv)
            Return d.ToString("0.###############", Inv)
        End If
        If TypeOf v Is Byte() Then Return Latin.GetString(DirectCast(v, Byte()))
        Return Convert.ToString(v, Inv)
    End Function

    Private Function ToNumber(v As Object) As Double
        If TypeOf v Is String Then
            Dim d As Double
            If Double.TryParse(CStr(v).Trim(), NumberStyles.Float, Inv, d) Then Return d
            Throw New SqlError(245, "Conversion failed when converting the varchar value '" & CStr(v) & "' to a number.")
        End If
        Return Convert.ToDouble(v, Inv)
    End Function

    ''' <summary>Converts a stored value to the stored form of type t (CAST, CONVERT, assignment).</summary>
    Public Function ToType(v As Object, t As SqlType, Optional style As Integer = -1, Optional src As SqlType = Nothing) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull OrElse t Is Nothing Then Return If(TypeOf v Is DBNull, Nothing, v)
        Select Case t.Kind
            Case "int", "bigint", "smallint", "tinyint"
                If TypeOf v Is Long Then Return v
                If TypeOf v Is String Then
                    Dim l As Long
                    If Long.TryParse(CStr(v).Trim(), NumberStyles.Integer, Inv, l) Then Return l
                    If CStr(v).Trim() = "" Then Return 0L ' SQL Server reads an empty string as 0
                    If src IsNot Nothing AndAlso src.Kind = "datetime" OrElse IsDateText(CStr(v)) Then Return CLng((ParseDate(CStr(v)) - New DateTime(1900, 1, 1)).TotalDays)
                    Throw New SqlError(245, "Conversion failed when converting the nvarchar value '" & CStr(v) & "' to data type " & t.Name & ".")
                End If
                Return CLng(Math.Truncate(ToNumber(v)))
            Case "bit"
                If TypeOf v Is String Then
                    Dim s = CStr(v).Trim().ToLowerInvariant()
                    If s = "true" Then Return 1L
                    If s = "false" OrElse s = "" Then Return 0L ' as an empty string read as int
                End If
                Return If(ToNumber(v) <> 0, 1L, 0L)
            Case "decimal", "money"
                Return Math.Round(ToNumber(v), t.Scale, MidpointRounding.AwayFromZero)
            Case "float"
                Return ToNumber(v)
            Case "datetime"
                If TypeOf v Is String Then
                    Dim s = CStr(v)
                    If IsDateText(s) Then Return s
                    Return DateText(ParseDate(s, style))
                End If
                If TypeOf v Is Byte() Then Throw New SqlError(529, "Explicit conversion from data type varbinary to datetime is not allowed.")
                Return DateText(New DateTime(1900, 1, 1).AddDays(ToNumber(v)))
            Case "uniqueidentifier"
                Return Guid.Parse(ToText(v)).ToString().ToUpperInvariant()
            Case "varbinary"
                If TypeOf v Is Byte() Then Return v
                Return Encoding.Unicode.GetBytes(ToText(v))
            Case Else
                Dim s = ToText(v, src, style)
                If t.Len > 0 AndAlso s.Length > t.Len Then s = s.Substring(0, t.Len)
                Return s
        End Select
    End Function

    ''' <summary>T-SQL's + on two values whose types were not known when the statement was translated.</summary>
    Private Function Add(a As Object, b As Object) As Object
        If a Is Nothing OrElse b Is Nothing OrElse TypeOf a Is DBNull OrElse TypeOf b Is DBNull Then Return Nothing
        If TypeOf a Is String AndAlso TypeOf b Is String Then Return CStr(a) & CStr(b)
        If TypeOf a Is Long AndAlso TypeOf b Is Long Then Return CLng(a) + CLng(b)
        Return ToNumber(a) + ToNumber(b)
    End Function

    Private Function DatePartOf(part As String, d As DateTime) As Long
        Select Case part.ToLowerInvariant()
            Case "year", "yy", "yyyy" : Return d.Year
            Case "quarter", "qq", "q" : Return (d.Month + 2) \ 3
            Case "month", "mm", "m" : Return d.Month
            Case "dayofyear", "dy", "y" : Return d.DayOfYear
            Case "day", "dd", "d" : Return d.Day
            Case "week", "wk", "ww" : Return (d.DayOfYear + CInt(New DateTime(d.Year, 1, 1).DayOfWeek) - 1) \ 7 + 1
            Case "weekday", "dw", "w" : Return CInt(d.DayOfWeek) + 1
            Case "hour", "hh" : Return d.Hour
            Case "minute", "mi", "n" : Return d.Minute
            Case "second", "ss", "s" : Return d.Second
            Case "millisecond", "ms" : Return d.Millisecond
        End Select
        Throw New SqlError(155, "'" & part & "' is not a recognized datepart option.")
    End Function

    Private Function DateAdd(part As String, n As Double, d As DateTime) As DateTime
        Dim k = CInt(Math.Truncate(n))
        Select Case part.ToLowerInvariant()
            Case "year", "yy", "yyyy" : Return d.AddYears(k)
            Case "quarter", "qq", "q" : Return d.AddMonths(3 * k)
            Case "month", "mm", "m" : Return d.AddMonths(k)
            Case "day", "dd", "d", "dayofyear", "dy", "y", "weekday", "dw", "w" : Return d.AddDays(k)
            Case "week", "wk", "ww" : Return d.AddDays(7 * k)
            Case "hour", "hh" : Return d.AddHours(k)
            Case "minute", "mi", "n" : Return d.AddMinutes(k)
            Case "second", "ss", "s" : Return d.AddSeconds(k)
            Case "millisecond", "ms" : Return d.AddMilliseconds(k)
        End Select
        Throw New SqlError(155, "'" & part & "' is not a recognized dateadd option.")
    End Function

    Private Function DateDiff(part As String, a As DateTime, b As DateTime) As Long
        Select Case part.ToLowerInvariant()
            Case "year", "yy", "yyyy" : Return b.Year - a.Year
            Case "quarter", "qq", "q" : Return (b.Year - a.Year) * 4 + (b.Month - 1) \ 3 - (a.Month - 1) \ 3
            Case "month", "mm", "m" : Return (b.Year - a.Year) * 12 + b.Month - a.Month
            Case "week", "wk", "ww" : Return CLng(Math.Floor((b.Date.AddDays(-CInt(b.DayOfWeek)) - a.Date.AddDays(-CInt(a.DayOfWeek))).TotalDays / 7))
            Case "hour", "hh" : Return CLng(Math.Floor((b - a.Date.AddHours(a.Hour)).TotalHours))
            Case "minute", "mi", "n" : Return CLng(Math.Floor((New DateTime(b.Year, b.Month, b.Day, b.Hour, b.Minute, 0) - New DateTime(a.Year, a.Month, a.Day, a.Hour, a.Minute, 0)).TotalMinutes))
            Case "second", "ss", "s" : Return CLng((New DateTime(b.Ticks - b.Ticks Mod TimeSpan.TicksPerSecond) - New DateTime(a.Ticks - a.Ticks Mod TimeSpan.TicksPerSecond)).TotalSeconds)
            Case "millisecond", "ms" : Return CLng((b - a).TotalMilliseconds)
            Case Else : Return CLng((b.Date - a.Date).TotalDays)
        End Select
    End Function

    Private Function D(v As Object) As DateTime
        Return ParseDate(CStr(ToType(v, SqlType.Parse("datetime"))))
    End Function

    Private Function IsNull(ParamArray v As Object()) As Boolean
        Return v.Any(Function(x) x Is Nothing OrElse TypeOf x Is DBNull)
    End Function

    ''' <summary>Reads a file on the server (OPENROWSET BULK, fc_FileExists): the path as given, or with / for \.</summary>
    Public Function ServerPath(p As String) As String
        If File.Exists(p) OrElse Not p.Contains("\") Then Return p
        Return p.Replace("\"c, "/"c)
    End Function

    ''' <summary>Puts the T-SQL functions and the TSQL collation on a SQLite connection.</summary>
    Public Sub Register(c As SqliteConnection, s As Session)
        c.CreateCollation("TSQL", Function(a As String, b As String) String.Compare(a.TrimEnd(" "c), b.TrimEnd(" "c), StringComparison.OrdinalIgnoreCase))
        c.CreateFunction("tconv", Function(t As String, v As Object, style As Object, src As String) ToType(v, SqlType.Parse(t), If(IsNull(style), -1, CInt(CLng(style))), SqlType.Parse(src)))
        c.CreateFunction("tgetdate", Function() DateText(DateTime.Now))
        c.CreateFunction("tdateadd", Function(p As String, n As Object, v As Object) If(IsNull(n, v), Nothing, CObj(DateText(DateAdd(p, ToNumber(n), D(v))))))
        c.CreateFunction("tdatediff", Function(p As String, a As Object, b As Object) If(IsNull(a, b), Nothing, CObj(DateDiff(p, D(a), D(b)))))
        c.CreateFunction("tdatepart", Function(p As String, v As Object) If(IsNull(v), Nothing, CObj(DatePartOf(p, D(v)))))
        c.CreateFunction("tdatename", Function(p As String, v As Object) If(IsNull(v), Nothing, CObj(If(p.StartsWith("m", StringComparison.OrdinalIgnoreCase) AndAlso p.Length <= 5 AndAlso p <> "mi", D(v).ToString("MMMM", Inv), If(p.StartsWith("w", StringComparison.OrdinalIgnoreCase) OrElse p = "dw", D(v).DayOfWeek.ToString(), CStr(DatePartOf(p, D(v))))))))
        c.CreateFunction("tlen", Function(v As Object) If(IsNull(v), Nothing, CObj(CLng(ToText(v).TrimEnd(" "c).Length))))
        c.CreateFunction("tright", Function(v As Object, n As Object) If(IsNull(v, n), Nothing, CObj(Right(ToText(v), CInt(Math.Max(0, ToNumber(n)))))))
        c.CreateFunction("tleft", Function(v As Object, n As Object) If(IsNull(v, n), Nothing, CObj(Left(ToText(v), CInt(Math.Max(0, ToNumber(n)))))))
        c.CreateFunction("treplace", Function(v As Object, a As Object, b As Object) If(IsNull(v, a, b), Nothing, CObj(If(ToText(a) = "", ToText(v), ToText(v).Replace(ToText(a), ToText(b), StringComparison.OrdinalIgnoreCase)))))
        c.CreateFunction("tcharindex", Function(a As Object, v As Object) If(IsNull(a, v), Nothing, CObj(CLng(ToText(v).IndexOf(ToText(a), StringComparison.OrdinalIgnoreCase) + 1))))
        c.CreateFunction("tcharindex", Function(a As Object, v As Object, st As Object) If(IsNull(a, v), Nothing, CObj(CLng(ToText(v).IndexOf(ToText(a), Math.Min(ToText(v).Length, Math.Max(0, CInt(ToNumber(st)) - 1)), StringComparison.OrdinalIgnoreCase) + 1))))
        c.CreateFunction("tstr", Function(args As Object()) Str(args))
        c.CreateFunction("tadd", Function(a As Object, b As Object) Add(a, b))
        c.CreateFunction("tfloor", Function(v As Object) If(IsNull(v), Nothing, CObj(If(TypeOf v Is Long, v, Math.Floor(ToNumber(v))))))
        c.CreateFunction("tceiling", Function(v As Object) If(IsNull(v), Nothing, CObj(If(TypeOf v Is Long, v, Math.Ceiling(ToNumber(v))))))
        c.CreateFunction("tpower", Function(a As Object, b As Object) If(IsNull(a, b), Nothing, CObj(Math.Pow(ToNumber(a), ToNumber(b)))))
        c.CreateFunction("tround", Function(v As Object, n As Object) If(IsNull(v, n), Nothing, CObj(If(TypeOf v Is Long AndAlso ToNumber(n) >= 0, v, Math.Round(ToNumber(v) * Math.Pow(10, ToNumber(n)), MidpointRounding.AwayFromZero) / Math.Pow(10, ToNumber(n))))))
        c.CreateFunction("tisnumeric", Function(v As Object) If(IsNull(v), 0L, If(TypeOf v Is String, If(Double.TryParse(CStr(v), NumberStyles.Float, Inv, Nothing), 1L, 0L), 1L)))
        c.CreateFunction("treplicate", Function(v As Object, n As Object) If(IsNull(v, n), Nothing, CObj(String.Concat(Enumerable.Repeat(ToText(v), CInt(Math.Max(0, ToNumber(n))))))))
        c.CreateFunction("tnewid", Function() Guid.NewGuid().ToString().ToUpperInvariant())
        c.CreateFunction("tfile", Function(p As String) ReadServerFile(p))
        c.CreateFunction("tfileexists", Function(p As String) If(p IsNot Nothing AndAlso File.Exists(ServerPath(p)), 1L, 0L))
        c.CreateFunction("tudf", Function(args As Object()) s.CallFunction(CStr(args(0)), args.Skip(1).ToArray()))
    End Sub

    Private Function ReadServerFile(p As String) As Byte()
        If Not File.Exists(ServerPath(p)) Then Throw New SqlError(4860, "Cannot bulk load. The file """ & p & """ does not exist.")
        Return File.ReadAllBytes(ServerPath(p))
    End Function

    ''' <summary>STR(number [, length [, decimals]]): right-aligned, ** when it doesn't fit.</summary>
    Private Function Str(a As Object()) As Object
        If IsNull(a(0)) Then Return Nothing
        Dim len = If(a.Length > 1, CInt(ToNumber(a(1))), 10), dec = If(a.Length > 2, CInt(ToNumber(a(2))), 0)
        Dim s = Math.Round(ToNumber(a(0)), Math.Min(dec, 16), MidpointRounding.AwayFromZero).ToString("F" & Math.Min(dec, 16), Inv)
        If s.Length > len Then Return New String("*"c, len)
        Return s.PadLeft(len)
    End Function
End Module
