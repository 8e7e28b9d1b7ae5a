Imports DorvoRio.Manager

''' <summary>
''' Filter of the sold articles print: shops, period (whole days), grouping of the print (by
''' article, department, price band or band and department), minimum stock and order. The print
''' itself is made by viewReports with the values read here.
''' </summary>
Public Class frmStampaArticoliScontrini

    Private mIDNegozi As List(Of String) = Nothing
    Private bUsaFiltriGenerali As Boolean
    Private mDataDa As String = ""
    Private mDataA As String = ""
    Private mNomeStampa As String = "ArticoliVendutoArticolo"
    Private mFiltroAggiuntivo As String = ""
    Private mOrdinato As String = "Codice"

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
    ''' The print: ArticoliVendutoArticolo, ArticoliVendutoReparto, ArticoliVendutoFascia or
    ''' ArticoliVendutoFasciaReparto.
    ''' </summary>
    Public ReadOnly Property NomeStampa() As String
        Get
            Return mNomeStampa
        End Get
    End Property

    ''' <summary>
    ''' The print's own option: the minimum stock, as a whole number ("0" for none).
    ''' </summary>
    Public ReadOnly Property FiltroAggiuntivo() As String
        Get
            Return mFiltroAggiuntivo
        End Get
    End Property

    ''' <summary>
    ''' "Codice" or "Descrizione" of the article.
    ''' </summary>
    Public ReadOnly Property Ordinato() As String
        Get
            Return mOrdinato
        End Get
    End Property

    ''' <summary>
    ''' yyyyMMdd hh:mm:ss from the start of the first day to the end of the last, or "" when the
    ''' date is not checked.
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

    Private Sub frmStampaArticoliScontrini_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cursor.Current = Cursors.WaitCursor
            MyBase.Owner = frmDorvoRio
            frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
            viewReports.CaricaNegozi(grdNegozi)
            dtaDaData.Value = New Date(Now.Year, Now.Month, 1)
            dtaAData.Value = Now.Date
            dtaDaData.Checked = True
            dtaAData.Checked = True
            cmbOrdinamento.Items.Clear()
            cmbOrdinamento.Items.Add("Codice Articolo", "Codice")
            cmbOrdinamento.Items.Add("Descrizione Articolo", "Descrizione")
            cmbOrdinamento.SelectedIndex = 0
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmStampaArticoliScontrini", "Errore nell'apertura della richiesta di stampa", ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim negozi As List(Of String) = LeggiNegozi()
        If negozi Is Nothing Then Exit Sub
        mIDNegozi = negozi
        Dim d As Date = dtaDaData.Value
        mDataDa = If(dtaDaData.Checked, DataToString(New Date(d.Year, d.Month, d.Day, 0, 0, 0), True), "")
        d = dtaAData.Value
        mDataA = If(dtaAData.Checked, DataToString(New Date(d.Year, d.Month, d.Day, 23, 59, 59), True), "")
        If optReparto.Checked Then
            mNomeStampa = "ArticoliVendutoReparto"
        ElseIf optFascia.Checked Then
            mNomeStampa = "ArticoliVendutoFascia"
        ElseIf optFasciaReparto.Checked Then
            mNomeStampa = "ArticoliVendutoFasciaReparto"
        Else
            mNomeStampa = "ArticoliVendutoArticolo"
        End If
        mFiltroAggiuntivo = CInt(edScortaMinima.Value).ToString
        mOrdinato = cmbOrdinamento.SelectedItem.Value.ToString
        bUsaFiltriGenerali = chkIncludiFiltri.Checked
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
