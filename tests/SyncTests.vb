Imports System.IO
Imports System.Threading
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager
Imports Xunit

' Head office (SERVER, database DORVORIO_TEST_WEB_CNN) and a shop (CLIENT, database DORVORIO_TEST_CNN)
' exchange their packages over the FTP server of the test run (DORVORIO_TEST_FTP), through the calls
' viewExport, viewClientImportExport and viewImport make.
Public Class SyncTests

    Private ReadOnly lst As New List(Of Thread)

    Private Shared Sub Sede()
        SQLDatabase.ConnectionString = Environment.GetEnvironmentVariable("DORVORIO_TEST_WEB_CNN")
        CFGManager.Modalita = "SERVER"
    End Sub

    Private Shared Sub Negozio(ByVal idNegozio As String)
        TestDb.Connetti("CLIENT")
        CFGManager.IDNegozio = idNegozio
    End Sub

    Private Shared Function Cartella(ByVal negozio As String, ByVal sotto As String) As String()
        Return Directory.GetFiles(Path.Combine(Environment.GetEnvironmentVariable("DORVORIO_TEST_FTP_DIR"), negozio, sotto))
    End Function

    Public Sub New()
        CFGManager.caricaImpostazioni()
        CFGManager.FTPPath = Environment.GetEnvironmentVariable("DORVORIO_TEST_FTP")
        CFGManager.FTPPassword = "dorvorio"
        CFGManager.UsaServerWebSalvaDocumenti = False
    End Sub

    <Fact>
    Public Sub J155_J156_J154_head_office_and_shop_exchange_tables_and_receipts()
        Dim id As String = "S" & Guid.NewGuid.ToString("N").Substring(0, 7)
        Dim art As String = id
        ' head office: the shop, one article in stock there, its operator
        Sede()
        Dim nm As New NegoziManager
        nm.nuovo(New NegoziManager.Negozio(id, 0, "Negozio " & id, "Via Po 1", "Torino", "10100", "TO", "IT", "", "", "", ""))
        Dim articolo As New ArticoliManager.Articolo(New ArticoliManager.BarcodeManager.Barcode(art), art, "M", "BL", "Maglia", "G1", "F1", "D", "", "", "", "", "R1", "", "",
                                                     5D, 25D, ArticoliManager.Articolo.StatoArticolo.Visibile, ArticoliManager.Articolo.TipoArticolo.Intero, "24", "", "P", "MA", "",
                                                     Nothing, Nothing, Nothing, Nothing, Nothing, "P", "", Now, ArticoliManager.Articolo.TipoModifica.Anagrafica)
        Assert.True(articolo.scriviDB(ArticoliManager.TipoGestione.Semplice, False, False, False))
        art = articolo.IdArticolo
        Dim gm As New GiacenzeManager
        gm.importa(art, id, 0, 0, 0, 0, 0, 0, 0, 0, 0, Now, DBNull.Value, Now)
        TestDb.Sql("INSERT INTO Movimento (IDMovimento, IDNegozio, IDArticolo, Quantita, Peso, Data, TipoMovimento, TipoDocumento) SELECT ISNULL(MAX(IDMovimento), 0) + 1, @p0, @p1, 4, 1, GETDATE(), 'Carico', 'Rettifica' FROM Movimento", id, art)
        nm.nuovoOperatore(New NegoziManager.Operatore(0, id, "Anna", "01", "", False))

        ' J155 Invia Dati: the package lands in the shop's IN folder
        Dim sm As New SyncManager(lst)
        Dim neg As NegoziManager.Negozio = nm.leggiNegozio(id)
        Dim fm As New FilesManager(CFGManager.FilesSrcPath, CFGManager.FTPPath)
        Assert.True(fm.putFTPFiles(sm.esportaDati(neg, False, False, False, Date.MinValue), neg, FilesManager.TipoChiamante.Server))
        Assert.Single(Cartella(id, "IN"))

        ' J156 Sincronizza Dati: the shop receives the tables, then sends its receipt
        Negozio(id)
        nm.nuovo(New NegoziManager.Negozio(id, 0, id, "", "", "", "", "", "", "", "", ""))
        Dim negC As NegoziManager.Negozio = nm.leggiNegozio(id)
        fm = New FilesManager(CFGManager.FilesSrcPath, CFGManager.FTPPath)
        Assert.NotEmpty(fm.getFTPFiles(negC, FilesManager.TipoChiamante.Client))
        Assert.Equal(My.Application.Info.Version.ToString, fm.caricaDataTable(FilesManager.TipoDataTable.Options, negC).Rows(0)(0).ToString)
        sm.importaDTNegozi(fm.caricaDataTable(FilesManager.TipoDataTable.Negozi, negC))
        sm.importaDTOperatori(fm.caricaDataTable(FilesManager.TipoDataTable.OperatoriNegozio, negC))
        sm.importaDTArticoli(fm.caricaDataTable(FilesManager.TipoDataTable.Articoli, negC), fm.caricaDataTable(FilesManager.TipoDataTable.BarCode, negC),
                             fm.caricaDataTable(FilesManager.TipoDataTable.Spezzato, negC), fm.caricaDataTable(FilesManager.TipoDataTable.BarCodeEliminati, negC), negC)
        sm.importaDTGiacenza(fm.caricaDataTable(FilesManager.TipoDataTable.Giacenze, negC))
        fm.cancellaFilesImportazione(negC)
        Assert.Equal("Maglia", TestDb.Sql("SELECT Descrizione FROM Articolo WHERE IDArticolo = @p0", art))
        Assert.Equal(art, TestDb.Sql("SELECT IDArticolo FROM Barcode WHERE Barcode = @p0", art))
        Assert.Equal("Anna", TestDb.Sql("SELECT Commesso FROM Operatore WHERE IDNegozio = @p0", id))
        Assert.Equal(4D, CDec(TestDb.Sql("SELECT GiacenzaTotale FROM Giacenza WHERE IDArticolo = @p0 AND IDNegozio = @p1", art, id)))

        Dim sc As New ScontrinoManager.Scontrino(id, 25D, lst, 25D, 0D, 0D, 0D, 25D, 0D, NScontrinoFiscale:=1, Cassa:=1, OrigineNumFiscale:="sf.", Anno:="24", stagione:="P")
        sc.AggiungiRiga(art, 25D, 1D, 0D, 0D, 25D, ScontrinoManager.TipoVendita.VEN)
        sc.Salva("CLIENT", Now)
        Dim tr As New TrasferimentoManager.Trasferimento(lst, id, 1, "24", Today, Causale:="TR", IDTrClient:=0)
        tr.InserisciRiga(art, 25D, 2D, 0D, 0D, 50D)
        tr.Salva("CLIENT", Now)
        negC = nm.leggiNegozio(id)
        Assert.True(fm.putFTPFiles(sm.esportaDati(negC, False, False, False, Date.MinValue), negC, FilesManager.TipoChiamante.Client))
        Assert.True(fm.delFTPFiles(New List(Of String) From {"DataSync.zip"}, negC, FilesManager.TipoChiamante.Client))
        Assert.Empty(Cartella(id, "IN"))
        Assert.Equal("SPE", TestDb.Sql("SELECT SyncCS FROM ScontrinoT WHERE IDScontrinoTServer = @p0", sc.IDScontrinoTServer))

        ' J154 Ricevi Dati: the head office imports the receipt and sends its state back
        Sede()
        neg = nm.leggiNegozio(id)
        fm = New FilesManager(CFGManager.FilesSrcPath, CFGManager.FTPPath)
        Assert.NotEmpty(fm.getFTPFiles(neg, FilesManager.TipoChiamante.Server))
        sm.importaDTScontrini(fm.caricaDataTable(FilesManager.TipoDataTable.Scontrini, neg))
        sm.importaDTTrasferimenti(fm.caricaDataTable(FilesManager.TipoDataTable.Trasferimenti, neg))
        fm.cancellaFilesImportazione(neg)
        Assert.True(fm.delFTPFiles(New List(Of String) From {"DataSync.zip"}, neg, FilesManager.TipoChiamante.Server))
        Assert.Equal(25D, CDec(TestDb.Sql("SELECT SUM(d.Importo) FROM ScontrinoT t JOIN ScontrinoD d ON d.IDScontrinoTServer = t.IDScontrinoTServer WHERE t.IDNegozio = @p0 AND t.IDScontrinoTClient = @p1", id, sc.IDScontrinoTClient)))
        Assert.Equal(2D, CDec(TestDb.Sql("SELECT SUM(d.Quantita) FROM TrasferimentoT t JOIN TrasferimentoD d ON d.IDTrasferimentoTServer = t.IDTrasferimentoTServer WHERE t.IDNegozio = @p0", id)))
        Assert.True(fm.possoEseguireEsportazioneRidotta(neg))
        Assert.True(fm.putFTPFiles(sm.esportaDati(neg, False, True, True, Date.MinValue), neg, FilesManager.TipoChiamante.Server))

        ' the shop learns that its receipt arrived
        Negozio(id)
        negC = nm.leggiNegozio(id)
        fm.getFTPFiles(negC, FilesManager.TipoChiamante.Client)
        sm.importaDTScontrini(fm.caricaDataTable(FilesManager.TipoDataTable.Scontrini, negC))
        sm.importaDTTrasferimenti(fm.caricaDataTable(FilesManager.TipoDataTable.Trasferimenti, negC))
        Assert.Equal("RIC", TestDb.Sql("SELECT SyncCS FROM ScontrinoT WHERE IDScontrinoTServer = @p0", sc.IDScontrinoTServer))
        Assert.Equal("RIC", TestDb.Sql("SELECT SyncCS FROM TrasferimentoD WHERE IDTrasferimentoTServer = @p0", tr.IDTrasferimentoTServer))
    End Sub

End Class
