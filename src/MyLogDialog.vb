''' <summary>
''' Displays a caller-supplied DataTable of log rows in a Janus GridEX grid, captioned with the
''' optional title. The constructor stores the table and adds colour rules on the "Livello" column,
''' but the table is bound to the grid only in Load. Shown then sets the owner, refreshes the grid
''' and moves to its first row. The OK button or the Return key closes the dialog.
''' </summary>
Public Class MyLogDialog
    ''' <summary>
    ''' Set in the constructor and bound to the grid only when the form loads.
    ''' </summary>
    Private DTLog As DataTable

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub MyLogDialog_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.Return
                Me.Close()
        End Select
    End Sub

    Private Sub MyLogDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        Me.GridEXLog.DataSource = DTLog
    End Sub

    Public Sub New(ByVal DT As DataTable, Optional ByVal Titolo As String = "LOG REGISTRATI")
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.pMyLog.Text = Titolo
        Dim GridEXFormatConditionInstance As Janus.Windows.GridEX.GridEXFormatCondition
        ' Looks up the column in the designer-defined root table before any data is bound; INFO
        ' rows get a yellow background.
        GridEXFormatConditionInstance = New Janus.Windows.GridEX.GridEXFormatCondition(Me.GridEXLog.RootTable.Columns("Livello"), Janus.Windows.GridEX.ConditionOperator.Equal, "INFO")
        GridEXFormatConditionInstance.FormatStyle.BackColor = System.Drawing.Color.Yellow
        Me.GridEXLog.RootTable.FormatConditions.Add(GridEXFormatConditionInstance)

        ' ERROR rows turn red; any other level keeps the default style.
        GridEXFormatConditionInstance = New Janus.Windows.GridEX.GridEXFormatCondition(Me.GridEXLog.RootTable.Columns("Livello"), Janus.Windows.GridEX.ConditionOperator.Equal, "ERROR")
        GridEXFormatConditionInstance.FormatStyle.BackColor = System.Drawing.Color.Red
        Me.GridEXLog.RootTable.FormatConditions.Add(GridEXFormatConditionInstance)

        DTLog = DT
    End Sub

    Private Sub uiPanel0Container_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pMyLogContainer.Click
    End Sub

    Private Sub GridEXLog_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles GridEXLog.FormattingRow

    End Sub


    Private Sub MyLogDialog_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Runs after Load has bound DTLog, so the refresh and move to the first row act on the
        ' loaded rows.
        Me.Owner = frmDorvoRio
        Me.GridEXLog.Refresh()
        Me.GridEXLog.MoveFirst()
    End Sub
End Class
