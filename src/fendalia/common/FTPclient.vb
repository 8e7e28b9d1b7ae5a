Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions

Namespace fendalia.common

    ''' <summary>
    ''' FTP client on FtpWebRequest for one site and account. Hostname may be "host", "host:port" or
    ''' "ftp://host[:port]". A path starting with "/" is taken from the account's root, any other from
    ''' CurrentDirectory.
    ''' </summary>
    Public Class FTPclient

        ''' <summary>
        ''' Progress of a transfer in kilobytes: done so far and total.
        ''' </summary>
        Public Event OperazioneInCorso(ByVal Avanzamento As Integer, ByVal Totale As Integer)

        Private mHostname As String
        Private mUsername As String
        Private mPassword As String
        Private mCurrentDirectory As String = "/"

        Public Sub New(ByVal Hostname As String, ByVal Username As String, ByVal Password As String)
            mHostname = If(Hostname.ToLower.StartsWith("ftp://"), Hostname, "ftp://" & Hostname).TrimEnd("/"c)
            mUsername = Username
            mPassword = Password
        End Sub

        ''' <summary>
        ''' The folder relative names refer to, always with a leading and a trailing "/".
        ''' </summary>
        Public Property CurrentDirectory() As String
            Get
                Return mCurrentDirectory
            End Get
            Set(ByVal value As String)
                mCurrentDirectory = "/" & value.Trim("/"c) & "/"
                If mCurrentDirectory = "//" Then mCurrentDirectory = "/"
            End Set
        End Property

        ''' <summary>
        ''' Sends a local file. An empty target keeps the local file name in CurrentDirectory. Returns
        ''' False when the server does not confirm the transfer; connection errors are thrown.
        ''' </summary>
        Public Function Upload(ByVal localFilename As String, ByVal targetFilename As String, ByVal usePassive As Boolean, ByVal useBinary As Boolean) As Boolean
            Dim fi As New FileInfo(localFilename)
            If Not fi.Exists Then Throw New ApplicationException("File " & localFilename & " non trovato")
            If String.IsNullOrEmpty(targetFilename) Then targetFilename = fi.Name

            Dim ftp As FtpWebRequest = Richiesta(targetFilename, WebRequestMethods.Ftp.UploadFile)
            ftp.UsePassive = usePassive
            ftp.UseBinary = useBinary
            ftp.ContentLength = fi.Length

            Using fs As FileStream = fi.OpenRead()
                Using rs As Stream = ftp.GetRequestStream()
                    Copia(fs, rs, fi.Length)
                End Using
            End Using
            Using resp As FtpWebResponse = CType(ftp.GetResponse(), FtpWebResponse)
                Return resp.StatusCode = FtpStatusCode.ClosingData OrElse resp.StatusCode = FtpStatusCode.FileActionOK
            End Using
        End Function

        ''' <summary>
        ''' Fetches a remote file into localFilename. An existing local file is replaced only with
        ''' permitOverwrite, otherwise an exception is thrown, as for connection errors.
        ''' </summary>
        Public Function Download(ByVal sourceFilename As String, ByVal localFilename As String, ByVal permitOverwrite As Boolean) As Boolean
            If File.Exists(localFilename) AndAlso Not permitOverwrite Then
                Throw New ApplicationException("Il file " & localFilename & " esiste già")
            End If
            Dim ftp As FtpWebRequest = Richiesta(sourceFilename, WebRequestMethods.Ftp.DownloadFile)
            ftp.UseBinary = True
            Using resp As FtpWebResponse = CType(ftp.GetResponse(), FtpWebResponse)
                Using rs As Stream = resp.GetResponseStream()
                    Using fs As New FileStream(localFilename, FileMode.Create)
                        Copia(rs, fs, resp.ContentLength)
                    End Using
                End Using
            End Using
            Return True
        End Function

        ''' <summary>
        ''' Deletes a remote file; False when the server refuses (e.g. no such file).
        ''' </summary>
        Public Function FtpDelete(ByVal filename As String) As Boolean
            Try
                Using resp As FtpWebResponse = CType(Richiesta(filename, WebRequestMethods.Ftp.DeleteFile).GetResponse(), FtpWebResponse)
                    Return True
                End Using
            Catch ex As WebException
                MyLog.SystemWarnig("FTPclient", "Cancellazione di " & filename & " non riuscita", ex)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' The entries of a remote folder, read from the server's detailed listing (Unix or DOS style).
        ''' </summary>
        Public Function ListDirectoryDetail(ByVal directory As String) As FTPdirectory
            Dim cartella As String = Percorso(directory)
            If Not cartella.EndsWith("/") Then cartella &= "/"
            Dim ftp As FtpWebRequest = Richiesta(cartella, WebRequestMethods.Ftp.ListDirectoryDetails)
            Using resp As FtpWebResponse = CType(ftp.GetResponse(), FtpWebResponse)
                Using sr As New StreamReader(resp.GetResponseStream())
                    Return New FTPdirectory(sr.ReadToEnd(), cartella)
                End Using
            End Using
        End Function

        Private Function Percorso(ByVal nome As String) As String
            If nome.StartsWith("/") Then Return nome
            Return mCurrentDirectory & nome
        End Function

        Private Function Richiesta(ByVal nome As String, ByVal metodo As String) As FtpWebRequest
            Dim ftp As FtpWebRequest = CType(WebRequest.Create(New Uri(mHostname & Percorso(nome))), FtpWebRequest)
            ftp.Credentials = New NetworkCredential(mUsername, mPassword)
            ftp.KeepAlive = False
            ftp.Method = metodo
            Return ftp
        End Function

        Private Sub Copia(ByVal sorgente As Stream, ByVal destinazione As Stream, ByVal lunghezza As Long)
            Dim buffer(8191) As Byte
            Dim letti As Integer
            Dim totale As Long = 0
            Dim kbTotali As Integer = CInt(Math.Max(lunghezza, 0) \ 1024)
            letti = sorgente.Read(buffer, 0, buffer.Length)
            While letti > 0
                destinazione.Write(buffer, 0, letti)
                totale += letti
                RaiseEvent OperazioneInCorso(CInt(Math.Min(totale \ 1024, kbTotali)), kbTotali)
                letti = sorgente.Read(buffer, 0, buffer.Length)
            End While
        End Sub

    End Class

    ''' <summary>
    ''' The entries of one remote folder.
    ''' </summary>
    Public Class FTPdirectory
        Inherits List(Of FTPfileInfo)

        Public Sub New()
        End Sub

        Friend Sub New(ByVal elenco As String, ByVal percorso As String)
            For Each riga As String In elenco.Replace(vbCr, "").Split(CChar(vbLf))
                If riga.Trim <> "" AndAlso Not riga.StartsWith("total") Then
                    Dim fi As FTPfileInfo = FTPfileInfo.DaRigaElenco(riga, percorso)
                    If fi IsNot Nothing AndAlso fi.Filename <> "." AndAlso fi.Filename <> ".." Then Me.Add(fi)
                End If
            Next
        End Sub

        ''' <summary>
        ''' The files only (no folders) with the given extension, with or without the dot; "" for all.
        ''' </summary>
        Public Function GetFiles(ByVal ext As String) As FTPdirectory
            Dim risultato As New FTPdirectory
            Dim estensione As String = If(ext, "").TrimStart("."c).ToLower
            For Each fi As FTPfileInfo In Me
                If fi.FileType = FTPfileInfo.DirectoryEntryTypes.File AndAlso (estensione = "" OrElse fi.Extension.ToLower = estensione) Then
                    risultato.Add(fi)
                End If
            Next
            Return risultato
        End Function
    End Class

    ''' <summary>
    ''' One entry of a remote folder.
    ''' </summary>
    Public Class FTPfileInfo

        Public Enum DirectoryEntryTypes
            File
            Directory
        End Enum

        Private Shared ReadOnly FormatoUnix As New Regex("^(?<dir>[\-dl])[\-rwxsStT]{9}\S*\s+\d+\s+\S+\s+\S+\s+\d+\s+\w+\s+\d+\s+[\d:]+\s+(?<name>.+)$")
        Private Shared ReadOnly FormatoDos As New Regex("^\d{2}-\d{2}-\d{2,4}\s+\d{2}:\d{2}[AaPp]?[Mm]?\s+(?<size><DIR>|\d+)\s+(?<name>.+)$")

        Private mFilename As String
        Private mPath As String
        Private mFileType As DirectoryEntryTypes

        Friend Shared Function DaRigaElenco(ByVal riga As String, ByVal percorso As String) As FTPfileInfo
            Dim m As Match = FormatoUnix.Match(riga)
            If m.Success Then
                Return New FTPfileInfo With {.mFilename = m.Groups("name").Value, .mPath = percorso,
                                             .mFileType = If(m.Groups("dir").Value = "d", DirectoryEntryTypes.Directory, DirectoryEntryTypes.File)}
            End If
            m = FormatoDos.Match(riga)
            If m.Success Then
                Dim dimensione As String = m.Groups("size").Value
                Return New FTPfileInfo With {.mFilename = m.Groups("name").Value, .mPath = percorso,
                                             .mFileType = If(dimensione = "<DIR>", DirectoryEntryTypes.Directory, DirectoryEntryTypes.File)}
            End If
            Return Nothing
        End Function

        Public ReadOnly Property Filename() As String
            Get
                Return mFilename
            End Get
        End Property

        ''' <summary>
        ''' The remote folder and the name, e.g. "/OUT/DataSync.zip".
        ''' </summary>
        Public ReadOnly Property FullName() As String
            Get
                Return mPath & mFilename
            End Get
        End Property

        Public ReadOnly Property FileType() As DirectoryEntryTypes
            Get
                Return mFileType
            End Get
        End Property

        Public ReadOnly Property Extension() As String
            Get
                Return Path.GetExtension(mFilename).TrimStart("."c)
            End Get
        End Property
    End Class

End Namespace
