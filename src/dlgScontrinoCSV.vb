' Loads a delimited text file into a grid, keeping only rows whose Negozio value is in the given
' list. The constructor builds the form, binds the store list to the grid's Negozio dropdown, and
' reads the file into a typed table. It then copies the matching rows into a second table with the
' same columns and shows that table in the grid. As rows load, cell text is trimmed; the two
' buttons only set the dialog result and close.
Imports DorvoRio.Manager
Imports System.IO

Public Class dlgScontrinoCSV

    ''' <summary>
    ''' The caller reads DialogResult after the dialog closes; neither button reads or keeps
    ''' anything from the grid.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Sub New(ByVal filename As String, ByVal separator As String, ByVal lstIdNegozio As List(Of String))
        MyBase.New()

        ' This must run first, because CaricaNegozi and the binding below both use GridEX1.
        Me.InitializeComponent()

        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        CaricaNegozi()


        Dim datatbl As New DataTable
        ' Both tables get identical columns, so selected rows can be copied across.
        Dim datatbl_filtered As New DataTable
        If File.Exists(filename) = True Then
            Dim columns() As String = New String() {"Data", "Giorno", "Negozio", "Cliente", "Stagione", "Articolo",
                                                    "Descrizione", "Colore", "Taglia", "Metrics", "Qta", "Importo",
                                                    "%Sconto", "Costo", "Margine", "%Margine"}

            Using r As New StreamReader(filename)
                Dim firstLine As Boolean = True
                Do Until r.EndOfStream
                    If firstLine = True Then
                        firstLine = False
                        ' Only the header is split on the separator argument.
                        Dim line() As String = r.ReadLine().Split(separator)
                        Dim i As Integer = 0
                        For Each s As String In line
                            ' Only the header's field count matters: the i-th field takes the i-th
                            ' fixed name, not its own text. Data becomes DateTime; Qta, Importo
                            ' and Costo become Decimal; the rest stay String.
                            Select Case columns(i)
                                Case "Data"
                                    datatbl.Columns.Add(New DataColumn(columns(i), GetType(DateTime)))
                                    datatbl_filtered.Columns.Add(New DataColumn(columns(i), GetType(DateTime)))
                                Case "Qta", "Importo", "Costo"
                                    datatbl.Columns.Add(New DataColumn(columns(i), GetType(Decimal)))
                                    datatbl_filtered.Columns.Add(New DataColumn(columns(i), GetType(Decimal)))
                                Case Else
                                    datatbl.Columns.Add(New DataColumn(columns(i), GetType(String)))
                                    datatbl_filtered.Columns.Add(New DataColumn(columns(i), GetType(String)))
                            End Select
                            i += 1
                        Next
                    Else
                        ' Commas become semicolons before periods become commas, so new commas
                        ' never split. Example: 12.50,3 gives 12.50;3, then 12,50;3, then the
                        ' fields 12,50 and 3.
                        Dim line() As String = r.ReadLine().Replace(",", ";").Replace(".", ",").Split(";")
                        datatbl.Rows.Add(line.ToArray())
                    End If
                Loop
            End Using
        End If

        ' Example: a list of 01 and 05 gives Negozio IN ('01','05').
        Dim filter As String = " Negozio IN ('" & String.Join("','", lstIdNegozio.ToArray) & "')"

        Dim query = datatbl.Select(filter)

        ' OverwriteChanges loads the copied rows as unchanged.
        query.CopyToDataTable(datatbl_filtered, LoadOption.OverwriteChanges)
        GridEX1.DataSource = datatbl_filtered
    End Sub

    Private Sub Dialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub CaricaNegozi()
        Dim nMan As New Manager.NegoziManager
        Dim lst As List(Of Manager.NegoziManager.Negozio) = nMan.ListaNegozi(False, False)
        GridEX1.DropDowns("Negozio").SetDataBinding(lst, "Negozio")
        lst = Nothing
        nMan = Nothing
    End Sub

    Private Sub GridEX1_LoadingRow(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GridEX1.LoadingRow
        For Each itm As Janus.Windows.GridEX.GridEXCell In e.Row.Cells
            ' Trims each cell as its row loads, so padded fields show without surrounding spaces.
            itm.Text = itm.Text.Trim
        Next
    End Sub

End Class
