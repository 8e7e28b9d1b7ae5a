' Handles the price lock, the continuative flag, the lock and visibility state, barcode deletion
' and the outlet price tab of the article form. Most click and check routines only record pending
' choices in form fields (cambioContinuativo, cambioStatoPrezzo, mLockArticolo, mStatoArticolo) by
' comparing the controls with the values held in mContinuativo, mStatoPrezzo and
' mStatoPrezzoClient. CambiaStatoPrezzo instead writes the price state at once through mArticolo.
' CFGManager.Modalita ("SERVER" or "CLIENT") decides which of the two price state fields is read
' and which setter is called. The outlet routines insert a row into ModificaPrezzi and then reload
' the tab through ControllaImpostazioniOutlet.
Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common

Partial Public Class frmArticolo
    Inherits System.Windows.Forms.Form

    Friend WithEvents chkBloccaArticolo As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents chkContinuativo As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents cmbBarcode As Janus.Windows.EditControls.UIComboBox
    Friend WithEvents chkBloccoPrezzo As Janus.Windows.EditControls.UICheckBox
    Friend WithEvents edCosto As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents edPrezzo As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents txtOutletPrzOriginale As Janus.Windows.GridEX.EditControls.NumericEditBox
    Friend WithEvents txtOutletPrzApplicato As Janus.Windows.GridEX.EditControls.NumericEditBox

#Region "--- Dichiarazione Variabili ----"
    '
    Private mArticolo As DorvoRio.Manager.ArticoliManager.Articolo
    ''' <summary>
    ''' Lock state chosen with chkBloccaArticolo; only chkBloccaArticolo_CheckedChanged sets it
    ''' here.
    ''' </summary>
    Private mLockArticolo As Manager.ArticoliManager.Articolo.StatoLockArticolo
    ''' <summary>
    ''' Price state used in SERVER mode; CambiaStatoPrezzo updates it after a confirmed change, and
    ''' chkBloccoPrezzo_Click compares the checkbox against it.
    ''' </summary>
    Private mStatoPrezzo As Manager.ArticoliManager.Articolo.StatoPrezzoArticolo
    ''' <summary>
    ''' Same role as mStatoPrezzo, but used only when the mode is CLIENT.
    ''' </summary>
    Private mStatoPrezzoClient As Manager.ArticoliManager.Articolo.StatoPrezzoArticolo
    ''' <summary>
    ''' Visibility state set by the three button routines; whichever ran last decides the value.
    ''' </summary>
    Private mStatoArticolo As Manager.ArticoliManager.Articolo.StatoArticolo
    ''' <summary>
    ''' Compared only against "Y"; any other value, Nothing included, counts as not continuative.
    ''' </summary>
    Private mContinuativo As String
    ''' <summary>
    ''' True only while the checkbox differs from mContinuativo, not simply after any click.
    ''' </summary>
    Private cambioContinuativo As Boolean
    ''' <summary>
    ''' True only while chkBloccoPrezzo disagrees with the stored price state for the current mode.
    ''' </summary>
    Private cambioStatoPrezzo As Boolean
#End Region

    'CONTROLLO LO STATO DEL CHECK CONTINUATIVO E MODIFICO LO STATO
    Private Sub chkContinuativo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Example: mContinuativo "N" and the box checked gives True; unchecking it again gives
        ' False, so the flag tracks the net difference.
        If (mContinuativo <> "Y" AndAlso chkContinuativo.Checked = True) _
        OrElse (mContinuativo = "Y" AndAlso chkContinuativo.Checked = False) Then
            cambioContinuativo = True
        Else
            cambioContinuativo = False
        End If
    End Sub

    'AZIONE : CAMBIA STATO PREZZO ARTICOLO
    Private Sub CambiaStatoPrezzo()

        ' The scope defaults to the article's own size and colour. The messages below treat an
        ' empty value as all sizes or all colours.
        Dim strTaglia As String = mArticolo.Taglia
        Dim strColore As String = mArticolo.Colore
        ' Stays empty when DisabilitaTagliaColore is set or both answers are No, so the
        ' confirmation then names only "questo articolo".
        Dim strMessagioTaglia As String = ""


        ' The mode is compared upper-cased, so "server" also matches; a mode that is neither
        ' SERVER nor CLIENT matches no branch and nothing happens.
        If (CFGManager.Modalita.ToUpper = "SERVER" AndAlso mStatoPrezzo = Manager.ArticoliManager.Articolo.StatoPrezzoArticolo.Chiuso) _
        OrElse (CFGManager.Modalita.ToUpper = "CLIENT" AndAlso mStatoPrezzoClient = Manager.ArticoliManager.Articolo.StatoPrezzoArticolo.Chiuso) Then
            'apri il prezzo 


            'Chiede se sbloccare per tutte le tagli - tutti i colori
            If Not CFGManager.DisabilitaTagliaColore Then
                ' Each question defaults to No, so the wider scope needs an explicit Yes.
                If frmMsgBox.MostraMessaggio("Vuoi sbloccare il prezzo per  TUTTE le TAGLIE?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
                    strTaglia = ""
                End If
                If frmMsgBox.MostraMessaggio("Vuoi sbloccare il prezzo per  TUTTI i COLORI?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
                    strColore = ""
                End If
                ' Example: Yes for sizes and No for colours leaves strTaglia "" and strColore
                ' unchanged, so the text becomes "TUTTE le TAGLIE di ".
                If strTaglia = "" And strColore <> "" Then
                    strMessagioTaglia = "TUTTE le TAGLIE di "
                ElseIf strTaglia <> "" And strColore = "" Then
                    strMessagioTaglia = "TUTTI i COLORI di "
                ElseIf strTaglia = "" And strColore = "" Then
                    strMessagioTaglia = "TUTTE le TAGLIE e TUTTI i COLORI di "
                End If
            End If

            ' Nothing is written unless this final question is confirmed; declining leaves the
            ' state and the colours as they were.
            If frmMsgBox.MostraMessaggio("Vuoi veramente SBLOCCARE il prezzo per " & strMessagioTaglia & "questo articolo?" & vbCr + vbCr + _
                              "I prezzo e costi potranno essere modificati tramite l'importazione dei files Ordine e PackingList.", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then

                If (CFGManager.Modalita.ToUpper = "SERVER") Then
                    ' The local field is updated only after the setter returns, so an exception in
                    ' the call leaves mStatoPrezzo unchanged.
                    mArticolo.SetStatoPrezzoArticolo(Manager.ArticoliManager.Articolo.StatoPrezzoArticolo.Aperto, strTaglia, strColore)
                    mStatoPrezzo = Manager.ArticoliManager.Articolo.StatoPrezzoArticolo.Aperto
                Else
                    ' The client setter also receives the current Prezzo, Costo, Prezzo a second
                    ' time and the literal "Prezzo", alongside the same size and colour scope.
                    mArticolo.SetStatoPrezzoArticoloClient(Manager.ArticoliManager.Articolo.StatoPrezzoArticolo.Aperto, mArticolo.Prezzo, mArticolo.Costo, strTaglia, mArticolo.Prezzo, "Prezzo", strColore)
                    mStatoPrezzoClient = Manager.ArticoliManager.Articolo.StatoPrezzoArticolo.Aperto
                End If

                ' White shows price and cost as open; the closing branch paints them LightGray.
                edCosto.BackColor = Color.White
                edPrezzo.BackColor = Color.White
            End If




        ElseIf (CFGManager.Modalita.ToUpper = "SERVER" AndAlso mStatoPrezzo = Manager.ArticoliManager.Articolo.StatoPrezzoArticolo.Aperto) _
            OrElse (CFGManager.Modalita.ToUpper = "CLIENT" AndAlso mStatoPrezzoClient = Manager.ArticoliManager.Articolo.StatoPrezzoArticolo.Aperto) Then
            'Chiudi il prezzo 
            If Not CFGManager.DisabilitaTagliaColore Then
                ' Same scope questions as in the opening branch, here worded for locking.
                If frmMsgBox.MostraMessaggio("Vuoi bloccare il prezzo per  TUTTE le TAGLIE?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
                    strTaglia = ""
                End If
                If frmMsgBox.MostraMessaggio("Vuoi bloccare il prezzo per  TUTTI i COLORI?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
                    strColore = ""
                End If
                If strTaglia = "" And strColore <> "" Then
                    strMessagioTaglia = "TUTTE le TAGLIE di "
                ElseIf strTaglia <> "" And strColore = "" Then
                    strMessagioTaglia = "TUTTI i COLORI di "
                ElseIf strTaglia = "" And strColore = "" Then
                    strMessagioTaglia = "TUTTE le TAGLIE e TUTTI i COLORI di "
                End If
            End If

            ' As when opening, only this confirmation leads to a write.
            If frmMsgBox.MostraMessaggio("Vuoi veramente BLOCCARE il prezzo per " & strMessagioTaglia & "questo articolo?" & vbCr + vbCr + _
                                            "I prezzo e costi NON potranno essere modificati tramite l'importazione dei files Ordine e PackingList.", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
                If (CFGManager.Modalita.ToUpper = "SERVER") Then
                    ' Mirrors the opening branch with Chiuso; the state field follows the call.
                    mArticolo.SetStatoPrezzoArticolo(Manager.ArticoliManager.Articolo.StatoPrezzoArticolo.Chiuso, strTaglia, strColore)
                    mStatoPrezzo = Manager.ArticoliManager.Articolo.StatoPrezzoArticolo.Chiuso
                Else
                    mArticolo.SetStatoPrezzoArticoloClient(Manager.ArticoliManager.Articolo.StatoPrezzoArticolo.Chiuso, mArticolo.Prezzo, mArticolo.Costo, strTaglia, mArticolo.Prezzo, "Prezzo", strColore)
                    mStatoPrezzoClient = Manager.ArticoliManager.Articolo.StatoPrezzoArticolo.Chiuso
                End If

                ' LightGray marks price and cost as locked.
                edCosto.BackColor = Color.LightGray
                edPrezzo.BackColor = Color.LightGray
            End If
        End If
    End Sub

    ''' <summary>
    ''' A checked box means locked. The flag is set when the box disagrees with the stored state.
    ''' Example: SERVER mode with mStatoPrezzo Aperto and the box checked gives True, and unchecking
    ''' it gives False. A mode matching neither value gives False.
    ''' </summary>
    Private Sub chkBloccoPrezzo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If (CFGManager.Modalita.ToUpper = "SERVER" AndAlso mStatoPrezzo = Manager.ArticoliManager.Articolo.StatoPrezzoArticolo.Aperto AndAlso chkBloccoPrezzo.Checked = True) _
             OrElse (CFGManager.Modalita.ToUpper = "SERVER" AndAlso mStatoPrezzo = Manager.ArticoliManager.Articolo.StatoPrezzoArticolo.Chiuso AndAlso chkBloccoPrezzo.Checked = False) _
             OrElse (CFGManager.Modalita.ToUpper = "CLIENT" AndAlso mStatoPrezzoClient = Manager.ArticoliManager.Articolo.StatoPrezzoArticolo.Aperto AndAlso chkBloccoPrezzo.Checked = True) _
             OrElse (CFGManager.Modalita.ToUpper = "CLIENT" AndAlso mStatoPrezzoClient = Manager.ArticoliManager.Articolo.StatoPrezzoArticolo.Chiuso AndAlso chkBloccoPrezzo.Checked = False) Then

            cambioStatoPrezzo = True
        Else
            cambioStatoPrezzo = False
        End If

    End Sub

    ''' <summary>
    ''' Only records the choice in mLockArticolo; nothing is saved here.
    ''' </summary>
    Private Sub chkBloccaArticolo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If chkBloccaArticolo.Checked Then
            mLockArticolo = Manager.ArticoliManager.Articolo.StatoLockArticolo.Bloccato
        Else
            mLockArticolo = Manager.ArticoliManager.Articolo.StatoLockArticolo.Editabile
        End If
    End Sub

    ''' <summary>
    ''' Each of the three state routines simply overwrites mStatoArticolo with its own value.
    ''' </summary>
    Private Sub btnAttivo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        mStatoArticolo = Manager.ArticoliManager.Articolo.StatoArticolo.Visibile

    End Sub

    Private Sub btnDisabilitato_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        mStatoArticolo = Manager.ArticoliManager.Articolo.StatoArticolo.Invisibile
    End Sub

    Private Sub btnEliminato_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        mStatoArticolo = Manager.ArticoliManager.Articolo.StatoArticolo.Eliminato
    End Sub

    Private Sub cmdDelBarcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Deletes the barcode shown in the combo's text, which may differ from the selected item
        ' if the text was typed.
        EliminaBarcodeDaArticolo(cmbBarcode.Text)
    End Sub

    Private Sub EliminaBarcodeDaArticolo(ByVal strBarcode As String)
        Dim bm As New DorvoRio.Manager.ArticoliManager.BarcodeManager
        Dim res As Integer
        ' Does nothing when the article has no IdArticolo.
        If Not mArticolo.IdArticolo Is Nothing Then
            ' At least one barcode must remain, so deleting the last one is refused with a
            ' message.
            If mArticolo.ListBarcode.Count > 1 Then
                If frmMsgBox.MostraMessaggio("Si è sicuri di voler eliminare il barcode " & strBarcode & "?" & vbCrLf & _
                                             "La cancellazione non verrà inviata ai punti vendita.", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
                    res = bm.EliminaBarcode(strBarcode, mArticolo.IdArticolo)
                    ' The list is reloaded from the article after the delete, and the first entry
                    ' is reselected when any remain.
                    cmbBarcode.DataSource = Manager.ArticoliManager.BarcodeManager.Barcode.RilevaBarcodesArticolo(mArticolo)
                    If cmbBarcode.Items.Count > 0 Then
                        cmbBarcode.SelectedIndex = 0
                    End If

                End If
            Else
                frmMsgBox.MostraMessaggio("Attenzione! Non è possibile togliere l'ultimo Barcode associato all'articolo.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            End If
        End If
    End Sub

    Private Sub cmdAggiungiPrezzoOutlet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim sqlString As String
            Dim sqlCmd As System.Data.Common.DbCommand
            ' Inserts a manual ('MAN') row with IDT, IDD and Sconto at zero. Article, prices, date
            ' and user are bound as parameters.
            sqlString = "INSERT INTO [dbo].[ModificaPrezzi] " & _
                          " ([Tipologia],[IDT],[IDD],[IDArticolo],[PrezzoOriginale],[Sconto],[PrezzoAggiornato],[DataIns],[UserIns]) " & _
                          " VALUES ('MAN',0,0,@IDArticolo,@PrezzoOriginale,0,@PrezzoAggiornato,@DataIns,@UserIns)"

            ' Runs on the default open connection.
            sqlCmd = MyCastDB.NuovoCommand(sqlString, SQLDatabase.getDefaultOpenConnection)

            sqlCmd.Parameters.Add(MyCastDB.NuovoParametro("@IDArticolo", MyCastDB.tipiDati.Testo, 50))
            sqlCmd.Parameters.Add(MyCastDB.NuovoParametro("@PrezzoOriginale", MyCastDB.tipiDati.Decimale, 50))
            sqlCmd.Parameters.Add(MyCastDB.NuovoParametro("@PrezzoAggiornato", MyCastDB.tipiDati.Decimale, 50))
            sqlCmd.Parameters.Add(MyCastDB.NuovoParametro("@DataIns", MyCastDB.tipiDati.Data, 50))
            sqlCmd.Parameters.Add(MyCastDB.NuovoParametro("@UserIns", MyCastDB.tipiDati.Testo, 50))

            sqlCmd.Parameters("@IDArticolo").Value = mArticolo.IdArticolo
            ' The prices are taken from the two outlet boxes as currently edited.
            sqlCmd.Parameters("@PrezzoOriginale").Value = txtOutletPrzOriginale.Value
            sqlCmd.Parameters("@PrezzoAggiornato").Value = txtOutletPrzApplicato.Value
            ' Now is local time; ControllaImpostazioniOutlet orders the list by this value.
            sqlCmd.Parameters("@DataIns").Value = Now
            sqlCmd.Parameters("@UserIns").Value = CurrentUser.GetInstance().Nome

            sqlCmd.ExecuteNonQuery()

            ' Reloads the tab so the new row appears and the boxes show the latest prices.
            ControllaImpostazioniOutlet()
        Catch ex As Exception
            ' Any failure in building or running the insert is shown to the user and logged, and
            ' the form stays open.
            frmMsgBox.MostraMessaggio("Errore nella creazione del prezzo outlet." & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            fendalia.common.MyLog.SystemError("PrezzoOutlet", "Errore nella creazione del prezzo outlet", ex)
        End Try
    End Sub

    ''' <summary>
    ''' The OUTLET tab: the list of the article's price changes (ModificaPrezzi, newest first) and, in the
    ''' two boxes, the latest original and applied price, or the article's price while it has none.
    ''' </summary>
    Private Sub ControllaImpostazioniOutlet()
        Dim mp As New ModificaPrezziManager
        Dim blnTrovato As Boolean
        ' When blnTrovato is False, both boxes fall back to mArticolo.Prezzo.
        Dim decPrezzo As Decimal = mp.GetUltimoPrezzo(mArticolo.IdArticolo, blnTrovato)
        txtOutletPrzOriginale.Value = If(blnTrovato, decPrezzo, mArticolo.Prezzo)
        ' GetUltimoPrezzoAggiornato is called only when a previous price was found.
        txtOutletPrzApplicato.Value = If(blnTrovato, mp.GetUltimoPrezzoAggiornato(mArticolo.IdArticolo), mArticolo.Prezzo)

        ' Newest rows first, by DataIns.
        Dim sqlCmd As System.Data.Common.DbCommand = MyCastDB.NuovoCommand("SELECT [Tipologia],[PrezzoOriginale],[Sconto],[PrezzoAggiornato],[DataIns],[UserIns] FROM [dbo].[ModificaPrezzi] WHERE IDArticolo = @IDArticolo ORDER BY DataIns DESC", SQLDatabase.getDefaultOpenConnection)
        sqlCmd.Parameters.Add(MyCastDB.NuovoParametro("@IDArticolo", MyCastDB.tipiDati.Testo, 50))
        sqlCmd.Parameters("@IDArticolo").Value = mArticolo.IdArticolo
        Dim prezzi As New DataTable
        ' The reader is closed after loading, and the grid is bound to the filled DataTable.
        Using dr As System.Data.Common.DbDataReader = sqlCmd.ExecuteReader
            prezzi.Load(dr)
        End Using
        grdElencoPrezzi.DataSource = prezzi
    End Sub
End Class
