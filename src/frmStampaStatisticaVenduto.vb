' A dialog that gathers the options for a sales statistics print: checked shops, year, season,
' continuative flag, detail level, size/colour flag, general-filter flag and an optional cut-off
' date. On load it restores the last-used values from Stampe.xml, fills the shop grid and binds
' the year and season lists to movement data. OK validates that a shop is checked, copies the
' control state into private fields, saves the shop selection and the settings, and closes with
' DialogResult.OK. The read-only properties expose those fields, so a caller should read them only
' after an OK result.
Imports DorvoRio.fendalia

Public Class frmStampaStatisticaVenduto

    ''' <summary>
    ''' Stays Nothing until btnOK_Click fills it, so after a cancel the caller gets Nothing.
    ''' </summary>
    Private mIDNegozi As List(Of String) = Nothing
    Public ReadOnly Property IDNegozio() As List(Of String)
        Get
            Return mIDNegozi
        End Get
    End Property

    Private mAnno As String
    Public ReadOnly Property Anno() As String
        Get
            Return mAnno
        End Get
    End Property

    Private mStagione As String
    Public ReadOnly Property Stagione() As String
        Get
            Return mStagione
        End Get
    End Property

    Private mContinuativi As Boolean
    Public ReadOnly Property Continuativi() As Boolean
        Get
            Return mContinuativi
        End Get
    End Property

    ''' <summary>
    ''' No control on this form sets this flag; it is only read from and written back to Stampe.xml
    ''' unchanged.
    ''' </summary>
    Private mNonContinuativi As Boolean
    Public ReadOnly Property NonContinuativi() As Boolean
        Get
            Return mNonContinuativi
        End Get
    End Property

    Private bUsaFiltriGenerali As Boolean
    Public ReadOnly Property usaFiltriGenerali() As Boolean
        Get
            Return bUsaFiltriGenerali
        End Get
    End Property

    Private mDettaglioFinoA As String
    Public ReadOnly Property DettaglioFinoA() As String
        Get
            Return mDettaglioFinoA
        End Get
    End Property

    ''' <summary>
    ''' These three values have no public property; they are only restored and persisted.
    ''' </summary>
    Private bTagliaColore As Boolean

    Private bAData As Boolean
    Private mAData As Date
    Private cmdLeggiDate As System.Data.Common.DbCommand
    Private cmdScriviDate As System.Data.Common.DbCommand

    ''' <summary>
    ''' Lists every shop in server mode, otherwise only the shop whose ID is in the configuration,
    ''' then re-checks the previously saved selection when the grid has at least one row.
    ''' </summary>
    Private Sub CaricaNegozi()

        Dim objNegoziManager As New Manager.NegoziManager()
        Dim dtsNegozi As List(Of Manager.NegoziManager.Negozio)
        ' ToUpper makes the comparison case-insensitive, so "server" also selects the full list.
        If Manager.CFGManager.Modalita.ToUpper() = "SERVER" Then
            dtsNegozi = objNegoziManager.ListaNegozi()
        Else
            dtsNegozi = New List(Of Manager.NegoziManager.Negozio)
            dtsNegozi.Add(objNegoziManager.leggiNegozio(Manager.CFGManager.IDNegozio))
        End If

        grdNegozi.DataSource = dtsNegozi

        If grdNegozi.GetRows.Length > 0 Then
            objNegoziManager.ImpostaSelezionatiSuGriglia(grdNegozi, grdNegozi.CurrentTable.Columns("Negozio").Index)
        End If

        dtsNegozi = Nothing
        objNegoziManager = Nothing
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If grdNegozi.GetCheckedRows.Count = 0 Then
            frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)

            Exit Sub
        End If

        ' Hiding the form and pumping messages lets it vanish from screen before saving, which can
        ' take time.
        Me.Visible = False

        Application.DoEvents()

        mIDNegozi = New List(Of String)
        For Each row As Janus.Windows.GridEX.GridEXRow In grdNegozi.GetCheckedRows
            ' The second cell holds the shop ID; settaCurrentRow matches on the same index, so the
            ' grid's column order must not change.
            mIDNegozi.Add(row.Cells(1).Value.ToString)
        Next

        'salvo la selezione dei negozi
        Dim objNegoziManager As New Manager.NegoziManager()
        ' Saved so that CaricaNegozi re-checks these shops the next time the dialog opens.
        objNegoziManager.setSelezionati(mIDNegozi)
        objNegoziManager = Nothing

        mContinuativi = chkContinuativi.Checked

        mAnno = cmbAnno.SelectedValue
        mStagione = cmbStagione.SelectedValue

        bUsaFiltriGenerali = chkIncludiFiltri.Checked

        mDettaglioFinoA = cmbDettaglioFinoA.SelectedValue
        bTagliaColore = chkDettaglio.Checked
        bAData = dtaAData.Checked
        ' The date is taken even when unchecked, so the last chosen date is remembered.
        mAData = dtaAData.Value

        ' Save errors are only logged, so the dialog still returns OK if Stampe.xml cannot be
        ' written.
        SalvaImpostazioniInXml()

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub NuovoSC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                btnOK_Click(Me, New EventArgs)
            Case Keys.Escape
                btnAnnulla_Click(Me, New EventArgs)
        End Select
    End Sub

    ''' <summary>
    ''' Moves the grid's current row to the first row whose second cell equals the given ID; if none
    ''' matches, the current row is left unchanged.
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

    Private Sub frmStampaStatisticaVenduto_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            Cursor.Current = Cursors.WaitCursor

            Me.Owner = frmDorvoRio

            frmDorvoRio.VisualStyleManager1.AddControl(Me, True)


            ' Defaults are set first so they remain if reading the XML fails partway.
            bUsaFiltriGenerali = False
            bAData = False
            mAData = Now.Date

            CaricaImpostazioniDaXml()
            CaricaNegozi()

            ' Year 1 is Date.MinValue, which TryParse leaves when the stored text cannot be
            ' parsed; e.g. an unchecked box or bad text both show today's date.
            If Not bAData Or mAData.Year = 1 Then
                mAData = Now.Date
            End If
            dtaAData.Value = mAData
            dtaAData.Checked = bAData

            cmbAnno.DataMember = "table"
            cmbAnno.DataSource = viewReports.caricaAnniDaMovimenti()
            cmbAnno.DisplayMember = "Anno"
            cmbAnno.ValueMember = "Anno"
            ' Assigned after DataSource so the saved year is matched against the loaded items.
            cmbAnno.SelectedValue = mAnno

            cmbStagione.DataMember = "table"
            cmbStagione.DataSource = viewReports.caricaStagioniDaMovimenti()
            cmbStagione.DisplayMember = "Stagione"
            cmbStagione.ValueMember = "Stagione"
            cmbStagione.SelectedValue = mStagione

            ' Any exception in this block is logged, and the controls set after the failing line
            ' keep their designer defaults.
            cmbDettaglioFinoA.SelectedItem = cmbDettaglioFinoA.Items(mDettaglioFinoA)

            chkDettaglio.Checked = bTagliaColore

            chkContinuativi.Checked = mContinuativi
            chkIncludiFiltri.Checked = bUsaFiltriGenerali

        Catch ex As Exception
            common.MyLog.SystemError("frmStampaStatisticaVenduto", "Errore nel caricamento della finestra ", ex)
        Finally
            Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try

    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        ' Abort, not Cancel, is returned on cancel, so callers must test for OK rather than for
        ' Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    Public Sub New()

        ' La chiamata è richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent()

    End Sub

    ''' <summary>
    ''' The filter dialog is modal and disposed afterwards; this form reads nothing from it, and
    ''' chkIncludiFiltri only records whether the filters apply.
    ''' </summary>
    Private Sub btnFiltri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFiltri.Click
        Application.DoEvents()

        Dim frm As New frmFiltroGenerale()
        frm.ShowDialog(Me)
        frm.Dispose()
    End Sub

    Private Sub grdNegozi_RowCheckStateChanged(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowCheckStateChangeEventArgs) Handles grdNegozi.RowCheckStateChanged

        ' Redraws the grid so the new check state shows at once.
        grdNegozi.Refresh()
    End Sub

    ''' <summary>
    ''' Sorting runs once the form is visible and the grid has data: checked shops (Scelto) first,
    ''' then by city, with the top row selected.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        grdNegozi.RootTable.SortKeys.Clear()
        grdNegozi.RootTable.SortKeys.Add("Scelto", Janus.Windows.GridEX.SortOrder.Descending)
        grdNegozi.RootTable.SortKeys.Add("Citta", Janus.Windows.GridEX.SortOrder.Ascending)
        grdNegozi.Refresh()
        grdNegozi.MoveFirst()
    End Sub

    ''' <summary>
    ''' Every key lives in the stampaStatisticaVenduto section; the boolean values are converted
    ''' implicitly from the stored text, so text other than "True" or "False" throws, is logged, and
    ''' leaves each later field at its earlier value.
    ''' </summary>
    Private Sub CaricaImpostazioniDaXml()
        Dim MyXml As New common.XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")

        Try
            mAnno = MyXml.GetNodeDefault("stampaStatisticaVenduto", "Anno", "")
            mStagione = MyXml.GetNodeDefault("stampaStatisticaVenduto", "Stagione", "")

            mContinuativi = MyXml.GetNodeDefault("stampaStatisticaVenduto", "chkContinuativi", "True")
            mNonContinuativi = MyXml.GetNodeDefault("stampaStatisticaVenduto", "chkNonContinuativi", "True")

            mDettaglioFinoA = MyXml.GetNodeDefault("stampaStatisticaVenduto", "Dettaglio", "Articolo")
            bTagliaColore = MyXml.GetNodeDefault("stampaStatisticaVenduto", "chkTagliaColore", "False")

            bUsaFiltriGenerali = MyXml.GetNodeDefault("stampaStatisticaVenduto", "chkUsaFiltri", "True")
            bAData = MyXml.GetNodeDefault("stampaStatisticaVenduto", "chkAData", "False")
            ' The date was written with ToShortDateString and is parsed in the current culture, so
            ' a culture change between runs can make the parse fail and yield Date.MinValue.
            Date.TryParse(MyXml.GetNodeDefault("stampaStatisticaVenduto", "dtAData", Now.ToShortDateString), mAData)

        Catch ex As Exception
            common.MyLog.SystemError("frmStampaStatisticaVenduto", "Errore nel caricamento delle impostazioni da Stampe.xml ", ex)
        Finally
            MyXml = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Section and key names must match those read in CaricaImpostazioniDaXml, or saved values will
    ''' not be restored.
    ''' </summary>
    Private Sub SalvaImpostazioniInXml()
        Dim MyXml As New common.XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")

        Try
            MyXml.SetNodeValue("stampaStatisticaVenduto", "Anno", mAnno)
            MyXml.SetNodeValue("stampaStatisticaVenduto", "Stagione", mStagione)

            MyXml.SetNodeValue("stampaStatisticaVenduto", "chkContinuativi", mContinuativi.ToString)
            MyXml.SetNodeValue("stampaStatisticaVenduto", "chkNonContinuativi", mNonContinuativi.ToString)

            MyXml.SetNodeValue("stampaStatisticaVenduto", "Dettaglio", mDettaglioFinoA)
            MyXml.SetNodeValue("stampaStatisticaVenduto", "chkTagliaColore", bTagliaColore.ToString)

            MyXml.SetNodeValue("stampaStatisticaVenduto", "chkUsaFiltri", bUsaFiltriGenerali.ToString)
            MyXml.SetNodeValue("stampaStatisticaVenduto", "chkAData", bAData.ToString)
            MyXml.SetNodeValue("stampaStatisticaVenduto", "dtAData", mAData.ToShortDateString)


        Catch ex As Exception
            common.MyLog.SystemError("frmStampaStatisticaVenduto", "Errore nel salvataggio delle impostazioni su Stampe.xml ", ex)
        Finally
            MyXml = Nothing
        End Try

    End Sub

End Class
