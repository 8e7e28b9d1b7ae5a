Imports DorvoRio.fendalia.common
Imports Microsoft.PointOfService
Imports System.Threading
Imports System.Drawing.Printing

Namespace Manager
    ''' <summary>
    ''' Implements ICassa over POS for .NET. Each device operation runs inizializza (open, claim,
    ''' enable), does its work, then Rilascia (disable, release, close). A receipt that Stampa leaves
    ''' open keeps the printer: FineStampa or AnnullaStampa ends it there and releases it.
    ''' </summary>
    Public Class OPOS
        Implements ICassa

        Dim strStringaCassa As String = "OPOS.NET"
        Private m_FiscalPrinter As FiscalPrinter = Nothing

        Private m_CashDrawer As CashDrawer = Nothing

        Dim intLarghezza As Integer

        ''' <summary>
        ''' Centres strTesto in a field of intCaratteri columns and cuts longer text. For "ABC" and
        ''' 10 the left pad is (10-3)\2 = 3, giving "   ABC    ".
        ''' </summary>
        Private Function centra(ByVal strTesto As String, ByVal intCaratteri As Integer, ByVal strPrefisso As String) As String

            Dim strTestoNuovo As String = ""
            If strTesto.Length >= intCaratteri Then
                strTestoNuovo = strTesto.Substring(0, intCaratteri)
            Else
                Dim var As Integer = Math.Truncate((intCaratteri - strTesto.Length) \ 2)
                ' The trailing intCaratteri spaces make sure the string is long enough for the
                ' Substring below.
                strTestoNuovo = New String(" "c, var) & strTesto & New String(" "c, intCaratteri)
                strTestoNuovo = strTestoNuovo.Substring(0, intCaratteri)
            End If
            Return strPrefisso & strTestoNuovo
        End Function

        ''' <summary>
        ''' Puts strTestoSx on the left and strTestoDx on the right, with spaces between them. For
        ''' "PANE", "2" and 10 the gap is 5, giving "PANE     2". If the two texts fill the width,
        ''' they are joined and cut with no gap.
        ''' </summary>
        Private Function centra(ByVal strTestoSx As String, strTestoDx As String, ByVal intCaratteri As Integer, ByVal strPrefisso As String) As String

            Dim strTestoNuovo As String = ""
            If strTestoSx.Length + strTestoDx.Length >= intCaratteri Then
                strTestoNuovo = (strTestoSx & strTestoDx).Substring(0, intCaratteri)
            Else
                Dim var As Integer = intCaratteri - (strTestoSx.Length + strTestoDx.Length)
                strTestoNuovo = strTestoSx & New String(" "c, var) & strTestoDx
                strTestoNuovo = strTestoNuovo.Substring(0, intCaratteri)
            End If
            Return strPrefisso & strTestoNuovo
        End Function
        ''' <summary>
        ''' Right-aligns strTesto in intCaratteri columns. Longer text keeps its left part. For
        ''' "12,50" and 8 the result is "   12,50".
        ''' </summary>
        Private Function destra(ByVal strTesto As String, ByVal intCaratteri As Integer, ByVal strPrefisso As String) As String

            Dim strTestoNuovo As String = ""
            If strTesto.Length >= intCaratteri Then
                strTestoNuovo = strTesto.Substring(0, intCaratteri)
            Else
                Dim var As Integer = intCaratteri - strTesto.Length
                strTestoNuovo = New String(" "c, var) & strTesto
            End If
            Return strPrefisso & strTestoNuovo
        End Function

        ''' <summary>
        ''' Both devices are looked up under the same configured name. If either lookup fails, the
        ''' error is only logged and that field stays Nothing.
        ''' </summary>
        Public Sub New()
            Dim FiscalPrinterName As String
            Dim F As DeviceInfo
            Dim PosEx As PosExplorer

            FiscalPrinterName = CFGManager.OPOSNomeStampante
            ' Line width in characters for the supplementary receipt.
            intLarghezza = 30

            PosEx = New PosExplorer()

            m_FiscalPrinter = Nothing
            m_CashDrawer = Nothing

            Try
                '*********************************************** Stampante 
                F = PosEx.GetDevice("FiscalPrinter", FiscalPrinterName)
                ' Creo l'instanza e mi tengo l'interfaccia per accedere ai cmandi di alto livelo della stampante

                m_FiscalPrinter = CType(PosEx.CreateInstance(F), FiscalPrinter)

                '*********************************************** Cassetto 
                F = PosEx.GetDevice("CashDrawer", FiscalPrinterName)
                ' Creo l'instanza e mi tengo l'interfaccia per accedere ai cmandi di alto livelo del cassetto

                m_CashDrawer = CType(PosEx.CreateInstance(F), CashDrawer)

            Catch exc As System.Exception
                MyLog.SystemError(strStringaCassa, "ERRORE nella conversione del device con nome: " & FiscalPrinterName, exc)

            End Try


        End Sub

        Private Sub inizializza()
            Dim riuscito As Boolean = True
            ' This timeout is shared by both claim loops. The drawer therefore starts from
            ' whatever value the printer's retries reached.
            Dim millisecondi_attesa As Integer = CFGManager.MillisecondiAttesaCustom
            ' The result of "/" is a Double rounded into an Integer. With a 1000 ms wait the step
            ' is 100, so each failed claim adds 100 ms to the timeout and sleeps 50 ms.
            Dim increment As Integer = millisecondi_attesa / 10
            Dim ciclo As Integer
            Try
                m_FiscalPrinter.Open()
                ' reclamation As Claim the printer
                riuscito = True
                ciclo = 0
                Do While riuscito
                    Try
                        m_FiscalPrinter.Claim(millisecondi_attesa)
                        riuscito = False
                    Catch ex As Exception
                        riuscito = True
                        millisecondi_attesa += increment
                        ciclo += 1
                        Thread.Sleep(increment / 2)
                        MyLog.SystemWarnig(strStringaCassa, "ATTENZIONE: La stampante non è accessibile in " & millisecondi_attesa & " secondi. Riprovo", Nothing)
                    End Try
                    ' ciclo is counted only on failures, so there are at most 4 claim attempts.
                    ' After the 4th failure the loop exits with the device not claimed.
                    If ciclo > 3 Then
                        riuscito = False
                    End If

                Loop
                ' Abilitate the printer
                m_FiscalPrinter.DeviceEnabled = True
            Catch ex As PosControlException
                MyLog.SystemError(strStringaCassa, "ERRORE device inizializzato ma non è possibile l'accesso esclusivo.", ex)
                Try
                    m_FiscalPrinter.Close()
                Catch ex2 As Exception

                End Try


            End Try
            ' This block runs even when the printer block failed, so the drawer can be initialised
            ' without the printer.
            Try
                m_CashDrawer.Open()
                ' reclamation As Claim the cash drawer
                riuscito = True
                ciclo = 0
                Do While riuscito
                    Try
                        m_CashDrawer.Claim(millisecondi_attesa)
                        riuscito = False
                    Catch ex As Exception
                        riuscito = True
                        millisecondi_attesa += increment
                        ciclo += 1
                        Thread.Sleep(increment / 2)
                        MyLog.SystemWarnig(strStringaCassa, "ATTENZIONE: Il Cassetto non è accessibile in " & millisecondi_attesa & " secondi. Riprovo", Nothing)
                    End Try
                    If ciclo > 3 Then
                        riuscito = False
                    End If

                Loop
                ' Abilitate the chashdrawer
                m_CashDrawer.DeviceEnabled = True
            Catch ex As PosControlException
                MyLog.SystemError(strStringaCassa, "ERRORE cassetto inizializzato ma non è possibile l'accesso esclusivo.", ex)
                Try
                    m_CashDrawer.Close()
                Catch ex2 As Exception

                End Try
            End Try

        End Sub

        ''' <summary>Rilascia after a failed device call; a failure of its own is dropped, so the caller reports the
        ''' first error.</summary>
        Private Sub RilasciaDopoErrore()
            Try
                Rilascia()
            Catch ex As Exception
            End Try
        End Sub

        Private Sub Rilascia()
            'Nulla da rilasciare
            If (m_FiscalPrinter Is Nothing) Then
                Return
            End If
            ' Disable and release the printer; one that inizializza could not claim is closed already
            If m_FiscalPrinter.State <> ControlState.Closed Then
                Try
                    m_FiscalPrinter.DeviceEnabled = False
                    m_FiscalPrinter.Release()
                Catch ex As PosControlException
                Finally
                    ' Close the printer
                    m_FiscalPrinter.Close()
                    ' Both fields are kept after closing, so a later inizializza can open, claim and
                    ' enable the same devices again.
                End Try
            End If
            ' Disable and release the casDrawer
            If (m_CashDrawer Is Nothing) OrElse m_CashDrawer.State = ControlState.Closed Then
                Return
            End If
            Try
                m_CashDrawer.DeviceEnabled = False
                m_CashDrawer.Release()
            Catch ex As PosControlException
            Finally
                ' Close the cash drawer
                m_CashDrawer.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Voids the open fiscal receipt. sc is not read.
        ''' </summary>
        Public Sub AnnullaStampa(ByRef sc As Scontrino) Implements ICassa.AnnullaStampa
            Try
                m_FiscalPrinter.PrintRecVoid("ANNULLO")
                Rilascia()
            Catch ex As Exception
                MyLog.SystemError(strStringaCassa, "ERRORE nel recupero della data della cassa fiscale", ex)
                RilasciaDopoErrore()
                Throw New Exception("ERRORE nel recupero della data della cassa fiscale", ex)
            End Try
        End Sub
        ''' <summary>
        ''' Errors are only logged, so the caller cannot tell whether the drawer opened.
        ''' </summary>
        Public Sub AperturaCassetto() Implements ICassa.AperturaCassetto
            Try
                inizializza()
                m_CashDrawer.OpenDrawer()
                Rilascia()
            Catch ex As Exception
                MyLog.SystemError(strStringaCassa, "ERRORE nel recupero della data della cassa fiscale", ex)
                RilasciaDopoErrore()
            End Try
        End Sub
        Public Sub CalcolaImporto(ByRef appValori As ValoriRiga) Implements ICassa.CalcolaImporto
            Try
                appValori.RicalcolaBase()

            Catch ex As Exception
                Throw New CassaManager.CassaException("Errore nel ricalcolo dell'importo:" & vbCrLf & ex.Message, ex)
            End Try
        End Sub

        ''' <summary>
        ''' The day's fiscal closure: the printer's Z report.
        ''' </summary>
        Public Sub ChiusuraGiornata(ByVal obj As Object) Implements ICassa.ChiusuraGiornata
            Esegui("chiusura fiscale", Sub() m_FiscalPrinter.PrintZReport())
        End Sub

        Public Sub StampaUltimoScontrino() Implements ICassa.StampaUltimoScontrino
            Esegui("stampa dell'ultimo scontrino", Sub() m_FiscalPrinter.PrintDuplicateReceipt())
        End Sub

        ''' <summary>
        ''' The fiscal memory's report of the day, from 00:00 to 23:59.
        ''' </summary>
        Public Sub StampaGiornata(ByVal Data As Date) Implements ICassa.StampaGiornata
            Esegui("stampa della giornata", Sub() m_FiscalPrinter.PrintReport(ReportType.Date, Data.ToString("ddMMyyyy") & "0000", Data.ToString("ddMMyyyy") & "2359"))
        End Sub

        ''' <summary>
        ''' The day's financial report: the printer's X report.
        ''' </summary>
        Public Sub StampaFinanziario() Implements ICassa.StampaFinanziario
            Esegui("stampa del finanziario", Sub() m_FiscalPrinter.PrintXReport())
        End Sub

        ''' <summary>
        ''' Runs a printer command outside a receipt in its own inizializza/Rilascia cycle, its
        ''' pending state reset as Stampa does.
        ''' </summary>
        Private Sub Esegui(ByVal operazione As String, ByVal comando As Action)
            Try
                inizializza()
                m_FiscalPrinter.ResetPrinter()
                comando()
                Rilascia()
            Catch ex As Exception
                MyLog.SystemError(strStringaCassa, "ERRORE nella " & operazione, ex)
                RilasciaDopoErrore()
                Throw New CassaManager.CassaException("ERRORE nella " & operazione, ex)
            End Try
        End Sub

        ''' <summary>
        ''' On any failure the PC clock is returned. Callers cannot tell that value from the
        ''' printer's date.
        ''' </summary>
        Public Function DataCassaFiscale() As Date Implements ICassa.DataCassaFiscale
            Dim risultato As Date
            Try
                inizializza()
                risultato = m_FiscalPrinter.GetDate()
                Rilascia()
            Catch ex As Exception
                MyLog.SystemError(strStringaCassa, "ERRORE nel recupero della data della cassa fiscale", ex)
                RilasciaDopoErrore()
                risultato = Now()
            End Try
            Return risultato
        End Function

        Public Sub ErroreStampa(ex As System.Exception) Implements ICassa.ErroreStampa

        End Sub

        ''' <summary>
        ''' Closes the receipt that Stampa left open on the printer it still holds: subtotal discount and
        ''' deduction, one total per payment, cash last (all cash without payments), then the fiscal number and the
        ''' closure number of the closed receipt. The printer is released, also when the close fails. The
        ''' courtesy copies are the caller's: it prints as many as it was given.
        ''' </summary>
        Public Sub FineStampa(ByRef sc As Scontrino, Optional stampa2oScontrino As Boolean = False) Implements ICassa.FineStampa
            Try
                ChiudiScontrino(sc)
                Rilascia()
            Catch ex As Exception
                Rilascia()
                MyLog.SystemError(strStringaCassa, "ERRORE nella chiusura dello scontrino", ex)
                Throw New CassaManager.CassaException("ERRORE nella chiusura dello scontrino", ex)
            End Try
        End Sub

        Private Sub ChiudiScontrino(ByRef sc As Scontrino)
            If sc.Sconto <> 0 Then
                m_FiscalPrinter.PrintRecSubtotalAdjustment(If(sc.Sconto > 0, FiscalAdjustment.PercentageDiscount, FiscalAdjustment.PercentageSurcharge), "Sconto " & Format(sc.Sconto, "0.00"), Math.Abs(sc.Sconto))
            End If
            If sc.Deduzione <> 0 Then
                m_FiscalPrinter.PrintRecSubtotalAdjustment(If(sc.Deduzione > 0, FiscalAdjustment.AmountDiscount, FiscalAdjustment.AmountSurcharge), If(sc.Deduzione > 0, "Deduzione", "Maggiorazione"), Math.Abs(sc.Deduzione))
            End If
            ' In RT mode the ALTRO entry is the returned goods that the payment window puts against the
            ' sales: the refund lines already took them off the total, so they are no payment here. Cash
            ' goes last: the register closes the receipt on the payment that reaches the total, with the change.
            Dim pagamenti As List(Of Scontrino.Pagamento) = sc.Pagamenti.FindAll(Function(p) Not (CFGManager.CassaModalitaRT AndAlso p.TipoPagamento = Scontrino.TipoPagamento.Altro)).OrderBy(Function(p) p.TipoPagamento = Scontrino.TipoPagamento.Contante).ToList
            If pagamenti.Count = 0 Then
                m_FiscalPrinter.PrintRecTotal(sc.TotaleFinale, sc.TotaleFinale, "CONTANTE")
            Else
                For Each pagamento As Scontrino.Pagamento In pagamenti
                    If pagamento.ImportoVersato = 0 Then Continue For
                    Select Case pagamento.TipoPagamento
                        Case Scontrino.TipoPagamento.Assegni
                            m_FiscalPrinter.PrintRecTotal(sc.TotaleFinale, pagamento.ImportoVersato, "ASSEGNI")
                        Case Scontrino.TipoPagamento.Bancomat, Scontrino.TipoPagamento.CartaCredito
                            m_FiscalPrinter.PrintRecTotal(sc.TotaleFinale, pagamento.ImportoVersato, "CARTA")
                        Case Scontrino.TipoPagamento.Altro
                            m_FiscalPrinter.PrintRecTotal(sc.TotaleFinale, pagamento.ImportoVersato, "ALTRO")
                        Case Else
                            m_FiscalPrinter.PrintRecTotal(sc.TotaleFinale, pagamento.ImportoVersato, "CONTANTE")
                    End Select
                Next
            End If
            m_FiscalPrinter.EndFiscalReceipt(False)
            Dim numero As Integer
            If Integer.TryParse(m_FiscalPrinter.GetData(FiscalData.FiscalDocument, 0).Data, numero) Then sc.Numero = numero
            Dim chiusura As Integer
            If Integer.TryParse(m_FiscalPrinter.GetData(FiscalData.ZReport, 0).Data, chiusura) Then sc.Chiusura = chiusura
        End Sub


        Public Sub ImpostaCassa(Porta As Integer, intBaudRate As Integer, Parita As System.IO.Ports.Parity, intBit As Integer, BitDiStop As System.IO.Ports.StopBits, blnStampaBarcode As Boolean) Implements ICassa.ImpostaCassa
            'Nulla da fare
        End Sub

        Public Sub MessaggioDebug(VisualizzaMessaggio As Boolean) Implements ICassa.MessaggioDebug

        End Sub

        Public ReadOnly Property MonoDeduzione As Boolean Implements ICassa.MonoDeduzione
            Get

            End Get
        End Property

        Public Function ScontrinoDaStampare(ByRef sc As Scontrino) As String Implements ICassa.ScontrinoDaStampare

        End Function

        ''' <summary>
        ''' Opens a fiscal receipt and prints its lines and subtotal: a sale or gift per line with its
        ''' discount and deduction, a refund per returned line. With ChiudiScontrino the receipt is
        ''' also closed (FineStampa) and the printer released; otherwise the receipt stays open on the
        ''' printer until FineStampa closes it after the payment or AnnullaStampa voids it.
        ''' </summary>
        Public Sub Stampa(ByRef sc As Scontrino, Optional stampa2oScontrino As Boolean = False) Implements ICassa.Stampa
            Try
                inizializza()
                m_FiscalPrinter.ResetPrinter()
                m_FiscalPrinter.BeginFiscalReceipt(True)
                For Each r As Scontrino.Riga In sc.Righe
                    Select Case r.TipoDiVendita
                        Case Scontrino.TipoVendita.Reso
                            Dim importo As Decimal = Scontrino.CalcolaImporto(1, r.Importo, r.Sconto, r.Deduzione * -1, "VEN", True)
                            m_FiscalPrinter.PrintRecItemRefund(r.Descrizione, importo, CInt(r.Quantita), 0, importo / r.Quantita, "")
                        Case Else
                            m_FiscalPrinter.PrintRecItem(r.Descrizione, r.Importo, CInt(r.Quantita), 0, r.Importo / r.Quantita, "")
                            If r.TipoDiVendita = Scontrino.TipoVendita.Vendita AndAlso r.Sconto <> 0 Then
                                m_FiscalPrinter.PrintRecItemAdjustment(If(r.Sconto > 0, FiscalAdjustment.PercentageDiscount, FiscalAdjustment.PercentageSurcharge), "Sconto " & Format(r.Sconto, "0.00"), Math.Abs(r.Sconto), 0)
                            End If
                            If r.TipoDiVendita = Scontrino.TipoVendita.Vendita AndAlso r.Deduzione <> 0 Then
                                m_FiscalPrinter.PrintRecItemAdjustment(If(r.Deduzione > 0, FiscalAdjustment.AmountDiscount, FiscalAdjustment.AmountSurcharge), "Deduzione", Math.Abs(r.Deduzione), 0)
                            End If
                    End Select
                    If r.Barcode <> "" AndAlso CFGManager.StampaBarcodeInScontrino Then m_FiscalPrinter.PrintRecMessage(r.Barcode)
                Next
                m_FiscalPrinter.PrintRecSubtotal(sc.TotaleSenzaSconto)
                If CFGManager.ChiudiScontrino Then
                    ChiudiScontrino(sc)
                    If stampa2oScontrino Then StampaScontrinoSupplementare(sc)
                    Rilascia()
                End If
            Catch ex As Exception
                MyLog.SystemError(strStringaCassa, "ERRORE nella stampa dello scontrino", ex)
                RilasciaDopoErrore()
                Throw New CassaManager.CassaException("ERRORE nella stampa dello scontrino", ex)
            End Try
        End Sub
        ''' <summary>
        ''' Il registratore OPOS non ha display: le righe vanno al display esterno, se c'è.
        ''' </summary>
        Public Sub StampaAVideo(ByVal strRiga1 As String, ByVal strRiga2 As String) Implements ICassa.StampaAVideo
            If CFGManager.DisplayCassaAutonomo Then CassaManager.StampaSuDisplayEsterno(strRiga1, strRiga2)
        End Sub
        Public Sub StampaScontrinoSupplementare(sc As Scontrino)
            ' Without a printer nothing is printed and no error is raised. Print errors are also
            ' only logged.
            If m_FiscalPrinter Is Nothing Then
                Return
            End If
            Try
                inizializza()
                m_FiscalPrinter.BeginNonFiscal()

                ' Stampo testata
                Dim strTestate As List(Of String) = Split(CFGManager.TestataScontrinoAggiuntivo, vbCrLf).ToList
                For Each riga As String In strTestate
                    m_FiscalPrinter.PrintNormal(FiscalPrinterStations.Receipt, centra(riga, intLarghezza, "") & vbCrLf)
                Next

                Dim stampaquantita As String

                ' stampo articoli
                For Each r As Scontrino.Riga In sc.Righe

                    ' La stampa della quantita non è richiesta nei resi
                    If r.TipoDiVendita = Scontrino.TipoVendita.Reso Then
                        stampaquantita = ""
                    Else

                        ' Scrive la descrizione ed accoda la quanita
                        stampaquantita = centra(r.Descrizione, r.Quantita, intLarghezza, "")
                    End If
                    If stampaquantita <> "" Then
                        m_FiscalPrinter.PrintNormal(FiscalPrinterStations.Receipt, stampaquantita & vbCrLf)
                    End If
                    ' stampa il barcode se presnte
                    If r.Barcode <> "" Then
                        m_FiscalPrinter.PrintNormal(FiscalPrinterStations.Receipt, r.Barcode & vbCrLf)
                    End If
                Next

                m_FiscalPrinter.EndNonFiscal()
                Rilascia()
            Catch ex As PosControlException
                MyLog.SystemError(strStringaCassa, "ERRORE nella stampa dello scontrino supplementare.", ex)
            Catch ex As Exception
                MyLog.SystemError(strStringaCassa, "ERRORE generico nella stampa dello scontrino supplementare.", ex)
            Finally
                RilasciaDopoErrore()
            End Try

        End Sub
        ''' <summary>
        ''' Every test item is sold and then refunded at the same price, so the subtotal and total
        ''' are 0 and the payment is 0 in cash.
        ''' </summary>
        Public Sub TestStampa()
            Dim i As Integer
            Dim FiscalDataItem As FiscalDataItem
            Try
                inizializza()
                ' reclamation As Claim the printer
                m_FiscalPrinter.Claim(1000)
                ' Power reporting can only be set while the printer is disabled
                m_FiscalPrinter.DeviceEnabled = False
                ' Enable power reporting
                m_FiscalPrinter.PowerNotify = PowerNotification.Enabled
                ' Abilitate the printer
                m_FiscalPrinter.DeviceEnabled = True
                ' Reset the printer
                m_FiscalPrinter.ResetPrinter()
                ' Open a receipt
                m_FiscalPrinter.BeginFiscalReceipt(True)
                ' Print 4 items
                For i = 0 To 3
                    m_FiscalPrinter.PrintRecItem("TEST ITEM", CDec(10), 1, 20, CDec(10), "Articolo" & CStr(i))

                    ' Print a message
                    m_FiscalPrinter.PrintRecMessage("800012345678" & CStr(i))
                    ' And a voiding
                    m_FiscalPrinter.PrintRecItemRefund("TEST ITEM", CDec(10), 1, 20, CDec(10), "Articolo" & CStr(i))
                Next
                ' Print a subtotal
                m_FiscalPrinter.PrintRecSubtotal(CDec(0))
                ' And finally, the total of the sale
                m_FiscalPrinter.PrintRecTotal(CDec(0), CDec(0), "Contante")
                ' Ok, receipt copletado, enciérramelo
                m_FiscalPrinter.EndFiscalReceipt(True)
                ' FiscalDocument data is read only when the printer reports slip fiscal document
                ' support.
                If m_FiscalPrinter.CapSlpFiscalDocument = True Then
                    FiscalDataItem = m_FiscalPrinter.GetData(FiscalData.FiscalDocument, 0)
                    frmMsgBox.MostraMessaggio("FiscalDocument: " & FiscalDataItem.Data, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Else
                    MyLog.SystemError(strStringaCassa, "ERRORE nella stampa test dello scontrino", Nothing)
                    Rilascia()
                    AnnullaStampa(Nothing)
                End If

                ' In the Else branch Rilascia has already closed the printer, so this call
                ' returns at once.
                Rilascia()
            Catch ex As Exception
                MyLog.SystemError(strStringaCassa, "ERRORE nel tentativo di stampa dello scontrino di test", ex)
                RilasciaDopoErrore()
                Throw New Exception("ERRORE nel tentativo di stampa dello scontrino di test", ex)
            End Try
        End Sub


    End Class
End Namespace
