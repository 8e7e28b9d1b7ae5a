' Handles the main form's startup and menu work: a warning about pending packing-list files, the
' configured colour scheme, the current season read from the database, the user and system logs,
' per-type file pickers, ribbon enabling and the receipt tabs. Both log loaders delete entries
' older than one month before selecting, and the panel GotFocus handlers bind their tables to the
' grids on every focus. AbilitazioneMenu also sets DatiModificati to the opposite of its flag.
' caricaTabViste reads objTabViewOpened, opens or restores receipt tabs, and finishes by raising
' VistaPanelSelectedPanelChanged.
Imports System.IO
Imports System.Data.Common
Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls
Imports Janus.Windows.CalendarCombo

Partial Public Class frmDorvoRio
    Inherits System.Windows.Forms.Form

#Region "Variabili"

    'dichiaro l'aevento che tiene conto di quale pannello utente è stata selezionata

#End Region

#Region "Controlli"

#End Region

#Region "Procedure"

    ''' <summary>
    ''' Se abilitato da configurazione controlla file PL
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ControllaPresenzaFilePL()


        ' AndAlso binds tighter than OrElse, so this reads as (check enabled AND server mode AND
        ' administrator) OR the current user's name equals the literal; that name match alone is
        ' enough to run the check.
        If (CFGManager.ControllaPLDaCaricare) AndAlso (CFGManager.Modalita.ToUpper = "SERVER") AndAlso (UtenteCorrente.Tipo = DorvoRio.fendalia.common.CurrentUser.TipoUtente.amministratore) OrElse (CurrentUser.GetInstance.Nome = "Pririmex") Then
            Try

                Dim myFM As New FilesManager(DorvoRio.Manager.CFGManager.FilesSrcPath, DorvoRio.Manager.CFGManager.FTPPath)

                'cerco files PL
                Dim files As List(Of String) = Nothing
                Dim filesFiltrati As New List(Of String)
                files = myFM.getFiles(DorvoRio.Manager.FilesManager.TipoFile.PackingList)

                ' If getFiles returns Nothing, the For Each throws, and the Catch below logs it
                ' like any other failure.
                For Each file As String In files
                    ' Only the file name is tested, without its folder and ignoring case, so
                    ' "pl_001.txt" becomes "PL_001.TXT" and is counted.
                    If System.IO.Path.GetFileName(file).ToUpper.StartsWith("PL") Then
                        filesFiltrati.Add(file)
                    End If
                Next

                ' The message appears only when at least one file matched; with zero matches the
                ' user sees nothing.
                If (Not filesFiltrati Is Nothing) AndAlso (filesFiltrati.Count > 0) Then
                    frmMsgBox.MostraMessaggio(" ATTENZIONE: hai " & CStr(filesFiltrati.Count) & " file PackingList nella cartella di importazione.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                End If

                filesFiltrati = Nothing
                myFM = Nothing

            Catch ex As Exception
                ' Errors are written to the system log only and are never shown to the user.
                DorvoRio.fendalia.common.MyLog.SystemError("frmDorvoRio", "Errore nel controllo esistenza PL", ex)
            End Try
        End If

    End Sub

    Private Sub SceglicoloreFinestra()

        Try

            ' ColoreFinestre is used directly as an index into the scheme collection; an index out
            ' of range throws and falls through to the Catch.
            VisualStyleManager1.DefaultColorScheme = VisualStyleManager1.ColorSchemes(CFGManager.ColoreFinestre).Name

            ' 0 maps to Default, 1 to Black and 2 to Silver; any other value falls back to Default
            ' for both the ribbon and the status bar.
            Select Case CFGManager.ColoreFinestre
                Case 0
                    Ribbon1.Office2007ColorScheme = Janus.Windows.Ribbon.Office2007ColorScheme.Default
                    MainStatusBar.Office2007ColorScheme = Janus.Windows.Ribbon.Office2007ColorScheme.Default
                Case 1
                    Ribbon1.Office2007ColorScheme = Janus.Windows.Ribbon.Office2007ColorScheme.Black
                    MainStatusBar.Office2007ColorScheme = Janus.Windows.Ribbon.Office2007ColorScheme.Black
                Case 2
                    Ribbon1.Office2007ColorScheme = Janus.Windows.Ribbon.Office2007ColorScheme.Silver
                    MainStatusBar.Office2007ColorScheme = Janus.Windows.Ribbon.Office2007ColorScheme.Silver
                Case Else
                    Ribbon1.Office2007ColorScheme = Janus.Windows.Ribbon.Office2007ColorScheme.Default
                    MainStatusBar.Office2007ColorScheme = Janus.Windows.Ribbon.Office2007ColorScheme.Default
            End Select

        Catch ex As Exception
            ' The fallback resets the scheme and the ribbon but leaves the status bar's colour
            ' scheme as it was.
            VisualStyleManager1.DefaultColorScheme = VisualStyleManager1.ColorSchemes(0).Name
            Ribbon1.Office2007ColorScheme = Janus.Windows.Ribbon.Office2007ColorScheme.Default
        End Try

        ' Repaints after either path so the new scheme takes effect immediately.
        Me.Refresh()
    End Sub

    Public Function CaricaStagioneDaDB(ByVal Negozio As DorvoRio.Manager.NegoziManager.Negozio, Optional ByVal AggiornaStagioneCorrente As Boolean = True) As String

        Try
            ' A Nothing result means no season applies to this shop today, and the function then
            ' returns Nothing.
            Dim StagioneCalcolata As String = Stagione.StagioneCorrente(Negozio, Now.Date)

            If StagioneCalcolata IsNot Nothing Then
                ' Inserts the first two digits of the current year after the first two characters:
                ' a four-character value "XXYY" becomes "XX" + century digits + "YY". A value
                ' shorter than four characters makes Substring throw, so the Catch returns
                ' Nothing.
                StagioneCalcolata = StagioneCalcolata.Substring(0, 2) & Now.Year.ToString.Substring(0, 2) & StagioneCalcolata.Substring(2, 2)

                ' The configuration and the window title change only when the caller asks for it
                ' and the value actually differs.
                If (AggiornaStagioneCorrente) AndAlso (StagioneCalcolata <> CFGManager.StagioneCorrente) Then
                    MyLog.SystemInfo("DorvoRio", "Aggiornamento stagione da " & CFGManager.StagioneCorrente & " a " & StagioneCalcolata & " da impostazione su DB", Nothing)

                    ' With seasons disabled, the title only holds the part after the first two
                    ' characters, so only that part is replaced. If the old text is not in the
                    ' title, Replace leaves the title unchanged.
                    If CFGManager.DisabilitaStagione Then
                        Me.Text = Me.Text.Replace(CFGManager.StagioneCorrente.Substring(2), StagioneCalcolata.Substring(2))
                    Else
                        Me.Text = Me.Text.Replace(CFGManager.StagioneCorrente, StagioneCalcolata)
                    End If

                    ' Updated after the title, because both Replace calls need the old value to
                    ' find it.
                    CFGManager.StagioneCorrente = StagioneCalcolata

                End If

                Return StagioneCalcolata
            End If

            Return Nothing
        Catch ex As Exception
            ' Any error, including a season code that is too short, gives Nothing instead of an
            ' exception.
            Return Nothing
        End Try

    End Function

    Public Function CaricaLog() As DataTable

        ' Using closes the connection when the block ends, including through the Return inside it.
        Using connessione As DbConnection = SQLDatabase.getNewOpenConnection

            ' Purging is best effort; a failed DELETE is ignored so the log still loads.
            Try
                Dim DeleteOld As DbCommand = MyCastDB.NuovoCommand("DELETE FROM LogUtente WHERE data < DATEADD(month, -1,getdate())", connessione)

                DeleteOld.ExecuteNonQuery()

            Catch ex As Exception

            End Try


            ' Only entries not marked as checked are read, newest first; in SQL a NULL Controllato
            ' also fails "<> 1", so those rows are left out too.
            Dim objDBCmd As DbCommand = MyCastDB.NuovoCommand("SELECT ID, Data, Messaggio, Livello FROM LogUtente WHERE Controllato <> 1 ORDER BY Data DESC", connessione)
            Dim objDBAdapter As DbDataAdapter = MyCastDB.NuovoDataAdapter(objDBCmd)
            Dim dtbLog As New DataTable("FiltroLog")
            objDBAdapter.Fill(dtbLog)

            ' The tab caption shows the count, for example "Messaggi (3)". It is red if any entry
            ' has level exactly 'ERROR', otherwise yellow. With no rows, the caption and the main
            ' panel's colour are restored.
            If dtbLog.Rows.Count > 0 Then
                Me.uiMessaggiPanel.Text = "Messaggi (" & dtbLog.Rows.Count.ToString & ")"
                If dtbLog.Select("Livello='ERROR'").Length > 0 Then
                    Me.uiMessaggiPanel.TabStateStyles.FormatStyle.ForeColor = Color.Red
                Else
                    Me.uiMessaggiPanel.TabStateStyles.FormatStyle.ForeColor = Color.Yellow
                End If
            Else
                Me.uiMessaggiPanel.Text = "Messaggi"
                Me.uiMessaggiPanel.TabStateStyles.FormatStyle.ForeColor = Me.uiMainPanel.TabStateStyles.FormatStyle.ForeColor
            End If

            Return dtbLog
        End Using

    End Function

    Public Function CaricaLogSistema() As DataTable

        Using connessione As DbConnection = SQLDatabase.getNewOpenConnection

            Try
                Dim DeleteOld As DbCommand = MyCastDB.NuovoCommand("DELETE FROM LogSistema WHERE data < DATEADD(month, -1,getdate())", connessione)

                DeleteOld.ExecuteNonQuery()

            Catch ex As Exception

            End Try

            ' Unlike the user log, every remaining system entry is read, with its exception text,
            ' and none are filtered out.
            Dim objDBCmd As DbCommand = MyCastDB.NuovoCommand("SELECT Data, Messaggio, Livello, Eccezione FROM LogSistema ORDER BY Data DESC", connessione)
            Dim objDBAdapter As DbDataAdapter = MyCastDB.NuovoDataAdapter(objDBCmd)

            Dim dtbLog As New DataTable("FiltroLog")
            objDBAdapter.Fill(dtbLog)

            Return dtbLog
        End Using

    End Function

    ''' <summary>
    ''' Returns the paths chosen in a multi-select dialog, or an empty list if the user cancels.
    ''' </summary>
    Public Function ScegliFiles(ByVal tipo As DorvoRio.Manager.FilesManager.TipoFile) As List(Of String)

        Dim files As New List(Of String)

        Dim dlg As New OpenFileDialog

        Try

            files.Clear()

            dlg.InitialDirectory = CFGManager.FilesSrcPath
            dlg.Multiselect = True
            dlg.RestoreDirectory = True

            ' Picks the type-specific filter. Negozio and Tabella have no picker, and their
            ' exceptions are wrapped by the Catch at the end.
            Select Case tipo
                Case Manager.FilesManager.TipoFile.Ordine
                    dlg.Filter = "Files Ordini|Ordini*.*"
                Case Manager.FilesManager.TipoFile.PackingList
                    dlg.Filter = "Files PackingList|PL*.*"
                Case Manager.FilesManager.TipoFile.Negozio
                    Throw New Exception("Non esiste scegli file per Negozi.")
                Case Manager.FilesManager.TipoFile.Tabella
                    Throw New Exception("Non esiste scegli file per Tabella.")
                Case Manager.FilesManager.TipoFile.Inventario
                    dlg.Filter = "Files Inventario|*.inv"
                    ' When inventories are imported automatically, the dialog starts in the
                    ' automatic import folder. RestoreDirectory is turned off for that case.
                    If CFGManager.ImportFileInventarioAutomatico Then
                        'gestione import automatico inventari
                        dlg.InitialDirectory = CFGManager.ImportFileInventarioAutomaticoPath
                        dlg.RestoreDirectory = False
                    End If
                Case Manager.FilesManager.TipoFile.ElencoArticoli
                    dlg.Filter = "Elenco Articoli|*.txt"
                    ' Article lists use a separate flag but the same automatic import folder.
                    If CFGManager.ImportFileInventarioAutomaticoUsaNelleBolle Then
                        'gestione import automatico inventari
                        dlg.InitialDirectory = CFGManager.ImportFileInventarioAutomaticoPath
                        dlg.RestoreDirectory = False
                    End If
            End Select

            ' "All files" is always appended as a second option. FilterIndex is 1-based, so index
            ' 1 preselects the type-specific filter.
            dlg.Filter += "|All files (*.*)|*.*"
            dlg.FilterIndex = 1

            If dlg.ShowDialog = DialogResult.OK Then
                Dim filesvb As String() = dlg.FileNames

                If Not (filesvb Is Nothing) Then

                    For Each file As String In filesvb
                        files.Add(file)

                    Next

                End If

            End If

            Return files

        Catch ex As Exception
            ' Every failure is rethrown with the original exception as its inner exception, so
            ' callers can still see the cause.
            Throw New Exception("Eccezione nella scelta dei files da importare", ex)

        End Try

    End Function


    Private Sub uiSystemLogsPanel_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles uiSystemLogsPanel.GotFocus
        ' Reloads the system log each time the panel takes focus, which also runs the one-month
        ' purge. DoEvents lets pending messages, such as the grid repaint, run before returning.
        GridEXSystemLog.DataSource = CaricaLogSistema()
        System.Windows.Forms.Application.DoEvents()
    End Sub


    Private Sub btnControllaLogVisibili_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnControllaLogVisibili.Click
        ' False here and True in the selected-row button are the only difference between the two
        ' log-check buttons.
        ControllaLogUtente(False)
    End Sub

    Private Sub uiLogPanel_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uiLogPanel.GotFocus
        ' This handler and the one for the messages panel both reload the same grid, GridEXLog.
        GridEXLog.DataSource = CaricaLog()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Locks or unlocks the ribbon. When locking, the receipt tab stays usable only while the
    ''' receipt view is shown and multiple receipts are configured, and NuovoSC follows that setting
    ''' alone.
    ''' </summary>
    Public Sub AbilitazioneMenu(ByVal Abilitato As Boolean)

        If Not Abilitato Then
            Me.RTOrdini.Enabled = False
            Me.RTPackinglist.Enabled = False
            Me.RTTrasferimenti.Enabled = False
            Me.RTMagazzino.Enabled = False
            Me.RTAnagrafica.Enabled = False
            Me.RTStampe.Enabled = False
            Me.RTImportExport.Enabled = False
            Me.RTFatture.Enabled = False

            ' Each level is checked for Nothing before the view name is compared, so the tab is
            ' disabled when no view is shown.
            If (Not objCurrentViewShow Is Nothing) AndAlso (Not objCurrentViewShow.myView Is Nothing) AndAlso (objCurrentViewShow.myView.Name = "viewScontrini") Then
                Me.RTScontrini.Enabled = CFGManager.Multiscontrini
            Else
                Me.RTScontrini.Enabled = False
            End If


            Me.NuovoSC.Enabled = CFGManager.Multiscontrini
            Me.CaricaSC.Enabled = False
            Me.PreferenzeSC.Enabled = False

            Me.btnStoricoTirelle.Enabled = False
        Else
            Me.RTOrdini.Enabled = True
            Me.RTPackinglist.Enabled = True
            Me.RTTrasferimenti.Enabled = True
            Me.RTMagazzino.Enabled = True
            Me.RTAnagrafica.Enabled = True
            Me.RTStampe.Enabled = True
            Me.RTImportExport.Enabled = True
            Me.RTFatture.Enabled = True
            Me.RTScontrini.Enabled = True


            Me.NuovoSC.Enabled = True
            Me.CaricaSC.Enabled = True
            Me.PreferenzeSC.Enabled = True

            Me.btnStoricoTirelle.Enabled = True

        End If

        ' Locking the menu marks the data as modified, and unlocking clears the mark.
        DatiModificati = Not Abilitato
    End Sub

    Private Sub AbilitaTastiFattura()

        ' When invoices are enabled, the tab is shown and the gift VAT code from configuration is
        ' created. Any error there is swallowed, so the tab stays visible anyway.
        If CFGManager.AbilitaFatture Then
            Me.RTFatture.Visible = True

            Try
                Dim objmyivaMGR As New DorvoRio.Manager.IvaManager
                objmyivaMGR.creaIVAOmaggio(CFGManager.CodiceIVAOmaggi)

                objmyivaMGR = Nothing


            Catch ex As Exception

            End Try


        Else
            Me.RTFatture.Visible = False
        End If

    End Sub

    Private Sub uiMessaggiPanel_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles uiMessaggiPanel.GotFocus
        GridEXLog.DataSource = CaricaLog()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub uiVistaPanelContainer_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles uiVistaPanel.KeyDown
        Try
            ' A Nothing objCurrentView throws here, and the empty Catch swallows it, so the key is
            ' simply ignored.
            If objCurrentView.myView Is Nothing Then Exit Sub
            If objCurrentView.myView.Name = "viewReports" Then

                ' Only paging and Home/End keys are forwarded, and only to the reports view.
                Select Case e.KeyCode
                    Case Keys.PageUp, Keys.PageDown, Keys.End, Keys.Home

                        CType(objCurrentView.myView, viewReports).viewReports_KeyDown(sender, e)
                End Select

            End If


        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnControllaLogSelezionato_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnControllaLogSelezionato.Click
        ControllaLogUtente(True)
    End Sub

    Public Sub caricaTabViste()

        Dim numeroTabAperti As Integer = 0
        Dim indiceTab As Integer = 0
        Dim nomePannelloSelezionato As String

        ' A value greater than the panel count only updates the shown view: no tab is opened and
        ' no event is raised.
        If objTabViewOpened > uiTabVistaPanel.Panels.Count Then
            objCurrentViewShow = objCurrentView
        Else
            ' Zero or a negative value is reset to 0, and the index comes from the selected
            ' panel's name (0 to 20). An unmatched name leaves index 0. In this branch
            ' numeroTabAperti stays 0.
            If objTabViewOpened <= 0 Then
                objTabViewOpened = 0
                nomePannelloSelezionato = uiTabVistaPanel.SelectedPanel.Name

                If nomePannelloSelezionato = uiVistaPanel.Name Then
                    indiceTab = 0
                ElseIf nomePannelloSelezionato = uiVista1Panel.Name Then
                    indiceTab = 1
                ElseIf nomePannelloSelezionato = uiVista2Panel.Name Then
                    indiceTab = 2
                ElseIf nomePannelloSelezionato = uiVista3Panel.Name Then
                    indiceTab = 3
                ElseIf nomePannelloSelezionato = uiVista4Panel.Name Then
                    indiceTab = 4
                ElseIf nomePannelloSelezionato = uiVista5Panel.Name Then
                    indiceTab = 5
                ElseIf nomePannelloSelezionato = uiVista6Panel.Name Then
                    indiceTab = 6
                ElseIf nomePannelloSelezionato = uiVista7Panel.Name Then
                    indiceTab = 7
                ElseIf nomePannelloSelezionato = uiVista8Panel.Name Then
                    indiceTab = 8
                ElseIf nomePannelloSelezionato = uiVista9Panel.Name Then
                    indiceTab = 9
                ElseIf nomePannelloSelezionato = uiVista10Panel.Name Then
                    indiceTab = 10
                ElseIf nomePannelloSelezionato = uiVista11Panel.Name Then
                    indiceTab = 11
                ElseIf nomePannelloSelezionato = uiVista12Panel.Name Then
                    indiceTab = 12
                ElseIf nomePannelloSelezionato = uiVista13Panel.Name Then
                    indiceTab = 13
                ElseIf nomePannelloSelezionato = uiVista14Panel.Name Then
                    indiceTab = 14
                ElseIf nomePannelloSelezionato = uiVista15Panel.Name Then
                    indiceTab = 15
                ElseIf nomePannelloSelezionato = uiVista16Panel.Name Then
                    indiceTab = 16
                ElseIf nomePannelloSelezionato = uiVista17Panel.Name Then
                    indiceTab = 17
                ElseIf nomePannelloSelezionato = uiVista18Panel.Name Then
                    indiceTab = 18
                ElseIf nomePannelloSelezionato = uiVista19Panel.Name Then
                    indiceTab = 19
                ElseIf nomePannelloSelezionato = uiVista20Panel.Name Then
                    indiceTab = 20
                End If
            Else
                ' The index is the number of panels before the first closed one. For open, open,
                ' closed, open it is 2, and the second loop counts 3 open tabs.
                For Each pannello As Janus.Windows.UI.Dock.UIPanelBase In uiTabVistaPanel.Panels
                    If pannello.Closed Then Exit For
                    indiceTab += 1
                Next

                For Each pannello As Janus.Windows.UI.Dock.UIPanelBase In uiTabVistaPanel.Panels
                    If Not pannello.Closed Then numeroTabAperti += 1
                Next
            End If

            If CFGManager.Multiscontrini Then uiVistaPanel.CaptionVisible = Janus.Windows.UI.InheritableBoolean.True

            ' When tables are saved and no open tab was counted, the main panel is closed and
            ' saved tables are restored. A new receipt tab opens only if nothing was restored.
            If CFGManager.ScontriniSalvaTavoli And numeroTabAperti = 0 Then
                uiVistaPanel.Closed = True
                If Not CaricaTavoliRimastiAperti() Then ApriNuovoTabScontrini(indiceTab)
            Else
                ApriNuovoTabScontrini(indiceTab)
            End If

            ' Runs after the tab is opened so the stored name and the event both refer to the
            ' panel that ends up selected.
            selectedPanelName = uiTabVistaPanel.SelectedPanel.Name
            RaiseEvent VistaPanelSelectedPanelChanged(uiTabVistaPanel.SelectedPanel)
        End If

    End Sub

#End Region

End Class
