Imports System.Windows.Forms
Imports DorvoRio.Manager
Imports Xunit

' The physical inventory of a shop through viewInventario, as the user drives it.
Public Class InventarioTests
    Implements IDisposable

    ''' <summary>
    ''' The view is unloaded after each case, as the program unloads (disposes) it: one left to Mono's
    ''' finalizers at exit takes the process down, as its navigator's position box lays out a disposed toolbar.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Principale.objCurrentView.UnloadObjectView()
    End Sub

    ''' <summary>The inventory view of a new shop, with the article searches the start prepares (frmDorvoRio.Init).</summary>
    Private Shared Function Inventario() As viewInventario
        ' the sizes and colours the head office sends: those of the test articles
        For Each d As String() In {New String() {"TAGLIA", "M"}, New String() {"TAGLIA", "L"}, New String() {"COLORE", "BL"}}
            TestDb.Sql("IF NOT EXISTS (SELECT * FROM Desvar WHERE Chiave = @p0 AND Codice = @p1) INSERT INTO Desvar (Chiave, Codice, Descrizione, Sequenza) VALUES (@p0, @p1, @p1, 0)", d(0), d(1))
        Next
        GetType(frmDorvoRio).GetMethod("Init", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Principale, Nothing)
        Return Ribbon("btnInventario")
    End Function

    <Fact>
    Public Sub J101_new_inventory_and_count_by_barcode()
        Dim neg As String = Nothing, id As String = Nothing
        Dim v As viewInventario = Contato(neg, id)
        ' the shop is shown and the barcode box open to its reader; the counts go under the new inventory's number
        Assert.Equal(neg, Ctl(v, "cmbIDNegozio").Value)
        Assert.True(Ctl(v, "txtBarCode").Enabled)
        Assert.Equal(2, CInt(TestDb.Sql("SELECT Quantita FROM MovimentiInventario WHERE IDNegozio = @p0 AND IDArticolo = @p1 AND IDInventario = 1", neg, id)))
        Assert.Equal(1, CInt(TestDb.Sql("SELECT COUNT(*) FROM Desvar WHERE Chiave = 'Inventario' AND Codice = @p0", neg)))
    End Sub

    <Fact>
    Public Sub J101_count_typed_by_hand_takes_the_article_loaded()
        Dim neg As String = MagazzinoTests.NuovoNegozio()
        Dim id As String = CStr(TestDb.Sql("SELECT IDArticolo FROM Barcode WHERE Barcode = @p0", TrasferimentiTests.Carica(neg, 2D)))
        Dim v As viewInventario = Inventario()
        ' code, size and colour typed: the season and year of its load, then its description and price
        Ctl(v, "txtCodice").Text = CStr(TestDb.Sql("SELECT Articolo FROM Articolo WHERE IDArticolo = @p0", id))
        Ctl(v, "cmbTaglia").Value = "M"
        Ctl(v, "cmbColore").Value = "BL"
        Assert.Equal("24", Ctl(v, "txtAnno").Text)
        Assert.Equal("A", Ctl(v, "cmbStagione").Value)
        Assert.Equal("Maglia", Ctl(v, "txtDescrizione").Text)
        Ctl(v, "txtQuantita").Text = "3"
        Risponde(Sub() Ctl(v, "btnConf").PerformClick())
        Assert.Equal(25D, CDec(TestDb.Sql("SELECT Prezzo FROM MovimentiInventario WHERE IDNegozio = @p0 AND IDArticolo = @p1 AND Quantita = 3", neg, id)))
    End Sub

    <Fact>
    Public Sub J101_list_without_a_season_or_of_one_article()
        Dim neg As String = Nothing, id As String = Nothing
        Dim v As viewInventario = Contato(neg, id)
        Dim altro As String = MagazzinoTests.NuovoArticolo("I" & Guid.NewGuid.ToString("N").Substring(0, 8), "M")(0)
        Ctl(v, "txtBarCode").Text = "80" & altro
        Tasto(Ctl(v, "txtBarCode"), Keys.Return)
        Dim griglia As Janus.Windows.GridEX.GridEX = Ctl(v, "grdMovInv")
        Ctl(v, "btnRicaricaTestata").PerformClick()
        Assert.Equal(2, griglia.GetDataRows.Length)
        ' the articles' season 24/A, listed as 24I, left out
        Ctl(v, "chkEscludiStagione").Checked = True
        Ctl(v, "cmbStagioneEsclusa").Value = "24I"
        Assert.Empty(griglia.GetDataRows)
        Ctl(v, "chkEscludiStagione").Checked = False
        ' a double-click on a count keeps only its article's, another shows all again
        Chiama(griglia, "RaiseRowDoubleClick", griglia.GetDataRows.First(Function(r) CStr(r.Cells("IDArticolo").Value) = altro))
        Assert.Equal(altro, CStr(griglia.GetDataRows.Single.Cells("IDArticolo").Value))
        Chiama(griglia, "RaiseRowDoubleClick", griglia.GetDataRows.Single)
        Assert.Equal(2, griglia.GetDataRows.Length)
    End Sub

    ''' <summary>A new inventory of a new shop, an article with stock 5 there, counted 2 by barcode.</summary>
    Private Shared Function Contato(ByRef neg As String, ByRef id As String) As viewInventario
        neg = MagazzinoTests.NuovoNegozio()
        id = MagazzinoTests.NuovoArticolo("I" & Guid.NewGuid.ToString("N").Substring(0, 8), "M")(0)
        Call New GiacenzeManager().importa(id, neg, 0, 0, 0, 0, 0, 0, 0, 0, 0, DBNull.Value, DBNull.Value, DBNull.Value)
        TestDb.Sql("INSERT INTO Movimento (IDMovimento, IDNegozio, IDArticolo, Quantita, Peso, Data, TipoMovimento, TipoDocumento, Anno, Stagione) VALUES (@p0, @p1, @p2, 5, 1, @p3, 'Carico', 'Rettifica', '24', 'A')",
                   MagazzinoTests.Contatore("Movimento"), neg, id, Today.AddDays(-1))
        Call New GiacenzeManager().RicalcoloTotaleGiacenze(neg)
        CFGManager.StagioneCorrente = "AI2024"
        Dim v As viewInventario = Inventario()
        Risponde(Sub() Comando(v, "cmdNuovoInventario"), Conferma, Conferma, Conferma)
        ' each read of the barcode counts one piece
        Ctl(v, "chkAuto").Checked = True
        For i As Integer = 1 To 2
            Ctl(v, "txtBarCode").Text = "80" & id
            Tasto(Ctl(v, "txtBarCode"), Keys.Return)
        Next
        Return v
    End Function

    <Fact>
    Public Sub J103_J104_book_stock_compared_and_differences_posted()
        Dim neg As String = Nothing, id As String = Nothing
        Dim v As viewInventario = Contato(neg, id)
        Dim msg As List(Of String) = Risponde(Sub() Comando(v, "cmdConfrontaGiacenza"), Conferma, Conferma, Conferma, Conferma)
        Assert.Equal(5, CInt(TestDb.Sql("SELECT GiacenzaInData FROM MovimentiInventario WHERE IDNegozio = @p0 AND IDArticolo = @p1", neg, id)))
        msg = Risponde(Sub() Comando(v, "cmdCompletaInventario"), Conferma, Conferma, Conferma, Conferma, Conferma)
        Assert.Equal(2D, MagazzinoTests.Giacenza(id, neg))
        Assert.Equal(0, CInt(TestDb.Sql("SELECT COUNT(*) FROM MovimentiInventario WHERE IDNegozio = @p0", neg)))
    End Sub

    <Fact>
    Public Sub J104_a_count_above_the_book_stock_loads_on_the_line_of_its_document()
        Dim neg As String = Nothing, id As String = Nothing
        Dim v As viewInventario = Contato(neg, id)
        ' four more reads: 6 counted against 5 in stock, one piece to load
        For i As Integer = 1 To 4
            Ctl(v, "txtBarCode").Text = "80" & id
            Tasto(Ctl(v, "txtBarCode"), Keys.Return)
        Next
        Risponde(Sub() Comando(v, "cmdConfrontaGiacenza"), Conferma, Conferma, Conferma, Conferma)
        Risponde(Sub() Comando(v, "cmdCompletaInventario"), Conferma, Conferma, Conferma, Conferma, Conferma)
        Assert.Equal(6D, MagazzinoTests.Giacenza(id, neg))
        ' the load's movement points at the document line (MomaD) that loads the piece
        Dim riga As Object = TestDb.Sql("SELECT IDMomaD FROM MomaD WHERE IDArticolo = @p0 AND TipoAzione = 'Carico' AND IDMomaT = (SELECT MAX(IDMomaT) FROM MomaT WHERE IDNegozio = @p1)", id, neg)
        Assert.Equal(CLng(riga), CLng(TestDb.Sql("SELECT RigaDocumento FROM Movimento WHERE IDNegozio = @p0 AND IDArticolo = @p1 AND Causale = 'MoMaC'", neg, id)))
    End Sub

    ' The movement counter behind the movements already stored: the load's movement takes a number in
    ' use and fails after the document and its lines are written; nothing stays booked, the count stays,
    ' and once the counter is right again the close books one document.
    <Fact>
    Public Sub J104_a_close_that_fails_books_nothing_and_can_be_run_again()
        Dim neg As String = Nothing, id As String = Nothing
        Dim v As viewInventario = Contato(neg, id)
        For i As Integer = 1 To 4
            Ctl(v, "txtBarCode").Text = "80" & id
            Tasto(Ctl(v, "txtBarCode"), Keys.Return)
        Next
        Risponde(Sub() Comando(v, "cmdConfrontaGiacenza"), Conferma, Conferma, Conferma, Conferma)
        TestDb.Sql("UPDATE Contatore SET Valore = (SELECT MAX(IDMovimento) FROM Movimento) - 2 WHERE IDContatore = 'Movimento'")
        Risponde(Sub() Comando(v, "cmdCompletaInventario"), Conferma, Conferma, Conferma, Conferma, Conferma)
        Assert.Equal(0, CInt(TestDb.Sql("SELECT COUNT(*) FROM MomaT WHERE IDNegozio = @p0", neg)))
        Assert.Equal(1, CInt(TestDb.Sql("SELECT COUNT(*) FROM MovimentiInventario WHERE IDNegozio = @p0", neg)))
        Assert.Equal(5D, MagazzinoTests.Giacenza(id, neg))

        TestDb.Sql("UPDATE Contatore SET Valore = (SELECT MAX(IDMovimento) FROM Movimento) WHERE IDContatore = 'Movimento'")
        Risponde(Sub() Comando(v, "cmdCompletaInventario"), Conferma, Conferma, Conferma, Conferma, Conferma)
        Assert.Equal(1, CInt(TestDb.Sql("SELECT COUNT(*) FROM MomaT WHERE IDNegozio = @p0", neg)))
        Assert.Equal(6D, MagazzinoTests.Giacenza(id, neg))
    End Sub

    <Fact>
    Public Sub J105_inventory_cancelled_only_when_confirmed()
        Dim neg As String = Nothing, id As String = Nothing
        Dim v As viewInventario = Contato(neg, id)
        ' No at the second question (rows already counted) keeps the count
        Risponde(Sub() Comando(v, "cmdCancellaInventario"), Clic("btnSi"), Clic("btnNo"))
        Assert.Equal(1, CInt(TestDb.Sql("SELECT COUNT(*) FROM MovimentiInventario WHERE IDNegozio = @p0", neg)))
        Risponde(Sub() Comando(v, "cmdCancellaInventario"), Clic("btnSi"), Clic("btnSi"))
        Assert.Equal(0, CInt(TestDb.Sql("SELECT COUNT(*) FROM MovimentiInventario WHERE IDNegozio = @p0", neg)))
        Assert.Equal(0, CInt(TestDb.Sql("SELECT COUNT(*) FROM Desvar WHERE Chiave = 'Inventario' AND Codice = @p0", neg)))
    End Sub

    <Fact>
    Public Sub J105_cancel_with_no_inventory_open()
        MagazzinoTests.NuovoNegozio("SERVER")
        CFGManager.IDNegozio = "SERVER"
        ' at the head office, no shop chosen: no inventory open, the program says so and goes on
        Dim v As viewInventario = Inventario()
        Assert.Equal("Scegli un negozio!", Risponde(Sub() Comando(v, "cmdCancellaInventario")).Single)
    End Sub

    <Fact>
    Public Sub J106_count_moved_to_an_earlier_date()
        Dim neg As String = Nothing, id As String = Nothing
        Dim v As viewInventario = Contato(neg, id)
        ' one piece arrived today, after the new cut-off date
        TestDb.Sql("INSERT INTO Movimento (IDMovimento, IDNegozio, IDArticolo, Quantita, Peso, Data, TipoMovimento, TipoDocumento, rptDisponibilita, rptVenduto) VALUES (@p0, @p1, @p2, 1, 1, GETDATE(), 'Carico', 'Rettifica', 1, 0)",
                   MagazzinoTests.Contatore("Movimento"), neg, id)
        Dim ieri As Date = Today.AddDays(-1)
        Risponde(Sub() Comando(v, "cmdAnticipaAData"),
                 Sub(f)
                     f.Controls.Cast(Of Control).Concat(f.Controls.Cast(Of Control).SelectMany(Function(c) c.Controls.Cast(Of Control))).OfType(Of TextBox).First.Text = ieri.ToString("dd/MM/yyyy")
                     f.AcceptButton.PerformClick()
                 End Sub, Conferma, Conferma, Conferma)
        Assert.Equal(1, CInt(TestDb.Sql("SELECT Quantita FROM MovimentiInventario WHERE IDNegozio = @p0 AND IDArticolo = @p1", neg, id)))
        Assert.StartsWith(ieri.ToString("yyyyMMdd"), CStr(TestDb.Sql("SELECT DescInv FROM MovimentiInventario WHERE IDNegozio = @p0 AND IDArticolo = @p1", neg, id)))
    End Sub

    <Fact>
    Public Sub J107_count_pruned_by_continuative_and_season()
        Dim neg As String = Nothing, id As String = Nothing
        Dim v As viewInventario = Contato(neg, id)
        Dim continuativo As String = MagazzinoTests.NuovoArticolo("C" & Guid.NewGuid.ToString("N").Substring(0, 8), "M")(0)
        TestDb.Sql("UPDATE Articolo SET Continuativo = 'Y' WHERE IDArticolo = @p0", continuativo)
        Ctl(v, "txtBarCode").Text = "80" & continuativo
        Tasto(Ctl(v, "txtBarCode"), Keys.Return)
        Dim righe As Func(Of Integer) = Function() CInt(TestDb.Sql("SELECT COUNT(*) FROM MovimentiInventario WHERE IDNegozio = @p0", neg))
        Assert.Equal(2, righe())
        ' keeping only the continuative ones (no backup copy) leaves that row; the season commands leave it too
        Risponde(Sub() Comando(v, "cmdELNONContinuativi"), Clic("btnNo"), Conferma)
        Assert.Equal(continuativo, TestDb.Sql("SELECT IDArticolo FROM MovimentiInventario WHERE IDNegozio = @p0", neg))
        Risponde(Sub() Comando(v, "cmdElStagione"), Conferma, Clic("btnNo"), Conferma)
        Assert.Equal(1, righe())
        Risponde(Sub() Comando(v, "cmdELContinuativi"), Clic("btnNo"), Conferma)
        Assert.Equal(0, righe())
    End Sub

    <Fact>
    Public Sub J102_count_file_imported()
        Dim neg As String = Nothing, id As String = Nothing
        Dim v As viewInventario = Contato(neg, id)
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath, "T" & Guid.NewGuid.ToString("N").Substring(0, 8) & ".inv")
        IO.File.WriteAllLines(file, {"80" & id & ";3", "999999999999;1"})
        Dim msg As List(Of String) = Risponde(Sub() Comando(v, "cmdImportaFileInventario"), FileScelto(file), Conferma, Conferma)
        ' the quantity read takes the place of the one counted; the unknown code is reported
        Assert.Equal(3, CInt(TestDb.Sql("SELECT Quantita FROM MovimentiInventario WHERE IDNegozio = @p0 AND IDArticolo = @p1", neg, id)))
        Assert.StartsWith("ATTENZIONE: 1 righe non riconosciute", msg(0))
    End Sub

    <Fact>
    Public Sub J108_count_exported_and_printed()
        Dim neg As String = Nothing, id As String = Nothing
        Dim v As viewInventario = Contato(neg, id)
        Ctl(v, "btnRicaricaTestata").PerformClick()
        Dim xls As String = IO.Path.Combine(IO.Path.GetTempPath, "T" & Guid.NewGuid.ToString("N").Substring(0, 8) & ".xls")
        Assert.Equal("Esportazione completata.", Risponde(Sub() Ctl(v, "btnEsporta").PerformClick(), FileScelto(xls)).Single)
        Assert.Contains(CStr(TestDb.Sql("SELECT Articolo FROM Articolo WHERE IDArticolo = @p0", id)), IO.File.ReadAllText(xls))

        ' the preview's print goes to the default queue, which writes it to its file
        Dim stampa As String = IO.Path.Combine(IO.Path.GetDirectoryName(Environment.GetEnvironmentVariable("CUPS_SERVER")), "out", "stampa.prn")
        Dim prima As Long = If(IO.File.Exists(stampa), New IO.FileInfo(stampa).Length, 0)
        Dim righe As Integer = 0
        Risponde(Sub() Ctl(v, "btnStampa").PerformClick(),
                 Sub(f)
                     ' what the preview's Print button does (Mono's own does nothing)
                     Dim doc As Drawing.Printing.PrintDocument = CType(f, PrintPreviewDialog).Document
                     ' the counted row, the grid's selected one, prints in dark text: below the margin, the headings and it
                     Dim pagina As Drawing.Bitmap = PagineStampate(doc)(0)
                     Dim sopra As Boolean = False
                     For riga As Integer = doc.DefaultPageSettings.Margins.Top To pagina.Height \ 2
                         Dim y As Integer = riga
                         Dim testo As Boolean = Enumerable.Range(0, pagina.Width).Any(Function(x) pagina.GetPixel(x, y).R < 100)
                         If testo AndAlso Not sopra Then righe += 1
                         sopra = testo
                     Next
                     doc.PrintController = New Drawing.Printing.StandardPrintController
                     doc.Print()
                     f.Close()
                 End Sub)
        For i As Integer = 1 To 40
            If IO.File.Exists(stampa) AndAlso New IO.FileInfo(stampa).Length > prima Then Exit For
            Threading.Thread.Sleep(250)
        Next
        Assert.True(New IO.FileInfo(stampa).Length > prima)
        Assert.True(righe >= 2, righe & " righe di testo")
    End Sub

    <Fact>
    Public Sub J110_files_for_the_handheld_and_the_management_program()
        Dim cartella As String = IO.Path.Combine(IO.Path.GetTempPath, "T" & Guid.NewGuid.ToString("N").Substring(0, 8))
        CFGManager.EsportaFileInventarioPath = cartella
        CFGManager.EsportaFileInventarioChiedi = False
        CFGManager.FilesDestPath = cartella
        CFGManager.ModalitaLibri = True
        Dim neg As String = Nothing, id As String = Nothing
        Dim v As viewInventario = Contato(neg, id)
        Try
            ' the article register for the handheld, to the configured folder
            Risponde(Sub() Comando(v, "cmdEsportaAnagrafica"), Conferma)
            Assert.Contains("80" & id & vbTab & id & vbTab, IO.File.ReadAllText(IO.Path.Combine(cartella, "Articoli.inv")))
            ' stock and articles for the management program, to the folder confirmed
            Risponde(Sub() Comando(v, "cmdSyncGiacenzaNegozio"), Conferma, Conferma, Conferma)
            Assert.Contains(id & ";5", IO.File.ReadAllLines(IO.Path.Combine(cartella, "Giacenze_" & neg & ".inv")))
            Risponde(Sub() Comando(v, "cmdSyncArticoli"), Conferma, Conferma, Conferma)
            Assert.True(IO.File.Exists(IO.Path.Combine(cartella, "Articoli_" & neg & ".inv")))
        Finally
            CFGManager.ModalitaLibri = False
        End Try
    End Sub

    <Fact>
    Public Sub J109_sales_generated_from_the_count()
        Dim neg As String = Nothing, id As String = Nothing
        Dim v As viewInventario = Contato(neg, id)
        ' before the book stock is compared there is nothing to sell
        Assert.StartsWith("Nessuna vendita da generare", Risponde(Sub() Comando(v, "cmdGeneraVendite")).Single)
        Risponde(Sub() Comando(v, "cmdConfrontaGiacenza"), Conferma, Conferma)
        Risponde(Sub() Comando(v, "cmdGeneraVendite"), Conferma, Conferma)
        ' the three pieces missing sold on one receipt of the count date
        Assert.Equal(3D, CDec(TestDb.Sql("SELECT SUM(Quantita) FROM ScontrinoD WHERE IDArticolo = @p0", id)))
        Assert.Equal(2, CInt(TestDb.Sql("SELECT GiacenzaInData FROM MovimentiInventario WHERE IDNegozio = @p0 AND IDArticolo = @p1", neg, id)))
    End Sub

End Class
