Imports DorvoRio.Manager

''' <summary>
''' Filter of the markdown sales print (Svendite): shops, period, detail, grouping and order. The
''' print itself is made by viewReports with the values read here.
''' </summary>
Public Class frmStampaSvendite

    Private mIDNegozi As List(Of String) = Nothing
    Private bUsaFiltriGenerali As Boolean
    Private mDataDa As String = ""
    Private mDataA As String = ""
    Private bTagliaColore As Boolean
    Private mDettaglioFinoA As String = "Articolo"
    Private mRaggruppaPer As String = Nothing
    Private mOrdinamento As String = Nothing

    ''' <summary>
    ''' Nothing until OK, then the IDs of the checked shops.
    ''' </summary>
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

    ''' <summary>
    ''' yyyyMMdd, or "" when the date is not checked.
    ''' </summary>
    Public ReadOnly Property dataDa() As String
        Get
            Return mDataDa
        End Get
    End Property

    Public ReadOnly Property dataA() As String
        Get
            Return mDataA
        End Get
    End Property

    Private Sub CaricaDate()
        dtaDaData.Value = New Date(Now.Year, Now.Month, 1)
        dtaAData.Value = Now.Date
        dtaDaData.Checked = True
        dtaAData.Checked = True
    End Sub

    Private Sub LeggiDate()
        mDataDa = If(dtaDaData.Checked, DataToString(dtaDaData.Value), "")
        mDataA = If(dtaAData.Checked, DataToString(dtaAData.Value), "")
    End Sub

    ''' <summary>
    ''' Detail level, grouping ("A-B" for A then B) and sort order, as the other report filters
    ''' keep them.
    ''' </summary>
    Private Sub CaricaRaggruppamenti()
        viewReports.caricaComboDettaglio(cmbDettaglioFinoA, False, False, False)
        cmbDettaglioFinoA.SelectedValue = "Articolo"
        cmbOrdinamento.Items.Clear()
        cmbOrdinamento.Items.Add("Codice Articolo", "Codice")
        cmbOrdinamento.Items.Add("Descrizione Articolo", "Descrizione")
        viewReports.caricaComboRaggruppamenti(chkCmbGruppi, False, False)
        chkCmbGruppi.CheckedValues = Split(mRaggruppaPer, "-")
        cmbOrdinamento.SelectedValue = mOrdinamento
        If cmbOrdinamento.SelectedItem Is Nothing Then cmbOrdinamento.SelectedIndex = 0
    End Sub

    Private Sub LeggiRaggruppamenti()
        mDettaglioFinoA = CType(cmbDettaglioFinoA.SelectedValue, String)
        mOrdinamento = cmbOrdinamento.SelectedItem.Value.ToString
        mRaggruppaPer = viewReports.leggiComboRaggruppamenti(chkCmbGruppi, mRaggruppaPer)
    End Sub

    Private Sub cmbDettaglioFinoA_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDettaglioFinoA.SelectedValueChanged
        ' Size and colour detail exists only at article level.
        Dim articolo As Boolean = cmbDettaglioFinoA.SelectedValue IsNot Nothing AndAlso cmbDettaglioFinoA.SelectedValue.ToString = "Articolo"
        If Not articolo Then chkDettaglio.Checked = False
        chkDettaglio.Enabled = articolo AndAlso Not Manager.CFGManager.DisabilitaTagliaColore
    End Sub

    Public ReadOnly Property conTagliaColore() As Boolean
        Get
            Return bTagliaColore
        End Get
    End Property

    Public ReadOnly Property DettaglioFinoA() As String
        Get
            Return mDettaglioFinoA
        End Get
    End Property

    Public ReadOnly Property RaggruppaPer() As String
        Get
            Return mRaggruppaPer
        End Get
    End Property

    ''' <summary>
    ''' "Codice" or "Descrizione" of the article.
    ''' </summary>
    Public ReadOnly Property OrdinaPer() As String
        Get
            Return mOrdinamento
        End Get
    End Property

    Private Sub frmStampaSvendite_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cursor.Current = Cursors.WaitCursor
            MyBase.Owner = frmDorvoRio
            frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
            viewReports.CaricaNegozi(grdNegozi)
            CaricaDate()
            viewReports.caricaImpostazioniGenerali(mOrdinamento, mRaggruppaPer)
            CaricaRaggruppamenti()
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmStampaSvendite", "Errore nell'apertura della richiesta di stampa", ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim negozi As List(Of String) = LeggiNegozi()
        If negozi Is Nothing Then Exit Sub
        mIDNegozi = negozi
        LeggiDate()
        bUsaFiltriGenerali = chkIncludiFiltri.Checked
        bTagliaColore = chkDettaglio.Checked
        LeggiRaggruppamenti()
        viewReports.salvaImpostazioniGenerali(mOrdinamento, mRaggruppaPer)
        viewReports.controllaRaggruppamentiDettaglio(mRaggruppaPer, mDettaglioFinoA)
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnFiltri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFiltri.Click
        Application.DoEvents()
        Dim f As New frmFiltroGenerale
        f.ShowDialog(Me)
        f.Dispose()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        ' Only OK means the properties hold new values.
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    ''' <summary>
    ''' The checked shops, kept as the selection the next print starts from. With none checked the
    ''' user is told and Nothing comes back.
    ''' </summary>
    Private Function LeggiNegozi() As List(Of String)
        Dim lista As New List(Of String)
        For Each riga As Janus.Windows.GridEX.GridEXRow In grdNegozi.GetCheckedRows
            lista.Add(riga.Cells("Negozio").Value.ToString)
        Next
        If lista.Count = 0 Then
            frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Return Nothing
        End If
        Dim objM As New NegoziManager
        objM.setSelezionati(lista)
        Return lista
    End Function

End Class
