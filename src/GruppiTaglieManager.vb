' Stores and reads named size groups in the GruppiTaglie table; each group has a size list plus
' optional Janus filters, shop, season and SQL filter. Lists are flattened to strings joined on
' the separator, both in the table and inside GruppoTaglia, and are split back when read. Because
' of this, an item containing the separator does not survive a save and reload. Saving replaces
' any row with the same name by a delete and an insert in one transaction. The data methods log
' failures and return Nothing or False instead of throwing, so callers have to test the result.
Imports DorvoRio.fendalia.common

Public Class GruppiTaglieManager
    Const _MAX_TAGLIE As Integer = 15
    ''' <summary>
    ''' salvaGruppoTaglie and GruppoTaglia use this separator, while caricaGruppoTaglie splits on a
    ''' literal comma. The two must stay equal for values to round-trip.
    ''' </summary>
    Private Shared _separatore As Char = ","

    ''' <summary>
    ''' Returns Nothing on any error, after logging it, rather than an empty DataSet, so callers must
    ''' check for it.
    ''' </summary>
    Public Shared Function caricalistaGruppiTaglie() As DataSet
        Try
            Dim cmdLista As Common.DbCommand
            Dim adaLista As Common.DataAdapter
            ' Uses the default open connection. The DataSet holds a single table of group names in
            ' alphabetical order.
            cmdLista = MyCastDB.NuovoCommand("SELECT NomeGruppo FROM GruppiTaglie ORDER BY NomeGruppo", SQLDatabase.getDefaultOpenConnection)
            adaLista = MyCastDB.NuovoDataAdapter(cmdLista)
            Dim dtsLista As DataSet = New DataSet
            adaLista.Fill(dtsLista)
            Return dtsLista
        Catch ex As Exception
            MyLog.SystemError("GruppiTaglieManager", "errore in lettura lista gruppi", ex)
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Returns the first row for the name, or Nothing when there is no row or on any error. A NULL
    ''' in Taglie makes the string conversion fail, and the catch then turns it into Nothing.
    ''' </summary>
    Public Shared Function caricaGruppoTaglie(ByVal nomeGruppo As String) As GruppoTaglia
        Dim drLeggi As Common.DbDataReader = Nothing
        Dim cmdLeggi As Common.DbCommand = MyCastDB.NuovoCommand
        Dim gruppo As GruppoTaglia = Nothing
        Dim strNomegruppo As String = Nothing
        Dim strTaglie As String = Nothing
        Dim lstFiltriJanus As List(Of String) = Nothing
        Dim lstTaglie As List(Of String) = Nothing
        Dim strNegozio As String = Nothing
        Dim strStagione As String = Nothing
        Dim strFiltroSQL As String = Nothing

        Try
            cmdLeggi.CommandText = "SELECT * FROM GruppiTaglie WHERE NomeGruppo = @NomeGruppo"
            cmdLeggi.Parameters.Add(MyCastDB.NuovoParametro("@NomeGruppo", MyCastDB.tipiDati.Testo, 50))
            cmdLeggi.Parameters("@NomeGruppo").Value = nomeGruppo
            ' A new connection is opened here and disposed by the Using; the reader is closed just
            ' before that.
            Using gblnDBLeggi As Common.DbConnection = SQLDatabase.getNewOpenConnection
                cmdLeggi.Connection = gblnDBLeggi
                drLeggi = cmdLeggi.ExecuteReader
                If drLeggi.HasRows Then
                    If drLeggi.Read Then
                        strNomegruppo = drLeggi("NomeGruppo")
                        strTaglie = drLeggi("Taglie")
                        ' For example, "S,M,L" becomes S, M and L, and the GruppoTaglia
                        ' constructor joins them back into the same string.
                        lstTaglie = (strTaglie.Split(","c).ToList())
                        ' salvaGruppoTaglie stores an empty filter list as "", not NULL, so it
                        ' passes this check and splits into a list holding one empty string.
                        If Not drLeggi("FiltriJanus") Is DBNull.Value Then
                            Dim strFiltriJanus As String = drLeggi("FiltriJanus")
                            lstFiltriJanus = (strFiltriJanus.Split(","c).ToList())
                        End If
                        If Not drLeggi("Negozio") Is DBNull.Value Then strNegozio = drLeggi("Negozio")
                        If Not drLeggi("Stagione") Is DBNull.Value Then strStagione = drLeggi("Stagione")
                        If Not drLeggi("FiltroSQL") Is DBNull.Value Then strFiltroSQL = drLeggi("FiltroSQL")
                        gruppo = New GruppoTaglia(strNomegruppo, lstTaglie, lstFiltriJanus, strNegozio, strStagione, strFiltroSQL)
                    End If
                End If
                drLeggi.Close()
            End Using

            Return gruppo
        Catch ex As Exception
            MyLog.SystemError("GruppiTaglieMnager", "errore in lettura gruppi", ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Creates or overwrites a group by deleting the row with that name and inserting the new
    ''' values in one transaction. It returns True after the commit, and False after logging if any
    ''' step throws, leaving the transaction uncommitted. A taglie list of Nothing fails at the Join
    ''' and also returns False.
    ''' </summary>
    Public Shared Function salvaGruppoTaglie(ByVal nome As String, ByVal taglie As List(Of String), Optional ByVal filtriJanus As List(Of String) = Nothing, Optional ByVal filtroSQL As String = Nothing, Optional ByVal Negozio As String = Nothing, Optional ByVal Stagione As String = Nothing) As Boolean

        Dim cmdCancella As Common.DbCommand = MyCastDB.NuovoCommand
        Dim cmdInserisci As Common.DbCommand = MyCastDB.NuovoCommand
        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            cmdCancella.CommandText = "DELETE FROM GruppiTaglie WHERE NomeGruppo = @NomeGruppo"
            cmdCancella.Parameters.Add(MyCastDB.NuovoParametro("@NomeGruppo", MyCastDB.tipiDati.Testo, 50))
            cmdCancella.Parameters("@NomeGruppo").Value = nome
            cmdInserisci.CommandText = "INSERT INTO GruppiTaglie (NomeGruppo,Taglie,FiltriJanus,Negozio,Stagione,FiltroSQL,UserIns,DataIns)" & " VALUES (@NomeGruppo,@Taglie,@FiltriJanus,@Negozio,@Stagione,@FiltroSQL,@UserIns,@DataIns)"
            cmdInserisci.Parameters.Add(MyCastDB.NuovoParametro("@NomeGruppo", MyCastDB.tipiDati.Testo, 50))
            cmdInserisci.Parameters.Add(MyCastDB.NuovoParametro("@Taglie", MyCastDB.tipiDati.Testo, 250))
            cmdInserisci.Parameters.Add(MyCastDB.NuovoParametro("@FiltriJanus", MyCastDB.tipiDati.Testo, 250))
            cmdInserisci.Parameters.Add(MyCastDB.NuovoParametro("@Negozio", MyCastDB.tipiDati.Testo, 10))
            cmdInserisci.Parameters.Add(MyCastDB.NuovoParametro("@Stagione", MyCastDB.tipiDati.Testo, 10))
            cmdInserisci.Parameters.Add(MyCastDB.NuovoParametro("@FiltroSQL", MyCastDB.tipiDati.Testo, 250))
            cmdInserisci.Parameters.Add(MyCastDB.NuovoParametro("@UserIns", MyCastDB.tipiDati.Testo, 50))
            cmdInserisci.Parameters.Add(MyCastDB.NuovoParametro("@DataIns", MyCastDB.tipiDati.Data, 50))

            cmdInserisci.Parameters("@NomeGruppo").Value = nome
            cmdInserisci.Parameters("@Taglie").Value = String.Join(separatore, taglie.ToArray())
            ' An empty or missing filter list is stored as an empty string rather than NULL.
            If Not filtriJanus Is Nothing AndAlso filtriJanus.Count > 0 Then
                cmdInserisci.Parameters("@FiltriJanus").Value = String.Join(separatore, filtriJanus.ToArray)
            Else
                cmdInserisci.Parameters("@FiltriJanus").Value = ""
            End If
            ' A blank or missing shop is stored as NULL; otherwise the value is stored untrimmed.
            If Not Negozio Is Nothing AndAlso Negozio.Trim.Length > 0 Then
                cmdInserisci.Parameters("@Negozio").Value = Negozio
            Else
                cmdInserisci.Parameters("@Negozio").Value = DBNull.Value
            End If
            ' The season is stored only if its trimmed length is over 2: "AB" becomes NULL, while
            ' "ABC" is kept as given.
            If Not Stagione Is Nothing AndAlso Stagione.Trim.Length > 2 Then
                cmdInserisci.Parameters("@Stagione").Value = Stagione
            Else
                cmdInserisci.Parameters("@Stagione").Value = DBNull.Value
            End If
            ' A blank SQL filter is stored as "", unlike shop and season, which become NULL.
            If Not filtroSQL Is Nothing AndAlso filtroSQL.Trim.Length > 0 Then
                cmdInserisci.Parameters("@FiltroSQL").Value = filtroSQL
            Else
                cmdInserisci.Parameters("@FiltroSQL").Value = ""
            End If
            cmdInserisci.Parameters("@UserIns").Value = CurrentUser.GetInstance().Nome
            ' DataIns is the local machine time at the moment of saving.
            cmdInserisci.Parameters("@DataIns").Value = Now()
            Using gblnDBScrivi As Common.DbConnection = SQLDatabase.getNewOpenConnection
                Using trnScrivi As Common.DbTransaction = gblnDBScrivi.BeginTransaction()
                    cmdCancella.Connection = gblnDBScrivi
                    cmdCancella.Transaction = trnScrivi
                    ' The delete runs before the insert inside the same transaction, so another
                    ' reader never sees the group missing or present twice.
                    cmdCancella.ExecuteNonQuery()
                    cmdInserisci.Connection = gblnDBScrivi
                    cmdInserisci.Transaction = trnScrivi
                    cmdInserisci.ExecuteNonQuery()
                    trnScrivi.Commit()
                End Using
            End Using
            Return True
        Catch ex As Exception
            MyLog.SystemError("GruppiTaglieManager", "errore in salvataggio gruppi", ex)
            Return False
        End Try
    End Function

    Public Shared ReadOnly Property separatore As Char
        Get
            Return _separatore
        End Get

    End Property

    Public Shared ReadOnly Property MAX_TAGLIE As Integer
        Get
            Return _MAX_TAGLIE
        End Get

    End Property

    ''' <summary>
    ''' Runs without a transaction and returns True even when no row had that name, because the
    ''' affected row count is not checked.
    ''' </summary>
    Public Shared Function cancellaGruppoTaglie(ByVal nome As String) As Boolean
        Dim cmdCancella As Common.DbCommand = MyCastDB.NuovoCommand
        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            cmdCancella.CommandText = "DELETE FROM GruppiTaglie WHERE NomeGruppo = @NomeGruppo"
            cmdCancella.Parameters.Add(MyCastDB.NuovoParametro("@NomeGruppo", MyCastDB.tipiDati.Testo, 50))
            cmdCancella.Parameters("@NomeGruppo").Value = nome
            Using gblnDBScrivi As Common.DbConnection = SQLDatabase.getNewOpenConnection
                cmdCancella.Connection = gblnDBScrivi
                cmdCancella.ExecuteNonQuery()
            End Using
            Return True
        Catch ex As Exception
            MyLog.SystemError("GruppiTaglieManager", "errore in eliminazione gruppi", ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Holds a group read-only. Lists are kept as joined strings and split again on every property
    ''' read, so each read returns a new list and changing that list does not change the group.
    ''' </summary>
    Public Class GruppoTaglia
        Private _nome As String = Nothing
        Private _taglie As String = Nothing
        Private _filtriJanus As String = Nothing
        Private _negozio As String = Nothing
        Private _stagione As String = Nothing
        Private _filtroSQL As String = Nothing

        Public ReadOnly Property nome() As String
            Get
                Return _nome
            End Get
        End Property

        Public ReadOnly Property taglie() As List(Of String)
            Get
                ' _taglie is set by the constructor, so this branch is taken after normal
                ' construction. An empty size list joins to "" and reads back as one empty string.
                If _taglie IsNot Nothing Then
                    Return (_taglie.Split(GruppiTaglieManager.separatore).ToList)
                Else
                    Return New List(Of String)
                End If
            End Get
        End Property


        Public ReadOnly Property filtriJanus() As List(Of String)
            Get
                ' Filters omitted at construction give an empty list. An empty filter list that
                ' was passed in gives one empty string instead.
                If _filtriJanus IsNot Nothing Then
                    Return (_filtriJanus.Split(GruppiTaglieManager.separatore).ToList)
                Else
                    Return New List(Of String)
                End If
            End Get
        End Property


        Public ReadOnly Property negozio() As String
            Get
                Return _negozio
            End Get
        End Property


        Public ReadOnly Property stagione() As String
            Get
                Return _stagione
            End Get
        End Property


        Public ReadOnly Property filtroSQL() As String
            Get
                Return _filtroSQL
            End Get
        End Property

        ''' <summary>
        ''' taglie must not be Nothing, because ToArray is called on it. Optional values that are
        ''' omitted stay Nothing.
        ''' </summary>
        Public Sub New(ByVal nome As String, ByVal taglie As List(Of String), Optional ByVal filtriJanus As List(Of String) = Nothing, Optional ByVal negozio As String = Nothing, Optional ByVal stagione As String = Nothing, Optional ByVal filtroSQL As String = Nothing)

            _nome = nome
            _taglie = String.Join(GruppiTaglieManager.separatore, taglie.ToArray())
            If Not filtriJanus Is Nothing Then _filtriJanus = String.Join(GruppiTaglieManager.separatore, filtriJanus.ToArray)
            If Not negozio Is Nothing Then _negozio = negozio
            If Not stagione Is Nothing Then _stagione = stagione
            If Not filtroSQL Is Nothing Then _filtroSQL = filtroSQL

        End Sub

    End Class

End Class
