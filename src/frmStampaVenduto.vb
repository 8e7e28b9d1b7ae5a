''' <summary>
''' Modal dialog that gathers the filters for a sales report: the checked stores, a date range, a
''' period flag, a year, a season, two flags for continuativi articles and a percentage threshold.
''' Load fills the store grid, reads the saved date range from the tblAppoggioFiltri row with Chiave
''' 0, and fills the year and season lists from the distinct values in Movimento. Confirming saves
''' the dates back to that row and the threshold to CFGManager. It then copies the selections into
''' private fields and closes with DialogResult.OK. The caller reads the results through the
''' read-only properties once the dialog returns OK.
''' </summary>
Public Class frmStampaVenduto
    ''' <summary>
    ''' Stays Nothing until OK succeeds, so IDNegozio is Nothing after a cancelled dialog.
    ''' </summary>
    Dim mIDNegozi As List(Of String) = Nothing
    Dim mPeriodo As Boolean
    Dim mAnno As String
    Dim mStagione As String
    Dim mContinuativi As Boolean
    Dim mNonContinuativi As Boolean

    Public ReadOnly Property IDNegozio() As List(Of String)
        Get
            IDNegozio = mIDNegozi
        End Get
    End Property
    Public ReadOnly Property Periodo() As Boolean
        Get
            Periodo = mPeriodo
        End Get
    End Property
    Public ReadOnly Property Anno() As String
        Get
            Anno = mAnno
        End Get
    End Property
    Public ReadOnly Property Stagione() As String
        Get
            Stagione = mStagione
        End Get
    End Property
    Public ReadOnly Property Continuativi() As Boolean
        Get
            Continuativi = mContinuativi
        End Get
    End Property
    Public ReadOnly Property NonContinuativi() As Boolean
        Get
            NonContinuativi = mNonContinuativi
        End Get
    End Property

    ''' <summary>
    ''' All four commands are created in Load, and btnOK_Click relies on cmdScriviDate being ready.
    ''' </summary>
    Private cmdLeggiDate As System.Data.Common.DbCommand
    Private cmdScriviDate As System.Data.Common.DbCommand
    Private cmdLeggiAnni As System.Data.Common.DbCommand
    Private cmdLeggiStagioni As System.Data.Common.DbCommand

    Private Sub CaricaNegozi()
        Dim moduloNegozi As Manager.NegoziManager = New Manager.NegoziManager()
        Dim lista As List(Of Manager.NegoziManager.Negozio) = moduloNegozi.ListaNegozi()
        grdNegozi.DataSource = lista
        lista = Nothing
        moduloNegozi = Nothing
    End Sub
    ''' <summary>
    ''' The dates are saved first. If the UPDATE throws, a message is shown and the sub exits, so no
    ''' field changes and the dialog stays open.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'scrivo le date cambiate
        Try
            cmdScriviDate.Parameters("@DataInf").Value = dtaDaData.Value
            cmdScriviDate.Parameters("@DataSup").Value = dtaAData.Value
            cmdScriviDate.ExecuteNonQuery()
        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore nella lettura della data selezionata.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Exit Sub
        End Try

        mIDNegozi = New List(Of String)
        Dim row As Janus.Windows.GridEX.GridEXRow
        ' Cell 1 holds the store ID. If no row is checked, the list is empty rather than Nothing.
        For Each row In grdNegozi.GetCheckedRows
            '"ID"
            mIDNegozi.Add(row.Cells(1).Value.ToString)
        Next
        ' Saves the threshold to the shared configuration even though the caller also reads this
        ' dialog's other results.
        Manager.CFGManager.SogliaReportStatVenduto = edSogliaReportVenduto.Value

        mPeriodo = chkPeriodo.Checked
        mContinuativi = chkContinuativi.Checked
        mNonContinuativi = chkNonContinuativi.Checked
        mAnno = cmbAnno.SelectedValue
        mStagione = cmbStagione.SelectedValue

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    ''' <summary>
    ''' Enter confirms and Escape cancels by calling the button handlers directly.
    ''' </summary>
    Private Sub NuovoSC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Me.btnOK_Click(Me, New EventArgs())
            Case Keys.Escape
                Me.btnAnnulla_Click(Me, New EventArgs())
        End Select
    End Sub
    ''' <summary>
    ''' Moves the grid's current row to the first row whose cell 1 text equals IDNegozio. DoEvents
    ''' lets the grid process the change. If nothing matches, the current row is unchanged.
    ''' </summary>
    Public Sub settaCurrentRow(ByVal IDNegozio As String)
        Dim row As Janus.Windows.GridEX.GridEXRow
        For Each row In grdNegozi.GetRows()
            If row.Cells(1).Value.ToString = IDNegozio Then
                grdNegozi.Row = row.Position
                Application.DoEvents()
                Exit For
            End If
        Next
    End Sub

    Private Sub NuovoSC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'imposto owner per evitare che il form vada sotto dietro
        Me.Owner = frmDorvoRio
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        CaricaNegozi()
        ' Chiave 0 is the single row whose dates are read here and written back by cmdScriviDate.
        cmdLeggiDate = MyCastDB.NuovoCommand("SELECT DataInf, DataSup FROM tblAppoggioFiltri WHERE Chiave = 0 ", fendalia.common.SQLDatabase.getDefaultOpenConnection())
        cmdScriviDate = MyCastDB.NuovoCommand("UPDATE tblAppoggioFiltri SET DataInf=@DataInf, DataSup=@DataSup WHERE Chiave = 0", fendalia.common.SQLDatabase.getDefaultOpenConnection())
        cmdScriviDate.Parameters.Add(MyCastDB.NuovoParametro("@DataInf", MyCastDB.tipiDati.Data, 50))
        cmdScriviDate.Parameters.Add(MyCastDB.NuovoParametro("@DataSup", MyCastDB.tipiDati.Data, 50))


        cmdLeggiAnni = MyCastDB.NuovoCommand("SELECT Anno FROM Movimento GROUP BY Anno", fendalia.common.SQLDatabase.getDefaultOpenConnection())
        cmdLeggiStagioni = MyCastDB.NuovoCommand("SELECT Stagione FROM Movimento GROUP BY Stagione", fendalia.common.SQLDatabase.getDefaultOpenConnection())

        Dim lettore As System.Data.Common.DbDataReader = cmdLeggiDate.ExecuteReader()
        Try
            ' Each row read overwrites both pickers, so the last row wins. With no row, the
            ' pickers keep their designer values.
            Do While lettore.Read()
                dtaDaData.Value = lettore("DataInf")
                dtaAData.Value = lettore("DataSup")
            Loop
        Finally
            lettore.Close()
        End Try


        Dim oDaAnni As System.Data.Common.DataAdapter = MyCastDB.NuovoDataAdapter(cmdLeggiAnni)
        Dim oDSAnni As New DataSet()
        oDaAnni.Fill(oDSAnni)
        ' Binds to the table that Fill creates in the DataSet. Display and value are both the Anno
        ' column.
        cmbAnno.DataMember = "table"
        cmbAnno.DataSource = oDSAnni
        cmbAnno.DisplayMember = "Anno"
        cmbAnno.ValueMember = "Anno"
        cmbAnno.SelectedValue = ""

        Dim oDaStagioni As System.Data.Common.DataAdapter = MyCastDB.NuovoDataAdapter(cmdLeggiStagioni)
        Dim oDSStagioni As New DataSet()
        oDaStagioni.Fill(oDSStagioni)
        cmbStagione.DataMember = "table"
        cmbStagione.DataSource = oDSStagioni
        cmbStagione.DisplayMember = "Stagione"
        cmbStagione.ValueMember = "Stagione"
        cmbStagione.SelectedValue = ""

        edSogliaReportVenduto.Value = Manager.CFGManager.SogliaReportStatVenduto

        mPeriodo = False
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        ' Abort rather than Cancel. Any caller that only checks for OK treats it as not confirmed.
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    Private Sub edSogliaReportVenduto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edSogliaReportVenduto.KeyDown
        ' Blocks the period key, so it cannot be typed into the threshold.
        If e.KeyCode = Keys.OemPeriod Then e.SuppressKeyPress = True
    End Sub

    ''' <summary>
    ''' Clamps the value to 0..100: typing 150 becomes "100" and -5 becomes "0". Setting Text raises
    ''' this event again, and the second pass is already in range. Non-numeric text such as "" or
    ''' "-" is left alone.
    ''' </summary>
    Private Sub edSogliaReportVenduto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edSogliaReportVenduto.TextChanged
        'Non fa entrare in edSogliaReportVenduto valori maggiori di 100% o minori di 0
        If Not IsNumeric(edSogliaReportVenduto.Text) Then Exit Sub
        If CDec(edSogliaReportVenduto.Text) > 100 Then edSogliaReportVenduto.Text = "100"
        If CDec(edSogliaReportVenduto.Text) < 0 Then edSogliaReportVenduto.Text = "0"
    End Sub

    ''' <summary>
    ''' Shows the period controls only while the checkbox is ticked. Load does not set this
    ''' visibility.
    ''' </summary>
    Private Sub chkPeriodo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPeriodo.Click
        If chkPeriodo.Checked = True Then
            GRPPeriodo.Visible = True
        Else
            GRPPeriodo.Visible = False
        End If
    End Sub
End Class
