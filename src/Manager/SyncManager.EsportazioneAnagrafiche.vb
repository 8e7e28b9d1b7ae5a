' Exports the data a shop needs for synchronisation as XML files in an export directory, and
' records each written path in the shared list lstExpFiles. Every method follows the same steps.
' It opens a TransactionScope and a fresh connection, then fills the shared DataTable DT through
' the shared adapter DA using a prebuilt shared command. It writes the table, with its schema, to
' a random temp file in tmpDir, copies that file to a fixed name under tmpDir & tmpDirName, and
' deletes the temp file. The fixed names are copied without overwrite, so each method can succeed
' only once per export directory unless the earlier file is removed first.
Imports System.Transactions.TransactionScope
Imports System.Transactions.TransactionScopeOption
Imports DorvoRio.fendalia.common
Imports NegoziManager
Imports System.Data.Common

Namespace Manager
Partial Public Class SyncManager

    ''' <summary>
    ''' Writes Options.xml, a one-row table holding the application version and the server-send and
    ''' client-send timestamps. The defaults #12:00:00 AM# carry no date part, so they equal
    ''' DateTime.MinValue and mean "not supplied". Which fallback fills each timestamp depends on
    ''' CFGManager.Modalita. A timestamp still at MinValue after this step is written as an empty
    ''' string.
    ''' </summary>
    Private Sub expOptions(ByVal Negozio As Negozio, Optional ByVal dtInvioServer As Date = #12:00:00 AM#, Optional ByVal dtInvioClient As Date = #12:00:00 AM#, Optional ByVal senzaAnagrafica As Boolean = False)
        ' Required joins an ambient transaction if one exists, or starts a new one, using the
        ' options in SQLDatabase.objTO. If Complete is never reached, disposing the scope leaves
        ' it uncompleted.
        Using aScope As New System.Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, SQLDatabase.objTO)
            Try
                Using Connection As DbConnection = SQLDatabase.getNewOpenConnection()
                    Dim dtInvioServerToStr, dtInvioClientToStr As String
                    ' Any value other than exactly "SERVER", including a different letter case,
                    ' takes the client branch.
                    If CFGManager.Modalita = "SERVER" Then
                        ' With senzaAnagrafica set, a stored receive date overrides even an
                        ' explicitly passed dtInvioServer. Without a stored date, a passed value
                        ' is kept, and a missing value stays MinValue and is written empty.
                        If senzaAnagrafica Then
                            If ((Negozio.dataRicezioneDaServer.HasValue AndAlso Negozio.dataRicezioneDaServer > DateTime.MinValue)) Then
                                dtInvioServer = Negozio.dataRicezioneDaServer
                            End If
                        Else
                            ' In the full export an unsupplied server timestamp becomes the
                            ' current local time.
                            If dtInvioServer = #12:00:00 AM# Then dtInvioServer = Now
                        End If

                        ' The client timestamp falls back to the shop's last send date only when
                        ' the caller passed none. Otherwise it stays MinValue.
                        If dtInvioClient = #12:00:00 AM# AndAlso ((Negozio.dataInvioAServer.HasValue AndAlso Negozio.dataInvioAServer > DateTime.MinValue)) Then
                            dtInvioClient = Negozio.dataInvioAServer
                        End If
                    Else
                        ' Client mode mirrors the server branch. The local side stamps its own
                        ' send time with Now, and the server time comes from the shop's stored
                        ' receive date.
                        If dtInvioClient = #12:00:00 AM# Then dtInvioClient = Now
                        If dtInvioServer = #12:00:00 AM# AndAlso ((Negozio.dataRicezioneDaServer.HasValue AndAlso Negozio.dataRicezioneDaServer > DateTime.MinValue)) Then
                            dtInvioServer = Negozio.dataRicezioneDaServer
                        End If
                    End If

                    ' The random name is stored in the shared field tmpFileName, so the later
                    ' Write, Copy and Delete calls all refer to this same temp file. tmpDir must
                    ' already end with a path separator, because names are joined by plain
                    ' concatenation.
                    tmpFileName = System.IO.Path.GetRandomFileName
                    ' CreateDirectory does nothing if the directory exists, so any export method
                    ' can be called first.
                    IO.Directory.CreateDirectory(tmpDir & tmpDirName)
                    ' The "s" format gives the sortable pattern yyyy-MM-ddTHH:mm:ss with no
                    ' time-zone suffix.
                    dtInvioServerToStr = If(dtInvioServer > DateTime.MinValue, dtInvioServer.ToString("s"), "")
                    dtInvioClientToStr = If(dtInvioClient > DateTime.MinValue, dtInvioClient.ToString("s"), "")

                    DT = New DataTable("TabellaImportata")
                    DT.Columns.Add("Versione")
                    DT.Columns.Add("DataInvioServer")
                    DT.Columns.Add("DataInvioClient")
                    ' Column values follow the order in which the columns were added: Versione,
                    ' DataInvioServer, DataInvioClient.
                    DT.Rows.Add(My.Application.Info.Version.ToString, dtInvioServerToStr, dtInvioClientToStr)
                    ' WriteSchema embeds the column definitions so the XML can be read back into a
                    ' DataTable with the same columns.
                    DT.WriteXml(tmpDir & tmpFileName, XmlWriteMode.WriteSchema, False)
                    ' The two-argument File.Copy throws IOException if Options.xml already exists
                    ' in the export directory. In that case the method fails and nothing is added
                    ' to lstExpFiles.
                    IO.File.Copy(tmpDir & tmpFileName, tmpDir & tmpDirName & "\Options.xml")
                    Threading.Thread.Sleep(50)
                    IO.File.Delete(tmpDir & tmpFileName)
                    Threading.Thread.Sleep(50)
                    ' Only the final path in the export directory is recorded. The temp file has
                    ' already been deleted.
                    lstExpFiles.Add(tmpDir & tmpDirName & "\Options.xml")
                End Using
                ' Reached only after every file step succeeds. Any exception skips it, propagates
                ' to the caller, and leaves the transaction uncommitted.
                aScope.Complete()
            Catch ex As Exception
                Throw ex
            End Try
        End Using

    End Sub

    ''' <summary>
    ''' Exports every row returned by cmdPossessoriNegoziPerClient to PossessoriNegozi.xml. The
    ''' command takes no parameters here, so the result does not depend on a shop.
    ''' </summary>
    Private Sub expPossessoriNegozi()
        Using aScope As New System.Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, SQLDatabase.objTO)
            Try
                Using Connection As DbConnection = SQLDatabase.getNewOpenConnection()

                    tmpFileName = System.IO.Path.GetRandomFileName
                    IO.Directory.CreateDirectory(tmpDir & tmpDirName)

                    DT = New DataTable("TabellaImportata")
                    ' The command is a shared field that outlives each call. It must be rebound to
                    ' this call's connection, because the connection from any earlier call was
                    ' disposed when its Using block ended.
                    cmdPossessoriNegoziPerClient.Connection = Connection
                    DA = MyCastDB.NuovoDataAdapter(cmdPossessoriNegoziPerClient)
                    ' Fill adds the query's columns and rows to the empty DT. An empty result
                    ' still produces a file that holds only the schema.
                    DA.Fill(DT)
                    DT.WriteXml(tmpDir & tmpFileName, XmlWriteMode.WriteSchema, False)
                    IO.File.Copy(tmpDir & tmpFileName, tmpDir & tmpDirName & "\PossessoriNegozi.xml")
                    Threading.Thread.Sleep(50)
                    IO.File.Delete(tmpDir & tmpFileName)
                    Threading.Thread.Sleep(50)
                    lstExpFiles.Add(tmpDir & tmpDirName & "\PossessoriNegozi.xml")
                End Using
                aScope.Complete()
            Catch ex As Exception
                Throw ex
            End Try
        End Using

    End Sub

    ''' <summary>
    ''' Exports the rows of cmdNegoziPerClient to Negozi.xml, using the same temp-file, copy and
    ''' record steps. No parameter is set, so the output does not depend on a shop.
    ''' </summary>
    Private Sub expNegozi()
        Using aScope As New System.Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, SQLDatabase.objTO)
            Try
                Using Connection As DbConnection = SQLDatabase.getNewOpenConnection()

                    tmpFileName = System.IO.Path.GetRandomFileName
                    IO.Directory.CreateDirectory(tmpDir & tmpDirName)

                    DT = New DataTable("TabellaImportata")
                    cmdNegoziPerClient.Connection = Connection
                    DA = MyCastDB.NuovoDataAdapter(cmdNegoziPerClient)
                    DA.Fill(DT)
                    DT.WriteXml(tmpDir & tmpFileName, XmlWriteMode.WriteSchema, False)
                    IO.File.Copy(tmpDir & tmpFileName, tmpDir & tmpDirName & "\Negozi.xml")
                    Threading.Thread.Sleep(50)
                    IO.File.Delete(tmpDir & tmpFileName)
                    Threading.Thread.Sleep(50)
                    lstExpFiles.Add(tmpDir & tmpDirName & "\Negozi.xml")
                End Using
                aScope.Complete()
            Catch ex As Exception
                Throw ex
            End Try
        End Using

    End Sub

    ''' <summary>
    ''' Exports the operators filtered by Negozio.IDNegozio to Operatori.xml.
    ''' </summary>
    Private Sub expOperatori(ByVal Negozio As Negozio)
        Using aScope As New System.Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, SQLDatabase.objTO)
            Try
                Using Connection As DbConnection = SQLDatabase.getNewOpenConnection()

                    tmpFileName = System.IO.Path.GetRandomFileName
                    IO.Directory.CreateDirectory(tmpDir & tmpDirName)

                    DT = New DataTable("TabellaImportata")
                    cmdOperatoriPerClient.Connection = Connection
                    ' The command must already define an @IDNegozio parameter. Looking up a name
                    ' that is missing from the collection throws before any file is written.
                    cmdOperatoriPerClient.Parameters("@IDNegozio").Value = Negozio.IDNegozio
                    DA = MyCastDB.NuovoDataAdapter(cmdOperatoriPerClient)
                    DA.Fill(DT)
                    DT.WriteXml(tmpDir & tmpFileName, XmlWriteMode.WriteSchema, False)
                    IO.File.Copy(tmpDir & tmpFileName, tmpDir & tmpDirName & "\Operatori.xml")
                    Threading.Thread.Sleep(50)
                    IO.File.Delete(tmpDir & tmpFileName)
                    Threading.Thread.Sleep(50)
                    lstExpFiles.Add(tmpDir & tmpDirName & "\Operatori.xml")
                End Using
                aScope.Complete()
            Catch ex As Exception
                Throw ex
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Exports the seasons filtered by Negozio.IDNegozio to Stagioni.xml.
    ''' </summary>
    Private Sub expStagioni(ByVal Negozio As Negozio)
        Using aScope As New System.Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, SQLDatabase.objTO)
            Try
                Using Connection As DbConnection = SQLDatabase.getNewOpenConnection()

                    tmpFileName = System.IO.Path.GetRandomFileName
                    IO.Directory.CreateDirectory(tmpDir & tmpDirName)

                    DT = New DataTable("TabellaImportata")
                    cmdStagioniPerClient.Connection = Connection
                    ' The value is overwritten on every call, so a value left from a previous shop
                    ' does not leak into this export.
                    cmdStagioniPerClient.Parameters("@IDNegozio").Value = Negozio.IDNegozio
                    DA = MyCastDB.NuovoDataAdapter(cmdStagioniPerClient)
                    DA.Fill(DT)
                    DT.WriteXml(tmpDir & tmpFileName, XmlWriteMode.WriteSchema, False)
                    IO.File.Copy(tmpDir & tmpFileName, tmpDir & tmpDirName & "\Stagioni.xml")
                    Threading.Thread.Sleep(50)
                    IO.File.Delete(tmpDir & tmpFileName)
                    Threading.Thread.Sleep(50)
                    lstExpFiles.Add(tmpDir & tmpDirName & "\Stagioni.xml")
                End Using
                aScope.Complete()
            Catch ex As Exception
                Throw ex
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Exports the rows of cmdDesVarPerClient to DesVar.xml. Like expNegozi, it takes no shop
    ''' argument and sets no parameters.
    ''' </summary>
    Private Sub expDesVar()
        Using aScope As New System.Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, SQLDatabase.objTO)
            Try
                Using Connection As DbConnection = SQLDatabase.getNewOpenConnection()

                    tmpFileName = System.IO.Path.GetRandomFileName
                    IO.Directory.CreateDirectory(tmpDir & tmpDirName)

                    DT = New DataTable("TabellaImportata")
                    cmdDesVarPerClient.Connection = Connection
                    DA = MyCastDB.NuovoDataAdapter(cmdDesVarPerClient)
                    DA.Fill(DT)
                    DT.WriteXml(tmpDir & tmpFileName, XmlWriteMode.WriteSchema, False)
                    IO.File.Copy(tmpDir & tmpFileName, tmpDir & tmpDirName & "\DesVar.xml")
                    Threading.Thread.Sleep(50)
                    IO.File.Delete(tmpDir & tmpFileName)
                    Threading.Thread.Sleep(50)
                    lstExpFiles.Add(tmpDir & tmpDirName & "\DesVar.xml")
                End Using
                aScope.Complete()
            Catch ex As Exception
                Throw ex
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Exports the shop's brands filtered by Negozio.IDNegozio to MarchiNegozio.xml.
    ''' </summary>
    Private Sub expMarchioNegozio(ByVal Negozio As Negozio)
        Using aScope As New System.Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, SQLDatabase.objTO)
            Try
                Using Connection As DbConnection = SQLDatabase.getNewOpenConnection()

                    tmpFileName = System.IO.Path.GetRandomFileName
                    IO.Directory.CreateDirectory(tmpDir & tmpDirName)

                    DT = New DataTable("TabellaImportata")
                    cmdMarchioNegozioPerClient.Connection = Connection
                    ' Binds the shop before the query runs, so MarchiNegozio.xml holds only the
                    ' rows that match this IDNegozio.
                    cmdMarchioNegozioPerClient.Parameters("@IDNegozio").Value = Negozio.IDNegozio()
                    DA = MyCastDB.NuovoDataAdapter(cmdMarchioNegozioPerClient)
                    DA.Fill(DT)
                    DT.WriteXml(tmpDir & tmpFileName, XmlWriteMode.WriteSchema, False)
                    IO.File.Copy(tmpDir & tmpFileName, tmpDir & tmpDirName & "\MarchiNegozio.xml")
                    Threading.Thread.Sleep(50)
                    IO.File.Delete(tmpDir & tmpFileName)
                    Threading.Thread.Sleep(50)
                    lstExpFiles.Add(tmpDir & tmpDirName & "\MarchiNegozio.xml")
                End Using
                aScope.Complete()
            Catch ex As Exception
                Throw ex
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Writes Articoli.xml. TuttiGliArticoli takes precedence: it exports everything and ignores
    ''' the shop and the date. Otherwise SoloModificatiNelPeriodo selects the rows changed since a
    ''' cutoff date. With neither flag set, the shop's rows are exported without a date filter.
    ''' daData defaults to Nothing, which for a Date is DateTime.MinValue.
    ''' </summary>
    Private Sub expArticoli(ByVal Negozio As Negozio, ByVal TuttiGliArticoli As Boolean, Optional ByVal SoloModificatiNelPeriodo As Boolean = False, Optional ByVal daData As DateTime = Nothing)
        Using aScope As New System.Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, SQLDatabase.objTO)
            Try
                ' DateSerial accepts a day value that is zero or negative and rolls it back into
                ' earlier months. For example, on the 3rd with GiorniDiSincronizzazione = 7, the
                ' day becomes -4, which resolves to the 26th of a preceding 30-day month. The
                ' result is at midnight.
                Dim dtDataRichiesta As Date = DateSerial(Now.Year, Now.Month, Now.Day - CFGManager.GiorniDiSincronizzazione)
                ' The cutoff is chosen in this order: an explicit daData, then the date part of
                ' the shop's last receive time, then the computed default.
                If daData > DateTime.MinValue Then
                    dtDataRichiesta = daData
                ElseIf ((Negozio.dataRicezioneDaServer.HasValue AndAlso Negozio.dataRicezioneDaServer > DateTime.MinValue)) Then
                    dtDataRichiesta = Negozio.dataRicezioneDaServer.Value.Date
                End If

                Using Connection As DbConnection = SQLDatabase.getNewOpenConnection()
                    tmpFileName = System.IO.Path.GetRandomFileName
                    IO.Directory.CreateDirectory(tmpDir & tmpDirName)
                    DT = New DataTable("TabellaImportata")
                    ' The cutoff is passed only in the SoloModificatiNelPeriodo branch. The other
                    ' two branches ignore it.
                    If TuttiGliArticoli Then
                        cmdTuttiArticoliPerClient.Connection = Connection
                        DA = MyCastDB.NuovoDataAdapter(cmdTuttiArticoliPerClient)
                    ElseIf SoloModificatiNelPeriodo Then
                        cmdUltimiArticoliPerClient.Connection = Connection
                        cmdUltimiArticoliPerClient.Parameters("@IDNegozio").Value = Negozio.IDNegozio
                        cmdUltimiArticoliPerClient.Parameters("@DataRichiesta").Value = dtDataRichiesta
                        DA = MyCastDB.NuovoDataAdapter(cmdUltimiArticoliPerClient)
                    Else
                        cmdArticoliPerClient.Connection = Connection
                        cmdArticoliPerClient.Parameters("@IDNegozio").Value = Negozio.IDNegozio
                        DA = MyCastDB.NuovoDataAdapter(cmdArticoliPerClient)
                    End If
                    ' DA holds the adapter for whichever branch ran, so exactly one query fills
                    ' DT.
                    DA.Fill(DT)
                    DT.WriteXml(tmpDir & tmpFileName, XmlWriteMode.WriteSchema, False)
                    IO.File.Copy(tmpDir & tmpFileName, tmpDir & tmpDirName & "\Articoli.xml")
                    Threading.Thread.Sleep(50)
                    IO.File.Delete(tmpDir & tmpFileName)
                    Threading.Thread.Sleep(50)
                    lstExpFiles.Add(tmpDir & tmpDirName & "\Articoli.xml")
                End Using
                aScope.Complete()
            Catch ex As Exception
                Throw ex
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Writes two files. BarCode.xml follows the same three-way branching as expArticoli.
    ''' BarCodeEliminati.xml then lists the deleted barcodes since a cutoff. The cutoff is resolved
    ''' before the transaction scope opens, using the same priority as expArticoli.
    ''' </summary>
    Private Sub expBarCode(ByVal Negozio As Negozio, ByVal TuttiGliArticoli As Boolean, Optional ByVal SoloModificatiNelPeriodo As Boolean = False, Optional ByVal daData As DateTime = Nothing)
        Dim dtDataRichiesta As Date = DateSerial(Now.Year, Now.Month, Now.Day - CFGManager.GiorniDiSincronizzazione)
        If daData > DateTime.MinValue Then
            dtDataRichiesta = daData
        ElseIf ((Negozio.dataRicezioneDaServer.HasValue AndAlso Negozio.dataRicezioneDaServer > DateTime.MinValue)) Then
            dtDataRichiesta = Negozio.dataRicezioneDaServer.Value.Date
        End If

        Using aScope As New System.Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, SQLDatabase.objTO)
            Try
                Using Connection As DbConnection = SQLDatabase.getNewOpenConnection()
                    tmpFileName = System.IO.Path.GetRandomFileName
                    IO.Directory.CreateDirectory(tmpDir & tmpDirName)
                    DT = New DataTable("TabellaImportata")
                    If TuttiGliArticoli Then
                        cmdTuttiBarCodePerClient.Connection = Connection
                        DA = MyCastDB.NuovoDataAdapter(cmdTuttiBarCodePerClient)
                    ElseIf SoloModificatiNelPeriodo Then
                        cmdUltimiBarcodePerClient.Connection = Connection
                        cmdUltimiBarcodePerClient.Parameters("@IDNegozio").Value = Negozio.IDNegozio
                        cmdUltimiBarcodePerClient.Parameters("@DataRichiesta").Value = dtDataRichiesta
                        DA = MyCastDB.NuovoDataAdapter(cmdUltimiBarcodePerClient)
                    Else
                        cmdBarCodePerClient.Connection = Connection
                        cmdBarCodePerClient.Parameters("@IDNegozio").Value = Negozio.IDNegozio
                        DA = MyCastDB.NuovoDataAdapter(cmdBarCodePerClient)
                    End If
                    DA.Fill(DT)
                    DT.WriteXml(tmpDir & tmpFileName, XmlWriteMode.WriteSchema, False)
                    IO.File.Copy(tmpDir & tmpFileName, tmpDir & tmpDirName & "\BarCode.xml")
                    Threading.Thread.Sleep(50)
                    IO.File.Delete(tmpDir & tmpFileName)
                    Threading.Thread.Sleep(50)
                    lstExpFiles.Add(tmpDir & tmpDirName & "\BarCode.xml")

                    'bar code eliminati
                    DT = New DataTable("TabellaImportata")
                    ' A full export uses a fixed early cutoff literal instead of the computed one,
                    ' so that it returns the whole deletion history held after that point.
                    If TuttiGliArticoli Then
                        ' cmdBarcodeEliminati receives no @IDNegozio, so the deleted list is the
                        ' same whichever shop is being exported.
                        cmdBarcodeEliminati.Parameters("@DataRichiesta").Value = #1/1/2000#
                    Else
                        cmdBarcodeEliminati.Parameters("@DataRichiesta").Value = dtDataRichiesta
                    End If

                    ' Binding happens after the parameter is set but before the adapter is
                    ' created. Only the order relative to Fill matters here.
                    cmdBarcodeEliminati.Connection = Connection

                    DA = MyCastDB.NuovoDataAdapter(cmdBarcodeEliminati)
                    DA.Fill(DT)
                    ' The first temp file has already been deleted, so reusing the same
                    ' tmpFileName is safe for the second table.
                    DT.WriteXml(tmpDir & tmpFileName, XmlWriteMode.WriteSchema, False)
                    IO.File.Copy(tmpDir & tmpFileName, tmpDir & tmpDirName & "\BarCodeEliminati.xml")
                    Threading.Thread.Sleep(50)
                    IO.File.Delete(tmpDir & tmpFileName)
                    Threading.Thread.Sleep(50)
                    lstExpFiles.Add(tmpDir & tmpDirName & "\BarCodeEliminati.xml")
                End Using
                ' Both files must be written for the scope to complete. If the second copy fails,
                ' BarCode.xml stays on disk and in lstExpFiles, but the transaction is not
                ' completed.
                aScope.Complete()
            Catch ex As Exception
                Throw ex
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Writes Spezzato.xml, either for all articles or filtered by Negozio.IDNegozio.
    ''' </summary>
    Private Sub expSpezzato(ByVal Negozio As Negozio, ByVal TuttiGliArticoli As Boolean, Optional ByVal SoloUltimiModificati As Boolean = False, Optional ByVal daData As DateTime = Nothing)
        Dim dtDataRichiesta As Date = DateSerial(Now.Year, Now.Month, Now.Day - CFGManager.GiorniDiSincronizzazione)
        If daData > DateTime.MinValue Then
            dtDataRichiesta = daData
        ElseIf ((Negozio.dataRicezioneDaServer.HasValue AndAlso Negozio.dataRicezioneDaServer > DateTime.MinValue)) Then
            dtDataRichiesta = Negozio.dataRicezioneDaServer.Value.Date
        End If

        Using aScope As New System.Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, SQLDatabase.objTO)
            Try
                Using Connection As DbConnection = SQLDatabase.getNewOpenConnection()
                    tmpFileName = System.IO.Path.GetRandomFileName
                    IO.Directory.CreateDirectory(tmpDir & tmpDirName)
                    DT = New DataTable("TabellaImportata")
                    ' The two branches differ only in scope: every shop's rows, or the rows
                    ' filtered by IDNegozio.
                    If TuttiGliArticoli Then
                        cmdTuttiSpezzatoPerClient.Connection = Connection
                        DA = MyCastDB.NuovoDataAdapter(cmdTuttiSpezzatoPerClient)
                    Else
                        cmdSpezzatoPerClient.Connection = Connection
                        cmdSpezzatoPerClient.Parameters("@IDNegozio").Value = Negozio.IDNegozio
                        DA = MyCastDB.NuovoDataAdapter(cmdSpezzatoPerClient)
                    End If
                    DA.Fill(DT)
                    DT.WriteXml(tmpDir & tmpFileName, XmlWriteMode.WriteSchema, False)
                    IO.File.Copy(tmpDir & tmpFileName, tmpDir & tmpDirName & "\Spezzato.xml")
                    Threading.Thread.Sleep(50)
                    IO.File.Delete(tmpDir & tmpFileName)
                    Threading.Thread.Sleep(50)
                    lstExpFiles.Add(tmpDir & tmpDirName & "\Spezzato.xml")
                End Using
                ' As in the other methods, Complete is reached only after the file is in place and
                ' recorded in lstExpFiles.
                aScope.Complete()
            Catch ex As Exception
                Throw ex
            End Try
        End Using
    End Sub

End Class
End Namespace
