Imports System.Windows.Forms
Imports DorvoRio.Manager
Imports Xunit

' Discounts, promotions, fidelity and price lists, through their screens as the user drives them.
Public Class ScontiPromoTests

    <Fact>
    Public Sub J120_J121_price_band_discount_applied_and_promotions_loaded_from_file()
        MagazzinoTests.NuovoNegozio("SERVER")
        Dim art As String = "S" & Guid.NewGuid.ToString("N").Substring(0, 8)
        Dim ids As List(Of String) = MagazzinoTests.NuovoArticolo(art, "M", "L")
        Dim promoArticolo As Boolean = CFGManager.AbilitaPromoArticolo
        CFGManager.AbilitaPromoArticolo = True
        Dim v As viewGestioneSconti = Ribbon("Sconti")
        CFGManager.AbilitaPromoArticolo = promoArticolo
        Dim grd As Janus.Windows.GridEX.GridEX = Ctl(v, "grdArticoli")
        ' the articles filtered by code, 20% on the second band
        grd.RootTable.FilterCondition = New Janus.Windows.GridEX.GridEXFilterCondition(grd.RootTable.Columns("Articolo"), Janus.Windows.GridEX.ConditionOperator.Equal, art)
        Assert.Equal("Seleziona una fascia prezzo!", Risponde(Sub() Ctl(v, "btnSalva").PerformClick()).Single)
        Ctl(v, "Prezzo2").Checked = True
        Ctl(v, "Valore").Text = "150%"
        Assert.Equal("Sconto percentuale: immetti un valore tra 1 e 99!", Risponde(Sub() Ctl(v, "btnSalva").PerformClick()).Single)
        Ctl(v, "Valore").Text = "20%"
        Assert.Empty(Risponde(Sub() Ctl(v, "btnSalva").PerformClick()))
        For Each id As String In ids
            Assert.Equal(-0.2D, CDec(TestDb.Sql("SELECT Prezzo2 FROM Articolo WHERE IDArticolo = @p0", id)))
            Assert.Equal(25D, CDec(TestDb.Sql("SELECT Prezzo1 FROM Articolo WHERE IDArticolo = @p0", id)))
        Next

        ' J121: a promotion of two articles for the price of one, from its CSV file (first line a heading)
        Dim promo As String = "P" & Guid.NewGuid.ToString("N").Substring(0, 8)
        Dim csv As String = IO.Path.Combine(IO.Path.GetTempPath, promo & ".csv")
        IO.File.WriteAllLines(csv, {"Codice;Descrizione;Inizio;Fine;QtaVendita;QtaPromo;PrzVendita;PrzPromo;Articolo;Taglia;Colore;Anno;Stagione",
                                    promo & ";Prendi 2 paghi 1;01/01/2024;31/12/2030;2;1;25;0;" & art & ";M;BL;24;A",
                                    promo & ";Prendi 2 paghi 1;01/01/2024;31/12/2030;2;1;25;0;" & art & ";L;BL;24;A"})
        Dim msg As List(Of String) = Risponde(Sub() Comando(v, "cmdFilePromo"), FileScelto(csv), Conferma, Conferma)
        Assert.Equal("Caricamento file completato.", msg.Last)
        Dim idPromo As Integer = CInt(TestDb.Sql("SELECT ID FROM ArticoliPromoT WHERE Codice = @p0", promo))
        Assert.Equal(2, CInt(TestDb.Sql("SELECT COUNT(*) FROM ArticoliPromoD WHERE IDT = @p0 AND Articolo = @p1", idPromo, art)))
    End Sub

    ''' <summary>The size grid of an item (SelectArticolo, SelectTaglieColori): that quantity of the first colour in the size given, then OK.</summary>
    Friend Shared Function Quantita(ByVal taglia As String, ByVal qta As Integer) As Action(Of Form)
        Return Sub(f)
                   CType(Ctl(f, "grdTagliaColore"), DataGridView).Rows(0).Cells(taglia & "Sel").Value = qta
                   Clic("btnOK")(f)
               End Sub
    End Function

    ''' <summary>A variant of a jacket, written as the article screen writes it (group and family codes as long as the
    ''' register takes), with its stock row in the shop: the variants a promotion can take.</summary>
    Private Shared Sub Giacca(ByVal art As String, ByVal taglia As String, ByVal neg As String)
        Dim a As New ArticoliManager.Articolo(New ArticoliManager.BarcodeManager.Barcode(art & taglia), art, taglia, "BL", "Giacca", "CAPISPALLA", "GIACCHE123", "D", "", "", "", "", "R1", "", "",
                                              10D, 25D, ArticoliManager.Articolo.StatoArticolo.Visibile, ArticoliManager.Articolo.TipoArticolo.Intero, "24", "", "A", "MA", "",
                                              Nothing, Nothing, Nothing, Nothing, Nothing, "A", "", Now, ArticoliManager.Articolo.TipoModifica.Anagrafica)
        Assert.True(a.scriviDB(ArticoliManager.TipoGestione.Semplice, False, False, False))
        Call New GiacenzeManager().importa(a.IdArticolo, neg, 0, 0, 0, 0, 0, 0, 0, 0, 0, DBNull.Value, DBNull.Value, DBNull.Value)
    End Sub

    ''' <summary>A new promotion in the promotions view: two pieces for the price of one, at 25.00.</summary>
    Private Shared Sub PrendiDuePagaUno(ByVal v As viewArticoliPromo, ByVal codice As String)
        Risponde(Sub() Comando(v, "cmdNuovo"),
                 Sub(f)
                     Ctl(f, "edCodice").Text = codice
                     Ctl(f, "edDescrizione").Text = "Prendi 2 paghi 1"
                     Ctl(f, "edQtaVendita").Value = 2
                     Ctl(f, "edQtaPromo").Value = 1
                     Ctl(f, "edPrzVendita").Value = 25
                     Clic("btnOK")(f)
                 End Sub)
    End Sub

    ''' <summary>The article added to the current promotion, size L only, its season not taken from the article.</summary>
    Private Shared Sub AggiungiTagliaL(ByVal v As viewArticoliPromo, ByVal art As String)
        Risponde(Sub() Ctl(v, "btnAggiungiArticolo").PerformClick(),
                 Sub(f)
                     Ctl(f, "txtCodice").Text = art
                     Ctl(f, "chkUsaStagioneArticolo").Checked = False
                     Clic("btnOK")(f)
                 End Sub, Quantita("L", 1))
    End Sub

    <Fact>
    Public Sub J122_article_promotion_created_with_its_articles_and_shops_then_cancelled()
        Dim neg As String = MagazzinoTests.NuovoNegozio("SERVER")
        CFGManager.IDNegozio = "SERVER"
        CFGManager.StagioneCorrente = "AI2024"
        Dim art As String = "Q" & Guid.NewGuid.ToString("N").Substring(0, 8)
        ' the variants with stock in some shop are the ones a promotion can take
        Giacca(art, "M", neg)
        Giacca(art, "L", neg)
        Dim promo As String = "P" & Guid.NewGuid.ToString("N").Substring(0, 8)
        Dim v As viewArticoliPromo = Ribbon("PromoArticoli")

        ' a new promotion: two pieces for the price of one
        PrendiDuePagaUno(v, promo)
        Dim id As Integer = CInt(TestDb.Sql("SELECT ID FROM ArticoliPromoT WHERE Codice = @p0", promo))
        Assert.Equal(id.ToString, Ctl(v, "edID").Text)

        ' its articles, size L chosen, and the shops, all of them, saved
        AggiungiTagliaL(v, art)
        Assert.Equal("Dati correttamente salvati.", Risponde(Sub() Ctl(v, "btnOK").PerformClick(), Conferma).Single)
        Assert.Equal("L", TestDb.Sql("SELECT Taglia FROM ArticoliPromoD WHERE IDT = @p0 AND Articolo = @p1", id, art))
        ' the new line's defaults make no line of their own
        Assert.Equal(1, CInt(TestDb.Sql("SELECT COUNT(*) FROM ArticoliPromoD WHERE IDT = @p0", id)))
        Assert.Single(CType(Ctl(v, "gridRighe"), Janus.Windows.GridEX.GridEX).GetDataRows)
        Assert.True(CInt(TestDb.Sql("SELECT COUNT(*) FROM Accesso WHERE Tabella = 'PromoArticoli' AND Chiave = @p0 AND Accesso = 1", id)) > 0)
        ' saved again, the line read back is not added twice; removed and saved, it is cancelled
        Risponde(Sub() Ctl(v, "btnOK").PerformClick(), Conferma)
        Assert.Equal(1, CInt(TestDb.Sql("SELECT COUNT(*) FROM ArticoliPromoD WHERE IDT = @p0", id)))
        Risponde(Sub() Ctl(v, "btnRimuoviArticolo").PerformClick(), Clic("btnSi"))
        Risponde(Sub() Ctl(v, "btnOK").PerformClick(), Conferma)
        Assert.Equal(0, CInt(TestDb.Sql("SELECT COUNT(*) FROM ArticoliPromoD WHERE IDT = @p0 AND ISNULL(Stato, 0) = 0", id)))
        Assert.Empty(CType(Ctl(v, "gridRighe"), Janus.Windows.GridEX.GridEX).GetDataRows)

        ' cancelled only once confirmed
        Risponde(Sub() Comando(v, "cmdCancella"), Clic("btnNo"))
        Assert.Equal(0, CInt(If(TestDb.Sql("SELECT Stato FROM ArticoliPromoT WHERE ID = @p0", id), 0)))
        Risponde(Sub() Comando(v, "cmdCancella"), Clic("btnSi"))
        Assert.Equal(1, CInt(TestDb.Sql("SELECT Stato FROM ArticoliPromoT WHERE ID = @p0", id)))
    End Sub

    ' J122: articles added to a promotion and not yet saved are asked about when another promotion is chosen
    <Fact>
    Public Sub J122_articles_not_saved_are_asked_about_when_another_promotion_is_chosen()
        Dim neg As String = MagazzinoTests.NuovoNegozio("SERVER")
        CFGManager.IDNegozio = "SERVER"
        CFGManager.StagioneCorrente = "AI2024"
        Dim art As String = "Q" & Guid.NewGuid.ToString("N").Substring(0, 8)
        Giacca(art, "L", neg)
        Dim v As viewArticoliPromo = Ribbon("PromoArticoli")
        Dim promo() As String = {"P" & Guid.NewGuid.ToString("N").Substring(0, 8), "P" & Guid.NewGuid.ToString("N").Substring(0, 8)}
        For Each codice As String In promo
            PrendiDuePagaUno(v, codice)
        Next
        Dim elenco As Janus.Windows.GridEX.GridEX = Ctl(v, "gridPromo")
        Dim riga As Func(Of String, Janus.Windows.GridEX.GridEXRow) = Function(codice) elenco.GetRows.First(Function(r) CStr(r.Cells("Codice").Value) = codice)
        ' the first promotion, with nothing changed, is left without a question
        Assert.Empty(Risponde(Sub() elenco.MoveTo(riga(promo(0)))))
        AggiungiTagliaL(v, art)
        ' with its new article not saved, choosing the second one asks first
        Assert.Contains("I dati correnti sono stati modificati.", Risponde(Sub() elenco.MoveTo(riga(promo(1))), Clic("btnNo")).Single)
    End Sub

    ' J122: three pieces at 10.00 for 5.00 in all: no piece count splits the 25.00 discount exactly, so the amount
    ' becomes 5.01 and each of the three pieces is priced 10.00 - 8.33 = 1.67
    <Fact>
    Public Sub J122_article_promotion_whose_discount_does_not_split_exactly_gets_the_unit_price()
        MagazzinoTests.NuovoNegozio("SERVER")
        Dim promo As String = "P" & Guid.NewGuid.ToString("N").Substring(0, 8)
        Dim v As viewArticoliPromo = Ribbon("PromoArticoli")
        Risponde(Sub() Comando(v, "cmdNuovo"),
                 Sub(f)
                     Ctl(f, "edCodice").Text = promo
                     Ctl(f, "edDescrizione").Text = "Tre a 5 euro"
                     Ctl(f, "edQtaVendita").Value = 3
                     Ctl(f, "edPrzVendita").Value = 10
                     Ctl(f, "edImportoPromoRichiesto").Value = 5
                     Assert.Equal(5.01D, CDec(Ctl(f, "edImportoPromo").Value))
                     Clic("btnOK")(f)
                 End Sub)
        Assert.Equal(3, CInt(TestDb.Sql("SELECT QtaPromo FROM ArticoliPromoT WHERE Codice = @p0", promo)))
        Assert.Equal(1.67D, CDec(TestDb.Sql("SELECT PrzPromo FROM ArticoliPromoT WHERE Codice = @p0", promo)))
    End Sub

    ''' <summary>The fidelity view at the head office, with the shop circuit its cards take.</summary>
    Private Shared Function Fidelity() As viewFidelity
        MagazzinoTests.NuovoNegozio("SERVER")
        CFGManager.IDNegozio = "SERVER"
        Return Ribbon("Fidelity")
    End Function

    ''' <summary>A new card of the shop circuit, through the view's New Card.</summary>
    Private Shared Function NuovaCard(ByVal v As viewFidelity) As String
        Dim card As String = "F" & Guid.NewGuid.ToString("N").Substring(0, 9)
        Risponde(Sub() Comando(v, "cmdNuovaCard"),
                 Sub(f)
                     Ctl(f, "edCodice").Text = card
                     Ctl(f, "edRagioneSociale").Text = "Bianchi Luisa"
                     Clic("btnOK")(f)
                 End Sub)
        Return card
    End Function

    ''' <summary>A promotion of 1 point a euro, 0.10 euro a point, a voucher at 100 points, made and activated on the
    ''' card through the view; its ID.</summary>
    Private Shared Function PromoAttivata(ByVal v As viewFidelity, ByVal card As String) As Long
        Dim promo As String = "Promo " & card
        Risponde(Sub() Comando(v, "cmdNuovaPromo"),
                 Sub(f)
                     Ctl(f, "edDescrizione").Text = promo
                     Ctl(f, "edPuntiPerEuro").Value = 1
                     Ctl(f, "edEuroPerPunto").Value = 0.1
                     Ctl(f, "edPuntiRichiesti").Value = 100
                     Clic("btnOK")(f)
                 End Sub)
        PromoAttivata = CLng(TestDb.Sql("SELECT IDPromo FROM Promozione WHERE Descrizione = @p0", promo))
        Risponde(Sub() Comando(v, "cmdAttivaPromoFide"),
                 Sub(f)
                     Dim g As Janus.Windows.GridEX.GridEX = Ctl(f, "GridEX")
                     g.MoveTo(g.GetRows.First(Function(r) CStr(r.Cells("Descrizione").Value) = promo))
                     Clic("btnOK")(f)
                 End Sub)
    End Function

    ''' <summary>Points credited (btnAggiungiPunti) or reversed (btnStornaPunti) on the card's promotion.</summary>
    Private Shared Sub Punti(ByVal v As viewFidelity, ByVal pulsante As String, ByVal punti As Integer)
        Risponde(Sub() Ctl(v, pulsante).PerformClick(),
                 Sub(f)
                     Ctl(f, "edPunti").Value = punti
                     Clic("btnOK")(f)
                 End Sub)
    End Sub

    <Fact>
    Public Sub J123_J126_fidelity_card_created_exported_and_disabled()
        Dim v As viewFidelity = Fidelity()
        Dim card As String = NuovaCard(v)
        Assert.Equal("Bianchi Luisa", TestDb.Sql("SELECT RagioneSociale FROM Fidelity WHERE CodiceCard = @p0 AND CodiceCircuito = 'NEGOZIO'", card))
        ' the new card is the one highlighted in the list and the one its data show (Dati Carta)
        Dim elenco As Janus.Windows.GridEX.GridEX = Ctl(v, "gridFidelity")
        Assert.Equal(card, elenco.GetValue("CodiceCard"))
        Assert.Equal(card, Ctl(v, "edCarta").Text)
        NuovaCard(v)
        elenco.MoveTo(elenco.GetRows.First(Function(r) CStr(r.Cells("CodiceCard").Value) = card))
        Assert.Equal(card, Ctl(v, "edCarta").Text)

        ' J126: the card list, the new card shown and selected, exported
        Dim xls As String = IO.Path.Combine(IO.Path.GetTempPath, card & ".xls")
        Assert.Equal("Esportazione avvenuta.", Risponde(Sub() Comando(v, "cmdEsportaFidelity"), FileScelto(xls)).Single)
        Assert.Contains(card, IO.File.ReadAllText(xls))

        ' disabled once confirmed, with no reason given
        Dim stato As Object = TestDb.Sql("SELECT Stato FROM Fidelity WHERE CodiceCard = @p0", card)
        Risponde(Sub() Comando(v, "cmdDisabilitaCard"), Clic("btnSi"), Clic("btnNo"))
        Assert.NotEqual(stato, TestDb.Sql("SELECT Stato FROM Fidelity WHERE CodiceCard = @p0", card))
        ' no longer listed: the card shown is the one the list highlights
        Assert.NotEqual(card, Ctl(v, "edCarta").Text)
        Assert.Equal(elenco.GetValue("CodiceCard"), Ctl(v, "edCarta").Text)
    End Sub

    <Fact>
    Public Sub J124_J125_fidelity_promotion_activated_points_credited_reversed_voucher_issued()
        Dim v As viewFidelity = Fidelity()
        Dim card As String = NuovaCard(v)
        ' J124: a promotion of 1 point a euro, 0.10 euro a point, activated on the card
        Dim idPromo As Long = PromoAttivata(v, card)
        Dim attiva As Object = TestDb.Sql("SELECT Stato FROM PromozioneFidelity WHERE CodiceCard = @p0 AND IDPromo = @p1", card, idPromo)
        Assert.NotNull(attiva)

        ' J125: 30 points credited, 10 reversed, then all reset
        Punti(v, "btnAggiungiPunti", 30)
        Punti(v, "btnStornaPunti", 10)
        Assert.Equal(20D, CDec(TestDb.Sql("SELECT SUM(Punti) FROM MovimentiFidelity WHERE CodiceCard = @p0 AND IDPromo = @p1", card, idPromo)))
        Assert.Equal(20D, CDec(Ctl(v, "edPunti").Value))
        ' a voucher of 5 euro issued on the promotion
        Risponde(Sub() Ctl(v, "btnEmettiBuono").PerformClick(),
                 Sub(f)
                     Ctl(f, "edCodiceBuono").Text = "B" & card
                     Ctl(f, "chkPercentuale").Checked = False
                     Ctl(f, "edSconto").Value = 5
                     Clic("btnOK")(f)
                 End Sub)
        Assert.Equal(5D, CDec(TestDb.Sql("SELECT ScontoAValore FROM BuonoSconto WHERE CodiceBuono = @p0", "B" & card)))
        Risponde(Sub() Ctl(v, "btnAzzeraPunti").PerformClick(), Clic("btnSi"), Clic("btnNo"))
        Assert.Equal(0D, CDec(Ctl(v, "edPunti").Value))

        ' J124: the promotion deactivated once confirmed
        Risponde(Sub() Comando(v, "cmdDisattivaPromoFide"), Clic("btnSi"))
        Assert.NotEqual(attiva, TestDb.Sql("SELECT Stato FROM PromozioneFidelity WHERE CodiceCard = @p0 AND IDPromo = @p1", card, idPromo))
    End Sub

    ' J124: a promotion deactivated while the card still holds points: the zeroing movement takes them off, so the
    ' movements add up to the card's balance, 0
    <Fact>
    Public Sub J124_promotion_deactivated_with_points_left_records_their_removal()
        Dim v As viewFidelity = Fidelity()
        Dim card As String = NuovaCard(v)
        Dim idPromo As Long = PromoAttivata(v, card)
        Punti(v, "btnAggiungiPunti", 30)
        Risponde(Sub() Comando(v, "cmdDisattivaPromoFide"), Clic("btnSi"))
        Assert.Equal(-30D, CDec(TestDb.Sql("SELECT SUM(Punti) FROM MovimentiFidelity WHERE CodiceCard = @p0 AND IDPromo = @p1 AND TipoMov = 'AZZERAMENTO_PUNTI_PROMO'", card, idPromo)))
        Assert.Equal(0D, CDec(TestDb.Sql("SELECT SUM(Punti) FROM MovimentiFidelity WHERE CodiceCard = @p0 AND IDPromo = @p1", card, idPromo)))
        Assert.Equal(0D, CDec(TestDb.Sql("SELECT Punti FROM PromozioneFidelity WHERE CodiceCard = @p0 AND IDPromo = @p1", card, idPromo)))
    End Sub

    ' J123: the customer made from a card with none (Crea Cliente) is linked to the card
    <Fact>
    Public Sub J123_customer_created_from_a_card_is_linked_to_it()
        Dim v As viewFidelity = Fidelity()
        Dim card As String = NuovaCard(v)
        ' on the card's Anagrafica tab
        Ctl(v, "uitPromo").SelectedTab = Ctl(v, "uitDatiPromo")
        Application.DoEvents()
        Risponde(Sub() Ctl(v, "btnCreaCliente").PerformClick(), Conferma(), Conferma(), Conferma(), Conferma())
        Assert.Equal("Bianchi Luisa", TestDb.Sql("SELECT C.RagioneSociale FROM Fidelity F JOIN Cliente C ON C.IDCliente = F.IDCliente WHERE F.CodiceCard = @p0", card))
    End Sub

    <Fact>
    Public Sub J127_discount_unlock_code_for_a_shop()
        MagazzinoTests.NuovoNegozio("SERVER")
        Dim codici As New List(Of String)
        ' the code the shop's till shows (six digits at least), then one too short
        Dim msg As List(Of String) = Risponde(Sub() Ribbon("btnAbilitaSconti"),
                 Sub(f)
                     Dim sblocco As Control = Ctl(f, "txtSblocco")
                     For Each codice As String In {"123.456", "1234"}
                         Ctl(f, "txtCodiceClient").Text = codice
                         sblocco.Controls.OfType(Of Button).First.PerformClick()
                         codici.Add(sblocco.Text)
                     Next
                     f.Close()
                 End Sub, Conferma)
        ' the code given is logged with the shop's code
        Assert.NotEqual("", codici(0))
        Assert.Equal(1, CInt(TestDb.Sql("SELECT COUNT(*) FROM LogSistema WHERE Messaggio LIKE @p0", "%codice client 123.456 - codice sblocco " & codici(0) & "%")))
        Assert.Equal("", codici(1))
        Assert.Equal("Codice errato. caratteri mancanti!", msg.Single)
    End Sub

    ''' <summary>
    ''' The price-list view, which no ribbon command shows (loaded here by name, as CurrentView loads a
    ''' view): Nuovo makes a list, an article checked and 'Aggiungi' add its row, 'Aggiorna' puts 10% on the article's
    ''' price on the checked row, 'Inserisci' adds beside it a band from 10 pieces at 20,00, Salva stores them; Seleziona
    ''' shows a list's dates, empty where the list has none, and loads the list chosen; Esci leaves.
    ''' </summary>
    <Fact>
    Public Sub J128_price_list_made_with_its_rows_and_saved()
        MagazzinoTests.NuovoNegozio("SERVER")
        Dim id As String = MagazzinoTests.NuovoArticolo("L" & Guid.NewGuid.ToString("N").Substring(0, 8), "M").Single
        Dim codice As Integer = CInt(TestDb.Sql("SELECT ISNULL(MAX(IDListT), 0) + 1 FROM ListinoT"))
        Dim v As Control = Carica("DorvoRio.viewListini")
        Risponde(Sub() Comando(v, "cmdNuovo"), Sub(f)
                                                    Ctl(f, "edCodice").Text = codice.ToString
                                                    Ctl(f, "edDescrizione").Text = "Saldi"
                                                    Clic("OK_Button")(f)
                                                End Sub)
        CType(Ctl(v, "grdArticoli"), Janus.Windows.GridEX.GridEX).GetRows.First(Function(r) CStr(r.Cells("IDArticolo").Value) = id).IsChecked = True
        Ctl(v, "btnAggiungiArticoli").PerformClick()
        CType(Ctl(v, "grdListino"), Janus.Windows.GridEX.GridEX).GetRows.Single.IsChecked = True
        Ctl(v, "optMaggPerc").Checked = True
        Ctl(v, "chkSuPrezzoArticolo").Checked = True
        Ctl(v, "edMaggiorazione").Value = 10D
        Ctl(v, "btnAggiorna").PerformClick()
        ' a price typed clears the markup
        Ctl(v, "edPrezzo").Value = 20D
        Assert.Equal(0D, CDec(Ctl(v, "edMaggiorazione").Value))
        Ctl(v, "edDaQta").Value = 10D
        Ctl(v, "btnInserisci").PerformClick()
        Assert.Empty(Risponde(Sub() Comando(v, "cmdSalva")))
        Assert.Equal("Saldi", TestDb.Sql("SELECT Nome FROM ListinoT WHERE IDListT = @p0", codice))
        Assert.Equal({27.5D, 20D}, {CDec(TestDb.Sql("SELECT Prezzo FROM ListinoD WHERE IDListT = @p0 AND IDArticolo = @p1 AND DaQta = 1", codice, id)),
                                    CDec(TestDb.Sql("SELECT Prezzo FROM ListinoD WHERE IDListT = @p0 AND IDArticolo = @p1 AND DaQta = 10", codice, id))})
        ' a list received from head office without dates, chosen after this one: its dates show empty
        ListinoPrezziManager.salvaListinoPrezziT(codice + 1, CFGManager.IDNegozio, "Senza date", Nothing, Nothing, True, False, Nothing, "")
        Dim vuote As New List(Of Boolean)
        Risponde(Sub() Comando(v, "cmdSeleziona"), Sub(f)
                                                       For Each scelto As Long In {codice, codice + 1}
                                                           Ctl(f, "cmbListino").Value = scelto
                                                           vuote.AddRange({CBool(Ctl(f, "ccDaDataT").IsNullDate), CBool(Ctl(f, "ccADataT").IsNullDate)})
                                                       Next
                                                       Clic("OK_Button")(f)
                                                   End Sub)
        Assert.Equal({False, False, True, True}, vuote.ToArray)
        ' and, chosen, it is loaded with its dates empty
        Assert.Equal("Senza date", Ctl(v, "edListino").Text)
        Assert.True(CBool(Ctl(v, "ccDaDataT").IsNullDate))
        Comando(v, "cmdEsci")
        Assert.Null(Principale.objCurrentView.myView)
    End Sub

End Class
