Imports System.Windows.Forms
Imports DorvoRio.Manager
Imports Xunit

' The physical inventory of a shop (JOBS.md J101-J110) through viewInventario, as the user drives it.
Public Class InventarioTests

    ''' <summary>The inventory view of a new shop, with the article searches the start prepares (frmDorvoRio.Init).</summary>
    Private Shared Function Inventario() As viewInventario
        ' the sizes, colours and seasons the head office sends: those of the test articles
        For Each d As String() In {New String() {"TAGLIA", "M"}, New String() {"TAGLIA", "L"}, New String() {"COLORE", "BL"}, New String() {"STAGIONEMETEO", "A"}}
            TestDb.Sql("IF NOT EXISTS (SELECT * FROM Desvar WHERE Chiave = @p0 AND Codice = @p1) INSERT INTO Desvar (Chiave, Codice, Descrizione, Sequenza) VALUES (@p0, @p1, @p1, 0)", d(0), d(1))
        Next
        GetType(frmDorvoRio).GetMethod("Init", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Principale, Nothing)
        Return Ribbon("btnInventario")
    End Function

    <Fact>
    Public Sub J101_new_inventory_and_count_by_barcode()
        Dim neg As String = MagazzinoTests.NuovoNegozio()
        Dim ids As List(Of String) = MagazzinoTests.NuovoArticolo("I" & Guid.NewGuid.ToString("N").Substring(0, 8), "M")
        Dim v As viewInventario = Inventario()
        Dim msg As List(Of String) = Risponde(Sub() Comando(v, "cmdNuovoInventario"), Clic("btnSi"), Clic("btnOK"), Clic("btnOK"))
        Console.WriteLine(String.Join("|", msg))
        Ctl(v, "chkAuto").Checked = True
        For i As Integer = 1 To 2
            Ctl(v, "txtBarCode").Text = "800" & ids(0)
            msg = Risponde(Sub() Tasto(Ctl(v, "txtBarCode"), Keys.Return))
            Console.WriteLine(String.Join("|", msg))
        Next
        Assert.Equal(2, CInt(TestDb.Sql("SELECT Quantita FROM MovimentiInventario WHERE IDNegozio = @p0 AND IDArticolo = @p1", neg, ids(0))))
        v.FindForm.Close()
    End Sub

End Class
