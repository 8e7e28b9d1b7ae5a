' Stand-in for the Janus GridEX grid (not to be had here), built on WinForms: prints a grid's visible columns
' and rows through PrintDocument (page header and footer texts, column headers, cell texts as the grid formats
' them, cell colours without the selection's). Columns are fitted to the page width (FitPageWidth) or keep their
' widths, those past the page's width going on the following pages (SizingColumns).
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
        Private mBands As List(Of List(Of Integer))
        Private mWidths As List(Of Single)
        Private mBand As Integer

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
            mBand = 0
            mBands = Nothing
            mRows = If(GridEX Is Nothing, New List(Of GridEXRow), GridEX.PrintableRows(PrintCollapsedRows, PrintHierarchical))
            mColumns = If(GridEX Is Nothing, New List(Of GridEXColumn), GridEX.RootTable.Columns.Shown())
            MyBase.OnBeginPrint(e)
        End Sub

        Protected Overrides Sub OnPrintPage(e As PrintPageEventArgs)
            mPage += 1
            MyBase.OnPrintPage(e)
            If e.Cancel Then Return
            Dim g As Graphics = e.Graphics
            ' the margins within the page as it is printed (Mono's landscape margin bounds lie across a portrait page)
            Dim m As Margins = e.PageSettings.Margins
            Dim area As New Rectangle(e.PageBounds.Left + m.Left, e.PageBounds.Top + m.Top, e.PageBounds.Width - m.Left - m.Right, e.PageBounds.Height - m.Top - m.Bottom)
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

            If mBands Is Nothing Then MakeBands(g, bold, area.Width)
            ' this page's columns: those of the current band, at their widths
            Dim band As List(Of Integer) = mBands(mBand)
            Dim widths As List(Of Single) = band.Select(Function(i) mWidths(i)).ToList()
            Dim total As Single = widths.Sum()
            Dim lineH As Single = font.GetHeight(g) + 4
            Dim y As Single = area.Top
            Dim cellFormat As New StringFormat(StringFormatFlags.NoWrap) With {.Trimming = StringTrimming.EllipsisCharacter, .LineAlignment = StringAlignment.Center}

            ' Column headers.
            Dim x As Single = area.Left
            For b As Integer = 0 To band.Count - 1
                Dim c As GridEXColumn = mColumns(band(b))
                Dim r As New RectangleF(x, y, widths(b), lineH)
                g.FillRectangle(Brushes.Gainsboro, r)
                g.DrawRectangle(Pens.Gray, r.X, r.Y, r.Width, r.Height)
                g.DrawString(If(c.Caption, c.Key), bold, Brushes.Black, New RectangleF(r.X + 2, r.Y, r.Width - 4, r.Height), cellFormat)
                x += widths(b)
            Next
            y += lineH

            While mNext < mRows.Count AndAlso y + lineH <= area.Bottom
                Dim row As GridEXRow = mRows(mNext)
                x = area.Left
                Dim indent As Single = If(row.Table IsNot GridEX.RootTable, 16, 0)
                If row.RowType = RowType.GroupHeader Then
                    Dim r As New RectangleF(area.Left, y, total * area.Width / Math.Max(total, area.Width), lineH)
                    g.FillRectangle(Brushes.WhiteSmoke, r)
                    g.DrawString(GridEX.DisplayText(row, mColumns(band(0)), True), bold, Brushes.Black, New RectangleF(r.X + 2, r.Y, area.Width - 4, r.Height), cellFormat)
                ElseIf row.Table IsNot GridEX.RootTable Then
                    ' A child record: its own columns in one line under the parent.
                    Dim parts As New List(Of String)
                    For Each c As GridEXColumn In row.Table.Columns.Shown()
                        parts.Add(If(c.Caption, c.Key) & ": " & GridEX.DisplayText(row, c, False))
                    Next
                    g.DrawString(String.Join("   ", parts), font, Brushes.Black, New RectangleF(area.Left + indent, y, area.Width - indent, lineH), cellFormat)
                Else
                    GridEX.RaiseFormattingRow(row)
                    For k As Integer = 0 To band.Count - 1
                        Dim i As Integer = band(k)
                        Dim r As New RectangleF(x, y, widths(k), lineH)
                        Dim style As New DataGridViewCellStyle() With {.BackColor = Color.White, .ForeColor = Color.Black, .Font = font}
                        GridEX.ApplyStyles(row, mColumns(i), style, True)
                        Dim sfondo As Boolean = PrintCellBackground AndAlso style.BackColor <> Color.White
                        If sfondo Then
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
                        ' a light text meant for a background that isn't printed prints black
                        Dim testo As Color = If(style.ForeColor.IsEmpty OrElse (Not sfondo AndAlso style.ForeColor.GetBrightness() > 0.8F), Color.Black, style.ForeColor)
                        Using fb As New SolidBrush(testo)
                            g.DrawString(GridEX.DisplayText(row, mColumns(i), k = 0), If(style.Font, font), fb, New RectangleF(r.X + 2, r.Y, r.Width - 4, r.Height), cf)
                        End Using
                        x += widths(k)
                    Next
                End If
                y += lineH
                mNext += 1
            End While
            ' the rows done, the next band of columns starts on a new page
            If mNext >= mRows.Count AndAlso mBand < mBands.Count - 1 Then
                mBand += 1
                mNext = 0
            End If
            e.HasMorePages = mNext < mRows.Count
        End Sub

        ''' <summary>Column widths (the grid's, widened to the caption and the texts printed) and the bands of columns
        ''' each page shows: one band fitted to the page width, or with SizingColumns the columns at their widths, as
        ''' many as a page takes.</summary>
        Private Sub MakeBands(g As Graphics, bold As Font, pageWidth As Single)
            mWidths = New List(Of Single)
            Dim font As Font = GridEX.Font
            For Each c As GridEXColumn In mColumns
                Dim w As Single = Math.Max(GridEX.ShownWidth(c), g.MeasureString(If(c.Caption, c.Key), bold).Width + 8)
                For Each row As GridEXRow In mRows
                    If row.RowType = RowType.Record AndAlso row.Table Is GridEX.RootTable Then w = Math.Max(w, g.MeasureString(GridEX.DisplayText(row, c, False), font).Width + 8)
                Next
                mWidths.Add(Math.Min(w, pageWidth))
            Next
            mBands = New List(Of List(Of Integer)) From {New List(Of Integer)}
            Dim used As Single = 0
            For i As Integer = 0 To mColumns.Count - 1
                If FitColumns = FitColumnsMode.SizingColumns AndAlso used + mWidths(i) > pageWidth AndAlso mBands.Last().Count > 0 Then
                    mBands.Add(New List(Of Integer))
                    used = 0
                End If
                mBands.Last().Add(i)
                used += mWidths(i)
            Next
            If FitColumns <> FitColumnsMode.SizingColumns Then
                Dim total As Single = mWidths.Sum()
                For i As Integer = 0 To mWidths.Count - 1
                    mWidths(i) = mWidths(i) * pageWidth / total
                Next
            End If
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
