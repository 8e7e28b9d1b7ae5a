Imports Janus.Data
Imports Janus.Windows.GridEX
Imports System.Linq
Imports DorvoRio.fendalia.common
Imports Janus.Windows.UI.CommandBars
Imports Janus.Windows.UI.StatusBar
Imports Janus.Windows.GridEX.EditControls
Imports DorvoRio.Manager.PLManager
Imports DorvoRio.DocumentiManager
Imports DorvoRio.Manager


Partial Public Class viewCreaPL
    Inherits viewBase

    Dim IDTSel As Integer = 0
    Dim validaDati As Boolean = True
    Dim cancellaDati As Boolean = False
    ''' <summary>True once the row left with the grid has been closed (gridRighe_Leave), until a cell is changed.</summary>
    Dim rigaLasciata As Boolean = False
    ''' <summary>True while the new row is the one prepared from the last article (gridRighe_SelectionChanged), until it is added.</summary>
    Dim rigaPreparata As Boolean = False

    ' parametri del numerodocumento e numeroviaggio
    Dim startKey As Integer = 0
    Dim lenViaggio As Integer = 4
    Dim lenDDT As Integer = 7

    Dim charNonOK() As Char = New Char() {"_"c, "."c, ","c}
    Dim VisibleColsArticoloTaglia() As Boolean = New Boolean() {True, True, False, True}
    Dim VisibleColsArticoloTagliaColore() As Boolean = New Boolean() {True, True, True, False, True}

    Public Sub New()

        Try
            ' La chiamata è richiesta da Progettazione.
            InitializeComponent()

            ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
            ctx = New DocumentiDataContext
            ' The mode is compared in upper case, so "client" in any casing hides import.
            If Manager.CFGManager.Modalita.ToUpper = "CLIENT" Then
                Me.btnImporta.Visible = False
                Me.cmdImportaPL.Enabled = Janus.Windows.UI.InheritableBoolean.False
            End If

            ' lettura delle impostazioni sulla lunghezza dei numeri documenti e viaggi
            Dim cfgFile As New XMLFileConfig(Application.StartupPath + "\ConfigurationFiles\PLCfg.xml")

            Dim parametri As New GesCfgParam
            Dim pl As New Manager.PLManager
            ' When a key is missing from the file, the default lengths of 4 and 7 are kept.
            If parametri.AssegnaParametroStr(pl.NUMVIAGGIO, "NUMVIAGGIO", cfgFile) Then
                parametri.SplitKeyForString(pl.NUMVIAGGIO, pl.SEPARATORE(0), startKey, lenViaggio)
            End If
            If parametri.AssegnaParametroStr(pl.NUMDDT, "NUMDDT", cfgFile) Then
                parametri.SplitKeyForString(pl.NUMDDT, pl.SEPARATORE(0), startKey, lenDDT)
            End If

            ' assegnamento dei limiti
            Me.NumeroDocumentoEditBox.MaxLength = lenDDT
            Me.NumeroViaggioEditBox.MaxLength = lenViaggio
        Catch ex As Exception
            ' Errors are logged and the view is still created, possibly with the default lengths.
            MyLog.SystemError("viewCreaPL", "Errore in creazione finestra", ex)
        End Try
    End Sub

    Private Sub CaricaNegozi()
        Dim lstNegLst As List(Of Manager.NegoziManager.Negozio) = Nothing
        Dim lstNeg As New Manager.NegoziManager
        Try
            lstNegLst = lstNeg.ListaNegozi(False, False)
            cmbIDNegozio.Clear()
            Me.cmbIDNegozio.DataSource = lstNegLst
            ' The same shop list feeds both the picker and the grid drop-down, so both offer the
            ' same choices.
            CType(Me.gridDocumenti.DropDowns("Negozio"), GridEXDropDown).SetDataBinding(lstNegLst, "Negozio")
        Catch ex As Exception
            MyLog.SystemError("viewCreaPL", "Errore nel caricamento dei negozi", ex)
        Finally
            ' Clearing the locals does not unbind the list from the controls.
            lstNegLst = Nothing
            lstNeg = Nothing
        End Try
    End Sub

    Private Sub CaricaFornitori()
        Dim lstClientiLst As List(Of Manager.ClientiManager.Cliente) = Nothing
        Dim lstFornitori As New Manager.ClientiManager
        Try
            lstClientiLst = lstFornitori.leggiClienti(Manager.ClientiManager.TipoCliente.Fornitore)
            cmbFornitore.Clear()
            Me.cmbFornitore.DataSource = lstClientiLst
            CType(Me.gridDocumenti.DropDowns("Fornitore"), GridEXDropDown).SetDataBinding(lstClientiLst, "Fornitore")
        Catch ex As Exception
            MyLog.SystemError("viewCreaPL", "Errore nel caricamento dei fornitori", ex)
        Finally
            lstClientiLst = Nothing
            lstFornitori = Nothing
        End Try
    End Sub


    Private Sub gridRighe_AddingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gridRighe.AddingRecord
        ' A row counts as untouched when its quantity is zero or still equals the configured
        ' default quantity for packing lists and orders.
        Dim rigaNonValida As Boolean = CInt(gridRighe.GetValue("Quantita")) = 0 OrElse CInt(gridRighe.GetValue("Quantita")) = Manager.CFGManager.QtaDefaultInCreaPLeOrdini
        ' With size and colour enabled, an untouched row with neither size nor colour filled in is
        ' treated as empty.
        Dim tagliaVal As Boolean = If(rigaNonValida AndAlso Manager.CFGManager.DisabilitaTagliaColore = False AndAlso gridRighe.GetValue("Taglia") Is Nothing AndAlso gridRighe.GetValue("Colore") Is Nothing,
                     True, False)
        ' With size and colour disabled, an untouched row whose size and colour still hold the
        ' configured defaults is treated as empty.
        Dim tagliaDefault As Boolean = If(rigaNonValida AndAlso Manager.CFGManager.DisabilitaTagliaColore = True AndAlso Convert.ToString(gridRighe.GetValue("Taglia")) = Manager.CFGManager.TagliaDefault AndAlso
                    Convert.ToString(gridRighe.GetValue("Colore")) = Manager.CFGManager.ColoreDefault,
                     True, False)

        ' Empty rows are dropped instead of validated, so leaving a blank new row does not raise
        ' validation errors.
        If rigaNonValida AndAlso (tagliaVal Or tagliaDefault) Then
            ' l'utente sta tentando di cancellare una riga appena aggiunta senza aver inserito codice e taglia

            Try
                e.Cancel = True
                ' The flag is raised only while the edit is being cancelled, and the Finally block
                ' clears it even if a cancel call throws.
                cancellaDati = True
                gridRighe.GetRow.CancelEdit()
                gridRighe.CancelCurrentEdit()
            Finally
                cancellaDati = False
            End Try
        Else
            Try
                ' The inverse of the "force existing articles" checkbox is passed to the row
                ' validation.
                If Not validaRiga(Not chkForzaArticoliEsistenti.Checked) Then
                    e.Cancel = True
                Else
                    ' verifica se è stato inserito un'articolo di ns. produzione. in tal caso, non è presente 
                    ' nei documenti di rifornimento. va inserito come articolo nuovo
                    Dim ArticoloRiga As String = CStr(gridRighe.GetValue("Articolo"))
                    Dim TagliaRiga As String = CStr(gridRighe.GetValue("Taglia"))
                    Dim ColoreRiga As String = If(gridRighe.GetValue("Colore") Is Nothing, Nothing, gridRighe.GetValue("Colore").ToString())


                    ' An article is matched on code, size and colour together; the first match is
                    ' used.
                    Dim NuovoArticolo = (From art In lstArticoli
                                         Where art.codice = ArticoloRiga AndAlso art.Taglia = TagliaRiga AndAlso art.Colore = ColoreRiga
                                         Select art).FirstOrDefault

                    ' An unknown article is built from the row cells, with missing text fields set
                    ' to an empty string and missing original price and discount set to zero.
                    If NuovoArticolo Is Nothing Then

                        NuovoArticolo = New Articolo(
                                ArticoloRiga,
                                TagliaRiga,
                                ColoreRiga,
                                If(gridRighe.GetValue("Descrizione") Is Nothing, "", gridRighe.GetValue("Descrizione").ToString),
                                If(gridRighe.GetValue("Barcode") Is Nothing, "", gridRighe.GetValue("Barcode").ToString),
                                CDec(gridRighe.GetValue("costo")),
                                CDec(gridRighe.GetValue("Prezzo")),
                                If(gridRighe.GetValue("Marchio") Is Nothing, "", gridRighe.GetValue("Marchio").ToString),
                                If(gridRighe.GetValue("Reparto") Is Nothing, "", gridRighe.GetValue("Reparto").ToString),
                                If(gridRighe.GetValue("Gruppo") Is Nothing, "", gridRighe.GetValue("Gruppo").ToString),
                                If(gridRighe.GetValue("Famiglia") Is Nothing, "", gridRighe.GetValue("Famiglia").ToString),
                                If(gridRighe.GetValue("Sesso") Is Nothing, "", gridRighe.GetValue("Sesso").ToString),
                                If(gridRighe.GetValue("Fascia") Is Nothing, "", gridRighe.GetValue("Fascia").ToString),
                                If(gridRighe.GetValue("Continuativo") Is Nothing, "", gridRighe.GetValue("Continuativo").ToString),
                                If(gridRighe.GetValue("Anno") Is Nothing, "", gridRighe.GetValue("Anno").ToString),
                                If(gridRighe.GetValue("Stagione") Is Nothing, "", gridRighe.GetValue("Stagione").ToString),
                                If(gridRighe.GetValue("Modello") Is Nothing, "", gridRighe.GetValue("Modello").ToString),
                                If(gridRighe.GetValue("Composizione") Is Nothing, "", gridRighe.GetValue("Composizione").ToString),
                                If(gridRighe.GetValue("PrezzoOriginale") Is Nothing, 0D, CDec(gridRighe.GetValue("PrezzoOriginale").ToString)),
                                If(gridRighe.GetValue("Sconto") Is Nothing, 0, CInt(gridRighe.GetValue("sconto").ToString))
                            )

                        ' The new article is added to the list and the articles are reloaded, so a
                        ' later row with the same code, size and colour finds it instead of
                        ' creating it again.
                        lstArticoli.Add(NuovoArticolo)
                        caricaArticoli()
                    End If
                    ultimoArticolo = NuovoArticolo
                    rigaPreparata = False
                End If
            Catch ex As Exception
                ' On error the message is shown and logged, but the add is not cancelled.
                frmDorvoRio.segnalaErrore(ex.Message)
                MyLog.SystemError("viewCreaPL", "Errore nell'inserimento di una nuova riga celle", ex)
            End Try
        End If

        ' Totals are recalculated on every path, including a dropped or rejected row.
        RicalcolaTotaliDocumento()
    End Sub

    ''' <summary>
    ''' A changed row is validated as a new one is in gridRighe_AddingRecord, and the totals
    ''' follow.
    ''' </summary>
    Private Sub gridRighe_UpdatingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gridRighe.UpdatingRecord
        If Not validaRiga(Not chkForzaArticoliEsistenti.Checked) Then
            e.Cancel = True
        End If
        RicalcolaTotaliDocumento()
    End Sub

    Private Sub gridRighe_CellUpdated(ByVal sender As Object, ByVal e As ColumnActionEventArgs) Handles gridRighe.CellUpdated
        rigaLasciata = False
        RicalcolaTotaliDocumento()
    End Sub

    ''' <summary>AddingRecord counts the rows before the new one is among them: the totals follow it once added.</summary>
    Private Sub gridRighe_RecordAdded(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridRighe.RecordAdded
        RicalcolaTotaliDocumento()
    End Sub

    ''' <summary>
    ''' The grid keeps the row being typed when it is left (UpdateOnLeave off): a row typed is
    ''' added, an untouched one dropped, and the totals follow. After a message about the row, Mono
    ''' raises Leave again for the same click each time the window is activated again, so a row
    ''' once closed is not closed again on leaving until one of its cells is changed.
    ''' </summary>
    Private Sub gridRighe_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridRighe.Leave
        If rigaLasciata Then Return
        rigaLasciata = True
        togliNuovaRiga()
        RicalcolaTotaliDocumento()
    End Sub

    ''' <summary>Delete on a row removes it as 'Cancella Riga' does, asking first.</summary>
    Private Sub gridRighe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gridRighe.KeyDown
        If e.KeyCode = Keys.Delete AndAlso gridRighe.GetRow IsNot Nothing AndAlso gridRighe.GetRow.RowType = RowType.Record Then
            e.Handled = True
            cancellaRiga()
            RicalcolaTotaliDocumento()
        End If
    End Sub

    Private Sub gridRighe_CellValueChanged(ByVal sender As Object, ByVal e As ColumnActionEventArgs) Handles gridRighe.CellValueChanged
    End Sub

    Private Sub gridRighe_CurrentCellChanging(ByVal sender As Object, ByVal e As CurrentCellChangingEventArgs) Handles gridRighe.CurrentCellChanging
    End Sub

    ''' <summary>The checks of a save, without saving.</summary>
    Private Sub btnControlla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnControlla.Click
        salva(True)
    End Sub

    Private Sub gridDocumenti_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridDocumenti.SelectionChanged
        If DOCTBindingSource.Current IsNot Nothing Then
            IDTSel = CType(DOCTBindingSource.Current, DocumentiT).ID
            ' The row grid shows the rows of the packing list selected.
            DOCDBindingSource.DataSource = (From obj In ctx.DocumentiD Where obj.IDT = IDTSel Select obj).ToList
            RicalcolaTotaliDocumento()
        End If
    End Sub

    Private Sub gridDocumenti_FilterApplied(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridDocumenti.FilterApplied
        gridDocumenti.MoveLast()
    End Sub

    ''' <summary>
    ''' Runs once, when the main form reports this view loaded: shops, suppliers, seasons, the
    ''' grid pick-lists and defaults, the articles, then the packing lists still to be exported.
    ''' </summary>
    Private Sub VistaCaricata(ByVal Vista As String)
        If Vista.Contains(Me.Name) Then
            RemoveHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
            Try
                CaricaNegozi()
                CaricaFornitori()
                caricaStagioni()
                caricaDefinizioniArticoli()

                edQtaDefault.Value = CFGManager.QtaDefaultInCreaPLeOrdini
                gridRighe.RootTable.Columns("Quantita").DefaultValue = CFGManager.QtaDefaultInCreaPLeOrdini
                If CFGManager.DisabilitaTagliaColore Then
                    ' Rows take the configured size and colour, which the user doesn't choose.
                    gridRighe.RootTable.Columns("Taglia").DefaultValue = CFGManager.TagliaDefault
                    gridRighe.RootTable.Columns("Colore").DefaultValue = CFGManager.ColoreDefault
                    gridRighe.RootTable.Columns("Taglia").Visible = False
                    gridRighe.RootTable.Columns("Colore").Visible = False
                End If
                If CFGManager.DisabilitaNrViaggioPL Then
                    lblViaggio.Visible = False
                    NumeroViaggioEditBox.Visible = False
                End If

                caricaArticoli()
                caricaDocumenti(False, True)
            Catch ex As Exception
                frmDorvoRio.segnalaErrore("Errore nel caricamento della vista: " & ex.Message)
                MyLog.SystemError("viewCreaPL", "Errore nel caricamento della vista", ex)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Commercial seasons (two letters, as the document's Stagione) for the document, weather
    ''' seasons (one letter, as the row's Stagione) for the article defaults.
    ''' </summary>
    Private Sub caricaStagioni()
        Dim dm As New DesvarManager
        cmbStagione.Items.Clear()
        For Each st As DesvarManager.DesVar In dm.leggi("STAGIONECOMM", "")
            cmbStagione.Items.Add(st.Codice & " - " & st.Descrizione, st.Codice)
        Next
        cmbStagioneArticolo.Items.Clear()
        For Each st As DesvarManager.DesVar In dm.leggi("STAGIONEMETEO", "")
            cmbStagioneArticolo.Items.Add(st.Codice & " - " & st.Descrizione, st.Codice)
        Next
    End Sub

    Private Sub cmdViewManager_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick
        Select Case e.Command.Key
            Case "cmdSalva"
                salva()
            Case "cmdNuovo"
                nuovo(False)
            Case "cmdEsci"
                Esci()
            Case "cmdDefinizioni"
                Dim f As New frmDefinizioni(frmDefinizioni.tipoDefinizioni.Articolo)
                f.ShowDialog(Me)
                f.Dispose()
                caricaDefinizioniArticoli()
            Case "cmdCancella"
                cancella()
            Case "cmdCancellaRiga"
                cancellaRiga()
                RicalcolaTotaliDocumento()
            Case "cmdCreaFilePL"
                creaPL()
            Case "cmdImportaPL"
                creaPL(True)
            Case "cmdDuplicaPL"
                Duplica()
            Case "cmdTaglieColori"
                aggiungiRigheTagliaColore()
                RicalcolaTotaliDocumento()
            Case "cmdStampaBarcode"
                StampaBarcodeRighe()
            Case "cmdImportaLista"
                importaListaBarcode()
                RicalcolaTotaliDocumento()
            Case "cmdImportaListaConAnagrafica"
                importaListaBarcodeConAnagrafica()
                RicalcolaTotaliDocumento()
        End Select
    End Sub

    ''' <summary>
    ''' Lists the packing lists still to be exported (no Stato) or the exported/imported ones.
    ''' An empty pending list starts a new packing list.
    ''' </summary>
    Private Sub caricaDocumenti(ByVal completati As Boolean, ByVal blnDaFormPrincipale As Boolean)
        Try
            Me.gridDocumenti.RemoveFilters()

            gridRighe.DataSource = Nothing
            DOCDBindingSource.DataSource = Nothing
            gridRighe.Refetch()
            gridRighe.Refresh()

            Dim tipo As String = PLManager.tipoOriginePL.PL.ToString()
            If Not completati Then
                DOCTBindingSource.DataSource = (From obj In ctx.DocumentiT Where obj.TipoDocumento = tipo AndAlso obj.Stato Is Nothing Select obj).ToList
                If Not gridDocumenti.GetDataRows Is Nothing Then
                    If gridDocumenti.GetDataRows.Count = 0 Then
                        nuovo(True)
                    Else
                        gridDocumenti.MoveLast()
                    End If
                End If
            Else
                DOCTBindingSource.DataSource = (From obj In ctx.DocumentiT Where obj.TipoDocumento = tipo AndAlso obj.Stato IsNot Nothing Select obj).ToList
                If Not gridDocumenti.GetDataRows Is Nothing AndAlso gridDocumenti.GetDataRows.Count > 0 Then
                    gridDocumenti.MoveLast()
                End If
            End If

            gridRighe.DataSource = DOCDBindingSource
            ' New rows take the season and year in the boxes, which were set while the rows were unbound.
            cmbStagione_SelectedValueChanged(Me, New System.EventArgs)
            edAnnoStagione_ValueChanged(Me, New System.EventArgs)
            RicalcolaTotaliDocumento()
        Catch ex As Exception
            frmDorvoRio.segnalaErrore(ex.Message)
            MyLog.SystemError("viewCreaPL", "Errore nel carico di tutti i documenti", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a new packing list with the current season, unless the current one is itself still
    ''' unsaved (ID 0).
    ''' </summary>
    Private Sub nuovo(ByVal blnDaFormPrincipale As Boolean)
        Try
            If controllaDatiDaSalvare(blnDaFormPrincipale) AndAlso DOCTBindingSource.DataSource IsNot Nothing Then
                If DOCTBindingSource.Current Is Nothing OrElse CType(DOCTBindingSource.Current, DocumentiT).ID <> 0 Then
                    DOCTBindingSource.AddNew()
                    ' The new packing list is the one shown (Mono's BindingSource leaves the position where it was).
                    DOCTBindingSource.Position = DOCTBindingSource.Count - 1
                    IDTSel = 0
                    DOCDBindingSource.DataSource = (From obj In ctx.DocumentiD Where obj.IDT = IDTSel Select obj).ToList
                    DataDocumentoCalendarCombo.IsNullDate = True

                    ' StagioneCorrente is the season (2 letters) followed by the year (4 digits).
                    Dim docT As DocumentiT = CType(DOCTBindingSource.Current, DocumentiT)
                    docT.Stagione = CFGManager.StagioneCorrente.Substring(0, 2)
                    docT.Anno = CFGManager.StagioneCorrente.Substring(2, 4)
                    docT.TipoDocumento = PLManager.tipoOriginePL.PL.ToString
                    ' The bound boxes show the season and year just set (Mono's BindingSource passes on no
                    ' change of the record itself, as .NET's does).
                    DOCTBindingSource.ResetBindings(False)
                    RicalcolaTotaliDocumento()
                End If
            End If
        Catch ex As Exception
            MyLog.SystemError("viewCreaPL", "Errore in creazione nuova PackingList", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Checks header and rows, then stores the packing list and its rows (new ones inserted,
    ''' existing ones stamped). Missing size, colour, quantity or description block the save;
    ''' unknown articles, missing barcodes and zero cost or price only ask for confirmation.
    ''' soloControllo runs the checks only (Controlla).
    ''' </summary>
    Private Function salva(Optional ByVal soloControllo As Boolean = False) As Boolean
        If Not validaTestata() Then Return False
        Try
            If Not togliNuovaRiga() Then Return False

            If righeDaCorreggere("Taglia", New GridEXFilterCondition(gridRighe.RootTable.Columns("Taglia"), ConditionOperator.IsNull, Nothing), "Alcune righe presentano TAGLIA non inserita!", True) _
                OrElse righeDaCorreggere("Colore", New GridEXFilterCondition(gridRighe.RootTable.Columns("Colore"), ConditionOperator.IsNull, Nothing), "Alcune righe presentano COLORE non inserito!", True) _
                OrElse righeDaCorreggere("Quantita", New GridEXFilterCondition(gridRighe.RootTable.Columns("Quantita"), ConditionOperator.LessThanOrEqualTo, 0), "Alcune righe presentano QUANTITA' non inserita!", True) _
                OrElse righeDaCorreggere("Descrizione", New GridEXFilterCondition(gridRighe.RootTable.Columns("Descrizione"), ConditionOperator.IsNull, Nothing), "Alcune righe presentano DESCRIZIONE non inserita!", True) _
                OrElse righeDaCorreggere("Articolo", New GridEXFilterCondition(gridRighe.RootTable.Columns("Articolo"), ConditionOperator.Equal, ART_NON_ESISTENTE), "Alcune righe sono associate ad ARTICOLI NON ESISTENTI in anagrafica!", False) _
                OrElse righeDaCorreggere("Barcode", New GridEXFilterCondition(gridRighe.RootTable.Columns("Barcode"), ConditionOperator.IsNull, Nothing), "Alcune righe presentano BARCODE non inseriti!", False) Then
                Return False
            End If
            ' Zero cost or price only counts on rows of known articles.
            Dim filtroCosto As New GridEXFilterCondition(gridRighe.RootTable.Columns("Costo"), ConditionOperator.Equal, 0)
            filtroCosto.AddCondition(New GridEXFilterCondition(gridRighe.RootTable.Columns("Articolo"), ConditionOperator.NotEqual, ART_NON_ESISTENTE))
            Dim filtroPrezzo As New GridEXFilterCondition(gridRighe.RootTable.Columns("Prezzo"), ConditionOperator.Equal, 0)
            filtroPrezzo.AddCondition(New GridEXFilterCondition(gridRighe.RootTable.Columns("Articolo"), ConditionOperator.NotEqual, ART_NON_ESISTENTE))
            If righeDaCorreggere("Costo", filtroCosto, "Alcune righe presentano COSTO o PREZZO a 0!", False) _
                OrElse righeDaCorreggere("Prezzo", filtroPrezzo, "Alcune righe presentano COSTO o PREZZO a 0!", False) Then
                Return False
            End If
            If soloControllo Then Return True

            Dim docT As DocumentiT
            If DOCTBindingSource.Current Is Nothing Then
                ' No current record: the header is built from the boxes, with the numbers padded
                ' and the trip taken from the document number when it is blank.
                Dim strNumDoc As String = NumeroDocumentoEditBox.Text.Replace(".", "").PadLeft(lenDDT, "0"c)
                docT = New DocumentiT
                docT.IDNegozio = cmbIDNegozio.Value.ToString()
                docT.Fornitore = cmbFornitore.Value.ToString()
                docT.NumeroDocumento = strNumDoc
                docT.DataDocumento = DataDocumentoCalendarCombo.Value
                docT.NumeroViaggio = If(NumeroViaggioEditBox.Text.Trim() <> "", NumeroViaggioEditBox.Text.Replace(".", "").PadLeft(lenViaggio, "0"c), strNumDoc.Substring(lenDDT - lenViaggio, lenViaggio))
            Else
                docT = CType(DOCTBindingSource.Current, DocumentiT)
            End If

            If docT.ID = 0 Then
                docT.TipoDocumento = PLManager.tipoOriginePL.PL.ToString()
                docT.UserIns = My.User.Name
                docT.DataIns = Now
                ctx.DocumentiT.InsertOnSubmit(docT)
            Else
                docT.UserMod = My.User.Name
                docT.DataMod = Now
            End If
            For Each docD As DocumentiD In DOCDBindingSource.List
                If docD.ID = 0 Then
                    docD.DocumentiT = docT
                    docD.UserIns = My.Computer.Name
                    docD.DataIns = Now()
                    ctx.DocumentiD.InsertOnSubmit(docD)
                Else
                    docD.UserMod = My.Computer.Name
                    docD.DataMod = Now()
                End If
            Next
            ctx.SubmitChanges()
            IDTSel = docT.ID
            Return True
        Catch ex As Exception
            MyLog.SystemError("viewCreaPL", "Errore in salvataggio dati", ex)
            frmDorvoRio.segnalaErrore("Errore nel salvataggio dei dati: " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True when some row meets the condition and the save must stop: always when blocking,
    ''' otherwise when the user doesn't confirm. The first such row and its cell are selected.
    ''' </summary>
    Private Function righeDaCorreggere(ByVal colonna As String, ByVal filtro As GridEXFilterCondition, ByVal messaggio As String, ByVal bloccante As Boolean) As Boolean
        If CInt(gridRighe.GetTotal(gridRighe.RootTable.Columns(colonna), AggregateFunction.Count, filtro)) = 0 Then Return False
        If bloccante Then
            frmMsgBox.MostraMessaggio(messaggio & vbCrLf & "Impossibile salvare i dati inseriti.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        ElseIf frmMsgBox.MostraMessaggio(messaggio & vbCrLf & "Sei sicuro di voler salvare i dati inseriti?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
            Return False
        End If
        gridRighe.Find(filtro, -1, 1)
        gridRighe.Col = gridRighe.RootTable.Columns(colonna).Position
        Return True
    End Function

    ''' <summary>
    ''' The header needs shop, supplier, number, date and (unless seasons are off) the season.
    ''' With trip numbers on, the number must be numeric, as the file name is built from it.
    ''' </summary>
    Private Function validaTestata() As Boolean
        Dim numero As String = NumeroDocumentoEditBox.Text
        For Each c As Char In charNonOK
            numero = numero.Replace(c, "")
        Next
        Dim messaggio As String = Nothing
        Dim controllo As Control = Nothing
        If Trim(DBNull2STR(cmbIDNegozio.Value)) = "" Then
            messaggio = "Selezionare il NEGOZIO destinatario." : controllo = cmbIDNegozio
        ElseIf Trim(DBNull2STR(cmbFornitore.Value)) = "" Then
            messaggio = "Selezionare il FORNITORE." : controllo = cmbFornitore
        ElseIf numero.Trim = "" Then
            messaggio = "Inserire il NUMERO del documento." : controllo = NumeroDocumentoEditBox
        ElseIf Not CFGManager.DisabilitaNrViaggioPL AndAlso Not IsNumeric(numero) Then
            messaggio = "Il NUMERO del documento deve essere numerico." : controllo = NumeroDocumentoEditBox
        ElseIf DataDocumentoCalendarCombo.IsNullDate Then
            messaggio = "Inserire la DATA del documento." : controllo = DataDocumentoCalendarCombo
        ElseIf Not CFGManager.DisabilitaStagione AndAlso Trim(DBNull2STR(cmbStagione.SelectedValue)) = "" Then
            messaggio = "Selezionare la STAGIONE del documento." : controllo = cmbStagione
        End If
        If messaggio Is Nothing Then Return True
        frmMsgBox.MostraMessaggio(messaggio & vbCrLf & "Impossibile salvare i dati inseriti.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        controllo.Focus()
        Return False
    End Function

    ''' <summary>
    ''' Closes the row being added before a save: an untouched one (no article) is dropped, a
    ''' filled one is committed. False when the filled row doesn't pass its checks.
    ''' </summary>
    Private Function togliNuovaRiga() As Boolean
        If gridRighe.GetRow Is Nothing Then Return True
        If gridRighe.GetRow.RowType = RowType.NewRecord AndAlso Cella("Articolo") = "" Then
            Try
                cancellaDati = True
                gridRighe.CancelCurrentEdit()
            Finally
                cancellaDati = False
            End Try
            Return True
        End If
        gridRighe.UpdateData()
        ' A row still waiting to be added after the commit was refused by its checks.
        Return gridRighe.GetRow Is Nothing OrElse gridRighe.GetRow.RowType <> RowType.NewRecord OrElse Cella("Articolo") = ""
    End Function

    ''' <summary>
    ''' True when a new packing list may be started. Unsaved changes (new or changed rows or
    ''' header, deleted rows) are offered for saving first, unless the list is just being loaded.
    ''' </summary>
    Private Function controllaDatiDaSalvare(ByVal blnDaFormPrincipale As Boolean) As Boolean
        If blnDaFormPrincipale Then Return True
        Dim modifiche As System.Data.Linq.ChangeSet = ctx.GetChangeSet()
        Dim modificato As Boolean = modifiche.Updates.Count > 0 OrElse modifiche.Deletes.Count > 0
        If DOCDBindingSource.DataSource IsNot Nothing Then
            For Each docD As DocumentiD In DOCDBindingSource.List
                If docD.ID = 0 Then modificato = True
            Next
        End If
        If Not modificato Then Return True
        If frmMsgBox.MostraMessaggio("I dati correnti sono stati modificati." & vbCrLf & "Vuoi salvare i dati modificati?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, Nothing, Nothing) Then
            Return salva()
        End If
        Return True
    End Function

    ''' <summary>
    ''' Checks the row being stored and completes it. The article code is required, without the
    ''' characters of charNonOK. A known article fills the empty cells, keeping what the user typed
    ''' (a price, a discount), or all of them in the new row prepared from another article; when
    ''' size or colour is missing, it offers its sizes and colours. With permettiNuovo False an
    ''' article that isn't known is refused. A missing barcode is built unless the configuration
    ''' asks for one.
    ''' </summary>
    Private Function validaRiga(ByVal permettiNuovo As Boolean) As Boolean
        If Not validaDati OrElse cancellaDati Then Return True
        Try
            Dim articolo As String = Cella("Articolo")
            If articolo = ART_NON_ESISTENTE Then Return True
            If articolo = "" OrElse articolo.IndexOfAny(charNonOK) >= 0 Then
                Return rigaNonValida("Articolo", "Codice ARTICOLO mancante o con caratteri non ammessi (" & New String(charNonOK) & ").")
            End If
            If DBNull2STR(gridRighe.GetValue("Articolo")) <> articolo Then gridRighe.SetValue("Articolo", articolo)

            Dim taglia As String = Cella("Taglia")
            Dim colore As String = Cella("Colore")
            Dim esiste As Boolean = lstArticoli IsNot Nothing AndAlso lstArticoli.Exists(Function(a) a.codice = articolo)
            If CFGManager.DisabilitaTagliaColore Then
                If taglia = "" Then taglia = CFGManager.TagliaDefault
                If colore = "" Then colore = CFGManager.ColoreDefault
            ElseIf esiste Then
                If taglia = "" Then taglia = If(selezionataglie(articolo), "")
                If taglia <> "" AndAlso colore = "" Then colore = If(selezionacolore(articolo, taglia), "")
            End If
            If taglia = "" Then Return rigaNonValida("Taglia", "TAGLIA non inserita.")
            If colore = "" Then Return rigaNonValida("Colore", "COLORE non inserito.")
            If DBNull2STR(gridRighe.GetValue("Taglia")) <> taglia Then gridRighe.SetValue("Taglia", taglia)
            If DBNull2STR(gridRighe.GetValue("Colore")) <> colore Then gridRighe.SetValue("Colore", colore)

            Dim trovato As DocumentiManager.Articolo = Nothing
            If lstArticoli IsNot Nothing Then
                trovato = lstArticoli.Find(Function(a) a.codice = articolo AndAlso a.taglia = taglia AndAlso a.colore = colore)
            End If
            If trovato IsNot Nothing Then
                ' the new row prepared from the last article and typed over with another one: this one's values, not that one's
                If gridRighe.GetRow.RowType = RowType.NewRecord AndAlso rigaPreparata AndAlso trovato IsNot ultimoArticolo Then riempiRigaDaArticolo(trovato, False)
                riempiRigaDaArticolo(trovato, True)
            ElseIf Not permettiNuovo Then
                Return rigaNonValida("Articolo", "Articolo " & articolo & " " & taglia & " " & colore & " NON PRESENTE: sono ammessi solo articoli già esistenti.")
            End If

            If Cella("Barcode") = "" AndAlso Not CFGManager.RichiediBarcode Then
                Dim anno As String = "00" & Cella("Anno")
                gridRighe.SetValue("Barcode", DocumentiManager.getBarcode(articolo, taglia, colore, anno.Substring(anno.Length - 2, 2) & Cella("Stagione")))
            End If
            If Val(DBNull2STR(gridRighe.GetValue("Quantita"))) <= 0 Then Return rigaNonValida("Quantita", "QUANTITA' non inserita.")
            Return True
        Catch ex As Exception
            frmDorvoRio.segnalaErrore(ex.Message)
            MyLog.SystemError("viewCreaPL", "Errore nel controllo dati riga", ex)
            Return False
        End Try
    End Function

    ''' <summary>The text of a cell of the current row, trimmed; "" when empty (a cell of the new row not filled in is Nothing).</summary>
    Private Function Cella(ByVal colonna As String) As String
        Return If(DBNull2STR(gridRighe.GetValue(colonna)), "").Trim
    End Function

    ''' <summary>Shows why the row is refused, puts the cursor on the cell and returns False.</summary>
    Private Function rigaNonValida(ByVal colonna As String, ByVal messaggio As String) As Boolean
        frmMsgBox.MostraMessaggio(messaggio, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        gridRighe.Col = gridRighe.RootTable.Columns(colonna).Position
        Return False
    End Function

    ''' <summary>
    ''' Writes the article's values in the current row: all of them for the row being prepared
    ''' from the last article or typed over with another (not size, colour or barcode), or only
    ''' the empty cells.
    ''' </summary>
    Private Sub riempiRigaDaArticolo(ByVal art As DocumentiManager.Articolo, ByVal soloVuote As Boolean)
        Dim dataDocumento As Object = If(DataDocumentoCalendarCombo.IsNullDate, Nothing, CObj(DataDocumentoCalendarCombo.Value))
        Dim valori As New Dictionary(Of String, Object) From {
            {"Articolo", art.codice}, {"Descrizione", art.descrizione}, {"Marchio", art.marchio}, {"Reparto", art.reparto},
            {"Gruppo", art.gruppo}, {"Famiglia", art.famiglia}, {"Sesso", art.sesso}, {"Fascia", art.fasciaEta},
            {"Continuativo", If(art.continuativo = "Y", "Y", "")}, {"Stagione", art.stagione}, {"Anno", art.anno},
            {"Modello", art.modello}, {"Composizione", art.composizione}, {"Costo", art.costo},
            {"Prezzo", art.prezzo(DBNull2STR(cmbIDNegozio.Value), dataDocumento)}, {"PrezzoOriginale", art.prezzoOriginale},
            {"Sconto", If(art.Sconto = 0, CInt(txtScontoOutlet.Value), art.Sconto)}}
        If soloVuote Then valori.Add("Barcode", art.barcode)
        For Each kv As KeyValuePair(Of String, Object) In valori
            If Not soloVuote OrElse Cella(kv.Key) = "" Then
                gridRighe.SetValue(kv.Key, kv.Value)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The row being added starts from the last article stored, unless existing articles are
    ''' forced or an empty row is being dropped.
    ''' </summary>
    Private Sub gridRighe_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridRighe.SelectionChanged
        Try
            If gridRighe.GetRow IsNot Nothing AndAlso gridRighe.GetRow.RowType = RowType.NewRecord Then rigaPreparata = False
            If gridRighe.GetRow IsNot Nothing AndAlso gridRighe.GetRow.RowType = RowType.NewRecord AndAlso Not cancellaDati AndAlso Not chkForzaArticoliEsistenti.Checked Then
                rigaPreparata = ultimoArticolo IsNot Nothing
                If rigaPreparata Then riempiRigaDaArticolo(ultimoArticolo, False)
                gridRighe.Col = gridRighe.RootTable.Columns("Articolo").Position
            End If
        Catch ex As Exception
            MyLog.SystemError("viewCreaPL", "Errore nel cambio di selezione delle righe", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the articles once (catalogue and document rows) and binds them to the article
    ''' pick-list; with a forced season or year, only the articles of that season and year.
    ''' </summary>
    Private Sub caricaArticoli()
        Try
            If lstArticoli Is Nothing Then lstArticoli = DocumentiManager.getArticoli()
            Dim elenco As List(Of DocumentiManager.Articolo) = lstArticoli.FindAll(Function(a) (String.IsNullOrEmpty(defaultAnno) OrElse a.anno = defaultAnno) AndAlso (String.IsNullOrEmpty(defaultStagione) OrElse a.stagione = defaultStagione))
            DirectCast(gridRighe.DropDowns("Articolo"), GridEX).SetDataBinding(elenco, "Articolo")
        Catch ex As Exception
            frmDorvoRio.segnalaErrore("Errore nel caricamento degli articoli: " & ex.Message)
            MyLog.SystemError("viewCreaPL", "Errore nel caricamento degli articoli", ex)
        End Try
    End Sub

    ''' <summary>Quantity and cost totals of the rows; "--" when a row can't be read.</summary>
    Private Sub RicalcolaTotaliDocumento()
        Try
            Dim totPrz As Decimal = 0
            Dim totQta As Integer = 0
            For Each row As GridEXRow In gridRighe.GetDataRows
                Dim qta As Integer = CInt(row.Cells("Quantita").Value)
                totQta += qta
                totPrz += qta * CDec(row.Cells("Costo").Value)
            Next
            txtTotQta.Text = totQta.ToString("#,##0")
            txtTotPrz.Text = totPrz.ToString("#,##0.00")
        Catch ex As Exception
            txtTotQta.Text = "--"
            txtTotPrz.Text = "--"
        End Try
    End Sub

    ''' <summary>Sizes of the article in the catalogue, chosen in a dialog; Nothing when cancelled.</summary>
    Private Function selezionataglie(ByVal articolo As String) As String
        cmdSelezioneArticoloTaglia = MyCastDB.NuovoCommand("SELECT Articolo.Articolo,Articolo.Descrizione,Articolo.Taglia,tblTaglia.Descrizione AS descTaglia  FROM Articolo LEFT JOIN tblTaglia ON Articolo.Taglia = tblTaglia.Codice WHERE (Articolo = @Articolo AND Stato = @StatoArticolo) GROUP BY Articolo.Articolo,Articolo.Descrizione,Articolo.Taglia,tblTaglia.Descrizione, tblTaglia.Sequenza ORDER BY tblTaglia.Sequenza")
        cmdSelezioneArticoloTaglia.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", MyCastDB.tipiDati.Testo, 50))
        cmdSelezioneArticoloTaglia.Parameters.Add(MyCastDB.NuovoParametro("@StatoArticolo", MyCastDB.tipiDati.Testo, 10))
        cmdSelezioneArticoloTaglia.Parameters("@Articolo").Value = articolo
        cmdSelezioneArticoloTaglia.Parameters("@StatoArticolo").Value = "Visibile"
        Using frmSelezione As New SelectDialog(cmdSelezioneArticoloTaglia, VisibleColsArticoloTaglia, False, Nothing, CFGManager.BeepSuRichiestaTagliaColore, False, True)
            If frmSelezione.ShowDialog(Me) = DialogResult.OK Then Return frmSelezione.TagliaArticoloSelezionato
        End Using
        Return Nothing
    End Function

    ''' <summary>Colours of the article and size in the catalogue, chosen in a dialog; Nothing when cancelled.</summary>
    Private Function selezionacolore(ByVal articolo As String, ByVal taglia As String) As String
        cmdSelezioneArticoloTagliaColore = MyCastDB.NuovoCommand("SELECT Articolo.Articolo, Articolo.Descrizione, tblTaglia.Descrizione AS Taglia, tblColore.Descrizione AS Colore " &
                "FROM Articolo LEFT OUTER JOIN tblTaglia ON tblTaglia.Codice = Articolo.Taglia LEFT OUTER JOIN tblColore ON Articolo.Colore = tblColore.Codice " &
                "WHERE (Articolo.Articolo = @Articolo AND Articolo.Taglia = @Taglia AND Stato = @StatoArticolo ) " &
                " GROUP BY Articolo.Articolo, Articolo.Descrizione, tblTaglia.Descrizione , tblColore.Descrizione , tblTaglia.Sequenza,tblColore.Sequenza " &
                " ORDER BY tblTaglia.Sequenza, tblColore.Sequenza ")
        cmdSelezioneArticoloTagliaColore.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", MyCastDB.tipiDati.Testo, 50))
        cmdSelezioneArticoloTagliaColore.Parameters.Add(MyCastDB.NuovoParametro("@Taglia", MyCastDB.tipiDati.Testo, 10))
        cmdSelezioneArticoloTagliaColore.Parameters.Add(MyCastDB.NuovoParametro("@StatoArticolo", MyCastDB.tipiDati.Testo, 10))
        cmdSelezioneArticoloTagliaColore.Parameters("@Articolo").Value = articolo
        cmdSelezioneArticoloTagliaColore.Parameters("@Taglia").Value = taglia
        cmdSelezioneArticoloTagliaColore.Parameters("@StatoArticolo").Value = "Visibile"
        Using frmSelezione As New SelectDialog(cmdSelezioneArticoloTagliaColore, VisibleColsArticoloTagliaColore, False, Nothing, CFGManager.BeepSuRichiestaTagliaColore, False, True)
            If frmSelezione.ShowDialog(Me) = DialogResult.OK Then Return frmSelezione.ColoreArticoloSelezionato
        End Using
        Return Nothing
    End Function

    Private Sub cancellaRiga()
        If gridRighe.GetRow IsNot Nothing AndAlso gridRighe.GetRow.RowType = RowType.Record Then
            If frmMsgBox.MostraMessaggio("Sei proprio sicuro di voler cancellare la riga selezionata?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                ' A row never saved is only taken off the grid; a stored one is deleted at the next save.
                If CType(DOCDBindingSource.Current, DocumentiD).ID <> 0 Then
                    ctx.DocumentiD.DeleteOnSubmit(CType(DOCDBindingSource.Current, DocumentiD))
                End If
                gridRighe.GetRow.Delete()
            End If
        End If
    End Sub

    Private Sub cancella()
        If gridDocumenti.GetRow IsNot Nothing Then
            If frmMsgBox.MostraMessaggio("Sei proprio sicuro di voler cancellare il documento selezionato?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                Try
                    Dim docT As DocumentiT = CType(DOCTBindingSource.Current, DocumentiT)
                    If docT.ID <> 0 Then
                        ctx.DocumentiD.DeleteAllOnSubmit(docT.DocumentiD)
                        ctx.DocumentiT.DeleteOnSubmit(docT)
                        ctx.SubmitChanges()
                    End If
                    gridDocumenti.GetRow.Delete()
                Catch ex As Exception
                    frmDorvoRio.segnalaErrore("Errore nella cancellazione del documento: " & ex.Message)
                End Try
            End If
        End If
    End Sub

End Class
