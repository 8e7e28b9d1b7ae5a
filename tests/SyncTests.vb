Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Janus.Windows.GridEX
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager
Imports Xunit

' Head office (SERVER, database DORVORIO_TEST_WEB_CNN) and a shop (CLIENT, database DORVORIO_TEST_CNN)
' exchange their packages over the FTP server of the test run (DORVORIO_TEST_FTP): the shop through its
' screens, the head office through the calls viewExport and viewImport make.
Public Class SyncTests

    Private ReadOnly lst As New List(Of Thread)

    Friend Shared Sub Sede()
        SQLDatabase.ConnectionString = Environment.GetEnvironmentVariable("DORVORIO_TEST_WEB_CNN")
        CFGManager.Modalita = "SERVER"
    End Sub

    Friend Shared Sub Negozio(ByVal idNegozio As String)
        TestDb.Connetti("CLIENT")
        CFGManager.IDNegozio = idNegozio
    End Sub

    ''' <summary>J158: the head office's export with 'Sincronizza tutto' ticked, for the shop given.</summary>
    Private Shared Sub InvioForzato(ByVal id As String)
        Dim tutto As Janus.Windows.Ribbon.ButtonCommand = CType(Membro(Principale, "btnSincronizzaTutto"), Janus.Windows.Ribbon.ButtonCommand)
        tutto.Checked = True
        Try
            Dim v As Control = Carica("DorvoRio.viewExport")
            CType(Ctl(v, "grdNegozi"), GridEX).GetRows().First(Function(r) r.Cells("IDNegozio").Value.ToString = id).Cells("Invia").Value = True
            Assert.Equal({"Esportazione completata con successo!"}, Messaggi(Sub() Clicca(v, "btnEsporta")))
        Finally
            tutto.Checked = False
        End Try
    End Sub

    Private Shared Function Cartella(ByVal negozio As String, ByVal sotto As String) As String()
        Return Directory.GetFiles(Path.Combine(Environment.GetEnvironmentVariable("DORVORIO_TEST_FTP_DIR"), negozio, sotto))
    End Function

    ''' <summary>Raises the Click of the named button of a screen, as a user's click does.</summary>
    Friend Shared Sub Clicca(ByVal schermo As Control, ByVal nome As String)
        GetType(Button).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(schermo.Controls.Find(nome, True)(0), {EventArgs.Empty})
    End Sub

    ''' <summary>Runs azione answering every message box it shows (Si/OK, or No) and returns their texts.</summary>
    Friend Shared Function Messaggi(ByVal azione As Action, Optional ByVal risposta As Boolean = True) As List(Of String)
        Dim testi As New List(Of String)
        Using t As New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   For Each f As frmMsgBox In Application.OpenForms.OfType(Of frmMsgBox)().ToList
                                       testi.Add(f.Controls.Find("lblMsg", True)(0).Text)
                                       Clicca(f, If(Not risposta, "btnNo", If(f.Controls.Find("btnOK", True)(0).Visible, "btnOK", "btnSi")))
                                   Next
                               End Sub
            t.Start()
            azione()
        End Using
        Return testi
    End Function

    Public Sub New()
        CFGManager.caricaImpostazioni()
        CFGManager.FTPPath = Environment.GetEnvironmentVariable("DORVORIO_TEST_FTP")
        CFGManager.FTPPassword = "dorvorio"
        CFGManager.UsaServerWebSalvaDocumenti = False
    End Sub

    ''' <summary>An article of the catalogue, coded and barcoded as codice, written as the article screen writes it; its IdArticolo.</summary>
    Friend Shared Function NuovoArticolo(ByVal codice As String, Optional ByVal descrizione As String = "Maglia", Optional ByVal gruppo As String = "G1", Optional ByVal costo As Decimal = 5D, Optional ByVal prezzo As Decimal = 25D) As String
        Dim articolo As New ArticoliManager.Articolo(New ArticoliManager.BarcodeManager.Barcode(codice), codice, "M", "BL", descrizione, gruppo, "F1", "D", "", "", "", "", "R1", "", "",
                                                     costo, prezzo, ArticoliManager.Articolo.StatoArticolo.Visibile, ArticoliManager.Articolo.TipoArticolo.Intero, "24", "", "P", "MA", "",
                                                     Nothing, Nothing, Nothing, Nothing, Nothing, "P", "", Now, ArticoliManager.Articolo.TipoModifica.Anagrafica)
        Assert.True(articolo.scriviDB(ArticoliManager.TipoGestione.Semplice, False, False, False))
        Return articolo.IdArticolo
    End Function

    ''' <summary>Ricevi Dati at the head office: the shops given checked in its list, then their documents imported.</summary>
    Private Shared Sub RiceviDati(ByVal ParamArray ids() As String)
        Sede()
        Using v As New viewImport
            Dim grd As GridEX = CType(v.Controls.Find("grdNegozi", True)(0), GridEX)
            grd.DataSource = New NegoziManager().ListaNegozi(True, False)
            For Each r As GridEXRow In grd.GetRows().Where(Function(x) ids.Contains(x.Cells(1).Value.ToString))
                r.CheckState = RowCheckState.Checked
            Next
            Assert.Equal({"Importazione completata con successo!"}, Messaggi(Sub() Clicca(v, "btnImportaDati")))
        End Using
    End Sub

    ''' <summary>The shop's Sincronizza Dati: its screen's button, answering the messages it shows.</summary>
    Friend Shared Function Sincronizza() As List(Of String)
        Using v As New viewClientImportExport
            Return Messaggi(Sub() Clicca(v, "btnEsporta"))
        End Using
    End Function

    <Fact>
    Public Sub J155_J156_J154_head_office_and_shop_exchange_tables_and_receipts()
        Dim id As String = "S" & Guid.NewGuid.ToString("N").Substring(0, 7)
        ' head office: the shop, its season and operator, one article in stock there
        Sede()
        Dim nm As New NegoziManager
        nm.nuovo(New NegoziManager.Negozio(id, 0, "Negozio " & id, "Via Po 1", "Torino", "10100", "TO", "IT", "", "", "", ""))
        Dim neg As NegoziManager.Negozio = nm.leggiNegozio(id)
        Dim stagione As New Stagione(Stagione.TipoStagione.AI, Today.AddDays(-10), Nothing, Today.ToString("yy"))
        stagione.Salva(neg)
        nm.nuovoOperatore(New NegoziManager.Operatore(0, id, "Anna", "01", "", False))
        Dim art As String = NuovoArticolo(id)
        ' a delivery-note reason with no flags (Lingue empty)
        Call New DesvarManager().nuovo(New DesvarManager.DesVar("CAUSALE", id, "Causale " & id))
        Dim mm As New MovimentiManager
        mm.nuovo(New MovimentiManager.Movimento(id, art, 4, Now, MovimentiManager.Movimento.TipoDocumentoEnum.Bolla, "1", 25D, 5D, 22D, "P", "24", 0, 1D, 0), MovimentiManager.TipoChiamante.Server)

        ' J155 Invia Dati: the package lands in the shop's IN folder
        Dim sm As New SyncManager(lst)
        Dim fm As New FilesManager(CFGManager.FilesSrcPath, CFGManager.FTPPath)
        Assert.True(fm.putFTPFiles(sm.esportaDati(neg, False, False, False, Date.MinValue), neg, FilesManager.TipoChiamante.Server))
        Assert.Single(Cartella(id, "IN"))

        ' J156 Sincronizza Dati: the shop, which has sold and sent goods, receives the tables and sends its documents
        Negozio(id)
        nm.nuovo(New NegoziManager.Negozio(id, 0, id, "", "", "", "", "", "", "", "", ""))
        CFGManager.StagioneCorrente = "PE2000"
        Dim sc As New ScontrinoManager.Scontrino(id, 25D, lst, 25D, 0D, 0D, 0D, 25D, 0D, NScontrinoFiscale:=1, Cassa:=1, OrigineNumFiscale:="sf.", Anno:="24", stagione:="P")
        sc.AggiungiRiga(art, 25D, 1D, 0D, 0D, 25D, ScontrinoManager.TipoVendita.VEN)
        sc.Salva("CLIENT", Now)
        Dim tr As New TrasferimentoManager.Trasferimento(lst, id, 1, "24", Today, Causale:="TR", IDTrClient:=0)
        tr.InserisciRiga(art, 25D, 2D, 0D, 0D, 50D)
        tr.Salva("CLIENT", Now)
        Assert.Equal({"Sincronizzazione completata con successo!"}, Sincronizza())
        Assert.Equal("Maglia", TestDb.Sql("SELECT Descrizione FROM Articolo WHERE IDArticolo = @p0", art))
        Assert.Equal(art, TestDb.Sql("SELECT IDArticolo FROM Barcode WHERE Barcode = @p0", id))
        Assert.Equal("Anna", TestDb.Sql("SELECT Commesso FROM Operatore WHERE IDNegozio = @p0", id))
        Assert.False(CBool(TestDb.Sql("SELECT StampaImporto FROM tblCausaleBolle WHERE Codice = @p0", id)))
        ' the head office's 4 with the shop's sale and note, which it had not counted yet
        Assert.Equal(1D, CDec(TestDb.Sql("SELECT GiacenzaTotale FROM Giacenza WHERE IDArticolo = @p0 AND IDNegozio = @p1", art, id)))
        Assert.Equal("AI20" & Today.ToString("yy"), CFGManager.StagioneCorrente)
        Assert.Equal("SPE", TestDb.Sql("SELECT SyncCS FROM ScontrinoT WHERE IDScontrinoTServer = @p0", sc.IDScontrinoTServer))
        Assert.Empty(Cartella(id, "IN"))

        ' J154 Ricevi Dati: the head office imports the documents of the shop checked in the list and sends their state back
        RiceviDati(id)
        Assert.Equal(25D, CDec(TestDb.Sql("SELECT SUM(d.Importo) FROM ScontrinoT t JOIN ScontrinoD d ON d.IDScontrinoTServer = t.IDScontrinoTServer WHERE t.IDNegozio = @p0 AND t.IDScontrinoTClient = @p1", id, sc.IDScontrinoTClient)))
        Assert.Equal(2D, CDec(TestDb.Sql("SELECT SUM(d.Quantita) FROM TrasferimentoT t JOIN TrasferimentoD d ON d.IDTrasferimentoTServer = t.IDTrasferimentoTServer WHERE t.IDNegozio = @p0", id)))
        Assert.Empty(Cartella(id, "OUT"))
        Assert.Single(Cartella(id, "IN"))

        ' the shop's next sync learns that its documents arrived
        Negozio(id)
        Assert.Equal({"Sincronizzazione completata con successo!"}, Sincronizza())
        Assert.Equal("RIC", TestDb.Sql("SELECT SyncCS FROM ScontrinoT WHERE IDScontrinoTServer = @p0", sc.IDScontrinoTServer))
        Assert.Equal("RIC", TestDb.Sql("SELECT SyncCS FROM TrasferimentoD WHERE IDTrasferimentoTServer = @p0", tr.IDTrasferimentoTServer))
    End Sub

    ' J154 Ricevi Dati for two shops in one run: the first has received the head office's data, the second never has, so
    ' its package brings no receipt date and the head office keeps none for it.
    <Fact>
    Public Sub J154_shop_with_no_receipt_date_imported_after_one_with_it_keeps_none()
        Dim ids As String() = {"C" & Guid.NewGuid.ToString("N").Substring(0, 7), "D" & Guid.NewGuid.ToString("N").Substring(0, 7)}
        Dim ricevuto As Date = Today.AddDays(-2).AddHours(9)
        Dim nm As New NegoziManager
        Sede()
        For Each id As String In ids
            nm.nuovo(New NegoziManager.Negozio(id, 0, "Negozio " & id, "", "", "", "", "", "", "", "", ""))
        Next
        ' each shop sends its package; the first had received the head office's data on that date
        For Each id As String In ids
            Negozio(id)
            nm.nuovo(New NegoziManager.Negozio(id, 0, id, "", "", "", "", "", "", "", "", ""))
            If id = ids(0) Then nm.ImpostaDataRicezioneDaServer(nm.leggiNegozio(id), ricevuto, True)
            Assert.Equal({"Sincronizzazione completata con successo!"}, Sincronizza())
        Next
        RiceviDati(ids)
        Assert.Equal(ricevuto, CDate(TestDb.Sql("SELECT DataRicezioneDaServer FROM Negozio WHERE IDNegozio = @p0", ids(0))))
        Assert.Equal(DBNull.Value, TestDb.Sql("SELECT DataRicezioneDaServer FROM Negozio WHERE IDNegozio = @p0", ids(1)))
    End Sub

    ' J156: after the head office's Invia Dati the shop annuls a sale the head office had counted and takes a return, both sent
    ' through the web service; its sync, with the stock sent before them, leaves the shop's stock as its own movements give.
    <Fact>
    Public Sub J156_sync_keeps_the_shops_movements_the_head_office_had_not_counted()
        Dim id As String = "K" & Guid.NewGuid.ToString("N").Substring(0, 7)
        Dim art As String = Nothing
        CFGManager.UsaServerWebSalvaDocumenti = True
        CFGManager.ServerWebSalvaDocumenti = Environment.GetEnvironmentVariable("DORVORIO_TEST_WEB_URL")
        CFGManager.UsernameWebSalvaDocumenti = ""
        For Each s As Boolean In {True, False}
            If s Then Sede() Else Negozio(id)
            Call New NegoziManager().nuovo(New NegoziManager.Negozio(id, 0, id, "", "", "", "", "", "", "", "", ""))
            art = NuovoArticolo(id)
        Next
        ' the head office gives the shop 4 pieces; the shop sells one, which the head office counts
        Sede()
        Call New MovimentiManager().nuovo(New MovimentiManager.Movimento(id, art, 4, Now, MovimentiManager.Movimento.TipoDocumentoEnum.Bolla, "1", 25D, 5D, 22D, "P", "24", 0, 1D, 0), MovimentiManager.TipoChiamante.Server)
        Negozio(id)
        Dim sc As New ScontrinoManager.Scontrino(id, 25D, lst, 25D, 0D, 0D, 0D, 25D, 0D, NScontrinoFiscale:=1, Cassa:=1, OrigineNumFiscale:="sf.", Anno:="24", stagione:="P")
        sc.AggiungiRiga(art, 25D, 1D, 0D, 0D, 25D, ScontrinoManager.TipoVendita.VEN)
        sc.Salva("CLIENT", Now)
        lst.ForEach(Sub(t) t.Join())
        ' Invia Dati: 3 pieces
        Sede()
        Dim neg As NegoziManager.Negozio = New NegoziManager().leggiNegozio(id)
        Assert.True(New FilesManager(CFGManager.FilesSrcPath, CFGManager.FTPPath).putFTPFiles(New SyncManager(lst).esportaDati(neg, False, False, False, Date.MinValue), neg, FilesManager.TipoChiamante.Server))
        ' the shop annuls the sale and takes one piece back: 5, as the head office now has too
        Negozio(id)
        Call New ScontrinoManager(lst).CancellaScontrino(sc.IDScontrinoTServer, True, False)
        Call New ScontrinoManager.Scontrino(sc.IDScontrinoTServer, lst, False, False).SalvaScontrinoNelWeb()
        Dim reso As New ScontrinoManager.Scontrino(id, -25D, lst, -25D, Cassa:=1, Data:=Now, Anno:="24", stagione:="P")
        reso.AggiungiRiga(art, 25D, 1D, 0D, 0D, 25D, ScontrinoManager.TipoVendita.RES)
        reso.Salva("CLIENT", Now)
        lst.ForEach(Sub(t) t.Join())
        Assert.Equal({"Sincronizzazione completata con successo!"}, Sincronizza())
        Assert.Equal(5D, CDec(TestDb.Sql("SELECT GiacenzaTotale FROM Giacenza WHERE IDArticolo = @p0 AND IDNegozio = @p1", art, id)))
    End Sub

    ' J156: the shop locked the price of one article; the next package from the head office brings it again, and the sync
    ' warns and offers it to the shop's choice
    <Fact>
    Public Sub J156_the_only_article_with_a_locked_price_is_offered_to_the_shop()
        Dim id As String = "B" & Guid.NewGuid.ToString("N").Substring(0, 7)
        Sede()
        Dim nm As New NegoziManager
        nm.nuovo(New NegoziManager.Negozio(id, 0, "Negozio " & id, "", "", "", "", "", "", "", "", ""))
        Dim neg As NegoziManager.Negozio = nm.leggiNegozio(id)
        Call New Stagione(Stagione.TipoStagione.AI, Today.AddDays(-10), Nothing, Today.ToString("yy")).Salva(neg)
        Dim art As String = NuovoArticolo(id)
        Dim sm As New SyncManager(lst)
        Dim fm As New FilesManager(CFGManager.FilesSrcPath, CFGManager.FTPPath)
        Assert.True(fm.putFTPFiles(sm.esportaDati(neg, True, False, False, Date.MinValue), neg, FilesManager.TipoChiamante.Server))
        Negozio(id)
        nm.nuovo(New NegoziManager.Negozio(id, 0, id, "", "", "", "", "", "", "", "", ""))
        Assert.Equal({"Sincronizzazione completata con successo!"}, Sincronizza())
        ' the shop locks the price as the article screen does
        Dim locale As New ArticoliManager.Articolo(art)
        locale.SetStatoPrezzoArticoloClient(ArticoliManager.Articolo.StatoPrezzoArticolo.Chiuso, locale.Prezzo, locale.Costo, "", locale.Prezzo, "Prezzo", "")

        ' the head office forces the send of every article (J158)
        Sede()
        InvioForzato(id)
        Negozio(id)
        Dim offerti As Integer = 0
        Dim testi As List(Of String)
        Using t As New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   For Each f As frmAggiornaBloccati In Application.OpenForms.OfType(Of frmAggiornaBloccati)().ToList
                                       offerti += 1
                                       f.Close()
                                   Next
                               End Sub
            t.Start()
            testi = Sincronizza()
        End Using
        Assert.Contains(testi, Function(m) m.StartsWith("ATTENZIONE: Alcuni articoli hanno i campi bloccati"))
        Assert.Equal(1, offerti)
    End Sub

    <Fact>
    Public Sub J158_forced_send_gives_the_shop_every_article()
        Dim id As String = "T" & Guid.NewGuid.ToString("N").Substring(0, 7)
        Sede()
        Dim nm As New NegoziManager
        nm.nuovo(New NegoziManager.Negozio(id, 0, "Negozio " & id, "", "", "", "", "", "", "", "", ""))
        ' an article the shop has never stocked
        Dim art As String = NuovoArticolo(id)
        InvioForzato(id)
        Using zip As New ICSharpCode.SharpZipLib.Zip.ZipFile(Cartella(id, "IN").Single)
            Using sr As New StreamReader(zip.GetInputStream(zip.GetEntry("Articoli.xml")))
                Assert.Contains("<IDArticolo>" & art & "</IDArticolo>", sr.ReadToEnd)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub J157_forced_resend_puts_confirmed_receipts_of_the_period_back_on_the_way()
        Dim id As String = "R" & Guid.NewGuid.ToString("N").Substring(0, 7)
        Negozio(id)
        Dim nm As New NegoziManager
        nm.nuovo(New NegoziManager.Negozio(id, 0, id, "", "", "", "", "", "", "", "", ""))
        Dim sc As New ScontrinoManager.Scontrino(id, 10D, lst, 10D, 0D, 0D, 0D, 10D, 0D, NScontrinoFiscale:=1, Cassa:=1, OrigineNumFiscale:="sf.", Anno:="24", stagione:="P")
        sc.AggiungiRiga("ART1", 10D, 1D, 0D, 0D, 10D, ScontrinoManager.TipoVendita.VEN)
        sc.Salva("CLIENT", Now)
        TestDb.Sql("UPDATE ScontrinoD SET SyncCS = 'RIC' WHERE IDScontrinoTServer = @p0", sc.IDScontrinoTServer)
        Dim reinvia = Function(risposta As Boolean)
                          Using f As New frmReinvioScontrini
                              CType(f.Controls.Find("dtaDallaData", True)(0), Janus.Windows.CalendarCombo.CalendarCombo).Value = Today
                              CType(f.Controls.Find("dtaAllaData", True)(0), Janus.Windows.CalendarCombo.CalendarCombo).Value = Today
                              Return Messaggi(Sub() Clicca(f, "btnOK"), risposta)
                          End Using
                      End Function

        ' not confirmed: the package goes, the receipt keeps its state
        Assert.Equal(2, reinvia(False).Count)
        Assert.Equal("RIC", TestDb.Sql("SELECT SyncCS FROM ScontrinoD WHERE IDScontrinoTServer = @p0", sc.IDScontrinoTServer))
        Assert.Equal("Operazione completata con successo!", reinvia(True).Last)
        Assert.Equal("SPE", TestDb.Sql("SELECT SyncCS FROM ScontrinoD WHERE IDScontrinoTServer = @p0", sc.IDScontrinoTServer))
        Using zip As New ICSharpCode.SharpZipLib.Zip.ZipFile(Cartella(id, "OUT").Single)
            Using sr As New StreamReader(zip.GetInputStream(zip.GetEntry("Scontrini.xml")))
                Assert.Contains("<IDScontrinoTClient>" & sc.IDScontrinoTClient & "</IDScontrinoTClient>", sr.ReadToEnd)
            End Using
        End Using
    End Sub

    ' A sale received at the head office through the web service, annulled in the shop's archive (which sends it
    ' again) and then sent by the forced resend and imported: the head office keeps one copy, annulled.
    <Fact>
    Public Sub J157_J64_receipt_annulled_on_the_shop_and_sent_again_stays_once_at_the_head_office()
        Dim id As String = "A" & Guid.NewGuid.ToString("N").Substring(0, 7), art As String = Nothing
        For Each inSede As Boolean In {True, False}
            If inSede Then Sede() Else Negozio(id)
            Call New NegoziManager().nuovo(New NegoziManager.Negozio(id, 0, id, "", "", "", "", "", "", "", "", ""))
            art = NuovoArticolo(id)
        Next
        CFGManager.UsaServerWebSalvaDocumenti = True
        CFGManager.ServerWebSalvaDocumenti = Environment.GetEnvironmentVariable("DORVORIO_TEST_WEB_URL")
        CFGManager.UsernameWebSalvaDocumenti = ""
        Try
            Dim sc As New ScontrinoManager.Scontrino(id, 25D, lst, 25D, 0D, 0D, 0D, 25D, 0D, NScontrinoFiscale:=1, Cassa:=1, OrigineNumFiscale:="sf.", Anno:="24", stagione:="P")
            sc.AggiungiRiga(art, 25D, 1D, 0D, 0D, 25D, ScontrinoManager.TipoVendita.VEN)
            sc.Salva("CLIENT", Now)
            lst.ForEach(Sub(t) t.Join())
            Dim archivio As Control = Schermi.Carica("DorvoRio.viewArchivioScontrini")
            Schermi.Esegui(Sub() Schermi.Comando(archivio, "AnnullaScontrino"))
            CType(Membro(archivio, "SCMng"), ScontrinoManager).myLstOfThread.ForEach(Sub(t) t.Join())
            Using f As New frmReinvioScontrini
                CType(f.Controls.Find("dtaDallaData", True)(0), Janus.Windows.CalendarCombo.CalendarCombo).Value = Today
                CType(f.Controls.Find("dtaAllaData", True)(0), Janus.Windows.CalendarCombo.CalendarCombo).Value = Today
                Assert.Equal("Operazione completata con successo!", Messaggi(Sub() Clicca(f, "btnOK")).Last)
            End Using
            Sede()
            Using v As New viewImport
                Dim grd As GridEX = CType(v.Controls.Find("grdNegozi", True)(0), GridEX)
                grd.DataSource = New NegoziManager().ListaNegozi(True, False)
                grd.GetRows().First(Function(r) r.Cells(1).Value.ToString = id).CheckState = RowCheckState.Checked
                Assert.Equal({"Importazione completata con successo!"}, Messaggi(Sub() Clicca(v, "btnImportaDati")))
            End Using
            Assert.Equal(1, CInt(TestDb.Sql("SELECT COUNT(*) FROM ScontrinoT WHERE IDNegozio = @p0", id)))
            Assert.Equal("AN", TestDb.Sql("SELECT Stato FROM ScontrinoT WHERE IDNegozio = @p0", id))
        Finally
            CFGManager.UsaServerWebSalvaDocumenti = False
        End Try
    End Sub

    <Fact>
    Public Sub J159_web_site_data_gets_the_web_shops_and_groups()
        Dim id As String = "G" & Guid.NewGuid.ToString("N").Substring(0, 7)
        TestDb.Connetti("SERVER")
        Dim nm As New NegoziManager
        nm.nuovo(New NegoziManager.Negozio(id, 0, "Negozio web " & id, "Via Po 3", "Torino", "10100", "TO", "IT", "", "", "", ""))
        TestDb.Sql("UPDATE Negozio SET ExportWeb = 1 WHERE IDNegozio = @p0", id)
        CFGManager.CodiceClienteWeb = id
        TestDb.Sql("INSERT INTO GruppoWeb (Gruppo, Cliente, Descrizione, Sequenza) VALUES ('G1', @p0, 'Centro', 1)", id)
        ' the web site's database: here the head office's one of the test run
        CFGManager.cnnWeb = Environment.GetEnvironmentVariable("DORVORIO_TEST_WEB_CNN")
        Using f As New frmAggiornaNegoziWeb
            Assert.Equal({"Aggiornamento dati WEB EFFETTUATO."}, Messaggi(Sub() Clicca(f, "btnAggiorna")))
        End Using
        Sede()
        Try
            Assert.Equal("Negozio web " & id, TestDb.Sql("SELECT Descrizione FROM Negozio WHERE IDNegozio = @p0", id))
            Assert.Equal("Centro", TestDb.Sql("SELECT Descrizione FROM GruppoWeb WHERE Cliente = @p0", id))
        Finally
            ' the web site's shop row is not one the head office's shops read
            TestDb.Sql("DELETE FROM Negozio WHERE IDNegozio = @p0", id)
        End Try
    End Sub

End Class
