' Dialog that collects the options for a comparative sales print between two periods, each given
' by a season code and a date range, plus store selection, detail level, grouping, ordering and
' the handling of continuative items. On Load the last-used options are read from Stampe.xml, the
' store grid and combos are filled, and the controls are set from the restored fields. Shown then
' sorts the store grid and reselects the saved seasons, which needs the combos already bound.
' Confirming validates the dates, copies the controls into the private fields, saves them back to
' Stampe.xml and closes with DialogResult.OK, after which the caller reads the options through the
' read-only properties.
Imports DorvoRio.fendalia
Imports DorvoRio.Manager

Public Class frmStampaVendutoComparativa
    ''' <summary>
    ''' Store IDs taken from column 1 of the checked grid rows; stays Nothing until AvviaStampa has
    ''' run, so IDNegozio is only meaningful after the dialog closed with OK.
    ''' </summary>
    Private mIDNegozi As List(Of String) = Nothing
    ''' <summary>
    ''' Two-character year part of the first season's combo value; blank when no usable season was
    ''' chosen.
    ''' </summary>
    Private mAnno As String
    Private mAnnoPrecedente As String
    ''' <summary>
    ''' Single character following the year in the first season's combo value.
    ''' </summary>
    Private mStagione As String
    Private mStagionePrecedente As String
    Private mDataSet As DataSet

    ''' <summary>
    ''' Set from the three option buttons in AvviaStampa; if none is checked the previous value
    ''' (Ignora by default) is kept.
    ''' </summary>
    Private mContinuativi As ContinuativiStampaVendutoComparativa
    Public Enum ContinuativiStampaVendutoComparativa
        Ignora = 0
        Includi = 1
        Escludi = 2
    End Enum


    Private bUsaFiltriGenerali As Boolean
    ''' <summary>
    ''' Detail level from cmbDettaglioFinoA; size/colour detail is only allowed when it equals
    ''' "Articolo".
    ''' </summary>
    Private mDettaglioFinoA As String
    Private bTagliaColore As Boolean

    ''' <summary>
    ''' A start date equal to Nothing (Date.MinValue) means the matching date picker is unchecked,
    ''' both when restored from XML and when read back from the form.
    ''' </summary>
    Private mDaData As Date
    Private mDaDataPrecedente As Date
    Private mAData As Date
    Private mADataPrecedente As Date

    Private bStampaStagionale As Boolean = False

    Private mGruppiSelezionati As New List(Of String)
    ''' <summary>
    ''' Grouping keys joined with "-", split back into mGruppiSelezionati when the form loads.
    ''' </summary>
    Private mRaggruppaPer As String = Nothing
    Private mOrdinamento As String

    ''' <summary>
    ''' Unlike the other options, this flag is updated immediately by the checkbox Click handler
    ''' rather than in AvviaStampa.
    ''' </summary>
    Private bStampaScontiPerFascia As Boolean

#Region " Codice generato da Progettazione Windows Form "

    Public Sub New()
        MyBase.New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

    End Sub

#End Region


    ''' <summary>
    ''' Read by the caller after ShowDialog returns OK; all these properties only expose values
    ''' captured by AvviaStampa or restored from Stampe.xml.
    ''' </summary>
    Public ReadOnly Property IDNegozio() As List(Of String)
        Get
            Return mIDNegozi
        End Get
    End Property
    Public ReadOnly Property Anno() As String
        Get
            Return mAnno
        End Get
    End Property
    Public ReadOnly Property Stagione() As String
        Get
            Return mStagione
        End Get
    End Property
    Public ReadOnly Property StampaScontiPerFascia() As Boolean
        Get
            Return bStampaScontiPerFascia
        End Get
    End Property
    Public ReadOnly Property AnnoPrecedente() As String
        Get
            Return mAnnoPrecedente
        End Get
    End Property
    Public ReadOnly Property StagionePrecedente() As String
        Get
            Return mStagionePrecedente
        End Get
    End Property
    Public ReadOnly Property usaFiltriGenerali() As Boolean
        Get
            Return bUsaFiltriGenerali
        End Get
    End Property
    Public ReadOnly Property conTagliaColore() As Boolean
        Get
            Return bTagliaColore
        End Get
    End Property
    Public ReadOnly Property DettaglioFinoA() As String
        Get
            Return mDettaglioFinoA
        End Get
    End Property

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
    Public ReadOnly Property StampaStagionale() As Boolean
        Get
            Return bStampaStagionale
        End Get
    End Property
    Public ReadOnly Property Continuativi() As ContinuativiStampaVendutoComparativa
        Get
            Return mContinuativi
        End Get

    End Property

    ''' <summary>
    ''' In SERVER mode the grid lists every store from ListaNegozi; otherwise it holds only the
    ''' store configured for this installation. Rows flagged in the configuration are then ticked on
    ''' the grid using the "Negozio" column index.
    ''' </summary>
    Private Sub CaricaNegozi()

        Dim negManager As New NegoziManager()
        Dim listaNegozi As List(Of NegoziManager.Negozio)
        If CFGManager.Modalita.ToUpper = "SERVER" Then
            listaNegozi = negManager.ListaNegozi(False, False)
        Else
            listaNegozi = New List(Of NegoziManager.Negozio)
            listaNegozi.Add(negManager.leggiNegozio(CFGManager.IDNegozio))
        End If

        grdNegozi.DataSource = listaNegozi

        ' ImpostaSelezionatiSuGriglia is skipped when the grid is empty.
        If grdNegozi.GetRows.Length > 0 Then
            'su grid deve risultare selezionato se nella tabella cfgSystem
            negManager.ImpostaSelezionatiSuGriglia(grdNegozi, _
                grdNegozi.CurrentTable.Columns("Negozio").Index)
        End If

        listaNegozi = Nothing
        negManager = Nothing

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        AvviaStampa()

    End Sub

    ''' <summary>
    ''' Enter confirms and Escape cancels by calling the button handlers directly, so both paths run
    ''' exactly the same code as the buttons.
    ''' </summary>
    Private Sub frmStampaStatisticaStagione_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.Enter
                btnOK_Click(Me, New System.EventArgs())
            Case Keys.Escape
                btnAnnulla_Click(Me, New System.EventArgs())
        End Select

    End Sub
    ''' <summary>
    ''' Moves the grid cursor to the first row whose column 1 text equals the given store ID;
    ''' DoEvents lets the grid repaint before returning. If no row matches, the current row is left
    ''' unchanged.
    ''' </summary>
    Public Sub settaCurrentRow(ByVal IDNegozio As String)

        Dim riga As Janus.Windows.GridEX.GridEXRow

        Dim righe() As Janus.Windows.GridEX.GridEXRow = grdNegozi.GetRows

        For i As Integer = 0 To righe.Length - 1

            riga = righe(i)

            If riga.Cells(1).Value.ToString = IDNegozio Then
                grdNegozi.Row = riga.Position
                System.Windows.Forms.Application.DoEvents()
                Return
            End If

        Next

    End Sub


    ''' <summary>
    ''' Validates the inputs, captures every control into the private fields, persists them and
    ''' closes with OK. Any exception re-shows the hidden form and logs, leaving DialogResult unset
    ''' so the dialog stays open.
    ''' </summary>
    Private Sub AvviaStampa()
        Dim negManager As NegoziManager

        If grdNegozi.GetCheckedRows.Count = 0 Then
            frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Exit Sub
        End If

        'controllo su salvataggio dati sulle date
        If (dtaDaData.IsNullDate) And (dtaDaData.Checked) Then
            frmMsgBox.MostraMessaggio("Attenzione: selezionare la data di partenza della prima stagione.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Exit Sub
        End If
        If (dtaAData.IsNullDate) Then
            frmMsgBox.MostraMessaggio("Attenzione: selezionare la data di fine della prima stagione.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Exit Sub
        End If
        If (dtaDaDataPrecedente.IsNullDate) And (dtaDaDataPrecedente.Checked) Then
            frmMsgBox.MostraMessaggio("Attenzione: selezionare la data di partenza della seconda stagione.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Exit Sub
        End If
        If (dtaADataPrecedente.IsNullDate) Then
            frmMsgBox.MostraMessaggio("Attenzione: selezionare la data di fine della seconda stagione.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Exit Sub
        End If

        Try
            ' The form is hidden before the work so the dialog disappears at once; the Catch makes
            ' it visible again if anything fails.
            Me.Visible = False
            Application.DoEvents()

            Cursor.Current = Cursors.WaitCursor

            mIDNegozi = New List(Of String)
            For Each r As Janus.Windows.GridEX.GridEXRow In grdNegozi.GetCheckedRows()
                mIDNegozi.Add(r.Cells(1).Value.ToString())
            Next

            'qui aggiorno su CfgSystem LOCALE
            'il negozio selezionato
            negManager = New NegoziManager
            ' Stores the selection in the local configuration, so the same stores are ticked next
            ' time the grid is filled.
            negManager.setSelezionati(mIDNegozi)
            negManager = Nothing
            'stagione vecchia
            If cmbStagione.SelectedItem IsNot Nothing AndAlso cmbStagione.SelectedItem.Value.ToString.Length > 2 Then
                'ESCLUDO IL VALUE CON LUNGHEZZA 3 ovvero ANNO+"X" per STAGIONE MANCANTE
                mAnno = cmbStagione.SelectedItem.Value.ToString.Substring(0, 2)
                mStagione = cmbStagione.SelectedItem.Value.ToString.Substring(2, 1)
            Else
                mAnno = ""
                mStagione = ""
            End If
            'stagione precedente

            If cmbStagionePrecedente.SelectedItem IsNot Nothing AndAlso cmbStagionePrecedente.SelectedItem.Value.ToString.Length > 2 Then
                'ESCLUDO IL VALUE CON LUNGHEZA 3 ovvero ANNO+"X" per STAGIONE MANCANTE
                mAnnoPrecedente = cmbStagionePrecedente.SelectedItem.Value.ToString.Substring(0, 2)
                mStagionePrecedente = cmbStagionePrecedente.SelectedItem.Value.ToString.Substring(2, 1)
            Else
                mAnnoPrecedente = ""
                mStagionePrecedente = ""
            End If

            bUsaFiltriGenerali = chkIncludiFiltri.Checked
            mDettaglioFinoA = CStr(cmbDettaglioFinoA.SelectedValue)
            bTagliaColore = chkDettaglio.Checked

            'DATE
            If dtaDaData.Checked Then
                mDaData = dtaDaData.Value
            Else
                ' Nothing is Date.MinValue here, which Load reads back as the unchecked state.
                mDaData = Nothing
            End If

            ' End dates are taken even when the picker reports unchecked, since the checks above
            ' only reject null dates.
            mAData = dtaAData.Value


            If dtaDaDataPrecedente.Checked Then
                mDaDataPrecedente = dtaDaDataPrecedente.Value
            Else
                mDaDataPrecedente = Nothing
            End If

            mADataPrecedente = dtaADataPrecedente.Value

            'ordinamento righe, raggruppamento colonne: richieste RENSAZO: multi stored
            mOrdinamento = cmbOrdinamento.SelectedItem.Value.ToString
            ' Reads the ticked grouping keys, stores ordering and grouping as general settings,
            ' and reconciles the grouping with the chosen detail level.
            mRaggruppaPer = viewReports.leggiComboRaggruppamenti(chkCmbGruppi, mRaggruppaPer)
            viewReports.salvaImpostazioniGenerali(mOrdinamento, mRaggruppaPer)
            viewReports.controllaRaggruppamentiDettaglio(mRaggruppaPer, mDettaglioFinoA)

            ' The three checks run in sequence, so if several buttons were checked the last one
            ' (Escludi) would win.
            If optContIgnora.Checked Then
                mContinuativi = ContinuativiStampaVendutoComparativa.Ignora
            End If
            If optContIncludi.Checked Then
                mContinuativi = ContinuativiStampaVendutoComparativa.Includi
            End If
            If optContEscludi.Checked Then
                mContinuativi = ContinuativiStampaVendutoComparativa.Escludi
            End If

            ' Save errors are only logged inside SalvaImpostazioniInXml, so the dialog still
            ' closes with OK when the file cannot be written.
            SalvaImpostazioniInXml()

            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()


        Catch ex As Exception
            Me.Visible = True
            frmMsgBox.MostraMessaggio("Errore nell'impostazione dei dati di richiesta stampa.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            fendalia.common.MyLog.SystemError("frmStampaStatisticaStagione", "Errore nell'impostazione dei dati di richiesta stampa.", ex)
        Finally
            Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try


    End Sub

    ''' <summary>
    ''' Defaults the dates to today, overlays them with the saved settings, then pushes every field
    ''' into its control. The order matters: the fields must be restored before the controls are set
    ''' from them.
    ''' </summary>
    Private Sub frmStampaStatisticaStagione_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            Cursor.Current = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor

            ' The main form becomes the owner, and the visual style manager styles this dialog.
            Me.Owner = frmDorvoRio
            frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

            ' These defaults survive only if reading Stampe.xml throws before the date keys are
            ' reached.
            mDaData = Now.Date
            mAData = Now.Date


            CaricaImpostazioniDaXml()
            'CARICO I NEGOZI
            viewReports.CaricaNegozi(grdNegozi)


            'date
            If mDaData <> Nothing Then
                dtaDaData.Value = mDaData
                dtaDaData.Checked = True
            Else
                dtaDaData.Checked = False
            End If
            If mAData <> Nothing Then
                dtaAData.Value = mAData
                dtaAData.Checked = True
            Else
                dtaAData.Checked = False
            End If

            If mDaDataPrecedente = Nothing Then
                dtaDaDataPrecedente.Checked = False
            Else
                dtaDaDataPrecedente.Checked = True
                dtaDaDataPrecedente.Value = mDaDataPrecedente
            End If

            ' The previous end date set here is overwritten further down anyway.
            If mADataPrecedente = Nothing Then
                dtaADataPrecedente.Value = Nothing
            Else
                dtaADataPrecedente.Checked = True
                dtaADataPrecedente.Value = mADataPrecedente
            End If

            ' caricamento combo STAGIONE
            ' PER STAMPA STORICA
            cmbStagione.DataMember = "table"
            ' Both season combos are bound to separate result sets from the same loader, so each
            ' has its own list and selection.
            cmbStagione.DataSource = viewReports.caricaAnnoStagioneDaMovimenti(Nothing)
            cmbStagione.DisplayMember = "AnnoStagione"
            cmbStagione.ValueMember = "AnnoStagione"

            cmbStagionePrecedente.DataMember = "table"
            cmbStagionePrecedente.DataSource = viewReports.caricaAnnoStagioneDaMovimenti(Nothing)
            cmbStagionePrecedente.DisplayMember = "AnnoStagione"
            cmbStagionePrecedente.ValueMember = "AnnoStagione"

            chkDettaglio.Checked = bTagliaColore
            chkConsideraSoloArticoliScontati.Checked = bStampaScontiPerFascia

            'caricamento combo DettaglioFinoA
            viewReports.caricaComboDettaglio(cmbDettaglioFinoA, False, False, False)
            ' Items is indexed by the stored detail value; any failure here jumps to the Catch and
            ' skips the rest of the setup below.
            cmbDettaglioFinoA.SelectedItem = cmbDettaglioFinoA.Items(mDettaglioFinoA)

            chkIncludiFiltri.Checked = bUsaFiltriGenerali


            'caricamento ordinamento righe e raggruppamenti colonne
            viewReports.caricaImpostazioniGenerali(mOrdinamento, mRaggruppaPer)
            cmbOrdinamento.SelectedValue = mOrdinamento
            viewReports.caricaComboRaggruppamenti(chkCmbGruppi, False, False)
            mGruppiSelezionati = Split(mRaggruppaPer, "-").ToList
            chkCmbGruppi.CheckedValues = mGruppiSelezionati.ToArray


            ' The comparison end date is always recomputed from the current end date, regardless
            ' of the value restored from the XML.
            dtaADataPrecedente.Value = CalcolaDataUnAnnoFa(dtaAData.Value, 0)


        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmStampaStatisticaStagione", "Errore nell'apertura finestra di richiesta stampa.", ex)
        Finally
            Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Reads each option from the stampaVendutoComparativa node, with defaults for absent keys.
    ''' CBool throws on text that is not a boolean; the exception is logged and every field after
    ''' the failing key keeps its earlier value.
    ''' </summary>
    Private Sub CaricaImpostazioniDaXml()
        Dim xmlFile As fendalia.common.XMLFileConfig
        Dim kk As String

        xmlFile = New fendalia.common.XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")

        Try
            mAnno = xmlFile.GetNodeDefault("stampaVendutoComparativa", "Anno", "")
            mStagione = xmlFile.GetNodeDefault("stampaVendutoComparativa", "Stagione", "")
            mAnnoPrecedente = xmlFile.GetNodeDefault("stampaVendutoComparativa", "AnnoPrecedente", "")
            mStagionePrecedente = xmlFile.GetNodeDefault("stampaVendutoComparativa", "StagionePrecedente", "")

            mDettaglioFinoA = xmlFile.GetNodeDefault("stampaVendutoComparativa", "Dettaglio", "Articolo")
            bTagliaColore = CBool(xmlFile.GetNodeDefault("stampaVendutoComparativa", "chkTagliaColore", "False"))
            bUsaFiltriGenerali = CBool(xmlFile.GetNodeDefault("stampaVendutoComparativa", "chkUsaFiltri", "False"))
            bStampaScontiPerFascia = CBool(xmlFile.GetNodeDefault("stampaVendutoComparativa", "StampaScontiComeFascie", "False"))

            ' TryParse leaves Date.MinValue in the field when the text does not parse, which Load
            ' then shows as an unchecked picker.
            Date.TryParse(xmlFile.GetNodeDefault("stampaVendutoComparativa", "dtDaData", Now.ToShortDateString), mDaData)
            Date.TryParse(xmlFile.GetNodeDefault("stampaVendutoComparativa", "dtAData", Now.ToShortDateString), mAData)

            kk = xmlFile.GetNodeDefault("stampaVendutoComparativa", "dtDaDataPrecedente", Now.ToShortDateString)
            ' An empty node means no comparison start date was saved, giving the same Nothing
            ' (Date.MinValue) state as a failed parse.
            If (kk = "") Then
                mDaDataPrecedente = Nothing
            Else
                Date.TryParse(kk, mDaDataPrecedente)
            End If

            kk = xmlFile.GetNodeDefault("stampaVendutoComparativa", "dtADataPrecedente", Now.ToShortDateString)
            If (kk = "") Then
                mADataPrecedente = Nothing
            Else
                Date.TryParse(kk, mADataPrecedente)
            End If



        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmstampaStatistica", "Errore nel caricamento delle impostazioni da Stampe.xml ", ex)
        Finally
            xmlFile = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Writes the current fields back to the same node and keys that CaricaImpostazioniDaXml reads,
    ''' so the next opening restores them.
    ''' </summary>
    Private Sub SalvaImpostazioniInXml()
        Dim xmlFile As fendalia.common.XMLFileConfig

        xmlFile = New fendalia.common.XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")

        Try
            xmlFile.SetNodeValue("stampaVendutoComparativa", "Anno", mAnno)
            xmlFile.SetNodeValue("stampaVendutoComparativa", "Stagione", mStagione)
            xmlFile.SetNodeValue("stampaVendutoComparativa", "AnnoPrecedente", mAnnoPrecedente)
            xmlFile.SetNodeValue("stampaVendutoComparativa", "StagionePrecedente", mStagionePrecedente)

            xmlFile.SetNodeValue("stampaVendutoComparativa", "Dettaglio", mDettaglioFinoA)
            xmlFile.SetNodeValue("stampaVendutoComparativa", "chkTagliaColore", bTagliaColore.ToString)
            xmlFile.SetNodeValue("stampaVendutoComparativa", "chkUsaFiltri", bUsaFiltriGenerali.ToString)
            xmlFile.SetNodeValue("stampaVendutoComparativa", "StampaScontiComeFascie", bStampaScontiPerFascia.ToString)

            xmlFile.SetNodeValue("stampaVendutoComparativa", "dtDaData", mDaData.ToShortDateString)
            xmlFile.SetNodeValue("stampaVendutoComparativa", "dtAData", mAData.ToShortDateString)
            ' A cleared date is written as the short-date text of Date.MinValue, which parses back
            ' to Date.MinValue and therefore to the unchecked state.
            xmlFile.SetNodeValue("stampaVendutoComparativa", "dtDaDataPrecedente", mDaDataPrecedente.ToShortDateString)
            xmlFile.SetNodeValue("stampaVendutoComparativa", "dtADataPrecedente", mADataPrecedente.ToShortDateString)

        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmstampaStatistica", "Errore nel salvataggio delle impostazioni su Stampe.xml ", ex)
        Finally
            xmlFile = Nothing
        End Try

    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click

        ' Abort, not Cancel, is what the caller receives when the dialog is dismissed.
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()

    End Sub

    ''' <summary>
    ''' Opens the general filter dialog modally and disposes it afterwards; whether those filters
    ''' apply to the print depends on chkIncludiFiltri.
    ''' </summary>
    Private Sub btnFiltri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFiltri.Click

        Application.DoEvents()
        Dim x As New frmFiltroGenerale

        x.ShowDialog(Me)
        x.Dispose()

    End Sub

    ''' <summary>
    ''' Runs after Load, once the grid and combos are bound, so sort keys and saved season values
    ''' can be applied.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown

        Try

            Cursor.Current = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor

            'ordinamento dei negozi
            grdNegozi.RootTable.SortKeys.Clear()
            ' Ticked ("Scelto") stores are listed first, then the stores are ordered by city.
            grdNegozi.RootTable.SortKeys.Add("Scelto", Janus.Windows.GridEX.SortOrder.Descending)
            grdNegozi.RootTable.SortKeys.Add("Citta", Janus.Windows.GridEX.SortOrder.Ascending)
            grdNegozi.Refresh()
            grdNegozi.MoveFirst()


            ' A saved season missing from the current list must not abort the rest, so its
            ' exception is swallowed.
            Try
                cmbStagione.SelectedValue = mAnno & mStagione


            Catch ex As Exception

            End Try
            Try
                ' Set after cmbStagione so the stored comparison season overrides whatever
                ' cmbStagione_SelectedIndexChanged selected.
                cmbStagionePrecedente.SelectedValue = mAnnoPrecedente & mStagionePrecedente


            Catch ex As Exception

            End Try

        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmStampaStatisticaStagione", "Errore nell'apertura finestra di richiesta stampa.", ex)
        Finally
            Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try


    End Sub

    ''' <summary>
    ''' Size/colour detail is only possible at article level; at any other level the box is cleared
    ''' and locked. Returning to "Articolo" restores bTagliaColore, which holds the loaded or last
    ''' confirmed value, not the last click.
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

    ''' <summary>
    ''' Suppresses the period key so it never reaches the control.
    ''' </summary>
    Private Sub edSogliaReportVenduto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        'Se premuto punto ignoralo
        If e.KeyCode = Keys.OemPeriod Then
            e.SuppressKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' Proposes a comparison season two positions further down the list, or the same position when
    ''' fewer than two items follow. With 10 items, index 7 gives 10-8=2, not below 2, so index 9;
    ''' index 8 gives 1, so index 8.
    ''' </summary>
    Private Sub cmbStagione_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStagione.SelectedIndexChanged
        If ((cmbStagione.Items.Count - (cmbStagione.SelectedIndex + 1)) < 2) Then
            cmbStagionePrecedente.SelectedIndex = cmbStagione.SelectedIndex
        Else
            cmbStagionePrecedente.SelectedIndex = cmbStagione.SelectedIndex + 2
        End If

    End Sub

    ''' <summary>
    ''' Keeps the comparison start date aligned with the first one; clearing the start date also
    ''' unchecks the comparison start.
    ''' </summary>
    Private Sub dtaDaData_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtaDaData.ValueChanged
        If dtaDaData.Value = Nothing Then
            dtaDaDataPrecedente.Checked = False
            Exit Sub
        End If

        dtaDaDataPrecedente.Value = CalcolaDataUnAnnoFa(dtaDaData.Value, 0)
        dtaDaDataPrecedente.Checked = True
    End Sub

    ''' <summary>
    ''' With type 0, returns the date in the previous year with the same week number (Monday-first
    ''' weeks, week 1 containing 1 January) and the same weekday. Any other type returns Now,
    ''' current time included.
    ''' </summary>
    Private Function CalcolaDataUnAnnoFa(ByVal dtaData As Date, ByVal intTipoDiCalcolo As Integer) As Date
        Dim mWeekOfYear As Integer
        Dim mWeekDay As Integer
        Dim intAnno As Integer
        Dim dtaPrimoGiornoAnno As Date

        Select Case intTipoDiCalcolo
            Case 0
                ' For example, Wednesday 13/03/2024 is in week 11 with weekday 3 (Monday = 1).
                mWeekOfYear = DatePart(DateInterval.WeekOfYear, dtaData, FirstDayOfWeek.Monday, FirstWeekOfYear.Jan1)
                mWeekDay = DatePart(DateInterval.Weekday, dtaData, FirstDayOfWeek.Monday, FirstWeekOfYear.Jan1)
                intAnno = dtaData.Year


                ' Starting from 01/01/2023 (a Sunday), which is week 1 under this rule, ten weeks
                ' are added, giving Sunday 12/03/2023.
                dtaPrimoGiornoAnno = New Date(intAnno - 1, 1, 1)


                If (DatePart(DateInterval.WeekOfYear, dtaPrimoGiornoAnno, FirstDayOfWeek.Monday, FirstWeekOfYear.Jan1) = 1) Then
                    dtaPrimoGiornoAnno = DateAdd(DateInterval.WeekOfYear, mWeekOfYear - 1, dtaPrimoGiornoAnno)
                Else
                    dtaPrimoGiornoAnno = DateAdd(DateInterval.WeekOfYear, mWeekOfYear, dtaPrimoGiornoAnno)
                End If

                ' The weekday difference 3-7 = -4 moves 12/03/2023 back to Wednesday 08/03/2023,
                ' also in week 11.
                dtaPrimoGiornoAnno = DateAdd(DateInterval.Day, (mWeekDay - DatePart(DateInterval.Weekday, dtaPrimoGiornoAnno, FirstDayOfWeek.Monday, FirstWeekOfYear.Jan1)), _
                dtaPrimoGiornoAnno)

            Case Else
                dtaPrimoGiornoAnno = Now
        End Select

        Return dtaPrimoGiornoAnno
    End Function

    ''' <summary>
    ''' Keeps the comparison end date aligned with the first one; when the end date is cleared, the
    ''' comparison end date stays checked.
    ''' </summary>
    Private Sub dtaAData_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtaAData.ValueChanged
        If dtaAData.Value = Nothing Then
            dtaADataPrecedente.Checked = True
            Exit Sub
        End If

        dtaADataPrecedente.Value = CalcolaDataUnAnnoFa(dtaAData.Value, 0)
        dtaADataPrecedente.Checked = True


    End Sub

    Private Sub chkConsideraSoloArticoliScontati_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkConsideraSoloArticoliScontati.Click
        bStampaScontiPerFascia = chkConsideraSoloArticoliScontati.Checked
    End Sub

End Class
