Imports System.Data
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports DorvoRio.Manager
Imports Xunit

' The till (CLIENT mode): receipts made in viewScontrini as the ribbon opens it, printed through
' CassaManager on the POS for .NET stand-in, whose journal PointOfService.journal.txt is read back.
Public Class CassaTests

    ''' <summary>Answers the program's modal windows as a user would, pressing the named button.</summary>
    Private Class Risposte
        Implements IDisposable
        Private ReadOnly timer As New Timer With {.Interval = 100}
        Public ReadOnly Bottoni As New Dictionary(Of String, String)
        Public ReadOnly Messaggi As New List(Of String)
        Public ReadOnly Testi As New Dictionary(Of String, String)
        ''' <summary>What the user types into a window before answering it, by the window's type name.</summary>
        Public ReadOnly Azioni As New Dictionary(Of String, Action(Of Form))
        Private ReadOnly visti As New HashSet(Of Form)
        Private ReadOnly risposti As New HashSet(Of Form)

        Public Sub New()
            AddHandler timer.Tick, AddressOf Rispondi
            timer.Start()
        End Sub

        Private Sub Rispondi(sender As Object, e As EventArgs)
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                If Not f.Modal OrElse Not f.Visible Then Continue For
                ' answered the tick after it is seen, once its Shown has run
                If visti.Add(f) OrElse Not risposti.Add(f) Then Continue For
                Dim nome As String = f.GetType.Name
                If nome = "frmMsgBox" Then Messaggi.Add(f.Controls.Find("lblMsg", True)(0).Text)
                Testi(nome) = String.Join("|", Tutti(f).Select(Function(c) c.Text))
                Dim azione As Action(Of Form) = Nothing
                If Azioni.TryGetValue(nome, azione) Then azione(f)
                ' an input box (Interaction.InputBox) is a plain form: Return confirms it
                If nome = "Form" Then f.AcceptButton.PerformClick() : Continue For
                Dim bottone As String = Nothing
                If Not Bottoni.TryGetValue(nome, bottone) Then bottone = If(f.Controls.Find("btnSi", True).Any(Function(c) c.Visible), "btnSi", "btnOK")
                ' a window without that button is answered by its action alone (a file dialog, the tables' map)
                If f.Controls.Find(bottone, True).Any Then CType(f.Controls.Find(bottone, True)(0), Button).PerformClick()
            Next
        End Sub

        Private Shared Function Tutti(c As Control) As IEnumerable(Of Control)
            Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(Tutti(x)))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            timer.Dispose()
        End Sub
    End Class

    Private Shared Function Chiama(oggetto As Object, metodo As String, ParamArray argomenti() As Object) As Object
        Dim m As MethodInfo = oggetto.GetType.GetMethods(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).First(Function(x) x.Name = metodo AndAlso x.GetParameters.Length = argomenti.Length)
        Return m.Invoke(oggetto, argomenti)
    End Function

    ''' <summary>A control or field the designer declares (Friend) or the class keeps to itself.</summary>
    Private Shared Function Membro(oggetto As Object, nome As String) As Object
        Dim t As Type = oggetto.GetType
        While t IsNot Nothing
            Dim p As PropertyInfo = t.GetProperty(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
            If p IsNot Nothing Then Return p.GetValue(oggetto)
            Dim f As FieldInfo = t.GetField(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then Return f.GetValue(oggetto)
            t = t.BaseType
        End While
        Throw New MissingMemberException(oggetto.GetType.Name, nome)
    End Function

    ''' <summary>Runs a command of a view's toolbar as a click does.</summary>
    Private Shared Sub Comando(vista As Control, chiave As String)
        ' a click comes from the message loop: what is waiting there goes first
        Application.DoEvents()
        Dim cm = CType(Membro(vista, "cmdViewManager"), Janus.Windows.UI.CommandBars.UICommandManager)
        Chiama(vista, "cmdViewManager_CommandClick", cm, New Janus.Windows.UI.CommandBars.CommandEventArgs(cm.Commands.Cast(Of Janus.Windows.UI.CommandBars.UICommand).First(Function(c) c.Key = chiave)))
    End Sub

    ''' <summary>
    ''' Shows a view as the main window's panel does, and starts it as its LoadedObjectView
    ''' notification does (VistaCaricata); the view is disposed with its window.
    ''' </summary>
    Private Shared Function Apri(vista As Control) As Control
        ' the main window's view tab, selected as the ribbon leaves it
        Dim pannello = CType(Membro(Principale, "uiVistaPanel"), Janus.Windows.UI.Dock.UIPanel)
        pannello.Closed = False
        CType(Membro(Principale, "uiTabVistaPanel"), Janus.Windows.UI.Dock.UIPanelGroup).SelectedPanel = pannello
        Dim finestra As New Form With {.Width = 1200, .Height = 800}
        ' in the panel's container, as LoadObjectView hosts it: the receipt's title is the panel's text
        Dim contenitore As New Panel With {.Dock = DockStyle.Fill}
        vista.Dock = DockStyle.Fill
        contenitore.Controls.Add(vista)
        finestra.Controls.Add(contenitore)
        If Principale.objCurrentView Is Nothing Then Principale.Ribbon1_CommandClick(Nothing, New Janus.Windows.Ribbon.CommandEventArgs(New Janus.Windows.Ribbon.ButtonCommand))
        finestra.Show()
        Application.DoEvents()
        If vista.GetType.GetMethod("VistaCaricata", BindingFlags.Instance Or BindingFlags.NonPublic) IsNot Nothing Then Chiama(vista, "VistaCaricata", vista.Name)
        Return vista
    End Function

    ''' <summary>Lines read in from a barcode file ("code;quantity" a line), as '<= Da File' does.</summary>
    Private Shared Sub Righe(vista As Control, ParamArray righe() As String)
        Dim elenco As String = Path.GetTempFileName
        File.WriteAllLines(elenco, righe)
        Chiama(vista, "CaricaArticoliDaFile", elenco)
        File.Delete(elenco)
    End Sub

    ''' <summary>A shop of its own, the till's shop, with one article of 50.00.</summary>
    Private Shared Function NuovoNegozio() As String
        CFGManager.caricaImpostazioni()
        TestDb.Connetti("CLIENT")
        Dim negozio As String = "C" & Guid.NewGuid.ToString("N").Substring(0, 8)
        TestDb.Sql("INSERT INTO Negozio (IDNegozio, Descrizione, Citta) VALUES (@p0, 'Cassa di prova', 'Milano')", negozio)
        TestDb.Sql("INSERT INTO Articolo (IDArticolo, Articolo, Descrizione, Taglia, Colore, Gruppo, Famiglia, Sesso, Linea, Tipologia, Continuativo, Fascia, Reparto, Tema, " &
                   "Occasione, Costo, Prezzo, Prezzo1, Prezzo2, Prezzo3, Prezzo4, Prezzo5, Stato, Tipo, DataIns, UserIns, DataMod, UserMod, Anno, Azione, Collezione, DataUltimoPrezzo, " &
                   "Marchio, NumStagione, Stagione, Uscita, StatoPrezzo, LockArticolo, Categoria, StatoPrezzoClient, StampaInStagione, CMP, Iva, Um) VALUES (@p0, @p0, 'Giacca prova', '48', 'NE', 'G', 'F', 'U', 'L', '', 'n', " &
                   "'A', 'R', 'T', 'O', 20, 50, 50, 50, 50, 50, 50, 'Visibile', 'Intero', GETDATE(), 'test', GETDATE(), 'test', '24', '', 'C', GETDATE(), 'M', '1', 'P', 'U', 'Aperto', 'Editabile', 0, 'Aperto', 1, 20, '22', 'PZ')", negozio & "A")
        CFGManager.IDNegozio = negozio
        CFGManager.CassaPredefinita = 1
        CFGManager.StagioneCorrente = "P 2024"
        CFGManager.Multiscontrini = False
        CFGManager.ScontriniApriTouchAllAvvio = False
        CFGManager.TipoCassa = CassaManager.TipoCassa.OPOS
        CFGManager.LeggiDatiDaCassa = True
        CFGManager.EmettiScontrinoFiscale = True
        CFGManager.ChiediDatiPagamento = False
        CFGManager.ChiudiScontrino = False
        CFGManager.ScontriniControllaMarchio = False
        Return negozio
    End Function

    Private Shared Function Valore(vista As Control, campo As String) As Decimal
        Return CDec(CType(Membro(vista, campo), Janus.Windows.GridEX.EditControls.NumericEditBox).Value)
    End Function

    Private Shared Function Giornale() As List(Of String)
        Return If(File.Exists("PointOfService.journal.txt"), File.ReadAllLines("PointOfService.journal.txt").ToList, New List(Of String))
    End Function

    ''' <summary>What the fiscal printer of that name has journalled since line da, entry after entry ("|").</summary>
    Private Shared Function Registrato(da As Integer, stampante As String) As String
        Return String.Join("|", Giornale.Skip(da).Where(Function(l) l.Contains("[FiscalPrinter/" & stampante & "] ")).Select(Function(l) l.Substring(l.IndexOf("] ") + 2)))
    End Function

    ''' <summary>The bytes that the print queue of that name (scripts/stampante.sh) has written so far.</summary>
    Private Shared Function Stampato(ByVal coda As String) As Long
        Dim uscita As New FileInfo(Path.Combine(Path.GetDirectoryName(Environment.GetEnvironmentVariable("CUPS_SERVER")), "out", coda & ".prn"))
        Return If(uscita.Exists, uscita.Length, 0)
    End Function

    ''' <summary>A receipt of 50.00 in cash saved as the till saves it (Scontrino.Salva).</summary>
    ''' <summary>The receipt printed on the FASY/ASEM register, which takes its commands as files in a folder of the
    ''' shop's (stubs/CassaFasy answers them); the lines of the register's journal.</summary>
    Private Shared Function StampaFasy(sc As ScontrinoManager.Scontrino, negozio As String, secondaCopia As Boolean) As List(Of String)
        Dim cartella As String = Path.Combine(Path.GetTempPath, negozio)
        Directory.CreateDirectory(cartella)
        CFGManager.CartellaInputCassaFiscale = cartella & Path.DirectorySeparatorChar
        CFGManager.CartellaOutputCassaFiscale = cartella & Path.DirectorySeparatorChar
        Dim registratore As New CassaFasy.Registratore(cartella, cartella)
        registratore.Avvia()
        Dim fasy As New CassaManager(CassaManager.TipoCassa.FASY_VOLA, 1, 9600, IO.Ports.Parity.None, 8, IO.Ports.StopBits.One, False)
        fasy.Stampa(sc, secondaCopia)
        registratore.Ferma()
        StampaFasy = File.ReadAllLines(registratore.Giornale).ToList
        Directory.Delete(cartella, True)
    End Function

    Private Shared Function Salvato(negozio As String) As ScontrinoManager.Scontrino
        Dim fili As New List(Of Threading.Thread)
        Dim sc As New ScontrinoManager.Scontrino(negozio, 50D, fili, 50D, 0D, 0D, 0D, 50D, Cassa:=1, Data:=Now, Anno:="24", stagione:="P")
        sc.AggiungiRiga(negozio & "A", 50D, 1D, 0D, 0D, 50D, ScontrinoManager.TipoVendita.VEN)
        sc.Salva("CLIENT", Now)
        ' its copy to the web services ends before the next write (the SQL replacement takes one writer at a time)
        fili.ForEach(Sub(t) t.Join())
        Return sc
    End Function

    <Fact>
    Public Sub J44_new_receipt_opens_for_the_till_shop_and_day()
        Dim negozio As String = NuovoNegozio()
        CFGManager.CassaPredefinita = 3
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
            Assert.StartsWith(negozio & " - Cassa di prova", CType(Membro(v, "lblNegozio"), Label).Text)
            Assert.Equal("3", CType(Membro(v, "lblNCassa"), Label).Text)
            Assert.Equal(Now.Date, CDate(Membro(v, "Data")))
        End Using
    End Sub

    ' Scontrini > Nuovo, then Annulla in 'Dati Scontrino': the receipt's view unloads itself and the main window stays, empty.
    <Fact>
    Public Sub J44_new_receipt_cancelled_leaves_the_main_window_empty()
        NuovoNegozio()
        Using r As New Risposte
            r.Bottoni("frmRichiediNegozioData") = "btnAnnulla"
            Vista("NuovoSC")
            Assert.True(r.Testi.ContainsKey("frmRichiediNegozioData"))
        End Using
        Assert.Null(Principale.objCurrentView.myView)
    End Sub

    <Fact>
    Public Sub J45_last_article_repeated_adds_a_line()
        Dim negozio As String = NuovoNegozio()
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
            Righe(v, negozio & "A;1")
            Comando(v, "RipetiArticolo")
            Assert.Equal(100D, Valore(v, "edTotale"))
            Assert.Equal(2D, Valore(v, "edNrCapi"))
        End Using
    End Sub

    ' A new article from the till (frmNuovoArticoloSC) with no similar article has no description: with its size and
    ' colour chosen, OK warns, the window stays open, and nothing is saved.
    <Fact>
    Public Sub J45_new_article_from_the_till_without_a_description_is_not_saved()
        NuovoNegozio()
        For Each d As String() In {New String() {"TAGLIA", "48"}, New String() {"COLORE", "NE"}}
            TestDb.Sql("IF NOT EXISTS (SELECT * FROM Desvar WHERE Chiave = @p0 AND Codice = @p1) INSERT INTO Desvar (Chiave, Codice, Descrizione, Sequenza) VALUES (@p0, @p1, @p1, 0)", d(0), d(1))
        Next
        Dim articolo As String = "N" & Guid.NewGuid.ToString("N").Substring(0, 8).ToUpper
        Dim f As New frmNuovoArticoloSC("80" & (BitConverter.ToUInt64(Guid.NewGuid.ToByteArray, 0) Mod 100000000000UL).ToString("00000000000"), articolo)
        Schermi.Esegui(Sub() f.ShowDialog(),
                       Sub(x)
                           Schermi.Campo(x, "cmbTaglia").SelectedValue = "48"
                           Schermi.Campo(x, "cmbColore").SelectedValue = "NE"
                           Schermi.Premi(x, "btnOK")
                           Schermi.Premi(x, "btnAnnulla")
                       End Sub)
        Assert.Equal({"DESCRIZIONE Articolo NON IMPOSTATA."}, Schermi.Messaggi)
        Assert.Null(f.NuovoArticolo)
        Assert.Equal(0, CInt(TestDb.Sql("SELECT COUNT(*) FROM Articolo WHERE Articolo = @p0", articolo)))
    End Sub

    ' A partial receipt (PARZIALE): two of three lines chosen in the grid, a line added after choosing them; the receipt
    ' saved holds the two lines chosen.
    <Fact>
    Public Sub J53_partial_receipt_keeps_the_lines_chosen_when_a_line_is_added()
        Dim negozio As String = NuovoNegozio()
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
            Righe(v, negozio & "A;1")
            Comando(v, "RipetiArticolo")
            Comando(v, "RipetiArticolo")
            CType(Membro(v, "chkParziale"), CheckBox).Checked = True
            Dim griglia = CType(Membro(v, "gridArticoli"), Janus.Windows.GridEX.GridEX).Controls.OfType(Of DataGridView).First
            Application.DoEvents()
            griglia.ClearSelection()
            griglia.Rows(0).Selected = True
            griglia.Rows(1).Selected = True
            Application.DoEvents()
            Comando(v, "RipetiArticolo")
            Comando(v, "Salva")
        End Using
        Assert.Equal(2, CInt(TestDb.Sql("SELECT COUNT(*) FROM ScontrinoD AS D INNER JOIN ScontrinoT AS T ON T.IDScontrinoTServer = D.IDScontrinoTServer WHERE T.IDNegozio = @p0", negozio)))
    End Sub

    ' A partial receipt (PARZIALE): two of three lines chosen, then a barcode typed into the grid's new row + Enter; the
    ' receipt saved holds the two lines chosen (the line typed, like a line added, is no choice).
    <Fact>
    Public Sub J53_partial_receipt_keeps_the_lines_chosen_when_a_barcode_is_typed_in_the_grid()
        Dim negozio As String = NuovoNegozio()
        Dim barcode As String = "80" & (Now.Ticks Mod 100000000000L).ToString("00000000000")
        ArticoloDallaSede(negozio, barcode)
        Chiama(Principale, "Init")
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
            Righe(v, barcode & ";1")
            Comando(v, "RipetiArticolo")
            Comando(v, "RipetiArticolo")
            CType(Membro(v, "chkParziale"), CheckBox).Checked = True
            Dim griglia = CType(Membro(v, "gridArticoli"), Janus.Windows.GridEX.GridEX)
            Dim celle = griglia.Controls.OfType(Of DataGridView).First
            Application.DoEvents()
            celle.ClearSelection()
            celle.Rows(0).Selected = True
            celle.Rows(1).Selected = True
            Application.DoEvents()
            ' the new row clicked, to type into it
            Dim cella As Drawing.Rectangle = celle.GetCellDisplayRectangle(1, celle.Rows.Count - 1, False)
            Schermi.Accoda(celle, &H201, 1, (cella.Y + 2) << 16 Or (cella.X + 2))
            Schermi.Accoda(celle, &H202, 0, (cella.Y + 2) << 16 Or (cella.X + 2))
            Application.DoEvents()
            TrasferimentiTests.Digita(griglia, "Barcode", barcode)
            Chiama(celle, "ProcessDialogKey", Keys.Enter)
            Application.DoEvents()
            Comando(v, "Salva")
        End Using
        Assert.Equal(2, CInt(TestDb.Sql("SELECT COUNT(*) FROM ScontrinoD AS D INNER JOIN ScontrinoT AS T ON T.IDScontrinoTServer = D.IDScontrinoTServer WHERE T.IDNegozio = @p0", negozio)))
    End Sub

    ' On the touch till (InterfacciaTouch) a partial receipt's lines are chosen by taps, each tap adding its line: two of
    ' three tapped, a line added; the receipt saved holds the two tapped.
    <Fact>
    Public Sub J53_touch_partial_receipt_keeps_the_lines_tapped()
        Dim negozio As String = NuovoNegozio()
        CFGManager.InterfacciaTouch = True
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
            Righe(v, negozio & "A;1")
            Comando(v, "RipetiArticolo")
            Comando(v, "RipetiArticolo")
            CType(Membro(v, "chkParziale"), CheckBox).Checked = True
            Dim griglia = CType(Membro(v, "gridArticoli"), Janus.Windows.GridEX.GridEX).Controls.OfType(Of DataGridView).First
            Application.DoEvents()
            For Each riga As Integer In {0, 1}
                Dim cella As Drawing.Rectangle = griglia.GetCellDisplayRectangle(1, riga, False)
                Schermi.Accoda(griglia, &H201, 1, (cella.Y + 2) << 16 Or (cella.X + 2))
                Schermi.Accoda(griglia, &H202, 0, (cella.Y + 2) << 16 Or (cella.X + 2))
                Application.DoEvents()
            Next
            Comando(v, "RipetiArticolo")
            Comando(v, "Salva")
        End Using
        CFGManager.InterfacciaTouch = False
        Assert.Equal(2, CInt(TestDb.Sql("SELECT COUNT(*) FROM ScontrinoD AS D INNER JOIN ScontrinoT AS T ON T.IDScontrinoTServer = D.IDScontrinoTServer WHERE T.IDNegozio = @p0", negozio)))
    End Sub

    <Fact>
    Public Sub J45_touch_panel_closed_and_opened_again_restores_each_layout_s_columns()
        Dim negozio As String = NuovoNegozio()
        CFGManager.ScontriniApriTouchAllAvvio = True
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
            Righe(v, negozio & "A;1")
            Dim colonne = CType(Membro(v, "gridArticoli"), Janus.Windows.GridEX.GridEX).RootTable.Columns
            Comando(v, "cmdApriTouch")
            Dim standard = colonne.Select(Function(c) c.Key & c.Visible & c.Width).ToList
            Comando(v, "cmdApriTouch")
            Assert.Equal({"Barcode", "Descrizione", "Importo"}, colonne.Where(Function(c) c.Visible).Select(Function(c) c.Key).OrderBy(Function(k) k))
            Assert.Equal(110, colonne("Importo").Width)
            Comando(v, "cmdApriTouch")
            Assert.Equal(standard, colonne.Select(Function(c) c.Key & c.Visible & c.Width).ToList)
            Assert.Equal(50D, Valore(v, "edTotale"))
        End Using
    End Sub

    <Fact>
    Public Sub J46_discount_applied_to_every_line()
        Dim negozio As String = NuovoNegozio()
        CFGManager.Sconto1 = 10
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
            r.Bottoni("frmSelezionaSconto") = "btnSconto1"
            Righe(v, negozio & "A;1")
            Comando(v, "ScontoRighe")
            Assert.Equal(45D, Valore(v, "edTotale"))
        End Using
    End Sub

    <Fact>
    Public Sub J47_line_price_and_quantity_changed_with_the_server_unlock_code()
        Dim negozio As String = NuovoNegozio()
        CFGManager.AbilitaScontoSoloDaServer = True
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
            Righe(v, negozio & "A;1")
            r.Azioni("Form") = Sub(f) f.Controls.OfType(Of TextBox).First.Text = "1A1"
            Comando(v, "Importo")
            Assert.False(r.Testi.ContainsKey("frmModificaRigaArticolo"))
            ' the key the till shows is turned into the unlock code on the head office's frmSbloccoSconti
            r.Azioni("Form") = Sub(f)
                                   Dim chiave As String = f.Controls.OfType(Of Label).First.Text.Split(":"c)(1).Trim
                                   Using server As New DorvoRio.frmSbloccoSconti
                                       CType(Membro(server, "txtCodiceClient"), Janus.Windows.GridEX.EditControls.NumericEditBox).Value = CLng(chiave)
                                       Chiama(server, "txtSblocco_ButtonClick", Nothing, EventArgs.Empty)
                                       f.Controls.OfType(Of TextBox).First.Text = CType(Membro(server, "txtSblocco"), Control).Text
                                   End Using
                               End Sub
            r.Azioni("frmModificaRigaArticolo") = Sub(f)
                                                      CType(Membro(f, "edPrezzo"), Janus.Windows.GridEX.EditControls.NumericEditBox).Value = 40D
                                                      CType(Membro(f, "edQuantita"), Janus.Windows.GridEX.EditControls.NumericEditBox).Value = 2D
                                                  End Sub
            Comando(v, "Importo")
            Assert.Equal(80D, Valore(v, "edTotale"))
            Assert.Equal(2D, Valore(v, "edNrCapi"))
        End Using
        CFGManager.AbilitaScontoSoloDaServer = False
    End Sub

    <Fact>
    Public Sub J48_J50_line_turned_into_a_return_then_deleted()
        Dim negozio As String = NuovoNegozio()
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
            Righe(v, negozio & "A;1")
            Comando(v, "TipoAzione")
            Assert.Equal(-50D, Valore(v, "edTotale"))
            CType(Membro(v, "gridArticoli"), Janus.Windows.GridEX.GridEX).MoveFirst()
            Comando(v, "CancellaRiga")
            Assert.Equal(0D, Valore(v, "edTotale"))
        End Using
    End Sub

    <Fact>
    Public Sub J49_return_line_carries_the_original_fiscal_receipt()
        Dim negozio As String = NuovoNegozio()
        TestDb.Sql("UPDATE ScontrinoT SET NumeroScontrinoCassa = 7, Chiusura = 3 WHERE IDScontrinoTServer = @p0", Salvato(negozio).IDScontrinoTServer)
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
            Righe(v, negozio & "A;1")
            Comando(v, "TipoAzione")
            ' closure and number typed as "closure-number": the date is looked up from the sale
            r.Azioni("dlgDatiScontrinoReso") = Sub(f) CType(Membro(f, "edNSCF"), Control).Text = "3-7"
            CType(Membro(v, "gridArticoli"), Janus.Windows.GridEX.GridEX).MoveFirst()
            Comando(v, "DatiReso")
            Comando(v, "Salva")
        End Using
        Assert.Equal("7 3 " & negozio, CStr(TestDb.Sql("SELECT CAST(R.NumeroScOrigine AS nvarchar(9)) + ' ' + CAST(R.NumChiusuraScOrigine AS nvarchar(9)) + ' ' + R.IDNegozio FROM ScontrinoD_DatiReso R " &
            "JOIN ScontrinoD D ON D.IDScontrinoDServer = R.IDScontrinoDServer JOIN ScontrinoT T ON T.IDScontrinoTServer = D.IDScontrinoTServer WHERE T.IDNegozio = @p0 AND T.Totale = -50", negozio)))
    End Sub

    ' The sale looked up in 'Cerca' (frmResoSC, as Dati Reso opens it) for a line with no stock movement: the line
    ' chosen still carries its receipt's number, closure and date.
    <Fact>
    Public Sub J49_sale_found_for_a_return_without_its_stock_movement_carries_its_fiscal_receipt()
        Dim negozio As String = NuovoNegozio()
        Dim id As Integer = Salvato(negozio).IDScontrinoTServer
        TestDb.Sql("UPDATE ScontrinoT SET NumeroScontrinoCassa = 7, Chiusura = 3 WHERE IDScontrinoTServer = @p0", id)
        TestDb.Sql("DELETE FROM Movimento WHERE CodiceDocumento = @p0", id)
        Using r As New Risposte, x As New DorvoRio.frmResoSC(negozio & "A", "48", "NE", negozio, False)
            Assert.Equal(DialogResult.OK, x.ShowDialog)
            Assert.Equal("7 3 " & Today.ToShortDateString, x.Articolo.NumScReso & " " & x.Articolo.ChiusuraScReso & " " & CDate(x.Articolo.DataScReso).ToShortDateString)
            Assert.Equal(0D, x.Articolo.Deduzione)
        End Using
    End Sub

    <Fact>
    Public Sub J51_sales_operator_changed_on_every_line()
        Dim negozio As String = NuovoNegozio()
        TestDb.Sql("INSERT INTO Operatore (IDOperatore, IDNegozio, Commesso, Codice) VALUES (5, @p0, 'Anna', 'A5')", negozio)
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
            Righe(v, negozio & "A;1")
            ' the operator's code typed in frmRichiediOperatore
            r.Azioni("frmRichiediOperatore") = Sub(f) CType(Membro(f, "cmbIDOperatore"), Control).Text = "A5"
            Comando(v, "cmdCambiaOperatore")
            Comando(v, "Salva")
        End Using
        Assert.Equal(5, CInt(TestDb.Sql("SELECT D.IDOperatore FROM ScontrinoD D JOIN ScontrinoT T ON T.IDScontrinoTServer = D.IDScontrinoTServer WHERE T.IDNegozio = @p0", negozio)))
    End Sub

    ' J51: the operator picked in the combo's list (its drop-down opened, the row clicked), OK: the window is disposed
    ' after use, and the next one takes the user's click on its OK through its message loop.
    <Fact>
    Public Sub J51_operator_picked_from_the_combo_s_list()
        Dim negozio As String = NuovoNegozio()
        TestDb.Sql("INSERT INTO Operatore (IDOperatore, IDNegozio, Commesso, Codice) VALUES (6, @p0, 'Bruno', 'B6')", negozio)
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
            Righe(v, negozio & "A;1")
            r.Azioni("frmRichiediOperatore") = Sub(f)
                                                   Dim combo = CType(Membro(f, "cmbIDOperatore"), Janus.Windows.GridEX.EditControls.MultiColumnCombo)
                                                   combo.Controls.OfType(Of Button).First.PerformClick()
                                                   Chiama(combo.DropDownList, "OnClick", EventArgs.Empty)
                                               End Sub
            Comando(v, "cmdCambiaOperatore")
            r.Bottoni("frmRichiediOperatore") = "nessuno"
            r.Azioni("frmRichiediOperatore") = Sub(f)
                                                   Schermi.Accoda(CType(Membro(f, "btnOK"), Control), &H201, 1, &H50005)
                                                   Schermi.Accoda(CType(Membro(f, "btnOK"), Control), &H202, 0, &H50005)
                                               End Sub
            Comando(v, "cmdCambiaOperatore")
            Comando(v, "Salva")
        End Using
        Assert.Equal(6, CInt(TestDb.Sql("SELECT D.IDOperatore FROM ScontrinoD D JOIN ScontrinoT T ON T.IDScontrinoTServer = D.IDScontrinoTServer WHERE T.IDNegozio = @p0", negozio)))
    End Sub

    <Fact>
    Public Sub J52_promotion_applied_on_the_line_reversed_and_applied_again()
        Dim negozio As String = NuovoNegozio()
        CFGManager.AbilitaPromoArticolo = True
        ' three for the price of two and a 20.00 piece
        Dim promo As Integer = New Random().Next(100000, 999999)
        TestDb.Sql("INSERT INTO ArticoliPromoT (ID, Codice, QtaVendita, QtaPromo, PrzPromo, Stato) VALUES (@p0, 'P3', 3, 1, 20, 0)", promo)
        TestDb.Sql("INSERT INTO ArticoliPromoD (ID, IDT, Articolo, Stato) VALUES (@p0, @p0, @p1, 0)", promo, negozio & "A")
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
            Righe(v, negozio & "A;3")
            Assert.Equal(120D, Valore(v, "edTotale"))
            Comando(v, "cmdStornaPromo")
            Assert.Equal(150D, Valore(v, "edTotale"))
            Comando(v, "cmdApplicaPromo")
            Assert.Equal(120D, Valore(v, "edTotale"))
        End Using
    End Sub

    ' The promoted line's data opened (Importo) and the window cancelled: the line keeps its promotion.
    <Fact>
    Public Sub J52_promoted_line_s_data_opened_and_cancelled_keeps_the_promotion()
        Dim negozio As String = NuovoNegozio()
        CFGManager.AbilitaPromoArticolo = True
        Dim promo As Integer = New Random().Next(100000, 999999)
        TestDb.Sql("INSERT INTO ArticoliPromoT (ID, Codice, QtaVendita, QtaPromo, PrzPromo, Stato) VALUES (@p0, 'P3', 3, 1, 20, 0)", promo)
        TestDb.Sql("INSERT INTO ArticoliPromoD (ID, IDT, Articolo, Stato) VALUES (@p0, @p0, @p1, 0)", promo, negozio & "A")
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
            Righe(v, negozio & "A;3")
            r.Bottoni("frmModificaRigaArticolo") = "btnAnnulla"
            CType(Membro(v, "gridArticoli"), Janus.Windows.GridEX.GridEX).MoveFirst()
            Comando(v, "Importo")
            Assert.True(r.Testi.ContainsKey("frmModificaRigaArticolo"))
            Comando(v, "Salva")
        End Using
        Assert.Equal(120D, CDec(TestDb.Sql("SELECT SUM(D.Importo) FROM ScontrinoD D JOIN ScontrinoT T ON T.IDScontrinoTServer = D.IDScontrinoTServer WHERE T.IDNegozio = @p0", negozio)))
    End Sub

    ' A promotion of three for the price of two over two lines of the same article, one piece and then two, applied:
    ' one piece only is sold at the promotion's price, the line of two at the price averaged over its pieces.
    <Fact>
    Public Sub J52_promotion_over_two_lines_discounts_only_its_pieces()
        Dim negozio As String = NuovoNegozio()
        CFGManager.AbilitaPromoArticolo = True
        Dim promo As Integer = New Random().Next(100000, 999999)
        TestDb.Sql("INSERT INTO ArticoliPromoT (ID, Codice, QtaVendita, QtaPromo, PrzPromo, Stato) VALUES (@p0, 'P3', 3, 1, 20, 0)", promo)
        TestDb.Sql("INSERT INTO ArticoliPromoD (ID, IDT, Articolo, Stato) VALUES (@p0, @p0, @p1, 0)", promo, negozio & "A")
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
            Righe(v, negozio & "A;1", negozio & "A;2")
            Assert.Equal(150D, Valore(v, "edTotale"))
            Comando(v, "cmdApplicaPromo")
            Assert.Equal(120D, Valore(v, "edTotale"))
            Assert.Empty(r.Messaggi)
        End Using
    End Sub

    <Fact>
    Public Sub J52_head_office_promotion_applied_and_reversed_on_the_shop_till_and_saved()
        Dim negozio As String = NuovoNegozio()
        CFGManager.AbilitaPromoArticolo = True
        ' at the head office, on its article of 25.00: a new promotion "2 for 40.00", the article added, saved for its shops
        ArticoloDallaSede(negozio, negozio,
            Sub(art)
                ' the screen's table adapters reach the head office's database through the program's setting
                Dim impostazioni = CType(GetType(DorvoRio.frmDorvoRio).Assembly.GetType("DorvoRio.My.MySettings").GetProperty("Default").GetValue(Nothing), Configuration.ApplicationSettingsBase)
                impostazioni("cnnDbNegozi") = Environment.GetEnvironmentVariable("DORVORIO_TEST_WEB_CNN")
                DorvoRio.fendalia.common.CurrentUser.GetInstance.Login("admin", "admin")
                Using r As New Risposte, v As Control = Apri(New DorvoRio.viewArticoliPromo)
                    r.Azioni("frmNuovaPromoArticoli") = Sub(f)
                                                             CType(Membro(f, "edCodice"), Control).Text = "P" & negozio
                                                             Membro(f, "edQtaVendita").Value = 2D
                                                             Membro(f, "edPrzVendita").Value = 25D
                                                             Membro(f, "edImportoPromoRichiesto").Value = 40D
                                                         End Sub
                    Comando(v, "cmdNuovo")
                    r.Azioni("frmCodiceArticolo") = Sub(f) CType(Membro(f, "txtCodice"), Control).Text = negozio
                    r.Azioni("SelectTaglieColori") = Sub(f) CType(Membro(f, "grdTagliaColore"), DataGridView).Rows(0).Cells("MSel").Value = 1
                    CType(Membro(v, "btnAggiungiArticolo"), Button).PerformClick()
                    CType(Membro(v, "btnOK"), Button).PerformClick()
                End Using
                impostazioni("cnnDbNegozi") = Environment.GetEnvironmentVariable("DORVORIO_TEST_CNN")
            End Sub)
        Dim promo As Integer = CInt(TestDb.Sql("SELECT ID FROM ArticoliPromoT WHERE Codice = @p0", "P" & negozio))
        ' two pieces read on the shop's till, one a line
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
            Righe(v, negozio & ";1", negozio & ";1")
            Assert.Equal(50D, Valore(v, "edTotale"))
            Scorciatoia(CType(v, DorvoRio.viewBase), "cmdApplicaPromo")
            Assert.Equal(40D, Valore(v, "edTotale"))
            Scorciatoia(CType(v, DorvoRio.viewBase), "cmdStornaPromo")
            Assert.Equal(50D, Valore(v, "edTotale"))
            Scorciatoia(CType(v, DorvoRio.viewBase), "cmdApplicaPromo")
            Comando(v, "Salva")
            Assert.Empty(r.Messaggi)
        End Using
        Dim promozione As String = "FROM ScontrinoD D JOIN ScontrinoT T ON T.IDScontrinoTServer = D.IDScontrinoTServer WHERE T.IDNegozio = @p0 AND D.FasciaPrezzo = @p1"
        Assert.Equal(40D, CDec(TestDb.Sql("SELECT SUM(D.Importo) " & promozione, negozio, promo)))
        Assert.Equal(2, CInt(TestDb.Sql("SELECT COUNT(*) " & promozione, negozio, promo)))
    End Sub

    <Fact>
    Public Sub J58_table_laid_on_the_map_and_its_kitchen_order_printed()
        Dim negozio As String = NuovoNegozio()
        Dim tavoli As String = Path.Combine(Path.GetTempPath, negozio), comanda As String = Path.Combine(Path.GetTempPath, negozio & ".txt")
        CFGManager.ScontriniSalvaTavoli = True
        CFGManager.ScontriniPathTavoli = tavoli
        CFGManager.TERMICAStampaCommessa = True
        CFGManager.StampaDirettamenteEtichette = False
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
            ' a table dragged from the palette onto the room and titled
            r.Azioni("dlgVisualizzaTavoli") = Sub(f) f.BeginInvoke(Sub() Chiama(f, "pnlLocale_DragDrop", Membro(f, "pnlLocale"), New DragEventArgs(New DataObject(Membro(f, "lblTavolo")), 0, 10, 10, DragDropEffects.Copy, DragDropEffects.Copy)))
            r.Azioni("Form") = Sub(f) f.Controls.OfType(Of TextBox).First.Text = "Tavolo 5"
            Comando(v, "ApriVistaTavoli")
            Assert.EndsWith(";1;Tavolo 5", File.ReadAllText(Path.Combine(tavoli, "Testata01.csv")))
            ' the table chosen on the map (a double click on its tile) brings its receipt tab forward
            CType(Membro(Principale, "uiTabVistaPanel"), Janus.Windows.UI.Dock.UIPanelGroup).SelectedPanel = CType(Membro(Principale, "uiVistaPanel"), Janus.Windows.UI.Dock.UIPanel)
            r.Azioni("dlgVisualizzaTavoli") = Sub(f) f.BeginInvoke(Sub() Chiama(CType(Membro(f, "pnlLocale"), Control).Controls.OfType(Of DorvoRio.ctrTavolo).First(Function(t) t.Iesimo = 1), "immagine_DoubleClick", Nothing, EventArgs.Empty))
            Comando(v, "ApriVistaTavoli")
            Assert.Equal("uiVista1Panel", CType(Membro(Principale, "uiTabVistaPanel"), Janus.Windows.UI.Dock.UIPanelGroup).SelectedPanel.Name)
            ' the kitchen order of the lines read in, on the thermal printer
            Righe(v, negozio & "A;2")
            r.Azioni("DialogForm") = Sub(f) f.BeginInvoke(Sub() Schermi.NomeFile(comanda)(f))
            Comando(v, "StampaComanda")
            ' a line more, on the printer of the till's kitchen order (not the thermal one), that the settings name by default
            CFGManager.TERMICAStampaCommessa = False
            Dim prima As Long = Stampato("PosPrinter")
            Righe(v, negozio & "A;1")
            Comando(v, "StampaComanda")
            Assert.True(Threading.SpinWait.SpinUntil(Function() Stampato("PosPrinter") > prima, 10000))
        End Using
        Assert.Contains("2 x Giacca prova" & vbLf, File.ReadAllText(comanda))
        CFGManager.ScontriniSalvaTavoli = False
        DorvoRio.frmDorvoRio.objCurrentViewShow = Nothing
        Directory.Delete(tavoli, True)
        File.Delete(comanda)
    End Sub

    ' The table laid opens its receipt in a tab of its own from its heading (TestataNN.csv), dated the day the register keeps.
    <Fact>
    Public Sub J58_table_laid_is_billed_on_the_register_and_saved()
        Dim negozio As String = NuovoNegozio()
        CFGManager.ScontriniSalvaTavoli = True
        CFGManager.ScontriniPathTavoli = Path.Combine(Path.GetTempPath, negozio)
        ' the table's tab shown, so that its receipt loads as in the program (the main window stays hidden)
        Dim tab As Control = Principale.Controls.Find("uiVista1PanelContainer", True)(0), pannello As Control = tab.Parent
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini), finestra As New Form
            finestra.Controls.Add(tab)
            finestra.Show()
            r.Azioni("dlgVisualizzaTavoli") = Sub(f) f.BeginInvoke(Sub() Chiama(f, "pnlLocale_DragDrop", Membro(f, "pnlLocale"), New DragEventArgs(New DataObject(Membro(f, "lblTavolo")), 0, 10, 10, DragDropEffects.Copy, DragDropEffects.Copy)))
            Comando(v, "ApriVistaTavoli")
            Dim tavolo As Control = Principale.objCurrentView1.myView
            Righe(tavolo, negozio & "A;1")
            Comando(tavolo, "Salva")
            pannello.Controls.Add(tab)
            Assert.Empty(r.Messaggi)
        End Using
        Assert.Equal(50D, CDec(TestDb.Sql("SELECT Totale FROM ScontrinoT WHERE IDNegozio = @p0", negozio)))
        CFGManager.ScontriniSalvaTavoli = False
        DorvoRio.frmDorvoRio.objCurrentViewShow = Nothing
    End Sub

    <Fact>
    Public Sub J53_receipt_confirmed_is_printed_on_the_register_and_saved()
        Dim negozio As String = NuovoNegozio()
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
            Righe(v, negozio & "A;1")
            Comando(v, "Salva")
            Assert.Empty(r.Messaggi)
        End Using
        ' the register's own number, the last receipt its journal closed
        Dim chiuso As String = Giornale.Last(Function(l) l.Contains("RECEIPT CLOSED #"))
        Assert.Equal("sf." & chiuso.Substring(chiuso.IndexOf("#") + 1), CStr(TestDb.Sql("SELECT TipoPagamento + CAST(NumeroScontrinoCassa AS nvarchar(10)) FROM ScontrinoT WHERE IDNegozio = @p0 AND Totale = 50", negozio)))
        Assert.Contains(Giornale, Function(l) l.Contains("ITEM 'Giacca prova' price=50"))
        ' the piece sold leaves the shop's stock
        Assert.Equal(-1D, CDec(TestDb.Sql("SELECT GiacenzaTotale FROM Giacenza WHERE IDArticolo = @p0 AND IDNegozio = @p1", negozio & "A", negozio)))
    End Sub

    ' F9 is the key of 'Giacenza - F9', shown; 'Sc. Fiscale - F9', hidden, keeps the receipt fiscal.
    <Fact>
    Public Sub J45_J54_F9_opens_the_stock_and_the_receipt_stays_fiscal()
        Dim negozio As String = NuovoNegozio()
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
            r.Bottoni("frmGiacenza") = "btnEsci"
            Righe(v, negozio & "A;1")
            Scorciatoia(CType(v, DorvoRio.viewBase), "Giacenza")
            Assert.True(r.Testi.ContainsKey("frmGiacenza"))
            Comando(v, "Salva")
        End Using
        Assert.True(CInt(TestDb.Sql("SELECT NumeroScontrinoCassa FROM ScontrinoT WHERE IDNegozio = @p0", negozio)) > 0)
    End Sub

    ' The payment window (ChiediDatiPagamento): the amount applied typed key by key, 40 of 50, stays as typed and
    ' deducts 10 from the receipt saved.
    <Fact>
    Public Sub J53_amount_typed_in_the_payment_window_deducts_from_the_receipt()
        Dim negozio As String = NuovoNegozio()
        CFGManager.ChiediDatiPagamento = True
        Dim scritto As String = Nothing, inizio As Integer = Giornale.Count
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
            r.Azioni("frmPagamentoScontrino") = Sub(f)
                                                     Dim importo As TextBox = CType(Membro(f, "edImportoDedotto"), TextBox)
                                                     importo.Focus()
                                                     importo.SelectAll()
                                                     Schermi.Scrivi(importo, "40")
                                                     scritto = importo.Text
                                                     Schermi.Tasto(f, Keys.F1)
                                                 End Sub
            Righe(v, negozio & "A;1")
            Comando(v, "Salva")
        End Using
        Assert.Equal("40", scritto)
        Assert.Equal(10D, CDec(TestDb.Sql("SELECT Deduzione FROM ScontrinoT WHERE IDNegozio = @p0", negozio)))
        ' the register's receipt adds up: 50 less the deduction of 10 is the total of 40, paid with no change
        Assert.Equal(40D, CDec(TestDb.Sql("SELECT Totale FROM ScontrinoT WHERE IDNegozio = @p0", negozio)))
        Assert.Matches("\|SUBTOTAL 50,00\|SUBTOTAL AmountDiscount 'Deduzione' 10[,0]*\|TOTAL 40[,0]* PAYMENT 40[,0]* 'CONTANTE'\|RECEIPT CLOSED #\d+\|RECEIPT END$", Registrato(inizio, "- NESSUNA -"))
    End Sub

    ''' <summary>A fiscal receipt (register number 7) of one line of 50.00, to be paid in frmConfermaSC.</summary>
    Private Shared Function FiscaleDaPagare() As ScontrinoManager.Scontrino
        Dim negozio As String = NuovoNegozio()
        FiscaleDaPagare = New ScontrinoManager.Scontrino(negozio, 0D, New List(Of Threading.Thread), 50D, NScontrinoFiscale:=7)
        FiscaleDaPagare.AggiungiRiga(negozio & "A", 50D, 1D, 0D, 0D, 50D, ScontrinoManager.TipoVendita.VEN)
    End Function

    ''' <summary>The amount typed over the field's own, the field entered as the cashier does.</summary>
    Private Shared Sub Digita(campo As TextBox, testo As String)
        campo.Focus()
        campo.SelectAll()
        Schermi.Scrivi(campo, testo)
    End Sub

    ' The payment confirmation window (frmConfermaSC): 40 paid, a deduction of 10 typed and Enter pressed in its field
    ' pays the discounted 40 in cash exactly, and the receipt keeps the deduction.
    <Fact>
    Public Sub J53_deduction_typed_and_Enter_in_its_field_pays_the_discounted_total()
        Dim sc As ScontrinoManager.Scontrino = FiscaleDaPagare()
        Dim f As New frmConfermaSC(sc), esito As DialogResult
        Schermi.Esegui(Sub() esito = f.ShowDialog(),
                       Sub(x)
                           Digita(CType(Membro(x, "edVersato"), TextBox), "40")
                           Digita(CType(Membro(x, "edDeduzione"), TextBox), "10")
                           Schermi.Tasto(x, Keys.Enter)
                           Schermi.Premi(x, "btnAnnulla")
                       End Sub)
        Assert.Empty(Schermi.Messaggi)
        Assert.Equal(DialogResult.OK, esito)
        Assert.Equal(10D, sc.Deduzione)
        Assert.Equal(40D, f.TotaleScontrino)
    End Sub

    ' A deduction of 10 taken, then one of 60 that no line covers: refused, its field back to 0; 50 paid in cash leaves
    ' the receipt with no deduction and its total of 50, as the window shows.
    <Fact>
    Public Sub J53_deduction_refused_after_one_taken_leaves_the_receipt_undiscounted()
        Dim sc As ScontrinoManager.Scontrino = FiscaleDaPagare()
        Dim f As New frmConfermaSC(sc), esito As DialogResult
        Schermi.Esegui(Sub() esito = f.ShowDialog(),
                       Sub(x)
                           Dim deduzione As TextBox = CType(Membro(x, "edDeduzione"), TextBox), versato As TextBox = CType(Membro(x, "edVersato"), TextBox)
                           Digita(deduzione, "10")
                           Digita(versato, "0")
                           Digita(deduzione, "60")
                           Digita(versato, "50")
                           Schermi.Tasto(x, Keys.F1)
                           Schermi.Premi(x, "btnAnnulla")
                       End Sub)
        Assert.Equal({"Nessuna riga inserita con importo superiore o uguale alla deduzione richiesta." & vbNewLine & "Impossibile applicare la deduzione richiesta."}, Schermi.Messaggi)
        Assert.Equal(DialogResult.OK, esito)
        Assert.Equal(0D, sc.Deduzione)
        Assert.Equal(50D, f.TotaleScontrino)
    End Sub

    ' The payment window's CARTE / BUONI: two shop vouchers given from the NEGOZIO menu, the first deleted from its grid
    ' (confirmed); the receipt is saved with the one kept, whose use is registered, and the deleted one is not.
    <Fact>
    Public Sub J53_voucher_given_in_the_payment_window_and_one_deleted_saves_the_one_kept()
        Dim negozio As String = NuovoNegozio()
        CFGManager.ChiediDatiPagamento = True
        CFGManager.ScontoBuoniNegozio = 0
        Dim codici As New Queue(Of String)({"B1" & negozio, "B2" & negozio})
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
            r.Azioni("frmDatiPromo") = Sub(f) CType(Membro(f, "edCodice"), TextBox).Text = codici.Dequeue
            ' from the window's own loop, where the code's and the deletion's windows are answered in turn
            r.Azioni("frmPagamentoScontrino") = Sub(f) f.BeginInvoke(Sub()
                                                                          Dim cm = CType(Membro(f, "UiCommandManager1"), Janus.Windows.UI.CommandBars.UICommandManager)
                                                                          For i As Integer = 1 To 2
                                                                              Chiama(cm, "Execute", cm.Commands.Cast(Of Janus.Windows.UI.CommandBars.UICommand).First(Function(c) c.Key = "BS_NEGOZIO"), Nothing)
                                                                          Next
                                                                          Dim buoni = CType(Membro(f, "grdBuoni"), Janus.Windows.GridEX.GridEX)
                                                                          buoni.MoveFirst()
                                                                          buoni.Delete()
                                                                          Schermi.Tasto(f, Keys.F1)
                                                                      End Sub)
            Righe(v, negozio & "A;1")
            Comando(v, "Salva")
        End Using
        Const promo As String = " FROM ScontrinoT_Promo AS P INNER JOIN ScontrinoT AS T ON T.IDScontrinoTServer = P.IDScontrinoTServer WHERE T.IDNegozio = @p0"
        Assert.Equal(1, CInt(TestDb.Sql("SELECT COUNT(*)" & promo, negozio)))
        Assert.Equal("BS NEGOZIO B2" & negozio, CStr(TestDb.Sql("SELECT P.Tipo + ' ' + P.Circuito + ' ' + P.Codice" & promo, negozio)))
        Assert.Equal(negozio, CStr(TestDb.Sql("SELECT UtilizzatoA FROM BuonoSconto WHERE CodiceBuono = @p0", "B2" & negozio)))
        Assert.Null(TestDb.Sql("SELECT UtilizzatoA FROM BuonoSconto WHERE CodiceBuono = @p0", "B1" & negozio))
    End Sub

    ' The Epson register (EPSON_FP), ChiudiScontrino off: the view prints the lines with Stampa and ends the receipt with
    ' AnnullaStampa or FineStampa on CassaManagers of their own, on the device that began it. Annulla in the payment
    ' window voids it and saves nothing; the lines stay, and the next Conferma prints, closes and saves them.
    <Fact>
    Public Sub J53_Epson_receipt_cancelled_in_the_payment_window_is_voided_and_saved_at_the_next_Conferma()
        Dim negozio As String = NuovoNegozio()
        CFGManager.TipoCassa = CassaManager.TipoCassa.EPSON_FP
        CFGManager.ChiediDatiPagamento = True
        Dim inizio As Integer = Giornale.Count
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
            r.Azioni("frmPagamentoScontrino") = Sub(f) Schermi.Tasto(f, Keys.Escape)
            Righe(v, negozio & "A;1", negozio & "A;1")
            Comando(v, "Salva")
            Assert.Equal(100D, Valore(v, "edTotale"))
            r.Azioni("frmPagamentoScontrino") = Sub(f) Schermi.Tasto(f, Keys.F1)
            Comando(v, "Salva")
            Assert.Empty(r.Messaggi)
        End Using
        Dim scontrino As String = "RECEIPT BEGIN\|(ITEM 'Giacca prova'[^|]*\|MESSAGE ''\|){2}SUBTOTAL 100,00\|"
        Assert.Matches("^" & scontrino & "RECEIPT VOID 'Scontrino annullato'\|" & scontrino & "TOTAL [^|]*'CONTANTE'\|RECEIPT CLOSED #\d+\|RECEIPT END$", Registrato(inizio, "EpsonFP1"))
        Assert.Equal(2, CInt(TestDb.Sql("SELECT COUNT(*) FROM ScontrinoD D JOIN ScontrinoT T ON T.IDScontrinoTServer = D.IDScontrinoTServer WHERE T.IDNegozio = @p0", negozio)))
        Assert.Equal(-2D, CDec(TestDb.Sql("SELECT GiacenzaTotale FROM Giacenza WHERE IDArticolo = @p0 AND IDNegozio = @p1", negozio & "A", negozio)))
    End Sub

    ' The OPOS register, ChiudiScontrino off: Annulla in the payment window voids the receipt that Stampa left open on
    ' the printer, and the next Conferma prints and closes it; with ChiudiScontrino on, a receipt is printed and closed
    ' once paid.
    <Fact>
    Public Sub J53_OPOS_receipt_cancelled_in_the_payment_window_is_voided_and_saved_at_the_next_Conferma()
        Dim negozio As String = NuovoNegozio()
        CFGManager.ChiediDatiPagamento = True
        Dim inizio As Integer = Giornale.Count
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
            r.Azioni("frmPagamentoScontrino") = Sub(f) Schermi.Tasto(f, Keys.Escape)
            Righe(v, negozio & "A;1")
            Comando(v, "Salva")
            Assert.Equal(50D, Valore(v, "edTotale"))
            r.Azioni("frmPagamentoScontrino") = Sub(f) Schermi.Tasto(f, Keys.F1)
            Comando(v, "Salva")
            CFGManager.ChiudiScontrino = True
            Righe(v, negozio & "A;1")
            Comando(v, "Salva")
            Assert.Empty(r.Messaggi)
        End Using
        Dim scontrino As String = "RECEIPT BEGIN\|ITEM 'Giacca prova'[^|]*\|SUBTOTAL 50,00\|"
        Assert.Matches("^" & scontrino & "RECEIPT VOID 'ANNULLO'(\|" & scontrino & "TOTAL [^|]*'CONTANTE'\|RECEIPT CLOSED #\d+\|RECEIPT END){2}$", Registrato(inizio, "- NESSUNA -"))
        Assert.Equal(-2D, CDec(TestDb.Sql("SELECT GiacenzaTotale FROM Giacenza WHERE IDArticolo = @p0 AND IDNegozio = @p1", negozio & "A", negozio)))
    End Sub

    ' The OPOS register, ChiudiScontrino off, payments split: 10 given as ALTRO, then 50 in cash for the 40 left; the
    ' register gets each payment for its own amount, the cash last with its change, and the receipt is saved with both.
    <Fact>
    Public Sub J53_OPOS_receipt_paid_in_two_ways_is_closed_on_the_register_and_saved()
        Dim negozio As String = NuovoNegozio()
        CFGManager.ChiediDatiPagamento = True
        CFGManager.SuddividiImportoPagamento = True
        CFGManager.TipoPagamentoALTRO = True
        Dim inizio As Integer = Giornale.Count
        Try
            Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
                r.Azioni("frmPagamentoScontrino") = Sub(f)
                                                         CType(Membro(f, "edVersato"), Janus.Windows.GridEX.EditControls.NumericEditBox).Value = 10D
                                                         Schermi.Tasto(f, Keys.F5)
                                                         CType(Membro(f, "edVersato"), Janus.Windows.GridEX.EditControls.NumericEditBox).Value = 50D
                                                         Schermi.Tasto(f, Keys.F1)
                                                     End Sub
                Righe(v, negozio & "A;1")
                Comando(v, "Salva")
                Assert.Empty(r.Messaggi)
            End Using
        Finally
            CFGManager.SuddividiImportoPagamento = False
            CFGManager.TipoPagamentoALTRO = False
        End Try
        Assert.Matches("\|SUBTOTAL 50,00\|TOTAL 50[,0]* PAYMENT 10[,0]* 'ALTRO'\|TOTAL 50[,0]* PAYMENT 50[,0]* 'CONTANTE'\|CHANGE 10[,0]*\|RECEIPT CLOSED #\d+\|RECEIPT END$", Registrato(inizio, "- NESSUNA -"))
        Assert.Equal(10D, CDec(TestDb.Sql("SELECT VersatoALTRO FROM ScontrinoT WHERE IDNegozio = @p0 AND VersatoCONT = 50", negozio)))
    End Sub

    ''' <summary>
    ''' The head office's article of that code and barcode, in stock at the shop, sent with Invia Dati (as SyncTests
    ''' does) and received by the shop's Sincronizza Dati; its IdArticolo. sede runs at the head office, with the article, before the sending.
    ''' </summary>
    Private Shared Function ArticoloDallaSede(negozio As String, codice As String, Optional sede As Action(Of String) = Nothing) As String
        SyncTests.Sede()
        Dim nm As New NegoziManager
        nm.nuovo(New NegoziManager.Negozio(negozio, 0, "Cassa di prova", "", "Milano", "", "", "", "", "", "", ""))
        Dim art As String = SyncTests.NuovoArticolo(codice)
        Call New MovimentiManager().nuovo(New MovimentiManager.Movimento(negozio, art, 4, Now, MovimentiManager.Movimento.TipoDocumentoEnum.Bolla, "1", 25D, 5D, 22D, "P", "24", 0, 1D, 0), MovimentiManager.TipoChiamante.Server)
        ' what else the head office holds for the shop, with the article
        If sede IsNot Nothing Then sede(art)
        CFGManager.FTPPath = Environment.GetEnvironmentVariable("DORVORIO_TEST_FTP")
        CFGManager.FTPPassword = "dorvorio"
        Dim neg As NegoziManager.Negozio = nm.leggiNegozio(negozio)
        Assert.True(New FilesManager(CFGManager.FilesSrcPath, CFGManager.FTPPath).putFTPFiles(New SyncManager(New List(Of Threading.Thread)).esportaDati(neg, False, False, False, Date.MinValue), neg, FilesManager.TipoChiamante.Server))
        SyncTests.Negozio(negozio)
        Assert.Equal({"Sincronizzazione completata con successo!"}, SyncTests.Sincronizza())
        Return art
    End Function

    <Fact>
    Public Sub J53_article_sent_by_the_head_office_is_sold_on_the_shop_till()
        Dim negozio As String = NuovoNegozio()
        Dim art As String = ArticoloDallaSede(negozio, negozio)
        ' the article's code read on the till and the receipt saved
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
            Righe(v, negozio & ";1")
            Comando(v, "Salva")
            Assert.Empty(r.Messaggi)
        End Using
        Assert.Equal(25D, CDec(TestDb.Sql("SELECT D.Importo FROM ScontrinoD D JOIN ScontrinoT T ON T.IDScontrinoTServer = D.IDScontrinoTServer WHERE T.IDNegozio = @p0 AND D.IDArticolo = @p1", negozio, art)))
    End Sub

    ' J45: the barcode typed in the till's grid (the grid's cell edit, then Enter) makes a line of that article, and
    ' Conferma saves it with its article, amount and action.
    <Fact>
    Public Sub J45_J53_barcode_typed_in_the_grid_is_saved_as_the_receipt_s_line()
        Dim negozio As String = NuovoNegozio()
        Dim barcode As String = "80" & (Now.Ticks Mod 100000000000L).ToString("00000000000")
        Dim art As String = ArticoloDallaSede(negozio, barcode)
        ' the article searches the start prepares (frmDorvoRio.Init)
        Chiama(Principale, "Init")
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
            Dim griglia = CType(Membro(v, "gridArticoli"), Janus.Windows.GridEX.GridEX)
            TrasferimentiTests.Digita(griglia, "Barcode", barcode)
            Chiama(griglia.Controls.OfType(Of DataGridView).First, "ProcessDialogKey", Keys.Enter)
            Assert.Equal(25D, Valore(v, "edTotale"))
            Comando(v, "Salva")
            Assert.Empty(r.Messaggi)
        End Using
        Dim righe As String = "FROM ScontrinoD D JOIN ScontrinoT T ON T.IDScontrinoTServer = D.IDScontrinoTServer WHERE T.IDNegozio = @p0"
        Assert.Equal(1, CInt(TestDb.Sql("SELECT COUNT(*) " & righe, negozio)))
        Assert.Equal(art & " VEN 25", CStr(TestDb.Sql("SELECT D.IDArticolo + ' ' + D.TipoAzione + ' ' + CAST(CAST(D.Importo AS int) AS nvarchar(10)) " & righe, negozio)))
    End Sub

    ' J45: a touch category and its button, open to the shop (Accesso) as the head office's sync sends them: the new
    ' receipt's touch panel shows the category, the category its button, and the button adds its article.
    <Fact>
    Public Sub J45_touch_button_sent_by_the_head_office_adds_its_article()
        Dim negozio As String = NuovoNegozio()
        CFGManager.TouchAbilitato = True
        Dim id As Integer = New Random().Next(100000, 999999)
        ArticoloDallaSede(negozio, negozio, Sub(art)
                                                TestDb.Sql("INSERT INTO TouchCategoria (IDCategoria, Descrizione, Sequenza, IDStile, Note) VALUES (@p0, 'Giacche', 1, 0, '')", id)
                                                TestDb.Sql("INSERT INTO TouchPulsante (IDPulsante, IDCategoria, Sequenza, IDArticolo, Descrizione, Altezza, Larghezza, IDStile, Note, Coefficente, Prezzo) VALUES (@p0, @p0, 1, @p1, 'Giacca', 60, 120, 0, '', 1, 0)", id, art)
                                                TestDb.Sql("INSERT INTO Accesso (Tabella, Chiave, IDNegozio, Accesso) VALUES ('TouchCategoria', @p0, @p1, 1), ('TouchPulsante', @p0, @p1, 1)", id, negozio)
                                            End Sub)
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
            Comando(v, "cmdApriTouch")
            CType(v.Controls.Find("btnGrp" & id, True).Single, Button).PerformClick()
            CType(v.Controls.Find("btnArt" & id, True).Single, Button).PerformClick()
            Assert.Equal(25D, Valore(v, "edTotale"))
        End Using
        CFGManager.TouchAbilitato = False
    End Sub

    ' A receipt is saved with the closure number the register gives it (the Z report under way), and a
    ' return typed in as "closure-number" through 'Dati Reso' finds it and is linked to it.
    <Fact>
    Public Sub J49_receipt_saved_with_the_register_s_closure_and_a_return_linked_to_it_through_Dati_Reso()
        Dim negozio As String = NuovoNegozio()
        CFGManager.CassaModalitaRT = True
        Try
            Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
                Righe(v, negozio & "A;1")
                Comando(v, "Salva")
                Dim vendita As String = CStr(TestDb.Sql("SELECT CAST(Chiusura AS nvarchar(9)) + '-' + CAST(NumeroScontrinoCassa AS nvarchar(9)) FROM ScontrinoT WHERE IDNegozio = @p0", negozio))
                Dim chiuso As String = Giornale.Last(Function(l) l.Contains("RECEIPT CLOSED #"))
                Assert.Equal(Giornale.Where(Function(l) l.Contains("[FiscalPrinter/- NESSUNA -] Z REPORT")).Count + 1 & "-" & chiuso.Substring(chiuso.IndexOf("#") + 1), vendita)
                ' in RT mode the line turned into a return asks at once for the sale it comes from
                r.Azioni("dlgDatiScontrinoReso") = Sub(f) CType(Membro(f, "edNSCF"), Control).Text = vendita
                Righe(v, negozio & "A;1")
                Comando(v, "TipoAzione")
                Comando(v, "Salva")
                Assert.Equal(vendita.Replace("-", " "), CStr(TestDb.Sql("SELECT CAST(R.NumChiusuraScOrigine AS nvarchar(9)) + ' ' + CAST(R.NumeroScOrigine AS nvarchar(9)) FROM ScontrinoD_DatiReso R " &
                    "JOIN ScontrinoD D ON D.IDScontrinoDServer = R.IDScontrinoDServer JOIN ScontrinoT T ON T.IDScontrinoTServer = D.IDScontrinoTServer WHERE T.IDNegozio = @p0", negozio)))
            End Using
        Finally
            CFGManager.CassaModalitaRT = False
        End Try
    End Sub

    ' RT mode on OPOS: a return of one piece with a sale of two, linked through 'Dati Reso' to the sale
    ' it came from and paid in the payment window, which puts the returned goods against the sale as ALTRO; the
    ' register gets the items, the refund and the cash that adds up, the receipt and stock are saved, and the next
    ' receipt prints at once.
    <Fact>
    Public Sub J49_RT_sale_with_a_return_is_paid_closed_on_the_register_and_saved()
        Dim negozio As String = NuovoNegozio()
        Dim suddividi As Boolean = CFGManager.SuddividiImportoPagamento
        CFGManager.CassaModalitaRT = True
        Dim inizio As Integer
        Try
            Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
                Righe(v, negozio & "A;1")
                Comando(v, "Salva")
                inizio = Giornale.Count
                CFGManager.ChiediDatiPagamento = True
                r.Azioni("frmPagamentoScontrino") = Sub(f) Schermi.Tasto(f, Keys.F1)
                r.Azioni("dlgDatiScontrinoReso") = Sub(f) CType(Membro(f, "edNSCF"), Control).Text = CStr(TestDb.Sql("SELECT CAST(Chiusura AS nvarchar(9)) + '-' + CAST(NumeroScontrinoCassa AS nvarchar(9)) FROM ScontrinoT WHERE IDNegozio = @p0", negozio))
                Righe(v, negozio & "A;1")
                Comando(v, "TipoAzione")
                Righe(v, negozio & "A;2")
                Assert.Equal(50D, Valore(v, "edTotale"))
                Comando(v, "Salva")
                Righe(v, negozio & "A;1")
                Dim tempo As System.Diagnostics.Stopwatch = System.Diagnostics.Stopwatch.StartNew
                Comando(v, "Salva")
                Assert.InRange(tempo.ElapsedMilliseconds, 0, 10000)
                Assert.Empty(r.Messaggi)
            End Using
        Finally
            CFGManager.CassaModalitaRT = False
            CFGManager.SuddividiImportoPagamento = suddividi
        End Try
        Assert.Matches("^RECEIPT BEGIN\|ITEM 'Giacca prova' price=100[^|]*\|REFUND 'Giacca prova' amount=50[^|]*\|SUBTOTAL 50,00\|TOTAL 50[,0]* PAYMENT 50[,0]* 'CONTANTE'\|RECEIPT CLOSED #\d+\|RECEIPT END\|RECEIPT BEGIN\|", Registrato(inizio, "- NESSUNA -"))
        Assert.Equal(3, CInt(TestDb.Sql("SELECT COUNT(*) FROM ScontrinoT WHERE IDNegozio = @p0", negozio)))
        ' one sold, two sold and one back, one sold
        Assert.Equal(-3D, CDec(TestDb.Sql("SELECT GiacenzaTotale FROM Giacenza WHERE IDArticolo = @p0 AND IDNegozio = @p1", negozio & "A", negozio)))
    End Sub

    ' RT mode: a sale of two with a return of one, whose first payment the window refuses (over the maximum amount);
    ' paid again, the receipt is saved with its total of 50, the returned goods taken off once.
    <Fact>
    Public Sub J49_RT_sale_with_a_return_paid_again_after_a_refused_payment_keeps_its_total()
        Dim negozio As String = NuovoNegozio()
        Dim suddividi As Boolean = CFGManager.SuddividiImportoPagamento, massimo As Decimal = CFGManager.ScontriniImportoMassimo
        CFGManager.CassaModalitaRT = True
        Try
            Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
                Righe(v, negozio & "A;1")
                Comando(v, "Salva")
                CFGManager.ChiediDatiPagamento = True
                ' from the window's own loop, where the refusal's message is answered
                r.Azioni("frmPagamentoScontrino") = Sub(f) f.BeginInvoke(Sub()
                                                                          CFGManager.ScontriniImportoMassimo = 50D
                                                                          Schermi.Tasto(f, Keys.F1)
                                                                          CFGManager.ScontriniImportoMassimo = massimo
                                                                          Schermi.Tasto(f, Keys.F1)
                                                                      End Sub)
                r.Azioni("dlgDatiScontrinoReso") = Sub(f) CType(Membro(f, "edNSCF"), Control).Text = CStr(TestDb.Sql("SELECT CAST(Chiusura AS nvarchar(9)) + '-' + CAST(NumeroScontrinoCassa AS nvarchar(9)) FROM ScontrinoT WHERE IDNegozio = @p0", negozio))
                Righe(v, negozio & "A;1")
                Comando(v, "TipoAzione")
                Righe(v, negozio & "A;2")
                Comando(v, "Salva")
                Assert.Equal("L'Importo totale versato è superiore all'importo massimo. Controllare i totali", r.Messaggi.Single)
            End Using
        Finally
            CFGManager.CassaModalitaRT = False
            CFGManager.SuddividiImportoPagamento = suddividi
            CFGManager.ScontriniImportoMassimo = massimo
        End Try
        ' the first sale's 50 and this one's 50
        Assert.Equal(100D, CDec(TestDb.Sql("SELECT SUM(Totale) FROM ScontrinoT WHERE IDNegozio = @p0", negozio)))
    End Sub

    ' The courtesy copies ticked on the till are printed as many as the payment window's count, the
    ' receipt closed after the payment or (ChiudiScontrino) with its print.
    <Fact>
    Public Sub J54_courtesy_copies_printed_as_many_as_the_payment_window_s_count()
        Dim negozio As String = NuovoNegozio()
        CFGManager.ChiediDatiPagamento = True
        CFGManager.StampaScontrinoSupplementare = True
        Try
            ' 1 and 2 copies, then 2 with ChiudiScontrino
            For Each prova As Integer In {1, 2, 3}
                Dim copie As Integer = Math.Min(prova, 2)
                CFGManager.ChiudiScontrino = prova = 3
                Dim inizio As Integer = Giornale.Count
                Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
                    r.Azioni("frmPagamentoScontrino") = Sub(f)
                                                             If copie = 2 Then CType(Membro(f, "cmdIncrementaScontrinidiCortesia"), Button).PerformClick()
                                                             Schermi.Tasto(f, Keys.F1)
                                                         End Sub
                    CType(Membro(v, "chkStampaScontrinoSupplementareCortesia"), CheckBox).Checked = True
                    Righe(v, negozio & "A;1")
                    Comando(v, "Salva")
                    Assert.Empty(r.Messaggi)
                End Using
                Assert.Equal(copie, Giornale.Skip(inizio).Count(Function(l) l.Contains("NONFISCAL BEGIN")))
            Next
        Finally
            CFGManager.StampaScontrinoSupplementare = False
            CFGManager.ChiudiScontrino = False
        End Try
    End Sub

    <Fact>
    Public Sub J54_J55_receipt_without_fiscal_print_has_no_register_number_its_courtesy_copy_printed_and_counts_in_the_takings()
        Dim negozio As String = NuovoNegozio()
        Dim righeGiornale As Integer = Giornale.Count, prima As Long = Stampato("PosPrinter")
        CFGManager.StampaScontrinoAggiuntivo = True
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
            r.Bottoni("frmTotaliSC") = "btnAnnulla"
            Righe(v, negozio & "A;1")
            Comando(v, "SCFiscale")
            ' the courtesy receipt ticked: it goes to the printer that the settings name by default
            CType(Membro(v, "chkStampaScontrinoSupplementareAggiuntivo"), CheckBox).Checked = True
            Comando(v, "Salva")
            Assert.True(Threading.SpinWait.SpinUntil(Function() Stampato("PosPrinter") > prima, 10000))
            Assert.Equal(righeGiornale, Giornale.Count)
            Assert.Equal(0, CInt(TestDb.Sql("SELECT NumeroScontrinoCassa FROM ScontrinoT WHERE IDNegozio = @p0", negozio)))
            Comando(v, "Totali")
            Assert.Contains("|50,0000|", r.Testi("frmTotaliSC"))
        End Using
        CFGManager.StampaScontrinoAggiuntivo = False
    End Sub

    <Fact>
    Public Sub J56_lines_read_from_a_file_and_unknown_codes_reported()
        Dim negozio As String = NuovoNegozio()
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
            ' every line read goes on a line of its own (the grid moves on to a new line after each)
            Righe(v, negozio & "A;2", negozio & "X;1", negozio & "A;1")
            Assert.Equal(150D, Valore(v, "edTotale"))
            Assert.Equal(2, CType(Membro(v, "gridArticoli"), Janus.Windows.GridEX.GridEX).GetDataRows.Length)
            Assert.Contains(r.Messaggi, Function(m) m.StartsWith("ATTENZIONE: 1 ARTICOLI NON TROVATI"))
        End Using
    End Sub

    <Fact>
    Public Sub J57_register_bar_opens_the_drawer_prints_the_last_receipt_the_day_the_financial_report_and_closes_the_day()
        Dim negozio As String = NuovoNegozio()
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
            Comando(v, "cmdAperturaCassetto")
            Assert.EndsWith("[CashDrawer/- NESSUNA -] DRAWER OPENED", Giornale.Last)
            Righe(v, negozio & "A;1")
            Comando(v, "Salva")
        End Using
        Dim chiuso As String = Giornale.Last(Function(l) l.Contains("RECEIPT CLOSED #"))
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
            Comando(v, "cmdUltimoScontrino")
            Assert.EndsWith("DUPLICATE RECEIPT #" & chiuso.Substring(chiuso.IndexOf("#") + 1), Giornale.Last)
            Comando(v, "cmdStampaGiornata")
            Assert.EndsWith("REPORT Date " & Today.ToString("ddMMyyyy") & "0000-" & Today.ToString("ddMMyyyy") & "2359", Giornale.Last)
            Comando(v, "cmdFinanziarioGenerale")
            Assert.EndsWith("] X REPORT", Giornale.Last)
            ' the day closed only once confirmed
            r.Bottoni("frmMsgBox") = "btnNo"
            Comando(v, "cmdChiusuraFiscale")
            Assert.EndsWith("] X REPORT", Giornale.Last)
            r.Bottoni.Remove("frmMsgBox")
            Comando(v, "cmdChiusuraFiscale")
            Assert.EndsWith("[FiscalPrinter/- NESSUNA -] Z REPORT", Giornale.Last)
        End Using
    End Sub

    <Fact>
    Public Sub J62_J64_J67_archive_lists_reprints_annuls_and_deletes_receipts()
        Dim negozio As String = NuovoNegozio()
        Salvato(negozio)
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewArchivioScontrini)
            Dim griglia = CType(Membro(v, "gridArchivio"), Janus.Windows.GridEX.GridEX)
            Assert.Single(griglia.GetDataRows.Where(Function(x) x.Table Is griglia.RootTable))
            ' the printout: the columns past the page's width go on the following pages
            r.Azioni("PrintPreviewDialog") = Sub(f) f.Close()
            Comando(v, "Stampa")
            Assert.True(PagineStampate(CType(Membro(v, "GridEXPrintDocument1"), Drawing.Printing.PrintDocument)).Count > 1)
            griglia.MoveFirst()
            Comando(v, "StampaScontrino")
            Assert.Contains(Giornale.Skip(Giornale.Count - 4), Function(l) l.Contains("TEXT 'Giacca prova"))
            Comando(v, "AnnullaScontrino")
            Assert.Equal("AN", CStr(TestDb.Sql("SELECT Stato FROM ScontrinoT WHERE IDNegozio = @p0", negozio)))
            Assert.Equal(0D, CDec(TestDb.Sql("SELECT GiacenzaTotale FROM Giacenza WHERE IDArticolo = @p0 AND IDNegozio = @p1", negozio & "A", negozio)))
            griglia.MoveFirst()
            Comando(v, "AnnullaScontrino")
            Assert.Contains(r.Messaggi, Function(m) m.StartsWith("Scontrino AN: impossibile annullarlo"))
            Comando(v, "CancellaScontrino")
            Assert.Equal("EL", CStr(TestDb.Sql("SELECT Stato FROM ScontrinoT WHERE IDNegozio = @p0", negozio)))
        End Using
    End Sub

    <Fact>
    Public Sub J68_returns_of_a_fiscal_receipt_listed_from_the_archive()
        Dim negozio As String = NuovoNegozio()
        Dim chiusura As Integer = New Random().Next(1000, 99999)
        Dim vendita As ScontrinoManager.Scontrino = Salvato(negozio)
        ' the receipt's number and closure on the register, as the till saves them after printing
        TestDb.Sql("UPDATE ScontrinoT SET NumeroScontrinoCassa = 7, Chiusura = @p1 WHERE IDScontrinoTServer = @p0", vendita.IDScontrinoTServer, chiusura)
        Dim reso As New ScontrinoManager.Scontrino(negozio, -50D, New List(Of Threading.Thread), -50D, Cassa:=1, Data:=Now, Anno:="24", stagione:="P")
        reso.AggiungiRiga(negozio & "A", 50D, 1D, 0D, 0D, 50D, ScontrinoManager.TipoVendita.RES, IDNegozioScReso:=negozio, NumCassaScReso:=1, DataScReso:=Now.Date, NumScReso:=7, NumChiusuraScReso:=chiusura)
        reso.Salva("CLIENT", Now)
        Dim resi As New List(Of String)
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewArchivioScontrini)
            r.Azioni("SelectDialog") = Sub(f) resi.AddRange(CType(Membro(f, "GridEX"), Janus.Windows.GridEX.GridEX).GetDataRows.Select(Function(x) CStr(x.Cells("Articolo").Value)))
            Dim griglia = CType(Membro(v, "gridArchivio"), Janus.Windows.GridEX.GridEX)
            griglia.Row = griglia.GetDataRows.First(Function(x) x.Table Is griglia.RootTable AndAlso CInt(x.Cells("IDScontrinoTServer").Value) = vendita.IDScontrinoTServer).Position
            Comando(v, "ViewResi")
        End Using
        Assert.Equal({negozio & "A"}, resi)
    End Sub

    <Fact>
    Public Sub J65_J69_day_closed_from_the_archive_and_listed_among_the_closures()
        Dim negozio As String = NuovoNegozio()
        Salvato(negozio)
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewArchivioScontrini)
            r.Bottoni("frmChiusuraSC") = "btnOK"
            Comando(v, "ChiudiGiornata")
        End Using
        Assert.Equal(50D, CDec(TestDb.Sql("SELECT TotaleCONT FROM Tirella WHERE IDNegozio = @p0", negozio)))
        Assert.StartsWith("CH", CStr(TestDb.Sql("SELECT Stato FROM ScontrinoT WHERE IDNegozio = @p0", negozio)))
        Using v As Control = Apri(New DorvoRio.viewArchivioTirelle)
            Comando(v, "Visualizza")
            Dim griglia = CType(Membro(v, "gridArchivio"), Janus.Windows.GridEX.GridEX)
            Assert.Contains(griglia.GetDataRows, Function(x) CStr(x.Cells("IDNegozio").Value) = negozio)
        End Using
    End Sub

    <Fact>
    Public Sub J59_statistics_panel_shows_the_day_takings()
        Dim negozio As String = NuovoNegozio()
        CFGManager.AbilitaStatisticheScontrino = True
        CFGManager.StatisticaScontrini1 = DorvoRio.ctrStatisticaScontrino.TipologiaTotale.TotaleIncasso
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewScontrini)
            Salvato(negozio)
            Chiama(v, "btnAggiornaStatistiche_Click", Nothing, EventArgs.Empty)
            Assert.StartsWith("50", CType(Membro(Membro(v, "Statistica1"), "lblValore"), Label).Text)
        End Using
    End Sub

    <Fact>
    Public Sub J60_receipt_preferences_applied_to_the_settings()
        NuovoNegozio()
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewPreferenzeSC)
            CType(Membro(v, "edSconto1"), Janus.Windows.GridEX.EditControls.NumericEditBox).Value = 15D
            Comando(v, "Applica")
        End Using
        Assert.Equal(15D, CDec(CFGManager.Sconto1))
        Assert.Contains("key=""Sconto1"" value=""15""", File.ReadAllText(Path.Combine("ConfigurationFiles", "Generale.xml")))
    End Sub

    ' Text in 'Lunghezza Min. codice' of the vouchers is not saved, and the rest of the preferences are.
    <Fact>
    Public Sub J60_voucher_code_length_not_a_number_is_kept_and_the_rest_saved()
        NuovoNegozio()
        CFGManager.LunghezzaMinimaBuoniNegozio = 6
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewPreferenzeSC)
            CType(Membro(v, "txtLenMinBS"), TextBox).Text = "abc"
            CType(Membro(v, "edSconto1"), Janus.Windows.GridEX.EditControls.NumericEditBox).Value = 12D
            Comando(v, "Applica")
        End Using
        Assert.Equal(6, CFGManager.LunghezzaMinimaBuoniNegozio)
        Assert.Equal(12D, CDec(CFGManager.Sconto1))
    End Sub

    ' 'Sconto x buono' and 'Max importo x buono' emptied, F10 pressed in the box: they are not saved, and the rest of the preferences are.
    <Fact>
    Public Sub J60_voucher_discount_emptied_is_kept_and_the_rest_saved()
        NuovoNegozio()
        CFGManager.ScontoBuoniNegozio = 10
        CFGManager.MaxAcquistoBuoniNegozio = 200
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewPreferenzeSC)
            CType(Membro(v, "txtScontoBS"), TextBox).Text = ""
            CType(Membro(v, "txtAcquistoMaxBS"), TextBox).Text = ""
            CType(Membro(v, "edSconto1"), Janus.Windows.GridEX.EditControls.NumericEditBox).Value = 12D
            Comando(v, "Applica")
        End Using
        Assert.Equal(10D, CFGManager.ScontoBuoniNegozio)
        Assert.Equal(200D, CFGManager.MaxAcquistoBuoniNegozio)
        Assert.Contains("key=""Sconto1"" value=""12""", File.ReadAllText(Path.Combine("ConfigurationFiles", "Generale.xml")))
    End Sub

    <Fact>
    Public Sub J61_receipts_read_from_a_file_listed_for_the_shops_of_the_database()
        Dim negozio As String = NuovoNegozio()
        Dim csv As String = Path.GetTempFileName
        File.WriteAllLines(csv, {"Data;Giorno;Negozio;Cliente;Stagione;Articolo;Descrizione;Colore;Taglia;Metrics;Qta;Importo",
                                 "2024-03-04;lun;" & negozio & ";;P24;" & negozio & "A;Giacca prova;NE;48;;1;50",
                                 "2024-03-04;lun;X" & negozio & ";;P24;" & negozio & "A;Giacca prova;NE;48;;2;100"})
        Dim negozi As New List(Of String)
        Using r As New Risposte
            r.Azioni("DialogForm") = Sub(f) f.BeginInvoke(Sub() Schermi.NomeFile(csv)(f))
            r.Azioni("dlgScontrinoCSV") = Sub(f) negozi.AddRange(CType(CType(Membro(f, "GridEX1"), Janus.Windows.GridEX.GridEX).DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(x) CStr(x("Negozio"))))
            r.Bottoni("dlgScontrinoCSV") = "OK_button"
            Principale.Ribbon1_CommandClick(Nothing, New Janus.Windows.Ribbon.CommandEventArgs(New Janus.Windows.Ribbon.ButtonCommand With {.Key = "DropDownCommand3"}))
        End Using
        File.Delete(csv)
        Assert.Equal({negozio}, negozi)
    End Sub

    <Fact>
    Public Sub J66_invoice_made_from_an_archived_receipt_is_saved_and_shown_on_it()
        Dim negozio As String = NuovoNegozio()
        Dim sc As ScontrinoManager.Scontrino = Salvato(negozio)
        ' the receipt's customer, whom the invoice goes to
        TestDb.Sql("DECLARE @id int = (SELECT ISNULL(MAX(IDCliente), 0) + 1 FROM Cliente); INSERT INTO Cliente (IDCliente, RagioneSociale, PIva, Tipo) VALUES (@id, @p1, '12345678903', 'C'); " &
                   "UPDATE ScontrinoT SET IDCliente = @id WHERE IDScontrinoTServer = @p0", sc.IDScontrinoTServer, "Rossi " & negozio)
        CFGManager.ChiediStampaAlSalvaFattura = False
        Using r As New Risposte
            Dim a As Control = Vista("CaricaSC")
            CType(Membro(a, "gridArchivio"), Janus.Windows.GridEX.GridEX).MoveFirst()
            Comando(a, "Fattura")
            Comando(Principale.objCurrentView.myView, "Conferma")
        End Using
        Assert.Equal(50D, CDec(TestDb.Sql("SELECT SUM(D.Importo) FROM FatturaT AS T INNER JOIN FatturaD AS D ON D.IDFatturaTServer = T.IDFatturaTServer WHERE T.IDNegozio = @p0 AND T.RagioneSociale = @p1", negozio, "Rossi " & negozio)))
        Using r As New Risposte
            Dim griglia = CType(Membro(Vista("CaricaSC"), "gridArchivio"), Janus.Windows.GridEX.GridEX)
            griglia.MoveFirst()
            Assert.Equal(TestDb.Sql("SELECT Numero FROM FatturaT WHERE IDNegozio = @p0", negozio), griglia.GetRow.Cells("Fattura").Value)
        End Using
    End Sub

    <Fact>
    Public Sub J62_F2_in_the_archive_opened_from_the_ribbon_is_no_discount()
        NuovoNegozio()
        ' as the start leaves it: the view tab selected, the shown view set before any view was made; then Storico clicked
        CType(Membro(Principale, "uiTabVistaPanel"), Janus.Windows.UI.Dock.UIPanelGroup).SelectedPanel = CType(Membro(Principale, "uiVistaPanel"), Janus.Windows.UI.Dock.UIPanel)
        DorvoRio.frmDorvoRio.objCurrentViewShow = Nothing
        Using r As New Risposte
            Principale.Ribbon1_CommandClick(Nothing, New Janus.Windows.Ribbon.CommandEventArgs(New Janus.Windows.Ribbon.ButtonCommand With {.Key = "CaricaSC"}))
            Chiama(Principale, "frmDorvoRio_KeyDown", Nothing, New KeyEventArgs(Keys.F2))
            Assert.IsType(Of DorvoRio.viewArchivioScontrini)(DorvoRio.frmDorvoRio.objCurrentViewShow.myView)
        End Using
    End Sub

    <Fact>
    Public Sub J63_archived_receipt_reopened_unless_it_is_fiscal()
        Dim negozio As String = NuovoNegozio()
        Dim sc As ScontrinoManager.Scontrino = Salvato(negozio)
        Using r As New Risposte, v As Control = Apri(New DorvoRio.viewArchivioScontrini)
            Dim griglia = CType(Membro(v, "gridArchivio"), Janus.Windows.GridEX.GridEX)
            griglia.MoveFirst()
            Comando(v, "ModificaScontrino")
            Assert.Equal(sc.IDScontrinoTServer, Principale.SCSel.IDScontrinoTServer)
            Assert.IsType(Of DorvoRio.viewScontrini)(Principale.objCurrentView.myView)
            Principale.SCSel = Nothing
            TestDb.Sql("UPDATE ScontrinoT SET NumeroScontrinoCassa = 7 WHERE IDNegozio = @p0", negozio)
            Comando(v, "Visualizza")
            griglia.MoveFirst()
            Comando(v, "ModificaScontrino")
            Assert.Contains("Scontrino Fiscalizzato: Impossibile modificarlo!", r.Messaggi)
            Assert.Null(Principale.SCSel)
        End Using
    End Sub

    ' A receipt the register numbers in the day's last minute counts for the next number the PC gives on that day.
    <Fact>
    Public Sub J53_receipt_of_the_day_s_last_minute_counts_for_the_next_fiscal_number()
        Dim negozio As String = NuovoNegozio()
        Dim fili As New List(Of Threading.Thread)
        Dim sc As New ScontrinoManager.Scontrino(negozio, 50D, fili, 50D, 0D, 0D, 0D, 50D, NScontrinoFiscale:=7, Cassa:=1, Data:=Today.AddSeconds(86370), Anno:="24", stagione:="P")
        sc.AggiungiRiga(negozio & "A", 50D, 1D, 0D, 0D, 50D, ScontrinoManager.TipoVendita.VEN)
        sc.Salva("CLIENT", Now)
        fili.ForEach(Sub(t) t.Join())
        Assert.Equal(7, ScontrinoManager.UltimoScontrinoFiscale(negozio, 1, Today))
    End Sub

    ' The FASY/ASEM register, ChiudiScontrino on, a courtesy copy asked with the receipt: the register takes the
    ' receipt's file, then the copy's.
    <Fact>
    Public Sub J54_FASY_courtesy_copy_printed_after_its_receipt()
        Dim negozio As String = NuovoNegozio()
        CFGManager.ChiudiScontrino = True
        Dim sc As New ScontrinoManager.Scontrino(Salvato(negozio).IDScontrinoTServer, New List(Of Threading.Thread), False, False)
        Dim comandi As List(Of String) = StampaFasy(sc, negozio, True)
        Dim scontrino As Integer = comandi.FindIndex(Function(l) l.Contains("[Scontrino.txt] 0 0 0"))
        Assert.True(scontrino >= 0)
        Assert.True(comandi.FindIndex(Function(l) l.Contains("[Scontrino.txt] 0 0 1")) > scontrino)
    End Sub

    <Fact>
    Public Sub Register_driver_follows_TipoCassa()
        Dim negozio As String = NuovoNegozio()
        CFGManager.ChiudiScontrino = True
        Dim sc As New ScontrinoManager.Scontrino(Salvato(negozio).IDScontrinoTServer, New List(Of Threading.Thread), False, False)
        Dim epson As New CassaManager(CassaManager.TipoCassa.EPSON_FP, 1, 9600, IO.Ports.Parity.None, 8, IO.Ports.StopBits.One, False)
        epson.Stampa(sc, False)
        Dim ultime As List(Of String) = Giornale.Skip(Giornale.Count - 5).ToList
        Assert.Contains(ultime, Function(l) l.Contains("[FiscalPrinter/EpsonFP1] ITEM 'Giacca prova'"))
        Assert.Contains("[FiscalPrinter/EpsonFP1] RECEIPT CLOSED", ultime(ultime.Count - 2))
        Assert.EndsWith("[FiscalPrinter/EpsonFP1] RECEIPT END", ultime.Last)
        epson.ChiusuraGiornata()
        Assert.EndsWith("[FiscalPrinter/EpsonFP1] Z REPORT", Giornale.Last)
        ' the FASY/ASEM register
        Dim comandi As String = String.Join(vbLf, StampaFasy(sc, negozio, False))
        Assert.Contains("[Scontrino.txt] 1 ", comandi)
        Assert.Contains("Giacca prova", comandi)
        Assert.Contains("[Scontrino.txt] 6 50.00", comandi)
        Dim senzaDriver As New CassaManager(CassaManager.TipoCassa.RCH2000, 1, 9600, IO.Ports.Parity.None, 8, IO.Ports.StopBits.One, False)
        Assert.Throws(Of CassaManager.CassaException)(Sub() senzaDriver.Stampa(sc, False))
    End Sub

End Class
