Imports System.IO
Imports System.Windows.Forms
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager
Imports Janus.Windows.GridEX
Imports Xunit

' What the start prepares (services, packing lists waiting, the register's port) and the
' general print filters, through the main window and the windows it opens.
Public Class AvvioTests

    Private Shared Function Nuovo(ByVal prefisso As String) As String
        Return prefisso & Guid.NewGuid.ToString("N").Substring(0, 7)
    End Function

    ' Impostazioni > Filtri Stampe: the brand ticked is kept by OK in the standard filter that the
    ' reports read; a selection registered under a name is listed, loaded back as exclusion, deleted.
    <Fact>
    Public Sub J06_general_print_filter_saved_for_the_reports()
        TestDb.Connetti("SERVER")
        Dim marchio As String = Nuovo("M")
        TestDb.Sql("INSERT INTO Desvar (Chiave, Codice, Descrizione) VALUES ('MAR', @p0, @p0)", marchio)
        ' The window the ribbon shows (Impostazioni > Filtri Stampe), loaded and driven through its own
        ' handlers: not shown, as Mono's grid keeps repainting lists longer than their box.
        Dim f As New frmFiltroGenerale
        Chiama(f, "frmFiltroGenerale_Load", f, EventArgs.Empty)
        Dim riga = Function(griglia As String) CType(Ctl(f, griglia), GridEX).GetRows.Single(Function(r) CStr(r.Cells("Codice").Value) = marchio)
        riga("grdMarchio").IsChecked = True

        ' Registra selezioni: the name typed in the box lists the filter; Imposta esclusione ticks its
        ' codes among the exclusions and turns them on; Elimina, confirmed, takes it off the list.
        Dim nome As String = Nuovo("F")
        Rispondendo(Sub() Chiama(f, "cmdRegistraFiltro_Click", Nothing, EventArgs.Empty),
                    Sub(d)
                        d.Controls.OfType(Of TextBox).Single.Text = nome
                        d.Controls.OfType(Of Button).Single(Function(b) b.Text = "OK").PerformClick()
                    End Sub)
        Dim filtri As GridEX = Ctl(f, "grdFiltro")
        filtri.MoveTo(filtri.GetRows.Single(Function(r) CStr(r.Cells("Filtro").Value) = nome))
        Chiama(f, "cmdImpostaFiltro_Click", Membro(f, "cmdImpostaEsclusione"), EventArgs.Empty)
        Assert.Same(Membro(f, "tabEsclusione"), CType(Ctl(f, "UiTab1"), Janus.Windows.UI.Tab.UITab).SelectedTab)
        Assert.True(riga("grdEscludiMarchio").IsChecked)
        Assert.True(CType(Ctl(f, "chkAttivaEsclusioni"), CheckBox).Checked)
        Dim msg As List(Of String) = Rispondendo(Sub() Chiama(f, "cmdEliminaFiltro_Click", Nothing, EventArgs.Empty), Clic("btnSi"))
        Assert.Equal({"Eliminare il filtro " & nome & "?"}, msg.ToArray)
        Assert.DoesNotContain(filtri.GetRows, Function(r) CStr(r.Cells("Filtro").Value) = nome)

        Chiama(f, "btnConferma_Click", Nothing, EventArgs.Empty)
        Assert.Equal(DialogResult.OK, f.DialogResult)
        Assert.Equal(" WHERE (Articolo.Marchio IN ('" & marchio & "') AND Articolo.Marchio NOT IN ('" & marchio & "'))",
                     New FiltroManager().RitornaStringaSql(True, "Standard", "Articolo"))
    End Sub

    ' The start's packing-list warning: for an administrator of the head office with the check on,
    ' the packing lists in the import folder are filed into the working folder and counted.
    <Fact>
    Public Sub J170_packing_lists_waiting_are_announced()
        TestDb.Connetti("SERVER")
        Dim f As frmDorvoRio = Schermi.Principale()
        CurrentUser.GetInstance.Login("admin", "admin")
        f.GetType.GetField("UtenteCorrente", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(f, CurrentUser.GetInstance)
        Dim cartella As String = Path.Combine(Path.GetTempPath, Nuovo("pl")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(cartella)
        Dim pl As String = Nuovo("PL") & ".xml"
        File.WriteAllText(cartella & pl, "<PL />")
        CFGManager.FilesSrcPath = cartella
        ' the working folder the packing lists are filed into, under their name and the time
        Dim Archiviati = Function() Directory.GetFiles(Path.Combine(Application.StartupPath, "WorkingDir", "PackingList"), Path.GetFileNameWithoutExtension(pl) & "*")
        Try
            CFGManager.ControllaPLDaCaricare = False
            Assert.Empty(Rispondendo(Sub() Chiama(f, "ControllaPresenzaFilePL")))
            Assert.True(File.Exists(cartella & pl))

            CFGManager.ControllaPLDaCaricare = True
            Dim msg As List(Of String) = Rispondendo(Sub() Chiama(f, "ControllaPresenzaFilePL"))
            Assert.Matches("^ ATTENZIONE: hai [1-9]\d* file PackingList nella cartella di importazione\.$", msg.Single)
            Assert.False(File.Exists(cartella & pl))
            Assert.Single(Archiviati())
        Finally
            CFGManager.ControllaPLDaCaricare = False
            Array.ForEach(Archiviati(), AddressOf File.Delete)
            Directory.Delete(cartella, True)
        End Try
    End Sub

    ' Mono has no MSDTC keys in its registry: the start says the service is missing and goes on.
    <Fact>
    Public Sub J171_MSDTC_missing_is_reported_and_the_start_goes_on()
        TestDb.Connetti("SERVER")
        Dim msdtc As Reflection.MethodInfo = GetType(frmDorvoRio).Assembly.GetType("DorvoRio.MSDTC").GetMethod("ConfigMSDTCSettings", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic)
        Dim msg As List(Of String) = Rispondendo(Sub() msdtc.Invoke(Nothing, Nothing))
        Assert.Equal({"Servizio MSDTC non disponibile. Impossibile collegarsi al supporto dati."}, msg.ToArray)
    End Sub

    ' A fiscal register on the serial port (TipoCassa 22): the port is set up from the settings; with
    ' no device there it stays closed, the failure is logged and the start goes on.
    <Fact>
    Public Sub J176_register_serial_port_set_up_from_the_settings()
        TestDb.Connetti("SERVER")
        Dim f As frmDorvoRio = Schermi.Principale()
        Dim tipo As Integer = CFGManager.TipoCassa
        Try
            Dim errori As String = "SELECT COUNT(*) FROM LogSistema WHERE Messaggio = 'Errore nell''apertura della cassa fiscale XON/XOFF'"
            Dim prima As Integer = TestDb.Sql(errori)
            CFGManager.TipoCassa = 22
            CFGManager.COMPorta = 7
            CFGManager.COMVelocita = 9600
            Chiama(f, "ImpostaCassa")
            Dim porta As IO.Ports.SerialPort = frmDorvoRio.portaSeriale
            Assert.Equal("COM7", porta.PortName)
            Assert.Equal(9600, porta.BaudRate)
            Assert.False(porta.IsOpen)
            Assert.Equal(prima + 1, TestDb.Sql(errori))
        Finally
            CFGManager.TipoCassa = tipo
        End Try
    End Sub

    ' The start looks for a newer version in the update folder before the licence and the login: one
    ' published there is copied in and the program closes.
    <Fact>
    Public Sub J169_start_installs_a_newer_version_and_closes()
        TestDb.Connetti("SERVER")
        Dim cartella As String = Configuration.ConfigurationManager.AppSettings("RemotePath")
        Dim versione As String = Application.ProductName & ".exe.version"
        File.WriteAllText(Path.Combine(cartella, versione), "99.2.0.0" & vbCrLf & "Leggimi.txt" & vbCrLf)
        File.WriteAllText(Path.Combine(cartella, "Leggimi.txt"), "nuova versione")
        Dim f As New frmDorvoRio
        Assert.NotEqual(IntPtr.Zero, f.Handle)
        Try
            Dim msg As List(Of String) = Rispondendo(Sub() Chiama(f, "frmDorvoRio_Shown", f, EventArgs.Empty))
            Assert.Equal({"Servizio MSDTC non disponibile. Impossibile collegarsi al supporto dati."}, msg.ToArray)
            Assert.Equal("99.2.0.0", File.ReadAllLines(Path.Combine(Application.StartupPath, versione))(0))
            Assert.Equal("nuova versione", File.ReadAllText(Path.Combine(Application.StartupPath, "Leggimi.txt")))
            Assert.True(f.IsDisposed)
        Finally
            For Each nome As String In {versione, "Leggimi.txt"}
                File.Delete(Path.Combine(cartella, nome))
                File.Delete(Path.Combine(Application.StartupPath, nome))
            Next
        End Try
    End Sub

    ' The start takes the store's season from its calendar: the one running today becomes the current season,
    ' kept in the settings, and takes the old one's place in the title.
    <Fact>
    Public Sub J173_current_season_taken_from_the_store_calendar()
        TestDb.Connetti("SERVER")
        Dim negozio As New NegoziManager.Negozio(Nuovo("N"), 0, "Negozio di prova", "", "", "", "", "", "", "", "", "")
        TestDb.Sql("INSERT INTO Stagione (IDStagione, IDNegozio, DataInizio, DataFine, Anno, Stagione) VALUES (@p0, @p1, @p2, @p3, '31', 'PE')",
                   New Random().Next(1000000, Integer.MaxValue), negozio.IDNegozio, Today.AddDays(-10), Today.AddDays(10))
        Dim f As frmDorvoRio = Schermi.Principale()
        Dim stagione As String = CFGManager.StagioneCorrente
        Try
            CFGManager.StagioneCorrente = "AI2030"
            f.Text = "DorvoRio - Stagione di Vendita AI2030"
            Assert.Equal("PE2031", f.CaricaStagioneDaDB(negozio))
            Assert.Equal("PE2031", CFGManager.StagioneCorrente)
            Assert.Equal("PE2031", New XMLFileConfig(".\ConfigurationFiles\Generale.xml").GetSettingDefault("StagioneCorrente", ""))
            Assert.Equal("DorvoRio - Stagione di Vendita PE2031", f.Text)
        Finally
            CFGManager.StagioneCorrente = stagione
        End Try
    End Sub

    ' The start stamps the program's version in the database (tblAppoggioFiltri, key 1): written the first
    ' time, rewritten when it differs. The start reads the version of the program it runs as (the entry
    ' assembly), which under the test runner is the runner's ("2.9.3+…", no Version): the start runs in an
    ' application domain of its own, where there is none and the program's own assembly answers, as DorvoRio.exe.
    <Fact>
    Public Sub J174_start_stamps_the_program_version()
        TestDb.Connetti("SERVER")
        Dim stampa = Function() TestDb.Sql("SELECT Descrizione FROM tblAppoggioFiltri WHERE Chiave = 1")
        ' the installation's first start ends at the trial window (Mono's WMI has no fingerprint to show)
        If TestDb.Sql("SELECT COUNT(*) FROM tblAppoggioFiltri WHERE Chiave = 2") = 0 Then AvvioInDominio()
        TestDb.Sql("DELETE FROM tblAppoggioFiltri WHERE Chiave = 1")
        AvvioInDominio()
        Assert.Equal("Versione: 0.0.0.0", stampa())
        TestDb.Sql("UPDATE tblAppoggioFiltri SET Descrizione = 'Versione: 1.2.0.0' WHERE Chiave = 1")
        AvvioInDominio()
        Assert.Equal("Versione: 0.0.0.0", stampa())
    End Sub

    Private Shared Sub AvvioInDominio()
        Dim dominio As AppDomain = AppDomain.CreateDomain("DorvoRio", Nothing, AppDomain.CurrentDomain.SetupInformation)
        Try
            dominio.DoCallBack(AddressOf Avvia)
        Finally
            AppDomain.Unload(dominio)
        End Try
    End Sub

    ''' <summary>The start in its domain: the program's settings (My.Settings) point at the test database; admin logs in.</summary>
    Private Shared Sub Avvia()
        TestDb.Connetti("SERVER")
        Dim impostazioni As Object = GetType(frmDorvoRio).Assembly.GetType("DorvoRio.My.MySettings").GetProperty("Default").GetValue(Nothing)
        CType(impostazioni, Configuration.ApplicationSettingsBase)("cnnDbNegozi") = Environment.GetEnvironmentVariable("DORVORIO_TEST_CNN")
        Dim f As frmDorvoRio = Schermi.Principale()
        Dim risposta As Action(Of Form) = Sub(x) If TypeOf x Is frmLogin Then Accedi("admin", "admin")(x) Else x.Close()
        Rispondendo(Sub() Chiama(f, "frmDorvoRio_Shown", f, EventArgs.Empty), risposta, risposta, risposta, risposta)
    End Sub

End Class
