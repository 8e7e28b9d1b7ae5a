' Dialog that creates a new shop record for a client. The constructor fills the text fields from
' its arguments and loads the client combo. Conferma checks the code, checks that no record with
' that code exists and requires a client before building a Negozio and passing it to
' NegoziManager.nuovo. On success the record is exposed through the Negozio property and
' DialogResult is OK. F1 or btnNuovoCliente opens the client dialog and reloads the combo so the
' new client is selected.
Imports DorvoRio.fendalia.common

Public Class frmNuovoNegozio

    Private mNegozio As Manager.NegoziManager.Negozio
    ''' <summary>
    ''' Stays Nothing until Conferma saves successfully, so callers should read it only after
    ''' DialogResult is OK.
    ''' </summary>
    Public ReadOnly Property Negozio() As Manager.NegoziManager.Negozio
        Get
            Return (mNegozio)
        End Get
    End Property

    '----------------------------------------------------
    Private Sub frmNuovoNegozio_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Keyboard shortcuts that do the same as the buttons: F4 cancels, F10 confirms and F1
        ' opens the new-client dialog.
        Select Case e.KeyCode
            Case Keys.F4
                Annulla()
            Case Keys.F10
                Conferma()
            Case Keys.F1
                NuovoCliente()
        End Select

    End Sub

    '----------------------------------------------------
    Private Sub frmDefinisciNegozio_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        ' Makes the frmDorvoRio default instance the owner, so this dialog stays above it.
        Me.Owner = frmDorvoRio
    End Sub

    '----------------------------------------------------
    Private Sub Annulla()

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    '----------------------------------------------------
    Private Sub Conferma()
        Dim mMng As New Manager.NegoziManager
        Dim mItm As Manager.NegoziManager.Negozio = Nothing

        ' A code that is blank or only spaces stops the save and turns the field yellow;
        ' edCodice_LostFocus turns it white again once it is filled.
        If Me.edCodice.Text.Trim = "" Then
            frmMsgBox.MostraMessaggio("Codice Negozio non definito." + Chr(13) + "Impossibile salvare i dati.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Me.edCodice.Focus()
            Me.edCodice.BackColor = Color.Yellow
            Exit Sub
        End If

        ' Any record returned for the untrimmed code blocks the save; the message only differs by
        ' whether that record's Cliente matches the selected client.
        mItm = mMng.leggiNegozio(Me.edCodice.Text)
        If Not mItm Is Nothing Then
            If mItm.Cliente = CLng(Me.cmbIDCliente.Value) Then _
                frmMsgBox.MostraMessaggio("Codice Negozio già associato al cliente. Impossibile salvare i dati." + Chr(13) + "Utilizzare l'anagrafica Negozio per aggiornare i dati di negozio", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing) Else _
                frmMsgBox.MostraMessaggio("Codice Negozio associato ad altri clienti. Impossibile salvare i dati." + Chr(13) + "Utilizzare l'anagrafica Negozio per aggiornare i dati di negozio", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Me.edCodice.Focus()
            Me.edCodice.BackColor = Color.Yellow
            Exit Sub
        End If

        ' This check comes after the lookup, so a duplicate code is reported before a missing
        ' client is.
        If Me.cmbIDCliente.Value Is Nothing Then
            frmMsgBox.MostraMessaggio("Codice Cliente non definito." + Chr(13) + "Impossibile salvare i dati.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Me.cmbIDCliente.Focus()
            Exit Sub
        End If

        Try
            ' A blank description defaults to the code, e.g. code N01 gives "Negozio N01"; it is
            ' written back to the textbox, so it stays visible if the save fails.
            If Me.edDescrizione.Text.Trim = "" Then Me.edDescrizione.Text = "Negozio " + Me.edCodice.Text
            mItm = New Manager.NegoziManager.Negozio(Me.edCodice.Text, CType(cmbIDCliente.Value, Long), Me.edDescrizione.Text, Me.edIndirizzo.Text, Me.edCitta.Text, Me.edCAP.Text, Me.edProvincia.Text, Me.edPaese.Text, "", "", "", "", 1, Nothing, Nothing, 1, 0, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' mNegozio is set only after nuovo returns without an exception; on failure the error
            ' is logged and the form stays open with the entered data.
            mMng.nuovo(mItm)
            mNegozio = mItm
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MyLog.SystemError("frmNuovoNegozio", "errore in salvataggio dati.", ex)
            frmMsgBox.MostraMessaggio("Inserimento nuovo negozio non riuscito", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            ' Only the locals are cleared; mNegozio keeps its own reference to the saved item.
            mItm = Nothing
            mMng = Nothing
        End Try
    End Sub

    '----------------------------------------------------
    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Annulla()
    End Sub

    '----------------------------------------------------
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Conferma()
    End Sub

    '----------------------------------------------------
    Public Sub New(ByVal IDNegozio As String, ByVal Cliente As Manager.ClientiManager.Cliente, ByVal Descrizione As String, ByVal Indirizzo As String, ByVal Citta As String, ByVal CAP As String, ByVal Provincia As String, ByVal Paese As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Loads the combo before the text fields are set; a Cliente of Nothing leaves no client
        ' selected.
        CaricaClienti(Cliente)

        ' Add any initialization after the InitializeComponent() call.

        Me.edCodice.Text = IDNegozio
        Me.edDescrizione.Text = Descrizione
        Me.edIndirizzo.Text = Indirizzo
        Me.edCAP.Text = CAP
        Me.edCitta.Text = Citta
        Me.edProvincia.Text = Provincia
        Me.edPaese.Text = Paese
    End Sub

    '----------------------------------------------------
    Private Sub CaricaClienti(ByVal Cliente As Manager.ClientiManager.Cliente)
        Dim mList As New List(Of Manager.ClientiManager.Cliente)
        Dim mMng As New Manager.ClientiManager
        Try
            ' Only records of TipoCliente.Cliente are listed, and the combo is cleared before it
            ' is rebound. If loading throws, the error is only logged.
            mList = mMng.leggiClienti(Manager.ClientiManager.TipoCliente.Cliente)
            Me.cmbIDCliente.Clear()
            Me.cmbIDCliente.DataSource = mList
            ' The client is preselected by IDCliente, and only if the list has items.
            If mList.Count > 0 AndAlso Not Cliente Is Nothing Then Me.cmbIDCliente.Value = Cliente.IDCliente
        Catch ex As Exception
            MyLog.SystemError("frmNuovoNegozio", "Errore in CaricaClienti", ex)
        Finally
            mList = Nothing
            mMng = Nothing
        End Try
    End Sub

    '----------------------------------------------------
    Private Sub NuovoCliente()
        Dim mForm As New frmNuovoCliente(True, False, False, "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", 0)
        mForm.ShowDialog(Me)
        ' On OK the whole list is reloaded and the new client is selected; on cancel the combo is
        ' left as it was.
        If mForm.DialogResult = Windows.Forms.DialogResult.OK AndAlso Not mForm.Cliente Is Nothing Then Me.CaricaClienti(mForm.Cliente)
    End Sub

    '----------------------------------------------------
    Private Sub edCodice_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles edCodice.LostFocus
        If Me.edCodice.Text.Trim = "" Then
            Me.edCodice.BackColor = Color.Yellow
        Else
            Me.edCodice.BackColor = Color.White
        End If
    End Sub
    '----------------------------------------------------
    Private Sub cmbIDCliente_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbIDCliente.LostFocus
        ' Tests the displayed Text, not Value, so only the highlight depends on it; Conferma
        ' checks Value.
        If Me.cmbIDCliente.Text.Trim = "" Then
            Me.cmbIDCliente.BackColor = Color.Yellow
        Else
            Me.cmbIDCliente.BackColor = Color.White
        End If
    End Sub

    '----------------------------------------------------
    Private Sub btnNuovoCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuovoCliente.Click
        NuovoCliente()
    End Sub

    '----------------------------------------------------
    Private Sub frmNuovoNegozio_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Puts the cursor in the code field once the form is first shown.
        Me.edCodice.Focus()
    End Sub
End Class
