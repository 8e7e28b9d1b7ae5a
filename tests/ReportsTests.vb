Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Windows.Forms
Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common
Imports System.Windows.Forms
Imports Xunit

' The reports of the Stampe tab, each started as frmDorvoRio.ComandiRibbon starts it: its dialog shown modal and
' confirmed with OK, then viewReports.avvia with the dialog's choices. Each test books a few rows of its
' own for one shop and one article; the report the view hands to its viewer holds them.
Public Class ReportsTests

    ''' <summary>
    ''' Shop code for every row this class books, made fresh by Codice. xUnit builds a new instance
    ''' for each test, so each test has its own shop and its rows never mix with another test's.
    ''' </summary>
    Private ReadOnly n As String = Codice()
    ''' <summary>
    ''' Article code. Riga picks a report's row by comparing one column with this value, so the
    ''' report has to show the plain code, not the variant id.
    ''' </summary>
    Private ReadOnly a As String = Codice()
    ''' <summary>
    ''' Variant id: the article code followed by size M and colour 01. These match the Taglia 'M'
    ''' and Colore '01' that the constructor stores on the article row.
    ''' </summary>
    Private ReadOnly id As String = a & "M01"

    ' The shop is the installation's own (the dialogs then list it alone) and was chosen last time.
    Public Sub New()
        ' Order matters here. The connection comes first, then the settings load. Season and shop
        ' are assigned after caricaImpostazioni, so these values stand over any that it loaded.
        Connetti()
        CFGManager.caricaImpostazioni()
        CFGManager.StagioneCorrente = "AI2024"
        CFGManager.IDNegozio = n
        ' The description is built from the code, so every test's shop has a name of its own.
        Sql("INSERT INTO Negozio (IDNegozio, Descrizione, Citta) VALUES (@p0, 'Negozio ' + @p0, 'Milano')", n)
        ' Cost 40, every price list at 100, year 24 and season A. The sums asserted below are
        ' worked from these values, for example 2 pieces x 40 or 2 x 100 / 1,22.
        Sql("INSERT INTO Articolo (IDArticolo, Articolo, Taglia, Colore, Descrizione, Marchio, Reparto, Gruppo, Famiglia, Fascia, Sesso, Anno, Stagione, Costo, Prezzo, Prezzo1, Prezzo2, Prezzo3, Prezzo4, Prezzo5, CMP, Stato) " &
            "VALUES (@p0, @p1, 'M', '01', 'Art ' + @p1, 'MR', 'RP', 'GR', 'FM', 'FS', 'D', '24', 'A', 40, 100, 100, 100, 100, 100, 100, 40, 'Visibile')", id, a)
        ' Size and colour rows are added only when absent. Other tests share these tables, and a
        ' second plain insert of the same code would add a second row for it.
        Sql("IF NOT EXISTS (SELECT * FROM tblTaglia WHERE Codice = 'M') INSERT INTO tblTaglia VALUES ('M', 'Media', 2)")
        Sql("IF NOT EXISTS (SELECT * FROM tblColore WHERE Codice = '01') INSERT INTO tblColore VALUES ('01', 'Bianco', 1)")
        ' Call New invokes the method on a new instance that is not kept in a variable. With only
        ' this shop selected, the dialogs confirmed below read this shop's rows.
        Call New NegoziManager().setSelezionati(New List(Of String) From {n})
        ' Other tests book movements numbered past the highest one; the program's counter goes on from there.
        Sql("IF NOT EXISTS (SELECT * FROM Contatore WHERE IDContatore = 'Movimento') INSERT INTO Contatore (IDContatore, Valore) VALUES ('Movimento', 0)")
        ' The counter is raised only when it is below the highest IDMovimento. A counter at 10
        ' with the highest movement at 15 becomes 15; a counter at 20 stays at 20. On an empty
        ' Movimento table MAX is NULL, the comparison is not true and nothing changes.
        Sql("UPDATE Contatore SET Valore = (SELECT MAX(IDMovimento) FROM Movimento) WHERE IDContatore = 'Movimento' AND Valore < (SELECT MAX(IDMovimento) FROM Movimento)")
    End Sub

    ''' <summary>
    ''' Returns "T" followed by the first nine hex digits of a new GUID, ten characters in all.
    ''' Tables kept between runs therefore get a new code each time.
    ''' </summary>
    Private Shared Function Codice() As String
        Return "T" & Guid.NewGuid.ToString("N").Substring(0, 9)
    End Function

#Region " Rows the reports read (booked yesterday: a report at a date stops at its start) "
    ''' <summary>
    ''' Books one movement for the class's shop and variant, dated a day back. qta keeps its sign: a
    ''' positive value loads, a negative one unloads. documento and riga tie the movement to the
    ''' document row it stands for.
    ''' </summary>
    Private Sub Movimento(ByVal qta As Integer, ByVal tipo As MovimentiManager.Movimento.TipoDocumentoEnum, Optional ByVal documento As String = "1",
                          Optional ByVal riga As String = "", Optional ByVal prezzo As Decimal = 100)
        Call New MovimentiManager().nuovo(New MovimentiManager.Movimento(n, id, qta, Now.AddDays(-1), tipo, documento, prezzo, 40, 22, "A", "24", 0, 1, 0, "", riga), MovimentiManager.TipoChiamante.Server)
    End Sub

    ''' <summary>
    ''' Adds one order header and one line. giorni shifts DataOrd from now: the default -1 gives
    ''' yesterday, and 0 gives the present moment, which the last-day test needs.
    ''' </summary>
    Private Sub Ordine(ByVal qta As Integer, Optional ByVal giorni As Integer = -1)
        ' The campionario type 'C' that the header uses is added to Desvar only when it is
        ' missing.
        Sql("IF NOT EXISTS (SELECT * FROM Desvar WHERE Chiave = 'RAV' AND Codice = 'C') INSERT INTO Desvar (Chiave, Codice, Descrizione) VALUES ('RAV', 'C', 'Campionario')")
        ' The header takes the class's shop, year 24 and season A, the same as the article.
        Sql("INSERT INTO OrdineT (NumOrd, DataOrd, IDNegozio, Anno, Stagione, TipoCampionario) VALUES ('O1', DATEADD(day, @p1, GETDATE()), @p0, '24', 'A', 'C')", n, giorni)
        ' MAX(IDOrdineT) over this shop's headers is the header just inserted, because the shop
        ' code belongs to this test alone. The line costs 40 and sells at 122, so 3 pieces come to
        ' 120 at cost, the Valore J129 expects.
        Sql("INSERT INTO OrdineD (IDOrdineT, IDArticolo, Articolo, Taglia, Colore, Descrizione, Quantita, Costo, Prezzo) " &
            "SELECT MAX(IDOrdineT), @p0, @p1, 'M', '01', 'Art', @p2, 40, 122 FROM OrdineT WHERE IDNegozio = @p3", id, a, qta, n)
    End Sub

    ' A packing list line and its load.
    Private Sub PackingList(ByVal qta As Integer)
        ' The header is dated now and carries trip V1, which J130 reads back as NumeroViaggio.
        Sql("INSERT INTO PLT (IDNegozio, NumeroViaggio, Fornitore, Data) VALUES (@p0, 'V1', 'F1', GETDATE())", n)
        ' One batch of two statements. It inserts the line under the shop's latest PLT, then
        ' selects MAX(IDPLD), which Sql returns as riga: the new line's id.
        Dim riga As Object = Sql("INSERT INTO PLD (IDPLT, IDArticolo, CodiceArticolo, Taglia, Colore, Quantita, Costo, Prezzo, Numeroddt, Anno, Stagione) " &
            "SELECT MAX(IDPLT), @p0, @p1, 'M', '01', @p2, 40, 100, 'D1', '24', 'A' FROM PLT WHERE IDNegozio = @p3; SELECT MAX(IDPLD) FROM PLD", id, a, qta, n)
        ' The load is booked as a positive PackingList movement. The line id becomes its riga, so
        ' the movement points at the line it loads.
        Movimento(qta, MovimentiManager.Movimento.TipoDocumentoEnum.PackingList, "1", CStr(riga))
    End Sub

    ' A receipt of qta pieces at prezzo (list price 100) and its unload (azione RES: a return, and its load).
    Private Function Vendita(ByVal qta As Integer, Optional ByVal prezzo As Decimal = 100, Optional ByVal card As String = Nothing, Optional ByVal azione As String = "VEN") As Object
        ' The server id of the receipt header comes from MagazzinoTests.Contatore, as does the
        ' line id below.
        Dim sc As Object = MagazzinoTests.Contatore("ScontrinoT")
        ' Totale is qta x prezzo, so Vendita(2, 80) gives 160. The receipt is dated a day back,
        ' and CodiceCard stays null when no card is given.
        Sql("INSERT INTO ScontrinoT (IDScontrinoTServer, IDNegozio, Data, Totale, SyncCS, NumeroCassa, NumeroScontrinoCassa, Anno, Stagione, CodiceCard, Sconto, Deduzione) " &
            "VALUES (@p3, @p0, DATEADD(day, -1, GETDATE()), @p1, 'OK', 1, 1, '24', 'A', @p2, 0, 0)", n, qta * prezzo, card, sc)
        Dim riga As Object = MagazzinoTests.Contatore("ScontrinoD")
        ' Sconto is 100 - prezzo, the cut per piece from the list price: 20 at a price of 80.
        ' Importo is prezzo x qta. Two pieces at 80 thus carry 40 of discount, the DeduzioneRiga
        ' that J131 expects.
        Sql("INSERT INTO ScontrinoD (IDScontrinoDServer, IDScontrinoTServer, IDArticolo, Prezzo, Quantita, Sconto, Deduzione, Importo, TipoAzione, SyncCS, Peso, CostoAn, PrezzoAn, AnnoAn, StagioneAn, IVA, Categoria) " &
            "VALUES (@p4, @p0, @p1, @p2, @p3, 100 - @p2, 0, @p2 * @p3, @p5, 'OK', 1, 40, 100, '24', 'A', 22, 0)", sc, id, prezzo, qta, riga, azione)
        ' The promo row is the link between a receipt and a card. It is written only for a card,
        ' and J143 finds the card's purchases through it.
        If card IsNot Nothing Then Sql("INSERT INTO ScontrinoT_Promo (IDScontrinoTServer, Tipo, Circuito, Codice) VALUES (@p0, 'FC', 'NEGOZIO', @p1)", sc, card)
        ' A sale unloads (-qta). A return, azione RES, loads its pieces back (+qta). The receipt
        ' id and line id become the movement's document and riga.
        Movimento(If(azione = "RES", qta, -qta), MovimentiManager.Movimento.TipoDocumentoEnum.Scontrino, CStr(sc), CStr(riga), prezzo)
        ' The header id is returned so that a test can pick its own receipt among the report's
        ' rows.
        Return sc
    End Function

    ' An article of cost 12,50 (coded by number, as the size grid reads codes) and a stock adjustment of the shop
    ' made yesterday on Magazzino > Rettifiche (viewMoMa) loading qta pieces of it; returns its code.
    Private Function Rettifica(ByVal qta As Integer) As String
        ' NuovoArticolo(articolo, "M")(0) is taken as the variant id whose cost is set to 12,50.
        ' The 37,5 and 112,5 asserted later are the pieces loaded times this cost.
        Dim articolo As String = Codice()
        Sql("UPDATE Articolo SET Costo = 12.5 WHERE IDArticolo = @p0", MagazzinoTests.NuovoArticolo(articolo, "M")(0))
        ' The adjustment view is filled with the class's shop, yesterday and the new article's
        ' code before anything is added.
        Dim v As viewMoMa = Apri(Of viewMoMa)()
        ' The shop chosen here is the class's own, so the adjustment counts in this shop's stock.
        Ctl(Of Janus.Windows.EditControls.UIComboBox)(v, "cmbNegozio").SelectedValue = n
        Ctl(Of Janus.Windows.CalendarCombo.CalendarCombo)(v, "ccData").Value = Today.AddDays(-1)
        Ctl(Of Control)(v, "edArticolo").Text = articolo
        ' Risponde is given the click on Aggiungi and a handler for the form that the click brings
        ' up. The handler writes qta into MSel of the first grid row, then confirms with btnOK.
        Risponde(Sub() Ctl(Of Button)(v, "btnAggiungi").PerformClick(), Sub(f)
                                                                          Ctl(Of DataGridView)(f, "grdTagliaColore").Rows(0).Cells("MSel").Value = qta
                                                                          Clic("btnOK")(f)
                                                                      End Sub)
        ' Saving asks a question, answered with btnSi, then shows a notice, closed with btnOK. The
        ' notice text proves the adjustment was stored.
        Assert.Contains("Rettifica salvata.", Risponde(Sub() Ctl(Of Button)(v, "btnSalva").PerformClick(), Clic("btnSi"), Clic("btnOK")))
        ' The view's host form is closed so that it does not stay open into later steps.
        v.FindForm.Close()
        Return articolo
    End Function
    ' The article's sketch (or that of the article coded articolo), in the folder the settings name.
    Private Sub Figurino(Optional ByVal articolo As String = Nothing)
        ' The trailing separator is needed because file paths are built below by plain
        ' concatenation, cartella & name.
        Dim cartella As String = IO.Path.Combine(IO.Path.GetTempPath, "DorvoRioFigurini") & IO.Path.DirectorySeparatorChar
        IO.Directory.CreateDirectory(cartella)
        ' The file is named after the article code, or after articolo when one is given. Its three
        ' bytes are what J151 and J152 compare, byte for byte, with the image column of the
        ' report.
        IO.File.WriteAllBytes(cartella & If(articolo, a) & ".tif", {1, 2, 3})
        ' The settings point the program at this folder and extension, so it looks for
        ' "<code>.tif" there.
        CFGManager.PathFileFigurini = cartella
        CFGManager.EstensioneFileFigurini = ".tif"
    End Sub
#End Region

#Region " Dialog, view and viewer "
    ''' <summary>
    ''' Searches every nested child for the name. Index (0) throws when no control has that name,
    ''' and CType throws when the control is of another type, so a renamed or changed control fails
    ''' the step at once.
    ''' </summary>
    Private Shared Function Ctl(Of T As Control)(ByVal f As Control, ByVal nome As String) As T
        Return CType(f.Controls.Find(nome, True)(0), T)
    End Function

    ''' <summary>
    ''' Runs azione, answering the program's message boxes (Si to questions) and keeping their texts.
    ''' With dialogo, once it is up imposta makes the user's choices and OK is pressed; a dialog still
    ''' open after its messages is closed.
    ''' </summary>
    Private Shared Function Messaggi(ByVal azione As Action, Optional ByVal dialogo As Form = Nothing, Optional ByVal imposta As Action = Nothing) As List(Of String)
        ' testi keeps the message texts in the order they appeared. premuto records that OK has
        ' already been pressed on the dialog.
        Dim testi As New List(Of String), premuto As Boolean
        ' A Windows Forms timer ticks on the UI thread while ShowDialog runs its modal loop. This
        ' is what lets the boxes and the dialog be driven while azione is still blocked inside
        ' ShowDialog. Using stops and disposes the timer once azione returns.
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   ' ToList copies the open message boxes first, because each
                                   ' click closes a box and would change OpenForms while it is
                                   ' being looped over.
                                   For Each m As frmMsgBox In Application.OpenForms.OfType(Of frmMsgBox).ToList
                                       testi.Add(Ctl(Of Label)(m, "lblMsg").Text)
                                       ' A visible btnSi marks a question, answered with Si; any
                                       ' other box is closed with OK.
                                       Ctl(Of Button)(m, If(Ctl(Of Button)(m, "btnSi").Visible, "btnSi", "btnOK")).PerformClick()
                                   Next
                                   ' Without a dialog, or while it is not visible yet or any more,
                                   ' a tick only handles message boxes.
                                   If dialogo Is Nothing OrElse Not dialogo.Visible Then Return
                                   ' When a later tick still finds the dialog open after OK was
                                   ' pressed, the dialog refused OK, for example with a
                                   ' missing-choice message. Closing it lets ShowDialog return
                                   ' with a result other than OK instead of hanging.
                                   If premuto Then dialogo.Close() : Return
                                   premuto = True
                                   ' imposta runs once, on the first tick the dialog is visible,
                                   ' so the user's choices are in place before OK.
                                   If imposta IsNot Nothing Then imposta()
                                   ' BeginInvoke posts the click, so it runs from the message loop
                                   ' after this tick returns, not inside it. A message box that OK
                                   ' opens is then answered by later ticks.
                                   dialogo.BeginInvoke(New Action(AddressOf Ctl(Of Button)(dialogo, "btnOK").PerformClick))
                               End Sub
            t.Start()
            ' azione runs on the calling thread. When it is ShowDialog, the call returns only once
            ' the dialog has closed.
            azione()
        End Using
        Return testi
    End Function

    ''' <summary>The dialog shown as the ribbon shows it and confirmed; the questions it asks are returned.</summary>
    Private Shared Function Conferma(ByVal f As Form, Optional ByVal imposta As Action = Nothing) As List(Of String)
        Dim esito As DialogResult
        ' Both the choices and OK go through Messaggi. The dialog's result is kept in esito by the
        ' lambda.
        Dim testi As List(Of String) = Messaggi(Sub() esito = f.ShowDialog(), f, imposta)
        ' If the dialog did not end with OK, the texts of its messages joined by " | " become the
        ' failure text, so a failed run shows what the dialog said.
        Assert.True(esito = DialogResult.OK, String.Join(" | ", testi))
        Return testi
    End Function

    ''' <summary>The main window, with viewAnalisiGriglia loaded as its current view in a panel of the window given.</summary>
    Private Shared Function ConVistaAnalisi(ByVal contenitore As Form) As frmDorvoRio
        ' Hosts a filling panel in contenitore and shows it. The main window's current view is
        ' then built on that panel, and viewAnalisiGriglia is loaded into it by type name; a False
        ' result fails the step. Callers dispose contenitore with Using.
        Dim principale As frmDorvoRio = Schermi.Principale()
        Dim vista As New Janus.Windows.UI.Dock.UIPanelInnerContainer With {.Dock = DockStyle.Fill}
        contenitore.Controls.Add(vista)
        contenitore.Show()
        principale.objCurrentView = New CurrentView(vista, "DorvoRio.exe", New Janus.Windows.Common.VisualStyleManager)
        Assert.True(principale.objCurrentView.LoadObjectView("DorvoRio.viewAnalisiGriglia"))
        Return principale
    End Function

    ''' <summary>The rows of the report the view shows after avvio, with no message on the way.</summary>
    Private Shared Function Report(ByVal avvio As Action(Of viewReports)) As DataRow()
        ' Runs avvio on a new viewReports and requires that no message box was shown. It then
        ' reads the viewer's ReportSource as a ReportDocument and returns every row of its
        ' "comando" table; Select() with no filter returns them all.
        Dim v As New viewReports
        Assert.Empty(Messaggi(Sub() avvio(v)))
        Dim rpt As ReportDocument = Ctl(Of CrystalReportViewer)(v, "CrystalReportViewer1").ReportSource
        Return rpt.Dati.Tables("comando").Select()
    End Function

    Private Shared Function Giorno(ByVal f As Form, ByVal nome As String) As String
        ' Gives the dialog's date as eight digits, year, month and day, the form the date
        ' parameters of avvia are passed in here.
        Return Ctl(Of Janus.Windows.CalendarCombo.CalendarCombo)(f, nome).Value.ToString("yyyyMMdd")
    End Function

    ' The report's row of the test's article (colonna holds the article code).
    Private Function Riga(ByVal righe As DataRow(), Optional ByVal colonna As String = "Articolo") As DataRow
        ' Single throws when no row, or more than one, holds the class's article. A report that
        ' drops the article or doubles it fails here. Reports that name the code column
        ' differently pass "CodArticolo".
        Return righe.Single(Function(r) CStr(r(colonna)) = a)
    End Function
#End Region

    <Fact>
    Public Sub J129_orders_report_lists_the_shops_order_lines()
        ' Three pieces ordered yesterday.
        Ordine(3)
        Dim f As New frmStampaOrdini
        Conferma(f)
        ' The dialog's own choices go into avvia, with the remaining arguments fixed. Valore 120
        ' is 3 x the line's cost of 40, not 3 x its price of 122.
        Dim r As DataRow = Riga(Report(Sub(v) v.avvia(f.NomeStampa, f.IDNegozio, f.Anno, f.Stagione, f.dataDa, f.dataA, f.FiltriAggiuntivi, False, f.UsaFiltri, "Articolo", False, "", "", 0, f.TipoPercentuale, Nothing, Nothing, False, False, False, False)), "CodArticolo")
        Assert.Equal(3D, CDec(r("Capi")))
        Assert.Equal(120D, CDec(r("Valore")))
    End Sub

    <Fact>
    Public Sub J130_packing_list_report_lists_the_loaded_lines()
        ' Five pieces loaded on trip V1.
        PackingList(5)
        Dim f As New frmStampaPackingList
        Conferma(f)
        Dim r As DataRow = Riga(Report(Sub(v) v.avvia(f.NomeStampa, f.IDNegozio, f.Anno, f.Stagione, f.dataDa, f.dataA, f.FiltroAggiuntivo, False, f.usaFiltriGenerali, "Articolo", False, "", "", 0, True, Nothing, Nothing, False, False, False, False)), "CodArticolo")
        Assert.Equal(5D, CDec(r("TotCapi")))
        Assert.Equal("V1", r("NumeroViaggio"))
    End Sub

    <Fact>
    Public Sub J131_receipts_report_lists_the_receipt_lines()
        ' Two pieces at 80, against the list price of 100.
        Dim sc As Object = Vendita(2, 80)
        Dim f As New frmStampaScontrini
        Conferma(f)
        Dim r As DataRow = Riga(Report(Sub(v) v.avvia(f.NomeStampa, f.IDNegozio, "", "", f.dataDa, f.dataA, f.FiltroAggiuntivo, False, f.usaFiltriGenerali, "Articolo", False, "", "", 0, True, Nothing, Nothing, False, False, False, False)))
        ' The row belongs to the receipt booked above. Its amount is 2 x 80 = 160, and its
        ' deduction is 2 x (100 - 80) = 40.
        Assert.Equal(CInt(sc), CInt(r("IDScontrinoTServer")))
        Assert.Equal(2D, CDec(r("Qta")))
        Assert.Equal(160D, CDec(r("QtaXPrezzo")))
        Assert.Equal(40D, CDec(r("DeduzioneRiga")))
    End Sub

    ' A returned piece takes its cost off, as it takes its quantity and amount off.
    <Fact>
    Public Sub J131_receipts_report_takes_a_returns_cost_off()
        ' One piece returned at the list price of 100. The line keeps a positive quantity, and the
        ' report gives it a negative sign.
        Dim sc As Object = Vendita(1, azione:="RES")
        Dim f As New frmStampaScontrini
        Conferma(f)
        ' The row is picked by receipt id, because the class's article may also appear in other
        ' tests' receipts.
        Dim r As DataRow = Report(Sub(v) v.avvia(f.NomeStampa, f.IDNegozio, "", "", f.dataDa, f.dataA, f.FiltroAggiuntivo, False, f.usaFiltriGenerali, "Articolo", False, "", "", 0, True, Nothing, Nothing, False, False, False, False)).Single(Function(x) CInt(x("IDScontrinoTServer")) = CInt(sc))
        Assert.Equal(-1D, CDec(r("Qta")))
        Assert.Equal(-100D, CDec(r("QtaXPrezzo")))
        ' The cost taken off is the line's CostoAn of 40 for the single piece.
        Assert.Equal(-40D, CDec(r("QtaXCosto")))
    End Sub

    <Fact>
    Public Sub J132_sold_articles_report_sums_the_sales_of_the_period()
        ' Five pieces loaded and two sold leave 3 available.
        PackingList(5)
        Vendita(2)
        Dim f As New frmStampaArticoliScontrini
        ' Ticking dtaDaData makes the dialog pass a start date for the period.
        Conferma(f, Sub() Ctl(Of Janus.Windows.CalendarCombo.CalendarCombo)(f, "dtaDaData").Checked = True)
        Dim r As DataRow = Riga(Report(Sub(v) v.avvia(f.NomeStampa, f.IDNegozio, "", "", f.dataDa, f.dataA, f.FiltroAggiuntivo, False, f.usaFiltriGenerali, "Articolo", False, "", "", 0, True, Nothing, f.Ordinato, False, False, False, False)))
        Assert.Equal(2D, CDec(r("Venduto")))
        Assert.Equal(3D, CDec(r("Disponibilita")))
    End Sub

    <Fact>
    Public Sub J133_transfers_report_lists_the_notes_received()
        ' A second shop is the note's destination. Its code is fresh, so only this note leads to
        ' it.
        Dim a_ As String = Codice()
        Sql("INSERT INTO Negozio (IDNegozio, Descrizione) VALUES (@p0, 'Destinazione')", a_)
        ' saved as Bolle > Nuovo saves it: numbered in this year, for the season 24A
        Dim tr As New TrasferimentoManager.Trasferimento(New List(Of Threading.Thread), n, 7, Today.Year.ToString, Today, "Negozio", IDNegozioDestinazione:=a_, DescrizioneDestinazione:="Destinazione",
                                                         Causale:="TRA", AnnoStagione:="24", Stagione:="A")
        ' One line: 4 pieces of the class's variant at 100, amount 400.
        tr.InserisciRiga(id, 100D, 4D, 0D, 0D, 400D, AnnoArticolo:="24", StagioneArticolo:="A")
        tr.Salva("SERVER", Now)
        ' 'Stampa solo causale' left as saved: empty, every causale
        Dim f As New frmStampaBolleNegozio(Nothing, Nothing)
        Conferma(f)
        ' The dialog's year is the season of the note saved above.
        Assert.Equal("24", f.Anno)
        Dim r As DataRow = Riga(Report(Sub(v) v.avvia(f.NomeStampa, f.IDNegozio, f.Anno, f.Stagione, f.dataDa, f.dataA, f.FiltroAggiuntivo, False, f.usaFiltriGenerali, "Articolo", False, "", "", 0, True, Nothing, Nothing, False, False, False, False)))
        Assert.Equal(4D, CDec(r("Quantita")))
        ' The row carries the destination shop's id.
        Assert.Equal(a_, r("IDNegozioDestinazione"))
    End Sub

    <Fact>
    Public Sub J134_stock_report_shows_what_the_shop_holds()
        ' Five pieces loaded and two sold. The report gives TotDisponibilita 5 next to TotVenduto
        ' 2.
        PackingList(5)
        Vendita(2)
        Dim f As New frmStampaGiacenzaClient
        Conferma(f)
        Dim r As DataRow = Riga(Report(Sub(v) v.avvia(f.NomeStampa, f.IDNegozio, "", "", "", "", f.FiltriAggiuntivi, f.conTagliaColore, f.UsaFiltri, "Articolo", False, "", "", 0, True, Nothing, Nothing, False, False, False, False)))
        Assert.Equal(5D, CDec(r("TotDisponibilita")))
        Assert.Equal(2D, CDec(r("TotVenduto")))
    End Sub

    <Fact>
    Public Sub J135_inventory_report_values_the_stock_at_the_date()
        PackingList(5)
        Vendita(2)
        ' A second article is adjusted by 3 pieces. Its value at cost is checked below.
        Dim rettificato As String = Rettifica(3)
        Dim f As New frmStampaInventario
        ' The dialog asks whether to print at the date. Messaggi answers Si, and the returned
        ' texts must include that question.
        Assert.Contains(Conferma(f), Function(m) m.StartsWith("Hai richiesto la Stampa ALLA DATA"))
        ' This report takes TipoStampa, not NomeStampa, and its dates are read from the dialog's
        ' date fields.
        Dim righe As DataRow() = Report(Sub(v) v.avvia(f.TipoStampa, f.IDNegozio, f.Anno, f.Stagione, Giorno(f, "dtaDaData"), Giorno(f, "dtaAData"), f.FiltroAggiuntivo, False, f.usaFiltriGenerali, "Articolo", f.StampaStagionale, "", "", 0, True, f.RaggruppaPer, f.Ordinamento, False, False, False, False))
        ' Giac 3 is the 5 loaded less the 2 sold, counted up to the start of the date.
        Assert.Equal(3D, CDec(Riga(righe)("Giac")))
        ' the adjusted pieces valued at their cost: 3 x 12,50
        Assert.Equal(37.5D, CDec(righe.Single(Function(x) CStr(x("Articolo")) = rettificato)("GiacCosto")))
    End Sub

    <Fact>
    Public Sub J136_movements_report_lists_the_kinds_chosen()
        PackingList(5)
        Vendita(2)
        Dim f As New frmStampaMovimentiArticoli
        ' Sales are ticked, so the sale's unload is among the kinds listed.
        Conferma(f, Sub() Ctl(Of CheckBox)(f, "chkVendita").Checked = True)
        ' The kinds and options go to avvia as one string, in a fixed order, joined by ';'.
        Dim r As DataRow = Riga(Report(Sub(v) v.avvia("StoricoMovimenti", f.IDNegozio, "", "", Giorno(f, "dtaDaData"), Giorno(f, "dtaAData"), f.Vendite & ";" & f.Reso & ";" & f.Omaggio & ";" & f.PackingList & ";" & f.Carico & ";" & f.Scarico & ";" & f.Rettifiche & ";" & f.raggruppaPerData & ";" & f.Ordinamento, False, f.usaFiltriGenerali, f.TipoStampa, False, "", "", 0, True, Nothing, Nothing, False, False, False, False)))
        ' The sale of 2 appears as an unload of -2, from a receipt.
        Assert.Equal(-2D, CDec(r("Quantita")))
        Assert.Equal("Scontrino", r("TipoDocumento"))
    End Sub

    <Fact>
    Public Sub J137_adjustments_report_lists_the_adjustment_lines()
        ' Both ids come from the program's counters, so the rows written here by SQL take numbers
        ' the program will not give again.
        Dim m, mov As Long
        Using cn As Common.DbConnection = SQLDatabase.getNewOpenConnection
            m = ContatoreManager.getInstance.getLngContatore(cn, "MoMaT")
            mov = ContatoreManager.getInstance.getLngContatore(cn, "Movimento")
        End Using
        Sql("INSERT INTO MOMAT (IDMOMAT, Data, NumeroMovimento, IDNegozio, Note1) VALUES (@p0, GETDATE(), 'R1', @p1, 'Conta')", m, n)
        ' CodiceDocumento holds the MOMAT id as text, and TipoDocumento 'Rettifica' ties the load
        ' of 6 pieces to that adjustment header.
        Sql("INSERT INTO Movimento (IDMovimento, IDNegozio, IDArticolo, Quantita, Data, TipoMovimento, CodiceDocumento, TipoDocumento, Costo, Anno, Stagione) " &
            "VALUES (@p0, @p1, @p2, 6, GETDATE(), 'Carico', @p3, 'Rettifica', 40, '24', 'A')", mov, n, id, CStr(m))
        Dim f As New frmStampaMoMa
        Conferma(f)
        Dim r As DataRow = Riga(Report(Sub(v) v.avvia(f.NomeStampa, f.IDNegozio, f.Anno, f.Stagione, f.dataDa, f.dataA, f.FiltroAggiuntivo, False, f.usaFiltriGenerali, "Articolo", False, "", "", 0, True, Nothing, Nothing, False, False, False, False)), "CodArticolo")
        Assert.Equal(6D, CDec(r("TotCapi")))
        Assert.Equal("R1", r("NumeroMovimento"))
    End Sub

    <Fact>
    Public Sub J138_ordered_loaded_report_shows_what_is_missing()
        ' Seven ordered and five loaded leave 2 missing.
        Ordine(7)
        PackingList(5)
        Dim f As New frmStampaOrdinatoCaricato
        Conferma(f)
        Dim r As DataRow = Riga(Report(Sub(v) v.avvia(f.NomeStampa, f.IDNegozio, f.Anno, f.Stagione, f.dataDa, f.dataA, f.FiltriAggiuntivi, False, f.UsaFiltri, "Articolo", False, "", "", 0, True, Nothing, Nothing, False, False, False, False)))
        Assert.Equal(7D, CDec(r("TotOrdinato")))
        Assert.Equal(5D, CDec(r("TotCaricato")))
        Assert.Equal(2D, CDec(r("Mancante")))
    End Sub

    <Fact>
    Public Sub J139_stock_across_shops_gives_each_shop_its_column()
        ' Five loaded and two sold leave 3 in stock.
        PackingList(5)
        Vendita(2)
        Dim f As New frmStampaGiacenzeNegozi
        Conferma(f)
        ' The end date comes from the dialog. The zero-articles option travels as text in the
        ' filter position, and the detail box's state is read straight from the control.
        Dim r As DataRow = Riga(Report(Sub(v) v.avvia("GiacenzaNegozi", f.IDNegozio, "", "", "", f.AData, f.mostraArticoliAzero.ToString, Ctl(Of CheckBox)(f, "chkDettaglio").Checked, f.usaFiltriGenerali, f.DettaglioFinoA, False, "", "", 0, True, f.RaggruppaPer, f.OrdinaPer, False, False, False, False)))
        ' Giacenza1 is the column of the first shop, the only one selected. Totale adds up the
        ' shops' columns.
        Assert.Equal(3D, CDec(r("Giacenza1")))
        Assert.Equal(3D, CDec(r("Totale")))
    End Sub

    <Fact>
    Public Sub J140_shops_summary_shows_loaded_sold_and_available()
        PackingList(5)
        Vendita(2)
        ' Nine pieces of a second article are adjusted. The value asserted below follows from
        ' them.
        Dim rettificato As String = Rettifica(9)
        Dim f As New frmStampaRiepilogoNegozi
        Conferma(f)
        ' The summary option goes as text, and the detail box is read from the control.
        Dim righe As DataRow() = Report(Sub(v) v.avvia("RiepilogoNegozi", f.IDNegozio, f.Anno, f.Stagione, f.dataDa, f.dataA, f.stampaRiepilogativa.ToString, Ctl(Of CheckBox)(f, "chkDettaglio").Checked, f.usaFiltriGenerali, f.DettaglioFinoA, False, "", "", 0, True, f.RaggruppaPer, f.OrdinaPer, False, False, False, False))
        Dim r As DataRow = Riga(righe)
        Assert.Equal(5D, CDec(r("PackingList")))
        Assert.Equal(2D, CDec(r("Venduto")))
        Assert.Equal(5D, CDec(r("Disponibilita")))
        ' the adjusted pieces valued at their cost: 9 x 12,50
        Assert.Equal(112.5D, CDec(righe.Single(Function(x) CStr(x("Articolo")) = rettificato)("DisponibilitaCostoImponibile")))
    End Sub

    <Fact>
    Public Sub J141_best_sellers_by_shop_compares_with_the_reference_shop()
        PackingList(5)
        Vendita(2)
        Dim f As New frmStampaPiuVendutoNegozi
        ' The reference shop is the first in the list. With only this shop listed, the reference
        ' is the shop itself, so both columns show 2.
        Conferma(f, Sub() Ctl(Of Janus.Windows.GridEX.EditControls.MultiColumnCombo)(f, "cmbNegozioRif").SelectedIndex = 0)
        Dim r As DataRow = Riga(Report(Sub(v) v.avvia("PiuVendutoNegozi", f.IDNegozio, "", "", f.dataDa, f.dataA, f.venduto.ToString & ";" & f.ordinamento & ";" & f.decrescente.ToString & ";" & f.negozioRiferimento.ToString, f.dettaglioTgColore, f.usaFiltriGenerali, "Articolo", False, "", "", f.numeroRighe, True, Nothing, Nothing, False, False, False, False)))
        Assert.Equal(2D, CDec(r("Venduto")))
        Assert.Equal(2D, CDec(r("VendutoRif")))
    End Sub

    <Fact>
    Public Sub J142_best_sellers_report_ranks_the_sold_articles()
        PackingList(5)
        Vendita(2)
        Dim f As New frmStampaStatisticaPiuVenduto
        Conferma(f)
        ' This dialog names its shop, dates and row limit differently from the others. The three
        ' options are joined by ';'.
        Dim r As DataRow = Riga(Report(Sub(v) v.avvia("StatisticaPiuVenduto", f.negozio, f.Anno, f.Stagione, f.dataDA, f.dataA, f.venduto.ToString & ";" & f.ordinamento & ";" & f.decrescente.ToString, f.dettaglioTgColore, f.usaFiltriGenerali, "Articolo", f.StampaStagionale, "", "", f.NumeroMassimoRigaPerNegozio, True, Nothing, Nothing, False, False, False, False)))
        Assert.Equal(2D, CDec(r("Venduto")))
        ' two pieces at 100 with VAT 22% included: 200 / 1,22
        Assert.Equal(163.9344D, CDec(r("VendutoPrezzoImponibile")))
    End Sub

    <Fact>
    Public Sub J143_sales_per_card_lists_the_cards_purchases()
        ' A new card in the 'NEGOZIO' circuit, the circuit Vendita writes in its promo row.
        Dim card As String = Codice()
        Sql("INSERT INTO Fidelity (CodiceCard, CodiceCircuito, Stato, RagioneSociale) VALUES (@p0, 'NEGOZIO', 1, 'Cliente card')", card)
        ' Two pieces at 90, paid with that card.
        Vendita(2, 90, card)
        Dim f As New frmStampaVenditeCard(Nothing, Nothing)
        ' The card is ticked in the client grid; without a ticked client the dialog refuses OK.
        Conferma(f, Sub() Ctl(Of Janus.Windows.GridEX.GridEX)(f, "grdClienti").GetRows.Single(Function(g) CStr(g.Cells("Codice").Value) = card).IsChecked = True)
        ' The ticked cards take the place of the shops in avvia.
        Dim r As DataRow = Riga(Report(Sub(v) v.avvia("VenditeCard", f.Cards, "", "", f.dataDa, f.dataA, "", Ctl(Of CheckBox)(f, "chkDettaglio").Checked, f.usaFiltriGenerali, f.DettaglioFinoA, False, "", "", 0, True, f.RaggruppaPer, f.OrdinaPer, False, False, False, False)))
        Assert.Equal(2D, CDec(r("Qta")))
        Assert.Equal(card, r("CodiceCard"))
    End Sub

    <Fact>
    Public Sub J144_sales_in_period_report_shows_the_periods_sales()
        PackingList(5)
        Vendita(2)
        Dim f As New frmStampaStatisticaStagioneNelPeriodo
        Conferma(f)
        ' Two periods are passed: DaData to AData, and PeriodoDaData to PeriodoAData, as yyyyMMdd.
        ' The second and third fields of the option string are fixed as "0", "False" and "False".
        Dim r As DataRow = Riga(Report(Sub(v) v.avvia("StagioneNelPeriodo", f.IDNegozio, f.Anno, f.Stagione, f.DaData.ToString("yyyyMMdd"), f.AData.ToString("yyyyMMdd"), f.TipoCosto & ";" & "0" & ";" & "False" & ";" & "False" & ";" & f.TipoRiepilogo & ";" & f.LayoutOrizzontale, f.conTagliaColore, f.usaFiltriGenerali, f.DettaglioFinoA, f.StampaStagionale, f.PeriodoDaData.ToString("yyyyMMdd"), f.PeriodoAData.ToString("yyyyMMdd"), 0, True, f.RaggruppaPer, f.OrdinaPer, f.NascondiImportoInVendutoNelPeriodo, f.NascondiValoreInVendutoNelPeriodo, f.StampaSoloArticoliVendutiNelPeriodo, f.VisualizzaDisponibilitaInVendutoNelPeriodo)))
        Assert.Equal(2D, CDec(r("Venduto")))
    End Sub

    <Fact>
    Public Sub J145_season_sales_report_shows_loaded_and_sold()
        PackingList(5)
        Vendita(2)
        Dim f As New frmStampaStatisticaStagione
        Conferma(f)
        ' The options go as one string joined by ';'. The dates come from the dialog's date
        ' fields.
        Dim r As DataRow = Riga(Report(Sub(v) v.avvia("StatisticaStagione", f.IDNegozio, f.Anno, f.Stagione, Giorno(f, "dtaDaData"), Giorno(f, "dtaAData"), f.TipoCosto & ";" & f.ScortaMinima & ";" & f.StampaConIva & ";" & f.StampaConPrezzoDiVendita & ";" & f.TipoRiepilogo, f.conTagliaColore, f.usaFiltriGenerali, f.DettaglioFinoA, f.StampaStagionale, "", "", 0, f.TipoPercentuale, f.RaggruppaPer, f.OrdinaPer, False, False, False, False)))
        Assert.Equal(2D, CDec(r("Venduto")))
    End Sub

    <Fact>
    Public Sub J146_markdown_report_lists_sales_below_list_price()
        ' Two pieces sold at 60, below the list price of 100.
        Vendita(2, 60)
        Dim f As New frmStampaSvendite
        Conferma(f)
        Dim r As DataRow = Riga(Report(Sub(v) v.avvia("Svendite", f.IDNegozio, "", "", f.dataDa, f.dataA, "", f.conTagliaColore, f.usaFiltriGenerali, f.DettaglioFinoA, False, "", "", 0, True, f.RaggruppaPer, f.OrdinaPer, False, False, False, False)))
        Assert.Equal(2D, CDec(r("Venduto")))
    End Sub

    <Fact>
    Public Sub J147_discounted_articles_report_lists_the_discounted_sales()
        ' Two pieces sold at 70, a discount of 30 a piece.
        Vendita(2, 70)
        Dim f As New frmStampaArticoliScontati
        Conferma(f)
        ' The eleven options are joined by ';' in the order shown.
        Dim r As DataRow = Riga(Report(Sub(v) v.avvia("ArticoliScontati", f.IDNegozio, "", "", f.dataDa, f.dataA, f.raggruppaPerOperatore.ToString & ";" & f.EscludiDeduzioneTotale.ToString & ";" & f.QuantitaPerCompleto.ToString & ";" & f.ConsideraSoloArticoliScontati.ToString & ";" & f.ScontoMinimo.ToString & ";" & f.MostraSconto.ToString & ";" & f.raggruppaPerSconto.ToString & ";" & f.TipoCosto & ";" & f.escludiResiDaOperatore.ToString & ";" & f.ConsideraSoloPromozioni.ToString & ";" & f.StampaOrizzontale.ToString, f.conTagliaColore, f.usaFiltriGenerali, f.DettaglioFinoA, False, "", "", 0, True, f.RaggruppaPer, f.OrdinaPer, False, False, False, False)))
        Assert.Equal(2D, CDec(r("Qta")))
    End Sub

    <Fact>
    Public Sub J148_ordered_loaded_sold_report_follows_the_article()
        ' Seven ordered, five loaded, two sold.
        Ordine(7)
        PackingList(5)
        Vendita(2)
        Dim f As New frmStampaOrdinatoCaricatoVenduto
        Conferma(f)
        Dim r As DataRow = Riga(Report(Sub(v) v.avvia("OrdinatoCaricatoVenduto", f.IDNegozio, f.Anno, f.Stagione, Giorno(f, "dtaDaData"), Giorno(f, "dtaAData"), f.valorizzaPer & ";" & f.TipoCosto & ";" & f.StampaSoloOrdinato & ";" & Ctl(Of CheckBox)(f, "chkStampaImportoIvaInclusa").Checked, Ctl(Of CheckBox)(f, "chkDettaglio").Checked, f.usaFiltriGenerali, f.DettaglioFinoA, f.StampaStagionale, "", "", 0, f.TipoPercentuale, f.RaggruppaPer, f.OrdinaPer, False, False, False, False)))
        Assert.Equal(7D, CDec(r("Ordinato")))
        Assert.Equal(2D, CDec(r("Venduto")))
        ' 200 / 1,22 = 163,93442…, shown to four decimals.
        Assert.Equal(163.9344D, CDec(r("VendutoPrezzoImponibile")))
    End Sub

    ' Printed at a date (not by season), the report counts the orders placed during that day.
    <Fact>
    Public Sub J148_ordered_loaded_sold_report_counts_the_orders_of_its_last_day()
        ' The order is placed now (giorni 0), on the report's last day, not the day before.
        Ordine(7, 0)
        Dim f As New frmStampaOrdinatoCaricatoVenduto
        Conferma(f, Sub()
                        ' The complete print prints at a date rather than by season. The end date
                        ' is today, so the order placed now falls on the last day.
                        Ctl(Of Janus.Windows.EditControls.UIRadioButton)(f, "optStampaCompleta").Checked = True
                        Ctl(Of Janus.Windows.CalendarCombo.CalendarCombo)(f, "dtaAData").Value = Today
                    End Sub)
        ' This proves the dialog really prints at a date.
        Assert.False(f.StampaStagionale)
        Dim r As DataRow = Riga(Report(Sub(v) v.avvia("OrdinatoCaricatoVenduto", f.IDNegozio, f.Anno, f.Stagione, Giorno(f, "dtaDaData"), Giorno(f, "dtaAData"), f.valorizzaPer & ";" & f.TipoCosto & ";" & f.StampaSoloOrdinato & ";" & Ctl(Of CheckBox)(f, "chkStampaImportoIvaInclusa").Checked, Ctl(Of CheckBox)(f, "chkDettaglio").Checked, f.usaFiltriGenerali, f.DettaglioFinoA, f.StampaStagionale, "", "", 0, f.TipoPercentuale, f.RaggruppaPer, f.OrdinaPer, False, False, False, False)))
        Assert.Equal(7D, CDec(r("Ordinato")))
    End Sub

    <Fact>
    Public Sub J149_sizes_report_splits_loaded_and_sold_by_size()
        ' A size group of its own, listing S, M and L.
        Dim gruppo As String = Codice()
        Sql("INSERT INTO GruppiTaglie (NomeGruppo, Taglie) VALUES (@p0, 'S,M,L')", gruppo)
        PackingList(5)
        Vendita(2)
        Dim f As New frmStampaStatisticaGruppiTaglie
        Conferma(f, Sub() Ctl(Of Janus.Windows.EditControls.UIComboBox)(f, "cmbGruppoTaglie").SelectedValue = gruppo)
        Dim r As DataRow = Riga(Report(Sub(v) v.avvia("StatisticaTaglie", f.IDNegozio, f.Anno, f.Stagione, Giorno(f, "dtaDaData"), Giorno(f, "dtaAData"), f.DatiGruppoTaglia, False, f.usaFiltriGenerali, f.DettaglioFinoA, f.StampaStagionale, "", "", 0, True, Nothing, Nothing, False, False, False, False)))
        ' M is the group's second size, so its loaded pieces are in tg02c and its sold pieces in
        ' tg02v.
        Assert.Equal(5D, CDec(r("tg02c")))
        Assert.Equal(2D, CDec(r("tg02v")))
    End Sub

    <Fact>
    Public Sub J150_comparative_sales_sets_the_two_periods_side_by_side()
        Vendita(2)
        Dim f As New frmStampaVendutoComparativa
        ' The period starts seven days back, so yesterday's sale falls inside it.
        Conferma(f, Sub() Ctl(Of Janus.Windows.CalendarCombo.CalendarCombo)(f, "dtaDaData").Value = Today.AddDays(-7))
        ' A start date is passed only when its box is checked; otherwise the value is Nothing. The
        ' same holds for the previous period below.
        Dim daPeriodo As String = If(Ctl(Of Janus.Windows.CalendarCombo.CalendarCombo)(f, "dtaDaData").Checked, Giorno(f, "dtaDaData"), Nothing)
        Dim daPrecedente As String = If(Ctl(Of Janus.Windows.CalendarCombo.CalendarCombo)(f, "dtaDaDataPrecedente").Checked, Giorno(f, "dtaDaDataPrecedente"), Nothing)
        Dim r As DataRow = Riga(Report(Sub(v) v.avvia("VendutoComparativa", f.IDNegozio, f.Anno, f.Stagione, daPeriodo, Giorno(f, "dtaAData"), f.AnnoPrecedente & ";" & f.StagionePrecedente & ";" & f.StampaScontiPerFascia & ";" & CInt(f.Continuativi), f.conTagliaColore, f.usaFiltriGenerali, f.DettaglioFinoA, False, daPrecedente, Giorno(f, "dtaADataPrecedente"), 0, True, f.RaggruppaPer, f.OrdinaPer, False, False, False, False)))
        ' Venduto1 is the current period's column.
        Assert.Equal(2D, CDec(r("Venduto1")))
    End Sub

    <Fact>
    Public Sub J151_article_situation_report_follows_the_article()
        ' The sketch must exist before the report reads the folder.
        Figurino()
        PackingList(5)
        Vendita(2)
        Dim f As New frmStampaStatisticaArticolo
        Conferma(f)
        Dim r As DataRow = Riga(Report(Sub(v) v.avvia("StatisticaArticolo", f.IDNegozio, f.Anno, f.Stagione, Giorno(f, "dtaDaData"), Giorno(f, "dtaAData"), f.StampaSoloFigurini & ";" & f.StampaOrdinato & ";" & f.TipoRiepilogo & ";" & f.ordinamentoDati & ";" & f.decrescente.ToString, False, f.usaFiltriGenerali, "Articolo", f.StampaStagionale, "", "", 0, True, f.RaggruppaPer, f.OrdinaPer, False, False, False, False)))
        Assert.Equal(2D, CDec(r("Venduto")))
    End Sub

    ' An article whose code holds an apostrophe gets its sketch too.
    <Fact>
    Public Sub J151_article_situation_report_shows_the_sketch_of_a_code_with_an_apostrophe()
        ' The code begins with "D'", so it holds an apostrophe.
        Dim b As String = "D'" & Codice()
        Sql("INSERT INTO Articolo (IDArticolo, Articolo, Taglia, Colore, Descrizione, Marchio, Gruppo, Famiglia, Fascia, Reparto, Anno, Stagione, Costo, Prezzo, Prezzo1, Prezzo2, Prezzo3, Prezzo4, Prezzo5, Stato) VALUES (@p0 + 'M01', @p0, 'M', '01', 'Art ' + @p0, 'MR', '', '', '', '', '24', 'A', 40, 100, 100, 100, 100, 100, 100, 'Visibile')", b)
        ' Four pieces loaded for the new variant, so the article has stock to show.
        Call New MovimentiManager().nuovo(New MovimentiManager.Movimento(n, b & "M01", 4, Now.AddDays(-1), MovimentiManager.Movimento.TipoDocumentoEnum.PackingList, "1", 100, 40, 22, "A", "24", 0, 1, 0), MovimentiManager.TipoChiamante.Server)
        ' The sketch file is named after the code with the apostrophe.
        Figurino(b)
        Dim f As New frmStampaStatisticaArticolo
        Conferma(f)
        Dim r As DataRow = Report(Sub(v) v.avvia("StatisticaArticolo", f.IDNegozio, f.Anno, f.Stagione, Giorno(f, "dtaDaData"), Giorno(f, "dtaAData"), f.StampaSoloFigurini & ";" & f.StampaOrdinato & ";" & f.TipoRiepilogo & ";" & f.ordinamentoDati & ";" & f.decrescente.ToString, False, f.usaFiltriGenerali, "Articolo", f.StampaStagionale, "", "", 0, True, f.RaggruppaPer, f.OrdinaPer, False, False, False, False)).Single(Function(x) CStr(x("Articolo")) = b)
        ' Logo holds the file's bytes.
        Assert.Equal(New Byte() {1, 2, 3}, CType(r("Logo"), Byte()))
    End Sub

    <Fact>
    Public Sub J152_articles_report_shows_the_articles_sketch()
        Figurino()
        Dim f As New frmStampaFiguriniArticoli
        Conferma(f)
        ' No shop is passed. The figurini option goes as text.
        Dim r As DataRow = Riga(Report(Sub(v) v.avvia("FiguriniArticoli", Nothing, "", "", "", "", CStr(f.SoloConFigurini), False, f.usaFiltriGenerali, "Articolo", False, "", "", 0, True, f.RaggruppaPer, Nothing, False, False, False, False)))
        Assert.Equal("Art " & a, r("Descrizione"))
        ' This report names its image column "logo".
        Assert.Equal(New Byte() {1, 2, 3}, CType(r("logo"), Byte()))
    End Sub

    ' Impostazioni > Filtri Stampe: the brands ticked are the ones the reports keep; with the exclusions on,
    ' the brands ticked there are left out.
    <Fact>
    Public Sub General_filters_keep_the_ticked_codes_and_leave_out_the_excluded()
        ' Two brand codes: "Q" and four hex digits of a GUID.
        Dim marchio As String = "Q" & Guid.NewGuid.ToString("N").Substring(0, 4), altro As String = "Q" & Guid.NewGuid.ToString("N").Substring(0, 4)
        Dim b As String = Codice()
        ' The class's article gets one brand; a second article, b, gets the other. Both are then
        ' loaded.
        Sql("UPDATE Articolo SET Marchio = @p0 WHERE IDArticolo = @p1", marchio, id)
        Sql("INSERT INTO Articolo (IDArticolo, Articolo, Taglia, Colore, Descrizione, Marchio, Gruppo, Famiglia, Fascia, Reparto, Anno, Stagione, Costo, Prezzo, Prezzo1, Prezzo2, Prezzo3, Prezzo4, Prezzo5, Stato) VALUES (@p0 + 'M01', @p0, 'M', '01', 'Art ' + @p0, @p1, '', '', '', '', '24', 'A', 40, 100, 100, 100, 100, 100, 100, 'Visibile')", b, altro)
        For Each m As String In {marchio, altro}
            Sql("INSERT INTO Desvar (Chiave, Codice, Descrizione) VALUES ('MAR', @p0, 'Marchio ' + @p0)", m)
        Next
        PackingList(5)
        Call New MovimentiManager().nuovo(New MovimentiManager.Movimento(n, b & "M01", 4, Now.AddDays(-1), MovimentiManager.Movimento.TipoDocumentoEnum.PackingList, "1", 100, 40, 22, "A", "24", 0, 1, 0), MovimentiManager.TipoChiamante.Server)
        ' Ticks or unticks, in the named grid, the row whose Codice matches.
        Dim spunta = Sub(f As Form, griglia As String, codice As String, valore As Boolean) Ctl(Of Janus.Windows.GridEX.GridEX)(f, griglia).GetRows.Single(Function(g) CStr(g.Cells("Codice").Value) = codice).IsChecked = valore
        ' Runs the shop summary with the general filters on and returns the codes of the articles
        ' it lists.
        Dim articoli = Function() (From r In Report(Sub(v) v.avvia("RiepilogoNegozi", New List(Of String) From {n}, "", "", "", "", "False", False, True, "Articolo", False, "", "", 0, True, "", "Codice", False, False, False, False)) Select CStr(r("Articolo"))).ToArray

        ' The ribbon shows the filter modeless; OK writes it.
        Dim filtra = Sub(imposta As Action(Of Form))
                         ' The filter form is shown modeless, the way the ribbon shows it.
                         Dim filtro As New frmFiltroGenerale
                         filtro.Show()
                         imposta(filtro)
                         Ctl(Of Button)(filtro, "btnConferma").PerformClick()
                         ' OK sets DialogResult to OK.
                         Assert.Equal(DialogResult.OK, filtro.DialogResult)
                     End Sub
        ' With only the first brand ticked, only the class's article is kept.
        filtra(Sub(f) spunta(f, "grdMarchio", marchio, True))
        Assert.Equal({a}, articoli())

        ' The brand is unticked in the keep grid and ticked in the exclusion grid. With the
        ' exclusions on, it is left out.
        filtra(Sub(f)
                   spunta(f, "grdMarchio", marchio, False)
                   spunta(f, "grdEscludiMarchio", marchio, True)
                   Ctl(Of CheckBox)(f, "chkAttivaEsclusioni").Checked = True
               End Sub)
        ' Left out is the class's article; only b remains.
        Assert.Equal({b}, articoli())
    End Sub

    ' Stampe > Analisi: the query kept in DesVar (QryAnalisi) runs with the value typed for its parameter (QryParametri).
    <Fact>
    Public Sub J153_analysis_query_runs_with_the_value_typed()
        Dim q As String = Codice()
        ' The query named after the fresh code reads @Art.
        Sql("INSERT INTO Desvar (Chiave, Codice, Descrizione, Note) VALUES ('QryAnalisi', @p0, 'Analisi ' + @p0, 'SELECT Articolo, Descrizione FROM Articolo WHERE Articolo = @Art')", q)
        ' The parameter row is keyed by the same code, tying @Art to the query.
        Sql("INSERT INTO Desvar (Chiave, Codice, Descrizione, Note) VALUES ('QryParametri', @p0, 'Parametro', 'TESTO|Articolo|@Art')", q)
        Using contenitore As New Form
            ' The analysis view is loaded in the main window, inside the host form.
            Dim principale As frmDorvoRio = ConVistaAnalisi(contenitore)
            Dim v As viewBase = principale.objCurrentView.myView
            Dim scelta = Ctl(Of Janus.Windows.EditControls.UIComboBox)(v, "cmbScelta")
            ' The query is chosen by its description, "Analisi " plus the code.
            scelta.SelectedIndex = Enumerable.Range(0, scelta.Items.Count).Single(Function(i) scelta.Items(i).Text = "Analisi " & q)
            ' The value typed is the class's article code.
            Ctl(Of Control)(v, "filtroTesto").Text = a
            Ctl(Of Button)(v, "filtroApplica").PerformClick()
            ' The grid's table must hold exactly one row: the article whose code was typed.
            Dim r As DataRow = CType(Ctl(Of Janus.Windows.GridEX.GridEX)(v, "grdDati").DataSource, DataTable).Rows.Cast(Of DataRow).Single
            Assert.Equal(a, r("Articolo"))
        End Using
    End Sub

    ' A report dialog keeps OK from going on until its required choice is made, and says which.
    <Fact>
    Public Sub Report_dialogs_refuse_ok_without_their_required_choice()
        ' No shop selected.
        Call New NegoziManager().setSelezionati(New List(Of String))
        Dim rifiuta = Sub(f As Form, messaggio As String)
                          Dim esito As DialogResult
                          ' The only message is the expected one, and the dialog does not end with
                          ' OK.
                          Assert.Equal({messaggio}, Messaggi(Sub() esito = f.ShowDialog(), f))
                          Assert.NotEqual(DialogResult.OK, esito)
                      End Sub
        ' No shop selected.
        rifiuta(New frmStampaOrdini, "Selezionare prima almeno un negozio")
        ' No client ticked.
        rifiuta(New frmStampaVenditeCard(Nothing, Nothing), "Selezionare prima almeno un cliente")
        ' No size group chosen.
        rifiuta(New frmStampaStatisticaGruppiTaglie, "Selezionare un gruppo taglie.")
    End Sub

    ' A report dialog's OK with no shop checked only says so: the view open in the main window stays loaded.
    <Fact>
    Public Sub Report_dialogs_without_a_shop_leave_the_main_windows_view_open()
        ' No shop selected.
        Call New NegoziManager().setSelezionati(New List(Of String))
        Using contenitore As New Form
            Dim principale As frmDorvoRio = ConVistaAnalisi(contenitore)
            For Each f As Form In {New frmStampaStatisticaArticolo, New frmStampaInventario}
                Dim esito As DialogResult
                ' Each dialog says only that no shop is selected, and it is left without OK.
                Assert.Equal({"Nessun negozio selezionato!"}, Messaggi(Sub() esito = f.ShowDialog(), f))
                Assert.NotEqual(DialogResult.OK, esito)
                ' The view loaded in the main window is still there after each refusal.
                Assert.NotNull(principale.objCurrentView.myView)
            Next
        End Using
    End Sub

    ' Stampe > Bolla: choosing a recipient leaves in the list the sender's notes to that recipient.
    <Fact>
    Public Sub Delivery_note_dialog_lists_the_notes_of_the_recipient_chosen()
        Dim d As String = Codice()
        Sql("INSERT INTO Negozio (IDNegozio, Descrizione) VALUES (@p0, 'Destinazione')", d)
        ' The note carries a recipient company name and a city.
        Dim tr As New TrasferimentoManager.Trasferimento(New List(Of Threading.Thread), n, 8, Today.Year.ToString, Today, "Negozio", RagSocialeDestinatario:="Rossi", IDNegozioDestinazione:=d,
                                                         DescrizioneDestinazione:="Destinazione", CittaDestinazione:="Roma", Causale:="TRA", AnnoStagione:="24", Stagione:="A")
        tr.InserisciRiga(id, 100D, 2D, 0D, 0D, 200D, AnnoArticolo:="24", StagioneArticolo:="A")
        tr.Salva("SERVER", Now)
        Using f As New frmStampaBolla
            f.Show()
            Dim destinatario = Ctl(Of Janus.Windows.GridEX.EditControls.MultiColumnCombo)(f, "cmbNegozioDestinazione")
            ' The combo's value ends with ";" and the destination shop id. The row is picked by
            ' that suffix.
            Dim riga As DataRow = CType(destinatario.DataSource, DataTable).Rows.Cast(Of DataRow).Single(Function(r) CStr(r("IDNegozioDestinazione")).EndsWith(";" & d))
            ' Choosing the recipient must show no message.
            Assert.Empty(Messaggi(Sub() destinatario.Value = riga("IDNegozioDestinazione")))
            Dim bolle As DataTable = CType(Ctl(Of Janus.Windows.GridEX.EditControls.MultiColumnCombo)(f, "cmbNumero").DataSource, DataTable)
            ' The numbers listed afterwards are exactly one note: the one to this recipient.
            Assert.Equal(d, CStr(bolle.Rows.Cast(Of DataRow).Single()("IDNegozioDestinazione")))
        End Using
    End Sub

    ' The delivery note printed from the transfers (dlgReport): its lines, at the detail the settings ask for.
    <Fact>
    Public Sub Delivery_note_print_shows_the_notes_lines()
        ' The transfer's header id comes from MagazzinoTests.Contatore. The shop is both sender
        ' and destination.
        Dim t As Object = MagazzinoTests.Contatore("TrasferimentoT")
        Sql("INSERT INTO TrasferimentoT (IDTrasferimentoTServer, IDNegozio, NumeroTrasferimentoNegozio, DataTrasferimentoNegozio, DescrizioneMittente, IDNegozioDestinazione, Causale) " &
            "VALUES (@p1, @p0, 9, GETDATE(), 'Negozio', @p0, 'TRA')", n, t)
        ' One line: 3 pieces at 100, amount 300.
        Sql("INSERT INTO TrasferimentoD (IDTrasferimentoDServer, IDTrasferimentoTServer, Riga, IDArticolo, Quantita, Prezzo, Importo) VALUES (@p2, @p0, 1, @p1, 3, 100, 300)", t, id, MagazzinoTests.Contatore("TrasferimentoD"))
        Dim d As New dlgReport
        ' The note is printed with "Taglia" as the detail level and the settings' sort order,
        ' without any message.
        Assert.Empty(Messaggi(Sub() d.caricaReportBolla(CInt(t), "Taglia", CFGManager.OrdinamentoStampaBolle, True)))
        Dim r As DataRow = Riga(Ctl(Of CrystalReportViewer)(d, "CrystalReportViewer1").ReportSource.Dati.Tables("comando").Select())
        Assert.Equal(3D, CDec(r("Quantita")))
        Assert.Equal(300D, CDec(r("Importo")))
        ' At the size detail the line shows its size, M.
        Assert.Equal("M", r("Taglia"))
    End Sub

End Class
