' Dialog for editing one receipt line. The constructors fill the editors with the article,
' description, original price, price and quantity, load the sale types and store the incoming
' values. Every edit to price, quantity or sale type reruns CalcolaImporto, which normalises the
' editors and writes the recomputed amount into edImporto. Conferma (OK button or Enter)
' recalculates once more, copies the editor values into the private fields and closes with
' DialogResult.OK, while Annulla (Cancel button or Escape) closes with Cancel. Callers read the
' results through the read-only properties, which return the constructor values until Conferma
' runs.
Imports DorvoRio.fendalia.common

Public Class frmModificaRigaSC


    ReadOnly Property TipoVendita() As String
        Get
            Return mTipoVendita
        End Get
    End Property

    ReadOnly Property Importo() As Decimal
        Get
            Return mImporto
        End Get
    End Property

    ReadOnly Property Prezzo() As Decimal
        Get
            Return mPrezzo
        End Get
    End Property

    ReadOnly Property PrezzoOriginale() As Decimal
        Get
            Return mPrezzoOriginaleUnitario
        End Get
    End Property

    ReadOnly Property Quantita() As Decimal
        Get
            Return mQuantita
        End Get
    End Property

    ''' <summary>
    ''' True once edPrezzo raises ValueChanged after Load, including programmatic changes such as
    ''' CalcolaImporto zeroing unparsable text or the "OMG" type zeroing the price.
    ''' </summary>
    ReadOnly Property PrezzoModificato() As Boolean
        Get
            Return bPrezzoModificato
        End Get
    End Property

    ''' <summary>
    ''' Clearing the flag means a cancelled dialog never reports a modified price.
    ''' </summary>
    Private Sub Annulla()
        bPrezzoModificato = False
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Conferma()

        ' Recalculating first makes edImporto and the signed quantity current before they are
        ' copied out.
        Call CalcolaImporto()

        mImporto = edImporto.Value

        mPrezzo = edPrezzo.Value

        ' CInt rounds half to even, so 2.5 becomes 2.
        mQuantita = CInt(edQuantita.Value)

        mTipoVendita = cmbTipoVendita.SelectedValue.ToString()

        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    Private Function CalcolaImporto() As Decimal
        Dim nImporto As Decimal = 0
        ' The Nothing check matters because the constructors set the editor texts, raising
        ' TextChanged, before CaricaTipoVendita has filled the combo.
        If Not cmbTipoVendita.SelectedValue Is Nothing AndAlso cmbTipoVendita.SelectedValue.ToString = "OMG" Then
            nImporto = 0
        Else
            Dim bPrezzo As Decimal
            ' Unparsable text is reset to zero so the later parse reads a number.
            If Not Decimal.TryParse(edPrezzo.Text, bPrezzo) Then
                edPrezzo.Value = 0
            End If
            Dim iQuantita As Integer
            If Not Integer.TryParse(edQuantita.Text, iQuantita) Then
                edQuantita.Value = 0
            End If
            Dim mQuantita1 As Integer = 0
            Integer.TryParse(edQuantita.Text, mQuantita1)
            ' The sign comes from mTipoVendita, which cmbTipoVendita_SelectedValueChanged keeps in
            ' step with the combo. With "RES", a quantity of "3" or "-3" becomes "-3", and any
            ' other type turns "-3" into "3".
            If mTipoVendita = "RES" Then
                mQuantita1 = Math.Abs(mQuantita1) * -1
            Else
                mQuantita1 = Math.Abs(mQuantita1)
            End If
            edQuantita.Text = mQuantita1.ToString()

            Dim Prezzo As Decimal = 0

            Decimal.TryParse(edPrezzo.Text, Prezzo)

            ' For example, 1.005 becomes 1.01 and 2.344 becomes 2.34.
            Prezzo = Math.Round(Prezzo, 2, MidpointRounding.AwayFromZero)

            ' The type argument is fixed to "VEN" whatever the combo shows, so a "RES" line
            ' differs here only by its negative quantity.
            nImporto = viewScontrini.CalcolaImporto(mQuantita1, Prezzo, 0, 0, "VEN", True)
        End If

        edImporto.Value = nImporto
        Return nImporto
    End Function


    ''' <summary>
    ''' Items are added one by one with Codice as value and Descrizione as display text.
    ''' </summary>
    Private Sub CaricaTipoVendita(ByVal TipoSelezionato As String)
        Dim list = DVMng.leggi("TIPOAZIONE", "")
        Dim selected As DesvarManager.DesVar = Nothing
        cmbTipoVendita.Items.Clear()
        cmbTipoVendita.DisplayMember = "Descrizione"
        cmbTipoVendita.ValueMember = "Codice"
        For Each destmp As DesvarManager.DesVar In list
            cmbTipoVendita.Items.Add(destmp)
            If TipoSelezionato = destmp.Codice Then
                selected = destmp
            End If
        Next
        ' An unknown or missing code falls back to "VEN".
        If Not selected Is Nothing Then
            cmbTipoVendita.SelectedValue = selected.Codice
        Else
            cmbTipoVendita.SelectedValue = "VEN"
        End If
        selected = Nothing
        list = Nothing
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Call Conferma()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Call Annulla()
    End Sub

    ''' <summary>
    ''' Enter confirms and Escape cancels.
    ''' </summary>
    Private Sub frmArticoloSC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                Call Conferma()
                Exit Select
            Case Windows.Forms.Keys.Escape
                Call Annulla()
                Exit Select
            Case Else

        End Select
    End Sub

    Private Sub frmArticoloSC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        My.Forms.frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        ' Reset here because filling the editors in the constructor can already raise ValueChanged
        ' on edPrezzo.
        bPrezzoModificato = False
    End Sub

    Private Sub edPrezzo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edPrezzo.KeyDown
        Select Case e.KeyCode
            ' Period keystrokes are swallowed and never reach the price editor.
            Case Windows.Forms.Keys.OemPeriod
                e.SuppressKeyPress = True
                Exit Select
            Case Else

        End Select

    End Sub

    Private Sub edPrezzo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles edPrezzo.LostFocus
        Call CalcolaImporto()
    End Sub

    Private Sub edQuantita_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles edQuantita.LostFocus
        Call CalcolaImporto()
    End Sub

    Sub New(ByVal Articolo As String, ByVal Descrizione As String, ByVal PrezzoOriginale As Decimal, ByVal Prezzo As Decimal, ByVal Quantita As Integer, ByVal Importo As Decimal, ByVal TipoVendita As String)

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent
        edArticolo.Text = Articolo
        edDescrizione.Text = Descrizione
        edPrezzoOriginale.Text = PrezzoOriginale.ToString
        edPrezzo.Text = Prezzo.ToString
        edQuantita.Text = Quantita.ToString
        ' The shown amount starts as price times quantity, while mImporto keeps the caller's
        ' Importo until Conferma.
        edImporto.Text = (Prezzo * Quantita).ToString
        DVMng = New DesvarManager
        Call CaricaTipoVendita(TipoVendita)
        mImporto = Importo
        mPrezzo = Prezzo
        mPrezzoOriginaleUnitario = PrezzoOriginale
        mQuantita = Quantita
        mTipoVendita = TipoVendita
        bPrezzoModificato = False
    End Sub
    Sub New(ByVal Articolo As String, ByVal Descrizione As String, ByVal PrezzoOriginale As Decimal, ByVal Prezzo As Decimal, ByVal Quantita As Decimal, ByVal Importo As Decimal, ByVal TipoVendita As String, ByVal IDArticolo As String, ByVal Categoria As Long)

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent
        edArticolo.Text = Articolo
        edDescrizione.Text = Descrizione
        edPrezzoOriginale.Text = PrezzoOriginale.ToString
        edPrezzo.Text = Prezzo.ToString
        edImporto.Text = (Prezzo * Quantita).ToString
        Dim spezzato As New Manager.ArticoliManager.Spezzato(IDArticolo, Categoria)
        ' Convert.ToInt64 rounds half to even (2.5 becomes 2), so the editor shows an integer
        ' while mQuantita keeps the full decimal.
        edQuantita.Text = Convert.ToInt64(Quantita).ToString
        DVMng = New DesvarManager
        Call CaricaTipoVendita(TipoVendita)
        mImporto = Importo
        mPrezzo = Prezzo
        mPrezzoOriginaleUnitario = PrezzoOriginale
        mQuantita = Quantita
        mTipoVendita = TipoVendita
        bPrezzoModificato = False
    End Sub

    ''' <summary>
    ''' These hold the results exposed by the properties. They start as the constructor values and
    ''' are overwritten in Conferma, and mTipoVendita also changes with the combo.
    ''' </summary>
    Private mImporto As Decimal
    Private mPrezzo As Decimal
    Private mPrezzoOriginaleUnitario As Decimal
    Private mQuantita As Decimal
    Private mTipoVendita As String
    Private bPrezzoModificato As Boolean = False
    Private DVMng As fendalia.common.DesvarManager


    Private Sub cmbTipoVendita_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipoVendita.SelectedValueChanged
        ' Keeping mTipoVendita current lets CalcolaImporto sign the quantity by the new type. For
        ' "OMG" the price is zeroed and CalcolaImporto sets the amount to zero.
        mTipoVendita = cmbTipoVendita.SelectedValue.ToString
        If cmbTipoVendita.SelectedValue.ToString = "OMG" Then
            edPrezzo.Value = 0

        End If
        Call CalcolaImporto()
    End Sub

    Private Sub frmArticoloSC_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Focusing and selecting the whole price lets typing replace it at once.
        edPrezzo.Focus()
        edPrezzo.SelectAll()
    End Sub

    Private Sub edPrezzo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edPrezzo.TextChanged
        Call CalcolaImporto()
    End Sub

    Private Sub edQuantita_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edQuantita.TextChanged
        Call CalcolaImporto()
    End Sub

    Private Sub edPrezzo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edPrezzo.ValueChanged
        ' Any value change counts, whether typed or set by code.
        bPrezzoModificato = True
    End Sub

End Class
