' Lets the user choose goods transfers between stores by date range, sending store and receiving
' store, show them in a grouped master-detail grid, and export the checked ones as a packing-list
' file into a folder. The store combos, the date combos, the view button and the menu command all
' go through VisualizzaArchivio. It requires a destination store and then calls VisualizzaDati,
' which runs a header query and a detail query, links the results in a DataSet, binds them to the
' two binding sources and lets RaggruppaPerNegozio set the grouping. The four m fields remember
' the last loaded filter, so repeated events with unchanged values skip the database. Behaviour
' differs between the central installation, whose configured store ID is SERVER, and a store
' installation, whose own ID is forced as the sender. Export runs through btnOK_Click and creaPL,
' which hand the checked transfer IDs to PLManager.
Imports System.Transactions
Imports System.Data.Common
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Windows.Forms

Public Class viewBollaToPL
    ''' <summary>
    ''' Date range of the last successful load. It starts at the Date default, so the first call
    ''' normally queries. It is updated only after both tables were filled, so a failed load is
    ''' retried on the next event.
    ''' </summary>
    Private mDataIni As Date
    Private mDataFine As Date
    Private mIDNegozioOrigine As String = "" 'Del filtro applicato durante l'ultima selezione
    Private mIDNegozioDestinazione As String = ""

    ''' <summary>
    ''' Order matters: the store combos and the size and colour drop-downs are filled before any
    ''' filter value is set or any load runs.
    ''' </summary>
    Private Sub viewBollaToPL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Attacca manager VisualStyle
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)


        'Carica la tabella e la griglia dei negozi
        CaricaNegozi()

        'Carica la tabella e la griglia delle Taglie e dei colori
        caricaTaglieColori()

        'Imposta Valori di default per filtro.
        'Imposta IDNegozio se diverso da Server

        If CFGManager.IDNegozio.ToUpper = "SERVER" Then
            ' Central installation: there is no sender filter at start, and the user may enable
            ' one through the checkbox, whose handler then enables the combo.
            cmbIDNegozio.Value = Nothing
            checkNegozio.Checked = False
            checkNegozio.Enabled = True
            cmbIDNegozio.Enabled = False
        Else
            ' Store installation: the sender is fixed to this store and both controls are locked;
            ' VisualizzaDati forces the same ID in any case.
            cmbIDNegozio.Value = CFGManager.IDNegozio
            checkNegozio.Checked = True
            checkNegozio.Enabled = False
            cmbIDNegozio.Enabled = False
        End If

        If CFGManager.IDNegozio.ToUpper = "SERVER" Then
            ' The central default range is the last month, e.g. opened on 15 May it shows 15 April
            ' to 15 May; no data is loaded until the user asks.
            cmbDataIni.Value = Now.Date.AddMonths(-1)
            cmbDataFine.Value = Now.Date
        Else
            ' The store default range is today only, and it loads at once if a destination is
            ' already chosen; otherwise VisualizzaArchivio moves focus to the destination combo,
            ' and focus then ends on the start date.
            cmbDataIni.Value = Now.Date()
            cmbDataFine.Value = Now.Date()
            VisualizzaArchivio()
            cmbDataIni.Select()
        End If


    End Sub
    Private Sub CaricaNegozi()

        Dim ClsNegozi As New Manager.NegoziManager
        Dim col As System.Collections.Generic.List(Of Manager.NegoziManager.Negozio)
        Try
            ' The same list instance becomes the data source of both the sender and the
            ' destination combo. On failure the error is only logged, and the combos stay empty
            ' after Clear.
            col = ClsNegozi.ListaNegozi(False, False)


            'Carico dati nelle combo
            cmbIDNegozio.Clear()
            cmbIDNegozio.DataSource = col
            cmbIDNegozioDest.Clear()
            cmbIDNegozioDest.DataSource = col


        Catch ex As Exception
            fendalia.common.MyLog.SystemError("viewBollaToPL", "Errore in CaricaNegozi", ex)
        Finally
            col = Nothing
            ClsNegozi = Nothing

        End Try


    End Sub

    Private Sub caricaTaglieColori()
        ' Binds the grid's Taglie and Colori drop-downs to the lookup values read for TAGLIA and
        ' COLORE, with Taglia and Colore as data members, so size and colour cells resolve through
        ' those lists.
        Dim clsDescrizioneVariabile As New fendalia.common.DesvarManager
        'Inserisce taglie e colori nella combo della GridEx
        CType(Me.gridArchivio.DropDowns("Taglie"), Janus.Windows.GridEX.GridEX).SetDataBinding(clsDescrizioneVariabile.leggi("TAGLIA", ""), "Taglia")
        CType(Me.gridArchivio.DropDowns("Colori"), Janus.Windows.GridEX.GridEX).SetDataBinding(clsDescrizioneVariabile.leggi("COLORE", ""), "Colore")
        clsDescrizioneVariabile = Nothing
    End Sub

    Private Sub VisualizzaArchivio()
        ' A destination store is required: without one nothing is queried and focus moves to the
        ' destination combo. The sender ID is passed only when the checkbox is on and an item is
        ' actually selected; otherwise an empty sender means any store.
        If Not cmbIDNegozioDest.Value Is Nothing Then
            'Se ho un idnegozio e ho la spunta su negozio
            If checkNegozio.Checked AndAlso Not cmbIDNegozio.SelectedItem Is Nothing Then
                VisualizzaDati(cmbIDNegozio.Value.ToString, cmbIDNegozioDest.Value.ToString)
            Else 'Visualizza con IDNegozio vuoto
                VisualizzaDati("", cmbIDNegozioDest.Value.ToString)
            End If
        Else
            cmbIDNegozioDest.Select()
        End If
    End Sub

    Private Sub VisualizzaDati(Optional ByVal IDNegozioMitt As String = "", _
                                 Optional ByVal IDNegozioDest As String = "")
        Dim dbTrasferimentoT As DbCommand
        Dim dbTrasferimentoD As DbCommand
        dbTrasferimentoT = MyCastDB.NuovoCommand()
        dbTrasferimentoD = MyCastDB.NuovoCommand()
        Dim dbAdapterT As DbDataAdapter
        Dim dbAdapterD As DbDataAdapter

        Dim tableT As New DataTable("BolleT")
        Dim tableD As New DataTable("BolleD")

        dbAdapterT = MyCastDB.NuovoDataAdapter(dbTrasferimentoT)
        dbAdapterD = MyCastDB.NuovoDataAdapter(dbTrasferimentoD)
        Dim ds As New DataSet

        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            'Se non sono su Server di INI imposta l'ID 
            ' N luogo di quello del filtro 
            If Not (CFGManager.IDNegozio.ToUpper = "SERVER") Then
                ' On a store installation the sender is always this store, whatever the caller
                ' passed, so the cache comparison below also uses the forced value.
                IDNegozioMitt = CFGManager.IDNegozio
            End If
            'Se le date e l'idNegozio non sono cambiate, non ricarica i dati
            If mIDNegozioOrigine = IDNegozioMitt AndAlso mIDNegozioDestinazione = IDNegozioDest AndAlso _
                mDataIni = cmbDataIni.Value AndAlso mDataFine = cmbDataFine.Value Then
                'non ricarica
            Else
                'Scollega il datasource
                BolleT_BindingSource.DataSource = Nothing
                ' Both sources are cleared first, so if the query then fails the grid stays empty
                ' instead of showing rows of the previous filter.
                BolleD_BindingSource.DataSource = Nothing
                'Recupera solo i trasferimenti merce già chiusi
                'Non Cancellati ed Eliminati
                dbTrasferimentoT.CommandText = _
                                "SELECT TrasferimentoT.IDTrasferimentoTServer, " & _
                                    "TrasferimentoT.IDNegozio, TrasferimentoT.DescrizioneMittente, " & _
                                    "TrasferimentoT.RagSocialeDestinatario, TrasferimentoT.IDNegozioDestinazione, " & _
                                    "TrasferimentoT.DescrizioneDestinazione, " & _
                                    "TrasferimentoT.DataTrasferimentoNegozio,TrasferimentoT.NumeroTrasferimentoNegozio, " & _
                                    "TrasferimentoT.Note, TrasferimentoT.SyncCS, " & _
                                    "SUM(TrasferimentoD.Importo) AS Importo, SUM(TrasferimentoD.Quantita) AS Capi, " & _
                                    "TrasferimentoT.CittaMittente, TrasferimentoT.CittaDestinazione " & _
                             "FROM TrasferimentoT INNER JOIN TrasferimentoD ON " & _
                                    "TrasferimentoT.IDTrasferimentoTServer = TrasferimentoD.IDTrasferimentoTServer " & _
                             "WHERE (NOT (TrasferimentoT.SyncCS LIKE N'%ELI')) AND (TrasferimentoT.SyncCS <> N'CAN') " & _
                                    "AND (TrasferimentoT.DataTrasferimentoNegozio >= @DataIni) " & _
                                    "AND (TrasferimentoT.DataTrasferimentoNegozio <= @DataFine) " & _
                                    "AND (TrasferimentoT.IDNegozio LIKE @IDNegozioMittente) " & _
                                    "AND (TrasferimentoT.IDNegozioDestinazione LIKE @IDNegozioDestinatario) " & _
                            "GROUP BY TrasferimentoT.IDTrasferimentoTServer, TrasferimentoT.IDNegozio," & _
                                    "TrasferimentoT.DescrizioneMittente, TrasferimentoT.RagSocialeDestinatario," & _
                                    "TrasferimentoT.IDNegozioDestinazione, TrasferimentoT.DescrizioneDestinazione, " & _
                                    "TrasferimentoT.DataTrasferimentoNegozio,TrasferimentoT.NumeroTrasferimentoNegozio, " & _
                                    "TrasferimentoT.Note, TrasferimentoT.SyncCS, TrasferimentoT.CittaMittente, " & _
                                    " TrasferimentoT.CittaDestinazione"
                ' The header query keeps only transfers whose SyncCS neither ends in ELI nor
                ' equals CAN, inside the date range and matching both store patterns. It adds
                ' per-transfer totals of Importo and of Quantita (as Capi) from the joined detail
                ' rows; the inner join drops headers that have no detail rows.
                dbTrasferimentoT.Parameters.Add(MyCastDB.NuovoParametro("@DataIni", MyCastDB.tipiDati.Data, 50))
                dbTrasferimentoT.Parameters.Add(MyCastDB.NuovoParametro("@DataFine", MyCastDB.tipiDati.Data, 50))
                dbTrasferimentoT.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozioMittente", MyCastDB.tipiDati.Testo, 10))
                dbTrasferimentoT.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozioDestinatario", MyCastDB.tipiDati.Testo, 10))
                dbTrasferimentoT.Parameters("@DataIni").Value = cmbDataIni.Value
                ' The end date is stretched by 1439 minutes, so an end value of 10 March 00:00
                ' becomes 10 March 23:59 and transfers made later that day up to that minute are
                ' included.
                dbTrasferimentoT.Parameters("@DataFine").Value = cmbDataFine.Value.AddMinutes(1439)
                ' An empty store ID becomes the LIKE pattern %, which matches every store; a real
                ' ID matches that store.
                dbTrasferimentoT.Parameters("@IDNegozioMittente").Value = If(IDNegozioMitt = "", "%", IDNegozioMitt)
                dbTrasferimentoT.Parameters("@IDNegozioDestinatario").Value = If(IDNegozioDest = "", "%", IDNegozioDest)

                dbTrasferimentoD.CommandText = _
                                "SELECT TrasferimentoD.IDTrasferimentoTServer, " & _
                                    "TrasferimentoD.IDTrasferimentoDServer, " & _
                                    "TrasferimentoD.Prezzo, TrasferimentoD.Quantita, " & _
                                    "TrasferimentoD.Sconto, TrasferimentoD.Importo, " & _
                                    "Articolo.Articolo, Articolo.Taglia, " & _
                                    "Articolo.Colore, Articolo.Descrizione, " & _
                                     "TrasferimentoD.SyncCS, TrasferimentoD.Deduzione, TrasferimentoD.PrezzoAn " & _
                             "FROM TrasferimentoD INNER JOIN Articolo ON " & _
                                    "TrasferimentoD.IDArticolo = Articolo.IDArticolo INNER JOIN " & _
                                    "TrasferimentoT ON TrasferimentoD.IDTrasferimentoTServer = TrasferimentoT.IDTrasferimentoTServer " & _
                             "WHERE (NOT (TrasferimentoD.SyncCS LIKE N'%ELI')) " & _
                                    "AND (TrasferimentoD.SyncCS <> N'CAN') " & _
                                    "AND (NOT (TrasferimentoT.SyncCS LIKE N'%ELI')) AND (TrasferimentoT.SyncCS <> N'CAN') " & _
                                    "AND (TrasferimentoT.DataTrasferimentoNegozio >= @DataIni) " & _
                                    "AND (TrasferimentoT.DataTrasferimentoNegozio <= @DataFine) " & _
                                    "AND (TrasferimentoT.IDNegozio LIKE @IDNegozioMittente) " & _
                                    "AND (TrasferimentoT.IDNegozioDestinazione LIKE @IDNegozioDestinatario) "
                ' The detail query repeats the header's date, store and status filters on
                ' TrasferimentoT and also drops detail rows marked ELI or CAN. A returned detail's
                ' header therefore passes the header filter and has at least this detail, so the
                ' header query returns it as well.
                dbTrasferimentoD.Parameters.Add(MyCastDB.NuovoParametro("@DataIni", MyCastDB.tipiDati.Data, 50))
                dbTrasferimentoD.Parameters.Add(MyCastDB.NuovoParametro("@DataFine", MyCastDB.tipiDati.Data, 50))
                dbTrasferimentoD.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozioMittente", MyCastDB.tipiDati.Testo, 10))
                dbTrasferimentoD.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozioDestinatario", MyCastDB.tipiDati.Testo, 10))

                ' These are the same values as for the header command, so both tables describe the
                ' same set of transfers.
                dbTrasferimentoD.Parameters("@DataIni").Value = cmbDataIni.Value
                dbTrasferimentoD.Parameters("@DataFine").Value = cmbDataFine.Value.AddMinutes(1439)
                dbTrasferimentoD.Parameters("@IDNegozioMittente").Value = If(IDNegozioMitt = "", "%", IDNegozioMitt)
                dbTrasferimentoD.Parameters("@IDNegozioDestinatario").Value = If(IDNegozioDest = "", "%", IDNegozioDest)

                'Creazione di una connessione 
                Using connection As System.Data.Common.DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
                    ' Both adapters share this one connection, opened by getNewOpenConnection and
                    ' closed at End Using; the timeout comes from the report setting.
                    dbTrasferimentoT.CommandTimeout = CFGManager.RptTimeoutComandoSql
                    dbTrasferimentoT.Connection = connection

                    'Fill delle tabelle tramite l'adapter
                    dbAdapterT.Fill(tableT)
                    dbTrasferimentoD.CommandTimeout = CFGManager.RptTimeoutComandoSql
                    dbTrasferimentoD.Connection = connection
                    dbAdapterD.Fill(tableD)


                    'Aggiunge tabelle al dataset
                    ds.Tables.Add(tableT)
                    ' The relation links each header to its details by IDTrasferimentoTServer. Its
                    ' default constraints need unique header IDs, which the GROUP BY gives, and a
                    ' parent for each detail, which the matching filters give.
                    ds.Tables.Add(tableD)
                    'Crea Relation tra D e T
                    ds.Relations.Add(New DataRelation("BolleD_BolleT", tableT.Columns("IDTrasferimentoTServer"), tableD.Columns("IDTrasferimentoTServer")))
                    'Associa la tabella al DataBinding Source
                    BolleT_BindingSource.DataSource = tableT
                    BolleD_BindingSource.DataSource = tableD
                End Using
                'Raggruppa per il negozio mittente 
                RaggruppaPerNegozio()
                'Salva gli ultimi filtri per evitare di ricaricare lo stesso
                mIDNegozioOrigine = IDNegozioMitt
                ' Example: CloseUp followed by Validated on the same start date makes two calls;
                ' the second finds all four values equal and skips the query.
                mIDNegozioDestinazione = IDNegozioDest
                mDataIni = cmbDataIni.Value
                mDataFine = cmbDataFine.Value
            End If
            System.Windows.Forms.Cursor.Current = Cursors.Default

        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
            MyLog.SystemError("viewBollaToPL", "Errore in VisualizzaArchivio", ex)
            frmMsgBox.MostraMessaggio("Errore in recupero archivio trasferimenti", frmMsgBox.tipoFinestra.Ok, _
                                      frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            tableD = Nothing
            tableT = Nothing
            dbAdapterD = Nothing
            dbAdapterT = Nothing
            ds = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Runs only when the grid has data rows. On the central installation it adds a grouping on the
    ''' Negozio column once, scanning the existing groups to avoid a duplicate. On a store it
    ''' removes that grouping, since all rows then share one sender.
    ''' </summary>
    Private Sub RaggruppaPerNegozio()
        Dim gruppo As Janus.Windows.GridEX.GridEXGroup
        Dim trovato As Boolean

        If gridArchivio.GetDataRows.Count > 0 Then

            'Se sono gruppo server, aggiunge gruppo mittente se non c'è
            If CFGManager.IDNegozio.ToUpper() = "SERVER" Then
                trovato = False
                For Each gruppo In Me.gridArchivio.RootTable.Groups
                    If gruppo.Column.Key = "Negozio" Then
                        trovato = True
                        Exit For
                    End If
                Next
                If Not trovato Then
                    'Aggiunge gruppo mittente
                    gridArchivio.RootTable.Groups.Add(New Janus.Windows.GridEX.GridEXGroup(Me.gridArchivio.RootTable.Columns("Negozio")))
                End If
            Else 'Se non è server toglie gruppo mittente se c'è
                For Each gruppo In Me.gridArchivio.RootTable.Groups
                    If gruppo.Column.Key = "Negozio" Then
                        ' Removing inside For Each is followed at once by Exit For, so the loop
                        ' never continues over the changed collection.
                        Me.gridArchivio.RootTable.Groups.Remove(gruppo)
                        Exit For
                    End If
                Next
            End If

            'Se non ho idNegozio non sposta la riga corrente
            If Not checkNegozio.Checked OrElse cmbIDNegozio.SelectedItem Is Nothing Then
                ' Both branches leave groups expanded and records collapsed; only when a sender is
                ' selected does the current row move to the first row.
                gridArchivio.CollapseRecords()
                gridArchivio.ExpandGroups()
            Else
                gridArchivio.CollapseRecords()
                gridArchivio.ExpandGroups()
                gridArchivio.Row = 0
            End If
        End If
    End Sub

    Private Sub cmbIDNegozio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbIDNegozio.LostFocus
        'Controlla se il Negozio è vuoto e se è così toglie le spunte
        If cmbIDNegozio.SelectedIndex = -1 Then
            ' Leaving the sender combo with nothing selected turns off the checkbox, whose
            ' CheckedChanged handler then disables and clears the combo.
            Me.checkNegozio.Checked = False
        End If
    End Sub


    Private Sub cmbIDNegozio_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbIDNegozio.ValueChanged
        ' Any sender change reloads; VisualizzaDati skips the query when the effective filter is
        ' unchanged.
        VisualizzaArchivio()
    End Sub

    Private Sub cmbIDNegozioDest_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbIDNegozioDest.ValueChanged
        VisualizzaArchivio()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The configured folder is used directly or, when ChiediPathBolleToPL is set, offered as
        ' the starting folder of a folder picker; cancelling the picker exports nothing.
        Dim destPath As String = CFGManager.FilesDestPath
        Dim destForm As System.Windows.Forms.FolderBrowserDialog

        If CFGManager.ChiediPathBolleToPL Then
            destForm = New System.Windows.Forms.FolderBrowserDialog
            destForm.SelectedPath = destPath

            If destForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                destPath = destForm.SelectedPath
                creaPL(destPath)
            End If
        Else
            creaPL(destPath)
        End If

    End Sub

    ''' <summary>
    ''' Returns the first file name reported by creaFilePL, or Nothing when the path is empty, when
    ''' no file was created or when creation threw.
    ''' </summary>
    Private Function creaPL(ByVal destPath As String) As String
        Dim nomefile As String = Nothing

        If Not destPath Is Nothing AndAlso Not destPath = "" Then
            Dim nomePL As String
            Dim idBollePL As System.Collections.Generic.List(Of Long)
            Dim clsPLManager As PLManager
            Dim arFiles As System.Collections.Generic.List(Of String)

            Try
                Cursor.Current = Cursors.WaitCursor

                clsPLManager = New Manager.PLManager()

                idBollePL = New System.Collections.Generic.List(Of Long)
                ' IDs come from the checked grid rows; with none checked, the empty list is still
                ' passed to creaFilePL.
                For Each riga As Janus.Windows.GridEX.GridEXRow In Me.gridArchivio.GetCheckedRows
                    'Inserisce l'ID Trasferimento nella lista delle bolle
                    idBollePL.Add(riga.Cells("IDTrasferimentoTServer").Value)
                Next

                'CREA FILE PL
                'Crea un numero randomico per creare la PL
                Dim randGen As New Random
                ' Next(9999) gives 0 to 9998, at most four digits, so after padding to seven
                ' characters the first three are zeros and Substring(3, 4) is the last four
                ' digits. Example: 42 gives 0000042 and 0042; the + joins the two strings into
                ' 00420000042, which Hex reads as a number and writes in hexadecimal, then
                ' lowercased.
                Dim casNum As Integer = randGen.Next(9999)
                nomePL = casNum.ToString.PadLeft(7, "0")
                Dim randomInt As String = nomePL.Substring(3, 4)
                arFiles = clsPLManager.creaFilePL(idBollePL, destPath, chkForzaScontoAPrezzo.Checked, _
                 edScontoCosto.Value, edScontoPrezzo.Value, Hex(randomInt + nomePL).ToLower, PLManager.tipoOriginePL.Trasferimento)

                If Not arFiles Is Nothing AndAlso arFiles.Count > 0 Then
                    nomefile = arFiles.Item(0)
                    frmMsgBox.MostraMessaggio("PackingList esportata nel file " & nomefile, frmMsgBox.tipoFinestra.Ok, _
                                               frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Else
                    frmMsgBox.MostraMessaggio("Nessuna PackingList creata ", frmMsgBox.tipoFinestra.Ok, _
                                              frmMsgBox.defaultposition.Si, Nothing, Nothing)

                End If

            Catch ex As Exception
                ' Errors here are shown with their message and not logged; the cursor is reset in
                ' Finally either way.
                frmMsgBox.MostraMessaggio("ATTENZIONE: PL esportate con errore:" & ex.Message, frmMsgBox.tipoFinestra.Ok, _
                                          frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Finally
                ' The export to Tabelle.txt that follows the try block runs whether or not a
                ' packing list was produced.
                Cursor.Current = Cursors.Default
            End Try

            'Esporta le tabelle Unità di Misura e le vocinews per il roundPC
            fendalia.common.DesvarManager.EsportaDesVar(My.Computer.FileSystem.CombinePath(destPath, "Tabelle.txt"))

        Else
            frmMsgBox.MostraMessaggio("Nessuna cartella di destinazione selezionata.", frmMsgBox.tipoFinestra.Ok, _
                                         frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End If


        Return nomefile
    End Function

    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        Esci()
    End Sub

    Private Sub Esci()
        ' Closing is delegated to the main form, which unloads the current view.
        frmDorvoRio.objCurrentView.UnloadObjectView()
    End Sub

#Region "GestioneMenu"
    Private Sub cmdViewManager_CommandClick(ByVal sender As System.Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick
        ' Menu commands mirror the buttons: cmdFiltraMittente toggles the checkbox and so fires
        ' its CheckedChanged, cmdVisualizza repeats the destination check of btnVisualizza, and
        ' cmdEsporta reuses btnOK_Click with a blank EventArgs.
        Select Case e.Command.Key
            Case "cmdFiltraMittente"
                Me.checkNegozio.Checked = Not Me.checkNegozio.Checked
            Case "cmdVisualizza"
                If cmbIDNegozioDest.Value Is Nothing Then
                    frmMsgBox.MostraMessaggio("Seleziona il negozio destinatario!", frmMsgBox.tipoFinestra.Ok, _
                                          frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Else
                    VisualizzaArchivio()
                End If
            Case "cmdEsporta"
                btnOK_Click(Me, New System.EventArgs)
            Case "cmdEsci"
                Esci()
        End Select
    End Sub

#End Region

    Private Sub checkNegozio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkNegozio.CheckedChanged
        ' The combo is editable only while the checkbox is on; turning it off clears the text and
        ' the selection, so VisualizzaArchivio treats the sender as any store.
        cmbIDNegozio.Enabled = checkNegozio.Checked
        'Se seleziono, setto il focus sul negozio
        If checkNegozio.Checked Then
            cmbIDNegozio.Select()
        Else 'Se deseleziono svuoto il valore della combo
            cmbIDNegozio.Text = ""
            cmbIDNegozio.SelectedIndex = -1
        End If

    End Sub

    Private Sub btnVisualizza_Click(sender As Object, e As EventArgs) Handles btnVisualizza.Click
        ' Unlike the combo handlers, the button warns when no destination is chosen instead of
        ' only moving focus.
        If cmbIDNegozioDest.Value Is Nothing Then
            frmMsgBox.MostraMessaggio("Seleziona il negozio destinatario!", frmMsgBox.tipoFinestra.Ok, _
                                  frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Else
            VisualizzaArchivio()
        End If
    End Sub

    Private Sub cmbDataIni_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDataIni.CloseUp
        'Se gestisco Close up bisogna chiamare il Refresh perchè altrimenti se gestisco l'evento
        'e visualizzo un messaggio perde il valore selezionato
        Refresh()
        'Se la data fine è minore della data inizio imposta la data fine = data inizio
        If cmbDataFine.Value < cmbDataIni.Value Then
            ' Editing the start date pushes the end forward: a start of 15 March with an end of 10
            ' March sets the end to 15 March.
            cmbDataFine.Value = cmbDataIni.Value
        End If
        VisualizzaArchivio()
    End Sub

    ''' <summary>
    ''' Only Enter applies the start-date check and the reload; other keys do nothing here.
    ''' </summary>
    Private Sub cmbDataIni_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbDataIni.KeyUp
        Select Case e.KeyCode
            Case Keys.Enter
                'Se la data fine è minore della data inizio imposta la data fine = data inizio
                If cmbDataFine.Value < cmbDataIni.Value Then
                    cmbDataFine.Value = cmbDataIni.Value
                End If
                VisualizzaArchivio()
        End Select
    End Sub

    Private Sub cmbDataIni_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDataIni.Validated
        'Se la data fine è minore della data inizio imposta la data fine = data inizio
        If cmbDataFine.Value < cmbDataIni.Value Then
            ' Validated repeats the same rule when focus leaves; a repeated call with unchanged
            ' values is skipped by the filter cache in VisualizzaDati.
            cmbDataFine.Value = cmbDataIni.Value
        End If
        VisualizzaArchivio()
    End Sub

    Private Sub cmbDataFine_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDataFine.CloseUp
        Refresh()
        'Se la data fine è minore della data inizio imposta la data inizio = data fine
        If cmbDataFine.Value < cmbDataIni.Value Then
            ' Editing the end date pulls the start back instead: an end of 10 March with a start
            ' of 15 March sets the start to 10 March.
            cmbDataIni.Value = cmbDataFine.Value
        End If
        VisualizzaArchivio()
    End Sub

    Private Sub cmbDataFine_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbDataFine.KeyUp
        Select Case e.KeyCode
            ' As for the start date, only Enter triggers the check and the reload.
            Case Keys.Enter
                'Se la data fine è minore della data inizio imposta la data inizio = data fine
                If cmbDataFine.Value < cmbDataIni.Value Then
                    cmbDataIni.Value = cmbDataFine.Value
                End If
                VisualizzaArchivio()
        End Select
    End Sub
    Private Sub cmbDataFine_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDataFine.Validated
        'Se la data fine è minore della data inizio imposta la data inizio = data fine
        If cmbDataFine.Value < cmbDataIni.Value Then
            ' Same rule on leaving the end date; an unchanged filter does not query again.
            cmbDataIni.Value = cmbDataFine.Value
        End If
        VisualizzaArchivio()
    End Sub

    Private Sub btnCollapse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCollapse.Click
        ' Collapses records first and then groups, leaving only the top-level group rows visible.
        Cursor.Current = Cursors.WaitCursor
        Me.gridArchivio.CollapseRecords()
        Me.gridArchivio.CollapseGroups()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub btnExpand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpand.Click
        Cursor.Current = Cursors.WaitCursor
        ' Expands groups before records so that every level of the grid is opened.
        Me.gridArchivio.ExpandGroups()
        Me.gridArchivio.ExpandRecords()
        Cursor.Current = Cursors.Default
    End Sub
End Class
