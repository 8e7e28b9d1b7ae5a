' Small working replacement of the two web services the program calls, which can't be had here:
' NegoziWCF Service1 (client SalvaDocumenti.Service1Client: receipts, transfers and fidelity movements
' sent by the shops) and wcfGiacenze iGiacenzaServer (client TorleVel.iGiacenzaServerClient: stock of an
' article in every shop). Both are hosted with System.ServiceModel's ServiceHost over basicHttpBinding
' (SOAP 1.1), on the contracts of the program's own generated files, and work on the head-office
' (SERVER) database through the SQL Server replacement.
'   mono WebServices.exe --port N --db "<connection string>"
' serves http://localhost:N/Service1.svc (SalvaDocumenti) and http://localhost:N/wcfGiacenze/Service1.svc.
Imports System.Data.SqlClient
Imports System.ServiceModel

Namespace WebServices

    Module Program

        Sub Main(ByVal args As String())
            Dim porta As Integer = 0
            For i As Integer = 0 To args.Length - 2
                If args(i) = "--port" Then porta = CInt(args(i + 1))
                If args(i) = "--db" Then Db.ConnectionString = args(i + 1)
            Next
            If porta <= 0 OrElse String.IsNullOrEmpty(Db.ConnectionString) Then
                Console.Error.WriteLine("uso: WebServices.exe --port N --db ""<connection string>""")
                Environment.Exit(2)
            End If
            Dim indirizzo As New Uri("http://localhost:" & porta & "/")
            Dim documenti As New ServiceHost(GetType(Service1), indirizzo)
            documenti.AddServiceEndpoint(GetType(SalvaDocumenti.IService1), New BasicHttpBinding(), "Service1.svc")
            Dim giacenze As New ServiceHost(GetType(GiacenzaServer), New Uri(indirizzo, "wcfGiacenze/"))
            giacenze.AddServiceEndpoint(GetType(TorleVel.iGiacenzaServer), New BasicHttpBinding(), "Service1.svc")
            documenti.Open()
            giacenze.Open()
            Console.WriteLine("WebServices: " & indirizzo.ToString & "Service1.svc, " & indirizzo.ToString & "wcfGiacenze/Service1.svc")
            Threading.Thread.Sleep(Threading.Timeout.Infinite)
        End Sub

    End Module

    ''' <summary>
    ''' Access to the head-office database: statements with parameters, and the program's counters
    ''' (table Contatore, as ContatoreManager draws them) for the server-side keys.
    ''' </summary>
    Friend Module Db
        Public ConnectionString As String

        ''' A command on tr's connection; valori are parameter name/value pairs, Nothing goes as NULL.
        Public Function Comando(ByVal tr As SqlTransaction, ByVal sql As String, ByVal ParamArray valori() As Object) As SqlCommand
            Dim cmd As New SqlCommand(sql, tr.Connection, tr)
            For i As Integer = 0 To valori.Length - 2 Step 2
                cmd.Parameters.AddWithValue(CStr(valori(i)), If(valori(i + 1), DBNull.Value))
            Next
            Return cmd
        End Function

        ''' INSERT of one row into tabella; colonneValori are column name/value pairs.
        Public Sub Inserisci(ByVal tr As SqlTransaction, ByVal tabella As String, ByVal ParamArray colonneValori() As Object)
            Dim colonne As New List(Of String)
            Dim valori As New List(Of Object)
            For i As Integer = 0 To colonneValori.Length - 2 Step 2
                colonne.Add(CStr(colonneValori(i)))
                valori.Add("@" & CStr(colonneValori(i)))
                valori.Add(colonneValori(i + 1))
            Next
            Comando(tr, "INSERT INTO [" & tabella & "] ([" & String.Join("],[", colonne) & "]) VALUES (@" & String.Join(",@", colonne) & ")", valori.ToArray).ExecuteNonQuery()
        End Sub

        ''' The next value of the counter IDContatore (created at 1 when missing).
        Public Function Contatore(ByVal tr As SqlTransaction, ByVal IDContatore As String) As Integer
            If Comando(tr, "UPDATE Contatore SET Valore = Valore + 1 WHERE IDContatore = @IDContatore", "@IDContatore", IDContatore).ExecuteNonQuery() = 0 Then
                Comando(tr, "INSERT INTO Contatore (IDContatore, Valore) VALUES (@IDContatore, 1)", "@IDContatore", IDContatore).ExecuteNonQuery()
            End If
            Return CInt(Comando(tr, "SELECT Valore FROM Contatore WHERE IDContatore = @IDContatore", "@IDContatore", IDContatore).ExecuteScalar())
        End Function

        ''' The integers of the first column that sql returns.
        Public Function Elenco(ByVal tr As SqlTransaction, ByVal sql As String, ByVal ParamArray valori() As Object) As List(Of Integer)
            Dim lst As New List(Of Integer)
            Using dr As SqlDataReader = Comando(tr, sql, valori).ExecuteReader()
                While dr.Read()
                    lst.Add(CInt(dr(0)))
                End While
            End Using
            Return lst
        End Function
    End Module

End Namespace
