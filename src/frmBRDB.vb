' Backs up, verifies and restores a SQL Server database to or from a file through SMO, and can zip
' that file and send it by FTP. Each operation reconnects through the nested SMOUtilities helper,
' using the server name, the Windows-authentication checkbox and the credentials typed on the
' form, and stores the result in the shared svr field. The bkp, res and FTPC fields are declared
' WithEvents, so their progress events drive progressBar1. The expected order is: search for
' instances, connect to list the databases, pick a file, then back up, verify, restore or send.
Imports Microsoft.SqlServer.Management.Common
Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Smo.Agent

Public Class frmBRDB
    ''' <summary>
    ''' Recreated on every backup click. Reassigning a WithEvents field moves the PercentComplete
    ''' handler to the new object.
    ''' </summary>
    Private WithEvents bkp As Backup
    ''' <summary>
    ''' Holds whichever connection a button made last. Each operation overwrites it.
    ''' </summary>
    Private svr As Microsoft.SqlServer.Management.Smo.Server = Nothing
    Private WithEvents res As Restore
    ''' <summary>
    ''' Its OperazioneInCorso event feeds aggiornaProgressBar during an upload.
    ''' </summary>
    Private WithEvents FTPC As fendalia.common.FTPclient
 
    Public Sub ProgressEventHandler(ByVal sender As Object, ByVal e As Microsoft.SqlServer.Management.Smo.PercentCompleteEventArgs) Handles bkp.PercentComplete, res.PercentComplete   'Dichiaro un evento che catture il movimento della progress bar su cui viene visualizzata la percentuale di completamento del Backup
        ' With PercentCompleteNotification at 10, e.Percent arrives as 10, 20, … 100, which stays
        ' within the Maximum of 100 set before each backup or restore.
        progressBar1.Value = e.Percent
        Console.WriteLine(e.Percent.ToString + "% Completato")
    End Sub
    Private Sub btnBackup_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackup.Click
        Dim smoutl As New SMOUtilities            'connessione al server
        ' connetti reports its own failures and may still return a Server. Errors from actually
        ' reaching the server then surface at SqlBackup, inside this Try.
        svr = smoutl.connetti(cboServers.Text.ToString, chkSSPI.Checked, txtUID.Text, txtPwd.Text) 'invio il server al quale mi voglio connettere e faccio il log
        bkp = New Backup
        Cursor = Cursors.WaitCursor
        Try
            Dim FileName As String = txtFileName.Text.ToString
            Dim DataBase As String = cboDatabase.Text.ToString
            bkp.Action = Microsoft.SqlServer.Management.Smo.BackupActionType.Database
            bkp.Database = DataBase
            ' SQL Server itself writes the backup device, so the path is resolved on the server
            ' machine, not necessarily on this client.
            bkp.Devices.AddDevice(FileName, Microsoft.SqlServer.Management.Smo.DeviceType.File)
            ' Checked means a differential backup rather than a full one.
            bkp.Incremental = chkIncremental.Checked
            progressBar1.Value = 0
            progressBar1.Maximum = 100
            progressBar1.Value = 10
            bkp.PercentCompleteNotification = 10
            ' Runs synchronously on the UI thread, and the percent events are raised during this
            ' call.
            bkp.SqlBackup(svr)
            frmMsgBox.MostraMessaggio("Database Backed Up su: " + FileName, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Catch exc As Exception
            frmMsgBox.MostraMessaggio(exc.ToString, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            Cursor = Cursors.Default

            ' Runs after success or failure, so the bar is always left empty.
            progressBar1.Value = 0
        End Try
    End Sub

    Public Class SMOUtilities
        ''' <summary>
        ''' Login and password are applied only when WinSec is False; otherwise the connection keeps
        ''' integrated security. If the Server constructor throws, Nothing is returned. If only the
        ''' msg branch fails while reading Information, the already built Server is still returned.
        ''' </summary>
        Public Function connetti(ByVal strServerName As String, ByVal WinSec As Boolean, Optional ByVal Uid As String = "", Optional ByVal PWD As String = "", Optional ByVal msg As Boolean = False) As Server
            Dim srv As Server = Nothing
            Dim sc As ServerConnection
            sc = New ServerConnection
            sc.ServerInstance = strServerName
            If WinSec = False Then
                sc.LoginSecure = False
                sc.Login = Uid
                sc.Password = PWD
            End If
            Try
                srv = New Server(sc)
                If msg Then
                    frmMsgBox.MostraMessaggio("Ora sei connesso con: " & srv.Name & Environment.NewLine & _
                                              " Edition Info: " & srv.Information.Edition & Environment.NewLine & _
                                              " Version Info: " & srv.Information.Version.ToString & Environment.NewLine & _
                                              "Scegli un database su cui operare.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                End If

            Catch ex As Exception
                Call frmMsgBox.MostraMessaggio(ex.ToString, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End Try
            Return srv
        End Function
        ''' <summary>
        ''' If srv is Nothing, the loop throws to the caller, and btnConnetti's Catch shows the
        ''' error.
        ''' </summary>
        Public Sub FillComboWithDatabases(ByRef srv As Server, ByVal blnIncludeSystemDB As Boolean, ByVal cbo As Janus.Windows.EditControls.UIComboBox)
            'Fill the combobox with the databases from the server
            Dim db As Database
            Dim intDBCount As Integer = 0
            For Each db In srv.Databases
                'System databases are added only if blnIncludeSystemDB is set
                If blnIncludeSystemDB = True Or db.IsSystemObject = False Then
                    intDBCount += 1
                    cbo.Items.Add(db.Name)
                End If
            Next
        End Sub
        Public Function ListAllKnownInstances() As DataTable
            'Connect and return a list of all running instances
            Dim dtMSS As New DataTable
            Try
                ' False asks SMO to enumerate instances across the network, not just the local
                ' machine. On failure the empty table is returned, so the caller's loop adds
                ' nothing.
                dtMSS = SmoApplication.EnumAvailableSqlServers(False)
            Catch ex As Exception
                Call frmMsgBox.MostraMessaggio(ex.ToString, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End Try
            Return dtMSS
        End Function

    End Class

    Private Sub btnVerify_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerify.Click
        Dim smoutl As New SMOUtilities
        Dim vb As Boolean
        res = New Restore
        svr = smoutl.connetti(cboServers.Text.ToString, chkSSPI.Checked, txtUID.Text, txtPwd.Text)
        Cursor = Cursors.WaitCursor
        Try
            Dim FileName As String = txtFileName.Text.ToString
            ' Verify only checks that the backup file on the server is readable and complete. No
            ' database is named and nothing is restored.
            res.Devices.AddDevice(FileName, Microsoft.SqlServer.Management.Smo.DeviceType.File)
            vb = res.SqlVerify(svr)
            If vb Then
                frmMsgBox.MostraMessaggio("Backup verificato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Else
                frmMsgBox.MostraMessaggio("Backup non verificato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If
        Catch exc As Exception
            frmMsgBox.MostraMessaggio(exc.ToString, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnRestore_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestore.Click
        Dim smoutl As New SMOUtilities
        Dim DataBase As String
        res = New Restore
        svr = smoutl.connetti(cboServers.Text.ToString, chkSSPI.Checked, txtUID.Text, txtPwd.Text)
        Cursor = Cursors.WaitCursor
        Try
            Dim FileName As String = txtFileName.Text.ToString
            ' SelectedItem is Nothing when the text was typed rather than picked from the list.
            ' The resulting exception is caught and shown below.
            DataBase = cboDatabase.SelectedItem.Text
            res.Database = DataBase
            res.Action = RestoreActionType.Database
            res.Devices.AddDevice(FileName, Microsoft.SqlServer.Management.Smo.DeviceType.File)
            progressBar1.Value = 0
            progressBar1.Maximum = 100
            progressBar1.Value = 10
            res.PercentCompleteNotification = 10
            ' Overwrites an existing database with the same name instead of failing.
            res.ReplaceDatabase = True
            res.SqlRestore(svr)
            frmMsgBox.MostraMessaggio("Ripristino di " & DataBase & " Completo!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Catch exc As Exception
            frmMsgBox.MostraMessaggio(exc.ToString, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            Cursor = Cursors.Default
            progressBar1.Value = 0
        End Try
    End Sub
    Private Sub btnInviaFTP_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInviaFTP.Click
        Try
            Cursor.Current = Cursors.WaitCursor
            Dim com As New Manager.FilesManager(Manager.CFGManager.FilesSrcPath, Manager.CFGManager.FTPPath)
            Dim filestozip As New List(Of String)
            filestozip.Add(txtFileName.Text)
            ' Packs only the backup file, at compression level 9, into a sibling file named with
            ' the backup path plus ".zip", for example D:\db.bak becomes D:\db.bak.zip.
            com.creaZipFile(txtFileName.Text & ".zip", filestozip, 9)
            FTPC = Nothing
            FTPC = New fendalia.common.FTPclient(Manager.CFGManager.FTPPath, Manager.CFGManager.BackupFTPUser, Manager.CFGManager.BackupFTPPsw)
            FTPC.Upload(txtFileName.Text & ".zip", "", True, True)
            ' The local zip is removed only after Upload returns and 1500 ms have passed. If
            ' deletion fails, the Catch reports an error even though the upload already finished.
            Threading.Thread.Sleep(1500)
            IO.File.Delete(txtFileName.Text & ".zip")
            Cursor.Current = Cursors.Default
            frmMsgBox.MostraMessaggio("Invio del file  " & txtFileName.Text & ".zip" & " sul server " & Manager.CFGManager.FTPPath & "terminato con successo!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)

        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore :" & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            Cursor.Current = Cursors.Default

        End Try
    End Sub
   

    ''' <summary>
    ''' Maximum is set before Value, so a value up to totale is always in range; for example 512 of
    ''' 2048 shows a quarter-full bar.
    ''' </summary>
    Private Sub aggiornaProgressBar(ByVal valore As Integer, ByVal totale As Integer) Handles FTPC.OperazioneInCorso
        progressBar1.Maximum = totale
        progressBar1.Value = valore
    End Sub

    Private Sub frmBRDB_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Registers this form with the main form's visual style manager so it takes the same look.
        My.Forms.frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
    End Sub

    Private Sub btnSearch_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Cursor = Cursors.WaitCursor
        Dim smoutl As New SMOUtilities
        Dim dt As DataTable
        dt = smoutl.ListAllKnownInstances
        For Each drTemp As DataRow In dt.Rows
            Dim strSvr As String

            ' Builds "server\instance" for named instances, e.g. HOST plus SQLEXPRESS gives
            ' HOST\SQLEXPRESS. Default instances have an empty Instance and stay as HOST.
            strSvr = drTemp.Item("Server").ToString
            'add the instance name if present
            If drTemp.Item("Instance") IsNot Convert.DBNull AndAlso drTemp.Item("Instance").ToString.Length > 0 Then
                strSvr &= "\" & drTemp.Item("Instance").ToString
            End If
            ' Looking up by text before adding keeps repeated searches from duplicating entries.
            If cboServers.Items(strSvr) Is Nothing Then
                cboServers.Items.Add(strSvr)
            End If
        Next
        Try
            'Set the current instance as the first item if possible
            Dim svr As New Server
            Dim strSvr As String = svr.Name
            If svr.InstanceName IsNot Convert.DBNull AndAlso svr.InstanceName.Length > 0 Then
                strSvr &= "\" & svr.InstanceName
            End If
            ' If the local name is not in the list, Items(strSvr) is Nothing and .Index throws.
            ' The empty Catch then leaves the selection unchanged.
            Dim i As Integer = cboServers.Items(strSvr).Index
            If i >= 0 Then
                cboServers.SelectedIndex = i
            End If
        Catch ex As Exception
            'oh well, nevermind
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub btnConnetti_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnetti.Click
        Dim smoutl As New SMOUtilities
        Try
            Cursor = Cursors.WaitCursor
            ' Cleared first so databases from a previous server never mix with the new list.
            cboDatabase.Items.Clear()
            If cboServers.Text.ToString = "" Then
                frmMsgBox.MostraMessaggio("Nessun server dichiarato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Else
                ' msg True shows the server's name, edition and version. Reading those forces a
                ' real connection, so a bad server or login is reported at this point.
                svr = smoutl.connetti(cboServers.Text.ToString, chkSSPI.Checked, txtUID.Text, txtPwd.Text, True)
                ' True includes system databases, so master, msdb and the like are offered for
                ' backup and restore.
                smoutl.FillComboWithDatabases(svr, True, cboDatabase)
            End If
        Catch exc As Exception
            frmMsgBox.MostraMessaggio(exc.ToString, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnOpenFile_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenFile.Click
        Dim openFileDialog1 As New OpenFileDialog()
        openFileDialog1.InitialDirectory = "c:\\"
        openFileDialog1.Filter = "bak files (*.bak)|*.bak|All files (*.*)|*.*"
        ' FilterIndex is 1-based, so 2 preselects "All files" rather than .bak.
        openFileDialog1.FilterIndex = 2
        openFileDialog1.RestoreDirectory = True
        If (openFileDialog1.ShowDialog() = DialogResult.OK) Then
            txtFileName.Text = openFileDialog1.FileName.ToString
        End If
    End Sub
    Private Sub chkSSPI_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSSPI.CheckedChanged
        ' Checked means Windows authentication. connetti ignores the login fields in that case, so
        ' they are disabled to match.
        lblUID.Enabled = Not chkSSPI.Checked
        lblPWD.Enabled = Not chkSSPI.Checked
        txtUID.Enabled = Not chkSSPI.Checked
        txtPwd.Enabled = Not chkSSPI.Checked
    End Sub
End Class
