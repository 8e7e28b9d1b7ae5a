' Lets the user recalculate stock levels for one store, or for all stores when none is chosen,
' through GiacenzeManager. On load the form registers with the main form's style manager and fills
' the store combo. When IDNegozio names a specific store other than SERVER, the combo is fixed to
' that store and disabled. The button handler asks for confirmation, runs the recalculation
' synchronously under a wait cursor, then reports success or the exception message.
Imports DorvoRio.Manager.CFGManager
Imports DorvoRio.Manager.NegoziManager

Public Class frmRicalcoloGiacenze
    Private Sub CaricaNegozi()
        Dim gest As New Manager.NegoziManager
        Dim mList As List(Of Negozio)
        mList = gest.ListaNegozi(False, False)
        cmbIDNegozio.Clear()
        cmbIDNegozio.DataSource = mList
        'posizionamento sul centro di costo
        If (IDNegozio.Trim <> "" And IDNegozio.ToUpper <> "SERVER") Then
            ' A non-blank ID other than SERVER locks the choice, so only that store can be
            ' recalculated.
            cmbIDNegozio.Value = IDNegozio
            cmbIDNegozio.Enabled = False
        Else
            cmbIDNegozio.Select()
        End If
        mList = Nothing
        gest = Nothing
    End Sub

    Private Sub UiButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UiButton2.Click
        Try
            Dim mNegozio As String

            Dim RisultatoProcedura As List(Of String)

            RisultatoProcedura = New List(Of String)
            RisultatoProcedura.Clear()

            ' A blank combo means all stores: after an extra confirmation, "%" is passed in place
            ' of a store ID.
            If cmbIDNegozio.Text = "" Then
                If Not frmMsgBox.MostraMessaggio("Vuoi ricalcolare le giacenze per tutti i negozi ?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, Nothing, Nothing) Then Exit Sub
                mNegozio = "%"
            Else
                mNegozio = cmbIDNegozio.Value.ToString
            End If
            If Not frmMsgBox.MostraMessaggio("L'operazione di ricalcolo giacenze potrebbe impiegare alcuni minuti." + vbCrLf + _
                "Avviare il ricalcolo?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, Nothing, Nothing) Then Exit Sub

            Cursor.Current = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            ' Lets the wait cursor repaint before the blocking call below.
            Application.DoEvents()
            Application.DoEvents()

            Dim gest As New Manager.GiacenzeManager()
            ' Runs on the UI thread, so the form does not respond until it returns.
            gest.RicalcoloTotaleGiacenze(mNegozio)
            Application.DoEvents()
            gest = Nothing
            Me.Cursor = Cursors.Default
            Cursor.Current = Cursors.Default

            Application.DoEvents()
            frmMsgBox.MostraMessaggio("Ricalcolo giacenze completato", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            frmMsgBox.MostraMessaggio("Errore :" + ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            ' Finally also runs when Exit Sub leaves the Try early, so the cursor is restored on
            ' every path.
            Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.Close()
    End Sub

    Private Sub frmRicalcoloGiacenze_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        CaricaNegozi()
    End Sub
End Class
