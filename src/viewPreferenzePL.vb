''' <summary>
''' Shows the PL display preferences held in Manager.CFGManager and writes them back. On Load, the
''' form subscribes to the current view's LoadedObjectView event, and the controls are filled only
''' when that event reports this form. OK or the Applica command saves every setting and leaves.
''' Annulla or Esci leaves without saving. Leaving always drops the subscription before unloading
''' the view.
''' </summary>
Public Class viewPreferenzePL

    Private Sub viewPreferenzePL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setto lo Stile di VisualStyleManager
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        ' Aggancio Evento che determina il Caricamento della Vista
        AddHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
    End Sub

    Private Sub VistaCaricata(ByVal Vista As String)
        ' SE è stata caricata la Vista di Riferimento, visualizzo le Impostazioni di Base
        If Vista.Contains(Me.Name) = True Then
            ' Unsubscribing first means the fill runs once, even if later views also report
            ' loading.
            RemoveHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata

            VisualizzaImpostazioniPL()
        End If

    End Sub

    Private Sub VisualizzaImpostazioniPL()
        ' Carico l'Impostazione
        chkRigheParieDispari.Checked = Manager.CFGManager.PreferenzePLRigheParieDispari
        cmbDimensioneFont.SelectedValue = Manager.CFGManager.PreferenzePLDimensioniFont
        chkVisualizzaGruppo.Checked = Manager.CFGManager.PreferenzeOrdiniPLVisualizzaGruppo
        chkVisualizzaReparto.Checked = Manager.CFGManager.PreferenzeOrdiniPLVisualizzaReparto
        chkVisualizzaFamiglia.Checked = Manager.CFGManager.PreferenzeOrdiniPLVisualizzaFamiglia
    End Sub

    Private Sub SalvaImpostazioniPL()
        Manager.CFGManager.PreferenzePLRigheParieDispari = chkRigheParieDispari.Checked
        ' CInt converts the combo's selected value to an integer; with no selection the value is
        ' Nothing and CInt gives 0.
        Manager.CFGManager.PreferenzePLDimensioniFont = CInt(cmbDimensioneFont.SelectedValue)
        Manager.CFGManager.PreferenzeOrdiniPLVisualizzaGruppo = chkVisualizzaGruppo.Checked
        Manager.CFGManager.PreferenzeOrdiniPLVisualizzaReparto = chkVisualizzaReparto.Checked
        Manager.CFGManager.PreferenzeOrdiniPLVisualizzaFamiglia = chkVisualizzaFamiglia.Checked
        ' Esco dalla Vista
        Uscita()
    End Sub

    ''' <summary>
    ''' Both save and cancel end here. Removing the handler covers leaving before VistaCaricata has
    ''' unsubscribed.
    ''' </summary>
    Private Sub Uscita()
        ' Esco dalla Vista
        RemoveHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata

        frmDorvoRio.objCurrentView.UnloadObjectView()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Uscita()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        SalvaImpostazioniPL()
    End Sub

    Private Sub cmdViewManager_CommandClick(ByVal sender As System.Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick
        ' Command keys other than these two are ignored.
        Select Case e.Command.Key
            Case "Esci"
                ' Esce dalla Vista
                Uscita()

            ' Applica behaves like OK: it saves and also closes the view.
            Case "Applica"
                ' Salva le Impostazioni
                SalvaImpostazioniPL()

        End Select

    End Sub
End Class
