' Turns a loyalty-card promotion on, off or back to zero for one card and circuit. It does this by
' writing the PromozioneFidelity row and recording matching movements through
' creaMovimentoFidelity. Each operation runs its SQL command on a new connection opened inside a
' TransactionScope, and calls Complete only after the command and its movements have run, so an
' exception leaves the scope uncommitted. Activation updates an existing row or inserts a new one;
' deactivation sets the state and zeroes the balances; zeroing clears the balances but keeps the
' state. Failures inside the main Try are logged and rethrown wrapped, with the promotion, card
' and circuit in the message.
Imports DorvoRio.fendalia.common

Namespace Manager
Partial Public Class PromozioniManager

#Region "Azioni"


    ''' <summary>
    ''' Activates promotion IDPromo for card codice on circuit circuito, creating the row if none
    ''' exists. Nothing is returned to the caller.
    ''' </summary>
    Public Shared Sub attivaPromoFidelity(ByVal IDPromo As Long, ByVal codice As String, ByVal circuito As String)
        Dim myPromo As Promozione = getPromozione(IDPromo)
        ' getPromozione supplies the description for the movement text. When it returns Nothing
        ' the whole method is skipped silently, with no log and no exception.
        If myPromo IsNot Nothing Then
            ' Example: a promotion described as Natale gives the text "Attivazione promozione
            ' Natale".
            Dim desMovimento As String = "Attivazione promozione " & myPromo.Descrizione
            Try
                ' The existence check runs before the transaction scope is opened. It decides
                ' between an UPDATE of the existing row and an INSERT of a new one.
                If esistePromozioneFidelity(codice, circuito, IDPromo) Then
                    ' Required joins an ambient transaction if the caller already has one;
                    ' otherwise it starts a new one with the options in SQLDatabase.objTO. The
                    ' connection is opened inside the scope so its work belongs to that
                    ' transaction.
                    Using ts1 As New Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, SQLDatabase.objTO)
                        Using cn As System.Data.Common.DbConnection = SQLDatabase.getNewOpenConnection
                            Try
                                Dim myCMD As System.Data.Common.DbCommand

                                ' Reactivation resets Punti and Valore to 0. The Stato <> @Stato
                                ' filter makes the update match nothing when the row is already
                                ' active, so an active promotion keeps its balance.
                                myCMD = MyCastDB.NuovoCommand("UPDATE [PromozioneFidelity] SET [Stato]=@Stato,[Punti]=0,[Valore]=0,[UserMod]=@UserMod,[DataMod]=@DataMod " & _
                                                           " WHERE IDPromo=@IDPromo AND CodiceCard=@CodiceCard AND CodiceCircuito=@CodiceCircuito AND Stato <> @Stato ")

                                ' The third argument to NuovoParametro is the parameter size: 10
                                ' for the circuit code and 50 for the others, here and in every
                                ' command below.
                                myCMD.Parameters.Add(MyCastDB.NuovoParametro("@Stato", MyCastDB.tipiDati.Intero, 50))
                                myCMD.Parameters.Add(MyCastDB.NuovoParametro("@UserMod", MyCastDB.tipiDati.Testo, 50))
                                myCMD.Parameters.Add(MyCastDB.NuovoParametro("@DataMod", MyCastDB.tipiDati.Data, 50))
                                myCMD.Parameters.Add(MyCastDB.NuovoParametro("@IDPromo", MyCastDB.tipiDati.Intero, 50))
                                myCMD.Parameters.Add(MyCastDB.NuovoParametro("@CodiceCard", MyCastDB.tipiDati.Testo, 50))
                                myCMD.Parameters.Add(MyCastDB.NuovoParametro("@CodiceCircuito", MyCastDB.tipiDati.Testo, 10))

                                ' The same @Stato value both sets the new state and, in the WHERE
                                ' clause, excludes rows already in that state.
                                myCMD.Parameters("@Stato").Value = PromozioniManager.statoPromo.ATTIVA
                                myCMD.Parameters("@UserMod").Value = CurrentUser.GetInstance().Nome
                                myCMD.Parameters("@DataMod").Value = Now
                                myCMD.Parameters("@IDPromo").Value = IDPromo
                                myCMD.Parameters("@CodiceCard").Value = codice
                                myCMD.Parameters("@CodiceCircuito").Value = circuito

                                myCMD.Connection = cn

                                ' A movement is recorded only when a row actually changed, so
                                ' re-activating an already active promotion adds nothing to the
                                ' movement history.
                                If myCMD.ExecuteNonQuery > 0 Then
                                    creaMovimentoFidelity(PromozioniManager.tipoMovimentoPromo.ATTIVAZIONE_PROMO, codice, circuito, CFGManager.IDNegozio, desMovimento, IDPromo, 0D, Nothing, Nothing, Nothing, -1L, -1L, Nothing, 0D)
                                End If
                            Catch ex As Exception
                                ' Rethrown to the outer handler. Complete is then never reached,
                                ' so disposing the scope rolls the transaction back.
                                Throw ex
                            Finally
                            End Try
                        End Using
                        ' Complete only marks the scope as successful. The commit happens when the
                        ' scope is disposed, or with the outer transaction if this scope joined
                        ' one.
                        ts1.Complete()
                    End Using
                Else
                    Using ts1 As New Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, SQLDatabase.objTO)
                        Using cn As System.Data.Common.DbConnection = SQLDatabase.getNewOpenConnection
                            Try
                                Dim myCMD As System.Data.Common.DbCommand

                                ' New rows start active with zero points and value,
                                ' DataUltimoMovimento set to now, and the inserting user and time
                                ' recorded.
                                myCMD = MyCastDB.NuovoCommand("INSERT INTO [PromozioneFidelity] " & _
                                                           "([IDPromo],[CodiceCard],[CodiceCircuito],[Punti],[Valore],[Stato],[DataUltimoMovimento],[SyncCS],[UserIns],[DataIns]) VALUES" & _
                                                           "(@IDPromo,@CodiceCard,@CodiceCircuito,@Punti,@Valore,@Stato,@DataUltimoMovimento,@SyncCS,@UserIns,@DataIns)")

                                myCMD.Parameters.Add(MyCastDB.NuovoParametro("@IDPromo", MyCastDB.tipiDati.Intero, 50))
                                myCMD.Parameters.Add(MyCastDB.NuovoParametro("@CodiceCard", MyCastDB.tipiDati.Testo, 50))
                                myCMD.Parameters.Add(MyCastDB.NuovoParametro("@CodiceCircuito", MyCastDB.tipiDati.Testo, 10))
                                myCMD.Parameters.Add(MyCastDB.NuovoParametro("@Punti", MyCastDB.tipiDati.Decimale, 50))
                                myCMD.Parameters.Add(MyCastDB.NuovoParametro("@Valore", MyCastDB.tipiDati.Decimale, 50))
                                myCMD.Parameters.Add(MyCastDB.NuovoParametro("@Stato", MyCastDB.tipiDati.Intero, 50))
                                myCMD.Parameters.Add(MyCastDB.NuovoParametro("@DataUltimoMovimento", MyCastDB.tipiDati.Data, 50))
                                myCMD.Parameters.Add(MyCastDB.NuovoParametro("@SyncCS", MyCastDB.tipiDati.Testo, 10))
                                myCMD.Parameters.Add(MyCastDB.NuovoParametro("@UserIns", MyCastDB.tipiDati.Testo, 50))
                                myCMD.Parameters.Add(MyCastDB.NuovoParametro("@DataIns", MyCastDB.tipiDati.Data, 50))

                                myCMD.Parameters("@IDPromo").Value = IDPromo
                                myCMD.Parameters("@CodiceCard").Value = codice
                                myCMD.Parameters("@CodiceCircuito").Value = circuito
                                myCMD.Parameters("@Punti").Value = 0
                                myCMD.Parameters("@Valore").Value = 0
                                myCMD.Parameters("@Stato").Value = PromozioniManager.statoPromo.ATTIVA
                                myCMD.Parameters("@DataUltimoMovimento").Value = Now
                                ' SyncCS is "SERVER" when the configured mode equals SERVER in any
                                ' letter case, and "NEW" otherwise. For example, Modalita "server"
                                ' gives "SERVER", while "Client" gives "NEW".
                                myCMD.Parameters("@SyncCS").Value = If(CFGManager.Modalita.ToUpper = "SERVER", "SERVER", "NEW")
                                myCMD.Parameters("@UserIns").Value = CurrentUser.GetInstance().Nome
                                myCMD.Parameters("@DataIns").Value = Now
                                myCMD.Connection = cn
                                ' A successful insert affects one row, so the activation movement
                                ' follows each successful insert.
                                If myCMD.ExecuteNonQuery > 0 Then
                                    creaMovimentoFidelity(PromozioniManager.tipoMovimentoPromo.ATTIVAZIONE_PROMO, codice, circuito, CFGManager.IDNegozio, desMovimento, IDPromo, 0D, Nothing, Nothing, Nothing, -1L, -1L, Nothing, 0D)
                                End If
                            Catch ex As Exception
                                Throw ex
                            Finally
                            End Try
                        End Using
                        ts1.Complete()
                    End Using
                End If
            Catch ex As Exception
                ' Any failure in either branch, including the existence check, is logged with the
                ' promotion, card and circuit. It is then wrapped in a new exception whose message
                ' appends the original message and whose InnerException keeps the original.
                MyLog.SystemError("PromozioniManager", "Eccezione nell'abilitazione della promo " & IDPromo & " per la Card " & codice & " - Circuito " & circuito, ex)
                Throw New Exception("Eccezione nell'abilitazione della promo " & IDPromo & " per la Card " & codice & " - Circuito " & circuito & ": " & ex.Message, ex)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Deactivates the promotion for the card and circuit, zeroing its points and value and writing
    ''' a zeroing movement and a deactivation movement. Like activation, it does nothing when
    ''' IDPromo does not resolve to a promotion.
    ''' </summary>
    Public Shared Sub disattivaPromoFidelity(ByVal IDPromo As Long, ByVal codice As String, ByVal circuito As String, Optional ByVal causale As String = Nothing)
        Dim myPromo As Promozione = getPromozione(IDPromo)
        If myPromo IsNot Nothing Then
            Dim desMovimento As String = "Disattivazione promozione " & myPromo.Descrizione
            ' A null, empty or whitespace-only causale is ignored; otherwise it is appended. For
            ' example, description Natale with causale scadenza gives "Disattivazione promozione
            ' Natale per scadenza".
            If causale IsNot Nothing AndAlso causale.Trim <> String.Empty Then desMovimento &= " per " & causale
            Try
                Using ts1 As New Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, SQLDatabase.objTO)
                    Using cn As System.Data.Common.DbConnection = SQLDatabase.getNewOpenConnection
                        Try
                            ' Both balances are read inside the scope before the update sets them
                            ' to 0, then negated: a balance of 120 points yields -120.
                            Dim myPuntiPromo As Decimal = -1 * getPuntiPromoFidelity(IDPromo, codice, circuito)
                            Dim myValorePromo As Decimal = -1 * getValorePromoFidelity(IDPromo, codice, circuito)

                            Dim myCMD As System.Data.Common.DbCommand

                            ' Unlike activation, the WHERE clause has no state filter. The update
                            ' and both movements therefore run even if the promotion is already
                            ' disabled, and DataUltimoMovimento is refreshed each time.
                            myCMD = MyCastDB.NuovoCommand("UPDATE [PromozioneFidelity] SET [Stato]=@Stato,[Punti]=0,[Valore]=0,[DataUltimoMovimento]=@DataUltimoMovimento,[UserMod]=@UserMod,[DataMod]=@DataMod " & _
                                                       " WHERE IDPromo=@IDPromo AND CodiceCard=@CodiceCard AND CodiceCircuito=@CodiceCircuito")

                            myCMD.Parameters.Add(MyCastDB.NuovoParametro("@Stato", MyCastDB.tipiDati.Intero, 50))
                            myCMD.Parameters.Add(MyCastDB.NuovoParametro("@DataUltimoMovimento", MyCastDB.tipiDati.Data, 50))
                            myCMD.Parameters.Add(MyCastDB.NuovoParametro("@UserMod", MyCastDB.tipiDati.Testo, 50))
                            myCMD.Parameters.Add(MyCastDB.NuovoParametro("@DataMod", MyCastDB.tipiDati.Data, 50))
                            myCMD.Parameters.Add(MyCastDB.NuovoParametro("@IDPromo", MyCastDB.tipiDati.Intero, 50))
                            myCMD.Parameters.Add(MyCastDB.NuovoParametro("@CodiceCard", MyCastDB.tipiDati.Testo, 50))
                            myCMD.Parameters.Add(MyCastDB.NuovoParametro("@CodiceCircuito", MyCastDB.tipiDati.Testo, 10))

                            myCMD.Parameters("@Stato").Value = PromozioniManager.statoPromo.DISATTIVA
                            myCMD.Parameters("@DataUltimoMovimento").Value = Now
                            myCMD.Parameters("@UserMod").Value = CurrentUser.GetInstance().Nome
                            myCMD.Parameters("@DataMod").Value = Now
                            myCMD.Parameters("@IDPromo").Value = IDPromo
                            myCMD.Parameters("@CodiceCard").Value = codice
                            myCMD.Parameters("@CodiceCircuito").Value = circuito

                            myCMD.Connection = cn

                            ' The zeroing movement is written before the update, which zeroes the
                            ' balance it reads, and the deactivation movement after it; all are
                            ' written before Complete, so they commit or roll back together.
                            creaMovimentoFidelity(PromozioniManager.tipoMovimentoPromo.AZZERAMENTO_PUNTI_PROMO, codice, circuito, CFGManager.IDNegozio, "Azzeramento punti residui per disattivazione promozione.", IDPromo, 0D, Nothing, Nothing, Nothing, -1L, -1L, Nothing, 0D)
                            ' The affected-row count is not checked, so zero matching rows raise
                            ' no error and the deactivation movement is still requested.
                            myCMD.ExecuteNonQuery()

                            ' This movement uses desMovimento, so it carries the optional causale.
                            creaMovimentoFidelity(PromozioniManager.tipoMovimentoPromo.DISATTIVAZIONE_PROMO, codice, circuito, CFGManager.IDNegozio, desMovimento, IDPromo, 0D, Nothing, Nothing, Nothing, -1L, -1L, Nothing, 0D)
                        Catch ex As Exception
                            Throw ex
                        Finally
                        End Try
                    End Using
                    ts1.Complete()
                End Using
            Catch ex As Exception
                ' Failures are logged and wrapped in the same way and with the same message text
                ' as in activation.
                MyLog.SystemError("PromozioniManager", "Eccezione nell'abilitazione della promo " & IDPromo & " per la Card " & codice & " - Circuito " & circuito, ex)
                Throw New Exception("Eccezione nell'abilitazione della promo " & IDPromo & " per la Card " & codice & " - Circuito " & circuito & ": " & ex.Message, ex)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Zeroes the balances of one card's promotion without changing its state or
    ''' DataUltimoMovimento. It is an instance method, unlike the two Shared methods above, so
    ''' callers need a PromozioniManager instance. It does not look up the promotion first, so any
    ''' IDPromo reaches the movement and the update.
    ''' </summary>
    Public Sub azzeraPromoFidelity(ByVal IDPromo As Long, ByVal codice As String, ByVal circuito As String, Optional ByVal causale As String = "Azzeramento punti residui.")
        Try
            Using ts1 As New Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, SQLDatabase.objTO)
                Using cn As System.Data.Common.DbConnection = SQLDatabase.getNewOpenConnection
                    Try
                        ' The negated balances are read before the update, as in deactivation; for
                        ' example, a value of 15.50 becomes -15.50.
                        Dim myPuntiPromo As Decimal = -1 * getPuntiPromoFidelity(IDPromo, codice, circuito)
                        Dim myValorePromo As Decimal = -1 * getValorePromoFidelity(IDPromo, codice, circuito)

                        Dim myCMD As System.Data.Common.DbCommand

                        ' Stato is not touched here, so an active promotion stays active and a
                        ' disabled one stays disabled.
                        myCMD = MyCastDB.NuovoCommand("UPDATE [PromozioneFidelity] SET [Punti]=0,[Valore]=0,[UserMod]=@UserMod,[DataMod]=@DataMod " & _
                                                   " WHERE IDPromo=@IDPromo AND CodiceCard=@CodiceCard AND CodiceCircuito=@CodiceCircuito")

                        myCMD.Parameters.Add(MyCastDB.NuovoParametro("@UserMod", MyCastDB.tipiDati.Testo, 50))
                        myCMD.Parameters.Add(MyCastDB.NuovoParametro("@DataMod", MyCastDB.tipiDati.Data, 50))
                        myCMD.Parameters.Add(MyCastDB.NuovoParametro("@IDPromo", MyCastDB.tipiDati.Intero, 50))
                        myCMD.Parameters.Add(MyCastDB.NuovoParametro("@CodiceCard", MyCastDB.tipiDati.Testo, 50))
                        myCMD.Parameters.Add(MyCastDB.NuovoParametro("@CodiceCircuito", MyCastDB.tipiDati.Testo, 10))

                        myCMD.Parameters("@UserMod").Value = CurrentUser.GetInstance().Nome
                        myCMD.Parameters("@DataMod").Value = Now
                        myCMD.Parameters("@IDPromo").Value = IDPromo
                        myCMD.Parameters("@CodiceCard").Value = codice
                        myCMD.Parameters("@CodiceCircuito").Value = circuito

                        myCMD.Connection = cn

                        ' causale becomes the movement description; when omitted, the default text
                        ' is used. It is written before the update, which zeroes the balance it reads.
                        creaMovimentoFidelity(PromozioniManager.tipoMovimentoPromo.AZZERAMENTO_PUNTI_PROMO, codice, circuito, CFGManager.IDNegozio, causale, IDPromo, 0D, Nothing, Nothing, Nothing, -1L, -1L, Nothing, 0D)
                        myCMD.ExecuteNonQuery()
                    Catch ex As Exception
                        Throw ex
                    Finally
                    End Try
                End Using
                ' Reached only when both the movement and the update completed without an
                ' exception; otherwise the scope rolls back when it is disposed.
                ts1.Complete()
            End Using
        Catch ex As Exception
            ' Logs and wraps failures with the same pattern and text as the other two methods.
            MyLog.SystemError("PromozioniManager", "Eccezione nell'abilitazione della promo " & IDPromo & " per la Card " & codice & " - Circuito " & circuito, ex)
            Throw New Exception("Eccezione nell'abilitazione della promo " & IDPromo & " per la Card " & codice & " - Circuito " & circuito & ": " & ex.Message, ex)
        End Try
    End Sub

#End Region

End Class
End Namespace
