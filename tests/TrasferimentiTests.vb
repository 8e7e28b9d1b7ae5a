Imports System.Windows.Forms
Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common
Imports Xunit

' Transfers / DDT (JOBS.md §4 G): the screens of the Bolle tab as the user drives them, at head office.
Public Class TrasferimentiTests

    Private Shared mBarcode As Long = 2000000000000 + (Date.Now.Ticks \ 10000000) Mod 1000000000

    Friend Shared Function Codice() As String
        Return "T" & Guid.NewGuid.ToString("N").Substring(0, 8)
    End Function

    ''' <summary>Head office with two shops and a transfer reason; returns the two shops.</summary>
    Friend Shared Function Prepara() As String()
        TestDb.Connetti("SERVER")
        CFGManager.IDNegozio = "SERVER"
        CFGManager.StagioneCorrente = "AI2024"
        CurrentUser.GetInstance.Login("admin", "admin")
        Dim negozi() As String = {Codice(), Codice()}
        For Each n As String In negozi
            TestDb.Sql("INSERT INTO Negozio (IDNegozio, Descrizione, Indirizzo, Citta) VALUES (@p0, @p0, 'Via Roma 1', 'Milano')", n)
        Next
        If CInt(TestDb.Sql("SELECT COUNT(*) FROM Desvar WHERE Chiave = 'CAUSALE' AND Codice = 'TRA'")) = 0 Then
            TestDb.Sql("INSERT INTO Desvar (Chiave, Codice, Descrizione) VALUES ('CAUSALE', 'TRA', 'Trasferimento')")
        End If
        Return negozi
    End Function

    ''' <summary>Loads qta pieces of a new article at the shop through a packing list, as goods arrive; returns its barcode.</summary>
    Friend Shared Function Carica(ByVal negozio As String, ByVal qta As Decimal) As String
        mBarcode += 1
        ' other tests insert movements by MAX + 1: the program's counter starts past them
        TestDb.Sql("UPDATE Contatore SET Valore = (SELECT MAX(IDMovimento) FROM Movimento) WHERE IDContatore = 'Movimento' AND Valore < (SELECT MAX(IDMovimento) FROM Movimento)")
        Dim pl As New PL(Today, "0001", negozio, "", "", "", "F", "", "", "", "", "", "", 0, 0, negozio)
        pl.AggiungiRiga("", "", 0, "24AXA", Codice(), qta, "BL", "M", "24", "A", "X", "A", "", Today, "", Codice(), 1, "", "", "", "", mBarcode.ToString, "Maglia", "", "", "", "", "",
                        "", "", "", "", "", "", 25D, 10D, 0, "", "")
        pl.Salva(False, Now, False)
        Assert.Equal(PLManager.statoImportPL.OK.ToString, pl.StatoSalvataggio)
        Return mBarcode.ToString
    End Function

    ''' <summary>Types text in a cell of the grid's current row, as the user does.</summary>
    Friend Shared Sub Digita(ByVal griglia As Janus.Windows.GridEX.GridEX, ByVal colonna As String, ByVal testo As String)
        griglia.Col = griglia.RootTable.Columns(colonna).Index
        Application.DoEvents()
        Dim pane As DataGridView = griglia.Controls.OfType(Of DataGridView).First
        pane.BeginEdit(True)
        pane.EditingControl.Text = testo
        pane.EndEdit()
    End Sub

    ''' <summary>A new note from Bolle > Nuovo: the sender chosen, the reason confirmed.</summary>
    Friend Shared Function NuovaBolla(ByVal mittente As String) As viewTrasferimenti
        Dim v As viewTrasferimenti = Nothing
        Risponde(Sub() v = Vista("NuovoTR"),
                 Sub(f)
                     Ctl(f, "cmbIDNegozio").Value = mittente
                     Clic("btnOK")(f)
                 End Sub, Clic("btnOK"))
        Return v
    End Function

    <Fact>
    Public Sub J70_transfer_note_saved_with_its_lines()
        Dim negozi() As String = Prepara()
        Dim barcode As String = Carica(negozi(0), 3D)
        Dim v As viewTrasferimenti = NuovaBolla(negozi(0))
        ' a note without lines is not saved
        Assert.Equal("NESSUNA RIGA INSERITA. Impossibile salvare i dati.", Risponde(Sub() Ctl(v, "btnConferma").PerformClick()).Single)

        Ctl(v, "cmbNegozioDestinazione").Value = negozi(1)
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(v, "gridArticoli")
        g.MoveToNewRecord()
        Digita(g, "Barcode", barcode)
        Assert.Empty(Risponde(Sub() Ctl(v, "btnConferma").PerformClick()))

        Dim idT As Object = TestDb.Sql("SELECT IDTrasferimentoTServer FROM TrasferimentoT WHERE IDNegozio = @p0 AND IDNegozioDestinazione = @p1 AND NumeroTrasferimentoNegozio = '1'", negozi(0), negozi(1))
        Assert.NotNull(idT)
        Assert.Equal(barcode, TestDb.Sql("SELECT B.Barcode FROM TrasferimentoD D INNER JOIN Barcode B ON B.IDArticolo = D.IDArticolo WHERE D.IDTrasferimentoTServer = @p0 AND D.Quantita = 1", idT))
        ' the view is left once saved
        Assert.Null(Principale.objCurrentView.myView)
    End Sub

End Class
