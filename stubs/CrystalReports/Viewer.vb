' Plain stand-in for the Crystal Reports viewer control (part of a renderer not to be had here).
' It shows what the report would print: its parameter values and set texts in a list above, and each
' table of its data source in a grid of its own tab. Its toolbar prints the report (print dialog, then
' PrintDocument) and exports it to a file (HTML, CSV or text, by the extension chosen).
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.Windows.Forms

    ''' <summary>
    ''' Only None is defined here, while the library's ToolPanelViewType also has GroupTree and
    ''' ParameterPanel.
    ''' </summary>
    Public Enum ToolPanelViewType
        None
    End Enum

    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly barra As New ToolStrip
        Private ReadOnly btnStampa As New ToolStripButton("Stampa")
        Private ReadOnly btnEsporta As New ToolStripButton("Esporta")
        Private ReadOnly btnAggiorna As New ToolStripButton("Aggiorna")
        Private ReadOnly lblTitolo As New ToolStripLabel
        Private ReadOnly divisore As New SplitContainer With {.Dock = DockStyle.Fill, .Orientation = Orientation.Horizontal, .FixedPanel = FixedPanel.Panel1}
        Private ReadOnly grdValori As DataGridView = NuovaGriglia()
        Private ReadOnly schede As New TabControl With {.Dock = DockStyle.Fill}
        Private ReadOnly stato As New StatusStrip
        Private ReadOnly lblStato As New ToolStripStatusLabel
        Private mReport As ReportDocument
        Private mParametri As ParameterFields
        Private mZoom As Integer = 100
        Private mStatusBar As Boolean = True

        ''' <summary>
        ''' ActiveViewIndex and the display and show properties down to ToolPanelView are only
        ''' stored in this stub and change nothing on screen. In the library's viewer they switch
        ''' the group tree, the background edge, the tool panel and toolbar buttons such as close,
        ''' go to page and text search.
        ''' </summary>
        Public Property ActiveViewIndex As Integer
        Public Property DisplayBackgroundEdge As Boolean
        Public Property DisplayGroupTree As Boolean
        Public Property ShowCloseButton As Boolean
        Public Property ShowGotoPageButton As Boolean
        Public Property ShowGroupTreeButton As Boolean
        Public Property ShowParameterPanelButton As Boolean
        Public Property ShowTextSearchButton As Boolean
        Public Property ToolPanelView As ToolPanelViewType

        Public Sub New()
            barra.Items.AddRange(New ToolStripItem() {btnStampa, btnEsporta, btnAggiorna, New ToolStripSeparator, lblTitolo})
            stato.Items.Add(lblStato)
            divisore.Panel1.Controls.Add(grdValori)
            divisore.Panel2.Controls.Add(schede)
            Controls.Add(divisore)
            Controls.Add(barra)
            Controls.Add(stato)
            AddHandler btnStampa.Click, AddressOf Stampa
            AddHandler btnEsporta.Click, AddressOf Esporta
            AddHandler btnAggiorna.Click, Sub() RefreshReport()
            AddHandler divisore.SizeChanged, Sub() Dividi()
            grdValori.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            Mostra()
        End Sub

        Public Property ReportSource As ReportDocument
            Get
                Return mReport
            End Get
            Set(ByVal value As ReportDocument)
                mReport = value
                Mostra()
            End Set
        End Property

        ''' <summary>Parameter values handed to the report shown.</summary>
        Public Property ParameterFieldInfo As ParameterFields
            Get
                Return mParametri
            End Get
            Set(ByVal value As ParameterFields)
                mParametri = value
                Mostra()
            End Set
        End Property

        Public Property DisplayStatusBar As Boolean
            Get
                Return mStatusBar
            End Get
            Set(ByVal value As Boolean)
                mStatusBar = value
                stato.Visible = value
            End Set
        End Property

        Public Property ShowRefreshButton As Boolean
            Get
                Return btnAggiorna.Available
            End Get
            Set(ByVal value As Boolean)
                btnAggiorna.Available = value
            End Set
        End Property

        Public Sub RefreshReport()
            Mostra()
        End Sub

        ''' <summary>Scales the text of the grids to percent of its size.</summary>
        Public Sub Zoom(ByVal percent As Integer)
            ' Every value is taken as a percent of the grids' font size, so 1 and 2 give a tiny
            ' font. The library's Zoom reads 1 as page width and 2 as whole page.
            mZoom = percent
            Mostra()
        End Sub

        ' A page here is a screenful of rows of the table shown.
        Public Sub ShowFirstPage()
            Scorri(Function(g) 0)
        End Sub

        Public Sub ShowPreviousPage()
            Scorri(Function(g) g.FirstDisplayedScrollingRowIndex - g.DisplayedRowCount(False))
        End Sub

        Public Sub ShowNextPage()
            Scorri(Function(g) g.FirstDisplayedScrollingRowIndex + g.DisplayedRowCount(False))
        End Sub

        Public Sub ShowLastPage()
            Scorri(Function(g) g.RowCount - g.DisplayedRowCount(False))
        End Sub

        Private Sub Scorri(ByVal riga As Func(Of DataGridView, Integer))
            If schede.SelectedTab Is Nothing OrElse schede.SelectedTab.Controls.Count = 0 Then Return
            Dim grd As DataGridView = CType(schede.SelectedTab.Controls(0), DataGridView)
            If grd.RowCount = 0 Then Return
            grd.FirstDisplayedScrollingRowIndex = Math.Max(0, Math.Min(grd.RowCount - 1, riga(grd)))
        End Sub

        Private Shared Function NuovaGriglia() As DataGridView
            Return New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
                                          .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells, .RowHeadersVisible = False}
        End Function

        Private Sub Mostra()
            Dim carattere As New Font(Font.FontFamily, Font.Size * mZoom / 100)
            For Each p As TabPage In schede.TabPages
                p.Dispose()
            Next
            schede.TabPages.Clear()
            btnStampa.Enabled = mReport IsNot Nothing
            btnEsporta.Enabled = mReport IsNot Nothing
            Dim valori As New DataTable("Parametri")
            valori.Columns.Add("Nome")
            valori.Columns.Add("Valore")
            Dim righe As Integer = 0
            If mReport IsNot Nothing Then
                If mParametri IsNot Nothing Then
                    For Each f As ParameterField In mParametri
                        mReport.ParameterFields.Obtain(f.Name, f.ReportName).CurrentValues.Clear()
                        mReport.ParameterFields.Obtain(f.Name, f.ReportName).CurrentValues.AddRange(f.CurrentValues)
                    Next
                End If
                For Each v In mReport.Valori()
                    valori.Rows.Add(v.Key, v.Value)
                Next
                If mReport.Dati IsNot Nothing Then
                    For Each t As DataTable In mReport.Dati.Tables
                        Dim pagina As New TabPage(t.TableName)
                        Dim grd As DataGridView = NuovaGriglia()
                        grd.Font = carattere
                        grd.DataSource = t
                        pagina.Controls.Add(grd)
                        schede.TabPages.Add(pagina)
                        righe += t.Rows.Count
                    Next
                End If
            End If
            grdValori.Font = carattere
            grdValori.DataSource = valori
            Dividi()
            lblTitolo.Text = If(mReport Is Nothing, "", mReport.Titolo)
            lblStato.Text = If(mReport Is Nothing, "", righe & " righe")
        End Sub

        ''' <summary>The list of values takes the height of its rows, up to a third of the viewer.</summary>
        Private Sub Dividi()
            Dim altezza As Integer = grdValori.ColumnHeadersHeight + grdValori.Rows.Count * grdValori.RowTemplate.Height + 4
            altezza = Math.Min(altezza, divisore.Height \ 3)
            If altezza > divisore.Panel1MinSize Then divisore.SplitterDistance = altezza
        End Sub

        Private Sub Stampa(ByVal sender As Object, ByVal e As EventArgs)
            Using dlg As New PrintDialog With {.UseEXDialog = True}
                If Not String.IsNullOrEmpty(mReport.PrintOptions.PrinterName) Then dlg.PrinterSettings.PrinterName = mReport.PrintOptions.PrinterName
                If dlg.ShowDialog(Me) = DialogResult.OK Then mReport.Stampa(dlg.PrinterSettings)
            End Using
        End Sub

        Private Sub Esporta(ByVal sender As Object, ByVal e As EventArgs)
            ' Only HTML, CSV and text are offered. The library's viewer exports to formats such as
            ' PDF, Word, Excel and its own report file. Export and print here work only on the
            ' rows of the data source, not on a laid-out report.
            Using dlg As New SaveFileDialog With {.Filter = "HTML|*.html|CSV|*.csv|Testo|*.txt", .FileName = mReport.Titolo}
                If dlg.ShowDialog(Me) = DialogResult.OK Then mReport.Esporta(dlg.FileName)
            End Using
        End Sub
    End Class

End Namespace
