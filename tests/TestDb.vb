Imports System.Data.Common
Imports DorvoRio.fendalia.common
Imports Xunit

' The program's classes share process-wide settings (CFGManager, Generale.xml, the connection), so
' the test classes run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The test database of scripts/test.sh (DORVORIO_TEST_CNN), reached as the program reaches its own.
Public Module TestDb

    ''' <summary>Points the program at the test database in the given mode, as the start does.</summary>
    Public Sub Connetti(Optional ByVal modalita As String = "SERVER")
        SQLDatabase.ConnectionString = Environment.GetEnvironmentVariable("DORVORIO_TEST_CNN")
        Manager.CFGManager.Modalita = modalita
    End Sub

    ''' <summary>Runs sql with the values as @p0, @p1 … and returns the first column of the first row.</summary>
    Public Function Sql(ByVal testo As String, ByVal ParamArray valori() As Object) As Object
        Using conn As DbConnection = SQLDatabase.getNewOpenConnection()
            Dim comm As DbCommand = MyCastDB.NuovoCommand(testo, conn)
            For i As Integer = 0 To valori.Length - 1
                Dim p As DbParameter = comm.CreateParameter()
                p.ParameterName = "@p" & i
                p.Value = If(valori(i), DBNull.Value)
                comm.Parameters.Add(p)
            Next
            Return comm.ExecuteScalar()
        End Using
    End Function

End Module
