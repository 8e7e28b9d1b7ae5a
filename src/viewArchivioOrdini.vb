' Shows archived orders for a date range, optionally limited to one shop: each order is a header
' row with totals, and its detail lines are nested beneath it in the grid. The Load handler
' prepares the grid, the lookup lists, the page settings and the shop controls. The first query
' waits until VistaCaricata receives the current view's LoadedObjectView event. VisualizzaDati
' remembers the last shop and dates it loaded and skips the queries unless they change or a
' refresh is forced. Deleting and label printing act on the selected order header, reached through
' a detail row's parent if needed. The page setup dialog's settings are shared by
' ImpostaPaginaStampa and StampaArchivio.
Imports System.Data.Common
Imports DorvoRio.fendalia.common
Imports Janus.Windows.GridEX
Imports DorvoRio.Manager

''' <summary>
''' The view is opened and closed through frmDorvoRio.objCurrentView: Load subscribes to its
''' LoadedObjectView event, and Esci asks it to unload the view.
''' </summary>
Public Class viewArchivioOrdini
    Inherits DorvoRio.viewBase

#Region "Variabili private gestite"

    ''' <summary>
    ''' Runs from VistaCaricata before the first data load. When sizes and colours are disabled, it
    ''' hides Taglia and Colore in the detail table and drops that table's groups and group totals,
    ''' so detail rows are not grouped or totalled by columns the user cannot see. Azione is hidden
    ''' if either the season setting or the order-output setting is disabled.
    ''' </summary>
    Private Sub ConfiguraGriglia()
        If CFGManager.DisabilitaTagliaColore = True Then
            gridArchivio.RootTable.ChildTables(0).Columns("Taglia").Visible = False
            gridArchivio.RootTable.ChildTables(0).Columns("Colore").Visible = False
            gridArchivio.RootTable.ChildTables(0).GroupHeaderTotals.Clear()
            gridArchivio.RootTable.ChildTables(0).Groups.Clear()
        End If
        If CFGManager.DisabilitaStagione = True OrElse CFGManager.DisabilitaUscitaOrdine = True Then
            gridArchivio.RootTable.Columns("Azione").Visible = False
        End If
    End Sub

#End Region
#Region "Caricamento liste"

    ''' <summary>
    ''' One shop list feeds the shop filter combo and both grid dropdowns. The Negozio and
    ''' CittaNegozio columns therefore show shop data from the same source the filter offers.
    ''' Row.Cells("Negozio").Text, used in the confirmation messages, comes from this binding.
    ''' </summary>
    Private Sub CaricaNegozi()
        Dim obj As New NegoziManager
        Dim lista As List(Of NegoziManager.Negozio) = obj.ListaNegozi(False, False)

        cmbIDNegozio.Clear()
        cmbIDNegozio.DataSource = lista

        CType(gridArchivio.DropDowns("Negozio"), GridEXDropDown).SetDataBinding(lista, "Negozio")
        CType(gridArchivio.DropDowns("CittaNegozio"), GridEXDropDown).SetDataBinding(lista, "CittaNegozio")

        lista = Nothing
        obj = Nothing
    End Sub

    ''' <summary>
    ''' Any error while reading suppliers is logged. The Fornitore dropdown is then left without
    ''' data, and the screen still opens.
    ''' </summary>
    Private Sub CaricaFornitori()
        Dim obj As New ClientiManager
        Dim lista As List(Of ClientiManager.Cliente)
        Try
            lista = obj.leggiClienti(ClientiManager.TipoCliente.Fornitore)
            CType(gridArchivio.DropDowns("Fornitore"), GridEXDropDown).SetDataBinding(lista, "Fornitore")

        Catch ex As Exception
            MyLog.SystemError("viewArchORD", "Errore nel caricamento dei fornitori", ex)
        Finally
            lista = Nothing
            obj = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Binds the size and colour dropdowns used by the detail table. There is no Try here, so a
    ''' read failure goes back to the Load handler that called it.
    ''' </summary>
    Private Sub caricaTaglieColori()
        Dim obj As New DesvarManager()
        CType(gridArchivio.DropDowns("Taglie"), GridEXDropDown).SetDataBinding(obj.leggi("TAGLIA", ""), "Taglia")
        CType(gridArchivio.DropDowns("Colori"), GridEXDropDown).SetDataBinding(obj.leggi("COLORE", ""), "Colore")
        obj = Nothing
    End Sub

    ''' <summary>
    ''' Sets up the print document again on every print, so it always prints the grid's current
    ''' layout with the page settings last kept in PageSetupDialog1. Those settings come from the
    ''' Load handler's defaults or from ImpostaPaginaStampa.
    ''' </summary>
    Private Sub StampaArchivio()
        Me.Cursor = Cursors.WaitCursor

        GridEXPrintDocument1.GridEX = gridArchivio
        GridEXPrintDocument1.DocumentName = "Stampa Ordini"
        GridEXPrintDocument1.PrintCellBackground = False

        'assegna impostazioni pagina
        GridEXPrintDocument1.DefaultPageSettings = PageSetupDialog1.PageSettings
        ' Integer division puts the header and footer halfway into their margins. The default
        ' margin of 50 gives 25. A margin of 19 gives 9, which is below the threshold of 10
        ' checked next and in the PrintPage handler.
        GridEXPrintDocument1.HeaderDistance = PageSetupDialog1.PageSettings.Margins.Top \ 2
        GridEXPrintDocument1.FooterDistance = PageSetupDialog1.PageSettings.Margins.Bottom \ 2

        'testa della stampa
        If GridEXPrintDocument1.HeaderDistance >= 10 Then
            ' Uses the same test as VisualizzaArchivio, so the title names a shop only when the
            ' shop filter is active and a shop is selected.
            If checkNegozio.Checked = True AndAlso cmbIDNegozio.SelectedItem IsNot Nothing Then
                GridEXPrintDocument1.PageHeaderCenter = "Stampa Ordini negozio " & CType(cmbIDNegozio.SelectedItem, NegoziManager.Negozio).IDNegozio & " - " & CType(cmbIDNegozio.SelectedItem, NegoziManager.Negozio).Descrizione
            Else
                GridEXPrintDocument1.PageHeaderCenter = "Stampa Ordini"
            End If

            ' The long date form of both pickers is appended, e.g. "Stampa Ordini dal <start> al
            ' <end>".
            GridEXPrintDocument1.PageHeaderCenter = GridEXPrintDocument1.PageHeaderCenter & " dal " & cmbDataIni.Value.ToLongDateString & " al " & cmbDataFine.Value.ToLongDateString
        End If

        ' The preview covers exactly the main form's bounds and is owned by it.
        PrintPreviewDialog1.Width = frmDorvoRio.Width
        PrintPreviewDialog1.Height = frmDorvoRio.Height
        PrintPreviewDialog1.Top = frmDorvoRio.Top
        PrintPreviewDialog1.Left = frmDorvoRio.Left
        PrintPreviewDialog1.ShowDialog(frmDorvoRio)

        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Each time the setup dialog opens, it starts again from 50 on every margin and landscape, not
    ''' from the user's previous choice. Whatever is confirmed stays in
    ''' PageSetupDialog1.PageSettings for StampaArchivio.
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
    ''' Shop ID last loaded successfully. Together with mDataIni and mDataFine, it lets
    ''' VisualizzaDati skip queries when the filter has not changed.
    ''' </summary>
    Private mIDNegozio As String = ""
    ''' <summary>
    ''' Starts at the default Date value, so the first load always differs from it and always
    ''' queries.
    ''' </summary>
    Private mDataIni As Date
    Private mDataFine As Date
    ''' <summary>
    ''' Fills two tables on one connection. The header table has one row per order, with quantity,
    ''' price and cost totals taken from a join with its lines. The detail table has every line of
    ''' those orders. Both queries use the same date and shop conditions, so every detail row has
    ''' its header. This matters because adding the DataRelation creates a foreign key constraint,
    ''' which would throw for an orphan detail row. An empty IDNegozio means all shops.
    ''' </summary>
    Private Sub VisualizzaDati(Optional ByVal IDNegozio As String = "", Optional ByVal forzaRefresh As Boolean = False)
        Dim comandoT As DbCommand = MyCastDB.NuovoCommand()
        Dim comandoD As DbCommand = MyCastDB.NuovoCommand()
        Dim DataAdapterT As DbDataAdapter
        Dim DataAdapterD As DbDataAdapter
        Dim mDS As DataSet
        Dim TabellaT As DataTable
        Dim TabellaD As DataTable
        Dim mCn As DbConnection
        Dim mElemIni As String
        Dim mElemFine As String
        'prepara il testo sql per selezionare gli ordini nell'intervallo di date
        Dim tabellaOrdineT As DataTable = New DataTable("OrdiniT")
        TabellaD = New DataTable("OrdiniD")
        DataAdapterT = MyCastDB.NuovoDataAdapter(comandoT)
        DataAdapterD = MyCastDB.NuovoDataAdapter(comandoD)
        mDS = New DataSet

        ' Dates are built as day-month-year without zero padding to match CONVERT style 105. For
        ' example, day 7 of month 3 becomes "7-3-yyyy". The end bound gets " 23:59:59" so orders
        ' from anywhere in the last day are included, even though the picker's time of day is
        ' dropped.
        mElemIni = cmbDataIni.Value.Day & "-" & cmbDataIni.Value.Month & "-" & cmbDataIni.Value.Year
        mElemFine = cmbDataFine.Value.Day & "-" & cmbDataFine.Value.Month & "-" & cmbDataFine.Value.Year & " 23:59:59"

        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            'se non si è sul server usa il negozio impostato in configurazione
            If CFGManager.IDNegozio.ToUpper = "SERVER" = False Then IDNegozio = CFGManager.IDNegozio

            ' By now IDNegozio has been replaced by the configured shop unless the configuration
            ' says SERVER, compared case-insensitively. The queries are skipped when no refresh is
            ' forced and the shop and both full picker values, time included, equal the last
            ' successful load. Picker events often fire in pairs, such as CloseUp then Validated,
            ' and this check lets only the first one query.
            If Not (forzaRefresh = False AndAlso mIDNegozio = IDNegozio AndAlso mDataIni = cmbDataIni.Value AndAlso mDataFine = cmbDataFine.Value) Then
                'Esegue i select sulle tabelle di testa e dettaglio solo se occorre cambiare i dati visualizzati
                BindingSourceOrdineT.DataSource = Nothing
                ' The grid is unbound before querying. If a query fails it stays empty, and the
                ' cached filter is not updated, so the next call queries again.
                BindingSourceOrdineD.DataSource = Nothing

                ' A non-empty shop adds an @IDNegozio condition to both queries. Without a shop,
                ' the WHERE clause holds only the date range.
                If Not IDNegozio.ToUpper = "" Then
                    If CFGManager.AbilitaStampeBarcode Then
                        ' Stampati sums the TrackPrint quantities with Origine 'ORD' for each
                        ' detail line (IDRiga = IDOrdineD). That sum is capped at the line's
                        ' quantity and then added up per order. A line of 3 with 5 printed counts
                        ' 3, a line with 1 printed counts 1, and a line never printed counts 0. As
                        ' a result, Stampati never exceeds NumeroCapi.
                        comandoT.CommandText = " SELECT OrdineT.IDOrdineT, OrdineT.IDNegozio, OrdineT.NumOrd, OrdineT.Fornitore, OrdineT.DataOrd, OrdineT.Azione, " & _
                    " SUM(OrdineD.Quantita) AS NumeroCapi, SUM(OrdineD.Quantita * OrdineD.Prezzo) AS TotalePrezzo, SUM(OrdineD.Quantita * OrdineD.Costo) AS TotaleCosto, sum(CASE WHEN coalesce(Stampati,0)>OrdineD.Quantita THEN OrdineD.Quantita ELSE coalesce(Stampati,0) END) as Stampati " & _
                    " FROM OrdineT INNER JOIN OrdineD ON OrdineT.IDOrdineT = OrdineD.IDOrdineT " & _
                    " LEFT JOIN (Select sum(coalesce(Qta,0)) as Stampati, IDRiga FROM TrackPrint WHERE Origine='ORD' GROUP BY IDRiga) as Stampati on OrdineD.IDOrdineD=Stampati.IDRiga " & _
                    " WHERE (OrdineT.DataOrd >= CONVERT(datetime, '" & mElemIni & "',105)) AND (OrdineT.DataOrd <= CONVERT(datetime, '" & mElemFine & "',105)) AND (OrdineT.IDNegozio=@IDNegozio) " & _
                    "  GROUP BY OrdineT.IDOrdineT, OrdineT.IDNegozio, OrdineT.NumOrd, OrdineT.Fornitore, OrdineT.DataOrd, OrdineT.Azione"
                    Else
                        ' Without barcode printing, the header has no Stampati column; the grid
                        ' column is hidden further down.
                        comandoT.CommandText = "SELECT OrdineT.IDOrdineT, OrdineT.IDNegozio, OrdineT.NumOrd, OrdineT.Fornitore, OrdineT.DataOrd, OrdineT.Azione, " & _
                                               "SUM(OrdineD.Quantita) AS NumeroCapi, SUM(OrdineD.Quantita * OrdineD.Prezzo) AS TotalePrezzo, SUM(OrdineD.Quantita * OrdineD.Costo) AS TotaleCosto " & _
                                               "FROM OrdineT INNER JOIN OrdineD ON OrdineT.IDOrdineT = OrdineD.IDOrdineT " & _
                                               "WHERE (OrdineT.DataOrd >= CONVERT(datetime, '" & mElemIni & "',105)) AND (OrdineT.DataOrd <= CONVERT(datetime, '" & mElemFine & "',105)) AND (OrdineT.IDNegozio=@IDNegozio) " & _
                                               "GROUP BY OrdineT.IDOrdineT, OrdineT.IDNegozio, OrdineT.NumOrd, OrdineT.Fornitore, OrdineT.DataOrd, OrdineT.Azione"
                    End If
                    ' Each command gets its own @IDNegozio parameter object, a text of length 10,
                    ' holding the same shop.
                    comandoT.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
                    comandoT.Parameters("@IDNegozio").Value = IDNegozio

                    ' Valore is quantity times cost for each line, the same product TotaleCosto
                    ' sums per order in the header query.
                    comandoD.CommandText = "SELECT OrdineD.IDOrdineD, OrdineD.IDOrdineT, OrdineD.Gruppo, OrdineD.Reparto, OrdineD.Famiglia, OrdineD.IDArticolo, OrdineD.BarCode, OrdineD.Articolo, OrdineD.Taglia, OrdineD.Colore, OrdineD.Descrizione, OrdineD.Costo AS Costo, " & _
                                            "OrdineD.Prezzo AS Prezzo, OrdineD.Quantita, OrdineD.Quantita * OrdineD.Costo AS Valore " & _
                                           "FROM OrdineD INNER JOIN OrdineT ON OrdineD.IDOrdineT = OrdineT.IDOrdineT " & _
                                            "WHERE (OrdineT.DataOrd >= CONVERT(datetime, '" & mElemIni & "',105)) AND (OrdineT.DataOrd <= CONVERT(datetime, '" & mElemFine & "',105)) AND (OrdineT.IDNegozio = @IDNegozio)"
                    comandoD.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
                    comandoD.Parameters("@IDNegozio").Value = IDNegozio
                Else

                    If CFGManager.AbilitaStampeBarcode Then
                        ' Same header queries as above without the shop condition, used for all
                        ' shops.
                        comandoT.CommandText = " SELECT OrdineT.IDOrdineT, OrdineT.IDNegozio, OrdineT.NumOrd, OrdineT.Fornitore, OrdineT.DataOrd, OrdineT.Azione, " & _
                " SUM(OrdineD.Quantita) AS NumeroCapi, SUM(OrdineD.Quantita * OrdineD.Prezzo) AS TotalePrezzo, SUM(OrdineD.Quantita * OrdineD.Costo) AS TotaleCosto, sum(CASE WHEN coalesce(Stampati,0)>OrdineD.Quantita THEN OrdineD.Quantita ELSE coalesce(Stampati,0) END) as Stampati " & _
                " FROM OrdineT INNER JOIN OrdineD ON OrdineT.IDOrdineT = OrdineD.IDOrdineT " & _
                " LEFT JOIN (Select sum(coalesce(Qta,0)) as Stampati, IDRiga FROM TrackPrint WHERE Origine='ORD' GROUP BY IDRiga) as Stampati on OrdineD.IDOrdineD=Stampati.IDRiga " & _
                " WHERE (OrdineT.DataOrd >= CONVERT(datetime, '" & mElemIni & "',105)) AND (OrdineT.DataOrd <= CONVERT(datetime, '" & mElemFine & "',105)) " & _
                "  GROUP BY OrdineT.IDOrdineT, OrdineT.IDNegozio, OrdineT.NumOrd, OrdineT.Fornitore, OrdineT.DataOrd, OrdineT.Azione"
                    Else

                        comandoT.CommandText = "SELECT OrdineT.IDOrdineT, OrdineT.IDNegozio, OrdineT.NumOrd, OrdineT.Fornitore, OrdineT.DataOrd, OrdineT.Azione, " & _
                                               "SUM(OrdineD.Quantita) AS NumeroCapi, SUM(OrdineD.Quantita * OrdineD.Prezzo) AS TotalePrezzo, SUM(OrdineD.Quantita * OrdineD.Costo) AS TotaleCosto " & _
                                               "FROM OrdineT INNER JOIN OrdineD ON OrdineT.IDOrdineT = OrdineD.IDOrdineT " & _
                                               "WHERE (OrdineT.DataOrd >= CONVERT(datetime, '" & mElemIni & "',105)) AND (OrdineT.DataOrd <= CONVERT(datetime, '" & mElemFine & "',105)) " & _
                                               "GROUP BY OrdineT.IDOrdineT, OrdineT.IDNegozio, OrdineT.NumOrd, OrdineT.Fornitore, OrdineT.DataOrd, OrdineT.Azione"
                    End If
                    ' All-shops detail query. Its date condition matches the header's, so the
                    ' relation still finds a parent for every line.
                    comandoD.CommandText = "SELECT OrdineD.IDOrdineD, OrdineD.IDOrdineT, OrdineD.Gruppo, OrdineD.Reparto, OrdineD.Famiglia, OrdineD.IDArticolo, OrdineD.BarCode, OrdineD.Articolo, OrdineD.Taglia, OrdineD.Colore, OrdineD.Descrizione, OrdineD.Costo AS Costo, " & _
                                            "OrdineD.Prezzo AS Prezzo, OrdineD.Quantita, OrdineD.Quantita * OrdineD.Costo AS Valore " & _
                                           "FROM OrdineD INNER JOIN OrdineT ON OrdineD.IDOrdineT = OrdineT.IDOrdineT " & _
                                            "WHERE (OrdineT.DataOrd >= CONVERT(datetime, '" & mElemIni & "',105)) AND (OrdineT.DataOrd <= CONVERT(datetime, '" & mElemFine & "',105))"

                End If

                ' Both fills share this connection. It is already open, so Fill leaves it open,
                ' and the Finally below disposes it.
                mCn = SQLDatabase.getNewOpenConnection()

                Try

                    ' Report queries over long ranges use the timeout configured for reports
                    ' rather than the command default.
                    comandoT.CommandTimeout = CFGManager.RptTimeoutComandoSql
                    comandoT.Connection = mCn
                    DataAdapterT.Fill(tabellaOrdineT)

                    comandoD.CommandTimeout = CFGManager.RptTimeoutComandoSql
                    comandoD.Connection = mCn
                    DataAdapterD.Fill(TabellaD)


                    ' The relation on IDOrdineT links each detail line to its order, so the grid
                    ' can show lines beneath their header.
                    mDS.Tables.Add(tabellaOrdineT)
                    mDS.Tables.Add(TabellaD)
                    mDS.Relations.Add(New DataRelation("OrdineT_OrdineD", tabellaOrdineT.Columns("IDOrdineT"), TabellaD.Columns("IDOrdineT")))

                    BindingSourceOrdineT.DataSource = tabellaOrdineT
                    BindingSourceOrdineD.DataSource = TabellaD


                Finally
                    ' The connection is released even when a fill throws. The exception then
                    ' reaches the outer Catch, which logs it and shows it to the user.
                    If mCn IsNot Nothing Then mCn.Dispose()
                End Try

                ' Visibility is reapplied on every load so it follows the current barcode setting.
                If CFGManager.AbilitaStampeBarcode Then
                    gridArchivio.RootTable.Columns("Stampati").Visible = True
                Else
                    gridArchivio.RootTable.Columns("Stampati").Visible = False
                End If

                ' Runs after binding because it acts only when the grid has rows.
                RaggruppaPerNegozio()

                'memorizza impostazioni correnti
                mIDNegozio = IDNegozio
                ' The new filter is cached only after a successful load.
                mDataIni = cmbDataIni.Value
                mDataFine = cmbDataFine.Value
            End If

            System.Windows.Forms.Cursor.Current = Cursors.Default
        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = Cursors.Default
            MyLog.SystemError("viewArchORD", "Errore in VisualizzaArchivio", ex)
            ' The database message is shown to the user after the error is logged.
            frmMsgBox.MostraMessaggio("Errore in recupero archivio Ordini:" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            TabellaD = Nothing
            tabellaOrdineT = Nothing
            DataAdapterD = Nothing
            DataAdapterT = Nothing
            mDS = Nothing
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Data is not loaded here. The first query runs in VistaCaricata once the view manager reports
    ''' the view as loaded. Grid preferences come first so the optional detail columns exist before
    ''' ConfiguraGriglia and the first binding.
    ''' </summary>
    Private Sub viewArchivioOrdini_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        AddHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata

        ImpostazioniPersonalizzateGriglia()

        'impostazione pagina safe standard
        PageSetupDialog1.PageSettings.Margins.Bottom = 50
        ' Same defaults ImpostaPaginaStampa applies, so printing works even if page setup is never
        ' opened.
        PageSetupDialog1.PageSettings.Margins.Top = 50
        PageSetupDialog1.PageSettings.Margins.Left = 50
        PageSetupDialog1.PageSettings.Margins.Right = 50
        PageSetupDialog1.PageSettings.Landscape = True

        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        ' The default range is the last month up to today. Times of day are ignored by the
        ' queries.
        cmbDataIni.Value = Now.AddMonths(-1)
        cmbDataFine.Value = Now

        ' The shop list has to be bound before the combo value is set below.
        CaricaNegozi()
        caricaTaglieColori()
        CaricaFornitori()

        ' A server installation may switch the shop filter on and off; cmbIDNegozio is enabled
        ' only while checkNegozio is checked. Any other installation is locked to its own
        ' configured shop.
        If CFGManager.IDNegozio.ToUpper = "SERVER" Then
            checkNegozio.Checked = False
            checkNegozio.Enabled = True
            cmbIDNegozio.Enabled = False
            FiltraPerNegozio.Enabled = Janus.Windows.UI.InheritableBoolean.True
        Else
            cmbIDNegozio.Value = CFGManager.IDNegozio
            checkNegozio.Checked = True
            checkNegozio.Enabled = False
            cmbIDNegozio.Enabled = False
            FiltraPerNegozio.Enabled = Janus.Windows.UI.InheritableBoolean.False
        End If

    End Sub

    ''' <summary>
    ''' Adds optional Gruppo, Reparto and Famiglia columns to the detail table, each with a
    ''' code-to-description dropdown. ContaColonne counts only the columns actually added, so they
    ''' fill the first positions in order. With only Reparto and Famiglia enabled, they go to
    ''' positions 0 and 1. An exception stops the remaining setup with no message, and the view
    ''' keeps working without those columns.
    ''' </summary>
    Private Sub ImpostazioniPersonalizzateGriglia()
        Try
            Dim obj As New DorvoRio.fendalia.common.DesvarManager
            Dim dd As GridEXDropDown
            Dim ContaColonne As Integer = 0

            gridArchivio.AlternatingColors = CFGManager.PreferenzeOrdiniRigheParieDispari
            gridArchivio.RootTable.RowFormatStyle.FontSize = CFGManager.PreferenzeOrdiniDimensioniFont
            gridArchivio.RootTable.ChildTables(0).RowFormatStyle.FontSize = CFGManager.PreferenzeOrdiniDimensioniFont

            If CFGManager.PreferenzeOrdiniPLVisualizzaGruppo = True Then
                ' The column key matches the Gruppo field of the detail query, which binds the
                ' stored code; the dropdown turns it into the description.
                gridArchivio.RootTable.ChildTables(0).Columns.Add("Gruppo", Janus.Windows.GridEX.ColumnType.Text, Janus.Windows.GridEX.EditType.NoEdit)
                dd = gridArchivio.DropDowns.Add("Gruppo")
                dd.SetDataBinding(obj.leggi("GRP", ""), "")
                dd.DisplayMember = "Descrizione"
                dd.ValueMember = "Codice"
                gridArchivio.RootTable.ChildTables(0).Columns("Gruppo").DropDown = gridArchivio.DropDowns("Gruppo")
                gridArchivio.RootTable.ChildTables(0).Columns("Gruppo").FilterEditType = Janus.Windows.GridEX.FilterEditType.Combo
                ' Filtering and comparing use the displayed description rather than the stored
                ' code.
                gridArchivio.RootTable.ChildTables(0).Columns("Gruppo").CompareTarget = Janus.Windows.GridEX.ColumnCompareTarget.ShownComboValue
                gridArchivio.RootTable.ChildTables(0).Columns("Gruppo").Position = ContaColonne
                ContaColonne = ContaColonne + 1
            End If
            If CFGManager.PreferenzeOrdiniPLVisualizzaReparto = True Then
                gridArchivio.RootTable.ChildTables(0).Columns.Add("Reparto", Janus.Windows.GridEX.ColumnType.Text, Janus.Windows.GridEX.EditType.NoEdit)
                dd = gridArchivio.DropDowns.Add("Reparto")
                dd.SetDataBinding(obj.leggi("REP", ""), "")
                dd.DisplayMember = "Descrizione"
                dd.ValueMember = "Codice"
                gridArchivio.RootTable.ChildTables(0).Columns("Reparto").DropDown = gridArchivio.DropDowns("Reparto")
                gridArchivio.RootTable.ChildTables(0).Columns("Reparto").FilterEditType = Janus.Windows.GridEX.FilterEditType.Combo
                gridArchivio.RootTable.ChildTables(0).Columns("Reparto").CompareTarget = Janus.Windows.GridEX.ColumnCompareTarget.ShownComboValue
                gridArchivio.RootTable.ChildTables(0).Columns("Reparto").Position = ContaColonne
                ContaColonne = ContaColonne + 1
            End If
            If CFGManager.PreferenzeOrdiniPLVisualizzaFamiglia = True Then
                gridArchivio.RootTable.ChildTables(0).Columns.Add("Famiglia", Janus.Windows.GridEX.ColumnType.Text, Janus.Windows.GridEX.EditType.NoEdit)
                dd = gridArchivio.DropDowns.Add("Famiglia")
                dd.SetDataBinding(obj.leggi("FAM", ""), "")
                dd.DisplayMember = "Descrizione"
                dd.ValueMember = "Codice"
                gridArchivio.RootTable.ChildTables(0).Columns("Famiglia").DropDown = gridArchivio.DropDowns("Famiglia")
                gridArchivio.RootTable.ChildTables(0).Columns("Famiglia").FilterEditType = Janus.Windows.GridEX.FilterEditType.Combo
                gridArchivio.RootTable.ChildTables(0).Columns("Famiglia").CompareTarget = Janus.Windows.GridEX.ColumnCompareTarget.ShownComboValue
                gridArchivio.RootTable.ChildTables(0).Columns("Famiglia").Position = ContaColonne
                ContaColonne = ContaColonne + 1
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' With no rows, nothing changes. On a server, the orders are grouped by Negozio, added once
    ''' only, because this runs after every reload. Elsewhere there is only one shop, so that
    ''' grouping is removed. Records are then collapsed. If a shop filter is active, groups are
    ''' expanded so that shop's orders show; otherwise groups stay collapsed. Finally the first row
    ''' is selected.
    ''' </summary>
    Private Sub RaggruppaPerNegozio()
        'Se sono presenti dati raggruppa per negozio                
        If gridArchivio.GetDataRows.Count > 0 Then


            If CFGManager.IDNegozio.ToUpper = "SERVER" = True Then
                Dim RaggruppamentoPerNegozio As Boolean = False
                ' The existing groups are searched first so repeated reloads do not stack a second
                ' Negozio grouping.
                For Each grup As Janus.Windows.GridEX.GridEXGroup In gridArchivio.RootTable.Groups
                    If grup.Column.Key = "Negozio" Then
                        RaggruppamentoPerNegozio = True
                        Exit For
                    End If
                Next
                If RaggruppamentoPerNegozio = False Then
                    gridArchivio.RootTable.Groups.Add(New Janus.Windows.GridEX.GridEXGroup(gridArchivio.RootTable.Columns("Negozio")))
                End If
            Else


                ' The loop exits right after Remove so the collection is not enumerated further
                ' once it has changed.
                For Each grup As Janus.Windows.GridEX.GridEXGroup In gridArchivio.RootTable.Groups
                    If grup.Column.Key = "Negozio" Then
                        'toglie il raggruppamento
                        gridArchivio.RootTable.Groups.Remove(grup)
                        Exit For
                    End If
                Next
            End If

            If checkNegozio.Checked = True AndAlso cmbIDNegozio.SelectedItem IsNot Nothing Then
                gridArchivio.CollapseRecords()
                gridArchivio.ExpandGroups()
                gridArchivio.Row = 0
            Else
                gridArchivio.CollapseRecords()
                gridArchivio.CollapseGroups()
                gridArchivio.Row = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unchecking clears the selection so VisualizzaArchivio falls back to all shops. This handler
    ''' does not reload by itself.
    ''' </summary>
    Private Sub checkNegozio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkNegozio.CheckedChanged
        cmbIDNegozio.Enabled = checkNegozio.Checked
        If checkNegozio.Checked Then
            cmbIDNegozio.Select()
        Else
            cmbIDNegozio.Text = ""
            cmbIDNegozio.SelectedIndex = -1
        End If
    End Sub

    Public Sub New()
        MyBase.New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        Esci()
    End Sub

    Private Sub Esci()
        frmDorvoRio.objCurrentView.UnloadObjectView()
    End Sub

    ''' <summary>
    ''' FiltraPerNegozio toggles the checkbox and relies on its CheckedChanged handler. Visualizza
    ''' forces a reload even if the filter is unchanged.
    ''' </summary>
    Private Sub cmdViewManager_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick
        Select Case e.Command.Key
            Case "Cancella"
                CancellaOrdine()
            Case "Stampa"
                StampaArchivio()
            Case "ImpostaPagina"
                ImpostaPaginaStampa()
            Case "FiltraPerNegozio"
                checkNegozio.Checked = Not checkNegozio.Checked
            Case "Visualizza"
                VisualizzaArchivio(True)
            Case "Esci"
                Esci()
            Case "StampaBarcode"
                StampaBarcodeOrdine()
            Case "Esporta"

        End Select

    End Sub

    ''' <summary>
    ''' Finds the order to delete. A root record row is used directly. A group row, or a row from
    ''' any table other than the root or its first child, gets a "no order" message. A detail row is
    ''' replaced by its parent header. After confirmation, whose default button is No, the order is
    ''' deleted by IDOrdineT and the archive is reloaded.
    ''' </summary>
    Private Sub CancellaOrdine()

        If gridArchivio.GetRow IsNot Nothing Then
            Dim row As GridEXRow = Nothing
            If gridArchivio.GetRow.Table Is gridArchivio.RootTable Then
                If gridArchivio.GetRow.RowType = RowType.Record Then
                    row = gridArchivio.GetRow
                Else
                    frmMsgBox.MostraMessaggio("Nessun Ordine selezionato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    Exit Sub
                End If
            ElseIf gridArchivio.GetRow.Table Is gridArchivio.RootTable.ChildTables(0) Then
                row = gridArchivio.GetRow.Parent
            Else
                frmMsgBox.MostraMessaggio("Nessun Ordine selezionato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Exit Sub
            End If
            Try

                'conferma cancellazione
                If frmMsgBox.MostraMessaggio("Vuoi veramente cancellare l'ordine " & vbCrLf & "n. " & row.Cells("NumOrd").Value.ToString & " del " & CType(row.Cells("DataOrd").Value, Date) & vbCrLf & "per il negozio '" & row.Cells("IDNegozio").Value.ToString & "-" & row.Cells("Negozio").Text & "' ?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                    Me.Cursor = Cursors.WaitCursor
                    ' Lets the confirmation box close and the wait cursor appear before the
                    ' deletion blocks the UI.
                    Application.DoEvents()

                    Dim ord As Ordine = Nothing
                    ord = New Ordine(row.Cells("NumOrd").Value.ToString, CType(row.Cells("DataOrd").Value, Date), row.Cells("IDNegozio").Value.ToString, "", "B")
                    ord.CancellaOrdini(CType(row.Cells("IDOrdineT").Value, Integer))
                    ord = Nothing

                    ' A forced reload is needed because the filter has not changed, and the cache
                    ' would otherwise keep the deleted order on screen.
                    VisualizzaArchivio(True)
                    Me.Cursor = Cursors.Default
                End If
            Catch ex As Exception
                MyLog.SystemError("viewArchORD", "Errore in cancellazione Ordine", ex)
                frmMsgBox.MostraMessaggio("Errore in cancellazione Ordine:" + vbCrLf + ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Finally
                ' The cursor is restored here as well, because an exception skips the reset above.
                Me.Cursor = Cursors.Default
            End Try
        Else
            frmMsgBox.MostraMessaggio("Nessun Ordine selezionato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End If


    End Sub

    ''' <summary>
    ''' A shop is passed only when the filter is checked and a shop is actually selected; otherwise
    ''' the empty string asks for all shops. Calls without forzaRefresh rely on the cache in
    ''' VisualizzaDati.
    ''' </summary>
    Private Sub VisualizzaArchivio(Optional ByVal forzaRefresh As Boolean = False)
        If checkNegozio.Checked = True AndAlso cmbIDNegozio.SelectedItem IsNot Nothing Then
            VisualizzaDati(cmbIDNegozio.Value.ToString, forzaRefresh)
        Else
            VisualizzaDati("", forzaRefresh)
        End If
    End Sub

    ''' <summary>
    ''' The event can report other views, so this acts only when the reported name contains this
    ''' form's name. It then unsubscribes so the setup and first load run once. It hides barcode
    ''' commands if barcode printing is off, applies the grid configuration, loads the archive and
    ''' puts focus on the end date.
    ''' </summary>
    Private Sub VistaCaricata(ByVal Vista As String)
        If Vista.Contains(Me.Name) Then
            RemoveHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
            If CFGManager.AbilitaStampeBarcode = False Then
                StampaBarcode.Enabled = Janus.Windows.UI.InheritableBoolean.False
                StampaBarcode1.Visible = Janus.Windows.UI.InheritableBoolean.False
            End If
            ConfiguraGriglia()
            VisualizzaArchivio()
            cmbDataFine.Select()
        End If
    End Sub

    Private Sub cmbIDNegozio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbIDNegozio.LostFocus
        ' Leaving the shop combo with nothing selected unchecks the filter, so the checkbox is
        ' never left checked without a shop.
        If cmbIDNegozio.SelectedIndex = -1 Then checkNegozio.Checked = False
    End Sub

    Private Sub cmbIDNegozio_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbIDNegozio.ValueChanged
        VisualizzaArchivio()
    End Sub

    Private Sub btnStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStampa.Click
        StampaArchivio()
    End Sub

    Private Sub btnImpostaStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImpostaStampa.Click
        ImpostaPaginaStampa()
    End Sub

    Private Sub GridEXPrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles GridEXPrintDocument1.PrintPage
        ' Page numbers go in the footer only when the footer distance is at least 10, i.e. a
        ' bottom margin of at least 20.
        If GridEXPrintDocument1.FooterDistance >= 10 Then
            GridEXPrintDocument1.PageFooterCenter = "Pagina " & GridEXPrintDocument1.Page.ToString   'evento usato per numerare le pagine in stampa
        End If
    End Sub

    Private Sub btnVisualizza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVisualizza.Click
        VisualizzaArchivio(True)
    End Sub

    ''' <summary>
    ''' Repaints before the query runs. If the new start date falls after the end date, the end date
    ''' is moved up to match, so the range is never reversed.
    ''' </summary>
    Private Sub cmbDataIni_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDataIni.CloseUp
        Me.Refresh()
        If cmbDataFine.Value < cmbDataIni.Value Then cmbDataFine.Value = cmbDataIni.Value
        VisualizzaArchivio()
    End Sub

    ''' <summary>
    ''' Enter applies the start date without waiting for the control to lose focus.
    ''' </summary>
    Private Sub cmbDataIni_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbDataIni.KeyUp
        Select Case e.KeyCode
            Case Keys.Enter
                If cmbDataFine.Value < cmbDataIni.Value Then cmbDataFine.Value = cmbDataIni.Value
                VisualizzaArchivio()
        End Select
    End Sub


    ''' <summary>
    ''' Validated may follow CloseUp or Enter for the same change. The cache in VisualizzaDati keeps
    ''' the second call from querying again.
    ''' </summary>
    Private Sub cmbDataIni_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDataIni.Validated
        If cmbDataFine.Value < cmbDataIni.Value Then cmbDataFine.Value = cmbDataIni.Value
        VisualizzaArchivio()
    End Sub

    ''' <summary>
    ''' Mirrors the start-date handlers: an end date earlier than the start date pulls the start
    ''' date back to it.
    ''' </summary>
    Private Sub cmbDataFine_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDataFine.CloseUp
        Me.Refresh()
        If cmbDataFine.Value < cmbDataIni.Value Then cmbDataIni.Value = cmbDataFine.Value
        VisualizzaArchivio()
    End Sub

    Private Sub cmbDataFine_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbDataFine.KeyUp
        Select Case e.KeyCode
            Case Keys.Enter
                If cmbDataFine.Value < cmbDataIni.Value Then cmbDataIni.Value = cmbDataFine.Value
                VisualizzaArchivio()
        End Select
    End Sub


    Private Sub cmbDataFine_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDataFine.Validated
        If cmbDataFine.Value < cmbDataIni.Value Then cmbDataIni.Value = cmbDataFine.Value
        VisualizzaArchivio()
    End Sub


    ''' <summary>
    ''' Collapses records first, then groups, leaving only group rows visible.
    ''' </summary>
    Private Sub btnCollapse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCollapse.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        gridArchivio.CollapseRecords()
        gridArchivio.CollapseGroups()
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Expands groups before records so the records inside each group become reachable.
    ''' </summary>
    Private Sub btnExpand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpand.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        gridArchivio.ExpandGroups()
        gridArchivio.ExpandRecords()
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Asks for a destination and opens the file with FileMode.Create, which replaces an existing
    ''' file. The export includes child tables, collapsed rows, formatting and headers, so detail
    ''' lines are written even when hidden. The inner block only guarantees the stream is disposed.
    ''' Any failure, including opening the file, reaches the outer Catch and is shown to the user.
    ''' </summary>
    Private Sub Esporta()
        Try
            Dim saveFile As SaveFileDialog
            Dim myStream As System.IO.FileStream = Nothing

            saveFile = New SaveFileDialog
            saveFile.Filter = "Cartella di lavoro di Excel 97-2003 (*.xls)|*.xls|Tutti i files (*.*)|*.*"
            saveFile.FilterIndex = 0
            saveFile.DefaultExt = "xls"
            saveFile.AddExtension = True
            saveFile.RestoreDirectory = True
            saveFile.Title = "File di esportazione dei dati di archivio Ordini"

            If saveFile.ShowDialog() = DialogResult.OK AndAlso Not saveFile.FileName Is Nothing Then
                myStream = New System.IO.FileStream(saveFile.FileName, System.IO.FileMode.Create)
            End If
            Me.Refresh()
            If Not myStream Is Nothing Then
                Try
                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                    GridEXExporter1.GridEX = gridArchivio
                    GridEXExporter1.IncludeChildTables = True
                    GridEXExporter1.IncludeCollapsedRows = True
                    GridEXExporter1.IncludeFormatStyle = True
                    GridEXExporter1.IncludeHeaders = True
                    GridEXExporter1.Export(myStream)
                Catch ex As Exception
                    Throw ex
                Finally
                    myStream.Dispose()
                End Try
                System.Windows.Forms.Cursor.Current = Cursors.Default
                frmMsgBox.MostraMessaggio("Esportazione completata.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If
        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore in esportazione dati: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub btnEsporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Esporta()
    End Sub

    ''' <summary>
    ''' Uses the same row resolution as CancellaOrdine, so selecting a detail line prints labels for
    ''' its whole order. The archive is not reloaded afterwards, so the Stampati totals shown stay
    ''' as loaded until the next refresh with new values.
    ''' </summary>
    Private Sub StampaBarcodeOrdine()
        If gridArchivio.GetRow IsNot Nothing Then
            Dim row As GridEXRow = Nothing
            If gridArchivio.GetRow.Table Is gridArchivio.RootTable Then
                If gridArchivio.GetRow.RowType = RowType.Record Then
                    row = gridArchivio.GetRow
                Else
                    frmMsgBox.MostraMessaggio("Nessun Ordine selezionato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    Exit Sub
                End If
            ElseIf gridArchivio.GetRow.Table Is gridArchivio.RootTable.ChildTables(0) Then
                row = gridArchivio.GetRow.Parent
            Else
                frmMsgBox.MostraMessaggio("Nessun Ordine selezionato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Exit Sub
            End If
            Try

                'conferma stampa barcode
                If frmMsgBox.MostraMessaggio("Vuoi Stampare le etichette per l'ordine " & vbCrLf & "n. " & row.Cells("NumOrd").Value.ToString & " del " & CType(row.Cells("DataOrd").Value, Date) & " per il negozio " & row.Cells("IDNegozio").Value.ToString & " - " & row.Cells("Negozio").Text & " ?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                    Me.Cursor = Cursors.WaitCursor

                    OrdiniManager.StampaBarcodeOrdine(CInt(row.Cells("IDOrdineT").Value.ToString), row.Cells("NumOrd").Value.ToString, True, CType(row.Cells("IDNegozio").Value, String), CType(row.Cells("DataOrd").Value, Date))

                    Me.Cursor = Cursors.Default
                Else
                End If
            Catch ex As Exception
                MyLog.SystemError("viewArchivioOrdini", "Errore nella stampa etichette dall'Ordine", ex)
                frmMsgBox.MostraMessaggio("Errore nella stampa etichette dall'Ordine", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Finally
                Me.Cursor = Cursors.Default
            End Try
        Else
            frmMsgBox.MostraMessaggio("Nessun Ordine selezionato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End If
    End Sub

End Class
