''' <summary>
''' A modal dialog for editing one sale row: the constructor fills the fields from the caller's
''' article, description, price, quantity and amount, and the caller reads the read-only properties
''' after the dialog closes. Each change to price or quantity, and leaving either field, recomputes
''' the amount as quantity times price. Confirming, by OK or Enter, recomputes once more, stores the
''' three editor values and closes with OK. Cancelling, by button or Escape, closes with Cancel.
''' </summary>
Public Class frmModificaRigaTR

    ''' <summary>
    ''' These fields hold the constructor arguments until Conferma overwrites them, so after a
    ''' Cancel the properties return the values passed in.
    ''' </summary>
    Private mImporto As Decimal
    Private mPrezzo As Decimal
    Private mQuantita As Integer
    Private mTipoVendita As String
    Private DVMng As fendalia.common.DesvarManager

    Public ReadOnly Property TipoVendita() As String
        Get
            Return mTipoVendita
        End Get

    End Property

    Public ReadOnly Property Importo() As Decimal
        Get
            Return mImporto
        End Get

    End Property


    Public ReadOnly Property Prezzo() As Decimal
        Get
            Return mPrezzo
        End Get

    End Property


    Public ReadOnly Property Quantita() As Integer
        Get
            Return mQuantita
        End Get

    End Property

    Private Sub Annulla()
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Conferma()

        ' Recomputing first keeps the stored amount consistent with the final price and quantity,
        ' even when Enter is pressed before either field loses focus.
        CalcolaImporto()
        mImporto = Me.edImporto.Value
        mPrezzo = Me.edPrezzo.Value
        mQuantita = Me.edQuantita.Value
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Text that cannot be parsed resets that editor to zero, so the amount becomes zero. The
    ''' parsed locals only test validity, and the product uses the editors' Value. For example,
    ''' quantity 3 and price 2.50 give 7.50.
    ''' </summary>
    Private Function CalcolaImporto() As Decimal
        Dim Prezzo As Decimal
        Dim Quantita As Integer
        Dim qta As Integer
        Dim prz As Decimal
        Dim imp As Decimal

        imp = 0


        If Not Decimal.TryParse(edPrezzo.Text, Prezzo) Then
            edPrezzo.Value = 0
        End If

        If Not Integer.TryParse(edQuantita.Text, Quantita) Then
            edQuantita.Value = 0
        End If

        qta = edQuantita.Value
        prz = edPrezzo.Value


        ' Integer times Decimal yields a Decimal, so the price's fractional digits are kept.
        imp = qta * prz
        edImporto.Value = imp

        Return imp
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Conferma()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Annulla()
    End Sub

    Private Sub frmArticoloSC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter and Escape mirror the OK and Cancel buttons.
        Select Case e.KeyCode
            Case Keys.Enter
                Conferma()
            Case Keys.Escape
                Annulla()
        End Select
    End Sub

    Private Sub frmArticoloSC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
    End Sub

    Private Sub edPrezzo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edPrezzo.KeyDown
        Select Case e.KeyCode
            ' Suppressing the period key keeps that character out of the price editor.
            Case Keys.OemPeriod
                e.SuppressKeyPress = True
        End Select
    End Sub

    Private Sub edPrezzo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles edPrezzo.LostFocus
        CalcolaImporto()
    End Sub

    Private Sub edQuantita_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles edQuantita.LostFocus
        CalcolaImporto()
    End Sub
 
    Sub New(ByVal Articolo As String, ByVal Descrizione As String, ByVal Prezzo As Decimal, ByVal Quantita As Integer, ByVal Importo As Decimal)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mImporto = Importo
        mPrezzo = Prezzo
        mQuantita = Quantita
        mTipoVendita = TipoVendita
        edArticolo.Text = Articolo
        edDescrizione.Text = Descrizione
        edPrezzo.Text = Prezzo.ToString()
        edQuantita.Text = Quantita.ToString()
        edImporto.Text = Importo.ToString()
        DVMng = New fendalia.common.DesvarManager()

    End Sub

    Private Sub frmArticoloSC_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Price gets focus with its text selected, so typing replaces it directly.
        edPrezzo.Focus()
        edPrezzo.SelectAll()
    End Sub

    Private Sub edPrezzo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edPrezzo.ValueChanged
        CalcolaImporto()
    End Sub

    Private Sub edQuantita_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edQuantita.ValueChanged
        CalcolaImporto()
    End Sub
End Class
