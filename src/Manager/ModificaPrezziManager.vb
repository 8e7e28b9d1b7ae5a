' Records price changes in the ModificaPrezzi table and reads back the latest original price,
' discount or updated price stored for an article, found either by its ID or by code, size,
' colour, year and season. The constructor prepares one insert and five single-value queries on
' the default open connection. Each method only overwrites the parameter values of its prepared
' command and runs it, so every call on one instance reuses the same command objects. The nested
' class resolves an article's ID and current price through ArticoliManager.Articolo. The two
' helpers at the end convert between an original price, a discounted price and a whole percentage
' discount.
Imports DorvoRio.fendalia.common

Namespace Manager
Public Class ModificaPrezziManager
    ''' <summary>
    ''' One pending price change: the five article keys, the original price, the discount and the
    ''' resolved ID, passed to the AggiungiModificaPrezzo overload that takes this type.
    ''' </summary>
    Public Class NuovoArticoloModifica
        Private mArticolo As String
        Private mTaglia As String
        Private mColore As String
        Private mAnno As String
        Private mStagione As String
        Private mPrezzoOriginale As Decimal
        Private mPrezzoAggiornato As Decimal
        Private mIDArticolo As String
        Private mSconto As Integer

        ''' <summary>
        ''' Only an article that exists in the visible state sets the ID and uses its current price
        ''' as PrezzoAggiornato; otherwise the ID stays Nothing and PrezzoAggiornato stays 0. Any
        ''' error is rethrown with the article code in the message and the original as the inner
        ''' exception.
        ''' </summary>
        Public Sub New(strCodiceArticolo As String, strTaglia As String, strColore As String, strAnno As String, strStagione As String, decPrezzoOriginale As Decimal, intSconto As Integer)
            Try

                mArticolo = strCodiceArticolo
                mTaglia = strTaglia
                mColore = strColore
                mAnno = strAnno
                mStagione = strStagione
                mPrezzoOriginale = decPrezzoOriginale
                mSconto = intSconto

                Dim tmpArt As New ArticoliManager.Articolo(mArticolo, mTaglia, mColore, mAnno, mStagione)
                If tmpArt.Esiste(ArticoliManager.Articolo.StatoArticolo.Visibile) Then
                    mIDArticolo = tmpArt.IdArticolo
                    mPrezzoAggiornato = tmpArt.Prezzo
                End If
            Catch ex As Exception
                Throw New Exception("Errore nell'inizializzazione della modifica prezzi per l'articolo " & strCodiceArticolo, ex)
            End Try
        End Sub

        Public Property Articolo() As String
            Get
                Return mArticolo
            End Get
            Set(ByVal value As String)
                ' Changing any key field clears the cached ID so that the IDArticolo getter
                ' resolves it again from the new keys; PrezzoAggiornato is not refreshed by these
                ' setters.
                mIDArticolo = ""
                mArticolo = value
            End Set
        End Property

        Public Property Taglia() As String
            Get
                Return mTaglia
            End Get
            Set(ByVal value As String)
                mIDArticolo = ""
                mTaglia = value
            End Set
        End Property

        Public Property Colore() As String
            Get
                Return mColore
            End Get
            Set(ByVal value As String)
                mIDArticolo = ""
                mColore = value
            End Set
        End Property

        Public Property Anno() As String
            Get
                Return mAnno
            End Get
            Set(ByVal value As String)
                mIDArticolo = ""
                mAnno = value
            End Set
        End Property

        Public Property Stagione() As String
            Get
                Return mStagione
            End Get
            Set(ByVal value As String)
                mIDArticolo = ""
                mStagione = value
            End Set
        End Property

        Public Property PrezzoOriginale() As Decimal
            Get
                Return mPrezzoOriginale
            End Get
            Set(ByVal value As Decimal)
                mPrezzoOriginale = value
            End Set
        End Property
        Public Property PrezzoAggiornato() As Decimal
            Get
                Return mPrezzoAggiornato
            End Get
            Set(ByVal value As Decimal)
                mPrezzoAggiornato = value
            End Set
        End Property

        Public ReadOnly Property IDArticolo() As String
            Get
                ' Nothing compares equal to "" in VB, so an ID that was never found is looked up
                ' again on every read, while a found ID stays cached until a key setter clears it.
                If mIDArticolo = "" Then
                    Dim objArt As ArticoliManager.Articolo
                    objArt = New ArticoliManager.Articolo(mArticolo, mTaglia, mColore, mAnno, mStagione)
                    If objArt.Esiste(ArticoliManager.Articolo.StatoArticolo.Visibile) Then mIDArticolo = objArt.IdArticolo
                End If
                Return mIDArticolo
            End Get

        End Property

        Public Property Sconto() As Integer
            Get
                Return mSconto
            End Get
            Set(ByVal value As Integer)
                mSconto = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Built once in the constructor and reused by every call; calls on one instance from several
    ''' threads would share these parameter objects and their values.
    ''' </summary>
    Private cmdAggiungi As Common.DbCommand
    Private cmdUltimoPrezzoIDArticolo As Common.DbCommand
    Private cmdUltimoPrezzoCodArticolo As Common.DbCommand
    Private cmdUltimoScontoIDArticolo As Common.DbCommand
    Private cmdUltimoScontoCodArticolo As Common.DbCommand
    Private cmdUltimoPrezzoAggiornatoIDArticolo As Common.DbCommand

    ''' <summary>
    ''' Scratch article used only by the ID-based AggiungiModificaPrezzo to read the current visible
    ''' price.
    ''' </summary>
    Private appArt As ArticoliManager.Articolo

    Public Sub New()

        Dim cmdSQL As String

        ' This one insert serves all three AggiungiModificaPrezzo overloads; DataIns is the column
        ' that the "latest value" queries below order by.
        cmdSQL = " INSERT INTO [dbo].[ModificaPrezzi]  " & _
            "([Tipologia],[IDT],[IDD],[IDArticolo],[PrezzoOriginale],[Sconto],[PrezzoAggiornato],[DataIns],[UserIns])  " & _
            "VALUES (@Tipologia,@IDT,@IDD, @IDArticolo, @PrezzoOriginale, @Sconto, @PrezzoAggiornato, @DataIns, @UserIns)"

        cmdAggiungi = MyCastDB.NuovoCommand(cmdSQL, SQLDatabase.getDefaultOpenConnection)
        cmdAggiungi.Parameters.Add(MyCastDB.NuovoParametro("@Tipologia", MyCastDB.tipiDati.Testo, 10))
        cmdAggiungi.Parameters.Add(MyCastDB.NuovoParametro("@IDT", MyCastDB.tipiDati.Intero, 50))
        cmdAggiungi.Parameters.Add(MyCastDB.NuovoParametro("@IDD", MyCastDB.tipiDati.Intero, 50))
        cmdAggiungi.Parameters.Add(MyCastDB.NuovoParametro("@IDArticolo", MyCastDB.tipiDati.Testo, 50))
        cmdAggiungi.Parameters.Add(MyCastDB.NuovoParametro("@PrezzoOriginale", MyCastDB.tipiDati.Decimale, 50))
        cmdAggiungi.Parameters.Add(MyCastDB.NuovoParametro("@Sconto", MyCastDB.tipiDati.Intero, 50))
        cmdAggiungi.Parameters.Add(MyCastDB.NuovoParametro("@PrezzoAggiornato", MyCastDB.tipiDati.Decimale, 50))
        cmdAggiungi.Parameters.Add(MyCastDB.NuovoParametro("@DataIns", MyCastDB.tipiDati.Data, 50))
        cmdAggiungi.Parameters.Add(MyCastDB.NuovoParametro("@UserIns", MyCastDB.tipiDati.Testo, 50))

        ' Top 1 with DataIns descending returns the most recent row for the ID; when two rows
        ' share the same DataIns, the query does not fix which of them is returned.
        cmdSQL = "SELECT Top 1 [PrezzoOriginale] FROM [dbo].[ModificaPrezzi]  Where IDArticolo = @IDArticolo  order by DataIns Desc"
        cmdUltimoPrezzoIDArticolo = MyCastDB.NuovoCommand(cmdSQL, SQLDatabase.getDefaultOpenConnection)
        cmdUltimoPrezzoIDArticolo.Parameters.Add(MyCastDB.NuovoParametro("@IDArticolo", MyCastDB.tipiDati.Testo, 50))

        cmdSQL = "SELECT Top 1 [Sconto] FROM [dbo].[ModificaPrezzi]  Where IDArticolo = @IDArticolo  order by DataIns Desc"
        cmdUltimoScontoIDArticolo = MyCastDB.NuovoCommand(cmdSQL, SQLDatabase.getDefaultOpenConnection)
        cmdUltimoScontoIDArticolo.Parameters.Add(MyCastDB.NuovoParametro("@IDArticolo", MyCastDB.tipiDati.Testo, 50))

        cmdSQL = "SELECT Top 1 [PrezzoAggiornato] FROM [dbo].[ModificaPrezzi]  Where IDArticolo = @IDArticolo  order by DataIns Desc"
        cmdUltimoPrezzoAggiornatoIDArticolo = MyCastDB.NuovoCommand(cmdSQL, SQLDatabase.getDefaultOpenConnection)
        cmdUltimoPrezzoAggiornatoIDArticolo.Parameters.Add(MyCastDB.NuovoParametro("@IDArticolo", MyCastDB.tipiDati.Testo, 50))

        ' The code-based queries join to articolo and require all five keys to match, year and
        ' season included, before a stored change is found.
        cmdSQL = "SELECT top 1  p.PrezzoOriginale  FROM [ModificaPrezzi] as p inner join articolo as A on a.IDArticolo=p.idarticolo  where a.Articolo=@Articolo AND a.Taglia=@Taglia  AND a.Colore=@Colore  AND a.Anno=@Anno  AND a.Stagione=@Stagione  order by p.datains desc "
        cmdUltimoPrezzoCodArticolo = MyCastDB.NuovoCommand(cmdSQL, SQLDatabase.getDefaultOpenConnection)
        cmdUltimoPrezzoCodArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", MyCastDB.tipiDati.Testo, 50))
        cmdUltimoPrezzoCodArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Taglia", MyCastDB.tipiDati.Testo, 50))
        cmdUltimoPrezzoCodArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Colore", MyCastDB.tipiDati.Testo, 50))
        cmdUltimoPrezzoCodArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Anno", MyCastDB.tipiDati.Testo, 50))
        cmdUltimoPrezzoCodArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Stagione", MyCastDB.tipiDati.Testo, 50))

        cmdSQL = "SELECT top 1  p.Sconto  FROM [ModificaPrezzi] as p inner join articolo as A on a.IDArticolo=p.idarticolo  where a.Articolo=@Articolo  AND a.Taglia=@Taglia AND a.Colore=@Colore AND a.Anno=@Anno AND a.Stagione=@Stagione  order by p.datains desc "
        cmdUltimoScontoCodArticolo = MyCastDB.NuovoCommand(cmdSQL, SQLDatabase.getDefaultOpenConnection)
        cmdUltimoScontoCodArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", MyCastDB.tipiDati.Testo, 50))
        cmdUltimoScontoCodArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Taglia", MyCastDB.tipiDati.Testo, 50))
        cmdUltimoScontoCodArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Colore", MyCastDB.tipiDati.Testo, 50))
        cmdUltimoScontoCodArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Anno", MyCastDB.tipiDati.Testo, 50))
        cmdUltimoScontoCodArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Stagione", MyCastDB.tipiDati.Testo, 50))

    End Sub

    Public Sub AggiungiModificaPrezzo(IDArticolo As String, PrezzoOriginale As Decimal, IDT As Integer, IDD As Integer)
        ' Shorter overload that records the change with type "PL".
        AggiungiModificaPrezzo(IDArticolo, PrezzoOriginale, "PL", IDT, IDD)
    End Sub
    Public Sub AggiungiModificaPrezzo(IDArticolo As String, PrezzoOriginale As Decimal, strTipo As String, IDT As Integer, IDD As Integer)

        ' The article is loaded so that its current visible price can be stored as the updated
        ' price, or 0 when it is not visible; this overload always records a discount of 0.
        appArt = New ArticoliManager.Articolo(IDArticolo)

        cmdAggiungi.Parameters("@Tipologia").Value = strTipo
        cmdAggiungi.Parameters("@IDT").Value = IDT
        cmdAggiungi.Parameters("@IDD").Value = IDD
        cmdAggiungi.Parameters("@IDArticolo").Value = IDArticolo
        cmdAggiungi.Parameters("@PrezzoOriginale").Value = PrezzoOriginale
        cmdAggiungi.Parameters("@Sconto").Value = 0
        If appArt.Esiste(ArticoliManager.Articolo.StatoArticolo.Visibile) Then
            cmdAggiungi.Parameters("@PrezzoAggiornato").Value = appArt.Prezzo
        Else
            cmdAggiungi.Parameters("@PrezzoAggiornato").Value = 0
        End If
        ' Timestamp and user come from the local clock and the current session, not from the
        ' caller.
        cmdAggiungi.Parameters("@DataIns").Value = Now
        cmdAggiungi.Parameters("@UserIns").Value = CurrentUser.GetInstance().Nome
        Try
            ' Insert failures are logged and swallowed, so callers get no signal that the row was
            ' not written.
            cmdAggiungi.ExecuteNonQuery()
        Catch ex As Exception
            MyLog.SystemError("ModificaPrezziManager", "ERRORE nella agestione ModificaPrezzi", ex)
        End Try
    End Sub

    Public Sub AggiungiModificaPrezzo(ByRef newModificaPrezzo As NuovoArticoloModifica)

        ' Uses type "PL" with IDT and IDD set to 0; reading IDArticolo below may trigger the lazy
        ' lookup in NuovoArticoloModifica.
        cmdAggiungi.Parameters("@Tipologia").Value = "PL"
        cmdAggiungi.Parameters("@IDT").Value = 0
        cmdAggiungi.Parameters("@IDD").Value = 0
        cmdAggiungi.Parameters("@IDArticolo").Value = newModificaPrezzo.IDArticolo
        cmdAggiungi.Parameters("@PrezzoOriginale").Value = newModificaPrezzo.PrezzoOriginale
        cmdAggiungi.Parameters("@Sconto").Value = newModificaPrezzo.Sconto
        cmdAggiungi.Parameters("@PrezzoAggiornato").Value = newModificaPrezzo.PrezzoAggiornato
        cmdAggiungi.Parameters("@DataIns").Value = Now
        cmdAggiungi.Parameters("@UserIns").Value = CurrentUser.GetInstance.Nome
        Try
            cmdAggiungi.ExecuteNonQuery()
        Catch ex As Exception
            MyLog.SystemError("ModificaPrezziManager", "ERRORE nella agestione ModificaPrezzi", ex)
        End Try
    End Sub

    Public Function GetUltimoPrezzo(ByVal IDArticolo As String, ByRef blnPrezzoTrovato As Boolean) As Decimal

        cmdUltimoPrezzoIDArticolo.Parameters("@IDArticolo").Value = IDArticolo

        Dim retValue As Object
        ' ExecuteScalar gives Nothing when no row matches and DBNull when the column is NULL; both
        ' clear the flag and return 0, so only the flag tells a stored 0 from a missing value.
        retValue = cmdUltimoPrezzoIDArticolo.ExecuteScalar
        If retValue Is Nothing OrElse retValue Is System.DBNull.Value Then
            blnPrezzoTrovato = False
            Return 0
        Else
            blnPrezzoTrovato = True
            Return CType(retValue, Decimal)
        End If

    End Function

    ''' <summary>
    ''' Same contract as the ID overload, but the article is matched through its five keys.
    ''' </summary>
    Public Function GetUltimoPrezzo(ByVal strArticolo As String, ByVal strTaglia As String, ByVal strColore As String, ByVal strAnno As String, ByVal strStagione As String, ByRef blnPrezzoTrovato As Boolean) As Decimal

        cmdUltimoPrezzoCodArticolo.Parameters("@Articolo").Value = strArticolo
        cmdUltimoPrezzoCodArticolo.Parameters("@Taglia").Value = strTaglia
        cmdUltimoPrezzoCodArticolo.Parameters("@Colore").Value = strColore
        cmdUltimoPrezzoCodArticolo.Parameters("@Anno").Value = strAnno
        cmdUltimoPrezzoCodArticolo.Parameters("@Stagione").Value = strStagione

        Dim retValue As Object
        retValue = cmdUltimoPrezzoCodArticolo.ExecuteScalar
        If retValue Is Nothing OrElse retValue Is System.DBNull.Value Then
            blnPrezzoTrovato = False
            Return 0
        Else
            blnPrezzoTrovato = True
            Return CType(retValue, Decimal)
        End If

    End Function

    ''' <summary>
    ''' Returns the discount of the most recent change for the five keys, with the flag telling a
    ''' stored 0 from no row.
    ''' </summary>
    Public Function GetUltimoSconto(ByVal strArticolo As String, ByVal strTaglia As String, ByVal strColore As String, ByVal strAnno As String, ByVal strStagione As String, ByRef blnScontoTrovato As Boolean) As Integer

        cmdUltimoScontoCodArticolo.Parameters("@Articolo").Value = strArticolo
        cmdUltimoScontoCodArticolo.Parameters("@Taglia").Value = strTaglia
        cmdUltimoScontoCodArticolo.Parameters("@Colore").Value = strColore
        cmdUltimoScontoCodArticolo.Parameters("@Anno").Value = strAnno
        cmdUltimoScontoCodArticolo.Parameters("@Stagione").Value = strStagione

        Dim retValue As Object
        retValue = cmdUltimoScontoCodArticolo.ExecuteScalar
        If retValue Is Nothing OrElse retValue Is System.DBNull.Value Then
            blnScontoTrovato = False
            Return 0
        Else
            blnScontoTrovato = True
            Return CType(retValue, Integer)
        End If

    End Function

    ''' <summary>
    ''' ID-based counterpart of the discount lookup, with the same flag rule.
    ''' </summary>
    Public Function GetUltimoSconto(ByVal IDArticolo As String, ByRef blnScontoTrovato As Boolean) As Integer

        cmdUltimoScontoIDArticolo.Parameters("@IDArticolo").Value = IDArticolo

        Dim retValue As Object
        retValue = cmdUltimoScontoIDArticolo.ExecuteScalar
        If retValue Is Nothing OrElse retValue Is System.DBNull.Value Then
            blnScontoTrovato = False
            Return 0
        Else
            blnScontoTrovato = True
            Return CType(retValue, Integer)
        End If

    End Function

    Public Function GetUltimoPrezzoAggiornato(ByVal IDArticolo As String) As Decimal

        cmdUltimoPrezzoAggiornatoIDArticolo.Parameters("@IDArticolo").Value = IDArticolo

        Dim retValue As Object
        retValue = cmdUltimoPrezzoAggiornatoIDArticolo.ExecuteScalar
        ' Only DBNull is mapped to 0 and there is no found flag, so a stored 0 and a NULL look the
        ' same to the caller.
        If retValue Is System.DBNull.Value Then
            Return 0
        Else
            Return CType(retValue, Decimal)
        End If

    End Function

    ''' <summary>
    ''' Applies a percentage discount and rounds up to one decimal. Example: 59.90 with 30 gives
    ''' 59.90 × 70 / 100 = 41.93, then Ceiling(419.3) / 10 = 42.0; Ceiling rounds toward positive
    ''' infinity, so any remainder raises the price by up to 0.1.
    ''' </summary>
    Private Function GetPrezzo(ByVal appPrezzo As Decimal, ByVal intSconto As Integer) As Decimal
        Dim risultato As Decimal = appPrezzo
        risultato = (risultato * (100 - intSconto)) / 100
        ' Arrotondiamo al decimale
        risultato = Math.Ceiling(risultato * 10) / 10
        GetPrezzo = risultato
    End Function
    ''' <summary>
    ''' Derives the whole-percent discount and rounds it up. Example: original 59.90 and price 42.00
    ''' give 42 / 59.90 ≈ 0.7012, then 100 − 70.12 = 29.88, and Ceiling gives 30, matching the 30
    ''' that GetPrezzo applied. A price above the original gives a negative discount, e.g. 50 and 60
    ''' give −20. If either price is 0 the result is 0, which avoids the division by zero.
    ''' </summary>
    Public Shared Function GetSconto(appPrezzoOriginale As Decimal, appPrezzo As Decimal) As Integer
        Dim risultato As Integer = 0
        If appPrezzoOriginale <> 0 And appPrezzo <> 0 Then
            Dim appRisult As Decimal
            appRisult = appPrezzo / appPrezzoOriginale
            appRisult = 100 - (appRisult * 100)
            risultato = CType(Math.Ceiling(appRisult), Integer)
        End If

        GetSconto = risultato
    End Function

End Class
End Namespace
