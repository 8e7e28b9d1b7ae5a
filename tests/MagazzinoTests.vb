Imports System.Windows.Forms
Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common
Imports Xunit

' Warehouse, stock and inventory: the screens of the Magazzino tab as the user drives them.
Public Class MagazzinoTests

    ''' <summary>A new shop, the program set on it as a shop's installation (CLIENT) is.</summary>
    Friend Shared Function NuovoNegozio(Optional ByVal modalita As String = "CLIENT") As String
        ' Connects in the given mode before anything is written. J105 passes SERVER for the head
        ' office; the other tests take the default.
        TestDb.Connetti(modalita)
        ' The id is T and 8 hex characters of a new Guid, so each call makes a shop no other test
        ' shares. The other fields are fixed.
        Dim neg As New NegoziManager.Negozio("T" & Guid.NewGuid.ToString("N").Substring(0, 8), 0, "Negozio di prova", "Via Roma 1", "Milano", "20100", "MI", "IT", "", "", "", "")
        Call New NegoziManager().nuovo(neg)
        ' CFGManager holds shared state: the screens opened later work on this shop and this VAT
        ' until another call sets them again.
        CFGManager.IDNegozio = neg.IDNegozio
        CFGManager.IVA = "22"
        ' Logs in as admin so the screens the tests open start with an authorised user.
        CurrentUser.GetInstance.Login("admin", "admin")
        ' other tests insert rows by MAX + 1: the program's counters start past them
        For Each c As String() In {New String() {"Movimento", "IDMovimento"}, New String() {"ScontrinoT", "IDScontrinoTServer"}, New String() {"ScontrinoD", "IDScontrinoDServer"}}
            ' The table and column come from the fixed array above and are joined into the text;
            ' only the counter key is a parameter. ISNULL gives 0 on an empty table.
            Dim massimo As String = "(SELECT ISNULL(MAX(" & c(1) & "), 0) FROM " & c(0) & ")"
            ' Creates the counter at the table's current maximum, or raises it only when it is
            ' lower, so it is never lowered. With a maximum IDMovimento of 120 and a counter of
            ' 100, the counter becomes 120; a counter of 130 stays.
            TestDb.Sql("IF NOT EXISTS (SELECT * FROM Contatore WHERE IDContatore = @p0) INSERT INTO Contatore (IDContatore, Valore) SELECT @p0, " & massimo &
                       " ELSE UPDATE Contatore SET Valore = " & massimo & " WHERE IDContatore = @p0 AND Valore < " & massimo, c(0))
        Next
        ' Callers pass this id to the stock and inventory queries.
        Return neg.IDNegozio
    End Function

    ''' <summary>An item in the given sizes (colour BL), each variant with a numeric code as the tills read them and its barcode (80 and the code); returns the codes.</summary>
    Friend Shared Function NuovoArticolo(ByVal articolo As String, ByVal ParamArray taglie() As String) As List(Of String)
        ' One code per size given, in the same order, so ids(0) is the first size.
        Dim codici As New List(Of String)
        For Each t As String In taglie
            ' The counter is padded to nine digits, so 42 gives 9000000042.
            Dim id As String = "9" & Contatore("Articolo").ToString("000000000")
            ' Every column gets a value, most of them empty. The tests assert on these values:
            ' year 24, season A, cost 10, price 25. Continuativo starts empty; J107 sets it to Y.
            TestDb.Sql("INSERT INTO Articolo (IDArticolo, Articolo, Taglia, Colore, Descrizione, Anno, Stagione, Costo, Prezzo, Prezzo1, Prezzo2, Prezzo3, Prezzo4, Prezzo5, CMP, Tipo, Continuativo, Stato, StatoPrezzo, StatoPrezzoClient, LockArticolo, " &
                       "Gruppo, Famiglia, Sesso, Linea, Tipologia, Fascia, Reparto, Tema, Occasione, Azione, Collezione, Marchio, NumStagione, Uscita, Composizione, Fornitore, Iva, Modello, Note1, Note2, TipoCodice, Um, Categoria, StampaInStagione, DataUltimoPrezzo, DataIns, UserIns) " &
                       "VALUES (@p0, @p1, @p2, 'BL', 'Articolo di prova', '24', 'A', 10, 25, 25, 25, 25, 25, 25, 10, 'Intero', '', 'Visibile', 'Aperto', 'Aperto', 'Editabile', " &
                       "'', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', '', 'N', '', 0, 0, GETDATE(), GETDATE(), 'test')", id, articolo, t)
            ' The barcode is 80 and the code; the inventory tests type it into txtBarCode.
            TestDb.Sql("INSERT INTO Barcode (Barcode, IDArticolo) VALUES (@p0, @p1)", "80" & id, id)
            codici.Add(id)
        Next
        Return codici
    End Function

    ''' <summary>
    ''' Each call takes the next number from the program's own counter. Rows inserted by hand with
    ''' it get ids the program won't hand out again.
    ''' </summary>
    Friend Shared Function Contatore(ByVal chiave As String) As Long
        Using cn As Common.DbConnection = SQLDatabase.getNewOpenConnection
            Return ContatoreManager.getInstance.getLngContatore(cn, chiave)
        End Using
    End Function

    Friend Shared Function Giacenza(ByVal id As String, ByVal negozio As String) As Decimal
        ' With no stock row the query gives Nothing, which If turns into 0, so a missing row reads
        ' as zero stock.
        Return CDec(If(TestDb.Sql("SELECT GiacenzaTotale FROM Giacenza WHERE IDArticolo = @p0 AND IDNegozio = @p1", id, negozio), 0D))
    End Function

    <Fact>
    Public Sub J99_J100_J98_adjustment_saved_moves_stock_and_is_archived()
        Dim neg As String = NuovoNegozio()
        Dim art As String = "R" & Guid.NewGuid.ToString("N").Substring(0, 8)
        Dim ids As List(Of String) = NuovoArticolo(art, "M", "L")
        ' The cost is changed on size M only, so the adjustment's value is 3 x 12.5 = 37.5.
        TestDb.Sql("UPDATE Articolo SET Costo = 12.5 WHERE IDArticolo = @p0", ids(0))

        ' J99: three of size M loaded through the size/colour grid, then saved
        Dim moma As viewMoMa = Apri(Of viewMoMa)()
        Ctl(moma, "edArticolo").Text = art
        ' In the size/colour dialog, row 0's MSel gets 3, then OK closes it.
        Risponde(Sub() Ctl(moma, "btnAggiungi").PerformClick(),
                 Sub(f)
                     Dim g As DataGridView = Ctl(f, "grdTagliaColore")
                     g.Rows(0).Cells("MSel").Value = 3
                     Clic("btnOK")(f)
                 End Sub)
        ' Save asks a question (Si) and then shows a message (OK); Risponde returns the texts
        ' shown.
        Dim msg As List(Of String) = Risponde(Sub() Ctl(moma, "btnSalva").PerformClick(), Clic("btnSi"), Clic("btnOK"))
        Assert.Contains("Rettifica salvata.", msg)
        Assert.Equal(3D, Giacenza(ids(0), neg))
        Assert.Equal(3D, CDec(TestDb.Sql("SELECT SUM(Quantita) FROM Movimento WHERE IDArticolo = @p0 AND IDNegozio = @p1 AND TipoDocumento = 'Rettifica'", ids(0), neg)))
        ' the pieces valued at the article's cost, 3 x 12,50
        Assert.Equal(37.5D, CDec(TestDb.Sql("SELECT rptDisponibilitaCostoImponibile FROM Movimento WHERE IDArticolo = @p0 AND TipoDocumento = 'Rettifica'", ids(0))))
        ' nothing to save once saved
        Assert.Equal("Nessuna riga da salvare.", Risponde(Sub() Ctl(moma, "btnSalva").PerformClick())(0))
        ' The view is closed before the next one opens from the same program.
        moma.FindForm.Close()

        ' J100: the shop's adjustment and its line in the archive
        Dim archivio As viewArchivioMoMa = Apri(Of viewArchivioMoMa)()
        Dim testate As DataTable = Ctl(archivio, "grdMoMa").DataSource
        ' The shop is new, so its only archived adjustment is the one just saved.
        Assert.Equal(1, testate.Rows.Count)
        Assert.Equal(neg, testate.Rows(0)("IDNegozio"))
        Dim righe As DataTable = Ctl(archivio, "grdRighe").DataSource
        Assert.Equal(ids(0), righe.Rows(0)("IDArticolo"))
        archivio.FindForm.Close()

        ' J98: the stock situation shows the variant loaded, the other only with the zero rows
        Dim mag As viewMagazzino = Apri(Of viewMagazzino)()
        Ctl(mag, "edArticolo").Text = art
        Ctl(mag, "btnCerca").PerformClick()
        Dim giacenze As DataTable = Ctl(mag, "grdGiacenze").DataSource
        ' Size L has no movements, so only the loaded variant shows.
        Assert.Equal(1, giacenze.Rows.Count)
        Assert.Equal(3D, CDec(giacenze.Rows(0)("Giacenza")))
        mag.FindForm.Close()
    End Sub

    <Fact>
    Public Sub J111_recalculate_stock_of_the_shop()
        Dim neg As String = NuovoNegozio()
        Dim ids As List(Of String) = NuovoArticolo("G" & Guid.NewGuid.ToString("N").Substring(0, 8), "M")
        ' Gives the article a stock row in the shop with every quantity at zero.
        Call New GiacenzeManager().importa(ids(0), neg, 0, 0, 0, 0, 0, 0, 0, 0, 0, DBNull.Value, DBNull.Value, DBNull.Value)
        ' The movement is inserted directly, so the stock total stays 0 until a recalculation.
        TestDb.Sql("INSERT INTO Movimento (IDMovimento, IDNegozio, IDArticolo, Quantita, Peso, Data, TipoMovimento, TipoDocumento) VALUES (@p0, @p1, @p2, 4, 1, GETDATE(), 'Carico', 'Rettifica')", Contatore("Movimento"), neg, ids(0))

        Dim f As frmRicalcoloGiacenze = Apri(Of frmRicalcoloGiacenze)()
        ' answering No to the duration question leaves the stock as it is
        Risponde(Sub() Ctl(f, "UiButton2").PerformClick(), Clic("btnNo"))
        Assert.Equal(0D, Giacenza(ids(0), neg))
        ' Si then OK: the recalculation adds up the 4 loaded pieces.
        Dim msg As List(Of String) = Risponde(Sub() Ctl(f, "UiButton2").PerformClick(), Clic("btnSi"), Clic("btnOK"))
        Assert.Contains("Ricalcolo giacenze completato", msg)
        Assert.Equal(4D, Giacenza(ids(0), neg))
        f.Close()
    End Sub

    <Fact>
    Public Sub J112_J113_minimum_stock_exported_and_ordered()
        Dim neg As String = NuovoNegozio()
        Dim ids As List(Of String) = NuovoArticolo("S" & Guid.NewGuid.ToString("N").Substring(0, 8), "M", "L")
        Dim gm As New GiacenzeManager
        gm.importa(ids(0), neg, 0, 0, 0, 0, 0, 0, 0, 0, 0, DBNull.Value, DBNull.Value, DBNull.Value)
        gm.importa(ids(1), neg, 0, 0, 0, 0, 0, 0, 0, 0, 0, DBNull.Value, DBNull.Value, DBNull.Value)
        ' Size L gets 9, above the threshold of 5, and size M stays at 0. Only M is listed, with 5
        ' to order against a stock of 0.
        TestDb.Sql("UPDATE Giacenza SET GiacenzaTotale = 9 WHERE IDArticolo = @p0", ids(1))
        CFGManager.SogliaReportRiordino = 5

        Dim v As viewScortaMinima = Ribbon("btnScortaMinima")
        Dim cmb As Object = Ctl(v, "cmbScelta")
        ' Late bound through Object. Choosing the shop fills the grid read below.
        cmb.SelectedValue = neg
        Dim scorte As List(Of ScortaManager.Scorta) = Ctl(v, "grdDati").DataSource
        Assert.Equal(ids(0), scorte.Single.Articolo)
        Assert.Equal(5, scorte.Single.Ordinare)

        ' J112: the list exported
        Dim xls As String = IO.Path.GetTempFileName & ".xls"
        Assert.Equal("Esportazione avvenuta.", Risponde(Sub() Ctl(v, "btnSalva").PerformClick(), FileScelto(xls)).Single)
        Assert.Contains(ids(0), IO.File.ReadAllText(xls))
        ' J113: the order of what is missing, as an XML supply list
        Dim xml As String = IO.Path.GetTempFileName & ".xml"
        Assert.Equal("Esportazione avvenuta.", Risponde(Sub() Ctl(v, "btnCreaOrdine").PerformClick(), FileScelto(xml)).Single)
        Dim doc As New Xml.XmlDocument
        doc.Load(xml)
        Dim supply As Xml.XmlNodeList = doc.SelectNodes("/supplyList/supply")
        Assert.Equal(1, supply.Count)
        Assert.Equal(ids(0), supply(0).Attributes("artId").Value)
        ' The quantity is written with two decimals and a comma separator.
        Assert.Equal("5,00", supply(0).Attributes("qty").Value)
    End Sub

    <Fact>
    Public Sub J114_web_stock_of_the_other_shops()
        NuovoNegozio()
        Dim art As String = "W" & Guid.NewGuid.ToString("N").Substring(0, 8)
        Dim altri() As String = {"A" & art, "B" & art}
        ' the head office's database, which the stock web service reads
        Using cn As New SqlClient.SqlConnection(Environment.GetEnvironmentVariable("DORVORIO_TEST_WEB_CNN"))
            cn.Open()
            Dim cmd As New SqlClient.SqlCommand("INSERT INTO Articolo (IDArticolo, Articolo, Taglia, Colore) VALUES (@a, @art, 'M', 'BL'); " &
                "INSERT INTO Giacenza (IDArticolo, IDNegozio, Ordinato, PackingList, GiacenzaTotale) VALUES (@a, @n1, 0, 0, 2); " &
                "INSERT INTO Giacenza (IDArticolo, IDNegozio, Ordinato, PackingList, GiacenzaTotale) VALUES (@a, @n2, 0, 0, -1)", cn)
            cmd.Parameters.AddWithValue("@a", art & "M")
            cmd.Parameters.AddWithValue("@art", art)
            cmd.Parameters.AddWithValue("@n1", altri(0))
            cmd.Parameters.AddWithValue("@n2", altri(1))
            cmd.ExecuteNonQuery()
        End Using
        ' The service address is derived from the test URL by replacing its path.
        CFGManager.ServerWebGiacenze = Environment.GetEnvironmentVariable("DORVORIO_TEST_WEB_URL").Replace("Service1.svc", "wcfGiacenze/Service1.svc")
        CFGManager.GiacenzeWEBAncheNegativi = False

        Dim v As viewGiacenzaWeb = Ribbon("giacenzaWEB")
        Ctl(v, "edCodice").Text = art
        Ctl(v, "btnCerca").PerformClick()
        ' the shop with negative stock is left out
        Dim dt As DataTable = Ctl(v, "grdGiacenze").DataSource
        Assert.Equal(altri(0), dt.Rows.Cast(Of DataRow).Single()("IDNegozio"))
        Assert.Equal(2D, CDec(dt.Rows(0)("Giacenza")))
        ' the bare article row is the web service's data only: a full send of the head office's articles (J158) can't read it
        Using cn As New SqlClient.SqlConnection(Environment.GetEnvironmentVariable("DORVORIO_TEST_WEB_CNN"))
            cn.Open()
            ' Cleanup deletes the stock rows before the article row.
            Dim cmd As New SqlClient.SqlCommand("DELETE FROM Giacenza WHERE IDArticolo = @a; DELETE FROM Articolo WHERE IDArticolo = @a", cn)
            cmd.Parameters.AddWithValue("@a", art & "M")
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    <Fact>
    Public Sub J162_archiving_moves_old_season_stock_to_the_newest_item()
        ' the settings as the start reads them: the technical ones ask for a backup before archiving (on by default)
        CFGManager.caricaImpostazioni()
        Dim neg As String = NuovoNegozio()
        Dim art As String = "H" & Guid.NewGuid.ToString("N").Substring(0, 8)
        ' The same article code and size twice: two items that differ only in the year set below.
        Dim vecchio As String = NuovoArticolo(art, "M")(0)
        Dim nuovo As String = NuovoArticolo(art, "M")(0)
        ' Year 04 is the older item and 05 the newer one; both are made visible.
        TestDb.Sql("UPDATE Articolo SET Anno = '04', Stato = 'Visibile' WHERE IDArticolo = @p0", vecchio)
        TestDb.Sql("UPDATE Articolo SET Anno = '05', Stato = 'Visibile' WHERE IDArticolo = @p0", nuovo)
        For Each id As String In {vecchio, nuovo}
            Call New GiacenzeManager().importa(id, neg, 0, 0, 0, 0, 0, 0, 0, 0, 0, DBNull.Value, DBNull.Value, DBNull.Value)
        Next
        ' Two pieces are loaded onto the old item. The recalculation then gives it stock 2 before
        ' archiving.
        TestDb.Sql("INSERT INTO Movimento (IDMovimento, IDNegozio, IDArticolo, Quantita, Peso, Data, TipoMovimento, TipoDocumento) VALUES (@p0, @p1, @p2, 2, 1, GETDATE(), 'Carico', 'Rettifica')", Contatore("Movimento"), neg, vecchio)
        Call New GiacenzeManager().RicalcoloTotaleGiacenze(neg)
        ' Sets the current season the archiving screen works with.
        Principale.stagioneCorrente = "A"
        Dim cartella As String = IO.Path.Combine(IO.Path.GetTempPath, art)
        ' A new, empty folder per run, so the single-file check below finds only the backup.
        IO.Directory.CreateDirectory(cartella)
        CFGManager.PathBackupStoricizzazione = cartella

        ' the autumn season of 05 chosen in the list of seasons, archived, the window closed
        Dim msg As List(Of String) = Risponde(Sub() Ribbon("StoricizzazioneDati"),
                 Sub(f)
                     Dim g As Janus.Windows.GridEX.GridEX = Ctl(f, "grdArticoli")
                     ' Selects the row of season 05I in the grid before archiving.
                     g.MoveTo(g.GetRows.First(Function(r) r.Cells("Stagione").Value.ToString = "05I"))
                     Ctl(f, "btnStoricizza").PerformClick()
                     f.Close()
                 End Sub, Clic("btnSi"), Clic("btnOK"), Clic("btnOK"))
        ' Skip(1) leaves out the first message, the question answered Si.
        Assert.Equal({"Backup terminato con successo!", "Storicizzazione completata con successo!"}, msg.Skip(1))
        ' The backup file name is CopiaDB_, six digits, _, six digits and .bak.
        Assert.Matches("^CopiaDB_\d{6}_\d{6}\.bak$", IO.Path.GetFileName(IO.Directory.GetFiles(cartella).Single))
        ' Archiving hides the older item and leaves the newer one visible.
        Assert.Equal("Invisibile", TestDb.Sql("SELECT Stato FROM Articolo WHERE IDArticolo = @p0", vecchio))
        Assert.Equal("Visibile", TestDb.Sql("SELECT Stato FROM Articolo WHERE IDArticolo = @p0", nuovo))
        ' The 2 pieces move from the old item to the newest one in the same shop.
        Assert.Equal(0D, Giacenza(vecchio, neg))
        Assert.Equal(2D, Giacenza(nuovo, neg))
    End Sub

End Class
