' Stand-in for the Janus GridEX grid (not to be had here), built on WinForms: exports a grid's visible columns
' and rows to an Excel XML (SpreadsheetML 2003) workbook: one worksheet, an optional header row, numbers and
' dates typed as such, row colours when format styles are included, child records under their parent.

Imports System.ComponentModel
Imports System.IO
Imports System.Xml

Namespace Janus.Windows.GridEX.Export

    Public Class GridEXExporter
        Inherits Component

        Private Const Ss As String = "urn:schemas-microsoft-com:office:spreadsheet"

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property GridEX As Janus.Windows.GridEX.GridEX
        ''' <summary>
        ''' ExportMode is never read in this stub, so Export writes the rows from PrintableRows even
        ''' when SelectedRows is set, unlike Janus, which then exports only the selected rows.
        ''' </summary>
        Public Property ExportMode As ExportMode = ExportMode.AllRows
        Public Property IncludeChildTables As Boolean
        Public Property IncludeCollapsedRows As Boolean = True
        Public Property IncludeFormatStyle As Boolean = True
        Public Property IncludeHeaders As Boolean = True
        Public Property SheetName As String

        Public Sub Export(stream As FileStream)
            If GridEX Is Nothing Then Throw New InvalidOperationException("GridEX is not set.")
            Dim columns As List(Of GridEXColumn) = GridEX.RootTable.Columns.Shown()
            Dim rows As List(Of GridEXRow) = GridEX.PrintableRows(IncludeCollapsedRows, IncludeChildTables)
            Dim styles As New List(Of Color)
            Dim settings As New XmlWriterSettings() With {.Indent = True, .Encoding = New Text.UTF8Encoding(False), .CloseOutput = False}
            Using w As XmlWriter = XmlWriter.Create(stream, settings)
                w.WriteStartDocument()
                w.WriteProcessingInstruction("mso-application", "progid=""Excel.Sheet""")
                w.WriteStartElement("", "Workbook", Ss)
                w.WriteAttributeString("xmlns", "ss", Nothing, Ss)

                ' Row colours used by the rows are collected first: SpreadsheetML styles come before the sheet.
                Dim rowColour As New Dictionary(Of GridEXRow, Integer)
                If IncludeFormatStyle Then
                    For Each r As GridEXRow In rows
                        If r.RowType <> RowType.Record OrElse r.Table IsNot GridEX.RootTable Then Continue For
                        GridEX.RaiseFormattingRow(r)
                        Dim c As Color = GridEX.GetRowFormatStyle(r).BackColor
                        If c.IsEmpty OrElse c.ToArgb() = Color.White.ToArgb() Then Continue For
                        Dim i As Integer = styles.FindIndex(Function(x) x.ToArgb() = c.ToArgb())
                        If i < 0 Then styles.Add(c) : i = styles.Count - 1
                        rowColour(r) = i
                    Next
                End If
                w.WriteStartElement("", "Styles", Ss)
                WriteStyle(w, "h", True, Color.Empty, Nothing)
                WriteStyle(w, "d", False, Color.Empty, "Short Date")
                WriteStyle(w, "g", True, Color.Empty, Nothing)
                For i As Integer = 0 To styles.Count - 1
                    WriteStyle(w, "c" & i.ToString(), False, styles(i), Nothing)
                Next
                w.WriteEndElement()

                w.WriteStartElement("", "Worksheet", Ss)
                w.WriteAttributeString("ss", "Name", Ss, SafeSheetName())
                w.WriteStartElement("", "Table", Ss)
                If IncludeHeaders Then
                    w.WriteStartElement("", "Row", Ss)
                    For Each c As GridEXColumn In columns
                        WriteCell(w, If(c.Caption, c.Key), "h")
                    Next
                    w.WriteEndElement()
                End If
                For Each r As GridEXRow In rows
                    w.WriteStartElement("", "Row", Ss)
                    If r.RowType = RowType.GroupHeader Then
                        WriteCell(w, GridEX.DisplayText(r, columns(0), True), "g")
                    ElseIf r.Table IsNot GridEX.RootTable Then
                        ' A child record: an empty first cell, then its own columns as "caption: value".
                        WriteCell(w, "", Nothing)
                        For Each c As GridEXColumn In r.Table.Columns.Shown()
                            WriteValue(w, r, c, Nothing)
                        Next
                    Else
                        Dim colour As Integer = -1
                        rowColour.TryGetValue(r, colour)
                        For Each c As GridEXColumn In columns
                            WriteValue(w, r, c, If(rowColour.ContainsKey(r), "c" & colour.ToString(), Nothing))
                        Next
                    End If
                    w.WriteEndElement()
                Next
                w.WriteEndElement()
                w.WriteEndElement()
                w.WriteEndElement()
                w.WriteEndDocument()
            End Using
            stream.Flush()
        End Sub

        Private Function SafeSheetName() As String
            Dim n As String = If(String.IsNullOrEmpty(SheetName), "Sheet1", SheetName)
            For Each ch As Char In ":\/?*[]"
                n = n.Replace(ch, "_"c)
            Next
            Return If(n.Length > 31, n.Substring(0, 31), n)
        End Function

        Private Shared Sub WriteStyle(w As XmlWriter, id As String, bold As Boolean, back As Color, numberFormat As String)
            w.WriteStartElement("", "Style", Ss)
            w.WriteAttributeString("ss", "ID", Ss, id)
            If bold Then
                w.WriteStartElement("", "Font", Ss)
                w.WriteAttributeString("ss", "Bold", Ss, "1")
                w.WriteEndElement()
            End If
            If Not back.IsEmpty Then
                w.WriteStartElement("", "Interior", Ss)
                w.WriteAttributeString("ss", "Color", Ss, "#" & (back.ToArgb() And &HFFFFFF).ToString("X6"))
                w.WriteAttributeString("ss", "Pattern", Ss, "Solid")
                w.WriteEndElement()
            End If
            If numberFormat IsNot Nothing Then
                w.WriteStartElement("", "NumberFormat", Ss)
                w.WriteAttributeString("ss", "Format", Ss, numberFormat)
                w.WriteEndElement()
            End If
            w.WriteEndElement()
        End Sub

        ''' <summary>A cell with the row's value: a number or a date when it is one and shows as itself, else the text shown.</summary>
        Private Sub WriteValue(w As XmlWriter, r As GridEXRow, c As GridEXColumn, style As String)
            Dim v As Object = r.GetCellValue(c)
            Dim shown As String = GridEX.DisplayText(r, c, False)
            Dim plain As String = If(v Is Nothing OrElse IsDBNull(v), "", v.ToString())
            Dim overridden As Boolean = r.Texts.ContainsKey(c) OrElse (c.ListValues IsNot Nothing AndAlso shown <> plain)
            If Not overridden AndAlso v IsNot Nothing AndAlso Not IsDBNull(v) Then
                Select Case Type.GetTypeCode(v.GetType())
                    Case TypeCode.Byte, TypeCode.Int16, TypeCode.Int32, TypeCode.Int64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal,
                         TypeCode.UInt16, TypeCode.UInt32, TypeCode.UInt64, TypeCode.SByte
                        WriteCell(w, Convert.ToString(v, Globalization.CultureInfo.InvariantCulture), style, "Number")
                        Return
                    Case TypeCode.Boolean
                        WriteCell(w, If(CBool(v), "1", "0"), style, "Boolean")
                        Return
                    Case TypeCode.DateTime
                        WriteCell(w, CDate(v).ToString("yyyy-MM-ddTHH:mm:ss", Globalization.CultureInfo.InvariantCulture), "d", "DateTime")
                        Return
                End Select
            End If
            WriteCell(w, shown, style)
        End Sub

        Private Shared Sub WriteCell(w As XmlWriter, text As String, style As String, Optional type As String = "String")
            w.WriteStartElement("", "Cell", Ss)
            If style IsNot Nothing Then w.WriteAttributeString("ss", "StyleID", Ss, style)
            w.WriteStartElement("", "Data", Ss)
            w.WriteAttributeString("ss", "Type", Ss, type)
            w.WriteString(If(text, ""))
            w.WriteEndElement()
            w.WriteEndElement()
        End Sub
    End Class

End Namespace
