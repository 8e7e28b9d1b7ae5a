' Drives a serial-port cash register by turning a receipt object (lines, discounts, deductions,
' payments) into a list of short command strings, each ending in a carriage return, and sending
' them one at a time. Stampa builds the item commands through ritornaStringaRiga, then a subtotal
' and a receipt-level discount, and adds deduction and payment commands only when
' CFGManager.ChiudiScontrino is set. FineStampa sends just that closing part, and AnnullaStampa
' and AperturaCassetto send short fixed sequences. InviaSeriale does all sending: it opens the
' port, writes each command, waits on a flag shared with the DataReceived handler, parses reply
' lines and closes the port at the end. ImpostaCassa must run first because it creates the port.
Imports DorvoRio.Manager
Imports DorvoRio.FendaLia.Common
Imports System.IO.Ports
Imports DorvoRio.Manager.LoadManager
Imports DorvoRio.Manager.BarcodeManager
Imports DorvoRio.Manager.ScontrinoManager

Namespace Manager
Public Class SWEDAMICROPOS_PRECEDENTE_PRIRIMEX_DA_RIPRISTINARE
    Implements ICassa

    ''' <summary>
    ''' Declared WithEvents so DatiInviatiCorrettamente and ErroreInStampa are attached. It is
    ''' created only in ImpostaCassa and is opened and closed by InviaSeriale for each batch.
    ''' </summary>
    Private WithEvents portaSeriale As SerialPort

    Private blnStampaCodiceEan As Boolean
    Private intNumeroCaratteriTrasmessi, numCaratteri As Integer
    ''' <summary>
    ''' Handshake between the DataReceived handler and InviaSeriale. It is reset before each command
    ''' and set again when data arrives or when an end-of-print reply is parsed.
    ''' </summary>
    Private DatiRicevuti As Boolean = False
    ''' <summary>
    ''' FineStampa copies this into sc.Numero only when it passes IsNumeric.
    ''' </summary>
    Private NumeroScontrinoCassa As String

    Private blnMessaggioDebug As Boolean
    Public Sub MessaggioDebug(ByVal VisualizzaMessaggio As Boolean) Implements Manager.ICassa.MessaggioDebug
        blnMessaggioDebug = VisualizzaMessaggio
    End Sub


    Private blnMonoDeduzione As Boolean = False
    Public ReadOnly Property MonoDeduzione() As Boolean Implements Manager.ICassa.MonoDeduzione
        Get
            Return blnMonoDeduzione
        End Get
    End Property

    'Scontrino elaborato con separatore per ogni riga in modo tale da essere letto a video
    Private Function getScontrinoFormattato(ByRef strListaRighe As List(Of String)) As String
        ' Starts with a line break so the first command in the debug log sits on its own line.
        ' Each command already ends in Chr(13), and CRLF is added after it.
        Dim retScontrinoFormat As String = vbCrLf

        Dim strRiga As String

        For Each strRiga In strListaRighe
            retScontrinoFormat &= strRiga & vbCrLf
        Next

        Return retScontrinoFormat
    End Function

    Public Sub AperturaCassetto() Implements Manager.ICassa.AperturaCassetto
        Dim listaSeriale As New List(Of String)

        listaSeriale.Add("KRAC" & Chr(13))

        ' Goes through the same send-and-wait path as a receipt, so a timeout or a "DE" reply
        ' throws CassaException.
        InviaSeriale(listaSeriale)

    End Sub

    Public Sub StampaAVideo(ByVal strRiga1 As String, ByVal strRiga2 As String) Implements Manager.ICassa.StampaAVideo
        'Non implementato
        If blnMessaggioDebug Then FendaLia.Common.MyLog.SystemDebug("SWEDA", "La cassa non implementa la stampa a display", Nothing)
    End Sub

    ''' <summary>
    ''' This one and the next three operations always throw CassaException, so callers must expect
    ''' it.
    ''' </summary>
    Public Sub ChiusuraGiornata(ByVal obj As Object) Implements Manager.ICassa.ChiusuraGiornata
        Throw New CassaManager.CassaException("Chiusura Giornata non implementata", Nothing)
    End Sub

    Public Sub StampaUltimoScontrino() Implements Manager.ICassa.StampaUltimoScontrino
        Throw New CassaManager.CassaException("Stampa Ultimo Scontrino non implementata", Nothing)
    End Sub

    Public Sub StampaGiornata(ByVal Data As Date) Implements Manager.ICassa.StampaGiornata
        Throw New CassaManager.CassaException("Stampa Giornata non implementata", Nothing)
    End Sub

    Public Sub StampaFinanziario() Implements Manager.ICassa.StampaFinanziario
        Throw New CassaManager.CassaException("Finanziario non implementato", Nothing)
    End Sub

    Public Sub ErroreStampa(ex As Exception) Implements Manager.ICassa.ErroreStampa

    End Sub

    ''' <summary>
    ''' Sends only deduction and payment commands and no item lines. This is the part Stampa leaves
    ''' out when CFGManager.ChiudiScontrino is off.
    ''' </summary>
    Public Sub FineStampa(ByRef sc As ScontrinoManager.Scontrino, Optional stampa2oScontrino As Boolean = False) Implements Manager.ICassa.FineStampa
        Dim listaSeriale As New List(Of String)
        Dim pagat As Scontrino.Pagamento
        Dim strTipoPagamento As String


        ' A positive deduction is preceded by a "KX- " marker, and a negative one is sent as its
        ' absolute value without the marker. For example, 2.50 gives "KX- " then "KX250GE", while
        ' -2.50 gives only "KX250GE".
        If Not sc.Deduzione.Equals(Decimal.Zero) Then
            listaSeriale.Add("KXCL" & Chr(13))

            If sc.Deduzione > Decimal.Zero Then
                listaSeriale.Add("KX- " & Chr(13))
                listaSeriale.Add("KX" & ritornaNumero(sc.Deduzione) & "GE" & Chr(13))
            Else
                listaSeriale.Add("KX" & ritornaNumero(sc.Deduzione * -1) & "GE" & Chr(13))
            End If

            listaSeriale.Add("KXST" & Chr(13))
        End If

        'Stampo gli Importi vero Cliente
        If sc.Pagamenti.Count = 0 Then
            'Contanti -- Pagamento totale del resto
            listaSeriale.Add("KXCL" & Chr(13))
            listaSeriale.Add("KXT1" & Chr(13))
        Else
            For Each pagat In sc.Pagamenti
                strTipoPagamento = ""
                ' Payment code: cheques map to 2, debit or credit card to 3, and cash or other to
                ' 1. Any other type leaves the code empty, producing "KX<amount>T".
                Select Case pagat.TipoPagamento
                    Case Scontrino.TipoPagamento.Assegni
                        strTipoPagamento = "2"
                    Case Scontrino.TipoPagamento.Bancomat, Scontrino.TipoPagamento.CartaCredito
                        strTipoPagamento = "3"
                    Case Scontrino.TipoPagamento.Contante, Scontrino.TipoPagamento.Altro
                        strTipoPagamento = "1"
                End Select

                ' A zero-amount payment is skipped here. Stampa instead sends "KXT<code>" with no
                ' amount for it.
                If pagat.ImportoVersato.Equals(Decimal.Zero) Then
                Else
                    listaSeriale.Add("KXCL" & Chr(13))
                    listaSeriale.Add("KX" & ritornaNumero(pagat.ImportoVersato) & "T" & strTipoPagamento & Chr(13))
                End If
            Next
        End If

        NumeroScontrinoCassa = Nothing
        InviaSeriale(listaSeriale)

        ' The supplementary receipt is a separate InviaSeriale batch. An "XN" reply during it can
        ' also set NumeroScontrinoCassa before the check below.
        If stampa2oScontrino Then StampaScontrinoSupplementare(sc)

        ' For example, "0042" is numeric and is assigned. Nothing, or a reply never seen, leaves
        ' sc.Numero as it was.
        If IsNumeric(NumeroScontrinoCassa) Then sc.Numero = NumeroScontrinoCassa

    End Sub

    Public Function DataCassaFiscale() As Date Implements Manager.ICassa.DataCassaFiscale
        Return Date.MinValue    'Le cassa Sweda non ritornano data fiscale
    End Function

    Public Sub ImpostaCassa(ByVal Porta As Integer, ByVal intBaudRate As Integer, ByVal Parita As System.IO.Ports.Parity, ByVal intBit As Integer, ByVal BitDiStop As System.IO.Ports.StopBits, ByVal blnStampaBarcode As Boolean) Implements Manager.ICassa.ImpostaCassa
        ' The port name is built from the number, so 3 gives "COM3". The port is not opened here.
        ' ReadTimeout is left at its default, so ReadTo in InviaSeriale waits as long as needed
        ' for a carriage return.
        Me.portaSeriale = New SerialPort("COM" & Porta, intBaudRate, Parita, intBit, BitDiStop)
        Me.portaSeriale.WriteTimeout = CFGManager.TimeoutConnessioneCassa
        Me.portaSeriale.Handshake = Handshake.None
        Me.blnStampaCodiceEan = blnStampaBarcode
        Me.blnMonoDeduzione = False
    End Sub

    ''' <summary>
    ''' Works in two phases. First the whole command list is built, and any error there is reported
    ''' before anything is sent. Then the list is sent, and a CassaException from sending is
    ''' rethrown unchanged.
    ''' </summary>
    Public Sub Stampa(ByRef sc As ScontrinoManager.Scontrino, Optional stampa2oScontrino As Boolean = False) Implements Manager.ICassa.Stampa
        Dim strTipoPagamento As String
        Dim pagat As Scontrino.Pagamento
        Dim listaSeriale As New List(Of String)

        Dim Riga As Scontrino.Riga
        Dim elemlistascontrino As Integer

        Try
            For Each Riga In sc.Righe
                Dim strListaRiga As List(Of String) = ritornaStringaRiga(Riga)

                For elemlistascontrino = 0 To strListaRiga.Count - 1
                    listaSeriale.Add(strListaRiga.Item(elemlistascontrino))
                Next
            Next
            ' The subtotal comes after all item commands and before the receipt-level discount.
            listaSeriale.Add("KXST" & Chr(13))

            If Not sc.Sconto.Equals(Decimal.Zero) Then
                listaSeriale.Add("KXCL" & Chr(13))
                listaSeriale.Add("KX-" & Chr(13))
                ' The percentage is sent as a whole number using Decimal.Round's
                ' round-half-to-even. For example, 12.5 gives "KX12% " and 13.5 gives "KX14% ".
                listaSeriale.Add("KX" & Convert.ToInt32(Decimal.Round(sc.Sconto)) & "% " & Chr(13))
                listaSeriale.Add("KXST" & Chr(13))
            End If


            ' When this is off, the list ends after the subtotal or discount, leaving deductions
            ' and payments for FineStampa.
            If CFGManager.ChiudiScontrino = True Then

                If Not sc.Deduzione.Equals(Decimal.Zero) Then

                    listaSeriale.Add("KXST" & Chr(13))


                    If sc.Deduzione > Decimal.Zero Then
                        listaSeriale.Add("KX-" & Chr(13))
                        listaSeriale.Add("KX" & ritornaNumero(sc.Deduzione) & "GE" & Chr(13))
                    Else
                        listaSeriale.Add("KX" & ritornaNumero(sc.Deduzione * -1) & "GE" & Chr(13))

                    End If


                    listaSeriale.Add("KXST" & Chr(13))
                End If

                'Stampo gli Importi vero Cliente
                If sc.Pagamenti.Count = 0 Then
                    'Contanti -- Pagamento totale del resto
                    listaSeriale.Add("KXCL" & Chr(13))
                    listaSeriale.Add("KXT1" & Chr(13))
                Else
                    For Each pagat In sc.Pagamenti
                        strTipoPagamento = ""
                        Select Case pagat.TipoPagamento
                            Case Scontrino.TipoPagamento.Assegni
                                strTipoPagamento = "2"
                            Case Scontrino.TipoPagamento.Bancomat, Scontrino.TipoPagamento.CartaCredito
                                strTipoPagamento = "3"
                            Case Scontrino.TipoPagamento.Contante, Scontrino.TipoPagamento.Altro
                                strTipoPagamento = "1"
                        End Select

                        ' A payment with no amount sends only "KXT<code>", without a value.
                        If pagat.ImportoVersato.Equals(Decimal.Zero) Then
                            listaSeriale.Add("KXCL" & Chr(13))
                            listaSeriale.Add("KXT" & strTipoPagamento & Chr(13))
                        Else
                            listaSeriale.Add("KXCL" & Chr(13))
                            listaSeriale.Add("KX" & ritornaNumero(pagat.ImportoVersato) & "T" & strTipoPagamento & Chr(13))
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            ' Errors here come from reading the receipt, for example a Nothing description in
            ' ritornaStringaRiga. Nothing has been sent yet at this point.
            Throw New CassaManager.CassaException("Errore nei dati dello scontrino. Scontrino NON stampato", ex)
        End Try

        Try
            InviaSeriale(listaSeriale)
            ' Runs only if the main send returned normally, because InviaSeriale throws on timeout
            ' or on an error reply.
            If (stampa2oScontrino) Then StampaScontrinoSupplementare(sc)
        Catch ex As CassaManager.CassaException
            Throw ex
        Catch ex As Exception
            Throw New CassaManager.CassaException("Errore nella stampa dello scontrino. Scontrino NON stampato", ex)
        End Try


    End Sub

    ''' <summary>
    ''' Sends one "KRAL" command per item, built from its description. No Chr(13) is added here,
    ''' only the separator that InviaSeriale appends. A receipt with no items sends nothing.
    ''' </summary>
    Public Sub StampaScontrinoSupplementare(ByVal sc As Scontrino)
        Dim Riga As Scontrino.Riga
        Dim listaSeriale As New List(Of String)

        For Each Riga In sc.Righe
            listaSeriale.Add("KRAL" & Riga.Descrizione)
        Next

        If listaSeriale.Count > 0 Then
            InviaSeriale(listaSeriale)
        End If

    End Sub

    ''' <summary>
    ''' Builds a command sequence like Stampa's but returns it as text instead of sending it. It
    ''' differs from Stampa in several ways: there is no subtotal after the items, the discount is
    ''' preceded by "KXCL" and "KXST", and the deduction is always included. Only payments depend on
    ''' ChiudiScontrino. Any exception gives Nothing rather than a CassaException.
    ''' </summary>
    Public Function ScontrinoDaStampare(ByRef sc As ScontrinoManager.Scontrino) As String Implements Manager.ICassa.ScontrinoDaStampare
        Dim strTipoPagamento As String
        Dim pagat As Scontrino.Pagamento
        Dim listaSeriale As New List(Of String)
        Dim strScontrinoDaStampare As String

        Dim Riga As Scontrino.Riga
        Dim elemlistascontrino As Integer

        Try
            For Each Riga In sc.Righe
                Dim strListaRiga As List(Of String) = ritornaStringaRiga(Riga)

                For elemlistascontrino = 0 To strListaRiga.Count - 1
                    listaSeriale.Add(strListaRiga.Item(elemlistascontrino))
                Next
            Next

            If Not sc.Sconto.Equals(Decimal.Zero) Then
                listaSeriale.Add("KXCL" & Chr(13))
                listaSeriale.Add("KXST" & Chr(13))
                listaSeriale.Add("KX-" & Chr(13))
                listaSeriale.Add("KX" & Convert.ToInt32(Decimal.Round(sc.Sconto)) & "% " & Chr(13))
                listaSeriale.Add("KXST" & Chr(13))
            End If


            If Not sc.Deduzione.Equals(Decimal.Zero) Then

                listaSeriale.Add("KXCL" & Chr(13))
                listaSeriale.Add("KXST" & Chr(13))

                If sc.Deduzione > Decimal.Zero Then
                    listaSeriale.Add("KX-" & Chr(13))
                    listaSeriale.Add("KX" & ritornaNumero(sc.Deduzione) & "GE" & Chr(13))
                Else
                    listaSeriale.Add("KX" & ritornaNumero(sc.Deduzione * -1) & "GE" & Chr(13))
                End If

                listaSeriale.Add("KXST" & Chr(13))

            End If

            'Stampo gli Importi vero Cliente
            If CFGManager.ChiudiScontrino = True Then
                If sc.Pagamenti.Count = 0 Then
                    'Contanti -- Pagamento totale del resto
                    listaSeriale.Add("KXCL" & Chr(13))
                    listaSeriale.Add("KXT1" & Chr(13))
                Else
                    For Each pagat In sc.Pagamenti
                        strTipoPagamento = ""
                        Select Case pagat.TipoPagamento
                            Case Scontrino.TipoPagamento.Assegni
                                strTipoPagamento = "2"
                            Case Scontrino.TipoPagamento.Bancomat, Scontrino.TipoPagamento.CartaCredito
                                strTipoPagamento = "3"
                            Case Scontrino.TipoPagamento.Contante, Scontrino.TipoPagamento.Altro
                                strTipoPagamento = "1"
                        End Select

                        If pagat.ImportoVersato.Equals(Decimal.Zero) Then
                            listaSeriale.Add("KXCL" & Chr(13))
                            listaSeriale.Add("KXT" & strTipoPagamento & Chr(13))
                        Else
                            listaSeriale.Add("KXCL" & Chr(13))
                            listaSeriale.Add("KX" & ritornaNumero(pagat.ImportoVersato) & "T" & strTipoPagamento & Chr(13))
                        End If
                    Next
                End If
            End If
            ' Commands are joined without CFGManager.CarattereSeparatore. Their own Chr(13)
            ' endings are the only separators.
            strScontrinoDaStampare = ""

            For elemlistascontrino = 0 To listaSeriale.Count - 1
                strScontrinoDaStampare = strScontrinoDaStampare & listaSeriale.Item(elemlistascontrino)
            Next

            Return strScontrinoDaStampare

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Sub TestStampa()
        Dim listaSeriale As New List(Of String)
        MsgBox("Non Implementato")
    End Sub

    ''' <summary>
    ''' For each command, the loop opens the port if it is closed, clears old input and writes the
    ''' command plus the configured separator. It then waits until a reply line equal to Chr(4)
    ''' arrives before moving to the next command. Wait time is counted in 100 ms steps against
    ''' CFGManager.MillisecondiAttesaCustom. With 1000, the timeout is raised after the eleventh
    ''' step (1100 ms) without a reset.
    ''' </summary>
    Private Sub InviaSeriale(ByVal strScontrino As List(Of String))
        Dim intDimensione As Integer = CFGManager.ByteBufferCustom

        Dim elemstr As String
        Dim strSeriale As String
        Dim tempoDiAttesa As Integer

        If blnMessaggioDebug Then FendaLia.Common.MyLog.SystemDebug("SWEDAMICROPOS", "Dati Da Inviare: " & getScontrinoFormattato(strScontrino), Nothing)

        Try
            ' A threshold of 1 makes DataReceived fire as soon as any byte is waiting.
            portaSeriale.ReceivedBytesThreshold = 1

            For Each elemstr In strScontrino

                tempoDiAttesa = 0
                DatiRicevuti = False

                If Me.portaSeriale.IsOpen Then
                Else
                    Me.portaSeriale.Open()
                End If
                ' Drops replies left over from the previous command so they are not parsed as this
                ' one's answer.
                Me.portaSeriale.DiscardInBuffer()


                portaSeriale.Write(elemstr & CFGManager.CarattereSeparatore)


                While DatiRicevuti = False

                    While DatiRicevuti = False
                        System.Threading.Thread.Sleep(100)
                        tempoDiAttesa = tempoDiAttesa + 100

                        ' The counter is reset by "C", "KX", "KC" and Chr(4) replies, so the limit
                        ' measures time since the last such reply, not since the write.
                        If tempoDiAttesa > CFGManager.MillisecondiAttesaCustom Then
                            System.Threading.Thread.Sleep(200)
                            If Me.portaSeriale.IsOpen Then Me.portaSeriale.Close()
                            Throw New CassaManager.CassaException("Errore nella stampa dello scontrino. Timeout nella singola trasmissione di dati", Nothing)
                        End If
                    End While

                    ' ReadTo blocks until a carriage return arrives, so a partial reply line holds
                    ' the loop until it is complete.
                    While portaSeriale.BytesToRead > 0

                        strSeriale = Me.portaSeriale.ReadTo(Chr(13))


                        If blnMessaggioDebug Then FendaLia.Common.MyLog.SystemDebug("SWEDAMICROPOS", "Dati di risposta: " & strSeriale, Nothing)

                        'Confronto eseguito con carattere FINE-STAMPA SWEDA
                        Select Case strSeriale
                            ' Only this reply ends the wait for the current command.
                            Case Chr(4)
                                tempoDiAttesa = 0
                                DatiRicevuti = True
                            Case "C"
                                tempoDiAttesa = 0
                                DatiRicevuti = False
                            Case Else
                                Dim temp As String

                                temp = Left(strSeriale, 2)

                                ' Lines starting with "KX" or "KC" only reset the timer and keep
                                ' the loop waiting.
                                If temp = "KX" OrElse temp = "KC" Then
                                    tempoDiAttesa = 0
                                Else
                                    If temp = "DE" Then
                                        System.Threading.Thread.Sleep(200)
                                        If Me.portaSeriale.IsOpen Then Me.portaSeriale.Close()
                                        Throw New CassaManager.CassaException("Errore nella stampa dello scontrino. ERRORE cassa: " & strSeriale, Nothing)
                                    End If

                                    ' The receipt number is the trimmed text after "SCONTR " on an
                                    ' "XN" line. For example, "XN ... SCONTR 0042" gives "0042".
                                    ' FineStampa clears the field before sending; otherwise it
                                    ' keeps its value until another such line arrives.
                                    If temp = "XN" AndAlso strSeriale.IndexOf("SCONTR ") > 0 Then
                                        NumeroScontrinoCassa = strSeriale.Substring(strSeriale.IndexOf("SCONTR ") + 7, strSeriale.Length - (strSeriale.IndexOf("SCONTR ") + 7)).Trim()
                                    End If
                                End If

                                ' Every line other than Chr(4) clears the flag, so after the
                                ' buffer is drained the loop goes back to waiting for more data.
                                DatiRicevuti = False
                        End Select
                    End While
                End While

                ' Pause between commands.
                System.Threading.Thread.Sleep(300)
            Next
        Catch ex As CassaManager.CassaException
            ' The Finally block closes the port in every outcome, so each batch starts with a
            ' fresh Open.
            Throw ex
        Catch ex As Exception
            Throw New CassaManager.CassaException("Errore nella stampa dello scontrino", ex)
        Finally
            If Me.portaSeriale.IsOpen Then Me.portaSeriale.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the commands for one item: an optional "KX- " for a return, then the main command
    ''' "KX&lt;amount&gt;R1&lt;description of exactly 15 characters&gt;". Only sales get line
    ''' discount and deduction commands. A return is followed by "KXCL", and a "KXSE" code line
    ''' follows when barcode printing is on. For example, a sale of 3.50 described as "Pane" gives
    ''' "KX350R1Pane" plus 11 spaces and Chr(13).
    ''' </summary>
    Private Function ritornaStringaRiga(ByRef scRiga As Scontrino.Riga) As List(Of String)

        Dim strStringa As String
        Dim lstSeriale As New List(Of String)

        strStringa = ""

        If scRiga.TipoDiVendita = Scontrino.TipoVendita.Reso Then
            lstSeriale.Add("KX- " & Chr(13))
        End If

        strStringa = strStringa & "KX"

        Select Case scRiga.TipoDiVendita
            Case Scontrino.TipoVendita.Omaggio
                ' A free item is sent with amount 0, as "KX0R1…".
                strStringa = strStringa & ritornaNumero(Decimal.Zero)
            Case Scontrino.TipoVendita.Vendita
                strStringa = strStringa & ritornaNumero(scRiga.Importo)
            Case Scontrino.TipoVendita.Reso
                ' The return amount comes from ValoriRiga with the RES type. Its absolute value is
                ' sent because the sign is carried by the "KX- " marker added earlier.
                Dim oValoriRiga As New ValoriRiga(scRiga.Importo, scRiga.Quantita, scRiga.Sconto, scRiga.Deduzione, ScontrinoManager.TipoVendita.RES)
                strStringa = strStringa & ritornaNumero(Math.Abs(oValoriRiga.ImportoFinale))
        End Select

        strStringa = strStringa & "R1"

        ' Longer descriptions are cut to 15 characters and shorter ones are padded with spaces. A
        ' Nothing description throws here, and Stampa reports it as a data error.
        If scRiga.Descrizione.Length() > 15 Then
            strStringa = strStringa & scRiga.Descrizione.Substring(0, 15)
        Else
            strStringa = strStringa & scRiga.Descrizione & Space(15 - scRiga.Descrizione.Length())
        End If

        strStringa = strStringa & Chr(13)

        lstSeriale.Add(strStringa)

        If scRiga.Sconto.Equals(Decimal.Zero) = False And scRiga.TipoDiVendita = Scontrino.TipoVendita.Vendita Then
            lstSeriale.Add("KX- " & Chr(13))
            ' The line discount is rounded to a whole percentage, half to even, as for the receipt
            ' discount.
            lstSeriale.Add("KX" & Convert.ToInt32(Decimal.Round(scRiga.Sconto)) & "% " & Chr(13))
            lstSeriale.Add("KXCL" & Chr(13))
        End If

        If scRiga.Deduzione.Equals(Decimal.Zero) = False And scRiga.TipoDiVendita = Scontrino.TipoVendita.Vendita Then
            lstSeriale.Add("KXST" & Chr(13))

            If scRiga.Deduzione > Decimal.Zero Then
                lstSeriale.Add("KX- " & Chr(13))
                lstSeriale.Add("KX" & ritornaNumero(scRiga.Deduzione) & "GE" & Chr(13))
            Else
                ' A negative line deduction is sent as its absolute value with no "KX- " marker,
                ' matching the receipt-level rule.
                lstSeriale.Add("KX" & ritornaNumero(scRiga.Deduzione * -1) & "GE" & Chr(13))
            End If

            lstSeriale.Add("KXCL" & Chr(13))
        End If

        If scRiga.TipoDiVendita = Scontrino.TipoVendita.Reso Then
            lstSeriale.Add("KXCL" & Chr(13))
        End If

        If scRiga.TipoDiVendita = Scontrino.TipoVendita.Reso Then
            If blnStampaCodiceEan = True Then
                ' For returns, the fixed text "RESO" is printed instead of the barcode.
                lstSeriale.Add("KXSE" & "RESO" & Chr(13))
            End If
        Else
            If blnStampaCodiceEan = True Then
                ' Items with an empty barcode get no code line.
                If scRiga.Barcode <> "" Then lstSeriale.Add("KXSE" & scRiga.Barcode & Chr(13))
            End If
        End If

        Return lstSeriale

    End Function

    Private Function ritornaNumero(ByVal decValore As Decimal) As String
        Dim stringaoutput As String

        ' Converts to hundredths with half-to-even rounding, then to text implicitly. For example,
        ' 12.345 becomes 1234.5, then "1234", while 12.355 becomes "1236". A negative input would
        ' give a leading minus sign, which is why callers negate deductions first.
        stringaoutput = Decimal.Round(decValore * 100)

        Return stringaoutput
    End Function


    ''' <summary>
    ''' SerialPort raises this event on a secondary thread. DatiRicevuti is the only field it sets
    ''' for the polling loop in InviaSeriale.
    ''' </summary>
    Private Sub DatiInviatiCorrettamente(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles portaSeriale.DataReceived
        Try
            ' Only ever sets the flag to True. Clearing it is left to InviaSeriale.
            If portaSeriale.IsOpen AndAlso portaSeriale.BytesToRead > 0 Then DatiRicevuti = True
        Catch ex As Exception
            Throw New CassaManager.CassaException("Errore nella chiusura della connessione", ex)
        End Try
    End Sub

    Private Sub ErroreInStampa(ByVal sender As Object, ByVal e As System.IO.Ports.SerialErrorReceivedEventArgs) Handles portaSeriale.ErrorReceived
        Try
            ' Closing here makes the pending InviaSeriale either time out or fail on its next
            ' read. It then reports a CassaException.
            portaSeriale.Close()
        Catch ex As Exception
            Throw New CassaManager.CassaException("Errore nella chiusura della connessione", ex)
        End Try

        MsgBox("Ricezione Errore su seriale")
    End Sub

    Public Sub CalcolaImporto(ByRef appValoriRiga As ValoriRiga) Implements Manager.ICassa.CalcolaImporto

        Try
            ' The calculation itself is ValoriRiga's. Only the error is wrapped, with the original
            ' message appended.
            appValoriRiga.RicalcolaBase()
        Catch ex As Exception
            Throw New CassaManager.CassaException("Errore nel ricalcolo dell'importo:" & vbCrLf & ex.Message, ex)
        End Try
    End Sub


    Public Sub AnnullaStampa(ByRef sc As ScontrinoManager.Scontrino) Implements Manager.ICassa.AnnullaStampa
        Dim listaSeriale As New List(Of String)

        ' With a zero total, only "KXT1" is sent. Otherwise the full total is entered after a
        ' subtotal and a minus marker before "KXT1". For example, 10.00 gives "KX1000GE".
        If sc.TotaleFinale.Equals(Decimal.Zero) Then
            listaSeriale.Add("KXT1" & Chr(13))
            InviaSeriale(listaSeriale)
        Else

            listaSeriale.Add("KXST" & Chr(13))
            listaSeriale.Add("KX-" & Chr(13))
            listaSeriale.Add("KX" & ritornaNumero(sc.TotaleFinale) & "GE" & Chr(13))
            listaSeriale.Add("KXT1" & Chr(13))

            InviaSeriale(listaSeriale)

        End If

    End Sub

    ''' <summary>
    ''' Nothing is set up here. ImpostaCassa creates the port and settings.
    ''' </summary>
    Public Sub New()
    End Sub

End Class

End Namespace
