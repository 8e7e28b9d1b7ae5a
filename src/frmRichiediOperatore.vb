''' <summary>
''' Shows a dialog that asks for a store operator and returns the chosen ID and name through the
''' read-only properties. The constructor loads the store's operators into the combo. Confirming
''' first runs validation, which accepts an empty entry, a name matching the current selection, or
''' an operator code looked up in the database. Only then does confirming copy the combo's value and
''' text into the fields and close with OK. If the combo has no value, the ID passed to the
''' constructor is kept.
''' </summary>
Public Class frmRichiediOperatore
    Private mAmmettiNessunOperatore As Boolean = False
    ''' <summary>
    ''' -1 means no operator. It stays -1 unless the caller passed an ID or a confirmed selection
    ''' replaces it.
    ''' </summary>
    Private mIDOperatore As Integer = -1
    Private mOperatore As String = Nothing
    ''' <summary>
    ''' The store that limits both the operator list and the code lookup to one shop.
    ''' </summary>
    Private mIDNegozio As String = Nothing

    ReadOnly Property IDOperatore() As Integer
        Get
            Return mIDOperatore
        End Get
    End Property

    ReadOnly Property Operatore() As String
        Get
            Return mOperatore
        End Get
    End Property

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Conferma()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Conferma()
        ' se l'operatore non è valido
        If Not validaOperatore() Then
            frmMsgBox.MostraMessaggio("Codice operatore non riconosciuto!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            ' Focus goes back to the combo so the user can retype the code at once.
            cmbIDOperatore.Select()
            Exit Sub
        End If
        'se c'è stato un cambiamento di operatore
        If cmbIDOperatore.Value IsNot Nothing Then
            'carica l'utente e lo applica
            mIDOperatore = CInt(cmbIDOperatore.Value)
            mOperatore = cmbIDOperatore.Text
        End If
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Esci()
        ' Abort keeps this exit separate from the Cancel button's result.
        DialogResult = System.Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    Private Sub CaricaOperatoriNegozio(ByVal IDNegozio As String, Optional ByVal IDOperatore As Integer = -1)
        Try
            Dim mgr As New Manager.NegoziManager
            Dim operatori As List(Of Manager.NegoziManager.Operatore) = mgr.ListaOperatoriNegozio(IDNegozio)
            mgr = Nothing

            ' aggiunge l'elemento vuoto se previsto
            If mAmmettiNessunOperatore Then
                ' When an empty choice is allowed, a placeholder with ID 0 is added, so it can be
                ' picked like any other operator.
                operatori.Add(New Manager.NegoziManager.Operatore(0, IDNegozio, "[no op.]", "", "", False))
            End If

            cmbIDOperatore.DisplayMember = "Nome"
            cmbIDOperatore.ValueMember = "ID"
            cmbIDOperatore.DataSource = operatori
            ' Only positive IDs are preselected. If the ID is not in the list, SelectedItem stays
            ' Nothing and the value is cleared, so no stale number is shown.
            If IDOperatore > 0 Then
                cmbIDOperatore.Value = IDOperatore
                If cmbIDOperatore.SelectedItem Is Nothing Then
                    cmbIDOperatore.Value = Nothing
                End If

            End If

        Catch ex As Exception
            ' On failure DataSource stays unset, and validation then rejects every entry.
            frmMsgBox.MostraMessaggio("Impossibile caricare gli operatori del negozio: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try
    End Sub

    Private Function IDOperatoreDaCodice(ByVal codice As String) As Integer?
        ' restituisce l'ID a partire dal codice in maniera molto più rapida rispetto all'uso del modello a oggetti
        ' Restituisce Nothing se il codice non è valido
        Try
            Dim result As Integer = 0
            Dim c As Common.DbCommand = MyCastDB.NuovoCommand("SELECT [IDOperatore] FROM [Operatore] WHERE (Codice = @Codice AND IDNegozio = @IDNegozio)", fendalia.common.SQLDatabase.getDefaultOpenConnection)
            c.Parameters.Add(MyCastDB.NuovoParametro("@Codice", MyCastDB.tipiDati.Testo, 50))
            c.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))

            c.Parameters("@Codice").Value = codice
            c.Parameters("@IDNegozio").Value = mIDNegozio

            ' A NULL column gives an empty string, so TryParse fails and result stays 0. When no
            ' row matches, ExecuteScalar returns Nothing, ToString throws, and the Catch returns
            ' Nothing. An ID of 0 is therefore treated as not found.
            Integer.TryParse(c.ExecuteScalar().ToString, result)
            If result = 0 Then
                Return Nothing
            Else
                Return result
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Function validaOperatore() As Boolean
        ' This accepts confirming with nothing chosen and nothing typed, but only when the dialog
        ' allows no operator.
        If mAmmettiNessunOperatore AndAlso cmbIDOperatore.SelectedItem Is Nothing AndAlso cmbIDOperatore.Text Is String.Empty Then
            Return True
        End If
        ' A failed load in CaricaOperatoriNegozio leaves DataSource unset, so no operator can be
        ' verified and the input is rejected.
        If cmbIDOperatore.DataSource Is Nothing Then
            Return False
        End If
        ' The case-insensitive match accepts text such as "rossi" when the selected item's Nome is
        ' "Rossi". Any other text is treated as an operator code.
        If cmbIDOperatore.Text = "" OrElse (cmbIDOperatore.SelectedItem IsNot Nothing AndAlso cmbIDOperatore.Text.ToLower = DirectCast(cmbIDOperatore.SelectedItem, Manager.NegoziManager.Operatore).Nome.ToLower()) Then
            'quando non si digita niente o si conferma una selezione fatta dalla ricerca
            Return True
        Else
            'cerca per codice
            cmbIDOperatore.Value = IDOperatoreDaCodice(cmbIDOperatore.Text)
            ' The combo's value now holds the ID returned by the code lookup, or Nothing if the
            ' code was not found.
            If cmbIDOperatore.Value Is Nothing Then
                Return False
            Else
                Return True
            End If
        End If
    End Function

    Private Sub frmRichiediOperatore_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        Me.cmbIDOperatore.Focus()
        Me.cmbIDOperatore.SelectAll()
    End Sub

    Sub New(ByVal IDNegozio As String, Optional ByVal IDOperatore As Integer = -1, Optional ByVal ammettinessunoperatore As Boolean = False)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mIDNegozio = IDNegozio

        mIDOperatore = IDOperatore
        mAmmettiNessunOperatore = ammettinessunoperatore
        CaricaOperatoriNegozio(mIDNegozio, mIDOperatore)

    End Sub

    Private Sub cmbIDOperatore_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbIDOperatore.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter only validates, so a typed code is turned into a selection without closing the
            ' dialog. The result is discarded, and the OK button still has to confirm.
            validaOperatore()
        End If
    End Sub

    Private Sub frmRichiediOperatore_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Focus and selection are set again here, after the form is visible, so typing replaces
        ' the preselected text.
        Me.cmbIDOperatore.Focus()
        Me.cmbIDOperatore.SelectAll()
    End Sub
End Class
