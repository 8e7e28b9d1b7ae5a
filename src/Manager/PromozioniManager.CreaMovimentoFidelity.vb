' Records one fidelity-card movement. creaMovimentoFidelity turns a movement type and loosely
' typed caller inputs into signed points and a money value, then inserts the row into
' MovimentiFidelity. When the configured mode is SERVER and a promotion was resolved, it also
' passes the points to aggiornaPuntiPromoFidelity to update the card's balance. Most
' promotion-bound cases first load the promotion through getPromozione; if no promotion comes
' back, the movement is marked invalid and is only logged, not written. Row IDs come from named
' counters unless the caller supplies them, and non-positive references are stored as NULL.
Imports DorvoRio.fendalia.common

Namespace Manager
Partial Public Class PromozioniManager

    ''' <summary>
    ''' Most types set the sign themselves by applying Math.Abs to Punti and then a sign chosen by
    ''' the type, so the sign the caller gives Punti is ignored. Valore is normally _Punti times the
    ''' promotion's EuroPerPunto. An invalid or missing promotion produces only a log entry. The two
    ''' "points required" checks, getPromozione failures and database failures all throw. A type
    ''' with no matching Case falls through with zero amounts and null references and is still
    ''' inserted.
    ''' </summary>
    Public Shared Sub creaMovimentoFidelity( _
          Tipo As tipoMovimentoPromo, _
          codice As String, _
          circuito As String, _
          IDNegozio As String, _
          Optional Note As String = Nothing, _
          Optional IDPromo As Object = Nothing, _
          Optional Punti As Decimal = 0, _
          Optional IDScontrinoTClient As Object = Nothing, _
          Optional SyncCS As Object = Nothing, _
          Optional IDBuono As String = Nothing, _
          Optional IDServer As Long = -1, _
          Optional IDClient As Long = -1, _
          Optional Data As Object = Nothing, _
          Optional Sconto As Decimal = 0)

        ' Both references start as Nothing. A case that uses them sets -1 first, and the checks
        ' after the Select turn -1, or any other non-positive ID, back into Nothing, which is
        ' stored as NULL.
        Dim refIDPromo As Long? = Nothing
        Dim refIDScontrinoTClient As Long? = Nothing
        Dim _Punti As Decimal = 0
        Dim _Valore As Decimal = 0
        Dim puntiVariabili As Boolean = True
        Dim refPromo As Promozione = Nothing
        ' Set when a promotion-bound case gets an IDPromo that is missing, unparseable or unknown
        ' to getPromozione. For CARICO_PER_OMAGGIO and SCARICO_PER_ANNULLO_ACQUISTO it is also set
        ' when the promotion has a PuntiPerEuro of 0. When set, the insert is skipped entirely.
        Dim promoInvalida As Boolean = False

        Dim ImportoScontrino As Decimal
        Select Case Tipo
            ' Card-level movements carry no promotion: refIDPromo and refPromo stay Nothing, so
            ' the row is written with a NULL promo and zero amounts, and no balance update
            ' follows.
            Case tipoMovimentoPromo.CARICO_PER_CLIENTE, tipoMovimentoPromo.SCARICO_PER_CLIENTE
                ' dati di fedeltà associati ad un cliente
                _Punti = 0
                _Valore = 0
            Case tipoMovimentoPromo.CARICO_PER_PROMO, tipoMovimentoPromo.CARICO_PER_PROMO_PUNTI_BERSAGLIO
                ' promozioni generiche create a scopo marketing
                refIDPromo = -1
                ' TryParse serves only as a validity test; the stored ID comes from CType(IDPromo,
                ' Long) below. getPromozione is not called for these two types, so an ID that
                ' parses but matches no promotion is still written, and with refPromo Nothing no
                ' balance update runs.
                If IDPromo Is Nothing OrElse Not Long.TryParse(IDPromo.ToString, refIDPromo.Value) Then promoInvalida = True
                If Not promoInvalida Then
                    refIDPromo = CType(IDPromo, Long)
                    _Punti = 0
                    _Valore = 0
                End If
            Case tipoMovimentoPromo.CARICO_PER_ANNULLO_SCONTO_SU_ACQUISTO
                refIDPromo = -1
                If IDPromo Is Nothing OrElse Not Long.TryParse(IDPromo.ToString, refIDPromo.Value) Then promoInvalida = True
                If Not promoInvalida Then
                    refIDPromo = CType(IDPromo, Long)
                    refPromo = getPromozione(refIDPromo)
                    If refPromo Is Nothing Then
                        promoInvalida = True
                    Else
                        ' Both amounts are the negation of what getPuntiPromoFidelity and
                        ' getValorePromoFidelity return for this card and circuit in the
                        ' promotion. For example, 80 points worth 4.00 are stored as -80 and
                        ' -4.00. The caller's Punti is ignored.
                        _Punti = -getPuntiPromoFidelity(refIDPromo, codice, circuito)
                        _Valore = -getValorePromoFidelity(refIDPromo, codice, circuito)
                    End If
                End If
            Case tipoMovimentoPromo.CARICO_PER_OMAGGIO
                ' punti dati per omaggio con promo attiva
                refIDPromo = -1
                refIDScontrinoTClient = -1
                ' When the receipt ID is absent or unparseable, the Then branch does nothing and
                ' -1 remains, which becomes NULL after the Select. Every receipt-bound case below
                ' repeats this pattern.
                If IDScontrinoTClient Is Nothing OrElse Not Long.TryParse(IDScontrinoTClient.ToString, refIDScontrinoTClient.Value) Then
                Else : refIDScontrinoTClient = CType(IDScontrinoTClient, Long)
                End If
                If IDPromo Is Nothing OrElse Not Long.TryParse(IDPromo.ToString, refIDPromo.Value) Then promoInvalida = True
                If Not promoInvalida Then
                    refIDPromo = CType(IDPromo, Long)
                    refPromo = getPromozione(refIDPromo)
                    ' A promotion with a PuntiPerEuro of 0 counts as invalid here, so no row is
                    ' written for it.
                    If refPromo Is Nothing OrElse refPromo.PuntiPerEuro = 0 Then
                        promoInvalida = True
                    Else
                        If Punti = 0 Then
                            ' With no explicit Punti, the points come from the receipt total.
                            ' refIDScontrinoTClient is still -1 here if the receipt ID did not
                            ' parse, because the NULL conversion happens only after the Select.
                            ' Example: a total of 25.50 with PuntiPerEuro 2 gives 51 points, and
                            ' with EuroPerPunto 0.05 a value of 2.55.
                            ImportoScontrino = ScontrinoManager.getImportoScontrinoFidelity(refIDScontrinoTClient, refPromo)
                            _Punti = ImportoScontrino * refPromo.PuntiPerEuro
                            _Valore = _Punti * refPromo.EuroPerPunto
                        Else
                            ' An explicit Punti overrides the receipt computation; Math.Abs makes
                            ' both 30 and -30 load 30 points.
                            _Punti = Math.Abs(Punti)
                            _Valore = _Punti * refPromo.EuroPerPunto
                            puntiVariabili = False
                        End If
                    End If
                End If
            Case tipoMovimentoPromo.SCARICO_PER_ANNULLO_ACQUISTO
                ' scarico punti perchè annullo l'acquisto
                refIDPromo = -1
                refIDScontrinoTClient = -1
                If IDScontrinoTClient Is Nothing OrElse Not Long.TryParse(IDScontrinoTClient.ToString, refIDScontrinoTClient.Value) Then
                Else : refIDScontrinoTClient = CType(IDScontrinoTClient, Long)
                End If
                If IDPromo Is Nothing OrElse Not Long.TryParse(IDPromo.ToString, refIDPromo.Value) Then promoInvalida = True
                If Not promoInvalida Then
                    refIDPromo = CType(IDPromo, Long)
                    refPromo = getPromozione(refIDPromo)
                    If refPromo Is Nothing OrElse refPromo.PuntiPerEuro = 0 Then
                        promoInvalida = True
                    Else
                        ' Unlike CARICO_PER_OMAGGIO, there is no receipt-based fallback, so Punti
                        ' 0 throws. Because this runs before the Try, the exception reaches the
                        ' caller unlogged and unwrapped.
                        If Punti = 0 Then
                            Throw New Exception("Nei movimenti fidelity di tipo 'SCARICO_PUNTI_x_ANNULLO_ACQUISTO' bisogna imporre i punti da annullare!")
                        Else
                            _Punti = -Math.Abs(Punti)
                            _Valore = _Punti * refPromo.EuroPerPunto
                            puntiVariabili = False
                        End If
                    End If
                End If
            Case tipoMovimentoPromo.CARICO_PER_ANNULLO_SCONTO_SU_SINGOLO_ACQUISTO
                refIDPromo = -1
                refIDScontrinoTClient = -1
                If IDScontrinoTClient Is Nothing OrElse Not Long.TryParse(IDScontrinoTClient.ToString, refIDScontrinoTClient.Value) Then
                Else : refIDScontrinoTClient = CType(IDScontrinoTClient, Long)
                End If
                If IDPromo Is Nothing OrElse Not Long.TryParse(IDPromo.ToString, refIDPromo.Value) Then promoInvalida = True
                If Not promoInvalida Then
                    refIDPromo = CType(IDPromo, Long)
                    refPromo = getPromozione(refIDPromo)
                    If refPromo Is Nothing Then
                        promoInvalida = True
                    Else
                        If Punti = 0 Then
                            ' Without an explicit Punti, the amount unloaded equals the
                            ' promotion's PuntiRichiesti. For example, 200 required points at
                            ' EuroPerPunto 0.05 give -200 and -10.00.
                            _Punti = -refPromo.PuntiRichiesti
                            _Valore = _Punti * refPromo.EuroPerPunto
                        Else
                            _Punti = -Math.Abs(Punti)
                            _Valore = _Punti * refPromo.EuroPerPunto
                            puntiVariabili = False
                        End If
                    End If
                End If
            ' Movimenti manuali: carico e scarico dei punti indicati; l'azzeramento toglie i punti
            ' indicati o, se sono 0, il saldo della card nella promozione.
            Case tipoMovimentoPromo.CARICO_PUNTI_MANUALE, tipoMovimentoPromo.SCARICO_PUNTI_MANUALE, tipoMovimentoPromo.AZZERAMENTO_PUNTI_PROMO
                refIDPromo = -1
                If IDPromo Is Nothing OrElse Not Long.TryParse(IDPromo.ToString, refIDPromo.Value) Then promoInvalida = True
                If Not promoInvalida Then
                    refIDPromo = CType(IDPromo, Long)
                    refPromo = getPromozione(refIDPromo)
                    If refPromo Is Nothing Then
                        promoInvalida = True
                    Else
                        Select Case Tipo
                            Case tipoMovimentoPromo.CARICO_PUNTI_MANUALE : _Punti = Math.Abs(Punti)
                            Case tipoMovimentoPromo.SCARICO_PUNTI_MANUALE : _Punti = -Math.Abs(Punti)
                            Case Else : _Punti = If(Punti <> 0, -Math.Abs(Punti), -getPuntiPromoFidelity(refIDPromo.Value, codice, circuito))
                        End Select
                        ' Valore follows the sign of the points. For example,
                        ' AZZERAMENTO_PUNTI_PROMO with Punti 0 on a balance of 120, with
                        ' EuroPerPunto 0.1, stores -120 and -12.0.
                        _Valore = _Punti * refPromo.EuroPerPunto
                    End If
                End If
            Case tipoMovimentoPromo.CARICO_PUNTI_PERDUTI_x_VOLONTARIO
                refIDPromo = -1
                If IDPromo Is Nothing OrElse Not Long.TryParse(IDPromo.ToString, refIDPromo.Value) Then promoInvalida = True
                If Not promoInvalida Then
                    refIDPromo = CType(IDPromo, Long)
                    refPromo = getPromozione(refIDPromo)
                    If refPromo Is Nothing Then
                        promoInvalida = True
                    Else
                        ' This type loads |Punti|. A Punti of 0 writes a zero movement, since
                        ' nothing here rejects it.
                        _Punti = Math.Abs(Punti)
                        _Valore = _Punti * refPromo.EuroPerPunto
                    End If
                End If
            Case tipoMovimentoPromo.SCARICO_PUNTI_CHE_SCADONO
                refIDPromo = -1
                If IDPromo Is Nothing OrElse Not Long.TryParse(IDPromo.ToString, refIDPromo.Value) Then promoInvalida = True
                If Not promoInvalida Then
                    refIDPromo = CType(IDPromo, Long)
                    refPromo = getPromozione(refIDPromo)
                    If refPromo Is Nothing Then
                        promoInvalida = True
                    Else
                        ' Expiring points are unloaded as -|Punti|, so a Punti of 15 or -15 both
                        ' store -15.
                        _Punti = -Math.Abs(Punti)
                        _Valore = _Punti * refPromo.EuroPerPunto
                    End If
                End If
            Case tipoMovimentoPromo.ANNULLO_CARICO_PUNTI
                refIDPromo = -1
                refIDScontrinoTClient = -1
                If IDScontrinoTClient Is Nothing OrElse Not Long.TryParse(IDScontrinoTClient.ToString, refIDScontrinoTClient.Value) Then
                Else : refIDScontrinoTClient = CType(IDScontrinoTClient, Long)
                End If
                ' Unlike the cases above, a missing or unknown promotion does not invalidate the
                ' movement. The row is still written with zero points and value, and with refPromo
                ' Nothing no balance update runs.
                If IDPromo IsNot Nothing AndAlso Long.TryParse(IDPromo.ToString, refIDPromo.Value) Then
                    refIDPromo = CType(IDPromo, Long)
                    refPromo = getPromozione(refIDPromo)
                    If refPromo Is Nothing Then
                        _Punti = 0
                        _Valore = 0
                    Else
                        _Punti = -Math.Abs(Punti)
                        _Valore = _Punti * refPromo.EuroPerPunto
                    End If
                Else
                    _Punti = 0
                    _Valore = 0
                End If
            ' Only records the purchase: both references are kept when they parse, and no
            ' promotion is looked up. With refPromo left as Nothing, this type never triggers a
            ' balance update.
            Case tipoMovimentoPromo.REGISTRAZIONE_ACQUISTO
                _Punti = 0
                _Valore = 0
                refIDScontrinoTClient = -1
                If IDScontrinoTClient Is Nothing OrElse Not Long.TryParse(IDScontrinoTClient.ToString, refIDScontrinoTClient.Value) Then
                Else : refIDScontrinoTClient = CType(IDScontrinoTClient, Long)
                End If
                refIDPromo = -1
                If IDPromo Is Nothing OrElse Not Long.TryParse(IDPromo.ToString, refIDPromo.Value) Then
                Else : refIDPromo = CType(IDPromo, Long)
                End If
            Case tipoMovimentoPromo.ANNULLO_SCARICO_PUNTI
                refIDPromo = -1
                ' Mirrors ANNULLO_CARICO_PUNTI with a positive sign (+|Punti|) and no receipt
                ' reference; a missing or unknown promotion again gives a zero-amount row.
                If IDPromo IsNot Nothing AndAlso Long.TryParse(IDPromo.ToString, refIDPromo.Value) Then
                    refIDPromo = CType(IDPromo, Long)
                    refPromo = getPromozione(refIDPromo)
                    If refPromo Is Nothing Then
                        _Punti = 0
                        _Valore = 0
                    Else
                        _Punti = Math.Abs(Punti)
                        _Valore = _Punti * refPromo.EuroPerPunto
                    End If
                Else
                    _Punti = 0
                    _Valore = 0
                End If
            Case tipoMovimentoPromo.CARICO_PUNTI_x_ANNULLO_SCONTO_SU_ACQUISTO
                refIDPromo = -1
                refIDScontrinoTClient = -1
                If IDScontrinoTClient Is Nothing OrElse Not Long.TryParse(IDScontrinoTClient.ToString, refIDScontrinoTClient.Value) Then
                Else : refIDScontrinoTClient = CType(IDScontrinoTClient, Long)
                End If
                If IDPromo Is Nothing OrElse Not Long.TryParse(IDPromo.ToString, refIDPromo.Value) Then promoInvalida = True
                If Not promoInvalida Then
                    refIDPromo = CType(IDPromo, Long)
                    refPromo = getPromozione(refIDPromo)
                    If refPromo Is Nothing Then
                        promoInvalida = True
                    Else
                        ' Same rule as SCARICO_PER_ANNULLO_ACQUISTO but as a load: Punti 0 throws
                        ' before the Try, and otherwise +|Punti| is stored.
                        If Punti = 0 Then
                            Throw New Exception("Nei movimenti fidelity di tipo 'CARICO_PUNTI_x_ANNULLO_SCONTO_SU_ACQUISTO' bisogna imporre i punti da annullare!")
                        Else
                            _Punti = Math.Abs(Punti)
                            _Valore = _Punti * refPromo.EuroPerPunto
                            puntiVariabili = False
                        End If
                    End If
                End If
            ' Discount movements carry money only. Valore takes Sconto as given, with no Math.Abs,
            ' so a negative Sconto stays negative. Points are 0 and no promotion is looked up, so
            ' no balance update follows even in SERVER mode.
            Case tipoMovimentoPromo.CARICO_SCONTO_PER_CLIENTE
                ' dati di fedeltà associati ad un cliente
                _Punti = 0
                _Valore = Sconto
                refIDScontrinoTClient = -1
                If IDScontrinoTClient Is Nothing OrElse Not Long.TryParse(IDScontrinoTClient.ToString, refIDScontrinoTClient.Value) Then
                Else : refIDScontrinoTClient = CType(IDScontrinoTClient, Long)
                End If
                refIDPromo = -1
                If IDPromo Is Nothing OrElse Not Long.TryParse(IDPromo.ToString, refIDPromo.Value) Then
                Else : refIDPromo = CType(IDPromo, Long)
                End If
            Case tipoMovimentoPromo.SCARICO_SCONTO_PER_CLIENTE
                ' dati di fedeltà associati ad un cliente
                _Punti = 0
                ' The unload negates Sconto directly, so Sconto 5 stores -5 and Sconto -5 stores
                ' +5.
                _Valore = -Sconto
                refIDScontrinoTClient = -1
                If IDScontrinoTClient Is Nothing OrElse Not Long.TryParse(IDScontrinoTClient.ToString, refIDScontrinoTClient.Value) Then
                Else : refIDScontrinoTClient = CType(IDScontrinoTClient, Long)
                End If
                refIDPromo = -1
                If IDPromo Is Nothing OrElse Not Long.TryParse(IDPromo.ToString, refIDPromo.Value) Then
                Else : refIDPromo = CType(IDPromo, Long)
                End If
        End Select
        ' Non-positive IDs, both the -1 sentinels and a parsed 0, are cleared so that
        ' NullLong2DBNull writes DBNull. For example, an IDPromo of "0" in a case without a lookup
        ' ends up as a NULL promo.
        If refIDScontrinoTClient.HasValue AndAlso refIDScontrinoTClient <= 0 Then refIDScontrinoTClient = Nothing
        If refIDPromo.HasValue AndAlso refIDPromo <= 0 Then refIDPromo = Nothing
        ' A store ID that is Nothing, empty or only whitespace is recorded as "SERVER".
        If IDNegozio Is Nothing OrElse IDNegozio.Trim = String.Empty Then IDNegozio = "SERVER"

        ' An invalid promotion skips everything below, including reading the counters.
        If Not promoInvalida Then
            Try
                ' A non-positive ID means "not supplied", so the next value of the named counter
                ' is read on the default connection and narrowed with CInt. CInt throws
                ' OverflowException above Int32.MaxValue; the outer Catch logs and wraps it. Both
                ' counters are read before the insert connection is opened.
                If IDServer <= 0 Then
                    IDServer = CInt(fendalia.common.ContatoreManager.getInstance.getLngContatore( _
                        fendalia.common.SQLDatabase.getDefaultOpenConnection(), _
                        "MovimentoFidelityServer"))
                End If
                If IDClient <= 0 Then
                    IDClient = CInt(fendalia.common.ContatoreManager.getInstance.getLngContatore( _
                        fendalia.common.SQLDatabase.getDefaultOpenConnection(), _
                        "MovimentoFidelityClient"))
                End If
                ' The insert runs on its own new connection, which Using disposes whether or not
                ' the insert succeeds.
                Using cn As System.Data.Common.DbConnection = SQLDatabase.getNewOpenConnection()
                    Try
                        Dim cmd As System.Data.Common.DbCommand = MyCastDB.NuovoCommand( _
                            "INSERT INTO [MovimentiFidelity](" & _
                                "[IDServer]," & _
                                "[IDClient]," & _
                                "[CodiceCard]," & _
                                "[CodiceCircuito]," & _
                                "[IDPromo]," & _
                                "[IDNegozio]," & _
                                "[IDScontrinoTClient]," & _
                                "[IDBuono]," & _
                                "[TipoMov]," & _
                                "[Data]," & _
                                "[Punti]," & _
                                "[Valore]," & _
                                "[Note]," & _
                                "[SyncCS]," & _
                                "[UserIns]," & _
                                "[DataIns]" & _
                           ")" & _
                            "  VALUES(" & _
                                "@IDServer," & _
                                "@IDClient," & _
                                "@CodiceCard," & _
                                "@CodiceCircuito," & _
                                "@IDPromo," & _
                                "@IDNegozio," & _
                                "@IDScontrinoTClient," & _
                                "@IDBuono," & _
                                "@TipoMov," & _
                                "@Data," & _
                                "@Punti," & _
                                "@Valore," & _
                                "@Note," & _
                                "@SyncCS," & _
                                "@UserIns," & _
                                "@DataIns" & _
                            ")")
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDServer", MyCastDB.tipiDati.Intero, 50))
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDClient", MyCastDB.tipiDati.Intero, 50))
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@CodiceCard", MyCastDB.tipiDati.Testo, 50))
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@CodiceCircuito", MyCastDB.tipiDati.Testo, 10))
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDPromo", MyCastDB.tipiDati.Intero, 50))
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDScontrinoTClient", MyCastDB.tipiDati.Intero, 50))
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDBuono", MyCastDB.tipiDati.Testo, 50))
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@TipoMov", MyCastDB.tipiDati.Testo, 50))
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@Data", MyCastDB.tipiDati.Data, 50))
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@Punti", MyCastDB.tipiDati.Decimale, 50))
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@Valore", MyCastDB.tipiDati.Decimale, 50))
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@Note", MyCastDB.tipiDati.Testo, 250))
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@SyncCS", MyCastDB.tipiDati.Testo, 10))
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@UserIns", MyCastDB.tipiDati.Testo, 50))
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@DataIns", MyCastDB.tipiDati.Data, 50))
                        cmd.Parameters("@IDServer").Value = IDServer
                        cmd.Parameters("@IDClient").Value = IDClient
                        cmd.Parameters("@CodiceCard").Value = codice
                        cmd.Parameters("@CodiceCircuito").Value = circuito
                        cmd.Parameters("@IDPromo").Value = Functions.NullLong2DBNull(refIDPromo)
                        cmd.Parameters("@IDNegozio").Value = Functions.NullString2DBNull(IDNegozio)
                        cmd.Parameters("@IDScontrinoTClient").Value = _
                            Functions.NullLong2DBNull(refIDScontrinoTClient)
                        cmd.Parameters("@IDBuono").Value = _
                            Functions.NullString2DBNull(IDBuono)
                        ' The movement type is stored as the enum member's name, not its numeric
                        ' value.
                        cmd.Parameters("@TipoMov").Value = Tipo.ToString
                        Dim dataRif As DateTime = Now
                        Dim dataLetta As DateTime
                        ' The movement is dated Now when Data is Nothing or its text does not
                        ' parse. Otherwise its text is parsed with the current culture.
                        If Not Data Is Nothing AndAlso DateTime.TryParse(Data.ToString, dataLetta) Then dataRif = dataLetta
                        cmd.Parameters("@Data").Value = dataRif
                        cmd.Parameters("@Punti").Value = _Punti
                        cmd.Parameters("@Valore").Value = _Valore
                        cmd.Parameters("@Note").Value = Functions.NullString2DBNull(Note)
                        ' When the caller passes no SyncCS, the value is "SERVER" in SERVER mode
                        ' and "NEW" in any other mode; the mode is compared after ToUpper, so case
                        ' does not matter. A supplied SyncCS is written as is.
                        cmd.Parameters("@SyncCS").Value = If( _
                            SyncCS Is Nothing, If( _
                            CFGManager.Modalita.ToUpper <> "SERVER", "NEW", "SERVER"), _
                            SyncCS)
                        ' UserIns and DataIns record who inserted the row and when, separately
                        ' from the movement date stored in Data.
                        cmd.Parameters("@UserIns").Value = fendalia.common.CurrentUser.GetInstance.Nome
                        cmd.Parameters("@DataIns").Value = Now

                        cmd.Connection = cn
                        cmd.ExecuteNonQuery()

                        ' nell'applicazione CLIENT l'aggiornamento dei punti viene effettuato agganciandosi al trigger che scatta all'inserimento di un movimento in MovimentiFidelity
                        If CFGManager.Modalita.ToUpper = "SERVER" AndAlso Not refPromo Is Nothing Then
                            ' aggiornamento punti disponibili del cliente per la promo
                            aggiornaPuntiPromoFidelity(refPromo, codice, circuito, _Punti, dataRif)
                        End If

                    Catch ex As Exception
                        ' Rethrowing passes the error to the outer Catch, which logs it and wraps
                        ' it.
                        Throw ex
                    Finally
                    End Try
                End Using
            Catch ex As Exception
                ' Failures from the counters, the connection, the insert or the balance update are
                ' logged here and rethrown wrapped, with the original kept as InnerException.
                fendalia.common.MyLog.SystemError("PromozioniManager", "Eccezione nell'inserimento dei Movimenti Fidelity", ex)
                Throw New Exception("Eccezione nell'inserimento dei Movimenti Fidelity: " & ex.Message, ex)
            End Try
        Else
            ' An invalid promotion is only logged, with no exception object. The method then
            ' returns normally, so the caller gets no sign that nothing was written.
            fendalia.common.MyLog.SystemError( _
                "PromozioniManager", _
                "Eccezione nella creazione del Movimento Fidelity " & Tipo.ToString & " : promozione non specificata/esistente", _
                Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Loads one promotion by ID into a Promozione, or returns Nothing when no row matches;
    ''' creaMovimentoFidelity treats that Nothing as an invalid promotion.
    ''' </summary>
    Public Shared Function getPromozione(IDPromo As Long) As Promozione
        Dim ris As Promozione = Nothing
        ' Optional columns are coalesced to 0 in SQL, so the Promozione constructor receives 0
        ' rather than DBNull for them. The validity dates go through DBNull2NullDate instead.
        Dim cmd As System.Data.Common.DbCommand = _
            MyCastDB.NuovoCommand( _
                "SELECT [Descrizione],[InizioValidita],[FineValidita],[PuntiRichiesti]," & _
                "[PuntiPerEuro],ISNULL([PuntiCompleanno],0) AS PuntiCompleanno,[EuroPerPunto]," & _
                "ISNULL([PuntiCumulabili],0) AS PuntiCumulabili," & _
                "ISNULL([ValoreScontoMax],0) AS ValoreScontoMax," & _
                "ISNULL([PercentualeSconto],0) AS PercentualeSconto, " & _
                "ISNULL([ValoreSconto],0) AS ValoreSconto," & _
                "ISNULL([ScontaSuSingoloAcquisto],0) AS SuSingoloAcquisto, " & _
                "ISNULL([AcquistoMinimo],0) AS AcquistoMinimo," & _
                "ISNULL([AcquistoMultiploDi],0) AS AcquistoMultiploDi " & _
                "FROM [Promozione] WHERE [IDPromo] = @IDPromo")
        cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDPromo", MyCastDB.tipiDati.Intero, 50))
        cmd.Parameters("@IDPromo").Value = IDPromo
        Try
            Using cn As System.Data.Common.DbConnection = SQLDatabase.getNewOpenConnection()
                Dim rd As System.Data.Common.DbDataReader = Nothing
                Try
                    cmd.Connection = cn
                    rd = cmd.ExecuteReader
                    ' Only the first row is read; any further rows with the same ID are ignored.
                    If rd.HasRows Then
                        rd.Read()
                        ris = New Promozione(IDPromo, _
                             rd("Descrizione"), _
                             Functions.DBNull2NullDate(rd("InizioValidita")), _
                             Functions.DBNull2NullDate(rd("FineValidita")), _
                             rd("PuntiRichiesti"), _
                             rd("PuntiPerEuro"), _
                             rd("PuntiCompleanno"), _
                             rd("EuroPerPunto"), _
                             rd("PuntiCumulabili"), _
                             rd("ValoreScontoMax"), _
                             rd("PercentualeSconto"), _
                             rd("ValoreSconto"), _
                             rd("SuSingoloAcquisto"), _
                             rd("AcquistoMinimo"), _
                             rd("AcquistoMultiploDi"))
                    End If
                    ' The reader is closed here, and again in Finally if it is still open, so it
                    ' is closed on both success and failure before Using disposes the connection.
                    rd.Close()
                Catch ex As Exception
                    Throw ex
                Finally
                    If Not rd Is Nothing AndAlso Not rd.IsClosed Then rd.Close()
                End Try
            End Using
        Catch ex As Exception
            ' A read failure is logged and rethrown wrapped with the promotion ID in the message,
            ' so callers get an exception rather than Nothing. In creaMovimentoFidelity these
            ' calls happen before its Try, so the exception propagates out unchanged.
            ris = Nothing
            fendalia.common.MyLog.SystemError( _
                 "PromozioniManager", _
                 "Eccezione nella lettura della promozione con ID " & IDPromo, _
                 ex)
            Throw New Exception("Eccezione nella lettura della promozione con ID " & IDPromo & ": " & ex.Message, ex)
        End Try
        Return ris
    End Function

End Class
End Namespace
