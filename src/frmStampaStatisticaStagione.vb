Imports DorvoRio.Manager

''' <summary>
''' Filter of the season sales situation print: shops, the date (or one shop's season), cost,
''' minimum stock, VAT on cost, values at sale price, split of the totals, mark-up or margin,
''' detail, grouping and order. The print itself is made by viewReports with the values read here;
''' the dates are read from dtaDaData and dtaAData.
''' </summary>
Public Class frmStampaStatisticaStagione

    Private mIDNegozi As List(Of String) = Nothing
    Private bUsaFiltriGenerali As Boolean
    Private mAnno As String = ""
    Private mStagione As String = ""
    Private bStampaStagionale As Boolean
    Private bTagliaColore As Boolean
    Private mDettaglioFinoA As String = "Articolo"
    Private mRaggruppaPer As String = Nothing
    Private mOrdinamento As String = Nothing
    Private mTipoCosto As String = "CMP"
    Private mTipoAnalisi As String = "MarkUp"
    Private mTipoRiepilogo As String = "Nessuno"
    Private mScortaMinima As Integer
    Private bStampaConIva As Boolean
    Private bStampaConPrezzoDiVendita As Boolean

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
    ''' True for the print of one shop's season, between the season's dates in that shop.
    ''' </summary>
    Public ReadOnly Property StampaStagionale() As Boolean
        Get
            Return bStampaStagionale
        End Get
    End Property

    Private Sub CaricaStagioni()
        cmbStagione.DataMember = "table"
        cmbStagione.DataSource = viewReports.caricaAnnoStagioneDaMovimenti(Nothing)
        cmbStagione.DisplayMember = "AnnoStagione"
        cmbStagione.ValueMember = "AnnoStagione"
    End Sub

    Private Sub optStampaStagione_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optStampaStagione.CheckedChanged
        cmbStagione.Enabled = optStampaStagione.Checked
        dtaAData.Enabled = Not optStampaStagione.Checked
    End Sub

    ''' <summary>
    ''' For the seasonal print: one shop, and the dates of the chosen season in that shop go to the
    ''' date fields. The season value packs the year in its first two characters and the season in
    ''' the third ("15A" gives Anno "15" and Stagione "A"). The date print keeps no season.
    ''' </summary>
    Private Function ImpostaStagione(ByVal negozi As List(Of String)) As Boolean
        mAnno = ""
        mStagione = ""
        bStampaStagionale = optStampaStagione.Checked
        If Not bStampaStagionale Then Return True
        If cmbStagione.SelectedItem Is Nothing OrElse cmbStagione.SelectedItem.Value.ToString.Length < 3 Then
            frmMsgBox.MostraMessaggio("Attenzione: selezionare una Stagione.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Return False
        End If
        If negozi.Count <> 1 Then
            frmMsgBox.MostraMessaggio("La stampa stagionale prevede la stampa di un singolo negozio!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Return False
        End If
        Dim valore As String = cmbStagione.SelectedItem.Value.ToString
        Dim negozioScelto As NegoziManager.Negozio = New NegoziManager().leggiNegozio(negozi(0))
        negozioScelto.CaricaStagioni()
        For Each st As Manager.Stagione In negozioScelto.Stagioni
            If st.AnnoStagione = valore Then
                dtaDaData.Value = st.DataInizio
                dtaAData.Value = If(st.DataFine, Now)
                mAnno = valore.Substring(0, 2)
                mStagione = valore.Substring(2, 1)
                Return True
            End If
        Next
        frmMsgBox.MostraMessaggio("Stagione non definita per il negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        Return False
    End Function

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

    ''' <summary>
    ''' "CMP" weighted average cost, "CM" movement cost, "CA" registry cost.
    ''' </summary>
    Public ReadOnly Property TipoCosto() As String
        Get
            Return mTipoCosto
        End Get
    End Property

    Private Sub CaricaTipoCosto()
        cmbTipoCosto.Items.Clear()
        cmbTipoCosto.Items.Add("Costo medio ponderato", "CMP")
        cmbTipoCosto.Items.Add("Costo del movimento", "CM")
        cmbTipoCosto.Items.Add("Costo in anagrafica", "CA")
        cmbTipoCosto.SelectedValue = mTipoCosto
        If cmbTipoCosto.SelectedItem Is Nothing Then cmbTipoCosto.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' "Nessuno", "Negozio" or "Societa": the totals the print is split by.
    ''' </summary>
    Public ReadOnly Property TipoRiepilogo() As String
        Get
            Return mTipoRiepilogo
        End Get
    End Property

    Private Sub CaricaTipoRiepilogo()
        cmbTipoRiepilogo.Items.Clear()
        cmbTipoRiepilogo.Items.Add("Non suddividere", "Nessuno")
        cmbTipoRiepilogo.Items.Add("Per negozio", "Negozio")
        cmbTipoRiepilogo.Items.Add("Per società", "Societa")
        cmbTipoRiepilogo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Articles below this stock are marked in the print.
    ''' </summary>
    Public ReadOnly Property ScortaMinima() As Integer
        Get
            Return mScortaMinima
        End Get
    End Property

    ''' <summary>
    ''' The cost includes the article's VAT.
    ''' </summary>
    Public ReadOnly Property StampaConIva() As Boolean
        Get
            Return bStampaConIva
        End Get
    End Property

    ''' <summary>
    ''' The remaining stock is valued at sale price instead of cost.
    ''' </summary>
    Public ReadOnly Property StampaConPrezzoDiVendita() As Boolean
        Get
            Return bStampaConPrezzoDiVendita
        End Get
    End Property

    ''' <summary>
    ''' True for mark-up, False for margin.
    ''' </summary>
    Public ReadOnly Property TipoPercentuale() As Boolean
        Get
            Return mTipoAnalisi = "MarkUp"
        End Get
    End Property

    Private Sub frmStampaStatisticaStagione_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cursor.Current = Cursors.WaitCursor
            MyBase.Owner = frmDorvoRio
            frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
            viewReports.CaricaNegozi(grdNegozi)
            CaricaStagioni()
            dtaDaData.Enabled = False
            dtaDaData.Value = Now.Date
            dtaAData.Value = Now.Date
            viewReports.caricaImpostazioniGenerali(mOrdinamento, mRaggruppaPer, mTipoCosto, mTipoAnalisi)
            CaricaRaggruppamenti()
            CaricaTipoCosto()
            CaricaTipoRiepilogo()
            cmbTipoPercentuale.Items.Clear()
            cmbTipoPercentuale.Items.Add("Mark up", "MarkUp")
            cmbTipoPercentuale.Items.Add("Margine", "Margine")
            cmbTipoPercentuale.SelectedValue = mTipoAnalisi
            If cmbTipoPercentuale.SelectedItem Is Nothing Then cmbTipoPercentuale.SelectedIndex = 0
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmStampaStatisticaStagione", "Errore nell'apertura della richiesta di stampa", ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim negozi As List(Of String) = LeggiNegozi()
        If negozi Is Nothing OrElse Not ImpostaStagione(negozi) Then Exit Sub
        mIDNegozi = negozi
        bUsaFiltriGenerali = chkIncludiFiltri.Checked
        bTagliaColore = chkDettaglio.Checked
        mTipoCosto = cmbTipoCosto.SelectedItem.Value.ToString
        mTipoRiepilogo = cmbTipoRiepilogo.SelectedItem.Value.ToString
        mTipoAnalisi = cmbTipoPercentuale.SelectedItem.Value.ToString
        mScortaMinima = CInt(edScortaMinima.Value)
        bStampaConIva = chkStampaConIva.Checked
        bStampaConPrezzoDiVendita = chkStampaConPrezzoDiVendita.Checked
        LeggiRaggruppamenti()
        viewReports.salvaImpostazioniGenerali(mOrdinamento, mRaggruppaPer, mTipoCosto, mTipoAnalisi)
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
