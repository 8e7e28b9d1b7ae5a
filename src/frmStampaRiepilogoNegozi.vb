' Collects the options for a per-store summary print: which stores, season, date range, detail
' level, grouping and sort order. Callers read these through read-only properties after the dialog
' closes. On load it fills the grid and combos and restores the last-used values from Stampe.xml
' and from the shared report settings in viewReports. It then sets the controls from those values.
' On confirm, AvviaStampa checks the store selection, copies the control values into the fields,
' records the chosen stores, saves the settings back and closes with DialogResult OK. Cancel
' closes with Abort instead.
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager

Public Class frmStampaRiepilogoNegozi

    ''' <summary>
    ''' Stays Nothing until AvviaStampa fills it with the column-1 value of each checked row, so
    ''' IDNegozio is Nothing unless the dialog was confirmed.
    ''' </summary>
    Private mIDNegozi As List(Of String) = Nothing
    ''' <summary>
    ''' Two-character year and one-character season code, split from the season combo value in
    ''' AvviaStampa; both are empty when no season is chosen.
    ''' </summary>
    Private mAnno, mStagione As String
    Private bUsaFiltriGenerali As Boolean
    Private mDettaglioFinoA As String
    Private bRiepilogo As Boolean = False
    Private bTagliaColore As Boolean
    ''' <summary>
    ''' Short-date strings of the two date pickers, or empty when a picker is unchecked; they stay
    ''' Nothing until AvviaStampa runs.
    ''' </summary>
    Private dtaA As String = Nothing
    Private dtaDA As String = Nothing

    ''' <summary>
    ''' Raw picker values and checked flags; these are what Stampe.xml stores, while dtaDA/dtaA are
    ''' what callers read.
    ''' </summary>
    Private mDaData, mAData As Date
    Private bDaData, bAData As Boolean

    ''' <summary>
    ''' Built by splitting mRaggruppaPer on "-", and only used to pre-check the grouping combo on
    ''' load.
    ''' </summary>
    Private mGruppiSelezionati As New List(Of String)
    ''' <summary>
    ''' Dash-separated grouping string, loaded from and saved to the shared report settings rather
    ''' than Stampe.xml.
    ''' </summary>
    Private mRaggruppaPer As String = Nothing
    Private mOrdinamento As String

    Private cmdLeggiDate, cmdScriviDate As System.Data.Common.DbCommand

    ReadOnly Property IDNegozio() As List(Of String)
        Get
            Return mIDNegozi
        End Get
    End Property

    ReadOnly Property dataDa() As String
        Get
            Return dtaDA
        End Get
    End Property
    ReadOnly Property dataA() As String
        Get
            Return dtaA
        End Get
    End Property

    ReadOnly Property Anno() As String
        Get
            Return mAnno
        End Get
    End Property
    ReadOnly Property Stagione() As String
        Get
            Return mStagione
        End Get
    End Property
    ReadOnly Property usaFiltriGenerali() As Boolean
        Get
            Return bUsaFiltriGenerali
        End Get
    End Property


    ReadOnly Property stampaRiepilogativa() As Boolean
        Get
            Return bRiepilogo
        End Get
    End Property
    ReadOnly Property DettaglioFinoA() As String
        Get
            Return mDettaglioFinoA
        End Get
    End Property
    ReadOnly Property RaggruppaPer() As String
        Get
            Return mRaggruppaPer
        End Get
    End Property

    ReadOnly Property OrdinaPer() As String
        Get
            Return mOrdinamento
        End Get
    End Property

    ''' <summary>
    ''' Each GetNodeDefault call supplies a fallback when the node is missing. The string results
    ''' for the flag fields are converted to Boolean on assignment.
    ''' </summary>
    Private Sub CaricaImpostazioniDaXml()
        Dim xmlFile As New fendalia.common.XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Try
            mAnno = xmlFile.GetNodeDefault("stampaRiepilogoNegozi", "Anno", "")
            mStagione = xmlFile.GetNodeDefault("stampaRiepilogoNegozi", "Stagione", "")
            mDettaglioFinoA = xmlFile.GetNodeDefault("stampaRiepilogoNegozi", "Dettaglio", "Articolo")
            bTagliaColore = xmlFile.GetNodeDefault("stampaRiepilogoNegozi", "chkTagliaColore", "False")
            bRiepilogo = xmlFile.GetNodeDefault("stampaRiepilogoNegozi", "chkRiepilogo", "False")
            bUsaFiltriGenerali = xmlFile.GetNodeDefault("stampaRiepilogoNegozi", "chkUsaFiltri", "False")
            bDaData = xmlFile.GetNodeDefault("stampaRiepilogoNegozi", "chkDaData", "False")
            bAData = xmlFile.GetNodeDefault("stampaRiepilogoNegozi", "chkAData", "False")
            ' If the stored text does not parse, TryParse leaves mDaData at year 1; the Load
            ' handler treats year 1 as "no saved date" and substitutes a default.
            Date.TryParse(xmlFile.GetNodeDefault("stampaRiepilogoNegozi", "dtDaData", Now.ToShortDateString), mDaData)
            Date.TryParse(xmlFile.GetNodeDefault("stampaRiepilogoNegozi", "dtAData", Now.ToShortDateString), mAData)

        Catch ex As Exception
            ' Errors are logged and swallowed, so fields read before the failure keep their new
            ' values and the rest keep what they had.
            MyLog.SystemError("frmstampaStatistica", "Errore nel caricamento delle impostazioni da Stampe.xml ", ex)
        Finally
            xmlFile = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Writes the same keys that CaricaImpostazioniDaXml reads, so the next opening restores them;
    ''' it must run after AvviaStampa has copied the controls into the fields.
    ''' </summary>
    Private Sub SalvaImpostazioniInXml()
        Dim xmlFile As New fendalia.common.XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Try
            xmlFile.SetNodeValue("stampaRiepilogoNegozi", "Anno", mAnno)
            xmlFile.SetNodeValue("stampaRiepilogoNegozi", "Stagione", mStagione)
            xmlFile.SetNodeValue("stampaRiepilogoNegozi", "Dettaglio", mDettaglioFinoA)
            xmlFile.SetNodeValue("stampaRiepilogoNegozi", "chkTagliaColore", bTagliaColore.ToString)
            xmlFile.SetNodeValue("stampaRiepilogoNegozi", "chkRiepilogo", bRiepilogo.ToString)
            xmlFile.SetNodeValue("stampaRiepilogoNegozi", "chkUsaFiltri", bUsaFiltriGenerali.ToString)
            xmlFile.SetNodeValue("stampaRiepilogoNegozi", "dtDaData", mDaData.ToShortDateString)
            xmlFile.SetNodeValue("stampaRiepilogoNegozi", "dtAData", mAData.ToShortDateString)
            xmlFile.SetNodeValue("stampaRiepilogoNegozi", "chkDaData", bDaData.ToString)
            xmlFile.SetNodeValue("stampaRiepilogoNegozi", "chkAData", bAData.ToString)

        Catch ex As Exception
            MyLog.SystemError("frmstampaStatistica", "Errore nel salvataggio delle impostazioni su Stampe.xml ", ex)
        Finally
            xmlFile = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' In SERVER mode the grid gets every store; otherwise it gets only the configured store.
    ''' NegoziManager then re-checks rows by the "Negozio" column.
    ''' </summary>
    Private Sub CaricaNegozi()
        Dim mList As List(Of Manager.NegoziManager.Negozio)
        Dim o As New NegoziManager
        If CFGManager.Modalita.ToUpper = "SERVER" Then
            mList = o.ListaNegozi(False, False)
        Else
            mList = New List(Of NegoziManager.Negozio)
            mList.Add(o.leggiNegozio(CFGManager.IDNegozio))
        End If
        grdNegozi.DataSource = mList
        ' Skipped on an empty list, where there are no rows to mark.
        If grdNegozi.GetRows.Length > 0 Then
            o.ImpostaSelezionatiSuGriglia(grdNegozi, grdNegozi.CurrentTable.Columns("Negozio").Index)
        End If
        mList = Nothing
        o = Nothing
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        AvviaStampa()
    End Sub

    Private Sub frmStampaRiepilogoNegozi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        '-Podendo settare il keyPreview true, qualunque sia il control
        'che ha il focus, il form rileverà l'evento, e gestirà gli stessi tasti
        'riportati nei vari frame degli elementi del form.
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter goes through the same validation as the OK button, so it cannot close the
                ' dialog with no store checked.
                btnOK_Click(Me, New EventArgs)
            Case Keys.Escape
                btnAnnulla_Click(Me, New EventArgs)
        End Select
    End Sub
    ''' <summary>
    ''' Makes current the first row whose column-1 value equals the given ID; when nothing matches,
    ''' the current row is left unchanged.
    ''' </summary>
    Public Sub settaCurrentRow(ByVal IDNegozio As String)
        For Each row As Janus.Windows.GridEX.GridEXRow In grdNegozi.GetRows
            If row.Cells(1).Value.ToString = IDNegozio Then
                grdNegozi.Row = row.Position
                Application.DoEvents()
                Exit For
            End If
        Next

    End Sub
    Private Sub AvviaStampa()
        Dim mNeg As Manager.NegoziManager

        ' With no store checked a message is shown and the dialog stays open with no field
        ' changed.
        If grdNegozi.GetCheckedRows.Length = 0 Then
            frmMsgBox.MostraMessaggio("Nessun negozio selezionato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Exit Sub
        End If

        ' The three-store limit applies only to the detailed print. For example, four checked
        ' stores with chkRiepilogo unchecked are refused, while the same four with it checked
        ' pass.
        If Not chkRiepilogo.Checked AndAlso grdNegozi.GetCheckedRows.Length > 3 Then
            frmMsgBox.MostraMessaggio("Selezionare al massimo 3 negozi.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Exit Sub
        End If


        ' Hides the form before the work below; DoEvents lets the hide be painted at once.
        Me.Visible = False
        Application.DoEvents()

        mIDNegozi = New List(Of String)
        For Each x As Janus.Windows.GridEX.GridEXRow In grdNegozi.GetCheckedRows
            mIDNegozi.Add(x.Cells(1).Value.ToString)
        Next
        mNeg = New Manager.NegoziManager
        ' Hands the checked IDs to NegoziManager to record as the current selection.
        mNeg.setSelezionati(mIDNegozi)
        mNeg = Nothing

        If dtaDaData.Checked Then
            dtaDA = dtaDaData.Value.ToShortDateString
        Else
            dtaDA = ""
        End If

        If dtaAData.Checked Then
            dtaA = dtaAData.Value.ToShortDateString
        Else
            dtaA = ""
        End If

        Me.Visible = False
        Application.DoEvents()

        ' The combo value is year digits followed by a season letter, e.g. "24A" gives mAnno "24"
        ' and mStagione "A". Requiring more than two characters keeps Substring(2, 1) in range; a
        ' shorter value or no selection clears both.
        If Not cmbStagione.SelectedItem Is Nothing AndAlso cmbStagione.SelectedItem.Value.ToString.Length > 2 Then
            mAnno = cmbStagione.SelectedItem.Value.ToString.Substring(0, 2)
            mStagione = cmbStagione.SelectedItem.Value.ToString.Substring(2, 1)
        Else
            mAnno = ""
            mStagione = ""
        End If

        mDaData = dtaDaData.Value
        bDaData = dtaDaData.Checked
        mAData = dtaAData.Value
        bAData = dtaAData.Checked
        bUsaFiltriGenerali = chkIncludiFiltri.Checked
        bUsaFiltriGenerali = chkIncludiFiltri.Checked

        mDettaglioFinoA = cmbDettaglioFinoA.SelectedValue
        bTagliaColore = chkDettaglio.Checked

        mDaData = dtaDaData.Value
        mAData = dtaAData.Value
        bDaData = dtaDaData.Checked
        bAData = dtaAData.Checked
        bRiepilogo = chkRiepilogo.Checked


        ' Ordering and grouping are shared with other reports through viewReports, so they are
        ' saved there and not in Stampe.xml.
        mOrdinamento = cmbOrdinamento.SelectedItem.Value.ToString
        mRaggruppaPer = viewReports.leggiComboRaggruppamenti(chkCmbGruppi, mRaggruppaPer)
        'salva le impostazioni relative all'ordinamento e al raggrupamento
        viewReports.salvaImpostazioniGenerali(mOrdinamento, mRaggruppaPer)
        'esegue i controlli per velocizzare la creazione dei report
        viewReports.controllaRaggruppamentiDettaglio(mRaggruppaPer, mDettaglioFinoA)

        'salva le impostazioni specifiche del report nel [file stampe.xml]
        SalvaImpostazioniInXml()

        ' OK marks the confirmed path; btnAnnulla sets Abort, so callers can tell the two apart.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Display and value both use "AnnoStagione", so the selected value is the combined code that
    ''' AvviaStampa splits; the empty SelectedValue starts with nothing chosen until Load applies
    ''' the saved one.
    ''' </summary>
    Private Sub CaricaAnniStagioni()
        cmbStagione.DataMember = "table"
        'dai movimenti carichi e scarichi
        cmbStagione.DataSource = viewReports.caricaAnnoStagioneDaMovimenti(Nothing) 'usecodici = solo scarichi
        cmbStagione.DisplayMember = "AnnoStagione"
        cmbStagione.ValueMember = "AnnoStagione"
        cmbStagione.SelectedValue = ""
    End Sub
    ''' <summary>
    ''' Order matters here: defaults are set first, then CaricaImpostazioniDaXml overrides them with
    ''' saved values, and each combo is filled before its saved value is assigned.
    ''' </summary>
    Private Sub frmStampaRiepilogoNegozi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cursor.Current = Cursors.WaitCursor

            Owner = frmDorvoRio
            frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

            bUsaFiltriGenerali = False
            mDaData = Now
            mAData = Now
            viewReports.CaricaNegozi(grdNegozi)
            CaricaAnniStagioni()
            CaricaImpostazioniDaXml()

            viewReports.caricaImpostazioniGenerali(mOrdinamento, mRaggruppaPer)
            cmbOrdinamento.SelectedValue = mOrdinamento
            viewReports.caricaComboRaggruppamenti(chkCmbGruppi, False, False)
            'leggere il mRaggruppaPer, splittarlo e passare gli id di ogni valore
            mGruppiSelezionati = Split(mRaggruppaPer, "-").ToList
            'utilizzare il nuovo metodo checkedValues
            chkCmbGruppi.CheckedValues = mGruppiSelezionati.ToArray



            ' Rebuilds the combined code, e.g. "24" & "A" gives "24A"; two empty strings leave
            ' nothing selected.
            cmbStagione.SelectedValue = mAnno & mStagione

            '****************************************************
            'preimposta valore dataDa e dataA con default su mesi
            '****************************************************
            Dim d As New Date
            Dim e2 As TimeSpan
            ' Year 1 means no usable saved start date. The default is the first day of the
            ' previous month, e.g. the 15th of March gives the 1st of February, and January gives
            ' the 1st of December of the prior year. Subtracting e2 from Now lands back on that
            ' first day, and .Date drops the time.
            If mDaData.Year = 1 Then
                If Now.Month = 1 Then
                    e2 = Now - New Date(Now.Year - 1, 12, 1)
                Else
                    e2 = Now - New Date(Now.Year, Now.Month - 1, 1)
                End If
                mDaData = (Now - e2).Date
            End If
            dtaDaData.Value = mDaData
            dtaDaData.Checked = bDaData

            ' A missing end date defaults to today.
            If mAData.Year = 1 Then
                mAData = Now.Date

            End If
            dtaAData.Value = mAData
            dtaAData.Checked = bAData

            ' When the configuration disables size/colour detail, the option is forced off and
            ' hidden, so it is also saved as False.
            If CFGManager.DisabilitaTagliaColore Then
                bTagliaColore = False
                chkDettaglio.Visible = False
            End If
            chkDettaglio.Checked = bTagliaColore

            viewReports.caricaComboDettaglio(cmbDettaglioFinoA, False, False, False)
            ' The item is looked up by the saved detail level, which defaults to "Articolo" when
            ' Stampe.xml has none.
            cmbDettaglioFinoA.SelectedItem = cmbDettaglioFinoA.Items(mDettaglioFinoA)

            chkRiepilogo.Checked = bRiepilogo
            chkIncludiFiltri.Checked = bUsaFiltriGenerali


        Catch ex As Exception
            ' A load error is logged, and the form still opens with whatever was set before the
            ' failure.
            MyLog.SystemError("frmStampaRiepilogoNegozi", "Errore nel caricamento del form ", ex)
        Finally
            Cursor.Current = Cursors.Default

        End Try
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' The filter dialog is modal and its choices are not read here; chkIncludiFiltri only records
    ''' whether to apply them.
    ''' </summary>
    Private Sub btnFiltri_Click(sender As Object, e As EventArgs) Handles btnFiltri.Click
        Application.DoEvents()
        Dim f As New frmFiltroGenerale
        f.ShowDialog(Me)
        f.Dispose()
    End Sub
    Private Sub grdNegozi_RowCheckStateChanged(sender As Object, e As Janus.Windows.GridEX.RowCheckStateChangeEventArgs) Handles grdNegozi.RowCheckStateChanged
        ' Redraws the grid after each check change.
        grdNegozi.Refresh()
    End Sub
    ''' <summary>
    ''' Runs after Load has filled the grid. Checked stores ("Scelto" descending) are sorted to the
    ''' top, then by city, and the cursor moves to the first row, so pre-selected stores show first.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        grdNegozi.RootTable.SortKeys.Clear()
        grdNegozi.RootTable.SortKeys.Add("Scelto", Janus.Windows.GridEX.SortOrder.Descending)
        grdNegozi.RootTable.SortKeys.Add("Citta", Janus.Windows.GridEX.SortOrder.Ascending)
        grdNegozi.Refresh()
        grdNegozi.MoveFirst()
    End Sub

    Private Sub cmbDettaglioFinoA_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbDettaglioFinoA.SelectedValueChanged
        ' Size/colour detail only makes sense at "Articolo" level, so other levels uncheck and
        ' disable it. Going back restores bTagliaColore, which holds the loaded value rather than
        ' the user's last click.
        If cmbDettaglioFinoA.SelectedValue.ToString <> "Articolo" Then
            chkDettaglio.Checked = False
            chkDettaglio.Enabled = False
        Else
            chkDettaglio.Checked = bTagliaColore
            chkDettaglio.Enabled = True
        End If


    End Sub
End Class
