Imports Janus.Windows.UI.CommandBars

''' <summary>
''' Derived views add content to uiPanelProvaContainer; cmdViewMain may merge into the host toolbar.
''' </summary>
Public Class viewBase

    Private Sub uiPanelProvaContainer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uiPanelProvaContainer.Click

    End Sub

    Private Sub cmdViewManager_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick

    End Sub
End Class
