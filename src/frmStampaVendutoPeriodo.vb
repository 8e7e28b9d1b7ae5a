''' <summary>
''' Lets the user choose a date range and a set of shops from a checkable grid. On load it fills the
''' grid, builds a read and a write command on the tblAppoggioFiltri row with Chiave = 0, and seeds
''' both date pickers from that row. OK writes the dates back to that row, collects the checked
''' rows' shop IDs into IDNegozio, and closes with DialogResult.OK. Cancel closes with Abort. Load
''' creates the commands, so OK depends on it having run first.
''' </summary>
Public Class frmStampaVendutoPeriodo

    ''' <summary>
    ''' Stays Nothing until OK succeeds, so callers should read IDNegozio only after
    ''' DialogResult.OK.
    ''' </summary>
    Private mIDNegozi As List(Of String) = Nothing
    Public ReadOnly Property IDNegozio() As List(Of String)
        Get
            Return mIDNegozi
        End Get
    End Property

    Private Sub CaricaNegozi()
        Dim apm As New Manager.NegoziManager
        Dim lst As List(Of Manager.NegoziManager.Negozio) = apm.ListaNegozi
        '
        grdNegozi.DataSource = lst
        '
        lst = Nothing
        apm = Nothing
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            ' If this write fails, the dialog stays open and the shop list is not rebuilt.
            cmdScriviDate.Parameters("@DataInf").Value = dtaDaData.Value
            cmdScriviDate.Parameters("@DataSup").Value = dtaAData.Value
            cmdScriviDate.ExecuteNonQuery()
        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore nella lettura della data selezionata.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Exit Sub
        End Try

        mIDNegozi = New List(Of String)
        For Each r As Janus.Windows.GridEX.GridEXRow In grdNegozi.GetCheckedRows
            ' Cell index 1 holds the shop ID, and settaCurrentRow matches on the same index.
            mIDNegozi.Add(r.Cells(1).Value.ToString)
        Next

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub NuovoSC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape and Enter call the button handlers, so keyboard and mouse close the dialog the
        ' same way.
        Select Case e.KeyCode
            Case Keys.Escape
                Call btnAnnulla_Click(Me, New EventArgs)
            Case Keys.Enter
                Call btnOK_Click(Me, New EventArgs)
        End Select
    End Sub

    Public Sub settaCurrentRow(ByVal IDNegozio As String)
        For Each r As Janus.Windows.GridEX.GridEXRow In grdNegozi.GetRows
            ' Only the first matching row is selected. With no match, the current row stays as it
            ' was.
            If r.Cells(1).Value.ToString = IDNegozio Then
                grdNegozi.Row = r.Position
                Application.DoEvents()
                Exit For
            End If
        Next
    End Sub

    Private Sub NuovoSC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Owner = frmDorvoRio
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        CaricaNegozi()
        '
        cmdLeggiDate = NuovoCommand("SELECT DataInf, DataSup FROM tblAppoggioFiltri WHERE Chiave = 0 ", fendalia.common.SQLDatabase.getDefaultOpenConnection)
        cmdScriviDate = NuovoCommand("UPDATE tblAppoggioFiltri SET DataInf=@DataInf, DataSup=@DataSup WHERE Chiave = 0", fendalia.common.SQLDatabase.getDefaultOpenConnection)
        cmdScriviDate.Parameters.Add(NuovoParametro("@DataInf", tipiDati.Data, 50))
        cmdScriviDate.Parameters.Add(NuovoParametro("@DataSup", tipiDati.Data, 50))

        Dim rd As Data.Common.DbDataReader = cmdLeggiDate.ExecuteReader
        Try
            ' If the row is missing, the pickers keep their designer values. If several rows
            ' match, the last one wins.
            While rd.Read
                dtaDaData.Value = CDate(rd.Item("DataInf"))
                dtaAData.Value = CDate(rd.Item("DataSup"))
            End While
        Finally
            ' Closes the reader even when CDate throws, for example on a NULL date.
            rd.Close()
        End Try
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    Private cmdLeggiDate As Data.Common.DbCommand
    Private cmdScriviDate As Data.Common.DbCommand
End Class
