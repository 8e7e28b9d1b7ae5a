' Stand-in for the Janus Windows Forms controls (Janus.Windows.UI.Tab): the tab control's event of another tab
' selected, by a click, a key or the code (SelectedTab), over the WinForms TabControl's SelectedIndexChanged.
Namespace Janus.Windows.UI.Tab

    Public Class TabEventArgs
        Inherits EventArgs

        Public Sub New(page As UITabPage)
            Me.Page = page
        End Sub

        Public ReadOnly Property Page As UITabPage
    End Class

    Partial Public Class UITab
        Public Event SelectedTabChanged(sender As Object, e As TabEventArgs)

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            RaiseEvent SelectedTabChanged(Me, New TabEventArgs(SelectedTab))
        End Sub
    End Class

End Namespace
