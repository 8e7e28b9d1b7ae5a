''' <summary>
''' Dialog that collects the options for the best-seller statistics print and exposes them through
''' read-only properties for the caller to read after it returns OK. On Load it fills the shop grid,
''' the sort list and the season list, then restores the last choices from Stampe.xml. On OK it
''' reads the checked shops and validates them, and in seasonal mode it also replaces the pickers'
''' dates with the chosen season's dates. It then copies the controls into the backing fields,
''' writes part of them back to Stampe.xml and closes. The properties hold meaningful values only
''' after an OK close, because only that path fills the fields.
''' </summary>
Public Class frmStampaStatisticaPiuVenduto

    Private risNegozi As New List(Of String)
    Dim sOrdinamento As String = ""
    Dim iVenduto As Integer = 0
    Dim dtaDA As String = ""
    Dim dtaA As String = ""
    Dim bDecrescente As Boolean
    Dim bTgColore As Boolean
    Dim bUsaFiltriGenerali As Boolean
    Dim bdtaDA As Boolean
    Dim bdtaA As Boolean
    Dim mAnno As String = ""
    Dim mStagione As String = ""
    Dim bStampaStagionale As Boolean
    Dim iNumeroRighe As Integer

    ''' <summary>
    ''' ritorna la lista dei negozi selezionati
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property negozio() As List(Of String)
        Get
            Return risNegozi
        End Get
    End Property
    ''' <summary>
    ''' ritorna il venduto minimo selezionato
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property venduto() As Integer
        Get
            Return iVenduto
        End Get
    End Property
    ''' <summary>
    ''' ritorna la data a
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property dataA() As String
        Get
            Return dtaA
        End Get
    End Property
    ''' <summary>
    ''' La Data DA
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property dataDA() As String
        Get
            Return dtaDA
        End Get
    End Property
    ''' <summary>
    ''' Ritorna l'ordinamento selezionato
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ordinamento() As String
        Get
            Return sOrdinamento
        End Get
    End Property
    ''' <summary>
    ''' Ritorna true se selezionata l'opzione decrescente
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property decrescente() As Boolean
        Get
            Return bDecrescente
        End Get
    End Property
    ''' <summary>
    ''' torna true se è selezionata la scelta con taglia coo colore
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property dettaglioTgColore() As Boolean
        Get
            Return bTgColore
        End Get
    End Property
    ''' <summary>
    ''' torna true se è selezionata la scelta di usare i filtri di stampa
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property usaFiltriGenerali() As Boolean
        Get
            Return bUsaFiltriGenerali
        End Get
    End Property

    ''' <summary>
    ''' Year and season of the seasonal print: "15A" gives Anno "15" and Stagione "A".
    ''' </summary>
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
    ''' True for the print of one shop's season: dataDA and dataA then hold the season's dates.
    ''' </summary>
    Public ReadOnly Property StampaStagionale() As Boolean
        Get
            Return bStampaStagionale
        End Get
    End Property
    ''' <summary>
    ''' Rows printed for each shop, 0 for all.
    ''' </summary>
    Public ReadOnly Property NumeroMassimoRigaPerNegozio() As Integer
        Get
            Return iNumeroRighe
        End Get
    End Property

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Event:   OK button Click
    ' This event occurs when the user clicks on the OK button.
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The checked shops are read first so that both validation branches below work on the
        ' current grid state.
        risNegozi = RitornaListaNegozi()

        'imposto la lista di negozi selezionati
        Dim nm As New Manager.NegoziManager
        ' The selection goes to the manager before any check runs, so it is passed on even when it
        ' is empty or a later check rejects the click.
        nm.setSelezionati(risNegozi)
        nm = Nothing

        If risNegozi.Count > 0 Then
            ' Seasonal validation runs while the form is still visible, so a failed check returns
            ' and leaves the dialog open for correction.
            If optStampaStagione.Checked AndAlso Not ImpostaDateStagione() Then Return
            If Not cmbOrdinamento.SelectedValue Is Nothing Then
                ' The form is hidden and pending messages are pumped before the fields are filled
                ' and the settings saved, so the dialog disappears at once.
                Me.Visible = False
                Application.DoEvents()
                sOrdinamento = cmbOrdinamento.SelectedValue.ToString
                ' A non-numeric entry makes TryParse store 0, so the minimum sold falls back to 0
                ' rather than failing.
                Integer.TryParse(txtVenduto.Text, iVenduto)
                If dtaDaData.Checked = True Then
                    ' Dates are kept as yyyyMMdd, the form the report reads back. An unchecked
                    ' date gives "", and its checked state is kept separately in bdtaDA/bdtaA.
                    dtaDA = DataToString(dtaDaData.Value)
                Else
                    dtaDA = ""
                End If
                If dtaAData.Checked = True Then
                    dtaA = DataToString(dtaAData.Value)
                Else
                    dtaA = ""
                End If
                ' The pickers' checked states are kept alongside the date strings, so a caller can
                ' tell an unchecked bound from an empty one.
                bdtaDA = dtaDaData.Checked
                bdtaA = dtaAData.Checked
                bDecrescente = optDescrescente.Checked
                bTgColore = chkTgColore.Checked
                bUsaFiltriGenerali = chkIncludiFiltri.Checked
                bStampaStagionale = optStampaStagione.Checked
                Integer.TryParse(txtNumeroRighe.Text, iNumeroRighe)
                ' In seasonal mode both dates are taken from the pickers whatever their checked
                ' state, because ImpostaDateStagione has just written the season's dates into
                ' them.
                If bStampaStagionale Then
                    dtaDA = DataToString(dtaDaData.Value)
                    dtaA = DataToString(dtaAData.Value)
                Else
                    ' Year and season are cleared outside seasonal mode so that values from an
                    ' earlier seasonal attempt are not returned.
                    mAnno = ""
                    mStagione = ""
                End If

                SalvaImpostazioniInXml()

                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                frmMsgBox.MostraMessaggio("Ordinamento non selezionato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                cmbOrdinamento.Select()
            End If
        Else
            frmMsgBox.MostraMessaggio("Selezionare prima almeno un negozio.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Return
        End If
    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' Event:   Cancel button Click
    ' This event occurs when the user clicks on the Cancel button.
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' The seasonal print takes one shop and the dates of the chosen season in that shop. The
    ''' season value packs the year in its first two characters and the season in the third.
    ''' </summary>
    Private Function ImpostaDateStagione() As Boolean
        ' Requiring at least three characters guards the Substring calls below, which read
        ' characters 0-1 and 2.
        If cmbStagione.SelectedItem Is Nothing OrElse cmbStagione.SelectedItem.Value.ToString.Length < 3 Then
            frmMsgBox.MostraMessaggio("Attenzione: selezionare una Stagione.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Return False
        End If
        ' Season dates belong to a single shop, so exactly one checked shop is needed before they
        ' can be looked up.
        If risNegozi.Count <> 1 Then
            frmMsgBox.MostraMessaggio("La stampa stagionale prevede la stampa di un singolo negozio!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Return False
        End If
        Dim valore As String = cmbStagione.SelectedItem.Value.ToString
        Dim negozioScelto As Manager.NegoziManager.Negozio = New Manager.NegoziManager().leggiNegozio(risNegozi(0))
        negozioScelto.CaricaStagioni()
        ' The first season of the shop whose AnnoStagione equals the chosen value wins; if none
        ' matches, the loop ends and the message below is shown.
        For Each st As Manager.Stagione In negozioScelto.Stagioni
            If st.AnnoStagione = valore Then
                dtaDaData.Value = st.DataInizio
                ' A season without an end date runs up to the current moment.
                dtaAData.Value = If(st.DataFine, Now)
                mAnno = valore.Substring(0, 2)
                mStagione = valore.Substring(2, 1)
                Return True
            End If
        Next
        frmMsgBox.MostraMessaggio("Stagione non definita per il negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        Return False
    End Function

    Private Sub optStampaStagione_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optStampaStagione.CheckedChanged
        cmbStagione.Enabled = optStampaStagione.Checked
    End Sub

    Private Sub CaricaNegozi()
        Dim nm As New Manager.NegoziManager

        Dim c As List(Of Manager.NegoziManager.Negozio)
        ' In server mode every shop is listed; otherwise the grid holds only the shop whose ID is
        ' configured locally.
        If Manager.CFGManager.Modalita.ToUpper = "SERVER" Then
            c = nm.ListaNegozi
        Else
            c = New List(Of Manager.NegoziManager.Negozio)
            c.Add(nm.leggiNegozio(Manager.CFGManager.IDNegozio))
        End If
        Me.grdNegozi.DataSource = c
        ' Earlier selections are marked on the grid only when it has rows, since the "Negozio"
        ' column index is taken from its current table.
        If Me.grdNegozi.GetRows.Length > 0 Then
            nm.ImpostaSelezionatiSuGriglia(Me.grdNegozi, Me.grdNegozi.CurrentTable.Columns("Negozio").Index)
        End If
        c = Nothing
        nm = Nothing
    End Sub
    ''' <summary>
    ''' legge la griglia e ritorna un arraylist con la lista di codici negozi selezionati sulla griglia
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function RitornaListaNegozi() As List(Of String)
        Dim lista As New List(Of String)
        Dim rig As Janus.Windows.GridEX.GridEXRow
        For Each rig In Me.grdNegozi.GetCheckedRows
            ' The shop code is taken from the second cell of each checked row.
            lista.Add(rig.Cells(1).Value.ToString)
        Next
        Return lista
    End Function
    Private Sub caricaCampiOrdinamento()
        Me.cmbOrdinamento.Items.Clear()
        Me.cmbOrdinamento.Items.Add("disponibilita", "disponibilita")
        Me.cmbOrdinamento.Items.Add("venduto", "venduto")
        Me.cmbOrdinamento.Items.Add("% venduto", "pvenduto")
        ' Index 2 selects "% venduto" (value "pvenduto") as the initial choice; Load then replaces
        ' it with the sort order from the settings.
        Me.cmbOrdinamento.SelectedIndex = 2
    End Sub
    Private Sub frmStatisticaTBO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cursor.Current = Cursors.WaitCursor
            frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

            Me.CenterToParent()
            CaricaNegozi()
            caricaCampiOrdinamento()
            cmbStagione.DataMember = "table"
            cmbStagione.DataSource = viewReports.caricaAnnoStagioneDaMovimenti(Nothing)
            cmbStagione.DisplayMember = "AnnoStagione"
            cmbStagione.ValueMember = "AnnoStagione"

            ' Settings are loaded before the defaults below, so only values still empty after
            ' loading get a default.
            CaricaImpostazioniDaXml()

            ' When no start date is set, the default is the first day of the previous month. From
            ' 15 March, t spans back to 1 February, and Now - t gives 1 February. In January the
            ' year is stepped back, so 10 January gives 1 December of the previous year.
            Dim d As Date
            If Me.dtaDA = "" Then
                Dim t As TimeSpan
                If Now.Month = 1 Then
                    t = Now - New Date(Now.Year - 1, 12, 1)
                Else
                    t = Now - New Date(Now.Year, Now.Month - 1, 1)
                End If
                Me.dtaDA = (Now - t).Date.ToShortDateString
            End If
            ' The date string is converted to a Date when assigned. bdtaDA and bdtaA are not read
            ' from Stampe.xml, so on a new form instance both pickers open unchecked.
            Me.dtaDaData.Value = Me.dtaDA
            Me.dtaDaData.Checked = Me.bdtaDA
            If Me.dtaA = "" Then
                Me.dtaA = Now.Date.ToShortDateString
            End If
            Me.dtaAData.Value = Me.dtaA
            Me.dtaAData.Checked = Me.bdtaA
            ' Selecting by value restores the saved sort order. This works because the combo items
            ' were added with those same values in caricaCampiOrdinamento.
            Me.cmbOrdinamento.SelectedValue = Me.sOrdinamento
            Me.txtVenduto.Text = Me.iVenduto.ToString
            Me.optDescrescente.Checked = Me.bDecrescente
            ' Both option buttons are set explicitly so the pair always matches the restored
            ' direction.
            Me.optCrescente.Checked = Not bDecrescente
            Me.chkTgColore.Checked = Me.bTgColore
            Me.chkIncludiFiltri.Checked = Me.bUsaFiltriGenerali
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmstampaStatisticaPiuVenduto", "Errore nell'apertura della finestra di richiesta stampa.", ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    Private Sub btnFiltri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFiltri.Click
        Application.DoEvents()
        ' Only the general filters dialog is opened here; whether the report uses those filters is
        ' decided by chkIncludiFiltri.
        Dim f As New frmFiltroGenerale
        f.ShowDialog(Me)
        f.Dispose()
    End Sub

    Private Sub grdNegozi_RowCheckStateChanged(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowCheckStateChangeEventArgs) Handles grdNegozi.RowCheckStateChanged
        ' The grid is redrawn after each check change so the row display follows the new check
        ' state.
        grdNegozi.Refresh()
    End Sub

    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Sort keys are set on Shown, after the grid is filled. Checked shops ("Scelto"
        ' descending) come first, then shops ordered by city, and the cursor moves to the top row.
        Me.grdNegozi.RootTable.SortKeys.Clear()
        Me.grdNegozi.RootTable.SortKeys.Add("Scelto", Janus.Windows.GridEX.SortOrder.Descending)
        Me.grdNegozi.RootTable.SortKeys.Add("Citta", Janus.Windows.GridEX.SortOrder.Ascending)
        Me.grdNegozi.Refresh()
        Me.grdNegozi.MoveFirst()
    End Sub
    Private Sub CaricaImpostazioniDaXml()
        Dim o As New fendalia.common.XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Try
            ' The end date is stored as yyyyMMdd. If the stored or default value does not parse in
            ' that form, dtaA keeps its current value and Load falls back to today.
            Dim SDATA As String = o.GetNodeDefault("stampaStatisticaPiuVenduto", "dtAData", Now.ToShortDateString)
            Dim tmp As Date
            If Date.TryParseExact(SDATA, "yyyyMMdd", Nothing, Globalization.DateTimeStyles.None, tmp) Then dtaA = tmp.ToShortDateString
            Integer.TryParse(o.GetNodeDefault("stampaStatisticaPiuVenduto", "QtaMinima", "0"), iVenduto)
            sOrdinamento = o.GetNodeDefault("stampaStatisticaPiuVenduto", "Ordine", "pvenduto")
            ' CBool throws on text that is not a boolean. The Catch then logs the error, and this
            ' and any later settings keep their earlier values.
            bDecrescente = CBool(o.GetNodeDefault("stampaStatisticaPiuVenduto", "optDescrescente", "True"))
            bTgColore = CBool(o.GetNodeDefault("stampaStatisticaPiuVenduto", "chkTagliaColore", "False"))
            bUsaFiltriGenerali = CBool(o.GetNodeDefault("stampaStatisticaPiuVenduto", "chkUsaFiltri", "False"))

        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmstampaStatisticaPiuVenduto", "Errore nel caricamento delle impostazioni da Stampe.xml ", ex)
        Finally
            o = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Only the end date, minimum quantity, sort order, direction and the two check boxes are
    ''' written. The start date is not persisted, so it is recomputed on each opening.
    ''' </summary>
    Private Sub SalvaImpostazioniInXml()
        Dim x As New fendalia.common.XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Try
            x.SetNodeValue("stampaStatisticaPiuVenduto", "dtAData", Me.dtaA)
            x.SetNodeValue("stampaStatisticaPiuVenduto", "QtaMinima", Me.iVenduto.ToString)
            x.SetNodeValue("stampaStatisticaPiuVenduto", "Ordine", Me.sOrdinamento)
            x.SetNodeValue("stampaStatisticaPiuVenduto", "optDescrescente", Me.bDecrescente.ToString)
            x.SetNodeValue("stampaStatisticaPiuVenduto", "chkTagliaColore", Me.bTgColore.ToString)
            x.SetNodeValue("stampaStatisticaPiuVenduto", "chkUsaFiltri", Me.bUsaFiltriGenerali.ToString)
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmstampaStatisticaPiuVenduto", "Errore nel salvataggio delle impostazioni su Stampe.xml ", ex)
        Finally
            x = Nothing
        End Try
    End Sub
End Class
