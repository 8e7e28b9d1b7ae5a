' Edits one article's master data in a dialog. The constructor stores the article, and Load fills
' every lookup combo from description tables. Load also copies the article's values into the
' controls and into private snapshot fields, then colors or locks the inputs according to price
' state, lock state and visibility. F1 or its button toggles the price lock immediately through
' CambiaStatoPrezzo, apart from saving. Conferma validates the inputs in a fixed order, builds a
' new article from the controls plus the snapshots, writes it, optionally changes the continuous
' flag, reapplies lock and state, calls PLManager.CalcolaCMP and closes with OK, after which
' callers read the result from ArticoloModificato.
Imports System.ComponentModel

Public Class frmModificaArticolo

  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Source of the lookup lists used by CaricaDesVar; it is created in the constructor, so it
  ''' exists before Load runs.
  ''' </summary>
  Private DVMng As fendalia.common.DesvarManager
  ''' <summary>
  ''' Holds the article passed to the constructor until Conferma succeeds, then the newly built and
  ''' saved article; Load reads it without a null check, so the constructor argument must not be
  ''' Nothing.
  ''' </summary>
  Private mArticolo As Manager.ArticoliManager.Articolo
  ''' <summary>
  ''' Lock, price and visibility states are copied from the article in Load; CambiaStatoPrezzo and
  ''' Conferma may change them and write them back through the Set* calls.
  ''' </summary>
  Private mLockArticolo As Manager.ArticoliManager.Articolo.StatoLockArticolo
  Private mStatoPrezzo As Manager.ArticoliManager.Articolo.StatoPrezzoArticolo
  Private mStatoArticolo As Manager.ArticoliManager.Articolo.StatoArticolo
  Private mTipoArticolo As Manager.ArticoliManager.Articolo.TipoArticolo
  ''' <summary>
  ''' The fields from here to mDataUltimoPrezzo are snapshots taken in Load; most are passed
  ''' unchanged into the new article built by Conferma, so values that the dialog does not show
  ''' survive the save.
  ''' </summary>
  Private mContinuativo As String
  ''' <summary>
  ''' Set to 1 or -1 only by the check box's CheckedChanged handler and passed as the last
  ''' constructor argument in Conferma.
  ''' </summary>
  Private mStampaInStagione As Integer
  Private mAzione As String
  Private mNumStagione As String
  Private mPrezzo1 As Decimal?
  Private mPrezzo2 As Decimal?
  Private mPrezzo3 As Decimal?
  Private mPrezzo4 As Decimal?
  Private mPrezzo5 As Decimal?
  Private mDataUltimoPrezzo As Date
  ''' <summary>
  ''' Raised by any click on the continuous check box; Conferma then compares the box with the
  ''' original flag, so clicking it twice leads to no question and no change.
  ''' </summary>
  Private CambioContinuativo As Boolean = False
  ''' <summary>
  ''' Meaningful after the dialog closes with OK, when it returns the saved article rather than the
  ''' one passed in.
  ''' </summary>
  Public ReadOnly Property ArticoloModificato() As Manager.ArticoliManager.Articolo
    Get
      Return mArticolo
    End Get
  End Property

  ''' <summary>
  ''' F1 and F10 act only while their buttons are enabled, so a locked or invisible article cannot
  ''' be confirmed from the keyboard; F4 always cancels.
  ''' </summary>
  Private Sub frmAnagraficaArticolo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
    Select Case e.KeyCode
      Case Keys.F1
        If btnBloccaPrezzo.Enabled Then CambiaStatoPrezzo()
      Case Keys.F10
        If btnOK.Enabled Then Conferma()
      Case Keys.F4
        Annulla()
    End Select
  End Sub

  Private Sub frmAnagraficaArticolo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

    ' Each call fills one combo from the table selected by the code and preselects the article's
    ' current value; if no entry matches, the combo stays empty and the mandatory checks in
    ' Conferma stop the save.
    CaricaDesVar("MAR", cmbMarchio, mArticolo.Marchio)
    CaricaDesVar("LIN", cmbLinea, mArticolo.Linea)
    CaricaDesVar("REP", cmbReparto, mArticolo.Reparto)
    CaricaDesVar("SES", cmbSesso, mArticolo.Sesso)
    CaricaDesVar("TIP", cmbTipologia, mArticolo.Tipologia)
    CaricaDesVar("OCC", cmbOccasione, mArticolo.Occasione)
    CaricaDesVar("GRP", cmbGruppo, mArticolo.Gruppo)
    CaricaDesVar("FAM", cmbFamiglia, mArticolo.Famiglia)
    CaricaDesVar("FAS", cmbFascia, mArticolo.Fascia)
    CaricaDesVar("RAV", cmbUscita, mArticolo.Uscita)
    CaricaDesVar("TEM", cmbTema, mArticolo.Tema)
    CaricaDesVar("STAGIONEMETEO", cmbStagione, mArticolo.Stagione)

    ' The season combo's codes are pairs, so single letters are widened before lookup: "A" or "I"
    ' becomes "AI" and "P" or "E" becomes "PE"; any other value is looked up as it stands.
    Dim Coll As String = mArticolo.Collezione
    If Coll = "A" Or Coll = "I" Then
      Coll = "AI"
    ElseIf Coll = "P" Or Coll = "E" Then
      Coll = "PE"
    End If
    CaricaDesVar("STAGIONECOMM", cmbCollezione, Coll)

    lblArticolo.Text = mArticolo.Articolo
    edDescrizione.Text = mArticolo.Descrizione
    lblTaglia.Text = mArticolo.Taglia
    lblColore.Text = mArticolo.Colore
    edPrezzo.Text = mArticolo.Prezzo.ToString()
    ' Cost is editable only in SERVER mode; otherwise the field shows 0 and Conferma takes the
    ' cost from the original article instead of this field.
    If Not Manager.CFGManager.Modalita.ToUpper() = "SERVER" Then
      edCosto.Enabled = False
      edCosto.Text = "0"
    Else
      edCosto.Enabled = True
      edCosto.Text = mArticolo.Costo.ToString()
    End If
    edAnno.Text = mArticolo.Anno
    ' Only an uppercase-insensitive "Y" counts as continuous; any other value, including blank,
    ' leaves the box unchecked.
    chkContinuativo.Checked = IIf(mArticolo.Continuativo.ToUpper = "Y", True, False)

    mTipoArticolo = mArticolo.Tipo
    mContinuativo = mArticolo.Continuativo
    mAzione = mArticolo.Azione
    mNumStagione = mArticolo.NumStagione
    mPrezzo1 = mArticolo.Prezzo1
    mPrezzo2 = mArticolo.Prezzo2
    mPrezzo3 = mArticolo.Prezzo3
    mPrezzo4 = mArticolo.Prezzo4
    mPrezzo5 = mArticolo.Prezzo5
    mDataUltimoPrezzo = mArticolo.DataUltimoPrezzo

    ' The picture is shown only for articles of type Completo.
    picArticoloPadre.Visible = IIf(mArticolo.Tipo = Manager.ArticoliManager.Articolo.TipoArticolo.Completo, True, False)

    ' The barcode combo lists the article's existing barcodes, and the first one is preselected so
    ' the text is not empty at validation time.
    cmbBarcode.DataSource = Manager.ArticoliManager.BarcodeManager.Barcode.RilevaBarcodesArticolo(Me.mArticolo)
    If cmbBarcode.Items.Count > 0 Then cmbBarcode.SelectedIndex = 0


    If Me.mArticolo.StampaInStagione = 1 Then
      Me.chkStampaInStagione.Checked = True
    Else
      Me.chkStampaInStagione.Checked = False
    End If

    mStatoPrezzo = mArticolo.StatoPrezzo
    mLockArticolo = mArticolo.LockArticolo
    mStatoArticolo = mArticolo.Stato

    ' Closed price paints cost and price gray and sets the button to offer unlocking; the lock and
    ' visibility block below repaints these same two fields, so its result wins.
    If mStatoPrezzo = Manager.ArticoliManager.Articolo.StatoPrezzoArticolo.Chiuso Then
      btnBloccaPrezzo.Text = "Sblocca Prezzo - F1"
      edCosto.BackColor = Color.LightGray
      edPrezzo.BackColor = Color.LightGray
    Else
      btnBloccaPrezzo.Text = "Blocca Prezzo - F1"
      edCosto.BackColor = Color.Yellow
      edPrezzo.BackColor = Color.Yellow
    End If

    ' A locked or invisible article becomes fully read-only: gray backgrounds, read-only inputs,
    ' both check boxes disabled and OK disabled, which also blocks F10.
    If mLockArticolo = Manager.ArticoliManager.Articolo.StatoLockArticolo.Bloccato Or mStatoArticolo = Manager.ArticoliManager.Articolo.StatoArticolo.Invisibile Then
      edAnno.BackColor = Color.LightGray
      cmbBarcode.BackColor = Color.LightGray
      edCosto.BackColor = Color.LightGray
      edDescrizione.BackColor = Color.LightGray
      edPrezzo.BackColor = Color.LightGray
      cmbCollezione.BackColor = Color.LightGray
      cmbFamiglia.BackColor = Color.LightGray
      cmbFascia.BackColor = Color.LightGray
      cmbGruppo.BackColor = Color.LightGray
      cmbLinea.BackColor = Color.LightGray
      cmbMarchio.BackColor = Color.LightGray
      cmbOccasione.BackColor = Color.LightGray
      cmbReparto.BackColor = Color.LightGray
      cmbSesso.BackColor = Color.LightGray
      cmbStagione.BackColor = Color.LightGray
      cmbTema.BackColor = Color.LightGray
      cmbTipologia.BackColor = Color.LightGray
      cmbUscita.BackColor = Color.LightGray
      edAnno.ReadOnly = True
      cmbBarcode.ReadOnly = True
      edCosto.ReadOnly = True
      edDescrizione.ReadOnly = True
      edPrezzo.ReadOnly = True
      cmbCollezione.ReadOnly = True
      cmbFamiglia.ReadOnly = True
      cmbFascia.ReadOnly = True
      cmbGruppo.ReadOnly = True
      cmbLinea.ReadOnly = True
      cmbMarchio.ReadOnly = True
      cmbOccasione.ReadOnly = True
      cmbReparto.ReadOnly = True
      cmbSesso.ReadOnly = True
      cmbStagione.ReadOnly = True
      cmbTema.ReadOnly = True
      cmbTipologia.ReadOnly = True
      cmbUscita.ReadOnly = True
      chkContinuativo.Enabled = False
      Me.chkStampaInStagione.Enabled = False
      btnBloccaPrezzo.Enabled = False
      btnOK.Enabled = False
    Else
      ' Editable case: yellow marks the fields that Conferma requires and white marks optional
      ' ones, while cost and price stay gray if the price is closed.
      edAnno.BackColor = Color.Yellow
      cmbBarcode.BackColor = Color.Yellow
      edDescrizione.BackColor = Color.Yellow
      cmbCollezione.BackColor = Color.White
      cmbFamiglia.BackColor = Color.Yellow
      cmbFascia.BackColor = Color.Yellow
      cmbGruppo.BackColor = Color.Yellow
      cmbLinea.BackColor = Color.White
      cmbMarchio.BackColor = Color.Yellow
      cmbOccasione.BackColor = Color.White
      cmbReparto.BackColor = Color.Yellow
      cmbSesso.BackColor = Color.Yellow
      cmbStagione.BackColor = Color.Yellow
      cmbTema.BackColor = Color.White
      cmbTipologia.BackColor = Color.White
      cmbUscita.BackColor = Color.White

      If mStatoPrezzo = Manager.ArticoliManager.Articolo.StatoPrezzoArticolo.Chiuso Then
        edCosto.BackColor = Color.LightGray
        edPrezzo.BackColor = Color.LightGray
      Else
        edCosto.BackColor = Color.White
        edPrezzo.BackColor = Color.White
      End If
      edAnno.ReadOnly = False
      cmbBarcode.ReadOnly = False
      edCosto.ReadOnly = False
      edDescrizione.ReadOnly = False
      edPrezzo.ReadOnly = False
      cmbCollezione.ReadOnly = False
      cmbFamiglia.ReadOnly = False
      cmbFascia.ReadOnly = False
      cmbGruppo.ReadOnly = False
      cmbLinea.ReadOnly = False
      cmbMarchio.ReadOnly = False
      cmbOccasione.ReadOnly = False
      cmbReparto.ReadOnly = False
      cmbSesso.ReadOnly = False
      cmbStagione.ReadOnly = False
      cmbTema.ReadOnly = False
      cmbTipologia.ReadOnly = False
      cmbUscita.ReadOnly = False
      chkContinuativo.Enabled = True
      Me.chkStampaInStagione.Enabled = True
      btnBloccaPrezzo.Enabled = True
      btnOK.Enabled = True
    End If

    ' Invisible articles also get gray text on top of the read-only state set above; visible ones
    ' get black.
    If mStatoArticolo = Manager.ArticoliManager.Articolo.StatoArticolo.Invisibile Then
      edAnno.ForeColor = Color.Gray
      cmbBarcode.ForeColor = Color.Gray
      edCosto.ForeColor = Color.Gray
      edDescrizione.ForeColor = Color.Gray
      edPrezzo.ForeColor = Color.Gray
      cmbCollezione.ForeColor = Color.Gray
      cmbFamiglia.ForeColor = Color.Gray
      cmbFascia.ForeColor = Color.Gray
      cmbGruppo.ForeColor = Color.Gray
      cmbLinea.ForeColor = Color.Gray
      cmbMarchio.ForeColor = Color.Gray
      cmbOccasione.ForeColor = Color.Gray
      cmbReparto.ForeColor = Color.Gray
      cmbSesso.ForeColor = Color.Gray
      cmbStagione.ForeColor = Color.Gray
      cmbTema.ForeColor = Color.Gray
      cmbTipologia.ForeColor = Color.Gray
      cmbUscita.ForeColor = Color.Gray
    Else
      edAnno.ForeColor = Color.Black
      cmbBarcode.ForeColor = Color.Black
      edCosto.ForeColor = Color.Black
      edDescrizione.ForeColor = Color.Black
      edPrezzo.ForeColor = Color.Black
      cmbCollezione.ForeColor = Color.Black
      cmbFamiglia.ForeColor = Color.Black
      cmbFascia.ForeColor = Color.Black
      cmbGruppo.ForeColor = Color.Black
      cmbLinea.ForeColor = Color.Black
      cmbMarchio.ForeColor = Color.Black
      cmbOccasione.ForeColor = Color.Black
      cmbReparto.ForeColor = Color.Black
      cmbSesso.ForeColor = Color.Black
      cmbStagione.ForeColor = Color.Black
      cmbTema.ForeColor = Color.Black
      cmbTipologia.ForeColor = Color.Black
      cmbUscita.ForeColor = Color.Black
    End If

    ' This sets the price lock button last, from the lock state alone, so an invisible but
    ' unlocked article ends with the button enabled while OK stays disabled.
    If mLockArticolo = Manager.ArticoliManager.Articolo.StatoLockArticolo.Bloccato Then
      btnBloccaPrezzo.Enabled = False
    Else
      btnBloccaPrezzo.Enabled = True
    End If

  End Sub

  ''' <summary>
  ''' Toggles the price lock between Chiuso and Aperto; the change goes through
  ''' mArticolo.SetStatoPrezzoArticolo at once, not at Conferma, and Annulla does nothing to reverse
  ''' it.
  ''' </summary>
  Private Sub CambiaStatoPrezzo()

    ' An empty size or color means every size or every color; a value limits the change to this
    ' article's own size or color.
    Dim Taglia As String = ""
    Dim Colore As String = ""

    If mStatoPrezzo = Manager.ArticoliManager.Articolo.StatoPrezzoArticolo.Chiuso Then
      If frmMsgBox.MostraMessaggio("Vuoi sbloccare il prezzo per  TUTTE le TAGLIE?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
        Taglia = ""
      Else
        Taglia = mArticolo.Taglia
      End If
      If frmMsgBox.MostraMessaggio("Vuoi sbloccare il prezzo per  TUTTI i COLORI?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
        Colore = ""
      Else
        Colore = mArticolo.Colore
      End If

      ' Builds the scope wording for the confirmation: for example, answering yes to sizes and no
      ' to colors gives Taglia "" and Colore set, so the text reads "TUTTE le TAGLIE di"; when
      ' both are specific the text stays empty.
      Dim Testo As String = ""
      If Taglia = "" And Not Colore = "" Then
        Testo = "TUTTE le TAGLIE di "
      ElseIf Not Taglia = "" And Colore = "" Then
        Testo = "TUTTI i COLORI di "
      ElseIf Taglia = "" And Colore = "" Then
        Testo = "TUTTE le TAGLIE e TUTTI i COLORI di "
      End If

      ' Only a yes here applies the change; answering no leaves the state, button text and colors
      ' untouched, even after the scope questions.
      If frmMsgBox.MostraMessaggio("Vuoi veramente sbloccare il prezzo per " & Testo & "questo articolo?" + vbCr + _
                                   vbCr + "I prezzo e costi potranno essere modificati tramite l'importazione dei files Ordine e PackingList.", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) = True Then
        mArticolo.SetStatoPrezzoArticolo(Manager.ArticoliManager.Articolo.StatoPrezzoArticolo.Aperto, Taglia, Colore)
        mStatoPrezzo = Manager.ArticoliManager.Articolo.StatoPrezzoArticolo.Aperto
        btnBloccaPrezzo.Text = "Blocca Prezzo - F1"
        edCosto.BackColor = Color.White
        edPrezzo.BackColor = Color.White
      End If


    Else

      ' Same steps as the unlock branch, but it sets Chiuso and paints cost and price gray.
      If frmMsgBox.MostraMessaggio("Vuoi bloccare il prezzo per  TUTTE le TAGLIE?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
        Taglia = ""
      Else
        Taglia = mArticolo.Taglia
      End If
      If frmMsgBox.MostraMessaggio("Vuoi bloccare il prezzo per  TUTTI i COLORI?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
        Colore = ""
      Else
        Colore = mArticolo.Colore
      End If

      Dim Testo As String = ""
      If Taglia = "" And Not Colore = "" Then
        Testo = "TUTTE le TAGLIE di "
      ElseIf Not Taglia = "" And Colore = "" Then
        Testo = "TUTTI i COLORI di "
      ElseIf Taglia = "" And Colore = "" Then
        Testo = "TUTTE le TAGLIE e TUTTI i COLORI di "
      End If

      If frmMsgBox.MostraMessaggio("Vuoi veramente bloccare il prezzo per " & Testo & "questo articolo?" + vbCr + vbCr + _
                                   "I prezzo e costi NON potranno essere modificati tramite l'importazione dei files Ordine e PackingList.", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
        mArticolo.SetStatoPrezzoArticolo(Manager.ArticoliManager.Articolo.StatoPrezzoArticolo.Chiuso, Taglia, Colore)
        mStatoPrezzo = Manager.ArticoliManager.Articolo.StatoPrezzoArticolo.Chiuso
        btnBloccaPrezzo.Text = "Sblocca Prezzo - F1"
        edCosto.BackColor = Color.LightGray
        edPrezzo.BackColor = Color.LightGray
      End If


    End If

  End Sub

  ''' <summary>
  ''' Closes with Cancel; any price lock change already applied by CambiaStatoPrezzo remains.
  ''' </summary>
  Private Sub Annulla()
    DialogResult = Windows.Forms.DialogResult.Cancel
    Me.Close()
  End Sub

  ''' <summary>
  ''' Each check shows a message, focuses the offending control and leaves through Exit Try, so the
  ''' dialog stays open and only the Finally block runs; the first failing check wins.
  ''' </summary>
  Private Sub Conferma()

        Try


            ' An empty list with empty text is reported first; the length check below would reject
            ' it anyway, but with a different message.
            If cmbBarcode.Items.Count = 0 AndAlso cmbBarcode.Text.Trim = "" Then
                frmMsgBox.MostraMessaggio("BARCODE articolo NON IMPOSTATO.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                cmbBarcode.Focus()
                Exit Try
            End If

            ' The barcode must have exactly the configured length; for example, with length 13 a
            ' 12-digit or 14-digit code is rejected.
            If cmbBarcode.Text.Length < Manager.CFGManager.LunghezzaBarcode Or cmbBarcode.Text.Length > Manager.CFGManager.LunghezzaBarcode Then
                frmMsgBox.MostraMessaggio("Il codice BARCODE deve avere LUNGHEZZA PARI A " & Manager.CFGManager.LunghezzaBarcode.ToString & ".", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                cmbBarcode.Focus()
                Exit Try
            End If


            If Not IsNumeric(cmbBarcode.Text) Then
                frmMsgBox.MostraMessaggio("Il codice BARCODE deve essere NUMERICO.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                cmbBarcode.Focus()
                Exit Try
            End If

            ' Relies on the numeric and length checks above, so the first three characters exist
            ' and parse as an integer.
            If CInt(cmbBarcode.Text.Substring(0, 3)) < 800 Or CInt(cmbBarcode.Text.Substring(0, 3)) > 839 Then
                frmMsgBox.MostraMessaggio("Il codice BARCODE deve INIZIARE con 3 CIFRE tra 800 e 839.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                cmbBarcode.Focus()
                Exit Try
            End If

            If cmbFascia.SelectedValue Is Nothing Then
                frmMsgBox.MostraMessaggio("FASCIA ETA' Articolo NON IMPOSTATA.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                cmbFascia.Focus()
                Exit Try
            End If

            If edDescrizione.Text = "" Then
                frmMsgBox.MostraMessaggio("DESCRIZIONE Articolo NON IMPOSTATA.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                edDescrizione.Focus()
                Exit Try
            End If

            If chkContinuativo.Checked = False Then
                ' Year is required only for non-continuous articles; a non-numeric value makes
                ' CInt throw, which is caught by the generic handler below.
                If edAnno.Text = "" OrElse CInt(edAnno.Text) = 0 Then
                    frmMsgBox.MostraMessaggio("ANNO Articolo NON IMPOSTATO.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                    edAnno.Focus()
                    Exit Try
                End If
            End If

            ' Season is required only when the combo has entries and the article is not
            ' continuous.
            If Not chkContinuativo.Checked AndAlso cmbStagione.Items.Count > 0 AndAlso cmbStagione.SelectedValue Is Nothing Then
                frmMsgBox.MostraMessaggio("STAGIONE Articolo NON IMPOSTATA.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                cmbStagione.Focus()
                Exit Try
            End If

            If cmbSesso.SelectedValue Is Nothing Then
                frmMsgBox.MostraMessaggio("SESSO Articolo NON IMPOSTATO.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                cmbSesso.Focus()
                Exit Try
            End If

            If cmbGruppo.SelectedValue Is Nothing Then
                frmMsgBox.MostraMessaggio("GRUPPO Articolo NON IMPOSTATO.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                cmbGruppo.Focus()
                Exit Try
            End If

            If cmbFamiglia.SelectedValue Is Nothing Then
                frmMsgBox.MostraMessaggio("FAMIGLIA Articolo NON IMPOSTATA.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                cmbFamiglia.Focus()
                Exit Try
            End If
            If cmbReparto.SelectedValue Is Nothing Then
                frmMsgBox.MostraMessaggio("REPARTO Articolo NON IMPOSTATO.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                cmbReparto.Focus()
                Exit Try
            End If

            If cmbMarchio.SelectedValue Is Nothing Then
                frmMsgBox.MostraMessaggio("MARCHIO Articolo NON IMPOSTATO.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                cmbMarchio.Focus()
                Exit Try
            End If

            ' In SERVER mode a zero cost needs explicit confirmation; outside SERVER mode the cost
            ' field holds 0 and is not checked.
            If Manager.CFGManager.Modalita.ToUpper = "SERVER" AndAlso CDec(edCosto.Text) = 0 Then
                If Not frmMsgBox.MostraMessaggio("COSTO Articolo NON IMPOSTATO." & vbCrLf & vbCrLf & "Proseguire?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
                    edCosto.Focus()
                    Exit Try
                End If
            End If

            If CDec(edPrezzo.Text) = 0 Then
                If Not frmMsgBox.MostraMessaggio("PREZZO Articolo NON IMPOSTATO." & vbCrLf & vbCrLf & "Proseguire?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
                    edPrezzo.Focus()
                    Exit Try
                End If
            End If

            ' Cost equal to or above price also needs confirmation, again only in SERVER mode; for
            ' example, cost 50 and price 50 triggers the question.
            If Manager.CFGManager.Modalita.ToUpper = "SERVER" AndAlso CDec(edCosto.Text) >= CDec(edPrezzo.Text) Then
                If Not frmMsgBox.MostraMessaggio("Il Costo è uguale o superiore al suo Prezzo." & vbCrLf & vbCrLf & "Proseguire?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
                    edCosto.Focus()
                    Exit Try
                End If
            End If


            ' Rejects the barcode if it is not already one of this article's own and
            ' countArticoliperBarcode reports it in use for another article.
            If mArticolo.mioBarcode(cmbBarcode.Text) = False AndAlso Manager.ArticoliManager.BarcodeManager.Barcode.countArticoliperBarcode(cmbBarcode.Text, mArticolo.IdArticolo) > 0 Then
                frmMsgBox.MostraMessaggio("Il BARCODE inserito è GIA' ASSOCIATO ad un ALTRO ARTICOLO-TAGLIA-COLORE !!" & vbCrLf & "(Disabilitare l'articolo esistente per poter utilizzare lo stesso barcode.)", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                cmbBarcode.Focus()
                Exit Try
            End If

            Cursor.Current = Cursors.WaitCursor

            Dim Collezione As String = ""
            Dim Stagione As String = ""

            ' Keeps the first two characters of the year field, so "2024" becomes "20"; text
            ' shorter than two characters throws and ends in the generic error message.
            Dim Anno As String = edAnno.Text.Substring(0, 2)

            ' Continuous articles get "C" for collection and season and "CC" for year, replacing
            ' what the user entered.
            If chkContinuativo.Checked = True Then
                Collezione = "C"
                Stagione = "C"
                Anno = "CC"
            Else
                If cmbStagione.SelectedValue IsNot Nothing Then Stagione = cmbStagione.SelectedValue.ToString()
                ' Without a selected collection it is derived from the season: "P" or "E" gives
                ' "P" and "A" or "I" gives "I", while any other season leaves it empty.
                If cmbCollezione.SelectedValue Is Nothing OrElse cmbCollezione.SelectedValue.ToString.Length < 1 Then
                    If Stagione = "P" Or Stagione = "E" Then
                        Collezione = "P"
                    ElseIf Stagione = "A" Or Stagione = "I" Then
                        Collezione = "I"
                    End If
                Else
                    ' Otherwise only the first letter of the combo code is kept, so "AI" becomes
                    ' "A" and "PE" becomes "P".
                    Collezione = cmbCollezione.SelectedValue.ToString().Substring(0, 1)
                End If
            End If

            ' The new article is built from the visible controls plus the snapshot fields;
            ' optional combos pass an empty string when unset, and the continuous flag passed here
            ' is still the original one.
            Dim ArtMod As Manager.ArticoliManager.Articolo = _
                  New Manager.ArticoliManager.Articolo( _
                  New Manager.ArticoliManager.BarcodeManager.Barcode(cmbBarcode.Text), _
                  lblArticolo.Text, _
                  lblTaglia.Text, _
                  lblColore.Text, _
                  edDescrizione.Text, _
                  cmbGruppo.SelectedValue.ToString(), _
                  cmbFamiglia.SelectedValue.ToString(), _
                  cmbSesso.SelectedValue.ToString(), _
                  IIf(cmbLinea.SelectedValue Is Nothing, "", cmbLinea.SelectedValue), _
                  IIf(cmbTipologia.SelectedValue Is Nothing, "", cmbTipologia.SelectedValue), _
                  mContinuativo, _
                  cmbFascia.SelectedValue.ToString, _
                  IIf(cmbReparto.SelectedValue Is Nothing, "", cmbReparto.SelectedValue), _
                  IIf(cmbTema.SelectedValue Is Nothing, "", cmbTema.SelectedValue), _
                  IIf(cmbOccasione.SelectedValue Is Nothing, "", cmbOccasione.SelectedValue), _
                  CDec(IIf(Manager.CFGManager.Modalita.ToUpper() = "SERVER", edCosto.Value, mArticolo.Costo)), _
                  CDec(edPrezzo.Value), _
                  mStatoArticolo, _
                  mTipoArticolo, _
                  Anno, _
                  mAzione, _
                  Collezione, _
                  cmbMarchio.SelectedValue.ToString(), _
                  mNumStagione, mPrezzo1, mPrezzo2, mPrezzo3, mPrezzo4, mPrezzo5, _
                  Stagione, _
                  IIf(cmbUscita.SelectedValue Is Nothing, "", cmbUscita.SelectedValue), _
                  Now, _
                  Manager.ArticoliManager.Articolo.TipoModifica.Anagrafica, _
                  True, mStampaInStagione)


            ' Stays False unless price or cost changed and the user agrees to extend the change to
            ' every age band of the article code.
            Dim ModificaGlobale As Boolean
            If CDec(edPrezzo.Value) <> mArticolo.Prezzo Or ArtMod.Costo <> mArticolo.Costo Then
                If frmMsgBox.MostraMessaggio("Vuoi applicare le modifiche dei prezzi a tutte le fascie età dell'articolo " & lblArticolo.Text & " ?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
                    ModificaGlobale = True
                Else
                    ModificaGlobale = False
                End If
            End If

            frmMsgBox.Close()
            frmMsgBox.Dispose()


            Cursor.Current = Cursors.WaitCursor

            ' The write happens before the continuous flag, lock and state updates below, so an
            ' exception in those later steps leaves the saved data in place while the dialog stays
            ' open.
            ArtMod.aggiornaDB(ModificaGlobale, True, False)

            'eventuale modifica continuativo   
            If CambioContinuativo = True Then
                Dim Taglia As String = ""
                Dim Colore As String = ""
                Dim Tstr As String = "Vuoi rendere continuativo "
                If chkContinuativo.Checked = False Then Tstr = "Vuoi rendere NON continuativo "
                ' Asks only when the box now differs from the original flag; toggling on then off
                ' again leaves nothing to do.
                If (chkContinuativo.Checked = False And mArticolo.Continuativo = "Y") Or (chkContinuativo.Checked = True And Not mArticolo.Continuativo = "Y") Then

                    If frmMsgBox.MostraMessaggio(Tstr & " TUTTE le TAGLIE?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
                        Taglia = ""
                    Else
                        Taglia = ArtMod.Taglia
                    End If
                    If frmMsgBox.MostraMessaggio(Tstr & "TUTTI i COLORI?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
                        Colore = ""
                    Else
                        Colore = ArtMod.Colore
                    End If
                    frmMsgBox.Close()
                    frmMsgBox.Dispose()

                    ' Continuous is stored as "Y" and non-continuous as a single space; Anno and
                    ' Stagione already hold "CC" and "C" when the article becomes continuous.
                    mContinuativo = IIf(chkContinuativo.Checked = True, "Y", " ")
                    ArtMod.SetContinuativo(mContinuativo, Anno, Stagione, Taglia, Colore)
                End If
            End If

            ' An invisible article is always saved as locked with its price closed for its own
            ' size and color, whatever the dialog held.
            If mStatoArticolo = Manager.ArticoliManager.Articolo.StatoArticolo.Invisibile Then
                mLockArticolo = Manager.ArticoliManager.Articolo.StatoLockArticolo.Bloccato
                mStatoPrezzo = Manager.ArticoliManager.Articolo.StatoPrezzoArticolo.Chiuso
                ArtMod.SetStatoPrezzoArticolo(mStatoPrezzo, ArtMod.Taglia, ArtMod.Colore)
            End If

            ' Writes back the lock and visibility states, which the dialog never changes except
            ' for the invisible case above.
            ArtMod.SetLockArticolo(mLockArticolo)
            ArtMod.SetStatoArticolo(mStatoArticolo)

            Manager.PLManager.CalcolaCMP(False, ArtMod.IdArticolo)

            ' Replaces the held article so ArticoloModificato returns the saved version.
            mArticolo = ArtMod

            ArtMod = Nothing

            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Manager.ArticoliManager.ArticoloException
            frmMsgBox.MostraMessaggio("Errore nell'aggiornamento dell'articolo richiesto: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore nell'aggiornamento dell'articolo richiesto.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        Finally
            ' Restores the cursor after every path, including the early exits of the validation
            ' checks.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

  Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
    Annulla()
  End Sub

  Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
    Conferma()
  End Sub

  ''' <summary>
  ''' Stores the article before Load runs, since Load reads it to fill every control.
  ''' </summary>
  Public Sub New(ByVal ArticoloSelezionato As Manager.ArticoliManager.Articolo)

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    mArticolo = ArticoloSelezionato

    DVMng = New fendalia.common.DesvarManager

    ' Add any initialization after the InitializeComponent() call.

  End Sub

  ''' <summary>
  ''' Fills a combo with the entries read for Codice, shows each entry's Descrizione and uses its
  ''' Codice as value; an empty TipoSelezionato or one with no match leaves nothing selected.
  ''' </summary>
  Private Sub CaricaDesVar(ByVal Codice As String, ByVal combo As Janus.Windows.EditControls.UIComboBox, Optional ByVal TipoSelezionato As String = "")
    Dim lista As List(Of fendalia.common.DesvarManager.DesVar)
    Dim itemSelected As fendalia.common.DesvarManager.DesVar = Nothing

    lista = DVMng.leggi(Codice, "")

    combo.Items.Clear()
    combo.DisplayMember = "Descrizione"
    combo.ValueMember = "Codice"

    For Each Tipo As fendalia.common.DesvarManager.DesVar In lista
      combo.Items.Add(Tipo)
      If TipoSelezionato <> "" Then
        If TipoSelezionato = Tipo.Codice Then itemSelected = Tipo
      End If
    Next

    ' Selection goes by value, so the combo picks the entry whose Codice matches, and with
    ' duplicate codes the last match found in the loop is the one used.
    If Not itemSelected Is Nothing Then combo.SelectedValue = itemSelected.Codice

    itemSelected = Nothing
    lista = Nothing

  End Sub

  Private Sub btnBloccaPrezzo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBloccaPrezzo.Click
    CambiaStatoPrezzo()
  End Sub

  Private Sub edCosto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edCosto.KeyDown
    ' The period key never reaches the field, so only the comma can serve as the decimal
    ' separator.
    If e.KeyCode = Keys.OemPeriod Then
      e.SuppressKeyPress = True
    End If
  End Sub

  Private Sub edCosto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles edCosto.LostFocus
    Dim prezzo As Decimal
    ' Text that does not parse as a decimal in the current culture is reset to "0,00" when the
    ' field loses focus, so Conferma's CDec normally finds a number.
    If Not Decimal.TryParse(edCosto.Text, prezzo) Then
      edCosto.Text = "0,00"
    End If
  End Sub

  Private Sub edPrezzo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edPrezzo.KeyDown
    ' Same rule as for cost: the period key is blocked.
    If e.KeyCode = Keys.OemPeriod Then
      e.SuppressKeyPress = True
    End If
  End Sub

  Private Sub edPrezzo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles edPrezzo.LostFocus
    Dim prezzo As Decimal
    ' Same reset as for cost: unparsable text becomes "0,00" on leaving the field.
    If Not Decimal.TryParse(edPrezzo.Text, prezzo) Then
      edPrezzo.Text = "0,00"
    End If
  End Sub

  Private Sub frmAnagraficaArticolo_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
    ' Puts the cursor in the cost field with its text selected, so typing replaces the value.
    edCosto.Focus()
    edCosto.SelectAll()
  End Sub

  Private Sub chkStampaInStagione_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStampaInStagione.CheckedChanged
    ' Checked maps to 1 and unchecked to -1; this is the value Conferma passes to the new article.
    If Me.chkStampaInStagione.Checked = True Then
      Me.mStampaInStagione = 1
    Else
      Me.mStampaInStagione = -1
    End If
  End Sub

  Private Sub cmbBarcode_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbBarcode.LostFocus
    ' Clearing the barcode text while barcodes exist restores the first one rather than leaving
    ' the field empty.
    If cmbBarcode.Items.Count > 0 AndAlso cmbBarcode.Text.Trim = "" Then
      cmbBarcode.SelectedIndex = 0
    End If
  End Sub

  Private Sub chkContinuativo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkContinuativo.Click
    ' Uses Click, not CheckedChanged, so the Checked assignment in Load does not raise this flag.
    CambioContinuativo = True
  End Sub
End Class
