Imports System.IO
Imports System.Windows.Forms
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager
Imports Xunit

' The session, the shell and its settings (JOBS §4 A), through the main window and the windows it
' opens, on the test database and the settings files of the test run. (The start itself, frmDorvoRio's
' Shown, reads the runner's product version "2.9.3+…" as a Version: it is run by hand, see README.)
Public Class ShellTests

    Private Shared Function Nuovo(ByVal prefisso As String) As String
        Return prefisso & Guid.NewGuid.ToString("N").Substring(0, 7)
    End Function

    Private Shared Function NuovoNegozio() As String
        Dim codice As String = Nuovo("S")
        Call New NegoziManager().nuovo(New NegoziManager.Negozio(codice, 0, "Negozio " & codice, "", "", "", "", "", "", "", "", ""))
        Return codice
    End Function

    ' The login of the start: a wrong password is refused and the window stays for another try, the
    ' right one opens the session; Annulla gives no user.
    <Fact>
    Public Sub J01_login_opens_the_session_and_refuses_a_wrong_password()
        TestDb.Connetti("SERVER")
        Dim utente As CurrentUser = Nothing
        Dim msg As List(Of String) = Rispondendo(Sub() Call New frmLogin().Avvia(utente),
                                                 Sub(f)
                                                     CType(Campo(f, "txtNome"), TextBox).Text = "admin"
                                                     CType(Campo(f, "txtPassword"), TextBox).Text = "sbagliata"
                                                     Premi("btnOK")(f)
                                                     Accedi("admin", "admin")(f)
                                                 End Sub)
        Assert.Equal({"Utente o password non validi."}, msg.ToArray)
        Assert.True(utente.Autorizzato)
        Assert.Equal("admin", utente.Nome)

        Rispondendo(Sub() Call New frmLogin().Avvia(utente), Premi("btnAnnulla"))
        Assert.Null(utente)
    End Sub

    ' Head office, an operator without a shop of its own and more shops: the shop ticked is the one
    ' the session works for.
    <Fact>
    Public Sub J02_choose_the_working_store()
        TestDb.Connetti("SERVER")
        NuovoNegozio()
        Dim scelto As String = NuovoNegozio()
        Dim scelta As New frmSceltaNegozio(CFGManager.IDNegozio, Nothing, True)
        Rispondendo(Sub() scelta.ShowDialog(),
                    Sub(f)
                        Dim g As Janus.Windows.GridEX.GridEX = Campo(f, "grdNegozi")
                        For Each r As Janus.Windows.GridEX.GridEXRow In g.GetDataRows
                            r.IsChecked = CStr(r.Cells("Negozio").Value) = scelto
                        Next
                        Premi("btnOK")(f)
                    End Sub)
        Assert.Equal(DialogResult.OK, scelta.DialogResult)
        Assert.Equal({scelto}, scelta.IDNegozio.ToArray)
    End Sub

    ' What the start checks before the ribbon opens: a shop the mode accepts (a till is never the
    ' head office), a known season code with its year; the first-run window records shop, season and,
    ' on a till, a register other than 0.
    <Fact>
    Public Sub J03_first_run_setup_records_store_season_and_register()
        Dim principale As frmDorvoRio = FinestraPrincipale()
        TestDb.Connetti("SERVER")
        Assert.True(principale.VerificaNegozioImpostato("SERVER"))
        Assert.False(principale.VerificaNegozioImpostato("NONCE"))
        Assert.True(principale.VerificaStagioneImpostata("AI2026"))
        Assert.False(principale.VerificaStagioneImpostata("XX2026"))
        Assert.False(principale.VerificaStagioneImpostata("AI"))

        TestDb.Connetti("CLIENT")
        Dim negozio As String = NuovoNegozio()
        Assert.False(principale.VerificaNegozioImpostato("SERVER"))
        Assert.True(principale.VerificaNegozioImpostato(negozio))
        Try
            CFGManager.CassaPredefinita = 0
            Dim impostazioni As New frmImpostazioni
            Dim msg As List(Of String) = Rispondendo(Sub() impostazioni.ShowDialog(),
                        Sub(f)
                            CType(Campo(f, "cmbIDNegozio"), Janus.Windows.EditControls.UIComboBox).SelectedValue = negozio
                            CType(Campo(f, "cmbStagione"), Janus.Windows.EditControls.UIComboBox).SelectedValue = "PE"
                            CType(Campo(f, "edAnnoStagione"), Janus.Windows.GridEX.EditControls.NumericEditBox).Value = 2031
                            Premi("btnOK")(f)
                            CType(Campo(f, "edCassaPredefinita"), Janus.Windows.GridEX.EditControls.NumericEditBox).Value = 2
                            Premi("btnOK")(f)
                        End Sub)
            Assert.Equal({"Indicare la cassa predefinita."}, msg.ToArray)
            Assert.Equal(DialogResult.OK, impostazioni.DialogResult)
            Dim generale As New XMLFileConfig(".\ConfigurationFiles\Generale.xml")
            Assert.Equal(negozio, generale.GetSettingDefault("IDNegozio", ""))
            Assert.Equal("PE2031", generale.GetSettingDefault("StagioneCorrente", ""))
            Assert.Equal("2", generale.GetSettingDefault("CassaPredefinita", ""))
        Finally
            TestDb.Connetti("SERVER")
            CFGManager.IDNegozio = "SERVER"
            CFGManager.StagioneCorrente = "AI" & Now.Year
        End Try
    End Sub

End Class
