''' <summary>
''' Dialog that asks the user to pick one of two article types with two option buttons. After it
''' closes, the caller reads DialogResult and then tipoArticoloRichiesto, which holds a value only
''' when OK was pressed with an option checked, and Nothing otherwise.
''' </summary>
Public Class frmRichiestaTipoArticolo

    Enum tipoArticolo
        diSupporto = 0
        daFornitore = 1
    End Enum

    ''' <summary>
    ''' Nullable so that Nothing can mean "no choice", which neither enum value can express.
    ''' </summary>
    Private mTipoArticoloSelezionato As tipoArticolo?
    ReadOnly Property tipoArticoloRichiesto() As tipoArticolo?
        Get
            Return mTipoArticoloSelezionato
        End Get
    End Property
    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        mTipoArticoloSelezionato = Nothing
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If optFornitore.Checked Then
            mTipoArticoloSelezionato = tipoArticolo.daFornitore
        ElseIf optSupporto.Checked Then
            mTipoArticoloSelezionato = tipoArticolo.diSupporto
        Else
            ' OK with neither option checked still returns DialogResult.OK, so callers must also
            ' test the property for Nothing.
            mTipoArticoloSelezionato = Nothing
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frmRichiestaTipoArticolo_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
    End Sub
End Class
