' Copies articles, shops and stock movements from an older Access database, read through the Jet
' OLE DB provider, into the current system through ArticoliManager, NegoziManager, ClientiManager
' and MovimentiManager. Each import method opens its own connection, reads one table row by row,
' builds the new objects and writes progress to an optional label. Articles should be imported
' before movements, because the movement import stops with an error as soon as a row refers to an
' article that does not exist as visible. Each method reports success as True and logs any failure
' before returning False.
Imports DorvoRio.fendalia.common

Namespace Manager
    Public Class ImportaDatiVecchiManager
        ''' <summary>
        ''' Progress label supplied by the caller. It stays Nothing when no label is passed, and
        ''' blnPubblica then stops outputLog from writing to it.
        ''' </summary>
        Dim lblLog As Label
        Dim blnPubblica As Boolean
        Private Const strChiave_Log As String = "ImportaDatiVacchi"
        ''' <summary>
        ''' Path of the old Access file. It is joined straight into every connection string.
        ''' </summary>
        Dim strDatabase As String
        Dim strPassword As String

        Private artMng As ArticoliManager

        ''' <summary>
        ''' strLog is optional. Passing a label turns on progress output, and the article manager is
        ''' built once here and reused by ImportaArticoliVecchi.
        ''' </summary>
        Public Sub New(ByVal appDatabase As String, Optional ByVal appPassword As String = "", Optional ByRef strLog As Label = Nothing)
            strDatabase = appDatabase
            strPassword = appPassword
            lblLog = strLog
            If lblLog Is Nothing Then
                blnPubblica = False
            Else
                blnPubblica = True
            End If
            artMng = New ArticoliManager(CFGManager.TipoGestioneArticolo)
        End Sub

        ''' <summary>
        ''' Each row of the old articoli table becomes a new article stored with state Eliminato and
        ''' type Intero. EAN, code, size, colour and the descriptive fields are copied as text, and
        ''' Prezzo and PrezzoVend are cast to Decimal. Any error on any row aborts the whole loop,
        ''' and the method returns False.
        ''' </summary>
        Public Function ImportaArticoliVecchi() As Boolean
            Dim Articolo As ArticoliManager.Articolo

            Dim oleCmd As System.Data.Common.DbCommand
            Dim oleCnn As System.Data.Common.DbConnection = Nothing
            Dim dtrArticoli As System.Data.Common.DbDataReader = Nothing

            Try
                oleCmd = New System.Data.OleDb.OleDbCommand("SELECT * FROM articoli")
                ' An empty password gives a plain admin login. Otherwise the value is sent as the
                ' Jet database password.
                If strPassword = "" Then
                    oleCnn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strDatabase & ";User ID=admin;Password= ;")
                Else
                    oleCnn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strDatabase & ";User ID=admin;;Jet OLEDB:Database Password=" & strPassword & ";")
                End If

                oleCnn.Open()
                oleCmd.Connection = oleCnn

                dtrArticoli = oleCmd.ExecuteReader

                Dim lngTotale As Long = 0
                Dim lngImportati As Long = 0

                ' Application.DoEvents on each row lets the form repaint the progress label while
                ' the reader is still open.
                Do While dtrArticoli.Read
                    ' Null text columns become "" through cStrNoNull. A null Prezzo or PrezzoVend
                    ' makes CType throw, and that ends the import.
                    Articolo = New ArticoliManager.Articolo(New ArticoliManager.BarcodeManager.Barcode(cStrNoNull(dtrArticoli("EAN"), "")), cStrNoNull(dtrArticoli("Articolo"), ""), cStrNoNull(dtrArticoli("Taglia"), ""), cStrNoNull(dtrArticoli("Colore"), ""), cStrNoNull(dtrArticoli("DesArticolo"), ""), cStrNoNull(dtrArticoli("Gruppo"), ""), cStrNoNull(dtrArticoli("Famiglia"), ""), cStrNoNull(dtrArticoli("Sesso"), ""), cStrNoNull(dtrArticoli("Linea"), ""), cStrNoNull(dtrArticoli("TipolArticolo"), ""), cStrNoNull(dtrArticoli("Continuativo"), ""), cStrNoNull(dtrArticoli("Eta"), ""), cStrNoNull(dtrArticoli("Reparto"), ""), cStrNoNull(dtrArticoli("Tema"), ""), cStrNoNull(dtrArticoli("OccasioneUso"), ""), CType(dtrArticoli("Prezzo"), Decimal), CType(dtrArticoli("PrezzoVend"), Decimal), ArticoliManager.Articolo.StatoArticolo.Eliminato, ArticoliManager.Articolo.TipoArticolo.Intero, cStrNoNull(dtrArticoli("Anno"), ""), cStrNoNull(dtrArticoli("AzioneVendita"), ""), cStrNoNull(dtrArticoli("Collezione"), ""), cStrNoNull(dtrArticoli("Marchio"), ""), cStrNoNull(dtrArticoli("NumStag"), ""), 0, 0, 0, 0, 0, cStrNoNull(dtrArticoli("Stagione"), ""), "", Now, CFGManager.IVA, Nothing)
                    ' Only an article whose IdArticolo is still empty after construction is passed
                    ' to Nuovo and counted as imported, while every row read adds to the total.
                    ' For example, 10 rows with 3 already known give "7 di 10".
                    If Articolo.IdArticolo = "" Then
                        artMng.Nuovo(Articolo)
                        lngImportati += 1
                    End If
                    lngTotale += 1
                    outputLog("Articoli importati: " & lngImportati & " di " & lngTotale)
                    Application.DoEvents()
                Loop
                Return True
            Catch ex As Exception
                MyLog.SystemError(strChiave_Log, "Errore nella creazione degli articoli vecchi", ex)
                Return False
            Finally
                ' Each close has its own Try so that a reader or connection still Nothing after a
                ' failed open cannot stop the other close or hide the result already returned.
                Try
                    dtrArticoli.Close()
                Catch ex As Exception
                End Try

                Try
                    oleCnn.Close()
                Catch ex As Exception

                End Try

            End Try
        End Function
        ''' <summary>
        ''' Old shops are created only when leggiNegozio finds no shop with the same code. New shops
        ''' are linked to a placeholder client.
        ''' </summary>
        Public Function ImportaNegoziVecchi() As Boolean
            Dim Negozio As NegoziManager.Negozio

            Dim oleCmd As System.Data.Common.DbCommand
            Dim oleCnn As System.Data.Common.DbConnection = Nothing
            Dim dtrNegozi As System.Data.Common.DbDataReader = Nothing

            Dim mngNegozi As New NegoziManager
            Dim nClienteProvvisorioManager As New ClientiManager
            ' A new placeholder client named "Cliente di importazione" is stored on every call,
            ' before the database is even opened. Each new shop then receives its IDCliente.
            Dim nClienteProvvisorio As New ClientiManager.Cliente("Cliente di importazione", "", "", "", "", "", "", "", "", "", "", "", ClientiManager.TipoCliente.Cliente, "", "", "", "", "", "", "", "", "", "")
            nClienteProvvisorioManager.nuovo(nClienteProvvisorio)

            Try
                oleCmd = New System.Data.OleDb.OleDbCommand("SELECT * FROM Negozi")
                If strPassword = "" Then
                    oleCnn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strDatabase & ";User ID=admin;Password= ;")
                Else
                    oleCnn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strDatabase & ";User ID=admin;;Jet OLEDB:Database Password=" & strPassword & ";")
                End If

                oleCnn.Open()
                oleCmd.Connection = oleCnn

                dtrNegozi = oleCmd.ExecuteReader

                Dim lngImportati As Long = 0

                Do While dtrNegozi.Read

                    ' Errors for a single shop are shown to the user and the loop goes on. Only
                    ' errors outside this block, such as opening the file, make the method return
                    ' False.
                    Try
                        Negozio = mngNegozi.leggiNegozio(cStrNoNull(dtrNegozi("Negozio"), ""))
                        If Negozio Is Nothing Then
                            Negozio = New NegoziManager.Negozio(cStrNoNull(dtrNegozi("Negozio"), ""), nClienteProvvisorio.IDCliente, cStrNoNull(dtrNegozi("Descrizione"), ""), cStrNoNull(dtrNegozi("Indirizzo1"), ""), cStrNoNull(dtrNegozi("Città"), ""), "", "", "", "", "", "", "")
                            mngNegozi.nuovo(Negozio)
                        End If
                    Catch ex As Exception
                        frmMsgBox.MostraMessaggio("Errore nell'importazione dei negozi: " & ex.Message)
                    End Try

                    ' The counter goes up for every row read, including shops that already existed
                    ' or failed.
                    lngImportati += 1
                    outputLog("Negozi importati: " & lngImportati)
                    Application.DoEvents()
                Loop
                Return True
            Catch ex As Exception
                MyLog.SystemError(strChiave_Log, "Errore nella creazione degli negozi vecchi", ex)
                Return False
            Finally
                Try
                    dtrNegozi.Close()
                Catch ex As Exception
                End Try

                Try
                    oleCnn.Close()
                Catch ex As Exception

                End Try

            End Try
        End Function
        ''' <summary>
        ''' Each movement is matched to an existing visible article by code, size and colour. The
        ''' method then turns the old causal letter into a document type, a signed quantity, a unit
        ''' sale price and a unit cost, and stores the movement as coming from the server. The first
        ''' row whose article is missing or cannot be saved stops the whole import.
        ''' </summary>
        Public Function ImportaMovimentiVecchi() As Boolean
            Dim Movimento As MovimentiManager
            Dim Negozio As NegoziManager.Negozio
            Dim Articolo As ArticoliManager.Articolo

            Dim oleCmd As System.Data.Common.DbCommand
            Dim oleCnn As System.Data.Common.DbConnection = Nothing
            Dim dtrMovimenti As System.Data.Common.DbDataReader = Nothing

            Movimento = New MovimentiManager

            Try
                ' The LEFT JOIN keeps movements that have no matching old article. In that case
                ' iif/isnull set ArticoloCosto and ArticoloPrezzo to 0, and rows with Casuale 'M'
                ' are left out.
                oleCmd = New System.Data.OleDb.OleDbCommand("SELECT Movimenti.*, iif(isnull(Articoli.Prezzo),0,Articoli.Prezzo) as ArticoloCosto, iif(isnull(Articoli.PrezzoSugg),0,Articoli.PrezzoSugg) as ArticoloPrezzo FROM Movimenti LEFT JOIN Articoli ON Articoli.Articolo=Movimenti.Articolo AND Articoli.colore=Movimenti.colore AND Articoli.Taglia=Movimenti.Taglia WHERE Casuale<>'M'")
                If strPassword = "" Then
                    oleCnn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strDatabase & ";User ID=admin;Password= ;")
                Else
                    oleCnn = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strDatabase & ";User ID=admin;;Jet OLEDB:Database Password=" & strPassword & ";")
                End If

                oleCnn.Open()
                oleCmd.Connection = oleCnn

                dtrMovimenti = oleCmd.ExecuteReader

                Dim lngImportati As Long = 0

                Dim lngQta As Integer
                Dim sngPrezzoVenduto As Decimal
                Dim sngCosto As Decimal
                Dim tipoMovimento As MovimentiManager.Movimento.TipoDocumentoEnum
                Do While dtrMovimenti.Read
                    ' This article carries only code, size and colour. It serves as a lookup key
                    ' for Esiste, and its IdArticolo is then passed to the new movement.
                    Articolo = New ArticoliManager.Articolo(New ArticoliManager.BarcodeManager.Barcode(""), cStrNoNull(dtrMovimenti("Articolo"), ""), cStrNoNull(dtrMovimenti("Taglia"), ""), cStrNoNull(dtrMovimenti("Colore"), ""), "", "", "", "", "", "", "", "", "", "", "", 0, 0, ArticoliManager.Articolo.StatoArticolo.Visibile, ArticoliManager.Articolo.TipoArticolo.Intero, "", "", "", "", "", 0, 0, 0, 0, 0, "", "", Now, CFGManager.IVA, Nothing)
                    If Articolo.Esiste(ArticoliManager.Articolo.StatoArticolo.Visibile) Then
                        Try
                            ' Zero-quantity rows jump to prossimo before any division by Quantita
                            ' takes place. They are still counted as imported.
                            If CInt(dtrMovimenti("Quantita")) = 0 Then GoTo prossimo

                            ' The old Prezzo holds a row total, so each case divides it by the
                            ' quantity to get a unit value. For example, Prezzo 30 with Quantita 3
                            ' gives 10. "P" takes its sale price from the suggested price and its
                            ' cost from the row. C, S, V, R and O take the sale price from the row
                            ' and the cost from the article's Prezzo. S, V and O then negate the
                            ' quantity, so 3 becomes -3.
                            Select Case UCase(cStrNoNull(dtrMovimenti("Casuale"), ""))
                                Case "P"
                                    lngQta = CInt(dtrMovimenti("Quantita"))
                                    tipoMovimento = MovimentiManager.Movimento.TipoDocumentoEnum.PackingList
                                    sngPrezzoVenduto = dtrMovimenti("ArticoloPrezzo")
                                    sngCosto = CDec(dtrMovimenti("Prezzo")) / lngQta
                                Case "C"
                                    lngQta = CInt(dtrMovimenti("Quantita"))
                                    tipoMovimento = MovimentiManager.Movimento.TipoDocumentoEnum.Bolla
                                    sngPrezzoVenduto = CDec(dtrMovimenti("Prezzo")) / lngQta
                                    sngCosto = dtrMovimenti("ArticoloCosto")
                                Case "S"
                                    lngQta = CInt(dtrMovimenti("Quantita"))
                                    tipoMovimento = MovimentiManager.Movimento.TipoDocumentoEnum.Bolla
                                    sngPrezzoVenduto = CDec(dtrMovimenti("Prezzo")) / lngQta
                                    sngCosto = dtrMovimenti("ArticoloCosto")
                                    lngQta = lngQta * -1
                                ' 'M' rows never reach this point, because the query already
                                ' filters them out.
                                Case "M"
                                Case "V"
                                    lngQta = CInt(dtrMovimenti("Quantita"))
                                    tipoMovimento = MovimentiManager.Movimento.TipoDocumentoEnum.Scontrino
                                    sngPrezzoVenduto = CDec(dtrMovimenti("Prezzo")) / lngQta
                                    sngCosto = dtrMovimenti("ArticoloCosto")
                                    lngQta = lngQta * -1
                                Case "R"
                                    lngQta = CInt(dtrMovimenti("Quantita"))
                                    tipoMovimento = MovimentiManager.Movimento.TipoDocumentoEnum.Scontrino
                                    sngPrezzoVenduto = CDec(dtrMovimenti("Prezzo")) / lngQta
                                    sngCosto = dtrMovimenti("ArticoloCosto")
                                Case "O"
                                    lngQta = CInt(dtrMovimenti("Quantita"))
                                    tipoMovimento = MovimentiManager.Movimento.TipoDocumentoEnum.Scontrino
                                    sngPrezzoVenduto = CDec(dtrMovimenti("Prezzo")) / lngQta
                                    sngCosto = dtrMovimenti("ArticoloCosto")
                                    lngQta = lngQta * -1
                            End Select

                            Dim strEffettivaAzioneVendita As String = cStrNoNull(dtrMovimenti("AzioneVendita"), "")
                            Dim strCodAzione As String = ""
                            Dim strCodicePromo As String = ""
                            ' The split depends on the AzioneVendita length minus one. Length 1 or
                            ' 2 gives action "00" with the whole text as promo code. Length 5
                            ' gives "0" plus character 2 as action and character 3 as promo. Any
                            ' other length gives the first two characters as action and the third
                            ' as promo, so "12A" yields "12" and "A". An empty string yields ""
                            ' for both.
                            Select Case Len(strEffettivaAzioneVendita) - 1
                                Case 0, 1
                                    strCodAzione = "00"
                                    strCodicePromo = strEffettivaAzioneVendita

                                Case 4
                                    strCodAzione = "0" & Mid(strEffettivaAzioneVendita, 2, 1)
                                    strCodicePromo = Mid(strEffettivaAzioneVendita, 3, 1)
                                Case Else
                                    strCodAzione = Mid(strEffettivaAzioneVendita, 1, 2)
                                    strCodicePromo = Mid(strEffettivaAzioneVendita, 3, 1)
                            End Select

                            ' Data is passed as the raw reader value, and the remaining constants
                            ' are sent unchanged for every imported movement.
                            Movimento.nuovo(New MovimentiManager.Movimento(cStrNoNull(dtrMovimenti("Negozio"), ""), Articolo.IdArticolo, lngQta, dtrMovimenti("Data"), tipoMovimento, "0", sngPrezzoVenduto, sngCosto, 22, strCodicePromo, strCodAzione, 0, 1D, 0), MovimentiManager.TipoChiamante.Server)
                        Catch ex As Exception
                            ' The original error is wrapped with the article code, size and
                            ' colour. The outer Catch then logs it and returns False.
                            Throw New Exception("Per l'articolo " & cStrNoNull(dtrMovimenti("Articolo"), "") & " - " & cStrNoNull(dtrMovimenti("Taglia"), "") & " - " & cStrNoNull(dtrMovimenti("Colore"), "") & " non è stato possibile inserire i movimenti!", ex)
                        End Try
                    Else
                        ' A missing article also ends the import, so articles have to be imported
                        ' before running this method again.
                        Throw New Exception("Articolo :" & cStrNoNull(dtrMovimenti("Articolo"), "") & " - " & cStrNoNull(dtrMovimenti("Taglia"), "") & " - " & cStrNoNull(dtrMovimenti("Colore"), "") & " Inesistente, Ritentare con l'operazione")
                    End If

prossimo:
                    lngImportati += 1
                    outputLog("Movimenti importati: " & lngImportati)
                    Application.DoEvents()
                Loop
                Return True
            Catch ex As Exception
                MyLog.SystemError(strChiave_Log, "Errore nella creazione dei Movimenti vecchi", ex)
                Return False
            Finally
                Try
                    dtrMovimenti.Close()
                Catch ex As Exception
                End Try

                Try
                    oleCnn.Close()
                Catch ex As Exception

                End Try

            End Try
        End Function
        ''' <summary>
        ''' CStr throws on DBNull, so null columns come back as "". Any other value that cannot be
        ''' converted also comes back as "".
        ''' </summary>
        Private Function cStrNoNull(ByRef objApp As Object, Optional ByVal strNull As String = "") As String
            Try
                Return CStr(objApp)
            Catch ex As Exception
                Return ""
            End Try
        End Function
        ''' <summary>
        ''' This is the only writer to the progress label. It does nothing when no label was given
        ''' to the constructor.
        ''' </summary>
        Private Sub outputLog(ByVal strLog As String)
            If blnPubblica Then
                lblLog.Text = strLog
            End If
        End Sub
    End Class
End Namespace
