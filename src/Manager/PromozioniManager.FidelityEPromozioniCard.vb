' Records use and cancellation of discount vouchers, reads fidelity cards and promotions, posts
' compensating card movements when a receipt is voided, imports cards from a DataTable, and keeps
' card promotion balances and sync flags. Voucher changes update BuonoSconto inside a
' TransactionScope and, when a card is linked, also add a movement through creaMovimentoFidelity
' in the same scope. The card-level helpers work in a chain: Valori builds a name/value
' dictionary, NuovoComando binds it to a command, and Scalare or Esegui run that command on a
' fresh connection, which joins any ambient transaction. Rows written locally get SyncCS "NEW" on
' a client and "SERVER" on the server. On a client, a card or its pending movements are then sent
' to the head-office web service on a background thread.
Imports System.Data.Common
Imports System.Transactions
Imports DorvoRio.fendalia.common
Imports DorvoRio.SharedData

Namespace Manager
Partial Public Class PromozioniManager


#Region "BuoniSconto"

    ''' <summary>
    ''' Registra la nota uso Buono Sconto nel database (se il buono non esiste procede con l'emissione).
    ''' 
    ''' </summary>
    Public Shared Sub registraUtilizzoBuonoSconto(ByVal buono As BuonoSconto, ByVal IDNegozio As String, _
                                     Optional ByVal IDScontrinoTclient As Object = Nothing, _
                                     Optional ByVal SyncCS As Object = Nothing, Optional ByVal Note As String = Nothing)
        ' The existence check and emission run before the TransactionScope below is opened, so
        ' they are not part of this method's scope. An emitted voucher remains even if the later
        ' update fails, unless the caller already holds an ambient transaction.
        Try
            'prima di utilizzare il Buono verifico che esista
            If Not esisteBuonoSconto(buono.Codice, buono.Circuito) Then
                'Emetto il buono
                emettiBuonoSconto(buono.Codice, buono.Circuito, IDNegozio, buono.ScontoPercentuale, buono.ScontoAValore, buono.Note, buono.codiceFidelity, buono.IDPromo)
            End If

            ' Required joins the caller's ambient transaction if there is one. The voucher update
            ' and the card movement are committed together, and only when ts.Complete is reached.
            Using ts As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                ' The connection is opened inside the scope so that it takes part in the
                ' transaction. Helpers called from here open their own connections inside the same
                ' scope.
                Using conn As DbConnection = SQLDatabase.getNewOpenConnection

                    Dim cmd As DbCommand
                    Try
                        ' The row is matched on both voucher code and circuit, so the same code in
                        ' another circuit is a separate voucher. The affected-row count is not
                        ' checked, so a voucher that does not match leaves the table unchanged and
                        ' raises no error.
                        cmd = MyCastDB.NuovoCommand("UPDATE [dbo].[BuonoSconto] " & _
                                                    "SET [UtilizzatoIl]=@UtilizzatoIl, [UtilizzatoA]=@UtilizzatoA, [SyncCS]=@SyncCS, [UserMod]=@UserMod, [DataMod]=@DataMod " & _
                                                    " WHERE [CodiceBuono] =@CodiceBuono AND [CodiceCircuito]=@CodiceCircuito")

                        ' Parameters are declared with type and size first and get their values by
                        ' name further down. Each name must match its placeholder in the SQL
                        ' exactly.
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@UtilizzatoIl", MyCastDB.tipiDati.Data, 50))
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@UtilizzatoA", MyCastDB.tipiDati.Testo, 50))
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@SyncCS", MyCastDB.tipiDati.Testo, 10))
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@UserMod", MyCastDB.tipiDati.Testo, 50))
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@DataMod", MyCastDB.tipiDati.Data, 50))

                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@CodiceBuono", MyCastDB.tipiDati.Testo, 50))
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@CodiceCircuito", MyCastDB.tipiDati.Testo, 10))

                        ' UtilizzatoIl and DataMod each call Now separately, so the two stored
                        ' times can differ by a few ticks.
                        cmd.Parameters("@UtilizzatoIl").Value = Now
                        cmd.Parameters("@UtilizzatoA").Value = IDNegozio
                        ' Mode is compared after ToUpper, so "server" in any case gives "SERVER".
                        ' Any other mode marks the row "NEW" so it is picked up for sending. The
                        ' rule is the same as SyncLocale below.
                        cmd.Parameters("@SyncCS").Value = If(CFGManager.Modalita.ToUpper = "SERVER", "SERVER", "NEW")
                        cmd.Parameters("@UserMod").Value = CurrentUser.GetInstance.Nome
                        cmd.Parameters("@DataMod").Value = Now

                        cmd.Parameters("@CodiceBuono").Value = buono.Codice
                        cmd.Parameters("@CodiceCircuito").Value = buono.Circuito
                        cmd.Connection = conn

                        cmd.ExecuteNonQuery()

                        'se il Buono sconto deriva da una Promo che utilizza una tessera fidelity (buono emesso a seguito di Fidelity + Promo scaduta 
                        ' oppure legata alla Fidelity Card) lo registro anche sulla tessera
                        If Not (buono.codiceFidelity Is Nothing) Then
                            ' The movement carries 0 points, the caller's Note rather than the
                            ' voucher's own note, and the receipt id. That receipt id is what lets
                            ' elencaMovimentiPromoFidelity(sc, ...) find this movement later when
                            ' the receipt is voided.
                            creaMovimentoFidelity(tipoMovimentoPromo.UTILIZZO_BUONO, buono.codiceFidelity, buono.Circuito, IDNegozio, Note, buono.IDPromo, 0, IDScontrinoTclient, buono.Codice)
                        End If

                    Catch ex As Exception
                        ' Rethrowing skips ts.Complete, so disposing the scope rolls back the
                        ' update and any movement already written. The outer Catch then logs and
                        ' wraps the error.
                        Throw ex
                    Finally
                    End Try

                End Using

                ' Complete only marks the scope as successful. The actual commit happens when the
                ' scope is disposed at End Using, after the connection is already closed.
                ts.Complete()
            End Using

        Catch ex As Exception
            ' Any failure lands here, including one from the existence check or the emission. It
            ' is logged with the voucher code and circuit, then rethrown wrapped, with the inner
            ' message appended to the new message.
            MyLog.SystemError("PromozioniManager", "Eccezione nella Creazione del Buono Sconto codice " & buono.Codice & " - circuito " & buono.Circuito, ex)
            Throw New Exception("Eccezione nella Creazione del Buono Sconto: " & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Annulla un Buono sconto
    ''' </summary>
    Public Shared Sub annullaBuonoSconto(ByVal codicebuono As String, ByVal circuito As String, _
                                        Optional ByVal Note As String = Nothing, Optional ByVal codicecard As String = Nothing, _
                                        Optional ByVal IDPromo As Object = Nothing)
        Try

            ' When no voucher with this code and circuit exists, the method returns without doing
            ' anything and without raising an error.
            If esisteBuonoSconto(codicebuono, circuito) Then

                Using ts As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                    Using conn As DbConnection = SQLDatabase.getNewOpenConnection

                        Dim cmd As DbCommand
                        Try
                            ' Only Annullato and the audit and sync fields are changed, so
                            ' UtilizzatoIl and UtilizzatoA keep any earlier use. Calling this
                            ' again on an already cancelled voucher only refreshes DataMod and
                            ' SyncCS.
                            cmd = MyCastDB.NuovoCommand("UPDATE [dbo].[BuonoSconto] " & _
                                                        "SET [Annullato]=1, [SyncCS]=@SyncCS, [UserMod]=@UserMod, [DataMod]=@DataMod  WHERE [CodiceBuono] =@CodiceBuono AND [CodiceCircuito]=@CodiceCircuito")
                            cmd.Parameters.Add(MyCastDB.NuovoParametro("@SyncCS", MyCastDB.tipiDati.Testo, 10))
                            cmd.Parameters.Add(MyCastDB.NuovoParametro("@UserMod", MyCastDB.tipiDati.Testo, 50))
                            cmd.Parameters.Add(MyCastDB.NuovoParametro("@DataMod", MyCastDB.tipiDati.Data, 50))

                            cmd.Parameters.Add(MyCastDB.NuovoParametro("@CodiceBuono", MyCastDB.tipiDati.Testo, 50))
                            cmd.Parameters.Add(MyCastDB.NuovoParametro("@CodiceCircuito", MyCastDB.tipiDati.Testo, 10))

                            cmd.Parameters("@SyncCS").Value = If(CFGManager.Modalita.ToUpper = "SERVER", "SERVER", "NEW")
                            cmd.Parameters("@UserMod").Value = CurrentUser.GetInstance.Nome
                            cmd.Parameters("@DataMod").Value = Now
                            cmd.Parameters("@CodiceBuono").Value = codicebuono
                            cmd.Parameters("@CodiceCircuito").Value = circuito
                            cmd.Connection = conn
                            cmd.ExecuteNonQuery()

                            'se il Buono è legato ad una Tessera Fidelity lo storno anche dalla relativa Tessera Fidelity
                            If Not (codicecard Is Nothing) Then
                                ' Without a shop parameter, the reversal movement is attributed to
                                ' the local shop from CFGManager and is not linked to any receipt.
                                ' No movement is written when codicecard is Nothing.
                                creaMovimentoFidelity(tipoMovimentoPromo.ANNULLO_BUONO, codicecard, circuito, CFGManager.IDNegozio, Note, IDPromo, 0, Nothing, codicebuono)
                            End If

                        Catch ex As Exception
                            Throw ex
                        Finally
                        End Try

                    End Using

                    ts.Complete()
                End Using

            End If

        Catch ex As Exception
            ' Same log-and-wrap pattern as voucher use, but the inner exception's message is not
            ' appended to the new message here.
            MyLog.SystemError("PromozioniManager", "Eccezione nella Creazione del Buono Sconto codice " & codicebuono & " - circuito " & circuito, ex)
            Throw New Exception("Eccezione nella Creazione del Buono Sconto", ex)
        End Try
    End Sub

#End Region

#Region "Fidelity"
    ''' <summary>
    ''' restituisce una lista delle fidelity collegate ad una promozione
    ''' </summary>
    ''' <param name="attive">stato della fidelity e della rispettiva promo (1/0)</param>
    Public Shared Function elencaFidelity(ByVal IDPromo As Long, Optional ByVal attive As Boolean = True) As List(Of Fidelity)

        ' The list stays empty when no card matches. Callers get either a list or an exception,
        ' because the Nothing assigned in the Catch is never returned.
        Dim listaFidelity As New List(Of Fidelity)()
        Dim cmd As DbCommand
        ' With attive, the INNER JOIN keeps only cards enrolled in the promotion with
        ' PromozioneFidelity.Stato = 1. In both queries a card with a NULL Stato counts as 1, and
        ' a card is valid when FineValidita is NULL or not earlier than the current date and time.
        If attive Then
            ' For the customer id and company name the linked Cliente value wins. For address and
            ' contact fields the card's own value wins, falling back to the customer's. The LEFT
            ' JOIN on Cliente keeps cards that have no customer.
            cmd = MyCastDB.NuovoCommand("SELECT Fidelity.CodiceCard, Fidelity.CodiceCircuito, ISNULL(Fidelity.Stato,1) AS Stato, ISNULL(Cliente.IDCliente, Fidelity.IDCliente) AS IDCliente, " & _
                                        "ISNULL(Cliente.RagioneSociale, Fidelity.RagioneSociale) AS RagioneSociale, ISNULL(Fidelity.Indirizzo, Cliente.Indirizzo) AS Indirizzo, " & _
                                         " ISNULL(Fidelity.Citta, Cliente.Citta) AS Citta, ISNULL(Fidelity.Provincia, Cliente.Provincia) AS Provincia, ISNULL(Fidelity.CAP, Cliente.CAP) AS CAP, " & _
                                         "ISNULL(Fidelity.Paese, Cliente.Paese) AS Paese,  ISNULL(Fidelity.Telefono, Cliente.Telefono) AS Telefono, Fidelity.Cellulare, " & _
                                         "ISNULL(Fidelity.EMail, Cliente.EMail) AS EMail, Fidelity.DataNascita, Fidelity.Sesso, Fidelity.FineValidita, Fidelity.Note, Fidelity.SyncCS " & _
                                         " FROM Fidelity INNER JOIN PromozioneFidelity ON Fidelity.CodiceCard = PromozioneFidelity.CodiceCard AND Fidelity.CodiceCircuito = PromozioneFidelity.CodiceCircuito " & _
                                         "LEFT OUTER JOIN Cliente ON Fidelity.IDCliente = Cliente.IDCliente  " & _
                                         "WHERE (ISNULL(Fidelity.Stato,1) = 1) AND (Fidelity.FineValidita >= getdate() OR Fidelity.FineValidita IS NULL) AND (PromozioneFidelity.Stato = 1) " & _
                                         "AND (PromozioneFidelity.IDPromo= @IDPromo)")
        Else
            ' The non-active list holds the opposite candidates. Because the promo id is part of
            ' the LEFT JOIN's ON clause, a card appears when it has no enrolment in this promotion
            ' (IDPromo IS NULL) or has a disabled one (Stato = 0). Enrolments in other promotions
            ' do not exclude it.
            cmd = MyCastDB.NuovoCommand("SELECT Fidelity.CodiceCard, Fidelity.CodiceCircuito, ISNULL(Fidelity.Stato,1) AS Stato, ISNULL(Cliente.IDCliente, Fidelity.IDCliente) AS IDCliente, " & _
                                        "ISNULL(Cliente.RagioneSociale, Fidelity.RagioneSociale) AS RagioneSociale, ISNULL(Fidelity.Indirizzo, Cliente.Indirizzo) AS Indirizzo, " & _
                                         " ISNULL(Fidelity.Citta, Cliente.Citta) AS Citta, ISNULL(Fidelity.Provincia, Cliente.Provincia) AS Provincia, ISNULL(Fidelity.CAP, Cliente.CAP) AS CAP, " & _
                                         "ISNULL(Fidelity.Paese, Cliente.Paese) AS Paese,  ISNULL(Fidelity.Telefono, Cliente.Telefono) AS Telefono, Fidelity.Cellulare, " & _
                                         "ISNULL(Fidelity.EMail, Cliente.EMail) AS EMail, Fidelity.DataNascita, Fidelity.Sesso, Fidelity.FineValidita, Fidelity.Note, Fidelity.SyncCS " & _
                                         " FROM  Fidelity LEFT OUTER JOIN PromozioneFidelity ON Fidelity.CodiceCard = PromozioneFidelity.CodiceCard AND Fidelity.CodiceCircuito = PromozioneFidelity.CodiceCircuito " & _
                                                                  "AND (PromozioneFidelity.IDPromo= @IDPromo) LEFT OUTER JOIN " & _
                                         "Cliente ON Fidelity.IDCliente = Cliente.IDCliente  " & _
                                         "WHERE (ISNULL(Fidelity.Stato, 1) = 1) AND (Fidelity.FineValidita >= getdate() OR Fidelity.FineValidita IS NULL) " & _
                                         "AND ((PromozioneFidelity.IDPromo= @IDPromo AND PromozioneFidelity.Stato=0) OR (PromozioneFidelity.IDPromo IS NULL))")
        End If

        ' A single named parameter serves every @IDPromo occurrence in either query.
        cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDPromo", MyCastDB.tipiDati.Intero, 50))
        cmd.Parameters("@IDPromo").Value = IDPromo

        Try
            Using cn As DbConnection = SQLDatabase.getNewOpenConnection
                Dim dr As DbDataReader = Nothing

                Try
                    cmd.Connection = cn
                    dr = cmd.ExecuteReader

                    While dr.Read
                        ' CodiceCard, CodiceCircuito and Stato are converted directly. Stato
                        ' cannot be NULL here thanks to the ISNULL in the query. Nullable columns
                        ' go through the Functions.DBNull2* helpers.
                        listaFidelity.Add(New Fidelity(CStr(dr.Item("CodiceCard")), CStr(dr.Item("CodiceCircuito")), CInt(dr.Item("Stato")), Functions.DBNull2NullLong(dr.Item("IDCliente")), _
                                                        Functions.DBNull2STR(dr.Item("RagioneSociale")), Functions.DBNull2STR(dr.Item("Indirizzo")), _
                                                        Functions.DBNull2STR(dr.Item("Citta")), Functions.DBNull2STR(dr.Item("Provincia")), Functions.DBNull2STR(dr.Item("CAP")), _
                                                        Functions.DBNull2STR(dr.Item("Paese")), Functions.DBNull2STR(dr.Item("Telefono")), Functions.DBNull2STR(dr.Item("Cellulare")), _
                                                        Functions.DBNull2STR(dr.Item("EMail")), Functions.DBNull2NullDate(dr.Item("DataNascita")), Functions.DBNull2STR(dr.Item("Sesso")), _
                                                        Functions.DBNull2STR(dr.Item("Note")), Functions.DBNull2NullDate(dr.Item("FineValidita")), Functions.DBNull2STR(dr.Item("SyncCS")), True))
                    End While

                    ' The reader is closed on the normal path. The Finally below closes it again
                    ' only if an exception left it open.
                    dr.Close()
                Catch ex As Exception
                    Throw ex
                Finally
                    If Not (dr Is Nothing) Then
                        If Not dr.IsClosed Then
                            dr.Close()
                        End If
                    End If
                End Try

            End Using

        Catch ex As Exception
            ' Setting the list to Nothing has no effect for callers, because the method always
            ' throws from this Catch instead of returning.
            listaFidelity = Nothing
            MyLog.SystemError("PromozioniManager", "Eccezione nella lettura delle Fidelity Card", ex)
            Throw New Exception("Eccezione nella lettura delle Fidelity Card: " & ex.Message, ex)
        End Try

        Return listaFidelity
    End Function

#End Region


#Region "Promozioni"

    ''' <summary>
    ''' restituisce una lista di promozioni
    ''' </summary>
    ''' <param name="attive">filtra le promozioni in base alla data di inizio e fine validita</param>
    Public Shared Function elencaPromozioni(Optional ByVal attive As Boolean = True) As List(Of Promozione)

        ' An empty list means no promotion matched the filter.
        Dim listaPromo As New List(Of Promozione)()
        ' With attive, a missing start or end date is replaced by GETDATE(), so an open bound
        ' always passes. For example, a NULL start with an end of yesterday is excluded, while
        ' NULL on both sides is always included.
        Dim cmd As DbCommand = MyCastDB.NuovoCommand("SELECT [IDPromo],[Descrizione],[InizioValidita],[FineValidita],[PuntiRichiesti],[PuntiPerEuro],[PuntiCompleanno],[EuroPerPunto], " & _
                                                     "[ValoreScontoMax],[PuntiCumulabili],[PercentualeSconto],[ValoreSconto],[ScontaSuSingoloAcquisto],[AcquistoMinimo],[AcquistoMultiploDi] " & _
                                                     " FROM Promozione " & _
                                                     If(attive, " WHERE ISNULL([InizioValidita],GETDATE())<= GETDATE() AND ISNULL([FineValidita],GETDATE())>= GETDATE()", ""))

        Try
            Using cn As DbConnection = SQLDatabase.getNewOpenConnection
                Dim dr As DbDataReader = Nothing

                Try
                    cmd.Connection = cn
                    dr = cmd.ExecuteReader

                    While dr.Read
                        ' PuntiRichiesti, PuntiPerEuro, PuntiCompleanno, EuroPerPunto and the
                        ' sconto columns are converted with CDec without a null check, so every
                        ' promotion row must have them filled or the whole read fails. The
                        ' constructor receives PuntiCumulabili before ValoreScontoMax, which is
                        ' not the SELECT column order.
                        listaPromo.Add(New Promozione(CLng(dr.Item("IDPromo")), CStr(dr.Item("Descrizione")), Functions.DBNull2NullDate(dr.Item("InizioValidita")), _
                                                      Functions.DBNull2NullDate(dr.Item("FineValidita")), CDec(dr.Item("PuntiRichiesti")), CDec(dr.Item("PuntiPerEuro")), _
                                                      CDec(dr.Item("PuntiCompleanno")), CDec(dr.Item("EuroPerPunto")), _
                                                      CType((dr.Item("PuntiCumulabili")), Boolean), CDec(dr.Item("ValoreScontoMax")), CDec(dr.Item("PercentualeSconto")), CDec(dr.Item("ValoreSconto")), CType((dr.Item("ScontaSuSingoloAcquisto")), Boolean), CDec(dr.Item("AcquistoMinimo")), CDec(dr.Item("AcquistoMultiploDi"))))
                    End While

                    dr.Close()
                Catch ex As Exception
                    Throw ex
                Finally
                    If Not (dr Is Nothing) Then
                        If Not dr.IsClosed Then
                            dr.Close()
                        End If
                    End If
                End Try

            End Using

        Catch ex As Exception
            ' As in elencaFidelity, the method always throws from here and never returns Nothing.
            listaPromo = Nothing
            MyLog.SystemError("PromozioniManager", "Eccezione nella lettura delle promozioni", ex)
            Throw New Exception("Eccezione nella lettura delle promozioni : " & ex.Message, ex)
        End Try

        Return listaPromo
    End Function

#End Region


#Region "Annullo Promozioni Scontrino"

    ''' <summary>
    ''' Voids a receipt's fidelity effects by adding new compensating movements; the original
    ''' movements are kept. All compensations share one TransactionScope, so either every one is
    ''' committed or none is.
    ''' </summary>
    Public Shared Sub AnnullaPromozioniScontrino(ByRef sc As ScontrinoManager.Scontrino)

        Using ts As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
            Using conn As DbConnection = SQLDatabase.getNewOpenConnection

                Try

                    'stornare eventuale sconto e buono legato ad uno sconto
                    Dim movimenti As List(Of MovimentoFidelity) = elencaMovimentiPromoFidelity(sc, False)

                    ' The promo id is reset for each movement.
                    Dim _idPromo As Long
                    For Each m As MovimentoFidelity In movimenti
                        ' The movement type read from the database is mapped to tipoMovimentoPromo
                        ' to choose the compensation.
                        Dim x As tipoMovimentoPromo = [Enum].Parse(GetType(tipoMovimentoPromo), m.Tipo)
                        ' A movement without a promotion becomes 0. accreditaPunti turns any id of
                        ' 0 or less back into Nothing, so the compensation stays without a
                        ' promotion as well.
                        _idPromo = If(m.IDPromo.HasValue, m.IDPromo.Value, 0)


                        'Annullo solo i punti riscattati e lo sconto che non sia un buono, poichè i buoni non essendo stati usati saranno rimessi sul bancone
                        Select Case x

                            ' Only the three types below are compensated. Voucher movements such
                            ' as UTILIZZO_BUONO and any other type fall through the Select without
                            ' being touched. The original point amount is passed unchanged, and
                            ' the reversal is expressed only by the new movement type.
                            Case tipoMovimentoPromo.SCARICO_PUNTI_x_ACQUISTO
                                ' se avevo scaricato i punti x un acquisto con promo a punti li riassegno
                                accreditaPunti(m.CodiceCard, m.Circuito, _idPromo, tipoMovimentoPromo.SCARICO_PUNTI_x_ANNULLO_ACQUISTO, _
                                               m.Punti, Nothing, m.IDNegozio, m.IDScontrinoTClient, Nothing, m.Buono, 0)

                            ' The first two cases pass a discount of 0. Only the purchase-discount
                            ' case below carries the movement's Valore as the discount.
                            Case tipoMovimentoPromo.CARICO_PUNTI_x_SCONTO_SU_ACQUISTO
                                ' se avevo scaricato i punti x un acquisto con promo a punti li riassegno
                                accreditaPunti(m.CodiceCard, m.Circuito, _idPromo, tipoMovimentoPromo.CARICO_PUNTI_x_ANNULLO_SCONTO_SU_ACQUISTO, _
                                               m.Punti, Nothing, m.IDNegozio, m.IDScontrinoTClient, Nothing, m.Buono, 0)

                            ' The compensation keeps the original shop, receipt id and voucher
                            ' code, so it is also found by a later search on the same receipt.
                            Case tipoMovimentoPromo.SCONTO_SU_ACQUISTO
                                ' se avevo un sconto di prodotto con punti/o buoni/o sconti fissi riassegno i punti
                                accreditaPunti(m.CodiceCard, m.Circuito, _idPromo, tipoMovimentoPromo.ANNULLO_SCONTO_x_ACQUISTO, _
                                               m.Punti, Nothing, m.IDNegozio, m.IDScontrinoTClient, Nothing, m.Buono, m.Valore)

                        End Select

                    Next

                Catch ex As Exception
                    ' Rethrowing skips ts.Complete, so every compensation written in the loop is
                    ' rolled back.
                    Throw ex
                End Try

            End Using

            ts.Complete()
        End Using

    End Sub

#End Region


#Region "Import Fidelity"

    ''' <summary>
    ''' Runs in two phases. Every row is first converted into a Fidelity, and only then is each card
    ''' written. A row that fails to convert, for example because of a missing column or a NULL
    ''' Stato that CInt cannot handle, stops the import before anything is written. The writes
    ''' themselves are not wrapped in a transaction, so a failure during the second loop leaves the
    ''' cards already written in place.
    ''' </summary>
    Public Sub ImportaFidelity(DT As DataTable)

        Try

            Dim fidelityLette As Integer
            Dim miaLista As New List(Of Fidelity)
            Dim CodiceCard As String
            Dim CodiceCircuito As String
            Dim Stato As statoFidelity
            For Each dRow As DataRow In DT.Rows
                CodiceCard = CStr(dRow("CodiceCard"))
                CodiceCircuito = CStr(dRow("CodiceCircuito"))
                ' A Stato that is not a defined statoFidelity value, such as 99, is imported as
                ' DISABILITATA instead of failing the row.
                If [Enum].IsDefined(GetType(statoFidelity), CInt(dRow("Stato"))) Then
                    Stato = [Enum].Parse(GetType(statoFidelity), CStr(dRow("Stato")))
                Else
                    Stato = statoFidelity.DISABILITATA
                End If
                'carica le fidelity da importare
                miaLista.Add(New Fidelity(CodiceCard, CodiceCircuito, Stato, Functions.DBNull2NullLong(dRow("IDCliente")), _
                                                        Functions.DBNull2STR(dRow("RagioneSociale")), Functions.DBNull2STR(dRow("Indirizzo")), _
                                                        Functions.DBNull2STR(dRow("Citta")), Functions.DBNull2STR(dRow("Provincia")), Functions.DBNull2STR(dRow("CAP")), _
                                                        Functions.DBNull2STR(dRow("Paese")), Functions.DBNull2STR(dRow("Telefono")), Functions.DBNull2STR(dRow("Cellulare")), _
                                                        Functions.DBNull2STR(dRow("EMail")), Functions.DBNull2NullDate(dRow("DataNascita")), Functions.DBNull2STR(dRow("Sesso")), _
                                                        Functions.DBNull2STR(dRow("Note")), Functions.DBNull2NullDate(dRow("FineValidita")), Functions.DBNull2STR(dRow("SyncCS")), True))
                fidelityLette = fidelityLette + 1

            Next

            ' Each card goes through the single-card overload, which chooses between update and
            ' insert.
            For Each e As Fidelity In miaLista
                ImportaFidelity(e)
            Next

        Catch ex As Exception
            ' The error is wrapped without being logged.
            Throw New Exception("Errore durante l'importazione delle Fidelity: ", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Upsert by card code and circuit. SyncCS is set to "RIC" and therefore never equals
    ''' SyncLocale(), so RichiediSalvaFidelityNelWeb does not send imported cards back to the web
    ''' service.
    ''' </summary>
    Public Sub ImportaFidelity(miaFidelity As Fidelity)

        If esisteFidelity(miaFidelity.Codice, miaFidelity.Circuito) Then
            aggiornaFidelity(miaFidelity.Codice, miaFidelity.Circuito, miaFidelity.Stato, miaFidelity.IDCliente, miaFidelity.RagioneSociale, miaFidelity.Indirizzo, miaFidelity.Citta, _
                                               miaFidelity.Provincia, miaFidelity.CAP, miaFidelity.Paese, miaFidelity.Telefono, miaFidelity.Cellulare, miaFidelity.EMail, miaFidelity.Nascita, _
                                               miaFidelity.Sesso, miaFidelity.Note, miaFidelity.FineValidita, "RIC")
        Else
            ' The existence check has just run, so creaFidelity is told with False not to repeat
            ' it.
            creaFidelity(miaFidelity.Codice, miaFidelity.Circuito, miaFidelity.Stato, miaFidelity.IDCliente, miaFidelity.RagioneSociale, miaFidelity.Indirizzo, miaFidelity.Citta, _
                                           miaFidelity.Provincia, miaFidelity.CAP, miaFidelity.Paese, miaFidelity.Telefono, miaFidelity.Cellulare, miaFidelity.EMail, miaFidelity.Nascita, _
                                           miaFidelity.Sesso, miaFidelity.Note, miaFidelity.FineValidita, "RIC", False)
        End If

    End Sub

#End Region


#Region "Fidelity e promozioni delle card"

    ''' <summary>
    ''' Binds the command to the given connection and adds one parameter per dictionary entry
    ''' through ScontrinoManager.Scontrino.AggiungiParametri.
    ''' </summary>
    Private Shared Function NuovoComando(ByVal cn As DbConnection, ByVal sql As String, ByVal valori As Dictionary(Of String, Object)) As DbCommand
        Dim cmd As DbCommand = MyCastDB.NuovoCommand(sql, cn)
        ScontrinoManager.Scontrino.AggiungiParametri(cmd, valori)
        Return cmd
    End Function

    Private Shared Function Valori(ByVal ParamArray coppie() As Object) As Dictionary(Of String, Object)
        Dim d As New Dictionary(Of String, Object)
        For i As Integer = 0 To coppie.Length - 2 Step 2
            d(CStr(coppie(i))) = coppie(i + 1)
        Next
        Return d
    End Function

    ''' <summary>
    ''' Opens a fresh connection for each call, which joins an ambient TransactionScope if one is
    ''' active. It returns Nothing when the query yields no row and DBNull when the value is NULL.
    ''' </summary>
    Private Shared Function Scalare(ByVal sql As String, ByVal valori As Dictionary(Of String, Object)) As Object
        Using cn As DbConnection = SQLDatabase.getNewOpenConnection
            Return NuovoComando(cn, sql, valori).ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Returns the affected-row count. The upsert methods rely on that count being 0 to decide when
    ''' to insert.
    ''' </summary>
    Private Shared Function Esegui(ByVal sql As String, ByVal valori As Dictionary(Of String, Object)) As Integer
        Using cn As DbConnection = SQLDatabase.getNewOpenConnection
            Return NuovoComando(cn, sql, valori).ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>Stato di sincronizzazione per un record scritto da questa postazione.</summary>
    Private Shared Function SyncLocale() As String
        ' Same rule as the inline SyncCS expressions: a mode of "server" in any case gives
        ' "SERVER", and anything else gives "NEW".
        Return If(CFGManager.Modalita.ToUpper <> "SERVER", "NEW", "SERVER")
    End Function

    ''' <summary>
    ''' True when at least one row matches code and circuit.
    ''' </summary>
    Public Shared Function esisteFidelity(ByVal codice As String, ByVal circuito As String) As Boolean
        Return CInt(Scalare("SELECT COUNT(*) FROM Fidelity WHERE CodiceCard = @CodiceCard AND CodiceCircuito = @CodiceCircuito", _
                            Valori("@CodiceCard", codice, "@CodiceCircuito", circuito))) > 0
    End Function

    ''' <summary>La card con i dati del cliente collegato e le sue promozioni; Nothing se non esiste.</summary>
    Public Shared Function getFidelity(ByVal codice As String, ByVal circuito As String) As Fidelity
        ' Uses the same column projection and ISNULL precedence as elencaFidelity, but without the
        ' promotion join. Only card and customer columns are read.
        Using cn As DbConnection = SQLDatabase.getNewOpenConnection
            Dim cmd As DbCommand = NuovoComando(cn, "SELECT Fidelity.CodiceCard, Fidelity.CodiceCircuito, ISNULL(Fidelity.Stato,1) AS Stato, ISNULL(Cliente.IDCliente, Fidelity.IDCliente) AS IDCliente, " & _
                "ISNULL(Cliente.RagioneSociale, Fidelity.RagioneSociale) AS RagioneSociale, ISNULL(Fidelity.Indirizzo, Cliente.Indirizzo) AS Indirizzo, " & _
                "ISNULL(Fidelity.Citta, Cliente.Citta) AS Citta, ISNULL(Fidelity.Provincia, Cliente.Provincia) AS Provincia, ISNULL(Fidelity.CAP, Cliente.CAP) AS CAP, " & _
                "ISNULL(Fidelity.Paese, Cliente.Paese) AS Paese, ISNULL(Fidelity.Telefono, Cliente.Telefono) AS Telefono, Fidelity.Cellulare, " & _
                "ISNULL(Fidelity.EMail, Cliente.EMail) AS EMail, Fidelity.DataNascita, Fidelity.Sesso, Fidelity.FineValidita, Fidelity.Note, Fidelity.SyncCS " & _
                "FROM Fidelity LEFT OUTER JOIN Cliente ON Fidelity.IDCliente = Cliente.IDCliente " & _
                "WHERE Fidelity.CodiceCard = @CodiceCard AND Fidelity.CodiceCircuito = @CodiceCircuito", _
                Valori("@CodiceCard", codice, "@CodiceCircuito", circuito))
            ' Returning from inside the Using blocks still disposes the reader and the connection.
            Using dr As DbDataReader = cmd.ExecuteReader
                ' No matching row returns Nothing, so callers must check for it.
                If Not dr.Read Then Return Nothing
                Return New Fidelity(CStr(dr.Item("CodiceCard")), CStr(dr.Item("CodiceCircuito")), CInt(dr.Item("Stato")), Functions.DBNull2NullLong(dr.Item("IDCliente")), _
                                    Functions.DBNull2STR(dr.Item("RagioneSociale")), Functions.DBNull2STR(dr.Item("Indirizzo")), _
                                    Functions.DBNull2STR(dr.Item("Citta")), Functions.DBNull2STR(dr.Item("Provincia")), Functions.DBNull2STR(dr.Item("CAP")), _
                                    Functions.DBNull2STR(dr.Item("Paese")), Functions.DBNull2STR(dr.Item("Telefono")), Functions.DBNull2STR(dr.Item("Cellulare")), _
                                    Functions.DBNull2STR(dr.Item("EMail")), Functions.DBNull2NullDate(dr.Item("DataNascita")), Functions.DBNull2STR(dr.Item("Sesso")), _
                                    Functions.DBNull2STR(dr.Item("Note")), Functions.DBNull2NullDate(dr.Item("FineValidita")), Functions.DBNull2STR(dr.Item("SyncCS")), True)
            End Using
        End Using
    End Function

    Private Shared Function ValoriFidelity(ByVal codice As String, ByVal circuito As String, ByVal stato As statoFidelity, ByVal IDCliente As Long?, ByVal RagioneSociale As String, ByVal Indirizzo As String, ByVal Citta As String, ByVal Provincia As String, ByVal CAP As String, ByVal Paese As String, ByVal Telefono As String, ByVal Cellulare As String, ByVal EMail As String, ByVal Nascita As Date?, ByVal Sesso As String, ByVal Note As String, ByVal FineValidita As Date?, ByVal SyncCS As String) As Dictionary(Of String, Object)
        ' Date.MinValue (data non indicata nella maschera) si salva come NULL.
        Dim nascitaDB As Object = If(Nascita.HasValue AndAlso Nascita.Value > Date.MinValue, CObj(Nascita.Value), Nothing)
        ' Example: a FineValidita equal to Date.MinValue is stored as NULL, which the read queries
        ' treat as a card with no expiry.
        Dim fineDB As Object = If(FineValidita.HasValue AndAlso FineValidita.Value > Date.MinValue, CObj(FineValidita.Value), Nothing)
        ' The same dictionary feeds both the UPDATE and the INSERT, so it must hold every
        ' placeholder of both statements, including the audit values @Utente and @Ora that the
        ' INSERT uses twice. A missing IDCliente is passed as Nothing.
        Dim v As Dictionary(Of String, Object) = Valori("@Stato", CInt(stato), "@IDCliente", If(IDCliente.HasValue, CObj(IDCliente.Value), Nothing), _
            "@RagioneSociale", RagioneSociale, "@Indirizzo", Indirizzo, "@Citta", Citta, "@Provincia", Provincia, "@CAP", CAP, "@Paese", Paese, _
            "@Telefono", Telefono, "@Cellulare", Cellulare, "@EMail", EMail, "@DataNascita", nascitaDB, "@Sesso", Sesso, "@Note", Note, _
            "@FineValidita", fineDB, "@SyncCS", SyncCS, "@Utente", CurrentUser.GetInstance.Nome, "@Ora", Now, "@CodiceCard", codice, "@CodiceCircuito", circuito)
        ' Callers run TipiNulli on the resulting command before executing it.
        Return v
    End Function

    ''' <summary>
    ''' Overwrites every column of the card, so passing Nothing or an empty value clears the stored
    ''' one. The method opens no transaction of its own and takes part in the caller's ambient one
    ''' if present.
    ''' </summary>
    Public Shared Sub aggiornaFidelity(ByVal codice As String, ByVal circuito As String, ByVal stato As statoFidelity, ByVal IDCliente As Long?, ByVal RagioneSociale As String, ByVal Indirizzo As String, ByVal Citta As String, ByVal Provincia As String, ByVal CAP As String, ByVal Paese As String, ByVal Telefono As String, ByVal Cellulare As String, ByVal EMail As String, ByVal Nascita As Date?, ByVal Sesso As String, ByVal Note As String, ByVal FineValidita As Date?, ByVal SyncCS As String)
        Using cn As DbConnection = SQLDatabase.getNewOpenConnection
            Dim cmd As DbCommand = NuovoComando(cn, "UPDATE Fidelity SET Stato=@Stato, IDCliente=@IDCliente, RagioneSociale=@RagioneSociale, Indirizzo=@Indirizzo, " & _
                "Citta=@Citta, Provincia=@Provincia, CAP=@CAP, Paese=@Paese, Telefono=@Telefono, Cellulare=@Cellulare, EMail=@EMail, DataNascita=@DataNascita, " & _
                "Sesso=@Sesso, Note=@Note, FineValidita=@FineValidita, SyncCS=@SyncCS, UserMod=@Utente, DataMod=@Ora " & _
                "WHERE CodiceCard=@CodiceCard AND CodiceCircuito=@CodiceCircuito", _
                ValoriFidelity(codice, circuito, stato, IDCliente, RagioneSociale, Indirizzo, Citta, Provincia, CAP, Paese, Telefono, Cellulare, EMail, Nascita, Sesso, Note, FineValidita, SyncCS))
            ' The DbType of null parameters must be fixed before execution.
            TipiNulli(cmd)
            cmd.ExecuteNonQuery()
        End Using
        ' The web send starts only after the connection is closed, and runs only when the guard in
        ' RichiediSalvaFidelityNelWeb allows it.
        RichiediSalvaFidelityNelWeb(codice, circuito, SyncCS)
    End Sub

    ''' <summary>Con controllaEsistenza una card già presente solleva FidelityEsistente_Exception.</summary>
    Public Shared Sub creaFidelity(ByVal codice As String, ByVal circuito As String, ByVal stato As statoFidelity, ByVal IDCliente As Long?, ByVal RagioneSociale As String, ByVal Indirizzo As String, ByVal Citta As String, ByVal Provincia As String, ByVal CAP As String, ByVal Paese As String, ByVal Telefono As String, ByVal Cellulare As String, ByVal EMail As String, ByVal Nascita As Date?, ByVal Sesso As String, ByVal Note As String, ByVal FineValidita As Date?, ByVal SyncCS As String, Optional ByVal controllaEsistenza As Boolean = True)
        ' With controllaEsistenza False no check is made, and the INSERT is left to the database
        ' as it is.
        If controllaEsistenza AndAlso esisteFidelity(codice, circuito) Then Throw New FidelityEsistente_Exception()
        Using cn As DbConnection = SQLDatabase.getNewOpenConnection
            Dim cmd As DbCommand = NuovoComando(cn, "INSERT INTO Fidelity (CodiceCard, CodiceCircuito, Stato, IDCliente, RagioneSociale, Indirizzo, Citta, Provincia, CAP, " & _
                "Paese, Telefono, Cellulare, EMail, DataNascita, Sesso, Note, FineValidita, SyncCS, UserIns, DataIns, UserMod, DataMod) VALUES (@CodiceCard, @CodiceCircuito, " & _
                "@Stato, @IDCliente, @RagioneSociale, @Indirizzo, @Citta, @Provincia, @CAP, @Paese, @Telefono, @Cellulare, @EMail, @DataNascita, @Sesso, @Note, " & _
                "@FineValidita, @SyncCS, @Utente, @Ora, @Utente, @Ora)", _
                ValoriFidelity(codice, circuito, stato, IDCliente, RagioneSociale, Indirizzo, Citta, Provincia, CAP, Paese, Telefono, Cellulare, EMail, Nascita, Sesso, Note, FineValidita, SyncCS))
            ' Same null-type fix as in the update.
            TipiNulli(cmd)
            cmd.ExecuteNonQuery()
        End Using
        RichiediSalvaFidelityNelWeb(codice, circuito, SyncCS)
    End Sub

    ''' <summary>
    ''' A parameter holding DBNull has no value to infer a type from. Setting Int64 for IDCliente
    ''' and DateTime for the two dates sends the null with the column's type.
    ''' </summary>
    Private Shared Sub TipiNulli(ByVal cmd As DbCommand)
        For Each nome As String In New String() {"@IDCliente", "@DataNascita", "@FineValidita"}
            If cmd.Parameters.Contains(nome) AndAlso cmd.Parameters(nome).Value Is DBNull.Value Then
                cmd.Parameters(nome).DbType = If(nome = "@IDCliente", DbType.Int64, DbType.DateTime)
            End If
        Next
    End Sub

    ''' <summary>Disabilita la card e ne disattiva le promozioni attive, con la causale nei movimenti.</summary>
    Public Shared Sub disabilitaFidelity(ByVal codice As String, ByVal circuito As String, ByVal causale As String)
        ' The card update and every promotion deactivation share one scope. elencaPromoFidelity
        ' and disattivaPromoFidelity run their commands inside it.
        Using ts As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
            ' Only Stato, the sync flag and the audit fields change; the card's personal data is
            ' kept.
            Esegui("UPDATE Fidelity SET Stato=@Stato, SyncCS=@SyncCS, UserMod=@Utente, DataMod=@Ora WHERE CodiceCard=@CodiceCard AND CodiceCircuito=@CodiceCircuito", _
                   Valori("@Stato", CInt(statoFidelity.DISABILITATA), "@SyncCS", SyncLocale(), "@Utente", CurrentUser.GetInstance.Nome, "@Ora", Now, _
                          "@CodiceCard", codice, "@CodiceCircuito", circuito))
            ' Only active enrolments are deactivated, each with the given causale passed to
            ' disattivaPromoFidelity.
            For Each p As PromoFidelity In elencaPromoFidelity(codice, circuito)
                If p.Attiva Then disattivaPromoFidelity(p.IDPromo, codice, circuito, causale)
            Next
            ts.Complete()
        End Using
        ' Called after the scope is disposed, so the send is started only once the transaction has
        ' finished. SyncLocale() is passed, so on a client the guard lets the send through.
        RichiediSalvaFidelityNelWeb(codice, circuito, SyncLocale())
    End Sub

    ''' <summary>
    ''' Nel client la card appena scritta da questa postazione (NEW) va in un thread al servizio web della sede
    ''' (SalvaFidelityNelWeb), come il salvataggio di uno scontrino o di una bolla invia i suoi.
    ''' </summary>
    Private Shared Sub RichiediSalvaFidelityNelWeb(ByVal codice As String, ByVal circuito As String, ByVal SyncCS As String)
        ' Returns early unless the mode is CLIENT, the SyncCS equals SyncLocale() (so "NEW" on a
        ' client), web saving is enabled, and ServerWebSalvaDocumenti is not empty. For example,
        ' an import passing "RIC" never starts a send.
        If CFGManager.Modalita.ToUpper <> "CLIENT" OrElse SyncCS <> SyncLocale() OrElse Not CFGManager.UsaServerWebSalvaDocumenti OrElse CFGManager.ServerWebSalvaDocumenti = "" Then Exit Sub
        ' getFidelity runs right away on the calling thread and reloads the card from the
        ' database. Only SalvaFidelityNelWeb runs on the new thread.
        Dim t As New Threading.Thread(AddressOf getFidelity(codice, circuito).SalvaFidelityNelWeb)
        ' A background thread does not keep the process alive. The thread is not tracked or joined
        ' here.
        t.IsBackground = True
        t.Start()
    End Sub

    ''' <summary>
    ''' Changes only the sync flag, leaving the audit fields untouched.
    ''' </summary>
    Public Shared Sub CambiaStatoFidelitySync(ByVal codice As String, ByVal circuito As String, ByVal SyncCS As String)
        Esegui("UPDATE Fidelity SET SyncCS=@SyncCS WHERE CodiceCard=@CodiceCard AND CodiceCircuito=@CodiceCircuito", _
               Valori("@SyncCS", SyncCS, "@CodiceCard", codice, "@CodiceCircuito", circuito))
    End Sub

    ''' <summary>
    ''' Movements are matched by their server id, not by card.
    ''' </summary>
    Public Shared Sub CambiaStatoMovimentiFidelitySync(ByVal IDServer As Long, ByVal SyncCS As String)
        Esegui("UPDATE MovimentiFidelity SET SyncCS=@SyncCS WHERE IDServer=@IDServer", Valori("@SyncCS", SyncCS, "@IDServer", IDServer))
    End Sub

    ''' <summary>
    ''' True when the card is enrolled in the promotion, whatever the enrolment's Stato.
    ''' </summary>
    Public Shared Function esistePromozioneFidelity(ByVal codice As String, ByVal circuito As String, ByVal IDPromo As Long) As Boolean
        Return CInt(Scalare("SELECT COUNT(*) FROM PromozioneFidelity WHERE CodiceCard=@CodiceCard AND CodiceCircuito=@CodiceCircuito AND IDPromo=@IDPromo", _
                            Valori("@CodiceCard", codice, "@CodiceCircuito", circuito, "@IDPromo", IDPromo))) > 0
    End Function

    ''' <summary>Punti della card nella promozione (0 se la card non vi partecipa).</summary>
    Public Shared Function getPuntiPromoFidelity(ByVal IDPromo As Long, ByVal codice As String, ByVal circuito As String) As Decimal
        ' Nothing (no enrolment row) and DBNull (NULL Punti) both give 0.
        Dim o As Object = Scalare("SELECT Punti FROM PromozioneFidelity WHERE CodiceCard=@CodiceCard AND CodiceCircuito=@CodiceCircuito AND IDPromo=@IDPromo", _
                                  Valori("@CodiceCard", codice, "@CodiceCircuito", circuito, "@IDPromo", IDPromo))
        Return If(o Is Nothing OrElse o Is DBNull.Value, 0D, CDec(o))
    End Function

    ''' <summary>Valore accumulato dalla card nella promozione (0 se la card non vi partecipa).</summary>
    Public Shared Function getValorePromoFidelity(ByVal IDPromo As Long, ByVal codice As String, ByVal circuito As String) As Decimal
        ' Same fallback to 0 as for the points.
        Dim o As Object = Scalare("SELECT Valore FROM PromozioneFidelity WHERE CodiceCard=@CodiceCard AND CodiceCircuito=@CodiceCircuito AND IDPromo=@IDPromo", _
                                  Valori("@CodiceCard", codice, "@CodiceCircuito", circuito, "@IDPromo", IDPromo))
        Return If(o Is Nothing OrElse o Is DBNull.Value, 0D, CDec(o))
    End Function

    ''' <summary>
    ''' Throws when the enrolment already exists. Punti, Valore and Stato arrive as Object and go
    ''' through CDec and CInt, so Nothing becomes 0 while DBNull fails the conversion.
    ''' </summary>
    Public Shared Sub creaPromoFidelity(ByVal IDPromo As Long, ByVal codice As String, ByVal circuito As String, ByVal Punti As Object, ByVal Valore As Object, ByVal Stato As Object, ByVal DataUltimoMovimento As Date, ByVal SyncCS As String)
        If esistePromozioneFidelity(codice, circuito, IDPromo) Then Throw New PromozioneFidelityEsistente_Exception()
        Esegui("INSERT INTO PromozioneFidelity (IDPromo, CodiceCard, CodiceCircuito, Punti, Valore, Stato, DataUltimoMovimento, SyncCS, UserIns, DataIns, UserMod, DataMod) " & _
               "VALUES (@IDPromo, @CodiceCard, @CodiceCircuito, @Punti, @Valore, @Stato, @DataUltimoMovimento, @SyncCS, @Utente, @Ora, @Utente, @Ora)", _
               Valori("@IDPromo", IDPromo, "@CodiceCard", codice, "@CodiceCircuito", circuito, "@Punti", CDec(Punti), "@Valore", CDec(Valore), _
                      "@Stato", CInt(Stato), "@DataUltimoMovimento", DataUltimoMovimento, "@SyncCS", SyncCS, "@Utente", CurrentUser.GetInstance.Nome, "@Ora", Now))
    End Sub

    Public Shared Sub aggiornaPromoFidelity(ByVal IDPromo As Long, ByVal codice As String, ByVal circuito As String, ByVal Punti As Object, ByVal Valore As Object, ByVal Stato As Object, ByVal DataUltimoMovimento As Date, ByVal SyncCS As String)
        ' The values are built once and reused by the UPDATE. Conversion errors therefore surface
        ' before anything is written.
        Dim v As Dictionary(Of String, Object) = Valori("@Punti", CDec(Punti), "@Valore", CDec(Valore), "@Stato", CInt(Stato), "@DataUltimoMovimento", DataUltimoMovimento, _
            "@SyncCS", SyncCS, "@Utente", CurrentUser.GetInstance.Nome, "@Ora", Now, "@IDPromo", IDPromo, "@CodiceCard", codice, "@CodiceCircuito", circuito)
        ' Una promozione che il client non ha ancora viene inserita.
        If Esegui("UPDATE PromozioneFidelity SET Punti=@Punti, Valore=@Valore, Stato=@Stato, DataUltimoMovimento=@DataUltimoMovimento, SyncCS=@SyncCS, " & _
                  "UserMod=@Utente, DataMod=@Ora WHERE IDPromo=@IDPromo AND CodiceCard=@CodiceCard AND CodiceCircuito=@CodiceCircuito", v) = 0 Then
            ' Runs only when the UPDATE matched no row. creaPromoFidelity checks for existence
            ' again before inserting.
            creaPromoFidelity(IDPromo, codice, circuito, Punti, Valore, Stato, DataUltimoMovimento, SyncCS)
        End If
    End Sub

    ''' <summary>
    ''' Aggiunge i punti (col loro valore) al saldo della card nella promozione; se la card non vi
    ''' partecipa ancora la promozione le viene attivata con quei punti.
    ''' </summary>
    Public Shared Sub aggiornaPuntiPromoFidelity(ByVal promo As Promozione, ByVal codice As String, ByVal circuito As String, ByVal Punti As Decimal, ByVal Data As Date)
        ' The money value is derived from the points: 50 points in a promotion with EuroPerPunto
        ' 0.1 add 5 to Valore. Negative points lower both balances.
        Dim v As Dictionary(Of String, Object) = Valori("@Punti", Punti, "@Valore", Punti * promo.EuroPerPunto, "@Data", Data, "@Utente", CurrentUser.GetInstance.Nome, _
            "@Ora", Now, "@IDPromo", promo.ID, "@CodiceCard", codice, "@CodiceCircuito", circuito)
        ' The increment happens in SQL, so concurrent calls add up instead of overwriting each
        ' other. Stato and SyncCS are left as they are on an existing enrolment.
        If Esegui("UPDATE PromozioneFidelity SET Punti=Punti+@Punti, Valore=Valore+@Valore, DataUltimoMovimento=@Data, UserMod=@Utente, DataMod=@Ora " & _
                  "WHERE IDPromo=@IDPromo AND CodiceCard=@CodiceCard AND CodiceCircuito=@CodiceCircuito", v) = 0 Then
            ' A new enrolment starts ATTIVA with exactly these points and value, and SyncCS set by
            ' SyncLocale().
            creaPromoFidelity(promo.ID, codice, circuito, Punti, Punti * promo.EuroPerPunto, statoPromo.ATTIVA, Data, SyncLocale())
        End If
    End Sub

    ''' <summary>
    ''' Nel server, dopo l'importazione dai negozi: ogni card che ha movimenti in una promozione
    ''' senza averla ancora riceve la promozione attiva col saldo dei movimenti; per tutte si
    ''' aggiorna la data dell'ultimo movimento.
    ''' </summary>
    Public Shared Sub aggiornaTabellaPromoFidelity()
        ' Both statements share one scope, so the inserts and the date update commit together.
        Using ts As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
            Dim v As Dictionary(Of String, Object) = Valori("@Stato", CInt(statoPromo.ATTIVA), "@SyncCS", SyncLocale(), "@Utente", CurrentUser.GetInstance.Nome, "@Ora", Now)
            ' Movements with a NULL IDPromo are ignored. Example: a card with movements +30 and
            ' -10 in promotion 5 and no enrolment row gets an enrolment with Punti 20 and the
            ' latest movement date. Existing enrolments keep their balances.
            Esegui("INSERT INTO PromozioneFidelity (IDPromo, CodiceCard, CodiceCircuito, Punti, Valore, Stato, DataUltimoMovimento, SyncCS, UserIns, DataIns, UserMod, DataMod) " & _
                   "SELECT M.IDPromo, M.CodiceCard, M.CodiceCircuito, SUM(M.Punti), SUM(M.Valore), @Stato, MAX(M.Data), @SyncCS, @Utente, @Ora, @Utente, @Ora " & _
                   "FROM MovimentiFidelity AS M WHERE M.IDPromo IS NOT NULL AND NOT EXISTS (SELECT 1 FROM PromozioneFidelity AS P WHERE P.IDPromo = M.IDPromo " & _
                   "AND P.CodiceCard = M.CodiceCard AND P.CodiceCircuito = M.CodiceCircuito) GROUP BY M.IDPromo, M.CodiceCard, M.CodiceCircuito", v)
            ' Runs after the insert, so rows just created are included. Enrolments without any
            ' movements keep their date because of the EXISTS filter.
            Esegui("UPDATE PromozioneFidelity SET DataUltimoMovimento = (SELECT MAX(M.Data) FROM MovimentiFidelity AS M WHERE M.IDPromo = PromozioneFidelity.IDPromo " & _
                   "AND M.CodiceCard = PromozioneFidelity.CodiceCard AND M.CodiceCircuito = PromozioneFidelity.CodiceCircuito) WHERE EXISTS (SELECT 1 FROM MovimentiFidelity AS M " & _
                   "WHERE M.IDPromo = PromozioneFidelity.IDPromo AND M.CodiceCard = PromozioneFidelity.CodiceCard AND M.CodiceCircuito = PromozioneFidelity.CodiceCircuito)", Valori())
            ts.Complete()
        End Using
    End Sub

    ''' <summary>Nel client: i movimenti già spediti (SPE) fino alla data dei saldi ricevuti dal server sono ricevuti (RIC).</summary>
    Public Shared Sub aggiornaSyncMovimentiFidelityClient(ByVal DataUltimoMovimento As Date)
        ' Only SPE rows dated up to and including the given date become RIC. NEW rows are never
        ' changed here.
        Esegui("UPDATE MovimentiFidelity SET SyncCS='RIC' WHERE SyncCS='SPE' AND Data <= @Data", Valori("@Data", DataUltimoMovimento))
    End Sub

    ''' <summary>Promozioni a cui partecipa la card, con punti e valore accumulati.</summary>
    Public Shared Function elencaPromoFidelity(ByVal codice As String, ByVal circuito As String) As List(Of PromoFidelity)
        ' The INNER JOIN drops enrolments whose promotion row no longer exists. Rows come ordered
        ' by IDPromo, and an empty list means the card has no enrolments.
        Dim lst As New List(Of PromoFidelity)
        Using cn As DbConnection = SQLDatabase.getNewOpenConnection
            ' Missing balances, state and some promotion flags default to 0 through ISNULL.
            ' PuntiRichiesti, PuntiPerEuro and EuroPerPunto are read without ISNULL and must not
            ' be NULL, or CDec fails.
            Dim cmd As DbCommand = NuovoComando(cn, "SELECT P.IDPromo, P.Descrizione, P.InizioValidita, P.FineValidita, ISNULL(P.PuntiCumulabili,0) AS PuntiCumulabili, " & _
                "P.PuntiRichiesti, P.PuntiPerEuro, ISNULL(P.PuntiCompleanno,0) AS PuntiCompleanno, P.EuroPerPunto, ISNULL(P.ValoreScontoMax,0) AS ValoreScontoMax, " & _
                "ISNULL(F.Punti,0) AS Punti, ISNULL(F.Valore,0) AS Valore, ISNULL(F.Stato,0) AS Stato, F.DataUltimoMovimento FROM PromozioneFidelity AS F " & _
                "INNER JOIN Promozione AS P ON P.IDPromo = F.IDPromo WHERE F.CodiceCard=@CodiceCard AND F.CodiceCircuito=@CodiceCircuito ORDER BY P.IDPromo", _
                Valori("@CodiceCard", codice, "@CodiceCircuito", circuito))
            Using dr As DbDataReader = cmd.ExecuteReader
                While dr.Read
                    lst.Add(New PromoFidelity(codice, circuito, CLng(dr("IDPromo")), Functions.DBNull2STR(dr("Descrizione")), Functions.DBNull2NullDate(dr("InizioValidita")), _
                        Functions.DBNull2NullDate(dr("FineValidita")), CInt(dr("PuntiCumulabili")) <> 0, CDec(dr("PuntiRichiesti")), CDec(dr("PuntiPerEuro")), _
                        CDec(dr("PuntiCompleanno")), CDec(dr("EuroPerPunto")), CDec(dr("ValoreScontoMax")), CDec(dr("Punti")), CDec(dr("Valore")), CInt(dr("Stato")), _
                        Functions.DBNull2NullDate(dr("DataUltimoMovimento"))))
                End While
            End Using
        End Using
        Return lst
    End Function

    ''' <summary>
    ''' Reads the card's full enrolment list and filters it in memory. Returns Nothing when the card
    ''' is not enrolled in that promotion.
    ''' </summary>
    Public Shared Function getPromoFidelity(ByVal codice As String, ByVal circuito As String, ByVal IDPromo As Long) As PromoFidelity
        Return elencaPromoFidelity(codice, circuito).FirstOrDefault(Function(p) p.IDPromo = IDPromo)
    End Function

    ''' <summary>
    ''' Movimenti della card (IDPromo -1 = di tutte le promozioni), dal più recente. Con soloDaInviare
    ''' solo quelli non ancora ricevuti dal server (NEW o SPE).
    ''' </summary>
    Public Shared Function elencaMovimentiPromoFidelity(ByVal codice As String, ByVal circuito As String, ByVal IDPromo As Long, ByVal soloDaInviare As Boolean) As List(Of MovimentoFidelity)
        ' The SQL condition (@IDPromo = -1 OR ...) makes -1 select movements from every promotion
        ' with a single statement.
        Return LeggiMovimenti("M.CodiceCard = @CodiceCard AND M.CodiceCircuito = @CodiceCircuito AND (@IDPromo = -1 OR M.IDPromo = @IDPromo)", _
                              Valori("@CodiceCard", codice, "@CodiceCircuito", circuito, "@IDPromo", IDPromo), soloDaInviare)
    End Function

    ''' <summary>Movimenti fidelity registrati per lo scontrino (stesso negozio e IDScontrinoTClient).</summary>
    Public Shared Function elencaMovimentiPromoFidelity(ByVal sc As ScontrinoManager.Scontrino, ByVal soloDaInviare As Boolean) As List(Of MovimentoFidelity)
        ' Movements are matched by shop plus receipt id, the same pair that
        ' registraUtilizzoBuonoSconto and accreditaPunti store.
        Return LeggiMovimenti("M.IDNegozio = @IDNegozio AND M.IDScontrinoTClient = @IDScontrinoTClient", _
                              Valori("@IDNegozio", sc.IDNegozio, "@IDScontrinoTClient", sc.IDScontrinoTClient), soloDaInviare)
    End Function

    ''' <summary>
    ''' The filter is pasted into the SQL as text, so callers pass fixed conditions whose values
    ''' travel only as parameters in v. The shop, receipt and voucher LEFT JOINs leave their columns
    ''' NULL when nothing matches.
    ''' </summary>
    Private Shared Function LeggiMovimenti(ByVal filtro As String, ByVal v As Dictionary(Of String, Object), ByVal soloDaInviare As Boolean) As List(Of MovimentoFidelity)
        Dim lst As New List(Of MovimentoFidelity)
        ' Pending rows are those still NEW or already sent (SPE). Rows marked RIC are excluded.
        If soloDaInviare Then filtro &= " AND (M.SyncCS = 'NEW' OR M.SyncCS = 'SPE')"
        Using cn As DbConnection = SQLDatabase.getNewOpenConnection
            Dim cmd As DbCommand = NuovoComando(cn, "SELECT M.*, N.Descrizione AS DescNegozio, T.NumeroScontrinoCassa, T.Data AS DataScontrino, T.Totale AS ImportoScontrino, " & _
                "B.ScontoAValore, B.ScontoPercentuale FROM MovimentiFidelity AS M LEFT OUTER JOIN Negozio AS N ON N.IDNegozio = M.IDNegozio " & _
                "LEFT OUTER JOIN ScontrinoT AS T ON T.IDNegozio = M.IDNegozio AND T.IDScontrinoTClient = M.IDScontrinoTClient " & _
                "LEFT OUTER JOIN BuonoSconto AS B ON B.CodiceBuono = M.IDBuono AND B.CodiceCircuito = M.CodiceCircuito " & _
                "WHERE " & filtro & " ORDER BY M.Data DESC", v)
            Using dr As DbDataReader = cmd.ExecuteReader
                While dr.Read
                    ' IsDefined with a string compares enum names, case-sensitively. An unknown or
                    ' numeric TipoMov such as "XYZ" or "3" falls back to ALTRO.
                    Dim tipo As tipoMovimentoPromo = tipoMovimentoPromo.ALTRO
                    If [Enum].IsDefined(GetType(tipoMovimentoPromo), Functions.DBNull2STR(dr("TipoMov"))) Then tipo = CType([Enum].Parse(GetType(tipoMovimentoPromo), CStr(dr("TipoMov"))), tipoMovimentoPromo)
                    Dim valoreBuono As Object = Nothing
                    Dim tipoBuono As String = Nothing
                    ' A fixed-value discount wins over a percentage. For example, ScontoAValore 0
                    ' with ScontoPercentuale 10 gives 10 and "PERCENTUALE", while both 0 or NULL
                    ' leave the value and type as Nothing.
                    If dr("ScontoAValore") IsNot DBNull.Value AndAlso CDec(dr("ScontoAValore")) <> 0 Then
                        valoreBuono = CDec(dr("ScontoAValore")) : tipoBuono = "VALORE"
                    ElseIf dr("ScontoPercentuale") IsNot DBNull.Value AndAlso CDec(dr("ScontoPercentuale")) <> 0 Then
                        valoreBuono = CDec(dr("ScontoPercentuale")) : tipoBuono = "PERCENTUALE"
                    End If
                    ' A NULL IDPromo becomes -1, the same value used above to mean all promotions.
                    ' Data, Punti, Valore, IDServer and IDClient are converted directly, so they
                    ' must not be NULL.
                    lst.Add(New MovimentoFidelity(CStr(dr("CodiceCard")), CStr(dr("CodiceCircuito")), If(dr("IDPromo") Is DBNull.Value, -1L, CLng(dr("IDPromo"))), tipo, _
                        CDate(dr("Data")), CDec(dr("Punti")), CDec(dr("Valore")), CLng(dr("IDServer")), CLng(dr("IDClient")), Functions.DBNull2STR(dr("IDNegozio")), _
                        Functions.DBNull2STR(dr("DescNegozio")), Functions.DBNull2STR(dr("IDBuono")), valoreBuono, tipoBuono, Functions.DBNull2NullLong(dr("IDScontrinoTClient")), _
                        Functions.DBNull2STR(dr("NumeroScontrinoCassa")), Functions.DBNull2NullDate(dr("DataScontrino")), Functions.DBNull2NullDec(dr("ImportoScontrino")), _
                        Functions.DBNull2STR(dr("Note")), Functions.DBNull2STR(dr("SyncCS"))))
                End While
            End Using
        End Using
        Return lst
    End Function

    ''' <summary>
    ''' Registra un movimento di punti/sconto della card nella promozione (vedi creaMovimentoFidelity).
    ''' </summary>
    Public Shared Sub accreditaPunti(ByVal codice As String, ByVal circuito As String, ByVal IDPromo As Long, ByVal tipo As tipoMovimentoPromo, ByVal punti As Decimal, ByVal note As String, ByVal IDNegozio As String, ByVal IDScontrinoTClient As Long?, ByVal SyncCS As Object, ByVal IDBuono As String, ByVal sconto As Decimal)
        ' An IDPromo of 0 or less and a missing receipt id are both passed to
        ' creaMovimentoFidelity as Nothing.
        creaMovimentoFidelity(tipo, codice, circuito, IDNegozio, note, If(IDPromo > 0, CObj(IDPromo), Nothing), punti, _
                              If(IDScontrinoTClient.HasValue, CObj(IDScontrinoTClient.Value), Nothing), SyncCS, IDBuono, -1L, -1L, Nothing, sconto)
    End Sub

    ''' <summary>
    ''' Nel client avvia in un thread l'invio al servizio web dei movimenti fidelity non ancora
    ''' ricevuti dal server (NEW o SPE).
    ''' </summary>
    Public Shared Sub RichiediSalvaMovimentiPromoFidelityNonInviateNelWeb(ByRef lstOfThread As List(Of Threading.Thread))
        ' Only clients send movements. The server never starts this thread.
        If CFGManager.Modalita.ToUpper <> "CLIENT" Then Exit Sub
        ' Reads every pending movement of the local shop now, on the calling thread. The thread
        ' works on this snapshot.
        Dim movimenti As List(Of MovimentoFidelity) = LeggiMovimenti("M.IDNegozio = @IDNegozio", Valori("@IDNegozio", CFGManager.IDNegozio), True)
        ' With nothing pending no thread is created, and the caller's list is left unchanged.
        If movimenti.Count = 0 Then Exit Sub
        Dim t As New Threading.Thread(Sub()
                                          ' Movements are sent one at a time, in the order read,
                                          ' which is most recent first.
                                          For Each m As MovimentoFidelity In movimenti
                                              m.SalvaMovimentiFidelityNelWeb()
                                          Next
                                      End Sub)
        t.IsBackground = True
        ' The thread is added to the caller's list before it starts, so the caller can wait for
        ' it.
        If lstOfThread IsNot Nothing Then lstOfThread.Add(t)
        t.Start()
    End Sub

#End Region

#Region "Internal Class"

    Partial Public Class Fidelity
        ''' <summary>
        ''' All card data is held in private fields. Apart from IDCliente, the properties only
        ''' expose them read-only.
        ''' </summary>
        Private mCodice As String
        Public ReadOnly Property Codice() As String
            Get
                Return mCodice
            End Get
        End Property

        Private mCircuito As String
        Public ReadOnly Property Circuito() As String
            Get
                Return mCircuito
            End Get
        End Property

        Private mStato As statoFidelity
        Public ReadOnly Property Stato() As statoFidelity
            Get
                Return mStato
            End Get
        End Property

        ''' <summary>
        ''' Requires the ABILITATA state and either no expiry or an expiry on or after today's date
        ''' with the time ignored. A card therefore stays valid through its whole last day. OrElse
        ''' keeps Value from being read when there is no date.
        ''' </summary>
        Public ReadOnly Property Abilitata() As Boolean
            Get
                Return (mStato = statoFidelity.ABILITATA And (Not mFineValidita.HasValue OrElse mFineValidita.Value >= Now.Date))
            End Get

        End Property

        ''' <summary>
        ''' IDCliente is the only property with a setter, so a customer can be linked or unlinked
        ''' after the card is built.
        ''' </summary>
        Private mIDCliente As Nullable(Of Long)
        Public Property IDCliente() As Nullable(Of Long)
            Get
                Return mIDCliente
            End Get
            Set(ByVal value As Nullable(Of Long))
                mIDCliente = value
            End Set
        End Property

        Private mRagioneSociale As String
        Public ReadOnly Property RagioneSociale() As String
            Get
                Return mRagioneSociale
            End Get
        End Property

        Private mIndirizzo As String
        Public ReadOnly Property Indirizzo() As String
            Get
                Return mIndirizzo
            End Get
        End Property

        Private mCitta As String
        Public ReadOnly Property Citta() As String
            Get
                Return mCitta
            End Get
        End Property

        Private mProvincia As String
        Public ReadOnly Property Provincia() As String
            Get
                Return mProvincia
            End Get
        End Property

        Private mCAP As String
        Public ReadOnly Property CAP() As String
            Get
                Return mCAP
            End Get
        End Property

        Private mPaese As String
        Public ReadOnly Property Paese() As String
            Get
                Return mPaese
            End Get
        End Property

        Private mTelefono As String
        Public ReadOnly Property Telefono() As String
            Get
                Return mTelefono
            End Get
        End Property

        Private mCellulare As String
        Public ReadOnly Property Cellulare() As String
            Get
                Return mCellulare
            End Get
        End Property

        Private mEMail As String
        Public ReadOnly Property EMail() As String
            Get
                Return mEMail
            End Get
        End Property

        Private mSesso As String
        Public ReadOnly Property Sesso() As String
            Get
                Return mSesso
            End Get
        End Property

        Private mNascita As Nullable(Of Date)
        Public ReadOnly Property Nascita() As Nullable(Of Date)
            Get
                Return mNascita
            End Get
        End Property


        Private mNote As String
        Public ReadOnly Property Note() As String
            Get
                Return mNote
            End Get
        End Property

        Private mFineValidita As Nullable(Of Date)
        Public ReadOnly Property FineValidita() As Nullable(Of Date)
            Get
                Return mFineValidita
            End Get
        End Property

        Private mDataIns As Nullable(Of Date)
        Public ReadOnly Property DataIns() As Nullable(Of Date)
            Get
                Return mDataIns
            End Get
        End Property

        Private mSyncCS As String
        Public ReadOnly Property SyncCS() As String
            Get
                Return mSyncCS
            End Get
        End Property

        ''' <summary>
        ''' Promozioni hands out the list instance itself, so a caller that changes it changes the
        ''' card's own list.
        ''' </summary>
        Private mPromo As List(Of PromoFidelity)
        Public ReadOnly Property Promozioni() As List(Of PromoFidelity)
            Get
                Return mPromo
            End Get
        End Property

    End Class

#End Region

End Class
End Namespace
