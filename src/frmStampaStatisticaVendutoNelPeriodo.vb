' A modal dialog that collects the options for a sales-in-period statistics print: checked stores,
' year, season, a continuity flag, use of the general filters, a 0–100 threshold, a period range
' and an optional "to date". On Load it restores the last choices from Stampe.xml, fills the store
' grid, and reads the period dates from the key-0 row of tblAppoggioFiltri. On OK it writes the
' period back to that row, gathers the checked store IDs, saves the settings and closes with
' DialogResult OK. Callers read the results through the read-only properties once the dialog has
' closed.
Option Strict Off
Option Explicit On

Imports DorvoRio.Manager
Imports System.Data.Common
Imports Janus.Windows.GridEX

Public Class frmStampaStatisticaVendutoNelPeriodo
    ''' <summary>
    ''' Stays Nothing until OK succeeds, so after a cancel IDNegozio returns Nothing rather than an
    ''' empty list.
    ''' </summary>
    Private mIDNegozi As List(Of String) = Nothing
    Private mAnno, mStagione As String
    Private mContinuativi, mNonContinuativi As Boolean
    Private bUsaFiltriGenerali As Boolean
    ''' <summary>
    ''' Like mNonContinuativi, no control in this form sets it: it is loaded from the XML file and
    ''' saved back unchanged.
    ''' </summary>
    Private mStagioneSuAnagrafica As Boolean
    Private bAData As Boolean '19-01-2011 Utilizza o meno l'ultimo parametro di filtro A DATA'
    Private mAData As DateTime '19-01-2011 Utilizza o meno l'ultimo parametro di filtro A DATA'

    Private mDaDataPeriodo, mADataPeriodo As DateTime
    ''' <summary>
    ''' Created in Load and kept for the form's lifetime, so OK can reuse the same parameterised
    ''' UPDATE.
    ''' </summary>
    Private cmdLeggiDate, cmdScriviDate As DbCommand

    Public ReadOnly Property StagioneSuAnagrafica() As Boolean
        Get
            Return mStagioneSuAnagrafica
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
    Public ReadOnly Property IDNegozio() As List(Of String)
        Get
            Return mIDNegozi
        End Get
    End Property
    Public ReadOnly Property usaFiltriGenerali() As Boolean
        Get
            Return bUsaFiltriGenerali
        End Get
    End Property

    Private Sub CaricaNegozi()
        Dim LM As New Manager.NegoziManager
        Dim ListaDati As List(Of NegoziManager.Negozio)
        ' In SERVER mode every store is listed. Otherwise the grid holds only the store configured
        ' for this installation.
        If CFGManager.Modalita.ToUpper() = "SERVER" Then
            ListaDati = LM.ListaNegozi
        Else
            ListaDati = New List(Of NegoziManager.Negozio)
            ListaDati.Add(LM.leggiNegozio(CFGManager.IDNegozio))
        End If

        grdNegozi.DataSource = ListaDati
        ' Passes the index of the Negozio column, so the manager can mark on the grid the stores
        ' that setSelezionati stored on an earlier OK. An empty grid skips this.
        If grdNegozi.GetRows.Length > 0 Then
            LM.ImpostaSelezionatiSuGriglia(grdNegozi, grdNegozi.CurrentTable.Columns("Negozio").Index)
        End If
        ListaDati = Nothing
        LM = Nothing
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If grdNegozi.GetCheckedRows.Count = 0 Then
            Call frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        Else
            Me.Visible = False 'Nascondo il form cosi non è più visibile all'utente
            Application.DoEvents() 'Fondamentale per fare il refresh a video e togliere il Form
            Try
                ' The dates are written before the selection is read. On a database error the
                ' form is shown again and the dialog stays open.
                cmdScriviDate.Parameters("@DataInf").Value = dtaPeriodoDa.Value
                cmdScriviDate.Parameters("@DataSup").Value = dtaPeriodoA.Value
                cmdScriviDate.ExecuteNonQuery()
            Catch ex As Exception
                fendalia.common.MyLog.SystemError("frmStampaStatisticaVendutoPeriodo", "Errore nel salvataggio delle date del periodo ", ex)
                Call frmMsgBox.MostraMessaggio("Errore nel salvataggio delle date del periodo!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                Me.Visible = True
                Exit Sub
            End Try

            mIDNegozi = New List(Of String)
            Dim row As Janus.Windows.GridEX.GridEXRow
            For Each row In grdNegozi.GetCheckedRows
                ' Cell 1 holds the store ID, the same cell that settaCurrentRow matches against.
                mIDNegozi.Add(row.Cells(1).Value.ToString)
            Next

            Dim negM As New NegoziManager
            negM.setSelezionati(mIDNegozi)
            negM = Nothing

            mContinuativi = chkContinuativi.Checked

            ' SelectedValue is assigned to String fields, which relies on Option Strict Off for
            ' the implicit conversion.
            mAnno = cmbAnno.SelectedValue
            mStagione = cmbStagione.SelectedValue

            bUsaFiltriGenerali = chkIncludiFiltri.Checked

            ' The threshold has no field of its own. It goes straight to the shared configuration,
            ' which is where Load reads it from.
            CFGManager.SogliaReportStatVenduto = edSogliaReportVenduto.Value

            mDaDataPeriodo = dtaPeriodoDa.Value
            mADataPeriodo = dtaPeriodoA.Value
            bAData = dtaAData.Checked
            mAData = dtaAData.Value

            ' Must run after every field above is assigned, because it persists those fields and
            ' not the controls.
            Call SalvaImpostazioniInXml()
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub frmStampaStatisticaVendutoNelPeriodo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter goes through the same path as the OK button, including the empty-selection
                ' check.
                btnOK_Click(Me, New System.EventArgs)
            Case Keys.Escape
                btnAnnulla_Click(Me, New System.EventArgs)
        End Select
    End Sub

    Public Sub settaCurrentRow(ByVal IDNegozio As String)
        Dim row As Janus.Windows.GridEX.GridEXRow
        For Each row In grdNegozi.GetRows
            ' Only the first row whose ID matches becomes current. If none matches, the current
            ' row is left unchanged.
            If row.Cells(1).Value.ToString = IDNegozio Then
                grdNegozi.Row = row.Position
                System.Windows.Forms.Application.DoEvents()
                Exit For
            End If
        Next
    End Sub

    Private Sub frmStampaStatisticaVendutoNelPeriodo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.Owner = frmDorvoRio
            frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

            bUsaFiltriGenerali = False
            mDaDataPeriodo = Now
            mADataPeriodo = Now

            ' Runs before any control is set, because the combos, checkboxes and "to date" below
            ' are filled from the fields it loads.
            Call CaricaImpostazioniDaXml()

            CaricaNegozi()


            ' Both commands address the single row with Chiave = 0, which holds the last period
            ' used.
            cmdLeggiDate = MyCastDB.NuovoCommand("SELECT DataInf, DataSup FROM tblAppoggioFiltri WHERE Chiave = 0 ", fendalia.common.SQLDatabase.getDefaultOpenConnection)
            cmdScriviDate = MyCastDB.NuovoCommand("UPDATE tblAppoggioFiltri SET DataInf=@DataInf, DataSup=@DataSup WHERE Chiave = 0", fendalia.common.SQLDatabase.getDefaultOpenConnection)
            cmdScriviDate.Parameters.Add(MyCastDB.NuovoParametro("@DataInf", MyCastDB.tipiDati.Data, 50))
            cmdScriviDate.Parameters.Add(MyCastDB.NuovoParametro("@DataSup", MyCastDB.tipiDati.Data, 50))

            Dim drd As DbDataReader = cmdLeggiDate.ExecuteReader
            Try
                ' If several rows come back, the dates from the last row win. With no row, the
                ' pickers keep their designer values.
                While drd.Read
                    ' The picker value is passed ByRef, so it is written back after the call. When
                    ' the stored text does not parse, the fallback of Now set above replaces it.
                    If Not Date.TryParse(drd("DataSup").ToString, dtaPeriodoA.Value) Then dtaPeriodoA.Value = mADataPeriodo
                    If Not Date.TryParse(drd("DataInf").ToString, dtaPeriodoDa.Value) Then dtaPeriodoDa.Value = mDaDataPeriodo
                End While
            Finally
                drd.Close()
            End Try
            ' A year of 1 is DateTime.MinValue, which mAData keeps when the saved dtAData text
            ' failed to parse. For example, a missing or garbled entry, or a disabled checkbox,
            ' shows today's date.
            If bAData = False Or mAData.Year = 1 Then   '19-01-2011 mAData.Year = 1 per utenti che non hanno ancora il file aggiornato'
                mAData = Now.Date
            End If
            dtaAData.Value = mAData
            dtaAData.Checked = bAData

            cmbAnno.DataMember = "table"
            cmbAnno.DataSource = viewReports.caricaAnniDaMovimenti()
            cmbAnno.DisplayMember = "Anno"
            cmbAnno.ValueMember = "Anno"
            ' Selects the saved year from the list of years found in the movements. An empty saved
            ' value leaves no match.
            cmbAnno.SelectedValue = mAnno

            cmbStagione.DataMember = "table"
            cmbStagione.DataSource = viewReports.caricaStagioniDaMovimenti()
            cmbStagione.DisplayMember = "Stagione"
            cmbStagione.ValueMember = "Stagione"
            cmbStagione.SelectedValue = mStagione

            edSogliaReportVenduto.Value = CFGManager.SogliaReportStatVenduto
            chkContinuativi.Checked = mContinuativi

            chkIncludiFiltri.Checked = bUsaFiltriGenerali
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmStampaStatisticaVendutoPeriodo", "Errore nel caricamento del form ", ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        ' Abort is returned rather than Cancel, so callers that test for OK treat it as not
        ' confirmed.
        DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    Private Sub edSogliaReportVenduto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edSogliaReportVenduto.KeyDown
        ' Blocks the period key, so the threshold cannot be typed with a dot.
        If e.KeyCode = Keys.OemPeriod Then
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub edSogliaReportVenduto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edSogliaReportVenduto.TextChanged
        Dim valore As Decimal
        If Not Decimal.TryParse(edSogliaReportVenduto.Text, valore) Then Exit Sub
        ' Clamps typed values into 0–100. For example, typing 150 rewrites the text to "100",
        ' which fires this handler again with 100 and then changes nothing. Text that does not
        ' parse is left alone.
        If valore > 100 Then
            edSogliaReportVenduto.Text = "100"
        End If
        If valore < 0 Then
            edSogliaReportVenduto.Text = "0"
        End If
    End Sub

    Private Sub btnFiltri_Click(sender As Object, e As System.EventArgs) Handles btnFiltri.Click
        System.Windows.Forms.Application.DoEvents()
        'Apro form filtri così come completamento ordini...
        Dim frmFiltroGeneraleobj As New frmFiltroGenerale
        ' Opens the general filter dialog modally over this form. Whether those filters apply is
        ' decided only by chkIncludiFiltri.
        frmFiltroGeneraleobj.ShowDialog(Me)
        frmFiltroGeneraleobj.Dispose()
    End Sub

    Private Sub grdNegozi_RowCheckStateChanged(sender As Object, e As Janus.Windows.GridEX.RowCheckStateChangeEventArgs) Handles grdNegozi.RowCheckStateChanged
        ' Repaints the grid straight away so the new check state shows.
        grdNegozi.Refresh()
    End Sub

    Private Sub Me_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        grdNegozi.RootTable.SortKeys.Clear()
        ' Puts checked stores ("Scelto") first, then sorts by city. MoveFirst then makes the top
        ' checked store current.
        grdNegozi.RootTable.SortKeys.Add("Scelto", SortOrder.Descending)
        grdNegozi.RootTable.SortKeys.Add("Citta", SortOrder.Ascending)
        grdNegozi.Refresh()
        grdNegozi.MoveFirst()
    End Sub

    Private Sub CaricaImpostazioniDaXml()
        Dim FC As New DorvoRio.fendalia.common.XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")

        Try
            mAnno = FC.GetNodeDefault("stampaStatisticaVendutoPeriodo", "Anno", "")
            mStagione = FC.GetNodeDefault("stampaStatisticaVendutoPeriodo", "Stagione", "")
            ' GetNodeDefault returns strings, which Option Strict Off converts to Boolean. Text
            ' other than True or False throws, and the Catch then leaves the remaining fields at
            ' their previous values.
            mContinuativi = FC.GetNodeDefault("stampaStatisticaVendutoPeriodo", "chkContinuativi", "True")
            mNonContinuativi = FC.GetNodeDefault("stampaStatisticaVendutoPeriodo", "chkNonContinuativi", "True")
            mStagioneSuAnagrafica = FC.GetNodeDefault("stampaStatisticaVendutoPeriodo", "chkStagioneAnagrafica", "False")
            bUsaFiltriGenerali = FC.GetNodeDefault("stampaStatisticaVendutoPeriodo", "chkUsaFiltri", "False")
            bAData = FC.GetNodeDefault("stampaStatisticaVendutoPeriodo", "chkAData", "False")
            ' The default is today, written as a short date. On a parse failure mAData becomes
            ' MinValue, which Load detects by its year of 1.
            Date.TryParse(FC.GetNodeDefault("stampaStatisticaVendutoPeriodo", "dtAData", Now.ToShortDateString), mAData)
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmStampaStatisticaVendutoPeriodo", "Errore nel caricamento delle impostazioni da Stampe.xml ", ex)
        Finally
            FC = Nothing
        End Try
    End Sub
    Private Sub SalvaImpostazioniInXml()
        Dim FC As New DorvoRio.fendalia.common.XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Try
            FC.SetNodeValue("stampaStatisticaVendutoPeriodo", "Anno", mAnno)
            FC.SetNodeValue("stampaStatisticaVendutoPeriodo", "Stagione", mStagione)
            ' Booleans are written with ToString as "True" or "False", the same form that
            ' CaricaImpostazioniDaXml converts back.
            FC.SetNodeValue("stampaStatisticaVendutoPeriodo", "chkContinuativi", mContinuativi.ToString)
            FC.SetNodeValue("stampaStatisticaVendutoPeriodo", "chkNonContinuativi", mNonContinuativi.ToString)
            FC.SetNodeValue("stampaStatisticaVendutoPeriodo", "chkStagioneAnagrafica", mStagioneSuAnagrafica.ToString)
            FC.SetNodeValue("stampaStatisticaVendutoPeriodo", "chkUsaFiltri", bUsaFiltriGenerali.ToString)
            FC.SetNodeValue("stampaStatisticaVendutoPeriodo", "chkAData", bAData.ToString)
            FC.SetNodeValue("stampaStatisticaVendutoPeriodo", "dtAData", mAData.ToShortDateString)
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmStampaStatisticaVendutoPeriodo", "Errore nel salvataggio delle impostazioni su Stampe.xml ", ex)
        Finally
            FC = Nothing
        End Try
    End Sub

End Class
