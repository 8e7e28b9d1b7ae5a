' A modal dialog that collects the parameters for a report on ordered, loaded and sold goods. It
' lets the user pick shops, choose either a single date or a season date range, and set valuation,
' cost type, analysis type, grouping, ordering and detail level. On load, the controls are filled
' from the "stampaOrdinatoVendutoStagione" section of Stampe.xml and from the general report
' settings. On confirmation, AvviaStampa validates the input, copies the control values into
' private fields, saves them back and closes with DialogResult.OK. The caller then reads the
' choices through the read-only properties. In season mode at most one shop may be checked, and
' the date range is taken from that shop's season.
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager

Public Class frmStampaOrdinatoCaricatoVenduto

#Region "Membri privati"
    ''' <summary>
    ''' Stays Nothing until AvviaStampa rebuilds it from the checked grid rows, so IDNegozio returns
    ''' Nothing if read before the dialog is confirmed.
    ''' </summary>
    Private mIDNegozi As List(Of String) = Nothing
    ''' <summary>
    ''' Holds the value key of cmbValorizzaPer ("disponibilita", "caricato" or "ordinato"), not its
    ''' display text; Stampe.xml supplies "disponibilita" when the node is absent.
    ''' </summary>
    Private sValutaPer As String

#End Region


#Region "Proprieta"

    ''' <summary>
    ''' Returns the shop IDs read from column 1 of the checked rows at confirmation time.
    ''' </summary>
    Public ReadOnly Property IDNegozio() As List(Of String)
        Get
            Return mIDNegozi
        End Get
    End Property

    ''' <summary>
    ''' The first two characters of the selected season value, or an empty string when no season was
    ''' selected or the value has fewer than three characters.
    ''' </summary>
    Public ReadOnly Property Anno() As String
        Get
            Return mAnno
        End Get
    End Property

    ''' <summary>
    ''' The third character of the selected season value, taken together with Anno in AvviaStampa.
    ''' </summary>
    Public ReadOnly Property Stagione() As String
        Get
            Return mStagione
        End Get
    End Property


    Public ReadOnly Property usaFiltriGenerali() As Boolean
        Get
            Return bUsaFiltriGenerali
        End Get
    End Property

    Public ReadOnly Property DettaglioFinoA() As String
        Get
            Return mDettaglioFinoA
        End Get
    End Property

    Public ReadOnly Property StampaStagionale() As Boolean
        Get
            Return bStampaStagionale
        End Get
    End Property


    ''' <summary>
    ''' Returns the value key of the valuation combo, never its display text.
    ''' </summary>
    Public ReadOnly Property valorizzaPer() As String
        Get
            Return sValutaPer
        End Get
    End Property

    ''' <summary>
    ''' Set to "CM" when OptCostoMovimento is checked, "CA" when optCostoAnagrafica is checked,
    ''' otherwise "CMP".
    ''' </summary>
    Public ReadOnly Property TipoCosto() As String
        Get
            Return mTipoCosto
        End Get
    End Property

    Public ReadOnly Property StampaSoloOrdinato() As Boolean
        Get
            Return mStampaSoloOrdinato
        End Get
    End Property

    Public ReadOnly Property StampaImportoIvaInclusa() As Boolean
        Get
            Return mStampaImportoIvaInclusa
        End Get
    End Property

    ''' <summary>
    ''' Group keys joined with "-"; the Load handler splits on the same character to restore the
    ''' checked groups.
    ''' </summary>
    Public ReadOnly Property RaggruppaPer() As String
        Get
            Return mRaggruppaPer
        End Get
    End Property

    Public ReadOnly Property OrdinaPer() As String
        Get
            Return mOrdinamento
        End Get
    End Property

    ''' <summary>
    ''' True exactly when optMarkUP was checked at confirmation, mirroring mTipoAnalisi = "MarkUp".
    ''' </summary>
    Public ReadOnly Property TipoPercentuale() As Boolean
        Get
            Return bTipoPercentuale
        End Get
    End Property

#End Region

    ''' <summary>
    ''' In SERVER mode (compared case-insensitively through ToUpper) the grid lists every shop;
    ''' otherwise it holds only the shop configured for this installation.
    ''' </summary>
    Private Sub CaricaNegozi()
        Dim oMan As New Manager.NegoziManager
        Dim listaNegozi As List(Of Manager.NegoziManager.Negozio)

        'griglia dei negozi (multiscelta) 
        If Manager.CFGManager.Modalita.ToUpper = "SERVER" Then
            listaNegozi = oMan.ListaNegozi(False, False)
        Else
            listaNegozi = New List(Of Manager.NegoziManager.Negozio)
            listaNegozi.Add(oMan.leggiNegozio(Manager.CFGManager.IDNegozio))
        End If

        grdNegozi.DataSource = listaNegozi

        ' Marking the selected shops needs the "Negozio" column of a bound table, so it is skipped
        ' when the list came back empty.
        If grdNegozi.GetRows.Length > 0 Then
            oMan.ImpostaSelezionatiSuGriglia(grdNegozi, grdNegozi.CurrentTable.Columns("Negozio").Index)

        End If

        listaNegozi = Nothing
        oMan = Nothing
    End Sub

    ''' <summary>
    ''' Each item pairs a display text with a value key; only the key is stored and returned by
    ''' valorizzaPer.
    ''' </summary>
    Private Sub caricaValutazione()
        cmbValorizzaPer.Items.Clear()
        cmbValorizzaPer.Items.Add("Disponibilità", "disponibilita")
        cmbValorizzaPer.Items.Add("Caricato", "caricato")
        cmbValorizzaPer.Items.Add("Ordinato", "ordinato")
    End Sub

    ' -------------------------------------------------------------------------
    '  OK PER LANCIARE LA STAMPA
    ' -------------------------------------------------------------------------
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        AvviaStampa()
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and each failure shows a message and returns, leaving the dialog
    ''' open with nothing stored. Fields and the XML file change only after every check and the
    ''' confirmation prompt have passed.
    ''' </summary>
    Private Sub AvviaStampa()
        'controllo : devo selezionare almeno un negozio 
        If grdNegozi.GetCheckedRows.Count = 0 Then
            frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Exit Sub
        End If

        'in caso di scelta stagione controllo che ci sia una data inizio/fine
        If optStampaStagione.Checked Then
            ' Season mode needs a chosen season, both dates set and a start date not after the end
            ' date; equal dates are accepted.
            If cmbStagione.SelectedIndex < 0 Then
                frmMsgBox.MostraMessaggio("Attenzione: selezionare una Stagione.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                Exit Sub
            End If

            If dtaDaData.IsNullDate Or dtaAData.IsNullDate Then
                frmMsgBox.MostraMessaggio("Attenzione: intervallo non corretto.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                Exit Sub
            End If

            If dtaDaData.Value > dtaAData.Value Then
                frmMsgBox.MostraMessaggio("Attenzione: la data di inizio deve essere minore della data di fine.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                Exit Sub
            End If

            ' Answering No to the summary prompt returns without storing anything, so the user can
            ' still edit.
            If Not frmMsgBox.MostraMessaggio("Hai richiesto la Stampa PER LA STAGIONE '" & _
                                             cmbStagione.SelectedValue.ToString & "' nel periodo dal " & _
                                             dtaDaData.Value.ToShortDateString & " al " & _
                                             dtaAData.Value.ToShortDateString & "." & vbCrLf & "Continuare ?", _
                                             frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si) Then
                Exit Sub
            End If
        Else
            ' Full mode uses only the end date, so only that one is checked.
            If dtaAData.IsNullDate Then
                frmMsgBox.MostraMessaggio("Attenzione: selezionare la data.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                Exit Sub
            End If

            If Not frmMsgBox.MostraMessaggio("Hai richiesto la Stampa ALLA DATA " & _
                                             dtaAData.Value.ToShortDateString & _
                                             "." & vbCrLf & "Continuare ?", _
                                             frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si) Then
                Exit Sub
            End If
        End If

        'in caso di esecuzione su parametri non salvati
        If IsNothing(cmbValorizzaPer.SelectedValue) Then
            frmMsgBox.MostraMessaggio("Seleziona il tipo di valorizzazione.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            cmbValorizzaPer.Select()
            Exit Sub
        End If

        ' The dialog is hidden and pending messages are processed so it disappears before the
        ' saving work starts.
        Me.Visible = False
        System.Windows.Forms.Application.DoEvents()
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        'controllo ok, procedo con il salvataggio
        'inserisco gli id negozi selezionati nella lista locale
        mIDNegozi = New List(Of String)
        Dim sIDNegozio() As Janus.Windows.GridEX.GridEXRow = grdNegozi.GetCheckedRows()
        For Each rght In sIDNegozio
            ' Column 1 holds the shop ID; settaCurrentRow relies on the same column index.
            mIDNegozi.Add(rght.Cells(1).Value.ToString)
        Next

        'cerco nel dizionario (se è attivo) i negozi che devono essere gestiti
        Dim objM As New Manager.NegoziManager
        ' Passes the confirmed selection on to NegoziManager.
        objM.setSelezionati(mIDNegozi)
        objM = Nothing

        ' The Length > 2 test guards Substring(2, 1). For example, a value "241" gives Anno "24"
        ' and Stagione "1", while a two-character value leaves both empty.
        If Not IsNothing(cmbStagione.SelectedItem) AndAlso cmbStagione.SelectedItem.Value.ToString.Length > 2 Then
            mAnno = cmbStagione.SelectedItem.Value.ToString.Substring(0, 2)
            mStagione = cmbStagione.SelectedItem.Value.ToString.Substring(2, 1)
        Else
            mAnno = ""
            mStagione = ""
        End If

        bUsaFiltriGenerali = chkIncludiFiltri.Checked
        mDettaglioFinoA = CType(cmbDettaglioFinoA.SelectedValue, String)
        mDaData = dtaDaData.Value
        mAData = dtaAData.Value

        bStampaStagionale = optStampaStagione.Checked
        bTagliaColore = chkDettaglio.Checked
        mStampaSoloOrdinato = chkOrdineObbligatorio.Checked
        mStampaImportoIvaInclusa = chkStampaImportoIvaInclusa.Checked
        ' Safe to call ToString here because a Nothing SelectedValue was already rejected above.
        sValutaPer = cmbValorizzaPer.SelectedValue.ToString

        ' The option-to-code mapping here must match the reverse mapping in the Load handler, or a
        ' saved choice would reopen on a different option.
        If OptCostoMovimento.Checked Then
            mTipoCosto = "CM"
        ElseIf optCostoAnagrafica.Checked Then
            mTipoCosto = "CA"
        Else
            mTipoCosto = "CMP"
        End If

        If optMarkUP.Checked Then
            mTipoAnalisi = "MarkUp"
        Else
            mTipoAnalisi = "Margine"
        End If

        bTipoPercentuale = optMarkUP.Checked

        mOrdinamento = cmbOrdinamento.SelectedItem.Value.ToString

        ' The current mRaggruppaPer is passed in along with the combo, and the result is the new
        ' hyphen-joined group string.
        mRaggruppaPer = viewReports.leggiComboRaggruppamenti(chkCmbGruppi, mRaggruppaPer)

        ' The ordering, grouping, cost type and analysis type go to the general settings through
        ' viewReports, not to this form's XML section. Grouping is then checked against the chosen
        ' detail level.
        viewReports.salvaImpostazioniGenerali(mOrdinamento, mRaggruppaPer, mTipoCosto, mTipoAnalisi)
        viewReports.controllaRaggruppamentiDettaglio(mRaggruppaPer, mDettaglioFinoA)

        ' Runs only after validation, so a cancelled or rejected attempt never overwrites the
        ' stored settings.
        Me.SalvaImpostazioniInXml()

        ' Closing with OK tells the caller the properties now hold a confirmed set of parameters.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()


        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Enter goes through the same validation as the OK button and Escape behaves like Annulla.
    ''' </summary>
    Private Sub frmStampaStatisticaStagione_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                btnOK_Click(Me, New System.EventArgs)
            Case Keys.Escape
                btnAnnulla_Click(Me, New System.EventArgs)
        End Select
    End Sub

    ''' <summary>
    ''' Moves the grid cursor to the first row whose column 1 equals IDNegozio; if no row matches,
    ''' the current row is left unchanged.
    ''' </summary>
    Public Sub settaCurrentRow(ByVal IDNegozio As String)
        For Each row As Janus.Windows.GridEX.GridEXRow In grdNegozi.GetRows
            If row.Cells(1).Value.ToString = IDNegozio Then
                grdNegozi.Row = row.Position
                Application.DoEvents()
                Exit Sub
            End If
        Next
    End Sub


    ' -------------------------------------------------------------------------
    '    FORM LOAD
    ' -------------------------------------------------------------------------
    Private Sub frmStampaOrdinatoVendutoStagione_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Order matters here: defaults are set first, then the grid and combos are filled, then
        ' Stampe.xml overrides the fields, and finally the controls are set from the fields. Any
        ' exception is logged and the form still opens with whatever was loaded.
        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            MyBase.Owner = frmDorvoRio

            frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

            bUsaFiltriGenerali = False
            mDaData = Now.Date
            mAData = Now.Date

            'carica griglia negozi
            viewReports.CaricaNegozi(grdNegozi)

            'carica la combo di valorizzazione
            caricaValutazione()
            ' On the first pass sValutaPer has not been read from XML yet, so this normally falls
            ' back to the first item; the selection is redone after CaricaImpostazioniDaXml.
            cmbValorizzaPer.SelectedValue = sValutaPer
            If IsNothing(cmbValorizzaPer.SelectedItem) Then
                cmbValorizzaPer.SelectedIndex = 0
            End If


            'carica Stagione
            cmbStagione.DataMember = "table"
            ' Seasons come from movement data, and AnnoStagione serves as both display text and
            ' value, so the SelectedValue strings are the codes that AvviaStampa splits.
            cmbStagione.DataSource = viewReports.caricaAnnoStagioneDaMovimenti(Nothing)
            cmbStagione.DisplayMember = "AnnoStagione"
            cmbStagione.ValueMember = "AnnoStagione"

            CaricaImpostazioniDaXml()

            If Not bStampaStagionale Then
                ' Year 1 is what Date.TryParse leaves after an unreadable saved date, so the end
                ' date falls back to today.
                If mAData.Year = 1 Then
                    mAData = Now.Date
                End If
                dtaAData.Value = mAData
            End If


            cmbValorizzaPer.SelectedValue = sValutaPer
            If IsNothing(cmbValorizzaPer.SelectedItem) Then
                cmbValorizzaPer.SelectedIndex = 0
            End If

            ' When configuration disables size/colour detail, the checkbox is hidden and forced
            ' off, and that off value is saved on confirmation.
            If Manager.CFGManager.DisabilitaTagliaColore = True Then
                bTagliaColore = False
                chkDettaglio.Visible = False
            End If

            chkDettaglio.Checked = bTagliaColore

            viewReports.caricaComboDettaglio(cmbDettaglioFinoA, False, False, False)
            ' Selects the combo item keyed by the saved detail level, which defaults to "Articolo"
            ' in CaricaImpostazioniDaXml.
            cmbDettaglioFinoA.SelectedItem = cmbDettaglioFinoA.Items(mDettaglioFinoA)
            chkIncludiFiltri.Checked = bUsaFiltriGenerali
            chkOrdineObbligatorio.Checked = mStampaSoloOrdinato
            chkStampaImportoIvaInclusa.Checked = mStampaImportoIvaInclusa

            ' mOrdinamento, mRaggruppaPer, mTipoCosto and mTipoAnalisi are applied to the controls
            ' below after this call, which loads the general settings for them.
            viewReports.caricaImpostazioniGenerali(mOrdinamento, mRaggruppaPer, mTipoCosto, mTipoAnalisi)

            cmbOrdinamento.SelectedValue = mOrdinamento

            viewReports.caricaComboRaggruppamenti(chkCmbGruppi, False, False)

            ' For example, mRaggruppaPer "A-B" checks the groups with values "A" and "B".
            mGruppiSelezionati = Split(mRaggruppaPer, "-").ToList
            chkCmbGruppi.CheckedValues = mGruppiSelezionati.ToArray

            ' Any code other than "CM" or "CA", including "CMP" or an empty value, selects
            ' optCostoMedio.
            If mTipoCosto = "CM" Then
                OptCostoMovimento.Checked = True
            ElseIf mTipoCosto = "CA" Then
                optCostoAnagrafica.Checked = True
            Else
                optCostoMedio.Checked = True
            End If

            ' Both options are set explicitly, so the result does not depend on the designer
            ' defaults; any value other than "MarkUp" selects the margin option.
            If mTipoAnalisi = "MarkUp" Then
                optMarkUP.Checked = True
                otpMargine.Checked = False
            Else
                optMarkUP.Checked = False
                otpMargine.Checked = True
            End If

        Catch ex As Exception
            ' The error is only logged, not shown, and the Finally block still restores the
            ' cursor.
            MyLog.SystemError("frmStampaOrdinatoVendutoStagione", "Errore nel caricamento della maschera ", ex)
        Finally
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Every value is read with a default for missing nodes. String results are converted
    ''' implicitly to Boolean, so a stored value that is not "True" or "False" throws and is logged.
    ''' In that case the fields after the failing node keep their earlier values.
    ''' </summary>
    Private Sub CaricaImpostazioniDaXml()
        Dim objXML As New fendalia.common.XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        'carica file di settaggio qui

        Try
            mAnno = objXML.GetNodeDefault("stampaOrdinatoVendutoStagione", "Anno", "")
            mStagione = objXML.GetNodeDefault("stampaOrdinatoVendutoStagione", "Stagione", "")
            bStampaStagionale = objXML.GetNodeDefault("stampaOrdinatoVendutoStagione", "StampaStagionale", "False")
            mDettaglioFinoA = objXML.GetNodeDefault("stampaOrdinatoVendutoStagione", "Dettaglio", "Articolo")
            bTagliaColore = objXML.GetNodeDefault("stampaOrdinatoVendutoStagione", "chkTagliaColore", "False")
            bUsaFiltriGenerali = objXML.GetNodeDefault("stampaOrdinatoVendutoStagione", "chkUsaFiltri", "False")

            sValutaPer = objXML.GetNodeDefault("stampaOrdinatoVendutoStagione", "ValutaPer", "disponibilita")
            mTipoCosto = objXML.GetNodeDefault("stampaOrdinatoVendutoStagione", "TipoCosto", "CMP")

            ' If parsing fails, TryParse sets the date to Date.MinValue (year 1), which the Load
            ' handler replaces with today. Dates are written with ToShortDateString, so the format
            ' follows the current culture in both directions.
            Date.TryParse(objXML.GetNodeDefault("stampaOrdinatoVendutoStagione", "dtDaData", Now.ToShortDateString), mDaData)
            Date.TryParse(objXML.GetNodeDefault("stampaOrdinatoVendutoStagione", "dtAData", Now.ToShortDateString), mAData)
            mStampaSoloOrdinato = objXML.GetNodeDefault("stampaOrdinatoVendutoStagione", "StampaSoloOrdinato", "True")
            mStampaImportoIvaInclusa = objXML.GetNodeDefault("stampaOrdinatoVendutoStagione", "StampaImportoIvaInclusa", "False")
        Catch ex As Exception
            MyLog.SystemError("frmStampaOrdinatoVendutoStagione", "Errore nel caricamento delle impostazioni da Stampe.xml ", ex)
        Finally
            objXML = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Writes the same keys CaricaImpostazioniDaXml reads, so every saved value is restored the
    ''' next time the dialog opens. It is called only from AvviaStampa after validation.
    ''' </summary>
    Private Sub SalvaImpostazioniInXml()
        Dim objXML As New fendalia.common.XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")

        Try
            objXML.SetNodeValue("stampaOrdinatoVendutoStagione", "Anno", mAnno)
            objXML.SetNodeValue("stampaOrdinatoVendutoStagione", "Stagione", mStagione)
            objXML.SetNodeValue("stampaOrdinatoVendutoStagione", "StampaStagionale", bStampaStagionale.ToString)
            objXML.SetNodeValue("stampaOrdinatoVendutoStagione", "Dettaglio", mDettaglioFinoA)
            objXML.SetNodeValue("stampaOrdinatoVendutoStagione", "chkTagliaColore", bTagliaColore.ToString)
            objXML.SetNodeValue("stampaOrdinatoVendutoStagione", "chkUsaFiltri", bUsaFiltriGenerali.ToString)

            objXML.SetNodeValue("stampaOrdinatoVendutoStagione", "ValutaPer", sValutaPer)
            objXML.SetNodeValue("stampaOrdinatoVendutoStagione", "TipoCosto", mTipoCosto)
            objXML.SetNodeValue("stampaOrdinatoVendutoStagione", "dtDaData", mDaData.ToShortDateString)
            objXML.SetNodeValue("stampaOrdinatoVendutoStagione", "dtAData", mAData.ToShortDateString)
            objXML.SetNodeValue("stampaOrdinatoVendutoStagione", "StampaSoloOrdinato", mStampaSoloOrdinato.ToString)
            objXML.SetNodeValue("stampaOrdinatoVendutoStagione", "StampaImportoIvaInclusa", mStampaImportoIvaInclusa.ToString)
        Catch ex As Exception
            MyLog.SystemError("frmStampaOrdinatoVendutoStagione", "Errore nel salvataggio delle impostazioni su Stampe.xml ", ex)
        Finally
            objXML = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Abort tells the caller that no parameters were confirmed; the fields keep whatever they held
    ''' before.
    ''' </summary>
    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub


#Region "Variabili private"

    Private mAnno As String
    Private mStagione As String

    Private bUsaFiltriGenerali As Boolean

    Private mDettaglioFinoA As String

    Private bTagliaColore As Boolean
    Private mDaData As Date
    Private mAData As Date

    Private bStampaStagionale As Boolean
    Private mStampaSoloOrdinato As Boolean
    Private mStampaImportoIvaInclusa As Boolean
    Private mTipoCosto As String = "CMP"
    Private mTipoAnalisi As String = "MarkUP"
    Private bTipoPercentuale As Boolean = True

    Private mGruppiSelezionati As New List(Of String)
    Private mRaggruppaPer As String = Nothing

    Private mOrdinamento As String

#End Region


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.


    End Sub

    ''' <summary>
    ''' Opens the general filter dialog modally and disposes it afterwards; chkIncludiFiltri decides
    ''' whether those filters are used.
    ''' </summary>
    Private Sub btnFiltri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFiltri.Click
        System.Windows.Forms.Application.DoEvents()

        Dim f As New frmFiltroGenerale
        f.ShowDialog(Me)
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Only a newly checked row triggers the single-shop enforcement; unchecking just redraws the
    ''' grid.
    ''' </summary>
    Private Sub grdNegozi_RowCheckStateChanged(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowCheckStateChangeEventArgs) Handles grdNegozi.RowCheckStateChanged
        If e.CheckState = Janus.Windows.GridEX.RowCheckState.Checked Then
            Me.ControllaSelezioneNegozi(e)
        End If
        grdNegozi.Refresh()
    End Sub

    ''' <summary>
    ''' Runs after Load has filled the fields. Setting the option buttons and the season value here
    ''' raises their change handlers, which recompute the season dates. Any exception is ignored
    ''' apart from restoring the cursor.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            grdNegozi.RootTable.SortKeys.Clear()
            ' Checked shops sort to the top, then by city.
            grdNegozi.RootTable.SortKeys.Add("Scelto", Janus.Windows.GridEX.SortOrder.Descending)
            grdNegozi.RootTable.SortKeys.Add("Citta", Janus.Windows.GridEX.SortOrder.Ascending)
            grdNegozi.Refresh()

            grdNegozi.MoveFirst()

            ' Setting these raises the CheckedChanged handlers, so season mode runs
            ' CaricaImpostazioniStagione at this point.
            optStampaCompleta.Checked = Not bStampaStagionale
            optStampaStagione.Checked = bStampaStagionale

            ' Rebuilds the season value from its two parts, for example "24" & "1" gives "241",
            ' reversing the split done in AvviaStampa.
            cmbStagione.SelectedValue = mAnno & mStagione
        Catch ex As Exception
        Finally
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    Private Sub optStampaStagione_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optStampaStagione.CheckedChanged
        If optStampaStagione.Checked Then
            Label2.Enabled = True
            Label5.Enabled = True
            cmbStagione.Enabled = True

            ' Recomputes the date range for the current shop and season as soon as season mode is
            ' chosen.
            CaricaImpostazioniStagione()
        End If
    End Sub

    ''' <summary>
    ''' Full mode disables the season controls and shows the saved end date again, since only that
    ''' date is used.
    ''' </summary>
    Private Sub optStampaCompleta_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optStampaCompleta.CheckedChanged
        If optStampaCompleta.Checked Then
            Label2.Enabled = False
            Label5.Enabled = False

            dtaDaData.Enabled = False
            cmbStagione.Enabled = False
            dtaAData.IsNullDate = False
            dtaAData.Value = mAData
        End If
    End Sub

    ''' <summary>
    ''' When more than one shop is checked, all are unchecked and the season is cleared. Otherwise,
    ''' with a season and exactly one checked shop, the dates come from that shop's matching season,
    ''' and a season with no end date ends today. No match nulls both dates; no checked shop clears
    ''' the season.
    ''' </summary>
    Private Sub CaricaImpostazioniStagione()
        If optStampaStagione.Checked Then
            Dim objMan As New NegoziManager
            Dim trovato As Boolean

            If grdNegozi.GetCheckedRows.Length > 1 Then
                frmMsgBox.MostraMessaggio("La stampa stagionale prevede la stampa di un singolo negozio!" & ControlChars.CrLf & _
                                          "Selezionare un solo negozio prima di procedere.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                grdNegozi.UnCheckAllRecords()
                grdNegozi.Refresh()
                ' Setting the index to -1 raises SelectedValueChanged, which re-enters this method
                ' and nulls both dates.
                cmbStagione.SelectedIndex = -1
            End If

            If cmbStagione.SelectedIndex <> -1 Then
                dtaDaData.IsNullDate = False
                dtaAData.IsNullDate = False
                If grdNegozi.GetCheckedRows.Length = 1 Then
                    For Each rght In grdNegozi.GetCheckedRows
                        Dim negozioScelto As Manager.NegoziManager.Negozio = objMan.leggiNegozio(CType(rght.Cells("Negozio").Value, String))
                        negozioScelto.CaricaStagioni()
                        trovato = False

                        If cmbStagione.SelectedIndex <> -1 Then
                            ' The loop does not stop at a match, so if several seasons share the
                            ' same AnnoStagione the last one sets the dates.
                            For Each staggione As Manager.Stagione In negozioScelto.Stagioni
                                If cmbStagione.SelectedValue = staggione.AnnoStagione Then
                                    dtaDaData.Value = staggione.DataInizio
                                    If staggione.DataFine IsNot Nothing Then
                                        dtaAData.Value = staggione.DataFine
                                    Else
                                        dtaAData.Value = Now
                                    End If

                                    trovato = True
                                End If
                            Next
                            ' Null dates make AvviaStampa reject the request until a season
                            ' defined for this shop is chosen.
                            If Not trovato Then
                                dtaDaData.IsNullDate = True
                                dtaAData.IsNullDate = True

                                frmMsgBox.MostraMessaggio("Stagione non definita per il negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                            End If
                        End If
                    Next
                Else
                    cmbStagione.SelectedIndex = -1
                End If
            Else
                dtaDaData.IsNullDate = True
                dtaAData.IsNullDate = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' A season change only affects the dates in season mode; in full mode the dates are left as
    ''' they are.
    ''' </summary>
    Private Sub cmbStagione_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbStagione.SelectedValueChanged
        If optStampaStagione.Checked Then
            CaricaImpostazioniStagione()
        End If
    End Sub

    ''' <summary>
    ''' In season mode every checked row is unchecked and only the row that raised the event is
    ''' checked again, keeping at most one shop selected before the dates are recomputed.
    ''' </summary>
    Private Sub ControllaSelezioneNegozi(ByVal e As Janus.Windows.GridEX.RowCheckStateChangeEventArgs)
        If optStampaStagione.Checked Then
            For Each rght In grdNegozi.GetCheckedRows
                rght.CheckState = Janus.Windows.GridEX.RowCheckState.Unchecked
            Next
            grdNegozi.Refresh()
            If Not IsNothing(e.Row) Then
                e.Row.CheckState = Janus.Windows.GridEX.RowCheckState.Checked
                grdNegozi.Refresh()

                CaricaImpostazioniStagione()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any detail level other than "Articolo" forces size/colour detail off and locks the checkbox.
    ''' Going back to "Articolo" restores the loaded bTagliaColore value rather than the last
    ''' on-screen state.
    ''' </summary>
    Private Sub cmbDettaglioFinoA_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDettaglioFinoA.SelectedValueChanged
        If cmbDettaglioFinoA.SelectedValue.ToString <> "Articolo" Then
            chkDettaglio.Checked = False
            chkDettaglio.Enabled = False
        Else
            chkDettaglio.Checked = bTagliaColore
            chkDettaglio.Enabled = True
        End If
    End Sub

End Class
