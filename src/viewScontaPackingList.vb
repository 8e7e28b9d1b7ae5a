' Shows packing-list movement rows read from the database in a hierarchical grid, filtered by date
' range, store, trip, DDT and order number, and lets the user apply a percentage discount to the
' checked rows. On Load the form subscribes VistaCaricata to the main form's view-loaded event;
' that handler fills the grid dropdowns, sets up the store filter, configures the grid and runs
' the first search. Every filter control ends in VisualizzaArchivio, which picks the store and
' calls VisualizzaDati. VisualizzaDati rebuilds the query and refills the grid only when forced or
' when the store or dates differ from the last successful load kept in the m-fields. The discount
' button updates the selected movements through PLManager and then forces a reload.
Imports DorvoRio.fendalia.log4net
Imports DorvoRio.fendalia.common
Public Class viewScontaPackingList

#Region "Proprieta"
    ''' <summary>
    ''' Start date of the last successful load, compared in VisualizzaDati to decide whether to
    ''' re-query; it begins as the default Date value, so the first call always reloads.
    ''' </summary>
    Private mDataIni As Date
    ''' <summary>
    ''' End date of the last successful load, used with mDataIni and mIDNegozio as the cache key;
    ''' the trip, DDT and order text boxes are not part of this key, so changing only those reloads
    ''' just when the call is forced.
    ''' </summary>
    Private mDataFine As Date
    ''' <summary>
    ''' Store code of the last successful load; an empty string stands for the all-stores query.
    ''' </summary>
    Private mIDNegozio As String = ""

#End Region
    ''' <summary>
    ''' Carica le informazioni per il filtro sui negozi da popolare la combo dei negozi
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaNegozi()
        ' Fetches the store list once and reuses the same list for the filter combo and the two
        ' grid dropdowns.
        Dim mng As New Manager.NegoziManager
        Dim elenco As List(Of Manager.NegoziManager.Negozio)

        ' The returned list is both the combo data source and the lookup for grid cells, so its
        ' items must expose IDNegozio and Descrizione, used when printing the header.
        elenco = mng.ListaNegozi(False, False)

        ' -Carico le descrizioni dei negozi 
        cmbIDNegozio.Clear()
        ' Clear runs before rebinding so a repeated call does not keep stale entries.
        cmbIDNegozio.DataSource = elenco

        ' -Carico le descrizioni dei negozi nella tabella
        Me.gridArchivio.DropDowns("Negozio").SetDataBinding(elenco, "Negozio")
        ' Both dropdowns bind the same list, each to a different display member, so store code and
        ' city resolve from one source.
        Me.gridArchivio.DropDowns("CittaNegozio").SetDataBinding(elenco, "CittaNegozio")

        ' Only local references are dropped; the bindings above keep the list alive.
        elenco = Nothing
        mng = Nothing
    End Sub

    ''' <summary>
    ''' Binds the size and colour lookup lists, read by their descriptor keys, to the grid dropdowns
    ''' of the same names.
    ''' </summary>
    Private Sub caricaTaglieColori()
        ' DesMng.leggi is called once per key, so each dropdown gets its own list.
        Dim DesMng As New fendalia.common.DesvarManager

        ' The dropdown names must match those defined in the grid layout, or the lookup fails.
        Me.gridArchivio.DropDowns("Taglie").SetDataBinding(DesMng.leggi("TAGLIA", ""), "Taglia")
        Me.gridArchivio.DropDowns("Colori").SetDataBinding(DesMng.leggi("COLORE", ""), "Colore")

        ' No error handling here, so a failed read propagates to VistaCaricata.
        DesMng = Nothing
    End Sub

    ''' <summary>
    ''' Carica le informazioni per il filtro sui Fornitori
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaFornitori()
        ' Loads only clients of type Fornitore and binds them to the supplier dropdown of the
        ' grid.
        Dim mng As New Manager.ClientiManager
        Dim elenco As List(Of Manager.ClientiManager.Cliente)

        Try
            ' Any failure is logged and swallowed, leaving the supplier dropdown unbound while the
            ' rest of the view still loads.
            elenco = mng.leggiClienti(Manager.ClientiManager.TipoCliente.Fornitore)

            Me.gridArchivio.DropDowns("Fornitore").SetDataBinding(elenco, "Fornitore")

        Catch ex As Exception
            ' Logs under the "viewArchPL" tag, the same one used by VisualizzaDati.
            fendalia.common.MyLog.SystemError("viewArchPL", "Errore nel caricamento dei fornitori", ex)
        Finally
            ' Locals are released whether or not the load succeeded.
            elenco = Nothing
            mng = Nothing
        End Try
    End Sub

#Region "Stampa"

    ''' <summary>
    ''' Stampa l'archivio Packing List
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub StampaArchivio()
        ' Prints whatever the grid currently shows, including its grouping and expansion, through
        ' the preview dialog.
        Me.Cursor = Cursors.WaitCursor
        ' Carico la griglia nel GridExPrintDoc
        Me.GridEXPrintDocument1.GridEX = Me.gridArchivio
        ' Imposto il nome del documento di stampa
        Me.GridEXPrintDocument1.DocumentName = "Stampa Packing List"
        ' Cell backgrounds are left out of the print.
        Me.GridEXPrintDocument1.PrintCellBackground = False
        ' Imposto le impostazioni eseguite con il SetupPagine
        Me.GridEXPrintDocument1.DefaultPageSettings = Me.PageSetupDialog1.PageSettings
        ' Header and footer distances are half the page margins, integer-divided; margins are in
        ' hundredths of an inch, so the default 50 gives 25.
        Me.GridEXPrintDocument1.HeaderDistance = Me.PageSetupDialog1.PageSettings.Margins.Top \ 2
        ' The footer distance also controls whether PrintPage writes the page number.
        Me.GridEXPrintDocument1.FooterDistance = Me.PageSetupDialog1.PageSettings.Margins.Bottom \ 2
        ' A header is written only when there is room: a top margin of 20 or more gives a distance
        ' of at least 10; with a margin of 18 the distance is 9 and the header stays empty.
        If Me.GridEXPrintDocument1.HeaderDistance >= 10 Then
            ' The store code and description go into the title only when the store filter is on
            ' and a store is selected, matching how VisualizzaArchivio chooses the store.
            If Me.checkNegozio.Checked AndAlso Me.cmbIDNegozio.SelectedItem IsNot Nothing Then
                Me.GridEXPrintDocument1.PageHeaderCenter = "Stampa Packing List negozio " & _
                                                           CType(Me.cmbIDNegozio.SelectedItem, Manager.NegoziManager.Negozio).IDNegozio & " - " & _
                                                           CType(Me.cmbIDNegozio.SelectedItem, Manager.NegoziManager.Negozio).Descrizione
            Else
                ' Without a selected store the title is generic even if the data came from the
                ' configured store.
                Me.GridEXPrintDocument1.PageHeaderCenter = "Stampa Packing List"
            End If
            ' The date range comes from the picker values, not from the dates of the last load, so
            ' edits that were not yet loaded still show here.
            Me.GridEXPrintDocument1.PageHeaderCenter = Me.GridEXPrintDocument1.PageHeaderCenter & " dal " & Me.cmbDataIni.Value.ToLongDateString & " al " & Me.cmbDataFine.Value.ToLongDateString
        End If
        ' Imposto larghezza, altezza, inizio e stato del PrintPreviewDialog1
        Me.PrintPreviewDialog1.Width = frmDorvoRio.Width
        ' The preview takes the size and position of the main form so it covers it exactly.
        Me.PrintPreviewDialog1.Height = frmDorvoRio.Height
        ' Top and Left are copied together with the size so the preview lands over the main form.
        Me.PrintPreviewDialog1.Top = frmDorvoRio.Top
        Me.PrintPreviewDialog1.Left = frmDorvoRio.Left
        ' Modal call; the cursor is restored only after the preview closes.
        Me.PrintPreviewDialog1.ShowDialog(frmDorvoRio)
        ' Not inside a Finally, so an exception while printing leaves the wait cursor set.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Resets margins to 50 and landscape every time before showing the dialog, so settings the
    ''' user chose earlier are overwritten when it reopens.
    ''' </summary>
    Private Sub ImpostaPaginaStampa()
        ' A bottom margin of 50 gives a footer distance of 25, which enables the page number in
        ' PrintPage.
        Me.PageSetupDialog1.PageSettings.Margins.Bottom = 50
        Me.PageSetupDialog1.PageSettings.Margins.Top = 50
        Me.PageSetupDialog1.PageSettings.Margins.Left = 50
        Me.PageSetupDialog1.PageSettings.Margins.Right = 50
        Me.PageSetupDialog1.PageSettings.Landscape = True
        ' The chosen PageSettings are read later by StampaArchivio, so changes here apply to the
        ' next print.
        Me.PageSetupDialog1.ShowDialog(frmDorvoRio)
    End Sub

#End Region

#Region "Popolamento Dati"

    ''' <summary>
    ''' Carica le informazioni secondo le opzioni impostate
    ''' </summary>
    ''' <param name="IDNegozio">Codice del Negozio</param>
    ''' <remarks></remarks>
    Private Sub VisualizzaDati(Optional ByVal IDNegozio As String = "", Optional ByVal forzaRicarico As Boolean = False)

        ' One command object serves both query variants; its parameters are added below only for
        ' the filters that are filled in.
        Dim sqlCmd As Data.Common.DbCommand = MyCastDB.NuovoCommand
        'definisco i dataadapter che mi servono a popolare i dataset
        Dim NeweWritOff1DataAdapter As Data.Common.DbDataAdapter

        'definisco le tabelle virtuali
        Dim dtNeweWritOff1Table As New Data.DataTable("PLT")

        ' The adapter wraps the same command, so setting its connection later also drives Fill.
        NeweWritOff1DataAdapter = MyCastDB.NuovoDataAdapter(sqlCmd)
        ' Dsr only holds the filled table for the duration of the call.
        Dim Dsr As New DataSet

        ' Dates are written as day-month-year to match SQL Server style 105 (dd-mm-yyyy); a Day of
        ' 5 and Month of 3 gives "5-3-" followed by the year.
        Dim sDataIni As String = CStr(Me.cmbDataIni.Value.Day & "-" & Me.cmbDataIni.Value.Month & "-" & Me.cmbDataIni.Value.Year)
        ' The end date gets 23:59:59 so packing lists from the whole last day are included.
        Dim sDataFine As String = CStr(Me.cmbDataFine.Value.Day & "-" & Me.cmbDataFine.Value.Month & "-" & Me.cmbDataFine.Value.Year & " 23:59:59")

        '-Elenco con la distribuzione per negozio
        Dim PLMng As New Manager.PLManager
        Dim MySetting As New fendalia.common.GesCfgParam
        ' Receives the other part of each split key; only the width values are used here.
        Dim num_p As Integer
        ' Default zero-padding width for trip numbers, kept when the setting cannot be read.
        Dim numv As Integer = 4
        ' Default zero-padding width for DDT numbers, kept when the setting cannot be read.
        Dim numd As Integer = 7

        Try
            ' Reads the configured widths from the PLManager keys, split on the first separator
            ' character; any failure is ignored and the defaults of 4 and 7 stay.
            MySetting.SplitKeyForString(PLMng.NUMVIAGGIO, PLMng.SEPARATORE(0), num_p, numv)
            MySetting.SplitKeyForString(PLMng.NUMDDT, PLMng.SEPARATORE(0), num_p, numd)
        Catch ex As Exception

        End Try

        Try
            ' The wait cursor is reset both on success and in the Catch below.
            Cursor.Current = Cursors.WaitCursor

            'Verifico se il carico deve essere da un particolare negozio
            If Manager.CFGManager.IDNegozio.ToUpper <> "SERVER" Then

                ' On a store installation the configured store replaces whatever the caller
                ' passed, so such an install only ever queries its own rows; only a "SERVER"
                ' configuration can use the combo or see all stores.
                IDNegozio = Manager.CFGManager.IDNegozio
            End If

            ' Ricarico le informazioni se la lista non è popolata oppure se i criteri di ricerca sono diversi da quelli attuale
            If forzaRicarico OrElse _
               mIDNegozio <> IDNegozio OrElse _
               mDataIni <> Me.cmbDataIni.Value OrElse _
               mDataFine <> Me.cmbDataFine.Value Then


                ' -Cancello la griglia
                Me.BindingSourcePL.DataSource = Nothing
                '-Ricarico le packing list
                If Not IDNegozio.ToUpper = "" Then

                    ' Joins each movement to its packing-list head (PLT) and detail row (PLD),
                    ' then right-joins the orders aggregated per article so rows without a
                    ' matching order still appear. NumOrd then shows the PLD order number wrapped
                    ' in asterisks. Sconto is PLD.Sconto when set, otherwise 100 minus cost over
                    ' list cost times 100: a PLD cost of 50 and movement cost of 40 give 100 -
                    ' 0.8*100 = 20. ScontoMedioRiga is quantity-weighted: discounts 10 on 2 pieces
                    ' and 20 on 1 piece give 40/3 = 13.33.
                    sqlCmd.CommandText = "SELECT PLT.IDPLT, PLT.IDNegozio, 'Viaggio ' + PLT.NumeroViaggio as NumeroViaggio, PLT.Fornitore," & _
                                         " PLD.Dataddt, 'DDT ' + PLD.Numeroddt AS Numeroddt,PLD.IDPLD, PLD.CodiceArticolo, PLD.Taglia, PLD.Colore," & _
                                         " PLD.Descrizione, PLD.AzioneVendita, Movimento.Quantita," & _
                                         " convert(decimal(18,2), ISNULL(PLD.Sconto, 100-(Movimento.Costo/ISNULL(PLD.Costo,Movimento.Costo))*100)) AS Sconto," & _
                                         "ISNULL(PLD.Costo,Movimento.Costo) AS CostoArticolo, Movimento.Costo, Movimento.rptDisponibilitaCostoImponibile, Movimento.IDMovimento, ISNULL(Ordine.NumOrd, '*' + PLD.NumeroOrdine + '*') AS NumOrd, Ordine.DataOrd," & _
                                         " Ordine.ScontoOrdine, Ordine.QtaOrd, Ordine.ScontoMedioRiga" & _
                                         " FROM  (SELECT  OrdineT.Fornitore, OrdineT.Anno, OrdineT.Azione, OrdineT.Stagione, OrdineT.NumOrd, OrdineT" & _
                                         ".DataOrd, OrdineT.IDNegozio, OrdineT.Marchio, OrdineT.Collezione, OrdineT.ScontoOrdine, OrdineD.IDArticolo, SUM(OrdineD.Quantita) AS QtaOrd," & _
                                         " SUM(OrdineD.Sconto * OrdineD.Quantita) / SUM(OrdineD.Quantita) AS ScontoMedioRiga" & _
                                         " FROM OrdineT INNER JOIN OrdineD ON OrdineT.IDOrdineT = OrdineD.IDOrdineT" & _
                                         " GROUP BY OrdineT.Fornitore, OrdineT.Anno, OrdineT.Azione, OrdineT.Stagione, OrdineT.NumOrd, OrdineT" & _
                                         ".DataOrd, OrdineT.IDNegozio,  OrdineT.Marchio, OrdineT.Collezione, OrdineT.ScontoOrdine, OrdineD.IDArticolo) AS Ordine RIGHT OUTER JOIN" & _
                                         " Movimento INNER JOIN" & _
                                         " PLT ON Movimento.IDNegozio = PLT.IDNegozio AND Movimento.CodiceDocumento = PLT.IDPLT INNER JOIN" & _
                                         " PLD ON Movimento.CodiceDocumento = PLD.IDPLT AND Movimento.IDArticolo = PLD.IDArticolo AND Movimento.RigaDocumento = PLD.IDPLD ON " & _
                                         " Ordine.IDArticolo = PLD.IDArticolo AND Ordine.NumOrd = PLD.NumeroOrdine AND Ordine.Stagione = PLD.Stagione AND Ordine.Azione = " & _
                                         "SUBSTRING(PLD.AzioneVendita,1,LEN(Ordine.Azione)) AND Ordine.Collezione = PLD.Collezione AND Ordine.Marchio = PLD.Marchio AND Ordine.Anno = PLD.Anno AND " & _
                                         "Ordine.Fornitore = PLT.Fornitore AND Ordine.IDNegozio = PLT.IDNegozio" & _
                                         " WHERE (Movimento.TipoDocumento = '" & CStr(Manager.PLManager.TipoDocumento) & "')" & _
                                         " AND (PLT.Data >= CONVERT(datetime, '" & sDataIni & "',105))" & _
                                         " AND (PLT.Data <= CONVERT(datetime, '" & sDataFine & "',105))" & _
                                         " AND (PLT.IDNegozio = @IDNegozio)" & _
                                         IIf(Me.txtViaggio.Text = String.Empty, "", " AND PLT.NumeroViaggio=@NumeroViaggio") & _
                                                     IIf(Me.txtNumeroDocumento.Text = String.Empty, "", " AND PLD.Numeroddt=@Numeroddt") & _
                                                     IIf(Me.txtNumeroOrdine.Text = String.Empty, "", " AND (PLD.NumeroOrdine=@NumeroOrdine OR PLD.NumeroOrdine=@NumeroOrdineAst)")

                    ' Only this branch filters by store, with a text parameter of length 10.
                    sqlCmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
                    ' The value is the possibly overridden IDNegozio, which is also what gets
                    ' cached as mIDNegozio.
                    sqlCmd.Parameters("@IDNegozio").Value = IDNegozio


                Else

                    ' Same query as the store branch but without the store condition, so rows from
                    ' all stores come back. The Azione match compares the order action with the
                    ' leading characters of AzioneVendita of the same length. The optional
                    ' conditions here must stay in step with the parameter blocks below, since
                    ' each placeholder is added only when its text box is not empty.
                    sqlCmd.CommandText = "SELECT PLT.IDPLT, PLT.IDNegozio, 'Viaggio ' + PLT.NumeroViaggio as NumeroViaggio, PLT.Fornitore," & _
                                         " PLD.Dataddt, 'DDT ' + PLD.Numeroddt AS Numeroddt, PLD.IDPLD, PLD.CodiceArticolo, PLD.Taglia, PLD.Colore," & _
                                         " PLD.Descrizione, PLD.AzioneVendita, Movimento.Quantita," & _
                                         " convert(decimal(18,2), ISNULL(PLD.Sconto, 100-(Movimento.Costo/ISNULL(PLD.Costo,Movimento.Costo))*100)) AS Sconto," & _
                                         "ISNULL(PLD.Costo,Movimento.Costo) AS CostoArticolo, Movimento.Costo, Movimento.rptDisponibilitaCostoImponibile, Movimento.IDMovimento, ISNULL(Ordine.NumOrd, '*' + PLD.NumeroOrdine + '*') AS NumOrd, Ordine.DataOrd," & _
                                         " Ordine.ScontoOrdine, Ordine.QtaOrd, Ordine.ScontoMedioRiga" & _
                                         " FROM  (SELECT  OrdineT.Fornitore, OrdineT.Anno, OrdineT.Azione, OrdineT.Stagione, OrdineT.NumOrd, OrdineT" & _
                                         ".DataOrd, OrdineT.IDNegozio, OrdineT.Marchio, OrdineT.Collezione, OrdineT.ScontoOrdine, OrdineD.IDArticolo, SUM(OrdineD.Quantita) AS QtaOrd," & _
                                         " SUM(OrdineD.Sconto * OrdineD.Quantita) / SUM(OrdineD.Quantita) AS ScontoMedioRiga" & _
                                         " FROM OrdineT INNER JOIN OrdineD ON OrdineT.IDOrdineT = OrdineD.IDOrdineT" & _
                                         " GROUP BY OrdineT.Fornitore, OrdineT.Anno, OrdineT.Azione, OrdineT.Stagione, OrdineT.NumOrd, OrdineT" & _
                                         ".DataOrd, OrdineT.IDNegozio,  OrdineT.Marchio, OrdineT.Collezione, OrdineT.ScontoOrdine, OrdineD.IDArticolo) AS Ordine RIGHT OUTER JOIN" & _
                                         " Movimento INNER JOIN" & _
                                         " PLT ON Movimento.IDNegozio = PLT.IDNegozio AND Movimento.CodiceDocumento = PLT.IDPLT INNER JOIN" & _
                                         " PLD ON Movimento.CodiceDocumento = PLD.IDPLT AND Movimento.IDArticolo = PLD.IDArticolo AND Movimento.RigaDocumento = PLD.IDPLD ON " & _
                                         " Ordine.IDArticolo = PLD.IDArticolo AND Ordine.NumOrd = PLD.NumeroOrdine AND Ordine.Stagione = PLD.Stagione AND Ordine.Azione = " & _
                                         "SUBSTRING(PLD.AzioneVendita,1,LEN(Ordine.Azione)) AND Ordine.Collezione = PLD.Collezione AND Ordine.Marchio = PLD.Marchio AND Ordine.Anno = PLD.Anno AND " & _
                                         "Ordine.Fornitore = PLT.Fornitore AND Ordine.IDNegozio = PLT.IDNegozio" & _
                                         " WHERE (Movimento.TipoDocumento = '" & CStr(Manager.PLManager.TipoDocumento) & "')" & _
                                         " AND (PLT.Data >= CONVERT(datetime, '" & sDataIni & "',105))" & _
                                         " AND (PLT.Data <= CONVERT(datetime, '" & sDataFine & "',105))" & _
                                         IIf(Me.txtViaggio.Text = String.Empty, "", " AND PLT.NumeroViaggio=@NumeroViaggio") & _
                                                     IIf(Me.txtNumeroDocumento.Text = String.Empty, "", " AND PLD.Numeroddt=@Numeroddt") & _
                                                     IIf(Me.txtNumeroOrdine.Text = String.Empty, "", " AND (PLD.NumeroOrdine=@NumeroOrdine OR PLD.NumeroOrdine=@NumeroOrdineAst)")

                End If

                ' Imposto i parametri dei filtri testuali
                If Me.txtViaggio.Text <> String.Empty Then
                    ' Trip numbers are zero-padded to the configured width and the parameter size
                    ' follows the padded length: "12" with width 4 becomes "0012"; text already
                    ' longer than the width is left as typed.
                    sqlCmd.Parameters.Add(MyCastDB.NuovoParametro("@NumeroViaggio", MyCastDB.tipiDati.Testo, Me.txtViaggio.Text.PadLeft(numv, "0"c).Length))
                    sqlCmd.Parameters("@NumeroViaggio").Value = Me.txtViaggio.Text.PadLeft(numv, "0"c)
                End If
                ' Same condition as the IIf that adds the @Numeroddt clause, so the placeholder
                ' and the parameter appear together.
                If Me.txtNumeroDocumento.Text <> String.Empty Then
                    ' DDT numbers are padded the same way with the default width of 7: "345"
                    ' becomes "0000345".
                    sqlCmd.Parameters.Add(MyCastDB.NuovoParametro("@Numeroddt", MyCastDB.tipiDati.Testo, Me.txtNumeroDocumento.Text.PadLeft(numd, "0"c).Length))
                    sqlCmd.Parameters("@Numeroddt").Value = Me.txtNumeroDocumento.Text.PadLeft(numd, "0"c)
                End If
                If Me.txtNumeroOrdine.Text <> String.Empty Then
                    ' Order numbers always pad to 7 characters: "89" becomes "0000089".
                    sqlCmd.Parameters.Add(MyCastDB.NuovoParametro("@NumeroOrdine", MyCastDB.tipiDati.Testo, Me.txtNumeroOrdine.Text.PadLeft(7, "0"c).Length))
                    sqlCmd.Parameters("@NumeroOrdine").Value = Me.txtNumeroOrdine.Text.PadLeft(7, "0"c)
                    ' A second value wraps the padded number in asterisks, "*0000089*", two
                    ' characters longer, so order numbers stored with asterisks also match.
                    sqlCmd.Parameters.Add(MyCastDB.NuovoParametro("@NumeroOrdineAst", MyCastDB.tipiDati.Testo, Me.txtNumeroOrdine.Text.PadLeft(7, "0"c).Length + 2))
                    sqlCmd.Parameters("@NumeroOrdineAst").Value = "*" & Me.txtNumeroOrdine.Text.PadLeft(7, "0"c) & "*"
                End If


                ' Apro una nuova connessione per il command
                Dim NeweWritOff1CNew As Data.Common.DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
                ' The connection is opened just for this load and disposed in Finally even if Fill
                ' fails.
                Try
                    ' (ri)carico i dati in memoria
                    sqlCmd.CommandTimeout = Manager.CFGManager.RptTimeoutComandoSql

                    ' Setting the connection on the shared command is enough, because the adapter
                    ' was built on this same command.
                    sqlCmd.Connection = NeweWritOff1CNew
                    ' Fill adds the columns from the result set to the empty "PLT" table.
                    NeweWritOff1DataAdapter.Fill(dtNeweWritOff1Table)

                    ' Held in Dsr only for the duration of the call; the grid binds to the table
                    ' itself.
                    Dsr.Tables.Add(dtNeweWritOff1Table)

                    ' Imposto la grglia con la nuova Packing List
                    Me.BindingSourcePL.DataSource = dtNeweWritOff1Table

                Finally
                    ' The null check covers the case where the connection could not be obtained.
                    If NeweWritOff1CNew IsNot Nothing Then NeweWritOff1CNew.Dispose()
                End Try

                ' Raggruppo per negozio
                Me.RaggruppaPerNegozio()

                ' Imposto gli ultimi filtri utilizzati nella ricerca Dati
                Me.mIDNegozio = IDNegozio
                ' The cache is updated only after a successful load; if anything above throws, the
                ' previous criteria stay, so the next call with the same filters queries again
                ' instead of keeping the emptied grid.
                Me.mDataIni = Me.cmbDataIni.Value
                Me.mDataFine = Me.cmbDataFine.Value
            End If

            ' Reset here on success; the Catch below resets it on failure.
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            ' Errors are logged and shown to the user but not rethrown, so callers such as the
            ' discount button continue normally.
            fendalia.common.MyLog.SystemError("viewArchPL", "Errore in VisualizzaArchivio", ex)
            ' The message includes the exception text so the user sees the cause of the failed
            ' load.
            frmMsgBox.MostraMessaggio("Errore in recupero archivio Packing List:" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            ' Only local references are dropped; the binding source keeps the table alive.
            dtNeweWritOff1Table = Nothing

            'definisco i dataadapter
            NeweWritOff1DataAdapter = Nothing
            Dsr = Nothing
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Funzione che viene richiamata al Post del Load della View
    ''' </summary>
    ''' <param name="Vista">Nome del layout che invoca la procedura</param>
    ''' <remarks></remarks>
    Private Sub VistaCaricata(ByVal Vista As String)

        ' The event fires for any view that loads, so the name check keeps other views out;
        ' removing the handler first makes the setup run only once.
        If Vista.Contains(Me.Name) Then
            RemoveHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata

            ' Dropdowns are bound before the grid is configured and the first load runs, so
            ' lookups resolve when rows arrive.
            Me.CaricaNegozi()
            Me.CaricaFornitori()
            ' Errors from size and colour loading are not caught here and would stop the rest of
            ' this setup.
            Me.caricaTaglieColori()
            '-Imposto la ricerca 
            If Manager.CFGManager.IDNegozio.ToUpper = "SERVER" Then
                ' Server configuration: the store filter is optional and starts off, so the first
                ' load covers all stores.
                Me.checkNegozio.Checked = False
                Me.checkNegozio.Enabled = True
                Me.cmbIDNegozio.Enabled = False
                ' The toolbar toggle for the store filter is enabled only in the server
                ' configuration.
                Me.FiltraPerNegozio.Enabled = Janus.Windows.UI.InheritableBoolean.True

            Else
                ' Store configuration: the combo shows the configured store and the filter is
                ' locked on; VisualizzaDati enforces the same store in any case.
                Me.cmbIDNegozio.Value = Manager.CFGManager.IDNegozio
                Me.checkNegozio.Checked = True
                Me.checkNegozio.Enabled = False
                Me.cmbIDNegozio.Enabled = False
                ' The toolbar toggle is disabled so the locked filter cannot be switched off.
                Me.FiltraPerNegozio.Enabled = Janus.Windows.UI.InheritableBoolean.False
            End If

            ' Configured before the first load so the hidden columns and cleared groups apply to
            ' the first rows shown.
            ConfiguraGriglia()

            ' Not forced, but the cached dates still hold their default values, so this call
            ' always queries.
            Me.VisualizzaArchivio(False)
        End If
    End Sub

    ''' <summary>
    ''' Selects the first saved layout, then hides columns according to the configuration.
    ''' </summary>
    Private Sub ConfiguraGriglia()
        ' Later column and group changes apply to this layout, so it must be set first.
        Me.gridArchivio.CurrentLayout = Me.gridArchivio.Layouts(0)

        ' se non devo distinguere per taglia e colore 
        ' li nascondo al posto che togliere i raggrouppamenti
        If Manager.CFGManager.DisabilitaTagliaColore Then
            ' When size and colour are disabled, their columns in the first child table are hidden
            ' and its groups and group totals removed, since those groups would otherwise split
            ' rows by the hidden values.
            Me.gridArchivio.RootTable.ChildTables(0).Columns("Taglia").Visible = False
            Me.gridArchivio.RootTable.ChildTables(0).Columns("Colore").Visible = False
            Me.gridArchivio.RootTable.ChildTables(0).GroupHeaderTotals.Clear()
            Me.gridArchivio.RootTable.ChildTables(0).Groups.Clear()
        End If

        ' The sale-action column follows the season setting, and the trip column of the root table
        ' follows the trip-number setting.
        Me.gridArchivio.RootTable.ChildTables(0).Columns("AzioneVendita").Visible = Not Manager.CFGManager.DisabilitaStagione
        Me.gridArchivio.RootTable.Columns("NumeroViaggio").Visible = Not Manager.CFGManager.DisabilitaNrViaggioPL
    End Sub

    ''' <summary>
    ''' The handler is attached here, before the main form raises its view-loaded event, so
    ''' VistaCaricata can react to it.
    ''' </summary>
    Private Sub viewScontaPackingList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Paired with the RemoveHandler in VistaCaricata, so the handler runs once.
        AddHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata

        ' Aggiungo il controllo alla gestione custom dello stile
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        ' Imposto i filtri predefiniti
        Me.cmbDataIni.Value = Now.AddMonths(-1)
        ' The default range is the last month up to now.
        Me.cmbDataFine.Value = Now
        ' Imposto valori di stampa predefiniti
        Try
            ' Same defaults as ImpostaPaginaStampa; failures here are ignored and the printer
            ' defaults stay.
            Me.PageSetupDialog1.PageSettings.Margins.Bottom = 50
            Me.PageSetupDialog1.PageSettings.Margins.Top = 50
            Me.PageSetupDialog1.PageSettings.Margins.Left = 50
            Me.PageSetupDialog1.PageSettings.Margins.Right = 50
            Me.PageSetupDialog1.PageSettings.Landscape = True
        Catch ex As Exception

        End Try
        ' Mi posiziono sul campo data finale
        Me.cmbDataFine.Select()
    End Sub

    ''' <summary>
    ''' Enables the combo only while the filter is checked; unchecking also clears the selection so
    ''' VisualizzaArchivio falls back to all stores. The data is not reloaded here.
    ''' </summary>
    Private Sub checkNegozio_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles checkNegozio.CheckedChanged
        Me.cmbIDNegozio.Enabled = Me.checkNegozio.Checked
        If Me.checkNegozio.Checked Then
            ' Moves focus to the combo so the user can pick a store straight away.
            Me.cmbIDNegozio.Select()
        Else
            ' With no selection, VisualizzaArchivio and the print header both treat the filter as
            ' off.
            Me.cmbIDNegozio.SelectedIndex = -1
        End If

    End Sub

#Region "Dichiarazione costruttore"

    ''' <summary>
    ''' Designer initialization only; data loading waits for VistaCaricata.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

    ''' <summary>
    ''' Routes the exit button to the same closing method as the "Esci" toolbar command.
    ''' </summary>
    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        esci()
    End Sub

    ''' <summary>
    ''' Esegue la chiusura della view corrente
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Esci()
        ' The main form's current view manager unloads this view.
        frmDorvoRio.objCurrentView.UnloadObjectView()
    End Sub


    ''' <summary>
    ''' Dispatches toolbar commands by key; the keys must match those defined on the command
    ''' manager.
    ''' </summary>
    Private Sub cmdViewManager_CommandClick(ByVal sender As System.Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick
        Select Case e.Command.Key
            Case "Stampa"
                StampaArchivio()

            Case "ImpostaPagina"
                Me.ImpostaPaginaStampa()

            Case "ApplicaFiltro"
                ' "ApplicaFiltro" is not forced, so it re-queries only if the store or dates
                ' changed since the last load.
                Me.VisualizzaArchivio()

            Case "FiltraPerNegozio"
                ' Toggling the checkbox runs checkNegozio_CheckedChanged, which enables or clears
                ' the combo.
                Me.checkNegozio.Checked = Not Me.checkNegozio.Checked

            Case "Visualizza"
                ' "Visualizza" forces a reload, which is how changes in the trip, DDT or order
                ' fields take effect.
                VisualizzaArchivio(True)

            Case "Esci"
                ' Same path as the exit button.
                Esci()

            Case "Esporta"
        End Select
    End Sub

    ''' <summary>
    ''' Visualizza i dati in funzione dei filtri e del negozio selezionati
    ''' </summary>
    ''' <param name="forzaRefresh"></param>
    ''' <remarks></remarks>
    Private Sub VisualizzaArchivio(Optional ByVal forzaRefresh As Boolean = False)
        ' A store is passed only when the filter is checked and an item is selected; otherwise the
        ' empty code means all stores, unless the configured store overrides it in VisualizzaDati.
        If Me.checkNegozio.Checked AndAlso Me.cmbIDNegozio.SelectedItem IsNot Nothing Then
            ' The combo Value supplies the store code passed to the query.
            VisualizzaDati(Me.cmbIDNegozio.Value.ToString, forzaRefresh)
        Else
            VisualizzaDati("", forzaRefresh)
        End If
    End Sub

    Private Sub cmbIDNegozio_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbIDNegozio.CloseUp
        ' Closing the combo reloads only if the chosen store differs from the cached one.
        Me.VisualizzaArchivio()
    End Sub

    Private Sub cmbIDNegozio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbIDNegozio.LostFocus
        ' Deseleziono il campo prevenendo valori nulli
        If Me.cmbIDNegozio.SelectedIndex = -1 Then
            Me.checkNegozio.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Writes the current page number in the footer centre as each page prints, only when the
    ''' footer distance is at least 10 (bottom margin of 20 or more).
    ''' </summary>
    Private Sub GridEXPrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles GridEXPrintDocument1.PrintPage
        If Me.GridEXPrintDocument1.FooterDistance >= 10 Then
            ' Set per page because the page counter changes for every printed page.
            Me.GridEXPrintDocument1.PageFooterCenter = "Pagina " & Me.GridEXPrintDocument1.Page.ToString
        End If
    End Sub

    ''' <summary>
    ''' Raggruppa le righe per negozio se non è definito un raggruppamento predefinito
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RaggruppaPerNegozio()
        ' Se non ci sono dati, esco
        If Me.gridArchivio.GetDataRows.Count <= 0 Then
            Exit Sub
        End If

        ' With all stores visible, rows are grouped by store and then by trip unless a store
        ' grouping already exists.
        If Manager.CFGManager.IDNegozio.ToUpper = "SERVER" Then

            ' Set when a store grouping is found, so a layout the user already grouped by store is
            ' kept.
            Dim defaultGroupingExists As Boolean = False
            ' Loop variable for the scan of the root table groups.
            Dim Grp As Janus.Windows.GridEX.GridEXGroup

            ' Only the custom group key is checked, so any grouping on "Negozio" counts as
            ' present.
            For Each Grp In Me.gridArchivio.RootTable.Groups
                If Grp.CustomGroup.Key = "Negozio" Then
                    defaultGroupingExists = True
                    Exit For
                End If
            Next
            ' Only when no store grouping exists is the group list replaced.
            If Not defaultGroupingExists Then


                ' Clearing first replaces any other grouping with exactly store then trip.
                Me.gridArchivio.RootTable.Groups.Clear()
                ' The custom groups "Negozio" and "Viaggio" must be defined in the grid layout.
                Me.gridArchivio.RootTable.Groups.Add(New Janus.Windows.GridEX.GridEXGroup(Me.gridArchivio.RootTable.CustomGroups("Negozio")))
                Me.gridArchivio.RootTable.Groups.Add(New Janus.Windows.GridEX.GridEXGroup(Me.gridArchivio.RootTable.CustomGroups("Viaggio")))

            End If

        Else
            ' On a store installation every row has the same store, so the store grouping is
            ' removed.
            Dim Gruppo As Janus.Windows.GridEX.GridEXGroup
            ' Scans the root table groups for the store grouping.
            For Each Gruppo In Me.gridArchivio.RootTable.Groups
                If Gruppo.CustomGroup.Key = "Negozio" Then
                    ' Exit For right after Remove, so the collection is not enumerated again after
                    ' it changes.
                    Me.gridArchivio.RootTable.Groups.Remove(Gruppo)
                    Exit For
                End If
            Next

        End If

        ' Without a selected store, all groups collapse except the first, which is expanded;
        ' Groups(0) assumes at least one grouping remains.
        If Not Me.checkNegozio.Checked OrElse Me.cmbIDNegozio.SelectedItem Is Nothing Then
            'Collasso tutti i gruppi ed espando il primo
            Me.gridArchivio.CollapseGroups()
            ' Only the first group opens, so the user starts from a short list.
            Me.gridArchivio.RootTable.Groups(0).Expand()

            ' Torno inizio lista perchè espandendo il gruppo, mi posiziona sull'ultimo del gruppo espanso
            Me.gridArchivio.Row = 0

        Else
            'Se la lista è raggruppata, collasso tutti i gruppi
            Me.gridArchivio.CollapseGroups()
            ' Torno inizio lista
            Me.gridArchivio.Row = 0
        End If
    End Sub

    ''' <summary>
    ''' The view button always forces a reload, so text filters and changed data are picked up.
    ''' </summary>
    Private Sub btnVisualizza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVisualizza.Click
        VisualizzaArchivio(True)
    End Sub

    ''' <summary>
    ''' Keeps the start date on or before the end date: if the new start is later than the end, the
    ''' end moves forward to the start.
    ''' </summary>
    Private Sub cmbDataIni_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDataIni.CloseUp
        ' Provvedo al refresh per permettere elaborazioni concatenate sul controllo
        Me.Refresh()

        ' Nel caso venga impostata una data iniziale maggiore della data finale
        ' imposto come data finale quella iniziale
        If Me.cmbDataFine.Value < Me.cmbDataIni.Value Then
            ' Example: a start of the 10th with an end of the 5th moves the end to the 10th.
            Me.cmbDataFine.Value = Me.cmbDataIni.Value
        End If
        ' Not forced; the cached criteria prevent a second query when CloseUp and Validated both
        ' fire with the same values.
        VisualizzaArchivio()
    End Sub

    ''' <summary>
    ''' Enter applies the same start-date correction and reload as closing the calendar.
    ''' </summary>
    Private Sub cmbDataIni_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbDataIni.KeyUp
        Select Case e.KeyCode
            Case Keys.Enter
                ' Nel caso venga impostata una data iniziale maggiore della data finale
                ' imposto come data finale quella iniziale
                If Me.cmbDataFine.Value < Me.cmbDataIni.Value Then
                    ' Same correction as CloseUp: the end moves forward to the new start.
                    Me.cmbDataFine.Value = Me.cmbDataIni.Value
                End If
                ' Not forced; the cache skips the query if the dates match the last load.
                VisualizzaArchivio()
        End Select
    End Sub

    ''' <summary>
    ''' Leaving the start field applies the same correction, so the range stays valid however the
    ''' date was entered.
    ''' </summary>
    Private Sub cmbDataIni_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDataIni.Validated
        ' Nel caso venga impostata una data iniziale maggiore della data finale
        ' imposto come data finale quella iniziale
        If Me.cmbDataFine.Value < Me.cmbDataIni.Value Then
            ' The end date is moved so the range is never reversed.
            Me.cmbDataFine.Value = Me.cmbDataIni.Value
        End If
        ' A repeated call with unchanged dates is absorbed by the cache.
        VisualizzaArchivio()
    End Sub

    ''' <summary>
    ''' Mirror of the start-date handler: an end earlier than the start pulls the start back to the
    ''' end.
    ''' </summary>
    Private Sub cmbDataFine_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDataFine.CloseUp
        ' Provvedo al refresh per permettere elaborazioni concatenate sul controllo
        Me.Refresh()

        ' Nel caso venga impostata una data iniziale maggiore della data finale
        ' imposto come data iniziale quella finale
        If Me.cmbDataFine.Value < Me.cmbDataIni.Value Then
            ' Example: an end of the 3rd with a start of the 8th moves the start to the 3rd.
            Me.cmbDataIni.Value = Me.cmbDataFine.Value
        End If
        ' Not forced, so the cache skips the query if the dates are unchanged.
        VisualizzaArchivio()
    End Sub

    ''' <summary>
    ''' Enter applies the same end-date correction and reload.
    ''' </summary>
    Private Sub cmbDataFine_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbDataFine.KeyUp
        Select Case e.KeyCode
            Case Keys.Enter
                ' Nel caso venga impostata una data iniziale maggiore della data finale
                ' imposto come data iniziale quella finale
                If Me.cmbDataFine.Value < Me.cmbDataIni.Value Then
                    ' The start is pulled back to the end so the range stays valid.
                    Me.cmbDataIni.Value = Me.cmbDataFine.Value
                End If
                ' Not forced, like the other date handlers.
                VisualizzaArchivio()
        End Select
    End Sub

    ''' <summary>
    ''' Leaving the end field applies the same correction as CloseUp and Enter.
    ''' </summary>
    Private Sub cmbDataFine_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDataFine.Validated
        ' Nel caso venga impostata una data iniziale maggiore della data finale
        ' imposto come data iniziale quella finale
        If Me.cmbDataFine.Value < Me.cmbDataIni.Value Then
            ' The start is moved back to the end when the end was set earlier.
            Me.cmbDataIni.Value = Me.cmbDataFine.Value
        End If
        ' Not forced, so a duplicate event with the same dates does not query again.
        VisualizzaArchivio()
    End Sub

    ''' <summary>
    ''' Collapses child records and then the groups, with a wait cursor since large grids can take a
    ''' while.
    ''' </summary>
    Private Sub btnCollapse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCollapse.Click
        Cursor.Current = Cursors.WaitCursor
        ' Records are collapsed before the groups that contain them.
        Me.gridArchivio.CollapseRecords()
        Me.gridArchivio.CollapseGroups()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Expands groups first and then records, the reverse of the collapse order.
    ''' </summary>
    Private Sub btnExpand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpand.Click
        Cursor.Current = Cursors.WaitCursor
        ' Groups open before records so the child rows inside them become reachable.
        Me.gridArchivio.ExpandGroups()
        Me.gridArchivio.ExpandRecords()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Esporta tutti gli acquisti memorizzati nel dataset verso il file indicato
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Esporta()
        ' Exports the grid, including child tables and collapsed rows, to a file the user chooses;
        ' any error becomes a message instead of an exception.
        Try
            Dim dialogSave As System.Windows.Forms.SaveFileDialog
            ' Stays Nothing when the dialog is cancelled, which skips the export below.
            Dim FileOut As IO.FileStream = Nothing

            ' A new dialog is created on each call, so no previous choice carries over.
            dialogSave = New System.Windows.Forms.SaveFileDialog

            ' Imposto il filtro per visualizzare i soli fogli di lavoro di Excel
            dialogSave.Filter = "Cartella di lavoro di Excel 97-2003 (*.xls)|*.xls|Tutti i files (*.*)|*.*"
            ' The filter index is set to 0.
            dialogSave.FilterIndex = 0
            ' With AddExtension on, a name typed without an extension gets ".xls".
            dialogSave.DefaultExt = "xls"
            dialogSave.AddExtension = True
            dialogSave.RestoreDirectory = True
            dialogSave.Title = "File di esportazione dei dati di archivio PackingList"
            ' Mostro il dialog
            If dialogSave.ShowDialog() = DialogResult.OK AndAlso _
                dialogSave.FileName Is Nothing = False Then
                ' Creo il file di esportazione dei dati
                FileOut = New IO.FileStream(dialogSave.FileName, IO.FileMode.Create)
            End If

            ' Repaints the form after the dialog closes, before the export starts.
            Me.Refresh()
            ' Nothing is written and no message shown when no file was chosen.
            If FileOut IsNot Nothing Then
                ' The inner Finally closes the stream even when the export fails; the exception
                ' then reaches the outer Catch, which shows it.
                Try


                    ' Imposto il cursore d'attesa
                    Cursor.Current = Cursors.WaitCursor

                    'Esporto i dati 
                    Me.GridEXExporter1.GridEX = Me.gridArchivio
                    ' Child tables and collapsed rows are included so the file holds the detail
                    ' rows even when the grid shows them folded.
                    Me.GridEXExporter1.IncludeChildTables = True
                    ' Collapsed rows are exported too, whatever is currently expanded.
                    Me.GridEXExporter1.IncludeCollapsedRows = True
                    ' Format styles and headers are exported together with the data.
                    Me.GridEXExporter1.IncludeFormatStyle = True
                    Me.GridEXExporter1.IncludeHeaders = True

                    ' The file is written through the stream opened with FileMode.Create, which
                    ' replaces an existing file of the same name.
                    Me.GridEXExporter1.Export(FileOut)

                Catch ex As Exception
                    ' Passed on to the outer handler, which shows the error message.
                    Throw ex
                Finally
                    ' Chiudo il filestream
                    FileOut.Dispose()
                End Try

                ' Ripristino il cursore
                Cursor.Current = Cursors.Default
                ' Shown only after the stream is closed without errors.
                frmMsgBox.MostraMessaggio("Esportazione completata.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If

        Catch ex As Exception
            ' Any failure, including opening the file, ends here with a message.
            frmMsgBox.MostraMessaggio("Errore in esportazione dati: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            ' Ripristino il cursore
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub gridArchivio_RowCheckStateChanged(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowCheckStateChangeEventArgs) Handles gridArchivio.RowCheckStateChanged
        ' Repaints the grid whenever a row's check state changes.
        Me.gridArchivio.Refresh()
    End Sub

    Private Sub txtViaggio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtViaggio.GotFocus
        ' Selecting all text on focus lets a new trip number replace the old one by typing; the
        ' DDT and order fields do the same.
        Me.txtViaggio.SelectAll()
    End Sub

    Private Sub txtNumeroDocumento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumeroDocumento.Click

    End Sub

    Private Sub txtNumeroDocumento_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumeroDocumento.GotFocus
        Me.txtNumeroDocumento.SelectAll()
    End Sub

    ''' <summary>
    ''' Applies the percentage typed in edSconto to the movements of all checked rows, after
    ''' validating and confirming, then recalculates and reloads.
    ''' </summary>
    Private Sub UiButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sconta.Click

        ' Stays 0 if the text cannot be parsed, which leads to the zero-discount confirmation
        ' below rather than an error.
        Dim sconto As Decimal = 0
        ' The text is parsed here, while edSconto_ValueChanged reads the control Value.
        Decimal.TryParse(Me.edSconto.Text, sconto)

        ' Only values from 0 to 100 inclusive are accepted.
        If sconto < 0 OrElse sconto > 100 Then
            frmMsgBox.MostraMessaggio("Inserisci uno valore di sconto tra 0 e 100!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Exit Sub
        End If
        ' Counted once for the checks and the confirmation message.
        Dim righeSelezionate As Integer = Me.gridArchivio.GetCheckedRows.Length

        ' Nothing is updated when no row is checked.
        If righeSelezionate = 0 Then
            frmMsgBox.MostraMessaggio("Nessuna riga PL selezionata da scontare!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Exit Sub

        End If

        ' controlllo se lo sconto in inserimento è 0 e in caso affermativo chiedo se vogliono annullare gli sconti gia inseriti 
        If sconto = 0 AndAlso Not frmMsgBox.MostraMessaggio("ATTENZIONE: il valore dello  sconto è 0!" & vbCrLf & _
                                                            "Vuoi annullare gli sconti già inseriti?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
            ' A zero discount needs an extra confirmation because it clears discounts already
            ' applied; answering No stops here.
            Exit Sub
        End If

        ' The final confirmation shows the percentage and the number of checked rows.
        If frmMsgBox.MostraMessaggio("Sei sicuro di voler applicare lo sconto del " & sconto & "% " & vbCrLf & _
                                           " alle righe selezionate? (" & righeSelezionate & " righe)", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, Nothing, Nothing) Then
            ' The cursor is reset in Finally whether the update succeeds or fails.
            Cursor.Current = Cursors.WaitCursor
            Try
                ' Collects the IDMovimento of each checked row; the query must keep returning that
                ' column.
                Dim movimentiId As New List(Of Integer)

                For Each rigaArt As Janus.Windows.GridEX.GridEXRow In Me.gridArchivio.GetCheckedRows()
                    ' CInt assumes the cell holds a number.
                    movimentiId.Add(CInt(rigaArt.Cells("IDMovimento").Value))
                Next
                ' All collected movements are updated in one call with the same percentage.
                Manager.PLManager.ScontaMovimentiPL(sconto, movimentiId)

                ' Runs the recalculation only after the movements have been discounted.
                Manager.PLManager.CalcolaCMP("")

                ' Checks are cleared so a later click does not discount the same rows again.
                Me.gridArchivio.UnCheckAllRecords()

                ' Forced because the store and dates have not changed, so without forcing the
                ' cache would skip the reload and the grid would show the old discounts.
                VisualizzaArchivio(True)

            Catch ex As Exception
                ' Errors from the update or the recalculation are shown to the user; the checked
                ' rows stay checked.
                frmMsgBox.MostraMessaggio("Errore nell'applicazione dello sconto:" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Finally
                ' The cursor returns to normal in every case.
                Cursor.Current = Cursors.Default
            End Try

        End If

    End Sub

    Private Sub txtViaggio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtViaggio.Click

    End Sub

    ''' <summary>
    ''' Flags a value outside 0 to 100 through the main form as soon as it is entered; it does not
    ''' block the value, and the discount button checks the range again.
    ''' </summary>
    Private Sub edSconto_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edSconto.ValueChanged
        ' Reads Value, while the discount button parses Text.
        If CDec(Me.edSconto.Value) > 100 OrElse CDec(Me.edSconto.Value) < 0 Then
            frmDorvoRio.segnalaErrore(Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Selects the whole order number on focus so typing replaces it.
    ''' </summary>
    Private Sub txtNumeroOrdine_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumeroOrdine.GotFocus
        Me.txtNumeroOrdine.SelectAll()
    End Sub
End Class
