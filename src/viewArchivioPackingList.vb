' Shows packing lists in a Janus GridEX grid: one header row per packing list and DDT number, with
' its article lines as child rows, filtered by a date range and optionally by one shop.
' VisualizzaArchivio picks the shop filter from the check box and combo. VisualizzaDati then
' builds a header query and a detail query, fills two DataTables over one connection, relates them
' on IDPLT and binds them through BindingSourcePLT and BindingSourcePLD. It re-queries only when
' the shop or either date differs from the last load (kept in mIDNegozio, mDataIni and mDataFine)
' or a refresh is forced, so the many filter events can call it freely. Load subscribes to the
' view manager's loaded event and fills the drop-downs; VistaCaricata then configures the grid and
' runs the first load. Command keys lead to delete, print, page setup and barcode label printing;
' delete and label printing act on the selected header row or on the parent header of a selected
' detail row.
Imports Janus.Windows.GridEX
Public Class viewArchivioPackingList

#Region "Dichiarazioni"

    ''' <summary>
    ''' Filter of the last successful load, compared by VisualizzaDati to skip identical reloads.
    ''' The dates start at the Date default (year 1), so the first call always differs from the
    ''' combo values and always queries.
    ''' </summary>
    Private mDataIni As Date
    Private mDataFine As Date
    Private mIDNegozio As String = ""
    Private cmdT As System.Data.Common.DbCommand = MyCastDB.NuovoCommand()
    Private cmdD As System.Data.Common.DbCommand = MyCastDB.NuovoCommand()
    Private DTT As New System.Data.DataTable("PLT")
    Private DTD As New System.Data.DataTable("PLD")
    Private DAT As System.Data.Common.DbDataAdapter = MyCastDB.NuovoDataAdapter(cmdT)
    Private DAD As System.Data.Common.DbDataAdapter = MyCastDB.NuovoDataAdapter(cmdD)
    Private DS As New System.Data.DataSet
#End Region

#Region "Popolamento combo"
    ''' <summary>
    ''' One shop list feeds the shop combo and both grid drop-downs, so the Negozio and CittaNegozio
    ''' columns resolve their display text from the same records the user picks from.
    ''' </summary>
    Private Sub CaricaNegozi()
        Dim manager As New Manager.NegoziManager
        Dim negozi As List(Of Manager.NegoziManager.Negozio)

        negozi = manager.ListaNegozi(False, False)
        cmbIDNegozio.Clear()
        Me.cmbIDNegozio.DataSource = negozi
        Me.gridArchivio.DropDowns("Negozio").SetDataBinding(negozi, "Negozio")
        Me.gridArchivio.DropDowns("CittaNegozio").SetDataBinding(negozi, "CittaNegozio")
        ' the shop column of the grid's layout shows the packing list's shop
        Me.gridArchivio.RootTable.Columns("Negozio").DataMember = "IDNegozio"
        negozi = Nothing
        manager = Nothing
    End Sub
    ''' <summary>
    ''' Size and colour descriptions come from DesvarManager under the TAGLIA and COLORE keys and
    ''' are bound to the grid's Taglie and Colori drop-downs, so those cells show text instead of
    ''' stored codes.
    ''' </summary>
    Private Sub caricaTaglieColori()
        Dim manager As New fendalia.common.DesvarManager
        Dim dt As List(Of fendalia.common.DesvarManager.DesVar)
        dt = manager.leggi("TAGLIA", "")
        Me.gridArchivio.DropDowns("Taglie").SetDataBinding(dt, "Taglia")

        dt = manager.leggi("COLORE", "")
        Me.gridArchivio.DropDowns("Colori").SetDataBinding(dt, "Colore")

        manager = Nothing
    End Sub

    ''' <summary>
    ''' A load failure is logged and leaves the Fornitore drop-down without data.
    ''' </summary>
    Private Sub CaricaFornitori()
        Dim mngr As New Manager.ClientiManager
        Dim listaF As List(Of Manager.ClientiManager.Cliente)
        Try
            ' Only customers of the supplier type are read, so the Fornitore column can resolve
            ' only supplier codes.
            listaF = mngr.leggiClienti(Manager.ClientiManager.TipoCliente.Fornitore)
            Me.gridArchivio.DropDowns("Fornitore").SetDataBinding(listaF, "Fornitore")
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("viewArchPL", "Errore nel caricamento dei fornitori", ex)
        Finally
            listaF = Nothing
            mngr = Nothing
        End Try
    End Sub

#End Region

#Region "Operazioni UI"

    ''' <summary>
    ''' Stampa del packing list 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub StampaArchivio()
        ' Prints through the GridEX print document, using the page settings held by
        ' PageSetupDialog1. Load and ImpostaPaginaStampa set these to 50 margins and landscape, so
        ' unless the user changes them the header and footer distances are 25.
        Me.Cursor = Cursors.WaitCursor

        Me.GridEXPrintDocument1.GridEX = Me.gridArchivio
        Me.GridEXPrintDocument1.DocumentName = "Stampa Packing List"
        Me.GridEXPrintDocument1.PrintCellBackground = False
        Me.GridEXPrintDocument1.DefaultPageSettings = Me.PageSetupDialog1.PageSettings

        'Margine alto pagina
        Me.GridEXPrintDocument1.HeaderDistance = Me.PageSetupDialog1.PageSettings.Margins.Top \ 2

        'Margine basso pagina 
        Me.GridEXPrintDocument1.FooterDistance = Me.PageSetupDialog1.PageSettings.Margins.Bottom \ 2

        ' The header text is built only when the top margin leaves at least 10 units, that is a
        ' top margin of 20 or more. The shop is named only under the same condition
        ' VisualizzaArchivio uses to filter by shop, so the title matches the rows shown.
        If Me.GridEXPrintDocument1.HeaderDistance >= 10 Then
            If Me.checkNegozio.Checked AndAlso Not Me.cmbIDNegozio.SelectedItem Is Nothing Then
                Me.GridEXPrintDocument1.PageHeaderCenter = "Stampa Packing List negozio " _
                    & CType(Me.cmbIDNegozio.SelectedItem, Manager.NegoziManager.Negozio).IDNegozio _
                    & " - " & CType(Me.cmbIDNegozio.SelectedItem, Manager.NegoziManager.Negozio).Descrizione
            Else
                Me.GridEXPrintDocument1.PageHeaderCenter = "Stampa Packing List"
            End If
            ' The date range is taken from the combos in long date format. The date handlers
            ' reload on every change, so the title normally describes the loaded data.
            Me.GridEXPrintDocument1.PageHeaderCenter &= " dal " & Me.cmbDataIni.Value.ToLongDateString & " al " & Me.cmbDataFine.Value.ToLongDateString
        End If

        ' The preview takes the size and position of the main form frmDorvoRio and is shown
        ' modally with that form as owner.
        Me.PrintPreviewDialog1.Width = frmDorvoRio.Width
        Me.PrintPreviewDialog1.Height = frmDorvoRio.Height
        Me.PrintPreviewDialog1.Top = frmDorvoRio.Top
        Me.PrintPreviewDialog1.Left = frmDorvoRio.Left
        Me.PrintPreviewDialog1.ShowDialog(frmDorvoRio)

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Imposta i parametri predefiniti per la stampa
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ImpostaPaginaStampa()
        'Margine basso pagina
        Me.PageSetupDialog1.PageSettings.Margins.Bottom = 50

        'Margine alto pagina 
        Me.PageSetupDialog1.PageSettings.Margins.Top = 50

        'Margini sinistro e destro pagina
        Me.PageSetupDialog1.PageSettings.Margins.Left = 50
        Me.PageSetupDialog1.PageSettings.Margins.Right = 50

        ' The margins and orientation are reset to 50 and landscape every time, before the dialog
        ' opens. Printing Margins are in hundredths of an inch, so 50 is half an inch; the user's
        ' edits in the dialog last only until the next call.
        Me.PageSetupDialog1.PageSettings.Landscape = True
        Me.PageSetupDialog1.ShowDialog(frmDorvoRio)
    End Sub

#End Region


#Region "Caricamento dei dati con i parametri standard (negozio, data, ...)"

    'Carica i dati in archivio in base ai parametri della Vista
    Private Sub VisualizzaDati(Optional ByVal IDNegozio As String = "", Optional ByVal forzaRicarico As Boolean = False)
        ' The commands, adapters, tables and dataset are local, so each reload builds new tables
        ' and binds them. The Finally block only drops these local references; the binding sources
        ' still hold DTT and DTD.
        Dim cmdT As System.Data.Common.DbCommand = MyCastDB.NuovoCommand()
        Dim cmdD As System.Data.Common.DbCommand = MyCastDB.NuovoCommand()
        Dim DAT As System.Data.Common.DbDataAdapter
        Dim DAD As System.Data.Common.DbDataAdapter
        Dim DS As New System.Data.DataSet

        Dim DTT As New System.Data.DataTable("PLT")
        Dim DTD As New System.Data.DataTable("PLD")

        DAT = MyCastDB.NuovoDataAdapter(cmdT)
        DAD = MyCastDB.NuovoDataAdapter(cmdD)

        Dim strDataIni As String = ""
        Dim strDataFine As String = ""

        'Data inizio
        strDataIni = cmbDataIni.Value.Day & "-" & cmbDataIni.Value.Month & "-" & cmbDataIni.Value.Year

        'Data fine
        strDataFine = cmbDataFine.Value.Day & "-" & cmbDataFine.Value.Month & "-" & cmbDataFine.Value.Year & " 23:59:59"

        Try
            Cursor.Current = Cursors.WaitCursor

            ' A workstation configured with a shop always queries its own shop, whatever argument
            ' it was given. Only the SERVER configuration can query all shops ("") or a chosen
            ' one.
            If Manager.CFGManager.IDNegozio.ToUpper() <> "SERVER" Then
                IDNegozio = Manager.CFGManager.IDNegozio
            End If

            Dim cnx As System.Data.Common.DbConnection

            ' A reload happens when it is forced or when the shop or either date changed. When
            ' nothing changed, the bindings stay as they are and only the Stampati column
            ' visibility below is refreshed.
            If forzaRicarico OrElse mIDNegozio <> IDNegozio OrElse mDataIni <> cmbDataIni.Value OrElse mDataFine <> cmbDataFine.Value Then
                ' The grid is unbound before the new tables are built. If a query then fails, the
                ' grid is left empty rather than showing rows for a different filter.
                Me.BindingSourcePLT.DataSource = Nothing
                Me.BindingSourcePLD.DataSource = Nothing

                ' A non-empty shop ID filters both the movement rows (MovimentoPL.IDNegozio) and
                ' the header (PLT.IDNegozio). An empty ID takes every shop in the date range.
                If IDNegozio.ToUpper() <> "" Then
                    ' With barcode printing enabled, the subquery already sums per IDPLT and
                    ' Numeroddt, adding the quantities printed from TrackPrint rows with Origine
                    ' 'PL'. COALESCE makes that 0 when no tracking row exists. The outer CASE caps
                    ' printed at quantity per group: 10 pieces with 12 printed gives 10, and with
                    ' 4 printed gives 4.
                    If Manager.CFGManager.AbilitaStampeBarcode Then
                        cmdT.CommandText = " SELECT PLT.IDPLT, PLT.NumeroViaggio, PLT.IDNegozio, PLT.Fornitore, PLT.Data AS DataDDT, PLD.Numeroddt, " _
                                            & " SUM(PLD.Quantita) AS NumeroCapi, SUM( PLD.Costo) AS TotaleCosto, SUM( PLD.Prezzo) AS TotalePrezzo, PLT.FilePL, " _
                                            & "sum(CASE WHEN PLD.Stampati>PLD.Quantita THEN PLD.Quantita ELSE Stampati END) as Stampati " _
                                            & " FROM  PLT INNER JOIN " _
                                            & "   (SELECT PLD_1.IDPLT, sum(PLD_1.Quantita * MovimentoPL.Costo) AS Costo, sum(PLD_1.Quantita * MovimentoPL.Prezzo) AS Prezzo, sum(PLD_1.Quantita) as Quantita, PLD_1.Numeroddt, sum(coalesce(T.Qta,0)) as Stampati " _
                                            & " FROM PLD AS PLD_1 INNER JOIN Movimento AS MovimentoPL ON PLD_1.IDPLD = MovimentoPL.RigaDocumento  " _
                                            & " LEFT JOIN TrackPrint as T on PLD_1.IDPLD = T.IDRiga AND T.Origine = 'PL' " _
                                            & " WHERE  (MovimentoPL.TipoDocumento = 'PackingList') AND (MovimentoPL.IDNegozio = @IDNegozio) " _
                                            & " GROUP BY PLD_1.IDPLT, PLD_1.Numeroddt) AS PLD ON PLT.IDPLT = PLD.IDPLT " _
                                            & " WHERE (PLT.Data >= CONVERT(datetime, @DataIni,105)) AND (PLT.Data <= CONVERT(datetime, @DataFine,105)) AND (PLT.IDNegozio = @IDNegozio)" _
                                            & " GROUP BY PLT.IDPLT, PLT.NumeroViaggio, PLT.IDNegozio, PLT.Fornitore, PLT.Data, PLD.Numeroddt, PLT.FilePL"
                    Else
                        ' Without barcode printing, the subquery yields one row per detail line,
                        ' with line cost and price equal to quantity times the movement's unit
                        ' values. The outer query sums them per header and DDT number. Lines of
                        ' 3×10 and 2×5 cost give NumeroCapi 5 and TotaleCosto 40.
                        cmdT.CommandText = "SELECT PLT.IDPLT, PLT.NumeroViaggio, PLT.IDNegozio, PLT.Fornitore, PLT.Data AS DataDDT, PLD.Numeroddt, SUM(PLD.Quantita) AS NumeroCapi, " _
                                            & "SUM(PLD.Costo) AS TotaleCosto, SUM( PLD.Prezzo) AS TotalePrezzo, PLT.FilePL FROM " _
                                            & " PLT INNER JOIN " _
                                            & " (SELECT PLD_1.IDPLT, PLD_1.Quantita * MovimentoPL.Costo AS Costo, PLD_1.Quantita * MovimentoPL.Prezzo AS Prezzo, PLD_1.Quantita, PLD_1.Numeroddt" _
                                            & " FROM PLD AS PLD_1 INNER JOIN" _
                                            & " Movimento AS MovimentoPL ON PLD_1.IDPLD = MovimentoPL.RigaDocumento" _
                                            & " WHERE (MovimentoPL.TipoDocumento = 'PackingList')  AND (MovimentoPL.IDNegozio = @IDNegozio)) AS PLD ON PLT.IDPLT = PLD.IDPLT" _
                                            & " WHERE (PLT.Data >= CONVERT(datetime, @DataIni,105)) AND (PLT.Data <= CONVERT(datetime, @DataFine,105)) AND (PLT.IDNegozio = @IDNegozio)" _
                                            & " GROUP BY PLT.IDPLT, PLT.NumeroViaggio, PLT.IDNegozio, PLT.Fornitore, PLT.Data, PLD.Numeroddt, PLT.FilePL"
                    End If
                    ' A single @IDNegozio parameter object supplies both references in the SQL
                    ' text, the movement filter and the header filter.
                    cmdT.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
                    cmdT.Parameters("@IDNegozio").Value = IDNegozio

                    ' One row per packing list line, with unit cost and price taken from its
                    ' PackingList movement and Valore = Quantita × Costo. It repeats the header
                    ' query's date and shop conditions, so the details cover the same headers.
                    cmdD.CommandText = "SELECT PLD.IDPLD, PLD.IDPLT, PLD.Gruppo, PLD.Reparto, PLD.Famiglia, PLD.IDArticolo, PLD.CodiceArticolo, PLD.Descrizione, PLD.Colore, PLD.Taglia, PLD.BarCode, " _
                                        & " MovimentoPL.Costo AS Costo, MovimentoPL.Prezzo AS Prezzo, PLD.Quantita, PLD.Quantita * MovimentoPL.Costo AS Valore, PLD.AzioneVendita, PLD.Dataddt, PLD.Numeroddt FROM " _
                                        & " PLD INNER JOIN Movimento AS MovimentoPL ON PLD.IDPLD = MovimentoPL.RigaDocumento" _
                                        & " INNER JOIN PLT ON PLD.IDPLT = PLT.IDPLT WHERE " _
                                        & " (MovimentoPL.TipoDocumento = 'PackingList') AND (MovimentoPL.IDNegozio = @IDNegozio) AND " _
                                        & "(PLT.Data >= CONVERT(datetime, @DataIni,105)) AND (PLT.Data <= CONVERT(datetime, @DataFine,105)) AND (PLT.IDNegozio = @IDNegozio)"

                    cmdD.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
                    cmdD.Parameters("@IDNegozio").Value = IDNegozio

                Else
                    ' This branch holds the same queries without any shop condition, used when no
                    ' shop is filtered (SERVER with the check box off).
                    If Manager.CFGManager.AbilitaStampeBarcode Then
                        cmdT.CommandText = " SELECT PLT.IDPLT, PLT.NumeroViaggio, PLT.IDNegozio, PLT.Fornitore, PLT.Data AS DataDDT, PLD.Numeroddt, " _
                                            & " SUM(PLD.Quantita) AS NumeroCapi, SUM( PLD.Costo) AS TotaleCosto, SUM( PLD.Prezzo) AS TotalePrezzo, PLT.FilePL, " _
                                            & "sum(CASE WHEN PLD.Stampati>PLD.Quantita THEN PLD.Quantita ELSE Stampati END) as Stampati " _
                                            & " FROM  PLT INNER JOIN " _
                                            & "   (SELECT PLD_1.IDPLT, sum(PLD_1.Quantita * MovimentoPL.Costo) AS Costo, sum(PLD_1.Quantita * MovimentoPL.Prezzo) AS Prezzo, sum(PLD_1.Quantita) as Quantita, PLD_1.Numeroddt, sum(coalesce(T.Qta,0)) as Stampati " _
                                            & " FROM PLD AS PLD_1 INNER JOIN Movimento AS MovimentoPL ON PLD_1.IDPLD = MovimentoPL.RigaDocumento  " _
                                            & " LEFT JOIN TrackPrint as T on PLD_1.IDPLD = T.IDRiga AND T.Origine = 'PL' " _
                                            & " WHERE  (MovimentoPL.TipoDocumento = 'PackingList') " _
                                            & " GROUP BY PLD_1.IDPLT, PLD_1.Numeroddt) AS PLD ON PLT.IDPLT = PLD.IDPLT " _
                                            & " WHERE (PLT.Data >= CONVERT(datetime, @DataIni,105)) AND (PLT.Data <= CONVERT(datetime, @DataFine,105))" _
                                            & " GROUP BY PLT.IDPLT, PLT.NumeroViaggio, PLT.IDNegozio, PLT.Fornitore, PLT.Data, PLD.Numeroddt, PLT.FilePL"
                    Else
                        cmdT.CommandText = "SELECT PLT.IDPLT, PLT.NumeroViaggio, PLT.IDNegozio, PLT.Fornitore, PLT.Data AS DataDDT, PLD.Numeroddt, SUM(PLD.Quantita) AS NumeroCapi, " _
                                            & "SUM( PLD.Costo) AS TotaleCosto, SUM( PLD.Prezzo) AS TotalePrezzo, PLT.FilePL FROM " _
                                            & " PLT INNER JOIN " _
                                            & " (SELECT PLD_1.IDPLT, PLD_1.Quantita * MovimentoPL.Costo AS Costo, PLD_1.Quantita * MovimentoPL.Prezzo AS Prezzo, PLD_1.Quantita, PLD_1.Numeroddt" _
                                            & " FROM PLD AS PLD_1 INNER JOIN" _
                                            & " Movimento AS MovimentoPL ON PLD_1.IDPLD = MovimentoPL.RigaDocumento" _
                                            & " WHERE  (MovimentoPL.TipoDocumento = 'PackingList')) AS PLD ON PLT.IDPLT = PLD.IDPLT" _
                                            & " WHERE (PLT.Data >= CONVERT(datetime, @DataIni,105)) AND (PLT.Data <= CONVERT(datetime, @DataFine,105))" _
                                            & " GROUP BY PLT.IDPLT, PLT.NumeroViaggio, PLT.IDNegozio, PLT.Fornitore, PLT.Data, PLD.Numeroddt, PLT.FilePL"
                    End If

                    ' This detail query uses the same date-only filter as the header query above,
                    ' so its rows match the headers of every shop.
                    cmdD.CommandText = "SELECT PLD.IDPLD, PLD.IDPLT, PLD.Gruppo, PLD.Reparto, PLD.Famiglia, PLD.IDArticolo, PLD.CodiceArticolo, PLD.Descrizione, PLD.Colore, PLD.Taglia, PLD.BarCode, " _
                                        & " MovimentoPL.Costo AS Costo, MovimentoPL.Prezzo AS Prezzo, PLD.Quantita, PLD.Quantita * MovimentoPL.Costo AS Valore, PLD.AzioneVendita, PLD.Dataddt, PLD.Numeroddt FROM " _
                                        & " PLD INNER JOIN Movimento AS MovimentoPL ON PLD.IDPLD = MovimentoPL.RigaDocumento" _
                                        & " INNER JOIN PLT ON PLD.IDPLT = PLT.IDPLT WHERE" _
                                        & " (MovimentoPL.TipoDocumento = 'PackingList') AND " _
                                        & "(PLT.Data >= CONVERT(datetime, @DataIni,105)) AND (PLT.Data <= CONVERT(datetime, @DataFine,105)) "

                End If

                ' Every query variant uses @DataIni and @DataFine, so these parameters are added
                ' after the branch. They are sent as text for the SQL CONVERT to parse.
                cmdT.Parameters.Add(MyCastDB.NuovoParametro("@DataIni", MyCastDB.tipiDati.Testo, 20))
                cmdT.Parameters("@DataIni").Value = strDataIni
                cmdT.Parameters.Add(MyCastDB.NuovoParametro("@DataFine", MyCastDB.tipiDati.Testo, 20))
                cmdT.Parameters("@DataFine").Value = strDataFine
                cmdD.Parameters.Add(MyCastDB.NuovoParametro("@DataIni", MyCastDB.tipiDati.Testo, 20))
                cmdD.Parameters("@DataIni").Value = strDataIni
                cmdD.Parameters.Add(MyCastDB.NuovoParametro("@DataFine", MyCastDB.tipiDati.Testo, 20))
                cmdD.Parameters("@DataFine").Value = strDataFine

                ' Both adapters run on this one opened connection, headers first, then details.
                ' The Finally disposes it even when a Fill throws; the outer Catch then logs the
                ' error and reports it.
                cnx = fendalia.common.SQLDatabase.getNewOpenConnection()

                Try

                    ' Both commands take the report timeout from configuration, because these
                    ' aggregate queries can run long over wide date ranges.
                    cmdT.CommandTimeout = Manager.CFGManager.RptTimeoutComandoSql
                    cmdT.Connection = cnx
                    DAT.Fill(DTT)

                    cmdD.CommandTimeout = Manager.CFGManager.RptTimeoutComandoSql
                    cmdD.Connection = cnx
                    DAD.Fill(DTD)

                    DS.Tables.Add(DTT)
                    DS.Tables.Add(DTD)
                    ' The relation links details to headers on IDPLT and is created with
                    ' createConstraints False, so no foreign-key constraint is added and a detail
                    ' row without a matching header does not make this call fail.
                    DS.Relations.Add(New System.Data.DataRelation("PLT_PLD", DTT.Columns("IDPLT"), DTD.Columns("IDPLT"), False))

                    Me.BindingSourcePLT.DataSource = DTT
                    Me.BindingSourcePLD.DataSource = DTD
                Finally
                    If Not cnx Is Nothing Then
                        cnx.Dispose()
                    End If
                End Try

                ' Grouping runs after binding, because RaggruppaPerNegozio decides from the grid's
                ' data rows and does nothing when there are none.
                RaggruppaPerNegozio()

                ' The filter is stored only after a successful load. If a query fails, the old
                ' values stay, so the next call with the same filter queries again.
                mIDNegozio = IDNegozio
                mDataIni = cmbDataIni.Value
                mDataFine = cmbDataFine.Value

            End If

            ' Stampati is shown only when barcode printing is enabled, the only case in which the
            ' header query returns that column.
            If Manager.CFGManager.AbilitaStampeBarcode Then
                gridArchivio.RootTable.Columns("Stampati").Visible = True
            Else
                gridArchivio.RootTable.Columns("Stampati").Visible = False
            End If

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            fendalia.common.MyLog.SystemError("viewArchPL", "Errore in VisualizzaArchivio", ex)
            frmMsgBox.MostraMessaggio("Errore in recupero archivio Packing List:" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            DTD = Nothing
            DTT = Nothing
            DAD = Nothing
            DAT = Nothing
            DS = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' The view manager raises LoadedObjectView with a view name, and this form reacts only to
    ''' names containing its own Name. The handler removes itself first, so grid configuration and
    ''' the first load run once. The first load is not forced, but it still queries because the
    ''' stored dates start at the Date default.
    ''' </summary>
    Private Sub VistaCaricata(ByVal Vista As String)
        If Vista.Contains(Me.Name) Then
            RemoveHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf Me.VistaCaricata
            ConfiguraGriglia()
            If Not Manager.CFGManager.AbilitaStampeBarcode Then
                Me.StampaBarcode.Enabled = Janus.Windows.UI.InheritableBoolean.False
                Me.StampaBarcode1.Visible = Janus.Windows.UI.InheritableBoolean.False
            End If

            VisualizzaArchivio(False)
        End If
    End Sub

    ''' <summary>
    ''' Applies configuration switches to the layout. When size and colour are disabled, their
    ''' child-table columns are hidden and the child table's groups and group-header totals are
    ''' cleared along with them. Season (AzioneVendita) and trip number columns follow their own
    ''' switches.
    ''' </summary>
    Private Sub ConfiguraGriglia()
        If Manager.CFGManager.DisabilitaTagliaColore Then
            Me.gridArchivio.RootTable.ChildTables(0).Columns("Taglia").Visible = False
            Me.gridArchivio.RootTable.ChildTables(0).Columns("Colore").Visible = False
            Me.gridArchivio.RootTable.ChildTables(0).GroupHeaderTotals.Clear()
            Me.gridArchivio.RootTable.ChildTables(0).Groups.Clear()
        End If

        Me.gridArchivio.RootTable.ChildTables(0).Columns("AzioneVendita").Visible = Not Manager.CFGManager.DisabilitaStagione

        Me.gridArchivio.RootTable.Columns("NumeroViaggio").Visible = Not Manager.CFGManager.DisabilitaNrViaggioPL
    End Sub

    ''' <summary>
    ''' The LoadedObjectView handler is attached first, so VistaCaricata can catch this view's load
    ''' notification. The optional grid columns are added next, before any data is bound.
    ''' </summary>
    Private Sub viewArchivioPackingList_Load(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles MyBase.Load

        AddHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf Me.VistaCaricata
        ImpostazioniPersonalizzateGriglia()

        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        ' The default range runs from one month back to now. AddMonths clamps to the month's
        ' length, so the 31st after a 30-day month becomes the 30th.
        Me.cmbDataIni.Value = Now.AddMonths(-1)
        Me.cmbDataFine.Value = Now
        CaricaNegozi()
        CaricaFornitori()
        caricaTaglieColori()

        ' SERVER can switch the shop filter on and off; the combo is enabled only while the box is
        ' checked, through checkNegozio_CheckedChanged.
        If Manager.CFGManager.IDNegozio.ToUpper() = "SERVER" Then
            Me.checkNegozio.Checked = False
            Me.checkNegozio.Enabled = True
            Me.cmbIDNegozio.Enabled = False
            Me.FiltraPerNegozio.Enabled = Janus.Windows.UI.InheritableBoolean.True
        Else
            ' Any other workstation shows its configured shop, checked and locked. VisualizzaDati
            ' forces that shop anyway.
            Me.cmbIDNegozio.Value = Manager.CFGManager.IDNegozio
            Me.checkNegozio.Checked = True
            Me.checkNegozio.Enabled = False
            Me.cmbIDNegozio.Enabled = False
            Me.FiltraPerNegozio.Enabled = Janus.Windows.UI.InheritableBoolean.False
        End If

        ' These are the same defaults ImpostaPaginaStampa applies, set here without showing the
        ' dialog, so the first print is landscape with 50 margins. Any error here is ignored and
        ' leaves the printer defaults.
        Try
            'Margine basso pagina
            Me.PageSetupDialog1.PageSettings.Margins.Bottom = 50

            'Margine alto pagina 
            Me.PageSetupDialog1.PageSettings.Margins.Top = 50

            'Margini sinistro e destro pagina
            Me.PageSetupDialog1.PageSettings.Margins.Left = 50
            Me.PageSetupDialog1.PageSettings.Margins.Right = 50

            Me.PageSetupDialog1.PageSettings.Landscape = True
        Catch ex As Exception

        End Try

        Me.cmbDataFine.Select()

    End Sub

    ''' <summary>
    ''' Applies font size and alternating row colours from preferences, then optionally adds Gruppo,
    ''' Reparto and Famiglia columns to the child table. Each has a drop-down of DesvarManager codes
    ''' (GRP, REP, FAM) showing Descrizione for Codice, with filtering and comparison by that text.
    ''' Any exception is swallowed, which can leave only some of these columns added.
    ''' </summary>
    Private Sub ImpostazioniPersonalizzateGriglia()
        Try
            Dim contPos As Integer

            contPos = 0

            Dim dVar As New fendalia.common.DesvarManager
            Me.gridArchivio.AlternatingColors = Manager.CFGManager.PreferenzePLRigheParieDispari
            Me.gridArchivio.RootTable.RowFormatStyle.FontSize = Manager.CFGManager.PreferenzePLDimensioniFont
            Me.gridArchivio.RootTable.ChildTables(0).RowFormatStyle.FontSize = Manager.CFGManager.PreferenzePLDimensioniFont

            Dim dropdown As GridEXDropDown

            If Manager.CFGManager.PreferenzeOrdiniPLVisualizzaGruppo Then
                Me.gridArchivio.RootTable.ChildTables(0).Columns.Add("Gruppo", Janus.Windows.GridEX.ColumnType.Text, Janus.Windows.GridEX.EditType.NoEdit)
                dropdown = Me.gridArchivio.DropDowns.Add("Gruppo")
                dropdown.SetDataBinding(dVar.leggi("GRP", ""), "")
                dropdown.DisplayMember = "Descrizione"
                dropdown.ValueMember = "Codice"
                Me.gridArchivio.RootTable.ChildTables(0).Columns("Gruppo").DropDown = Me.gridArchivio.DropDowns("Gruppo")
                Me.gridArchivio.RootTable.ChildTables(0).Columns("Gruppo").FilterEditType = Janus.Windows.GridEX.FilterEditType.DropDownList
                Me.gridArchivio.RootTable.ChildTables(0).Columns("Gruppo").CompareTarget = Janus.Windows.GridEX.ColumnCompareTarget.Text
                ' contPos packs the added columns at the front in a fixed order: all three go to
                ' positions 0, 1 and 2, while Reparto and Famiglia alone go to 0 and 1.
                Me.gridArchivio.RootTable.ChildTables(0).Columns("Gruppo").Position = contPos
                contPos += 1
            End If

            If Manager.CFGManager.PreferenzeOrdiniPLVisualizzaReparto Then
                Me.gridArchivio.RootTable.ChildTables(0).Columns.Add("Reparto", Janus.Windows.GridEX.ColumnType.Text, Janus.Windows.GridEX.EditType.NoEdit)
                dropdown = Me.gridArchivio.DropDowns.Add("Reparto")
                dropdown.SetDataBinding(dVar.leggi("REP", ""), "")
                dropdown.DisplayMember = "Descrizione"
                dropdown.ValueMember = "Codice"
                Me.gridArchivio.RootTable.ChildTables(0).Columns("Reparto").DropDown = Me.gridArchivio.DropDowns("Reparto")
                Me.gridArchivio.RootTable.ChildTables(0).Columns("Reparto").FilterEditType = Janus.Windows.GridEX.FilterEditType.DropDownList
                Me.gridArchivio.RootTable.ChildTables(0).Columns("Reparto").CompareTarget = Janus.Windows.GridEX.ColumnCompareTarget.Text
                Me.gridArchivio.RootTable.ChildTables(0).Columns("Reparto").Position = contPos
                contPos += 1
            End If

            If Manager.CFGManager.PreferenzeOrdiniPLVisualizzaFamiglia Then
                Me.gridArchivio.RootTable.ChildTables(0).Columns.Add("Famiglia", Janus.Windows.GridEX.ColumnType.Text, Janus.Windows.GridEX.EditType.NoEdit)
                dropdown = Me.gridArchivio.DropDowns.Add("Famiglia")
                dropdown.SetDataBinding(dVar.leggi("FAM", ""), "")
                dropdown.DisplayMember = "Descrizione"
                dropdown.ValueMember = "Codice"
                Me.gridArchivio.RootTable.ChildTables(0).Columns("Famiglia").DropDown = Me.gridArchivio.DropDowns("Famiglia")
                Me.gridArchivio.RootTable.ChildTables(0).Columns("Famiglia").FilterEditType = Janus.Windows.GridEX.FilterEditType.DropDownList
                Me.gridArchivio.RootTable.ChildTables(0).Columns("Famiglia").CompareTarget = Janus.Windows.GridEX.ColumnCompareTarget.Text
                Me.gridArchivio.RootTable.ChildTables(0).Columns("Famiglia").Position = contPos
                contPos += 1
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Unchecking clears the combo selection, so VisualizzaArchivio then falls back to all shops.
    ''' This handler does not reload; the next filter event or command does.
    ''' </summary>
    Private Sub checkNegozio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkNegozio.CheckedChanged
        Me.cmbIDNegozio.Enabled = Me.checkNegozio.Checked
        If Me.checkNegozio.Checked Then
            Me.cmbIDNegozio.Select()
        Else
            Me.cmbIDNegozio.SelectedIndex = -1
        End If
    End Sub

#End Region

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

    End Sub

#Region "Gestione dei comandi"

    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        Esci()
    End Sub

    ''' <summary>
    ''' Uscita dalla finestra di archivio Packing List
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Esci()
        ' Closing goes through the view manager, which unloads the current view rather than this
        ' control closing itself.
        frmDorvoRio.objCurrentView.UnloadObjectView()
    End Sub

    ''' <summary>
    ''' Dispatch by command key, each branch ending the handler. ApplicaFiltro reloads only if the
    ''' filter changed, while Visualizza forces a fresh query. FiltraPerNegozio toggles the check
    ''' box, which runs its CheckedChanged handler.
    ''' </summary>
    Private Sub cmdViewManager_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick

        Dim key As String = e.Command.Key
        'Cancella il record selezionato dall'archivio
        If key = "Cancella" Then
            CancellaPackingList()
            Exit Sub
        End If

        If key = "Stampa" Then
            StampaArchivio()
            Exit Sub
        End If

        If key = "ImpostaPagina" Then
            ImpostaPaginaStampa()
            Exit Sub
        End If

        'F5 Aggiorna -Applica il filtro vista
        If key = "ApplicaFiltro" Then
            VisualizzaArchivio()
            Exit Sub
        End If

        'F7 
        If key = "FiltraPerNegozio" Then
            Me.checkNegozio.Checked = Not Me.checkNegozio.Checked
            Exit Sub
        End If


        'Ricerca dati
        If key = "Visualizza" Then
            VisualizzaArchivio(True)
            Exit Sub
        End If

        'Chiude la pagina
        If key = "Esci" Then
            Esci()
            Exit Sub
        End If

        If key = "StampaBarcode" Then
            StampaBarcodePL()
        End If

        If key = "Esporta" Then
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Resolves the header row from the selection: a root record is used as it is, and a detail row
    ''' leads to its parent header. Group rows or no selection only show a message. The percentage
    ''' prompt comes before the selection checks.
    ''' </summary>
    Private Sub StampaBarcodePL()
        If Not Me.gridArchivio.GetRow Is Nothing Then
            Dim percentuale As Boolean = Functions.ChiediPercentualeDaAggiungere()

            Dim rowRecord As Janus.Windows.GridEX.GridEXRow = Nothing
            If Me.gridArchivio.GetRow.Table Is Me.gridArchivio.RootTable Then
                If Me.gridArchivio.GetRow.RowType = RowType.Record Then
                    rowRecord = Me.gridArchivio.GetRow
                Else
                    frmMsgBox.MostraMessaggio("Nessuna Packing List selezionata.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    Exit Sub
                End If
            ElseIf Me.gridArchivio.GetRow.Table Is Me.gridArchivio.RootTable.ChildTables(0) Then
                ' A child row's Parent is the packing list header record it belongs to, so
                ' selecting any line works like selecting its packing list.
                rowRecord = Me.gridArchivio.GetRow.Parent
            Else
                frmMsgBox.MostraMessaggio("Nessuna Packing List selezionata.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Exit Sub
            End If

            Try
                ' The Yes/No answer does not cancel the printing: both branches call
                ' PLManager.StampaBarcodePL, and the answer only picks its third Boolean argument,
                ' True for Yes. No is the default button.
                If frmMsgBox.MostraMessaggio("Vuoi Stampare le etichette per la Packing List " & vbCrLf _
                                     & "n. DTT " & rowRecord.Cells("Numeroddt").Value.ToString & " del " & CType(rowRecord.Cells("Dataddt").Value, DateTime) _
                                                & vbCrLf & " e n. Viaggio " & rowRecord.Cells("NumeroViaggio").Value.ToString _
                                                & " per il negozio " & rowRecord.Cells("IDNegozio").Value.ToString() _
                                                & "-" & rowRecord.Cells("Negozio").Value.ToString() _
                                                 & " ?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                    Manager.PLManager.StampaBarcodePL(CInt(rowRecord.Cells("IDPLT").Value.ToString), rowRecord.Cells("Numeroddt").Value.ToString, True, CType(rowRecord.Cells("IDNegozio").Value, String), CObj(CType(rowRecord.Cells("Dataddt").Value, Date)))
                Else
                    Manager.PLManager.StampaBarcodePL(CInt(rowRecord.Cells("IDPLT").Value.ToString), rowRecord.Cells("Numeroddt").Value.ToString, False, CType(rowRecord.Cells("IDNegozio").Value, String), CObj(CType(rowRecord.Cells("Dataddt").Value, Date)))
                End If
            Catch ex As Exception
                fendalia.common.MyLog.SystemError("viewArchPL", "Errore nella stampa etichette da PackingList", ex)
                frmMsgBox.MostraMessaggio("Errore nella stampa etichette da PackingList", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Finally
                Me.Cursor = Cursors.Default
            End Try
        Else
            frmMsgBox.MostraMessaggio("Nessuna Packing List selezionata.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Cancella la Packing List
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CancellaPackingList()

        ' Uses the same header-row selection rules as StampaBarcodePL: a root record is used as it
        ' is, and a detail row leads to its parent header.
        If Not Me.gridArchivio.GetRow Is Nothing Then
            Dim rowRecord As Janus.Windows.GridEX.GridEXRow = Nothing

            If Me.gridArchivio.GetRow.Table Is Me.gridArchivio.RootTable Then
                If Me.gridArchivio.GetRow.RowType = RowType.Record Then
                    rowRecord = Me.gridArchivio.GetRow
                Else
                    frmMsgBox.MostraMessaggio("Nessuna Packing List selezionata.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    Exit Sub
                End If
            ElseIf Me.gridArchivio.GetRow.Table Is Me.gridArchivio.RootTable.ChildTables(0) Then
                rowRecord = Me.gridArchivio.GetRow.Parent
            Else
                frmMsgBox.MostraMessaggio("Nessuna Packing List selezionata.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Exit Sub
            End If
            Dim plm As Manager.PL
            Try
                ' The confirmation defaults to No. The shop name comes from the cell's Text, the
                ' drop-down's display value, rather than its stored Value.
                If frmMsgBox.MostraMessaggio("Vuoi veramente cancellare la Packing List " & vbCrLf _
                                             & "n. DTT " & rowRecord.Cells("Numeroddt").Value.ToString & " del " & CType(rowRecord.Cells("Dataddt").Value, DateTime) _
                                                & vbCrLf & " e n. Viaggio " & rowRecord.Cells("NumeroViaggio").Value.ToString _
                                                & vbCrLf & "per il negozio '" & rowRecord.Cells("IDNegozio").Value.ToString() _
                                                    & "-" & CType(rowRecord.Cells("Negozio").Text, String) _
                                                & "' ?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                    Me.Cursor = Cursors.WaitCursor
                    ' DoEvents lets the wait cursor and the closed dialog repaint before the
                    ' delete call blocks the UI thread.
                    Application.DoEvents()
                    plm = Nothing
                    ' The PL object is built from the header's supplier, trip number, DDT date and
                    ' shop, and then deletes by IDPLT.
                    plm = New Manager.PL(rowRecord.Cells("Fornitore").Value.ToString, rowRecord.Cells("NumeroViaggio").Value.ToString, CType(rowRecord.Cells("Dataddt").Value, Date), rowRecord.Cells("IDNegozio").Value.ToString)
                    plm.CancellaPL(CType(rowRecord.Cells("IDPLT").Value, Int32))
                    plm = Nothing
                    ' The reload is forced, because the filter is unchanged and VisualizzaDati
                    ' would otherwise keep the deleted packing list on screen.
                    VisualizzaArchivio(True)
                    Me.Cursor = Cursors.Default
                End If
            Catch ex As Exception
                fendalia.common.MyLog.SystemError("viewArchPL", "Errore in cancellazione PackingList", ex)
                frmMsgBox.MostraMessaggio("Errore in cancellazione PackingList:" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Finally
                Me.Cursor = Cursors.Default
            End Try
        Else
            frmMsgBox.MostraMessaggio("Nessuna Packing List selezionata.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End If

    End Sub

#End Region


    ''' <summary>
    ''' Visualizza l'archivio in base ai parametri
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub VisualizzaArchivio(Optional ByVal forzaRefresh As Boolean = False)
        ' The shop combo's Value is used only when the box is checked and an item is selected;
        ' otherwise "" asks for every shop, which VisualizzaDati overrides on non-SERVER
        ' workstations.
        If Me.checkNegozio.Checked _
               AndAlso Not Me.cmbIDNegozio.SelectedItem Is Nothing Then

            VisualizzaDati(Me.cmbIDNegozio.Value.ToString, forzaRefresh)
        Else
            VisualizzaDati("", forzaRefresh)
        End If
    End Sub

#Region "Cambiamento filtri"

#Region "Negozio"
    Private Sub cmbIDNegozio_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbIDNegozio.CloseUp
        ' This reload is not forced, so closing the combo on the same shop does nothing.
        VisualizzaArchivio()
    End Sub

    Private Sub cmbIDNegozio_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbIDNegozio.LostFocus
        ' If the combo loses focus with no shop chosen, the check box is cleared, so the UI agrees
        ' with the all-shops filter VisualizzaArchivio will use.
        If Me.cmbIDNegozio.SelectedIndex = -1 Then
            Me.checkNegozio.Checked = False
        End If
    End Sub
#End Region

#Region "Stampa"
    '
    ' Comandi di stampa
    '
    Private Sub btnStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStampa.Click
        StampaArchivio()
    End Sub

    Private Sub btnImpostaStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImpostaStampa.Click
        ImpostaPaginaStampa()
    End Sub

    ''' <summary>
    ''' Gestore dell'evento di stampa pagina
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub GridEXPrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles GridEXPrintDocument1.PrintPage
        'Stampa il numero di pagina nel piè di pagina
        If Me.GridEXPrintDocument1.FooterDistance >= 10 Then
            ' Runs for each printed page. The page number is written only when the footer distance
            ' is at least 10, that is a bottom margin of 20 or more.
            Me.GridEXPrintDocument1.PageFooterCenter = "Pagina " & Me.GridEXPrintDocument1.Page.ToString
        End If

    End Sub


#End Region

    Private Sub RaggruppaPerNegozio()
        Dim estistegruppo As Boolean
        ' Nothing changes when the grid has no data rows. SERVER adds a grouping on the Negozio
        ' column if it is not already present, so each shop's packing lists sit under its own
        ' group. Other workstations remove that grouping.
        If Me.gridArchivio.GetDataRows.Count > 0 Then
            If Manager.CFGManager.IDNegozio.ToUpper() = "SERVER" Then
                estistegruppo = False
                Dim group As Janus.Windows.GridEX.GridEXGroup
                For Each group In Me.gridArchivio.RootTable.Groups
                    If group.Column.Key = "Negozio" Then
                        estistegruppo = True
                        Exit For
                    End If
                Next
                If Not estistegruppo Then
                    Me.gridArchivio.RootTable.Groups.Add(New Janus.Windows.GridEX.GridEXGroup(Me.gridArchivio.RootTable.Columns("Negozio")))
                End If
            Else
                Dim group As Janus.Windows.GridEX.GridEXGroup
                For Each group In Me.gridArchivio.RootTable.Groups
                    If group.Column.Key = "Negozio" Then

                        Me.gridArchivio.RootTable.Groups.Remove(group)
                        ' Exit For right after Remove stops the For Each from continuing over the
                        ' Groups collection it has just changed.
                        Exit For
                    End If
                Next

            End If

            ' With all shops shown, both records and groups start collapsed. With a single shop,
            ' groups are expanded but records stay collapsed. Row = 0 then moves the cursor to the
            ' first row.
            If Not Me.checkNegozio.Checked OrElse Me.cmbIDNegozio.SelectedItem Is Nothing Then
                Me.gridArchivio.CollapseRecords()
                Me.gridArchivio.CollapseGroups()
                Me.gridArchivio.Row = 0
            Else
                Me.gridArchivio.CollapseRecords()
                Me.gridArchivio.ExpandGroups()
                Me.gridArchivio.Row = 0
            End If
        End If
    End Sub

#End Region

#Region "Cambiamento data"
    Private Sub btnVisualizza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVisualizza.Click
        ' The button always forces a new query, even when the filter is unchanged.
        VisualizzaArchivio(True)
    End Sub

    Private Sub cmbDataIni_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDataIni.CloseUp
        Me.Refresh()

        ' Moving the start past the end drags the end along: a start on day 20 with the end on day
        ' 10 sets the end to day 20. Refresh first repaints the form after the drop-down closes.
        If Me.cmbDataFine.Value < Me.cmbDataIni.Value Then Me.cmbDataFine.Value = Me.cmbDataIni.Value
        VisualizzaArchivio()
    End Sub

    Private Sub cmbDataIni_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbDataIni.KeyUp
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            ' CloseUp, KeyUp and Validated can all fire for one edit. The filter check in
            ' VisualizzaDati turns the repeated calls into no-ops.
            If Me.cmbDataFine.Value < Me.cmbDataIni.Value Then Me.cmbDataFine.Value = Me.cmbDataIni.Value
            VisualizzaArchivio()
        End If
    End Sub

    Private Sub cmbDataIni_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDataIni.Validated
        If Me.cmbDataFine.Value < Me.cmbDataIni.Value Then Me.cmbDataFine.Value = Me.cmbDataIni.Value
        VisualizzaArchivio()
    End Sub


    Private Sub cmbDataFine_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDataFine.CloseUp
        Me.Refresh()
        ' Here the end date leads: an end earlier than the start pulls the start back to it, so
        ' start ≤ end always holds before reloading.
        If Me.cmbDataFine.Value < Me.cmbDataIni.Value Then Me.cmbDataIni.Value = Me.cmbDataFine.Value
        VisualizzaArchivio()
    End Sub

    Private Sub cmbDataFine_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbDataFine.KeyUp
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If Me.cmbDataFine.Value < Me.cmbDataIni.Value Then Me.cmbDataIni.Value = Me.cmbDataFine.Value
            VisualizzaArchivio()
        End If
    End Sub

    Private Sub cmbDataFine_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDataFine.Validated
        If Me.cmbDataFine.Value < Me.cmbDataIni.Value Then Me.cmbDataIni.Value = Me.cmbDataFine.Value
        VisualizzaArchivio()
    End Sub

#End Region

    Private Sub btnCollapse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCollapse.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' Records and groups are both collapsed, leaving only the top-level rows.
        Me.gridArchivio.CollapseRecords()
        Me.gridArchivio.CollapseGroups()
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub btnExpand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpand.Click
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' Groups and records are both expanded, so every detail line becomes visible.
        Me.gridArchivio.ExpandGroups()
        Me.gridArchivio.ExpandRecords()
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub Esporta()
        Try
            Dim dlg As System.Windows.Forms.SaveFileDialog
            Dim stream As System.IO.FileStream = Nothing

            dlg = New System.Windows.Forms.SaveFileDialog
            ' FileMode.Create below overwrites an existing file of the same name. When the dialog
            ' is cancelled, stream stays Nothing and nothing is exported.
            dlg.Filter = "Cartella di lavoro di Excel 97-2003 (*.xls)|*.xls|Tutti i files (*.*)|*.*"
            dlg.FilterIndex = 0
            dlg.DefaultExt = "xls"
            dlg.AddExtension = True
            dlg.RestoreDirectory = True
            dlg.Title = "File di esportazione dei dati di archivio PackingList"

            If dlg.ShowDialog() = Windows.Forms.DialogResult.OK AndAlso Not dlg.FileName Is Nothing Then
                stream = New System.IO.FileStream(dlg.FileName, IO.FileMode.Create)
            End If


            Me.Refresh()

            If Not stream Is Nothing Then
                Try
                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                    Me.GridEXExporter1.GridEX = Me.gridArchivio
                    ' Child tables and collapsed rows are included, so the file holds every
                    ' packing list line whatever is expanded on screen, with headers and
                    ' formatting.
                    Me.GridEXExporter1.IncludeChildTables = True
                    Me.GridEXExporter1.IncludeCollapsedRows = True
                    Me.GridEXExporter1.IncludeFormatStyle = True
                    Me.GridEXExporter1.IncludeHeaders = True
                    Me.GridEXExporter1.Export(stream)
                Catch exEx As Exception
                    ' The exception is re-thrown after the Finally disposes the stream, and the
                    ' outer Catch turns it into the error message.
                    Throw exEx
                Finally
                    stream.Dispose()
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
        ' Runs the export to an .xls file chosen by the user.
        Esporta()
    End Sub
End Class
