' Dialog that collects the parameters for a report of best-selling items across shops. The user
' checks one to three shops in the grid, picks a reference shop from among the checked ones, and
' sets the sort field and direction, an optional date range, a minimum sold quantity and the rows
' per shop. Load fills the grid and sort list, restores the previous session from the
' stampaPiuVendutoNegozi section of Stampe.xml, and then fills the controls. AvviaStampa validates
' the choices, copies the control values into the private fields, writes them back to the XML and
' closes with OK. The caller then reads the read-only properties.
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager

Public Class frmStampaPiuVendutoNegozi

#Region "Proprietà della maschera"

    ''' <summary>
    ''' Checked shop IDs, taken from the second grid column; stays Nothing until a confirmation
    ''' passes validation.
    ''' </summary>
    Public ReadOnly Property IDNegozio() As List(Of String)
        Get
            Return mIDNegozi
        End Get
    End Property
    Private mIDNegozi As List(Of String) = Nothing

    ''' <summary>
    ''' Short date string of the start bound, or an empty string when the date picker is unchecked,
    ''' meaning no lower bound; Nothing before confirmation.
    ''' </summary>
    Public ReadOnly Property dataDa() As String
        Get
            Return dtaDA
        End Get
    End Property
    Private dtaDA As String = Nothing

    ''' <summary>
    ''' End bound with the same rules as dataDa: a short date string, an empty string when
    ''' unchecked, Nothing before confirmation.
    ''' </summary>
    Public ReadOnly Property dataA() As String
        Get
            Return dtaA
        End Get
    End Property
    Private dtaA As String = Nothing

    Public ReadOnly Property dettaglioTgColore() As Boolean
        Get
            Return bTagliaColore
        End Get
    End Property

    Public ReadOnly Property usaFiltriGenerali() As Boolean
        Get
            Return bUsaFiltriGenerali
        End Get
    End Property

    Public ReadOnly Property venduto As Integer
        Get
            Return iVenduto
        End Get
    End Property

    Public ReadOnly Property negozioRiferimento As String
        Get
            Return sNegozioRiferimento
        End Get
    End Property

    ''' <summary>
    ''' Rows per shop, parsed from its text box at confirmation only; it is neither loaded from nor
    ''' saved to the XML, and unparsable text gives 0.
    ''' </summary>
    Public ReadOnly Property numeroRighe As Integer
        Get
            Return intNumeroRecord
        End Get
    End Property

    Public ReadOnly Property ordinamento As String
        Get
            Return sOrdinamento
        End Get
    End Property

    Public ReadOnly Property decrescente As Boolean
        Get
            Return bDecrescente
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Any exception here is logged and stops the remaining reads, so fields read before the
    ''' failure keep the new values and the rest keep what Load set.
    ''' </summary>
    Private Sub CaricaImpostazioniDaXml()
        Dim xmlConfig As New XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Try
            bTagliaColore = xmlConfig.GetNodeDefault("stampaPiuVendutoNegozi", "chkTagliaColore", "False")
            bUsaFiltriGenerali = xmlConfig.GetNodeDefault("stampaPiuVendutoNegozi", "chkUsaFiltri", "False")
            bDaData = xmlConfig.GetNodeDefault("stampaPiuVendutoNegozi", "chkDaData", "False")
            bAData = xmlConfig.GetNodeDefault("stampaPiuVendutoNegozi", "chkAData", "False")
            ' Dates are stored with ToShortDateString, so they parse back under the same culture;
            ' a failed TryParse leaves Date.MinValue, which Load detects by its year 1 and
            ' replaces.
            Date.TryParse(xmlConfig.GetNodeDefault("stampaPiuVendutoNegozi", "dtDaData", Now.ToShortDateString), mDaData)
            Date.TryParse(xmlConfig.GetNodeDefault("stampaPiuVendutoNegozi", "dtAData", Now.ToShortDateString), mAData)

            sNegozioRiferimento = xmlConfig.GetNodeDefault("stampaPiuVendutoNegozi", "NegozioRif", "")
            sOrdinamento = xmlConfig.GetNodeDefault("stampaPiuVendutoNegozi", "Ordine", "venduto")
            bDecrescente = xmlConfig.GetNodeDefault("stampaPiuVendutoNegozi", "optDescrescente", "True")
            ' A missing or non-numeric value leaves the minimum sold quantity at 0.
            Integer.TryParse(xmlConfig.GetNodeDefault("stampaPiuVendutoNegozi", "QtaMinima", "0"), iVenduto)

        Catch ex As Exception
            MyLog.SystemError("frmstampaPiuVendutoNegozi", "Errore nel caricamento delle impostazioni da Stampe.xml ", ex)
        Finally
            xmlConfig = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Both dates are saved even when their pickers are unchecked, so the last chosen dates come
    ''' back next time with the check state restored separately.
    ''' </summary>
    Private Sub SalvaImpostazioniInXml()
        Dim xmlConfig As New XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Try
            xmlConfig.SetNodeValue("stampaPiuVendutoNegozi", "chkTagliaColore", bTagliaColore.ToString)
            xmlConfig.SetNodeValue("stampaPiuVendutoNegozi", "chkUsaFiltri", bUsaFiltriGenerali.ToString)
            xmlConfig.SetNodeValue("stampaPiuVendutoNegozi", "dtDaData", mDaData.ToShortDateString)
            xmlConfig.SetNodeValue("stampaPiuVendutoNegozi", "dtAData", mAData.ToShortDateString)
            xmlConfig.SetNodeValue("stampaPiuVendutoNegozi", "chkDaData", bDaData.ToString)
            xmlConfig.SetNodeValue("stampaPiuVendutoNegozi", "chkAData", bAData.ToString)
            xmlConfig.SetNodeValue("stampaPiuVendutoNegozi", "NegozioRif", sNegozioRiferimento)
            xmlConfig.SetNodeValue("stampaPiuVendutoNegozi", "QtaMinima", iVenduto.ToString)
            xmlConfig.SetNodeValue("stampaPiuVendutoNegozi", "Ordine", sOrdinamento)
            xmlConfig.SetNodeValue("stampaPiuVendutoNegozi", "optDescrescente", bDecrescente.ToString)
        Catch ex As Exception
            MyLog.SystemError("frmstampaPiuVendutoNegozi", "Errore nel salvataggio delle impostazioni su Stampe.xml ", ex)
        Finally
            xmlConfig = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' In SERVER mode every shop is listed; otherwise the list holds only the shop configured for
    ''' this POS, and the grid is then marked with the shops NegoziManager reports as selected.
    ''' </summary>
    Private Sub CaricaNegozi()
        Dim lNegozi As List(Of NegoziManager.Negozio)
        Dim sm As New NegoziManager
        If CFGManager.Modalita.ToUpper = "SERVER" Then
            ' Carco tutti i negozi
            lNegozi = sm.ListaNegozi(False, False)
        Else
            ' Carico solo il negozio del P.O.S. da cui è partita la stampa
            lNegozi = New List(Of NegoziManager.Negozio)
            lNegozi.Add(sm.leggiNegozio(CFGManager.IDNegozio))
        End If
        grdNegozi.DataSource = lNegozi
        If grdNegozi.GetRows.Length > 0 Then sm.ImpostaSelezionatiSuGriglia(grdNegozi, grdNegozi.CurrentTable.Columns("Negozio").Index)
        lNegozi = Nothing
        sm = Nothing
    End Sub

    ''' <summary>
    ''' Rebuilds the reference-shop combo from the checked grid rows. It reselects the reference
    ''' loaded from settings only if that shop is still checked, and otherwise leaves the combo
    ''' empty so that AvviaStampa asks for a choice.
    ''' </summary>
    Private Sub caricaComboNegoziSelezionati()

        ' Consento la scelta della riferimento solo dai negozi che ho incluso
        Dim bTrovato As Boolean = False
        cmbNegozioRif.Value = Nothing
        cmbNegozioRif.DropDownList.ClearItems()
        For Each ItmRow As Janus.Windows.GridEX.GridEXRow In grdNegozi.GetCheckedRows
            cmbNegozioRif.DropDownList.AddItem(ItmRow.Cells("Negozio").Value, ItmRow.Cells("Descrizione").Value, ItmRow.Cells("Citta").Value)
            ' The match uses the stored sNegozioRiferimento, not the combo's current selection, so
            ' a rebuild after a check change falls back to the saved reference.
            If CStr(ItmRow.Cells("Negozio").Value) = sNegozioRiferimento Then bTrovato = True
        Next
        If bTrovato Then
            ' Any failure while assigning the value is ignored and leaves the combo empty.
            Try
                cmbNegozioRif.Value = sNegozioRiferimento
            Catch ex As Exception
            End Try
        End If

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        AvviaStampa()
    End Sub

#Region "Gestione tastiera"

    ''' <summary>
    ''' Enter confirms through the same path as the OK button, and Escape behaves like Cancel.
    ''' </summary>
    Private Sub frmStampaRiepilogoNegozi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                btnOK_Click(Me, New System.EventArgs)
            Case Keys.Escape
                btnAnnulla_Click(Me, New System.EventArgs)
        End Select
    End Sub

#End Region

    ''' <summary>
    ''' Moves the grid's current row to the shop whose second cell matches IDNegozio; DoEvents lets
    ''' the grid repaint while the caller keeps working.
    ''' </summary>
    Public Sub settaCurrentRow(ByVal IDNegozio As String)
        ' Imposta il negozio in elaborazione sulla griglia
        For Each RigaTemp As Janus.Windows.GridEX.GridEXRow In grdNegozi.GetRows
            If RigaTemp.Cells.Item(1).Value.ToString = IDNegozio Then
                grdNegozi.Row = RigaTemp.Position
                Application.DoEvents()
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' The checks run in order and each exits with a message: at least one shop, at most three, a
    ''' reference shop and a sort field.
    ''' </summary>
    Private Sub AvviaStampa()

        If grdNegozi.GetCheckedRows.Length = 0 Then
            frmMsgBox.MostraMessaggio("Nessun negozio selezionato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Exit Sub
        End If

        If grdNegozi.GetCheckedRows.Length > 3 Then
            frmMsgBox.MostraMessaggio("Selezionare al massimo 3 negozi.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Exit Sub
        End If

        If cmbNegozioRif.SelectedItem Is Nothing Then
            frmMsgBox.MostraMessaggio("Selezionare un negozio di riferimento.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Exit Sub
        End If

        If cmbOrdinamento.SelectedItem Is Nothing Then
            frmMsgBox.MostraMessaggio("Selezionare il campo di ordinamento.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Exit Sub
        End If

        ' Nascondo la maschera principale
        Me.Visible = False
        Application.DoEvents()
        ' Each confirmation builds a new list, so properties already read by a caller keep the
        ' previous list.
        mIDNegozi = New List(Of String)
        For Each riga As Janus.Windows.GridEX.GridEXRow In grdNegozi.GetCheckedRows
            mIDNegozi.Add(riga.Cells(1).Value.ToString)
        Next
        Dim sm As New NegoziManager
        ' Hands the checked IDs to NegoziManager, which CaricaNegozi later uses to pre-mark the
        ' grid.
        sm.setSelezionati(mIDNegozi)
        sm = Nothing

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

        ' Nascondo la maschera principale
        Me.Visible = False
        Application.DoEvents()

        ' The raw picker values and check states are kept apart from dataDa and dataA so that they
        ' can be persisted even when unchecked.
        mDaData = dtaDaData.Value
        bDaData = dtaDaData.Checked

        mAData = dtaAData.Value
        bAData = dtaAData.Checked

        bUsaFiltriGenerali = chkIncludiFiltri.Checked
        bTagliaColore = chkDettaglio.Checked

        sNegozioRiferimento = CStr(cmbNegozioRif.Value)
        sOrdinamento = CStr(cmbOrdinamento.SelectedValue)
        bDecrescente = optDescrescente.Checked
        ' A failed parse sets the target to 0, so an empty minimum quantity means 0.
        Integer.TryParse(txtNumeroRecordPerNegozio.Text, intNumeroRecord)
        Integer.TryParse(txtVenduto.Text, iVenduto)

        ' Salvo settings su file
        SalvaImpostazioniInXml()

        ' Callers test for OK; Cancel closes with Abort instead.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Each item pairs display text with the key stored in the Ordine setting; "venduto" at index 1
    ''' matches the XML default and the fallback in Load.
    ''' </summary>
    Private Sub caricaCampiOrdinamento()
        cmbOrdinamento.Items.Clear()
        cmbOrdinamento.Items.Add("Disponibilità", "disponibilita")
        cmbOrdinamento.Items.Add("Venduto", "venduto")
        cmbOrdinamento.Items.Add("% venduto", "pvenduto")
    End Sub

    Private Sub frmStampaPiuVendutoNegozi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Setto la maschera in attesa
            Cursor.Current = Cursors.WaitCursor
            ' The grid is filled before the settings are read, so that
            ' caricaComboNegoziSelezionati later sees the checked rows.
            Me.Owner = frmDorvoRio

            ' Setto lo stile del form
            frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
            ' Carico le impostazioni predefinite
            bUsaFiltriGenerali = False
            ' These defaults remain only where the XML read fails before reaching them.
            mDaData = Now
            mAData = Now

            viewReports.CaricaNegozi(grdNegozi)
            caricaCampiOrdinamento()

            ' Popolo i campi con i valori salvati
            ' Leggo i parametri dalla sessione precedente
            CaricaImpostazioniDaXml()

            ' Carico i valori del controllo della data
            Dim dtmOggi As Date = Nothing
            Dim tsIntervallo As TimeSpan
            ' Year 1 means no usable start date was stored, so the start defaults to the first day
            ' of the previous month. On 15 March the interval is 15 March minus 1 February, and
            ' Now minus that interval gives 1 February; in January the previous year's 1 December
            ' is used.
            If mDaData.Year = 1 Then
                ' Se giorno 1 setto le date inizio mese e inizio settimana 
                ' Calcolo dati per flag data da
                If Date.Now.Month = 1 Then
                    tsIntervallo = Date.Now - New Date(Date.Now.Year - 1, 12, 1)
                Else
                    tsIntervallo = Date.Now - New Date(Date.Now.Year, Date.Now.Month - 1, 1)
                End If
                mDaData = (Date.Now - tsIntervallo).Date
            End If
            dtaDaData.Value = mDaData
            dtaDaData.Checked = bDaData

            ' An unusable end date defaults to today.
            If mAData.Year = 1 Then
                mAData = Date.Now.Date
            End If
            dtaAData.Value = mAData
            dtaAData.Checked = bAData
            chkDettaglio.Checked = bTagliaColore
            chkIncludiFiltri.Checked = bUsaFiltriGenerali

            caricaComboNegoziSelezionati()
            ' If the stored key matches no item, the selection falls back to index 1, which is
            ' Venduto.
            cmbOrdinamento.SelectedValue = sOrdinamento
            If cmbOrdinamento.SelectedItem Is Nothing Then cmbOrdinamento.SelectedIndex = 1
            txtVenduto.Text = iVenduto.ToString
            optDescrescente.Checked = bDecrescente
            optCrescente.Checked = Not bDecrescente

        Catch ex As Exception
            MyLog.SystemError("frmStampaPiuVendutoNegozi", "Errore nel caricamento della maschera ", ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        ' Abort rather than Cancel, so any result other than OK means no report.
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub
 
    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Opens the general filter dialog modally; whether the report applies those filters is decided
    ''' separately by chkIncludiFiltri, exposed as usaFiltriGenerali.
    ''' </summary>
    Private Sub btnFiltri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFiltri.Click
        ' Imposta i filtri da utilizzare per la sql di estrazione dati

        Application.DoEvents()
        Dim frmTemp As New frmFiltroGenerale
        frmTemp.ShowDialog(Me)
        frmTemp.Dispose()

    End Sub

    ''' <summary>
    ''' Keeps the reference-combo choices in step with the checked shops after each check or
    ''' uncheck.
    ''' </summary>
    Private Sub grdNegozi_RowCheckStateChanged(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowCheckStateChangeEventArgs) Handles grdNegozi.RowCheckStateChanged
        ' Refresho la griglia
        grdNegozi.Refresh()
        ' Ribalda la combo dei negozi selezionati
        caricaComboNegoziSelezionati()
    End Sub

    ''' <summary>
    ''' Runs after Load has checked the rows: checked shops are sorted to the top, then by city, and
    ''' the first row becomes current.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Ordino la griglia 
        grdNegozi.RootTable.SortKeys.Clear()
        grdNegozi.RootTable.SortKeys.Add("Scelto", Janus.Windows.GridEX.SortOrder.Descending)
        grdNegozi.RootTable.SortKeys.Add("Citta", Janus.Windows.GridEX.SortOrder.Ascending)
        grdNegozi.Refresh()
        grdNegozi.MoveFirst()
    End Sub

#Region "Variabili di sessione"
    Private cmdLeggiDate As System.Data.Common.DbCommand
    Private cmdScriviDate As System.Data.Common.DbCommand
#End Region

#Region "Private Fields"

    Private bUsaFiltriGenerali As Boolean
    Private bTagliaColore As Boolean
    Private mDaData As Date
    Private mAData As Date
    Private bDaData As Boolean
    Private bAData As Boolean

    Private sNegozioRiferimento As String = ""

    Private sOrdinamento As String = ""
    Private iVenduto As Integer = 0
    Private bDecrescente As Boolean
    Private intNumeroRecord As Integer


#End Region

End Class
