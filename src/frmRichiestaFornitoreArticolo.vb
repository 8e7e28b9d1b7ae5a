''' <summary>
''' A dialog that lets the user choose a supplier and exposes the chosen code through the read-only
''' property. The constructor fills the combo box before the form is shown. OK stores the selected
''' value and closes with DialogResult.OK, while Cancel clears it and closes with Cancel. Callers
''' should read the property only after the dialog returns; it stays Nothing unless OK closed the
''' form.
''' </summary>
Public Class frmRichiestaFornitoreArticolo

    Public ReadOnly Property CodiceFornitoreSelezionato() As String
        Get
            Return mCodiceFornitoreSelezionato
        End Get
    End Property

    Private mCodiceFornitoreSelezionato As String = Nothing

    Private Sub btnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        mCodiceFornitoreSelezionato = Nothing
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' With nothing selected, the dialog stays open and focus returns to the combo so the user
        ' can pick a supplier.
        If cmbFornitore.SelectedValue Is Nothing Then
            mCodiceFornitoreSelezionato = Nothing
            frmMsgBox.MostraMessaggio("Seleziona un fornitore!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            cmbFornitore.Focus()
        Else
            mCodiceFornitoreSelezionato = CStr(cmbFornitore.SelectedValue)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub caricaFornitori()
        Try
            Dim cm As New DorvoRio.Manager.ClientiManager()
            Dim fornitori As List(Of DorvoRio.Manager.ClientiManager.Cliente) = cm.leggiClienti(DorvoRio.Manager.ClientiManager.TipoCliente.Fornitore)
            ' Appends a "NESSUN FORNITORE" entry after the loaded suppliers, so the user can pick
            ' that entry instead of a real supplier.
            fornitori.Add(New DorvoRio.Manager.ClientiManager.Cliente("NESSUN FORNITORE", "", "", "", "", "", "", "", "", "", "", "", DorvoRio.Manager.ClientiManager.TipoCliente.Fornitore, "", "", "", "", ""))
            cmbFornitore.ValueMember = "Codice"
            cmbFornitore.DisplayMember = "RagioneSociale"
            cmbFornitore.DataSource = fornitori
            cm = Nothing
            ' The count includes the appended entry, so with one real supplier (count 2) that
            ' supplier is preselected; with none, the appended entry is.
            If fornitori.Count <= 2 Then cmbFornitore.SelectedValue = fornitori(0).Codice
        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore nella lettura dei fornitori: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try
    End Sub
    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        caricaFornitori()
    End Sub

    Private Sub frmRichiestaFornitoreArticolo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
    End Sub
End Class
