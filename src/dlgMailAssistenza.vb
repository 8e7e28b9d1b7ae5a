''' <summary>
''' Shows a support-request web page for the current shop and stores the contact details found in
''' it. On load, the dialog builds a customer label, telephone and e-mail from the shop and client
''' records, or from the first client and the configured contacts when the shop id is "SERVER". It
''' passes them as escaped query parameters to the embedded browser. On close, the telephone and
''' e-mail are read back from the page's input fields and written to the configuration.
''' </summary>
Public Class dlgMailAssistenza
    Dim referente As String = ""
    Dim telefono As String = ""
    Dim mail As String = ""

    Private Sub dlgMailAssistenza_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Cliente As String = Manager.CFGManager.IDNegozio
        Dim manCliente As New Manager.ClientiManager
        Try
            ' The comparison ignores case, so "server" also takes the else branch.
            If Not Manager.CFGManager.IDNegozio.ToUpper = "SERVER" Then
                Dim manNegozio As New Manager.NegoziManager
                Dim negozio As Manager.NegoziManager.Negozio = manNegozio.leggiNegozio(Manager.CFGManager.IDNegozio)
                Dim client As Manager.ClientiManager.Cliente
                client = manCliente.leggiCliente(negozio.Cliente)
                Cliente = negozio.Descrizione & " - " & client.RagioneSociale
                ' A blank or whitespace-only shop telephone, such as "  ", falls back to the
                ' configured telephone; the mail on the next line follows the same rule.
                telefono = If(negozio.Telefono.Trim = "", Manager.CFGManager.RecapitoTelefono, negozio.Telefono)
                mail = If(negozio.Mail.Trim = "", Manager.CFGManager.RecapitoMail, negozio.Mail)
                manNegozio = Nothing
            Else
                ' Takes index 0 of the list of clients of type Cliente.
                Dim client As Manager.ClientiManager.Cliente = manCliente.leggiClienti(Manager.ClientiManager.TipoCliente.Cliente)(0)
                Cliente = Cliente & " - " & client.RagioneSociale
                telefono = Manager.CFGManager.RecapitoTelefono
                mail = Manager.CFGManager.RecapitoMail
            End If
        Catch ex As Exception

        Finally
            manCliente = Nothing
        End Try


        ' If(x, "") turns Nothing into an empty string before escaping.
        Dim url As String = "http://assistenza.example/Default.aspx?da=" & Uri.EscapeDataString(If(Cliente, "")) & _
            "&tel=" & Uri.EscapeDataString(If(telefono, "")) & _
                "&mail=" & Uri.EscapeDataString(If(mail, ""))

        WebBrowser1.Navigate(url)
    End Sub

    Private Sub salvaDatiInseriti()
        Dim strTelefono As String = Manager.CFGManager.RecapitoTelefono
        Dim strMail As String = Manager.CFGManager.RecapitoMail
        Dim strSorgente As String = Me.WebBrowser1.DocumentText
        Dim strCercaTelefono As String = "<input name=""txtTelefono"" type=""text"" value="""
        Dim strCercaMail As String = "<input name=""txtMail"" type=""text"" value="""
        Dim intPos As Integer = 0
        Dim intPosChiuditag As Integer
        Dim intPosChiuditagMail As Integer


        intPos = strSorgente.IndexOf(strCercaTelefono)
        ' When the field is not found (index -1 or 0), the stored contact is kept.
        If intPos > 0 Then
            ' For value="0123" the start moves past the opening quote, the next quote ends the
            ' value, and Substring returns 0123.
            intPos = intPos + strCercaTelefono.Length
            intPosChiuditag = strSorgente.IndexOf("""", intPos)
            strTelefono = strSorgente.Substring(intPos, intPosChiuditag - intPos)
        End If

        intPos = strSorgente.IndexOf(strCercaMail)
        If intPos > 0 Then
            intPos = intPos + strCercaMail.Length
            intPosChiuditagMail = strSorgente.IndexOf("""", intPos)
            strMail = strSorgente.Substring(intPos, intPosChiuditagMail - intPos)
        End If

        ' Both values are written back even when unchanged.
        Manager.CFGManager.RecapitoTelefono = strTelefono
        Manager.CFGManager.RecapitoMail = strMail
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Saving runs before Close while the page text is still readable.
        salvaDatiInseriti()
        Me.Close()
    End Sub
End Class
