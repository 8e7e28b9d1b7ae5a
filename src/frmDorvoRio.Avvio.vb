Imports System.Drawing.Drawing2D
Imports System.Data.Odbc
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.IO
Imports Janus.Windows.GridEX
Imports Janus.Windows.UI.Dock
Imports DorvoRio.PromozioniManager
Imports DorvoRio.Manager.MovimentoManager

Partial Public Class frmDorvoRio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Startup runs here once the main window is visible. It loads settings and sets the database
    ''' type, checks for updates, then the licence or trial, then the login and the store. Next it
    ''' sets command visibility by user and mode, records the version and preloads reports. An
    ''' exception not caught inside ends in the handler at the bottom, with the ribbon still
    ''' disabled if the failure came before it was enabled.
    ''' </summary>
    Private Sub frmDorvoRio_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            Cursor.Current = Cursors.WaitCursor
            ' The ribbon stays disabled until startup succeeds, so no command can run while
            ' settings, licence and user are still unresolved.
            Me.Ribbon1.Enabled = False

            ' Avvio holds the moment this startup began.
            Avvio = Now
            '*** CONFIG MSDTC
            MSDTC.ConfigMSDTCSettings()

            ' DoEvents between the long steps keeps the window painted and responsive while
            ' startup runs on the UI thread.
            System.Windows.Forms.Application.DoEvents()

            ' Settings must be loaded before anything reads CFGManager, including the window
            ' colour and the database type just below.
            Manager.CFGManager.caricaImpostazioni()
            System.Windows.Forms.Application.DoEvents()
            SceglicoloreFinestra()

            ' Any TipoDB other than "ACCESS", compared without case, is treated as SQL Server.
            If Manager.CFGManager.TipoDB.ToUpper = "ACCESS" Then
                MyCastDB.TipoDB = MyCastDB.tipiDB.Access
            Else
                MyCastDB.TipoDB = MyCastDB.tipiDB.SqlServer2005
                ' The database service check only runs for SQL Server, not for Access.
                Functions.ControlloServizioDatabase()
            End If

            ' This must be set before NegoziManager or any connection below is used.
            fendalia.common.SQLDatabase.ConnectionString = My.Settings.cnnDbNegozi

            Dim autoupdate As New AutoUpdate.AutoUpdate
            Dim mp As New Manager.NegoziManager()
            ' The shop codes read here feed both the mostraStampeFigurini setting and the update
            ' check.
            Dim numnegozi As List(Of String) = mp.getListaCodiciNegozi()

            ' mostraStampeFigurini becomes True only if the list is non-empty and every code
            ' starts with "800". An empty list leaves the setting unchanged.
            If Not numnegozi.Count <= 0 AndAlso numnegozi(0).StartsWith("800") Then
                Manager.CFGManager.mostraStampeFigurini = True
                For Each negozio As String In numnegozi
                    If Not negozio.StartsWith("800") Then
                        Manager.CFGManager.mostraStampeFigurini = False
                        Exit For
                    End If
                Next
            End If
            ' A True result means an update was installed. The form then closes and AvviaProgramma
            ' goes False, so no login or setup follows.
            If autoupdate.AutoUpdate("", RemotePath, RemoteIPPing, "", "", numnegozi) Then
                Close()
                AvviaProgramma = False
            Else
                ' This connection serves only the trial row and the window title, and it is
                ' disposed at the matching End Using.
                Using mc1 As DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection()
                    Dim gior, giov As Long
                    ' giov is the trial length in days. It starts at 30 and is replaced by the
                    ' length stored in the trial row when that row parses.
                    giov = 30

                    gior = giov
                    ' The row with Chiave = 2 holds the trial start. Nothing means no row exists
                    ' yet, so this is the first run.
                    Dim comm As DbCommand = MyCastDB.NuovoCommand("SELECT Descrizione FROM  [tblAppoggioFiltri] WHERE Chiave = 2", mc1)
                    Dim versioneScadenza As String = comm.ExecuteScalar()

                    Dim sm As New Manager.SecurityManager
                    ' A valid activation key skips the whole trial branch.
                    If sm.CheckKey(Manager.CFGManager.ActivationKey) Then
                        Manager.CFGManager.Activated = True
                    Else
                        Dim registrazione As Boolean = True
                        ' The register button is shown only when the key check fails.
                        btnRegistraSw.Visible = True
                        Try
                            If versioneScadenza Is Nothing Then
                                ' If the insert below throws, the empty Catch leaves gior at 0.
                                ' The trial then counts as just started and no dialog is shown.
                                gior = 0
                                Dim comm2 As DbCommand = MyCastDB.NuovoCommand("INSERT INTO [tblAppoggioFiltri]([Chiave],[DataInf],[DataSup],[Descrizione]) VALUES (2 ,@Data ,@Data, @Descr)", mc1)
                                comm2.Parameters.Add(MyCastDB.NuovoParametro("@Data", MyCastDB.tipiDati.Data, 50))
                                comm2.Parameters.Add(MyCastDB.NuovoParametro("@Descr", MyCastDB.tipiDati.Testo, 100))
                                comm2.Parameters.Item("@Data").Value = Now
                                ' The text stored is the current Unix seconds, a hyphen and the
                                ' trial length, e.g. "1000000-30". The Else branch splits it back
                                ' apart.
                                comm2.Parameters.Item("@Descr").Value = fendalia.common.UTCTime.GetCurrentUnixTimestampSeconds & "-" & giov

                                comm2.ExecuteNonQuery()
                                ' The first run ends with gior = giov - 1, which falls in the
                                ' last-ten-days band, so the limited-version dialog is shown on
                                ' the first start.
                                gior = giov - 1
                                registrazione = True
                            Else

                                ' The row must split into exactly two parts. Any other shape, or a
                                ' part that is not a number, leaves gior at least equal to giov,
                                ' so the trial counts as over.
                                Dim scadenza() As String = versioneScadenza.Split("-")
                                If scadenza.GetUpperBound(0) = 1 Then
                                    Dim datagen As Long
                                    datagen = 0
                                    ' TryParse writes into giov, so a stored length replaces the
                                    ' default 30 for both the band test and the title.
                                    If Long.TryParse(scadenza(0), datagen) AndAlso Long.TryParse(scadenza(1), giov) Then
                                        ' Elapsed whole days since the stored start, using integer
                                        ' division. Example: stored 1,000,000 and now 1,259,200
                                        ' gives 259,200 \ 86,400 = 3.
                                        gior = (fendalia.common.UTCTime.GetCurrentUnixTimestampSeconds() - datagen) \ (24 * 60 * 60)
                                    End If
                                End If

                            End If
                        Catch ex As Exception

                        End Try

                        ' Trial bands, with giov = 30: from day 30 on the trial is over and
                        ' startup stops; days 20 to 29 show the limited-version dialog; earlier
                        ' days show nothing.
                        If gior >= giov Then
                            frmMsgBox.MostraMessaggio(" ATTENZIONE: il tempo di prova di " & giov & "gg è terminato." & vbCrLf & "Contatta l'assistenza per poter continuare ad utilizzare il programma.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, "**** VERSIONE LIMITATA **** ", Nothing)
                            ' On expiry registrazione is cleared so the limited-version dialog is
                            ' not shown as well. AvviaProgramma False then skips the login and all
                            ' later setup.
                            registrazione = False
                            AvviaProgramma = False
                        ElseIf gior >= giov - 10 Then
                            registrazione = True
                        Else
                            registrazione = False
                        End If
                        If registrazione Then
                            ' The dialog is modal, so startup waits until it is closed.
                            frmAboutVersioneLimitata.ShowDialog()
                        End If
                    End If

                    Dim versionesalvata As System.Version
                    ' The title shows the higher of ProductVersion and the first line of the
                    ' ".exe.version" file next to the executable. A missing or unreadable file is
                    ' ignored.
                    versionesalvata = New System.Version(Application.ProductVersion)
                    Dim versioneAttuale As System.Version

                    versioneAttuale = versionesalvata

                    Try
                        Dim versionefilepath As String = Application.StartupPath & "\" & Application.ProductName & ".exe.version"
                        If My.Computer.FileSystem.FileExists(versionefilepath) Then
                            Using sr As New StreamReader(versionefilepath, System.Text.Encoding.Default)
                                ' New Version throws on a first line that is empty or malformed.
                                ' The Catch then keeps ProductVersion.
                                versioneAttuale = New Version(sr.ReadLine())
                                sr.Close()
                            End Using
                        End If
                    Catch ex As Exception
                    End Try

                    ' The file can only raise the displayed version, never lower it.
                    If versionesalvata < versioneAttuale Then
                        versionesalvata = versioneAttuale
                    End If
                    ' The title shows the mode, then the database type in parentheses, then the
                    ' chosen version.
                    If Manager.CFGManager.Activated Then
                        Me.Text = "DorvoRio - " & Manager.CFGManager.Modalita & " (" & Manager.CFGManager.TipoDB & ") - ( Vers.: " & versionesalvata.ToString() & " )"
                    Else
                        ' Remaining days shown in the title are giov - gior, e.g. 30 - 25 = 5.
                        Me.Text = "**** VERSIONE LIMITATA (" & giov - gior & " giorni restanti) **** " & Manager.CFGManager.Modalita & " (" & Manager.CFGManager.TipoDB & ") - ( Vers.: " & versionesalvata.ToString() & " )"
                    End If
                End Using
                ' The login runs only if neither the update nor the trial check stopped startup.
                ' With DefaultUser the current user is taken without a login window.
                If AvviaProgramma Then
                    If Manager.CFGManager.DefaultUser Then
                        UtenteCorrente = fendalia.common.CurrentUser.GetInstance(True)
                        AvviaProgramma = True
                    Else
                        System.Windows.Forms.Application.DoEvents()

                        frmLogin.Avvia(UtenteCorrente)
                        ' UtenteCorrente is tested right after the login call. Nothing, or a user
                        ' who is not authorised, stops startup.
                        If UtenteCorrente Is Nothing OrElse Not UtenteCorrente.Autorizzato Then
                            AvviaProgramma = False
                        Else
                            AvviaProgramma = True
                        End If

                    End If
                    System.Windows.Forms.Application.DoEvents()

                    ' The panels, bars and timer are set up only for an authorised user, whichever
                    ' path set UtenteCorrente.
                    If Not UtenteCorrente Is Nothing AndAlso UtenteCorrente.Autorizzato Then

                        System.Windows.Forms.Application.DoEvents()

                        uiVistaPanel.Closed = False
                        uiVistaPanel.BringToFront()
                        uiMainPanel.SelectedPanel = uiVistaPanel
                        If Manager.CFGManager.ViewSystemLog Then
                            uiSystemLogsPanel.Closed = False
                        Else
                            uiSystemLogsPanel.Closed = True
                        End If

                        If Manager.CFGManager.ModuloInventario Then
                            CmdInventario.Visible = True
                        Else
                            CmdInventario.Visible = False
                        End If

                        ' Memory monitoring starts off: its bar item is unchecked,
                        ' ValutoStatoMemoria is False and its status cell is hidden.
                        BCBarraDiMemoria.Checked = False
                        ValutoStatoMemoria = False
                        CCCMemoria.Visible = False
                        PBMemoria.Show()

                        BCBarraDiStato.Checked = True
                        PBAvanzamento.Show()

                        CCCUtente.Text = UtenteCorrente.Nome

                        ' Timer1 is started only here, after an authorised user is known.
                        Timer1.Start()

                    End If
                End If
            End If

            ' The second stage runs only when no earlier step cleared AvviaProgramma.
            If AvviaProgramma Then

                System.Windows.Forms.Application.DoEvents()

                fendalia.common.MyLog.SystemInfo("frmMain", "Applicazione avviata con successo.", Nothing)

                System.Windows.Forms.Application.DoEvents()

                GridEXLog.DataSource = CaricaLog()

                System.Windows.Forms.Application.DoEvents()

                AddConditionalFormatting(GridEXLog)

                GridEXSystemLog.DataSource = CaricaLogSistema()

                System.Windows.Forms.Application.DoEvents()

                ' In SERVER mode the user's associated store wins. Otherwise, with more than one
                ' store, operators must pick one, and other users get the "SERVER" ID. With zero
                ' or one store, IDNegozio is left as configured.
                If Manager.CFGManager.Modalita.ToUpper = "SERVER" Then
                    If Not UtenteCorrente.NegozioAssociato Is Nothing Then
                        Manager.CFGManager.IDNegozio = UtenteCorrente.NegozioAssociato
                    Else
                        Dim man As New Manager.NegoziManager
                        Dim listan As List(Of Manager.NegoziManager.Negozio) = man.ListaNegozi(False, False)
                        If Not listan Is Nothing AndAlso listan.Count > 1 Then
                            If UtenteCorrente.Tipo = fendalia.common.CurrentUser.TipoUtente.operatore Then
                                Dim sceltanegozio As New frmSceltaNegozio(Manager.CFGManager.IDNegozio, Nothing, True)
                                sceltanegozio.ShowDialog(Me)
                                If sceltanegozio.DialogResult = DialogResult.OK Then
                                    ' Only the first store returned by the choice window is used.
                                    Manager.CFGManager.IDNegozio = sceltanegozio.IDNegozio(0)
                                Else
                                    ' Close does not stop this method, so the remaining setup
                                    ' still runs on the closing form.
                                    Close()
                                End If
                            Else
                                Manager.CFGManager.IDNegozio = "SERVER"
                            End If
                        End If
                        listan = Nothing
                        man = Nothing
                    End If
                End If

                ' The "SERVER" ID stands for no single store, so no store name or season is
                ' loaded.
                If Not Manager.CFGManager.IDNegozio.ToUpper = "SERVER" Then
                    Try
                        Dim negozioman As New Manager.NegoziManager()
                        ' negozio is the form's field. If the read fails it becomes Nothing and
                        ' startup goes on without the store name or season.
                        negozio = negozioman.leggiNegozio(Manager.CFGManager.IDNegozio)

                        If Not negozio Is Nothing Then
                            Me.Text += " - " & negozio.IDNegozio & "-" & negozio.Descrizione
                            ' The season is loaded only when a store row was found.
                            CaricaStagioneDaDB(negozio, True)
                        End If
                        negozioman = Nothing
                    Catch ex As Exception
                        negozio = Nothing
                    End Try
                End If
                ''*** VERIFICO SE LE IMPOSTAZIONI GENERALI ( CONVERSIONE NUMERI IN PAROLE
                ''  ARROTONDAMENTI ECC SONO STATE IMPOSTATE
                If VerificaImpostazioniGenerali() Then
                    ' Each character of StagioneCorrente becomes one entry, e.g. "AB" gives "A"
                    ' and "B". The title drops every "C".
                    For I As Integer = 0 To Manager.CFGManager.StagioneCorrente.Length - 1
                        stagioniCorrenti.Add(Manager.CFGManager.StagioneCorrente.Substring(I, 1))
                    Next
                    Me.Text += " - Stagione di Vendita " & Manager.CFGManager.StagioneCorrente.Replace("C", "")
                    ' The sales view is brought to the front again so it is the panel shown once
                    ' setup finishes.
                    Me.uiVistaPanel.BringToFront()
                    Me.uiMainPanel.SelectedPanel = uiVistaPanel


                    ' Operators, and CLIENT-mode users other than one fixed user name, get a
                    ' reduced set of commands. Everyone else gets the full set, driven by
                    ' configuration flags.
                    If UtenteCorrente.Tipo = fendalia.common.CurrentUser.TipoUtente.operatore OrElse (Manager.CFGManager.Modalita.ToUpper = "CLIENT" And fendalia.common.CurrentUser.GetInstance.Nome <> "Pririmex") Then
                        ' With CreaPLeOrdini, the packing-list tab shows only the create command.
                        ' Without it, the tab is hidden together with orders.
                        If Manager.CFGManager.CreaPLeOrdini Then
                            RTPackinglist.Visible = True
                            MostraPL.Visible = False
                            ImportaPL.Visible = False
                            StoricoPL.Visible = False
                            ScontaPL.Visible = False
                            CreaPL.Visible = True
                            RTOrdini.Visible = False
                        Else
                            RTPackinglist.Visible = False
                            RTOrdini.Visible = False
                        End If

                        ' Transfer-note, stock-adjustment, supplier, customer, user and discount
                        ' commands are hidden from the reduced menu.
                        DefinizioniTR.Visible = False
                        RaggruppaTR.Visible = False
                        EsportaTR.Visible = False
                        RettificheMG.Visible = False
                        StoricoRettifiche.Visible = False

                        Fornitori.Visible = False

                        Clienti.Visible = False

                        Utenti.Visible = False
                        Sconti.Visible = False

                        ' Of these reports only the sold-articles one stays visible. The client
                        ' stock report is settled further down by RptGiacenzaClient.
                        rptStampaOrdini.Visible = False
                        rptStampaPackingList.Visible = False
                        rptOrdinatoCaricato.Visible = False
                        rptGiacenzaClient.Visible = False
                        rptMoMa.Visible = False
                        rptStampaStatistiche.Visible = False
                        rptArticoliVenduti.Visible = True
                        rptStatisticaPiuVenduto.Visible = False
                        rptVenditeCard.Visible = False
                        rptStatisticaStagioneNelPeriodo.Visible = False
                        rptStatisticaStagione.Visible = False
                        rptOrdinatoCaricatoVenduto.Visible = False
                        rptRiepilogoNegozi.Visible = False
                        rptGiacenzaNegozi.Visible = False
                        rptPiuVendutoNegozi.Visible = False
                        rptInventario.Visible = False
                        rptStoricoMovimenti.Visible = False

                        ' Operators never see import/export; other users with the reduced menu see
                        ' it according to AbilitaImportExport.
                        If UtenteCorrente.Tipo = fendalia.common.CurrentUser.TipoUtente.operatore Then
                            RTImportExport.Visible = False
                        Else
                            RTImportExport.Visible = Manager.CFGManager.AbilitaImportExport
                        End If


                        GruppiTaglie.Visible = False
                        rptCaricatoVendutoTaglie.Visible = False
                        btnSincronizzaTutto.Visible = False
                        ' This overrides the False set on rptGiacenzaClient a few lines above.
                        rptGiacenzaClient.Visible = Manager.CFGManager.RptGiacenzaClient
                        rptStampaMagazzino.Visible = Manager.CFGManager.RptGiacenzaClient
                        rptStampaBolleTraNegozi.Visible = False

                        ' The web update command is hidden from the reduced menu whatever
                        ' SyncSitoWeb says.
                        btnAggiornaWeb.Visible = False

                        If UtenteCorrente.Tipo = fendalia.common.CurrentUser.TipoUtente.operatore Then
                            btnCaricaScontriniCsv.Visible = False

                        End If

                        ' In the reduced menu the analysis print follows MostraStampaAnalisi,
                        ' while the full menu always shows it.
                        btnStampaAnalisi.Visible = Manager.CFGManager.MostraStampaAnalisi

                    Else
                        ' With the full menu, the card sales report follows AbilitaCardNegozio,
                        ' the same flag used for Fidelity below.
                        rptVenditeCard.Visible = Manager.CFGManager.AbilitaCardNegozio
                        Dim man As New Manager.NegoziManager
                        ' With no stores at all, the per-store summary and stock reports are
                        ' hidden.
                        If man.ListaNegozi(False, False) Is Nothing OrElse man.ListaNegozi(False, False).Count = 0 Then
                            rptRiepilogoNegozi.Visible = False
                            rptGiacenzaNegozi.Visible = False
                        End If
                        man = Nothing
                        RaggruppaTR.Visible = Manager.CFGManager.RaggruppaBolle
                        EsportaTR.Visible = Manager.CFGManager.AbilitaBolleToPL


                        GruppiTaglie.Visible = Manager.CFGManager.AbilitaGruppiTaglie
                        rptCaricatoVendutoTaglie.Visible = Manager.CFGManager.AbilitaGruppiTaglie

                        RTImportExport.Visible = Manager.CFGManager.AbilitaImportExport

                        ' The forced send of all receipts is hidden only in the full menu. The
                        ' reduced menu leaves its visibility as designed.
                        btnForzaInvioTotaleScontrini.Visible = False

                        CreaPL.Visible = Manager.CFGManager.CreaPLeOrdini

                        CreaORD.Visible = Manager.CFGManager.CreaPLeOrdini

                        ScontaPL.Visible = Manager.CFGManager.ScontaPL

                        btnAggiornaWeb.Visible = Manager.CFGManager.SyncSitoWeb
                        btnAbilitaSconti.Visible = Manager.CFGManager.AbilitaScontoSoloDaServer

                        ' These three follow mostraStampeFigurini, which was worked out from the
                        ' shop codes before the update check.
                        rptStatisticaArticolo.Visible = Manager.CFGManager.mostraStampeFigurini
                        rptFiguriniArticoli.Visible = Manager.CFGManager.mostraStampeFigurini
                        rptStampaAnagrafiche.Visible = Manager.CFGManager.mostraStampeFigurini
                        btnStampaAnalisi.Visible = True
                    End If

                    Fidelity.Visible = Manager.CFGManager.AbilitaCardNegozio

                    PromoArticoli.Visible = Manager.CFGManager.AbilitaPromoArticolo

                    ' The invoice buttons are settled before the ribbon is enabled.
                    ' Ribbon1.Enabled being True later marks a startup that got this far.
                    Me.AbilitaTastiFattura()
                    Ribbon1.Enabled = True
                    ' This is the same condition as the reduced menu. Those users open on the
                    ' receipts tab.
                    If UtenteCorrente.Tipo = fendalia.common.CurrentUser.TipoUtente.operatore OrElse (Manager.CFGManager.Modalita.ToUpper = "CLIENT" And fendalia.common.CurrentUser.GetInstance.Nome <> "Pririmex") Then
                        Me.RTScontrini.Ribbon.BringToFront()
                        Me.Ribbon1.SelectedTab = Me.RTScontrini
                    End If
                    Me.Cursor = Cursors.Default
                Else
                    ' When VerificaImpostazioniGenerali fails, the form closes and the ribbon
                    ' stays disabled, so the packing-list check at the end is skipped.
                    Me.Close()
                End If

                ' In SERVER mode the server import and export commands are shown. In every other
                ' mode only the sync command is shown.
                If Manager.CFGManager.Modalita.ToUpper = "SERVER" Then
                    btnImportaServer.Visible = True
                    btnEsportaServer.Visible = True
                    btnSyncServer.Visible = False
                Else
                    btnImportaServer.Visible = False
                    btnEsportaServer.Visible = False
                    btnSyncServer.Visible = True

                End If

                ' The RT button is enabled only while the cash register is not yet in RT mode.
                btnAbilitamodalitaRT.Enabled = Not Manager.CFGManager.CassaModalitaRT

                Using mc As System.Data.Common.DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection()

                    ' The row with Chiave = 1 records the installed version as "Versione: "
                    ' followed by the version.
                    Dim comm As DbCommand = MyCastDB.NuovoCommand("SELECT Descrizione FROM  [tblAppoggioFiltri] WHERE Chiave = 1", mc)
                    Dim versioneSalvata As String = comm.ExecuteScalar()
                    ' The version compared here comes from the assembly info, not from the
                    ' ".exe.version" file used for the title.
                    Dim versioneAttuale As Version = New Version(My.Application.Info.Version.ToString())
                    ' An error in the insert, in the update or in parsing the stored text is
                    ' ignored. A failure of the read above it is not covered by this Try.
                    Try
                        If versioneSalvata Is Nothing Then
                            Dim comm2 As DbCommand = MyCastDB.NuovoCommand("INSERT INTO [tblAppoggioFiltri]([Chiave],[DataInf],[DataSup],[Descrizione]) VALUES (1 ,@DataAggiornamento ,@DataAggiornamento, @Descr)", mc)
                            comm2.Parameters.Add(MyCastDB.NuovoParametro("@DataAggiornamento", MyCastDB.tipiDati.Data, 50))
                            comm2.Parameters.Add(MyCastDB.NuovoParametro("@Descr", MyCastDB.tipiDati.Testo, 100))
                            comm2.Parameters.Item("@DataAggiornamento").Value = Now
                            comm2.Parameters.Item("@Descr").Value = "Versione: " & versioneAttuale.ToString

                            comm2.ExecuteNonQuery()
                        Else

                            versioneSalvata = versioneSalvata.Substring(10)
                            Dim versionsalv As New Version(versioneSalvata)

                            ' The row is rewritten whenever the versions differ, upgrade or
                            ' downgrade. DataInf keeps the first-run date and DataSup gets the
                            ' latest change.
                            If versionsalv <> versioneAttuale Then
                                Dim comm3 As DbCommand = MyCastDB.NuovoCommand("UPDATE [tblAppoggioFiltri] SET [DataSup] = @DataAggiornamento, Descrizione = @Descr WHERE Chiave = 1", mc)
                                comm3.Parameters.Add(MyCastDB.NuovoParametro("@DataAggiornamento", MyCastDB.tipiDati.Data, 50))
                                comm3.Parameters.Add(MyCastDB.NuovoParametro("@Descr", MyCastDB.tipiDati.Testo, 100))
                                comm3.Parameters.Item("@DataAggiornamento").Value = Now
                                comm3.Parameters.Item("@Descr").Value = "Versione: " & versioneAttuale.ToString
                                comm3.ExecuteNonQuery()
                            End If

                        End If
                    Catch ex As Exception
                    End Try
                End Using

                ' The web stock command follows AbilitaSitoWeb.
                If Manager.CFGManager.AbilitaSitoWeb Then
                    giacenzaWEB.Visible = True
                Else
                    giacenzaWEB.Visible = False
                End If
                Try
                    Try
                        ' The inner Try lets dlgReport preload even when the view preload fails.
                        ' The outer Try swallows a dlgReport failure.
                        objCurrentView.LoadObjectView("DorvoRio.viewReports")
                        ' viewReports can be preloaded only after LoadObjectView has placed it in
                        ' objCurrentView.
                        DirectCast(objCurrentView.myView, viewReports).precaricamento()
                    Catch ex As Exception

                    End Try
                    dlgReport.precaricamento()
                Catch ex As Exception

                End Try
                '************** INIZIALIZZAZIONE DI TUTTE LE VARIABILI PUBBLICHE **********************
                Init()
            Else
                ' Reached when an update was installed, the trial is over or the login was
                ' refused.
                Me.Close()
            End If

            ' This runs on every path, including after Close.
            EsportaFileOTSFTP()


            If Me.Ribbon1.Enabled Then
                ' The packing-list check runs only when startup reached the point where the ribbon
                ' was enabled.
                ControllaPresenzaFilePL()
            End If
        Catch ex As Exception
            ' Only the cursor is restored here. The ribbon stays in whatever state the failure
            ' left it.
            System.Windows.Forms.Cursor.Current = Cursors.Default
            ' Only the exception's message is shown; nothing is written to the log at this point.
            frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try

    End Sub

End Class
