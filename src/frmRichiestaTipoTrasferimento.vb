' Shows a dialog for picking a transfer cause code and returns it through codiceCausale. The
' constructor loads the causes and binds them to the combo box. In client mode it first drops
' entries flagged "P", then preselects a code. OK or Enter stores the selection and closes with
' DialogResult.OK. Cancel or Escape clears it and closes with Cancel.
Imports DorvoRio.fendalia.common
Imports DorvoRio.fendalia.common.DesvarManager

Public Class frmRichiestaTipoTrasferimento
    Private mCausale As String
    ReadOnly Property codiceCausale() As String
        Get
            Return mCausale
        End Get
    End Property
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        conferma()
    End Sub
    Private Sub conferma()
        If cmbCausale.SelectedItem Is Nothing Then
            frmMsgBox.MostraMessaggio("Selezionare una CAUSALE!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Exit Sub
        End If
        ' ValueMember is "Codice", so this stores the chosen item's code, not its description.
        mCausale = cmbCausale.SelectedValue
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub frmRichiestaTipoTrasferimento_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                conferma()
            Case Windows.Forms.Keys.Escape
                annulla()
        End Select
    End Sub
    Private Sub frmRichiestaTipoTrasferimento_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
    End Sub

    Sub New(Optional ByVal causalePredefinita As String = Nothing)
        mCausale = Nothing
        InitializeComponent()

        'Carica la finestra di selezione causale
        Dim DV As New DesvarManager()
        Dim _dvCausali As List(Of DesVar) = DV.leggi("CAUSALE", "")
        If Manager.CFGManager.Modalita.ToUpper = "CLIENT" Then
            Dim dvClientBlock As New List(Of DesVar)()
            'Filtro tutte le causali configurate come solo server o elimina
            For Each d As DesVar In _dvCausali
                ' The fourth semicolon-separated field of Lingue holds the flags. Entries with
                ' fewer than four fields are kept.
                Dim parametri As List(Of String) = d.Lingue.Split(";"c).ToList
                If parametri.Count > 3 AndAlso parametri(3).Contains("P") Then dvClientBlock.Add(d)
            Next
            ' Removal happens in a second loop because changing _dvCausali inside its own For Each
            ' would throw.
            For Each d As DesVar In dvClientBlock
                _dvCausali.Remove(d)
            Next
        End If
        cmbCausale.Items.Clear()
        cmbCausale.DisplayMember = "Descrizione"
        cmbCausale.ValueMember = "Codice"
        cmbCausale.DataSource = _dvCausali

        DV = Nothing
        ' If the list is empty, _dvCausali(0) throws and is swallowed, leaving nothing selected.
        ' conferma then refuses to close.
        Try
            If Not causalePredefinita Is Nothing AndAlso causalePredefinita <> "" Then
                cmbCausale.SelectedValue = causalePredefinita
            Else : cmbCausale.SelectedValue = _dvCausali(0).Codice
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        annulla()
    End Sub
    Private Sub annulla()
        ' Cleared so a cancelled dialog reports Nothing to the caller.
        mCausale = Nothing
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
