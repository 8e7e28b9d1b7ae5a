' Part of the main form: it backs up the database and handles the ribbon's tab change and the
' form's load. For a server database, Backup sends a T-SQL BACKUP DATABASE statement over the
' default open connection. For any other database type, it copies the Access file out of the
' startup folder. A tab change creates the shared CurrentView on first use, then unloads the open
' views and resets the archive date range. Loading the form maximizes it and hides the log panel
' and three indicator controls.
Imports DorvoRio.Manager.CFGManager
Imports DorvoRio.Manager.TipoDB
Imports DorvoRio.fendalia.MyCastDB
Imports DorvoRio.Giacenze
Imports DorvoRio.Editing
Imports DorvoRio.fendalia.common.Utils
Imports Janus.Data
Imports DorvoRio.Manager.GestioneStampe
Imports DorvoRio.Manager.Buffer
Imports DorvoRio.fendalia.Produzione.XmlSettings
Imports DorvoRio.fendalia.common.XmlLayout.Controller
Imports DorvoRio.fendalia.common
Imports System.Security.Principal
Imports System.ServiceProcess
Imports DorvoRio.fendalia.common.DbLayout.Utils

Partial Public Class frmDorvoRio
    Inherits System.Windows.Forms.Form

#Region "declarations"

#End Region

#Region "property"

    ''' <summary>
    ''' Backs up the database to a folder the user picks, with a timestamped file name. Any TipoDB
    ''' other than "SQL2005" is treated as the local Access file. Given a folder (the archiving's automatic
    ''' backup), it asks for none. True once the copy is made.
    ''' </summary>
    Friend Function Backup(Optional ByVal cartella As String = Nothing) As Boolean
        ' The type is compared as an exact string, so any other value, including a different
        ' casing, takes the Access branch.
        If Manager.CFGManager.TipoDB = "SQL2005" Then
            Try
                Cursor.Current = Cursors.WaitCursor

                Dim fdd As New FolderBrowserDialog
                ' When a folder is passed, no dialog is shown and the result is forced to OK, so
                ' If(cartella, ...) picks cartella and SelectedPath is ignored.
                Dim oDlgResult As System.Windows.Forms.DialogResult = If(cartella Is Nothing, fdd.ShowDialog, DialogResult.OK)
                Dim BackupPath As String = If(cartella, fdd.SelectedPath)
                Dim sDBName As String = SQLDatabase.getDefaultOpenConnection().Database

                ' Exit Function skips the message box and returns the default False.
                If oDlgResult = Windows.Forms.DialogResult.Cancel Then
                    Exit Function
                End If

                ' The name holds day, month, two-digit year and the time to the second, so two
                ' backups made in the same second get the same file name.
                Dim sBackupFileName As String = "CopiaDB_" & Format(Now, "ddMMyy_HHmmss") & ".bak"

                ' Doubling ] keeps the name valid inside the brackets, so a]b becomes [a]]b].
                Dim sDBNameId As String = sDBName.Replace("]", "]]")
                ' Single quotes are doubled because both values are placed inside N'...' string
                ' literals.
                Dim sDBNameStr As String = sDBName.Replace("'", "''")
                Dim sDiskPath As String = (BackupPath & "\" & sBackupFileName).Replace("'", "''")

                ' WITH INIT overwrites any backup sets already in a file with the same name. SQL
                ' Server resolves the path on the server's own file system.
                Dim sSQL As String = "BACKUP DATABASE [" & sDBNameId & "] " _
                    & "TO DISK = N'" & sDiskPath & "' " _
                    & "WITH INIT, NAME = N'" & sDBNameStr & "-Full Database Backup'"

                Dim cmd As System.Data.Common.DbCommand = MyCastDB.NuovoCommand(sSQL, SQLDatabase.getDefaultOpenConnection())
                cmd.ExecuteNonQuery()

                Cursor.Current = Cursors.Default
                frmMsgBox.MostraMessaggio("Backup terminato con successo!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Return True
            Catch ex As Exception
                ' After a failure, execution continues to the cursor reset below and the function
                ' returns False.
                frmMsgBox.MostraMessaggio("Errore nella creazione della copia di Backup: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End Try

        Else 'AccessDB
            Try
                Cursor.Current = Cursors.WaitCursor

                Dim fdd As New FolderBrowserDialog
                Dim oDlgResult As System.Windows.Forms.DialogResult = If(cartella Is Nothing, fdd.ShowDialog, DialogResult.OK)
                Dim BackupPath As String = If(cartella, fdd.SelectedPath)


                If oDlgResult = Windows.Forms.DialogResult.Cancel Then
                    Exit Function
                End If

                Dim sFilename As String = "CopiaDB_" & Format(Now, "ddMMyy_HHmmss") & ".mdb"
                ' File.Copy without the overwrite flag throws if the target exists, so a
                ' same-second name clash ends up in the error message.
                System.IO.File.Copy(Application.StartupPath & "\DataBaseAccess\Negozi.mdb", BackupPath & "\" & sFilename)

                Cursor.Current = Cursors.Default
                frmMsgBox.MostraMessaggio("Backup terminato con successo!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                Return True
            Catch ex As Exception
                frmMsgBox.MostraMessaggio("Errore nella creazione della copia di Backup: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End Try

        End If

        Cursor.Current = Cursors.Default
    End Function

#End Region

#Region "Gestione controlli"
    Private Sub Ribbon1_SelectedTabChanged(ByVal sender As Object, ByVal e As Janus.Windows.Ribbon.TabEventArgs) Handles Ribbon1.SelectedTabChanged
        'imposto l'oggetto currentForm sulla pagina corrente per associare gli user-controls
        If objCurrentView Is Nothing Then
            ' The view holder is created lazily on the first tab change and reused after that.
            objCurrentView = New CurrentView(uiVistaPanelContainer, "DorvoRio.exe", VisualStyleManager1)
        End If

        If Ribbon1.Enabled Then
            ' The views are unloaded and the date range is reset only while the ribbon is enabled.
            scaricaTabViste(Nothing, True)

            SelezioneDataIniArchivioSC = Now.Date
            SelezioneDataFineArchivioSC = Now.Date
        End If

    End Sub

    Private Sub frmDorvoRio_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        ' The handler does nothing.
        Exit Sub
    End Sub

    Private Sub frmDorvoRio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        Me.Top = 0
        Me.Left = 0
        ' The system log panel and the three indicator controls start hidden.
        uiSystemLogsPanel.Closed = True
        CCCMemoria.Visible = False
        CCCTask.Visible = False
        CCCAvanzamento1.Visible = False
    End Sub

#End Region

End Class
