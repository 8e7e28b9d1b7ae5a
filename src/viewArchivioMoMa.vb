Imports System.Data.Common
Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common

''' <summary>
''' Archive of the stock adjustments (MOMAT): the documents of a shop, or of every shop at the
''' head office, and the lines (MOMAD) of the one selected.
''' </summary>
Public Class viewArchivioMoMa

    ''' <summary>
    ''' "*" is the combo value for every shop; VisualizzaArchivio turns it into the unfiltered
    ''' GetData query instead of GetByNegozio.
    ''' </summary>
    Private Const TUTTI As String = "*"

    ''' <summary>
    ''' In server mode the combo offers "Tutti i negozi" first and then each shop from ListaNegozi;
    ''' in any other mode it holds only this machine's shop and is locked, so the archive can only
    ''' show that shop.
    ''' </summary>
    Private Sub viewArchivioMoMa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        Dim nm As New NegoziManager
        If CFGManager.Modalita.ToUpper = "SERVER" Then
            cmbNegozio.Items.Add("Tutti i negozi", TUTTI)
            For Each n As NegoziManager.Negozio In nm.ListaNegozi(False, True)
                cmbNegozio.Items.Add(n.ToString, n.IDNegozio)
            Next
        Else
            cmbNegozio.Items.Add(nm.leggiNegozio(CFGManager.IDNegozio).ToString, CFGManager.IDNegozio)
            cmbNegozio.Enabled = False
        End If
        ' Selecting the first entry goes through cmbNegozio_SelectedIndexChanged, which loads the
        ' archive: all shops on the server, the own shop elsewhere.
        cmbNegozio.SelectedIndex = 0
    End Sub

    Private Sub VisualizzaArchivio()
        Try
            Cursor.Current = Cursors.WaitCursor
            Dim ta As New DSMoMaTableAdapters.MOMATTableAdapter
            ' CStr of a missing value gives an empty string, which is not TUTTI, so GetByNegozio
            ' runs with it.
            Dim negozio As String = CStr(cmbNegozio.SelectedValue)
            ' cleared first: binding makes the first document current, which shows its lines
            grdRighe.DataSource = Nothing
            grdMoMa.DataSource = If(negozio = TUTTI, ta.GetData(), ta.GetByNegozio(negozio))
            ' The columns are rebuilt from the bound table each time.
            grdMoMa.RetrieveStructure()
        Catch ex As Exception
            MyLog.SystemError("viewArchivioMoMa", "Errore nella lettura delle rettifiche", ex)
            frmMsgBox.MostraMessaggio("Errore nella lettura delle rettifiche: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub VisualizzaRighe(ByVal IDMOMAT As Integer)
        Try
            ' The connection is closed when the block ends, even on error; a failure is only
            ' logged, and the lines grid keeps what it last showed.
            Using cn As DbConnection = SQLDatabase.getNewOpenConnection
                ' The LEFT OUTER JOIN keeps lines whose article is missing from Articolo, with
                ' empty article columns; lines come in IDMOMAD order.
                Dim cmd As DbCommand = MyCastDB.NuovoCommand("SELECT MOMAD.IDArticolo, Articolo.Articolo, Articolo.Descrizione, Articolo.Taglia, Articolo.Colore, " & _
                    "MOMAD.TipoAzione, MOMAD.Quantita, MOMAD.Valore FROM MOMAD LEFT OUTER JOIN Articolo ON MOMAD.IDArticolo = Articolo.IDArticolo " & _
                    "WHERE MOMAD.IDMOMAT = @IDMOMAT ORDER BY MOMAD.IDMOMAD", cn)
                cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDMOMAT", MyCastDB.tipiDati.Intero))
                cmd.Parameters("@IDMOMAT").Value = IDMOMAT
                Dim dt As New DataTable("MOMAD")
                MyCastDB.NuovoDataAdapter(cmd).Fill(dt)
                grdRighe.DataSource = dt
                grdRighe.RetrieveStructure()
            End Using
        Catch ex As Exception
            MyLog.SystemError("viewArchivioMoMa", "Errore nella lettura delle righe della rettifica " & IDMOMAT, ex)
        End Try
    End Sub

    Private Sub cmbNegozio_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNegozio.SelectedIndexChanged
        ' SelectedValue is Nothing while the combo has no selection, and no query is run then.
        If cmbNegozio.SelectedValue IsNot Nothing Then VisualizzaArchivio()
    End Sub

    Private Sub grdMoMa_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMoMa.SelectionChanged
        ' Only data records carry an IDMOMAT, so group and other non-record rows are skipped.
        If grdMoMa.GetRow IsNot Nothing AndAlso grdMoMa.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then
            VisualizzaRighe(CInt(grdMoMa.GetValue("IDMOMAT")))
        End If
    End Sub

    Private Sub Uscita()
        ' Both the Esci button and the Esci command close the view through here.
        frmDorvoRio.objCurrentView.UnloadObjectView()
    End Sub

    Private Sub btnAggiorna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAggiorna.Click
        VisualizzaArchivio()
    End Sub

    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        Uscita()
    End Sub

    ''' <summary>
    ''' The command bar keys repeat the buttons: Aggiorna reloads, Esci closes.
    ''' </summary>
    Private Sub cmdViewManager_CommandClick(ByVal sender As System.Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick
        Select Case e.Command.Key
            Case "Aggiorna"
                VisualizzaArchivio()
            Case "Esci"
                Uscita()
        End Select
    End Sub

End Class
