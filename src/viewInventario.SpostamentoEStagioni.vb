' Moves an inventory count to a different date, and trims the count by season or by continuative
' status, writing tab-separated .INV files under the Inventari folder beside the executable.
' SpostaConteggioinData first backs up the current rows through SalvaBackupInventario. It then
' sums, for each row, the movements between the new and old dates and adjusts Quantita, sending
' rows that would go negative to a FUTURE file through SegnalaFuturoInventario. The BACKUP and
' FUTURE files share the row layout of SalvaRigaInventarioSuFile. The season and continuative
' methods offer a backup through DuplicaTaBellaInventario, run one DELETE scoped to the current
' inventory and shop, then refresh the view. Shared class state is DataInventario (yyyyMMdd text),
' NumeroInventario and IDNegozio.
Imports System.Windows.Forms
Imports System.Data.Common
Imports DorvoRio.MyCastDB
Partial Public Class viewInventario
    Inherits viewBase

    ''' <summary>
    ''' After a confirmation, sets DataInventario to NuovaData and calls ricalcolaGiacenza. For each
    ''' row of this inventory and shop, it subtracts from Quantita the net movement (carico minus
    ''' venduto) recorded after NuovaData up to the old date, logs every row to a LOG file, and
    ''' saves all changes in one SubmitChanges.
    ''' </summary>
    Private Sub SpostaConteggioinData(ByVal NuovaData As Date)
        Dim cmdSelectMov As DbDataReader = Nothing
        ' The backup is written before the confirmation, so it exists even when the user answers
        ' No, and its file name carries the old date.
        SalvaBackupInventario(DataInventario, NumeroInventario, IDNegozio)
        'controllo che il formato della giacenza in data sia corretto
        Dim strGiacenzaInData As String = DataInventario
        Dim datePartAppoggio As String
        Dim dataInventarioSlash As String
        datePartAppoggio = strGiacenzaInData
        ' Rebuilds the yyyyMMdd text as dd/MM/yyyy for Date.TryParse, which reads it with the
        ' current culture; a DataInventario shorter than eight characters throws here.
        dataInventarioSlash = datePartAppoggio.Substring(6, 2) & "/" & datePartAppoggio.Substring(4, 2) & "/" & datePartAppoggio.Substring(0, 4)

        Dim DBC As DbConnection = fendalia.common.SQLDatabase.getDefaultOpenConnection()
        Dim CMD As DbCommand
        Dim cmdSelectMovimentazioneInPeriodo As String

        ' SUM without GROUP BY always returns one row, and coalesce turns an empty period into 0,
        ' so Read succeeds for each article; the lower bound is exclusive and the upper inclusive.
        cmdSelectMovimentazioneInPeriodo = "SELECT coalesce(sum([rptDisponibilita]),0) as mov ,coalesce(sum([rptVenduto]),0) as vend  FROM Movimento where  IDNegozio=@IDNegozio and idarticolo=@IDArticolo  and data > @DataMinima  and data <= @DataMassima "
        CMD = NuovoCommand(cmdSelectMovimentazioneInPeriodo, DBC)
        CMD.CommandTimeout = 1200


        CMD.Parameters.Add(NuovoParametro("@IDNegozio", tipiDati.Testo, 50))
        CMD.Parameters.Add(NuovoParametro("@IDArticolo", tipiDati.Testo, 50))
        CMD.Parameters.Add(NuovoParametro("@DataMinima", tipiDati.Data, 50))
        CMD.Parameters.Add(NuovoParametro("@DataMassima", tipiDati.Data, 50))

        Dim oldGiacenzaInData As Date
        Dim income As Integer
        Dim outcome As Integer

        ' A date that fails to parse skips the whole move and the refresh below; only the backup
        ' has been written.
        If Date.TryParse(dataInventarioSlash, oldGiacenzaInData) Then
            Dim resultMsgBox As Boolean = frmMsgBox.MostraMessaggio("Verrà spostato il conteggio degli articoli in data " & NuovaData.ToString("dd/MM/yyyy") & "." & vbCrLf & "Verrà prima ricalcolata la giacenza alla data richiesta e poi aggiornati cli articoli contati" & vbCrLf & "Si vuole procedere con l'operazione?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, "Ricalcolo Giacenze", Nothing)
            If resultMsgBox Then


                'Resetto la giacenza e rifaccio il calcolo chiedendo come ultima data quella di scrpo
                datePartAppoggio = DataInventario
                ' datePartAppoggio keeps the old yyyyMMdd text, used later to rewrite DescInv, and
                ' dataInventarioSlash keeps the old date for the FUTURE file name.
                dataInventarioSlash = datePartAppoggio.Substring(6, 2) & "/" & datePartAppoggio.Substring(4, 2) & "/" & datePartAppoggio.Substring(0, 4)
                ' DataInventario is changed before ricalcolaGiacenza is called, and the new value
                ' also names the LOG file below.
                DataInventario = NuovaData.Year.ToString("0000") & NuovaData.Month.ToString("00") & NuovaData.Day.ToString("00")
                ricalcolaGiacenza()
                'Setto la data Futura non come ora alla data minima

                NuovaData = NuovaData.AddMilliseconds(999 - NuovaData.Millisecond - 1)
                ' Together with the millisecond step above, these steps move both dates to
                ' 23:59:59.998 of their day. The whole NuovaData day is excluded by data >
                ' @DataMinima and the whole old day is included by data <= @DataMassima. Example:
                ' 10:20:30.000 adds 998 ms, 29 s, 39 min and 13 h.
                NuovaData = NuovaData.AddSeconds(59 - NuovaData.Second)
                NuovaData = NuovaData.AddMinutes(59 - NuovaData.Minute)
                NuovaData = NuovaData.AddHours(23 - NuovaData.Hour)
                oldGiacenzaInData = oldGiacenzaInData.AddMilliseconds(999 - oldGiacenzaInData.Millisecond - 1)
                oldGiacenzaInData = oldGiacenzaInData.AddSeconds(59 - oldGiacenzaInData.Second)
                oldGiacenzaInData = oldGiacenzaInData.AddMinutes(59 - oldGiacenzaInData.Minute)
                oldGiacenzaInData = oldGiacenzaInData.AddHours(23 - oldGiacenzaInData.Hour)

                ' Deferred query: it runs only when the For Each enumerates it, so rows are read
                ' after ricalcolaGiacenza, and their changes are saved by DB.SubmitChanges.
                Dim appQuery = From app In DB.DBMovimentiInventario _
                                Where app.IDNegozio = IDNegozio And app.IDInventario = NumeroInventario

                Dim FileStampaInventario As String
                Dim FileBackupInventario As String
                Dim dr As DBMovimentiInventario
                Dim wr As System.IO.StreamWriter
                CMD.Parameters("@IDNegozio").Value = IDNegozio
                ' Only movements after NuovaData and up to the old date are summed. A move to an
                ' earlier date finds movements to undo; a move to a later date gives an empty
                ' range, sums of 0 and unchanged quantities.
                CMD.Parameters("@DataMinima").Value = NuovaData
                CMD.Parameters("@DataMassima").Value = oldGiacenzaInData

                FileStampaInventario = IO.Path.GetDirectoryName(Application.ExecutablePath)
                FileBackupInventario = IO.Path.Combine(FileStampaInventario, "Archive")
                FileBackupInventario = IO.Path.Combine(FileStampaInventario, "Inventari")
                ' The LOG name joins inventory number, new DataInventario, shop and a timestamp;
                ' the Inventari folder must already exist for CreateText to succeed.
                FileStampaInventario = IO.Path.Combine(FileBackupInventario, NumeroInventario.ToString & "_" & Replace(DataInventario, "/", "-") & "_LOG_" & IDNegozio & Now.ToString("yyyyMMdd-hhmmss") & ".INV")

                wr = System.IO.File.CreateText(FileStampaInventario)
                Try
                    wr.WriteLine("IDArticolo" & vbTab & "Codice" & vbTab & "Taglia" & vbTab & "Colore" & vbTab & "Anno" & vbTab & "Stagione" & vbTab & "GiacenzaInData" & vbTab & "Quantita" & vbTab & "Carico in Periodo" & vbTab & "Vendita In Periodo" & vbTab & "Modifica" & vbTab & "Forza A 0" & vbTab & "Aggiunto")
                    ' Each row reuses the same command, changing only @IDArticolo, and its reader
                    ' is closed at the end of the iteration before the next ExecuteReader.
                    For Each dr In appQuery
                        CMD.Parameters("@IdArticolo").Value = dr.IDArticolo
                        cmdSelectMov = CMD.ExecuteReader
                        resultMsgBox = cmdSelectMov.Read
                        If resultMsgBox Then

                            income = cmdSelectMov.Item(0)
                            outcome = cmdSelectMov.Item(1)

                            Dim datoDaAggiungere As Integer
                            Dim forzaA0 As String

                            Dim inPositivo As Nullable(Of Boolean)

                            ' Flags rows whose GiacenzaInData is not negative but would fall below
                            ' zero once the net movement is removed. Example: GiacenzaInData 2,
                            ' carico 5, venduto 1 gives 2 - 4 = -2, so the row is flagged.
                            inPositivo = dr.GiacenzaInData >= 0 And dr.GiacenzaInData - (income - outcome) < 0
                            If inPositivo Then


                                datoDaAggiungere = 0
                                forzaA0 = "*"
                            Else
                                ' The logged adjustment is the negative of the net movement:
                                ' carico 3, venduto 1 logs -2.
                                datoDaAggiungere = -(income - outcome)
                                forzaA0 = ""

                            End If


                            ' Writes twelve values for the thirteen headers, leaving Aggiunto
                            ' empty after the trailing tab; Quantita is logged before it changes.
                            wr.WriteLine(dr.IDArticolo.ToString & vbTab & dr.Codice.ToString & vbTab & dr.TG.ToString & vbTab & dr.CL.ToString & vbTab & dr.Anno.ToString & vbTab & dr.Stagione.ToString & vbTab & dr.GiacenzaInData.ToString & vbTab & dr.Quantita.ToString & vbTab & income.ToString & vbTab & outcome.ToString & vbTab & datoDaAggiungere & vbTab & forzaA0 & vbTab)

                            ' Rows with no movement in the period keep their Quantita. Flagged
                            ' rows go to 0; others lose the net movement, e.g. Quantita 3 with
                            ' carico 2 and venduto 0 becomes 1.
                            If income <> 0 Or outcome <> 0 Then

                                inPositivo = dr.GiacenzaInData >= 0 And dr.GiacenzaInData - (income - outcome) < 0


                                'segnalazione futuro inventario
                                If inPositivo Then


                                    ' Written before Quantita is zeroed, so the FUTURE file keeps
                                    ' the counted quantity.
                                    SegnalaFuturoInventario(dr, dataInventarioSlash, NumeroInventario)
                                    dr.Quantita = 0

                                Else
                                    dr.Quantita = dr.Quantita - (income - outcome)
                                End If
                            End If
                            ' Runs for every row read, moved or not, replacing the old yyyyMMdd
                            ' text inside DescInv with the new one.
                            dr.DescInv = dr.DescInv.Replace(datePartAppoggio, DataInventario)
                        End If
                        cmdSelectMov.Close()
                    Next
                Finally
                    wr.Close()
                    ' Swallows any exception from this second Close, as when the loop never opened
                    ' a reader and cmdSelectMov is still Nothing.
                    Try
                        cmdSelectMov.Close()
                    Catch ex As Exception

                    End Try
                End Try

                Try

                    ' One SubmitChanges saves every modified row. On failure the error is shown
                    ' and the method ends without the refresh, while the LOG and FUTURE files stay
                    ' written.
                    DB.SubmitChanges()


                Catch ex As Exception
                    frmDorvoRio.segnalaErrore("Errore:" & ex.Message)

                    Exit Sub
                End Try
            End If
            ' Also runs when the user declines the confirmation, as long as the old date parsed.
            visualizzaDati(1, IDNegozio, NumeroInventario, False, CodiceArticolo)

        End If

    End Sub

    ''' <summary>
    ''' Appends one row to the FUTURE file of this inventory and shop, named after the old date with
    ''' slashes turned into dashes. The file is created on first use and appended on later calls, so
    ''' it collects rows across moves; the stream is opened and closed for each row.
    ''' </summary>
    Private Sub SegnalaFuturoInventario(ByRef appArticolo As DorvoRio.DBMovimentiInventario, ByVal DataInventario As String, ByVal intIDInventario As Integer)
        Dim fs As System.IO.StreamWriter
        Dim f As String

        Dim percorso As String = IO.Path.GetDirectoryName(Application.ExecutablePath)
        Dim archivios As String = IO.Path.Combine(percorso, "Archive")
        archivios = IO.Path.Combine(percorso, "Inventari")


        f = IO.Path.Combine(archivios, intIDInventario.ToString & "_" & Replace(DataInventario, "/", "-") & "_FUTURE_" & IDNegozio & ".INV")

        If Not System.IO.File.Exists(f) Then
            fs = System.IO.File.CreateText(f)

        Else
            fs = System.IO.File.AppendText(f)

        End If
        SalvaRigaInventarioSuFile(appArticolo, fs)
        fs.Close()
    End Sub
    ''' <summary>
    ''' Writes one tab-separated line: IDArticolo, BarCode, Codice, TG, CL, Descrizione, Prezzo,
    ''' Quantita, Anno, Stagione. The caller owns the stream and closes it.
    ''' </summary>
    Private Sub SalvaRigaInventarioSuFile(ByRef appArticolo As DorvoRio.DBMovimentiInventario, ByRef myStream As System.IO.StreamWriter)
        myStream.WriteLine(appArticolo.IDArticolo & vbTab & appArticolo.BarCode & vbTab & appArticolo.Codice & vbTab & appArticolo.TG & vbTab & appArticolo.CL & vbTab & appArticolo.Descrizione & vbTab & appArticolo.Prezzo.ToString & vbTab & appArticolo.Quantita.ToString & vbTab & appArticolo.Anno & vbTab & appArticolo.Stagione)


    End Sub

    ''' <summary>
    ''' Writes every row with this inventory number to the BACKUP file, overwriting an earlier
    ''' backup with the same name. Rows are filtered by inventory number only, and Finally closes
    ''' the file even if reading the rows fails.
    ''' </summary>
    Private Sub SalvaBackupInventario(ByVal DataInventario As String, ByVal intIDInventario As Integer, ByVal idNegozioFile As String)

        Dim lists As System.Linq.IQueryable(Of DBMovimentiInventario)

        Dim dr As DBMovimentiInventario
        Dim wr As System.IO.StreamWriter
        Dim FileBackupInventario As String
        Dim percorso As String = IO.Path.GetDirectoryName(Application.ExecutablePath)
        Dim archiveB As String = IO.Path.Combine(percorso, "Archive")
        archiveB = IO.Path.Combine(percorso, "Inventari")
        FileBackupInventario = IO.Path.Combine(archiveB, intIDInventario.ToString & "_" & Replace(DataInventario, "/", "-") & "_BACKUP_" & IDNegozio & ".INV")
        wr = System.IO.File.CreateText(FileBackupInventario)
        Try
            lists = From appRiga In DB.DBMovimentiInventario Where appRiga.IDInventario = intIDInventario

            For Each dr In lists
                SalvaRigaInventarioSuFile(dr, wr)
            Next
        Finally
            wr.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Creates the Archive and Inventari folders beside the executable when missing; the file
    ''' writers above write only into Inventari and do not create it.
    ''' </summary>
    Private Sub ControlloPresenzaDirectory()
        Dim percorso As String = IO.Path.GetDirectoryName(Application.ExecutablePath)
        Dim archiveDir As String = IO.Path.Combine(percorso, "Archive")
        If Not System.IO.Directory.Exists(archiveDir) Then
            System.IO.Directory.CreateDirectory(archiveDir)
        End If
        archiveDir = IO.Path.Combine(percorso, "Inventari")
        If Not System.IO.Directory.Exists(archiveDir) Then
            System.IO.Directory.CreateDirectory(archiveDir)
        End If

    End Sub
    ''' <summary>
    ''' After a Yes, optSuDB copies the whole MovimentiInventario table, all inventories and shops,
    ''' into a new table, and optSuFile writes the BACKUP file. Answering No skips both, yet the
    ''' caller continues. Each step has its own Try, so a failed database copy is only logged and
    ''' the file backup still runs.
    ''' </summary>
    Private Sub DuplicaTaBellaInventario(ByVal optSuDB As Boolean, ByVal optSuFile As Boolean)
        'Creo una copia della tabella inventario per sicurezza
        If Not frmMsgBox.MostraMessaggio("Si vuole creare una copia di backup dell'inventario prima di procedere con l'operazione?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, Nothing, Nothing) Then
            'uscita
            Exit Sub
        End If

        Try
            If optSuDB Then
                Dim cmd As DbCommand
                Dim DBC As DbConnection = fendalia.common.SQLDatabase.getDefaultOpenConnection()
                ' SELECT INTO creates the target table, so its name must not exist yet; the
                ' timestamp to the second keeps runs at least a second apart distinct.
                cmd = NuovoCommand("SELECT * INTO Inventario_" & Now.ToString("yyyyMMdd_HHmmss") & " FROM MovimentiInventario", DBC)
                cmd.ExecuteNonQuery()

            End If
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("DuplicaTabellaInventario", "Errore nel backup della tabella inventario su DB ", ex)
        End Try

        Try
            If optSuFile Then
                SalvaBackupInventario(DataInventario, NumeroInventario, IDNegozio)
            End If


        Catch ex As Exception
            fendalia.common.MyLog.SystemError("DuplicaTabellaInventario", "Errore nel backup su file dell'inventario", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes from the current inventory and shop the non-continuative rows of the chosen year and
    ''' season, after offering a database backup.
    ''' </summary>
    Private Sub EliminaStagione()
        Dim appValore As String
        Dim FrmStagione As New frmSelezioneStagione(Manager.CFGManager.StagioneCorrente, "Stagione da Eliminare", "Stagione da eliminarre dall'elenco attuale degli articoli in inventario", "Indicare la stagione di cui NON si vuole fare l'inventario. Tutti gli articoli della stagione indicata saranno esclusi dall'inventario. I continuativi non sono inclusi nell'operazione")

        If FrmStagione.ShowDialog = System.Windows.Forms.DialogResult.OK Then

            Try
                Dim CMD As DbCommand
                Dim strCmd As String
                Dim DBC As DbConnection
                Dim stagioneAppoggio As String

                DuplicaTaBellaInventario(True, False)

                ' The LEFT JOIN keeps inventory rows with no Articolo match; their Continuativo is
                ' null, so they count as non-continuative and are deleted when year and season
                ' match.
                strCmd = "delete FROM [MovimentiInventario]  FROM [MovimentiInventario] LEFT JOIN Articolo on [MovimentiInventario].idArticolo=Articolo.IDArticolo " & _
                         " where [MovimentiInventario].Anno=@Anno  and ([MovimentiInventario].Stagione=@Stag1 or [MovimentiInventario].Stagione=@Stag2) " & _
                                  "  and (Articolo.Continuativo='' or Articolo.Continuativo is null)  AND (IdInventario = @IDInventario AND IDNegozio = @IDNegozio) "
                DBC = fendalia.common.SQLDatabase.getDefaultOpenConnection()
                CMD = NuovoCommand(strCmd, DBC)

                CMD.Parameters.Add(NuovoParametro("@Anno", tipiDati.Testo, 5))
                CMD.Parameters.Add(NuovoParametro("@Stag1", tipiDati.Testo, 5))
                CMD.Parameters.Add(NuovoParametro("@Stag2", tipiDati.Testo, 5))
                CMD.Parameters.Add(NuovoParametro("@IDInventario", tipiDati.Intero, 50))
                CMD.Parameters.Add(NuovoParametro("@IDNegozio", tipiDati.Testo, 10))

                CMD.Parameters("@IDInventario").Value = NumeroInventario
                CMD.Parameters("@IDNegozio").Value = IDNegozio

                appValore = FrmStagione.SoloAnno
                ' Only the last two characters of the year are compared with Anno; a year shorter
                ' than two characters throws and lands in the Catch.
                appValore = appValore.Substring(appValore.Length - 2, 2)
                CMD.Parameters("@Anno").Value = appValore

                stagioneAppoggio = FrmStagione.SoloStagione

                ' A two-letter season matches either letter, e.g. 'AB' matches Stagione 'A' or
                ' 'B'. Characters after the second are ignored, and a single value fills both
                ' parameters.
                If stagioneAppoggio.Length > 1 Then
                    CMD.Parameters("@Stag1").Value = stagioneAppoggio.Substring(0, 1)
                    CMD.Parameters("@Stag2").Value = stagioneAppoggio.Substring(1, 1)
                Else
                    CMD.Parameters("@Stag1").Value = stagioneAppoggio
                    CMD.Parameters("@Stag2").Value = stagioneAppoggio
                End If


                CMD.ExecuteNonQuery()
                visualizzaDati(1, IDNegozio, NumeroInventario, False, "")
                frmMsgBox.MostraMessaggio("Operazione completata", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Catch ex As Exception
                frmMsgBox.MostraMessaggio("Errore nella procedura di eliminazione della stagione", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                fendalia.common.MyLog.SystemError("viewInventario", "Errore nella procedura di eliminazione della stagione", ex)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Counterpart of EliminaStagione: deletes the non-continuative rows of this inventory and shop
    ''' that are not of the chosen year and season.
    ''' </summary>
    Private Sub MantieniStagione()
        'NON SONO CONSIDERATI I CONTINUATIVI

        Dim appValore As String
        Dim FrmStagione As New frmSelezioneStagione(Manager.CFGManager.StagioneCorrente, "Stagione da mantenere", "Stagione da mantenere nell'attuale inventario", "Indicare la stagione di cui si vuole fare l'inventario. Tutti gli articoli NON della stagione indicata saranno esclusi dall'inventario. I continuativi non sono inclusi nell'operazione")
        If FrmStagione.ShowDialog = System.Windows.Forms.DialogResult.OK Then

            Try
                Dim CMD As DbCommand
                Dim strCmd As String
                Dim DBC As DbConnection
                Dim stagioneAppoggio As String
                DuplicaTaBellaInventario(True, False)

                'Elimino tutti gli articoli non appartenenti alla stagione scelta
                strCmd = "delete FROM [MovimentiInventario]  FROM [MovimentiInventario] LEFT JOIN Articolo on [MovimentiInventario].idArticolo=Articolo.IDArticolo " & _
                         " where NOT ([MovimentiInventario].Anno=@Anno  and ([MovimentiInventario].Stagione=@Stag1 or [MovimentiInventario].Stagione=@Stag2)) " & _
                                  "  and (Articolo.Continuativo='' or Articolo.Continuativo is null)  AND (IdInventario = @IDInventario AND IDNegozio = @IDNegozio) "
                ' A row is deleted only when the NOT condition is true; a null Anno or Stagione
                ' can make it unknown, keeping the row, e.g. a null Anno with a matching Stagione.
                DBC = fendalia.common.SQLDatabase.getDefaultOpenConnection()
                CMD = NuovoCommand(strCmd, DBC)

                CMD.Parameters.Add(NuovoParametro("@Anno", tipiDati.Testo, 5))
                CMD.Parameters.Add(NuovoParametro("@Stag1", tipiDati.Testo, 5))
                CMD.Parameters.Add(NuovoParametro("@Stag2", tipiDati.Testo, 5))
                CMD.Parameters.Add(NuovoParametro("@IDInventario", tipiDati.Intero, 50))
                CMD.Parameters.Add(NuovoParametro("@IDNegozio", tipiDati.Testo, 10))

                CMD.Parameters("@IDInventario").Value = NumeroInventario
                CMD.Parameters("@IDNegozio").Value = IDNegozio
                appValore = FrmStagione.SoloAnno
                appValore = appValore.Substring(appValore.Length - 2, 2)
                CMD.Parameters("@Anno").Value = appValore
                stagioneAppoggio = FrmStagione.SoloStagione

                If stagioneAppoggio.Length > 1 Then
                    CMD.Parameters("@Stag1").Value = stagioneAppoggio.Substring(0, 1)
                    CMD.Parameters("@Stag2").Value = stagioneAppoggio.Substring(1, 1)
                Else
                    CMD.Parameters("@Stag1").Value = stagioneAppoggio
                    CMD.Parameters("@Stag2").Value = stagioneAppoggio
                End If

                CMD.ExecuteNonQuery()
                visualizzaDati(1, IDNegozio, NumeroInventario, False, "")
                frmMsgBox.MostraMessaggio("Operazione completata", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Catch ex As Exception
                frmMsgBox.MostraMessaggio("Errore nella procedura di Mantenimento della stagione", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                fendalia.common.MyLog.SystemError("viewInventario", "Errore nella procedura di Mantenimento della stagione", ex)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Takes the continuative articles out of the current count ("Elimina Continuativi"), or keeps
    ''' only them ("Mantieni Solo Continuativi"): continuative are the articles whose Continuativo is
    ''' set, as the season commands count them.
    ''' </summary>
    Private Sub EliminaContinuativi(ByVal mantieniSoloContinuativi As Boolean)
        ' No selection dialog here: the only prompt is the backup question, and the DELETE runs
        ' whatever the answer.
        Try
            DuplicaTaBellaInventario(True, False)
            ' With mantieniSoloContinuativi, the condition selects rows with empty or null
            ' Continuativo, so only continuatives remain; without it, NOT selects and deletes the
            ' rows with Continuativo set. Rows with no Articolo match count as non-continuative.
            Dim CMD As DbCommand = NuovoCommand("delete FROM [MovimentiInventario]  FROM [MovimentiInventario] LEFT JOIN Articolo on [MovimentiInventario].idArticolo=Articolo.IDArticolo " & _
                     " where " & If(mantieniSoloContinuativi, "", "NOT ") & "(Articolo.Continuativo='' or Articolo.Continuativo is null)  AND (IdInventario = @IDInventario AND IDNegozio = @IDNegozio) ", _
                     fendalia.common.SQLDatabase.getDefaultOpenConnection())
            CMD.Parameters.Add(NuovoParametro("@IDInventario", tipiDati.Intero, 50))
            CMD.Parameters.Add(NuovoParametro("@IDNegozio", tipiDati.Testo, 10))
            CMD.Parameters("@IDInventario").Value = NumeroInventario
            CMD.Parameters("@IDNegozio").Value = IDNegozio
            CMD.ExecuteNonQuery()
            visualizzaDati(1, IDNegozio, NumeroInventario, False, "")
            frmMsgBox.MostraMessaggio("Operazione completata", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore nella procedura di eliminazione dei continuativi", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            fendalia.common.MyLog.SystemError("viewInventario", "Errore nella procedura di eliminazione dei continuativi", ex)
        End Try
    End Sub
End Class
