Imports System.Data.Common

Namespace fendalia.common

    ''' <summary>
    ''' The user logged in to this session (one per program) and the users of the Utente table
    ''' (Nome, Descrizione, Password, Tipo, IDNegozio). Tipo holds the name of a TipoUtente value;
    ''' IDNegozio, when set, is the store the user works on in SERVER mode.
    ''' </summary>
    Public Class CurrentUser

        Public Enum TipoUtente
            amministratore
            operatore
        End Enum

        Private Const strChiave_Log As String = "CurrentUser"
        Private Shared mIstanza As CurrentUser

        Private mNome As String = ""
        Private mTipo As TipoUtente = TipoUtente.operatore
        Private mNegozioAssociato As String
        Private mAutorizzato As Boolean

        Private Sub New()
        End Sub

        Public Shared Function GetInstance() As CurrentUser
            If mIstanza Is Nothing Then mIstanza = New CurrentUser
            Return mIstanza
        End Function

        ''' <summary>
        ''' With UtenteDiDefault (the DefaultUser setting, no login) the session is given to the first
        ''' administrator of Utente by name, without a password. Without administrators nobody is
        ''' authorised.
        ''' </summary>
        Public Shared Function GetInstance(ByVal UtenteDiDefault As Boolean) As CurrentUser
            Dim utente As CurrentUser = GetInstance()
            If UtenteDiDefault Then
                utente.Accedi(CaricaUtente("SELECT Nome, [Password], Tipo, IDNegozio FROM Utente WHERE Tipo = @Valore ORDER BY Nome", TipoUtente.amministratore.ToString), Nothing, False)
            End If
            Return utente
        End Function

        ''' <summary>
        ''' The login: the session becomes the user's when name and password match (the password
        ''' exactly, the name as the database compares it); otherwise nobody is authorised.
        ''' </summary>
        Public Function Login(ByVal Nome As String, ByVal Password As String) As Boolean
            Return Accedi(CaricaUtente("SELECT Nome, [Password], Tipo, IDNegozio FROM Utente WHERE Nome = @Valore", Nome), Password, True)
        End Function

        Public ReadOnly Property Nome() As String
            Get
                Return mNome
            End Get
        End Property

        Public ReadOnly Property Tipo() As TipoUtente
            Get
                Return mTipo
            End Get
        End Property

        ''' <summary>
        ''' The user's store, Nothing when the user has none.
        ''' </summary>
        Public ReadOnly Property NegozioAssociato() As String
            Get
                Return mNegozioAssociato
            End Get
        End Property

        Public ReadOnly Property Autorizzato() As Boolean
            Get
                Return mAutorizzato
            End Get
        End Property

        Public Sub Nuovo(ByVal Nome As String, ByVal Password As String, ByVal Descrizione As String, ByVal Tipo As TipoUtente, ByVal IDNegozio As String)
            Esegui("INSERT INTO Utente (Nome, [Password], Descrizione, Tipo, IDNegozio) VALUES (@Nome, @Password, @Descrizione, @Tipo, @IDNegozio)", Nome, Password, Descrizione, Tipo, IDNegozio, Nothing)
        End Sub

        ''' <summary>
        ''' Rewrites the user NomeAttuale, name included. When that is the logged user, the session
        ''' takes the new name, role and store.
        ''' </summary>
        Public Sub Modifica(ByVal NomeAttuale As String, ByVal Nome As String, ByVal Password As String, ByVal Descrizione As String, ByVal Tipo As TipoUtente, ByVal IDNegozio As String)
            Esegui("UPDATE Utente SET Nome = @Nome, [Password] = @Password, Descrizione = @Descrizione, Tipo = @Tipo, IDNegozio = @IDNegozio WHERE Nome = @NomeAttuale", Nome, Password, Descrizione, Tipo, IDNegozio, NomeAttuale)
            If mAutorizzato AndAlso mNome = NomeAttuale Then
                mNome = Nome
                mTipo = Tipo
                mNegozioAssociato = IDNegozio
            End If
        End Sub

        Public Sub Cancella(ByVal Nome As String)
            Try
                Using cnn As DbConnection = SQLDatabase.getNewOpenConnection
                    Dim cmd As DbCommand = MyCastDB.NuovoCommand("DELETE FROM Utente WHERE Nome = @Nome", cnn)
                    cmd.Parameters.Add(MyCastDB.NuovoParametro("@Nome", MyCastDB.tipiDati.Testo, 50))
                    cmd.Parameters("@Nome").Value = Nome
                    cmd.ExecuteNonQuery()
                End Using
            Catch ex As Exception
                MyLog.SystemError(strChiave_Log, "Errore nella cancellazione dell'utente " & Nome, ex)
                Throw New Exception("Errore nella cancellazione dell'utente " & Nome, ex)
            End Try
        End Sub

        Private Sub Esegui(ByVal strSql As String, ByVal Nome As String, ByVal Password As String, ByVal Descrizione As String, ByVal Tipo As TipoUtente, ByVal IDNegozio As String, ByVal NomeAttuale As String)
            Try
                Using cnn As DbConnection = SQLDatabase.getNewOpenConnection
                    Dim cmd As DbCommand = MyCastDB.NuovoCommand(strSql, cnn)
                    cmd.Parameters.Add(MyCastDB.NuovoParametro("@Nome", MyCastDB.tipiDati.Testo, 50))
                    cmd.Parameters.Add(MyCastDB.NuovoParametro("@Password", MyCastDB.tipiDati.Testo, 50))
                    cmd.Parameters.Add(MyCastDB.NuovoParametro("@Descrizione", MyCastDB.tipiDati.Testo, 100))
                    cmd.Parameters.Add(MyCastDB.NuovoParametro("@Tipo", MyCastDB.tipiDati.Testo, 50))
                    cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
                    cmd.Parameters("@Nome").Value = Nome
                    cmd.Parameters("@Password").Value = Password
                    cmd.Parameters("@Descrizione").Value = Descrizione
                    cmd.Parameters("@Tipo").Value = Tipo.ToString
                    cmd.Parameters("@IDNegozio").Value = If(IDNegozio, CObj(DBNull.Value))
                    If NomeAttuale IsNot Nothing Then
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@NomeAttuale", MyCastDB.tipiDati.Testo, 50))
                        cmd.Parameters("@NomeAttuale").Value = NomeAttuale
                    End If
                    cmd.ExecuteNonQuery()
                End Using
            Catch ex As Exception
                MyLog.SystemError(strChiave_Log, "Errore nel salvataggio dell'utente " & Nome, ex)
                Throw New Exception("Errore nel salvataggio dell'utente " & Nome, ex)
            End Try
        End Sub

        ''' <summary>
        ''' The first row of the query as Nome, Password, Tipo, IDNegozio; Nothing when there is none.
        ''' </summary>
        Private Shared Function CaricaUtente(ByVal strSql As String, ByVal Valore As String) As String()
            Using cnn As DbConnection = SQLDatabase.getNewOpenConnection
                Dim cmd As DbCommand = MyCastDB.NuovoCommand(strSql, cnn)
                cmd.Parameters.Add(MyCastDB.NuovoParametro("@Valore", MyCastDB.tipiDati.Testo, 50))
                cmd.Parameters("@Valore").Value = Valore
                Using dr As DbDataReader = cmd.ExecuteReader
                    If Not dr.Read Then Return Nothing
                    Return New String() {dr("Nome").ToString, Functions.DBNull2STR(dr("Password")), Functions.DBNull2STR(dr("Tipo")),
                                         If(dr("IDNegozio") Is DBNull.Value OrElse dr("IDNegozio").ToString.Trim = "", Nothing, dr("IDNegozio").ToString)}
                End Using
            End Using
        End Function

        Private Function Accedi(ByVal dati As String(), ByVal Password As String, ByVal ControllaPassword As Boolean) As Boolean
            mAutorizzato = dati IsNot Nothing AndAlso (Not ControllaPassword OrElse dati(1) = Password)
            If mAutorizzato Then
                mNome = dati(0)
                ' A role other than amministratore counts as operatore.
                mTipo = If(dati(2).ToLower = TipoUtente.amministratore.ToString, TipoUtente.amministratore, TipoUtente.operatore)
                mNegozioAssociato = dati(3)
            Else
                mNome = ""
                mTipo = TipoUtente.operatore
                mNegozioAssociato = Nothing
            End If
            Return mAutorizzato
        End Function

    End Class

End Namespace
