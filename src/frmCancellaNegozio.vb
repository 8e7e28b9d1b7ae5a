#Region " Imports "

Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager
Imports DorvoRio.Manager.NegoziManager

#End Region

Public Class frmCancellaNegozio

#Region " Dichiarazioni "

    Private NGMng As New Manager.NegoziManager

#End Region

#Region " Routines "

    Private Sub Uscita()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Annulla()
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub CancellaNegozio()
        Try

            If cmbIDNegozio.Value Is Nothing Then
                frmMsgBox.MostraMessaggio("Nessun Negozio selezionato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                Exit Sub
            End If

            NGMng.cancella(DirectCast(cmbIDNegozio.Value, Negozio))
            Uscita()
        Catch exNegozioConMovimenti As NegozioConMovimenti_Exception
            frmMsgBox.MostraMessaggio("Il negozio ha dei movimenti di carico/scarico associati: IMPOSSIBILE CANCELLARLO", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        Catch ex As Exception
            MyLog.SystemError("viewNegozi", "Errore in Cancella negozio ", ex)
            frmMsgBox.MostraMessaggio("Errori nell cancellazione del negozio", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        End Try
    End Sub

#End Region

#Region " EventHandlers "

    Private Sub frmCancellaNegozio_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Annulla()
            Case Keys.F10
                CancellaNegozio()
        End Select
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        CancellaNegozio()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Annulla()
    End Sub

    Private Sub frmCancellaNegozio_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        CaricaNegozi()
    End Sub

#End Region

#Region " NEW To SD "

    Private Sub CaricaNegozi()
        Dim _listaNegozi As List(Of Negozio)
        Dim _negoziManager As New NegoziManager

        _listaNegozi = _negoziManager.ListaNegozi()
        cmbIDNegozio.Clear()
        cmbIDNegozio.DataSource = _listaNegozi
        _listaNegozi = Nothing
        _negoziManager = Nothing
    End Sub

#End Region

End Class
