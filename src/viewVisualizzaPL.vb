' Shows packing lists in a two-level grid: root rows are PL objects read from files, and child
' rows come from each PL's Righe. When the host signals that the view has loaded, VistaCaricata
' configures the columns, binds the size and colour dropdowns and calls LeggiPL. LeggiPL gathers
' file paths from the FilesManager or from the user and passes them to CaricaListaPL, which parses
' them with PLManager and binds the result. The shared AnnullaImport flag, set by the Annulla
' button or command, is checked between files, and the DoEvents calls let that click be handled
' during the read. Controls are disabled while reading or deleting and re-enabled in Finally
' blocks.
Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common

''' <summary>
''' Form view for packing lists; all grid data lives in gridPL, bound to a flat list of PL objects
''' built from one read.
''' </summary>
Public Class viewVisualizzaPL


#Region " vars "

    ''' <summary>
    ''' Declared WithEvents so the LetturaCompletata handlers below refresh the host log grid when a
    ''' read ends with errors or warnings.
    ''' </summary>
    Private WithEvents PLmng As Manager.PLManager
    Private PLList As New Generic.List(Of Manager.PL)
    ''' <summary>
    ''' Declared WithEvents so its OperazioneInCorso and OperazioneCompletata events drive the host
    ''' progress bar.
    ''' </summary>
    Private WithEvents FMmng As Manager.FilesManager
    ''' <summary>
    ''' Replaced by the path list passed to CaricaListaPL on each load.
    ''' </summary>
    Private FilePLList As New Generic.List(Of String)
    Private NGMng As Manager.NegoziManager
    ''' <summary>
    ''' Time taken just before a read starts, so the user log is filtered to the entries produced by
    ''' that read.
    ''' </summary>
    Private TempoFiltroLog As Date
    Dim stagioneCorrente As String = CFGManager.StagioneCorrente
    Dim stagioniCorrenti As New Generic.List(Of String)
    ''' <summary>
    ''' Splash form shown during LeggiPL; it is created on demand and closed, disposed and reset to
    ''' Nothing in the Finally block, so each read gets a fresh one.
    ''' </summary>
    Private spl As frmSplashWait = Nothing
    ''' <summary>
    ''' Cancel flag: reset to False at the start of each read and set to True only by
    ''' AnnullaImportazione, and read between files.
    ''' </summary>
    Dim AnnullaImport As Boolean
    ''' <summary>
    ''' Shop ID whose insertion the user last declined in gridPL_LoadingRow, so the same question is
    ''' not asked again for rows of that shop.
    ''' </summary>
    Dim NuovoNegozio As String = Nothing

#End Region

#Region " constructors "

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FMmng = New Manager.FilesManager(CFGManager.FilesSrcPath, CFGManager.FTPPath)
        ' Source folder and FTP path come from configuration; the managers are built before the
        ' Load handler can trigger any read.
        PLmng = New Manager.PLManager
        NGMng = New Manager.NegoziManager

    End Sub

#End Region

#Region " private methods "

    ''' <summary>
    ''' Fills the size and colour dropdown grids used by the child table from DesvarManager.leggi,
    ''' with keys TAGLIA and COLORE and an empty second argument.
    ''' </summary>
    Private Sub caricaTaglieColori()
        With New DesvarManager
            CType(gridPL.DropDowns("Taglie"), Janus.Windows.GridEX.GridEX).SetDataBinding(.leggi("TAGLIA", ""), "Taglia")
            CType(gridPL.DropDowns("Colori"), Janus.Windows.GridEX.GridEX).SetDataBinding(.leggi("COLORE", ""), "Colore")
        End With
    End Sub

    ''' <summary>
    ''' Only raises the flag; the loops in LeggiPL and CaricaListaPL stop at their next check, so a
    ''' file already being parsed is finished first.
    ''' </summary>
    Private Sub AnnullaImportazione()
        AnnullaImport = True
    End Sub

    ''' <summary>
    ''' ChiediFile False reads every packing list file the FilesManager returns; True lets the user
    ''' pick files through the host dialog and loads each through getFile.
    ''' </summary>
    Private Sub LeggiPL(Optional ByVal ChiediFile As Boolean = False)

        Dim isError As Boolean = False
        Dim files As Generic.List(Of String) = Nothing

        ' Every control that could start another command or leave the view is disabled first, and
        ' only Annulla is enabled, so the user can cancel but not start a second read.
        Try
            cmdViewManager.TopRebar.Enabled = False
            frmDorvoRio.Ribbon1.Enabled = False
            btnEsci.Enabled = False
            btnImpostaStampa.Enabled = False
            btnStampa.Enabled = False
            cmdViewManager.Commands("Esci").Enabled = Janus.Windows.UI.InheritableBoolean.False
            cmdViewManager.Commands("ImpostaStampa").Enabled = Janus.Windows.UI.InheritableBoolean.False
            cmdViewManager.Commands("Stampa").Enabled = Janus.Windows.UI.InheritableBoolean.False

            AnnullaImport = False
            btnAnnulla.Enabled = True
            cmdViewManager.Commands("Annulla").Enabled = Janus.Windows.UI.InheritableBoolean.True

            Me.Cursor = Cursors.WaitCursor   ' Show the wait cursor
            ' Me.Focus after showing the splash keeps keyboard focus on this view instead of the
            ' splash window.
            If spl Is Nothing Then spl = New frmSplashWait
            spl.Show(frmDorvoRio)
            spl.Update()
            Me.Focus()

            ' The grid is unbound and the count label reset before reading, so a failed or
            ' cancelled read leaves an empty grid, not the old data.
            gridPL.DataSource = Nothing
            LblNrPL.Text = "N. PackingList: "
            My.Application.DoEvents()
            TempoFiltroLog = Now()

            If Not ChiediFile Then
                ' getFile may return several paths for one chosen file, hence AddRange; Exit Sub
                ' on cancel still runs the Finally block, which restores the controls.
                files = FMmng.getFiles(Manager.FilesManager.TipoFile.PackingList)
            Else
                files = New Generic.List(Of String)
                Dim p As Generic.List(Of String) = frmDorvoRio.ScegliFiles(Manager.FilesManager.TipoFile.PackingList)
                Dim file As String = Nothing
                Dim files2 As New Generic.List(Of String)

                For Each file In p
                    If AnnullaImport Then Exit Sub
                    files2.Add(file)
                Next

                For Each file In files2
                    If AnnullaImport Then Exit Sub
                    files.AddRange(FMmng.getFile(file, Manager.FilesManager.TipoFile.PackingList))
                Next

            End If
            My.Application.DoEvents()

            ' CaricaListaPL is skipped when nothing was found or the user cancelled; its Boolean
            ' result is not used here, as failures show up in the user log.
            If Not files Is Nothing AndAlso files.Count > 0 AndAlso Not AnnullaImport Then
                Me.CaricaListaPL(files)
                My.Application.DoEvents()
            End If

        Catch ex As Exception
            ' The exception is not rethrown; it only chooses which message the Finally block
            ' shows.
            isError = True
        Finally
            Me.Cursor = Cursors.Default ' reset the cursor
            If Not spl Is Nothing Then
                spl.Close()
                spl.Dispose()
                spl = Nothing
            End If
            My.Application.DoEvents()

            ' When VisualizzaLogUtente returns False, a generic error box appears only if an
            ' exception occurred; when it returns True, the empty-list message appears if no file
            ' paths were gathered.
            If Not frmDorvoRio.VisualizzaLogUtente(TempoFiltroLog, "ERRORI IN LETTURA FILE PACKING LIST", "PL") Then
                If isError Then
                    frmMsgBox.MostraMessaggio("Errori in caricamento file Packing List", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                End If
            Else
                If files Is Nothing OrElse files.Count = 0 Then
                    frmMsgBox.MostraMessaggio("Nessun file PackingList da caricare.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                End If
            End If
            My.Application.DoEvents()

            '*** ABILITO I CONTROLLI
            cmdViewManager.TopRebar.Enabled = True
            frmDorvoRio.Ribbon1.Enabled = True
            btnEsci.Enabled = True
            btnImpostaStampa.Enabled = True
            btnStampa.Enabled = True
            cmdViewManager.Commands("Esci").Enabled = Janus.Windows.UI.InheritableBoolean.True
            cmdViewManager.Commands("ImpostaStampa").Enabled = Janus.Windows.UI.InheritableBoolean.True
            cmdViewManager.Commands("Stampa").Enabled = Janus.Windows.UI.InheritableBoolean.True
            btnAnnulla.Enabled = False
            cmdViewManager.Commands("Annulla").Enabled = Janus.Windows.UI.InheritableBoolean.False

            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' Handler for the host's LoadedObjectView event; it reacts only when the loaded view name
    ''' contains this form's name.
    ''' </summary>
    Private Sub VistaCaricata(ByVal Vista As String)
        If Vista.Contains(Me.Name) Then
            ' The handler removes itself first, so grid setup and the first automatic read run
            ' once per view instance even if the event fires again.
            RemoveHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
            ' Columns are configured before any data is bound, then the dropdowns, then all
            ' packing list files are read.
            ConfiguraGriglia()
            caricaTaglieColori()
            LeggiPL(False)
        End If
    End Sub

    ''' <summary>
    ''' Each configuration switch hides the columns and sets their filter editor to NoEdit, so the
    ''' filter row offers no filter on a column the user cannot see.
    ''' </summary>
    Private Sub ConfiguraGriglia()

        'Leggo le configurazioni relative al frm.
        'Attuo le configurazioni:
        'a)ascondo il N. Viaggio
        If CFGManager.DisabilitaNrViaggioPL Then
            gridPL.RootTable.Columns("Viaggio").Visible = False
            'Gestisco FilterEditoll
            gridPL.RootTable.Columns("Viaggio").FilterEditType = Janus.Windows.GridEX.FilterEditType.NoEdit
        End If

        'b)ascondo Taglia/Colore
        If CFGManager.DisabilitaTagliaColore Then
            gridPL.RootTable.ChildTables(0).Columns("Taglia").Visible = False
            gridPL.RootTable.ChildTables(0).Columns("Colore").Visible = False
            'Gestisco FilterEditoll
            gridPL.RootTable.ChildTables(0).Columns("Taglia").FilterEditType = Janus.Windows.GridEX.FilterEditType.NoEdit
            gridPL.RootTable.ChildTables(0).Columns("Colore").FilterEditType = Janus.Windows.GridEX.FilterEditType.NoEdit
            ' With size and colour hidden, the child table's groups are removed so its rows are no
            ' longer grouped.
            gridPL.RootTable.ChildTables(0).Groups.Clear()
        End If

        'c)ascondo Stagione/Anno
        If CFGManager.DisabilitaStagione Then
            gridPL.RootTable.ChildTables(0).Columns("Stagione").Visible = False
            gridPL.RootTable.ChildTables(0).Columns("Anno").Visible = False
            'Gestisco FilterEditoll
            gridPL.RootTable.ChildTables(0).Columns("Stagione").FilterEditType = Janus.Windows.GridEX.FilterEditType.NoEdit
            gridPL.RootTable.ChildTables(0).Columns("Anno").FilterEditType = Janus.Windows.GridEX.FilterEditType.NoEdit
        End If

    End Sub

    ''' <summary>
    ''' Returns True only if no file raised an error; the grid is bound once, after all files are
    ''' parsed, with the concatenation of every file's PL list.
    ''' </summary>
    Private Function CaricaListaPL(ByVal strs As Generic.List(Of String)) As Boolean

        Dim err As Boolean = False
        Dim numFileCaricati As Integer
        Dim retList As Generic.List(Of Manager.PL) = Nothing
        Dim retlistComplete As New Generic.List(Of Manager.PL)
        Dim file As String = String.Empty
        Dim perc As Integer
        ' numFiles counts every path, including those skipped by the PL prefix check, so the bar
        ' can end below 100 when some files are skipped.
        Dim numFiles As Integer = strs.Count
        Try
            frmDorvoRio.PBAvanzamento.Maximum = 100
            frmDorvoRio.PBAvanzamento.Value = 0

            'Svuoto la lista dei file caricati in precedenza.
            FilePLList.Clear()

            'Svuoto griglia
            gridPL.DataSource = Nothing

            FilePLList = strs

            ' Cancelling stops before the next file; the PLs already read are still bound below.
            For Each file In strs
                Try
                    If AnnullaImport Then Exit For
                    ' Only files whose name without extension starts with PL, in any case, are
                    ' parsed; for example pl0012.txt is read and LS0012.txt is skipped.
                    If IO.Path.GetFileNameWithoutExtension(file).ToUpper().StartsWith("PL") Then
                        'Qui carica i files (di nuovo metodo dello storage)

                        retList = PLmng.CaricaDatiDaFile(file)
                        My.Application.DoEvents()
                        ' numFileCaricati grows by one per file read. Math.Min keeps the bar within
                        ' Maximum.
                        numFileCaricati += 1
                        retlistComplete.AddRange(retList)
                        retList = Nothing
                        If numFileCaricati < 0 Then numFileCaricati = 0
                        ' Example with 3 files: after the first, 100 / 3 = 33.3 gives 33, after
                        ' the second 66.7 gives 67, and after the third 100.
                        If numFiles > 0 Then perc = CInt((numFileCaricati * 100) / numFiles)

                        frmDorvoRio.PBAvanzamento.Maximum = 100
                        frmDorvoRio.PBAvanzamento.Value = Math.Min(perc, frmDorvoRio.PBAvanzamento.Maximum)
                        My.Application.DoEvents()

                    End If
                Catch ex As Exception
                    ' A failure in one file is recorded and the loop goes on with the next, so the
                    ' other files still appear.
                    err = True
                End Try
                GC.Collect()
            Next
            gridPL.DataSource = retlistComplete
            retList = Nothing

            gridPL.Refresh()

            ' Selects the first row when anything was loaded; the label counts only data rows, not
            ' group rows.
            If gridPL.GetRows.Length > 0 Then gridPL.Row = 0
            LblNrPL.Text = "N. PackingList: " + gridPL.GetDataRows.Length.ToString

            frmDorvoRio.PBAvanzamento.Value = 0
            Return Not err

        Catch ex As Exception
            MyLog.SystemError("viewPL", "Errore in CaricaListaPL ", ex)
            ' The user-log message adds the inner exception's message in parentheses when there is
            ' one.
            MyLog.UserError("viewPL", "Errore in lettura lista Packing List: " & ex.Message & If(ex.InnerException Is Nothing, "", " (" & ex.InnerException.Message & ")"), Nothing)
            Return False
        Finally
            file = Nothing
            strs = Nothing
            GC.Collect()
        End Try

    End Function

    ''' <summary>
    ''' Deletes packing list files chosen in a file dialog, after a yes/no confirmation for each,
    ''' removing their rows from the grid and the matching LS file.
    ''' </summary>
    Private Sub CancellaFilePL()

        Dim selezionatiDaCanc As New Generic.List(Of String)

        Dim ofile As New OpenFileDialog
        Dim File As String = Nothing
        Dim fileDelProdotti As String = Nothing

        Try

            selezionatiDaCanc.Clear()
            ofile.InitialDirectory = Application.StartupPath & "\WorkingDir\PackingList"
            ofile.Multiselect = True
            ofile.Filter = "Files PackingList|PL*.*"
            ofile.Filter += "|All files (*.*)|*.*"
            ofile.FilterIndex = 1
            ofile.RestoreDirectory = True
            ofile.Title = "Seleziona file da cancellare"
            If ofile.ShowDialog() = DialogResult.OK Then

                cmdViewManager.TopRebar.Enabled = False
                frmDorvoRio.Ribbon1.Enabled = False
                btnEsci.Enabled = False
                btnImpostaStampa.Enabled = False
                btnStampa.Enabled = False
                cmdViewManager.Commands("Esci").Enabled = Janus.Windows.UI.InheritableBoolean.False
                cmdViewManager.Commands("ImpostaStampa").Enabled = Janus.Windows.UI.InheritableBoolean.False
                cmdViewManager.Commands("Stampa").Enabled = Janus.Windows.UI.InheritableBoolean.False
                AnnullaImport = False
                ' Deletion cannot be cancelled, so Annulla stays disabled here, unlike in LeggiPL.
                btnAnnulla.Enabled = False
                cmdViewManager.Commands("Annulla").Enabled = Janus.Windows.UI.InheritableBoolean.False

                Me.Cursor = Cursors.WaitCursor   ' Show the wait cursor

                Dim arr() As String = ofile.FileNames
                If Not arr Is Nothing Then
                    For Each nome As String In arr
                        selezionatiDaCanc.Add(nome)
                    Next
                End If

                For Each File In selezionatiDaCanc

                    ' The message always shows the name with .txt, whatever extension the chosen
                    ' file has.
                    If frmMsgBox.MostraMessaggio("Sei sicuro di voler cancellare il file '" & IO.Path.GetFileNameWithoutExtension(File) & ".txt'?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then

                        Dim rowsDaCanc As Janus.Windows.GridEX.GridEXRow() = gridPL.GetDataRows()
                        For Each row As Janus.Windows.GridEX.GridEXRow In rowsDaCanc
                            ' A grid row is removed when its FilePL cell equals the full path
                            ' picked in the dialog, so the row must have been loaded from that
                            ' exact path.
                            If row.Cells("FilePL").Value.ToString = File Then
                                row.Delete()
                                LblNrPL.Text = "N. PackingList: " + gridPL.GetDataRows.Length.ToString
                            End If
                            My.Application.DoEvents()
                        Next

                        System.IO.File.Delete(File)
                        System.Threading.Thread.Sleep(50)

                        ' Companion file name: the upper-cased base name with every PL replaced by
                        ' LS, in the same folder with the same extension; C:\Dir\pl001.txt gives
                        ' C:\Dir\LS001.txt.
                        fileDelProdotti = IO.Path.GetDirectoryName(File) & "\" & IO.Path.GetFileNameWithoutExtension(File).ToUpper.Replace("PL", "LS") & IO.Path.GetExtension(File)
                        If System.IO.File.Exists(fileDelProdotti) Then System.IO.File.Delete(fileDelProdotti)
                        System.Threading.Thread.Sleep(50)
                    End If
                    My.Application.DoEvents()
                Next
            End If
            If gridPL.GetRows.Length = 0 Then
                LblNrPL.Text = "N. PackingList: "
            End If
        Catch ex As Exception
            ' The error is wrapped and rethrown to the caller; the Finally block still re-enables
            ' the controls.
            Throw New Exception("Eccezione nella cancellazione dei file PL", ex)
        Finally
            cmdViewManager.TopRebar.Enabled = True
            frmDorvoRio.Ribbon1.Enabled = True
            btnEsci.Enabled = True
            btnImpostaStampa.Enabled = True
            btnStampa.Enabled = True
            cmdViewManager.Commands("Esci").Enabled = Janus.Windows.UI.InheritableBoolean.True
            cmdViewManager.Commands("ImpostaStampa").Enabled = Janus.Windows.UI.InheritableBoolean.True
            cmdViewManager.Commands("Stampa").Enabled = Janus.Windows.UI.InheritableBoolean.True
            Me.Cursor = Cursors.Default ' reset the cursor
        End Try

    End Sub

    ''' <summary>
    ''' Returns True when every season in StagioniAnagrafica starts with C or occurs in
    ''' stagioniCorrenti joined by spaces; with {P24, A24}, the text is "P24 A24", so A24 and C5
    ''' pass and X1 makes the result False.
    ''' </summary>
    Private Function ValutaStagioneCorrente(ByVal PLsel As Manager.PL) As Boolean
        For Each annoStag As String In PLsel.StagioniAnagrafica
            If Not (annoStag.Substring(0, 1) = "C" OrElse _
                Join(stagioniCorrenti.ToArray, " ").Contains(annoStag) _
                ) Then
                Return False
            End If
        Next
        ' A PL with no seasons listed counts as current.
        Return True
    End Function

#Region " FMmng "

    Private Sub fm_OperazioneCompletata() Handles FMmng.OperazioneCompletata
        frmDorvoRio.PBAvanzamento.Value = 0
    End Sub

    ''' <summary>
    ''' Converts the manager's progress to a percentage; 5 of 8 gives 62.5, which CInt rounds to 62,
    ''' and a Totale of 0 leaves the bar at 0.
    ''' </summary>
    Private Sub fm_OperazioneInCorso(ByVal Avanzamento As Integer, ByVal Totale As Integer) Handles FMmng.OperazioneInCorso
        If Avanzamento < 0 Then Avanzamento = 0
        Dim perc As Integer
        If Totale > 0 Then perc = CInt((Avanzamento * 100) / Totale)

        frmDorvoRio.PBAvanzamento.Maximum = 100
        frmDorvoRio.PBAvanzamento.Value = Math.Min(perc, frmDorvoRio.PBAvanzamento.Maximum)
        My.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The log grid on the host form is reloaded so the new errors are visible without reopening
    ''' it.
    ''' </summary>
    Private Sub PLmng_LetturaCompletataConErrori() Handles PLmng.LetturaCompletataConErrori

        My.Application.DoEvents()
        frmDorvoRio.GridEXLog.DataSource = frmDorvoRio.CaricaLog()
        frmDorvoRio.GridEXLog.Refresh()

    End Sub

    Private Sub PLmng_LetturaCompletataConWarning() Handles PLmng.LetturaCompletataConWarning

        My.Application.DoEvents()
        frmDorvoRio.GridEXLog.DataSource = frmDorvoRio.CaricaLog()
        frmDorvoRio.GridEXLog.Refresh()

    End Sub

#End Region

#End Region

#Region " event handlers "

    ''' <summary>
    ''' Data is not read here; the handler added at the end defers grid setup and the first read
    ''' until the host reports the view loaded.
    ''' </summary>
    Private Sub viewPL_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        stagioneCorrente = CFGManager.StagioneCorrente

        'Imposto Titololo pannello
        uiPanelProva.Text = "Visualizzazione Packing List"

        'Imposto Default Print Page Setup
        Try
            PageSetupDialog1.PageSettings.Margins.Bottom = 50
            PageSetupDialog1.PageSettings.Margins.Top = 100
            PageSetupDialog1.PageSettings.Margins.Left = 50
            PageSetupDialog1.PageSettings.Margins.Right = 50
            PageSetupDialog1.PageSettings.Landscape = False
        Catch ex As Exception

        End Try

        AddHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata


    End Sub

    ''' <summary>
    ''' Routes toolbar command keys to the same methods the buttons use; unknown keys are ignored.
    ''' </summary>
    Private Sub cmdViewManager_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick
        Select Case e.Command.Key
            Case "LeggiTutto"
                LeggiPL(False)
            Case "LeggiFile"
                LeggiPL(True)
            Case "CancellaFile"
                CancellaFilePL()
            Case "ImpostaStampa"
                ImpostaPaginaStampa()
            Case "Stampa"
                Stampa()
            Case "Annulla"
                AnnullaImportazione()
            Case "Esci"
                Uscita()
        End Select
    End Sub

    Private Sub btnEsci_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEsci.Click
        Uscita()
    End Sub

    Private Sub Uscita()
        frmDorvoRio.objCurrentView.UnloadObjectView()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAnnulla.Click
        AnnullaImportazione()
    End Sub

    ''' <summary>
    ''' Supplies the child rows of each root row from the bound PL's Righe list; any exception is
    ''' swallowed, so that row shows no children.
    ''' </summary>
    Private Sub gridPL_GetChildList(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.GetChildListEventArgs) Handles gridPL.GetChildList
        Try
            If e.ParentRow.Table Is gridPL.RootTable Then
                e.ChildList = CType(e.ParentRow.DataRow, Manager.PL).Righe
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' For each root record, fills DescNegozio from the shop registry; for an unknown shop it may
    ''' ask, while the grid loads, whether to create the shop from the row's address cells.
    ''' </summary>
    Private Sub gridPL_LoadingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gridPL.LoadingRow
        If e.Row.Table Is gridPL.RootTable AndAlso e.Row.RowType = Janus.Windows.GridEX.RowType.Record Then
            Dim negID As String = e.Row.Cells("Negozio").Value.ToString
            Dim neg As Manager.NegoziManager.Negozio = NGMng.leggiNegozio(negID)
            If Not neg Is Nothing Then
                e.Row.Cells("DescNegozio").Value = neg.Descrizione
            ElseIf Not NuovoNegozio = negID AndAlso frmMsgBox.MostraMessaggio("Negozio " & negID & " non definito." & vbNewLine & "Inserirlo in anagrafica?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, Nothing, Nothing) Then
                Dim nomeNegozio As String = frmDorvoRio.GeneraNegozio(negID, _
                        0, _
                        e.Row.Cells("RagioneSociale").Value.ToString, _
                        e.Row.Cells("Indirizzo").Value.ToString, _
                        e.Row.Cells("Citta").Value.ToString, _
                        e.Row.Cells("CAP").Value.ToString, _
                        e.Row.Cells("Provincia").Value.ToString, _
                        "")
                ' DescNegozio is only set when GeneraNegozio returns a name; Nothing leaves the
                ' cell unchanged.
                If Not nomeNegozio Is Nothing Then e.Row.Cells("DescNegozio").Value = nomeNegozio
                neg = Nothing
                NuovoNegozio = Nothing
            Else
                ' Non si vuole inserire perché è già in anagrafica, con stessa ID e altro nome, o semplicemente non si vuole inserire. 		
                NuovoNegozio = negID
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every call first resets the margins to 50 and landscape, so the dialog always opens from
    ''' these values rather than the user's last choice.
    ''' </summary>
    Private Sub ImpostaPaginaStampa()
        PageSetupDialog1.PageSettings.Margins.Bottom = 50
        PageSetupDialog1.PageSettings.Margins.Top = 50
        PageSetupDialog1.PageSettings.Margins.Left = 50
        PageSetupDialog1.PageSettings.Margins.Right = 50
        PageSetupDialog1.PageSettings.Landscape = True

        PageSetupDialog1.ShowDialog(frmDorvoRio)
    End Sub

    Private Sub Stampa()

        Me.Cursor = Cursors.WaitCursor   ' Show the wait cursor
        GridEXPrintDocument1.DocumentName = "Stampa Packing List"

        GridEXPrintDocument1.PrintCellBackground = False
        GridEXPrintDocument1.DefaultPageSettings = PageSetupDialog1.PageSettings

        ' Header and footer distances are half the margins, by integer division; a top margin of
        ' 50 gives 25, and the title is printed only when this is at least 10, so a top margin of
        ' 19 or less gives no title.
        GridEXPrintDocument1.HeaderDistance = PageSetupDialog1.PageSettings.Margins.Top \ 2
        GridEXPrintDocument1.FooterDistance = PageSetupDialog1.PageSettings.Margins.Bottom \ 2
        If GridEXPrintDocument1.HeaderDistance >= 10 Then
            GridEXPrintDocument1.PageHeaderCenter = "Stampa Packing List"
        End If

        ' The preview window takes the size and position of the host form.
        PrintPreviewDialog1.Width = frmDorvoRio.Width
        PrintPreviewDialog1.Height = frmDorvoRio.Height
        PrintPreviewDialog1.Top = frmDorvoRio.Top
        PrintPreviewDialog1.Left = frmDorvoRio.Left
        PrintPreviewDialog1.ShowDialog(frmDorvoRio)

        Me.Cursor = Cursors.Default ' reset the cursor
    End Sub

    Private Sub btnImpostaStampa_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnImpostaStampa.Click
        ImpostaPaginaStampa()
    End Sub

    Private Sub btnStampa_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnStampa.Click
        Stampa()
    End Sub

#Region " expand/collapse righe "

    Private Sub gridPL_RowCollapsed(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowActionEventArgs) Handles gridPL.RowCollapsed
        Try
            ' Applies only to rows of the first child table: a grouped row collapses its whole
            ' group, an ungrouped one collapses every sibling under the same parent.
            If e.Row.Table Is gridPL.RootTable.ChildTables(0) Then
                If Not e.Row.Group Is Nothing Then
                    e.Row.Group.Collapse()
                Else
                    For Each myRow As Janus.Windows.GridEX.GridEXRow In e.Row.Parent.GetChildRows
                        myRow.Expanded = False
                    Next
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub gridPL_RowExpanded(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowActionEventArgs) Handles gridPL.RowExpanded
        Try
            ' Same rule as RowCollapsed: expanding one child row expands its group or all its
            ' sibling rows.
            If e.Row.Table Is gridPL.RootTable.ChildTables(0) Then
                If Not e.Row.Group Is Nothing Then
                    e.Row.Group.Expand()
                Else
                    For Each myRow As Janus.Windows.GridEX.GridEXRow In e.Row.Parent.GetChildRows
                        myRow.Expanded = True
                    Next
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnCollapse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCollapse.Click

        ' Show the wait cursor
        Cursor.Current = Cursors.WaitCursor

        ' Records are collapsed before groups here, while expansion runs in the opposite order.
        gridPL.CollapseRecords()
        gridPL.CollapseGroups()

        ' Restore the cursor
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub btnExpand_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExpand.Click

        ' Show the wait cursor
        Cursor.Current = Cursors.WaitCursor

        gridPL.ExpandGroups()
        gridPL.ExpandRecords()

        ' Restore the cursor
        Cursor.Current = Cursors.Default

    End Sub

#End Region

#End Region

    Private Sub btnEsporta_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    ''' <summary>
    ''' Writes the whole grid, including collapsed rows, headers and formatting, to the chosen file
    ''' as a sheet named PackingList.
    ''' </summary>
    Private Sub Esporta()
        Dim f As New SaveFileDialog
        Dim nomeFile As String
        f.AddExtension = True
        f.Filter = "(Excel file)|*.xls"
        f.DefaultExt = "xls"
        f.RestoreDirectory = True
        If f.ShowDialog(Me) = DialogResult.OK Then

            nomeFile = f.FileName
            If nomeFile <> "" Then

                Dim strm As New IO.FileStream(nomeFile, IO.FileMode.Create)

                GridEXExporter1.SheetName = "PackingList"
                GridEXExporter1.GridEX = gridPL
                GridEXExporter1.ExportMode = Janus.Windows.GridEX.ExportMode.AllRows
                GridEXExporter1.IncludeCollapsedRows = True
                GridEXExporter1.IncludeHeaders = True 'Want headers?
                GridEXExporter1.IncludeFormatStyle = True
                GridEXExporter1.Export(strm)

                ' The stream is closed before the confirmation message, so the file is complete
                ' when the user sees it.
                strm.Dispose()
                frmMsgBox.MostraMessaggio("Esportazione avvenuta.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Else
                frmMsgBox.MostraMessaggio("Nessun nome inserito.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If

        End If
    End Sub
End Class
