''' <summary>
''' Collects the options for an inventory print, checks them and exposes them through read-only
''' properties that the caller reads after the dialog closes with OK. On Load, saved settings are
''' read from Stampe.xml into the private fields, the shop grid and season combo are filled, and the
''' fields are copied into the controls. Shown then sorts the grid and sets the print-mode options,
''' whose handlers fill or clear the date range. In season mode, CaricaImpostazioniStagione works
''' out that range from the checked shops' seasons. AvviaStampa checks the input, copies the control
''' state back into the fields, writes them to Stampe.xml and closes with OK, while Annulla closes
''' with Abort.
''' </summary>
Public Class frmStampaInventario

    ''' <summary>
    ''' Filled only by AvviaStampa from the checked grid rows, so IDNegozio stays Nothing when the
    ''' dialog is cancelled before a print is confirmed.
    ''' </summary>
    Private mIDNegozi As List(Of String) = Nothing
    ''' <summary>
    ''' Holds "InventarioFascia", "InventarioTaglia" or "InventarioArticolo" after AvviaStampa; the
    ''' XML default "Articolo" matches no Case in Load and so selects the article option.
    ''' </summary>
    Private mTipoStampa As String
    ''' <summary>
    ''' The first two characters of the chosen season value; for a value "12P", mAnno is "12" and
    ''' mStagione is "P", and Shown joins them back to reselect the combo.
    ''' </summary>
    Private mAnno As String
    Private mStagione As String
    Private mDaData As Date
    Private mAData As Date
    ''' <summary>
    ''' Load takes this from CFGManager.SogliaReportRiordino, and AvviaStampa takes it from
    ''' txtScortaMinima.
    ''' </summary>
    Private iScortaMinima As Integer
    ''' <summary>
    ''' Ten values joined by ";" in a fixed order, e.g.
    ''' "True;False;True;False;False;Nessuno;CMP;5;False;False"; anything that splits this string
    ''' depends on that order.
    ''' </summary>
    Private strFiltroAgg As String
    ''' <summary>
    ''' One of "Negozio", "Societa" or "Nessuno", mapped one-to-one onto the three summary option
    ''' buttons.
    ''' </summary>
    Private mTipoRiepilogo As String = "Nessuno"
    Private bArticoliAZero As Boolean
    Private bNascondiDati As Boolean
    Private bMostraCosto As Boolean
    Private bMostraPrezzo As Boolean
    Private bMostraStagione As Boolean
    Private bMostraValoreAllaVendita As Boolean
    Private bUsaFiltriGenerali As Boolean
    Private bStampaStagionale As Boolean = False
    ''' <summary>
    ''' One of "CM", "CA" or "CMP", matching OptCostoMovimento, optCostoAnagrafica and
    ''' optCostoMedio; any other value selects optCostoMedio on Load.
    ''' </summary>
    Private mTipoCosto As String = "CMP"
    ''' <summary>
    ''' Built on Load by splitting mRaggruppaPer on "-" and dropping "Fascia", then used to check
    ''' the group combo.
    ''' </summary>
    Private mGruppiSelezionati As New List(Of String)
    ''' <summary>
    ''' Group names joined by "-", read and written through viewReports alongside the ordering and
    ''' cost type.
    ''' </summary>
    Private mRaggruppaPer As String = Nothing
    Private mOrdinamento As String
    Private bLayoutOriz As Boolean = False
    ''' <summary>
    ''' CaricaImpostazioniStagione resets this to today on each call before lowering it to the
    ''' earliest matching season start, so this first value is never read by that method.
    ''' </summary>
    Private inizioStagioneMin As Date = DateSerial(2000, 1, 1)

    ''' <summary>
    ''' Returns Nothing unless the dialog was confirmed, because mIDNegozi is set only in
    ''' AvviaStampa.
    ''' </summary>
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

    ''' <summary>
    ''' Both date properties return current-culture short date strings rather than Date values.
    ''' </summary>
    Public ReadOnly Property DaData() As String
        Get
            Return mDaData.ToShortDateString
        End Get
    End Property

    Public ReadOnly Property AData() As String
        Get
            Return mAData.ToShortDateString
        End Get
    End Property

    ''' <summary>
    ''' Returns the ";"-joined option string built in AvviaStampa.
    ''' </summary>
    Public ReadOnly Property FiltroAggiuntivo() As String
        Get
            Return strFiltroAgg
        End Get
    End Property

    Public ReadOnly Property usaFiltriGenerali() As Boolean
        Get
            Return bUsaFiltriGenerali
        End Get
    End Property

    Public ReadOnly Property mostraStagione() As Boolean
        Get
            Return bMostraStagione
        End Get
    End Property

    Public ReadOnly Property mostraCosto() As Boolean
        Get
            Return bMostraCosto
        End Get
    End Property

    Public ReadOnly Property mostraPrezzo() As Boolean
        Get
            Return bMostraPrezzo
        End Get
    End Property

    Public ReadOnly Property nascondiValori() As Boolean
        Get
            Return bNascondiDati
        End Get
    End Property

    Public ReadOnly Property mostraArticoliAzero() As Boolean
        Get
            Return bArticoliAZero
        End Get
    End Property

    Public ReadOnly Property TipoRiepilogo() As String
        Get
            Return mTipoRiepilogo
        End Get
    End Property

    Public ReadOnly Property TipoStampa() As String
        Get
            Return mTipoStampa
        End Get
    End Property

    Public ReadOnly Property StampaStagionale() As Boolean
        Get
            Return bStampaStagionale
        End Get
    End Property

    Public ReadOnly Property TipoCosto() As String
        Get
            Return mTipoCosto
        End Get
    End Property

    Public ReadOnly Property RaggruppaPer() As String
        Get
            Return mRaggruppaPer
        End Get
    End Property

    Public ReadOnly Property Ordinamento() As String
        Get
            Return mOrdinamento
        End Get
    End Property

    Public ReadOnly Property ScortaMinima() As Integer
        Get
            Return iScortaMinima
        End Get
    End Property


    ''' <summary>
    ''' When the configured mode and shop ID are both "SERVER", this lists every shop; otherwise it
    ''' lists only the configured shop. It then marks the preselected rows, using the index of the
    ''' "Negozio" column.
    ''' </summary>
    Private Sub CaricaNegozi()
        Dim objNegozi As New Manager.NegoziManager
        Dim lista As List(Of Manager.NegoziManager.Negozio)
        If Manager.CFGManager.Modalita.ToUpper = "SERVER" AndAlso Manager.CFGManager.IDNegozio.ToUpper = "SERVER" Then
            lista = objNegozi.ListaNegozi(False, False)
        Else
            lista = New List(Of Manager.NegoziManager.Negozio)
            lista.Add(objNegozi.leggiNegozio(Manager.CFGManager.IDNegozio))
        End If
        grdNegozi.DataSource = lista

        ' Marks preselected rows only when the grid has rows.
        If grdNegozi.GetRows.Length > 0 Then
            objNegozi.ImpostaSelezionatiSuGriglia(grdNegozi, grdNegozi.CurrentTable.Columns("Negozio").Index)
        End If
        lista = Nothing
        objNegozi = Nothing
    End Sub

    ''' <summary>
    ''' Runs in three stages. First it checks that a shop is checked and that the dates suit the
    ''' chosen mode, and asks for confirmation. Next it copies every control into its field. Last it
    ''' saves the settings and closes with OK. Any early Exit Sub leaves the dialog open with its
    ''' fields unchanged.
    ''' </summary>
    Private Sub AvviaStampa()
        If Me.grdNegozi.GetCheckedRows.Count = 0 Then

            frmMsgBox.MostraMessaggio("Nessun negozio selezionato!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            Exit Sub

        Else
            ''''gestione selezione filtro data
            If optStampaStagione.Checked Then
                'se non è selezionata una stagione
                If Me.cmbStagione.SelectedIndex < 0 Then
                    ' Season mode needs both a season and a non-null range;
                    ' CaricaImpostazioniStagione nulls the dates when the shops disagree, so that
                    ' state ends here.
                    frmMsgBox.MostraMessaggio("Attenzione: selezionare una Stagione.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    Exit Sub
                End If
                ''se l'intervallo è formalmente non valido'   se le due date sono Null
                If Me.dtaDaData.IsNullDate Or Me.dtaAData.IsNullDate Then
                    frmMsgBox.MostraMessaggio("Attenzione: intervallo non corretto.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    Exit Sub
                Else
                    'se la data iniziale superiore a quella finale stampo un msg
                    If Me.dtaDaData.Value > Me.dtaAData.Value Then
                        ' Equal start and end dates pass this check; only a start after the end is
                        ' refused.
                        frmMsgBox.MostraMessaggio("Attenzione: la data di inizio deve essere minore della data di fine.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                        Exit Sub
                    Else
                        ' With the SiNo window, MostraMessaggio returns True on confirmation, so
                        ' any other answer stops here without changing fields.
                        If Not frmMsgBox.MostraMessaggio("Hai richiesto la Stampa PER LA STAGIONE '" & Me.cmbStagione.SelectedValue.ToString & "' nel periodo dal " & Me.dtaDaData.Value.ToShortDateString & " al " & Me.dtaAData.Value.ToShortDateString & "." & vbCrLf & _
                                      "Continuare ?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, Nothing, Nothing) = True Then
                            Exit Sub
                        End If
                    End If

                End If

            Else
                ' Date mode checks only the end date; the start date is disabled in this mode and
                ' is not validated.
                If Me.dtaAData.IsNullDate Then
                    frmMsgBox.MostraMessaggio("Attenzione: selezionare la data.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                    Exit Sub
                Else
                    If Not frmMsgBox.MostraMessaggio("Hai richiesto la Stampa ALLA DATA " & Me.dtaAData.Value.ToShortDateString & "." & vbCrLf & _
                           "Continuare ?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, Nothing, Nothing) = True Then
                        Exit Sub
                    End If
                End If
            End If
            Try
                ' The form is hidden while the request is built; the Catch shows it again so the
                ' user can retry.
                Me.Visible = False
                Application.DoEvents()
                Cursor.Current = Cursors.WaitCursor
                Me.Cursor = Cursors.WaitCursor

                ' A new list on each confirmation; the ID is read from cell index 1, while
                ' CaricaImpostazioniStagione reads the same rows by the "Negozio" column name.
                mIDNegozi = New List(Of String)
                For Each r As Janus.Windows.GridEX.GridEXRow In grdNegozi.GetCheckedRows
                    mIDNegozi.Add(r.Cells(1).Value.ToString)
                Next
                Dim objMag As New Manager.NegoziManager
                ' Hands the checked IDs to NegoziManager.setSelezionati.
                objMag.setSelezionati(mIDNegozi)
                objMag = Nothing

                ' The length test guards Substring(2, 1), which needs at least three characters;
                ' no selection or a shorter value gives empty year and season.
                If Not cmbStagione.SelectedItem Is Nothing AndAlso cmbStagione.SelectedItem.Value.ToString.Length > 2 Then
                    mAnno = cmbStagione.SelectedItem.Value.ToString.Substring(0, 2)
                    mStagione = cmbStagione.SelectedItem.Value.ToString.Substring(2, 1)
                Else
                    mAnno = ""
                    mStagione = ""
                End If
                bUsaFiltriGenerali = Me.chkIncludiFiltri.Checked
                bNascondiDati = Me.chkNascondiValori.Checked
                bArticoliAZero = Me.chkArticoliAZero.Checked
                bMostraCosto = Me.chkCosto.Checked
                bMostraPrezzo = Me.chkPrezzo.Checked
                bMostraStagione = Me.chkStagione.Checked
                bMostraValoreAllaVendita = Me.chkVisualizzaGiacenzaValorizzataAllaVendita.Checked

                If Me.optStampaFascia.Checked = True Then
                    mTipoStampa = "InventarioFascia"
                ElseIf Me.optStampaTagliaColore.Checked Then
                    mTipoStampa = "InventarioTaglia"
                Else
                    mTipoStampa = "InventarioArticolo"
                End If

                ' Both dates are stored whatever the mode; StampaStagionale tells the caller
                ' whether the start date applies.
                mDaData = Me.dtaDaData.Value
                mAData = Me.dtaAData.Value
                bStampaStagionale = Me.optStampaStagione.Checked
                If OptCostoMovimento.Checked Then
                    mTipoCosto = "CM"
                ElseIf optCostoAnagrafica.Checked Then
                    mTipoCosto = "CA"
                Else
                    mTipoCosto = "CMP"
                End If

                If Me.optRiepilogaNegozio.Checked Then
                    mTipoRiepilogo = "Negozio"
                ElseIf Me.optRiepilogaSocieta.Checked Then
                    mTipoRiepilogo = "Societa"
                Else
                    mTipoRiepilogo = "Nessuno"
                End If

                ' If no ordering item is selected, SelectedItem is Nothing, so the Catch block
                ' shows the error and the form reappears.
                mOrdinamento = Me.cmbOrdinamento.SelectedItem.Value.ToString
                ' The grouping, ordering and cost type are saved together through viewReports, and
                ' Load reads them back with caricaImpostazioniGenerali.
                mRaggruppaPer = viewReports.leggiComboRaggruppamenti(chkCmbGruppi, mRaggruppaPer)
                bLayoutOriz = optLayoutOriz.Checked
                viewReports.salvaImpostazioniGenerali(mOrdinamento, mRaggruppaPer, mTipoCosto)

                ' CInt rounds a fractional value to the nearest integer.
                iScortaMinima = CInt(Me.txtScortaMinima.Value)
                ' Writes the typed threshold back to the configuration, so the next Load shows it;
                ' text that fails to parse puts 0 there, because TryParse outputs zero on failure
                ' and the property is written back.
                Decimal.TryParse(Me.txtScortaMinima.Text, Manager.CFGManager.SogliaReportRiordino)
                strFiltroAgg = bMostraCosto & ";" & bMostraPrezzo & ";" & bMostraStagione & ";" & bNascondiDati & ";" & bArticoliAZero & ";" & mTipoRiepilogo & ";" & mTipoCosto & ";" & txtScortaMinima.Text & ";" & chkVisualizzaGiacenzaValorizzataAllaVendita.Checked & ";" & bLayoutOriz
                ' Saved before closing so the next opening of the dialog restores these choices.
                SalvaImpostazioniInXml()
                ' The caller should read the properties only after this OK result;
                ' btnAnnulla_Click returns Abort instead.
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()

            Catch ex As Exception
                Me.Visible = True
                frmMsgBox.MostraMessaggio("Errore nell'impostazione dei dati di richiesta stampa.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                fendalia.common.MyLog.SystemError("frmStampaInventario", "Errore nell'impostazione dei dati di richiesta stampa.", ex)
            Finally
                Cursor.Current = Cursors.Default
                Me.Cursor = Cursors.Default
            End Try

        End If

    End Sub

#Region " implementazioni eventi e filtri dati "

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        AvviaStampa()
    End Sub

    ''' <summary>
    ''' Enter runs the same path as the OK button and Escape the same path as Annulla.
    ''' </summary>
    Private Sub frmStampaStatisticaStagione_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                btnOK_Click(Me, New System.EventArgs)
            Case Windows.Forms.Keys.Escape
                btnAnnulla_Click(Me, New System.EventArgs)
        End Select
    End Sub

    ''' <summary>
    ''' Makes the first row whose second cell equals IDNegozio current; with no match, the current
    ''' row is left unchanged.
    ''' </summary>
    Public Sub settaCurrentRow(ByVal IDNegozio As String)
        For Each r As Janus.Windows.GridEX.GridEXRow In Me.grdNegozi.GetRows
            If r.Cells(1).Value.ToString = IDNegozio Then
                Me.grdNegozi.Row = r.Position
                Application.DoEvents()
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Order matters here. Defaults are set first, then the XML overwrites them, and only then are
    ''' the controls filled from the fields. Moving CaricaImpostazioniDaXml later would show
    ''' defaults instead of saved choices.
    ''' </summary>
    Private Sub frmStampaStatisticaStagione_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            Me.Owner = frmDorvoRio
            frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
            bUsaFiltriGenerali = False
            mDaData = Now.Date
            mAData = Now.Date

            CaricaImpostazioniDaXml()
            viewReports.CaricaNegozi(grdNegozi)

            Me.cmbStagione.DataMember = "table"
            ' The season list comes from viewReports.caricaAnnoStagioneDaMovimenti, and each
            ' item's value and display text are both "AnnoStagione".
            Me.cmbStagione.DataSource = viewReports.caricaAnnoStagioneDaMovimenti(Nothing)
            Me.cmbStagione.DisplayMember = "AnnoStagione"
            Me.cmbStagione.ValueMember = "AnnoStagione"

            ' In season mode the end date is left for Shown, whose option change runs
            ' CaricaImpostazioniStagione.
            If Not bStampaStagionale Then
                ' Year 1 is Date.MinValue, which is what a failed Date.TryParse in
                ' CaricaImpostazioniDaXml leaves, so an unreadable saved date becomes today.
                If mAData.Year = 1 Then mAData = Now.Date
                Me.dtaAData.Value = mAData
            End If

            chkArticoliAZero.Checked = bArticoliAZero
            chkCosto.Checked = bMostraCosto
            chkPrezzo.Checked = bMostraPrezzo
            chkVisualizzaGiacenzaValorizzataAllaVendita.Checked = bMostraValoreAllaVendita
            ' When seasons are disabled in the configuration, the saved choice is overridden and
            ' the checkbox is hidden, so AvviaStampa reads it as False.
            If Manager.CFGManager.DisabilitaStagione Then
                bMostraStagione = False
                chkStagione.Visible = False
            End If
            chkStagione.Checked = bMostraStagione
            chkNascondiValori.Checked = bNascondiDati
            ' With sizes and colours disabled, the article print is forced and the print-type
            ' group is hidden, whatever was saved.
            If Manager.CFGManager.DisabilitaTagliaColore Then
                mTipoStampa = "InventarioArticolo"
                optStampaArticolo.Checked = True
                gbTipoStampa.Visible = False
                grdNegozi.Height = 175
            Else
                Select Case mTipoStampa
                    Case "InventarioTaglia"
                        optStampaTagliaColore.Checked = True
                    Case "InventarioFascia"
                        optStampaFascia.Checked = True
                    Case Else
                        optStampaArticolo.Checked = True
                End Select
            End If

            chkIncludiFiltri.Checked = bUsaFiltriGenerali
            ' Convert.ToInt32 rounds the configured threshold to an integer for iScortaMinima.
            iScortaMinima = Convert.ToInt32(Manager.CFGManager.SogliaReportRiordino)
            txtScortaMinima.Text = iScortaMinima
            ' Fills ordering, grouping and cost type from the settings that AvviaStampa stores
            ' through salvaImpostazioniGenerali.
            viewReports.caricaImpostazioniGenerali(mOrdinamento, mRaggruppaPer, mTipoCosto)
            cmbOrdinamento.SelectedValue = mOrdinamento

            viewReports.caricaComboRaggruppamenti(chkCmbGruppi, True, False)
            ' For example, "A-Fascia-B" gives A and B checked in the group combo.
            mGruppiSelezionati = Split(mRaggruppaPer, "-").ToList
            'escludo da selezioni  stampe in riepilogo la fascia
            If mGruppiSelezionati.Contains("Fascia") Then mGruppiSelezionati.Remove("Fascia")
            chkCmbGruppi.CheckedValues = mGruppiSelezionati.ToArray

            ' Any stored value other than "CM" or "CA" selects optCostoMedio.
            If mTipoCosto = "CM" Then
                OptCostoMovimento.Checked = True
            ElseIf mTipoCosto = "CA" Then
                optCostoAnagrafica.Checked = True
            Else
                optCostoMedio.Checked = True
            End If

            If mTipoRiepilogo = "Negozio" Then
                optRiepilogaNegozio.Checked = True
            ElseIf mTipoRiepilogo = "Societa" Then
                optRiepilogaSocieta.Checked = True
            Else
                optRiepilogaNessuno.Checked = True
            End If


            ' Overwrites the integer text set above with the configured threshold as stored.
            txtScortaMinima.Text = Manager.CFGManager.SogliaReportRiordino
            optLayoutOriz.Checked = bLayoutOriz

        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmStampaInventario", "Errore nell'apertura della finestra di richiesta stampa.", ex)
        Finally
            Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Each key is read from the "stampaInventarioStagione" section with a default for when it is
    ''' absent, and strings convert implicitly to Boolean. If a value fails to convert, the Catch
    ''' logs it and the keys after it keep the values they had.
    ''' </summary>
    Private Sub CaricaImpostazioniDaXml()
        Dim xmlFile As New fendalia.common.XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Try
            bStampaStagionale = xmlFile.GetNodeDefault("stampaInventarioStagione", "StampaStagionale", "False")
            mAnno = xmlFile.GetNodeDefault("stampaInventarioStagione", "Anno", "")
            mStagione = xmlFile.GetNodeDefault("stampaInventarioStagione", "Stagione", "")
            bMostraStagione = xmlFile.GetNodeDefault("stampaInventarioStagione", "chkMostraCollezione", "False")
            bMostraPrezzo = xmlFile.GetNodeDefault("stampaInventarioStagione", "chkMostraPrezzo", "True")
            bMostraCosto = xmlFile.GetNodeDefault("stampaInventarioStagione", "chkMostraCosto", "False")
            mTipoRiepilogo = xmlFile.GetNodeDefault("stampaInventarioStagione", "TipoRiepilogo", "Nessuno")
            bArticoliAZero = xmlFile.GetNodeDefault("stampaInventarioStagione", "chkArticoliAZero", "False")
            bNascondiDati = xmlFile.GetNodeDefault("stampaInventarioStagione", "chkNascondiDati", "False")
            mTipoStampa = xmlFile.GetNodeDefault("stampaInventarioStagione", "TipoStampa", "Articolo")
            bUsaFiltriGenerali = xmlFile.GetNodeDefault("stampaInventarioStagione", "chkUsaFiltri", "False")
            mTipoCosto = xmlFile.GetNodeDefault("stampaInventarioStagione", "TipoCosto", "CMP")
            ' The default is today as a short date string; text that does not parse in the current
            ' culture leaves Date.MinValue, which Load handles for the end date.
            Date.TryParse(xmlFile.GetNodeDefault("stampaInventarioStagione", "dtDaData", Now.ToShortDateString), mDaData)
            Date.TryParse(xmlFile.GetNodeDefault("stampaInventarioStagione", "dtAData", Now.ToShortDateString), mAData)
            bMostraValoreAllaVendita = xmlFile.GetNodeDefault("stampaInventarioStagione", "chkMostraValoreAllaVendita", "False")
            bLayoutOriz = xmlFile.GetNodeDefault("stampaInventarioStagione", "LayoutOrizzontale", "False")
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmstampaInventarioStagione", "Errore nel caricamento delle impostazioni da Stampe.xml ", ex)
        Finally
            xmlFile = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same section and keys as CaricaImpostazioniDaXml, so a key renamed in one method
    ''' must be renamed in the other. Dates are written as current-culture short strings and are
    ''' parsed back the same way.
    ''' </summary>
    Private Sub SalvaImpostazioniInXml()
        Dim xmlFile As New fendalia.common.XMLFileConfig(Application.StartupPath & "\ConfigurationFiles\Stampe.xml")
        Try
            xmlFile.SetNodeValue("stampaInventarioStagione", "StampaStagionale", bStampaStagionale.ToString)
            xmlFile.SetNodeValue("stampaInventarioStagione", "Anno", mAnno)
            xmlFile.SetNodeValue("stampaInventarioStagione", "Stagione", mStagione)
            xmlFile.SetNodeValue("stampaInventarioStagione", "chkMostraCollezione", bMostraStagione.ToString)
            xmlFile.SetNodeValue("stampaInventarioStagione", "chkMostraPrezzo", bMostraPrezzo.ToString)
            xmlFile.SetNodeValue("stampaInventarioStagione", "chkMostraCosto", bMostraCosto.ToString)
            xmlFile.SetNodeValue("stampaInventarioStagione", "chkNascondiDati", bNascondiDati.ToString)
            xmlFile.SetNodeValue("stampaInventarioStagione", "TipoRiepilogo", mTipoRiepilogo)
            xmlFile.SetNodeValue("stampaInventarioStagione", "chkArticoliAZero", bArticoliAZero.ToString)
            xmlFile.SetNodeValue("stampaInventarioStagione", "TipoStampa", mTipoStampa)
            xmlFile.SetNodeValue("stampaInventarioStagione", "chkUsaFiltri", bUsaFiltriGenerali.ToString)
            xmlFile.SetNodeValue("stampaInventarioStagione", "TipoCosto", mTipoCosto)
            xmlFile.SetNodeValue("stampaInventarioStagione", "dtDaData", mDaData.ToShortDateString)
            xmlFile.SetNodeValue("stampaInventarioStagione", "dtAData", mAData.ToShortDateString)
            xmlFile.SetNodeValue("stampaInventarioStagione", "chkMostraValoreAllaVendita", bMostraValoreAllaVendita.ToString)
            xmlFile.SetNodeValue("stampaInventarioStagione", "LayoutOrizzontale", bLayoutOriz.ToString)

        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmstampaInventarioStagione", "Errore nel salvataggio delle impostazioni su Stampe.xml ", ex)
        Finally
            xmlFile = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Abort lets the caller tell a cancel from a confirmed print; the fields keep their loaded
    ''' values.
    ''' </summary>
    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Abort
        Me.Close()
    End Sub

    Public Sub New()

        MyBase.New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

    End Sub

#End Region

    ''' <summary>
    ''' Opens the general filter window modally and disposes it; whether those filters apply is
    ''' decided by chkIncludiFiltri, exposed as usaFiltriGenerali.
    ''' </summary>
    Private Sub btnFiltri_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFiltri.Click
        Dim f As frmFiltroGenerale
        Application.DoEvents()
        f = New frmFiltroGenerale
        f.ShowDialog(Me)
        f.Dispose()
    End Sub

    ''' <summary>
    ''' Refreshes the grid, and in season mode recomputes the date range for the new set of checked
    ''' shops.
    ''' </summary>
    Private Sub grdNegozi_RowCheckStateChanged(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowCheckStateChangeEventArgs) Handles grdNegozi.RowCheckStateChanged
        grdNegozi.Refresh()
        If optStampaStagione.Checked Then CaricaImpostazioniStagione()
    End Sub

    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            Cursor.Current = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor

            ' Checked shops come first ("Scelto" descending), then rows sort by city.
            grdNegozi.RootTable.SortKeys.Clear()
            grdNegozi.RootTable.SortKeys.Add("Scelto", Janus.Windows.GridEX.SortOrder.Descending)
            grdNegozi.RootTable.SortKeys.Add("Citta", Janus.Windows.GridEX.SortOrder.Ascending)

            Me.grdNegozi.Refresh()
            Me.grdNegozi.MoveFirst()
            ' Setting these options fires their CheckedChanged handlers. Date mode restores the
            ' saved end date, and season mode recomputes the range.
            optStampaCompleta.Checked = Not bStampaStagionale
            optStampaStagione.Checked = bStampaStagionale
            Try
                ' Rebuilds the combo value from the saved parts, e.g. "12" & "P" gives "12P". A
                ' failure is ignored and leaves the combo unselected. A successful change fires
                ' SelectedValueChanged, which recomputes the season dates.
                Me.cmbStagione.SelectedValue = mAnno & mStagione
            Catch ex As Exception

            End Try

        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmStampaInventario", "Errore nell'apertura della finestra di richiesta stampa.", ex)
        Finally
            Cursor.Current = Cursors.Default
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Enables the season controls and fills the date range from the checked shops' season.
    ''' </summary>
    Private Sub optStampaStagione_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optStampaStagione.CheckedChanged
        If Me.optStampaStagione.Checked Then
            Me.Label2.Enabled = True
            Me.Label5.Enabled = True
            Me.cmbStagione.Enabled = True
            CaricaImpostazioniStagione()

        End If
    End Sub

    ''' <summary>
    ''' Disables the season controls and restores the end date to the loaded or last value, which
    ''' season mode may have nulled.
    ''' </summary>
    Private Sub optStampaCompleta_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optStampaCompleta.CheckedChanged
        If Me.optStampaCompleta.Checked Then
            Me.Label2.Enabled = False
            Me.Label5.Enabled = False
            Me.dtaDaData.Enabled = False
            Me.cmbStagione.Enabled = False
            Me.dtaAData.IsNullDate = False
            Me.dtaAData.Value = mAData
        End If
    End Sub

    Private Sub cmbAnnoStagione_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles cmbStagione.SelectedValueChanged
        If Me.optStampaStagione.Checked Then
            CaricaImpostazioniStagione()

        End If
    End Sub

    ''' <summary>
    ''' Only in season mode, both dates are first nulled, then rebuilt from each checked shop's
    ''' matching season. The start becomes the earliest season start, capped at today. The end is
    ''' the first shop's season end, or today if it has none. If any shop lacks the season, both
    ''' dates are nulled and a message is shown. If the shops' ends differ, the end is nulled and a
    ''' message is shown. For example, if shop A starts later than shop B but both end the same day,
    ''' the range runs from B's start to that shared end.
    ''' </summary>
    Private Sub CaricaImpostazioniStagione()
        If Me.optStampaStagione.Checked Then
            Dim bProblemaFineStagione As Boolean = False
            Dim obj As New Manager.NegoziManager
            Dim n As Manager.NegoziManager.Negozio
            Dim s As Manager.Stagione
            Dim SeDefiniteStagioneNegozi As Boolean
            Me.grdNegozi.Refresh()
            ' Starting from today means a season that begins after today still yields today as the
            ' start date.
            inizioStagioneMin = Now.Date
            dtaDaData.IsNullDate = True
            dtaAData.IsNullDate = True

            ' With no shop checked, the season selection is cleared and the dates stay null.
            If grdNegozi.GetCheckedRows.Length < 1 Then
                cmbStagione.SelectedIndex = -1
                Exit Sub
            End If

            If cmbStagione.SelectedIndex <> -1 Then
                For Each r As Janus.Windows.GridEX.GridEXRow In grdNegozi.GetCheckedRows
                    ' Reset for each shop; if a shop has no matching season, the flag stays False
                    ' and the outer loop stops at that shop.
                    SeDefiniteStagioneNegozi = False
                    n = obj.leggiNegozio(r.Cells("Negozio").Value)
                    n.CaricaStagioni()
                    If cmbStagione.SelectedIndex <> -1 Then
                        For Each s In n.Stagioni
                            If cmbStagione.SelectedValue = s.AnnoStagione Then
                                If s.DataInizio < inizioStagioneMin Then
                                    inizioStagioneMin = s.DataInizio
                                End If
                                dtaDaData.IsNullDate = False
                                dtaDaData.Value = inizioStagioneMin


                                ' An open-ended season is treated as ending today; this changes
                                ' only the in-memory object.
                                If Not s.DataFine.HasValue Then s.DataFine = Now.Date
                                If dtaAData.IsNullDate Then
                                    dtaAData.IsNullDate = False
                                    dtaAData.Value = s.DataFine
                                ElseIf dtaAData.Value <> s.DataFine Then
                                    bProblemaFineStagione = True
                                    Exit For
                                End If
                                SeDefiniteStagioneNegozi = True
                            End If
                        Next
                        If Not SeDefiniteStagioneNegozi Then Exit For
                    End If
                Next

                If Not SeDefiniteStagioneNegozi Then
                    dtaDaData.IsNullDate = True
                    dtaAData.IsNullDate = True
                    frmMsgBox.MostraMessaggio("Stagione non definita uno o più negozi selezionati!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                End If

                If bProblemaFineStagione Then
                    dtaAData.IsNullDate = True
                    frmMsgBox.MostraMessaggio("La data di fine Stagione è diversa per i negozi selezionati!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                End If

            Else
                dtaDaData.IsNullDate = True
                dtaAData.IsNullDate = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only in season mode and when the event carries a row, this refreshes the grid and recomputes
    ''' the season range, as the check-state handler does.
    ''' </summary>
    Private Sub ControllaSelezioneNegozi(ByVal e As Janus.Windows.GridEX.RowCheckStateChangeEventArgs)
        If Me.optStampaStagione.Checked Then

            If Not e.Row Is Nothing Then

                grdNegozi.Refresh()
                CaricaImpostazioniStagione()
            End If
        End If
    End Sub

    Private Sub optRiepilogaNegozio_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optRiepilogaNegozio.CheckedChanged

    End Sub
End Class
