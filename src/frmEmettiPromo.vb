' Lets the operator issue a discount voucher for a card's fidelity promotion. The constructor
' keeps the promotion and the shop. The load step shows the promotion and card and prefills the
' discount from the promotion. Emetti checks the voucher code and the discount, then passes them
' to PromozioniManager.emettiBuonoSconto. The dialog returns OK only once the voucher is issued; a
' duplicate code or any other failure shows a message and leaves the form open.
Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common

''' <summary>
''' Issues a discount voucher (BuonoSconto) for a card's fidelity promotion. The discount offered
''' is the one the promotion gives (PromozioniManager.calcolaScontoPromoFidelity: a percentage or
''' an amount); the voucher code is the one printed on the voucher handed to the customer.
''' </summary>
Public Class frmEmettiPromo

    Private mPromo As PromozioniManager.PromoFidelity
    Private mIDNegozio As String

    Public Sub New(ByVal Promo As PromozioniManager.PromoFidelity, ByVal IDNegozio As String)
        InitializeComponent()
        mPromo = Promo
        mIDNegozio = IDNegozio
    End Sub

    Private Sub frmEmettiPromo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        lblPromo.Text = "Promozione: " & mPromo.Descrizione & vbCrLf & "Card: " & mPromo.CodiceCard & " (" & mPromo.Circuito & ")" & vbCrLf & _
                        "Punti: " & mPromo.PuntiAccumulati.ToString("f0") & " su " & mPromo.PuntiRichiesti.ToString("f0") & " richiesti"
        ' A percentage comes back negative, an amount positive.
        Dim sconto As Decimal = PromozioniManager.calcolaScontoPromoFidelity(mPromo)
        ' The sign picks the kind: -10 ticks the percentage box and shows 10, while 15 leaves it
        ' unticked and shows 15 as an amount.
        chkPercentuale.Checked = sconto < 0
        edSconto.Value = Math.Abs(sconto)
    End Sub

    Private Sub Emetti()
        ' An empty box counts as zero, so the check below catches it.
        Dim sconto As Decimal = If(edSconto.Value Is Nothing OrElse edSconto.Value Is DBNull.Value, 0D, CDec(edSconto.Value))
        If edCodiceBuono.Text.Trim = "" Then
            frmMsgBox.MostraMessaggio("Inserisci il codice del buono.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            edCodiceBuono.Focus()
            Return
        End If
        ' Zero or negative is refused, because the kind of discount is carried by the percentage
        ' box, not by the sign of the value.
        If sconto <= 0 Then
            frmMsgBox.MostraMessaggio("Inserisci lo sconto del buono.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            edSconto.Focus()
            Return
        End If
        Try
            ' Only one of the two discount arguments carries the value: the percentage when the
            ' box is ticked, otherwise the amount. The promotion's required points go with the
            ' card and promotion.
            PromozioniManager.emettiBuonoSconto(edCodiceBuono.Text.Trim, mPromo.Circuito, mIDNegozio, If(chkPercentuale.Checked, sconto, 0D), If(chkPercentuale.Checked, 0D, sconto), _
                                                edNote.Text, mPromo.CodiceCard, mPromo.IDPromo, mPromo.PuntiRichiesti)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch exEsiste As PromozioniManager.BuonoScontoEsistente_Exception
            frmMsgBox.MostraMessaggio("Il buono '" & edCodiceBuono.Text.Trim & "' esiste già.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Emissione del buono non riuscita: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Emetti()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
