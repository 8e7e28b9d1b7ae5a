' Exports the price-list header and detail tables to XML files on a server install, and loads
' synced DataTables of clients, shops, kits, touch categories, styles, buttons and operators into
' the local managers. Both export methods run only when the configured mode is "SERVER": they fill
' a DataTable through a command bound to a new connection inside a transaction scope, write it
' with its schema to a random temp file, copy it into the export folder and record the path in
' lstExpFiles. DT, DA, tmpFileName and the folder values live outside the methods and are
' overwritten by each call, so two exports must not run at the same time. Each import inserts row
' by row, raises OperazioneInCorso after every row and raises OperazioneCompletata in its Finally,
' on success and on failure alike.
Imports System.Data.Common
Imports Cliente = DorvoRio.Manager.ClientiManager.Cliente


Namespace Manager

    Partial Public Class SyncManager
#Region "Dichiarazioni"

#Region "Variabili Command SQL"
#End Region

#End Region

#Region "Methods"

#Region "Export"
        ''' <summary>
        ''' Writes the price-list headers to ListiniPrezziT.xml in the export folder, either all
        ''' rows or only the recent ones when SoloUltimiModificati is True; on a client install it
        ''' does nothing.
        ''' </summary>
        Private Sub expListiniPrezziT(ByVal Negozio As NegoziManager.Negozio, Optional ByVal SoloUltimiModificati As Boolean = False)
            If CFGManager.Modalita.ToUpper = "SERVER" Then
                ' tScope.Complete is reached only if every step succeeds; if anything throws, the
                ' scope is disposed without it and the ambient transaction is not committed.
                Using tScope As New Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, fendalia.common.SQLDatabase.objTO)
                    Try
                        Using conn As DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection

                            ' GetRandomFileName returns a bare name with no folder, so it is
                            ' joined to tmpDir and only serves as a scratch file before the final
                            ' copy.
                            tmpFileName = IO.Path.GetRandomFileName
                            ' CreateDirectory does nothing if the folder already exists, so
                            ' repeated exports in one run can share it.
                            IO.Directory.CreateDirectory(tmpDir & tmpDirName)

                            DT = New DataTable("ListiniPrezziT")

                            If SoloUltimiModificati Then
                                ' DateSerial accepts a negative day and rolls back into the
                                ' previous month: on day 3 with GiorniDiSincronizzazione = 5 the
                                ' day becomes -2, which is the third-last day of the previous
                                ' month.
                                Dim DataRichiesta As Date = DateSerial(Now.Year, Now.Month, Now.Day - CFGManager.GiorniDiSincronizzazione)

                                ' When the shop has a recorded receive date, that date replaces
                                ' the window above; .Date cuts it to midnight, so the whole of
                                ' that day is included in the value passed.
                                If (Not Negozio.dataRicezioneDaServer Is Nothing AndAlso Negozio.dataRicezioneDaServer.Value > Date.MinValue) Then
                                    DataRichiesta = Negozio.dataRicezioneDaServer.Value.Date
                                End If

                                ' The command object is reused across calls, so its connection and
                                ' parameter are reset here every time before the adapter is built
                                ' on it.
                                cmdUltimiListiniPrezziTPerClient.Connection = conn
                                cmdUltimiListiniPrezziTPerClient.Parameters("@DataRichiesta").Value = DataRichiesta
                                DA = DorvoRio.MyCastDB.NuovoDataAdapter(cmdUltimiListiniPrezziTPerClient)
                            Else
                                cmdListiniPrezziTPerClient.Connection = conn
                                DA = DorvoRio.MyCastDB.NuovoDataAdapter(cmdListiniPrezziTPerClient)
                            End If

                            DA.Fill(DT)
                            ' WriteSchema puts the column definitions in the file, so the reader
                            ' can rebuild the table with its types; the table name becomes the XML
                            ' element name.
                            DT.WriteXml(tmpDir & tmpFileName, XmlWriteMode.WriteSchema, False)

                            ' File.Copy without the overwrite flag throws if ListiniPrezziT.xml is
                            ' already in the folder, so the export folder has to be fresh for each
                            ' export run.
                            IO.File.Copy(tmpDir & tmpFileName, tmpDir & tmpDirName & "\ListiniPrezziT.xml")
                            Threading.Thread.Sleep(50)
                            IO.File.Delete(tmpDir & tmpFileName)
                            Threading.Thread.Sleep(50)
                            ' Only the final path is recorded, since the temp file was deleted
                            ' just above.
                            lstExpFiles.Add(tmpDir & tmpDirName & "\ListiniPrezziT.xml")
                        End Using
                        tScope.Complete()
                    Catch ex As Exception
                        Throw ex
                    End Try
                End Using
            End If
        End Sub
        ''' <summary>
        ''' Same steps as expListiniPrezziT, applied to the price-list detail rows and written to
        ''' ListiniPrezziD.xml.
        ''' </summary>
        Private Sub expListiniPrezziD(ByVal Negozio As NegoziManager.Negozio, Optional ByVal SoloUltimiModificati As Boolean = False)
            If CFGManager.Modalita.ToUpper = "SERVER" Then
                Using tScope As New Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, fendalia.common.SQLDatabase.objTO)
                    Try
                        Using conn As DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection

                            tmpFileName = IO.Path.GetRandomFileName
                            IO.Directory.CreateDirectory(tmpDir & tmpDirName)

                            DT = New DataTable("ListiniPrezziD")

                            If SoloUltimiModificati Then
                                ' Same rolled-back window as in the header export; a negative day
                                ' moves into the previous month.
                                Dim DataRichiesta As Date = DateSerial(Now.Year, Now.Month, Now.Day - CFGManager.GiorniDiSincronizzazione)

                                If Not Negozio.dataRicezioneDaServer Is Nothing AndAlso Negozio.dataRicezioneDaServer.Value > Date.MinValue Then
                                    DataRichiesta = Negozio.dataRicezioneDaServer.Value.Date
                                End If

                                cmdUltimiListiniPrezziDPerClient.Connection = conn
                                cmdUltimiListiniPrezziDPerClient.Parameters("@DataRichiesta").Value = DataRichiesta
                                DA = DorvoRio.MyCastDB.NuovoDataAdapter(cmdUltimiListiniPrezziDPerClient)
                            Else
                                cmdListiniPrezziDPerClient.Connection = conn
                                DA = DorvoRio.MyCastDB.NuovoDataAdapter(cmdListiniPrezziDPerClient)
                            End If

                            DA.Fill(DT)
                            DT.WriteXml(tmpDir & tmpFileName, XmlWriteMode.WriteSchema, False)

                            ' Throws if ListiniPrezziD.xml is already in the export folder, as the
                            ' copy does not overwrite.
                            IO.File.Copy(tmpDir & tmpFileName, tmpDir & tmpDirName & "\ListiniPrezziD.xml")
                            Threading.Thread.Sleep(50)
                            IO.File.Delete(tmpDir & tmpFileName)
                            Threading.Thread.Sleep(50)
                            lstExpFiles.Add(tmpDir & tmpDirName & "\ListiniPrezziD.xml")
                        End Using
                        tScope.Complete()
                    Catch ex As Exception
                        Throw ex
                    End Try
                End Using
            End If
        End Sub



#End Region

#Region "Import"


        ''' <summary>
        ''' Rebuilds the local client and supplier list from the table: each row is inserted, and
        ''' afterwards every local client or supplier whose ID was not in the table is deleted.
        ''' </summary>
        Public Sub importaDTPossessoriNegozi(ByVal DT As DataTable)
            Try
                Dim clMan As New ClientiManager
                Dim lstId As New List(Of Long)
                Dim i As Integer
                For Each row As DataRow In DT.Rows


                    ' PIva, CodiceFiscale, Iva and Pagamento become Nothing when null, while the
                    ' other text columns go through DBNull2STR; IDCliente and RagioneSociale are
                    ' passed as they are.
                    Dim cl As New Cliente(row("IDCliente"), _
                                          row("RagioneSociale"), _
                                          IIf(row.IsNull("PIva"), Nothing, row("PIva")), _
                                          IIf(row.IsNull("CodiceFiscale"), Nothing, row("CodiceFiscale")), _
                                          DBNull2STR(row("Indirizzo")), _
                                          DBNull2STR(row("Citta")), _
                                          DBNull2STR(row("Provincia")), _
                                          DBNull2STR(row("CAP")), _
                                          DBNull2STR(row("Paese")), _
                                          DBNull2STR(row("Telefono")), _
                                          DBNull2STR(row("Fax")), _
                                          DBNull2STR(row("EMail")), _
                                          DBNull2STR(row("Codice")), _
                                          ClientiManager.StringToTipoCliente(DBNull2STR(row("Tipo"))), _
                                          DBNull2STR(row("IndirizzoDestMerce")), _
                                          DBNull2STR(row("CittaDestMerce")), _
                                          DBNull2STR(row("ProvinciadestMerce")), _
                                          DBNull2STR(row("CAPDestMerce")), _
                                          DBNull2STR(row("PaeseDestMerce")), _
                                          IIf(row.IsNull("Iva"), Nothing, row("Iva")), _
                                          IIf(row.IsNull("Pagamento"), Nothing, row("Pagamento")), _
                                          DBNull2STR(row("CapitaleSociale")), _
                                          DBNull2STR(row("IscrizioneRegistro")), _
                                          DBNull2STR(row("Note")), DBNull2STR(row("Note1")))
                    clMan.nuovo(cl)
                    i += 1
                    ' The IDs collected here are the set of records kept by the cleanup pass
                    ' below.
                    lstId.Add(cl.IDCliente)
                    ' The total is Rows.Count + 1, so with 3 rows the loop reports 1/4, 2/4 and
                    ' 3/4.
                    RaiseEvent OperazioneInCorso(i, DT.Rows.Count + 1)
                Next

                ' Both types are read so that suppliers missing from the table are removed as well
                ' as clients.
                Dim clienti As List(Of Cliente) = clMan.leggiClienti(ClientiManager.TipoCliente.Cliente)
                clienti.AddRange(clMan.leggiClienti(ClientiManager.TipoCliente.Fornitore))
                Dim c As ClientiManager.Cliente
                For Each c In clienti
                    If Not lstId.Contains(c.IDCliente) Then
                        Try 'se va in errore qualcosa era legato a quel cliente
                            ' A failed delete is ignored so the import goes on; that record simply
                            ' stays in the local data.
                            clMan.cancella(c)
                        Catch ex As Exception
                        End Try
                    End If

                Next
            Catch ex As Exception
                ' Wraps any failure, including one from the constructor on a row, with the import
                ' name.
                Throw New Exception("Errore durante l'importazione di PossessoriNegozi: ", ex)
            Finally
                RaiseEvent OperazioneCompletata()
            End Try
        End Sub

        ''' <summary>
        ''' Same insert-then-prune pattern as the client import, applied to shops: rows are added,
        ''' then local shops not listed in the table are deleted.
        ''' </summary>
        Public Sub importaDTNegozi(ByVal DT As DataTable)
            Try
                Dim negMan As New NegoziManager
                Dim negozi As List(Of NegoziManager.Negozio)

                Dim i As Integer
                Dim idnegozi As New List(Of String)
                For Each row As DataRow In DT.Rows
                    ' Only the row columns are imported; the numeric 1, the Date.MinValue entries
                    ' and the Nothing argument are fixed values set on every shop. Iva and Lingua
                    ' become Nothing when null, while the other columns are passed unchanged.
                    Dim n As New NegoziManager.Negozio(row("IDNegozio"), _
                                                       row("IDCliente"), _
                                                       row("Descrizione"), _
                                                       row("Indirizzo"), _
                                                       row("Citta"), _
                                                       row("CAP"), _
                                                       row("Provincia"), _
                                                       row("Paese"), _
                                                       row("Telefono"), _
                                                       row("Fax"), _
                                                       row("Mail"), _
                                                       row("Referente"), _
                                                       1, _
                                                       Date.MinValue, _
                                                       Date.MinValue, _
                                                       row("ExportWeb"), _
                                                       row("Disabilitato"), _
                                                       Date.MinValue, _
                                                       Date.MinValue, _
                                                       Nothing, _
                                                       Date.MinValue, _
                                                       Date.MinValue, _
                                                       If((row("Iva") Is Nothing OrElse row("Iva") Is DBNull.Value), Nothing, row("Iva")), _
                                                       If((row("Lingua") Is Nothing OrElse row("Lingua") Is DBNull.Value), Nothing, row("Lingua")))
                    negMan.nuovo(n)
                    i += 1
                    idnegozi.Add(n.IDNegozio)
                    RaiseEvent OperazioneInCorso(i, DT.Rows.Count + 1)
                Next

                ' The list read back here is compared against the imported IDs; any shop not in it
                ' is a candidate for deletion.
                negozi = negMan.ListaNegozi(False, False)
                For Each neg As NegoziManager.Negozio In negozi
                    If Not idnegozi.Contains(neg.IDNegozio) Then
                        Try 'Se va in errore probabilmente parte l'eliminazione del cliente
                            ' Errors are swallowed so one shop that cannot be deleted does not
                            ' stop the cleanup of the rest.
                            negMan.cancella(neg)
                        Catch ex As Exception
                        End Try
                    End If

                Next
            Catch ex As Exception
                Throw New Exception("Errore durante l'importazione dei Negozi: ", ex)
            Finally
                RaiseEvent OperazioneCompletata()
            End Try
        End Sub


        ''' <summary>
        ''' Replaces all kits: everything is deleted first, then each row is added.
        ''' </summary>
        Public Sub importaDTKitArticolo(ByVal DT As DataTable, ByVal EliminaPrecedenti As Boolean)
            Try
                Dim mng As New KitManager

                Try
                    ' A failure while clearing is wrapped here and then wrapped again by the outer
                    ' handler, so no rows are added in that case.
                    mng.EliminaTuttiIKit()
                Catch ex As Exception
                    Throw New Exception("Errore nella pulizia dei kit: ", ex)
                End Try

                Dim i As Integer
                For Each row As DataRow In DT.Rows
                    Dim diPrezzo As Nullable(Of Decimal)
                    ' Only Prezzo may be null and becomes an empty Nullable; a null Qta, Sconto or
                    ' Deduzione makes CDec throw and stops the loop at that row.
                    If IsDBNull(row("Prezzo")) Then
                        diPrezzo = Nothing
                    Else
                        diPrezzo = CDec(row("Prezzo"))
                    End If
                    mng.AddKitArticolo(row("Kit"), row("Barcode"), row("IDArticolo"), CDec(row("Qta")), CDec(row("Sconto")), CDec(row("Deduzione")), diPrezzo)

                    i += 1
                    ' Same Rows.Count + 1 total as the other imports.
                    RaiseEvent OperazioneInCorso(i, DT.Rows.Count + 1)
                Next
            Catch ex As Exception
                Throw New Exception("Errore durante l'importazione dei kit: ", ex)
            Finally
                RaiseEvent OperazioneCompletata()
            End Try
        End Sub


        ''' <summary>
        ''' Clears all touch categories, then adds one per row with the columns passed as they are.
        ''' </summary>
        Public Sub importaDTTouchCategoria(ByVal DT As DataTable, ByVal EliminaPrecedenti As Boolean)
            Try
                Dim mng As New TouchManager

                Try
                    mng.EliminaTuttiTouchCategoria()
                Catch ex As Exception
                    Throw New Exception("Errore nella pulizia delle categorie Touch: ", ex)
                End Try

                Dim i As Integer
                For Each row As DataRow In DT.Rows
                    mng.AddTouchCategoria(row("IDCategoria"), row("Descrizione"), row("Sequenza"), row("IDStile"), row("Note"))
                    i += 1
                    RaiseEvent OperazioneInCorso(i, DT.Rows.Count + 1)
                Next
            Catch ex As Exception
                Throw New Exception("Errore durante l'importazione delle categorie: ", ex)
            Finally
                RaiseEvent OperazioneCompletata()
            End Try
        End Sub

        ''' <summary>
        ''' Clears all touch styles, then adds one per row; the style columns go to AddTouchStile
        ''' unconverted.
        ''' </summary>
        Public Sub importaDTTouchStile(ByVal DT As DataTable, ByVal EliminaPrecedenti As Boolean)
            Try
                Dim mng As New TouchManager

                Try
                    mng.EliminaTuttiTouchStile()
                Catch ex As Exception
                    Throw New Exception("Errore nella pulizia di stili Touch: ", ex)
                End Try

                Dim i As Integer
                For Each row As DataRow In DT.Rows
                    mng.AddTouchStile(row("IDStile"), row("Descrizione"), row("Bold"), row("Italico"), row("Colore"), row("Sfondo"), row("Visibile"), row("Immagine"), row("Note"))
                    i += 1
                    RaiseEvent OperazioneInCorso(i, DT.Rows.Count + 1)
                Next
            Catch ex As Exception
                Throw New Exception("Errore durante l'importazione degli stili Touch: ", ex)
            Finally
                RaiseEvent OperazioneCompletata()
            End Try
        End Sub


        ''' <summary>
        ''' Clears all touch buttons, then adds one per row, passing the eleven columns straight
        ''' from the row.
        ''' </summary>
        Public Sub importaDTTouchPulsante(ByVal DT As DataTable, ByVal EliminaPrecedenti As Boolean)
            Try
                Dim mng As New TouchManager

                Try
                    mng.EliminaTuttiTouchPulsante()
                Catch ex As Exception
                    Throw New Exception("Errore nella pulizia di Pulsante: ", ex)
                End Try

                Dim i As Integer
                For Each row As DataRow In DT.Rows
                    mng.AddTouchPulsante(row("IDPulsante"), row("IDCategoria"), row("Sequenza"), row("IDArticolo"), row("Descrizione"), row("Altezza"), row("Larghezza"), row("IDStile"), row("Note"), row("Coefficente"), row("Prezzo"))
                    i += 1
                    RaiseEvent OperazioneInCorso(i, DT.Rows.Count + 1)
                Next
            Catch ex As Exception
                Throw New Exception("Errore durante l'importazione dei Pulsanti: ", ex)
            Finally
                RaiseEvent OperazioneCompletata()
            End Try
        End Sub


        ''' <summary>
        ''' Adds one operator per row, with no prior clearing and no removal of operators missing
        ''' from the table.
        ''' </summary>
        Public Sub importaDTOperatori(ByVal DT As DataTable)
            Try
                Dim mng As New NegoziManager
                Dim ope As NegoziManager.Operatore
                Dim i As Integer

                For Each row As DataRow In DT.Rows
                    ' The last argument is fixed to False for every imported operator rather than
                    ' read from the row.
                    ope = New NegoziManager.Operatore(row("IDOperatore"), row("IDNegozio"), row("Commesso"), row("Codice"), row("Password"), False)
                    mng.nuovoOperatore(ope)
                    i += 1
                    ' Unlike the other imports the total is Rows.Count, so the last report is n of
                    ' n.
                    RaiseEvent OperazioneInCorso(i, DT.Rows.Count)
                Next
            Catch ex As Exception
                Throw New Exception("Errore durante l'importazione dei Operatori: ", ex)
            Finally
                RaiseEvent OperazioneCompletata()
            End Try
        End Sub

#End Region

#End Region


    End Class

End Namespace
