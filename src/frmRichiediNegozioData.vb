''' <summary>
''' A modal dialog that asks for a shop and a date, plus an optional operator and table title, and
''' hands the confirmed choices back through read-only properties. On load it binds the shop list,
''' possibly locking it to the configured shop. When operator selection is on, a shop change reloads
''' that shop's operators. Conferma checks the shop, the date range and the operator, reads the full
''' shop record, copies the values into the private fields and closes with OK, while Esci closes
''' with Abort. Callers should read the properties only after an OK result; otherwise they keep
''' their initial values (Nothing, -1, or the construction time).
''' </summary>
Public Class frmRichiediNegozioData

    Public ReadOnly Property IDNegozio() As String
        Get
            Return mIDNegozio
        End Get
    End Property

    Public ReadOnly Property Indirizzo() As String
        Get
            Return mIndirizzo
        End Get
    End Property

    Public ReadOnly Property Descrizione() As String
        Get
            Return mDescrizione
        End Get
    End Property

    Public ReadOnly Property Citta() As String
        Get
            Return mCitta
        End Get
    End Property

    Public ReadOnly Property Data() As Date
        Get
            Return mData
        End Get
    End Property

    Public ReadOnly Property IDOperatore() As Integer
        Get
            Return mIDOperatore
        End Get
    End Property

    Public ReadOnly Property Operatore() As String
        Get
            Return mOperatore
        End Get
    End Property
    Public ReadOnly Property Titolo() As String
        Get
            Return mTitolo
        End Get
    End Property


#Region "dati privati"
    Dim mIDNegozio As String = Nothing
    Dim mDescrizione As String = Nothing
    Dim mCitta As String = Nothing
    Dim mIndirizzo As String = Nothing
    ''' <summary>
    ''' Guards cmbData_ValueChanged so that date values set by code (at load and on reset) do not
    ''' ask for authorization; it is armed only after the initial date is set.
    ''' </summary>
    Dim blnVerificaData As Boolean = False
    Dim mData As Date = Now
    Dim selezionaOperatore As Boolean = False
    ''' <summary>
    ''' -1 means no operator chosen; Conferma overwrites it only when the operator combo holds a
    ''' value.
    ''' </summary>
    Dim mIDOperatore As Integer = -1
    Dim mOperatore As String = Nothing
    Dim mTitolo As String = Nothing

#End Region

    Private Sub CaricaNegozi()
        Dim o As New Manager.NegoziManager
        Dim l As List(Of Manager.NegoziManager.Negozio)

        l = o.ListaNegozi(False, False)
        cmbIDNegozio.Clear()
        cmbIDNegozio.DataSource = l
        ' A non-blank configured shop ID other than "SERVER" (compared case-insensitively) forces
        ' that shop, disables the combo and moves focus to the date; otherwise the user picks the
        ' shop.
        If Manager.CFGManager.IDNegozio.Trim <> "" And Manager.CFGManager.IDNegozio.ToUpper <> "SERVER" Then
            cmbIDNegozio.Value = Manager.CFGManager.IDNegozio
            cmbIDNegozio.Enabled = False
            cmbData.Select()
        Else
            cmbIDNegozio.Select()
        End If
        l = Nothing
        o = Nothing
        ' The title box appears only when tables are saved; its default text stamps the current
        ' time in 12-hour "hh" format.
        If Manager.CFGManager.ScontriniSalvaTavoli = True Then
            eticTitolo.Visible = True
            txtTitolo.Visible = True
            txtTitolo.Text = "Tavolo delle: " & Now.ToString("dd-MM-yyyy hh:mm:ss")
        Else
            eticTitolo.Visible = False
            txtTitolo.Visible = False
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Conferma()
    End Sub

    Private Sub Conferma()
        ' Number of day boundaries from the chosen date to today: yesterday gives 1, today 0,
        ' tomorrow -1, so a negative value means a future date.
        Dim lngTmp As Long = DateDiff(DateInterval.Day, cmbData.Value, Today)
        If cmbIDNegozio.Value Is Nothing Then
            frmMsgBox.MostraMessaggio("Negozio non selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            cmbIDNegozio.Select()
            Exit Sub
        End If
        If lngTmp < 0 Then
            frmMsgBox.MostraMessaggio("Impossibile selezionare date SUCCESSIVE il giorno corrente!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            cmbData.Select()
            Exit Sub
        ElseIf lngTmp > Manager.CFGManager.GiorniRicercaResi Then
            If Not frmMsgBox.MostraMessaggio("Hai selezionata una data di " & Math.Abs(lngTmp) & " GIORNI FA!" & vbCrLf & vbCrLf & _
                                             "Confermi la data '" & cmbData.Value.ToLongDateString & "'?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                cmbData.Select()
                Exit Sub
            End If
        End If
        If Not validaOperatore() Then
            frmMsgBox.MostraMessaggio("Codice operatore non riconosciuto!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            cmbIDOperatore.Select()
            Exit Sub
        End If

        ' The result fields are filled only here, after every check has passed, so a cancelled or
        ' rejected dialog leaves them untouched.
        Dim rec As Manager.NegoziManager.Negozio
        Dim gestore As New Manager.NegoziManager
        rec = gestore.leggiNegozio(cmbIDNegozio.Value.ToString)
        Me.mIDNegozio = rec.IDNegozio
        Me.mDescrizione = rec.Descrizione
        Me.mCitta = rec.Citta
        Me.mIndirizzo = rec.Indirizzo
        Me.mData = cmbData.Value
        Me.mTitolo = txtTitolo.Text
        ' An empty operator combo keeps the previous mIDOperatore; a value that does not parse as
        ' Integer resets it to -1 and clears the name.
        If (cmbIDOperatore.Value Is Nothing) = False Then
            Dim lngOper As Integer = -1
            If Integer.TryParse(cmbIDOperatore.Value.ToString, lngOper) Then
                Me.mIDOperatore = lngOper
                Me.mOperatore = cmbIDOperatore.Text
            Else
                Me.mIDOperatore = -1
                Me.mOperatore = Nothing
            End If

        End If
        DialogResult = Windows.Forms.DialogResult.OK
        Close()

    End Sub

    Private Sub Esci()
        DialogResult = Windows.Forms.DialogResult.Abort
        Close()
    End Sub

    ''' <summary>
    ''' The date is set before blnVerificaData is armed so the initial value skips authorization;
    ''' CaricaNegozi runs last because setting the shop value fires cmbIDNegozio_ValueChanged, which
    ''' loads the operators.
    ''' </summary>
    Private Sub NuovoSC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Owner = frmDorvoRio
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        cmbData.Value = Now()
        blnVerificaData = True
        CaricaNegozi()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Esci()
    End Sub

    ''' <summary>
    ''' blnVerificaData is cleared around InitializeComponent so designer-set dates cannot prompt;
    ''' without operator selection the form shrinks to height 222.
    ''' </summary>
    Public Sub New(ByVal NomeFinestra As String, _
                   ByVal NomeGruppo As String, _
                   Optional ByVal scegliOperatore As Boolean = False)
        MyBase.New()
        blnVerificaData = False
        InitializeComponent()
        blnVerificaData = False
        Me.Text = NomeFinestra
        Me.gbDatiSC.Text = NomeGruppo
        Me.selezionaOperatore = scegliOperatore
        If Not (Me.selezionaOperatore) Then Me.Height = 222
    End Sub

    ''' <summary>
    ''' Binds the shop's operators, showing Nome and using ID as the value; a positive IDOperatore
    ''' is preselected, and the value is cleared if it matches no list item. Any exception is
    ''' swallowed, leaving the combo as it was.
    ''' </summary>
    Private Sub CaricaOperatoriNegozio(ByVal IDNegozio As String, Optional ByVal IDOperatore As Integer = -1)
        Try
            Dim col As List(Of Manager.NegoziManager.Operatore)
            Dim gest As New Manager.NegoziManager
            col = gest.ListaOperatoriNegozio(IDNegozio)
            gest = Nothing
            cmbIDOperatore.DisplayMember = "Nome"
            cmbIDOperatore.ValueMember = "ID"
            cmbIDOperatore.DataSource = col
            If IDOperatore > 0 Then
                cmbIDOperatore.Value = IDOperatore
                If cmbIDOperatore.SelectedItem Is Nothing Then cmbIDOperatore.Value = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sets the initial focus once the form is visible: the OK button when no operator is asked
    ''' for, the operator combo otherwise.
    ''' </summary>
    Private Sub frmRichiediNegozioData_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If Not (Me.selezionaOperatore) Then
            btnOK.Focus()
            Exit Sub
        End If
        cmbIDOperatore.Focus()
        cmbIDOperatore.Select()
    End Sub

    Private Sub cmbIDNegozio_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbIDNegozio.ValueChanged
        If Not (cmbIDNegozio.Value Is Nothing) AndAlso Me.selezionaOperatore Then
            ' The configured default operator is passed for preselection whenever a shop becomes
            ' selected.
            CaricaOperatoriNegozio(cmbIDNegozio.Value.ToString, Manager.CFGManager.OperatorePredefinito)
        End If

    End Sub

    ''' <summary>
    ''' Looks up the operator ID by code within the shop. It returns Nothing when no row is found
    ''' (ExecuteScalar gives Nothing, so ToString throws and the Catch handles it), when the ID is 0
    ''' or not numeric, or on any database error.
    ''' </summary>
    Private Function IDOperatoreDaCodice(ByVal IDNegozio As String, ByVal codice As String) As Nullable(Of Integer)

        Try
            Dim IDOper As Integer = 0
            Using cmd As Common.DbCommand = MyCastDB.NuovoCommand("SELECT [IDOperatore] FROM [Operatore] " + _
                                                                "WHERE (Codice = @Codice AND IDNegozio = @IDNegozio)", fendalia.common.SQLDatabase.getDefaultOpenConnection)
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@Codice", MyCastDB.tipiDati.Testo, 50))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
            cmd.Parameters("@Codice").Value = codice
            cmd.Parameters("@IDNegozio").Value = IDNegozio
            Integer.TryParse(cmd.ExecuteScalar.ToString, IDOper)
            If IDOper = 0 Then Return Nothing
            Return IDOper
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Accepts the entry without a lookup when operator selection is off, the list is unbound, the
    ''' text is empty, or the text equals the selected operator's name ignoring case; any other text
    ''' is treated as an operator code.
    ''' </summary>
    Private Function validaOperatore() As Boolean
        If Not (Me.selezionaOperatore) Or cmbIDOperatore.DataSource Is Nothing Then Return True
        If (Not (Me.cmbIDNegozio.Value Is Nothing) AndAlso (DirectCast(Me.cmbIDOperatore.DataSource, List(Of Manager.NegoziManager.Operatore))).Count > 0) Then
            If (Me.cmbIDOperatore.Text = "") OrElse (Not (Me.cmbIDOperatore.SelectedItem Is Nothing) AndAlso Me.cmbIDOperatore.Text.ToLower = DirectCast(Me.cmbIDOperatore.SelectedItem, Manager.NegoziManager.Operatore).Nome.ToLower) Then
                Return True
            End If
            ' A code that resolves sets the combo value to the found ID, which Conferma then
            ' stores together with the combo's text.
            Me.cmbIDOperatore.Value = IDOperatoreDaCodice(Me.cmbIDNegozio.Value.ToString, Me.cmbIDOperatore.Text)
            If Me.cmbIDOperatore.Value Is Nothing Then
                Me.cmbIDOperatore.Text = ""
                Return False
            End If
            Return True
        End If
        ' With no shop or an empty operator list, any typed text is discarded and the entry is
        ' accepted.
        Me.cmbIDOperatore.Text = ""
        Return True
    End Function

    Private Sub cmbIDOperatore_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbIDOperatore.ValueChanged


    End Sub

    Private Sub cmbData_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbData.ValueChanged
        If blnVerificaData Then
            ' A value equal to the current instant needs no unlock; any other date requires the
            ' authorization prompt.
            If (cmbData.Value = Now) Then
                Exit Sub
            End If
            If Not ChiediAutorizzazione("Sblocca Cambio Data Scontrino") Then
                frmMsgBox.MostraMessaggio("Chiave errata. Verrà reimpostata la data attuale.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                ' The flag is disarmed while the date is reset to now, so the reset does not
                ' prompt again.
                blnVerificaData = False
                cmbData.Value = Now
                blnVerificaData = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Selecting all the text lets typing replace the default title in one go.
    ''' </summary>
    Private Sub txtTitolo_GotFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTitolo.GotFocus
        txtTitolo.SelectAll()
    End Sub
End Class
