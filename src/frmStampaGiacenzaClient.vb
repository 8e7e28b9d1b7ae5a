' Dialog that gathers the options for a stock report, keeps them between runs in
' ConfigurationFiles\Stampe.xml under the stampaGiacenza node, and hands them back to its caller
' through read-only properties. On load, saved values are read into private fields and then copied
' onto the controls, with CFGManager flags hiding report types that are disabled. On OK,
' AvviaStampa reads the controls back into the same fields, records the checked shops, saves the
' fields to the XML file and closes with DialogResult OK. The properties reflect the user's
' choices only after that OK close; before it IDNegozio is Nothing.
Imports DorvoRio.Manager
Imports DorvoRio.fendalia.common

Public Class frmStampaGiacenzaClient

    ''' <summary>
    ''' Shop identifiers taken from the checked grid rows; stays Nothing until AvviaStampa runs.
    ''' </summary>
    Private mIDNegozi As List(Of String) = Nothing
    ''' <summary>
    ''' Report kind, one of Reparto, Fascia or Articolo; loaded from and saved to the XML file and
    ''' matched by the Select Case in Load.
    ''' </summary>
    Private TipoStampa As String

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
    ''' Semicolon-joined string built in AvviaStampa: order value, DESC flag, zero-stock flag and
    ''' the minimum stock text.
    ''' </summary>
    Public ReadOnly Property FiltriAggiuntivi() As String
        Get
            Return strAltriFiltri
        End Get
    End Property

    Public ReadOnly Property UsaFiltri() As Boolean
        Get
            Return bUsaFiltriGenerali
        End Get
    End Property

    Public ReadOnly Property mostraArticoliAzero() As Boolean
        Get
            Return bArticoliAZero
        End Get
    End Property

    Public ReadOnly Property conTagliaColore() As Boolean
        Get
            Return bTagliaColore
        End Get
    End Property

#Region " Form Events "
    ' Carica negozi
    Private Sub CaricaNegozi()
        Dim negMng As New Manager.NegoziManager()

        Dim Negozi As List(Of NegoziManager.Negozio)
        ' Both mode and shop ID must equal SERVER, compared without case, to list every shop; any
        ' other pairing is treated as a client that sees only its configured shop.
        If CFGManager.Modalita.ToUpper() = "SERVER" AndAlso CFGManager.IDNegozio.ToUpper() = "SERVER" Then
            Negozi = negMng.ListaNegozi(False, False)
        Else ' client
            Negozi = New List(Of NegoziManager.Negozio)
            Negozi.Add(negMng.leggiNegozio(CFGManager.IDNegozio))
        End If

        grdNegozi.DataSource = Negozi
        ' Stored selections are marked in the Negozio column only when the grid has rows, so an
        ' empty list skips the column lookup.
        If grdNegozi.GetRows().Length > 0 Then negMng.ImpostaSelezionatiSuGriglia(grdNegozi, grdNegozi.CurrentTable.Columns("Negozio").Index)

        Negozi = Nothing
        negMng = Nothing
    End Sub

    ''' <summary>
    ''' Order matters: the combo is filled and the XML settings loaded before the fields are copied
    ''' onto the controls, and the CFGManager flags are applied before the type option is checked.
    ''' </summary>
    Private Sub frmStampaGiacenzaClient_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor

            Me.Owner = frmDorvoRio
            frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
            Me.CenterToParent()

            viewReports.CaricaNegozi(grdNegozi)

            'Carica il tipo di ordinamento da applicare.
            Call CaricaOrdinamento()

            Call CaricaImpostazioniDaXml()


            ' A stored order matching none of the four values from CaricaOrdinamento, such as the
            ' default Carico, leaves no item selected, so the first entry, Descrizione, is used.
            cmbOrdinaPer.SelectedValue = mOrdine
            If cmbOrdinaPer.SelectedItem Is Nothing Then
                cmbOrdinaPer.SelectedIndex = 0
            End If

            optDescrescente.Checked = bOrdDescrescente
            optCrescente.Checked = Not (bOrdDescrescente)

            chkIncludiFiltri.Checked = bUsaFiltriGenerali
            chkArticoliAZero.Checked = bArticoliAZero

            ' With both features disabled the type group is hidden and the grid set to height 277;
            ' TipoStampa then holds the control name, which the Select Case below sends to Case
            ' Else, checking Articolo.
            If CFGManager.DisabilitaTagliaColore And CFGManager.DisabilitaReparto Then
                bTagliaColore = False
                chkTagliaColore.Visible = False
                gbTipo.Visible = False
                grdNegozi.Height = 277
                TipoStampa = optStampaArticolo.Name
            ElseIf CFGManager.DisabilitaTagliaColore Then
                bTagliaColore = False
                chkTagliaColore.Visible = False
                optStampaFascia.Visible = False
                If TipoStampa = "Fascia" Then TipoStampa = "Articolo"
            ElseIf CFGManager.DisabilitaReparto Then
                optStampaReparto.Visible = False
                If TipoStampa = "Reparto" Then TipoStampa = "Articolo"
            End If

            chkTagliaColore.Checked = bTagliaColore
            Select Case TipoStampa
                Case "Reparto"
                    optStampaReparto.Checked = True
                Case "Fascia"
                    optStampaFascia.Checked = True
                Case Else
                    optStampaArticolo.Checked = True
            End Select

            ' The threshold is shown from configuration rather than Stampe.xml, and AvviaStampa
            ' writes it back there.
            txtScortaMinima.Text = CFGManager.SogliaReportRiordino

        Catch ex As Exception
            MyLog.SystemError("frmStampaGiacenzeClient", "Errore nell'apertura della finestra di richiesta stampa.", ex)
        Finally
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Each item pairs the shown text with the value stored in mOrdine and sent first in
    ''' FiltriAggiuntivi.
    ''' </summary>
    Private Sub CaricaOrdinamento()
        cmbOrdinaPer.Items.Clear()
        cmbOrdinaPer.Items.Add("Descrizione Articolo", "Descrizione") ' Reparto e descrizione
        cmbOrdinaPer.Items.Add("Disponibilità", "Disponibilita")
        cmbOrdinaPer.Items.Add("Venduto", "Venduto")
        cmbOrdinaPer.Items.Add("Percentuale", "Percentuale")
    End Sub


    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        AvviaStampa()
    End Sub

    ''' <summary>
    ''' Takes the second cell of each checked row as the shop identifier; returns an empty list when
    ''' nothing is checked.
    ''' </summary>
    Private Function RitornaListaNegozi() As List(Of String)
        Dim Ris As New List(Of String)
        Dim r As Janus.Windows.GridEX.GridEXRow
        For Each r In grdNegozi.GetCheckedRows
            Ris.Add(r.Cells(1).Value.ToString)
        Next
        Return Ris

    End Function

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Close()
    End Sub

    ''' <summary>
    ''' Collects the choices and closes with OK, or keeps the form open with a message when no shop
    ''' is checked.
    ''' </summary>
    Private Sub AvviaStampa()
        Try
            System.Windows.Forms.Application.DoEvents()
            mIDNegozi = Me.RitornaListaNegozi()

            'carica il manager con i dati di selezione
            Dim NegMng As New NegoziManager
            ' The selection is handed to the manager before the count check, so an empty selection
            ' is recorded too.
            NegMng.setSelezionati(mIDNegozi)
            NegMng = Nothing

            If mIDNegozi.Count > 0 Then

                If optStampaReparto.Checked Then
                    TipoStampa = "Reparto"
                    strNomeStampa = "GiacenzaClientReparto"
                Else
                    If optStampaFascia.Checked Then
                        TipoStampa = "Fascia"
                        strNomeStampa = "GiacenzaClientFascia"
                    Else
                        If optStampaArticolo.Checked Then
                            TipoStampa = "Articolo"
                            strNomeStampa = "GiacenzaClientArticolo"
                        End If
                    End If
                End If


                ' The form is hidden before the settings are copied and saved; the Catch makes it
                ' visible again if a step throws.
                Me.Visible = False
                Application.DoEvents()

                mOrdine = cmbOrdinaPer.SelectedValue.ToString
                bOrdDescrescente = optDescrescente.Checked
                bUsaFiltriGenerali = chkIncludiFiltri.Checked
                bArticoliAZero = chkArticoliAZero.Checked
                bTagliaColore = chkTagliaColore.Checked

                ' Example: order Venduto, descending, zero-stock shown, threshold 5 gives
                ' Venduto;DESC;True;5, while ascending gives Venduto;;True;5, so the field count
                ' stays the same.
                Me.strAltriFiltri = cmbOrdinaPer.SelectedValue.ToString & CStr(IIf(optDescrescente.Checked, ";DESC", ";")) & ";" & bArticoliAZero.ToString & ";" & txtScortaMinima.Text

                ' When the text does not parse, TryParse yields 0 and the configuration threshold
                ' receives it, so abc becomes 0.
                Decimal.TryParse(txtScortaMinima.Text, CFGManager.SogliaReportRiordino)

                ' Saving comes after the copy into the fields, so the XML keeps the values just
                ' chosen.
                SalvaImpostazioniInXml()
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                frmMsgBox.MostraMessaggio("Selezionare prima almeno un negozio", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End If
        Catch ex As Exception
            Me.Visible = True
            frmMsgBox.MostraMessaggio("Errore nell'impostazione dei dati di richiesta stampa.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            MyLog.SystemError("frmStampaGiacenzeClient", "Errore nell'impostazione dei dati di richiesta stampa.", ex)
        Finally
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' Fields shared by the XML load and save pair, the controls and the public properties.
    ''' </summary>
    Dim strNomeStampa As String
    Dim strAltriFiltri As String

    Dim bTagliaColore As Boolean
    Dim bOrdDescrescente As Boolean
    Dim mOrdine As String
    Dim bAData As Boolean, mAData As DateTime
    Dim bArticoliAZero As Boolean
    Dim bUsaFiltriGenerali As Boolean

    ''' <summary>
    ''' Opens the general filter dialog modally and disposes it afterwards; whether those filters
    ''' apply is decided by the separate UsaFiltri checkbox.
    ''' </summary>
    Private Sub btnFiltri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFiltri.Click
        Application.DoEvents()
        Dim fm As New frmFiltroGenerale
        fm.ShowDialog(Me)
        fm.Dispose()
    End Sub

    ''' <summary>
    ''' Repaints the grid so a changed check state shows at once.
    ''' </summary>
    Private Sub grdNegozi_RowCheckStateChanged(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowCheckStateChangeEventArgs) Handles grdNegozi.RowCheckStateChanged
        grdNegozi.Refresh()
    End Sub

    ''' <summary>
    ''' Runs after Load has filled the grid: checked shops come first through Scelto descending,
    ''' then shops sort by Citta, and the current row moves to the top. With no Catch, an error here
    ''' propagates after the cursor is reset.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try

            'Forzo l'ordinamento su selezionato discendente per mettere i negozi selezionati in cima alla lista
            grdNegozi.RootTable.SortKeys.Clear()
            grdNegozi.RootTable.SortKeys.Add("Scelto", Janus.Windows.GridEX.SortOrder.Descending)
            grdNegozi.RootTable.SortKeys.Add("Citta", Janus.Windows.GridEX.SortOrder.Ascending)
            grdNegozi.Refresh()
            grdNegozi.MoveFirst()
        Finally
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#Region "Metodi di lettura/scrittua impostazioni da File Xml"

    ''' <summary>
    ''' Each value falls back to its default when missing; if a read or conversion throws, the
    ''' remaining assignments are skipped and those fields keep their earlier values.
    ''' </summary>
    Private Sub CaricaImpostazioniDaXml()
        Dim xmlFile As XMLFileConfig = New XMLFileConfig(Application.StartupPath + "\ConfigurationFiles\Stampe.xml")
        Try

            ' An unparsable date sets mAData to DateTime.MinValue.
            Date.TryParse(xmlFile.GetNodeDefault("stampaGiacenza", "dtAData", Now.ToShortDateString), mAData)
            mOrdine = xmlFile.GetNodeDefault("stampaGiacenza", "Ordine", "Carico")
            bOrdDescrescente = xmlFile.GetNodeDefault("stampaGiacenza", "OrdDecrescente", "True")
            TipoStampa = xmlFile.GetNodeDefault("stampaGiacenza", "TipoStampa", "Articolo")
            bUsaFiltriGenerali = xmlFile.GetNodeDefault("stampaGiacenza", "chkUsaFiltri", "False")
            bArticoliAZero = xmlFile.GetNodeDefault("stampaGiacenza", "chkArticoliAZero", "False")
            bTagliaColore = xmlFile.GetNodeDefault("stampaGiacenza", "chkTagliaColore", "False")
        Catch ex As Exception
            MyLog.SystemError("frmstampaGiacenzaClient", "Errore nel caricamento delle impostazioni da Stampe.xml ", ex)
        Finally
            xmlFile = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' A failure while writing is only logged, so AvviaStampa still closes the dialog with OK.
    ''' </summary>
    Private Sub SalvaImpostazioniInXml()
        Dim xmlFile As XMLFileConfig = New XMLFileConfig(Application.StartupPath + "\ConfigurationFiles\Stampe.xml")
        Try

            xmlFile.SetNodeValue("stampaGiacenza", "dtAData", mAData.ToString())
            xmlFile.SetNodeValue("stampaGiacenza", "chkAData", bAData.ToString())
            xmlFile.SetNodeValue("stampaGiacenza", "Ordine", mOrdine)
            xmlFile.SetNodeValue("stampaGiacenza", "OrdDecrescente", bOrdDescrescente.ToString())
            xmlFile.SetNodeValue("stampaGiacenza", "chkUsaFiltri", bUsaFiltriGenerali.ToString())
            xmlFile.SetNodeValue("stampaGiacenza", "TipoStampa", TipoStampa)
            xmlFile.SetNodeValue("stampaGiacenza", "chkArticoliAZero", bArticoliAZero.ToString())
            xmlFile.SetNodeValue("stampaGiacenza", "chkTagliaColore", bTagliaColore.ToString())
        Catch ex As Exception
            MyLog.SystemError("frmstampaGiacenzaClient", "Errore nel salvataggio delle impostazioni su Stampe.xml ", ex)
        Finally
            xmlFile = Nothing
        End Try
    End Sub

#End Region

#End Region

End Class
