' Dialog that gathers the options for a packing list print (stores, report type, date range,
' season, supplier, trip and document number) and, after closing with OK, exposes them through
' read-only properties. Load restores the last-used choices from Stampe.xml, fills the store grid,
' season combo and supplier combo, then copies the values into the controls. AvviaStampa checks
' that at least one store is checked, builds the report name and the extra filter string, stores
' the choices back into fields and saves them to the same XML. The caller should read the
' properties only when DialogResult is OK; until then they hold loaded values or Nothing.
Imports DorvoRio.Manager

Public Class frmStampaPackingList
    ''' <summary>
    ''' Nothing until AvviaStampa runs; after that it holds the value of the second cell of each
    ''' checked store row.
    ''' </summary>
    Private mIDNegozi As List(Of String) = Nothing
    ''' <summary>
    ''' Holds the Name of the chosen option button; the XML default "Articolo" matches no option
    ''' name, so Load falls through to the article option.
    ''' </summary>
    Private TipoStampa As String
    Private strNomeStampa As String
    ''' <summary>
    ''' Five fields separated by semicolons, built in AvviaStampa.
    ''' </summary>
    Private strFiltroAgg As String
    ''' <summary>
    ''' Short date strings, empty when the matching picker is unchecked, Nothing before OK.
    ''' </summary>
    Private dtaA As String = Nothing
    Private dtaDA As String = Nothing
    Private bUsaFiltriGenerali As Boolean
    Private bAData, bDaData As Boolean
    ''' <summary>
    ''' A year of 1 means the DateTime default, which Load treats as no usable saved date.
    ''' </summary>
    Private mAData, mDaData As DateTime
    Private mAnno, mStagione As String
    ''' <summary>
    ''' Also sent as the last field of the extra filter, so the report knows whether supplier choice
    ''' was offered.
    ''' </summary>
    Private mMostraFornitori As Boolean = False
    ''' <summary>
    ''' Saved to XML under the key RaggruppaPerFornitore.
    ''' </summary>
    Private bRaggruppaPerOperatore As Boolean

    Public ReadOnly Property usaFiltriGenerali() As Boolean
        Get
            Return bUsaFiltriGenerali
        End Get
    End Property

    Public ReadOnly Property dataDa() As String
        Get
            Return dtaDA
        End Get
    End Property
    Public ReadOnly Property dataA() As String
        Get
            Return dtaA
        End Get
    End Property

    Public ReadOnly Property NomeStampa() As String
        Get
            Return strNomeStampa
        End Get
    End Property

    Public ReadOnly Property FiltroAggiuntivo() As String
        Get
            Return strFiltroAgg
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

#Region " CaricaNegozi "
    ''' <summary>
    ''' In server mode lists every store, otherwise only the store set in the configuration, then
    ''' marks the stored selection on the grid through the Negozio column.
    ''' </summary>
    Private Sub CaricaNegozi()
        Dim NegoziMgr As New DorvoRio.Manager.NegoziManager
        Dim ListaNegozi As List(Of DorvoRio.Manager.NegoziManager.Negozio)

        If Manager.CFGManager.Modalita.ToUpper = "SERVER" Then
            ListaNegozi = NegoziMgr.ListaNegozi(False, False)
        Else
            ListaNegozi = New List(Of NegoziManager.Negozio)
            ListaNegozi.Add(NegoziMgr.leggiNegozio(Manager.CFGManager.IDNegozio))
        End If

        grdNegozi.DataSource = ListaNegozi

        ' Selection is marked only when the grid has rows.
        If grdNegozi.GetRows.Length > 0 Then
            NegoziMgr.ImpostaSelezionatiSuGriglia(grdNegozi, grdNegozi.CurrentTable.Columns("Negozio").Index)
        End If
        ListaNegozi = Nothing
        NegoziMgr = Nothing
    End Sub
#End Region

#Region " CaricaFornitori "
    Private Sub CaricaFornitori()
        Dim clientiMgr As New ClientiManager
        Dim ListaFornitori As List(Of ClientiManager.Cliente)

        Try
            ' If loading throws, the flag stays False and the three controls keep their designer
            ' visibility.
            ListaFornitori = clientiMgr.leggiClienti(ClientiManager.TipoCliente.Fornitore)
            cmbFornitore.DataSource = ListaFornitori

            cmbFornitore.DisplayMember = "RagioneSociale"
            cmbFornitore.ValueMember = "Codice"

            If Not ListaFornitori Is Nothing AndAlso ListaFornitori.Count > 1 Then 'se c'è solo il fornitore vuoto non mostrare la combo!
                mMostraFornitori = True
            Else
                mMostraFornitori = False
            End If

            cmbFornitore.Visible = mMostraFornitori
            lblFornitore.Visible = mMostraFornitori
            chkRaggruppaFornitori.Visible = mMostraFornitori
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmstampaPackingList", "Errore nel caricamento dei fornitori", ex)
        Finally
            ListaFornitori = Nothing
            clientiMgr = Nothing
        End Try

    End Sub
#End Region

#Region " Form_Load "
    ''' <summary>
    ''' Order matters: the season combo and supplier combo are filled before the saved settings are
    ''' applied to them.
    ''' </summary>
    Private Sub frmStampaPackingList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            Me.Owner = frmDorvoRio

            frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
            Me.CenterToParent()
            lblViaggio.Visible = Not Manager.CFGManager.DisabilitaNrViaggioPL
            txtViaggio.Visible = Not Manager.CFGManager.DisabilitaNrViaggioPL

            viewReports.CaricaNegozi(grdNegozi)

            CaricaAnniStagioni()

            CaricaFornitori()

            CaricaImpostazioniDaXml()

            ' Combo values are year and season joined, the same string AvviaStampa splits apart.
            cmbStagione.SelectedValue = mAnno & mStagione

            ' TryParse leaves the default date when the saved text cannot be parsed; the start
            ' then becomes the first day of the previous month, e.g. on 15 March it is 1 February,
            ' and in January it is 1 December of the previous year.
            If mDaData.Year = 1 Then
                Dim intervallo As TimeSpan
                If Now.Month = 1 Then
                    intervallo = Now - New Date(Now.Year - 1, 12, 1)
                Else
                    intervallo = Now - New Date(Now.Year, Now.Month - 1, 1)
                End If
                mDaData = (Now - intervallo).Date
            End If
            dtaDaData.Value = mDaData
            dtaDaData.Checked = bDaData

            ' Without a usable saved end date, today is used.
            If mAData.Year = 1 Then mAData = Now.Date
            dtaAData.Value = mAData
            dtaAData.Checked = bAData

            ' With size and colour disabled, that option is hidden, the article option takes its
            ' place, and a saved size and colour choice becomes article.
            If Manager.CFGManager.DisabilitaTagliaColore Then
                optStampaTagliaColore.Visible = False
                optStampaArticolo.Left = optStampaTagliaColore.Left

                If TipoStampa = optStampaTagliaColore.Name Then TipoStampa = optStampaArticolo.Name
            End If

            ' Case Else covers the "Articolo" default and any unknown stored value.
            Select Case TipoStampa
                Case optStampaTagliaColore.Name
                    optStampaTagliaColore.Checked = True
                Case optStampaViaggio.Name
                    optStampaViaggio.Checked = True
                Case Else
                    optStampaArticolo.Checked = True
            End Select

            chkIncludiFiltri.Checked = bUsaFiltriGenerali
            chkRaggruppaFornitori.Checked = bRaggruppaPerOperatore
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmstampaPackingList", "Errore nell'apertura della finestra di richiesta stampa.", ex)
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region " btnOK_Click "
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        AvviaStampa()
    End Sub
#End Region

#Region " RitornaListaNegozi "
    ''' <summary>
    ''' Returns an empty list when no row is checked.
    ''' </summary>
    Private Function RitornaListaNegozi() As List(Of String)
        Dim listaNegoziSelezionati As New List(Of String)
        For Each riga As Janus.Windows.GridEX.GridEXRow In grdNegozi.GetCheckedRows
            listaNegoziSelezionati.Add(riga.Cells(1).Value.ToString)
        Next
        Return listaNegoziSelezionati
    End Function
#End Region

#Region " btnAnnulla_Click "
    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
#End Region

#Region " AvviaStampa "
    ''' <summary>
    ''' On success the form closes with OK after refreshing all output fields; with no store checked
    ''' it shows a message and stays open.
    ''' </summary>
    Private Sub AvviaStampa()
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor
        Try
            mIDNegozi = RitornaListaNegozi()
            Dim NegoziMgr As New NegoziManager

            ' The selection is handed to the store manager before the empty check, so an empty
            ' selection is passed on as well.
            NegoziMgr.setSelezionati(mIDNegozi)

            NegoziMgr = Nothing

            If mIDNegozi.Count > 0 Then

                ' TipoStampa is set to the option names so the next Load can match them in its
                ' Select Case.
                If optStampaViaggio.Checked Then
                    strNomeStampa = "PackingListViaggio"
                    TipoStampa = "optStampaViaggio"
                Else
                    If optStampaTagliaColore.Checked Then
                        strNomeStampa = "PackingListTaglia"
                        TipoStampa = "optStampaTagliaColore"
                    Else
                        strNomeStampa = "PackingListArticolo"
                        TipoStampa = "optStampaArticolo"
                    End If
                End If

                ' For example the article report grouped by supplier becomes
                ' "PackingListArticolo_PerFornitore".
                If chkRaggruppaFornitori.Checked Then strNomeStampa += "_PerFornitore"

                If dtaDaData.Checked Then
                    dtaDA = Me.dtaDaData.Value.ToShortDateString
                Else
                    dtaDA = ""
                End If
                If dtaAData.Checked Then
                    dtaA = dtaAData.Value.ToShortDateString
                Else
                    dtaA = ""
                End If

                ' Hides the dialog and pumps pending messages before the remaining work and
                ' closing.
                Me.Visible = False
                Application.DoEvents()

                ' The value must be longer than two characters: the first two go to mAnno and the
                ' third to mStagione, so "24E" gives "24" and "E"; shorter or missing values clear
                ' both.
                If Not cmbStagione.SelectedItem Is Nothing AndAlso cmbStagione.SelectedItem.Value.ToString.Length > 2 Then
                    mAnno = cmbStagione.SelectedItem.Value.ToString.Substring(0, 2)
                    mStagione = cmbStagione.SelectedItem.Value.ToString.Substring(2, 1)
                Else
                    mAnno = ""
                    mStagione = ""
                End If

                ' Fields are trip, document number, supplier code (empty when nothing is selected
                ' or the text is blank), supplier text and the visibility flag, e.g.
                ' "12;;;;False".
                Me.strFiltroAgg = Me.txtViaggio.Text & ";" & Me.txtNumeroDocumento.Text & ";" & If(Not cmbFornitore.SelectedItem Is Nothing AndAlso cmbFornitore.Text.Trim <> "", cmbFornitore.SelectedValue.ToString, "") & ";" & cmbFornitore.Text.Trim & ";" & mMostraFornitori.ToString

                ' Raw picker values are kept even when unchecked, so the next Load restores them;
                ' the checked state is saved separately.
                mDaData = Me.dtaDaData.Value
                bDaData = dtaDaData.Checked
                mAData = Me.dtaAData.Value
                bAData = dtaAData.Checked

                bUsaFiltriGenerali = chkIncludiFiltri.Checked
                bRaggruppaPerOperatore = chkRaggruppaFornitori.Checked
                ' Settings are saved before DialogResult is set; a save error is only logged, so
                ' the dialog still closes with OK.
                SalvaImpostazioniInXml()

                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                frmMsgBox.MostraMessaggio("Selezionare prima almeno un negozio", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

    Public Sub New()

        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Opens the general filter dialog modally with this form as owner and disposes it once closed.
    ''' </summary>
    Private Sub btnFiltri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFiltri.Click
        Application.DoEvents()
        Dim frm As New frmFiltroGenerale
        frm.ShowDialog(Me)
        frm.Dispose()
    End Sub

    Private Sub grdNegozi_RowCheckStateChanged(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowCheckStateChangeEventArgs) Handles grdNegozi.RowCheckStateChanged
        ' Redraws the grid so a changed check state shows at once.
        grdNegozi.Refresh()
    End Sub

    ''' <summary>
    ''' Runs once the grid is bound and visible: checked stores ("Scelto" descending) come first,
    ''' then by city, and the cursor moves to the first row.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor
        Try
            Me.grdNegozi.RootTable.SortKeys.Clear()
            Me.grdNegozi.RootTable.SortKeys.Add("Scelto", Janus.Windows.GridEX.SortOrder.Descending)
            Me.grdNegozi.RootTable.SortKeys.Add("Citta", Janus.Windows.GridEX.SortOrder.Ascending)
            Me.grdNegozi.Refresh()
            Me.grdNegozi.MoveFirst()
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#Region " CaricaAnniStagioni "
    ''' <summary>
    ''' Display and value both use AnnoStagione; the empty SelectedValue leaves no selection until
    ''' Load applies the saved season.
    ''' </summary>
    Private Sub CaricaAnniStagioni()
        cmbStagione.DataMember = "table"
        cmbStagione.DataSource = viewReports.caricaAnnoStagioneDaMovimenti(Nothing)
        cmbStagione.DisplayMember = "AnnoStagione"
        cmbStagione.ValueMember = "AnnoStagione"
        cmbStagione.SelectedValue = ""
    End Sub
#End Region

#Region " CaricaImpostazioniDaXml "
    ''' <summary>
    ''' Each value falls back to a default when missing; the Boolean fields are converted implicitly
    ''' from strings, so a non-Boolean text throws, is logged, and leaves the remaining fields as
    ''' they were.
    ''' </summary>
    Private Sub CaricaImpostazioniDaXml()
        Dim xmlConfig As New fendalia.common.XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Try
            mAnno = xmlConfig.GetNodeDefault("stampaPackingList", "Anno", "")
            mStagione = xmlConfig.GetNodeDefault("stampaPackingList", "Stagione", "")
            ' TryParse leaves the default date (year 1) when the text does not parse.
            Date.TryParse(xmlConfig.GetNodeDefault("stampaPackingList", "dtDaData", Now.ToShortDateString), mDaData)
            Date.TryParse(xmlConfig.GetNodeDefault("stampaPackingList", "dtAData", Now.ToShortDateString), mAData)

            bDaData = xmlConfig.GetNodeDefault("stampaPackingList", "chkDaData", "False")
            bAData = xmlConfig.GetNodeDefault("stampaPackingList", "chkAData", "False")

            TipoStampa = xmlConfig.GetNodeDefault("stampaPackingList", "TipoStampa", "Articolo")

            bUsaFiltriGenerali = xmlConfig.GetNodeDefault("stampaPackingList", "chkUsaFiltri", "False")
            bRaggruppaPerOperatore = xmlConfig.GetNodeDefault("stampaPackingList", "RaggruppaPerFornitore", "False")

        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmstampaPackingList", "Errore nel caricamento delle impostazioni da Stampe.xml ", ex)
        Finally
            xmlConfig = Nothing
        End Try
    End Sub
#End Region

#Region " SalvaImpostazioniInXml "
    ''' <summary>
    ''' Dates are written with ToString, including the time, and read back by Date.TryParse in
    ''' CaricaImpostazioniDaXml.
    ''' </summary>
    Private Sub SalvaImpostazioniInXml()

        Dim xmlConfig As New fendalia.common.XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Try
            xmlConfig.SetNodeValue("stampaPackingList", "Anno", mAnno)
            xmlConfig.SetNodeValue("stampaPackingList", "Stagione", mStagione)
            xmlConfig.SetNodeValue("stampaPackingList", "dtDaData", mDaData.ToString)
            xmlConfig.SetNodeValue("stampaPackingList", "dtAData", mAData.ToString)
            xmlConfig.SetNodeValue("stampaPackingList", "chkDaData", bDaData.ToString)
            xmlConfig.SetNodeValue("stampaPackingList", "chkAData", bAData.ToString)
            xmlConfig.SetNodeValue("stampaPackingList", "chkUsaFiltri", bUsaFiltriGenerali.ToString)
            xmlConfig.SetNodeValue("stampaPackingList", "TipoStampa", TipoStampa)
            xmlConfig.SetNodeValue("stampaPackingList", "RaggruppaPerFornitore", bRaggruppaPerOperatore.ToString)
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmstampaPackingList", "Errore nel salvataggio delle impostazioni su Stampe.xml ", ex)
        Finally
            xmlConfig = Nothing
        End Try
    End Sub
#End Region

End Class
