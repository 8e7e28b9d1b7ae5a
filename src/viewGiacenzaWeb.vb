Imports System.ServiceModel
Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common

''' <summary>
''' Stock of an item in the other shops, asked to the stock web service (ServerWebGiacenze) by item
''' code or by variant ID. Shops with no stock are left out, and those with negative stock unless
''' GiacenzeWEBAncheNegativi is set.
''' </summary>
Public Class viewGiacenzaWeb

    ''' <summary>
    ''' Registers the form with the main window's visual style manager when it loads.
    ''' </summary>
    Private Sub viewGiacenzaWeb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
    End Sub

    ''' <summary>
    ''' A new client is built for each search, and the binding keeps its default limits unless the
    ''' configured size or open timeout is above zero.
    ''' </summary>
    Private Function NuovoClient() As TorleVel.iGiacenzaServerClient
        Dim binding As New BasicHttpBinding
        If CFGManager.ServerWebDimensioneMassimoperRisposta > 0 Then binding.MaxReceivedMessageSize = CFGManager.ServerWebDimensioneMassimoperRisposta
        If CFGManager.ServerWebTimeoutAperturaSecondi > 0 Then binding.OpenTimeout = TimeSpan.FromSeconds(CFGManager.ServerWebTimeoutAperturaSecondi)
        Return New TorleVel.iGiacenzaServerClient(binding, New EndpointAddress(CFGManager.ServerWebGiacenze))
    End Function

    ''' <summary>
    ''' Validates the code, queries the service, joins the answer with the local shop list and shows
    ''' the result in the grid with a total.
    ''' </summary>
    Private Sub Cerca()
        If edCodice.Text.Trim = "" Then
            frmMsgBox.MostraMessaggio("Inserisci il codice dell'articolo.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Return
        End If
        Dim client As TorleVel.iGiacenzaServerClient = Nothing
        Try
            Cursor.Current = Cursors.WaitCursor
            client = NuovoClient()
            ' The checkbox picks the query: when checked, the trimmed text is sent as a variant
            ' ID, otherwise as an item code.
            Dim risposta As TorleVel.ItemGiacenza() = If(chkPerID.Checked, client.GetGiacenzaByID(edCodice.Text.Trim), client.GetGiacenzaByCod(edCodice.Text.Trim))
            ' Closing here comes before the table is built, so an error while building the table
            ' still reaches the Catch, where Abort runs on the already-closed client.
            client.Close()

            ' Maps shop ID to description; assigning through the indexer means a repeated ID
            ' overwrites the earlier description instead of throwing.
            Dim negozi As New Dictionary(Of String, String)
            For Each n As NegoziManager.Negozio In New NegoziManager().ListaNegozi(False, True)
                negozi(n.IDNegozio) = n.Descrizione
            Next
            Dim dt As New DataTable("GiacenzaWeb")
            dt.Columns.Add("IDNegozio", GetType(String))
            dt.Columns.Add("Negozio", GetType(String))
            dt.Columns.Add("IDArticolo", GetType(String))
            dt.Columns.Add("Giacenza", GetType(Decimal))
            dt.Columns.Add("Ordinato", GetType(Decimal))
            dt.Columns.Add("PackingList", GetType(Decimal))
            dt.Columns.Add("Aggiornata", GetType(Date))
            If risposta IsNot Nothing Then
                For Each g As TorleVel.ItemGiacenza In risposta
                    ' Example: a total of -2 is shown only when the negative-stock setting is on,
                    ' and a total of 0 is never shown.
                    If g.mGiacenzaTotale > 0 OrElse (g.mGiacenzaTotale < 0 AndAlso CFGManager.GiacenzeWEBAncheNegativi) Then
                        ' A shop ID missing from the local list still gets a row, with an empty
                        ' shop name.
                        dt.Rows.Add(g.mIDNegozio, If(negozi.ContainsKey(g.mIDNegozio), negozi(g.mIDNegozio), ""), g.mIDArticolo, g.mGiacenzaTotale, g.mOrdinato, g.mPackingList, g.mDataAggTotaleGiacenza)
                    End If
                Next
            End If
            grdGiacenze.DataSource = dt
            grdGiacenze.RetrieveStructure()
            ' The total sums only the shown rows, so negatives subtract: shops with 5 and -2 give
            ' "Negozi: 2   Capi: 3".
            lblTotale.Text = "Negozi: " & dt.Rows.Count & "   Capi: " & dt.AsEnumerable.Sum(Function(r) CDec(r("Giacenza"))).ToString("n0")
        Catch ex As Exception
            ' The client is Nothing if building it failed; otherwise Abort is used because a
            ' channel that failed mid-call may not close cleanly.
            If client IsNot Nothing Then client.Abort()
            MyLog.SystemError("viewGiacenzaWeb", "Errore nella richiesta delle giacenze web per " & edCodice.Text, ex)
            frmMsgBox.MostraMessaggio("Giacenze web non disponibili: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        Finally
            ' Runs on both success and failure, so the wait cursor never stays on.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub Uscita()
        frmDorvoRio.objCurrentView.UnloadObjectView()
    End Sub

    Private Sub edCodice_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edCodice.KeyDown
        ' Pressing Enter in the code box runs the same search as the button.
        If e.KeyCode = Keys.Enter Then Cerca()
    End Sub

    Private Sub btnCerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerca.Click
        Cerca()
    End Sub

    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        Uscita()
    End Sub

    Private Sub cmdViewManager_CommandClick(ByVal sender As System.Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick
        ' Only the "Cerca" and "Esci" command keys act; any other key is ignored.
        Select Case e.Command.Key
            Case "Cerca"
                Cerca()
            Case "Esci"
                Uscita()
        End Select
    End Sub

End Class
