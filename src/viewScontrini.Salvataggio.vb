' Saves the receipt being edited in the article grid, either every row or only the selected rows.
' SalvaScontrino checks the store, the rows, the fiscal register date, brands, seasons, the sign
' of the total and the operator. It then orders the rows, builds a Scontrino from them and, when
' the fiscal register is in use, prints it there. Next come the payment details, the save with
' progress reported through the two handlers below, the extra prints and the promo evaluation. Its
' Finally block always restores the UI and decides how the form is reset.
Imports DorvoRio.Manager
Imports DorvoRio.Manager.ScontrinoManager
Imports DorvoRio.Manager.ScontrinoManager.Scontrino
Imports DorvoRio.Manager.ScontrinoManager.Scontrino.PromoScontrinoManager
Imports DorvoRio.Manager.NegoziManager
Imports DorvoRio.Manager.PromozioniManager
Imports DorvoRio.frmMsgBox.tipoFinestra
Imports DorvoRio.frmMsgBox.defaultposition
Imports Microsoft.VisualBasic.FileIO
Imports System.IO
Imports Microsoft.Win32
Imports Janus.Windows.GridEX
Imports System.Runtime.InteropServices
Imports System.ServiceModel
Imports DorvoRio.fendalia.common
Imports MRG.Controls.UI
Imports DorvoRio.LoadDgvSetting

Partial Public Class viewScontrini
    Inherits DorvoRio.viewBase

#Region " Ciclo di vita dell'applicazione - Eventi del Form"

#Region " Salvataggio Scontrino "

    ''' <summary>
    ''' Every Exit Sub and Return below still runs the Finally block, which re-enables the controls.
    ''' With no error recorded, that block takes the branch where DatiInviatiAllaCassa is False, so
    ''' the grid stays open for editing.
    ''' </summary>
    Private Sub SalvaScontrino()
        Dim myError As String = Nothing
        ' The wait form is created up front so that the Finally block can close and dispose it
        ' whether or not it was ever shown.
        Dim frmWait As New frmSplashWait()
        Dim CS As Manager.CassaManager = Nothing
        Dim mioSCFiscale As Scontrino = Nothing
        Dim Deduzione As Boolean = False
        Dim prevDeduzione As Decimal = 0
        ' This flag starts False and is set True only after payment data are settled. The Finally
        ' block uses it to choose between closing the form and returning to the grid.
        Dim DatiInviatiAllaCassa As Boolean = False
        Dim lstFidelity As New List(Of Manager.PromozioniManager.Fidelity)
        Dim LstPromo As New List(Of Manager.ScontrinoManager.Scontrino.PromoScontrinoManager.PromoScontrino)
        Dim TotaleNegativo As Decimal
        Try
            ' Any half-typed cell edit is discarded so the rows read below hold only committed
            ' values.
            Me.gridArticoli.CancelCurrentEdit()
            ' Both save commands are disabled to stop a second save while this one runs. The
            ' Finally block turns them back on.
            Salva.Enabled = Janus.Windows.UI.InheritableBoolean.False
            Me.btnSalva.Enabled = False

            ' When scontrinoModificabile returns False, the save stops before any check or device
            ' access.
            If Not scontrinoModificabile(DatiInviatiAllaCassa) Then
                Exit Sub
            End If

            'Controlli dati negozio non definito
            If IDNegozio.Trim = "" Then
                frmMsgBox.MostraMessaggio("NEGOZIO NON DEFINITO. Impossibile salvare i dati.", Ok, Si, Nothing, Nothing)
                DatiInviatiAllaCassa = False
                Exit Sub
            End If

            ' Controllo Numero di righe inserite > 0
            If gridArticoli.GetDataRows.Length = 0 Then
                frmMsgBox.MostraMessaggio("NESSUNA RIGA INSERITA. Impossibile salvare i dati.", Ok, Si, Nothing, Nothing)
                DatiInviatiAllaCassa = False
                Exit Sub
            End If

            'Controllo Data Fiscale
            If ScontrinoFiscale And Manager.CFGManager.LeggiDatiDaCassa Then
                Dim dtCassaFiscale As Date

                CS = New Manager.CassaManager(CFGManager.TipoCassa, CFGManager.COMPorta, CFGManager.COMVelocita, CFGManager.GetCOMParita, CFGManager.COMDataBits, CFGManager.GetCOMStop, CFGManager.StampaBarcodeInScontrino)
                CS.MessaggiDebug = Manager.CFGManager.MessaggiDebugCassa
                Deduzione = CS.MonoDeduzione
                dtCassaFiscale = CS.DataCassaFiscale
                ' With the two-digit option, the comparison covers day, month and the last two
                ' characters of the year. Years that differ only in the hundreds therefore match.
                If CFGManager.ControlloAnnoDataFiscale2Caratteri Then
                    If Not dtCassaFiscale = Nothing Then
                        Dim dtSel As Date
                        Dim dtBack As Date
                        Dim Anno1 As String
                        Dim Anno2 As String
                        ' The round trip through ToShortDateString drops the register's time of
                        ' day, so only the date part is compared.
                        dtSel = CDate(dtCassaFiscale.ToShortDateString)
                        dtBack = Data
                        Anno1 = dtSel.Year.ToString("00")
                        ' Substring(Len - 2, 2) keeps the last two characters of the year text
                        ' produced by the "00" format.
                        Anno1 = Anno1.Substring(Len(Anno1) - 2, 2)
                        Anno2 = dtBack.Year.ToString("00")
                        Anno2 = Anno2.Substring(Len(Anno2) - 2, 2)
                        If dtSel.Day <> dtBack.Day Or dtSel.Month <> dtBack.Month Or Anno1 <> Anno2 Then
                            frmMsgBox.MostraMessaggio("LA DATA DELLA CASSA FISCALE E' DIVERSA DA QUELLA SELEZIONATA." & vbCrLf & "(data cassa : " & dtCassaFiscale.ToShortDateString & ", data selezionata: " & Data.ToShortDateString & ")" & vbCrLf & vbCrLf & "Impossibile inviare i dati alla cassa fiscale e salvare i dati.", Ok, Si, Nothing, Nothing)
                            DatiInviatiAllaCassa = False
                            Exit Sub
                        End If
                    End If
                Else
                    ' A register date equal to the default Date (Nothing) skips the check.
                    ' Otherwise the whole date, without its time, must equal the selected Data.
                    If Not dtCassaFiscale = Nothing AndAlso CDate(dtCassaFiscale.ToShortDateString) <> Data Then
                        frmMsgBox.MostraMessaggio("LA DATA DELLA CASSA FISCALE E' DIVERSA DA QUELLA SELEZIONATA." & vbCrLf & "(data cassa : " & dtCassaFiscale.ToShortDateString & ", data selezionata: " & Data.ToShortDateString & ")" & vbCrLf & vbCrLf & "Impossibile inviare i dati alla cassa fiscale e salvare i dati.", Ok, Si, Nothing, Nothing)
                        DatiInviatiAllaCassa = False
                        Exit Sub
                    End If
                End If
            End If

            'Controllo Articoli e Marchio
            If CFGManager.ScontriniControllaMarchio Then
                Try
                    ' Counts the rows whose InMarchi column is False. A failure in this count is
                    ' only logged and does not block the save.
                    Dim fl As New GridEXFilterCondition(gridArticoli.RootTable.Columns("InMarchi"), ConditionOperator.Equal, "False")
                    Dim countMarchi As Integer = CInt(gridArticoli.GetTotal(gridArticoli.RootTable.Columns("InMarchi"), AggregateFunction.Count, fl))
                    If countMarchi > 0 Then
                        If Not frmMsgBox.MostraMessaggio("Lo scontrino contiene " & countMarchi & " articoli di MARCHI NON ASSOCIATI al Negozio." & vbCrLf & "Vuoi salvare lo scontrino?", frmMsgBox.tipoFinestra.SiNo, No, Nothing, Nothing) Then
                            DatiInviatiAllaCassa = False
                            Exit Sub
                        End If
                    End If
                Catch ex As Exception
                    MyLog.SystemWarnig("viewSc", "Errore in recupero capi non dei marchi del negozio", ex)
                End Try
            End If

            Try
                ' Rows outside the current season are counted only when their Quantita is above
                ' zero, so pure return rows raise no warning.
                Dim flStagione As New GridEXFilterCondition(gridArticoli.RootTable.Columns("InStagione"), ConditionOperator.Equal, "False")
                ' Segnalo solo se è un articolo che non è "totalmente" di reso
                flStagione.AddCondition(New GridEXFilterCondition(gridArticoli.RootTable.Columns("Quantita"), ConditionOperator.GreaterThan, 0))
                Dim count_St As Integer = CInt(gridArticoli.GetTotal(gridArticoli.RootTable.Columns("InStagione"), AggregateFunction.Count, flStagione))
                If count_St > 0 Then
                    If Not frmMsgBox.MostraMessaggio("ATTENZIONE: lo scontrino contiene " & count_St.ToString & " articoli di STAGIONI DIVERSE dalla stagione di vendita '" & CFGManager.StagioneCorrente & "' corrente." & vbCrLf & vbCrLf & "Vuoi salvare lo scontrino?", frmMsgBox.tipoFinestra.SiNo, No, Nothing, Nothing) Then
                        ' Declining here leaves through Return. DatiInviatiAllaCassa is still
                        ' False at this point, so the Finally block behaves as for the other
                        ' aborts.
                        Return
                    End If
                End If
            Catch ex As Exception
                MyLog.SystemWarnig("viewSc", "Errore in recupero capi non in stagione", ex)
            End Try

            ' A negative total is allowed only after explicit confirmation.
            If CDec(Me.edTotale.Value) < 0 Then
                If Not frmMsgBox.MostraMessaggio("IMPORTO dello Scontrino NEGATIVO." & vbCrLf & "Vuoi veramente salvare lo scontrino?", frmMsgBox.tipoFinestra.SiNo, No, Nothing, Nothing) Then
                    DatiInviatiAllaCassa = False
                    Exit Sub
                End If
            End If

            ' Se richiesto, chiedo il nome dell'operatore prima di procedere
            Try
                ' The operator prompt appears only when operators are loaded and none is selected.
                ' An empty list skips it, and so does a combo with no data source.
                If CFGManager.ChiediOperatore AndAlso Me.cmbIDOperatore.DataSource IsNot Nothing Then
                    If CType(cmbIDOperatore.DataSource, List(Of Operatore)).Count > 0 AndAlso Me.cmbIDOperatore.SelectedItem Is Nothing Then

                        Dim idOperatoreSelezionato As Integer = -1
                        Dim frmSO As New frmRichiediOperatore(Me.IDNegozio, -1, False)

                        frmSO.ShowDialog(Me)
                        If frmSO.DialogResult = Windows.Forms.DialogResult.OK Then
                            idOperatoreSelezionato = frmSO.IDOperatore
                        End If
                        frmSO.Dispose()
                        ' Cancelling the dialog leaves the id at -1, and any id of zero or less
                        ' aborts the save. A valid id is written to the combo and copied onto
                        ' every row.
                        If idOperatoreSelezionato <= 0 Then
                            frmMsgBox.MostraMessaggio("OPERATORE NON DEFINITO. Impossibile salvare i dati.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                            Me.cmbIDOperatore.Select()
                            DatiInviatiAllaCassa = False
                            Exit Sub
                        Else
                            Me.cmbIDOperatore.Value = idOperatoreSelezionato
                            ImpostaOperatorePerTutteLeRighe(idOperatoreSelezionato)

                        End If
                    End If
                End If
            Catch ex As Exception
                MyLog.SystemWarnig("viewSc", "Errore in recupero operatore del negozio", ex)
            End Try

            'Blocca menu principale
            frmDorvoRio.AbilitazioneMenu(False)
            Me.TopRebar1.Enabled = False
            frmDorvoRio.uiTabVistaPanel.Enabled = False

            Me.Cursor = Cursors.WaitCursor

            frmWait.Show(frmDorvoRio)
            frmWait.Update()
            frmDorvoRio.PBAvanzamento.Maximum = 100
            frmDorvoRio.PBAvanzamento.Value = 0

            'Variabili del filtro grid
            TempoFiltroLog = Now

            Dim totFasciaExtra As Decimal

            'Riordino la lista delle righe.

            Dim importoRigaCorrente As Decimal = 0
            'lista temporanea di righe ordinate corretamente
            Dim listaRigheOrdinata As New List(Of GridEXRow)

            ' Decimal Nothing is 0, so the running sum starts at zero.
            Dim sommaimporto As Decimal = Nothing
            Dim indexUltimoElementoNeg As Integer = 0
            Try
                Dim lstRighe As New List(Of GridEXRow)

                'prendo le righe da salvare 
                If chkParziale.Checked Then
                    For Each indx As GridEXSelectedItem In Me.gridArticoli.SelectedItems
                        lstRighe.Add(indx.GetRow)
                    Next
                Else
                    lstRighe = Me.gridArticoli.GetRows.ToList
                End If

                ' Rows are reordered by running sum. A row is appended when the sum so far is
                ' positive, or when the sum is zero and the row is negative. Otherwise it is
                ' inserted near the front. Example with amounts -10, 30, -5: -10 is appended, 30
                ' goes in front of it, and -5 is appended, giving 30, -10, -5.
                For Each riga As GridEXRow In lstRighe
                    importoRigaCorrente = riga.Cells("Importo").Value
                    ' Every negative Importo is summed into totFasciaExtra. For example, rows of
                    ' -10 and -5 give -15, which is passed to the Scontrino constructor.
                    If importoRigaCorrente < 0 Then
                        totFasciaExtra = totFasciaExtra + importoRigaCorrente
                    End If
                    If sommaimporto > 0 Or (sommaimporto = 0 And importoRigaCorrente < 0) Then
                        'Inserisco in fondo alla lista la riga attuale
                        listaRigheOrdinata.Add(riga)
                        If sommaimporto > 0 Then
                            ' The count taken after each append while the sum is positive marks
                            ' where later front inserts go. The IIf clamps that position to zero.
                            indexUltimoElementoNeg = listaRigheOrdinata.Count
                        End If
                    Else
                        'Inserisco in cima...se già esiste un negativo inserisco in posizione successiva ad esso
                        listaRigheOrdinata.Insert(IIf(indexUltimoElementoNeg - 1 > 0, indexUltimoElementoNeg - 1, 0), riga)
                    End If
                    sommaimporto = sommaimporto + importoRigaCorrente
                Next
            Catch ex As Exception
                MyLog.SystemError("viewSc", "Errore in ordinamento righe scontrino", ex)
            End Try

            Dim intOperatore As Integer = 0
            ' If the combo value does not parse, the operator stays 0.
            Integer.TryParse(Me.cmbIDOperatore.Value, intOperatore)

            Dim totScontrino As Decimal

            If chkParziale.Checked Then
                totScontrino = sommaimporto
            Else
                totScontrino = Me.edTotale.Value
            End If

            ' The receipt number and its origin are both derived from the number text shown on the
            ' form. The payment fields start at zero and are filled in further down.
            mioSC = New Manager.ScontrinoManager.Scontrino(IDNegozio, 0, SCMng.myLstOfThread, totScontrino, 0, 0, 0, 0, 0, 0, 0, 0, ScontrinoManager.getSoloNumeroDaNumeroFiscale(Me.lblNScontrinoCassa.Text), NumeroCassa, ScontrinoManager.getOrigineNumeroFiscale(Me.lblNScontrinoCassa.Text), Data, intOperatore, IDScontrinoTClient, IDScontrinoTServer, Stato, "", Manager.CFGManager.FasciaPrezzo, Anno, Stagione, SyncCS, 0, "", totFasciaExtra, 0, "")

            ' A receipt reloaded from the archive keeps the deduction typed on the form, and that
            ' deduction is subtracted from the total. For example, 100 with a deduction of 5
            ' becomes 95.
            If Me.CaricoDaArchivio Then
                mioSC.Deduzione = Me.edDeduzione.Value
                mioSC.Totale = mioSC.Totale - mioSC.Deduzione
                mioSC.Promo = Promo
                If Me.edNote.Text <> "" Then
                    mioSC.Note = Me.edNote.Text
                End If
            Else
                ' For a new receipt, the deduction is the gap between the total and its truncated
                ' form, both rounded to two places. If TroncaDecimali turns 12.37 into 12.30, the
                ' deduction is 0.07.
                Dim arrotondamento As Decimal = Manager.ValoriRiga.TroncaDecimali(mioSC.Totale, Manager.CFGManager.DecimaliInPrezzoTotale, Manager.CFGManager.TroncaDecimaliPrezzoTotale)
                ' Correzione errore arrotondamento
                mioSC.Deduzione = Math.Round(mioSC.Totale, 2, MidpointRounding.AwayFromZero) - Math.Round(arrotondamento, 2, MidpointRounding.AwayFromZero)

                ' Fidelity promos found for the server id are added to the receipt. A Nothing
                ' result adds nothing.
                Dim mPromo As List(Of PromoScontrino) = getDatiFidelityCard(mioSC.IDScontrinoTServer)
                If Not mPromo Is Nothing Then
                    mioSC.Promo.AddRange(mPromo)
                End If
            End If

            Dim mStagioneSconto As String = ""
            Dim mEsercizio As String = ""
            ' The row list is rebuilt from scratch from the ordered grid rows, so it holds no
            ' stale lines.
            mioSC.Righe.Clear()

            For Each r As Janus.Windows.GridEX.GridEXRow In listaRigheOrdinata
                ' Rows with an empty IDArticolo are skipped and never reach the saved receipt.
                If (r.Cells("IDArticolo").Value).ToString <> "" Then
                    ' inserisco solo le righe con il codice settato
                    Dim mSconto As Decimal = CDec(r.Cells("Sconto").Value)
                    Dim mAprox As Decimal = CDec(r.Cells("Aprossimazione").Value)

                    ' A season code longer than two characters is split: its first character goes
                    ' to mEsercizio and the next two go to mStagioneSconto. For example, "ABC"
                    ' gives "A" and "BC". Any shorter code leaves both empty.
                    If CType(r.Cells("Stagione").Value, String).Length > 2 Then
                        mStagioneSconto = CType(r.Cells("Stagione").Value, String).Substring(1, 2)
                        mEsercizio = CType(r.Cells("Stagione").Value, String).Substring(0, 1)
                    Else
                        mStagioneSconto = ""
                        mEsercizio = ""
                    End If
                    Dim intFasciaPrezzo As Integer = 0
                    Integer.TryParse(r.Cells("FasciaPrezzo").Value, intFasciaPrezzo)

                    'Se è una riga di reso riporto sull'aprossimazione la deduzione della riga
                    If mSconto = 0 Then
                        mAprox = mAprox + CDec(r.Cells("Deduzione").Value)
                    End If
                    ' Quantita and Importo are passed as absolute values, so a negative grid row
                    ' reaches AggiungiRiga with positive numbers.
                    mioSC.AggiungiRiga((r.Cells("IDArticolo").Value).ToString, CDec(r.Cells("Prezzo").Value), Math.Abs(CDec(r.Cells("Quantita").Value)), mSconto, mAprox, Math.Abs(CDec(r.Cells("Importo").Value)), ScontrinoManager.String2TipoVendita(CType(r.Cells("TipoAzione").Value, String)), r.Cells("Note").Text, mioSC.Stato, 0, r.Cells("SyncCS").Text, CType(r.Cells("Categoria").Value, Long), CType(r.Cells("Peso").Value, Decimal), intFasciaPrezzo, CDec(r.Cells("PrezzoArticolo").Value), CDec(r.Cells("CostoArticolo").Value), CDec(r.Cells("PrezzoFascia").Value), mStagioneSconto, mEsercizio, CType(r.Cells("Iva").Value, String), CType(r.Cells("IDOperatore").Value, Integer), mioSC.IDNegozio, mioSC.Data, r.Cells("idNegozioScReso").Value, r.Cells("cassaScReso").Value, r.Cells("dataScReso").Value, r.Cells("numScReso").Value, r.Cells("numChiusScReso").Value, r.Cells("MatricolaRTReso").Value)
                    TotaleNegativo = TotaleNegativo + mAprox
                End If
                ' DoEvents keeps the window painting while many rows are added.
                Application.DoEvents()
            Next


            'Stampa della riga al video del cliente e cassa fiscale
            If ScontrinoFiscale And Manager.CFGManager.LeggiDatiDaCassa Then
                ' The register is given a copy built from mioSC rather than mioSC itself.
                mioSCFiscale = New Scontrino(mioSC)

                'Stampa del totale sul Display del cliente
                If Manager.CFGManager.DisplayCassaAutonomo Then
                    Dim mCM As New Manager.CassaManager(CFGManager.TipoCassa, CFGManager.COMPorta, CFGManager.COMVelocita, CFGManager.GetCOMParita, CFGManager.COMDataBits, CFGManager.GetCOMStop, CFGManager.StampaBarcodeInScontrino)
                    mCM.MessaggiDebug = Manager.CFGManager.MessaggiDebugCassa
                    mCM.StampaAVideo("IMPORTO TOTALE", mioSCFiscale.TotaleFinale.ToString("#,##0.00"))
                End If

                'Se il flag dei Scontrino.Manager.CFGManager.ChiudiScontrino non è spuntato stampo la riga sulla cassa fiscale
                If Not Manager.CFGManager.ChiudiScontrino Then
                    Try
                        CS = New Manager.CassaManager(CFGManager.TipoCassa, CFGManager.COMPorta, CFGManager.COMVelocita, CFGManager.GetCOMParita, CFGManager.COMDataBits, CFGManager.GetCOMStop, CFGManager.StampaBarcodeInScontrino)
                        CS.MessaggiDebug = Manager.CFGManager.MessaggiDebugCassa
                        Deduzione = CS.MonoDeduzione
                        CS.Stampa(mioSCFiscale, Stampa2oScontrino)
                    Catch ex As Exception
                        MyLog.SystemInfo("viewSC", "Errore in trasmissione scontrino a cassa fiscale.", ex)
                        ' Rethrowing hands the failure to the outer Catch, which records myError
                        ' and skips the save.
                        Throw ex
                    Finally
                        CS = Nothing
                    End Try
                End If

            End If

            'apro il form dello scontrino per la richiesta dei dati
            If Manager.CFGManager.ChiediDatiPagamento And Not Me.CaricoDaArchivio And Not mioSC.SoloRigheDiReso Then
                'Prima di inserire il pagamento guardo se lo scontrino è ha delle riga di puro reso 
                Dim frmPagamento As frmPagamentoScontrino = New frmPagamentoScontrino(mioSC, Deduzione, TotaleNegativo, Me.chkStampaScontrinoSupplementareCortesia.Checked)
                frmPagamento.ShowDialog(frmDorvoRio)
                ' Stampa2oScontrino and NumeroScontriniDiCortesia set here decide the courtesy
                ' receipts printed after FineStampa (with ChiudiScontrino, after Stampa).
                If frmPagamento.DialogResult = Windows.Forms.DialogResult.OK Then
                    mioSC.Deduzione = frmPagamento.Deduzione
                    mioSC.Totale = frmPagamento.TotaleScontrino
                    mioSC.TotaleVersato = frmPagamento.TotaleVersato
                    mioSC.Resto = frmPagamento.Resto
                    'In caso di annullamento devo riportare il totale versato in contanti, altrimenti in buono sconto mi torna tutto in contanti
                    mioSC.VersatoCONT = frmPagamento.VersatoCONT
                    mioSC.VersatoPOS = frmPagamento.VersatoPOS
                    mioSC.VersatoCARTA = frmPagamento.VersatoCARTA
                    mioSC.VersatoASSEGNI = frmPagamento.VersatoASSEGNI
                    mioSC.VersatoALTRO = frmPagamento.VersatoALTRO
                    mioSC.Note = frmPagamento.Note
                    mioSC.Promo = frmPagamento.Promo
                    Me.Stampa2oScontrino = frmPagamento.StampaSecondoScontrino
                    Me.NumeroScontriniDiCortesia = frmPagamento.NumeroScontriniDicortesia
                    mioSC.CodiceLotteria = frmPagamento.CodiceLotteria
                Else
                    ' After a cancelled payment, a print already started on the register is
                    ' annulled. The receipt is then dropped and the save ends without storing
                    ' anything.
                    If ScontrinoFiscale And Manager.CFGManager.LeggiDatiDaCassa Then
                        If Not Manager.CFGManager.ChiudiScontrino Then
                            Try
                                CS = New Manager.CassaManager(CFGManager.TipoCassa, CFGManager.COMPorta, CFGManager.COMVelocita, CFGManager.GetCOMParita, CFGManager.COMDataBits, CFGManager.GetCOMStop, CFGManager.StampaBarcodeInScontrino)
                                CS.MessaggiDebug = Manager.CFGManager.MessaggiDebugCassa
                                CS.AnnullaStampa(mioSCFiscale)
                            Catch ex As Exception
                                MyLog.SystemInfo("viewSC", "Errore in trasmissione scontrino a cassa fiscale.", ex)
                                Throw ex
                            Finally
                                mioSCFiscale = Nothing
                                CS = Nothing
                            End Try
                        End If
                    End If
                    mioSC = Nothing
                    DatiInviatiAllaCassa = False
                    Exit Sub
                End If
            Else
                'Se non chiedo il pagamento devo caricare i dati di default 
                mioSC.TotaleVersato = mioSC.Totale
                mioSC.Resto = 0
                'In caso di annullamento devo riportare il totale versato in contanti, altrimenti in buono sconto mi torna tutto in contanti
                mioSC.VersatoCONT = mioSC.TotaleVersato
                mioSC.VersatoPOS = 0
                mioSC.VersatoCARTA = 0
                mioSC.VersatoASSEGNI = 0
                mioSC.VersatoALTRO = 0
                mioSC.Note = ""
            End If

            Application.DoEvents()

            ' carico gli eventi sull'oggetto dalla quale verificare la modifica
            AddHandler mioSC.SalvataggioInCorso, AddressOf mioSC_SalvataggioInCorso
            AddHandler mioSC.SalvataggioCompletato, AddressOf mioSC_SalvataggioCompletato

            ' From here on the Finally block treats the receipt as sent, so a clean finish closes
            ' the form or clears the saved rows.
            DatiInviatiAllaCassa = True

            'Stampa della cassa fiscale se non stata ancora eseguita in precedenza e la cassa non è stata chiusa
            If ScontrinoFiscale And Manager.CFGManager.LeggiDatiDaCassa Then
                ' With ChiudiScontrino, the full receipt is printed only now, after payment, in a
                ' single Stampa call.
                If Manager.CFGManager.ChiudiScontrino Then
                    Try
                        CS = New Manager.CassaManager(CFGManager.TipoCassa, CFGManager.COMPorta, CFGManager.COMVelocita, CFGManager.GetCOMParita, CFGManager.COMDataBits, CFGManager.GetCOMStop, CFGManager.StampaBarcodeInScontrino)
                        mioSCFiscale = New Scontrino(mioSC)
                        CS.Stampa(mioSCFiscale, Stampa2oScontrino)
                        ' The driver printed the first courtesy copy with the receipt; the rest of the
                        ' count from the payment form as after FineStampa below.
                        If Stampa2oScontrino Then
                            ' The loop starts at 2, so a courtesy count of 1 or less prints no
                            ' extra copies here.
                            For i As Integer = 2 To NumeroScontriniDiCortesia
                                CS.StampaScontrinoSupplementare(mioSCFiscale, CFGManager.ScegliElementiInScontrinoDiCortesia, mioSC.NumeroCassa, mioSCFiscale.Chiusura, mioSC.Data)
                            Next
                        End If
                    Catch ex As Exception
                        MyLog.SystemInfo("viewSC", "Errore in trasmissione scontrino a cassa fiscale.", ex)
                        Throw ex
                    Finally
                        CS = Nothing
                    End Try
                Else
                    Dim prevDeduzioneTmp As Decimal = 0
                    ' On a register using MonoDeduzione, a receipt with a non-zero TotaleNegativo
                    ' is closed with its deduction set to zero. The Finally block adds the saved
                    ' amount back, so a deduction of 0.07 is 0 during FineStampa and 0.07
                    ' afterwards.
                    If Deduzione AndAlso TotaleNegativo <> 0 Then
                        prevDeduzioneTmp = mioSC.Deduzione
                        mioSC.Deduzione = 0
                    End If
                    Try

                        CS = New Manager.CassaManager(CFGManager.TipoCassa, CFGManager.COMPorta, CFGManager.COMVelocita, CFGManager.GetCOMParita, CFGManager.COMDataBits, CFGManager.GetCOMStop, CFGManager.StampaBarcodeInScontrino)
                        mioSCFiscale = New Scontrino(mioSC)
                        CS.MessaggiDebug = Manager.CFGManager.MessaggiDebugCassa
                        CS.FineStampa(mioSCFiscale, Stampa2oScontrino)
                        ' The fiscal number and the closure number are copied back onto the
                        ' receipt from the copy passed to FineStampa.
                        mioSC.NumeroScFiscale = mioSCFiscale.Numero
                        mioSC.NumeroChiusura = mioSCFiscale.Chiusura


                        If Stampa2oScontrino Then
                            'Stampo gli Scontrini di cortesia aggiuntivi
                            Try

                                ' Courtesy copies get a fresh copy of mioSC, which now carries the
                                ' fiscal and closure numbers just set. A failure here is only
                                ' logged, so the receipt itself is still saved.
                                mioSCFiscale = New Scontrino(mioSC)
                                For i As Integer = 1 To NumeroScontriniDiCortesia
                                    CS.StampaScontrinoSupplementare(mioSCFiscale, CFGManager.ScegliElementiInScontrinoDiCortesia, mioSC.NumeroCassa, mioSCFiscale.Chiusura, mioSC.Data)
                                Next
                            Catch ex As Exception
                                MyLog.SystemInfo("viewSC", "Errore in trasmissione scontrino di cortesia a Cassa fiscale.", ex)
                            End Try
                        End If
                    Catch ex As Exception
                        MyLog.SystemInfo("viewSC", "Errore in trasmissione scontrino a cassa fiscale.", ex)
                        Throw ex
                    Finally
                        mioSCFiscale = Nothing
                        CS = Nothing
                        mioSC.Deduzione = mioSC.Deduzione + prevDeduzioneTmp
                    End Try

                End If
                ' Salvo il numero fiscale
                If ScontrinoFiscale Then
                    ' The fiscal number is recorded only after the register has printed.
                    ScontrinoManager.settaNumeroFiscale(mioSC)
                End If
            End If

            'Aggiorno la data con il valore dell'ora attuale, per non fare perdere allo scontrino l'orario di riferimento
            If mioSC.Data = Now.Date Then
                mioSC.Data = Now
            End If

            ' In RT mode the VersatoALTRO tender is zeroed before saving.
            If Manager.CFGManager.CassaModalitaRT Then
                mioSC.VersatoCONT = mioSC.VersatoCONT
                mioSC.VersatoALTRO = 0
            End If

            ' Salva raises SalvataggioInCorso while it works and SalvataggioCompletato when it is
            ' done, which drive the main progress bar.
            mioSC.Salva(CFGManager.Modalita, Now, True, True)

            'scollego il gestore di eventi dalla mia viariabile locale
            RemoveHandler mioSC.SalvataggioInCorso, AddressOf mioSC_SalvataggioInCorso
            RemoveHandler mioSC.SalvataggioCompletato, AddressOf mioSC_SalvataggioCompletato

            'stampa scontrino supplementare aggiuntivo
            Try
                ' The extra printer copy runs after the save. A failure here shows a message but
                ' leaves the saved receipt in place.
                If Me.chkStampaScontrinoSupplementareAggiuntivo.Checked Then
                    Dim stampante As StampanteAlternativa = New StampanteAlternativa(CFGManager.NomeStampanteScontrinoAggiuntivo, CFGManager.LunghezzaMassimaTestoStampanteAggiuntiva, CFGManager.IntervalloAttesaStampanteAggiuntiva)
                    stampante.Stampa(New Scontrino(mioSC), CFGManager.NumeroScontriniStampanteAggiuntiva)
                    stampante.ChiudiConnessione()
                    stampante = Nothing
                End If
            Catch ex As Exception
                MyLog.SystemError("viewSC", "Errore nella stampa dello scontrino supplementare.", ex)
                frmMsgBox.MostraMessaggio("Errore nella stampa dello scontrino supplementare.", Ok, Si, Nothing, Nothing)
            End Try

            ' The wait form is closed before promo processing and set to Nothing, so the Finally
            ' block does not close it again.
            frmWait.Close()
            frmWait.Dispose()
            frmWait = Nothing
            Me.Cursor = Cursors.Default

            Try
                ' Promo and points processing runs on the saved receipt. Any failure is only
                ' logged as a warning.
                valutaPromoScontrino(mioSC)
            Catch ex As Exception
                MyLog.SystemWarnig("viewSc", "Errore in gestione punti scontrino", ex)
            End Try

            mioSC = Nothing
            mioSCFiscale = Nothing
            CS = Nothing

            ' Cancello il file dei dati di recupero
            If CFGManager.ScontriniSalvaTavoli Then
                ' With saved tables enabled, the recovery file is deleted once the receipt is
                ' stored.
                EliminaFileDiRecupero()
            End If

            ' Aggiorno lo stato finale della giornata, in modo da consentire una chiusura automatica futura
            aggiornaChiusuraGiornata()
        Catch ex As Exception
            ' The message, plus the inner message when present, is kept for the Finally block.
            ' That block shows it after the UI has been restored.
            myError = ex.Message & If(ex.InnerException Is Nothing, "", " (" & ex.InnerException.Message & ")")
            MyLog.SystemError("viewSC", "Errore in salvataggio scontrino", ex)
            MyLog.UserError("viewSC", "Errore in salvataggio scontrino: " & ex.Message & If(ex.InnerException Is Nothing, "", " (" & ex.InnerException.Message & ")"), Nothing)
        Finally
            ' The thanks message is shown on every exit when the display runs on its own,
            ' including aborts and errors. The timer later restores the display's default text.
            If ScontrinoFiscale And Manager.CFGManager.LeggiDatiDaCassa And Manager.CFGManager.DisplayCassaAutonomo Then
                Dim DisplayDelCliente As New Manager.CassaManager(CFGManager.TipoCassa, CFGManager.COMPorta, CFGManager.COMVelocita, CFGManager.GetCOMParita, CFGManager.COMDataBits, CFGManager.GetCOMStop, CFGManager.StampaBarcodeInScontrino)
                DisplayDelCliente.MessaggiDebug = Manager.CFGManager.MessaggiDebugCassa
                DisplayDelCliente.StampaAVideo("GRAZIE E ARRIVEDERCI", "   ")
                tmrImpostaVideoDefault.Enabled = True
            End If
            If Not mioSCFiscale Is Nothing Then mioSCFiscale = Nothing
            If Not CS Is Nothing Then
                CS = Nothing
            End If
            If Not mioSC Is Nothing Then
                RemoveHandler mioSC.SalvataggioInCorso, AddressOf mioSC_SalvataggioInCorso
                RemoveHandler mioSC.SalvataggioCompletato, AddressOf mioSC_SalvataggioCompletato
                mioSC = Nothing
            End If

            frmDorvoRio.uiTabVistaPanel.Enabled = True
            Me.TopRebar1.Enabled = True
            Salva.Enabled = Janus.Windows.UI.InheritableBoolean.True
            Me.btnSalva.Enabled = True

            If Not frmWait Is Nothing Then
                frmWait.Close()
                frmWait.Dispose()
                frmWait = Nothing
            End If

            Me.Cursor = Cursors.Default
            frmDorvoRio.PBAvanzamento.Value = 0
            Application.DoEvents()

            ' Errors are shown through the user log filtered from TempoFiltroLog. A plain message
            ' box appears only if that viewer returns False.
            If Not myError Is Nothing Then
                If Not frmDorvoRio.VisualizzaLogUtente(TempoFiltroLog, "ERRORI IN SALVATAGGIO SCONTRINO", "SC") Then
                    frmMsgBox.MostraMessaggio("Errore in salvataggio scontrino: " & myError, Ok, Si, Nothing, Nothing)
                End If
                Me.gridArticoli.Select()
            Else
                IDUltimoArticolo = Nothing
                UltimoArticolo = Nothing
                datiModificati = False

                ' After a partial save the form keeps the receipt, and once data were sent the
                ' saved rows are removed from the grid.
                If Me.chkParziale.Checked Then
                    ' Se è un salvataggio parziale, mantengo gli stessi dati dello scontrino
                    ' Non effettuo quindi pulizia del form

                    If DatiInviatiAllaCassa Then
                        Me.gridArticoli.Select()
                        CancellaRigaScontrino(False)
                    End If

                Else
                    ' A completed full save closes the view. An aborted one sends focus back to
                    ' the grid and reactivates the row.
                    If DatiInviatiAllaCassa Then
                        Uscita(True)
                    Else
                        Me.gridArticoli.Select()
                        AttivaRiga(True)
                    End If
                End If


            End If

            Application.DoEvents()
            ' The receipt statistics are refreshed on every exit, whether the save succeeded,
            ' failed or was aborted.
            AggiornaStatisticheScontrino()
        End Try

    End Sub

    ' mioSC is WithEvents, but SalvaScontrino joins these two with AddHandler only for the time
    ' of the save, so they carry no Handles clause.
    Private Sub mioSC_SalvataggioCompletato()
        ' The bar is reset to zero once the save finishes.
        frmDorvoRio.PBAvanzamento.Value = 0
    End Sub

    Private Sub mioSC_SalvataggioInCorso(ByVal Avanzamento As Integer, ByVal Totale As Integer)
        Dim perc As Integer
        ' Progress is shown as a percentage of Totale on the main form's bar, e.g. 3 of 8 gives
        ' 38; a Totale of 0 leaves it at 0.
        If Avanzamento < 0 Then Avanzamento = 0
        If Totale > 0 Then perc = CInt(((Avanzamento * 100) / Totale))
        frmDorvoRio.PBAvanzamento.Maximum = 100
        ' Math.Min keeps the value within the bar when Avanzamento is greater than Totale.
        frmDorvoRio.PBAvanzamento.Value = Math.Min(perc, frmDorvoRio.PBAvanzamento.Maximum)
        ' DoEvents repaints the bar while the save is still running on this thread.
        My.Application.DoEvents()
    End Sub

#End Region


#End Region

End Class
