Partial Public Class frmImpostazioniServer
    Inherits System.Windows.Forms.Form

    Private Sub frmImpostazioniServer_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Style comes from the shared manager on frmDorvoRio, not from this form's own
        ' VisualStyleManager1.
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        ' The stored configuration must be loaded here, before the fields are filled.
        Manager.CFGManager.caricaImpostazioni()
    End Sub

    Private Sub frmImpostazioniServer_Shown(sender As Object, e As EventArgs)
        ' Fields are filled here because Shown always fires after Load, so the configuration is
        ' already loaded.
        caricaImpostazioni()
    End Sub


End Class
