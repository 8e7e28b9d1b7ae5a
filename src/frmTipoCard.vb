''' <summary>
''' Asks the user to pick a card kind. Each button stores its choice in mTipoCard, sets the dialog
''' result (OK for a card, Cancel for annulla) and closes the form, so the caller reads tipo after
''' ShowDialog returns.
''' </summary>
Public Class frmTipoCard
    Enum tipoCard
        negozio
        elverix
        nessuna
    End Enum
    ''' <summary>
    ''' Only the button handlers change this, so a form closed any other way reports nessuna.
    ''' </summary>
    Dim mTipoCard As tipoCard = tipoCard.nessuna
    Private Sub btnAnnulla_Click(sender As Object, e As EventArgs) Handles btnAnnulla.Click
        mTipoCard = tipoCard.nessuna
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnCardMia_Click(sender As Object, e As EventArgs) Handles btnCardNegozio.Click
        mTipoCard = tipoCard.negozio
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCardElverix_Click(sender As Object, e As EventArgs) Handles btnCardElverix.Click
        mTipoCard = tipoCard.elverix
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Public ReadOnly Property tipo As tipoCard
        Get
            Return mTipoCard
        End Get
    End Property

    Private Sub frmTipoCard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
    End Sub
End Class
