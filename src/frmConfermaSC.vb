' Dialog that confirms payment of a receipt: it shows the receipt total, takes an amount paid and
' an optional deduction, and computes the change. The constructor takes the receipt and its total,
' Shown fills the fields, and edits to the paid or deduction fields recompute the change through
' CalcolaResto. A payment button or key goes through PagamentoEffettuato, which validates with
' ImpostaCampiSC and closes with OK, while Escape or Annulla closes with Cancel. Resto,
' TotaleVersato and TipoPagamento are set only when that validation succeeds.
Imports System.Windows.Forms
Imports DorvoRio.Manager
Imports DorvoRio.Manager.ScontrinoManager
Public Class frmConfermaSC


  ''' <summary>
  ''' Cash by default; it is replaced by the chosen type only when ImpostaCampiSC succeeds.
  ''' </summary>
  Private mTipoPagamento As Scontrino.TipoPagamento = Scontrino.TipoPagamento.CONT

  ''' <summary>
  ''' Total as this dialog sees it: it starts as the receipt's Totale and becomes Totale minus
  ''' Deduzione once CaricaDeduzioneSuRiga accepts a deduction, and the validation compares the paid
  ''' amount against it.
  ''' </summary>
  Private mTotaleScontrino As Decimal = 0
  Private mTotaleVersato As Decimal = 0
  Private mResto As Decimal = 0

  ''' <summary>
  ''' Greater than zero when the receipt has a cash receipt number, in which case a cash payment
  ''' below the total is refused outright.
  ''' </summary>
  Private mNrScontrinoFiscale As Integer = 0
  Private miosc As Manager.ScontrinoManager.Scontrino = Nothing

  Public ReadOnly Property Resto() As Decimal
    Get
      Return mResto
    End Get
  End Property

  Public ReadOnly Property TipoPagamento() As Scontrino.TipoPagamento
    Get
      Return mTipoPagamento
    End Get
  End Property

  Public ReadOnly Property TotaleVersato() As Decimal
    Get
      Return mTotaleVersato
    End Get
  End Property

  Public ReadOnly Property TotaleScontrino() As Decimal
    Get
      Return mTotaleScontrino
    End Get
  End Property
  ''' <summary>
  ''' Validates the payment and, if it is accepted, stores paid amount, change and payment type;
  ''' False keeps the dialog open. Example with total 20 and 15 paid in cash: with ChiediImporto set
  ''' the user is asked to confirm the shortfall, and even after confirming, a receipt with a cash
  ''' number is then refused. Non-cash payments skip both checks.
  ''' </summary>
  Private Function ImpostaCampiSC(ByVal TipoPagamento As Scontrino.TipoPagamento) As Boolean

    If CFGManager.ChiediImporto And TipoPagamento = Scontrino.TipoPagamento.CONT Then
      If CDec(edVersato.Value) = 0 Then
        If (Not frmMsgBox.MostraMessaggio("Importo Versato nullo. Proseguire?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No)) Then Return False
      ElseIf CDec(edVersato.Value) < mTotaleScontrino Then
        If (Not frmMsgBox.MostraMessaggio("Importo Versato inferiore a importo scontrino. Proseguire?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No)) Then Return False
      End If
    End If
    If mNrScontrinoFiscale > 0 And TipoPagamento = Scontrino.TipoPagamento.CONT And CDec(edVersato.Value) < mTotaleScontrino Then
      frmMsgBox.MostraMessaggio("Impossibile emettere uno scontrino fiscale con Importo Versato inferiore a Importo Scontrino.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
      Return False
    End If

    Try

      mTotaleVersato = CDec(edVersato.Value)
      ' The change is read back from the displayed field, so it is whatever CalcolaResto last
      ' wrote there; a conversion failure lands in the Catch and returns False.
      mResto = CDec(edResto.Text)

      mTipoPagamento = TipoPagamento

      ImpostaCampiSC = True
    Catch ex As Exception
      ImpostaCampiSC = False
    End Try
  End Function

  Public Sub New(ByVal Scontrino As Manager.ScontrinoManager.Scontrino)
    InitializeComponent()
    miosc = Scontrino
    mTotaleScontrino = miosc.Totale
    mTotaleVersato = 0
    mNrScontrinoFiscale = miosc.NumeroScontrinoCassa
  End Sub
  ''' <summary>
  ''' Enter and F1 both pay in cash, F2 is POS, F3 is card and Escape cancels.
  ''' </summary>
  Private Sub frmConfermaSC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

    Select Case e.KeyCode
      Case Keys.Enter
        PagamentoEffettuato(Scontrino.TipoPagamento.CONT)
      Case Keys.Escape
        Annulla()
      Case Keys.F1
        PagamentoEffettuato(Scontrino.TipoPagamento.CONT)
      Case Keys.F2
        PagamentoEffettuato(Scontrino.TipoPagamento.POS)
      Case Keys.F3
        PagamentoEffettuato(Scontrino.TipoPagamento.CARTA)
    End Select

  End Sub

  Private Sub frmConfermaSC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
    ' Builds a numeric format such as "n2" when DecimaliInPrezzo is 2, giving two decimals with
    ' group separators on every amount field; only the two editable fields also get DecimalDigits.
    Dim MascheraNumerica As String = "n" & Format(CFGManager.DecimaliInPrezzo, "0")
    edTotale.FormatString = MascheraNumerica
    edTotaleScontato.FormatString = MascheraNumerica
    edDeduzione.FormatString = MascheraNumerica

    edVersato.FormatString = MascheraNumerica

    edResto.FormatString = MascheraNumerica
    edDeduzione.DecimalDigits = CFGManager.DecimaliInPrezzo
    edVersato.DecimalDigits = CFGManager.DecimaliInPrezzo

  End Sub

  Private Sub btnPagamentoConPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPagamentoConPos.Click
    PagamentoEffettuato(Scontrino.TipoPagamento.POS)
  End Sub
  Private Sub btnPagamentoConCarta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPagamentoConCarta.Click
    PagamentoEffettuato(Scontrino.TipoPagamento.CARTA)
  End Sub

  Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
    DialogResult = Windows.Forms.DialogResult.Cancel
    Close()
  End Sub

  Private Sub btnPagamentoInContanti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPagamentoInContanti.Click
    PagamentoEffettuato(Scontrino.TipoPagamento.CONT)
  End Sub

  Private Sub frmConfermaSC_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
    edVersato.Text = "0"
    edTotale.Text = mTotaleScontrino.ToString
    edDeduzione.Text = "0"
    edTotaleScontato.Text = mTotaleScontrino.ToString
    CalcolaResto()
    ' The paid field gets focus with its text selected, so typing replaces the 0.
    edVersato.Focus()
    edVersato.SelectAll()
  End Sub
  Private Sub Esci()
    DialogResult = Windows.Forms.DialogResult.OK
    Close()
  End Sub
  Private Sub Annulla()
    DialogResult = Windows.Forms.DialogResult.Cancel
    Close()
  End Sub

  Private Sub edDeduzione_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edDeduzione.KeyDown

    Select Case e.KeyCode
      Case Keys.OemPeriod
        e.SuppressKeyPress = True
    End Select

  End Sub

  Private Sub edDeduzione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles edDeduzione.LostFocus
    If (edDeduzione.Text.Trim = "") Then edDeduzione.Text = "0"
    CaricaDeduzioneSuRiga()
  End Sub

  Private Sub PagamentoEffettuato(ByVal TipoPagamento As Scontrino.TipoPagamento)
    ' A payment made from the deduction field (Enter or a function key) comes before its LostFocus,
    ' so the deduction typed is applied first.
    If edDeduzione.Focused Then edDeduzione_LostFocus(edDeduzione, EventArgs.Empty)
    ' For POS or card the paid amount is set to the current total, which may already be
    ' discounted, so it matches what is owed.
    If (TipoPagamento <> Scontrino.TipoPagamento.CONT) Then edVersato.Text = mTotaleScontrino.ToString
    If ImpostaCampiSC(TipoPagamento) Then Esci()
  End Sub

  ''' <summary>
  ''' Checks that the deduction fits a sale line: rows are scanned from the last, and the first VEN
  ''' row whose Importo is at least the deduction accepts it. The deduction is stored on the receipt
  ''' as a whole; which row matched is not recorded. Example: rows of 5 then 12 with a deduction of
  ''' 8 match the row of 12, so a total of 17 becomes 9. A deduction of 0 matches any VEN row.
  ''' </summary>
  Private Sub CaricaDeduzioneSuRiga()
    If (miosc.Righe.Count > 0) Then
      Dim fatta As Boolean = False
      For index As Integer = miosc.Righe.Count - 1 To 0 Step -1
        If (miosc.Righe(index).Importo >= CDec(edDeduzione.Value) And miosc.Righe(index).TipoAzione = Scontrino.Riga.AzioneVendita.VEN) Then
          miosc.Deduzione = CDec(edDeduzione.Value)
          mTotaleScontrino = miosc.Totale - miosc.Deduzione
          edTotaleScontato.Text = mTotaleScontrino.ToString
          CalcolaResto()
          fatta = True
          Exit For
        End If
      Next
      If (Not fatta) Then
        frmMsgBox.MostraMessaggio("Nessuna riga inserita con importo superiore o uguale alla deduzione richiesta." & vbNewLine & _
                        "Impossibile applicare la deduzione richiesta.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        ' A deduction taken before is dropped too, as the field reset to 0 shows.
        miosc.Deduzione = 0
        mTotaleScontrino = miosc.Totale
        edDeduzione.Text = "0"
      End If
    Else
      frmMsgBox.MostraMessaggio("Nessuna riga inserita ." & vbNewLine & _
                "Impossibile applicare la deduzione richiesta.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
      edDeduzione.Text = "0"
    End If
  End Sub

  ''' <summary>
  ''' Swallows the '.' key (OemPeriod) in the paid and deduction fields; other keys, including the
  ''' numeric keypad's decimal key, pass through.
  ''' </summary>
  Private Sub DisabilitaTastoPuntoMigliaia(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edVersato.KeyDown, edDeduzione.KeyDown

    Select Case e.KeyCode
      Case Keys.OemPeriod
        e.SuppressKeyPress = True
    End Select

  End Sub

  ''' <summary>
  ''' Change is paid minus discounted total, never below zero: 50 paid against 37.50 gives 12.50,
  ''' while 30 paid gives 0.
  ''' </summary>
  Private Sub CalcolaResto()
    If (CDec(edVersato.Value) - CDec(edTotaleScontato.Value)) > 0 Then
      edResto.Text = (CDec(edVersato.Value) - CDec(edTotaleScontato.Value)).ToString
    Else
      edResto.Text = "0"
    End If
  End Sub
  ''' <summary>
  ''' An emptied paid field is reset to 0 and the change recomputed; a non-empty field is left as it
  ''' is.
  ''' </summary>
  Private Sub edVersato_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles edVersato.LostFocus
    If (edVersato.Text.Trim = "") Then
      edVersato.Text = "0"
      CalcolaResto()
    End If
  End Sub
  Private Sub edVersato_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edVersato.ValueChanged
    CalcolaResto()
  End Sub
  Private Sub edDeduzione_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edDeduzione.ValueChanged
    Dim tmp As Decimal = 0
    ' The value goes through TryParse, so a value that doesn't parse leaves the discounted total
    ' and the change as they were.
    If (Decimal.TryParse(edDeduzione.Value.ToString, tmp)) Then
      ' This only updates the display. mTotaleScontrino changes when CaricaDeduzioneSuRiga runs, as
      ' the field loses focus or a payment is made from it.
      edTotaleScontato.Text = (CDec(edTotale.Text) - tmp).ToString
      CalcolaResto()
    End If
  End Sub
End Class
