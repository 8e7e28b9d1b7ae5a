Imports DorvoRio.Manager

''' <summary>
''' Switches the fiscal register to RT mode (telematic register): asks for the register's fiscal
''' serial number (printed on the receipts and asked back on returns) and records both settings.
''' </summary>
Public Class dlgDatiCassaRT

    Private Sub dlgDatiCassaRT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        edMatricola.Text = CFGManager.CassaMatricolaFiscale
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If edMatricola.Text.Trim = "" Then
            frmMsgBox.MostraMessaggio("Inserisci la matricola della cassa RT.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            edMatricola.Focus()
            Return
        End If
        If Not frmMsgBox.MostraMessaggio("Abilitare la modalità RT per la cassa " & edMatricola.Text.Trim & "?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then Return
        CFGManager.CassaMatricolaFiscale = edMatricola.Text.Trim
        CFGManager.CassaModalitaRT = True
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
