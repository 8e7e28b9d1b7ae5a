' Windows Forms view that reads order files into a header grid (gridTestate) and a row grid
' (gridRighe), lets the user choose which orders to import, and then saves them, archives the
' processed files and reloads tables, shops and size and colour codes. Loading runs LeggiORD,
' CaricaListaORD, VisualizzaORD and VisualizzaRigheORD in turn. Saving runs SalvaORD, Ord.Salva
' for each checked row, ArchiviaOrd, CaricaListaTabelle and CaricaTaglieColoriInDesvar in turn.
' Selecting a header row reloads the shared Ord field from its file, and SalvaORD relies on that
' handler to supply the order it saves. Long loops run on the UI thread and call
' Application.DoEvents, which lets the Annulla click set the shared AnnullaImport flag while they
' run.
Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common
Imports System.Data.Common
Imports Janus.Windows.GridEX

Public Class viewOrdini
    Inherits DorvoRio.viewBase

    ''' <summary>
    ''' Raises the reading and table-saving progress events handled in the ORDERMANAGER region,
    ''' which drive the main form's progress bar.
    ''' </summary>
    Private WithEvents OrdMng As OrdiniManager
    Private ORDList As List(Of Manager.Ordine)
    ''' <summary>
    ''' The order of the current header row; only geTestate_SelectionChanged assigns it (Nothing on
    ''' failure). Its events ask the user about unknown shops and changed articles while Salva runs.
    ''' </summary>
    Private WithEvents Ord As Ordine
    ''' <summary>
    ''' Lists, expands and catalogs order, table and shop files; its progress events feed the shared
    ''' progress bar.
    ''' </summary>
    Private WithEvents fmMng As FilesManager
    Private NGMng As NegoziManager
    ''' <summary>
    ''' Time taken at the start of each read or save and passed to VisualizzaLogUtente together with
    ''' the operation's title.
    ''' </summary>
    Private TempoFiltroLog As Date
    ''' <summary>
    ''' Splash form shared by LeggiORD, SalvaORD and the Ord event handlers; each of them disposes
    ''' it, sets it to Nothing and recreates it when needed, so any code using it must first check
    ''' for Nothing.
    ''' </summary>
    Private spl As New frmSplashWait
    ''' <summary>
    ''' Declared WithEvents so that the article-change dialog can cancel the import through
    ''' RichiestaAnnullamento.
    ''' </summary>
    Private WithEvents frmArticolo As frmConfermaArticoloModificato = Nothing
    ''' <summary>
    ''' Current-season codes, built in viewORD_Load and searched by ValutaStagioneCorrente.
    ''' </summary>
    Private stagioniCorrenti As New List(Of String)
    ''' <summary>
    ''' Cancel flag, reset at the start of LeggiORD and SalvaORD and checked between files and
    ''' between orders, so a cancel takes effect at the next check rather than at once.
    ''' </summary>
    Private AnnullaImport As Boolean
    ''' <summary>
    ''' Sets the local flag and also tells the order being saved to stop, since Ord.Salva may be
    ''' running when the user presses Annulla.
    ''' </summary>
    Private Sub AnnullaImportazione()
        AnnullaImport = True
        If Ord IsNot Nothing Then
            Ord.AnnullaSalvataggio = True
        End If
    End Sub
    ''' <summary>
    ''' Reads order files into the grids. With ChiediFile False it takes every order file
    ''' FilesManager lists; with True it asks the user for files and also loads the TABELLE and
    ''' NEGOZI files found next to each chosen .txt file. Buttons, ribbon and commands stay disabled
    ''' until the Finally block re-enables them, whatever happens.
    ''' </summary>
    Private Sub LeggiORD(Optional ByVal ChiediFile As Boolean = False)
        Dim InErrore As Boolean = False
        Dim listaFinale As List(Of String) = Nothing
        Try
            ' Disabilito i pulsanti
            Me.btnSalvaToSQL.Enabled = False
            Me.cmdViewManager.TopRebar.Enabled = False
            frmDorvoRio.Ribbon1.Enabled = False
            Me.btnEsci.Enabled = False
            Me.btnSalvaToSQL.Enabled = False

            Me.cmdViewManager.Commands("Esci").Enabled = Janus.Windows.UI.InheritableBoolean.False
            Me.cmdViewManager.Commands("Importa").Enabled = Janus.Windows.UI.InheritableBoolean.False
            ' Annulla stays disabled while files are gathered and is enabled only just before
            ' CaricaListaORD, the first step that checks AnnullaImport.
            AnnullaImport = False
            'pulsante annulla
            Me.btnAnnulla.Enabled = False
            Me.cmdViewManager.Commands("Annulla").Enabled = Janus.Windows.UI.InheritableBoolean.False

            Me.Cursor = Cursors.WaitCursor
            If spl Is Nothing Then spl = New frmSplashWait
            ' Showing the splash with the main form as owner keeps it above that form; Update
            ' paints it before the long work starts.
            spl.Show(frmDorvoRio)
            spl.Update()
            Me.Focus()
            'svuoto la griglia
            gridTestate.ClearItems()
            gridRighe.DataSource = Nothing
            LblNrOrdini.Text = "N. Ordini: "
            LblNrArticoli.Text = "N. Righe: "
            ' DoEvents lets the cleared grids repaint before the pre-processing and the file
            ' reading block the thread.
            Application.DoEvents()
            ' Lancio l'eventuale applicativo per la pre elaborazione di file PL
            If CFGManager.AbilitaPreElaborazioneOrdini Then
                Try
                    Dim oProc As New System.Diagnostics.Process
                    oProc.StartInfo.FileName = CFGManager.PreElaborazionePL
                    oProc.StartInfo.RedirectStandardInput = False
                    oProc.StartInfo.RedirectStandardOutput = False
                    oProc.Start()
                    oProc.WaitForExit()
                    oProc.Close()
                Catch ex As Exception
                    fendalia.common.MyLog.SystemError("viewOrdini", "Errore nell'avvio dell'applicazione di preelaborazione degli ordini.", ex)
                    frmMsgBox.MostraMessaggio("Errore nell'avvio dell'applicazione di preelaborazione degli ordini.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                End Try
            End If

            TempoFiltroLog = Now

            Dim listaFileTesta As List(Of String) = Nothing
            If Not ChiediFile Then
                ' Every pending order file, as listed by FilesManager.
                listaFinale = fmMng.getFiles(FilesManager.TipoFile.Ordine)
            Else
                listaFinale = New List(Of String)
                'Apro cartella per selezionare i file
                listaFileTesta = frmDorvoRio.ScegliFiles(FilesManager.TipoFile.Ordine)

                For Each fileOrdineScelto As String In listaFileTesta
                    listaFinale.AddRange(fmMng.getFile(fileOrdineScelto, FilesManager.TipoFile.Ordine))
                Next

                Dim cartellaOrdini As String = Nothing

                Dim Lista As List(Of String) = New List(Of String)
                ' For a chosen .txt file the companion is TABELLE.txt in the same folder, so
                ' folder\A.txt and folder\B.txt both give folder\TABELLE.txt, which is added once
                ' and only if it exists. A file with any other extension is passed through
                ' unchanged and without the duplicate check.
                For Each fileColla As String In listaFileTesta
                    If System.IO.Path.GetExtension(fileColla).ToLower = ".txt" Then
                        cartellaOrdini = System.IO.Path.GetDirectoryName(fileColla) & "\" & "TABELLE" & System.IO.Path.GetExtension(fileColla)
                        If System.IO.File.Exists(cartellaOrdini) AndAlso Not Lista.Contains(cartellaOrdini) Then
                            Lista.Add(cartellaOrdini)
                        End If
                    Else
                        Lista.Add(fileColla)
                    End If

                Next

                For Each fileTabella As String In Lista
                    fmMng.getFile(fileTabella, FilesManager.TipoFile.Tabella)
                Next

                ' Same lookup for the shop file NEGOZI, which takes the chosen file's extension.
                Lista.Clear()
                For Each fileColla As String In listaFileTesta
                    If System.IO.Path.GetExtension(fileColla).ToLower = ".txt" Then
                        cartellaOrdini = System.IO.Path.GetDirectoryName(fileColla) & "\" & "NEGOZI" & System.IO.Path.GetExtension(fileColla)
                        If System.IO.File.Exists(cartellaOrdini) AndAlso Not Lista.Contains(cartellaOrdini) Then
                            Lista.Add(cartellaOrdini)
                        End If
                    Else
                        Lista.Add(fileColla)
                    End If

                Next

                For Each fileNegozio As String In Lista
                    fmMng.getFile(fileNegozio, FilesManager.TipoFile.Negozio)
                Next
            End If

            'pulsante annulla
            Me.btnAnnulla.Enabled = True
            Me.cmdViewManager.Commands("Annulla").Enabled = Janus.Windows.UI.InheritableBoolean.True
            Application.DoEvents()

            ' Nothing is loaded if the user has already cancelled or no file was found.
            If listaFinale IsNot Nothing AndAlso listaFinale.Count > 0 AndAlso Not AnnullaImport Then
                CaricaListaORD(listaFinale)
                Application.DoEvents()
            End If

        Catch ex As Exception
            ' A failure anywhere above is reported through the user log, filtered by
            ' TempoFiltroLog and tagged ORD.
            InErrore = True
            frmDorvoRio.VisualizzaLogUtente(TempoFiltroLog, "ERRORI IN LETTURA FILE ORDINI", "ORD")
        Finally
            Me.Cursor = Cursors.Default
            ' The splash is disposed and set to Nothing so the next operation creates a new one.
            If spl IsNot Nothing Then
                spl.Close()
                spl.Dispose()
                spl = Nothing
            End If
            Application.DoEvents()
            ' An empty or missing list shows the 'no files' message; this includes an exception
            ' thrown before the list was built. Otherwise an error message box appears only when
            ' InErrore is set and the log display returns False.
            If listaFinale Is Nothing OrElse listaFinale.Count = 0 Then
                frmMsgBox.MostraMessaggio("Nessun files ordine presente e da caricare", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            ElseIf InErrore AndAlso Not frmDorvoRio.VisualizzaLogUtente(TempoFiltroLog, "ERRORI IN LETTURA FILE ORDINI", "ORD") Then
                frmMsgBox.MostraMessaggio("Errori in lettura file ORDINI", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If
            Application.DoEvents()
            ' Riabilito i pulsanti
            Me.btnSalvaToSQL.Enabled = True
            Me.cmdViewManager.TopRebar.Enabled = True
            frmDorvoRio.Ribbon1.Enabled = True
            Me.btnEsci.Enabled = True
            Me.btnSalvaToSQL.Enabled = True

            Me.cmdViewManager.Commands("Esci").Enabled = Janus.Windows.UI.InheritableBoolean.True
            Me.cmdViewManager.Commands("Importa").Enabled = Janus.Windows.UI.InheritableBoolean.True

            GC.Collect()
        End Try

    End Sub

    ''' <summary>
    ''' Loads the pending table files on demand (the CaricaTabelle command) with the grids locked.
    ''' The local spl hides the shared field, so this splash is separate from the one the Ord
    ''' handlers close and reopen.
    ''' </summary>
    Private Sub LeggiTabelle()

        Dim spl As New frmSplashWait
        Dim terminatoConErrori As Boolean = False

        Try

            ' Disabilito i pulsanti
            Me.btnSalvaToSQL.Enabled = False
            Me.cmdViewManager.TopRebar.Enabled = False
            frmDorvoRio.Ribbon1.Enabled = False
            Me.btnEsci.Enabled = False
            Me.btnSalvaToSQL.Enabled = False
            gridTestate.Enabled = False
            gridRighe.Enabled = False

            spl.Show(frmDorvoRio)
            spl.Update()
            Application.DoEvents()
            TempoFiltroLog = Now
            ' Passing True makes CaricaListaTabelle warn the user when there are no table files at
            ' all.
            If Not CaricaListaTabelle(True) Then
                terminatoConErrori = True
            End If

        Catch ex As Exception
            terminatoConErrori = True
        Finally
            ' The log display gets no tag here (Nothing); a message box appears only when it
            ' returns False.
            If terminatoConErrori AndAlso Not frmDorvoRio.VisualizzaLogUtente(TempoFiltroLog, "ERRORI IN LETTURA FILE TABELLE ORDINI", Nothing) Then
                frmMsgBox.MostraMessaggio("Errori caricamento TABELLE", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If
            Me.btnSalvaToSQL.Enabled = True
            Me.cmdViewManager.TopRebar.Enabled = True
            frmDorvoRio.Ribbon1.Enabled = True
            Me.btnEsci.Enabled = True
            Me.btnSalvaToSQL.Enabled = True
            gridTestate.Enabled = True
            gridRighe.Enabled = True
            spl.Close()
            spl.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Handler for the main form's LoadedObjectView event, added in viewORD_Load. It acts only when
    ''' the loaded view's name contains this control's name, and it removes itself first, so the
    ''' grid columns are added and the files read just once.
    ''' </summary>
    Private Sub VistaCaricata(ByVal Vista As String)
        If Vista.Contains(Me.Name) Then
            RemoveHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
            ConfiguraGriglie()
            LeggiORD()
        End If

    End Sub

    ''' <summary>
    ''' Decides whether SalvaORD must skip orders outside the current seasons. It returns False when
    ''' the warning is off, when no checked row is out of season, when the Si/No dialog returns
    ''' True, or on any error. Otherwise it unchecks the out-of-season rows and returns True. Only
    ''' the first out-of-season row found leads to the question.
    ''' </summary>
    Private Function ImportaStagioneCorrente() As Boolean
        Try
            If Not CFGManager.AvvisaStagioneNonCorrente Then
                Return False
            End If
            For Each riga As GridEXRow In gridTestate.GetRows
                If CBool(riga.Cells("Importa").Value) AndAlso Not CBool(riga.Cells("StagioneCorrente").Value) Then
                    If frmMsgBox.MostraMessaggio("Alcuni Ordini selezionati sono appartenenti a stagioni non correnti." & vbCr & "Importare i dati delle stagioni non correnti?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, Nothing, Nothing) Then
                        Return False
                    End If
                    ' Deseleziono gli ordini delle stagioni non correnti
                    For Each rigaSel As GridEXRow In gridTestate.GetCheckedRows
                        ' Unchecked rows are left out of the GetCheckedRows call that SalvaORD
                        ' makes after this returns.
                        If Not CBool(rigaSel.Cells("StagioneCorrente").Value) Then rigaSel.CheckState = RowCheckState.Unchecked
                    Next
                    gridTestate.Refresh()
                    Return True
                End If
            Next
        Catch ex As Exception
            Return False
        End Try
        Return False
    End Function

    Private Sub SalvaORD()
        Dim InErrore As Boolean = False
        Try
            ' Disabilito i pulsanti
            Me.btnSalvaToSQL.Enabled = False
            Me.cmdViewManager.TopRebar.Enabled = False
            frmDorvoRio.Ribbon1.Enabled = False
            Me.btnEsci.Enabled = False
            Me.btnSalvaToSQL.Enabled = False

            Me.cmdViewManager.Commands("Esci").Enabled = Janus.Windows.UI.InheritableBoolean.False
            Me.cmdViewManager.Commands("Importa").Enabled = Janus.Windows.UI.InheritableBoolean.False
            ' Reset before the save starts so that a cancel left over from an earlier run does not
            ' stop this one.
            AnnullaImport = False
            'pulsante annulla
            Me.btnAnnulla.Enabled = True
            ' Annulla stays enabled for the whole save, so AnnullaImportazione can stop both this
            ' loop and the running Ord.Salva.
            Me.cmdViewManager.Commands("Annulla").Enabled = Janus.Windows.UI.InheritableBoolean.True
            gridTestate.Enabled = False
            gridRighe.Enabled = False

            TempoFiltroLog = Now
            Application.DoEvents()

            Try
                ' A shop-loading failure is kept for the final message but does not stop the save.
                If Not CaricaListaNegozi() Then InErrore = True
            Catch ex As Exception
                InErrore = True
            End Try

            Dim SoloStagioneCorrente As Boolean = False
            ' True means that, below, only orders accepted by ValutaStagioneCorrente are saved.
            SoloStagioneCorrente = ImportaStagioneCorrente()

            Me.Cursor = Cursors.WaitCursor
            If spl Is Nothing Then spl = New frmSplashWait
            spl.Show(frmDorvoRio)
            spl.Update()
            Me.Focus()
            frmDorvoRio.PBAvanzamento.Maximum = 100
            frmDorvoRio.PBAvanzamento.Value = 0

            ' GetCheckedRows is read once when the loop starts, so unchecking rows inside the loop
            ' does not change which rows are visited.
            For Each riga As GridEXRow In gridTestate.GetCheckedRows
                Try
                    If AnnullaImport Then Exit For
                    ' The loop relies on this row change to refresh Ord, which only
                    ' geTestate_SelectionChanged assigns; everything below in this iteration works
                    ' on that Ord.
                    gridTestate.Row = riga.AbsolutePosition - 1
                    ' With the season rule on, an out-of-season order is not saved, but its
                    ' current state is still copied to the row below.
                    If Not SoloStagioneCorrente OrElse ValutaStagioneCorrente(Ord) Then
                        If Not AnnullaImport Then Ord.Salva(Now, True)
                    End If
                    Application.DoEvents()
                    gridTestate.Refresh()
                    ' ERR marks the whole run as failed; OK unchecks the row so a later save does
                    ' not repeat it.
                    If Ord.StatoSalvataggio = "ERR" Then InErrore = True
                    Application.DoEvents()
                    riga.BeginEdit()
                    riga.Cells("StatoSalvataggio").Value = Ord.StatoSalvataggio
                    If Ord.StatoSalvataggio = "OK" Then riga.CheckState = RowCheckState.Unchecked
                    riga.EndEdit()
                    Application.DoEvents()
                    ' Each processed order's file is cataloged at once with the flag False; the
                    ' final cataloging with True comes from ArchiviaOrd() after the loop.
                    ArchiviaOrd(Ord.NomeFile, riga.Cells("Stagioni").Value.ToString)
                    Me.LblNrOrdini.Text = "N. Ordini: " & Me.gridTestate.GetCheckedRows.Length.ToString & " / " & Me.gridTestate.GetRows.Length.ToString
                    GC.Collect()
                    PLManager.CalcolaCMP("")
                Catch ex As Exception
                    fendalia.common.MyLog.SystemError("viewOrdini", "Errore in SalvaORD", ex)
                    InErrore = True
                End Try
            Next

            Application.DoEvents()
            ' Catalogs the files whose orders are all saved and removes their rows.
            ArchiviaOrd()
            gridTestate.Refresh()
            Me.LblNrOrdini.Text = "N. Ordini: " & Me.gridTestate.GetCheckedRows.Length.ToString & " / " & Me.gridTestate.GetRows.Length.ToString
            ' When every row has been archived, the row grid and both counters are cleared.
            If gridTestate.GetRows.Length = 0 Then
                gridRighe.DataSource = Nothing
                LblNrArticoli.Text = "N. Righe: "
                LblNrOrdini.Text = "N. Ordini: "
            End If
            Application.DoEvents()
            If gridTestate.GetRows.Length = 0 Then gridRighe.DataSource = Nothing
            Application.DoEvents()
            GC.Collect()

            Try
                ' Tables are reloaded after the orders; a failure here only marks the run as
                ' failed.
                If Not CaricaListaTabelle(False) Then InErrore = True
            Catch ex As Exception
                InErrore = True
            End Try

            ' Its exceptions reach the outer Catch, which logs them and marks the run as failed.
            CaricaTaglieColoriInDesvar()

        Catch ex As Exception
            InErrore = True
            fendalia.common.MyLog.SystemError("viewORD", "Errore in salvataggio Lista Ordini ", ex)
            fendalia.common.MyLog.UserError("viewORD", "Errore in salvataggio Lista Ordini: " & ex.Message & If(ex.InnerException Is Nothing, "", " (" & ex.InnerException.Message & ")"), Nothing)
        Finally
            If spl IsNot Nothing Then
                spl.Close()
                spl.Dispose()
                spl = Nothing
            End If
            Me.Cursor = Cursors.Default
            frmDorvoRio.PBAvanzamento.Value = 0
            ' Riabilito i pulsanti
            Me.btnSalvaToSQL.Enabled = True
            Me.cmdViewManager.TopRebar.Enabled = True
            frmDorvoRio.Ribbon1.Enabled = True
            Me.btnEsci.Enabled = True
            Me.btnSalvaToSQL.Enabled = True

            Me.cmdViewManager.Commands("Esci").Enabled = Janus.Windows.UI.InheritableBoolean.True
            Me.cmdViewManager.Commands("Importa").Enabled = Janus.Windows.UI.InheritableBoolean.True
            gridTestate.Enabled = True
            gridRighe.Enabled = True
            Application.DoEvents()
            ' The success message appears only if no step set InErrore; otherwise the log is
            ' shown, with a message box only when the log display returns False.
            If InErrore Then
                If Not frmDorvoRio.VisualizzaLogUtente(TempoFiltroLog, "ERRORI IN SALVATAGGIO ORDINI", "ORD") Then
                    frmMsgBox.MostraMessaggio("Errore in salvataggio Ordini Selezionati", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                End If
            Else
                frmMsgBox.MostraMessaggio("Salvataggio Ordini Selezionati Completato", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' Archives files whose orders are all saved. For each header row it scans every row with the
    ''' same NomeFile; if all of them are OK, the file is cataloged with the collected season codes
    ''' and the row is removed. Filters are removed first so that hidden rows count too.
    ''' </summary>
    Private Sub ArchiviaOrd()
        Dim tuttiSalvati As Boolean
        Dim stagione As String = ""
        Dim listaStagioni As New List(Of String)
        Dim fileOrd As String = Nothing
        Dim contatore As Integer
        Dim totale As Integer
        Dim stagioni As String = Nothing
        totale = gridTestate.GetRows.Length
        contatore = 0
        frmDorvoRio.PBAvanzamento.Maximum = 100
        Try
            gridTestate.RemoveFilters()
            For Each riga As GridEXRow In gridTestate.GetRows
                fileOrd = riga.Cells("NomeFile").Value.ToString
                If System.IO.File.Exists(fileOrd) Then
                    tuttiSalvati = True
                    stagione = Nothing
                    listaStagioni.Clear()
                    stagioni = Nothing
                    ' Every row of fileOrd must be OK for tuttiSalvati to stay True. The
                    ' first non-OK row of fileOrd ends the scan.
                    For Each rigaOrdine As GridEXRow In gridTestate.GetRows
                        If rigaOrdine.Cells("NomeFile").Value.ToString <> fileOrd Then Continue For
                        If rigaOrdine.Cells("StatoSalvataggio").Value.ToString = "OK" Then
                            ' A Nothing string equals "" in a Visual Basic comparison. So stagioni
                            ' is taken from the first OK row of fileOrd and then kept for its
                            ' later rows.
                            If stagioni = "" Then stagioni = rigaOrdine.Cells("Stagioni").Value.ToString
                            ' Takes two characters every three, starting at index 1: for stagioni
                            ' "xABxCD" this gives "AB" and then "CD", each added once.
                            For i As Integer = 1 To stagioni.Length Step 3
                                stagione = stagioni.Substring(i, 2)
                                If Not listaStagioni.Contains(stagione) Then listaStagioni.Add(stagione)
                            Next
                        Else
                            tuttiSalvati = False
                            Exit For
                        End If
                    Next
                End If
                If tuttiSalvati Then
                    ' The last argument True sets this final cataloging apart from the per-order
                    ' call in SalvaORD, which passes False.
                    If System.IO.File.Exists(fileOrd) Then fmMng.catalogaOrdine(fileOrd, stagioni, listaStagioni, True)
                    riga.Delete()
                End If
                contatore += 1
                ' Progress uses integer division: the 3rd of 8 rows gives 300 \ 8 = 37.
                If totale >= contatore Then
                    frmDorvoRio.PBAvanzamento.Value = (contatore * 100) \ totale
                Else
                    frmDorvoRio.PBAvanzamento.Value = 100
                End If
                Application.DoEvents()
            Next
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("viewOrdini", "Errore in archiviazione Ordini", ex)
        Finally
            ' The bar is reset whether or not an error occurred.
            frmDorvoRio.PBAvanzamento.Value = 0
        End Try
    End Sub

    ''' <summary>
    ''' Catalogs one order's file straight after it is saved, with the season codes parsed from the
    ''' row's Stagioni text and the flag False. It does nothing if the file no longer exists, and it
    ''' logs errors instead of throwing them.
    ''' </summary>
    Private Sub ArchiviaOrd(ByVal fileOrd As String, ByVal stagioni As String)
        Dim stagione As String = ""
        Dim listaStagioni As New List(Of String)
        Try
            If System.IO.File.Exists(fileOrd) Then
                stagione = Nothing
                listaStagioni.Clear()
                ' Takes two characters every four from index 1 and trims trailing spaces: "xAB xCD
                ' " gives "AB" and "CD".
                For i As Integer = 1 To stagioni.Length Step 4
                    stagione = stagioni.Substring(i, 2).TrimEnd
                    If Not listaStagioni.Contains(stagione) Then listaStagioni.Add(stagione)
                Next
                fmMng.catalogaOrdine(fileOrd, stagioni, listaStagioni, False)
            End If
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("viewOrdini", "Errore in archiviazione singolo Ordine", ex)
        Finally
            frmDorvoRio.PBAvanzamento.Value = 0
        End Try
    End Sub

    ''' <summary>
    ''' Binds an order's rows to gridRighe and colours every column white for a current-season order
    ''' or with the FuoriStagione colour otherwise. Returns False on any error instead of throwing.
    ''' </summary>
    Private Function VisualizzaRigheORD(ByVal ordineSel As Manager.Ordine) As Boolean
        Try
            ' Unbinding first drops the previous order's rows before the new list is bound.
            gridRighe.DataSource = Nothing
            GC.Collect()
            Application.DoEvents()
            gridRighe.DataSource = ordineSel.Righe
            gridRighe.CollapseGroups()
            LblNrArticoli.Text = "N. Righe: " & ordineSel.Righe.Count
            For i As Integer = 0 To gridRighe.RootTable.Columns.Count - 1
                ' The season test gives the same answer for every column; it is simply repeated
                ' for each one.
                If ValutaStagioneCorrente(ordineSel) Then
                    gridRighe.RootTable.Columns(i).CellStyle.BackColor = Color.White
                Else
                    gridRighe.RootTable.Columns(i).CellStyle.BackColor = gridTestate.FormatStyles("FuoriStagione").BackColor
                End If
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Loads every pending table file through OrdMng and catalogs each file once it has loaded.
    ''' Only when all of them succeed does it refresh the tables from DesVar through SyncManager. A
    ''' failing file makes the result False, but the remaining files are still processed.
    ''' SenzaOrdini True, used by the on-demand command, shows a message when there is nothing to
    ''' import.
    ''' </summary>
    Private Function CaricaListaTabelle(Optional ByVal SenzaOrdini As Boolean = False) As Boolean
        Dim errore As Boolean = False
        Dim listaFile As List(Of String) = Nothing
        Try
            listaFile = fmMng.getFiles(FilesManager.TipoFile.Tabella)
            Application.DoEvents()
            If listaFile IsNot Nothing AndAlso listaFile.Count > 0 Then
                Dim fileTabella As String = String.Empty
                For Each fileTabella In listaFile
                    Try
                        ' A file is cataloged only after CaricaTabelle returns without error, so a
                        ' file that fails to load stays pending.
                        OrdMng.CaricaTabelle(fileTabella)
                        Application.DoEvents()
                        fmMng.catalogaTabelle(fileTabella)
                    Catch ex As Exception
                        errore = True
                    End Try
                Next
                If Not errore Then
                    Dim listaThread As List(Of Threading.Thread) = Nothing
                    ' The thread list is passed as Nothing.
                    Dim spMng As New Manager.SyncManager(listaThread)
                    spMng.caricaTabelleDaDesVar()
                    spMng = Nothing
                End If
            Else
                If SenzaOrdini Then
                    frmMsgBox.MostraMessaggio("Nessun file Tabelle.txt da importare.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                End If
            End If
            Return Not errore
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("viewORD", "Errore in lettura lista Tabelle Ordini ", ex)
            fendalia.common.MyLog.UserError("viewORD", "Errore in lettura Lista Tabelle Ordini: " & ex.Message & If(ex.InnerException Is Nothing, "", " (" & ex.InnerException.Message & ")"), Nothing)
            Return False
        Finally
            listaFile = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Loads every pending shop file through OrdMng; unlike table files, these are not cataloged
    ''' here. Returns False if any file fails, and True when there are no files.
    ''' </summary>
    Private Function CaricaListaNegozi() As Boolean
        Dim errore As Boolean = False
        Dim listaFile As List(Of String) = Nothing
        Try
            listaFile = fmMng.getFiles(FilesManager.TipoFile.Negozio)
            Application.DoEvents()
            If listaFile IsNot Nothing AndAlso listaFile.Count > 0 Then
                Dim fileNegozio As String = String.Empty
                For Each fileNegozio In listaFile
                    Try
                        OrdMng.CaricaNegozi(fileNegozio)
                        Application.DoEvents()
                    Catch ex As Exception
                        errore = True
                    End Try
                Next
            End If
            Return Not errore
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("viewORD", "Errore in lettura lista Negozi per Ordini ", ex)
            fendalia.common.MyLog.UserError("viewORD", "Errore in lettura lista Negozi per Ordini", Nothing)
            fendalia.common.MyLog.UserError("viewORD", "Errore in lettura Lista Negozi per Ordini: " & ex.Message & If(ex.InnerException Is Nothing, "", " (" & ex.InnerException.Message & ")"), Nothing)
            Return False
        Finally
            listaFile = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Catalogs every pending shop file; a Nothing list or any failure makes it return False.
    ''' </summary>
    Private Function ArchiviaFileNegozi() As Boolean
        Dim listaFile As List(Of String) = Nothing
        Try
            listaFile = fmMng.getFiles(FilesManager.TipoFile.Negozio)
            For Each fileNegozio As String In listaFile
                fmMng.catalogaNegozi(fileNegozio)
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Catalogs every pending table file; a Nothing list or any failure makes it return False.
    ''' </summary>
    Private Function ArchiviaFileTabelle() As Boolean
        Dim listaFile As List(Of String) = Nothing
        Try
            listaFile = fmMng.getFiles(FilesManager.TipoFile.Tabella)
            For Each fileTabella As String In listaFile
                fmMng.catalogaTabelle(fileTabella)
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Adds one header row for an order and shows the order's rows. Quantities are summed as
    ''' integers, the save state is read from what is already stored, and the shop description is
    ''' looked up, staying empty for an unknown shop. Orders already saved (OK) start unchecked and
    ''' all others start checked.
    ''' </summary>
    Private Function VisualizzaORD(ByVal ORDsel As Manager.Ordine, ByVal NrORD As Integer) As Boolean
        Dim totQuantita As Integer = 0
        Dim esito As Boolean = False
        Dim riga As GridEXRow
        Dim descrizioneNegozio As String
        Dim negozio As NegoziManager.Negozio
        Try
            For Each rigaOrd As Manager.Ordine.RigaOrdine In ORDsel.Righe
                ' Convert.ToInt32 on a Decimal rounds halves to even, so quantities 2.5 and 3.5
                ' count as 2 and 4.
                totQuantita += Convert.ToInt32(CDec(rigaOrd.Quantita))
            Next
            ORDsel.StatoSalvataggio = ORDsel.CaricaStatoSalvataggioOrdineEsistenti()
            descrizioneNegozio = ""
            negozio = NGMng.leggiNegozio(ORDsel.IDNegozio)
            If negozio IsNot Nothing Then
                descrizioneNegozio = negozio.Descrizione
            End If
            negozio = Nothing
            ' The values follow the column order built in ConfiguraGriglie. NrORD fills Righe,
            ' ValutaStagioneCorrente fills StagioneCorrente, and Stagioni gets Stagione followed
            ' by Anno, the text that ArchiviaOrd later parses.
            riga = gridTestate.AddItem(False, ORDsel.IDNegozio, descrizioneNegozio, ORDsel.NumOrd, Format(ORDsel.DataOrdine, "dd/MM/yyyy"), ORDsel.Stagione, ORDsel.Azione, totQuantita, NrORD, ORDsel.StatoSalvataggio, ValutaStagioneCorrente(ORDsel), ORDsel.Stagione & ORDsel.Anno, ORDsel.NomeFile, System.IO.Path.GetFileNameWithoutExtension(ORDsel.NomeFile))
            If ORDsel.StatoSalvataggio = "OK" Then
                riga.CheckState = RowCheckState.Unchecked
            Else
                riga.CheckState = RowCheckState.Checked
            End If
            Application.DoEvents()
            esito = VisualizzaRigheORD(ORDsel)
            Application.DoEvents()
            Application.DoEvents()
            ' Moving to the last row keeps the newest order in view while a file loads.
            gridTestate.MoveLast()
            Me.LblNrOrdini.Text = "N. Ordini: " & Me.gridTestate.GetCheckedRows.Length.ToString & " / " & Me.gridTestate.GetRows.Length.ToString
            riga = Nothing
            Return esito
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("viewORD", "Errore in VisualizzaORD ", ex)
            fendalia.common.MyLog.UserError("viewORD", "Errore in visualizzazione dati Ordine: " & ex.Message & If(ex.InnerException IsNot Nothing, " (" & ex.InnerException.Message & ")", ""), Nothing)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds the header columns and the conditional formatting, and hides the size, colour, season
    ''' or sale-action columns as the configuration says. Called once from VistaCaricata, since the
    ''' columns are added, not replaced.
    ''' </summary>
    Private Sub ConfiguraGriglie()
        Dim condizione As GridEXFormatCondition
        ' the columns of the orders' layout, in the order CaricaListaOrdini gives their values (AddItem)
        For Each colonna As String In {"Importa", "Negozio", "DescrizioneNegozio", "Ordine", "Data", "Stagione", "AzioneVendita", "Quantita", "Righe", "StatoSalvataggio", "StagioneCorrente", "Stagioni", "NomeFile", "File"}
            gridTestate.RootTable.Columns.Add(colonna, ColumnType.Text, EditType.NoEdit)
        Next
        If Not CFGManager.DisabilitaTagliaColore Then
            gridRighe.CollapseGroups()
        Else
            gridRighe.RootTable.Groups.Clear()
            gridRighe.RootTable.Columns("Taglia").Visible = False
            gridRighe.RootTable.Columns("Colore").Visible = False
        End If
        If CFGManager.DisabilitaStagione OrElse CFGManager.DisabilitaUscitaOrdine Then
            gridTestate.RootTable.Columns("AzioneVendita").Visible = False
        End If
        If CFGManager.DisabilitaStagione Then
            gridRighe.RootTable.Columns("Stagione").Visible = False
            gridTestate.RootTable.Columns("Stagione").Visible = False
        End If
        If Not CFGManager.DisabilitaStagione Then
            ' Out-of-season highlighting is applied only when seasons are in use.
            condizione = New GridEXFormatCondition(gridTestate.RootTable.Columns("StagioneCorrente"), ConditionOperator.Equal, False)
            condizione.FormatStyle.BackColor = gridTestate.FormatStyles("FuoriStagione").BackColor
            gridTestate.RootTable.FormatConditions.Add(condizione)
        End If
        ' Failed saves show in red and saved orders in grey, matching the ERR and OK states that
        ' SalvaORD writes.
        condizione = New GridEXFormatCondition(gridTestate.RootTable.Columns("StatoSalvataggio"), ConditionOperator.Equal, "ERR")
        condizione.FormatStyle.BackColor = Color.Red
        gridTestate.RootTable.FormatConditions.Add(condizione)
        condizione = New GridEXFormatCondition(gridTestate.RootTable.Columns("StatoSalvataggio"), ConditionOperator.Equal, "OK")
        condizione.FormatStyle.ForeColor = Color.Gray
        gridTestate.RootTable.FormatConditions.Add(condizione)
    End Sub

    ''' <summary>
    ''' True when Stagione followed by Anno occurs in the current-season codes joined by spaces:
    ''' codes AEF and BEF give "AEF BEF", which contains the order code "BEF".
    ''' </summary>
    Private Function ValutaStagioneCorrente(ByVal Ordsel As Manager.Ordine) As Boolean
        If Not Join(stagioniCorrenti.ToArray, " ").Contains(Ordsel.Stagione & Ordsel.Anno) Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Shows only rows whose state differs from Stato, so the default hides saved rows. Existing
    ''' filters are removed first so that only this condition applies.
    ''' </summary>
    Private Sub FiltraStatoSalvataggio(Optional ByVal Stato As String = "OK")
        gridTestate.RemoveFilters()
        Dim filtro As New GridEXFilterCondition(gridTestate.RootTable.Columns("StatoSalvataggio"), ConditionOperator.NotEqual, Stato)
        gridTestate.RootTable.FilterCondition = filtro
    End Sub

    ''' <summary>
    ''' Reads each order file through OrdMng and adds its orders to the grids one by one. An
    ''' unreadable file makes the result False, but the next file is still read. The cancel flag is
    ''' checked before each file and before each order.
    ''' </summary>
    Private Function CaricaListaORD(ByVal listaFile As List(Of String)) As Boolean
        Dim errore As Boolean = False
        Dim fileOrd As String = String.Empty
        Dim ultimo As Integer = 0
        Dim listaOrdini As List(Of Manager.Ordine) = Nothing
        Try
            For Each fileOrd In listaFile
                Try
                    If AnnullaImport Then Exit For
                    listaOrdini = OrdMng.CaricaDatiDaFile(fileOrd)
                    Application.DoEvents()
                    If listaOrdini IsNot Nothing Then
                        ultimo = listaOrdini.Count - 1
                        ' Always shows and then removes the first item, so the list shrinks as it
                        ' is shown; i counts the orders and is passed on as NrORD.
                        For i As Integer = 0 To ultimo
                            If AnnullaImport Then Exit For
                            VisualizzaORD(listaOrdini(0), i)
                            listaOrdini.Remove(listaOrdini(0))
                        Next
                    End If
                    listaOrdini = Nothing
                    GC.Collect()
                Catch ex As Exception
                    errore = True
                End Try
            Next
            gridTestate.Refresh()
            ' Making the first row current lets the selection handler load its order into Ord.
            If gridTestate.GetRows.Length > 0 Then gridTestate.Row = 0
            Me.LblNrOrdini.Text = "N. Ordini: " & Me.gridTestate.GetCheckedRows.Length.ToString & " / " & Me.gridTestate.GetRows.Length.ToString
            Return Not errore
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("viewORD", "Errore in lettura lista Ordini ", ex)
            fendalia.common.MyLog.UserError("viewORD", "Errore in lettura Lista Ordini: " & ex.Message & If(ex.InnerException Is Nothing, "", " (" & ex.InnerException.Message & ")"), Nothing)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Unchecks every row of the given shop, matched on the Negozio cell's displayed text, so those
    ''' orders are no longer selected for import.
    ''' </summary>
    Private Sub DeselezionaNegozio(ByVal IDNegozio As String)
        For Each riga As GridEXRow In gridTestate.GetRows
            If riga.Cells("Negozio").Text = IDNegozio Then riga.CheckState = RowCheckState.Unchecked
        Next
    End Sub

    ''' <summary>
    ''' Asks the user how to treat an article whose data differs from the stored one, when the
    ''' configuration allows it. The splash is closed while the modal dialog is open and shown again
    ''' in Finally. Modifica and RicordaScelta go back ByRef to Ord; they stay unchanged when the
    ''' dialog is not confirmed, and Modifica is 2 when editing is disabled or the dialog fails.
    ''' </summary>
    Private Sub Ord_ArticoloRigaModificato(ByRef Modifica As Integer, ByRef ArticoloNuovo As ArticoliManager.Articolo, ByRef ArtEsistente As ArticoliManager.Articolo, ByRef RicordaScelta As Boolean) Handles Ord.ArticoloRigaModificato
        If CFGManager.ModificaArticoliDaOrdine Then
            Me.Cursor = Cursors.Default
            If spl IsNot Nothing Then
                spl.Close()
                spl.Dispose()
                spl = Nothing
            End If
            Try
                Me.frmArticolo = New frmConfermaArticoloModificato(ArticoloNuovo, ArtEsistente)
                Me.frmArticolo.ShowDialog(Me)
                If Me.frmArticolo.DialogResult = Windows.Forms.DialogResult.OK Then
                    RicordaScelta = Me.frmArticolo.RicordaScelta
                    Modifica = Me.frmArticolo.TipoModifica
                End If
                Me.frmArticolo.Dispose()
            Catch ex As Exception
                Modifica = 2
            Finally
                Me.Cursor = Cursors.WaitCursor
                If spl Is Nothing Then spl = New frmSplashWait
                spl.Show(frmDorvoRio)
                spl.Update()
            End Try
        Else
            Modifica = 2
        End If
    End Sub

    ''' <summary>
    ''' Asks whether to add an unknown shop. NegozioCodificato comes back as 1 when GeneraNegozio
    ''' creates the shop. It comes back as 0 when the user declines, when creation returns Nothing,
    ''' or when it throws; in the first two cases the shop's rows are also unchecked. The splash is
    ''' closed during the question and reopened afterwards.
    ''' </summary>
    Private Sub Ord_NegozioNonCodificato(ByRef NegozioCodificato As Integer, ByVal Negozio As String, ByVal RagioneSociale As String, ByVal Indirizzo As String, ByVal Citta As String, ByVal CAP As String, ByVal Provincia As String, ByVal Paese As String) Handles Ord.NegozioNonCodificato
        Me.Cursor = Cursors.Default
        If spl IsNot Nothing Then
            spl.Close()
            spl.Dispose()
            spl = Nothing
        End If
        Try
            If Not frmMsgBox.MostraMessaggio("Negozio " & Negozio & " non definito." & vbCrLf & "Inserirlo in anagrafica?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, Nothing, Nothing) Then
                DeselezionaNegozio(Negozio)
                NegozioCodificato = 0
            Else
                Try
                    If frmDorvoRio.GeneraNegozio(Negozio, 0L, RagioneSociale, Indirizzo, Citta, CAP, Provincia, Paese) IsNot Nothing Then
                        NegozioCodificato = 1
                    Else
                        DeselezionaNegozio(Negozio)
                        NegozioCodificato = 0
                    End If
                Catch ex As Exception
                    NegozioCodificato = 0
                End Try
            End If
        Finally
            Me.Cursor = Cursors.WaitCursor
            If spl Is Nothing Then spl = New frmSplashWait
            spl.Show(frmDorvoRio)
            spl.Update()
        End Try
    End Sub

    Private Sub Ord_SalvataggioCompletato() Handles Ord.SalvataggioCompletato
        frmDorvoRio.PBAvanzamento.Value = 0
    End Sub

    ''' <summary>
    ''' Turns Ord's progress into a percentage: CInt rounds the Double, so 1 of 3 gives 33 and 2 of
    ''' 3 gives 67. With Totale 0 or less the bar shows 0, and Math.Min keeps it at most 100.
    ''' </summary>
    Private Sub Ord_SalvataggioInCorso(ByVal Avanzamento As Integer, ByVal Totale As Integer) Handles Ord.SalvataggioInCorso
        Dim percentuale As Integer
        If Avanzamento < 0 Then Avanzamento = 0
        If Totale > 0 Then
            percentuale = CInt((Avanzamento * 100) / Totale)
        End If

        frmDorvoRio.PBAvanzamento.Maximum = 100
        frmDorvoRio.PBAvanzamento.Value = Math.Min(percentuale, frmDorvoRio.PBAvanzamento.Maximum)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Creates the managers; FilesManager gets the source and FTP paths from the configuration.
    ''' </summary>
    Public Sub New()
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' inizilizzo oggetto OrdiniManager
        OrdMng = New OrdiniManager
        fmMng = New FilesManager(CFGManager.FilesSrcPath, CFGManager.FTPPath)
        ORDList = New List(Of Manager.Ordine)
        NGMng = New NegoziManager

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#Region "Gestione FilesManager"
    Private Sub fmMng_OperazioneCompletata() Handles fmMng.OperazioneCompletata
        frmDorvoRio.PBAvanzamento.Value = 0
    End Sub

    ''' <summary>
    ''' Same percentage rule as Ord_SalvataggioInCorso.
    ''' </summary>
    Private Sub fmMng_OperazioneInCorso(ByVal Avanzamento As Integer, ByVal Totale As Integer) Handles fmMng.OperazioneInCorso
        Dim percentuale As Integer
        If Avanzamento < 0 Then
            Avanzamento = 0
        End If
        If Totale > 0 Then
            percentuale = CInt((Avanzamento * 100) / Totale)
        End If

        frmDorvoRio.PBAvanzamento.Maximum = 100
        frmDorvoRio.PBAvanzamento.Value = Math.Min(percentuale, frmDorvoRio.PBAvanzamento.Maximum)
        Application.DoEvents()
    End Sub
#End Region

    ''' <summary>
    ''' F4 exits and F10 saves, through the same handlers as the buttons.
    ''' </summary>
    Private Sub viewORD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode

            Case Keys.F4
                btnEsci_Click(Me, New EventArgs)
            Case Keys.F10
                btnSalvaToSQL_Click(Me, New EventArgs)
            Case Else

        End Select

    End Sub
    ''' <summary>
    ''' Builds the current-season codes and waits for the main form to report this view as loaded
    ''' before it reads any file.
    ''' </summary>
    Private Sub viewORD_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        Me.uiPanelProva.Text = "Caricamento Ordini - Stagione " & CFGManager.StagioneCorrente
        stagioniCorrenti.Clear()
        ' Builds two codes from StagioneCorrente: its 1st or 2nd character followed by the
        ' characters at indexes 4 and 5, so a value ABCDEF gives AEF and BEF.
        For i As Integer = 0 To 1
            stagioniCorrenti.Add(CFGManager.StagioneCorrente.Substring(i, 1) & CFGManager.StagioneCorrente.Substring(4, 2))
        Next

        ' Removed again in VistaCaricata or in Uscita.
        AddHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata

    End Sub

    Private Sub btnSalvaToSQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalvaToSQL.Click
        SalvaORD()
    End Sub

    Private Sub gridTestate_RowCheckStateChanged(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowCheckStateChangeEventArgs) Handles gridTestate.RowCheckStateChanged
        ' Shows checked rows over total rows.
        Me.LblNrOrdini.Text = "N. Ordini: " & Me.gridTestate.GetCheckedRows.Length.ToString & " / " & Me.gridTestate.GetRows.Length.ToString
    End Sub

    ''' <summary>
    ''' Loads the current header row's order from its file, using NomeFile, Negozio, Ordine and the
    ''' date, and shows its rows; group rows are ignored. On any error Ord becomes Nothing, so later
    ''' code that uses Ord must expect Nothing.
    ''' </summary>
    Private Sub geTestate_SelectionChanged(sender As Object, e As EventArgs) Handles gridTestate.SelectionChanged
        Try
            If gridTestate.CurrentRow IsNot Nothing AndAlso gridTestate.CurrentRow.RowType = Janus.Windows.GridEX.RowType.Record Then

                ' The date cell holds text written as dd/MM/yyyy by VisualizzaORD, and CDate turns
                ' it back into a date.
                Ord = OrdMng.CaricaDatiOrdineDaFile(gridTestate.GetRow.Cells("NomeFile").Value.ToString(), gridTestate.GetRow.Cells("Negozio").Value.ToString(), gridTestate.GetRow.Cells("Ordine").Value.ToString(), CDate(gridTestate.GetRow.Cells("Data").Value.ToString()).Date)
                Me.VisualizzaRigheORD(Ord)


            End If
        Catch ex As Exception
            Ord = Nothing
            Exit Sub
        End Try

    End Sub


    ''' <summary>
    ''' Deletes order files the user picks, after a confirmation for each file that defaults to No,
    ''' and removes their rows from the header grid. Rows match only when NomeFile equals the chosen
    ''' full path. Errors are rethrown wrapped, and the Finally block re-enables the controls first.
    ''' </summary>
    Private Sub CancellaFileORD()
        Dim listaFile As New List(Of String)
        Dim fd As OpenFileDialog = New OpenFileDialog()
        Try
            listaFile.Clear()

            fd.InitialDirectory = Application.StartupPath & "\WorkingDir\Ordini"
            fd.Multiselect = True
            fd.Filter = "Files Ordini|Ordini*.*"
            fd.Filter += "|All files (*.*)|*.*"
            fd.FilterIndex = 1
            fd.RestoreDirectory = True
            fd.Title = "Seleziona file da cancellare"

            If fd.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.btnSalvaToSQL.Enabled = False
                Me.cmdViewManager.TopRebar.Enabled = False
                frmDorvoRio.Ribbon1.Enabled = False
                Me.btnEsci.Enabled = False
                Me.btnSalvaToSQL.Enabled = False
                Me.Cursor = Cursors.WaitCursor
                Dim listaOrd As String() = fd.FileNames
                If listaOrd IsNot Nothing Then
                    For Each fileSel As String In listaOrd
                        listaFile.Add(fileSel)
                    Next
                End If


                ' Filters are removed so that hidden rows of the file are deleted too.
                gridTestate.RemoveFilters()
                For Each fileSel As String In listaFile
                    If frmMsgBox.MostraMessaggio("Sei sicuro di voler cancellare il file '" & System.IO.Path.GetFileNameWithoutExtension(fileSel) & ".txt" & "'?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                        For Each strArt As GridEXRow In gridTestate.GetRows
                            If strArt.Cells.Item("NomeFile").Value.ToString = fileSel Then
                                strArt.Delete()

                                Me.LblNrOrdini.Text = "N. Ordini: " & Me.gridTestate.GetCheckedRows.Length.ToString & " / " & Me.gridTestate.GetRows.Length.ToString
                            End If
                            Application.DoEvents()
                        Next
                        System.IO.File.Delete(fileSel)
                        Threading.Thread.Sleep(50)
                    End If
                    Application.DoEvents()
                Next
            End If

            If gridTestate.GetRows.Length = 0 Then
                gridRighe.DataSource = Nothing
                LblNrArticoli.Text = "N. Righe: "
                LblNrOrdini.Text = "N. Ordini: "
            End If
        Catch ex As Exception
            Throw New Exception("Eccezione nella cancellazione dei file PL", ex)
        Finally
            Me.btnSalvaToSQL.Enabled = True
            Me.cmdViewManager.TopRebar.Enabled = True
            frmDorvoRio.Ribbon1.Enabled = True
            Me.btnEsci.Enabled = True
            Me.btnSalvaToSQL.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#Region "TAGLIECOLORI"

    ''' <summary>
    ''' Importa tutte le TAGLIE e i COLORI nella tabella DESVAR.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaTaglieColoriInDesvar()

        ' Each query returns the distinct sizes or colours in Articolo that have no DesVar entry
        ' under the key TAGLIA or COLORE; GROUP BY gives one row per value. Each value becomes a
        ' DesVar with code and description both set to it, and then SyncManager reloads the tables
        ' from DesVar.
        Dim ris As DbDataReader = Nothing

        Dim dvMng As New DesvarManager()

        Dim spMng As SyncManager
        Dim cmdSQL_Taglie As System.Data.Common.DbCommand
        Dim cmdSQL_Colori As System.Data.Common.DbCommand


        Dim listaThread As List(Of Threading.Thread) = Nothing
        spMng = New Manager.SyncManager(listaThread)

        cmdSQL_Taglie = MyCastDB.NuovoCommand("SELECT Articolo.Taglia " & _
                                                 " FROM Articolo where Articolo.Taglia not in " & _
                                                 "( select   Desvar.Codice " & _
                                                 " from desvar " & _
                                                 "WHERE (Desvar.Chiave = N'TAGLIA')) " & _
                                                 "group by  Articolo.Taglia " & _
                                                 "order by  Articolo.Taglia")
        cmdSQL_Colori = MyCastDB.NuovoCommand("SELECT Articolo.Colore " & _
                                              " FROM Articolo where Articolo.Colore not in " & _
                                              "( select   Desvar.Codice " & _
                                              " from desvar " & _
                                              "WHERE (Desvar.Chiave = N'COLORE')) " & _
                                              "group by  Articolo.Colore " & _
                                              "order by  Articolo.Colore")

        Try


            Using connessione As DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection


                cmdSQL_Taglie.Connection = connessione
                ris = cmdSQL_Taglie.ExecuteReader()
                If ris.HasRows Then
                    Do While ris.Read()
                        dvMng.nuovo(New DesvarManager.DesVar("TAGLIA", ris.Item(0).ToString(), ris.Item(0).ToString(), "", ""))
                    Loop
                End If

                ' The first reader is closed before the second command runs on the same
                ' connection, since an ADO.NET connection normally allows only one open reader at
                ' a time.
                ris.Close()

                cmdSQL_Colori.Connection = connessione
                ris = cmdSQL_Colori.ExecuteReader()
                If ris.HasRows Then
                    Do While ris.Read()
                        dvMng.nuovo(New DesvarManager.DesVar("COLORE", ris.Item(0).ToString(), ris.Item(0).ToString(), "", ""))
                    Loop
                End If
                ris.Close()

            End Using


            spMng.caricaTabelleDaDesVar()
            spMng = Nothing

        Catch ex As Exception
            ' Logged and rethrown, so SalvaORD marks the save as failed.
            MyLog.SystemError("viewPL", "Errore in CaricaTaglieColoriInDesvar", ex)
            Throw New Exception("Errore in CaricaTaglieColoriInDesvar", ex)
        Finally

            If spMng IsNot Nothing Then spMng = Nothing

            If dvMng IsNot Nothing Then dvMng = Nothing
            If ris IsNot Nothing Then
                If Not ris.IsClosed Then ris.Close()
                ris = Nothing
            End If
        End Try
    End Sub


#End Region

    ''' <summary>
    ''' Maps command-bar keys to actions: LeggiTutto reads every pending file, and LeggiFile asks
    ''' the user which files to read.
    ''' </summary>
    Private Sub cmdViewManager_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick
        Select Case e.Command.Key
            Case "LeggiTutto"
                LeggiORD()
            Case "LeggiFile"
                LeggiORD(True)
            Case "CancellaFile"
                CancellaFileORD()
            Case "CaricaTabelle"
                LeggiTabelle()
            Case "Importa"
                SalvaORD()
            Case "Annulla"
                AnnullaImportazione()
            Case "Esci"
                Uscita()
        End Select
    End Sub
    ''' <summary>
    ''' Removes the load handler in case the view is closed before it fired, then asks the main form
    ''' to unload this view.
    ''' </summary>
    Private Sub Uscita()
        RemoveHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
        frmDorvoRio.objCurrentView.UnloadObjectView()
    End Sub
    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        Uscita()
    End Sub

#Region "ORDERMANAGER"
    Private Sub OrdMng_LetturaNegoziCompletato() Handles OrdMng.LetturaNegoziCompletato
        frmDorvoRio.PBAvanzamento.Value = 0
    End Sub

    ''' <summary>
    ''' Here the bar's maximum is the raw total rather than 100; it is set before Value so that the
    ''' value fits the new range.
    ''' </summary>
    Private Sub OrdMng_LetturaNegoziInCorso(ByVal Avanzamento As Integer, ByVal Totale As Integer) Handles OrdMng.LetturaNegoziInCorso
        If Avanzamento < 0 Then Avanzamento = 0
        If Totale < 0 Then Totale = 0
        frmDorvoRio.PBAvanzamento.Maximum = Totale
        frmDorvoRio.PBAvanzamento.Value = Math.Min(Avanzamento, frmDorvoRio.PBAvanzamento.Maximum)
    End Sub

    Private Sub OrdMng_SalvataggioTabelleCompletato() Handles OrdMng.SalvataggioTabelleCompletato
        frmDorvoRio.PBAvanzamento.Value = 0
    End Sub

    ''' <summary>
    ''' Resets the bar and reloads the main form's log grid from CaricaLog.
    ''' </summary>
    Private Sub OrdMng_SalvataggioTabelleCompletatoConRigheNonInserite(ByVal nRighe As Integer) Handles OrdMng.SalvataggioTabelleCompletatoConRigheNonInserite
        frmDorvoRio.PBAvanzamento.Value = 0
        frmDorvoRio.GridEXLog.DataSource = frmDorvoRio.CaricaLog()
        frmDorvoRio.GridEXLog.Refresh()
    End Sub

    ''' <summary>
    ''' Same raw-total progress rule as the shop-reading handler.
    ''' </summary>
    Private Sub OrdMng_SalvataggioTabelleInCorso(ByVal Avanzamento As Integer, ByVal Totale As Integer) Handles OrdMng.SalvataggioTabelleInCorso
        If Avanzamento < 0 Then Avanzamento = 0
        If Totale < 0 Then Totale = 0
        frmDorvoRio.PBAvanzamento.Maximum = Totale
        frmDorvoRio.PBAvanzamento.Value = Math.Min(Avanzamento, frmDorvoRio.PBAvanzamento.Maximum)
    End Sub

    Private Sub OrdMng_LetturaCompletata() Handles OrdMng.LetturaCompletata
        frmDorvoRio.PBAvanzamento.Value = 0
    End Sub

    ''' <summary>
    ''' Reloads the main form's log grid so that the latest entries appear.
    ''' </summary>
    Private Sub OrdMng_LetturaCompletataConErrori() Handles OrdMng.LetturaCompletataConErrori
        frmDorvoRio.GridEXLog.DataSource = frmDorvoRio.CaricaLog
        frmDorvoRio.GridEXLog.Refresh()
    End Sub

    Private Sub OrdMng_LetturaCompletataConWarning() Handles OrdMng.LetturaCompletataConWarning
        ' Carica tutti i Log compresi gli INFO
        frmDorvoRio.GridEXLog.DataSource = frmDorvoRio.CaricaLog
        frmDorvoRio.GridEXLog.Refresh()
    End Sub

#End Region

    Private Sub gridRighe_RowCollapsed(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowActionEventArgs) Handles gridRighe.RowCollapsed
    End Sub

    ''' <summary>
    ''' Scrolls the row grid so that the expanded group starts at the top.
    ''' </summary>
    Private Sub gridRighe_RowExpanded(sender As Object, e As Janus.Windows.GridEX.RowActionEventArgs) Handles gridRighe.RowExpanded
        gridRighe.FirstRow = e.Row.Position

    End Sub


    Private Sub btnAnnulla_Click(sender As System.Object, e As System.EventArgs) Handles btnAnnulla.Click
        AnnullaImportazione()
    End Sub

    ''' <summary>
    ''' A cancel request from the article dialog stops the import in the same way as the Annulla
    ''' button.
    ''' </summary>
    Private Sub frmArticolo_RichiestaAnnullamento() Handles frmArticolo.RichiestaAnnullamento
        AnnullaImportazione()
    End Sub

End Class
