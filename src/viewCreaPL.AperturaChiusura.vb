' When the view loads, it registers its styling, subscribes to the shared view's loaded event, and
' adjusts the import and outlet-discount controls to the user type and configuration; the exit
' button unloads the current view.
Imports DorvoRio.Manager

Partial Public Class viewCreaPL
    Inherits viewBase

    Private Sub btnEsci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        Esci()
    End Sub
    Private Sub Esci()
        frmDorvoRio.objCurrentView.UnloadObjectView()
    End Sub
    Private Sub viewCreaPL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        AddHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata

        ' Operator users lose the import button; other user types keep its designer visibility.
        If fendalia.common.CurrentUser.GetInstance.Tipo = fendalia.common.CurrentUser.TipoUtente.operatore Then
            btnImporta.Visible = False
        End If

        ' The default discount is assigned even when the configuration keeps the field hidden.
        txtScontoOutlet.Value = CFGManager.OutletValoreScontoDefaultCreazioneDoc
        If CFGManager.ImportPLComeOutlet = True Then
            lblSconto.Visible = True
            txtScontoOutlet.Visible = True
        Else
            lblSconto.Visible = False
            txtScontoOutlet.Visible = False
        End If

    End Sub

End Class
