Imports System.Data.SqlClient
Imports System.IO
Imports System.Threading
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager
Imports Xunit

' A shop (client mode, database DORVORIO_TEST_CNN) sends its fidelity movements to the head office's
' web service through SalvaDocumenti.Service1Client; the replacement in stubs/WebServices, started by the
' test run at DORVORIO_TEST_WEB_URL, keeps them in the head-office database DORVORIO_TEST_WEB_CNN.
Public Class WebServicesTests

    Private Shared Function Sede(ByVal sql As String, ByVal ParamArray valori() As Object) As Object
        Using cn As New SqlConnection(Environment.GetEnvironmentVariable("DORVORIO_TEST_WEB_CNN"))
            cn.Open()
            Dim cmd As New SqlCommand(sql, cn)
            For i As Integer = 0 To valori.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valori(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Private Shared Function Negozio(ByVal sql As String, ByVal card As String) As Object
        Using cn As New SqlConnection(SQLDatabase.ConnectionString)
            cn.Open()
            Dim cmd As New SqlCommand(sql, cn)
            cmd.Parameters.AddWithValue("@p0", card)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Private Shared Sub InviaMovimenti()
        Dim lst As New List(Of Thread)
        PromozioniManager.RichiediSalvaMovimentiPromoFidelityNonInviateNelWeb(lst)
        For Each t As Thread In lst
            t.Join()
        Next
    End Sub

    <Fact>
    Public Sub J167_fidelity_movement_reaches_the_head_office_once_it_knows_the_shop()
        Dim cartella As String = Path.Combine(System.Windows.Forms.Application.StartupPath, "ConfigurationFiles")
        Directory.CreateDirectory(cartella)
        If Not File.Exists(Path.Combine(cartella, "Generale.xml")) Then File.WriteAllText(Path.Combine(cartella, "Generale.xml"), "<configuration><appSettings /></configuration>")
        SQLDatabase.ConnectionString = Environment.GetEnvironmentVariable("DORVORIO_TEST_CNN")
        Dim modalita As String = CFGManager.Modalita
        Dim idNegozio As String = "W" & Guid.NewGuid.ToString("N").Substring(0, 7)
        Dim card As String = idNegozio & "C"
        CFGManager.Modalita = "CLIENT"
        CFGManager.IDNegozio = idNegozio
        CFGManager.UsaServerWebSalvaDocumenti = True
        CFGManager.ServerWebSalvaDocumenti = Environment.GetEnvironmentVariable("DORVORIO_TEST_WEB_URL")
        CFGManager.UsernameWebSalvaDocumenti = ""
        Try
            PromozioniManager.creaFidelity(card, "CIR", PromozioniManager.statoFidelity.ABILITATA, Nothing, "Rossi Anna", "Via Po 2", "Torino", "TO", "10100", "IT",
                                           "", "", "", #3/4/1980#, "F", "", Nothing, "NEW")
            ' the card saved goes on by itself, and is marked received once the head office has it
            Dim fine As Date = Now.AddSeconds(20)
            While CStr(Negozio("SELECT SyncCS FROM Fidelity WHERE CodiceCard = @p0", card)) <> "RIC" AndAlso Now < fine
                Thread.Sleep(200)
            End While
            Assert.Equal("Rossi Anna", Sede("SELECT RagioneSociale FROM Fidelity WHERE CodiceCard = @p0", card))
            PromozioniManager.creaMovimentoFidelity(PromozioniManager.tipoMovimentoPromo.CARICO_PER_CLIENTE, card, "CIR", idNegozio, "prova")

            ' a shop the head office doesn't know is refused: the movement waits as SPE
            InviaMovimenti()
            Assert.Equal("SPE", Negozio("SELECT SyncCS FROM MovimentiFidelity WHERE CodiceCard = @p0", card))
            Assert.Equal(0, CInt(Sede("SELECT COUNT(*) FROM MovimentiFidelity WHERE CodiceCard = @p0", card)))

            Sede("INSERT INTO Negozio (IDNegozio, IDCliente, Descrizione, Indirizzo, Citta, CAP, Provincia, Paese) VALUES (@p0, 0, @p0, '', '', '', '', '')", idNegozio)
            InviaMovimenti()
            Assert.Equal("RIC", Negozio("SELECT SyncCS FROM MovimentiFidelity WHERE CodiceCard = @p0", card))
            Assert.Equal("RIC", Negozio("SELECT SyncCS FROM Fidelity WHERE CodiceCard = @p0", card))
            Assert.Equal("CARICO_PER_CLIENTE", Sede("SELECT TipoMov FROM MovimentiFidelity WHERE CodiceCard = @p0 AND IDNegozio = @p1 AND SyncCS = 'RIC'", card, idNegozio))
            Assert.Equal("Rossi Anna", Sede("SELECT RagioneSociale FROM Fidelity WHERE CodiceCard = @p0", card))
        Finally
            CFGManager.Modalita = modalita
        End Try
    End Sub

    ''' <summary>The head office's stock row of the article at the shop: the columns named, then its total.</summary>
    Private Shared Function Giacenza(ByVal articolo As String, ByVal negozio As String, ByVal ParamArray colonne() As String) As Decimal()
        Return colonne.Concat({"GiacenzaTotale"}).Select(Function(c) CDec(Sede("SELECT " & c & " FROM Giacenza WHERE IDArticolo = @p0 AND IDNegozio = @p1", articolo, negozio))).ToArray
    End Function

    ' A sale and a transfer saved on the shop reach the head office through the web service and move its stock as
    ' its own import books them; cancelled on the shop and sent again, they replace the copies and take it back.
    <Fact>
    Public Sub J165_J70_documents_received_move_the_head_office_stock_and_cancelled_take_it_back()
        Dim lst As New List(Of Thread)
        Dim id As String = "V" & Guid.NewGuid.ToString("N").Substring(0, 7)
        Dim art As String = Nothing
        CFGManager.caricaImpostazioni()
        CFGManager.UsaServerWebSalvaDocumenti = True
        CFGManager.ServerWebSalvaDocumenti = Environment.GetEnvironmentVariable("DORVORIO_TEST_WEB_URL")
        CFGManager.UsernameWebSalvaDocumenti = ""
        ' the shop, the destination and the article, at the head office and on the shop
        For Each sede As Boolean In {True, False}
            If sede Then SyncTests.Sede() Else SyncTests.Negozio(id)
            Dim nm As New NegoziManager
            nm.nuovo(New NegoziManager.Negozio(id, 0, id, "", "", "", "", "", "", "", "", ""))
            nm.nuovo(New NegoziManager.Negozio(id & "D", 0, "Destinazione", "", "", "", "", "", "", "", "", ""))
            art = SyncTests.NuovoArticolo(id)
        Next
        Dim sc As New ScontrinoManager.Scontrino(id, 50D, lst, 50D, 0D, 0D, 0D, 50D, 0D, NScontrinoFiscale:=1, Cassa:=1, OrigineNumFiscale:="sf.", Anno:="24", stagione:="P")
        sc.AggiungiRiga(art, 25D, 2D, 0D, 0D, 50D, ScontrinoManager.TipoVendita.VEN)
        sc.Salva("CLIENT", Now)
        Dim tr As New TrasferimentoManager.Trasferimento(lst, id, 1, "24", Today, IDNegozioDestinazione:=id & "D", Causale:="TRA", IDTrClient:=0)
        tr.InserisciRiga(art, 25D, 1D, 0D, 0D, 25D)
        tr.Salva("CLIENT", Now)
        lst.ForEach(Sub(t) t.Join())
        Dim fine As Date = Now.AddSeconds(20)
        While CStr(TestDb.Sql("SELECT SyncCS FROM TrasferimentoT WHERE IDTrasferimentoTServer = @p0", tr.IDTrasferimentoTServer)) <> "RIC" AndAlso Now < fine
            Thread.Sleep(200)
        End While
        Assert.Equal({-2D, -1D, -3D}, Giacenza(art, id, "ScaricoScontriniServer", "ScaricoBolleServer"))
        Assert.Equal({1D, 1D}, Giacenza(art, id & "D", "CaricoBolleServer"))
        Assert.Equal(3, CInt(Sede("SELECT COUNT(*) FROM Movimento WHERE IDArticolo = @p0", art)))

        ' cancelled on the shop and sent again as the shop resends them
        Call New ScontrinoManager(lst).CancellaScontrino(sc.IDScontrinoTServer, True, False)
        Call New ScontrinoManager.Scontrino(sc.IDScontrinoTServer, lst, False, False).SalvaScontrinoNelWeb()
        Dim trm As New TrasferimentoManager(lst)
        trm.CancellaTrasferimento(tr.IDTrasferimentoTServer, True)
        trm.CaricaTrasferimento(tr.IDTrasferimentoTServer, lst, True).RichiediSalvaTrasferimentoNelWebNoThread()
        Assert.Equal({0D, 0D, 0D}, Giacenza(art, id, "ScaricoScontriniServer", "ScaricoBolleServer"))
        Assert.Equal({0D, 0D}, Giacenza(art, id & "D", "CaricoBolleServer"))
        Assert.Equal(0, CInt(Sede("SELECT COUNT(*) FROM Movimento WHERE IDArticolo = @p0", art)))
        Assert.Equal("ELI", Sede("SELECT SyncCS FROM TrasferimentoT WHERE IDNegozio = @p0", id))
    End Sub

End Class
