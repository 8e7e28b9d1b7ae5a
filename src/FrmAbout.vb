Imports DorvoRio.Manager

Public NotInheritable Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Registers this form with the main form's style manager so it takes the application's
        ' visual style.
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        ' Set the title of the form.
        Dim applicationTitle As String
        ' With no title set, the assembly name without its extension is used instead.
        If My.Application.Info.Title <> "" Then
            applicationTitle = My.Application.Info.Title
        Else
            applicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("Informazioni su {0}", applicationTitle)
        ' Initialize all of the text displayed on the About Box.
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format("Versione {0}", My.Application.Info.Version.ToString)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = "Esempio Software " & vbCrLf & " Via Esempio, 1 " & vbCrLf & " 00000 Città Esempio (XX) " & vbCrLf & " Tel. +39 0000000000 "
        Me.TextBox1.Text = "DorvoRio " &
                            String.Format("Versione {0}", My.Application.Info.Version.ToString) &
                            vbCrLf & vbCrLf &
                            "Produttore" & vbCrLf &
                            "  Esempio Software srl" & vbCrLf &
                            "  Via Esempio, 1" & vbCrLf &
                            "  00000 Città Esempio(XX)" & vbCrLf &
                            "  Tel. +39 0000 00 00 00" & vbCrLf &
                            "  Fax +39 0000 00 00 01" & vbCrLf & vbCrLf &
                            "Copyright © Esempio Software 2008"

        ' informazioni sul cliente
        Try

            Dim cliMng As New ClientiManager
            ' The dialog reads the client record with key "1", whatever shop is configured.
            Dim cliente As ClientiManager.Cliente = cliMng.leggiCliente("1")

            Dim datiInUtilizzo As String
            ' ToUpper makes the match case-insensitive, so "server" also takes this branch and
            ' skips the shop lookup.
            If CFGManager.IDNegozio.ToUpper = "SERVER" Then
                ' The register type name is picked by position from the TipoCassa enum's names, so
                ' a TipoCassa of 2 shows the third name. It is shown only when LeggiDatiDaCassa is
                ' true.
                datiInUtilizzo = "In utilizzo presso: " & vbCrLf & _
                                 " SERVER" & vbCrLf & vbCrLf & _
                                 " Cassa: " & CFGManager.CassaPredefinita.ToString & _
                                         IIf(CFGManager.LeggiDatiDaCassa,
                                          " - " & [Enum].GetNames(GetType(CassaManager.TipoCassa))(CFGManager.TipoCassa),
                                          "")
            Else

                Dim manNeg As New NegoziManager
                Dim neg As NegoziManager.Negozio = _
                    manNeg.leggiNegozio(CFGManager.IDNegozio)

                ' The province is added in parentheses only when it is not empty.
                datiInUtilizzo = "In utilizzo presso:" & vbCrLf & _
                    neg.IDNegozio & "-" & neg.Descrizione & vbCrLf & " " & _
                    neg.Indirizzo & vbCrLf & " " & _
                    neg.CAP & " " & _
                    neg.Citta & _
                    IIf(neg.Provincia = "", "", " (" & neg.Provincia & ")") & vbCrLf & vbCrLf & _
                    " Cassa: " & CFGManager.CassaPredefinita.ToString & _
                                 IIf(CFGManager.LeggiDatiDaCassa,
                                  " - " & [Enum].GetNames(GetType(CassaManager.TipoCassa))(CFGManager.TipoCassa),
                                  "")
            End If


            ' An empty phone or fax drops its label but still leaves the line break.
            Me.TextBox2.Text = cliente.RagioneSociale & vbCrLf & " " & _
                    cliente.Indirizzo & vbCrLf & " " & _
                    cliente.CAP & " " & _
                    cliente.Citta & _
                    IIf(cliente.Provincia = "", "", " (" & cliente.Provincia & ")") & vbCrLf & _
                    IIf(cliente.Telefono = "", "", " tel. " & cliente.Telefono) & vbCrLf & _
                    IIf(cliente.Fax = "", "", " fax  " & cliente.Fax) & vbCrLf & vbCrLf & _
                    datiInUtilizzo

        Catch ex As Exception

        End Try

        ' This appends to whatever TextBox2 already holds, so it runs even if the client block
        ' failed. A zero key shows "DEMO". Otherwise process 3, key 1234 and mode "server" give
        ' "3-1234-S".
        Me.TextBox2.Text = Me.TextBox2.Text.ToString & vbCrLf & vbCrLf & vbCrLf & "Codice di Attivazione" & vbCrLf & " " & _
                            IIf(CFGManager.ActivationKey = 0, "DEMO", CFGManager.IDProcesso.ToString & "-" & CFGManager.ActivationKey.ToString & "-" & CFGManager.Modalita.ToUpper.Substring(0, 1))
    End Sub

    Private Sub UiButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UiButton1.Click
        Me.Close()
    End Sub

    Private Sub frmAbout_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Focus goes to the close button rather than a text box, so keyboard input acts on that
        ' button first.
        Me.UiButton1.Focus()
    End Sub

    Private Sub btnStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStampa.Click
        ' FullWindow prints the whole window, including its borders and title bar.
        Me.PrintForm1.Print(Me, Microsoft.VisualBasic.PowerPacks.Printing.PrintForm.PrintOption.FullWindow)
    End Sub
End Class
