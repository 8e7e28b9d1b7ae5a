Imports DorvoRio.Manager
Imports System.Windows.Forms
Imports Xunit

' Customers and suppliers: viewClienti, loaded as the ribbon's Clienti and Fornitori load it.
Public Class ClientiTests

    ''' <summary>
    ''' xUnit builds a new instance of the class for every Fact, so each test connects to the SERVER
    ''' database before it runs.
    ''' </summary>
    Public Sub New()
        TestDb.Connetti("SERVER")
    End Sub

    ''' <summary>A new customer or supplier entered in frmNuovoCliente, then confirmed in the view (with
    ''' fornitore, 'fornitore' ticked there and 'cliente' not).</summary>
    Private Shared Function Nuovo(ByVal vista As Control, ByVal nome As String, ByVal codice As String, Optional ByVal fornitore As Boolean = False) As Integer
        ' Inserisci only fills in the customer and leaves it unsaved; Nuovo adds the save, so a
        ' test can change the view between the two steps.
        Inserisci(vista, nome, codice, fornitore)
        Schermi.Esegui(Sub() Schermi.Premi(vista, "btnSalva"))
        ' The lookup is by RagioneSociale, which the tests make unique with a GUID fragment. When
        ' a save is refused and the lookup finds no row, the refused-save test expects CInt to
        ' give 0.
        Return CInt(TestDb.Sql("SELECT IDCliente FROM Cliente WHERE RagioneSociale = @p0", nome))
    End Function

    ''' <summary>The new customer or supplier entered in frmNuovoCliente and the view, not yet saved.</summary>
    Private Shared Sub Inserisci(ByVal vista As Control, ByVal nome As String, ByVal codice As String, ByVal fornitore As Boolean)
        ' The second lambda answers the form that the Nuovo command opens. The view's own fields
        ' are only filled once that form has been closed with btnOK.
        Schermi.Esegui(Sub() Schermi.Comando(vista, "Nuovo"),
                       Sub(f)
                           Schermi.Campo(f, "edRagSociale").Text = nome
                           Schermi.Campo(f, "edCitta").Text = "Milano"
                           Schermi.Premi(f, "btnOK")
                       End Sub)
        ' The code goes on the view, not on the form, because the save reads it from the view's
        ' edCodice.
        Schermi.Campo(vista, "edCodice").Text = codice
        ' In a single-line If, every statement after Then that is joined by colons belongs to the
        ' If. So both checkboxes change only when fornitore is True.
        If fornitore Then Schermi.Campo(vista, "chkCliente").Checked = False : Schermi.Campo(vista, "chkFornitore").Checked = True
    End Sub

    <Fact>
    Public Sub J31_cliente_nuovo_si_crea_e_si_cancella_se_non_ha_negozi()
        ' The mode has to be set before Carica, because the view is loaded the way the ribbon's
        ' Clienti loads it.
        Schermi.Principale().tipoClienteAnagrafica = ClientiManager.TipoCliente.Cliente
        Dim vista As Control = Schermi.Carica("DorvoRio.viewClienti")
        Dim nome As String = "Cliente " & Guid.NewGuid.ToString("N").Substring(0, 8)
        ' An empty code is accepted in customer mode, unlike supplier mode (see J32_J33).
        Dim id As Integer = Nuovo(vista, nome, "")
        Assert.Equal("Milano", TestDb.Sql("SELECT Citta FROM Cliente WHERE IDCliente = @p0", id))
        ' In customer mode, with no box changed, the row is saved with Tipo 'C'.
        Assert.Equal("C", TestDb.Sql("SELECT Tipo FROM Cliente WHERE IDCliente = @p0", id))

        ' with a shop it stays
        Dim negozio As String = "C" & Guid.NewGuid.ToString("N").Substring(0, 7)
        ' The shop is inserted disabled (Disabilitato 1). The next asserts show that even a
        ' disabled shop blocks the deletion.
        TestDb.Sql("INSERT INTO Negozio (IDNegozio, IDCliente, Descrizione, Disabilitato) VALUES (@p0, @p1, 'Negozio del cliente', 1)", negozio, id)
        Schermi.Esegui(Sub() Schermi.Comando(vista, "Cancella"))
        Assert.Contains(Schermi.Messaggi, Function(m) m.StartsWith("IMPOSSIBILE CANCELLARE CLIENTI CON NEGOZI"))
        ' After the refusal the customer row must still exist.
        Assert.Equal(1, CInt(TestDb.Sql("SELECT COUNT(*) FROM Cliente WHERE IDCliente = @p0", id)))

        ' With the shop gone, the same Cancella command now deletes the row.
        TestDb.Sql("DELETE FROM Negozio WHERE IDNegozio = @p0", negozio)
        Schermi.Esegui(Sub() Schermi.Comando(vista, "Cancella"))
        Assert.Equal(0, CInt(TestDb.Sql("SELECT COUNT(*) FROM Cliente WHERE IDCliente = @p0", id)))
    End Sub

    <Fact>
    Public Sub J31_J32_fornitore_spuntato_in_anagrafica_clienti_si_salva_fornitore()
        Schermi.Principale().tipoClienteAnagrafica = ClientiManager.TipoCliente.Cliente
        Dim vista As Control = Schermi.Carica("DorvoRio.viewClienti")
        Dim nome As String = "Fornitore " & Guid.NewGuid.ToString("N").Substring(0, 8)
        Dim id As Integer = Nuovo(vista, nome, "Q", True)
        ' Ticking fornitore in the customer registry is enough to store Tipo 'F', whatever mode
        ' the view was loaded in.
        Assert.Equal("F", TestDb.Sql("SELECT Tipo FROM Cliente WHERE IDCliente = @p0", id))
    End Sub

    <Fact>
    Public Sub J32_J33_fornitore_vuole_il_codice_e_l_elenco_si_esporta()
        Schermi.Principale().tipoClienteAnagrafica = ClientiManager.TipoCliente.Fornitore
        Dim vista As Control = Schermi.Carica("DorvoRio.viewClienti")
        Dim nome As String = "Fornitore " & Guid.NewGuid.ToString("N").Substring(0, 8)
        ' without its code it is refused
        Assert.Equal(0, Nuovo(vista, nome, ""))
        Assert.Contains(Schermi.Messaggi, Function(m) m.StartsWith("E' necessario inserire un codice Fornitore"))
        ' The refused entry is still in the view, so typing a code and saving again completes it
        ' without going back through frmNuovoCliente.
        Schermi.Campo(vista, "edCodice").Text = "Z"
        Schermi.Esegui(Sub() Schermi.Premi(vista, "btnSalva"))
        Assert.Equal("F", TestDb.Sql("SELECT Tipo FROM Cliente WHERE RagioneSociale = @p0", nome))

        ' GetTempFileName creates its own empty file; appending ".xls" gives a different path,
        ' which the export then writes.
        Dim xls As String = IO.Path.GetTempFileName & ".xls"
        Schermi.Esegui(Sub() Schermi.Comando(vista, "cmdEsportaCliFor"), Schermi.NomeFile(xls))
        ' Reading the export back as plain text is enough to find the new supplier's name in it.
        Assert.Contains(nome, IO.File.ReadAllText(xls))
    End Sub

    <Fact>
    Public Sub J32_fornitore_con_il_codice_di_un_altro_si_segnala_e_non_si_salva()
        Schermi.Principale().tipoClienteAnagrafica = ClientiManager.TipoCliente.Fornitore
        Dim vista As Control = Schermi.Carica("DorvoRio.viewClienti")
        ' The code is random for each run, so earlier runs' suppliers are unlikely to hold it
        ' already.
        Dim codice As String = "K" & Guid.NewGuid.ToString("N").Substring(0, 4)
        Dim primo As String = "Fornitore " & Guid.NewGuid.ToString("N").Substring(0, 8)
        Assert.NotEqual(0, Nuovo(vista, primo, codice))

        ' a second supplier with the same code: the warning is answered No
        Dim secondo As String = "Fornitore " & Guid.NewGuid.ToString("N").Substring(0, 8)
        ' The second supplier is entered in supplier mode with the first one's code and is not
        ' saved yet.
        Inserisci(vista, secondo, codice, False)
        Dim risposta As Action(Of Form) = Sub(f)
                                              Dim testo As Control = f.Controls.Find("lblMsg", True).FirstOrDefault
                                              ' Only the duplicate-code warning is answered No;
                                              ' any other dialog that comes up is answered with
                                              ' btnSi or btnOK so the save can go on to that
                                              ' warning.
                                              If testo IsNot Nothing AndAlso testo.Text.Contains("già associato") Then Schermi.Premi(f, "btnNo") Else Schermi.Premi(f, "btnSi", "btnOK")
                                          End Sub
        ' Five copies of the same handler cover a chain of up to five dialogs raised by one save.
        Schermi.Esegui(Sub() Schermi.Premi(vista, "btnSalva"), risposta, risposta, risposta, risposta, risposta)
        Assert.Contains(Schermi.Messaggi, Function(m) m.StartsWith("Il codice cliente inserito è già associato al cliente '" & primo & "'"))
        ' Answering No leaves no row for the second supplier.
        Assert.Equal(0, CInt(TestDb.Sql("SELECT COUNT(*) FROM Cliente WHERE RagioneSociale = @p0", secondo)))
    End Sub

End Class
