' Stand-in for the Janus GridEX grid (not to be had here), built on WinForms: prints a grid's visible columns
' and rows through PrintDocument (page header and footer texts, column headers, cell texts and colours).
' PrintPage is raised before each page is drawn, with Page already set to that page's number.

Imports System.Drawing.Printing
Imports System.Linq

Namespace Janus.Windows.GridEX

    Public Class GridEXPrintDocument
        Inherits PrintDocument

        Private mRows As List(Of GridEXRow)
        Private mColumns As List(Of GridEXColumn)
        Private mNext As Integer
        Private mPage As Integer

        Public Property GridEX As GridEX
        Public Property FitColumns As FitColumnsMode = FitColumnsMode.FitPageWidth
        Public Property HeaderDistance As Integer = 40
        Public Property FooterDistance As Integer = 40
        Public Property PageHeaderCenter As String
        Public Property PageFooterCenter As String
        Public ReadOnly Property PageFooterFormatStyle As New GridEXFormatStyle()
        Public Property PrintCellBackground As Boolean = True
        Public Property PrintCollapsedRows As Boolean = True
        Public Property PrintHierarchical As Boolean

        ''' <summary>Number of the page being printed (1 for the first).</summary>
        Public ReadOnly Property Page As Integer
            Get
                Return mPage
            End Get
        End Property

        Protected Overrides Sub OnBeginPrint(e As PrintEventArgs)
            mPage = 0
            mNext = 0
            mRows = If(GridEX Is Nothing, New List(Of GridEXRow), GridEX.PrintableRows(PrintCollapsedRows, PrintHierarchical))
            mColumns = If(GridEX Is Nothing, New List(Of GridEXColumn), GridEX.RootTable.Columns.Shown())
            MyBase.OnBeginPrint(e)
        End Sub

        Protected Overrides Sub OnPrintPage(e As PrintPageEventArgs)
            mPage += 1
            MyBase.OnPrintPage(e)
            If e.Cancel Then Return
            Dim g As Graphics = e.Graphics
            Dim area As Rectangle = e.MarginBounds
            Dim font As Font = If(GridEX IsNot Nothing, GridEX.Font, SystemFonts.DefaultFont)
            Dim bold As New Font(font, FontStyle.Bold)
            Dim centre As New StringFormat() With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
            If Not String.IsNullOrEmpty(PageHeaderCenter) Then
                g.DrawString(PageHeaderCenter, bold, Brushes.Black, New RectangleF(area.Left, e.PageBounds.Top + HeaderDistance - bold.Height, area.Width, bold.Height * 2), centre)
            End If
            If Not String.IsNullOrEmpty(PageFooterCenter) Then
                Dim ff As Font = If(PageFooterFormatStyle.Font, font)
                g.DrawString(PageFooterCenter, ff, Brushes.Black, New RectangleF(area.Left, e.PageBounds.Bottom - FooterDistance - ff.Height, area.Width, ff.Height * 2), centre)
            End If
            If mColumns.Count = 0 Then
                e.HasMorePages = False
                Return
            End If

            ' Column widths: the grid's, scaled to the page width when asked or when wider than the page.
            Dim widths As New List(Of Single)
            For Each c As GridEXColumn In mColumns
                Dim w As Single = GridEX.ShownWidth(c)
                If w <= 0 Then w = Math.Max(g.MeasureString(If(c.Caption, c.Key), bold).Width + 8, 60)
                widths.Add(w)
            Next
            Dim total As Single = widths.Sum()
            If FitColumns <> FitColumnsMode.SizingColumns OrElse total > area.Width Then
                For i As Integer = 0 To widths.Count - 1
                    widths(i) = widths(i) * area.Width / total
                Next
            End If
            Dim lineH As Single = font.GetHeight(g) + 4
            Dim y As Single = area.Top
            Dim cellFormat As New StringFormat(StringFormatFlags.NoWrap) With {.Trimming = StringTrimming.EllipsisCharacter, .LineAlignment = StringAlignment.Center}

            ' Column headers.
            Dim x As Single = area.Left
            For i As Integer = 0 To mColumns.Count - 1
                Dim r As New RectangleF(x, y, widths(i), lineH)
                g.FillRectangle(Brushes.Gainsboro, r)
                g.DrawRectangle(Pens.Gray, r.X, r.Y, r.Width, r.Height)
                g.DrawString(If(mColumns(i).Caption, mColumns(i).Key), bold, Brushes.Black, New RectangleF(r.X + 2, r.Y, r.Width - 4, r.Height), cellFormat)
                x += widths(i)
            Next
            y += lineH

            While mNext < mRows.Count AndAlso y + lineH <= area.Bottom
                Dim row As GridEXRow = mRows(mNext)
                x = area.Left
                Dim indent As Single = If(row.Table IsNot GridEX.RootTable, 16, 0)
                If row.RowType = RowType.GroupHeader Then
                    Dim r As New RectangleF(area.Left, y, total * area.Width / Math.Max(total, area.Width), lineH)
                    g.FillRectangle(Brushes.WhiteSmoke, r)
                    g.DrawString(GridEX.DisplayText(row, mColumns(0), True), bold, Brushes.Black, New RectangleF(r.X + 2, r.Y, area.Width - 4, r.Height), cellFormat)
                ElseIf row.Table IsNot GridEX.RootTable Then
                    ' A child record: its own columns in one line under the parent.
                    Dim parts As New List(Of String)
                    For Each c As GridEXColumn In row.Table.Columns.Shown()
                        parts.Add(If(c.Caption, c.Key) & ": " & GridEX.DisplayText(row, c, False))
                    Next
                    g.DrawString(String.Join("   ", parts), font, Brushes.Black, New RectangleF(area.Left + indent, y, area.Width - indent, lineH), cellFormat)
                Else
                    GridEX.RaiseFormattingRow(row)
                    For i As Integer = 0 To mColumns.Count - 1
                        Dim r As New RectangleF(x, y, widths(i), lineH)
                        Dim style As New DataGridViewCellStyle() With {.BackColor = Color.White, .ForeColor = Color.Black, .Font = font}
                        GridEX.ApplyStyles(row, mColumns(i), style)
                        If PrintCellBackground AndAlso style.BackColor <> Color.White Then
                            Using b As New SolidBrush(style.BackColor)
                                g.FillRectangle(b, r)
                            End Using
                        End If
                        g.DrawRectangle(Pens.LightGray, r.X, r.Y, r.Width, r.Height)
                        Dim cf As New StringFormat(cellFormat)
                        If style.Alignment = DataGridViewContentAlignment.MiddleRight OrElse (style.Alignment = DataGridViewContentAlignment.NotSet AndAlso IsNumericColumn(mColumns(i))) Then
                            cf.Alignment = StringAlignment.Far
                        ElseIf style.Alignment = DataGridViewContentAlignment.MiddleCenter Then
                            cf.Alignment = StringAlignment.Center
                        End If
                        Using fb As New SolidBrush(If(style.ForeColor.IsEmpty, Color.Black, style.ForeColor))
                            g.DrawString(GridEX.DisplayText(row, mColumns(i), i = 0), If(style.Font, font), fb, New RectangleF(r.X + 2, r.Y, r.Width - 4, r.Height), cf)
                        End Using
                        x += widths(i)
                    Next
                End If
                y += lineH
                mNext += 1
            End While
            e.HasMorePages = mNext < mRows.Count
        End Sub

        Private Shared Function IsNumericColumn(c As GridEXColumn) As Boolean
            Select Case c.DataTypeCode
                Case TypeCode.Decimal, TypeCode.Double, TypeCode.Single, TypeCode.Int16, TypeCode.Int32, TypeCode.Int64, TypeCode.Byte
                    Return True
            End Select
            Return False
        End Function
    End Class

End Namespace
