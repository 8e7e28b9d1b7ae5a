' Shows a dialog that collects the settings for the per-store stock report and hands them to the
' caller through read-only properties once the dialog closes with OK. On load, saved choices come
' from the stampaGiacenzaNegozi section of Stampe.xml and from viewReports' general settings, and
' fill the controls. Shown then sorts the grid so checked stores come first. OK, or Enter, runs
' AvviaStampa, which checks that 1 to 10 stores are checked, copies the control values into the
' fields, saves them back and closes. Escape or Annulla closes with Abort, and nothing is saved.
Imports System.Data.SqlClient
Imports DorvoRio.Manager
Imports DorvoRio.Manager.NegoziManager
Imports DorvoRio.Manager.CatalogoManager
Imports DorvoRio.fendalia.SQLInterface
Imports DorvoRio.fendalia.common

Public Class frmStampaGiacenzeNegozi

    ''' <summary>
    ''' Stays Nothing until AvviaStampa fills it with the IDs of the checked stores, taken from grid
    ''' cell 1.
    ''' </summary>
    Private mIDNegozi As List(Of String) = Nothing
    Private bUsaFiltriGenerali As Boolean
    ''' <summary>
    ''' Either a short date string or "" when the date picker is unchecked, so the caller can tell
    ''' there is no date limit.
    ''' </summary>
    Private mDtaA As String = Nothing
    Private mDettaglioFinoA As String
    Private bTagliaColore As Boolean
    Private bArticoliAZero As Boolean
    ''' <summary>
    ''' bAData and mAData store the picker's checked state and value apart from mDtaA, so the date
    ''' is remembered in Stampe.xml even while unchecked.
    ''' </summary>
    Private bAData As Boolean
    Private mAData As Date

    Private mGruppiSelezionati As New List(Of String)
    ''' <summary>
    ''' Groupings joined with "-", split into mGruppiSelezionati when the form loads.
    ''' </summary>
    Private mRaggruppaPer As String = Nothing
    Private mOrdinamento As String

    Public ReadOnly Property IDNegozio As List(Of String)
        Get
            Return mIDNegozi
        End Get
    End Property
    Public ReadOnly Property AData As String
        Get
            Return mDtaA
        End Get
    End Property
    Public ReadOnly Property mostraArticoliAzero As Boolean
        Get
            Return bArticoliAZero
        End Get
    End Property
    Public ReadOnly Property usaFiltriGenerali As Boolean
        Get
            Return bUsaFiltriGenerali
        End Get
    End Property
    Public ReadOnly Property DettaglioFinoA As String
        Get
            Return mDettaglioFinoA
        End Get
    End Property

    Public ReadOnly Property RaggruppaPer As String
        Get
            Return mRaggruppaPer
        End Get
    End Property

    Public ReadOnly Property OrdinaPer As String
        Get
            Return mOrdinamento
        End Get
    End Property

    Private Sub CaricaNegozi()
        Dim mListaNegozi As List(Of NegoziManager.Negozio)

        Dim mRnegozi As New Manager.NegoziManager

        ' Both checks are case-insensitive. Only a server install whose store ID is also "SERVER"
        ' lists every store; any other install shows just its own store.
        If CFGManager.Modalita.ToUpper = "SERVER" AndAlso CFGManager.IDNegozio.ToUpper = "SERVER" Then
            mListaNegozi = mRnegozi.ListaNegozi(False, False)
        Else
            mListaNegozi = New List(Of NegoziManager.Negozio)
            mListaNegozi.Add(mRnegozi.leggiNegozio(CFGManager.IDNegozio))
        End If

        grdNegozi.DataSource = mListaNegozi
        ' Restoring the saved selection needs at least one row, because it looks up the "Negozio"
        ' column index on the current table.
        If grdNegozi.GetRows.Length > 0 Then
            mRnegozi.ImpostaSelezionatiSuGriglia(grdNegozi, grdNegozi.CurrentTable.Columns("Negozio").Index)
        End If

        mListaNegozi = Nothing
        mRnegozi = Nothing

    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        AvviaStampa()
    End Sub

    Private Sub frmStampaRiepilogoNegozi_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                btnOK_Click(Me, New System.EventArgs)
            Case Keys.Escape
                btnAnnulla_Click(Me, New System.EventArgs)
        End Select
    End Sub
    ''' <summary>
    ''' Makes the first row whose cell 1 equals IDNegozio the current row. DoEvents lets the grid
    ''' update before the caller goes on.
    ''' </summary>
    Public Sub settaCurrentRow(IDNegozio As String)
        Dim rows As Janus.Windows.GridEX.GridEXRow() = grdNegozi.GetRows
        For i = 0 To rows.Length - 1
            Dim r = rows(i)
            If r.Cells(1).Value.ToString = IDNegozio Then
                grdNegozi.Row = r.Position
                Application.DoEvents()

                Exit For
            End If
        Next
    End Sub
    Private Sub frmStampaGiacenzaNegozi_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor

            ' The form is parented to the main window, and the main window's visual style manager
            ' is applied to it.
            Owner = frmDorvoRio


            frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

            viewReports.CaricaNegozi(grdNegozi)
            'indico che se apro la finestra dei filtri le modifiche non le salvo sui filtri generali
            bUsaFiltriGenerali = False

            CaricaImpostazioniDaXml()
            ' When the saved date cannot be parsed, TryParse leaves Date.MinValue, whose Year is
            ' 1, so the picker falls back to today.
            If mAData.Year = 1 Then mAData = Now.Date
            dtaFinoAData.Value = mAData
            ' Checked is set after Value, so a saved unchecked state is not overwritten by
            ' assigning the date.
            dtaFinoAData.Checked = bAData
            chkIncludiFiltri.Checked = bUsaFiltriGenerali
            chkArticoliAZero.Checked = bArticoliAZero
            ' When taglia/colore detail is turned off in configuration, the checkbox is hidden and
            ' forced off, so it is also saved as False later.
            If CFGManager.DisabilitaTagliaColore Then
                bTagliaColore = False
                chkDettaglio.Visible = False
            End If
            chkDettaglio.Checked = bTagliaColore
            viewReports.caricaComboDettaglio(cmbDettaglioFinoA, False, False, False)
            cmbDettaglioFinoA.SelectedItem = cmbDettaglioFinoA.Items(mDettaglioFinoA)


            viewReports.caricaImpostazioniGenerali(mOrdinamento, mRaggruppaPer)
            cmbOrdinamento.SelectedValue = mOrdinamento
            viewReports.caricaComboRaggruppamenti(chkCmbGruppi, False, False)
            ' For example, a saved "A-B" checks the values A and B in the grouping combo.
            mGruppiSelezionati = Split(mRaggruppaPer, "-").ToList
            chkCmbGruppi.CheckedValues = mGruppiSelezionati.ToArray

        Catch ex As Exception
            MyLog.SystemError("frmStampaGiacenzeNegozi", "Errore nell'apertura della finestra di richiesta stampa.", ex)
        Finally
            Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    Private Sub btnAnnulla_Click(sender As System.Object, e As System.EventArgs) Handles btnAnnulla.Click
        ' Abort, not Cancel, is what the caller receives when the user backs out.
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub btnFiltri_Click(sender As Object, e As EventArgs) Handles btnFiltri.Click
        ' Pending UI messages are processed before the modal filter dialog opens. The dialog is
        ' disposed right after it closes.
        System.Windows.Forms.Application.DoEvents()

        Dim frmFiltri As New frmFiltroGenerale
        frmFiltri.ShowDialog(Me)
        frmFiltri.Dispose()

    End Sub

    Private Sub grdNegozi_RowCheckStateChanged(sender As System.Object, e As Janus.Windows.GridEX.RowCheckStateChangeEventArgs) Handles grdNegozi.RowCheckStateChanged
        grdNegozi.Refresh()
    End Sub

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Try
            ' Descending on Scelto puts checked stores above unchecked ones; ties are then ordered
            ' by city. MoveFirst selects the top row.
            grdNegozi.RootTable.SortKeys.Clear()
            grdNegozi.RootTable.SortKeys.Add("Scelto", Janus.Windows.GridEX.SortOrder.Descending)
            grdNegozi.RootTable.SortKeys.Add("Citta", Janus.Windows.GridEX.SortOrder.Ascending)
            grdNegozi.Refresh()

            grdNegozi.MoveFirst()

        Catch ex As Exception
            MyLog.SystemError("frmStampaGiacenzeNegozi", "Errore nell'apertura della finestra di richiesta stampa.", ex)
        Finally
            ' Also resets the wait cursor left over from Load.
            Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub CaricaImpostazioniDaXml()
        Dim mXMLConf As New XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Try
            ' Date.TryParse reads the date with the current culture, matching the ToString used
            ' when saving, so the value only round-trips under the same culture.
            Date.TryParse(mXMLConf.GetNodeDefault("stampaGiacenzaNegozi", "dtAData", Now.ToShortDateString), mAData)

            ' CBool accepts the "True"/"False" text written by Boolean.ToString. Non-boolean text
            ' throws, and every field after it keeps its previous value because the catch skips
            ' the rest.
            bAData = CBool(mXMLConf.GetNodeDefault("stampaGiacenzaNegozi", "chkAData", "False"))
            mDettaglioFinoA = mXMLConf.GetNodeDefault("stampaGiacenzaNegozi", "Dettaglio", "Articolo")
            bTagliaColore = CBool(mXMLConf.GetNodeDefault("stampaGiacenzaNegozi", "chkTagliaColore", "False"))
            bUsaFiltriGenerali = CBool(mXMLConf.GetNodeDefault("stampaGiacenzaNegozi", "chkUsaFiltri", "False"))
            bArticoliAZero = CBool(mXMLConf.GetNodeDefault("stampaGiacenzaNegozi", "chkArticoliAZero", "False"))
        Catch ex As Exception
            MyLog.SystemError("frmstampaGiacenzaNegozi", "Errore nel caricamento delle impostazioni da Stampe.xml ", ex)
        Finally
            mXMLConf = Nothing
        End Try
    End Sub
    Private Sub SalvaImpostazioniInXml()
        Dim mXMLConf As New XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Try
            mXMLConf.SetNodeValue("stampaGiacenzaNegozi", "dtAData", mAData.ToString)
            mXMLConf.SetNodeValue("stampaGiacenzaNegozi", "chkAData", bAData.ToString)
            mXMLConf.SetNodeValue("stampaGiacenzaNegozi", "Dettaglio", mDettaglioFinoA)
            mXMLConf.SetNodeValue("stampaGiacenzaNegozi", "chkTagliaColore", bTagliaColore.ToString)
            mXMLConf.SetNodeValue("stampaGiacenzaNegozi", "chkUsaFiltri", bUsaFiltriGenerali.ToString)
            mXMLConf.SetNodeValue("stampaGiacenzaNegozi", "chkArticoliAZero", bArticoliAZero.ToString)
        Catch ex As Exception
            MyLog.SystemError("frmstampaGiacenzaNegozi", "Errore nel salvataggio delle impostazioni su Stampe.xml ", ex)
        Finally
            mXMLConf = Nothing
        End Try
    End Sub

    Private Sub AvviaStampa()


        ' Both limits are checked before any field changes, so a rejected click leaves the
        ' previous settings untouched.
        If grdNegozi.GetCheckedRows.Length = 0 Then 'nessun negozio selezionato
            frmMsgBox.MostraMessaggio("Nessun negozio selezionato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Exit Sub
        ElseIf grdNegozi.GetCheckedRows.Length > 10 Then
            frmMsgBox.MostraMessaggio("Selezionare al massimo 10 negozi.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Exit Sub
        End If

        Try
            Cursor.Current = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            mIDNegozi = New List(Of String)
            Dim rows As Janus.Windows.GridEX.GridEXRow() = grdNegozi.GetCheckedRows
            For i = 0 To rows.Length - 1
                Dim r = rows(i)
                mIDNegozi.Add(r.Cells(1).Value.ToString)
            Next

            Dim mRmanager As New NegoziManager

            mRmanager.setSelezionati(mIDNegozi)
            mRmanager = Nothing


            bUsaFiltriGenerali = chkIncludiFiltri.Checked
            bArticoliAZero = chkArticoliAZero.Checked
            ' The form is hidden before the settings are read and saved, so it disappears at once;
            ' the catch shows it again if any step fails.
            Me.Visible = False
            Application.DoEvents()
            If dtaFinoAData.Checked Then
                mDtaA = dtaFinoAData.Value.ToShortDateString
            Else
                mDtaA = ""
            End If
            mAData = dtaFinoAData.Value
            bAData = dtaFinoAData.Checked

            ' Values are gathered before the save calls below, because
            ' viewReports.salvaImpostazioniGenerali and SalvaImpostazioniInXml persist the fields
            ' just set.
            mDettaglioFinoA = CStr(cmbDettaglioFinoA.SelectedValue)
            bTagliaColore = chkDettaglio.Checked
            mOrdinamento = cmbOrdinamento.SelectedItem.Value.ToString
            mRaggruppaPer = viewReports.leggiComboRaggruppamenti(chkCmbGruppi, mRaggruppaPer)
            viewReports.salvaImpostazioniGenerali(mOrdinamento, mRaggruppaPer)
            ' Grouping and detail level are passed to viewReports together after both are known.
            viewReports.controllaRaggruppamentiDettaglio(mRaggruppaPer, mDettaglioFinoA)
            SalvaImpostazioniInXml()

            ' Setting DialogResult to OK tells the caller that the properties now hold valid
            ' values.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        Catch ex As Exception
            Me.Visible = True
            frmMsgBox.MostraMessaggio("Errore nell'impostazione dei dati di richiesta stampa.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            MyLog.SystemError("frmStampaGiacenzeNegozi", "Errore nell'impostazione dei dati di richiesta stampa.", ex)
        Finally
            Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try

    End Sub
    Private Sub cmbDettaglioFinoA_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbDettaglioFinoA.SelectedValueChanged
        ' Taglia/colore detail applies only at the "Articolo" level. At any other level it is
        ' cleared and locked. Returning to "Articolo" restores bTagliaColore, the last saved
        ' value, not the user's last click.
        If cmbDettaglioFinoA.SelectedValue.ToString <> "Articolo" Then
            chkDettaglio.Checked = False
            chkDettaglio.Enabled = False
        Else
            chkDettaglio.Checked = bTagliaColore
            chkDettaglio.Enabled = True
        End If
    End Sub
End Class
