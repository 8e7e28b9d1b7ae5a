''' <summary>
''' Shows a modal message dialog and returns the user's answer as a Boolean. The shared
''' MostraMessaggio builds a new instance, sets its optional title, message and font, and shows
''' either the single OK button or the Yes/No pair. It then shows the form modally and reads the
''' private ret field once ShowDialog returns. The button handlers set ret and close the form, and
''' the Shown handler moves focus to the button chosen by tipo and defaultButton. On Load the form
''' registers itself with frmDorvoRio.VisualStyleManager1.
''' </summary>
Public Class frmMsgBox

    Public Enum tipoFinestra
        Ok
        SiNo
    End Enum

    Public Enum defaultposition
        Si
        No
    End Enum

    ''' <summary>
    ''' True after OK or Si; stays False after No or any other close, because MostraMessaggio resets
    ''' it before showing.
    ''' </summary>
    Dim ret As Boolean
    Public defaultButton As defaultposition
    Public tipo As tipoFinestra


    Public Shared Function MostraMessaggio(msg As String, Optional tipo As tipoFinestra = tipoFinestra.Ok, Optional defaultButton As defaultposition = defaultposition.Si, Optional titolo As String = Nothing, Optional font As Font = Nothing) As Boolean
        Dim frmMsgBox As New frmMsgBox

        If titolo IsNot Nothing Then
            frmMsgBox.uiPanelMessage.Text = titolo
        End If

        ' Kept on the instance because the Shown handler reads them later; defaultButton only
        ' matters for SiNo.
        frmMsgBox.defaultButton = defaultButton
        frmMsgBox.tipo = tipo
        frmMsgBox.ret = False
        frmMsgBox.lblMsg.Text = msg
        If font Is Nothing = False Then
            frmMsgBox.lblMsg.Font = font
        End If

        'gestisce visibile pulsanti
        If tipo = tipoFinestra.Ok Then
            frmMsgBox.btnNo.Visible = False
            frmMsgBox.btnSi.Visible = False
            frmMsgBox.btnOK.Visible = True
        Else
            frmMsgBox.btnNo.Visible = True
            frmMsgBox.btnSi.Visible = True
            frmMsgBox.btnOK.Visible = False
        End If

        'posiziona e scatena form
        frmMsgBox.CenterToParent()
        frmMsgBox.ShowDialog()

        ' Read ret before Dispose; ShowDialog returns only after a handler or the user closes the
        ' form.
        MostraMessaggio = frmMsgBox.ret
        frmMsgBox.Dispose()
    End Function

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ret = True
        Me.Close()
    End Sub

    Private Sub btnSi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSi.Click
        ret = True
        Me.Close()
    End Sub

    Private Sub btnNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNo.Click
        ret = False
        Me.Close()
    End Sub

    Private Sub frmMsgBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
    End Sub

    ''' <summary>
    ''' Focus is set here rather than before ShowDialog, since controls cannot take focus until the
    ''' form is displayed.
    ''' </summary>
    Private Sub frmMsgBox_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If tipo = tipoFinestra.Ok Then
            btnOK.Focus()
        Else
            If defaultButton = defaultposition.No Then
                btnNo.Focus()
            Else
                btnSi.Focus()
            End If
        End If

    End Sub
End Class
