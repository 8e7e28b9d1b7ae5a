' Stores promotions and works out fidelity points and discounts from promotion settings. The
' create and update routines each run a single parameterised SQL statement inside a
' TransactionScope on a new connection. Creation first calls esistePromozione to enforce unique
' names, and can draw an ID from the shared counter. The calcola functions are pure arithmetic
' over Promozione or PromoFidelity values: the sconto functions turn points into a discount, the
' punti functions turn money into points, and calcolaPuntiAcquisitiPromoFidelity loads the
' promotion and delegates to calcolaPuntiAcquisitiPromo. Calculation errors are logged and yield
' 0, while database errors are logged and rethrown wrapped.
Imports System.Data.Common
Imports System.Transactions
Imports DorvoRio.fendalia.common

Namespace Manager
    Partial Public Class PromozioniManager

        ''' <summary>
        ''' Inserts one Promozione row. The name must not already exist, and IDPromo is taken from
        ''' the "Promozione" counter unless the caller passes a positive value.
        ''' </summary>
        Public Shared Sub creaPromozione(ByVal nome As String, _
                                         ByVal puntiRichiesti As Decimal, _
                                         ByVal puntiPerEuro As Decimal, _
                                         ByVal euroPerPunti As Decimal, _
                                         ByVal InizioValidita As Nullable(Of Date), _
                                         ByVal FineValidita As Nullable(Of Date), _
                                         Optional ByVal puntiCumulabili As Boolean = True, _
                                         Optional ByVal puntiCompleanno As Decimal = 0D, _
                                         Optional ByVal ScontoMax As Decimal = 0D, _
                                         Optional ByVal scontoPercentuale As Decimal = 0D, _
                                         Optional ByVal scontoAValore As Decimal = 0D, _
                                         Optional ByVal applicaScontoSuSingoloAcquisto As Boolean = False, _
                                         Optional ByVal acquistoMinimo As Decimal = 0D, _
                                         Optional ByVal acquistoMultiploDi As Decimal = 0D, _
                                         Optional ByVal IDPromo As Int64 = -1)
            Try
                ' The duplicate check runs on its own connection before the transaction opens. Its
                ' PromozioneEsistente_Exception is caught by the outer Catch below, so callers
                ' receive it as the InnerException of a generic Exception.
                If esistePromozione(nome) Then
                    Throw New PromozioniManager.PromozioneEsistente_Exception
                End If

                ' The default of -1, and any value of zero or below, means "allocate a new ID". A
                ' positive ID is inserted exactly as given.
                If IDPromo <= 0 Then
                    ' CInt narrows the Long returned by the counter to Integer, so a counter value
                    ' beyond the Int32 range raises an overflow that the outer Catch logs and
                    ' wraps.
                    IDPromo = CInt(fendalia.common.ContatoreManager.getInstance.getLngContatore _
                        (SQLDatabase.getDefaultOpenConnection, "Promozione"))
                End If

                ' The connection is opened inside the scope so it enlists in the ambient
                ' transaction. If the insert throws, Complete is never reached and disposing the
                ' scope rolls the insert back.
                Using Transazione As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)

                    Using dbConn As DbConnection = SQLDatabase.getNewOpenConnection
                        Try
                            ' The column list and VALUES list are matched by position, so adding a
                            ' column means editing both lists, the Parameters.Add calls and the
                            ' Value assignments together.
                            Dim insertCommand As DbCommand = MyCastDB.NuovoCommand("INSERT INTO [dbo].[Promozione]([IDPromo],[Descrizione],[InizioValidita],[FineValidita],[PuntiRichiesti],[PuntiPerEuro],[PuntiCompleanno], [EuroPerPunto],[ValoreScontoMax],[PuntiCumulabili],[PercentualeSconto],[ValoreSconto],[scontaSuSingoloAcquisto],[AcquistoMinimo],[AcquistoMultiploDi],[UserIns],[DataIns]) " & _
                                                                          " VALUES(@IDPromo, @Descrizione, @InizioValidita, @FineValidita, @PuntiRichiesti, @PuntiPerEuro, @PuntiCompleanno, @EuroPerPunto, @ValoreScontoMax, @PuntiCumulabili, @PercentualeSconto, @ValoreSconto, @ScontaSuSingoloAcquisto, @AcquistoMinimo, @AcquistoMultiploDi, @UserIns, @DataIns)")
                            insertCommand.Parameters.Add(MyCastDB.NuovoParametro("@IDPromo", MyCastDB.tipiDati.Intero, 50))
                            insertCommand.Parameters.Add(MyCastDB.NuovoParametro("@Descrizione", MyCastDB.tipiDati.Testo, 50))
                            insertCommand.Parameters.Add(MyCastDB.NuovoParametro("@InizioValidita", MyCastDB.tipiDati.Data, 50))
                            insertCommand.Parameters.Add(MyCastDB.NuovoParametro("@FineValidita", MyCastDB.tipiDati.Data, 50))
                            insertCommand.Parameters.Add(MyCastDB.NuovoParametro("@PuntiRichiesti", MyCastDB.tipiDati.Decimale, 50))
                            insertCommand.Parameters.Add(MyCastDB.NuovoParametro("@PuntiPerEuro", MyCastDB.tipiDati.Decimale, 50))
                            insertCommand.Parameters.Add(MyCastDB.NuovoParametro("@PuntiCompleanno", MyCastDB.tipiDati.Decimale, 50))
                            insertCommand.Parameters.Add(MyCastDB.NuovoParametro("@EuroPerPunto", MyCastDB.tipiDati.Decimale, 50))
                            insertCommand.Parameters.Add(MyCastDB.NuovoParametro("@ValoreScontoMax", MyCastDB.tipiDati.Decimale, 50))
                            insertCommand.Parameters.Add(MyCastDB.NuovoParametro("@PuntiCumulabili", MyCastDB.tipiDati.Intero, 50))
                            insertCommand.Parameters.Add(MyCastDB.NuovoParametro("@PercentualeSconto", MyCastDB.tipiDati.Decimale, 50))
                            insertCommand.Parameters.Add(MyCastDB.NuovoParametro("@ValoreSconto", MyCastDB.tipiDati.Decimale, 50))
                            insertCommand.Parameters.Add(MyCastDB.NuovoParametro("@ScontaSuSingoloAcquisto", MyCastDB.tipiDati.Intero, 50))
                            insertCommand.Parameters.Add(MyCastDB.NuovoParametro("@AcquistoMinimo", MyCastDB.tipiDati.Decimale, 50))
                            insertCommand.Parameters.Add(MyCastDB.NuovoParametro("@AcquistoMultiploDi", MyCastDB.tipiDati.Decimale, 50))
                            insertCommand.Parameters.Add(MyCastDB.NuovoParametro("@UserIns", MyCastDB.tipiDati.Testo, 50))
                            insertCommand.Parameters.Add(MyCastDB.NuovoParametro("@DataIns", MyCastDB.tipiDati.Data, 50))

                            insertCommand.Parameters("@IDPromo").Value = IDPromo
                            insertCommand.Parameters("@Descrizione").Value = nome
                            insertCommand.Parameters("@InizioValidita").Value = Functions.NullDate2DBNull(InizioValidita)
                            insertCommand.Parameters("@FineValidita").Value = Functions.NullDate2DBNull(FineValidita)
                            insertCommand.Parameters("@PuntiRichiesti").Value = puntiRichiesti
                            insertCommand.Parameters("@PuntiPerEuro").Value = puntiPerEuro
                            insertCommand.Parameters("@PuntiCompleanno").Value = puntiCompleanno
                            insertCommand.Parameters("@EuroPerPunto").Value = euroPerPunti
                            insertCommand.Parameters("@ValoreScontoMax").Value = ScontoMax
                            ' In VB, CInt(True) is -1 and CInt(False) is 0, so the flag columns
                            ' receive -1 or 0, not 1 or 0.
                            insertCommand.Parameters("@PuntiCumulabili").Value = CInt(puntiCumulabili)
                            insertCommand.Parameters("@PercentualeSconto").Value = scontoPercentuale
                            insertCommand.Parameters("@ValoreSconto").Value = scontoAValore
                            insertCommand.Parameters("@ScontaSuSingoloAcquisto").Value = CInt(applicaScontoSuSingoloAcquisto)
                            insertCommand.Parameters("@AcquistoMinimo").Value = acquistoMinimo
                            insertCommand.Parameters("@AcquistoMultiploDi").Value = acquistoMultiploDi
                            ' The audit fields record the current user's Nome and the local clock
                            ' time at the moment of insertion.
                            insertCommand.Parameters("@UserIns").Value = CurrentUser.GetInstance.Nome
                            insertCommand.Parameters("@DataIns").Value = Now

                            insertCommand.Connection = dbConn
                            insertCommand.ExecuteNonQuery()

                        Catch ex As Exception
                            Throw ex
                        Finally
                        End Try
                    End Using
                    ' Complete is called only after the connection's Using block has closed, which
                    ' means only after ExecuteNonQuery succeeded.
                    Transazione.Complete()
                End Using
            Catch ex As Exception
                ' Every failure is logged with the promotion name, including the duplicate-name
                ' case and a failure inside esistePromozione, which arrives here already wrapped
                ' once.
                MyLog.SystemError("PromozioniManager", "Eccezione nella Creazione della nuova Promozione " & nome, ex)
                Throw New Exception("Eccezione nella Creazione della nuova Promozione", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Overwrites every editable column of the row whose IDPromo matches, and stamps UserMod
        ''' and DataMod. Unlike creaPromozione, it does not check the name for duplicates.
        ''' </summary>
        Public Shared Sub aggiornaPromozione(ByVal IDPromo As Int64, _
                                             ByVal nome As String, _
                                             ByVal puntiRichiesti As Decimal, _
                                             ByVal puntiPerEuro As Decimal, _
                                             ByVal euroPerPunti As Decimal, _
                                             ByVal InizioValidita As Nullable(Of Date), _
                                             ByVal FineValidita As Nullable(Of Date), _
                                             Optional ByVal puntiCumulabili As Boolean = True, _
                                             Optional ByVal puntiCompleanno As Decimal = 0D, _
                                             Optional ByVal ScontoMax As Decimal = 0D, _
                                             Optional ByVal scontoPercentuale As Decimal = 0D, _
                                             Optional ByVal scontoAValore As Decimal = 0D, _
                                             Optional ByVal applicaScontoSuSingoloAcquisto As Boolean = False, _
                                             Optional ByVal acquistoMinimo As Decimal = 0D, _
                                             Optional ByVal acquistoMultiploDi As Decimal = 0D)
            Try
                ' This is the same transaction pattern as creation: the connection enlists in the
                ' scope, and leaving without Complete rolls the update back.
                Using Transazione As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)

                    Using dbConn As DbConnection = SQLDatabase.getNewOpenConnection
                        Try
                            ' The WHERE clause filters on IDPromo alone. An ID that matches no row
                            ' updates nothing and raises no error, because the row count returned
                            ' by ExecuteNonQuery is not read.
                            Dim updateCommand As DbCommand = MyCastDB.NuovoCommand("UPDATE [dbo].[Promozione] SET [Descrizione]=@Descrizione,[InizioValidita]=@InizioValidita,[FineValidita]=@FineValidita,[PuntiRichiesti]=@PuntiRichiesti,[PuntiPerEuro]=@PuntiPerEuro,[PuntiCompleanno]=@PuntiCompleanno, [EuroPerPunto]=@EuroPerPunto," & _
                                                                        "[ValoreScontoMax]=@ValoreScontoMax,[PuntiCumulabili]=@PuntiCumulabili,[PercentualeSconto]=@PercentualeSconto,[ValoreSconto]=@ValoreSconto,[scontaSuSingoloAcquisto]=@ScontaSuSingoloAcquisto,[AcquistoMinimo]=@AcquistoMinimo,[AcquistoMultiploDi]=@AcquistoMultiploDi,[UserMod]=@UserMod,[DataMod]=@DataMod WHERE IDPromo=@IDPromo")
                            updateCommand.Parameters.Add(MyCastDB.NuovoParametro("@Descrizione", MyCastDB.tipiDati.Testo, 50))
                            updateCommand.Parameters.Add(MyCastDB.NuovoParametro("@InizioValidita", MyCastDB.tipiDati.Data, 50))
                            updateCommand.Parameters.Add(MyCastDB.NuovoParametro("@FineValidita", MyCastDB.tipiDati.Data, 50))
                            updateCommand.Parameters.Add(MyCastDB.NuovoParametro("@PuntiRichiesti", MyCastDB.tipiDati.Decimale, 50))
                            updateCommand.Parameters.Add(MyCastDB.NuovoParametro("@PuntiPerEuro", MyCastDB.tipiDati.Decimale, 50))
                            updateCommand.Parameters.Add(MyCastDB.NuovoParametro("@PuntiCompleanno", MyCastDB.tipiDati.Decimale, 50))
                            updateCommand.Parameters.Add(MyCastDB.NuovoParametro("@EuroPerPunto", MyCastDB.tipiDati.Decimale, 50))
                            updateCommand.Parameters.Add(MyCastDB.NuovoParametro("@ValoreScontoMax", MyCastDB.tipiDati.Decimale, 50))
                            updateCommand.Parameters.Add(MyCastDB.NuovoParametro("@PuntiCumulabili", MyCastDB.tipiDati.Intero, 50))
                            updateCommand.Parameters.Add(MyCastDB.NuovoParametro("@PercentualeSconto", MyCastDB.tipiDati.Decimale, 50))
                            updateCommand.Parameters.Add(MyCastDB.NuovoParametro("@ValoreSconto", MyCastDB.tipiDati.Decimale, 50))
                            updateCommand.Parameters.Add(MyCastDB.NuovoParametro("@ScontaSuSingoloAcquisto", MyCastDB.tipiDati.Intero, 50))
                            updateCommand.Parameters.Add(MyCastDB.NuovoParametro("@AcquistoMinimo", MyCastDB.tipiDati.Decimale, 50))
                            updateCommand.Parameters.Add(MyCastDB.NuovoParametro("@AcquistoMultiploDi", MyCastDB.tipiDati.Decimale, 50))
                            updateCommand.Parameters.Add(MyCastDB.NuovoParametro("@UserMod", MyCastDB.tipiDati.Testo, 50))
                            updateCommand.Parameters.Add(MyCastDB.NuovoParametro("@DataMod", MyCastDB.tipiDati.Data, 50))
                            updateCommand.Parameters.Add(MyCastDB.NuovoParametro("@IDPromo", MyCastDB.tipiDati.Intero, 50))

                            updateCommand.Parameters("@Descrizione").Value = nome
                            updateCommand.Parameters("@InizioValidita").Value = Functions.NullDate2DBNull(InizioValidita)
                            updateCommand.Parameters("@FineValidita").Value = Functions.NullDate2DBNull(FineValidita)
                            updateCommand.Parameters("@PuntiRichiesti").Value = puntiRichiesti
                            updateCommand.Parameters("@PuntiPerEuro").Value = puntiPerEuro
                            updateCommand.Parameters("@PuntiCompleanno").Value = puntiCompleanno
                            updateCommand.Parameters("@EuroPerPunto").Value = euroPerPunti
                            updateCommand.Parameters("@ValoreScontoMax").Value = ScontoMax
                            ' The Boolean flags are stored through CInt here as well, so True is
                            ' written as -1, the same as in creaPromozione.
                            updateCommand.Parameters("@PuntiCumulabili").Value = CInt(puntiCumulabili)
                            updateCommand.Parameters("@PercentualeSconto").Value = scontoPercentuale
                            updateCommand.Parameters("@ValoreSconto").Value = scontoAValore
                            updateCommand.Parameters("@ScontaSuSingoloAcquisto").Value = CInt(applicaScontoSuSingoloAcquisto)
                            updateCommand.Parameters("@AcquistoMinimo").Value = acquistoMinimo
                            updateCommand.Parameters("@AcquistoMultiploDi").Value = acquistoMultiploDi
                            updateCommand.Parameters("@UserMod").Value = CurrentUser.GetInstance.Nome
                            updateCommand.Parameters("@DataMod").Value = Now
                            updateCommand.Parameters("@IDPromo").Value = IDPromo

                            updateCommand.Connection = dbConn
                            updateCommand.ExecuteNonQuery()

                        Catch ex As Exception
                            Throw ex
                        Finally
                        End Try
                    End Using
                    ' Complete is reached only if the UPDATE ran without an exception.
                    Transazione.Complete()
                End Using
            Catch ex As Exception
                ' The log entry and the rethrown exception both carry the ID, and the original
                ' error is kept as InnerException.
                MyLog.SystemError("PromozioniManager", "Eccezione nell'aggiornamento della Promozione " & IDPromo, ex)
                Throw New Exception("Eccezione nell'aggiornamento della Promozione " & IDPromo, ex)
            End Try
        End Sub

        ''' <summary>
        ''' Returns True when at least one Promozione row has exactly this Descrizione. The
        ''' comparison follows the column's collation in the database.
        ''' </summary>
        Public Shared Function esistePromozione(ByVal nomePromozione As String) As Boolean
            Dim res As Boolean = False
            Try
                Using dbConn As DbConnection = SQLDatabase.getNewOpenConnection
                    Dim MyCommand As DbCommand = MyCastDB.NuovoCommand("SELECT COUNT(*) FROM Promozione WHERE [Descrizione] = @Descrizione")
                    MyCommand.Parameters.Add(MyCastDB.NuovoParametro("@Descrizione", MyCastDB.tipiDati.Testo, 50))
                    MyCommand.Parameters("@Descrizione").Value = nomePromozione

                    MyCommand.Connection = dbConn

                    Try
                        ' COUNT(*) always returns one scalar row. CLng converts it, and any count
                        ' above zero means the name is taken.
                        res = (CLng(MyCommand.ExecuteScalar) > 0)
                    Catch ex As Exception
                        Throw ex
                    Finally
                    End Try

                End Using
            Catch ex As Exception
                ' The error is logged, then rethrown with the inner message appended, so callers
                ' such as creaPromozione see both the name and the cause.
                MyLog.SystemError("PromozioniManager", "Eccezione nel controllo di esistenza della Promozione " & nomePromozione, ex)
                Throw New Exception("Eccezione nel controllo di esistenza della Promozione " & nomePromozione & ": " & ex.Message, ex)
            End Try
            Return res
        End Function

        ''' <summary>
        ''' Returns the discount earned by a PromoFidelity. A negative result is a percentage, a
        ''' positive result is a money value, and 0 means no discount. PercentualeSconto and
        ''' ValoreSconto come from the linked Promozione, while the per-point values and the cap
        ''' come from promoF itself.
        ''' </summary>
        Public Shared Function calcolaScontoPromoFidelity(ByVal promoF As PromoFidelity) As Decimal
            Dim res As Decimal = 0
            Try
                ' When PuntiRichiesti is positive, it acts as a threshold: below it the result
                ' stays 0. With no threshold, the else branch further down computes a discount for
                ' any balance.
                If promoF.PuntiRichiesti > 0 Then
                    If promoF.PuntiAccumulati >= promoF.PuntiRichiesti Then
                        ' If promoF is Nothing, or getPromozione yields Nothing, a member access
                        ' throws. The Catch then logs the error and the function returns 0.
                        Dim promo As Promozione = PromozioniManager.getPromozione(promoF.IDPromo)

                        If promo.PercentualeSconto > 0 Then
                            ' The percentage is negated so that a single Decimal can report both
                            ' kinds of discount. For example, 10% is returned as -10.
                            res = -1 * promo.PercentualeSconto
                        ElseIf promo.ValoreSconto > 0 Then
                            ' ValoreSconto is returned once, whatever the balance. It is not
                            ' multiplied by the number of thresholds reached, unlike in
                            ' calcolaScontoPromo.
                            res = promo.ValoreSconto
                        Else
                            ' This fallback reads the PromoFidelity fields with EuroPerPunto first
                            ' and PuntiPerEuro only when it is zero, in the same order as
                            ' calcolaScontoPromo.
                            Dim euroPerPunti As Decimal = promoF.EuroPerPunto
                            If euroPerPunti = 0 Then euroPerPunti = promoF.PuntiPerEuro
                            ' Example: 80 accumulated points with EuroPerPunto 0.05 gives 4. With
                            ' EuroPerPunto 0 and PuntiPerEuro 0.05, the result is the same.
                            res = promoF.PuntiAccumulati * euroPerPunti

                            ' A cap of 0 means no cap. For example, a cap of 3 turns the 4 above
                            ' into 3.
                            If promoF.ValoreScontoMassimo > 0 AndAlso res > promoF.ValoreScontoMassimo Then
                                res = promoF.ValoreScontoMassimo
                            End If
                        End If

                    End If
                Else
                    ' This is the no-threshold path. It uses the same precedence as above:
                    ' percentage, then fixed value, then points times rate with the optional cap.
                    Dim promo As Promozione = PromozioniManager.getPromozione(promoF.IDPromo)

                    If promo.PercentualeSconto > 0 Then
                        res = -1 * promo.PercentualeSconto
                    ElseIf promo.ValoreSconto > 0 Then
                        res = promo.ValoreSconto
                    Else
                        Dim euroPerPunti As Decimal = promoF.EuroPerPunto
                        If euroPerPunti = 0 Then euroPerPunti = promoF.PuntiPerEuro
                        res = promoF.PuntiAccumulati * euroPerPunti

                        If promoF.ValoreScontoMassimo > 0 AndAlso res > promoF.ValoreScontoMassimo Then
                            res = promoF.ValoreScontoMassimo
                        End If
                    End If

                End If
            Catch ex As Exception
                ' Any exception is swallowed after logging, so callers cannot tell a failure apart
                ' from a real zero discount.
                MyLog.SystemError("PromozioniManager", "Errore in calcolaScontoPromoFidelity", ex)
            End Try
            Return res
        End Function

        ''' <summary>
        ''' Converts a purchase amount into whole points earned under a promotion. A Nothing
        ''' promotion, or an amount below AcquistoMinimo, earns 0.
        ''' </summary>
        Public Shared Function calcolaPuntiAcquisitiPromo(ByVal promo As Promozione, ByVal ImportoSpeso As Decimal) As Decimal
            Dim res As Decimal = 0
            Try
                If promo Is Nothing Then Return 0
                ' An AcquistoMinimo of 0 disables the minimum. Example: with a minimum of 50, a
                ' purchase of 47.80 returns 0 points.
                If promo.AcquistoMinimo > 0 AndAlso ImportoSpeso < promo.AcquistoMinimo Then
                    Return 0
                End If

                If promo.AcqistoMultiploDi > 0 Then
                    ' Fix truncates the amount down to the nearest whole multiple. Example: 47.80
                    ' with a multiple of 10 gives Fix(4.78) = 4, so the amount becomes 40, and
                    ' PuntiPerEuro 1.5 then gives Fix(60) = 60 points.
                    Dim tempAcquistoMultiplo As Decimal = Fix(ImportoSpeso / promo.AcqistoMultiploDi) * promo.AcqistoMultiploDi
                    res = Fix(tempAcquistoMultiplo * promo.PuntiPerEuro)
                Else
                    ' With no multiple set, the full amount is used: 47.80 × 1.5 = 71.7, which Fix
                    ' truncates to 71. Fix discards fractions toward zero and does not round.
                    res = Fix(ImportoSpeso * promo.PuntiPerEuro)
                End If


            Catch ex As Exception
                ' Errors are logged and the function returns whatever res held, which is 0 unless
                ' the failure came after res was assigned.
                MyLog.SystemError("PromozioniManager", "Errore in calcolaPuntiAcquisitiPromo", ex)
            End Try
            Return res
        End Function

        ''' <summary>
        ''' Works out how many points a discount already applied has consumed, so that they can be
        ''' deducted. The formula depends on which discount settings the promotion has, and a
        ''' Nothing promotion gives 0.
        ''' </summary>
        Public Shared Function calcolaPuntiStornatiPromo(ByVal promo As Promozione, _
                                                         ByVal ScontoApplicato As Decimal, _
                                                         ByVal ImportoAcquisto As Decimal, _
                                                         Optional ByVal stornaSoloPuntiSconto As Boolean = False) As Decimal
            Dim res As Decimal = 0
            Try
                If promo Is Nothing Then Return 0

                ' EuroPerPunto takes priority. Example: a discount of 3.27 at 0.05 per point gives
                ' Fix(65.4) = 65 points.
                If promo.EuroPerPunto > 0 Then
                    'METODO 'EURO PER PUNTO RISCATTO'

                    res = Fix(ScontoApplicato / promo.EuroPerPunto)
                ElseIf promo.PuntiRichiesti > 0 Then
                    'METODO 'VALORE SCONTO' o 'VALORE SCONTO %'

                    If promo.ValoreSconto > 0 Then
                        ' Points are charged in proportion to the fixed value. Example:
                        ' PuntiRichiesti 100 and ValoreSconto 5, with a discount of 10, gives
                        ' Fix(100 / 5 × 10) = 200.
                        res = Fix(promo.PuntiRichiesti / promo.ValoreSconto * ScontoApplicato)
                    ElseIf promo.PercentualeSconto > 0 Then
                        ' The expression evaluates from left to right. Example: 100 × 10 / 50 ×
                        ' (100 − 20) = 1600. An ImportoAcquisto of 0 divides by zero, the Catch
                        ' logs it, and the function returns 0. When neither ValoreSconto nor
                        ' PercentualeSconto is set, res stays 0.
                        res = Fix(promo.PuntiRichiesti * ScontoApplicato / ImportoAcquisto * (100 - promo.PercentualeSconto))
                    End If

                    ' For single-purchase discounts, unless only the discount points are
                    ' requested, the result is rounded to whole blocks of PuntiRichiesti, with
                    ' halves rounded away from zero. Example: 250 gives 2.5, which becomes 3
                    ' blocks, so 300; 240 gives 2.4, which becomes 2 blocks, so 200.
                    If promo.scontoSuUnicoAcquisto AndAlso Not stornaSoloPuntiSconto Then
                        'calcolo in caso di storna totale su sconto su acquisto singolo
                        'prendo solo punti necessari a raggiungere lo sconto e tutti interezzanti
                        res = Math.Round(res / promo.PuntiRichiesti, 0, MidpointRounding.AwayFromZero) * promo.PuntiRichiesti
                    End If

                End If

            Catch ex As Exception
                ' This follows the same swallow-and-log policy as the other calculations, so a
                ' failed computation deducts no points.
                MyLog.SystemError("PromozioniManager", "Errore in calcolaPuntiStornatiPromo", ex)
            End Try
            Return res
        End Function

        ''' <summary>
        ''' Returns the discount a balance of points is worth under a Promozione. A negative result
        ''' is a percentage and a positive result is money. The threshold, the partial-balance and
        ''' the no-threshold cases are handled separately.
        ''' </summary>
        Public Shared Function calcolaScontoPromo(ByVal promo As Promozione, ByVal puntiAccumulati As Decimal) As Decimal
            Dim res As Decimal = 0
            Try
                If promo Is Nothing Then Return 0
                If promo.PuntiRichiesti > 0 Then
                    If puntiAccumulati >= promo.PuntiRichiesti Then

                        If promo.PercentualeSconto > 0 Then
                            ' A percentage discount does not depend on how many thresholds the
                            ' balance covers.
                            res = -1 * promo.PercentualeSconto
                        ElseIf promo.ValoreSconto > 0 Then
                            ' The fixed value is granted once per full threshold reached. Example:
                            ' 250 points, PuntiRichiesti 100 and ValoreSconto 5 give Fix(2.5) = 2
                            ' thresholds, so a discount of 10.
                            res = promo.ValoreSconto * Fix(puntiAccumulati / promo.PuntiRichiesti)
                        Else
                            Dim euroPerPunti As Decimal = promo.EuroPerPunto
                            If euroPerPunti = 0 Then euroPerPunti = promo.PuntiPerEuro
                            ' Example: 80 points at EuroPerPunto 0.05 gives 4, and a
                            ' ValoreScontoMassimo of 3 then caps it to 3. A cap of 0 leaves the
                            ' value uncapped.
                            res = puntiAccumulati * euroPerPunti

                            If promo.ValoreScontoMassimo > 0 AndAlso res > promo.ValoreScontoMassimo Then
                                res = promo.ValoreScontoMassimo
                            End If
                        End If
                    Else 'puntiAccumulati < promo.PuntiRichiesti
                        'lo sconto viene applicato eventualmente solo per quei "pochi" punti che il cliente ha
                        Dim EuroPerPunto As Decimal
                        EuroPerPunto = promo.EuroPerPunto
                        ' When EuroPerPunto is 0, a per-point value is derived, first from
                        ' ValoreSconto and otherwise from PuntiPerEuro.
                        If EuroPerPunto = 0 Then 'euroPerPunto non specificato, calcolo
                            If promo.ValoreSconto > 0 Then 'EuroPerPunto si può ricavare da valoreSconto/puntiRichiesti  
                                ' Example: ValoreSconto 5 over PuntiRichiesti 100 gives 0.05 per
                                ' point, so a balance of 60 points is worth 3. The division is
                                ' safe here because this branch requires PuntiRichiesti > 0.
                                EuroPerPunto = promo.ValoreSconto / promo.PuntiRichiesti
                            Else
                                EuroPerPunto = promo.PuntiPerEuro
                            End If
                            'usiamo il valore del punto -> euro vigente per calcolare lo sconto imputato a questo guadagno di punti
                            res = puntiAccumulati * EuroPerPunto
                            If promo.ValoreScontoMassimo > 0 AndAlso res > promo.ValoreScontoMassimo Then
                                res = promo.ValoreScontoMassimo
                            End If
                        End If

                    End If
                Else 'si cumula punti e cliente ne ha raggiunti quota (>=0)
                    ' With no threshold, every point counts straight away at EuroPerPunto, falling
                    ' back to PuntiPerEuro when that is 0, and the optional cap is then applied.
                    Dim euroPerPunti As Decimal = promo.EuroPerPunto
                    If euroPerPunti = 0 Then euroPerPunti = promo.PuntiPerEuro
                    res = puntiAccumulati * euroPerPunti

                    If promo.ValoreScontoMassimo > 0 AndAlso res > promo.ValoreScontoMassimo Then
                        res = promo.ValoreScontoMassimo
                    End If
                End If

            Catch ex As Exception
                ' Errors are logged and the current res is returned, which is normally 0.
                MyLog.SystemError("PromozioniManager", "Errore in calcolaScontoPromo", ex)
            End Try
            Return res
        End Function

        'Ritorna i punti che un cliente tesserizzato acquisisce con'acquisto di un certo importo
        'tenendo conto delle Promozioni associate al GruppoFidelity di cui fa parte
        Public Shared Function calcolaPuntiAcquisitiPromoFidelity(ByVal promoF As PromoFidelity, ByVal ImportoSpeso As Decimal) As Decimal
            ' If promoF or its linked Promozione is Nothing, no points are earned. Otherwise the
            ' rules of calcolaPuntiAcquisitiPromo apply unchanged, so the fidelity record's own
            ' rate fields are not used here.
            Dim res As Decimal = 0
            Try
                If promoF Is Nothing Then Return 0

                ' The Promozione is reloaded by IDPromo on every call, so the minimum, multiple
                ' and PuntiPerEuro come from the stored promotion and not from promoF.
                Dim promoAssociata As Promozione = getPromozione(promoF.IDPromo)
                If promoAssociata Is Nothing Then Return 0

                res = calcolaPuntiAcquisitiPromo(promoAssociata, ImportoSpeso)

            Catch ex As Exception
                MyLog.SystemError("PromozioniManager", "Errore in calcolaPuntiAcquisitiPromoFidelity", ex)
            End Try
            Return res
        End Function

        ''' <summary>
        ''' Returns True when a BuonoSconto row matches both the code and the circuit. The same code
        ''' under a different circuit counts as a different voucher.
        ''' </summary>
        Public Shared Function esisteBuonoSconto(ByVal codice As String, ByVal circuito As String) As Boolean
            Dim res As Boolean = False
            Try
                Using dbConn As DbConnection = SQLDatabase.getNewOpenConnection
                    ' Both filters must match. A Nothing argument is bound as-is, and what that
                    ' matches is decided by the database.
                    Dim MyCommand As DbCommand = MyCastDB.NuovoCommand("SELECT COUNT(*) FROM BuonoSconto WHERE [CodiceBuono] = @Codice AND [CodiceCircuito] = @Circuito")
                    MyCommand.Parameters.Add(MyCastDB.NuovoParametro("@Codice", MyCastDB.tipiDati.Testo, 50))
                    MyCommand.Parameters.Add(MyCastDB.NuovoParametro("@Circuito", MyCastDB.tipiDati.Testo, 10))
                    MyCommand.Parameters("@Codice").Value = codice
                    MyCommand.Parameters("@Circuito").Value = circuito

                    MyCommand.Connection = dbConn

                    Try
                        res = (CLng(MyCommand.ExecuteScalar) > 0)
                    Catch ex As Exception
                        Throw ex
                    Finally
                    End Try

                End Using
            Catch ex As Exception
                ' As in esistePromozione, the error is logged and rethrown with the code, the
                ' circuit and the inner message.
                MyLog.SystemError("PromozioniManager", "Eccezione nel controllo di esistenza del Buono Sconto " & codice & " - Circuito " & circuito, ex)
                Throw New Exception("Eccezione nel controllo di esistenza del BuonoSconto " & codice & " - Circuito " & circuito & ": " & ex.Message, ex)
            End Try
            Return res
        End Function

        ''' <summary>
        ''' Returns True when MovimentiFidelity already holds a row for this store and this
        ''' client-side movement ID. This allows a movement coming from a store to be recognised if
        ''' it is sent again.
        ''' </summary>
        Public Shared Function esisteMovimentoFidelityClient(ByVal IDNegozio As String, ByVal IDMovimentoClient As Int64) As Boolean
            Dim res As Boolean = False
            Try
                Using dbConn As DbConnection = SQLDatabase.getNewOpenConnection
                    ' The check compares the pair (IDNegozio, IDClient), so the same client ID
                    ' from two different stores counts as two different movements.
                    Dim MyCommand As DbCommand = MyCastDB.NuovoCommand("SELECT COUNT(*) FROM MovimentiFidelity WHERE [IDNegozio] = @IDNegozio AND [IDClient] = @IDClient")
                    MyCommand.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
                    MyCommand.Parameters.Add(MyCastDB.NuovoParametro("@IDClient", MyCastDB.tipiDati.Intero, 50))
                    MyCommand.Parameters("@IDNegozio").Value = IDNegozio
                    MyCommand.Parameters("@IDClient").Value = IDMovimentoClient

                    MyCommand.Connection = dbConn

                    Try
                        ' Any count above zero means the movement is already recorded.
                        res = (CLng(MyCommand.ExecuteScalar) > 0)
                    Catch ex As Exception
                        Throw ex
                    Finally
                    End Try

                End Using
            Catch ex As Exception
                ' The log and the rethrown exception both identify the movement by its client ID
                ' and store.
                MyLog.SystemError("PromozioniManager", "Eccezione nel controllo di esistenza del Movimento Fidelity con IDClient " & IDMovimentoClient & " - Negozio " & IDNegozio, ex)
                Throw New Exception("Eccezione nel controllo di esistenza del del Movimento Fidelity con IDClient " & IDMovimentoClient & " - Negozio " & IDNegozio & ": " & ex.Message, ex)
            End Try
            Return res
        End Function

    End Class
End Namespace
