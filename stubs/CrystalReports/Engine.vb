' Plain stand-in for the Crystal Reports engine (a report renderer, not to be had here).
' A report keeps what the program gives it: the layout's name, the data source, the parameter values and
' the texts set on the layout's objects. It renders them as plain content: the viewer shows them, its
' Print button prints them through PrintDocument and its Export button writes them to a file.
' No .rpt layout is read: objects and sections are made when the program first asks for them by name.
Imports System.IO
Imports System.Linq
Imports System.Net
Imports System.Text

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits System.ComponentModel.Component

        Friend Nome As String = ""
        Friend Dati As DataSet

        Public ReadOnly Property ParameterFields As New CrystalDecisions.Shared.ParameterFields
        Public ReadOnly Property PrintOptions As New PrintOptions
        Public ReadOnly Property ReportDefinition As New ReportDefinition
        Public ReadOnly Property Subreports As New Subreports
        Public ReadOnly Property SummaryInfo As New SummaryInfo

        ''' <summary>The layout file's name (Windows or Unix path) names the report; the file itself is not read.</summary>
        Public Sub Load(ByVal filename As String)
            Nome = Path.GetFileNameWithoutExtension(filename.Replace("\"c, "/"c))
        End Sub

        ''' <summary>The report keeps its own copy of the data, as the renderer reads it in.</summary>
        Public Sub SetDataSource(ByVal dataSet As DataSet)
            Dati = dataSet.Copy()
        End Sub

        ''' <summary>Releases the report's data.</summary>
        Public Sub Close()
            Dati = Nothing
        End Sub

        ''' <summary>Fails when the report has no data to print.</summary>
        Public Sub VerifyDatabase()
            If Dati Is Nothing Then Throw New InvalidOperationException("The report '" & Titolo & "' has no data source.")
        End Sub

        Public Sub SetParameterValue(ByVal name As String, ByVal value As Object)
            ParameterFields.Obtain(name, "").SetValue(value)
        End Sub

        Public Sub SetParameterValue(ByVal name As String, ByVal value As Object, ByVal subreport As String)
            ParameterFields.Obtain(name, subreport).SetValue(value)
        End Sub

        Friend ReadOnly Property Titolo As String
            Get
                If Not String.IsNullOrEmpty(SummaryInfo.ReportTitle) Then Return SummaryInfo.ReportTitle
                Return Nome
            End Get
        End Property

        ''' <summary>Parameter values (a subreport's prefixed with its name), then the texts set on the layout's objects.</summary>
        Friend Function Valori() As List(Of KeyValuePair(Of String, String))
            Dim r As New List(Of KeyValuePair(Of String, String))
            For Each f As CrystalDecisions.Shared.ParameterField In ParameterFields
                Dim v As String = String.Join(", ", f.CurrentValues.Select(Function(d) Convert.ToString(d.Value)))
                r.Add(New KeyValuePair(Of String, String)(If(f.ReportName = "", f.Name, f.ReportName & ": " & f.Name), v))
            Next
            For Each o As ReportObject In ReportDefinition.ReportObjects.Oggetti.Values
                If TypeOf o Is TextObject AndAlso DirectCast(o, TextObject).Text IsNot Nothing Then
                    r.Add(New KeyValuePair(Of String, String)(o.Name, DirectCast(o, TextObject).Text))
                End If
            Next
            Return r
        End Function

        Private Function Tabelle() As IEnumerable(Of DataTable)
            If Dati Is Nothing Then Return New DataTable() {}
            Return Dati.Tables.Cast(Of DataTable)()
        End Function

        ''' <summary>The report as text lines: title, values, then each table in columns.</summary>
        Friend Function Righe() As List(Of String)
            Dim r As New List(Of String) From {Titolo, ""}
            For Each v In Valori()
                r.Add(v.Key & ": " & v.Value)
            Next
            For Each t As DataTable In Tabelle()
                Dim larghezze As Integer() = t.Columns.Cast(Of DataColumn)().Select(Function(c) Math.Min(40, Math.Max(c.ColumnName.Length, t.Rows.Cast(Of DataRow)().Select(Function(dr) Convert.ToString(dr(c)).Length).DefaultIfEmpty(0).Max()))).ToArray()
                r.Add("")
                r.Add(t.TableName)
                r.Add(String.Join(" ", t.Columns.Cast(Of DataColumn)().Select(Function(c, i) Colonna(c.ColumnName, larghezze(i)))))
                For Each dr As DataRow In t.Rows
                    r.Add(String.Join(" ", dr.ItemArray.Select(Function(o, i) Colonna(Convert.ToString(o), larghezze(i)))))
                Next
            Next
            Return r
        End Function

        Private Shared Function Colonna(ByVal s As String, ByVal larghezza As Integer) As String
            s = s.Replace(vbCr, " ").Replace(vbLf, " ")
            If s.Length > larghezza Then Return s.Substring(0, larghezza)
            Return s.PadRight(larghezza)
        End Function

        ''' <summary>Writes the report to the file: HTML for .htm/.html, CSV (list separator of the culture) for .csv, else text.</summary>
        Friend Sub Esporta(ByVal file As String)
            Select Case Path.GetExtension(file).ToLowerInvariant()
                Case ".htm", ".html"
                    IO.File.WriteAllText(file, Html(), Encoding.UTF8)
                Case ".csv"
                    IO.File.WriteAllText(file, Csv(), Encoding.UTF8)
                Case Else
                    IO.File.WriteAllLines(file, Righe(), Encoding.UTF8)
            End Select
        End Sub

        Private Function Html() As String
            Dim sb As New StringBuilder("<html><head><meta charset=""utf-8""><title>")
            sb.Append(WebUtility.HtmlEncode(Titolo)).Append("</title></head><body><h1>").Append(WebUtility.HtmlEncode(Titolo)).Append("</h1><table>")
            For Each v In Valori()
                sb.Append("<tr><th align=""left"">").Append(WebUtility.HtmlEncode(v.Key)).Append("</th><td>").Append(WebUtility.HtmlEncode(v.Value)).Append("</td></tr>")
            Next
            sb.Append("</table>")
            For Each t As DataTable In Tabelle()
                sb.Append("<h2>").Append(WebUtility.HtmlEncode(t.TableName)).Append("</h2><table border=""1""><tr>")
                For Each c As DataColumn In t.Columns
                    sb.Append("<th>").Append(WebUtility.HtmlEncode(c.ColumnName)).Append("</th>")
                Next
                sb.Append("</tr>")
                For Each dr As DataRow In t.Rows
                    sb.Append("<tr>")
                    For Each o As Object In dr.ItemArray
                        sb.Append("<td>").Append(WebUtility.HtmlEncode(Convert.ToString(o))).Append("</td>")
                    Next
                    sb.Append("</tr>")
                Next
                sb.Append("</table>")
            Next
            Return sb.Append("</body></html>").ToString()
        End Function

        Private Function Csv() As String
            Dim sep As String = Globalization.CultureInfo.CurrentCulture.TextInfo.ListSeparator
            Dim campo = Function(s As String) If(s.Contains(sep) OrElse s.Contains("""") OrElse s.Contains(vbLf), """" & s.Replace("""", """""") & """", s)
            Dim sb As New StringBuilder
            sb.AppendLine(campo(Titolo))
            For Each v In Valori()
                sb.AppendLine(campo(v.Key) & sep & campo(v.Value))
            Next
            For Each t As DataTable In Tabelle()
                sb.AppendLine().AppendLine(campo(t.TableName))
                sb.AppendLine(String.Join(sep, t.Columns.Cast(Of DataColumn)().Select(Function(c) campo(c.ColumnName))))
                For Each dr As DataRow In t.Rows
                    sb.AppendLine(String.Join(sep, dr.ItemArray.Select(Function(o) campo(Convert.ToString(o)))))
                Next
            Next
            Return sb.ToString()
        End Function

        ''' <summary>Prints the text of the report, page after page, on the printer of settings.</summary>
        Friend Sub Stampa(ByVal settings As Printing.PrinterSettings)
            Dim righe As List(Of String) = Me.Righe()
            Dim i As Integer = 0
            Using doc As New Printing.PrintDocument, carattere As New Font("Courier New", 8)
                doc.DocumentName = Titolo
                doc.PrinterSettings = settings
                AddHandler doc.PrintPage, Sub(s As Object, e As Printing.PrintPageEventArgs)
                                              Dim y As Single = e.MarginBounds.Top
                                              Dim h As Single = carattere.GetHeight(e.Graphics)
                                              Do While i < righe.Count AndAlso y + h <= e.MarginBounds.Bottom
                                                  e.Graphics.DrawString(righe(i), carattere, Brushes.Black, e.MarginBounds.Left, y)
                                                  y += h
                                                  i += 1
                                              Loop
                                              e.HasMorePages = i < righe.Count
                                          End Sub
                doc.Print()
            End Using
        End Sub
    End Class

    ''' <summary>Base of the typed reports made from a layout: ResourceName is that layout and names the report.</summary>
    Public Class ReportClass
        Inherits ReportDocument

        Public Property ResourceName As String
            Get
                Return Nome
            End Get
            Set(ByVal value As String)
                Load(value)
            End Set
        End Property
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property ReportObjects As New ReportObjects
        Public ReadOnly Property Sections As Sections

        Public Sub New()
            Sections = New Sections(ReportObjects)
        End Sub
    End Class

    ''' <summary>The layout's objects by name. An object is made on first use: a "Box..." name gives a box, any other a text.</summary>
    Public Class ReportObjects
        Friend ReadOnly Oggetti As New Dictionary(Of String, ReportObject)(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(ByVal name As String) As ReportObject
            Get
                Dim o As ReportObject = Nothing
                If Not Oggetti.TryGetValue(name, o) Then
                    o = If(name.StartsWith("Box", StringComparison.OrdinalIgnoreCase), New BoxObject, New TextObject)
                    o.Name = name
                    Oggetti.Add(name, o)
                End If
                Return o
            End Get
        End Property
    End Class

    Public Class ReportObject
        Friend Name As String
        Public Property Width As Integer
        Public ReadOnly Property ObjectFormat As New ObjectFormat
    End Class

    Public Class TextObject
        Inherits ReportObject
        Friend Carattere As Font
        Public Property Text As String
        Public Property Color As Color

        Public Sub ApplyFont(ByVal font As Font)
            Carattere = font
        End Sub
    End Class

    Public Class BoxObject
        Inherits ReportObject
        Public Property FillColor As Color
        Public Property LineThickness As Integer
        Public Property Top As Integer
    End Class

    Public Class ObjectFormat
        Public Property EnableSuppress As Boolean
    End Class

    ''' <summary>The layout's sections by name, made on first use; all share the report's objects, which are unique by name.</summary>
    Public Class Sections
        Private ReadOnly oggetti As ReportObjects
        Private ReadOnly sezioni As New Dictionary(Of String, Section)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(ByVal oggetti As ReportObjects)
            Me.oggetti = oggetti
        End Sub

        Default Public ReadOnly Property Item(ByVal name As String) As Section
            Get
                Dim s As Section = Nothing
                If Not sezioni.TryGetValue(name, s) Then
                    s = New Section(oggetti)
                    sezioni.Add(name, s)
                End If
                Return s
            End Get
        End Property
    End Class

    Public Class Section
        Public ReadOnly Property ReportObjects As ReportObjects
        Public ReadOnly Property SectionFormat As New SectionFormat

        Friend Sub New(ByVal oggetti As ReportObjects)
            ReportObjects = oggetti
        End Sub
    End Class

    Public Class SectionFormat
        Public Property EnableNewPageBefore As Boolean
        Public Property EnableSuppress As Boolean
    End Class

    ''' <summary>The printer the viewer's Print button starts from.</summary>
    Public Class PrintOptions
        Public Property PrinterName As String
    End Class

    ''' <summary>Subreports by position, made on first use.</summary>
    Public Class Subreports
        Private ReadOnly lista As New List(Of ReportDocument)

        Default Public ReadOnly Property Item(ByVal index As Integer) As ReportDocument
            Get
                Do While lista.Count <= index
                    lista.Add(New ReportDocument)
                Loop
                Return lista(index)
            End Get
        End Property
    End Class

    Public Class SummaryInfo
        Public Property ReportTitle As String
    End Class

End Namespace
