' Modal dialog for choosing a promotion circuit: each button stores its choice in mCircuito, sets
' DialogResult and closes, and the caller reads the choice through circuito afterwards.
Imports DorvoRio.Manager.PromozioniManager

Public Class frmSelezionaCircuitoPromo


    ''' <summary>
    ''' Starts as ALTRO, so closing the form without pressing a button also yields ALTRO.
    ''' </summary>
    Private mCircuito As circuitoPromo = circuitoPromo.ALTRO

    Public ReadOnly Property circuito() As circuitoPromo
        Get
            Return Me.mCircuito
        End Get
    End Property

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        ' Cancel returns the same value as the default.
        Me.mCircuito = circuitoPromo.ALTRO
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub btnCardNegozio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCardNegozio.Click
        Me.mCircuito = circuitoPromo.NEGOZIO
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCardBenetton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCardBenetton.Click
        Me.mCircuito = circuitoPromo.ELVERIX
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frmCircuito_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Applies the main form's visual style manager to this dialog when it loads.
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)


    End Sub


End Class
