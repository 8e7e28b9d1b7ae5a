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

<Collection("Impostazioni")>
Public Class ArticoloTests

    Public Sub New()
        Dim cartella As String = Path.Combine(System.Windows.Forms.Application.StartupPath, "ConfigurationFiles")
        Directory.CreateDirectory(cartella)
        Dim generale As String = Path.Combine(cartella, "Generale.xml")
        If Not File.Exists(generale) Then File.WriteAllText(generale, "<configuration><appSettings /></configuration>")
        CFGManager.caricaImpostazioni()
        TestDb.Connetti("SERVER")
        ' as the start does in SERVER mode; the article's price is read from the price list elsewhere
        CFGManager.IDNegozio = "SERVER"
        SyncLock GetType(ArticoloTests)
            If Not tabelle Then
                ' the lookup tables the article screens list (DesVar)
                For Each dv As String() In From v In "TAGLIA:48 TAGLIA:50 COLORE:NE FAS:A STAGIONEMETEO:P SES:D GRP:G1 FAM:F1 REP:R1 MAR:M1".Split(" "c) Select v.Split(":"c)
                    TestDb.Sql("INSERT INTO Desvar (Chiave, Codice, Descrizione) VALUES (@p0, @p1, @p1)", dv(0), dv(1))
                Next
                tabelle = True
            End If
        End SyncLock
    End Sub
    Private Shared tabelle As Boolean

    Private Shared Function Codice(ByVal lettera As String) As String
        Return lettera & Guid.NewGuid.ToString("N").Substring(0, 8).ToUpper
    End Function

    Private Shared Function NuovoBarcode() As String
        Return "80" & (New Random().Next(0, 999999) * 100000L + New Random().Next(0, 99999)).ToString("00000000000")
    End Function

    <Fact>
    Public Sub J16_nuovo_articolo_dalla_vista_si_salva_col_barcode_e_compare_in_elenco()
        Dim vista As viewArticoli = Schermi.Ospita(New viewArticoli)
        Dim art As String = Codice("N"), barcode As String = NuovoBarcode()
        Schermi.Esegui(Sub() Schermi.Comando(vista, "Nuovo"),
                       Sub(f)
                           Schermi.Campo(f, "edArticolo").Text = art
                           Schermi.Campo(f, "edBarcode").Text = barcode
                           Schermi.Campo(f, "edDescrizione").Text = "Giacca"
                           Schermi.Campo(f, "edCosto").Value = 40D
                           Schermi.Campo(f, "edPrezzo").Value = 100D
                           For Each c As String() In From v In "cmbTaglia:48 cmbColore:NE cmbFascia:A cmbStagione:P cmbSesso:D cmbGruppo:G1 cmbFamiglia:F1 cmbReparto:R1 cmbMarchio:M1".Split(" "c) Select v.Split(":"c)
                               Schermi.Campo(f, c(0)).SelectedValue = c(1)
                           Next
                           Schermi.Premi(f, "btnOK")
                       End Sub)
        Assert.Equal(100D, CDec(TestDb.Sql("SELECT A.Prezzo FROM Articolo A JOIN Barcode B ON B.IDArticolo = A.IDArticolo WHERE A.Articolo = @p0 AND B.Barcode = @p1", art, barcode)))
        Assert.Equal(art, Schermi.Campo(vista, "grdArticoli").GetValue("Articolo"))
    End Sub

    Private Shared Function Articolo(ByVal codice As String, ByVal prezzo As Decimal, ByVal tipo As ArticoliManager.Articolo.TipoModifica) As ArticoliManager.Articolo
        Return New ArticoliManager.Articolo(New ArticoliManager.BarcodeManager.Barcode(codice), codice, "M", "BL", "Maglia", "G1", "F1", "D", "", "", "", "", "R1", "", "",
                                            5D, prezzo, ArticoliManager.Articolo.StatoArticolo.Visibile, ArticoliManager.Articolo.TipoArticolo.Intero, "24", "", "P", "MA", "",
                                            Nothing, Nothing, Nothing, Nothing, Nothing, "P", "", Now, tipo)
    End Function

    <Fact>
    Public Sub Articolo_scritto_si_ritrova_e_il_prezzo_cambiato_si_aggiorna_nel_log()
        Dim codice As String = "A" & Guid.NewGuid.ToString("N").Substring(0, 9)
        Dim nuovo As ArticoliManager.Articolo = Articolo(codice, 10D, ArticoliManager.Articolo.TipoModifica.Anagrafica)
        Assert.True(nuovo.scriviDB(ArticoliManager.TipoGestione.Semplice, False, False, False))
        Dim letto As New ArticoliManager.Articolo(nuovo.IdArticolo)
        Assert.Equal(codice, letto.lx)
        Assert.Equal(10D, letto.Prezzo)
        Assert.Equal(codice, letto.Barcode)
        ' written again, it is not doubled: the same article is updated (nothing changed)
        Assert.True(Articolo(codice, 10D, ArticoliManager.Articolo.TipoModifica.Anagrafica).scriviDB(ArticoliManager.TipoGestione.Semplice, True, False, False))

        ' MyLog reconfigures log4net at every call; an appender on the article's own logger stays
        Dim log As New log4net.Appender.MemoryAppender
        CType(log4net.LogManager.GetLogger(CFGManager.IDProcesso & " - Articolo").Logger, log4net.Repository.Hierarchy.Logger).AddAppender(log)
        Dim modificato As ArticoliManager.Articolo = Articolo(codice, 12D, ArticoliManager.Articolo.TipoModifica.Anagrafica)
        Assert.Equal(nuovo.IdArticolo, modificato.IdArticolo)
        Assert.True(modificato.aggiornaDB(ArticoliManager.TipoGestione.Semplice, True, False))
        Assert.Equal(12D, modificato.Prezzo)
        Assert.Equal(12D, New ArticoliManager.Articolo(nuovo.IdArticolo).Prezzo)
        Assert.Contains(log.GetEvents, Function(e) e.RenderedMessage.Contains(nuovo.IdArticolo) AndAlso e.RenderedMessage.Contains("Prezzo: 10") AndAlso e.RenderedMessage.Contains("<- 12"))

        ' a change from an order, with AggiornaEsistenti off, leaves the stored article as it is
        Assert.False(Articolo(codice, 15D, ArticoliManager.Articolo.TipoModifica.Ordine).aggiornaDB(ArticoliManager.TipoGestione.Semplice, True, False))
        Assert.Equal(12D, New ArticoliManager.Articolo(nuovo.IdArticolo).Prezzo)
    End Sub

End Class
