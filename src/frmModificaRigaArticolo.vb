''' <summary>
''' Dialog for editing one document line of an item: unit price or cost, quantity, percentage
''' discount, per-unit deduction and action type, returning the result through read-only properties
''' once closed with OK. The constructor copies the caller's values into the m-fields, works out the
''' starting price and discount from the item's price band (or the split picked by category), fills
''' the boxes and loads the action combo. The ValueChanged handlers of price, discount, deduction
''' and quantity, and the combo's SelectedValueChanged, call CalcolaImporto only when the box
''' differs from its stored field. CalcolaImporto stores fresh values in those fields before
''' rewriting the boxes, so a rewritten box that matches its field does not recompute again. The
''' on-screen keypad types into objApp, the numeric box last clicked, which setObjFocused highlights
''' and resetObjFocused clears.
''' </summary>
Public Class frmModificaRigaArticolo

    ''' <summary>
    ''' Loaded from the ID in the constructor; supplies band prices, discounts, unit of measure and
    ''' the ID for price-list lookups.
    ''' </summary>
    Private mArticolo As Manager.ArticoliManager.Articolo = Nothing
    ''' <summary>
    ''' One-based split index; 0 means the item itself is priced, not a split.
    ''' </summary>
    Private mCategoria As Integer = 0
    ''' <summary>
    ''' Starts as the passed price, then is replaced by the band price when not in cost mode;
    ''' restored by CalcolaImporto when switching back to a sale with a zero price, and used as the
    ''' baseline by the price-list and maximum-discount checks.
    ''' </summary>
    Private mPrezzoIniziale As Decimal
    Private mScontoIniziale As Decimal
    ''' <summary>
    ''' When set, band prices and price-list lookups use this split instead of mArticolo.
    ''' </summary>
    Private spezzato As Manager.ArticoliManager.Spezzato = Nothing
    ''' <summary>
    ''' Band actually used: the configured band when its price differs from the base price,
    ''' otherwise 0.
    ''' </summary>
    Private appFascia As Integer = 0
    Private mIDNegozioDoc As String
    ''' <summary>
    ''' Stays today's date when the caller passes no date or one that does not parse.
    ''' </summary>
    Private mDataDoc As Date = Now.Date
    Private bIncludiPrezziPromo As Boolean

    ''' <summary>
    ''' The m-fields below hold the last computed line; each ValueChanged handler compares its box
    ''' with the matching field to decide whether to recalculate.
    ''' </summary>
    Dim mImporto As Decimal
    Dim mPrezzo As Decimal
    ''' <summary>
    ''' Unit list price, stored as an absolute value and set only in the constructor; CalcolaImporto
    ''' uses it as the base for discount and deduction.
    ''' </summary>
    Dim mPrezzoOriginaleUnitario As Decimal
    Dim mQuantita As Decimal
    Dim mSconto As Decimal
    ''' <summary>
    ''' Per-unit deduction, kept positive after each calculation; mDeduzioneImporto is the line
    ''' total.
    ''' </summary>
    Dim mDeduzionePrezzo As Decimal
    Dim mDeduzioneImporto As Decimal
    ''' <summary>
    ''' Action code: "RES" negates the displayed deductions, "Scarico" negates quantity and amount,
    ''' "OMG" zeroes the price.
    ''' </summary>
    Dim mTipoAzione As String
    ''' <summary>
    ''' Cost mode: labels read "Costo", discount and deduction are locked and price-list lookups are
    ''' skipped.
    ''' </summary>
    Dim bUsaCosto As Boolean = False
    ''' <summary>
    ''' Target of the keypad buttons and of the highlight; Nothing when the combo or a read-only
    ''' field was clicked last.
    ''' </summary>
    Private objApp As Janus.Windows.GridEX.EditControls.NumericEditBox
    ''' <summary>
    ''' Created in the constructor just before CaricaTipoAzione, which reads the TIPOAZIONE list
    ''' from it.
    ''' </summary>
    Private DVMng As fendalia.common.DesvarManager

    ''' <summary>
    ''' These properties return the values from the last CalcolaImporto run, or the constructor's if
    ''' nothing changed; the caller should read them only after DialogResult OK.
    ''' </summary>
    Public ReadOnly Property TipoAzione() As String
        Get
            Return mTipoAzione
        End Get
    End Property
    Public ReadOnly Property Importo() As Decimal
        Get
            Return mImporto
        End Get
    End Property

    Public ReadOnly Property Prezzo() As Decimal
        Get
            Return mPrezzo
        End Get
    End Property

    Public ReadOnly Property PrezzoOriginale() As Decimal
        Get
            Return mPrezzoOriginaleUnitario
        End Get
    End Property

    Public ReadOnly Property Quantita() As Decimal
        Get
            Return mQuantita
        End Get
    End Property

    Public ReadOnly Property Sconto() As Decimal
        Get
            Return mSconto
        End Get
    End Property

    Public ReadOnly Property DeduzionePrezzo() As Decimal
        Get
            Return mDeduzionePrezzo
        End Get
    End Property

    Private Sub Annulla()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks run in order and the first failure shows its message, selects and focuses the box
    ''' concerned and leaves the dialog open. A zero quantity is rejected, but a negative one passes
    ''' as long as its absolute value is within MaxQtaRiga. Any exception raised here is swallowed.
    ''' </summary>
    Private Sub Conferma()
        Try
            If CDec(edQuantita.Value) = 0 Then
                frmDorvoRio.segnalaErrore("Quantità non impostata!")
                edQuantita.SelectAll()
                edQuantita.Focus()
            ElseIf CDec(edPrezzo.Value) > Manager.CFGManager.MaxPrezzoRiga Then
                frmDorvoRio.segnalaErrore("Prezzo non accettabile!")
                edPrezzo.SelectAll()
                edPrezzo.Focus()
            ElseIf Math.Abs(CDec(edQuantita.Value)) > Manager.CFGManager.MaxQtaRiga Then
                frmDorvoRio.segnalaErrore("Quantità non accettabile!")
                edQuantita.SelectAll()
                edQuantita.Focus()
            ElseIf CDec(edSconto.Value) > 100 Then
                frmDorvoRio.segnalaErrore("Sconto non accettabile!")
                edSconto.SelectAll()
                edSconto.Focus()
            Else
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Works out which single input differs from the stored fields, in priority order, and applies
    ''' only that branch: price typed while a discount is active, discount, price with no discount,
    ''' deduction, then action type. It then hands original price, absolute quantity, discount,
    ''' deduction and type to ValoriRiga, stores its results and rewrites the boxes.
    ''' </summary>
    Private Function CalcolaImporto() As Decimal
        Dim prezzoFinale As Decimal
        Dim prezzoImposta As Decimal
        Dim prezzoOriginale As Decimal
        Dim quantitaImposta As Decimal
        Dim scontoImposta As Decimal
        Dim tipo As String
        Dim ValoriRigaSC As Manager.ValoriRiga

        ' Without decimal quantities CInt rounds to even, so 2.5 becomes 2; the sign is dropped
        ' here and reapplied only for "Scarico".
        If Manager.CFGManager.QuantitaDecimale Then
            quantitaImposta = Math.Abs(CDec(edQuantita.Value))
        Else
            quantitaImposta = Math.Abs(CInt(edQuantita.Value))
        End If

        prezzoImposta = Me.mPrezzo
        scontoImposta = Me.mSconto
        prezzoOriginale = Me.mPrezzoOriginaleUnitario
        tipo = mTipoAzione
        prezzoFinale = Me.mDeduzionePrezzo
        ' A net price typed over a discounted line: the discount is cleared and the deduction
        ' becomes original minus typed price, negated for RES. Example: original 10, typed 8 gives
        ' 2, or -10 + 8 = -2 for RES.
        If (Not scontoImposta = 0 AndAlso Not prezzoOriginale = CDec(edPrezzo.Value)) Then
            scontoImposta = 0
            prezzoImposta = Math.Abs(CDec(edPrezzo.Value))
            prezzoFinale = (prezzoOriginale * If(mTipoAzione = "RES", -1, 1) - prezzoImposta * If(mTipoAzione = "RES", -1, 1))
        ElseIf (Not scontoImposta = CDec(edSconto.Value)) Then
            scontoImposta = CDec(edSconto.Value)
            prezzoImposta = prezzoOriginale
            prezzoFinale = 0

        ElseIf (scontoImposta = 0 AndAlso Not prezzoImposta = CDec(edPrezzo.Value)) Then
            scontoImposta = 0
            prezzoImposta = CDec(edPrezzo.Value)
            prezzoFinale = (prezzoOriginale * If(mTipoAzione = "RES", -1, 1) - prezzoImposta * If(mTipoAzione = "RES", -1, 1))
        ElseIf (Not prezzoFinale = CDec(edDeduzione.Value)) Then
            scontoImposta = 0
            prezzoImposta = prezzoOriginale
            prezzoFinale = CDec(edDeduzione.Value)
        ElseIf (Not cmbTipoAzione.SelectedValue Is Nothing) Then
            If (Not tipo = cmbTipoAzione.SelectedValue.ToString) Then
                If cmbTipoAzione.SelectedValue.ToString = Manager.ScontrinoManager.TipoVendita2String(Manager.ScontrinoManager.TipoVendita.VEN) OrElse cmbTipoAzione.SelectedValue.ToString = Manager.ScontrinoManager.TipoVendita2String(Manager.ScontrinoManager.TipoVendita.RES) Then
                    If prezzoImposta = 0 Then
                        prezzoImposta = Me.mPrezzoIniziale
                        scontoImposta = Me.mScontoIniziale
                    End If
                    prezzoFinale = (prezzoOriginale * If(cmbTipoAzione.SelectedValue.ToString = "RES", -1, 1) - prezzoImposta * If(cmbTipoAzione.SelectedValue.ToString = "RES", -1, 1))
                ElseIf cmbTipoAzione.SelectedValue.ToString = Manager.ScontrinoManager.TipoVendita2String(Manager.ScontrinoManager.TipoVendita.OMG) Then
                    prezzoImposta = 0
                    scontoImposta = 0
                    prezzoFinale = prezzoOriginale - prezzoImposta
                End If
                tipo = cmbTipoAzione.SelectedValue.ToString
            End If
        End If

        ' With no original price, the entered price becomes the base and discount and deduction
        ' are dropped, so the line is priced at face value.
        If (prezzoOriginale = 0) Then
            prezzoOriginale = prezzoImposta
            scontoImposta = 0
            prezzoFinale = 0
        End If

        ValoriRigaSC = New Manager.ValoriRiga(prezzoOriginale, quantitaImposta, scontoImposta, prezzoFinale, Manager.ScontrinoManager.String2TipoVendita(tipo))
        mTipoAzione = tipo
        mSconto = ValoriRigaSC.Sconto
        ' With a zero quantity the previous price is kept.
        If (Not ValoriRigaSC.Quantita = 0) Then
            mPrezzo = Math.Abs(ValoriRigaSC.PrezzoFinale) 'Prezzo calcolato
        End If

        ' Only "Scarico" makes quantity and amount negative here.
        mQuantita = ValoriRigaSC.Quantita * If(mTipoAzione = "Scarico", -1, 1)
        mImporto = ValoriRigaSC.ImportoFinale * If(mTipoAzione = "Scarico", -1, 1)
        Me.mDeduzioneImporto = Math.Abs(ValoriRigaSC.DeduzioneImporto)
        Me.mDeduzionePrezzo = Math.Abs(ValoriRigaSC.DeduzionePrezzo)
        'aggiorno la form
        edPrezzo.Value = If(mSconto <= 0 AndAlso (mPrezzo <> 0 OrElse (mDeduzionePrezzo <> 0 AndAlso mTipoAzione <> "OMG")), mPrezzo, mPrezzoOriginaleUnitario)
        ' Deductions are stored positive but shown negative for RES.
        edDeduzione.Value = mDeduzionePrezzo * If(mTipoAzione = "RES", -1, 1)
        edSconto.Value = mSconto
        edImporto.Value = mImporto
        edDeduzioneTotale.Value = mDeduzioneImporto * If(mTipoAzione = "RES", -1, 1)
        Return mImporto
    End Function

    ''' <summary>
    ''' VEN, RES and OMG load the sale actions; any other code loads the two stock movement entries.
    ''' </summary>
    Private Sub CaricaTipoAzione(ByVal TipoSelezionato As String)
        cmbTipoAzione.Items.Clear()
        cmbTipoAzione.DisplayMember = "Descrizione"
        cmbTipoAzione.ValueMember = "Codice"

        Select Case TipoSelezionato
            Case Manager.ScontrinoManager.TipoVendita2String(Manager.ScontrinoManager.TipoVendita.VEN), Manager.ScontrinoManager.TipoVendita2String(Manager.ScontrinoManager.TipoVendita.RES), Manager.ScontrinoManager.TipoVendita2String(Manager.ScontrinoManager.TipoVendita.OMG)
                CaricaTipoVendita(TipoSelezionato)
            Case Else
                CaricaTipoCarico(TipoSelezionato)
        End Select

    End Sub
    ''' <summary>
    ''' Reads every TIPOAZIONE descriptor with an empty filter and selects the one whose Codice
    ''' matches; when none matches it falls back to VEN.
    ''' </summary>
    Private Sub CaricaTipoVendita(ByVal TipoSelezionato As String)
        Dim listaTIPOAZIONE As List(Of fendalia.common.DesvarManager.DesVar)
        Dim lItem As fendalia.common.DesvarManager.DesVar = Nothing

        listaTIPOAZIONE = DVMng.leggi("TIPOAZIONE", "")

        For Each item As fendalia.common.DesvarManager.DesVar In listaTIPOAZIONE
            cmbTipoAzione.Items.Add(item)
            If TipoSelezionato = item.Codice Then
                lItem = item
            End If

        Next
        If Not lItem Is Nothing Then
            cmbTipoAzione.SelectedValue = lItem.Codice
        Else
            cmbTipoAzione.SelectedValue = Manager.ScontrinoManager.TipoVendita2String(Manager.ScontrinoManager.TipoVendita.VEN)
        End If
        lItem = Nothing
        listaTIPOAZIONE = Nothing
    End Sub
    ''' <summary>
    ''' Builds the two movement entries locally; an unmatched code selects Carico.
    ''' </summary>
    Private Sub CaricaTipoCarico(ByVal TipoSelezionato As String)
        Dim listaTIPOCARICO As New List(Of fendalia.common.DesvarManager.DesVar)
        Dim lItem As fendalia.common.DesvarManager.DesVar = Nothing

        listaTIPOCARICO.Add(New fendalia.common.DesvarManager.DesVar(Manager.MomaManager.TipoMovimento.Carico.ToString, Manager.MomaManager.TipoMovimento.Carico.ToString, Manager.MomaManager.TipoMovimento2String(Manager.MomaManager.TipoMovimento.Carico), 0, 0, "", ""))
        listaTIPOCARICO.Add(New fendalia.common.DesvarManager.DesVar(Manager.MomaManager.TipoMovimento.Scarico.ToString, Manager.MomaManager.TipoMovimento.Scarico.ToString, Manager.MomaManager.TipoMovimento2String(Manager.MomaManager.TipoMovimento.Scarico), 1, 1, "", ""))

        For Each item As fendalia.common.DesvarManager.DesVar In listaTIPOCARICO
            cmbTipoAzione.Items.Add(item)
            If TipoSelezionato = item.Codice Then
                lItem = item
            End If

        Next
        If Not lItem Is Nothing Then
            cmbTipoAzione.SelectedValue = lItem.Codice
        Else
            cmbTipoAzione.SelectedValue = Manager.MomaManager.TipoMovimento2String(Manager.MomaManager.TipoMovimento.Carico)
        End If
        lItem = Nothing
        listaTIPOCARICO = Nothing
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Conferma()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Annulla()
    End Sub

    ''' <summary>
    ''' Enter confirms and Escape cancels from anywhere on the form.
    ''' </summary>
    Private Sub frmArticoloSC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Enter
                Conferma()
            Case System.Windows.Forms.Keys.Escape
                Annulla()
        End Select
    End Sub

    ''' <summary>
    ''' Registers the form with the main form's visual style manager and makes the price box the
    ''' default keypad target.
    ''' </summary>
    Private Sub frmArticoloSC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        objApp = edPrezzo

    End Sub

    ''' <summary>
    ''' Lets through digits, backspace (8), code 24, '.' and ','. A '.' is turned into ',', and a
    ''' separator is dropped when the box is empty or already holds a comma after its first
    ''' character. Rejected keys become Chr(0). Example: '.' typed after "12" gives "12,".
    ''' </summary>
    Private Sub edPrezzo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles edPrezzo.KeyPress
        Dim codiceTasto As Integer
        codiceTasto = Asc(e.KeyChar)
        If (codiceTasto < Asc("0") And codiceTasto <> 24 And codiceTasto <> 8 And e.KeyChar <> "." And e.KeyChar <> ",") Then
            codiceTasto = 0
        Else
            If codiceTasto > Asc("9") Then
                codiceTasto = 0
            End If
        End If

        If e.KeyChar = "." Then
            codiceTasto = Asc(",")
        End If

        If (edPrezzo.TextLength = 0 And codiceTasto = Asc(",")) Then
            codiceTasto = 0
        End If

        If codiceTasto = Asc(",") And edPrezzo.Text.IndexOf(",") > 0 Then
            codiceTasto = 0
        End If

        e.KeyChar = Chr(codiceTasto)
    End Sub
    Private Sub edQuantita_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles edQuantita.KeyPress

    End Sub
    ''' <summary>
    ''' Sets up the form from the caller's line values; the numeric boxes are filled only after all
    ''' the fields are set, so their ValueChanged handlers find matching values.
    ''' </summary>
    Public Sub New(ByVal IDArticolo As String, ByVal Articolo As String, ByVal Descrizione As String, ByVal PrezzoOriginale As Decimal, ByVal Prezzo As Decimal, ByVal Quantita As Decimal, ByVal Importo As Decimal, Optional ByVal sconto As Decimal = 0, Optional ByVal deduzione As Decimal = 0, Optional ByVal Categoria As Integer = 0, Optional ByVal TipoAzione As String = "", Optional ByVal UsaCosto As Boolean = False, Optional ByVal IDNegozioMov As String = "", Optional ByVal DataMov As Object = Nothing, Optional ByVal IncludiPromo As Boolean = False)
        ' This call is required by the designer.
        InitializeComponent()

        ' Without a touch interface the keypad panel is removed and the form shrinks by its width
        ' to a fixed height of 460.
        If Manager.CFGManager.InterfacciaTouch = False Then
            Me.Size = New Size(Me.Size.Width - Me.pnlTastierino.Size.Width, 460)
            Me.UiPanelManager1.Panels.Remove(Me.pnlTastierino)
        End If

        Me.mImporto = Importo
        Me.mPrezzo = Math.Abs(Prezzo)
        Me.mPrezzoOriginaleUnitario = Math.Abs(PrezzoOriginale)
        Me.mQuantita = Quantita
        Me.mSconto = sconto
        Me.mDeduzioneImporto = deduzione
        ' Per-unit deduction from the line total, for example 6 over quantity -3 gives 2; the
        ' caller must pass a non-zero quantity, since the Decimal division throws on zero.
        Me.mDeduzionePrezzo = deduzione / Math.Abs(Quantita)
        Me.mTipoAzione = TipoAzione
        Me.bUsaCosto = UsaCosto
        Me.mIDNegozioDoc = IDNegozioMov
        If Not DataMov Is Nothing Then
            Date.TryParse(CStr(DataMov), mDataDoc)
        End If
        Me.bIncludiPrezziPromo = IncludiPromo

        ' Defaults used as they stand in cost mode or when the band lookup below fails.
        mPrezzoIniziale = mPrezzo
        mScontoIniziale = mSconto

        mArticolo = New Manager.ArticoliManager.Articolo(IDArticolo)
        ' In cost mode the price is editable only when no original cost is known; the category is
        ' ignored, so spezzato stays Nothing.
        If bUsaCosto Then
            lblPrezzo.Text = "Costo"
            lblPrezzoAn.Text = "Costo di Anagrafica"

            edPrezzo.ReadOnly = mPrezzoOriginaleUnitario > 0
            edSconto.ReadOnly = True
            edDeduzione.ReadOnly = True
            edDeduzioneTotale.ReadOnly = True
        Else
            mCategoria = Categoria
            Try

                ' Splits are used only for Completo items with a category; an out-of-range
                ' category or a failing price lookup is swallowed, leaving the passed price and
                ' discount as the initial values.
                If mArticolo.Tipo = Manager.ArticoliManager.Articolo.TipoArticolo.Completo AndAlso mCategoria <> 0 Then
                    'Carico lo spezzato
                    spezzato = mArticolo.leggiSpezzati()(mCategoria - 1) 'perchè gli spezzati iniziano da zero e le mie categorie da 1
                End If
                'Se il prezzo proposto dalla vendita è lo stesso della fascia allora 0
                If spezzato Is Nothing Then
                    ' Example: configured band 2 prices at 9 against a base price of 10, so band 2
                    ' is used and the initial price is 9; with equal prices band 0 is used.
                    appFascia = IIf(mArticolo.PrezzoPerFascia(Manager.CFGManager.FasciaPrezzo, mIDNegozioDoc, mDataDoc) <> mArticolo.Prezzo(mIDNegozioDoc, mDataDoc), Manager.CFGManager.FasciaPrezzo, 0)
                    mPrezzoIniziale = mArticolo.PrezzoPerFascia(appFascia, mIDNegozioDoc, mDataDoc)
                    mScontoIniziale = mArticolo.ScontoPerFascia(appFascia)

                Else
                    appFascia = IIf(spezzato.PrezzoPerFascia(Manager.CFGManager.FasciaPrezzo, mIDNegozioDoc, mDataDoc) <> spezzato.Prezzo(mIDNegozioDoc, mDataDoc), Manager.CFGManager.FasciaPrezzo, 0)
                    mPrezzoIniziale = spezzato.PrezzoPerFascia(appFascia, mIDNegozioDoc, mDataDoc)
                    mScontoIniziale = spezzato.ScontoPerFascia(appFascia)
                End If

            Catch ex As Exception

            End Try
        End If
        Me.edArticolo.Text = Articolo
        Me.edDescrizione.Text = Descrizione
        Me.edPrezzoOriginale.Value = mPrezzoOriginaleUnitario
        Me.edPrezzo.Value = Me.mPrezzo
        Me.edQuantita.Value = Me.mQuantita
        Me.edSconto.Value = Me.mSconto
        Me.edImporto.Value = Me.mImporto
        Me.edDeduzione.Value = Me.mDeduzionePrezzo
        Me.edDeduzioneTotale.Value = Me.mDeduzioneImporto
        DVMng = New fendalia.common.DesvarManager

        ' "SCA" or an empty code loads the sale list on VEN and hides the combo and its label.
        If TipoAzione = "SCA" Or TipoAzione = "" Then
            CaricaTipoAzione(Manager.ScontrinoManager.TipoVendita.VEN.ToString)
            Me.cmbTipoAzione.Visible = False
            Me.lblTipoVendita.Visible = False
        Else
            CaricaTipoAzione(TipoAzione)
        End If

        ' Decimal entry (format n3, two digits) when decimal quantities are on and the unit is the
        ' one that asks for quantity, or when decimal quantity is not required by unit; otherwise
        ' integer entry.
        If ((Manager.CFGManager.QuantitaDecimale And mArticolo.Um = Manager.CFGManager.UMChiediQta) Or Not Manager.CFGManager.UMRichiediQtaDecimale) Then
            Me.edQuantita.FormatString = "n3"
            Me.edQuantita.ValueType = Janus.Windows.GridEX.NumericEditValueType.Decimal
            Me.edQuantita.DecimalDigits = 2
        Else
            Me.edQuantita.FormatString = "n0"
            Me.edQuantita.ValueType = Janus.Windows.GridEX.NumericEditValueType.Int32
            Me.edQuantita.DecimalDigits = 0
        End If
    End Sub

    ''' <summary>
    ''' Detaches the keypad so digits are not sent to a box while the combo is in use.
    ''' </summary>
    Private Sub cmbTipoAzione_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipoAzione.Click
        Me.resetObjFocused()
        Me.objApp = Nothing
    End Sub

    ''' <summary>
    ''' CalcolaImporto stores the new code in mTipoAzione, so a repeated event for the same value
    ''' does not recalculate.
    ''' </summary>
    Private Sub cmbTipoAzione_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipoAzione.SelectedValueChanged
        If Not Me.mTipoAzione = cmbTipoAzione.SelectedValue.ToString Then
            CalcolaImporto()
        End If
    End Sub

    ''' <summary>
    ''' In cost mode with a known cost the price box is read-only, so focus starts on quantity;
    ''' otherwise on price.
    ''' </summary>
    Private Sub frmModificaRigaArticolo_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        If bUsaCosto Then
            If mPrezzoOriginaleUnitario > 0 Then
                edQuantita.Focus()
                edQuantita.SelectAll()
            Else
                edPrezzo.Focus()
                edPrezzo.SelectAll()
            End If
        Else
            edPrezzo.Focus()
            edPrezzo.SelectAll()
        End If

    End Sub

    ''' <summary>
    ''' An over-limit price only raises an alert here; Conferma is what blocks it.
    ''' </summary>
    Private Sub edPrezzo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edPrezzo.ValueChanged
        If Not CDec(edPrezzo.Value) = Me.mPrezzo Then CalcolaImporto()
        If CDec(edPrezzo.Value) > Manager.CFGManager.MaxPrezzoRiga Then
            frmDorvoRio.segnalaErrore(Nothing)
        End If
    End Sub
    ''' <summary>
    ''' For a VEN line with a configured maximum, a discount above it that differs from the initial
    ''' one is reset to the initial discount; that assignment re-raises this handler and
    ''' recalculates. Example: maximum 30, initial 10, typing 40 returns to 10.
    ''' </summary>
    Private Sub edSconto_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edSconto.ValueChanged
        If Not CDec(edSconto.Value) = Me.mSconto Then CalcolaImporto()
        If CDec(edSconto.Value) > 100 Then
            frmDorvoRio.segnalaErrore(Nothing)
        End If

        If Manager.CFGManager.ScontoMassimoInterfaccia > 0 Then
            If Me.mTipoAzione = "VEN" And (Not CDec(edSconto.Value) = mScontoIniziale) And CDec(edSconto.Value) > Manager.CFGManager.ScontoMassimoInterfaccia Then
                frmDorvoRio.segnalaErrore(Nothing)
                edSconto.Value = mScontoIniziale
            End If

        End If

    End Sub
    ''' <summary>
    ''' With price lists on and a store set, the row for the item or split at the document date and
    ''' new quantity replaces price, discount and deduction when it differs from the initial values.
    ''' The three handlers are detached while writing so that only the final CalcolaImporto runs.
    ''' </summary>
    Private Sub edQuantita_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edQuantita.ValueChanged
        Dim rigaListino As Manager.RigaListinoPrezzi
        If Not CDec(edQuantita.Value) = Me.mQuantita Then
            If Not bUsaCosto AndAlso Manager.CFGManager.GetPrezzoDaListino AndAlso Not String.IsNullOrEmpty(mIDNegozioDoc) Then
                rigaListino = Nothing
                If spezzato Is Nothing Then
                    rigaListino = Manager.ListinoPrezziManager.getRigaListino(mIDNegozioDoc, mArticolo.IdArticolo, mDataDoc.Date, CDec(edQuantita.Value), bIncludiPrezziPromo)
                Else
                    rigaListino = Manager.ListinoPrezziManager.getRigaListino(mIDNegozioDoc, spezzato.IdArticolo, mDataDoc.Date, CDec(edQuantita.Value), bIncludiPrezziPromo)
                End If
                If (Not rigaListino Is Nothing) AndAlso (Not (rigaListino.Prezzo = mPrezzoIniziale AndAlso rigaListino.Sconto = mScontoIniziale)) Then
                    RemoveHandler edPrezzo.ValueChanged, AddressOf edPrezzo_ValueChanged
                    RemoveHandler edSconto.ValueChanged, AddressOf edSconto_ValueChanged
                    RemoveHandler edDeduzione.ValueChanged, AddressOf edDeduzione_ValueChanged
                    edPrezzo.Value = rigaListino.Prezzo
                    edSconto.Value = rigaListino.Sconto
                    If rigaListino.Deduzione <> 0 Then
                        edDeduzione.Value = rigaListino.Deduzione
                    Else
                        ' Example: original 10, list price 9 with 10% discount gives 10 - 8.1 =
                        ' 1.9.
                        edDeduzione.Value = mPrezzoOriginaleUnitario - ((rigaListino.Prezzo) * (1 - (rigaListino.Sconto / 100)))
                    End If

                    AddHandler edPrezzo.ValueChanged, AddressOf edPrezzo_ValueChanged
                    AddHandler edSconto.ValueChanged, AddressOf edSconto_ValueChanged
                    AddHandler edDeduzione.ValueChanged, AddressOf edDeduzione_ValueChanged
                End If

            End If
            CalcolaImporto()
        End If
        If Math.Abs(CDec(edQuantita.Value)) > Manager.CFGManager.MaxQtaRiga Then
            frmDorvoRio.segnalaErrore(Nothing)
        End If


    End Sub

    ''' <summary>
    ''' Maps each keypad button name to its digit, and the comma button to ",".
    ''' </summary>
    Private Sub cmb0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UiButtonVirgola.Click, pulsante9.Click, pulsante8.Click, pulsante7.Click, pulsante6.Click, pulsante5.Click, pulsante4.Click, pulsante3.Click, pulsante2.Click, pulsante1.Click, pulsante0.Click
        Select Case DirectCast(sender, Janus.Windows.EditControls.UIButton).Name
            Case "pulsante0"
                InviaCarattere("0")
            Case "pulsante1"
                InviaCarattere("1")
            Case "pulsante2"
                InviaCarattere("2")
            Case "pulsante3"
                InviaCarattere("3")
            Case "pulsante4"
                InviaCarattere("4")
            Case "pulsante5"
                InviaCarattere("5")
            Case "pulsante6"
                InviaCarattere("6")
            Case "pulsante7"
                InviaCarattere("7")
            Case "pulsante8"
                InviaCarattere("8")
            Case "pulsante9"
                InviaCarattere("9")
            Case Me.UiButtonVirgola.Name
                InviaCarattere(",")
            Case Else

        End Select
    End Sub


    ''' <summary>
    ''' Clears the target box and keeps it highlighted; with no target the exception is swallowed.
    ''' </summary>
    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        Try
            objApp.Text = ""
            objApp.SelectAll()
            Me.setObjFocused()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' With the whole text selected the character replaces it; otherwise it replaces the selection
    ''' or is inserted at the caret. A comma typed just before an existing comma only steps past it.
    ''' Example: "12" with the caret at 1 and "5" gives "152" with the caret at 2.
    ''' </summary>
    Private Sub InviaCarattere(ByVal strCarattere As String)

        Dim iCurPos As Integer
        Dim sTempI As String   'stringa temporanea
        Dim sTempF As String   'stringa temporanea

        Try
            If Not objApp Is Nothing Then

                If objApp.SelectionLength = objApp.Text.Length Then
                    objApp.Text = strCarattere
                    iCurPos = 0
                Else
                    iCurPos = objApp.SelectionStart  ' memorizzo la cur.start x riposizionare il cursore
                    If objApp.SelectionStart = 0 Then
                        sTempI = ""
                    Else
                        sTempI = objApp.Text.Substring(0, objApp.SelectionStart)
                    End If

                    If objApp.SelectionLength = 0 Then
                        sTempF = objApp.Text.Substring(objApp.SelectionStart)
                    Else
                        sTempF = objApp.Text.Substring(objApp.SelectionStart + objApp.SelectionLength)
                    End If
                    If strCarattere = "," And sTempF.StartsWith(",") Then
                        objApp.SelectionStart += 1
                    Else
                        objApp.Text = sTempI & strCarattere & sTempF
                    End If
                End If
                objApp.SelectionStart = iCurPos + strCarattere.Length
                setObjFocused()

            End If
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Clicking a numeric box makes it the keypad target.
    ''' </summary>
    Private Sub ImpostaOggettoEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles edDeduzione.Click, edPrezzo.Click, edSconto.Click, edQuantita.Click
        resetObjFocused()
        objApp = DirectCast(sender, Janus.Windows.GridEX.EditControls.NumericEditBox)
        setObjFocused()
    End Sub

    ''' <summary>
    ''' Highlights objApp, which may differ from the box receiving focus.
    ''' </summary>
    Private Sub OggettoEdit_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles edDeduzione.GotFocus, edPrezzo.GotFocus, edSconto.GotFocus, edQuantita.GotFocus
        setObjFocused()
    End Sub

    ''' <summary>
    ''' Same key filter as the price box, applied to the deduction box.
    ''' </summary>
    Private Sub edDeduzione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles edDeduzione.KeyPress
        Dim codiceTasto As Integer
        codiceTasto = Asc(e.KeyChar)
        If (codiceTasto < Asc("0") And codiceTasto <> 24 And codiceTasto <> 8 And e.KeyChar <> "." And e.KeyChar <> ",") Then
            codiceTasto = 0
        Else
            If codiceTasto > Asc("9") Then
                codiceTasto = 0
            End If
        End If

        If e.KeyChar = "." Then
            codiceTasto = Asc(",")
        End If

        If (edDeduzione.TextLength = 0 And codiceTasto = Asc(",")) Then
            codiceTasto = 0
        End If

        If codiceTasto = Asc(",") And edDeduzione.Text.IndexOf(",") > 0 Then
            codiceTasto = 0
        End If

        e.KeyChar = Chr(codiceTasto)
    End Sub

    ''' <summary>
    ''' Clears all highlights when any numeric box loses focus.
    ''' </summary>
    Private Sub OggettoEdit_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles edDeduzione.LostFocus, edPrezzo.LostFocus, edSconto.LostFocus, edQuantita.LostFocus

        resetObjFocused()
    End Sub

    Private Sub edDeduzione_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edDeduzione.ValueChanged
        If Not CDec(edDeduzione.Value) = Me.mDeduzionePrezzo Then CalcolaImporto()
    End Sub

    ''' <summary>
    ''' Clicking a read-only field detaches the keypad and clears the highlight.
    ''' </summary>
    Private Sub edDReadOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edDeduzioneTotale.Click, edPrezzoOriginale.Click, edImporto.Click, edDescrizione.Click, edArticolo.Click
        objApp = Nothing
        setObjFocused()
    End Sub

    ''' <summary>
    ''' Yellow background with black text marks the editable boxes and the combo when none is the
    ''' target.
    ''' </summary>
    Private Sub resetObjFocused()

        Me.edPrezzo.BackColor = System.Drawing.Color.Yellow
        Me.edPrezzo.ForeColor = System.Drawing.Color.Black

        Me.edDeduzione.BackColor = System.Drawing.Color.Yellow
        Me.edDeduzione.ForeColor = System.Drawing.Color.Black

        Me.edSconto.BackColor = System.Drawing.Color.Yellow
        Me.edSconto.ForeColor = System.Drawing.Color.Black

        Me.edQuantita.BackColor = System.Drawing.Color.Yellow
        Me.edQuantita.ForeColor = System.Drawing.Color.Black

        Me.cmbTipoAzione.BackColor = System.Drawing.Color.Yellow
        Me.cmbTipoAzione.ForeColor = System.Drawing.Color.Black

    End Sub

    ''' <summary>
    ''' Resets all colours first so only the current target shows the system highlight.
    ''' </summary>
    Private Sub setObjFocused()
        resetObjFocused()

        If Not objApp Is Nothing Then
            objApp.BackColor = System.Drawing.SystemColors.Highlight
            objApp.ForeColor = System.Drawing.SystemColors.HighlightText
        End If
    End Sub
End Class
