Imports log4net

Namespace fendalia.common
''' <summary>
''' Static wrappers over log4net. The System methods load SystemConfigurationFile and the User
''' methods load UserConfigurationFile. Every call re-runs XmlConfigurator.Configure from its file
''' before writing, so the file is read again for each message and edits to it apply from the next
''' call.
''' </summary>
Public Class MyLog

    ''' <summary>
    ''' Both paths are relative and resolve against the process's current directory until
    ''' CambiaPathRootFile replaces them with paths under a given root.
    ''' </summary>
    Private Shared SystemConfigurationFile As String = "ConfigurationFiles\SystemLog4Net.config"
    Private Shared UserConfigurationFile As String = "ConfigurationFiles\UserLog4Net.config"

    Public Shared Sub SystemDebug(ByVal Chiamante As String, ByVal Messaggio As String, Optional ByVal Eccezione As Exception = Nothing)
        log4net.Config.XmlConfigurator.Configure(New IO.FileInfo(SystemConfigurationFile))
        ' The logger name is CFGManager.IDProcesso, then " - ", then the caller. For example, an
        ' IDProcesso of 7 and a caller "Main" give the logger "7 - Main", which is the name the
        ' configuration file's logger rules see.
        Dim loglocal As log4net.ILog = log4net.LogManager.GetLogger(Manager.CFGManager.IDProcesso & " - " & Chiamante)
        loglocal.Debug(Messaggio, Eccezione)

    End Sub

    Public Shared Sub SystemInfo(ByVal Chiamante As String, ByVal Messaggio As String, Optional ByVal Eccezione As Exception = Nothing)
        log4net.Config.XmlConfigurator.Configure(New IO.FileInfo(SystemConfigurationFile))
        Dim loglocal As log4net.ILog = log4net.LogManager.GetLogger(Manager.CFGManager.IDProcesso & " - " & Chiamante)
        loglocal.Info(Messaggio, Eccezione)

    End Sub

    Public Shared Sub SystemWarnig(ByVal Chiamante As String, ByVal Messaggio As String, Optional ByVal Eccezione As Exception = Nothing)
        log4net.Config.XmlConfigurator.Configure(New IO.FileInfo(SystemConfigurationFile))
        Dim loglocal As log4net.ILog = log4net.LogManager.GetLogger(Manager.CFGManager.IDProcesso & " - " & Chiamante)
        loglocal.Warn(Messaggio, Eccezione)

    End Sub

    Public Shared Sub SystemError(ByVal Chiamante As String, ByVal Messaggio As String, Optional ByVal Eccezione As Exception = Nothing)
        log4net.Config.XmlConfigurator.Configure(New IO.FileInfo(SystemConfigurationFile))
        Dim loglocal As log4net.ILog = log4net.LogManager.GetLogger(Manager.CFGManager.IDProcesso & " - " & Chiamante)
        loglocal.Error(Messaggio, Eccezione)

    End Sub

    Public Shared Sub SystemFatal(ByVal Chiamante As String, ByVal Messaggio As String, Optional ByVal Eccezione As Exception = Nothing)
        log4net.Config.XmlConfigurator.Configure(New IO.FileInfo(SystemConfigurationFile))
        Dim loglocal As log4net.ILog = log4net.LogManager.GetLogger(Manager.CFGManager.IDProcesso & " - " & Chiamante)
        loglocal.Fatal(Messaggio, Eccezione)

    End Sub

    Public Shared Sub UserDebug(ByVal Chiamante As String, ByVal Messaggio As String, Optional ByVal Eccezione As Exception = Nothing)
        log4net.Config.XmlConfigurator.Configure(New IO.FileInfo(UserConfigurationFile))
        ' This is the only method here whose logger is named by Chiamante alone, without the
        ' IDProcesso prefix. Its entries therefore carry a different logger name from the other
        ' User methods.
        Dim loglocal As log4net.ILog = log4net.LogManager.GetLogger(Chiamante)
        loglocal.Debug(Messaggio, Eccezione)

    End Sub

    Public Shared Sub UserInfo(ByVal Chiamante As String, ByVal Messaggio As String, Optional ByVal Eccezione As Exception = Nothing)
        ' Each Configure call applies the user file to log4net's default repository. Alternating
        ' System and User calls therefore reapply their own file on every message.
        log4net.Config.XmlConfigurator.Configure(New IO.FileInfo(UserConfigurationFile))
        Dim loglocal As log4net.ILog = log4net.LogManager.GetLogger(Manager.CFGManager.IDProcesso & " - " & Chiamante)
        loglocal.Info(Messaggio, Eccezione)

    End Sub

    Public Shared Sub UserWarnig(ByVal Chiamante As String, ByVal Messaggio As String, Optional ByVal Eccezione As Exception = Nothing)
        log4net.Config.XmlConfigurator.Configure(New IO.FileInfo(UserConfigurationFile))
        Dim loglocal As log4net.ILog = log4net.LogManager.GetLogger(Manager.CFGManager.IDProcesso & " - " & Chiamante)
        loglocal.Warn(Messaggio, Eccezione)

    End Sub

    Public Shared Sub UserError(ByVal Chiamante As String, ByVal Messaggio As String, Optional ByVal Eccezione As Exception = Nothing)
        log4net.Config.XmlConfigurator.Configure(New IO.FileInfo(UserConfigurationFile))
        Dim loglocal As log4net.ILog = log4net.LogManager.GetLogger(Manager.CFGManager.IDProcesso & " - " & Chiamante)
        loglocal.Error(Messaggio, Eccezione)

    End Sub

    Public Shared Sub UserFatal(ByVal Chiamante As String, ByVal Messaggio As String, Optional ByVal Eccezione As Exception = Nothing)
        log4net.Config.XmlConfigurator.Configure(New IO.FileInfo(UserConfigurationFile))
        Dim loglocal As log4net.ILog = log4net.LogManager.GetLogger(Manager.CFGManager.IDProcesso & " - " & Chiamante)
        loglocal.Fatal(Messaggio, Eccezione)

    End Sub

    ''' <summary>
    ''' An empty or Nothing root falls back to Application.StartupPath, since Nothing = "" is True
    ''' in VB. One trailing backslash is removed before combining, so "D:\Prog\" yields
    ''' "D:\Prog\ConfigurationFiles\SystemLog4Net.config".
    ''' </summary>
    Public Shared Sub CambiaPathRootFile(ByVal strPathRootFilePRG As String)
        If strPathRootFilePRG = "" Then
            strPathRootFilePRG = Application.StartupPath
        End If
        If strPathRootFilePRG.Substring(Len(strPathRootFilePRG) - 1) = "\" Then
            strPathRootFilePRG = strPathRootFilePRG.Substring(0, Len(strPathRootFilePRG) - 1)
        End If
        SystemConfigurationFile = IO.Path.Combine(strPathRootFilePRG, "ConfigurationFiles\SystemLog4Net.config")
        UserConfigurationFile = IO.Path.Combine(strPathRootFilePRG, "ConfigurationFiles\UserLog4Net.config")
    End Sub


End Class
End Namespace
