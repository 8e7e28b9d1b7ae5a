' Dialog that collects the options for a report: which stores to include, a year, a season, a
' detail flag and whether general filters apply. On load it fills the store grid, restores the
' last-used options from Stampe.xml, then binds the year and season combos and selects the
' restored values. Confirming with OK reads the checked stores and the controls into fields, hands
' the store list to NegoziManager and writes the options back to Stampe.xml. The caller reads the
' results through the read-only properties after the dialog returns OK.
Imports Janus.Windows.GridEX
Imports DorvoRio.fendalia.common
Imports DorvoRio.Manager

Public Class frmStampaContinuativi

#Region " Variabili "
    ''' <summary>
    ''' Stays Nothing until OK is pressed, so the property returns Nothing if the dialog was
    ''' cancelled.
    ''' </summary>
    Private mIDNegozi As List(Of String) = Nothing
    Private mAnno As String
    Private mStagione As String
    Private mDettaglio As Boolean
    Private bUsaFiltriGenerali As Boolean

    Private cmdLeggiDate As Common.DbCommand
    Private cmdScriviDate As Common.DbCommand
#End Region


#Region "Properties"

    Public ReadOnly Property Dettaglio() As Boolean
        Get
            Return mDettaglio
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

#End Region

#Region "Routines"

    ''' <summary>
    ''' In SERVER mode the grid lists every store; in any other mode it holds a single row for the
    ''' store configured in CFGManager.
    ''' </summary>
    Private Sub CaricaNegozi()
        Dim mgr As New Manager.NegoziManager
        Dim dt As List(Of NegoziManager.Negozio)
        If CFGManager.Modalita.ToUpper = "SERVER" Then
            dt = mgr.ListaNegozi
        Else
            dt = New List(Of NegoziManager.Negozio)
            dt.Add(mgr.leggiNegozio(CFGManager.IDNegozio))
        End If

        grdNegozi.DataSource = dt

        ' Previous selections are re-applied only when the grid has rows, passing the index of the
        ' "Negozio" column so the manager can match rows.
        If grdNegozi.GetRows.Length > 0 Then
            mgr.ImpostaSelezionatiSuGriglia(grdNegozi, grdNegozi.CurrentTable.Columns("Negozio").Index)
        End If
        dt = Nothing

        mgr = Nothing
    End Sub

#End Region

#Region "Click Bottoni"
    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click

        ' Hiding the form and pumping messages lets the screen repaint before the work below runs.
        Me.Visible = False
        Application.DoEvents()
        mIDNegozi = New List(Of String)
        For Each row As GridEXRow In grdNegozi.GetCheckedRows
            ' Each checked row contributes the value of its second cell, converted to text, as a
            ' store ID.
            mIDNegozi.Add(row.Cells(1).Value.ToString)
        Next
        Dim cMngr As New Manager.NegoziManager
        cMngr.setSelezionati(mIDNegozi)
        cMngr = Nothing

        ' Both values come from the combos' ValueMember columns and can be Nothing when no item is
        ' selected.
        mAnno = cmbAnno.SelectedValue
        mStagione = cmbStagione.SelectedValue
        mDettaglio = chkDettaglio.Checked
        bUsaFiltriGenerali = chkUsaFiltriGenerali.Checked
        SalvaImpostazioniInXml()

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub NuovoSC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter and Escape reuse the button handlers, so the keyboard paths save settings
                ' and set the same results as the buttons.
                btnOK_Click(Me, New EventArgs)
            Case Keys.Escape
                btnAnnulla_Click(Me, New EventArgs)
        End Select
    End Sub

#End Region

#Region "Class Events"

    Private Sub Me_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.Owner = My.Forms.frmDorvoRio
            My.Forms.frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
            CaricaNegozi()
            ' Settings must load before the combos are bound so the saved year and season are
            ' available to select.
            CaricaImpostazioniDaXml()
            cmbAnno.DataMember = "table"
            cmbAnno.DataSource = viewReports.caricaAnniDaMovimenti()
            cmbAnno.DisplayMember = "Anno"
            cmbAnno.ValueMember = "Anno"
            cmbAnno.SelectedValue = mAnno

            cmbStagione.DataMember = "table"
            cmbStagione.DataSource = viewReports.caricaStagioniDaMovimenti()
            cmbStagione.DisplayMember = "Stagione"
            cmbStagione.ValueMember = "Stagione"
            cmbStagione.SelectedValue = mStagione

            chkDettaglio.Checked = mDettaglio
            chkUsaFiltriGenerali.Checked = bUsaFiltriGenerali
        Catch ex As Exception
            MyLog.SystemError("frmstampaContinuativi", "Errore nel caricamento dei dati della maschera ", ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub btnAnnulla_Click(sender As System.Object, e As System.EventArgs) Handles btnAnnulla.Click
        ' Cancel returns Abort rather than Cancel, so callers should test for OK.
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    Private Sub btnFiltri_Click(sender As System.Object, e As System.EventArgs) Handles btnFiltri.Click
        Application.DoEvents()
        Dim frmF As New frmFiltroGenerale
        frmF.ShowDialog(Me)
        frmF.Dispose()
    End Sub

    Private Sub grdNegozi_RowCheckStateChanged(sender As Object, e As Janus.Windows.GridEX.RowCheckStateChangeEventArgs) Handles grdNegozi.RowCheckStateChanged
        grdNegozi.Refresh()
    End Sub
#End Region

    Private Sub Me_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        grdNegozi.RootTable.SortKeys.Clear()
        ' Sorting by the "Scelto" column descending puts chosen stores first, then stores are
        ' ordered by city; it runs on Shown so it applies to the already-bound rows.
        grdNegozi.RootTable.SortKeys.Add("Scelto", SortOrder.Descending)
        grdNegozi.RootTable.SortKeys.Add("Citta", SortOrder.Ascending)
        grdNegozi.Refresh()
        grdNegozi.MoveFirst()
    End Sub

#Region "Impostazioni da XML"
    Private Sub CaricaImpostazioniDaXml()
        Dim xmlFile As New XMLFileConfig(Application.StartupPath + "\ConfigurationFiles" + "\Stampe.xml")
        Try
            ' Defaults take characters at positions 4–5 of the current season for the year and its
            ' first character for the season; a value shorter than six characters throws, and the
            ' catch leaves the remaining fields unset.
            mAnno = xmlFile.GetNodeDefault("stampaContinuativi", "Anno", CFGManager.StagioneCorrente.Substring(4, 2))
            mStagione = xmlFile.GetNodeDefault("stampaContinuativi", "Stagione", CFGManager.StagioneCorrente.Substring(0, 1))
            mDettaglio = xmlFile.GetNodeDefault("stampaContinuativi", "chkTagliaColore", "False")
            bUsaFiltriGenerali = xmlFile.GetNodeDefault("stampaContinuativi", "chkUsaFiltri", "True")
        Catch ex As Exception
            MyLog.SystemError("frmstampaContinuativi", "Errore nel caricamento delle impostazioni da Stampe.xml ", ex)
        Finally
            xmlFile = Nothing
        End Try
    End Sub

    Private Sub SalvaImpostazioniInXml()
        Dim xmlFile As New XMLFileConfig(Application.StartupPath + "\ConfigurationFiles" + "\Stampe.xml")
        Try
            ' Flags are stored as Boolean.ToString text, which is the form the load defaults use
            ' too ("True"/"False").
            xmlFile.SetNodeValue("stampaContinuativi", "Anno", mAnno)
            xmlFile.SetNodeValue("stampaContinuativi", "Stagione", mStagione)
            xmlFile.SetNodeValue("stampaContinuativi", "chkTagliaColore", mDettaglio.ToString)
            xmlFile.SetNodeValue("stampaContinuativi", "chkUsaFiltri", bUsaFiltriGenerali.ToString)
        Catch ex As Exception
            MyLog.SystemError("frmstampaContinuativi", "Errore nel salvataggio delle impostazioni su Stampe.xml ", ex)
        Finally
            xmlFile = Nothing
        End Try
    End Sub

#End Region

End Class
