Imports DorvoRio.fendalia.common

Public Class frmNuovoOperatore

    'VARIABILI PRIVATE
    Private mIDNegozio As String
    Private mOperatore As Manager.NegoziManager.Operatore
    Private NGMng As Manager.NegoziManager
    Private lstOP As List(Of Manager.NegoziManager.Operatore)

    Private Sub CaricaOperatori(ByVal IDNegozio As String)
        Try
            lstOP = NGMng.ListaOperatoriNegozio(IDNegozio)

        Catch ex As Exception
            ' Errors are logged and swallowed, and lstOP is left as an empty list.
            MyLog.SystemError("frmNuovoOperatore", "Errore in CaricaOperatori", ex)
            lstOP = New List(Of Manager.NegoziManager.Operatore)
        End Try
    End Sub
    Private Sub Uscita()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Annulla()
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub NuovoOperatore()
        Dim strNomeOperatore As String = edNome.Text
        Dim strCodiceOperatore As String = edCodice.Text
        Dim blnOperatoreEsiste As Boolean = False
        Dim OP As Manager.NegoziManager.Operatore

        ' A name that is blank or only spaces is rejected. The code field is not checked, and the
        ' name is saved untrimmed.
        If strNomeOperatore.Trim = "" Then
            frmMsgBox.MostraMessaggio("Nessun nome Operatore inserito", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Exit Sub
        End If

        'verifico se l'operatore esiste gia in Lista
        For Each OP In lstOP
            'il nome inserito appartiene a un altro operatore
            If OP.Nome.ToUpper = strNomeOperatore.ToUpper AndAlso (mOperatore Is Nothing OrElse mOperatore.ID <> OP.ID) Then
                ' The duplicate check applies to a new operator (mOperatore Nothing) and when
                ' editing. The name comparison ignores case, and the operator being edited does
                ' not count as a duplicate of itself.
                blnOperatoreEsiste = True
                Exit For
            End If
        Next
        'Se l'oeratore esiste gia' chiedo 
        'se ne vuole inserire un altro
        If blnOperatoreEsiste AndAlso Not frmMsgBox.MostraMessaggio("Nome operatore già presente." & vbCr & vbCr & "Inserire un altro operatore con lo stesso nome?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
            ' Answering No leaves the dialog open without saving.
            Exit Sub
        End If

        Dim mNuovoOP As Manager.NegoziManager.Operatore
        ' Both branches call nuovoOperatore. Only the ID differs: 0 for a new operator, the
        ' existing ID when editing.
        If mOperatore Is Nothing Then
            'Nuovo
            mNuovoOP = New Manager.NegoziManager.Operatore(0, mIDNegozio, strNomeOperatore, strCodiceOperatore, "", False)
            NGMng.nuovoOperatore(mNuovoOP)
        Else
            'Modifica
            mNuovoOP = New Manager.NegoziManager.Operatore(mOperatore.ID, mIDNegozio, strNomeOperatore, strCodiceOperatore, "", False)
            NGMng.nuovoOperatore(mNuovoOP)
        End If
        Uscita()
    End Sub
    ''' <summary>
    ''' The form receives these keys before the focused control because KeyPreview is set.
    ''' </summary>
    Private Sub frmNuovoOperatore_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F4
                Annulla()

            Case Keys.F10
                NuovoOperatore()
        End Select
    End Sub
    Private Sub btnAnnulla_Click(sender As System.Object, e As System.EventArgs) Handles btnAnnulla.Click
        Annulla()
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        NuovoOperatore()
    End Sub

    Private Sub frmNuovoOperatore_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        'ADDCONTOL TO TRADEMANAGER VISUALSTYLE
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        ' The list is loaded once, so the duplicate check uses this snapshot.
        CaricaOperatori(mIDNegozio)
        If mOperatore IsNot Nothing Then
            edNome.Text = mOperatore.Nome
            edCodice.Text = mOperatore.Codice
            btnOK.Text = "Aggiorna - F10"
            Me.Text = "MODIFICA OPERATORE NEGOZIO"
        End If

        edNome.Select()
    End Sub

    Public Sub New(ByVal IDNegozio As String, Optional ByVal OperatoreSel As Manager.NegoziManager.Operatore = Nothing)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        mIDNegozio = IDNegozio
        mOperatore = OperatoreSel
        NGMng = New Manager.NegoziManager()
    End Sub
End Class
