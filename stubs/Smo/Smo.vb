' Small replacement for SMO (Microsoft.SqlServer.Management.Common and .Smo), not to be had here, over
' System.Data.SqlClient: a ServerConnection runs scripts split at their GO lines; Server reads the server's
' databases and information; Backup and Restore send BACKUP DATABASE / RESTORE DATABASE / RESTORE VERIFYONLY
' to the server; SmoApplication lists the servers named by the program's configured connection strings.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Linq
Imports System.Text.RegularExpressions
Imports System.Xml.Linq

Namespace Microsoft.SqlServer.Management.Common

    Public Class ServerConnection
        Private mConnessione As SqlConnection

        Public Property ServerInstance As String
        Public Property LoginSecure As Boolean = True
        Public Property Login As String
        Public Property Password As String

        Public Sub New()
        End Sub

        ''' <summary>Works on that connection, opening it if it is closed.</summary>
        Public Sub New(ByVal connection As SqlConnection)
            mConnessione = connection
            ServerInstance = connection.DataSource
        End Sub

        ''' <summary>The connection, made from ServerInstance and the login when none was given.</summary>
        Friend Function Connessione() As SqlConnection
            If mConnessione Is Nothing Then
                Dim b As New SqlConnectionStringBuilder With {.DataSource = ServerInstance, .IntegratedSecurity = LoginSecure}
                If Not LoginSecure Then
                    b.UserID = Login
                    b.Password = Password
                End If
                mConnessione = New SqlConnection(b.ConnectionString)
            End If
            If mConnessione.State = ConnectionState.Closed Then mConnessione.Open()
            Return mConnessione
        End Function

        Friend Function Comando(ByVal sql As String) As SqlCommand
            Return New SqlCommand(sql, Connessione()) With {.CommandTimeout = 600}
        End Function

        ''' <summary>The batches of a script: the text between lines holding only GO.</summary>
        Private Shared Function Batches(ByVal sql As String) As String()
            Return Regex.Split(sql, "^\s*GO\s*$", RegexOptions.Multiline Or RegexOptions.IgnoreCase).Where(Function(b) b.Trim <> "").ToArray()
        End Function

        Public Sub ExecuteNonQuery(ByVal sql As String)
            For Each b As String In Batches(sql)
                Using cmd As SqlCommand = Comando(b)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Sub

        ''' <summary>Runs the batches; the first column of the first row of the last one is returned.</summary>
        Public Function ExecuteScalar(ByVal sql As String) As Object
            Dim risultato As Object = Nothing
            For Each b As String In Batches(sql)
                Using cmd As SqlCommand = Comando(b)
                    risultato = cmd.ExecuteScalar()
                End Using
            Next
            Return risultato
        End Function
    End Class

End Namespace

Namespace Microsoft.SqlServer.Management.Smo

    Public Enum BackupActionType
        Database
    End Enum

    Public Enum RestoreActionType
        Database
    End Enum

    Public Enum DeviceType
        File
    End Enum

    Public Class PercentCompleteEventArgs
        Inherits EventArgs
        Public ReadOnly Property Percent As Integer

        Friend Sub New(ByVal percent As Integer)
            Me.Percent = percent
        End Sub
    End Class

    Public Class BackupDeviceList
        Friend ReadOnly File As New List(Of String)

        ''' <summary>
        ''' deviceType is ignored, so every device is sent as DISK, unlike SMO, which keeps the type
        ''' given (tape, URL and so on).
        ''' </summary>
        Public Sub AddDevice(ByVal name As String, ByVal deviceType As DeviceType)
            File.Add(name)
        End Sub
    End Class

    Public Class Database
        Public ReadOnly Property Name As String
        Public ReadOnly Property IsSystemObject As Boolean

        Friend Sub New(ByVal name As String, ByVal isSystemObject As Boolean)
            Me.Name = name
            Me.IsSystemObject = isSystemObject
        End Sub
    End Class

    Public Class DatabaseCollection
        Inherits List(Of Database)
    End Class

    Public Class ServerInformation
        Public Property Edition As String
        Public Property Version As Version
    End Class

    Public Class Server
        Friend ReadOnly Connessione As Management.Common.ServerConnection

        ''' <summary>The server of the program's first configured connection string.</summary>
        Public Sub New()
            ' SMO's parameterless Server targets the local default instance; here, with no
            ' connection string configured, ServerInstance is Nothing.
            Me.New(New Management.Common.ServerConnection With {.ServerInstance = SmoApplication.ServerConfigurati().FirstOrDefault()})
        End Sub

        Public Sub New(ByVal connection As Management.Common.ServerConnection)
            Connessione = connection
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return Connessione.ServerInstance
            End Get
        End Property

        ''' <summary>The part after "\" of the server's name; empty for a default instance.</summary>
        Public ReadOnly Property InstanceName As String
            Get
                Dim n As String = If(Connessione.ServerInstance, "")
                Return If(n.Contains("\"), n.Substring(n.IndexOf("\"c) + 1), "")
            End Get
        End Property

        Public ReadOnly Property Databases As DatabaseCollection
            Get
                ' Each read queries the server again and builds a new list that can be indexed by
                ' position only; SMO keeps one collection per Server and also looks databases up
                ' by name.
                Dim r As New DatabaseCollection
                Using cmd As SqlCommand = Connessione.Comando("SELECT name, database_id FROM sys.databases ORDER BY name"), dr As SqlDataReader = cmd.ExecuteReader()
                    Do While dr.Read()
                        r.Add(New Database(dr.GetString(0), Convert.ToInt32(dr(1)) <= 4))
                    Loop
                End Using
                Return r
            End Get
        End Property

        Public ReadOnly Property Information As ServerInformation
            Get
                Using cmd As SqlCommand = Connessione.Comando("SELECT SERVERPROPERTY('Edition')")
                    Return New ServerInformation With {.Edition = Convert.ToString(cmd.ExecuteScalar()), .Version = New Version(Connessione.Connessione().ServerVersion)}
                End Using
            End Get
        End Property
    End Class

    ''' <summary>What Backup and Restore share: the devices, and the progress reported by the server's STATS messages.</summary>
    Public MustInherit Class BackupRestoreBase
        Public Property Database As String
        Public Property PercentCompleteNotification As Integer
        Public ReadOnly Property Devices As New BackupDeviceList

        Public Event PercentComplete(ByVal sender As Object, ByVal e As PercentCompleteEventArgs)

        ''' <summary>Runs the statement (devices as parameters @d0, @d1…), raising PercentComplete for each "n percent" message and at the end.</summary>
        Protected Sub Esegui(ByVal server As Server, ByVal sql As String)
            Dim cn As SqlConnection = server.Connessione.Connessione()
            Dim ultimo As Integer = 0
            Dim messaggi As SqlInfoMessageEventHandler = Sub(s, e)
                                                             Dim m As Match = Regex.Match(e.Message, "^\s*(\d+) percent", RegexOptions.IgnoreCase)
                                                             If m.Success Then
                                                                 ultimo = CInt(m.Groups(1).Value)
                                                                 RaiseEvent PercentComplete(Me, New PercentCompleteEventArgs(ultimo))
                                                             End If
                                                         End Sub
            If PercentCompleteNotification > 0 Then sql &= If(sql.Contains(" WITH "), ", ", " WITH ") & "STATS = " & PercentCompleteNotification
            AddHandler cn.InfoMessage, messaggi
            Try
                Using cmd As SqlCommand = server.Connessione.Comando(sql)
                    cmd.CommandTimeout = 0
                    cmd.Parameters.AddWithValue("@db", If(Database, ""))
                    For i As Integer = 0 To Devices.File.Count - 1
                        cmd.Parameters.AddWithValue("@d" & i, Devices.File(i))
                    Next
                    cmd.ExecuteNonQuery()
                End Using
            Finally
                RemoveHandler cn.InfoMessage, messaggi
            End Try
            If ultimo < 100 Then RaiseEvent PercentComplete(Me, New PercentCompleteEventArgs(100))
        End Sub

        Protected Function Dischi() As String
            Return String.Join(", ", Devices.File.Select(Function(f, i) "DISK = @d" & i))
        End Function
    End Class

    Public Class Backup
        Inherits BackupRestoreBase
        Public Property Action As BackupActionType
        Public Property Incremental As Boolean

        Public Sub SqlBackup(ByVal server As Server)
            Esegui(server, "BACKUP DATABASE @db TO " & Dischi() & If(Incremental, " WITH DIFFERENTIAL", ""))
        End Sub
    End Class

    Public Class Restore
        Inherits BackupRestoreBase
        Public Property Action As RestoreActionType
        Public Property ReplaceDatabase As Boolean

        Public Sub SqlRestore(ByVal server As Server)
            Esegui(server, "RESTORE DATABASE @db FROM " & Dischi() & If(ReplaceDatabase, " WITH REPLACE", ""))
        End Sub

        ''' <summary>True when the server finds the backup readable and complete.</summary>
        Public Function SqlVerify(ByVal server As Server) As Boolean
            Try
                Esegui(server, "RESTORE VERIFYONLY FROM " & Dischi())
                Return True
            Catch ex As SqlException
                Return False
            End Try
        End Function
    End Class

    Public Class SmoApplication
        ''' <summary>The servers (Data Source) of the connection strings in the program's configuration file.</summary>
        Friend Shared Function ServerConfigurati() As List(Of String)
            Dim file As String = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile
            Dim r As New List(Of String)
            If Not IO.File.Exists(file) Then Return r
            For Each a As XElement In XDocument.Load(file).Descendants("connectionStrings").Elements("add")
                Dim s As String = New SqlConnectionStringBuilder(CStr(a.Attribute("connectionString"))).DataSource
                If s <> "" AndAlso Not r.Contains(s, StringComparer.OrdinalIgnoreCase) Then r.Add(s)
            Next
            Return r
        End Function

        ''' <summary>One row (Name, Server, Instance) per configured server; localOnly does not narrow what the configuration names.</summary>
        Public Shared Function EnumAvailableSqlServers(ByVal localOnly As Boolean) As DataTable
            ' SMO's table also has IsClustered, Version and IsLocal columns and can find servers
            ' on the network; this one has only these three.
            Dim t As New DataTable
            t.Columns.Add("Name")
            t.Columns.Add("Server")
            t.Columns.Add("Instance")
            For Each s As String In ServerConfigurati()
                Dim i As Integer = s.IndexOf("\"c)
                t.Rows.Add(s, If(i < 0, s, s.Substring(0, i)), If(i < 0, "", s.Substring(i + 1)))
            Next
            Return t
        End Function
    End Class

End Namespace
