' Lets the user pick a sending shop and a destination customer, load that pair's transfer notes
' with their totals into an archive grid, and move notes by double-click into a selection grid.
' init builds the parameterized query once at construction. VisualizzaArchivio fills the query's
' two parameters from the combos and runs it on a fresh connection each time. The selection grid
' and lTRSel are kept in step by the two double-click handlers, which add to or remove from both,
' keyed by IDTrasferimentoTServer.
Imports Janus.Windows.GridEX
Imports DorvoRio.Manager
Imports DorvoRio.fendalia
Imports DorvoRio.fendalia.common
Public Class viewAssociaTrasferimenti
    Inherits DorvoRio.viewBase

    ''' <summary>
    ''' Loads the full transfer for a server id when a note is chosen.
    ''' </summary>
    Private TrMng As New Manager.TrasferimentoManager
    ''' <summary>
    ''' Transfers chosen so far, at most one per IDTrasferimentoTServer, matching the record rows
    ''' shown in gridSelezione.
    ''' </summary>
    Private lTRSel As New List(Of TrasferimentoManager.Trasferimento)
    ''' <summary>
    ''' Built once in init and reused for every search; only its parameter values and connection
    ''' change between runs.
    ''' </summary>
    Private cmdSelect As System.Data.Common.DbCommand


    ''' <summary>
    ''' Both combos are checked before the command is touched, so a missing shop or customer shows a
    ''' message and leaves the archive grid as it was.
    ''' </summary>
    Private Sub VisualizzaArchivio()
        Dim dt As New DataTable("LoadID")

        Dim da = MyCastDB.NuovoDataAdapter(cmdSelect)
        Try


            If comboIDNegozio.SelectedItem Is Nothing Then
                frmMsgBox.MostraMessaggio("Negozio Cedente non selezionato.", _
                            frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                Exit Sub
            End If

            If comboClienti.SelectedItem Is Nothing Then
                frmMsgBox.MostraMessaggio("Cliente destinatario non selezionato.", _
                            frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                Exit Sub
            End If

            ' The shop is matched by the combo's Value, while the customer is matched by the
            ' RagioneSociale text of the selected Cliente, compared against
            ' RagSocialeDestinatario.
            cmdSelect.Parameters("@IDNegozioMittente").Value = comboIDNegozio.Value
            cmdSelect.Parameters("@RagSocialeDestinatario").Value = DirectCast(comboClienti.SelectedItem, ClientiManager.Cliente).RagioneSociale

            ' A new connection is opened for each search and disposed by Using after Fill; the
            ' filled DataTable stays bound to the grid afterwards.
            Using CN = SQLDatabase.getNewOpenConnection
                cmdSelect.Connection = CN
                da.Fill(dt)
                gridArchivio.DataSource = dt
            End Using
            gridArchivio.Select()
        Catch ex As Exception
            ' Errors are logged and shown but not rethrown; if Fill fails, the grid keeps its
            ' previous data source.
            common.MyLog.SystemError("viewAssociaTR", "Errore in VisualizzaArchivio", ex)
            frmMsgBox.MostraMessaggio("Errore in recupero archivio trasferimenti", _
                frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)

        Finally

            da = Nothing
            dt = Nothing


        End Try


    End Sub

    ''' <summary>
    ''' Must run before any search, because VisualizzaArchivio sets these parameters by name.
    ''' </summary>
    Private Sub init()
        ' Each transfer comes back once, with the sum of its detail rows not marked ELI or CAN,
        ' whatever their other SyncCS values: details of 10 and 5 give a single row 15. Headers with
        ' no detail rows still appear, because the lines' SyncCS test sits in the join condition;
        ' a transfer cancelled (header and lines ELI or CAN) does not.
        cmdSelect = MyCastDB.NuovoCommand("SELECT TrasferimentoT.IDTrasferimentoTServer, TrasferimentoT.IDNegozio, TrasferimentoT.RagSocialeDestinatario, TrasferimentoT.NumeroTrasferimentoNegozio,TrasferimentoT.DataTrasferimentoNegozio, SUM(TrasferimentoD.Importo) AS Importo, MAX(TrasferimentoD.SyncCS) AS SyncCS FROM TrasferimentoD RIGHT JOIN TrasferimentoT ON (TrasferimentoD.IDTrasferimentoTServer = TrasferimentoT.IDTrasferimentoTServer AND TrasferimentoD.SyncCS <> 'ELI' AND TrasferimentoD.SyncCS <> 'CAN') WHERE (TrasferimentoT.SyncCS <> 'ELI' AND TrasferimentoT.SyncCS <> 'CAN') AND (TrasferimentoT.IDNegozio = @IDNegozioMittente) AND (TrasferimentoT.RagSocialeDestinatario = @RagSocialeDestinatario) GROUP BY  TrasferimentoT.IDTrasferimentoTServer, TrasferimentoT.IDNegozio, TrasferimentoT.RagSocialeDestinatario, TrasferimentoT.NumeroTrasferimentoNegozio,TrasferimentoT.DataTrasferimentoNegozio ORDER BY TrasferimentoT.NumeroTrasferimentoNegozio DESC ,TrasferimentoT.DataTrasferimentoNegozio DESC")

        ' Both parameters are text of length 50, and their names must match those used in
        ' VisualizzaArchivio.
        cmdSelect.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozioMittente", MyCastDB.tipiDati.Testo, 50))
        cmdSelect.Parameters.Add(MyCastDB.NuovoParametro("@RagSocialeDestinatario", MyCastDB.tipiDati.Testo, 50))


    End Sub

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Istruzione(i) aggiunta da effettuare dopo la chiamata a InitializeComponent().
        init()
    End Sub


    Private Sub btnAssegnaBolla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssegnaBolla.Click


    End Sub


    ''' <summary>The note double-clicked in the list joins the chosen ones (lTRSel, the second list), once.</summary>
    Private Sub ListTR_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridArchivio.DoubleClick
        Dim r As GridEXRow = gridArchivio.GetRow
        ' Only data records count; double-clicks on group or header rows, or with no current row,
        ' do nothing.
        If r Is Nothing OrElse r.RowType <> RowType.Record Then Exit Sub
        Dim id As Integer = CInt(r.Cells("IDTrasferimentoTServer").Value)
        ' A note already chosen is not loaded or added again.
        If lTRSel.Exists(Function(t) t.IDTrasferimentoTServer = id) Then Exit Sub
        lTRSel.Add(TrMng.CaricaTrasferimento(id, frmDorvoRio.lstofThread, True))
        ' On the first pick, the archive table's structure is cloned without rows. Later picks
        ' reuse it, even after the archive is reloaded for another shop or customer.
        If gridSelezione.DataSource Is Nothing Then gridSelezione.DataSource = CType(gridArchivio.DataSource, DataTable).Clone
        ' ImportRow copies the archive row's values, so the selection row does not depend on later
        ' archive reloads.
        CType(gridSelezione.DataSource, DataTable).ImportRow(CType(r.DataRow, DataRowView).Row)
    End Sub

    Private Sub ListTR_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub


    ''' <summary>The note double-clicked among the chosen ones leaves them.</summary>
    Private Sub listTRSel_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridSelezione.DoubleClick
        Dim r As GridEXRow = gridSelezione.GetRow
        If r Is Nothing OrElse r.RowType <> RowType.Record Then Exit Sub
        Dim id As Integer = CInt(r.Cells("IDTrasferimentoTServer").Value)
        ' The list entry and the grid row are dropped together, keeping the two collections in
        ' step.
        lTRSel.RemoveAll(Function(t) t.IDTrasferimentoTServer = id)
        CType(r.DataRow, DataRowView).Row.Delete()
    End Sub

    ''' <summary>
    ''' Fills both combos, so a search can only be made after the form has loaded.
    ''' </summary>
    Private Sub viewAssociaTrasferimenti_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        CaricaNegozi()
        CaricaClienti()
    End Sub
    Private Sub cmdViewMain_CommandClick(ByVal sender As System.Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewMain.CommandClick
    End Sub


    Private Sub btnBloccaBolla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBloccaBolla.Click

    End Sub


    Private Sub CaricaNegozi()

        Dim NegMng As New Manager.NegoziManager
        Dim lNeg As List(Of NegoziManager.Negozio) = NegMng.ListaNegozi(False, False)
        ' The combo is cleared before rebinding, so items from an earlier binding do not remain.
        comboIDNegozio.Clear()
        comboIDNegozio.DataSource = lNeg
        lNeg = Nothing
        NegMng = Nothing

    End Sub

    Private Sub CaricaClienti()

        Dim l As New List(Of ClientiManager.Cliente)
        Dim m As New ClientiManager
        Try
            ' A failure is only logged; the customer combo then has nothing to select, so a search
            ' stops at the customer check.
            l = m.leggiClienti(Nothing)

            comboClienti.DataSource = l
        Catch ex As Exception
            common.MyLog.SystemError("viewAssTR", "Errore in CaricaClienti", ex)
        Finally
            m = Nothing
            l = Nothing
        End Try
    End Sub


    ''' <summary>
    ''' The only place the archive is loaded; changing either combo does not refresh the grid by
    ''' itself.
    ''' </summary>
    Private Sub btnVisualizza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVisualizza.Click

        VisualizzaArchivio()


    End Sub
End Class
