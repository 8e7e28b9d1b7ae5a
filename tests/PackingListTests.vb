Imports System.Windows.Forms
Imports DorvoRio.Manager
Imports Xunit

' Packing lists: the screens of the PackingList tab as the user drives them, at head office.
Public Class PackingListTests

    ''' <summary>
    ''' A packing-list file for the shop, as the supplier's program sends them (written by PLManager.creaFilePL from a
    ''' draft), dropped in the folder the program reads (FilesSrcPath); returns its DDT number.
    ''' </summary>
    Friend Shared Function FileRicevuto(ByVal negozio As String, ByVal articolo As String, ByVal qta As Integer) As String
        Dim ddt As String = CStr(1000000 + CInt(Date.Now.Ticks Mod 8000000))
        Dim idT As Integer = CInt(TestDb.Sql("INSERT INTO DocumentiT (TipoDocumento, IDNegozio, Fornitore, NumeroDocumento, DataDocumento, NumeroViaggio, Anno, Stagione, Stato) " &
                                             "VALUES ('PL', @p0, 'F', @p1, @p2, '0042', '2024', 'AI', 'EXP'); SELECT CAST(SCOPE_IDENTITY() AS int)", negozio, ddt, Today))
        TestDb.Sql("INSERT INTO DocumentiD (IDT, Articolo, Taglia, Colore, Descrizione, Anno, Stagione, Costo, Prezzo, Quantita) VALUES (@p0, @p1, 'M', 'BL', 'Maglia', '24', 'A', 8, 20, @p2)", idT, articolo, qta)
        Dim files As List(Of String) = New PLManager().creaFilePL(New List(Of Long) From {idT}, CFGManager.FilesSrcPath, True, 0, 0, ddt, PLManager.tipoOriginePL.PL)
        Assert.NotEmpty(files)
        Return ddt
    End Function

    ''' <summary>Head office with a shop; a new folder of files received.</summary>
    Friend Shared Function Prepara() As String
        Dim negozi() As String = TrasferimentiTests.Prepara()
        Dim cartella As String = IO.Path.Combine(IO.Path.GetTempPath, TrasferimentiTests.Codice()) & IO.Path.DirectorySeparatorChar
        IO.Directory.CreateDirectory(cartella)
        CFGManager.FilesSrcPath = cartella
        ' the program's working folder of files received: only this test's files in it
        Dim lavoro As String = IO.Path.Combine(Application.StartupPath, "WorkingDir")
        If IO.Directory.Exists(lavoro) Then IO.Directory.Delete(lavoro, True)
        Return negozi(0)
    End Function

    <Fact>
    Public Sub J84_J85_packing_list_files_shown_and_deleted()
        Dim neg As String = Prepara()
        Dim art As String = TrasferimentiTests.Codice()
        Dim ddt As String = FileRicevuto(neg, art, 3)
        Dim v As viewVisualizzaPL = Nothing
        Risponde(Sub() v = Vista("MostraPL"))
        Dim letti As List(Of PL) = Ctl(v, "gridPL").DataSource
        Dim pl As PL = letti.Single(Function(p) p.NumeroDDT = ddt)
        Assert.Equal(art, pl.Righe.Single.Articolo)
        Assert.Equal(3D, pl.Righe.Single.Quantita)
        ' the list printed through the preview
        Dim pagine As Integer = 0
        Risponde(Sub() Ctl(v, "btnStampa").PerformClick(), Sub(f)
                                                 Dim doc As Drawing.Printing.PrintDocument = CType(f, PrintPreviewDialog).Document
                                                 AddHandler doc.PrintPage, Sub() pagine += 1
                                                 doc.Print()
                                                 f.Close()
                                             End Sub)
        Assert.True(pagine > 0)
        ' J85: the file deleted from the working folder
        Dim msg As List(Of String) = Risponde(Sub() Comando(v, "CancellaFile"), FileScelto(pl.FilePL), Clic("btnSi"), Clic("btnSi"))
        Assert.False(IO.File.Exists(pl.FilePL))
    End Sub

    <Fact>
    Public Sub J86_packing_lists_imported_load_the_stock()
        Dim neg As String = Prepara()
        ContatoreMovimenti()
        Dim art As String = TrasferimentiTests.Codice()
        Dim ddt As String = FileRicevuto(neg, art, 4)
        Dim v As viewPackingList = Vista("ImportaPL")
        Risponde(Sub() Ctl(v, "btnLeggi").PerformClick())
        Dim letti As DataTable = Ctl(v, "grdPL").DataSource
        Assert.Contains(letti.Rows.Cast(Of DataRow), Function(r) CStr(r("NumeroDDT")) = ddt)
        Dim msg As List(Of String) = Risponde(Sub() Ctl(v, "btnImporta").PerformClick())
        Assert.Equal(4D, CDec(TestDb.Sql("SELECT SUM(G.GiacenzaTotale) FROM Giacenza G INNER JOIN Articolo A ON A.IDArticolo = G.IDArticolo WHERE A.Articolo = @p0 AND G.IDNegozio = @p1", art, neg)))
        Assert.Equal(1, CInt(TestDb.Sql("SELECT COUNT(*) FROM PLT WHERE IDNegozio = @p0", neg)))
        ' the file is archived: read again, nothing of it is left
        Risponde(Sub() Ctl(v, "btnLeggi").PerformClick())
        letti = Ctl(v, "grdPL").DataSource
        Assert.DoesNotContain(letti.Rows.Cast(Of DataRow), Function(r) CStr(r("NumeroDDT")) = ddt)
    End Sub

    <Fact>
    Public Sub J86_a_packing_list_received_in_a_package_inside_a_package_is_read()
        Dim neg As String = Prepara()
        Dim art As String = TrasferimentiTests.Codice()
        Dim ddt As String = FileRicevuto(neg, art, 2)
        ' the received files packed as the program packs them, and that package packed again
        Dim fm As New FilesManager(CFGManager.FilesSrcPath, CFGManager.FTPPath)
        Dim interno As String = IO.Path.Combine(IO.Path.GetTempPath, TrasferimentiTests.Codice() & ".zip")
        Dim ricevuti() As String = IO.Directory.GetFiles(CFGManager.FilesSrcPath)
        fm.creaZipFile(interno, ricevuti.ToList)
        For Each f As String In ricevuti
            IO.File.Delete(f)
        Next
        fm.creaZipFile(IO.Path.Combine(CFGManager.FilesSrcPath, "Pacco.zip"), New List(Of String) From {interno})
        IO.File.Delete(interno)
        Dim v As viewPackingList = Vista("ImportaPL")
        Risponde(Sub() Ctl(v, "btnLeggi").PerformClick())
        Dim letti As DataTable = Ctl(v, "grdPL").DataSource
        Assert.Contains(letti.Rows.Cast(Of DataRow), Function(r) CStr(r("NumeroDDT")) = ddt)
        ' the folders the packages were unpacked in are gone
        Assert.Empty(IO.Directory.GetDirectories(IO.Path.GetTempPath, "SPCX56G01*"))
    End Sub

    ''' <summary>PackingList > Storico on the shop's packing lists, the first one selected.</summary>
    Private Shared Function Storico(ByVal negozio As String) As viewArchivioPackingList
        Dim a As viewArchivioPackingList = Vista("StoricoPL")
        Ctl(a, "checkNegozio").Checked = True
        Ctl(a, "cmbIDNegozio").Value = negozio
        Ctl(a, "btnVisualizza").PerformClick()
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(a, "gridArchivio")
        g.ExpandGroups()
        g.Row = 0
        While g.GetRow.RowType = Janus.Windows.GridEX.RowType.GroupHeader
            g.Row += 1
        End While
        Return a
    End Function

    <Fact>
    Public Sub J87_J88_packing_list_archive_labels_printed_and_deleted()
        Dim neg As String = Prepara()
        ContatoreMovimenti()
        TrasferimentiTests.Carica(neg, 2D)
        Dim a As viewArchivioPackingList = Storico(neg)
        ' J88: the labels of the packing list, as many as its pieces
        Dim idPLT As Integer = CInt(TestDb.Sql("SELECT IDPLT FROM PLT WHERE IDNegozio = @p0", neg))
        ' the label printer's mask (a setting of the installation)
        CFGManager.FileEtichettaBarcode = IO.Path.GetTempFileName
        IO.File.WriteAllText(CFGManager.FileEtichettaBarcode, "^XA^FDTXTCODICEARTICOLO^FS^XZ")
        ' the rows are checked in the dialog's row check column, as the user clicks them
        Risponde(Sub() Comando(a, "StampaBarcode"), Clic("btnSi"), Sub(f)
                                                                       Dim tabella As DataGridView = CType(Ctl(f, "grdEtichette"), Control).Controls.OfType(Of DataGridView).First
                                                                       For Each riga As DataGridViewRow In tabella.Rows
                                                                           riga.Cells("RowCheck").Value = True
                                                                       Next
                                                                       Clic("OK_Button")(f)
                                                                   End Sub)
        Assert.Equal(2, CInt(TestDb.Sql("SELECT SUM(Qta) FROM TrackPrint WHERE Note LIKE @p0", "PL " & idPLT & " DDT%")))
        ' J87: deleted once confirmed, with its stock movements
        Assert.StartsWith("Vuoi veramente cancellare la Packing List", Risponde(Sub() Comando(a, "Cancella"), Clic("btnSi")).Single)
        Assert.Equal(0, CInt(TestDb.Sql("SELECT COUNT(*) FROM PLT WHERE IDNegozio = @p0", neg)))
        Assert.Equal(0D, CDec(TestDb.Sql("SELECT SUM(GiacenzaTotale) FROM Giacenza WHERE IDNegozio = @p0", neg)))
    End Sub

    <Fact>
    Public Sub J89_packing_list_rows_discounted()
        Dim neg As String = Prepara()
        ContatoreMovimenti()
        TrasferimentiTests.Carica(neg, 2D)
        Dim v As viewScontaPackingList = Vista("ScontaPL")
        Ctl(v, "checkNegozio").Checked = True
        Ctl(v, "cmbIDNegozio").Value = neg
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridArchivio")
        g.CheckAllRecords()
        ' a discount out of range is refused
        Ctl(v, "edSconto").Text = "150"
        Assert.Equal("Inserisci uno valore di sconto tra 0 e 100!", Risponde(Sub() Ctl(v, "Sconta").PerformClick()).Single)
        Ctl(v, "edSconto").Text = "10"
        Assert.StartsWith("Sei sicuro di voler applicare lo sconto del 10%", Risponde(Sub() Ctl(v, "Sconta").PerformClick(), Clic("btnSi")).Single)
        ' the cost of 10 of the packing list's movement is now 9
        Assert.Equal(9D, CDec(TestDb.Sql("SELECT Costo FROM Movimento WHERE TipoDocumento = 'PackingList' AND IDNegozio = @p0", neg)))
    End Sub

    ''' <summary>
    ''' A new document made by hand in the view of that ribbon command (viewCreaPL, viewCreaOrdine) for a new supplier (its code of five characters, as the supplier screen takes):
    ''' the header typed in, each box written to the document as the user leaves it for the grid, then one line
    ''' of the new article art (unless Nothing) typed in the grid, and one line of each article of the register in
    ''' esistenti with its code, size, colour and quantity only. Returns the view.
    ''' </summary>
    Friend Shared Function DocumentoAMano(ByVal key As String, ByVal neg As String, ByVal numero As String, ByVal art As String, ByVal quantita As Integer, ByVal ParamArray esistenti() As String) As DorvoRio.viewBase
        Dim fornitore As String = "Fornitore " & TrasferimentiTests.Codice()
        Dim codiceFornitore As String = "F" & fornitore.Substring(fornitore.Length - 4)
        Call New ClientiManager().nuovo(New ClientiManager.Cliente(fornitore, "", "", "", "", "", "", "", "", "", "", codiceFornitore, ClientiManager.TipoCliente.Fornitore, "", "", "", "", "", Nothing, Nothing, "", "", "", ""))
        Dim v As DorvoRio.viewBase = Nothing
        Risponde(Sub() v = Vista(key))
        Risponde(Sub() Comando(v, "cmdNuovo"), Clic("btnNo"))
        Intestazione(v, neg, codiceFornitore, numero)
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridRighe")
        Dim righe As New List(Of String()())
        If art IsNot Nothing Then righe.Add({({"Articolo", art}), ({"Taglia", "M"}), ({"Colore", "BL"}), ({"Descrizione", "Maglia"}), ({"Quantita", CStr(quantita)}), ({"Costo", "10"}), ({"Prezzo", "25"})})
        For Each e As String In esistenti
            righe.Add({({"Articolo", e}), ({"Taglia", "M"}), ({"Colore", "BL"}), ({"Quantita", CStr(quantita)})})
        Next
        Risponde(Sub()
                     For Each riga As String()() In righe
                         g.MoveToNewRecord()
                         For Each cella As String() In riga
                             TrasferimentiTests.Digita(g, cella(0), cella(1))
                         Next
                         g.UpdateData()
                     Next
                 End Sub, Conferma())
        Assert.Equal(righe.Count, g.GetDataRows.Length)
        Return v
    End Function

    ''' <summary>The folders where the program files a document of that kind (PackingList, Ordini) of the season's year
    ''' and of the designer's 2005, emptied.</summary>
    Friend Shared Function Archivi(ByVal tipo As String) As String()
        Dim cartelle() As String = {CFGManager.StagioneCorrente.Substring(2, 4), "2005"}
        For i As Integer = 0 To 1
            cartelle(i) = IO.Path.Combine(Application.StartupPath, "Archive", tipo, cartelle(i))
            If IO.Directory.Exists(cartelle(i)) Then IO.Directory.Delete(cartelle(i), True)
        Next
        Return cartelle
    End Function

    ''' <summary>
    ''' Nuovo - F1 (nothing to do when the view already shows a new document): the view shows a new document, not
    ''' yet saved, of the current season's year, as its year box does, its number box empty.
    ''' </summary>
    Friend Shared Sub DocumentoNuovo(ByVal v As DorvoRio.viewBase)
        Risponde(Sub() Scorciatoia(v, "cmdNuovo"))
        Dim doc As DocumentiT = CType(Ctl(v, "gridDocumenti"), Janus.Windows.GridEX.GridEX).GetRow.DataRow
        Dim anno As String = CFGManager.StagioneCorrente.Substring(2, 4)
        Assert.Equal({"0", anno, anno, ""}, {CStr(doc.ID), doc.Anno, CStr(Ctl(v, "edAnnoStagione").Value), Ctl(v, "NumeroDocumentoEditBox").Text})
    End Sub

    ''' <summary>The document's header typed in, each box written to the document as the user leaves it for the grid.</summary>
    Friend Shared Sub Intestazione(ByVal v As DorvoRio.viewBase, ByVal neg As String, ByVal fornitore As String, ByVal numero As String)
        Dim scrivi As Action(Of String, String, Object) = Sub(nome, proprieta, valore)
                                                              Dim c As Control = Ctl(v, nome)
                                                              c.Focus()
                                                              CallByName(c, proprieta, CallType.Let, valore)
                                                              Ctl(v, "gridRighe").Focus()
                                                              For Each b As Binding In c.DataBindings
                                                                  b.WriteValue()
                                                              Next
                                                          End Sub
        scrivi("cmbIDNegozio", "Value", neg)
        scrivi("cmbFornitore", "Value", fornitore)
        scrivi("NumeroDocumentoEditBox", "Text", numero)
        scrivi("DataDocumentoCalendarCombo", "Value", Today)
        scrivi("cmbStagione", "SelectedValue", "AI")
    End Sub

    <Fact>
    Public Sub J90_packing_list_made_by_hand_imported()
        Dim neg As String = Prepara()
        ContatoreMovimenti()
        ' none pending (as on a new installation): the view opens on a new packing list
        TestDb.Sql("UPDATE DocumentiT SET Stato = 'EXP' WHERE Stato IS NULL")
        Dim cartelle() As String = Archivi("PackingList")
        CFGManager.FilesDestPath = CFGManager.FilesSrcPath
        Dim art As String = TrasferimentiTests.Codice()
        Dim v As DorvoRio.viewBase = DocumentoAMano("CreaPL", neg, "4711", art, 5)
        ' saved (the missing barcode confirmed), its file made and imported into stock
        Assert.Equal("PackingList importata.", Risponde(Sub() Ctl(v, "btnImporta").PerformClick(), Conferma(), Conferma()).Last)
        Assert.Equal(5D, CDec(TestDb.Sql("SELECT SUM(G.GiacenzaTotale) FROM Giacenza G INNER JOIN Articolo A ON A.IDArticolo = G.IDArticolo WHERE A.Articolo = @p0 AND G.IDNegozio = @p1", art, neg)))
        ' the new article has the season's year and letter (the boxes'), the list is archived under that year
        Assert.Equal("24A", TestDb.Sql("SELECT Anno + Stagione FROM Articolo WHERE Articolo = @p0", art))
        Assert.Equal({True, False}, cartelle.Select(AddressOf IO.Directory.Exists))
    End Sub

    <Fact>
    Public Sub J90_packing_list_line_of_an_existing_article_filled_from_the_register()
        Dim neg As String = Prepara()
        CFGManager.FilesDestPath = CFGManager.FilesSrcPath
        Dim art As String = TrasferimentiTests.Codice()
        SyncTests.NuovoArticolo(art)
        Dim v As DorvoRio.viewBase = DocumentoAMano("CreaPL", neg, "4712", Nothing, 2, art)
        ' Crea File: saved and written with the article's description, barcode, cost and price
        Risponde(Sub() Ctl(v, "btnEsportaTxt").PerformClick())
        Dim riga As PL.RigaPL = New PLManager().CaricaDatiDaFile(IO.Directory.GetFiles(CFGManager.FilesDestPath, "PL*.txt").Single).Single.Righe.Single
        Assert.Equal({"Maglia", art, "5", "25"}, {riga.Descrizione, riga.Barcode, CStr(riga.Costo), CStr(riga.Prezzo)})
        ' the list has left the pending ones: a new one is shown, or Nuovo starts one
        DocumentoNuovo(v)
    End Sub

    ''' <summary>Types a line's cells (column, text, ...) in the grid's row being added and presses Enter in the last one's editor (which hands the key to the grid), as the user does.</summary>
    Friend Shared Sub Riga(ByVal g As Janus.Windows.GridEX.GridEX, ByVal ParamArray celle() As String)
        For i As Integer = 0 To celle.Length - 1 Step 2
            TrasferimentiTests.Digita(g, celle(i), celle(i + 1))
        Next
        Dim tabella As DataGridView = TrasferimentiTests.Riquadro(g)
        tabella.BeginEdit(True)
        Chiama(tabella, "ProcessDialogKey", Keys.Enter)
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub J90_a_line_typed_over_the_one_prepared_from_another_article_takes_its_own_article_s_values()
        Dim neg As String = Prepara()
        CFGManager.FilesDestPath = CFGManager.FilesSrcPath
        Dim a As String = TrasferimentiTests.Codice(), b As String = TrasferimentiTests.Codice()
        SyncTests.NuovoArticolo(a)
        SyncTests.NuovoArticolo(b, "Pantalone", "G2", 20D, 59D)
        ' a's line, then the next one (prepared from a) typed over with b's code, size, colour and quantity
        Dim v As DorvoRio.viewBase = DocumentoAMano("CreaPL", neg, "4713", Nothing, 0)
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridRighe")
        Risponde(Sub()
                     Riga(g, "Articolo", a, "Taglia", "M", "Colore", "BL", "Quantita", "2")
                     Riga(g, "Articolo", b, "Taglia", "M", "Colore", "BL", "Quantita", "1")
                 End Sub, Conferma())
        ' Crea File writes each line with its own article's values; PackingList > Carica leaves the articles' prices as they were
        Risponde(Sub() Ctl(v, "btnEsportaTxt").PerformClick())
        Dim righe As List(Of PL.RigaPL) = New PLManager().CaricaDatiDaFile(IO.Directory.GetFiles(CFGManager.FilesDestPath, "PL*.txt").Single).Single.Righe
        Assert.Equal({"Maglia G1 5 25", "Pantalone G2 20 59"}, righe.Select(Function(r) r.Descrizione & " " & r.Gruppo & " " & CInt(r.Costo) & " " & CInt(r.Prezzo)))
        Dim c As viewPackingList = Vista("ImportaPL")
        Risponde(Sub() Ctl(c, "btnLeggi").PerformClick())
        Risponde(Sub() Ctl(c, "btnImporta").PerformClick())
        Assert.Equal("20 59", CStr(TestDb.Sql("SELECT CAST(CAST(Costo AS int) AS nvarchar(10)) + ' ' + CAST(CAST(Prezzo AS int) AS nvarchar(10)) FROM Articolo WHERE Articolo = @p0", b)))
    End Sub

    <Fact>
    Public Sub J90_J96_each_new_row_after_an_add_is_prepared_from_the_last_article()
        Dim neg As String = Prepara()
        Dim a As String = TrasferimentiTests.Codice(), b As String = TrasferimentiTests.Codice()
        SyncTests.NuovoArticolo(a)
        SyncTests.NuovoArticolo(b, "Pantalone", "G2", 20D, 59D)
        For Each key As String In {"CreaPL", "CreaORD"}
            ' a's line, b's typed over the one prepared from a, then the third (prepared from b) given its size, colour and quantity only
            Dim v As DorvoRio.viewBase = DocumentoAMano(key, neg, CStr(2000000 + CInt(Date.Now.Ticks Mod 7000000)), Nothing, 0)
            Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridRighe")
            Risponde(Sub()
                         Riga(g, "Articolo", a, "Taglia", "M", "Colore", "BL", "Quantita", "2")
                         Riga(g, "Articolo", b, "Taglia", "M", "Colore", "BL", "Quantita", "1")
                         Riga(g, "Taglia", "M", "Colore", "BL", "Quantita", "3")
                     End Sub, Conferma())
            Assert.Equal({key & " " & a & " Maglia", key & " " & b & " Pantalone", key & " " & b & " Pantalone"},
                         g.GetDataRows.Select(Function(r) key & " " & CStr(r.Cells("Articolo").Value) & " " & CStr(r.Cells("Descrizione").Value)))
        Next
    End Sub

    <Fact>
    Public Sub J90_totals_follow_each_row_a_row_left_for_the_header_is_added_and_Delete_asks()
        Dim neg As String = Prepara()
        Dim a As String = TrasferimentiTests.Codice()
        SyncTests.NuovoArticolo(a)
        Dim v As DorvoRio.viewBase = DocumentoAMano("CreaPL", neg, "4714", Nothing, 0)
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridRighe")
        Risponde(Sub() Riga(g, "Articolo", a, "Taglia", "M", "Colore", "BL", "Quantita", "2"), Conferma())
        Assert.Equal("2", Ctl(v, "txtTotQta").Text)
        ' a row typed, then a click into the header: added and counted
        Risponde(Sub()
                     For Each c As String() In {({"Articolo", a}), ({"Taglia", "M"}), ({"Colore", "BL"}), ({"Quantita", "3"})}
                         TrasferimentiTests.Digita(g, c(0), c(1))
                     Next
                     Ctl(v, "NumeroViaggioEditBox").Focus()
                 End Sub, Conferma())
        Assert.Equal({"2", "5"}, {CStr(g.GetDataRows.Length), Ctl(v, "txtTotQta").Text})
        ' Delete on the first row: asked, then gone from the rows and the totals
        g.Row = 0
        Assert.Equal({"Sei proprio sicuro di voler cancellare la riga selezionata?"}, Risponde(Sub() Tasto(g, Keys.Delete), Clic("btnSi")))
        Assert.Equal({"1", "3"}, {CStr(g.GetDataRows.Length), Ctl(v, "txtTotQta").Text})
    End Sub

    <Fact>
    Public Sub J90_a_row_without_quantity_left_then_Salva_shows_its_message_once_each_time()
        Dim neg As String = Prepara()
        Dim v As DorvoRio.viewBase = DocumentoAMano("CreaPL", neg, "4715", Nothing, 0)
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridRighe")
        Dim salva As Button = Ctl(v, "btnOK")
        ' a row typed without quantity and left for the header: its message, the row kept as typed
        Assert.Equal({"QUANTITA' non inserita."}, Risponde(Sub()
                                                               For Each c As String() In {({"Articolo", TrasferimentiTests.Codice()}), ({"Taglia", "M"}), ({"Colore", "BL"})}
                                                                   TrasferimentiTests.Digita(g, c(0), c(1))
                                                               Next
                                                               Ctl(v, "NumeroViaggioEditBox").Focus()
                                                           End Sub))
        ' back into the grid, then a click on Salva with the row unchanged: the save's message only
        Assert.Equal({"QUANTITA' non inserita."}, Risponde(Sub()
                                                               g.Focus()
                                                               salva.Focus()
                                                               salva.PerformClick()
                                                           End Sub))
        ' the quantity typed in, a click into the header adds the row
        Risponde(Sub()
                     TrasferimentiTests.Digita(g, "Quantita", "2")
                     Ctl(v, "NumeroViaggioEditBox").Focus()
                 End Sub, Conferma())
        Assert.Equal({"1", "2"}, {CStr(g.GetDataRows.Length), Ctl(v, "txtTotQta").Text})
    End Sub

    <Fact>
    Public Sub J90_Controlla_points_at_a_row_without_a_price_and_saves_nothing()
        Dim neg As String = Prepara()
        Dim a As String = TrasferimentiTests.Codice(), b As String = TrasferimentiTests.Codice()
        SyncTests.NuovoArticolo(a)
        SyncTests.NuovoArticolo(b, "Pantalone", "G2", 20D, 0D)
        Dim numero As String = CStr(2000000 + CInt(Date.Now.Ticks Mod 7000000))
        Dim v As DorvoRio.viewBase = DocumentoAMano("CreaPL", neg, numero, Nothing, 1, a, b)
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridRighe")
        g.Row = 0
        Assert.Equal({"Alcune righe presentano COSTO o PREZZO a 0!" & vbCrLf & "Sei sicuro di voler salvare i dati inseriti?"},
                     Risponde(Sub() Ctl(v, "btnControlla").PerformClick(), Clic("btnNo")))
        Assert.Equal(b, CStr(g.GetValue("Articolo")))
        Assert.Equal(0, CInt(TestDb.Sql("SELECT COUNT(*) FROM DocumentiT WHERE NumeroDocumento = @p0", numero)))
    End Sub

    <Fact>
    Public Sub J90_rows_added_from_a_barcode_list_file_and_from_an_article_s_sizes_and_colours()
        Dim neg As String = Prepara()
        Dim a As String = TrasferimentiTests.Codice(), b As String = TrasferimentiTests.Codice()
        Dim idA As String = SyncTests.NuovoArticolo(a)
        SyncTests.NuovoArticolo(b, "Pantalone", "G2", 20D, 59D)
        Dim v As DorvoRio.viewBase = DocumentoAMano("CreaPL", neg, CStr(2000000 + CInt(Date.Now.Ticks Mod 7000000)), Nothing, 0)
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridRighe")
        ' Importa lista Barcode - F6: a's line with its quantity
        Dim elenco As String = IO.Path.GetTempFileName
        IO.File.WriteAllLines(elenco, {idA & ";2"})
        Risponde(Sub() Comando(v, "cmdImportaLista"), FileScelto(elenco))
        ' Taglie/Colori - F11: b chosen by code (any season), 3 of its size M
        Risponde(Sub() Comando(v, "cmdTaglieColori"), Sub(f)
                                                           Ctl(f, "chkUsaStagioneArticolo").Checked = False
                                                           Ctl(f, "txtCodice").Text = b
                                                           Clic("btnOK")(f)
                                                       End Sub, ScontiPromoTests.Quantita("M", 3))
        Assert.Equal({a & " Maglia 2 5 25", b & " Pantalone 3 20 59"}, g.GetDataRows.Select(Function(r) r.Cells("Articolo").Value & " " & r.Cells("Descrizione").Value & " " &
                                                                                                  CInt(r.Cells("Quantita").Value) & " " & CInt(r.Cells("Costo").Value) & " " & CInt(r.Cells("Prezzo").Value)))
        Assert.Equal("5", Ctl(v, "txtTotQta").Text)
    End Sub

    <Fact>
    Public Sub J90_labels_printed_from_the_packing_list_being_made()
        Dim neg As String = Prepara()
        Dim a As String = TrasferimentiTests.Codice()
        SyncTests.NuovoArticolo(a)
        Dim v As DorvoRio.viewBase = DocumentoAMano("CreaPL", neg, CStr(2000000 + CInt(Date.Now.Ticks Mod 7000000)), Nothing, 2, a)
        ' the label printer's mask, the labels written to a file
        CFGManager.FileEtichettaBarcode = IO.Path.GetTempFileName
        IO.File.WriteAllText(CFGManager.FileEtichettaBarcode, "^XA^FDTXTCODICEARTICOLO TXTPREZZOINTERO TXTQUANTITA^FS^XZ")
        CFGManager.StampaDirettamenteEtichette = False
        Dim etichette As String = IO.Path.GetTempFileName & ".txt"
        Risponde(Sub() Comando(v, "cmdStampaBarcode"), Clic("btnSi"), FileScelto(etichette))
        ' the row's label, its price, as many as its pieces
        Assert.Matches(a & " +25 0002", IO.File.ReadAllText(etichette))
    End Sub

    <Fact>
    Public Sub J90_with_solo_articoli_ticked_a_line_typed_over_the_prepared_one_takes_its_own_article_s_values()
        Dim neg As String = Prepara()
        CFGManager.FilesDestPath = CFGManager.FilesSrcPath
        Dim a As String = TrasferimentiTests.Codice(), b As String = TrasferimentiTests.Codice()
        SyncTests.NuovoArticolo(a)
        SyncTests.NuovoArticolo(b, "Pantalone", "G2", 20D, 59D)
        ' a's line, 'solo articoli già esistenti' ticked, the next line (prepared from a) typed over with b
        Dim v As DorvoRio.viewBase = DocumentoAMano("CreaPL", neg, CStr(2000000 + CInt(Date.Now.Ticks Mod 7000000)), Nothing, 0)
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridRighe")
        Risponde(Sub()
                     Riga(g, "Articolo", a, "Taglia", "M", "Colore", "BL", "Quantita", "2")
                     Ctl(v, "chkForzaArticoliEsistenti").Checked = True
                     Riga(g, "Articolo", b, "Taglia", "M", "Colore", "BL", "Quantita", "1")
                 End Sub, Conferma())
        ' Crea File writes b's line with b's cost and price; PackingList > Carica leaves them on b
        Risponde(Sub() Ctl(v, "btnEsportaTxt").PerformClick())
        Dim righe As List(Of PL.RigaPL) = New PLManager().CaricaDatiDaFile(IO.Directory.GetFiles(CFGManager.FilesDestPath, "PL*.txt").Single).Single.Righe
        Assert.Equal("Pantalone 20 59", righe.Where(Function(r) r.Articolo = b).Select(Function(r) r.Descrizione & " " & CInt(r.Costo) & " " & CInt(r.Prezzo)).Single)
        Dim c As viewPackingList = Vista("ImportaPL")
        Risponde(Sub() Ctl(c, "btnLeggi").PerformClick())
        Risponde(Sub() Ctl(c, "btnImporta").PerformClick())
        Assert.Equal("20 59", CStr(TestDb.Sql("SELECT CAST(CAST(Costo AS int) AS nvarchar(10)) + ' ' + CAST(CAST(Prezzo AS int) AS nvarchar(10)) FROM Articolo WHERE Articolo = @p0", b)))
    End Sub

    <Fact>
    Public Sub J90_J96_with_solo_articoli_ticked_a_cost_and_price_typed_for_an_existing_article_are_kept()
        Dim neg As String = Prepara()
        Dim a As String = TrasferimentiTests.Codice(), b As String = TrasferimentiTests.Codice()
        SyncTests.NuovoArticolo(a)
        SyncTests.NuovoArticolo(b, "Pantalone", "G2", 20D, 59D)
        For Each key As String In {"CreaPL", "CreaORD"}
            ' 'solo articoli già esistenti' ticked (no line prepared): a's line, then b's with a cost and a price typed
            Dim v As DorvoRio.viewBase = DocumentoAMano(key, neg, CStr(2000000 + CInt(Date.Now.Ticks Mod 7000000)), Nothing, 0)
            Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridRighe")
            Ctl(v, "chkForzaArticoliEsistenti").Checked = True
            Risponde(Sub()
                         Riga(g, "Articolo", a, "Taglia", "M", "Colore", "BL", "Quantita", "2")
                         Riga(g, "Articolo", b, "Taglia", "M", "Colore", "BL", "Quantita", "1", "Costo", "25", "Prezzo", "65")
                     End Sub, Conferma())
            ' the typed values kept, the empty ones filled from b
            Dim r As Janus.Windows.GridEX.GridEXRow = g.GetDataRows.Last
            Assert.Equal(key & " Pantalone 25 65", key & " " & CStr(r.Cells("Descrizione").Value) & " " & CInt(r.Cells("Costo").Value) & " " & CInt(r.Cells("Prezzo").Value))
        Next
    End Sub

    <Fact>
    Public Sub J90_J86_a_five_character_supplier_code_kept_through_the_packing_list_file()
        Dim neg As String = Prepara()
        CFGManager.FilesDestPath = CFGManager.FilesSrcPath
        Dim a As String = TrasferimentiTests.Codice()
        SyncTests.NuovoArticolo(a)
        Dim v As DorvoRio.viewBase = DocumentoAMano("CreaPL", neg, CStr(2000000 + CInt(Date.Now.Ticks Mod 7000000)), Nothing, 2, a)
        Dim fornitore As String = CStr(Ctl(v, "cmbFornitore").Value)
        ' Crea File, then PackingList > Carica: the file and the packing list archived keep the whole code
        Risponde(Sub() Ctl(v, "btnEsportaTxt").PerformClick())
        Assert.Equal(fornitore, New PLManager().CaricaDatiDaFile(IO.Directory.GetFiles(CFGManager.FilesDestPath, "PL*.txt").Single).Single.Fornitore)
        Dim c As viewPackingList = Vista("ImportaPL")
        Risponde(Sub() Ctl(c, "btnLeggi").PerformClick())
        Risponde(Sub() Ctl(c, "btnImporta").PerformClick())
        Assert.Equal(fornitore, CStr(TestDb.Sql("SELECT Fornitore FROM PLT WHERE IDNegozio = @p0", neg)))
    End Sub

    <Fact>
    Public Sub J90_the_articles_default_year_changed_leaves_the_packing_list_s_year()
        Dim neg As String = Prepara()
        Dim a As String = TrasferimentiTests.Codice()
        SyncTests.NuovoArticolo(a)
        Dim numero As String = CStr(2000000 + CInt(Date.Now.Ticks Mod 7000000))
        Dim v As DorvoRio.viewBase = DocumentoAMano("CreaPL", neg, numero, Nothing, 2, a)
        ' the year of the articles' defaults set to the one before and left for the grid, then Salva
        Dim anno As Control = Ctl(v, "edAnnoArticolo")
        anno.Focus()
        CType(anno, Janus.Windows.GridEX.EditControls.IntegerUpDown).Value = 2023
        Ctl(v, "gridRighe").Focus()
        For Each b As Binding In anno.DataBindings
            b.WriteValue()
        Next
        Risponde(Sub() Ctl(v, "btnOK").PerformClick(), Conferma(), Conferma())
        Assert.Equal("2024", CStr(TestDb.Sql("SELECT Anno FROM DocumentiT WHERE NumeroDocumento = @p0", numero)))
        Assert.Equal(2024, CInt(Ctl(v, "edAnnoStagione").Value))
    End Sub

    <Fact>
    Public Sub J91_packing_list_preferences_saved()
        Prepara()
        PreferenzaSalvata("PreferenzePL", "chkRigheParieDispari", Function() CFGManager.PreferenzePLRigheParieDispari)
    End Sub

End Class
