' Shows the archive of till-closing records ("Tirelle") for a date range, either for every shop or
' for one, in a grid grouped by shop, with printing, page setup, Excel export and editing of a
' selected record. Date pickers, the shop check box and combo, buttons and command-bar keys all
' end in VisualizzaArchivio, which passes the chosen shop to VisualizzaDati. VisualizzaDati
' queries the database only when the shop or either date differs from the last load (kept in
' mIDNegozio, mDataIni, mDataFine) or when a refresh is forced. Whether the install's configured
' shop is "SERVER" decides if the user may pick any shop or is fixed to their own.
Imports System.Linq
Imports System.Threading
Imports Janus.Windows.GridEX
Imports DorvoRio.Manager
Imports DorvoRio.Manager.NegoziManager
Imports DorvoRio.fendalia.common

Public Class viewArchivioTirelle
    Inherits viewBase


    Private myLstOfThread As List(Of Thread)

    ''' <summary>
    ''' Shop and dates of the last successful load, compared by VisualizzaDati to skip needless
    ''' queries; mDataIni starts at Date.MinValue, so the first load always queries.
    ''' </summary>
    Private mDataIni As Date
    Private mDataFine As Date
    Private mIDNegozio As String = ""

#Region "Procedure/functions"

    ''' <summary>
    ''' Fills the shop combo with the list returned by NegoziManager.ListaNegozi; VisualizzaArchivio
    ''' later reads the selected item's value as the shop ID.
    ''' </summary>
    Private Sub CaricaNegozi()
        Dim listaNegozi As List(Of Negozio)

        Dim gestoreNegozi As New NegoziManager
        listaNegozi = gestoreNegozi.ListaNegozi(False, False)


        cmbIDNegozio.Clear()
        cmbIDNegozio.DataSource = listaNegozi

        listaNegozi = Nothing
        gestoreNegozi = Nothing
    End Sub


    ''' <summary>
    ''' Prints the grid through a preview dialog sized and placed over the main form, using the page
    ''' settings kept by PageSetupDialog1.
    ''' </summary>
    Private Sub StampaArchivio()
        Me.Cursor = Cursors.WaitCursor


        GridEXPrintDocument1.GridEX = Me.gridArchivio
        GridEXPrintDocument1.DocumentName = "Stampa Tirelle"
        GridEXPrintDocument1.PrintCellBackground = False
        GridEXPrintDocument1.DefaultPageSettings = Me.PageSetupDialog1.PageSettings
        ' Header and footer sit at half the top and bottom margins; with the default margins of 50
        ' this gives 25, which passes the test below and the footer test in the PrintPage handler.
        GridEXPrintDocument1.HeaderDistance = Me.PageSetupDialog1.PageSettings.Margins.Top \ 2
        GridEXPrintDocument1.FooterDistance = Me.PageSetupDialog1.PageSettings.Margins.Bottom \ 2
        ' A header is printed only when there is at least 10 units of room for it; the title names
        ' the shop only when the shop filter is on and a shop is selected.
        If GridEXPrintDocument1.HeaderDistance >= 10 Then
            If Me.checkNegozio.Checked AndAlso Not Me.cmbIDNegozio.SelectedItem Is Nothing Then
                GridEXPrintDocument1.PageHeaderCenter = "Stampa Tirelle negozio " & DirectCast(Me.cmbIDNegozio.SelectedItem, Manager.NegoziManager.Negozio).IDNegozio & " - " & DirectCast(Me.cmbIDNegozio.SelectedItem, Manager.NegoziManager.Negozio).Descrizione
            Else
                GridEXPrintDocument1.PageHeaderCenter = "Stampa Tirelle"
            End If
            GridEXPrintDocument1.PageHeaderCenter = GridEXPrintDocument1.PageHeaderCenter & " dal " & Me.cmbDataIni.Value.ToLongDateString & " al " & Me.cmbDataFine.Value.ToLongDateString
        End If

        PrintPreviewDialog1.Width = frmDorvoRio.Width
        PrintPreviewDialog1.Height = frmDorvoRio.Height
        PrintPreviewDialog1.Top = frmDorvoRio.Top
        PrintPreviewDialog1.Left = frmDorvoRio.Left

        PrintPreviewDialog1.ShowDialog(frmDorvoRio)

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Resets margins to 50 and landscape before opening the page setup dialog, so each time the
    ''' dialog opens it starts from these defaults, not from the last choice.
    ''' </summary>
    Private Sub ImpostaPaginaStampa()
        Me.PageSetupDialog1.PageSettings.Margins.Bottom = 50
        Me.PageSetupDialog1.PageSettings.Margins.Top = 50
        Me.PageSetupDialog1.PageSettings.Margins.Left = 50
        Me.PageSetupDialog1.PageSettings.Margins.Right = 50
        Me.PageSetupDialog1.PageSettings.Landscape = True
        PageSetupDialog1.ShowDialog(frmDorvoRio)
    End Sub


    ''' <summary>
    ''' Loads the archive rows for the chosen shop (empty string means all shops) and the date range
    ''' in the two pickers, binds them to the grid and reapplies grouping.
    ''' </summary>
    Private Sub VisualizzaDati(Optional ByVal IDNegozio As String = "", Optional forzaRefresh As Boolean = False)
        Dim dbComm = MyCastDB.NuovoCommand
        Dim dbAdp As Common.DbDataAdapter
        Dim tb As New DataTable("LoadT")

        Dim mDataIniPerSelect As String
        Dim mDataFinePerSelect As String

        dbAdp = MyCastDB.NuovoDataAdapter(dbComm)

        ' Dates are built as day-month-year for SQL Server CONVERT style 105; the end date gets "
        ' 23:59:59" so records from anywhere in the final day are included, and a one-day range
        ' still covers that whole day.
        mDataIniPerSelect = cmbDataIni.Value.Day & "-" & cmbDataIni.Value.Month & "-" & cmbDataIni.Value.Year
        mDataFinePerSelect = cmbDataFine.Value.Day & "-" & cmbDataFine.Value.Month & "-" & cmbDataFine.Value.Year & " 23:59:59"

        Try
            Cursor.Current = Cursors.WaitCursor

            ' A non-server install always sees only its own configured shop, whatever the caller
            ' passed.
            If CFGManager.IDNegozio.ToUpper <> "SERVER" Then IDNegozio = CFGManager.IDNegozio

            ' Cache check: the query runs only when forced or when the shop or either date differs
            ' from the last load; otherwise the grid keeps its current rows and state.
            If forzaRefresh OrElse Not mIDNegozio = IDNegozio OrElse mDataIni <> Me.cmbDataIni.Value OrElse mDataFine <> Me.cmbDataFine.Value Then
                gridArchivio.DataSource = Nothing

                ' Both queries drop records with status ELI or CAN, add Totale as the sum of the
                ' five confirmed amounts, and turn the status codes NEW, SPE and RIC into readable
                ' labels, any other code becoming empty; the second query adds the shop condition.
                If IDNegozio = "" Then
                    dbComm.CommandText = "SELECT Tirella.IDTirella, Tirella.IDNegozio, Negozio.Descrizione, Negozio.Citta, Tirella.Data," & _
                                         "Tirella.ConfermatoCONT, Tirella.ConfermatoPOS, Tirella.ConfermatoCARTA, Tirella.ConfermatoASSEGNI, Tirella.ConfermatoALTRO, " & _
                                         "(Tirella.ConfermatoCONT + Tirella.ConfermatoPOS + Tirella.ConfermatoCARTA + Tirella.ConfermatoASSEGNI + Tirella.ConfermatoALTRO) As Totale, " & _
                                         "Tirella.Utente, Tirella.Note, " & _
                                         "SyncCS = CASE WHEN Tirella.SyncCS ='NEW' THEN 'DA INVIARE' WHEN Tirella.SyncCS ='SPE' THEN 'INVIATA' WHEN Tirella.SyncCS ='RIC' THEN 'RICEVUTA' ELSE '' END, Tirella.DataIns " & _
                                         "FROM Tirella INNER JOIN Negozio ON Tirella.IDNegozio = Negozio.IDNegozio " & _
                                         "WHERE (Tirella.SyncCS <> 'ELI') AND (Tirella.SyncCS <> 'CAN') AND " & _
                                         "(Tirella.Data >= CONVERT(datetime, '" & mDataIniPerSelect & "',105)) AND (Tirella.Data <= CONVERT(datetime, '" & mDataFinePerSelect & "',105)) " & _
                                         "ORDER BY Tirella.IDNegozio, Tirella.IDTirella DESC, Tirella.DataIns DESC"
                Else
                    dbComm.CommandText = "SELECT Tirella.IDTirella, Tirella.IDNegozio, Negozio.Descrizione, Negozio.Citta, Tirella.Data," & _
                                         "Tirella.ConfermatoCONT, Tirella.ConfermatoPOS, Tirella.ConfermatoCARTA, Tirella.ConfermatoASSEGNI, Tirella.ConfermatoALTRO, " & _
                                         "(Tirella.ConfermatoCONT + Tirella.ConfermatoPOS + Tirella.ConfermatoCARTA + Tirella.ConfermatoASSEGNI + Tirella.ConfermatoALTRO) As Totale, " & _
                                         "Tirella.Utente, Tirella.Note, " & _
                                         "SyncCS = CASE WHEN Tirella.SyncCS ='NEW' THEN 'DA INVIARE' WHEN Tirella.SyncCS ='SPE' THEN 'INVIATA' WHEN Tirella.SyncCS ='RIC' THEN 'RICEVUTA' ELSE '' END, Tirella.DataIns " & _
                                         "FROM Tirella INNER JOIN Negozio ON Tirella.IDNegozio = Negozio.IDNegozio " & _
                                         "WHERE (Tirella.SyncCS <> 'ELI') AND (Tirella.SyncCS <> 'CAN') AND " & _
                                         "(Tirella.Data >= CONVERT(datetime, '" & mDataIniPerSelect & "',105)) AND (Tirella.Data <= CONVERT(datetime, '" & mDataFinePerSelect & "',105)) AND (Tirella.IDNegozio = @IDNegozio) " & _
                                         "ORDER BY Tirella.IDNegozio, Tirella.IDTirella DESC, Tirella.DataIns DESC"

                    ' The command is new on each call, so this parameter is added only once per
                    ' query.
                    dbComm.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
                    dbComm.Parameters("@IDNegozio").Value = IDNegozio
                End If
                ' The connection is opened only for the fill and closed at the end of the Using
                ' block; the DataTable keeps the rows after that.
                Using localConnection = SQLDatabase.getNewOpenConnection
                    dbComm.Connection = localConnection
                    dbAdp.Fill(tb)

                    gridArchivio.DataSource = tb
                End Using
                RaggruppaPerNegozio()

                ' The last-load values are saved only after a successful fill, so a failed query
                ' leaves them as they were and the next call tries again.
                mIDNegozio = IDNegozio
                mDataIni = Me.cmbDataIni.Value
                mDataFine = Me.cmbDataFine.Value
            End If

            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MyLog.SystemError("viewArchTirelle", "Errore in VisualizzaArchivio Tirelle", ex)
            frmMsgBox.MostraMessaggio("Errore in recupero archivio Tirelle:" & ControlChars.NewLine & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            dbAdp = Nothing
            tb = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Groups the grid by the "Negozio" column on a server install and removes that grouping
    ''' elsewhere, then collapses records, expands groups and selects the first row; nothing happens
    ''' when the grid has no rows.
    ''' </summary>
    Private Sub RaggruppaPerNegozio()

        If gridArchivio.GetDataRows.Count > 0 Then

            If CFGManager.IDNegozio.ToUpper = "SERVER" Then
                Dim GiaInGrouppo As Boolean = False
                ' The group is added only when not already there, because this runs after every
                ' reload and would otherwise stack duplicate groups.
                For Each gr As Janus.Windows.GridEX.GridEXGroup In gridArchivio.RootTable.Groups
                    If gr.Column.Key = "Negozio" Then
                        GiaInGrouppo = True
                        Exit For
                    End If
                Next

                If Not GiaInGrouppo Then
                    gridArchivio.RootTable.Groups.Add(New GridEXGroup(gridArchivio.RootTable.Columns("Negozio")))
                End If
            Else
                ' Exit For right after Remove stops the loop before it goes on over the changed
                ' Groups collection.
                For Each gr As Janus.Windows.GridEX.GridEXGroup In gridArchivio.RootTable.Groups
                    If gr.Column.Key = "Negozio" Then
                        gridArchivio.RootTable.Groups.Remove(gr)
                        Exit For
                    End If
                Next
            End If

            gridArchivio.CollapseRecords()
            gridArchivio.ExpandGroups()
            gridArchivio.Row = 0
        End If

    End Sub


    ''' <summary>
    ''' Sets up print defaults, fills the shops, sets the filter controls by install type, sets both
    ''' dates to today and runs the first load.
    ''' </summary>
    Private Sub viewArchivioTirelle_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.PageSetupDialog1.PageSettings.Margins.Bottom = 50
        Me.PageSetupDialog1.PageSettings.Margins.Top = 50
        Me.PageSetupDialog1.PageSettings.Margins.Left = 50
        Me.PageSetupDialog1.PageSettings.Margins.Right = 50
        Me.PageSetupDialog1.PageSettings.Landscape = True


        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        CaricaNegozi()

        ' On a server the filter starts off, with the combo disabled until the check box is
        ' ticked; elsewhere the combo is fixed to the configured shop and the filter cannot be
        ' turned off.
        If CFGManager.IDNegozio.ToUpper = "SERVER" Then
            Me.checkNegozio.Checked = False
            Me.checkNegozio.Enabled = True
            Me.cmbIDNegozio.Enabled = False
            FiltraPerNegozio.Enabled = Janus.Windows.UI.InheritableBoolean.True
        Else
            Me.cmbIDNegozio.Value = CFGManager.IDNegozio
            Me.checkNegozio.Checked = True
            Me.checkNegozio.Enabled = False
            Me.cmbIDNegozio.Enabled = False
            FiltraPerNegozio.Enabled = Janus.Windows.UI.InheritableBoolean.False
        End If

        Me.cmbDataIni.Value = Now.Date
        Me.cmbDataFine.Value = Now.Date

        ' Not forced, but since mDataIni is still Date.MinValue and the pickers hold today, the
        ' cache check fails and the query runs.
        VisualizzaArchivio(False)

        Me.cmbDataFine.Select()
    End Sub

    ''' <summary>
    ''' Returns the distinct IDNegozio texts of the grid's data rows in the order first seen, or
    ''' Nothing when the grid has no rows or reading them fails.
    ''' </summary>
    Private Function NegoziVisualizzati() As List(Of String)

        Try
            If Me.gridArchivio.GetDataRows.Length = 0 Then Return Nothing

            Dim listaNegozi As New List(Of String)
            Dim negRow As Janus.Windows.GridEX.GridEXRow
            For Each negRow In Me.gridArchivio.GetDataRows
                If Not listaNegozi.Contains(negRow.Cells("IDNegozio").Text) Then
                    listaNegozi.Add(negRow.Cells("IDNegozio").Text)
                End If
            Next
            Return listaNegozi
        Catch ex As Exception
            Return Nothing
        End Try

    End Function


#End Region

#Region "Events"


    Public Sub New()

        ' Chiamata richiesta da progettazione
        InitializeComponent()

        ' Keeps a reference to the main form's thread list.
        myLstOfThread = frmDorvoRio.lstofThread

    End Sub


    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        Esci()
    End Sub

    ''' <summary>
    ''' Closing goes through the main form's current view object, which unloads this view.
    ''' </summary>
    Private Sub Esci()
        frmDorvoRio.objCurrentView.UnloadObjectView()
    End Sub

    ''' <summary>
    ''' Maps command-bar keys to actions; "Visualizza" forces a reload even when shop and dates are
    ''' unchanged, and "cmdEsporta" and "Esporta" both run the export.
    ''' </summary>
    Private Sub cmdViewManager_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick
        Select Case e.Command.Key
            Case "Modifica"
                AggiornaTirella()
            Case "Stampa"
                StampaArchivio()
            Case "ImpostaPagina"
                ImpostaPaginaStampa()
            Case "FiltraPerNegozio"
                FiltraNegozio()
            Case "Visualizza"
                VisualizzaArchivio(True)
            Case "cmdEsporta"
                Esporta()
            Case "Esci"
                Esci()
            Case "Esporta"
                Esporta()
        End Select
    End Sub

    ''' <summary>
    ''' Only toggles the check box; checkNegozio_CheckedChanged then enables the combo or clears its
    ''' selection.
    ''' </summary>
    Private Sub FiltraNegozio()
        Me.checkNegozio.Checked = Not Me.checkNegozio.Checked
    End Sub

    ''' <summary>
    ''' Common entry for reloading: passes the selected shop when the filter is on and a shop is
    ''' selected, otherwise an empty string, which means all shops.
    ''' </summary>
    Private Sub VisualizzaArchivio(Optional forzaRefresh As Boolean = False)
        ' Lets pending window messages be handled first, so the controls are read after any queued
        ' updates.
        Application.DoEvents()
        If Me.checkNegozio.Checked AndAlso Not Me.cmbIDNegozio.SelectedItem Is Nothing Then
            VisualizzaDati(Me.cmbIDNegozio.Value.ToString, forzaRefresh)
        Else
            VisualizzaDati("", forzaRefresh)
        End If
    End Sub

    Private Sub btnStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStampa.Click
        StampaArchivio()
    End Sub

    Private Sub btnImpostaStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImpostaStampa.Click
        ImpostaPaginaStampa()
    End Sub

    Private Sub GridEXPrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles GridEXPrintDocument1.PrintPage
        ' Runs for each printed page, so the footer shows that page's number; it is set only when
        ' there is at least 10 units of footer room.
        If GridEXPrintDocument1.FooterDistance >= 10 Then GridEXPrintDocument1.PageFooterCenter = "Pagina " & GridEXPrintDocument1.Page.ToString
    End Sub

    Private Sub cmbIDNegozio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbIDNegozio.LostFocus
        ' Leaving the combo with no valid selection turns the filter off, so the check box never
        ' stays ticked with no shop chosen.
        If cmbIDNegozio.SelectedIndex = -1 Then
            Me.checkNegozio.Checked = False
        End If
    End Sub

    Private Sub cmbIDNegozio_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbIDNegozio.ValueChanged
        VisualizzaArchivio()
    End Sub

    Private Sub checkNegozio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkNegozio.CheckedChanged
        ' Unchecking clears the selection, so VisualizzaArchivio then finds no selected item and
        ' loads all shops.
        Me.cmbIDNegozio.Enabled = Me.checkNegozio.Checked
        If Me.checkNegozio.Checked Then
            Me.cmbIDNegozio.Select()
        Else
            Me.cmbIDNegozio.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Opens the closing form filled with the current record's date, five confirmed amounts and
    ''' note; if it returns OK, reloads the archive and puts the grid back on the same row.
    ''' </summary>
    Private Sub AggiornaTirella()
        Dim rigaCorrente As Integer
        Dim negTirella As String
        Dim DataTirella As Date
        Dim ConfermatoCONT As Decimal
        Dim ConfermatoPOS As Decimal
        Dim ConfermatoCARTA As Decimal
        Dim ConfermatoASSEGNI As Decimal
        Dim ConfermatoALTRO As Decimal
        Dim Note As String

        If Not gridArchivio.GetRow Is Nothing Then
            ' Only a record row carries these cells; a group header row gets a message instead.
            If gridArchivio.GetRow.RowType = RowType.Record Then

                rigaCorrente = gridArchivio.GetRow.Position


                negTirella = gridArchivio.GetRow.Cells("IDNegozio").Value.ToString
                DataTirella = gridArchivio.GetRow.Cells("Data").Value
                ConfermatoCONT = gridArchivio.GetRow.Cells("ConfermatoCONT").Value
                ConfermatoPOS = gridArchivio.GetRow.Cells("ConfermatoPOS").Value
                ConfermatoCARTA = gridArchivio.GetRow.Cells("ConfermatoCARTA").Value
                ConfermatoASSEGNI = gridArchivio.GetRow.Cells("ConfermatoASSEGNI").Value
                ConfermatoALTRO = gridArchivio.GetRow.Cells("ConfermatoALTRO").Value
                Note = gridArchivio.GetRow.Cells("Note").Value.ToString

                ' The last two amounts are passed as zero, and the date has its time part removed.
                Dim frmTirella As New frmChiusuraSC(negTirella, DataTirella.Date, ConfermatoCONT, ConfermatoPOS, ConfermatoCARTA, ConfermatoASSEGNI, ConfermatoALTRO, Note, Decimal.Zero, Decimal.Zero)
                frmTirella.ShowDialog(frmDorvoRio)

                If frmTirella.DialogResult = Windows.Forms.DialogResult.OK Then
                    ' Moving the cached start date back one day makes the cache check fail, so the
                    ' reload below queries again and shows the saved changes without needing a
                    ' forced refresh.
                    mDataIni = mDataIni.AddDays(-1)
                    VisualizzaArchivio()
                    ' The position is restored by index, so after a reload it matches the same
                    ' record only if the row order is unchanged.
                    gridArchivio.Row = rigaCorrente
                End If
            Else
                frmMsgBox.MostraMessaggio("Nessuna Tirella selezionata.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If
        Else
            Return
        End If

    End Sub

    Private Sub gridArchivio_RowDoubleClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowActionEventArgs) Handles gridArchivio.RowDoubleClick
        AggiornaTirella()
    End Sub

    Private Sub btnVisualizza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVisualizza.Click
        VisualizzaArchivio(True)
    End Sub

    Private Sub cmbDataIni_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDataIni.CloseUp

        Me.Refresh()
        ' A non-server operator may see one day only, so the end date follows the start date;
        ' others only have the end pushed up when it falls before the start.
        If CFGManager.IDNegozio.ToUpper <> "SERVER" AndAlso CurrentUser.GetInstance.Tipo = CurrentUser.TipoUtente.operatore Then
            Me.cmbDataFine.Value = Me.cmbDataIni.Value
        ElseIf Me.cmbDataFine.Value < Me.cmbDataIni.Value Then
            Me.cmbDataFine.Value = Me.cmbDataIni.Value
        End If

        VisualizzaArchivio()
    End Sub

    ''' <summary>
    ''' Same date rule as the drop-down close, applied when Enter is pressed in the start picker.
    ''' </summary>
    Private Sub cmbDataIni_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbDataIni.KeyUp
        Select Case e.KeyCode
            Case Keys.Enter
                If CFGManager.IDNegozio.ToUpper <> "SERVER" AndAlso CurrentUser.GetInstance.Tipo = CurrentUser.TipoUtente.operatore Then
                    Me.cmbDataFine.Value = Me.cmbDataIni.Value
                ElseIf Me.cmbDataFine.Value < Me.cmbDataIni.Value Then
                    Me.cmbDataFine.Value = Me.cmbDataIni.Value
                End If

                VisualizzaArchivio()
        End Select

    End Sub

    ''' <summary>
    ''' Same date rule again when the start picker passes validation; the cache check in
    ''' VisualizzaDati keeps these repeated calls from querying twice for the same values.
    ''' </summary>
    Private Sub cmbDataIni_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDataIni.Validated
        If CFGManager.IDNegozio.ToUpper <> "SERVER" AndAlso CurrentUser.GetInstance.Tipo = CurrentUser.TipoUtente.operatore Then
            Me.cmbDataFine.Value = Me.cmbDataIni.Value
        ElseIf Me.cmbDataFine.Value < Me.cmbDataIni.Value Then
            Me.cmbDataFine.Value = Me.cmbDataIni.Value
        End If

        VisualizzaArchivio()
    End Sub

    ''' <summary>
    ''' When the end date is set before the start date, the start is pulled back to it, so the range
    ''' never runs backwards.
    ''' </summary>
    Private Sub cmbDataFine_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDataFine.CloseUp
        Me.Refresh()
        If Me.cmbDataFine.Value < Me.cmbDataIni.Value Then
            Me.cmbDataIni.Value = Me.cmbDataFine.Value
        End If

        VisualizzaArchivio()
    End Sub

    ''' <summary>
    ''' Same end-date rule on Enter.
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
    ''' Same end-date rule when the end picker passes validation.
    ''' </summary>
    Private Sub cmbDataFine_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDataFine.Validated
        If Me.cmbDataFine.Value < Me.cmbDataIni.Value Then
            Me.cmbDataIni.Value = Me.cmbDataFine.Value
        End If

        VisualizzaArchivio()
    End Sub

    ''' <summary>
    ''' Collapses records and groups, leaving only group headers visible.
    ''' </summary>
    Private Sub btnCollapse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCollapse.Click
        Cursor.Current = Cursors.WaitCursor

        gridArchivio.CollapseRecords()
        gridArchivio.CollapseGroups()

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Expands groups first and then records, showing every row.
    ''' </summary>
    Private Sub btnExpand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpand.Click
        Cursor.Current = Cursors.WaitCursor

        gridArchivio.ExpandGroups()
        gridArchivio.ExpandRecords()

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Asks for a file name, then writes the grid to it as an Excel file through GridEXExporter1,
    ''' including headers, formatting, child tables and collapsed rows, so collapsed groups are
    ''' exported in full.
    ''' </summary>
    Private Sub Esporta()
        Dim fileDialogEsporta As SaveFileDialog
        Dim streamDaEsportare As System.IO.FileStream

        Try
            streamDaEsportare = Nothing
            fileDialogEsporta = New SaveFileDialog
            With fileDialogEsporta
                .Filter = "Cartella di lavoro di Excel 97-2003 (*.xls)|*.xls|Tutti i files (*.*)|*.*"
                .FilterIndex = 0
                .DefaultExt = "xls"
                .AddExtension = True
                .RestoreDirectory = True

                .Title = "File di esportazione dei dati di archivio Tirelle"
                ' The file is created only when the user confirms a name; if the dialog is
                ' cancelled no stream exists and nothing is exported or reported.
                If .ShowDialog = Windows.Forms.DialogResult.OK AndAlso Not .FileName Is Nothing Then
                    streamDaEsportare = New IO.FileStream(.FileName, IO.FileMode.Create)
                End If
            End With
            Me.Refresh()
            If Not streamDaEsportare Is Nothing Then

                Try
                    Cursor.Current = Cursors.WaitCursor
                    GridEXExporter1.GridEX = Me.gridArchivio
                    GridEXExporter1.IncludeChildTables = True
                    GridEXExporter1.IncludeCollapsedRows = True
                    GridEXExporter1.IncludeFormatStyle = True
                    GridEXExporter1.IncludeHeaders = True
                    GridEXExporter1.Export(streamDaEsportare)


                    streamDaEsportare.Dispose()
                Catch ex As Exception
                    Throw ex
                Finally
                    streamDaEsportare.Dispose()
                End Try
                Cursor.Current = Cursors.Default
                frmMsgBox.MostraMessaggio("Esportazione completata.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If

        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore in esportazione dati: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally

            ' The cursor is reset here too, so it does not stay busy after an error.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub btnEsporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsporta.Click
        Esporta()
    End Sub

#End Region

End Class
