' Reads a text file of article codes or barcodes with quantities into a list of selected articles,
' and writes grid rows back out as text lines in the same format. AvviaProceduraImport opens the
' file under the file number held in nfile, passes each line to InserisciSingolaRiga and keeps the
' articles it returns. InserisciSingolaRiga resolves each code through getIdArticolo against the
' database, and lines that cannot be used are added to the caller's list. AvviaProceduraExport
' builds lines of the form "IDArticolo;Quantita[;unit price]" from a Janus grid, groups them
' through ElementiPerAzione and writes them to the same path.
Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common

Public Class Griglia2File

#Region "Proprietà"


    ''' <summary>
    ''' indica il file da utilizzare, si presuppone doppio separatore nel caso di griglia di carico (rigaMarker, carico, saldo da scrivere))  
    ''' </summary>
    ''' <remarks></remarks>
    Private nfile As Integer
    ''' <summary>
    ''' The one path used both for FileOpen during import and for WriteAllText during export.
    ''' </summary>
    Private strFileName As String

#End Region

#Region "Costruttore"
    ''' <summary>
    ''' Permette la creazione di un Griglia2File
    ''' </summary>
    ''' <param name="strFileTXT">Il Percorso del File scelto dall'utente</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal strFileTXT As String)
        Try
            ' The constructor only stores the path and does not touch the file, so a bad path only
            ' fails when a file is opened or written.
            strFileName = strFileTXT
        Catch ex As Exception
            Throw New Exception("Errore nell'apertura del file di Barcode", ex)
        End Try
    End Sub
#End Region

#Region "Metodi"

    ''' <summary>
    ''' Questo metodo gestisce l'inserimento in griglia dei dati immessi nel file
    ''' </summary>
    ''' <param name="blnIgnoraRigheNonValide">Indica se considerare come eccezione la presenza di una riga non valida</param>
    ''' <remarks></remarks>
    Public Function AvviaProceduraImport(ByVal blnIgnoraRigheNonValide As Boolean, ByRef lstListaBarcodeNonTrovati As List(Of String)) As List(Of SelectTaglieColori.ArticoloSelezionato)
        ' Lines that produce no article are left out of the result and recorded in
        ' lstListaBarcodeNonTrovati, so the caller must pass a list that is not Nothing.
        Dim arrArticoliFile As New List(Of SelectTaglieColori.ArticoloSelezionato)
        Dim articolo As SelectTaglieColori.ArticoloSelezionato

        'per prima cosa prepariamo il file
        ApriFileInLettura()
        Try
            Dim strRow As String
            Do While Not EOF(nfile)
                strRow = LineInput(nfile)
                ' An empty line gives Nothing without being recorded as not found, so it is
                ' skipped silently.
                articolo = InserisciSingolaRiga(blnIgnoraRigheNonValide, strRow, lstListaBarcodeNonTrovati)
                If articolo IsNot Nothing Then
                    arrArticoliFile.Add(articolo)
                End If

            Loop
        Catch ex As Exception
            ' This also rewraps the exception InserisciSingolaRiga throws for a line with too many
            ' fields, keeping it as the inner exception.
            Throw New Exception("Errore: il file contiene stringhe non corrette.", ex)
        Finally
            ChiudiFile()
        End Try
        Return arrArticoliFile
    End Function

    ''' <summary>
    ''' The number of fields picks the layout. With no separator, a fixed-width barcode is followed
    ''' by a quantity; two fields are code;quantity; three are code;quantity;price; more fields make
    ''' the line invalid. An article is built only when the code resolves and the quantity parses to
    ''' a non-zero value.
    ''' </summary>
    Public Function InserisciSingolaRiga(ByVal blnIgnoraRigheNonValide As Boolean, ByVal strTextFile As String, ByRef lstListaBarcodeNonTrovati As List(Of String)) As SelectTaglieColori.ArticoloSelezionato
        Dim arrBuf As String()
        Dim strIDArticolo As String = Nothing
        Dim dbQt As Decimal, dbPrezzo As Decimal
        dbQt = Nothing
        dbPrezzo = Nothing
        Dim art As SelectTaglieColori.ArticoloSelezionato = Nothing
        If Not (strTextFile Is Nothing OrElse strTextFile = "") Then

            ' The semicolon is tried first, and the tab only when no semicolon is present, so a
            ' line containing both is split on semicolons only.
            arrBuf = Split(strTextFile, ";")

            If arrBuf.Count = 1 Then
                arrBuf = Split(strTextFile, vbTab)
            End If

            Select Case arrBuf.Count - 1 'contanto i separatori ho 1 campo in meno
                Case 0
                    ' If LunghezzaMaxBarcode were 13, "8001234567890    5" would give the barcode
                    ' "8001234567890" and the quantity "5". A line no longer than that width has
                    ' no quantity part and goes straight to the not-found list.
                    If strTextFile.Length > CFGManager.LunghezzaMaxBarcode Then
                        strIDArticolo = getIdArticolo(strTextFile.Substring(0, CFGManager.LunghezzaMaxBarcode).Trim)
                        ' A quantity that fails to parse leaves dbQt at 0, so the line is treated
                        ' like an unresolved code.
                        Decimal.TryParse(strTextFile.Substring(CFGManager.LunghezzaMaxBarcode).Trim, dbQt)
                        dbPrezzo = Nothing
                        If strIDArticolo IsNot Nothing AndAlso dbQt <> 0 Then
                            art = New SelectTaglieColori.ArticoloSelezionato(strIDArticolo, dbQt)
                        Else
                            lstListaBarcodeNonTrovati.Add(strTextFile)
                        End If
                    Else
                        lstListaBarcodeNonTrovati.Add(strTextFile)
                    End If
                Case 1
                    strIDArticolo = getIdArticolo(arrBuf(0).Trim)
                    ' For example, "ABC123;3" gives the code ABC123 and the quantity 3.
                    Decimal.TryParse(arrBuf(1).Trim, dbQt)
                    dbPrezzo = Nothing
                    If strIDArticolo IsNot Nothing AndAlso dbQt <> 0 Then
                        art = New SelectTaglieColori.ArticoloSelezionato(strIDArticolo, dbQt)
                    Else
                        lstListaBarcodeNonTrovati.Add(strTextFile)
                    End If
                Case 2
                    strIDArticolo = getIdArticolo(arrBuf(0).Trim)
                    Decimal.TryParse(arrBuf(1).Trim, dbQt)
                    ' A price that fails to parse stays 0 and is still passed on; only the code
                    ' and the quantity decide whether the line is accepted.
                    Decimal.TryParse(arrBuf(2).Trim, dbPrezzo)
                    If strIDArticolo IsNot Nothing AndAlso dbQt <> 0 Then
                        art = New SelectTaglieColori.ArticoloSelezionato(strIDArticolo, dbQt, dbPrezzo)
                    Else
                        lstListaBarcodeNonTrovati.Add(strTextFile)
                    End If
                Case Else
                    ' With four or more fields, the file is closed and the exception goes up to
                    ' AvviaProceduraImport, which wraps it and calls ChiudiFile again in Finally.
                    ' With the flag set, the line is only recorded.
                    If Not blnIgnoraRigheNonValide Then
                        FileClose(nfile)
                        Throw New Exception("Errore: il file contiene una stringa errata:" & strTextFile)
                    Else
                        lstListaBarcodeNonTrovati.Add(strTextFile)
                    End If
            End Select

        End If
        Return art

    End Function

    ''' <summary>
    ''' cerca l'articolo visibile prima per codice articolo, poi per barcode
    ''' </summary>
    ''' <param name="strIdArticolo">Il codice articolo o il barcode da cercare</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getIdArticolo(ByVal strIdArticolo As String) As String
        ' Looks for an exact IDArticolo match first, then by barcode, among visible articles only.
        ' If several barcodes match, the most recent Datains wins. Any database error is logged
        ' and gives Nothing, so the caller treats it like an unknown code.
        Dim strIdArticoloTrovato As String = Nothing
        Dim cmdRead As Common.DbCommand

        Try
            Dim cnConnessione As Common.DbConnection = SQLDatabase.getDefaultOpenConnection

            cmdRead = MyCastDB.NuovoCommand

            'prima di tutto cerco il codice articolo direttamente
            cmdRead.CommandText = "SELECT TOP(1) Articolo.IDArticolo FROM Articolo WHERE IDArticolo = @IDArticolo and  Stato='Visibile'"
            ' The parameter is added once and reused by the barcode query; only CommandText
            ' changes between the two calls.
            cmdRead.Parameters.Add(MyCastDB.NuovoParametro("@IDArticolo", MyCastDB.tipiDati.Testo, 50))
            cmdRead.Parameters("@IDArticolo").Value = strIdArticolo
            cmdRead.Connection = cnConnessione
            strIdArticoloTrovato = cmdRead.ExecuteScalar
            If strIdArticoloTrovato Is Nothing Then
                ' Runs only when no article has this exact code, so a string that is both a code
                ' and another article's barcode resolves to the code.
                cmdRead.CommandText = "SELECT TOP(1) Articolo.IDArticolo FROM Barcode INNER JOIN Articolo ON Barcode.IdArticolo = Articolo.IdArticolo WHERE Barcode.Barcode = @IDArticolo and Articolo.Stato='Visibile' ORDER BY Barcode.Datains DESC"
                strIdArticoloTrovato = cmdRead.ExecuteScalar
            End If

        Catch ex As Exception
            strIdArticoloTrovato = Nothing
            MyLog.SystemError("CaricaGrigliaFile", "Errore in getIdArticolo", ex)
        End Try
        Return strIdArticoloTrovato
    End Function

    Public Sub ApriFileInLettura()
        ' Closes whatever nfile refers to before a new number is allocated, so repeated opens do
        ' not pile up open file numbers.
        ChiudiFile()
        Try
            nfile = FreeFile()
            ' LockWrite lets other processes read the file but not write to it while the import
            ' runs.
            FileOpen(nfile, strFileName, OpenMode.Input, OpenAccess.Read, OpenShare.LockWrite)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub ApriFileInScrittuta()
        ChiudiFile()
        Try
            nfile = FreeFile()
            ' Output mode creates or empties the file, and LockReadWrite blocks all other access
            ' to it.
            FileOpen(nfile, strFileName, OpenMode.Output, OpenAccess.Write, OpenShare.LockReadWrite)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub ChiudiFile()
        Try
            ' Errors from FileClose are discarded, so this can be called whether or not a file is
            ' open.
            FileClose(nfile)
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Questo metodo gestisce il trasferimento della dei barcode di una griglia in un file, con quantità
    ''' </summary>
    ''' <param name="grdGriglia">La Griglia selezionata</param>
    ''' <param name="clmAzione">Colonna Azione </param>
    ''' <remarks></remarks>
    Public Sub AvviaProceduraExport(ByRef grdGriglia As Janus.Windows.GridEX.GridEX, ByRef clmAzione As Janus.Windows.GridEX.GridEXColumn)
        Dim strTipoAzione As String = Nothing
        Dim elencoTipoAzione As New ElementiPerAzione
        Dim elementAzione As ElementiPerAzione.ElementoPerAzione
        Dim grdRiga As Janus.Windows.GridEX.GridEXRow
        Dim clmIDArticolo As Janus.Windows.GridEX.GridEXColumn
        Dim clmQt As Janus.Windows.GridEX.GridEXColumn
        Dim clmImporto As Janus.Windows.GridEX.GridEXColumn = Nothing
        Dim dbQt As Decimal, dbImporto As Decimal
        dbQt = Nothing
        dbImporto = Nothing
        Try
            clmIDArticolo = grdGriglia.RootTable.Columns("IDArticolo")
            clmQt = grdGriglia.RootTable.Columns("Quantita")
            ' Importo is optional, unlike these two columns: when it is absent, lines are written
            ' without a price.
            If clmIDArticolo Is Nothing Or clmQt Is Nothing Then
                Throw New Exception("Errore: la griglia non ha la colonna IDArticolo e/o la colonna Quantita")
            End If
            Try
                clmImporto = grdGriglia.RootTable.Columns("Importo")
            Catch ex As Exception
                'non è necessario che il campo importo sia presente.
            End Try
            For Each grdRiga In grdGriglia.GetRows

                ' Each row is added under the empty action string. For example, A1 with Quantita 4
                ' and Importo -20 gives "A1;4;5", because the absolute value of -20/4 is 5. When
                ' the quantity is 0 or there is no Importo column, the line is "A1;0", which also
                ' avoids dividing by zero.
                elencoTipoAzione.aggiungiElemento(CStr(grdRiga.Cells(clmIDArticolo).Value) & ";" & CDec(grdRiga.Cells(clmQt).Value) & CStr(If(clmImporto Is Nothing OrElse CDec(grdRiga.Cells(clmQt).Value) = 0, "", ";" & Math.Abs(CDec(grdRiga.Cells(clmImporto).Value) / CDec(grdRiga.Cells(clmQt).Value)))), "")
            Next
            ' Because every row shares the empty action, Elenchi holds at most one element. Append
            ' is False, so existing content is replaced, and an empty grid still leaves an empty
            ' file. Encoding.Default is the system's ANSI code page.
            If elencoTipoAzione.Elenchi.Count > 0 Then
                For Each elementAzione In elencoTipoAzione.Elenchi
                    My.Computer.FileSystem.WriteAllText(strFileName, elementAzione.strFile.ToString(), False, System.Text.Encoding.Default)
                Next
            Else
                My.Computer.FileSystem.WriteAllText(strFileName, "", False, System.Text.Encoding.Default)
            End If

        Catch ex As Exception
            Throw New Exception("Errore: il file contiene stringhe non corrette.", ex)
        End Try

    End Sub



#Region "Sottoclassi"
    ''' <summary>
    ''' Collects text lines per action string, with each group keeping its own StringBuilder.
    ''' </summary>
    Private Class ElementiPerAzione
        Public Elenchi As List(Of ElementoPerAzione)
        Public Sub New()
            Elenchi = New List(Of ElementoPerAzione)
        End Sub

        Public Sub aggiungiElemento(ByVal strStringa As String, ByVal strAzione As String)
            Dim blnInserito As Boolean = False

            ' The line is appended, with a newline, to every group whose action matches; a new
            ' group is created only when none matches.
            For Each elementoCorrente As ElementoPerAzione In Elenchi
                If elementoCorrente.strTipoAzione = strAzione Then
                    elementoCorrente.strFile.Append(strStringa)
                    elementoCorrente.strFile.AppendLine()
                    blnInserito = True
                End If
            Next
            If Not blnInserito Then
                Dim nuovoElemento As New ElementoPerAzione(strAzione)
                nuovoElemento.strFile.Append(strStringa)
                nuovoElemento.strFile.AppendLine()
                Elenchi.Add(nuovoElemento)
            End If


        End Sub

        ''' <summary>
        ''' One action key together with the text accumulated for it.
        ''' </summary>
        Public Class ElementoPerAzione
            Public strTipoAzione As String
            Public strFile As Text.StringBuilder

            Public Sub New(ByVal tipoAzione As String)
                strTipoAzione = tipoAzione
                strFile = New Text.StringBuilder
            End Sub
        End Class
    End Class

#End Region

#End Region

End Class
