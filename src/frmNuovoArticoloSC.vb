' Collects a barcode, article code, TAGLIA, COLORE and description, then builds and saves a new
' article. The article is either blank or copies its classification, cost and price fields from a
' similar existing article. The caller picks a constructor and shows the form, then reads
' NuovoArticolo once it closes. Load binds the two combos, the LostFocus handlers uppercase and
' highlight fields, and Conferma checks each field in turn, rejects duplicates, saves through
' ArticoliManager and closes with OK.
Imports DorvoRio.fendalia.common
Public Class frmNuovoArticoloSC

#Region "Dichiarazioni"

    ''' <summary>
    ''' Template article loaded by the three-argument constructor. It stays Nothing when no id was
    ''' given or the id matched nothing, and Conferma then builds a blank article.
    ''' </summary>
    Private mArticoloSimile As Manager.ArticoliManager.Articolo
    ''' <summary>
    ''' Result of the last Conferma attempt. It is reset to Nothing on a duplicate or an exception,
    ''' so only a saved article stays set when the form closes with OK.
    ''' </summary>
    Private mArticolo As Manager.ArticoliManager.Articolo

#End Region

#Region "Proprieta"

    '--- Properties ---
    Public ReadOnly Property NuovoArticolo As Manager.ArticoliManager.Articolo
        Get
            ' This is Nothing unless Conferma saved a new article. After a
            ' cancel it is always Nothing.
            Return mArticolo
        End Get
    End Property

#End Region

#Region "Events delle Form"

    Private Sub frmNuovoArticoloSC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Annulla()
            ' Keys.Enter and Keys.Return are the same enum value, so the Or yields that single key
            ' code and either name matches.
            Case Keys.Enter Or Keys.Return
                Conferma()
        End Select
    End Sub

    Private Sub frmNuovoArticoloSC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Registers this form and its child controls with the main form's visual style manager, so
        ' the dialog takes the application's styling.
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        Me.Owner = frmDorvoRio

        Dim oDesvar As New DesvarManager
        Dim lDesvar As Generic.List(Of DesvarManager.DesVar)

        ' The same DesvarManager fills both combos, once with the TAGLIA key and once with the
        ' COLORE key.
        lDesvar = oDesvar.leggi("TAGLIA", "")
        ' DisplayMember and ValueMember are set before DataSource, so the binding uses them from
        ' the start. SelectedValue then returns the Codice that Conferma passes to the article
        ' constructor.
        cmbTaglia.DisplayMember = "Descrizione"
        cmbTaglia.ValueMember = "Codice"
        cmbTaglia.DataSource = lDesvar

        lDesvar = oDesvar.leggi("COLORE", "")
        cmbColore.DisplayMember = "Descrizione"
        cmbColore.ValueMember = "Codice"
        cmbColore.DataSource = lDesvar

    End Sub

    Private Sub frmNuovoArticoloSC_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' Runs after Load, once the form is visible. SelectAll replaces the caret position the
        ' constructor set, so a scanned or typed barcode overwrites the value passed in.
        edBarcode.Focus()
        edBarcode.SelectAll()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Conferma()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Annulla()
    End Sub

    Private Sub edArticolo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles edArticolo.LostFocus
        ' Mirrors Conferma's code rule: blank or any length other than 9 turns the field yellow.
        ' For example, "ab1234567" becomes "AB1234567" and turns white.
        edArticolo.Text = edArticolo.Text.ToUpper
        If edArticolo.Text.Trim = "" Then
            edArticolo.BackColor = Color.Yellow
        ElseIf edArticolo.Text.Length <> 9 Then
            edArticolo.BackColor = Color.Yellow
        Else
            edArticolo.BackColor = Color.White
        End If
    End Sub

    Private Sub edDescrizione_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles edDescrizione.LostFocus
        ' Only blank text is flagged here. Conferma checks the raw text against "" without
        ' trimming.
        edDescrizione.Text = edDescrizione.Text.ToUpper
        If edDescrizione.Text.Trim = "" Then
            edDescrizione.BackColor = Color.Yellow
        Else
            edDescrizione.BackColor = Color.White
        End If
    End Sub
#End Region

#Region "Gestione dati artioli"

    Sub New(ByVal Barcode As String, ByVal Articolo As String)
        ' mArticolo is cleared first so NuovoArticolo reads Nothing until a save succeeds.
        mArticolo = Nothing
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        edBarcode.Text = Barcode
        ' Moving the caret to the end of the prefilled text needs a non-null Barcode, because
        ' Length is read directly.
        edBarcode.SelectionStart = Barcode.Length
        edArticolo.Text = Articolo
        edArticolo.SelectionStart = Articolo.Length
        mArticoloSimile = Nothing
    End Sub

    Sub New(ByVal Barcode As String, ByVal Articolo As String, ByVal strIdArticoloSimile As String)
        mArticolo = Nothing
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        edBarcode.Text = Barcode
        edBarcode.SelectionStart = Barcode.Length
        edArticolo.Text = Articolo
        edArticolo.SelectionStart = Articolo.Length
        ' The article is looked up by id. An empty IdArticolo on the result means no match, and
        ' the form then falls back to the blank-article path in Conferma. For example, an unknown
        ' id leaves the description empty and mArticoloSimile as Nothing.
        mArticoloSimile = New Manager.ArticoliManager.Articolo(strIdArticoloSimile)
        If mArticoloSimile.IdArticolo = "" Then
            mArticoloSimile = Nothing
        Else
            ' Only the description is prefilled from the template. The other copied fields are
            ' read again in Conferma.
            edDescrizione.Text = mArticoloSimile.Descrizione
        End If
    End Sub

#End Region

#Region "Methods"

    Private Sub Annulla()
        ' --- uscita senza fare nulla ---
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        ' mArticolo is left untouched, so the caller sees Nothing after DialogResult.Cancel.
        Me.Close()
    End Sub

    Private Sub Conferma()

        ' --- validazione ---
        If edBarcode.Text.Trim = "" Then
            ' Each check stops at the first failing field, shows a message, marks the field yellow
            ' and focuses it, leaving the form open for correction.
            frmMsgBox.MostraMessaggio("BARCODE articolo NON IMPOSTATATO.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            edBarcode.BackColor = Color.Yellow
            edBarcode.Focus()
            Exit Sub
        ElseIf edBarcode.Text.Length < Manager.CFGManager.LunghezzaBarcode Then
            frmMsgBox.MostraMessaggio("BARCODE articolo NON CORRETTO: la lunghezza deve essere di " & Manager.CFGManager.LunghezzaBarcode.ToString & " caratteri.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            edBarcode.BackColor = Color.Yellow
            edBarcode.Focus()
            Exit Sub
        ElseIf Not Integer.TryParse(edBarcode.Text.Substring(0, 3), Nothing) OrElse CInt(edBarcode.Text.Substring(0, 3)) < 800 OrElse CInt(edBarcode.Text.Substring(0, 3)) > 839 Then
            frmMsgBox.MostraMessaggio("Il codice BARCODE deve INIZIARE con 3 CIFRE tra 800 e 839.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            edBarcode.BackColor = Color.Yellow
            edBarcode.Focus()
            Exit Sub
        End If

        If edArticolo.Text.Trim = "" Then
            frmMsgBox.MostraMessaggio("CODICE articolo NON IMPOSTATATO.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            edArticolo.BackColor = Color.Yellow
            edArticolo.Focus()
            Exit Sub
        ElseIf edArticolo.Text.Length <> 9 Then
            frmMsgBox.MostraMessaggio("CODICE articolo NON CORRETTO: la lunghezza deve essere di 9 caratteri.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            edArticolo.BackColor = Color.Yellow
            edArticolo.Focus()
            Exit Sub
        End If

        ' SelectedItem is Nothing when the bound list is empty or nothing is selected, which
        ' prevents a null SelectedValue below.
        If cmbTaglia.SelectedItem Is Nothing Then
            frmMsgBox.MostraMessaggio("TAGLIA articolo NON IMPOSTATA.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            cmbTaglia.BackColor = Color.Yellow
            cmbTaglia.Focus()
            Exit Sub
        End If

        If cmbColore.SelectedItem Is Nothing Then
            frmMsgBox.MostraMessaggio("COLORE articolo NON IMPOSTATO.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            cmbColore.BackColor = Color.Yellow
            cmbColore.Focus()
            Exit Sub
        End If

        ' The comparison is against untrimmed text. Whitespace-only input passes this check here,
        ' unless LostFocus has already flagged it.
        If edDescrizione.Text = "" Then
            frmMsgBox.MostraMessaggio("DESCRIZIONE Articolo NON IMPOSTATA.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            edDescrizione.BackColor = Color.Yellow
            edDescrizione.Focus()
            Exit Sub
        End If

        Try
            ' --- riferimento ---
            Cursor.Current = Cursors.WaitCursor
            If mArticoloSimile Is Nothing Then
                ' Blank article: classification strings are empty and the numeric fields are 0.
                ' Status Visibile, type Intero and the current-season slices are shared with the
                ' template branch.
                mArticolo = New Manager.ArticoliManager.Articolo( _
                                New Manager.ArticoliManager.BarcodeManager.Barcode(edBarcode.Text), _
                                edArticolo.Text, _
                                cmbTaglia.SelectedValue.ToString, _
                                cmbColore.SelectedValue.ToString, _
                                edDescrizione.Text, _
                                "", _
                                "", _
                                "", _
                                "", _
                                "", _
                                "", _
                                "", _
                                "", _
                                "", _
                                "", _
                                0, 0, _
                                Manager.ArticoliManager.Articolo.StatoArticolo.Visibile, _
                                Manager.ArticoliManager.Articolo.TipoArticolo.Intero, _
                                Manager.CFGManager.StagioneCorrente.Substring(4, 2), _
                                "", _
                                Manager.CFGManager.StagioneCorrente.Substring(0, 1), _
                                "", _
                                "", _
                                0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                "", "", _
                                Now, _
                                Manager.ArticoliManager.Articolo.TipoModifica.Altro, _
                                True, _
                                0)
            Else
                ' Template branch: barcode, code, TAGLIA, COLORE and description come from the
                ' form. Classification, cost, price, Azione, Marchio, NumStagione, Stagione and
                ' Uscita come from mArticoloSimile. The season slices still come from CFGManager.
                mArticolo = New Manager.ArticoliManager.Articolo( _
                                New Manager.ArticoliManager.BarcodeManager.Barcode(edBarcode.Text), _
                                edArticolo.Text, _
                                cmbTaglia.SelectedValue.ToString, _
                                cmbColore.SelectedValue.ToString, _
                                edDescrizione.Text, _
                                mArticoloSimile.Gruppo, _
                                mArticoloSimile.Famiglia, _
                                mArticoloSimile.Sesso, _
                                mArticoloSimile.Linea, _
                                mArticoloSimile.Tipologia, _
                                mArticoloSimile.Continuativo, _
                                mArticoloSimile.Fascia, _
                                mArticoloSimile.Reparto, _
                                mArticoloSimile.Tema, _
                                mArticoloSimile.Occasione, _
                                mArticoloSimile.Costo, _
                                mArticoloSimile.Prezzo, _
                                Manager.ArticoliManager.Articolo.StatoArticolo.Visibile, _
                                Manager.ArticoliManager.Articolo.TipoArticolo.Intero, _
                                Manager.CFGManager.StagioneCorrente.Substring(4, 2), _
                                mArticoloSimile.Azione, _
                                Manager.CFGManager.StagioneCorrente.Substring(0, 1), _
                                mArticoloSimile.Marchio, _
                                mArticoloSimile.NumStagione, _
                                0, _
                                0, _
                                0, _
                                0, _
                                0, _
                                mArticoloSimile.Stagione, _
                                mArticoloSimile.Uscita, _
                                Now, _
                                Manager.ArticoliManager.Articolo.TipoModifica.Altro, _
                                True, _
                                0)
            End If

            ' A positive count means the article already exists. mArticolo is cleared so a later
            ' close cannot expose an unsaved object, and the dialog stays open.
            If mArticolo.CountArticolo() > 0 Then
                frmMsgBox.MostraMessaggio("Attenzione: L'articolo esiste già. Provare ad inserire l'articolo tramite il codice Articolo", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                mArticolo = Nothing
                Cursor.Current = Cursors.Default
                Exit Sub
            Else
                ' The manager is created with the configured TipoGestioneArticolo and lives only
                ' for the Nuovo call inside the With block.
                With New Manager.ArticoliManager(Manager.CFGManager.TipoGestioneArticolo)
                    .Nuovo(mArticolo, True, False)
                End With
            End If

            Cursor.Current = Cursors.Default
            ' OK is set only after Nuovo returns without throwing, so a caller that gets OK can
            ' rely on NuovoArticolo being set.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        Catch ex As Exception
            ' Any exception is caught here, including a StagioneCorrente shorter than six
            ' characters failing in Substring. The result is cleared, the error logged, and the
            ' form kept open.
            mArticolo = Nothing
            MyLog.SystemError("frmNuovoArticoloSC", "Errore in creazione Nuovo Articolo scontrino.", ex)
            Cursor.Current = Cursors.Default
            frmMsgBox.MostraMessaggio("Salvataggio nuovo articolo non riuscito", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Exit Sub
        End Try

    End Sub
#End Region

    Private Sub edBarcode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles edBarcode.LostFocus
        ' Unlike Conferma, this handler flags only an empty barcode. Length and the 800–839 prefix
        ' are checked only on confirm.
        edBarcode.Text = edBarcode.Text.ToUpper
        If edBarcode.Text.Trim = "" Then
            edBarcode.BackColor = Color.Yellow
        Else
            edBarcode.BackColor = Color.White
        End If
    End Sub

    Private Sub cmbTaglia_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTaglia.LostFocus
        ' The yellow flag matches Conferma's SelectedItem check, so a field that is marked here
        ' will also block saving.
        If cmbTaglia.SelectedItem Is Nothing Then
            cmbTaglia.BackColor = Color.Yellow
        Else
            cmbTaglia.BackColor = Color.White
        End If
    End Sub

    Private Sub cmbColore_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbColore.LostFocus
        ' Same rule as the TAGLIA combo: with no selection the COLORE field is marked yellow,
        ' otherwise it is reset to white.
        If cmbColore.SelectedItem Is Nothing Then
            cmbColore.BackColor = Color.Yellow
        Else
            cmbColore.BackColor = Color.White
        End If
    End Sub
End Class
