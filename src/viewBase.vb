Imports Janus.Windows.UI.CommandBars

''' <summary>
''' Derived views add content to uiPanelProvaContainer; cmdViewMain may merge into the host toolbar.
''' </summary>
Public Class viewBase

    Private mCaricata As Boolean

    ''' <summary>
    ''' Load is raised once, as the views expect (they register their setup on the main window there): Mono's
    ''' WinForms raises it a second time when the view's handle is made while it is being added to the window.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        If mCaricata Then Return
        mCaricata = True
        MyBase.OnLoad(e)
    End Sub

    Private Sub uiPanelProvaContainer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uiPanelProvaContainer.Click

    End Sub

    Private Sub cmdViewManager_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick

    End Sub
End Class
