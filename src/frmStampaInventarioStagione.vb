' A modal dialog that collects the options for a season inventory print and hands them back to the
' caller through read-only properties. On load it restores the last-used settings from Stampe.xml,
' fills the store grid and the year and season combos, and fills in default dates. On confirm it
' validates the input, copies control values into the backing fields, saves them back to
' Stampe.xml and closes with DialogResult.OK. The caller should read the properties only after an
' OK result. Cancel or Escape close with Abort and change nothing.
Imports DorvoRio.Manager
Imports DorvoRio.frmDorvoRio
Imports Janus.Windows.GridEX
Imports DorvoRio.Manager.ManagerUtility

Public Class frmStampaInventarioStagione
#Region " Proprieta' "
    ''' <summary>
    ''' Stays Nothing until AvviaStampa succeeds, so IDNegozio returns Nothing after an aborted
    ''' dialog.
    ''' </summary>
    Private mIDNegozi As List(Of String) = Nothing
    Public ReadOnly Property IDNegozio() As List(Of String)
        Get
            Return mIDNegozi
        End Get
    End Property

    ''' <summary>
    ''' AvviaStampa sets one of three report names; on load any other stored value selects the
    ''' per-article option.
    ''' </summary>
    Private mTipoStampa As String
    Private mAnno As String
    Private mStagione As String
    Private mContinuativi As Boolean
    ''' <summary>
    ''' Only loaded from and saved back to Stampe.xml here; no control on this form changes it.
    ''' </summary>
    Private mNonContinuativi As Boolean
    Private mDaData As Date
    Private mAData As Date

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
    ''' <summary>
    ''' Formatted with the current culture's short date pattern, not as a Date.
    ''' </summary>
    Public ReadOnly Property DaData() As String
        Get
            Return mDaData.ToShortDateString
        End Get
    End Property
    Public ReadOnly Property AData() As String
        Get
            Return mAData.ToShortDateString
        End Get
    End Property
    Public ReadOnly Property Continuativi() As Boolean
        Get
            Return mContinuativi
        End Get
    End Property
    Public ReadOnly Property NonContinuativi() As Boolean
        Get
            Return mNonContinuativi
        End Get
    End Property

    Private bRiepilogo As Boolean
    Private bArticoliAZero As Boolean
    Private bMostraCollezione As Boolean
    Private bNascondiDati As Boolean
    Private bUsaFiltriGenerali As Boolean
    Public ReadOnly Property usaFiltriGenerali() As Boolean
        Get
            Return bUsaFiltriGenerali
        End Get
    End Property
    Public ReadOnly Property mostraCollezione() As Boolean
        Get
            Return bMostraCollezione
        End Get
    End Property
    Public ReadOnly Property nascondiValori() As Boolean
        Get
            Return bNascondiDati
        End Get
    End Property
    Public ReadOnly Property mostraArticoliAzero() As Boolean
        Get
            Return bArticoliAZero
        End Get
    End Property
    Public ReadOnly Property stampaRiepilogativa() As Boolean
        Get
            Return bRiepilogo
        End Get
    End Property
    Public ReadOnly Property TipoStampa() As String
        Get
            Return mTipoStampa
        End Get
    End Property

    Private cmdLeggiDate As Common.DbCommand
    Private cmdScriviDate As Common.DbCommand
#End Region

#Region " Procedure "
    Private Sub CaricaNegozi()
        Dim mgr As New NegoziManager
        Dim table As List(Of NegoziManager.Negozio)
        ' The mode check ignores case; in SERVER mode every store is listed, otherwise the grid
        ' gets a one-item list holding only the configured local store.
        If CFGManager.Modalita.ToUpper = "SERVER" Then
            table = mgr.ListaNegozi()
        Else
            table = New List(Of NegoziManager.Negozio)
            table.Add(mgr.leggiNegozio(CFGManager.IDNegozio))
        End If

        grdNegozi.DataSource = table
        ' Pre-checking is skipped on an empty grid; the Negozio column is located by name and
        ' passed by index.
        If grdNegozi.GetRows.Length > 0 Then
            mgr.ImpostaSelezionatiSuGriglia(grdNegozi, grdNegozi.CurrentTable.Columns("Negozio").Index)
        End If
        table = Nothing
        mgr = Nothing
    End Sub

    Private Sub AvviaStampa()
        Dim mgr As NegoziManager
        Dim tempRow As GridEXRow

        ' Guard clauses return before the form is hidden, so the user can correct the input and
        ' retry.
        If cmbStagione.SelectedIndex < 0 Or cmbAnno.SelectedIndex < 0 Then
            frmMsgBox.MostraMessaggio("Attenzione, impostare sia l'anno che la stagione.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Exit Sub
        End If

        If (grdNegozi.GetCheckedRows.Count = 0) Then
            frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Exit Sub
        End If

        ' Year and season are joined with no separator, so year "23" and season "P" read "STAGIONE
        ' 23P"; answering No leaves every field untouched.
        If Not frmMsgBox.MostraMessaggio("Hai selezionato la STAGIONE " & cmbAnno.SelectedValue.ToString &
                         cmbStagione.SelectedValue.ToString & " dal " & dtaDaData.Value.ToShortDateString & " al " & _
                         dtaAData.Value.ToShortDateString & "." & vbCrLf & "Continuare ?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si) Then Exit Sub

        'nascondo il form per continuare poi in background
        Me.Visible = False
        ' The form is hidden and pending messages are pumped so it disappears from screen before
        ' the remaining work runs.
        Application.DoEvents()
        Cursor.Current = Cursors.WaitCursor

        'prendo la chiave dalla griglia
        mIDNegozi = New List(Of String)
        For Each tempRow In grdNegozi.GetCheckedRows
            ' The store key is read from cell index 1, so that column must keep its position;
            ' settaCurrentRow relies on the same index.
            mIDNegozi.Add(tempRow.Cells.Item(1).Value.ToString)
        Next

        'imposto anche il db dei negozi sui negozi selezionati
        mgr = New NegoziManager
        mgr.setSelezionati(mIDNegozi)
        mgr = Nothing

        mContinuativi = chkContinuativi.Checked
        mAnno = CStr(cmbAnno.SelectedValue)
        mStagione = CStr(cmbStagione.SelectedValue)
        bUsaFiltriGenerali = chkIncludiFiltri.Checked
        bNascondiDati = chkNascondiValori.Checked
        bRiepilogo = chkRiepilogo.Checked
        bArticoliAZero = chkArticoliAZero.Checked
        bMostraCollezione = chkCollezione.Checked

        ' Fascia is tested first, then size/colour; when neither is checked the per-article report
        ' is chosen.
        If optStampaFascia.Checked Then
            mTipoStampa = "InventarioStagioneFascia"
        ElseIf optStampaTagliaColore.Checked Then
            mTipoStampa = "InventarioStagioneTaglia"
        Else
            mTipoStampa = "InventarioStagioneArticolo"
        End If

        mDaData = dtaDaData.Value
        mAData = dtaAData.Value

        ' Must come after the field assignments above, because the save writes the fields and not
        ' the controls.
        SalvaImpostazioniInXml()
        ' DialogResult is set before Close so the caller sees OK and knows the properties are
        ' filled.
        DialogResult = Windows.Forms.DialogResult.OK

        Me.Close()
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        AvviaStampa()
    End Sub

    ''' <summary>
    ''' Enter goes through AvviaStampa with all its checks, and Escape behaves exactly like the
    ''' cancel button.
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
    ''' Moves the grid cursor to the first row whose cell 1 matches the key; if no row matches, the
    ''' current row is left unchanged.
    ''' </summary>
    Public Sub settaCurrentRow(ByVal IDNegozio As String)
        Dim myRow As GridEXRow
        For Each myRow In Me.grdNegozi.GetRows
            If myRow.Cells.Item(1).Value.ToString = IDNegozio Then
                grdNegozi.Row = myRow.Position
                Application.DoEvents()
                Exit For
            End If
        Next
    End Sub

    Private Sub frmStampaStatisticaStagione_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim currentDate As Date
        Dim lastMonth As TimeSpan

        Try
            Cursor.Current = Cursors.WaitCursor

            Me.Owner = frmDorvoRio
            frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
            bUsaFiltriGenerali = False

            ' Today's date is set first and may be overwritten by the XML values below.
            mDaData = Now.Date
            mAData = Now.Date

            ' Settings must be loaded before the combos and checkboxes are filled, because the
            ' lines below copy the fields into the controls.
            CaricaImpostazioniDaXml()

            CaricaNegozi()

            'imposto anno e stagione in base ai dati presenti nel DB
            cmbAnno.DataMember = "table"
            ' Each combo is bound to the "table" member of the returned source before the saved
            ' value is selected.
            cmbAnno.DataSource = viewReports.caricaAnniDaMovimenti
            cmbAnno.DisplayMember = "Anno"
            cmbAnno.ValueMember = "Anno"
            cmbAnno.SelectedValue = mAnno
            cmbStagione.DataMember = "table"
            cmbStagione.DataSource = viewReports.caricaStagioniDaMovimenti
            cmbStagione.DisplayMember = "Stagione"
            cmbStagione.ValueMember = "Stagione"
            cmbStagione.SelectedValue = mStagione

            chkContinuativi.Checked = mContinuativi
            chkRiepilogo.Checked = bRiepilogo
            chkArticoliAZero.Checked = bArticoliAZero

            currentDate = Nothing

            ' Year 1 means the stored date did not parse, because TryParse leaves Date.MinValue on
            ' failure. The start falls back to the first day of the previous month: on 15 March,
            ' Now minus (Now − 1 February) gives 1 February, and in January it gives 1 December of
            ' the previous year.
            If mDaData.Year = 1 Then
                If Now.Month = 1 Then
                    lastMonth = Now - New Date(Now.Year - 1, 12, 1)
                Else
                    lastMonth = Now - New Date(Now.Year, (Now.Month - 1), 1)
                End If
                mDaData = (Now - lastMonth).Date
            End If
            dtaDaData.Value = mDaData

            ' An end date that failed to parse falls back to today.
            If mAData.Year = 1 Then
                mAData = Now.Date
            End If
            dtaAData.Value = mAData

            chkCollezione.Checked = bMostraCollezione
            chkNascondiValori.Checked = bNascondiDati
            Select Case mTipoStampa
                Case "InventarioStagioneTaglia"
                    optStampaTagliaColore.Checked = True
                Case "InventarioStagioneFascia"
                    optStampaFascia.Checked = True
                Case Else
                    optStampaArticolo.Checked = True
            End Select

            chkIncludiFiltri.Checked = bUsaFiltriGenerali


        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmstampaInventarioStagione", "Errore nel caricamento della finestra di stampa inventario stagione ", ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub CaricaImpostazioniDaXml()
        Dim XMFile As New fendalia.common.XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")

        Try
            ' The default year is characters 4–5 of StagioneCorrente and the default season is its
            ' first character. If that string is shorter than six characters, Substring throws,
            ' the error is logged, and every later field keeps its earlier value.
            mAnno = XMFile.GetNodeDefault("stampaInventarioStagione", "Anno", CFGManager.StagioneCorrente.Substring(4, 2))
            mStagione = XMFile.GetNodeDefault("stampaInventarioStagione", "Stagione", CFGManager.StagioneCorrente.Substring(0, 1))
            ' Flags are stored as the text "True" or "False", which is what SalvaImpostazioniInXml
            ' writes with ToString, and are converted to Boolean on assignment.
            mContinuativi = XMFile.GetNodeDefault("stampaInventarioStagione", "chkContinuativi", "True")
            mNonContinuativi = XMFile.GetNodeDefault("stampaInventarioStagione", "chkNonContinuativi", "True")
            bMostraCollezione = XMFile.GetNodeDefault("stampaInventarioStagione", "chkMostraCollezione", "False")
            bRiepilogo = XMFile.GetNodeDefault("stampaInventarioStagione", "chkRiepilogo", "False")
            bArticoliAZero = XMFile.GetNodeDefault("stampaInventarioStagione", "chkArticoliAZero", "False")
            bNascondiDati = XMFile.GetNodeDefault("stampaInventarioStagione", "chkNascondiDati", "False")
            ' The default "Articolo" matches none of the Select Case labels in Load, so it selects
            ' the per-article option.
            mTipoStampa = XMFile.GetNodeDefault("stampaInventarioStagione", "TipoStampa", "Articolo")
            bUsaFiltriGenerali = XMFile.GetNodeDefault("stampaInventarioStagione", "chkUsaFiltri", "False")
            ' Dates are stored as culture-dependent short date strings; a value saved under a
            ' different date format may fail to parse here and trigger the year-1 fallback in
            ' Load.
            DateTime.TryParse(XMFile.GetNodeDefault("stampaInventarioStagione", "dtDaData", Now.ToShortDateString), mDaData)
            DateTime.TryParse(XMFile.GetNodeDefault("stampaInventarioStagione", "dtAData", Now.ToShortDateString), mAData)
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmstampaInventarioStagione", "Errore nel caricamento delle impostazioni da Stampe.xml ", ex)
        Finally
            XMFile = Nothing
        End Try
    End Sub

    Private Sub SalvaImpostazioniInXml()
        Dim XMFile As New fendalia.common.XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")

        Try
            ' Every key sits under the same "stampaInventarioStagione" node that
            ' CaricaImpostazioniDaXml reads, and each key name must stay identical in both
            ' methods.
            XMFile.SetNodeValue("stampaInventarioStagione", "Anno", mAnno)
            XMFile.SetNodeValue("stampaInventarioStagione", "Stagione", mStagione)
            XMFile.SetNodeValue("stampaInventarioStagione", "chkContinuativi", mContinuativi.ToString)
            XMFile.SetNodeValue("stampaInventarioStagione", "chkNonContinuativi", mNonContinuativi.ToString)
            XMFile.SetNodeValue("stampaInventarioStagione", "chkMostraCollezione", bMostraCollezione.ToString)
            XMFile.SetNodeValue("stampaInventarioStagione", "chkNascondiDati", bNascondiDati.ToString)
            XMFile.SetNodeValue("stampaInventarioStagione", "chkRiepilogo", bRiepilogo.ToString)
            XMFile.SetNodeValue("stampaInventarioStagione", "chkArticoliAZero", bArticoliAZero.ToString)
            XMFile.SetNodeValue("stampaInventarioStagione", "TipoStampa", mTipoStampa)
            XMFile.SetNodeValue("stampaInventarioStagione", "chkUsaFiltri", bUsaFiltriGenerali.ToString)
            XMFile.SetNodeValue("stampaInventarioStagione", "dtDaData", mDaData.ToShortDateString)
            XMFile.SetNodeValue("stampaInventarioStagione", "dtAData", mAData.ToShortDateString)

        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmstampaInventarioStagione", "Errore nel salvataggio delle impostazioni su Stampe.xml ", ex)
        Finally
            XMFile = Nothing
        End Try
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        ' Abort rather than Cancel is what the caller receives on both the cancel button and
        ' Escape.
        DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub btnFiltri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFiltri.Click
        Application.DoEvents()
        ' The general filter dialog is shown modally, owned by this form, and disposed once it
        ' closes; this form reads nothing back from it.
        Dim myFiltri As New frmFiltroGenerale
        myFiltri.ShowDialog(Me)
        myFiltri.Dispose()
    End Sub

    Private Sub grdNegozi_RowCheckStateChanged(ByVal sender As Object, ByVal e As RowCheckStateChangeEventArgs) Handles grdNegozi.RowCheckStateChanged
        ' The grid is repainted on every check toggle so the row's checked state shows at once.
        grdNegozi.Refresh()
    End Sub

    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        'Ordino la griglia dei negozi
        grdNegozi.RootTable.SortKeys.Clear()
        ' Sorting runs in Shown, after the grid has been bound during Load. Rows are ordered by
        ' Scelto descending and then by city, and MoveFirst places the cursor on the top row.
        grdNegozi.RootTable.SortKeys.Add("Scelto", Janus.Windows.GridEX.SortOrder.Descending)
        grdNegozi.RootTable.SortKeys.Add("Citta", Janus.Windows.GridEX.SortOrder.Ascending)
        grdNegozi.Refresh()
        grdNegozi.MoveFirst()
    End Sub
#End Region
End Class
