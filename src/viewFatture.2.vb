Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager

Partial Public Class viewFatture
    Inherits viewBase

    Private Function SalvataggiEffettuati() As Integer
        ' SyncCS <> comparisons are never true for NULL, so rows whose SyncCS is NULL are left out
        ' of the count, as are rows holding any of the three listed values.
        Dim cmd As Common.DbCommand = MyCastDB.NuovoCommand("SELECT COUNT(*) AS cnt FROM FatturaT WHERE  (SyncCS <> N'SERVERELI') AND (SyncCS <> N'NEWELI') AND (SyncCS <> N'ELI')")
        Try
            Using conn As Common.DbConnection = SQLDatabase.GetNewOpenConnection
                cmd.Connection = conn
                Return CType(cmd.ExecuteScalar(), Integer)
            End Using
        Catch ex As Exception
            ' Any failure (connection or query) returns 0, which looks the same as having no saved
            ' invoices.
            Return 0
        End Try

    End Function

    Private Sub CaricaDesVar(ByVal Codice As String, combo As Janus.Windows.EditControls.UIComboBox, Optional ByVal TipoSelezionato As String = "")
        Dim desvarLista As List(Of fendalia.common.DesvarManager.DesVar)
        Dim selected As fendalia.common.DesvarManager.DesVar = Nothing

        desvarLista = DVMng.leggi(Codice, "")

        'Aggiorna Combobox Lista Tipo Documento
        combo.Items.Clear()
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

        ' The counter depends on the shop's customer, the year of the chosen date and ma. Changing
        ' the date to another year needs a new counter.
        cntFatt = manager.Fattura.FatturaManager.contatoreFatture.getContatore(negozioMittente.Cliente, Year(ccDataFatt.Value), negozioMittente.ma)

        edNumFatt.Value = cntFatt.Progressivo
        ' The format is PadLen copies of PadChar. With PadLen 5 and PadChar "0" it is "00000", so
        ' 42 shows as 00042. MaxLength keeps input within that width.
        edNumFatt.FormatString = "".PadLeft(cntFatt.PadLen, cntFatt.PadChar)
        edNumFatt.MaxLength = cntFatt.PadLen
        edNumFatt.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far

        edPrefissoFattNegozio.Text = cntFatt.Prefisso
        edPrefissoFattNegozio.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far

    End Sub

    Private Sub VisualizzaDatiMittente(ByVal NegozioMitt As NegoziManager.Negozio)
        Dim cliente As ClientiManager.Cliente
        Dim clienteMng As ClientiManager

        Try

            If NegozioMitt Is Nothing Then
                Exit Sub
            End If

            Me.CancellaCampiMittente()

            clienteMng = New ClientiManager
            cliente = clienteMng.leggiCliente(NegozioMitt.Cliente)

            edClienteMittente.Text = cliente.RagioneSociale
            edIndirizzoMittente.Text = cliente.Indirizzo
            edCittaMittente.Text = cliente.Citta
            edCapMittente.Text = cliente.CAP
            edProvinciaMittente.Text = cliente.Provincia
            edPaeseMittente.Text = cliente.Paese
            edNegozioMittente.Text = negozioMittente.Descrizione

            cliente = Nothing
            clienteMng = Nothing

            cntFatt = manager.Fattura.FatturaManager.contatoreFatture.getContatore(NegozioMitt.Cliente, Year(Me.DataFatturaNegozio), negozioMittente.ma)

            ' Only a new invoice gets the next number and today's date. Invoices opened from the
            ' archive keep their own.
            If daArchivio = False Then
                Me.NumeroFatturaNegozio = cntFatt.Progressivo
                edNumFatt.Value = NumeroFatturaNegozio
                edNumFatt.FormatString = "".PadLeft(cntFatt.PadLen, cntFatt.PadChar)
                edNumFatt.MaxLength = cntFatt.PadLen
                edNumFatt.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far

                edPrefissoFattNegozio.Text = cntFatt.Prefisso
                edPrefissoFattNegozio.TextAlignment = Janus.Windows.GridEX.TextAlignment.Far

                Me.DataFatturaNegozio = Now.Date
                Me.ccDataFatt.Value = Me.DataFatturaNegozio

            End If


        Catch ex As Exception
            ' Every exception lands here, including a NullReferenceException when leggiCliente
            ' returns Nothing.
            frmMsgBox.MostraMessaggio("Negozio " & NegozioMitt.ma & " non codificato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try

    End Sub

    Private Sub VisualizzaDatiDestinatario(ByVal ClienteDest As ClientiManager.Cliente)
        Try

            If ClienteDest Is Nothing Then
                Exit Sub
            End If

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

            ' The previous customer's VAT is cleared first so an exemption does not carry over to
            ' the next customer.
            cmbIva.Value = Nothing
            Me.applicaIva(Nothing)


            Me.codIvaCliente = Nothing

            ' Only exemption or plafond codes are preselected. Ordinary customers leave the VAT
            ' combo empty.
            If Not ClienteDest.IVA Is Nothing AndAlso (ClienteDest.IVA.esenzione OrElse ClienteDest.IVA.plafond) Then
                cmbIva.Value = ClienteDest.IVA.codice
                applicaIva(ClienteDest.IVA.codice)
                Me.codIvaCliente = ClienteDest.IVA.codice
            End If

        Catch Ex As Exception

            frmMsgBox.MostraMessaggio("Errore nella visualizzazione del cliente " & ClienteDest.IDCliente & vbCrLf & Ex.Message,
                                      frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)

        End Try
    End Sub

    Private Sub CaricaRighe(Optional ByVal IDTServer As Integer = 0, Optional ByVal abilitaEditor As Boolean = True)
        Dim deduzione, prezzoArt As Decimal
        Dim quantita As Integer
        Dim sconto As Decimal

        Try

            'CREO ADAPTER E COMMAND
            Dim cmd As Common.DbCommand = MyCastDB.NuovoCommand
            Dim dataTable As New DataTable("LoadID")

            Dim dataAdp As Common.DbDataAdapter = MyCastDB.NuovoDataAdapter(cmd)

            ' Gift lines keep their own VAT code. Other lines take the header VAT when it is set
            ' and fall back to the line VAT otherwise. Unknown articles show their ID as name, and
            ' the barcode is the smallest one for the article.
            cmd.CommandText = "SELECT  FatturaD.IDArticolo, ISNULL(Articolo.Articolo,FatturaD.IDArticolo) AS Articolo, ISNULL(Articolo.Taglia,'') AS Taglia, ISNULL(Articolo.Colore,'') AS Colore, ISNULL(Articolo.Iva,'') AS IvaArticolo, " & _
                              " FatturaD.Descrizione, FatturaD.Sequenza, FatturaD.PrezzoAnagrafica AS PrezzoArticolo, FatturaD.Prezzo, FatturaD.Sconto, FatturaD.Deduzione," & _
                              "case when FatturaD.IVA=@IvaOmaggi then FatturaD.IVA else ISNULL(FatturaT.IVA, FatturaD.IVA) end AS IVA, FatturaD.Qta AS Quantita, FatturaD.Importo, FatturaD.Note, ISNULL(Barcode.Barcode,Articolo.IDArticolo) AS Barcode " & _
                              "FROM FatturaT INNER JOIN FatturaD ON FatturaT.IDFatturaTServer = FatturaD.IDFatturaTServer LEFT OUTER JOIN Articolo ON FatturaD.IDArticolo = Articolo.IDArticolo LEFT OUTER JOIN (SELECT MIN(Barcode) AS Barcode, IDArticolo FROM Barcode AS Barcode_1 GROUP BY IDArticolo) AS Barcode ON Articolo.IDArticolo = Barcode.IDArticolo " & _
             "WHERE FatturaD.IDFatturaTServer=" & IDTServer & _
             " ORDER BY FatturaD.Sequenza,FatturaD.IDFatturaDServer"

            Dim prmIvaOmaggi As Common.DbParameter = cmd.CreateParameter()
            prmIvaOmaggi.ParameterName = "@IvaOmaggi"
            ' A Nothing code is replaced so the parameter always carries a value.
            prmIvaOmaggi.Value = If(CFGManager.CodiceIVAOmaggi, "")
            cmd.Parameters.Add(prmIvaOmaggi)

            'apro connessione al database
            Using conn As Common.DbConnection = SQLDatabase.GetNewOpenConnection

                cmd.Connection = conn
                dataAdp.Fill(dataTable)
                gridArticoli.DataSource = dataTable

            End Using

            dataAdp = Nothing
            dataTable = Nothing

            Dim rows() As Janus.Windows.GridEX.GridEXRow = gridArticoli.GetRows()

            For i As Integer = 0 To rows.Length - 1

                Dim rw As Janus.Windows.GridEX.GridEXRow = rows(i)

                ' Rows with no article ID get no Imponibile. SCONTO rows are discount lines whose
                ' amount comes from CalcolaImponibileSconto on the current row.
                If rw.Cells("IdArticolo").Value IsNot Nothing AndAlso CType(rw.Cells("IdArticolo").Value, String) <> "SCONTO" Then

                    ' GetValue and SetValue act on the current row, so the row pointer must move
                    ' before each read or write.
                    gridArticoli.Row = rw.Position

                    ' A NULL in any of these columns makes the cast throw. The Catch then ends the
                    ' loop, so later rows and the total are left uncomputed.
                    sconto = CType(gridArticoli.GetValue("Sconto"), Decimal)
                    prezzoArt = CType(gridArticoli.GetValue("PrezzoArticolo"), Decimal)
                    deduzione = CType(gridArticoli.GetValue("Deduzione"), Decimal)
                    quantita = CType(gridArticoli.GetValue("Quantita"), Integer)

                    ' The rounding part is computed on the undiscounted price and subtracted from
                    ' the line amount.
                    Dim imponibile As Decimal = Scontrino.CalcolaImporto(quantita, prezzoArt, sconto, deduzione, "VEN", True) - _
                            Scontrino.CalcolaApprossimazione(quantita, prezzoArt, 0D, 0D)
                    ' The net amount uses the article's own VAT code (IvaArticolo), not the
                    ' invoice IVA column. It is rounded away from zero, so with 2 decimals 10.125
                    ' becomes 10.13.
                    Dim imponibileNetto As Decimal = Math.Round(imponibile * k_StornaIVA(CStr(rw.Cells("IvaArticolo").Value)), INT_DECIMALI_CALCOLO_IMPONIBILE, MidpointRounding.AwayFromZero)

                    gridArticoli.SetValue("Imponibile", imponibileNetto)

                ElseIf rw.Cells("IdArticolo").Value IsNot Nothing AndAlso CType(rw.Cells("IdArticolo").Value, String) = "SCONTO" Then

                    gridArticoli.Row = rw.Position
                    Dim imponibileNetto As Decimal = Math.Round(CalcolaImponibileSconto(), INT_DECIMALI_CALCOLO_IMPONIBILE, MidpointRounding.AwayFromZero)

                    gridArticoli.SetValue("Imponibile", imponibileNetto)

                End If

            Next

            ' Totals are computed only after every row has its Imponibile.
            CalcolaTotale()

            If abilitaEditor Then
                gridArticoli.EditMode = Janus.Windows.GridEX.EditMode.EditOn
                gridArticoli.Select()
            Else
                disabilitaEditorGriglia()
            End If

        Catch ex As Exception
            ' Errors are logged and not rethrown, so the grid may stay partly filled.
            MyLog.SystemError("viewFatture", "Errore in CaricoRighe", ex)
            MyLog.UserError("viewFatture", "Errore in Caricamento dati Righe Bolla: " & ex.Message & If(ex.InnerException Is Nothing, "", " (" & ex.InnerException.Message & ")"), Nothing)
        End Try

    End Sub

    Private Sub VistaCaricata(ByVal Vista As String)
        Dim errore As Boolean = False

        If Vista.Contains(Me.Name) Then
            ' The handler is removed at once so this setup runs only once. The Contains check
            ' ignores load events of other views.
            RemoveHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata

            errore = False

            caricaIva()

            Try

                If Not frmDorvoRio.FATSel Is Nothing Then

                    ' VisualizzaDatiMittente reads this flag, so it must be set before the invoice
                    ' is loaded. When True, the stored number and date are kept.
                    daArchivio = True

                    miaFattura = frmDorvoRio.FATSel
                    CaricaFattura(miaFattura)

                    ' Clearing the selection makes the next opening of the view start a new
                    ' invoice.
                    frmDorvoRio.FATSel = Nothing

                Else
                    daArchivio = False

                    If Not CreaNuovaFattura(True) Then
                        ' If a new invoice cannot be created, the view closes without grid setup.
                        GoTo SaltaCaricamento
                    End If

                    caricaTaglieColori()

                End If

                frmDorvoRio.FATSel = Nothing

                VisualizzaStatoGiacenza()

                ColoraGriglia()

                AttivaRiga(True)

                ' Exit Sub inside Try still runs the Finally block.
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

End Class
