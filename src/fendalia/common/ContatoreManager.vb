Imports System.Data.Common

Namespace fendalia.common

    ''' <summary>
    ''' The application's numbering: table Contatore (IDContatore, Valore) keeps the last number
    ''' given for each key (ScontrinoT, Movimento, MomaT, NumeroOrdine, Articolo …).
    ''' </summary>
    Public Class ContatoreManager

        Private Const strChiave_Log As String = "ContatoreManager"
        Private Shared mIstanza As ContatoreManager

        Public Shared Function getInstance() As ContatoreManager
            If mIstanza Is Nothing Then mIstanza = New ContatoreManager
            Return mIstanza
        End Function

        ''' <summary>
        ''' The next number of the key on the given connection: the stored value is raised by one and
        ''' returned; a key never used starts at 1. The raise and the read run in one transaction of
        ''' the connection, or in the caller's own when the connection already takes part in one, so
        ''' two callers never get the same number.
        ''' </summary>
        Public Function getLngContatore(ByVal cnn As DbConnection, ByVal IDContatore As String) As Long
            SyncLock Me
                Dim tr As DbTransaction = Nothing
                Try
                    Try
                        tr = cnn.BeginTransaction()
                    Catch ex As InvalidOperationException
                        ' The connection is enlisted in the caller's TransactionScope.
                        tr = Nothing
                    End Try

                    Dim cmdAgg As DbCommand = ComandoContatore("UPDATE Contatore SET Valore = Valore + 1 WHERE IDContatore = @IDContatore", cnn, tr, IDContatore)
                    If cmdAgg.ExecuteNonQuery() = 0 Then
                        ComandoContatore("INSERT INTO Contatore (IDContatore, Valore) VALUES (@IDContatore, 1)", cnn, tr, IDContatore).ExecuteNonQuery()
                    End If
                    Dim valore As Long = CLng(ComandoContatore("SELECT Valore FROM Contatore WHERE IDContatore = @IDContatore", cnn, tr, IDContatore).ExecuteScalar())

                    If tr IsNot Nothing Then tr.Commit()
                    Return valore
                Catch ex As Exception
                    If tr IsNot Nothing Then tr.Rollback()
                    MyLog.SystemError(strChiave_Log, "Errore nel calcolo del contatore " & IDContatore, ex)
                    Throw New Exception("Errore nel calcolo del contatore " & IDContatore, ex)
                End Try
            End SyncLock
        End Function

        ''' <summary>
        ''' The next number of the key as text between the prefix and the suffix (Nothing counts as
        ''' empty), e.g. prefix "A1" and number 27 give "A127".
        ''' </summary>
        Public Function getStrContatore(ByVal cnn As DbConnection, ByVal IDContatore As String, ByVal Prefisso As String, ByVal Suffisso As String) As String
            Return Prefisso & getLngContatore(cnn, IDContatore).ToString & Suffisso
        End Function

        Private Function ComandoContatore(ByVal strSql As String, ByVal cnn As DbConnection, ByVal tr As DbTransaction, ByVal IDContatore As String) As DbCommand
            Dim cmd As DbCommand = MyCastDB.NuovoCommand(strSql, cnn)
            cmd.Transaction = tr
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDContatore", MyCastDB.tipiDati.Testo, 50))
            cmd.Parameters("@IDContatore").Value = IDContatore
            Return cmd
        End Function

    End Class

End Namespace
