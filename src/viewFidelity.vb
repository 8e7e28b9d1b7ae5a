' Drives a fidelity-card management view: a card grid, a detail panel for the selected card and
' its linked customer, a grid of the card's promotions, and a grid of movements for the chosen
' promotion. Once the host signals the view is loaded, VistaCaricata fills the lookups, applies
' filters and row colouring, then loads the cards. From then on the grids' SelectionChanged
' handlers push the selected row into CardSelezionata or PromoCardSelezionata and redraw the
' panels below. The Init flag mutes those handlers while a data source is being replaced.
' Command-bar and button handlers open dialogs or call PromozioniManager, then rebind the affected
' grid so the view shows the stored data.
Imports Janus.Windows.UI.Dock
Imports Janus.Windows.GridEX
Imports DorvoRio.Manager
Imports System.Data.Common

Partial Public Class viewFidelity

    Inherits viewBase

    ''' <summary>
    ''' Registers the view with the main form's visual style manager. The real setup waits for the
    ''' host's LoadedObjectView event, because the grids and lookups are filled only after the host
    ''' reports this view as loaded.
    ''' </summary>
    Private Sub viewPromo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        AddHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
    End Sub

    ''' <summary>
    ''' The host raises this event for views in general, so it reacts only when the reported name
    ''' contains this view's name. It then unsubscribes so the setup runs once. The order matters:
    ''' the circuit dropdown and sex lookup are bound before any data arrives. The filter and colour
    ''' rules are set while Init is still False, so moving onto the filter row loads no card.
    ''' CaricaFidelity runs last and is where Init becomes True.
    ''' </summary>
    Private Sub VistaCaricata(ByVal Vista As String)
        If Vista.Contains(Me.Name) Then
            RemoveHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
            caricaComboCircuiti()
            CaricaDesVar("SESSO", Me.cmbSesso, "")

            filtraFidelityAttive()
            ColoraGriglie()
            CaricaFidelity()

            ' Card disabling, promo deactivation and new-promo commands are left enabled for an
            ' administrator in SERVER mode, or for one hard-coded user name. Every other user sees
            ' them disabled.
            If Not (CFGManager.Modalita.ToUpper = "SERVER" AndAlso fendalia.common.CurrentUser.GetInstance().Tipo = fendalia.common.CurrentUser.TipoUtente.amministratore) Then
                If fendalia.common.CurrentUser.GetInstance().Nome.ToLower <> "pririmex" Then
                    Me.cmdDisabilitaCard.Enabled = Janus.Windows.UI.InheritableBoolean.False
                    Me.cmdDisattivaPromoFide.Enabled = Janus.Windows.UI.InheritableBoolean.False
                    Me.cmdNuovaPromo.Enabled = Janus.Windows.UI.InheritableBoolean.False
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Rebinds the card grid with Init False so SelectionChanged ignores the rebinding. It then
    ''' chooses the row to show. With no prior selection it goes to the first data row and loads its
    ''' details directly. With a prior selection it looks for the row matching both card code and
    ''' circuit. If that row is not among the grid rows (for example a card just disabled, hidden by
    ''' the Abilitata filter), it falls back to the first row. Any exception, including First on a
    ''' grid with no data rows, is logged and swallowed.
    ''' </summary>
    Private Sub CaricaFidelity()
        Try
            Init = False
            Me.gridFidelity.DataSource = PromozioniManager.elencaFidelity(-1, False)
            Init = True

            If Me.CardSelezionata Is Nothing Then
                Me.gridFidelity.MoveToRowIndex(Me.gridFidelity.GetDataRows.First.RowIndex)
                If Me.gridFidelity.GetValue("CodiceCard") IsNot Nothing AndAlso Me.gridFidelity.GetValue("CodiceCircuito") IsNot Nothing Then
                    ' The assignment takes the bound row object itself, so it relies on the grid
                    ' rows being Fidelity objects. Because this sets CardSelezionata before
                    ' VisualizzaFidelity runs, the codes match there and no second fetch from
                    ' PromozioniManager happens.
                    Me.CardSelezionata = Me.gridFidelity.CurrentRow.DataRow
                    VisualizzaFidelity(Me.gridFidelity.GetValue("CodiceCard"), Me.gridFidelity.GetValue("CodiceCircuito"))
                End If
            Else
                Dim riga As Integer = -1
                For Each dr As GridEXRow In Me.gridFidelity.GetRows
                    ' A match needs both keys, because the same card code can exist in different
                    ' circuits. For example, code 123 in circuits A and B are two different rows.
                    If dr.Cells("CodiceCard").Value IsNot Nothing AndAlso (CStr(dr.Cells("CodiceCard").Value) = Me.CardSelezionata.Codice) AndAlso dr.Cells("CodiceCircuito").Value IsNot Nothing AndAlso (CStr(dr.Cells("CodiceCircuito").Value) = Me.CardSelezionata.Circuito) Then
                        riga = dr.RowIndex
                        Exit For
                    End If
                Next
                ' This branch only moves the current row and does no detail reload itself. The
                ' detail panel follows through gridFidelity_SelectionChanged if the move raises
                ' that event.
                If riga <> -1 Then
                    Me.gridFidelity.MoveToRowIndex(riga)
                Else
                    Me.gridFidelity.MoveFirst()
                End If
            End If


        Catch ex As Exception
            fendalia.common.MyLog.SystemError("viewClienti", "Errore in CaricaClienti", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Puts the grids' filter rows into Equal mode and writes True into them. By default the card
    ''' grid then shows only enabled cards and the promo grid only active promotions. The user can
    ''' clear the filter row to see the rest.
    ''' </summary>
    Private Sub filtraFidelityAttive()
        Me.gridFidelity.FilterRow.Cells("Abilitata").Column.FilterRowComparison = Janus.Windows.GridEX.ConditionOperator.Equal
        Me.gridFidelity.Row = Me.gridFidelity.FilterRow.Position
        Me.gridFidelity.SetValue("Abilitata", True)

        Me.gridPromo.FilterRow.Cells("Attiva").Column.FilterRowComparison = Janus.Windows.GridEX.ConditionOperator.Equal
        Me.gridPromo.Row = Me.gridPromo.FilterRow.Position
        Me.gridPromo.SetValue("Attiva", True)

    End Sub

    ''' <summary>
    ''' The card shown in the detail panel. It is set from grid rows, from the card dialog, or from
    ''' PromozioniManager.getFidelity. Nothing means no card, and most actions then refuse or clear
    ''' the panel.
    ''' </summary>
    Private CardSelezionata As PromozioniManager.Fidelity
    ''' <summary>
    ''' The promotion selected in gridPromo for the current card. It feeds the promotion panel, the
    ''' points buttons and the voucher dialog, and is reset to Nothing when the card has no
    ''' promotions.
    ''' </summary>
    Private PromoCardSelezionata As PromozioniManager.PromoFidelity
    

    ''' <summary>
    ''' Fetches the card from PromozioniManager only when no card is held or the held one has a
    ''' different code or circuit. Otherwise it reuses the object already in CardSelezionata. A card
    ''' linked to a customer shows the customer record read through ClientiManager, with address
    ''' fields locked and customer creation disabled. An unlinked card shows its own contact fields,
    ''' editable, with customer creation enabled. A null result clears the whole panel. Errors
    ''' restore the cursor and are shown in a message box.
    ''' </summary>
    Private Sub VisualizzaFidelity(ByVal codiceCard As String, ByVal codiceCircuito As String)
        Try
            Me.Cursor = Cursors.WaitCursor

            If Me.CardSelezionata Is Nothing OrElse (CardSelezionata.Codice <> codiceCard OrElse CardSelezionata.Circuito <> codiceCircuito) Then
                Me.CardSelezionata = PromozioniManager.getFidelity(codiceCard, codiceCircuito)
            End If
            If Me.CardSelezionata IsNot Nothing Then
                Me.edCarta.Text = CardSelezionata.Codice
                Me.cmbCircuito.Value = Me.CardSelezionata.Circuito
                Me.chkAbilitata.Checked = CardSelezionata.Abilitata

                If CardSelezionata.IDCliente IsNot Nothing Then
                    Me.btnCreaCliente.Enabled = False

                    Dim cm As New ClientiManager

                    Dim Cliente As ClientiManager.Cliente = cm.leggiCliente(CLng(CardSelezionata.IDCliente))
                    cm = Nothing

                    VisualizzaDatiCliente(Cliente)
                Else
                    Me.btnCreaCliente.Enabled = True
                    CancellaCampiCliente()
                    Me.edRagSociale.Text = CardSelezionata.RagioneSociale
                    Me.edIndirizzo.Text = CardSelezionata.Indirizzo
                    Me.edCAP.Text = CardSelezionata.CAP
                    Me.edCitta.Text = CardSelezionata.Citta
                    Me.edPaese.Text = CardSelezionata.Paese
                    Me.edProvincia.Text = CardSelezionata.Provincia
                    Me.edTelefono.Text = CardSelezionata.Telefono
                    Me.edEmail.Text = CardSelezionata.EMail

                End If
                ' The mobile number always comes from the card, even for linked customers. It has
                ' to be set after the customer branch because CancellaCampiCliente clears it and
                ' VisualizzaDatiCliente never fills it.
                Me.edCellulare.Text = CardSelezionata.Cellulare
                Me.cmbSesso.SelectedValue = CardSelezionata.Sesso
                ' A missing birth date is shown as a null date over Date.MinValue.
                ' aggiornaDatiFidelity turns IsNullDate back into DateTime.MinValue when saving,
                ' so an empty date survives the round trip.
                If CardSelezionata.Nascita IsNot Nothing Then
                    Me.ccNascita.Value = CardSelezionata.Nascita.Value
                Else
                    Me.ccNascita.Value = Date.MinValue
                    Me.ccNascita.IsNullDate = True
                End If

                Me.edNote.Text = CardSelezionata.Note

                If CardSelezionata.FineValidita IsNot Nothing Then
                    Me.ccFineValidita.Value = CardSelezionata.FineValidita.Value
                Else
                    Me.ccFineValidita.Value = Date.MinValue
                    Me.ccFineValidita.IsNullDate = True
                End If

                Dim elencoPromo As List(Of PromozioniManager.PromoFidelity) = PromozioniManager.elencaPromoFidelity(CardSelezionata.Codice, CardSelezionata.Circuito)

                ' With no promotions the promo panel is cleared explicitly before binding. An
                ' empty grid has no row to select, so its SelectionChanged handler would never
                ' refresh the panel or the movements.
                If elencoPromo Is Nothing OrElse elencoPromo.Count = 0 Then
                    Me.PromoCardSelezionata = Nothing
                    VisualizzaPromoFidelity(Nothing)
                End If
                Me.gridPromo.SetDataBinding(elencoPromo, "Promo")
            Else

                ' No card found: the panel returns to a blank state. Abilitata is pre-ticked, and
                ' customer creation stays disabled because it would write IDCliente onto a card
                ' object that does not exist.
                Me.edCarta.Clear()
                Me.cmbCircuito.Value = Nothing
                Me.chkAbilitata.Checked = True
                Me.btnCreaCliente.Enabled = False
                CancellaCampiCliente()
                Me.edCellulare.Clear()
                Me.cmbSesso.SelectedValue = Nothing
                Me.ccNascita.Value = Date.MinValue
                Me.ccNascita.IsNullDate = True

                Me.edNote.Clear()

                Me.ccFineValidita.Value = Date.MinValue
                Me.ccFineValidita.IsNullDate = True


                VisualizzaPromoFidelity(Nothing)
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox("Errore in VisualizzaFidelity: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the promotion panel and the movements grid for one promotion. With Nothing it zeroes
    ''' the fields and disables the points and voucher buttons. It then lists the card's movements
    ''' across all promotions (IDPromo -1), or binds nothing when no card is selected. Errors are
    ''' shown in a message box.
    ''' </summary>
    Private Sub VisualizzaPromoFidelity(Optional ByVal promoF As PromozioniManager.PromoFidelity = Nothing)
        Try
            If promoF IsNot Nothing Then
                Me.edPromo.Text = promoF.Descrizione
                Me.edPuntiRichiesti.Value = promoF.PuntiRichiesti
                Me.edScontoMax.Value = promoF.ValoreScontoMassimo
                Me.edPunti.Value = promoF.PuntiAccumulati
                Me.edSconto.Value = promoF.ValoreScontoAccumulato
                ' Colour rules: green on points and discount once the accumulated points reach the
                ' required points. Then red on the discount alone once it reaches a positive
                ' maximum. For example, 120 of 100 points with a discount of 12 against a maximum
                ' of 10 gives a green points field and a red discount field. A maximum of 0 is
                ' treated as no cap.
                If CDec(Me.edPunti.Value) >= CDec(Me.edPuntiRichiesti.Value) Then
                    Me.edPunti.BackColor = Color.LightGreen
                    Me.edSconto.BackColor = Color.LightGreen
                Else
                    Me.edPunti.BackColor = Color.White
                    Me.edSconto.BackColor = Color.White
                End If

                If CDec(Me.edScontoMax.Value) > 0 AndAlso CDec(Me.edSconto.Value) >= CDec(Me.edScontoMax.Value) Then
                    Me.edSconto.BackColor = Color.Red
                End If

                Me.btnAggiungiPunti.Enabled = True
                Me.btnStornaPunti.Enabled = True
                Me.btnAzzeraPunti.Enabled = True
                Me.btnEmettiBuono.Enabled = True

                Me.gridMovimenti.SetDataBinding(PromozioniManager.elencaMovimentiPromoFidelity(promoF.CodiceCard, promoF.Circuito, promoF.IDPromo, False), "Movimenti")

            Else

                Me.edPromo.Clear()
                Me.edPuntiRichiesti.Value = 0
                Me.edScontoMax.Value = 0
                Me.edPunti.Value = 0
                Me.edSconto.Value = 0
                Me.btnAggiungiPunti.Enabled = False
                Me.btnStornaPunti.Enabled = False
                Me.btnAzzeraPunti.Enabled = False
                Me.btnEmettiBuono.Enabled = False

                If Me.CardSelezionata IsNot Nothing Then
                    Me.gridMovimenti.SetDataBinding(PromozioniManager.elencaMovimentiPromoFidelity(Me.CardSelezionata.Codice, Me.CardSelezionata.Circuito, -1, False), "Movimenti")
                Else
                    Me.gridMovimenti.SetDataBinding(Nothing, "Movimenti")
                End If

            End If
            ' Runs in both branches, so the movements grid is always re-sized and focused on its
            ' first row, even when nothing is bound.
            Me.gridMovimenti.AutoSizeColumns()
            Me.gridMovimenti.MoveFirst()
            Me.gridMovimenti.Select()


        Catch ex As Exception
            MsgBox("Errore in VisualizzaPromoFidelity: " & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' One circuit list from the desvar table feeds both the detail combo and the card grid's
    ''' Circuiti dropdown. The grid therefore shows circuit codes through the same descriptions the
    ''' combo uses.
    ''' </summary>
    Private Sub caricaComboCircuiti()
        Dim dm As New fendalia.common.DesvarManager
        Dim elenco As List(Of fendalia.common.DesvarManager.DesVar) = dm.leggi("CIRCUITOFIDELITY", "")
        Me.cmbCircuito.DataSource = elenco
        Me.gridFidelity.DropDowns("Circuiti").SetDataBinding(elenco, "Circuiti")

        dm = Nothing
    End Sub

    ''' <summary>
    ''' Binds a combo to the desvar entries of Codice, showing Descrizione and storing Codice as the
    ''' value. It then tries to preselect TipoSelezionato through a DesVar built from it. Any
    ''' exception is swallowed, so a failed read leaves the combo without items and raises no
    ''' message.
    ''' </summary>
    Private Sub CaricaDesVar(ByVal Codice As String, ByVal combo As Janus.Windows.EditControls.UIComboBox, Optional ByVal TipoSelezionato As String = "")
        Dim dm As New fendalia.common.DesvarManager
        Dim desvar As List(Of fendalia.common.DesvarManager.DesVar)
        Dim des As fendalia.common.DesvarManager.DesVar = Nothing

        Try
            desvar = dm.leggi(Codice, "")

            combo.Items.Clear()
            combo.DisplayMember = "Descrizione"
            combo.ValueMember = "Codice"
            combo.DataSource = desvar

            des = New fendalia.common.DesvarManager.DesVar(Codice, TipoSelezionato, TipoSelezionato, "", "")

            If des IsNot Nothing Then
                combo.SelectedValue = des.Codice
            End If
            Exit Sub
        Catch ex As Exception
            Exit Sub
        Finally
            des = Nothing
            desvar = Nothing
            dm = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Validation before saving card data: only the company name is mandatory. On failure the user
    ''' is told and focus moves to the field.
    ''' </summary>
    Private Function ControllaInserimentoCampi() As Boolean


        If Me.edRagSociale.Text.Trim = String.Empty Then
            frmMsgBox.MostraMessaggio("Inserisci la ragione sociale.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Me.edRagSociale.Select()
            Return False
        End If


        Return True
    End Function

    ''' <summary>
    ''' Greys out rows whose Abilitata or Attiva value is False. These rows appear only after the
    ''' user loosens the default filters. AllowMerge lets this style combine with other format
    ''' conditions on the same row.
    ''' </summary>
    Private Sub ColoraGriglie()
        Dim cond As GridEXFormatCondition = New GridEXFormatCondition(Me.gridFidelity.RootTable.Columns("Abilitata"), ConditionOperator.Equal, False)
        cond.AllowMerge = True
        cond.FormatStyle.BackColor = Color.LightGray
        cond.FormatStyle.ForeColor = Color.Black
        Me.gridFidelity.RootTable.FormatConditions.Add(cond)

        Dim cond2 As GridEXFormatCondition = New GridEXFormatCondition(Me.gridPromo.RootTable.Columns("Attiva"), ConditionOperator.Equal, False)
        cond2.AllowMerge = True
        cond2.FormatStyle.BackColor = Color.LightGray
        cond2.FormatStyle.ForeColor = Color.Black
        Me.gridPromo.RootTable.FormatConditions.Add(cond2)
    End Sub

    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        Uscita()
    End Sub


    ''' <summary>
    ''' Unsubscribes first, in case the view is closed before its load event ever arrived, so the
    ''' host's event does not keep a reference to a closed view. It then asks the host to unload it.
    ''' </summary>
    Private Sub Uscita()

        RemoveHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
        frmDorvoRio.objCurrentView.UnloadObjectView()
    End Sub

    ''' <summary>
    ''' Opens the card dialog, telling it whether the program runs in SERVER mode. With no card
    ''' argument this is the new-card path. On OK, a card returned by the dialog becomes the
    ''' selection, so CaricaFidelity repositions the grid on it after reloading.
    ''' </summary>
    Private Sub editaCard(Optional ByVal card As PromozioniManager.Fidelity = Nothing)
        Dim frm As New frmFidelity(CFGManager.Modalita.ToUpper = "SERVER", True, card)
        frm.ShowDialog()

        If frm.DialogResult = Windows.Forms.DialogResult.OK Then
            If frm.Fidelity IsNot Nothing Then
                Me.CardSelezionata = frm.Fidelity
            End If
            Me.CaricaFidelity()
        End If

    End Sub

    ''' <summary>
    ''' Needs a card, and asks for confirmation with No as the default. The reason is optional:
    ''' richiediCausale returns Nothing when the user declines or cancels. After disabling, the list
    ''' is reloaded. The Abilitata filter then usually hides the card, so CaricaFidelity moves to
    ''' the first row.
    ''' </summary>
    Private Sub disabilitaCard(Optional ByVal card As PromozioniManager.Fidelity = Nothing)
        If card IsNot Nothing Then
            If frmMsgBox.MostraMessaggio("Vuoi veramente disabilitare la carta '" & card.Codice & "' del Circuito '" & card.Circuito & "'?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                Dim causale As String = richiediCausale()

                Try
                    PromozioniManager.disabilitaFidelity(card.Codice, card.Circuito, causale)
                    Me.CaricaFidelity()

                Catch ex As Exception
                    fendalia.common.MyLog.SystemError("viewPromo", "Errore in disabilitaCard per carta '" & card.Codice & "' - circuito '" & card.Circuito & "':" & ex.Message, ex)
                    frmMsgBox.MostraMessaggio("Errore nel disabilitare la carta: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                End Try
            End If
        Else
            frmMsgBox.MostraMessaggio("Seleziona la carta da disabilitare.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick a promotion from the Promozione table through a generic selection dialog.
    ''' The four column flags match the four selected columns, leaving the IDPromo column as the
    ''' first one. The chosen row's first cell is parsed as the ID. A non-numeric or non-positive
    ''' ID, a cancel, or an error all yield Nothing, and an error is also logged and reported.
    ''' </summary>
    Private Function selezionaPromo() As PromozioniManager.Promozione

        Dim promo As PromozioniManager.Promozione = Nothing
        Dim cmd As DbCommand = MyCastDB.NuovoCommand

        Dim AbilitaColonne() As Boolean = {False, True, True, True}

        Try
            cmd.CommandText = "SELECT [IDPromo],[Descrizione],[InizioValidita] as DataInizioValidita,[FineValidita]  as DataFineValidita FROM [dbo].[Promozione]"

            Dim sel As New SelectDialog(cmd, AbilitaColonne, False, Nothing, Nothing, False, "SELEZIONA PROMOZIONE", Nothing, False, False)
            sel.ShowDialog(Me)

            If sel.DialogResult = System.Windows.Forms.DialogResult.OK AndAlso sel.rigaSelezionata IsNot Nothing Then
                Dim idpromo As Int64 = -1

                If Int64.TryParse(sel.rigaSelezionata.Cells(0).Value.ToString, idpromo) AndAlso idpromo > 0 Then
                    promo = PromozioniManager.getPromozione(idpromo)
                Else
                    promo = Nothing
                End If
            Else
                promo = Nothing
            End If

        Catch ex As Exception
            promo = Nothing
            fendalia.common.MyLog.SystemError("frmSelezionapromo", "Errore nella ricerca della promozione", ex)
            frmMsgBox.MostraMessaggio("Errore nella ricerca della promozione.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            cmd = Nothing
        End Try

        Return promo
    End Function

    ''' <summary>
    ''' Opens the promotion editor, with Nothing meaning a new promotion. On OK it rebinds the
    ''' current card's promo list, since the edit may change what that list shows. It then searches
    ''' the list for the promotion that was selected before, by IDPromo.
    ''' </summary>
    Private Sub editaPromo(Optional ByVal promo As PromozioniManager.Promozione = Nothing)
        Dim frm As New frmPromozione(promo)
        frm.ShowDialog()

        If frm.DialogResult = Windows.Forms.DialogResult.OK Then
            If Me.CardSelezionata IsNot Nothing Then
                Me.gridPromo.SetDataBinding(PromozioniManager.elencaPromoFidelity(Me.CardSelezionata.Codice, Me.CardSelezionata.Circuito), "Promo")
            End If

            If Me.PromoCardSelezionata IsNot Nothing Then
                Me.gridPromo.Find(Me.gridPromo.RootTable.Columns("IDPromo"), ConditionOperator.Equal, PromoCardSelezionata.IDPromo, 0, 1)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Activating needs a selected card and a promotion picked through selezionaPromo. Cancelling
    ''' the picker does nothing. Errors from PromozioniManager are shown verbatim. On success the
    ''' promo grid is rebound so the new association appears.
    ''' </summary>
    Private Sub attivaPromoFidelity()
        If Me.CardSelezionata IsNot Nothing Then

            Dim promo As PromozioniManager.Promozione = selezionaPromo()

            If promo IsNot Nothing Then
                Try
                    PromozioniManager.attivaPromoFidelity(promo.ID, Me.CardSelezionata.Codice, Me.CardSelezionata.Circuito)
                    Me.gridPromo.SetDataBinding(PromozioniManager.elencaPromoFidelity(Me.CardSelezionata.Codice, Me.CardSelezionata.Circuito), "Promo")
                Catch ex As Exception
                    frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                End Try

            End If
        Else
            frmMsgBox.MostraMessaggio("Seleziona prima una fidelity.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Needs both a card and one of its promotions. AndAlso short-circuits, so an inactive
    ''' promotion gets the already-inactive message without a confirmation prompt. An active
    ''' promotion where the user answers No matches neither branch and nothing happens.
    ''' </summary>
    Private Sub disattivaPromoFidelity()
        If Me.CardSelezionata IsNot Nothing AndAlso Me.PromoCardSelezionata IsNot Nothing Then

            If PromoCardSelezionata.Attiva AndAlso frmMsgBox.MostraMessaggio("Sei sicuro di voler disattivare la promozione selezionata?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                Try
                    PromozioniManager.disattivaPromoFidelity(Me.PromoCardSelezionata.IDPromo, Me.CardSelezionata.Codice, Me.CardSelezionata.Circuito, Nothing)
                    Me.gridPromo.SetDataBinding(PromozioniManager.elencaPromoFidelity(Me.CardSelezionata.Codice, Me.CardSelezionata.Circuito), "Promo")

                Catch ex As Exception
                    frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)

                End Try
            ElseIf Not PromoCardSelezionata.Attiva Then
                frmMsgBox.MostraMessaggio("La promozione selezionata è già disattiva.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If


        Else
            frmMsgBox.MostraMessaggio("Seleziona prima una fidelity ed una sua promozione.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Saves the detail panel back to the card through PromozioniManager. The keys are the card
    ''' code and circuit shown in the panel, and the state is kept from CardSelezionata. An empty
    ''' customer ID is stored as no customer, and null dates are sent as DateTime.MinValue. The last
    ''' argument is SERVER in SERVER mode and NEW otherwise. Afterwards the card list is reloaded
    ''' and the grid moves to its first row, not back to the saved card. Errors from that reload,
    ''' such as an empty grid, are ignored.
    ''' </summary>
    Private Sub aggiornaDatiFidelity()
        If Me.ControllaInserimentoCampi Then
            Try
                Dim idcliente As Int64? = Nothing
                If String.IsNullOrEmpty(Me.edIDCliente.Text) = False Then
                    idcliente = CLng(Me.edIDCliente.Text)
                End If

                PromozioniManager.aggiornaFidelity(Me.edCarta.Text, CStr(Me.cmbCircuito.Value), Me.CardSelezionata.Stato, idcliente, Me.edRagSociale.Text, Me.edIndirizzo.Text, Me.edCitta.Text, Me.edProvincia.Text, Me.edCAP.Text, Me.edPaese.Text, Me.edTelefono.Text, Me.edCellulare.Text, Me.edEmail.Text, If(Not ccNascita.IsNullDate, Me.ccNascita.Value, DateTime.MinValue), Me.cmbSesso.SelectedValue, Me.edNote.Text, If(Not ccFineValidita.IsNullDate, Me.ccFineValidita.Value, DateTime.MinValue), If(CFGManager.Modalita.ToUpper <> "SERVER", "NEW", "SERVER"))
                frmMsgBox.MostraMessaggio("Dati Carta correttamente aggiornati.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)

                Try
                    Init = False
                    Me.gridFidelity.DataSource = PromozioniManager.elencaFidelity(-1, False)
                    Init = True
                    Me.gridFidelity.MoveToRowIndex(Me.gridFidelity.GetDataRows.First.RowIndex)
                Catch ex As Exception

                End Try

            Catch ex As Exception
                fendalia.common.MyLog.SystemError("viewPromo", "Errore in aggiornaDatiCard", ex)
                frmMsgBox.MostraMessaggio("Errore in salvataggio dati: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Routes command-bar keys to their actions. Keys not listed fall through to Case Else and do
    ''' nothing.
    ''' </summary>
    Private Sub cmdViewMain_CommandClick(ByVal sender As System.Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewMain.CommandClick
        Dim key As String = e.Command.Key
        Select Case key
            Case "cmdNuovaCard"
                editaCard()
            Case "cmdDisabilitaCard"
                disabilitaCard(Me.CardSelezionata)
            Case "cmdNuovaPromo"
                editaPromo()
            Case "cmdEditaPromo"
                Dim promo As PromozioniManager.Promozione = selezionaPromo()
                If promo IsNot Nothing Then
                    editaPromo(promo)
                End If
            Case "cmdAttivaPromoFide"
                attivaPromoFidelity()
                Exit Sub
            Case "cmdDisattivaPromoFide"
                disattivaPromoFidelity()
                Exit Sub
            Case "cmdEsportaFidelity"
                esportaFidelity()
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Ignored while Init is False, so reassigning DataSource in CaricaFidelity or
    ''' aggiornaDatiFidelity does not load details for transient rows. Rows without both key values,
    ''' such as the filter row, are also skipped.
    ''' </summary>
    Private Sub gridFidelity_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gridFidelity.SelectionChanged
        If Init Then
            If Me.gridFidelity.GetValue("CodiceCard") IsNot Nothing AndAlso Me.gridFidelity.GetValue("CodiceCircuito") IsNot Nothing Then
                Me.CardSelezionata = Me.gridFidelity.CurrentRow.DataRow
                VisualizzaFidelity(Me.gridFidelity.GetValue("CodiceCard"), Me.gridFidelity.GetValue("CodiceCircuito"))
            End If
        End If
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub btnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalva.Click
        aggiornaDatiFidelity()
    End Sub

    ''' <summary>
    ''' Same Init guard as the card grid. Like the card grid, it takes the bound row object and
    ''' relies on it being a PromoFidelity.
    ''' </summary>
    Private Sub gridPromo_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gridPromo.SelectionChanged
        If Init Then
            If Me.gridPromo.GetValue("IDPromo") IsNot Nothing Then
                Me.PromoCardSelezionata = Me.gridPromo.CurrentRow.DataRow
                VisualizzaPromoFidelity(Me.PromoCardSelezionata)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The two company-name boxes mirror each other, so either can be edited and both show the same
    ''' text. The value saved and validated is always edRagSociale.
    ''' </summary>
    Private Sub edRagSoc1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edRagSoc1.TextChanged
        Me.edRagSociale.Text = Me.edRagSoc1.Text
    End Sub

    Private Sub edRagSociale_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edRagSociale.TextChanged
        Me.edRagSoc1.Text = Me.edRagSociale.Text
    End Sub

    Private Sub btnCreaCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreaCliente.Click
        CreaCliente()
    End Sub

    ''' <summary>
    ''' Asks for confirmation before validating. AndAlso skips the field checks when the user
    ''' answers No. The new customer is built only from the panel's company name and contact fields.
    ''' After ClientiManager.nuovo, IDCliente is read back from the same object and written onto the
    ''' selected card and the ID box. aggiornaDatiFidelity then saves the card so the link is
    ''' stored. CardSelezionata must not be Nothing here; the button is enabled only when an
    ''' unlinked card is shown.
    ''' </summary>
    Private Sub CreaCliente()
        If frmMsgBox.MostraMessaggio("Vuoi veramente creare il cliente '" & Me.edRagSociale.Text & "'?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, Nothing, Nothing) AndAlso ControllaInserimentoCampiCliente() Then
            Try
                Dim Cliente As ClientiManager.Cliente
                Dim cm As New ClientiManager()

                Cliente = New ClientiManager.Cliente(Me.edRagSociale.Text, "", "", Me.edIndirizzo.Text, Me.edCitta.Text, Me.edProvincia.Text, Me.edCAP.Text, Me.edPaese.Text, Me.edTelefono.Text, "", Me.edEmail.Text, "", ClientiManager.TipoCliente.Cliente, "", "", "", "", "", Nothing, Nothing, "", "", "", "")
                cm.nuovo(Cliente)

                CardSelezionata.IDCliente = Cliente.IDCliente
                Me.edIDCliente.Text = CardSelezionata.IDCliente

                Cliente = Nothing
                frmMsgBox.MostraMessaggio("Nuovo cliente '" & Me.edRagSociale.Text & "' creato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                aggiornaDatiFidelity()
            Catch ex As Exception
                fendalia.common.MyLog.SystemError("viewPromo", "Errore in CreaCliente", ex)
                frmMsgBox.MostraMessaggio("Creazione cliente non riuscita.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' The company name is mandatory. Missing address, phone, mobile or email only trigger a
    ''' warning with No as the default. Answering No sends focus to the address field and cancels.
    ''' </summary>
    Private Function ControllaInserimentoCampiCliente() As Boolean
        If Me.edRagSociale.Text.Trim = "" Then
            frmMsgBox.MostraMessaggio("E' necessario inserire la Ragione Sociale.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Me.edRagSociale.Focus()
            Me.edRagSociale.SelectAll()
            Return False
        End If

        If Me.edIndirizzo.Text.Trim = "" OrElse Me.edCAP.Text.Trim = "" OrElse Me.edCitta.Text.Trim = "" OrElse Me.edProvincia.Text.Trim = "" OrElse Me.edPaese.Text.Trim = "" OrElse Me.edTelefono.Text.Trim = "" OrElse Me.edCellulare.Text.Trim = "" OrElse Me.edEmail.Text.Trim = "" Then
            If frmMsgBox.MostraMessaggio("Non hai inserito tutti i dati di recapito." & vbCrLf & "Sei sicuro di voler proseguire?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) = False Then
                Me.edIndirizzo.Focus()
                Me.edIndirizzo.SelectAll()
                Return False
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' A missing or non-numeric ID box gives 0 to the dialog, because TryParse leaves IDP at zero.
    ''' A chosen customer only fills the panel and the ID box. The link is stored on the card at the
    ''' next save.
    ''' </summary>
    Private Sub selezionaCliente()
        Dim IDP As Int64
        Int64.TryParse(Me.edIDCliente.Text, IDP)
        Dim frm As New frmSelezionaCliente(IDP)
        frm.ShowDialog()

        If frm.DialogResult = Windows.Forms.DialogResult.OK Then
            VisualizzaDatiCliente(frm.Cliente)
        End If
    End Sub

    ''' <summary>
    ''' Clears the customer fields first, so a Nothing customer leaves them empty and editable. A
    ''' real customer fills them and makes them read-only, so customer data cannot be edited from
    ''' this view. Mobile is never set here; the card supplies it.
    ''' </summary>
    Private Sub VisualizzaDatiCliente(ByVal Cliente As ClientiManager.Cliente)
        CancellaCampiCliente()

        If Cliente IsNot Nothing Then
            Me.edIDCliente.Text = Cliente.IDCliente
            Me.edRagSociale.Text = Cliente.RagioneSociale
            Me.edIndirizzo.Text = Cliente.Indirizzo
            Me.edCAP.Text = Cliente.CAP
            Me.edCitta.Text = Cliente.Citta
            Me.edPaese.Text = Cliente.Paese
            Me.edProvincia.Text = Cliente.Provincia


            Me.edTelefono.Text = Cliente.Telefono
            Me.edEmail.Text = Cliente.EMail


            Me.edRagSoc1.ReadOnly = True
            Me.edRagSociale.ReadOnly = True
            Me.edIndirizzo.ReadOnly = True
            Me.edCAP.ReadOnly = True
            Me.edCitta.ReadOnly = True
            Me.edPaese.ReadOnly = True
            Me.edProvincia.ReadOnly = True

            Me.edTelefono.ReadOnly = True
            Me.edEmail.ReadOnly = True

        End If
    End Sub

    ''' <summary>
    ''' Clears every customer field, including the mobile number, and makes them editable again.
    ''' This undoes the locking done by VisualizzaDatiCliente.
    ''' </summary>
    Private Sub CancellaCampiCliente()
        Me.edIDCliente.Clear()
        Me.edRagSociale.Clear()
        Me.edIndirizzo.Clear()
        Me.edCAP.Clear()
        Me.edCitta.Clear()
        Me.edProvincia.Clear()
        Me.edPaese.Clear()

        Me.edTelefono.Clear()
        Me.edCellulare.Clear()
        Me.edEmail.Clear()

        Me.edRagSoc1.ReadOnly = False

        Me.edRagSociale.ReadOnly = False
        Me.edIndirizzo.ReadOnly = False
        Me.edCAP.ReadOnly = False
        Me.edCitta.ReadOnly = False
        Me.edPaese.ReadOnly = False
        Me.edProvincia.ReadOnly = False


        Me.edTelefono.ReadOnly = False
        Me.edEmail.ReadOnly = False
    End Sub

    Private Sub btnSelezionaCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelezionaCliente.Click
        selezionaCliente()
    End Sub

    Private Sub btnAggiungiPunti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAggiungiPunti.Click
        accreditaPuntiManuale(False)
    End Sub

    ''' <summary>
    ''' storna selects a manual debit over a credit. The sign comes from the direction, not from
    ''' what was typed: 5 or -5 becomes -5 on a debit and 5 on a credit. Zero points need an
    ''' explicit confirmation. The shop ID is sent only outside SERVER mode. The display is updated
    ''' locally rather than reloaded. For example, 20 points at 0.5 per point with a 5-point debit
    ''' shows 15 points and a discount lowered by 2.5. The colour rules from VisualizzaPromoFidelity
    ''' are then reapplied and the movements reloaded.
    ''' </summary>
    Private Sub accreditaPuntiManuale(ByVal storna As Boolean)
        Dim punti As Decimal = 0
        Dim causale As String = Nothing


        Dim dlg As New frmAccreditaPuntiPromo(Me.PromoCardSelezionata, storna)
        dlg.ShowDialog()

        If dlg.DialogResult = Windows.Forms.DialogResult.OK Then
            punti = dlg.punti
            causale = dlg.causale

            If punti = 0 Then
                If frmMsgBox.MostraMessaggio("ATTENZIONE: non hai inserito un valore per i punti!" & vbCrLf & "Vuoi registrare l'operazione a 0 punti?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) = False Then
                    Exit Sub
                End If
            End If

            Try
                If storna Then
                    punti = -1 * Math.Abs(punti)
                    PromozioniManager.accreditaPunti(Me.CardSelezionata.Codice, Me.CardSelezionata.Circuito, Me.PromoCardSelezionata.IDPromo, PromozioniManager.tipoMovimentoPromo.SCARICO_PUNTI_MANUALE, punti, causale, If(CFGManager.Modalita.ToUpper = "SERVER", Nothing, CFGManager.IDNegozio), Nothing, Nothing, Nothing, 0D)

                Else
                    punti = Math.Abs(punti)
                    PromozioniManager.accreditaPunti(Me.CardSelezionata.Codice, Me.CardSelezionata.Circuito, Me.PromoCardSelezionata.IDPromo, PromozioniManager.tipoMovimentoPromo.CARICO_PUNTI_MANUALE, punti, causale, If(CFGManager.Modalita.ToUpper = "SERVER", Nothing, CFGManager.IDNegozio), Nothing, Nothing, Nothing, 0D)
                End If
                Me.edPunti.Value = CDec(Me.edPunti.Value) + punti
                Me.edSconto.Value = CDec(Me.edSconto.Value) + punti * Me.PromoCardSelezionata.EuroPerPunto

                If CDec(Me.edPunti.Value) >= CDec(Me.edPuntiRichiesti.Value) Then
                    Me.edPunti.BackColor = Color.LightGreen
                    Me.edSconto.BackColor = Color.LightGreen
                Else
                    Me.edPunti.BackColor = Color.White
                    Me.edSconto.BackColor = Color.White
                End If

                If CDec(Me.edScontoMax.Value) > 0 AndAlso CDec(Me.edSconto.Value) >= CDec(Me.edScontoMax.Value) Then
                    Me.edSconto.BackColor = Color.Red
                End If

                Me.gridMovimenti.SetDataBinding(PromozioniManager.elencaMovimentiPromoFidelity(Me.CardSelezionata.Codice, Me.CardSelezionata.Circuito, Me.PromoCardSelezionata.IDPromo, False), "Movimenti")

            Catch ex As Exception
                frmMsgBox.MostraMessaggio("Errore in accredito punti: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End Try

        End If
    End Sub

    Private Sub btnStornaPunti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStornaPunti.Click
        accreditaPuntiManuale(True)
    End Sub

    ''' <summary>
    ''' Records an AZZERAMENTO_PUNTI_PROMO movement with 0 points for the selected promotion, then
    ''' zeroes the displayed points and discount and resets their colours. The confirmation defaults
    ''' to No, and the reason is optional.
    ''' </summary>
    Private Sub resettaPunti()
        If frmMsgBox.MostraMessaggio("Sei sicuro di voler azzerare tutti punti della Fidelity?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
            Dim causale As String = richiediCausale()

            PromozioniManager.accreditaPunti(Me.CardSelezionata.Codice, Me.CardSelezionata.Circuito, PromoCardSelezionata.IDPromo, PromozioniManager.tipoMovimentoPromo.AZZERAMENTO_PUNTI_PROMO, 0, causale, If(CFGManager.Modalita.ToUpper = "SERVER", Nothing, CFGManager.IDNegozio), Nothing, Nothing, Nothing, 0D)
            Me.edPunti.Value = 0
            Me.edSconto.Value = 0

            Me.edPunti.BackColor = Color.White
            Me.edSconto.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Two steps: first whether to enter a reason at all, then a note dialog. Declining either step
    ''' returns Nothing, which callers pass on unchanged as the reason.
    ''' </summary>
    Private Function richiediCausale() As String
        Dim causale As String = Nothing

        If frmMsgBox.MostraMessaggio("Vuoi inserire una causale per questa azione?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, Nothing, Nothing) Then
            Dim dlg As New dlgNote("Inserisci la causale.")

            If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                causale = dlg.edNote.Text
            End If
            dlg = Nothing
        End If


        Return causale
    End Function

    Private Sub btnAzzeraPunti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAzzeraPunti.Click
        resettaPunti()
    End Sub

    Private Sub btnEmettiBuono_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmettiBuono.Click
        emettiBuonoSconto()
    End Sub

    ''' <summary>
    ''' Opens the voucher dialog for the selected promotion with this shop's ID. On OK it redraws
    ''' the panel from the same PromoFidelity object and reloads its movements from
    ''' PromozioniManager.
    ''' </summary>
    Private Sub emettiBuonoSconto()
        If Me.PromoCardSelezionata IsNot Nothing Then
            Dim frm As New frmEmettiPromo(Me.PromoCardSelezionata, CFGManager.IDNegozio)
            frm.ShowDialog()
            If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                VisualizzaPromoFidelity(Me.PromoCardSelezionata)
            End If
        End If
    End Sub

    Private Sub cmdViewManager_CommandClick(ByVal sender As System.Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick

    End Sub

    ''' <summary>
    ''' Gate for both grids' SelectionChanged handlers. It starts False, so nothing reacts before
    ''' the first CaricaFidelity. It is lowered around each DataSource reassignment of the card
    ''' grid.
    ''' </summary>
    Private Init As Boolean = False

    ''' <summary>
    ''' The card list as shown in the grid, exported to an Excel file the user names.
    ''' </summary>
    Private Sub esportaFidelity()
        Using dlg As New SaveFileDialog With {.Filter = "Excel|*.xls", .FileName = "Fidelity.xls"}
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            Try
                ' FileMode.Create replaces any existing file with the chosen name. The stream is
                ' closed by Using before the success message is shown.
                Using fileStream As New IO.FileStream(dlg.FileName, IO.FileMode.Create)
                    GridEXExporter1.SheetName = "Fidelity"
                    GridEXExporter1.GridEX = gridFidelity
                    ' AllRows writes every row the exporter takes from the grid rather than only
                    ' the selected ones. IncludeHeaders puts the column captions on the first row.
                    GridEXExporter1.ExportMode = Janus.Windows.GridEX.ExportMode.AllRows
                    GridEXExporter1.IncludeHeaders = True
                    GridEXExporter1.Export(fileStream)
                End Using
                frmMsgBox.MostraMessaggio("Esportazione avvenuta.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Catch ex As Exception
                fendalia.common.MyLog.SystemError("viewFidelity", "Errore nell'esportazione delle card", ex)
                frmMsgBox.MostraMessaggio("Errore in fase di esportazione dei dati in excel.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End Try
        End Using
    End Sub

End Class
