Imports System.Windows.Forms
Imports DorvoRio.Manager
Imports Xunit

' Supplier orders: the screens of the Ordini tab as the user drives them, at head office.
Public Class OrdiniTests

    ''' <summary>
    ''' An order file for the shop, as the order program sends them (written by OrdiniManager.creaFileOrdine from a
    ''' draft), dropped in the folder the program reads (FilesSrcPath); returns the order's number.
    ''' </summary>
    Friend Shared Function FileOrdine(ByVal negozio As String, ByVal articolo As String, ByVal qta As Integer) As String
        Dim numero As String = CStr(1000000 + CInt(Date.Now.Ticks Mod 8000000))
        Dim idT As Integer = CInt(TestDb.Sql("INSERT INTO DocumentiT (TipoDocumento, IDNegozio, Fornitore, NumeroDocumento, DataDocumento, Anno, Stagione, Stato) " &
                                             "VALUES ('ORD', @p0, 'F', @p1, @p2, '2024', 'AI', 'EXP'); SELECT CAST(SCOPE_IDENTITY() AS int)", negozio, numero, Today))
        TestDb.Sql("INSERT INTO DocumentiD (IDT, Articolo, Taglia, Colore, Descrizione, Anno, Stagione, Costo, Prezzo, Quantita) VALUES (@p0, @p1, 'M', 'BL', 'Maglia', '24', 'A', 8, 20, @p2)", idT, articolo, qta)
        Dim files As List(Of String) = New OrdiniManager().creaFileOrdine(New List(Of Long) From {idT}, CFGManager.FilesSrcPath, False, 0, 0, numero, "F", OrdiniManager.tipoOrigineOrdine.ORD)
        Assert.NotEmpty(files)
        Return numero
    End Function

    <Fact>
    Public Sub J92_order_files_read_and_imported()
        Dim neg As String = PackingListTests.Prepara()
        Dim art As String = TrasferimentiTests.Codice()
        Dim numero As String = FileOrdine(neg, art, 6)
        ' the order list writes dates as dd/MM/yyyy and reads them back in the machine's (Italian) settings
        Dim v As viewOrdini = Nothing
        Risponde(Sub() v = Vista("ImportaORD"))
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridTestate")
        Assert.Equal(numero, g.GetDataRows.Single.Cells("Ordine").Value)
        g.CheckAllRecords()
        Assert.Equal("Salvataggio Ordini Selezionati Completato", Risponde(Sub() Ctl(v, "btnSalvaToSQL").PerformClick()).Last)
        Assert.Equal(6D, CDec(TestDb.Sql("SELECT SUM(D.Quantita) FROM OrdineD D INNER JOIN OrdineT T ON T.IDOrdineT = D.IDOrdineT WHERE T.IDNegozio = @p0 AND T.NumOrd = @p1", neg, numero)))
        ' the file is archived: nothing is left to read
        Assert.Empty(g.GetDataRows)
    End Sub

    <Fact>
    Public Sub J92_a_file_whose_orders_are_all_saved_is_archived_beside_one_left_unticked()
        Dim neg As String = PackingListTests.Prepara()
        ' two order files, each received and read by Ordini > Carica before the next one comes: both wait in the
        ' working folder
        Dim salvato As String = FileOrdine(neg, TrasferimentiTests.Codice(), 2)
        Dim v As viewOrdini = Nothing
        Risponde(Sub() v = Vista("ImportaORD"))
        Dim lasciato As String = FileOrdine(neg, TrasferimentiTests.Codice(), 5)
        Risponde(Sub() v = Vista("ImportaORD"))
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridTestate")
        ' only the first order ticked and saved: its file is archived, the other one's stays in the working folder to be read
        For Each r As Janus.Windows.GridEX.GridEXRow In g.GetDataRows
            r.CheckState = If(CStr(r.Cells("Ordine").Value) = salvato, Janus.Windows.GridEX.RowCheckState.Checked, Janus.Windows.GridEX.RowCheckState.Unchecked)
        Next
        Assert.Equal("Salvataggio Ordini Selezionati Completato", Risponde(Sub() Ctl(v, "btnSalvaToSQL").PerformClick()).Last)
        Assert.Equal({lasciato}, g.GetDataRows.Select(Function(r) CStr(r.Cells("Ordine").Value)))
        Assert.Single(IO.Directory.GetFiles(IO.Path.Combine(Application.StartupPath, "WorkingDir", "Ordini")))
    End Sub

    <Fact>
    Public Sub J93_tables_loaded_from_the_order_programs_file()
        PackingListTests.Prepara()
        Dim codice As String = TrasferimentiTests.Codice().Substring(0, 6)
        ' the tables' file, as the order program sends it: key, code and description, tab-separated
        IO.File.WriteAllLines(IO.Path.Combine(CFGManager.FilesSrcPath, "Tabelle.txt"), {"COLORE" & vbTab & codice & vbTab & "Blu notte", "COLORE" & vbTab & vbTab & "senza codice"}, Text.Encoding.Default)
        Dim v As viewOrdini = Nothing
        Risponde(Sub() v = Vista("ImportaORD"))
        Assert.Empty(Risponde(Sub() Comando(v, "CaricaTabelle")))
        Assert.Equal("Blu notte", TestDb.Sql("SELECT Descrizione FROM Desvar WHERE Chiave = 'COLORE' AND Codice = @p0", codice))
    End Sub

    <Fact>
    Public Sub J94_J95_order_archive_labels_printed_and_order_deleted()
        Dim neg As String = PackingListTests.Prepara()
        Dim numero As String = FileOrdine(neg, TrasferimentiTests.Codice(), 3)
        Dim v As viewOrdini = Nothing
        Risponde(Sub() v = Vista("ImportaORD"))
        CType(Ctl(v, "gridTestate"), Janus.Windows.GridEX.GridEX).CheckAllRecords()
        Risponde(Sub() Ctl(v, "btnSalvaToSQL").PerformClick())
        ' Ordini > Storico, on the shop
        Dim a As viewArchivioOrdini = Vista("StoricoORD")
        Ctl(a, "checkNegozio").Checked = True
        Ctl(a, "cmbIDNegozio").Value = neg
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(a, "gridArchivio")
        Assert.Equal(1, g.RecordCount)
        g.ExpandGroups()
        g.Row = 0
        While g.GetRow.RowType = Janus.Windows.GridEX.RowType.GroupHeader
            g.Row = g.GetRow.GetChildRecords().First().Position
        End While
        ' J95: the order's labels, as many as its pieces
        CFGManager.FileEtichettaBarcode = IO.Path.GetTempFileName
        IO.File.WriteAllText(CFGManager.FileEtichettaBarcode, "^XA^FDTXTCODICEARTICOLO^FS^XZ")
        ' a row whose price can't be read is shown, and the dialog stays open until it is mended or cancelled
        Dim aperta As Boolean
        Assert.StartsWith("Errore nella riga dell'articolo", Risponde(Sub() Comando(a, "StampaBarcode"), Clic("btnSi"), Sub(f)
                                                                                                                      Dim e As Janus.Windows.GridEX.GridEX = Ctl(f, "grdEtichette")
                                                                                                                      e.CheckAllRecords()
                                                                                                                      e.GetDataRows.First.Cells("PrezzoOriginale_Nuovo").Value = DBNull.Value
                                                                                                                      Clic("OK_Button")(f)
                                                                                                                      aperta = f.Visible
                                                                                                                      Clic("Cancel_Button")(f)
                                                                                                                  End Sub).Last)
        Assert.True(aperta)
        Risponde(Sub() Comando(a, "StampaBarcode"), Clic("btnSi"), Sub(f)
                                                                       CType(Ctl(f, "grdEtichette"), Janus.Windows.GridEX.GridEX).CheckAllRecords()
                                                                       Clic("OK_Button")(f)
                                                                   End Sub)
        Assert.Equal(3, CInt(TestDb.Sql("SELECT SUM(Qta) FROM TrackPrint WHERE Note LIKE @p0", "ORD " & numero & "%")))
        ' J94: deleted once confirmed
        Assert.StartsWith("Vuoi veramente cancellare l'ordine", Risponde(Sub() Comando(a, "Cancella"), Clic("btnSi")).Single)
        Assert.Equal(0, CInt(TestDb.Sql("SELECT COUNT(*) FROM OrdineT WHERE IDNegozio = @p0", neg)))
        Assert.Equal(0, CInt(g.RecordCount))
    End Sub

    <Fact>
    Public Sub J96_order_made_by_hand_imported()
        Dim neg As String = PackingListTests.Prepara()
        ' none pending (as on a new installation): the view opens on a new order
        TestDb.Sql("UPDATE DocumentiT SET Stato = 'EXP' WHERE Stato IS NULL")
        Dim cartelle() As String = PackingListTests.Archivi("Ordini")
        CFGManager.FilesDestPath = CFGManager.FilesSrcPath
        Dim numero As String = CStr(2000000 + CInt(Date.Now.Ticks Mod 7000000))
        Dim art As String = TrasferimentiTests.Codice()
        Dim v As DorvoRio.viewBase = PackingListTests.DocumentoAMano("CreaORD", neg, numero, art, 4)
        ' saved, its order file made and imported as the shop's order
        Dim msg As List(Of String) = Risponde(Sub() Ctl(v, "btnImportaOrdine").PerformClick(), Conferma(), Conferma(), Conferma())
        Assert.Equal("Ordine importato.", msg.Last)
        Assert.Equal(4D, CDec(TestDb.Sql("SELECT SUM(D.Quantita) FROM OrdineD D INNER JOIN OrdineT T ON T.IDOrdineT = D.IDOrdineT WHERE T.IDNegozio = @p0 AND T.NumOrd = @p1", neg, numero)))
        ' of the season's year (the year box's), as are its lines, and archived under that year
        Assert.Equal({"24", "24A"}, {TestDb.Sql("SELECT Anno FROM OrdineT WHERE NumOrd = @p0", numero), TestDb.Sql("SELECT Anno + Stagione FROM DocumentiD WHERE Articolo = @p0", art)})
        Assert.Equal({True, False}, cartelle.Select(AddressOf IO.Directory.Exists))
    End Sub

    <Fact>
    Public Sub J96_J92_order_of_an_existing_article_made_into_a_file_loaded_back_and_archived()
        Dim neg As String = PackingListTests.Prepara()
        CFGManager.FilesDestPath = CFGManager.FilesSrcPath
        Dim numero As String = CStr(2000000 + CInt(Date.Now.Ticks Mod 7000000))
        Dim art As String = TrasferimentiTests.Codice()
        SyncTests.NuovoArticolo(art)
        Dim v As DorvoRio.viewBase = PackingListTests.DocumentoAMano("CreaORD", neg, numero, Nothing, 3, art)
        ' Crea File (F9), then Ordini > Carica: the line comes back with the register's description, barcode, cost and
        ' price, the order with the document's supplier, and the file is archived
        Risponde(Sub() Scorciatoia(v, "cmdCreaFilePL"))
        ' the order has left the pending ones: a new one is shown, or Nuovo starts one
        PackingListTests.DocumentoNuovo(v)
        Dim fornitore As String = CStr(TestDb.Sql("SELECT Fornitore FROM DocumentiT WHERE TipoDocumento = 'ORD' AND NumeroDocumento = @p0", numero))
        Dim o As viewOrdini = Nothing
        Risponde(Sub() o = Vista("ImportaORD"))
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(o, "gridTestate")
        g.CheckAllRecords()
        Assert.Equal("Salvataggio Ordini Selezionati Completato", Risponde(Sub() Ctl(o, "btnSalvaToSQL").PerformClick()).Last)
        Assert.Equal(1, CInt(TestDb.Sql("SELECT COUNT(*) FROM OrdineD D INNER JOIN OrdineT T ON T.IDOrdineT = D.IDOrdineT WHERE T.NumOrd = @p0 AND T.Fornitore = @p1 " &
                                        "AND D.Descrizione = 'Maglia' AND D.BarCode = @p2 AND D.Costo = 5 AND D.Prezzo = 25 AND D.Quantita = 3", numero, fornitore, art)))
        Assert.Empty(g.GetDataRows)
    End Sub

    <Fact>
    Public Sub J96_J92_a_line_typed_after_a_refused_one_takes_its_own_article_s_values()
        Dim neg As String = PackingListTests.Prepara()
        CFGManager.FilesDestPath = CFGManager.FilesSrcPath
        Dim numero As String = CStr(2000000 + CInt(Date.Now.Ticks Mod 7000000))
        Dim a As String = TrasferimentiTests.Codice(), b As String = TrasferimentiTests.Codice()
        SyncTests.NuovoArticolo(a)
        SyncTests.NuovoArticolo(b, "Pantalone", "G2", 20D, 59D)
        ' an order of a made into its file (F9); 'Esportate' ticked and unticked reads the pending orders again and
        ' starts a new one, its first line prepared from a: typed over with b's code, size and colour, it is refused
        ' without a quantity, then given one
        Dim v As DorvoRio.viewBase = PackingListTests.DocumentoAMano("CreaORD", neg, CStr(CInt(numero) + 1), Nothing, 3, a)
        Dim fornitore As String = CStr(Ctl(v, "cmbFornitore").Value)
        Risponde(Sub() Scorciatoia(v, "cmdCreaFilePL"))
        Ctl(v, "chkCompletate").Checked = True
        Ctl(v, "chkCompletate").Checked = False
        PackingListTests.Intestazione(v, neg, fornitore, numero)
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridRighe")
        Assert.Equal({"QUANTITA' non inserita."}, Risponde(Sub()
                                                                PackingListTests.Riga(g, "Articolo", b, "Taglia", "M", "Colore", "BL", "Quantita", "0")
                                                                PackingListTests.Riga(g, "Quantita", "2")
                                                            End Sub, Conferma()))
        ' Crea File (F9), then Ordini > Carica: b's line with b's values, and b's prices as they were
        Risponde(Sub() Scorciatoia(v, "cmdCreaFilePL"))
        Dim o As viewOrdini = Nothing
        Risponde(Sub() o = Vista("ImportaORD"))
        CType(Ctl(o, "gridTestate"), Janus.Windows.GridEX.GridEX).CheckAllRecords()
        Risponde(Sub() Ctl(o, "btnSalvaToSQL").PerformClick())
        Dim valori As String = "D.Descrizione + ' ' + D.Gruppo + ' ' + CAST(CAST(D.Costo AS int) AS nvarchar(10)) + ' ' + CAST(CAST(D.Prezzo AS int) AS nvarchar(10)) + ' ' + CAST(CAST(D.Quantita AS int) AS nvarchar(10))"
        Assert.Equal("Pantalone G2 20 59 2", CStr(TestDb.Sql("SELECT " & valori & " FROM OrdineD D INNER JOIN OrdineT T ON T.IDOrdineT = D.IDOrdineT WHERE T.NumOrd = @p0 AND D.Articolo = @p1", numero, b)))
        Assert.Equal("20 59", CStr(TestDb.Sql("SELECT CAST(CAST(Costo AS int) AS nvarchar(10)) + ' ' + CAST(CAST(Prezzo AS int) AS nvarchar(10)) FROM Articolo WHERE Articolo = @p0", b)))
    End Sub

    <Fact>
    Public Sub J96_J92_with_solo_articoli_ticked_a_line_typed_over_the_prepared_one_takes_its_own_article_s_values()
        Dim neg As String = PackingListTests.Prepara()
        CFGManager.FilesDestPath = CFGManager.FilesSrcPath
        Dim numero As String = CStr(4000000 + CInt(Date.Now.Ticks Mod 5000000))
        Dim a As String = TrasferimentiTests.Codice(), b As String = TrasferimentiTests.Codice()
        SyncTests.NuovoArticolo(a)
        SyncTests.NuovoArticolo(b, "Pantalone", "G2", 20D, 59D)
        ' a's line, 'solo articoli già esistenti' ticked, the next line (prepared from a) typed over with b
        Dim v As DorvoRio.viewBase = PackingListTests.DocumentoAMano("CreaORD", neg, numero, Nothing, 0)
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridRighe")
        Risponde(Sub()
                     PackingListTests.Riga(g, "Articolo", a, "Taglia", "M", "Colore", "BL", "Quantita", "2")
                     Ctl(v, "chkForzaArticoliEsistenti").Checked = True
                     PackingListTests.Riga(g, "Articolo", b, "Taglia", "M", "Colore", "BL", "Quantita", "1")
                 End Sub, Conferma())
        ' Crea File (F9), then Ordini > Carica: b's line with b's cost and price, and b's prices as they were
        Risponde(Sub() Scorciatoia(v, "cmdCreaFilePL"))
        Dim o As viewOrdini = Nothing
        Risponde(Sub() o = Vista("ImportaORD"))
        CType(Ctl(o, "gridTestate"), Janus.Windows.GridEX.GridEX).CheckAllRecords()
        Risponde(Sub() Ctl(o, "btnSalvaToSQL").PerformClick())
        Assert.Equal("20 59", CStr(TestDb.Sql("SELECT CAST(CAST(D.Costo AS int) AS nvarchar(10)) + ' ' + CAST(CAST(D.Prezzo AS int) AS nvarchar(10)) FROM OrdineD D INNER JOIN OrdineT T ON T.IDOrdineT = D.IDOrdineT WHERE T.NumOrd = @p0 AND D.Articolo = @p1", numero, b)))
        Assert.Equal("20 59", CStr(TestDb.Sql("SELECT CAST(CAST(Costo AS int) AS nvarchar(10)) + ' ' + CAST(CAST(Prezzo AS int) AS nvarchar(10)) FROM Articolo WHERE Articolo = @p0", b)))
    End Sub

    <Fact>
    Public Sub J96_totals_follow_each_row()
        Dim neg As String = PackingListTests.Prepara()
        Dim a As String = TrasferimentiTests.Codice()
        SyncTests.NuovoArticolo(a)
        Dim v As DorvoRio.viewBase = PackingListTests.DocumentoAMano("CreaORD", neg, CStr(3000000 + CInt(Date.Now.Ticks Mod 7000000)), Nothing, 0)
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridRighe")
        ' a's lines at a cost of 5: the pieces and their cost after each one
        Risponde(Sub() PackingListTests.Riga(g, "Articolo", a, "Taglia", "M", "Colore", "BL", "Quantita", "2"), Conferma())
        Assert.Equal({"2", 10D.ToString("#,##0.00")}, {Ctl(v, "txtTotQta").Text, Ctl(v, "txtTotPrz").Text})
        Risponde(Sub() PackingListTests.Riga(g, "Articolo", a, "Taglia", "M", "Colore", "BL", "Quantita", "1"), Conferma())
        Assert.Equal({"3", 15D.ToString("#,##0.00")}, {Ctl(v, "txtTotQta").Text, Ctl(v, "txtTotPrz").Text})
    End Sub

    <Fact>
    Public Sub J96_a_line_without_description_is_refused_and_shown()
        Dim neg As String = PackingListTests.Prepara()
        Dim v As DorvoRio.viewBase = PackingListTests.DocumentoAMano("CreaORD", neg, CStr(3000000 + CInt(Date.Now.Ticks Mod 7000000)), TrasferimentiTests.Codice(), 4)
        ' a second line, the description prepared from the first line's article cleared
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridRighe")
        Dim art As String = TrasferimentiTests.Codice()
        g.MoveToNewRecord()
        Risponde(Sub()
                     For Each cella As String() In {({"Articolo", art}), ({"Descrizione", ""}), ({"Taglia", "M"}), ({"Colore", "BL"}), ({"Quantita", "2"}), ({"Costo", "10"}), ({"Prezzo", "25"})}
                         TrasferimentiTests.Digita(g, cella(0), cella(1))
                     Next
                     g.UpdateData()
                 End Sub, Conferma())
        g.MoveFirst()
        ' not saved, the grid on that line
        Assert.Equal("Alcune righe presentano DESCRIZIONE non inserita!" & vbCrLf & "Impossibile salvare i dati inseriti.", Risponde(Sub() Ctl(v, "btnOK").PerformClick()).Single)
        Assert.Equal(art, g.GetValue("Articolo"))
    End Sub

    <Fact>
    Public Sub J96_J90_a_new_document_with_an_empty_header_is_not_saved()
        PackingListTests.Prepara()
        For Each key As String In {"CreaORD", "CreaPL"}
            Dim v As DorvoRio.viewBase = Nothing
            Risponde(Sub() v = Vista(key))
            Assert.StartsWith("Selezionare il NEGOZIO destinatario.", Risponde(Sub() Ctl(v, "btnOK").PerformClick()).Single)
        Next
    End Sub

    <Fact>
    Public Sub J96_J90_nuovo_starts_a_document_beside_a_pending_one()
        Dim neg As String = PackingListTests.Prepara()
        For Each key As String In {"CreaORD", "CreaPL"}
            CFGManager.StagioneCorrente = "AI2024"
            Dim v As DorvoRio.viewBase = PackingListTests.DocumentoAMano(key, neg, CStr(3000000 + CInt(Date.Now.Ticks Mod 7000000)), TrasferimentiTests.Codice(), 2)
            Risponde(Sub() Ctl(v, "btnOK").PerformClick(), Conferma(), Conferma())
            ' the next season's beside it; the saved one, shown again, shows its own year
            CFGManager.StagioneCorrente = "AI2025"
            PackingListTests.DocumentoNuovo(v)
            Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridDocumenti")
            g.Row -= 1
            Assert.Equal({"2024", "2024"}, {CType(g.GetRow.DataRow, DocumentiT).Anno, CStr(Ctl(v, "edAnnoStagione").Value)})
        Next
    End Sub

    <Fact>
    Public Sub J96_the_article_year_box_leaves_the_order_s_year()
        Dim neg As String = PackingListTests.Prepara()
        CFGManager.StagioneCorrente = "AI2024"
        Dim numero As String = CStr(3000000 + CInt(Date.Now.Ticks Mod 7000000))
        Dim v As DorvoRio.viewBase = PackingListTests.DocumentoAMano("CreaORD", neg, numero, TrasferimentiTests.Codice(), 2)
        ' the year of 'Impostazioni di inserimento/ricerca articolo' typed as 2023, and the box validated as on leaving it
        Dim annoArticolo As Control = Ctl(v, "edAnnoArticolo")
        annoArticolo.Focus()
        CallByName(annoArticolo, "Value", CallType.Let, 2023)
        Ctl(v, "gridRighe").Focus()
        GetType(Control).GetMethod("OnValidating", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(annoArticolo, {New System.ComponentModel.CancelEventArgs})
        Risponde(Sub() Ctl(v, "btnOK").PerformClick(), Conferma(), Conferma())
        ' the order keeps the season's year, as its year box shows
        Assert.Equal({"2024", "2024"}, {CStr(TestDb.Sql("SELECT Anno FROM DocumentiT WHERE TipoDocumento = 'ORD' AND NumeroDocumento = @p0", numero)), CStr(Ctl(v, "edAnnoStagione").Value)})
    End Sub

    <Fact>
    Public Sub J96_Escape_in_the_empty_shop_list_lets_the_focus_go_on()
        PackingListTests.Prepara()
        Dim v As DorvoRio.viewBase = Nothing
        Risponde(Sub() v = Vista("CreaORD"))
        Risponde(Sub() Comando(v, "cmdNuovo"), Clic("btnNo"))
        ' no shop chosen: the Negozio list opened by its arrow and closed by Escape
        Dim negozio As Janus.Windows.GridEX.EditControls.MultiColumnCombo = Ctl(v, "cmbIDNegozio")
        negozio.Focus()
        negozio.Controls.OfType(Of Button).Single.PerformClick()
        Dim tasto As Message = Message.Create(negozio.DropDownList.Handle, &H100, CType(Keys.Escape, IntPtr), IntPtr.Zero)
        negozio.DropDownList.PreProcessMessage(tasto)
        Application.DoEvents()
        Assert.True(negozio.ContainsFocus)
        ' Numero Ordine takes the focus from the empty box
        Dim numero As Control = Ctl(v, "NumeroDocumentoEditBox")
        numero.Focus()
        Assert.True(numero.Focused)
    End Sub

    <Fact>
    Public Sub J97_order_preferences_saved()
        TrasferimentiTests.Prepara()
        PreferenzaSalvata("PreferenzeORD", "chkRigheParieDispari", Function() CFGManager.PreferenzeOrdiniRigheParieDispari)
    End Sub

End Class
