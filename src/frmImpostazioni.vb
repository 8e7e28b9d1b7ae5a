Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common

''' <summary>
''' General settings of this installation that the start checks: the shop (SERVER at head office),
''' the current commercial season and, on a till (CLIENT), the default register. OK writes them to
''' Generale.xml through CFGManager. The window is used as the default instance and read again
''' from the settings each time it is shown.
''' </summary>
Public Class frmImpostazioni

    ''' <summary>
    ''' Registers the form with the main form's shared VisualStyleManager1 so it takes the
    ''' application's style; Load runs once for the default instance, so this happens only on the
    ''' first showing.
    ''' </summary>
    Private Sub frmImpostazioni_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
    End Sub

    ''' <summary>
    ''' Reloading on every showing throws away whatever an earlier cancelled or failed edit left in
    ''' the controls, so each opening starts from the values CFGManager holds now.
    ''' </summary>
    Private Sub frmImpostazioni_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then CaricaImpostazioni()
    End Sub

    Private Sub CaricaImpostazioni()
        Try
            Cursor.Current = Cursors.WaitCursor
            cmbIDNegozio.Items.Clear()
            ' The head-office entry, with value "SERVER", is offered only in SERVER mode and comes
            ' before the shops; ToUpper makes the mode test ignore case.
            If CFGManager.Modalita.ToUpper = "SERVER" Then cmbIDNegozio.Items.Add("SERVER - Sede", "SERVER")
            Dim negozi As List(Of NegoziManager.Negozio) = New NegoziManager().ListaNegozi(False, False)
            ' A Nothing list adds no shops, so on a till the combo stays empty and OK asks for a
            ' shop.
            If negozi IsNot Nothing Then
                For Each n As NegoziManager.Negozio In negozi
                    cmbIDNegozio.Items.Add(n.ToString, n.IDNegozio)
                Next
            End If
            ' The selection is made only after the list is complete; if nothing ends up selected,
            ' OK refuses to save until a shop is chosen.
            cmbIDNegozio.SelectedValue = CFGManager.IDNegozio

            cmbStagione.Items.Clear()
            For Each st As DesvarManager.DesVar In New DesvarManager().leggi("STAGIONECOMM", "")
                cmbStagione.Items.Add(st.Codice & " - " & st.Descrizione, st.Codice)
            Next
            ' StagioneCorrente holds a two-character season code followed by a four-digit year,
            ' the layout btnOK_Click builds; Nothing is read as empty text.
            Dim stagione As String = If(CFGManager.StagioneCorrente, "")
            ' For example "AB2024" selects code "AB" and year 2024; Val of text that does not
            ' start with digits gives 0.
            If stagione.Length >= 6 Then
                cmbStagione.SelectedValue = stagione.Substring(0, 2)
                edAnnoStagione.Value = Val(stagione.Substring(2, 4))
            Else
                ' Shorter values, empty ones included, show no season and the current year, so OK
                ' asks for a season before anything is saved.
                cmbStagione.SelectedIndex = -1
                edAnnoStagione.Value = Now.Year
            End If

            edCassaPredefinita.Value = CFGManager.CassaPredefinita
            ' Only a CLIENT till can edit the register; elsewhere the stored value is shown
            ' read-only and OK writes it back unchanged.
            edCassaPredefinita.Enabled = CFGManager.Modalita.ToUpper = "CLIENT"
        Catch ex As Exception
            MyLog.SystemError("frmImpostazioni", "Errore nel caricamento delle impostazioni", ex)
            frmMsgBox.MostraMessaggio("Errore nel caricamento delle impostazioni: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' CInt rounds any fractional value of the two numeric editors before the checks below use
        ' them.
        Dim anno As Integer = CInt(edAnnoStagione.Value)
        Dim cassa As Integer = CInt(edCassaPredefinita.Value)
        If cmbIDNegozio.SelectedItem Is Nothing Then
            frmMsgBox.MostraMessaggio("Selezionare il negozio.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Exit Sub
        End If
        ' A four-digit year keeps the saved value at six characters, so CaricaImpostazioni can
        ' split it back into code and year.
        If cmbStagione.SelectedItem Is Nothing OrElse anno < 1000 OrElse anno > 9999 Then
            frmMsgBox.MostraMessaggio("Indicare la stagione corrente e il suo anno (quattro cifre).", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Exit Sub
        End If
        ' A till sells through its register, so 0 (none) is refused there.
        If CFGManager.Modalita.ToUpper = "CLIENT" AndAlso cassa <= 0 Then
            frmMsgBox.MostraMessaggio("Indicare la cassa predefinita.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Exit Sub
        End If
        Try
            CFGManager.IDNegozio = cmbIDNegozio.SelectedValue.ToString
            ' For example, code "AB" and year 2024 are stored as "AB2024".
            CFGManager.StagioneCorrente = cmbStagione.SelectedValue.ToString & anno.ToString
            CFGManager.CassaPredefinita = cassa
            cmbIDNegozio.BackColor = Drawing.SystemColors.Window
            ' The OK result is set only after all three properties are assigned; if one of them
            ' throws, no result is set, the form stays open and any property already assigned
            ' keeps its new value.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MyLog.SystemError("frmImpostazioni", "Errore nel salvataggio delle impostazioni", ex)
            frmMsgBox.MostraMessaggio("Errore nel salvataggio delle impostazioni: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        End Try
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        ' Cancel writes nothing; the next showing reloads the stored values in any case.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
