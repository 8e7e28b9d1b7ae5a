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
        Try
            'prima di utilizzare il Buono verifico che esista
            If Not esisteBuonoSconto(buono.Codice, buono.Circuito) Then
                'Emetto il buono
                emettiBuonoSconto(buono.Codice, buono.Circuito, IDNegozio, buono.ScontoPercentuale, buono.ScontoAValore, buono.Note, buono.codiceFidelity, buono.IDPromo)
            End If

            ' The connection is opened inside the scope so that the update runs under the ambient
            ' transaction set up with SQLDatabase.objTO.
            Using ts As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                Using conn As DbConnection = SQLDatabase.getNewOpenConnection

                    Dim cmd As DbCommand
                    Try
                        cmd = MyCastDB.NuovoCommand("UPDATE [dbo].[BuonoSconto] " & _
                                                    "SET [UtilizzatoIl]=@UtilizzatoIl, [UtilizzatoA]=@UtilizzatoA, [SyncCS]=@SyncCS, [UserMod]=@UserMod, [DataMod]=@DataMod " & _
                                                    " WHERE [CodiceBuono] =@CodiceBuono AND [CodiceCircuito]=@CodiceCircuito")

                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@UtilizzatoIl", MyCastDB.tipiDati.Data, 50))
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@UtilizzatoA", MyCastDB.tipiDati.Testo, 50))
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@SyncCS", MyCastDB.tipiDati.Testo, 10))
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@UserMod", MyCastDB.tipiDati.Testo, 50))
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@DataMod", MyCastDB.tipiDati.Data, 50))

                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@CodiceBuono", MyCastDB.tipiDati.Testo, 50))
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@CodiceCircuito", MyCastDB.tipiDati.Testo, 10))

                        cmd.Parameters("@UtilizzatoIl").Value = Now
                        cmd.Parameters("@UtilizzatoA").Value = IDNegozio
                        ' Rows written in server mode are marked "SERVER", all others "NEW".
                        ' ToUpper makes the mode check case-insensitive.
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
                            ' This runs inside the scope before Complete, so an exception here
                            ' leaves the scope uncompleted and the voucher update above is rolled
                            ' back with it.
                            creaMovimentoFidelity(tipoMovimentoPromo.UTILIZZO_BUONO, buono.codiceFidelity, buono.Circuito, IDNegozio, Note, buono.IDPromo, 0, IDScontrinoTclient, buono.Codice)
                        End If

                    Catch ex As Exception
                        Throw ex
                    Finally
                    End Try

                End Using

                ' Complete is reached only when the update and the card movement both succeeded.
                ' Leaving the Using without it rolls the work back.
                ts.Complete()
            End Using

        Catch ex As Exception
            MyLog.SystemError("PromozioniManager", "Eccezione nella Creazione del Buono Sconto codice " & buono.Codice & " - circuito " & buono.Circuito, ex)
            ' Callers receive a new Exception that wraps the original. The message repeats the
            ' inner message after the prefix.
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

            ' Cancelling a voucher that does not exist does nothing and raises no error.
            If esisteBuonoSconto(codicebuono, circuito) Then

                Using ts As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                    Using conn As DbConnection = SQLDatabase.getNewOpenConnection

                        Dim cmd As DbCommand
                        Try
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
                                ' The movement is recorded against the current shop from
                                ' CFGManager, with 0 points and no receipt.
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
            MyLog.SystemError("PromozioniManager", "Eccezione nella Creazione del Buono Sconto codice " & codicebuono & " - circuito " & circuito, ex)
            ' Unlike registraUtilizzoBuonoSconto, this message does not append the inner message,
            ' so read InnerException for the cause.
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

        Dim listaFidelity As New List(Of Fidelity)()
        Dim cmd As DbCommand
        If attive Then
            ' Active means a PromozioneFidelity link for this promo with Stato 1. Only enabled
            ' cards (null Stato counts as 1) that have no end date, or have not yet expired, are
            ' returned. Customer id and name prefer the Cliente row, while address and contact
            ' fields prefer the card's own values.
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
            ' Here the promo filter sits in the ON clause, so cards with no link to this promo
            ' survive the left join with a null IDPromo. The WHERE then keeps those cards plus
            ' cards whose link to this promo has Stato 0. The card's own Stato and expiry filters
            ' still apply, so "attive" only decides the promo link, never the card state.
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

        ' The same parameter fills both @IDPromo placeholders of the non-active query.
        cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDPromo", MyCastDB.tipiDati.Intero, 50))
        cmd.Parameters("@IDPromo").Value = IDPromo

        Try
            Using cn As DbConnection = SQLDatabase.getNewOpenConnection
                Dim dr As DbDataReader = Nothing

                Try
                    cmd.Connection = cn
                    dr = cmd.ExecuteReader

                    While dr.Read
                        ' Stato is never DBNull here because the query wraps it in ISNULL(...,1),
                        ' so CInt is safe. CodiceCard and CodiceCircuito are join keys and are
                        ' read with CStr.
                        listaFidelity.Add(New Fidelity(CStr(dr.Item("CodiceCard")), CStr(dr.Item("CodiceCircuito")), CInt(dr.Item("Stato")), Functions.DBNull2NullLong(dr.Item("IDCliente")), _
                                                        Functions.DBNull2STR(dr.Item("RagioneSociale")), Functions.DBNull2STR(dr.Item("Indirizzo")), _
                                                        Functions.DBNull2STR(dr.Item("Citta")), Functions.DBNull2STR(dr.Item("Provincia")), Functions.DBNull2STR(dr.Item("CAP")), _
                                                        Functions.DBNull2STR(dr.Item("Paese")), Functions.DBNull2STR(dr.Item("Telefono")), Functions.DBNull2STR(dr.Item("Cellulare")), _
                                                        Functions.DBNull2STR(dr.Item("EMail")), Functions.DBNull2NullDate(dr.Item("DataNascita")), Functions.DBNull2STR(dr.Item("Sesso")), _
                                                        Functions.DBNull2STR(dr.Item("Note")), Functions.DBNull2NullDate(dr.Item("FineValidita")), Functions.DBNull2STR(dr.Item("SyncCS")), True))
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
            listaFidelity = Nothing
            MyLog.SystemError("PromozioniManager", "Eccezione nella lettura delle Fidelity Card", ex)
            ' The caller gets no partial list, only the wrapped exception. The original is kept as
            ' InnerException.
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

        Dim listaPromo As New List(Of Promozione)()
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
                        ' Every numeric and flag column, and Descrizione, must be non-null: CStr,
                        ' CDec and CType throw on DBNull. Arguments follow the constructor's
                        ' order, not the SELECT order, so PuntiCumulabili comes before
                        ' ValoreScontoMax.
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
            listaPromo = Nothing
            MyLog.SystemError("PromozioniManager", "Eccezione nella lettura delle promozioni", ex)
            Throw New Exception("Eccezione nella lettura delle promozioni : " & ex.Message, ex)
        End Try

        Return listaPromo
    End Function

#End Region


#Region "Annullo Promozioni Scontrino"

    ''' <summary>
    ''' Gives back the loyalty points linked to a receipt's promotion movements. All reversals share
    ''' one transaction, so either all of them are kept or none.
    ''' </summary>
    Public Shared Sub AnnullaPromozioniScontrino(ByRef sc As ScontrinoManager.Scontrino)

        Using ts As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
            Using conn As DbConnection = SQLDatabase.getNewOpenConnection

                Try

                    'stornare eventuale sconto e buono legato ad uno sconto
                    Dim movimenti As List(Of MovimentoFidelity) = elencaMovimentiPromoFidelity(sc, False)

                    Dim _idPromo As Long
                    For Each m As MovimentoFidelity In movimenti
                        ' Tipo must be a name or numeric value of tipoMovimentoPromo. Otherwise
                        ' Enum.Parse throws, the scope is never completed and no reversal of this
                        ' receipt is kept.
                        Dim x As tipoMovimentoPromo = [Enum].Parse(GetType(tipoMovimentoPromo), m.Tipo)
                        ' A movement without a promotion is reversed with IDPromo 0.
                        _idPromo = If(m.IDPromo.HasValue, m.IDPromo.Value, 0)


                        'Annullo solo i punti riscattati e lo sconto che non sia un buono, poichè i buoni non essendo stati usati saranno rimessi sul bancone
                        Select Case x

                            Case tipoMovimentoPromo.SCARICO_PUNTI_x_ACQUISTO
                                ' se avevo scaricato i punti x un acquisto con promo a punti li riassegno
                                accreditaPunti(m.CodiceCard, m.Circuito, _idPromo, tipoMovimentoPromo.SCARICO_PUNTI_x_ANNULLO_ACQUISTO, _
                                               m.Punti, Nothing, m.IDNegozio, m.IDScontrinoTClient, Nothing, m.Buono, 0)

                            Case tipoMovimentoPromo.CARICO_PUNTI_x_SCONTO_SU_ACQUISTO
                                ' se avevo scaricato i punti x un acquisto con promo a punti li riassegno
                                accreditaPunti(m.CodiceCard, m.Circuito, _idPromo, tipoMovimentoPromo.CARICO_PUNTI_x_ANNULLO_SCONTO_SU_ACQUISTO, _
                                               m.Punti, Nothing, m.IDNegozio, m.IDScontrinoTClient, Nothing, m.Buono, 0)

                            ' Only this reversal carries the movement's Valore. The two points
                            ' reversals above pass 0.
                            Case tipoMovimentoPromo.SCONTO_SU_ACQUISTO
                                ' se avevo un sconto di prodotto con punti/o buoni/o sconti fissi riassegno i punti
                                accreditaPunti(m.CodiceCard, m.Circuito, _idPromo, tipoMovimentoPromo.ANNULLO_SCONTO_x_ACQUISTO, _
                                               m.Punti, Nothing, m.IDNegozio, m.IDScontrinoTClient, Nothing, m.Buono, m.Valore)

                        End Select

                    Next

                Catch ex As Exception
                    Throw ex
                End Try

            End Using

            ' Reached only if every movement was reversed without an exception.
            ts.Complete()
        End Using

    End Sub

#End Region


#Region "Import Fidelity"

    Public Sub ImportaFidelity(DT As DataTable)

        Try

            Dim kFM As Integer
            Dim miaLista As New List(Of Fidelity)
            Dim CodiceCard As String
            Dim CodiceCircuito As String
            Dim Stato As statoFidelity
            For Each dRow As DataRow In DT.Rows
                ' CodiceCard and CodiceCircuito are required. CStr throws on DBNull, and every
                ' column read below must exist in the table or the row lookup throws.
                CodiceCard = CStr(dRow("CodiceCard"))
                CodiceCircuito = CStr(dRow("CodiceCircuito"))
                ' Stato must be numeric and not DBNull, or CInt throws. A number that is not a
                ' statoFidelity member is imported as DISABILITATA. Example: Stato 7 with no
                ' matching member gives DISABILITATA.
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
                kFM = kFM + 1

            Next

            ' The rows are written only after every row has been read. A bad value therefore stops
            ' the import before any save. Saves here run one card at a time with no surrounding
            ' scope, so a failure part way leaves the earlier cards saved.
            For Each e As Fidelity In miaLista
                ImportaFidelity(e)
            Next

        Catch ex As Exception
            ' Any failure in reading or saving is rethrown wrapped, and the original is kept as
            ' InnerException.
            Throw New Exception("Errore durante l'importazione delle Fidelity: ", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Upsert keyed on card code and circuit: an existing card is updated, otherwise it is created.
    ''' Both calls tag the row with "RIC".
    ''' </summary>
    Public Sub ImportaFidelity(miaFidelity As Fidelity)

        If esisteFidelity(miaFidelity.Codice, miaFidelity.Circuito) Then
            aggiornaFidelity(miaFidelity.Codice, miaFidelity.Circuito, miaFidelity.Stato, miaFidelity.IDCliente, miaFidelity.RagioneSociale, miaFidelity.Indirizzo, miaFidelity.Citta, _
                                               miaFidelity.Provincia, miaFidelity.CAP, miaFidelity.Paese, miaFidelity.Telefono, miaFidelity.Cellulare, miaFidelity.EMail, miaFidelity.Nascita, _
                                               miaFidelity.Sesso, miaFidelity.Note, miaFidelity.FineValidita, "RIC")
        Else
            creaFidelity(miaFidelity.Codice, miaFidelity.Circuito, miaFidelity.Stato, miaFidelity.IDCliente, miaFidelity.RagioneSociale, miaFidelity.Indirizzo, miaFidelity.Citta, _
                                           miaFidelity.Provincia, miaFidelity.CAP, miaFidelity.Paese, miaFidelity.Telefono, miaFidelity.Cellulare, miaFidelity.EMail, miaFidelity.Nascita, _
                                           miaFidelity.Sesso, miaFidelity.Note, miaFidelity.FineValidita, "RIC", False)
        End If

    End Sub

#End Region


#Region "Internal Class"

    Partial Public Class Fidelity
        ''' <summary>
        ''' A card is identified by the pair Codice and Circuito. All lookups and updates in this
        ''' manager use both values.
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
        ''' Enabled means ABILITATA and either no end date or an end date not before today.
        ''' Comparing with Now.Date keeps a card that ends today enabled for the whole day.
        ''' </summary>
        Public ReadOnly Property Abilitata() As Boolean
            Get
                Return (mStato = statoFidelity.ABILITATA And (Not mFineValidita.HasValue OrElse mFineValidita.Value >= Now.Date))
            End Get

        End Property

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
