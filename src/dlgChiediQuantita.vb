''' <summary>
''' Asks the quantity of an article sold by a unit with decimal quantities (for example metres).
''' OK returns the quantity in valore; Annulla leaves the caller's value.
''' </summary>
Public Class dlgChiediQuantita

    Private mValore As Decimal

    Public ReadOnly Property valore() As Decimal
        Get
            Return mValore
        End Get
    End Property

    Public Sub New(ByVal Quantita As Decimal)

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        mValore = Quantita
        edQuantita.Value = Quantita
    End Sub

    Private Sub dlgChiediQuantita_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
    End Sub

    Private Sub dlgChiediQuantita_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        edQuantita.Focus()
        edQuantita.SelectAll()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim qta As Decimal = CDec(edQuantita.Value)
        ' A sale line needs a quantity above zero; the dialog stays open otherwise.
        If qta <= 0 Then
            frmMsgBox.MostraMessaggio("Indicare una quantità maggiore di zero.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            edQuantita.Focus()
            Exit Sub
        End If
        mValore = qta
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
