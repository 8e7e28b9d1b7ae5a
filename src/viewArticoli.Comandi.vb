' Handles the user events of the article list view: the season filter, the state and anomaly
' options, the sketch preview, the code search box and the command bar. Every command reaches
' cmdViewMain_CommandClick, whether it comes from the bar, a double click or Enter on a row, or
' the export button, and that handler dispatches on the command key. Most helpers start with
' ArticoloSelezionato, which loads mArticolo from the current row, and end with VisualizzaDati,
' which reloads the list and is passed the article id where one is known. The init flag keeps
' handlers from reloading before the view is set up. mStatoArticolo and strAnomalieArticolo carry
' the chosen options between handlers.
Imports System.Data.Common
Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common

Partial Public Class viewArticoli
    Inherits viewBase

#Region "Variabili"
#End Region

    ''' <summary>
    ''' Shared handler for both season boxes, which exclude each other: ticking one clears the
    ''' other. Clearing the other box raises this handler again, so filtraStagione can run twice for
    ''' one click. Year and season stay enabled while either box is ticked, but only
    ''' chkFiltraStagione decides in filtraStagione whether the filter is written.
    ''' </summary>
    Private Sub chkFiltraStagione_CheckedChanged(sender As Object, e As EventArgs) Handles chkFiltraStagione.CheckedChanged, chkStagioneTgCl.CheckedChanged
        edAnnoStagione.Enabled = chkFiltraStagione.Checked Or chkStagioneTgCl.Checked
        cmbStagioneCorrente.Enabled = edAnnoStagione.Enabled

        ' The sender's name tells which box changed. The re-entered call sees the cleared box
        ' unchecked, so it clears nothing further and the two handlers cannot bounce.
        If CType(sender, Janus.Windows.EditControls.UICheckBox).Name = "chkStagioneTgCl" AndAlso chkStagioneTgCl.Checked Then
            chkFiltraStagione.Checked = False
        End If

        If CType(sender, Janus.Windows.EditControls.UICheckBox).Name = "chkFiltraStagione" AndAlso chkFiltraStagione.Checked Then
            chkStagioneTgCl.Checked = False
        End If

        filtraStagione()
    End Sub
    ''' <summary>
    ''' Reloads the list first, so the season filter applies to fresh data. Does nothing before init
    ''' or when seasons are disabled in the configuration.
    ''' </summary>
    Private Sub filtraStagione()
        If init AndAlso CFGManager.DisabilitaStagione = False Then
            VisualizzaDati(Nothing, Nothing)

            Try
                If chkFiltraStagione.CheckState = CheckState.Checked Then
                    Dim stagioneFilter As String
                    ' Example: year 2024 with a season value starting with P gives "24" & "P" =
                    ' "24P". The value "CC" maps to the fixed "CCC" instead. With BeginsWith,
                    ' every collection starting with that code matches. A year shorter than four
                    ' characters makes Substring throw, and the Catch below handles it.
                    If cmbStagioneCorrente.SelectedValue.ToString.ToUpper = "CC" Then
                        stagioneFilter = "CCC"
                    Else
                        stagioneFilter = edAnnoStagione.Value.ToString.Substring(2, 2) & cmbStagioneCorrente.SelectedValue.ToString.Substring(0, 1)
                    End If

                    ' WhenValueChanges makes the value written by SetValue filter at once. OnExit
                    ' is restored afterwards, and in the Catch, so filters the user types apply on
                    ' leaving the filter row.
                    grdArticoli.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
                    grdArticoli.FilterRow.Cells("Collezione").Column.FilterRowComparison = Janus.Windows.GridEX.ConditionOperator.BeginsWith
                    ' SetValue writes into the current row, so the filter row must be made current
                    ' first.
                    grdArticoli.Row = grdArticoli.FilterRow.Position
                    grdArticoli.SetValue("Collezione", stagioneFilter)

                    ' Commits the filter value so the count below reflects the filtered rows.
                    grdArticoli.UpdateData()
                    grdArticoli.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.OnExit

                    ' GetDataRows counts only the rows left after filtering.
                    lblNrArticoli.Text = "(" & grdArticoli.GetDataRows.Length & " articoli)"
                Else
                    grdArticoli.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
                    grdArticoli.Row = grdArticoli.FilterRow.Position
                    ' Clearing the Collezione cell removes the season filter. The BeginsWith
                    ' comparison stays set on the column.
                    grdArticoli.SetValue("Collezione", Nothing)
                    grdArticoli.UpdateData()
                    grdArticoli.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.OnExit
                End If

                grdArticoli.Refresh()
            Catch ex As Exception
                ' Puts the update mode back even when the filter fails half way. The error is only
                ' logged, so the user sees the unfiltered or partly filtered list.
                grdArticoli.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.OnExit
                MyLog.SystemError("viewArticoli", "Errore nel filtro stagione", ex)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Before init, changes come from setting up the view and must not trigger a reload.
    ''' </summary>
    Private Sub edAnnoStagione_ValueChanged(sender As Object, e As EventArgs) Handles edAnnoStagione.ValueChanged
        If init Then
            filtraStagione()
        End If
    End Sub

    ''' <summary>
    ''' Same guard as for the year field.
    ''' </summary>
    Private Sub cmbStagioneCorrente_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbStagioneCorrente.SelectedValueChanged
        If init Then
            filtraStagione()
        End If
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click

    End Sub

    ''' <summary>
    ''' Opens the sketch shown, with the program the system associates with its file type.
    ''' </summary>
    Private Sub PictureBox1_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox1.DoubleClick
        ' SelectionChanged sets ImageLocation only to a file that exists and otherwise to Nothing,
        ' so a double click on an empty box does nothing.
        If PictureBox1.ImageLocation IsNot Nothing Then Process.Start(PictureBox1.ImageLocation)
    End Sub

    ''' <summary>
    ''' Shows the sketch of the selected article, the file PathFileFigurini + article code +
    ''' EstensioneFileFigurini as in the reports, or nothing when it does not exist.
    ''' </summary>
    Private Sub grdArticoli_SelectionChanged(sender As Object, e As EventArgs) Handles grdArticoli.SelectionChanged
        Dim fileFigurino As String = ""
        ' Group, filter and new rows have no article code, so only record rows build a file name.
        If grdArticoli.GetRow IsNot Nothing AndAlso grdArticoli.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then
            fileFigurino = CFGManager.PathFileFigurini & CStr(grdArticoli.GetValue("Articolo")) & CFGManager.EstensioneFileFigurini
        End If
        ' File.Exists returns False for the empty default, so a non-record row clears the image.
        ' The same happens when the article has no sketch.
        PictureBox1.ImageLocation = If(IO.File.Exists(fileFigurino), fileFigurino, Nothing)
    End Sub

    Private Sub grdArticoli_FilterApplied(sender As Object, e As EventArgs) Handles grdArticoli.FilterApplied
        ' Keeps the count right after every filter change, including ones the user types in the
        ' filter row.
        lblNrArticoli.Text = "(" & grdArticoli.GetDataRows.Length & " articoli)"
    End Sub

    Private Sub grdArticoli_RowDoubleClick(sender As Object, e As Janus.Windows.GridEX.RowActionEventArgs) Handles grdArticoli.RowDoubleClick
        ' Sends the edit command through the command handler, so a double click gets the same
        ' selection check and error handling. The command passed must carry the key "Modifica" for
        ' the Select Case to act.
        cmdViewMain_CommandClick(sender, New Janus.Windows.UI.CommandBars.CommandEventArgs(Modifica))
    End Sub

    ''' <summary>
    ''' Enter on an article opens it, as a double click does.
    ''' </summary>
    Private Sub grdArticoli_KeyDown(sender As Object, e As KeyEventArgs) Handles grdArticoli.KeyDown
        If e.KeyCode = Keys.Enter AndAlso grdArticoli.GetRow IsNot Nothing AndAlso grdArticoli.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then
            ' Marking the key handled stops the grid from also acting on Enter.
            e.Handled = True
            cmdViewMain_CommandClick(sender, New Janus.Windows.UI.CommandBars.CommandEventArgs(Modifica))
        End If
    End Sub

    Private Sub grdArticoli_GetChildList(sender As Object, e As Janus.Windows.GridEX.GetChildListEventArgs) Handles grdArticoli.GetChildList

    End Sub

    Private Sub UiButton1_Click(sender As Object, e As EventArgs) Handles UiButton1.Click
        ' Routes export through the command handler so its errors are logged and shown.
        cmdViewMain_CommandClick(sender, New Janus.Windows.UI.CommandBars.CommandEventArgs(cmdEsporta))
    End Sub

    Private Sub btnEsci_Click(sender As Object, e As EventArgs) Handles btnEsci.Click
        ' Closes the view through the main form's current view, as the Esci command does.
        frmDorvoRio.objCurrentView.UnloadObjectView()
    End Sub

    ''' <summary>
    ''' The list shows the articles in the state chosen; like the season filter, it is reloaded
    ''' only once the view is set up.
    ''' </summary>
    Private Sub optArt_CheckedChanged(sender As Object, e As EventArgs) Handles optArtAttivi.CheckedChanged, optArtDisabilitati.CheckedChanged, optArtEliminati.CheckedChanged
        ' CheckedChanged fires for the button being cleared as well as the one being set. Only the
        ' set one goes on, so each switch reloads the list once.
        If Not CType(sender, Janus.Windows.EditControls.UIRadioButton).Checked Then Exit Sub
        If optArtAttivi.Checked Then
            ' The same state is passed to Articolo in ArticoloSelezionato, so commands read the
            ' article in the state the list shows.
            mStatoArticolo = Manager.ArticoliManager.Articolo.StatoArticolo.Visibile
        ElseIf optArtDisabilitati.Checked Then
            mStatoArticolo = Manager.ArticoliManager.Articolo.StatoArticolo.Invisibile
        Else
            mStatoArticolo = Manager.ArticoliManager.Articolo.StatoArticolo.Eliminato
        End If
        If init Then VisualizzaDati(Nothing, Nothing)
    End Sub

    Private Sub chkConAnomalie_CheckedChanged(sender As Object, e As EventArgs) Handles chkConAnomalie.CheckedChanged
        ' The anomaly filter text comes from strAnomalieArticolo, which the Anomalie command sets.
        If init Then VisualizzaDati(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' The commands of the view's bar and of their keys, by UICommand.Key (the bar copies share
    ''' the keys); the grid's double click and the export button land here too.
    ''' </summary>
    Private Sub cmdViewMain_CommandClick(sender As Object, e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewMain.CommandClick
        ' An exception in any command is logged with its key and shown to the user. The helpers
        ' below therefore have no Try of their own, except StampaModifichePrezziPerNegozio.
        Try
            Select Case e.Command.Key
                Case "Esci"
                    frmDorvoRio.objCurrentView.UnloadObjectView()
                Case "Nuovo"
                    NuovoArticolo(Nothing)
                Case "Copia"
                    ' Copia passes the selected id so the new-article form starts prefilled from
                    ' it.
                    If ArticoloSelezionato() Then NuovoArticolo(mArticolo.IdArticolo)
                Case "Modifica"
                    If ArticoloSelezionato() Then
                        ' The Using block disposes the dialog. The list is reloaded, with the
                        ' article's id, only when the user confirms.
                        Using f As New frmModificaArticolo(mArticolo)
                            If f.ShowDialog(Me) = DialogResult.OK Then VisualizzaDati(mArticolo.IdArticolo, Nothing)
                        End Using
                    End If
                Case "cmdCancella"
                    CancellaArticolo()
                Case "Figli"
                    If ArticoloSelezionato() Then
                        Using f As New frmGestioneFigli(mArticolo.IdArticolo, CFGManager.TipoGestioneArticolo)
                            f.ShowDialog(Me)
                        End Using
                        ' Reloads however the dialog closed.
                        VisualizzaDati(mArticolo.IdArticolo, Nothing)
                    End If
                Case "LockArticolo", "StatoArticolo", "StatoPrezzo"
                    CambiaStato(e.Command.Key)
                Case "Anomalie"
                    ' The first time strAnomalieArticolo is still Nothing, so the dialog gets an
                    ' empty filter.
                    Using f As New frmFiltriAnomalieArticoli(If(strAnomalieArticolo, ""))
                        If f.ShowDialog(Me) = DialogResult.OK Then
                            strAnomalieArticolo = f.Filtro
                            ' Ticking the box reloads the list; when it is ticked already, the list is reloaded here.
                            If chkConAnomalie.Checked Then VisualizzaDati(Nothing, Nothing) Else chkConAnomalie.Checked = True
                        End If
                    End Using
                Case "cmdAliquoteIVA"
                    Using f As New frmAliquoteIva
                        f.ShowDialog(Me)
                    End Using
                Case "Definizioni"
                    Using f As New frmDefinizioni(frmDefinizioni.tipoDefinizioni.Articolo)
                        f.ShowDialog(Me)
                    End Using
                Case "cmdEsporta"
                    Esporta()
                Case "cmdImportSketch"
                    ImportaFigurini()
                Case "cmdImportaDaEsterno"
                    ' The dialog's result is not read, and the list is not reloaded here.
                    Using f As New frmSceltaMarchioStagione
                        f.ShowDialog(Me)
                    End Using
                Case "cmdImportArticoli", "cmdImportTabelle"
                    ' Both keys share ImportaDaDB. The flag is True only for the article import.
                    ImportaDaDB(e.Command.Key = "cmdImportArticoli")
                Case "cmdStampaEtichette", "cmdStampaSecondaria"
                    ' Both print keys share StampaEtichette. The flag is True only for the
                    ' secondary label.
                    StampaEtichette(e.Command.Key = "cmdStampaSecondaria")
                Case "cmdStampaModifichePrezzi"
                    StampaModifichePrezziPerNegozio()
            End Select
        Catch ex As Exception
            ' The key in the log tells which command failed.
            MyLog.SystemError("viewArticoli", "Errore nel comando " & e.Command.Key, ex)
            frmMsgBox.MostraMessaggio("Errore: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the article of the current row into mArticolo; False, with a message, when no article
    ''' row is selected.
    ''' </summary>
    Private Function ArticoloSelezionato() As Boolean
        ' Same record check as SelectionChanged, since only record rows carry an IDArticolo.
        If grdArticoli.GetRow Is Nothing OrElse grdArticoli.GetRow.RowType <> Janus.Windows.GridEX.RowType.Record Then
            frmMsgBox.MostraMessaggio("Selezionare un articolo.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Return False
        End If
        ' Each successful call replaces mArticolo with a freshly read article. Commands therefore
        ' act on the row current at that moment, not on an earlier selection.
        mArticolo = New ArticoliManager.Articolo(CStr(grdArticoli.GetValue("IDArticolo")), mStatoArticolo)
        Return True
    End Function

    ''' <summary>
    ''' New article, empty or (Copia) prefilled from the given one; the list shows it once saved.
    ''' </summary>
    Private Sub NuovoArticolo(ByVal IDArticoloDaCopiare As String)
        Using f As New frmNuovoArticolo(IDArticoloDaCopiare)
            ' ArticoloModificato supplies the id of the saved article, so VisualizzaDati gets the
            ' new article's id and not the source one.
            If f.ShowDialog(Me) = DialogResult.OK Then VisualizzaDati(f.ArticoloModificato.IdArticolo, Nothing)
        End Using
    End Sub

    ''' <summary>
    ''' Deletes the selected article after confirmation; ArticoliManager refuses articles with
    ''' documents or inventories.
    ''' </summary>
    Private Sub CancellaArticolo()
        If Not ArticoloSelezionato() Then Exit Sub
        ' The confirmation defaults to No here, while the other confirmations default to Yes. The
        ' text names code, size and colour.
        If frmMsgBox.MostraMessaggio("Cancellare definitivamente l'articolo " & mArticolo.Articolo & " " & mArticolo.Taglia & " " & mArticolo.Colore & " ?",
                                     frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
            ' An exception from cancellaArticolo skips the reload and reaches the command
            ' handler's Catch.
            ArticoliManager.cancellaArticolo(mArticolo.IdArticolo)
            VisualizzaDati(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Switches, after confirmation, the lock of the article (every size and colour), its state
    ''' (active / disabled) or the lock of its price (this size and colour).
    ''' </summary>
    Private Sub CambiaStato(ByVal comando As String)
        If Not ArticoloSelezionato() Then Exit Sub
        Dim domanda As String
        ' The first Select builds the question and the second applies the opposite state. Both key
        ' on comando, and Case Else covers StatoPrezzo. Example: LockArticolo on an Editabile
        ' article asks "Bloccare l'articolo …" and, on Yes, sets Bloccato.
        Select Case comando
            Case "LockArticolo"
                domanda = If(mArticolo.LockArticolo = ArticoliManager.Articolo.StatoLockArticolo.Editabile, "Bloccare", "Sbloccare") & " l'articolo "
            Case "StatoArticolo"
                domanda = If(mArticolo.Stato = ArticoliManager.Articolo.StatoArticolo.Visibile, "Disabilitare", "Riattivare") & " l'articolo "
            Case Else
                domanda = If(mArticolo.StatoPrezzo = ArticoliManager.Articolo.StatoPrezzoArticolo.Aperto, "Bloccare", "Sbloccare") & " il prezzo dell'articolo "
        End Select
        If Not frmMsgBox.MostraMessaggio(domanda & mArticolo.Articolo & " " & mArticolo.Taglia & " " & mArticolo.Colore & " ?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, Nothing, Nothing) Then Exit Sub
        Select Case comando
            Case "LockArticolo"
                mArticolo.SetLockArticolo(If(mArticolo.LockArticolo = ArticoliManager.Articolo.StatoLockArticolo.Editabile, ArticoliManager.Articolo.StatoLockArticolo.Bloccato, ArticoliManager.Articolo.StatoLockArticolo.Editabile))
            Case "StatoArticolo"
                mArticolo.SetStatoArticolo(If(mArticolo.Stato = ArticoliManager.Articolo.StatoArticolo.Visibile, ArticoliManager.Articolo.StatoArticolo.Invisibile, ArticoliManager.Articolo.StatoArticolo.Visibile))
            Case Else
                ' The price lock is set for the size and colour of mArticolo, which are passed
                ' explicitly.
                mArticolo.SetStatoPrezzoArticolo(If(mArticolo.StatoPrezzo = ArticoliManager.Articolo.StatoPrezzoArticolo.Aperto, ArticoliManager.Articolo.StatoPrezzoArticolo.Chiuso, ArticoliManager.Articolo.StatoPrezzoArticolo.Aperto), mArticolo.Taglia, mArticolo.Colore)
        End Select
        ' Reloads with the id so the changed state shows in the list.
        VisualizzaDati(mArticolo.IdArticolo, Nothing)
    End Sub

    ''' <summary>
    ''' Writes the list as shown (filters applied) to an Excel file chosen by the user.
    ''' </summary>
    Private Sub Esporta()
        Using dlg As New SaveFileDialog
            ' The first filter entry offers the .xls extension. DefaultExt with AddExtension
            ' appends it when the user types a bare name.
            dlg.Filter = "Cartella di lavoro di Excel 97-2003 (*.xls)|*.xls|Tutti i files (*.*)|*.*"
            dlg.DefaultExt = "xls"
            dlg.AddExtension = True
            dlg.RestoreDirectory = True
            dlg.Title = "File di esportazione dell'Anagrafica Articoli"
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            ' FileMode.Create overwrites an existing file of that name.
            Using fs As New IO.FileStream(dlg.FileName, IO.FileMode.Create)
                ' The exporter is bound to the grid on each call and writes the rows the grid
                ' shows, with the column captions first.
                GridEXExporter1.GridEX = grdArticoli
                GridEXExporter1.IncludeHeaders = True
                GridEXExporter1.Export(fs)
            End Using
        End Using
        ' Shown after both Using blocks have closed the stream, so the file is complete by then.
        frmMsgBox.MostraMessaggio("Esportazione completata.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Copies the chosen sketches (files named after the article code) into PathFileFigurini,
    ''' where the view and the reports look for them.
    ''' </summary>
    Private Sub ImportaFigurini()
        Using dlg As New OpenFileDialog
            dlg.Multiselect = True
            ' Offers only files with the configured extension, the only ones SelectionChanged
            ' looks for.
            dlg.Filter = "Figurini (*" & CFGManager.EstensioneFileFigurini & ")|*" & CFGManager.EstensioneFileFigurini
            dlg.Title = "Seleziona i figurini da importare"
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            ' CreateDirectory does nothing when the folder already exists.
            IO.Directory.CreateDirectory(CFGManager.PathFileFigurini)
            For Each nomeFile As String In dlg.FileNames
                ' Plain concatenation, as in SelectionChanged, so PathFileFigurini must end with a
                ' separator. True overwrites a sketch already there.
                IO.File.Copy(nomeFile, CFGManager.PathFileFigurini & IO.Path.GetFileName(nomeFile), True)
            Next
            frmMsgBox.MostraMessaggio(dlg.FileNames.Length & " figurini importati.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Using
        ' Refreshes the preview, since the current row's sketch may have just been copied.
        grdArticoli_SelectionChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Imports from an old Access database the articles, or the other tables (shops and stock
    ''' movements), with the progress shown in the article count label.
    ''' </summary>
    Private Sub ImportaDaDB(ByVal soloArticoli As Boolean)
        Using dlg As New OpenFileDialog
            dlg.Filter = "Database Access (*.mdb)|*.mdb"
            dlg.Title = "Seleziona il database da importare"
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            ' The count label is handed to the importer, which shows its progress there.
            Dim imp As New ImportaDatiVecchiManager(dlg.FileName, "", lblNrArticoli)
            Dim esito As Boolean
            Cursor.Current = Cursors.WaitCursor
            If soloArticoli Then
                esito = imp.ImportaArticoliVecchi()
            Else
                ' And, not AndAlso, runs the movement import even when the shop import fails.
                ' esito is True only if both succeed.
                esito = imp.ImportaNegoziVecchi() And imp.ImportaMovimentiVecchi()
            End If
            Cursor.Current = Cursors.Default
            frmMsgBox.MostraMessaggio(If(esito, "Importazione completata.", "Importazione non riuscita: vedere i log tecnici."), frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Using
        ' Reached only after a confirmed dialog, and reloads whatever the outcome.
        VisualizzaDati(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' One label for each selected article at its price, on the label printer; the second label is
    ''' the outlet one.
    ''' </summary>
    Private Sub StampaEtichette(ByVal secondaria As Boolean)
        Dim elenco As New List(Of ArticoliManager.EtichettaArticolo)
        ' Every selected row is visited. Non-record rows are skipped at the check below.
        For Each riga As Janus.Windows.GridEX.GridEXSelectedItem In grdArticoli.SelectedItems
            If riga.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then
                ' The article is read again by id to get its price and description. A quantity of
                ' 1 gives one label each.
                Dim art As New ArticoliManager.Articolo(CStr(riga.GetRow.Cells("IDArticolo").Value))
                elenco.Add(New ArticoliManager.EtichettaArticolo(art.IdArticolo, art.Prezzo, 1, art.Descrizione))
            End If
        Next
        If elenco.Count = 0 Then
            frmMsgBox.MostraMessaggio("Selezionare un articolo.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        ElseIf secondaria Then
            Dim testo As New List(Of Byte)
            For Each et As ArticoliManager.EtichettaArticolo In elenco
                ' The outlet label text is built as bytes for each article and appended, then sent
                ' to the printer in one call.
                testo.AddRange(Functions.GetTestoStampaEtichettaOutlet(et.Qta, False, et.Prezzo, et.IDArticolo, CFGManager.IDNegozio))
            Next
            If testo.Count > 0 Then Functions.StampaTestoEtichette(testo.ToArray)
        Else
            ' Standard labels go through ArticoliManager to the configured label printer.
            Dim am As New ArticoliManager(CFGManager.TipoGestioneArticolo)
            am.StampaEtichetta(elenco, CFGManager.IDNegozio, False, CFGManager.StampanteEtichette)
        End If
    End Sub

    ''' <summary>
    ''' Typing a code moves to the first article whose code begins with it.
    ''' </summary>
    Private Sub edSelezionaArticolo_TextChanged(sender As Object, e As EventArgs) Handles edSelezionaArticolo.TextChanged
        ' Searches on every keystroke and moves the current row. Focus stays in the box, so typing
        ' goes on. Empty text skips the search.
        If edSelezionaArticolo.Text <> "" Then grdArticoli.Find(grdArticoli.RootTable.Columns("Articolo"), Janus.Windows.GridEX.ConditionOperator.BeginsWith, edSelezionaArticolo.Text, -1, 1)
    End Sub

    ''' <summary>
    ''' Enter, with which a scanner ends the code, takes the user to the article found in the
    ''' list, as the stock window's search box does; a code no article begins with is reported.
    ''' </summary>
    Private Sub edSelezionaArticolo_KeyDown(sender As Object, e As KeyEventArgs) Handles edSelezionaArticolo.KeyDown
        If e.KeyCode = Keys.Enter AndAlso edSelezionaArticolo.Text <> "" Then
            ' Moving focus to the grid means a second Enter opens the found article through the
            ' grid's KeyDown.
            If grdArticoli.Find(grdArticoli.RootTable.Columns("Articolo"), Janus.Windows.GridEX.ConditionOperator.BeginsWith, edSelezionaArticolo.Text, -1, 1) Then
                grdArticoli.Focus()
            Else
                frmMsgBox.MostraMessaggio("Articolo non trovato!")
                ' Selecting the text lets the next scan replace it.
                edSelezionaArticolo.SelectAll()
            End If
        End If
    End Sub

    ''' <summary>
    ''' For each shop, collects the price changes made since the stored last-check date on articles
    ''' the shop has in stock. The user confirms a subset, which is printed on that shop's printer,
    ''' and the shop's changes are then marked done. At the end the user may move the stored date
    ''' forward.
    ''' </summary>
    Private Sub StampaModifichePrezziPerNegozio()
        Try
            Dim dvm As New fendalia.common.DesvarManager
            Dim np As New Manager.NegoziManager
            ' The date is stored as text in Descrizione and parsed at the parameter setup. When
            ' the entry is missing, that access fails and the outer Catch reports it.
            Dim strLastData As fendalia.common.DesvarManager.DesVar = dvm.leggi("StampaEtic", "UltimoControllo").FirstOrDefault
            Dim am As New Manager.ArticoliManager(ArticoliManager.TipoGestione.Negozi)
            Dim dr As DbDataReader = Nothing

            ' One command is reused for all shops, with only the shop parameter changing. The LEFT
            ' JOIN lets the description be NULL, which the reader handles. The INNER JOIN with
            ' positive GiacenzaTotale keeps only articles in stock, and UltimoPrezzo<>NuovoPrezzo
            ' skips changes already handled.
            Dim cmd As DbCommand = MyCastDB.NuovoCommand(" SELECT M.IDArticolo, A.Descrizione, NuovoPrezzo FROM ModifichePrezzi as M " &
                                                         " LEFT JOIN articolo as A on M.IDArticolo=A.IDArticolo  " &
                                                         " INNER JOIN Giacenza as G on M.IDArticolo=G.IDArticolo AND M.IDNegozio = G.IDNegozio " &
                                                         " WHERE M.IDNegozio=@IDNegozio AND M.DataMod>@UltimaData and M.UltimoPrezzo<>M.NuovoPrezzo AND M.Attivo = 1 AND G.GiacenzaTotale>0 ", SQLDatabase.getDefaultOpenConnection)

            cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 50))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@UltimaData", MyCastDB.tipiDati.Data, 50))
            ' CDate reads back the "yyyy-MM-dd HH:mm:ss" text written at the end of this method.
            cmd.Parameters("@UltimaData").Value = CDate(strLastData.Descrizione)

            For Each Negozio As Manager.NegoziManager.Negozio In np.ListaNegozi(False, False)
                cmd.Parameters("@IDNegozio").Value = Negozio.IDNegozio
                ' The reader is closed in Finally before the update below runs on the same default
                ' connection.
                dr = cmd.ExecuteReader

                Dim ListArt As New List(Of Manager.ArticoliManager.EtichettaArticolo)

                Try
                    While dr.Read
                        ListArt.Add(New ArticoliManager.EtichettaArticolo(dr.GetString(dr.GetOrdinal("IDArticolo")),
                                                                          dr.GetDecimal(dr.GetOrdinal("NuovoPrezzo")),
                                                                          1,
                                                                          If(dr.IsDBNull(dr.GetOrdinal("Descrizione")), "", dr.GetString(dr.GetOrdinal("Descrizione")))
                                                                        )
                        )
                    End While
                Finally
                    dr.Close()
                End Try

                ' Shops with no pending changes get no dialog.
                If ListArt.Count > 0 Then
                    Dim frmprint As frmConfermaStampaEtichette = New frmConfermaStampaEtichette("Etichette per negozio: " & Negozio.Descrizione, ListArt)
                    If frmprint.ShowDialog = Windows.Forms.DialogResult.OK Then
                        ' The user may narrow the list, and the confirmation shows the narrowed
                        ' count.
                        ListArt = frmprint.EtichetteSelezionate
                        If frmMsgBox.MostraMessaggio("Si vuole stampare le " & ListArt.Count.ToString & " etichette per il negozio " & Negozio.Descrizione & " ?",
                                         frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, Nothing, Nothing) Then

                            ' Each shop's label printer is stored under StampaEtic and the shop
                            ' id. Without it the shop is skipped, its changes stay unmarked, and
                            ' they come up again on the next run.
                            Dim desvar As fendalia.common.DesvarManager.DesVar = dvm.leggi("StampaEtic", Negozio.IDNegozio).FirstOrDefault
                            If desvar Is Nothing Then
                                frmMsgBox.MostraMessaggio("Impostazione etichette mancante per il negozio " & Negozio.Descrizione & ".",
                                             frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                                Continue For
                            End If
                            am.StampaEtichetta(ListArt, Negozio.IDNegozio, False, desvar.Descrizione)

                            ' Setting UltimoPrezzo to NuovoPrezzo makes the query's inequality
                            ' exclude these rows next time. It affects every row of the shop,
                            ' including labels left out in the confirm dialog.
                            Dim cmdAgg As DbCommand = MyCastDB.NuovoCommand("Update ModifichePrezzi SET UltimoPrezzo=NuovoPrezzo, DataMod=getdate() WHERE IDNegozio=@IDNegozio ", SQLDatabase.getDefaultOpenConnection)
                            cmdAgg.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 50))
                            cmdAgg.Parameters("@IDNegozio").Value = Negozio.IDNegozio
                            cmdAgg.ExecuteNonQuery()
                        End If
                    Else
                        ' A cancelled shop keeps its rows unmarked, so they are offered again on
                        ' the next run.
                        MyLog.SystemInfo("viewArticoli", "Annullata la stampa di " & ListArt.Count.ToString & " etichette per il negozio " & Negozio.IDNegozio, Nothing)
                    End If
                End If
            Next
            ' Answering No keeps the old date. The next run searches the same window, minus the
            ' rows marked above.
            If frmMsgBox.MostraMessaggio("Si vuole aggiornare la data di ultimo controllo prezzi?",
                     frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, Nothing, Nothing) Then

                ' Written with the key and code of the entry read at the start, as text in the
                ' format CDate reads back.
                dvm.nuovo(New fendalia.common.DesvarManager.DesVar(strLastData.Chiave, strLastData.Codice, Now.ToString("yyyy-MM-dd HH:mm:ss"), "0", ""))
            End If
        Catch ex As Exception
            ' Shows the message to the user, then logs the full exception.
            frmMsgBox.MostraMessaggio("Errore nella stampa delle etichette per negozio/prezzi." & vbCr & ex.Message,
                         frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            MyLog.SystemError("viewArticoli", "Errore nella stampa delle etichette per negozio/prezzi", ex)
        End Try
    End Sub

End Class
