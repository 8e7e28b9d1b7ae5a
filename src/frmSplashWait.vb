''' <summary>
''' The "please wait" window: callers Show it over the main window and Update it before a long
''' operation on the UI thread, then Close and Dispose it. The message and the running bar are set
''' in the designer; the window stays over the main window that owns it, under a window opened after
''' it (the till's payment window, a message), and takes no input.
''' </summary>
Public Class frmSplashWait

    Private Sub frmSplashWait_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The operation that follows keeps the UI thread busy, so the window paints itself now.
        Me.Refresh()
    End Sub

End Class
