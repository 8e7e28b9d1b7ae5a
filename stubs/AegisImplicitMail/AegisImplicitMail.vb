' Small replacement for AegisImplicitMail (not to be had here) over System.Net.Mail: MimeMailer sends a
' message to the SMTP server it is given, with STARTTLS when SslType is Ssl or Tls (implicit SSL on
' connect is not offered by System.Net.Mail), and TestConnection really connects to that server.
Imports System.ComponentModel
Imports System.IO
Imports System.Net
Imports System.Net.Mail
Imports System.Net.Security
Imports System.Net.Sockets

Namespace AegisImplicitMail

    Public Enum SslMode
        None
        Ssl
        Tls
    End Enum

    Public Enum AuthenticationType
        UseDefault
        PlainText
        Base64
    End Enum

    Public Class MimeMailAddress
        Inherits MailAddress

        Public Sub New(ByVal address As String)
            MyBase.New(address)
        End Sub
    End Class

    Public Class MimeMailMessage
        Inherits MailMessage
    End Class

    Public Class MimeMailer
        Private ReadOnly host As String
        Private ReadOnly port As Integer

        Public Property User As String
        Public Property Password As String
        Public Property SslType As SslMode
        Public Property AuthenticationMode As AuthenticationType
        Public Property EnableImplicitSsl As Boolean

        Public Event SendCompleted As SendCompletedEventHandler

        Public Sub New(ByVal host As String, ByVal port As Integer, ByVal user As String, ByVal password As String, ByVal sslType As SslMode, ByVal authenticationMode As AuthenticationType)
            Me.host = host
            Me.port = port
            Me.User = user
            Me.Password = password
            Me.SslType = sslType
            Me.AuthenticationMode = authenticationMode
        End Sub

        ''' <summary>Connects to the server (through SSL when EnableImplicitSsl), and is True when it greets with 220.</summary>
        Public Function TestConnection() As Boolean
            Try
                Using client As New TcpClient(host, port)
                    Dim flusso As Stream = client.GetStream()
                    If EnableImplicitSsl Then
                        Dim ssl As New SslStream(flusso)
                        ssl.AuthenticateAsClient(host)
                        flusso = ssl
                    End If
                    flusso.ReadTimeout = 10000
                    Dim lettore As New StreamReader(flusso)
                    Dim saluto As String = lettore.ReadLine()
                    Dim scrittore As New StreamWriter(flusso) With {.NewLine = vbCrLf, .AutoFlush = True}
                    scrittore.WriteLine("QUIT")
                    Return saluto IsNot Nothing AndAlso saluto.StartsWith("220")
                End Using
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>Sends the message in the background, with User and Password unless UseDefault (then without login); SendCompleted tells how it ended.</summary>
        Public Sub SendMailAsync(ByVal message As MimeMailMessage)
            Dim client As New SmtpClient(host, port) With {.EnableSsl = SslType = SslMode.Ssl OrElse SslType = SslMode.Tls}
            If AuthenticationMode <> AuthenticationType.UseDefault AndAlso Not String.IsNullOrEmpty(User) Then
                client.Credentials = New NetworkCredential(User, Password)
            End If
            AddHandler client.SendCompleted, Sub(s As Object, e As AsyncCompletedEventArgs)
                                                 client.Dispose()
                                                 RaiseEvent SendCompleted(Me, e)
                                             End Sub
            client.SendAsync(message, Nothing)
        End Sub
    End Class

End Namespace
