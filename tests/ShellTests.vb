Imports System.IO
Imports System.Windows.Forms
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager
Imports Xunit

' The session, the shell and its settings, through the main window and the windows it
' opens, on the test database and the settings files of the test run. (The start itself, frmDorvoRio's
' Shown, reads the runner's product version "2.9.3+…" as a Version: it is run by hand, see README.)
Public Class ShellTests

    Private Shared Function Nuovo(ByVal prefisso As String) As String
        Return prefisso & Guid.NewGuid.ToString("N").Substring(0, 7)
    End Function

    Private Shared Function NuovoNegozio() As String
        Dim codice As String = Nuovo("S")
        Call New NegoziManager().nuovo(New NegoziManager.Negozio(codice, 0, "Negozio " & codice, "", "", "", "", "", "", "", "", ""))
        Return codice
    End Function

    ' The login of the start: a wrong password is refused and the window stays for another try, the
    ' right one opens the session; Annulla gives no user.
    <Fact>
    Public Sub J01_login_opens_the_session_and_refuses_a_wrong_password()
        TestDb.Connetti("SERVER")
        Dim utente As CurrentUser = Nothing
        Dim msg As List(Of String) = Rispondendo(Sub() Call New frmLogin().Avvia(utente),
                                                 Sub(f)
                                                     CType(Ctl(f, "txtNome"), TextBox).Text = "admin"
                                                     CType(Ctl(f, "txtPassword"), TextBox).Text = "sbagliata"
                                                     Clic("btnOK")(f)
                                                     Accedi("admin", "admin")(f)
                                                 End Sub)
        Assert.Equal({"Utente o password non validi."}, msg.ToArray)
        Assert.True(utente.Autorizzato)
        Assert.Equal("admin", utente.Nome)

        Rispondendo(Sub() Call New frmLogin().Avvia(utente), Clic("btnAnnulla"))
        Assert.Null(utente)
    End Sub

    ' Head office, an operator without a shop of its own and more shops: the shop ticked is the one
    ' the session works for.
    <Fact>
    Public Sub J02_choose_the_working_store()
        TestDb.Connetti("SERVER")
        NuovoNegozio()
        Dim scelto As String = NuovoNegozio()
        Dim scelta As New frmSceltaNegozio(CFGManager.IDNegozio, Nothing, True)
        Rispondendo(Sub() scelta.ShowDialog(),
                    Sub(f)
                        Dim g As Janus.Windows.GridEX.GridEX = Ctl(f, "grdNegozi")
                        For Each r As Janus.Windows.GridEX.GridEXRow In g.GetDataRows
                            r.IsChecked = CStr(r.Cells("Negozio").Value) = scelto
                        Next
                        Clic("btnOK")(f)
                    End Sub)
        Assert.Equal(DialogResult.OK, scelta.DialogResult)
        Assert.Equal({scelto}, scelta.IDNegozio.ToArray)
    End Sub

    ' What the start checks before the ribbon opens: a shop the mode accepts (a till is never the
    ' head office), a known season code with its year; the first-run window records shop, season and,
    ' on a till, a register other than 0.
    <Fact>
    Public Sub J03_first_run_setup_records_store_season_and_register()
        Dim principale As frmDorvoRio = Schermi.Principale()
        TestDb.Connetti("SERVER")
        Assert.True(principale.VerificaNegozioImpostato("SERVER"))
        Assert.False(principale.VerificaNegozioImpostato("NONCE"))
        Assert.True(principale.VerificaStagioneImpostata("AI2026"))
        Assert.False(principale.VerificaStagioneImpostata("XX2026"))
        Assert.False(principale.VerificaStagioneImpostata("AI"))

        TestDb.Connetti("CLIENT")
        Dim negozio As String = NuovoNegozio()
        Assert.False(principale.VerificaNegozioImpostato("SERVER"))
        Assert.True(principale.VerificaNegozioImpostato(negozio))
        Try
            CFGManager.CassaPredefinita = 0
            Dim impostazioni As New frmImpostazioni
            Dim msg As List(Of String) = Rispondendo(Sub() impostazioni.ShowDialog(),
                        Sub(f)
                            CType(Ctl(f, "cmbIDNegozio"), Janus.Windows.EditControls.UIComboBox).SelectedValue = negozio
                            CType(Ctl(f, "cmbStagione"), Janus.Windows.EditControls.UIComboBox).SelectedValue = "PE"
                            CType(Ctl(f, "edAnnoStagione"), Janus.Windows.GridEX.EditControls.NumericEditBox).Value = 2031
                            Clic("btnOK")(f)
                            CType(Ctl(f, "edCassaPredefinita"), Janus.Windows.GridEX.EditControls.NumericEditBox).Value = 2
                            Clic("btnOK")(f)
                        End Sub)
            Assert.Equal({"Indicare la cassa predefinita."}, msg.ToArray)
            Assert.Equal(DialogResult.OK, impostazioni.DialogResult)
            Dim generale As New XMLFileConfig(".\ConfigurationFiles\Generale.xml")
            Assert.Equal(negozio, generale.GetSettingDefault("IDNegozio", ""))
            Assert.Equal("PE2031", generale.GetSettingDefault("StagioneCorrente", ""))
            Assert.Equal("2", generale.GetSettingDefault("CassaPredefinita", ""))
        Finally
            TestDb.Connetti("SERVER")
            CFGManager.IDNegozio = "SERVER"
            CFGManager.StagioneCorrente = "AI" & Now.Year
        End Try

        ' the shop's window: its customer made on the way with 'Nuovo Cliente - F1', the window staying open meanwhile
        ' (under Mono a modal window whose DialogResult is set closes, even if it is set back)
        Dim codice As String = Nuovo("S"), ragione As String = Nuovo("Cliente ")
        Dim fatto As String = Nothing, finestra As Form = Nothing
        Rispondendo(Sub() fatto = principale.GeneraNegozio(codice, 0, "", "", "", "", "", ""),
                    Sub(f)
                        finestra = f
                        Clic("btnNuovoCliente")(f)
                        Clic("btnOK")(f)
                    End Sub,
                    Sub(f)
                        Assert.Equal(DialogResult.None, finestra.DialogResult)
                        CType(Ctl(f, "edRagSociale"), Control).Text = ragione
                        Clic("btnSalva")(f)
                    End Sub, Conferma(), Conferma(), Conferma())
        Assert.Equal(codice, fatto)
        Assert.Equal(ragione, TestDb.Sql("SELECT c.RagioneSociale FROM Negozio n JOIN Cliente c ON c.IDCliente = n.IDCliente WHERE n.IDNegozio = @p0", codice))
    End Sub

    ' The hidden technical settings (Ctrl+Shift+Alt+I): read from the configuration files and the
    ' settings file, written back on Conferma with what was changed.
    <Fact>
    Public Sub J05_server_settings_open_load_and_save()
        TestDb.Connetti("SERVER")
        AvvioInizializzato()
        Dim codice As String = Nuovo("W")
        Dim msg As List(Of String) = Rispondendo(Sub() Chiama(Schermi.Principale, "frmDorvoRio_KeyDown", Nothing, New KeyEventArgs(Keys.I Or Keys.Control Or Keys.Shift Or Keys.Alt)),
                    Sub(f)
                        CType(Ctl(f, "txtCodiceCliente"), TextBox).Text = codice
                        Clic("UiConferma")(f)
                    End Sub)
        Assert.Equal({"Impostazioni salvate con successo!"}, msg.ToArray)
        Dim generale As New XMLFileConfig(".\ConfigurationFiles\Generale.xml")
        Assert.Equal(codice, generale.GetSettingDefault("CodiceClienteWeb", ""))
        Assert.Equal("SERVER", generale.GetSettingDefault("Modalita", ""))
    End Sub

    ' Impostazioni Generali from the ribbon: the season chosen is written and the title rebuilt with it.
    <Fact>
    Public Sub J04_general_settings_rebuild_the_title()
        TestDb.Connetti("SERVER")
        CFGManager.IDNegozio = "SERVER"
        Try
            Rispondendo(Sub() Comanda("Impostazioni"),
                        Sub(f)
                            CType(Ctl(f, "cmbStagione"), Janus.Windows.EditControls.UIComboBox).SelectedValue = "PE"
                            CType(Ctl(f, "edAnnoStagione"), Janus.Windows.GridEX.EditControls.NumericEditBox).Value = 2032
                            Clic("btnOK")(f)
                        End Sub)
            Assert.Equal("PE2032", New XMLFileConfig(".\ConfigurationFiles\Generale.xml").GetSettingDefault("StagioneCorrente", ""))
            Assert.EndsWith(" - Stagione di Vendita PE2032", Schermi.Principale().Text)
        Finally
            CFGManager.StagioneCorrente = "AI" & Now.Year
        End Try
    End Sub

    ' Abilita Modalità RT: the register's serial number is required, then asked to confirm; the mode
    ' is recorded and the command disabled.
    <Fact>
    Public Sub J07_enable_RT_mode()
        TestDb.Connetti("SERVER")
        Dim matricola As String = CFGManager.CassaMatricolaFiscale
        Try
            Dim msg As List(Of String) = Rispondendo(Sub() Comanda("ModalitaRT"),
                        Sub(f)
                            CType(Ctl(f, "edMatricola"), TextBox).Text = ""
                            Clic("btnOK")(f)
                            CType(Ctl(f, "edMatricola"), TextBox).Text = "99MEX012345"
                            Clic("btnOK")(f)
                        End Sub, Sub(m) m.Close(), Clic("btnSi"))
            Assert.Equal({"Inserisci la matricola della cassa RT.", "Abilitare la modalità RT per la cassa 99MEX012345?"}, msg.ToArray)
            Assert.True(CFGManager.CassaModalitaRT)
            Assert.Equal("99MEX012345", CFGManager.CassaMatricolaFiscale)
            Assert.False(CType(Membro(Schermi.Principale, "btnAbilitamodalitaRT"), Janus.Windows.Ribbon.ButtonCommand).Enabled)
        Finally
            CFGManager.CassaModalitaRT = False
            CFGManager.CassaMatricolaFiscale = matricola
            CType(Membro(Schermi.Principale, "btnAbilitamodalitaRT"), Janus.Windows.Ribbon.ButtonCommand).Enabled = True
        End Try
    End Sub

    ' Opzioni Visualizzazione: the memory bar shown makes the clock tick fill it; the status bar hides.
    <Fact>
    Public Sub J08_display_options_show_memory_and_status_bars()
        Dim f As frmDorvoRio = Schermi.Principale()
        AvvioInizializzato()
        Dim premi = Sub(key As String, stato As Boolean) f.Ribbon1_CommandClick(Nothing, New Janus.Windows.Ribbon.CommandEventArgs(New Janus.Windows.Ribbon.ButtonCommand With {.Key = key, .Checked = stato}))
        premi("BarraDiMemoria", True)
        Chiama(f, "Timer1_Tick", Nothing, EventArgs.Empty)
        Assert.True(CType(Membro(f, "CCCMemoria"), Janus.Windows.Ribbon.ContainerControlCommand).Visible)
        Assert.StartsWith("M.F. Allocata: ", CType(Membro(f, "CCCMemoria"), Janus.Windows.Ribbon.ContainerControlCommand).SuperTipSettings.Text)
        Assert.Equal(Format(Now, "dd/MM/yyyy HH:mm"), CType(Membro(f, "CCCData"), Janus.Windows.Ribbon.LabelCommand).Text)
        premi("BarraDiMemoria", False)
        Assert.False(Membro(f, "ValutoStatoMemoria"))

        premi("BarraDiStato", False)
        Assert.False(CType(Membro(f, "MainStatusBar"), Control).Visible)
        premi("BarraDiStato", True)
    End Sub

    ' A shop's start brings the receipts' ribbon tab to the front (frmDorvoRio.Avvio): the views' panel still lies
    ' under the ribbon, not beneath it, so each view's command bar is in sight.
    <Fact>
    Public Sub J44_views_open_below_the_ribbon_the_shop_start_brings_forward()
        Dim f As frmDorvoRio = Schermi.Principale()
        CType(Membro(f, "RTScontrini"), Janus.Windows.Ribbon.RibbonTab).Ribbon.BringToFront()
        f.PerformLayout()
        Dim viste As Control = CType(Membro(f, "uiMainPanel"), Control)
        Assert.True(viste.Top >= CType(Membro(f, "Ribbon1"), Control).Bottom, "pannello delle viste sotto il ribbon: " & viste.Bounds.ToString)
    End Sub

    ' F2 (the line discount of the receipt or transfer shown) on the main window with no view shown, none made yet or
    ' the view panel empty as the start leaves it: nothing happens.
    <Fact>
    Public Sub J46_F2_with_no_view_shown_does_nothing()
        Dim f As frmDorvoRio = Schermi.Principale()
        frmDorvoRio.objCurrentViewShow = Nothing
        Tasto(f, Keys.F2)
        f.scaricaTabViste(Nothing, True)
        Assert.Null(frmDorvoRio.objCurrentViewShow.myView)
        Tasto(f, Keys.F2)
    End Sub

    ' Multi-receipt mode: a panel keeps its view while other views are open, so it may host two; unloading it
    ' releases every view it hosts (CurrentView.CancellaControlli).
    <Fact>
    Public Sub Unloaded_panel_releases_every_view_it_hosts()
        TestDb.Connetti("SERVER")
        Schermi.Principale().tipoClienteAnagrafica = ClientiManager.TipoCliente.Cliente
        Dim pannello As Janus.Windows.UI.Dock.UIPanel = Ospita(New Janus.Windows.UI.Dock.UIPanel)
        Dim vista As New CurrentView(pannello.InnerContainer, "DorvoRio.exe", Nothing)
        Dim multiscontrini As Boolean = CFGManager.Multiscontrini, aperte As Integer = frmDorvoRio.objTabViewOpened
        Try
            CFGManager.Multiscontrini = True
            frmDorvoRio.objTabViewOpened = 1
            Assert.True(vista.LoadObjectView("DorvoRio.viewClienti"))
            Assert.True(vista.LoadObjectView("DorvoRio.viewClienti"))
            Assert.Equal(2, pannello.InnerContainer.Controls.Count)
        Finally
            CFGManager.Multiscontrini = multiscontrini
            frmDorvoRio.objTabViewOpened = aperte
        End Try
        vista.UnloadObjectView()
        Assert.Equal(0, pannello.InnerContainer.Controls.Count)
    End Sub

    ' Informazioni: owner, where the program is used, its register, and DEMO while not activated.
    <Fact>
    Public Sub J09_program_information_shows_installation_and_DEMO()
        TestDb.Connetti("SERVER")
        CFGManager.IDNegozio = "SERVER"
        ' the owner is the installation's first customer
        If TestDb.Sql("SELECT COUNT(*) FROM Cliente WHERE IDCliente = 1") = 0 Then
            Call New ClientiManager().nuovo(New ClientiManager.Cliente(1, "Titolare", "", "", "", "", "", "", "", "", "", "", "", ClientiManager.TipoCliente.Cliente, "", "", "", "", "", Nothing, Nothing, "", "", "", ""))
        End If
        Dim testo As String = Nothing
        Rispondendo(Sub() Comanda("Informazioni"),
                    Sub(f)
                        testo = CType(Ctl(f, "TextBox2"), TextBox).Text
                        f.Close()
                    End Sub)
        Assert.StartsWith(New ClientiManager().leggiCliente("1").RagioneSociale & vbCrLf, testo)
        Assert.Contains("In utilizzo presso: " & vbCrLf & " SERVER", testo)
        Assert.Contains(" Cassa: " & CFGManager.CassaPredefinita, testo)
        Assert.EndsWith("Codice di Attivazione" & vbCrLf & " DEMO", testo)
    End Sub

    ' Registra DorvoRio (Strumenti): the window shows this machine's code for the maker; a key that is no number, or
    ' not the one of this machine, is refused; the program stays in its limited version.
    <Fact>
    Public Sub J10_a_wrong_activation_key_is_refused()
        TestDb.Connetti("SERVER")
        Dim codice As String = Nothing
        Dim msg As List(Of String) = Rispondendo(Sub() Comanda("btnRegistraSw"),
                                                 Sub(registra)
                                                     codice = CType(Ctl(registra, "txtFingerPrint"), TextBox).Text
                                                     For Each chiave As String In {"abc", "123456789"}
                                                         CType(Ctl(registra, "txtActivationKey"), TextBox).Text = chiave
                                                         Clic("UiAttiva")(registra)
                                                     Next
                                                     Clic("UiAnnulla")(registra)
                                                 End Sub)
        Assert.Matches("^[0-9]+$", codice)
        Assert.Equal({"Il codice non è valido !", "Il codice non è valido !"}, msg.ToArray)
        Assert.False(CFGManager.Activated)
        Assert.NotEqual("123456789", New XMLFileConfig(".\ConfigurationFiles\Generale.xml").GetSettingDefault("ActivationKey", "0"))
    End Sub

    ' Messaggi: the message selected is marked as seen after the confirmation and leaves the list;
    ' reading the lists prunes what is older than a month.
    <Fact>
    Public Sub J12_log_message_acknowledged()
        TestDb.Connetti("SERVER")
        Dim testo As String = Nuovo("L")
        TestDb.Sql("INSERT INTO LogUtente (Data, Livello, Chiamante, Messaggio, Controllato) VALUES (GETDATE(), 'ERROR', 'T', @p0, 0)", testo)
        ' the messages older than a month are pruned when the list is read
        TestDb.Sql("INSERT INTO LogUtente (Data, Livello, Chiamante, Messaggio, Controllato) VALUES (DATEADD(month, -2, GETDATE()), 'INFO', 'T', @p0, 0)", testo & "v")
        TestDb.Sql("INSERT INTO LogSistema (Data, Livello, Chiamante, Messaggio) VALUES (DATEADD(month, -2, GETDATE()), 'INFO', 'T', @p0)", testo & "v")
        Dim f As frmDorvoRio = Schermi.Principale()
        f.GridEXSystemLog.DataSource = f.CaricaLogSistema()
        f.GridEXLog.DataSource = f.CaricaLog()
        ' as the start: rows coloured by level, filtered on the caller, which the list doesn't read (every message stays)
        f.AddConditionalFormatting(f.GridEXLog)
        Assert.Equal(0, TestDb.Sql("SELECT (SELECT COUNT(*) FROM LogUtente WHERE Messaggio = @p0) + (SELECT COUNT(*) FROM LogSistema WHERE Messaggio = @p0)", testo & "v"))
        f.GridEXLog.MoveTo(f.GridEXLog.GetRows.First(Function(r) CStr(r.Cells("Messaggio").Value) = testo))
        Rispondendo(Sub() f.ControllaLogUtente(True), Clic("btnSi"))
        Assert.Equal(1, TestDb.Sql("SELECT Controllato FROM LogUtente WHERE Messaggio = @p0", testo))
        Assert.DoesNotContain(f.GridEXLog.GetRows, Function(r) CStr(r.Cells("Messaggio").Value) = testo)
    End Sub

    ' Messaggi after a message window (a confirmation refused): the row clicked takes the keyboard, clicked again its
    ' cell's editor does, and F11 pressed there passes to the main window (KeyPreview), which marks that message as seen.
    <Fact>
    Public Sub J12_F11_on_the_message_row_clicked()
        TestDb.Connetti("SERVER")
        Dim testo As String = Nuovo("L")
        For Each messaggio As String In {testo, testo & "b"}
            TestDb.Sql("INSERT INTO LogUtente (Data, Livello, Chiamante, Messaggio, Controllato) VALUES (GETDATE(), 'ERROR', 'T', @p0, 0)", messaggio)
        Next
        Using f As New frmDorvoRio
            ' the main window shown without its Shown, which is the start
            GetType(Form).GetEvent("Shown").RemoveEventHandler(f, [Delegate].CreateDelegate(GetType(EventHandler), f, "frmDorvoRio_Shown"))
            f.Show()
            CType(Membro(f, "uiMainPanel"), Janus.Windows.UI.Dock.UIPanelGroup).SelectedPanel = CType(Membro(f, "uiMessaggiPanel"), Janus.Windows.UI.Dock.UIPanel)
            f.GridEXLog.DataSource = f.CaricaLog()
            Dim griglia As DataGridView = f.GridEXLog.Controls.OfType(Of DataGridView).First
            f.GridEXLog.MoveTo(f.GridEXLog.GetRows.First(Function(r) CStr(r.Cells("Messaggio").Value) = testo))
            Application.DoEvents()
            Dim cella As Drawing.Rectangle = griglia.GetCellDisplayRectangle(0, griglia.CurrentCell.RowIndex, False)
            f.GridEXLog.MoveTo(f.GridEXLog.GetRows.First(Function(r) CStr(r.Cells("Messaggio").Value) = testo & "b"))
            Rispondendo(Sub() f.ControllaLogUtente(False), Clic("btnNo"))
            For Each volta As Integer In {1, 2}
                Accoda(griglia, &H201, 1, (cella.Y + 2) << 16 Or (cella.X + 2))
                Accoda(griglia, &H202, 0, (cella.Y + 2) << 16 Or (cella.X + 2))
                Application.DoEvents()
                Assert.True(If(griglia.EditingControl, griglia).Focused)
            Next
            Assert.NotNull(griglia.EditingControl)
            Rispondendo(Sub()
                            Accoda(griglia.EditingControl, &H100, Keys.F11, 0)
                            Application.DoEvents()
                        End Sub, Clic("btnSi"))
        End Using
        Assert.Equal(1, TestDb.Sql("SELECT Controllato FROM LogUtente WHERE Messaggio = @p0", testo))
    End Sub

    ' Messaggi: a message logged after the start shows when the panel's tab is clicked (the panel takes the focus and
    ' reloads its list), and F11 there marks it as seen.
    <Fact>
    Public Sub J12_the_messages_tab_clicked_shows_a_message_logged_after_the_start()
        TestDb.Connetti("SERVER")
        Dim testo As String = Nuovo("L")
        Using f As New frmDorvoRio
            GetType(Form).GetEvent("Shown").RemoveEventHandler(f, [Delegate].CreateDelegate(GetType(EventHandler), f, "frmDorvoRio_Shown"))
            f.Show()
            ' the list the start loads, then a message logged
            f.GridEXLog.DataSource = f.CaricaLog()
            TestDb.Sql("INSERT INTO LogUtente (Data, Livello, Chiamante, Messaggio, Controllato) VALUES (GETDATE(), 'ERROR', 'T', @p0, 0)", testo)
            Dim schede As ToolStrip = CType(Membro(f, "uiMainPanel"), Control).Controls.OfType(Of ToolStrip).First
            schede.Items.Cast(Of ToolStripItem).First(Function(i) i.Text.StartsWith("Messaggi")).PerformClick()
            Application.DoEvents()
            Dim riga As Janus.Windows.GridEX.GridEXRow = f.GridEXLog.GetRows.FirstOrDefault(Function(r) CStr(r.Cells("Messaggio").Value) = testo)
            Assert.NotNull(riga)
            f.GridEXLog.MoveTo(riga)
            Rispondendo(Sub()
                            Accoda(CType(Membro(f, "uiMessaggiPanel"), Control), &H100, Keys.F11, 0)
                            Application.DoEvents()
                        End Sub, Clic("btnSi"))
        End Using
        Assert.Equal(1, TestDb.Sql("SELECT Controllato FROM LogUtente WHERE Messaggio = @p0", testo))
    End Sub

    ' Aggiornamenti: only the configured update folder is looked at; with nothing newer there the
    ' program says so, a newer version published there is copied in and the main window closes.
    <Fact>
    Public Sub J13_updates_from_the_configured_folder()
        TestDb.Connetti("SERVER")
        Dim cartella As String = Configuration.ConfigurationManager.AppSettings("RemotePath")
        Dim versione As String = Application.ProductName & ".exe.version"
        Dim msg As List(Of String) = Rispondendo(Sub() Comanda("Aggiornamenti"))
        Assert.Equal({"Nessun aggiornamento disponibile!"}, msg.ToArray)

        File.WriteAllText(Path.Combine(cartella, versione), "99.1.0.0" & vbCrLf & "Leggimi.txt" & vbCrLf)
        File.WriteAllText(Path.Combine(cartella, "Leggimi.txt"), "nuova versione")
        Dim f As New frmDorvoRio
        Assert.NotEqual(IntPtr.Zero, f.Handle)
        Try
            msg = Rispondendo(Sub() Comanda("Aggiornamenti", f))
            Assert.Empty(msg)
            Assert.Equal("nuova versione", File.ReadAllText(Path.Combine(Application.StartupPath, "Leggimi.txt")))
            Assert.Equal("99.1.0.0", File.ReadAllLines(Path.Combine(Application.StartupPath, versione))(0))
            Assert.True(f.IsDisposed)
        Finally
            For Each nome As String In {versione, "Leggimi.txt"}
                File.Delete(Path.Combine(cartella, nome))
                File.Delete(Path.Combine(Application.StartupPath, nome))
            Next
        End Try
    End Sub

    ' Esci: with unsaved data the user is asked, No keeps the program open; then it closes.
    <Fact>
    Public Sub J14_exit_asks_about_unsaved_data()
        TestDb.Connetti("SERVER")
        Dim f As New frmDorvoRio
        Assert.NotEqual(IntPtr.Zero, f.Handle)
        CurrentUser.GetInstance.Login("admin", "admin")
        f.GetType.GetField("UtenteCorrente", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(f, CurrentUser.GetInstance)
        f.DatiModificati = True
        Dim msg As List(Of String) = Rispondendo(Sub() Comanda("Esci", f), Clic("btnNo"))
        Assert.Equal({"SEI SICURO DI VOLER USCIRE SENZA SALVARE I DATI MODIFICATI?"}, msg.ToArray)
        Assert.False(f.IsDisposed)
        f.DatiModificati = False
        Comanda("Esci", f)
        Assert.True(f.IsDisposed)
    End Sub

    ' The task monitor (every 5 s): it counts the background tasks in both modes; on a till, every
    ' twelfth tick it retries sending the documents not yet sent.
    <Fact>
    Public Sub J164_task_monitor_runs_in_both_modes()
        Dim f As frmDorvoRio = Schermi.Principale()
        Try
            For Each modalita As String In {"SERVER", "CLIENT"}
                TestDb.Connetti(modalita)
                CFGManager.TentaDiInviareScontriniNonSpediti = True
                For i As Integer = 1 To 12
                    Chiama(f, "tmrTask_Tick", Nothing, EventArgs.Empty)
                Next
                Assert.Matches("^Task: \( \d+ / \d+ \)$", CType(Membro(f, "CCCTask"), Janus.Windows.Ribbon.ContainerControlCommand).Text)
            Next
        Finally
            CFGManager.TentaDiInviareScontriniNonSpediti = False
            TestDb.Connetti("SERVER")
        End Try
    End Sub

    ' Strumenti > copia di sicurezza: the database is backed up into the folder chosen, under a name
    ' with the date and time.
    <Fact>
    Public Sub J161_database_backup_in_the_folder_chosen()
        TestDb.Connetti("SERVER")
        Dim cartella As String = Path.Combine(Path.GetTempPath, Nuovo("backup"))
        Directory.CreateDirectory(cartella)
        Try
            Dim msg As List(Of String) = Rispondendo(Sub() Comanda("Backup"),
                        Sub(f)
                            ' the folder dialog: the folder chosen, OK
                            Dim dialogo As FolderBrowserDialog = f.GetType.GetField("owner", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f)
                            dialogo.SelectedPath = cartella
                            f.DialogResult = DialogResult.OK
                        End Sub)
            Assert.Equal({"Backup terminato con successo!"}, msg.ToArray)
            Dim copia As String = Directory.GetFiles(cartella).Single
            Assert.Matches("^CopiaDB_\d{6}_\d{6}\.bak$", Path.GetFileName(copia))
            Assert.True(New FileInfo(copia).Length > 0)
        Finally
            Directory.Delete(cartella, True)
        End Try
    End Sub

    ' The backup sent to the file-transfer server logs in with the account of the settings.
    <Fact>
    Public Sub J161_backup_sent_with_the_account_of_the_settings()
        TestDb.Connetti("SERVER")
        Dim impostazioni As New XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Generale.xml")
        impostazioni.SetSetting("BackupFTPUser", "backup")
        impostazioni.SetSetting("BackupFTPPsw", "dorvorio")
        CFGManager.caricaImpostazioni()
        CFGManager.FTPPath = Environment.GetEnvironmentVariable("DORVORIO_TEST_FTP")
        Dim copia As String = Path.Combine(Path.GetTempPath, Nuovo("CopiaDB") & ".bak")
        File.WriteAllText(copia, "copia")
        Dim f As New frmBRDB
        Try
            CType(Ctl(f, "txtFileName"), TextBox).Text = copia
            Dim msg As List(Of String) = Rispondendo(Sub() Chiama(f, "btnInviaFTP_Click_1", Nothing, EventArgs.Empty))
            Assert.Equal({"Invio del file  " & copia & ".zip sul server " & CFGManager.FTPPath & "terminato con successo!"}, msg.ToArray)
            Assert.True(File.Exists(Path.Combine(Environment.GetEnvironmentVariable("DORVORIO_TEST_FTP_DIR"), "backup", Path.GetFileName(copia) & ".zip")))
        Finally
            f.Dispose()
            File.Delete(copia)
        End Try
    End Sub

    ' Richiesta di Assistenza closed before the page shows its fields: the contacts of the settings stay.
    <Fact>
    Public Sub J11_support_request_closed_keeps_the_stored_contacts()
        TestDb.Connetti("SERVER")
        CFGManager.RecapitoTelefono = "0123 456789"
        CFGManager.RecapitoMail = "negozio@example.com"
        Rispondendo(Sub() Chiama(Schermi.Principale(), "btnRichAssistenza_Click", Nothing, Nothing), Clic("btnClose"))
        Assert.Equal("0123 456789", CFGManager.RecapitoTelefono)
        Assert.Equal("negozio@example.com", CFGManager.RecapitoMail)
    End Sub

End Class
