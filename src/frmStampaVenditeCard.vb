' A dialog where the user picks loyalty cards and sets the options for a card sales report; it
' hands the choices back to the caller through read-only properties. Load restores the last-used
' settings from Stampe.xml and fills the card grid for the "NEGOZIO" circuit. Enter or OK runs
' AvviaStampa, which reads the checked rows, the dates and the combos, saves them back to the XML
' file and closes with DialogResult.OK. The caller should read Cards, dataDa, dataA and the other
' properties only after an OK result, because until then they hold the constructor arguments or
' Nothing.
Imports DorvoRio.fendalia.common

Public Class frmStampaVenditeCard
    ''' <summary>
    ''' Stays Nothing until AvviaStampa finds at least one checked row; each entry has the form
    ''' "Codice;Circuito", as built by RitornaListaCard.
    ''' </summary>
    Private mlstCard As List(Of String) = Nothing
    ''' <summary>
    ''' dtaDA and dtaA start as the constructor arguments; AvviaStampa replaces them with formatted
    ''' dates, or with "" when the matching date picker is unchecked.
    ''' </summary>
    Private strNomeStampa As String, dtaDA As String = Nothing, dtaA As String = Nothing, strFiltroAgg As String

    Public ReadOnly Property usaFiltriGenerali() As Boolean
        Get
            usaFiltriGenerali = bUsaFiltriGenerali
        End Get
    End Property
    Public ReadOnly Property dataDa() As String
        Get
            dataDa = dtaDA
        End Get
    End Property
    Public ReadOnly Property dataA() As String
        Get
            dataA = dtaA
        End Get
    End Property
    Public ReadOnly Property Cards() As List(Of String)
        Get
            Return mlstCard
        End Get
    End Property
    Public ReadOnly Property NomeStampa() As String
        Get
            NomeStampa = strNomeStampa
        End Get
    End Property
    Public ReadOnly Property FiltroAggiuntivo() As String
        Get
            FiltroAggiuntivo = strFiltroAgg
        End Get
    End Property
    Public ReadOnly Property DettaglioFinoA() As String
        Get
            DettaglioFinoA = mDettaglioFinoA
        End Get
    End Property
    Public ReadOnly Property RaggruppaPer() As String
        Get
            RaggruppaPer = mRaggruppaPer
        End Get
    End Property
    Public ReadOnly Property OrdinaPer() As String
        Get
            OrdinaPer = mOrdinamento
        End Get
    End Property
    Private bUsaFiltriGenerali As Boolean
    Private mDettaglioFinoA As String
    '''<summary>Indica che i dati vanno stampati anche nella versione con dettaglio di taglia e colore</summary>
    Private bTgCl As Boolean

    ''' <summary>
    ''' A year of 1 means no usable date was loaded (Date's default value, or a failed TryParse),
    ''' and Load then replaces it.
    ''' </summary>
    Private mDaData, mAData As Date
    Private bDaData, bAData As Boolean
    Private mGruppiSelezionati As New List(Of String)
    Private mRaggruppaPer As String = Nothing
    Private mOrdinamento As String

    ''' <summary>
    ''' Cardholder fields use ISNULL so the linked Cliente record wins over the copy stored on the
    ''' card; the circuit parameter is declared as text of length 10.
    ''' </summary>
    Private Sub CaricaClientiFidelity(Optional ByVal Circuito As String = "NEGOZIO")
        Try
            ' Any failure here is logged and leaves the grid without data. Cardholder details
            ' come from the linked customer when there is one, otherwise from the card itself.
            Dim mCommand As Common.DbCommand = MyCastDB.NuovoCommand("SELECT Fidelity.CodiceCard AS Codice,Fidelity.CodiceCircuito AS Circuito, Fidelity.Stato, Fidelity.IDCliente, ISNULL(Cliente.RagioneSociale, Fidelity.RagioneSociale) AS RagioneSociale, ISNULL(Cliente.Indirizzo, Fidelity.Indirizzo) AS Indirizzo, ISNULL(Cliente.Citta, Fidelity.Citta) AS Citta, ISNULL(Cliente.Provincia, Fidelity.Provincia) AS Provincia, ISNULL(Cliente.Paese, Fidelity.Paese) AS Paese  FROM Fidelity LEFT OUTER JOIN Cliente ON Fidelity.IDCliente = Cliente.IDCliente WHERE Fidelity.CodiceCircuito=@Circuito ", _
            fendalia.common.SQLDatabase.getDefaultOpenConnection)
            mCommand.Parameters.Add(MyCastDB.NuovoParametro("@Circuito", MyCastDB.tipiDati.Testo, 10))
            mCommand.Parameters.Item("@Circuito").Value = Circuito
            Dim da As Common.DbDataAdapter = MyCastDB.NuovoDataAdapter(mCommand)
            Dim dst As New DataTable
            da.Fill(dst)
            grdClienti.DataSource = dst
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmStampaVenditeCard", "Errore nel caricamento delle card.", ex)
            frmMsgBox.MostraMessaggio("Errore nel caricamento delle card.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try
    End Sub
 
    Private Sub frmStampaVenditeCard_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Call AvviaStampa()
            Case Keys.Escape
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                Me.Close()
        End Select
    End Sub

    Private Sub frmStampaVenditeCard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor

            ' Settings are loaded before the date pickers are filled, so the Year = 1 checks below
            ' see the values read from Stampe.xml.
            Me.Owner = frmDorvoRio
            frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
            Me.CenterToParent()
            CaricaClientiFidelity("NEGOZIO")
            bUsaFiltriGenerali = False
            CaricaImpostazioniDaXml()
            Dim DataDaUso As Date = Nothing
            Dim Differenza As TimeSpan
            ' With no saved start date, the default is the first day of the previous month; in
            ' month 1 that is 1 December of the previous year. Now minus the span from that
            ' midnight gives the same midnight, and .Date trims it.
            If mDaData.Year = 1 Then
                If Now.Month = 1 Then
                    Differenza = Now - New Date(Now.Year - 1, 12, 1)
                Else
                    Differenza = Now - New Date(Now.Year, Now.Month - 1, 1)
                End If
                mDaData = (Now - Differenza).Date
            End If

            dtaDaData.Value = mDaData
            dtaDaData.Checked = bDaData
            ' With no saved end date, the default is today.
            If mAData.Year = 1 Then
                mAData = Now.Date
            End If
            dtaAData.Value = mAData
            dtaAData.Checked = bAData

            bUsaFiltriGenerali = False
            ' When size/colour is disabled in the configuration, the detail checkbox is hidden and
            ' forced off.
            If Manager.CFGManager.DisabilitaTagliaColore = True Then
                bTgCl = False
                Me.chkDettaglio.Visible = False
            End If
            ' Setting the detail combo afterwards fires cmbDettaglioFinoA_SelectedValueChanged,
            ' which may disable and uncheck this box again.
            chkDettaglio.Checked = bTgCl
            viewReports.caricaComboDettaglio(cmbDettaglioFinoA, False, True, True)
            ' The combo item is looked up with the saved detail key; the default is "Articolo".
            cmbDettaglioFinoA.SelectedItem = cmbDettaglioFinoA.Items.Item(mDettaglioFinoA)
            viewReports.caricaImpostazioniGenerali(mOrdinamento, RaggruppaPer)
            cmbOrdinamento.SelectedValue = mOrdinamento
            viewReports.caricaComboRaggruppamenti(chkCmbGruppi, False, True)
            ' The saved grouping is a dash-separated list, e.g. the default
            ' "Data-Marchio-Fascia-Reparto" checks four groups.
            mGruppiSelezionati = Split(mRaggruppaPer, "-").ToList
            chkCmbGruppi.CheckedValues = mGruppiSelezionati.ToArray()
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmStampaVenditeCard", "Errore nell'apertura della finestra di richiesta stampa.", ex)
        Finally
            Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Call AvviaStampa()
    End Sub
    Private Function RitornaListaCard() As List(Of String)
        Dim mlst As New List(Of String)
        ' Only rows ticked in the grid count, whatever row is current.
        Dim grRows() As Janus.Windows.GridEX.GridEXRow = grdClienti.GetCheckedRows
        For Each grRow As Janus.Windows.GridEX.GridEXRow In grRows
            ' Null cells would make ToString throw, and AvviaStampa's handler would then catch the
            ' error.
            mlst.Add(grRow.Cells("Codice").Value.ToString & ";" & grRow.Cells("Circuito").Value.ToString)
        Next
        Return mlst
    End Function

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub AvviaStampa()
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            mlstCard = RitornaListaCard()
            ' With no card ticked, a message is shown, the form stays open and none of the
            ' properties change.
            If mlstCard.Count > 0 Then
                If dtaDaData.Checked Then
                    ' The start is set to 00:00:00 and the end to 23:59:59, so both boundary days
                    ' are fully included.
                    dtaDaData.Value = New Date(dtaDaData.Value.Year, dtaDaData.Value.Month, dtaDaData.Value.Day, 0, 0, 0)
                    dtaDA = DataToString(dtaDaData.Value, True)
                Else
                    dtaDA = ""
                End If

                If dtaAData.Checked Then
                    dtaAData.Value = New Date(dtaAData.Value.Year, dtaAData.Value.Month, dtaAData.Value.Day, 23, 59, 59)
                    dtaA = DataToString(dtaAData.Value, True)
                Else
                    dtaA = ""
                End If
                ' The picker values are copied back into the fields, so SalvaImpostazioniInXml
                ' stores what the user just confirmed.
                mDaData = dtaDaData.Value
                bDaData = dtaDaData.Checked
                mAData = dtaAData.Value
                bAData = dtaAData.Checked
                Me.bUsaFiltriGenerali = chkIncludiFiltri.Checked
                mDettaglioFinoA = CStr(cmbDettaglioFinoA.SelectedValue)
                bTgCl = chkDettaglio.Checked
                mOrdinamento = cmbOrdinamento.SelectedItem.Value.ToString
                ' The form is hidden before the grouping and settings are saved, then closed.
                Me.Visible = False
                Application.DoEvents()
                ' The checked groups are turned back into the dash-separated string; the current
                ' value is passed in along with the combo.
                mRaggruppaPer = viewReports.leggiComboRaggruppamenti(chkCmbGruppi, mRaggruppaPer)
                viewReports.salvaImpostazioniGenerali(mOrdinamento)
                viewReports.controllaRaggruppamentiDettaglio(mRaggruppaPer, mDettaglioFinoA)
                ' Must run after every field above is updated, or stale values would be written to
                ' Stampe.xml.
                Me.SalvaImpostazioniInXml()
                ' OK tells the caller that the properties now hold the confirmed selection.
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                frmMsgBox.MostraMessaggio("Selezionare prima almeno un cliente", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If
        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore nell'impostazione dei dati di richiesta stampa.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            fendalia.common.MyLog.SystemError("frmStampaVenditeCard", "Errore nell'impostazione dei dati di richiesta stampa.", ex)
        Finally
            Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' The ByRef arguments are only read; nothing is written back to the caller.
    ''' </summary>
    Public Sub New(Optional ByRef DaData As String = Nothing, Optional ByRef AData As String = Nothing)

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent()
        dtaDA = DaData
        dtaA = AData
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
    End Sub


    ''' <summary>
    ''' The general filter dialog is only shown here; whether its filters apply is given to the
    ''' caller through chkIncludiFiltri and usaFiltriGenerali.
    ''' </summary>
    Private Sub btnFiltri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFiltri.Click

        Application.DoEvents()
        Dim frm As New frmFiltroGenerale()
        frm.ShowDialog(Me)
        frm.Dispose()
    End Sub

    Private Sub Me_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            ' Sorts by "Scelto" descending, then by RagioneSociale, and moves to the first row.
            grdClienti.RootTable.SortKeys.Clear()
            grdClienti.RootTable.SortKeys.Add("Scelto", Janus.Windows.GridEX.SortOrder.Descending)
            grdClienti.RootTable.SortKeys.Add("RagioneSociale", Janus.Windows.GridEX.SortOrder.Ascending)
            grdClienti.Refresh()
            grdClienti.MoveFirst()
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmStampaVenditeCard", "Errore nell'apertura della finestra di richiesta stampa.", ex)
        Finally
            Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub grdClienti_RowCheckStateChanged(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowCheckStateChangeEventArgs) Handles grdClienti.RowCheckStateChanged
        ' Refreshes the grid after each row is ticked or unticked.
        grdClienti.Refresh()
    End Sub
#Region "Gestione file XML impostazioni"
    ''' <summary>
    ''' Attraverso il seguente metodo carica le impostazioni del filtro come ultima elaborazione effettuata 
    ''' </summary>
    Private Sub CaricaImpostazioniDaXml()
        ' Settings live in the "stampaVenditeCard" section of ConfigurationFiles\Stampe.xml under
        ' the startup folder; missing nodes fall back to the defaults given.
        Dim X As New XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Try
            ' A stored value that CBool cannot convert throws; the Catch logs it, and the fields
            ' not yet read keep their earlier values.
            bUsaFiltriGenerali = CBool(X.GetNodeDefault("stampaVenditeCard", "chkUsaFiltri", "False"))
            mDettaglioFinoA = X.GetNodeDefault("stampaVenditeCard", "Dettaglio", "Articolo")
            bTgCl = CBool(X.GetNodeDefault("stampaVenditeCard", "chkTagliaColore", "False"))
            bDaData = CBool(X.GetNodeDefault("stampaVenditeCard", "chkDaData", "False"))
            bAData = CBool(X.GetNodeDefault("stampaVenditeCard", "chkAData", "False"))
            ' A date that cannot be parsed leaves the field at Date's minimum value (year 1),
            ' which Load then replaces with its default.
            Date.TryParse(X.GetNodeDefault("stampaVenditeCard", "dtDaData", Now.ToShortDateString), mDaData)
            Date.TryParse(X.GetNodeDefault("stampaVenditeCard", "dtAData", Now.ToShortDateString), mAData)
            mRaggruppaPer = X.GetNodeDefault("stampaVenditeCard", "RaggruppaPer", "Data-Marchio-Fascia-Reparto")
        Catch ex As Exception
            MyLog.SystemError("frmstampaVenditeCard", "Errore nel caricamento delle impostazioni da Stampe.xml ", ex)
            ' Finally still runs after this Exit Sub and releases the reader.
            Exit Sub
        Finally
            X = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Attraverso il seguente metodo salva le impostazioni correnti del filtro
    ''' </summary>
    Private Sub SalvaImpostazioniInXml()
        Dim X As New XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Try
            ' Booleans are stored as "True"/"False" text, which CBool reads back on the next load.
            X.SetNodeValue("stampaVenditeCard", "chkUsaFiltri", bUsaFiltriGenerali.ToString)
            X.SetNodeValue("stampaVenditeCard", "Dettaglio", mDettaglioFinoA)
            X.SetNodeValue("stampaVenditeCard", "chkTagliaColore", bTgCl.ToString)
            X.SetNodeValue("stampaVenditeCard", "chkDaData", bDaData.ToString)
            X.SetNodeValue("stampaVenditeCard", "chkAData", bAData.ToString)
            ' Dates are written in the current culture's short format, matching the Date.TryParse
            ' used on reload.
            X.SetNodeValue("stampaVenditeCard", "dtDaData", mDaData.ToShortDateString)
            X.SetNodeValue("stampaVenditeCard", "dtAData", mAData.ToShortDateString)
            X.SetNodeValue("stampaVenditeCard", "RaggruppaPer", mRaggruppaPer)


        Catch ex As Exception
            MyLog.SystemError("frmstampaVenditeCard", "Errore nel salvataggio delle impostazioni su Stampe.xml ", ex)
            Exit Sub
        Finally
            X = Nothing
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Size/colour detail is offered only at "Articolo" level; switching back restores the last
    ''' confirmed choice from bTgCl, and any other level forces it off.
    ''' </summary>
    Private Sub cmbDettaglioFinoA_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDettaglioFinoA.SelectedValueChanged
        If CStr(cmbDettaglioFinoA.SelectedValue) = "Articolo" Then
            chkDettaglio.Enabled = True
            chkDettaglio.Checked = bTgCl
        Else
            chkDettaglio.Enabled = False
            chkDettaglio.Checked = False
        End If
    End Sub
End Class
