Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports DorvoRio.fendalia.common
Imports System.Transactions

''' <summary>
''' Provider factory. Each method builds SqlClient objects when TipoDB is SqlServer2005 and OleDb
''' objects otherwise, so callers work only with the Db base types. If TipoDB is never set, it stays
''' SqlServer2005, the enum's first member and value 0.
''' </summary>
Public Class MyCastDB
    Private Shared gTipoDB As tipiDB

    Public Shared Property TipoDB As tipiDB
        Get
            Return gTipoDB
        End Get
        Set(value As tipiDB)
            gTipoDB = value
        End Set
    End Property

    Public Enum tipiDB
        SqlServer2005
        Access
    End Enum

    Public Enum tipiDati
        Intero
        Decimale
        Data
        Testo
    End Enum

    Public Shared Function NuovoCommand(ByVal strSql As String, ByVal cnn As DbConnection) As DbCommand
        If gTipoDB = tipiDB.SqlServer2005 Then
            ' The connection must match the provider. With Option Strict off, an OleDbConnection
            ' passed here fails at run time with a cast error.
            Return New SqlCommand(strSql, cnn)
        Else
            Return New OleDbCommand(strSql, cnn)
        End If

    End Function
    Public Shared Function NuovoCommand(ByVal strSql As String) As DbCommand
        If gTipoDB = tipiDB.SqlServer2005 Then
            Return New SqlCommand(strSql)
        Else
            Return New OleDbCommand(strSql)
        End If

    End Function

    Public Shared Function NuovoDataAdapter(ByVal cmd As DbCommand) As DbDataAdapter
        ' The adapter type follows TipoDB, not the actual type of cmd, so the command must come
        ' from the same provider.
        If gTipoDB = tipiDB.SqlServer2005 Then
            Return New SqlDataAdapter(cmd)
        Else
            Return New OleDbDataAdapter(cmd)
        End If

    End Function

    Public Shared Function NuovoCommand() As DbCommand
        If gTipoDB = tipiDB.SqlServer2005 Then
            Return New SqlCommand
        Else
            Return New OleDbCommand
        End If

    End Function

    Public Shared Function NuovoParametro(ByVal Nome As String, ByVal tipo As tipiDati, Optional ByVal numero As Integer = 50) As DbParameter
        If gTipoDB = tipiDB.SqlServer2005 Then
            Select Case tipo
                Case tipiDati.Data
                    Return New SqlParameter(Nome, SqlDbType.DateTime)
                Case tipiDati.Decimale
                    Dim pd As SqlParameter
                    pd = New SqlParameter(Nome, SqlDbType.Decimal)
                    ' Both providers fix decimals at precision 18 and scale 4, which allows up to
                    ' 14 integer digits and 4 decimals.
                    pd.Precision = 18
                    pd.Scale = 4
                    Return pd
                Case tipiDati.Intero
                    Return New SqlParameter(Nome, SqlDbType.Int)
                Case tipiDati.Testo
                    ' The numero argument sets the NVarChar size only for SQL Server. The OleDb
                    ' text parameter ignores it.
                    Return New SqlParameter(Nome, SqlDbType.NVarChar, numero)
            End Select
        Else
            Select Case tipo
                Case tipiDati.Data
                    Return New OleDbParameter(Nome, OleDbType.Date)
                Case tipiDati.Decimale
                    Dim pd As OleDbParameter
                    pd = New OleDbParameter(Nome, OleDbType.Decimal)
                    pd.Precision = 18
                    pd.Scale = 4
                    Return pd
                Case tipiDati.Intero
                    Return New OleDbParameter(Nome, OleDbType.Integer)
                Case tipiDati.Testo
                    Return New OleDbParameter(Nome, OleDbType.VarWChar)
            End Select
        End If

        ' Reached only when tipo is not one of the four tipiDati members.
        Return Nothing
    End Function

End Class

''' <summary>
''' Sets the MSDTC network access values in the registry, then starts or restarts the service. It
''' needs rights to write HKLM and to control services; without them the Catch shows a message and
''' logs the error.
''' </summary>
Module MSDTC

    ' Turns on network DTC access and starts MSDTC
    Friend Sub ConfigMSDTCSettings()

        ' The names are inverted. The "Write" key is opened read-only and only read from, while
        ' the "Read" key is opened writable and receives SetValue.
        Dim MSDTCNetworkWriteKey As Microsoft.Win32.RegistryKey = Nothing
        Dim MSDTCNetworkReadKey As Microsoft.Win32.RegistryKey = Nothing

        Try
            ' MSDTC regKey
            MSDTCNetworkWriteKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\Microsoft\\MSDTC")
            MSDTCNetworkReadKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\Microsoft\\MSDTC", True)

            Dim MSDTCSecurityChanged As Boolean = False
            ' The RPC authentication of MSDTC (AllowOnlySecureRpcCalls, FallbackToUnsecureRPCIfNecessary,
            ' TurnOffRpcSecurity) is left as the machine has it: only network DTC access is turned on.
            Dim registryValue As Integer
            ' The first pair on the MSDTC key is closed at once. If that key is absent, OpenSubKey
            ' returns Nothing and Close throws, which sends control to the Catch.
            MSDTCNetworkWriteKey.Close()
            MSDTCNetworkReadKey.Close()
            ' MSDTC\\Security regKey
            MSDTCNetworkWriteKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\Microsoft\\MSDTC\\Security")
            MSDTCNetworkReadKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\Microsoft\\MSDTC\\Security", True)


            ' A missing value reads as 0, so an absent setting and a disabled one are both set to
            ' 1, and either case flags a restart.
            Dim RegistryValue1 As Integer = CInt(MSDTCNetworkWriteKey.GetValue("NetworkDtcAccess", 0))
            If RegistryValue1 = 0 Then
                MSDTCNetworkReadKey.SetValue("NetworkDtcAccess", 1)
                MSDTCSecurityChanged = True
            End If

            registryValue = CInt(MSDTCNetworkWriteKey.GetValue("NetworkDtcAccessINbound", 0))
            If registryValue = 0 Then
                MSDTCNetworkReadKey.SetValue("NetworkDtcAccessINbound", 1)
                MSDTCSecurityChanged = True
            End If

            registryValue = CInt(MSDTCNetworkWriteKey.GetValue("NetworkDtcAccessOutbound", 0))
            If registryValue = 0 Then
                MSDTCNetworkReadKey.SetValue("NetworkDtcAccessOutbound", 1)
                MSDTCSecurityChanged = True
            End If

            registryValue = CInt(MSDTCNetworkWriteKey.GetValue("NetworkDtcAccessTransactions", 0))
            If registryValue = 0 Then
                MSDTCNetworkReadKey.SetValue("NetworkDtcAccessTransactions", 1)
                MSDTCSecurityChanged = True
            End If

            ' A restart follows only when at least one value was changed. Otherwise the service is
            ' only started if it is not already running.
            If (MSDTCSecurityChanged = True) Then
                MyLog.SystemInfo("MSDTC ", "Riavvio il servizio", Nothing)
                RestartMSDTCService()
            Else
                RunMSDTCService()
            End If
            ' Returning from the Try still runs Finally, which closes the Security keys.
            Return
        Catch ex As Exception
            ' The error is shown and logged, but the sub then ends normally, so the caller
            ' receives no sign of failure.
            Call frmMsgBox.MostraMessaggio("Servizio MSDTC non disponibile. Impossibile collegarsi al supporto dati.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            MyLog.SystemError("MSDTC ", "Errore nella scrittura del registro!", ex)
        Finally
            If MSDTCNetworkWriteKey IsNot Nothing Then MSDTCNetworkWriteKey.Close()
            If MSDTCNetworkReadKey IsNot Nothing Then MSDTCNetworkReadKey.Close()
        End Try
    End Sub

    Private Sub RestartMSDTCService()
        ''you can now restart the service 
        Try
            Using mySC As New ServiceProcess.ServiceController("MSDTC")
            ' The service is stopped only when it is Running and CanStop. The wait for Stopped has
            ' no timeout, while the wait for Running lasts up to 3 seconds and throws on timeout;
            ' that exception is caught and logged. Pending states are left alone.
            If mySC.Status = ServiceProcess.ServiceControllerStatus.Running Then
                If mySC.CanStop Then
                    mySC.Stop()
                    mySC.WaitForStatus(ServiceProcess.ServiceControllerStatus.Stopped)
                    mySC.Start()
                    mySC.WaitForStatus(ServiceProcess.ServiceControllerStatus.Running, TimeSpan.FromSeconds(3))
                End If
            Else
                If mySC.Status = ServiceProcess.ServiceControllerStatus.Stopped Then
                    mySC.Start()
                    mySC.WaitForStatus(ServiceProcess.ServiceControllerStatus.Running, TimeSpan.FromSeconds(3))
                End If
            End If
            End Using
        Catch ex As Exception
            MyLog.SystemError("MSDTC ", "Error Restarting MSDTC Service", ex)
        End Try
    End Sub

    Private Sub RunMSDTCService()
        Try
            Using mySC As New ServiceProcess.ServiceController("MSDTC")
            ' Every state other than Running, including pending ones, leads to a Start call.
            If Not (mySC.Status = ServiceProcess.ServiceControllerStatus.Running) Then

                mySC.Start()
                mySC.WaitForStatus(ServiceProcess.ServiceControllerStatus.Running, TimeSpan.FromSeconds(3))
            End If
            End Using
        Catch ex As Exception
            MyLog.SystemError("MSDTC ", "Errore nell'avvio MSDTC Service", ex)
        End Try
    End Sub
End Module

Namespace fendalia.common
    ''' <summary>
    ''' Keeps one shared connection built from gConnString and MyCastDB.TipoDB. TipoDB must be set
    ''' before ConnectionString, because the setter opens the connection at once with the provider
    ''' chosen at that moment.
    ''' </summary>
    Public Class SQLDatabase
        Private Shared gConnString As String
        Private Shared gConn As DbConnection = Nothing
        Private Shared mobjTOP As New TransactionOptions


        Public Shared ReadOnly Property objTO() As TransactionOptions
            Get
                ' TransactionOptions is a structure, and the field starts at its default value,
                ' which equals Nothing. The first read therefore sets ReadCommitted and a zero
                ' timeout. Afterwards the isolation level differs from the default, so these
                ' values are kept.
                If mobjTOP = Nothing Then
                    mobjTOP = New TransactionOptions
                    mobjTOP.IsolationLevel = Transactions.IsolationLevel.ReadCommitted
                    mobjTOP.Timeout = New TimeSpan(0, 0, 0)
                End If
                Return mobjTOP
            End Get
        End Property

        Public Shared Property ConnectionString As String
            Get
                Return gConnString
            End Get
            Set(value As String)
                gConnString = value
                ' Setting the value closes any open shared connection and opens a new one. An
                ' empty value throws, but only after the old connection has already been closed.
                InitgConn()
            End Set
        End Property

        Public Shared Function getDefaultOpenConnection() As DbConnection
            If gConn Is Nothing Then
                InitgConn()
            End If
            ' Only the Closed state triggers a rebuild; a connection in any other state is
            ' returned as it is. The bare Throw rethrows the original exception unchanged.
            If gConn.State = ConnectionState.Closed Then
                Try
                    InitgConn()
                Catch ex As Exception
                    Throw
                End Try

            End If
            Return gConn
        End Function

        ''' <summary>
        ''' Each call returns a separate open connection that the caller owns and must close. A
        ''' failure is wrapped, with the cause kept as the inner exception.
        ''' </summary>
        Public Shared Function getNewOpenConnection() As DbConnection
            Dim conn As DbConnection
            Try
                If (MyCastDB.TipoDB = MyCastDB.tipiDB.SqlServer2005) Then
                    conn = New SqlConnection(gConnString)
                    conn.Open()
                Else
                    conn = New OleDbConnection(gConnString)
                    conn.Open()
                End If
            Catch ex As Exception
                Throw New Exception("Fallita la creazione della nuova connessione.", ex)
            End Try
            Return conn
        End Function

        Private Shared Sub InitgConn()
            CloseConnection()
            ' Nothing also fails this test, because Nothing <> "" is False in VB.
            If gConnString <> "" Then
                If (MyCastDB.TipoDB = MyCastDB.tipiDB.SqlServer2005) Then
                    gConn = New SqlConnection(gConnString)
                    ' If Open throws, gConn keeps the unopened connection in the Closed state, so
                    ' the next getDefaultOpenConnection tries again.
                    gConn.Open()
                Else
                    gConn = New OleDbConnection(gConnString)
                    gConn.Open()
                End If
            Else
                Throw New Exception("Stringa di connessione sbagliata!")
            End If
        End Sub

        Private Shared Sub CloseConnection()
            If Not (gConn Is Nothing) Then
                gConn.Close()
                gConn.Dispose()
                ' Clearing gConn makes getDefaultOpenConnection rebuild the connection on its next
                ' call.
                gConn = Nothing
            End If
        End Sub

    End Class
End Namespace
