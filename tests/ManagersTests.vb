Imports System.Data.Common
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager
Imports Xunit

' Shops, customers, stock and the fiscal register through the business classes of src/Manager.
' The database tests run against the SQL Server replacement whose connection string the test run
' puts in DORVORIO_TEST_CNN.
Public Class ManagersTests

    ''' <summary>
    ''' Sets the shared SQLDatabase.ConnectionString from DORVORIO_TEST_CNN on every call, so later
    ''' work through SQLDatabase reaches the same database as the connection returned here.
    ''' </summary>
    Private Shared Function Connetti() As DbConnection
        SQLDatabase.ConnectionString = Environment.GetEnvironmentVariable("DORVORIO_TEST_CNN")
        Return SQLDatabase.getNewOpenConnection()
    End Function

    Private Shared Sub Esegui(ByVal conn As DbConnection, ByVal sql As String, ByVal ParamArray valori() As Object)
        Dim comm As DbCommand = MyCastDB.NuovoCommand(sql, conn)
        For i As Integer = 0 To valori.Length - 1
            Dim p As DbParameter = comm.CreateParameter()
            p.ParameterName = "@p" & i
            p.Value = valori(i)
            comm.Parameters.Add(p)
        Next
        comm.ExecuteNonQuery()
    End Sub

    Private Shared Function NuovoNegozio(ByVal mgr As NegoziManager, ByVal IDCliente As Integer) As NegoziManager.Negozio
        ' The code is "T" plus the first 8 hex digits of a new GUID, 9 characters in all, so
        ' repeated runs on the same database don't reuse a store code. IDCliente is passed through
        ' as given.
        Dim neg As New NegoziManager.Negozio("T" & Guid.NewGuid.ToString("N").Substring(0, 8), IDCliente, "Negozio di prova", "Via Roma 1", "Milano", "20100", "MI", "IT", "", "", "", "")
        mgr.nuovo(neg)
        Return neg
    End Function

    <Fact>
    Public Sub Negozio_con_movimenti_non_si_cancella_senza_si()
        Using conn As DbConnection = Connetti()
            Dim mgr As New NegoziManager
            Dim conMovimenti As NegoziManager.Negozio = NuovoNegozio(mgr, 0)
            ' @p0 is the store and @p1 is the IDMovimento from MagazzinoTests.Contatore, which is
            ' why the arguments appear in the opposite order to the columns. One movement is
            ' enough for the deletion to be refused. The read-back shows the store survived.
            Esegui(conn, "INSERT INTO Movimento (IDMovimento, IDNegozio, IDArticolo, Quantita, Peso, Data, TipoMovimento, TipoDocumento) SELECT @p1, @p0, 'ART1', 1, 1, GETDATE(), 'Carico', 'Rettifica'", conMovimenti.IDNegozio, MagazzinoTests.Contatore("Movimento"))
            Assert.Throws(Of NegozioConMovimenti_Exception)(Sub() mgr.cancella(conMovimenti))
            Assert.NotNull(mgr.leggiNegozio(conMovimenti.IDNegozio))

            ' A second store with no movements is the control case: the same cancella call deletes
            ' it.
            Dim senzaMovimenti As NegoziManager.Negozio = NuovoNegozio(mgr, 0)
            mgr.cancella(senzaMovimenti)
            Assert.Null(mgr.leggiNegozio(senzaMovimenti.IDNegozio))
        End Using
    End Sub

    <Fact>
    Public Sub Cliente_con_negozi_o_documenti_non_si_cancella()
        Using conn As DbConnection = Connetti()
            Dim clMgr As New ClientiManager
            Dim conNegozio As New ClientiManager.Cliente("Possessore", "", "", "", "", "", "", "", "", "", "", "", ClientiManager.TipoCliente.Cliente, "", "", "", "", "", Nothing, Nothing, "", "", "")
            clMgr.nuovo(conNegozio)
            ' This store makes the first customer its owner, which is the only link the first
            ' refusal can rest on.
            NuovoNegozio(New NegoziManager, conNegozio.IDCliente)
            Assert.Throws(Of ClienteConNegozi_Exception)(Sub() clMgr.cancella(conNegozio))

            Dim conScontrino As New ClientiManager.Cliente("Acquirente", "", "", "", "", "", "", "", "", "", "", "", ClientiManager.TipoCliente.Cliente, "", "", "", "", "", Nothing, Nothing, "", "", "")
            clMgr.nuovo(conScontrino)
            ' The receipt header points at the second customer, who owns no store. Its key comes
            ' from ContatoreManager on the open connection. This customer is refused for
            ' documents, with a different exception type from the first.
            Esegui(conn, "INSERT INTO ScontrinoT (IDScontrinoTServer, IDNegozio, IDCliente, Data) VALUES (@p0, 'N1', @p1, GETDATE())", ContatoreManager.getInstance().getLngContatore(conn, "ScontrinoT"), conScontrino.IDCliente)
            Assert.Throws(Of ClienteConDocumenti_Exception)(Sub() clMgr.cancella(conScontrino))
            Assert.NotNull(clMgr.leggiCliente(conScontrino.IDCliente.ToString))
        End Using
    End Sub

    <Fact>
    Public Sub Ricalcolo_giacenza_dopo_un_movimento()
        Using conn As DbConnection = Connetti()
            Dim neg As NegoziManager.Negozio = NuovoNegozio(New NegoziManager, 0)
            Dim gm As New GiacenzeManager
            ' A bare article whose size M, colour BL and season A are the values the five-argument
            ' stock lookup uses below.
            Esegui(conn, "INSERT INTO Articolo (IDArticolo, Articolo, Taglia, Colore, Stagione, Descrizione, Gruppo, Famiglia, Fascia, Reparto, Costo, Prezzo, Prezzo1, Prezzo2, Prezzo3, Prezzo4, Prezzo5, Anno, Marchio) VALUES ('ARTG', 'ARTG', 'M', 'BL', 'A', '', '', '', '', '', 0, 0, 0, 0, 0, 0, 0, '', '')")
            gm.importa("ARTG", neg.IDNegozio, 0, 0, 0, 0, 0, 0, 0, 0, 0, DBNull.Value, DBNull.Value, DBNull.Value)
            ' The movements are +3 as a load and then −1 as a sale. The stock imported just above
            ' stays at 0.
            Esegui(conn, "INSERT INTO Movimento (IDMovimento, IDNegozio, IDArticolo, Quantita, Peso, Data, TipoMovimento, TipoDocumento) SELECT @p1, @p0, 'ARTG', 3, 1, GETDATE(), 'Carico', 'Rettifica'", neg.IDNegozio, MagazzinoTests.Contatore("Movimento"))
            Esegui(conn, "INSERT INTO Movimento (IDMovimento, IDNegozio, IDArticolo, Quantita, Peso, Data, TipoMovimento, TipoDocumento) SELECT @p1, @p0, 'ARTG', -1, 1, GETDATE(), 'Scarico', 'Scontrino'", neg.IDNegozio, MagazzinoTests.Contatore("Movimento"))

            ' The stored stock is still 0 while the movements sum to 3 − 1 = 2, so the check must
            ' fail. After the recalculation it passes, and both lookups read 2: by article alone,
            ' and by article with size, colour and season.
            Assert.False(gm.VerificaGiacenzaCorretta(neg.IDNegozio))
            gm.RicalcoloTotaleGiacenze(neg.IDNegozio)
            Assert.True(gm.VerificaGiacenzaCorretta(neg.IDNegozio))
            Assert.Equal(2D, gm.RilevaGiacenzaArticolo("ARTG", neg.IDNegozio))
            Assert.Equal(2D, gm.RilevaGiacenzaArticolo("ARTG", "M", "BL", "A", neg.IDNegozio))
        End Using
    End Sub

    <Fact>
    Public Sub Driver_della_cassa_scelto_da_TipoCassa()
        ' Both registers get identical arguments apart from TipoCassa, so the type alone decides
        ' the outcome.
        Dim fasy As New CassaManager(CassaManager.TipoCassa.FASY_VOLA, 1, 9600, IO.Ports.Parity.None, 8, IO.Ports.StopBits.One, False)
        Assert.False(fasy.MonoDeduzione)
        ' The fiscal date is compared by its date part only, against today.
        Assert.Equal(Today, fasy.DataCassaFiscale().Date)

        Dim senzaDriver As New CassaManager(CassaManager.TipoCassa.RCH2000, 1, 9600, IO.Ports.Parity.None, 8, IO.Ports.StopBits.One, False)
        ' RCH2000 is expected to throw CassaException on the same call that works for FASY_VOLA.
        Assert.Throws(Of CassaManager.CassaException)(Function() senzaDriver.DataCassaFiscale())
    End Sub

    <Fact>
    Public Sub Riga_di_reso_ha_quantita_e_importo_negativi()
        ' Return of 2 pieces listed at 50 with a deduction of 10 each (negative on returns).
        Dim reso As New ValoriRiga(50, 2, 0, -10, ScontrinoManager.TipoVendita.RES)
        ' Trace: 2 pieces at 50 make 100, and a deduction of 10 each takes off 20, leaving 80. On
        ' a return the quantity and the amounts carry a minus sign: quantity −2, final amount −80,
        ' per-piece price −40, total deduction −20.
        Assert.Equal(-2D, reso.Quantita)
        Assert.Equal(-80D, reso.ImportoFinale)
        Assert.Equal(-40D, reso.PrezzoFinale)
        Assert.Equal(-20D, reso.DeduzioneImporto)

        ' The asserted figures match reading the third argument as a percentage off the price. 10%
        ' of 50 is 5, so the discounted price is 45, and 45 × 2 = 90.
        Dim vendita As New ValoriRiga(50, 2, 10, 0, ScontrinoManager.TipoVendita.VEN)
        Assert.Equal(45D, vendita.PrezzoScontato)
        Assert.Equal(90D, vendita.ImportoFinale)
    End Sub

End Class
