Imports DorvoRio.fendalia.common

''' <summary>
''' The login at the start: a user of the Utente table with its password. Avvia shows the window
''' and hands back the session's user, authorised, or Nothing when the login is abandoned.
''' </summary>
Public Class frmLogin

    Public Sub Avvia(ByRef Utente As CurrentUser)
        txtNome.Text = ""
        txtPassword.Text = ""
        If Me.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Utente = CurrentUser.GetInstance
        Else
            Utente = Nothing
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            Cursor.Current = Cursors.WaitCursor
            If CurrentUser.GetInstance.Login(txtNome.Text.Trim, txtPassword.Text) Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
                Exit Sub
            End If
            Cursor.Current = Cursors.Default
            ' A wrong name or password keeps the window open for another try.
            frmMsgBox.MostraMessaggio("Utente o password non validi.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            txtPassword.Text = ""
            txtPassword.Focus()
        Catch ex As Exception
            MyLog.SystemError("frmLogin", "Errore nell'accesso dell'utente " & txtNome.Text, ex)
            frmMsgBox.MostraMessaggio("Errore nell'accesso: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmLogin_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        txtNome.Focus()
    End Sub

End Class
