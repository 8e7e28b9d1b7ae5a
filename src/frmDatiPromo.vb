''' <summary>
''' Asks for the code of a promotion of a circuit (for a fidelity card of an outside circuit, the
''' card number): typed or read by the scanner, within the lengths the caller allows.
''' </summary>
Public Class frmDatiPromo

    ''' <summary>
    ''' These are the allowed lengths of the trimmed code, checked on OK. The maximum also stops
    ''' typing beyond it through MaxLength.
    ''' </summary>
    Private mLunghezzaMassima As Integer
    Private mLunghezzaMinima As Integer

    ''' <summary>
    ''' The code is trimmed, so spaces added by the scanner or by typing never count toward the
    ''' length limits.
    ''' </summary>
    Public ReadOnly Property Codice() As String
        Get
            Return edCodice.Text.Trim
        End Get
    End Property

    Public Sub New(ByVal Tipo As String, ByVal Circuito As String, ByVal Codice As String, ByVal LunghezzaMassima As Integer, ByVal LunghezzaMinima As Integer)
        InitializeComponent()
        mLunghezzaMassima = LunghezzaMassima
        mLunghezzaMinima = LunghezzaMinima
        Me.Text = Tipo & " - " & Circuito
        lblCodice.Text = "Codice " & Tipo & " circuito " & Circuito & ":"
        edCodice.MaxLength = LunghezzaMassima
        ' A Nothing code starts the box empty.
        edCodice.Text = If(Codice, "")
    End Sub

    Private Sub frmDatiPromo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
    End Sub

    Private Sub frmDatiPromo_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' The caret goes after any prefilled code so that new input is appended to it.
        edCodice.SelectionStart = edCodice.TextLength
        edCodice.Focus()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Take a minimum of 8 and a maximum of 13: "  1234567 " trims to 7 characters and is
        ' refused, and the form stays open. An empty code is refused even with a minimum of 0.
        If Codice = "" OrElse Codice.Length < mLunghezzaMinima OrElse Codice.Length > mLunghezzaMassima Then
            frmMsgBox.MostraMessaggio("Codice non valido.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            edCodice.Focus()
            Return
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
