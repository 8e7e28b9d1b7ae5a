' Shows the TR preferences held in CFGManager in this form's controls, and writes the control
' values back when the user confirms. On load the form subscribes VistaCaricata to the host's
' LoadedObjectView event, and the controls are filled only when that event names this view. Saving
' ends in Uscita, which drops the subscription and unloads the view. Annulla and the Esci command
' leave without saving.
Imports DorvoRio.Manager

Public Class viewPreferenzeTR
    Private Sub viewPreferenzeTR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        AddHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
    End Sub
    Private Sub VistaCaricata(ByVal Vista As String)
        ' The event passes a view name, and Contains also matches names that include this form's
        ' Name. After a match the handler removes itself, so each subscription fills the controls
        ' once.
        If Vista.Contains(Me.Name) Then
            RemoveHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
            VisualizzaImpostazioniTR()
        End If
    End Sub

    Private Sub VisualizzaImpostazioniTR()
        chkRaggruppaBolle.Checked = CFGManager.RaggruppaBolle
        chkChiediStagioneTR.Checked = CFGManager.ChiediStagioneTR

        ' The two options always get opposite values: True selects cost with discounted cost, and
        ' False selects cost with price.
        optCostoPrezzo.Checked = Not CFGManager.StoricoBolleCostoeCostoScontato
        optCostoCostoScontato.Checked = CFGManager.StoricoBolleCostoeCostoScontato

        chkStampaBollaSalvata.Checked = CFGManager.ChiediStampaAlSalvaBolla
        ' Any stored value other than "Articolo", including an empty one, selects the size/colour
        ' option.
        If CFGManager.DettaglioStampaBolle = "Articolo" Then
            optStampaArticolo.Checked = True
            optStampaTagliaColore.Checked = False
        Else
            optStampaArticolo.Checked = False
            optStampaTagliaColore.Checked = True
        End If
        cmbOrdinamento.SelectedValue = CFGManager.OrdinamentoStampaBolle
        ' If the stored ordering matches no combo value, SelectedItem stays Nothing, so the first
        ' entry is chosen instead.
        If cmbOrdinamento.SelectedItem Is Nothing Then
            cmbOrdinamento.SelectedIndex = 0
        End If


        txtDicituraPrivacy.Text = CFGManager.DicituraPrivacy

        chkNumeroContatoreBollaProgressivoInclusiEliminati.Checked = CFGManager.NumeroContatoreBollaProgressivoInclusiEliminati

        'Abilitato solo se è attivo l'invio mail della bolla a un destinatario
        gbInvioMailTr.Enabled = ((CFGManager.InviaMailBollaClienteDestinatario OrElse CFGManager.InviaMailBollaNegozioDestinatario))
        chkInviaMailTrAlMittente.Checked = CFGManager.InviaMailBollaNegozioMittente


    End Sub

    Private Sub SalvaImpostazioniTR()
        CFGManager.ChiediStagioneTR = chkChiediStagioneTR.Checked
        frmDorvoRio.RaggruppaTR.Enabled = CFGManager.RaggruppaBolle
        CFGManager.ChiediStampaAlSalvaBolla = chkStampaBollaSalvata.Checked
        If optStampaArticolo.Checked Then
            CFGManager.DettaglioStampaBolle = "Articolo"
        Else
            ' "Taglia" is not "Articolo", so on reload the size/colour option is checked again.
            CFGManager.DettaglioStampaBolle = "Taglia"
        End If
        CFGManager.OrdinamentoStampaBolle = CStr(cmbOrdinamento.SelectedValue)


        CFGManager.StoricoBolleCostoeCostoScontato = optCostoCostoScontato.Checked
        CFGManager.DicituraPrivacy = txtDicituraPrivacy.Text

        CFGManager.NumeroContatoreBollaProgressivoInclusiEliminati = chkNumeroContatoreBollaProgressivoInclusiEliminati.Checked
        CFGManager.InviaMailBollaNegozioMittente = chkInviaMailTrAlMittente.Checked

        Uscita()
    End Sub

    Private Sub Uscita()
        ' Exiting before the view-loaded event fires still drops the handler. Removing a handler
        ' that is no longer attached has no effect.
        RemoveHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
        frmDorvoRio.objCurrentView.UnloadObjectView()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Uscita()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        SalvaImpostazioniTR()
    End Sub

    ''' <summary>
    ''' Toolbar keys work like the buttons: "Esci" like Annulla and "Applica" like OK. Other keys
    ''' are ignored.
    ''' </summary>
    Private Sub cmdViewManager_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick
        Select Case e.Command.Key
            Case "Esci"
                Uscita()
            Case "Applica"
                SalvaImpostazioniTR()
        End Select
    End Sub

    Public Sub New()
        InitializeComponent()
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
    End Sub
End Class
