Imports System.Data.Common
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager
Imports DorvoRio.Manager.Fattura
Imports Xunit

' Invoices, article promotions and packing lists through the business classes of src/Manager, against
' the SQL Server replacement whose connection string the test run puts in DORVORIO_TEST_CNN.
Public Class DocumentiTests

    ''' <summary>
    ''' Callers own the returned open connection and dispose of it with Using.
    ''' </summary>
    Private Shared Function Connetti() As DbConnection
        TestDb.Connetti("SERVER")
        ' The manager classes read the current shop from CFGManager, so it is set to SERVER along
        ' with the database.
        CFGManager.IDNegozio = "SERVER"
        ContatoreMovimenti()
        Return SQLDatabase.getNewOpenConnection()
    End Function

    Private Shared Function Esegui(ByVal conn As DbConnection, ByVal sql As String, ByVal ParamArray valori() As Object) As Object
        Dim comm As DbCommand = MyCastDB.NuovoCommand(sql, conn)
        For i As Integer = 0 To valori.Length - 1
            Dim p As DbParameter = comm.CreateParameter()
            p.ParameterName = "@p" & i
            p.Value = valori(i)
            comm.Parameters.Add(p)
        Next
        Return comm.ExecuteScalar()
    End Function

    Private Shared Function Codice() As String
        ' Gives "T" plus 8 hex characters (9 in all), so the shop and article keys do not clash
        ' with those of earlier runs.
        Return "T" & Guid.NewGuid.ToString("N").Substring(0, 8)
    End Function

    <Fact>
    Public Sub Numerazione_fatture_per_anno_e_prefisso()
        Using conn As DbConnection = Connetti()
            Dim neg As String = Codice()
            ' The stored counter says 5, prefix A, length 4, while the invoices inserted next
            ' already reach A0007.
            Esegui(conn, "INSERT INTO ContatoreFatture (Anno, IDCliente, IDNegozio, Prefisso, Progressivo, Lunghezza) VALUES (2024, 1, @p0, 'A', 5, 4)", neg)
            Esegui(conn, "INSERT INTO FatturaT (IDNegozio, Anno, Numero, Data) VALUES (@p0, 2024, 'A0007', GETDATE())", neg)
            Esegui(conn, "INSERT INTO FatturaT (IDNegozio, Anno, Numero, Data) VALUES (@p0, 2024, 'B0099', GETDATE())", neg)

            Dim cnt2024 As FatturaManager.contatoreFatture = FatturaManager.contatoreFatture.getContatore(1, 2024, neg)
            ' The expected 8 is the highest A invoice (0007) plus 1, not the stored 5 plus 1.
            ' B0099 has another prefix and is ignored.
            Assert.Equal(8, cnt2024.Progressivo)
            Assert.Equal("A", cnt2024.Prefisso)
            Assert.Equal(4, cnt2024.PadLen)

            ' A new year keeps the prefix and length of the last one and starts again from 1.
            Dim cnt2025 As FatturaManager.contatoreFatture = FatturaManager.contatoreFatture.getContatore(1, 2025, neg)
            ' 2025 has no counter row, so numbering restarts from 1 but keeps 2024's prefix.
            Assert.Equal(1, cnt2025.Progressivo)
            Assert.Equal("A", cnt2025.Prefisso)
        End Using
    End Sub

    <Fact>
    Public Sub Promozione_articolo_vale_nel_periodo_per_il_prezzo_e_si_annulla()
        Using conn As DbConnection = Connetti()
            Dim art As String = Codice()
            ' The promotion runs from yesterday to ten days from today. Its 3 and 1 come back as
            ' quantitaVenduta and quantitaDaScontare below.
            Dim id As Integer = PromoArticolo.salvaArticoloPromoT("3X2", "Tre per due", Today.AddDays(-1), Today.AddDays(10), 3, 1, 20D, 0D, "", 0, -1)
            PromoArticolo.salvaArticoloPromoD(id, art, "", "", "", "", 0, -1)

            Dim promo As PromoArticolo.ArticoloPromo = PromoArticolo.getArticoloPromo(art, "M", "BL", "24", "A", 20D, Today, "N1")
            Assert.NotNull(promo)
            Assert.Equal(id, promo.idPromo)
            Assert.Equal(3, promo.quantitaVenduta)
            Assert.Equal(1, promo.quantitaDaScontare)
            Assert.Equal(0D, promo.prezzoScontato)

            ' The same article at 25 instead of 20 gets no promotion, so the price is part of the
            ' match.
            Assert.Null(PromoArticolo.getArticoloPromo(art, "M", "BL", "24", "A", 25D, Today, "N1"))
            ' Today plus 11 falls one day past the end of the period.
            Assert.Null(PromoArticolo.getArticoloPromo(art, "M", "BL", "24", "A", 20D, Today.AddDays(11), "N1"))
            ' Once an Accesso row names shop N2 for the promotion, N1 no longer gets it and N2
            ' does.
            Esegui(conn, "INSERT INTO Accesso (Tabella, Chiave, IDNegozio, Accesso) VALUES ('PromoArticoli', @p0, 'N2', 1)", id)
            Assert.Null(PromoArticolo.getArticoloPromo(art, "M", "BL", "24", "A", 20D, Today, "N1"))
            Assert.NotNull(PromoArticolo.getArticoloPromo(art, "M", "BL", "24", "A", 20D, Today, "N2"))

            ' Cancelling the header is enough for the promotion to stop matching even for N2.
            PromoArticolo.cancellaArticoloPromoT(id)
            Assert.Null(PromoArticolo.getArticoloPromo(art, "M", "BL", "24", "A", 20D, Today, "N2"))
        End Using
    End Sub

    ' The articles of the packing-list and order pick-lists: a document line without a cost is not read,
    ' and the caller learns it instead of getting the list read up to that line.
    <Fact>
    Public Sub J90_J96_articoli_non_letti_arrivano_come_errore()
        Using conn As DbConnection = Connetti()
            Dim art As String = Codice()
            Esegui(conn, "INSERT INTO DocumentiD (Articolo, Taglia, Colore, Descrizione, Anno, Stagione, Prezzo) VALUES (@p0, 'M', 'BL', 'Senza costo', '24', 'A', 10)", art)
            Try
                ' A DocumentiD row with no Costo must make getArticoli throw instead of returning
                ' the list read up to that line.
                Assert.ThrowsAny(Of Exception)(Function() DocumentiManager.getArticoli())
            Finally
                ' The row has no shop or document of its own, so it is deleted even when the
                ' assert fails, to keep it out of later getArticoli calls.
                Esegui(conn, "DELETE FROM DocumentiD WHERE Articolo = @p0", art)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Packing_list_salvata_carica_il_magazzino_e_si_cancella()
        Using conn As DbConnection = Connetti()
            Dim neg As String = Codice()
            Dim art As String = Codice()
            Dim pl As New PL(Today, "0001", neg, "", "", "", "F", "", "", "", "", "", "", 0, 0, neg)
            pl.AggiungiRiga("", "", 0, "24AXA", art, 3D, "BL", "M", "24", "A", "X", "A", "", Today, "", "123", 1, "", "", "", "", "", "Maglia", "", "", "", "", "",
                            "", "", "", "", "", "", 20D, 8D, 0, "", "")
            pl.Salva(False, Now, False)
            ' StatoSalvataggio is a string, so it is compared with the enum member's name.
            Assert.Equal(PLManager.statoImportPL.OK.ToString, pl.StatoSalvataggio)
            ' The 3 pieces of the single line become packing-list movements for the shop.
            Assert.Equal(3D, CDec(Esegui(conn, "SELECT SUM(Quantita) FROM Movimento WHERE TipoDocumento = 'PackingList' AND CodiceDocumento = @p0 AND IDNegozio = @p1", pl.IDPLT, neg)))
            Assert.Equal(3D, CDec(Esegui(conn, "SELECT GiacenzaTotale FROM Giacenza WHERE IDNegozio = @p0", neg)))

            ' The same DDT saved again replaces the first copy instead of loading twice.
            Dim primo As Integer = pl.IDPLT
            pl.Salva(False, Now, False)
            ' The second save removes the first header row instead of keeping both copies.
            Assert.Equal(0, CInt(Esegui(conn, "SELECT COUNT(*) FROM PLT WHERE IDPLT = @p0", primo)))
            ' Stock stays at 3, not 6, so the first copy's load was taken back before the second
            ' was applied.
            Assert.Equal(3D, CDec(Esegui(conn, "SELECT GiacenzaTotale FROM Giacenza WHERE IDNegozio = @p0", neg)))

            pl.CancellaPL(pl.IDPLT)
            ' Cancelling removes every packing-list movement of the shop and brings its stock back
            ' to zero.
            Assert.Equal(0, CInt(Esegui(conn, "SELECT COUNT(*) FROM Movimento WHERE TipoDocumento = 'PackingList' AND IDNegozio = @p0", neg)))
            Assert.Equal(0D, CDec(Esegui(conn, "SELECT GiacenzaTotale FROM Giacenza WHERE IDNegozio = @p0", neg)))
        End Using
    End Sub

    <Fact>
    Public Sub File_PL_creato_dal_documento_si_rilegge()
        Using conn As DbConnection = Connetti()
            Dim neg As String = Codice()
            ' The batch ends with a SELECT, so ExecuteScalar returns the new identity. The CAST to
            ' int makes CInt work on it.
            Dim idT As Integer = CInt(Esegui(conn, "INSERT INTO DocumentiT (TipoDocumento, IDNegozio, Fornitore, NumeroDocumento, DataDocumento, NumeroViaggio, Anno, Stagione, Stato) " &
                                                   "VALUES ('PL', @p0, 'F', '0000123', @p1, '0042', '2024', 'AI', 'EXP'); SELECT CAST(SCOPE_IDENTITY() AS int)", neg, Today))
            Esegui(conn, "INSERT INTO DocumentiD (IDT, Articolo, Taglia, Colore, Descrizione, Anno, Stagione, Costo, Prezzo, Quantita) VALUES (@p0, 'ART9', 'M', 'BL', 'Maglia', '24', 'A', 8.5, 20, 2)", idT)
            Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), Codice())
            IO.Directory.CreateDirectory(dir)

            Dim mng As New PLManager
            ' Two files come back for the single document: the first is read back as the packing
            ' list, and the second is recorded as its FileLS.
            Dim files As List(Of String) = mng.creaFilePL(New List(Of Long)(New Long() {idT}), dir, True, 10, 0, "abc", PLManager.tipoOriginePL.PL)
            Assert.Equal(2, files.Count)
            Dim letti As List(Of PL) = mng.CaricaDatiDaFile(files(0))
            Assert.Single(letti)
            Assert.Equal("0042", letti(0).NumeroViaggio)
            Assert.Equal("0000123", letti(0).NumeroDDT)
            Assert.Equal(files(1), letti(0).FileLS)
            Assert.Equal("ART9", letti(0).Righe(0).Articolo)
            Assert.Equal(2D, letti(0).Righe(0).Quantita)
            ' The file carries 7.65 for a stored Costo of 8.5, which is 90% of it.
            Assert.Equal(7.65D, letti(0).Righe(0).Costo)
            ' The value matches the line's Stagione 'A' followed by its Anno '24'.
            Assert.Equal("A24", letti(0).StagioniAnagrafica(0))
        End Using
    End Sub

End Class
