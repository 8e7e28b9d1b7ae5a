' Builds a new article from the form's inputs, optionally pre-filled from an existing article
' whose id is passed to the constructor. The constructor loads that source article into mArticolo,
' and Load then calls CaricaDatiArticolo, which fills every lookup combo through CaricaDesVar and
' copies the source's lock, price, state, type, continuative and print values into fields.
' Conferma validates the inputs in a fixed order, builds the Articolo, rejects duplicates, writes
' it and applies the post-save setters and CMP calculation. On success it replaces mArticolo with
' the new article, exposes it through ArticoloModificato and closes with OK. F10/F4 and the two
' buttons route to Conferma and Annulla.
Imports DorvoRio.Manager.ArticoliManager

Public Class frmNuovoArticolo

    ''' <summary>
    ''' Created in the constructor, before Load runs, because CaricaDesVar reads every combo's list
    ''' from it.
    ''' </summary>
    Private DVMng As fendalia.common.DesvarManager
    ''' <summary>
    ''' Holds the template article (or Nothing) until Conferma succeeds, when it is replaced by the
    ''' newly created article; after a cancel it still holds the template.
    ''' </summary>
    Private mArticolo As DorvoRio.Manager.ArticoliManager.Articolo = Nothing
    ''' <summary>
    ''' These defaults describe a brand-new article; CaricaDatiArticolo overwrites them from the
    ''' template when one exists, and Conferma applies them to the new article after saving.
    ''' </summary>
    Private mLockArticolo As Articolo.StatoLockArticolo = Articolo.StatoLockArticolo.Editabile
    Private mStatoPrezzo As Articolo.StatoPrezzoArticolo = Articolo.StatoPrezzoArticolo.Aperto
    Private mStatoArticolo As Articolo.StatoArticolo = Articolo.StatoArticolo.Visibile
    Private mTipoArticolo As Articolo.TipoArticolo = Articolo.TipoArticolo.Intero
    ''' <summary>
    ''' Passed as-is to the Articolo constructor, then reset from the checkbox to "Y" or a single
    ''' space before SetContinuativo is called.
    ''' </summary>
    Private mContinuativo As String = ""
    ''' <summary>
    ''' 0 for a new article until the checkbox is toggled, then 1 (checked) or -1 (unchecked); a
    ''' template's value is copied unchanged.
    ''' </summary>
    Private mStampaInStagione As Integer
    ''' <summary>
    ''' Meaningful to the caller only after DialogResult OK; otherwise it returns the template
    ''' article or Nothing.
    ''' </summary>
    Public ReadOnly Property ArticoloModificato() As Articolo
        Get
            Return mArticolo
        End Get
    End Property


    ''' <summary>
    ''' F10 confirms and F4 cancels, mirroring the OK and Annulla buttons.
    ''' </summary>
    Private Sub frmAnagraficaArticolo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F10
                Conferma()
            Case Keys.F4
                Annulla()
        End Select
    End Sub

    ''' <summary>
    ''' The combos must be filled here, after the constructor has set mArticolo and DVMng, so that
    ''' the template's values can be selected.
    ''' </summary>
    Private Sub frmAnagraficaArticolo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        Me.CaricaDatiArticolo()

    End Sub

    ''' <summary>
    ''' DialogResult is set before closing so a ShowDialog caller sees Cancel.
    ''' </summary>
    Private Sub Annulla()
        DialogResult = Windows.Forms.DialogResult.Cancel

        Me.Close()
    End Sub

    ''' <summary>
    ''' Each failing check shows a message, focuses the offending control and returns with the form
    ''' still open, so only the first problem in this order is reported per attempt.
    ''' </summary>
    Private Sub Conferma()

        Dim provaScadenza As Boolean
        Dim AnnoOLD As String

        Try
            If edArticolo.Text.Trim = "" Then
                frmMsgBox.MostraMessaggio("CODICE articolo NON IMPOSTATO.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                edArticolo.Focus()
                Return
            Else
                ' The untrimmed text is measured, so leading or trailing spaces count toward the
                ' required 9 characters.
                If edArticolo.Text.Length <> 9 Then
                    frmMsgBox.MostraMessaggio("CODICE articolo NON CORRETTO: la lunghezza deve essere di 9 caratteri.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                    edArticolo.Focus()
                    Return
                End If
            End If

            If cmbTaglia.SelectedItem Is Nothing Then
                frmMsgBox.MostraMessaggio("TAGLIA articolo NON IMPOSTATA.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                cmbTaglia.Focus()
                Return
            End If

            If cmbColore.SelectedItem Is Nothing Then
                frmMsgBox.MostraMessaggio("COLORE articolo NON IMPOSTATO.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                cmbColore.Focus()
                Return
            End If

            If edBarcode.Text.Trim = "" Then
                frmMsgBox.MostraMessaggio("BARCODE articolo NON IMPOSTATO.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                edBarcode.Focus()
                Return
            Else
                ' Shorter codes are rejected; longer ones cannot be typed because the constructor
                ' sets MaxLength to this same value, so the barcode ends up exactly this long.
                If edBarcode.Text.Length < DorvoRio.Manager.CFGManager.LunghezzaBarcode Then
                    frmMsgBox.MostraMessaggio("Il codice BARCODE deve avere LUNGHEZZA PARI A " + DorvoRio.Manager.CFGManager.LunghezzaBarcode.ToString + ".", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                    edBarcode.Focus()
                    Return

                End If

                ' The first three characters are read as a number, e.g. "805..." gives 805 and
                ' passes, while "840..." fails; non-digit characters make CInt throw, which lands
                ' in the generic error handler.
                If CInt(edBarcode.Text.Substring(0, 3)) < 800 Or CInt(edBarcode.Text.Substring(0, 3)) > 839 Then
                    frmMsgBox.MostraMessaggio("Il codice BARCODE deve INIZIARE con 3 CIFRE tra 800 e 839.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                    edBarcode.Focus()
                    Return
                End If
            End If

            If cmbFascia.SelectedItem Is Nothing Then
                frmMsgBox.MostraMessaggio("FASCIA ETA' Articolo NON IMPOSTATA.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                cmbFascia.Focus()
                Return
            End If

            If edDescrizione.Text = "" Then
                frmMsgBox.MostraMessaggio("DESCRIZIONE Articolo NON IMPOSTATA.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                edDescrizione.Focus()
                Return
            End If

            ' Empty or zero years are rejected; a non-numeric year makes CInt throw into the
            ' generic handler.
            If edAnno.Text = "" OrElse CInt(edAnno.Text) = 0 Then
                frmMsgBox.MostraMessaggio("ANNO Articolo NON IMPOSTATO.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                edAnno.Focus()
                Return
            End If

            If cmbStagione.SelectedItem Is Nothing Then
                frmMsgBox.MostraMessaggio("STAGIONE Articolo NON IMPOSTATA.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                cmbStagione.Focus()
                Return
            End If

            If cmbSesso.SelectedItem Is Nothing Then
                frmMsgBox.MostraMessaggio("SESSO Articolo NON IMPOSTATO.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                cmbSesso.Focus()
                Return
            End If

            If cmbGruppo.SelectedItem Is Nothing Then
                frmMsgBox.MostraMessaggio("GRUPPO Articolo NON IMPOSTATO.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                cmbGruppo.Focus()
                Return
            End If

            If cmbFamiglia.SelectedItem Is Nothing Then
                frmMsgBox.MostraMessaggio("FAMIGLIA Articolo NON IMPOSTATA.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                cmbFamiglia.Focus()
                Return
            End If

            If cmbReparto.SelectedItem Is Nothing Then
                frmMsgBox.MostraMessaggio("REPARTO Articolo NON IMPOSTATO.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                cmbReparto.Focus()
                Return
            End If
            If cmbMarchio.SelectedItem Is Nothing Then
                frmMsgBox.MostraMessaggio("MARCHIO Articolo NON IMPOSTATO.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                cmbMarchio.Focus()
                Return
            End If
            ' Only in SERVER mode, where the cost box is enabled: a zero cost asks for
            ' confirmation with No as default, and answering No returns to the cost field.
            If Manager.CFGManager.Modalita.ToUpper = "SERVER" AndAlso CDec(edCosto.Text) = 0 AndAlso Not frmMsgBox.MostraMessaggio("COSTO Articolo NON IMPOSTATO." + vbCrLf + vbCrLf + "Proseguire?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
                edCosto.Focus()
                Return
            End If
            ' Checked in every mode: a zero price can still be accepted if the user answers Yes.
            If CDec(edPrezzo.Text) = 0 AndAlso Not frmMsgBox.MostraMessaggio("PREZZO Articolo NON IMPOSTATO." + vbCrLf + vbCrLf + "Proseguire?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
                edPrezzo.Focus()
                Return
            End If
            ' SERVER mode only: e.g. cost 20,00 and price 20,00 trigger the question, since
            ' equality counts.
            If Manager.CFGManager.Modalita.ToUpper = "SERVER" AndAlso CDec(edCosto.Text) >= CDec(edPrezzo.Text) AndAlso Not frmMsgBox.MostraMessaggio("Il Costo dell'Articolo è uguale o superiore al suo Prezzo." + vbCrLf + vbCrLf + "Proseguire?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
                edCosto.Focus()
                Return
            End If
            ' Any existing article already using this barcode blocks the save outright, with no
            ' option to proceed.
            If Manager.ArticoliManager.BarcodeManager.Barcode.countArticoliperBarcode(edBarcode.Text, "") > 0 Then
                frmMsgBox.MostraMessaggio("Il BARCODE inserito è GIA' ASSOCIATO ad un ALTRO ARTICOLO-TAGLIA-COLORE !!" + vbCrLf + "(Disabilitare l'articolo esistente per poter utilizzare lo stesso barcode.)", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                edBarcode.Focus()
                Return
            End If


            Windows.Forms.Cursor.Current = Cursors.WaitCursor


            Dim Stagcomm As String = ""
            Dim stagio As String = ""
            ' The article stores only the first two characters of the year text.
            AnnoOLD = edAnno.Text.Substring(0, 2)

            ' A continuative article replaces season, commercial season and year with "C", "C" and
            ' "CC".
            If chkContinuativo.Checked Then
                Stagcomm = "C"
                stagio = "C"
                AnnoOLD = "CC"
            Else
                stagio = cmbStagione.SelectedValue.ToString
                If cmbCollezione.SelectedValue Is Nothing OrElse cmbCollezione.SelectedValue.ToString.Length < 1 Then
                    If stagio = "P" Or stagio = "E" Then
                        Stagcomm = "P"
                    ElseIf stagio = "A" Or stagio = "I" Then
                        Stagcomm = "I"
                    End If
                Else
                    Stagcomm = cmbCollezione.SelectedValue.ToString.Substring(0, 1)
                End If
            End If


            ' Optional combos with no selection are passed as empty strings; cost and price come
            ' from the controls' Value rather than the Text checked above.
            Dim oArticolo As New Articolo(
                  New Manager.ArticoliManager.BarcodeManager.Barcode(edBarcode.Text),
                  edArticolo.Text,
                  cmbTaglia.SelectedValue.ToString,
                  cmbColore.SelectedValue.ToString,
                  edDescrizione.Text,
                  cmbGruppo.SelectedValue.ToString,
                  cmbFamiglia.SelectedValue.ToString,
                  cmbSesso.SelectedValue.ToString,
                  CStr(IIf(cmbLinea.SelectedValue Is Nothing, "", cmbLinea.SelectedValue)),
                  CStr(IIf(cmbTipologia.SelectedValue Is Nothing, "", cmbTipologia.SelectedValue)),
                  mContinuativo,
                  cmbFascia.SelectedValue.ToString,
                  CStr(IIf(cmbReparto.SelectedValue Is Nothing, "", cmbReparto.SelectedValue)),
                  CStr(IIf(cmbTema.SelectedValue Is Nothing, "", cmbTema.SelectedValue)),
                  CStr(IIf(cmbOccasione.SelectedValue Is Nothing, "", cmbOccasione.SelectedValue)),
                  CDec(edCosto.Value), CDec(edPrezzo.Value),
                  mStatoArticolo, mTipoArticolo,
                  AnnoOLD, "", Stagcomm, cmbMarchio.SelectedValue.ToString, "", 0D, 0D, 0D, 0D, 0D, stagio,
                  CStr(IIf(cmbUscita.SelectedValue Is Nothing, "", cmbUscita.SelectedValue)),
                  Now, Articolo.TipoModifica.Anagrafica, True, mStampaInStagione)


            ' Code-Size-Colour must be unique; jumping to EndSub skips every write and leaves the
            ' form open.
            If oArticolo.Esiste() Then
                frmMsgBox.MostraMessaggio("L'articolo è già presente in anagrafica." & vbCr & "Impossibile salvare articoli con lo stesso Codice-Taglia-Colore", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                GoTo EndSub
            End If

            ' The answer is forwarded as the first argument of scriviDB.
            If frmMsgBox.MostraMessaggio("Vuoi applicare le modifiche dei prezzi a tutte le fascie età dell'articolo " & edArticolo.Text & " ?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
                provaScadenza = True
            Else
                provaScadenza = False
            End If
            frmMsgBox.Close()
            frmMsgBox.Dispose()

            Windows.Forms.Cursor.Current = Cursors.WaitCursor


            ' The article is written before the continuative, lock, state and price setters below,
            ' which act on the already stored article.
            oArticolo.scriviDB(provaScadenza, True, False)
            Dim tglCreare As String = ""
            Dim clrCreare As String = ""
            ' Only the wording depends on the checkbox; the flag actually applied is set from the
            ' same checkbox further down.
            Dim msgContinuativo As String = "Vuoi rendere continuativo "
            If Not chkContinuativo.Checked Then
                msgContinuativo = "Vuoi rendere NON continuativo "
            End If
            ' Yes leaves the size filter empty so all sizes are included; No limits the change to
            ' this article's size. The colour question below works the same way.
            If frmMsgBox.MostraMessaggio(msgContinuativo + " TUTTE le TAGLIE?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
                tglCreare = "" 'IN QUESTO CASO LASCIO TUTTE LE TG DA ASSOCIARE
            Else
                tglCreare = oArticolo.Taglia
            End If
            If frmMsgBox.MostraMessaggio(msgContinuativo + "TUTTI i COLORI?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) Then
                clrCreare = "" 'IN QUESTO CASO LASCIO TUTTE LE CLR DA ASSOCIARE
            Else
                clrCreare = oArticolo.Colore
            End If
            frmMsgBox.Close()
            frmMsgBox.Dispose()
            ' Checked maps to "Y", unchecked to a single space.
            mContinuativo = CStr(IIf(chkContinuativo.Checked, "Y", " "))
            ' These run after scriviDB, with the CMP recalculation last so it sees the finished
            ' article's id.
            oArticolo.SetContinuativo(mContinuativo, AnnoOLD, stagio, tglCreare, clrCreare)
            oArticolo.SetLockArticolo(mLockArticolo)
            oArticolo.SetStatoArticolo(mStatoArticolo)
            oArticolo.SetStatoPrezzoArticolo(mStatoPrezzo, "", "")
            Manager.PLManager.CalcolaCMP(False, oArticolo.IdArticolo)

            ' Stored before closing so ArticoloModificato returns the new article to the caller.
            mArticolo = oArticolo

            oArticolo = Nothing

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

EndSub:

        Catch ex As ArticoloException
            frmMsgBox.MostraMessaggio("Errore nella creazione di un nuovo articolo." + ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore nella creazione di un nuovo articolo.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try

    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Annulla()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Conferma()
    End Sub

    ''' <summary>
    ''' A non-blank id loads that article as a template for the new one; Nothing or a blank id
    ''' starts empty.
    ''' </summary>
    Public Sub New(IDArticoloSelezionato As String)

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        DVMng = New fendalia.common.DesvarManager

        If IDArticoloSelezionato IsNot Nothing AndAlso IDArticoloSelezionato.Trim <> "" Then
            mArticolo = New Articolo(IDArticoloSelezionato)
        Else
            mArticolo = Nothing
        End If

        ' Matches the minimum length enforced in Conferma, so the barcode must be exactly this
        ' long.
        edBarcode.MaxLength = DorvoRio.Manager.CFGManager.LunghezzaBarcode

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent.
        If DorvoRio.Manager.CFGManager.Modalita.ToUpper <> "SERVER" Then
            Me.edCosto.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' Fills the inputs from the template or with blanks; size and colour are always loaded without
    ''' a selection, so each new article needs its own size and colour to pass the uniqueness check.
    ''' </summary>
    Private Sub CaricaDatiArticolo()
        Dim x As String
        If mArticolo IsNot Nothing Then
            edArticolo.Text = mArticolo.Articolo
            edDescrizione.Text = mArticolo.Descrizione


            CaricaDesVar("TAGLIA", cmbTaglia, "")
            CaricaDesVar("COLORE", cmbColore, "")
            CaricaDesVar("MAR", cmbMarchio, mArticolo.Marchio)
            CaricaDesVar("LIN", cmbLinea, mArticolo.Linea)
            CaricaDesVar("REP", Me.cmbReparto, mArticolo.Reparto)
            CaricaDesVar("SES", Me.cmbSesso, mArticolo.Sesso)
            CaricaDesVar("TIP", Me.cmbTipologia, mArticolo.Tipologia)
            CaricaDesVar("OCC", Me.cmbOccasione, mArticolo.Occasione)
            CaricaDesVar("GRP", Me.cmbGruppo, mArticolo.Gruppo)
            CaricaDesVar("FAM", Me.cmbFamiglia, mArticolo.Famiglia)
            CaricaDesVar("FAS", Me.cmbFascia, mArticolo.Fascia)
            CaricaDesVar("RAV", Me.cmbUscita, mArticolo.Uscita)
            CaricaDesVar("TEM", Me.cmbTema, mArticolo.Tema)
            CaricaDesVar("STAGIONEMETEO", Me.cmbStagione, mArticolo.Stagione)
            x = mArticolo.Collezione
            If x = "A" Or x = "I" Then
                x = "AI"
            ElseIf x = "P" Or x = "E" Then
                x = "PE"
            End If
            CaricaDesVar("STAGIONECOMM", Me.cmbCollezione, x)
            edAnno.Text = mArticolo.Anno

            ' The new article inherits the template's lock, price state, visibility, type,
            ' continuative flag and print setting, applied later in Conferma.
            mLockArticolo = mArticolo.LockArticolo
            mStatoPrezzo = mArticolo.StatoPrezzo
            mStatoArticolo = mArticolo.Stato
            mTipoArticolo = mArticolo.Tipo
            mContinuativo = mArticolo.Continuativo
            mStampaInStagione = mArticolo.StampaInStagione
        Else
            edArticolo.Text = ""
            edDescrizione.Text = ""

            CaricaDesVar("TAGLIA", cmbTaglia, "")
            CaricaDesVar("COLORE", cmbColore, "")
            CaricaDesVar("MAR", cmbMarchio, "")
            CaricaDesVar("LIN", cmbLinea, "")
            CaricaDesVar("REP", Me.cmbReparto, "")
            CaricaDesVar("SES", Me.cmbSesso, "")
            CaricaDesVar("TIP", Me.cmbTipologia, "")
            CaricaDesVar("OCC", Me.cmbOccasione, "")
            CaricaDesVar("GRP", Me.cmbGruppo, "")
            CaricaDesVar("FAM", Me.cmbFamiglia, "")
            CaricaDesVar("FAS", Me.cmbFascia, "")
            CaricaDesVar("RAV", Me.cmbUscita, "")
            CaricaDesVar("TEM", Me.cmbTema, "")
            CaricaDesVar("STAGIONEMETEO", Me.cmbStagione, "")
            CaricaDesVar("STAGIONECOMM", Me.cmbCollezione, "")

            ' A new article starts with the current year as its year text, in the two digits the box and the article take.
            edAnno.Text = Now.ToString("yy")

            mLockArticolo = Articolo.StatoLockArticolo.Editabile
            mStatoPrezzo = Articolo.StatoPrezzoArticolo.Aperto
            mStatoArticolo = Articolo.StatoArticolo.Visibile
            mTipoArticolo = Articolo.TipoArticolo.Intero
            mContinuativo = ""
            mStampaInStagione = 0

        End If

    End Sub

    ''' <summary>
    ''' Reads the lookup list for Codice, binds it with Descrizione shown and Codice as the value,
    ''' then selects TipoSelezionato by code; only the colour list is re-sorted by description.
    ''' </summary>
    Private Sub CaricaDesVar(ByVal Codice As String, ByVal combo As Janus.Windows.EditControls.UIComboBox, Optional ByVal TipoSelezionato As String = "")
        Dim myList As List(Of fendalia.common.DesvarManager.DesVar)
        Dim myDV As fendalia.common.DesvarManager.DesVar = Nothing
        myList = DVMng.leggi(Codice, "")
        If combo Is cmbColore Then
            myList.Sort(AddressOf CompareDesvar)
        End If
        combo.Items.Clear()
        combo.DisplayMember = "Descrizione"
        combo.ValueMember = "Codice"
        combo.DataSource = myList

        ' A DesVar is built from the requested code so its Codice can be assigned as the selected
        ' value.
        myDV = New fendalia.common.DesvarManager.DesVar(Codice, TipoSelezionato, TipoSelezionato)
        If myDV IsNot Nothing Then
            combo.SelectedValue = myDV.Codice
        End If

        myDV = Nothing
        myList = Nothing
    End Sub

    ''' <summary>
    ''' Comparison for List.Sort: entries with no description sort first, two missing descriptions
    ''' are equal, and the rest follow String.CompareTo on the descriptions.
    ''' </summary>
    Private Shared Function CompareDesvar(x As fendalia.common.DesvarManager.DesVar, y As fendalia.common.DesvarManager.DesVar) As Integer
        If (x.Descrizione Is Nothing) Then
            If (y.Descrizione Is Nothing) Then
                Return 0
            Else
                Return -1
            End If
        Else

            If (y.Descrizione Is Nothing) Then
                Return 1
            Else
                Return x.Descrizione.CompareTo(y.Descrizione)
            End If
        End If
    End Function

    ''' <summary>
    ''' The period key is swallowed so it cannot be typed in the cost field; the LostFocus handler
    ''' uses a comma as the decimal separator.
    ''' </summary>
    Private Sub edCosto_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edCosto.KeyDown
        Select Case e.KeyCode
            Case Keys.OemPeriod
                e.SuppressKeyPress = True
        End Select
    End Sub

    ''' <summary>
    ''' Text that does not parse as a decimal is reset to "0,00" when focus leaves, so the CDec
    ''' conversions in Conferma receive a number.
    ''' </summary>
    Private Sub edCosto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles edCosto.LostFocus
        Dim val As Decimal
        If Not Decimal.TryParse(edCosto.Text, val) Then
            edCosto.Text = "0,00"
        End If

    End Sub

    ''' <summary>
    ''' Same period suppression as the cost field.
    ''' </summary>
    Private Sub edPrezzo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edPrezzo.KeyDown
        Select Case e.KeyCode
            Case Keys.OemPeriod
                e.SuppressKeyPress = True
        End Select

    End Sub

    ''' <summary>
    ''' Same fallback to "0,00" as the cost field.
    ''' </summary>
    Private Sub edPrezzo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles edPrezzo.LostFocus
        Dim val As Decimal
        If Not Decimal.TryParse(edPrezzo.Text, val) Then
            edPrezzo.Text = "0,00"
        End If
    End Sub

    ''' <summary>
    ''' After the form is shown, focus goes to the article code with its text selected, ready for
    ''' overtyping.
    ''' </summary>
    Private Sub frmAnagraficaArticolo_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        edArticolo.Focus()
        edArticolo.SelectAll()
    End Sub

    ''' <summary>
    ''' Unchecking stores -1 rather than 0, so an explicit "no" can be told apart from the untouched
    ''' default 0.
    ''' </summary>
    Private Sub chkStampaInStagione_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkStampaInStagione.CheckedChanged
        If chkStampaInStagione.Checked Then
            mStampaInStagione = 1
        Else
            mStampaInStagione = -1
        End If
    End Sub

End Class
