Imports System.Windows.Forms
Imports DorvoRio.Manager
Imports Xunit

' Invoices: the screens of the Fatture tab as the user drives them, at head office.
Public Class FattureTests

    <Fact>
    Public Sub J119_invoice_preferences_saved()
        TrasferimentiTests.Prepara()
        PreferenzaSalvata("btnPreferenzaFAT", "chkChiediNDocOrigine", Function() CFGManager.ChiediNDocOrigineFattura)
    End Sub

    ''' <summary>
    ''' The shop gets a company of its own (Cliente), as the shops made through Anagrafiche have; returns its ID. With
    ''' False the shop leaves it: the web groups' test (NegoziTests.J39) lists every shop that has one.
    ''' </summary>
    Friend Shared Function Societa(ByVal negozio As String, Optional ByVal con As Boolean = True) As Integer
        If Not con Then Return TestDb.Sql("UPDATE Negozio SET IDCliente = NULL WHERE IDNegozio = @p0", negozio)
        Return CInt(TestDb.Sql("DECLARE @id int = (SELECT ISNULL(MAX(IDCliente), 0) + 1 FROM Cliente); " &
                               "INSERT INTO Cliente (IDCliente, RagioneSociale, Tipo) VALUES (@id, @p0, 'C'); UPDATE Negozio SET IDCliente = @id WHERE IDNegozio = @p0; SELECT @id", negozio))
    End Function

    ''' <summary>
    ''' A note of one piece from the shop, invoiced from the transfers' archive ('Crea Fattura') to a recipient typed by
    ''' hand, and saved (F10); returns the invoice's ID.
    ''' </summary>
    Friend Shared Function Fattura(ByVal negozi() As String, ByVal ragioneSociale As String) As Integer
        TrasferimentiTests.SalvaBolla(negozi(0), negozi(1), TrasferimentiTests.Carica(negozi(0), 2D))
        Dim v As viewFatture = DaBolla(negozi(0))
        ' the note has no recipient: refused
        Assert.StartsWith("E' necessario inserire la Ragione Sociale", Risponde(Sub() Ctl(v, "btnConferma").PerformClick()).Single)
        Return Salvata(v, negozi(0), ragioneSociale)
    End Function

    ''' <summary>'Crea Fattura' on the shop's note in the transfers' archive: the invoice it opens.</summary>
    Private Shared Function DaBolla(ByVal negozio As String) As viewFatture
        CFGManager.AbilitaFatture = True
        Risponde(Sub() Comando(TrasferimentiTests.Archivio(negozio), "Fattura"))
        Return Principale.objCurrentView.myView
    End Function

    ''' <summary>The invoice given a recipient typed by hand and saved (F10); returns its ID.</summary>
    Private Shared Function Salvata(ByVal v As viewFatture, ByVal negozio As String, ByVal ragioneSociale As String) As Integer
        ' Si to each warning that the VAT number is already a customer's (the runs before this one leave some)
        Risponde(Sub() Comando(v, "DatiClienteMan"),
                 New Action(Of Form)() {Sub(f)
                                            Ctl(f, "edRagSociale").Text = ragioneSociale
                                            Ctl(f, "edPIVA").Text = "12345678903"
                                            Clic("btnOK")(f)
                                        End Sub}.Concat(Enumerable.Repeat(Clic("btnSi"), 10)).ToArray)
        Risponde(Sub() Ctl(v, "btnConferma").PerformClick())
        Return CInt(TestDb.Sql("SELECT MAX(IDFatturaTServer) FROM FatturaT WHERE IDNegozio = @p0 AND RagioneSociale = @p1", negozio, ragioneSociale))
    End Function

    ''' <summary>The answer to the discount window: the percentage typed, then its button.</summary>
    Private Shared Function Sconto(ByVal percentuale As Decimal) As Action(Of Form)
        Return Sub(f)
                   Ctl(f, "edSconto3").Value = percentuale
                   Clic("btnSconto3")(f)
               End Sub
    End Function

    <Fact>
    Public Sub J115_invoice_made_from_a_note_saved_with_its_lines()
        Dim id As Integer = Fattura(TrasferimentiTests.Prepara(), "Bianchi Spa")
        Assert.Equal(1D, CDec(TestDb.Sql("SELECT SUM(Qta) FROM FatturaD WHERE IDFatturaTServer = @p0", id)))
        Assert.Equal("12345678903", TestDb.Sql("SELECT PIVA FROM FatturaT WHERE IDFatturaTServer = @p0", id))
        ' the view closes once saved
        Assert.IsNotType(Of viewFatture)(Principale.objCurrentView.myView)
    End Sub

    ''' <summary>
    ''' An invoice of a note of two lines at cost (10,00 each; their articles' price, which the invoice
    ''' prints, 25,00): 'Sconta Riga - F2' gives the first 20% off its article's price, 'Cambia Dati - F7' the second a
    ''' price of 8,00, Delete on the first asks and takes it away; the total follows each.
    ''' </summary>
    <Fact>
    Public Sub J115_invoice_lines_discounted_changed_and_deleted()
        Dim negozi() As String = TrasferimentiTests.Prepara()
        Dim b As viewTrasferimenti = TrasferimentiTests.NuovaBolla(negozi(0))
        Ctl(b, "cmbNegozioDestinazione").Value = negozi(1)
        Dim gb As Janus.Windows.GridEX.GridEX = Ctl(b, "gridArticoli")
        For i As Integer = 1 To 2
            gb.MoveToNewRecord()
            TrasferimentiTests.Digita(gb, "Barcode", TrasferimentiTests.Carica(negozi(0), 2D))
        Next
        gb.UpdateData()
        Risponde(Sub() Ctl(b, "btnConferma").PerformClick())
        Dim v As viewFatture = DaBolla(negozi(0))
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridArticoli")
        Dim totale As Func(Of Decimal) = Function() CDec(Ctl(v, "edTotale").Value)
        Assert.Equal(20D, totale())
        g.Row = 0
        Risponde(Sub() Comando(v, "ScontoRiga"), Sconto(20D))
        Assert.Equal(30D, totale())
        g.Row = 1
        Risponde(Sub() Comando(v, "Importo"), Sub(f)
                                                  Ctl(f, "edPrezzo").Value = 8D
                                                  Premi(f, "btnOK")
                                              End Sub)
        Assert.Equal(28D, totale())
        g.Row = 0
        Assert.Equal("Cancello la riga selezionata?", Risponde(Sub() Tasto(TrasferimentiTests.Riquadro(g), Keys.Delete), Clic("btnSi")).Single)
        Assert.Equal(8D, CDec(Assert.Single(g.GetDataRows).Cells("Importo").Value))
        Assert.Equal(8D, totale())
    End Sub

    ''' <summary>
    ''' The invoice of a note of a piece at cost (10,00) given 8,00 with 'Cambia Dati - F7' (a deduction of 2,00): 2 typed
    ''' as the line's quantity in the invoice's grid gives the line, and the total, two pieces at 8,00 (they were 20,00, the
    ''' note's price before its deduction).
    ''' </summary>
    <Fact>
    Public Sub J115_invoice_line_quantity_typed_keeps_the_line_price()
        Dim negozi() As String = TrasferimentiTests.Prepara()
        Dim b As viewTrasferimenti = TrasferimentiTests.NuovaBolla(negozi(0))
        Ctl(b, "cmbNegozioDestinazione").Value = negozi(1)
        Dim gb As Janus.Windows.GridEX.GridEX = Ctl(b, "gridArticoli")
        gb.MoveToNewRecord()
        TrasferimentiTests.Digita(gb, "Barcode", TrasferimentiTests.Carica(negozi(0), 2D))
        gb.UpdateData()
        Risponde(Sub() Comando(b, "Importo"), Sub(f)
                                                  Ctl(f, "edPrezzo").Value = 8D
                                                  Premi(f, "btnOK")
                                              End Sub)
        Risponde(Sub() Ctl(b, "btnConferma").PerformClick())
        Dim v As viewFatture = DaBolla(negozi(0))
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridArticoli")
        Assert.Equal(8D, CDec(Ctl(v, "edTotale").Value))
        g.Row = 0
        TrasferimentiTests.Digita(g, "Quantita", "2")
        ' the line's deduction (from its article's price, 25,00) follows the pieces, as a saved line is read again
        Dim riga As Janus.Windows.GridEX.GridEXRow = Assert.Single(g.GetDataRows)
        Assert.Equal({16D, 34D, 16D}, {CDec(riga.Cells("Importo").Value), CDec(riga.Cells("Deduzione").Value), CDec(Ctl(v, "edTotale").Value)})
    End Sub

    ''' <summary>
    ''' A note's line of 2 pieces at cost, 25% off, comes to 15,00, whose taxable amount and VAT, each
    ''' rounded, came to 15,01: its invoice, and the invoice's saved lines, total the note's amount.
    ''' </summary>
    <Fact>
    Public Sub J80_invoice_of_a_note_totals_the_note()
        Dim negozi() As String = TrasferimentiTests.Prepara()
        Dim b As viewTrasferimenti = TrasferimentiTests.NuovaBolla(negozi(0))
        Ctl(b, "cmbNegozioDestinazione").Value = negozi(1)
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(b, "gridArticoli")
        g.MoveToNewRecord()
        TrasferimentiTests.Digita(g, "Barcode", TrasferimentiTests.Carica(negozi(0), 2D))
        g.UpdateData()
        g.Row = 0
        TrasferimentiTests.Digita(g, "Quantita", "2")
        Risponde(Sub() Comando(b, "ScontoRighe"), Sconto(25D))
        Risponde(Sub() Ctl(b, "btnConferma").PerformClick())
        Assert.Equal(15D, CDec(TestDb.Sql("SELECT SUM(D.Importo) FROM TrasferimentoD D INNER JOIN TrasferimentoT T ON T.IDTrasferimentoTServer = D.IDTrasferimentoTServer WHERE T.IDNegozio = @p0", negozi(0))))
        Dim id As Integer = Salvata(DaBolla(negozi(0)), negozi(0), "Gialli Srl")
        Assert.Equal({15D, 15D, 15D}, {CDec(TestDb.Sql("SELECT TotImporto FROM FatturaT WHERE IDFatturaTServer = @p0", id)),
                                       CDec(TestDb.Sql("SELECT TotImponibile + TotImposta FROM FatturaT WHERE IDFatturaTServer = @p0", id)),
                                       CDec(TestDb.Sql("SELECT SUM(Imponibile + ValoreIva) FROM FatturaD WHERE IDFatturaTServer = @p0", id))})
    End Sub

    ''' <summary>
    ''' The invoice of a note at cost (a piece at 10,00, its article's price 25,00), saved, then opened from the invoice
    ''' archive (OK on its row): its line's taxable amount and its totals as saved (they were worked out of 25,00).
    ''' </summary>
    <Fact>
    Public Sub J80_invoice_of_a_note_at_cost_reopened_as_saved()
        Dim negozi() As String = TrasferimentiTests.Prepara()
        Dim id As Integer = Fattura(negozi, "Neri Sas")
        Dim a As viewArchivioFatture = Vista("btnStoricoFatture")
        Ctl(a, "checkNegozio").Checked = True
        Ctl(a, "cmbIDNegozio").Value = negozi(0)
        Dim ga As Janus.Windows.GridEX.GridEX = Ctl(a, "gridArchivio")
        ga.ExpandGroups()
        ga.Row = 0
        While ga.GetRow.RowType = Janus.Windows.GridEX.RowType.GroupHeader
            ga.Row = ga.GetRow.GetChildRecords().First().Position
        End While
        Risponde(Sub() Ctl(a, "btnOK").PerformClick())
        Dim v As viewFatture = Principale.objCurrentView.myView
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridArticoli")
        Assert.Equal(CDec(TestDb.Sql("SELECT Imponibile FROM FatturaD WHERE IDFatturaTServer = @p0", id)), CDec(Assert.Single(g.GetDataRows).Cells("Imponibile").Value))
        Assert.Equal({CDec(TestDb.Sql("SELECT TotImponibile FROM FatturaT WHERE IDFatturaTServer = @p0", id)), CDec(TestDb.Sql("SELECT TotImposta FROM FatturaT WHERE IDFatturaTServer = @p0", id)), 10D},
                     {CDec(Ctl(v, "edTotaleImponibile").Value), CDec(Ctl(v, "edTotaleIVA").Value), CDec(Ctl(v, "edTotale").Value)})
    End Sub

    <Fact>
    Public Sub J116_J117_invoice_archive_printed_and_deleted()
        Dim negozi() As String = TrasferimentiTests.Prepara()
        Societa(negozi(0))
        Try
            Dim id As Integer = Fattura(negozi, "Verdi Snc")
            Dim a As viewArchivioFatture = Vista("btnStoricoFatture")
            Ctl(a, "checkNegozio").Checked = True
            Ctl(a, "cmbIDNegozio").Value = negozi(0)
            Dim g As Janus.Windows.GridEX.GridEX = Ctl(a, "gridArchivio")
            Assert.Equal(1, g.RecordCount)
            g.ExpandGroups()
            g.Row = 0
            While g.GetRow.RowType = Janus.Windows.GridEX.RowType.GroupHeader
                g.Row = g.GetRow.GetChildRecords().First().Position
            End While
            ' J117: F5 prints the invoice
            Dim righe As DataRow() = Nothing
            Risponde(Sub() Comando(a, "StampaFattura"), Sub(f)
                                                            Dim rpt As CrystalDecisions.CrystalReports.Engine.ReportDocument = Ctl(f, "CrystalReportViewer1").ReportSource
                                                            righe = rpt.Dati.Tables(0).Select()
                                                            f.Close()
                                                        End Sub)
            Assert.Equal("Verdi Snc", Assert.Single(righe)("RagSocCliente"))
            ' deleted once confirmed, with its lines
            Assert.StartsWith("Sei proprio sicuro", Risponde(Sub() Comando(a, "CancellaFattura"), Clic("btnSi")).Single)
            Assert.Equal(0, CInt(TestDb.Sql("SELECT COUNT(*) FROM FatturaD WHERE IDFatturaTServer = @p0", id)))
            Assert.Equal(0, CInt(g.RecordCount))
        Finally
            Societa(negozi(0), False)
        End Try
    End Sub

    <Fact>
    Public Sub J118_invoice_counter_added_for_the_shop()
        Dim neg As String = TrasferimentiTests.Prepara()(0)
        Dim cliente As Integer = Societa(neg)
        ' in the shop, as the start leaves it: the counters of its own client and shop
        TestDb.Connetti("CLIENT")
        CFGManager.IDNegozio = neg
        Principale.negozio = New NegoziManager().leggiNegozio(neg)
        ' Fatture > Contatori: a year's row typed in the counters' grid, then OK
        Risponde(Sub() Vista("btnContatoreFatture"),
                 Sub(f)
                     Dim g As Janus.Windows.GridEX.GridEX = Ctl(f, "grdContatoreFatture")
                     g.MoveToNewRecord()
                     TrasferimentiTests.Digita(g, "Anno", "2031")
                     TrasferimentiTests.Digita(g, "Prefisso", "T")
                     ' OK clicked: the focus leaves the grid, which commits the new row
                     Ctl(f, "btnOK").Focus()
                     Application.DoEvents()
                     Clic("btnOK")(f)
                 End Sub)
        Assert.Equal("T", TestDb.Sql("SELECT Prefisso FROM ContatoreFatture WHERE IDNegozio = @p0 AND Anno = 2031 AND IDCliente = @p1", neg, cliente))
        Societa(neg, False)
    End Sub

End Class
