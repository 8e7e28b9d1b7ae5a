Imports System.Data.Common
Imports System.Transactions
Imports DorvoRio.fendalia.common
Imports Xunit

' Counters, the Desvar code table and the users, on the test database (DORVORIO_TEST_CNN: connection
' string of the SQL Server replacement started by the test run).
Public Class FendaliaTests

    Shared Sub New()
        If String.IsNullOrEmpty(SQLDatabase.ConnectionString) Then SQLDatabase.ConnectionString = Environment.GetEnvironmentVariable("DORVORIO_TEST_CNN")
    End Sub

    Private Shared Function Nuova(ByVal prefisso As String) As String
        Return prefisso & Guid.NewGuid.ToString("N").Substring(0, 8)
    End Function

    ' Receipts, transfers and orders take their numbers here: each call gives the next one, also
    ' inside the callers' TransactionScope (the test run doesn't enlist, so no rollback is checked).
    <Fact>
    Public Sub Contatore_gives_the_next_number_also_inside_the_callers_transaction()
        Dim chiave As String = Nuova("T")
        Using cnn As DbConnection = SQLDatabase.getNewOpenConnection
            Assert.Equal(1L, ContatoreManager.getInstance.getLngContatore(cnn, chiave))
            Assert.Equal(2L, ContatoreManager.getInstance().getLngContatore(cnn, chiave))
            Assert.Equal("A3-", ContatoreManager.getInstance.getStrContatore(cnn, chiave, "A", "-"))
        End Using
        Using scope As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
            Using cnn As DbConnection = SQLDatabase.getNewOpenConnection
                Assert.Equal(4L, ContatoreManager.getInstance.getLngContatore(cnn, chiave))
            End Using
            scope.Complete()
        End Using
    End Sub

    ' StampaEtic/UltimoControllo, Inventario and the tables of sizes and colours: writing a key and
    ' code again replaces the row, a key is read in Sequenza order and cleared as a whole.
    <Fact>
    Public Sub Desvar_writes_replaces_reads_and_clears_a_key()
        Dim dvm As New DesvarManager
        Dim chiave As String = Nuova("K")
        dvm.nuovo(New DesvarManager.DesVar(chiave, "B", "seconda", 2, 0, "", ""))
        dvm.nuovo(New DesvarManager.DesVar(chiave, "A", "vecchia", "it", "nota"))
        dvm.nuovo(New DesvarManager.DesVar(chiave, "A", "prima", 1, 0, "", "nota"))

        Dim tutte As List(Of DesvarManager.DesVar) = dvm.leggi(chiave, "")
        Assert.Equal({"A", "B"}, tutte.Select(Function(d) d.Codice).ToArray)
        Dim a As DesvarManager.DesVar = dvm.leggi(chiave, "A").Single
        Assert.Equal("prima", a.Descrizione)
        Assert.Equal(1, a.Sequenza)
        Assert.Equal("nota", a.Note)

        dvm.cancellaChiave(chiave)
        Assert.Empty(dvm.leggi(chiave))
    End Sub

    ' Login and the role checks at start: an administrator has no store, a shop user is an
    ' operatore with its store, a wrong password authorises nobody.
    <Fact>
    Public Sub CurrentUser_logs_in_administrators_and_shop_users()
        Dim utente As CurrentUser = CurrentUser.GetInstance
        Dim admin As String = Nuova("adm"), negozio As String = Nuova("neg")
        utente.Nuovo(admin, "pw1", "Amministratore", CurrentUser.TipoUtente.amministratore, Nothing)
        utente.Nuovo(negozio, "pw2", "Cassa", CurrentUser.TipoUtente.operatore, "N01")
        Try
            Assert.True(utente.Login(admin, "pw1"))
            Assert.Equal(CurrentUser.TipoUtente.amministratore, CurrentUser.GetInstance.Tipo)
            Assert.Null(CurrentUser.GetInstance.NegozioAssociato)

            Assert.True(utente.Login(negozio, "pw2"))
            Assert.Equal(negozio, CurrentUser.GetInstance.Nome)
            Assert.Equal(CurrentUser.TipoUtente.operatore, utente.Tipo)
            Assert.Equal("N01", utente.NegozioAssociato)

            utente.Modifica(negozio, negozio, "pw3", "Cassa", CurrentUser.TipoUtente.operatore, "N02")
            Assert.Equal("N02", utente.NegozioAssociato)
            Assert.False(utente.Login(negozio, "pw2"))
            Assert.False(utente.Autorizzato)
        Finally
            utente.Cancella(admin)
            utente.Cancella(negozio)
        End Try
        Assert.False(utente.Login(admin, "pw1"))
    End Sub

End Class
