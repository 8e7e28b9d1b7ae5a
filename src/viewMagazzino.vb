Imports System.Data.Common
Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common

''' <summary>
''' Stock situation of a shop: each item variant with its stock (Giacenza), ordered and
''' packing-list quantities, filtered by item code. The head office chooses the shop, a shop sees
''' its own.
''' </summary>
Public Class viewMagazzino

    Private Sub viewMagazzino_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        Dim nm As New NegoziManager
        If CFGManager.Modalita.ToUpper = "SERVER" Then
            For Each n As NegoziManager.Negozio In nm.ListaNegozi(False, False)
                cmbNegozio.Items.Add(n.ToString, n.IDNegozio)
            Next
        Else
            cmbNegozio.Items.Add(nm.leggiNegozio(CFGManager.IDNegozio).ToString, CFGManager.IDNegozio)
            cmbNegozio.Enabled = False
        End If
        If cmbNegozio.Items.Count > 0 Then cmbNegozio.SelectedIndex = 0
    End Sub

    Private Sub CaricaGiacenze()
        If cmbNegozio.SelectedValue Is Nothing Then
            frmMsgBox.MostraMessaggio("Seleziona il negozio.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Return
        End If
        Try
            Cursor.Current = Cursors.WaitCursor
            Using cn As DbConnection = SQLDatabase.getNewOpenConnection
                Dim cmd As DbCommand = MyCastDB.NuovoCommand("SELECT Articolo.IDArticolo, Articolo.Articolo, Articolo.Descrizione, Articolo.Taglia, Articolo.Colore, " & _
                    "Articolo.Anno, Articolo.Stagione, Articolo.Prezzo, Giacenza.Ordinato, Giacenza.PackingList, Giacenza.GiacenzaTotale AS Giacenza " & _
                    "FROM Giacenza INNER JOIN Articolo ON Giacenza.IDArticolo = Articolo.IDArticolo " & _
                    "WHERE Giacenza.IDNegozio = @IDNegozio AND Articolo.Articolo LIKE @Articolo AND Articolo.Tipo <> '[Spezzato]' " & _
                    "AND (@TutteLeRighe = 1 OR Giacenza.GiacenzaTotale <> 0) ORDER BY Articolo.Articolo, Articolo.Colore, Articolo.Taglia", cn)
                cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
                cmd.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", MyCastDB.tipiDati.Testo, 50))
                cmd.Parameters.Add(MyCastDB.NuovoParametro("@TutteLeRighe", MyCastDB.tipiDati.Intero))
                cmd.Parameters("@IDNegozio").Value = cmbNegozio.SelectedValue.ToString
                cmd.Parameters("@Articolo").Value = edArticolo.Text.Trim & "%"
                cmd.Parameters("@TutteLeRighe").Value = If(chkAncheZero.Checked, 1, 0)
                Dim dt As New DataTable("Giacenze")
                MyCastDB.NuovoDataAdapter(cmd).Fill(dt)
                grdGiacenze.DataSource = dt
                grdGiacenze.RetrieveStructure()
                Dim capi As Decimal = dt.AsEnumerable.Sum(Function(r) If(r.IsNull("Giacenza"), 0D, CDec(r("Giacenza"))))
                lblTotale.Text = "Articoli: " & dt.Rows.Count & "   Capi in giacenza: " & capi.ToString("n0")
            End Using
        Catch ex As Exception
            MyLog.SystemError("viewMagazzino", "Errore nella lettura delle giacenze", ex)
            frmMsgBox.MostraMessaggio("Errore nella lettura delle giacenze: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub Uscita()
        frmDorvoRio.objCurrentView.UnloadObjectView()
    End Sub

    Private Sub btnCerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerca.Click
        CaricaGiacenze()
    End Sub

    Private Sub edArticolo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edArticolo.KeyDown
        If e.KeyCode = Keys.Enter Then CaricaGiacenze()
    End Sub

    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        Uscita()
    End Sub

    Private Sub cmdViewManager_CommandClick(ByVal sender As System.Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick
        Select Case e.Command.Key
            Case "Cerca"
                CaricaGiacenze()
            Case "Esci"
                Uscita()
        End Select
    End Sub

End Class
