Imports DorvoRio.Manager
Imports DorvoRio.Manager.NegoziManager
Imports DorvoRio.fendalia.common

''' <summary>
''' Confirms and deletes an operator of a shop. An operator found on the shop's receipts is kept.
''' </summary>
Public Class frmCancellaOperatore

    ''' <summary>
    ''' The shop code and the operator are set once by the constructor. The confirmation text and
    ''' Cancella both read them.
    ''' </summary>
    Private mIDNegozio As String
    Private mOperatore As Operatore
    Private NGMng As New NegoziManager

    ''' <summary>
    ''' The caller learns the outcome from DialogResult. It is OK only after a successful deletion
    ''' and Cancel when the user backs out.
    ''' </summary>
    Public Sub New(ByVal IDNegozio As String, ByVal OperatoreSel As Operatore)
        InitializeComponent()
        mIDNegozio = IDNegozio
        mOperatore = OperatoreSel
    End Sub

    Private Sub frmCancellaOperatore_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        lblOperatore.Text = "Vuoi cancellare l'operatore '" & mOperatore.Nome & "' del negozio " & mIDNegozio & "?"
    End Sub

    Private Sub Cancella()
        Try
            ' If this throws, the form stays open with DialogResult unset, so the user can try
            ' again or cancel. The receipts case gets its own message and is not logged. Any other
            ' error is logged with the operator ID.
            NGMng.cancellaOperatore(mIDNegozio, mOperatore.ID)
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch exMovimenti As OperatoreConMovimenti_Exception
            frmMsgBox.MostraMessaggio("L'operatore compare negli scontrini del negozio: IMPOSSIBILE CANCELLARLO", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        Catch ex As Exception
            MyLog.SystemError("frmCancellaOperatore", "Errore nella cancellazione dell'operatore " & mOperatore.ID, ex)
            frmMsgBox.MostraMessaggio("Errore nella cancellazione dell'operatore.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        End Try
    End Sub

    ''' <summary>
    ''' Annulla is shared by the Annulla button and the Escape and F4 keys, so all three leave the
    ''' same Cancel result.
    ''' </summary>
    Private Sub Annulla()
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmCancellaOperatore_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F10 behaves like the OK button and deletes; Escape and F4 behave like Annulla.
        Select Case e.KeyCode
            Case Keys.Escape, Keys.F4
                Annulla()
            Case Keys.F10
                Cancella()
        End Select
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Cancella()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Annulla()
    End Sub

End Class
