' Dialog that collects the parameters for a season report: year, season, date range, flags and a
' set of checked stores. On Load it restores the last used values from Stampe.xml, fills the store
' grid and the year/season combos, and puts the restored values into the controls. OK validates
' the input, asks for confirmation, copies the control values into the private fields, passes the
' checked store IDs to NegoziManager and writes the settings back to the XML. The dialog then
' closes with DialogResult.OK, and the caller reads the read-only properties. Cancel closes with
' Abort instead.
Imports DorvoRio.Manager

Public Class frmStampaOrdinatoVendutoStagione

#Region "Declaration"

    ''' <summary>
    ''' Stays Nothing until OK is confirmed, so a caller that reads IDNegozio after a cancel gets
    ''' Nothing rather than an empty list.
    ''' </summary>
    Private mIDNegozi As List(Of String) = Nothing
    Public ReadOnly Property IDNegozio() As List(Of String) ' stringa con gli id (identity) dei negozi selezionati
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
    ''' <summary>
    ''' Restituisce l'ultima dimensione con cui EXPORTWEB lavorerà! Non è un dato impostabile per l'export, ma solo una descrizione della costruzione della query SQL. 
    ''' </summary>    
    Public ReadOnly Property DettaglioFinoA() As String
        Get
            Return mDettaglioFinoA
        End Get
    End Property

    ''' <summary>
    ''' Has no public property; it mirrors chkDettaglio and is saved to the XML under the key
    ''' "chkTagliaColore".
    ''' </summary>
    Private bTagliaColore As Boolean

    ''' <summary>
    ''' A Year of 1 (the Date default, also what a failed Date.TryParse leaves) means "no date" and
    ''' triggers the fallbacks in Load.
    ''' </summary>
    Private mDaData As Date
    Private mAData As Date

    Private cmdLeggiDate As Common.DbCommand ' utilizzati in 
    Private cmdScriviDate As Common.DbCommand ' IMPOSTA LIMITI DA DATA A DATA AL DB
#End Region

    ''' <summary>
    ''' In SERVER mode the grid lists every store; otherwise it holds a one-item list with the local
    ''' store from CFGManager.IDNegozio. Rows are pre-checked by the manager only when the grid has
    ''' at least one row, using the index of the "Negozio" column.
    ''' </summary>
    Private Sub CaricaNegozi()
        Dim mNegozi As List(Of NegoziManager.Negozio)
        Dim negoziMng As New NegoziManager
        ' ToUpper makes the mode comparison case-insensitive.
        If CFGManager.Modalita.ToUpper = "SERVER" Then
            mNegozi = negoziMng.ListaNegozi()
        Else
            mNegozi = New List(Of NegoziManager.Negozio)
            mNegozi.Add(negoziMng.leggiNegozio(CFGManager.IDNegozio))
        End If
        grdNegozi.DataSource = mNegozi

        If grdNegozi.GetRows.Length > 0 Then
            negoziMng.ImpostaSelezionatiSuGriglia(grdNegozi, grdNegozi.CurrentTable.Columns("Negozio").Index)
        End If

        mNegozi = Nothing
        negoziMng = Nothing
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Validation runs in this order: year and season, then at least one checked store, then
        ' user confirmation. Any failure exits before a field is touched or anything is saved.
        If cmbStagione.SelectedIndex < 0 Or cmbAnno.SelectedIndex < 0 Then
            frmMsgBox.MostraMessaggio("Attenzione, impostare sia l'anno che la stagione.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Exit Sub
        End If

        If grdNegozi.GetCheckedRows.Count = 0 Then
            frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Exit Sub
        Else
            ' Year and season values are joined with no separator, so Anno "24" and Stagione "P"
            ' display as "STAGIONE 24P".
            If Not frmMsgBox.MostraMessaggio("Hai selezionato la STAGIONE " & cmbAnno.SelectedValue.ToString & cmbStagione.SelectedValue.ToString & " dal " & dtaDaData.Value.ToShortDateString & " al " & dtaAData.Value.ToShortDateString & "." & vbCrLf & _
                                                                             "Continuare ?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si) Then
                Exit Sub
            End If
        End If

        ' The form is hidden and pending messages are processed before the wait cursor is set, so
        ' the dialog disappears while the selection and the XML are being saved.
        Me.Visible = False
        Application.DoEvents()
        Cursor.Current = Cursors.WaitCursor

        mIDNegozi = New List(Of String)

        For Each currRow As Janus.Windows.GridEX.GridEXRow In grdNegozi.GetCheckedRows

            ' Column 1 is taken as the store identity; settaCurrentRow matches on the same column.
            mIDNegozi.Add(currRow.Cells(1).Value.ToString)
        Next

        Dim negoziMng As New NegoziManager()
        negoziMng.setSelezionati(mIDNegozi)
        negoziMng = Nothing

        mContinuativi = chkContinuativi.Checked
        bTagliaColore = chkDettaglio.Checked

        ' SelectedValue is an Object and is converted implicitly to String here.
        mAnno = cmbAnno.SelectedValue
        mStagione = cmbStagione.SelectedValue

        bUsaFiltriGenerali = chkIncludiFiltri.Checked
        mDettaglioFinoA = cmbDettaglioFinoA.SelectedValue

        mDaData = dtaDaData.Value
        mAData = dtaAData.Value
        ' Settings are persisted only on a confirmed OK, so a cancelled dialog leaves Stampe.xml
        ' as it was.
        SalvaImpostazioniInXml()

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Enter and Escape call the same handlers as the buttons, so Enter goes through the full OK
    ''' validation and confirmation.
    ''' </summary>
    Private Sub frmStampaStatisticaStagione_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim k As Keys = e.KeyCode
        Select Case k
            Case Keys.Enter
                btnOK_Click(Me, New System.EventArgs())
            Case Keys.Escape
                btnAnnulla_Click(Me, New System.EventArgs())
        End Select
    End Sub

    ''' <summary>
    ''' Linear scan over the grid rows: the first row whose column 1 equals IDNegozio becomes
    ''' current. If no row matches, the current row is left unchanged.
    ''' </summary>
    Public Sub settaCurrentRow(ByVal IDNegozio As String)

        Dim x As Janus.Windows.GridEX.GridEXRow
        For Each x In grdNegozi.GetRows
            If x.Cells(1).Value.ToString = IDNegozio Then
                grdNegozi.Row = x.Position
                Application.DoEvents()
                Exit For
            End If
        Next
    End Sub

#Region "Load e Carica dati"

    ''' <summary>
    ''' Order matters: the fields are reset, then overwritten from the XML, then the controls are
    ''' bound. Only after binding are the field values pushed into the controls, so that the saved
    ''' year and season can be selected in the bound combos.
    ''' </summary>
    Private Sub frmStampaOrdinatoVendutoStagione_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.Owner = frmDorvoRio
            'Carica il VisualStyle definito dal settaggio 
            frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

            bUsaFiltriGenerali = False

            ' Today is only a default here; CaricaImpostazioniDaXml overwrites both dates, or
            ' leaves them at Year 1 when parsing fails.
            mDaData = Now.Date
            mAData = Now.Date

            ' inizializza le variabili d'ambiente
            CaricaImpostazioniDaXml()

            CaricaNegozi()

            cmbAnno.DataMember = "table"
            cmbAnno.DataSource = viewReports.caricaAnniDaOrdinato()
            cmbAnno.DisplayMember = "Anno"
            cmbAnno.ValueMember = "Anno"
            cmbAnno.SelectedValue = mAnno

            cmbStagione.DataMember = "table"
            cmbStagione.DataSource = viewReports.caricaStagioniDaOrdinato()
            cmbStagione.DisplayMember = "Stagione"
            cmbStagione.ValueMember = "Stagione"
            cmbStagione.SelectedValue = mStagione

            cmbDettaglioFinoA.SelectedItem = cmbDettaglioFinoA.Items(mDettaglioFinoA)
            chkDettaglio.Checked = bTagliaColore

            chkContinuativi.Checked = mContinuativi

            chkIncludiFiltri.Checked = bUsaFiltriGenerali

            Dim ultimoGiornoUtile As Date = Nothing
            ' Falls back to the first day of the previous month. For example, on 15 March the
            ' difference is Now minus 1 February, so subtracting it gives 1 February; in January
            ' the target is 1 December of the previous year. Date drops the time part.
            If mDaData.Year = 1 Then
                ' se la data è cancellata imposta il primo del mese precedente all'attuale
                Dim differenzaGiorni As New TimeSpan()
                If Now.Month = 1 Then
                    differenzaGiorni = Now - New DateTime(Now.Year - 1, 12, 1)
                Else
                    differenzaGiorni = Now - New DateTime(Now.Year, Now.Month - 1, 1)
                End If
                mDaData = (Now - differenzaGiorni).Date
            End If
            dtaDaData.Value = mDaData

            ' An unset end date falls back to today.
            If mAData.Year = 1 Then
                ' se la data è cancellata imposta il giorno attuale
                mAData = Now.Date
            End If
            dtaAData.Value = mAData

        Catch ex As Exception
            ' Any load error is only logged, and the form stays open with whatever was loaded up
            ' to that point.
            fendalia.common.MyLog.SystemError("frmStampaOrdinatoVendutoStagione", "Errore nel caricamento della finestra ", ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub


    ''' <summary>
    ''' Reads every setting from the "stampaOrdinatoVendutoStagione" section of Stampe.xml under the
    ''' application folder, with the given default values. The year default is characters 5–6 of
    ''' CFGManager.StagioneCorrente and the season default is its first character. If
    ''' StagioneCorrente is shorter than 6 characters, Substring throws and the error is logged; the
    ''' later fields then keep the values they had before this call.
    ''' </summary>
    Private Sub CaricaImpostazioniDaXml()
        Dim configXml As New fendalia.common.XMLFileConfig(System.Windows.Forms.Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Try

            mAnno = configXml.GetNodeDefault("stampaOrdinatoVendutoStagione", "Anno", CFGManager.StagioneCorrente.Substring(4, 2))
            mStagione = configXml.GetNodeDefault("stampaOrdinatoVendutoStagione", "Stagione", CFGManager.StagioneCorrente.Substring(0, 1))
            ' The stored text "True"/"False" is converted implicitly to Boolean.
            mContinuativi = configXml.GetNodeDefault("stampaOrdinatoVendutoStagione", "chkContinuativi", "True")
            mNonContinuativi = configXml.GetNodeDefault("stampaOrdinatoVendutoStagione", "chkNonContinuativi", "True")
            mDettaglioFinoA = configXml.GetNodeDefault("stampaOrdinatoVendutoStagione", "Dettaglio", "Articolo")
            bTagliaColore = configXml.GetNodeDefault("stampaOrdinatoVendutoStagione", "chkTagliaColore", "False")
            bUsaFiltriGenerali = configXml.GetNodeDefault("stampaOrdinatoVendutoStagione", "chkUsaFiltri", "False")

            ' Dates are stored with ToShortDateString and parsed back with TryParse, so both use
            ' the current culture's short format. An unparseable value leaves the field at Year 1.
            Date.TryParse(configXml.GetNodeDefault("stampaOrdinatoVendutoStagione", "dtDaData", Now.ToShortDateString), mDaData)
            Date.TryParse(configXml.GetNodeDefault("stampaOrdinatoVendutoStagione", "dtAData", Now.ToShortDateString), mAData)

        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmStampaOrdinatoVendutoStagione", "Errore nel caricamento delle impostazioni da Stampe.xml ", ex)
        Finally
            configXml = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Writes the same nine keys that CaricaImpostazioniDaXml reads. Values come from the fields,
    ''' so it must run after btnOK_Click has copied the controls into them.
    ''' </summary>
    Private Sub SalvaImpostazioniInXml()
        Dim configXml As New fendalia.common.XMLFileConfig(System.Windows.Forms.Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Try
            'Imposto i valori dai controlli del form ai valori dell'XML
            configXml.SetNodeValue("stampaOrdinatoVendutoStagione", "Anno", mAnno)
            configXml.SetNodeValue("stampaOrdinatoVendutoStagione", "Stagione", mStagione)
            configXml.SetNodeValue("stampaOrdinatoVendutoStagione", "chkContinuativi", mContinuativi.ToString)
            configXml.SetNodeValue("stampaOrdinatoVendutoStagione", "chkNonContinuativi", mNonContinuativi.ToString)
            configXml.SetNodeValue("stampaOrdinatoVendutoStagione", "Dettaglio", mDettaglioFinoA)
            configXml.SetNodeValue("stampaOrdinatoVendutoStagione", "chkTagliaColore", bTagliaColore.ToString)
            configXml.SetNodeValue("stampaOrdinatoVendutoStagione", "chkUsaFiltri", bUsaFiltriGenerali.ToString)
            configXml.SetNodeValue("stampaOrdinatoVendutoStagione", "dtDaData", mDaData.ToShortDateString)
            configXml.SetNodeValue("stampaOrdinatoVendutoStagione", "dtAData", mAData.ToShortDateString)

        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmStampaOrdinatoVendutoStagione", "Errore nel salvataggio delle impostazioni su Stampe.xml ", ex)
        Finally
            configXml = Nothing
        End Try
    End Sub

#End Region

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Abort 'per distinguere l'annullamento dalla chiusura
        Me.Close()
    End Sub


    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

    End Sub

    ''' <summary>
    ''' Opens the general filter dialog modally and disposes it afterwards; whether those filters
    ''' apply is controlled separately by chkIncludiFiltri.
    ''' </summary>
    Private Sub btnFiltri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFiltri.Click
        Application.DoEvents()
        Dim formFiltro As New frmFiltroGenerale
        formFiltro.ShowDialog(Me)
        formFiltro.Dispose()
    End Sub

    ''' <summary>
    ''' Redraws the grid each time a row's check state changes.
    ''' </summary>
    Private Sub grdNegozi_RowCheckStateChanged(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowCheckStateChangeEventArgs) Handles grdNegozi.RowCheckStateChanged
        grdNegozi.Refresh()
    End Sub

    ''' <summary>
    ''' Sorting is applied once the form is shown, after the grid was bound in Load. Checked stores
    ''' ("Scelto" descending) come first, then stores by city, and the first row becomes current.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        grdNegozi.RootTable.SortKeys.Clear()
        grdNegozi.RootTable.SortKeys.Add("Scelto", Janus.Windows.GridEX.SortOrder.Descending)
        grdNegozi.RootTable.SortKeys.Add("Citta", Janus.Windows.GridEX.SortOrder.Ascending)
        grdNegozi.Refresh()
        grdNegozi.MoveFirst()
    End Sub


End Class
