' A modal dialog that collects the options for a print of article movements: shops, date range,
' movement types, grouping by date, ordering and print type. On Load it fills the shop grid and
' the ordering combo, reads the last-used settings from Stampe.xml into the private fields and
' copies them into the controls. The CheckedChanged handlers keep each group checkbox in step with
' its three member checkboxes. On OK, AvviaStampa validates the choices, copies the controls back
' into the fields, saves them to Stampe.xml, records the checked shops and closes with
' DialogResult.OK, so the caller can read the choices through the read-only properties.
Imports System.Xml
Imports System.Windows.Forms


Public Class frmStampaMovimentiArticoli
  ''' <summary>
  ''' Stays Nothing until AvviaStampa succeeds, so IDNegozio returns Nothing after a cancelled
  ''' dialog; then it holds the value of cell 1 of each checked shop row.
  ''' </summary>
  Private mIDNegozi As List(Of String) = Nothing

  ''' <summary>
  ''' Both dates are first set in Load, then overwritten by CaricaImpostazioniDaXml, and finally
  ''' read back from the date pickers on OK.
  ''' </summary>
  Private mDaData As DateTime 
  Private mAData As DateTime 
  Private bVendita As Boolean
  Private bReso As Boolean
  Private bOmaggio As Boolean
  Private bPackingList As Boolean
  Private bCarico As Boolean
  Private bScarico As Boolean
  Private bRettifiche As Boolean
  Private bRaggruppaPerData As Boolean
  ''' <summary>
  ''' Holds the value half of a combo item ("Articolo" or "Tipo"), but the XML default "Ordinato"
  ''' matches neither, which is why Load falls back to the first item.
  ''' </summary>
  Private mOrdine As String
  ''' <summary>
  ''' One of "Marchio", "Articolo" or "TagliaColore", matched to the three option buttons in Load
  ''' and AvviaStampa.
  ''' </summary>
  Private mTipo As String

#Region "Proprietà pubbliche"

  Public ReadOnly Property DaData() As DateTime
    Get
      Return mDaData
    End Get
  End Property
  Public ReadOnly Property AData() As DateTime
    Get
      Return mAData
    End Get
  End Property
  Public ReadOnly Property IDNegozio() As List(Of String)
    Get
      Return mIDNegozi
    End Get
  End Property

  Dim bUsaFiltriGenerali As Boolean
  Public ReadOnly Property usaFiltriGenerali() As Boolean
    Get
      Return bUsaFiltriGenerali
    End Get
  End Property

  Public ReadOnly Property raggruppaPerData() As Boolean
    Get
      Return bRaggruppaPerData
    End Get
  End Property

  Public ReadOnly Property Vendite() As Boolean
    Get
      Return bVendita
    End Get
  End Property
  Public ReadOnly Property Omaggio() As Boolean
    Get
      Return bOmaggio
    End Get
  End Property
  Public ReadOnly Property Reso() As Boolean
    Get
      Return bReso
    End Get
  End Property

  Public ReadOnly Property PackingList() As Boolean
    Get
      Return bPackingList
    End Get
  End Property
  Public ReadOnly Property Carico() As Boolean
    Get
      Return bCarico
    End Get
  End Property
  Public ReadOnly Property Scarico() As Boolean
    Get
      Return bScarico
    End Get
  End Property

  Public ReadOnly Property Rettifiche() As Boolean
    Get
      Return bRettifiche
    End Get
  End Property

  Public ReadOnly Property TipoStampa() As String
    Get
      Return mTipo
    End Get
  End Property
  Public ReadOnly Property Ordinamento() As String
    Get
      Return mOrdine
    End Get
  End Property

#End Region


  Private Sub frmStampaStoricoArticoli_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
  Handles MyBase.Load
    Try
      Cursor.Current = Cursors.WaitCursor
      Me.Cursor = Cursors.WaitCursor

      Owner = frmDorvoRio

      frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

      bUsaFiltriGenerali = False

      ' These provisional defaults keep the time of day, while the fallbacks in
      ' CaricaImpostazioniDaXml use midnight.
      mDaData = Now.AddDays(-30)
      mAData = Now
      '=========================================================================
      viewReports.CaricaNegozi(grdNegozi)

      ' Must run before SelectedValue is set below, or the combo has no items to match mOrdine
      ' against.
      CaricaOrdinamento()

      CaricaImpostazioniDaXml()

      ' When mOrdine matches no item value, for example the default "Ordinato", SelectedItem stays
      ' Nothing and the first item ("Articolo") is selected, so AvviaStampa always finds a
      ' SelectedValue.
      cmbOrdinaPer.SelectedValue = mOrdine
      If cmbOrdinaPer.SelectedItem Is Nothing Then
        cmbOrdinaPer.SelectedIndex = 0
      End If

      dtaDaData.Value = mDaData
      dtaAData.Value = mAData

      ' With size/colour disabled, the option is hidden and Articolo takes its place; a saved
      ' "TagliaColore" is downgraded so that a visible option ends up checked.
      If Manager.CFGManager.DisabilitaTagliaColore Then
        optStampaTagliaColore.Visible = False
        optStampaArticolo.Left = optStampaTagliaColore.Left
        If mTipo = "TagliaColore" Then
          mTipo = "Articolo"
        End If
      End If

      ' Any other saved value checks no option, and AvviaStampa then keeps mTipo unchanged.
      Select Case mTipo
        Case "Marchio"
          optStampaMarchio.Checked = True
        Case "Articolo"
          optStampaArticolo.Checked = True
        Case "TagliaColore"
          optStampaTagliaColore.Checked = True
      End Select

      chkIncludiFiltri.Checked = bUsaFiltriGenerali
      chkPerData.Checked = bRaggruppaPerData

      chkPackingList.Checked = bPackingList
      chkCarico.Checked = bCarico
      chkScarico.Checked = bScarico
      chkVendita.Checked = bVendita
      chkOmaggio.Checked = bOmaggio
      chkReso.Checked = bReso
      chkRettifiche.Checked = bRettifiche

      ' A group box is ticked only when all three of its members are; ticking it fires its
      ' handler, which only re-ticks members that are already ticked.
      chkCarichiScarichi.Checked = (chkPackingList.Checked And chkCarico.Checked And chkScarico.Checked)
      chkScontrini.Checked = (chkVendita.Checked And chkOmaggio.Checked And chkReso.Checked)

    Catch ex As Exception
      fendalia.common.MyLog.SystemError("frmStampaMovimentiArticoli", "Errore nell'apertura della finestra di richiesta stampa.", ex)
    Finally
      Cursor.Current = Cursors.Default
      Me.Cursor = Cursors.Default
    End Try
  End Sub

  ''' <summary>
  ''' In server mode with shop ID "SERVER" (case-insensitive) every shop is listed; otherwise only
  ''' the configured shop. Previously chosen shops are ticked only when the grid has rows, because
  ''' the column lookup needs a current table.
  ''' </summary>
  Private Sub CaricaNegozi()
    'fa' il refresh della lista negozi
    Dim negozioMng As New Manager.NegoziManager
    Dim lstNegozi As List(Of Manager.NegoziManager.Negozio)

    If Manager.CFGManager.Modalita.ToUpper = "SERVER" AndAlso Manager.CFGManager.IDNegozio.ToUpper = "SERVER" Then
      lstNegozi = negozioMng.ListaNegozi(False, False)
    Else
      lstNegozi = New List(Of Manager.NegoziManager.Negozio)
      lstNegozi.Add(negozioMng.leggiNegozio(Manager.CFGManager.IDNegozio))
    End If

    grdNegozi.DataSource = lstNegozi

    If grdNegozi.GetRows.Length > 0 Then negozioMng.ImpostaSelezionatiSuGriglia(grdNegozi, grdNegozi.CurrentTable.Columns("Negozio").Index)

    lstNegozi = Nothing
    negozioMng = Nothing
  End Sub

#Region " Codice generato da Progettazione Windows Form "

  Public Sub New()
    MyBase.New()

    'Chiamata richiesta da Progettazione Windows Form.
    InitializeComponent()

    'Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent()

  End Sub

#End Region

  ''' <summary>
  ''' Unticking the group clears the members only while all three are still ticked. Example: the
  ''' user unticks Carico, chkCarico_CheckedChanged unticks the group, and this branch now sees
  ''' Carico false, so PackingList and Scarico stay ticked instead of being wiped.
  ''' </summary>
  Private Sub chkCarichiScarichi_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCarichiScarichi.CheckedChanged
    If chkCarichiScarichi.Checked Then
      chkPackingList.Checked = True
      chkCarico.Checked = True
      chkScarico.Checked = True
    ElseIf (chkPackingList.Checked And chkCarico.Checked And chkScarico.Checked) Then
      chkPackingList.Checked = False
      chkCarico.Checked = False
      chkScarico.Checked = False
    End If
  End Sub
  ''' <summary>
  ''' Same rule as chkCarichiScarichi_CheckedChanged for the Vendita, Reso and Omaggio group.
  ''' </summary>
  Private Sub chkScontrini_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkScontrini.CheckedChanged
    If chkScontrini.Checked Then
      chkVendita.Checked = True
      chkReso.Checked = True
      chkOmaggio.Checked = True
    ElseIf (chkVendita.Checked And chkReso.Checked And chkOmaggio.Checked) Then
      chkVendita.Checked = False
      chkReso.Checked = False
      chkOmaggio.Checked = False
    End If
  End Sub

  Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
    AvviaStampa()
  End Sub
  ''' <summary>
  ''' Requires at least one ticked shop and at least one movement type; Rettifiche belongs to no
  ''' group, so it counts on its own. On either failure the dialog stays open and no field changes.
  ''' </summary>
  Private Sub AvviaStampa()
    If grdNegozi.GetCheckedRows.Count = 0 Then
      frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
    ElseIf Not (chkVendita.Checked Or chkReso.Checked Or chkOmaggio.Checked Or chkPackingList.Checked Or chkCarico.Checked Or chkScarico.Checked Or chkRettifiche.Checked) Then
      frmMsgBox.MostraMessaggio("Nessuna tipologia di movimento selezionata! (vendita, reso, omaggio, rettifica, ...)", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
    Else
      Try
        Cursor.Current = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor

        bVendita = chkVendita.Checked
        bReso = chkReso.Checked
        bOmaggio = chkOmaggio.Checked
        bPackingList = chkPackingList.Checked
        bCarico = chkCarico.Checked
        bScarico = chkScarico.Checked
        bRettifiche = chkRettifiche.Checked

        mDaData = dtaDaData.Value
        mAData = dtaAData.Value
        bRaggruppaPerData = chkPerData.Checked

        ' Safe to convert because Load always leaves an item selected.
        mOrdine = cmbOrdinaPer.SelectedValue.ToString

        bUsaFiltriGenerali = chkIncludiFiltri.Checked

        ' If no option is checked, mTipo keeps the value loaded from XML.
        If optStampaMarchio.Checked Then
          mTipo = "Marchio"
        ElseIf optStampaArticolo.Checked Then
          mTipo = "Articolo"
        ElseIf optStampaTagliaColore.Checked Then
          mTipo = "TagliaColore"
        End If


        ' A fresh list is built on each confirmation, so shops unticked since the last run are
        ' dropped.
        mIDNegozi = New List(Of String)
        Dim r() As Janus.Windows.GridEX.GridEXRow = grdNegozi.GetCheckedRows
        For Each row As Janus.Windows.GridEX.GridEXRow In r
          mIDNegozi.Add(row.Cells(1).Value.ToString)
        Next
        ' Saving runs before the shop selection is stored; SalvaImpostazioniInXml logs its own
        ' errors, so a failed save does not stop the dialog from closing.
        SalvaImpostazioniInXml()

        Dim dbMng As New Manager.NegoziManager
        dbMng.setSelezionati(mIDNegozi)
        dbMng = Nothing

        ' Setting DialogResult on a modal form already ends ShowDialog; Close then finishes the
        ' closing.
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
      Catch ex As Exception
        frmMsgBox.MostraMessaggio("Errore nell'impostazione dei dati di richiesta stampa.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        fendalia.common.MyLog.SystemError("frmStampaMovimentiArticoli", "Errore nell'impostazione dei dati di richiesta stampa.", ex)
      Finally
        Cursor.Current = Cursors.Default
        Me.Cursor = Cursors.Default
      End Try
    End If
  End Sub

  ''' <summary>
  ''' Writes every setting as text into the "stampaStoricoMovimenti" section under the same keys
  ''' CaricaImpostazioniDaXml reads. Booleans are saved as "True"/"False" so CType can parse them
  ''' back, and dates use the short date format of the current culture, which drops the time of day.
  ''' </summary>
  Private Sub SalvaImpostazioniInXml()
    Dim XmlStampa As New fendalia.common.XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
    Try
      XmlStampa.SetNodeValue("stampaStoricoMovimenti", "chkUsaFiltri", usaFiltriGenerali.ToString)
      XmlStampa.SetNodeValue("stampaStoricoMovimenti", "chkPerData", raggruppaPerData.ToString)

      XmlStampa.SetNodeValue("stampaStoricoMovimenti", "Ordine", mOrdine)
      XmlStampa.SetNodeValue("stampaStoricoMovimenti", "TipoStampa", TipoStampa)

      XmlStampa.SetNodeValue("stampaStoricoMovimenti", "dtDaData", DaData.ToShortDateString)
      XmlStampa.SetNodeValue("stampaStoricoMovimenti", "dtAData", AData.ToShortDateString)

      XmlStampa.SetNodeValue("stampaStoricoMovimenti", "PackingList", PackingList.ToString)
      XmlStampa.SetNodeValue("stampaStoricoMovimenti", "Carico", Carico.ToString)
      XmlStampa.SetNodeValue("stampaStoricoMovimenti", "Scarico", Scarico.ToString)
      XmlStampa.SetNodeValue("stampaStoricoMovimenti", "Vendita", Vendite.ToString)
      XmlStampa.SetNodeValue("stampaStoricoMovimenti", "Omaggio", Omaggio.ToString)
      XmlStampa.SetNodeValue("stampaStoricoMovimenti", "Reso", Reso.ToString)
      XmlStampa.SetNodeValue("stampaStoricoMovimenti", "Rettifica", Rettifiche.ToString)
    Catch ex As Exception
      fendalia.common.MyLog.SystemError("frmstampaScontrini", "Errore nel salvataggio delle impostazioni su Stampe.xml ", ex)
    Finally
      XmlStampa = Nothing
    End Try
  End Sub
  ''' <summary>
  ''' Each item pairs a caption with the value stored in mOrdine, so "Tipo Movimento" is saved as
  ''' "Tipo".
  ''' </summary>
  Private Sub CaricaOrdinamento()
    cmbOrdinaPer.Items.Clear()
    cmbOrdinaPer.Items.Add("Articolo", "Articolo")
    cmbOrdinaPer.Items.Add("Tipo Movimento", "Tipo")
  End Sub

  ''' <summary>
  ''' Each key has a default used when it is missing. CType throws on text that is not a Boolean;
  ''' the catch then logs it and the keys after it keep their earlier values.
  ''' </summary>
  Private Sub CaricaImpostazioniDaXml()
    Dim XmlStampa As New fendalia.common.XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
    Try
      mTipo = XmlStampa.GetNodeDefault("stampaStoricoMovimenti", "TipoStampa", "Articolo")
      bUsaFiltriGenerali = CType(XmlStampa.GetNodeDefault("stampaStoricoMovimenti", "chkUsaFiltri", "False"), Boolean)
      bRaggruppaPerData = CType(XmlStampa.GetNodeDefault("stampaStoricoMovimenti", "chkPerData", "True"), Boolean)
      mOrdine = XmlStampa.GetNodeDefault("stampaStoricoMovimenti", "Ordine", "Ordinato")

      bPackingList = CType(XmlStampa.GetNodeDefault("stampaStoricoMovimenti", "PackingList", "False"), Boolean)
      bCarico = CType(XmlStampa.GetNodeDefault("stampaStoricoMovimenti", "Carico", "False"), Boolean)
      bScarico = CType(XmlStampa.GetNodeDefault("stampaStoricoMovimenti", "Scarico", "False"), Boolean)
      bVendita = CType(XmlStampa.GetNodeDefault("stampaStoricoMovimenti", "Vendita", "False"), Boolean)
      bOmaggio = CType(XmlStampa.GetNodeDefault("stampaStoricoMovimenti", "Omaggio", "False"), Boolean)
      bReso = CType(XmlStampa.GetNodeDefault("stampaStoricoMovimenti", "Reso", "False"), Boolean)
      bRettifiche = CType(XmlStampa.GetNodeDefault("stampaStoricoMovimenti", "Rettifica", "False"), Boolean)
      ' On a failed parse TryParse leaves DateTime.MinValue (year 1), which is replaced with 30
      ' days before today at midnight. For example, an empty or garbled "dtDaData" turns into
      ' today minus 30 days at 00:00.
      Date.TryParse(XmlStampa.GetNodeDefault("stampaStoricoMovimenti", "dtDaData", Now.AddDays(-30).ToShortDateString), mDaData)
      If mDaData.Year = 1 Then mDaData = Now.AddDays(-30).Date

      Date.TryParse(XmlStampa.GetNodeDefault("stampaStoricoMovimenti", "dtAData", Now.ToShortDateString), mAData)
      ' Same fallback for the end date: an unparsable value becomes today at midnight.
      If mAData.Year = 1 Then mAData = Now.Date

    Catch ex As Exception
      fendalia.common.MyLog.SystemError("frmstampaScontrini", "Errore nel caricamento delle impostazioni da Stampe.xml ", ex)
    Finally
      XmlStampa = Nothing
    End Try
  End Sub

  Private Sub grdNegozi_RowCheckStateChanged(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowCheckStateChangeEventArgs) Handles grdNegozi.RowCheckStateChanged
    ' Repaints the grid so a row's check state shows at once.
    grdNegozi.Refresh()
  End Sub

  ''' <summary>
  ''' Unticking any member clears its group box, but ticking a member never ticks the group again,
  ''' even when all three end up ticked.
  ''' </summary>
  Private Sub chkPackingList_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPackingList.CheckedChanged
    If Not chkPackingList.Checked Then chkCarichiScarichi.Checked = False
  End Sub

  Private Sub chkCarico_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCarico.CheckedChanged
    If Not chkCarico.Checked Then chkCarichiScarichi.Checked = False
  End Sub

  Private Sub chkScarico_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkScarico.CheckedChanged
    If Not chkScarico.Checked Then chkCarichiScarichi.Checked = False
  End Sub

  Private Sub chkVendita_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVendita.CheckedChanged
    If Not chkVendita.Checked Then chkScontrini.Checked = False
  End Sub
  Private Sub chkReso_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkReso.CheckedChanged
    If Not chkReso.Checked Then chkScontrini.Checked = False

  End Sub
  Private Sub chkOmaggio_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOmaggio.CheckedChanged
    If Not chkOmaggio.Checked Then chkScontrini.Checked = False
  End Sub


  ''' <summary>
  ''' The sort is set in Shown, after the grid has been filled, so ticked ("Scelto") shops come
  ''' first, then shops by city, with the cursor on the first row.
  ''' </summary>
  Private Sub frmStampaStoricoArticoli_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
    Try
      Cursor.Current = Cursors.WaitCursor
      Me.Cursor = Cursors.WaitCursor

      grdNegozi.RootTable.SortKeys.Clear()
      grdNegozi.RootTable.SortKeys.Add("Scelto", Janus.Windows.GridEX.SortOrder.Descending)
      grdNegozi.RootTable.SortKeys.Add("Citta", Janus.Windows.GridEX.SortOrder.Ascending)
      grdNegozi.Refresh()
      grdNegozi.MoveFirst()
    Catch ex As Exception
      fendalia.common.MyLog.SystemError("frmStampaMovimentiArticoli", "Errore nell'apertura della finestra di richiesta stampa.", ex)
    Finally
      Cursor.Current = Cursors.Default
      Me.Cursor = Cursors.Default
    End Try
  End Sub

  ''' <summary>
  ''' The filter dialog is shown modally and disposed at once, because a form shown with ShowDialog
  ''' is not disposed when it closes.
  ''' </summary>
  Private Sub btnFiltri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFiltri.Click
    Dim oFltr As New frmFiltroGenerale

    oFltr.ShowDialog(Me)

    oFltr.Dispose()
  End Sub

End Class
