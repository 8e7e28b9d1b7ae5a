' Drives a fiscal printer through the POS for .NET FiscalPrinter control to implement ICassa.
' ImpostaCassa must run first, because it builds the serial port and, through init, the control
' object that every other printer call uses. A sale flows through Stampa, which opens and claims
' the device with Apri, begins a fiscal receipt and prints each row via ritornaStringaRiga;
' FineStampa then applies receipt-level adjustments, prints the payments and ends the receipt.
' Reports and duplicates run through Esegui, and each of these paths ends in Rilascia, which
' closes the control. The nested datiCassa parses reply strings of a separate serial framing.
Imports System.IO.Ports
Namespace Manager
    Public Class EPSON_FP_POS
        Implements ICassa
        Private posExplorerEpson As Microsoft.PointOfService.PosExplorer
        Private posCommonEpson As Microsoft.PointOfService.PosCommon
        Private fiscalPrinterEpson As Microsoft.PointOfService.FiscalPrinter
        ''' <summary>
        ''' Single control characters assigned in init; they stay Nothing until ImpostaCassa has
        ''' run.
        ''' </summary>
        Private ACK, NACK, STARTBIT, STOPBIT As String
        Private Numero_Tentativi As Integer = 10
        Private strCodiceOperatore As String
        ''' <summary>
        ''' Set to True by the DataReceived handler whenever bytes arrive on portaSeriale.
        ''' </summary>
        Private DatiRicevuti As Boolean
        ''' <summary>
        ''' WithEvents lets the Handles clause on DatiInviatiCorrettamente attach to whichever
        ''' SerialPort ImpostaCassa assigns here.
        ''' </summary>
        Private WithEvents portaSeriale As System.IO.Ports.SerialPort
        Private blnStampaCodiceEan As Boolean
        Private blnMessaggioDebug As Boolean
        ''' <summary>
        ''' This class only ever assigns False here, so MonoDeduzione reports False both before and
        ''' after ImpostaCassa.
        ''' </summary>
        Private blnMonoDeduzione As Boolean = False
        Public ReadOnly Property MonoDeduzione As Boolean Implements ICassa.MonoDeduzione
            Get
                Return blnMonoDeduzione
            End Get
        End Property

        Public Sub MessaggioDebug(ByVal VisualizzaMessaggio As Boolean) Implements ICassa.MessaggioDebug
            blnMessaggioDebug = VisualizzaMessaggio
        End Sub
        ''' <summary>
        ''' Puts a leading CRLF in front of the lines and ends each line with another CRLF. For
        ''' example, ["A","B"] gives CRLF A CRLF B CRLF. An empty list gives a single CRLF.
        ''' </summary>
        Private Function getScontrinoFormattato(ByRef strListaRighe As List(Of String)) As String
            Dim strRiga As String
            Dim strScont As String = vbCrLf
            For Each strRiga In strListaRighe
                strScont += strRiga + vbCrLf
            Next
            Return strScont
        End Function
        ''' <summary>
        ''' This driver builds no text image of the receipt, so callers receive Nothing.
        ''' </summary>
        Public Function ScontrinoDaStampare(ByRef sc As Scontrino) As String Implements ICassa.ScontrinoDaStampare
            Return Nothing
        End Function

        Public Sub AperturaCassetto() Implements ICassa.AperturaCassetto

        End Sub

        ''' <summary>
        ''' The day's fiscal closure: the printer's Z report.
        ''' </summary>
        Public Sub ChiusuraGiornata(obj As Object) Implements ICassa.ChiusuraGiornata
            ' Like the other report methods, this runs outside any receipt. Apri's ResetPrinter
            ' abandons any receipt still in progress before the Z report starts.
            Esegui("chiusura fiscale", Sub() fiscalPrinterEpson.PrintZReport())
        End Sub

        Public Sub StampaUltimoScontrino() Implements ICassa.StampaUltimoScontrino
            Esegui("stampa dell'ultimo scontrino", Sub() fiscalPrinterEpson.PrintDuplicateReceipt())
        End Sub

        ''' <summary>
        ''' The fiscal memory's report of the day, from 00:00 to 23:59.
        ''' </summary>
        Public Sub StampaGiornata(ByVal Data As Date) Implements ICassa.StampaGiornata
            ' Each bound is 12 characters: day, month, four-digit year, then hour and minute. The
            ' report therefore covers the whole calendar day of Data, and Data's own time part is
            ' ignored.
            Esegui("stampa della giornata", Sub() fiscalPrinterEpson.PrintReport(Microsoft.PointOfService.ReportType.Date, Data.ToString("ddMMyyyy") & "0000", Data.ToString("ddMMyyyy") & "2359"))
        End Sub

        ''' <summary>
        ''' The day's financial report: the printer's X report.
        ''' </summary>
        Public Sub StampaFinanziario() Implements ICassa.StampaFinanziario
            Esegui("stampa del finanziario", Sub() fiscalPrinterEpson.PrintXReport())
        End Sub

        ''' <summary>
        ''' Runs a printer command outside a receipt, the printer opened, claimed, enabled and its
        ''' pending state reset as Stampa does, then closed.
        ''' </summary>
        Private Sub Esegui(ByVal operazione As String, ByVal comando As Action)
            ' A failure in Apri or in the command is wrapped with the operation's name. Finally
            ' still closes the control, so a failed report leaves no claim behind.
            Try
                Apri()
                comando()
            Catch ex As Exception
                Throw New Exception("Errore nella " & operazione, ex)
            Finally
                Rilascia()
            End Try
        End Sub

        Public Sub ErroreStampa(ex As System.Exception) Implements ICassa.ErroreStampa
        End Sub
        Public Function DataCassaFiscale() As DateTime Implements ICassa.DataCassaFiscale
            ' No Apri runs here, so this works only while the control is open, for example inside
            ' Stampa. Otherwise the failure is logged and the method returns the default DateTime.
            Try
                Return fiscalPrinterEpson.GetDate()
            Catch ex As System.Exception
                DorvoRio.fendalia.common.MyLog.UserError("EPSON_FP_POS", "Impossibile recuperare le informazioni fiscali", ex)
            End Try
            Return Nothing
        End Function
        ''' <summary>
        ''' chiude il totale dello scontrino e stampa gli eventuali pagamenti
        ''' </summary>
        ''' <param name="sc"></param>
        ''' <remarks></remarks>
        Public Sub FineStampa(ByRef sc As Scontrino, Optional stampa2oScontrino As Boolean = False) Implements ICassa.FineStampa
            Try
                ' A positive Sconto is a percentage discount and a negative one a percentage
                ' surcharge of its magnitude. The percentage goes to the control unscaled, unlike
                ' the amounts below.
                If Not sc.Sconto.Equals(0) Then
                    If sc.Sconto > 0 Then
                        fiscalPrinterEpson.PrintRecSubtotalAdjustment( _
                           Microsoft.PointOfService.FiscalAdjustment.PercentageDiscount, _
                           "Sconto " + (Format(sc.Sconto, "0.00")), sc.Sconto)

                    Else
                        fiscalPrinterEpson.PrintRecSubtotalAdjustment(Microsoft.PointOfService.FiscalAdjustment.PercentageSurcharge, _
                           "Sconto " + (Format(sc.Sconto, "0.00")), sc.Sconto * -1)

                    End If
                End If
                If Not sc.Deduzione.Equals(0) Then
                    If sc.Deduzione > 0 Then
                        ' Deduzione is a money amount, so it is scaled by ritornaNumero. For
                        ' example, 2.50 becomes 25000, and -2.50 becomes a surcharge of 25000.
                        fiscalPrinterEpson.PrintRecSubtotalAdjustment(Microsoft.PointOfService.FiscalAdjustment.AmountDiscount, _
                           "Deduzione", ritornaNumero(sc.Deduzione))
                    Else
                        fiscalPrinterEpson.PrintRecSubtotalAdjustment(Microsoft.PointOfService.FiscalAdjustment.AmountSurcharge, _
                           "Maggiorazione", ritornaNumero(sc.Deduzione * -1))
                    End If
                End If


                ' With no payments the whole TotaleFinale is tendered as cash. For a total of
                ' 10.00, both the total and the payment are 100000.
                If sc.Pagamenti.Count = 0 Then
                    fiscalPrinterEpson.PrintRecTotal(ritornaNumero(sc.TotaleFinale), ritornaNumero(sc.TotaleFinale), "CONTANTE")

                Else
                    For Each pagamento As Scontrino.Pagamento In sc.Pagamenti
                        ' Zero payments are skipped, so a list holding only zero amounts prints no
                        ' tender line at all before EndFiscalReceipt.
                        If pagamento.ImportoVersato.Equals(0) Then
                            Continue For
                        End If
                        Select Case pagamento.TipoPagamento
                            Case Scontrino.TipoPagamento.Assegni
                                fiscalPrinterEpson.PrintRecTotal(ritornaNumero(sc.TotaleFinale), ritornaNumero(pagamento.ImportoVersato), "ASSEGNI")
                            Case Scontrino.TipoPagamento.Bancomat, Scontrino.TipoPagamento.CartaCredito
                                fiscalPrinterEpson.PrintRecTotal(ritornaNumero(sc.TotaleFinale), ritornaNumero(pagamento.ImportoVersato), "CARTA")
                            Case Scontrino.TipoPagamento.Contante
                                fiscalPrinterEpson.PrintRecTotal(ritornaNumero(sc.TotaleFinale), ritornaNumero(pagamento.ImportoVersato), "CONTANTE")
                            ' An unknown payment type throws before EndFiscalReceipt, so the
                            ' receipt stays open until Finally closes the control.
                            Case Else
                                Throw New Exception("Errore nella chiusura. Tipo di pagamento non gestito")
                        End Select
                    Next
                End If
                ' The receipt is ended with False, so no separate extra-line printing is requested
                ' when it is ended.
                fiscalPrinterEpson.EndFiscalReceipt(False)
                If stampa2oScontrino Then
                    StampaScontrinoSupplementare(sc)

                End If
            Catch ex As Exception
                Throw New Exception("Errore nella chiusura dello scontrino", ex)
            Finally
                ' Rilascia runs on success as well as on failure, so every receipt closes the
                ' control. The next Stampa must reopen it through Apri.
                Rilascia()
            End Try
        End Sub
        Public Sub CalcolaImporto(ByRef appValori As ValoriRiga) Implements ICassa.CalcolaImporto
            Try
                ' RicalcolaBase updates the ByRef ValoriRiga in place. Any failure is rethrown as
                ' a CassaException whose message appends the inner message.
                appValori.RicalcolaBase()
            Catch ex As Exception
                Throw New CassaManager.CassaException("Errore nel ricalcolo dell'importo:" & vbCrLf & ex.Message, ex)
            End Try
        End Sub
        ''' <summary>
        ''' La stampante fiscale Epson non ha display: le righe vanno al display esterno, se c'è.
        ''' </summary>
        Public Sub StampaAVideo(ByVal strRiga1 As String, ByVal strRiga2 As String) Implements ICassa.StampaAVideo
            ' When DisplayCassaAutonomo is off, both lines are discarded.
            If CFGManager.DisplayCassaAutonomo Then CassaManager.StampaSuDisplayEsterno(strRiga1, strRiga2)
        End Sub
        Public Sub StampaScontrinoSupplementare(sc As Scontrino)
            DorvoRio.fendalia.common.MyLog.SystemInfo("EPSON_FP_POS", "Secondo scontrino non ancora implementato", Nothing)
        End Sub
        Private Sub init()
            strCodiceOperatore = "01"
            ' Must follow the SerialPort's creation in ImpostaCassa, since portaSeriale is still
            ' Nothing before that.
            portaSeriale.WriteTimeout = CFGManager.TimeoutConnessioneCassa

            ACK = New String(Chr(6), 1)
            NACK = New String(Chr(1), 1)
            STARTBIT = New String(Chr(2), 1)
            STOPBIT = New String(Chr(3), 1)

            ' The control is looked up by device type and logical name. CreateInstance returns a
            ' PosCommon, and the assignment on the last line casts it implicitly to FiscalPrinter,
            ' so that assignment fails if the device is of another kind.
            posExplorerEpson = New Microsoft.PointOfService.PosExplorer()
            Dim diEpson As Microsoft.PointOfService.DeviceInfo
            diEpson = posExplorerEpson.GetDevice("FiscalPrinter", "EpsonFP1")
            posCommonEpson = posExplorerEpson.CreateInstance(diEpson)
            fiscalPrinterEpson = posCommonEpson

        End Sub
        Public Sub ImpostaCassa(Porta As Integer, intBaudRate As Integer, Parita As System.IO.Ports.Parity, _
                                intBit As Integer, BitDiStop As System.IO.Ports.StopBits, blnStampaBarcode As Boolean) Implements ICassa.ImpostaCassa

            ' The port name is built as "COM" plus the number, so Porta 3 gives "COM3".
            portaSeriale = New SerialPort("COM" & Porta, intBaudRate, Parita, intBit, BitDiStop)

            portaSeriale.Handshake = Handshake.None
            blnStampaCodiceEan = blnStampaBarcode
            blnMonoDeduzione = False
            ' init runs on every call, so calling ImpostaCassa again replaces both the port and
            ' the control object.
            init()
        End Sub

        Public Sub AnnullaStampa(ByRef sc As Scontrino) Implements ICassa.AnnullaStampa
            Try
                ' Any error from voiding is swallowed, so cancelling succeeds even when no receipt
                ' is open. Rilascia then always closes the control.
                fiscalPrinterEpson.PrintRecVoid("Scontrino annullato")
            Catch ex As System.Exception

            End Try
            Rilascia()
        End Sub
        Public Sub AnnullaStampa()
            ' The Scontrino argument is not read, so Nothing is enough here.
            AnnullaStampa(Nothing)
        End Sub
        ''' <summary>
        ''' Opens and claims the printer unless this instance holds it already, enables it and
        ''' resets any pending state.
        ''' </summary>
        Private Sub Apri()
            ' PowerNotify can only be set while the control is open but not yet enabled. That is
            ' why it is set right after Open and before DeviceEnabled.
            If fiscalPrinterEpson.State = Microsoft.PointOfService.ControlState.Closed Then
                fiscalPrinterEpson.Open()
                fiscalPrinterEpson.PowerNotify = Microsoft.PointOfService.PowerNotification.Enabled
            End If
            If Not fiscalPrinterEpson.Claimed Then
                ' The claim waits up to the configured timeout and throws if another holder keeps
                ' the device.
                fiscalPrinterEpson.Claim(CFGManager.TimeoutConnessioneCassa)
            End If
            fiscalPrinterEpson.DeviceEnabled = True
            ' ResetPrinter returns the printer to its idle state. A receipt left open by an
            ' earlier failure is abandoned, so BeginFiscalReceipt can start cleanly.
            fiscalPrinterEpson.ResetPrinter()
        End Sub

        ''' <summary>
        ''' Closes the printer, which releases the claim, so that the next driver instance (each
        ''' CassaManager makes its own) can claim it.
        ''' </summary>
        Private Sub Rilascia()
            If fiscalPrinterEpson.State <> Microsoft.PointOfService.ControlState.Closed Then fiscalPrinterEpson.Close()
        End Sub
        Public Sub Stampa(ByRef sc As Scontrino, Optional stampa2oScontrino As Boolean = False) Implements ICassa.Stampa
            'Apre un blocco di stampa dello scontrino
            Dim lstRiga As Scontrino.Riga
            Dim lstStringa As New List(Of String)()
            Dim lstPagamenti As New List(Of String)()
            Try
                ' Order matters: open, claim, enable, reset any pending state, then begin the receipt.
                ' Item and subtotal calls are only accepted inside an open fiscal receipt.
                Apri()
                fiscalPrinterEpson.BeginFiscalReceipt(True)
                For Each lstRiga In sc.Righe
                    ' Each row is printed to the device inside ritornaStringaRiga. Its returned
                    ' list is empty, so lstStringa ends up empty.
                    lstStringa = ritornaStringaRiga(lstRiga)
                Next
                ' The subtotal uses the total before discounts. The discount and deduction for the
                ' whole receipt are applied afterwards in FineStampa.
                fiscalPrinterEpson.PrintRecSubtotal(sc.TotaleSenzaSconto)


                ' When ChiudiScontrino is off, the receipt stays open and the printer stays
                ' claimed. A later FineStampa or AnnullaStampa must finish the receipt and release
                ' the printer.
                If CFGManager.ChiudiScontrino Then
                    FineStampa(sc)
                End If

            Catch ex As Exception
                ' If FineStampa already failed and closed the control, this second Rilascia is
                ' skipped by its Closed check. The error then arrives wrapped twice.
                Rilascia()
                Throw New Exception("Errore nella formulazione dello scontrino", ex)
            End Try
            ' FineStampa is called here without the flag, so the supplementary receipt is handled
            ' once, after the control has been closed.
            If CFGManager.ChiudiScontrino And stampa2oScontrino Then
                StampaScontrinoSupplementare(sc)
            End If


        End Sub

        Public Sub TestStampa()
            Throw New CassaManager.CassaException("Errore: Test non implementato", Nothing)
        End Sub

        Private Sub DatiInviatiCorrettamente(sender As Object, e As System.IO.Ports.SerialDataReceivedEventArgs) Handles portaSeriale.DataReceived
            Try
                ' The handler runs on a thread other than the caller's, as SerialPort raises
                ' DataReceived there. It only records that data arrived.
                DatiRicevuti = True
            Catch ex As Exception
                Throw New CassaManager.CassaException("Errore nella chiusura della connessione", ex)
            End Try
        End Sub

        Private Function ritornaStringaRiga(scRiga As Scontrino.Riga) As List(Of String)
            Dim decSconto As Decimal
            Dim lstStringhe As New List(Of String)
            Dim strBarcode As String = ""
            Try
                ' Sale types other than these three print no item line, although barcode printing
                ' below still applies to them.
                Select Case scRiga.TipoDiVendita
                    Case Scontrino.TipoVendita.Omaggio, Scontrino.TipoVendita.Vendita
                        ' Both Omaggio and Vendita print an item line. Price, quantity and unit
                        ' price all go through ritornaNumero. A zero Quantita makes the unit-price
                        ' division fail, and the error is rewrapped below.
                        fiscalPrinterEpson.PrintRecItem(scRiga.Descrizione, ritornaNumero(scRiga.Importo), ritornaNumero(scRiga.Quantita), _
                                                        0, ritornaNumero(scRiga.Importo / scRiga.Quantita), "")
                    Case Scontrino.TipoVendita.Reso
                        ' The refunded amount is the line amount with its discount and inverted
                        ' deduction already applied, as computed by Scontrino.CalcolaImporto with
                        ' quantity 1. The percentage is rounded to Integer by CInt. For this
                        ' reason no separate adjustments follow for returns.
                        fiscalPrinterEpson.PrintRecItemRefund(scRiga.Descrizione, ritornaNumero(Scontrino.CalcolaImporto(1, scRiga.Importo, CInt(scRiga.Sconto), scRiga.Deduzione * -1, "VEN", True)), ritornaNumero(scRiga.Quantita), _
                                                        0, ritornaNumero(Scontrino.CalcolaImporto(1, scRiga.Importo, CInt(scRiga.Sconto), scRiga.Deduzione * -1, "VEN", True) / scRiga.Quantita), "")
                End Select
                ' Only Vendita rows get a per-line adjustment. The sign of decSconto, the amount
                ' removed by the percentage alone, decides between discount and surcharge.
                If Not scRiga.Sconto.Equals(0) And scRiga.TipoDiVendita = Scontrino.TipoVendita.Vendita Then
                    decSconto = scRiga.Importo - Scontrino.CalcolaImporto(1, scRiga.Importo, CInt(scRiga.Sconto), 0, "VEN", True)
                    If decSconto > 0 Then
                        fiscalPrinterEpson.PrintRecItemAdjustment( _
                            Microsoft.PointOfService.FiscalAdjustment.PercentageDiscount, "Sconto " + (Format(scRiga.Sconto, "0.00")), _
                                                                   ritornaNumero(scRiga.Sconto), 0)
                    Else
                        fiscalPrinterEpson.PrintRecItemAdjustment( _
                           Microsoft.PointOfService.FiscalAdjustment.PercentageSurcharge, "Magg. " + (Format(scRiga.Sconto, "0.00")), ritornaNumero(scRiga.Sconto * -1), 0)
                    End If
                End If

                ' The row deduction follows the same sign rule as in FineStampa, again only for
                ' Vendita rows.
                If Not scRiga.Deduzione.Equals(0) And scRiga.TipoDiVendita = Scontrino.TipoVendita.Vendita Then
                    If scRiga.Deduzione > 0 Then
                        fiscalPrinterEpson.PrintRecItemAdjustment( _
                            Microsoft.PointOfService.FiscalAdjustment.AmountDiscount, "Deduzione", ritornaNumero(scRiga.Deduzione), 0)
                    Else
                        fiscalPrinterEpson.PrintRecItemAdjustment( _
                           Microsoft.PointOfService.FiscalAdjustment.AmountSurcharge, "Maggiorazione ", ritornaNumero(scRiga.Deduzione * -1), 0)
                    End If
                End If
                ' The barcode flag comes from ImpostaCassa and prints the code as a message line
                ' after the item.
                If blnStampaCodiceEan Then
                    fiscalPrinterEpson.PrintRecMessage(scRiga.Barcode)
                End If
                Return lstStringhe
            Catch ex As Exception
                Throw New Exception("Errore nella creazione di una riga di scontrino", ex)
            End Try
        End Function

        Private Function ritornaNumero(ByVal decValore As Decimal) As Decimal
            ' Scales amounts by 10000. For example, 12.50 becomes 125000 and 0.01 becomes 100.
            Return decValore * 10000


        End Function
        Private Function ritornaNumero(ByVal intValore As Integer) As Integer
            ' Scales by 1000. For example, 3 becomes 3000. Which overload a call reaches depends
            ' on the declared type of its argument.
            Return (intValore * 1000)
        End Function
        ''' <summary>
        ''' Splits one reply string into header, error and payload fields when the instance is
        ''' constructed. The properties then only return what the constructor stored.
        ''' </summary>
        Public Class datiCassa
            Private mH1 As String
            Private mH2 As String
            Private mOperatore As String
            Private mContatore As String
            Private mIdent As String
            Private mindirizzo As String
            Private mlunghezza As String
            Private mprotocollo As String
            Private mdati As String
            Private mpacchetto As String
            Private mchecksum As String
            Private bEsecuzioneOk As Boolean
            Private mErroreFamiglia As String
            Private mErroreCodice As String
            Private mErroreStatoScontrino As String
            Private bContinuaSuccessivo As Boolean
            Private mNumeroScontrino As String
            Private mImportoComplessivo As String
            Private mDataScontrino As DateTime
            Private mTipoRisposta As String
            ''' <summary>
            ''' These are three-character codes compared against H2. The constructor interprets only
            ''' _DATASCONTRINO and _NUMEROSCONTRINO.
            ''' </summary>
            Public Shared _NUMEROSCONTRINO As String = "070"
            Public Shared _DATASCONTRINO As String = "201"
            Public Shared _VENDITE As String = "080"
            Public Shared _RESO As String = "081"
            Public Shared _STAMPANOTERIGA As String = "066"
            Public Shared _PAGAMENTOCONTANTI As String = "171"
            Public Shared _PAGAMENTOCONTANTI_CHIUSO As String = "172"
            Public Shared _PAGAMENTOCARTE As String = "045"
            Public Shared _PAGAMENTOASSEGNI As String = "175"
            Public Shared _PAGAMENTOASSEGNI_CHIUSO As String = "176"
            Public Shared _STAMPANOTETOTALE As String = "067"
            Public Shared _SCONTO As String = "083"
            Public Shared _ANNULLO As String = "028"
            Public Shared _STAMPAVIDEO As String = "062"
            Public Shared _SUBTOTALE As String = "051"

            Public Sub New(ByVal strApp As String)
                ' The payload drops the first four characters and the last one, so the input must
                ' be at least five characters long.
                Dim strDati As String = strApp.Substring(4, strApp.Length - 5)
                mContatore = strApp.Substring(1, 2)
                mIdent = strApp.Substring(2, 1)
                ' The checksum is the two characters just before the final character.
                mchecksum = strApp.Substring(strApp.Length - 3, 2)
                Try
                    ' An "ERR" payload carries the operator and the error code. Otherwise the
                    ' error code is forced to "0", which the Select below treats as success.
                    If strDati.Substring(0, 3) = "ERR" Then
                        mOperatore = strDati.Substring(3, 2)
                        mErroreCodice = strDati.Substring(5, 2)
                    Else
                        mErroreCodice = "0"
                        mH1 = strDati.Substring(1, 1)
                        mH2 = strDati.Substring(2, 3)
                        mOperatore = strDati.Substring(5, 2)
                    End If


                    mindirizzo = strDati.Substring(1, 2)
                    mlunghezza = strDati.Substring(3, 3)
                    mprotocollo = strDati.Substring(6, 1)

                    ' Lunghezza is a string, so it is converted implicitly to the count of data
                    ' characters. For example, "005" takes five characters. Non-numeric text or
                    ' too short an input throws, and the catch below wraps that error.
                    mdati = strDati.Substring(7, Me.Lunghezza)
                    Dim ss As String
                    Select Case mErroreCodice
                        Case "0"
                            Me.bEsecuzioneOk = True
                            Me.mNumeroScontrino = "-1"
                            Me.mErroreCodice = ""
                            Me.mErroreFamiglia = ""
                            Me.mErroreStatoScontrino = ""

                            ' Any H2 other than the two handled codes leaves NumeroScontrino at
                            ' "-1" and the date at its default.
                            Select Case mH2
                                Case _DATASCONTRINO
                                    ' The century is taken from the current year and joined to the
                                    ' payload's first six characters as yy-MM-dd. The result is
                                    ' converted implicitly to Date.
                                    Me.mDataScontrino = Now.Year.ToString().Substring(0, 2) + strDati.Substring(0, 2) + "-" + strDati.Substring(2, 2) + "-" + strDati.Substring(4, 2)
                                Case _NUMEROSCONTRINO
                                    ' The first four digits are the number, and a fifth character
                                    ' other than "0" lowers it by one. For example, "01230" gives
                                    ' 123 and "01231" gives 122.
                                    ss = strDati.Substring(4, 1)
                                    If ss = "0" Then
                                        Me.mNumeroScontrino = CInt(strDati.Substring(0, 4))
                                    Else
                                        Me.mNumeroScontrino = CInt(strDati.Substring(0, 4)) - 1

                                    End If

                            End Select
                        ' A non-zero error code marks the reply as failed and logs the code as a
                        ' warning.
                        Case Else
                            Me.bEsecuzioneOk = False
                            Me.mNumeroScontrino = "-1"
                            DorvoRio.fendalia.common.MyLog.SystemWarnig("EPSON_FP", "Errore numero " + mErroreCodice, Nothing)
                    End Select
                Catch ex As Exception
                    Throw New Exception("Impossibile riconvertire i dati in messaggio da/per cassa", ex)
                End Try
            End Sub
            Public ReadOnly Property H1 As String
                Get
                    Return Me.mH1
                End Get
            End Property

            Public ReadOnly Property H2 As String
                Get
                    Return Me.mH2
                End Get
            End Property

            Public ReadOnly Property Indirizzo As String
                Get
                    Return Me.mindirizzo
                End Get
            End Property
            Public ReadOnly Property Lunghezza As String
                Get
                    Return Me.mlunghezza
                End Get
            End Property
            Public ReadOnly Property Dati As String
                Get
                    Return Me.mdati
                End Get
            End Property
            Public ReadOnly Property Pacchetto As String
                Get
                    Return Me.mpacchetto
                End Get
            End Property
            Public ReadOnly Property CheckSum As String
                Get
                    Return Me.mchecksum
                End Get
            End Property
            Public ReadOnly Property EsecuzioneOk As Boolean
                Get
                    Return Me.bEsecuzioneOk
                End Get
            End Property
            Public ReadOnly Property ErroreFamiglia As String
                Get
                    Return Me.mErroreFamiglia
                End Get
            End Property
            Public ReadOnly Property ErroreCodice As String
                Get
                    Return Me.mErroreCodice
                End Get
            End Property
            Public ReadOnly Property ErroreStatoScontrino As String
                Get
                    Return Me.mErroreStatoScontrino
                End Get
            End Property
            Public ReadOnly Property ContinuaSuccessivo As Boolean
                Get
                    Return Me.bContinuaSuccessivo
                End Get
            End Property
            Public ReadOnly Property NumeroScontrino As Integer
                Get
                    ' The stored string is converted implicitly. The default "-1" and any
                    ' non-numeric text both come back as -1.
                    Dim intNumeroScontrino As Integer
                    Try
                        intNumeroScontrino = Me.mNumeroScontrino
                    Catch ex As Exception
                        intNumeroScontrino = -1
                    End Try
                    Return intNumeroScontrino
                End Get
            End Property
            Public ReadOnly Property TipoRisposta As String
                Get
                    Return Me.mTipoRisposta
                End Get
            End Property
            Public ReadOnly Property DataCassa As Date
                Get
                    Return Me.mDataScontrino
                End Get
            End Property
            Public ReadOnly Property ImportoComplessivo As String
                Get
                    Return Me.mImportoComplessivo
                End Get
            End Property
        End Class
    End Class
End Namespace
