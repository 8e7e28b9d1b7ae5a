''' <summary>
''' Shown while the program looks for a newer version in the update folder (AutoUpdate).
''' </summary>
Public Class frmAggiornamento

    ''' <summary>
    ''' True when a newer version was found and installed; the caller then closes the program so
    ''' that the next start runs it.
    ''' </summary>
    Public Shared Function CercaAggiornamenti(ByVal PercorsoRemoto As String) As Boolean
        Using f As New frmAggiornamento
            f.Show(frmDorvoRio)
            f.Update()
            Cursor.Current = Cursors.WaitCursor
            Try
                Dim negozi As List(Of String) = New Manager.NegoziManager().getListaCodiciNegozi()
                Return New AutoUpdate.AutoUpdate().AutoUpdate("", PercorsoRemoto, frmDorvoRio.RemoteIPPing, "", "", negozi)
            Finally
                Cursor.Current = Cursors.Default
                f.Close()
            End Try
        End Using
    End Function

End Class
