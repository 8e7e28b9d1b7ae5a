''' <summary>
''' Dialog that sets an existing article's values beside incoming ones, highlights in red each field
''' that differs, and lets the user decide how the existing article is updated. The caller passes
''' both articles to the constructor. Load fills the fields, flags a barcode clash and enables the
''' optional buttons. Each button (or its function key) calls one or more setters on the existing
''' article, records a choice code and whether Shift was held, and closes with OK. The caller then
''' reads TipoModifica and RicordaScelta.
''' </summary>
Public Class frmConfermaArticoloModificato
    Dim mArtEsistente As Manager.ArticoliManager.Articolo = Nothing
    Dim mArtNuovo As Manager.ArticoliManager.Articolo = Nothing
    ''' <summary>
    ''' Set in Load when the new barcode already belongs to another article; every handler except
    ''' Accept turns it into the choice code 2 instead of 1.
    ''' </summary>
    Dim ArticoloNuovoNonOK As Boolean = False


    ''' <summary>
    ''' Stays -1 if the form closes without any button handler finishing, for example when a setter
    ''' throws or the window is closed directly. Otherwise it is 0 for Accept, or 1 or 2 from the
    ''' other buttons.
    ''' </summary>
    Dim mTipoModifica As Integer = -1
    Dim mRicordaScelta As Boolean = False

    Public Event RichiestaAnnullamento()


    Public ReadOnly Property TipoModifica() As Integer
        Get
            Return mTipoModifica
        End Get
    End Property

    Public ReadOnly Property RicordaScelta() As Boolean
        Get
            Return mRicordaScelta
        End Get
    End Property

    Private Sub frmConfermaArticoloModificato_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Provisional only: each button handler overwrites it with checkShift, so the value the
        ' caller sees is the Shift state at the moment the handler runs.
        mRicordaScelta = e.Shift
        Select Case e.KeyCode
            Case Keys.F1
                btnIgnora_Click(Me, New EventArgs)
            Case Keys.F2
                btnBloccaArticolo_Click(Me, New EventArgs)
            Case Keys.F3
                ' F3 to F5 check Enabled and Visible because Load enables those buttons only when
                ' the matching fields differ and may hide two of them. Without the check, a
                ' function key could apply a lock the user was never offered.
                If btnBloccaPrezzo.Enabled AndAlso btnBloccaPrezzo.Visible Then btnBloccaPrezzo_Click(Me, New EventArgs)
            Case Keys.F4
                If btnBloccaContinuativo.Enabled AndAlso btnBloccaContinuativo.Visible Then btnBloccaContinuativo_Click(Me, New EventArgs)
            Case Keys.F5
                If btnContinuativo.Enabled AndAlso btnContinuativo.Visible Then btnContinuativo_Click(Me, New EventArgs)
            Case Keys.F6
                btnAccetta_Click(Me, New EventArgs)

            Case Keys.F11
                btnAnnullaImport_Click(Me, New EventArgs)
        End Select
    End Sub

    Private Sub frmConfermaArticoloModificato_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        My.Forms.frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        ' Hides the size and colour fields when that option is off in the configuration. The
        ' layout is left unchanged.
        If DorvoRio.Manager.CFGManager.DisabilitaTagliaColore Then
            lblColore.Visible = False
            edColore.Visible = False
            lblTaglia.Visible = False
            edTaglia.Visible = False
        End If

        If DorvoRio.Manager.CFGManager.DisabilitaStagione Then
            lblCC.Visible = False
            lblCCNuovo.Visible = False
            edCC.Visible = False
            edCCNuovo.Visible = False

            lblAnno.Visible = False
            lblAnnoNuovo.Visible = False
            edAnno.Visible = False
            edAnnoNuovo.Visible = False

            lblStagione.Visible = False
            lblStagioneNuovo.Visible = False
            edStagione.Visible = False
            edStagioneNuovo.Visible = False

            ' With seasons disabled, the two season buttons are hidden, Accept takes the place of
            ' the combined button, and the remaining buttons and the form width are shifted to
            ' close the gap.
            btnBloccaContinuativo.Visible = False
            btnContinuativo.Visible = False
            btnAccetta.Location = btnBloccaContinuativo.Location
            btnIgnora.Left += 44
            btnBloccaArticolo.Left += 44
            btnBloccaPrezzo.Left += 44
            btnAccetta.Left += 44
            btnAnnullaImport.Left = 163
            Me.Width = 522
        End If

        lblSegnalazioni.Text = ""

        ' If the caller passed the same object twice, there is no separate existing article: the
        ' top fields show the new article's raw size and colour codes instead of their looked-up
        ' descriptions, and the per-field comparisons below find no differences.
        If Not Object.ReferenceEquals(mArtEsistente, mArtNuovo) Then
            edArticolo.Text = mArtEsistente.Articolo
            edColore.Text = descrizioneColore(mArtEsistente.Colore)
            edTaglia.Text = descrizioneTaglia(mArtEsistente.Taglia)
            edBarcode.Text = mArtEsistente.Barcode
            edDescrizione.Text = mArtEsistente.Descrizione
            edCosto.Text = FormatNumber(mArtEsistente.Costo, 2)
            edPrezzo.Text = FormatNumber(mArtEsistente.Prezzo, 2)
            edCC.Text = mArtEsistente.Continuativo
            edAnno.Text = mArtEsistente.Anno
            edStagione.Text = mArtEsistente.Stagione
        Else
            edArticolo.Text = mArtNuovo.Articolo
            edColore.Text = mArtNuovo.Colore
            edTaglia.Text = mArtNuovo.Taglia
        End If

        edDescrizioneNuovo.Text = mArtNuovo.Descrizione
        edCostoNuovo.Text = FormatNumber(mArtNuovo.Costo, 2)
        edPrezzoNuovo.Text = FormatNumber(mArtNuovo.Prezzo, 2)
        edCCNuovo.Text = mArtNuovo.Continuativo
        edBarcodeNuovo.Text = mArtNuovo.Barcode
        edAnnoNuovo.Text = mArtNuovo.Anno
        edStagioneNuovo.Text = mArtNuovo.Stagione

        ' Flags a conflict only when the barcode is not already one of the existing article's own
        ' and at least one other article uses it. The id passed to the count call is the existing
        ' article's id.
        If (Not mArtEsistente.mioBarcode(mArtNuovo.Barcode)) AndAlso Manager.ArticoliManager.BarcodeManager.Barcode.countArticoliperBarcode(mArtNuovo.Barcode, mArtEsistente.IdArticolo.ToString) > 0 Then
            edBarcode.BackColor = Color.Red
            edBarcodeNuovo.BackColor = Color.Red
            lblSegnalazioni.Text = "ATTENZIONE: nuovo Barcode già associato ad un altro articolo !!"
            ArticoloNuovoNonOK = True
        End If

        If Not (mArtEsistente.Descrizione.Trim = mArtNuovo.Descrizione.Trim) Then
            edDescrizione.BackColor = Color.Red
            edDescrizioneNuovo.BackColor = Color.Red
        End If

        If mArtEsistente.Prezzo <> mArtNuovo.Prezzo Then
            edPrezzo.BackColor = Color.Red
            edPrezzoNuovo.BackColor = Color.Red
            btnBloccaPrezzo.Enabled = True
        End If

        If mArtEsistente.Costo <> mArtNuovo.Costo Then
            edCosto.BackColor = Color.Red
            edCostoNuovo.BackColor = Color.Red
            btnBloccaPrezzo.Enabled = True
        End If

        ' Year and season changes matter only for articles not already marked "Y". For example,
        ' Continuativo "N" with Anno 2023 against 2024 turns the four fields red and enables the
        ' Continuativo button. An article already at "Y" never does.
        If (mArtEsistente.Continuativo <> "Y") And ((mArtEsistente.Anno <> mArtNuovo.Anno) Or (mArtEsistente.Stagione <> mArtNuovo.Stagione)) Then
            edAnno.BackColor = Color.Red
            edAnnoNuovo.BackColor = Color.Red
            edStagione.BackColor = Color.Red
            edStagioneNuovo.BackColor = Color.Red
            btnContinuativo.Enabled = True
        End If

        ' The combined button needs both a price or cost difference and a season difference,
        ' because it applies both locks at once.
        If btnBloccaPrezzo.Enabled And btnContinuativo.Enabled Then
            btnBloccaContinuativo.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' ArtEsistente is only stored, never reassigned, so passing it ByRef has no effect here. It
    ''' must not be Nothing, because Load reads it without a check.
    ''' </summary>
    Public Sub New(ByVal ArtNuovo As Manager.ArticoliManager.Articolo, ByRef ArtEsistente As Manager.ArticoliManager.Articolo)

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        mArtEsistente = ArtEsistente
        mArtNuovo = ArtNuovo


    End Sub

    Private Sub btnAccetta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccetta.Click
        Try
            ' Carries over a change of the continuous flag, scoped to the new article's size and
            ' colour. If this throws, the error is shown and logged, and the form stays open with
            ' TipoModifica unchanged.
            If mArtEsistente.Continuativo <> mArtNuovo.Continuativo Then
                mArtEsistente.SetContinuativo(mArtNuovo.Continuativo, mArtNuovo.Taglia, mArtNuovo.Colore)
            End If
            mRicordaScelta = checkShift()
            mTipoModifica = 0
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore in Accetta Nuovi Dati: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            fendalia.common.MyLog.SystemError("frmConfermaArticoloModificato", "Errore in Accetta Nuovi Dati", ex)
        End Try
    End Sub

    Private Sub btnBloccaArticolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBloccaArticolo.Click
        mArtEsistente.SetLockArticolo(Manager.ArticoliManager.Articolo.StatoLockArticolo.Bloccato)
        ' CInt(True) is -1 in VB, so this gives 1 when the new barcode is fine and 1 - (-1) = 2
        ' when it clashes. The same expression is used by every other closing button except
        ' Accept.
        mTipoModifica = 1 - CInt(ArticoloNuovoNonOK)
        mRicordaScelta = checkShift()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnBloccaPrezzo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBloccaPrezzo.Click
        Try
            Dim tagliaLock As String = ""
            Dim coloreLock As String = ""

            ' Answering Yes passes an empty size, which the setter receives for the whole-range
            ' case. Answering No restricts the lock to the existing article's own size. The colour
            ' question below works the same way, so Yes then No locks every size of this colour
            ' only.
            If frmMsgBox.MostraMessaggio("Vuoi bloccare il prezzo per  TUTTE le TAGLIE?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                tagliaLock = ""
            Else
                tagliaLock = mArtEsistente.Taglia
            End If

            If frmMsgBox.MostraMessaggio("Vuoi bloccare il prezzo per  TUTTI i COLORI?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                coloreLock = ""
            Else
                coloreLock = mArtEsistente.Colore
            End If
            ' Runs only after both questions are answered. An exception from the setter skips the
            ' choice code and close, so the dialog remains open for another choice.
            mArtEsistente.SetStatoPrezzoArticolo(Manager.ArticoliManager.Articolo.StatoPrezzoArticolo.Chiuso, tagliaLock, coloreLock)
            mTipoModifica = 1 - CInt(ArticoloNuovoNonOK)
            mRicordaScelta = checkShift()
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore in impostazione Blocco Prezzo: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            fendalia.common.MyLog.SystemError("frmConfermaArticoloModificato", "Errore in impostazione Blocco Prezzo", ex)
        End Try
    End Sub

    Private Sub btnContinuativo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinuativo.Click
        Try
            Dim tagliaLock As String = ""
            Dim coloreLock As String = ""

            If frmMsgBox.MostraMessaggio("Vuoi rendere continuative TUTTE le TAGLIE?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                tagliaLock = ""
            Else
                tagliaLock = mArtEsistente.Taglia
            End If

            If frmMsgBox.MostraMessaggio("Vuoi rendere continuativi TUTTI i COLORI?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                coloreLock = ""
            Else
                coloreLock = mArtEsistente.Colore
            End If

            ' Always sets "Y", whatever value the new article carries, within the size and colour
            ' scope chosen above.
            mArtEsistente.SetContinuativo("Y", tagliaLock, coloreLock)
            mTipoModifica = 1 - CInt(ArticoloNuovoNonOK)
            mRicordaScelta = checkShift()
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore in impostazione Continuativo: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            fendalia.common.MyLog.SystemError("frmConfermaArticoloModificato", "Errore in impostazione Continuativo", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Changes nothing on the existing article; it only records the choice code and closes.
    ''' Cancel-import and F1 also pass through here.
    ''' </summary>
    Private Sub btnIgnora_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIgnora.Click
        mTipoModifica = 1 - CInt(ArticoloNuovoNonOK)
        mRicordaScelta = checkShift()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnBloccaContinuativo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBloccaContinuativo.Click
        Try

            Dim tagliaLock As String = ""
            Dim coloreLock As String = ""

            If frmMsgBox.MostraMessaggio("Vuoi rendere Continuativo e Bloccare il Prezzo di TUTTE le TAGLIE?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                tagliaLock = ""
            Else
                tagliaLock = mArtEsistente.Taglia
            End If

            If frmMsgBox.MostraMessaggio("Vuoi rendere Continuativo e Bloccare il Prezzo di TUTTI i COLORI?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                coloreLock = ""
            Else
                coloreLock = mArtEsistente.Colore
            End If

            ' Both setters get the same scope, so the continuous flag and the price lock cover
            ' identical sizes and colours. If the second call throws, the first has already been
            ' applied.
            mArtEsistente.SetContinuativo("Y", tagliaLock, coloreLock)
            mArtEsistente.SetStatoPrezzoArticolo(Manager.ArticoliManager.Articolo.StatoPrezzoArticolo.Chiuso, tagliaLock, coloreLock)

            mTipoModifica = 1 - CInt(ArticoloNuovoNonOK)
            mRicordaScelta = checkShift()
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore in impostazione Continuativo e Blocco Prezzo: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            fendalia.common.MyLog.SystemError("frmConfermaArticoloModificato", "Errore in impostazione Continuativo e Blocco Prezzo", ex)
        End Try
    End Sub

    Private Sub btnAnnullaImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnullaImport.Click
        ' Handlers of the event run synchronously before the dialog closes. The form itself then
        ' closes as an Ignore, so the caller also gets OK with code 1 or 2.
        RaiseEvent RichiestaAnnullamento()

        btnIgnora_Click(Me, New EventArgs)

    End Sub

    ''' <summary>
    ''' Returns the description whose code exactly matches, reading the whole size list on every
    ''' call. It falls back to the code itself when nothing matches or when reading the list throws,
    ''' which is silently swallowed.
    ''' </summary>
    Private Function descrizioneTaglia(ByVal codiceTaglia As String) As String
        Dim tmp As String = codiceTaglia
        Try
            Dim dd As New fendalia.common.DesvarManager

            For Each dv As fendalia.common.DesvarManager.DesVar In dd.leggi("TAGLIA", "")
                If dv.Codice = codiceTaglia Then
                    tmp = dv.Descrizione
                    Exit For
                End If
            Next
            dd = Nothing
        Catch ex As Exception
        End Try
        Return tmp
    End Function

    ''' <summary>
    ''' Same lookup as descrizioneTaglia over the colour list, with the same fallback to the raw
    ''' code.
    ''' </summary>
    Private Function descrizioneColore(ByVal codiceColore As String) As String
        Dim tmp As String = codiceColore
        Try
            Dim dd As New fendalia.common.DesvarManager

            For Each dv As fendalia.common.DesvarManager.DesVar In dd.leggi("COLORE", "")
                If dv.Codice = codiceColore Then
                    tmp = dv.Descrizione
                    Exit For
                End If
            Next
            dd = Nothing
        Catch ex As Exception
        End Try
        Return tmp
    End Function

    Private Function checkShift() As Boolean
        ' Reads the live keyboard state rather than the event that triggered the action, so Shift
        ' counts even when a button is clicked with the mouse.
        Return My.Computer.Keyboard.ShiftKeyDown
    End Function

End Class
