''' <summary>
''' Dialog that collects the options for an article movement history print: the date range, the
''' shops, which movement kinds to include (sales, returns, gifts, packing lists, loads, unloads,
''' adjustments) and the grouping level. On load it fills the shop grid and restores the last-used
''' choices from Stampe.xml. On OK it requires at least one checked shop, copies the control states
''' into private fields, writes them back to the XML, hands the chosen shop IDs to NegoziManager and
''' closes with DialogResult.OK. The caller reads the result through the read-only properties, which
''' hold only load-time defaults (Now dates, Nothing shop list, False flags) until OK is pressed.
''' </summary>
Public Class frmStampaStoricoArticoli

    ''' <summary>
    ''' Stays Nothing until btnOK_Click fills it, so a caller reading IDNegozio after Cancel gets
    ''' Nothing rather than an empty list.
    ''' </summary>
    Private mIDNegozi As List(Of String) = Nothing
    Private mContinuativi As Boolean
    Private mNonContinuativi As Boolean
    Private bUsaFiltriGenerali As Boolean
    Private mDaData As Date
    Private mAData As Date
    Private bVendita As Boolean
    Private bReso As Boolean
    Private bOmaggio As Boolean
    Private bPackingList As Boolean
    Private bCarico As Boolean
    Private bScarico As Boolean
    Private bRettifiche As Boolean
    ''' <summary>
    ''' Grouping level chosen in btnOK_Click: 0 Marchio, 1 Articolo, 2 TagliaColore. It starts at 0,
    ''' and if no option button is checked at OK it keeps its previous value.
    ''' </summary>
    Private mTipo As Integer

    Public ReadOnly Property DaData() As Date
        Get
            Return mDaData
        End Get
    End Property


    Public ReadOnly Property AData() As Date
        Get
            Return mAData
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

    ''' <summary>
    ''' Turns mTipo into the string that SalvaImpostazioniInXml stores and CaricaImpostazioniDaXml
    ''' compares against, so these three literals must match there. Any other value falls back to
    ''' "Articolo".
    ''' </summary>
    Public ReadOnly Property TipoStampa() As String
        Get
            Select Case mTipo
                Case 0
                    Return "Marchio"
                Case 1
                    Return "Articolo"
                Case 2
                    Return "TagliaColore"
                Case Else
                    Return "Articolo"
            End Select
        End Get
    End Property


    Private Sub frmStampaStoricoArticoli_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Any error during loading is logged, and the Finally block still restores the cursor.
        Try

            Cursor.Current = Cursors.WaitCursor
            ' Makes the main form the owner so the dialog stays tied to it, then registers this
            ' form with the main form's visual style manager.
            Me.Owner = frmDorvoRio

            frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

            ' These field defaults remain what the properties return if the dialog is closed
            ' without OK. They are not read back from the XML; only the controls are.
            bUsaFiltriGenerali = False
            mDaData = Now
            mAData = Now

            Call CaricaNegozi()

            ' chkContinuativi is False at this point and is overwritten straight afterwards by
            ' CaricaImpostazioniDaXml, which must run last so the saved values win.
            chkContinuativi.Checked = mContinuativi
            chkIncludiFiltri.Checked = bUsaFiltriGenerali

            Call CaricaImpostazioniDaXml()

        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmStampaStoricoArticoli", "Errore nel caricamento della finestra ", ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' Fills the shop grid and pre-checks the shops NegoziManager reports as selected.
    ''' </summary>
    Private Sub CaricaNegozi()
        Dim mgr As DorvoRio.Manager.NegoziManager = New DorvoRio.Manager.NegoziManager
        Dim ls As List(Of Manager.NegoziManager.Negozio)

        ' The mode comparison is case-insensitive. In SERVER mode every shop is offered; otherwise
        ' only the shop configured for this installation is offered.
        If Manager.CFGManager.Modalita.ToUpper = "SERVER" Then
            ls = mgr.ListaNegozi
        Else
            ls = New List(Of Manager.NegoziManager.Negozio)
            ls.Add(mgr.leggiNegozio(Manager.CFGManager.IDNegozio))
        End If

        Me.grdNegozi.DataSource = ls

        ' Rows are marked only when the grid has data, and the shop column is located by its
        ' "Negozio" key rather than by a fixed index.
        If Me.grdNegozi.GetRows.Length > 0 Then
            mgr.ImpostaSelezionatiSuGriglia(Me.grdNegozi, Me.grdNegozi.CurrentTable.Columns("Negozio").Index)
        End If
        ls = Nothing
        mgr = Nothing
    End Sub

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Checking the group box checks and locks its three sub-options. Unchecking only unlocks them
    ''' and leaves them checked; for example, toggling on then off leaves Carico still True.
    ''' </summary>
    Private Sub chkCarichiScarichi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCarichiScarichi.CheckedChanged
        If chkCarichiScarichi.Checked Then
            chkPackingList.Checked = True
            chkPackingList.Enabled = False
            chkCarico.Checked = True
            chkCarico.Enabled = False
            chkScarico.Checked = True
            chkScarico.Enabled = False
        Else
            chkPackingList.Enabled = True
            chkCarico.Enabled = True
            chkScarico.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for receipts: checking it forces and locks Vendita, Reso and Omaggio, and
    ''' unchecking only re-enables them.
    ''' </summary>
    Private Sub chkScontrini_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkScontrini.CheckedChanged
        If chkScontrini.Checked Then
            chkVendita.Checked = True
            chkVendita.Enabled = False
            chkReso.Checked = True
            chkReso.Enabled = False
            chkOmaggio.Checked = True
            chkOmaggio.Enabled = False
        Else
            chkVendita.Enabled = True
            chkReso.Enabled = True
            chkOmaggio.Enabled = True
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim mgr As DorvoRio.Manager.NegoziManager
        Dim riga As Janus.Windows.GridEX.GridEXRow

        ' With no shop checked, the form stays open and none of the fields change.
        If grdNegozi.GetCheckedRows.Count = 0 Then
            frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            Exit Sub
        Else
            bVendita = chkVendita.Checked
            bReso = chkReso.Checked
            bOmaggio = chkOmaggio.Checked
            bPackingList = chkPackingList.Checked
            bCarico = chkCarico.Checked
            bScarico = chkScarico.Checked
            bRettifiche = chkRettifiche.Checked
            mDaData = dtaDaData.Value
            mAData = dtaAData.Value
            bUsaFiltriGenerali = chkIncludiFiltri.Checked
            mContinuativi = chkContinuativi.Checked
            ' Non-continuative articles are always included, whatever the form shows.
            mNonContinuativi = True

            If optStampaMarchio.Checked = True Then
                mTipo = 0
            End If
            If optStampaArticolo.Checked = True Then
                mTipo = 1
            End If

            If optStampaTagliaColore.Checked = True Then
                mTipo = 2
            End If
            mIDNegozi = New List(Of String)
            For Each riga In grdNegozi.GetCheckedRows
                ' The shop ID is read from the second cell of each checked row.
                mIDNegozi.Add(riga.Cells(1).Value.ToString)
            Next

            ' Saving reads the public properties, so it must come after every field above has been
            ' assigned.
            Call SalvaImpostazioniInXml()

            mgr = New DorvoRio.Manager.NegoziManager
            ' Passes the chosen IDs to the manager, the same one whose ImpostaSelezionatiSuGriglia
            ' marks rows in CaricaNegozi on the next load.
            mgr.setSelezionati(mIDNegozi)
            mgr = Nothing

            DialogResult = Windows.Forms.DialogResult.OK
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Writes each choice under the stampaStoricoMovimenti node. Booleans are stored as
    ''' Boolean.ToString and dates as ToShortDateString, so the date text depends on the current
    ''' culture. A failure is logged and does not stop the dialog from closing.
    ''' </summary>
    Private Sub SalvaImpostazioniInXml()
        Dim cXML As New fendalia.common.XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Try

            cXML.SetNodeValue("stampaStoricoMovimenti", "chkUsaFiltri", usaFiltriGenerali.ToString)
            cXML.SetNodeValue("stampaStoricoMovimenti", "TipoStampa", TipoStampa)

            cXML.SetNodeValue("stampaStoricoMovimenti", "chkContinuativi", Continuativi.ToString)
            cXML.SetNodeValue("stampaStoricoMovimenti", "dtDaData", DaData.ToShortDateString)
            cXML.SetNodeValue("stampaStoricoMovimenti", "dtAData", AData.ToShortDateString)

            cXML.SetNodeValue("stampaStoricoMovimenti", "PackingList", PackingList.ToString)
            cXML.SetNodeValue("stampaStoricoMovimenti", "Carico", Carico.ToString)
            cXML.SetNodeValue("stampaStoricoMovimenti", "Scarico", Scarico.ToString)
            cXML.SetNodeValue("stampaStoricoMovimenti", "Vendita", Vendite.ToString)
            cXML.SetNodeValue("stampaStoricoMovimenti", "Omaggio", Omaggio.ToString)
            cXML.SetNodeValue("stampaStoricoMovimenti", "Reso", Reso.ToString)
            cXML.SetNodeValue("stampaStoricoMovimenti", "Rettifica", Rettifiche.ToString)
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmstampaScontrini", "Errore nel salvataggio delle impostazioni su Stampe.xml ", ex)
        Finally
            cXML = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Restores the controls from the same node and keys that SalvaImpostazioniInXml writes. Each
    ''' read supplies its own default for a missing key.
    ''' </summary>
    Private Sub CaricaImpostazioniDaXml()
        Dim cXML As New fendalia.common.XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Dim dataTemp As DateTime
        Dim stringatemp As String
        Try
            chkContinuativi.Checked = cXML.GetNodeDefault("stampaStoricoMovimenti", "chkContinuativi", False)
            chkIncludiFiltri.Checked = cXML.GetNodeDefault("stampaStoricoMovimenti", "chkUsaFiltri", False)
            ' A stored value matching none of the three names leaves the option buttons as the
            ' designer set them.
            stringatemp = cXML.GetNodeDefault("stampaStoricoMovimenti", "TipoStampa", "Articolo")
            If stringatemp = "Marchio" Then
                optStampaMarchio.Checked = True
            ElseIf stringatemp = "Articolo" Then
                optStampaArticolo.Checked = True
            ElseIf stringatemp = "TagliaColore" Then
                optStampaTagliaColore.Checked = True
            End If


            ' If parsing fails, TryParse leaves dataTemp at DateTime.MinValue, whose year is 1, so
            ' a blank or unreadable saved date falls back to today (for example, "" becomes
            ' Now.Date).
            DateTime.TryParse(cXML.GetNodeDefault("stampaStoricoMovimenti", "dtDaData", Now.ToShortDateString), dataTemp)
            If dataTemp.Year = 1 Then dataTemp = Now.Date
            dtaDaData.Value = dataTemp

            ' dataTemp is reused here, and TryParse overwrites it on every call, so the end date
            ' gets its own year-1 check.
            DateTime.TryParse(cXML.GetNodeDefault("stampaStoricoMovimenti", "dtAData", Now.ToShortDateString), dataTemp)
            If dataTemp.Year = 1 Then dataTemp = Now.Date
            dtaAData.Value = dataTemp

            ' The sub-options are restored directly. The group checkboxes chkCarichiScarichi and
            ' chkScontrini are not saved, so their enable and lock state depends only on their
            ' designer values.
            chkPackingList.Checked = cXML.GetNodeDefault("stampaStoricoMovimenti", "PackingList", False)
            chkCarico.Checked = cXML.GetNodeDefault("stampaStoricoMovimenti", "Carico", False)
            chkScarico.Checked = cXML.GetNodeDefault("stampaStoricoMovimenti", "Scarico", False)
            chkVendita.Checked = cXML.GetNodeDefault("stampaStoricoMovimenti", "Vendita", False)
            chkOmaggio.Checked = cXML.GetNodeDefault("stampaStoricoMovimenti", "Omaggio", False)
            chkReso.Checked = cXML.GetNodeDefault("stampaStoricoMovimenti", "Reso", False)
            chkRettifiche.Checked = cXML.GetNodeDefault("stampaStoricoMovimenti", "Rettifica", False)
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmstampaScontrini", "Errore nel caricamento delle impostazioni da Stampe.xml ", ex)
        Finally
            cXML = Nothing
        End Try
    End Sub
End Class
