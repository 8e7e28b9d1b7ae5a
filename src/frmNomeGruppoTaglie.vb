''' <summary>
''' Modal dialog that asks for a group name, starts from the name passed to the constructor and
''' hands the result back through NomeGruppo. The constructor stores the initial name, Shown copies
''' it into edCodice, and OK or Annulla sets mNomeGruppo and DialogResult before closing, so callers
''' read NomeGruppo after ShowDialog returns.
''' </summary>
Public Class frmNomeGruppoTaglie

    Private mNomeGruppo As String = ""
    Public ReadOnly Property NomeGruppo() As String
        Get
            Return mNomeGruppo
        End Get
    End Property

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Whitespace-only input counts as empty and keeps the dialog open.
        If edCodice.Text.Trim.Length = 0 Then
            frmMsgBox.MostraMessaggio("Inserire un nome per il gruppo taglie.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Exit Sub
        End If

        ' The untrimmed text is stored, so "  A " keeps its spaces.
        mNomeGruppo = edCodice.Text
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub frmCodiceArticolo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
    End Sub

    Private Sub frmNomeGruppoTaglie_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        edCodice.Text = mNomeGruppo
        ' Placing the caret after the last character lets typing append to the prefilled name
        ' instead of replacing it.
        edCodice.SelectionStart = edCodice.TextLength
        edCodice.Focus()
    End Sub

    Public Sub New(Optional ByVal Nome As String = "", Optional ByVal Titolo As String = Nothing)

        ' This call is required by the designer.
        InitializeComponent()
        mNomeGruppo = Nome
        If Titolo IsNot Nothing Then Me.Text = Titolo

        ' Add any initialization after the InitializeComponent() call.

    End Sub

  
    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        ' Cleared so a cancelled dialog reports "" rather than the initial name.
        mNomeGruppo = ""
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
