' Each private sub here runs one query and saves the result as a fixed-name XML file
' (Scontrini.xml, ScontriniPromo.xml, Fatture.xml, Trasferimenti.xml, Giacenze.xml, Tirella.xml,
' Iva.xml, MovInv.xml) in the folder tmpDir & tmpDirName, then appends that path to lstExpFiles.
' Every sub follows the same sequence: open a transaction scope and a connection, pick a command,
' fill the shared DT through the shared DA, write DT with its schema to a random temporary name,
' copy it to the final name, delete the temporary file, and complete the scope. Five of them
' branch on CFGManager.Modalita. In SERVER mode they select the given store's rows, often from a
' start date. In any other mode they first run one or two update commands and then select the rows
' to send. DT, DA, tmpFileName and the command objects are instance fields that each call
' overwrites, so these subs must run one at a time on a given SyncManager.
#Region "Imports"

Imports System.IO
Imports System.Data.SqlClient
Imports DorvoRio.Manager.NegoziManager
Imports System.Data.Common
Imports System.Transactions
Imports DorvoRio.Manager.Giacenze
Imports DorvoRio.Manager.Fattura
Imports DorvoRio.Manager.BaseProducts

#End Region

Namespace Manager

    Partial Public Class SyncManager

#Region "Funzioni Locali"

        ''' <summary>
        ''' In SERVER mode this sub always uses the date-filtered command, whatever
        ''' SoloUltimiModificati holds. In any other mode, two update commands run before
        ''' cmdScontriniPerServer reads the store's rows.
        ''' </summary>
        Private Sub expScontrini(Negozio As Negozio, Optional ByVal SoloUltimiModificati As Boolean = False, Optional ByVal daData As Date = #12:00:00 AM#)
            ' The connection is opened inside this scope, so it can join the ambient transaction.
            ' Provided it enlists, the update commands in the client branch take effect only when
            ' ts.Complete is reached after the file has been written.
            Using ts As New TransactionScope(TransactionScopeOption.Required, fendalia.common.SQLDatabase.objTO)
                Try
                    Using nconn As DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
                        ' The intermediate file goes directly under tmpDir, not into tmpDirName.
                        ' tmpDir must therefore end with a path separator for this file and the
                        ' final folder to land inside it.
                        tmpFileName = Path.GetRandomFileName()
                        ' CreateDirectory does nothing when the folder already exists, so all the
                        ' exports of one run share the same tmpDirName folder.
                        Directory.CreateDirectory(tmpDir & tmpDirName)
                        ' ToUpper makes the mode check case-insensitive: "server" and "Server"
                        ' also take this branch, and every other value takes the client branch.
                        If CFGManager.Modalita.ToUpper = "SERVER" Then
                            DT = New DataTable("TabellaImportata")
                            ' DateSerial lets the day go to zero or below and rolls back into
                            ' earlier months. For example, on the 3rd of a month with
                            ' GiorniDiSincronizzazione = 5, the day argument is -2. If the
                            ' previous month has 30 days, the result is its 28th.
                            Dim DataRichiesta As Date = DateSerial(Now.Year, Now.Month, Now.Day - CFGManager.GiorniDiSincronizzazione)
                            ' The start date is chosen in order of precedence. First comes daData,
                            ' if the caller passed one, with its time of day kept. Next comes the
                            ' date part of the store's dataInvioAServer, if set. Last comes the
                            ' days-back date. The default daData, #12:00:00 AM#, equals
                            ' Date.MinValue, so it never passes the > test.
                            If daData > Date.MinValue Then DataRichiesta = daData Else If Negozio.dataInvioAServer.HasValue AndAlso Negozio.dataInvioAServer.Value > Date.MinValue Then DataRichiesta = Negozio.dataInvioAServer.Value.Date

                            cmdUltimiScontriniPerClient.Connection = nconn
                            cmdUltimiScontriniPerClient.Parameters("@IDNegozio").Value = Negozio.IDNegozio
                            cmdUltimiScontriniPerClient.Parameters("@DataRichiesta").Value = DataRichiesta

                            ' Only the adapter is chosen inside the branch. Filling, writing and
                            ' copying happen after it, so both modes share the same file steps.
                            DA = MyCastDB.NuovoDataAdapter(cmdUltimiScontriniPerClient)
                        Else

                            cmdModScontriniDPerServer.Connection = nconn
                            ' Both updates run on the same connection before the read. If either
                            ' throws, no read or file happens, and the scope is left without
                            ' Complete.
                            cmdModScontriniDPerServer.ExecuteNonQuery()

                            cmdModScontriniTPerServer.Connection = nconn
                            cmdModScontriniTPerServer.ExecuteNonQuery()
                            ' The name given to DT is written into the XML, so the two modes
                            ' produce files whose table is named differently ("TabellaImportata"
                            ' against "Articolo").
                            DT = New DataTable("Articolo")

                            cmdScontriniPerServer.Connection = nconn
                            cmdScontriniPerServer.Parameters("@IDNegozio").Value = Negozio.IDNegozio
                            DA = MyCastDB.NuovoDataAdapter(cmdScontriniPerServer)
                        End If

                        ' Fill loads every row the chosen command returns into the freshly created
                        ' DT. An empty result still produces a file holding only the schema.
                        DA.Fill(DT)

                        ' WriteSchema embeds the column definitions, so the file can be read back
                        ' into a typed DataTable. Passing False for writeHierarchy writes DT
                        ' alone.
                        DT.WriteXml(tmpDir & tmpFileName, XmlWriteMode.WriteSchema, False)

                        ' File.Copy without overwrite throws if Scontrini.xml already exists in
                        ' the folder. A second export of the same kind into the same tmpDirName
                        ' therefore fails, and the scope rolls back.
                        File.Copy(tmpDir & tmpFileName, tmpDir & tmpDirName & "\Scontrini.xml")
                        ' Each pause blocks the calling thread for 50 ms, adding 100 ms per
                        ' exported file.
                        Threading.Thread.Sleep(50)
                        File.Delete(tmpDir & tmpFileName)
                        Threading.Thread.Sleep(50)
                        ' The path is recorded only after the final file exists and the temporary
                        ' one is gone. A call that throws earlier adds nothing to lstExpFiles.
                        lstExpFiles.Add(tmpDir & tmpDirName & "\Scontrini.xml")

                    End Using
                    ' Completing only after the file is in place ties any database changes made
                    ' above to a successful export. Disposing the scope without this call rolls
                    ' them back.
                    ts.Complete()
                Catch ex As Exception
                    ' Rethrowing leaves the Using block without ts.Complete, so the caller
                    ' receives the exception after the transaction has been abandoned.
                    Throw ex
                End Try
            End Using
        End Sub

        ''' <summary>
        ''' Same flow as expScontrini. In SERVER mode, however, SoloUltimiModificati chooses between
        ''' the date-filtered command and one that reads all the store's promo rows. In client mode
        ''' a single update command runs before the read into a table named "Promo".
        ''' </summary>
        Private Sub expScontriniPromo(Negozio As Negozio, Optional ByVal SoloUltimiModificati As Boolean = False, Optional ByVal daData As Date = #12:00:00 AM#)
            Using ts As New TransactionScope(TransactionScopeOption.Required, fendalia.common.SQLDatabase.objTO)
                Try
                    Using nconn As DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
                        tmpFileName = Path.GetRandomFileName()
                        Directory.CreateDirectory(tmpDir & tmpDirName)
                        If CFGManager.Modalita.ToUpper = "SERVER" Then
                            DT = New DataTable("TabellaImportata")

                            ' The start date is computed only when SoloUltimiModificati is True.
                            ' Otherwise no @DataRichiesta is set, and the unfiltered command is
                            ' used.
                            If SoloUltimiModificati Then

                                Dim DataRichiesta As Date = DateSerial(Now.Year, Now.Month, Now.Day - CFGManager.GiorniDiSincronizzazione)
                                If daData > Date.MinValue Then DataRichiesta = daData Else If Negozio.dataInvioAServer.HasValue AndAlso Negozio.dataInvioAServer.Value > Date.MinValue Then DataRichiesta = Negozio.dataInvioAServer.Value.Date

                                cmdUltimiScontriniPromoPerClient.Connection = nconn
                                cmdUltimiScontriniPromoPerClient.Parameters("@IDNegozio").Value = Negozio.IDNegozio
                                cmdUltimiScontriniPromoPerClient.Parameters("@DataRichiesta").Value = DataRichiesta
                                DA = MyCastDB.NuovoDataAdapter(cmdUltimiScontriniPromoPerClient)
                            Else
                                cmdScontriniPromoPerClient.Connection = nconn
                                cmdScontriniPromoPerClient.Parameters("@IDNegozio").Value = Negozio.IDNegozio

                                DA = MyCastDB.NuovoDataAdapter(cmdScontriniPromoPerClient)
                            End If
                        Else

                            cmdModScontriniTPromoPerServer.Connection = nconn
                            cmdModScontriniTPromoPerServer.ExecuteNonQuery()
                            DT = New DataTable("Promo")

                            cmdScontriniPromoPerServer.Connection = nconn
                            cmdScontriniPromoPerServer.Parameters("@IDNegozio").Value = Negozio.IDNegozio

                            DA = MyCastDB.NuovoDataAdapter(cmdScontriniPromoPerServer)
                        End If

                        DA.Fill(DT)

                        DT.WriteXml(Me.tmpDir & tmpFileName, XmlWriteMode.WriteSchema, False)

                        File.Copy(Me.tmpDir & tmpFileName, Me.tmpDir & tmpDirName & "\ScontriniPromo.xml")
                        Threading.Thread.Sleep(50)
                        File.Delete(Me.tmpDir & tmpFileName)
                        Threading.Thread.Sleep(50)
                        lstExpFiles.Add(Me.tmpDir & tmpDirName & "\ScontriniPromo.xml")

                    End Using
                    ts.Complete()
                Catch ex As Exception
                    Throw ex
                End Try
            End Using
        End Sub

        ''' <summary>
        ''' Exports Fatture.xml. In SERVER mode the table is named "FattureT", and
        ''' SoloUltimiModificati picks the date-filtered or the full command. In client mode two
        ''' update commands run first, then the read into "Fatture".
        ''' </summary>
        Private Sub expFatture(Negozio As Negozio, Optional ByVal SoloUltimiModificati As Boolean = False, Optional ByVal daData As Date = #12:00:00 AM#)
            Using ts As New TransactionScope(TransactionScopeOption.Required, fendalia.common.SQLDatabase.objTO)
                Try
                    Using nconn As DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
                        tmpFileName = Path.GetRandomFileName()
                        Directory.CreateDirectory(Me.tmpDir & tmpDirName)
                        If CFGManager.Modalita.ToUpper = "SERVER" Then
                            DT = New DataTable("FattureT")

                            If SoloUltimiModificati Then
                                Dim DataRichiesta As Date = DateSerial(Now.Year, Now.Month, Now.Day - CFGManager.GiorniDiSincronizzazione)
                                If daData > Date.MinValue Then DataRichiesta = daData Else If Negozio.dataInvioAServer.HasValue AndAlso Negozio.dataInvioAServer.Value > Date.MinValue Then DataRichiesta = Negozio.dataInvioAServer.Value.Date

                                cmdUltimeFatturePerClient.Connection = nconn
                                cmdUltimeFatturePerClient.Parameters("@IDNegozio").Value = Negozio.IDNegozio
                                cmdUltimeFatturePerClient.Parameters("@DataRichiesta").Value = DataRichiesta
                                DA = MyCastDB.NuovoDataAdapter(cmdUltimeFatturePerClient)
                            Else
                                cmdFatturePerClient.Connection = nconn
                                cmdFatturePerClient.Parameters("@IDNegozio").Value = Negozio.IDNegozio
                                DA = MyCastDB.NuovoDataAdapter(cmdFatturePerClient)
                            End If
                        Else

                            cmdModFattureDPerServer.Connection = nconn
                            cmdModFattureDPerServer.ExecuteNonQuery()

                            cmdModFattureTPerServer.Connection = nconn
                            cmdModFattureTPerServer.ExecuteNonQuery()
                            DT = New DataTable("Fatture")

                            cmdFatturePerServer.Connection = nconn
                            cmdFatturePerServer.Parameters("@IDNegozio").Value = Negozio.IDNegozio
                            ' The client read is given FatturaManager.Annullata.NonAnnullata as
                            ' @Annullata. This is the only export here that passes a second
                            ' parameter to its client-mode query.
                            cmdFatturePerServer.Parameters("@Annullata").Value = FatturaManager.Annullata.NonAnnullata
                            DA = MyCastDB.NuovoDataAdapter(cmdFatturePerServer)
                        End If

                        DA.Fill(DT)

                        DT.WriteXml(Me.tmpDir & tmpFileName, XmlWriteMode.WriteSchema, False)

                        File.Copy(Me.tmpDir & tmpFileName, Me.tmpDir & tmpDirName & "\Fatture.xml")
                        Threading.Thread.Sleep(50)
                        File.Delete(Me.tmpDir & tmpFileName)
                        Threading.Thread.Sleep(50)
                        lstExpFiles.Add(Me.tmpDir & tmpDirName & "\Fatture.xml")

                    End Using
                    ts.Complete()
                Catch ex As Exception
                    Throw ex
                End Try
            End Using
        End Sub

        ''' <summary>
        ''' Follows the same pattern as expFatture for Trasferimenti.xml, with two update commands
        ''' before the client read. Here both modes name the table "TabellaImportata".
        ''' </summary>
        Private Sub expTrasferimenti(Negozio As Negozio, Optional ByVal SoloUltimiModificati As Boolean = False, Optional ByVal daData As Date = #12:00:00 AM#)
            Using ts As New TransactionScope(TransactionScopeOption.Required, fendalia.common.SQLDatabase.objTO)
                Try
                    Using nconn As DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
                        tmpFileName = Path.GetRandomFileName()
                        Directory.CreateDirectory(tmpDir & tmpDirName)
                        If CFGManager.Modalita.ToUpper = "SERVER" Then
                            DT = New DataTable("TabellaImportata")

                            If SoloUltimiModificati Then
                                Dim DataRichiesta As Date = DateSerial(Now.Year, Now.Month, Now.Day - CFGManager.GiorniDiSincronizzazione)
                                If daData > Date.MinValue Then DataRichiesta = daData Else If Negozio.dataInvioAServer.HasValue AndAlso Negozio.dataInvioAServer.Value > Date.MinValue Then DataRichiesta = Negozio.dataInvioAServer.Value.Date

                                cmdUltimiTrasferimentiPerClient.Connection = nconn
                                cmdUltimiTrasferimentiPerClient.Parameters("@IDNegozio").Value = Negozio.IDNegozio
                                cmdUltimiTrasferimentiPerClient.Parameters("@DataRichiesta").Value = DataRichiesta
                                DA = MyCastDB.NuovoDataAdapter(cmdUltimiTrasferimentiPerClient)
                            Else
                                cmdTrasferimentiPerClient.Connection = nconn
                                cmdTrasferimentiPerClient.Parameters("@IDNegozio").Value = Negozio.IDNegozio
                                DA = MyCastDB.NuovoDataAdapter(cmdTrasferimentiPerClient)
                            End If
                        Else

                            cmdModTrasferimentiDPerServer.Connection = nconn
                            cmdModTrasferimentiDPerServer.ExecuteNonQuery()

                            cmdModTrasferimentiTPerServer.Connection = nconn
                            cmdModTrasferimentiTPerServer.ExecuteNonQuery()
                            ' The client branch uses the same table name as the SERVER branch, so
                            ' files from either mode carry the same table name.
                            DT = New DataTable("TabellaImportata")

                            cmdTrasferimentiPerServer.Connection = nconn
                            cmdTrasferimentiPerServer.Parameters("@IDNegozio").Value = Negozio.IDNegozio
                            DA = MyCastDB.NuovoDataAdapter(cmdTrasferimentiPerServer)
                        End If

                        DA.Fill(DT)

                        DT.WriteXml(Me.tmpDir & tmpFileName, XmlWriteMode.WriteSchema, False)

                        File.Copy(Me.tmpDir & tmpFileName, Me.tmpDir & tmpDirName & "\Trasferimenti.xml")
                        Threading.Thread.Sleep(50)
                        File.Delete(Me.tmpDir & tmpFileName)
                        Threading.Thread.Sleep(50)
                        lstExpFiles.Add(Me.tmpDir & tmpDirName & "\Trasferimenti.xml")

                    End Using
                    ts.Complete()
                Catch ex As Exception
                    Throw ex
                End Try
            End Using
        End Sub

        ''' <summary>
        ''' Exports Giacenze.xml with no SERVER/client branch. The same pair of commands is used in
        ''' every mode, chosen only by SoloUltimiModificati.
        ''' </summary>
        Private Sub expGiacenze(Negozio As Negozio, Optional ByVal SoloUltimiModificati As Boolean = False, Optional ByVal daData As Date = #12:00:00 AM#)
            Try
                Dim gm As New GiacenzeManager
                ' The check and any full recalculation run before, and outside, the transaction
                ' scope below, so a recalculation stays in effect even if the export later fails.
                ' Any exception from them is caught and discarded, and the export continues with
                ' whatever values are stored.
                If Not gm.VerificaGiacenzaCorretta(Negozio.IDNegozio) Then
                    'Giacenze non corrette: Ricalcolo
                    gm.RicalcoloTotaleGiacenze(Negozio.IDNegozio)
                End If
                gm = Nothing
            Catch ex As Exception

            End Try
            ' From here the flow matches the other exports: one read, then the temporary file, the
            ' copy to Giacenze.xml, the delete and the list entry.
            Using ts As New TransactionScope(TransactionScopeOption.Required, fendalia.common.SQLDatabase.objTO)
                Try
                    Using nconn As DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
                        tmpFileName = Path.GetRandomFileName()
                        Directory.CreateDirectory(Me.tmpDir & tmpDirName)
                        DT = New DataTable("TabellaImportata")

                        If SoloUltimiModificati Then
                            Dim DataRichiesta As Date = DateSerial(Now.Year, Now.Month, Now.Day - CFGManager.GiorniDiSincronizzazione)
                            ' Unlike the other exports, the fallback start date comes from the
                            ' store's dataRicezioneDaServer, not dataInvioAServer. daData still
                            ' takes precedence, and the days-back date is used when neither is
                            ' set.
                            If daData > Date.MinValue Then DataRichiesta = daData Else If Negozio.dataRicezioneDaServer.HasValue AndAlso Negozio.dataRicezioneDaServer.Value > Date.MinValue Then DataRichiesta = Negozio.dataRicezioneDaServer.Value.Date

                            cmdUltimeGiacenzePerClient.Connection = nconn
                            cmdUltimeGiacenzePerClient.Parameters("@IDNegozio").Value = Negozio.IDNegozio
                            cmdUltimeGiacenzePerClient.Parameters("@DataRichiesta").Value = DataRichiesta
                            DA = MyCastDB.NuovoDataAdapter(cmdUltimeGiacenzePerClient)
                        Else
                            cmdGiacenzePerClient.Connection = nconn
                            cmdGiacenzePerClient.Parameters("@IDNegozio").Value = Negozio.IDNegozio
                            DA = MyCastDB.NuovoDataAdapter(cmdGiacenzePerClient)
                        End If

                        DA.Fill(DT)

                        DT.WriteXml(Me.tmpDir & tmpFileName, XmlWriteMode.WriteSchema, False)
                        File.Copy(Me.tmpDir & tmpFileName, Me.tmpDir & tmpDirName & "\Giacenze.xml")
                        Threading.Thread.Sleep(50)
                        File.Delete(Me.tmpDir & tmpFileName)
                        Threading.Thread.Sleep(50)
                        lstExpFiles.Add(Me.tmpDir & tmpDirName & "\Giacenze.xml")

                    End Using
                    ts.Complete()
                Catch ex As Exception
                    Throw ex
                End Try
            End Using
        End Sub

        ''' <summary>
        ''' Exports Tirella.xml. In SERVER mode SoloUltimiModificati selects the date-filtered or
        ''' the full command. In client mode one update command runs before the read, and the table
        ''' is named "Articolo", the same name expScontrini gives its client table.
        ''' </summary>
        Private Sub expTirella(Negozio As Negozio, Optional ByVal SoloUltimiModificati As Boolean = False, Optional ByVal daData As Date = #12:00:00 AM#)
            Using ts As New TransactionScope(TransactionScopeOption.Required, fendalia.common.SQLDatabase.objTO)
                Try
                    Using nconn As DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
                        tmpFileName = Path.GetRandomFileName()
                        Directory.CreateDirectory(Me.tmpDir & tmpDirName)
                        If CFGManager.Modalita.ToUpper = "SERVER" Then
                            DT = New DataTable("TabellaImportata")

                            If SoloUltimiModificati Then
                                Dim DataRichiesta As Date = DateSerial(Now.Year, Now.Month, Now.Day - CFGManager.GiorniDiSincronizzazione)
                                If daData > Date.MinValue Then DataRichiesta = daData Else If Negozio.dataInvioAServer.HasValue AndAlso Negozio.dataInvioAServer.Value > Date.MinValue Then DataRichiesta = Negozio.dataInvioAServer.Value.Date

                                cmdUltimeTirellaPerClient.Connection = nconn
                                cmdUltimeTirellaPerClient.Parameters("@IDNegozio").Value = Negozio.IDNegozio
                                cmdUltimeTirellaPerClient.Parameters("@DataRichiesta").Value = DataRichiesta
                                DA = MyCastDB.NuovoDataAdapter(cmdUltimeTirellaPerClient)
                            Else
                                cmdTirellaPerClient.Connection = nconn
                                cmdTirellaPerClient.Parameters("@IDNegozio").Value = Negozio.IDNegozio
                                DA = MyCastDB.NuovoDataAdapter(cmdTirellaPerClient)
                            End If
                        Else

                            cmdModTirellaPerServer.Connection = nconn
                            cmdModTirellaPerServer.ExecuteNonQuery()
                            DT = New DataTable("Articolo")

                            cmdTirellaPerServer.Connection = nconn
                            cmdTirellaPerServer.Parameters("@IDNegozio").Value = Negozio.IDNegozio
                            DA = MyCastDB.NuovoDataAdapter(cmdTirellaPerServer)
                        End If

                        DA.Fill(DT)

                        DT.WriteXml(Me.tmpDir & tmpFileName, XmlWriteMode.WriteSchema, False)

                        File.Copy(Me.tmpDir & tmpFileName, Me.tmpDir & tmpDirName & "\Tirella.xml")
                        Threading.Thread.Sleep(50)
                        File.Delete(Me.tmpDir & tmpFileName)
                        Threading.Thread.Sleep(50)
                        lstExpFiles.Add(Me.tmpDir & tmpDirName & "\Tirella.xml")

                    End Using
                    ts.Complete()
                Catch ex As Exception
                    Throw ex
                End Try
            End Using
        End Sub

        ''' <summary>
        ''' Exports Iva.xml without a store or a mode check. cmdIvaPerClient is run with no
        ''' parameters set here, and all its rows are written on every call.
        ''' </summary>
        Private Sub expIva()
            Using ts As New TransactionScope(TransactionScopeOption.Required, fendalia.common.SQLDatabase.objTO)
                Try
                    Using nconn As DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
                        tmpFileName = Path.GetRandomFileName()
                        Directory.CreateDirectory(Me.tmpDir & tmpDirName)
                        DT = New DataTable("TabellaImportata")

                        cmdIvaPerClient.Connection = nconn
                        DA = MyCastDB.NuovoDataAdapter(cmdIvaPerClient)

                        DA.Fill(DT)
                        DT.WriteXml(Me.tmpDir & tmpFileName, XmlWriteMode.WriteSchema, False)
                        File.Copy(Me.tmpDir & tmpFileName, Me.tmpDir & tmpDirName & "\Iva.xml")
                        Threading.Thread.Sleep(50)
                        File.Delete(Me.tmpDir & tmpFileName)
                        Threading.Thread.Sleep(50)
                        lstExpFiles.Add(Me.tmpDir & tmpDirName & "\Iva.xml")

                    End Using
                    ts.Complete()
                Catch ex As Exception
                    Throw ex
                End Try
            End Using
        End Sub

        ''' <summary>
        ''' Exports MovInv.xml using cmdMovInvPerServer in every mode. No parameter, including the
        ''' store's identifier, is set on the command before the read.
        ''' </summary>
        Private Sub expMovInv(Negozio As Negozio)
            Using ts As New TransactionScope(TransactionScopeOption.Required, fendalia.common.SQLDatabase.objTO)
                Try
                    Using nconn As DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
                        tmpFileName = Path.GetRandomFileName()
                        Directory.CreateDirectory(Me.tmpDir & tmpDirName)
                        DT = New DataTable("TabellaImportata")

                        ' The command is bound to the new connection so that its read runs inside
                        ' this transaction scope, as in the other exports.
                        cmdMovInvPerServer.Connection = nconn
                        DA = MyCastDB.NuovoDataAdapter(cmdMovInvPerServer)

                        DA.Fill(DT)
                        DT.WriteXml(Me.tmpDir & tmpFileName, XmlWriteMode.WriteSchema, False)
                        File.Copy(Me.tmpDir & tmpFileName, Me.tmpDir & tmpDirName & "\MovInv.xml")
                        Threading.Thread.Sleep(50)
                        File.Delete(Me.tmpDir & tmpFileName)
                        Threading.Thread.Sleep(50)
                        lstExpFiles.Add(Me.tmpDir & tmpDirName & "\MovInv.xml")

                    End Using
                    ts.Complete()
                Catch ex As Exception
                    Throw ex
                End Try
            End Using
        End Sub
#End Region

#Region "Comandi"

#End Region

    End Class

End Namespace
