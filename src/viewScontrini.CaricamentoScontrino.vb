' Loads and prepares the receipt-editing view (scontrino). VistaCaricata runs once the host view
' reports it has loaded. It then either reloads an archived receipt from the shared mioSC object,
' or starts a new receipt, possibly restoring an open table's header from a CSV file named after
' the current tab number. Loading an archived receipt runs CancellaCampi first, then reads the
' header, operators and brands, then CaricaRigheScontrino fills gridArticoli from the database,
' and finally CalcolaTotale runs. mioSC is used once and then set to Nothing. The properties at
' the end hold the header state that later steps and the statistics panels read.
Imports DorvoRio.fendalia
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager
Imports System.IO

Partial Public Class viewScontrini
    Inherits viewBase

    ''' <summary>
    ''' Sets the starting view state, shows the optional labels and the touch button according to
    ''' configuration, registers the view with the main form's thread list and creates empty working
    ''' lists.
    ''' </summary>
    Public Sub New()
        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()
        ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent().
        mNumeroTabScontrino = 0
        blnAggiornaLavistaPerArticolo = True

        ' Both threshold labels follow the same stock-colouring flag, so they are always shown or
        ' hidden together.
        lblSoglia1.Visible = CFGManager.ColoraGiacenza
        lblSoglia2.Visible = CFGManager.ColoraGiacenza

        If CFGManager.TouchAbilitato = True Then cmdApriTouch1.Visible = Janus.Windows.UI.InheritableBoolean.True Else cmdApriTouch1.Visible = Janus.Windows.UI.InheritableBoolean.False

        'Utilizzo del thread automatico per al gestione
        Init(frmDorvoRio.lstofThread)

        ' Both lists start empty for each new instance of the view.
        listRigheSelezionate = New List(Of Integer)
        elencoNuoviArticoliComanda = New List(Of String)
    End Sub

    ''' <summary>
    ''' With the default argument the query filters on IDScontrinoTServer = 0; CancellaCampi calls
    ''' it that way to rebind the grid before a receipt is loaded.
    ''' </summary>
    Private Sub CaricaRigheScontrino(Optional ByVal IDScontrinoTServer As Integer = 0)

        Try
            Dim cmd As System.Data.Common.DbCommand = MyCastDB.NuovoCommand
            Dim dtsScontrino As DataTable = New DataTable("LoadID")
            Dim damScontrino As System.Data.Common.DbDataAdapter = MyCastDB.NuovoDataAdapter(cmd)

            With cmd
                ' The right outer joins keep every ScontrinoD row even when no article or barcode
                ' matches. RES rows get negative quantity and amount, so a return of 2 pieces for
                ' 10 shows as -2 and -10. Deduzione is split by size: 5 stays in Deduzione with
                ' Aprossimazione 0, while 0.30 goes to Aprossimazione with Deduzione 0. Barcode is
                ' the smallest barcode of the article, or its IDArticolo if it has none. A null
                ' Iva takes CFGManager.IVA, and Categoria other than '0' takes its description
                ' from Spezzato.
                .CommandText = "SELECT " & _
                                    "Articolo.IDArticolo, " & _
                                    "Articolo.Articolo, " & _
                                    "Articolo.Taglia, " & _
                                    "Articolo.Colore, " & _
                                    "CASE WHEN ScontrinoD.Categoria <> '0' THEN Spezzato.Descrizione " & _
                                    "ELSE Articolo.Descrizione " & _
                                    "END AS Descrizione, " & _
                                    "Articolo.Marchio, " & _
                                    "ScontrinoD.Prezzo," & _
                                    "CASE WHEN ScontrinoD.TipoAzione='RES' Then ScontrinoD.Quantita * -1 " & _
                                    "ELSE ScontrinoD.Quantita END AS Quantita , " & _
                                    "CAST(ScontrinoD.Sconto AS int) AS Sconto," & _
                                    "CASE WHEN ABS(ScontrinoD.Deduzione) >= 1 THEN ScontrinoD.Deduzione ELSE 0 END AS Deduzione," & _
                                    "CASE WHEN ABS(ScontrinoD.Deduzione) < 1 THEN ScontrinoD.Deduzione  ELSE 0 END AS Aprossimazione," & _
                                    "CASE WHEN ScontrinoD.TipoAzione='RES' Then ScontrinoD.Importo* -1 " & _
                                    "ELSE ScontrinoD.Importo END AS Importo, " & _
                                    "ScontrinoD.Note, " & _
                                    "ScontrinoD.TipoAzione, " & _
                                    "ScontrinoD.SyncCS, " & _
                                    "ISNULL(ScontrinoD.Iva," & CFGManager.IVA & ") AS Iva, " & _
                                    "ISNULL(Barcode.Barcode, Articolo.IDArticolo) AS Barcode, " & _
                                    "ScontrinoD.Categoria, " & _
                                    "ScontrinoD.Peso, " & _
                                    "ScontrinoD.FasciaPrezzo, " & _
                                    "ScontrinoD.PrezzoAn, " & _
                                    "ScontrinoD.CostoAn, " & _
                                    "ScontrinoD.PrezzoFascia, " & _
                                    "ScontrinoD.StagioneAn + ScontrinoD.AnnoAn AS Stagione, " & _
                                    "ScontrinoD.IDOperatore " & _
                                "FROM " & _
                                    "(SELECT MIN(Barcode) AS Barcode, IDArticolo " & _
                                        "FROM Barcode AS Barcode_1 " & _
                                        "GROUP BY IDArticolo) AS Barcode RIGHT OUTER JOIN " & _
                                    "Articolo ON Barcode.IDArticolo = Articolo.IDArticolo RIGHT OUTER JOIN " & _
                                    "ScontrinoT INNER JOIN " & _
                                    "ScontrinoD ON ScontrinoT.IDScontrinoTServer = ScontrinoD.IDScontrinoTServer ON " & _
                                    "Articolo.IDArticolo = ScontrinoD.IDArticolo LEFT OUTER JOIN " & _
                                    "Spezzato ON ScontrinoD.IDArticolo = Spezzato.IDArticolo AND ScontrinoD.Categoria = Spezzato.Categoria " & _
                               "WHERE " & _
                                    "(ScontrinoD.IDScontrinoTServer = " & IDScontrinoTServer.ToString & ") " & _
                                "ORDER BY " & _
                                    "ScontrinoD.IDScontrinoDClient"

                'Io devo ordinare in base all'ordine d'inserimento, dunque più recente è l'inserimento, più recente è la riga

                Using cnnCastProgress = DorvoRio.fendalia.common.SQLDatabase.getNewOpenConnection
                    ' The connection is assigned inside the Using block, so it is open only while
                    ' Fill runs. The filled DataTable stays bound to the grid after the connection
                    ' is disposed.
                    .Connection = cnnCastProgress

                    damScontrino.Fill(dtsScontrino)

                    gridArticoli.DataSource = dtsScontrino

                End Using

            End With 'cmd

            ' Runs only after the grid has its new data source.
            aggiornaGiacenza()

            'Posiziono il cursore sull'ultimo inserimento
            gridArticoli.Row = gridArticoli.GetRows.Length
            ' Column 0 and Select give the grid focus on the last row, which the ORDER BY makes
            ' the most recent insertion.
            gridArticoli.Col = 0
            gridArticoli.Select()

            damScontrino = Nothing
            dtsScontrino = Nothing

        Catch ex As Exception

            ' The full exception goes to the system log. The user log gets the message plus the
            ' inner exception's message in parentheses when there is one, for example "...: outer
            ' (inner)".
            common.MyLog.SystemError("viewSC", "Errore in CaricoRigheScontrino", ex)

            common.MyLog.UserError("viewSC", "Errore in Caricamento dati Righe Scontrino: " & ex.Message & If(ex.InnerException Is Nothing, _
                                                                                        "", _
                                                                                        " (" & ex.InnerException.Message & ")"), Nothing)

        End Try

    End Sub
    ''' <summary>
    ''' Needs mioSC to be set before the call. CancellaCampi runs even when mioSC is Nothing, so a
    ''' second call only clears the fields, because mioSC is cleared at the end.
    ''' </summary>
    Private Sub CaricaScontrino()

        Try

            CancellaCampi()
            If mioSC Is Nothing = False Then

                'Carico i dati negozio
                IDNegozio = mioSC.IDNegozio

                Dim ngmng As New Manager.NegoziManager
                appNegozio = ngmng.leggiNegozio(IDNegozio)
                ' Description and city change only when the shop is found; otherwise the previous
                ' values, "" by default, stay.
                If appNegozio Is Nothing = False Then
                    DescrizioneNegozio = appNegozio.Descrizione
                    CittaNegozio = appNegozio.Citta
                End If

                lblNegozio.Text = IDNegozio.Trim & " - " & DescrizioneNegozio.Trim

                'carica dati testata

                mioSC.Data = mioSC.Data.ToShortDateString

                uiPanelProva.Text = "Modifica Dati Scontrino - " & mioSC.Data.ToLongDateString

                lblDataSC.Text = mioSC.Data.ToLongDateString

                NumeroCassa = mioSC.NumeroCassa
                lblNCassa.Text = NumeroCassa.ToString

                NumeroScontrinoCassa = mioSC.NumeroScFiscale

                ' The shown fiscal number is OrigineNumFiscale followed by NumeroScFiscale.
                lblNScontrinoCassa.Text = mioSC.OrigineNumFiscale & mioSC.NumeroScFiscale.ToString

                ' Lets the UI repaint between the loading steps.
                My.Application.DoEvents()

                ' Passes the receipt's operator so that the combo preselects it.
                CaricaOperatoriNegozio(mioSC.IDNegozio, mioSC.IDOperatore)

                CaricaMarchiNegozio(mioSC.IDNegozio)

                My.Application.DoEvents()

                edDeduzione.Text = mioSC.Deduzione.ToString

                edNote.Text = mioSC.Note

                'carica dati detaglio

                CaricaRigheScontrino(mioSC.IDScontrinoTServer)

                ' CalcolaTotale runs only after CaricaRigheScontrino has bound the receipt's rows.
                My.Application.DoEvents()

                CalcolaTotale()

                Promo = mioSC.Promo

                ' The selected tab of the main form is renamed with the receipt title.
                frmDorvoRio.uiTabVistaPanel.SelectedPanel.Text = titoloScontrino()

                ' A fiscal number above 0 locks the row, discount, amount, fiscal and save
                ' controls. The Else branch is empty, so this method never re-enables them.
                If mioSC.NumeroScFiscale > 0 Then

                    cmbIDOperatore.Enabled = False

                    'vinc.mod.dati scontrino
                    gridArticoli.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
                    gridArticoli.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False

                    ScontoRiga.Enabled = Janus.Windows.UI.InheritableBoolean.False
                    ScontoRighe.Enabled = Janus.Windows.UI.InheritableBoolean.False

                    CancellaRiga.Enabled = Janus.Windows.UI.InheritableBoolean.False
                    TipoAzione.Enabled = Janus.Windows.UI.InheritableBoolean.False
                    Importo.Enabled = Janus.Windows.UI.InheritableBoolean.False

                    SCFiscale.Enabled = Janus.Windows.UI.InheritableBoolean.False

                    Salva.Enabled = Janus.Windows.UI.InheritableBoolean.False
                    btnSalva.Enabled = False

                Else

                End If

                'Qui carico le categorie relative alle vendite spezzate
                CaricaCategorie()

                ' Consumes the receipt object; VistaCaricata's Finally clears it again.
                mioSC = Nothing

            End If 'mioSC nothing

        Catch ex As Exception
            common.MyLog.SystemError("viewSC", "Errore in CaricaScontrino", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Resets header fields and totals, then rebinds the grid with the default id. NumericOperation
    ''' records the last step reached, so a failure while rebinding logs error number 4.
    ''' </summary>
    Private Sub CancellaCampi()
        Dim NumericOperation As Integer = 0
        Try
            NumericOperation = 1
            lblNegozio.Text = ""

            cmbIDOperatore.Text = ""
            edTotale.Text = "0"
            edNrCapi.Text = "0"
            lblDataSC.Text = ""
            edTotaleScontato.Text = "0"
            edDeduzione.Text = "0"

            NumericOperation = 2
            ' The courtesy-receipt checkbox is forced off only when it is hidden. When visible,
            ' the user's choice is kept and Stampa2oScontrino copies it.
            If Not chkStampaScontrinoSupplementareCortesia.Visible Then _
                chkStampaScontrinoSupplementareCortesia.Checked = False

            NumericOperation = 3
            Stampa2oScontrino = chkStampaScontrinoSupplementareCortesia.Checked

            cmbIDOperatore.Value = Nothing

            NumericOperation = 4
            CaricaRigheScontrino()
            NumericOperation = 5

            ' Sets the quantity in the grid's total row to "0" after the rebind.
            gridArticoli.GetTotalRow.Cells("Quantita").Text = "0"

        Catch ex As Exception
            common.MyLog.SystemError("viewSC", "Errore in CancellaCampi, errore numero: " & NumericOperation, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the TipoAzione column's value list with Codice/Descrizione pairs read under
    ''' "TIPOAZIONE". When nothing is read, the column is left as it was. Otherwise new rows default
    ''' to the first code read.
    ''' </summary>
    Private Sub CaricaTipoVendita()

        Try
            Dim dsv As New DesvarManager
            lstTipoVendita = dsv.leggi("TIPOAZIONE", "")
            dsv = Nothing

            If (lstTipoVendita Is Nothing OrElse lstTipoVendita.Count = 0) Then Exit Sub

            gridArticoli.RootTable.Columns("TipoAzione").HasValueList = True

            gridArticoli.RootTable.Columns("TipoAzione").ValueList.Clear()
            gridArticoli.RootTable.Columns("TipoAzione").ValueList.PopulateValueList(lstTipoVendita, "Codice", "Descrizione")

            gridArticoli.RootTable.Columns("TipoAzione").DefaultValue = lstTipoVendita.Item(0).Codice

        Catch ex As Exception
            common.MyLog.SystemError("viewSC", "Errore in CaricoTipoVendita", ex)
        End Try

    End Sub
    ''' <summary>
    ''' The same operator list is bound to the grid's "Commessi" drop-down and to the header combo.
    ''' The default -1 means no operator to preselect.
    ''' </summary>
    Private Sub CaricaOperatoriNegozio(ByVal IDNegozio As String, Optional ByVal IDOperatore As Integer = -1)

        Try
            Dim ngmng As New Manager.NegoziManager
            Dim lst As List(Of Manager.NegoziManager.Operatore)
            lst = ngmng.ListaOperatoriNegozio(IDNegozio)
            ngmng = Nothing
            'Comunque lo metto a disposizione il no op in ogni negozio a seconda del parametro MetodoGestioneOperatore
            If CFGManager.GestioneOperatorePerRigaVendita = True Then
                ' Adds a "[no op.]" entry with ID 0, which makes 0 a valid combo value when
                ' operators are managed per sale row.
                lst.Add(New Manager.NegoziManager.Operatore(0, IDNegozio, "[no op.]", "", "", False))
            End If

            CType(gridArticoli.DropDowns("Commessi"), Janus.Windows.GridEX.GridEX).SetDataBinding(lst, "Commessi")

            cmbIDOperatore.DisplayMember = "Nome"
            cmbIDOperatore.ValueMember = "ID"

            cmbIDOperatore.DataSource = lst

            ' Only IDs above 0 are tried. If the ID matches no list entry, SelectedItem stays
            ' Nothing and the combo falls back to 0 or Nothing. For example, operator 7 missing
            ' from the list ends on 0 when per-row management is on.
            If IDOperatore > 0 Then

                cmbIDOperatore.Value = IDOperatore

                If cmbIDOperatore.SelectedItem Is Nothing Then
                    If CFGManager.GestioneOperatorePerRigaVendita = True Then
                        cmbIDOperatore.Value = 0
                    Else
                        cmbIDOperatore.Value = Nothing
                    End If
                End If

            Else
                'Qua lo setto ad un valore nullo
                If CFGManager.GestioneOperatorePerRigaVendita = True Then
                    cmbIDOperatore.Value = 0
                Else
                    cmbIDOperatore.Value = Nothing
                End If
            End If

            lst = Nothing

        Catch ex As Exception
            common.MyLog.SystemError("viewSC", "Errore in CaricaOperatoriNegozio", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Handler for LoadedObjectView. Its body runs only when the reported view string contains this
    ''' control's Name. The statistics setup after the If runs on every call, even when the name
    ''' does not match.
    ''' </summary>
    Private Sub VistaCaricata(ByVal Vista As String)

        If Vista.Contains(Me.Name) Then

            ' Unsubscribes from every current-view slot that is set, so that a later load event of
            ' any view does not run this loading again.
            If frmDorvoRio.objCurrentView Is Nothing = False Then RemoveHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
            If frmDorvoRio.objCurrentView1 Is Nothing = False Then RemoveHandler frmDorvoRio.objCurrentView1.LoadedObjectView, AddressOf VistaCaricata
            If frmDorvoRio.objCurrentView2 Is Nothing = False Then RemoveHandler frmDorvoRio.objCurrentView2.LoadedObjectView, AddressOf VistaCaricata
            If frmDorvoRio.objCurrentView3 Is Nothing = False Then RemoveHandler frmDorvoRio.objCurrentView3.LoadedObjectView, AddressOf VistaCaricata
            If frmDorvoRio.objCurrentView4 Is Nothing = False Then RemoveHandler frmDorvoRio.objCurrentView4.LoadedObjectView, AddressOf VistaCaricata
            If frmDorvoRio.objCurrentView5 Is Nothing = False Then RemoveHandler frmDorvoRio.objCurrentView5.LoadedObjectView, AddressOf VistaCaricata
            If frmDorvoRio.objCurrentView6 Is Nothing = False Then RemoveHandler frmDorvoRio.objCurrentView6.LoadedObjectView, AddressOf VistaCaricata
            If frmDorvoRio.objCurrentView7 Is Nothing = False Then RemoveHandler frmDorvoRio.objCurrentView7.LoadedObjectView, AddressOf VistaCaricata
            If frmDorvoRio.objCurrentView8 Is Nothing = False Then RemoveHandler frmDorvoRio.objCurrentView8.LoadedObjectView, AddressOf VistaCaricata
            If frmDorvoRio.objCurrentView9 Is Nothing = False Then RemoveHandler frmDorvoRio.objCurrentView9.LoadedObjectView, AddressOf VistaCaricata
            If frmDorvoRio.objCurrentView10 Is Nothing = False Then RemoveHandler frmDorvoRio.objCurrentView10.LoadedObjectView, AddressOf VistaCaricata
            If frmDorvoRio.objCurrentView11 Is Nothing = False Then RemoveHandler frmDorvoRio.objCurrentView11.LoadedObjectView, AddressOf VistaCaricata
            If frmDorvoRio.objCurrentView12 Is Nothing = False Then RemoveHandler frmDorvoRio.objCurrentView12.LoadedObjectView, AddressOf VistaCaricata
            If frmDorvoRio.objCurrentView13 Is Nothing = False Then RemoveHandler frmDorvoRio.objCurrentView13.LoadedObjectView, AddressOf VistaCaricata
            If frmDorvoRio.objCurrentView14 Is Nothing = False Then RemoveHandler frmDorvoRio.objCurrentView14.LoadedObjectView, AddressOf VistaCaricata
            If frmDorvoRio.objCurrentView15 Is Nothing = False Then RemoveHandler frmDorvoRio.objCurrentView15.LoadedObjectView, AddressOf VistaCaricata
            If frmDorvoRio.objCurrentView16 Is Nothing = False Then RemoveHandler frmDorvoRio.objCurrentView16.LoadedObjectView, AddressOf VistaCaricata
            If frmDorvoRio.objCurrentView17 Is Nothing = False Then RemoveHandler frmDorvoRio.objCurrentView17.LoadedObjectView, AddressOf VistaCaricata
            If frmDorvoRio.objCurrentView18 Is Nothing = False Then RemoveHandler frmDorvoRio.objCurrentView18.LoadedObjectView, AddressOf VistaCaricata
            If frmDorvoRio.objCurrentView19 Is Nothing = False Then RemoveHandler frmDorvoRio.objCurrentView19.LoadedObjectView, AddressOf VistaCaricata
            If frmDorvoRio.objCurrentView20 Is Nothing = False Then RemoveHandler frmDorvoRio.objCurrentView20.LoadedObjectView, AddressOf VistaCaricata

            ' Set when loading throws. The Finally then shows the user log filtered by
            ' TempoFiltroLog, or a plain message box when that call returns False.
            Dim abortt As Boolean = False

            Try
                lblNonInStagione.Visible = CFGManager.SegnalaArticoliNonInStagione

                ' CaricoDaArchivio chooses between reloading an existing receipt and starting a
                ' new one.
                If CaricoDaArchivio = True Then

                    'Carico lo scontrino giusto
                    gTotaliScontrino.Visible = True

                    CaricaScontrino()

                Else

                    gTotaliScontrino.Visible = False
                    ' The hidden totals group's height is added to UiGroupBox1 so that it takes
                    ' the free space.
                    UiGroupBox1.Height += gTotaliScontrino.Height

                    ' Two-digit tab number; "00" when GetIDScontrinoTab throws.
                    Dim tabN As String = ""
                    Try
                        tabN = GetIDScontrinoTab()

                    Catch ex As Exception

                        tabN = "00"

                    End Try

                    'Io potrei vedermi associare il precedente tavolo aperto
                    If CFGManager.ScontriniSalvaTavoli = True And File.Exists(Path.Combine(CFGManager.ScontriniPathTavoli, "Testata" & tabN & ".csv")) Then

                        ' When saving tables is on and "Testata" + tabN + ".csv" exists, for
                        ' example Testata03.csv for tab "03", the header is rebuilt from that
                        ' file's text.
                        Dim ta As New frmDorvoRio.TavoloAperto(File.ReadAllText(Path.Combine(CFGManager.ScontriniPathTavoli, "Testata" & tabN & ".csv")))

                        IDNegozio = ta.IDNegozio

                        appNegozio = NGMng.leggiNegozio(IDNegozio)

                        DescrizioneNegozio = appNegozio.Descrizione

                        lblNegozio.Text = IDNegozio.Trim & " - " & DescrizioneNegozio.Trim

                        uiPanelProva.Text = ta.Nome
                        Posizione = ta.Posizione
                        Tipoconto = ta.TipoConto

                        Data = ta.Data
                        lblDataSC.Text = Data.ToLongDateString

                        txtDescrizioneAggiuntiva.Text = ta.Titolo

                        ' Only the restored-table path passes False. On success the view records
                        ' its panel name and, with Multiscontrini on, follows panel changes. On
                        ' failure Uscita(False) is called.
                        If Me.NuovoScontrino(False) = True Then

                            If CFGManager.Multiscontrini = True Then AddHandler frmDorvoRio.VistaPanelSelectedPanelChanged, AddressOf VistaPanelSelectedPanelChanged

                            myPanelName = frmDorvoRio.selectedPanelName
                        Else

                            'Problema nella definizione dello scontrino, esco
                            Uscita(False)

                        End If

                    Else

                        If Me.NuovoScontrino(True) = True Then

                            If CFGManager.Multiscontrini = True Then AddHandler frmDorvoRio.VistaPanelSelectedPanelChanged, AddressOf VistaPanelSelectedPanelChanged

                            myPanelName = frmDorvoRio.selectedPanelName
                        Else

                            'Problema nella definizione dello scontrino, esco
                            Uscita(False)

                        End If

                    End If
                End If


            Catch ex As Exception

                common.MyLog.SystemError("viewSC", "Errore in VistaCaricata", ex)
                abortt = True

            Finally

                If abortt = True And frmDorvoRio.VisualizzaLogUtente(TempoFiltroLog, "ERRORI IN CARICAMENTO SCONTRINO", "SC") = False Then frmMsgBox.MostraMessaggio("Errori in caricamento scontrino", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)


                ' Clears mioSC whether loading succeeded or not.
                mioSC = Nothing

            End Try
        End If

        ' Each of the five statistic panels gets the connection string, its own configured setting
        ' and the current shop, date and till, and then they are refreshed together.
        Statistica1.Inizializza(common.SQLDatabase.ConnectionString, CFGManager.StatisticaScontrini1, IDNegozio, Data, NumeroCassa)
        Statistica2.Inizializza(common.SQLDatabase.ConnectionString, CFGManager.StatisticaScontrini2, IDNegozio, Data, NumeroCassa)
        Statistica3.Inizializza(common.SQLDatabase.ConnectionString, CFGManager.StatisticaScontrini3, IDNegozio, Data, NumeroCassa)
        Statistica4.Inizializza(common.SQLDatabase.ConnectionString, CFGManager.StatisticaScontrini4, IDNegozio, Data, NumeroCassa)
        Statistica5.Inizializza(common.SQLDatabase.ConnectionString, CFGManager.StatisticaScontrini5, IDNegozio, Data, NumeroCassa)

        AggiornaStatisticheScontrino()

    End Sub

    ''' <summary>
    ''' Takes the parent's name, or the view's own name if that throws, removes "uiVista" and
    ''' "PanelContainer", pads with "00" and keeps the last two characters. "uiVista3" becomes "003"
    ''' and then "03", and "uiVista12PanelContainer" becomes "0012" and then "12". If both lookups
    ''' fail, the result is "00".
    ''' </summary>
    Private Function GetIDScontrinoTab() As String
        Try
            Dim tabn As String = "00"
            Try
                tabn = frmDorvoRio.objCurrentViewShow.myView.Parent.Name
            Catch ex As Exception
                Try
                    tabn = frmDorvoRio.objCurrentViewShow.myView.Name
                Catch ex2 As Exception

                End Try
            End Try
            tabn = tabn.Replace("uiVista", "")
            tabn = tabn.Replace("PanelContainer", "")
            tabn = "00" & tabn
            tabn = tabn.Substring(tabn.Length - 2)
            Return tabn
        Catch ex As Exception
            ' Re-throws with the view name, which GetIDScontrinoTab's caller replaces with "00".
            Throw New Exception("Errore nel recupero del numero della vista attuale:" & frmDorvoRio.objCurrentViewShow.myView.Name, ex)
        End Try
    End Function

#Region "Proprietà Varie"
    Public Property myPanelName As String = ""

    Public Property IDNegozio As String = ""
    Public Property DescrizioneNegozio As String = ""
    Public Property CittaNegozio As String = ""

    ''' <summary>
    ''' A Date set to Nothing is DateTime.MinValue until a receipt or table sets it.
    ''' </summary>
    Public Property Data As Date = Nothing
    Public Property Anno As String = ""
    Public Property Stagione As String = ""

    Public Property IDScontrinoTClient As Integer = 0
    Public Property IDScontrinoTServer As Integer = 0
    Public Property NumeroCassa As Integer = 0
    Public Property NumeroScontrinoCassa As Integer = 0
    ''' <summary>
    ''' A new view starts in state AT.
    ''' </summary>
    Public Property Stato As Manager.ScontrinoManager.Scontrino.StatoScontrino = Manager.ScontrinoManager.Scontrino.StatoScontrino.AT
    Public Property SyncCS As String = ""
    Public Property ScontrinoFiscale As Boolean = False

    Public Property Stampa2oScontrino As Boolean = False
    ''' <summary>
    ''' Starts at one courtesy receipt.
    ''' </summary>
    Public Property NumeroScontriniDiCortesia As Integer = 1

    ''' <summary>
    ''' Starts False for each instance.
    ''' </summary>
    Private datiModificati As Boolean = False

    ''' <summary>
    ''' The VB bounds give arrays of 7, 2, 3, 6 and 8 flags; in the longer arrays only the last flag
    ''' is False.
    ''' </summary>
    Private Property VisibleColsBarcode() As Boolean() = _
             New Boolean(6) {True, True, True, True, True, True, False}
    Private Property VisibleColsArticolo() As Boolean() = _
           New Boolean(1) {True, True}
    Private Property VisibleColsArticoloTaglia() As Boolean() = _
         New Boolean(2) {True, True, True}
    Private Property VisibleColsArticoloTagliaColore() As Boolean() = _
         New Boolean(5) {True, True, True, True, True, False}
    Private Property VisibleColsArticoloTagliaColoreStagione() As Boolean() = _
            New Boolean(7) {True, True, True, True, True, True, True, False}

    ''' <summary>
    ''' These three start at -1 instead of the 0 used by the other numeric fields.
    ''' </summary>
    Private numScReso As Integer = -1
    Private chiusuraScReso As Integer = -1
    Private cassaScReso As Integer = -1

    ''' <summary>
    ''' Starts False.
    ''' </summary>
    Private blnNonCalcolareTotaleMentreCaricoKit As Boolean = False
#End Region

End Class
