' Implements the client/supplier registry view: a grid lists the records of the view's type, and
' selecting a row fills the detail fields and the grid of associated shops. The list loads only
' once the host reports this view as loaded (VistaCaricata), because tipoCliente is copied from
' the main form there. ClienteSel and IDCliente hold the record on screen. ClienteSel being
' Nothing means the fields describe a new, unsaved record, which decides whether saving creates or
' updates and whether leaving or changing row first offers to save. ControllaInserimentoCampi runs
' before SalvaDati, and Init keeps grid selection events inert while the list is rebound.
Imports Janus.Windows.GridEX
Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common

Public Class viewClienti
    Inherits viewBase

    ''' <summary>
    ''' Created in the constructor, so every handler below can use it without a null check.
    ''' </summary>
    Private CLMng As ClientiManager
    ''' <summary>
    ''' Record currently shown in the detail fields; Nothing after PulisciFinestra or before any row
    ''' was shown, which makes SalvaDati create instead of update.
    ''' </summary>
    Private ClienteSel As ClientiManager.Cliente
    ''' <summary>
    ''' Numeric id of the shown record, 0 when none; CaricaNegoziCliente, the invoice counters
    ''' dialog and the duplicate checks in ControllaInserimentoCampi all read it.
    ''' </summary>
    Private IDCliente As Integer
    ''' <summary>
    ''' Type the list is read by, copied from frmDorvoRio.tipoClienteAnagrafica in VistaCaricata;
    ''' also the fallback in TipoScelto and the word used in the create and update messages.
    ''' </summary>
    Private tipoCliente As ClientiManager.TipoCliente

    ''' <summary>
    ''' False while gridCliente is being rebound, so gridCliente_SelectionChanged ignores the
    ''' selection changes caused by loading.
    ''' </summary>
    Private Init As Boolean = False

    ''' <summary>
    ''' Only registers for the host's view-loaded event; the data load happens in VistaCaricata.
    ''' Titles switch to supplier wording when the main form opened the registry for suppliers.
    ''' </summary>
    Private Sub viewAnagraficaClienti_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' aggiungo il controllo al gestore delle skin
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        ' aggiungo gestore visualizzazione prima istanziazione della vista
        AddHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
        If frmDorvoRio.tipoClienteAnagrafica = ClientiManager.TipoCliente.Fornitore Then
            uiPanelProva.Text = "Anagrafica Fornitori"
            gSelezione.Text = "Seleziona Fornitore"
        End If
        ' Without invoicing enabled, the VAT number and tax code fields get a plain white
        ' background, in line with ControllaInserimentoCampi, which only asks about missing values
        ' when invoicing is on.
        If Not CFGManager.AbilitaFatture Then
            edPIVA.BackColor = Color.White
            edCodiceFiscale.BackColor = Color.White
        End If
    End Sub

#Region "Procedure del modulo"

#Region "Caricamento dati per il modulo"

    ''' <summary>
    ''' Rebinds the grid to the records of tipoCliente and restores a position: the first row when
    ''' nothing is selected, otherwise the row whose IDCliente matches ClienteSel, or the first row
    ''' when none matches. Errors are only logged.
    ''' </summary>
    Private Sub CaricaClienti()
        Try
            ' Filters are dropped first so the restored position is not hidden by a leftover
            ' filter.
            gridCliente.RootTable.RemoveFilter()

            ' Init brackets the rebind so the selection events it raises neither reload details
            ' nor prompt about unsaved data.
            Init = False
            gridCliente.DataSource = CLMng.leggiClienti(tipoCliente)
            Init = True

            ' imposto la selezione del cliente in Modifica o il primo utile in Creazione
            If ClienteSel Is Nothing Then
                ' se non c'è nessun cliente selezionato, ricerco il primo utile
                gridCliente.MoveFirst()

                ' An empty list gives no IDCliente, so the details are left untouched; otherwise
                ' the first record is shown with Attiva False, without moving focus to the detail
                ' tab.
                If gridCliente.GetValue("IDCliente") IsNot Nothing Then
                    VisualizzaDatiCliente(gridCliente.GetValue("IDCliente").ToString, False)
                End If
            Else
                ' reimposto l'ultimo cliente selezionato
                Dim i As Integer

                i = -1

                ' Linear scan comparing each row's IDCliente with ClienteSel; for example, with
                ' ClienteSel.IDCliente 42 at grid row 7, i becomes 7 and the grid moves there.
                ' Rows with no IDCliente value are skipped.
                For Each r As GridEXRow In gridCliente.GetRows()
                    If r.Cells("IDCliente").Value IsNot Nothing AndAlso _
                                                        CInt(r.Cells("IDCliente").Value) = ClienteSel.IDCliente Then

                        i = r.RowIndex
                        Exit For
                    End If
                Next

                ' ClienteSel is not changed in either branch; only the grid position moves.
                If i <> -1 Then
                    ' se trovo l'ultimo cliente selezionato mi posiziono su di esso
                    gridCliente.MoveToRowIndex(i)
                Else
                    ' altrimenti mi posiziono sul primo utile
                    gridCliente.MoveFirst()
                End If
            End If
        Catch ex As Exception
            MyLog.SystemError("viewClienti", "Errore in CaricaClienti", ex)
        End Try
    End Sub

#End Region

#Region "Procedure legate ai pulsanti"

    ''' <summary>
    ''' Deletes the shown record after a Yes/No prompt defaulting to No, then clears the form and
    ''' reloads the list; since PulisciFinestra has set ClienteSel to Nothing, CaricaClienti lands
    ''' on the first row.
    ''' </summary>
    Private Sub CancellaCliente()
        Try
            If frmMsgBox.MostraMessaggio("Vuoi veramente cancellare il cliente '" & ClienteSel.RagioneSociale & "'?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then

                CLMng.cancella(ClienteSel)

                PulisciFinestra()

                CaricaClienti()
            End If
        Catch ex As ClienteConNegozi_Exception
            ' A record still linked to shops is refused, with instructions to unlink each shop
            ' through the shop registry.
            frmMsgBox.MostraMessaggio("IMPOSSIBILE CANCELLARE CLIENTI CON NEGOZI ASSOCIATI!" & vbNewLine & vbNewLine & _
                                      "Rimuovere l'associazione Negozio/Cliente per ciascuno dei negozi associati al cliente selezionato tramite l'anagrafica negozi.", _
                                      frmMsgBox.tipoFinestra.Ok)
        Catch ex As ClienteConDocumenti_Exception
            ' Records with receipts, delivery notes or invoices are refused with a message only.
            frmMsgBox.MostraMessaggio("IMPOSSIBILE CANCELLARE CLIENTI CON DOCUMENTI scontrini/bolle/fatture ASSOCIATI!", _
                                      frmMsgBox.tipoFinestra.Ok)
        Catch ex As Exception
            ' Any other failure is both logged and shown, with the exception text.
            MyLog.SystemError("viewClienti", "Errore in CancellaCliente", ex)
            frmMsgBox.MostraMessaggio("Impossibile cancellare il cliente:" & vbNewLine & ex.Message, frmMsgBox.tipoFinestra.Ok)
        End Try
    End Sub

#End Region

#Region "Procedure legate alla modifica dell'interfaccia"

    ''' <summary>
    ''' Empties every detail control, unchecks both type boxes and unbinds the shop grid; ClienteSel
    ''' and IDCliente are left as they are, PulisciFinestra resets those.
    ''' </summary>
    Private Sub CancellaCampi()
        edID.Text = ""
        chkCliente.Checked = False
        chkFornitore.Checked = False
        edCAP.Text = ""
        edCAPMerce.Text = ""
        edCitta.Text = ""
        edCittaMerce.Text = ""
        edEMail.Text = ""
        edFax.Text = ""
        edCodice.Text = ""
        edIndirizzo.Text = ""
        edIndirizzoMerce.Text = ""
        edPaese.Text = ""
        edPaeseMerce.Text = ""
        edPIVA.Text = ""
        edCodiceFiscale.Text = ""
        edProvincia.Text = ""
        edProvinciaMerce.Text = ""
        edRagSociale.Text = ""
        edTelefono.Text = ""
        edNote.Text = ""
        edNote1.Text = ""
        edCapitaleSociale.Clear()
        edIscrizioneRegistro.Clear()
        cmbIva.SelectedItem = Nothing
        cmbPagamento.SelectedItem = Nothing
        gridNegozi.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' Loads one record by id, copies it into the detail controls, then refreshes its shops. Attiva
    ''' True also jumps to the commercial-data tab and selects the name; list loading and row
    ''' changes pass False so browsing leaves focus alone.
    ''' </summary>
    Private Sub VisualizzaDatiCliente(ByVal IDCliente As String, Optional ByVal Attiva As Boolean = True)
        ' CInt raises an error for a non-numeric id.
        Me.IDCliente = CInt(IDCliente)

        ' cerco i dati del cliente
        ClienteSel = CLMng.leggiCliente(IDCliente)

        ' When leggiCliente finds nothing, the detail controls are not updated.
        If Not ClienteSel Is Nothing Then
            edID.Text = Me.IDCliente
            edCAP.Text = ClienteSel.CAP
            edCAPMerce.Text = ClienteSel.CAPDestMerce
            edCitta.Text = ClienteSel.Citta
            edCittaMerce.Text = ClienteSel.CittaDestMerce
            edEMail.Text = ClienteSel.EMail
            edFax.Text = ClienteSel.Fax
            ' Maps the stored type onto the two check boxes; Cliente_Fornitore checks both, which
            ' TipoScelto turns back into Cliente_Fornitore on save. Any other value leaves the
            ' boxes as they were.
            Select Case ClienteSel.Tipo
                Case ClientiManager.TipoCliente.Cliente
                    chkCliente.Checked = True
                    chkFornitore.Checked = False
                Case ClientiManager.TipoCliente.Fornitore
                    chkCliente.Checked = False
                    chkFornitore.Checked = True
                Case ClientiManager.TipoCliente.Cliente_Fornitore
                    chkCliente.Checked = True
                    chkFornitore.Checked = True
            End Select
            edCodice.Text = ClienteSel.Codice
            edIndirizzo.Text = ClienteSel.Indirizzo
            edIndirizzoMerce.Text = ClienteSel.IndirizzoDestMerce
            edPaese.Text = ClienteSel.Paese
            edPaeseMerce.Text = ClienteSel.PaeseDestMerce
            edPIVA.Text = ClienteSel.PIva
            edCodiceFiscale.Text = ClienteSel.CodiceFiscale
            edProvincia.Text = ClienteSel.Provincia
            edProvinciaMerce.Text = ClienteSel.ProvinciaDestMerce
            edRagSociale.Text = ClienteSel.RagioneSociale
            edTelefono.Text = ClienteSel.Telefono
            edNote.Text = ClienteSel.Note
            edNote1.Text = ClienteSel.Note1
            edCapitaleSociale.Text = ClienteSel.CapitaleSociale
            edIscrizioneRegistro.Text = ClienteSel.IscrizioneRegistro
            cmbPagamento.Value = ClienteSel.Pagamento
            ' A failure while selecting the VAT code is ignored so the shops below still load; a
            ' record without IVA clears the combo.
            Try
                If ClienteSel.IVA IsNot Nothing Then
                    cmbIva.Value = ClienteSel.IVA.codice
                Else
                    cmbIva.Value = Nothing
                End If
            Catch ex As Exception

            End Try

            ' visualizzo i negozi associati al cliente
            CaricaNegoziCliente()
            ' Only the Attiva path changes tab and focus.
            If Attiva Then
                ' imposto il focus sui dati della riga selezionata
                uitCliente.SelectedTab = uitDatiCommerciali
                uitDatiCommerciali.BringToFront()
                edRagSociale.Focus()
                edRagSociale.SelectAll()
            End If
        End If
    End Sub

#End Region

#Region "Procedure legate ai negozi associati"

    ''' <summary>
    ''' Binds the shops linked to the IDCliente field, so that field must be set first, as
    ''' VisualizzaDatiCliente does. A read error is logged and leaves the grid's previous source in
    ''' place.
    ''' </summary>
    Public Sub CaricaNegoziCliente()
        ' visualizzo i negozi associati al cliente
        Dim listaNegozi As List(Of NegoziManager.Negozio)
        Try
            listaNegozi = CLMng.LeggiListaNegozi(IDCliente)
            gridNegozi.DataSource = listaNegozi
        Catch ex As Exception
            MyLog.SystemError("viewClienti", "Errore in CaricaNegoziCliente", ex)
        Finally
            listaNegozi = Nothing
        End Try
    End Sub

#End Region

#End Region

#Region "Procedure legate alla form"
    ''' <summary>
    ''' Runs on every view-loaded notification from the host but acts only when the notified name
    ''' contains this view's Name; it then unsubscribes at once, so the load happens a single time.
    ''' tipoCliente must be set before CaricaClienti because the list is read by that type.
    ''' </summary>
    Private Sub VistaCaricata(ByVal Vista As String)
        ' carico il controllo solo se è la vista ad essere caricata per la prima volta

        If Vista.Contains(Me.Name) Then

            'tolgo il gestore visualizzazione prima istanziazione della vista
            RemoveHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata

            'imposto il tipo di cliente da utilizzare in base all'opzione chiamante
            tipoCliente = frmDorvoRio.tipoClienteAnagrafica

            'carico i clienti
            CaricaClienti()

            'carico la lista iva
            caricaIva()

            'carico i pagamenti
            caricaPagamenti()
        End If

    End Sub

    ''' <summary>
    ''' Closes the view only when controllaSalvataggioNuovoCliente allows it; the handler is also
    ''' detached here for the case where the view closes before its first load notification arrived.
    ''' </summary>
    Private Sub Uscita()
        If controllaSalvataggioNuovoCliente() Then
            'tolgo il gestore visualizzazione prima istanziazione della vista
            RemoveHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
            frmDorvoRio.objCurrentView.UnloadObjectView()
        End If
    End Sub

    ''' <summary>
    ''' Returns False only when an unsaved new record must stay on screen: the user chose to save
    ''' but validation rejected the data or creation raised an error. Nothing pending, a No answer,
    ''' or a completed save attempt all return True.
    ''' </summary>
    Private Function controllaSalvataggioNuovoCliente() As Boolean

        ' AndAlso short-circuits, so the prompt appears only for a new record (ClienteSel Nothing)
        ' with a non-blank name; on No, the default, the caller goes on and the typed data is
        ' lost.
        If ((ClienteSel Is Nothing) AndAlso (edRagSociale.Text.Trim <> "") AndAlso (frmMsgBox.MostraMessaggio("Hai inserito un nuovo cliente senza averne salvato i dati." & vbNewLine & _
                                                                                                              "Vuoi salvare i dati ora?", _
                                                                                                              frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No))) Then


            If ControllaInserimentoCampi() Then

                ' CreaCliente asks its own confirmation and reports its own errors, so True here
                ' means the caller may continue, not that a record was stored.
                Try
                    CreaCliente()
                    Return True

                Catch ex As Exception
                    Return False
                End Try
            Else
                'non è stato rispettato lo schema di compilazione dei dati
                Return False
            End If
        Else
            Return True
        End If

    End Function

#End Region

    ''' <summary>
    ''' Dispatches the command-bar buttons by key; Conferma runs the same validate-then-save
    ''' sequence as btnSalva, and unknown keys do nothing.
    ''' </summary>
    Private Sub cmdViewManager_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick
        Select Case e.Command.Key
            Case "Esci"
                Uscita()
            Case "Conferma"
                If ControllaInserimentoCampi() Then
                    SalvaDati()
                End If
            Case "Nuovo"
                nuovoCliente()
            Case "Cancella"
                CancellaCliente()
            Case "aliquoteIVA"
                definisciAliquoteIva()
            Case "defPagamento"
                definisciPagamenti()
            Case "contatoriFatture"
                visualizzaContatoriFatture()
            Case "cmdEsportaCliFor"
                esportaCliFor()

        End Select
    End Sub

    ''' <summary>
    ''' Writes the client grid, headers and formatting included, to a file the user picks, through
    ''' GridEXExporter1. Cancelling the dialog leaves fileStream Nothing, so nothing is exported and
    ''' no message is shown.
    ''' </summary>
    Private Sub esportaCliFor()
        Dim fileDialog As SaveFileDialog
        Dim fileStream As System.IO.FileStream = Nothing


        Try


            fileDialog = New SaveFileDialog
            fileDialog.Filter = "Cartella di lavoro di Excel 97-2003 (*.xls)|*.xls|Tutti i files (*.*)|*.*"
            fileDialog.FilterIndex = 0
            fileDialog.DefaultExt = "xls"
            fileDialog.AddExtension = True
            fileDialog.RestoreDirectory = True
            fileDialog.Title = "File di esportazione delle Anagrafiche Clienti/Fornitori"

            ' FileMode.Create replaces an existing file of the same name.
            If fileDialog.ShowDialog = Windows.Forms.DialogResult.OK AndAlso fileDialog.FileName IsNot Nothing Then
                ' se ho selezionato un file su cui scrivere lo apro in modalita Create

                fileStream = New System.IO.FileStream(fileDialog.FileName, IO.FileMode.Create)
            End If

            ' Repaints the view after the dialog closes, before the wait cursor and the export
            ' start.
            Me.Refresh()


            If fileStream IsNot Nothing Then
                Try
                    Windows.Forms.Cursor.Current = Cursors.WaitCursor

                    GridEXExporter1.GridEX = gridCliente


                    ' Collapsed rows are included, so grouped rows are written even when not
                    ' expanded on screen.
                    GridEXExporter1.IncludeCollapsedRows = True
                    GridEXExporter1.IncludeFormatStyle = True
                    GridEXExporter1.IncludeHeaders = True
                    GridEXExporter1.Export(fileStream)

                Catch ex As Exception
                    ' The inner Finally closes the file and restores the cursor before the error
                    ' reaches the outer handler, which shows it; the completion message is skipped
                    ' in that case.
                    Throw ex
                Finally
                    fileStream.Dispose()
                    Windows.Forms.Cursor.Current = Cursors.Default
                End Try

                frmMsgBox.MostraMessaggio("Esportazione completata.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)

            End If

        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore in esportazione dati: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        Finally
            ' Reset again here because an error raised before the inner block, such as failing to
            ' create the file, bypasses the inner Finally.
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Opens the VAT rate editor modally and reloads the VAT list only when it closes with OK.
    ''' </summary>
    Private Sub definisciAliquoteIva()
        Dim myFrm As frmAliquoteIva
        myFrm = New frmAliquoteIva
        myFrm.ShowDialog(Me)
        If myFrm.DialogResult = Windows.Forms.DialogResult.OK Then
            caricaIva()
        End If

    End Sub

    ''' <summary>
    ''' Called at first load and after the rate editor returns OK.
    ''' </summary>
    Private Sub caricaIva()

        'qui carico anche le non soggette
        Me.TblIvaTableAdapter.FillEsenti(Me.IvaDataSet.tblIva)

    End Sub

    ''' <summary>
    ''' Unlike definisciAliquoteIva, the payment list is reloaded whatever the dialog result.
    ''' </summary>
    Private Sub definisciPagamenti()
        Dim myFrm As frmDefinizioni
        myFrm = New frmDefinizioni(frmDefinizioni.tipoDefinizioni.Cliente)
        myFrm.ShowDialog(Me)
        caricaPagamenti()
    End Sub

    ''' <summary>
    ''' Binds cmbPagamento to the values DesvarManager reads under the PAGAMENTO key; saves store
    ''' cmbPagamento.Value, and VisualizzaDatiCliente sets it back from ClienteSel.Pagamento.
    ''' </summary>
    Private Sub caricaPagamenti()
        Dim DMng As New fendalia.common.DesvarManager
        cmbPagamento.DataSource = DMng.leggi("PAGAMENTO")
        DMng = Nothing
    End Sub

    ''' <summary>
    ''' Passes the current IDCliente, which is 0 when no record is shown.
    ''' </summary>
    Private Sub visualizzaContatoriFatture()
        Dim myFrm As frmContatoreFatture = New frmContatoreFatture(IDCliente)
        myFrm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Same exit path as the Esci command.
    ''' </summary>
    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        Uscita()
    End Sub

    ''' <summary>
    ''' Clears the form so ClienteSel is Nothing, lets the quick-entry dialog collect the basic
    ''' data, and copies it into the detail fields. Nothing is saved here: the next Conferma goes
    ''' through CreaCliente, and leaving or changing row first triggers
    ''' controllaSalvataggioNuovoCliente.
    ''' </summary>
    Private Sub nuovoCliente()
        'funzione che crea un nuovo cliente rispetto allla tipologia di cliente definita

        ' cancello i campi della finestra di dettagli
        PulisciFinestra()

        ' se non è stato aperto un nuovo cliente, apro il form di creazione (cliente/fornitore) veloce
        Dim myFrmNuovoCliente As New frmNuovoCliente(False, True, True)
        ' Cancel, or a dialog returning no Cliente, leaves the form empty.
        myFrmNuovoCliente.ShowDialog()

        If myFrmNuovoCliente.DialogResult = Windows.Forms.DialogResult.OK Then
            If myFrmNuovoCliente.Cliente IsNot Nothing Then
                Dim myCliente As ClientiManager.Cliente
                myCliente = myFrmNuovoCliente.Cliente

                ' imposto i campi di inserimento cliente con i dati inseriti

                edRagSociale.Text = myCliente.RagioneSociale
                edPIVA.Text = myCliente.PIva
                edCodiceFiscale.Text = myCliente.CodiceFiscale
                edIndirizzo.Text = myCliente.Indirizzo
                edCAP.Text = myCliente.CAP
                edCitta.Text = myCliente.Citta
                edPaese.Text = myCliente.Paese
                edProvincia.Text = myCliente.Provincia
                edTelefono.Text = myCliente.Telefono
                edFax.Text = myCliente.Fax
                ' The type boxes follow the view's tipoCliente; any other value leaves both
                ' unchecked, as PulisciFinestra left them.
                Select Case (tipoCliente)
                    Case ClientiManager.TipoCliente.Cliente
                        chkCliente.Checked = True
                        chkFornitore.Checked = False
                    Case ClientiManager.TipoCliente.Fornitore
                        chkCliente.Checked = False
                        chkFornitore.Checked = True
                End Select

                edRagSociale.Focus()
                edRagSociale.SelectAll()
                edIndirizzoMerce.Text = myCliente.IndirizzoDestMerce
                edCAPMerce.Text = myCliente.CAPDestMerce
                edCittaMerce.Text = myCliente.CittaDestMerce
                edPaeseMerce.Text = myCliente.PaeseDestMerce
                edProvinciaMerce.Text = myCliente.ProvinciaDestMerce

                myCliente = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' CLMng must exist before Load, since every data method below uses it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        CLMng = New ClientiManager
    End Sub

#Region "Funzioni del modulo"

#Region "Salvataggio dati"

    ''' <summary>
    ''' Callers validate with ControllaInserimentoCampi before reaching here.
    ''' </summary>
    Private Sub SalvaDati()
        ' funzione di salvataggio dati, in base all'esistenza di un cliente selezionato procede all'aggiornamento/inserimento
        If ClienteSel IsNot Nothing Then
            ' effettuo aggiornamento dati del cliente
            AggiornaCliente()
        Else
            ' effettuo inserimento dei dati come nuovo cliente
            CreaCliente()
        End If
    End Sub

    ''' <summary>
    ''' Resets to the new-record state: fields cleared, ClienteSel Nothing and IDCliente 0, which
    ''' AggiornaCliente treats as no selection.
    ''' </summary>
    Private Sub PulisciFinestra()
        'funzione che annulla i dati nella finestra
        CancellaCampi()
        ClienteSel = Nothing
        IDCliente = 0
        gridCliente.RootTable.RemoveFilter()
        ' The grid cursor is moved to the new-record row with filtering switched off during the
        ' move, then filtering is set back to automatic.
        gridCliente.FilterMode = FilterMode.None
        gridCliente.MoveToNewRecord()
        gridCliente.FilterMode = FilterMode.Automatic
        uitCliente.SelectedTab = uitDatiCommerciali

    End Sub

    ''' <summary>
    ''' The type chkCliente and chkFornitore give, for CreaCliente and AggiornaCliente.
    ''' </summary>
    Private Function TipoScelto() As ClientiManager.TipoCliente
        Dim tipoClienteSel As ClientiManager.TipoCliente

        ' Worked cases: only chkFornitore checked gives Fornitore, both checked give
        ' Cliente_Fornitore, neither keeps the view's tipoCliente.
        tipoClienteSel = tipoCliente
        If chkCliente.Checked AndAlso chkFornitore.Checked Then
            tipoClienteSel = ClientiManager.TipoCliente.Cliente_Fornitore

        ElseIf chkFornitore.Checked Then
            tipoClienteSel = ClientiManager.TipoCliente.Fornitore
        ElseIf chkCliente.Checked Then
            tipoClienteSel = ClientiManager.TipoCliente.Cliente
        End If
        Return tipoClienteSel
    End Function

    ''' <summary>
    ''' Creates with the type chkCliente and chkFornitore give, as AggiornaCliente does; with
    ''' neither checked, the view's tipoCliente.
    ''' </summary>
    Private Sub CreaCliente()
        Dim myCliente As ClientiManager.Cliente
        Dim tipoClienteSel As ClientiManager.TipoCliente = TipoScelto()
        ' The prompt and the messages use tipoCliente's name in lower case as the noun.
        If frmMsgBox.MostraMessaggio("Vuoi veramente creare il " & tipoCliente.ToString.ToLower & " '" & edRagSociale.Text & "'?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then

            Try
                ' istanzio nuovo cliente
                myCliente = New ClientiManager.Cliente(edRagSociale.Text, edPIVA.Text, edCodiceFiscale.Text, edIndirizzo.Text, edCitta.Text, edProvincia.Text, _
                                     edCAP.Text, edPaese.Text, edTelefono.Text, edFax.Text, edEMail.Text, edCodice.Text, tipoClienteSel, _
                                     edIndirizzoMerce.Text, edCittaMerce.Text, edProvinciaMerce.Text, edCAPMerce.Text, edPaeseMerce.Text, cmbIva.Value, cmbPagamento.Value, edCapitaleSociale.Text, _
                                     edIscrizioneRegistro.Text, edNote.Text, edNote1.Text)
                ' Arguments above are positional and must follow ClientiManager.Cliente's
                ' constructor order; blank text fields go as empty strings, while AggiornaCliente
                ' turns a blank VAT number or tax code into Nothing.
                CLMng.nuovo(myCliente)

                ' IDCliente is read back from myCliente after CLMng.nuovo, and ClienteSel is set
                ' so that CaricaClienti returns to this record and the next save becomes an
                ' update.
                IDCliente = myCliente.IDCliente
                ClienteSel = myCliente
                myCliente = Nothing

                frmMsgBox.MostraMessaggio("Nuovo " & tipoCliente.ToString.ToLower & " creato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)

                'aggiorno la griglia clienti
                CaricaClienti()
            Catch ex As Exception
                ' Errors are logged and shown with the inner exception's text when present;
                ' ClienteSel stays Nothing, so a retry creates again.
                MyLog.SystemError("viewAnagraficaCliente", "Errore in CreaCliente", ex)
                frmMsgBox.MostraMessaggio("Creazione " & tipoCliente.ToString.ToLower & " non riuscita:" & vbNewLine & _
                                          ex.Message & "" & If(ex.InnerException IsNot Nothing, vbNewLine & ex.InnerException.Message, ""), _
                                          frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the record from the controls under the current IDCliente and stores it; when the
    ''' code changed, fidelity promotions are moved to the new code, and if that fails the old data
    ''' is written back. IDCliente 0 only shows a message.
    ''' </summary>
    Private Sub AggiornaCliente()
        Dim myCliente As ClientiManager.Cliente
        If IDCliente <> 0 Then

            ' The name in the prompt is read from storage, not from the edited field, so it is the
            ' name before the change.
            If frmMsgBox.MostraMessaggio("Vuoi veramente aggiornare i dati del cliente '" & CLMng.leggiCliente(IDCliente.ToString).RagioneSociale & "'?", _
                                         frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
                Try
                    Dim tipoClienteSel As ClientiManager.TipoCliente = TipoScelto()

                    ' A blank or whitespace-only VAT number or tax code is passed as Nothing;
                    ' other fields go as typed.
                    myCliente = New ClientiManager.Cliente(IDCliente, edRagSociale.Text, If(edPIVA.Text.Trim = "", Nothing, edPIVA.Text.Trim), If(edCodiceFiscale.Text.Trim = "", Nothing, edCodiceFiscale.Text.Trim), edIndirizzo.Text, _
                                                           edCitta.Text, edProvincia.Text, edCAP.Text, edPaese.Text, edTelefono.Text, _
                                                           edFax.Text, edEMail.Text, edCodice.Text, tipoClienteSel, edIndirizzoMerce.Text, _
                                                           edCittaMerce.Text, edProvinciaMerce.Text, edCAPMerce.Text, edPaeseMerce.Text, cmbIva.Value, cmbPagamento.Value, edCapitaleSociale.Text, _
                                                           edIscrizioneRegistro.Text, edNote.Text, edNote1.Text)
                    CLMng.modifica(myCliente)

                    ' qui inserisco la procedura di aggiornamento fidelity code

                    If myCliente.Codice <> ClienteSel.Codice Then
                        ' ClienteSel still holds the data from before the edit, so its Codice is
                        ' the old code and CLMng.modifica(ClienteSel) restores the stored record.
                        ' Example: changing the code from A12 to B07 moves ScontrinoT_Promo rows
                        ' with code A12 to B07; if that update fails, the record goes back to A12
                        ' and the thrown error reaches the handler below.
                        If Not AggiornaCodiceFidelity(myCliente.Codice, ClienteSel.Codice) Then
                            CLMng.modifica(ClienteSel)
                            Throw New Exception("Errore nell'aggiornamento delle vendite associate al codice corrente.")
                        End If
                    End If


                    ' Only after both writes succeed does ClienteSel take the new data; the list
                    ' is then reloaded and repositioned on it.
                    IDCliente = myCliente.IDCliente
                    ClienteSel = myCliente
                    myCliente = Nothing

                    frmMsgBox.MostraMessaggio("Aggiornamento dati effettuato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                    CaricaClienti()
                Catch ex As Exception
                    MyLog.SystemError("viewAnagraficaCliente", "Errore in AggiornaCliente", ex)
                    frmMsgBox.MostraMessaggio("Aggiornamento " & tipoCliente.ToString.ToLower & " non riuscita:" & vbNewLine & _
                                              ex.Message & "" & If(ex.InnerException IsNot Nothing, vbNewLine & ex.InnerException.Message, ""), _
                                              frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                End Try

            End If
        Else
            frmMsgBox.MostraMessaggio("Nessun Cliente selezionato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        End If
    End Sub

#End Region

#Region "Controlli inserimento dati"

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first one not accepted, switching to the field's
    ''' tab and selecting it: name, supplier code, VAT number, tax code, code uniqueness, then
    ''' address completeness. A blank name or a supplier without code fails outright; most others
    ''' ask for confirmation.
    ''' </summary>
    Private Function ControllaInserimentoCampi() As Boolean
        ' funzione che controlla la presenza di informazioni indispensabili per l'inserimento/aggiornamento dell'elemento corrente
        If edRagSociale.Text.Trim = "" Then
            frmMsgBox.MostraMessaggio("E' necessario inserire la Ragione Sociale.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            uitCliente.SelectedTab = uitDatiCommerciali
            uitDatiCommerciali.BringToFront()
            edRagSociale.Focus()
            edRagSociale.SelectAll()
            Return False
        Else
            ' The code is mandatory whenever the supplier box is checked, client-and-supplier
            ' records included.
            If (chkFornitore.Checked = True) AndAlso (edCodice.Text.Trim = "") Then
                frmMsgBox.MostraMessaggio("E' necessario inserire un codice Fornitore (3° carattere del nome file di PackingList)", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                uitCliente.SelectedTab = uitDatiCommerciali
                uitDatiCommerciali.BringToFront()
                edCodice.Focus()
                edCodice.SelectAll()
                Return False
            Else
                ' validaPIVA, given IDCliente as well, returns one message per conflict; each is
                ' shown in turn and the first No stops validation. An empty list passes silently.
                If edPIVA.Text <> "" Then
                    Dim listaFatture As List(Of String)

                    ' controllo che la partita iva specificata sia univoca
                    ' nel caso lo fosse passo oltre, altrimenti chiedo conferma prima di procedere
                    '------------------------------------------------------------
                    listaFatture = CLMng.validaPIVA(edPIVA.Text, IDCliente)
                    If (listaFatture.Count > 0) Then
                        For Each strFA As String In listaFatture
                            If frmMsgBox.MostraMessaggio(strFA & vbNewLine & "Sei sicuro di voler proseguire?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) = False Then
                                uitCliente.SelectedTab = uitDatiCommerciali
                                uitDatiCommerciali.BringToFront()
                                edPIVA.Focus()
                                edPIVA.SelectAll()
                                Return False
                            End If
                        Next
                    End If

                Else ' la partita iva non c'è ....
                    ' Without invoicing enabled a missing VAT number is accepted without asking.
                    If CFGManager.AbilitaFatture Then
                        If frmMsgBox.MostraMessaggio("Non hai inserito la Partita Iva." & vbNewLine & "Sei sicuro di voler proseguire?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) = False Then
                            uitCliente.SelectedTab = uitDatiCommerciali
                            uitDatiCommerciali.BringToFront()
                            edPIVA.Focus()
                            edPIVA.SelectAll()
                            Return False
                        End If
                    End If
                End If
                If edCodiceFiscale.Text <> "" Then
                    ' A tax code whose third character is a digit is checked as a VAT number,
                    ' otherwise as a tax code: "AB1..." goes to validaPIVA, "ABC..." to validaCF.
                    ' Codes of two characters or fewer go to validaCF.
                    Dim listaFatture As List(Of String)

                    ' controllo che il codice fiscale specificato sia univoco
                    ' nel caso lo fosse passo oltre, altrimenti chiedo conferma prima di procedere
                    '------------------------------------------------------------
                    If edCodiceFiscale.Text.Length > 2 AndAlso IsNumeric(edCodiceFiscale.Text.Substring(2, 1)) Then
                        listaFatture = CLMng.validaPIVA(edCodiceFiscale.Text, IDCliente)
                    Else
                        listaFatture = CLMng.validaCF(edCodiceFiscale.Text, IDCliente)
                    End If


                    If (listaFatture.Count > 0) Then
                        For Each strFA As String In listaFatture
                            If frmMsgBox.MostraMessaggio(strFA & vbNewLine & "Sei sicuro di voler proseguire?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) = False Then
                                uitCliente.SelectedTab = uitDatiCommerciali
                                uitDatiCommerciali.BringToFront()
                                edCodiceFiscale.Focus()
                                edCodiceFiscale.SelectAll()
                                Return False
                            End If
                        Next
                    End If
                Else ' il codice fiscale non c'è ....
                    If CFGManager.AbilitaFatture Then
                        If frmMsgBox.MostraMessaggio("Non hai inserito il Codice Fiscale." & vbNewLine & "Sei sicuro di voler proseguire?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) = False Then
                            uitCliente.SelectedTab = uitDatiCommerciali
                            uitDatiCommerciali.BringToFront()
                            edCodiceFiscale.Focus()
                            edCodiceFiscale.SelectAll()
                            Return False
                        End If
                    End If
                End If
                ' controllo che il codice inserito non sia associato ad altri
                If edCodice.Text <> "" AndAlso Not AssociaCodice(edCodice.Text) Then
                    ' A blank code skips the uniqueness query; a rejected or unverifiable code
                    ' ends validation here.
                    uitCliente.SelectedTab = uitDatiCommerciali
                    uitDatiCommerciali.BringToFront()
                    edCodice.Focus()
                    edCodice.SelectAll()
                    Return False
                Else
                    ' Any blank among address, postcode, city, province, country and phone asks
                    ' once; the delivery address fields are not checked.
                    If edIndirizzo.Text.Trim = "" OrElse edCAP.Text.Trim = "" OrElse edCitta.Text.Trim = "" OrElse _
                            edProvincia.Text.Trim = "" OrElse edPaese.Text.Trim = "" OrElse edTelefono.Text.Trim = "" Then

                        If Not frmMsgBox.MostraMessaggio("Non hai inserito tutti i dati di anagrafica/recapito." & vbNewLine & "Sei sicuro di voler proseguire?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
                            uitCliente.SelectedTab = uitAnagrafica
                            uitAnagrafica.BringToFront()
                            edIndirizzo.Focus()
                            edIndirizzo.SelectAll()
                            Return False
                        End If
                    End If
                    ' Reaching here means every check passed or was confirmed.
                    Return True
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Returns True when the code is unused or the match has the same RagioneSociale as the
    ''' selected record, and False when the query fails (logged and reported).
    ''' Only a different name, or any match while creating (ClienteSel is Nothing), asks the user.
    ''' </summary>
    Private Function AssociaCodice(ByVal Codice As String) As Boolean
        ' Stays Nothing when the query finds no row, since ExecuteScalar returns Nothing for an
        ' empty result.
        Dim oValue As Object = Nothing
        Try
            ' Only supplier rows are searched: Tipo is compared with the first letter of the
            ' Fornitore enum name. The code itself goes in as a text parameter of up to 50
            ' characters.
            Dim sqlCom As Common.DbCommand = MyCastDB.NuovoCommand("SELECT RagioneSociale FROM Cliente WHERE Codice=@Codice AND Tipo='" & ClientiManager.TipoCliente.Fornitore.ToString.Substring(0, 1) & "'", SQLDatabase.getDefaultOpenConnection)
            sqlCom.Parameters.Add(MyCastDB.NuovoParametro("@Codice", MyCastDB.tipiDati.Testo, 50))
            sqlCom.Parameters("@Codice").Value = Codice
            oValue = sqlCom.ExecuteScalar
        Catch ex As Exception
            MyLog.SystemError("viewAnagraficaCliente", "Errore in AssociaCodice", ex)
            frmMsgBox.MostraMessaggio("Impossibile verificare il codice cliente.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Return False
        End Try

        ' The answer to the prompt, default No, becomes the result.
        If Not oValue Is Nothing AndAlso (ClienteSel Is Nothing OrElse oValue.ToString <> ClienteSel.RagioneSociale) Then
            Return frmMsgBox.MostraMessaggio("Il codice cliente inserito è già associato al cliente '" & oValue.ToString & "'." & vbCr & _
                                             "Vuoi utilizzare lo stesso il codice inserito?.", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No)
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Moves promotion rows in ScontrinoT_Promo with Tipo FC and circuit NEGOZIO from the old code
    ''' to the new; any error yields False without logging, leaving the rollback to AggiornaCliente.
    ''' </summary>
    Private Function AggiornaCodiceFidelity(ByVal nuovoCodice As String, ByVal vecchioCodice As String) As Boolean

        Try
            Dim sqlCom As Common.DbCommand = MyCastDB.NuovoCommand("UPDATE ScontrinoT_Promo SET Codice = @Codice WHERE Codice = @CodiceOld AND Tipo = 'FC' AND Circuito = 'NEGOZIO'", SQLDatabase.getDefaultOpenConnection)
            sqlCom.Parameters.Add(MyCastDB.NuovoParametro("@Codice", MyCastDB.tipiDati.Testo, 50))
            sqlCom.Parameters.Add(MyCastDB.NuovoParametro("@CodiceOld", MyCastDB.tipiDati.Testo, 50))
            sqlCom.Parameters("@Codice").Value = nuovoCodice
            sqlCom.Parameters("@CodiceOld").Value = vecchioCodice
            ' Rows affected are not counted, so an old code with no promotions still returns True.
            sqlCom.ExecuteNonQuery()
            AggiornaCodiceFidelity = True
        Catch ex As Exception
            AggiornaCodiceFidelity = False
        End Try
    End Function
#End Region

#End Region

#Region "Dichiarazioni eventi"
    ''' <summary>
    ''' Same validate-then-save sequence as the Conferma command.
    ''' </summary>
    Private Sub btnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalva.Click
        If ControllaInserimentoCampi() Then
            SalvaDati()
        End If
    End Sub

    ''' <summary>
    ''' Acts only once the list is loaded (Init) and when the new row has an id; a pending new
    ''' record is offered for saving first, and if validation rejects it or creation raises an
    ''' error, the details stay as typed.
    ''' </summary>
    Private Sub gridCliente_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridCliente.SelectionChanged

        If Init AndAlso gridCliente.GetValue("IDCliente") IsNot Nothing Then
            'visualizzo i dati del negozio selezionato
            If controllaSalvataggioNuovoCliente() Then
                VisualizzaDatiCliente((gridCliente.GetValue("IDCliente")).ToString, False)
            End If
        End If

    End Sub


    ''' <summary>
    ''' KeyPress filter accepting digits plus backspace (8), space (32) and delete (127); every
    ''' other key is marked handled and dropped.
    ''' </summary>
    Private Sub soloNumerici(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Not IsNumeric(e.KeyChar) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 32 And Asc(e.KeyChar) <> 127 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Like soloNumerici but without space and with the ASCII letters, codes 65–90 (A–Z) and 97–122
    ''' (a–z); accented letters and punctuation are dropped.
    ''' </summary>
    Private Sub soloAlfanumerici(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Not IsNumeric(e.KeyChar) And Asc(e.KeyChar) <> 8 And Asc(e.KeyChar) <> 127 And _
                                                Not (Asc(e.KeyChar) > 64 And Asc(e.KeyChar) < 91) And _
                                                Not (Asc(e.KeyChar) > 96 And Asc(e.KeyChar) < 123) Then
            e.Handled = True
        End If

    End Sub
#End Region

End Class
