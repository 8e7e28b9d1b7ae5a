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

    ''' <summary>
    ''' The view takes the window's binding context, so that its boxes' bindings attach to their sources: Mono's
    ''' WinForms raises no BindingContextChanged for a view added while not yet created (CurrentView adds it to
    ''' a hidden panel), and its Control.BindingContext then takes the window's context silently, so the bindings
    ''' of the boxes that have no context of their own never attach and never follow the current record.
    ''' </summary>
    Protected Overrides Sub OnParentChanged(ByVal e As System.EventArgs)
        MyBase.OnParentChanged(e)
        If Parent IsNot Nothing Then BindingContext = Parent.BindingContext
    End Sub

    Private Sub uiPanelProvaContainer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uiPanelProvaContainer.Click

    End Sub

    Private Sub cmdViewManager_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick

    End Sub
End Class
