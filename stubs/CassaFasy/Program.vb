' Plain stand-in for the FASY/ASEM fiscal register, a device not to be had here. The program's own FASY_ASEM
' driver hands the register its commands as text files in one folder (CartellaInputCassaFiscale) and waits
' for the register to take each file and leave an answer (*.rep) in another (CartellaOutputCassaFiscale).
' This stand-in does what the register does with them: it takes each command file, appends its lines to
' the journal CassaFasy.journal.txt (in the answers' folder) so a run can be read back, and answers OK.
' Run: mono CassaFasy.exe INPUT_FOLDER OUTPUT_FOLDER
Imports System.IO
Imports System.Threading

Public Class Registratore
    Private ReadOnly mIngresso As String
    Private ReadOnly mUscita As String
    Private mAttivo As Boolean

    Public Sub New(ByVal cartellaIngresso As String, ByVal cartellaUscita As String)
        mIngresso = cartellaIngresso
        mUscita = cartellaUscita
    End Sub

    Public ReadOnly Property Giornale As String
        Get
            Return Path.Combine(mUscita, "CassaFasy.journal.txt")
        End Get
    End Property

    ''' <summary>Answers the commands on a thread of its own until Ferma.</summary>
    Public Sub Avvia()
        mAttivo = True
        Dim t As New Thread(AddressOf Ciclo) With {.IsBackground = True}
        t.Start()
    End Sub

    Public Sub Ferma()
        mAttivo = False
    End Sub

    Private Sub Ciclo()
        While mAttivo
            For Each comando As String In Directory.GetFiles(mIngresso)
                Try
                    ' the driver may still be writing the file: it is taken once it can be opened alone
                    Dim righe As New List(Of String)
                    Using lettore As New StreamReader(New FileStream(comando, FileMode.Open, FileAccess.Read, FileShare.None))
                        While Not lettore.EndOfStream
                            righe.Add(lettore.ReadLine())
                        End While
                    End Using
                    File.Delete(comando)
                    File.AppendAllLines(Giornale, righe.Select(Function(r) Now.ToString("yyyy-MM-dd HH:mm:ss") & " [" & Path.GetFileName(comando) & "] " & r))
                    File.WriteAllText(Path.Combine(mUscita, Path.GetFileNameWithoutExtension(comando) & ".rep"), "ESITO=OK" & Environment.NewLine)
                Catch ex As IOException
                End Try
            Next
            Thread.Sleep(20)
        End While
    End Sub
End Class

Module Program
    Sub Main(ByVal args As String())
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: CassaFasy.exe INPUT_FOLDER OUTPUT_FOLDER")
            Environment.Exit(2)
        End If
        Dim r As New Registratore(args(0), args(1))
        r.Avvia()
        Console.WriteLine("CassaFasy: commands from " & args(0) & ", answers and journal in " & args(1))
        Thread.Sleep(Timeout.Infinite)
    End Sub
End Module
