' Runs the payment dialog for a receipt. The operator types an amount and picks a tender type with
' a function key, a button or Enter. The form adds up amounts per tender type, works out the
' change, and closes with OK once RegistraPagamento accepts the payment, or with Cancel. Form
' fields (mTotaleScontrino, mDeduzione, mTotaleVersato, the mVersato* amounts per type, mResto,
' mTotaleReso) carry state between handlers. Shown seeds the boxes from them, PagamentoEffettuato
' accumulates payments, and RegistraPagamento checks the lottery code, applies the deduction and
' asks for confirmation on edge cases. An on-screen keypad types into whichever numeric box objApp
' points at.
Imports DorvoRio.Manager
Imports DorvoRio.Manager.DBAsync
Imports DorvoRio.Manager.ScontrinoManager

Partial Public Class frmPagamentoScontrino
    Inherits System.Windows.Forms.Form

#Region " Gestione comando Key "
    ''' <summary>
    ''' Each function key maps to a tender type and is gated by the same configuration flag that
    ''' enables that type's button in Load, so keys and buttons agree. The amount currently in
    ''' edVersato is passed as the payment. F5 is also refused in RT mode, and F12 only clears
    ''' payments when split payments are on.
    ''' </summary>
    Private Sub frmPagamentoScontrino_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F1 : PagamentoEffettuato(edVersato.Value, Scontrino.TipoPagamento.CONT) : Exit Sub
            Case Keys.F2 : If CFGManager.TipoPagamentoPOS Then PagamentoEffettuato(edVersato.Value, Scontrino.TipoPagamento.POS) : Exit Sub
            Case Keys.F3 : If CFGManager.TipoPagamentoCARTA Then PagamentoEffettuato(edVersato.Value, Scontrino.TipoPagamento.CARTA) : Exit Sub
            Case Keys.F4 : If CFGManager.TipoPagamentoASSEGNO Then PagamentoEffettuato(edVersato.Value, Scontrino.TipoPagamento.ASSEG) : Exit Sub
            Case Keys.F5 : If CFGManager.TipoPagamentoALTRO AndAlso Not CFGManager.CassaModalitaRT Then PagamentoEffettuato(edVersato.Value, Scontrino.TipoPagamento.ALTRO) : Exit Sub
            Case Keys.F12 : If CFGManager.SuddividiImportoPagamento Then AzzeraPagamenti() : Exit Sub
            ' Enter pays in cash, except while the lottery code box has focus; then it only moves
            ' back to the amount box.
            Case Keys.Enter : If Not boolInserimentoCodiceLotteria Then PagamentoEffettuato(edVersato.Value, Scontrino.TipoPagamento.CONT) Else edVersato.Focus()
            Case Keys.Escape : Annulla() : Exit Sub
            Case Keys.P : If e.Alt Then uiTab.SelectedTab = tabPagamento : Exit Sub
            Case Keys.C : If e.Alt Then uiTab.SelectedTab = tabPromozioni : Exit Sub
            Case Keys.A : If e.Alt Then uiTab.SelectedTab = tabNote : edNote.Focus() : edNote.SelectAll() : Exit Sub
        End Select
    End Sub
#End Region

#Region " Caricamento form "

    Private Sub frmPagamentoScontrino_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        ' Format(2, "0") yields "2", so Fmt is "n2": two decimals with group separators.
        Dim Fmt As String = "n" & Format(2, "0")
        edTotale.FormatString = Fmt
        edTotaleScontato.FormatString = Fmt
        edDeduzione.FormatString = Fmt
        edDeduzione.DecimalDigits = 2
        ' The per-type amount boxes and the reset button only make sense when several tenders can
        ' be combined on one receipt.
        edVersatoCONT.Visible = CFGManager.SuddividiImportoPagamento
        edVersatoPOS.Visible = CFGManager.SuddividiImportoPagamento
        edVersatoCARTA.Visible = CFGManager.SuddividiImportoPagamento
        edVersatoASSEG.Visible = CFGManager.SuddividiImportoPagamento
        edVersatoALTRO.Visible = CFGManager.SuddividiImportoPagamento
        btnResetPagamenti.Enabled = CFGManager.SuddividiImportoPagamento
        btnPagamentoPOS.Enabled = CFGManager.TipoPagamentoPOS
        btnPagamentoCARTA.Enabled = CFGManager.TipoPagamentoCARTA
        btnPagamentoASSEG.Enabled = CFGManager.TipoPagamentoASSEGNO
        btnPagamentoALTRO.Enabled = CFGManager.TipoPagamentoALTRO

        ' The courtesy receipt controls need both flags: data read from the register and
        ' supplementary printing.
        chkScontrinoDiCortesia.Visible = CFGManager.LeggiDatiDaCassa AndAlso CFGManager.StampaScontrinoSupplementare
        txtNumeroScontriniDicortesia.Visible = CFGManager.LeggiDatiDaCassa AndAlso CFGManager.StampaScontrinoSupplementare
        cmdIncrementaScontrinidiCortesia.Visible = CFGManager.LeggiDatiDaCassa AndAlso CFGManager.StampaScontrinoSupplementare

        ' Each command and its matching button are disabled together, so neither entry point stays
        ' active when the feature is off.
        If Not CFGManager.AbilitaSyncFCDradetix Then
            cmdFC_Elverix.Enabled = Janus.Windows.UI.InheritableBoolean.False
            btnFC_Elverix.Enabled = False
        End If

        If Not CFGManager.AbilitaSyncBSDradetix Then
            cmdBS_Elverix.Enabled = Janus.Windows.UI.InheritableBoolean.False
            btnBS_Elverix.Enabled = False
        End If

        If Not CFGManager.AbilitaCardNegozio Then
            cmdFC_Negozio.Enabled = Janus.Windows.UI.InheritableBoolean.False
            btnFC_Negozio.Enabled = False
        End If

        If Not CFGManager.AbilitaBuoniNegozio Then
            cmdBS_Negozio.Enabled = Janus.Windows.UI.InheritableBoolean.False
            btnBS_Negozio.Enabled = False
        End If

    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Annulla()
    End Sub

    Private Sub frmPagamentoScontrino_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' The boxes are seeded from fields set before the form is shown. For example, a total of
        ' 50 with deduction 5 gives a discounted total of 45, a proposed payment of 45 and change
        ' 0.
        edTotale.Value = Format(mTotaleScontrino, "#0.00")
        edDeduzione.Value = Format(mDeduzione, "#0.00")
        edImportoDedotto.Value = Format(mTotaleScontrino - mDeduzione, "#0.00")
        edTotaleScontato.Value = Format(mTotaleScontrino - mDeduzione, "#0.00")
        edVersato.Value = Format(edTotaleScontato.Value, "#0.00")
        edResto.Value = 0
        Dim percent As Nullable(Of Decimal)

        ' In RT mode a returned amount counts as an ALTRO payment already made. For example, total
        ' 45 and return 10 give paid 10 and change -35, so edVersato proposes the 35 still owed.
        If CFGManager.CassaModalitaRT And mTotaleReso > 0 Then

            mVersatoALTRO = mTotaleReso
            edVersatoALTRO.Value = mVersatoALTRO

            mTotaleVersato = mVersatoALTRO
            edTotaleVersato.Value = Format(mTotaleVersato, "#0.00")
            mResto = CalcolaResto()
            edResto.Value = Format(mResto, "#0.00")

            If mResto < 0 Then
                edVersato.Value = -mResto
            Else
                edVersato.Value = 0
            End If

        End If

        ' When deductions already sit on the rows in single-deduction mode, the receipt-level
        ' deduction is locked. The label shows the sign-flipped row total.
        If mMonoDeduzione AndAlso mDeduzioniSuRiga <> 0 Then
            edDeduzione.Enabled = False
            lblDeduzioneRighe.Text = "(valore tot. deduzione su righe: " & (mDeduzioniSuRiga * -1).ToString & " €)"
            lblDeduzioneRighe.Visible = True
        Else
            lblDeduzioneRighe.Visible = False
            edDeduzione.Enabled = True
        End If

        ' Each promotion in mPromo is passed to caricaPromo together with the same percent
        ' variable, which starts empty.
        For Each PromoScontrino As Scontrino.PromoScontrinoManager.PromoScontrino In mPromo
            caricaPromo(PromoScontrino, percent)
        Next

        ' The payment tab is selected last, so focus ends on the amount ready for F1-F5 or Enter.
        uiTab.SelectedTab = tabPagamento
        edVersato.Focus()
        edVersato.SelectAll()

    End Sub

    ''' <summary>
    ''' DialogResult is set before Close, so the caller of ShowDialog reads OK here and Cancel in
    ''' Annulla.
    ''' </summary>
    Private Sub Esci()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Annulla()
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' A tab chosen, also by a click, gives the focus to its box, as Shown and Alt+A do: payments
    ''' are taken (F1-F5, Enter) with the amount focused on the payment tab.
    ''' </summary>
    Private Sub uiTab_SelectedTabChanged(ByVal sender As Object, ByVal e As Janus.Windows.UI.Tab.TabEventArgs) Handles uiTab.SelectedTabChanged
        If e.Page Is tabPagamento Then
            edVersato.Focus()
            edVersato.SelectAll()
        ElseIf e.Page Is tabNote Then
            edNote.Focus()
            edNote.SelectAll()
        End If
    End Sub

    Private Sub gbPagamenti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles gbPagamenti.Click

    End Sub
#End Region

#Region " Gestione focus "

    ''' <summary>
    ''' The deduction box becomes the keypad target as soon as it gets focus, not only when clicked.
    ''' </summary>
    Private Sub edDeduzione_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles edDeduzione.GotFocus
        objApp = edDeduzione
        setObjFocused()
    End Sub

    ''' <summary>
    ''' When any of the three editable amounts loses focus, resetObjFocused runs; it is the
    ''' counterpart of the setObjFocused call made when focus is gained.
    ''' </summary>
    Private Sub edDeduzione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles edDeduzione.LostFocus, edImportoDedotto.LostFocus, edVersato.LostFocus
        resetObjFocused()
    End Sub

    ''' <summary>
    ''' A click on an editable amount makes it the keypad's target.
    ''' </summary>
    Private Sub ImpostaOggettoEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles edDeduzione.Click, edImportoDedotto.Click, edVersato.Click, txtNumeroScontriniDicortesia.Click
        resetObjFocused()
        ' Every control this handler serves must be a NumericEditBox for the cast to succeed.
        objApp = DirectCast(sender, Janus.Windows.GridEX.EditControls.NumericEditBox)
        setObjFocused()
    End Sub

    ''' <summary>
    ''' A click on a read-only amount, or on the lottery code that the keypad cannot fill, leaves
    ''' the keypad with no target, so its keys do nothing.
    ''' </summary>
    Private Sub edReadOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edTotale.Click, edTotaleScontato.Click, edResto.Click, edTotaleVersato.Click, edVersatoCONT.Click, edVersatoPOS.Click, edVersatoCARTA.Click, edVersatoASSEG.Click, edVersatoALTRO.Click, edCodiceLotteria.Click
        objApp = Nothing
        setObjFocused()
    End Sub
#End Region


    ''' <summary>
    ''' Acts only while the payment tab is shown. Without split payments, each call wipes earlier
    ''' amounts, so the last tender wins. With split payments, amounts add up across calls. For
    ''' non-cash types, an amount of 0 with nothing paid yet stands for the whole receipt total.
    ''' </summary>
    Private Sub PagamentoEffettuato(Optional ByVal ImportoVersato As Decimal = 0, Optional ByVal TipoPagamento As DorvoRio.Manager.ScontrinoManager.Scontrino.TipoPagamento = Manager.ScontrinoManager.Scontrino.TipoPagamento.CONT)
        If uiTab.SelectedTab Is tabPagamento Then
            Try
                mTipoPagamento = TipoPagamento
                If Not CFGManager.SuddividiImportoPagamento Then
                    mTotaleVersato = 0
                    mVersatoCONT = 0
                    mVersatoPOS = 0
                    mVersatoCARTA = 0
                    mVersatoASSEGNI = 0
                    mVersatoALTRO = 0
                End If
                Select Case TipoPagamento
                    Case Manager.ScontrinoManager.Scontrino.TipoPagamento.CONT
                        mVersatoCONT += ImportoVersato
                        edVersatoCONT.Value = mVersatoCONT
                    Case Manager.ScontrinoManager.Scontrino.TipoPagamento.POS
                        ' For example, POS with amount 0 and nothing paid sets mVersatoPOS to
                        ' mTotaleScontrino. POS 20 after 30 in cash adds 20 to any earlier POS
                        ' amount.
                        If ImportoVersato = 0 And mTotaleVersato = 0 Then mVersatoPOS = mTotaleScontrino Else mVersatoPOS += ImportoVersato
                        edVersatoPOS.Value = mVersatoPOS
                    Case Manager.ScontrinoManager.Scontrino.TipoPagamento.CARTA
                        If ImportoVersato = 0 And mTotaleVersato = 0 Then mVersatoCARTA = mTotaleScontrino Else mVersatoCARTA += ImportoVersato
                        edVersatoCARTA.Value = mVersatoCARTA
                    Case Manager.ScontrinoManager.Scontrino.TipoPagamento.ASSEG
                        If ImportoVersato = 0 And mTotaleVersato = 0 Then mVersatoASSEGNI = mTotaleScontrino Else mVersatoASSEGNI += ImportoVersato
                        edVersatoASSEG.Value = mVersatoASSEGNI
                    Case Manager.ScontrinoManager.Scontrino.TipoPagamento.ALTRO
                        If ImportoVersato = 0 And mTotaleVersato = 0 Then mVersatoALTRO = mTotaleScontrino Else mVersatoALTRO += ImportoVersato
                        edVersatoALTRO.Value = mVersatoALTRO
                End Select
                ' The total paid is always rebuilt from the five per-type amounts, so it stays
                ' consistent with the boxes.
                mTotaleVersato = mVersatoCONT + mVersatoPOS + mVersatoCARTA + mVersatoASSEGNI + mVersatoALTRO
                edTotaleVersato.Value = Format(mTotaleVersato, "#0.00")
                mResto = CalcolaResto()
                edResto.Value = Format(mResto, "#0.00")
                ' With split payments, edVersato proposes what is still owed. For example, receipt
                ' 100 with 30 paid gives change -70, so 70 is proposed; once the receipt is
                ' covered, 0 is proposed.
                If CFGManager.SuddividiImportoPagamento Then
                    If mResto < 0 Then
                        edVersato.Value = -mResto
                    Else
                        edVersato.Value = 0
                    End If
                    edVersato.Focus()
                    edVersato.SelectAll()
                End If
                ' Without split payments, every call goes on to register. With split payments, it
                ' registers only when nothing was paid or the discounted total is covered. For
                ' example, 30 of 100 waits for the next tender.
                If Not CFGManager.SuddividiImportoPagamento OrElse (mTotaleVersato = 0 Or mTotaleVersato >= CDec(edTotaleScontato.Value)) Then RegistraPagamento()
            Catch ex As Exception
                ' Any error is shown in a message box and the form stays open for another try.
                frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, "Errore pagamento")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Clears every tender amount. In RT mode the returned amount stays counted as ALTRO, as it is
    ''' in Shown, and edVersato proposes the receipt total minus that amount.
    ''' </summary>
    Private Sub AzzeraPagamenti()
        If CFGManager.CassaModalitaRT Then
            mTotaleVersato = mTotaleReso
        Else
            mTotaleVersato = 0
        End If
        mVersatoCONT = 0
        mVersatoPOS = 0
        mVersatoCARTA = 0
        mVersatoASSEGNI = 0

        If CFGManager.CassaModalitaRT Then
            mVersatoALTRO = mTotaleReso
        Else
            mVersatoALTRO = 0
        End If

        mResto = 0
        edTotaleVersato.Value = mTotaleVersato
        edResto.Value = mResto
        edVersatoCONT.Value = mVersatoCONT
        edVersatoPOS.Value = mVersatoPOS
        edVersatoCARTA.Value = mVersatoCARTA
        edVersatoASSEG.Value = mVersatoASSEGNI
        edVersatoALTRO.Value = mVersatoALTRO
        edVersato.Value = mTotaleScontrino - mTotaleVersato
        edVersato.Focus()
        edVersato.SelectAll()
    End Sub

    ''' <summary>
    ''' Applies the typed deduction only when it is nonzero and differs from mDeduzione; a blank box
    ''' counts as 0. Returns False only when the operator refuses a deduction larger than a positive
    ''' total. For example, total 20 with deduction 25 asks before allowing -5. Refusing resets the
    ''' deduction to 0 and the proposed payment to the full total.
    ''' </summary>
    Private Function CaricaDeduzioneSuRiga() As Boolean
        If edDeduzione.Text.Trim = "" Then edDeduzione.Text = "0"
        If CDec(edDeduzione.Value) <> 0 AndAlso mDeduzione <> CDec(edDeduzione.Value) Then
            If CDec(edTotale.Value) > 0 AndAlso CDec(edTotale.Value) - CDec(edDeduzione.Value) < 0 AndAlso Not frmMsgBox.MostraMessaggio("ATTENZIONE: La deduzione è SUPERIORE all'IMPORTO dello scontrino." & vbNewLine & "Sei sicuro di voler registrare un IMPORTO NEGATIVO?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
                edVersato.Value = Format(mTotaleScontrino, "#0.00")
                edDeduzione.Text = "0"
                edDeduzione.Focus()
                edDeduzione.SelectAll()
                Return False
            Else
                mDeduzione = edDeduzione.Value
                ' The receipt total becomes the original total minus the deduction, and the change
                ' is recomputed against it.
                mTotaleScontrino = CDec(edTotale.Value) - CDec(edDeduzione.Value)
                edTotaleScontato.Text = mTotaleScontrino.ToString("#0.00")
                mResto = CalcolaResto()
                edResto.Value = Format(mResto, "#0.00")
                Return True
            End If
        End If
        Return True
    End Function

#Region " Gestione focus edImportoDedotto "

    Private Sub edImportoDedotto_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles edImportoDedotto.GotFocus
        objApp = edImportoDedotto
        setObjFocused()
    End Sub
#End Region
    ''' <summary>
    ''' The keypad's decimal separator is the comma, and the period key is swallowed in these three
    ''' amount boxes.
    ''' </summary>
    Private Sub DisabilitaTastoPuntoMigliaia(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edDeduzione.KeyDown, edVersato.KeyDown, edImportoDedotto.KeyDown
        If e.KeyCode = Keys.OemPeriod Then
            e.SuppressKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' Negative change means money still owed. For example, 30 paid against 45 gives -15.
    ''' </summary>
    Private Function CalcolaResto() As Decimal
        CalcolaResto = mTotaleVersato - CDec(edTotaleScontato.Value)
    End Function

#Region " Gestione Pagamenti "
    ''' <summary>
    ''' The guard skips the update when the deduction already equals the total minus the discounted
    ''' total. For example, total 50 with deduction 5 gives a discounted total of 45, and
    ''' edImportoDedotto shows 45.
    ''' </summary>
    Private Sub edDeduzione_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edDeduzione.ValueChanged
        If CDec(edDeduzione.Value) <> CDec(edTotale.Value) - CDec(edTotaleScontato.Value) Then
            Dim valoreDeduzione As Decimal = 0
            Dim importoVersato As Decimal = 0

            If Decimal.TryParse(edDeduzione.Value.ToString, valoreDeduzione) Then

                mTotaleScontrino = CDec(edTotale.Value) - valoreDeduzione
                edTotaleScontato.Text = mTotaleScontrino.ToString("#0.00")
                edImportoDedotto.Value = Format(edTotaleScontato.Value, "#0.00")
                importoVersato = CalcolaResto()
                ' With split payments, a negative result proposes the amount still owed and shows
                ' no change. Otherwise the full discounted total is proposed and the difference is
                ' shown as change.
                If CFGManager.SuddividiImportoPagamento Then
                    If importoVersato < 0 Then
                        edVersato.Value = -importoVersato
                        edResto.Value = 0
                    Else
                        edVersato.Value = Format(edTotaleScontato.Value, "#0.00")
                        edResto.Value = importoVersato
                    End If
                Else
                    edVersato.Value = Format(edTotaleScontato.Value, "#0.00")
                    edResto.Value = importoVersato
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The "paid" button is the same as F1: a cash payment of the typed amount.
    ''' </summary>
    Private Sub btnPagato_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPagato.Click
        PagamentoEffettuato(edVersato.Value, Scontrino.TipoPagamento.CONT)
    End Sub

    ''' <summary>
    ''' The lottery code must be empty or exactly 8 characters. In RT mode the returned amount is
    ''' subtracted from every total, clamped at zero. TotaleScontrinoPrimaDelReso lets each early
    ''' exit put mTotaleScontrino back, so a later attempt does not subtract the return twice.
    ''' </summary>
    Private Sub RegistraPagamento(Optional ByVal ForzaChiusura As Boolean = False)
        Dim ImportoScontratto As Decimal = edTotaleScontato.Value
        Dim ImportoScontrino As Decimal = edTotale.Value
        If edCodiceLotteria.Text.Length = 8 Or edCodiceLotteria.Text.Length = 0 Then
            mCodiceLotteria = edCodiceLotteria.Text
            If CaricaDeduzioneSuRiga() Then
                Dim TotaleScontrinoPrimaDelReso As Decimal = mTotaleScontrino
                If CFGManager.CassaModalitaRT Then
                    ' For example, total 45 and return 10 give 35. A return of 60 gives 0, not
                    ' -15.
                    mTotaleScontrino = Math.Max(mTotaleScontrino - mTotaleReso, 0)
                    ImportoScontrino = Math.Max(ImportoScontrino - mTotaleReso, 0)
                    ImportoScontratto = Math.Max(ImportoScontratto - mTotaleReso, 0)
                    mTotaleVersato = Math.Max(mTotaleVersato - mTotaleReso, 0)
                End If

                ' Nothing paid on a nonzero receipt is taken as full payment in the tender last
                ' chosen, after a confirmation when ChiediImporto is set. The whole total is then
                ' assigned to that one type.
                If mTotaleVersato = 0 AndAlso mTotaleScontrino <> 0 Then
                    If CFGManager.ChiediImporto AndAlso Not frmMsgBox.MostraMessaggio("L'Importo Versato è 0. Proseguire?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
                        mTotaleScontrino = TotaleScontrinoPrimaDelReso
                        Exit Sub
                    End If
                    mTotaleVersato = mTotaleScontrino
                    mResto = 0
                    mVersatoCONT = 0
                    mVersatoPOS = 0
                    mVersatoCARTA = 0
                    mVersatoASSEGNI = 0
                    mVersatoALTRO = 0
                    Select Case mTipoPagamento
                        Case Manager.ScontrinoManager.Scontrino.TipoPagamento.CONT : mVersatoCONT = mTotaleVersato
                        Case Manager.ScontrinoManager.Scontrino.TipoPagamento.POS : mVersatoPOS = mTotaleVersato
                        Case Manager.ScontrinoManager.Scontrino.TipoPagamento.CARTA : mVersatoCARTA = mTotaleVersato
                        Case Manager.ScontrinoManager.Scontrino.TipoPagamento.ASSEG : mVersatoASSEGNI = mTotaleVersato
                        Case Manager.ScontrinoManager.Scontrino.TipoPagamento.ALTRO : mVersatoALTRO = mTotaleVersato
                    End Select
                    mNote = edNote.Text
                    Esci()
                    Exit Sub
                Else
                    ' An amount paid at or above the configured maximum is rejected outright, with
                    ' no option to proceed.
                    If mTotaleVersato >= CFGManager.ScontriniImportoMassimo Then
                        frmMsgBox.MostraMessaggio("L'Importo totale versato è superiore all'importo massimo. Controllare i totali", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, "Importo non corretto")
                        mTotaleScontrino = TotaleScontrinoPrimaDelReso
                        Exit Sub
                    End If
                    ' Underpayment, a discounted total above the original (a negative deduction),
                    ' and a deduction of the whole receipt each need the operator's confirmation.
                    ' Refusing restores the total and keeps the form open.
                    If mTotaleVersato < ImportoScontratto Then
                        ' Gestione chiusura scontrino > al versato
                        If Not frmMsgBox.MostraMessaggio("L'Importo Versato è inferiore all'importo dello scontrino. Proseguire?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
                            mTotaleScontrino = TotaleScontrinoPrimaDelReso
                            Return
                        Else
                            mNote = edNote.Text
                            Esci()
                        End If
                    ElseIf ImportoScontratto > ImportoScontrino Then
                        ' Gestione chiusura scontrino < al versato
                        If Not frmMsgBox.MostraMessaggio("L'importo digitato è maggior di quello dello scontrino. Proseguire?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
                            mTotaleScontrino = TotaleScontrinoPrimaDelReso
                            Return
                        Else
                            mNote = edNote.Text
                            Esci()
                        End If
                    ElseIf ImportoScontratto = 0 AndAlso ImportoScontrino > 0 Then
                        ' Gestione chiusura scontrino = 0 ma importo di partenza <> 0
                        If Not frmMsgBox.MostraMessaggio("E' stato dedotto l'intero importo dello scontrino. Proseguire?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
                            mTotaleScontrino = TotaleScontrinoPrimaDelReso
                            Return
                        Else
                            mNote = edNote.Text
                            Esci()
                        End If
                    Else
                        ' In the ordinary case (fully paid, deduction within range) the notes are
                        ' kept and the form closes at once.
                        mNote = edNote.Text
                        Esci()
                    End If
                End If
            End If
        Else
            frmMsgBox.MostraMessaggio("ATTENZIONE! Il codice lotteria non è corretto. DEVE essere lungo 8 caratteri", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, "Codice lotteria non corretto")
            edCodiceLotteria.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The tender type comes from the clicked button's name. Any other name falls back to cash.
    ''' </summary>
    Private Sub btnPagamento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPagamentoALTRO.Click, btnPagamentoASSEG.Click, btnPagamentoCARTA.Click, btnPagamentoPOS.Click, btnPagamentoCONT.Click
        Dim pt As Scontrino.TipoPagamento = Scontrino.TipoPagamento.CONT
        Select Case DirectCast(sender, Janus.Windows.EditControls.UIButton).Name
            Case "btnPagamentoCONT" : pt = Scontrino.TipoPagamento.CONT
            Case "btnPagamentoPOS" : pt = Scontrino.TipoPagamento.POS
            Case "btnPagamentoCARTA" : pt = Scontrino.TipoPagamento.CARTA
            Case "btnPagamentoASSEG" : pt = Scontrino.TipoPagamento.ASSEG
            Case "btnPagamentoALTRO" : pt = Scontrino.TipoPagamento.ALTRO
        End Select
        PagamentoEffettuato(edVersato.Value, pt)
    End Sub

    Private Sub btnResetPagamenti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetPagamenti.Click
        AzzeraPagamenti()
    End Sub

    Private Sub edVersato_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles edVersato.GotFocus
        objApp = edVersato
        setObjFocused()
    End Sub

#End Region

    ''' <summary>
    ''' Without split payments, the typed amount is the whole payment and is stored at once. With
    ''' split payments, it only previews the change: earlier payments plus the typed amount minus
    ''' the discounted total. For example, 30 paid and 20 typed on 100 shows -50.
    ''' </summary>
    Private Sub edVersato_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edVersato.ValueChanged
        If Not CFGManager.SuddividiImportoPagamento Then
            mTotaleVersato = edVersato.Value
            edTotaleVersato.Value = Format(mTotaleVersato, "#0.00")
            mResto = CalcolaResto()
            edResto.Value = mResto
        Else
            edResto.Value = Format((mTotaleVersato + CDec(edVersato.Value)) - CDec(edTotaleScontato.Value), "#0.00")
        End If
    End Sub

    Private Sub chkScontrinoDiCortesia_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkScontrinoDiCortesia.CheckedChanged
        AttivaCheckSecondoScontrino()
    End Sub

    Private Sub txtNumeroScontriniDicortesia_ValueChanged(sender As System.Object, e As System.EventArgs) Handles txtNumeroScontriniDicortesia.ValueChanged
        ' The count is kept in mNumeroScontriniDiCortesia so it is available after the dialog
        ' closes.
        mNumeroScontriniDiCortesia = CInt(txtNumeroScontriniDicortesia.Value)
    End Sub

    Private Sub cmdIncrementaScontrinidiCortesia_Click(sender As System.Object, e As System.EventArgs) Handles cmdIncrementaScontrinidiCortesia.Click
        ' The increment goes through Value, so the ValueChanged handler above also updates the
        ' stored count.
        txtNumeroScontriniDicortesia.Value = CInt(txtNumeroScontriniDicortesia.Value) + 1
    End Sub

    ''' <summary>
    ''' Typing the amount applied sets the deduction as the total minus that amount, e.g. 50
    ''' applied as 45 deducts 5; edDeduzione_ValueChanged then updates the other amounts. Values
    ''' written by the code, while the box has no focus, are left alone.
    ''' </summary>
    Private Sub edImportoDedotto_TextChanged(sender As System.Object, e As System.EventArgs) Handles edImportoDedotto.TextChanged
        Dim importoApplicato As Decimal
        If edImportoDedotto.ContainsFocus AndAlso Decimal.TryParse(CStr(edImportoDedotto.Value), importoApplicato) Then
            edDeduzione.Value = CDec(edTotale.Value) - importoApplicato
        End If
    End Sub

#Region " Codice lotteria "

    ' While the lottery code is being typed or scanned, Enter returns to the amount instead of
    ' paying (frmPagamentoScontrino_KeyDown).
    Private Sub edCodiceLotteria_Enter(sender As System.Object, e As System.EventArgs) Handles edCodiceLotteria.Enter
        boolInserimentoCodiceLotteria = True
    End Sub

    Private Sub edCodiceLotteria_Leave(sender As System.Object, e As System.EventArgs) Handles edCodiceLotteria.Leave
        boolInserimentoCodiceLotteria = False
    End Sub

    ''' <summary>
    ''' The lottery code takes letters and digits only, in upper case.
    ''' </summary>
    Private Sub edCodiceLotteria_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles edCodiceLotteria.KeyPress
        If Char.IsLetterOrDigit(e.KeyChar) Then
            e.KeyChar = Char.ToUpper(e.KeyChar)
        ElseIf Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The lottery box gets focus first, so the on-screen keyboard program types into it. Shell
    ''' does not wait for that program, and any error starting it is swallowed, leaving the form as
    ''' it was.
    ''' </summary>
    Private Sub cmdTastiera_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTastiera.Click
        edCodiceLotteria.Focus()
        Try
            Shell(CFGManager.ProgrammaTastieraAVideo, AppWinStyle.NormalFocus, False, -1)
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region " Tastierino "

    Private Sub cmb0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb0.Click, cmb1.Click, cmb2.Click, cmb3.Click, UiButton4.Click, UiButton5.Click, UiButton6.Click, UiButton7.Click, UiButton8.Click, UiButton9.Click, UiButtonVirgola.Click
        ' Each key sends its own caption: a digit, or the decimal comma.
        InviaCarattere(DirectCast(sender, Janus.Windows.EditControls.UIButton).Text)
    End Sub

    ''' <summary>
    ''' Clears the target box and keeps it as the keypad target. With no target, the access throws
    ''' and is caught, so the key has no effect.
    ''' </summary>
    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        Try
            objApp.Text = ""
            objApp.SelectAll()
            Me.setObjFocused()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Types the key into the target box at the caret, replacing the selection; a whole selected
    ''' text is replaced by the key.
    ''' </summary>
    Private Sub InviaCarattere(ByVal strCarattere As String)
        Dim iCurPos As Integer
        Dim sTempI As String
        Dim sTempF As String
        Try
            ' Without a target (see edReadOnly_Click) the key is ignored.
            If Not objApp Is Nothing Then
                ' A full selection, as after Focus and SelectAll, is replaced by the key. For
                ' example, "45,00" fully selected and the key 7 gives "7" with the caret after it.
                If objApp.SelectionLength = objApp.Text.Length Then
                    objApp.Text = strCarattere
                    iCurPos = 0
                Else
                    iCurPos = objApp.SelectionStart
                    sTempI = objApp.Text.Substring(0, objApp.SelectionStart)
                    sTempF = objApp.Text.Substring(objApp.SelectionStart + objApp.SelectionLength)
                    ' A comma typed just before an existing comma only moves the caret past it, so
                    ' the amount never gets two separators. For example, "12|,50" with the key ","
                    ' leaves "12,50" with the caret after the comma.
                    If strCarattere = "," And sTempF.StartsWith(",") Then
                        objApp.SelectionStart += 1
                    Else
                        objApp.Text = sTempI & strCarattere & sTempF
                    End If
                End If
                ' The caret is placed after the inserted text. In the replace-all case, iCurPos is
                ' 0, so it lands after the single new character.
                objApp.SelectionStart = iCurPos + strCarattere.Length
                setObjFocused()
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

End Class
