' Shows a dialog where the user picks the options for an orders report and hands them back through
' read-only properties once it closes with OK. These options are the shops, report kind, year and
' season, date range, layout, split by supplier and extra filters. On load,
' CaricaImpostazioniDaXml fills the private fields from Stampe.xml, and the load handler copies
' them into the controls. On OK, AvviaStampa reads the controls back into the same fields, writes
' them to Stampe.xml and closes. Callers should read the properties only after DialogResult is OK,
' because before that they hold the loaded or initial values.
Imports DorvoRio.fendalia.common

Public Class frmStampaOrdini


#Region "Properties"
    ''' <summary>
    ''' Stays Nothing until AvviaStampa runs, so IDNegozio returns Nothing when the dialog is
    ''' cancelled.
    ''' </summary>
    Private mIDNegozi As List(Of String) = Nothing
    Public ReadOnly Property NomeStampa() As String
        Get
            Return strNomeStampa
        End Get
    End Property

    Public ReadOnly Property IDNegozio() As List(Of String)
        Get
            Return mIDNegozi
        End Get
    End Property
    ''' <summary>
    ''' Holds a short date string, or "" when its date picker was unchecked at OK. Before OK it is
    ''' Nothing.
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
    ''' <summary>
    ''' Packs the document number text, the horizontal-layout flag and the supplier-split flag with
    ''' ";" between them, for example "123;True;False".
    ''' </summary>
    Public ReadOnly Property FiltriAggiuntivi() As String
        Get
            Return strAltriFiltri
        End Get
    End Property
    ''' <summary>
    ''' Holds the Name of the chosen report radio button. A loaded value that matches neither the
    ''' size/colour nor the order button selects the article button on load.
    ''' </summary>
    Private TipoStampa As String
    Private mAnno As String = ""
    Private mStagione As String = ""
    Private bUsaFiltriGenerali As Boolean = False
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

    Public ReadOnly Property UsaFiltri() As Boolean
        Get
            Return bUsaFiltriGenerali
        End Get
    End Property
    ''' <summary>
    ''' True when optMarkUP is checked at OK. It starts True, is not written to Stampe.xml, and the
    ''' constructor checks optMarkUP on every open.
    ''' </summary>
    Public ReadOnly Property TipoPercentuale() As Boolean
        Get
            Return bTipoPercentuale
        End Get
    End Property
    Public ReadOnly Property LayoutOriz() As Boolean
        Get
            Return bLayoutOriz
        End Get
    End Property
    Public ReadOnly Property StampaDivisaPerFornitore() As Boolean
        Get
            Return bStampaDivisaPerFornitore
        End Get
    End Property
    Private strNomeStampa As String
    Private strAltriFiltri As String
    Private dtaA As String = Nothing
    Private dtaDA As String = Nothing
    Private bAData As Boolean
    Private bDaData As Boolean
    Private mAData As DateTime
    Private mDaData As DateTime
    Private bTipoPercentuale As Boolean = True
    Private bLayoutOriz As Boolean
    Private bStampaDivisaPerFornitore As Boolean
#End Region


    ''' <summary>
    ''' In "SERVER" mode the grid lists every shop. Otherwise it gets a one-item list holding only
    ''' the configured shop. Previous selections are ticked only when the grid has rows.
    ''' </summary>
    Private Sub CaricaNegozi()
        Dim objManager As Manager.NegoziManager = New Manager.NegoziManager
        Dim lstNegozi As List(Of Manager.NegoziManager.Negozio)
        If Manager.CFGManager.Modalita.ToUpper() = "SERVER" Then
            lstNegozi = objManager.ListaNegozi()
        Else
            lstNegozi = New List(Of Manager.NegoziManager.Negozio)
            lstNegozi.Add(objManager.leggiNegozio(Manager.CFGManager.IDNegozio))
        End If
        grdNegozi.DataSource = lstNegozi
        If grdNegozi.GetRows.Length > 0 Then objManager.ImpostaSelezionatiSuGriglia(grdNegozi, grdNegozi.CurrentTable.Columns("Negozio").Index)
        lstNegozi = Nothing
        objManager = Nothing
    End Sub

    Private Sub frmStampaOrdini_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Any error while loading is logged. The form still opens, with whatever state was
        ' reached.
        Try
            ' imposta il cursore di attesa
            Cursor.Current = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            Me.Owner = frmDorvoRio
            frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
            Me.CenterToParent()
            viewReports.CaricaNegozi(grdNegozi)
            ' Must run before the control setup below, which reads mAnno, mStagione, the dates and
            ' the flags that it fills.
            CaricaImpostazioniDaXml()
            ' The combo is bound to a table named "table", and AnnoStagione serves as both text
            ' and value, so a stored year plus season pair can select it directly.
            cmbStagione.DataMember = "table"
            cmbStagione.DataSource = viewReports.caricaAnnoStagioneDaOrdinato()
            cmbStagione.DisplayMember = "AnnoStagione"
            cmbStagione.ValueMember = "AnnoStagione"
            ' If the saved year and season pair cannot be selected, the exception is dropped and
            ' loading continues with the combo's own selection.
            Try
                cmbStagione.SelectedValue = mAnno & mStagione
            Catch ex As Exception

            End Try
            Dim tsDifferenza As TimeSpan
            Dim dtgiornoPrimaMese As New Date
            ' Year 1 means the saved start date could not be parsed, for example when "" was
            ' stored. The start date then falls back to day 1 of the previous month. In month 3
            ' that is day 1 of month 2, and in month 1 it is day 1 of month 12 of the previous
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

            ' Same fallback for the end date, which becomes today with no time part.
            If mAData.Year = 1 Then mAData = Now.Date
            dtaAData.Value = mAData
            dtaAData.Checked = bAData

            ' When size/colour printing is disabled, the article button moves into the hidden
            ' button's place and a saved size/colour choice is changed to article.
            If Manager.CFGManager.DisabilitaTagliaColore Then
                optStampaTagliaColore.Visible = False
                optStampaArticolo.Left = optStampaTagliaColore.Left
                If TipoStampa = optStampaTagliaColore.Name Then TipoStampa = optStampaArticolo.Name
            End If

            Select Case TipoStampa
                Case optStampaTagliaColore.Name
                    optStampaTagliaColore.Checked = True
                Case optStampaOrdine.Name
                    optStampaOrdine.Checked = True
                Case Else
                    optStampaArticolo.Checked = True
            End Select

            optLayoutVert.Checked = Not bLayoutOriz
            optLayoutOriz.Checked = bLayoutOriz

            chkIncludiFiltri.Checked = bUsaFiltriGenerali
            chkDividiPerFornitore.Checked = bStampaDivisaPerFornitore

        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmstampaOrdini", "Errore nel caricamento della finestra di stampa", ex)
        Finally
            Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        AvviaStampa()
    End Sub

    Private Function RitornaListaNegozi() As List(Of String)
        Dim lista As New List(Of String)
        ' Takes the shop ID from the second cell of each checked row.
        For Each r As Janus.Windows.GridEX.GridEXRow In grdNegozi.GetCheckedRows
            lista.Add(r.Cells(1).Value.ToString)
        Next
        Return lista
    End Function

    Private Sub btnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.Close()
    End Sub


    Private Sub AvviaStampa()
        Cursor.Current = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor
        ' Lets the wait cursor paint before the slower work starts.
        Application.DoEvents()
        Try
            mIDNegozi = RitornaListaNegozi()
            Dim manNegozi As New Manager.NegoziManager
            ' The selection is passed to the manager before the emptiness check, so an empty
            ' selection is recorded too.
            manNegozi.setSelezionati(mIDNegozi)
            manNegozi = Nothing
            ' With no shop checked, a message is shown and the dialog stays open with its fields
            ' unchanged.
            If mIDNegozi.Count > 0 Then
                Try
                    ' If no option is checked, TipoStampa and strNomeStampa keep their earlier
                    ' values.
                    If optStampaOrdine.Checked Then
                        TipoStampa = optStampaOrdine.Name
                        strNomeStampa = "OrdiniNumero"
                    ElseIf optStampaArticolo.Checked Then
                        TipoStampa = optStampaArticolo.Name
                        strNomeStampa = "OrdiniArticolo"
                    ElseIf optStampaTagliaColore.Checked Then
                        TipoStampa = optStampaTagliaColore.Name
                        strNomeStampa = "OrdiniTaglia"
                    End If
                    Me.Visible = False
                    Application.DoEvents()
                    ' The combo value has to be longer than 2 characters. Its first two characters
                    ' are the year and the third is the season, so "12X" gives Anno "12" and
                    ' Stagione "X". Otherwise both become "".
                    If cmbStagione.SelectedItem IsNot Nothing AndAlso _
                        cmbStagione.SelectedItem.Value.ToString.Length > 2 Then
                        mAnno = cmbStagione.SelectedItem.Value.ToString.Substring(0, 2)
                        mStagione = cmbStagione.SelectedItem.Value.ToString.Substring(2, 1)
                    Else
                        mAnno = ""
                        mStagione = ""
                    End If
                    bUsaFiltriGenerali = chkIncludiFiltri.Checked
                    ' Uses the current culture's short date format, which is the format
                    ' Date.TryParse reads back on the next load. An unchecked picker stores "",
                    ' and that later triggers the Year 1 fallback.
                    If dtaDaData.Checked Then
                        dtaDA = dtaDaData.Value.ToShortDateString
                    Else
                        dtaDA = ""
                    End If
                    bDaData = dtaDaData.Checked
                    If dtaAData.Checked Then
                        dtaA = dtaAData.Value.ToShortDateString
                    Else
                        dtaA = ""
                    End If
                    bAData = dtaAData.Checked
                    bTipoPercentuale = optMarkUP.Checked
                    bLayoutOriz = optLayoutOriz.Checked
                    bStampaDivisaPerFornitore = chkDividiPerFornitore.Checked

                    strAltriFiltri = txtNumeroDocumento.Text & ";" & bLayoutOriz & ";" & chkDividiPerFornitore.Checked
                    ' Runs before DialogResult is set. A save error is logged inside the method
                    ' and does not stop the dialog from closing with OK.
                    SalvaImpostazioniInXml()
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                Catch ex As Exception
                    fendalia.common.MyLog.SystemError("frmstampaOrdini", "Errore in avvio richiesta stampa", ex)
                    frmMsgBox.MostraMessaggio("Errore nella richiesta della stampa", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                End Try
            Else
                frmMsgBox.MostraMessaggio("Selezionare prima almeno un negozio", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            End If
        Finally
            Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default

        End Try
    End Sub

    Private Sub btnFiltri_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFiltri.Click
        Application.DoEvents()
        Dim f As New DorvoRio.frmFiltroGenerale
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        f.ShowDialog(Me)
        f.Dispose()
    End Sub

    Private Sub grdNegozi_RowCheckStateChanged(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowCheckStateChangeEventArgs) Handles grdNegozi.RowCheckStateChanged
        ' Repaints the grid after a row's check state changes.
        grdNegozi.Refresh()
    End Sub


    ''' <summary>
    ''' Runs after the form is visible and the grid is filled. It sorts checked shops ("Scelto")
    ''' first, then by city, and moves to the top row.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Cursor.Current = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor
        Try
            grdNegozi.RootTable.SortKeys.Clear()
            grdNegozi.RootTable.SortKeys.Add("Scelto", Janus.Windows.GridEX.SortOrder.Descending)
            grdNegozi.RootTable.SortKeys.Add("Citta")
            grdNegozi.Refresh()
            grdNegozi.MoveFirst()
        Finally
            Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Reads each key of the "stampaOrdini" section, passing a fallback as the third argument. The
    ''' year fallback is characters 4–5 of the current season code, and the season fallback is its
    ''' first character.
    ''' </summary>
    Private Sub CaricaImpostazioniDaXml()

        Dim x As New XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Try
            mAnno = x.GetNodeDefault("stampaOrdini", "Anno", Manager.CFGManager.StagioneCorrente.Substring(4, 2))
            mStagione = x.GetNodeDefault("stampaOrdini", "Stagione", Manager.CFGManager.StagioneCorrente.Substring(0, 1))
            TipoStampa = x.GetNodeDefault("stampaOrdini", "TipoStampa", "Articolo")
            ' The stored "True"/"False" text is converted to Boolean. A conversion error lands in
            ' the Catch, and any fields not yet read keep their current values.
            bUsaFiltriGenerali = x.GetNodeDefault("stampaOrdini", "chkUsaFiltri", "False")
            ' TryParse sets mDaData to its minimum value (year 1) when the text does not parse.
            ' The load handler checks for that.
            Date.TryParse(x.GetNodeDefault("stampaOrdini", "dtDaData", Now.ToShortDateString()), mDaData)
            Date.TryParse(x.GetNodeDefault("stampaOrdini", "dtAData", Now.ToShortDateString()), mAData)
            bDaData = x.GetNodeDefault("stampaOrdini", "chkDaData", "False")
            bAData = x.GetNodeDefault("stampaOrdini", "chkAData", "False")
            bLayoutOriz = x.GetNodeDefault("stampaOrdini", "LayoutOrizzontale", "False")
            bStampaDivisaPerFornitore = x.GetNodeDefault("stampaOrdini", "DivisaPerFornitore", "False")
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmstampaOrdini", "Errore nel caricamento delle impostazioni da Stampe.xml ", ex)
        Finally
            x = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Writes the fields that AvviaStampa just filled. The dates are the same strings exposed by
    ''' dataDa and dataA, so an unchecked picker is stored as "". TipoPercentuale is not stored.
    ''' </summary>
    Private Sub SalvaImpostazioniInXml()
        Dim x As New XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Try
            x.SetNodeValue("stampaOrdini", "Anno", mAnno)
            x.SetNodeValue("stampaOrdini", "Stagione", mStagione)
            x.SetNodeValue("stampaOrdini", "chkUsaFiltri", bUsaFiltriGenerali.ToString())
            x.SetNodeValue("stampaOrdini", "TipoStampa", TipoStampa)
            x.SetNodeValue("stampaOrdini", "dtDaData", dataDa.ToString())
            x.SetNodeValue("stampaOrdini", "dtAData", dataA.ToString())
            x.SetNodeValue("stampaOrdini", "chkDaData", bDaData.ToString())
            x.SetNodeValue("stampaOrdini", "chkAData", bAData.ToString())
            x.SetNodeValue("stampaOrdini", "LayoutOrizzontale", bLayoutOriz.ToString())
            x.SetNodeValue("stampaOrdini", "DivisaPerFornitore", bStampaDivisaPerFornitore.ToString())

        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmstampaOrdini", "Errore nel salvataggio delle impostazioni su Stampe.xml ", ex)
        Finally
            x = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' optMarkUP is checked after InitializeComponent, so each new dialog starts with the mark-up
    ''' option regardless of the last choice.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        optMarkUP.Checked = True
    End Sub
End Class
