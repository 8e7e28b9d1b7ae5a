Imports DorvoRio.Manager

''' <summary>
''' Filter of the loaded-sold print by size group: shops, the date (or one shop's season), the size
''' group and the detail. The print itself is made by viewReports with the values read here; the
''' dates are read from dtaDaData and dtaAData.
''' </summary>
Public Class frmStampaStatisticaGruppiTaglie

    Private mIDNegozi As List(Of String) = Nothing
    Private bUsaFiltriGenerali As Boolean
    Private mAnno As String = ""
    Private mStagione As String = ""
    Private bStampaStagionale As Boolean
    Private mDettaglioFinoA As String = "Articolo"
    Private mDatiGruppoTaglia As String = ""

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

    Public ReadOnly Property DettaglioFinoA() As String
        Get
            Return mDettaglioFinoA
        End Get
    End Property

    ''' <summary>
    ''' The size group as "name;sizes;SQL filter", the sizes joined by the group separator.
    ''' </summary>
    Public ReadOnly Property DatiGruppoTaglia() As String
        Get
            Return mDatiGruppoTaglia
        End Get
    End Property

    Private Sub frmStampaStatisticaGruppiTaglie_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cursor.Current = Cursors.WaitCursor
            MyBase.Owner = frmDorvoRio
            frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
            viewReports.CaricaNegozi(grdNegozi)
            CaricaStagioni()
            dtaDaData.Enabled = False
            dtaDaData.Value = Now.Date
            dtaAData.Value = Now.Date
            viewReports.caricaComboDettaglio(cmbDettaglioFinoA, False, False, False)
            cmbDettaglioFinoA.SelectedValue = "Articolo"
            cmbGruppoTaglie.Items.Clear()
            Dim gruppi As DataSet = GruppiTaglieManager.caricalistaGruppiTaglie()
            If gruppi IsNot Nothing Then
                For Each riga As DataRow In gruppi.Tables(0).Rows
                    cmbGruppoTaglie.Items.Add(riga("NomeGruppo").ToString, riga("NomeGruppo").ToString)
                Next
            End If
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmStampaStatisticaGruppiTaglie", "Errore nell'apertura della richiesta di stampa", ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If cmbGruppoTaglie.SelectedItem Is Nothing Then
            frmMsgBox.MostraMessaggio("Selezionare un gruppo taglie.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Exit Sub
        End If
        Dim gruppo As GruppiTaglieManager.GruppoTaglia = GruppiTaglieManager.caricaGruppoTaglie(cmbGruppoTaglie.SelectedItem.Value.ToString)
        If gruppo Is Nothing Then
            frmMsgBox.MostraMessaggio("Gruppo taglie non trovato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Exit Sub
        End If
        Dim negozi As List(Of String) = LeggiNegozi()
        If negozi Is Nothing OrElse Not ImpostaStagione(negozi) Then Exit Sub
        mIDNegozi = negozi
        bUsaFiltriGenerali = chkIncludiFiltri.Checked
        mDettaglioFinoA = CType(cmbDettaglioFinoA.SelectedValue, String)
        mDatiGruppoTaglia = gruppo.nome & ";" & String.Join(GruppiTaglieManager.separatore, gruppo.taglie.ToArray) & ";" & If(gruppo.filtroSQL, "")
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
