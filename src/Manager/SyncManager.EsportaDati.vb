' Exports a shop's data in one pass, with every step run inside a single ambient transaction.
' CFGManager.Modalita picks the path. In "SERVER" mode up to 25 export routines run: options, then
' optionally the master data, then the movement data and the stock levels. In any other mode, 11
' movement and fidelity routines run. Each step can log its duration to frmDorvoRio.tm and raises
' SalvataggioInCorso(step, total) for progress. The method hands back the shared lstExpFiles list,
' stamps a sync date on the Negozio, and commits only if no step threw.
Imports System.Transactions
Imports System.Xml.Serialization
Imports System.ServiceModel

Namespace Manager
Partial Public Class SyncManager

    ''' <summary>
    ''' Questo metodo esporta dati nell'XML associato al Negozio
    ''' </summary>
    ''' <param name="Negozio">Negozio a cui esportare i dati</param>
    ''' <param name="SenzaAnagrafica">Se vero esporta soltanto i dati relativi ai Movimenti, altrimenti esporta ANCHE le anagrafiche</param>
    ''' <param name="TuttiGliArticoli">Se vero esporta giacenze per tutti gli articoli, altrimenti solo per quelli movimentati nell'intervallo</param>
    ''' <param name="SoloModificatiNelPeriodo">Se vero esporta le anagrafiche soltanto degli articoli modificati nell'intervallo</param>
    ''' <param name="daData">Data a partire dalla quale visualizzare dati</param>
    ''' <remarks>La DataFine è presa dalla data di ricezione dati dal server</remarks>
    Public Function esportaDati(ByVal Negozio As Manager.NegoziManager.Negozio, ByVal TuttiGliArticoli As Boolean, Optional ByVal SenzaAnagrafica As Boolean = False, Optional ByVal SoloModificatiNelPeriodo As Boolean = False, Optional ByVal daData As Date = #12:00:00 AM#) As List(Of String)
        ' Every exp* call below joins this Required scope, with options taken from
        ' SQLDatabase.objTO. Because Complete is called only at the end of the Try, an exception
        ' in any step leaves the scope uncompleted, and disposing it rolls back the whole export
        ' instead of keeping the steps that had already run.
        Using scope As New TransactionScope(Transactions.TransactionScopeOption.Required, fendalia.common.SQLDatabase.objTO)
            ' Adesso is the reference time of the run. It is written to dataRicezioneDaServer
            ' (server path, with master data) or dataInvioAServer (client path), so the next
            ' export can start from it. strTempo only holds each step's start time for the timing
            ' log.
            Dim Adesso As Date
            Dim strTempo As Date
            Adesso = Now
            Try
                ' The returned list is the shared lstExpFiles field. It is emptied first so that
                ' entries from an earlier call are not handed back again together with this run's.
                lstExpFiles.Clear()

                ' GetRandomFileName only produces a random name and creates nothing on disk. Each
                ' call stores a fresh value in the shared tmpDirName field before any export step
                ' runs.
                tmpDirName = IO.Path.GetRandomFileName

                ' Only the exact value "SERVER" selects the full export. Any other value,
                ' including an empty one, falls through to the client branch at the Else.
                If CFGManager.Modalita = "SERVER" Then
                    ' The total of 25 is the number of progress slots on the full path. Steps 1 to
                    ' 24 are reported in order and giacenze closes at 25 of 25. The optional Kit
                    ' and Touch steps do not add to the total.
                    Dim Passi = 25
                    RaiseEvent SalvataggioInCorso(0, Passi)

                    'TUTTI I PASSI EFFETTUATI

                    'PASSO 1 - Esportazione OPTIONS
                    strTempo = Now
                    ' Adesso is re-read right before the first step, so the stored sync date
                    ' matches the start of the export rather than the start of the transaction.
                    ' Note that expOptions receives its own separate Now reading, not Adesso.
                    Adesso = Now
                    expOptions(Negozio, Now, daData, SenzaAnagrafica)
                    ' The same pattern wraps every step: the duration from strTempo to Now is
                    ' logged only when CFGManager.TempiEsecuzione is on. The export itself runs
                    ' either way.
                    If CFGManager.TempiEsecuzione Then
                        frmDorvoRio.tm.add(strTempo, Now, "Esportazione Options")
                    End If
                    RaiseEvent SalvataggioInCorso(1, Passi)

                    ' With SenzaAnagrafica set, steps 2 to 13 (possessori through Touch) are
                    ' skipped entirely. Execution goes straight from options to scontrini.
                    If Not SenzaAnagrafica Then
                        'PASSO 2 - Esportazione PossessoriNegozi 
                        strTempo = Now
                        expPossessoriNegozi()
                        If CFGManager.TempiEsecuzione Then
                            frmDorvoRio.tm.add(strTempo, Now, "Esportazione Possessori Negozi")
                        End If
                        RaiseEvent SalvataggioInCorso(2, Passi)

                        'PASSO 3 - Esportazione NEGOZI
                        strTempo = Now
                        expNegozi()
                        If CFGManager.TempiEsecuzione Then
                            frmDorvoRio.tm.add(strTempo, Now, "Esportazione Negozi")
                        End If
                        RaiseEvent SalvataggioInCorso(3, Passi)

                        'PASSO 4 - Esportazione OPERATORI
                        strTempo = Now
                        expOperatori(Negozio)
                        If CFGManager.TempiEsecuzione Then
                            frmDorvoRio.tm.add(strTempo, Now, "Esportazione Operatori")
                        End If
                        RaiseEvent SalvataggioInCorso(4, Passi)

                        'PASSO 5 - Esportazione STAGIONI
                        strTempo = Now
                        expStagioni(Negozio)
                        If CFGManager.TempiEsecuzione Then
                            frmDorvoRio.tm.add(strTempo, Now, "Esportazione Stagioni")
                        End If
                        RaiseEvent SalvataggioInCorso(5, Passi)

                        'PASSO 6 - Esportazione Descrizione varianti 
                        strTempo = Now
                        expDesVar()
                        If CFGManager.TempiEsecuzione Then
                            frmDorvoRio.tm.add(strTempo, Now, "Esportazione DesVar")
                        End If
                        RaiseEvent SalvataggioInCorso(6, Passi)

                        'PASSO 7 - Esportazione IVA 
                        strTempo = Now
                        expIva()
                        If CFGManager.TempiEsecuzione Then
                            frmDorvoRio.tm.add(strTempo, Now, "Esportazione tblIva")
                        End If
                        RaiseEvent SalvataggioInCorso(7, Passi)

                        'PASSO 8 - Esportazione Marchi Negozio 
                        strTempo = Now
                        expMarchioNegozio(Negozio)
                        If CFGManager.TempiEsecuzione Then
                            frmDorvoRio.tm.add(strTempo, Now, "Esportazione Marchi Negozi")
                        End If
                        RaiseEvent SalvataggioInCorso(8, Passi)

                        'PASSO 9 - Esportazione ANAGRAFICHE
                        strTempo = Now
                        ' TuttiGliArticoli is used only here and by the barcode and spezzati calls
                        ' that follow. Every other step ignores it, including giacenze.
                        expArticoli(Negozio, TuttiGliArticoli, SoloModificatiNelPeriodo, daData)
                        If CFGManager.TempiEsecuzione Then
                            frmDorvoRio.tm.add(strTempo, Now, "Esportazione Articoli")
                        End If
                        RaiseEvent SalvataggioInCorso(9, Passi)

                        'PASSO 10 - Esportazione BARCODE
                        strTempo = Now
                        expBarCode(Negozio, TuttiGliArticoli, SoloModificatiNelPeriodo, daData)
                        If CFGManager.TempiEsecuzione Then
                            frmDorvoRio.tm.add(strTempo, Now, "Esportazione BarCodes")
                        End If
                        RaiseEvent SalvataggioInCorso(10, Passi)

                        'PASSO 11 - Esportazione SPEZZATI
                        strTempo = Now
                        expSpezzato(Negozio, TuttiGliArticoli, SoloModificatiNelPeriodo, daData)
                        If CFGManager.TempiEsecuzione Then
                            frmDorvoRio.tm.add(strTempo, Now, "Esportazione Spezzati")
                        End If
                        RaiseEvent SalvataggioInCorso(11, Passi)

                        'PASSO 12 - Esportazione KIT (se abilitato il modulo)
                        If CFGManager.KitAbilita Then
                            strTempo = Now
                            expKitArticolo(Negozio, False)
                            If CFGManager.TempiEsecuzione Then
                                frmDorvoRio.tm.add(strTempo, Now, "Esportazione Kit Articoli")
                            End If
                            ' The Kit step re-raises step 11 instead of advancing. The counter
                            ' therefore stays at 11 whether or not the module is enabled, and the
                            ' total of 25 stays correct in both cases.
                            RaiseEvent SalvataggioInCorso(11, Passi)
                        End If

                        'PASSO 13 - Esportazione TOUCH (se abilitato il modulo)
                        If CFGManager.TouchAbilitato Then
                            'Touch Categoria
                            strTempo = Now
                            ' The three Touch exports (categoria, stile, pulsante) run only as a
                            ' group. Like the Kit step, each one re-raises 11 so the progress
                            ' count does not change.
                            expTouchCategoria(Negozio, False)
                            If CFGManager.TempiEsecuzione Then
                                frmDorvoRio.tm.add(strTempo, Now, "Esportazione Touch Categoria")
                            End If
                            RaiseEvent SalvataggioInCorso(11, Passi)

                            'Touch Stile
                            strTempo = Now
                            expTouchStile(Negozio, False)
                            If CFGManager.TempiEsecuzione Then
                                frmDorvoRio.tm.add(strTempo, Now, "Esportazione Touch Stile")
                            End If
                            RaiseEvent SalvataggioInCorso(11, Passi)

                            'Touch Pulsante
                            strTempo = Now
                            expTouchPulsante(Negozio, False)
                            If CFGManager.TempiEsecuzione Then
                                frmDorvoRio.tm.add(strTempo, Now, "Esportazione Touch Pulsante")
                            End If
                            RaiseEvent SalvataggioInCorso(11, Passi)
                        End If

                    End If

                    'PASSO 14 - Esportazione SCONTRINI
                    strTempo = Now
                    ' Scontrini and every step after it run on the server path whatever
                    ' SenzaAnagrafica says. Only the progress numbering and the final giacenze
                    ' step depend on that flag.
                    expScontrini(Negozio, SoloModificatiNelPeriodo, daData)
                    If CFGManager.TempiEsecuzione Then
                        frmDorvoRio.tm.add(strTempo, Now, "Esportazione Scontrini")
                    End If

                    ' The progress total depends on the mode. With master data the count continues
                    ' at 12 of 25. In movements-only mode it restarts at 1 of 13, which covers the
                    ' 13 movement steps from scontrini to listini righe. For example, a
                    ' movements-only run shows 1/25 after options, then 1/13, 2/13 … 13/13.
                    If Not SenzaAnagrafica Then
                        RaiseEvent SalvataggioInCorso(12, Passi)
                    Else
                        RaiseEvent SalvataggioInCorso(1, 13)
                    End If

                    'PASSO 15 - Esportazione PROMO_SCONTRINI
                    strTempo = Now
                    expScontriniPromo(Negozio, SoloModificatiNelPeriodo, daData)
                    If CFGManager.TempiEsecuzione Then
                        frmDorvoRio.tm.add(strTempo, Now, "Esportazione Promo Scontrini")
                    End If
                    If Not SenzaAnagrafica Then
                        RaiseEvent SalvataggioInCorso(13, Passi)
                    Else
                        RaiseEvent SalvataggioInCorso(2, 13)
                    End If


                    'PASSO 16 - Esportazione TIRELLA
                    strTempo = Now
                    expTirella(Negozio, SoloModificatiNelPeriodo, daData)
                    If CFGManager.TempiEsecuzione Then
                        frmDorvoRio.tm.add(strTempo, Now, "Esportazione Tirella")
                    End If
                    If Not SenzaAnagrafica Then
                        RaiseEvent SalvataggioInCorso(14, Passi)
                    Else
                        RaiseEvent SalvataggioInCorso(3, 13)
                    End If


                    'PASSO 17 - Esportazione TRASFERIMENTI
                    strTempo = Now
                    expTrasferimenti(Negozio, SoloModificatiNelPeriodo, daData)
                    If CFGManager.TempiEsecuzione Then
                        frmDorvoRio.tm.add(strTempo, Now, "Esportazione Tasferimenti")
                    End If
                    If Not SenzaAnagrafica Then
                        RaiseEvent SalvataggioInCorso(15, Passi)
                    Else
                        RaiseEvent SalvataggioInCorso(4, 13)
                    End If

                    'PASSO 18 - Esportazione FATTURE
                    strTempo = Now
                    expFatture(Negozio, SoloModificatiNelPeriodo, daData)
                    If CFGManager.TempiEsecuzione Then
                        frmDorvoRio.tm.add(strTempo, Now, "Esportazione Fatture")
                    End If
                    If Not SenzaAnagrafica Then
                        RaiseEvent SalvataggioInCorso(16, Passi)
                    Else
                        RaiseEvent SalvataggioInCorso(5, 13)
                    End If
                    'PASSO 19 - Esportazione PROMOZIONI
                    strTempo = Now
                    ' From here to the end of the server path, the steps get only
                    ' SoloModificatiNelPeriodo and not daData. Promozioni, fidelity, buoni sconto,
                    ' promo articoli and listini filter without the start date.
                    expPromozioni(Negozio, SoloModificatiNelPeriodo)
                    If CFGManager.TempiEsecuzione Then
                        frmDorvoRio.tm.add(strTempo, Now, "Esportazione Promozioni")
                    End If
                    If Not SenzaAnagrafica Then
                        RaiseEvent SalvataggioInCorso(17, Passi)
                    Else
                        RaiseEvent SalvataggioInCorso(6, 13)
                    End If

                    'PASSO 20 - Esportazione FIDELITY
                    strTempo = Now
                    ' Unlike the client path, the server path exports fidelity data but not
                    ' fidelity movements. expMovimentiFidelity is called only in the Else branch.
                    expFidelity(Negozio, SoloModificatiNelPeriodo)
                    If CFGManager.TempiEsecuzione Then
                        frmDorvoRio.tm.add(strTempo, Now, "Esportazione Fidelity")
                    End If
                    If Not SenzaAnagrafica Then
                        RaiseEvent SalvataggioInCorso(18, Passi)
                    Else
                        RaiseEvent SalvataggioInCorso(7, 13)
                    End If
                    'PASSO 21 - Esportazione PROMOZIONI FIDELITY
                    strTempo = Now
                    expPromozioniFidelity(Negozio, SoloModificatiNelPeriodo)
                    If CFGManager.TempiEsecuzione Then
                        frmDorvoRio.tm.add(strTempo, Now, "Esportazione Promozioni Fidelity")
                    End If
                    If Not SenzaAnagrafica Then
                        RaiseEvent SalvataggioInCorso(19, Passi)
                    Else
                        RaiseEvent SalvataggioInCorso(8, 13)
                    End If


                    'PASSO 22 - Esportazione BUONISCONTO
                    strTempo = Now
                    expBuoniSconto(Negozio, SoloModificatiNelPeriodo)
                    If CFGManager.TempiEsecuzione Then
                        frmDorvoRio.tm.add(strTempo, Now, "Esportazione BuoniSconto")
                    End If
                    If Not SenzaAnagrafica Then
                        RaiseEvent SalvataggioInCorso(20, Passi)
                    Else
                        RaiseEvent SalvataggioInCorso(9, 13)
                    End If

                    'PASSO 23 - Esportazione Promo Articoli Testate
                    strTempo = Now
                    expPromoArticoliT(Negozio, SoloModificatiNelPeriodo)
                    If CFGManager.TempiEsecuzione Then
                        frmDorvoRio.tm.add(strTempo, Now, "Esportazione Promozioni Articoli Testate")
                    End If
                    If Not SenzaAnagrafica Then
                        RaiseEvent SalvataggioInCorso(21, Passi)
                    Else
                        RaiseEvent SalvataggioInCorso(10, 13)
                    End If
                    'PASSO 24 - Esportazione Promo Articoli Dettagli
                    strTempo = Now
                    expPromoArticoliD(Negozio, SoloModificatiNelPeriodo)
                    If CFGManager.TempiEsecuzione Then
                        frmDorvoRio.tm.add(strTempo, Now, "Esportazione Promozioni Articoli Righe")
                    End If
                    If Not SenzaAnagrafica Then
                        RaiseEvent SalvataggioInCorso(22, Passi)
                    Else
                        RaiseEvent SalvataggioInCorso(11, 13)
                    End If

                    'PASSO 25 - Esportazione Listini Prezzi Testate
                    strTempo = Now
                    expListiniPrezziT(Negozio, SoloModificatiNelPeriodo)
                    If CFGManager.TempiEsecuzione Then
                        frmDorvoRio.tm.add(strTempo, Now, "Esportazione Listini Prezzi Testate")
                    End If
                    If Not SenzaAnagrafica Then
                        RaiseEvent SalvataggioInCorso(23, Passi)
                    Else
                        RaiseEvent SalvataggioInCorso(12, 13)
                    End If
                    'PASSO 26 - Esportazione Listini Prezzi Righe
                    strTempo = Now
                    ' This is the last step shared by both server modes. In movements-only mode it
                    ' brings progress to 13 of 13, and nothing else is reported afterwards.
                    expListiniPrezziD(Negozio, SoloModificatiNelPeriodo)
                    If CFGManager.TempiEsecuzione Then
                        frmDorvoRio.tm.add(strTempo, Now, "Esportazione Listini Prezzi Righe")
                    End If
                    If Not SenzaAnagrafica Then
                        RaiseEvent SalvataggioInCorso(24, Passi)
                    Else
                        RaiseEvent SalvataggioInCorso(13, 13)
                    End If

                    'PASSO 27 - Esportazione GIACENZA
                    If Not SenzaAnagrafica Then
                        ' Stock levels are exported only when master data is included. daData is
                        ' passed through, so with the default #12:00:00 AM# (Date.MinValue, year
                        ' 1) there is no lower date bound from this argument.
                        strTempo = Now
                        expGiacenze(Negozio, SoloModificatiNelPeriodo, daData)
                        If CFGManager.TempiEsecuzione Then
                            frmDorvoRio.tm.add(strTempo, Now, "Esportazione Giacenza")
                        End If
                        ' This raises Passi as both arguments, giving 25 of 25, and marks the full
                        ' path as finished for progress listeners.
                        RaiseEvent SalvataggioInCorso(Passi, Passi)
                        ' The receive date is stamped only after a full export with master data. A
                        ' movements-only run leaves dataRicezioneDaServer unchanged. The stamp is
                        ' set before scope.Complete, so a later failure still leaves it changed on
                        ' the in-memory Negozio even though the transaction is rolled back.
                        Negozio.dataRicezioneDaServer = Adesso
                    End If


                Else

                    ' The client path has 11 fixed progress slots. Every step is called with only
                    ' the Negozio, so TuttiGliArticoli, SenzaAnagrafica, SoloModificatiNelPeriodo
                    ' and daData have no effect on this path.
                    Dim Passi = 11
                    RaiseEvent SalvataggioInCorso(0, Passi)

                    strTempo = Now
                    Adesso = Now
                    ' Here expOptions receives Nothing as its second argument and the run's Adesso
                    ' as the third. The server path passes Now, daData and SenzaAnagrafica
                    ' instead.
                    expOptions(Negozio, Nothing, Adesso)
                    If CFGManager.TempiEsecuzione Then
                        frmDorvoRio.tm.add(strTempo, Now, "Esportazione Options")
                    End If
                    RaiseEvent SalvataggioInCorso(1, Passi)

                    ' 2 SCONTRINI
                    strTempo = Now
                    ' Movement steps on this path run in a slightly different order from the
                    ' server path: trasferimenti comes before tirella.
                    expScontrini(Negozio)
                    If CFGManager.TempiEsecuzione Then
                        frmDorvoRio.tm.add(strTempo, Now, "Esportazione Scontrini")
                    End If
                    RaiseEvent SalvataggioInCorso(2, Passi)

                    ' 3 SCONTRINI PROMO
                    strTempo = Now
                    expScontriniPromo(Negozio)
                    If CFGManager.TempiEsecuzione Then
                        frmDorvoRio.tm.add(strTempo, Now, "Esportazione Promo Scontrini")
                    End If
                    RaiseEvent SalvataggioInCorso(3, Passi)

                    ' 4 TRASFERIMENTI
                    strTempo = Now
                    expTrasferimenti(Negozio)
                    If CFGManager.TempiEsecuzione Then
                        frmDorvoRio.tm.add(strTempo, Now, "Esportazione Trasferimenti")
                    End If
                    RaiseEvent SalvataggioInCorso(4, Passi)

                    ' 5 TIRELLA
                    strTempo = Now
                    expTirella(Negozio)
                    If CFGManager.TempiEsecuzione Then
                        frmDorvoRio.tm.add(strTempo, Now, "Esportazione Tirella")
                    End If
                    RaiseEvent SalvataggioInCorso(5, Passi)


                    'PASSO 6 - Esportazione MOVIMENTI D'INVENTARIO (Se abilitato il Modulo Inventario)
                    strTempo = Now
                    ' The inventory movements are exported only when ModuloInventario is enabled.
                    ' The timing entry and progress step 6 are still recorded when it is off, so
                    ' the count always reaches 11.
                    If CFGManager.ModuloInventario Then
                        expMovInv(Negozio)
                    End If
                    If CFGManager.TempiEsecuzione Then
                        frmDorvoRio.tm.add(strTempo, Now, "Esportazione Movimenti inventario")
                    End If
                    RaiseEvent SalvataggioInCorso(6, Passi)


                    'PASSO 7 - Esportazione FATTURE
                    strTempo = Now
                    expFatture(Negozio)
                    If CFGManager.TempiEsecuzione Then
                        frmDorvoRio.tm.add(strTempo, Now, "Esportazione Fatture")
                    End If
                    RaiseEvent SalvataggioInCorso(7, Passi)


                    'PASSO 8 - Esportazione FIDELITY
                    strTempo = Now
                    expFidelity(Negozio)
                    If CFGManager.TempiEsecuzione Then
                        frmDorvoRio.tm.add(strTempo, Now, "Esportazione Fidelity")
                    End If
                    RaiseEvent SalvataggioInCorso(8, Passi)

                    'PASSO 9 - Esportazione MOVIMENTI FIDELITY
                    strTempo = Now
                    ' Fidelity movements are exported only on the client path. It has no
                    ' equivalent among the server steps.
                    expMovimentiFidelity(Negozio)
                    If CFGManager.TempiEsecuzione Then
                        frmDorvoRio.tm.add(strTempo, Now, "Esportazione Movimenti Fidelity")
                    End If
                    RaiseEvent SalvataggioInCorso(9, Passi)

                    'PASSO 10 - Esportazione PROMOZIONI FIDELITY
                    strTempo = Now
                    expPromozioniFidelity(Negozio)
                    If CFGManager.TempiEsecuzione Then
                        frmDorvoRio.tm.add(strTempo, Now, "Esportazione Promozioni Fidelity")
                    End If
                    RaiseEvent SalvataggioInCorso(10, Passi)


                    'PASSO 11 - Esportazione BUONISCONTO
                    strTempo = Now
                    expBuoniSconto(Negozio)
                    If CFGManager.TempiEsecuzione Then
                        frmDorvoRio.tm.add(strTempo, Now, "Esportazione BuoniSconto")
                    End If
                    RaiseEvent SalvataggioInCorso(11, Passi)

                    ' The send date is stamped on every successful client run, just before the
                    ' transaction is completed. The next client export can then rely on it as the
                    ' point it last sent data.
                    Negozio.dataInvioAServer = Adesso

                End If

                ' Reached only if every step returned normally. Complete marks the transaction for
                ' commit, but the commit itself happens when End Using disposes the scope.
                scope.Complete()

            Catch ex As Exception
                ' Any failure in any step is logged and then rethrown wrapped in a new Exception,
                ' with the original as InnerException. Because Complete was skipped, the Using
                ' block rolls back all the steps. Neither SalvataggioCompletato nor the return
                ' below is reached.
                fendalia.common.MyLog.SystemError("esportaDati", "Errore nella funzione esporta dati! ", ex)
                Throw New Exception("Errore nella funzione esporta dati! ", ex)
            End Try

            ' This is raised only after a successful run. It fires after Complete but before End
            ' Using disposes the scope, so handlers still run inside the ambient transaction.
            RaiseEvent SalvataggioCompletato()
            ' The caller receives the shared lstExpFiles field itself rather than a copy. A later
            ' call to esportaDati clears it again, so callers that need the entries afterwards
            ' should copy them.
            Return lstExpFiles
        End Using
    End Function

End Class
End Namespace
