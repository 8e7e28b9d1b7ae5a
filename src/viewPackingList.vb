Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common

''' <summary>
''' Loads the packing lists received (PL files in the source folder): Leggi reads them through
''' PLManager, Importa saves each one (items, movements, stock) and files away the files whose
''' packing lists were all saved.
''' </summary>
Public Class viewPackingList

    ''' <summary>
    ''' Lists held: LeggiPL refills it, ImportaPL replaces it with those not imported, Visualizza
    ''' shows it.
    ''' </summary>
    Private PLmng As New PLManager
    Private mPL As New List(Of PL)

    Private Sub viewPackingList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        ' mPL is empty here, so the grid first shows only its columns; files are read on Leggi.
        Visualizza()
    End Sub

    Private Sub Visualizza()
        ' Rebuilt from mPL on each call, so the grid and the count label match the list; the File
        ' column shows the name without its folder.
        Dim dt As New DataTable("PackingList")
        dt.Columns.Add("NumeroDDT", GetType(String))
        dt.Columns.Add("Data", GetType(Date))
        dt.Columns.Add("Negozio", GetType(String))
        dt.Columns.Add("File", GetType(String))
        For Each p As PL In mPL
            dt.Rows.Add(p.NumeroDDT, p.DataPL, p.Negozio, IO.Path.GetFileName(p.FilePL))
        Next
        grdPL.DataSource = dt
        grdPL.RetrieveStructure()
        lblNrPL.Text = "N. PackingList: " & mPL.Count
    End Sub

    Private Sub LeggiPL()
        ' tempo marks the start so that only the errors logged during this read are shown at the
        ' end.
        Dim tempo As Date = Now
        Try
            Cursor.Current = Cursors.WaitCursor
            ' Cleared first so reading twice does not list the same packing lists twice.
            mPL.Clear()
            Dim fm As New FilesManager(CFGManager.FilesSrcPath, CFGManager.FTPPath)
            For Each file As String In fm.getFiles(FilesManager.TipoFile.PackingList)
                ' Only names starting with PL in any case pass: pl_001.txt is read, XPL001.txt is
                ' skipped.
                If Not IO.Path.GetFileNameWithoutExtension(file).ToUpper.StartsWith("PL") Then Continue For
                ' Errors are caught per file, so one unreadable file is logged and skipped while
                ' the rest are still read.
                Try
                    Dim lista As List(Of PL) = PLmng.CaricaDatiDaFile(file)
                    If lista IsNot Nothing Then mPL.AddRange(lista)
                Catch ex As Exception
                    MyLog.UserError("viewPackingList", "Errore nella lettura del file " & file & ": " & ex.Message, Nothing)
                End Try
            Next
        Catch ex As Exception
            ' Catches errors outside the per-file block, such as from getFiles; lists already read
            ' stay in mPL.
            MyLog.SystemError("viewPackingList", "Errore nella lettura dei file PackingList", ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try
        Visualizza()
        If Not frmDorvoRio.VisualizzaLogUtente(tempo, "ERRORI IN LETTURA FILE PACKING LIST", "PL") AndAlso mPL.Count = 0 Then
            frmMsgBox.MostraMessaggio("Nessun file PackingList da caricare.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        End If
    End Sub

    ''' <summary>
    ''' Saves every packing list read, as viewCreaPL saves the one it builds; a file is archived
    ''' only when all its packing lists were saved, the others stay to be read again.
    ''' </summary>
    Private Sub ImportaPL()
        If mPL.Count = 0 Then
            frmMsgBox.MostraMessaggio("Nessuna PackingList da importare.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Return
        End If
        Dim tempo As Date = Now
        Dim fm As New FilesManager(CFGManager.FilesSrcPath, CFGManager.FTPPath)
        ' Collects every list whose save threw or ended in a state other than OK; it becomes mPL
        ' at the end.
        Dim nonImportate As New List(Of PL)
        Try
            Cursor.Current = Cursors.WaitCursor
            For Each pl As PL In mPL
                Try
                    pl.Salva(False, Now, False)
                    If pl.StatoSalvataggio <> PLManager.statoImportPL.OK.ToString() Then
                        MyLog.UserError("viewPackingList", "PackingList DDT " & pl.NumeroDDT & " non importata: " & pl.StatoSalvataggio, Nothing)
                        nonImportate.Add(pl)
                    ElseIf CFGManager.AbilitaStampeBarcode Then
                        ' The answer does not decide whether StampaBarcodePL runs: it is called
                        ' for yes and no alike, with the answer as its third argument.
                        Dim stampa As Boolean = frmMsgBox.MostraMessaggio("Vuoi Stampare le etichette per la Packing List " & vbCrLf & "n. DTT " & pl.NumeroDDT & "  ?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No)
                        Try
                            PLManager.StampaBarcodePL(pl.IDPLT, pl.NumeroDDT, stampa, pl.Negozio, pl.DataPL)
                        Catch ex As Exception
                            ' A printing error is only logged; the list still counts as imported
                            ' and its file can still be archived.
                            MyLog.SystemError("viewPackingList", "Errore nella stampa dei barcode. Riprovare dallo storico Packing List", ex)
                        End Try
                    End If
                Catch ex As Exception
                    MyLog.UserError("viewPackingList", "PackingList DDT " & pl.NumeroDDT & " non importata: " & ex.Message, Nothing)
                    nonImportate.Add(pl)
                End Try
            Next

            ' A file is archived only if none of its lists failed; a file with three lists and one
            ' failure stays to be read again.
            For Each gruppo In mPL.GroupBy(Function(p) p.FilePL)
                If gruppo.Any(Function(p) nonImportate.Contains(p)) Then Continue For
                Dim stagioni As List(Of String) = gruppo.SelectMany(Function(p) p.StagioniAnagrafica).Distinct.ToList
                ' Takes the two characters after the first from each season code of at least three
                ' characters, so A24 gives 24 and shorter codes are dropped.
                Dim anni As List(Of String) = stagioni.Where(Function(s) s.Length >= 3).Select(Function(s) s.Substring(1, 2)).Distinct.ToList
                ' Not inside the per-list Try: an error here leaves after the Finally, before mPL
                ' is replaced.
                fm.catalogaPL(gruppo.Key, gruppo.First.FileLS, Join(stagioni.ToArray, " "), anni, True)
            Next
        Finally
            Cursor.Current = Cursors.Default
        End Try
        ' Keeps only the lists not imported, so the grid shows them and a new Importa retries
        ' them.
        mPL = nonImportate
        Visualizza()
        If Not frmDorvoRio.VisualizzaLogUtente(tempo, "ERRORI IN IMPORTAZIONE PACKING LIST", "PL") Then
            frmMsgBox.MostraMessaggio("Importazione PackingList completata.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        End If
    End Sub

    Private Sub Uscita()
        frmDorvoRio.objCurrentView.UnloadObjectView()
    End Sub

    Private Sub btnLeggi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeggi.Click
        LeggiPL()
    End Sub

    Private Sub btnImporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImporta.Click
        ImportaPL()
    End Sub

    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        Uscita()
    End Sub

    Private Sub cmdViewManager_CommandClick(ByVal sender As System.Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick
        ' Command-bar keys run the same actions as the three buttons.
        Select Case e.Command.Key
            Case "Leggi"
                LeggiPL()
            Case "Importa"
                ImportaPL()
            Case "Esci"
                Uscita()
        End Select
    End Sub

End Class
