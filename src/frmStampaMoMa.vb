' Collects the parameters for a stock movement report and hands them back through read-only
' properties once the dialog closes with OK. On load it restores the last choices from Stampe.xml
' and fills the shop grid, the article combo, the movement-type combo and the season combo. It
' also sets default dates when none were saved. The article list depends on the checked shops, so
' it is rebuilt each time a shop row is checked or unchecked. AvviaStampa requires at least one
' checked shop, turns the controls into the fields read by the properties, saves them to the XML
' and closes the form; before that, several properties return Nothing or the values loaded from
' the file.
Imports DorvoRio.Manager

Public Class frmStampaMoMa
    '--- Nome del negozio che si vuole generare il report
    Private mIDNegozi As List(Of String) = Nothing
    '--- Valore scelto dell'utente per stagione corrente / totale
    Private TipoStampa As String
    '--- Anno della stagione che si vuole visionare
    Private mAnno As String = ""
    '--- Stagione scelta con l'anno
    Private mStagione As String = ""
    ''' <summary>
    ''' Report name set by AvviaStampa from the chosen option: "MoMaNumero", "MoMaTaglia" or
    ''' "MoMaArticolo".
    ''' </summary>
    Private strNomeStampa As String
    ''' <summary>
    ''' Built as "article;movement type;". For example, article ABC with "Carichi" selected gives
    ''' "ABC;Carico;", and with "Carichi-Scarichi" the value is empty, giving "ABC;;".
    ''' </summary>
    Private strFiltroAgg As String
    ''' <summary>
    ''' Short date strings, or an empty string when the matching picker is unchecked; they stay
    ''' Nothing until OK is pressed.
    ''' </summary>
    Private dtaA As String = Nothing
    Private dtaDA As String = Nothing
    ''' <summary>
    ''' Mirrors chkIncludiFiltri; it is loaded from and saved to the XML settings.
    ''' </summary>
    Private bUsaFiltriGenerali As Boolean
    ''' <summary>
    ''' Value of the cmbVisualizza item, either a movement type enum name or the empty string that
    ''' stands for both types.
    ''' </summary>
    Private mTipoMovimento As String

    ''' <summary>
    ''' Checked state of the two date pickers, kept so it can be restored next time.
    ''' </summary>
    Private bAData As Boolean
    Private bDaData As Boolean
    ''' <summary>
    ''' If the saved text cannot be parsed, TryParse leaves these at Date.MinValue (year 1), and the
    ''' Load handler treats that as "not set".
    ''' </summary>
    Private mAData As Date
    Private mDaData As Date


    ReadOnly Property usaFiltriGenerali() As Boolean
        Get
            Return bUsaFiltriGenerali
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

    ''' <summary>
    ''' Shop codes read from the second grid column of the checked rows; Nothing until AvviaStampa
    ''' runs.
    ''' </summary>
    ReadOnly Property IDNegozio() As List(Of String)
        Get
            Return mIDNegozi
        End Get
    End Property
    ReadOnly Property NomeStampa() As String
        Get
            Return strNomeStampa
        End Get
    End Property
    ReadOnly Property FiltroAggiuntivo() As String
        Get
            Return strFiltroAgg
        End Get
    End Property


    ''' <summary>
    ''' With server mode and a server shop ID, this lists every shop; otherwise it lists only the
    ''' current shop. It then marks the stored selection on the grid.
    ''' </summary>
    Private Sub CaricaNegozi()
        Dim mgr As New NegoziManager
        Dim l As List(Of NegoziManager.Negozio)

        If (CFGManager.Modalita.ToUpper = "SERVER" AndAlso CFGManager.IDNegozio.ToUpper = "SERVER") Then
            l = mgr.ListaNegozi(False, False)
        Else
            '--- Aggiungo il negozio corrente in lista come selezionato
            l = New List(Of NegoziManager.Negozio)
            l.Add(mgr.leggiNegozio(CFGManager.IDNegozio))
        End If

        Me.grdNegozi.DataSource = l
        ' Marking selections needs the "Negozio" column of the current table, so it is skipped
        ' when the list is empty.
        If Me.grdNegozi.GetRows.Length > 0 Then
            mgr.ImpostaSelezionatiSuGriglia(Me.grdNegozi, Me.grdNegozi.CurrentTable.Columns("Negozio").Index)
        End If

        l = Nothing
        mgr = Nothing
    End Sub

    Private Sub frmStampaMoMa_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor

            '--- Ricarica l'elenco dei negozi
            Me.Owner = frmDorvoRio

            frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
            Me.CenterToParent()
            ' The grid must be filled before CaricaArticoli, because the article query is built
            ' from its checked rows.
            viewReports.CaricaNegozi(grdNegozi)

            Dim tsSelDa As TimeSpan

            '--- Carico tutti gli articoli
            CaricaArticoli()

            ' Must run before the combo, date and option assignments below, because they read the
            ' fields this loads.
            CaricaImpostazioniDaXml()

            '--- Pulisco i tipi di movimenti e li imposto all'utente
            Me.cmbVisualizza.Items.Clear()
            ' The empty value means both loads and unloads, and it ends up as the empty middle
            ' field of FiltroAggiuntivo.
            Me.cmbVisualizza.Items.Add("Carichi-Scarichi", "")
            cmbVisualizza.Items.Add("Carichi", MovimentiManager.Movimento.TipoMovimentoEnum.Carico.ToString)
            cmbVisualizza.Items.Add("Scarichi", MovimentiManager.Movimento.TipoMovimentoEnum.Scarico.ToString)

            '--- Carica in lista le stagioni
            Me.cmbStagione.DataMember = "table"
            Me.cmbStagione.DataSource = viewReports.caricaAnnoStagioneDaMovimenti(Nothing)
            Me.cmbStagione.DisplayMember = "AnnoStagione"
            Me.cmbStagione.ValueMember = "AnnoStagione"

            ' Season values are the two-character year followed by the season character, the same
            ' split AvviaStampa uses. If the saved pair is not in the list, the error is swallowed
            ' and the combo keeps its default.
            Try
                Me.cmbStagione.SelectedValue = mAnno & mStagione
            Catch ex As Exception
            End Try

            cmbVisualizza.SelectedValue = mTipoMovimento

            ' Imposto il Da data e A data
            Dim dDate As New Date
            ' Default start date is the first day of the previous month. On 15 March the span
            ' reaches back to 1 February; in January it goes to 1 December of the previous year,
            ' because Month - 1 would be 0.
            If mDaData.Year = 1 Then
                If Now.Month = 1 Then
                    tsSelDa = DateAndTime.Now - New DateTime(Now.Year - 1, 12, 1)
                Else
                    tsSelDa = DateAndTime.Now - New DateTime(Now.Year, Now.Month - 1, 1)
                End If
                mDaData = (DateAndTime.Now - tsSelDa).Date
            End If
            dtaDaData.Value = mDaData
            dtaDaData.Checked = bDaData

            ' Default end date is today.
            If mAData.Year = 1 Then
                mAData = DateAndTime.Now.Date
            End If
            dtaAData.Value = mAData
            dtaAData.Checked = bAData

            ' When size and colour are disabled, the article option takes the hidden option's
            ' place, and a saved size and colour choice falls back to article.
            If CFGManager.DisabilitaTagliaColore Then
                optStampaTagliaColore.Visible = False
                optStampaArticolo.Left = optStampaTagliaColore.Left
                If TipoStampa = optStampaTagliaColore.Name Then
                    TipoStampa = optStampaArticolo.Name
                End If
            End If

            ' TipoStampa holds a control name; any unknown value selects the article layout.
            Select Case TipoStampa
                Case optStampaTagliaColore.Name
                    optStampaTagliaColore.Checked = True
                Case optStampaViaggio.Name
                    optStampaViaggio.Checked = True
                Case Else
                    optStampaArticolo.Checked = True
            End Select

            Me.chkIncludiFiltri.Checked = bUsaFiltriGenerali
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmStampaMoMa", "Errore nell'apertura della finestra di richiesta stampa.", ex)
        Finally
            Windows.Forms.Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        AvviaStampa()
    End Sub

    ''' <summary>
    ''' Returns an empty list when no rows are checked, and callers test Count for that.
    ''' </summary>
    Private Function RitornaListaNegozi() As List(Of String)
        Dim l As New List(Of String)
        For Each r As Janus.Windows.GridEX.GridEXRow In grdNegozi.GetCheckedRows
            l.Add(r.Cells(1).Value.ToString)
        Next
        Return l
    End Function

    Private Sub btnAnnulla_Click(sender As System.Object, e As System.EventArgs) Handles btnAnnulla.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the article combo with visible articles that have 'Rettifica' movements in the checked
    ''' shops. If no shops are checked, no query runs and the combo stays empty.
    ''' </summary>
    Private Sub CaricaArticoli()
        Dim oCmd As Common.DbCommand = MyCastDB.NuovoCommand
        Dim dbAda As Common.DbDataAdapter
        Dim dt As New DataTable("ListaArticoli")

        dbAda = MyCastDB.NuovoDataAdapter(oCmd)
        cmbArticoli.ValueMember = "Articolo"
        cmbArticoli.DisplayMember = "Articolo"
        ' Cleared first, so the combo is empty whenever the query below is skipped.
        cmbArticoli.DataSource = Nothing

        Dim s As String = ""
        Dim ll As List(Of String) = RitornaListaNegozi()
        If ll.Count > 0 Then

            '--- Costruisco la parte del filtro per i negozi
            '    (considerando che solo 1 puo' essere usato)
            Dim i As Integer = 0
            ' For two shops A and B this gives "Movimento.IDNegozio = @IDNegozio0 OR
            ' Movimento.IDNegozio = @IDNegozio1 OR ", with one parameter per code.
            For Each ss As String In ll
                s &= "Movimento.IDNegozio = @IDNegozio" & i & " OR "
                Dim pNegozio As Common.DbParameter = oCmd.CreateParameter()
                pNegozio.ParameterName = "@IDNegozio" & i
                pNegozio.Value = ss
                oCmd.Parameters.Add(pNegozio)
                i += 1
            Next
            ' Cuts the trailing " OR " (4 characters) and wraps the rest as " AND (...)".
            If (s.Length > 3) Then
                s = " AND (" & (s.Substring(0, s.Length - 4) & ")")
            End If

            oCmd.CommandText = "SELECT " & _
                                        "Articolo.Articolo " & _
                                    "FROM Movimento " & _
                                        "INNER JOIN Articolo " & _
                                            "ON Movimento.IDArticolo = Articolo.IDArticolo " & _
                                    "WHERE (Movimento.TipoDocumento = N'Rettifica') AND (Articolo.Stato=@StatoArticolo) " & s & _
                                    " GROUP BY Articolo ORDER BY Articolo"
            oCmd.Parameters.Add(MyCastDB.NuovoParametro("@StatoArticolo", MyCastDB.tipiDati.Testo, 10))
            oCmd.Parameters("@StatoArticolo").Value = DorvoRio.Manager.ArticoliManager.Articolo.StatoArticolo2String(DorvoRio.Manager.ArticoliManager.Articolo.StatoArticolo.Visibile)

            '--- Io la connessione me la creo e me la distruggo subito
            Using cnLocal As Common.DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
                oCmd.Connection = cnLocal

                dbAda.Fill(dt)
                Me.cmbArticoli.DataSource = dt
                cmbArticoli.Refresh()
            End Using
        End If
        dbAda = Nothing
        dt = Nothing
    End Sub

    Private Sub AvviaStampa()
        Dim mgr As Manager.NegoziManager
        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor

            Windows.Forms.Application.DoEvents()

            mIDNegozi = RitornaListaNegozi()
            mgr = New Manager.NegoziManager
            ' The checked codes go to NegoziManager before the count check, so it receives them
            ' even when the list is empty.
            mgr.setSelezionati(mIDNegozi)
            mgr = Nothing

            If mIDNegozi.Count > 0 Then
                ' An unchecked picker yields an empty string, not a date.
                dtaDA = If(Me.dtaDaData.Checked = True, dtaDaData.Value.ToShortDateString, "")
                dtaA = If(dtaAData.Checked = True, dtaAData.Value.ToShortDateString, "")

                strFiltroAgg = (Me.cmbArticoli.Text & ";" & Me.cmbVisualizza.SelectedItem.Value.ToString & ";")

                If Me.optStampaViaggio.Checked Then
                    TipoStampa = "optStampaViaggio"
                    strNomeStampa = "MoMaNumero"
                ElseIf Me.optStampaTagliaColore.Checked Then
                    strNomeStampa = "MoMaTaglia"
                    TipoStampa = "optStampaTagliaColore"
                Else
                    strNomeStampa = "MoMaArticolo"
                    TipoStampa = "optStampaArticolo"
                End If

                ' The form is hidden and repainted before the fields are copied and the XML is
                ' written.
                Me.Visible = False
                Windows.Forms.Application.DoEvents()

                mDaData = dtaDaData.Value
                bDaData = dtaDaData.Checked

                mAData = dtaAData.Value
                bAData = dtaAData.Checked

                ' A value such as year plus season is split into chars 0-1 (year) and char 2
                ' (season). Values of two characters or fewer clear both fields.
                If Not (cmbStagione.SelectedItem Is Nothing) AndAlso cmbStagione.SelectedItem.Value.ToString.Length > 2 Then
                    mAnno = cmbStagione.SelectedItem.Value.ToString.Substring(0, 2)
                    mStagione = cmbStagione.SelectedItem.Value.ToString.Substring(2, 1)
                Else
                    mAnno = ""
                    mStagione = ""
                End If

                '--- Salvo le impostazioni per la prossima volta che apro la maschera
                mTipoMovimento = cmbVisualizza.SelectedValue.ToString

                ' All persisted fields are updated before SalvaImpostazioniInXml writes them.
                bUsaFiltriGenerali = chkIncludiFiltri.Checked
                SalvaImpostazioniInXml()

                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                ' With no shop checked the dialog stays open, and only mIDNegozi has changed.
                frmMsgBox.MostraMessaggio("Selezionare prima almeno un negozio", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If

        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore nell'impostazione dei dati di richiesta stampa.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            fendalia.common.MyLog.SystemError("frmStampaMoma", "Errore nell'impostazione dei dati di richiesta stampa.", ex)
        Finally
            Windows.Forms.Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Opens the general filters dialog modally; this form only returns the chkIncludiFiltri flag
    ''' that says whether to use them.
    ''' </summary>
    Private Sub btnFiltri_Click(sender As System.Object, e As System.EventArgs) Handles btnFiltri.Click
        Windows.Forms.Application.DoEvents()
        Dim frm As New frmFiltroGenerale
        frm.ShowDialog(Me)
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' The grid is refreshed before CaricaArticoli reads the new checked rows, so the article list
    ''' follows each check change.
    ''' </summary>
    Private Sub grdNegozi_RowCheckStateChanged(sender As Object, e As Janus.Windows.GridEX.RowCheckStateChangeEventArgs) Handles grdNegozi.RowCheckStateChanged
        grdNegozi.Refresh()
        CaricaArticoli()
    End Sub

    ''' <summary>
    ''' Puts chosen shops ("Scelto" descending) at the top, ordered by city within each group, then
    ''' moves to the first row.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        '--- Ordino la lista in modo tale che prima vengano presentati i negozi selezionati
        Try
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            Me.grdNegozi.RootTable.SortKeys.Clear()
            Me.grdNegozi.RootTable.SortKeys.Add("Scelto", Janus.Windows.GridEX.SortOrder.Descending)
            Me.grdNegozi.RootTable.SortKeys.Add("Citta", Janus.Windows.GridEX.SortOrder.Ascending)
            Me.grdNegozi.Refresh()
            Me.grdNegozi.MoveFirst()
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmStampaMoma", "Errore nell'apertura della finestra di richiesta stampa.", ex)
        Finally
            Windows.Forms.Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Defaults come from StagioneCorrente: the year from characters 5-6 and the season from the
    ''' first character. If a conversion throws, for example CBool on text that is not boolean, the
    ''' fields after it keep their earlier values.
    ''' </summary>
    Private Sub CaricaImpostazioniDaXml()
        Dim x As New fendalia.common.XMLFileConfig(Windows.Forms.Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Try
            mAnno = (x.GetNodeDefault("stampaMoMa", "Anno", CFGManager.StagioneCorrente.Substring(4, 2)))
            mStagione = (x.GetNodeDefault("stampaMoMa", "Stagione", CFGManager.StagioneCorrente.Substring(0, 1)))
            Date.TryParse(x.GetNodeDefault("stampaMoMa", "dtDaData", Date.Now.ToShortDateString), mDaData)
            Date.TryParse(x.GetNodeDefault("stampaMoMa", "dtAData", Date.Now.ToShortDateString), mAData)
            bDaData = CBool(x.GetNodeDefault("stampaMoMa", "chkDaData", "False"))
            bAData = CBool(x.GetNodeDefault("stampaMoMa", "chkAData", "False"))
            mTipoMovimento = x.GetNodeDefault("stampaMoMa", "TipoMovimento", MovimentiManager.Movimento.TipoMovimentoEnum.Carico.ToString)
            TipoStampa = (x.GetNodeDefault("stampaMoMa", "TipoStampa", "optStampaArticolo"))
            bUsaFiltriGenerali = CBool(x.GetNodeDefault("stampaMoMa", "chkUsaFiltri", "False"))

        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmstampaMoMa", "Errore nel caricamento delle impostazioni da Stampe.xml ", ex)
        Finally
            x = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Dates are written with Date.ToString and read back with Date.TryParse; text that cannot be
    ''' parsed falls back to the defaults set in Load.
    ''' </summary>
    Private Sub SalvaImpostazioniInXml()
        Dim x As New fendalia.common.XMLFileConfig(Windows.Forms.Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Try
            x.SetNodeValue("stampaMoMa", "Anno", mAnno)
            x.SetNodeValue("stampaMoMa", "Stagione", mStagione)
            x.SetNodeValue("stampaMoMa", "dtDaData", mDaData.ToString)
            x.SetNodeValue("stampaMoMa", "dtAData", mAData.ToString)
            x.SetNodeValue("stampaMoMa", "chkDaData", bDaData.ToString)
            x.SetNodeValue("stampaMoMa", "chkAData", bAData.ToString)
            x.SetNodeValue("stampaMoMa", "TipoMovimento", mTipoMovimento)
            x.SetNodeValue("stampaMoMa", "chkUsaFiltri", bUsaFiltriGenerali.ToString)
            x.SetNodeValue("stampaMoMa", "TipoStampa", TipoStampa)
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmstampaMoMa", "Errore nel salvataggio delle impostazioni su Stampe.xml ", ex)
        Finally
            x = Nothing
        End Try
    End Sub

    Private Sub chkIncludiFiltri_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkIncludiFiltri.CheckedChanged

    End Sub
End Class
