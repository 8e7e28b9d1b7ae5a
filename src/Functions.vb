Imports DorvoRio.Manager

''' <summary>
''' Helper functions for a point-of-sale client: date and text conversions, a check on the database
''' service, a price-unlock challenge, label printing, converters between DBNull and nullable
''' values, loading a logo stored on the database server, an article-code comparison, and sending
''' mail over SMTP. The label builders read a template file, split it at every "&lt;GRAFICA&gt;"
''' marker, replace TXT... tokens in each segment, and join the segments back into bytes with the
''' graphic file's bytes put where each marker was. StampaTestoEtichette takes those bytes and
''' either saves them to a file or sends them raw to a printer. SendMail and sendCompletedEvent
''' share the two private fields below: SendMail clears them, starts an asynchronous send and waits
''' until the event handler fills them in.
''' </summary>
Module Functions

#Region "Variabili varie"

    ''' <summary>
    ''' Success flag of the last asynchronous mail send; sendCompletedEvent sets it to True only on
    ''' the success path, and SendMail reads it once the wait loop ends.
    ''' </summary>
    Private sendMailCompleted As Boolean = False
    ''' <summary>
    ''' Outcome text of the last mail send. SendMail clears it before sending and waits while it is
    ''' empty, so every path in sendCompletedEvent must leave it non-empty.
    ''' </summary>
    Private sendMailResult As String = String.Empty

#End Region

#Region "Converte la data in stringa e viceversa"

    ''' <summary>
    ''' Packs the date as (year*100 + month)*100 + day, so month 7 and day 5 give a number ending in
    ''' 0705 after the four-digit year. With ConOra the time is appended after a space as HH:mm:ss
    ''' padded to two digits, which is the layout StringToData parses.
    ''' </summary>
    Public Function DataToString(ByVal dta As Date, Optional ByVal ConOra As Boolean = False) As String
        If ConOra Then
            Return (dta.Year * 100 + dta.Month) * 100 + dta.Day & " " & dta.Hour.ToString.PadLeft(2, "0") & ":" & dta.Minute.ToString.PadLeft(2, "0") & ":" & dta.Second.ToString.PadLeft(2, "0")
        Else
            Return (dta.Year * 100 + dta.Month) * 100 + dta.Day
        End If
    End Function
    ''' <summary>
    ''' When the configuration asks for it, waits for the named Windows service to reach Running. It
    ''' tries to start the service and checks once a second, for at most the configured number of
    ''' seconds. If the check is switched off, or if the ServiceController fails (for example the
    ''' service name is unknown), it returns True, so callers carry on as if the service were up.
    ''' </summary>
    Public Function ControlloServizioDatabase() As Boolean

        If Manager.CFGManager.ControllaServizioDatabase = True Then
            Try
                Dim sc As New System.ServiceProcess.ServiceController(Manager.CFGManager.ControllaServizioDatabaseNomeServizio)
                Dim secDiAttesaServiceDB As Long = Manager.CFGManager.ControllaServizioDatabaseSecondiDiAttesa
                Dim contoSecDiAttesaServiceDB As Long = 0
                ' The loop ends when the service is Running or when the counter reaches the
                ' configured number of seconds. A limit of zero or less means no start attempt is
                ' made at all.
                While sc.Status <> ServiceProcess.ServiceControllerStatus.Running And secDiAttesaServiceDB > contoSecDiAttesaServiceDB
                    Try
                        ' Start is not called again while the service is already starting. Any
                        ' exception from Start or Refresh is swallowed so the loop can keep
                        ' polling.
                        If sc.Status <> ServiceProcess.ServiceControllerStatus.StartPending Then
                            sc.Start()
                            sc.Refresh()
                        End If
                        If sc.Status = ServiceProcess.ServiceControllerStatus.Running Then
                            ' Pushing the counter up to the limit forces the loop to end after
                            ' this pass's one-second sleep.
                            contoSecDiAttesaServiceDB = secDiAttesaServiceDB
                        End If
                    Catch ex As Exception

                    End Try
                    Threading.Thread.Sleep(1000)
                    sc.Refresh()
                    contoSecDiAttesaServiceDB += 1
                End While
                ' After the wait, the result is decided by the service status alone, so a service
                ' that is still starting when the time runs out gives False.
                Return sc.Status = ServiceProcess.ServiceControllerStatus.Running

            Catch ex As Exception
                Return True
            End Try
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Reverses DataToString: characters 0-3 are the year, 4-5 the month and 6-7 the day. In
    ''' date-time mode, when the text is longer than 8 characters, it also reads 9-10 as hours,
    ''' 12-13 as minutes and 15-16 as seconds, skipping the space and the colons. An empty string
    ''' returns Nothing, which is Date's default value; text that is too short or not numeric makes
    ''' Substring or CInt throw.
    ''' </summary>
    Public Function StringToData(ByVal str As String, Optional ByVal blnUsaFormatoDataOra As Boolean = True) As Date

        If blnUsaFormatoDataOra And str.Length > 8 Then
            Return New Date(CInt(str.Substring(0, 4)), CInt(str.Substring(4, 2)), CInt(str.Substring(6, 2)), CInt(str.Substring(9, 2)), CInt(str.Substring(12, 2)), CInt(str.Substring(15, 2)))
        Else
            If str.Length <> 0 Then
                Return New Date(CInt(str.Substring(0, 4)), CInt(str.Substring(4, 2)), CInt(str.Substring(6, 2)))
            Else
                Return Nothing
            End If
        End If

    End Function
    ''' <summary>
    ''' Turns a database DBNull into an empty string. Any other value is returned through VB's
    ''' implicit conversion to String.
    ''' </summary>
    Public Function DBNull2STR(ByVal appObj As Object) As String
        If appObj Is DBNull.Value Then
            Return ""
        Else
            Return appObj
        End If

    End Function

    ''' <summary>
    ''' Asks the operator for an unlock code before a price can be changed. In SERVER mode, or when
    ''' AbilitaScontoSoloDaServer is off, it allows at once. Otherwise it shows a challenge number,
    ''' the operator reads it to the server side, and the typed answer must equal crypta(challenge),
    ''' ignoring case. Both outcomes are logged, and any exception (for example a non-numeric date
    ''' part) returns False.
    ''' </summary>
    Public Function ChiediAutorizzazione(Optional ByVal strTitolo As String = "") As Boolean
        Try

            If Manager.CFGManager.Modalita = "SERVER" Then Return True
            If Manager.CFGManager.AbilitaScontoSoloDaServer Then

                If strTitolo = "" Then strTitolo = "Sblocca modifica prezzo"
                ' Rnd() is in [0,1), so the random part is an integer from 0 to 599999.
                Dim intRand As Integer = CInt(Math.Ceiling(Rnd() * 599999))
                Dim intChiave As Integer
                ' The store ID is added only when it is numeric; otherwise the key has only the
                ' random part and the date part.
                If IsNumeric(Manager.CFGManager.IDNegozio) Then
                    intChiave = intRand + CInt(Manager.CFGManager.IDNegozio)
                End If
                ' Adds the current date written as digits ddMMyyyy and read as one integer: day 5
                ' of month 7 gives "0507" followed by the four-digit year. Year.ToString("00")
                ' keeps all four digits.
                intChiave += CInt(Now.Day.ToString("00") & Now.Month.ToString("00") & (Now.Year.ToString("00")))
                Dim strGiustoPerAffezionarsi As String = InputBox("Chiave da comunicare al server: " & intChiave.ToString, strTitolo)
                ' The expected answer is computed again here from the same key. If the InputBox is
                ' cancelled, the empty string never matches a three-character code, so the result
                ' is False.
                If crypta(intChiave.ToString).ToUpper = strGiustoPerAffezionarsi.ToUpper Then
                    fendalia.common.MyLog.SystemInfo("ChiediAutorizzazione", String.Format("Abilitato sblocco operazione '{0}': codice client {1} - codice sblocco {2}", strTitolo, CStr(intChiave), strGiustoPerAffezionarsi.ToUpper), Nothing)

                    Return True
                Else
                    fendalia.common.MyLog.SystemInfo("ChiediAutorizzazione", String.Format("Fallito sblocco operazione '{0}': codice client {1} - codice sblocco {2}", strTitolo, CStr(intChiave), strGiustoPerAffezionarsi.ToUpper), Nothing)
                    Return False
                End If
            End If
            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Builds a three-character code from the first six digits of the key. Each two-digit pair,
    ''' taken mod 5, selects a character: digit 1-5, then letter A-E, then digit 1-5. The six
    ''' appended zeros let keys shorter than six characters still give three pairs. Example:
    ''' "123456" gives 12 mod 5 = 2 → "3", 34 mod 5 = 4 → "E", 56 mod 5 = 1 → "2", so the result is
    ''' "3E2".
    ''' </summary>
    Public Function crypta(ByVal strChiave As String) As String

        Dim strReturn, strChiaveAppoggio As String
        strReturn = ""
        strChiaveAppoggio = strChiave & "000000"
        Select Case CInt(strChiaveAppoggio.Substring(0, 2)) Mod 5
            Case 0 : strReturn += "1"
            Case 1 : strReturn += "2"
            Case 2 : strReturn += "3"
            Case 3 : strReturn += "4"
            Case 4 : strReturn += "5"
        End Select
        Select Case CInt(strChiaveAppoggio.Substring(2, 2)) Mod 5
            Case 0 : strReturn += "A"
            Case 1 : strReturn += "B"
            Case 2 : strReturn += "C"
            Case 3 : strReturn += "D"
            Case 4 : strReturn += "E"
        End Select
        Select Case CInt(strChiaveAppoggio.Substring(4, 2)) Mod 5
            Case 0 : strReturn += "1"
            Case 1 : strReturn += "2"
            Case 2 : strReturn += "3"
            Case 3 : strReturn += "4"
            Case 4 : strReturn += "5"
        End Select
        Return strReturn
    End Function

#End Region

#Region "Stampa etichette"

    ''' <summary>
    ''' Builds the divider label printed before the serial-number labels of an article. It loads the
    ''' separator template, replaces TXTCODICEARTICOLO with the article code (centred with leading
    ''' spaces when configured), and joins the template segments with the separator graphic bytes
    ''' between them. Errors are wrapped in an exception that says the divider label was not
    ''' generated.
    ''' </summary>
    Public Function GetTestoDivisoreStampaMatricole(ByVal strIDArticolo As String) As Byte()
        Dim objArticolo As New Manager.ArticoliManager.Articolo(strIDArticolo)
        If Not objArticolo Is Nothing Then
            Try

                ' Split takes a string array, so the marker goes in slot 0. The unused slot 1 is
                ' Nothing, which Split ignores.
                Dim blocchiTesto(1) As String
                Dim CodiceArticoloPerDivisore As String = objArticolo.Articolo
                Dim intCount As Integer
                blocchiTesto(0) = "<GRAFICA>"

                Dim objtestoTotale As String
                ' The template is read with the system default encoding but written out again as
                ' UTF-8 below, so non-ASCII characters in the template change their byte form.
                Dim App_FileSeparatoreEtichettaBarcode = My.Computer.FileSystem.ReadAllText(Manager.CFGManager.FileSeparatoreEtichettaBarcode, System.Text.Encoding.Default)
                ' With StringSplitOptions.None, a template with N "<GRAFICA>" markers always
                ' yields N+1 segments, keeping empty ones, so each marker position gets the
                ' graphic once.
                Dim listaTesto As List(Of String) = App_FileSeparatoreEtichettaBarcode.Split(blocchiTesto, StringSplitOptions.None).ToList()

                Dim bytegrafica_etichetta_barcode As Byte()
                ' When no graphic file is set, or the file does not exist, the graphic is an empty
                ' array and the markers are simply removed from the output.
                If Manager.CFGManager.FileSeparatoreEtichettaBarcodeGrafico <> "" Then
                    If System.IO.File.Exists(Manager.CFGManager.FileSeparatoreEtichettaBarcodeGrafico) Then
                        bytegrafica_etichetta_barcode = My.Computer.FileSystem.ReadAllBytes(Manager.CFGManager.FileSeparatoreEtichettaBarcodeGrafico)
                    Else
                        bytegrafica_etichetta_barcode = System.Text.Encoding.UTF8.GetBytes("")
                    End If
                Else
                    bytegrafica_etichetta_barcode = System.Text.Encoding.UTF8.GetBytes("")
                End If

                ' etichetta o carta secondina
                objtestoTotale = ""
                ' per ogni testo da stampare per una etichetta per trovare le variabili che possono essere testo fisso o variabile e sostituirle
                For intCount = 0 To listaTesto.Count - 1
                    ' testo FISSO 
                    Dim StrTestoConSpaziPerCentrarlo As String
                    ' Padding is (configured length - code length)/2 spaces. CInt rounds halves to
                    ' even, so width 20 and a 7-character code give 13/2 = 6.5 → 6 spaces. A code
                    ' longer than the width gives a negative count, New String throws, and the
                    ' catch falls back to no padding.
                    If Manager.CFGManager.CentraTestoEtichetta = True Then
                        Try
                            ' Lunghezza totale dell'etichetta
                            ' numero di spazi da aggiungere all'inizio del codice articolo per centare il testo all'interno dell'etichetta
                            Dim intSpazi As Integer = CInt((Manager.CFGManager.LunghezzaTestoEtichettaCodiceArticolo - CodiceArticoloPerDivisore.Length) / 2)
                            ' salvo il testo con gli spazi
                            StrTestoConSpaziPerCentrarlo = New String(" ", intSpazi)
                        Catch ex As Exception
                            StrTestoConSpaziPerCentrarlo = ""
                        End Try
                    Else
                        StrTestoConSpaziPerCentrarlo = ""
                    End If
                    ' aggiungo il codice articolo al testo codentrato
                    listaTesto(intCount) = listaTesto(intCount).Replace("TXTCODICEARTICOLO", StrTestoConSpaziPerCentrarlo & CodiceArticoloPerDivisore)

                Next

                ' testoiniziale valorizzo l'iniziale e il finaFILIZE
                Dim _byteTestoInizialeFinale As Byte() = System.Text.Encoding.UTF8.GetBytes(listaTesto.Item(0))
                ' _byteTestoIniziale is only a working buffer. Its starting size of one byte does
                ' not matter, because Array.Resize sets it to the exact combined length each pass.
                Dim _byteTestoIniziale(0) As Byte
                ' Each pass appends the graphic and then the next segment to the bytes built so
                ' far: segment0 + graphic + segment1 + graphic + segment2... With only one segment
                ' the loop does not run and only the encoded text is returned.
                For intCount = 1 To listaTesto.Count - 1

                    Dim _byteTestoAppoggio As Byte() = System.Text.Encoding.UTF8.GetBytes(listaTesto.Item(intCount))

                    ' Array.Resize allocates a new array when the size changes, so
                    ' _byteTestoInizialeFinale, which still points to the previous array, stays a
                    ' valid source for the copies below.
                    Array.Resize(_byteTestoIniziale, _byteTestoInizialeFinale.Length + bytegrafica_etichetta_barcode.Length + _byteTestoAppoggio.Length)

                    Array.Copy(_byteTestoInizialeFinale, 0, _byteTestoIniziale, 0, _byteTestoInizialeFinale.Length)
                    Array.Copy(bytegrafica_etichetta_barcode, 0, _byteTestoIniziale, _byteTestoInizialeFinale.Length, bytegrafica_etichetta_barcode.Length)
                    Array.Copy(_byteTestoAppoggio, 0, _byteTestoIniziale, _byteTestoInizialeFinale.Length + bytegrafica_etichetta_barcode.Length, _byteTestoAppoggio.Length)

                    _byteTestoInizialeFinale = _byteTestoIniziale
                Next
                Return _byteTestoInizialeFinale
            Catch ex As Exception
                Throw New Exception("Errore nella generazione della stampa di etichette! Etichetta di supporto non generata!", ex)
            End Try
        Else
            Return Nothing
        End If

    End Function
    ''' <summary>
    ''' Builds the second support label in the same way as GetTestoDivisoreStampaMatricole. The
    ''' template comes from FileSeparatoreSecondaEtichetta, while the graphic is the same separator
    ''' barcode graphic. Only TXTCODICEARTICOLO is replaced, with the same centring rule.
    ''' </summary>
    Public Function GetTestoDivisoreStampaSecondaria(ByVal strIDArticolo As String) As Byte()
        Dim objArticolo As New Manager.ArticoliManager.Articolo(strIDArticolo)
        If Not objArticolo Is Nothing Then
            Try

                Dim blocchiTesto(1) As String
                Dim CodiceArticoloPerDivisore As String = objArticolo.Articolo
                Dim intCount As Integer
                blocchiTesto(0) = "<GRAFICA>"

                Dim objtestoTotale As String
                ' The template is read with the system default encoding and the output is produced
                ' as UTF-8.
                Dim App_FileSeparatoreEtichettaBarcode = My.Computer.FileSystem.ReadAllText(Manager.CFGManager.FileSeparatoreSecondaEtichetta, System.Text.Encoding.Default)
                ' N markers give N+1 segments, empty ones included, and the graphic goes back in
                ' place of each marker.
                Dim listaTesto As List(Of String) = App_FileSeparatoreEtichettaBarcode.Split(blocchiTesto, StringSplitOptions.None).ToList()

                Dim bytegrafica_etichetta_barcode As Byte()
                ' If the graphic path is missing or empty, the segments are joined with nothing
                ' between them.
                If Manager.CFGManager.FileSeparatoreEtichettaBarcodeGrafico <> "" Then
                    If System.IO.File.Exists(Manager.CFGManager.FileSeparatoreEtichettaBarcodeGrafico) Then
                        bytegrafica_etichetta_barcode = My.Computer.FileSystem.ReadAllBytes(Manager.CFGManager.FileSeparatoreEtichettaBarcodeGrafico)
                    Else
                        bytegrafica_etichetta_barcode = System.Text.Encoding.UTF8.GetBytes("")
                    End If
                Else
                    bytegrafica_etichetta_barcode = System.Text.Encoding.UTF8.GetBytes("")
                End If

                ' etichetta o carta secondina
                objtestoTotale = ""
                ' per ogni testo da stampare per una etichetta per trovare le variabili che possono essere testo fisso o variabile e sostituirle
                For intCount = 0 To listaTesto.Count - 1
                    ' testo FISSO 
                    Dim StrTestoConSpaziPerCentrarlo As String
                    ' Same centring as the divider label: half the gap between the configured
                    ' width and the code length, rounded by CInt. A negative result falls back to
                    ' no padding.
                    If Manager.CFGManager.CentraTestoEtichetta = True Then
                        Try
                            ' Lunghezza totale dell'etichetta
                            ' numero di spazi da aggiungere all'inizio del codice articolo per centare il testo all'interno dell'etichetta
                            Dim intSpazi As Integer = CInt((Manager.CFGManager.LunghezzaTestoEtichettaCodiceArticolo - CodiceArticoloPerDivisore.Length) / 2)
                            ' salvo il testo con gli spazi
                            StrTestoConSpaziPerCentrarlo = New String(" ", intSpazi)
                        Catch ex As Exception
                            StrTestoConSpaziPerCentrarlo = ""
                        End Try
                    Else
                        StrTestoConSpaziPerCentrarlo = ""
                    End If
                    ' aggiungo il codice articolo al testo codentrato
                    listaTesto(intCount) = listaTesto(intCount).Replace("TXTCODICEARTICOLO", StrTestoConSpaziPerCentrarlo & CodiceArticoloPerDivisore)

                Next

                ' testoiniziale valorizzo l'iniziale e il finaFILIZE
                Dim _byteTestoInizialeFinale As Byte() = System.Text.Encoding.UTF8.GetBytes(listaTesto.Item(0))
                ' Working buffer; it is resized to the exact total length on each pass of the join
                ' loop.
                Dim _byteTestoIniziale(0) As Byte
                ' Joins the segments as segment0 + graphic + segment1 + ...; with a single segment
                ' the encoded first segment is returned on its own.
                For intCount = 1 To listaTesto.Count - 1

                    Dim _byteTestoAppoggio As Byte() = System.Text.Encoding.UTF8.GetBytes(listaTesto.Item(intCount))

                    ' Resize gives a new array, so copying from _byteTestoInizialeFinale, which
                    ' still refers to the old buffer, reads the data gathered in the previous
                    ' pass.
                    Array.Resize(_byteTestoIniziale, _byteTestoInizialeFinale.Length + bytegrafica_etichetta_barcode.Length + _byteTestoAppoggio.Length)

                    Array.Copy(_byteTestoInizialeFinale, 0, _byteTestoIniziale, 0, _byteTestoInizialeFinale.Length)
                    Array.Copy(bytegrafica_etichetta_barcode, 0, _byteTestoIniziale, _byteTestoInizialeFinale.Length, bytegrafica_etichetta_barcode.Length)
                    Array.Copy(_byteTestoAppoggio, 0, _byteTestoIniziale, _byteTestoInizialeFinale.Length + bytegrafica_etichetta_barcode.Length, _byteTestoAppoggio.Length)

                    _byteTestoInizialeFinale = _byteTestoIniziale
                Next
                Return _byteTestoInizialeFinale
            Catch ex As Exception
                Throw New Exception("Errore nella generazione della stampa di etichette! Etichetta di supporto non generata!", ex)
            End Try
        Else
            Return Nothing
        End If

    End Function
    ''' <summary>
    ''' Loads the article and turns its gender, brand, model and composition codes into descriptions
    ''' through DesvarManager lookups ("SES", "MAR", "MOD", "COM"). An empty code, or a lookup with
    ''' no entries, gives an empty string. It then hands everything to the full
    ''' GetTestoStampaMatricole overload, with Prezzo5 formatted as the fifth free text.
    ''' </summary>
    Public Function GetTestoStampaMatricole(ByVal strIDArticolo As String, ByVal intQta As Integer, ByVal blnAggiungiPercentuale As Boolean, ByVal decPrezzoOriginale As Decimal, ByVal decPrezzoForzato As Decimal, Optional ByVal IDNegozio As String = "", Optional ByVal DataDoc As Object = Nothing) As Byte()

        Dim objArticolo As New Manager.ArticoliManager.Articolo(strIDArticolo)
        If Not objArticolo Is Nothing Then
            Dim myDESVARManager As New fendalia.common.DesvarManager
            Dim strComposizione As String
            Dim strModello As String
            Dim strMarchio As String
            Dim strSesso As String
            Dim listaDesvarTemp As List(Of fendalia.common.DesvarManager.DesVar)

            ' For each attribute only the first matching entry's description is used.
            If String.IsNullOrEmpty(objArticolo.Sesso) Then
                strSesso = ""
            Else
                listaDesvarTemp = myDESVARManager.leggi("SES", objArticolo.Sesso)
                If listaDesvarTemp.Count > 0 Then
                    strSesso = listaDesvarTemp(0).Descrizione
                Else
                    strSesso = ""
                End If
            End If

            If String.IsNullOrEmpty(objArticolo.Marchio) Then
                strMarchio = ""
            Else
                listaDesvarTemp = myDESVARManager.leggi("MAR", objArticolo.Marchio)
                If listaDesvarTemp.Count > 0 Then
                    strMarchio = listaDesvarTemp(0).Descrizione
                Else
                    strMarchio = ""
                End If
            End If

            If String.IsNullOrEmpty(objArticolo.Modello) Then
                strModello = ""
            Else
                listaDesvarTemp = myDESVARManager.leggi("MOD", objArticolo.Modello)
                If listaDesvarTemp.Count > 0 Then
                    strModello = listaDesvarTemp(0).Descrizione
                Else
                    strModello = ""
                End If

            End If

            If String.IsNullOrEmpty(objArticolo.Composizione) Then
                strComposizione = ""
            Else
                listaDesvarTemp = myDESVARManager.leggi("COM", objArticolo.Composizione)
                If listaDesvarTemp.Count > 0 Then
                    strComposizione = listaDesvarTemp(0).Descrizione
                Else
                    strComposizione = ""
                End If

            End If

            ' A forced price of zero means none was given, so the article's own price for the
            ' store and document date is used. Any other value replaces that price on the label.
            If decPrezzoForzato = 0 Then
                Return GetTestoStampaMatricole(objArticolo.IdArticolo, objArticolo.Articolo, objArticolo.Barcode, objArticolo.Taglia, objArticolo.Colore, objArticolo.Descrizione, intQta, objArticolo.Costo, objArticolo.Prezzo(IDNegozio, DataDoc), strMarchio, strSesso, strModello, strComposizione, "", "", If(objArticolo.Prezzo5.HasValue, (objArticolo.Prezzo5.Value).ToString("#,##0.00"), ""), blnAggiungiPercentuale, decPrezzoOriginale, IDNegozio)
            Else
                Return GetTestoStampaMatricole(objArticolo.IdArticolo, objArticolo.Articolo, objArticolo.Barcode, objArticolo.Taglia, objArticolo.Colore, objArticolo.Descrizione, intQta, objArticolo.Costo, decPrezzoForzato, strMarchio, strSesso, strModello, strComposizione, "", "", If(objArticolo.Prezzo5.HasValue, (objArticolo.Prezzo5.Value).ToString("#,##0.00"), ""), blnAggiungiPercentuale, decPrezzoOriginale, IDNegozio)
            End If

        Else
            Return Nothing
        End If

    End Function
    ''' <summary>
    ''' When the configuration allows extra labels, asks for a percentage until the operator types a
    ''' number or leaves the field empty. The number is saved in StampaEtichettePercentuale, and
    ''' GetTestoStampaMatricole reads it there later. An empty answer, or Cancel, which gives an
    ''' empty string, returns False.
    ''' </summary>
    Public Function ChiediPercentualeDaAggiungere() As Boolean
        Dim blnReturn As Boolean = False
        If Manager.CFGManager.StampaEtichetteAggiungiPercentuale Then
            ' Starting from a non-numeric value makes the Do Until loop show the prompt at least
            ' once.
            Dim strPercentuale As String = "XYZ"
            Do Until IsNumeric(strPercentuale) Or strPercentuale = ""
                strPercentuale = InputBox("Aggiungi alle etichette da stampare la seguente percentuale" & vbCrLf & "(lasciare vuoto se non si vuole aggiungere etichette)", "Aumenta le etichette in stampa", Manager.CFGManager.StampaEtichettePercentuale)
            Loop
            If strPercentuale = "" Then
                blnReturn = False
            Else
                ' CInt rounds a decimal answer, so "7.5" would be stored as 8 (halves go to even).
                Manager.CFGManager.StampaEtichettePercentuale = CInt(strPercentuale)
                blnReturn = True
            End If
        End If
        Return blnReturn
    End Function

    ''' <summary>
    ''' Builds the complete barcode label print data for one article. It picks the store's template,
    ''' fills every TXT... token (code, barcode, size, colour, size and colour lists, description
    ''' lines, prices, cost, quantity, descriptive texts, discount), joins the segments with the
    ''' label graphic, and can repeat the whole result once per label. Database or template errors
    ''' are wrapped with a label-printing message.
    ''' </summary>
    Public Function GetTestoStampaMatricole(ByVal strIdArticolo As String, ByVal strCodiceArticolo As String, ByVal strBarcode As String, ByVal strTaglia As String, ByVal strColore As String, ByVal strDescrizione As String, ByVal intQuantita As Decimal, ByVal dblCosto As Decimal, ByVal dblPrezzo As Decimal, ByVal strMarchio As String, ByVal strSesso As String, ByVal strModello As String, ByVal strComposizione As String, ByVal strTesto3 As String, ByVal strTesto4 As String, ByVal strTesto5 As String, ByVal blnAggiungiPercentuale As Boolean, ByVal decPrezzoOriginale As Decimal, ByVal IDNegozio As String) As Byte()

        Try
            ' When extra labels are requested and allowed, the quantity grows by the stored
            ' percentage and is rounded up: 12 labels at 10% give 12 + 1.2 = 13.2 → 14.
            Dim percentuale_etichetta As Integer ' servono circa 5 matricole in più ed essendo alla fine arrotondo per eccesso
            If blnAggiungiPercentuale = True And CFGManager.StampaEtichetteAggiungiPercentuale Then
                percentuale_etichetta = CFGManager.StampaEtichettePercentuale
                intQuantita = Math.Ceiling(intQuantita + CDec(CDbl(intQuantita) * (percentuale_etichetta / 100)))
            End If
            Dim blocchiTesto(1) As String
            blocchiTesto(0) = "<GRAFICA>"


            ' leggo quale maschera usare e la salvo
            Dim strMaschera As String
            Dim myDesvarManager As New fendalia.common.DesvarManager
            Dim listaDesvar As List(Of fendalia.common.DesvarManager.DesVar)
            ' A "StampFile" entry keyed by the store ID overrides the default template file, so
            ' each store can print with its own layout.
            listaDesvar = myDesvarManager.leggi("StampFile", IDNegozio)

            If listaDesvar.Count > 0 Then
                strMaschera = listaDesvar.Item(0).Descrizione
            Else
                strMaschera = CFGManager.FileEtichettaBarcode
            End If
            Dim objReader As Data.Common.DbDataReader = Nothing
            Dim objtestoTotale As String
            ' N "<GRAFICA>" markers give N+1 segments. The template is read with the default
            ' encoding and written back out as UTF-8.
            Dim App_FileSeparatoreEtichettaBarcode = My.Computer.FileSystem.ReadAllText(strMaschera, System.Text.Encoding.Default)
            Dim listaTesto As List(Of String) = App_FileSeparatoreEtichettaBarcode.Split(blocchiTesto, StringSplitOptions.None).ToList()

            Dim bytegrafica_etichetta_barcode As Byte()
            ' Without a configured graphic file, or if the file is missing, the markers are
            ' removed and nothing is put in their place.
            If Manager.CFGManager.FileEtichettaBarcodeGrafico <> "" Then
                If System.IO.File.Exists(Manager.CFGManager.FileEtichettaBarcodeGrafico) Then
                    bytegrafica_etichetta_barcode = My.Computer.FileSystem.ReadAllBytes(Manager.CFGManager.FileEtichettaBarcodeGrafico)
                Else
                    bytegrafica_etichetta_barcode = System.Text.Encoding.UTF8.GetBytes("")
                End If
            Else
                bytegrafica_etichetta_barcode = System.Text.Encoding.UTF8.GetBytes("")
            End If


            ' The size and colour lists are filled with every size and colour linked to this
            ' article code, from the Articolo table and from document rows, ordered by their
            ' Sequenza.
            Dim strElencoTaglie As String = ""  ' se taglia libera nell'articolo non valorizzata verranno presentate tutte le taglie
            Dim strElencoColori As String = "" ' se taglia libera nell'articolo non valorizzata verranno presentate tutti i colori
            '########################## VERIFICA E SALVATAGGIO DATI TAGLIA E COLORE NON SELEZIONATI ####################################
            ' qui conviene usare i valori di default
            Dim strTagliaApp As String
            Dim strColoreApp As String
            Dim strSQLApp As String
            Dim strSQLApp2 As String
            Dim cmdApp As Data.Common.DbCommand
            Dim cmd2App As Data.Common.DbCommand
            Try
                ' With DisabilitaTagliaColore on, all four values stay empty and the TXTTAGLIA,
                ' TXTCOLORE and list tokens print as nothing.
                If Manager.CFGManager.DisabilitaTagliaColore = True Then
                    ' tutte le taglie vengono disabilitate per default
                    strElencoTaglie = ""
                    strTagliaApp = ""
                    strColoreApp = ""
                    strElencoColori = ""
                Else
                    Try
                        strSQLApp = ""
                        ' The UNION puts the article's own size together with the sizes used in
                        ' document rows for the same code and removes duplicates. The final ORDER
                        ' BY sorts the whole union by sequence and then by code.
                        strSQLApp = strSQLApp & " SELECT tblTaglia.Sequenza ,tblTaglia.Codice, tblTaglia.Descrizione "
                        strSQLApp = strSQLApp & "FROM Articolo INNER JOIN tblTaglia ON Articolo.Taglia = tblTaglia.Codice "
                        strSQLApp = strSQLApp & "WHERE Articolo=@ArticoloArt "

                        strSQLApp = strSQLApp & "UNION "

                        strSQLApp = strSQLApp & "SELECT tblTaglia.Sequenza ,tblTaglia.Codice, tblTaglia.Descrizione "
                        strSQLApp = strSQLApp & "FROM DocumentiD INNER JOIN tblTaglia ON DocumentiD.Taglia = tblTaglia.Codice "
                        strSQLApp = strSQLApp & "WHERE Articolo=@ArticoloDoc "
                        strSQLApp = strSQLApp & "GROUP BY tblTaglia.Sequenza ,tblTaglia.Codice, tblTaglia.Descrizione "
                        strSQLApp = strSQLApp & "ORDER BY tblTaglia.Sequenza , tblTaglia.Codice "

                        strSQLApp2 = ""
                        strSQLApp2 = strSQLApp2 & " SELECT tblColore.Codice, tblColore.Sequenza, tblColore.Descrizione "
                        strSQLApp2 = strSQLApp2 & " FROM Articolo INNER JOIN tblColore ON Articolo.Colore = tblColore.Codice "
                        strSQLApp2 = strSQLApp2 & "WHERE Articolo=@ArticoloArt "

                        strSQLApp2 = strSQLApp2 & "UNION "

                        strSQLApp2 = strSQLApp2 & "SELECT tblColore.Codice, tblColore.Sequenza, tblColore.Descrizione "
                        strSQLApp2 = strSQLApp2 & " FROM DocumentiD INNER JOIN tblColore ON DocumentiD.Colore = tblColore.Codice "
                        strSQLApp2 = strSQLApp2 & "WHERE Articolo=@ArticoloDoc "
                        strSQLApp2 = strSQLApp2 & "GROUP BY tblColore.Codice, tblColore.Sequenza, tblColore.Descrizione "
                        strSQLApp2 = strSQLApp2 & "ORDER BY tblColore.Sequenza, tblColore.Codice "

                        ' Both readers run one after the other on this one connection; the first
                        ' reader is closed before the second command runs.
                        Using objConnection As Data.Common.DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection

                            cmdApp = MyCastDB.NuovoCommand(strSQLApp)
                            cmdApp.Parameters.Add(MyCastDB.NuovoParametro("@ArticoloArt", MyCastDB.tipiDati.Testo, 50))
                            cmdApp.Parameters.Add(MyCastDB.NuovoParametro("@ArticoloDoc", MyCastDB.tipiDati.Testo, 50))
                            cmdApp.Parameters("@ArticoloArt").Value = strCodiceArticolo
                            cmdApp.Parameters("@ArticoloDoc").Value = strCodiceArticolo

                            '####################################################################################################################################################################
                            strTagliaApp = strTaglia
                            '####################################################################################################################################################################

                            cmdApp.Connection = objConnection
                            ' l'elenco delle taglie viene preso da tutte quelle presenti in articolo e quelle in documento
                            objReader = cmdApp.ExecuteReader
                            strElencoTaglie = ""

                            ' Each size adds two spaces and its description, or its code when the
                            ' description is NULL. When the code equals the article's size, that
                            ' description also becomes the printed size.
                            Do While objReader.Read = True
                                ' se la descrizione è vuota riporto il codice
                                ' se trovo una taglia in elenco che è uguale a quella definita nella maschera, allora prendo la cdescrizione della maschera nella stampa
                                If objReader("Descrizione") Is DBNull.Value Then
                                    strElencoTaglie = strElencoTaglie & "  " & CStr(objReader("Codice"))
                                Else
                                    strElencoTaglie = strElencoTaglie & "  " & CStr(objReader("Descrizione"))
                                    If strTaglia = CStr(objReader("Codice")) Then
                                        strTagliaApp = CStr(objReader("Descrizione"))
                                    End If
                                End If
                            Loop

                            ' se non è stata trovata l'altra descrizione di taglia allora reinserisco quella certificata in articolo.
                            If strTagliaApp = strTaglia Then
                                ' dovrei cercare nel file xml
                                Dim listaTaglie As List(Of fendalia.common.DesvarManager.DesVar)
                                ' If no description was found in the database, the first non-empty
                                ' "Taglia" entry from DesvarManager is used instead. Otherwise the
                                ' raw code from the article stays.
                                listaTaglie = myDesvarManager.leggi("Taglia", strTaglia)
                                If Not listaTaglie Is Nothing Then
                                    Dim objDesvar As fendalia.common.DesvarManager.DesVar = listaTaglie.FirstOrDefault
                                    If Not objDesvar Is Nothing Then
                                        If objDesvar.Descrizione <> "" Then
                                            strTagliaApp = objDesvar.Descrizione
                                        End If
                                    End If
                                End If
                            End If

                            objReader.Close()
                            objReader = Nothing

                            ' Removes the two leading spaces of the first entry: "  S  M  L"
                            ' becomes "S  M  L". A list of one entry also loses only those two
                            ' spaces.
                            If strElencoTaglie.Length > 2 Then
                                strElencoTaglie = strElencoTaglie.Substring(2, strElencoTaglie.Length - 2)
                            End If

                            ' The colour query follows the same rules as the size query: the
                            ' article's colour plus the colours in document rows, with codes
                            ' standing in for NULL descriptions.
                            cmd2App = MyCastDB.NuovoCommand(strSQLApp2)
                            cmd2App.Parameters.Add(MyCastDB.NuovoParametro("@ArticoloArt", MyCastDB.tipiDati.Testo, 50))
                            cmd2App.Parameters.Add(MyCastDB.NuovoParametro("@ArticoloDoc", MyCastDB.tipiDati.Testo, 50))
                            cmd2App.Parameters("@ArticoloArt").Value = strCodiceArticolo
                            cmd2App.Parameters("@ArticoloDoc").Value = strCodiceArticolo

                            '####################################################################################################################################################################
                            strColoreApp = strColore
                            '####################################################################################################################################################################
                            cmd2App.Connection = objConnection

                            ' l'elenco dei colori viene preso da tutte quelli presenti in articolo e quelli in documento
                            objReader = cmd2App.ExecuteReader
                            strElencoColori = ""

                            Do While objReader.Read = True
                                ' se la descrizione è vuota riporto il codice
                                ' se trovo un colore in elenco che è uguale a quello definito nella maschera, allora prendo la cdescrizione della maschera nella stampa
                                If objReader("Descrizione") Is DBNull.Value Then
                                    strElencoColori = strElencoColori & "  " & CStr(objReader("Codice"))
                                Else
                                    strElencoColori = strElencoColori & "  " & CStr(objReader("Descrizione"))
                                    If strColore = CStr(objReader("Codice")) Then
                                        strColoreApp = CStr(objReader("Descrizione"))
                                    End If
                                End If
                            Loop


                            ' se non è stata trovata l'altra descrizione di colore allora reinserisco quella certificata in articolo.
                            If strColoreApp = strColore Then
                                ' dovrei cercare nel file xml
                                Dim listaColori As List(Of fendalia.common.DesvarManager.DesVar)
                                ' Fallback to the first non-empty "Colore" description from
                                ' DesvarManager when the query did not supply one for the
                                ' article's colour.
                                listaColori = myDesvarManager.leggi("Colore", strColore)
                                If Not listaColori Is Nothing Then
                                    Dim objDesvar As fendalia.common.DesvarManager.DesVar = listaColori.FirstOrDefault
                                    If Not objDesvar Is Nothing Then
                                        If objDesvar.Descrizione <> "" Then
                                            strColoreApp = objDesvar.Descrizione
                                        End If
                                    End If
                                End If
                            End If

                            ' come sopra per il colore
                            If strElencoColori.Length > 2 Then
                                ' Trims the two-space prefix of the first colour, as was done for
                                ' the size list.
                                strElencoColori = strElencoColori.Substring(2, strElencoColori.Length - 2)
                            End If
                            objReader.Close()
                            objReader = Nothing
                        End Using


                    Catch ex As Exception
                        Throw New Exception("Errore nel recupero delle taglie e colori dell'etichetta!", ex)
                    End Try
                End If


                ' Every template segment gets the same replacements, so a token may appear in any
                ' segment and any number of times.
                For intCount = 0 To listaTesto.Count - 1
                    ' testo FISSO e variabili che possono essere testo fisso o variabili del documento
                    ' CentraTestoEtichetta presente in  Manager.CFGManager
                    Dim StrTestoConSpaziPerCentrarlo As String
                    ' Centring of the article code uses half the gap to the configured width,
                    ' rounded by CInt. If the code is longer than the width, no spaces are added.
                    If Manager.CFGManager.CentraTestoEtichetta = True Then
                        Try
                            ' Lunghezza totale dell'etichetta
                            ' numero di spazi da aggiungere all'inizio del codice articolo per centare il testo all'interno dell'etichetta
                            Dim intSpazi As Integer = CInt((Manager.CFGManager.LunghezzaTestoEtichettaCodiceArticolo - strCodiceArticolo.Length) / 2)
                            ' salvo il testo con gli spazi
                            StrTestoConSpaziPerCentrarlo = New String(" ", intSpazi)
                        Catch ex As Exception
                            StrTestoConSpaziPerCentrarlo = ""
                        End Try
                    Else
                        StrTestoConSpaziPerCentrarlo = ""
                    End If
                    ' aggiungo il codice articolo al testo codentrato
                    listaTesto(intCount) = listaTesto(intCount).Replace("TXTCODICEARTICOLO", StrTestoConSpaziPerCentrarlo & strCodiceArticolo)

                    ' TXTBARCODETESTO must be replaced before TXTBARCODE, because TXTBARCODE is
                    ' its prefix. In the other order the longer token would become the barcode
                    ' followed by a stray "TESTO".
                    listaTesto(intCount) = listaTesto(intCount).Replace("TXTBARCODETESTO", strBarcode)
                    listaTesto(intCount) = listaTesto(intCount).Replace("TXTBARCODE", strBarcode)
                    listaTesto(intCount) = listaTesto(intCount).Replace("TXTTAGLIA", strTagliaApp)
                    listaTesto(intCount) = listaTesto(intCount).Replace("TXTCOLORE", strColoreApp)
                    listaTesto(intCount) = listaTesto(intCount).Replace("TXTELENCOTAGLIE", strElencoTaglie)
                    listaTesto(intCount) = listaTesto(intCount).Replace("TXTELENCOCOLORI", strElencoColori)

                    If CFGManager.DividiDescrEtichettaMax4 = True Then
                        listaTesto(intCount) = listaTesto(intCount).Replace("TXTDESCRIZIONE", (strDescrizione + New String(" ", CFGManager.DividiDescrEtichettaCaratteriMax)).Substring(0, CFGManager.DividiDescrEtichettaCaratteriMax))
                        If strDescrizione.Length > CFGManager.DividiDescrEtichettaCaratteriMax Then
                            listaTesto(intCount) = listaTesto(intCount).Replace("TXTDESCR02", (strDescrizione + New String(" ", CFGManager.DividiDescrEtichettaCaratteriMax)).Substring(CFGManager.DividiDescrEtichettaCaratteriMax, CFGManager.DividiDescrEtichettaCaratteriMax))
                        Else
                            listaTesto(intCount) = listaTesto(intCount).Replace("TXTDESCR02", " ")
                        End If
                        If strDescrizione.Length > (CFGManager.DividiDescrEtichettaCaratteriMax * 2) Then
                            listaTesto(intCount) = listaTesto(intCount).Replace("TXTDESCR03", (strDescrizione + New String(" ", CFGManager.DividiDescrEtichettaCaratteriMax)).Substring(CFGManager.DividiDescrEtichettaCaratteriMax * 2, CFGManager.DividiDescrEtichettaCaratteriMax))
                        Else
                            listaTesto(intCount) = listaTesto(intCount).Replace("TXTDESCR03", " ")
                        End If
                        If strDescrizione.Length > (CFGManager.DividiDescrEtichettaCaratteriMax * 3) Then
                            listaTesto(intCount) = listaTesto(intCount).Replace("TXTDESCR04", (strDescrizione + New String(" ", CFGManager.DividiDescrEtichettaCaratteriMax)).Substring(CFGManager.DividiDescrEtichettaCaratteriMax * 3, CFGManager.DividiDescrEtichettaCaratteriMax))
                        Else
                            listaTesto(intCount) = listaTesto(intCount).Replace("TXTDESCR04", " ")
                        End If
                    Else
                        ' Without splitting, a description shorter than 20 characters is padded to
                        ' exactly 20, and a longer one is printed whole.
                        If strDescrizione.Length < 20 Then
                            listaTesto(intCount) = listaTesto(intCount).Replace("TXTDESCRIZIONE", (strDescrizione + New String(" ", 20)).Substring(0, 20))
                        Else
                            listaTesto(intCount) = listaTesto(intCount).Replace("TXTDESCRIZIONE", strDescrizione)
                        End If
                    End If

                    ' setto il prezzo intero e decimale separati.

                    Dim strPrezzo As String = Format(dblPrezzo, "#,##0.00")

                    ' sistemo l'intero
                    ' se metto le cifre una sull'altra mi trovo a dovere spostare il testo cella in fondo per avere allineamento a sinistra
                    Select Case strPrezzo.Substring(0, strPrezzo.Length - 3).Length - 1
                        ' The integer part is the formatted price minus its separator and two
                        ' decimals. One digit gets two leading spaces and two digits get one, so
                        ' digits stacked on the label line up: a price formatted as "5.90" prints
                        ' "  5" and "90".
                        Case 0 : listaTesto(intCount) = listaTesto(intCount).Replace("TXTPREZZOINTERO", "  " & strPrezzo.Substring(0, strPrezzo.Length - 3))
                        Case 1 : listaTesto(intCount) = listaTesto(intCount).Replace("TXTPREZZOINTERO", " " & strPrezzo.Substring(0, strPrezzo.Length - 3))
                        Case Else : listaTesto(intCount) = listaTesto(intCount).Replace("TXTPREZZOINTERO", strPrezzo.Substring(0, strPrezzo.Length - 3))
                    End Select
                    ' sistemo il decimale
                    listaTesto(intCount) = listaTesto(intCount).Replace("TXTPREZZODECIMALE", strPrezzo.Substring(strPrezzo.Length - 2, 2))

                    ' Cost and prices use the "#,##0.00" format of the current culture, so the
                    ' thousands and decimal separators follow the system settings.
                    listaTesto(intCount) = listaTesto(intCount).Replace("TXTCOSTO", Format(dblCosto, "#,##0.00"))
                    ' The quantity, already raised by the percentage, is padded to four digits: 14
                    ' prints as "0014".
                    listaTesto(intCount) = listaTesto(intCount).Replace("TXTQUANTITA", Format(intQuantita, "0000"))
                    listaTesto(intCount) = listaTesto(intCount).Replace("TXTMARCHIO", strMarchio)
                    listaTesto(intCount) = listaTesto(intCount).Replace("TXTSESSO", strSesso)
                    listaTesto(intCount) = listaTesto(intCount).Replace("TXTMODELLO", strModello)
                    listaTesto(intCount) = listaTesto(intCount).Replace("TXTCOMPOSIZIONE", strComposizione)
                    listaTesto(intCount) = listaTesto(intCount).Replace("TXTTESTO3", strTesto3)
                    listaTesto(intCount) = listaTesto(intCount).Replace("TXTTESTO4", strTesto4)
                    listaTesto(intCount) = listaTesto(intCount).Replace("TXTTESTO5", strTesto5)

                    ' An original price of zero means there is no markdown, so the original-price
                    ' and discount tokens become empty.
                    If decPrezzoOriginale <> 0 Then

                        strPrezzo = Format(decPrezzoOriginale, "#,##0.00")
                        Select Case strPrezzo.Substring(0, strPrezzo.Length - 3).Length - 1
                            Case 0 : listaTesto(intCount) = listaTesto(intCount).Replace("TXTPREZZOORIGINALEINTERO", "  " & strPrezzo.Substring(0, strPrezzo.Length - 3))
                            Case 1 : listaTesto(intCount) = listaTesto(intCount).Replace("TXTPREZZOORIGINALEINTERO", " " & strPrezzo.Substring(0, strPrezzo.Length - 3))
                            Case Else : listaTesto(intCount) = listaTesto(intCount).Replace("TXTPREZZOORIGINALEINTERO", strPrezzo.Substring(0, strPrezzo.Length - 3))
                        End Select
                        ' sistemo il decimale
                        listaTesto(intCount) = listaTesto(intCount).Replace("TXTPREZZOORIGINALEDECIMALE", strPrezzo.Substring(strPrezzo.Length - 2, 2))
                        ' The discount is a whole percentage worked out from the sale price
                        ' against the original price (see getValoreSconto).
                        Dim intSconto As Integer = Functions.getValoreSconto(dblPrezzo, decPrezzoOriginale)
                        listaTesto(intCount) = listaTesto(intCount).Replace("TXTSCONTO", intSconto.ToString)

                    Else
                        listaTesto(intCount) = listaTesto(intCount).Replace("TXTPREZZOORIGINALEINTERO", "")
                        listaTesto(intCount) = listaTesto(intCount).Replace("TXTPREZZOORIGINALEDECIMALE", "")
                        listaTesto(intCount) = listaTesto(intCount).Replace("TXTSCONTO", "")
                    End If


                Next


                ' Joins the filled segments with the graphic in place of each marker: segment0 +
                ' graphic + segment1 + ... Each Resize gives a new buffer, so the previous result
                ' is still there to copy from.
                Dim _byteTestoIniziale As Byte() = System.Text.Encoding.UTF8.GetBytes(listaTesto.Item(0))
                Dim _byteElencoStampa(0) As Byte
                For intCount = 1 To listaTesto.Count - 1

                    Dim _byteTestoAppoggio As Byte() = System.Text.Encoding.UTF8.GetBytes(listaTesto.Item(intCount))
                    Array.Resize(_byteElencoStampa, _byteTestoIniziale.Length + bytegrafica_etichetta_barcode.Length + _byteTestoAppoggio.Length)

                    Array.Copy(_byteTestoIniziale, 0, _byteElencoStampa, 0, _byteTestoIniziale.Length)
                    Array.Copy(bytegrafica_etichetta_barcode, 0, _byteElencoStampa, _byteTestoIniziale.Length, bytegrafica_etichetta_barcode.Length)
                    Array.Copy(_byteTestoAppoggio, 0, _byteElencoStampa, _byteTestoIniziale.Length + bytegrafica_etichetta_barcode.Length, _byteTestoAppoggio.Length)


                    _byteTestoIniziale = _byteElencoStampa
                Next

                ' With StampaEtichetteDuplicaRigaPerQuantita on, the whole assembled label is
                ' repeated once per label, so the printer receives N full copies instead of one
                ' label carrying a quantity.
                If CFGManager.StampaEtichetteDuplicaRigaPerQuantita Then
                    ' devo duplicare il testo per la quantità assegnata
                    ' salvo una riga di base
                    Dim _byteElencoStampa_base As Byte() = System.Text.Encoding.UTF8.GetBytes("")
                    ' Keeps a copy of one assembled label as the block to repeat before the
                    ' working buffer is emptied.
                    Array.Resize(_byteElencoStampa_base, _byteTestoIniziale.Length)
                    Array.Copy(_byteTestoIniziale, 0, _byteElencoStampa_base, 0, _byteElencoStampa_base.Length)
                    ' Empties the output buffer; a quantity of zero or less leaves it empty and
                    ' returns no bytes.
                    Array.Resize(_byteElencoStampa, 0)

                    ' aggiungo per la quantità assegnata le righe in calce
                    For intCount = 1 To CInt(intQuantita)
                        ' Each pass grows the buffer by one block and copies the block into the
                        ' new tail.
                        Array.Resize(_byteElencoStampa, _byteElencoStampa.Length + _byteElencoStampa_base.Length)
                        Array.Copy(_byteElencoStampa_base, 0, _byteElencoStampa, _byteElencoStampa.Length - _byteElencoStampa_base.Length, _byteElencoStampa_base.Length)
                    Next
                    _byteTestoIniziale = _byteElencoStampa
                End If

                Return _byteTestoIniziale
            Catch ex As Exception
                Throw New Exception("Errore nella generazione della stampa di etichette!", ex)
            End Try

        Catch ex As Exception
            ' The outer handler wraps again what the inner handler already wrapped, so callers may
            ' see two nested exceptions with the same message.
            Throw New Exception("Errore nella generazione della stampa di etichette!", ex)
        End Try


    End Function
    ''' <summary>
    ''' Builds an outlet label for an article that exists with a Visible state, using its price for
    ''' the given store and document date. Otherwise it returns an empty byte array, not Nothing.
    ''' </summary>
    Public Function GetTestoStampaEtichettaOutlet(ByVal intQta As Integer, ByVal blnAggiungiPercentuale As Boolean, ByVal decPrezzoOriginale As Decimal, ByVal idArticolo As String, Optional ByVal IDNegozio As String = "", Optional ByVal DataDoc As Object = Nothing) As Byte()
        Dim ritorno(-1) As Byte
        Dim objArticolo As New Manager.ArticoliManager.Articolo(idArticolo)
        If objArticolo.Esiste(Manager.ArticoliManager.Articolo.StatoArticolo.Visibile) Then
            ritorno = GetTestoStampaEtichettaOutlet(intQta, blnAggiungiPercentuale, decPrezzoOriginale, objArticolo.Prezzo(IDNegozio, DataDoc))
        End If
        Return ritorno

    End Function

    ''' <summary>
    ''' Fills the outlet template (FileEtichettaOutlet) with the current price, the four-digit
    ''' quantity and, when an original price is given, the original price and discount. Only these
    ''' price, quantity and discount tokens are replaced here.
    ''' </summary>
    Public Function GetTestoStampaEtichettaOutlet(ByVal intQta As Integer, ByVal blnAggiungiPercentuale As Boolean, ByVal decPrezzoOriginale As Decimal, ByVal decPrezzoAttuale As Decimal) As Byte()
        Dim ritorno(-1) As Byte
        Dim percentuale_etichetta As Integer ' servono circa 5 matricole in più ed essendo alla fine arrotondo per eccesso

        Dim blocchiTesto(1) As String
        blocchiTesto(0) = "<GRAFICA>"

        Dim myDESVARManager As New fendalia.common.DesvarManager
        Dim objReader As Data.Common.DbDataReader = Nothing

        Dim objtestoTotale As String
        Dim App_FileSeparatoreEtichettaBarcode = My.Computer.FileSystem.ReadAllText(CFGManager.FileEtichettaOutlet, System.Text.Encoding.Default)
        Dim listaTesto As List(Of String) = App_FileSeparatoreEtichettaBarcode.Split(blocchiTesto, StringSplitOptions.None).ToList()

        Dim strElencoTaglie As String = ""  ' se taglia libera nell'articolo non valorizzata verranno presentate tutte le taglie
        Dim strElencoColori As String = "" ' se taglia libera nell'articolo non valorizzata verranno presentate tutti i colori
        Try
            ' Every segment gets the same price, quantity and discount replacements, so the tokens
            ' may appear in any segment.
            For intCount = 0 To listaTesto.Count - 1
                ' testo FISSO 

                ' setto il prezzo intero e decimale separati.

                Dim strPrezzo As String = Format(decPrezzoAttuale, "#,##0.00")

                ' sistemo l'intero
                ' se metto le cifre una sull'altra mi trovo a dovere spostare il testo cella in fondo per avere allineamento a sinistra
                Select Case strPrezzo.Substring(0, strPrezzo.Length - 3).Length - 1
                    ' Same alignment rule as the barcode label: a one-digit integer part gets two
                    ' leading spaces and a two-digit part gets one.
                    Case 0 : listaTesto(intCount) = listaTesto(intCount).Replace("TXTPREZZOINTERO", "  " & strPrezzo.Substring(0, strPrezzo.Length - 3))
                    Case 1 : listaTesto(intCount) = listaTesto(intCount).Replace("TXTPREZZOINTERO", " " & strPrezzo.Substring(0, strPrezzo.Length - 3))
                    Case Else : listaTesto(intCount) = listaTesto(intCount).Replace("TXTPREZZOINTERO", strPrezzo.Substring(0, strPrezzo.Length - 3))
                End Select
                ' sistemo il decimale
                listaTesto(intCount) = listaTesto(intCount).Replace("TXTPREZZODECIMALE", strPrezzo.Substring(strPrezzo.Length - 2, 2))
                ' The quantity is printed as four digits: 3 becomes "0003".
                listaTesto(intCount) = listaTesto(intCount).Replace("TXTQUANTITA", Format(intQta, "0000"))

                ' analizzo la gestione degli sconti
                If decPrezzoOriginale <> 0 Then

                    strPrezzo = Format(decPrezzoOriginale, "#,##0.00")
                    Select Case strPrezzo.Substring(0, strPrezzo.Length - 3).Length - 1
                        Case 0 : listaTesto(intCount) = listaTesto(intCount).Replace("TXTPREZZOORIGINALEINTERO", "  " & strPrezzo.Substring(0, strPrezzo.Length - 3))
                        Case 1 : listaTesto(intCount) = listaTesto(intCount).Replace("TXTPREZZOORIGINALEINTERO", " " & strPrezzo.Substring(0, strPrezzo.Length - 3))
                        Case Else : listaTesto(intCount) = listaTesto(intCount).Replace("TXTPREZZOORIGINALEINTERO", strPrezzo.Substring(0, strPrezzo.Length - 3))
                    End Select
                    ' sistemo il decimale
                    listaTesto(intCount) = listaTesto(intCount).Replace("TXTPREZZOORIGINALEDECIMALE", strPrezzo.Substring(strPrezzo.Length - 2, 2))
                    ' Discount of the current price against the original price, as a whole
                    ' percentage.
                    Dim intSconto As Integer = Functions.getValoreSconto(decPrezzoAttuale, decPrezzoOriginale)
                    listaTesto(intCount) = listaTesto(intCount).Replace("TXTSCONTO", intSconto.ToString)

                Else
                    listaTesto(intCount) = listaTesto(intCount).Replace("TXTPREZZOORIGINALEINTERO", "")
                    listaTesto(intCount) = listaTesto(intCount).Replace("TXTPREZZOORIGINALEDECIMALE", "")
                    listaTesto(intCount) = listaTesto(intCount).Replace("TXTSCONTO", "")
                End If

            Next

            ' Joins the segments with ritorno, which is empty here, so the "<GRAFICA>" markers are
            ' removed and the outlet label carries no graphic bytes.
            Dim _byteTestoIniziale As Byte() = System.Text.Encoding.UTF8.GetBytes(listaTesto.Item(0))
            Dim _byteElencoStampa(0) As Byte
            For intCount = 1 To listaTesto.Count - 1
                Dim _byteTestoAppoggio As Byte() = System.Text.Encoding.UTF8.GetBytes(listaTesto.Item(intCount))
                ' Each Resize makes a new array of exactly the combined length, and the previous
                ' result stays readable as the copy source.
                Array.Resize(_byteElencoStampa, _byteTestoIniziale.Length + ritorno.Length + _byteTestoAppoggio.Length)
                Array.Copy(_byteTestoIniziale, 0, _byteElencoStampa, 0, _byteTestoIniziale.Length)
                Array.Copy(ritorno, 0, _byteElencoStampa, _byteTestoIniziale.Length, ritorno.Length)
                Array.Copy(_byteTestoAppoggio, 0, _byteElencoStampa, _byteTestoIniziale.Length + ritorno.Length, _byteTestoAppoggio.Length)
                _byteTestoIniziale = _byteElencoStampa
            Next

            Return _byteTestoIniziale
        Catch ex As Exception
            Throw New Exception("Errore nella generazione della stampa di etichette!", ex)
        End Try
    End Function
    ''' <summary>
    ''' Discount percentage = 100 - floor(price/original*100). For 12 against 20: 60 → 40. For 13.99
    ''' against 19.99: 69.98 floors to 69, giving 31, so fractional discounts round up. If either
    ''' price is zero the result is 0, which avoids a division by zero.
    ''' </summary>
    Public Function getValoreSconto(ByVal decPrezzo As Decimal, ByVal decPrezzoOriginale As Decimal) As Integer
        Dim decSconto As Decimal
        If decPrezzo = 0 Or decPrezzoOriginale = 0 Then
            decSconto = 0
        Else
            decSconto = Math.Floor((decPrezzo / decPrezzoOriginale) * 100)
            decSconto = 100 - decSconto
        End If
        Return CInt(decSconto)

    End Function

    ''' <summary>
    ''' Applies the discount and rounds the price up to the next tenth: 19.99 at 30% gives
    ''' 19.99*10*70/100 = 139.93, ceiling 140, then 14.0.
    ''' </summary>
    Public Function getValorePrezzoApprossimato(ByVal decPrezzoOriginale As Decimal, ByVal intSconto As Integer) As Decimal
        Dim decPrezzo As Decimal
        decPrezzo = decPrezzoOriginale
        decPrezzo = Math.Ceiling((decPrezzo * 10 * (100 - intSconto)) / 100)
        decPrezzo /= 10
        Return decPrezzo

    End Function
    ''' <summary>
    ''' Prints to the label printer set in the configuration.
    ''' </summary>
    Public Sub StampaTestoEtichette(ByRef strFileOutput As Byte())
        StampaTestoEtichette(strFileOutput, CFGManager.StampanteEtichette)
    End Sub
    ''' <summary>
    ''' When direct printing is off, lets the user save the bytes to a text file and does nothing if
    ''' the dialog is cancelled. Otherwise it writes the bytes to a temporary file and sends them
    ''' raw to the named printer under a fixed job name. The array is only read here, even though it
    ''' is passed ByRef.
    ''' </summary>
    Public Sub StampaTestoEtichette(ByRef strFileOutput As Byte(), ByVal nomeStampante As String)

        If CFGManager.StampaDirettamenteEtichette = False Then
            Dim saveFileDialog1 As New SaveFileDialog
            Dim fs As System.IO.FileStream
            saveFileDialog1.DefaultExt = "txt"
            saveFileDialog1.Title = "Salva il documento di stampa barcode"
            saveFileDialog1.Filter = "File di testo|*.txt"
            saveFileDialog1.FileName = "Barcode"
            saveFileDialog1.RestoreDirectory = True
            If saveFileDialog1.ShowDialog() = DialogResult.OK Then
                fs = System.IO.File.Open(saveFileDialog1.FileName, IO.FileMode.Create)
                fs.Write(strFileOutput, 0, strFileOutput.Length)
                fs.Close()
            End If
        Else
            ' GetTempFileName creates an empty file; WriteAllBytes with append False then fills it
            ' with the label data.
            Dim nomefile As String = My.Computer.FileSystem.GetTempFileName()
            My.Computer.FileSystem.WriteAllBytes(nomefile, strFileOutput, False)
            Try
                ' A False result from the raw print call becomes an exception, which the catch
                ' below wraps with the printer name.
                If (RawPrinterHelper.SendFileToPrinter(nomeStampante, nomefile, "DorvoRio - Etichette") = True) Then
                Else
                    Throw New Exception("Attenzione. Il file non è stato stampato!")
                End If

            Catch ex As Exception
                Throw New Exception("Errore nella stampa diretta alla stampante: '" & nomeStampante & "' ", ex)
            Finally
                ' The temporary file is deleted whatever the outcome of the print, and a failed
                ' delete is ignored so it cannot hide the print result.
                Try
                    System.IO.File.Delete(nomefile)
                Catch
                End Try
            End Try

        End If
    End Sub

#End Region


#Region "Gestione DBNULL per parametri db"

    ''' <summary>
    ''' DBNull becomes Nothing; anything else goes through CDec, which throws on values that cannot
    ''' be converted.
    ''' </summary>
    Public Function DBNull2NullDec(ByVal appObj As Object) As Decimal?
        If appObj Is DBNull.Value Then
            Return Nothing
        Else
            Return CDec(appObj)
        End If

    End Function
    ''' <summary>
    ''' DBNull becomes Nothing; other values go through CLng, which rounds fractional values.
    ''' </summary>
    Public Function DBNull2NullLong(ByVal appObj As Object) As Long?
        If appObj Is DBNull.Value Then
            Return Nothing
        Else
            Return CLng(appObj)
        End If

    End Function
    ''' <summary>
    ''' DBNull becomes Nothing; other values are converted with CBool.
    ''' </summary>
    Public Function DBNull2NullBool(ByVal appObj As Object) As Boolean?
        If appObj Is DBNull.Value Then
            Return Nothing
        Else
            Return CBool(appObj)
        End If

    End Function
  
    ''' <summary>
    ''' DBNull becomes Nothing; other values are converted with CDate.
    ''' </summary>
    Public Function DBNull2NullDate(ByVal appObj As Object) As Date?
        If appObj Is DBNull.Value Then
            Return Nothing
        Else
            Return CDate(appObj)
        End If

    End Function
    ''' <summary>
    ''' Only Nothing becomes DBNull; an empty string is passed to the database as an empty string.
    ''' </summary>
    Public Function NullString2DBNull(ByVal appStr As String) As Object
        If appStr Is Nothing Then
            Return DBNull.Value
        Else
            Return appStr

        End If
    End Function
    ''' <summary>
    ''' A date becomes a parameter value only when it lies strictly between Date.MinValue and
    ''' Date.MaxValue. Nothing makes the lifted comparisons return Nothing, which If treats as
    ''' False, so Nothing, MinValue and MaxValue are all sent as DBNull.
    ''' </summary>
    Public Function NullDate2DBNull(ByVal appDate As Date?) As Object
        If (appDate > Date.MinValue AndAlso appDate < Date.MaxValue) Then
            Return appDate.Value

        Else
            Return DBNull.Value

        End If
    End Function

    ''' <summary>
    ''' Nothing becomes DBNull; otherwise the Long value itself is returned.
    ''' </summary>
    Public Function NullLong2DBNull(ByVal appLong As Long?) As Object
        If appLong Is Nothing Then
            Return DBNull.Value
        Else
            Return appLong.Value
        End If

    End Function

    ''' <summary>
    ''' Nothing becomes DBNull; otherwise the Decimal value itself is returned.
    ''' </summary>
    Public Function NullDec2DBNull(ByVal appDec As Decimal?) As Object
        If appDec Is Nothing Then
            Return DBNull.Value
        Else
            Return appDec.Value
        End If

    End Function


#End Region

#Region "Gestione Loghi"
    ''' <summary>
    ''' Loads an image from a path as seen by the database server, not by this client. It first
    ''' calls the server-side scalar fc_FileExists and then reads the file with OPENROWSET BULK
    ''' SINGLE_BLOB as one binary value. Any failure, or a False existence result, returns Nothing.
    ''' </summary>
    Public Function getImageFromServer(ByVal strPath As String) As Image
        ' verifico se il logo è nella modalità di SQL
        Try
            Dim cmdApp_verificaEsistenzaFile As Data.Common.DbCommand
            ' Checks the file through fc_FileExists before reading, so that a missing file is not
            ' read by OPENROWSET.
            cmdApp_verificaEsistenzaFile = MyCastDB.NuovoCommand("SELECT [dbo].[fc_FileExists] (@strPath)")
            cmdApp_verificaEsistenzaFile.Parameters.Add(MyCastDB.NuovoParametro("@strpath", MyCastDB.tipiDati.Testo, 50))

            Dim cmdApp As Data.Common.DbCommand
            ' OPENROWSET BULK takes only a literal file name, not a parameter, so the path is put
            ' into the SQL text with single quotes doubled.
            cmdApp = MyCastDB.NuovoCommand("SELECT loghi.logo FROM OPENROWSET(BULK '" & Replace(strPath, "'", "''") & "', SINGLE_BLOB)  as Loghi(logo)")
            Using objConnection As Data.Common.DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
                cmdApp_verificaEsistenzaFile.Connection = objConnection
                cmdApp_verificaEsistenzaFile.Parameters("@strpath").Value = strPath
                If CBool(cmdApp_verificaEsistenzaFile.ExecuteScalar) = False Then
                    Return Nothing
                End If

                cmdApp.Connection = objConnection
                Dim fileData As Object = cmdApp.ExecuteScalar
                ' SINGLE_BLOB returns the whole file as one varbinary value, which comes back here
                ' as a Byte array.
                Dim bytes As Byte() = DirectCast(fileData, Byte())
                ' The MemoryStream is left open, because Image.FromStream needs its stream for as
                ' long as the image is used.
                Dim memStream As System.IO.MemoryStream = New System.IO.MemoryStream(bytes)
                Return Image.FromStream(memStream)
            End Using

        Catch ex As Exception
            Return Nothing
        End Try

    End Function
#End Region

#Region "Validazione"
    ''' <summary>
    ''' Returns False when both article IDs have the same Articolo code, and True when they differ
    ''' or either ID matches no row. A Nothing ID is sent as an empty string.
    ''' </summary>
    Public Function ConfrontaCodiceArticolo(ByVal strIDArticoloNuovo As String, ByVal strIDArticoloVecchio As String) As Boolean
        Dim sqlTesto As String
        sqlTesto = ""
        sqlTesto += "SELECT old.Articolo as Uguale "
        sqlTesto += " FROM [Articolo] as OLD inner join  [Articolo] as NEW  "
        sqlTesto += " on old.Articolo=new.Articolo "
        sqlTesto += " WHERe old.IDArticolo=@IDArticoloVecchio "
        sqlTesto += " and new.IDArticolo=@IDArticoloNuovo "

        ConfrontaCodiceArticolo = True
        Using objConnection As Data.Common.DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
            Dim cmd As Data.Common.DbCommand = objConnection.CreateCommand
            cmd.CommandText = sqlTesto
            Dim parVecchio As Data.Common.DbParameter = cmd.CreateParameter
            parVecchio.ParameterName = "@IDArticoloVecchio"
            parVecchio.Value = If(strIDArticoloVecchio, "")
            cmd.Parameters.Add(parVecchio)
            Dim parNuovo As Data.Common.DbParameter = cmd.CreateParameter
            parNuovo.ParameterName = "@IDArticoloNuovo"
            parNuovo.Value = If(strIDArticoloNuovo, "")
            cmd.Parameters.Add(parNuovo)
            ' ExecuteScalar gives Nothing when the join returns no rows, meaning the two articles
            ' do not share a code.
            If cmd.ExecuteScalar Is Nothing Then
                ConfrontaCodiceArticolo = True
            Else
                ConfrontaCodiceArticolo = False
            End If
        End Using
    End Function

#End Region

    ''' <summary>
    ''' Invia una mail tramite server SMTP con impostazioni predefinite nella configurazione
    ''' </summary>
    ''' <param name="mailFrom">Mail del mittente</param>
    ''' <param name="mailTo">Elenco dei destinatari</param>
    ''' <param name="mailObject">Oggetto della mail</param>
    ''' <param name="mailBody">Testo della mail</param>
    ''' <param name="bodyAsHTML">Le specifiche HTML saranno interpretate</param>
    Public Function SendMail(ByVal mailFrom As String, ByVal mailTo As List(Of String), ByVal mailObject As String, ByVal mailBody As String, ByVal bodyAsHTML As Boolean, Optional ByVal sendCopyToFrom As Boolean = False) As Boolean

        ' Stays False when no SMTP server is configured, so nothing is sent in that case.
        Dim ris As Boolean = False

        ' Clears the shared state before sending; the wait loop below depends on sendMailResult
        ' starting empty.
        sendMailCompleted = False
        sendMailResult = String.Empty

        If Not String.IsNullOrEmpty(CFGManager.SmtpAddress) Then
            Dim port As Integer
            ' A port of zero or less falls back to 587.
            If CFGManager.SmtpPort > 0 Then
                port = CFGManager.SmtpPort
            Else
                port = 587
            End If
            ' Starts with no encryption and plain-text authentication; the settings below may
            ' change both.
            Dim smMailer As New AegisImplicitMail.MimeMailer(CFGManager.SmtpAddress, port, Nothing, "", AegisImplicitMail.SslMode.None, AegisImplicitMail.AuthenticationType.PlainText)
            If Manager.CFGManager.SmtpSSLEnable Then

                ' se la porta è la 465 chiede TLS fin dall'inizio se le impostazioni vanno
                If CFGManager.SmtpPort = 465 Then
                    ' On port 465, an encryption type of -2 selects Ssl and any other value is
                    ' cast to the library's SslMode. Implicit SSL is turned on so the connection
                    ' is encrypted from the start.
                    If CFGManager.SMTPTipoCrittografia = -2 Then
                        smMailer.SslType = AegisImplicitMail.SslMode.Ssl
                    Else
                        smMailer.SslType = CType(CFGManager.SMTPTipoCrittografia, AegisImplicitMail.SslMode)
                    End If

                    smMailer.EnableImplicitSsl = True
                Else
                    ' On other ports, -2 selects Tls, with implicit SSL off.
                    If CFGManager.SMTPTipoCrittografia = -2 Then
                        smMailer.SslType = AegisImplicitMail.SslMode.Tls
                    Else
                        smMailer.SslType = CType(CFGManager.SMTPTipoCrittografia, AegisImplicitMail.SslMode)
                    End If

                    smMailer.EnableImplicitSsl = False
                End If
                ' With SSL enabled, credentials are sent in Base64 authentication mode.
                smMailer.AuthenticationMode = AegisImplicitMail.AuthenticationType.Base64
            Else
                ' With SSL disabled, the configured type is still cast to SslMode and applied.
                smMailer.SslType = CType(CFGManager.SMTPTipoCrittografia, AegisImplicitMail.SslMode)
            End If
            ' Credentials are set only when both user and password are present; otherwise the
            ' library's default authentication is used.
            If Not String.IsNullOrEmpty(CFGManager.SmtpUser) AndAlso Not String.IsNullOrEmpty(CFGManager.SmtpPassword) Then
                smMailer.User = CFGManager.SmtpUser
                smMailer.Password = CFGManager.SmtpPassword
            Else
                smMailer.AuthenticationMode = AegisImplicitMail.AuthenticationType.UseDefault
            End If

            ' This exception is raised before the Try below, so a failed connection test reaches
            ' the caller instead of giving False.
            If Not smMailer.TestConnection() Then
                Throw New Exception("Errore nelle impostazioni del server SMTP")
            End If

            Try


                Dim sendMailComplete As String = ""

                Dim message As New AegisImplicitMail.MimeMailMessage()
                ' The From address is always the configured SMTP user. The caller's mailFrom is
                ' used as Sender and, when sendCopyToFrom is set, as a copy recipient.
                message.From = New AegisImplicitMail.MimeMailAddress(CFGManager.SmtpUser)                  ' creo un alias che uso quale mittente
                If sendCopyToFrom Then
                    message.CC.Add(mailFrom)
                End If
                message.Sender = New AegisImplicitMail.MimeMailAddress(mailFrom)
                message.Subject = mailObject
                message.Body = mailBody
                message.IsBodyHtml = bodyAsHTML
                ' Recipients are joined into one comma-separated string and added as one entry.
                message.To.Add(String.Join(",", mailTo.ToArray))
                ' A new mailer is created on each call, so the handler is attached once to that
                ' instance.
                AddHandler smMailer.SendCompleted, AddressOf sendCompletedEvent
                smMailer.SendMailAsync(message)

                ' Busy-waits, keeping the UI responsive with DoEvents, until sendCompletedEvent
                ' writes a non-empty result.
                Do Until sendMailResult <> String.Empty
                    My.Application.DoEvents()
                Loop

                ' The handler has already set the success flag by the time the result text
                ' appears.
                ris = sendMailCompleted

                ' Failures are logged both as a user error and as a system error; success is
                ' logged as system info.
                If Not ris Then
                    fendalia.common.MyLog.UserError("Functions.SendMail", sendMailResult, Nothing)
                    fendalia.common.MyLog.SystemError("Functions.SendMail", sendMailResult, Nothing)
                Else
                    fendalia.common.MyLog.SystemInfo("Functions.SendMail", sendMailResult, Nothing)
                End If
            Catch ex As Exception
                fendalia.common.MyLog.UserError("Functions.SendMail", "Errore in invio mail : " & ex.Message, ex)
                fendalia.common.MyLog.SystemError("Functions.SendMail", "Errore in invio mail : " & ex.Message, ex)

                ris = False
            End Try

        End If

        Return ris

    End Function

    ''' <summary>
    ''' Records the outcome of the asynchronous send in the shared fields. The error case has
    ''' priority over cancellation, then success. Each path leaves sendMailResult non-empty, which
    ''' ends the wait loop in SendMail.
    ''' </summary>
    Private Sub sendCompletedEvent(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
        sendMailCompleted = False
        sendMailResult = String.Empty

        If Not e.UserState Is Nothing Then
            ' Any UserState text is kept, so the cancellation message can add it after "Invio mail
            ' annullato".
            sendMailResult = e.UserState.ToString
        End If

        ' On an error the error message replaces any earlier text.
        If Not e.Error Is Nothing Then
            sendMailCompleted = False
            sendMailResult = "Errore in invio mail : " & e.Error.Message
            Return
        End If

        If e.Cancelled Then
            sendMailCompleted = False
            sendMailResult = "Invio mail annullato " & sendMailResult
            Return
        End If

        ' Reached only when there was no error and no cancellation.
        sendMailCompleted = True
        sendMailResult = "Invio mail correttamente avvenuto"


    End Sub

End Module
