Imports System.Windows.Forms
Imports DorvoRio.Manager
Imports Xunit

' Invoices (JOBS.md §4 K): the screens of the Fatture tab as the user drives them, at head office.
Public Class FattureTests

    <Fact>
    Public Sub J119_invoice_preferences_saved()
        TrasferimentiTests.Prepara()
        Dim valore As Boolean = Not CFGManager.ChiediNDocOrigineFattura
        Dim v As viewPreferenzeFatture = Vista("btnPreferenzaFAT")
        Ctl(v, "chkChiediNDocOrigine").Checked = valore
        Ctl(v, "btnOK").PerformClick()
        CFGManager.caricaImpostazioni()
        Assert.Equal(valore, CFGManager.ChiediNDocOrigineFattura)
        Assert.Null(Principale.objCurrentView.myView)
    End Sub

    ''' <summary>
    ''' A note of one piece from the shop, invoiced from the transfers' archive ('Crea Fattura') to a recipient typed by
    ''' hand, and saved (F10); returns the invoice's ID.
    ''' </summary>
    Friend Shared Function Fattura(ByVal negozi() As String, ByVal ragioneSociale As String) As Integer
        Dim negozio As String = negozi(0)
        TrasferimentiTests.SalvaBolla(negozio, negozi(1), TrasferimentiTests.Carica(negozio, 2D))
        CFGManager.AbilitaFatture = True
        Risponde(Sub() Comando(TrasferimentiTests.Archivio(negozio), "Fattura"))
        Dim v As viewFatture = Principale.objCurrentView.myView
        ' the note has no recipient: refused
        Assert.StartsWith("E' necessario inserire la Ragione Sociale", Risponde(Sub() Ctl(v, "btnConferma").PerformClick()).Single)
        Risponde(Sub() Comando(v, "DatiClienteMan"),
                 Sub(f)
                     Ctl(f, "edRagSociale").Text = ragioneSociale
                     Ctl(f, "edPIVA").Text = "12345678903"
                     Clic("btnOK")(f)
                 End Sub, Clic("btnSi"), Clic("btnSi"), Clic("btnSi"))
        Risponde(Sub() Ctl(v, "btnConferma").PerformClick())
        Return CInt(TestDb.Sql("SELECT MAX(IDFatturaTServer) FROM FatturaT WHERE IDNegozio = @p0 AND RagioneSociale = @p1", negozio, ragioneSociale))
    End Function

    <Fact>
    Public Sub J115_invoice_made_from_a_note_saved_with_its_lines()
        Dim id As Integer = Fattura(TrasferimentiTests.Prepara(), "Bianchi Spa")
        Assert.Equal(1D, CDec(TestDb.Sql("SELECT SUM(Qta) FROM FatturaD WHERE IDFatturaTServer = @p0", id)))
        Assert.Equal("12345678903", TestDb.Sql("SELECT PIVA FROM FatturaT WHERE IDFatturaTServer = @p0", id))
        ' the view closes once saved
        Assert.IsNotType(Of viewFatture)(Principale.objCurrentView.myView)
    End Sub

    <Fact>
    Public Sub J118_invoice_counter_added_for_the_shop()
        Dim neg As String = TrasferimentiTests.Prepara()(0)
        Dim cliente As Integer = CInt(TestDb.Sql("DECLARE @id int = (SELECT ISNULL(MAX(IDCliente), 0) + 1 FROM Cliente); " &
                                                 "INSERT INTO Cliente (IDCliente, RagioneSociale, Tipo) VALUES (@id, @p0, 'C'); UPDATE Negozio SET IDCliente = @id WHERE IDNegozio = @p0; SELECT @id", neg))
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
        ' the shop leaves its client: the web groups' test (NegoziTests.J39) lists every shop that has one
        TestDb.Sql("UPDATE Negozio SET IDCliente = NULL WHERE IDNegozio = @p0", neg)
    End Sub

End Class
