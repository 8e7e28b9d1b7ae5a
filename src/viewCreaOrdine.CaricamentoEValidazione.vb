' Backs the order-creation view: it loads the lookups, keeps the row grid's defaults in step with
' the season, year and quantity controls, and checks header and rows before anything is stored.
' The lookups are shops, suppliers, seasons and articles, and they load only after the main form
' reports the view loaded. A grid row passes through gridRighe_AddingRecord, which either drops it
' as untouched or hands it to validaRiga. validaRiga completes the row from the cached article
' list lstArticoli, opening the size and colour dialogs and riempiRigaDaArticolo when needed.
' caricaArticoli filters that cache by defaultAnno and defaultStagione for the article pick-list.
' The cancellaDati flag makes validaRiga accept everything while an edit is being cancelled, so it
' must be set around each cancel.
Imports System.Data.SqlClient
Imports ICSharpCode.SharpZipLib.Zip
Imports DorvoRio.Utilities
Imports DorvoRio.ExtensionMethods
Imports DorvoRio.Utilities.Validazione
Imports DorvoRio.DocumentiManager
Imports DorvoRio.Manager
Imports Janus.Windows.GridEX
Imports DorvoRio.fendalia.common

Partial Public Class viewCreaOrdine
    Inherits viewBase

    'seleziona grid (tabella articoli)

    Private Sub cmbStagioneArticolo_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbStagioneArticolo.SelectedValueChanged
        ' Acts only while the article season is forced; DBNull and Nothing are both excluded, as
        ' CStr cannot convert DBNull.
        If Me.chkForzaStagioneArticoli.Checked AndAlso cmbStagioneArticolo.SelectedValue IsNot DBNull.Value AndAlso cmbStagioneArticolo.SelectedValue IsNot Nothing Then

            ' defaultStagione does two jobs: it filters the article pick-list in caricaArticoli
            ' and is the season given to new rows.
            defaultStagione = CStr(cmbStagioneArticolo.SelectedValue)
            gridRighe.RootTable.Columns("Stagione").DefaultValue = defaultStagione
            caricaArticoli()
        End If
    End Sub

    Private Sub edAnnoArticolo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edAnnoArticolo.TextChanged
        If chkForzaStagioneArticoli.Checked Then
            ' Keeps the last two digits of a four-character year: 2024 gives "24", and 7 is padded
            ' to "0007" and gives "07".
            defaultAnno = CStr(edAnnoArticolo.Value).PadLeft(4, "0"c).Substring(2, 2)
            gridRighe.RootTable.Columns("Anno").DefaultValue = defaultAnno
            caricaArticoli()
        End If
    End Sub

    Private Sub chkForzaStagioneArticoli_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkForzaStagioneArticoli.CheckedChanged
        If chkForzaStagioneArticoli.Checked Then
            ' Same two-digit year as in edAnnoArticolo_TextChanged, here taken when forcing is
            ' switched on.
            defaultAnno = CStr(edAnnoArticolo.Value).PadLeft(4, "0"c).Substring(2, 2)
            ' With no article season chosen, defaultStagione keeps whatever value it already had.
            If cmbStagioneArticolo.SelectedValue IsNot DBNull.Value AndAlso cmbStagioneArticolo.SelectedValue IsNot Nothing Then
                defaultStagione = CStr(cmbStagioneArticolo.SelectedValue)
            End If

            gridRighe.RootTable.Columns("Anno").DefaultValue = defaultAnno
            gridRighe.RootTable.Columns("Stagione").DefaultValue = defaultStagione
        Else
            ' Clearing both filters makes caricaArticoli list every article again, and new rows
            ' take the order's season and year (cmbStagione, edAnnoStagione) instead.
            defaultAnno = Nothing
            defaultStagione = Nothing
            gridRighe.RootTable.Columns("Anno").DefaultValue = CStr(edAnnoStagione.Value).PadLeft(4, "0"c).Substring(2, 2)
            gridRighe.RootTable.Columns("Stagione").DefaultValue = CStr(cmbStagione.SelectedValue)
        End If
        ' The pick-list is rebuilt in both branches, since the filters change either way.
        caricaArticoli()
    End Sub

    Private Sub edQtaDefault_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edQtaDefault.ValueChanged
        ' Saved in the configuration, so gridRighe_AddingRecord's untouched-row test compares
        ' against the new default quantity.
        CFGManager.QtaDefaultInCreaPLeOrdini = Me.edQtaDefault.Value
        gridRighe.RootTable.Columns("Quantita").DefaultValue = CFGManager.QtaDefaultInCreaPLeOrdini
    End Sub

    ''' <summary>
    ''' Lets the user pick a size of the given article among its rows in state "Visibile". Returns
    ''' the chosen size, or Nothing on cancel, which validaRiga turns into "" and then refuses.
    ''' </summary>
    Private Function selezionataglie(ByVal articolo As String) As String

        ' A new command is built on each call; the grouping gives one row per size and
        ' description, listed in the size table's sequence order.
        cmdSelezioneArticoloTaglia = MyCastDB.NuovoCommand("SELECT Articolo.Articolo,Articolo.Descrizione,Articolo.Taglia,tblTaglia.Descrizione AS descTaglia  FROM Articolo LEFT JOIN tblTaglia ON Articolo.Taglia = tblTaglia.Codice WHERE (Articolo = @Articolo AND Stato = @StatoArticolo) GROUP BY Articolo.Articolo,Articolo.Descrizione,Articolo.Taglia,tblTaglia.Descrizione, tblTaglia.Sequenza ORDER BY tblTaglia.Sequenza")
        cmdSelezioneArticoloTaglia.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", MyCastDB.tipiDati.Testo, 50))
        cmdSelezioneArticoloTaglia.Parameters.Add(MyCastDB.NuovoParametro("@StatoArticolo", MyCastDB.tipiDati.Testo, 10))
        cmdSelezioneArticoloTaglia.Parameters("@Articolo").Value = articolo
        cmdSelezioneArticoloTaglia.Parameters("@StatoArticolo").Value = "Visibile"

        Using frmSelezione As New SelectDialog(cmdSelezioneArticoloTaglia, VisibleColsArticoloTaglia, False, Nothing, CFGManager.BeepSuRichiestaTagliaColore, False, True)
            frmSelezione.ShowDialog(Me)

            ' Only an OK answer yields a size; closing the dialog any other way returns Nothing.
            If frmSelezione.DialogResult = System.Windows.Forms.DialogResult.OK Then
                Return frmSelezione.TagliaArticoloSelezionato
            Else
                Return Nothing
            End If
        End Using
    End Function

    ''' <summary>
    ''' Same dialog as selezionataglie, narrowed to one size, returning the chosen colour or Nothing
    ''' on cancel.
    ''' </summary>
    Private Function selezionacolore(ByVal articolo As String, ByVal taglia As String) As String
        'seleziona griglia (tabella articoli)
        Me.cmdSelezioneArticoloTagliaColore.CommandText = "SELECT Articolo.Articolo, Articolo.Descrizione, tblTaglia.Descrizione AS Taglia, tblColore.Descrizione AS Colore " & _
                "FROM Articolo LEFT OUTER JOIN " & _
                "tblTaglia ON tblTaglia.Codice = Articolo.Taglia LEFT OUTER JOIN " & _
                "tblColore ON Articolo.Colore = tblColore.Codice " & _
                "WHERE (Articolo.Articolo = @Articolo AND Articolo.Taglia = @Taglia AND Stato = @StatoArticolo ) " & _
                " GROUP BY Articolo.Articolo, Articolo.Descrizione, tblTaglia.Descrizione , tblColore.Descrizione , tblTaglia.Sequenza,tblColore.Sequenza " & _
                " ORDER BY tblTaglia.Sequenza, tblColore.Sequenza "
        ' The command is reused, so the parameters of the previous choice go first.
        Me.cmdSelezioneArticoloTagliaColore.Parameters.Clear()
        Me.cmdSelezioneArticoloTagliaColore.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", MyCastDB.tipiDati.Testo, 50))
        Me.cmdSelezioneArticoloTagliaColore.Parameters.Add(MyCastDB.NuovoParametro("@Taglia", MyCastDB.tipiDati.Testo, 10))
        Me.cmdSelezioneArticoloTagliaColore.Parameters.Add(MyCastDB.NuovoParametro("@StatoArticolo", MyCastDB.tipiDati.Testo, 10))
        Me.cmdSelezioneArticoloTagliaColore.Parameters("@Articolo").Value = articolo
        Me.cmdSelezioneArticoloTagliaColore.Parameters("@Taglia").Value = taglia
        Me.cmdSelezioneArticoloTagliaColore.Parameters("@StatoArticolo").Value = "Visibile"

        Using frmSelezione As New SelectDialog(cmdSelezioneArticoloTagliaColore, VisibleColsArticoloTagliaColore, False, Nothing, CFGManager.BeepSuRichiestaTagliaColore, False, True)
            frmSelezione.ShowDialog(Me)

            ' Only an OK answer yields a colour.
            If frmSelezione.DialogResult = System.Windows.Forms.DialogResult.OK Then
                Return frmSelezione.ColoreArticoloSelezionato
            Else
                Return Nothing
            End If
        End Using
    End Function

    ''' <summary>
    ''' Writes the picked date into the header currently bound; with no header selected, it tells
    ''' the user to start a new document first.
    ''' </summary>
    Private Sub DataDocumentoCalendarCombo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataDocumentoCalendarCombo.LostFocus
        Try
            If DOCTBindingSource.Current IsNot Nothing Then
                DirectCast(Me.DOCTBindingSource.Current, DocumentiT).DataDocumento = DataDocumentoCalendarCombo.Value
            Else
                frmMsgBox.MostraMessaggio("Per inserire un nuovo documento premere il pulsante 'Nuovo - F1'", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnAdattaLarghezza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdattaLarghezza.Click
        ' Only widens or narrows the grid's columns to their content; no data changes.
        gridRighe.AutoSizeColumns()
    End Sub

    ''' <summary>
    ''' Totals over the rows shown: quantity sum and sum of quantity × cost. For example, rows (3,
    ''' 10.50) and (2, 4.00) give 5 and 39.50.
    ''' </summary>
    Private Sub RicalcolaTotaliDocumento()
        Try
            Dim totPrz As Decimal = 0
            Dim totQta As Integer = 0
            Dim qtaTemp As Integer

            For Each row As Janus.Windows.GridEX.GridEXRow In gridRighe.GetDataRows

                ' An empty cell (DBNull) makes CInt or CDec throw, so a single blank quantity or
                ' cost shows "--" in both totals.
                qtaTemp = CInt(row.Cells("Quantita").Value)

                totQta += qtaTemp

                totPrz += qtaTemp * CDec(row.Cells("Costo").Value)

            Next
            ' The "#,##0" pattern groups thousands with the current culture's separator.
            txtTotQta.Text = totQta.ToString("#,##0")
            txtTotPrz.Text = totPrz.ToString("#,##0.00")

        Catch ex As Exception
            txtTotQta.Text = "--"
            txtTotPrz.Text = "--"
        End Try

    End Sub

    ''' <summary>
    ''' Sets defaults before the configuration is read: a 4-character trip and a 7-character
    ''' document number apply when the file lacks the keys.
    ''' </summary>
    Public Sub New()
        Try
            InitializeComponent()

            ctx = New DocumentiDataContext
            ' While validaDati is True, validaRiga runs its checks; False would let every row
            ' through.
            validaDati = True
            lenViaggio = 4
            lenDDT = 7
            ' The same characters are stripped from the order number in validaTestata and refused
            ' in article codes in validaRiga.
            charNonOK = New Char() {"_"c, "."c, ","c}
            VisibleColsArticoloTaglia = New Boolean() {True, True, False, True}
            VisibleColsArticoloTagliaColore = New Boolean() {True, True, True, False, True}
            ' selezionacolore sets the text and parameters of this command on each choice.
            cmdSelezioneArticoloTagliaColore = MyCastDB.NuovoCommand()
            ' In CLIENT mode the import button and command are both turned off.
            If CFGManager.Modalita.ToUpper = "CLIENT" Then
                Me.btnImportaOrdine.Visible = False
                Me.cmdImportaOrdine.Enabled = Janus.Windows.UI.InheritableBoolean.False
            End If

            ' Document and trip numbers are sized as in the packing lists the orders become.
            Dim cfgFile As New XMLFileConfig(Application.StartupPath + "\ConfigurationFiles\PLCfg.xml")
            Dim parametri As New GesCfgParam
            Dim pl As New PLManager
            ' lenViaggio and lenDDT are passed to SplitKeyForString only when the key was read,
            ' and the MaxLength lines below take whatever values result.
            If parametri.AssegnaParametroStr(pl.NUMVIAGGIO, "NUMVIAGGIO", cfgFile) Then
                parametri.SplitKeyForString(pl.NUMVIAGGIO, pl.SEPARATORE(0), startKey, lenViaggio)
            End If
            If parametri.AssegnaParametroStr(pl.NUMDDT, "NUMDDT", cfgFile) Then
                parametri.SplitKeyForString(pl.NUMDDT, pl.SEPARATORE(0), startKey, lenDDT)
            End If
            Me.NumeroDocumentoEditBox.MaxLength = lenDDT
            Me.NumeroViaggioEditBox.MaxLength = lenViaggio
        Catch ex As Exception
            ' A failure is only logged; the view is still created, possibly with the default
            ' lengths.
            MyLog.SystemError("viewCreaOrdine", "Errore in creazione finestra", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Only light setup happens here; the data is loaded in VistaCaricata once the main form raises
    ''' LoadedObjectView.
    ''' </summary>
    Private Sub viewCreaOrdine_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        AddHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
        ' Operators never see the import button, whatever the mode.
        If CurrentUser.GetInstance.Tipo = CurrentUser.TipoUtente.operatore Then
            btnImportaOrdine.Visible = False
        End If
        txtScontoOutlet.Value = CFGManager.OutletValoreScontoDefaultCreazioneDoc
        ' The outlet discount controls appear only when packing lists are imported as outlet; the
        ' default still feeds riempiRigaDaArticolo's discount fallback.
        lblSconto.Visible = CFGManager.ImportPLComeOutlet
        txtScontoOutlet.Visible = CFGManager.ImportPLComeOutlet
    End Sub

    ''' <summary>
    ''' Runs once, when the main form reports this view loaded: shops, suppliers, seasons, the
    ''' grid pick-lists and defaults, the articles, then the orders still to be exported.
    ''' </summary>
    Private Sub VistaCaricata(ByVal Vista As String)
        ' The event is raised for other views too, so the name filters it; unhooking first keeps
        ' the loading from running twice.
        If Vista.Contains(Me.Name) Then
            RemoveHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
            Try
                CaricaNegozi()
                CaricaFornitori()
                Dim dm As New DesvarManager
                ' The order combo gets the "STAGIONECOMM" entries and the article combo the
                ' "STAGIONEMETEO" ones; each item shows "code - description" and carries the code
                ' as its value.
                cmbStagione.Items.Clear()
                For Each st As DesvarManager.DesVar In dm.leggi("STAGIONECOMM", "")
                    cmbStagione.Items.Add(st.Codice & " - " & st.Descrizione, st.Codice)
                Next
                cmbStagioneArticolo.Items.Clear()
                For Each st As DesvarManager.DesVar In dm.leggi("STAGIONEMETEO", "")
                    cmbStagioneArticolo.Items.Add(st.Codice & " - " & st.Descrizione, st.Codice)
                Next
                caricaDefinizioniArticoli()

                ' The edit box and the column default both start from the saved default quantity.
                edQtaDefault.Value = CFGManager.QtaDefaultInCreaPLeOrdini
                gridRighe.RootTable.Columns("Quantita").DefaultValue = CFGManager.QtaDefaultInCreaPLeOrdini
                ' With size and colour disabled, the columns are hidden and take the configured
                ' defaults, the same values gridRighe_AddingRecord and validaRiga compare against.
                If CFGManager.DisabilitaTagliaColore Then
                    gridRighe.RootTable.Columns("Taglia").DefaultValue = CFGManager.TagliaDefault
                    gridRighe.RootTable.Columns("Colore").DefaultValue = CFGManager.ColoreDefault
                    gridRighe.RootTable.Columns("Taglia").Visible = False
                    gridRighe.RootTable.Columns("Colore").Visible = False
                End If
                If CFGManager.DisabilitaNrViaggioPL Then
                    lblViaggio.Visible = False
                    NumeroViaggioEditBox.Visible = False
                End If

                ' The article pick-list is bound before the documents are loaded and their rows
                ' shown.
                caricaArticoli()
                caricaDocumenti(False, True)
            Catch ex As Exception
                frmDorvoRio.segnalaErrore("Errore nel caricamento della vista: " & ex.Message)
                MyLog.SystemError("viewCreaOrdine", "Errore nel caricamento della vista", ex)
            End Try
        End If
    End Sub

    Private Sub CaricaNegozi()
        Try
            ' The one list feeds both the header combo and the "Negozio" drop-down of the document
            ' grid.
            Dim lstNegLst As List(Of NegoziManager.Negozio) = New NegoziManager().ListaNegozi(False, False)
            cmbIDNegozio.Clear()
            Me.cmbIDNegozio.DataSource = lstNegLst
            CType(Me.gridDocumenti.DropDowns("Negozio"), GridEXDropDown).SetDataBinding(lstNegLst, "Negozio")
        Catch ex As Exception
            MyLog.SystemError("viewCreaOrdine", "Errore nel caricamento dei negozi", ex)
        End Try
    End Sub

    Private Sub CaricaFornitori()
        Try
            ' Only clients of supplier type are read, and they feed both the header combo and the
            ' "Fornitore" drop-down.
            Dim lstClientiLst As List(Of ClientiManager.Cliente) = New ClientiManager().leggiClienti(ClientiManager.TipoCliente.Fornitore)
            cmbFornitore.Clear()
            Me.cmbFornitore.DataSource = lstClientiLst
            CType(Me.gridDocumenti.DropDowns("Fornitore"), GridEXDropDown).SetDataBinding(lstClientiLst, "Fornitore")
        Catch ex As Exception
            MyLog.SystemError("viewCreaOrdine", "Errore nel caricamento dei fornitori", ex)
        End Try
    End Sub

    Private Sub cmdViewManager_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick
        ' Dispatches toolbar commands by key. Commands that add or remove rows recompute the
        ' totals afterwards, and the definitions dialog is followed by a reload of the article
        ' definitions.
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
                creaOrdine()
            Case "cmdImportaPL"
                creaOrdine(True)
            Case "cmdTaglieColori"
                ' The selected shop is passed as a string (DBNull becomes text through DBNull2STR)
                ' before the size/colour rows are added.
                aggiungiRigheTagliaColore(DBNull2STR(cmbIDNegozio.Value))
                AttivaRiga(True)
                RicalcolaTotaliDocumento()
            Case "cmdStampaBarcode"
                StampaBarcodeOrdine()
            Case "cmdImportaLista"
                importaListaBarcode()
                RicalcolaTotaliDocumento()
            Case "cmdImportaListaConAnagrafica"
                importaListaBarcodeConAnagrafica()
                RicalcolaTotaliDocumento()
            Case "cmdDuplicaOrdine"
                Duplica()
        End Select
    End Sub

    Private Sub btnEsci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        Esci()
    End Sub

    Private Sub Esci()
        ' Closing goes through the main form, which owns the current view.
        frmDorvoRio.objCurrentView.UnloadObjectView()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        salva()
    End Sub

    ''' <summary>The row grid shows the rows of the order selected.</summary>
    Private Sub gridDocumenti_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridDocumenti.SelectionChanged
        ' Without a current header the row grid keeps its previous rows.
        If DOCTBindingSource.Current IsNot Nothing Then
            IDTSel = CType(DOCTBindingSource.Current, DocumentiT).ID
            ' The rows come from ctx as an in-memory list filtered on the header's ID, so edits
            ' stay tracked by the same context that saves them.
            DOCDBindingSource.DataSource = (From obj In ctx.DocumentiD Where obj.IDT = IDTSel Select obj).ToList
            RicalcolaTotaliDocumento()
        End If
    End Sub

    Private Sub gridDocumenti_FilterApplied(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridDocumenti.FilterApplied
        ' After a filter the last document shown becomes current, which also reloads its rows
        ' through SelectionChanged.
        gridDocumenti.MoveLast()
    End Sub

    Private Sub gridRighe_CellUpdated(ByVal sender As Object, ByVal e As ColumnActionEventArgs) Handles gridRighe.CellUpdated
        ' Any edited cell may be a quantity or a cost, so totals are recomputed on each update.
        RicalcolaTotaliDocumento()
    End Sub

    ''' <summary>AddingRecord counts the rows before the new one is among them: the totals follow it once added.</summary>
    Private Sub gridRighe_RecordAdded(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridRighe.RecordAdded
        RicalcolaTotaliDocumento()
    End Sub

    ''' <summary>
    ''' A row left as it started (quantity 0 or the default one, no size and colour, or the
    ''' default ones) is dropped; any other is checked, and its article becomes the last one,
    ''' joining the article list when it is new.
    ''' </summary>
    Private Sub gridRighe_AddingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gridRighe.AddingRecord
        Try
            ' Val turns empty or non-numeric text into 0, so a blank quantity also counts as
            ' untouched.
            Dim qta As Integer = CInt(Val(DBNull2STR(gridRighe.GetValue("Quantita"))))
            Dim taglia As String = DBNull2STR(gridRighe.GetValue("Taglia"))
            Dim colore As String = DBNull2STR(gridRighe.GetValue("Colore"))
            ' Example: with default quantity 1 and size/colour enabled, a row with quantity 1 and
            ' no size or colour is dropped, while quantity 2 goes on to validation.
            Dim intatta As Boolean = (qta = 0 OrElse qta = CFGManager.QtaDefaultInCreaPLeOrdini) AndAlso
                If(CFGManager.DisabilitaTagliaColore, taglia = CFGManager.TagliaDefault AndAlso colore = CFGManager.ColoreDefault, taglia = "" AndAlso colore = "")
            If intatta Then
                e.Cancel = True
                Try
                    ' cancellaDati makes validaRiga return True at once while the edit is undone;
                    ' Finally restores it even if cancelling throws.
                    cancellaDati = True
                    gridRighe.GetRow.CancelEdit()
                    gridRighe.CancelCurrentEdit()
                Finally
                    cancellaDati = False
                End Try
            ElseIf Not validaRiga(Not chkForzaArticoliEsistenti.Checked) Then
                e.Cancel = True
            Else
                Dim codice As String = DBNull2STR(gridRighe.GetValue("Articolo"))
                taglia = DBNull2STR(gridRighe.GetValue("Taglia"))
                colore = DBNull2STR(gridRighe.GetValue("Colore"))
                ' Articles are matched on code, size and colour together; an unknown combination
                ' is built from the row's cells, cached, and the pick-list is rebound.
                Dim art As DocumentiManager.Articolo = lstArticoli.Find(Function(a) a.codice = codice AndAlso a.taglia = taglia AndAlso a.colore = colore)
                If art Is Nothing Then
                    art = New DocumentiManager.Articolo(codice, taglia, colore, DBNull2STR(gridRighe.GetValue("Descrizione")), DBNull2STR(gridRighe.GetValue("Barcode")),
                            CDec(Val(DBNull2STR(gridRighe.GetValue("Costo")))), CDec(Val(DBNull2STR(gridRighe.GetValue("Prezzo")))),
                            DBNull2STR(gridRighe.GetValue("Marchio")), DBNull2STR(gridRighe.GetValue("Reparto")), DBNull2STR(gridRighe.GetValue("Gruppo")),
                            DBNull2STR(gridRighe.GetValue("Famiglia")), DBNull2STR(gridRighe.GetValue("Sesso")), DBNull2STR(gridRighe.GetValue("Fascia")),
                            DBNull2STR(gridRighe.GetValue("Continuativo")), DBNull2STR(gridRighe.GetValue("Anno")), DBNull2STR(gridRighe.GetValue("Stagione")),
                            DBNull2STR(gridRighe.GetValue("Modello")), DBNull2STR(gridRighe.GetValue("Composizione")),
                            CDec(Val(DBNull2STR(gridRighe.GetValue("PrezzoOriginale")))), CInt(Val(DBNull2STR(gridRighe.GetValue("Sconto")))))
                    lstArticoli.Add(art)
                    caricaArticoli()
                End If
                ' ultimoArticolo and the cleared rigaPreparata feed validaRiga's choice between
                ' filling all cells or only empty ones.
                ultimoArticolo = art
                rigaPreparata = False
            End If
        Catch ex As Exception
            frmDorvoRio.segnalaErrore(ex.Message)
            MyLog.SystemError("viewCreaOrdine", "Errore nell'inserimento di una nuova riga", ex)
        End Try
        ' Runs even when the row was refused or dropped, so the totals match the rows actually in
        ' the grid.
        RicalcolaTotaliDocumento()
    End Sub

    ''' <summary>
    ''' The header needs shop, supplier, number, date and (unless seasons are off) the season.
    ''' With trip numbers on, the number must be numeric, as the trip is taken from it.
    ''' </summary>
    Private Function validaTestata() As Boolean
        ' The check works on a copy without charNonOK characters, so "12.345" counts as the number
        ' 12345; the box text is left as typed.
        Dim numero As String = NumeroDocumentoEditBox.Text
        For Each c As Char In charNonOK
            numero = numero.Replace(c, "")
        Next
        Dim messaggio As String = Nothing
        Dim controllo As Control = Nothing
        ' Checks run in this order and only the first missing item is reported, with the focus
        ' moved to its control.
        If Trim(DBNull2STR(cmbIDNegozio.Value)) = "" Then
            messaggio = "Selezionare il NEGOZIO destinatario." : controllo = cmbIDNegozio
        ElseIf Trim(DBNull2STR(cmbFornitore.Value)) = "" Then
            messaggio = "Selezionare il FORNITORE." : controllo = cmbFornitore
        ElseIf numero.Trim = "" Then
            messaggio = "Inserire il NUMERO dell'ordine." : controllo = NumeroDocumentoEditBox
        ElseIf Not CFGManager.DisabilitaNrViaggioPL AndAlso Not IsNumeric(numero) Then
            messaggio = "Il NUMERO dell'ordine deve essere numerico." : controllo = NumeroDocumentoEditBox
        ElseIf DataDocumentoCalendarCombo.IsNullDate Then
            messaggio = "Inserire la DATA dell'ordine." : controllo = DataDocumentoCalendarCombo
        ElseIf Not CFGManager.DisabilitaStagione AndAlso Trim(DBNull2STR(cmbStagione.SelectedValue)) = "" Then
            messaggio = "Selezionare la STAGIONE dell'ordine." : controllo = cmbStagione
        End If
        ' When no check failed, messaggio is still Nothing and controllo is never used.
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
        ' With no current row there is nothing pending to close.
        If gridRighe.GetRow Is Nothing Then Return True
        ' A new row with a blank article is untouched and is cancelled under cancellaDati, so
        ' validaRiga doesn't complain about it.
        If gridRighe.GetRow.RowType = RowType.NewRecord AndAlso If(DBNull2STR(gridRighe.GetValue("Articolo")), "").Trim = "" Then
            Try
                cancellaDati = True
                gridRighe.CancelCurrentEdit()
            Finally
                cancellaDati = False
            End Try
            Return True
        End If
        ' After UpdateData, a row still a new record and still carrying an article was not
        ' committed, so the result is False.
        gridRighe.UpdateData()
        Return gridRighe.GetRow Is Nothing OrElse gridRighe.GetRow.RowType <> RowType.NewRecord OrElse If(DBNull2STR(gridRighe.GetValue("Articolo")), "").Trim = ""
    End Function

    ''' <summary>
    ''' True when a new order may be started. Unsaved changes (new or changed rows or header,
    ''' deleted rows) are offered for saving first, unless the list is just being loaded.
    ''' </summary>
    Private Function controllaDatiDaSalvare(ByVal blnDaFormPrincipale As Boolean) As Boolean
        ' When called from the main form the check is skipped and a new order may start at once.
        If blnDaFormPrincipale Then Return True
        ' Rows not yet stored are recognised by ID 0 in the bound list, next to the context's
        ' updates and deletes.
        Dim modifiche As System.Data.Linq.ChangeSet = ctx.GetChangeSet()
        Dim modificato As Boolean = modifiche.Updates.Count > 0 OrElse modifiche.Deletes.Count > 0
        If DOCDBindingSource.DataSource IsNot Nothing Then
            For Each docD As DocumentiD In DOCDBindingSource.List
                If docD.ID = 0 Then modificato = True
            Next
        End If
        If Not modificato Then Return True
        ' Yes returns the outcome of salva, so a failed save stops the new order; No leaves the
        ' changes and returns True.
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
        ' Skipping while cancelling matters: gridRighe_AddingRecord and togliNuovaRiga set
        ' cancellaDati around their cancels.
        If Not validaDati OrElse cancellaDati Then Return True
        Try
            Dim articolo As String = Trim(DBNull2STR(gridRighe.GetValue("Articolo")))
            ' This placeholder code is accepted as is, skipping every other check.
            If articolo = ART_NON_ESISTENTE Then Return True
            ' For example "AB.12" is refused because of the dot; a blank code is refused too.
            If articolo = "" OrElse articolo.IndexOfAny(charNonOK) >= 0 Then
                Return rigaNonValida("Articolo", "Codice ARTICOLO mancante o con caratteri non ammessi (" & New String(charNonOK) & ").")
            End If
            If DBNull2STR(gridRighe.GetValue("Articolo")) <> articolo Then gridRighe.SetValue("Articolo", articolo)

            Dim taglia As String = Trim(DBNull2STR(gridRighe.GetValue("Taglia")))
            Dim colore As String = Trim(DBNull2STR(gridRighe.GetValue("Colore")))
            ' esiste only looks at the code, so any size or colour of a known article enables the
            ' dialogs.
            Dim esiste As Boolean = lstArticoli IsNot Nothing AndAlso lstArticoli.Exists(Function(a) a.codice = articolo)
            ' With size/colour disabled, blanks take the configured defaults. For a known article
            ' the dialogs fill them, the colour one only once a size is set; unknown articles must
            ' have both typed.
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
                riempiRigaDaArticolo(trovato, gridRighe.GetRow.RowType = RowType.NewRecord AndAlso rigaPreparata AndAlso trovato IsNot ultimoArticolo)
            ElseIf Not permettiNuovo Then
                ' Without a catalogue match and without permission for new ones, the row is
                ' refused; with permission, gridRighe_AddingRecord adds it to the list later.
                Return rigaNonValida("Articolo", "Articolo " & articolo & " " & taglia & " " & colore & " NON PRESENTE: sono ammessi solo articoli già esistenti.")
            End If

            ' The barcode gets the last two year digits: "4" becomes "004" then "04", "2024"
            ' becomes "002024" then "24", and an empty year gives "00"; the season follows.
            If Trim(DBNull2STR(gridRighe.GetValue("Barcode"))) = "" AndAlso Not CFGManager.RichiediBarcode Then
                Dim anno As String = "00" & Trim(DBNull2STR(gridRighe.GetValue("Anno")))
                gridRighe.SetValue("Barcode", DocumentiManager.getBarcode(articolo, taglia, colore, anno.Substring(anno.Length - 2, 2) & Trim(DBNull2STR(gridRighe.GetValue("Stagione")))))
            End If
            ' Quantity is checked last, after the cells may have been filled; a non-numeric or
            ' zero quantity is refused.
            If Val(DBNull2STR(gridRighe.GetValue("Quantita"))) <= 0 Then Return rigaNonValida("Quantita", "QUANTITA' non inserita.")
            Return True
        Catch ex As Exception
            frmDorvoRio.segnalaErrore(ex.Message)
            MyLog.SystemError("viewCreaOrdine", "Errore nel controllo dati riga", ex)
            ' Any error rejects the row, so it is not stored.
            Return False
        End Try
    End Function

    ''' <summary>Shows why the row is refused, puts the cursor on the cell and returns False.</summary>
    Private Function rigaNonValida(ByVal colonna As String, ByVal messaggio As String) As Boolean
        frmMsgBox.MostraMessaggio(messaggio, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        ' The column's position is used to move the grid's current column to the offending cell.
        gridRighe.Col = gridRighe.RootTable.Columns(colonna).Position
        Return False
    End Function

    ''' <summary>Writes the article's values in the empty cells of the current row, or in all of them.</summary>
    Private Sub riempiRigaDaArticolo(ByVal art As DocumentiManager.Articolo, ByVal tutte As Boolean)
        ' With no date, Nothing is passed and the article decides the price for the selected shop
        ' on its own.
        Dim dataDocumento As Object = If(DataDocumentoCalendarCombo.IsNullDate, Nothing, CObj(DataDocumentoCalendarCombo.Value))
        Dim valori As New Dictionary(Of String, Object) From {
            {"Descrizione", art.descrizione}, {"Barcode", art.barcode}, {"Marchio", art.marchio}, {"Reparto", art.reparto},
            {"Gruppo", art.gruppo}, {"Famiglia", art.famiglia}, {"Sesso", art.sesso}, {"Fascia", art.fasciaEta},
            {"Continuativo", If(art.continuativo = "Y", "Y", "")}, {"Stagione", art.stagione}, {"Anno", art.anno},
            {"Modello", art.modello}, {"Composizione", art.composizione}, {"Costo", art.costo},
            {"Prezzo", art.prezzo(DBNull2STR(cmbIDNegozio.Value), dataDocumento)}, {"PrezzoOriginale", art.prezzoOriginale},
            {"Sconto", If(art.Sconto = 0, CInt(txtScontoOutlet.Value), art.Sconto)}}
        For Each kv As KeyValuePair(Of String, Object) In valori
            ' A cell is overwritten only if it is blank after trimming, or when tutte is True, so
            ' a price or discount typed by the user survives.
            If tutte OrElse Trim(DBNull2STR(gridRighe.GetValue(kv.Key))) = "" Then gridRighe.SetValue(kv.Key, kv.Value)
        Next
    End Sub

    ''' <summary>
    ''' Reads the articles once (catalogue and document rows) and binds them to the article
    ''' pick-list; with a forced season or year, only the articles of that season and year.
    ''' </summary>
    Private Sub caricaArticoli()
        Try
            ' The article list is read only on the first call; later calls only filter and rebind
            ' it.
            If lstArticoli Is Nothing Then lstArticoli = DocumentiManager.getArticoli()
            ' An empty filter means no condition on that field: defaultAnno "24" with no season
            ' lists every article of year 24.
            Dim elenco As List(Of DocumentiManager.Articolo) = lstArticoli.FindAll(Function(a) (String.IsNullOrEmpty(defaultAnno) OrElse a.anno = defaultAnno) AndAlso (String.IsNullOrEmpty(defaultStagione) OrElse a.stagione = defaultStagione))
            ' The pick-list gets a new filtered list, so lstArticoli itself keeps every article.
            DirectCast(gridRighe.DropDowns("Articolo"), GridEX).SetDataBinding(elenco, "Articolo")
        Catch ex As Exception
            frmDorvoRio.segnalaErrore("Errore nel caricamento degli articoli: " & ex.Message)
            MyLog.SystemError("viewCreaOrdine", "Errore nel caricamento degli articoli", ex)
        End Try
    End Sub

End Class
