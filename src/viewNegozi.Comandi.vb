' Drives the shop maintenance screen: it validates and saves shop records and manages each shop's
' operators and seasons through modal dialogs. The form registers for the view-loaded notification
' on Load, and the first notification naming this view fills the lists and locks editing when the
' program is not in server mode. The field mNegozio is the shared state. When it is Nothing,
' saving creates a new shop; otherwise saving updates that shop, and the delete, disable, operator
' and season commands all act on it. Toolbar keys and the save button route to these routines, and
' each one reloads its grid only after a confirmed change.
Imports Janus.Windows.UI
Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common

Partial Public Class viewNegozi
    Inherits DorvoRio.viewBase


#Region "Properties"

    ''' <summary>
    ''' Shop records and clients come from these managers, which the constructor creates after
    ''' InitializeComponent. NGMng backs loading, disabling and deleting the selected shop.
    ''' </summary>
    Private WithEvents CLMng As ClientiManager
    Private WithEvents NGMng As NegoziManager

    ''' <summary>
    ''' Created when the field is initialised, before the constructor body runs.
    ''' </summary>
    Private DVMng As New fendalia.common.DesvarManager

#End Region

    Public Sub New()
        InitializeComponent()
        CLMng = New ClientiManager
        NGMng = New NegoziManager
    End Sub

#Region "Conferma"

    ''' <summary>
    ''' Checks run in order: code present, code not taken by another shop, client chosen, IVA
    ''' confirmed. Any failure shows a message and exits before anything is written. Writes go
    ''' through a local NegoziManager rather than NGMng, and the create or update path is chosen by
    ''' whether mNegozio is set.
    ''' </summary>
    Private Sub Conferma()
        'Controlli
        Dim ns As NegoziManager = New NegoziManager

        Dim nuovoNeg As NegoziManager.Negozio = Nothing

        ' The yellow background is set here and is not reset anywhere in this routine.
        If edCodice.Text.Trim = "" Then
            frmMsgBox.MostraMessaggio("Codice Negozio non definito." & vbCr & "Impossibile salvare i dati.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)

            edCodice.Focus()
            edCodice.BackColor = Color.Yellow
            Exit Sub
        End If

        ' A code already stored blocks the save when creating, and when editing if it belongs to a
        ' different shop. Re-saving the shop's own code passes because
        ' the two ma values match.
        nuovoNeg = ns.leggiNegozio(edCodice.Text)
        If Not nuovoNeg Is Nothing AndAlso (mNegozio Is Nothing OrElse nuovoNeg.IDNegozio <> mNegozio.IDNegozio) Then
            'solo se è un'altro negozio diverso da quello in edit
            frmMsgBox.MostraMessaggio("Codice Negozio già presente. Impossibile salvare i dati.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Exit Sub
        End If

        ' Value stays Nothing while no client row is chosen in the combo.
        If cmbIDCliente.Value Is Nothing Then
            frmMsgBox.MostraMessaggio("Codice Cliente non definito." & vbCr & "Impossibile salvare i dati.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)

            cmbIDCliente.Focus()
            Exit Sub
        End If

        Dim codIva As String
        codIva = cmbIva.Value

        ' A code equal to the configured default passes silently. A different one needs a Yes; No
        ' returns focus to the IVA combo without saving.
        If codIva IsNot Nothing AndAlso codIva <> CFGManager.IVA Then
            If frmMsgBox.MostraMessaggio("Hai selezionato un codice iva diverso da " & CFGManager.IVA & vbCrLf _
                                         & "Vuoi applicare l'iva " & codIva & " per il negozio?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si) = False Then

                cmbIva.Focus()
                Exit Sub
            End If
        End If

        Try  'campi sostituzione negozi
            Dim idNeg As String
            Dim data As Date
            ' With no replacement shop selected, idNeg is Nothing and data becomes the default
            ' Date value. Otherwise the text box is implicitly converted to Date, and text that
            ' cannot be parsed throws into the Catch below.
            If cmbIdNegozioInSostituzione.SelectedIndex = -1 Then
                idNeg = Nothing
                data = Nothing
            Else
                idNeg = cmbIdNegozioInSostituzione.Value.ToString
                data = txtSostituitoIl.Text
            End If

            ' The update branch asks for confirmation with No as the default button.
            If Not mNegozio Is Nothing Then   'update negozio

                If frmMsgBox.MostraMessaggio("Vuoi veramente aggiornare i dati del negozio '" & mNegozio.IDNegozio & "'?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) = True Then

                    ' In VB, CInt(True) is -1, so Math.Abs maps a checked box to 1 and an
                    ' unchecked one to 0. For example, chkSyncCS checked passes 1. The country
                    ' field is stored upper-cased.
                    ns.modifica(New NegoziManager.Negozio(edCodice.Text, cmbIDCliente.Value, edDescrizione.Text, _
                                                          edIndirizzo.Text, edCitta.Text, edCAP.Text, edProvincia.Text, _
                                                          edPaese.Text.ToUpper, edTelefono.Text, edFax.Text, edMail.Text, _
                                                          edReferente.Text, Math.Abs(CInt(chkSyncCS.Checked)), Nothing, Nothing, Math.Abs(CInt(chkExportWeb.Checked)), Math.Abs(CInt(chkDisabilitato.Checked)), Nothing, Nothing, idNeg, data, Nothing, codIva))
                    ' Brand links are rewritten from the grid after the record itself, keyed by
                    ' the code in the text box.
                    AssociaMarchiANegozio(edCodice.Text)
                    frmMsgBox.MostraMessaggio("Modifiche negozio registrate", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                End If

            Else

                ' Creation also defaults to No. The empty-description fallback below runs only
                ' after the user confirms.
                If frmMsgBox.MostraMessaggio("Vuoi veramente creare il negozio '" & edCodice.Text & "'?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) = True Then
                    If edDescrizione.Text.Trim = "" Then
                        edDescrizione.Text = "Negozio " & edCodice.Text
                    End If

                    ' Same argument layout as the update, except the disabled flag is fixed at 0,
                    ' so a new shop always starts enabled.
                    Dim nuovoNegozio As New NegoziManager.Negozio(edCodice.Text, cmbIDCliente.Value, edDescrizione.Text, _
                                                          edIndirizzo.Text, edCitta.Text, edCAP.Text, edProvincia.Text, _
                                                          edPaese.Text.ToUpper, edTelefono.Text, edFax.Text, edMail.Text, edReferente.Text, Math.Abs(CInt(chkSyncCS.Checked)), Nothing, Nothing, Math.Abs(CInt(chkExportWeb.Checked)), 0, Nothing, Nothing, idNeg, data, Nothing, codIva)

                    ns.nuovo(nuovoNegozio)
                    AssociaMarchiANegozio(edCodice.Text)


                    ' Adopting the new record makes the next save an update instead of a second
                    ' create with the same code.
                    mNegozio = nuovoNegozio

                    nuovoNegozio = Nothing
                    frmMsgBox.MostraMessaggio("Nuovo negozio registrato", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)

                    ' Reloading the shop list makes the new code selectable.
                    CaricaNegozi()
                End If
            End If

        Catch ex As Exception
            ' If creation throws, mNegozio has not yet been reassigned, so the form stays in
            ' create mode.
            MyLog.SystemError("viewNegozio", "errore in salvataggio dati.", ex)
            frmMsgBox.MostraMessaggio("Inserimento modifiche negozio non riuscito", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)

        Finally
            nuovoNeg = Nothing
            ns = Nothing
        End Try

    End Sub

#End Region

#Region "Esci"
    ''' <summary>
    ''' Closing goes through the main form's current-view object instead of closing this control
    ''' directly.
    ''' </summary>
    Private Sub Esci()
        frmDorvoRio.objCurrentView.UnloadObjectView()
    End Sub

#End Region

#Region "viewNegoziLoad"

    ''' <summary>
    ''' Fires for every view-loaded notification, so the name check filters for this view. Removing
    ''' the handler makes the setup run only once per load. Lists are filled before the
    ''' mode-specific locking.
    ''' </summary>
    Private Sub VistaCaricata(ByVal Vista As String)
        If Vista.Contains(Me.Name) Then
            RemoveHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata

            CaricaMarchiDaDesVar()
            CaricaNegozi()
            CaricaClienti()
            caricaIva()

            ' The mode comparison ignores case. Any value other than SERVER is treated as a client
            ' install, where data is read-only.
            If CFGManager.Modalita.ToUpper <> "SERVER" Then
                'client                
                btnSalva.Enabled = False
                Conferma2.Enabled = InheritableBoolean.False
                Nuovo.Enabled = InheritableBoolean.False
                Cancella.Enabled = InheritableBoolean.False

                edCodice.ReadOnly = False

                NuovaStagione.Enabled = InheritableBoolean.False
                ModificaStagione.Enabled = InheritableBoolean.False
                CancellaStagione.Enabled = InheritableBoolean.False

                NuovoOperatore.Enabled = InheritableBoolean.False
                ModificaOperatore.Enabled = InheritableBoolean.False
                CancellaOperatore.Enabled = InheritableBoolean.False

                cmdGruppiWeb.Visible = InheritableBoolean.False
                chkExportWeb.Visible = False

                chkSyncCS.Enabled = False

                ' On a client the sync labels describe sending to and receiving from the server,
                ' and the manual sync buttons are hidden.
                lblSyncIN.Text = "data ultimo INVIO" & vbCrLf & "AL server"
                lblSyncOUT.Text = "data ultima RICEZIONE" & vbCrLf & "DAL server"
                btnRicezioneSync.Visible = False
                btnInvioSync.Visible = False

                gbSyncDradetix.Visible = False
                cmbIdNegozioInSostituzione.Enabled = False
                ' A client shows only its own configured shop, loaded directly instead of through
                ' the shop combo.
                mNegozio = NGMng.leggiNegozio(CFGManager.IDNegozio)
            Else
                'SE SONO SUL SERVER POSSO GESTIRE I GRUPPI WEB
                If CFGManager.SyncSitoWeb Then
                    ' Web groups and the export flag appear only on the server when site sync is
                    ' configured.
                    cmdGruppiWeb.Visible = InheritableBoolean.True
                    chkExportWeb.Visible = True
                Else
                    cmdGruppiWeb.Visible = InheritableBoolean.False
                    chkExportWeb.Visible = False
                End If

                ' The box shows if either sync is enabled, while each date picker and button
                ' follows its own flag.
                gbSyncDradetix.Visible = CFGManager.AbilitaSyncDradetix OrElse CFGManager.AbilitaSyncFCDradetix
                dtaSyncDradetix.Enabled = CFGManager.AbilitaSyncDradetix
                btnSyncDradetix.Enabled = CFGManager.AbilitaSyncDradetix
                dtaSyncFCDradetix.Enabled = CFGManager.AbilitaSyncFCDradetix
                btnSyncFCDradetix.Enabled = CFGManager.AbilitaSyncFCDradetix
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only the handler is attached here; the data loading waits until VistaCaricata is notified.
    ''' </summary>
    Private Sub viewNegozio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        AddHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
    End Sub

#End Region

#Region "Procedure Gestione"


    ''' <summary>
    ''' Clears the form for entry of a new shop. Setting mNegozio to Nothing here switches the next
    ''' Conferma to the create path. Sync defaults to checked.
    ''' </summary>
    Private Sub CreaNuovoNegozio()
        Try
            edCodice.Text = ""
            edDescrizione.Text = ""
            edCitta.Text = ""
            edCAP.Text = ""
            edIndirizzo.Text = ""
            edProvincia.Text = ""
            edPaese.Text = ""
            edTelefono.Text = ""
            edFax.Text = ""
            edMail.Text = ""
            edReferente.Text = ""
            chkSyncCS.Checked = True

            ' Resetting the shop combo to -1 does not reload a shop, because its change handler
            ' ignores index -1.
            cmbIDNegozio.SelectedIndex = -1
            cmbIDCliente.SelectedIndex = -1

            grdMarchi.UnCheckAllRecords()

            ' Unbinding the operator grid leaves it empty until a shop is selected again.
            grdOperatori.DataSource = Nothing

            mNegozio = Nothing

            cmbIdNegozioInSostituzione.SelectedIndex = -1
            txtSostituitoIl.Text = ""
        Catch ex As Exception
            MyLog.SystemError("viewNegozi", "Errore in PulisciFinestra", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Only a real selection loads data. The record is read again from the manager by the combo's
    ''' value and then shown by VisualizzaDatiNegozio.
    ''' </summary>
    Private Sub cmbIDNegozio_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbIDNegozio.ValueChanged
        If cmbIDNegozio.SelectedIndex > -1 Then
            mNegozio = NGMng.leggiNegozio(cmbIDNegozio.Value.ToString)

            VisualizzaDatiNegozio()

        End If
    End Sub

#End Region

#Region "Comandi Toolbar - Menu"

    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        Esci()
    End Sub

    ''' <summary>
    ''' Dispatch is by command key string, so these literals must match the keys defined on the
    ''' command bar. Unknown keys do nothing.
    ''' </summary>
    Private Sub cmdViewManager_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick
        Select Case e.Command.Key
            Case "Esci"
                Esci()

            Case "Conferma"
                Conferma()

            Case "NuovoNegozio"
                CreaNuovoNegozio()

            Case "CancellaNegozio"
                CancellaNegozio()

            Case "DisabilitaNegozio"
                Disabilita_Negozio()

            Case "NuovoOperatore"
                AggiungiOperatore()

            Case "ModificaOperatore"
                CambiaOperatore()

            Case "CancellaOperatore"
                RimuoviOperatore()

            Case "NuovaStagione"
                CreaNuovaStagione()

            Case "ModificaStagione"
                CambiaStagione()

            Case "CancellaStagione"
                RimuoviStagione()

            Case "cmdGruppiWeb"
                ' The web groups dialog is modal and is disposed explicitly once it closes, since
                ' ShowDialog does not dispose the form.
                Dim frmGruppiW As New frmGruppiNegozi
                frmGruppiW.ShowDialog()
                frmGruppiW.Dispose()

        End Select
    End Sub

#End Region

#Region "Disabilita Negozio"

    ''' <summary>
    ''' Needs a selected shop. The checkbox is ticked only after the manager call returns, so a
    ''' failure leaves the screen unchanged.
    ''' </summary>
    Private Sub Disabilita_Negozio()
        Try
            If mNegozio Is Nothing Then
                frmMsgBox.MostraMessaggio("Nessun Negozio selezionato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)

            Else
                If frmMsgBox.MostraMessaggio("Sei veramente sicuro di voler disabilitare il negozio '" & mNegozio.IDNegozio & "'?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) = True Then
                    NGMng.disabilita(mNegozio)
                    chkDisabilitato.Checked = True
                End If
            End If
        Catch ex As Exception
            MyLog.SystemError("viewNegozi", "Errore in Disabilita negozio ", ex)
            frmMsgBox.MostraMessaggio("Errori nella disabilitazione del negozio", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)

        End Try

    End Sub

#End Region

#Region "Cancella Negozio"

    ''' <summary>
    ''' After a delete the form is cleared and the list reloaded, so mNegozio no longer refers to
    ''' the removed shop.
    ''' </summary>
    Private Sub CancellaNegozio()
        Try
            If mNegozio Is Nothing Then

                frmMsgBox.MostraMessaggio("Nessun Negozio selezionato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Else
                If frmMsgBox.MostraMessaggio("Sei veramente sicuro di voler cancellare il negozio '" & mNegozio.IDNegozio & "'?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) = True Then
                    NGMng.cancella(mNegozio)
                    CreaNuovoNegozio()

                    CaricaNegozi()
                End If
            End If
        Catch ex As NegozioConMovimenti_Exception
            frmMsgBox.MostraMessaggio("Il negozio ha dei movimenti di carico/scarico associati: IMPOSSIBILE CANCELLARLO", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)

        Catch ex As Exception
            MyLog.SystemError("viewNegozi", "Errore in Cancella negozio ", ex)
            frmMsgBox.MostraMessaggio("Errori nell cancellazione del negozio", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)

        End Try

    End Sub

#End Region


#Region "Crea/Modifica/Cancella Operatore"

    ''' <summary>
    ''' Passing Nothing as the operator opens the dialog for creation. The grid reloads only when
    ''' the dialog returns OK.
    ''' </summary>
    Private Sub AggiungiOperatore()
        If mNegozio Is Nothing Then
            frmMsgBox.MostraMessaggio("Nessun Negozio selezionato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Exit Sub
        End If
        Dim FrmO As New frmNuovoOperatore(mNegozio.IDNegozio, Nothing)

        FrmO.ShowDialog(frmDorvoRio)
        If FrmO.DialogResult = Windows.Forms.DialogResult.OK Then
            CaricaOperatori()
        End If
        FrmO.Dispose()
    End Sub

    ''' <summary>
    ''' A lightweight operator object is built from the selected row's ID and name, with empty
    ''' strings for the other text fields. It only identifies the row to the delete dialog.
    ''' </summary>
    Private Sub RimuoviOperatore()
        If Not mNegozio Is Nothing Then
            If Not grdOperatori.GetRow Is Nothing Then
                Dim nuovoOperatore = New DorvoRio.Manager.NegoziManager.Operatore( _
                                        CInt(grdOperatori.GetValue("ID")) _
                                        , mNegozio.IDNegozio _
                                        , grdOperatori.GetValue("Nome").ToString _
                                        , "" _
                                        , "" _
                                        , False)

                Dim FrmO As New frmCancellaOperatore(mNegozio.IDNegozio, nuovoOperatore)
                FrmO.ShowDialog(frmDorvoRio)
                If FrmO.DialogResult = Windows.Forms.DialogResult.OK Then
                    CaricaOperatori()
                End If
                FrmO.Dispose()
            Else
                frmMsgBox.MostraMessaggio("Nessun operatore selezionato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)

            End If
        Else
            frmMsgBox.MostraMessaggio("Nessun Negozio selezionato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)

        End If
    End Sub

    ''' <summary>
    ''' This routine reuses the creation dialog but passes an operator built from the row, including
    ''' its code, so the dialog edits instead of creating. A missing ID, Nome or Codice cell would
    ''' throw here.
    ''' </summary>
    Private Sub CambiaOperatore()
        If Not mNegozio Is Nothing Then
            If Not grdOperatori.GetRow Is Nothing Then

                Dim nuovoOperatore = New DorvoRio.Manager.NegoziManager.Operatore( _
                                        CInt(grdOperatori.GetValue("ID")) _
                                        , mNegozio.IDNegozio _
                                        , grdOperatori.GetValue("Nome").ToString _
                                        , grdOperatori.GetValue("Codice").ToString _
                                        , "" _
                                        , False)

                Dim FrmO As New frmNuovoOperatore(mNegozio.IDNegozio, nuovoOperatore)
                FrmO.ShowDialog(frmDorvoRio)
                If FrmO.DialogResult = Windows.Forms.DialogResult.OK Then
                    CaricaOperatori()
                End If
                FrmO.Dispose()
            Else
                frmMsgBox.MostraMessaggio("Nessun operatore selezionato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)

            End If
        Else
            frmMsgBox.MostraMessaggio("Nessun Negozio selezionato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)

        End If
    End Sub

#End Region

#Region "Crea/Modifica/Cancella Stagione"

    ''' <summary>
    ''' With no selected shop this routine returns without any message. The wait cursor is restored
    ''' in Finally whether or not an error occurs.
    ''' </summary>
    Private Sub CreaNuovaStagione()
        Try
            Cursor.Current = Cursors.WaitCursor

            If Not mNegozio Is Nothing Then

                Dim FrmS As New frmStagione(mNegozio, "Nuova Stagione")
                FrmS.ShowDialog(Me)
                If FrmS.DialogResult = Windows.Forms.DialogResult.OK Then
                    CaricaStagioni()
                End If
                FrmS.Dispose()
            End If
        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore nella creazione della nuova stagione.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)

            MyLog.SystemError("viewNegozi", "Errore nella creazione della nuova stagione", ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub CambiaStagione()
        Try
            Cursor.Current = Cursors.WaitCursor

            If Not mNegozio Is Nothing Then

                If Not grdStagioni.GetRow Is Nothing Then
                    Dim StringaAnnoStagione As String
                    Dim CarattereAnnoStagione As String
                    Dim nuovaStagione As Stagione
                    ' AnnoStagione holds the two-character year followed by the season letter. An
                    ' "A" in the third position gives AI and any other letter gives PE. For
                    ' example, "24A" gives AI with year "24". A value shorter than three
                    ' characters throws and reaches the Catch below.
                    StringaAnnoStagione = grdStagioni.GetRow.Cells("AnnoStagione").Value
                    CarattereAnnoStagione = StringaAnnoStagione.Substring(2, 1)
                    If CarattereAnnoStagione = "A" Then
                        nuovaStagione = New Stagione(Stagione.TipoStagione.AI, CDate(grdStagioni.GetRow.Cells("DataInizio").Value), _
                                                                                CDate(grdStagioni.GetRow.Cells("DataFine").Value), _
                                                                                CType(grdStagioni.GetRow.Cells("AnnoStagione").Value, String).Substring(0, 2))
                    Else
                        nuovaStagione = New Stagione(Stagione.TipoStagione.PE, CDate(grdStagioni.GetRow.Cells("DataInizio").Value), _
                                                                                CDate(grdStagioni.GetRow.Cells("DataFine").Value), _
                                                                                CType(grdStagioni.GetRow.Cells("AnnoStagione").Value, String).Substring(0, 2))
                    End If


                    ' The rebuilt season is passed so the dialog opens on the row's type, dates
                    ' and year.
                    Dim FrmS As New frmStagione(mNegozio, nuovaStagione, "Modifica Stagione")
                    FrmS.ShowDialog(Me)
                    If FrmS.DialogResult = Windows.Forms.DialogResult.OK Then
                        CaricaStagioni()
                    End If
                    FrmS.Dispose()
                Else
                    frmMsgBox.MostraMessaggio("Nessuna stagione selezionata.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)

                End If
            Else
                frmMsgBox.MostraMessaggio("Nessun Negozio selezionato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)

            End If
        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore nella modifica della stagione.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)

            MyLog.SystemError("viewNegozi", "Errore nella modifica della stagione", ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Deletion asks first with No as the default button, and the wait cursor is shown only after
    ''' the user confirms.
    ''' </summary>
    Private Sub RimuoviStagione()
        Try
            If mNegozio Is Nothing Then
                frmMsgBox.MostraMessaggio("Nessun Negozio selezionato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)

                Exit Sub
            End If

            If Not grdStagioni.GetRow Is Nothing Then
                If frmMsgBox.MostraMessaggio("Vuoi eliminare la stagione selezionata?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) = True Then

                    Cursor.Current = Cursors.WaitCursor

                    Dim StringaAnnoStagione As String
                    Dim CarattereAnnoStagione As String
                    Dim stagioneDaEliminare As Stagione
                    ' Same decoding as in CambiaStagione. The rebuilt object identifies the season
                    ' that Elimina removes for the selected shop.
                    StringaAnnoStagione = grdStagioni.GetRow.Cells("AnnoStagione").Value
                    CarattereAnnoStagione = StringaAnnoStagione.Substring(2, 1)
                    If CarattereAnnoStagione = "A" Then
                        stagioneDaEliminare = New Stagione(Stagione.TipoStagione.AI, CDate(grdStagioni.GetRow.Cells("DataInizio").Value), _
                                                                                CDate(grdStagioni.GetRow.Cells("DataFine").Value), _
                                                                                CType(grdStagioni.GetRow.Cells("AnnoStagione").Value, String).Substring(0, 2))
                    Else
                        stagioneDaEliminare = New Stagione(Stagione.TipoStagione.PE, CDate(grdStagioni.GetRow.Cells("DataInizio").Value), _
                                                                                CDate(grdStagioni.GetRow.Cells("DataFine").Value), _
                                                                                CType(grdStagioni.GetRow.Cells("AnnoStagione").Value, String).Substring(0, 2))
                    End If
                    stagioneDaEliminare.Elimina(mNegozio)
                    CaricaStagioni()
                End If
            Else
                frmMsgBox.MostraMessaggio("Nessuna stagione selezionata.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)

            End If
        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore nella cancellazione della stagione.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)

            MyLog.SystemError("viewNegozi", "Errore nella cancellazione della stagione", ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' The save button follows the same validation and save path as the toolbar Conferma command.
    ''' </summary>
    Private Sub btnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalva.Click
        Conferma()
    End Sub
End Class
