''' <summary>
''' Data archiving: archives the items of the seasons before a chosen past season through
''' frmStoricizzaStagioneArticoli. avvia opens it once the view is loaded and closes the view
''' when it is done.
''' </summary>
Public Class viewStoricizzazioneDati

    Private Sub viewStoricizzazioneDati_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
    End Sub

    Public Sub avvia()
        Using f As New frmStoricizzaStagioneArticoli
            f.ShowDialog(frmDorvoRio)
        End Using
        frmDorvoRio.objCurrentView.UnloadObjectView()
    End Sub

End Class
