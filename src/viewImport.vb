' Pulls shop data files from the FTP server, loads them into the local database, and then sends
' return data back to each shop. The import button and the cmdImporta command both run download.
' In SERVER mode, download fetches files for every checked shop in grdNegozi and unchecks the
' shops that got nothing or failed. It then calls importa, which processes only the rows still
' checked. importa reads each shop's tables through the FilesManager in FM, hands them to the
' SyncManager in SM, and then uploads return files for the shops that imported cleanly. Two bars
' on the main form are shared: PBAvanzamento1 counts shops across both methods, and PBAvanzamento
' counts the steps within one shop and is also driven by FM and SM events.
Imports System.IO
Imports DorvoRio.fendalia.common
Public Class viewImport : Inherits viewBase

    ''' <summary>
    ''' Declared WithEvents so that the Handles clauses on OperazioneInCorso and
    ''' OperazioneCompletata follow whichever FilesManager is currently assigned. download, importa
    ''' and the sending loop each assign a new instance here, and the handlers move to it
    ''' automatically.
    ''' </summary>
    Private WithEvents FM As DorvoRio.Manager.FilesManager
    ''' <summary>
    ''' Created once in the constructor and reused for every import run. Its progress and save
    ''' events drive the same per-step bar that importa also sets directly.
    ''' </summary>
    Private WithEvents SM As DorvoRio.Manager.SyncManager

    ''' <summary>
    ''' Binds the shop grid to the list from NegoziManager.ListaNegozi and shows the progress area
    ''' of the main form. It subscribes UnLoad so that the area is hidden again when the current
    ''' view is unloaded.
    ''' </summary>
    Private Sub viewImport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        Dim ln As List(Of Manager.NegoziManager.Negozio)
        Dim nm As New DorvoRio.Manager.NegoziManager()
        ln = nm.ListaNegozi(True, False)
        grdNegozi.DataSource = ln
        ln = Nothing
        nm = Nothing

        frmDorvoRio.CCCAvanzamento1.Visible = True

        AddHandler frmDorvoRio.objCurrentView.UnloadedObjectView, AddressOf UnLoad

    End Sub

    ''' <summary>
    ''' Counterpart of the Visible = True set in the Load handler, reached through the
    ''' UnloadedObjectView subscription.
    ''' </summary>
    Private Sub UnLoad()
        frmDorvoRio.CCCAvanzamento1.Visible = False
    End Sub

    ''' <summary>
    ''' Finds the grid row whose cell at index 1 (the value passed to leggiNegozio throughout this
    ''' class) equals IDNegozio, makes it current and repaints it, so the user sees which shop is
    ''' being processed. With uncheck True it also clears the row's check box, which drops that shop
    ''' from later passes over GetCheckedRows. Only the first matching row is touched, and nothing
    ''' happens when no row matches.
    ''' </summary>
    Public Sub settaCurrentRow(ByVal IDNegozio As String, ByVal uncheck As Boolean)
        For Each r As Janus.Windows.GridEX.GridEXRow In grdNegozi.GetRows()
            If r.Cells(1).Value.ToString() = IDNegozio Then
                If uncheck Then
                    r.CheckState = Janus.Windows.GridEX.RowCheckState.Unchecked
                End If
                grdNegozi.MoveToRowIndex(r.RowIndex)
                grdNegozi.Refresh()
                ' Lets the grid repaint while the caller is still running long work on the UI
                ' thread; otherwise the highlighted row would only show once the whole run ends.
                Application.DoEvents()
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Entry point for an import run. In SERVER mode it asks FM.getFTPFiles for each checked shop,
    ''' collects the returned file names in ElencoDatiArrivatiDaFTP, and calls importa only if at
    ''' least one shop returned files. A failure for a single shop is logged and recorded in
    ''' setError without stopping the loop. Any exception from importa, including the one it raises
    ''' when some shop failed, becomes the "completed with errors" message plus the user log since
    ''' StartFTP.
    ''' </summary>
    Private Sub download()
        ' Shared by the download and import phases, so that a failure in either one leads to the
        ' error message and log view at the end.
        Dim setError As Boolean = False
        Dim StartTime As Date
        Dim StartFTP As Date
        Try
            FM = New Manager.FilesManager(Manager.CFGManager.FilesSrcPath, Manager.CFGManager.FTPPath)
            Dim nm As New Manager.NegoziManager

            Dim bufElencoFilesDaScaricare As List(Of String) = Nothing
            Dim ElencoDatiArrivatiDaFTP As New List(Of String)
            Dim DatiArrivatiDaFTP As Boolean = False
            StartTime = Now
            ' StartFTP stays fixed for the whole run and is what VisualizzaLogUtente receives.
            ' StartTime is reset per shop for timing only.
            StartFTP = Now

            Me.Cursor = Cursors.WaitCursor

            lblImportazione.Text = "Download Files da FTP Server"

            ' Outside SERVER mode this block is skipped, so ElencoDatiArrivatiDaFTP stays empty
            ' and the method ends without calling importa.
            If Manager.CFGManager.Modalita.ToUpper() = "SERVER" Then
                ' scarica tutti i files dai negozi associati al server 
                ' e li copia nella cartella locale relativa
                If grdNegozi.GetCheckedRows().Length = 0 Then
                    frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    Return
                End If
                Dim elencoNegCheck As New List(Of String)
                For Each r As Janus.Windows.GridEX.GridEXRow In grdNegozi.GetCheckedRows()
                    elencoNegCheck.Add(r.Cells(1).Value.ToString())
                Next

                ' avanzBarra runs from 1 to n over the n shops, and totBarra is 3n + 1 so that
                ' importa and the sending phase can continue the same bar. For n = 2 the total is
                ' 7: download shows 1 and 2, importa shows 3 and 4, and sending shows 5 and 6.
                Dim avanzBarra As Integer = 1
                Dim totBarra As Integer = 3 * elencoNegCheck.Count + 1
                For Each selectedIDNegozio As String In elencoNegCheck
                    Try

                        settaCurrentRow(selectedIDNegozio, False)
                        Operazione1InCorso(avanzBarra, totBarra)
                        Dim negozio As Manager.NegoziManager.Negozio = nm.leggiNegozio(selectedIDNegozio)
                        StartTime = Now
                        bufElencoFilesDaScaricare = FM.getFTPFiles(negozio, Manager.FilesManager.TipoChiamante.Server)

                    Catch ex As Exception
                        ' A shop whose download throws is unchecked, so importa will not try to
                        ' import it.
                        settaCurrentRow(selectedIDNegozio, True)
                        setError = True
                        MyLog.SystemError("viewImport", "Errore nel download dei files da FTP per il negozio " & selectedIDNegozio, ex)
                        MyLog.UserError("viewImport", "Errore nel download dei files da FTP per il negozio " & selectedIDNegozio & ": " & ex.Message & If(ex.InnerException Is Nothing, "", " (" & ex.InnerException.Message & ")"), Nothing)
                    End Try
                    If Manager.CFGManager.TempiEsecuzione Then
                        frmDorvoRio.tm.add(StartTime, Now, "Download file da FTP Server per negozio " & selectedIDNegozio)
                    End If

                    ' True here when this shop produced no files (Nothing or an empty list). Such
                    ' a shop is unchecked so importa skips it; otherwise its file names join the
                    ' overall list.
                    DatiArrivatiDaFTP = (bufElencoFilesDaScaricare Is Nothing OrElse bufElencoFilesDaScaricare.Count = 0)

                    If DatiArrivatiDaFTP Then
                        settaCurrentRow(selectedIDNegozio, True)
                    Else
                        ElencoDatiArrivatiDaFTP.AddRange(bufElencoFilesDaScaricare)
                    End If


                    ' Cleared each iteration so that a shop whose getFTPFiles call throws does not
                    ' reuse the previous shop's list in the check above.
                    bufElencoFilesDaScaricare = Nothing

                    avanzBarra += 1


                Next
                lblImportazione.Text = ""
            End If

            ' Recomputed over all shops: True means no file at all arrived, which also covers
            ' non-SERVER mode where the list was never filled.
            DatiArrivatiDaFTP = (ElencoDatiArrivatiDaFTP Is Nothing OrElse ElencoDatiArrivatiDaFTP.Count = 0)
            ElencoDatiArrivatiDaFTP = Nothing

            If DatiArrivatiDaFTP Then
                Operazione1Completata()
                ' With no data and no error a plain notice is shown. With errors, the user log
                ' since StartFTP is opened, and a further message appears only if
                ' VisualizzaLogUtente returns False.
                If setError = False Then
                    frmMsgBox.MostraMessaggio("Nessun dato di importazione presente!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                ElseIf Not frmDorvoRio.VisualizzaLogUtente(StartFTP, "DOWNLOAD DATI", "Imp") Then
                    frmMsgBox.MostraMessaggio("Impossibile effettuare il Download dei files da FTP!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                End If
            Else
                ' Lets pending paint messages run before the long import starts on the UI thread.
                Application.DoEvents()
                Try

                    importa()

                Catch ex1 As Exception
                    ' importa logs its own failures and rethrows, so here only the flag is set to
                    ' select the message below.
                    setError = True
                End Try
                lblImportazione.Text = ""


                Operazione1Completata()
                ' On success importa has already shown its own completion message.
                If setError = False Then
                    If DatiArrivatiDaFTP Then
                        frmMsgBox.MostraMessaggio("Importazione completata con successo!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    End If

                Else
                    ' Reached when any shop failed in either phase; the user log since StartFTP is
                    ' then opened under the import caption.
                    frmMsgBox.MostraMessaggio("Importazione completata con errori per uno o più negozi!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    frmDorvoRio.VisualizzaLogUtente(StartFTP, "IMPORTAZIONE DATI", "Imp")
                End If
            End If

        Catch ex As Exception
            MyLog.SystemError("viewImport", "Importazione fallita ", ex)
            frmMsgBox.MostraMessaggio("Importazione fallita: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Resets the shop-level bar to zero; its range stays as Operazione1InCorso last set it.
    ''' </summary>
    Private Sub Operazione1Completata()
        frmDorvoRio.PBAvanzamento1.Value = 0
    End Sub

    ''' <summary>
    ''' Sets the shop-level bar to the range 0..Totale and caps the value at that maximum.
    ''' </summary>
    Private Sub Operazione1InCorso(ByVal Avanzamento As Integer, ByVal Totale As Integer)
        frmDorvoRio.PBAvanzamento1.Minimum = 0
        frmDorvoRio.PBAvanzamento1.Maximum = Totale
        frmDorvoRio.PBAvanzamento1.Value = Math.Min(Avanzamento, frmDorvoRio.PBAvanzamento1.Maximum)
    End Sub

    ''' <summary>
    ''' Handles completion events from both FM and SM, and is also called directly by importa after
    ''' each shop, resetting the per-step bar to zero.
    ''' </summary>
    Private Sub OperazioneCompletata() Handles FM.OperazioneCompletata, SM.OperazioneCompletata, SM.SalvataggioCompletato
        frmDorvoRio.PBAvanzamento.Value = 0
    End Sub

    ''' <summary>
    ''' Receives progress from FM and SM events as well as the fixed step numbers importa passes
    ''' with totImportazioni. Negative inputs are raised to 0 and the value is capped at Totale, so
    ''' (20, 14) shows a full bar and (-1, 14) an empty one.
    ''' </summary>
    Private Sub OperazioneInCorso(ByVal Avanzamento As Integer, ByVal Totale As Integer) Handles FM.OperazioneInCorso, SM.SalvataggioInCorso, SM.OperazioneInCorso
        If Avanzamento < 0 Then Avanzamento = 0
        If Totale < 0 Then Totale = 0

        frmDorvoRio.PBAvanzamento.Minimum = 0
        frmDorvoRio.PBAvanzamento.Maximum = Totale
        frmDorvoRio.PBAvanzamento.Value = Math.Min(Avanzamento, frmDorvoRio.PBAvanzamento.Maximum)
    End Sub

    ''' <summary>
    ''' Runs the full download-and-import sequence described on download.
    ''' </summary>
    Private Sub btnImportaDati_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportaDati.Click
        download()
    End Sub

    ''' <summary>
    ''' Imports the downloaded files of every checked shop, one shop at a time. The Options table is
    ''' read first: it must carry this application's version, and its two dates are kept. Only then
    ''' are the data tables loaded through FM.caricaDataTable and passed to the matching
    ''' SM.importaDT method. Local files are deleted for each shop reached, but the FTP archive only
    ''' for shops imported successfully. Afterwards the promo fidelity table is refreshed once, and
    ''' return files are exported and uploaded for each shop in negoziOK. Errors surface as one
    ''' exception after all shops have been tried.
    ''' </summary>
    Private Sub importa()

        Dim StartTime As DateTime = Now
        Dim StartStep As DateTime
        Dim dtMax As DateTime
        Dim dtMin As DateTime
        Dim setError As Boolean = False
        ' Maximum of the per-step bar. The steps below pass 1 to 7 and 9 to 12, then 13 before
        ' file deletion and 14 when the shop is done.
        Dim totImportazioni As Integer = 14
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim DataTable As DataTable
            Dim log As String = ""
            FM = New Manager.FilesManager(Manager.CFGManager.FilesSrcPath, Manager.CFGManager.FTPPath)
            Dim nm As New Manager.NegoziManager

            Dim negozi As New List(Of String)
            Dim negoziOK As New List(Of Manager.NegoziManager.Negozio)
            Dim negozio As Manager.NegoziManager.Negozio
            Dim Avanzamento As Integer
            Dim Totale As Integer
            Dim ImportazioneOK As Boolean

            ' Outside SERVER mode nothing is imported, and the method goes straight to resetting
            ' the bars and the success message.
            If Manager.CFGManager.Modalita.ToUpper() = "SERVER" Then
                ' Importa i dati locali dalle cartelle di ogni negozio
                If grdNegozi.GetCheckedRows().Length = 0 Then
                    frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    Return
                End If
                For Each r As Janus.Windows.GridEX.GridEXRow In grdNegozi.GetCheckedRows()
                    negozi.Add(r.Cells(1).Value.ToString())
                Next
                ' Uses the same 3n + 1 layout as download, here showing positions n + 1 to 2n for
                ' the n shops still checked.
                Avanzamento = negozi.Count + 1
                Totale = 3 * negozi.Count + 1
                For Each selectedIDNegozio As String In negozi
                    ' Each shop has its own Try, so an error is logged and flagged in setError,
                    ' and the loop moves to the next shop.
                    Try
                        ' ripeti fino all'ultimo file 
                        Operazione1InCorso(Avanzamento, Totale)
                        Avanzamento += 1
                        settaCurrentRow(selectedIDNegozio, False)
                        negozio = nm.leggiNegozio(selectedIDNegozio)

                        lblImportazione.Text = "Importazione Options"
                        My.Application.DoEvents()

                        ImportazioneOK = False
                        StartStep = Now()
                        ' The Options table gates the whole shop. A Nothing result leaves
                        ' ImportazioneOK False, so only the local file deletion below runs for
                        ' this shop.
                        DataTable = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.Options, negozio)

                        If Manager.CFGManager.TempiEsecuzione Then
                            frmDorvoRio.tm.add(StartStep, Now, "Caricamento DataSet Options")
                        End If

                        StartStep = Now()
                        If DataTable IsNot Nothing Then

                            Dim VersionePadre As New Version(My.Application.Info.Version.ToString())
                            Dim VersioneFiglio As New Version(DataTable.Rows(0).Item(0).ToString())

                            ' On a mismatch the shop is flagged as an error but ImportazioneOK
                            ' stays False. Its data tables are skipped and its local files are
                            ' still deleted, while its FTP archive is left in place.
                            If VersioneFiglio <> VersionePadre Then
                                frmMsgBox.MostraMessaggio("Il negozio """ & negozio.Descrizione & """ non ha la stessa versione del server !(versione negozio " & VersioneFiglio.ToString() & ", versione server " & VersionePadre.ToString() & ")" & vbNewLine & _
                                                          "Aggiornare gli applicativi e riprovare.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                                MyLog.UserError("viewImport", "Il negozio """ & negozio.Descrizione & """ non ha la stessa versione del server !(versione negozio " & VersioneFiglio.ToString() & ", versione server " & VersionePadre.ToString() & ")", Nothing)
                                setError = True
                            Else
                                ' Column 1 becomes dtMin and column 2 becomes dtMax. Nothing,
                                ' DBNull or empty text give Date.MinValue, and text that TryParse
                                ' cannot read also leaves Date.MinValue, which later means that
                                ' date is not applied.
                                If DataTable.Rows(0).Item(1) Is Nothing OrElse IsDBNull(DataTable.Rows(0).Item(1)) OrElse CStr(DataTable.Rows(0).Item(1)) = String.Empty Then
                                    dtMin = Date.MinValue

                                Else
                                    DateTime.TryParse(DataTable.Rows(0).Item(1), dtMin)
                                End If
                                If DataTable.Rows(0).Item(2) Is Nothing OrElse IsDBNull(DataTable.Rows(0).Item(2)) OrElse CStr(DataTable.Rows(0).Item(2)) = String.Empty Then
                                    dtMax = Date.MinValue

                                Else
                                    DateTime.TryParse(DataTable.Rows(0).Item(2), dtMax)
                                End If

                                ' Only a matching version sets this flag, which gates the data
                                ' tables, the date updates, the entry in negoziOK and the FTP
                                ' deletion.
                                ImportazioneOK = True
                            End If
                            log &= vbCrLf & "Options --> OK"
                        Else
                            log &= vbCrLf & "Options --> PASS"
                        End If
                        If Manager.CFGManager.TempiEsecuzione Then
                            frmDorvoRio.tm.add(StartStep, Now, "Importazione Options")
                        End If

                        DataTable = Nothing

                        If ImportazioneOK Then
                            OperazioneInCorso(1, totImportazioni)

                            lblImportazione.Text = "Importazione Scontrini"
                            My.Application.DoEvents()

                            StartStep = Now()
                            ' Each data table follows the same pattern: load it, then pass it to
                            ' SM if FM returned one, or record PASS otherwise. A missing table
                            ' does not set setError.
                            DataTable = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.Scontrini, negozio)
                            If Manager.CFGManager.TempiEsecuzione Then
                                frmDorvoRio.tm.add(StartStep, Now, "Caricamento DataSet Scontrini")
                            End If
                            StartStep = Now()
                            If DataTable IsNot Nothing Then
                                Me.SM.importaDTScontrini(DataTable)
                                log &= vbCrLf & "Scontrini --> OK"
                            Else
                                log &= vbCrLf & "Scontrini --> PASS"
                            End If

                            If Manager.CFGManager.TempiEsecuzione Then
                                frmDorvoRio.tm.add(StartStep, Now, "Importazione Scontrini")
                            End If
                            DataTable = Nothing

                            ' *** PROMO SCONTRINI ***

                            OperazioneInCorso(2, totImportazioni)

                            lblImportazione.Text = "Importazione Promo Scontrini"
                            My.Application.DoEvents()

                            StartStep = Now()

                            DataTable = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.ScontriniPromo, negozio)

                            If Manager.CFGManager.TempiEsecuzione Then
                                frmDorvoRio.tm.add(StartStep, Now, "Caricamento DataSet Promo Scontrini")
                            End If

                            StartStep = Now()
                            If DataTable IsNot Nothing Then
                                Me.SM.importaDTPromoScontrini(DataTable)
                                log &= vbCrLf & "Promo Scontrini --> OK"
                            Else
                                log &= vbCrLf & "Promo Scontrini --> PASS"
                            End If

                            If Manager.CFGManager.TempiEsecuzione Then
                                frmDorvoRio.tm.add(StartStep, Now, "Importazione Promo Scontrini")
                            End If
                            DataTable = Nothing

                            OperazioneInCorso(3, totImportazioni)

                            lblImportazione.Text = "Importazione Tirella"
                            My.Application.DoEvents()

                            StartStep = Now()
                            DataTable = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.Tirella, negozio)

                            If Manager.CFGManager.TempiEsecuzione Then
                                frmDorvoRio.tm.add(StartStep, Now, "Caricamento DataSet Tirella")
                            End If

                            StartStep = Now()
                            If DataTable IsNot Nothing Then
                                Me.SM.importaDTTirella(DataTable)
                                log &= vbCrLf & "Tirella --> OK"
                            Else
                                log &= vbCrLf & "Tirella --> PASS"
                            End If

                            If Manager.CFGManager.TempiEsecuzione Then
                                frmDorvoRio.tm.add(StartStep, Now, "Importazione Tirella")
                            End If
                            DataTable = Nothing

                            OperazioneInCorso(4, totImportazioni)

                            lblImportazione.Text = "Importazione Trasferimenti"
                            My.Application.DoEvents()

                            StartStep = Now()

                            DataTable = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.Trasferimenti, negozio)

                            If Manager.CFGManager.TempiEsecuzione Then
                                frmDorvoRio.tm.add(StartStep, Now, "Caricamento DataSet Trasferimenti")
                            End If

                            StartStep = Now()
                            If DataTable IsNot Nothing Then
                                Me.SM.importaDTTrasferimenti(DataTable)
                                log &= vbCrLf & "Trasferimenti --> OK"
                            Else
                                log &= vbCrLf & "Trasferimenti --> PASS"
                            End If

                            If Manager.CFGManager.TempiEsecuzione Then
                                frmDorvoRio.tm.add(StartStep, Now, "Importazione Trasferimenti")
                            End If
                            DataTable = Nothing

                            ' *** FATTURE ***

                            OperazioneInCorso(5, totImportazioni)

                            lblImportazione.Text = "Importazione Fatture"
                            My.Application.DoEvents()
                            StartStep = Now()

                            DataTable = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.Fatture, negozio)

                            If Manager.CFGManager.TempiEsecuzione Then
                                frmDorvoRio.tm.add(StartStep, Now, "Caricamento DataSet Fatture")
                            End If

                            StartStep = Now()
                            If DataTable IsNot Nothing Then
                                Me.SM.importaDTFatture(DataTable)
                                log &= vbCrLf & "Fatture --> OK"
                            Else
                                log &= vbCrLf & "Fatture --> PASS"
                            End If

                            If Manager.CFGManager.TempiEsecuzione Then
                                frmDorvoRio.tm.add(StartStep, Now, "Importazione Fatture")
                            End If
                            DataTable = Nothing


                            'FAST INV INIZIO

                            OperazioneInCorso(6, totImportazioni)
                            ' Inventory movements are imported only when the inventory module is
                            ' enabled. Step 7 appears only in that case, so otherwise the bar
                            ' stays at 6 while fidelity data is imported.
                            If Manager.CFGManager.ModuloInventario Then


                                lblImportazione.Text = "Importazione Movimenti Inventario"
                                My.Application.DoEvents()

                                StartStep = Now()
                                DataTable = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.MovimentiInventario, negozio)

                                If Manager.CFGManager.TempiEsecuzione Then
                                    frmDorvoRio.tm.add(StartStep, Now, "Caricamento DataSet Movimenti Inventario")
                                End If

                                StartStep = Now()

                                If DataTable IsNot Nothing Then
                                    Me.SM.importaDTMovInv(DataTable)
                                    log &= vbCrLf & "Movimenti Inventario --> OK"
                                Else
                                    log &= vbCrLf & "Movimenti Inventario --> PASS"
                                End If

                                If Manager.CFGManager.TempiEsecuzione Then
                                    frmDorvoRio.tm.add(StartStep, Now, "Movimenti Inventario")
                                End If
                                DataTable = Nothing
                                OperazioneInCorso(7, totImportazioni)

                            End If
                            'fast inv fine 


                            ' *** FIDELITY ***

                            lblImportazione.Text = "Importazione Fidelity"
                            My.Application.DoEvents()

                            StartStep = Now()

                            DataTable = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.Fidelity, negozio)

                            If Manager.CFGManager.TempiEsecuzione Then
                                frmDorvoRio.tm.add(StartStep, Now, "Caricamento DataSet Fidelity")
                            End If

                            StartStep = Now()
                            If DataTable IsNot Nothing Then
                                Me.SM.importaDTFidelity(DataTable)
                                log &= vbCrLf & "Fidelity --> OK"
                            Else
                                log &= vbCrLf & "Fidelity --> PASS"
                            End If

                            If Manager.CFGManager.TempiEsecuzione Then
                                frmDorvoRio.tm.add(StartStep, Now, "Importazione Fidelity")
                            End If
                            DataTable = Nothing

                            OperazioneInCorso(9, totImportazioni)

                            ' *** PROMOZIONI FIDELITY ***
                            lblImportazione.Text = "Importazione Promozioni Fidelity"
                            My.Application.DoEvents()

                            StartStep = Now()

                            DataTable = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.PromozioniFidelity, negozio)

                            If Manager.CFGManager.TempiEsecuzione Then
                                frmDorvoRio.tm.add(StartStep, Now, "Caricamento DataSet Promozioni Fidelity")
                            End If

                            StartStep = Now()
                            If DataTable IsNot Nothing Then
                                Me.SM.importaDTPromozioniFidelity(DataTable)
                                log &= vbCrLf & "Promozioni Fidelity --> OK"
                            Else
                                log &= vbCrLf & "Promozioni Fidelity --> PASS"
                            End If

                            If Manager.CFGManager.TempiEsecuzione Then
                                frmDorvoRio.tm.add(StartStep, Now, "Importazione Promozioni Fidelity")
                            End If
                            DataTable = Nothing

                            ' *** BuoniSconto ***

                            OperazioneInCorso(10, totImportazioni)

                            lblImportazione.Text = "Importazione Buoni Sconto"
                            My.Application.DoEvents()

                            StartStep = Now()
                            DataTable = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.BuonoSconto, negozio)
                            If Manager.CFGManager.TempiEsecuzione Then
                                frmDorvoRio.tm.add(StartStep, Now, "Caricamento DataSet BuoniSconto")
                            End If
                            StartStep = Now()
                            If DataTable IsNot Nothing Then
                                Me.SM.importaDTBuoniSconto(DataTable)
                                log &= vbCrLf & "BuoniSconto --> OK"
                            Else
                                log &= vbCrLf & "BuoniSconto --> PASS"
                            End If

                            If Manager.CFGManager.TempiEsecuzione Then
                                frmDorvoRio.tm.add(StartStep, Now, "Importazione BuoniSconto")
                            End If
                            DataTable = Nothing

                            ' *** MOVIMENTI FIDELITY ***
                            OperazioneInCorso(11, totImportazioni)

                            lblImportazione.Text = "Importazione Movimenti Fidelity"
                            My.Application.DoEvents()
                            StartStep = Now()

                            DataTable = FM.caricaDataTable(Manager.FilesManager.TipoDataTable.MovimentiFidelity, negozio)

                            If Manager.CFGManager.TempiEsecuzione Then
                                frmDorvoRio.tm.add(StartStep, Now, "Caricamento DataSet MovimentiFidelity")
                            End If

                            StartStep = Now()
                            If DataTable IsNot Nothing Then
                                Me.SM.importaDTMovimentiFidelity(DataTable)
                                log &= vbCrLf & "MovimentiFidelity --> OK"
                            Else
                                log &= vbCrLf & "MovimentiFidelity --> PASS"
                            End If

                            If Manager.CFGManager.TempiEsecuzione Then
                                frmDorvoRio.tm.add(StartStep, Now, "Importazione MovimentiFidelity")
                            End If
                            DataTable = Nothing

                            OperazioneInCorso(12, totImportazioni)

                            ' aggiorno la data di ricezione dati dal server.
                            ' in questo caso lo faccio a questo punto, ma andrebbe secondo me fatto
                            ' prima della cancellazione dei files arrivati dall'ftp
                            If dtMin > Date.MinValue Then
                                ' Stores the Options start date as the shop's receive date; a
                                ' dtMin left at Date.MinValue skips the call.
                                nm.ImpostaDataRicezioneDaServer(negozio, dtMin, False)

                            End If
                            If dtMax > Date.MinValue Then
                                ' dtMax is only set on the in-memory shop object here. The sending
                                ' phase persists it through ImpostaDataInvioAServer, and only
                                ' after that shop's upload succeeds.
                                negozio.dataInvioAServer = dtMax
                            End If
                            ' Only shops whose version matched reach negoziOK, which drives the
                            ' sending phase below.
                            negoziOK.Add(negozio)


                            ' ripeti fino all'ultimo file
                        Else

                        End If
                        ' notificare la cancellazione dei file?
                        OperazioneInCorso(totImportazioni - 1, totImportazioni)

                        lblImportazione.Text = "Cancellazione files"
                        My.Application.DoEvents()

                        StartStep = Now()
                        ' Runs for every shop that gets this far, including shops rejected by the
                        ' version check or lacking an Options table.
                        FM.cancellaFilesImportazione(negozio)

                        If Manager.CFGManager.TempiEsecuzione Then
                            frmDorvoRio.tm.add(StartStep, Now, "Cancellazione Files locali")
                        End If

                        ' DataSync.zip is removed from FTP only after a successful import, so a
                        ' rejected shop's archive stays on the server.
                        If ImportazioneOK Then
                            Dim nomeFile As New List(Of String)
                            Dim DeleteFTPOK As Boolean = False
                            Try

                                nomeFile.Add("DataSync.zip")
                                StartStep = Now()
                                negozio = nm.leggiNegozio(selectedIDNegozio)
                                DeleteFTPOK = FM.delFTPFiles(nomeFile, negozio, Manager.FilesManager.TipoChiamante.Server)
                                If Manager.CFGManager.TempiEsecuzione Then
                                    frmDorvoRio.tm.add(StartStep, Now, "Cancellazione Files da FTP")
                                End If

                                ' A failed FTP deletion is only logged and does not set setError.
                                If Not DeleteFTPOK Then
                                    MyLog.SystemError("viewImport", "Non sono riuscito ad eliminare il file dall'FTP per il negozio " & selectedIDNegozio, Nothing)
                                End If
                            Catch ex1 As Exception
                                ' Passes the exception on to the per-shop handler, which marks the
                                ' shop as failed.
                                Throw ex1
                            End Try

                        End If
                        OperazioneInCorso(totImportazioni, totImportazioni)

                        ' Reached only when no exception occurred, so shops that failed stay
                        ' checked in the grid.
                        settaCurrentRow(selectedIDNegozio, True)

                        ' Resets the per-step bar before the next shop.
                        OperazioneCompletata()
                    Catch ex As Exception
                        setError = True
                        MyLog.SystemError("viewImport", "Errore nell'importazione dei dati per il negozio " & selectedIDNegozio, ex)
                        MyLog.UserError("viewImport", "Errore nell'importazione dei dati per il negozio " & selectedIDNegozio & ": " & ex.Message & If(ex.InnerException Is Nothing, "", " (" & ex.InnerException.Message & ")"), Nothing)
                    End Try
                Next

                ' Runs once after all shops, before any return files are built.
                manager.PromozioniManager.aggiornaTabellaPromoFidelity()

                ' SCRIVI IL FILE ZIP CON I DATI DI RITORNO PER I NEGOZI
                ' Nota: i files di ritorno, contengono solo dati transitori, 
                ' alcuni dati vanno sincronizzati per onestà!

                lblImportazione.Text = "Invio files ai negozi"
                ' The shop bar continues at 2n + 1 with a total of 2n + negoziOK.Count + 1. When
                ' every checked shop imported, this equals 3n + 1 again.
                Avanzamento = (2 * negozi.Count) + 1
                Totale = (2 * negozi.Count) + negoziOK.Count + 1
                For Each negozio In negoziOK
                    Operazione1InCorso(Avanzamento, Totale)
                    ' leggi tutti i files e mettili in una cartella temporanea sul server
                    ' la cartella si chiama come il negozio. 
                    ' esempio " C:\temp\NEGOZIO_00001\*.xml

                    Me.FM = New Manager.FilesManager(Manager.CFGManager.FilesSrcPath, Manager.CFGManager.FTPPath)

                    ' Shops for which FM refuses the reduced export get no return files, and their
                    ' send date is not updated.
                    If FM.possoEseguireEsportazioneRidotta(negozio) Then

                        Try

                            ' esportaDati builds the return files for this shop and returns their
                            ' paths. putFTPFiles uploads them, and a failed upload only writes a
                            ' system log entry.
                            Dim Files As List(Of String) = Me.SM.esportaDati(negozio, False, True, True, Date.MinValue)
                            StartStep = Now()
                            If Not FM.putFTPFiles(Files, negozio, Manager.FilesManager.TipoChiamante.Server) Then
                                ' Non sono riuscito a creare il file ZIP
                                MyLog.SystemError("viewImport", "Invio file via ftp fallito per il negozio " & negozio.IDNegozio, Nothing)
                            Else
                                ' The send date taken from the Options table is persisted only
                                ' after a successful upload, and only when it is later than
                                ' Date.MinValue.
                                If Not negozio.dataInvioAServer Is Nothing AndAlso negozio.dataInvioAServer > Date.MinValue Then
                                    ' il negozio ha già ricevuto dati quindi questo è un invio di tipo diverso!
                                    nm.ImpostaDataInvioAServer(negozio, CType(negozio.dataInvioAServer, DateTime), False)
                                End If

                            End If
                        Catch ex1 As Exception

                        End Try
                        ' Timing is recorded for each shop that passed the reduced-export check,
                        ' whatever the outcome of the upload.
                        If Manager.CFGManager.TempiEsecuzione Then
                            frmDorvoRio.tm.add(StartStep, Now, "Scrittura file zip su FTP Server")
                        End If
                    End If
                    Avanzamento += 1

                Next

            End If

            lblImportazione.Text = ""

            ' Both bars are reset before the outcome is reported.
            OperazioneCompletata()
            Operazione1Completata()

            If Manager.CFGManager.TempiEsecuzione Then
                frmDorvoRio.tm.add(StartTime, Now, "*** Tempo TOT Importazione ***")
            End If

            ' A failure in any shop becomes an exception only now, after every shop has been
            ' processed. The catch below logs it and rethrows it to download, which shows the
            ' error message.
            If setError Then
                Throw New Exception("Importazione completata con errori per uno o più negozi!")
            Else
                frmMsgBox.MostraMessaggio("Importazione completata con successo!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If

        Catch ex As Exception
            ' Both user-log entries are written for the per-shop error summary as well as for
            ' unexpected failures, and then the exception goes back to the caller.
            MyLog.UserError("viewImport", "Importazione fallita!", Nothing)
            MyLog.UserError("viewImport", "Importazione fallita! : " & ex.Message & If(ex.InnerException Is Nothing, "", " (" & ex.InnerException.Message & ")"), Nothing)

            Throw ex
        Finally
            ' Restores the cursor set at the start, even when an exception leaves the method.
            Me.Cursor = Cursors.Default

        End Try
    End Sub

    ''' <summary>
    ''' The cmdImporta command runs the same download sequence as btnImportaDati; other command keys
    ''' are ignored.
    ''' </summary>
    Private Sub cmdViewManager_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick
        Select Case e.Command.Key
            Case "cmdImporta"
                download()

        End Select
    End Sub

    ''' <summary>
    ''' SM is created here once per view, using the main form's lstofThread, so it exists and has
    ''' its WithEvents handlers attached before any import starts.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.SM = New Manager.SyncManager(frmDorvoRio.lstofThread)
        ' Add any initialization after the InitializeComponent() call.
        Me.grdNegozi.MoveFirst()

    End Sub
End Class
