' Shows an archive of invoices in a two-level grid, with headers on top and their detail lines as
' children, filtered by a date range and, when allowed, by one store. Load sets up the dropdowns
' and the store filter, then waits for the view-loaded notification before the first query.
' VisualizzaArchivio chooses the store and calls VisualizzaDati. That method runs two SQL queries,
' binds the header and detail tables, and remembers the filter it used so it can skip reloading
' when nothing changed. Toolbar commands and buttons lead to delete, edit, print, page setup,
' preview and Excel export, and each one acts on the header row behind the current selection. The
' chosen filter is kept in frmDorvoRio's SelezioneNegozioArchivioFAT and date fields so it
' survives leaving the view for editing and coming back.
Imports System.Data.Common
Imports DorvoRio.Manager
Imports DorvoRio.Manager.NegoziManager
Imports DorvoRio.Manager.Fattura.FatturaManager
Imports Janus.Data
Imports DorvoRio.Manager.CFGManager
Imports System.Data.SqlClient
Imports DorvoRio.fendalia.common
Imports Janus.Windows.GridEX
Imports DorvoRio.Manager.Fattura

Public Class viewArchivioFatture
    Inherits viewBase

#Region "Dichiarazioni"

    ''' <summary>
    ''' Invoice manager, built in the constructor from frmDorvoRio.lstofThread; used to read an
    ''' invoice for editing and to delete one.
    ''' </summary>
    Private FATMng As Manager.Fattura.FatturaManager
    Private lstGroup As List(Of String)
    ''' <summary>
    ''' Number of root data rows after the last load, set by abilitaTasti.
    ''' </summary>
    Private NrFattureTotali As Integer = 0
    ''' <summary>
    ''' Count of rows whose "Stato" column begins with "SER", computed in abilitaTasti with a grid
    ''' filter condition.
    ''' </summary>
    Private nrFattureClient As Integer = 0
    ''' <summary>
    ''' True while a single store is chosen in the combo with the store checkbox ticked; kept in
    ''' step by Load, checkNegozio_CheckedChanged and cmbIDNegozio_ValueChanged.
    ''' </summary>
    Private singoloNegozio As Boolean = False
    ''' <summary>
    ''' mDataIni, mDataFine and mIDNegozio hold the filter of the last successful load.
    ''' VisualizzaDati compares against them to skip a reload. Before the first load the dates are
    ''' at their default value and the store is empty.
    ''' </summary>
    Private mDataIni As Date
    Private mDataFine As Date
    Private mIDNegozio As String = ""
    ''' <summary>
    ''' Store list shared by the store combo and by the grid's "Negozio" dropdown, so both show the
    ''' same descriptions.
    ''' </summary>
    Private lstNG As List(Of Negozio)

#End Region

#Region "Funzioni"

    ''' <summary>
    ''' Loads the store list once and binds it to the filter combo and to the grid dropdown that
    ''' turns store codes into readable values.
    ''' </summary>
    Private Sub CaricaNegozi()
        Dim oMng As New Manager.NegoziManager
        lstNG = oMng.ListaNegozi(False, False)
        Me.cmbIDNegozio.Clear()
        Me.cmbIDNegozio.DataSource = lstNG
        DirectCast(gridArchivio.DropDowns("Negozio"), GridEX).SetDataBinding(lstNG, "Negozio")
        oMng = Nothing
    End Sub

    ''' <summary>
    ''' Binds only customers of type Cliente to the grid's "Cliente" dropdown.
    ''' </summary>
    Private Sub CaricaClienti()
        Dim oMng As New ClientiManager
        DirectCast(gridArchivio.DropDowns("Cliente"), GridEX).SetDataBinding(oMng.leggiClienti(ClientiManager.TipoCliente.Cliente), "Clienti")
        oMng = Nothing
    End Sub

    ''' <summary>
    ''' Each dropdown is filled by DesvarManager.leggi with its own category key. The second
    ''' argument is the name of the data member the grid binds to.
    ''' </summary>
    Private Sub caricaDropDowns()
        Dim oMng As New fendalia.common.DesvarManager
        DirectCast(gridArchivio.DropDowns("Taglie"), GridEX).SetDataBinding(oMng.leggi("TAGLIA", ""), "Taglia")
        DirectCast(gridArchivio.DropDowns("Colori"), GridEX).SetDataBinding(oMng.leggi("COLORE", ""), "Colore")
        DirectCast(gridArchivio.DropDowns("Marchio"), GridEX).SetDataBinding(oMng.leggi("MAR", ""), "Marchio")
        DirectCast(gridArchivio.DropDowns("Reparto"), GridEX).SetDataBinding(oMng.leggi("REP", ""), "Reparto")
        DirectCast(gridArchivio.DropDowns("Gruppo"), GridEX).SetDataBinding(oMng.leggi("GRP", ""), "Gruppo")
        DirectCast(gridArchivio.DropDowns("Famiglia"), GridEX).SetDataBinding(oMng.leggi("FAM", ""), "Famiglia")
        DirectCast(gridArchivio.DropDowns("Sesso"), GridEX).SetDataBinding(oMng.leggi("SES", ""), "Sesso")
        DirectCast(gridArchivio.DropDowns("Tipologia"), GridEX).SetDataBinding(oMng.leggi("TIP", ""), "Tipologia")
        oMng = Nothing
    End Sub

    ''' <summary>
    ''' Prints the invoice whose row, or one of whose detail lines, is selected. The report needs
    ''' the server invoice id and the origin document type.
    ''' </summary>
    Private Sub stampaSelezionata()
        Try
            If Not gridArchivio.GetRow Is Nothing Then
                Dim idFTServer As Integer = 0
                Dim gRow As Janus.Windows.GridEX.GridEXRow = Nothing
                ' A detail line belongs to the first child table, so its Parent is used. Either
                ' way the header row holds IDFatturaTServer and DocOrigineTipo.
                If gridArchivio.GetRow.Table Is gridArchivio.RootTable Then
                    gRow = gridArchivio.GetRow
                ElseIf gridArchivio.GetRow.Table Is gridArchivio.RootTable.ChildTables(0) Then
                    gRow = gridArchivio.GetRow.Parent
                End If
                ' If the cell cannot be parsed, idFTServer stays 0 and nothing is printed.
                Integer.TryParse(CStr(gRow.Cells("IDFatturaTServer").Value), idFTServer)
                If idFTServer > 0 Then
                    Dim tipoDoc As Manager.Fattura.FatturaManager.TipoDocumento
                    ' Enum.Parse matches the stored text against the TipoDocumento member names.
                    ' Text that matches no member throws, and the Catch below reports it as a
                    ' print-preparation error.
                    tipoDoc = DirectCast([Enum].Parse(GetType(Manager.Fattura.FatturaManager.TipoDocumento), CStr(gRow.Cells("DocOrigineTipo").Value)), Manager.Fattura.FatturaManager.TipoDocumento)

                    Me.Cursor = Cursors.WaitCursor
                    dlgReport.caricaReportFattura(idFTServer, tipoDoc)
                    dlgReport.ShowDialog()
                End If
            End If
        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore nella preparazione della stampa:" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            ' The cursor is restored in Finally, so it is reset on success, on error and when no
            ' invoice id was found.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Prints the grid as it is currently grouped and expanded, through a print preview. Page
    ''' settings come from PageSetupDialog1.
    ''' </summary>
    Private Sub StampaArchivio()
        Me.Cursor = Cursors.WaitCursor
        GridEXPrintDocument1.GridEX = gridArchivio
        GridEXPrintDocument1.DocumentName = "Stampa Fatture"
        GridEXPrintDocument1.PrintCellBackground = False
        GridEXPrintDocument1.DefaultPageSettings = PageSetupDialog1.PageSettings
        ' Header and footer sit halfway into the margins, using integer division. With the default
        ' 50 margin, measured in hundredths of an inch, this gives 50 \ 2 = 25.
        GridEXPrintDocument1.HeaderDistance = PageSetupDialog1.PageSettings.Margins.Top \ 2
        GridEXPrintDocument1.FooterDistance = PageSetupDialog1.PageSettings.Margins.Bottom \ 2
        ' The title is written only when at least 10 units are available above the rows, so narrow
        ' margins leave the header empty.
        If GridEXPrintDocument1.HeaderDistance >= 10 Then
            If Me.checkNegozio.Checked AndAlso Not Me.cmbIDNegozio.SelectedItem Is Nothing Then
                GridEXPrintDocument1.PageHeaderCenter = "Stampa Fatture negozio " & DirectCast(Me.cmbIDNegozio.SelectedItem, Negozio).IDNegozio & " - " & DirectCast(Me.cmbIDNegozio.SelectedItem, Negozio).Descrizione
            Else
                GridEXPrintDocument1.PageHeaderCenter = "Stampa Fatture"
            End If
            ' The date range is always added to the title, taken from the combos rather than from
            ' the last loaded filter.
            GridEXPrintDocument1.PageHeaderCenter &= " dal " & Me.cmbDataIni.Value.ToLongDateString & " al " & Me.cmbDataFine.Value.ToLongDateString
        End If
        ' The preview window is given the same size and position as frmDorvoRio so it covers it.
        PrintPreviewDialog1.Width = frmDorvoRio.Width
        PrintPreviewDialog1.Height = frmDorvoRio.Height
        PrintPreviewDialog1.Top = frmDorvoRio.Top
        PrintPreviewDialog1.Left = frmDorvoRio.Left
        PrintPreviewDialog1.ShowDialog(frmDorvoRio)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Resets the margins to 50 and the orientation to landscape before each opening, so any
    ''' earlier choices are replaced by these defaults before the user edits them.
    ''' </summary>
    Private Sub ImpostaPaginaStampa()
        PageSetupDialog1.PageSettings.Margins.Bottom = 50
        PageSetupDialog1.PageSettings.Margins.Top = 50
        PageSetupDialog1.PageSettings.Margins.Left = 50
        PageSetupDialog1.PageSettings.Margins.Right = 50
        PageSetupDialog1.PageSettings.Landscape = True
        PageSetupDialog1.ShowDialog(frmDorvoRio)
    End Sub

    ''' <summary>
    ''' Prepares the view. It subscribes to the view-loaded event so the first query runs only once
    ''' the view is shown, fills the dropdowns, and applies the store rules for this installation.
    ''' </summary>
    Private Sub viewArchivioScontrini_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        AddHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
        lstGroup = New List(Of String)
        PageSetupDialog1.PageSettings.Margins.Bottom = 50
        PageSetupDialog1.PageSettings.Margins.Top = 50
        PageSetupDialog1.PageSettings.Margins.Left = 50
        PageSetupDialog1.PageSettings.Margins.Right = 50
        PageSetupDialog1.PageSettings.Landscape = True
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        ' Clears any invoice left selected for editing, as the constructor also does.
        frmDorvoRio.FATSel = Nothing

        CaricaNegozi()
        CaricaClienti()
        caricaDropDowns()
        ' IDNegozio "SERVER" marks the terminal that can see all stores. Any other value is one
        ' store, which is forced into the filter and locked.
        If CFGManager.IDNegozio.ToUpper = "SERVER" Then
            'Se IdNEgozio=SERVER cioè sono il TERMINALE
            If frmDorvoRio.SelezioneNegozioArchivioFAT Is Nothing Then
                checkNegozio.Checked = False
                checkNegozio.Enabled = True
                cmbIDNegozio.Enabled = False
            Else
                checkNegozio.Checked = True
                checkNegozio.Enabled = True
                cmbIDNegozio.Enabled = True
                cmbIDNegozio.Value = frmDorvoRio.SelezioneNegozioArchivioFAT
            End If
            ' singoloNegozio follows the checkbox here. cmbIDNegozio_ValueChanged updates it again
            ' when the combo value changes.
            singoloNegozio = Me.checkNegozio.Checked
            FiltraPerNegozio.Enabled = Janus.Windows.UI.InheritableBoolean.True
        Else
            'Se sono su un negozio
            cmbIDNegozio.Value = CFGManager.IDNegozio
            checkNegozio.Checked = True
            checkNegozio.Enabled = False
            cmbIDNegozio.Enabled = False
            FiltraPerNegozio.Enabled = Janus.Windows.UI.InheritableBoolean.False
        End If
        ' Lets queued window messages run before the saved dates are put back into the combos.
        Application.DoEvents()

        ' The dates saved when the user left for editing are restored. Esci resets them to today.
        Me.cmbDataIni.Value = frmDorvoRio.SelezioneDataIniArchivioFAT
        Me.cmbDataFine.Value = frmDorvoRio.SelezioneDataFineArchivioFAT
        cmbDataFine.Select()

    End Sub
    ''' <summary>
    ''' Runs when a view-loaded notification arrives. A notification whose name contains this view's
    ''' Name unsubscribes the handler first, so the initial load happens only once, and then loads
    ''' the archive.
    ''' </summary>
    Private Sub VistaCaricata(ByVal Vista As String)
        If Vista.Contains(Me.Name) Then
            RemoveHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
            VisualizzaArchivio()
        End If
    End Sub
    ''' <summary>
    ''' Unticking removes the store filter, clears the saved store and marks the view as showing all
    ''' stores. Ticking only moves focus to the combo, and the data reloads once a store value is
    ''' chosen.
    ''' </summary>
    Private Sub checkNegozio_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles checkNegozio.CheckedChanged
        'DESCRIZIONE: Gestione dell'abilitazione della combo con elenco dei negozi
        Me.cmbIDNegozio.Enabled = Me.checkNegozio.Checked
        If Me.checkNegozio.Checked = True Then
            Me.cmbIDNegozio.Select()
        Else
            Me.cmbIDNegozio.SelectedIndex = -1
            frmDorvoRio.SelezioneNegozioArchivioFAT = Nothing
            singoloNegozio = False
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        SelezioneFattura()
    End Sub

    ''' <summary>
    ''' FATMng is created here, so it exists before Load or any command uses it.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        FATMng = New FatturaManager(frmDorvoRio.lstofThread)
        frmDorvoRio.FATSel = Nothing

    End Sub

    Private Sub btnEsci_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnEsci.Click
        Esci()
    End Sub

    ''' <summary>
    ''' Resets the saved date range to today before closing, so the next visit starts from today's
    ''' invoices. The saved store is left unchanged.
    ''' </summary>
    Private Sub Esci()
        frmDorvoRio.SelezioneDataIniArchivioFAT = Now.Date
        frmDorvoRio.SelezioneDataFineArchivioFAT = Now.Date
        frmDorvoRio.objCurrentView.UnloadObjectView()
    End Sub

    ''' <summary>
    ''' Sends each toolbar command key to its action. Keys not listed here are ignored.
    ''' </summary>
    Private Sub cmdViewManager_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick
        'DESCRIZIONE: Gestione Toolbar
        Dim strKey As String = e.Command.Key
        If strKey = "CancellaFattura" Then
            CancellaSelezionata()
        ElseIf strKey = "ModificaFattura" Then
            SelezioneFattura()
        ElseIf strKey = "StampaFattura" Then
            stampaSelezionata()
        ElseIf strKey = "FiltraPerNegozio" Then
            FiltraNegozio()
        ElseIf strKey = "Visualizza" Then
            VisualizzaArchivio(True)
        ElseIf strKey = "Stampa" Then
            StampaArchivio()
        ElseIf strKey = "ImpostaPagina" Then
            ImpostaPaginaStampa()
        ElseIf strKey = "Esci" Then
            Esci()
        ElseIf strKey = "Esporta" Then
            Esporta()
        End If
    End Sub

    ''' <summary>
    ''' Flipping the checkbox raises checkNegozio_CheckedChanged, which does the actual enabling or
    ''' clearing.
    ''' </summary>
    Private Sub FiltraNegozio()
        checkNegozio.Checked = Not checkNegozio.Checked
    End Sub

    ''' <summary>
    ''' Deletes the header invoice behind the selection after confirmation. Booked invoices are
    ''' refused, and so are invoices a client has already sent.
    ''' </summary>
    Private Sub CancellaSelezionata()
        If Not gridArchivio.GetRow Is Nothing Then
            Dim gRow As GridEXRow = Nothing
            If gridArchivio.GetRow.Table Is gridArchivio.RootTable Then
                gRow = gridArchivio.GetRow
            ElseIf gridArchivio.GetRow.Table Is gridArchivio.RootTable.ChildTables(0) Then
                gRow = gridArchivio.GetRow.Parent
            End If
            ' Any NonModificabile value above 0 blocks deletion. abilitaTastiRiga uses the same
            ' column to enable the delete command.
            If CInt(gRow.Cells("NonModificabile").Value) > 0 Then
                frmMsgBox.MostraMessaggio("FATTURA CONTABILIZZATA: Impossibile cancellarla!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            ElseIf CFGManager.Modalita.ToUpper = "CLIENT" AndAlso gRow.Cells("SyncCS").Value.ToString.Trim.Substring(0, 3) <> "NEW" Then
                frmMsgBox.MostraMessaggio("FATTURA GIA' INVIATA AL SERVER: Impossibile cancellarla!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Else
                Try
                    If frmMsgBox.MostraMessaggio("Sei proprio sicuro di voler cancellare la fattura selezionata?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                        ' The server id is passed with False as the second argument. A forced
                        ' reload follows, because the filter has not changed and the cache check
                        ' would otherwise skip the query.
                        FATMng.CancellaFattura(CInt(gRow.Cells("IDFatturaTServer").Value), False)
                        Application.DoEvents()
                        VisualizzaArchivio(True)
                    End If
                Catch exSQL0 As Exception
                    MyLog.SystemError("viewArchFatt", "Errore in cancellazione fattura", exSQL0)

                    frmMsgBox.MostraMessaggio("Errore in cancellazione fattura:" & vbCrLf & exSQL0.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Finally
                End Try
            End If
        Else
            frmMsgBox.MostraMessaggio("Nessuna fattura selezionata.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Loads the headers and detail lines for the combo dates and the given store, where an empty
    ''' store means all stores. It rebinds the grid only when the filter changed or a refresh is
    ''' forced.
    ''' </summary>
    Private Sub VisualizzaDati(Optional ByVal IDNegozio As String = "", Optional ByVal forzaRefresh As Boolean = False)
        Dim cmd As DbCommand = MyCastDB.NuovoCommand()
        Dim cmdD As DbCommand = MyCastDB.NuovoCommand()
        Dim dtt As New DataTable("FatturaT")
        Dim dtd As New DataTable("FatturaD")
        Dim Sdr As DbDataAdapter = MyCastDB.NuovoDataAdapter(cmd)
        Dim Sdr2 As DbDataAdapter = MyCastDB.NuovoDataAdapter(cmdD)
        Dim ds As New DataSet

        ' Dates are written as day-month-year without leading zeros. CONVERT style 105 reads them
        ' as dd-mm-yyyy.
        Dim strDDLIni As String = cmbDataIni.Value.Day & "-" & cmbDataIni.Value.Month & "-" & cmbDataIni.Value.Year
        ' The end bound gets 23:59:59 so invoices at any time on the last day are included.
        Dim strDDLFine As String = cmbDataFine.Value.Day & "-" & cmbDataFine.Value.Month & "-" & cmbDataFine.Value.Year & " 23:59:59"

        Try
            Cursor.Current = Cursors.WaitCursor
            ' Store installations always query their own store, whatever the caller passed, so
            ' they never see other stores' invoices.
            If CFGManager.IDNegozio.ToUpper <> "SERVER" Then
                IDNegozio = CFGManager.IDNegozio
            End If

            ' Example: pressing Enter in the end date runs KeyUp and then Validated. The first
            ' call loads; the second finds the same store and dates and skips the query.
            ' forzaRefresh bypasses this check.
            If forzaRefresh OrElse mIDNegozio <> IDNegozio OrElse (mDataIni <> Me.cmbDataIni.Value) OrElse (mDataFine <> Me.cmbDataFine.Value) Then
                ' Both grid sources are unbound before the queries, so the grid holds no rows
                ' while the tables are replaced.
                Me.FatturaTBS.DataSource = Nothing
                FatturaDBS.DataSource = Nothing

                ' Single-store branch. The inner query turns DocOrigineIDDocServer into
                ' IDTrasferimento for 'bolla' or IDScontrino for 'scontrino', with the other set
                ' to 0. The outer joins then take the origin number and date from the receipt, or
                ' else from the transfer.
                If IDNegozio.ToUpper <> "" Then
                    cmd.CommandText = "SELECT Fattura.*, ISNULL(ScontrinoT.NumeroScontrinoCassa, " & _
                    "  TrasferimentoT.NumeroTrasferimentoNegozio) AS NumDocOrigine, " & _
                    " ISNULL( ScontrinoT.Data, TrasferimentoT.DataTrasferimentoNegozio) AS DataDocOrigine " & _
                     " FROM (SELECT IDFatturaTServer, IDFatturaTClient, IDCliente, IDNegozio, Anno, Numero, Data, IDClienteFatt, RagioneSociale, Indirizzo, Citta, CAP, Provincia, Paese, Telefono, PIVA, CF, " & _
                    " TipoFattura,NonModificabile, Annullata, DataNonModificabile, TotImporto, TotImponibile, TotImposta, TotQta, DocOrigineTipo, DocOrigineIDDocClient, " & _
                    " CASE WHEN [DocOrigineTipo] = 'bolla' THEN [DocOrigineIDDocServer] ELSE 0 END AS IDTrasferimento," & _
                    "CASE WHEN [DocOrigineTipo] = 'scontrino' THEN [DocOrigineIDDocServer] ELSE 0 END AS IDScontrino, " & _
                    " [Note],[SyncCS],[UserIns],[DataIns],[UserMod],[DataMod] " & _
                    "FROM [FatturaT]  " & _
                    " WHERE (Data >= CONVERT(datetime, '" & strDDLIni & "',105) AND Data <= CONVERT(datetime, '" & strDDLFine & "',105)) AND IDNegozio=@IDNegozio AND Annullata=@StatoAnnullata )" & _
                    " AS Fattura " & _
                    " LEFT OUTER JOIN TrasferimentoT ON TrasferimentoT.IDTrasferimentoTServer = Fattura.IDTrasferimento LEFT OUTER JOIN " & _
                    " ScontrinoT ON Fattura.IDScontrino = ScontrinoT.IDScontrinoTServer " & _
                    " "
                    cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
                    ' Only invoices with Annullata equal to Annullata.NonAnnullata are listed, in
                    ' both the header and the detail query.
                    cmd.Parameters.Add(MyCastDB.NuovoParametro("@StatoAnnullata", MyCastDB.tipiDati.Intero, 50))
                    cmd.Parameters("@IDNegozio").Value = IDNegozio
                    cmd.Parameters("@StatoAnnullata").Value = Annullata.NonAnnullata
                    ' Detail lines are filtered with the same date, store and status conditions as
                    ' the headers, so every line has its header in the other table. IVA comes from
                    ' the header when it is not null, and missing article attributes become empty
                    ' strings.
                    cmdD.CommandText = "SELECT FatturaD.IDFatturaDServer, FatturaD.IDFatturaDClient, FatturaD.IDFatturaTServer, FatturaD.IDArticolo, " & _
                    "ISNULl(Articolo.Articolo,FatturaD.IDArticolo) AS Articolo, ISNULL(Articolo.Taglia,'') AS Taglia, ISNULL(Articolo.Colore,'') AS Colore, " & _
                    "ISNULL(Articolo.Marchio,'') AS Marchio, ISNULL(Articolo.Reparto,'') AS Reparto, ISNULL(Articolo.Gruppo,'') AS Gruppo," & _
                    "ISNULL(Articolo.Famiglia,'') AS Famiglia,ISNULL(Articolo.Sesso,'') AS Sesso,ISNULL(Articolo.Tipologia,'') AS Tipologia," & _
                    "FatturaD.Descrizione, FatturaD.Sequenza, FatturaD.PrezzoAnagrafica, FatturaD.Prezzo, FatturaD.Sconto, FatturaD.Deduzione," & _
                    "ISNULL(FatturaT.IVA, FatturaD.IVA) AS IVA, FatturaD.Qta, FatturaD.Importo, FatturaD.Imponibile, " & _
                    "FatturaD.ValoreIva, FatturaD.IDNegozioOrigine, FatturaD.DocOrigineIDTClient, FatturaD.DocOrigineIDDClient, FatturaD.DocOrigineTipo, " & _
                    "FatturaD.Note, FatturaD.SyncCS, FatturaD.UserIns, FatturaD.DataIns, FatturaD.UserMod, FatturaD.DataMod " & _
                    "FROM FatturaT INNER JOIN FatturaD ON FatturaT.IDFatturaTServer = FatturaD.IDFatturaTServer " & _
                    "LEFT OUTER JOIN Articolo ON FatturaD.IDArticolo = Articolo.IDArticolo " & _
                    "WHERE (FatturaT.Data >= CONVERT(datetime, '" & strDDLIni & "',105) AND FatturaT.Data <= CONVERT(datetime, '" & strDDLFine & "',105)) " & _
                    " AND (FatturaT.IDNegozio = @IDNegozio) " & _
                    " AND (FatturaT.Annullata = @StatoAnnullata) "
                    cmdD.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
                    cmdD.Parameters.Add(MyCastDB.NuovoParametro("@StatoAnnullata", MyCastDB.tipiDati.Intero, 50))
                    cmdD.Parameters("@IDNegozio").Value = IDNegozio
                    cmdD.Parameters("@StatoAnnullata").Value = Annullata.NonAnnullata

                Else
                    ' All-stores branch: the same queries without the IDNegozio condition, so only
                    ' the status parameter is added.
                    cmd.CommandText = "SELECT Fattura.*, " & _
                    " ISNULL(ScontrinoT.NumeroScontrinoCassa, " & _
                    "  TrasferimentoT.NumeroTrasferimentoNegozio) AS NumDocOrigine, " & _
                    " ISNULL( ScontrinoT.Data, TrasferimentoT.DataTrasferimentoNegozio) AS DataDocOrigine " & _
                    " FROM (SELECT IDFatturaTServer, IDFatturaTClient, IDCliente, IDNegozio, Anno, Numero, Data, IDClienteFatt, RagioneSociale, Indirizzo, Citta, CAP, Provincia, Paese, Telefono, PIVA, CF, " & _
                    " TipoFattura,NonModificabile, Annullata, DataNonModificabile, TotImporto, TotImponibile, TotImposta, TotQta, DocOrigineTipo, DocOrigineIDDocClient, " & _
                    " CASE WHEN [DocOrigineTipo] = 'bolla' THEN [DocOrigineIDDocServer] ELSE 0 END AS IDTrasferimento," & _
                    "CASE WHEN [DocOrigineTipo] = 'scontrino' THEN [DocOrigineIDDocServer] ELSE 0 END AS IDScontrino, " & _
                    " [Note],[SyncCS],[UserIns],[DataIns],[UserMod],[DataMod] " & _
                    "FROM [FatturaT]  " & _
                    " WHERE (Data >= CONVERT(datetime, '" & strDDLIni & "',105) AND Data <= CONVERT(datetime, '" & strDDLFine & "',105)) AND Annullata=@StatoAnnullata )" & _
                    " AS Fattura " & _
                    " LEFT OUTER JOIN TrasferimentoT ON TrasferimentoT.IDTrasferimentoTServer = Fattura.IDTrasferimento LEFT OUTER JOIN " & _
                    " ScontrinoT ON Fattura.IDScontrino = ScontrinoT.IDScontrinoTServer " & _
                    " "
                    cmd.Parameters.Add(MyCastDB.NuovoParametro("@StatoAnnullata", MyCastDB.tipiDati.Intero, 50))
                    cmd.Parameters("@StatoAnnullata").Value = Annullata.NonAnnullata
                    cmdD.CommandText = "SELECT FatturaD.IDFatturaDServer, FatturaD.IDFatturaDClient, FatturaD.IDFatturaTServer, FatturaD.IDArticolo, " & _
                    "ISNULL(Articolo.Articolo,FatturaD.IDArticolo) AS Articolo, ISNULL(Articolo.Taglia,'') AS Taglia, ISNULL(Articolo.Colore,'') AS Colore, FatturaD.Descrizione," & _
                    " FatturaD.Sequenza,ISNULL(Articolo.Marchio,'') AS Marchio, ISNULL(Articolo.Reparto,'') AS Reparto, " & _
                    "ISNULL(Articolo.Gruppo,'') AS Gruppo," & _
                    "ISNULL(Articolo.Famiglia,'') AS Famiglia,ISNULL(Articolo.Sesso,'') AS Sesso,ISNULL(Articolo.Tipologia,'') AS Tipologia, " & _
                    "FatturaD.PrezzoAnagrafica, FatturaD.Prezzo, FatturaD.Sconto, FatturaD.Deduzione, ISNULL(FatturaT.IVA, FatturaD.IVA) AS IVA, FatturaD.Qta, FatturaD.Importo, " & _
                    "FatturaD.Imponibile, FatturaD.ValoreIva, FatturaD.IDNegozioOrigine, FatturaD.DocOrigineIDTClient, FatturaD.DocOrigineIDDClient, FatturaD.DocOrigineTipo, " & _
                    "FatturaD.Note, FatturaD.SyncCS, FatturaD.UserIns, FatturaD.DataIns, FatturaD.UserMod, FatturaD.DataMod " & _
                    "FROM FatturaT INNER JOIN FatturaD ON FatturaT.IDFatturaTServer = FatturaD.IDFatturaTServer " & _
                    "LEFT OUTER JOIN Articolo ON FatturaD.IDArticolo = Articolo.IDArticolo " & _
                    "WHERE " & _
                    " (FatturaT.Data >= CONVERT(datetime, '" & strDDLIni & "',105) AND FatturaT.Data <= CONVERT(datetime, '" & strDDLFine & "',105)) " & _
                    " AND (FatturaT.Annullata = @StatoAnnullata) "
                    cmdD.Parameters.Add(MyCastDB.NuovoParametro("@StatoAnnullata", MyCastDB.tipiDati.Intero, 50))
                    cmdD.Parameters("@StatoAnnullata").Value = Annullata.NonAnnullata
                End If

                ' Both adapters share one connection, which is disposed in Finally even when a
                ' fill fails.
                Dim cnn As DbConnection = SQLDatabase.getNewOpenConnection
                Try
                    cmd.CommandTimeout = CFGManager.RptTimeoutComandoSql
                    cmd.Connection = cnn
                    Sdr.Fill(dtt)
                    cmdD.CommandTimeout = CFGManager.RptTimeoutComandoSql
                    cmdD.Connection = cnn
                    Sdr2.Fill(dtd)
                    ' Both tables must be in the DataSet before the relation is added. The
                    ' relation links each detail line to its header through IDFatturaTServer.
                    ds.Tables.Add(dtt)
                    ds.Tables.Add(dtd)
                    ds.Relations.Add(New DataRelation("FatturaT_FatturaD", dtt.Columns("IDFatturaTServer"), dtd.Columns("IDFatturaTServer")))
                    FatturaTBS.DataSource = dtt
                    FatturaDBS.DataSource = dtd
                Finally
                    If Not cnn Is Nothing Then cnn.Dispose()
                End Try
                ' These steps run only after a successful fill. The remembered filter is updated
                ' last, so a failed load is retried on the next call.
                gridArchivio.Refetch()
                RaggruppaPerNegozio()
                mIDNegozio = IDNegozio
                mDataIni = Me.cmbDataIni.Value
                mDataFine = Me.cmbDataFine.Value
                abilitaTasti()
            End If
            Cursor.Current = Cursors.Default
        Catch exSQL0 As Exception
            ' Errors are logged and shown to the user rather than rethrown, so callers go on with
            ' the grid left empty or unchanged.
            Cursor.Current = Cursors.Default
            MyLog.SystemError("viewArchivioScontrini", "Errore in VisualizzaArchivio", exSQL0)
            frmMsgBox.MostraMessaggio("Errore in recupero archivio Scontrini", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            dtd = Nothing
            dtt = Nothing
            Sdr = Nothing
            Sdr2 = Nothing
            ds = Nothing
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Updates the row counts after a load and then the row-dependent command state. With no rows,
    ''' the counts and commands keep their previous values.
    ''' </summary>
    Private Sub abilitaTasti()
        NrFattureTotali = gridArchivio.GetDataRows.Count
        If NrFattureTotali > 0 Then
            Dim fc As New GridEXFilterCondition(gridArchivio.RootTable.Columns("Stato"), ConditionOperator.BeginsWith, "SER")

            nrFattureClient = CInt(gridArchivio.GetTotal(gridArchivio.RootTable.Columns("IDFatturaTServer"), AggregateFunction.Count, fc))

            abilitaTastiRiga()
        End If
    End Sub
    ''' <summary>
    ''' Enables the delete command only when the current record's header has NonModificabile exactly
    ''' "0". Group rows, no selection and errors all disable it.
    ''' </summary>
    Private Sub abilitaTastiRiga()
        Try
            If Not gridArchivio.GetRow Is Nothing AndAlso gridArchivio.GetRow.RowType = RowType.Record Then
                Dim gRow As GridEXRow = Nothing
                If gridArchivio.GetRow.Table Is gridArchivio.RootTable Then
                    gRow = gridArchivio.GetRow
                ElseIf gridArchivio.GetRow.Table Is gridArchivio.RootTable.ChildTables(0) Then
                    gRow = gridArchivio.GetRow.Parent
                End If
                If Not gRow Is Nothing AndAlso gRow.Cells("NonModificabile").Value.ToString = "0" Then
                    CancellaFattura.Enabled = Janus.Windows.UI.InheritableBoolean.True
                Else
                    CancellaFattura.Enabled = Janus.Windows.UI.InheritableBoolean.False
                End If
            Else
                CancellaFattura.Enabled = Janus.Windows.UI.InheritableBoolean.False
            End If
        Catch exSQL0 As Exception
            MyLog.SystemError("viewArchivioFatt", "Errore in abilitaTastiRiga", exSQL0)
            CancellaFattura.Enabled = Janus.Windows.UI.InheritableBoolean.False
        End Try
    End Sub

    ''' <summary>
    ''' On the terminal, the grid is grouped by store, and the group is added only if not already
    ''' present. On a store installation, that grouping is removed.
    ''' </summary>
    Private Sub RaggruppaPerNegozio()
        If gridArchivio.GetDataRows.Count > 0 Then
            If CFGManager.IDNegozio.ToUpper = "SERVER" Then
                Dim esiste As Boolean = False
                For Each gg As GridEXGroup In gridArchivio.RootTable.Groups
                    If gg.Column.Key = "IDNegozio" Then
                        esiste = True
                        Exit For
                    End If
                Next
                If Not esiste Then
                    gridArchivio.RootTable.Groups.Add(New GridEXGroup(gridArchivio.RootTable.Columns("IDNegozio")))
                End If
            Else
                For Each gg As GridEXGroup In gridArchivio.RootTable.Groups
                    If gg.Column.Key = "IDNegozio" Then
                        gridArchivio.RootTable.Groups.Remove(gg)
                        Exit For
                    End If
                Next
            End If
            ' With no single store chosen, the groups are collapsed to give a per-store summary.
            ' With one store, the groups are expanded to show its invoices. Records stay collapsed
            ' in both cases, and the first row is selected.
            If Not checkNegozio.Checked OrElse cmbIDNegozio.SelectedItem Is Nothing Then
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

    ''' <summary>
    ''' Passes the combo's store only when the checkbox is ticked and a store is chosen. Otherwise
    ''' it loads all stores, an empty store code, which VisualizzaDati still overrides on store
    ''' installations.
    ''' </summary>
    Private Sub VisualizzaArchivio(Optional ByVal forzaRefresh As Boolean = False)
        Try
            If Me.checkNegozio.Checked AndAlso Not cmbIDNegozio.SelectedItem Is Nothing Then
                VisualizzaDati(Me.cmbIDNegozio.Value.ToString, forzaRefresh)
            Else
                VisualizzaDati(, forzaRefresh)
            End If
        Catch ex As Exception
            MyLog.SystemError("viewArchivioFatture", "Errore in VisualizzaArchivio", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the header invoice behind the selection for editing. On success it saves the current
    ''' filter and switches to the invoice view.
    ''' </summary>
    Private Sub SelezioneFattura()
        If Not gridArchivio.GetRow Is Nothing Then
            Try
                Dim idFT As Integer = 0
                Dim syncCS As String = ""
                Dim gRow As GridEXRow = Nothing
                If gridArchivio.GetRow.Table Is gridArchivio.RootTable Then
                    gRow = gridArchivio.GetRow
                ElseIf gridArchivio.GetRow.Table Is gridArchivio.RootTable.ChildTables(0) Then
                    gRow = gridArchivio.GetRow.Parent
                End If
                idFT = CInt(gRow.Cells("IDFatturaTServer").Value)
                syncCS = gRow.Cells("SyncCS").Value.ToString
                gRow = Nothing
                ' Same rule as deletion: in CLIENT mode, invoices already sent, whose SyncCS does
                ' not start with "NEW", cannot be edited.
                If CFGManager.Modalita.ToUpper = "CLIENT" AndAlso syncCS.Substring(0, 3) <> "NEW" Then
                    frmMsgBox.MostraMessaggio("Fattura già inviata al server: Impossibile modificarla!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Else
                    ' The loaded invoice is handed over through frmDorvoRio.FATSel. A Nothing
                    ' result is reported and no view is opened.
                    frmDorvoRio.FATSel = FATMng.GetFatturaByID(idFT)
                    If frmDorvoRio.FATSel Is Nothing Then
                        frmMsgBox.MostraMessaggio("Errore nel caricamento della fattura.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    Else
                        If Not cmbIDNegozio.Value Is Nothing Then
                            ' The filter is saved before switching views, so Load can restore the
                            ' same store and dates on return.
                            frmDorvoRio.SelezioneNegozioArchivioFAT = cmbIDNegozio.Value.ToString
                        Else
                            frmDorvoRio.SelezioneNegozioArchivioFAT = Nothing
                        End If
                        frmDorvoRio.SelezioneDataIniArchivioFAT = cmbDataIni.Value
                        frmDorvoRio.SelezioneDataFineArchivioFAT = cmbDataFine.Value

                        frmDorvoRio.objCurrentView.LoadObjectView("DorvoRio.viewFatture")
                    End If
                End If
            Catch exSQL0 As Exception
                MyLog.SystemError("viewArchivioFat", "Errore in seleziona fattura", exSQL0)
                frmDorvoRio.FATSel = Nothing
                frmMsgBox.MostraMessaggio("Errore nel caricamento della fattura:" & vbCrLf & exSQL0.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Saves the store choice for later visits and reloads. The cache in VisualizzaDati skips the
    ''' query when the store is unchanged.
    ''' </summary>
    Private Sub cmbIDNegozio_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbIDNegozio.ValueChanged
        If Me.checkNegozio.Checked AndAlso Not Me.cmbIDNegozio.SelectedItem Is Nothing Then
            frmDorvoRio.SelezioneNegozioArchivioFAT = Me.cmbIDNegozio.Value.ToString
            singoloNegozio = True
        Else
            frmDorvoRio.SelezioneNegozioArchivioFAT = Nothing
            singoloNegozio = False
        End If
        Application.DoEvents()
        VisualizzaArchivio()
    End Sub
    Private Sub gridArchivio_RowDoubleClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowActionEventArgs) Handles gridArchivio.RowDoubleClick
        SelezioneFattura()
    End Sub

    Private Sub gridArchivio_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles gridArchivio.SelectionChanged
        abilitaTastiRiga()
    End Sub
    ''' <summary>
    ''' Writes the page number in the footer only when the footer distance is at least 10. With the
    ''' default 50 margin it is 25, so numbers are printed.
    ''' </summary>
    Private Sub GridEXPrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles GridEXPrintDocument1.PrintPage
        If GridEXPrintDocument1.FooterDistance >= 10 Then
            GridEXPrintDocument1.PageFooterCenter = "Pagina " & GridEXPrintDocument1.Page.ToString
        End If
    End Sub

#End Region

    Private Sub btnImpostaStampa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImpostaStampa.Click
        ImpostaPaginaStampa()
    End Sub

    Private Sub btnStampa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStampa.Click
        StampaArchivio()
    End Sub

    ''' <summary>
    ''' Replaces the SyncCS code with readable text on header rows only: NEW, SPE/CAN and RIC/ELI
    ''' map to three labels. Any other or missing value shows blank. Only Text changes, so the tests
    ''' on Value elsewhere still see the code.
    ''' </summary>
    Private Sub gridArchivio_LoadingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gridArchivio.LoadingRow
        Try
            If e.Row.Table Is gridArchivio.RootTable Then
                If Not e.Row.Cells("SyncCS").Value Is Nothing Then
                    Dim vv As String = e.Row.Cells("SyncCS").Value.ToString
                    If vv = "NEW" Then
                        e.Row.Cells("SyncCS").Text = "DA INVIARE"
                    ElseIf vv = "SPE" OrElse vv = "CAN" Then : e.Row.Cells("SyncCS").Text = "SPEDITO"
                    ElseIf vv = "RIC" OrElse vv = "ELI" Then : e.Row.Cells("SyncCS").Text = "RICEVUTO"
                    Else : e.Row.Cells("SyncCS").Text = ""
                    End If
                Else
                    e.Row.Cells("SyncCS").Text = ""
                End If
            End If

        Catch exSQL0 As Exception
            MyLog.SystemError("viewArchivioFatt", "Errore in gridArchivio_LoadingRow", exSQL0)
        End Try
    End Sub


    ''' <summary>
    ''' Not (SERVER OrElse not operatore) is true only for an operatore user on a store
    ''' installation. For that user the end date follows the start, giving a single day. For others
    ''' the end is only pushed up when it falls before the start.
    ''' </summary>
    Private Sub cmbDataIni_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDataIni.CloseUp
        Me.Refresh()
        If Not (CFGManager.IDNegozio.ToUpper = "SERVER" OrElse CurrentUser.GetInstance.Tipo <> CurrentUser.TipoUtente.operatore) Then
            'IMPOSTO LA DATA FINE UGUALE ALLA DATA INIZIO SE SONO UN OPERATORE DI NEGOZIO
            Me.cmbDataFine.Value = Me.cmbDataIni.Value
        ElseIf Me.cmbDataFine.Value < Me.cmbDataIni.Value Then
            Me.cmbDataFine.Value = Me.cmbDataIni.Value
        End If
        VisualizzaArchivio()
    End Sub
    ''' <summary>
    ''' Same date rule as cmbDataIni_CloseUp, applied when Enter is released in the start date.
    ''' </summary>
    Private Sub cmbDataIni_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbDataIni.KeyUp
        Select Case e.KeyCode
            Case Keys.Enter
                If Not (CFGManager.IDNegozio.ToUpper = "SERVER" OrElse CurrentUser.GetInstance.Tipo <> CurrentUser.TipoUtente.operatore) Then
                    'IMPOSTO LA DATA FINE UGUALE ALLA DATA INIZIO SE SONO UN OPERATORE DI NEGOZIO
                    Me.cmbDataFine.Value = Me.cmbDataIni.Value
                ElseIf Me.cmbDataFine.Value < Me.cmbDataIni.Value Then
                    Me.cmbDataFine.Value = Me.cmbDataIni.Value
                End If
                VisualizzaArchivio()
        End Select
    End Sub
    ''' <summary>
    ''' Same date rule again, applied when the start date loses focus after validation.
    ''' </summary>
    Private Sub cmbDataIni_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDataIni.Validated
        If Not (CFGManager.IDNegozio.ToUpper = "SERVER" OrElse CurrentUser.GetInstance.Tipo <> CurrentUser.TipoUtente.operatore) Then
            'IMPOSTO LA DATA FINE UGUALE ALLA DATA INIZIO SE SONO UN OPERATORE DI NEGOZIO
            Me.cmbDataFine.Value = Me.cmbDataIni.Value
        ElseIf Me.cmbDataFine.Value < Me.cmbDataIni.Value Then
            Me.cmbDataFine.Value = Me.cmbDataIni.Value
        End If
        VisualizzaArchivio()
    End Sub

    ''' <summary>
    ''' An end date earlier than the start pulls the start down to it, so the range is never
    ''' reversed.
    ''' </summary>
    Private Sub cmbDataFine_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDataFine.CloseUp
        Me.Refresh()
        If Me.cmbDataFine.Value < Me.cmbDataIni.Value Then
            Me.cmbDataIni.Value = Me.cmbDataFine.Value
        End If
        VisualizzaArchivio()
    End Sub
    ''' <summary>
    ''' Same rule as cmbDataFine_CloseUp, applied when Enter is released.
    ''' </summary>
    Private Sub cmbDataFine_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbDataFine.KeyUp
        Select Case e.KeyCode
            Case Keys.Enter
                If Me.cmbDataFine.Value < Me.cmbDataIni.Value Then
                    Me.cmbDataIni.Value = Me.cmbDataFine.Value
                End If
                VisualizzaArchivio()
        End Select
    End Sub
    ''' <summary>
    ''' Same rule, applied when the end date loses focus after validation.
    ''' </summary>
    Private Sub cmbDataFine_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDataFine.Validated
        If Me.cmbDataFine.Value < Me.cmbDataIni.Value Then
            Me.cmbDataIni.Value = Me.cmbDataFine.Value
        End If
        VisualizzaArchivio()
    End Sub

    ''' <summary>
    ''' Forces a reload even when the filter has not changed, for example to see invoices saved
    ''' since the last load.
    ''' </summary>
    Private Sub btnVisualizza_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVisualizza.Click
        VisualizzaArchivio(True)
    End Sub

    ''' <summary>
    ''' Collapses both detail records and store groups. The wait cursor covers large grids.
    ''' </summary>
    Private Sub btnCollapse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCollapse.Click
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Me.gridArchivio.CollapseRecords()
        Me.gridArchivio.CollapseGroups()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Expands the store groups and then every invoice's detail lines.
    ''' </summary>
    Private Sub btnExpand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpand.Click
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Me.gridArchivio.ExpandGroups()
        Me.gridArchivio.ExpandRecords()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub btnEsporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsporta.Click
        Esporta()
    End Sub
    ''' <summary>
    ''' Exports the grid to the chosen file. The file is created only if the user confirms the
    ''' dialog, and cancelling leaves fs Nothing, so nothing is exported.
    ''' </summary>
    Private Sub Esporta()
        Try
            Dim fs As IO.FileStream = Nothing
            Dim Esportazione As New SaveFileDialog
            Esportazione.Filter = "Cartella di lavoro di Excel 97-2003 (*.xls)|*.xls|Tutti i files (*.*)|*.*"
            Esportazione.FilterIndex = 0
            Esportazione.DefaultExt = "xls"
            Esportazione.AddExtension = True
            Esportazione.RestoreDirectory = True
            Esportazione.Title = "File di esportazione dei dati di archivio Fatture"
            If Esportazione.ShowDialog = Windows.Forms.DialogResult.OK AndAlso Not Esportazione.FileName Is Nothing Then
                fs = New IO.FileStream(Esportazione.FileName, IO.FileMode.Create)
            End If

            Me.Refresh()
            If Not fs Is Nothing Then
                Try
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    ' The article attribute columns are shown only during export: Marchio always,
                    ' and the others unless their Disabilita flag is set. Finally hides them all
                    ' again.
                    gridArchivio.RootTable.ChildTables(0).Columns("Marchio").Visible = True
                    gridArchivio.RootTable.ChildTables(0).Columns("Reparto").Visible = Not DisabilitaReparto
                    gridArchivio.RootTable.ChildTables(0).Columns("Gruppo").Visible = Not DisabilitaGruppo
                    gridArchivio.RootTable.ChildTables(0).Columns("Famiglia").Visible = Not DisabilitaFamiglia
                    gridArchivio.RootTable.ChildTables(0).Columns("Sesso").Visible = Not DisabilitaSesso
                    gridArchivio.RootTable.ChildTables(0).Columns("Tipologia").Visible = Not DisabilitaTipologia
                    GridEXExporter1.GridEX = gridArchivio
                    ' Detail lines are included only when chkEsportaRighe is ticked. Collapsed
                    ' rows are exported too, so the output does not depend on what is expanded.
                    GridEXExporter1.IncludeChildTables = chkEsportaRighe.Checked
                    GridEXExporter1.IncludeCollapsedRows = True
                    GridEXExporter1.IncludeFormatStyle = True
                    GridEXExporter1.IncludeHeaders = True
                    GridEXExporter1.Export(fs)
                    fs.Dispose()
                Catch ex As Exception
                    fs.Dispose()
                    ' The stream is closed before the error is rethrown. The outer Catch then
                    ' shows it, and no completion message appears.
                    Throw ex
                Finally
                    gridArchivio.RootTable.ChildTables(0).Columns("Marchio").Visible = False
                    gridArchivio.RootTable.ChildTables(0).Columns("Reparto").Visible = False
                    gridArchivio.RootTable.ChildTables(0).Columns("Gruppo").Visible = False
                    gridArchivio.RootTable.ChildTables(0).Columns("Famiglia").Visible = False
                    gridArchivio.RootTable.ChildTables(0).Columns("Sesso").Visible = False
                    gridArchivio.RootTable.ChildTables(0).Columns("Tipologia").Visible = False
                End Try
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                frmMsgBox.MostraMessaggio("Esportazione completata.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If
        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore in esportazione dati: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    Private Sub cmdViewMain_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewMain.CommandClick

    End Sub
End Class
