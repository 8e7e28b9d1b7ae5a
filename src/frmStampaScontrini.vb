' Collects the options for a receipt report: checked stores, cash register, date range, report
' type and display flags. On load it fills the store grid and the register list, restores the last
' saved choices from Stampe.xml and copies them into the controls. OK requires at least one
' checked store. It then copies the controls back into the fields, builds a semicolon-separated
' extra filter, saves the choices to the XML file and closes with DialogResult.OK. The caller
' reads the results through the read-only properties. Checking or unchecking a store reloads the
' register list, and that reload always clears the chosen register.
Imports DorvoRio.Manager
Imports System.Data.Common
Imports DorvoRio.Library.Classes.DatabaseConfig
Imports DorvoRio.fendalia.common
Imports Janus.Windows

Public Class frmStampaScontrini
    Inherits System.Windows.Forms.Form

#Region "Fields"
    ''' <summary>
    ''' IDs of the checked stores. RitornaListaNegozi refreshes it in both CaricaCasse and
    ''' AvviaStampa, and IDNegozio returns it.
    ''' </summary>
    Private mIDNegozi As List(Of String) = Nothing
    Private strNomeStampa As String
    Private strFiltroAgg As String
    ''' <summary>
    ''' Date bounds as produced by DataToString. Each is an empty string when its picker is
    ''' unchecked, and Nothing until AvviaStampa succeeds.
    ''' </summary>
    Private dtaA As String = Nothing
    Private dtaDA As String = Nothing
    Private bUsaFiltriGenerali As Boolean
    Private bScontriniSingoli As Boolean
    Private bQtaCompleto As Boolean
    Private bOraInserimento As Boolean
    Private bGrpCassa As Boolean
    Private bGrpOperatore As Boolean
    Private bEscludiResiDaOperatore As Boolean
    ''' <summary>
    ''' Report type persisted in the XML file. AvviaStampa sets it equal to strNomeStampa, and Load
    ''' uses it to pick the option button.
    ''' </summary>
    Private mTipoStampa As String
    ''' <summary>
    ''' Register text as typed or chosen in cmbCassa. CaricaCasse blanks it every time it runs.
    ''' </summary>
    Private mCassa As String
    ''' <summary>
    ''' Saved date bounds. A year of 1 means no usable value came from the XML, and Load then
    ''' substitutes defaults.
    ''' </summary>
    Private mDaData As Date
    Private mAData As Date
    ''' <summary>
    ''' Whether each date picker is checked, meaning whether that bound applies at all.
    ''' </summary>
    Private bDaData As Boolean
    Private bAData As Boolean
    ''' <summary>
    ''' Kept in step with its checkbox by chkVisualizzaSconto_CheckedChanged rather than copied in
    ''' AvviaStampa.
    ''' </summary>
    Private bVisualizzaSconto As Boolean

#End Region

#Region "Properties"
    Public ReadOnly Property usaFiltriGenerali() As Boolean
        Get
            Return bUsaFiltriGenerali
        End Get
    End Property
    Public ReadOnly Property usaOraInserimento() As Boolean
        Get
            Return bOraInserimento
        End Get
    End Property
    Public ReadOnly Property scontriniSingoli() As Boolean
        Get
            Return bScontriniSingoli
        End Get
    End Property
    Public ReadOnly Property mostraQuantitaPerCompleto() As Boolean
        Get
            Return bQtaCompleto
        End Get
    End Property
    ''' <summary>
    ''' Empty when the start bound is unchecked. Otherwise it holds the DataToString text of the
    ''' picker value.
    ''' </summary>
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
    Public ReadOnly Property IDNegozio() As List(Of String)
        Get
            Return mIDNegozi
        End Get
    End Property
    Public ReadOnly Property NomeStampa() As String
        Get
            Return strNomeStampa
        End Get
    End Property
    ''' <summary>
    ''' Ten fields, each followed by ';'. See AvviaStampa for their order.
    ''' </summary>
    Public ReadOnly Property FiltroAggiuntivo() As String
        Get
            Return strFiltroAgg
        End Get
    End Property
    Public ReadOnly Property Cassa() As String
        Get
            Return mCassa
        End Get
    End Property
#End Region

#Region "Methods"

    ''' <summary>
    ''' In server mode it lists all stores, otherwise only the configured one, then binds the list
    ''' to the grid. Any exception is shown in a message box instead of propagating.
    ''' </summary>
    Private Sub CaricaNegozi()
        Dim NegoziTmp As List(Of NegoziManager.Negozio)
        Dim m As New NegoziManager
        Try
            ' Both the mode and the configured store ID must read "SERVER", compared
            ' case-insensitively, for the full list to load.
            If CFGManager.Modalita.ToUpper = "SERVER" AndAlso CFGManager.IDNegozio.ToUpper = "SERVER" Then
                NegoziTmp = m.ListaNegozi(False, False)
            Else
                NegoziTmp = New List(Of NegoziManager.Negozio)
                NegoziTmp.Add(m.leggiNegozio(CFGManager.IDNegozio))
            End If
            grdNegozi.DataSource = NegoziTmp
            ' The selected rows are marked only when the grid has rows, so an empty list skips the
            ' column lookup.
            If grdNegozi.GetRows.Length > 0 Then
                m.ImpostaSelezionatiSuGriglia(grdNegozi, grdNegozi.CurrentTable.Columns("Negozio").Index)
            End If
            NegoziTmp = Nothing : m = Nothing
        Catch ex As Exception
            frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' The order matters here. The grid is filled first, then the registers, then the saved
    ''' settings. Saved settings are applied to the controls last.
    ''' </summary>
    Private Sub frmStampaScontrini_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            ' The owner is set before CenterToParent so that the dialog centers over the main
            ' window.
            Me.Owner = frmDorvoRio
            frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
            Me.CenterToParent()
            viewReports.CaricaNegozi(grdNegozi)
            ' CaricaCasse clears mCassa in its Finally block. Loading the XML afterwards is what
            ' brings the saved register back.
            CaricaCasse()

            CaricaImpostazioniDaXml()
            ' If the saved register is not in the current list, the exception is swallowed and the
            ' combo stays empty.
            Try
                Me.cmbCassa.SelectedValue = mCassa
            Catch ex As Exception

            End Try
            chkGrpCassa.Checked = Me.bGrpCassa
            chkGrpOperatore.Checked = Me.bGrpOperatore
            chkEscludiResiDaOperatore.Checked = bEscludiResiDaOperatore
            chkVisualizzaSconto.Checked = Me.bVisualizzaSconto
            Dim dtaDaDataTmp As Date = Date.MinValue
            Dim tsDifferenza As TimeSpan
            ' No saved start date, so the default is the first day of the previous month.
            ' Subtracting the difference from Now gives back that date, and .Date drops the time.
            ' On 15 March it becomes 1 February. In January it wraps to 1 December of the previous
            ' year.
            If mDaData.Year = 1 Then
                If Now.Month = 1 Then
                    tsDifferenza = Now - New Date(Now.Year - 1, 12, 1)
                Else
                    tsDifferenza = Now - New Date(Now.Year, Now.Month - 1, 1)
                End If
                mDaData = (Now - tsDifferenza).Date
            End If
            dtaDaData.Value = mDaData
            dtaDaData.Checked = bDaData
            ' With no saved end date, the end bound defaults to today.
            If mAData.Year = 1 Then mAData = Now.Date
            dtaAData.Value = mAData
            dtaAData.Checked = bAData
            chkScontriniSingoli.Checked = bScontriniSingoli
            chkQtaCompleti.Checked = bQtaCompleto
            chkIncludiFiltri.Checked = bUsaFiltriGenerali
            chkDataIns.Checked = bOraInserimento

            ' Uses the same format rule as chkDataIns_Click, so the pickers match the restored
            ' checkbox state.
            If chkDataIns.Checked Then
                dtaDaData.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Long
                dtaAData.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Long
            Else
                dtaDaData.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Short
                dtaAData.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Short
            End If

            ' Any unknown or missing report type falls back to the by-date option.
            Select Case Me.mTipoStampa
                Case "ScontriniID" : optStampaScontrino.Checked = True
                Case "ScontriniRiga" : optStampaRiga.Checked = True
                Case Else : optStampaData.Checked = True
            End Select

        Catch ex As Exception
            ' Load errors are only logged, so the form still opens with whatever was set before
            ' the failure.
            MyLog.SystemError("frmstampaScontrini", "Errore nel caricamento della finestra ", ex)
        Finally
            Me.Cursor = Cursors.Default
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        AvviaStampa()
    End Sub
    ''' <summary>
    ''' Reads cell 1 of every checked row as the store ID, so it depends on the column order of the
    ''' grid. It returns an empty list when nothing is checked.
    ''' </summary>
    Private Function RitornaListaNegozi() As List(Of String)
        Dim IDNegozi As New List(Of String)
        Dim rowChecked As GridEX.GridEXRow
        For Each rowChecked In grdNegozi.GetCheckedRows
            IDNegozi.Add(rowChecked.Cells(1).Value.ToString)
        Next
        Return IDNegozi
    End Function
    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Lists the distinct register numbers found in ScontrinoT for the checked stores. It binds
    ''' them to cmbCassa, or binds Nothing when no store is checked. It has no Catch, so query
    ''' errors reach the caller.
    ''' </summary>
    Private Sub CaricaCasse()
        Dim mCommand As DbCommand = MyCastDB.NuovoCommand
        Dim dtsCasse As New DataTable("ListaCassa")
        Dim dtAdapter As DbDataAdapter = MyCastDB.NuovoDataAdapter(mCommand)
        Dim strNegoziSel As String = ""
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor

            mIDNegozi = RitornaListaNegozi()
            If mIDNegozi.Count <> 0 Then
                Dim nParametro As Integer = 0
                For Each mIDNegozio As String In mIDNegozi
                    Dim prmNegozio As DbParameter = mCommand.CreateParameter
                    ' Each store gets its own numbered parameter: @IDNegozio0, @IDNegozio1 and so
                    ' on. The IDs are passed as values and are never concatenated into the SQL.
                    prmNegozio.ParameterName = "@IDNegozio" & nParametro
                    prmNegozio.Value = mIDNegozio
                    mCommand.Parameters.Add(prmNegozio)
                    strNegoziSel &= "ScontrinoT.IDNegozio = @IDNegozio" & nParametro & " OR "
                    nParametro += 1
                Next
                ' Cuts the final "OR " while keeping its leading space. For example,
                ' "ScontrinoT.IDNegozio = @IDNegozio0 OR " ends as "ScontrinoT.IDNegozio =
                ' @IDNegozio0 ".
                strNegoziSel = strNegoziSel.Substring(0, Len(strNegoziSel) - 3)
                ' GROUP BY gives one row per register number, sorted ascending, which the combo
                ' uses as both value and display.
                mCommand.CommandText = "SELECT ScontrinoT.NumeroCassa FROM ScontrinoT " & _
                                    IIf(strNegoziSel <> "", " WHERE " & strNegoziSel, "") & _
                                    " GROUP BY ScontrinoT.NumeroCassa ORDER BY ScontrinoT.NumeroCassa"

                ' A new connection is opened for each reload and disposed by Using. The adapter
                ' runs mCommand, which is attached to it here.
                Using cnn As DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
                    mCommand.Connection = cnn
                    dtAdapter.Fill(dtsCasse)

                    cmbCassa.ValueMember = "NumeroCassa"
                    cmbCassa.DisplayMember = "NumeroCassa"
                    cmbCassa.DataSource = dtsCasse
                End Using
            Else
                ' With no store checked, binding Nothing empties the combo.
                dtsCasse = Nothing

                cmbCassa.ValueMember = "NumeroCassa"
                cmbCassa.DisplayMember = "NumeroCassa"
                cmbCassa.DataSource = dtsCasse


            End If
            dtAdapter = Nothing : dtsCasse = Nothing

        Finally
            ' This runs even after an error. Any store change therefore loses the chosen register
            ' and blanks mCassa.
            cmbCassa.SelectedItem = Nothing
            cmbCassa.Text = ""
            mCassa = ""
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub AvviaStampa()
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            ' DoEvents lets the wait cursor appear before the work starts.
            Windows.Forms.Application.DoEvents()


            mIDNegozi = RitornaListaNegozi()
            Dim n As New NegoziManager
            ' The checked IDs go to NegoziManager before validation, so this happens even when the
            ' list is empty.
            n.setSelezionati(mIDNegozi)
            n = Nothing


            ' Without a checked store, nothing is copied or saved, and the form stays open with a
            ' message.
            If mIDNegozi.Count > 0 Then
                'SALVATAGGIO COMBO
                If optStampaData.Checked = True Then
                    strNomeStampa = "ScontriniData"
                ElseIf optStampaScontrino.Checked = True Then
                    strNomeStampa = "ScontriniID"
                ElseIf optStampaRiga.Checked = True Then
                    strNomeStampa = "ScontriniRiga"
                End If
                mTipoStampa = strNomeStampa

                'DATA
                If dtaDaData.Checked Then
                    ' With insertion time chosen, the picker value is used as is.
                    If chkDataIns.Checked Then
                        dtaDA = DataToString(dtaDaData.Value, True)
                    Else
                        ' Without insertion time, the start is moved to midnight and the end to
                        ' 23:59:59, so that whole days are covered. For example, 3 May 14:20 to 5
                        ' May 09:00 becomes 3 May 00:00:00 to 5 May 23:59:59. The picker itself is
                        ' changed, so the saved date carries the adjusted value.
                        dtaDaData.Value = New Date(dtaDaData.Value.Year, dtaDaData.Value.Month, dtaDaData.Value.Day, 0, 0, 0)
                        dtaDA = DataToString(dtaDaData.Value, True)
                    End If
                Else
                    ' An unchecked picker gives an empty bound, but its date is still stored and
                    ' saved.
                    dtaDA = ""
                End If
                mDaData = dtaDaData.Value
                bDaData = dtaDaData.Checked
                If dtaAData.Checked Then
                    If chkDataIns.Checked Then
                        dtaA = DataToString(dtaAData.Value, True)
                    Else
                        dtaAData.Value = New Date(dtaAData.Value.Year, dtaAData.Value.Month, dtaAData.Value.Day, 23, 59, 59)
                        dtaA = DataToString(dtaAData.Value, True)
                    End If
                Else
                    dtaA = ""
                End If
                mAData = dtaAData.Value
                bAData = dtaAData.Checked

                bUsaFiltriGenerali = chkIncludiFiltri.Checked
                bOraInserimento = chkDataIns.Checked
                bScontriniSingoli = chkScontriniSingoli.Checked
                bQtaCompleto = chkQtaCompleti.Checked
                ' Taken from the combo text, which may be empty when no register is chosen.
                mCassa = cmbCassa.Text
                bGrpCassa = chkGrpCassa.Checked
                bGrpOperatore = chkGrpOperatore.Checked
                bEscludiResiDaOperatore = chkEscludiResiDaOperatore.Checked
                ' The order is register, insertion time, single receipts, full quantity, fiscal,
                ' non-fiscal, group by operator, group by register, show discount, exclude
                ' returns. Booleans become "True"/"False", as in
                ' "3;False;True;False;True;True;False;False;False;False;". The fiscal and
                ' non-fiscal flags appear only here and are not saved to the XML.
                strFiltroAgg = cmbCassa.Text & _
                               ";" & CStr(chkDataIns.Checked) & _
                               ";" & CStr(chkScontriniSingoli.Checked) & _
                               ";" & CStr(chkQtaCompleti.Checked) & _
                               ";" & CStr(chkScFiscali.Checked) & _
                               ";" & CStr(chkScNonFiscali.Checked) & _
                               ";" & CStr(chkGrpOperatore.Checked) & _
                               ";" & CStr(chkGrpCassa.Checked) & _
                               ";" & CStr(chkVisualizzaSconto.Checked) & _
                               ";" & CStr(chkEscludiResiDaOperatore.Checked) & _
                               ";"
                ' The form is hidden, and DoEvents repaints, before the XML write.
                Me.Visible = False : Windows.Forms.Application.DoEvents()

                ' Must follow the field updates above, because SalvaImpostazioniInXml writes the
                ' fields, not the controls.
                SalvaImpostazioniInXml()

                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                ' Shown when no store is checked. The dialog stays open and DialogResult is not
                ' set.
                frmMsgBox.MostraMessaggio("Selezionare prima almeno un negozio", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If
        Finally
            Windows.Forms.Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Opens the general filter dialog modally and disposes it afterwards. This form reads nothing
    ''' from it, and chkIncludiFiltri alone sets usaFiltriGenerali.
    ''' </summary>
    Private Sub btnFiltri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFiltri.Click
        Windows.Forms.Application.DoEvents()
        Dim mFiltri As New frmFiltroGenerale
        Call mFiltri.ShowDialog(Me)
        Call mFiltri.Dispose()
    End Sub

    ''' <summary>
    ''' Every check or uncheck of a store rebuilds the register list, which also clears the chosen
    ''' register.
    ''' </summary>
    Private Sub grdNegozi_RowCheckStateChanged(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowCheckStateChangeEventArgs) Handles grdNegozi.RowCheckStateChanged
        grdNegozi.Refresh()
        CaricaCasse()
    End Sub

    ''' <summary>
    ''' Sorts checked stores (Scelto) first, then by city, and moves to the first row.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Cursor = Cursors.WaitCursor
        Try
            grdNegozi.RootTable.SortKeys.Clear()
            grdNegozi.RootTable.SortKeys.Add("Scelto", GridEX.SortOrder.Descending)
            grdNegozi.RootTable.SortKeys.Add("Citta", GridEX.SortOrder.Ascending)
            grdNegozi.Refresh()
            grdNegozi.MoveFirst()
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Reads each key with a default. CBool throws on text that is not boolean; the exception is
    ''' logged, and later fields keep their prior values.
    ''' </summary>
    Private Sub CaricaImpostazioniDaXml()
        Dim xmlFile As New XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Try
            bUsaFiltriGenerali = CBool(xmlFile.GetNodeDefault("stampaScontrini", "chkUsaFiltri", "False"))
            mTipoStampa = xmlFile.GetNodeDefault("stampaScontrini", "TipoStampa", "ScontriniData")
            mCassa = xmlFile.GetNodeDefault("stampaScontrini", "Cassa", "")
            bGrpCassa = CBool(xmlFile.GetNodeDefault("stampaScontrini", "chkGrpCassa", "False"))
            bVisualizzaSconto = CBool(xmlFile.GetNodeDefault("stampaScontrini", "chkVisualizzaSconto", "False"))
            bGrpOperatore = CBool(xmlFile.GetNodeDefault("stampaScontrini", "chkGrpOperatore", "False"))
            bEscludiResiDaOperatore = CBool(xmlFile.GetNodeDefault("stampaScontrini", "chkEscludiResiDaOperatore", "False"))
            bScontriniSingoli = CBool(xmlFile.GetNodeDefault("stampaScontrini", "chkVenditeSingole", "False"))
            bQtaCompleto = CBool(xmlFile.GetNodeDefault("stampaScontrini", "chkQtaCompleto", "False"))
            bDaData = CBool(xmlFile.GetNodeDefault("stampaScontrini", "chkDaData", "False"))
            bAData = CBool(xmlFile.GetNodeDefault("stampaScontrini", "chkAData", "False"))
            ' When TryParse fails, the date becomes Date.MinValue. Its year of 1 then triggers the
            ' defaults in Load.
            Date.TryParse(xmlFile.GetNodeDefault("stampaScontrini", "dtDaData", Now.ToShortDateString), mDaData)
            Date.TryParse(xmlFile.GetNodeDefault("stampaScontrini", "dtAData", Now.ToShortDateString), mAData)
        Catch ex As Exception
            MyLog.SystemError("frmstampaScontrini", "Errore nel caricamento delle impostazioni da Stampe.xml ", ex)
        Finally
            xmlFile = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Writes every persisted field to the stampaScontrini section. Errors are logged and the
    ''' dialog still closes with OK.
    ''' </summary>
    Private Sub SalvaImpostazioniInXml()
        Dim xmlFile As New XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Try
            xmlFile.SetNodeValue("stampaScontrini", "chkUsaFiltri", bUsaFiltriGenerali.ToString)
            xmlFile.SetNodeValue("stampaScontrini", "TipoStampa", mTipoStampa)
            xmlFile.SetNodeValue("stampaScontrini", "Cassa", mCassa)
            xmlFile.SetNodeValue("stampaScontrini", "chkGrpCassa", bGrpCassa.ToString)
            xmlFile.SetNodeValue("stampaScontrini", "chkGrpOperatore", bGrpOperatore.ToString)
            xmlFile.SetNodeValue("stampaScontrini", "chkEscludiResiDaOperatore", bEscludiResiDaOperatore.ToString)
            xmlFile.SetNodeValue("stampaScontrini", "chkVenditeSingole", bScontriniSingoli.ToString)
            xmlFile.SetNodeValue("stampaScontrini", "chkQtaCompleto", bQtaCompleto.ToString)
            xmlFile.SetNodeValue("stampaScontrini", "chkDaData", bDaData.ToString)
            xmlFile.SetNodeValue("stampaScontrini", "chkAData", bAData.ToString)
            ' Dates are saved as short date strings, so the time of day is dropped. The load side
            ' reads them back with TryParse in the current culture.
            xmlFile.SetNodeValue("stampaScontrini", "dtDaData", mDaData.ToShortDateString)
            xmlFile.SetNodeValue("stampaScontrini", "dtAData", mAData.ToShortDateString)
            xmlFile.SetNodeValue("stampaScontrini", "chkVisualizzaSconto", bVisualizzaSconto.ToString)
        Catch ex As Exception
            MyLog.SystemError("frmstampaScontrini", "Errore nel salvataggio delle impostazioni su Stampe.xml ", ex)
        Finally
            xmlFile = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Same format rule as in Load, applied when the user toggles insertion time.
    ''' </summary>
    Private Sub chkDataIns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDataIns.Click
        If chkDataIns.Checked Then
            dtaDaData.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Long
            dtaAData.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Long
        Else
            dtaDaData.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Short
            dtaAData.DateFormat = Janus.Windows.CalendarCombo.DateFormat.Short
        End If
    End Sub
    ''' <summary>
    ''' Grouping by register and picking a register exclude each other. Checking this box clears the
    ''' selection, and choosing a register in cmbCassa_SelectedItemChanged unchecks it.
    ''' </summary>
    Private Sub chkStampaCassa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGrpCassa.CheckedChanged
        If chkGrpCassa.Checked Then cmbCassa.SelectedItem = Nothing
    End Sub
    Private Sub cmbCassa_SelectedItemChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCassa.SelectedItemChanged
        If cmbCassa.SelectedItem IsNot Nothing Then chkGrpCassa.Checked = False
    End Sub
    Private Sub chkVisualizzaSconto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVisualizzaSconto.CheckedChanged
        bVisualizzaSconto = chkVisualizzaSconto.Checked
    End Sub
    ''' <summary>
    ''' Excluding returns can be changed only while grouping by operator is on. Its checked value
    ''' still goes into the filter string when the box is disabled.
    ''' </summary>
    Private Sub chkGrpOperatore_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGrpOperatore.CheckedChanged
        chkEscludiResiDaOperatore.Enabled = chkGrpOperatore.Checked
    End Sub
#End Region

End Class
