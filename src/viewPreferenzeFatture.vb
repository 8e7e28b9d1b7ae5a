''' <summary>
''' Invoice preferences (Generale.xml through CFGManager).
''' </summary>
Public Class viewPreferenzeFatture

    Private Sub viewPreferenzeFatture_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        ' The checkboxes start from the saved values; nothing is written back until OK or Applica.
        chkChiediNDocOrigine.Checked = Manager.CFGManager.ChiediNDocOrigineFattura
        chkStampaAlSalva.Checked = Manager.CFGManager.ChiediStampaAlSalvaFattura
        chkNote1InFattura.Checked = Manager.CFGManager.StampaNote1InFattura
    End Sub

    ''' <summary>
    ''' Applying also closes the view, as in the other preference views.
    ''' </summary>
    Private Sub SalvaImpostazioniFatture()
        ' Each checkbox is written to its CFGManager property, the same ones read on load, so
        ' reopening the view shows what was saved.
        Manager.CFGManager.ChiediNDocOrigineFattura = chkChiediNDocOrigine.Checked
        Manager.CFGManager.ChiediStampaAlSalvaFattura = chkStampaAlSalva.Checked
        Manager.CFGManager.StampaNote1InFattura = chkNote1InFattura.Checked
        Uscita()
    End Sub

    Private Sub Uscita()
        ' Closing goes through frmDorvoRio's current view, as in viewPackingList.
        frmDorvoRio.objCurrentView.UnloadObjectView()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        ' Closes without writing, so any checkbox changes are discarded.
        Uscita()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        SalvaImpostazioniFatture()
    End Sub

    Private Sub cmdViewManager_CommandClick(ByVal sender As System.Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick
        ' Esci discards changes like Annulla, Applica saves and closes like OK.
        Select Case e.Command.Key
            Case "Esci"
                Uscita()
            Case "Applica"
                SalvaImpostazioniFatture()
        End Select
    End Sub

End Class
