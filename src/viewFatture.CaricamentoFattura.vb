' Drives the invoice-entry view: it starts a new invoice or reopens one from the archive, fills
' the issuing shop and recipient fields, binds the invoice rows to the grid, and keeps the taxable
' amount, VAT and totals up to date. VistaCaricata runs once the view is loaded; it calls either
' CaricaFattura or CreaNuovaFattura, then reads stock, colours the grid and places the cursor.
' Invoices built from a delivery note or a receipt arrive through the public CaricaFatturaDa…
' methods, which append rows to the DataTable that CaricaRighe bound to the grid. The methods
' share the fields negozioMittente, cntFatt, daArchivio, codIvaCliente and the orig* fields. The
' rates used by every calculation come from tblIva, so caricaIva must fill that table before any
' totals are computed.
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager

Partial Public Class viewFatture
    Inherits viewBase

    ''' <summary>
    ''' Counts the invoice headers whose SyncCS is none of the three listed values; a header with a
    ''' NULL SyncCS is not counted, because SQL comparisons with NULL are never true.
    ''' </summary>
    Private Function SalvataggiEffettuati() As Integer
        Dim cmd As Common.DbCommand = MyCastDB.NuovoCommand("SELECT COUNT(*) AS cnt FROM FatturaT WHERE  (SyncCS <> N'SERVERELI') AND (SyncCS <> N'NEWELI') AND (SyncCS <> N'ELI')")
        Try
            ' The connection is opened here and disposed when the Using block ends, even when the
            ' scalar read throws.
            Using conn As Common.DbConnection = SQLDatabase.GetNewOpenConnection
                cmd.Connection = conn
                ' COUNT(*) always returns a single integer, so the cast of the scalar result does
                ' not see DBNull.
                Return CType(cmd.ExecuteScalar(), Integer)
            End Using
        Catch ex As Exception
            ' Any failure (connection or query) is logged and passed on to the caller.
            MyLog.SystemError("viewFatture", "Errore in SalvataggiEffettuati", ex)
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Fills a combo with the list read for Codice; TipoSelezionato, when given, becomes the
    ''' initial selection through a DesVar built from it.
    ''' </summary>
    Private Sub CaricaDesVar(ByVal Codice As String, combo As Janus.Windows.EditControls.UIComboBox, Optional ByVal TipoSelezionato As String = "")
        Dim desvarLista As List(Of fendalia.common.DesvarManager.DesVar)
        Dim selected As fendalia.common.DesvarManager.DesVar = Nothing

        desvarLista = DVMng.leggi(Codice, "")

        'Aggiorna Combobox Lista Tipo Documento
        combo.Items.Clear()
        ' DisplayMember and ValueMember are set before DataSource, so the binding shows
        ' Descrizione and yields Codice as soon as the list is attached.
        combo.DisplayMember = "Descrizione"
        combo.ValueMember = "Codice"
        combo.DataSource = desvarLista

        selected = New fendalia.common.DesvarManager.DesVar(Codice, TipoSelezionato, TipoSelezionato, "", "")
        If Not selected Is Nothing Then
            combo.SelectedValue = selected.Codice
        End If
        selected = Nothing
        desvarLista = Nothing
    End Sub

    Private Sub aggiornaNumeroFattura()

        ' Reads the invoice counter for the shop's customer, the year of the date shown in
        ' ccDataFatt and the shop ID, so a change of year in the date can give a different
        ' counter.
        cntFatt = manager.Fattura.FatturaManager.contatoreFatture.getContatore(negozioMittente.Cliente, Year(ccDataFatt.Value), negozioMittente.IDNegozio)

        edNumFatt.Value = cntFatt.Progressivo
        ' The format is PadLen copies of PadChar: with PadLen 5 and PadChar "0" it is "00000", so
        ' progressive 42 is shown as 00042.
        edNumFatt.FormatString = "".PadLeft(cntFatt.PadLen, cntFatt.PadChar)
        ' MaxLength matches the padded width, so no more digits can be typed than the counter
        ' allows.
        edNumFatt.MaxLength = cntFatt.PadLen
        edNumFatt.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far

        edPrefissoFattNegozio.Text = cntFatt.Prefisso
        edPrefissoFattNegozio.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far

    End Sub

    ''' <summary>
    ''' Shows the issuing shop's customer data and, for an invoice not opened from the archive, its
    ''' next number and today's date.
    ''' </summary>
    Private Sub VisualizzaDatiMittente(ByVal NegozioMitt As NegoziManager.Negozio)
        Dim cliente As ClientiManager.Cliente
        Dim clienteMng As ClientiManager

        Try

            If NegozioMitt Is Nothing Then
                Exit Sub
            End If

            ' Old values are cleared first, so a shop whose customer lacks a field does not keep
            ' the previous shop's value.
            Me.CancellaCampiMittente()

            clienteMng = New ClientiManager
            cliente = clienteMng.leggiCliente(NegozioMitt.Cliente)

            edClienteMittente.Text = cliente.RagioneSociale
            edIndirizzoMittente.Text = cliente.Indirizzo
            edCittaMittente.Text = cliente.Citta
            edCapMittente.Text = cliente.CAP
            edProvinciaMittente.Text = cliente.Provincia
            edPaeseMittente.Text = cliente.Paese
            ' The description and, below, the shop ID come from the field negozioMittente rather
            ' than from the parameter; every caller in this file passes that field.
            edNegozioMittente.Text = negozioMittente.Descrizione

            cliente = Nothing
            clienteMng = Nothing

            ' The counter is read for the year of DataFatturaNegozio, which callers set before
            ' calling, and stays in cntFatt for CaricaFattura to reuse for formatting.
            cntFatt = manager.Fattura.FatturaManager.contatoreFatture.getContatore(NegozioMitt.Cliente, Year(Me.DataFatturaNegozio), negozioMittente.IDNegozio)

            ' An archived invoice keeps its own number and date, which CaricaFattura writes after
            ' this call; daArchivio is set before that call.
            If daArchivio = False Then
                Me.NumeroFatturaNegozio = cntFatt.Progressivo
                edNumFatt.Value = NumeroFatturaNegozio
                edNumFatt.FormatString = "".PadLeft(cntFatt.PadLen, cntFatt.PadChar)
                edNumFatt.MaxLength = cntFatt.PadLen
                edNumFatt.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far

                edPrefissoFattNegozio.Text = cntFatt.Prefisso
                edPrefissoFattNegozio.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far

                ' A new invoice starts on today's date; CreaNuovaFattura then writes the date
                ' chosen in its dialog into ccDataFatt.
                Me.DataFatturaNegozio = Now.Date
                Me.ccDataFatt.Value = Me.DataFatturaNegozio

            End If


        Catch ex As Exception
            ' Any exception in the block, including one raised while reading the customer, is
            ' reported as the shop not being coded, and nothing is rethrown.
            frmMsgBox.MostraMessaggio("Negozio " & NegozioMitt.IDNegozio & " non codificato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Shows a recipient and applies its VAT code to the rows only when that code is an exemption
    ''' or a plafond code.
    ''' </summary>
    Private Sub VisualizzaDatiDestinatario(ByVal ClienteDest As ClientiManager.Cliente)
        Try

            If ClienteDest Is Nothing Then
                Exit Sub
            End If

            ' Clearing first keeps no field of a previous recipient when the new one has blanks.
            Me.CancellaCampiDestinatario()

            edIDClienteDestinatario.Text = ClienteDest.IDCliente
            edRagSocDestinatario.Text = ClienteDest.RagioneSociale
            edPIVADestinatario.Text = ClienteDest.PIva
            edCFDestinatario.Text = ClienteDest.CodiceFiscale

            edIndirizzoDestinatario.Text = ClienteDest.Indirizzo
            edCAPDestinatario.Text = ClienteDest.CAP
            edCittaDestinatario.Text = ClienteDest.Citta
            edProvinciaDestinatario.Text = ClienteDest.Provincia
            edPaeseDestinatario.Text = ClienteDest.Paese
            edTelDestinatario.Text = ClienteDest.Telefono
            edFaxDestinatario.Text = ClienteDest.Fax

            ' Every row first gets its article's VAT code back, so an exemption left by a previous
            ' recipient does not remain on the rows.
            cmbIva.Value = Nothing
            Me.applicaIva(Nothing)


            ' codIvaCliente is read by ValoriRiga, so it also decides the VAT code of rows added
            ' after this point.
            Me.codIvaCliente = Nothing

            If Not ClienteDest.IVA Is Nothing AndAlso (ClienteDest.IVA.esenzione OrElse ClienteDest.IVA.plafond) Then
                cmbIva.Value = ClienteDest.IVA.codice
                applicaIva(ClienteDest.IVA.codice)
                Me.codIvaCliente = ClienteDest.IVA.codice
            End If

        Catch Ex As Exception

            ' Any failure is shown to the user with the recipient's ID; the fields shown so far
            ' are left as they are.
            frmMsgBox.MostraMessaggio("Errore nella visualizzazione del cliente " & ClienteDest.IDCliente & vbCrLf & Ex.Message,
                                      frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)

        End Try
    End Sub

    ''' <summary>
    ''' Loads the saved rows of an invoice into the grid, computes each row's taxable amount, then
    ''' the totals. CreaNuovaFattura calls it with 0 to bind the grid to a table with the query's
    ''' columns, which the CaricaFatturaDa… methods then fill.
    ''' </summary>
    Private Sub CaricaRighe(Optional ByVal IDTServer As Integer = 0, Optional ByVal abilitaEditor As Boolean = True)
        Dim deduzione, prezzoArt As Decimal
        Dim quantita As Integer
        Dim sconto As Decimal

        Try

            'CREO ADAPTER E COMMAND
            Dim cmd As Common.DbCommand = MyCastDB.NuovoCommand
            ' The adapter fills this table, which then becomes the grid's data source; later code
            ' casts DataSource back to a DataTable.
            Dim dataTable As New DataTable("LoadID")

            Dim dataAdp As Common.DbDataAdapter = MyCastDB.NuovoDataAdapter(cmd)

            ' A gift row keeps its own VAT code; any other row takes the header's VAT code (the
            ' recipient's) when there is one, else its own. Barcode is the smallest barcode of the
            ' article, or the article ID when it has none, and Articolo falls back to the row's
            ' article ID when the article is missing.
            cmd.CommandText = "SELECT  FatturaD.IDArticolo, ISNULL(Articolo.Articolo,FatturaD.IDArticolo) AS Articolo, ISNULL(Articolo.Taglia,'') AS Taglia, ISNULL(Articolo.Colore,'') AS Colore, ISNULL(Articolo.Iva,'') AS IvaArticolo, " & _
                              " FatturaD.Descrizione, FatturaD.Sequenza, FatturaD.PrezzoAnagrafica AS PrezzoArticolo, FatturaD.Prezzo, FatturaD.Sconto, FatturaD.Deduzione," & _
                              "case when FatturaD.IVA=@IvaOmaggi then FatturaD.IVA else ISNULL(FatturaT.IVA, FatturaD.IVA) end AS IVA, FatturaD.Qta AS Quantita, FatturaD.Importo, FatturaD.Note, ISNULL(Barcode.Barcode,Articolo.IDArticolo) AS Barcode " & _
                              "FROM FatturaT INNER JOIN FatturaD ON FatturaT.IDFatturaTServer = FatturaD.IDFatturaTServer LEFT OUTER JOIN Articolo ON FatturaD.IDArticolo = Articolo.IDArticolo LEFT OUTER JOIN (SELECT MIN(Barcode) AS Barcode, IDArticolo FROM Barcode AS Barcode_1 GROUP BY IDArticolo) AS Barcode ON Articolo.IDArticolo = Barcode.IDArticolo " & _
             "WHERE FatturaD.IDFatturaTServer=" & IDTServer & _
             " ORDER BY FatturaD.Sequenza,FatturaD.IDFatturaDServer"

            Dim prmIvaOmaggi As Common.DbParameter = cmd.CreateParameter()
            prmIvaOmaggi.ParameterName = "@IvaOmaggi"
            ' A missing gift code is passed as an empty parameter value, so the CASE never matches
            ' a NULL.
            prmIvaOmaggi.Value = If(CFGManager.CodiceIVAOmaggi, "")
            cmd.Parameters.Add(prmIvaOmaggi)

            'apro connessione al database
            Using conn As Common.DbConnection = SQLDatabase.GetNewOpenConnection

                cmd.Connection = conn
                ' The connection is already open, so Fill uses it and leaves it open for the Using
                ' block to close.
                dataAdp.Fill(dataTable)
                gridArticoli.DataSource = dataTable

            End Using

            dataAdp = Nothing
            dataTable = Nothing

            ' Article rows get their taxable amount from their price, discount and deduction;
            ' discount rows get a share proportional to the rows they discount.
            Dim rows() As Janus.Windows.GridEX.GridEXRow = gridArticoli.GetRows()

            For i As Integer = 0 To rows.Length - 1

                Dim rw As Janus.Windows.GridEX.GridEXRow = rows(i)

                ' Rows with no article ID are skipped; the cast to String is used to tell discount
                ' rows apart.
                If rw.Cells("IdArticolo").Value IsNot Nothing AndAlso CType(rw.Cells("IdArticolo").Value, String) <> "SCONTO" Then

                    ' GetValue and SetValue work on the current row, so each row is made current
                    ' before it is read or written.
                    gridArticoli.Row = rw.Position

                    sconto = CType(gridArticoli.GetValue("Sconto"), Decimal)
                    prezzoArt = CType(gridArticoli.GetValue("PrezzoArticolo"), Decimal)
                    deduzione = CType(gridArticoli.GetValue("Deduzione"), Decimal)
                    quantita = CType(gridArticoli.GetValue("Quantita"), Integer)

                    Dim imponibile As Decimal = Scontrino.CalcolaImporto(quantita, prezzoArt, sconto, deduzione, "VEN", True) - _
                            Scontrino.CalcolaApprossimazione(quantita, prezzoArt, 0D, 0D)
                    ' The VAT is taken out at the article's own code: 122.00 at 22% times 100/122
                    ' gives 100.00, rounded to INT_DECIMALI_CALCOLO_IMPONIBILE decimals.
                    Dim imponibileNetto As Decimal = Math.Round(imponibile * k_StornaIVA(CStr(rw.Cells("IvaArticolo").Value)), INT_DECIMALI_CALCOLO_IMPONIBILE, MidpointRounding.AwayFromZero)

                    gridArticoli.SetValue("Imponibile", imponibileNetto)

                ElseIf rw.Cells("IdArticolo").Value IsNot Nothing AndAlso CType(rw.Cells("IdArticolo").Value, String) = "SCONTO" Then

                    gridArticoli.Row = rw.Position
                    ' A discount row placed before some article rows sees only the rows computed
                    ' so far; CalcolaTotale recomputes every discount row once all article rows
                    ' have their value.
                    Dim imponibileNetto As Decimal = Math.Round(CalcolaImponibileSconto(), INT_DECIMALI_CALCOLO_IMPONIBILE, MidpointRounding.AwayFromZero)

                    gridArticoli.SetValue("Imponibile", imponibileNetto)

                End If

            Next

            ' Fills any missing taxable amounts, recomputes the discount rows and writes the
            ' totals.
            CalcolaTotale()

            ' An archived invoice that is cancelled or locked arrives here with abilitaEditor
            ' False and is shown read-only.
            If abilitaEditor Then
                gridArticoli.EditMode = Janus.Windows.GridEX.EditMode.EditOn
                gridArticoli.Select()
            Else
                disabilitaEditorGriglia()
            End If

        Catch ex As Exception
            MyLog.SystemError("viewFatture", "Errore in CaricoRighe", ex)
            ' The user message adds the inner exception's text when there is one; the error is not
            ' rethrown.
            MyLog.UserError("viewFatture", "Errore in Caricamento dati Righe Bolla: " & ex.Message & If(ex.InnerException Is Nothing, "", " (" & ex.InnerException.Message & ")"), Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Handler for the view-loaded event; it reacts only when the loaded view's name contains this
    ''' view's name, then unsubscribes so it runs once.
    ''' </summary>
    Private Sub VistaCaricata(ByVal Vista As String)
        Dim errore As Boolean = False

        If Vista.Contains(Me.Name) Then
            RemoveHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata

            errore = False

            ' The VAT table must be filled before any row total is computed, since PercentualeIva
            ' reads it.
            caricaIva()

            Try

                ' A selection left in FATSel means an invoice opened from the archive; it is
                ' consumed here so the next opening starts a new invoice.
                If Not frmDorvoRio.FATSel Is Nothing Then

                    daArchivio = True

                    miaFattura = frmDorvoRio.FATSel
                    CaricaFattura(miaFattura)

                    frmDorvoRio.FATSel = Nothing

                Else
                    daArchivio = False

                    ' Cancelling the shop/date dialog, or an unknown shop, jumps to Uscita and
                    ' leaves the view.
                    If Not CreaNuovaFattura(True) Then
                        GoTo SaltaCaricamento
                    End If

                    caricaTaglieColori()

                End If

                frmDorvoRio.FATSel = Nothing

                VisualizzaStatoGiacenza()

                ColoraGriglia()

                AttivaRiga(True)

                ' Exit Sub skips the label below; the Finally block still runs, with errore False.
                Exit Sub

SaltaCaricamento:
                Uscita()

            Catch ex As Exception
                MyLog.SystemError("viewFatture", "Errore in VistaCaricata", ex)
                errore = True
            Finally
                'Visualizzazione del log
                errore = errore And Not frmDorvoRio.VisualizzaLogUtente(Me.TempoFiltroLog, "ERRORI IN LETTURA TRASFERIMENTO", "TR")

                If errore Then
                    frmMsgBox.MostraMessaggio("Errori in caricamento fattura", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                End If
            End Try

        End If


    End Sub

#Region "Fattura: creazione, caricamento, totali e salvataggio"

    ' Origin document of the invoice (delivery note or receipt); every row is saved with it.
    Dim origTipo As String
    ''' <summary>
    ''' Server-side header ID of the origin document; together with its client ID and shop, set only
    ''' by VisualizzaDocumentoOrigine.
    ''' </summary>
    Dim origIDTServer As Integer
    Dim origIDTClient As Integer
    Dim origNegozio As String

    ''' <summary>
    ''' Text form of the BOLLA document type, compared with the origin type to set daBolle.
    ''' </summary>
    Private ReadOnly TipoBolla As String = Manager.Fattura.FatturaManager.TipoDocumento.BOLLA.ToString

    Public Sub New()
        InitializeComponent()
        NGMng = New NegoziManager
        CLMng = New ClientiManager
        stagioneCorrente = CFGManager.StagioneCorrente
        ' Number of decimals used by every rounding of taxable amounts and VAT in this view.
        INT_DECIMALI_CALCOLO_IMPONIBILE = CFGManager.DecimaliInPrezzoTotale
    End Sub

    ''' <summary>
    ''' An invoice issued by the given shop, for the given recipient when it is already known
    ''' (Nothing otherwise): neither is asked for when the view starts.
    ''' </summary>
    Public Sub New(ByVal IDNegozioMittente As String, ByVal ClienteDest As ClientiManager.Cliente)
        ' The parameterless constructor runs first, so NGMng exists before the shop is read.
        Me.New()
        negozioMittente = NGMng.leggiNegozio(IDNegozioMittente)
        clienteDestinatario = ClienteDest
    End Sub

    Private Sub viewFatture_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        uiPanelProva.Text = "Emissione Fatture - Stagione " & stagioneCorrente
        ' The handler is removed by VistaCaricata itself once it has run for this view.
        AddHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
        ' Errors logged from here on are shown by VistaCaricata.
        TempoFiltroLog = Now()
    End Sub

    Private Sub CancellaCampiMittente()
        edNegozioMittente.Clear()
        edClienteMittente.Clear()
        edIndirizzoMittente.Clear()
        edCapMittente.Clear()
        edCittaMittente.Clear()
        edProvinciaMittente.Clear()
        edPaeseMittente.Clear()
    End Sub

    ''' <summary>
    ''' Called before each recipient is shown, so no field of a previous recipient stays on screen.
    ''' </summary>
    Private Sub CancellaCampiDestinatario()
        edIDClienteDestinatario.Clear()
        edRagSocDestinatario.Clear()
        edPIVADestinatario.Clear()
        edCFDestinatario.Clear()
        edIndirizzoDestinatario.Clear()
        edCAPDestinatario.Clear()
        edCittaDestinatario.Clear()
        edProvinciaDestinatario.Clear()
        edPaeseDestinatario.Clear()
        edTelDestinatario.Clear()
        edFaxDestinatario.Clear()
    End Sub

    ''' <summary>
    ''' ClearBeforeFill is set in the designer; the list holds the exempt codes too, which the
    ''' recipient may need.
    ''' </summary>
    Private Sub caricaIva()
        Me.TblIvaTableAdapter.FillEsenti(Me.IvaDataSet.tblIva)
    End Sub

    ''' <summary>
    ''' Rate of a VAT code from tblIva; an empty or unknown code takes the default rate
    ''' (CFGManager.IVA).
    ''' </summary>
    Private Function PercentualeIva(ByVal codice As String) As Decimal
        ' Tries the given code first, then the default code CFGManager.IVA; when neither is found,
        ' or the rate is NULL, it returns Val of the default code, for example 22 for "22".
        Dim riga As IvaDataSet.tblIvaRow = Nothing
        If Not String.IsNullOrEmpty(codice) Then riga = Me.IvaDataSet.tblIva.FindBycod_iva(codice)
        If riga Is Nothing AndAlso Not String.IsNullOrEmpty(CFGManager.IVA) Then riga = Me.IvaDataSet.tblIva.FindBycod_iva(CFGManager.IVA)
        If riga IsNot Nothing AndAlso Not riga.IsNull("prc_iva") Then Return riga.prc_iva
        Return CDec(Val(CFGManager.IVA))
    End Function

    ''' <summary>
    ''' Factor that takes the VAT of the code out of a VAT-inclusive amount: 100 / (100 + rate).
    ''' </summary>
    Private Function k_StornaIVA(ByVal codice As String) As Decimal
        ' At 22% the factor is 100/122, about 0.8197; at a zero rate it is 1, so the whole amount
        ' is taxable.
        Return 100D / (100D + PercentualeIva(codice))
    End Function

    Private Shared Function Testo(ByVal valore As Object) As String
        ' Nothing and DBNull both become "", so callers can test cells with a plain comparison.
        If valore Is Nothing OrElse IsDBNull(valore) Then Return ""
        Return CStr(valore)
    End Function

    Private Shared Function Numero(ByVal valore As Object) As Decimal
        ' Nothing, DBNull and "" become 0; any other text that is not a number makes CDec throw.
        If valore Is Nothing OrElse IsDBNull(valore) OrElse CStr(valore) = "" Then Return 0D
        Return CDec(valore)
    End Function

    ''' <summary>
    ''' Taxable part of the amounts of the article rows (all rows but SCONTO): a discount row
    ''' spreads over the rates of the rows it discounts in that proportion.
    ''' </summary>
    Private Function RapportoImponibile() As Decimal
        ' With rows of 122 (taxable 100) and 110 (taxable 100) the ratio is 200/232, so a discount
        ' of -23.20 gets a taxable amount of -20.00.
        Dim importo, imponibile As Decimal
        For Each rw As Janus.Windows.GridEX.GridEXRow In gridArticoli.GetDataRows()
            Dim id As String = Testo(rw.Cells("IdArticolo").Value)
            If id <> "" AndAlso id <> "SCONTO" Then
                importo += Numero(rw.Cells("Importo").Value)
                imponibile += Numero(rw.Cells("Imponibile").Value)
            End If
        Next
        ' With no article amounts, the ratio falls back to the default rate's factor, so the
        ' division is never by zero.
        If importo = 0 Then Return k_StornaIVA(CFGManager.IVA)
        Return imponibile / importo
    End Function

    ''' <summary>
    ''' Taxable part of the discount on the current row (a SCONTO row).
    ''' </summary>
    Private Function CalcolaImponibileSconto() As Decimal
        ' Works on the current grid row, so the caller must make the discount row current first.
        Return Numero(gridArticoli.GetValue("Importo")) * RapportoImponibile()
    End Function

    ''' <summary>
    ''' Rows without a taxable amount (new, or whose quantity changed) get it from Importo; the
    ''' discount rows follow the others. The totals are taxable amount, VAT by each row's code,
    ''' their sum, and the pieces (discount rows aside).
    ''' </summary>
    Private Sub CalcolaTotale()
        Dim totImponibile, totIva, totQta As Decimal
        Dim righe() As Janus.Windows.GridEX.GridEXRow = gridArticoli.GetDataRows()

        ' Only article rows with a blank taxable amount are filled, such as rows added through
        ' AggiungiRiga, whose Imponibile is DBNull; rows already computed keep their value.
        For Each rw As Janus.Windows.GridEX.GridEXRow In righe
            Dim id As String = Testo(rw.Cells("IdArticolo").Value)
            If id <> "" AndAlso id <> "SCONTO" AndAlso Testo(rw.Cells("Imponibile").Value) = "" Then
                rw.Cells("Imponibile").Value = Math.Round(Numero(rw.Cells("Importo").Value) * k_StornaIVA(Testo(rw.Cells("IvaArticolo").Value)), INT_DECIMALI_CALCOLO_IMPONIBILE, MidpointRounding.AwayFromZero)
            End If
        Next

        ' The ratio is taken after every article row has its taxable amount, so each discount row
        ' gets a share of all of them.
        Dim rapporto As Decimal = RapportoImponibile()
        For Each rw As Janus.Windows.GridEX.GridEXRow In righe
            Dim id As String = Testo(rw.Cells("IdArticolo").Value)
            ' Rows without an article ID, such as a blank line, count toward no total.
            If id = "" Then Continue For
            If id = "SCONTO" Then
                rw.Cells("Imponibile").Value = Math.Round(Numero(rw.Cells("Importo").Value) * rapporto, INT_DECIMALI_CALCOLO_IMPONIBILE, MidpointRounding.AwayFromZero)
            Else
                ' Only article rows add to the pieces count.
                totQta += Numero(rw.Cells("Quantita").Value)
            End If
            totImponibile += Numero(rw.Cells("Imponibile").Value)
            totIva += ValoreIva(rw)
        Next

        ' The total is taxable amount plus VAT, so with rows at the article's own rate it equals
        ' the sum of the row amounts.
        edTotaleImponibile.Value = totImponibile
        edTotaleIVA.Value = totIva
        edTotale.Value = totImponibile + totIva
        edNrCapi.Value = totQta
    End Sub

    ''' <summary>
    ''' VAT of a row, whose amount includes it: at the rate its taxable amount was taken out at, the
    ''' rest of the amount, so that the two add up to it and the invoice to its document's amount;
    ''' at another rate (the recipient's exemption), the VAT of its taxable amount at that rate.
    ''' </summary>
    Private Function ValoreIva(ByVal rw As Janus.Windows.GridEX.GridEXRow) As Decimal
        Dim imponibile As Decimal = Numero(rw.Cells("Imponibile").Value)
        Dim aliquota As Decimal = PercentualeIva(Testo(rw.Cells("IVA").Value))
        ' Rates are compared, not codes, so two codes with the same rate take this branch. An
        ' amount of 10.00 at 22% has taxable 8.20 (10 × 100/122 = 8.1967, rounded), so its VAT is
        ' 1.80 and no cent is lost to rounding.
        If aliquota = PercentualeIva(Testo(rw.Cells("IvaArticolo").Value)) Then Return Numero(rw.Cells("Importo").Value) - imponibile
        ' For an exempt recipient at 0% with taxable 100.00 the VAT is 0.00, and the row then
        ' counts 100.00 toward the total instead of its 122.00.
        Return Math.Round(imponibile * aliquota / 100D, INT_DECIMALI_CALCOLO_IMPONIBILE, MidpointRounding.AwayFromZero)
    End Function

    ''' <summary>
    ''' Puts the recipient's VAT code (an exemption) on every row, or with Nothing gives each row
    ''' back its article's code; gift rows keep their own code.
    ''' </summary>
    Private Sub applicaIva(ByVal codice As String)
        ' A missing gift code is treated as "", so when no gift code is configured every article
        ' row is changed.
        Dim ivaOmaggi As String = If(CFGManager.CodiceIVAOmaggi, "")
        For Each rw As Janus.Windows.GridEX.GridEXRow In gridArticoli.GetDataRows()
            If Testo(rw.Cells("IdArticolo").Value) <> "" AndAlso (ivaOmaggi = "" OrElse Testo(rw.Cells("IVA").Value) <> ivaOmaggi) Then
                ' Only the IVA code changes; Imponibile stays as taken out at the article's rate,
                ' so ValoreIva alone reflects the new code.
                rw.Cells("IVA").Value = If(String.IsNullOrEmpty(codice), Testo(rw.Cells("IvaArticolo").Value), codice)
            End If
        Next
        ' Recomputes the totals so the new VAT shows at once.
        CalcolaTotale()
    End Sub

    ''' <summary>
    ''' A cancelled or locked invoice is shown read-only.
    ''' </summary>
    Private Sub disabilitaEditorGriglia()
        gridArticoli.EditMode = Janus.Windows.GridEX.EditMode.EditOff
        gridArticoli.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.False
        gridArticoli.AllowAddNew = Janus.Windows.GridEX.InheritableBoolean.False
        gridArticoli.AllowDelete = Janus.Windows.GridEX.InheritableBoolean.False
        ' The confirm button is disabled too, so a read-only invoice cannot be confirmed from this
        ' view.
        btnConferma.Enabled = False
    End Sub

    Private Sub caricaTaglieColori()
        Dim myMng As New DesvarManager
        ' Binds the grid's size and colour drop-downs to the lists read for TAGLIA and COLORE;
        ' VistaCaricata calls this only for a new invoice.
        CType(gridArticoli.DropDowns("Taglie"), Janus.Windows.GridEX.GridEX).SetDataBinding(myMng.leggi("TAGLIA", ""), "Taglia")
        CType(gridArticoli.DropDowns("Colori"), Janus.Windows.GridEX.GridEX).SetDataBinding(myMng.leggi("COLORE", ""), "Colore")
        myMng = Nothing
    End Sub

    ''' <summary>
    ''' Stock of each article row in the issuing shop.
    ''' </summary>
    Private Sub VisualizzaStatoGiacenza()
        ' Needs negozioMittente to be set; each article row gets the stock of its article in that
        ' shop, and discount rows get none.
        Dim GCMng As New GiacenzeManager
        For Each rw As Janus.Windows.GridEX.GridEXRow In gridArticoli.GetDataRows()
            Dim id As String = Testo(rw.Cells("IdArticolo").Value)
            If id <> "" AndAlso id <> "SCONTO" Then rw.Cells("Giacenza").Value = GCMng.RilevaGiacenzaArticolo(id, negozioMittente.IDNegozio)
        Next
    End Sub

    ''' <summary>
    ''' Stock at or below the thresholds: GreenYellow for SogliaAvvisoGiacenza, Red for
    ''' Soglia2AvvisoGiacenza; the higher threshold goes first so the lower one shows where both
    ''' apply.
    ''' </summary>
    Private Sub ColoraGriglia()
        ' Nothing is coloured unless CFGManager.ColoraGiacenza is set.
        If Not CFGManager.ColoraGiacenza Then Exit Sub
        Dim soglie As New List(Of KeyValuePair(Of Decimal, Color))
        soglie.Add(New KeyValuePair(Of Decimal, Color)(CFGManager.SogliaAvvisoGiacenza, Color.GreenYellow))
        soglie.Add(New KeyValuePair(Of Decimal, Color)(CFGManager.Soglia2AvvisoGiacenza, Color.Red))
        ' With thresholds 5 (green) and 2 (red) the order is kept: stock 4 turns green and stock 1
        ' red. With 2 (green) and 5 (red) the list is reversed, so stock 4 is red and stock 1
        ' green.
        If CFGManager.Soglia2AvvisoGiacenza > CFGManager.SogliaAvvisoGiacenza Then soglie.Reverse()
        For Each soglia As KeyValuePair(Of Decimal, Color) In soglie
            Dim grig As New Janus.Windows.GridEX.GridEXFormatCondition(gridArticoli.RootTable.Columns("Giacenza"), Janus.Windows.GridEX.ConditionOperator.LessThanOrEqualTo, soglia.Key)
            grig.FormatStyle.BackColor = soglia.Value
            gridArticoli.RootTable.FormatConditions.Add(grig)
        Next
    End Sub

    ''' <summary>
    ''' With nuovaRiga the new-row line takes the cursor in edit; otherwise the last row is
    ''' selected. Returns the row, or -1 when there is none.
    ''' </summary>
    Private Function AttivaRiga(Optional ByVal nuovaRiga As Boolean = False) As Integer
        Try
            If nuovaRiga Then
                ' With three data rows at positions 0 to 2, position 3 is the line after them,
                ' where a new row is entered.
                gridArticoli.Row = gridArticoli.GetDataRows().Length()
                gridArticoli.EditMode = Janus.Windows.GridEX.EditMode.EditOn
                gridArticoli.Select()
                Return gridArticoli.Row
            ElseIf gridArticoli.GetDataRows.Length > 0 Then
                gridArticoli.Row = gridArticoli.GetDataRows.Length() - 1
                gridArticoli.EditMode = Janus.Windows.GridEX.EditMode.EditOff
                gridArticoli.Select()
                Return gridArticoli.Row
            End If
            Return -1
        Catch ex As Exception
            ' Any failure while moving the cursor gives -1, as when there are no rows, and is not
            ' logged.
            Return -1
        End Try
    End Function

    Private Sub Uscita()
        If frmDorvoRio.DatiModificati Then
            ' Answering No leaves the view open and the data untouched.
            If Not frmMsgBox.MostraMessaggio("SEI SICURO DI VOLER USCIRE SENZA SALVARE I DATI?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then Exit Sub
        End If

        ' The menu is re-enabled here because loading from a delivery note or a receipt disables
        ' it.
        frmDorvoRio.AbilitazioneMenu(True)
        ' An invoice opened from the archive goes back to the archive.
        If daArchivio Then
            frmDorvoRio.objCurrentView.LoadObjectView("DorvoRio.viewArchivioFatture")
        Else
            frmDorvoRio.objCurrentView.UnloadObjectView()
        End If
    End Sub

    ''' <summary>
    ''' Returns False when the shop/date dialog is cancelled or the shop is unknown. A shop given
    ''' to the constructor is not asked for.
    ''' </summary>
    Private Function CreaNuovaFattura(ByVal ChiediDati As Boolean) As Boolean
        ' Starts a blank invoice: clears the identity of any previous invoice, asks for shop and
        ' date when needed, binds empty rows and shows the shop and the recipient.
        Try
            daArchivio = False
            miaFattura = Nothing
            IDFatturaTServer = 0
            IDFatturaTClient = 0
            Dim dataFattura As Date = Now.Date

            ' The dialog's date replaces today's only when the dialog is shown; otherwise the
            ' invoice is dated today.
            If ChiediDati AndAlso negozioMittente Is Nothing Then
                Dim fNegozioData As New frmRichiediNegozioData("NUOVA FATTURA", "Dati Fattura", False)
                fNegozioData.ShowDialog(frmDorvoRio)
                If fNegozioData.DialogResult <> DialogResult.OK Then Return False
                negozioMittente = NGMng.leggiNegozio(fNegozioData.IDNegozio)
                dataFattura = fNegozioData.Data
            End If
            If negozioMittente Is Nothing Then Return False

            ' Binds the grid to a table with the query's columns, which rows typed in or brought
            ' from another document are added to.
            CaricaRighe(0)
            ' A new invoice has no origin document, so the origin fields and the daBolle and
            ' daScontrini flags are cleared.
            VisualizzaDocumentoOrigine(Nothing, 0, 0, Nothing, "", Nothing)
            edNote.Clear()

            ' The counter is read for the year of DataFatturaNegozio: today's, then a date of
            ' another year takes that year's number (ccDataFatt_ValueChanged).
            DataFatturaNegozio = Now.Date
            VisualizzaDatiMittente(negozioMittente)
            ' Set after VisualizzaDatiMittente, which resets the date to today, so the date chosen
            ' in the dialog is the one that stays.
            ccDataFatt.Value = dataFattura

            CancellaCampiDestinatario()
            ' A recipient given to the constructor is shown, and its exemption applied, without
            ' being asked for.
            If clienteDestinatario IsNot Nothing Then VisualizzaDatiDestinatario(clienteDestinatario)
            Return True
        Catch ex As Exception
            MyLog.SystemError("viewFatture", "Errore in CreaNuovaFattura", ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Stores the origin document in the orig* fields, sets the daBolle and daScontrini flags from
    ''' its type, and shows it; a Nothing type clears both flags.
    ''' </summary>
    Private Sub VisualizzaDocumentoOrigine(ByVal Tipo As String, ByVal IDTServer As Integer, ByVal IDTClient As Integer, ByVal IDNegozio As String, ByVal NumeroDoc As String, ByVal DataDoc As Object)
        origTipo = Tipo
        origIDTServer = IDTServer
        origIDTClient = IDTClient
        origNegozio = IDNegozio
        daBolle = (Tipo = TipoBolla)
        daScontrini = (Tipo = Manager.Fattura.FatturaManager.TipoDocumento.SCONTRINO.ToString)
        edTipoDocumentoOrigine.Text = If(Tipo, "")
        edIDDocumentoT.Text = If(IDTServer = 0, "", IDTServer.ToString)
        edIDNegozioDocumento.Text = If(IDNegozio, "")
        edNumeroDocumentoOrigine.Text = NumeroDoc
        ' A Nothing date leaves the field blank; any other value goes through CDate and is shown
        ' as a short date.
        edDataDocumento.Text = If(DataDoc Is Nothing, "", CDate(DataDoc).ToShortDateString)
    End Sub

    ''' <summary>
    ''' An invoice from the archive: its own number and date, the recipient as it was invoiced,
    ''' its rows; read-only when cancelled or locked.
    ''' </summary>
    Private Sub CaricaFattura(ByVal fatt As Manager.Fattura.FatturaManager.Fattura)
        IDFatturaTServer = fatt.IDFatturaTServer
        IDFatturaTClient = fatt.IDFatturaTClient
        SyncCS = fatt.SyncCS
        DataFatturaNegozio = fatt.Data
        negozioMittente = NGMng.leggiNegozio(fatt.IDNegozio)
        VisualizzaDatiMittente(negozioMittente)

        ' The stored number is the prefix followed by the digits.
        Dim prefisso As String = fatt.Numero.TrimEnd("0123456789".ToCharArray)
        edPrefissoFattNegozio.Text = prefisso
        ' cntFatt is the counter read by VisualizzaDatiMittente; when that call failed before
        ' reading it, the previous format is kept.
        If cntFatt IsNot Nothing Then
            edNumFatt.FormatString = "".PadLeft(cntFatt.PadLen, cntFatt.PadChar)
            edNumFatt.MaxLength = cntFatt.PadLen
        End If
        edNumFatt.Value = CInt(Val(fatt.Numero.Substring(prefisso.Length)))
        NumeroFatturaNegozio = CInt(edNumFatt.Value)
        ccDataFatt.Value = fatt.Data

        CancellaCampiDestinatario()
        edIDClienteDestinatario.Text = fatt.IDClienteFatt.ToString
        edRagSocDestinatario.Text = fatt.RagioneSociale
        edPIVADestinatario.Text = fatt.PIVA
        edCFDestinatario.Text = fatt.CF
        edIndirizzoDestinatario.Text = fatt.Indirizzo
        edCAPDestinatario.Text = fatt.CAP
        edCittaDestinatario.Text = fatt.Citta
        edProvinciaDestinatario.Text = fatt.Provincia
        edPaeseDestinatario.Text = fatt.Paese
        edTelDestinatario.Text = fatt.Telefono
        edFaxDestinatario.Text = fatt.Fax
        ' An invoice saved without a VAT code has no recipient exemption, so rows added later take
        ' their article's code.
        codIvaCliente = If(fatt.IVA = "", Nothing, fatt.IVA)
        cmbIva.Value = codIvaCliente
        edNote.Text = fatt.Note

        ' The origin's server ID and shop are read from the first row; an invoice with no rows
        ' keeps only the type and client ID.
        If fatt.Righe.Count > 0 Then
            VisualizzaDocumentoOrigine(fatt.DocOrigineTipo, fatt.Righe(0).DocOrigineIDTServer, fatt.DocOrigineIDDocClient, fatt.Righe(0).IDNegozioOrigine, "", Nothing)
        Else
            VisualizzaDocumentoOrigine(fatt.DocOrigineTipo, 0, fatt.DocOrigineIDDocClient, Nothing, "", Nothing)
        End If

        ' The rows can be edited only when the invoice is neither locked nor cancelled.
        Dim modificabile As Boolean = fatt.NonModificabile = 0 AndAlso fatt.Annullata = CInt(Manager.Fattura.FatturaManager.Annullata.NonAnnullata)
        CaricaRighe(fatt.IDFatturaTServer, modificabile)
    End Sub

    ''' <summary>
    ''' The invoice of a delivery note: its shop, its recipient (the customer of the note when it
    ''' has one) and its rows.
    ''' </summary>
    Public Sub CaricaFatturaDaTrasferimento(ByVal Trasf As Manager.TrasferimentoManager.Trasferimento)
        ' Called from outside the view after it has loaded, since it adds to the DataTable bound
        ' by CaricaRighe.
        Try
            appBolla = Trasf
            ' The shop is read and shown again only when it differs from the current one, so the
            ' number already shown is kept otherwise.
            If negozioMittente Is Nothing OrElse negozioMittente.IDNegozio <> Trasf.IDNegozioMittente Then
                negozioMittente = NGMng.leggiNegozio(Trasf.IDNegozioMittente)
                VisualizzaDatiMittente(negozioMittente)
            End If

            VisualizzaDocumentoOrigine(TipoBolla, Trasf.IDTrasferimentoTServer, Trasf.IDTrasferimentoTClient, Trasf.IDNegozioMittente,
                                       Trasf.NumeroTrasferimentoNegozio.ToString, Trasf.DataTrasferimentoNegozio)

            Dim cliente As ClientiManager.Cliente = Nothing
            ' The note's customer ID is optional; without it, or when the customer cannot be read,
            ' the recipient data stored on the note is shown instead.
            If Trasf.IDClienteDestinazione.HasValue Then cliente = CLMng.leggiCliente(Trasf.IDClienteDestinazione.Value.ToString)
            If cliente IsNot Nothing Then
                ' Showing the recipient before the rows are added sets codIvaCliente, which
                ' ValoriRiga gives to each new row.
                VisualizzaDatiDestinatario(cliente)
            Else
                CancellaCampiDestinatario()
                edRagSocDestinatario.Text = Trasf.RagioneSocialeDestinatario
                edPIVADestinatario.Text = Trasf.PIVADestinatario
                edCFDestinatario.Text = Trasf.CFDestinatario
                edIndirizzoDestinatario.Text = Trasf.IndirizzoDestinatario
                edCAPDestinatario.Text = Trasf.CAPDestinatario
                edCittaDestinatario.Text = Trasf.CittaDestinatario
                edProvinciaDestinatario.Text = Trasf.ProvinciaDestinatario
                edPaeseDestinatario.Text = Trasf.PaeseDestinatario
                edTelDestinatario.Text = Trasf.TelefonoDestinatario
                edFaxDestinatario.Text = Trasf.FaxDestinatario
            End If
            edNote.Text = Trasf.Note

            Dim dt As DataTable = CType(gridArticoli.DataSource, DataTable)
            For Each riga As Manager.TrasferimentoManager.RigaTrasferimento In Trasf.Righe
                AggiungiRigaDocumento(dt, riga.IDArticolo, riga.PrezzoArticolo, riga.Prezzo, riga.Sconto, riga.Deduzione, riga.Quantita, riga.Importo, riga.NRiga, riga.Note)
            Next

            ' The added rows have no taxable amount yet; CalcolaTotale computes it and the totals.
            CalcolaTotale()
            VisualizzaStatoGiacenza()
            AttivaRiga(True)
            ' The menu stays disabled until Uscita re-enables it.
            frmDorvoRio.AbilitazioneMenu(False)
        Catch ex As Exception
            MyLog.SystemError("viewFatture", "Errore in CaricaFatturaDaTrasferimento", ex)
            frmMsgBox.MostraMessaggio("Errore nel caricamento della bolla in fattura:" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' The invoice of a receipt: its shop, its customer when it has one, and its rows as sold.
    ''' </summary>
    Public Sub CaricaFatturaDaScontrino(ByVal Sc As ScontrinoManager.Scontrino)
        Try
            appSc = Sc
            If negozioMittente Is Nothing OrElse negozioMittente.IDNegozio <> Sc.IDNegozio Then
                negozioMittente = NGMng.leggiNegozio(Sc.IDNegozio)
                VisualizzaDatiMittente(negozioMittente)
            End If

            VisualizzaDocumentoOrigine(Manager.Fattura.FatturaManager.TipoDocumento.SCONTRINO.ToString, Sc.IDScontrinoTServer, Sc.IDScontrinoTClient, Sc.IDNegozio,
                                       Sc.NumeroScFiscale.ToString, Sc.Data)
            ' A customer ID of 0 means the receipt has no customer, and the recipient fields stay
            ' as they were.
            If Sc.IDCliente <> 0 Then VisualizzaDatiDestinatario(CLMng.leggiCliente(Sc.IDCliente.ToString))
            edNote.Text = Sc.Note

            ' Rows are added to the table bound by CaricaRighe, after the recipient, so they take
            ' its exemption.
            Dim dt As DataTable = CType(gridArticoli.DataSource, DataTable)
            For Each riga As ScontrinoManager.Scontrino.Riga In Sc.Righe
                AggiungiRigaDocumento(dt, riga.IDArticolo, riga.PrezzoArticolo, riga.Prezzo, riga.Sconto, riga.Deduzione, riga.Quantita, riga.Importo, riga.NRiga, riga.Note)
            Next

            CalcolaTotale()
            VisualizzaStatoGiacenza()
            AttivaRiga(True)
            frmDorvoRio.AbilitazioneMenu(False)
        Catch ex As Exception
            MyLog.SystemError("viewFatture", "Errore in CaricaFatturaDaScontrino", ex)
            frmMsgBox.MostraMessaggio("Errore nel caricamento dello scontrino in fattura:" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' A row of the source document (a transfer's or a receipt's line) added to the invoice as it was sold;
    ''' the article's own price when the line kept none. Its deduction is what takes that price, with the
    ''' line's discount, to its amount, as CaricaRighe reads a saved row (a note at cost discounts its cost).
    ''' </summary>
    Private Sub AggiungiRigaDocumento(ByVal dt As DataTable, ByVal IDArticolo As String, ByVal PrezzoArticolo As Decimal, ByVal Prezzo As Decimal, ByVal Sconto As Decimal,
                                      ByVal Deduzione As Decimal, ByVal Quantita As Decimal, ByVal Importo As Decimal, ByVal NRiga As Integer, ByVal Note As String)
        Dim art As New Manager.ArticoliManager.Articolo(IDArticolo)
        ' A line with no article price takes its sale price as that price.
        If PrezzoArticolo = 0 Then PrezzoArticolo = Prezzo
        ' For instance, when CalcolaImporto gives 100 for 2 pieces at 50 with no discount and the
        ' line's amount is 90, the deduction is 10, so the row rebuilds the same amount when it is
        ' read back.
        Deduzione = Scontrino.CalcolaImporto(Quantita, PrezzoArticolo, Sconto, 0D, "VEN", True) - Importo
        Dim valori As Dictionary(Of String, Object) = ValoriRiga(art, art.Descrizione, PrezzoArticolo, Prezzo,
                                                                Sconto, Deduzione, Quantita, Importo, NRiga)
        valori("IDArticolo") = IDArticolo
        valori("Note") = Note
        ' Rows without a barcode show the article ID, as the load query does.
        valori("Barcode") = If(art.Barcode = "", IDArticolo, art.Barcode)
        AggiungiRiga(dt, valori)
    End Sub

    Private Shared Sub AggiungiRiga(ByVal dt As DataTable, ByVal valori As Dictionary(Of String, Object))
        Dim dr As DataRow = dt.NewRow
        For Each kv As KeyValuePair(Of String, Object) In valori
            ' Keys that are not columns of the table are skipped, and Nothing becomes DBNull,
            ' which CalcolaTotale reads as a missing taxable amount.
            If dt.Columns.Contains(kv.Key) Then dr(kv.Key) = If(kv.Value, DBNull.Value)
        Next
        dt.Rows.Add(dr)
    End Sub

    ''' <summary>
    ''' The grid values of an article row; the row's VAT is the recipient's exemption when there
    ''' is one, else the article's.
    ''' </summary>
    Private Function ValoriRiga(ByVal art As Manager.ArticoliManager.Articolo, ByVal Descrizione As String, ByVal PrezzoArticolo As Decimal, ByVal Prezzo As Decimal,
                                ByVal Sconto As Decimal, ByVal Deduzione As Decimal, ByVal Quantita As Decimal, ByVal Importo As Decimal, ByVal Sequenza As Integer) As Dictionary(Of String, Object)
        ' The keys match the columns of the load query plus Imponibile; it is left empty so
        ' CalcolaTotale computes it.
        Dim valori As New Dictionary(Of String, Object)
        valori("IDArticolo") = art.IdArticolo
        valori("Articolo") = If(art.Articolo, "")
        valori("Taglia") = If(art.Taglia, "")
        valori("Colore") = If(art.Colore, "")
        valori("IvaArticolo") = art.AliquotaIva
        valori("Descrizione") = Descrizione
        valori("Sequenza") = Sequenza
        valori("PrezzoArticolo") = PrezzoArticolo
        valori("Prezzo") = Prezzo
        valori("Sconto") = Sconto
        valori("Deduzione") = Deduzione
        ' codIvaCliente is set only for an exempt or plafond recipient, so a plain recipient
        ' leaves the article's own code.
        valori("IVA") = If(String.IsNullOrEmpty(codIvaCliente), art.AliquotaIva, codIvaCliente)
        valori("Quantita") = Quantita
        valori("Importo") = Importo
        valori("Imponibile") = Nothing
        Return valori
    End Function

    ''' <summary>
    ''' Fills the row being entered with the article at the shop's price for the invoice date.
    ''' </summary>
    Private Function VisualizzaArticoloScelto(ByVal Articolo As Manager.ArticoliManager.Articolo, ByVal Quantita As Integer, ByVal Sequenza As Integer) As Boolean
        Try
            ' Price comes from the shop's price list at the invoice date, with no discount or
            ' deduction, so the amount is quantity times price as CalcolaImporto gives it.
            Dim prezzo As Decimal = Articolo.Prezzo(negozioMittente.Listino, DataFatturaNegozio)
            ScriviRigaCorrente(ValoriRiga(Articolo, Articolo.Descrizione, prezzo, prezzo, 0D, 0D, Quantita,
                                          Scontrino.CalcolaImporto(Quantita, prezzo, 0D, 0D, "VEN", True), Sequenza))
            Return True
        Catch ex As Exception
            MyLog.SystemError("viewFatture", "Errore in VisualizzaArticoloScelto", ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The chosen pieces of a complete article: the first fills the row being entered, the others
    ''' follow as rows of their own, each with its own description and price.
    ''' </summary>
    Private Function VisualizzaArticoloScelto(ByVal Lista As List(Of Manager.ArticoliManager.Spezzato), ByVal Quantita As Integer, ByVal Sequenza As Integer) As Boolean
        Try
            ' Every piece's row carries the code, VAT and barcode of the article of the first
            ' piece; an empty list throws here and the method returns False.
            Dim artCompleto As New Manager.ArticoliManager.Articolo(Lista(0).IdArticolo)
            For i As Integer = 0 To Lista.Count - 1
                Dim prezzo As Decimal = Lista(i).Prezzo(negozioMittente.Listino, DataFatturaNegozio)
                Dim valori As Dictionary(Of String, Object) = ValoriRiga(artCompleto, Lista(i).Descrizione, prezzo, prezzo, 0D, 0D, Quantita,
                                                                        Scontrino.CalcolaImporto(Quantita, prezzo, 0D, 0D, "VEN", True), Sequenza + i)
                If i = 0 Then
                    ScriviRigaCorrente(valori)
                Else
                    valori("Barcode") = If(artCompleto.Barcode = "", artCompleto.IdArticolo, artCompleto.Barcode)
                    AggiungiRiga(CType(gridArticoli.DataSource, DataTable), valori)
                End If
            Next
            Return True
        Catch ex As Exception
            MyLog.SystemError("viewFatture", "Errore in VisualizzaArticoloScelto (spezzati)", ex)
            Return False
        End Try
    End Function

    Private Sub ScriviRigaCorrente(ByVal valori As Dictionary(Of String, Object))
        For Each kv As KeyValuePair(Of String, Object) In valori
            ' Writes each value into the same-named column of the current grid row.
            gridArticoli.SetValue(kv.Key, kv.Value)
        Next
        ' The stock shown is that of the row's article in the issuing shop.
        gridArticoli.SetValue("Giacenza", New GiacenzeManager().RilevaGiacenzaArticolo(Testo(valori("IDArticolo")), negozioMittente.IDNegozio))
    End Sub

    ''' <summary>
    ''' Cancelling returns Nothing; a choice covering fewer pieces than the article has returns that
    ''' choice; choosing every piece returns an empty list, and so does an empty choice.
    ''' </summary>
    Private Function SelezioneSpezzato(ByRef artCompleto As Manager.ArticoliManager.Articolo) As List(Of Manager.ArticoliManager.Spezzato)
        Dim lstSpezzato As List(Of Manager.ArticoliManager.Spezzato) = artCompleto.leggiSpezzati
        Dim selezione As New frmSelezionaFigli(lstSpezzato, True, False)
        selezione.ShowDialog(frmDorvoRio)
        If selezione.DialogResult <> DialogResult.OK Then Return Nothing
        If selezione.ListaSelezionati.Count <> lstSpezzato.Count Then Return selezione.ListaSelezionati
        Return New List(Of Manager.ArticoliManager.Spezzato)
    End Function

#End Region

End Class
