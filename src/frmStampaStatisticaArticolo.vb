' Collects and checks the options for an article statistics print, then keeps them in fields that
' the read-only properties expose once the dialog closes with OK. Load reads the saved settings
' from Stampe.xml and pushes them into the controls. Shown sorts the shop grid and sets the mode
' radio buttons, whose CheckedChanged handlers enable or disable the season and date controls.
' There are two modes: a full print up to one date, or a seasonal print for exactly one shop, with
' dates taken from that shop's season. AvviaStampa validates the input, copies the control values
' into the fields, writes them back to Stampe.xml and closes with DialogResult.OK, while Annulla
' closes with Abort.
Imports System.Windows.Forms
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager

Public Class frmStampaStatisticaArticolo

    ''' <summary>
    ''' Stays Nothing until AvviaStampa rebuilds it from the IDs in cell 1 of each checked grid row.
    ''' </summary>
    Private mIDNegozi As List(Of String) = Nothing
    ''' <summary>
    ''' Holds the first two characters of the chosen AnnoStagione value, with mStagione holding the
    ''' third. Shown joins the two to reselect the season.
    ''' </summary>
    Private mAnno As String
    Private mStagione As String
    Private bUsaFiltriGenerali As Boolean
    ''' <summary>
    ''' Holds one of the value keys added in caricaOrdinamentoDati: "disponibilita", "venduto" or
    ''' "pvenduto".
    ''' </summary>
    Private mOrdinamentoDati As String = ""
    Private bDecrescente As Boolean
    Private mDaData As Date
    Private mAData As Date
    Private bStampaStagionale As Boolean = False
    ''' <summary>
    ''' Built in Load by splitting mRaggruppaPer on "-" so the saved grouping can be checked in
    ''' chkCmbGruppi.
    ''' </summary>
    Private mGruppiSelezionati As New List(Of String)
    ''' <summary>
    ''' A hyphen-separated list of grouping names. The default read from XML is "Marchio-Reparto".
    ''' </summary>
    Private mRaggruppaPer As String = Nothing
    Private mOrdinamento As String
    Private dataSet As DataSet
    Private bStampaSoloFigurini As Boolean
    Private bStampaOrdinato As Boolean
    ''' <summary>
    ''' Holds exactly one of "Negozio", "Societa" or "Nessuno". Load maps it back to the matching
    ''' radio button.
    ''' </summary>
    Private mTipoRiepilogo As String = "Nessuno"

    Public ReadOnly Property StampaOrdinato() As Boolean
        Get
            Return bStampaOrdinato
        End Get
    End Property
    Public ReadOnly Property StampaSoloFigurini() As Boolean
        Get
            Return bStampaSoloFigurini
        End Get
    End Property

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

    Public ReadOnly Property usaFiltriGenerali() As Boolean
        Get
            Return bUsaFiltriGenerali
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

    Public ReadOnly Property TipoRiepilogo() As String
        Get
            Return mTipoRiepilogo
        End Get
    End Property

    Public ReadOnly Property ordinamentoDati() As String
        Get
            Return mOrdinamentoDati
        End Get
    End Property

    Public ReadOnly Property decrescente() As Boolean
        Get
            Return bDecrescente
        End Get
    End Property

    ''' <summary>
    ''' In SERVER mode the grid lists every shop from ListaNegozi; otherwise it lists only the shop
    ''' configured in CFGManager.
    ''' </summary>
    Private Sub CaricaNegozi()
        Dim NM As New NegoziManager
        Dim lstNegozi As List(Of NegoziManager.Negozio)
        If CFGManager.Modalita.ToUpper = "SERVER" Then
            lstNegozi = NM.ListaNegozi(False, False)
        Else
            lstNegozi = New List(Of NegoziManager.Negozio)
            lstNegozi.Add(NM.leggiNegozio(CFGManager.IDNegozio))
        End If
        grdNegozi.DataSource = lstNegozi
        ' Marking the selected rows needs the "Negozio" column index, so it is skipped when the
        ' grid has no rows.
        If grdNegozi.GetRows.Length > 0 Then
            NM.ImpostaSelezionatiSuGriglia(grdNegozi, grdNegozi.CurrentTable.Columns("Negozio").Index)
        End If
        lstNegozi = Nothing
        NM = Nothing
    End Sub

    ''' <summary>
    ''' Each item pairs a display text with the key stored in mOrdinamentoDati. Load relies on
    ''' "pvenduto" being at index 2 for its fallback.
    ''' </summary>
    Private Sub caricaOrdinamentoDati()
        cmbOrdinamentoDati.Items.Clear()
        cmbOrdinamentoDati.Items.Add("Disponibilità", "disponibilita")
        cmbOrdinamentoDati.Items.Add("Venduto", "venduto")
        cmbOrdinamentoDati.Items.Add("% venduto", "pvenduto")
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Call AvviaStampa()
    End Sub

    ''' <summary>
    ''' Enter runs the same path as the OK button, and Escape the same path as Annulla.
    ''' </summary>
    Private Sub frmStampaStatisticaStagione_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                btnOK_Click(Me, New EventArgs)
            Case Keys.Escape
                btnAnnulla_Click(Me, New EventArgs)
        End Select
    End Sub

    ''' <summary>
    ''' Makes the first row whose cell 1 text equals IDNegozio the current row. If no row matches,
    ''' the current row is left unchanged.
    ''' </summary>
    Public Sub settaCurrentRow(ByVal IDNegozio As String)
        Dim row As Janus.Windows.GridEX.GridEXRow
        For Each row In grdNegozi.GetRows
            If row.Cells(1).Value.ToString = IDNegozio Then
                grdNegozi.Row = row.Position
                ' Lets the grid repaint the new current row before returning.
                Application.DoEvents()
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each failed check shows a message and returns with the dialog still open. Only after every
    ''' check and the user's confirmation are the fields overwritten.
    ''' </summary>
    Private Sub AvviaStampa()
        Dim NM As DorvoRio.Manager.NegoziManager
        ' At least one shop must be checked in either mode.
        If grdNegozi.GetCheckedRows.Count = 0 Then
            frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Return
        Else

            ' Seasonal mode needs a season, both dates, and a start that is not after the end.
            ' Equal dates pass the check.
            If optStampaStagione.Checked Then
                If cmbStagione.SelectedIndex < 0 Then
                    frmMsgBox.MostraMessaggio("Attenzione: selezionare una Stagione.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    Return
                End If
                If dtaDaData.IsNullDate Or dtaAData.IsNullDate Then
                    frmMsgBox.MostraMessaggio("Attenzione: intervallo non corretto.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    Return
                End If

                If dtaDaData.Value > dtaAData.Value Then
                    frmMsgBox.MostraMessaggio("Attenzione: la data di inizio deve essere minore della data di fine.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    Return
                End If

                If Not frmMsgBox.MostraMessaggio("Hai richiesto la Stampa PER LA STAGIONE '" & cmbStagione.SelectedValue.ToString & _
                                             "' nel periodo dal " & dtaDaData.Value.ToShortDateString & " al " & dtaAData.Value.ToShortDateString & "." & vbCrLf & "Continuare ?", _
                                             frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, Nothing, Nothing) Then
                    Return
                End If
            Else
                ' Full mode uses only the end date. The start date is nulled and disabled by
                ' optStampaCompleta_CheckedChanged.
                If dtaAData.IsNullDate Then
                    frmMsgBox.MostraMessaggio("Attenzione: selezionare la data.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    Return
                End If
                If Not frmMsgBox.MostraMessaggio("Hai richiesto la Stampa ALLA DATA " &
                                            dtaAData.Value.ToShortDateString & "." & vbCrLf & "Continuare ?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, Nothing, Nothing) Then
                    Return
                End If
            End If

            Try
                ' The dialog is hidden before the work starts. On an exception it is shown again
                ' with the error message.
                Me.Visible = False
                Application.DoEvents()
                Cursor.Current = Cursors.WaitCursor

                ' Rebuilt from scratch on each attempt, so a retry after an error does not keep
                ' IDs from before.
                mIDNegozi = New List(Of String)
                Dim rowState As Janus.Windows.GridEX.GridEXRow
                For Each rowState In grdNegozi.GetCheckedRows
                    mIDNegozi.Add(rowState.Cells(1).Value.ToString)
                Next
                NM = New DorvoRio.Manager.NegoziManager
                NM.setSelezionati(mIDNegozi)
                NM = Nothing

                ' A value such as "24E" gives mAnno "24" and mStagione "E". Values of two
                ' characters or fewer, or no selection, give empty strings for both.
                If Not cmbStagione.SelectedItem Is Nothing Then
                    If cmbStagione.SelectedItem.Value.ToString.Length > 2 Then
                        mAnno = cmbStagione.SelectedItem.Value.ToString.Substring(0, 2)
                        mStagione = cmbStagione.SelectedItem.Value.ToString.Substring(2, 1)
                    Else
                        mAnno = ""
                        mStagione = ""
                    End If
                Else
                    mAnno = ""
                    mStagione = ""
                End If

                If optRiepilogaNegozio.Checked Then
                    mTipoRiepilogo = "Negozio"
                ElseIf optRiepilogaSocieta.Checked Then
                    mTipoRiepilogo = "Societa"
                Else
                    mTipoRiepilogo = "Nessuno"
                End If


                bUsaFiltriGenerali = chkIncludiFiltri.Checked
                ' If nothing is selected, ToString on a Nothing SelectedValue throws, and the
                ' Catch below handles it. Load makes sure an item is selected.
                mOrdinamentoDati = cmbOrdinamentoDati.SelectedValue.ToString
                bDecrescente = optDescrescente.Checked

                mDaData = dtaDaData.Value
                mAData = dtaAData.Value

                bStampaStagionale = optStampaStagione.Checked

                ' cmbOrdinamento and chkCmbGruppi are read through viewReports, and the result is
                ' saved as general settings shared with viewReports, apart from Stampe.xml.
                mOrdinamento = cmbOrdinamento.SelectedItem.Value.ToString
                mRaggruppaPer = viewReports.leggiComboRaggruppamenti(chkCmbGruppi, mRaggruppaPer)
                viewReports.salvaImpostazioniGenerali(mOrdinamento, mRaggruppaPer)

                bStampaSoloFigurini = chkSoloFigurini.Checked
                bStampaOrdinato = chkStampaOrdinato.Checked

                ' SalvaImpostazioniInXml logs its own errors and does not rethrow them, so a
                ' failed save still closes the dialog with OK.
                SalvaImpostazioniInXml()
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            Catch ex As Exception
                ' DialogResult is not set here, so the dialog reappears and the user can correct
                ' the input and retry.
                Me.Visible = True
                frmMsgBox.MostraMessaggio("Errore nell'impostazione dei dati di richiesta stampa.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                fendalia.common.MyLog.SystemError("frmStampaStatisticaFigurini", "Errore nell'impostazione dei dati di richiesta stampa.", ex)
            Finally
                ' Runs on both success and failure so the wait cursor never stays on.
                Cursor.Current = Cursors.Default
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub


    ''' <summary>
    ''' The saved settings must be loaded before any control is filled, because each control below
    ''' is set from the fields that CaricaImpostazioniDaXml fills.
    ''' </summary>
    Private Sub frmStampaStatisticaStagione_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor

            Me.Owner = frmDorvoRio
            frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

            ' These are seeds only. Date.TryParse in CaricaImpostazioniDaXml overwrites them, and
            ' on a parse failure it leaves DateTime.MinValue.
            mDaData = Now.Date
            mAData = Now.Date
            CaricaImpostazioniDaXml()
            viewReports.CaricaNegozi(grdNegozi)
            ' The season list comes from viewReports.caricaAnnoStagioneDaMovimenti. Display text
            ' and value are the same AnnoStagione column.
            cmbStagione.DataMember = "table"
            cmbStagione.DataSource = viewReports.caricaAnnoStagioneDaMovimenti(Nothing)
            cmbStagione.DisplayMember = "AnnoStagione"
            cmbStagione.ValueMember = "AnnoStagione"

            ' In seasonal mode the end date is set later from the shop's season. A year of 1 means
            ' the saved date failed to parse, so today is used.
            If Not bStampaStagionale Then
                If mAData.Year = 1 Then mAData = Now.Date
                dtaAData.Value = mAData
            End If
            chkIncludiFiltri.Checked = bUsaFiltriGenerali
            caricaOrdinamentoDati()
            cmbOrdinamentoDati.SelectedValue = mOrdinamentoDati
            ' An unknown or empty saved key selects nothing, so index 2 ("% venduto") is chosen
            ' instead.
            If cmbOrdinamentoDati.SelectedItem Is Nothing Then cmbOrdinamentoDati.SelectedIndex = 2
            optDescrescente.Checked = bDecrescente
            optCrescente.Checked = Not bDecrescente

            ' mRaggruppaPer read from XML can be replaced here by the general settings before it
            ' is split.
            viewReports.caricaImpostazioniGenerali(mOrdinamento, mRaggruppaPer)
            cmbOrdinamento.SelectedValue = mOrdinamento
            viewReports.caricaComboRaggruppamenti(chkCmbGruppi, False, False)

            ' For example, "Marchio-Reparto" becomes the two values "Marchio" and "Reparto", which
            ' are checked in the combo.
            mGruppiSelezionati = Split(mRaggruppaPer, "-").ToList

            chkCmbGruppi.CheckedValues = mGruppiSelezionati.ToArray

            chkSoloFigurini.Checked = bStampaSoloFigurini
            chkStampaOrdinato.Checked = bStampaOrdinato

            If mTipoRiepilogo = "Negozio" Then
                optRiepilogaNegozio.Checked = True
            ElseIf mTipoRiepilogo = "Societa" Then
                optRiepilogaSocieta.Checked = True
            Else
                optRiepilogaNessuno.Checked = True
            End If

        Catch ex As Exception
            ' Errors are only logged, so the form still opens with whatever controls were filled
            ' before the failure.
            fendalia.common.MyLog.SystemError("frmStampaStatisticaFigurini", "Errore nell'apertura finestra di richiesta stampa.", ex)
        Finally
            Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Each GetNodeDefault returns the stored string or the given default. The Boolean fields take
    ''' the strings through VB's implicit conversion, so a non-Boolean stored value throws. That
    ''' leaves the later fields at their earlier values.
    ''' </summary>
    Private Sub CaricaImpostazioniDaXml()
        Dim FileXml As New XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Try

            mAnno = FileXml.GetNodeDefault("frmStampaStatisticaFigurini", "Anno", "")
            mStagione = FileXml.GetNodeDefault("frmStampaStatisticaFigurini", "Stagione", "")
            bStampaStagionale = FileXml.GetNodeDefault("frmStampaStatisticaFigurini", "StampaStagionale", "False")
            ' Dates are written with ToShortDateString and parsed back with the current culture,
            ' so a changed date format makes the parse fail and yields the MinValue that Load
            ' checks for.
            Date.TryParse(FileXml.GetNodeDefault("frmStampaStatisticaFigurini", "dtDaData", Now.ToShortDateString), mDaData)
            Date.TryParse(FileXml.GetNodeDefault("frmStampaStatisticaFigurini", "dtAData", Now.ToShortDateString), mAData)
            mRaggruppaPer = FileXml.GetNodeDefault("frmStampaStatisticaFigurini", "grdRaggruppaPer", "Marchio-Reparto")

            bStampaSoloFigurini = FileXml.GetNodeDefault("frmStampaStatisticaFigurini", "chkSoloFigurini", "True")
            bStampaOrdinato = FileXml.GetNodeDefault("frmStampaStatisticaFigurini", "chkStampaOrdinato", "False")
            mOrdinamentoDati = FileXml.GetNodeDefault("frmStampaStatisticaFigurini", "OrdineDati", "pvenduto")
            bDecrescente = FileXml.GetNodeDefault("frmStampaStatisticaFigurini", "optDescrescente", "True")
            bUsaFiltriGenerali = FileXml.GetNodeDefault("frmStampaStatisticaFigurini", "chkUsaFiltri", "False")

            mTipoRiepilogo = FileXml.GetNodeDefault("frmStampaStatisticaFigurini", "TipoRiepilogo", "Nessuno")

        Catch ex As Exception
            MyLog.SystemError("frmStampaStatisticaFigurini", "Errore nel caricamento delle impostazioni da Stampe.xml ", ex)
        Finally
            FileXml = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same "frmStampaStatisticaFigurini" section and the same key names as
    ''' CaricaImpostazioniDaXml. A renamed key here must be renamed there too, or the setting falls
    ''' back to its default.
    ''' </summary>
    Private Sub SalvaImpostazioniInXml()
        Dim FileXml As New XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Try

            FileXml.SetNodeValue("frmStampaStatisticaFigurini", "Anno", mAnno)
            FileXml.SetNodeValue("frmStampaStatisticaFigurini", "Stagione", mStagione)
            ' Booleans are stored as "True" or "False", the form the loader converts back.
            FileXml.SetNodeValue("frmStampaStatisticaFigurini", "StampaStagionale", bStampaStagionale.ToString())
            FileXml.SetNodeValue("frmStampaStatisticaFigurini", "chkUsaFiltri", bUsaFiltriGenerali.ToString)

            FileXml.SetNodeValue("frmStampaStatisticaFigurini", "dtDaData", mDaData.ToShortDateString)
            FileXml.SetNodeValue("frmStampaStatisticaFigurini", "dtAData", mAData.ToShortDateString)

            FileXml.SetNodeValue("frmStampaStatisticaFigurini", "grdRaggruppaPer", mRaggruppaPer.ToString)

            FileXml.SetNodeValue("frmStampaStatisticaFigurini", "chkSoloFigurini", bStampaSoloFigurini.ToString)
            FileXml.SetNodeValue("frmStampaStatisticaFigurini", "chkStampaOrdinato", bStampaOrdinato.ToString)
            FileXml.SetNodeValue("frmStampaStatisticaFigurini", "OrdineDati", mOrdinamentoDati)
            FileXml.SetNodeValue("frmStampaStatisticaFigurini", "optDescrescente", bDecrescente.ToString)


            FileXml.SetNodeValue("frmStampaStatisticaFigurini", "TipoRiepilogo", mTipoRiepilogo)

        Catch ex As Exception
            MyLog.SystemError("frmStampaStatisticaFigurini", "Errore nel salvataggio delle impostazioni su Stampe.xml ", ex)
        Finally
            FileXml = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Abort, not Cancel, is the result that marks a cancelled request.
    ''' </summary>
    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    Public Sub New()

        Me.InitializeComponent()

    End Sub

    ''' <summary>
    ''' Opens the general filter dialog modally and disposes it right after it closes.
    ''' </summary>
    Private Sub btnFiltri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFiltri.Click
        Application.DoEvents()
        With New frmFiltroGenerale
            .ShowDialog(Me)
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Only a newly checked row triggers the single-shop rule. Unchecking just refreshes the grid.
    ''' </summary>
    Private Sub grdNegozi_RowCheckStateChanged(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowCheckStateChangeEventArgs) Handles grdNegozi.RowCheckStateChanged
        If e.CheckState = Janus.Windows.GridEX.RowCheckState.Checked Then
            Call ControllaSelezioneNegozi(e)
        End If
        grdNegozi.Refresh()
    End Sub

    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor

            grdNegozi.RootTable.SortKeys.Clear()
            ' Checked shops ("Scelto") sort to the top, then the rest by city.
            grdNegozi.RootTable.SortKeys.Add("Scelto", Janus.Windows.GridEX.SortOrder.Descending)
            grdNegozi.RootTable.SortKeys.Add("Citta", Janus.Windows.GridEX.SortOrder.Ascending)
            grdNegozi.Refresh()
            grdNegozi.MoveFirst()

            ' Setting these raises the CheckedChanged handlers, which enable or disable the date
            ' and season controls. Seasonal mode also reloads the season dates.
            optStampaCompleta.Checked = Not (bStampaStagionale)
            optStampaStagione.Checked = bStampaStagionale

            Try
                ' Selecting the season raises SelectedValueChanged, which loads that season's
                ' dates in seasonal mode. A saved value missing from the list is ignored by the
                ' empty Catch.
                cmbStagione.SelectedValue = mAnno & mStagione
            Catch ex As Exception
            End Try
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmStampaStatisticaFigurini", "Errore nell'apertura finestra di richiesta stampa.", ex)
        Finally
            Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Leaving seasonal mode is handled by optStampaCompleta_CheckedChanged, which disables these
    ''' controls again.
    ''' </summary>
    Private Sub optStampaStagione_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optStampaStagione.CheckedChanged
        If optStampaStagione.Checked Then
            Label2.Enabled = True
            Label5.Enabled = True
            cmbStagione.Enabled = True
            Call CaricaImpostazioniStagione()
        End If
    End Sub

    ''' <summary>
    ''' Fills the date range from the checked shop's season definition. Afterwards the dates are
    ''' either both set or both null, and AvviaStampa rejects null dates.
    ''' </summary>
    Private Sub CaricaImpostazioniStagione()
        If optStampaStagione.Checked Then
            Dim nm As New DorvoRio.Manager.NegoziManager
            ' More than one checked shop is not allowed in this mode. All shops are unchecked and
            ' the season cleared, so the user must pick again.
            If grdNegozi.GetCheckedRows.Length > 1 Then
                frmMsgBox.MostraMessaggio("La stampa stagionale prevede la stampa di un singolo negozio!" & vbCrLf & _
                                            "Selezionare un solo negozio prima di procedere.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                grdNegozi.UnCheckAllRecords()
                grdNegozi.Refresh()
                cmbStagione.SelectedIndex = -1
            End If
            ' Once a season is chosen, both dates become non-null before they are filled from the
            ' shop's data.
            If Not cmbStagione.SelectedIndex = -1 Then
                dtaDaData.IsNullDate = False
                dtaAData.IsNullDate = False
                If grdNegozi.GetCheckedRows.Length = 1 Then
                    Dim rowState As Janus.Windows.GridEX.GridEXRow
                    For Each rowState In grdNegozi.GetCheckedRows
                        Dim n As DorvoRio.Manager.NegoziManager.Negozio
                        ' The shop is read by the "Negozio" cell value, and its seasons are loaded
                        ' before they are searched.
                        n = nm.leggiNegozio(rowState.Cells("Negozio").Value)
                        n.CaricaStagioni()
                        Dim trovato As Boolean
                        If Not cmbStagione.SelectedIndex = -1 Then
                            For Each s As DorvoRio.Manager.Stagione In n.Stagioni
                                ' The match is on the full AnnoStagione string. A season with no
                                ' end date uses the current moment as its end.
                                If CStr(cmbStagione.SelectedValue) = s.AnnoStagione Then
                                    dtaDaData.Value = s.DataInizio
                                    If s.DataFine IsNot Nothing Then
                                        dtaAData.Value = s.DataFine
                                    Else
                                        dtaAData.Value = Now
                                    End If
                                    trovato = True
                                End If
                            Next
                            ' With no matching season, the dates are nulled so the print cannot
                            ' start until another season or shop is chosen.
                            If Not trovato Then
                                dtaDaData.IsNullDate = True
                                dtaAData.IsNullDate = True
                                frmMsgBox.MostraMessaggio("Stagione non definita per il negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                            End If
                        End If
                    Next
                Else
                    ' With no shop checked, the season selection is cleared.
                    cmbStagione.SelectedIndex = -1
                End If
            Else
                ' With no season chosen, both dates are nulled.
                dtaDaData.IsNullDate = True
                dtaAData.IsNullDate = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Full mode hides the start date and season. The end date is reset to mAData, which holds the
    ''' saved date or today.
    ''' </summary>
    Private Sub optStampaCompleta_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optStampaCompleta.CheckedChanged

        If optStampaCompleta.Checked Then
            Label2.Enabled = False
            Label5.Enabled = False
            dtaDaData.IsNullDate = True
            dtaDaData.Enabled = False
            cmbStagione.Enabled = False
            dtaAData.IsNullDate = False
            dtaAData.Value = mAData
        End If
    End Sub

    ''' <summary>
    ''' Changing the season reloads the dates only in seasonal mode. In full mode the selection is
    ''' kept but not used for dates.
    ''' </summary>
    Private Sub cmbStagione_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStagione.SelectedValueChanged
        If optStampaStagione.Checked Then
            Call CaricaImpostazioniStagione()
        End If
    End Sub
    
    ''' <summary>
    ''' In seasonal mode, checking a shop unchecks every checked row, including the new one, then
    ''' checks e.Row again. For example, with shop A checked, checking B leaves only B checked. The
    ''' season dates are then reloaded for B.
    ''' </summary>
    Private Sub ControllaSelezioneNegozi(ByVal e As Janus.Windows.GridEX.RowCheckStateChangeEventArgs)
        If optStampaStagione.Checked Then
            For Each Riga As Janus.Windows.GridEX.GridEXRow In grdNegozi.GetCheckedRows
                Riga.CheckState = Janus.Windows.GridEX.RowCheckState.Unchecked
            Next
            grdNegozi.Refresh()
            If Not e.Row Is Nothing Then
                e.Row.CheckState = Janus.Windows.GridEX.RowCheckState.Checked
                grdNegozi.Refresh()
                Call CaricaImpostazioniStagione()
            End If
        End If

    End Sub

End Class
