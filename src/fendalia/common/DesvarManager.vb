Imports System.Data.Common
Imports System.IO

Namespace fendalia.common

    ''' <summary>
    ''' The generic code table Desvar: one row per Chiave (TAGLIA, COLORE, MAR, CAUSALE, Inventario,
    ''' StampaEtic, QryAnalisi …) and Codice, with its Descrizione, Sequenza, Lingue and Note. It runs
    ''' on the default connection, so it shares the program's session rather than opening one per call.
    ''' </summary>
    Public Class DesvarManager

        ''' <summary>
        ''' One Desvar row. ID is given by the database when a row is first written.
        ''' </summary>
        Public Class DesVar
            Private mID As Integer
            Private mChiave As String
            Private mCodice As String
            Private mDescrizione As String
            Private mSequenza As Integer
            Private mLingue As String
            Private mNote As String

            Public Sub New(ByVal Chiave As String, ByVal Codice As String, ByVal Descrizione As String, Optional ByVal Lingue As String = "", Optional ByVal Note As String = "")
                Me.New(Chiave, Codice, Descrizione, 0, 0, Lingue, Note)
            End Sub

            Public Sub New(ByVal Chiave As String, ByVal Codice As String, ByVal Descrizione As String, ByVal Sequenza As Integer, ByVal ID As Integer, ByVal Lingue As String, ByVal Note As String)
                mChiave = Chiave
                mCodice = Codice
                mDescrizione = Descrizione
                mSequenza = Sequenza
                mID = ID
                mLingue = Lingue
                mNote = Note
            End Sub

            Public ReadOnly Property ID() As Integer
                Get
                    Return mID
                End Get
            End Property

            Public ReadOnly Property Chiave() As String
                Get
                    Return mChiave
                End Get
            End Property

            Public ReadOnly Property Codice() As String
                Get
                    Return mCodice
                End Get
            End Property

            Public ReadOnly Property Descrizione() As String
                Get
                    Return mDescrizione
                End Get
            End Property

            Public ReadOnly Property Sequenza() As Integer
                Get
                    Return mSequenza
                End Get
            End Property

            Public ReadOnly Property Lingue() As String
                Get
                    Return mLingue
                End Get
            End Property

            Public ReadOnly Property Note() As String
                Get
                    Return mNote
                End Get
            End Property
        End Class

        Private Const strChiave_Log As String = "DesvarManager"

        ''' <summary>
        ''' The rows of a key ordered by Sequenza and Codice. An empty or missing codice returns every
        ''' row of the key, otherwise only the row with that code. Comparison follows the database, so
        ''' "Taglia" finds the TAGLIA rows.
        ''' </summary>
        Public Function leggi(ByVal Chiave As String, Optional ByVal Codice As String = "") As List(Of DesVar)
            Dim lista As New List(Of DesVar)
            Dim dr As DbDataReader = Nothing
            Try
                Dim strSql As String = "SELECT ID, Chiave, Codice, Descrizione, Sequenza, Lingue, Note FROM Desvar WHERE Chiave = @Chiave"
                If Not String.IsNullOrEmpty(Codice) Then strSql &= " AND Codice = @Codice"
                Dim cmd As DbCommand = MyCastDB.NuovoCommand(strSql & " ORDER BY Sequenza, Codice", SQLDatabase.getDefaultOpenConnection)
                cmd.Parameters.Add(MyCastDB.NuovoParametro("@Chiave", MyCastDB.tipiDati.Testo, 50))
                cmd.Parameters("@Chiave").Value = Chiave
                If Not String.IsNullOrEmpty(Codice) Then
                    cmd.Parameters.Add(MyCastDB.NuovoParametro("@Codice", MyCastDB.tipiDati.Testo, 50))
                    cmd.Parameters("@Codice").Value = Codice
                End If
                dr = cmd.ExecuteReader
                While dr.Read
                    ' As in the copy sent to the shops, a missing description shows the code and a
                    ' missing sequence sorts as -99.
                    Dim strCodice As String = Functions.DBNull2STR(dr("Codice"))
                    lista.Add(New DesVar(Functions.DBNull2STR(dr("Chiave")), strCodice,
                                         If(dr("Descrizione") Is DBNull.Value, strCodice, dr("Descrizione").ToString),
                                         If(dr("Sequenza") Is DBNull.Value, -99, CInt(dr("Sequenza"))),
                                         CInt(dr("ID")), Functions.DBNull2STR(dr("Lingue")), Functions.DBNull2STR(dr("Note"))))
                End While
                Return lista
            Catch ex As Exception
                MyLog.SystemError(strChiave_Log, "Errore nella lettura della chiave " & Chiave, ex)
                Throw New Exception("Errore nella lettura delle definizioni " & Chiave, ex)
            Finally
                If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            End Try
        End Function

        ''' <summary>
        ''' Writes the row: the one with the same Chiave and Codice is replaced (description, sequence,
        ''' languages and note), otherwise a new row is added.
        ''' </summary>
        Public Sub nuovo(ByVal dv As DesVar)
            Try
                Dim cnn As DbConnection = SQLDatabase.getDefaultOpenConnection
                Dim cmdAgg As DbCommand = MyCastDB.NuovoCommand("UPDATE Desvar SET Descrizione = @Descrizione, Sequenza = @Sequenza, Lingue = @Lingue, Note = @Note, UserMod = @Utente, DataMod = @Data WHERE Chiave = @Chiave AND Codice = @Codice", cnn)
                AggiungiParametri(cmdAgg, dv)
                If cmdAgg.ExecuteNonQuery() = 0 Then
                    Dim cmdIns As DbCommand = MyCastDB.NuovoCommand("INSERT INTO Desvar (Descrizione, Sequenza, Lingue, Note, UserIns, DataIns, Chiave, Codice, UserMod, DataMod) VALUES (@Descrizione, @Sequenza, @Lingue, @Note, @Utente, @Data, @Chiave, @Codice, @Utente2, @Data2)", cnn)
                    AggiungiParametri(cmdIns, dv)
                    cmdIns.Parameters.Add(MyCastDB.NuovoParametro("@Utente2", MyCastDB.tipiDati.Testo, 50))
                    cmdIns.Parameters.Add(MyCastDB.NuovoParametro("@Data2", MyCastDB.tipiDati.Data))
                    cmdIns.Parameters("@Utente2").Value = cmdIns.Parameters("@Utente").Value
                    cmdIns.Parameters("@Data2").Value = cmdIns.Parameters("@Data").Value
                    cmdIns.ExecuteNonQuery()
                End If
            Catch ex As Exception
                MyLog.SystemError(strChiave_Log, "Errore nella scrittura di " & dv.Chiave & "/" & dv.Codice, ex)
                Throw New Exception("Errore nella scrittura della definizione " & dv.Chiave & "/" & dv.Codice, ex)
            End Try
        End Sub

        ''' <summary>
        ''' The parameters are added in the order the statements use them, as OleDb binds by position.
        ''' </summary>
        Private Sub AggiungiParametri(ByVal cmd As DbCommand, ByVal dv As DesVar)
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@Descrizione", MyCastDB.tipiDati.Testo, 255))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@Sequenza", MyCastDB.tipiDati.Intero))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@Lingue", MyCastDB.tipiDati.Testo, 255))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@Note", MyCastDB.tipiDati.Testo, 255))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@Utente", MyCastDB.tipiDati.Testo, 50))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@Data", MyCastDB.tipiDati.Data))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@Chiave", MyCastDB.tipiDati.Testo, 50))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@Codice", MyCastDB.tipiDati.Testo, 50))
            cmd.Parameters("@Descrizione").Value = If(dv.Descrizione, CObj(DBNull.Value))
            cmd.Parameters("@Sequenza").Value = dv.Sequenza
            cmd.Parameters("@Lingue").Value = If(dv.Lingue, CObj(DBNull.Value))
            cmd.Parameters("@Note").Value = If(dv.Note, CObj(DBNull.Value))
            cmd.Parameters("@Utente").Value = CurrentUser.GetInstance.Nome
            cmd.Parameters("@Data").Value = Now
            cmd.Parameters("@Chiave").Value = dv.Chiave
            cmd.Parameters("@Codice").Value = dv.Codice
        End Sub

        ''' <summary>
        ''' Removes every row of the key.
        ''' </summary>
        Public Sub cancellaChiave(ByVal Chiave As String)
            Try
                Dim cmd As DbCommand = MyCastDB.NuovoCommand("DELETE FROM Desvar WHERE Chiave = @Chiave", SQLDatabase.getDefaultOpenConnection)
                cmd.Parameters.Add(MyCastDB.NuovoParametro("@Chiave", MyCastDB.tipiDati.Testo, 50))
                cmd.Parameters("@Chiave").Value = Chiave
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MyLog.SystemError(strChiave_Log, "Errore nella cancellazione della chiave " & Chiave, ex)
                Throw New Exception("Errore nella cancellazione delle definizioni " & Chiave, ex)
            End Try
        End Sub

        ''' <summary>
        ''' Writes the whole table to a text file, one row a line: Chiave, Codice and Descrizione
        ''' separated by tabs, in the order of leggi. The description comes last because it may hold
        ''' a tab itself (the inventory rows do). An existing file is replaced.
        ''' </summary>
        Public Shared Sub EsportaDesVar(ByVal NomeFile As String)
            Dim dr As DbDataReader = Nothing
            Try
                Dim cmd As DbCommand = MyCastDB.NuovoCommand("SELECT Chiave, Codice, Descrizione FROM Desvar ORDER BY Chiave, Sequenza, Codice", SQLDatabase.getDefaultOpenConnection)
                dr = cmd.ExecuteReader
                Using sw As New StreamWriter(NomeFile, False, System.Text.Encoding.Default)
                    While dr.Read
                        sw.WriteLine(Functions.DBNull2STR(dr("Chiave")) & vbTab & Functions.DBNull2STR(dr("Codice")) & vbTab & Functions.DBNull2STR(dr("Descrizione")))
                    End While
                End Using
            Catch ex As Exception
                MyLog.SystemError(strChiave_Log, "Errore nell'esportazione delle definizioni nel file " & NomeFile, ex)
                Throw New Exception("Errore nell'esportazione delle definizioni", ex)
            Finally
                If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            End Try
        End Sub

    End Class

End Namespace
