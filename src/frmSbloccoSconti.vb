''' <summary>
''' Turns the client code typed on the form into an unlock code, shows it and logs both codes; a
''' separate button closes the form.
''' </summary>
Public Class frmSbloccoSconti

    Private Sub txtSblocco_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSblocco.ButtonClick
        Try
            ' Length includes the group separators in Text; these are stripped before
            ' derivation, so only digits reach crypta.
            If (txtCodiceClient.Text.Length > 5) Then
                txtSblocco.Text = Functions.crypta(txtCodiceClient.Text.Replace(Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberGroupSeparator, ""))
                ' The log records the client code as typed, separators included, next to the
                ' derived code.
                fendalia.common.MyLog.SystemInfo("frmSbloccoSconti", String.Format("Abilitato sblocco operazione Client: codice client {0} - codice sblocco {1}", txtCodiceClient.Text, txtSblocco.Text), Nothing)
            Else
                ' For example, "1.234" has length 5 and is rejected, while "12.345" is accepted
                ' and "12345" is derived.
                frmMsgBox.MostraMessaggio("Codice errato. caratteri mancanti!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                txtSblocco.Text = ""
            End If
        Catch ex As Exception
            ' Any failure clears the code with no message, including a logging failure after the
            ' code was already shown.
            txtSblocco.Text = ""
        End Try

    End Sub

    Private Sub cmdEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEsci.Click
        Me.Close()
    End Sub

End Class
