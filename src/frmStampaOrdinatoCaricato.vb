' A modal dialog that collects the options for an ordered-versus-loaded report and hands them back
' to the caller through read-only properties. On Load it fills the shop grid, the sort list and
' the season list. It then restores the last-used choices from Stampe.xml and pushes them into the
' controls. On OK, AvviaStampa reads the checked shops and the report type, stores the period,
' season and sort into fields, and writes them back to the same XML keys. It then closes with
' DialogResult.OK, so the caller should read NomeStampa, IDNegozio, dataDa, dataA, Anno, Stagione,
' UsaFiltri and FiltriAggiuntivi only after that result.
Imports DorvoRio.fendalia.common

Public Class frmStampaOrdinatoCaricato

    ''' <summary>
    ''' Each item pairs display text with a value. The value is what gets saved as mOrdine and used
    ''' as the first part of FiltriAggiuntivi, so "Caricato" travels on as "PL".
    ''' </summary>
    Private Sub CaricaOrdinamento()
        cmbOrdinaPer.Items.Clear()
        cmbOrdinaPer.Items.Add("Descrizione Articolo", "Descrizione")
        cmbOrdinaPer.Items.Add("Ordinato", "Ordinato")
        cmbOrdinaPer.Items.Add("Caricato", "PL")
        cmbOrdinaPer.Items.Add("Differenza", "Differenza")

    End Sub
    'Carica l'elenco dei negozi in griglia
    Private Sub CaricaNegozi()
        ' Builds the grid source and then marks previously selected shops through the manager
        ' using the index of the "Negozio" column.
        Dim oNegoziMng As New Manager.NegoziManager
        Dim vListaNegozi As List(Of Manager.NegoziManager.Negozio)
        ' Only when both the mode and the shop ID are "SERVER" (case-insensitive) are all shops
        ' listed; any other setup shows just the configured shop.
        If Manager.CFGManager.Modalita.ToUpper = "SERVER" AndAlso Manager.CFGManager.IDNegozio.ToUpper = "SERVER" Then
            vListaNegozi = oNegoziMng.ListaNegozi(False, False)
        Else

            vListaNegozi = New List(Of Manager.NegoziManager.Negozio)
            vListaNegozi.Add(oNegoziMng.leggiNegozio(Manager.CFGManager.IDNegozio))
        End If
        grdNegozi.DataSource = vListaNegozi
        ' Selection marks are applied only when the grid has rows, since the column lookup relies
        ' on a populated table.
        If grdNegozi.GetRows.Length > 0 Then
            oNegoziMng.ImpostaSelezionatiSuGriglia(grdNegozi, grdNegozi.CurrentTable.Columns.Item("Negozio").Index)
        End If
        vListaNegozi = Nothing
        oNegoziMng = Nothing
    End Sub
    ''' <summary>
    ''' Set by AvviaStampa to one of three report names, depending on the chosen radio button.
    ''' </summary>
    Private strNomeStampa As String

    Public ReadOnly Property NomeStampa() As String
        Get
            Return Me.strNomeStampa
        End Get
    End Property
    ''' <summary>
    ''' Stays Nothing until OK succeeds; it then holds the shop IDs read from the checked grid rows.
    ''' </summary>
    Private mIDNegozi As List(Of String) = Nothing

    Public ReadOnly Property IDNegozio() As List(Of String)
        Get
            Return Me.mIDNegozi
        End Get
    End Property
    ''' <summary>
    ''' Short-date strings, or empty when the matching date picker is unchecked; they remain Nothing
    ''' if OK was never confirmed.
    ''' </summary>
    Private dtaA As String = Nothing
    Private dtaDA As String = Nothing

    Public ReadOnly Property dataDa() As String
        Get
            Return Me.dtaDA
        End Get
    End Property

    Public ReadOnly Property dataA() As String
        Get
            Return Me.dtaA
        End Get
    End Property


    ''' <summary>
    ''' Sort value followed by ";DESC" or ";", for example "PL;DESC" when sorting by Caricato in
    ''' descending order.
    ''' </summary>
    Private strAltriFiltri As String

    Public ReadOnly Property FiltriAggiuntivi() As String
        Get
            Return Me.strAltriFiltri
        End Get
    End Property

    ''' <summary>
    ''' Two characters taken from the season combo value, or from the current-season setting on
    ''' load.
    ''' </summary>
    Private mAnno As String

    Public ReadOnly Property Anno() As String
        Get
            Return Me.mAnno
        End Get
    End Property

    Private mStagione As String

    Public ReadOnly Property Stagione() As String
        Get
            Return Me.mStagione
        End Get
    End Property

    Private bUsaFiltriGenerali As Boolean

    Public ReadOnly Property UsaFiltri() As Boolean
        Get
            Return Me.bUsaFiltriGenerali
        End Get
    End Property

    ''' <summary>
    ''' Restored from XML in CaricaImpostazioniDaXml and copied into the date pickers on Load. A
    ''' Year of 1 marks a date that could not be parsed.
    ''' </summary>
    Private mAData As Date
    Private mDaData As Date
    Private bAData As Boolean
    Private bDaData As Boolean
    Private bOrdDescrescente As Boolean
    Private mOrdine As String
    ''' <summary>
    ''' Holds the Name of a radio button, not a label, so it can be compared directly with the
    ''' control names on Load.
    ''' </summary>
    Private TipoStampa As String

    Private Sub frmStampaOrdinatoCaricato_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor

            Me.Owner = frmDorvoRio

            frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
            Me.CenterToParent()
            viewReports.CaricaNegozi(grdNegozi)
            CaricaOrdinamento()
            ' Must run before the controls are set below, because every field it fills is applied
            ' to them afterwards.
            CaricaImpostazioniDaXml()

            cmbOrdinaPer.SelectedValue = mOrdine
            ' A saved sort value that is not in the list leaves SelectedItem empty, so the first
            ' item is used instead.
            If cmbOrdinaPer.SelectedItem Is Nothing Then
                cmbOrdinaPer.SelectedIndex = 0
            End If


            Me.cmbStagione.DataMember = "table"
            Me.cmbStagione.DataSource = viewReports.caricaAnnoStagioneDaOrdinato
            Me.cmbStagione.DisplayMember = "AnnoStagione"
            Me.cmbStagione.ValueMember = "AnnoStagione"

            Try

                ' The key is year followed by season, for example "23" & "1" = "231". Any
                ' exception from setting a value is swallowed so the dialog still opens.
                Me.cmbStagione.SelectedValue = mAnno & mStagione
            Catch ex As Exception

            End Try
            Dim dtData As Date = Nothing
            Dim tsDifferenza As TimeSpan
            ' TryParse leaves MinValue on failure, for instance when an empty string was saved for
            ' an unchecked picker. The start then defaults to the first day of the previous month:
            ' 15 March gives 1 February, and any January date gives 1 December of the prior year.
            If mDaData.Year = 1 Then
                If Now.Month = 1 Then
                    tsDifferenza = (Now - New DateTime(Now.Year - 1, 12, 1))
                Else
                    tsDifferenza = Now - New DateTime(Now.Year, Now.Month - 1, 1)
                End If
                mDaData = (Now - tsDifferenza).Date
            End If

            dtaDaData.Value = mDaData
            dtaDaData.Checked = bDaData
            ' An unparsed end date defaults to today.
            If mAData.Year = 1 Then mAData = Now.Date
            dtaAData.Value = mAData
            dtaAData.Checked = bAData

            cmbOrdinaPer.SelectedValue = mOrdine
            If cmbOrdinaPer.SelectedItem Is Nothing Then
                cmbOrdinaPer.SelectedIndex = 0
            End If


            optDescrescente.Checked = bOrdDescrescente
            optCrescente.Checked = Not bOrdDescrescente
            chkIncludiFiltri.Checked = bUsaFiltriGenerali

            If Manager.CFGManager.DisabilitaTagliaColore = True Then
                gbTipoStampa.Visible = False
                ' With size/colour disabled the type group is hidden and the report is forced to
                ' the per-article type.
                If TipoStampa <> Me.optStampaArticolo.Name Then TipoStampa = Me.optStampaArticolo.Name
            End If

            ' Any saved value that matches neither the size/colour nor the band button falls back
            ' to per-article.
            Select Case TipoStampa
                Case Me.optStampaTagliaColore.Name
                    optStampaTagliaColore.Checked = True
                Case Me.optStampaFascia.Name
                    optStampaFascia.Checked = True
                Case Else
                    optStampaArticolo.Checked = True

            End Select

        Catch ex As Exception
            ' Errors are logged and the form still opens with whatever was set up to that point.
            MyLog.SystemError("frmStampaOrdinatoCaricato", "Errore nell'apertura della finestra di richiesta stampa.", ex)
        Finally
            Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        AvviaStampa()
    End Sub

    Private Function RitornaListaNegozi() As List(Of String)
        Dim vLista As New List(Of String)
        ' Reads the second cell of each checked row as the shop ID, so the grid column order
        ' matters. No checked rows gives an empty list.
        For Each grdRow As Janus.Windows.GridEX.GridEXRow In grdNegozi.GetCheckedRows
            vLista.Add(grdRow.Cells(1).Value.ToString)
        Next
        Return vLista

    End Function


    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.Close()

    End Sub

    Private Sub AvviaStampa()
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            ' Lets the wait cursor paint before the work starts.
            Application.DoEvents()
            mIDNegozi = RitornaListaNegozi()

            Dim nMng As New Manager.NegoziManager
            ' Stores the current selection through the shop manager, even when it is empty.
            nMng.setSelezionati(mIDNegozi)
            nMng = Nothing

            ' With no shop checked, a message is shown and the dialog stays open without saving
            ' anything.
            If mIDNegozi.Count > 0 Then

                If optStampaFascia.Checked Then
                    TipoStampa = "optStampaFascia"
                    strNomeStampa = "OrdinatoCaricatoFascia"
                ElseIf optStampaTagliaColore.Checked Then
                    TipoStampa = "optStampaTagliaColore"
                    strNomeStampa = "OrdinatoCaricatoTaglia"
                Else
                    TipoStampa = "optStampaArticolo"
                    strNomeStampa = "OrdinatoCaricatoArticolo"
                End If

                ' The form is hidden before its values are read and saved, and made visible again
                ' in the Catch block if something fails.
                Me.Visible = False
                Application.DoEvents()

                ' Only values longer than two characters are split: "231" gives year "23" and
                ' season "1". Anything shorter clears both.
                If Not cmbStagione.SelectedItem Is Nothing AndAlso cmbStagione.SelectedItem.Value.ToString.Length > 2 Then
                    mAnno = cmbStagione.SelectedItem.Value.ToString.Substring(0, 2)
                    mStagione = cmbStagione.SelectedItem.Value.ToString.Substring(2, 1)
                Else
                    mAnno = ""
                    mStagione = ""
                End If

                bUsaFiltriGenerali = chkIncludiFiltri.Checked
                If dtaDaData.Checked Then
                    Me.dtaDA = dtaDaData.Value.ToShortDateString
                Else
                    dtaDA = ""
                End If
                bDaData = dtaDaData.Checked
                If dtaAData.Checked Then
                    Me.dtaA = dtaAData.Value.ToShortDateString
                Else
                    dtaA = ""
                End If
                bAData = dtaAData.Checked
                ' Requires a selected sort value; Load guarantees one by falling back to index 0.
                mOrdine = cmbOrdinaPer.SelectedValue.ToString
                bOrdDescrescente = optDescrescente.Checked
                strAltriFiltri = cmbOrdinaPer.SelectedValue.ToString & IIf(optDescrescente.Checked, ";DESC", ";")

                ' Called only after every field above is updated, because it persists those fields
                ' rather than reading the controls.
                SalvaImpostazioniInXml()

                ' OK tells the caller that the properties are now filled.
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                frmMsgBox.MostraMessaggio("Selezionare prima almeno un negozio", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)

            End If
        Catch ex As Exception
            Me.Visible = True
            frmMsgBox.MostraMessaggio("Errore nell'impostazione dei dati di richiesta stampa.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            ' The log source name differs from the one used in the other handlers.
            MyLog.SystemError("frmStampaBOrdinatoCaricato", "Errore nell'impostazione dei dati di richiesta stampa.", ex)
        Finally
            Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnFiltri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFiltri.Click
        Application.DoEvents()
        ' Opens the general filter dialog modally and disposes it once it closes. Whether those
        ' filters apply depends on chkIncludiFiltri.
        Dim frmFiltri As New frmFiltroGenerale
        frmFiltri.ShowDialog(Me)
        frmFiltri.Dispose()


    End Sub
    Private Sub grdNegozi_RowCheckStateChanged(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowCheckStateChangeEventArgs) Handles grdNegozi.RowCheckStateChanged
        ' Repaints the grid as soon as a row's check state changes.
        grdNegozi.Refresh()
    End Sub
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            ' Sorting runs in Shown, after Load has bound the grid. Rows are ordered by "Scelto"
            ' descending, then by city ascending, and the cursor moves to the first row.
            grdNegozi.RootTable.SortKeys.Clear()
            grdNegozi.RootTable.SortKeys.Add("Scelto", Janus.Windows.GridEX.SortOrder.Descending)
            grdNegozi.RootTable.SortKeys.Add("Citta", Janus.Windows.GridEX.SortOrder.Ascending)
            grdNegozi.Refresh()
            grdNegozi.MoveFirst()

        Catch ex As Exception
            MyLog.SystemError("frmStampaOrdinatoCaricato", "Errore nell'apertura della finestra di richiesta stampa.", ex)
        Finally
            Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try

    End Sub
    Public Sub New()

        ' Questa chiamata è richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

    End Sub

    Private Sub CaricaImpostazioniDaXml()
        ' Reads from the same file and the same "stampaOrdinatoCaricato" node that
        ' SalvaImpostazioniInXml writes to.
        Dim oXMLConfig As New fendalia.common.XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")

        Try
            ' The defaults take characters 4–5 of the current season as the year and character 0
            ' as the season, so a value shorter than six characters throws. The Catch then logs it
            ' and the remaining fields keep their previous values.
            mAnno = oXMLConfig.GetNodeDefault("stampaOrdinatoCaricato", "Anno", Manager.CFGManager.StagioneCorrente.Substring(4, 2))
            mStagione = oXMLConfig.GetNodeDefault("stampaOrdinatoCaricato", "Stagione", Manager.CFGManager.StagioneCorrente.Substring(0, 1))
            mOrdine = oXMLConfig.GetNodeDefault("stampaOrdinatoCaricato", "Ordine", "Ordinato")
            ' The stored text is implicitly converted to Boolean, so only values such as "True" or
            ' "False" avoid an exception.
            bOrdDescrescente = oXMLConfig.GetNodeDefault("stampaOrdinatoCaricato", "OrdDecrescente", "True")

            TipoStampa = oXMLConfig.GetNodeDefault("stampaOrdinatoCaricato", "TipoStampa", "optStampaArticolo")
            bUsaFiltriGenerali = oXMLConfig.GetNodeDefault("stampaOrdinatoCaricato", "chkUsaFiltri", "False")

            ' A missing node defaults to today, but a saved empty string fails to parse and leaves
            ' MinValue, which Load then replaces.
            Date.TryParse(oXMLConfig.GetNodeDefault("stampaOrdinatoCaricato", "dtDaData", Now.ToShortDateString), mDaData)
            Date.TryParse(oXMLConfig.GetNodeDefault("stampaOrdinatoCaricato", "dtAData", Now.ToShortDateString), mAData)
            bDaData = oXMLConfig.GetNodeDefault("stampaOrdinatoCaricato", "chkDaData", "False")
            bAData = oXMLConfig.GetNodeDefault("stampaOrdinatoCaricato", "chkAData", "False")

        Catch ex As Exception
            MyLog.SystemError("frmstampaOrdinatoCaricato", "Errore nel caricamento delle impostazioni da Stampe.xml ", ex)
        Finally
            oXMLConfig = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Writes every key that CaricaImpostazioniDaXml reads. The dates are saved as the short-date
    ''' strings from dataDa and dataA, and are empty when the pickers were unchecked.
    ''' </summary>
    Private Sub SalvaImpostazioniInXml()
        Dim oXMLConfig As New fendalia.common.XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Try
            oXMLConfig.SetNodeValue("stampaOrdinatoCaricato", "Anno", mAnno)
            oXMLConfig.SetNodeValue("stampaOrdinatoCaricato", "Stagione", mStagione)
            oXMLConfig.SetNodeValue("stampaOrdinatoCaricato", "Ordine", mOrdine)
            oXMLConfig.SetNodeValue("stampaOrdinatoCaricato", "OrdDecrescente", bOrdDescrescente.ToString)
            oXMLConfig.SetNodeValue("stampaOrdinatoCaricato", "chkUsaFiltri", bUsaFiltriGenerali.ToString)
            oXMLConfig.SetNodeValue("stampaOrdinatoCaricato", "TipoStampa", TipoStampa)
            oXMLConfig.SetNodeValue("stampaOrdinatoCaricato", "dtDaData", dataDa.ToString)
            oXMLConfig.SetNodeValue("stampaOrdinatoCaricato", "dtAData", dataA.ToString)
            oXMLConfig.SetNodeValue("stampaOrdinatoCaricato", "chkDaData", bDaData.ToString)
            oXMLConfig.SetNodeValue("stampaOrdinatoCaricato", "chkAData", bAData.ToString)

        Catch ex As Exception
            MyLog.SystemError("frmstampaOrdinatoCaricato", "Errore nel salvataggio delle impostazioni su Stampe.xml ", ex)
        Finally
            oXMLConfig = Nothing
        End Try


    End Sub
End Class
