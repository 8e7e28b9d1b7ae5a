' Imports DataTables received from a client into the local stores for invoices, promo article
' headers and lines, promotions, fidelity cards with their movements and balances, discount
' vouchers, and price list headers and lines. Most methods walk the table row by row and pass each
' row's columns to a shared create, update or save method of the matching manager. After each row
' they raise OperazioneInCorso, and in a Finally they raise OperazioneCompletata. Any failure
' stops the loop at that row and is rethrown wrapped, with the original as inner exception. Option
' Strict Off lets the Object values read from DataRow columns go straight into typed parameters
' through implicit conversion.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Threading
Imports System.ServiceModel
Imports System.Reflection
Imports ICSharpCode.SharpZipLib.Zip
Imports System.IO.Compression
Imports DorvoRio.Manager.Articoli
Imports DorvoRio.Manager.ListiniPrezzi
Imports DorvoRio.Manager.Compatibilita
Imports DorvoRio.Manager.Arrivi
Imports DorvoRio.Manager.Fornitori
Imports DorvoRio.Manager.Comuni

Namespace Manager

    Partial Public Class SyncManager

#Region "Manager"
#End Region

#Region "Importazione DataTable da Cliente"

#Region "Scontrini/Fatture/DDT"


        ''' <summary>
        ''' Hands the whole table to a new FatturaManager built with myLstOfThread, kept in the FatM
        ''' field only for the call. Unlike the other imports here, it raises no progress or
        ''' completion events.
        ''' </summary>
        Public Sub importaDTFatture(ByVal DT As DataTable)
            Try
                FatM = New Fattura.FatturaManager(myLstOfThread)
                FatM.ImportaFatture(DT)
                FatM = Nothing
            Catch ex As Exception
                Throw New Exception("Errore durante l'importazione delle fatture: ", ex)
            End Try
        End Sub
#End Region

#Region "Promozioni"
        ''' <summary>
        ''' Saves each row as a promo article header through PromoArticolo.salvaArticoloPromoT,
        ''' passing the row's own ID so the local record keeps the client's identifier. Columns go
        ''' through unconverted, so a DBNull value reaches the save method as is.
        ''' </summary>
        Public Sub importaDTPromoArticoliT(ByVal DT As DataTable)
            Try
                Dim p As Integer
                For Each r As DataRow In DT.Rows
                    PromoArticolo.salvaArticoloPromoT(r("Codice"), r("Descrizione"), r("InizioValidita"), r("FineValidita"), r("QtaVendita"), r("QtaPromo"), r("PrzVendita"), r("PrzPromo"), r("Note"), r("Stato"), r("ID"))
                    p += 1
                    ' The total is reported as Rows.Count + 1, so progress never reaches the total
                    ' inside the loop: with 4 rows the events report 1/5, 2/5, 3/5 and 4/5.
                    RaiseEvent OperazioneInCorso(p, DT.Rows.Count + 1)
                Next
            Catch ex As Exception
                Throw New Exception("Errore durante l'importazione delle Promo Articoli Testate: ", ex)
            Finally
                ' Raised in Finally, so listeners are told the operation ended even when a row
                ' fails and the wrapped exception is about to propagate.
                RaiseEvent OperazioneCompletata()
            End Try
        End Sub

        ''' <summary>
        ''' Saves each promo article line through salvaArticoloPromoD, with IDT as the first
        ''' argument and the row's own ID as the last, plus the article, size, colour, year and
        ''' season columns.
        ''' </summary>
        Public Sub importaDTPromoArticoliD(ByVal DT As DataTable)
            Try
                Dim p As Integer
                Dim IDp As Long = Nothing
                Dim codName As String = Nothing
                For Each r As DataRow In DT.Rows
                    PromoArticolo.salvaArticoloPromoD(r("IDT"), r("Articolo"), r("Taglia"), r("Colore"), r("Anno"), r("Stagione"), r("Stato"), r("ID"))
                    p += 1
                    RaiseEvent OperazioneInCorso(p, DT.Rows.Count + 1)
                Next
            Catch ex As Exception
                Throw New Exception("Errore durante l'importazione delle Promo Articolo Righe: ", ex)
            Finally
                RaiseEvent OperazioneCompletata()
            End Try
        End Sub


        ''' <summary>
        ''' Upserts promotions, matched on Descrizione rather than on IDPromo. An existing
        ''' description is updated, with IDPromo passed along; a new one is created, with IDPromo
        ''' passed as the last argument.
        ''' </summary>
        Public Sub importaDTPromozioni(ByVal DT As DataTable)
            Try
                Dim p As Integer
                Dim IDp As Long = Nothing
                Dim codName As String = Nothing
                For Each r As DataRow In DT.Rows
                    IDp = r("IDPromo")
                    codName = r("Descrizione")
                    ' Because the match is by description, two rows with the same Descrizione give
                    ' one create followed by one update of that same promotion. In that case the
                    ' second row's values win.
                    If PromozioniManager.esistePromozione(codName) Then
                        ' Only the validity dates are converted from DBNull to a null date. Every
                        ' other column is passed raw, so they are expected to hold values.
                        PromozioniManager.aggiornaPromozione(IDp, codName, r("PuntiRichiesti"), r("PuntiPerEuro"), r("EuroPerPunto"), Functions.DBNull2NullDate(r("InizioValidita")), Functions.DBNull2NullDate(r("FineValidita")), r("PuntiCumulabili"), r("PuntiCompleanno"), r("ValoreScontoMax"), r("PercentualeSconto"), r("ValoreSconto"), r("scontaSuSingoloAcquisto"), r("AcquistoMinimo"), r("AcquistoMultiploDi"))

                    Else
                        PromozioniManager.creaPromozione(codName, r("PuntiRichiesti"), r("PuntiPerEuro"), r("EuroPerPunto"), Functions.DBNull2NullDate(r("InizioValidita")), Functions.DBNull2NullDate(r("FineValidita")), r("PuntiCumulabili"), r("PuntiCompleanno"), r("ValoreScontoMax"), r("PercentualeSconto"), r("ValoreSconto"), r("scontaSuSingoloAcquisto"), r("AcquistoMinimo"), r("AcquistoMultiploDi"), IDp)
                    End If
                    p += 1
                    RaiseEvent OperazioneInCorso(p, DT.Rows.Count + 1)
                Next
            Catch ex As Exception
                Throw New Exception("Errore durante l'importazione delle Promozioni: ", ex)
            Finally
                RaiseEvent OperazioneCompletata()
            End Try
        End Sub

#End Region

#Region "Fidelity Card"

        ''' <summary>
        ''' Hands the whole table to a new PromozioniManager instance's ImportaFidelity. Only the
        ''' completion event is raised here, with no per-row progress.
        ''' </summary>
        Public Sub importaDTFidelity(ByVal DT As DataTable)
            Try
                PRM = New PromozioniManager
                PRM.ImportaFidelity(DT)
                PRM = Nothing
            Catch ex As Exception
                Throw New Exception("Errore durante l'importazione delle Fidelity: ", ex)
            Finally
                RaiseEvent OperazioneCompletata()
            End Try
        End Sub

        ''' <summary>
        ''' Creates fidelity movements only for rows whose IDNegozio and IDClient pair is not
        ''' already stored. Importing the same table again therefore adds no duplicate movements.
        ''' </summary>
        Public Sub importaDTMovimentiFidelity(ByVal DT As DataTable)
            Try
                Dim p As Integer
                Dim CirFid As String = Nothing
                Dim idClient As Long = -1
                For Each r As DataRow In DT.Rows
                    CirFid = r("IDNegozio")
                    idClient = r("IDClient")
                    If Not PromozioniManager.esisteMovimentoFidelityClient(CirFid, idClient) Then

                        Dim codCard As String = r("CodiceCard")
                        Dim codCircuito As String = r("CodiceCircuito")
                        Dim tipoMov As PromozioniManager.tipoMovimentoPromo
                        ' TipoMov is matched against the enum member names with a case-sensitive
                        ' check. A name that is not defined maps to ALTRO: for example, a TipoMov
                        ' of "xyz" becomes ALTRO, and that row is then skipped.
                        If System.Enum.IsDefined(GetType(PromozioniManager.tipoMovimentoPromo), CStr(r("TipoMov"))) Then
                            tipoMov = System.Enum.Parse(GetType(PromozioniManager.tipoMovimentoPromo), r("TipoMov"))
                        Else
                            tipoMov = PromozioniManager.tipoMovimentoPromo.ALTRO
                        End If
                        ' Rows typed ALTRO are never created, whether ALTRO came from the data or
                        ' from the fallback above. They still count toward progress.
                        If tipoMov <> PromozioniManager.tipoMovimentoPromo.ALTRO Then
                            ' The client's ID is stored with the movement, so the existence check
                            ' above finds it on a later import. IDPromo, IDScontrinoTClient and
                            ' IDBuono may be null in the table. Punti and Data must hold values.
                            PromozioniManager.creaMovimentoFidelity(tipoMov, codCard, codCircuito, CirFid, Functions.DBNull2STR(r("Note")), Functions.DBNull2NullLong(r("IDPromo")), r("Punti"), Functions.DBNull2NullLong(r("IDScontrinoTClient")), "RIC", Functions.DBNull2STR(r("IDBuono")), -1, idClient, r("Data"), 0)
                        End If
                    End If
                    p += 1
                    RaiseEvent OperazioneInCorso(p, DT.Rows.Count + 1)
                Next
            Catch ex As Exception
                ' Unlike the other imports, this message also includes the inner exception's text.
                Throw New Exception("Errore durante l'importazione dei Movimenti Fidelity: " & ex.Message, ex)
            Finally
                RaiseEvent OperazioneCompletata()
            End Try
        End Sub

        ''' <summary>
        ''' Branches on CFGManager.Modalita, compared case-insensitively with "SERVER". In server
        ''' mode it only creates balances missing for the card, circuit and promo key, tagged
        ''' "SERVER". In any other mode it updates every row, tagged "RIC", and then records a sync
        ''' date.
        ''' </summary>
        Public Sub importaDTPromozioniFidelity(ByVal DT As DataTable)
            Dim Server As Boolean = CFGManager.Modalita.ToUpper = "SERVER"
            Dim p As Integer
            ' Carried across rows. A row with a null DataUltimoMovimento reuses the previous row's
            ' date, or 1900-01-01 if no earlier row had one.
            Dim DataUltimoMovimento As DateTime = DateSerial(1900, 1, 1)
            Dim codCard As String = Nothing
            Dim codCircuito As String = Nothing
            Dim IDPromo As Long = -1
            Try
                For Each r As DataRow In DT.Rows
                    IDPromo = r("IDpromo")
                    codCard = r("CodiceCard")
                    codCircuito = r("CodiceCircuito")
                    If Server Then
                        If Not r("DataUltimoMovimento") Is Nothing AndAlso _
                         r("DataUltimoMovimento") IsNot DBNull.Value Then DataUltimoMovimento = r("DataUltimoMovimento")
                        If Not PromozioniManager.esistePromozioneFidelity(codCard, codCircuito, IDPromo) Then
                            PromozioniManager.creaPromoFidelity(IDPromo, codCard, codCircuito, r("Punti"), r("Valore"), r("Stato"), DataUltimoMovimento, "SERVER")
                        End If
                    Else
                        If Not r("DataUltimoMovimento") Is Nothing AndAlso _
                        r("DataUltimoMovimento") IsNot DBNull.Value Then DataUltimoMovimento = r("DataUltimoMovimento")
                        PromozioniManager.aggiornaPromoFidelity(IDPromo, codCard, codCircuito, r("Punti"), r("Valore"), r("Stato"), DataUltimoMovimento, "RIC")
                    End If

                    p += 1
                    RaiseEvent OperazioneInCorso(p, DT.Rows.Count + 1)
                Next
                ' The starting value 1900-01-01 is already above Date.MinValue, so every
                ' non-server run makes this call, even with an empty table. It passes the date
                ' from the last row that had one, which is not necessarily the latest date in the
                ' table.
                If Not Server AndAlso DataUltimoMovimento > Date.MinValue Then
                    PromozioniManager.aggiornaSyncMovimentiFidelityClient(DataUltimoMovimento)
                End If
            Catch ex As Exception
                Throw New Exception("Errore durante l'importazione dei Movimenti Fidelity: ", ex)
            Finally
                RaiseEvent OperazioneCompletata()
            End Try
        End Sub

        ''' <summary>
        ''' Upserts discount vouchers keyed on CodiceBuono together with CodiceCircuito, always
        ''' tagged "SERVER". Issuer, user, notes and both dates may be null. ScontoPercentuale,
        ''' ScontoAValore and Annullato must hold values.
        ''' </summary>
        Public Sub importaDTBuoniSconto(ByVal DT As DataTable)
            Try
                Dim p As Integer
                Dim codCircuito As String = Nothing
                Dim codBuono As String = Nothing
                For Each r As DataRow In DT.Rows
                    codBuono = r("CodiceBuono")
                    codCircuito = r("CodiceCircuito")

                    If PromozioniManager.esisteBuonoSconto(codBuono, codCircuito) Then
                        PromozioniManager.aggiornaBuonoSconto(codBuono, codCircuito, _
                                                              r("ScontoPercentuale"), _
                                                              r("ScontoAValore"), _
                                                              Functions.DBNull2STR(r("EmessoDa")), _
                                                              Functions.DBNull2NullDate(r("EmessoIl")), _
                                                              Functions.DBNull2STR(r("UtilizzatoA")), _
                                                              Functions.DBNull2NullDate(r("UtilizzatoIl")), _
                                                              r("Annullato"), _
                                                              Functions.DBNull2STR(r("Note")), _
                                                              "SERVER")

                    Else
                        PromozioniManager.creaBuonoSconto(codBuono, codCircuito, _
                                                          r("ScontoPercentuale"), _
                                                          r("ScontoAValore"), _
                                                          Functions.DBNull2STR(r("EmessoDa")), _
                                                          Functions.DBNull2NullDate(r("EmessoIl")), _
                                                          Functions.DBNull2STR(r("UtilizzatoA")), _
                                                          Functions.DBNull2NullDate(r("UtilizzatoIl")), _
                                                          r("Annullato"), _
                                                          Functions.DBNull2STR(r("Note")), _
                                                          "SERVER")
                    End If

                    p += 1
                    RaiseEvent OperazioneInCorso(p, DT.Rows.Count + 1)
                Next
            Catch ex As Exception
                Throw New Exception("Errore durante l'importazione dei Buoni Sconto: ", ex)
            Finally
                RaiseEvent OperazioneCompletata()
            End Try
        End Sub
#End Region

#Region "Listini Prezzi"
        ''' <summary>
        ''' Saves each price list header under its IDListT and IDNegozio. The date range, priority
        ''' and notes may be null, while Nome, Attivo and Promozione are passed raw.
        ''' </summary>
        Public Sub importaDTListiniPrezziT(ByVal DT As DataTable)
            Try
                Dim p As Integer
                For Each r As DataRow In DT.Rows
                    ListinoPrezziManager.salvaListinoPrezziT(r("IDListT"), r("IDNegozio"), r("Nome"), Functions.DBNull2NullDate(r("DaData")), Functions.DBNull2NullDate(r("AData")), r("Attivo"), r("Promozione"), Functions.DBNull2NullLong(r("Priorita")), Functions.DBNull2STR(r("Note")))
                    p += 1
                    RaiseEvent OperazioneInCorso(p, DT.Rows.Count + 1)
                Next
            Catch ex As Exception
                Throw New Exception("Errore durante l'importazione delle Testate Listino Prezzi: ", ex)
            Finally
                RaiseEvent OperazioneCompletata()
            End Try
        End Sub

        ''' <summary>
        ''' Saves price list lines and, when StampaEtichettePrezziModificati is on, returns a label
        ''' for each article whose current price changed. The price is read for the configured shop,
        ''' at the current time, before and after the save. For example, 10.00 before and 9.50 after
        ''' adds a label carrying 9.50.
        ''' </summary>
        Public Function importaDTListiniPrezziD(ByVal DT As DataTable) As List(Of ArticoliManager.EtichettaArticolo)
            Dim rld As New List(Of ArticoliManager.EtichettaArticolo)
            Try
                Dim p As Integer
                For Each r As DataRow In DT.Rows
                    ' Nothing makes this 0. When the setting is off the value is never compared,
                    ' so the 0 has no effect.
                    Dim PrezzoBefore As Decimal = Nothing
                    If CFGManager.StampaEtichettePrezziModificati Then
                        PrezzoBefore = ListinoPrezziManager.getPrezzo(CFGManager.IDNegozio, r("IDArticolo"), Date.Now, 1, False, 0)
                    End If
                    ListinoPrezziManager.salvaListinoPrezziD(r("IDListD"), r("IDListT"), r("IDArticolo"), r("Prezzo"), Functions.DBNull2NullDec(r("Sconto")), Functions.DBNull2NullDec(r("Deduzione")), Functions.DBNull2NullDec(r("DaQta")), Functions.DBNull2NullDec(r("AQta")), r("Attivo"), Functions.DBNull2STR(r("Note")))
                    If CFGManager.StampaEtichettePrezziModificati Then
                        Dim Prezzo As Decimal = ListinoPrezziManager.getPrezzo(CFGManager.IDNegozio, r("IDArticolo"), Date.Now, 1, False, 0)
                        ' An article appearing in several rows can add several labels, one for
                        ' each row that moved its price.
                        If PrezzoBefore <> Prezzo Then
                            rld.Add(New ArticoliManager.EtichettaArticolo(r("IDArticolo"), Prezzo))
                        End If
                    End If
                    p += 1
                    RaiseEvent OperazioneInCorso(p, DT.Rows.Count + 1)
                Next
            Catch ex As Exception
                Throw New Exception("Errore durante l'importazione delle Testate Listino Prezzi: ", ex)
            Finally
                RaiseEvent OperazioneCompletata()
            End Try
            ' Reached only when no exception was thrown. The list is empty when the setting is off
            ' or no price changed.
            Return rld
        End Function
#End Region


#End Region


    End Class

End Namespace
