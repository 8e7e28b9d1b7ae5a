' Runs a one-button sync for a store client. The click handler first checks for an auto-update,
' then downloads the store's files from the FTP server, imports them table by table into the local
' database, exports local data back to FTP, and deletes the sync archive from FTP. One
' SyncManager, built in the constructor, does the per-table import and the export. A FilesManager
' is created anew in each step to load DataTables and move files. Both raise progress events that
' feed the main form's progress bar through two shared handlers. download, importa and esporta
' rethrow their errors, so a failure in one step skips every later step, and a Boolean flag blocks
' a second sync while one is running.
Imports Janus.Windows.UI.CommandBars
Imports System.Windows.Forms
Imports Janus.Windows.UI.StatusBar
Imports Janus.Windows.GridEX
Imports System.Data.Common
Imports System.IO
Imports System.Data.SqlClient
Imports System.ServiceProcess

Public Class viewClientImportExport

#Region " viewBase tools and utilities "

    ' Dichiarazione delle variabili
    Private WithEvents FM As Manager.FilesManager
    ''' <summary>
    ''' SM is created once in the constructor and reused by every sync run. Its
    ''' OperazioneCompletata, SalvataggioCompletato, OperazioneInCorso and SalvataggioInCorso events
    ''' drive the same progress handlers as FM.
    ''' </summary>
    Private WithEvents SM As Manager.SyncManager
    ''' <summary>
    ''' True while a sync started by btnEsporta is running. It is reset in that handler's Finally,
    ''' so every outcome re-enables the button, including the auto-update exit and a failure.
    ''' </summary>
    Private blnAggiornamentoAvviato As Boolean
#End Region

#Region " Constructor / Deconstructor "

    Public Sub New()

        ' Questa chiamata è richiesta da Progettazione Windows Form.
        Me.InitializeComponent()
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Me.blnAggiornamentoAvviato = False
        ' SM receives the main form's thread list. Assigning it to the WithEvents field here is
        ' what connects its progress and completion events to this view's handlers.
        SM = New Manager.SyncManager(frmDorvoRio.lstofThread)
    End Sub

#End Region

#Region " Accelerators / Hotkeys "

#End Region

#Region " UI Commands "

#End Region

#Region " Selection Objects "

#End Region
#Region " Funzioni Esportazione / Importazione "

    ''' <summary>
    ''' The steps run in a fixed order: download, importa, esporta, cancelloFileFTP. Each of them
    ''' rethrows, so an error in any one skips all later steps and the completion message, and the
    ''' DataSync.zip archive is deleted only after the export went through.
    ''' </summary>
    Private Sub btnEsporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsporta.Click
        ' All the work runs on the UI thread and calls Application.DoEvents, so a second click can
        ' be processed in the middle of a sync. This guard ignores it instead of starting a second
        ' download and import over the first.
        If Me.blnAggiornamentoAvviato Then Exit Sub
        Try
            If Not Me.blnAggiornamentoAvviato Then
                Me.blnAggiornamentoAvviato = True
                Dim au As New AutoUpdate.AutoUpdate
                ' When AutoUpdate returns True, the main form is closed and the sync is abandoned.
                ' The Finally below still resets the flag.
                If au.AutoUpdate("", frmDorvoRio.RemotePath, frmDorvoRio.RemoteIPPing, "", "", Nothing) Then frmDorvoRio.Close() : Exit Sub
                download()
                importa()
                esporta()
                cancelloFileFTP()
                ' Reloads the store's season in the main form from the database, using the store
                ' record read again after import and export.
                Dim NM As New Manager.NegoziManager
                Dim StagioneOI As String = frmDorvoRio.CaricaStagioneDaDB(NM.leggiNegozio(Manager.CFGManager.IDNegozio), True)

                NM = Nothing
                ' The status label is cleared only on success. On failure it keeps the error text
                ' set in the Catch.
                lblImportazione.Text = ""
                frmMsgBox.MostraMessaggio("Sincronizzazione completata con successo!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If
        Catch ex As Exception
            ' The exception is logged and not rethrown, so the view stays usable and the user can
            ' retry. download, importa and esporta have already shown their own message box before
            ' rethrowing.
            lblImportazione.Text = "Errore in sincronizzazione!"
            fendalia.common.MyLog.SystemError("viewClientImportExport", "Errore in sincronizzazione", ex)
        Finally
            Me.blnAggiornamentoAvviato = False
        End Try
    End Sub

    ''' <summary>
    ''' Removes DataSync.zip from the store's FTP area as the Client caller, once the export is
    ''' done. A False return from delFTPFiles is only logged, so a leftover archive does not mark
    ''' the sync as failed. An exception, by contrast, reaches btnEsporta's Catch.
    ''' </summary>
    Private Sub cancelloFileFTP()

        Dim ll As New List(Of String)
        Dim NegozioCorrente As Manager.NegoziManager.Negozio
        Dim NM As New Manager.NegoziManager
        Dim i As Boolean = False

        Try

            ' Only this one file name is deleted. It is put in a list because that is the form
            ' delFTPFiles takes.
            ll.Add("DataSync.zip")

            NegozioCorrente = NM.leggiNegozio(Manager.CFGManager.IDNegozio)
            ' A fresh FilesManager built from the configured local source path and FTP path.
            ' Assigning it to the WithEvents field also routes its events to the progress bar
            ' handlers.
            FM = New Manager.FilesManager(Manager.CFGManager.FilesSrcPath, Manager.CFGManager.FTPPath)

            i = FM.delFTPFiles(ll, NegozioCorrente, Manager.FilesManager.TipoChiamante.Client)
            ' Releasing FM here detaches its event handlers until the next step creates a new one.
            FM = Nothing
            NM = Nothing
            If Not i Then
                fendalia.common.MyLog.SystemError("viewClientImportExport", "Non sono riuscito ad eliminare il file dall'FTP !", Nothing)
            End If

        Catch ex As Exception
            ' Any exception, for example from the store lookup or the FTP call, is passed up to
            ' btnEsporta.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Shared completion handler for FM and SM. It resets the progress bar to 0 after each
    ''' operation, so the bar only ever shows the operation in progress.
    ''' </summary>
    Private Sub SalvataggioCompletato() Handles FM.OperazioneCompletata, SM.OperazioneCompletata, SM.SalvataggioCompletato
        frmDorvoRio.PBAvanzamento.Value = 0
    End Sub

    ''' <summary>
    ''' Shared progress handler, also called directly by importa with step numbers out of 29.
    ''' Negative inputs are clamped to 0, and Maximum is set before Value so Value always falls
    ''' within the range. For example, Avanzamento 35 with Totale 29 gives Maximum 29 and Value 29,
    ''' and Avanzamento -3 with Totale 10 gives Value 0.
    ''' </summary>
    Private Sub SalvataggioInCorso(ByVal Avanzamento As Integer, ByVal Totale As Integer) Handles FM.OperazioneInCorso, SM.OperazioneInCorso, SM.SalvataggioInCorso
        If Avanzamento < 0 Then Avanzamento = 0
        If Totale < 0 Then Totale = 0
        frmDorvoRio.PBAvanzamento.Minimum = 0
        frmDorvoRio.PBAvanzamento.Maximum = Totale
        frmDorvoRio.PBAvanzamento.Value = Math.Min(Avanzamento, frmDorvoRio.PBAvanzamento.Maximum)
    End Sub

    ''' <summary>
    ''' On load, the view registers with the main form's visual style manager. The full-inventory
    ''' checkbox is made visible only when the inventory module is configured; otherwise it is left
    ''' as the designer set it.
    ''' </summary>
    Private Sub viewExport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        If Manager.CFGManager.ModuloInventario Then
            Me.chkInventarioCompleto.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Exports local data for the current store. It optionally resets inventory movements for a
    ''' full send, asks SM to build the export list, uploads it to FTP and, on success, stores the
    ''' store's send-to-server date. A failed upload is reported to the user but not thrown. Any
    ''' exception is shown, logged and rethrown, so btnEsporta skips deleting the FTP archive.
    ''' </summary>
    Private Sub esporta()

        Try

            Dim dataEsportazione As Date
            Dim NM As New Manager.NegoziManager
            ' i tracks upload success and stays True unless putFTPFiles fails.
            Dim i As Boolean = True
            Dim ll As List(Of String)
            Dim Negozio As Manager.NegoziManager.Negozio
            Dim t As Date
            Dim tt As Date

            FM = New Manager.FilesManager(Manager.CFGManager.FilesSrcPath, Manager.CFGManager.FTPPath)

            lblImportazione.Text = "Esportazione..."
            Application.DoEvents()
            Cursor.Current = Cursors.WaitCursor

            ' dataEsportazione marks when this export started. It is passed to
            ' VisualizzaLogUtente, with the Exp tag, when the upload fails.
            dataEsportazione = Now()
            ' tt times the whole export for the total entry, while t later times only the upload.
            tt = Now()
            Negozio = NM.leggiNegozio(Manager.CFGManager.IDNegozio)

            ' When a full inventory is requested, every inventory movement in state RIC is set
            ' back to NEW, so these movements carry the NEW state when esportaDati runs.
            If chkInventarioCompleto.Checked Then
                Dim Invcx As New DorvoRio.InventariDataContext
                ' The query runs when the For Each enumerates it. The data context tracks each
                ' changed SyncCS value and writes them all in one SubmitChanges.
                Dim qMov = From mov In Invcx.DBMovimentiInventario Where mov.SyncCS = "RIC" Select mov
                For Each m In qMov
                    m.SyncCS = "NEW"
                Next

                ' A failed state change is shown to the user, but the export still goes on with
                ' the movements as they are in the database.
                Try
                    Invcx.SubmitChanges()
                Catch ex As Exception
                    frmMsgBox.MostraMessaggio("Errore nel cambiamento di stato movimenti inventario." & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                End Try
            End If

            ' esportaDati returns the list of names that putFTPFiles uploads next. The three False
            ' flags and DateTime.MinValue are passed the same on every sync from this view.
            ll = SM.esportaDati(Negozio, False, False, False, DateTime.MinValue)
            t = Now

            ' A failed upload is logged and remembered in i rather than thrown, so the timing
            ' entries below are still written.
            If Not FM.putFTPFiles(ll, Negozio, Manager.FilesManager.TipoChiamante.Client) Then
                i = False
                fendalia.common.MyLog.SystemError("viewExport", "Impossibile esportare i dati in FTP per il negozio " & Negozio.IDNegozio & ".", Nothing)
            End If
            ' Timing entries go to frmDorvoRio.tm only when execution timing is enabled in the
            ' configuration.
            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(t, Now(), "Scrittura file zip su FTP Server")
            End If

            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(tt, Now, "*** Tempo TOT Esportazione ***")
            End If

            ' On failure, the user log for this export is shown. Only when VisualizzaLogUtente
            ' returns False does a message box name the store ID and description.
            If Not i Then
                If Not frmDorvoRio.VisualizzaLogUtente(dataEsportazione, "ESPORTAZIONE DATI", "Exp") Then
                    frmMsgBox.MostraMessaggio("Errore nell'esportazione dei dati in FTP per il negozio " & Negozio.IDNegozio & "-" & Negozio.Descrizione & "!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                End If
            Else
                ' The send date is persisted only after a successful upload. dataInvioAServer is
                ' nullable: when it is Nothing, the comparison yields Nothing, which If treats as
                ' False, so nothing is written. Date.MinValue is skipped as well.
                If Negozio.dataInvioAServer > DateTime.MinValue Then
                    NM.ImpostaDataInvioAServer(Negozio, Negozio.dataInvioAServer.Value, False)
                End If
            End If


        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Esportazione fallita!" & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            fendalia.common.MyLog.SystemError("viewClientImportExport", "Esportazione fallita!", ex)
            Throw ex
        Finally
            ' Cursor.Current is restored whether the export succeeded or threw.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Fetches the current store's files from the FTP server as the Client caller, with a wait
    ''' cursor and a status text. Errors are shown in a message box and rethrown, which makes
    ''' btnEsporta skip the import and the export.
    ''' </summary>
    Private Sub download()

        Try
            Dim dt As Date
            Dim NM As New Manager.NegoziManager
            Dim ListaFile As List(Of String)
            Dim Negozio As Manager.NegoziManager.Negozio
            Dim ne As List(Of String)
            Dim b As Boolean


            ListaFile = Nothing
            ne = New List(Of String)
            b = False

            FM = New Manager.FilesManager(Manager.CFGManager.FilesSrcPath, Manager.CFGManager.FTPPath)

            dt = Now()

            Me.Cursor = Cursors.WaitCursor
            lblImportazione.Text = "Download Files da FTP Server..."
            ' DoEvents lets the label repaint before the blocking FTP call, since the whole sync
            ' runs on the UI thread.
            Application.DoEvents()

            Negozio = NM.leggiNegozio(Manager.CFGManager.IDNegozio)
            ' getFTPFiles returns the list of files for this store; the list is checked and then
            ' released.
            ListaFile = FM.getFTPFiles(Negozio, Manager.FilesManager.TipoChiamante.Client)  'Reperisco la lista dei files

            ' b is True when getFTPFiles returned Nothing or an empty list, that is, when no files
            ' were found for this store.
            b = (ListaFile Is Nothing OrElse ListaFile.Count = 0)
            ListaFile = Nothing

            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(dt, Now, "Download file da FTP Server")
            End If

        Catch ex As Exception
            frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Throw ex
        Finally
            ' The cursor and label are reset in every outcome, including the rethrow.
            Me.Cursor = Cursors.Default
            lblImportazione.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Imports the store's data tables one after another in a fixed order. Each table follows the
    ''' same pattern: load a DataTable with FM.caricaDataTable, pass it to the matching SM import
    ''' when it is not Nothing, append an OK or PASS line to errore, record the timings and move the
    ''' progress bar to the next step. The Kit and Touch groups run only when enabled in the
    ''' configuration. A newer server version aborts with an exception, while a newer store version
    ''' ends the import with only a warning. At the end, the import files are deleted and an
    ''' optional SQL script is run.
    ''' </summary>
    Private Sub importa()

        ' dataInizioImport is the start time for the total import timing entry written at the end.
        Dim dataInizioImport As Date = Now()
        ' Maximum of the progress bar for the whole import. Steps are reported as numbers up to
        ' 29, and with Kit and Touch disabled the bar jumps from 22 straight to 29.
        Dim numeroTabellePerImport As Integer = 29
        Dim progressivoWizard As Integer = 0
        ' errore collects a trace per table, such as "Options --> OK" or "Negozi --> PASS". PASS
        ' means caricaDataTable returned Nothing for that table.
        Dim errore As String = ""
        Try
            Dim dt As System.Data.DataTable

            ' Set from the Options table when it holds a date that parses. Otherwise it stays
            ' Date.MinValue and no reception date is saved.
            Dim dataRicezioneDaServer As Date
            Dim T As Date

            Me.Cursor = Cursors.WaitCursor

            lblImportazione.Text = "Importazione ..."

            FM = New Manager.FilesManager(Manager.CFGManager.FilesSrcPath, Manager.CFGManager.FTPPath)
            Dim NM As New Manager.NegoziManager
            Dim Negozio As Manager.NegoziManager.Negozio

            Negozio = NM.leggiNegozio(Manager.CFGManager.IDNegozio)

            lblImportazione.Text = "Importazione Options"
            Application.DoEvents()

            T = Now()

            ' The Options table holds the server version in row 0, column 0 and the server
            ' reception date in column 1.
            dt = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.Options, Negozio)

            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Caricamento Options")
            End If
            T = Now()
            If Not dt Is Nothing Then
                Dim VersioneNegozio As Version = New Version(My.Application.Info.Version.ToString)
                Dim VersioneServer As Version = New Version(dt.Rows(0)(0).ToString)
                ' A server newer than this store is an error. The exception reaches the outer
                ' Catch, is shown and rethrown, and btnEsporta then skips the export and the
                ' archive deletion.
                If VersioneServer > VersioneNegozio Then Throw New Exception("Il negozio non ha la stessa versione del server!" & vbCrLf & "Aggiornare il negozio e riprovare.")
                If VersioneServer < VersioneNegozio Then
                    fendalia.common.MyLog.SystemWarnig("ViewClientImportExport", "Attenzione, il negozio ha una versione superiore (" & VersioneNegozio.ToString & ") rispetto al server (" & VersioneServer.ToString & "). Non verrà fatta nessun import dei dati.", Nothing)
                    Exit Sub
                End If
                ' The reception date is parsed only when column 1 holds a value that is neither
                ' null, DBNull nor empty. If TryParse fails, the variable becomes Date.MinValue,
                ' which the later checks treat as no date.
                If dt.Rows(0)(1) IsNot Nothing AndAlso Not IsDBNull(dt.Rows(0)(1)) AndAlso Not CStr(dt.Rows(0)(1)) = String.Empty Then Date.TryParse(CStr(dt.Rows(0)(1)), dataRicezioneDaServer)
                errore &= vbCrLf & "Options --> OK"
            Else
                errore &= vbCrLf & "Options --> PASS"
            End If
            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Importazione Options")
            End If
            ' dt is released after each table, so the loaded DataTable can be collected before the
            ' next one is loaded.
            dt = Nothing
            ' Progress is reported by calling the handler directly with a fixed step number. SM's
            ' own progress and completion events reuse the same bar, so between these calls the
            ' bar may show the current table's progress or be reset to 0.
            SalvataggioInCorso(1, numeroTabellePerImport)

            lblImportazione.Text = "Importazione Possessori Negozi"
            Application.DoEvents()

            T = Now()
            dt = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.PossessoriNegozi, Negozio)

            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Caricamento DataSet PossessoriNegozi")
            End If
            T = Now()
            If Not dt Is Nothing Then
                SM.importaDTPossessoriNegozi(dt)
                errore &= vbCrLf & "PossessoriNegozi --> OK"
            Else
                errore &= vbCrLf & "PossessoriNegozi --> PASS"
            End If
            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Importazione PossessoriNegozi")
            End If
            dt = Nothing
            SalvataggioInCorso(2, numeroTabellePerImport)

            lblImportazione.Text = "Importazione Negozi"
            Application.DoEvents()


            T = Now()
            dt = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.Negozi, Negozio)

            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Caricamento DataSet Negozi")
            End If
            T = Now()
            If Not dt Is Nothing Then
                SM.importaDTNegozi(dt)
                errore &= vbCrLf & "Negozi --> OK"
            Else
                errore &= vbCrLf & "Negozi --> PASS"
            End If
            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Importazione Negozi")
            End If
            dt = Nothing
            SalvataggioInCorso(3, numeroTabellePerImport)

            lblImportazione.Text = "Importazione Operatori"
            Application.DoEvents()

            T = Now()
            dt = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.OperatoriNegozio, Negozio)

            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Caricamento DataSet Operatore")
            End If
            T = Now()
            If Not dt Is Nothing Then
                SM.importaDTOperatori(dt)
                errore &= vbCrLf & "Operatori --> OK"
            Else
                errore &= vbCrLf & "Operatori --> PASS"
            End If
            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Importazione Operatori")
            End If
            dt = Nothing

            SalvataggioInCorso(4, numeroTabellePerImport)

            '=========================
            ' Stagione

            lblImportazione.Text = "Importazione Stagioni"

            Application.DoEvents()


            T = Now()
            dt = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.StagioniNegozio, Negozio)

            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Caricamento DataSet Stagioni")
            End If
            T = Now()
            If Not dt Is Nothing Then
                SM.importaDTStagioni(dt)
                errore &= vbCrLf & "Stagioni --> OK"
            Else
                errore &= vbCrLf & "Stagioni --> PASS"
            End If
            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Importazione Stagioni")
            End If
            dt = Nothing
            SalvataggioInCorso(5, numeroTabellePerImport)

            '=========================
            ' IVA
            lblImportazione.Text = "Importazione Iva"

            Application.DoEvents()


            T = Now()
            dt = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.Iva, Negozio)

            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Caricamento DataSet Iva")
            End If
            T = Now()
            If Not dt Is Nothing Then
                SM.importaDTIva(dt)
                errore &= vbCrLf & "Iva --> OK"
            Else
                errore &= vbCrLf & "Iva --> PASS"
            End If
            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Importazione Iva")
            End If
            dt = Nothing
            SalvataggioInCorso(6, numeroTabellePerImport)

            '=========================
            ' DESVAR

            lblImportazione.Text = "Importazione DesVar"

            Application.DoEvents()


            T = Now()
            dt = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.DesVar, Negozio)

            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Caricamento DataSet DesVar")
            End If
            T = Now()
            If Not dt Is Nothing Then
                SM.importaDTDesVar(dt)
                errore &= vbCrLf & "DesVar --> OK"
            Else
                errore &= vbCrLf & "DesVar --> PASS"
            End If
            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Importazione DesVar")
            End If
            dt = Nothing
            SalvataggioInCorso(7, numeroTabellePerImport)
            '=========================
            ' MarchiNegozi
            lblImportazione.Text = "Importazione Marchi Negozi"

            Application.DoEvents()

            T = Now()
            dt = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.MarchiNegozio, Negozio)

            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Caricamento DataSet MarchiNegozi")
            End If
            T = Now()
            If Not dt Is Nothing Then
                SM.importaDTMarchiNegozio(dt)

                errore &= vbCrLf & "MarchiNegozi --> OK"
            Else
                errore &= vbCrLf & "MarchiNegozi --> PASS"
            End If
            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Importazione MarchiNegozi")
            End If

            dt = Nothing
            SalvataggioInCorso(8, numeroTabellePerImport)

            'creazione articolo e relativo codice

            lblImportazione.Text = "Importazione Articoli"

            Application.DoEvents()
            T = Now()

            ' Articles are imported together with barcodes, split items and deleted barcodes. All
            ' four tables are loaded first and then handed to a single importaDTArticoli call
            ' along with the store.
            dt = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.Articoli, Negozio)

            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Caricamento DataSet Articoli")
            End If
            Dim dtBarcode As System.Data.DataTable
            T = Now()
            dtBarcode = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.BarCode, Negozio)
            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Caricamento DataSet Barcode")
            End If
            Dim dtSpezzati As System.Data.DataTable
            T = Now()
            dtSpezzati = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.Spezzato, Negozio)
            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Caricamento DataSet Spezzato")
            End If
            Dim dtBarcodeEliminati As System.Data.DataTable
            T = Now()
            dtBarcodeEliminati = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.BarCodeEliminati, Negozio)
            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Caricamento DataSet Barcode Eliminati")
            End If

            ' ultimeEtichette holds the article labels returned by the article import. It stays
            ' Nothing when the Articoli table is missing, and it may later be replaced by the
            ' labels from the price list rows.
            Dim ultimeEtichette As List(Of Manager.ArticoliManager.EtichettaArticolo)
            T = Now()
            If Not dt Is Nothing Then
                ' Only a missing Articoli table skips this call. The barcode, split and
                ' deleted-barcode tables are passed even when they are Nothing.
                ultimeEtichette = SM.importaDTArticoli(dt, dtBarcode, dtSpezzati, dtBarcodeEliminati, Negozio)

                errore &= vbCrLf & "Articolo --> OK"
            Else
                errore &= vbCrLf & "Articolo --> PASS"
            End If
            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Importazione Articoli, Barcode, Spezzati")
            End If
            dt = Nothing
            dtBarcode = Nothing
            SalvataggioInCorso(9, numeroTabellePerImport)

            '=====================================
            'Scontrini

            lblImportazione.Text = "Importazione Scontrini"

            Application.DoEvents()


            T = Now()
            dt = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.Scontrini, Negozio)

            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Caricamento DataSet Scontrini")
            End If
            T = Now()
            If Not dt Is Nothing Then
                SM.importaDTScontrini(dt)
                errore &= vbCrLf & "Scontrini --> OK"
            Else
                errore &= vbCrLf & "Scontrini --> PASS"
            End If
            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Importazione Scontrini")
            End If
            dt = Nothing
            SalvataggioInCorso(10, numeroTabellePerImport)

            'Scontrini Promo
            lblImportazione.Text = "Importazione Promo Scontrini"

            Application.DoEvents()

            T = Now()
            dt = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.ScontriniPromo, Negozio)

            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Caricamento DataSet Promo Scontrini")
            End If
            T = Now()
            If Not dt Is Nothing Then
                SM.importaDTPromoScontrini(dt)
                errore &= vbCrLf & "Promo Scontrini --> OK"
            Else
                errore &= vbCrLf & "Promo Scontrini --> PASS"
            End If
            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Importazione Promo Scontrini")
            End If

            dt = Nothing
            SalvataggioInCorso(11, numeroTabellePerImport)

            'TIRELLA

            lblImportazione.Text = "Importazione Tirella"

            Application.DoEvents()


            T = Now()
            dt = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.Tirella, Negozio)

            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Caricamento DataSet Tirella")
            End If
            T = Now()
            If Not dt Is Nothing Then
                SM.importaDTTirella(dt)
                errore &= vbCrLf & "Tirella --> OK"
            Else
                errore &= vbCrLf & "Tirella --> PASS"
            End If
            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Importazione Tirella")
            End If
            dt = Nothing
            SalvataggioInCorso(12, numeroTabellePerImport)

            '=========================
            'bolle e fatture

            lblImportazione.Text = "Importazione Trasferimenti"

            Application.DoEvents()

            T = Now()
            dt = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.Trasferimenti, Negozio)
            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Caricamento DataSet Trasferimenti")
            End If
            T = Now()
            If Not dt Is Nothing Then
                SM.importaDTTrasferimenti(dt)
                errore &= vbCrLf & "Trasferimenti --> OK"
            Else
                errore &= vbCrLf & "Trasferimenti --> PASS"
            End If
            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Importazione trasferimenti")
            End If

            dt = Nothing
            SalvataggioInCorso(13, numeroTabellePerImport)

            lblImportazione.Text = "Importazione Fatture"

            Application.DoEvents()


            T = Now()
            dt = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.FattureT, Negozio)

            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Caricamento DataSet Fatture")
            End If
            T = Now()
            If Not dt Is Nothing Then
                SM.importaDTFatture(dt)
                errore &= vbCrLf & "Fatture --> OK"
            Else
                errore &= vbCrLf & "Fatture --> PASS"
            End If
            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Importazione fatture")
            End If
            dt = Nothing
            '----------------------------

            SalvataggioInCorso(14, numeroTabellePerImport)

            lblImportazione.Text = "Importazione Giacenze"

            Application.DoEvents()


            T = Now()
            dt = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.Giacenze, Negozio)
            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Caricamento DataSet Giacenze")
            End If
            T = Now()
            If Not dt Is Nothing Then
                SM.importaDTGiacenza(dt)
                errore &= vbCrLf & "Giacenze --> OK"
            Else
                errore &= vbCrLf & "Giacenze --> PASS"
            End If
            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Importazione Giacenze")
            End If
            dt = Nothing
            SalvataggioInCorso(15, numeroTabellePerImport)
            lblImportazione.Text = "Ricarico Tabelle"
            Application.DoEvents()

            ' SM rebuilds the tables it derives from DesVar through these two calls. They take no
            ' DataTable and run even when DesVar came back PASS.
            SM.caricaTabelleDaDesVar()
            SM.caricaTabellaCausaliBolleDaDesVar()

            SalvataggioInCorso(16, numeroTabellePerImport)

            lblImportazione.Text = ""
            Application.DoEvents()
            ' The reception date from Options is stored here only when one was parsed. It is
            ' written again with the same value after the optional Kit and Touch groups.
            If dataRicezioneDaServer > Date.MinValue Then NM.ImpostaDataRicezioneDaServer(Negozio, dataRicezioneDaServer, False)
            '-----------------------------------------------

            T = Now()
            dt = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.Promozione, Negozio)

            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Caricamento DataSet Promozioni")
            End If
            T = Now()
            If Not dt Is Nothing Then
                SM.importaDTPromozioni(dt)
                errore &= vbCrLf & "Promozioni --> OK"
            Else
                errore &= vbCrLf & "Promozioni --> PASS"
            End If

            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Importazione promozioni")
            End If

            dt = Nothing

            'FIDELITY
            lblImportazione.Text = "Importazione Fidelity"
            Application.DoEvents()

            T = Now()
            dt = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.Fidelity, Negozio)
            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Caricamento DataSet Fidelity")
            End If


            T = Now()
            If Not dt Is Nothing Then
                SM.importaDTFidelity(dt)
                errore &= vbCrLf & "Fidelity --> OK"
            Else
                errore &= vbCrLf & "Fidelity --> PASS"
            End If
            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Importazione fidelity")
            End If

            dt = Nothing
            ' Step 17 is never reported, so the bar moves from 16 to 18 here.
            SalvataggioInCorso(18, numeroTabellePerImport)

            'PromozioniFidelity
            'V2.3 Promozioni FIDELITY
            lblImportazione.Text = "Importazione Promozioni Fidelity"

            Application.DoEvents()

            T = Now()
            dt = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.PromozioniFidelity, Negozio)

            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Caricamento DataSet Promozioni Fidelity")
            End If
            T = Now()
            If Not dt Is Nothing Then
                SM.importaDTPromozioniFidelity(dt)
                errore &= vbCrLf & "Promozioni Fidelity --> OK"
            Else
                errore &= vbCrLf & "Promozioni Fidelity --> PASS"
            End If

            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Importazione promozioni fidelity")
            End If

            dt = Nothing
            SalvataggioInCorso(19, numeroTabellePerImport)

            '---------------------------------------------------------------------------------------------
            'BUONI SCONTO
            lblImportazione.Text = "Importazione Buoni Sconto"

            Application.DoEvents()

            T = Now()
            dt = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.BuonoSconto, Negozio)

            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Caricamento DataSet BuoniSconto")
            End If
            T = Now()
            If Not dt Is Nothing Then
                SM.importaDTBuoniSconto(dt)
                errore &= vbCrLf & "BuoniSconto --> OK"
            Else
                errore &= vbCrLf & "BuoniSconto --> PASS"
            End If
            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Importazione buoni sconto")
            End If

            dt = Nothing
            SalvataggioInCorso(20, numeroTabellePerImport)

            'PromoArticoliT
            lblImportazione.Text = "Importazione Testate Promozione Articoli"

            Application.DoEvents()

            T = Now()
            dt = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.PromoArticoliT, Negozio)

            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Caricamento DataSet PromoArticoliT")
            End If
            T = Now()
            If Not dt Is Nothing Then
                SM.importaDTPromoArticoliT(dt)
                errore &= vbCrLf & "PromoArticoliT --> OK"
            Else
                errore &= vbCrLf & "PromoArticoliT --> PASS"
            End If
            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Importazione Testate Promozione Articoli")
            End If

            dt = Nothing
            SalvataggioInCorso(21, numeroTabellePerImport)

            'PromoArticoliD
            lblImportazione.Text = "Importazione Righe Promozione Articoli"

            Application.DoEvents()

            T = Now()
            dt = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.PromoArticoliD, Negozio)

            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Caricamento DataSet PromoArticoliD")
            End If
            T = Now()
            If Not dt Is Nothing Then
                SM.importaDTPromoArticoliD(dt)
                errore &= vbCrLf & "PromoArticoliD --> OK"
            Else
                errore &= vbCrLf & "PromoArticoliD --> PASS"
            End If
            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Importazione Righe Promozione Articoli")
            End If

            dt = Nothing
            SalvataggioInCorso(22, numeroTabellePerImport)
            ' Kit articles are imported only when kits are enabled. The True argument is the same
            ' on every call from this view.
            If Manager.CFGManager.KitAbilita Then
                'KitArticolo
                lblImportazione.Text = "Kit Articolo"

                Application.DoEvents()

                T = Now()
                dt = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.KitArticolo, Negozio)

                If Manager.CFGManager.TempiEsecuzione Then
                    frmDorvoRio.tm.add(T, Now, "Caricamento DataSet KitArticolo")
                End If
                T = Now()
                If Not dt Is Nothing Then
                    SM.importaDTKitArticolo(dt, True)
                    errore &= vbCrLf & "KitArticolo --> OK"
                Else
                    errore &= vbCrLf & "KitArticolo --> PASS"
                End If
                If Manager.CFGManager.TempiEsecuzione Then
                    frmDorvoRio.tm.add(T, Now, "Importazione KitArticolo")
                End If

                dt = Nothing
                SalvataggioInCorso(23, numeroTabellePerImport)
            End If

            ' The Touch group also holds the price list headers and rows and the label printing,
            ' so with Touch disabled none of these run.
            If Manager.CFGManager.TouchAbilitato Then
                'TouchCategoria
                lblImportazione.Text = "Categorie Touch"

                Application.DoEvents()

                T = Now()
                dt = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.TouchCategoria, Negozio)

                If Manager.CFGManager.TempiEsecuzione Then
                    frmDorvoRio.tm.add(T, Now, "Caricamento DataSet TouchCategoria")
                End If
                T = Now()
                If Not dt Is Nothing Then
                    SM.importaDTTouchCategoria(dt, True)
                    errore &= vbCrLf & "TouchCategoria --> OK"
                Else
                    errore &= vbCrLf & "TouchCategoria --> PASS"
                End If
                If Manager.CFGManager.TempiEsecuzione Then
                    frmDorvoRio.tm.add(T, Now, "Importazione TouchCategoria")
                End If

                dt = Nothing
                SalvataggioInCorso(24, numeroTabellePerImport)

                'TouchStile
                lblImportazione.Text = "Stili Touch"

                Application.DoEvents()

                T = Now()
                dt = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.TouchStile, Negozio)

                If Manager.CFGManager.TempiEsecuzione Then
                    frmDorvoRio.tm.add(T, Now, "Caricamento DataSet TouchStile")
                End If
                T = Now()
                If Not dt Is Nothing Then
                    SM.importaDTTouchStile(dt, True)
                    errore &= vbCrLf & "TouchStile --> OK"
                Else
                    errore &= vbCrLf & "TouchStile --> PASS"
                End If
                If Manager.CFGManager.TempiEsecuzione Then
                    frmDorvoRio.tm.add(T, Now, "Importazione TouchStile")
                End If

                dt = Nothing
                SalvataggioInCorso(25, numeroTabellePerImport)

                'TouchPulsante
                lblImportazione.Text = "Pulsanti Touch"

                Application.DoEvents()

                T = Now()
                dt = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.TouchPulsante, Negozio)

                If Manager.CFGManager.TempiEsecuzione Then
                    frmDorvoRio.tm.add(T, Now, "Caricamento DataSet TouchPulsante")
                End If
                T = Now()
                If Not dt Is Nothing Then
                    SM.importaDTTouchPulsante(dt, True)
                    errore &= vbCrLf & "TouchPulsante --> OK"
                Else
                    errore &= vbCrLf & "TouchPulsante --> PASS"
                End If
                If Manager.CFGManager.TempiEsecuzione Then
                    frmDorvoRio.tm.add(T, Now, "Importazione TouchPulsante")
                End If

                dt = Nothing
                SalvataggioInCorso(26, numeroTabellePerImport)

                'ListiniPrezziT
                lblImportazione.Text = "Importazione Testate Listino Prezzi"

                Application.DoEvents()

                T = Now()
                dt = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.ListiniPrezziT, Negozio)

                If Manager.CFGManager.TempiEsecuzione Then
                    frmDorvoRio.tm.add(T, Now, "Caricamento DataSet ListinoPrezziT")
                End If
                T = Now()
                If Not dt Is Nothing Then
                    SM.importaDTListiniPrezziT(dt)
                    errore &= vbCrLf & "ListiniPrezziT --> OK"
                Else
                    errore &= vbCrLf & "ListiniPrezziT --> PASS"
                End If
                If Manager.CFGManager.TempiEsecuzione Then
                    frmDorvoRio.tm.add(T, Now, "Importazione Testate Listino Prezzi")
                End If

                dt = Nothing
                SalvataggioInCorso(27, numeroTabellePerImport)

                'ListiniPrezziD
                lblImportazione.Text = "Importazione Righe Listino Prezzi"

                Application.DoEvents()

                T = Now()
                dt = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.ListiniPrezziD, Negozio)

                If Manager.CFGManager.TempiEsecuzione Then
                    frmDorvoRio.tm.add(T, Now, "Caricamento DataSet ListinoPrezziD")
                End If
                T = Now()
                If Not dt Is Nothing Then
                    ' importaDTListiniPrezziD returns a list of labels. When label printing for
                    ' changed prices is configured and the list is not empty, it replaces the
                    ' labels from the article import.
                    Dim dcia As List(Of Manager.ArticoliManager.EtichettaArticolo) = SM.importaDTListiniPrezziD(dt)
                    If Manager.CFGManager.StampaEtichettePrezziModificati And dcia.Count > 0 Then ultimeEtichette = dcia
                    errore &= vbCrLf & "ListiniPrezziD --> OK"
                Else
                    errore &= vbCrLf & "ListiniPrezziD --> PASS"
                End If
                If Manager.CFGManager.TempiEsecuzione Then
                    frmDorvoRio.tm.add(T, Now, "Importazione Righe Listino Prezzi")
                End If

                dt = Nothing
                ' Labels are printed once, for whichever list ultimeEtichette ended up holding, on
                ' the configured label printer, with the store ID and True passed along.
                If Manager.CFGManager.StampaEtichettePrezziModificati Then
                    If ultimeEtichette IsNot Nothing Then
                        If ultimeEtichette.Count > 0 Then
                            Dim articoliManager As New Manager.ArticoliManager(Manager.CFGManager.TipoGestioneArticolo)
                            articoliManager.StampaEtichetta(ultimeEtichette, Negozio.IDNegozio, True, Manager.CFGManager.StampanteEtichette)
                        End If
                    End If
                End If

                SalvataggioInCorso(28, numeroTabellePerImport)
            End If

            '-----------------------------------------------
            If Not dataRicezioneDaServer <= DateTime.MinValue Then NM.ImpostaDataRicezioneDaServer(Negozio, dataRicezioneDaServer, False)

            '-----------------------------------------------
            'Cancellazione files importazione e alla fine della importazione imposto la data di aggiornamento

            T = Now()
            ' Deletes this store's import files once every table has been processed. An exception
            ' here goes to the outer Catch like any other import failure.
            FM.cancellaFilesImportazione(Negozio)
            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(T, Now, "Cancellazione File da FTP")
            End If

            SalvataggioInCorso(29, numeroTabellePerImport)

            ' The post-processing script is optional. When it is enabled and a file is configured,
            ' each line of the file is run as its own SQL command.
            Try
                If Manager.CFGManager.PostElaboraClient Then
                    If Not Manager.CFGManager.PostElaboraClientFile = "" Then
                        Dim iq As String = ""
                        ' Lines are never joined, so each line must hold a complete statement.
                        ' Blank lines are not skipped.
                        For Each iq In File.ReadAllLines(Manager.CFGManager.PostElaboraClientFile)
                            Try
                                ' Each line gets its own new open connection, so no transaction
                                ' spans the script. A failing line is logged with its text, and
                                ' the next line still runs.
                                Using cn As DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
                                    Dim cmd As DbCommand = MyCastDB.NuovoCommand(iq, cn)
                                    cmd.ExecuteNonQuery()
                                    cn.Close()
                                End Using
                            Catch ex As Exception
                                fendalia.common.MyLog.SystemError("ViewClientImportExport", "Eccezione nell'esecuzione post elabora (" & iq & ").", ex)
                            Finally

                            End Try
                        Next
                    End If
                End If
            Catch ex As Exception
                ' This outer catch covers failures such as reading the script file. They are
                ' logged with the file path and do not fail the import.
                fendalia.common.MyLog.SystemError("ViewClientImportExport", "Errore nell'applicazione dello script di import: " & Manager.CFGManager.PostElaboraClientFile, ex)
            End Try

            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(dataInizioImport, Now, "*** Tempo TOT Importazione ***")
            End If

        Catch ex As Exception
            ' The message shows the inner exception's stack trace when there is one, otherwise the
            ' outer one. The exception is then logged and rethrown, so btnEsporta stops before
            ' exporting.
            frmMsgBox.MostraMessaggio("Importazione fallita ! " & ex.Message & vbCrLf & If(ex.InnerException IsNot Nothing, ex.InnerException.StackTrace, ex.StackTrace), frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            fendalia.common.MyLog.SystemError("ViewClientImportExport", "Importazione fallita!", ex)
            Throw ex
        Finally
            ' The cursor and label are reset in every outcome, including the early exit on a newer
            ' store version.
            Me.Cursor = Cursors.Default
            lblImportazione.Text = ""
        End Try

    End Sub

#End Region

End Class
