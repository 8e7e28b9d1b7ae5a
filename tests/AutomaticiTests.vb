Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager
Imports Xunit

' What the program does by itself: the main window's timers, the web copies of the shop's documents sent to the
' head office (stubs/WebServices at DORVORIO_TEST_WEB_URL) after each save, the transfer's mail (SMTP server of
' the test run), the log pruning and the free-gift VAT of the start.
Public Class AutomaticiTests

    ''' <summary>
    ''' Threads that the managers start when they save or send, which xUnit keeps per test because
    ''' it creates a new instance of the class for each test; the helpers join them so each
    ''' document's copy is finished before the asserts.
    ''' </summary>
    Private ReadOnly lst As New List(Of Thread)

    ''' <summary>
    ''' Runs before each test: it reloads the settings and then points the web save of documents at
    ''' the stub URL from the environment, with an empty user name.
    ''' </summary>
    Public Sub New()
        CFGManager.caricaImpostazioni()
        CFGManager.ServerWebSalvaDocumenti = Environment.GetEnvironmentVariable("DORVORIO_TEST_WEB_URL")
        CFGManager.UsernameWebSalvaDocumenti = ""
    End Sub

    ''' <summary>Runs a handler or procedure of the main window, as its timer or its start does.</summary>
    Private Shared Sub Esegui(ByVal finestra As frmDorvoRio, ByVal nome As String, ByVal ParamArray argomenti() As Object)
        ' Only non-public instance members are found, so the name must be a private or Friend
        ' handler or step of the window.
        GetType(frmDorvoRio).GetMethod(nome, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(finestra, argomenti)
    End Sub

    Private Shared Function Testo(ByVal finestra As frmDorvoRio, ByVal nome As String) As String
        ' The member is a non-public property, such as a designer control; its Text is read
        ' late-bound, so any type with a Text works.
        Return CallByName(GetType(frmDorvoRio).GetProperty(nome, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(finestra), "Text", CallType.Get).ToString
    End Function

    ''' <summary>A shop (CLIENT, test database) that the head office knows, with one receipt and one transfer saved at dtaAzione.</summary>
    Private Function NegozioConDocumenti(ByVal id As String, ByVal dtaAzione As Date, ByVal web As Boolean) As Tuple(Of ScontrinoManager.Scontrino, TrasferimentoManager.Trasferimento)
        Dim nm As New NegoziManager
        ' The shop is created first at the head office, with no mail address, so that the head
        ' office knows it.
        SyncTests.Sede()
        nm.nuovo(New NegoziManager.Negozio(id, 0, id, "", "", "", "", "", "", "", "", ""))
        SyncTests.Negozio(id)
        ' The shop's own database gets the shop again, now with a mail address, plus a destination
        ' shop with the id and "D" appended; the mail test looks for that destination's address.
        nm.nuovo(New NegoziManager.Negozio(id, 0, id, "", "", "", "", "", "", "", id & "@negozi.example", ""))
        nm.nuovo(New NegoziManager.Negozio(id & "D", 0, "Destinazione", "", "", "", "", "", "", "", "dest@negozi.example", ""))
        CFGManager.UsaServerWebSalvaDocumenti = web
        Dim art As String = SyncTests.NuovoArticolo(id)
        ' The receipt totals 10, matching its single line of quantity 1 at price 10.
        Dim sc As New ScontrinoManager.Scontrino(id, 10D, lst, 10D, 0D, 0D, 0D, 10D, 0D, NScontrinoFiscale:=1, Cassa:=1, OrigineNumFiscale:="sf.", Anno:="24", stagione:="P")
        sc.AggiungiRiga(art, 10D, 1D, 0D, 0D, 10D, ScontrinoManager.TipoVendita.VEN)
        sc.Salva("CLIENT", dtaAzione)
        ' the transfer's reason asks for a packing-list file (5th setting "C")
        TestDb.Sql("INSERT INTO Desvar (Chiave, Codice, Descrizione, Lingue) VALUES ('CAUSALE', @p0, 'Trasferimento', 'C ;S;;;C')", id)
        Dim tr As New TrasferimentoManager.Trasferimento(lst, id, 1, "24", Today, IDNegozioDestinazione:=id & "D", Causale:=id, IDTrClient:=0)
        ' Quantity 2 at price 10 gives the line total of 20.
        tr.InserisciRiga(art, 10D, 2D, 0D, 0D, 20D)
        tr.Salva("CLIENT", dtaAzione, False, web)
        ' Joining here means the save threads have ended before the caller checks anything.
        For Each t As Thread In lst
            t.Join()
        Next
        Return Tuple.Create(sc, tr)
    End Function

    ''' <summary>Receipts/transfers of the shop at the head office, once both are there (the transfer's copy travels on its own thread) or 20 s have passed.</summary>
    Private Shared Function Arrivati(ByVal id As String, Optional ByVal attendi As Boolean = True) As String
        SyncTests.Sede()
        ' With attendi False the deadline is already reached, so the loop counts once and returns.
        Dim fine As Date = If(attendi, Now.AddSeconds(20), Now)
        Dim esito As String
        Do
            ' The result is "receipts/transfers", so "1/0" means that only the receipt has
            ' arrived.
            esito = TestDb.Sql("SELECT COUNT(*) FROM ScontrinoT WHERE IDNegozio = @p0", id).ToString & "/" & TestDb.Sql("SELECT COUNT(*) FROM TrasferimentoT WHERE IDNegozio = @p0", id).ToString
            If esito = "1/1" OrElse Now > fine Then Exit Do
            Thread.Sleep(200)
        Loop
        ' Switches back to the shop's database, so the caller's next queries run there.
        SyncTests.Negozio(id)
        Return esito
    End Function

    <Fact>
    Public Sub J165_J166_saved_receipt_and_transfer_reach_the_head_office_and_the_transfer_is_mailed_and_packed()
        ' A letter plus 7 hex characters gives an 8-character id that no other run reuses.
        Dim id As String = "M" & Guid.NewGuid.ToString("N").Substring(0, 7)
        CFGManager.InviaMailBollaNegozioDestinatario = True
        CFGManager.OggettoMailBolla = "Bolla " & id
        CFGManager.CreaPLdaBolla = True
        ' The folder ends with a separator, as the setting is kept.
        CFGManager.FilesDestPath = Path.Combine(Path.GetTempPath, id) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(CFGManager.FilesDestPath)
        Dim doc = NegozioConDocumenti(id, Now, True)
        Assert.Equal("1/1", Arrivati(id))
        ' The shop's copy of the receipt is marked "RIC" once the head office has it.
        Assert.Equal("RIC", TestDb.Sql("SELECT SyncCS FROM ScontrinoT WHERE IDScontrinoTServer = @p0", doc.Item1.IDScontrinoTServer))
        ' The mail date must fall within the last minute.
        Assert.True(CDate(TestDb.Sql("SELECT DataMailDestinatario FROM TrasferimentoT WHERE IDTrasferimentoTServer = @p0", doc.Item2.IDTrasferimentoTServer)) > Now.AddMinutes(-1))
        Dim posta As String = File.ReadAllText(Environment.GetEnvironmentVariable("DORVORIO_TEST_SMTP_LOG"))
        ' The subject is OggettoMailBolla followed by the transfer number 1 and "del".
        Assert.Contains("Subject: Bolla " & id & " 1 del", posta)
        Assert.Contains("dest@negozi.example", posta)
        ' A packing-list file exists because CreaPLdaBolla is on and the reason's setting asks for
        ' one.
        Assert.NotEmpty(Directory.GetFiles(CFGManager.FilesDestPath))
    End Sub

    <Fact>
    Public Sub J163_J164_main_window_timers_show_the_clock_and_send_the_documents_left_behind()
        Dim id As String = "K" & Guid.NewGuid.ToString("N").Substring(0, 7)
        ' The documents are dated 10 minutes back and saved with web sending off, so they stay
        ' behind.
        Dim doc = NegozioConDocumenti(id, Now.AddMinutes(-10), False)
        Assert.Equal("0/0", Arrivati(id, False))
        CFGManager.UsaServerWebSalvaDocumenti = True
        CFGManager.TentaDiInviareScontriniNonSpediti = True
        Try
            Using main As New frmDorvoRio
                Esegui(main, "Timer1_Tick", Nothing, EventArgs.Empty)
                Assert.Equal(Format(Now, "dd/MM/yyyy HH:mm"), Testo(main, "CCCData"))
                ' Eleven task ticks must not send anything; the twelfth is the one expected to
                ' send.
                For i As Integer = 1 To 11
                    Esegui(main, "tmrTask_Tick", Nothing, EventArgs.Empty)
                Next
                Assert.Equal("0/0", Arrivati(id, False))
                Esegui(main, "tmrTask_Tick", Nothing, EventArgs.Empty)
                Assert.StartsWith("Task: ( ", Testo(main, "CCCTask"))
            End Using
        Finally
            ' Resetting in Finally keeps later tests from retrying the sends.
            CFGManager.TentaDiInviareScontriniNonSpediti = False
        End Try
        ' The send may run on a thread, so this waits up to 20 s for both documents.
        Assert.Equal("1/1", Arrivati(id))
        Assert.Equal("RIC", TestDb.Sql("SELECT SyncCS FROM ScontrinoT WHERE IDScontrinoTServer = @p0", doc.Item1.IDScontrinoTServer))
        Assert.Equal("RIC", TestDb.Sql("SELECT SyncCS FROM TrasferimentoT WHERE IDTrasferimentoTServer = @p0", doc.Item2.IDTrasferimentoTServer))
    End Sub

    <Fact>
    Public Sub J164_a_receipt_left_behind_waits_the_minutes_of_the_settings()
        Dim id As String = "A" & Guid.NewGuid.ToString("N").Substring(0, 7)
        Dim nm As New NegoziManager
        SyncTests.Sede()
        nm.nuovo(New NegoziManager.Negozio(id, 0, id, "", "", "", "", "", "", "", "", ""))
        SyncTests.Negozio(id)
        ' The shop is registered again, this time in its own database.
        nm.nuovo(New NegoziManager.Negozio(id, 0, id, "", "", "", "", "", "", "", "", ""))
        CFGManager.UsaServerWebSalvaDocumenti = False
        Dim sc As New ScontrinoManager.Scontrino(id, 10D, lst, 10D, 0D, 0D, 0D, 10D, 0D, NScontrinoFiscale:=1, Cassa:=1, OrigineNumFiscale:="sf.", Anno:="24", stagione:="P")
        sc.AggiungiRiga("ART1", 10D, 1D, 0D, 0D, 10D, ScontrinoManager.TipoVendita.VEN)
        ' Dated 3 minutes back, the receipt is older than the 2-minute wait, so it qualifies.
        sc.Salva("CLIENT", Now.AddMinutes(-3))
        ' the save's own send thread ends before sending is turned on, as the timer's send alone is tried here
        For Each t As Thread In lst
            t.Join()
        Next
        CFGManager.UsaServerWebSalvaDocumenti = True
        ' MinutiAttesaInvioScontriniNoninInviati as shipped: 2
        Call New ScontrinoManager(lst).InviaScontrinoPiuVecchio()
        ' "1/0" is expected because this shop saved a receipt but no transfer.
        Assert.Equal("1/0", Arrivati(id, False))
    End Sub

    <Fact>
    Public Sub J172_J175_start_prunes_old_user_messages_and_provides_the_free_gift_VAT()
        ' The log and VAT checks run against the head-office database.
        TestDb.Connetti("SERVER")
        Dim marca As String = Guid.NewGuid.ToString("N")
        ' One message is two months old and one is current; the unique mark tells them apart from
        ' other rows.
        TestDb.Sql("INSERT INTO LogUtente (Data, Livello, Chiamante, Messaggio, Controllato) VALUES (@p0, 'ERROR', 'prova', @p1, 0)", Now.AddMonths(-2), "vecchio " & marca)
        TestDb.Sql("INSERT INTO LogUtente (Data, Livello, Chiamante, Messaggio, Controllato) VALUES (@p0, 'ERROR', 'prova', @p1, 0)", Now, "nuovo " & marca)
        ' The VAT code is "O" plus 6 characters, 7 in all.
        Dim iva As String = "O" & marca.Substring(0, 6)
        CFGManager.AbilitaFatture = True
        CFGManager.CodiceIVAOmaggi = iva
        Using main As New frmDorvoRio
            ' Loading the log returns the current messages and removes the old one, as the next
            ' asserts check.
            Dim messaggi As DataTable = main.CaricaLog()
            Assert.Contains(messaggi.AsEnumerable, Function(r) r("Messaggio").ToString = "nuovo " & marca)
            Assert.Equal(0, CInt(TestDb.Sql("SELECT COUNT(*) FROM LogUtente WHERE Messaggio = @p0", "vecchio " & marca)))
            ' The panel caption carries the count of loaded rows.
            Assert.Equal("Messaggi (" & messaggi.Rows.Count & ")", Testo(main, "uiMessaggiPanel"))
            ' With invoices enabled, this step provides the free-gift VAT code, with description
            ' "Omaggi" and rate 0.
            Esegui(main, "AbilitaTastiFattura")
        End Using
        Assert.Equal("Omaggi", TestDb.Sql("SELECT des_iva FROM tblIva WHERE cod_iva = @p0", iva))
        Assert.Equal(0D, CDec(TestDb.Sql("SELECT prc_iva FROM tblIva WHERE cod_iva = @p0", iva)))
    End Sub

End Class
