' Imports shops, articles, barcodes and stock from an older database into the current managers,
' row by row. The constructor builds a SQL Server OLE DB connection string from server, instance,
' database and credentials. Shops are an exception: they are read from a Jet file whose path is
' the database argument. The article import calls the barcode import once its own loop finishes,
' and stock movements need the articles to exist first, because each stock row is matched to a
' visible article. Every loop reports a running count to an optional label and yields to the UI
' message loop between rows.
Option Explicit On

Imports System.Data.Common

Namespace Manager

    Public Class ImportaDatiVecchiManagerCSTV

        ''' <summary>
        ''' Optional progress label passed by the caller; outputLog writes to it only when
        ''' blnPubblica is True.
        ''' </summary>
        Private lblLog As Label

        ''' <summary>
        ''' True only when a label was supplied to the constructor, so outputLog never touches a
        ''' Nothing label.
        ''' </summary>
        Private blnPubblica As Boolean

        ''' <summary>
        ''' Key under which every import error is sent to the system error log.
        ''' </summary>
        Private Const strChiave_Log As String = "ImportaDatiCSTV"
        Private strServer As String
        Private strDatabase As String
        Private strPassword As String
        Private strUserName As String
        Private strIstanza As String
        ''' <summary>
        ''' Shared article manager created once in the constructor and used by the article import to
        ''' save new articles.
        ''' </summary>
        Private artMng As ArticoliManager
        Private strConnString As String

        Public Sub New(ByVal appServer As String, ByVal appIstanza As String, ByVal appDatabase As String, ByVal username As String, ByVal password As String, Optional ByRef strLog As Label = Nothing)

            strServer = appServer
            strDatabase = appDatabase
            strIstanza = appIstanza
            strPassword = password
            strUserName = username

            ' Data Source is built as server\instance, so with server "SRV" and instance "SQL1" it
            ' becomes "SRV\SQL1". The same string serves the article, barcode and stock imports.
            strConnString = "Provider=SQLOLEDB.1;Persist Security Info=True;User ID=" + username + ";password=" + password + ";Initial Catalog=" + appDatabase + ";Data Source=" + appServer + "\" + appIstanza

            lblLog = strLog
            If lblLog Is Nothing = True Then
                blnPubblica = False
            Else
                blnPubblica = True
            End If

            ' Created last, after the connection details, with the article handling type taken
            ' from the configuration.
            artMng = New ArticoliManager(CFGManager.TipoGestioneArticolo)

        End Sub

        ''' <summary>
        ''' Reads one row per article, size and colour from the old tables, builds an Articolo from
        ''' it and saves it only when no existing article was found. After the loop it runs the
        ''' barcode import. Returns True when the loop finishes and False on any exception, in which
        ''' case the barcode import is not run.
        ''' </summary>
        Public Function ImportaArticoliVecchi() As Boolean

            Dim artNew As ArticoliManager.Articolo

            'Vari elementi per la NUOVA creazione dell'articolo
            Dim strDescrizione As String
            Dim strGruppo As String
            Dim strSesso As String
            Dim strLinea As String
            Dim strTipo As String
            Dim strContinuativo As String
            Dim strFamiglia As String
            Dim strFascia As String
            Dim strEAN As String
            Dim bCode As ArticoliManager.BarcodeManager.Barcode
            Dim strArticolo As String
            Dim strTaglia As String
            Dim strColore As String
            Dim strStagione As String
            Dim strAnno As String
            Dim strMarchio As String
            Dim strPromo As String
            Dim dblPrezzoPromo As Decimal
            Dim dblScontoPromo As Decimal
            Dim dblSconto1 As Decimal
            Dim dblSconto2 As Decimal
            Dim dblSconto3 As Decimal
            Dim intStato As Integer
            Dim intTipo As Integer
            Dim dblCosto As Decimal
            Dim dblPrezzo As Decimal
            Dim strCollezione As String
            Dim strIVA As String
            Dim intOrigine As ArticoliManager.Articolo.CodiceTipoOrigineArticolo?
            Dim sqlConn As DbConnection = Nothing
            Dim sqlCmd As DbCommand
            Dim sqlRead As DbDataReader = Nothing
            Dim strCMD As String
            Dim lngCount As Long


            Try

                ' The LEFT JOIN keeps articles that have no barcode, with EAN then null. GROUP BY
                ' over all article columns plus MAX(BarCode) collapses several barcodes for the
                ' same article, size and colour into one row carrying the highest one. Rows with
                ' an empty Articolo code are skipped.
                strCMD = "SELECT     PRIRIMEX_Articoli.Articolo, PRIRIMEX_Articoli.CSTArticolo, PRIRIMEX_Articoli.Taglia, PRIRIMEX_Articoli.Colore, PRIRIMEX_Articoli.Descrizione, " _
                         & "PRIRIMEX_Articoli.Gruppo, PRIRIMEX_Articoli.Famiglia, PRIRIMEX_Articoli.Reparto, PRIRIMEX_Articoli.Sesso, PRIRIMEX_Articoli.Marchio, PRIRIMEX_Articoli.Stagione, " _
                         & "PRIRIMEX_Articoli.Anno, PRIRIMEX_Articoli.Fascia, PRIRIMEX_Articoli.Merceologia, PRIRIMEX_Articoli.Linea, PRIRIMEX_Articoli.Continuativo, " _
                         & "PRIRIMEX_Articoli.Prezzo, PRIRIMEX_Articoli.Costo, MAX(PRIRIMEX_Barcode.BarCode) AS EAN  " _
                         & "FROM PRIRIMEX_Articoli LEFT OUTER JOIN " _
                         & "PRIRIMEX_Barcode ON PRIRIMEX_Articoli.Articolo = PRIRIMEX_Barcode.Articolo AND PRIRIMEX_Articoli.Colore = PRIRIMEX_Barcode.Colore AND " _
                         & " PRIRIMEX_Articoli.Taglia = PRIRIMEX_Barcode.Taglia  " _
                         & "where PRIRIMEX_Articoli.Articolo<>'' " _
                         & "GROUP BY PRIRIMEX_Articoli.Articolo, PRIRIMEX_Articoli.CSTArticolo, PRIRIMEX_Articoli.Taglia, PRIRIMEX_Articoli.Colore, PRIRIMEX_Articoli.Descrizione, " _
                         & "PRIRIMEX_Articoli.Gruppo,  PRIRIMEX_Articoli.Famiglia, PRIRIMEX_Articoli.Reparto, PRIRIMEX_Articoli.Sesso, PRIRIMEX_Articoli.Marchio, PRIRIMEX_Articoli.Stagione, " _
                         & "PRIRIMEX_Articoli.Anno, PRIRIMEX_Articoli.Fascia,  PRIRIMEX_Articoli.Merceologia, PRIRIMEX_Articoli.Linea, PRIRIMEX_Articoli.Continuativo, " _
                         & "PRIRIMEX_Articoli.Prezzo, PRIRIMEX_Articoli.Costo "

                sqlCmd = New OleDb.OleDbCommand(strCMD)
                sqlConn = New OleDb.OleDbConnection(strConnString)
                sqlConn.Open()

                sqlCmd.Connection = sqlConn
                sqlRead = sqlCmd.ExecuteReader()
                lngCount = 0
                ' Any exception inside the loop ends the whole import at that row. Articles saved
                ' before it stay saved.
                While sqlRead.Read = True

                    strFamiglia = cStrNoNull(sqlRead("Famiglia"))
                    ' The family code is cut to its first two characters, so "ABCD" becomes "AB";
                    ' shorter values pass unchanged.
                    If strFamiglia.Length() > 2 Then
                        strFamiglia = strFamiglia.Substring(0, 2)
                    End If

                    ' A null EAN from the outer join becomes "" through cStrNoNull, so a barcode
                    ' object is still built for articles without barcodes.
                    strEAN = cStrNoNull(sqlRead("EAN"))
                    bCode = New ArticoliManager.BarcodeManager.Barcode(strEAN)

                    strArticolo = cStrNoNull(sqlRead("Articolo"))
                    strTaglia = cStrNoNull(sqlRead("Taglia"))
                    strColore = cStrNoNull(sqlRead("Colore"))
                    strDescrizione = cStrNoNull(sqlRead("Descrizione"))
                    strGruppo = cStrNoNull(sqlRead("Gruppo"))
                    strFamiglia = strFamiglia
                    strSesso = cStrNoNull(sqlRead("Sesso"))
                    strLinea = cStrNoNull(sqlRead("Linea"))
                    strTipo = ""
                    strContinuativo = cStrNoNull(sqlRead("Continuativo"))
                    strFascia = cStrNoNull(sqlRead("Fascia"))
                    strPromo = ""
                    ' Costo and Prezzo are converted directly, not through cStrNoNull. A null
                    ' value here throws, and the whole import returns False.
                    dblCosto = sqlRead("Costo")
                    dblPrezzo = sqlRead("Prezzo")
                    intStato = ArticoliManager.Articolo.StatoArticolo.Visibile
                    intTipo = ArticoliManager.Articolo.TipoArticolo.Intero
                    strAnno = cStrNoNull(sqlRead("Anno"))
                    strStagione = ""
                    strStagione = cStrNoNull(sqlRead("Stagione"))
                    strMarchio = cStrNoNull(sqlRead("Marchio"))
                    strCollezione = ""
                    dblPrezzoPromo = 0
                    dblScontoPromo = 0
                    dblSconto1 = 0
                    dblSconto2 = 0
                    dblSconto3 = 0
                    strIVA = cStrNoNull(sqlRead("Stagione"))
                    ' blnControllaEsiste:=True asks the constructor to look up the article. The
                    ' empty IdArticolo check below is what this code uses to decide that the
                    ' article is new.
                    artNew = New ArticoliManager.Articolo(bCode, strArticolo, strTaglia, strColore, strDescrizione, strGruppo, strFamiglia, strSesso, strLinea, strTipo,
                                                    strContinuativo, strFascia, strPromo, "", "",
                                                    dblCosto, dblPrezzo, intStato, intTipo, strAnno, "", strStagione, strMarchio, strCollezione,
                                                    dblPrezzoPromo, dblScontoPromo, dblSconto1, dblSconto2, dblSconto3, strIVA, "", Now(), CFGManager.IVA, Nothing, intOrigine, ArticoliManager.Articolo.TipoModifica.Altro, blnControllaEsiste:=True, blnStampaInStagione:=0)

                    ' Existing articles are skipped rather than updated, so running the import
                    ' again does not create duplicates through this call.
                    If artNew.IdArticolo = "" Then
                        artMng.Nuovo(artNew, True, False)
                    End If
                    ' The counter grows for every row read, including rows that were skipped
                    ' because the article already exists.
                    lngCount = lngCount + 1

                    outputLog("Articoli importati: " & lngCount)
                    ' Lets the form repaint the label and stay responsive during a long import on
                    ' the UI thread.
                    System.Windows.Forms.Application.DoEvents()
                End While

                ' Its Boolean result is ignored, so this function returns True even when the
                ' barcode import failed.
                Call ImportaBarcodeVecchi()
                ImportaArticoliVecchi = True

            Catch ex As Exception
                fendalia.common.MyLog.SystemError(strChiave_Log, "Errore nella creazione degli articoli vecchi", ex)
                ImportaArticoliVecchi = False
            Finally
                Try
                    ' sqlRead is still Nothing if the failure came before ExecuteReader. The empty
                    ' Catch absorbs the resulting exception so the connection below still gets
                    ' closed.
                    sqlRead.Close()
                Catch ex As Exception

                End Try
                Try
                    sqlConn.Close()
                Catch ex As Exception

                End Try
            End Try


        End Function

        ''' <summary>
        ''' Copies every row of the old barcode table into the barcode manager. Returns True when
        ''' all rows were read and False on an exception, which stops at that row.
        ''' </summary>
        Public Function ImportaBarcodeVecchi() As Boolean
            Dim sqlConn As DbConnection = Nothing
            Dim sqlCmd As DbCommand
            Dim sqlRead As DbDataReader = Nothing
            Dim strCMD As String
            Dim bManager As ArticoliManager.BarcodeManager
            Dim lngCount As Long

            bManager = New ArticoliManager.BarcodeManager()
            Try


                strCMD = "SELECT Articolo, Taglia, Colore, BarCode FROM PRIRIMEX_Barcode "
                sqlCmd = New OleDb.OleDbCommand(strCMD)
                sqlConn = New OleDb.OleDbConnection(strConnString)
                sqlConn.Open()
                sqlCmd.Connection = sqlConn
                sqlRead = sqlCmd.ExecuteReader()

                lngCount = 0

                While sqlRead.Read = True

                    ' Only barcodes that NuovoBarcode reports as created are counted and shown.
                    ' The column is read as "Barcode" although the query selects "BarCode"; the
                    ' data reader's name lookup falls back to a case-insensitive match.
                    If bManager.NuovoBarcode(cStrNoNull(sqlRead("Articolo")), cStrNoNull(sqlRead("Taglia")), cStrNoNull(sqlRead("Colore")), cStrNoNull(sqlRead("Barcode"))) Then
                        lngCount = lngCount + 1

                        outputLog("Barcode importati: " & lngCount)
                        System.Windows.Forms.Application.DoEvents()
                    End If

                End While
                ImportaBarcodeVecchi = True

            Catch ex As Exception
                fendalia.common.MyLog.SystemError(strChiave_Log, "Errore nella creazione dei barcode vecchi", ex)
                ImportaBarcodeVecchi = False
            Finally
                Try
                    sqlRead.Close()
                Catch ex As Exception

                End Try
                Try
                    sqlConn.Close()
                Catch ex As Exception

                End Try
            End Try


        End Function


        ''' <summary>
        ''' Creates a placeholder client, then adds every shop from the old Jet database that does
        ''' not exist yet and links it to that client. Errors on single shops are shown to the user
        ''' and the loop goes on. Errors opening or reading the database end the import with False.
        ''' </summary>
        Public Function ImportaNegoziVecchi() As Boolean
            Dim sqlConn As DbConnection = Nothing
            Dim sqlCmd As DbCommand
            Dim sqlRead As DbDataReader = Nothing
            Dim intContCliente As Long
            Dim negMng As NegoziManager
            Dim clieNew As ClientiManager.Cliente
            Dim cliMng As ClientiManager

            Dim neg As NegoziManager.Negozio

            negMng = New NegoziManager
            cliMng = New ClientiManager()
            ' All imported shops get this one placeholder client's ID. It is created outside the
            ' Try, so a failure here reaches the caller instead of being logged.
            clieNew = New ClientiManager.Cliente("Cliente di importazione", "", "", "", "", "", "", "", "", "", "", "",
                                                 ClientiManager.TipoCliente.Cliente, "", "", "", "", "", "", "", "", "", "")

            'lo creo direttamente senza richieste
            cliMng.nuovo(clieNew)

            Try
                sqlCmd = New OleDb.OleDbCommand("SELECT * FROM Negozi")
                ' strDatabase is used here as the Jet file path, not the SQL catalog. With no
                ' password the connection sends a blank password; otherwise the Jet database
                ' password property is set.
                If strPassword = "" Then
                    sqlConn = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + strDatabase + ";User ID=admin;Password= ;")
                Else
                    sqlConn = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + strDatabase + ";User ID=admin;;Jet OLEDB:Database Password=" + strPassword + ";")
                End If

                sqlConn.Open()
                sqlCmd.Connection = sqlConn
                sqlRead = sqlCmd.ExecuteReader()

                intContCliente = 0
                While sqlRead.Read = True

                    Try
                        ' Shops already present are left unchanged; only missing codes are
                        ' created.
                        neg = negMng.leggiNegozio(cStrNoNull(sqlRead("Negozio")))
                        If neg Is Nothing Then
                            ' Only code, client, description, first address line and city come
                            ' from the old row. The rest are fixed defaults such as empty strings,
                            ' 1 and Date.MinValue.
                            neg = New NegoziManager.Negozio(cStrNoNull(sqlRead("Negozio")), clieNew.IDCliente, cStrNoNull(sqlRead("Descrizione")), cStrNoNull(sqlRead("Indirizzo1")),
                                                            cStrNoNull(sqlRead("Città")), "", "", "", "", "", "", "", 1, Date.MinValue, Date.MinValue, 1, 0,
                                                            Date.MinValue, Date.MinValue, Nothing, Date.MinValue, Date.MinValue)
                            negMng.nuovo(neg)
                        End If

                    Catch ex As Exception
                        ' A failing shop shows a message box, which waits for the user, and the
                        ' loop then continues with the next row.
                        frmMsgBox.MostraMessaggio("Errore nell'importazione dei negozi: " + ex.Message(), frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    End Try

                    ' Counts every row read, whether the shop was created, already existed or
                    ' failed.
                    intContCliente = intContCliente + 1
                    outputLog("Negozi importati: " & intContCliente)
                    System.Windows.Forms.Application.DoEvents()
                End While


                ImportaNegoziVecchi = True

            Catch ex As Exception
                fendalia.common.MyLog.SystemError(strChiave_Log, "Errore nella creazione degli negozi vecchi", ex)
                ImportaNegoziVecchi = False

            Finally
                Try
                    sqlRead.Close()
                Catch ex As Exception

                End Try
                Try
                    sqlConn.Close()
                Catch ex As Exception

                End Try
            End Try

        End Function

        ''' <summary>
        ''' Turns each stock row of the old database into a delivery-note movement for its shop,
        ''' with prices read from the matching article. Articles must already have been imported: a
        ''' row whose article is not visible stops the whole import. strAnno is passed to every
        ''' movement unchanged.
        ''' </summary>
        Public Function ImportaMovimentiVecchi(Optional ByVal strAnno As String = "08") As Boolean
            Dim sqlConn As DbConnection = Nothing
            Dim sqlCmd As DbCommand
            Dim sqlRead As DbDataReader = Nothing
            Dim strCMD As String
            Dim lngCont As Long
            Dim movMng As New MovimentiManager()
            Dim artNew As ArticoliManager.Articolo
            Dim intQta As Integer
            Dim tipoDoc As MovimentiManager.Movimento.TipoDocumentoEnum
            Dim dblPrezzo As Decimal
            Dim dblCosto As Decimal
            Dim strCollezione As String

            Try
                strCMD = "SELECT * FROM PRIRIMEX_Giacenza "
                sqlCmd = New OleDb.OleDbCommand(strCMD)
                sqlConn = New OleDb.OleDbConnection(strConnString)
                sqlConn.Open()
                sqlCmd.Connection = sqlConn
                sqlRead = sqlCmd.ExecuteReader()

                lngCont = 0

                While sqlRead.Read = True

                    ' The article is identified only by code, size and colour; the Esiste check
                    ' below decides whether it can take a movement.
                    artNew = New ArticoliManager.Articolo(cStrNoNull(sqlRead("Articolo")), cStrNoNull(sqlRead("Taglia")), cStrNoNull(sqlRead("Colore")), "", "")

                    If artNew.Esiste(ArticoliManager.Articolo.StatoArticolo.Visibile) Then

                        Try
                            ' Rows with zero quantity create no movement but are still counted
                            ' below.
                            If CInt(sqlRead("QtaAttuale")) <> 0 Then
                                intQta = sqlRead("QtaAttuale")
                                tipoDoc = MovimentiManager.Movimento.TipoDocumentoEnum.Bolla
                                dblPrezzo = artNew.Prezzo
                                dblCosto = artNew.Costo
                                strCollezione = artNew.Collezione


                                ' Price, cost and collection come from artNew after the existence
                                ' check, not from the stock row. The movement carries the shop
                                ' code from the stock row and the current time.
                                movMng.nuovo(New MovimentiManager.Movimento(cStrNoNull(sqlRead("CodiceNegozio")), artNew.IdArticolo, intQta, Now, tipoDoc,
                                                                            "0", dblPrezzo, dblCosto, 22, strCollezione, strAnno, 0, 1, 0, "", ""), MovimentiManager.TipoChiamante.Server)
                            End If

                        Catch ex As Exception
                            ' Wraps the error with the article key so the logged message shows
                            ' which row failed. Rethrowing ends the loop, and movements already
                            ' saved are kept.
                            Throw New Exception("Per l'articolo " + cStrNoNull(sqlRead("Articolo")) + " - " + cStrNoNull(sqlRead("Taglia")) + " - " + cStrNoNull(sqlRead("Colore")) + " non è stato possibile inserire i movimenti!", ex)
                        End Try
                    Else
                        ' A missing article also ends the import with False, so the remaining rows
                        ' are not processed until the article is imported and the import is run
                        ' again.
                        Throw New Exception("Articolo :" + cStrNoNull(sqlRead("Articolo")) + " - " + cStrNoNull(sqlRead("Taglia")) + " - " + cStrNoNull(sqlRead("Colore")) + " Inesistente, Ritentare con l'operazione")
                    End If


                    lngCont = lngCont + 1

                    outputLog("Movimenti importati: " & lngCont)
                    System.Windows.Forms.Application.DoEvents()

                End While
                ImportaMovimentiVecchi = True

            Catch ex As Exception
                fendalia.common.MyLog.SystemError(strChiave_Log, "Errore nella creazione dei Movimenti vecchi", ex)
                ImportaMovimentiVecchi = False
            Finally
                Try
                    sqlRead.Close()
                Catch ex As Exception

                End Try
                Try
                    sqlConn.Close()
                Catch ex As Exception

                End Try
            End Try

        End Function


        ''' <summary>
        ''' Converts a reader value to String by plain assignment. A DBNull value fails to convert
        ''' and is caught, giving "". Other values are converted, for example 12 gives "12".
        ''' </summary>
        Private Function cStrNoNull(ByRef objApp As Object, Optional ByVal strNull As String = "") As String
            Try
                cStrNoNull = objApp
            Catch ex As System.Exception
                Return ""
            End Try
        End Function

        ''' <summary>
        ''' Shows a progress message only when a label was given to the constructor; otherwise it
        ''' does nothing.
        ''' </summary>
        Private Sub outputLog(ByVal strLog As String)

            If blnPubblica Then
                lblLog.Text = strLog
            End If

        End Sub

    End Class

End Namespace
