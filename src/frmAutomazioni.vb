' Lets the user pick an automation and run it against the database. The constructor loads the
' entries of kind "AUT" from DesvarManager into the combo box. The Apply handler asks for
' confirmation, runs a command built from the selected value on a new connection, then logs the
' outcome and reports it to the user.
Imports DorvoRio.fendalia.common

Public Class frmAutomazioni
    Private DesMng As DesvarManager
    ''' <summary>
    ''' Entries read from DesvarManager, which are also the combo box's data source.
    ''' </summary>
    Private autom As List(Of DesvarManager.DesVar)

    Public Sub New()
        InitializeComponent()
        DesMng = New DesvarManager
        CaricaAutomazioni()
    End Sub

    Private Sub CaricaAutomazioni()
        autom = DesMng.leggi("AUT", "")
        cmbAutomazioni.DataSource = autom
    End Sub

    Private Sub cmdEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEsci.Click
        Me.Close()
    End Sub

    Private Sub cmdApplica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApplica.Click
        ' Nothing is selected when the list is empty, so there is nothing to run.
        If cmbAutomazioni.SelectedItem Is Nothing Then
            Exit Sub
        End If

        If Not frmMsgBox.MostraMessaggio(String.Format("Si vuole applicare l'automazione {0}", cmbAutomazioni.Text), _
                                     frmMsgBox.tipoFinestra.SiNo, _
                                      frmMsgBox.defaultposition.Si, Nothing, Nothing) Then
            Exit Sub
        End If

        Try
            ' The Using block closes the connection whether execution succeeds or throws.
            Using vDB = fendalia.common.SQLDatabase.getNewOpenConnection
                Dim comm = MyCastDB.NuovoCommand(cmbAutomazioni.SelectedValue.ToString())
                comm.Connection = vDB
                comm.ExecuteNonQuery()
                MyLog.SystemInfo("Automazioni", String.Format("Applicazione della procedura '{0}' correttamente eseguita", cmbAutomazioni.Text), Nothing)
                frmMsgBox.MostraMessaggio(String.Format("Applicazione della procedura '{0}' correttamente eseguita", cmbAutomazioni.Text), _
                                     frmMsgBox.tipoFinestra.Ok, _
                                      frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End Using
        Catch ex As Exception
            ' A failure anywhere from opening the connection to executing the command is logged
            ' with its exception before the user is warned.
            MyLog.SystemError("Automazioni", String.Format("ERRORE nell'applicazione della procedura '{0}'", cmbAutomazioni.Text), ex)
            frmMsgBox.MostraMessaggio(String.Format("ATTENZIONE! L'automazione non è andata a buon fine. Chiamare l'assistenza", cmbAutomazioni.Text), _
                                        frmMsgBox.tipoFinestra.Ok, _
                                         frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try
    End Sub
End Class
