' Drives the receipt archive view's form logic. The date pickers, the shop filter and the refresh
' buttons all lead into VisualizzaArchivio, which reloads the grid through VisualizzaDati and then
' shows or hides the size, colour and season columns on whichever table holds them. abilitaTasti
' sets the day-level command states from counts over the loaded rows and then calls
' abilitaTastiRiga, which also runs on every selection change and sets the row commands from the
' current receipt header. Double-click or OK goes through SelezioneScontrino, which turns down
' fiscalised, invoiced or cancelled receipts, and in SERVER mode receipts whose SyncCS does not
' begin with SER; otherwise it loads the receipt and raises the main form's NuovoSC command. Grid
' formatting changes display text only and leaves cell values untouched.
Partial Public Class viewArchivioScontrini
    Inherits viewBase

    ''' <summary>
    ''' Recomputes the receipt counters, which are stored on the class, and the enabled state of the
    ''' day and row commands; StampaScontrino1 is set from configuration whether or not any rows are
    ''' loaded.
    ''' </summary>
    Private Sub abilitaTasti()
        Dim filtroGrid As Janus.Windows.GridEX.GridEXFilterCondition
        Dim filtroGrid1 As Janus.Windows.GridEX.GridEXFilterCondition

        ' Counts data rows only, so group headers and the total row are not included; with zero
        ' rows the else branch disables the day commands plus CancellaScontrino and
        ' AnnullaScontrino, but leaves Fattura as it was.
        NrScontriniTotali = gridArchivio.GetDataRows.Count
        If NrScontriniTotali > 0 Then
            ' Both filters count IDScontrinoTServer over the loaded rows: the first counts rows
            ' with a non-zero fiscal number, the second rows whose Stato begins with SER. For
            ' example, five rows with fiscal numbers 0, 0, 12, 0, 13 give NrScontriniFiscali = 2.
            filtroGrid = New Janus.Windows.GridEX.GridEXFilterCondition(gridArchivio.RootTable.Columns("NumeroScontrinoFiscale"), Janus.Windows.GridEX.ConditionOperator.NotEqual, 0)
            filtroGrid1 = New Janus.Windows.GridEX.GridEXFilterCondition(gridArchivio.RootTable.Columns("Stato"), Janus.Windows.GridEX.ConditionOperator.BeginsWith, "SER")
            NrScontriniFiscali = gridArchivio.GetTotal(gridArchivio.RootTable.Columns("IDScontrinoTServer"), Janus.Windows.GridEX.AggregateFunction.Count, filtroGrid)
            nrScontriniClient = gridArchivio.GetTotal(gridArchivio.RootTable.Columns("IDScontrinoTServer"), Janus.Windows.GridEX.AggregateFunction.Count, filtroGrid1)

            '----------------GESTIONE CANCELLA GIORNATA
            'Abilito Cancella solo quando cmbDataIni=cmbDataFine
            If Not (cmbDataIni.Value = cmbDataFine.Value OrElse mIDNegozio = "") Then
                ' This branch runs when the start and end dates differ and a shop id is set; an
                ' empty mIDNegozio takes the else branch even for a multi-day range.
                CancellaGiornata.Enabled = Janus.Windows.UI.InheritableBoolean.False
                ChiudiGiornata.Enabled = Janus.Windows.UI.InheritableBoolean.False
            Else
                ChiudiGiornata.Enabled = Janus.Windows.UI.InheritableBoolean.True
                ' The day can be deleted only when none of its receipts is fiscalised and, in
                ' SERVER mode, none matches the SER filter. For example, server mode with 0 fiscal
                ' rows and 3 SER rows keeps delete disabled, while any other mode ignores
                ' nrScontriniClient.
                If NrScontriniFiscali <= 0 AndAlso Not (Manager.CFGManager.Modalita.ToUpper = "SERVER" And nrScontriniClient > 0) Then
                    CancellaGiornata.Enabled = Janus.Windows.UI.InheritableBoolean.True
                Else
                    CancellaGiornata.Enabled = Janus.Windows.UI.InheritableBoolean.False
                End If
            End If

            ' Row-level commands are recomputed after the day-level ones because they depend on
            ' the currently selected row.
            abilitaTastiRiga()
        Else
            ChiudiGiornata.Enabled = Janus.Windows.UI.InheritableBoolean.False
            CancellaGiornata.Enabled = Janus.Windows.UI.InheritableBoolean.False
            CancellaScontrino.Enabled = Janus.Windows.UI.InheritableBoolean.False
            AnnullaScontrino.Enabled = Janus.Windows.UI.InheritableBoolean.False
        End If

        If Manager.CFGManager.StampaScontrinoSupplementare Then
            StampaScontrino1.Enabled = Janus.Windows.UI.InheritableBoolean.True
        Else
            StampaScontrino1.Enabled = Janus.Windows.UI.InheritableBoolean.False
        End If
    End Sub

    ''' <summary>
    ''' Sets CancellaScontrino, AnnullaScontrino and Fattura from the receipt header behind the
    ''' current grid row; any exception is logged and leaves all three disabled.
    ''' </summary>
    Private Sub abilitaTastiRiga()
        Try
            ' Controllo se c'è gia' riga su Archivio Scontrini
            If Not (gridArchivio.GetRow Is Nothing OrElse gridArchivio.GetRow.RowType <> Janus.Windows.GridEX.RowType.Record) Then
                ' Controllo se la riga corrente è riferita alle tabelle dei totali o del dettaglio
                ' (Essendo gli scontrini raggruppati sul gruppo della testata non prevedo
                '  abilitazioni nelle righe dettaglio se essa non è collassata)
                '----------------------------------------------
                Dim gridEXRow As Janus.Windows.GridEX.GridEXRow = Nothing
                ' A detail row is resolved to its parent header, so both levels drive the buttons
                ' from the same header cells; a row from any other table leaves gridEXRow Nothing,
                ' which disables the three commands.
                If gridArchivio.GetRow.Table Is gridArchivio.RootTable Then
                    gridEXRow = gridArchivio.GetRow
                ElseIf gridArchivio.GetRow.Table Is gridArchivio.RootTable.ChildTables(0) Then
                    gridEXRow = gridArchivio.GetRow.Parent
                End If
                '----------------------------------------------
                If Not gridEXRow Is Nothing Then
                    ' A missing or zero fiscal number means the receipt can be deleted but not
                    ' voided; a non-zero number means the reverse.
                    If gridEXRow.Cells("NumeroScontrinoFiscale").Value Is Nothing OrElse gridEXRow.Cells("NumeroScontrinoFiscale").Value.ToString = "0" Then
                        AnnullaScontrino.Enabled = Janus.Windows.UI.InheritableBoolean.False
                        CancellaScontrino.Enabled = Janus.Windows.UI.InheritableBoolean.True
                    Else
                        AnnullaScontrino.Enabled = Janus.Windows.UI.InheritableBoolean.True
                        CancellaScontrino.Enabled = Janus.Windows.UI.InheritableBoolean.False
                    End If
                    ' A non-empty Fattura overrides the previous step: voiding, deleting and
                    ' invoicing are all disabled for an invoiced receipt.
                    If gridEXRow.Cells("Fattura").Value Is Nothing OrElse gridEXRow.Cells("Fattura").Value.ToString = "" Then
                        '--------------------------------
                        '   Stampa Fattura
                        '--------------------------------
                        Fattura.Enabled = Janus.Windows.UI.InheritableBoolean.True

                    Else
                        '--------------------------------
                        '   Stampa Fattura
                        '--------------------------------
                        Fattura.Enabled = Janus.Windows.UI.InheritableBoolean.False
                        AnnullaScontrino.Enabled = Janus.Windows.UI.InheritableBoolean.False
                        CancellaScontrino.Enabled = Janus.Windows.UI.InheritableBoolean.False
                    End If
                Else
                    CancellaScontrino.Enabled = Janus.Windows.UI.InheritableBoolean.False
                    AnnullaScontrino.Enabled = Janus.Windows.UI.InheritableBoolean.False
                    Fattura.Enabled = Janus.Windows.UI.InheritableBoolean.False
                End If
            Else
                CancellaScontrino.Enabled = Janus.Windows.UI.InheritableBoolean.False
                AnnullaScontrino.Enabled = Janus.Windows.UI.InheritableBoolean.False
                Fattura.Enabled = Janus.Windows.UI.InheritableBoolean.False
            End If

        Catch ex As Exception
            fendalia.common.MyLog.SystemError("viewArchivioSc", "Errore in abilitaTastiRiga", ex)
            CancellaScontrino.Enabled = Janus.Windows.UI.InheritableBoolean.False
            AnnullaScontrino.Enabled = Janus.Windows.UI.InheritableBoolean.False
            Fattura.Enabled = Janus.Windows.UI.InheritableBoolean.False
        End Try
    End Sub

    ''' <summary>
    ''' Groups the archive by Negozio when the configured shop id is SERVER and removes that
    ''' grouping otherwise, then resets how far the grid is expanded; nothing happens when no data
    ''' rows are loaded.
    ''' </summary>
    Private Sub RaggruppaPerNegozio()

        If gridArchivio.GetDataRows.Count > 0 Then

            If Manager.CFGManager.IDNegozio.ToUpper = "SERVER" Then
                ' Raggruppamento su Nome Negozio
                Dim esiste As Boolean = False
                ' Existing groups are scanned first so that repeated calls never add a second
                ' Negozio group.
                For Each group As Janus.Windows.GridEX.GridEXGroup In gridArchivio.RootTable.Groups
                    If group.Column.Key = "Negozio" Then
                        esiste = True
                        Exit For
                    End If
                Next
                If Not esiste Then
                    gridArchivio.RootTable.Groups.Add(New Janus.Windows.GridEX.GridEXGroup(gridArchivio.RootTable.Columns("Negozio")))
                End If
            Else
                For Each group As Janus.Windows.GridEX.GridEXGroup In gridArchivio.RootTable.Groups
                    If group.Column.Key = "Negozio" Then
                        ' Exit For follows the removal at once, so the Groups collection is not
                        ' enumerated any further after it has changed.
                        gridArchivio.RootTable.Groups.Remove(group)
                        Exit For
                    End If
                Next
            End If

            ' Without a single selected shop, the groups are collapsed; with one, groups are
            ' expanded but records stay collapsed. In both cases the current row goes back to 0.
            If Not (checkNegozio.Checked AndAlso Not cmbIDNegozio.SelectedItem Is Nothing) Then
                gridArchivio.CollapseRecords()
                gridArchivio.CollapseGroups()
                gridArchivio.Row = 0
            Else
                gridArchivio.CollapseRecords()
                gridArchivio.ExpandGroups()
                gridArchivio.Row = 0
            End If

        End If
    End Sub

    Private Sub VisualizzaArchivio(Optional ByVal forzaRefresh As Boolean = False)
        Try
            ' An empty shop id loads every shop; it is used when the shop filter is off or no shop
            ' is selected, and forzaRefresh is passed through unchanged.
            If checkNegozio.Checked AndAlso Not cmbIDNegozio.SelectedItem Is Nothing Then
                VisualizzaDati(cmbIDNegozio.Value.ToString, forzaRefresh, False)
            Else
                VisualizzaDati("", forzaRefresh, False)
            End If
            ' An inner Try logs column-visibility failures under their own message, separately
            ' from errors raised by the load itself.
            Try
                ' In the lines-only view the size, colour and season columns are on the root
                ' table; otherwise they are on the first child table, so the visibility settings
                ' must target the table that matches chkSoloRighe.
                If chkSoloRighe.Checked Then
                    gridArchivio.RootTable.Columns("Taglia").Visible = Not Manager.CFGManager.DisabilitaTagliaColore
                    gridArchivio.RootTable.Columns("Colore").Visible = Not Manager.CFGManager.DisabilitaTagliaColore
                    gridArchivio.RootTable.Columns("Stagione").Visible = Not Manager.CFGManager.DisabilitaStagione
                Else
                    gridArchivio.RootTable.ChildTables(0).Columns("Taglia").Visible = Not Manager.CFGManager.DisabilitaTagliaColore
                    gridArchivio.RootTable.ChildTables(0).Columns("Colore").Visible = Not Manager.CFGManager.DisabilitaTagliaColore
                    gridArchivio.RootTable.ChildTables(0).Columns("Stagione").Visible = Not Manager.CFGManager.DisabilitaStagione
                End If

            Catch ex As Exception
                fendalia.common.MyLog.SystemError("viewArchSC", "Errore in caricamento archivio scontrini", ex)
            End Try
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("viewSc", "Errore in VisualizzaArchivio", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Reads the header of the current row, or the parent header of a detail row, and checks in
    ''' this order: fiscalised, invoiced, cancelled (Stato contains AN), then in SERVER mode a
    ''' SyncCS that does not start with SER. The first check that matches shows its message and
    ''' stops the selection.
    ''' </summary>
    Private Sub SelezioneScontrino()
        If Not gridArchivio.GetRow Is Nothing Then
            Try
                Dim numScontrinoFiscale As Integer = 0
                Dim stato As String = ""
                Dim idscontrino As Integer = 0
                Dim syncCS As String = ""
                Dim Fattura As String = ""
                Dim gridEXRow As Janus.Windows.GridEX.GridEXRow = Nothing
                If gridArchivio.GetRow.Table Is gridArchivio.RootTable Then
                    gridEXRow = gridArchivio.GetRow
                ElseIf gridArchivio.GetRow.Table Is gridArchivio.RootTable.ChildTables(0) Then
                    gridEXRow = gridArchivio.GetRow.Parent
                End If
                'Numero Scontrino Fiscale
                numScontrinoFiscale = gridEXRow.Cells("NumeroScontrinoFiscale").Value
                ' Fattura
                'Corretta modalità di verifica della fattura
                If Not (gridEXRow.Cells("Fattura").Value Is Nothing OrElse gridEXRow.Cells("Fattura").Value Is DBNull.Value) Then
                    Fattura = gridEXRow.Cells("Fattura").Value
                End If
                ' Stato Scontrino
                stato = gridEXRow.Cells("Stato").Value.ToString
                ' ID SCONTRINO      
                idscontrino = gridEXRow.Cells("IDScontrinoTServer").Value
                ' SincCS SCONTRINO      
                syncCS = gridEXRow.Cells("SyncCS").Value.ToString


                gridEXRow = Nothing
                If numScontrinoFiscale > 0 Then
                    frmMsgBox.MostraMessaggio("Scontrino Fiscalizzato: Impossibile modificarlo!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                ElseIf Fattura IsNot Nothing AndAlso Fattura <> "" Then
                    frmMsgBox.MostraMessaggio("Scontrino Fatturato: Impossibile modificarlo!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                ElseIf stato.ToString.Contains(Manager.ScontrinoManager.Scontrino.StatoScontrino.AN.ToString) Then
                    frmMsgBox.MostraMessaggio("Scontrino Annullato: Impossibile modificarlo!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                ElseIf Manager.CFGManager.Modalita.ToUpper = "SERVER" AndAlso syncCS.Substring(0, 3) <> "SER" Then
                    frmMsgBox.MostraMessaggio("Scontrino Emesso dal Client: Impossibile modificarlo!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Else
                    ' A closed receipt (Stato contains CH) opens only after the user answers Yes;
                    ' the default button is No.
                    If stato.ToString.Contains(Manager.ScontrinoManager.Scontrino.StatoScontrino.CH.ToString) Then
                        If Not frmMsgBox.MostraMessaggio("Scontrino già chiuso." & vbCrLf & "Vuoi veramente modificarlo?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then Exit Sub
                    End If
                    ' The loaded receipt, the selected shop (or Nothing) and the date range are
                    ' all stored on the main form before the NuovoSC command is raised through
                    ' Ribbon1_CommandClick.
                    frmDorvoRio.SCSel = New Manager.ScontrinoManager.Scontrino(idscontrino, SCMng.myLstOfThread, False, False)
                    If frmDorvoRio.SCSel Is Nothing Then
                        frmMsgBox.MostraMessaggio("Errore nel caricamento dello scontrino.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    Else

                        'Carica dati della riga selezionata nei form 
                        If Not Me.cmbIDNegozio.Value Is Nothing Then
                            frmDorvoRio.SelezioneNegozioArchivioSC = Me.cmbIDNegozio.Value.ToString
                        Else
                            frmDorvoRio.SelezioneNegozioArchivioSC = Nothing
                        End If

                        frmDorvoRio.SelezioneDataIniArchivioSC = Me.cmbDataIni.Value
                        frmDorvoRio.SelezioneDataFineArchivioSC = Me.cmbDataFine.Value
                        frmDorvoRio.Ribbon1_CommandClick(Me, New Janus.Windows.Ribbon.CommandEventArgs(frmDorvoRio.NuovoSC))

                    End If
                End If
            Catch ex As Exception
                fendalia.common.MyLog.SystemError("viewArchivioSC", "Errore in seleziona scontrini", ex)
                ' On any error SCSel is cleared, so no receipt is left selected on the main form.
                frmDorvoRio.SCSel = Nothing
            End Try
        End If
    End Sub

#Region "Gestione Form"

#Region "Gestione Controlli"
    Private Sub cmbIDNegozio_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbIDNegozio.ValueChanged
        ' singoloNegozio is True only when the shop filter is checked and a shop is selected;
        ' DoEvents lets pending UI messages run before the archive is reloaded.
        If checkNegozio.Checked AndAlso Not cmbIDNegozio.SelectedItem Is Nothing Then
            singoloNegozio = True
        Else
            singoloNegozio = False
        End If

        System.Windows.Forms.Application.DoEvents()
        VisualizzaArchivio()
    End Sub

    Private Sub checkNegozio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkNegozio.CheckedChanged
        ' The shop combo is usable only while the filter is checked; unchecking also clears its
        ' selection with index -1.
        Me.cmbIDNegozio.Enabled = Me.checkNegozio.Checked
        If Me.checkNegozio.Checked Then
            Me.cmbIDNegozio.Select()
        Else
            Me.cmbIDNegozio.SelectedIndex = -1
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Sums three values over every row of the DataTable behind ScontriniTBindingSource, reading
    ''' them by fixed column position, and writes the sums as text into the grid's total row; the
    ''' receipt count comes from the binding source instead.
    ''' </summary>
    Private Sub calcolaTotali()
        If gridArchivio.GetRows().Count > 0 Then
            Try
                Cursor.Current = Cursors.WaitCursor

                Dim totale As Decimal = 0
                Dim deduzioniTotal As Decimal = 0
                Dim Qta As Integer = 0
                For Each riga As System.Data.DataRow In CType(Me.ScontriniTBindingSource.List, System.Data.DataView).Table.Rows
                    deduzioniTotal += CDec(riga(20).ToString)
                    totale += CDec(riga(10).ToString)
                    Qta += CInt(riga(19).ToString)
                Next

                ' Pieces are shown as a whole number and amounts with two decimals, for example
                ' 1234.5 is shown as 1234.50.
                Me.gridArchivio.GetTotalRow.Cells("Capi").Text = Format(Qta, "0")
                Me.gridArchivio.GetTotalRow.Cells("Totale").Text = Format(totale, "#0.00")
                Me.gridArchivio.GetTotalRow.Cells("DeduzioneTotale").Text = Format(deduzioniTotal, "#0.00")
                Me.gridArchivio.GetTotalRow.Cells("IDScontrinoTClient").Text = Format(Me.ScontriniTBindingSource.Count, "0")
            Catch ex As Exception
                MsgBox("")
            Finally
                ' Finally restores the default cursor even when the summing fails.
                Cursor.Current = Cursors.Default
            End Try
        End If
    End Sub

#Region "Gestione Controlli Grid"

    ''' <summary>
    ''' Only root-table records are reformatted, and only their Text is changed, so the Value reads
    ''' elsewhere in this class still see the raw data.
    ''' </summary>
    Private Sub gridArchivio_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gridArchivio.FormattingRow
        Try
            If e.Row.RowType = Janus.Windows.GridEX.RowType.Record Then
                If e.Row.Table Is Me.gridArchivio.RootTable Then
                    ' QUI CONTROLLO CHE NON CI SIANO SCONTRINI DI TIPO >=4 CON NUMERO FISCALE <=0
                    If e.Row.Cells("NumeroScontrinoCassa").Value Is Nothing OrElse e.Row.Cells("NumeroScontrinoCassa").Value.ToString <> "0" Then
                    Else
                        ' A till number of exactly 0 is shown as a blank cell.
                        e.Row.Cells("NumeroScontrinoCassa").Text = Nothing
                    End If

                    If Not e.Row.Cells("SyncCS").Value Is Nothing Then
                        ' Sync codes are mapped to labels: NEW to DA INVIARE, SPE or CAN to
                        ' SPEDITO, RIC or ELI to RICEVUTO; any other code, or Nothing, is shown as
                        ' blank.
                        Dim stato As String = e.Row.Cells("SyncCS").Value.ToString
                        If stato = "NEW" Then
                            e.Row.Cells("SyncCS").Text = "DA INVIARE"
                        ElseIf stato = "SPE" OrElse stato = "CAN" Then
                            e.Row.Cells("SyncCS").Text = "SPEDITO"
                        ElseIf stato = "RIC" OrElse stato = "ELI" Then
                            e.Row.Cells("SyncCS").Text = "RICEVUTO"
                        Else
                            e.Row.Cells("SyncCS").Text = ""
                        End If
                    Else
                        e.Row.Cells("SyncCS").Text = ""
                    End If

                    'Cambiamento del "Perchè" salvato nel campo Note
                    If Not e.Row.Cells("Note").Value Is Nothing AndAlso CStr(e.Row.Cells("Note").Value).Contains("{") Then
                        ' Notes are cut at the first brace, for example "Reso {x}" is shown as
                        ' "Reso "; text without a brace keeps its original display.
                        e.Row.Cells("Note").Text = CStr(e.Row.Cells("Note").Value).Substring(0, CStr(e.Row.Cells("Note").Value).IndexOf("{"))
                    End If

                End If
            End If
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("viewArchivioSc", "Errore in gridArchivio_LoadingRow", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Double-click and the OK button take the same selection path.
    ''' </summary>
    Private Sub gridArchivio_RowDoubleClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowActionEventArgs) Handles gridArchivio.RowDoubleClick
        SelezioneScontrino()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        SelezioneScontrino()
    End Sub

    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        ' Closing goes through the main form's current view object, which unloads this view.
        frmDorvoRio.objCurrentView.UnloadObjectView()
    End Sub
    Private Sub gridArchivio_SelectionChanged(sender As Object, e As EventArgs) Handles gridArchivio.SelectionChanged
        ' Keeps the row commands in step with the receipt that is now selected.
        abilitaTastiRiga()
    End Sub
#End Region

#Region "Gestione Stampa"

    Private Sub GridEXPrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles GridEXPrintDocument1.PrintPage
        ' The page number is written into the centre footer only when the footer distance is at
        ' least 10.
        If GridEXPrintDocument1.FooterDistance >= 10 Then
            GridEXPrintDocument1.PageFooterCenter = "Pagina " & GridEXPrintDocument1.Page.ToString
        End If
    End Sub

    Private Sub btnImpostaStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImpostaStampa.Click
        ImpostaPaginaStampa()
    End Sub

    Private Sub btnStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStampa.Click
        StampaArchivio()
    End Sub
#End Region

#Region "Gestione date"
    Private Sub cmbDataIni_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDataIni.CloseUp
        ' With a SERVER shop id, or for any user who is not an operator, the end date is only
        ' moved forward when it falls before the start; an operator is held to a single day. For
        ' example, picking the 5th as start with the 9th as end sets the end to the 5th.
        Me.Refresh()
        'Imposto la data fine uguale alla data ini
        If Manager.CFGManager.IDNegozio.ToUpper = "SERVER" OrElse fendalia.common.CurrentUser.GetInstance.Tipo <> fendalia.common.CurrentUser.TipoUtente.operatore Then
            If cmbDataFine.Value < cmbDataIni.Value Then
                cmbDataFine.Value = cmbDataIni.Value
            End If
        Else
            cmbDataFine.Value = cmbDataIni.Value
        End If
        VisualizzaArchivio()
    End Sub

    Private Sub cmbDataIni_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbDataIni.KeyUp
        Select Case e.KeyCode
            ' Enter applies the same date rule as CloseUp and then reloads; other keys do nothing.
            Case Keys.Enter
                'Imposto la data fine uguale alla data ini
                If Manager.CFGManager.IDNegozio.ToUpper = "SERVER" OrElse fendalia.common.CurrentUser.GetInstance.Tipo <> fendalia.common.CurrentUser.TipoUtente.operatore Then
                    If cmbDataFine.Value < cmbDataIni.Value Then
                        cmbDataFine.Value = cmbDataIni.Value
                    End If
                Else
                    cmbDataFine.Value = cmbDataIni.Value
                End If
                VisualizzaArchivio()
        End Select
    End Sub

    Private Sub cmbDataIni_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDataIni.Validated
        ' Validation applies the date rule without reloading the archive.
        If Manager.CFGManager.IDNegozio.ToUpper = "SERVER" OrElse fendalia.common.CurrentUser.GetInstance.Tipo <> fendalia.common.CurrentUser.TipoUtente.operatore Then
            If cmbDataFine.Value < cmbDataIni.Value Then
                cmbDataFine.Value = cmbDataIni.Value
            End If
        Else
            cmbDataFine.Value = cmbDataIni.Value
        End If
    End Sub

    Private Sub cmbDataFine_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDataFine.CloseUp
        Me.Refresh()
        ' An end date before the start pulls the start back to it: start on the 10th and end on
        ' the 8th gives the 8th for both. Unlike the start picker, no single-day rule applies
        ' here.
        If cmbDataFine.Value < cmbDataIni.Value Then
            cmbDataIni.Value = cmbDataFine.Value
        End If
        VisualizzaArchivio()
    End Sub

    Private Sub cmbDataFine_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbDataFine.KeyUp

        Select Case e.KeyCode
            Case Keys.Enter
                If cmbDataFine.Value < cmbDataIni.Value Then
                    cmbDataIni.Value = cmbDataFine.Value
                End If
                VisualizzaArchivio()
        End Select
    End Sub

    Private Sub cmbDataFine_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDataFine.Validated
        ' Validation only corrects the range; the archive is not reloaded.
        If cmbDataFine.Value < cmbDataIni.Value Then
            cmbDataIni.Value = cmbDataFine.Value
        End If
    End Sub

    Private Sub btnVisualizza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVisualizza.Click
        ' Forces a refresh, while the date and shop handlers call VisualizzaArchivio with the
        ' default False.
        VisualizzaArchivio(True)
    End Sub

#End Region


    Private Sub btnCollapse_Click(sender As System.Object, e As System.EventArgs) Handles btnCollapse.Click
        ' The wait cursor is shown while every record and group is collapsed, which can take time
        ' on a large archive.
        Cursor.Current = Cursors.WaitCursor
        Me.gridArchivio.CollapseRecords()
        Me.gridArchivio.CollapseGroups()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub btnExpand_Click(sender As System.Object, e As System.EventArgs) Handles btnExpand.Click
        Cursor.Current = Cursors.WaitCursor
        Me.gridArchivio.ExpandGroups()
        Me.gridArchivio.ExpandRecords()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub chkSoloRighe_Click(sender As System.Object, e As System.EventArgs) Handles chkSoloRighe.Click
        ' Changing the lines-only view forces a reload, so the column visibility targets the table
        ' that matches the new layout.
        VisualizzaArchivio(True)
    End Sub

    Private Sub btnEsporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsporta.Click
        Esporta()
    End Sub

#End Region

End Class
