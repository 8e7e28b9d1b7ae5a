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
        SQLDatabase.ConnectionString = Environment.GetEnvironmentVariable("DORVORIO_TEST_CNN")
        CFGManager.Modalita = "SERVER"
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
