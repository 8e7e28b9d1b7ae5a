Imports System.IO
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager
Imports Xunit

' The article of the catalogue (ArticoliManager.Articolo): written with scriviDB, read back by its id, then
' updated with aggiornaDB, against the SQL Server replacement named by DORVORIO_TEST_CNN (server mode).
' CFGManager writes and reads ConfigurationFiles\Generale.xml: these tests run apart from the other classes.
<CollectionDefinition("Impostazioni", DisableParallelization:=True)>
Public Class ImpostazioniCollection
End Class

''' <summary>
''' The collection declared above turns off parallel runs, so these tests never run alongside
''' another class of that collection. They share Generale.xml and the static CFGManager settings,
''' and several tests below change those settings.
''' </summary>
<Collection("Impostazioni")>
Public Class ArticoloTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this runs before every test. It makes sure a
    ''' settings file exists, loads it, connects in SERVER mode and sets the shop id. It seeds the
    ''' lookup rows only the first time in the process.
    ''' </summary>
    Public Sub New()
        Dim cartella As String = Path.Combine(System.Windows.Forms.Application.StartupPath, "ConfigurationFiles")
        Directory.CreateDirectory(cartella)
        Dim generale As String = Path.Combine(cartella, "Generale.xml")
        ' A minimal configuration is written only when the file is missing, so settings already
        ' saved by an earlier run are kept and caricaImpostazioni has a file to read.
        If Not File.Exists(generale) Then File.WriteAllText(generale, "<configuration><appSettings /></configuration>")
        CFGManager.caricaImpostazioni()
        TestDb.Connetti("SERVER")
        ' as the start does in SERVER mode; the article's price is read from the price list elsewhere
        CFGManager.IDNegozio = "SERVER"
        ' The lock on the type object guards the shared flag, so the lookup rows are inserted only
        ' once per test process.
        SyncLock GetType(ArticoloTests)
            If Not tabelle Then
                ' the lookup tables the article screens list (DesVar)
                For Each dv As String() In From v In "TAGLIA:48 TAGLIA:50 COLORE:NE FAS:A SES:D GRP:G1 FAM:F1 REP:R1 MAR:M1".Split(" "c) Select v.Split(":"c)
                    TestDb.Sql("INSERT INTO Desvar (Chiave, Codice, Descrizione) VALUES (@p0, @p1, @p1)", dv(0), dv(1))
                Next
                ' The flag is set only after every insert has succeeded. If one insert throws, it
                ' stays False and the next test's constructor tries the whole list again.
                tabelle = True
            End If
        End SyncLock
    End Sub
    ''' <summary>
    ''' Shared across all instances: True once the lookup rows are in the database.
    ''' </summary>
    Private Shared tabelle As Boolean

    ''' <summary>
    ''' A letter followed by the first eight hex digits of a new Guid in upper case. For example "M"
    ''' and "3F9A0C1B" give "M3F9A0C1B", nine characters, so each test works on codes that earlier
    ''' runs have not used.
    ''' </summary>
    Private Shared Function Codice(ByVal lettera As String) As String
        Return lettera & Guid.NewGuid.ToString("N").Substring(0, 8).ToUpper
    End Function

    ''' <summary>
    ''' "80" followed by exactly eleven digits. The first eight bytes of a new Guid are read as a
    ''' UInt64, taken modulo 100000000000 and padded with zeros, so a remainder of 42 gives
    ''' "8000000000042". Label tests below expect the "80" prefix.
    ''' </summary>
    Private Shared Function NuovoBarcode() As String
        Return "80" & (BitConverter.ToUInt64(Guid.NewGuid.ToByteArray, 0) Mod 100000000000UL).ToString("00000000000")
    End Function

    ''' <summary>An article with the codes of the lookup tables above, as the article screens need them.</summary>
    Private Shared Function Articolo(ByVal codice As String, ByVal prezzo As Decimal, ByVal tipo As ArticoliManager.Articolo.TipoModifica,
                                     Optional ByVal barcode As String = Nothing, Optional ByVal costo As Decimal = 5D, Optional ByVal taglia As String = "48") As ArticoliManager.Articolo
        ' Without a barcode the article's code is used as its barcode, which the read-back test
        ' checks. Size, colour, group, family, department and brand use the codes the constructor
        ' seeds.
        Return New ArticoliManager.Articolo(New ArticoliManager.BarcodeManager.Barcode(If(barcode, codice)), codice, taglia, "NE", "Maglia", "G1", "F1", "D", "", "", "", "A", "R1", "", "",
                                            costo, prezzo, ArticoliManager.Articolo.StatoArticolo.Visibile, ArticoliManager.Articolo.TipoArticolo.Intero, "24", "", "P", "M1", "",
                                            0D, 0D, 0D, 0D, 0D, "P", "", Now, tipo)
    End Function

    ''' <summary>A new article saved in the register; its id.</summary>
    Private Shared Function Salvato(ByVal codice As String, Optional ByVal costo As Decimal = 5D) As String
        ' Saved articles always start at price 10. Tests below build on that: labels showing
        ' 10,00, a price lowered to 8, pieces adding up to 10. Each article gets a fresh barcode,
        ' so two sizes of one code never share a barcode.
        Dim a As ArticoliManager.Articolo = Articolo(codice, 10D, ArticoliManager.Articolo.TipoModifica.Anagrafica, NuovoBarcode(), costo)
        ' The article is written to the register. Its IdArticolo is what the tests use in their
        ' SQL checks.
        a.scriviDB(ArticoliManager.TipoGestione.Semplice, False, False, False)
        Return a.IdArticolo
    End Function

    ''' <summary>The article view, with the article of that code as its current row.</summary>
    Private Shared Function VistaSu(ByVal codice As String) As viewArticoli
        ' The search box is filled with the code. The assertion then checks that the grid's
        ' current row is that article, so commands sent to the view afterwards act on it.
        Dim vista As viewArticoli = Schermi.Ospita(New viewArticoli)
        Schermi.Campo(vista, "edSelezionaArticolo").Text = codice
        Assert.Equal(codice, Schermi.Campo(vista, "grdArticoli").GetValue("Articolo"))
        Return vista
    End Function

    ''' <summary>
    ''' Reads the codes shown in the grid's Articolo column.
    ''' </summary>
    Private Shared Function Elenco(ByVal vista As viewArticoli) As List(Of String)
        Dim codici As New List(Of String)
        ' Pending window messages run first, so a reload started by a change of filter or state is
        ' finished before the rows are read.
        System.Windows.Forms.Application.DoEvents()
        For Each r In Schermi.Campo(vista, "grdArticoli").GetDataRows()
            codici.Add(CStr(r.Cells("Articolo").Value))
        Next
        Return codici
    End Function

    <Fact>
    Public Sub J16_nuovo_articolo_dalla_vista_si_salva_col_barcode_e_compare_in_elenco()
        Dim vista As viewArticoli = Schermi.Ospita(New viewArticoli)
        Dim art As String = Codice("N"), barcode As String = NuovoBarcode()
        ' The Nuovo command opens the article form, and the handler fills it in and presses OK.
        Schermi.Esegui(Sub() Schermi.Comando(vista, "Nuovo"),
                       Sub(f)
                           Schermi.Campo(f, "edArticolo").Text = art
                           Schermi.Campo(f, "edBarcode").Text = barcode
                           Schermi.Campo(f, "edDescrizione").Text = "Giacca"
                           Schermi.Campo(f, "edCosto").Value = 40D
                           Schermi.Campo(f, "edPrezzo").Value = 100D
                           ' Each "control:value" pair sets one combo box. Most of the values are
                           ' codes the constructor seeded, such as cmbTaglia with 48 (TAGLIA:48).
                           For Each c As String() In From v In "cmbTaglia:48 cmbColore:NE cmbFascia:A cmbStagione:P cmbSesso:D cmbGruppo:G1 cmbFamiglia:F1 cmbReparto:R1 cmbMarchio:M1".Split(" "c) Select v.Split(":"c)
                               Schermi.Campo(f, c(0)).SelectedValue = c(1)
                           Next
                           Schermi.Premi(f, "btnOK")
                       End Sub)
        ' The join checks two things together: the stored price is 100, and the typed barcode is
        ' linked to that same article.
        Assert.Equal(100D, CDec(TestDb.Sql("SELECT A.Prezzo FROM Articolo A JOIN Barcode B ON B.IDArticolo = A.IDArticolo WHERE A.Articolo = @p0 AND B.Barcode = @p1", art, barcode)))
        ' the year the form starts with, stored as two digits (the year's last two)
        Assert.Equal(Now.ToString("yy"), CStr(TestDb.Sql("SELECT Anno FROM Articolo WHERE Articolo = @p0", art)))
        ' After saving, the view's current row is the new article.
        Assert.Equal(art, Schermi.Campo(vista, "grdArticoli").GetValue("Articolo"))
    End Sub

    <Fact>
    Public Sub Articolo_scritto_si_ritrova_e_il_prezzo_cambiato_si_aggiorna_nel_log()
        ' "A" and nine hex digits: a ten-character code.
        Dim codice As String = "A" & Guid.NewGuid.ToString("N").Substring(0, 9)
        Dim nuovo As ArticoliManager.Articolo = Articolo(codice, 10D, ArticoliManager.Articolo.TipoModifica.Anagrafica)
        ' scriviDB reports success with True.
        Assert.True(nuovo.scriviDB(ArticoliManager.TipoGestione.Semplice, False, False, False))
        Dim letto As New ArticoliManager.Articolo(nuovo.IdArticolo)
        Assert.Equal(codice, letto.Articolo)
        Assert.Equal(10D, letto.Prezzo)
        ' No barcode was passed, so the helper used the code itself.
        Assert.Equal(codice, letto.Barcode)
        ' written again, it is not doubled: the same article is updated (nothing changed)
        Assert.True(Articolo(codice, 10D, ArticoliManager.Articolo.TipoModifica.Anagrafica).scriviDB(ArticoliManager.TipoGestione.Semplice, True, False, False))

        ' MyLog reconfigures log4net at every call; an appender on the article's own logger stays
        Dim log As New log4net.Appender.MemoryAppender
        ' The article logger is named from CFGManager.IDProcesso plus " - Articolo". The cast to
        ' the hierarchy Logger gives access to AddAppender. The MemoryAppender keeps every event
        ' in memory for the assertion below.
        CType(log4net.LogManager.GetLogger(CFGManager.IDProcesso & " - Articolo").Logger, log4net.Repository.Hierarchy.Logger).AddAppender(log)
        ' This is a new object with the same data but price 12. The next assertion shows it gets
        ' the stored article's id, so aggiornaDB acts on the existing row.
        Dim modificato As ArticoliManager.Articolo = Articolo(codice, 12D, ArticoliManager.Articolo.TipoModifica.Anagrafica)
        Assert.Equal(nuovo.IdArticolo, modificato.IdArticolo)
        Assert.True(modificato.aggiornaDB(ArticoliManager.TipoGestione.Semplice, True, False))
        Assert.Equal(12D, modificato.Prezzo)
        Assert.Equal(12D, New ArticoliManager.Articolo(nuovo.IdArticolo).Prezzo)
        ' One logged message must hold the article id, the old price "Prezzo: 10" and the new
        ' price marked "<- 12".
        Assert.Contains(log.GetEvents, Function(e) e.RenderedMessage.Contains(nuovo.IdArticolo) AndAlso e.RenderedMessage.Contains("Prezzo: 10") AndAlso e.RenderedMessage.Contains("<- 12"))

        ' a change from an order, with AggiornaEsistenti off, leaves the stored article as it is
        Assert.False(Articolo(codice, 15D, ArticoliManager.Articolo.TipoModifica.Ordine).aggiornaDB(ArticoliManager.TipoGestione.Semplice, True, False))
        ' The refused order change left the stored price at 12, not 15.
        Assert.Equal(12D, New ArticoliManager.Articolo(nuovo.IdArticolo).Prezzo)
    End Sub

    ''' <summary>The article's price changed in its window (Modifica, OK).</summary>
    Private Shared Sub NuovoPrezzo(vista As viewArticoli, prezzo As Decimal)
        ' Sends Modifica to the view, and the handler sets the price in the window that opens and
        ' confirms with OK.
        Schermi.Esegui(Sub() Schermi.Comando(vista, "Modifica"),
                       Sub(f)
                           Schermi.Campo(f, "edPrezzo").Value = prezzo
                           Schermi.Premi(f, "btnOK")
                       End Sub)
    End Sub

    <Fact>
    Public Sub J17_modifica_dalla_vista_aggiorna_il_prezzo()
        ' Saved at 10, then changed to 12 through the view.
        Dim art As String = Codice("M"), id As String = Salvato(art)
        Dim vista As viewArticoli = VistaSu(art)
        NuovoPrezzo(vista, 12D)
        Assert.Equal(12D, CDec(TestDb.Sql("SELECT Prezzo FROM Articolo WHERE IDArticolo = @p0", id)))
    End Sub

    ' Enter in the search box (a scanner ends the code with it) reports a code no article begins with; Enter on the
    ' article in the list opens it, as a double click does
    <Fact>
    Public Sub J15_J17_invio_nella_ricerca_e_nell_elenco()
        ' Codes made by Codice begin with a letter, so "#" and the code matches no article's
        ' beginning.
        Dim art As String = Codice("M"), id As String = Salvato(art)
        Dim vista As viewArticoli = VistaSu(art)
        Dim ricerca As System.Windows.Forms.Control = Schermi.Campo(vista, "edSelezionaArticolo")
        ricerca.Text = "#" & art
        Schermi.Esegui(Sub() Schermi.Tasto(ricerca, System.Windows.Forms.Keys.Enter))
        ' Exactly one message is expected: the not-found message.
        Assert.Equal({"Articolo non trovato!"}, Schermi.Messaggi)
        ' Typing the plain code again makes the article the grid's current row before Enter is
        ' sent to the grid.
        ricerca.Text = art
        ' Enter on the grid opens the article's window, as a double click does. The handler
        ' changes the price there.
        Schermi.Esegui(Sub() Schermi.Tasto(Schermi.Campo(vista, "grdArticoli"), System.Windows.Forms.Keys.Enter),
                       Sub(f)
                           Schermi.Campo(f, "edPrezzo").Value = 12D
                           Schermi.Premi(f, "btnOK")
                       End Sub)
        Assert.Equal(12D, CDec(TestDb.Sql("SELECT Prezzo FROM Articolo WHERE IDArticolo = @p0", id)))
    End Sub

    ' a cell of the list left in edit: the list the view reloads after OK (a new table) shows the article changed, with no error
    <Fact>
    Public Sub J17_modifica_con_una_cella_in_modifica_ricarica_l_elenco()
        Dim art As String = Codice("M") : Salvato(art)
        Dim vista As viewArticoli = VistaSu(art)
        Dim griglia As Janus.Windows.GridEX.GridEX = Schermi.Campo(vista, "grdArticoli")
        ' The view's grid holds a DataGridView among its child controls. The test drives it
        ' directly so that a cell is left in edit mode.
        Dim celle As System.Windows.Forms.DataGridView = griglia.Controls.OfType(Of System.Windows.Forms.DataGridView).First
        ' Pending messages run first so the grid has a current cell before CurrentCell is read.
        System.Windows.Forms.Application.DoEvents()
        ' Moves to the Anno column of the current row.
        celle.CurrentCell = celle(celle.Columns("Anno").Index, celle.CurrentCell.RowIndex)
        ' BeginEdit(True) opens the cell's editor with its text selected. The assertion makes sure
        ' editing really started.
        Assert.True(celle.BeginEdit(True))
        ' Text typed into the editor but never committed.
        celle.EditingControl.Text = "99"
        Dim errori As New List(Of String)
        ' Handles any extra window. A message box is answered with Si or OK. Any other window is
        ' recorded by its title and closed, so an unexpected window neither blocks the run nor
        ' goes unnoticed.
        Dim altre As Action(Of System.Windows.Forms.Form) = Sub(f)
                                                               If TypeOf f Is frmMsgBox Then Schermi.Premi(f, "btnSi", "btnOK") Else errori.Add(f.Text) : f.Close()
                                                           End Sub
        Schermi.Esegui(Sub()
                           Schermi.Comando(vista, "Modifica")
                           ' Pending messages run after the command so the edit form's work starts
                           ' before the handlers answer.
                           System.Windows.Forms.Application.DoEvents()
                       End Sub,
                       Sub(f)
                           Schermi.Campo(f, "edPrezzo").Value = 12D
                           Schermi.Premi(f, "btnOK")
                       End Sub, altre, altre)
        ' No window other than the message boxes appeared.
        Assert.Empty(errori)
        ' The grid, reloaded after OK, is still on the article and shows its new price.
        Assert.Equal(art, griglia.GetValue("Articolo"))
        Assert.Equal(12D, CDec(griglia.GetValue("Prezzo")))
    End Sub

    ' Blocca Prezzo in the article's window, answered Si for all the sizes and all the colours, closes the price of each size
    <Fact>
    Public Sub J17_blocca_prezzo_per_tutte_le_taglie_chiude_ogni_taglia()
        ' The same code is saved in two sizes, 48 through Salvato and 50 here, each as its own row
        ' with its own id.
        Dim art As String = Codice("B"), id As String = Salvato(art)
        Dim altra As ArticoliManager.Articolo = Articolo(art, 10D, ArticoliManager.Articolo.TipoModifica.Anagrafica, NuovoBarcode(), taglia:="50")
        altra.scriviDB(ArticoliManager.TipoGestione.Semplice, False, False, False)
        ' The window is cancelled after Blocca Prezzo. The assertions below show that the closing
        ' of the price is stored anyway, for both sizes.
        Schermi.Esegui(Sub() Schermi.Comando(VistaSu(art), "Modifica"),
                       Sub(f)
                           Schermi.Premi(f, "btnBloccaPrezzo")
                           Schermi.Premi(f, "btnAnnulla")
                       End Sub)
        Assert.Equal("Chiuso", TestDb.Sql("SELECT StatoPrezzo FROM Articolo WHERE IDArticolo = @p0", id))
        Assert.Equal("Chiuso", TestDb.Sql("SELECT StatoPrezzo FROM Articolo WHERE IDArticolo = @p0", altra.IdArticolo))
    End Sub

    ' the shop's articles with closed prices that the head office changed: OK takes the new price of the rows left ticked
    <Fact>
    Public Sub J17_aggiorna_bloccati_aggiorna_le_righe_spuntate()
        ' The article is saved at 10 and read back as the shop's copy. The head office copy is
        ' built in memory at 12 and never saved.
        Dim art As String = Codice("K"), id As String = Salvato(art)
        Dim locali As New List(Of ArticoliManager.Articolo) From {New ArticoliManager.Articolo(id)}
        Dim sede As New List(Of ArticoliManager.Articolo) From {Articolo(art, 12D, ArticoliManager.Articolo.TipoModifica.Anagrafica)}
        ' Call lets a method of a New expression be run as a statement. The form gets the two
        ' lists, shop first, then head office.
        Schermi.Esegui(Sub() Call New frmAggiornaBloccati(New List(Of List(Of ArticoliManager.Articolo)) From {locali, sede}).ShowDialog(),
                       Sub(f) Schermi.Premi(f, "btnOK"))
        ' With the row left ticked, OK wrote the head office price, 12.
        Assert.Equal(12D, CDec(TestDb.Sql("SELECT Prezzo FROM Articolo WHERE IDArticolo = @p0", id)))
    End Sub

    <Fact>
    Public Sub J18_cancella_archivia_l_articolo_e_rifiuta_quello_movimentato()
        ' No handler is given, so deleting an article without movements needs no window answered.
        ' The row leaves Articolo and one copy lands in _articoloEliminato.
        Dim art As String = Codice("C"), id As String = Salvato(art)
        Schermi.Esegui(Sub() Schermi.Comando(VistaSu(art), "cmdCancella"))
        Assert.Equal(0, CInt(TestDb.Sql("SELECT COUNT(*) FROM Articolo WHERE IDArticolo = @p0", id)))
        Assert.Equal(1, CInt(TestDb.Sql("SELECT COUNT(*) FROM _articoloEliminato WHERE IDArticolo = @p0", id)))

        ' an article in an inventory stays, with a message
        Dim mov As String = Codice("C"), idMov As String = Salvato(mov)
        ' An inventory movement for the SERVER shop, the shop id the constructor set, ties the
        ' article to stock.
        TestDb.Sql("INSERT INTO MovimentiInventario (IDNegozio, IDArticolo) VALUES ('SERVER', @p0)", idMov)
        Dim messaggio As String = Nothing
        ' The first handler confirms the deletion with Si. The second reads the text of the
        ' message that follows and closes it with OK.
        Schermi.Esegui(Sub() Schermi.Comando(VistaSu(mov), "cmdCancella"),
                       Sub(f) Schermi.Premi(f, "btnSi"),
                       Sub(f)
                           messaggio = Schermi.Campo(f, "lblMsg").Text
                           Schermi.Premi(f, "btnOK")
                       End Sub)
        Assert.Contains("Impossibile cancellare", messaggio)
        ' The article with a movement is still stored.
        Assert.Equal(1, CInt(TestDb.Sql("SELECT COUNT(*) FROM Articolo WHERE IDArticolo = @p0", idMov)))
    End Sub

    <Fact>
    Public Sub J15_J19_stati_dell_articolo_e_elenchi_per_stato()
        Dim art As String = Codice("S"), id As String = Salvato(art)
        Dim vista As viewArticoli = VistaSu(art)
        ' Each command changes one state of the freshly saved article, giving the three values
        ' asserted below. Each runs without a window handler.
        For Each comando As String In {"LockArticolo", "StatoPrezzo", "StatoArticolo"}
            Schermi.Esegui(Sub() Schermi.Comando(vista, comando))
        Next
        Assert.Equal("Bloccato", TestDb.Sql("SELECT LockArticolo FROM Articolo WHERE IDArticolo = @p0", id))
        Assert.Equal("Chiuso", TestDb.Sql("SELECT StatoPrezzo FROM Articolo WHERE IDArticolo = @p0", id))
        ' disabled, it leaves the active list for the disabled one
        Assert.Equal("Invisibile", TestDb.Sql("SELECT Stato FROM Articolo WHERE IDArticolo = @p0", id))
        ' Invisibile articles leave the list the view shows by default.
        Assert.DoesNotContain(art, Elenco(vista))
        ' Switching to the disabled list brings the article back.
        Schermi.Campo(vista, "optArtDisabilitati").Checked = True
        Assert.Contains(art, Elenco(vista))
        ' and back
        Schermi.Campo(vista, "edSelezionaArticolo").Text = ""
        ' The box is cleared and then set again so the search runs once more and the article
        ' becomes the current row in the disabled list.
        Schermi.Campo(vista, "edSelezionaArticolo").Text = art
        ' Making the article visible again asks for confirmation, answered with Si or OK.
        Schermi.Esegui(Sub() Schermi.Comando(vista, "StatoArticolo"), Sub(f)
                                                                                                                                            Schermi.Premi(f, "btnSi", "btnOK")
                                                                      End Sub)
        Assert.Equal("Visibile", TestDb.Sql("SELECT Stato FROM Articolo WHERE IDArticolo = @p0", id))
        ' Visible again, it drops out of the disabled list the view still shows.
        Assert.DoesNotContain(art, Elenco(vista))
    End Sub

    <Fact>
    Public Sub J21_anomalie_lasciano_in_elenco_solo_gli_articoli_che_le_hanno()
        ' Two articles with the same letter: one saved with cost 0 and one with the default cost
        ' of 5.
        Dim senzaCosto As String = Codice("Z"), conCosto As String = Codice("Z")
        Salvato(senzaCosto, 0D) : Salvato(conCosto)
        Dim vista As viewArticoli = Schermi.Ospita(New viewArticoli)
        ' The Anomalie window with only the cost check ticked filters the grid to the articles
        ' that fail that check.
        Schermi.Esegui(Sub() Schermi.Comando(vista, "Anomalie"),
                       Sub(f)
                           Schermi.Campo(f, "chkCosto").Checked = True
                           Schermi.Premi(f, "btnConferma")
                       End Sub)
        Dim codici As List(Of String) = Elenco(vista)
        Assert.Contains(senzaCosto, codici)
        Assert.DoesNotContain(conCosto, codici)
    End Sub

    <Fact>
    Public Sub J22_J27_esporta_l_elenco_e_stampa_le_etichette_su_file()
        Dim art As String = Codice("E") : Salvato(art)
        Dim vista As viewArticoli = VistaSu(art)
        ' GetTempFileName creates an empty file. Adding ".xls" or ".txt" gives a new path beside
        ' it, and that path is the file that gets written.
        Dim xls As String = IO.Path.GetTempFileName & ".xls", etichette As String = IO.Path.GetTempFileName & ".txt"
        ' NomeFile answers the save dialog with the chosen path.
        Schermi.Esegui(Sub() Schermi.Premi(vista, "UiButton1"), Schermi.NomeFile(xls))
        Assert.Contains(art, IO.File.ReadAllText(xls))
        ' the label's mask (a setting of each installation) with two of its fields
        Dim maschera As String = IO.Path.GetTempFileName
        ' The mask holds two placeholders separated by a space. The output is expected to start
        ' with the code, a space and the barcode, for example "E3F9A0C1B 80" followed by eleven
        ' digits.
        IO.File.WriteAllText(maschera, "TXTCODICEARTICOLO TXTBARCODE")
        CFGManager.FileEtichettaBarcode = maschera
        ' With direct printing off, the label goes to a file chosen in a dialog.
        CFGManager.StampaDirettamenteEtichette = False
        Schermi.Esegui(Sub() Schermi.Comando(vista, "cmdStampaEtichette"), Schermi.NomeFile(etichette))
        Assert.StartsWith(art & " 80", IO.File.ReadAllText(etichette))
    End Sub

    <Fact>
    Public Sub J27_seconda_etichetta_stampa_l_etichetta_outlet_spedita()
        Dim art As String = Codice("O") : Salvato(art)
        Dim vista As viewArticoli = VistaSu(art)
        ' the outlet label the program ships, as the first start names it, printed straight to the queue
        CFGManager.FileEtichettaOutlet = Path.Combine(System.Windows.Forms.Application.StartupPath, "ConfigurationFiles", "EtichettaOutlet.txt")
        CFGManager.StampaDirettamenteEtichette = True
        ' Printing straight to a named queue.
        CFGManager.StampanteEtichette = "DorvoRio"
        ' The queue's output file is out/stampa.prn, inside the folder of the path held in
        ' CUPS_SERVER.
        Dim stampa As String = Path.Combine(Path.GetDirectoryName(Environment.GetEnvironmentVariable("CUPS_SERVER")), "out", "stampa.prn")
        ' The file's length before printing, 0 if it doesn't exist yet, so only the text this
        ' print adds is checked.
        Dim prima As Long = If(File.Exists(stampa), New FileInfo(stampa).Length, 0)
        Schermi.Esegui(Sub() Schermi.Comando(vista, "cmdStampaSecondaria"))
        Assert.Empty(Schermi.Messaggi)
        ' Waits up to 10000 ms for the queue to grow the file.
        Assert.True(Threading.SpinWait.SpinUntil(Function() File.Exists(stampa) AndAlso New FileInfo(stampa).Length > prima, 10000))
        ' The added text must hold, in order: the price " 10,00", the discount "-0%", the price
        ' again, and the quantity ^PQ0001.
        Assert.Matches("\^FD 10,00\^FS[\s\S]*\^FD-0%\^FS[\s\S]*\^FD 10,00\^FS[\s\S]*\^PQ0001", File.ReadAllText(stampa).Substring(CInt(prima)))
    End Sub

    <Fact>
    Public Sub Fornitore_nuovo_con_lo_stesso_tipo_codice_si_salva()
        Dim art As String = Codice("F")
        ' Builds two articles that differ only in supplier. The origin type is computed from the
        ' supplier by setTipoOrigineDaFornitore.
        Dim conFornitore = Function(fornitore As String) New ArticoliManager.Articolo(New ArticoliManager.BarcodeManager.Barcode(art), art, "48", "NE", "Maglia", "G1", "F1", "D", "", "", "", "A", "R1", "", "",
                                            5D, 10D, ArticoliManager.Articolo.StatoArticolo.Visibile, ArticoliManager.Articolo.TipoArticolo.Intero, "24", "", "P", "M1", "",
                                            0D, 0D, 0D, 0D, 0D, "P", "", Now, CFGManager.IVA, fornitore,
                                            ArticoliManager.setTipoOrigineDaFornitore(fornitore, ArticoliManager.Articolo.TipoModifica.Anagrafica), ArticoliManager.Articolo.TipoModifica.Anagrafica)
        Dim primo As ArticoliManager.Articolo = conFornitore("FA")
        ' The first one, supplier FA, is written as a new article.
        Assert.True(primo.scriviDB(ArticoliManager.TipoGestione.Semplice, False, False, False))
        ' another supplier whose articles have the same code type (N) as the first one's
        Assert.True(conFornitore("FB").aggiornaDB(ArticoliManager.TipoGestione.Semplice, True, False))
        ' The update reached the row saved for FA, which now names FB.
        Assert.Equal("FB", TestDb.Sql("SELECT Fornitore FROM Articolo WHERE IDArticolo = @p0", primo.IdArticolo))
    End Sub

    <Fact>
    Public Sub Sconto_outlet_si_legge_per_primo_su_un_articolo_appena_letto()
        Dim id As String = Salvato(Codice("U"))
        ' The setting is saved here and restored in Finally, so the other tests of the collection
        ' see the value they started with.
        Dim outlet As Boolean = CFGManager.ImportPLComeOutlet
        CFGManager.ImportPLComeOutlet = True
        Try
            ' as an order row asks it, before the original price; no change of price recorded, no discount
            Assert.Equal(0, New ArticoliManager.Articolo(id).ScontoOutlet)
        Finally
            CFGManager.ImportPLComeOutlet = outlet
        End Try
    End Sub

    <Fact>
    Public Sub J27_seconda_etichetta_con_la_grafica_si_stampa()
        Dim art As String = Codice("O") : Salvato(art)
        Dim vista As viewArticoli = VistaSu(art)
        ' an outlet label whose text is split by the graphic marker, saved to a file
        Dim maschera As String = IO.Path.GetTempFileName, etichette As String = IO.Path.GetTempFileName & ".txt"
        ' A mask split by the graphic marker, with the whole and decimal parts of the price as
        ' placeholders joined by a comma.
        IO.File.WriteAllText(maschera, "^XA<GRAFICA>^FDTXTPREZZOINTERO,TXTPREZZODECIMALE^FS^XZ")
        CFGManager.FileEtichettaOutlet = maschera
        CFGManager.StampaDirettamenteEtichette = False
        Schermi.Esegui(Sub() Schermi.Comando(vista, "cmdStampaSecondaria"), Schermi.NomeFile(etichette))
        Assert.Empty(Schermi.Messaggi)
        ' The marker is gone, and the two placeholders with their comma became " 10,00" for the
        ' price of 10.
        Assert.Equal("^XA^FD 10,00^FS^XZ", IO.File.ReadAllText(etichette))
    End Sub

    <Fact>
    Public Sub J22_etichetta_con_il_testo_del_barcode()
        Dim art As String = Codice("E") : Salvato(art)
        Dim vista As viewArticoli = VistaSu(art)
        Dim maschera As String = IO.Path.GetTempFileName, etichette As String = IO.Path.GetTempFileName & ".txt"
        ' The mask holds only the barcode text placeholder and a "|".
        IO.File.WriteAllText(maschera, "TXTBARCODETESTO|")
        CFGManager.FileEtichettaBarcode = maschera
        CFGManager.StampaDirettamenteEtichette = False
        Schermi.Esegui(Sub() Schermi.Comando(vista, "cmdStampaEtichette"), Schermi.NomeFile(etichette))
        ' The label starts with the barcode's digits ("80" and more) and the "|" right after.
        Assert.Matches("^80\d+\|", IO.File.ReadAllText(etichette))
    End Sub

    <Fact>
    Public Sub J20_spezzati_dell_articolo_si_salvano()
        ' Saved at 10. The first piece is added at cost 2 and price 6, and the second only gets a
        ' new description.
        Dim art As String = Codice("P"), id As String = Salvato(art)
        Schermi.Esegui(Sub() Schermi.Comando(VistaSu(art), "Figli"),
                       Sub(f)
                           Schermi.Campo(f, "edDescrizioneFiglio").Text = "Giacca"
                           Schermi.Campo(f, "edCostoFiglio").Value = 2D
                           Schermi.Campo(f, "edPrezzoFiglio").Value = 6D
                           Schermi.Premi(f, "btnAggiungiFiglio")
                           Schermi.Campo(f, "edDescrizioneFiglio").Text = "Pantalone"
                           Schermi.Premi(f, "btnAggiungiFiglio")
                           Schermi.Premi(f, "btnOK")
                       End Sub)
        ' Both pieces are stored for the article.
        Assert.Equal(2, CInt(TestDb.Sql("SELECT COUNT(*) FROM Spezzato WHERE IDArticolo = @p0", id)))
        ' opened again, the pieces are listed under their columns
        Dim pezzi As New List(Of String)
        Schermi.Esegui(Sub() Schermi.Comando(VistaSu(art), "Figli"),
                       Sub(f)
                           ' The rows of the pieces grid, read in the window opened again.
                           For Each r As Janus.Windows.GridEX.GridEXRow In CType(Schermi.Campo(f, "gridFigli"), Janus.Windows.GridEX.GridEX).GetRows
                               pezzi.Add(r.Cells("Descrizione").Text & " " & CDec(r.Cells("Prezzo").Value).ToString("0.00"))
                           Next
                           ' Cancelled, so reading the list changes nothing.
                           Schermi.Premi(f, "btnAnnulla")
                       End Sub)
        ' The second piece shows 4,00 although only its description was changed: 10 for the
        ' article minus 6 for the first piece. The comma comes from the culture that
        ' ToString("0.00") uses.
        Assert.Equal({"Giacca 6,00", "Pantalone 4,00"}, pezzi.ToArray)
    End Sub

    <Fact>
    Public Sub J29_definizioni_salvano_una_taglia_e_rifanno_la_tabella_delle_taglie()
        ' The first five characters of a code, for example "T3F9A".
        Dim taglia As String = Codice("T").Substring(0, 5)
        Schermi.Esegui(Sub() Schermi.Comando(Schermi.Ospita(New viewArticoli), "Definizioni"),
                       Sub(f)
                           ' Declared As Object so the grid's methods are called by late binding,
                           ' without a cast.
                           Dim griglia As Object = Schermi.Campo(f, "GridDesVar")
                           griglia.MoveToNewRecord()
                           griglia.SetValue("Codice", taglia)
                           ' UpdateData commits the new row before OK is pressed.
                           griglia.UpdateData()
                           Schermi.Premi(f, "btnOK")
                           Schermi.Premi(f, "btnAnnulla")
                       End Sub)
        ' Only the code was set, and the description was stored equal to it.
        Assert.Equal(taglia, TestDb.Sql("SELECT Descrizione FROM Desvar WHERE Chiave = 'TAGLIA' AND Codice = @p0", taglia))
        ' The size table now holds the new size once.
        Assert.Equal(1, CInt(TestDb.Sql("SELECT COUNT(*) FROM tblTaglia WHERE Codice = @p0", taglia)))
    End Sub

    <Fact>
    Public Sub J26_aliquota_iva_nuova_si_salva()
        ' "I" and five hex digits, for example "I3F9A0".
        Dim iva As String = Codice("I").Substring(0, 6)
        Schermi.Esegui(Sub() Schermi.Comando(Schermi.Ospita(New viewArticoli), "cmdAliquoteIVA"),
                       Sub(f)
                           Dim griglia As Object = Schermi.Campo(f, "gridIva")
                           griglia.MoveToNewRecord()
                           griglia.SetValue("cod_iva", iva)
                           griglia.SetValue("des_iva", "Ridotta")
                           ' The rate is given as a Decimal, so the stored prc_iva compares equal
                           ' to 10.
                           griglia.SetValue("prc_iva", 10D)
                           griglia.UpdateData()
                           Schermi.Premi(f, "btnOK")
                           Schermi.Premi(f, "btnAnnulla")
                       End Sub)
        Assert.Equal(10D, CDec(TestDb.Sql("SELECT prc_iva FROM tblIva WHERE cod_iva = @p0", iva)))
    End Sub

    <Fact>
    Public Sub J28_etichette_dei_prezzi_cambiati_per_negozio()
        ' The shop's id is eight characters, "N" and seven hex digits.
        Dim negozio As String = Codice("N").Substring(0, 8), art As String = Codice("L"), id As String = Salvato(art)
        TestDb.Sql("INSERT INTO Negozio (IDNegozio, Descrizione) VALUES (@p0, 'Negozio etichette')", negozio)
        ' Gives the article a stock of 2 in the new shop.
        TestDb.Sql("INSERT INTO Giacenza (IDArticolo, IDNegozio, GiacenzaTotale) VALUES (@p0, @p1, 2)", id, negozio)
        ' the shop's label printer, named as the README says: the print queue DorvoRio
        TestDb.Sql("INSERT INTO Desvar (Chiave, Codice, Descrizione) VALUES ('StampaEtic', @p0, 'DorvoRio')", negozio)
        ' the price lowered from 10 to 8 in the article's window
        Dim vista As viewArticoli = VistaSu(art)
        ' Lowered from 10 to 8.
        NuovoPrezzo(vista, 8D)
        ' the label the program ships, printed straight to the queue, which writes it to its file
        CFGManager.FileEtichettaBarcode = Path.Combine(System.Windows.Forms.Application.StartupPath, "ConfigurationFiles", "EtichettaBarcode.txt")
        CFGManager.StampaDirettamenteEtichette = True
        ' Same output file and same length check as for the outlet label.
        Dim stampa As String = Path.Combine(Path.GetDirectoryName(Environment.GetEnvironmentVariable("CUPS_SERVER")), "out", "stampa.prn")
        Dim prima As Long = If(File.Exists(stampa), New FileInfo(stampa).Length, 0)
        ' The price changes window is confirmed with cmdConferma, then the question that follows
        ' with Si.
        Schermi.Esegui(Sub() Schermi.Comando(vista, "cmdStampaModifichePrezzi"), Sub(f) Schermi.Premi(f, "cmdConferma"), Sub(f) Schermi.Premi(f, "btnSi"))
        Assert.True(Threading.SpinWait.SpinUntil(Function() File.Exists(stampa) AndAlso New FileInfo(stampa).Length > prima, 10000))
        ' The price is padded to six characters: "  8,00" here, as " 10,00" is for 10.
        Assert.Matches("\^FD" & art & "\^FS[\s\S]*\^FD  8,00\^FS[\s\S]*\^PQ0001", File.ReadAllText(stampa).Substring(CInt(prima)))
        ' The price change is recorded for that shop with 8 as its last price.
        Assert.Equal(8D, CDec(TestDb.Sql("SELECT UltimoPrezzo FROM ModifichePrezzi WHERE IDNegozio = @p0", negozio)))
    End Sub

    <Fact>
    Public Sub J30_gruppo_taglie_nuovo_si_salva_con_le_sue_taglie()
        Dim gruppo As String = Codice("G")
        Dim vista As viewGruppiTaglie = Schermi.Ospita(New viewGruppiTaglie)
        Schermi.Esegui(Sub() Schermi.Premi(vista, "btnNuovo"),
                       Sub(f)
                           Schermi.Campo(f, "edCodice").Text = gruppo
                           Schermi.Premi(f, "btnOK")
                       End Sub)
        ' One size per line: three lines, three sizes.
        Schermi.Campo(vista, "edTaglie").Text = "S" & vbCrLf & "M" & vbCrLf & "L"
        Schermi.Esegui(Sub() Schermi.Premi(vista, "btnSalva"))
        Assert.Equal(3, GruppiTaglieManager.caricaGruppoTaglie(gruppo).taglie.Count)
    End Sub

    <Fact>
    Public Sub J30_ogni_gruppo_taglie_si_mostra_cambia_ed_elimina_dalla_sua_riga()
        ' Every group is deleted first, so the grid holds only the two groups made here.
        TestDb.Sql("DELETE FROM GruppiTaglie")
        Dim primo As String = Codice("A"), secondo As String = Codice("B")
        Dim vista As viewGruppiTaglie = Schermi.Ospita(New viewGruppiTaglie)
        Dim griglia As Object = Schermi.Campo(vista, "grdGruppi"), gruppo As Object = Schermi.Campo(vista, "lblGruppo")
        ' Creates a group through btnNuovo. Given Nothing for the sizes, it stops after the
        ' dialog, which the duplicate case below uses.
        Dim nuovo = Sub(nome As String, taglie As String)
                        Schermi.Esegui(Sub() Schermi.Premi(vista, "btnNuovo"),
                                       Sub(f)
                                           Schermi.Campo(f, "edCodice").Text = nome
                                           Schermi.Premi(f, "btnOK")
                                       End Sub)
                        If taglie Is Nothing Then Return
                        Schermi.Campo(vista, "edTaglie").Text = taglie
                        Schermi.Esegui(Sub() Schermi.Premi(vista, "btnSalva"))
                    End Sub
        nuovo(primo, "S" & vbCrLf & "M")
        nuovo(secondo, "40" & vbCrLf & "42")
        ' Both the grid's current row and the label follow the group made last.
        Assert.Equal(secondo, griglia.GetValue("NomeGruppo"))
        Assert.Equal("Gruppo: " & secondo, gruppo.Text)
        ' a new group named like the first is refused and leaves it as it was
        nuovo(primo, Nothing)
        ' Exactly one message, naming the duplicate.
        Assert.Equal({"Gruppo taglie " & primo & " già presente."}, Schermi.Messaggi.ToArray)
        Assert.Equal({"S", "M"}, GruppiTaglieManager.caricaGruppoTaglie(primo).taglie.ToArray)
        ' Elimina takes the group of the grid's row; the only one left is shown and changed
        Schermi.Esegui(Sub() Schermi.Premi(vista, "btnElimina"))
        ' The deleted group can no longer be loaded.
        Assert.Null(GruppiTaglieManager.caricaGruppoTaglie(secondo))
        ' The one group left becomes the one shown.
        Assert.Equal("Gruppo: " & primo, gruppo.Text)
        Schermi.Campo(vista, "edTaglie").Text = "S" & vbCrLf & "M" & vbCrLf & "L"
        Schermi.Esegui(Sub() Schermi.Premi(vista, "btnSalva"))
        ' Its sizes are replaced by the three just saved, in the order typed.
        Assert.Equal({"S", "M", "L"}, GruppiTaglieManager.caricaGruppoTaglie(primo).taglie.ToArray)
    End Sub

    <Fact>
    Public Sub J23_figurini_importati_vanno_nella_cartella_dei_figurini()
        Dim art As String = Codice("F") : Salvato(art)
        ' The trailing separator is needed because the folder and the file name are joined by
        ' plain concatenation, as the assertion below does.
        Dim cartella As String = IO.Path.Combine(IO.Path.GetTempPath, Codice("D")) & IO.Path.DirectorySeparatorChar
        CFGManager.PathFileFigurini = cartella
        ' in a folder of its own: a file dialog that lists a folder with pictures makes their thumbnails on a thread of
        ' Mono's, which locks up with the dialog's Open (and draws beside the screens)
        Dim figurino As String = IO.Path.Combine(IO.Path.GetTempPath, Codice("G"), art & CFGManager.EstensioneFileFigurini)
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(figurino))
        IO.File.WriteAllText(figurino, "figurino")
        Dim vista As viewArticoli = VistaSu(art)
        ' NomeFile answers the open dialog with the picture's path.
        Schermi.Esegui(Sub() Schermi.Comando(vista, "cmdImportSketch"), Schermi.NomeFile(figurino))
        ' The file was copied under the code's name into the pictures folder.
        Assert.Equal("figurino", IO.File.ReadAllText(cartella & art & CFGManager.EstensioneFileFigurini))
        ' The view's picture now points at the copy.
        Assert.Equal(CFGManager.PathFileFigurini & art & CFGManager.EstensioneFileFigurini, Schermi.Campo(vista, "PictureBox1").ImageLocation)
    End Sub

    <Fact>
    Public Sub J25_importa_da_xls_sceglie_stagione_e_marchio_dell_anagrafica_esterna()
        ' the external article register (CnnImportAnagrafica), here in the test database
        Dim stagione As String = Codice("S"), marchio As String = Codice("M")
        ' OBJECT_ID returns NULL when the table is missing, read here as DBNull, so both tables
        ' are created once per database.
        If TestDb.Sql("SELECT OBJECT_ID('VMATERIAL')") Is DBNull.Value Then
            TestDb.Sql("CREATE TABLE VMATERIAL (SEASON varchar(20), TIPLIS varchar(2), SETMER varchar(20)); CREATE TABLE LOV_TVM3T (CODICE varchar(20), DESCRIZIONE varchar(50), SPRAS varchar(2))")
        End If
        ' One season row with list type '1I' and the brand code, plus the brand's Italian
        ' description.
        TestDb.Sql("INSERT INTO VMATERIAL VALUES (@p0, '1I', @p1); INSERT INTO LOV_TVM3T VALUES (@p1, 'Marchio esterno', 'IT')", stagione, marchio)
        ' The external register is read through the test database's own connection.
        CFGManager.CnnImportAnagrafica = SQLDatabase.ConnectionString
        Dim scelta As frmSceltaMarchioStagione = Nothing
        Schermi.Esegui(Sub() Schermi.Comando(Schermi.Ospita(New viewArticoli), "cmdImportaDaEsterno"),
                       Sub(f)
                           ' The window is kept so its chosen season and brand can be read after
                           ' it closes.
                           scelta = f
                           ' OK with no season gives the warning and leaves the window open, so
                           ' the season and brand are then chosen and OK is pressed again.
                           Schermi.Campo(f, "cmbStagione").SelectedIndex = -1
                           Schermi.Premi(f, "btnOK")
                           Schermi.Campo(f, "cmbStagione").SelectedValue = stagione
                           Schermi.Campo(f, "cmbMarchio").SelectedValue = marchio
                           Schermi.Premi(f, "btnOK")
                       End Sub)
        ' The two messages in order. The confirmation names the brand by its description from
        ' LOV_TVM3T, not by its code.
        Assert.Equal({"Seleziona una stagione da importare!", "Avvio l'importazione degli articoli " & vbCrLf & "della stagione '" & stagione & "' " & vbCrLf & " e del marchio 'Marchio esterno'  ?"}, Schermi.Messaggi)
        ' The choices the window kept are the season and brand code picked.
        Assert.Equal({stagione, marchio}, {scelta.stagione, scelta.marchio})
    End Sub

End Class
