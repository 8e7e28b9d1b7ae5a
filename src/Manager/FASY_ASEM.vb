' Drives a fiscal register by exchanging files. Each command is written as a text file into the
' configured input folder. ControllaInvio then waits for the register to remove that file and for
' a .rep answer to appear in the output folder. Stampa builds the full receipt through GeneraFile
' and ritornaStringaRiga, which turn rows, discounts, deductions and payments into fixed-width
' lines padded with spaces and normalised by SistemaPrezzo; FineStampa sends only the closing
' lines, and AnnullaStampa and AperturaCassetto send single-line commands. The shared
' NomeFileScontrino field must be set before CreateFileOutPut and ControllaInvio run, and the
' nested FileRisposta's Esito decides whether the caller deletes the pending file and throws or
' logs.
Imports System.IO
Imports DorvoRio.fendalia.common


Namespace Manager
    ''' <summary>
    ''' One instance keeps the current file name and flags between calls, so commands on the same
    ''' instance must not overlap: each one rewrites NomeFileScontrino before writing and waiting.
    ''' </summary>
    Public Class FASY_ASEM
        Implements ICassa

        ''' <summary>
        ''' Source tag for the log entries written by the command methods.
        ''' </summary>
        Private strStringaCassa As String = "FASY - ASEM"

        ''' <summary>
        ''' Folder scanned for *.rep answer files. It is read from configuration once, when the
        ''' instance is created, so later changes in CFGManager are not seen by this instance.
        ''' </summary>
        Private CartellaOutput As String = CFGManager.CartellaOutputCassaFiscale

        ''' <summary>
        ''' Folder that receives the outgoing command file; ControllaInvio treats that file's
        ''' disappearance as the sign that the register picked it up.
        ''' </summary>
        Private CartellaInput As String = CFGManager.CartellaInputCassaFiscale

        ''' <summary>
        ''' Set by ImpostaCassa; when True, ritornaStringaRiga adds a "5 0 " line carrying the
        ''' barcode after each sale or gift row.
        ''' </summary>
        Private blnStampaCodiceEAN As Boolean

        ''' <summary>
        ''' Name of the command file currently in flight, relative to CartellaInput. Each public
        ''' command sets it, and CreateFileOutPut, ControllaInvio and the cleanup after a failed
        ''' answer all read it.
        ''' </summary>
        Private NomeFileScontrino As String

        ''' <summary>
        ''' Enables the "Dati Da Inviare" debug entries and is passed on to FileRisposta so the
        ''' received text is logged too.
        ''' </summary>
        Private blnMessaggioDebug As Boolean
        ''' <summary>
        ''' Always False here: ImpostaCassa resets it and nothing else writes it.
        ''' </summary>
        Private blnMonoDeduzione As Boolean = False

        Public Sub MessaggioDebug(ByVal VisualizzaMessaggio As Boolean) Implements ICassa.MessaggioDebug
            blnMessaggioDebug = VisualizzaMessaggio
        End Sub

        Public ReadOnly Property MonoDeduzione() As Boolean Implements ICassa.MonoDeduzione
            Get
                Return blnMonoDeduzione
            End Get
        End Property

        ''' <summary>
        ''' Joins the lines for the debug log, starting with a line break so the block begins on its
        ''' own line; every line, the last included, ends with CRLF, and an empty list gives a
        ''' single CRLF.
        ''' </summary>
        Private Function getScontrinoFormattato(ByRef strListaRighe As List(Of String)) As String
            Dim output As String = vbCrLf
            For Each sRiga As String In strListaRighe
                output += sRiga & vbCrLf
            Next
            Return output
        End Function

        Public Sub StampaAVideo(ByVal strRiga1 As String, ByVal strRiga2 As String) Implements ICassa.StampaAVideo
            ' With an external display configured, the text goes there and any failure is only
            ' logged, so a display problem never reaches the caller; otherwise nothing is shown.
            If CFGManager.DisplayCassaAutonomo Then
                Try
                    CassaManager.StampaSuDisplayEsterno(strRiga1, strRiga2)
                Catch ex As Exception
                    MyLog.SystemDebug("DISPLAY", "Errore nella visualizzazzione a display ESTERNO delle informazioni richieste", ex)
                End Try
            Else
                If blnMessaggioDebug Then
                    MyLog.SystemDebug("FASY", "La cassa non implementa la stampa a display")
                End If
            End If
        End Sub

        ''' <summary>
        ''' Writes a single command. The StreamWriter opens without append, so an earlier file of
        ''' the same name is replaced, and the text gets a trailing CRLF as in the list overload.
        ''' </summary>
        Private Sub CreateFileOutPut(ByVal strApp As String)
            Try
                Dim wOutFile = New StreamWriter(CartellaInput & NomeFileScontrino)
                wOutFile.Write(strApp & vbCrLf)
                wOutFile.Close()
            Catch ex As Exception
                ' Wraps the I/O error under one message for callers; the original stays available
                ' as InnerException.
                Throw New Exception("Errore nella creazione del documento dello scontrino", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Writes one CRLF-terminated line per item, keeping the list order built by GeneraFile,
        ''' FineStampa or StampaScontrinoSupplementare.
        ''' </summary>
        Private Sub CreateFileOutPut(ByVal strScontrino As List(Of String))
            Try
                Dim wOutFile = New StreamWriter(CartellaInput & NomeFileScontrino)
                For Each strApp As String In strScontrino
                    wOutFile.Write(strApp & vbCrLf)
                Next
                wOutFile.Close()
            Catch ex As Exception
                Throw New Exception("Errore nella creazione del documento dello scontrino", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Recalculation is delegated to ValoriRiga.RicalcolaBase. Any error is rethrown as
        ''' CassaException with the inner message appended to the text.
        ''' </summary>
        Public Sub CalcolaImporto(ByRef appValoriRiga As ValoriRiga) Implements ICassa.CalcolaImporto
            Try
                appValoriRiga.RicalcolaBase()
            Catch ex As Exception
                Throw New CassaManager.CassaException("Errore nel ricalcolo dell'importo:" & vbCrLf & ex.Message, ex)
            End Try
        End Sub

        ''' <summary>
        ''' Sends the cancel command through the shared Scontrino.txt name. A negative answer
        ''' deletes the pending file and is only logged, but timeouts raised by ControllaInvio still
        ''' propagate as exceptions; sc is not read.
        ''' </summary>
        Public Sub AnnullaStampa(ByRef sc As Scontrino) Implements ICassa.AnnullaStampa
            NomeFileScontrino = "Scontrino.txt"
            Dim strApp = "8 "
            Dim Risposta As FileRisposta
            CreateFileOutPut(strApp)
            If blnMessaggioDebug Then MyLog.SystemDebug(strStringaCassa, "Dati Da Inviare: " & strApp)
            Risposta = ControllaInvio()
            If Risposta.Esito <> FileRisposta.EsitoOK Then
                If File.Exists(CartellaInput & NomeFileScontrino) Then File.Delete(CartellaInput & NomeFileScontrino)
                MyLog.SystemError(strStringaCassa, "Errore nell'annullamento dello scontrino: " + vbCrLf & Risposta.StatoScontrino)
            End If
        End Sub

        ''' <summary>
        ''' Apertura del cassetto tramite l'invio del comando 13
        ''' </summary>
        Public Sub AperturaCassetto() Implements ICassa.AperturaCassetto
            ' Uses a name built from the current time rather than Scontrino.txt, so a drawer
            ' command does not overwrite a pending receipt file.
            NomeFileScontrino = "Cassetto_" & Format(Now, "ddmmss") & ".txt"
            Dim strApp = "13"
            Dim Risposta As FileRisposta
            CreateFileOutPut(strApp)
            If blnMessaggioDebug Then MyLog.SystemDebug(strStringaCassa, "Dati Da Inviare: " & strApp)
            Risposta = ControllaInvio()
            ' As in AnnullaStampa, a negative answer is logged and not thrown, so the caller is
            ' not interrupted.
            If Risposta.Esito <> FileRisposta.EsitoOK Then
                If File.Exists(CartellaInput & NomeFileScontrino) Then File.Delete(CartellaInput & NomeFileScontrino)
                MyLog.SystemError(strStringaCassa, "Errore nell'apertura cassetto " + vbCrLf & Risposta.StatoScontrino)
            End If
        End Sub

        Public Sub ChiusuraGiornata(ByVal obj As Object) Implements ICassa.ChiusuraGiornata

        End Sub

        ' The register's file hand-off has no command for these reports: like ChiusuraGiornata, they send nothing.
        Public Sub StampaUltimoScontrino() Implements ICassa.StampaUltimoScontrino

        End Sub

        Public Sub StampaGiornata(ByVal Data As Date) Implements ICassa.StampaGiornata

        End Sub

        Public Sub StampaFinanziario() Implements ICassa.StampaFinanziario

        End Sub

        ''' <summary>
        ''' No date is read from the register; the local clock of this machine is returned.
        ''' </summary>
        Public Function DataCassaFiscale() As Date Implements ICassa.DataCassaFiscale
            Return Now
        End Function

        ''' <summary>
        ''' Ignores the exception it receives: nothing is logged or sent to the register.
        ''' </summary>
        Public Sub ErroreStampa(ByVal ex As System.Exception) Implements ICassa.ErroreStampa

        End Sub

        ''' <summary>
        ''' Sends only the closing part of a receipt: the optional receipt-level discount and
        ''' deduction lines plus payment lines, without the "0 0 0 " header or item rows, and
        ''' regardless of CFGManager.ChiudiScontrino. A non-OK answer throws after removing any
        ''' leftover command file. Unlike Stampa, the second copy follows whenever stampa2oScontrino
        ''' is True.
        ''' </summary>
        Public Sub FineStampa(ByRef sc As Scontrino, Optional ByVal stampa2oScontrino As Boolean = False) Implements ICassa.FineStampa
            Dim Risposta As FileRisposta
            Dim lstStringApp As New List(Of String)
            NomeFileScontrino = "Scontrino.txt"
            Dim strPrezzo As String
            Dim strDesc As String
            Dim strPagamento As String
            Dim strApp As String
            ' Receipt discount: the description shows the percentage, while the 10-character
            ' amount field carries the money difference. Example: TotaleSenzaSconto 50 and
            ' TotaleFinale 45 give "5.00      ".
            If sc.Sconto <> 0 Then
                ''"4 Sconto 0.00%                                 1  0  00000000"
                strDesc = "Sconto " & sc.Sconto.ToString("#0.00") & "%" + New String(" ", 42)
                ' Appending spaces and cutting at the width yields exactly 42 characters: shorter
                ' text is filled and longer text is truncated. The same pattern fixes every field
                ' width in the file.
                strDesc = strDesc.Substring(0, 42)
                strPrezzo = SistemaPrezzo((sc.TotaleSenzaSconto - sc.TotaleFinale).ToString("#0.00")) + New String(" ", 10)
                strPrezzo = strPrezzo.Substring(0, 10)
                lstStringApp.Add("4 " + strDesc + "1  0  " + strPrezzo)
            End If
            ' Deduction line with the same layout as the discount, but with "1  2  " instead of "1
            ' 0  " in the flag columns and sc.Deduzione as the amount.
            If sc.Deduzione <> 0 Then
                ''"4 Sconto 0.00%                                 1  0  00000000"
                strDesc = "Deduzione a tot" & New String(" ", 42)
                strDesc = strDesc.Substring(0, 42)
                strPrezzo = SistemaPrezzo(sc.Deduzione.ToString("#0.00")) + New String(" ", 10)
                strPrezzo = strPrezzo.Substring(0, 10)
                lstStringApp.Add("4 " + strDesc + "1  2  " + strPrezzo)
            End If
            ''"6 00000000 VERSATO                              0  0"
            If sc.Pagamenti.Count = 0 Then
                ''"6 00000000 VERSATO                              0  0"
                strPrezzo = SistemaPrezzo(sc.TotaleFinale.ToString("#0.00")) + New String(" ", 10)
                strPrezzo = strPrezzo.Substring(0, 10)
                strDesc = "VERSATO" & New String(" ", 36)
                strDesc = strDesc.Substring(0, 36)
                ' With no recorded payments, a single line pays the whole TotaleFinale under the
                ' VERSATO label with code "0  0 ".
                lstStringApp.Add("6 " + strPrezzo + strDesc + "0  0 ")
            Else
                For Each objPag As Scontrino.Pagamento In sc.Pagamenti
                    strApp = "6 "
                    ' A zero amount sends the receipt total instead. For example, ImportoVersato 0
                    ' with TotaleFinale 12.50 writes "12.50     ".
                    If objPag.ImportoVersato.Equals(0D) Then
                        strPrezzo = SistemaPrezzo(sc.TotaleFinale.ToString("#0.00")) + New String(" ", 10)
                        strPrezzo = strPrezzo.Substring(0, 10)
                    Else
                        strPrezzo = SistemaPrezzo(objPag.ImportoVersato.ToString("#0.00")) + New String(" ", 10)
                        strPrezzo = strPrezzo.Substring(0, 10)
                    End If
                    ' Maps the payment type to the code column: cheques 2, card and Bancomat 4,
                    ' Altro 5, and every other type, cash included, 0; the label is padded or cut
                    ' to 36 characters.
                    Select Case objPag.TipoPagamento
                        Case Scontrino.TipoPagamento.Assegni
                            strDesc = "ASSEGNO" + New String(" ", 36)
                            strDesc = strDesc.Substring(0, 36)
                            strPagamento = "2  "
                        Case Scontrino.TipoPagamento.Bancomat, Scontrino.TipoPagamento.CartaCredito
                            strDesc = "CARTA/BANCOMAT" + New String(" ", 36)
                            strDesc = strDesc.Substring(0, 36)
                            strPagamento = "4  "
                        Case Scontrino.TipoPagamento.Altro
                            strDesc = "ALTRO" + New String(" ", 36)
                            strDesc = strDesc.Substring(0, 36)
                            strPagamento = "5  "
                        Case Else
                            strDesc = "CONTANTE" + New String(" ", 36)
                            strDesc = strDesc.Substring(0, 36)
                            strPagamento = "0  "
                    End Select
                    ' Layout is "6 " + 10-character amount + 36-character label + 3-character code
                    ' + "0 ".
                    lstStringApp.Add(strApp + strPrezzo + strDesc + strPagamento & "0 ")
                Next
            End If
            ''Log Dati
            If blnMessaggioDebug Then MyLog.SystemDebug(strStringaCassa, "Dati Da Inviare: " & getScontrinoFormattato(lstStringApp))
            CreateFileOutPut(lstStringApp)
            Risposta = ControllaInvio()
            If Risposta.Esito <> FileRisposta.EsitoOK Then
                ' If the command file is still there it is removed first, so the next command does
                ' not meet a leftover; the thrown message is the same either way.
                If File.Exists(CartellaInput & NomeFileScontrino) Then
                    File.Delete(CartellaInput & NomeFileScontrino)
                    Throw New Exception("Errore nello stato della risposta." + vbCrLf & Risposta.StatoScontrino)

                Else
                    Throw New Exception("Errore nello stato della risposta." + vbCrLf & Risposta.StatoScontrino)
                End If
            End If
            ' RitornaNumeroScontrinoFiscale returns 0, so sc.Numero ends as 0 after a successful
            ' closing.
            sc.Numero = RitornaNumeroScontrinoFiscale()

            ' Lets pending UI messages run before the optional second copy starts its own blocking
            ' wait.
            Application.DoEvents()
            If stampa2oScontrino Then StampaScontrinoSupplementare(sc)
        End Sub

        ''' <summary>
        ''' No number is read from the register; callers get 0.
        ''' </summary>
        Private Function RitornaNumeroScontrinoFiscale() As Integer
            Return 0
        End Function

        ''' <summary>
        ''' The serial-port arguments are not used, since communication is by files. Only the
        ''' barcode flag and the configured debug setting are kept, and MonoDeduzione is reset.
        ''' </summary>
        Public Sub ImpostaCassa(ByVal Porta As Integer, ByVal intBaudRate As Integer, ByVal Parita As IO.Ports.Parity, ByVal intBit As Integer, ByVal BitDiStop As IO.Ports.StopBits, ByVal blnStampaBarcode As Boolean) Implements ICassa.ImpostaCassa
            blnStampaCodiceEAN = blnStampaBarcode
            blnMonoDeduzione = False
            blnMessaggioDebug = CFGManager.MessaggiDebugCassa
        End Sub

        ''' <summary>
        ''' Writes a non-fiscal copy of the items to the same file name and waits for the register's
        ''' answer. A failure is only logged.
        ''' </summary>
        Public Sub StampaScontrinoSupplementare(ByVal sc As Scontrino)
            Dim lstStringApp As New List(Of String)
            Dim strDesc As String
            ' Header "0 0 1 " differs from the "0 0 0 " that GeneraFile writes for the fiscal
            ' receipt.
            lstStringApp.Add("0 0 1 ")
            For Each objRiga As Scontrino.Riga In sc.Righe
                ' Sale and gift rows become two "5 0 " lines, description then barcode, each
                ' padded or cut to 50 characters. Gift descriptions get a leading #, and returns
                ' or any other type are left out.
                Select Case objRiga.TipoDiVendita
                    Case Scontrino.TipoVendita.Vendita
                        strDesc = SistemaTesto(objRiga.Descrizione) + New String(" ", 50)
                        strDesc = strDesc.Substring(0, 50)
                        lstStringApp.Add("5 0 " + strDesc)
                        strDesc = SistemaTesto(objRiga.Barcode) + New String(" ", 50)
                        strDesc = strDesc.Substring(0, 50)
                        lstStringApp.Add("5 0 " + strDesc)
                    Case Scontrino.TipoVendita.Omaggio
                        strDesc = "#" & SistemaTesto(objRiga.Descrizione) + New String(" ", 50)
                        strDesc = strDesc.Substring(0, 50)
                        lstStringApp.Add("5 0 " + strDesc)
                        strDesc = SistemaTesto(objRiga.Barcode) + New String(" ", 50)
                        strDesc = strDesc.Substring(0, 50)
                        lstStringApp.Add("5 0 " + strDesc)
                End Select
            Next
            ''"6 00000000 VERSATO                              0  0"
            lstStringApp.Add("6 0.00      Versato" + New String(" ", 29) + "0  1 ")
            ''Log Dati
            If blnMessaggioDebug Then MyLog.SystemDebug(strStringaCassa, "Dati Da Inviare: " & getScontrinoFormattato(lstStringApp))
            NomeFileScontrino = "Scontrino.txt"
            ' Written outside the Try, so a write failure still propagates; only the wait for the
            ' answer is caught, and its Esito is not checked.
            CreateFileOutPut(lstStringApp)
            Try
                ControllaInvio()
            Catch ex As Exception
                MyLog.SystemError(strStringaCassa, "Errore nella stampa dello scontrino supplementare: " & ex.Message)
            End Try
        End Sub


        ''' <summary>
        ''' No preview text is produced; callers receive Nothing.
        ''' </summary>
        Public Function ScontrinoDaStampare(ByRef sc As Scontrino) As String Implements ICassa.ScontrinoDaStampare
            Return Nothing
        End Function

        ''' <summary>
        ''' Prints a full receipt: GeneraFile builds the lines, the file is written and
        ''' ControllaInvio waits for the register. On a non-OK answer the leftover command file and
        ''' the answer file are deleted and an exception is thrown, after a numeric receipt number
        ''' in the answer is copied to sc.Numero. The second copy follows only when both
        ''' stampa2oScontrino and CFGManager.ChiudiScontrino are True.
        ''' </summary>
        Public Sub Stampa(ByRef sc As Scontrino, Optional ByVal stampa2oScontrino As Boolean = False) Implements ICassa.Stampa
            NomeFileScontrino = "Scontrino.txt"
            Dim Risposta As FileRisposta
            Dim lstStringaApp As List(Of String)
            lstStringaApp = GeneraFile(sc, stampa2oScontrino)
            If blnMessaggioDebug Then MyLog.SystemDebug(strStringaCassa, "Dati Da Inviare: " & getScontrinoFormattato(lstStringaApp))
            CreateFileOutPut(lstStringaApp)
            Risposta = ControllaInvio()
            If Risposta.Esito <> FileRisposta.EsitoOK Then
                If File.Exists(CartellaInput & NomeFileScontrino) Then
                    File.Delete(CartellaInput & NomeFileScontrino)
                    ' An empty or non-numeric number leaves sc.Numero unchanged, and IsNumeric
                    ' guards the CInt conversion.
                    If Risposta.NumeroScontrino = "" Or Not IsNumeric(Risposta.NumeroScontrino) Then
                    Else
                        sc.Numero = CInt(Risposta.NumeroScontrino)
                    End If
                    Risposta.EliminaFile()
                    Throw New Exception("Errore nella stampa dello scontrino." + vbCrLf & Risposta.StatoScontrino)
                Else
                    Throw New Exception("Errore nella stampa dello scontrino." + vbCrLf & Risposta.StatoScontrino)
                End If
            End If
            If stampa2oScontrino AndAlso CFGManager.ChiudiScontrino Then StampaScontrinoSupplementare(sc)
        End Sub

        ''' <summary>
        ''' Assembles the complete receipt: the "0 0 0 " header, then each row's lines from
        ''' ritornaStringaRiga in row order. Only when CFGManager.ChiudiScontrino is True do the
        ''' same discount, deduction and payment lines that FineStampa builds follow; otherwise the
        ''' list stops after the rows. stampa2oScontrino is not read.
        ''' </summary>
        Private Function GeneraFile(ByRef sc As Scontrino, Optional ByVal stampa2oScontrino As Boolean = False) As List(Of String)
            Dim strApp As String = ""
            Dim lstStringApp As New List(Of String)
            Dim strPrezzo As String
            Dim strDesc As String
            Dim strPagamento As String
            Dim lstRiga As List(Of String)
            lstStringApp.Add("0 0 0 ")
            Dim i As Integer
            For Each objRiga As Scontrino.Riga In sc.Righe
                lstRiga = ritornaStringaRiga(objRiga)
                ' Copies the row's lines one by one, keeping their internal order: main line,
                ' discount, deduction, barcode.
                For i = 0 To lstRiga.Count - 1
                    lstStringApp.Add(lstRiga.Item(i))
                Next
            Next
            Dim objPag As Scontrino.Pagamento

            ''Gestione del totale scontrino
            If CFGManager.ChiudiScontrino Then
                ' Receipt-level discount and deduction come before the payment lines, in the same
                ' order FineStampa uses.
                If sc.Sconto <> 0 Then
                    ''"4 Sconto 0.00%                                 1  0  00000000"
                    strDesc = "Sconto " & sc.Sconto.ToString("#0.00") & "%" + New String(" ", 42)
                    strDesc = strDesc.Substring(0, 42)
                    strPrezzo = SistemaPrezzo((sc.TotaleSenzaSconto - sc.TotaleFinale).ToString("#0.00")) + New String(" ", 10)
                    strPrezzo = strPrezzo.Substring(0, 10)
                    lstStringApp.Add("4 " + strDesc + "1  0  " + strPrezzo)
                End If
                If sc.Deduzione <> 0 Then
                    ''"4 Sconto 0.00%                                 1  0  00000000"
                    strDesc = "Deduzione a tot" & New String(" ", 42)
                    strDesc = strDesc.Substring(0, 42)
                    strPrezzo = SistemaPrezzo(sc.Deduzione.ToString("#0.00")) + New String(" ", 10)
                    strPrezzo = strPrezzo.Substring(0, 10)
                    lstStringApp.Add("4 " + strDesc + "1  2  " + strPrezzo)
                End If
                ''"6 00000000 VERSATO                              0  0"
                If sc.Pagamenti.Count = 0 Then
                    ''"6 00000000 VERSATO                              0  0"
                    strPrezzo = SistemaPrezzo(sc.TotaleFinale.ToString("#0.00")) + New String(" ", 10)
                    strPrezzo = strPrezzo.Substring(0, 10)
                    strDesc = "VERSATO" & New String(" ", 36)
                    strDesc = strDesc.Substring(0, 36)
                    lstStringApp.Add("6 " + strPrezzo + strDesc + "0  0 ")
                Else
                    ' Same payment mapping and layout as FineStampa; a change to codes or widths
                    ' must be made in both places.
                    For Each objPagamento As Scontrino.Pagamento In sc.Pagamenti
                        objPag = objPagamento
                        strApp = "6 "
                        If objPag.ImportoVersato.Equals(0D) Then
                            strPrezzo = SistemaPrezzo(sc.TotaleFinale.ToString("#0.00")) + New String(" ", 10)
                            strPrezzo = strPrezzo.Substring(0, 10)
                        Else
                            strPrezzo = SistemaPrezzo(objPag.ImportoVersato.ToString("#0.00")) + New String(" ", 10)
                            strPrezzo = strPrezzo.Substring(0, 10)
                        End If
                        Select Case objPag.TipoPagamento
                            Case Scontrino.TipoPagamento.Assegni
                                strDesc = "ASSEGNO" + New String(" ", 36)
                                strDesc = strDesc.Substring(0, 36)
                                strPagamento = "2  "
                            Case Scontrino.TipoPagamento.Bancomat, Scontrino.TipoPagamento.CartaCredito
                                strDesc = "CARTA/BANCOMAT" + New String(" ", 36)
                                strDesc = strDesc.Substring(0, 36)
                                strPagamento = "4  "
                            Case Scontrino.TipoPagamento.Altro
                                strDesc = "ALTRO" + New String(" ", 36)
                                strDesc = strDesc.Substring(0, 36)
                                strPagamento = "5  "
                            Case Else
                                strDesc = "CONTANTE" + New String(" ", 36)
                                strDesc = strDesc.Substring(0, 36)
                                strPagamento = "0  "
                        End Select
                        lstStringApp.Add(strApp + strPrezzo + strDesc + strPagamento & "0 ")
                    Next
                End If


            End If
            Return lstStringApp
        End Function

        ''' <summary>
        ''' Always throws; no test print is sent.
        ''' </summary>
        Public Sub TestStampa()
            Throw New Exception("Test cassa non implementato!")
        End Sub

        ''' <summary>
        ''' Turns one row into its lines. It writes a main line, then, for sales only, a discount
        ''' line and a deduction line when those are non-zero, then the barcode line when enabled.
        ''' Any failure is rethrown with a generic message and the original as InnerException.
        ''' </summary>
        Private Function ritornaStringaRiga(ByVal scRiga As Scontrino.Riga) As List(Of String)
            Dim strPrezzo As String
            Dim strDesc As String
            Dim strQuantita As String
            Dim strApp As String = ""
            Dim strApp1 As String = ""

            Dim lstStringaApp As List(Of String)
            Dim objValoreRiga As ValoriRiga
            Try
                lstStringaApp = New List(Of String)
                strApp = ""

                Select Case scRiga.TipoDiVendita
                    Case Scontrino.TipoVendita.Vendita
                        ' Main line layout: "1 " + 25 spaces + 10-character price + "1  " +
                        ' 42-character description + 10-character quantity. Format may use a
                        ' decimal comma, which SistemaPrezzo turns into a dot; for example, 3.5
                        ' becomes "3.50      ".
                        strPrezzo = SistemaPrezzo(Format(scRiga.Importo, "#0.00")) + New String(" ", 10)
                        strPrezzo = strPrezzo.Substring(0, 10)
                        strDesc = SistemaTesto(scRiga.Descrizione) + New String(" ", 42)
                        strDesc = strDesc.Substring(0, 42)
                        strQuantita = (scRiga.Quantita) & New String(" ", 10)
                        strQuantita = strQuantita.Substring(0, 10)
                        strApp = strApp & "1 " + New String(" ", 25) + strPrezzo + "1  " + strDesc + strQuantita

                        If blnStampaCodiceEAN Then
                            strDesc = SistemaTesto(scRiga.Barcode) + New String(" ", 50)
                            strDesc = strDesc.Substring(0, 50)
                            strApp1 = "5 0 " + strDesc
                        End If
                    Case Scontrino.TipoVendita.Omaggio
                        ' Gifts send a price of "0", padded to "0         ", with the same layout
                        ' as a sale.
                        strPrezzo = SistemaPrezzo("0") + New String(" ", 10)
                        strPrezzo = strPrezzo.Substring(0, 10)
                        strDesc = SistemaTesto(scRiga.Descrizione) + New String(" ", 42)
                        strDesc = strDesc.Substring(0, 42)
                        strQuantita = (scRiga.Quantita) & New String(" ", 10)
                        strQuantita = strQuantita.Substring(0, 10)
                        strApp = strApp & "1 " + New String(" ", 25) + strPrezzo + "1  " + strDesc + strQuantita

                        If blnStampaCodiceEAN Then
                            strDesc = SistemaTesto(scRiga.Barcode) + New String(" ", 50)
                            strDesc = strDesc.Substring(0, 50)
                            strApp1 = "5 0 " + strDesc
                        End If
                    Case Scontrino.TipoVendita.Reso
                        ' Returns are priced through a ValoriRiga built from importo, quantity,
                        ' discount and deduction with the RES type. The sign is dropped with
                        ' Math.Abs, the line starts with "3 " instead of "1 ", and no separate
                        ' discount or deduction lines follow.
                        objValoreRiga = New ValoriRiga(scRiga.Importo, scRiga.Quantita, scRiga.Sconto, scRiga.Deduzione, ScontrinoManager.TipoVendita.RES)
                        strPrezzo = SistemaPrezzo(Format(Math.Abs(objValoreRiga.PrezzoFinale), "#0.00")) + New String(" ", 10)
                        strPrezzo = strPrezzo.Substring(0, 10)
                        strDesc = SistemaTesto(scRiga.Descrizione) + New String(" ", 42)
                        strDesc = strDesc.Substring(0, 42)
                        strQuantita = (scRiga.Quantita) & New String(" ", 10)
                        strQuantita = strQuantita.Substring(0, 10)
                        strApp = strApp & "3 " + New String(" ", 25) + strPrezzo + "1  " + strDesc + strQuantita
                End Select
                ' A row of another sale type leaves strApp empty, and that empty line is still
                ' added.
                lstStringaApp.Add(strApp)
                ' Row discount: unlike the receipt discount, the amount field carries the
                ' percentage itself, with flags "0  0  ". For example, Sconto 10 writes "10.00
                ' ".
                If scRiga.TipoDiVendita = Scontrino.TipoVendita.Vendita And scRiga.Sconto <> 0 Then
                    strDesc = "Sconto " & scRiga.Sconto.ToString("#0.00") & "%" + New String(" ", 42)
                    strDesc = strDesc.Substring(0, 42)
                    strPrezzo = SistemaPrezzo(scRiga.Sconto.ToString("#0.00")) + New String(" ", 10)
                    strPrezzo = strPrezzo.Substring(0, 10)
                    lstStringaApp.Add("4 " + strDesc + "0  0  " + strPrezzo)
                End If
                ' Row deduction with flags "0  2  " and the deduction value as the amount.
                If scRiga.TipoDiVendita = Scontrino.TipoVendita.Vendita And scRiga.Deduzione <> 0 Then
                    strDesc = "Deduzione " + New String(" ", 42)
                    strDesc = strDesc.Substring(0, 42)
                    strPrezzo = SistemaPrezzo(scRiga.Deduzione.ToString("#0.00")) + New String(" ", 10)
                    strPrezzo = strPrezzo.Substring(0, 10)
                    lstStringaApp.Add("4 " + strDesc + "0  2  " + strPrezzo)
                End If
                ' The barcode line comes after any discount and deduction lines of the same row.
                If strApp1 <> "" Then lstStringaApp.Add(strApp1)
                Return lstStringaApp
            Catch ex As Exception
                Throw New Exception("Errore nella generazione della riga scontrino", ex)
            End Try
        End Function

        ''' <summary>
        ''' Discount money on a row is quantity × price × percent / 100, rounded to cents with
        ''' halves away from zero. Example: 3 × 9.99 × 10% = 2.997 becomes 3.00, and 1 × 0.25 × 10%
        ''' = 0.025 becomes 0.03.
        ''' </summary>
        Private Function ValoreSconto(ByVal decImporto As Decimal, ByVal decSconto As Decimal, ByVal intQuantita As Integer) As Decimal
            Return Math.Round(intQuantita * decImporto * (decSconto / 100), 2, MidpointRounding.AwayFromZero)
        End Function

        ''' <summary>
        ''' Single-unit form, passing quantity 1.
        ''' </summary>
        Private Function ValoreSconto(ByVal decImporto As Decimal, ByVal decSconto As Decimal) As Decimal
            Return ValoreSconto(decImporto, decSconto, 1)
        End Function

        ''' <summary>
        ''' Leaves a dot as the only separator. Commas become dots, then the string is scanned from
        ''' the right and only the first dot met, the rightmost, is kept. Example: "1.234,50"
        ''' becomes "1.234.50" and then "1234.50", while "12,50" becomes "12.50"; other characters
        ''' pass unchanged.
        ''' </summary>
        Private Function SistemaPrezzo(ByVal strPrezzo As String) As String
            Dim strApp As String = ""
            Dim strApp1 As String = ""
            Dim flag As Boolean = False
            strApp = Replace(strPrezzo, ",", ".")

            For i As Integer = 1 To strApp.Length()
                Dim strCarattere = strApp.Substring(strApp.Length() - i, 1)
                If strCarattere = "." Then
                    If flag = False Then
                        strApp1 = strApp.Substring(strApp.Length() - i, 1) + strApp1
                        flag = True
                    End If
                Else
                    strApp1 = strApp.Substring(strApp.Length() - i, 1) + strApp1
                End If
            Next

            Return strApp1
        End Function

        ''' <summary>
        ''' Descriptions and barcodes pass through unchanged; length is enforced only by the
        ''' callers' padding and cutting.
        ''' </summary>
        Private Function SistemaTesto(ByVal strDescrizione As String) As String
            Return strDescrizione
        End Function

        ''' <summary>
        ''' Waits in two phases, each polled every 10 ms and bounded by
        ''' CFGManager.MillisecondiAttesaCustom: first for the command file to vanish from
        ''' CartellaInput, then for any *.rep file in CartellaOutput. The counter adds only sleep
        ''' time, so real waits run longer than the limit. A timeout or error is thrown as a plain
        ''' Exception wrapping the cause.
        ''' </summary>
        Private Function ControllaInvio() As FileRisposta
            Dim FaiControllo1 As Boolean = False
            Dim FaiControllo2 As Boolean = False
            Dim secondi As Long = 0
            Dim strApp As String
            Dim FileRisposte As List(Of String) = New List(Of String)
            ' Starting answer with Esito KO; it is replaced once a .rep file appears.
            Dim Risposta As FileRisposta = New FileRisposta(Nothing, blnMessaggioDebug)

            Try
                secondi = 0
                FaiControllo1 = False
                While FaiControllo1 = False
                    System.Threading.Thread.Sleep(10)
                    secondi += 10
                    If Not File.Exists(CartellaInput & NomeFileScontrino) Then
                        FaiControllo1 = True
                    Else
                        ' The register did not take the file in time; the file is deleted so it is
                        ' not processed late, and the wait fails.
                        If secondi > CFGManager.MillisecondiAttesaCustom Then
                            If File.Exists(CartellaInput & NomeFileScontrino) Then
                                File.Delete(CartellaInput & NomeFileScontrino)
                            End If
                            Throw New CassaManager.CassaException("Errore nella stampa dello scontrino. File non elaborato dalla cassa")
                        End If
                    End If
                End While
                secondi = 0
                FaiControllo2 = False
                While FaiControllo2 = False
                    System.Threading.Thread.Sleep(10)
                    secondi += 10
                    FileRisposte = Directory.GetFiles(CartellaOutput, "*.rep").ToList()
                    If FileRisposte.Count > 0 Then
                        FaiControllo2 = True
                        ' When several answer files exist, only the first one GetFiles returns is
                        ' read, but every file found is deleted afterwards.
                        Risposta = New FileRisposta(FileRisposte(0), blnMessaggioDebug)
                    Else
                        If secondi > CFGManager.MillisecondiAttesaCustom Then
                            Throw New CassaManager.CassaException("Errore nella stampa dello scontrino. File di risposta non generato")
                        End If
                        FileRisposte = Directory.GetFiles(CartellaOutput, "*.rep").ToList()
                    End If
                End While
                For Each strApp In FileRisposte
                    File.Delete(strApp)
                Next
            Catch ex As Exception
                Throw New Exception("Errore nell'analisi del controllo dei dati inviati.", ex)
            End Try
            Return Risposta
        End Function

        ''' <summary>
        ''' Holds the result of one answer file. The constructor sets only the file path, the
        ''' receipt number and the outcome.
        ''' </summary>
        Private Class FileRisposta
            Private mFileRisposta As String
            Private mNumeroScontrino As String
            Private mStatoScontrino As String
            Private mChiave As String
            Private mCartaSc As String
            Private mCartaG As String
            Private mCoperchio As String
            Private mDFGE As String
            Private mCartuccia As String
            Private mCartaSp As String
            Private mClam As String
            Private mEsito As String
            Private mErrore As String
            Private Risposte As New List(Of String)
            ''' <summary>
            ''' Shared value that the outer class compares Esito with.
            ''' </summary>
            Public Shared EsitoOK As String = "OK"

            Public ReadOnly Property NumeroScontrino() As String
                Get
                    Return mNumeroScontrino
                End Get
            End Property
            Public ReadOnly Property StatoScontrino() As String
                Get
                    Return mStatoScontrino
                End Get
            End Property

            Public ReadOnly Property Esito() As String
                Get
                    Return mEsito
                End Get
            End Property

            ''' <summary>
            ''' Nothing gives a KO answer with number "0". An existing file is read whole, logged
            ''' when debugging, and yields OK with number "0", whatever its content; a missing path
            ''' throws.
            ''' </summary>
            Public Sub New(ByVal strFileRisposta As String, ByVal blnMessaggioDebug As Boolean)
                If strFileRisposta Is Nothing Then
                    mEsito = "KO"
                    mNumeroScontrino = "0"
                Else
                    mFileRisposta = strFileRisposta
                    If File.Exists(strFileRisposta) Then
                        Dim strApp As String
                        Dim inpFile As New StreamReader(strFileRisposta)
                        strApp = inpFile.ReadToEnd()
                        inpFile.Close()
                        If blnMessaggioDebug Then MyLog.SystemDebug("File Risposta FASY_VOLA", "Dati ricevuti: " & strApp)
                        mEsito = EsitoOK
                        mNumeroScontrino = "0"
                    Else
                        Throw New Exception("Errore nell'apertura del file di risposta")
                    End If
                End If
            End Sub

            Private Function TrovaProprieta(ByVal strProprieta As String) As String
                Return ""
            End Function

            ''' <summary>
            ''' Deletes the answer file if it still exists. For an answer built from Nothing,
            ''' File.Exists is False, so nothing happens.
            ''' </summary>
            Public Sub EliminaFile()
                If File.Exists(mFileRisposta) Then
                    File.Delete(mFileRisposta)
                End If
            End Sub
        End Class

    End Class
End Namespace
