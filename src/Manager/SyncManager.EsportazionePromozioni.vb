' Exports one store's synchronization tables as XML files, each holding its schema so the
' receiving side can rebuild the table. Every method follows the same path: open a connection
' inside a TransactionScope, point a shared command at it, fill the shared DT through a DA built
' by MyCastDB, write DT to a random temp file in tmpDir, copy it under a fixed name into tmpDir &
' tmpDirName, delete the temp file and append the final path to lstExpFiles. The methods overwrite
' the same class fields (tmpFileName, DT, DA and the commands), so they must run one at a time on
' a given instance. CFGManager.Modalita decides which methods export anything and which commands
' they use.
Imports DorvoRio.fendalia.common
Imports System.Threading
Imports System.IO
Imports System.Collections.Generic
Imports System.Transactions
Imports DorvoRio.RECAMBIOLIB

Namespace Manager
Partial Public Class SyncManager


#Region "Metodi"

#Region "Export"

    ''' <summary>
    ''' Writes PromoArticoliT.xml only when Modalita is "SERVER", compared case-insensitively; in
    ''' any other mode it returns without touching the database or the disk. With
    ''' SoloUltimiModificati it asks for this store's rows from a start date onward, otherwise the
    ''' store's full set.
    ''' </summary>
    Private Sub expPromoArticoliT(Negozio As NegoziManager.Negozio, Optional ByVal SoloUltimiModificati As Boolean = False)
        Dim dtades As DateTime
        If CFGManager.Modalita.ToUpper = "SERVER" Then
            ' The connection opened inside this scope enlists in it with the options in objTO; if
            ' anything throws before tx.Complete, disposing the scope rolls the ambient
            ' transaction back.
            Using tx As New TransactionScope(TransactionScopeOption.Required, fendalia.common.SQLDatabase.objTO)
                Try
                    Using cn As Common.DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
                        ' tmpFileName is a shared field, given a fresh random name per export so
                        ' the intermediate file does not collide with an earlier one in tmpDir.
                        tmpFileName = IO.Path.GetRandomFileName
                        ' CreateDirectory does nothing when the folder already exists, so each
                        ' export method can call it without checking first.
                        System.IO.Directory.CreateDirectory(tmpDir & tmpDirName)
                        DT = New DataTable("PromoArticoliT")

                        If SoloUltimiModificati Then
                            ' The default start date is today minus GiorniDiSincronizzazione days,
                            ' at midnight; DateSerial rolls a zero or negative day back into the
                            ' previous month, e.g. day 3 with 5 days configured gives day -2,
                            ' which lands exactly five days earlier in the month before.
                            dtades = DateSerial(Now.Year, Now.Month, Now.Day - CFGManager.GiorniDiSincronizzazione)
                            ' A recorded last-receipt date replaces the default window; .Date
                            ' drops its time part, so the whole day of the last receipt is
                            ' requested again. Nothing or MinValue keeps the default.
                            If Negozio.dataRicezioneDaServer IsNot Nothing _
                                AndAlso Negozio.dataRicezioneDaServer > DateTime.MinValue Then
                                dtades = Negozio.dataRicezioneDaServer.Value.Date
                            End If
                            ' The command is a shared field, so it is bound here on each call to
                            ' the connection just opened, which is the one enlisted in this
                            ' transaction.
                            cmdUltimePromoArticoliTPerClient.Connection = cn
                            cmdUltimePromoArticoliTPerClient.Parameters.Item("@DataRichiesta").Value = dtades
                            cmdUltimePromoArticoliTPerClient.Parameters.Item("@IDNegozio").Value = Negozio.IDNegozio


                            DA = MyCastDB.NuovoDataAdapter(cmdUltimePromoArticoliTPerClient)

                        Else

                            ' Full export: only the store filter is set and no start date is
                            ' passed.
                            cmdPromoArticoliTPerClient.Connection = cn
                            cmdPromoArticoliTPerClient.Parameters.Item("@IDNegozio").Value = Negozio.IDNegozio
                            DA = MyCastDB.NuovoDataAdapter(cmdPromoArticoliTPerClient)

                        End If


                        ' cn is already open, so Fill runs on it and leaves it open; DT keeps the
                        ' table name given above, which becomes the element name in the XML.
                        DA.Fill(DT)
                        ' WriteSchema puts the column definitions ahead of the rows so the file
                        ' can be read back with its types; the temp file sits directly in tmpDir,
                        ' outside the export folder.
                        DT.WriteXml(tmpDir & tmpFileName, XmlWriteMode.WriteSchema, False)
                        Try
                            ' File.Copy is called without overwrite, so an existing
                            ' PromoArticoliT.xml in the export folder makes it throw and the whole
                            ' export fails.
                            File.Copy(tmpDir & tmpFileName, tmpDir & tmpDirName & "\PromoArticoliT.xml")
                            Thread.Sleep(50)
                        Finally
                            ' The Finally removes the random temp file even when the copy throws.
                            File.Delete(tmpDir & tmpFileName)
                        End Try
                        Thread.Sleep(50)

                        ' lstExpFiles collects the final paths produced in this run; a file
                        ' reaches it only after its copy succeeded.
                        lstExpFiles.Add(tmpDir & tmpDirName & "\PromoArticoliT.xml")
                    End Using
                    ' Completing the scope only after the file is listed means a failure anywhere
                    ' above leaves the transaction uncommitted.
                    tx.Complete()
                Catch ex As Exception
                    Throw ex
                End Try
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Writes KitArticolo.xml in SERVER mode only; the command gets no parameters here, so Negozio
    ''' and SoloUltimiModificati do not affect the result and every store receives the same kit
    ''' table.
    ''' </summary>
    Private Sub expKitArticolo(Negozio As NegoziManager.Negozio, Optional ByVal SoloUltimiModificati As Boolean = False)
        If CFGManager.Modalita.ToUpper = "SERVER" Then
            Using tx As New TransactionScope(TransactionScopeOption.Required, fendalia.common.SQLDatabase.objTO)
                Try
                    Using cn As Common.DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
                        tmpFileName = IO.Path.GetRandomFileName
                        System.IO.Directory.CreateDirectory(tmpDir & tmpDirName)
                        DT = New DataTable("KitArticolo")
                        cmdKitArticolo.Connection = cn
                        DA = MyCastDB.NuovoDataAdapter(cmdKitArticolo)

                        DA.Fill(DT)
                        DT.WriteXml(tmpDir & tmpFileName, XmlWriteMode.WriteSchema, False)
                        ' As in the other exports, File.Copy without overwrite throws if
                        ' KitArticolo.xml is already in the export folder.
                        File.Copy(tmpDir & tmpFileName, tmpDir & tmpDirName & "\KitArticolo.xml")
                        Thread.Sleep(50)
                        File.Delete(tmpDir & tmpFileName)
                        Thread.Sleep(50)

                        lstExpFiles.Add(tmpDir & tmpDirName & "\KitArticolo.xml")
                    End Using
                    tx.Complete()
                Catch ex As Exception
                    Throw ex
                End Try
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Writes TouchCategoria.xml for one store in SERVER mode; the query is filtered by store ID
    ''' only, so SoloUltimiModificati has no effect and the full set is sent on every call.
    ''' </summary>
    Private Sub expTouchCategoria(Negozio As NegoziManager.Negozio, Optional ByVal SoloUltimiModificati As Boolean = False)

        If CFGManager.Modalita.ToUpper = "SERVER" Then
            Using tx As New TransactionScope(TransactionScopeOption.Required, fendalia.common.SQLDatabase.objTO)
                Try
                    Using cn As Common.DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection

                        tmpFileName = IO.Path.GetRandomFileName
                        System.IO.Directory.CreateDirectory(tmpDir & tmpDirName)
                        DT = New DataTable("TouchCategoria")
                        cmdTouchCategoria.Connection = cn
                        cmdTouchCategoria.Parameters.Item("@IDNegozio").Value = Negozio.IDNegozio
                        DA = MyCastDB.NuovoDataAdapter(cmdTouchCategoria)

                        DA.Fill(DT)
                        DT.WriteXml(tmpDir & tmpFileName, XmlWriteMode.WriteSchema, False)
                        File.Copy(tmpDir & tmpFileName, tmpDir & tmpDirName & "\TouchCategoria.xml")
                        Thread.Sleep(50)
                        File.Delete(tmpDir & tmpFileName)
                        Thread.Sleep(50)

                        lstExpFiles.Add(tmpDir & tmpDirName & "\TouchCategoria.xml")
                    End Using
                    tx.Complete()
                Catch ex As Exception
                    Throw ex
                End Try
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Same shape as the TouchCategoria export, for the TouchStile table: a full export filtered by
    ''' store ID, in SERVER mode only.
    ''' </summary>
    Private Sub expTouchStile(Negozio As NegoziManager.Negozio, Optional ByVal SoloUltimiModificati As Boolean = False)
        If CFGManager.Modalita.ToUpper = "SERVER" Then
            Using tx As New TransactionScope(TransactionScopeOption.Required, fendalia.common.SQLDatabase.objTO)
                Try
                    Using cn As Common.DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection

                        tmpFileName = IO.Path.GetRandomFileName
                        System.IO.Directory.CreateDirectory(tmpDir & tmpDirName)
                        DT = New DataTable("TouchStile")
                        cmdTouchStile.Connection = cn
                        cmdTouchStile.Parameters.Item("@IDNegozio").Value = Negozio.IDNegozio
                        DA = MyCastDB.NuovoDataAdapter(cmdTouchStile)
                        DA.Fill(DT)
                        DT.WriteXml(tmpDir & tmpFileName, XmlWriteMode.WriteSchema, False)
                        File.Copy(tmpDir & tmpFileName, tmpDir & tmpDirName & "\TouchStile.xml")
                        Thread.Sleep(50)
                        File.Delete(tmpDir & tmpFileName)
                        Thread.Sleep(50)

                        lstExpFiles.Add(tmpDir & tmpDirName & "\TouchStile.xml")
                    End Using
                    tx.Complete()
                Catch ex As Exception
                    Throw ex
                End Try
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Writes TouchPulsante.xml in SERVER mode, filtered by store ID, with the full set on every
    ''' call whatever SoloUltimiModificati says.
    ''' </summary>
    Private Sub expTouchPulsante(Negozio As NegoziManager.Negozio, Optional ByVal SoloUltimiModificati As Boolean = False)
        If CFGManager.Modalita.ToUpper = "SERVER" Then
            Using tx As New TransactionScope(TransactionScopeOption.Required, fendalia.common.SQLDatabase.objTO)
                Try
                    Using cn As Common.DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection

                        tmpFileName = IO.Path.GetRandomFileName
                        System.IO.Directory.CreateDirectory(tmpDir & tmpDirName)
                        ' The DataTable name written into the XML and its schema is
                        ' TouchCPulsante, so code reading this file back finds the table under
                        ' that name, not under the file name.
                        DT = New DataTable("TouchCPulsante")
                        cmdTouchPulsante.Connection = cn
                        cmdTouchPulsante.Parameters.Item("@IDNegozio").Value = Negozio.IDNegozio
                        DA = MyCastDB.NuovoDataAdapter(cmdTouchPulsante)
                        DA.Fill(DT)
                        DT.WriteXml(tmpDir & tmpFileName, XmlWriteMode.WriteSchema, False)
                        File.Copy(tmpDir & tmpFileName, tmpDir & tmpDirName & "\TouchPulsante.xml")
                        Thread.Sleep(50)
                        File.Delete(tmpDir & tmpFileName)
                        Thread.Sleep(50)

                        lstExpFiles.Add(tmpDir & tmpDirName & "\TouchPulsante.xml")
                    End Using
                    tx.Complete()
                Catch ex As Exception
                    Throw ex
                End Try
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Writes PromoArticoliD.xml in SERVER mode with the same date window and store filter as the
    ''' PromoArticoliT export, so both files cover the same period when called with the same
    ''' arguments on the same day.
    ''' </summary>
    Private Sub expPromoArticoliD(Negozio As NegoziManager.Negozio, Optional ByVal SoloUltimiModificati As Boolean = False)
        Dim dtades As DateTime
        If CFGManager.Modalita.ToUpper = "SERVER" Then
            Using tx As New TransactionScope(TransactionScopeOption.Required, fendalia.common.SQLDatabase.objTO)
                Try

                    Using cn As Common.DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
                        tmpFileName = IO.Path.GetRandomFileName
                        System.IO.Directory.CreateDirectory(tmpDir & tmpDirName)
                        DT = New DataTable("PromoArticoliD")

                        If SoloUltimiModificati Then
                            ' Same rule as the PromoArticoliT export: today minus
                            ' GiorniDiSincronizzazione days, replaced by the date part of
                            ' dataRicezioneDaServer when one is set.
                            dtades = DateSerial(Now.Year, Now.Month, Now.Day - CFGManager.GiorniDiSincronizzazione)
                            If Negozio.dataRicezioneDaServer IsNot Nothing _
                                AndAlso Negozio.dataRicezioneDaServer > DateTime.MinValue Then
                                dtades = Negozio.dataRicezioneDaServer.Value.Date
                            End If
                            cmdUltimePromoArticoliDPerClient.Connection = cn
                            cmdUltimePromoArticoliDPerClient.Parameters.Item("@DataRichiesta").Value = dtades
                            cmdUltimePromoArticoliDPerClient.Parameters.Item("@IDNegozio").Value = Negozio.IDNegozio
                            DA = MyCastDB.NuovoDataAdapter(cmdUltimePromoArticoliDPerClient)
                        Else
                            cmdPromoArticoliDPerClient.Connection = cn
                            cmdPromoArticoliDPerClient.Parameters.Item("@IDNegozio").Value = Negozio.IDNegozio
                            DA = MyCastDB.NuovoDataAdapter(cmdPromoArticoliDPerClient)
                        End If

                        DA.Fill(DT)
                        DT.WriteXml(tmpDir & tmpFileName, XmlWriteMode.WriteSchema, False)
                        File.Copy(tmpDir & tmpFileName, tmpDir & tmpDirName & "\PromoArticoliD.xml")
                        Thread.Sleep(50)
                        File.Delete(tmpDir & tmpFileName)
                        Thread.Sleep(50)

                        lstExpFiles.Add(tmpDir & tmpDirName & "\PromoArticoliD.xml")
                    End Using
                    tx.Complete()
                Catch ex As Exception
                    Throw ex
                End Try
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Writes Promozioni.xml in SERVER mode; neither command receives the store ID, so Negozio only
    ''' matters for the start date in incremental mode.
    ''' </summary>
    Private Sub expPromozioni(Negozio As NegoziManager.Negozio, Optional ByVal SoloUltimiModificati As Boolean = False)
        Dim dtades As DateTime
        If CFGManager.Modalita.ToUpper = "SERVER" Then
            Using tx As New TransactionScope(TransactionScopeOption.Required, fendalia.common.SQLDatabase.objTO)
                Try

                    Using cn As Common.DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
                        tmpFileName = IO.Path.GetRandomFileName
                        System.IO.Directory.CreateDirectory(tmpDir & tmpDirName)
                        DT = New DataTable("Promozioni")

                        If SoloUltimiModificati Then
                            ' Unlike the promo article exports, the fallback is a fixed early date
                            ' rather than a window of GiorniDiSincronizzazione days, so a store
                            ' with no recorded receipt is not limited to recent days.
                            dtades = DateSerial(1900, 1, 1)
                            If Negozio.dataRicezioneDaServer IsNot Nothing _
                                AndAlso Negozio.dataRicezioneDaServer > DateTime.MinValue Then
                                dtades = Negozio.dataRicezioneDaServer.Value.Date
                            End If
                            cmdUltimePromozioniPerClient.Connection = cn
                            cmdUltimePromozioniPerClient.Parameters.Item("@DataRichiesta").Value = dtades
                            DA = MyCastDB.NuovoDataAdapter(cmdUltimePromozioniPerClient)
                        Else
                            ' Full export: the command gets no parameter values here.
                            cmdPromozioniPerClient.Connection = cn
                            DA = MyCastDB.NuovoDataAdapter(cmdPromozioniPerClient)
                        End If

                        DA.Fill(DT)
                        DT.WriteXml(tmpDir & tmpFileName, XmlWriteMode.WriteSchema, False)
                        File.Copy(tmpDir & tmpFileName, tmpDir & tmpDirName & "\Promozioni.xml")
                        Thread.Sleep(50)
                        File.Delete(tmpDir & tmpFileName)
                        Thread.Sleep(50)

                        lstExpFiles.Add(tmpDir & tmpDirName & "\Promozioni.xml")
                    End Using
                    tx.Complete()
                Catch ex As Exception
                    Throw ex
                End Try
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Writes Fidelity.xml in any mode. SERVER mode reads client fidelity rows, all of them or from
    ''' a start date; any other mode first runs cmdModFidelityPerServer and then reads with
    ''' cmdFidelityPerServer.
    ''' </summary>
    Private Sub expFidelity(Negozio As NegoziManager.Negozio, Optional ByVal SoloUltimiModificati As Boolean = False)
        Dim dtades As DateTime
        Using tx As New TransactionScope(TransactionScopeOption.Required, fendalia.common.SQLDatabase.objTO)
            Try
                Using cn As Common.DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
                    ' These steps run before the mode check, so in every mode the random name is
                    ' set and the export folder exists.
                    tmpFileName = IO.Path.GetRandomFileName
                    System.IO.Directory.CreateDirectory(tmpDir & tmpDirName)
                    If CFGManager.Modalita.ToUpper = "SERVER" Then
                        DT = New DataTable("Fidelity")

                        If SoloUltimiModificati Then
                            dtades = DateSerial(1900, 1, 1)
                            If Negozio.dataRicezioneDaServer IsNot Nothing _
                                AndAlso Negozio.dataRicezioneDaServer > DateTime.MinValue Then
                                dtades = Negozio.dataRicezioneDaServer.Value.Date
                            End If
                            cmdUltimeFidelityPerClient.Connection = cn
                            cmdUltimeFidelityPerClient.Parameters.Item("@DataRichiesta").Value = dtades
                            DA = MyCastDB.NuovoDataAdapter(cmdUltimeFidelityPerClient)
                        Else
                            cmdFidelityPerClient.Connection = cn
                            DA = MyCastDB.NuovoDataAdapter(cmdFidelityPerClient)
                        End If
                    Else
                        cmdModFidelityPerServer.Connection = cn
                        ' This statement runs on the same enlisted connection before the read, so
                        ' its changes are visible to the following Fill and roll back with it if
                        ' the export throws before tx.Complete.
                        cmdModFidelityPerServer.ExecuteNonQuery()
                        DT = New DataTable("Fidelity")
                        cmdFidelityPerServer.Connection = cn
                        DA = MyCastDB.NuovoDataAdapter(cmdFidelityPerServer)
                    End If

                    DA.Fill(DT)
                    DT.WriteXml(tmpDir & tmpFileName, XmlWriteMode.WriteSchema, False)
                    File.Copy(tmpDir & tmpFileName, tmpDir & tmpDirName & "\Fidelity.xml")
                    Thread.Sleep(50)
                    File.Delete(tmpDir & tmpFileName)
                    Thread.Sleep(50)

                    lstExpFiles.Add(tmpDir & tmpDirName & "\Fidelity.xml")
                End Using
                tx.Complete()
            Catch ex As Exception
                Throw ex
            End Try
        End Using

    End Sub

    ''' <summary>
    ''' Exports MovimentiFidelity.xml only outside SERVER mode, after running
    ''' cmdModMovimentiFidelityPerServer in the same transaction; Negozio and SoloUltimiModificati
    ''' are not used.
    ''' </summary>
    Private Sub expMovimentiFidelity(Negozio As NegoziManager.Negozio, Optional ByVal SoloUltimiModificati As Boolean = False)
        Using tx As New TransactionScope(TransactionScopeOption.Required, fendalia.common.SQLDatabase.objTO)
            Try

                Using cn As Common.DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
                    tmpFileName = IO.Path.GetRandomFileName
                    System.IO.Directory.CreateDirectory(tmpDir & tmpDirName)
                    If CFGManager.Modalita.ToUpper = "SERVER" Then
                        ' No movements command exists for SERVER mode, so nothing is exported.
                        tx.Complete()
                        ' Exit Sub inside the Using blocks still disposes the connection and the
                        ' scope; because Complete was called first, the scope commits rather than
                        ' rolls back, and lstExpFiles gets no entry.
                        Exit Sub
                    Else
                        cmdModMovimentiFidelityPerServer.Connection = cn
                        ' Runs before the read in the same transaction, so its changes are visible
                        ' to Fill and are undone if the export throws before Complete.
                        cmdModMovimentiFidelityPerServer.ExecuteNonQuery()
                        DT = New DataTable("MovFidelity")
                        cmdMovimentiFidelityPerServer.Connection = cn
                        DA = MyCastDB.NuovoDataAdapter(cmdMovimentiFidelityPerServer)
                    End If

                    DA.Fill(DT)
                    DT.WriteXml(tmpDir & tmpFileName, XmlWriteMode.WriteSchema, False)
                    File.Copy(tmpDir & tmpFileName, tmpDir & tmpDirName & "\MovimentiFidelity.xml")
                    Thread.Sleep(50)
                    File.Delete(tmpDir & tmpFileName)
                    Thread.Sleep(50)

                    lstExpFiles.Add(tmpDir & tmpDirName & "\MovimentiFidelity.xml")
                End Using
                tx.Complete()
            Catch ex As Exception
                Throw ex
            End Try
        End Using

    End Sub

    ''' <summary>
    ''' Writes PromozioniFidelity.xml in any mode. SERVER mode filters by store ID, adding a start
    ''' date when SoloUltimiModificati is set; other modes run cmdModPromoFidelityPerServer and then
    ''' read with cmdPromoFidelityPerServer, with no store filter.
    ''' </summary>
    Private Sub expPromozioniFidelity(Negozio As NegoziManager.Negozio, Optional ByVal SoloUltimiModificati As Boolean = False)
        Dim dtades As DateTime
        Using tx As New TransactionScope(TransactionScopeOption.Required, fendalia.common.SQLDatabase.objTO)
            Try

                Using cn As Common.DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
                    tmpFileName = IO.Path.GetRandomFileName
                    System.IO.Directory.CreateDirectory(tmpDir & tmpDirName)
                    If CFGManager.Modalita.ToUpper = "SERVER" Then
                        DT = New DataTable("PromoFidelity")
                        If SoloUltimiModificati Then
                            dtades = DateSerial(1900, 1, 1)
                            If Negozio.dataRicezioneDaServer IsNot Nothing _
                                AndAlso Negozio.dataRicezioneDaServer > DateTime.MinValue Then
                                dtades = Negozio.dataRicezioneDaServer.Value.Date
                            End If
                            cmdUltimePromoFidelityPerClient.Connection = cn
                            ' Parameters are set by name, so the order of these two assignments
                            ' does not matter.
                            cmdUltimePromoFidelityPerClient.Parameters.Item("@IDNegozio").Value = Negozio.IDNegozio
                            cmdUltimePromoFidelityPerClient.Parameters.Item("@DataRichiesta").Value = dtades
                            DA = MyCastDB.NuovoDataAdapter(cmdUltimePromoFidelityPerClient)
                        Else
                            cmdPromoFidelityPerClient.Connection = cn
                            cmdPromoFidelityPerClient.Parameters.Item("@IDNegozio").Value = Negozio.IDNegozio
                            DA = MyCastDB.NuovoDataAdapter(cmdPromoFidelityPerClient)
                        End If

                    Else
                        cmdModPromoFidelityPerServer.Connection = cn
                        cmdModPromoFidelityPerServer.ExecuteNonQuery()
                        DT = New DataTable("PromoFidelity")
                        cmdPromoFidelityPerServer.Connection = cn
                        DA = MyCastDB.NuovoDataAdapter(cmdPromoFidelityPerServer)
                    End If

                    DA.Fill(DT)
                    DT.WriteXml(tmpDir & tmpFileName, XmlWriteMode.WriteSchema, False)
                    File.Copy(tmpDir & tmpFileName, tmpDir & tmpDirName & "\PromozioniFidelity.xml")
                    Thread.Sleep(50)
                    File.Delete(tmpDir & tmpFileName)
                    Thread.Sleep(50)

                    lstExpFiles.Add(tmpDir & tmpDirName & "\PromozioniFidelity.xml")
                End Using
                tx.Complete()
            Catch ex As Exception
                Throw ex
            End Try
        End Using

    End Sub

    ''' <summary>
    ''' Writes BuoniSconto.xml in any mode, with the same split as the Fidelity export: client
    ''' commands filtered only by date in SERVER mode, or a modifying command followed by a read in
    ''' other modes.
    ''' </summary>
    Private Sub expBuoniSconto(Negozio As NegoziManager.Negozio, Optional ByVal SoloUltimiModificati As Boolean = False)
        Dim dtades As DateTime
        Using tx As New TransactionScope(TransactionScopeOption.Required, fendalia.common.SQLDatabase.objTO)
            Try

                Using cn As Common.DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
                    tmpFileName = IO.Path.GetRandomFileName
                    System.IO.Directory.CreateDirectory(tmpDir & tmpDirName)
                    If CFGManager.Modalita.ToUpper = "SERVER" Then
                        DT = New DataTable("BuoniSconto")
                        If SoloUltimiModificati Then
                            dtades = DateSerial(1900, 1, 1)
                            If Negozio.dataRicezioneDaServer IsNot Nothing _
                                AndAlso Negozio.dataRicezioneDaServer > DateTime.MinValue Then
                                dtades = Negozio.dataRicezioneDaServer.Value.Date
                            End If
                            cmdUltimiBuoniPerClient.Connection = cn
                            cmdUltimiBuoniPerClient.Parameters.Item("@DataRichiesta").Value = dtades
                            DA = MyCastDB.NuovoDataAdapter(cmdUltimiBuoniPerClient)
                        Else
                            cmdBuoniPerClient.Connection = cn
                            DA = MyCastDB.NuovoDataAdapter(cmdBuoniPerClient)
                        End If
                    Else
                        cmdModBuoniPerServer.Connection = cn
                        ' The modifying command and the read share the transaction, so the read
                        ' sees its changes and both roll back together on failure.
                        cmdModBuoniPerServer.ExecuteNonQuery()
                        DT = New DataTable("BuoniSconto")
                        cmdBuoniPerServer.Connection = cn
                        DA = MyCastDB.NuovoDataAdapter(cmdBuoniPerServer)
                    End If
                    DA.Fill(DT)
                    DT.WriteXml(tmpDir & tmpFileName, XmlWriteMode.WriteSchema, False)
                    File.Copy(tmpDir & tmpFileName, tmpDir & tmpDirName & "\BuoniSconto.xml")
                    Thread.Sleep(50)
                    File.Delete(tmpDir & tmpFileName)
                    Thread.Sleep(50)

                    lstExpFiles.Add(tmpDir & tmpDirName & "\BuoniSconto.xml")
                End Using
                tx.Complete()
            Catch ex As Exception
                ' Unlike the other exports, failures here are wrapped in a new exception whose
                ' message names this method, so callers can tell which export failed while the
                ' original error stays available as InnerException.
                Throw New Exception("Errore in expBuoniSconto", ex)
            End Try
        End Using

    End Sub

#End Region

#End Region

End Class
End Namespace
