Imports System.Windows.Forms
Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common
Imports Xunit

' Transfers / DDT: the screens of the Bolle tab as the user drives them, at head office.
Public Class TrasferimentiTests

    ''' <summary>
    ''' Seed for the barcodes Carica hands out. Ticks \ 10000000 gives whole seconds, Mod keeps them
    ''' below 1000000000, and the sum stays at 13 digits starting with 2. For example, 63850000123
    ''' seconds gives 850000123 and a seed of 2000850000123. Because each run starts from the
    ''' current time, a later run against the same database normally begins above the barcodes an
    ''' earlier run used.
    ''' </summary>
    Private Shared mBarcode As Long = 2000000000000 + (Date.Now.Ticks \ 10000000) Mod 1000000000

    ''' <summary>
    ''' "T" plus the first 8 hex digits of a new GUID, 9 characters in all. Shops, articles and
    ''' reasons get these codes, so each test works on rows that no other test or earlier run
    ''' created.
    ''' </summary>
    Friend Shared Function Codice() As String
        Return "T" & Guid.NewGuid.ToString("N").Substring(0, 8)
    End Function

    ''' <summary>Head office with two shops and a transfer reason; returns the two shops.</summary>
    Friend Shared Function Prepara() As String()
        ' Sets the connection string before any query below and puts the program in SERVER mode.
        TestDb.Connetti("SERVER")
        ' the settings as the start reads them (Generale.xml, defaults for those not there)
        CFGManager.caricaImpostazioni()
        ' Shop and season are set after the settings load. AI2024 is the season the F8 test relies
        ' on for the 24/A article that Carica loads.
        CFGManager.IDNegozio = "SERVER"
        CFGManager.StagioneCorrente = "AI2024"
        CurrentUser.GetInstance.Login("admin", "admin")
        ' Two fresh shops per test. Queries filtered on them see only this test's notes, so
        ' SalvaBolla and several checks can take MAX or a single row for the sender.
        Dim negozi() As String = {Codice(), Codice()}
        For Each n As String In negozi
            ' Descrizione gets the code too, since @p0 is used twice; address and city are fixed.
            TestDb.Sql("INSERT INTO Negozio (IDNegozio, Descrizione, Indirizzo, Citta) VALUES (@p0, @p0, 'Via Roma 1', 'Milano')", n)
        Next
        ' The TRA reason is shared by every test and stays between runs, so it is inserted only
        ' when missing.
        If CInt(TestDb.Sql("SELECT COUNT(*) FROM Desvar WHERE Chiave = 'CAUSALE' AND Codice = 'TRA'")) = 0 Then
            TestDb.Sql("INSERT INTO Desvar (Chiave, Codice, Descrizione) VALUES ('CAUSALE', 'TRA', 'Trasferimento')")
        End If
        Return negozi
    End Function

    ''' <summary>Loads qta pieces of a new article at the shop through a packing list, as goods arrive; returns its barcode.</summary>
    Friend Shared Function Carica(ByVal negozio As String, ByVal qta As Decimal) As String
        ' Each call takes the next barcode, so two calls in one test give two distinct articles;
        ' J71 relies on that.
        mBarcode += 1
        ContatoreMovimenti()
        Dim pl As New PL(Today, "0001", negozio, "", "", "", "F", "", "", "", "", "", "", 0, 0, negozio)
        ' Codice() gives a new article code each call, and "M" is the size the F8 test picks. Of
        ' the two amounts near the end, 10 is the per-piece value the at-cost tests multiply: 3
        ' pieces give 30 and 2 give 20.
        pl.AggiungiRiga("", "", 0, "24AXA", Codice(), qta, "BL", "M", "24", "A", "X", "A", "", Today, "", Codice(), 1, "", "", "", "", mBarcode.ToString, "Maglia", "", "", "", "", "",
                        "", "", "", "", "", "", 25D, 10D, 0, "", "")
        pl.Salva(False, Now, False)
        ' A packing list that fails to save stops the test here, instead of showing up later as a
        ' missing barcode or wrong stock.
        Assert.Equal(PLManager.statoImportPL.OK.ToString, pl.StatoSalvataggio)
        Return mBarcode.ToString
    End Function

    ''' <summary>The grid's table (a DataGridView; the one holding the current cell in a grid split in panes).</summary>
    Friend Shared Function Riquadro(ByVal griglia As Control) As DataGridView
        ' Collected depth first, the grid itself included if it is a DataGridView, in the order of
        ' each control's Controls collection.
        Dim tutti As New List(Of DataGridView)
        ' The lambda calls itself through the variable cerca. This works because the variable is
        ' assigned before cerca(griglia) makes the first call.
        Dim cerca As Action(Of Control) = Sub(c)
                                              If TypeOf c Is DataGridView Then tutti.Add(c)
                                              For Each f As Control In c.Controls
                                                  cerca(f)
                                              Next
                                          End Sub
        cerca(griglia)
        ' With several panes, the one holding a current cell is the one being edited; if none has
        ' one, the first found is used. With no DataGridView at all, First throws
        ' InvalidOperationException.
        Return If(tutti.FirstOrDefault(Function(p) p.CurrentCell IsNot Nothing), tutti.First)
    End Function

    ''' <summary>Types text in a cell of the grid's current row, as the user does.</summary>
    Friend Shared Sub Digita(ByVal griglia As Janus.Windows.GridEX.GridEX, ByVal colonna As String, ByVal testo As String)
        ' Col takes the column's index, looked up by key, so callers name columns rather than
        ' positions.
        griglia.Col = griglia.RootTable.Columns(colonna).Index
        ' Lets the grid process the column change, so the pane's current cell has moved before
        ' Riquadro looks for it.
        Application.DoEvents()
        Dim pane As DataGridView = Riquadro(griglia)
        ' BeginEdit(True) opens the cell's editor with its text selected. A read-only or missing
        ' current cell makes it return False, and the test stops with the cell, column index and
        ' visibility in the message.
        If Not pane.BeginEdit(True) Then Throw New ArgumentException("DBG no edit " & colonna & " cur=" & If(pane.CurrentCell Is Nothing, "null", pane.CurrentCell.ColumnIndex & "/" & pane.CurrentCell.RowIndex & " ro=" & pane.CurrentCell.ReadOnly) & " col=" & griglia.Col & " idx=" & griglia.RootTable.Columns(colonna).Index & " vis=" & griglia.RootTable.Columns(colonna).Visible)
        ' The text is written into the editing control as typing would, and EndEdit commits it as
        ' leaving the cell would. The tests then see a barcode typed this way become a note line.
        pane.EditingControl.Text = testo
        pane.EndEdit()
    End Sub

    ''' <summary>A new note from Bolle > Nuovo: the sender chosen, the season confirmed, the reason (the one given, else the one proposed) confirmed.</summary>
    Friend Shared Function NuovaBolla(ByVal mittente As String, Optional ByVal causale As String = Nothing) As viewTrasferimenti
        ' v is set inside the action passed to Risponde, so it is declared out here and read after
        ' Risponde returns.
        Dim v As viewTrasferimenti = Nothing
        ' The three handlers answer, in order, the dialogs the new note opens: the sender is
        ' picked and OK pressed, the season is confirmed, then the reason. Their order must match
        ' the order in which those dialogs appear.
        Risponde(Sub() v = Vista("NuovoTR"),
                 Sub(f)
                     Ctl(f, "cmbIDNegozio").Value = mittente
                     Clic("btnOK")(f)
                 End Sub, Clic("btnOK"), Sub(f)
                                             ' With no causale, the reason the dialog proposes is
                                             ' confirmed unchanged.
                                             If causale IsNot Nothing Then Ctl(f, "cmbCausale").SelectedValue = causale
                                             Clic("btnOK")(f)
                                         End Sub)
        Return v
    End Function

    ''' <summary>A note of one line from mittente to destinazione, saved through Bolle > Nuovo; returns its ID.</summary>
    Friend Shared Function SalvaBolla(ByVal mittente As String, ByVal destinazione As String, ByVal barcode As String, Optional ByVal causale As String = Nothing) As Integer
        ' The note starts from NuovaBolla, then gets a destination and one line of the barcode at
        ' the default quantity, which the tests read as 1.
        Dim v As viewTrasferimenti = NuovaBolla(mittente, causale)
        Ctl(v, "cmbNegozioDestinazione").Value = destinazione
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridArticoli")
        g.MoveToNewRecord()
        Digita(g, "Barcode", barcode)
        Risponde(Sub() Ctl(v, "btnConferma").PerformClick())
        ' The shops are new in each test, so the highest ID among the sender's notes is the one
        ' just saved. If nothing was saved, the result is an earlier note of the same test, or
        ' DBNull, on which CInt throws.
        Return CInt(TestDb.Sql("SELECT MAX(IDTrasferimentoTServer) FROM TrasferimentoT WHERE IDNegozio = @p0", mittente))
    End Function

    ''' <summary>Bolle > Storico, filtered on the sending shop.</summary>
    Friend Shared Function Archivio(ByVal mittente As String) As viewArchivioTrasferimenti
        ' The archive opens, the shop filter is ticked and the sender chosen, then the first note
        ' is selected so commands such as Modifica, Cancella or Fattura act on it.
        Dim a As viewArchivioTrasferimenti = Vista("CaricaTR")
        Ctl(a, "checkNegozio").Checked = True
        Ctl(a, "cmbIDNegozio").Value = mittente
        PrimaBolla(a)
        Return a
    End Function

    ''' <summary>Selects the first note of the archive, under its groups.</summary>
    Friend Shared Sub PrimaBolla(ByVal a As viewArchivioTrasferimenti)
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(a, "gridArchivio")
        ' Expanding the groups makes the notes under them rows that Row can reach.
        g.ExpandGroups()
        ' Row 0 is a group header when the archive is grouped. The loop steps down past every
        ' header, nested ones included, to the first note.
        g.Row = 0
        While g.GetRow.RowType = Janus.Windows.GridEX.RowType.GroupHeader
            g.Row += 1
        End While
    End Sub

    <Fact>
    Public Sub J70_transfer_note_saved_with_its_lines()
        Dim negozi() As String = Prepara()
        ' Three pieces are loaded and the note takes one, hence Quantita = 1 in the check below.
        Dim barcode As String = Carica(negozi(0), 3D)
        Dim v As viewTrasferimenti = NuovaBolla(negozi(0))
        ' a note without lines is not saved
        Assert.Equal("NESSUNA RIGA INSERITA. Impossibile salvare i dati.", Risponde(Sub() Ctl(v, "btnConferma").PerformClick()).Single)

        Ctl(v, "cmbNegozioDestinazione").Value = negozi(1)
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridArticoli")
        ' MoveToNewRecord puts the grid on its new-row line, where Digita types the barcode.
        g.MoveToNewRecord()
        Digita(g, "Barcode", barcode)
        ' An empty list means the save raised no message at all.
        Assert.Empty(Risponde(Sub() Ctl(v, "btnConferma").PerformClick()))

        ' '1' is the first number among the sender's notes, since this test created the shop.
        Dim idT As Object = TestDb.Sql("SELECT IDTrasferimentoTServer FROM TrasferimentoT WHERE IDNegozio = @p0 AND IDNegozioDestinazione = @p1 AND NumeroTrasferimentoNegozio = '1'", negozi(0), negozi(1))
        Assert.NotNull(idT)
        ' The line is traced back to the barcode through its article, at quantity 1 of the 3
        ' loaded.
        Assert.Equal(barcode, TestDb.Sql("SELECT B.Barcode FROM TrasferimentoD D INNER JOIN Barcode B ON B.IDArticolo = D.IDArticolo WHERE D.IDTrasferimentoTServer = @p0 AND D.Quantita = 1", idT))
        ' the view is left once saved
        Assert.Null(Principale.objCurrentView.myView)
    End Sub

    <Fact>
    Public Sub J71_lines_discounted_and_deleted_before_saving()
        Dim negozi() As String = Prepara()
        ' Two articles of 2 pieces each, with one barcode each.
        Dim primo As String = Carica(negozi(0), 2D), secondo As String = Carica(negozi(0), 2D)
        Dim v As viewTrasferimenti = NuovaBolla(negozi(0))
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridArticoli")
        For Each b As String In {primo, secondo}
            g.MoveToNewRecord()
            Digita(g, "Barcode", b)
        Next
        ' UpdateData commits the row being edited, so both lines exist before the discount command
        ' runs.
        g.UpdateData()
        ' F3: 10% off every line
        Risponde(Sub() Comando(v, "ScontoRighe"),
                 Sub(f)
                     ' 10 in edSconto3, applied with btnSconto3, is expected on both rows.
                     Ctl(f, "edSconto3").Value = 10D
                     Clic("btnSconto3")(f)
                 End Sub)
        Assert.Equal({10D, 10D}, g.GetDataRows.Select(Function(r) CDec(r.Cells("Sconto").Value)))
        ' F5 on the first line, confirmed
        g.Row = 0
        ' The confirmation text is the only message and is answered Si.
        Assert.Equal("Cancello la riga selezionata?", Risponde(Sub() Comando(v, "CancellaRiga"), Clic("btnSi")).Single)
        Assert.Single(g.GetDataRows)
        Risponde(Sub() Ctl(v, "btnConferma").PerformClick())

        ' This sender has just one note, so the scalar is its ID.
        Dim idT As Object = TestDb.Sql("SELECT IDTrasferimentoTServer FROM TrasferimentoT WHERE IDNegozio = @p0", negozi(0))
        Assert.Equal(1, CInt(TestDb.Sql("SELECT COUNT(*) FROM TrasferimentoD WHERE IDTrasferimentoTServer = @p0", idT)))
        ' The remaining line, secondo, keeps its 10 through the deletion and the save.
        Assert.Equal(10D, CDec(TestDb.Sql("SELECT D.Sconto FROM TrasferimentoD D INNER JOIN Barcode B ON B.IDArticolo = D.IDArticolo WHERE D.IDTrasferimentoTServer = @p0 AND B.Barcode = @p1", idT, secondo)))
    End Sub

    ' A line scanned into the note shows the sender's stock left after it; at cost (the reason's default), the quantity of a line
    ' typed in the grid, or changed through 'PREZZO - F7', gives the line its amount.
    <Fact>
    Public Sub J70_line_added_shows_the_senders_stock_and_a_quantity_typed_in_the_grid_gives_its_amount()
        Dim negozi() As String = Prepara()
        Dim v As viewTrasferimenti = NuovaBolla(negozi(0))
        Ctl(v, "cmbNegozioDestinazione").Value = negozi(1)
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridArticoli")
        g.MoveToNewRecord()
        ' Carica runs inside the argument: 3 pieces are loaded, then their barcode is typed.
        Digita(g, "Barcode", Carica(negozi(0), 3D))
        ' Committing the new row fills in its stock cell.
        g.UpdateData()
        g.Row = 0
        ' Giacenza shows the sender's stock left after the line: 3 loaded minus 1 on the line
        ' gives 2.
        Assert.Equal(2D, CDec(g.GetRow.Cells("Giacenza").Value))
        ' Quantita is typed in row 0. At cost, the amount becomes 3 × 10 = 30.
        Digita(g, "Quantita", "3")
        Risponde(Sub() Ctl(v, "btnConferma").PerformClick())
        ' The line is found by its quantity of 3 within the sender's latest note.
        Assert.Equal(30D, CDec(TestDb.Sql("SELECT Importo FROM TrasferimentoD WHERE Quantita = 3 AND IDTrasferimentoTServer = (SELECT MAX(IDTrasferimentoTServer) FROM TrasferimentoT WHERE IDNegozio = @p0)", negozi(0))))
    End Sub

    ' A barcode typed in the new row's IDArticolo cell, not its Barcode cell, and the row committed: the row has no article and
    ' is not added as a line; the note is saved with the line scanned after it, and its stock moved for that article only.
    <Fact>
    Public Sub J70_row_with_no_article_is_not_added_as_a_line()
        Dim negozi() As String = Prepara()
        Dim barcode As String = Carica(negozi(0), 3D)
        Dim v As viewTrasferimenti = NuovaBolla(negozi(0))
        Ctl(v, "cmbNegozioDestinazione").Value = negozi(1)
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridArticoli")
        g.MoveToNewRecord()
        ' The barcode goes into the IDArticolo cell, not the Barcode cell.
        Digita(g, "IDArticolo", barcode)
        g.UpdateData()
        ' Once committed, that row has no article, and the grid holds no data row.
        Assert.Empty(g.GetDataRows)
        ' Typed now in the Barcode cell, the same code gives the note its one line.
        Digita(g, "Barcode", barcode)
        Risponde(Sub() Ctl(v, "btnConferma").PerformClick())
        Dim id As Integer = CInt(TestDb.Sql("SELECT MAX(IDTrasferimentoTServer) FROM TrasferimentoT WHERE IDNegozio = @p0", negozi(0)))
        ' The saved line is the article of that barcode.
        Assert.Equal(TestDb.Sql("SELECT IDArticolo FROM Barcode WHERE Barcode = @p0", barcode), TestDb.Sql("SELECT IDArticolo FROM TrasferimentoD WHERE IDTrasferimentoTServer = @p0", id))
        ' Two movements for the note, one per shop (−1 at the sender, +1 at the destination, as
        ' J70_J77 checks), both for this one article.
        Assert.Equal(2, CInt(TestDb.Sql("SELECT COUNT(*) FROM Movimento WHERE TipoDocumento = 'Bolla' AND CodiceDocumento = @p0", id)))
    End Sub

    ' Taglia/Colore - F8 on a note of season AI2024: the code of an article loaded as 24/A, searched with 'Solo la stagione' left
    ' ticked as the dialog opens, is found, and its sizes of that season are shown with the sender's stock and one is added as a line.
    <Fact>
    Public Sub J70_F8_finds_an_article_of_the_note_s_season_as_the_search_opens()
        Dim negozi() As String = Prepara()
        Dim barcode As String = Carica(negozi(0), 3D)
        ' The F8 search takes the article code, not the barcode.
        Dim articolo As String = CStr(TestDb.Sql("SELECT A.Articolo FROM Articolo A INNER JOIN Barcode B ON B.IDArticolo = A.IDArticolo WHERE B.Barcode = @p0", barcode))
        Dim v As viewTrasferimenti = NuovaBolla(negozi(0))
        ' The handlers fill both variables, and both are checked together after the dialogs close.
        Dim spuntata As Boolean, disponibili As String = Nothing
        Assert.Empty(Risponde(Sub() Comando(v, "comSelezionaCodice"),
                              Sub(f)
                                  ' Read before anything is touched, so this is the box's state as
                                  ' the dialog opens.
                                  spuntata = Ctl(f, "chkUsaStagioneArticolo").Checked
                                  Ctl(f, "txtCodice").Text = articolo
                                  Clic("btnOK")(f)
                              End Sub,
                              Sub(f)
                                  ' (a message instead of the sizes, or no sizes, is closed, and the test fails below)
                                  If TypeOf f Is SelectTaglieColori AndAlso CType(Ctl(f, "grdTagliaColore"), DataGridView).Rows.Count > 0 Then
                                      ' MDisp of the first size row should read 3, the pieces
                                      ' Carica loaded, since nothing has left the shop yet.
                                      disponibili = CStr(CType(Ctl(f, "grdTagliaColore"), DataGridView).Rows(0).Cells("MDisp").Value)
                                      ' Quantity 1 for size M, the size Carica gives the article;
                                      ' this adds the line checked below.
                                      ScontiPromoTests.Quantita("M", 1)(f)
                                  Else
                                      f.Close()
                                  End If
                              End Sub))
        ' Both values are compared in one array, so a failure shows both. CStr(True) gives "True".
        Assert.Equal({"True", "3"}, {CStr(spuntata), disponibili})
        ' The single line carries the barcode Carica made, so F8 found the right article.
        Assert.Equal(barcode, CStr(CType(Ctl(v, "gridArticoli"), Janus.Windows.GridEX.GridEX).GetDataRows.Single.Cells("Barcode").Value))
    End Sub

    <Fact>
    Public Sub J71_quantity_changed_through_its_dialog_at_cost()
        Dim negozi() As String = Prepara()
        Dim v As viewTrasferimenti = NuovaBolla(negozi(0))
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridArticoli")
        g.MoveToNewRecord()
        ' 3 pieces loaded, and the line starts at 1.
        Digita(g, "Barcode", Carica(negozi(0), 3D))
        ' The new row is committed so the F7 dialog has a line to act on.
        g.UpdateData()
        ' F7: the quantity typed in the dialog, confirmed (a message box is only confirmed)
        Assert.Empty(Risponde(Sub() Comando(v, "Importo"), Sub(f)
                                                               ' Find with True searches every nested control and
                                                               ' can return more than one match. Each match gets 2,
                                                               ' through late binding, since Value is not a member
                                                               ' of Control.
                                                               For Each q As Object In f.Controls.Find("edQuantita", True)
                                                                   q.Value = 2D
                                                               Next
                                                               Premi(f, "btnOK")
                                                           End Sub))
        Dim riga As Janus.Windows.GridEX.GridEXRow = g.GetDataRows.Single
        ' At cost, quantity 2 gives 2 × 10 = 20.
        Assert.Equal({2D, 20D}, {CDec(riga.Cells("Quantita").Value), CDec(riga.Cells("Importo").Value)})
    End Sub

    <Fact>
    Public Sub J72_recipient_typed_by_hand_goes_on_the_note()
        Dim negozi() As String = Prepara()
        Dim barcode As String = Carica(negozi(0), 1D)
        Dim v As viewTrasferimenti = NuovaBolla(negozi(0))
        ' a recipient needs a company name; the missing contact data is confirmed
        Dim msg As List(Of String) = Risponde(Sub() Comando(v, "DatiClienteMan"),
                 Sub(f)
                     ' OK on the empty form brings up the company-name message, which the next
                     ' handler closes. The name and city are then typed and OK pressed again.
                     Clic("btnOK")(f)
                     Ctl(f, "edRagSociale").Text = "Rossi Srl"
                     Ctl(f, "edCitta").Text = "Torino"
                     Clic("btnOK")(f)
                 End Sub, Sub(m) m.Close(), Clic("btnSi"), Clic("btnSi"), Clic("btnSi"))
        ' msg(0) is used because the three confirmations of missing contact data may add messages
        ' after it.
        Assert.Equal("E' necessario inserire la Ragione Sociale.", msg(0))
        ' The name typed in the dialog shows in the note's recipient field.
        Assert.Equal("Rossi Srl", Ctl(v, "edRagSocDestinatario").Text)
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridArticoli")
        g.MoveToNewRecord()
        Digita(g, "Barcode", barcode)
        Risponde(Sub() Ctl(v, "btnConferma").PerformClick())
        ' The city reaches the saved note, found by sender and company name.
        Assert.Equal("Torino", TestDb.Sql("SELECT CittaDestinatario FROM TrasferimentoT WHERE IDNegozio = @p0 AND RagSocialeDestinatario = 'Rossi Srl'", negozi(0)))
    End Sub

    <Fact>
    Public Sub J73_lines_loaded_from_a_barcode_file_and_written_to_one()
        Dim negozi() As String = Prepara()
        ' 5 pieces are loaded, more than the 2 + 2 that the two imports bring in.
        Dim barcode As String = Carica(negozi(0), 5D)
        Dim v As viewTrasferimenti = NuovaBolla(negozi(0))
        Dim elenco As String = IO.Path.GetTempFileName
        ' Two lines in the form code;quantity: the known barcode at 2, and an all-zero code that
        ' matches no article.
        IO.File.WriteAllLines(elenco, {barcode & ";2", "0000000000000;1"})
        ' F11: the known code comes in with its quantity, the unknown one is reported
        Dim msg As List(Of String) = Risponde(Sub() Comando(v, "ImportaLista"), FileScelto(elenco))
        ' The one message reports the single code not found.
        Assert.StartsWith("ATTENZIONE: 1 ARTICOLI NON TROVATI", msg.Single)
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridArticoli")
        ' Only one line exists, so the unknown code added none.
        Assert.Equal(2D, CDec(g.GetDataRows.Single.Cells("Quantita").Value))
        ' Sh+F11: the lines written to a file
        Dim uscita As String = IO.Path.GetTempFileName & ".txt"
        ' The command's file dialog is answered with the .txt path.
        Risponde(Sub() Comando(v, "EsportaElenco"), FileScelto(uscita))
        ' The export writes the article ID, not the barcode, as its first field.
        Dim id As String = TestDb.Sql("SELECT IDArticolo FROM Barcode WHERE Barcode = @p0", barcode)
        ' The file starts with the line's article and quantity, followed by further fields.
        Assert.StartsWith(id & ";2;", IO.File.ReadAllText(uscita))
        ' F11 again: the file written loads back, its line added to the one there
        Assert.Empty(Risponde(Sub() Comando(v, "ImportaLista"), FileScelto(uscita)))
        ' The total is 4, from 2 already there plus 2 read back. Summing over rows makes the check
        ' hold whether the import merges the lines or adds a new one.
        Assert.Equal(4D, g.GetDataRows.Sum(Function(r) CDec(r.Cells("Quantita").Value)))
    End Sub

    <Fact>
    Public Sub J74_note_saved_and_mailed_to_the_destination_shop()
        Dim negozi() As String = Prepara()
        ' Both shops get the destination's code as their mailbox; in SQL Server, + joins the
        ' strings. example.com is a reserved domain.
        TestDb.Sql("UPDATE Negozio SET Mail = @p1 + '@example.com' WHERE IDNegozio IN (@p0, @p1)", negozi(0), negozi(1))
        Dim barcode As String = Carica(negozi(0), 1D)
        ' The subject is set to "Bolla <sender>", and the mail's subject adds the note number and
        ' date: "Bolla <sender> 1 del <date>".
        CFGManager.OggettoMailBolla = "Bolla " & negozi(0)
        CFGManager.CorpoMailBolla = "In allegato la bolla"
        ' Mailing to the destination is turned on only here and turned off in Finally, since
        ' CFGManager stays in force for every later test.
        CFGManager.InviaMailBollaNegozioDestinatario = True
        Try
            Dim v As viewTrasferimenti = NuovaBolla(negozi(0))
            Ctl(v, "cmbNegozioDestinazione").Value = negozi(1)
            Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridArticoli")
            g.MoveToNewRecord()
            Digita(g, "Barcode", barcode)
            ' btnConfermaConMail both saves and mails the note.
            Risponde(Sub() Ctl(v, "btnConfermaConMail").PerformClick())
            ' DataMailDestinatario holds a Date once the note has been mailed.
            Assert.IsType(Of Date)(TestDb.Sql("SELECT DataMailDestinatario FROM TrasferimentoT WHERE IDNegozio = @p0", negozi(0)))
            ' the run's SMTP server got it, from the settings' sender
            Assert.Contains("Subject: Bolla " & negozi(0) & " 1 del " & Today.ToShortDateString, IO.File.ReadAllText(Environment.GetEnvironmentVariable("DORVORIO_TEST_SMTP_LOG")))
        Finally
            CFGManager.InviaMailBollaNegozioDestinatario = False
        End Try
    End Sub

    <Fact>
    Public Sub J74_note_saved_when_its_mail_cannot_be_sent()
        Dim negozi() As String = Prepara()
        TestDb.Sql("UPDATE Negozio SET Mail = @p1 + '@example.com' WHERE IDNegozio IN (@p0, @p1)", negozi(0), negozi(1))
        Dim barcode As String = Carica(negozi(0), 1D)
        ' The current port is kept so it can be put back in Finally.
        Dim porta As Integer = CFGManager.SmtpPort
        CFGManager.InviaMailBollaNegozioDestinatario = True
        ' the mail server does not answer
        CFGManager.SmtpPort = 1
        Try
            Dim v As viewTrasferimenti = NuovaBolla(negozi(0))
            Ctl(v, "cmbNegozioDestinazione").Value = negozi(1)
            Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridArticoli")
            g.MoveToNewRecord()
            Digita(g, "Barcode", barcode)
            ' The failed send shows the user no message.
            Assert.Empty(Risponde(Sub() Ctl(v, "btnConfermaConMail").PerformClick()))
            ' the note is saved, not mailed, and the view is left as after any save
            Assert.Equal(DBNull.Value, TestDb.Sql("SELECT DataMailDestinatario FROM TrasferimentoT WHERE IDNegozio = @p0", negozi(0)))
            ' The view is closed, as after a plain save.
            Assert.Null(Principale.objCurrentView.myView)
        Finally
            ' Port and mail flag are restored for later tests.
            CFGManager.SmtpPort = porta
            CFGManager.InviaMailBollaNegozioDestinatario = False
        End Try
    End Sub

    <Fact>
    Public Sub J75_archive_filtered_by_shop_and_exported()
        Dim negozi() As String = Prepara()
        ' 4 pieces are loaded, so two notes of one piece each still leave stock.
        Dim barcode As String = Carica(negozi(0), 4D)
        SalvaBolla(negozi(0), negozi(1), barcode)
        SalvaBolla(negozi(0), negozi(1), barcode)
        ' A note from the other shop, with its own article, which the filter must leave out.
        SalvaBolla(negozi(1), negozi(0), Carica(negozi(1), 1D))

        Dim a As viewArchivioTrasferimenti = Archivio(negozi(0))
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(a, "gridArchivio")
        ' Two of the three notes belong to the filtered sender.
        Assert.Equal(2, g.RecordCount)
        ' the grid exported
        Dim xls As String = IO.Path.GetTempFileName & ".xls"
        ' The export's file dialog is answered with the .xls path, and the only message is the
        ' completion.
        Assert.Equal("Esportazione completata.", Risponde(Sub() Scorciatoia(a, "Esporta"), FileScelto(xls)).Single)
        ' The file is read as plain text, and the sender's code appears in it.
        Assert.Contains(negozi(0), IO.File.ReadAllText(xls))
    End Sub

    <Fact>
    Public Sub J76_J77_note_reopened_from_the_archive_and_deleted()
        Dim negozi() As String = Prepara()
        Dim barcode As String = Carica(negozi(0), 4D)
        SalvaBolla(negozi(0), negozi(1), barcode)
        Dim a As viewArchivioTrasferimenti = Archivio(negozi(0))
        ' J76: reopened, a line added, saved again over the first copy
        Scorciatoia(a, "Modifica")
        ' Modifica makes the note's edit view the current one.
        Dim v As viewTrasferimenti = Principale.objCurrentView.myView
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridArticoli")
        ' The reopened note has its one saved line.
        Assert.Single(g.GetDataRows)
        g.MoveToNewRecord()
        ' The same barcode again, giving a second line of 1.
        Digita(g, "Barcode", barcode)
        Risponde(Sub() Ctl(v, "btnConferma").PerformClick())
        ' A SyncCS ending in ELI marks deleted copies, so the highest ID among the other notes is
        ' the note as saved again.
        Dim nuovo As Integer = CInt(TestDb.Sql("SELECT MAX(IDTrasferimentoTServer) FROM TrasferimentoT WHERE IDNegozio = @p0 AND SyncCS NOT LIKE '%ELI'", negozi(0)))
        ' The note saved again holds 1 + 1 = 2 pieces.
        Assert.Equal(2D, CDec(TestDb.Sql("SELECT SUM(Quantita) FROM TrasferimentoD WHERE IDTrasferimentoTServer = @p0", nuovo)))
        ' Only one live note remains, so the first copy no longer counts.
        Assert.Equal(1, CInt(TestDb.Sql("SELECT COUNT(*) FROM TrasferimentoT WHERE IDNegozio = @p0 AND SyncCS NOT LIKE '%ELI'", negozi(0))))
        ' back in the archive: J77, deleted once confirmed
        a = Principale.objCurrentView.myView
        ' The archive is current again, and its first note is selected before deleting.
        PrimaBolla(a)
        Assert.StartsWith("Vuoi veramente cancellare il trasferimento", Risponde(Sub() Comando(a, "Cancella"), Clic("btnSi")).Single)
        ' After the deletion the grid shows no notes.
        Assert.Equal(0, CInt(Ctl(a, "gridArchivio").RecordCount))
        ' The sender has no note left outside the ELI-marked rows.
        Assert.Equal(0, CInt(TestDb.Sql("SELECT COUNT(*) FROM TrasferimentoT WHERE IDNegozio = @p0 AND SyncCS NOT LIKE '%ELI'", negozi(0))))
    End Sub

    ' J76: a note reopened from the archive shows the sender's stock with the note (its stored lines are in the stock already),
    ' and a line of the same article added under it what is left after both.
    <Fact>
    Public Sub J76_reopened_note_shows_the_senders_stock_with_the_note()
        Dim negozi() As String = Prepara()
        ' 4 pieces are loaded and the saved note takes 1, leaving a stock of 3.
        Dim barcode As String = Carica(negozi(0), 4D)
        SalvaBolla(negozi(0), negozi(1), barcode)
        Scorciatoia(Archivio(negozi(0)), "Modifica")
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(Principale.objCurrentView.myView, "gridArticoli")
        ' The stored line shows 3, the stock after the note. It does not take 1 away again,
        ' because that piece has already left.
        Assert.Equal(3D, CDec(g.GetDataRows.Single.Cells("Giacenza").Value))
        g.MoveToNewRecord()
        Digita(g, "Barcode", barcode)
        g.UpdateData()
        ' The line added under it shows 3 − 1 = 2.
        Assert.Equal({3D, 2D}, g.GetDataRows.Select(Function(r) CDec(r.Cells("Giacenza").Value)))
    End Sub

    ''' <summary>The article's stock at each shop, as Magazzino > Giacenze shows it.</summary>
    Private Shared Function Giacenze(ByVal barcode As String, ByVal negozi() As String) As Decimal()
        ' Opens Magazzino > Giacenze through "SituazioneMG".
        Dim v As viewMagazzino = Vista("SituazioneMG")
        ' The article code, looked up from the barcode, is typed as the search.
        Ctl(v, "edArticolo").Text = TestDb.Sql("SELECT A.Articolo FROM Articolo A INNER JOIN Barcode B ON B.IDArticolo = A.IDArticolo WHERE B.Barcode = @p0", barcode)
        ' Select is lazy, so ToArray runs the searches one shop after another in the order of
        ' negozi, and the result lines up with it.
        Return negozi.Select(Function(n)
                                 Ctl(v, "cmbNegozio").SelectedValue = n
                                 Ctl(v, "btnCerca").PerformClick()
                                 ' Giacenza is summed over every row the search returns for the
                                 ' shop; an empty table gives 0.
                                 Return CType(Ctl(v, "grdGiacenze").DataSource, DataTable).AsEnumerable.Sum(Function(r) CDec(r("Giacenza")))
                             End Function).ToArray
    End Function

    <Fact>
    Public Sub J70_J77_note_moves_the_stock_of_both_shops_and_its_deletion_moves_it_back()
        Dim negozi() As String = Prepara()
        Dim barcode As String = Carica(negozi(0), 3D)
        ' 3 pieces loaded, and a note of 1.
        Dim id As Integer = SalvaBolla(negozi(0), negozi(1), barcode)
        ' the piece left the sender and reached the destination, each a movement of the note
        Assert.Equal({2D, 1D}, Giacenze(barcode, negozi))
        ' One movement per shop for the note: −1 at the sender, +1 at the destination.
        Assert.Equal({-1D, 1D}, negozi.Select(Function(n) CDec(TestDb.Sql("SELECT Quantita FROM Movimento WHERE TipoDocumento = 'Bolla' AND CodiceDocumento = @p0 AND IDNegozio = @p1", id, n))))
        ' deleted from the archive, the note takes them back
        Risponde(Sub() Comando(Archivio(negozi(0)), "Cancella"), Clic("btnSi"))
        ' Both shops are back to 3 and 0.
        Assert.Equal({3D, 0D}, Giacenze(barcode, negozi))
        ' The note's movements are removed along with it.
        Assert.Equal(0, CInt(TestDb.Sql("SELECT COUNT(*) FROM Movimento WHERE TipoDocumento = 'Bolla' AND CodiceDocumento = @p0", id)))
    End Sub

    ' The head office's import (Salva "SERVER") of a shop's note: received, it moves the stock; received again
    ' cancelled, it replaces the copy, takes its movements back and moves nothing itself.
    <Fact>
    Public Sub J70_J77_note_received_cancelled_takes_back_the_stock_it_moved()
        Dim negozi() As String = Prepara()
        Dim barcode As String = Carica(negozi(0), 3D)
        ' The same note is received twice: first as sent (SPE), then as cancelled (CAN).
        For Each stato As String In {"SPE", "CAN"}
            ' Both passes use the same sender, number 1 and IDTrClient 7, so the note arrives as
            ' the shop would send it again.
            Dim tr As New TrasferimentoManager.Trasferimento(New List(Of Threading.Thread), negozi(0), 1, "24", Today, IDNegozioDestinazione:=negozi(1), Causale:="TRA", IDTrClient:=7, SyncCS:=stato)
            ' One piece at 25, with the line's Sync equal to the note's state.
            tr.InserisciRiga(CStr(TestDb.Sql("SELECT IDArticolo FROM Barcode WHERE Barcode = @p0", barcode)), 25D, 1D, 0D, 0D, 25D, Sync:=stato)
            ' Salva with "SERVER" is the head office's import.
            tr.Salva("SERVER", Now)
            ' After SPE the stock is 3 − 1 = 2 and 0 + 1 = 1; after CAN it is back to 3 and 0.
            Assert.Equal(If(stato = "SPE", {2D, 1D}, {3D, 0D}), Giacenze(barcode, negozi))
        Next
        ' The line of the copy saved last is marked ELI.
        Assert.Equal("ELI", TestDb.Sql("SELECT SyncCS FROM TrasferimentoD WHERE IDTrasferimentoTServer = (SELECT MAX(IDTrasferimentoTServer) FROM TrasferimentoT WHERE IDNegozio = @p0)", negozi(0)))
    End Sub

    <Fact>
    Public Sub J78_note_printed_from_the_archive()
        Dim negozi() As String = Prepara()
        Dim id As Integer = SalvaBolla(negozi(0), negozi(1), Carica(negozi(0), 2D))
        Dim a As viewArchivioTrasferimenti = Archivio(negozi(0))
        Dim righe As DataRow() = Nothing
        Risponde(Sub() Comando(a, "StampaBolla"), Sub(f)
                                                      ' The viewer's ReportSource is the report document.
                                                      ' Its table "comando" holds the rows the note
                                                      ' prints.
                                                      Dim rpt As CrystalDecisions.CrystalReports.Engine.ReportDocument = Ctl(f, "CrystalReportViewer1").ReportSource
                                                      righe = rpt.Dati.Tables("comando").Select()
                                                      ' Closing the viewer lets the command return.
                                                      f.Close()
                                                  End Sub)
        Assert.NotEmpty(righe)
        ' Every printed row belongs to this note.
        Assert.All(righe, Sub(r) Assert.Equal(id, CInt(r("IDTrasferimentoTServer"))))
    End Sub

    <Fact>
    Public Sub J80_note_invoiced_from_the_archive()
        Dim negozi() As String = Prepara()
        SalvaBolla(negozi(0), negozi(1), Carica(negozi(0), 2D))
        ' Invoicing is switched on for this test only.
        CFGManager.AbilitaFatture = True
        Try
            Dim a As viewArchivioTrasferimenti = Archivio(negozi(0))
            Risponde(Sub() Comando(a, "Fattura"))
            ' Fattura opens the invoice view as the current one.
            Dim f As viewFatture = Principale.objCurrentView.myView
            ' The invoice holds one line, the note's.
            Assert.Single(CType(Ctl(f, "gridArticoli"), Janus.Windows.GridEX.GridEX).GetDataRows)
        Finally
            ' Restored for later tests.
            CFGManager.AbilitaFatture = False
        End Try
    End Sub

    <Fact>
    Public Sub J80_J166_new_reason_with_Fattura_ticked_reaches_the_reasons_table_and_its_note_is_invoiced()
        Dim negozi() As String = Prepara()
        ' A new reason code, unique to this test.
        Dim causale As String = Codice()
        ' Bolle > Definizioni: a new reason typed, its Fattura box ticked in the new row as the user clicks it ('Tipo importo' as it comes), saved
        Dim msg As List(Of String) = Rispondendo(Sub() Vista("DefinizioniTR"), Sub(f)
                                                                                  ' The CAUSALE group lists the reasons; the combo is
                                                                                  ' set through late binding via Object.
                                                                                  CType(Ctl(f, "cmbGruppi"), Object).SelectedValue = "CAUSALE"
                                                                                  Dim griglia As Janus.Windows.GridEX.GridEX = Ctl(f, "GridDesVar")
                                                                                  griglia.MoveToNewRecord()
                                                                                  ' The code is typed into the new row.
                                                                                  Digita(griglia, "Codice", causale)
                                                                                  Dim tabella As DataGridView = Riquadro(griglia)
                                                                                  ' The Fattura cell is made current and set to True,
                                                                                  ' as a click on the box would.
                                                                                  tabella.CurrentCell = tabella.CurrentRow.Cells("Fattura")
                                                                                  tabella.CurrentCell.Value = True
                                                                                  ' OK saves, and Annulla closes the dialog.
                                                                                  Premi(f, "btnOK")
                                                                                  Premi(f, "btnAnnulla")
                                                                              End Sub)
        ' The only message is the save confirmation.
        Assert.Equal({"Modifiche salvate con successo"}, msg.ToArray)
        ' TipoImporto C and StampaImporto 0 are what the new row keeps when left untouched;
        ' Fattura is 1 from the tick.
        Assert.Equal(1, CInt(TestDb.Sql("SELECT COUNT(*) FROM tblCausaleBolle WHERE Codice = @p0 AND TipoImporto = 'C' AND Fattura = 1 AND StampaImporto = 0", causale)))
        ' a note with that reason: 'Crea Fattura' in the archive opens the invoice with its line
        SalvaBolla(negozi(0), negozi(1), Carica(negozi(0), 2D), causale)
        Dim a As viewArchivioTrasferimenti = Archivio(negozi(0))
        ' The archive's Fattura command is enabled for a note whose reason has Fattura ticked.
        Assert.Equal(Janus.Windows.UI.InheritableBoolean.True, a.cmdViewManager.Commands("Fattura").Enabled)
        Risponde(Sub() Scorciatoia(a, "Fattura"))
        Assert.Single(CType(Ctl(Principale.objCurrentView.myView, "gridArticoli"), Janus.Windows.GridEX.GridEX).GetDataRows)
    End Sub

    <Fact>
    Public Sub J80_new_reason_takes_Prezzo_picked_from_the_Tipo_importo_list()
        Prepara()
        Dim causale As String = Codice()
        ' Bolle > Definizioni: a new reason shows 'Costo'; 'Prezzo' picked from the cell's list, saved
        Dim msg As List(Of String) = Rispondendo(Sub() Vista("DefinizioniTR"), Sub(f)
                                                                                  CType(Ctl(f, "cmbGruppi"), Object).SelectedValue = "CAUSALE"
                                                                                  Dim griglia As Janus.Windows.GridEX.GridEX = Ctl(f, "GridDesVar")
                                                                                  griglia.MoveToNewRecord()
                                                                                  Digita(griglia, "Codice", causale)
                                                                                  ' Col moves to TipoImporto and DoEvents lets the
                                                                                  ' pane follow, as in Digita.
                                                                                  griglia.Col = griglia.RootTable.Columns("TipoImporto").Index
                                                                                  Application.DoEvents()
                                                                                  Dim tabella As DataGridView = Riquadro(griglia)
                                                                                  ' The new row shows Costo before any edit.
                                                                                  Assert.Equal("Costo", tabella.CurrentCell.FormattedValue)
                                                                                  tabella.BeginEdit(True)
                                                                                  Dim lista As ComboBox = tabella.EditingControl
                                                                                  ' FindStringExact gives the index of "Prezzo" in the
                                                                                  ' cell's list.
                                                                                  lista.SelectedIndex = lista.FindStringExact("Prezzo")
                                                                                  tabella.EndEdit()
                                                                                  Premi(f, "btnOK")
                                                                                  Premi(f, "btnAnnulla")
                                                                              End Sub)
        Assert.Equal({"Modifiche salvate con successo"}, msg.ToArray)
        ' "P " comes back padded to two characters.
        Assert.Equal("P ", TestDb.Sql("SELECT TipoImporto FROM tblCausaleBolle WHERE Codice = @p0", causale))
    End Sub

    <Fact>
    Public Sub J81_notes_to_a_customer_listed_for_grouping()
        Dim negozi() As String = Prepara()
        ' A customer name unique to this run.
        Dim cliente As String = "Cliente " & Codice()
        ' The customer is saved through ClientiManager with only a name and an address.
        Call New ClientiManager().nuovo(New ClientiManager.Cliente(cliente, "", "", "Via Po 1", "Torino", "TO", "10100", "IT", "", "", "", "", 0, "", "", "", "", "", Nothing, Nothing, "", "", "", ""))
        Dim v As viewTrasferimenti = NuovaBolla(negozi(0))
        ' The name is typed in the recipient dialog, then the three confirmations are answered Si.
        Risponde(Sub() Comando(v, "DatiClienteMan"), Sub(f)
                                                         Ctl(f, "edRagSociale").Text = cliente
                                                         Clic("btnOK")(f)
                                                     End Sub, Clic("btnSi"), Clic("btnSi"), Clic("btnSi"))
        Ctl(v, "gridArticoli").MoveToNewRecord()
        Digita(Ctl(v, "gridArticoli"), "Barcode", Carica(negozi(0), 1D))
        Risponde(Sub() Ctl(v, "btnConferma").PerformClick())

        ' AssegnaBL lists notes by shop and customer.
        Dim a As viewAssociaTrasferimenti = Vista("AssegnaBL")
        Ctl(a, "comboIDNegozio").Value = negozi(0)
        Dim clienti As Object = Ctl(a, "comboClienti")
        ' The customer is chosen from the combo's own list, matched by name.
        clienti.SelectedItem = CType(clienti.DataSource, List(Of ClientiManager.Cliente)).Single(Function(c) c.RagioneSociale = cliente)
        Ctl(a, "btnVisualizza").PerformClick()
        Dim righe As DataTable = Ctl(a, "gridArchivio").DataSource
        ' The one note from this sender to that customer.
        Assert.Equal(negozi(0), righe.Rows.Cast(Of DataRow).Single()("IDNegozio"))
        ' double-clicked, the note joins the chosen ones; double-clicked there, it leaves them
        Dim archivio As Janus.Windows.GridEX.GridEX = Ctl(a, "gridArchivio")
        Dim scelti As Janus.Windows.GridEX.GridEX = Ctl(a, "gridSelezione")
        archivio.MoveFirst()
        ' The row double-click is raised for the first row of the archive grid.
        Chiama(archivio, "RaiseRowDoubleClick", archivio.GetRow)
        ' The selection grid holds the same note ID.
        Assert.Equal(righe.Rows(0)("IDTrasferimentoTServer"), scelti.GetRows.Single.Cells("IDTrasferimentoTServer").Value)
        scelti.MoveFirst()
        Chiama(scelti, "RaiseRowDoubleClick", scelti.GetRow)
        ' Double-clicked there, the note leaves the selection, which is empty again.
        Assert.Empty(scelti.GetRows)
    End Sub

    <Fact>
    Public Sub J82_notes_exported_as_a_packing_list_file()
        Dim negozi() As String = Prepara()
        SalvaBolla(negozi(0), negozi(1), Carica(negozi(0), 2D))
        ' A new folder for each test under the temp path, so the files checked are this test's.
        Dim cartella As String = IO.Path.Combine(IO.Path.GetTempPath, Codice())
        IO.Directory.CreateDirectory(cartella)
        ' Export goes to that folder, and with the prompt off no folder dialog opens.
        CFGManager.FilesDestPath = cartella
        CFGManager.ChiediPathBolleToPL = False

        Dim v As viewBollaToPL = Vista("EsportaTR")
        Ctl(v, "cmbIDNegozioDest").Value = negozi(1)
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridArchivio")
        ' Every note listed for the destination is checked for export.
        g.CheckAllRecords()
        ' The single message names the file written.
        Dim msg As String = Risponde(Sub() Ctl(v, "btnOK").PerformClick()).Single
        Assert.StartsWith("PackingList esportata nel file ", msg)
        ' the file reads back as a packing list with the note's article
        Dim letti As List(Of PL) = New PLManager().CaricaDatiDaFile(msg.Substring(31))
        ' 1 piece in total, the note's one line.
        Assert.Equal(1D, letti.Single.Righe.Sum(Function(r) r.Quantita))
        ' A Tabelle.txt file is written in the same folder.
        Assert.True(IO.File.Exists(IO.Path.Combine(cartella, "Tabelle.txt")))
    End Sub

    <Fact>
    Public Sub J82_notes_grouped_once_by_sending_shop_however_often_they_are_shown_again()
        Dim negozi() As String = Prepara()
        SalvaBolla(negozi(0), negozi(1), Carica(negozi(0), 2D))
        Dim v As viewBollaToPL = Vista("EsportaTR")
        Ctl(v, "cmbIDNegozioDest").Value = negozi(1)
        ' the period widened and shown again, twice
        For i As Integer = 1 To 2
            ' The start date moves one day earlier on each pass, then the list is shown again.
            Ctl(v, "cmbDataIni").Value = CDate(Ctl(v, "cmbDataIni").Value).AddDays(-1)
            Ctl(v, "btnVisualizza").PerformClick()
        Next
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridArchivio")
        ' Groups are counted by their column key Negozio: there should be one, however often the
        ' list is shown.
        Assert.Equal(1, g.RootTable.Groups.Cast(Of Janus.Windows.GridEX.GridEXGroup).Count(Function(gr) gr.Column.Key = "Negozio"))
    End Sub

    <Fact>
    Public Sub J83_transfer_preferences_saved()
        Prepara()
        Dim v As viewPreferenzeTR = Vista("PreferenzeTR")
        Try
            ' Sets the notes to print detail by size and colour.
            Ctl(v, "optStampaTagliaColore").Checked = True
            ' A unique privacy text, so the reload below proves this value was saved.
            Ctl(v, "txtDicituraPrivacy").Text = "Privacy " & Codice()
            Dim privacy As String = Ctl(v, "txtDicituraPrivacy").Text
            Ctl(v, "btnOK").PerformClick()
            ' The choice is applied to CFGManager as soon as OK is pressed.
            Assert.Equal("Taglia", CFGManager.DettaglioStampaBolle)
            ' saved in the settings file the start reads
            CFGManager.caricaImpostazioni()
            ' The privacy text survives a reload of the settings.
            Assert.Equal(privacy, CFGManager.DicituraPrivacy)
            Assert.Equal("Taglia", CFGManager.DettaglioStampaBolle)
            ' The preferences view is closed after saving.
            Assert.Null(Principale.objCurrentView.myView)
        Finally
            ' The print detail is reset, since later tests share CFGManager.
            CFGManager.DettaglioStampaBolle = "Articolo"
        End Try
    End Sub

End Class
