''' <summary>
''' Lets the user edit an article's price and quantity and previews the resulting amount before
''' confirming. The constructor stores the incoming values and fills the boxes. Every change to
''' price or quantity recomputes the amount box through Scontrino.CalcolaImporto. OK or Enter saves
''' the typed price and quantity and recomputes the amount the same way. Cancel or Escape closes
''' without updating the fields. The caller should check DialogResult after showing the dialog, then
''' read the read-only properties.
''' </summary>
Public Class frmImportoArticolo

    Private mImporto As Decimal  ' -> estratto dalla funzione e comprende omaggio e sconti
    Private mPrezzo As Decimal   ' -> è il prezzo digitato
    Private mPrezzoOriginaleUnitario As Decimal
    Private mQuantita As Integer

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
    Public ReadOnly Property PrezzoOriginale() As Decimal
        Get
            Return mPrezzoOriginaleUnitario
        End Get
    End Property

    Public ReadOnly Property Quantita() As Integer
        Get
            Return mQuantita
        End Get
    End Property

    ''' <summary>
    ''' Closes with Cancel without touching the fields, so the properties still return the values
    ''' passed to the constructor.
    ''' </summary>
    Private Sub Annulla()
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub
    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Annulla()
    End Sub

    ''' <summary>
    ''' Recomputes the amount with the same call used for the live preview, so Importo matches what
    ''' the dialog last showed; the OK result tells the caller to use the new values.
    ''' </summary>
    Private Sub Conferma()
        mPrezzo = edPrezzo.Value
        mQuantita = edQuantita.Value
        mImporto = Scontrino.CalcolaImporto(mQuantita, mPrezzo, 0, 0, "VEN", True)
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Conferma()
    End Sub

    Public Sub New(ByVal Articolo As String, ByVal Descrizione As String, ByVal PrezzoOriginale As Decimal, ByVal Prezzo As Decimal, ByVal Quantita As Integer, ByVal Importo As Decimal)

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Storing the incoming values first means a cancelled dialog hands them back unchanged;
        ' the original price is only displayed and never edited.
        mImporto = Importo
        mPrezzo = Prezzo
        mPrezzoOriginaleUnitario = PrezzoOriginale
        mQuantita = Quantita

        edArticolo.Text = Articolo
        edDescrizione.Text = Descrizione
        edPrezzoOriginale.Text = PrezzoOriginale.ToString
        edPrezzo.Text = Prezzo.ToString
        edQuantita.Text = Quantita.ToString
        ' The first amount shown is plain price times quantity, e.g. 2.50 and 3 give 7.50, rather
        ' than a CalcolaImporto result.
        edImporto.Text = (Prezzo * Quantita).ToString

    End Sub

    Private Sub edPrezzo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edPrezzo.KeyDown
        Select Case e.KeyCode
            ' Swallows the period key so that character never reaches the price box.
            Case Keys.OemPeriod
                e.SuppressKeyPress = True
        End Select
    End Sub

    Private Sub edPrezzo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles edPrezzo.LostFocus
        edImporto.Value = Scontrino.CalcolaImporto(CInt(edQuantita.Value), edPrezzo.Value, 0, 0, "VEN", True)
    End Sub
    Private Sub edQuantita_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles edQuantita.LostFocus
        edImporto.Value = Scontrino.CalcolaImporto(CInt(edQuantita.Value), edPrezzo.Value, 0, 0, "VEN", True)
    End Sub
    ''' <summary>
    ''' Escape and Enter act like the Cancel and OK buttons wherever focus is on the form.
    ''' </summary>
    Private Sub frmImportoSC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Annulla()
            Case Keys.Enter
                Conferma()
        End Select
    End Sub
    Private Sub frmImportoSC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        My.Forms.frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
    End Sub

    Private Sub frmImportoSC_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Selecting the whole price lets the first keystroke replace it.
        edPrezzo.Focus()
        edPrezzo.SelectAll()
    End Sub

    Private Sub edQuantita_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edQuantita.TextChanged
        edImporto.Value = Scontrino.CalcolaImporto(CInt(edQuantita.Value), edPrezzo.Value, 0, 0, "VEN", True)
    End Sub

    ''' <summary>
    ''' Recomputes the preview on every edit; the LostFocus handlers repeat the same calculation.
    ''' </summary>
    Private Sub edPrezzo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edPrezzo.TextChanged
        edImporto.Value = Scontrino.CalcolaImporto(CInt(edQuantita.Value), edPrezzo.Value, 0, 0, "VEN", True)
    End Sub
End Class
