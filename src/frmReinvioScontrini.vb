' A dialog that takes a date range and forces the sales receipts in that range to be sent to the
' server again. On OK, ReinvioDati widens the picked dates to whole days. In CLIENT mode, once the
' user confirms, it changes the sync codes of receipt detail rows inside one transaction. It then
' calls esporta, which exports the shop's data through SM and uploads the resulting files with FM
' while a splash window is shown. FM's events update and close that splash, and esporta's Finally
' closes it too. Errors are shown to the user, rethrown, and finally logged by ReinvioDati's outer
' handler.
Imports DorvoRio.fendalia.common
Imports System.ServiceProcess
Imports System.ServiceModel

Public Class frmReinvioScontrini

#Region "Variabili private della classe"
    ''' <summary>
    ''' Splash window created anew on each export and shared with the FM event handlers, which may
    ''' close it and set it to Nothing before esporta's Finally runs.
    ''' </summary>
    Private spl As frmSplashWait
    ''' <summary>
    ''' Declared WithEvents so ContinuoInvioFtp and TerminaInvioFtp receive its events; esporta
    ''' assigns a new instance on every run, which rewires those handlers.
    ''' </summary>
    Private WithEvents FM As Manager.FilesManager
    Private WithEvents SM As Manager.SyncManager
    ''' <summary>
    ''' Key used when this dialog writes to the system log.
    ''' </summary>
    Private strChiave_log As String = "frmReinvioScontrini"
#End Region
#Region "Gestione della tastiera"
    ''' <summary>
    ''' Enter always runs OK, while Escape cancels only when the cancel button is enabled.
    ''' </summary>
    Private Sub MySettingDialog_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                btnOK_Click(Me, New System.EventArgs())
            Case Keys.Escape
                If btnAnnulla.Enabled Then btnAnnulla_Click(Me, New System.EventArgs())
        End Select

    End Sub
#End Region
#Region "Gestione eventi della pagina"
    Private Sub MySettingDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Bloc As Boolean = False
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        ' The default range is the last 30 days; opened on 31 March, the start date shows 1 March.
        dtaDallaData.Value = DateAdd(DateInterval.Day, -30, Now)
        dtaAllaData.Value = Now
    End Sub


    Private Sub btnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Both ends are widened to whole days so the inclusive comparisons cover every receipt of
        ' the last day; picking 10 to 12 gives 10 at 00:00:00 through 12 at 23:59:59.
        ReinvioDati(New DateTime(dtaDallaData.Value.Year, dtaDallaData.Value.Month, dtaDallaData.Value.Day, 0, 0, 0), New DateTime(dtaAllaData.Value.Year, dtaAllaData.Value.Month, dtaAllaData.Value.Day, 23, 59, 59))
    End Sub
    Private Sub ReinvioDati(ByVal dtaDaData As DateTime, ByVal dtaAllaData As DateTime)
        Try
            Dim strQuery As String
            Dim cmdCMysql As System.Data.Common.DbCommand

            ' The status reset happens only in CLIENT mode (compared case-insensitively); in any
            ' other mode the export runs directly.
            If Manager.CFGManager.Modalita.ToUpper = "CLIENT" Then
                If frmMsgBox.MostraMessaggio("E' obbligatorio avere fatto una sincronizzazione prima di eseguire la funzione." & vbCrLf & _
                                         "Sei sicuro di voler eseguire l'operazione?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                    ' Both updates share one transaction scope, and Complete is reached only after
                    ' both have run, so the scope is left uncompleted if either throws.
                    Using scope As New System.Transactions.TransactionScope(System.Transactions.TransactionScopeOption.Required, fendalia.common.SQLDatabase.objTO)
                        Try
                            Using cTh As System.Data.Common.DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
                                Cursor.Current = Cursors.WaitCursor
                                ' Rows are selected by their header's date through the join on
                                ' IDScontrinoTServer; detail rows marked 'ELI' become 'CAN'.
                                strQuery = "UPDATE ScontrinoD " & _
                                                 "SET ScontrinoD.SyncCS = 'CAN' " & _
                                                 " FROM ScontrinoD " & _
                                                 "INNER JOIN ScontrinoT ON ScontrinoD.IDScontrinoTServer = ScontrinoT.IDScontrinoTServer " & _
                                                 " WHERE ScontrinoT.Data>=@DallaData AND ScontrinoT.Data<=@AllaData AND ScontrinoD.SyncCS='ELI'"

                                cmdCMysql = MyCastDB.NuovoCommand(strQuery, cTh)
                                cmdCMysql.Parameters.Add(MyCastDB.NuovoParametro("@DallaData", MyCastDB.tipiDati.Data, 50))
                                cmdCMysql.Parameters.Add(MyCastDB.NuovoParametro("@AllaData", MyCastDB.tipiDati.Data, 50))
                                cmdCMysql.Parameters("@DallaData").Value = dtaDaData
                                cmdCMysql.Parameters("@AllaData").Value = dtaAllaData

                                cmdCMysql.ExecuteNonQuery()

                                ' The second pass turns 'RIC' rows into 'SPE' on a fresh command
                                ' that binds the same two dates.
                                strQuery = "UPDATE ScontrinoD " & _
                                           "SET ScontrinoD.SyncCS = 'SPE' " & _
                                           " FROM ScontrinoD " & _
                                           "INNER JOIN ScontrinoT ON ScontrinoD.IDScontrinoTServer = ScontrinoT.IDScontrinoTServer " & _
                                           " WHERE ScontrinoT.Data>=@DallaData AND ScontrinoT.Data<=@AllaData AND ScontrinoD.SyncCS='RIC' "

                                cmdCMysql = MyCastDB.NuovoCommand(strQuery, cTh)
                                cmdCMysql.Parameters.Add(MyCastDB.NuovoParametro("@DallaData", MyCastDB.tipiDati.Data, 50))
                                cmdCMysql.Parameters.Add(MyCastDB.NuovoParametro("@AllaData", MyCastDB.tipiDati.Data, 50))
                                cmdCMysql.Parameters("@DallaData").Value = dtaDaData
                                cmdCMysql.Parameters("@AllaData").Value = dtaAllaData

                                cmdCMysql.ExecuteNonQuery()
                            End Using
                            Cursor.Current = Cursors.Default
                            scope.Complete()
                        Catch ex As Exception
                            frmMsgBox.MostraMessaggio("Errore nella forzatura del reinvio degli scontrini: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                            ' Rethrowing skips the export and lands in the outer handler, which
                            ' logs the error.
                            Throw ex
                        End Try
                    End Using
                End If
            End If
            ' This call sits outside the mode check, so the export also runs when the mode is not
            ' CLIENT or when the user answers No.
            Try
                esporta()
            Catch ex As Exception
                frmMsgBox.MostraMessaggio("Errore in fase di esportazione dei dati verso il server, riprovare con l'eportazione." & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Throw ex

            End Try
        Catch ex As Exception
            ' The final handler logs the error without rethrowing, so the dialog stays open for
            ' another try.
            fendalia.common.MyLog.SystemError(strChiave_log, "Errore nella forzatura del reinvio degli scontrini: ", ex)
        End Try
    End Sub


    Private Sub MySettingDialog_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' The main form is set as owner only once the dialog is shown.
        Me.Owner = frmDorvoRio
    End Sub

    ''' <summary>
    ''' Reads the configured shop, asks SM to export its data, then hands the returned list to FM
    ''' for upload; it reports the outcome and closes the dialog with OK only on success.
    ''' </summary>
    Private Sub esporta()
        spl = New frmSplashWait
        Try
            Dim Negozio As Manager.NegoziManager.Negozio
            Dim NM As Manager.NegoziManager = New Manager.NegoziManager()
            Dim exResults As Boolean = True
            Dim dtaMeasure As Date
            Dim lstTabellePerTemp As Collections.Generic.List(Of String)
            Dim dtaFineSpedizione As Date

            Dim dtaPartenzaTotale As Date

            spl.Show(frmDorvoRio)
            spl.Update()
            FM = New Manager.FilesManager(Manager.CFGManager.FilesSrcPath, Manager.CFGManager.FTPPath)
            ' DoEvents lets the splash paint before the long work starts.
            System.Windows.Forms.Application.DoEvents()

            Cursor.Current = Cursors.WaitCursor
            dtaMeasure = Now
            dtaPartenzaTotale = Now

            Negozio = NM.leggiNegozio(Manager.CFGManager.IDNegozio)

            ' The returned list of strings is passed unchanged to the FTP upload.
            lstTabellePerTemp = SM.esportaDati(Negozio, False, False, False, Date.MinValue)
            dtaFineSpedizione = Now
            ' A failed upload does not throw: it clears exResults and logs the shop ID, and the
            ' outcome is reported below.
            If Not FM.putFTPFiles(lstTabellePerTemp, Negozio, Manager.FilesManager.TipoChiamante.Client) Then
                exResults = False
                MyLog.SystemError("viewExport", "Impossibile esportare i dati in FTP per il negozio " & Negozio.IDNegozio & ".", Nothing)
            End If

            ' Timing entries are recorded only when execution times are enabled in the
            ' configuration.
            If Manager.CFGManager.TempiEsecuzione Then frmDorvoRio.tm.add(dtaFineSpedizione, Now, "Scrittura file zip su FTP Server")

            If Manager.CFGManager.TempiEsecuzione Then frmDorvoRio.tm.add(dtaPartenzaTotale, Now, "*** Tempo TOT Esportazione ***")

            If Not exResults Then
                ' On failure, the user log entries since dtaMeasure are shown, and the generic
                ' message appears only if that call returns False.
                If Not frmDorvoRio.VisualizzaLogUtente(dtaMeasure, "ESPORTAZIONE DATI", "Exp") Then
                    frmMsgBox.MostraMessaggio("Errore nell'esportazione dei dati in FTP!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)

                End If
            Else
                frmMsgBox.MostraMessaggio("Operazione completata con successo!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If

        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Esportazione fallita!" & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            fendalia.common.MyLog.SystemError("viewClientImportExport", "Esportazione fallita!", ex)
            Throw ex
        Finally

            ' The cleanup is wrapped in Try because TerminaInvioFtp may already have closed the
            ' splash and set spl to Nothing; the resulting exception is swallowed.
            Try
                spl.Close()
                spl.Dispose()
                spl = Nothing
            Catch
            End Try
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub ContinuoInvioFtp() Handles FM.OperazioneInCorso
        ' Repaints the splash each time FM reports progress.
        spl.Update()
    End Sub

    ''' <summary>
    ''' Closes the splash when FM reports completion, ahead of esporta's own cleanup.
    ''' </summary>
    Private Sub TerminaInvioFtp() Handles FM.OperazioneCompletata
        spl.Close()
        spl.Dispose()
        spl = Nothing
    End Sub
#End Region
#Region "INIT"
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' SM is built once per dialog using the main form's thread list and is reused by every
        ' export.
        SM = New Manager.SyncManager(frmDorvoRio.lstofThread)
    End Sub
#End Region
End Class
