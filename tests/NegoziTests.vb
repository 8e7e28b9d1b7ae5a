Imports System.Windows.Forms
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager
Imports Xunit

' Stores, their operators and seasons, and the login users, through Anagrafiche > Negozi
' and Anagrafiche > Utenti at head office, on the test database.
Public Class NegoziTests

    ''' <summary>
    ''' Appends the first 7 hex digits of a new GUID, so Nuovo("N") is 8 characters. Callers that
    ''' take Substring(0, 5) keep the prefix and four random digits.
    ''' </summary>
    Private Shared Function Nuovo(ByVal prefisso As String) As String
        Return prefisso & Guid.NewGuid.ToString("N").Substring(0, 7)
    End Function

    ''' <summary>A store of its own, with a customer of its own as owner.</summary>
    Private Shared Function NuovoNegozio() As NegoziManager.Negozio
        ' Connects as SERVER and sets the shared CFGManager.IDNegozio to SERVER as well. Views
        ' opened afterwards run with that identity, and the setting stays in place for later
        ' tests.
        TestDb.Connetti("SERVER")
        CFGManager.IDNegozio = "SERVER"
        Dim cliente As New ClientiManager.Cliente(Nuovo("Cliente "), "", "", "", "", "", "", "", "", "", "", "", ClientiManager.TipoCliente.Cliente, "", "", "", "", "", Nothing, Nothing, "", "", "")
        ' The customer's IDCliente is read after nuovo and becomes the store's owner, so nuovo
        ' must fill it in.
        Call New ClientiManager().nuovo(cliente)
        Dim negozio As New NegoziManager.Negozio(Nuovo("N"), cliente.IDCliente, "Negozio di prova", "Via Roma 1", "Milano", "20100", "MI", "IT", "", "", "", "")
        Call New NegoziManager().nuovo(negozio)
        Return negozio
    End Function

    ''' <summary>Anagrafiche > Negozi with that store chosen in its list.</summary>
    Private Shared Function Negozi(ByVal negozio As NegoziManager.Negozio) As viewNegozi
        Dim v As viewNegozi = VistaDa("AnagraficaNegozi")
        CType(Ctl(v, "cmbIDNegozio"), Object).Value = negozio.IDNegozio
        ' DoEvents lets pending window messages run, so the form has loaded the chosen store
        ' before the test reads or edits its fields.
        Application.DoEvents()
        Return v
    End Function

    ' Conferma: the store's data changed on screen are written after the confirmation, with the brands
    ' checked; every brand unchecked leaves the store none.
    <Fact>
    Public Sub J34_store_master_data_saved()
        ' The brand code is "M" plus four hex digits, five characters. It is registered under the
        ' key MAR in Desvar, so the store's brand grid offers it.
        Dim marchio As String = Nuovo("M").Substring(0, 5)
        TestDb.Sql("INSERT INTO Desvar (Chiave, Codice, Descrizione) VALUES ('MAR', @p0, 'Marchio del negozio')", marchio)
        Dim negozio As NegoziManager.Negozio = NuovoNegozio()
        Dim v As viewNegozi = Negozi(negozio)
        Dim marchi As Janus.Windows.GridEX.GridEX = Ctl(v, "grdMarchi")
        ' Only the new brand is ticked. The count of one MarchioNegozio row below relies on the
        ' new store starting with none.
        marchi.GetRows.First(Function(r) CStr(r.Cells("Codice").Value) = marchio).CheckState = Janus.Windows.GridEX.RowCheckState.Checked
        ' The address shown must be the one NuovoNegozio stored, which proves the form is on this
        ' store.
        Assert.Equal("Via Roma 1", CType(Ctl(v, "edIndirizzo"), Control).Text)
        CType(Ctl(v, "edIndirizzo"), Control).Text = "Corso Italia 5"
        CType(Ctl(v, "edTelefono"), Control).Text = "0212345"
        ' The save asks for confirmation, answered Yes, and then reports success. Exactly those
        ' two messages are expected.
        Dim msg As List(Of String) = Rispondendo(Sub() CType(Ctl(v, "btnSalva"), Button).PerformClick(), Clic("btnSi"))
        Assert.Equal({"Vuoi veramente aggiornare i dati del negozio '" & negozio.IDNegozio & "'?", "Modifiche negozio registrate"}, msg.ToArray)
        Dim letto As NegoziManager.Negozio = New NegoziManager().leggiNegozio(negozio.IDNegozio)
        Assert.Equal("Corso Italia 5", letto.Indirizzo)
        Assert.Equal("0212345", letto.Telefono)
        Assert.Equal(1, TestDb.Sql("SELECT COUNT(*) FROM MarchioNegozio WHERE IDNegozio = @p0", negozio.IDNegozio))
        ' Unticking every brand and saving again must remove the store's brand rows, taking the
        ' count from 1 to 0.
        marchi.UnCheckAllRecords()
        Rispondendo(Sub() CType(Ctl(v, "btnSalva"), Button).PerformClick(), Clic("btnSi"))
        Assert.Equal(0, TestDb.Sql("SELECT COUNT(*) FROM MarchioNegozio WHERE IDNegozio = @p0", negozio.IDNegozio))
    End Sub

    ' Nuovo: an empty form; a store needs its code and its owner, then it is created after the
    ' confirmation (an empty description becomes "Negozio <code>").
    <Fact>
    Public Sub J35_new_store_created()
        Dim esistente As NegoziManager.Negozio = NuovoNegozio()
        Dim v As viewNegozi = Negozi(esistente)
        Dim codice As String = Nuovo("N")
        Comando(v, "NuovoNegozio")
        Dim salva = Sub() CType(Ctl(v, "btnSalva"), Button).PerformClick()
        ' The first save, with no code, shows only the missing-code message and needs no answer.
        Dim msg As List(Of String) = Rispondendo(salva)
        CType(Ctl(v, "edCodice"), Control).Text = codice
        ' With a code but no owner, the second save reports the missing customer.
        msg.AddRange(Rispondendo(salva))
        CType(Ctl(v, "cmbIDCliente"), Object).Value = esistente.Cliente
        ' The description is emptied so the save has to fill it as "Negozio " plus the code.
        CType(Ctl(v, "edDescrizione"), Control).Text = ""
        ' Only the third save, with code and owner set, reaches the create question, which is
        ' answered Yes.
        msg.AddRange(Rispondendo(salva, Clic("btnSi")))
        Assert.Equal({"Codice Negozio non definito." & vbCr & "Impossibile salvare i dati.", "Codice Cliente non definito." & vbCr & "Impossibile salvare i dati.",
                      "Vuoi veramente creare il negozio '" & codice & "'?", "Nuovo negozio registrato"}, msg.ToArray)
        Dim creato As NegoziManager.Negozio = New NegoziManager().leggiNegozio(codice)
        Assert.Equal(esistente.Cliente, creato.Cliente)
        Assert.Equal("Negozio " & codice, creato.Descrizione)
    End Sub

    ' Nuovo with the code of a store already stored: the save is refused and the stored store stays
    ' as it was.
    <Fact>
    Public Sub J35_new_store_with_a_stored_code_refused()
        Dim esistente As NegoziManager.Negozio = NuovoNegozio()
        Dim v As viewNegozi = Negozi(esistente)
        Comando(v, "NuovoNegozio")
        ' The code typed is the existing store's own, and an owner is set, so only the duplicate
        ' check can refuse the save.
        CType(Ctl(v, "edCodice"), Control).Text = esistente.IDNegozio
        CType(Ctl(v, "cmbIDCliente"), Object).Value = esistente.Cliente
        Dim msg As List(Of String) = Rispondendo(Sub() CType(Ctl(v, "btnSalva"), Button).PerformClick(), Schermi.Conferma())
        ' The refusal is the only message, so no create question is shown before it.
        Assert.Equal({"Codice Negozio già presente. Impossibile salvare i dati."}, msg.ToArray)
        Dim letto As NegoziManager.Negozio = New NegoziManager().leggiNegozio(esistente.IDNegozio)
        ' The stored description and address must be unchanged after the refused save.
        Assert.Equal("Negozio di prova", letto.Descrizione)
        Assert.Equal("Via Roma 1", letto.Indirizzo)
    End Sub

    ' Disabilita marks the store disabled; Cancella deletes a store without movements and refuses one
    ' with movements.
    <Fact>
    Public Sub J36_store_disabled_and_deleted()
        Dim negozio As NegoziManager.Negozio = NuovoNegozio()
        Dim v As viewNegozi = Negozi(negozio)
        ' Disabling asks for confirmation. Afterwards both the stored flag (1) and the form's
        ' checkbox show the store as disabled.
        Rispondendo(Sub() Comando(v, "DisabilitaNegozio"), Clic("btnSi"))
        Assert.Equal(1, New NegoziManager().leggiNegozio(negozio.IDNegozio).disabilitato)
        Assert.True(CType(Ctl(v, "chkDisabilitato"), CheckBox).Checked)

        ' The movement key is the highest IDMovimento plus one, or 1 on an empty table, computed
        ' inside the same INSERT.
        TestDb.Sql("INSERT INTO Movimento (IDMovimento, IDNegozio, IDArticolo, Quantita, Peso, Data, TipoMovimento, TipoDocumento) SELECT ISNULL(MAX(IDMovimento), 0) + 1, @p0, 'ART1', 1, 1, GETDATE(), 'Carico', 'Rettifica' FROM Movimento", negozio.IDNegozio)
        Dim msg As List(Of String) = Rispondendo(Sub() Comando(v, "CancellaNegozio"), Clic("btnSi"))
        ' Only the last message is checked: the refusal that follows the Yes.
        Assert.Equal("Il negozio ha dei movimenti di carico/scarico associati: IMPOSSIBILE CANCELLARLO", msg.Last)
        Assert.NotNull(New NegoziManager().leggiNegozio(negozio.IDNegozio))

        Dim senza As NegoziManager.Negozio = NuovoNegozio()
        ' The view is reopened on a second store without movements, which the same command
        ' deletes.
        v = Negozi(senza)
        Rispondendo(Sub() Comando(v, "CancellaNegozio"), Clic("btnSi"))
        Assert.Null(New NegoziManager().leggiNegozio(senza.IDNegozio))
    End Sub

    ''' <summary>The operator window's answer: name and code typed, OK clicked.</summary>
    Private Shared Function Operatore(ByVal nome As String, ByVal codice As String) As Action(Of Form)
        ' Returns the answer as a delegate, so a caller can run it on the operator window, or
        ' after other steps inside one answer.
        Return Sub(f)
                   CType(Ctl(f, "edNome"), Control).Text = nome
                   CType(Ctl(f, "edCodice"), Control).Text = codice
                   Clic("btnOK")(f)
               End Sub
    End Function

    ' Operators of the store: new (a name is required), changed, deleted.
    <Fact>
    Public Sub J37_store_operators_new_modify_delete()
        Dim negozio As NegoziManager.Negozio = NuovoNegozio()
        Dim v As viewNegozi = Negozi(negozio)
        Dim msg As List(Of String) = Rispondendo(Sub() Comando(v, "NuovoOperatore"),
                                                 Sub(f)
                                                     ' OK is clicked first with an empty name, which
                                                     ' brings up the missing-name message. The window is
                                                     ' still open, so the same answer then fills in
                                                     ' Mario/M1 and confirms.
                                                     Clic("btnOK")(f)
                                                     Operatore("Mario", "M1")(f)
                                                 End Sub)
        Assert.Equal({"Nessun nome Operatore inserito"}, msg.ToArray)
        Assert.Equal("M1", TestDb.Sql("SELECT Codice FROM Operatore WHERE IDNegozio = @p0 AND Commesso = 'Mario'", negozio.IDNegozio))

        Dim griglia As Janus.Windows.GridEX.GridEX = Ctl(v, "grdOperatori")
        ' The grid's current row picks the operator that the modify and delete commands act on.
        griglia.MoveTo(griglia.GetRows.First(Function(r) CStr(r.Cells("Nome").Value) = "Mario"))
        Rispondendo(Sub() Comando(v, "ModificaOperatore"), Operatore("Maria", "M2"))
        Assert.Equal("M2", TestDb.Sql("SELECT Codice FROM Operatore WHERE IDNegozio = @p0 AND Commesso = 'Maria'", negozio.IDNegozio))
        ' There is still one row for the store, so the change rewrote Mario rather than adding
        ' Maria.
        Assert.Equal(1, TestDb.Sql("SELECT COUNT(*) FROM Operatore WHERE IDNegozio = @p0", negozio.IDNegozio))

        ' a new operator with the name of a stored one (in other case): asked first; No saves nothing
        msg = Rispondendo(Sub() Comando(v, "NuovoOperatore"),
                          Sub(f)
                              Operatore("MARIA", "M3")(f)
                              ' "MARIA" differs from the stored "Maria" only in case, yet the
                              ' duplicate question is raised. After No the window is cancelled
                              ' only if still visible, and nothing is saved either way.
                              If f.Visible Then Clic("btnAnnulla")(f)
                          End Sub, Clic("btnNo"))
        Assert.Equal({"Nome operatore già presente." & vbCr & vbCr & "Inserire un altro operatore con lo stesso nome?"}, msg.ToArray)
        Assert.Equal(1, TestDb.Sql("SELECT COUNT(*) FROM Operatore WHERE IDNegozio = @p0", negozio.IDNegozio))

        griglia.MoveTo(griglia.GetRows.First(Function(r) CStr(r.Cells("Nome").Value) = "Maria"))
        ' Deletion asks once, answered OK. Afterwards both the table and the grid are empty.
        Rispondendo(Sub() Comando(v, "CancellaOperatore"), Clic("btnOK"))
        Assert.Equal(0, TestDb.Sql("SELECT COUNT(*) FROM Operatore WHERE IDNegozio = @p0", negozio.IDNegozio))
        Assert.Empty(griglia.GetRows)
    End Sub

    ' Selling seasons of the store: new (ending before it starts is refused), changed, deleted; the
    ' season running today is the one the start reads from the calendar.
    <Fact>
    Public Sub J38_store_seasons_new_modify_delete()
        Dim negozio As NegoziManager.Negozio = NuovoNegozio()
        Dim v As viewNegozi = Negozi(negozio)
        Dim date_ = Sub(f As Form, inizio As Date, fine As Date)
                        CType(Ctl(f, "ccInizio"), Object).Value = inizio
                        CType(Ctl(f, "ccFine"), Object).Value = fine
                    End Sub
        Dim msg As List(Of String) = Rispondendo(Sub() Comando(v, "NuovaStagione"),
                    Sub(f)
                        CType(Ctl(f, "cmbTipo"), Janus.Windows.EditControls.UIComboBox).SelectedValue = "PE"
                        CType(Ctl(f, "edAnno"), Control).Text = "31"
                        ' The first range ends before it starts, so OK is refused with the
                        ' date-range error. The window stays open for the second, valid range of
                        ' ten days either side of today.
                        date_(f, Today.AddDays(1), Today.AddDays(-1))
                        Clic("btnOK")(f)
                        date_(f, Today.AddDays(-10), Today.AddDays(10))
                        Clic("btnOK")(f)
                    End Sub)
        Assert.Equal({"Errore nell'aggiornamento della stagione, intervallo date errato"}, msg.ToArray)
        ' Today falls inside the range, so StagioneCorrente gives the type and two-digit year,
        ' "PE31". The start's lookup gives the four-digit form, "PE2031".
        Assert.Equal("PE31", Stagione.StagioneCorrente(New NegoziManager().leggiNegozio(negozio.IDNegozio), Today))
        ' the start's season of the store, from its calendar
        Assert.Equal("PE2031", Schermi.Principale().CaricaStagioneDaDB(New NegoziManager().leggiNegozio(negozio.IDNegozio), False))

        Dim griglia As Janus.Windows.GridEX.GridEX = Ctl(v, "grdStagioni")
        ' The grid shows one season, with AnnoStagione written as the year followed by the type's
        ' first letter: "31P".
        Assert.Equal({"31P"}, griglia.GetRows.Select(Function(r) CStr(r.Cells("AnnoStagione").Value)).ToArray)
        Rispondendo(Sub() Comando(v, "ModificaStagione"), Sub(f)
                                                                   ' Only the dates are changed. DataFine is then read
                                                                   ' back at date precision and must be today minus 20
                                                                   ' days.
                                                                   date_(f, Today.AddDays(-30), Today.AddDays(-20))
                                                                   Clic("btnOK")(f)
                                                               End Sub)
        Assert.Equal(Today.AddDays(-20), CDate(TestDb.Sql("SELECT DataFine FROM Stagione WHERE IDNegozio = @p0", negozio.IDNegozio)).Date)

        ' Yes deletes the store's only season, leaving no Stagione rows.
        Rispondendo(Sub() Comando(v, "CancellaStagione"), Clic("btnSi"))
        Assert.Equal(0, TestDb.Sql("SELECT COUNT(*) FROM Stagione WHERE IDNegozio = @p0", negozio.IDNegozio))
    End Sub

    ' A new season's end typed in its empty box, as the user types a date, is saved with the season.
    <Fact>
    Public Sub J38_season_end_typed_in_its_empty_box_is_saved()
        Dim negozio As NegoziManager.Negozio = NuovoNegozio()
        Dim v As viewNegozi = Negozi(negozio)
        Rispondendo(Sub() Comando(v, "NuovaStagione"),
                    Sub(f)
                        CType(Ctl(f, "cmbTipo"), Janus.Windows.EditControls.UIComboBox).SelectedValue = "AI"
                        CType(Ctl(f, "edAnno"), Control).Text = "32"
                        ' Scrivi types into the first inner control of ccFine instead of setting
                        ' Value. The text is day/month/year, so it must be stored as 31 December
                        ' 2032.
                        Scrivi(CType(Ctl(f, "ccFine"), Control).Controls(0), "31/12/2032")
                        Clic("btnOK")(f)
                    End Sub)
        Assert.Equal(New Date(2032, 12, 31), CDate(TestDb.Sql("SELECT DataFine FROM Stagione WHERE IDNegozio = @p0", negozio.IDNegozio)).Date)
    End Sub

    ' Gruppi Web: a group of the site's customer with a store and a brand ticked, saved, then published
    ' to the web site's database.
    <Fact>
    Public Sub J39_web_store_groups_saved_and_published()
        Dim negozio As NegoziManager.Negozio = NuovoNegozio()
        Dim marchio As String = Nuovo("W").Substring(0, 5)
        TestDb.Sql("INSERT INTO Desvar (Chiave, Codice, Descrizione) VALUES ('MAR', @p0, 'Marchio web')", marchio)
        TestDb.Sql("UPDATE Negozio SET ExportWeb = 1 WHERE IDNegozio = @p0", negozio.IDNegozio)
        Dim cliente As String = Nuovo("C")
        Dim gruppo As String = Nuovo("G")
        ' CodiceClienteWeb is shared configuration. Every group row checked below is looked up
        ' under this customer code.
        CFGManager.CodiceClienteWeb = cliente
        ' cnnWeb comes from DORVORIO_TEST_WEB_CNN and is the database that the check below opens
        ' directly.
        CFGManager.cnnWeb = Environment.GetEnvironmentVariable("DORVORIO_TEST_WEB_CNN")
        ' the window the Gruppi Web command of the stores' view opens
        Dim msg As List(Of String) = Rispondendo(Sub() Call New frmGruppiNegozi().ShowDialog(),
                    Sub(f)
                        ' Inside one answer the group is created, the store and the brand are
                        ' ticked, OK saves them and btnEsporta publishes. Closing the window lets
                        ' ShowDialog return.
                        NuovoGruppo(f, gruppo)
                        Spunta(Ctl(f, "grdNegozi"), "Negozio", negozio.IDNegozio)
                        Spunta(Ctl(f, "grdMarchi"), "Codice", marchio)
                        Clic("btnOK")(f)
                        Clic("btnEsporta")(f)
                        f.Close()
                    End Sub)
        ' One message in all is expected across the save and the export.
        Assert.Equal({"Aggiornamento Gruppi Negozi EFFETTUATO."}, msg.ToArray)
        Assert.Equal(negozio.IDNegozio, TestDb.Sql("SELECT Negozio FROM GruppoWebNegozio WHERE Gruppo = @p0 AND Cliente = @p1", gruppo, cliente))
        Assert.Equal(marchio, TestDb.Sql("SELECT Marchio FROM GruppoWebMarchio WHERE Gruppo = @p0 AND Cliente = @p1", gruppo, cliente))
        ' Publication is checked with SqlClient on the web database, looking up the group's
        ' description under the same group and customer codes.
        Using web As New Data.SqlClient.SqlConnection(CFGManager.cnnWeb)
            web.Open()
            Dim c As New Data.SqlClient.SqlCommand("SELECT Descrizione FROM GruppoWeb WHERE Gruppo = @g AND Cliente = @c", web)
            c.Parameters.AddWithValue("@g", gruppo)
            c.Parameters.AddWithValue("@c", cliente)
            Assert.Equal("Gruppo di prova", c.ExecuteScalar)
        End Using
        ' a second group begun in the new row below the first: the shops are listed to choose from
        Rispondendo(Sub() Call New frmGruppiNegozi().ShowDialog(),
                    Sub(f)
                        ' In the groups' new row, the store already placed in the first group must
                        ' still be listed to choose from.
                        CType(Ctl(f, "grdGruppo"), Janus.Windows.GridEX.GridEX).MoveToNewRecord()
                        Assert.Contains(CType(Ctl(f, "grdNegozi"), Janus.Windows.GridEX.GridEX).GetRows, Function(r) CStr(r.Cells("Negozio").Value) = negozio.IDNegozio)
                        f.Close()
                    End Sub)
    End Sub

    ' Gruppi Web: three stores ticked one after the other take the positions 1, 2 and 3.
    <Fact>
    Public Sub J39_web_group_stores_ticked_take_the_next_positions()
        Dim negozi As NegoziManager.Negozio() = {NuovoNegozio(), NuovoNegozio(), NuovoNegozio()}
        For Each n As NegoziManager.Negozio In negozi
            ' Each of the three stores gets ExportWeb = 1, as the single store did in the previous
            ' test.
            TestDb.Sql("UPDATE Negozio SET ExportWeb = 1 WHERE IDNegozio = @p0", n.IDNegozio)
        Next
        Dim marchio As String = Nuovo("W").Substring(0, 5)
        TestDb.Sql("INSERT INTO Desvar (Chiave, Codice, Descrizione) VALUES ('MAR', @p0, 'Marchio web')", marchio)
        Dim cliente As String = Nuovo("C"), gruppo As String = Nuovo("G")
        CFGManager.CodiceClienteWeb = cliente
        Rispondendo(Sub() Call New frmGruppiNegozi().ShowDialog(),
                    Sub(f)
                        NuovoGruppo(f, gruppo)
                        For Each n As NegoziManager.Negozio In negozi
                            Spunta(Ctl(f, "grdNegozi"), "Negozio", n.IDNegozio)
                        Next
                        Spunta(Ctl(f, "grdMarchi"), "Codice", marchio)
                        Clic("btnOK")(f)
                        f.Close()
                    End Sub)
        ' Sequenza follows the order of ticking: the stores, in array order, must read 1, 2 and 3.
        Assert.Equal({1, 2, 3}, negozi.Select(Function(n) CInt(TestDb.Sql("SELECT Sequenza FROM GruppoWebNegozio WHERE Gruppo = @p0 AND Cliente = @p1 AND Negozio = @p2", gruppo, cliente, n.IDNegozio))).ToArray)
    End Sub

    ''' <summary>Gruppi Web: a new group of that code begun in the groups' new row.</summary>
    Private Shared Sub NuovoGruppo(ByVal f As Form, ByVal gruppo As String)
        Dim g As Janus.Windows.GridEX.GridEX = Ctl(f, "grdGruppo")
        g.MoveToNewRecord()
        g.SetValue("Gruppo", gruppo)
        g.SetValue("Descrizione", "Gruppo di prova")
        ' UpdateData commits the new row, so the group exists before stores and brands are ticked
        ' against it.
        g.UpdateData()
    End Sub

    ''' <summary>Gruppi Web: the row whose column holds the value ticked, as the user ticks it.</summary>
    Private Shared Sub Spunta(ByVal g As Janus.Windows.GridEX.GridEX, ByVal colonna As String, ByVal valore As String)
        Dim r As Janus.Windows.GridEX.GridEXRow = g.GetRows.First(Function(x) CStr(x.Cells(colonna).Value) = valore)
        g.MoveTo(r)
        ' After moving to the row, Scelto is set to 1 by calling UserSetCell through Chiama, on
        ' the row just made current.
        Chiama(g, "UserSetCell", r, g.RootTable.Columns("Scelto"), 1)
    End Sub

    ''' <summary>Clicks the button beside a date, types the date and confirms it with Enter, as the user does.</summary>
    Private Shared Sub CambiaData(ByVal v As viewNegozi, ByVal pulsante As String, ByVal casella As String, ByVal data As String)
        Dim bottone As Button = Ctl(v, pulsante)
        ' the tab the dates are on, brought to the front
        Dim c As Control = bottone
        ' Climbs from the button to the top. Whenever a parent is a TabControl, the control just
        ' below it is its TabPage and gets selected, so every enclosing tab, nested or not, is in
        ' front before the click.
        While c.Parent IsNot Nothing
            If TypeOf c.Parent Is TabControl Then CType(c.Parent, TabControl).SelectedTab = CType(c, TabPage)
            c = c.Parent
        End While
        bottone.PerformClick()
        CType(Ctl(v, casella), Control).Text = data
        ' The text alone does not commit the date. The box's KeyDown handler, named after the box,
        ' is called with Enter and with Nothing as sender.
        Chiama(v, casella & "_KeyDown", Nothing, New KeyEventArgs(Keys.Enter))
    End Sub

    ' The dates of the last exchange with head office, changed by hand after two confirmations; a
    ' future date is refused.
    <Fact>
    Public Sub J40_store_sync_dates_adjusted()
        Dim negozio As NegoziManager.Negozio = NuovoNegozio()
        Dim v As viewNegozi = Negozi(negozio)
        ' The date is three days ago at 09:00, so the exact comparison below also checks that the
        ' time of day is kept.
        Dim data As Date = Today.AddDays(-3).AddHours(9)
        Dim msg As List(Of String) = Rispondendo(Sub()
                                                     ' The first date is two days ahead. After its first
                                                     ' Yes comes the future-date refusal, closed without
                                                     ' an answer, at message index 1. The two valid dates
                                                     ' then take two Yes answers each, the second being
                                                     ' "Confermi la data" at index 3.
                                                     CambiaData(v, "btnRicezioneSync", "dtaRicezioneSync", Now.AddDays(2).ToString)
                                                     CambiaData(v, "btnRicezioneSync", "dtaRicezioneSync", data.ToString)
                                                     CambiaData(v, "btnInvioSync", "dtaInvioSync", data.AddHours(1).ToString)
                                                 End Sub, Clic("btnSi"), Sub(m) m.Close(), Clic("btnSi"), Clic("btnSi"), Clic("btnSi"), Clic("btnSi"))
        Assert.Equal("Non è possibile inserire una data futura!", msg(1))
        Assert.Equal("Confermi la data " & data.ToString & "?", msg(3))
        Assert.Equal(data, CDate(TestDb.Sql("SELECT DataRicezioneDaServer FROM Negozio WHERE IDNegozio = @p0", negozio.IDNegozio)))
        Assert.Equal(data.AddHours(1), CDate(TestDb.Sql("SELECT DataInvioAServer FROM Negozio WHERE IDNegozio = @p0", negozio.IDNegozio)))
    End Sub

    ' The sell-out and fidelity send dates (shown when those exchanges are enabled), and the
    ' sell-out reset that clears the sell-out and start-up dates.
    <Fact>
    Public Sub J41_sell_out_dates_and_reset()
        Dim negozio As NegoziManager.Negozio = NuovoNegozio()
        ' The shared flags that show the sell-out and fidelity dates are set here and cleared in
        ' Finally, so later tests find them off even when an assertion fails.
        CFGManager.AbilitaSyncDradetix = True
        CFGManager.AbilitaSyncFCDradetix = True
        Try
            Dim v As viewNegozi = Negozi(negozio)
            Dim data As Date = Today.AddDays(-5)
            Rispondendo(Sub()
                            CambiaData(v, "btnSyncDradetix", "dtaSyncDradetix", data.ToString)
                            CambiaData(v, "btnSyncFCDradetix", "dtaSyncFCDradetix", data.AddDays(1).ToString)
                        End Sub, Clic("btnSi"), Clic("btnSi"), Clic("btnSi"), Clic("btnSi"))
            Assert.Equal(data, CDate(TestDb.Sql("SELECT SyncDradetix FROM Negozio WHERE IDNegozio = @p0", negozio.IDNegozio)))
            Assert.Equal(data.AddDays(1), CDate(TestDb.Sql("SELECT SyncFCDradetix FROM Negozio WHERE IDNegozio = @p0", negozio.IDNegozio)))

            ' A start-up date is stored first, so the reset's clearing of it can be seen.
            TestDb.Sql("UPDATE Negozio SET DataStartUP = GETDATE() WHERE IDNegozio = @p0", negozio.IDNegozio)
            Rispondendo(Sub() CType(Ctl(v, "btnResetSellout"), Button).PerformClick(), Clic("btnSi"))
            ' After the reset, both SyncDradetix and DataStartUP read back as DBNull.
            Assert.Equal(DBNull.Value, TestDb.Sql("SELECT SyncDradetix FROM Negozio WHERE IDNegozio = @p0", negozio.IDNegozio))
            Assert.Equal(DBNull.Value, TestDb.Sql("SELECT DataStartUP FROM Negozio WHERE IDNegozio = @p0", negozio.IDNegozio))
        Finally
            CFGManager.AbilitaSyncDradetix = False
            CFGManager.AbilitaSyncFCDradetix = False
        End Try
    End Sub

    ' The sell-out start-up: confirming its date writes the start-up file, hands it to the exchange
    ' tool's folder and records the date.
    <Fact>
    Public Sub J42_sell_out_start_up_exported()
        Dim negozio As NegoziManager.Negozio = NuovoNegozio()
        ' Each run gets a new folder under the temp path, deleted with its contents in Finally.
        Dim cartella As String = IO.Path.Combine(IO.Path.GetTempPath, Nuovo("startup"))
        IO.Directory.CreateDirectory(cartella)
        CFGManager.AbilitaSyncDradetix = True
        CFGManager.SyncDradetixByTool = True
        CFGManager.SyncDradetixByToolPath = cartella
        Try
            Dim v As viewNegozi = Negozi(negozio)
            Dim data As Date = Today.AddDays(-1)
            ' Two questions are expected, both answered Yes, and no other message.
            Dim msg As List(Of String) = Rispondendo(Sub() CambiaData(v, "btnStartUP", "dtaStartUP", data.ToString), Clic("btnSi"), Clic("btnSi"))
            Assert.Equal(2, msg.Count)
            Assert.Equal(data, CDate(TestDb.Sql("SELECT DataStartUP FROM Negozio WHERE IDNegozio = @p0", negozio.IDNegozio)))
            ' Single fails unless the folder holds exactly one file, and that file's name must
            ' contain the store code.
            Dim file As String = IO.Directory.GetFiles(cartella).Single
            Assert.Contains(negozio.IDNegozio, IO.Path.GetFileName(file))
            Dim doc As New Xml.XmlDocument
            ' Load throws on content that is not well-formed XML, which fails the test. No content
            ' is checked beyond that.
            doc.Load(file)
        Finally
            CFGManager.AbilitaSyncDradetix = False
            CFGManager.SyncDradetixByTool = False
            IO.Directory.Delete(cartella, True)
        End Try
    End Sub

    ' Anagrafiche > Utenti: a shop user created with its role and store, changed, deleted; the user
    ' logged in can't be deleted.
    <Fact>
    Public Sub J43_login_users_new_update_delete()
        Dim negozio As NegoziManager.Negozio = NuovoNegozio()
        CurrentUser.GetInstance.Login("admin", "admin")
        Dim v As viewBase = VistaDa("AnagraficaUtenti")
        Dim nome As String = Nuovo("u")
        Dim testo = Sub(casella As String, valore As String) CType(Ctl(v, casella), Control).Text = valore
        Dim salva = Sub() CType(Ctl(v, "btnSalva"), Button).PerformClick()
        Comando(v, "Nuovo")
        testo("edNome", nome)
        testo("edDescrizione", "Cassiera")
        testo("edPassword", "pw1")
        testo("edConfermaPsw", "pw1")
        CType(Ctl(v, "comboTipo"), Janus.Windows.EditControls.UIComboBox).SelectedValue = "operatore"
        CType(Ctl(v, "cmbIDNegozio"), Object).Value = negozio.IDNegozio
        Rispondendo(salva, Clic("btnSi"))
        ' Logging in as the new user checks the password, the type operatore and the linked store
        ' together. Admin is logged back in afterwards, since the rule on deleting the current
        ' user depends on who is logged in.
        Assert.True(CurrentUser.GetInstance.Login(nome, "pw1"))
        Assert.Equal(CurrentUser.TipoUtente.operatore, CurrentUser.GetInstance.Tipo)
        Assert.Equal(negozio.IDNegozio, CurrentUser.GetInstance.NegozioAssociato)
        CurrentUser.GetInstance.Login("admin", "admin")

        Dim griglia As Janus.Windows.GridEX.GridEX = Ctl(v, "gridUtenti")
        ' Selecting the user's row loads it for editing. Only the password changes, and after the
        ' confirmed save pw2 logs in.
        griglia.MoveTo(griglia.GetRows.First(Function(r) CStr(r.Cells("Nome").Value) = nome))
        testo("edPassword", "pw2")
        testo("edConfermaPsw", "pw2")
        Rispondendo(salva, Clic("btnSi"))
        Assert.True(CurrentUser.GetInstance.Login(nome, "pw2"))
        CurrentUser.GetInstance.Login("admin", "admin")

        griglia.MoveTo(griglia.GetRows.First(Function(r) CStr(r.Cells("Nome").Value) = "admin"))
        ' With admin both selected and logged in, Cancella gives only the refusal, with no
        ' question before it.
        Dim msg As List(Of String) = Rispondendo(Sub() Comando(v, "Cancella"))
        Assert.Equal({"Impossibile cancellare l'utente corrente!"}, msg.ToArray)
        griglia.MoveTo(griglia.GetRows.First(Function(r) CStr(r.Cells("Nome").Value) = nome))
        ' The new user, who is not logged in, is deleted after Yes, leaving no row under its name.
        Rispondendo(Sub() Comando(v, "Cancella"), Clic("btnSi"))
        Assert.Equal(0, TestDb.Sql("SELECT COUNT(*) FROM Utente WHERE Nome = @p0", nome))
    End Sub

End Class
