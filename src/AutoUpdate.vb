Imports System.IO
Imports System.Net

Namespace AutoUpdate

    ''' <summary>
    ''' The program's update check. The update folder (the RemotePath setting of the configuration
    ''' file when present, else the caller's path; a folder, a file:// or an http/ftp address) holds
    ''' "&lt;program&gt;.exe.version": its first line is the published version, the following lines
    ''' name the files that make it up. A folder named after one of the caller's stores, when it has
    ''' that file, takes the place of the update folder for that installation.
    ''' </summary>
    Public Class AutoUpdate

        ''' <summary>
        ''' True when a newer version than the running one (the higher of ProductVersion and the
        ''' version file next to the program) was published and its files have been copied into
        ''' PercorsoLocale (the program's folder when empty): the caller then closes, so that the
        ''' next start runs it. False when there is none or the update folder can't be reached; for a
        ''' remote address IndirizzoPing, when given, is tried first.
        ''' </summary>
        Public Function AutoUpdate(ByVal PercorsoLocale As String, ByVal PercorsoRemoto As String, ByVal IndirizzoPing As String, ByVal Utente As String, ByVal Password As String, ByVal Negozi As List(Of String)) As Boolean
            Try
                Dim configurato As String = System.Configuration.ConfigurationManager.AppSettings("RemotePath")
                If Not String.IsNullOrEmpty(configurato) Then PercorsoRemoto = configurato
                If String.IsNullOrEmpty(PercorsoRemoto) Then Return False
                If String.IsNullOrEmpty(PercorsoLocale) Then PercorsoLocale = System.Windows.Forms.Application.StartupPath

                Dim client As New WebClient
                If Not String.IsNullOrEmpty(Utente) Then client.Credentials = New NetworkCredential(Utente, Password)
                Dim radice As Uri = Cartella(PercorsoRemoto)
                If Not radice.IsFile AndAlso Not String.IsNullOrEmpty(IndirizzoPing) Then client.DownloadData(IndirizzoPing)

                Dim nomeVersione As String = System.Windows.Forms.Application.ProductName & ".exe.version"
                Dim manifesto As String = Nothing
                If Negozi IsNot Nothing Then
                    For Each negozio As String In Negozi
                        manifesto = Leggi(client, New Uri(radice, negozio & "/" & nomeVersione))
                        If manifesto IsNot Nothing Then
                            radice = New Uri(radice, negozio & "/")
                            Exit For
                        End If
                    Next
                End If
                If manifesto Is Nothing Then manifesto = Leggi(client, New Uri(radice, nomeVersione))
                If manifesto Is Nothing Then Return False

                Dim righe As String() = manifesto.Replace(vbCr, "").Split(CChar(vbLf))
                If New Version(righe(0).Trim) <= VersioneInstallata(PercorsoLocale, nomeVersione) Then Return False

                ' Each file is written beside its destination and then put in its place, so a
                ' running assembly is replaced, not overwritten.
                For Each nomeFile As String In righe.Skip(1).Where(Function(r) r.Trim <> "").Select(Function(r) r.Trim).Concat({nomeVersione})
                    Dim destinazione As String = Path.Combine(PercorsoLocale, nomeFile)
                    client.DownloadFile(New Uri(radice, nomeFile), destinazione & ".new")
                    If File.Exists(destinazione) Then File.Delete(destinazione)
                    File.Move(destinazione & ".new", destinazione)
                Next
                fendalia.common.MyLog.SystemInfo("AutoUpdate", "Installata la versione " & righe(0).Trim & " da " & radice.ToString)
                Return True
            Catch ex As Exception
                fendalia.common.MyLog.SystemWarnig("AutoUpdate", "Controllo degli aggiornamenti non riuscito", ex)
                Return False
            End Try
        End Function

        Private Shared Function Cartella(ByVal percorso As String) As Uri
            If Not percorso.EndsWith("/") AndAlso Not percorso.EndsWith("\") Then percorso &= "/"
            If percorso.Contains("://") Then Return New Uri(percorso)
            Return New Uri(Path.GetFullPath(percorso))
        End Function

        ''' <summary>
        ''' The text at the address, Nothing when it isn't there.
        ''' </summary>
        Private Shared Function Leggi(ByVal client As WebClient, ByVal indirizzo As Uri) As String
            Try
                Return client.DownloadString(indirizzo)
            Catch ex As WebException
                Return Nothing
            Catch ex As IOException
                Return Nothing
            End Try
        End Function

        Private Shared Function VersioneInstallata(ByVal cartella As String, ByVal nomeVersione As String) As Version
            ' The program's own version (its ProductVersion: the program has no version attribute of its own).
            Dim versione As Version = GetType(AutoUpdate).Assembly.GetName().Version
            Dim fileVersione As String = Path.Combine(cartella, nomeVersione)
            If File.Exists(fileVersione) Then
                Dim salvata As New Version(File.ReadAllLines(fileVersione)(0).Trim)
                If salvata > versione Then versione = salvata
            End If
            Return versione
        End Function

    End Class

End Namespace
