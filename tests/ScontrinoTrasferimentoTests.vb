Imports System.Data.Common
Imports System.IO
Imports System.Threading
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager
Imports Xunit

' Receipts and transfers: saved through Scontrino.Salva / Trasferimento.Salva and read back through
' their loaders, against the SQL Server replacement named by DORVORIO_TEST_CNN (server mode).
Public Class ArchivioFixture
    ''' <summary>
    ''' Shop code that the fixture makes sure exists in Negozio; every receipt and transfer below is
    ''' saved under it.
    ''' </summary>
    Public Const Negozio As String = "TST"

    ''' <summary>
    ''' xUnit builds this once for the test class, before any test runs. Configuration, connection
    ''' string and mode have to be in place before the first connection is opened.
    ''' </summary>
    Public Sub New()
        Dim cartella As String = Path.Combine(System.Windows.Forms.Application.StartupPath, "ConfigurationFiles")
        Directory.CreateDirectory(cartella)
        Dim generale As String = Path.Combine(cartella, "Generale.xml")
        ' The file is written only when it is missing, so settings already there are kept.
        If Not File.Exists(generale) Then File.WriteAllText(generale, "<configuration><appSettings /></configuration>")
        SQLDatabase.ConnectionString = Environment.GetEnvironmentVariable("DORVORIO_TEST_CNN")
        CFGManager.Modalita = "SERVER"
        Using cn As DbConnection = SQLDatabase.getNewOpenConnection()
            ' IF NOT EXISTS lets the fixture run again on the same database without adding a
            ' second TST row.
            Dim cmd As DbCommand = MyCastDB.NuovoCommand("IF NOT EXISTS (SELECT 1 FROM Negozio WHERE IDNegozio = @ID) " &
                                                          "INSERT INTO Negozio (IDNegozio, Descrizione) VALUES (@ID, @ID)", cn)
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@ID", MyCastDB.tipiDati.Testo, 10))
            cmd.Parameters("@ID").Value = Negozio
            cmd.ExecuteNonQuery()
        End Using
    End Sub
End Class

Public Class ScontrinoTrasferimentoTests
    Implements IClassFixture(Of ArchivioFixture)

    ''' <summary>
    ''' Thread list handed to every constructor and manager. xUnit makes a new test-class instance
    ''' per test, so each test gets its own list.
    ''' </summary>
    Private ReadOnly lst As New List(Of Thread)

    ''' <summary>
    ''' Builds one sale line and one return line, and only the return line carries the earlier
    ''' receipt's shop, till, date, number and closure. The first test expects them to reload in
    ''' that order, with the return data only on the second line.
    ''' </summary>
    Private Function NuovoScontrino() As ScontrinoManager.Scontrino
        Dim sc As New ScontrinoManager.Scontrino(ArchivioFixture.Negozio, 50D, lst, 45D, 0D, 5D, 0D, 20D, 30D, Anno:="24", stagione:="P")
        sc.AggiungiRiga("ART1", 30D, 1D, 0D, 0D, 30D, ScontrinoManager.TipoVendita.VEN)
        sc.AggiungiRiga("ART2", 15D, 1D, 0D, 0D, 15D, ScontrinoManager.TipoVendita.RES, IDNegozioScReso:=ArchivioFixture.Negozio,
                        NumCassaScReso:=1, DataScReso:=#2/3/2024#, NumScReso:=12, NumChiusuraScReso:=4)
        Return sc
    End Function

    <Fact>
    Public Sub Scontrino_saved_and_reloaded_by_id_keeps_header_lines_and_return_data()
        Dim sc As ScontrinoManager.Scontrino = NuovoScontrino()
        sc.Salva("SERVER", Now)
        ' Reloads by the server id. In server mode the test expects the client id to equal that
        ' server id, and the sync flag to read SERVER.
        Dim letto As New ScontrinoManager.Scontrino(sc.IDScontrinoTServer, lst, False, False)
        Assert.Equal(sc.IDScontrinoTServer, letto.IDScontrinoTClient)
        Assert.Equal("SERVER", letto.SyncCS)
        Assert.Equal(ScontrinoManager.Scontrino.StatoScontrino.AT, letto.Stato)
        Assert.Equal(45D, letto.TotaleFinale)
        Assert.Equal(2, letto.Pagamenti.Count)
        Assert.Equal(ScontrinoManager.Scontrino.TipoPagamento.Bancomat, letto.Pagamenti(1).TipoPagamento)
        Assert.Equal(2, letto.Righe.Count)
        Assert.Equal(ScontrinoManager.Scontrino.TipoVendita.Reso, letto.Righe(1).TipoDiVendita)
        Assert.Equal(12, letto.Righe(1).NumSCReso)
        Assert.Equal(#2/3/2024#, letto.Righe(1).DataSCReso)
        Assert.Null(letto.Righe(0).IDNegozioSCReso)
    End Sub

    <Fact>
    Public Sub Scontrino_saved_again_replaces_its_earlier_copy_and_cancel_rules()
        Dim sc As ScontrinoManager.Scontrino = NuovoScontrino()
        sc.Salva("SERVER", Now)
        ' Saving the reloaded copy gives it a new server id. The id noted here should then no
        ' longer load with the two True flags.
        Dim primo As Integer = sc.IDScontrinoTServer
        Dim copia As New ScontrinoManager.Scontrino(primo, lst, False, False)
        copia.Salva("SERVER", Now)
        Dim scm As New ScontrinoManager(lst)
        Assert.Equal(New List(Of Integer) From {copia.IDScontrinoTServer}, scm.LoadIDTServerNegozio(ArchivioFixture.Negozio, copia.IDScontrinoTClient, "SERVER"))
        Assert.Throws(Of Exception)(Function() New ScontrinoManager.Scontrino(primo, lst, True, True))

        ' With True the receipt stays loadable, marked EL, and drops out of LoadIDTServerNegozio.
        ' With False it no longer loads at all.
        scm.CancellaScontrino(copia.IDScontrinoTServer, True, False)
        Assert.Equal(ScontrinoManager.Scontrino.StatoScontrino.EL, New ScontrinoManager.Scontrino(copia.IDScontrinoTServer, lst, True, True).Stato)
        Assert.Empty(scm.LoadIDTServerNegozio(ArchivioFixture.Negozio, copia.IDScontrinoTClient, "SERVER"))
        scm.CancellaScontrino(copia.IDScontrinoTServer, False, False)
        Assert.Throws(Of Exception)(Function() New ScontrinoManager.Scontrino(copia.IDScontrinoTServer, lst, True, True))
    End Sub

    <Fact>
    Public Sub Scontrino_without_lines_is_not_saved()
        ' A receipt with a 0 amount and no lines. Salva is expected to throw rather than store it.
        Dim sc As New ScontrinoManager.Scontrino(ArchivioFixture.Negozio, 0D, lst, Anno:="24", stagione:="P")
        Assert.Throws(Of Exception)(Sub() sc.Salva("SERVER", Now))
    End Sub

    <Fact>
    Public Sub Trasferimento_saved_and_reloaded_keeps_lines_and_unset_bill()
        Dim tr As New TrasferimentoManager.Trasferimento(lst, ArchivioFixture.Negozio, 7, "24", #3/4/2024#, Causale:="TR", IDTrClient:=0)
        tr.InserisciRiga("ART1", 10D, 2D, 0D, 0D, 20D)
        ' The reload expects ART2 at index 0 even though it was inserted second. NumeroCapi is
        ' expected to be the quantities summed: 2 + 3 = 5.
        tr.InserisciRiga("ART2", 5D, 3D, 0D, 0D, 15D, NumRiga:=1)
        tr.Salva("SERVER", Now)
        Dim trm As New TrasferimentoManager(lst)
        Dim letto As TrasferimentoManager.Trasferimento = trm.CaricaTrasferimento(tr.IDTrasferimentoTServer, lst, False)
        Assert.Equal(7, letto.NumeroTrasferimentoNegozio)
        Assert.Equal("SERVER", letto.SyncCS)
        Assert.False(letto.NumeroBolla.HasValue)
        Assert.Equal(5D, letto.NumeroCapi)
        Assert.Equal("ART2", letto.Righe(0).IDArticolo)
        ' Only a lower bound is checked, because other runs may have stored higher numbers for TST
        ' in 2024.
        Assert.True(trm.getUltimoNumeroTrasferimentoNegozio(ArchivioFixture.Negozio, 2024) >= 7)

        ' Saving the reloaded transfer again leaves the original server id with nothing to load.
        letto.Salva("SERVER", Now)
        Assert.Null(trm.CaricaTrasferimento(tr.IDTrasferimentoTServer, lst, False))
    End Sub

    <Fact>
    Public Sub CalcolaImporto_applies_discount_deduction_and_action()
        ' The expected values fit quantity × price, less the percentage, less the deduction. For
        ' example, 2 × 10 = 20, less 10% is 18, less 1.8 is 16.2. RES gives the same 18 negated,
        ' OMG gives 0, and 1 less 66.666% rounds to 0.33.
        Assert.Equal(16.2D, ScontrinoManager.Scontrino.CalcolaImporto(2, 10D, 10D, 1.8D, "VEN", True))
        Assert.Equal(-18D, ScontrinoManager.Scontrino.CalcolaImporto(2, 10D, 10D, 0D, "RES", True))
        Assert.Equal(0D, ScontrinoManager.Scontrino.CalcolaImporto(2, 10D, 0D, 0D, "OMG", True))
        Assert.Equal(0.33D, ScontrinoManager.Scontrino.CalcolaImporto(1, 1D, 66.666D, 0D, "VEN", True))
    End Sub

    <Fact>
    Public Sub Numero_fiscale_splits_into_origin_and_number()
        ' CASSA prefixes "sf." to the number. Parsing splits the text back into 125 and "sf.", and
        ' a prefix with no digits, such as "pc.", yields 0.
        Dim testo As String = ScontrinoManager.getNumeroFiscaleFormattato(125, ScontrinoManager.OrigineNumeroFiscale.CASSA)
        Assert.Equal("sf.125", testo)
        Assert.Equal(125, ScontrinoManager.getSoloNumeroDaNumeroFiscale(testo))
        Assert.Equal("sf.", ScontrinoManager.getOrigineNumeroFiscale(testo))
        Assert.Equal(0, ScontrinoManager.getSoloNumeroDaNumeroFiscale("pc."))
    End Sub

End Class
