' Computes a shop's daily closing ("tirella") from the receipt tables, saves it, and marks the
' day's receipts as closed. The flow is init, which builds the SQL commands, then
' CalcolaTotaleGiornata and CalcolaCapiGiornata, which fill the totals, the item count and the
' receipt ID list, then Salva, which writes everything inside one transaction. The state shared
' across these steps is held in the store, date, register, totals and ID-list fields. mNrCassa
' must be set before init, because it decides both the SQL text and which parameters exist. A
' negative register number means every register of the shop is included.
Imports DorvoRio.fendalia.common
Imports System.Data.Common
Imports Janus.Data
Imports Janus.Windows.GridEX
Imports System.Data.SqlClient

Namespace Manager
Partial Public Class ScontrinoManager

    Partial Public Class Tirella

#Region "Membri privati"

        ''' <summary>
        ''' Thread list handed unchanged to every ScontrinoManager and Scontrino built in Salva.
        ''' </summary>
        Private myLstOfThread As List(Of Threading.Thread)
        Private mIDNegozio As String
        ''' <summary>
        ''' Only the date part is used: it sets the 00:00:00 to 23:59:59 query range and the Tirella
        ''' update key.
        ''' </summary>
        Private mData As Date
        Private mNrCassa As Integer

        ''' <summary>
        ''' Per-payment-type totals built up by CalcolaTotaleGiornata with +=, so each call adds to
        ''' whatever these fields already hold.
        ''' </summary>
        Private mTotaleCONT As Decimal
        Private mTotalePOS As Decimal
        Private mTotaleCARTA As Decimal
        Private mTotaleASSEGNI As Decimal
        Private mTotaleALTRO As Decimal

        ''' <summary>
        ''' Running sums of the Vend and Resi columns, taken from Movimento for each counted
        ''' receipt.
        ''' </summary>
        Private mTotaleVendite As Decimal
        Private mTotaleResi As Decimal

        ''' <summary>
        ''' Amounts the operator confirmed, set by Salva and stored next to the computed totals in
        ''' the Tirella row.
        ''' </summary>
        Private mConfermatoCONT As Decimal
        Private mConfermatoPOS As Decimal
        Private mConfermatoCARTA As Decimal
        Private mConfermatoASSEGNI As Decimal
        Private mConfermatoALTRO As Decimal

        ''' <summary>
        ''' Stored as Decimal because ExecuteScalar returns the SUM value; the Capi property
        ''' converts it to Integer.
        ''' </summary>
        Private mNrCapi As Decimal

        ''' <summary>
        ''' IDs of the receipts counted in the totals, filled by CalcolaTotaleGiornata; Salva walks
        ''' this list to close each receipt.
        ''' </summary>
        Private mListaIDScontrini As List(Of Integer)

#End Region
#Region "Commands"
        ''' <summary>
        ''' Commands are built once in init without a connection; each method attaches a fresh
        ''' connection before executing.
        ''' </summary>
        Private cmdCalcolaTotale As DbCommand
        Private cmdCalcolaCapi As DbCommand

        ''' <summary>
        ''' Update and insert are used as a pair: Salva tries the update first and inserts only when
        ''' no row matched.
        ''' </summary>
        Private cmdAggiornaTirella As DbCommand
        Private cmdInserisciTirella As DbCommand
        ''' <summary>
        ''' Header and line updates share the same filter on IDScontrinoTServer, so one receipt's
        ''' header and all its lines get the same state.
        ''' </summary>
        Private cmdAggiornaTestataSC As DbCommand
        Private cmdAggiornaRigheSc As DbCommand
        Public ReadOnly Property IDNegozio() As String
            Get
                Return mIDNegozio
            End Get
        End Property
        ''' Totali della giornata per tipo di pagamento, calcolati dagli scontrini non annullati.
        Public ReadOnly Property TotaleCONT() As Decimal
            Get
                Return mTotaleCONT
            End Get
        End Property
        Public ReadOnly Property TotalePOS() As Decimal
            Get
                Return mTotalePOS
            End Get
        End Property
        Public ReadOnly Property TotaleCARTA() As Decimal
            Get
                Return mTotaleCARTA
            End Get
        End Property
        Public ReadOnly Property TotaleASSEGNI() As Decimal
            Get
                Return mTotaleASSEGNI
            End Get
        End Property
        Public ReadOnly Property TotaleALTRO() As Decimal
            Get
                Return mTotaleALTRO
            End Get
        End Property
        ''' Capi venduti nella giornata.
        Public ReadOnly Property Capi() As Integer
            Get
                ' CInt rounds the Decimal to the nearest integer with ties to even, so 2.5 gives 2
                ' and 3.5 gives 4.
                Return CInt(mNrCapi)
            End Get
        End Property

        ''' <summary>
        ''' Builds all six commands; the register filter in both SELECTs is fixed at this point, so
        ''' changing mNrCassa later has no effect on the SQL text.
        ''' </summary>
        Private Sub init()


            ' Returns one row per receipt, grouped by IDScontrinoTServer. Cash is counted net of
            ' change: VersatoCONT 50 with Resto 7 gives 43. Vend sums sale-priced Scarico
            ' movements and Resi sums Carico movements, with COALESCE giving 0 when a receipt has
            ' none. Rows whose SyncCS is NULL also drop out, because NULL <> 'ELI' is not true in
            ' SQL.
            cmdCalcolaTotale = MyCastDB.NuovoCommand("SELECT  ScontrinoT.IDScontrinoTServer," & _
            "SUM(ScontrinoT.VersatoCONT - ScontrinoT.Resto) AS VersatoCONT, " & _
            "SUM(ScontrinoT.VersatoPOS) AS VersatoPOS, " & _
            "SUM(ScontrinoT.VersatoCARTA) AS VersatoCARTA," & _
            "SUM(ScontrinoT.VersatoASSEGNI) AS VersatoASSEGNI, " & _
            "SUM(ScontrinoT.VersatoALTRO) AS VersatoALTRO  " & _
            ",coalesce(V.Vend,0) as Vend, coalesce(R.Resi,0) as Resi  " & _
            "FROM ScontrinoT  " & _
            "left join (SELECT CodiceDocumento,sum(M.rptVendutoPrezzoIvato) as Vend FROM Movimento as M  WHERE M.TipoDocumento='Scontrino' AND TipoMovimento='Scarico' GROUP BY CodiceDocumento) as V on V.CodiceDocumento=ScontrinoT.IDScontrinoTServer  " & _
            "left join (SELECT CodiceDocumento,sum(M.rptVendutoPrezzoIvato) as Resi FROM Movimento as M  WHERE M.TipoDocumento='Scontrino' AND TipoMovimento='Carico' GROUP BY CodiceDocumento) as R on R.CodiceDocumento=ScontrinoT.IDScontrinoTServer  " & _
            "WHERE (ScontrinoT.SyncCS <> 'ELI') AND (ScontrinoT.SyncCS <> 'CAN') AND (ScontrinoT.SyncCS <> 'NEWELI') AND (ScontrinoT.SyncCS <> 'SERELI') " & _
            " AND (ScontrinoT.Stato <> @Annullato) AND (ScontrinoT.Stato <> @ChiusoAnnullato)" & _
            " AND ((ScontrinoT.Data >= @DataIni) AND (ScontrinoT.Data <= @DataFine))" & _
            " AND (ScontrinoT.IDNegozio = @IDNegozio)" & _
            IIf(mNrCassa >= 0, " AND (ScontrinoT.NumeroCassa=@NumeroCassa) ", "") & _
            " GROUP BY ScontrinoT.IDScontrinoTServer, V.Vend, R.Resi ORDER BY ScontrinoT.IDScontrinoTServer ")

            ' Both state parameters receive the enum names (AN, CH_AN) as text in
            ' CalcolaTotaleGiornata.
            cmdCalcolaTotale.Parameters.Add(MyCastDB.NuovoParametro("@Annullato", MyCastDB.tipiDati.Testo, 5))
            cmdCalcolaTotale.Parameters.Add(MyCastDB.NuovoParametro("@ChiusoAnnullato", MyCastDB.tipiDati.Testo, 5))
            cmdCalcolaTotale.Parameters.Add(MyCastDB.NuovoParametro("@DataIni", MyCastDB.tipiDati.Data, 50))
            cmdCalcolaTotale.Parameters.Add(MyCastDB.NuovoParametro("@DataFine", MyCastDB.tipiDati.Data, 50))
            cmdCalcolaTotale.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
            ' This parameter must exist exactly when the SQL text contains @NumeroCassa; the
            ' Calcola methods test the same condition before setting it.
            If mNrCassa >= 0 Then cmdCalcolaTotale.Parameters.Add(MyCastDB.NuovoParametro("@NumeroCassa", MyCastDB.tipiDati.Intero, 50))

            ' Returns a single net item count. Lines with TipoAzione 'RES' count negative, so 3
            ' sold and 1 returned give 2. The LEFT JOIN keeps receipts without lines, whose NULL
            ' quantity SUM ignores. Unlike the totals query, this one also excludes the EL and
            ' CH_EL states but filters only the ELI and CAN sync values.
            cmdCalcolaCapi = MyCastDB.NuovoCommand("SELECT  " & _
            "SUM (CASE WHEN ScontrinoD.TipoAzione='RES' THEN ScontrinoD.Quantita * (-1)  " & _
            "ELSE ScontrinoD.Quantita END) AS Quantita " & _
            "FROM ScontrinoT " & _
            "LEFT JOIN ScontrinoD ON ScontrinoT.IDScontrinoTServer = ScontrinoD.IDScontrinoTServer " & _
            "WHERE (ScontrinoT.SyncCS <> 'ELI') AND (ScontrinoT.SyncCS <> 'CAN') AND (ScontrinoT.Stato <> @Annullato) " & _
            "AND (ScontrinoT.Stato <> @ChiusoAnnullato) AND (ScontrinoT.Stato <> @Cancellato) AND (ScontrinoT.Stato <> @ChiusoCancellato) " & _
            "AND ((ScontrinoT.Data >= @DataIni) AND (ScontrinoT.Data <= @DataFine)) AND (ScontrinoT.IDNegozio = @IDNegozio) " & IIf(mNrCassa >= 0, "AND (ScontrinoT.NumeroCassa=@NumeroCassa)", ""))

            cmdCalcolaCapi.Parameters.Add(MyCastDB.NuovoParametro("@Annullato", MyCastDB.tipiDati.Testo, 5))
            cmdCalcolaCapi.Parameters.Add(MyCastDB.NuovoParametro("@ChiusoAnnullato", MyCastDB.tipiDati.Testo, 5))
            cmdCalcolaCapi.Parameters.Add(MyCastDB.NuovoParametro("@Cancellato", MyCastDB.tipiDati.Testo, 5))
            cmdCalcolaCapi.Parameters.Add(MyCastDB.NuovoParametro("@ChiusoCancellato", MyCastDB.tipiDati.Testo, 5))
            cmdCalcolaCapi.Parameters.Add(MyCastDB.NuovoParametro("@DataIni", MyCastDB.tipiDati.Data, 50))
            cmdCalcolaCapi.Parameters.Add(MyCastDB.NuovoParametro("@DataFine", MyCastDB.tipiDati.Data, 50))
            cmdCalcolaCapi.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))

            ' Created under the same condition as the SQL fragment above.
            If mNrCassa >= 0 Then cmdCalcolaCapi.Parameters.Add(MyCastDB.NuovoParametro("@NumeroCassa", MyCastDB.tipiDati.Intero, 50))

            ' Insert for a day that has no Tirella row yet; IDTirella is supplied by the caller,
            ' taken from a counter.
            cmdInserisciTirella = MyCastDB.NuovoCommand("INSERT INTO Tirella ([IDTirella],[IDNegozio],[Data]," & _
                                                                "[TotaleCONT],[TotalePOS],[TotaleCARTA],[TotaleASSEGNI],[TotaleALTRO]," & _
                                                                "[ConfermatoCONT],[ConfermatoPOS],[ConfermatoCARTA],[ConfermatoASSEGNI],[ConfermatoALTRO]," & _
                                                                "[Utente],[Note],[SyncCS],[UserIns],[DataIns],[UserMod],[DataMod]) VALUES " & _
                                                                "(@IDTirella ,@IDNegozio,@Data," & _
                                                                "@TotaleCONT,@TotalePOS,@TotaleCARTA,@TotaleASSEGNI,@TotaleALTRO," & _
                                                                "@ConfermatoCONT,@ConfermatoPOS,@ConfermatoCARTA,@ConfermatoASSEGNI,@ConfermatoALTRO," & _
                                                                "@Utente,@Note,@SyncCS,@UserIns,@DataIns,@UserMod,@DataMod)")


            cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro("@IDTirella", MyCastDB.tipiDati.Intero, 50))
            cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
            cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro("@Data", MyCastDB.tipiDati.Data, 50))

            cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro("@TotaleCONT", MyCastDB.tipiDati.Decimale, 50))
            cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro("@TotalePOS", MyCastDB.tipiDati.Decimale, 50))
            cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro("@TotaleCARTA", MyCastDB.tipiDati.Decimale, 50))
            cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro("@TotaleASSEGNI", MyCastDB.tipiDati.Decimale, 50))
            cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro("@TotaleALTRO", MyCastDB.tipiDati.Decimale, 50))

            cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro("@ConfermatoCONT", MyCastDB.tipiDati.Decimale, 50))
            cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro("@ConfermatoPOS", MyCastDB.tipiDati.Decimale, 50))
            cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro("@ConfermatoCARTA", MyCastDB.tipiDati.Decimale, 50))
            cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro("@ConfermatoASSEGNI", MyCastDB.tipiDati.Decimale, 50))
            cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro("@ConfermatoALTRO", MyCastDB.tipiDati.Decimale, 50))

            cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro("@Utente", MyCastDB.tipiDati.Testo, 50))
            cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro("@Note", MyCastDB.tipiDati.Testo, 255))
            cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro("@SyncCS", MyCastDB.tipiDati.Testo, 10))


            cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro("@UserIns", MyCastDB.tipiDati.Testo, 50))
            cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro("@DataIns", MyCastDB.tipiDati.Data, 50))
            cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro("@UserMod", MyCastDB.tipiDati.Testo, 50))
            cmdInserisciTirella.Parameters.Add(MyCastDB.NuovoParametro("@DataMod", MyCastDB.tipiDati.Data, 50))

            ' The row key is date and shop only, so there is one Tirella per shop per day
            ' regardless of register. The computed totals, the confirmed amounts, the note and the
            ' sync state are all overwritten.
            cmdAggiornaTirella = MyCastDB.NuovoCommand("UPDATE Tirella SET " & _
                                                      "[TotaleCONT]=@TotaleCONT" & _
                                                                ",[TotalePOS]=@TotalePOS" & _
                                                                ",[TotaleCARTA]=@TotaleCARTA" & _
                                                                ",[TotaleASSEGNI]=@TotaleASSEGNI" & _
                                                                ",[TotaleALTRO]=@TotaleALTRO" & _
                                                                ",[ConfermatoCONT]=@ConfermatoCONT" & _
                                                                ",[ConfermatoPOS]=@ConfermatoPOS" & _
                                                                ",[ConfermatoCARTA]=@ConfermatoCARTA" & _
                                                                ",[ConfermatoASSEGNI]=@ConfermatoASSEGNI" & _
                                                                ",[ConfermatoALTRO]=@ConfermatoALTRO" & _
                                                                ",[Utente]=@Utente" & _
                                                                ",[Note]=@Note" & _
                                                                ",[SyncCS]=@SyncCS" & _
                                                                ",UserMod = @UserMod" & _
                                                                ", DataMod = @DataMod " & _
                                                                "WHERE ((Data = @Data) AND (IDNegozio = @IDNegozio))")

            cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro("@TotaleCONT", MyCastDB.tipiDati.Decimale, 50))
            cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro("@TotalePOS", MyCastDB.tipiDati.Decimale, 50))
            cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro("@TotaleCARTA", MyCastDB.tipiDati.Decimale, 50))
            cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro("@TotaleASSEGNI", MyCastDB.tipiDati.Decimale, 50))
            cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro("@TotaleALTRO", MyCastDB.tipiDati.Decimale, 50))

            cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro("@ConfermatoCONT", MyCastDB.tipiDati.Decimale, 50))
            cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro("@ConfermatoPOS", MyCastDB.tipiDati.Decimale, 50))
            cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro("@ConfermatoCARTA", MyCastDB.tipiDati.Decimale, 50))
            cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro("@ConfermatoASSEGNI", MyCastDB.tipiDati.Decimale, 50))
            cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro("@ConfermatoALTRO", MyCastDB.tipiDati.Decimale, 50))

            cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro("@Utente", MyCastDB.tipiDati.Testo, 50))
            cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro("@Note", MyCastDB.tipiDati.Testo, 255))
            cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro("@SyncCS", MyCastDB.tipiDati.Testo, 10))

            cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro("@UserMod", MyCastDB.tipiDati.Testo, 50))
            cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro("@DataMod", MyCastDB.tipiDati.Data, 50))
            cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro("@Data", MyCastDB.tipiDati.Data, 50))
            cmdAggiornaTirella.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))

            ' Changes only the state and audit fields of one receipt header.
            cmdAggiornaTestataSC = MyCastDB.NuovoCommand("UPDATE ScontrinoT SET Stato = @Stato, UserMod = @UserMod, DataMod = @DataMod WHERE (IDScontrinoTServer = @IDScontrinoTServer)")
            cmdAggiornaTestataSC.Parameters.Add(MyCastDB.NuovoParametro("@Stato", MyCastDB.tipiDati.Testo, 5))
            cmdAggiornaTestataSC.Parameters.Add(MyCastDB.NuovoParametro("@UserMod", MyCastDB.tipiDati.Testo, 50))
            cmdAggiornaTestataSC.Parameters.Add(MyCastDB.NuovoParametro("@DataMod", MyCastDB.tipiDati.Data, 50))
            cmdAggiornaTestataSC.Parameters.Add(MyCastDB.NuovoParametro("@IDScontrinoTServer", MyCastDB.tipiDati.Intero, 50))

            cmdAggiornaRigheSc = MyCastDB.NuovoCommand("UPDATE ScontrinoD SET Stato = @Stato, UserMod = @UserMod, DataMod = @DataMod WHERE (IDScontrinoTServer = @IDScontrinoTServer)")
            cmdAggiornaRigheSc.Parameters.Add(MyCastDB.NuovoParametro("@Stato", MyCastDB.tipiDati.Testo, 5))
            cmdAggiornaRigheSc.Parameters.Add(MyCastDB.NuovoParametro("@UserMod", MyCastDB.tipiDati.Testo, 50))
            cmdAggiornaRigheSc.Parameters.Add(MyCastDB.NuovoParametro("@DataMod", MyCastDB.tipiDati.Data, 50))
            cmdAggiornaRigheSc.Parameters.Add(MyCastDB.NuovoParametro("@IDScontrinoTServer", MyCastDB.tipiDati.Intero, 50))

        End Sub
#End Region

#Region "Servizi"

        ''' <summary>
        ''' Runs the totals query and adds each returned receipt's amounts to the total fields and
        ''' its ID to mListaIDScontrini. With no matching receipts, the fields and the list stay
        ''' unchanged.
        ''' </summary>
        Private Sub CalcolaTotaleGiornata()
            Dim rdr As DbDataReader = Nothing

            Try

                'Inizializzo le variabili totalizzatice
                Using Cn = SQLDatabase.getNewOpenConnection()
                    ' A new connection is opened per call and disposed by Using; the command keeps
                    ' a reference to it afterwards.
                    cmdCalcolaTotale.Connection = Cn

                    ' The day's bounds are built by concatenating the date with a time string and
                    ' converting it back through CDate.
                    cmdCalcolaTotale.Parameters("@DataIni").Value = CDate(mData.Date & " 00:00:00")
                    cmdCalcolaTotale.Parameters("@DataFine").Value = CDate(mData.Date & " 23:59:59")
                    cmdCalcolaTotale.Parameters("@IDNegozio").Value = mIDNegozio

                    ' Set under the same condition that created the parameter in init; otherwise
                    ' the indexer would not find @NumeroCassa.
                    If mNrCassa >= 0 Then cmdCalcolaTotale.Parameters("@NumeroCassa").Value = mNrCassa
                    cmdCalcolaTotale.Parameters("@Annullato").Value = ScontrinoManager.Scontrino.StatoScontrino.AN.ToString
                    cmdCalcolaTotale.Parameters("@ChiusoAnnullato").Value = ScontrinoManager.Scontrino.StatoScontrino.CH_AN.ToString


                    rdr = cmdCalcolaTotale.ExecuteReader()

                    If rdr.HasRows Then
                        Do While rdr.Read()
                            ' The receipt ID is recorded for Salva, which later closes exactly
                            ' these receipts.
                            mListaIDScontrini.Add(rdr("IDScontrinoTServer"))
                            ' Reader values are Object and are converted implicitly when added to
                            ' the Decimal fields.
                            mTotaleCONT += rdr("VersatoCONT")
                            mTotalePOS += rdr("VersatoPOS")
                            mTotaleCARTA += rdr("VersatoCARTA")
                            mTotaleASSEGNI += rdr("VersatoASSEGNI")
                            mTotaleALTRO += rdr("VersatoALTRO")
                            mTotaleVendite += rdr("Vend")
                            mTotaleResi += rdr("Resi")
                        Loop
                    End If
                    ' The reader is closed before the Using disposes the connection; the Finally
                    ' block covers the case where an exception skips this line.
                    rdr.Close()
                End Using
            Catch myEx As Exception
                ' Errors are logged and then passed on to the caller, so partial totals and IDs
                ' are not used as if complete.
                MyLog.SystemError("Tirella", "Errore in CalcolaTotaleGiornata" & mIDNegozio & "_" & mData, myEx)
                Throw
            Finally
                ' Closes a reader left open by an exception between ExecuteReader and the explicit
                ' Close.
                If rdr IsNot Nothing Then
                    If rdr.IsClosed = False Then rdr.Close()
                End If

            End Try

        End Sub


        ''' <summary>
        ''' Runs the item-count query and stores the net quantity in mNrCapi, replacing any earlier
        ''' value rather than adding to it.
        ''' </summary>
        Private Sub CalcolaCapiGiornata()

            Try

                'Inizializzo le variabili totalizzatici
                Using Cn = SQLDatabase.getNewOpenConnection()
                    cmdCalcolaCapi.Connection = Cn

                    cmdCalcolaCapi.Parameters("@Annullato").Value = _
                        ScontrinoManager.Scontrino.StatoScontrino.AN.ToString
                    cmdCalcolaCapi.Parameters("@ChiusoAnnullato").Value = _
                        ScontrinoManager.Scontrino.StatoScontrino.CH_AN.ToString
                    cmdCalcolaCapi.Parameters("@Cancellato").Value = _
                        ScontrinoManager.Scontrino.StatoScontrino.EL.ToString
                    cmdCalcolaCapi.Parameters("@ChiusoCancellato").Value = _
                        ScontrinoManager.Scontrino.StatoScontrino.CH_EL.ToString
                    cmdCalcolaCapi.Parameters("@DataIni").Value = CDate(mData.Date & " 00:00:00")
                    cmdCalcolaCapi.Parameters("@DataFine").Value = CDate(mData.Date & " 23:59:59")
                    ' Reads the store through the IDNegozio property, which returns the same
                    ' mIDNegozio field.
                    cmdCalcolaCapi.Parameters("@IDNegozio").Value = IDNegozio

                    If mNrCassa >= 0 Then cmdCalcolaCapi.Parameters("@NumeroCassa").Value = mNrCassa


                    ' SUM over no rows gives NULL, which comes back as DBNull.Value, so a day
                    ' without receipts sets mNrCapi to 0. Each ExecuteScalar call reruns the
                    ' query.
                    If cmdCalcolaCapi.ExecuteScalar() Is Nothing OrElse cmdCalcolaCapi.ExecuteScalar() Is DBNull.Value Then
                        mNrCapi = 0

                    Else
                        mNrCapi = cmdCalcolaCapi.ExecuteScalar()
                    End If

                End Using
            Catch myEx As Exception
                MyLog.SystemError("frmTotaliSC", "Errore in CalcolaCapiGiornata " & IDNegozio & "_" & mData.Date, myEx)
                Throw
            End Try

        End Sub

        ''' <summary>
        ''' Saves the closing and closes the receipts in one transaction. It first updates the day's
        ''' Tirella row or inserts one, then sets every receipt in mListaIDScontrini to a closed
        ''' state. The totals and the ID list must already have been filled by
        ''' CalcolaTotaleGiornata; Salva does not recompute them.
        ''' </summary>
        Public Sub Salva(ByVal ConfermatoCONT As Decimal, ByVal ConfermatoPOS As Decimal, ByVal ConfermatoCARTA As Decimal, ByVal ConfermatoASSEGNI As Decimal, ByVal ConfermatoALTRO As Decimal, ByVal Note As String, ByVal Operatore As String)

            ' The arguments are copied into fields first, so they stay in place even if the save
            ' fails.
            mNote = Note
            mOperatore = Operatore
            mConfermatoCARTA = ConfermatoCARTA
            mConfermatoPOS = ConfermatoPOS
            mConfermatoCONT = ConfermatoCONT
            mConfermatoASSEGNI = ConfermatoASSEGNI
            mConfermatoALTRO = ConfermatoALTRO

            Try
                ' The connection opened inside this scope takes part in the ambient transaction.
                ' If Complete is not reached, disposing the scope rolls back the Tirella write and
                ' every receipt state change together.
                Using tsTirella As New Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, SQLDatabase.objTO)

                    Using Cn = SQLDatabase.getNewOpenConnection()

                        ' Stores the totals that the Calcola methods accumulated earlier, not
                        ' freshly queried values.
                        cmdAggiornaTirella.Parameters("@TotaleCONT").Value = mTotaleCONT
                        cmdAggiornaTirella.Parameters("@TotalePOS").Value = mTotalePOS
                        cmdAggiornaTirella.Parameters("@TotaleCARTA").Value = mTotaleCARTA
                        cmdAggiornaTirella.Parameters("@TotaleASSEGNI").Value = mTotaleASSEGNI
                        cmdAggiornaTirella.Parameters("@TotaleALTRO").Value = mTotaleALTRO

                        cmdAggiornaTirella.Parameters("@ConfermatoCONT").Value = mConfermatoCONT
                        cmdAggiornaTirella.Parameters("@ConfermatoPOS").Value = mConfermatoPOS
                        cmdAggiornaTirella.Parameters("@ConfermatoCARTA").Value = mConfermatoCARTA
                        cmdAggiornaTirella.Parameters("@ConfermatoASSEGNI").Value = mConfermatoASSEGNI
                        cmdAggiornaTirella.Parameters("@ConfermatoALTRO").Value = mConfermatoALTRO

                        cmdAggiornaTirella.Parameters("@Utente").Value = mOperatore
                        cmdAggiornaTirella.Parameters("@Note").Value = mNote
                        cmdAggiornaTirella.Parameters("@SyncCS").Value = mSyncCS

                        cmdAggiornaTirella.Parameters("@UserMod").Value = CurrentUser.GetInstance.Nome
                        cmdAggiornaTirella.Parameters("@DataMod").Value = Now()

                        ' The update matches Data against the date part only, with the shop ID
                        ' completing the key.
                        cmdAggiornaTirella.Parameters("@Data").Value = mData.Date
                        cmdAggiornaTirella.Parameters("@IDNegozio").Value = mIDNegozio

                        cmdAggiornaTirella.Connection = Cn

                        ' A zero row count means no Tirella exists for this shop and date, so the
                        ' insert path is taken.
                        If cmdAggiornaTirella.ExecuteNonQuery() = 0 Then
                            'Se non c'è nessuna entry da aggiornare, bisogna inserire la testata.
                            cmdInserisciTirella.Parameters("@IDTirella").Value = CInt(ContatoreManager.getInstance.getLngContatore(SQLDatabase.getDefaultOpenConnection, "Tirella"))
                            cmdInserisciTirella.Parameters("@IDNegozio").Value = mIDNegozio
                            cmdInserisciTirella.Parameters("@Data").Value = mData

                            ' These properties return the same mTotale fields used for the update.
                            cmdInserisciTirella.Parameters("@TotaleCONT").Value = TotaleCONT
                            cmdInserisciTirella.Parameters("@TotalePOS").Value = TotalePOS
                            cmdInserisciTirella.Parameters("@TotaleCARTA").Value = TotaleCARTA
                            cmdInserisciTirella.Parameters("@TotaleASSEGNI").Value = TotaleASSEGNI
                            cmdInserisciTirella.Parameters("@TotaleALTRO").Value = TotaleALTRO

                            cmdInserisciTirella.Parameters("@ConfermatoCONT").Value = mConfermatoCONT
                            cmdInserisciTirella.Parameters("@ConfermatoPOS").Value = mConfermatoPOS
                            cmdInserisciTirella.Parameters("@ConfermatoCARTA").Value = mConfermatoCARTA
                            cmdInserisciTirella.Parameters("@ConfermatoASSEGNI").Value = mConfermatoASSEGNI
                            cmdInserisciTirella.Parameters("@ConfermatoALTRO").Value = mConfermatoALTRO

                            cmdInserisciTirella.Parameters("@Utente").Value = mOperatore
                            cmdInserisciTirella.Parameters("@Note").Value = mNote

                            cmdInserisciTirella.Parameters("@SyncCS").Value = mSyncCS
                            cmdInserisciTirella.Parameters("@UserIns").Value = CurrentUser.GetInstance.Nome
                            cmdInserisciTirella.Parameters("@DataIns").Value = Now()
                            cmdInserisciTirella.Parameters("@UserMod").Value = CurrentUser.GetInstance.Nome
                            cmdInserisciTirella.Parameters("@DataMod").Value = Now()
                            cmdInserisciTirella.Connection = Cn

                            cmdInserisciTirella.ExecuteNonQuery()

                        End If


                        ' A single manager is reused for the sync-state change on every receipt in
                        ' the loop.
                        Dim scMan As ScontrinoManager = New ScontrinoManager(myLstOfThread)
                        For Each ID As Integer In mListaIDScontrini
                            ' Each receipt is loaded to read its current state, which decides the
                            ' closed state written below.
                            Dim sc As ScontrinoManager.Scontrino = New ScontrinoManager.Scontrino(ID, myLstOfThread, True, True)

                            ' Cancelled states (AN, CH_AN) become CH_AN, deleted states (EL,
                            ' CH_EL) become CH_EL, and any other state becomes CH. Running the
                            ' loop again therefore leaves already-closed receipts in the same
                            ' closed state.
                            If sc.Stato = ScontrinoManager.Scontrino.StatoScontrino.AN Or sc.Stato = ScontrinoManager.Scontrino.StatoScontrino.CH_AN Then
                                cmdAggiornaTestataSC.Parameters("@Stato").Value = ScontrinoManager.Scontrino.StatoScontrino.CH_AN
                                cmdAggiornaRigheSc.Parameters("@Stato").Value = ScontrinoManager.Scontrino.StatoScontrino.CH_AN
                            ElseIf sc.Stato = ScontrinoManager.Scontrino.StatoScontrino.EL Or sc.Stato = ScontrinoManager.Scontrino.StatoScontrino.CH_EL Then
                                cmdAggiornaTestataSC.Parameters("@Stato").Value = ScontrinoManager.Scontrino.StatoScontrino.CH_EL
                                cmdAggiornaRigheSc.Parameters("@Stato").Value = ScontrinoManager.Scontrino.StatoScontrino.CH_EL
                            Else
                                cmdAggiornaTestataSC.Parameters("@Stato").Value = ScontrinoManager.Scontrino.StatoScontrino.CH
                                cmdAggiornaRigheSc.Parameters("@Stato").Value = ScontrinoManager.Scontrino.StatoScontrino.CH
                            End If
                            cmdAggiornaTestataSC.Parameters("@UserMod").Value = CurrentUser.GetInstance.Nome
                            cmdAggiornaTestataSC.Parameters("@DataMod").Value = Now()
                            cmdAggiornaTestataSC.Parameters("@IDScontrinoTServer").Value = ID

                            ' Header and line updates run on Cn so they belong to the same
                            ' transaction as the Tirella write.
                            cmdAggiornaTestataSC.Connection = Cn
                            cmdAggiornaTestataSC.ExecuteNonQuery()

                            cmdAggiornaRigheSc.Parameters("@UserMod").Value = CurrentUser.GetInstance.Nome
                            cmdAggiornaRigheSc.Parameters("@DataMod").Value = Now()
                            cmdAggiornaRigheSc.Parameters("@IDScontrinoTServer").Value = ID
                            cmdAggiornaRigheSc.Connection = Cn
                            cmdAggiornaRigheSc.ExecuteNonQuery()

                            ' In CLIENT mode the receipt's sync state is set to "NEW" through
                            ' ScontrinoManager after the local update.
                            If CFGManager.Modalita.ToUpper = "CLIENT" Then scMan.CambiaStatoSync(ID, "NEW")
                        Next

                    End Using
                    ' Marks the transaction for commit; this runs only when every update and
                    ' insert above has succeeded.
                    tsTirella.Complete()
                End Using
            Catch myEx As Exception
                MyLog.SystemError("Tirella", "Errore in registrazione Chiusura giornata.", myEx)
                ' As in the two Calcola methods, a failure here reaches the caller after being
                ' logged.
                Throw New Exception("Errore in registrazione Chiusura giornata.", myEx)
            End Try
        End Sub
#End Region


    End Class

End Class
End Namespace
