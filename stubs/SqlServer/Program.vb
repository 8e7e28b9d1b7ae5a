' Replacement for SQL Server (not to be had here), serving the program's T-SQL on SQLite.
' Usage: SqlServer PORT DATABASE.sqlite [--init SCRIPT.sql]
' Listens on 127.0.0.1:PORT; each client connection gets its own session on the SQLite file. With --init, a
' database file that doesn't exist yet is first made by running the T-SQL script (GO batches) through the
' same engine.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Module Program
    Function Main(args As String()) As Integer
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: SqlServer PORT DATABASE.sqlite [--init SCRIPT.sql]")
            Return 2
        End If
        Dim port = Integer.Parse(args(0))
        Dim db = Path.GetFullPath(args(1))
        Dim init = Array.IndexOf(args, "--init")
        Dim isNew = Not File.Exists(db)
        Dim first As New Session(db)
        If isNew Then
            first.Run("PRAGMA journal_mode=WAL")
            If init >= 0 Then first.RunScript(File.ReadAllText(args(init + 1)))
        End If
        first.Close()
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SQL Server replacement listening on 127.0.0.1:" & port & ", database " & db)
        Do
            Dim client = listener.AcceptTcpClient()
            Dim t As New Thread(AddressOf New TdsConnection(client, db).Run) With {.IsBackground = True}
            t.Start()
        Loop
    End Function
End Module
