''' <summary>
''' Loads the order preferences from Manager.CFGManager into the controls once the current-view host
''' reports this view loaded, and writes them back on OK or "Applica". Load subscribes VistaCaricata
''' to LoadedObjectView, and the handler detaches itself on its first match, so the settings are
''' read only once. Every exit (cancel, "Esci", save) ends in Uscita, which detaches the handler and
''' unloads the view.
''' </summary>
Public Class viewPreferenzeORD : Inherits viewBase
    Private Sub viewPreferenzeORD_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        AddHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
    End Sub

    Private Sub VistaCaricata(ByVal Vista As String)
        ' The event reports any view loading, so only a name containing this view's Name is acted
        ' on.
        If Vista.Contains(Me.Name) Then
            ' Detaching before filling the controls stops a later load event from overwriting the
            ' user's edits.
            RemoveHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
            VisualizzaImpostazioniORD()
        End If
    End Sub

    Private Sub VisualizzaImpostazioniORD()
        chkRigheParieDispari.Checked = Manager.CFGManager.PreferenzeOrdiniRigheParieDispari
        cmbDimensioneFont.SelectedValue = Manager.CFGManager.PreferenzeOrdiniDimensioniFont
        chkVisualizzaGruppo.Checked = Manager.CFGManager.PreferenzeOrdiniPLVisualizzaGruppo
        chkVisualizzaReparto.Checked = Manager.CFGManager.PreferenzeOrdiniPLVisualizzaReparto
        chkVisualizzaFamiglia.Checked = Manager.CFGManager.PreferenzeOrdiniPLVisualizzaFamiglia
    End Sub

    Private Sub SalvaImpostazioniORD()
        Manager.CFGManager.PreferenzeOrdiniRigheParieDispari = chkRigheParieDispari.Checked
        Manager.CFGManager.PreferenzeOrdiniDimensioniFont = CInt(cmbDimensioneFont.SelectedValue)
        Manager.CFGManager.PreferenzeOrdiniPLVisualizzaGruppo = chkVisualizzaGruppo.Checked
        Manager.CFGManager.PreferenzeOrdiniPLVisualizzaReparto = chkVisualizzaReparto.Checked
        Manager.CFGManager.PreferenzeOrdiniPLVisualizzaFamiglia = chkVisualizzaFamiglia.Checked
        ' Saving also closes the view, so "Applica" behaves like OK.
        Uscita()
    End Sub

    Private Sub Uscita()
        ' This covers closing before the load event arrived; removing a handler that was never
        ' attached does nothing.
        RemoveHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
        frmDorvoRio.objCurrentView.UnloadObjectView()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Uscita()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        SalvaImpostazioniORD()
    End Sub

    Private Sub cmdViewManager_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick
        ' Keys are matched exactly, and unknown keys are ignored.
        Select Case e.Command.Key
            Case "Esci"
                Uscita()
            Case "Applica"
                SalvaImpostazioniORD()
        End Select
    End Sub

End Class
