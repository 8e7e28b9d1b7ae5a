' Stores and reads discount vouchers in the BuonoSconto table, each identified by the pair of
' voucher code and circuit code, and links their issue and use to fidelity-card movements.
' Creation and issue first ask esisteBuonoSconto whether the pair is already present, and they
' refuse duplicates with BuonoScontoEsistente_Exception. Update, issue and use then write inside a
' TransactionScope built from SQLDatabase.objTO with a fresh connection, and they commit only when
' TS.Complete is reached. registraUtilizzoBuonoSconto relies on emettiBuonoSconto to insert a
' voucher it has never seen before it stamps the use. Every method logs failures through MyLog and
' rethrows, so callers see an exception instead of a silent failure.
Imports DorvoRio.fendalia.common
Imports System.Data.Common
Imports System.Transactions

Namespace Manager
Partial Public Class PromozioniManager
    
#Region "Gestione Buoni Sconto"
    ''' <summary>
    ''' Inserts a voucher with every column supplied by the caller, including issue data, use data
    ''' and the cancellation flag, so it can record a voucher that is already used or cancelled. The
    ''' existence check runs before the transaction scope is opened, so it is not part of the same
    ''' unit of work as the insert. Note is optional and is passed through NullString2DBNull like
    ''' the shop codes.
    ''' </summary>
    Public Shared Sub creaBuonoSconto(ByVal codicebuono As String, ByVal circuito As String, ByVal scontopercentuale As Decimal, ByVal scontovalore As Decimal, ByVal NegozioEmissione As String, ByVal DataEmissione As Nullable(Of Date), ByVal NegozioUtilizzo As String, ByVal DataUtilizzo As Nullable(Of Date), ByVal Annullato As Boolean, Optional ByVal Note As String = Nothing, Optional ByVal SyncCS As String = Nothing)
        Try
            Dim buonoEsiste As Boolean = esisteBuonoSconto(codicebuono, circuito)
            If buonoEsiste = True Then
                Throw New BuonoScontoEsistente_Exception
            End If
            ' Required joins an ambient transaction if the caller already has one; otherwise it
            ' starts a new one with the options in SQLDatabase.objTO. The connection is opened
            ' inside this scope so that the insert belongs to it.
            Using TS As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                Using connection As DbConnection = SQLDatabase.getNewOpenConnection
                    Try

                        Dim cmdText As String = "INSERT INTO [BuonoSconto] ([CodiceBuono], [CodiceCircuito], [ScontoPercentuale], [ScontoAValore], [EmessoIl], [EmessoDa]," & _
                        "[UtilizzatoIl], [UtilizzatoA], [Annullato], [Note], [SyncCS], [UserIns], [DataIns]) VALUES (@CodiceBuono, @CodiceCircuito, @ScontoPercentuale, @ScontoAValore, @EmessoIl, @EmessoDa, @UtilizzatoIl, @UtilizzatoA, @Annullato, @Note, @SyncCS, @UserIns, @DataIns)"
                        Dim comand As DbCommand = MyCastDB.NuovoCommand(cmdText)
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@CodiceBuono", tipiDati.Testo, 50))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@CodiceCircuito", tipiDati.Testo, 10))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@ScontoPercentuale", tipiDati.Decimale, 50))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@ScontoAValore", tipiDati.Decimale, 50))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@EmessoIl", tipiDati.Data, 50))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@EmessoDa", tipiDati.Testo, 50))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@UtilizzatoIl", tipiDati.Data, 50))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@UtilizzatoA", tipiDati.Testo, 50))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@Annullato", tipiDati.Intero, 50))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@Note", tipiDati.Testo, 250))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@SyncCS", tipiDati.Testo, 10))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@UserIns", tipiDati.Testo, 50))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@DataIns", tipiDati.Data, 50))


                        comand.Parameters("@CodiceBuono").Value = codicebuono
                        comand.Parameters("@CodiceCircuito").Value = circuito
                        comand.Parameters("@ScontoPercentuale").Value = scontopercentuale
                        comand.Parameters("@ScontoAValore").Value = scontovalore
                        comand.Parameters("@EmessoIl").Value = Functions.NullDate2DBNull(DataEmissione)
                        comand.Parameters("@EmessoDa").Value = Functions.NullString2DBNull(NegozioEmissione)
                        comand.Parameters("@UtilizzatoIl").Value = Functions.NullDate2DBNull(DataUtilizzo)
                        comand.Parameters("@UtilizzatoA").Value = Functions.NullString2DBNull(NegozioUtilizzo)
                        comand.Parameters("@Annullato").Value = Annullato
                        comand.Parameters("@Note").Value = Functions.NullString2DBNull(Note)
                        ' When the caller passes no SyncCS, the value follows the configured mode:
                        ' Modalita "server" in any letter case gives "SERVER", and any other mode,
                        ' such as "client", gives "NEW". A supplied value, even an empty string,
                        ' is stored unchanged.
                        comand.Parameters("@SyncCS").Value = If(SyncCS Is Nothing, If(CFGManager.Modalita.ToUpper = "SERVER", "SERVER", "NEW"), SyncCS)
                        ' UserIns and DataIns record the current user's name from the singleton
                        ' and the local time of the insert.
                        comand.Parameters("@UserIns").Value = CurrentUser.GetInstance().Nome
                        comand.Parameters("@DataIns").Value = Now
                        comand.Connection = connection
                        comand.ExecuteNonQuery()
                    Catch ex As Exception
                        Throw ex
                    Finally
                    End Try

                End Using

                ' Complete is reached only after ExecuteNonQuery succeeds. If anything throws
                ' first, disposing the scope without Complete rolls the insert back.
                TS.Complete()
            End Using

        Catch bspE As BuonoScontoEsistente_Exception
            ' A duplicate is logged and rethrown as the same exception type so callers can tell it
            ' apart. Every other failure is wrapped in a generic Exception that keeps the original
            ' as InnerException.
            MyLog.SystemError("PromozioniManager", "Impossibile creare il Buono Sconto codice " & codicebuono & " - circuito " & circuito & " perchè è già esistente", bspE)
            Throw bspE
        Catch ex As Exception
            MyLog.SystemError("PromozioniManager", "Eccezione nella Creazione del Buono Sconto codice " & codicebuono & " - circuito " & circuito, ex)
            Throw New Exception("Eccezione nella Creazione del Buono Sconto", ex)
        End Try

    End Sub
    ''' <summary>
    ''' Overwrites the discount values, issue and use data, cancellation flag and SyncCS of the row
    ''' that matches code and circuit, and stamps UserMod/DataMod with the current user and Now. The
    ''' key columns themselves are never changed. If no row matches, ExecuteNonQuery affects zero
    ''' rows and no error is raised here.
    ''' </summary>
    Public Shared Sub aggiornaBuonoSconto(ByVal codicebuono As String, ByVal circuito As String, ByVal scontopercentuale As Decimal, ByVal scontovalore As Decimal, ByVal NegozioEmissione As String, ByVal DataEmissione As Nullable(Of Date), ByVal NegozioUtilizzo As String, ByVal DataUtilizzo As Nullable(Of Date), ByVal Annullato As Boolean, Optional ByVal Note As String = Nothing, Optional ByVal SyncCS As String = Nothing)

        Try

            Using TS As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)

                Using connection As DbConnection = SQLDatabase.getNewOpenConnection
                    Try

                        ' The WHERE clause compares CodiceBuono exactly, without the trimming that
                        ' getBuonoSconto applies when reading.
                        Dim cmdText As String = "UPDATE [BuonoSconto] SET [ScontoPercentuale]=@ScontoPercentuale, [ScontoAValore]=@ScontoAValore, [EmessoIl]=@EmessoIl, [EmessoDa]=@EmessoDa, " & _
                            " [UtilizzatoIl]=@UtilizzatoIl, [UtilizzatoA]=@UtilizzatoA, [Annullato]=@Annullato, [SyncCS]=@SyncCS, [UserMod]=@UserMod, [DataMod]=@DataMod " & _
                            " WHERE [CodiceBuono]=@CodiceBuono AND[CodiceCircuito]=@CodiceCircuito"

                        Dim comand As DbCommand = MyCastDB.NuovoCommand(cmdText)
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@ScontoPercentuale", tipiDati.Decimale, 50))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@ScontoAValore", tipiDati.Decimale, 50))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@EmessoIl", tipiDati.Data, 50))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@EmessoDa", tipiDati.Testo, 50))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@UtilizzatoIl", tipiDati.Data, 50))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@UtilizzatoA", tipiDati.Testo, 50))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@Annullato", tipiDati.Intero, 50))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@SyncCS", tipiDati.Testo, 10))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@UserMod", tipiDati.Testo, 50))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@DataMod", tipiDati.Data, 50))
                        'aggiunta dell'ID che sarà messo nella query come condizione where:
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@CodiceBuono", tipiDati.Testo, 50))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@CodiceCircuito", tipiDati.Testo, 10))


                        comand.Parameters("@ScontoPercentuale").Value = scontopercentuale
                        comand.Parameters("@ScontoAValore").Value = scontovalore
                        comand.Parameters("@EmessoIl").Value = Functions.NullDate2DBNull(DataEmissione)
                        comand.Parameters("@EmessoDa").Value = Functions.NullString2DBNull(NegozioEmissione)
                        comand.Parameters("@UtilizzatoIl").Value = Functions.NullDate2DBNull(DataUtilizzo)
                        comand.Parameters("@UtilizzatoA").Value = Functions.NullString2DBNull(NegozioUtilizzo)
                        comand.Parameters("@Annullato").Value = Annullato
                        ' Same SyncCS rule as on insert: a supplied value wins; otherwise the
                        ' value is SERVER or NEW, depending on the configured mode.
                        comand.Parameters("@SyncCS").Value = If(SyncCS Is Nothing, If(CFGManager.Modalita.ToUpper = "SERVER", "SERVER", "NEW"), SyncCS)
                        comand.Parameters("@UserMod").Value = CurrentUser.GetInstance().Nome
                        comand.Parameters("@DataMod").Value = Now
                        'valorizzo l'ID da aggiornare
                        comand.Parameters("@CodiceBuono").Value = codicebuono
                        comand.Parameters("@CodiceCircuito").Value = circuito

                        comand.Connection = connection
                        comand.ExecuteNonQuery()


                    Catch ex As Exception
                        Throw ex
                    Finally
                    End Try
                End Using


                ' Only a successful update reaches Complete; an exception skips it, and the scope
                ' rolls back on dispose.
                TS.Complete()
            End Using
        Catch bspE As BuonoScontoEsistente_Exception
            MyLog.SystemError("PromozioniManager", "Impossibile creare il Buono Sconto codice " & codicebuono & " - circuito " & circuito & " perchè è già esistente", bspE)
            Throw bspE
        Catch ex As Exception
            MyLog.SystemError("PromozioniManager", "Eccezione nella Creazione del Buono Sconto codice " & codicebuono & " - circuito " & circuito, ex)
            Throw New Exception("Eccezione nella Creazione del Buono Sconto", ex)
        End Try

    End Sub
    ''' <summary>
    ''' Reads one voucher by code and circuit and returns Nothing when no row matches. The stored
    ''' code is trimmed on both sides before the comparison, so a row saved as "AB12  " is found
    ''' with "AB12". The circuit must match exactly.
    ''' </summary>
    Public Shared Function getBuonoSconto(ByVal codicebuono As String, ByVal circuito As String) As BuonoSconto

        Dim buono As BuonoSconto = Nothing
        ' The LEFT OUTER JOIN attaches the card and promotion of the issue movement, if there is
        ' one. The subquery keeps only movements whose TipoMov equals @TipoMovimento, so a voucher
        ' with no issue movement still comes back, with CodiceCard and IDPromo null. ISNULL turns
        ' a missing Annullato into 0.
        Dim comandoLettura As DbCommand = MyCastDB.NuovoCommand( _
                    "SELECT BuonoSconto.CodiceBuono, BuonoSconto.CodiceCircuito, BuonoSconto.ScontoPercentuale, BuonoSconto.ScontoAValore, BuonoSconto.EmessoIl, " & _
                        "BuonoSconto.EmessoDa, BuonoSconto.UtilizzatoIl, BuonoSconto.UtilizzatoA, " & _
                        "ISNULL(BuonoSconto.Annullato,0) AS Annullato, BuonoSconto.Note, MovimentiFidelity.CodiceCard, MovimentiFidelity.IDPromo " & _
                        "FROM  BuonoSconto LEFT OUTER JOIN " & _
                                                                     "(SELECT CodiceCard, CodiceCircuito, IDPromo, IDBuono " & _
                                                                             "FROM  MovimentiFidelity " & _
                                                                             "WHERE TipoMov = @TipoMovimento) AS MovimentiFidelity ON BuonoSconto.CodiceCircuito = MovimentiFidelity.CodiceCircuito AND BuonoSconto.CodiceBuono = MovimentiFidelity.IDBuono " & _
                                                                 " WHERE LTRIM(RTRIM(BuonoSconto.CodiceBuono)) = @CodiceBUONO AND BuonoSconto.CodiceCircuito = @CodiceCircuito ")
        comandoLettura.Parameters.Add(MyCastDB.NuovoParametro("@TipoMovimento", tipiDati.Testo, 50))
        comandoLettura.Parameters.Add(MyCastDB.NuovoParametro("@CodiceBuono", tipiDati.Testo, 50))
        comandoLettura.Parameters.Add(MyCastDB.NuovoParametro("@CodiceCircuito", tipiDati.Testo, 10))

        ' TipoMov is matched against the enum member's name as text, not against its numeric
        ' value.
        comandoLettura.Parameters("@TipoMovimento").Value = tipoMovimentoPromo.EMISSIONE_BUONO.ToString
        comandoLettura.Parameters("@CodiceBuono").Value = codicebuono
        comandoLettura.Parameters("@CodiceCircuito").Value = circuito
        Try
            Using connection As DbConnection = SQLDatabase.getNewOpenConnection
                Dim dataR As DbDataReader = Nothing
                Try
                    comandoLettura.Connection = connection
                    dataR = comandoLettura.ExecuteReader()

                    ' Only the first row is read. If several issue movements point to the same
                    ' voucher, the join yields several rows, and which one is used depends on the
                    ' order in which the database returns them.
                    If dataR.HasRows = True Then
                        'se c'è almeno una riga 
                        dataR.Read()
                        ' The nullable columns, including the joined CodiceCard and IDPromo, go
                        ' through the DBNull2 helpers before reaching the BuonoSconto constructor.
                        ' The key columns, the discount columns and Annullato are passed as read.
                        buono = New BuonoSconto(dataR("CodiceBuono"), dataR("CodiceCircuito"), dataR("ScontoPercentuale"), dataR("ScontoAValore"), Functions.DBNull2NullDate(dataR("EmessoIl")), Functions.DBNull2STR(dataR("EmessoDa")), Functions.DBNull2NullDate(dataR("UtilizzatoIl")), Functions.DBNull2STR(dataR("UtilizzatoA")), Functions.DBNull2STR(dataR("CodiceCard")), Functions.DBNull2NullLong(dataR("IDPromo")), Functions.DBNull2STR(dataR("Note")), dataR("Annullato"))

                    End If
                    dataR.Close()
                Catch ex As Exception
                    Throw ex
                Finally
                    ' Closes the reader when an exception stopped execution before the explicit
                    ' Close above; the connection itself is closed by the Using block.
                    If (dataR Is Nothing = False) Then
                        If dataR.IsClosed = False Then dataR.Close()
                    End If
                End Try

            End Using

        Catch ex As Exception
            buono = Nothing
            MyLog.SystemError("PromozioniManager", "Eccezione nella lettura del buono " & codicebuono & " - Circuito " & circuito, ex)
            ' The new message repeats the code, the circuit and the inner message, and the
            ' original exception is kept as InnerException.
            Throw New Exception("Eccezione nella lettura del buono " & codicebuono & " - Circuito " & circuito & ": " & ex.Message, ex)
        End Try
        Return buono
    End Function
    ''' <summary>
    ''' Issues a new voucher: it inserts the row with the issue time set to Now, the issuing shop
    ''' from IDNegozio, Annullato fixed at 0 and no use data. SyncCS here always comes from the
    ''' configured mode, with no caller override. Note, IDPromo and Punti are used only for the
    ''' fidelity movement, which is written in the same transaction scope as the insert.
    ''' </summary>
    Public Shared Sub emettiBuonoSconto(ByVal codicebuono As String, ByVal circuito As String, ByVal IDNegozio As String, ByVal scontopercentuale As Decimal, ByVal scontovalore As Decimal, Optional Note As String = Nothing, Optional codicecard As String = Nothing, Optional IDPromo As Object = Nothing, Optional ByVal Punti As Decimal = 0, Optional ByVal creaMovimento As Boolean = True)

        Try
            Dim buonoEsiste As Boolean = esisteBuonoSconto(codicebuono, circuito)
            If buonoEsiste = True Then
                Throw New BuonoScontoEsistente_Exception
            End If

            Using TS As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)

                Using connection As DbConnection = SQLDatabase.getNewOpenConnection
                    Try


                        Dim cmdText As String = "INSERT INTO [BuonoSconto] ([CodiceBuono], [CodiceCircuito], [ScontoPercentuale], [ScontoAValore], [EmessoIl], [EmessoDa], [Annullato], [SyncCS], [UserIns], [DataIns]) VALUES (@CodiceBuono, @CodiceCircuito, " & _
                                            "@ScontoPercentuale, @ScontoAValore, @EmessoIl, @EmessoDa, 0, @SyncCS, @UserIns, @DataIns)"

                        Dim comand As DbCommand = MyCastDB.NuovoCommand(cmdText)
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@CodiceBuono", tipiDati.Testo, 50))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@CodiceCircuito", tipiDati.Testo, 10))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@ScontoPercentuale", tipiDati.Decimale, 50))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@ScontoAValore", tipiDati.Decimale, 50))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@EmessoIl", tipiDati.Data, 50))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@EmessoDa", tipiDati.Testo, 50))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@SyncCS", tipiDati.Testo, 10))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@UserIns", tipiDati.Testo, 50))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@DataIns", tipiDati.Data, 50))

                        comand.Parameters("@CodiceBuono").Value = codicebuono
                        comand.Parameters("@CodiceCircuito").Value = circuito
                        comand.Parameters("@ScontoPercentuale").Value = scontopercentuale
                        comand.Parameters("@ScontoAValore").Value = scontovalore
                        ' EmessoIl and DataIns both take Now but read it separately, so the two
                        ' values can differ slightly.
                        comand.Parameters("@EmessoIl").Value = Now
                        comand.Parameters("@EmessoDa").Value = IDNegozio
                        comand.Parameters("@SyncCS").Value = If(CFGManager.Modalita.ToUpper = "SERVER", "SERVER", "NEW")
                        comand.Parameters("@UserIns").Value = CurrentUser.GetInstance().Nome
                        comand.Parameters("@DataIns").Value = Now
                        comand.Connection = connection
                        comand.ExecuteNonQuery()

                        ' The movement is written only when creaMovimento is True and codicecard
                        ' has non-blank text. For example, codicecard "  " trims to empty and
                        ' skips the movement, as does Nothing, while "C001" with the default True
                        ' records an EMISSIONE_BUONO movement.
                        creaMovimento = If(creaMovimento = True AndAlso codicecard Is Nothing = False AndAlso codicecard.Trim <> String.Empty, True, False)
                        ' This call sits before TS.Complete, so an exception from it leaves the
                        ' scope uncompleted, and the voucher insert is rolled back as well.
                        If creaMovimento = True Then creaMovimentoFidelity(tipoMovimentoPromo.EMISSIONE_BUONO, codicecard, circuito, IDNegozio, Note, IDPromo, Punti, Nothing, codicebuono, Nothing, -1L, -1L, Nothing, Decimal.Zero)


                    Catch ex As Exception
                        Throw ex
                    Finally
                    End Try
                End Using
                TS.Complete()
            End Using

        Catch bspE As BuonoScontoEsistente_Exception
            MyLog.SystemError("PromozioniManager", "Impossibile creare il Buono Sconto codice " & codicebuono & " - circuito " & circuito & " perchè è già esistente", bspE)
            Throw bspE
        Catch ex As Exception
            MyLog.SystemError("PromozioniManager", "Eccezione nella Creazione del Buono Sconto codice " & codicebuono & " - circuito " & circuito, ex)
            Throw New Exception("Eccezione nella Creazione del Buono Sconto", ex)
        End Try

    End Sub
    ''' <summary>
    ''' Records that a voucher was used at IDNegozio now, and first creates the voucher if it does
    ''' not yet exist. When no ambient transaction surrounds the call, the emission runs in its own
    ''' scope, which completes before this method's scope opens. A voucher created here then stays
    ''' in the table even if the following update fails.
    ''' </summary>
    Public Shared Sub registraUtilizzoBuonoSconto(ByVal codicebuono As String, ByVal circuito As String, ByVal IDNegozio As String, ByVal scontopercentuale As Decimal, ByVal scontovalore As Decimal, Optional Note As String = Nothing, Optional IDScontrinoTClient As Object = Nothing, Optional ByVal SyncCS As Object = Nothing, Optional codicecard As String = Nothing, Optional IDPromo As Object = Nothing, Optional ByVal Punti As Decimal = 0)
        Try
            Dim buonoEsiste As Boolean = esisteBuonoSconto(codicebuono, circuito)
            ' When the voucher is missing, it is issued with the same discounts, note, card,
            ' promotion and points. emettiBuonoSconto may also write an issue movement for the
            ' card.
            If buonoEsiste = False Then  ' se non c'è lo creo
                emettiBuonoSconto(codicebuono, circuito, IDNegozio, scontopercentuale, scontovalore, Note, codicecard, IDPromo, Punti)
            End If

            Using TS As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)

                Using connection As DbConnection = SQLDatabase.getNewOpenConnection
                    Try


                        Dim cmdText As String = "UPDATE [dbo].[BuonoSconto] SET [UtilizzatoIl]=@UtilizzatoIl, [UtilizzatoA]=@UtilizzatoA, [SyncCS]=@SyncCS, [UserMod]=@UserMod, [DataMod]=@DataMod " & _
                            " WHERE [CodiceBuono]=@CodiceBuono AND [CodiceCircuito]=@CodiceCircuito"

                        Dim comand As DbCommand = MyCastDB.NuovoCommand(cmdText)
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@UtilizzatoIl", tipiDati.Data, 50))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@UtilizzatoA", tipiDati.Testo, 50))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@SyncCS", tipiDati.Testo, 10))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@UserMod", tipiDati.Testo, 50))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@DataMod", tipiDati.Data, 50))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@CodiceBuono", tipiDati.Testo, 50))
                        comand.Parameters.Add(MyCastDB.NuovoParametro("@CodiceCircuito", tipiDati.Testo, 10))

                        comand.Parameters("@UtilizzatoIl").Value = Now
                        comand.Parameters("@UtilizzatoA").Value = IDNegozio
                        ' A supplied SyncCS is kept. When it is Nothing or the String.Empty
                        ' instance, the value falls back to SERVER or NEW from the configured
                        ' mode.
                        comand.Parameters("@SyncCS").Value = If(Not SyncCS Is Nothing AndAlso Not SyncCS Is String.Empty, SyncCS, If(CFGManager.Modalita.ToUpper = "SERVER", "SERVER", "NEW"))
                        comand.Parameters("@UserMod").Value = CurrentUser.GetInstance().Nome
                        comand.Parameters("@DataMod").Value = Now
                        'valorizzo l'ID da aggiornare
                        comand.Parameters("@CodiceBuono").Value = codicebuono
                        comand.Parameters("@CodiceCircuito").Value = circuito
                        comand.Connection = connection
                        comand.ExecuteNonQuery()

                        ' buonoEsiste is reused here as a flag meaning that a card code was given.
                        ' Unlike emission, a blank but non-Nothing card code still writes a
                        ' UTILIZZO_BUONO movement, with zero points and the raw SyncCS argument.
                        buonoEsiste = Not codicecard Is Nothing
                        If buonoEsiste = True Then creaMovimentoFidelity(tipoMovimentoPromo.UTILIZZO_BUONO, codicecard, circuito, IDNegozio, Note, IDPromo, 0, IDScontrinoTClient, SyncCS, codicebuono, -1L, -1L, Nothing, Decimal.Zero)

                    Catch ex As Exception
                        Throw ex
                    Finally
                    End Try
                End Using
                ' Completing here commits the use stamp and the usage movement together; an
                ' exception in either step leaves both uncommitted.
                TS.Complete()
            End Using

        Catch ex As Exception
            ' All failures are logged and wrapped in a generic Exception, including a duplicate
            ' reported by the nested emission.
            MyLog.SystemError("PromozioniManager", "Eccezione nella Creazione del Buono Sconto codice " & codicebuono & " - circuito " & circuito, ex)
            Throw New Exception("Eccezione nella Creazione del Buono Sconto", ex)
        End Try
    End Sub
#End Region

End Class
End Namespace
