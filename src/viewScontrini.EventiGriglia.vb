' Runs the receipt-entry view's own events: it starts a new receipt, turns scanned barcodes into
' article rows, colours the grid, keeps the partial-payment selection and checks the operator.
' Control flows from control and grid events into a small set of helpers, which share the view's
' fields: IDNegozio, Data, appNegozio, listRigheSelezionate, blnToccoRiga and the
' unrecognised-barcode counters. Article lookup, operator lookup and the dropdown bindings all
' read the IDNegozio and Data that NuovoScontrino sets. Each scan passes through
' gridArticoli_UpdatingCell, which in turn tries the kit lookup, the article search, the season
' check and the split-article choice before inserting rows.
Imports Cassa4


Imports DorvoRio.Manager
Imports DorvoRio.Manager.Antitaccheggio
Imports DorvoRio.Manager.ArticoliManager
Imports DorvoRio.Manager.CCManager
Imports DorvoRio.Manager.DDTManager
Imports DorvoRio.Manager.ListiniManager
Imports DorvoRio.Manager.MovimentiManager
Imports DorvoRio.Manager.NegoziManager
Imports Utility.ConversioneTipi
Imports DorvoRio.Manager.AziendeManager
Imports DorvoRio.Manager.ScontrinoManager.Scontrino
Imports DorvoRio.Manager.ScontrinoManager.Scontrino.PromoScontrinoManager
Imports System.Data.Common
Imports System.Data.SqlClient
Imports DorvoRio.Manager.ScontrinoManager
Imports DorvoRio.Manager.ScontrinoManager.Scontrino.SospesiManager
Imports PrintManager
Imports Janus.Windows.GridEX
Imports DorvoRio.fendalia.common

Partial Public Class viewScontrini
    Inherits viewBase

#Region "private fields"

#End Region

#Region "Controlli"

#End Region

#Region "Public Properties"


#End Region

#Region "Private Function And Sub"

    ''' <summary>
    ''' Resets the receipt and, when ChiediDati is True, takes the shop, date, operator and title
    ''' from a dialog. It returns False if the dialog is cancelled or any step throws, and True
    ''' otherwise. When ChiediDati is False no new shop or date is read, so the values the view
    ''' already holds are used for the labels and lookups below.
    ''' </summary>
    Private Function NuovoScontrino(ChiediDati As Boolean) As Boolean
        Try
            datiModificati = False
            CaricoNuovoScontrino = False

            CancellaCampi()
            gridArticoli.RootTable.SortKeys.Clear()

            ' Season letter and year are cut by position from StagioneCorrente: with "P-2025",
            ' Substring(0,1) gives "P" and Substring(4,2) gives "25". A value shorter than six
            ' characters throws, which ends up in the Catch and returns False.
            Anno = CFGManager.StagioneCorrente.Substring(4, 2)
            Stagione = CFGManager.StagioneCorrente.Substring(0, 1)
            IDScontrinoTClient = 0
            IDScontrinoTServer = 0
            Promo = New List(Of PromoScontrino)
            ' Starts from the configured default operator, and only the dialog's choice replaces
            ' it.
            Dim idoperatore As Integer = CFGManager.OperatorePredefinito

            If (ChiediDati) Then
                Dim frmNS As New frmRichiediNegozioData("NUOVO SCONTRINO", "Dati Scontrino", True)
                frmNS.ShowDialog(frmDorvoRio)

                If frmNS.DialogResult = Windows.Forms.DialogResult.OK Then
                    IDNegozio = frmNS.IDNegozio
                    ' Round-tripping through ToShortDateString and CDate drops the time of day, so
                    ' Data holds only the calendar day; the comparison with Now further down
                    ' relies on this.
                    Data = CDate(frmNS.Data.ToShortDateString)
                    DescrizioneNegozio = frmNS.Descrizione
                    CittaNegozio = frmNS.Citta
                    idoperatore = frmNS.IDOperatore
                    Dim nManager As New NegoziManager
                    appNegozio = nManager.leggiNegozio(IDNegozio)
                    nManager = Nothing

                    txtDescrizioneAggiuntiva.Text = frmNS.Titolo

                Else
                    ' Cancelling returns before any operators, brands or labels are reloaded, so
                    ' the view keeps showing whatever it held before the dialog.
                    frmNS = Nothing
                    Return False
                End If
            End If

            '************** CARICA OPERATORI AI QUALI E' ABILITATO L'ACCESSO PER IL NEGOZIO **************
            CaricaOperatoriNegozio(IDNegozio, idoperatore)

            CaricaMarchiNegozio(IDNegozio)

            lblNegozio.Text = (IDNegozio.Trim + " - " + DescrizioneNegozio.Trim)
            uiPanelProva.Text = "Emissione Scontrini - Stagione " + CFGManager.StagioneCorrente _
                + " - " + Data.ToLongDateString
            lblDataSC.Text = Data.ToLongDateString

            ' A receipt dated on any day other than today has fiscal printing and both extra
            ' receipt prints switched off, in the check boxes as well as in the flags.
            If Data.ToShortDateString <> Now.ToShortDateString Then
                chkFiscale.Checked = False
                ScontrinoFiscale = False
                Stampa2oScontrino = False
                chkStampaScontrinoSupplementareAggiuntivo.Checked = False
            End If

            ' The tab caption comes from titoloScontrino, so it follows the operator combo, the
            ' shop label and the additional description as they stand at this point.
            frmDorvoRio.uiTabVistaPanel.SelectedPanel.Text = titoloScontrino()

            gTotaliScontrino.Visible = False    ' Visibile solo dopo inserimento di almeno un articolo
            NumeroCassa = CFGManager.CassaPredefinita
            lblNCassa.Text = NumeroCassa.ToString

            ' In single-receipt mode, or when objTabViewOpened is zero or less, the new receipt
            ' starts unmodified; otherwise it takes over frmDorvoRio.DatiModificati.
            If CFGManager.Multiscontrini = False OrElse frmDorvoRio.objTabViewOpened <= 0 Then
                scontrinoModificato(False)
            Else
                scontrinoModificato(frmDorvoRio.DatiModificati)
            End If

            CaricaCategorie()

            Return True
        Catch ex As Exception
            ' Any error is logged and reported as False, the same result the caller gets when the
            ' dialog is cancelled.
            MyLog.SystemError("viewSC", "Errore in NuovoSC", ex)
            Return False
        End Try
    End Function


#Region "Gestione Marchi"
    ''' <summary>
    ''' Returns True when the article's brand is in lstMarchiNegozio. When the list is Nothing, or
    ''' the check throws, every brand counts as belonging to the shop.
    ''' </summary>
    Private Function ValutaAppartenenzaMarchio(ByVal MarchioArticolo As String) As Boolean
        Try
            If lstMarchiNegozio IsNot Nothing Then
                Return lstMarchiNegozio.Contains(MarchioArticolo)
            Else
                Return True
            End If
        Catch ex As Exception
            Return True
        End Try
    End Function

#End Region


    Private Sub btnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsci.Click
        Uscita(False)
    End Sub

    Private Sub btnSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalva.Click
        SalvaScontrino()
    End Sub

    Private Sub gridArticoli_RowDoubleClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowActionEventArgs) Handles gridArticoli.RowDoubleClick
        CambiaDatiArticolo()
    End Sub

    ''' <summary>
    ''' Delete on a saved row removes the selected rows through CancellaRigaScontrino, which asks
    ''' first and updates stock and totals, instead of the grid's own delete.
    ''' </summary>
    Private Sub gridArticoli_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gridArticoli.KeyDown
        If e.KeyCode = Keys.Delete AndAlso gridArticoli.GetRow IsNot Nothing AndAlso gridArticoli.GetRow.RowType = RowType.Record Then
            e.Handled = True
            CancellaRigaScontrino(True)
        End If
    End Sub

    ''' <summary>
    ''' A new row changes the totals and marks the receipt modified. Calling SelezionaRigheParziali
    ''' afterwards restores the partial selection, which the grid's move to the new row would
    ''' otherwise replace.
    ''' </summary>
    Private Sub gridArticoli_RecordAdded(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridArticoli.RecordAdded
        CalcolaTotale()
        scontrinoModificato(True)
        SelezionaRigheParziali()
    End Sub

    ''' <summary>
    ''' With PARZIALE ticked the lines chosen are kept in listRigheSelezionate, from which
    ''' SelezionaRigheParziali chooses them again after a line is added or deleted; the new line
    ''' the grid moves to is no choice. On a touch screen, where no Ctrl can be held, a tap
    ''' (gridArticoli_MouseDown) adds its line to those chosen or takes it out.
    ''' </summary>
    Private Sub gridArticoli_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridArticoli.SelectionChanged
        If Not chkParziale.Checked Then Exit Sub
        ' Only record rows are collected, so group and total rows never enter the partial
        ' selection. Each entry is the row's Position.
        Dim scelte As List(Of Integer) = (From s As GridEXSelectedItem In gridArticoli.SelectedItems Where s.GetRow.RowType = RowType.Record Select s.Position).ToList
        If scelte.Count = 0 Then Exit Sub
        ' A single-row selection right after a touch toggles that row in listRigheSelezionate. The
        ' flag is cleared first, so any selection change raised by SelezionaRigheParziali takes
        ' the Else branch and simply copies the restored selection.
        If blnToccoRiga AndAlso scelte.Count = 1 Then
            blnToccoRiga = False
            If listRigheSelezionate.Contains(scelte(0)) Then listRigheSelezionate.Remove(scelte(0)) Else listRigheSelezionate.Add(scelte(0))
            SelezionaRigheParziali()
        Else
            ' Mouse clicks off a touch interface, keyboard moves and multi-row selections replace
            ' the stored list entirely.
            listRigheSelezionate = scelte
        End If
    End Sub

    Private Sub gridArticoli_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gridArticoli.MouseDown
        ' Set on every mouse down, but True only in partial mode on a touch interface;
        ' gridArticoli_SelectionChanged consumes it.
        blnToccoRiga = chkParziale.Checked AndAlso CFGManager.InterfacciaTouch
    End Sub

    Private Sub gridArticoli_FormattingRow(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gridArticoli.FormattingRow

    End Sub

    ''' <summary>
    ''' With no additional description the caption reads "OPERATOR ~ time ~ date". The shop label is
    ''' inserted before the date only when the configured shop is "SERVER", and the operator part is
    ''' dropped when the combo is empty.
    ''' </summary>
    Private Function titoloScontrino() As String
        If txtDescrizioneAggiuntiva.Text = "" Then
            Return (If(cmbIDOperatore.Text = "", "", cmbIDOperatore.Text.ToUpper + " ~ ") _
                + Now.ToLongTimeString + " ~ " + If(CFGManager.IDNegozio.ToUpper = "SERVER", lblNegozio.Text + " ~ ", "") + Data.ToShortDateString)
        End If
        Return txtDescrizioneAggiuntiva.Text
    End Function

    ''' <summary>
    ''' Adds format conditions to the article grid: orange for articles out of season, two stock
    ''' thresholds, and blue text for articles outside the shop's brands. The conditions are added
    ''' to those already present and none are removed first.
    ''' </summary>
    Public Sub ColoraGriglia()
        Dim grig As GridEXFormatCondition
        'Colora Articoli non in stagione
        If CFGManager.SegnalaArticoliNonInStagione Then
            ' InStagione is compared with the string "False"; AllowMerge lets this colour combine
            ' with the other conditions that match the same row.
            grig = New GridEXFormatCondition( _
                    gridArticoli.RootTable.Columns("InStagione"), _
                    ConditionOperator.Equal, _
                    "False")
            grig.FormatStyle.BackColor = Color.Orange
            grig.AllowMerge = True
            gridArticoli.RootTable.FormatConditions.Add(grig)
        End If

        'Colora in rosso quelli sotto soglia
        If CFGManager.ColoraGiacenza Then
            ' In both branches the condition for the lower threshold is added last, so the order
            ' depends only on which threshold is smaller, not on its colour. Example:
            ' SogliaAvvisoGiacenza 5 and Soglia2AvvisoGiacenza 2 add green-yellow for stock ≤ 5,
            ' then red for stock ≤ 2; a stock of 1 matches both.
            If CFGManager.Soglia2AvvisoGiacenza <= CFGManager.SogliaAvvisoGiacenza Then
                grig = New GridEXFormatCondition( _
                    gridArticoli.RootTable.Columns("Giacenza"), _
                    ConditionOperator.LessThanOrEqualTo, _
                    CFGManager.SogliaAvvisoGiacenza)

                grig.FormatStyle.BackColor = Color.GreenYellow
                gridArticoli.RootTable.FormatConditions.Add(grig)

                grig = New GridEXFormatCondition( _
                    gridArticoli.RootTable.Columns("Giacenza"), _
                    ConditionOperator.LessThanOrEqualTo, _
                    CFGManager.Soglia2AvvisoGiacenza)

                grig.FormatStyle.BackColor = Color.Red
                gridArticoli.RootTable.FormatConditions.Add(grig)
            Else
                grig = New GridEXFormatCondition( _
                    gridArticoli.RootTable.Columns("Giacenza"), _
                    ConditionOperator.LessThanOrEqualTo, _
                    CFGManager.Soglia2AvvisoGiacenza)

                grig.FormatStyle.BackColor = Color.Red
                gridArticoli.RootTable.FormatConditions.Add(grig)

                grig = New GridEXFormatCondition( _
                    gridArticoli.RootTable.Columns("Giacenza"), _
                    ConditionOperator.LessThanOrEqualTo, _
                    CFGManager.SogliaAvvisoGiacenza)

                grig.FormatStyle.BackColor = Color.GreenYellow
                gridArticoli.RootTable.FormatConditions.Add(grig)
            End If
        End If

        ' The brand condition is added whatever the configuration says, unlike the two conditions
        ' above.
        grig = New GridEXFormatCondition( _
                gridArticoli.RootTable.Columns("InMarchi"), _
                ConditionOperator.Equal, _
                "False")
        grig.FormatStyle.ForeColor = Color.Blue
        grig.AllowMerge = True
        gridArticoli.RootTable.FormatConditions.Add(grig)

    End Sub


    ''' <summary>
    ''' Focus on the total field calls AttivaRiga(True), the same call made by the operator combo
    ''' and by a panel change.
    ''' </summary>
    Private Sub edTotale_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles edTotale.GotFocus
        AttivaRiga(True)
    End Sub

    ''' <summary>
    ''' Any key on the total field also calls AttivaRiga(True).
    ''' </summary>
    Private Sub edTotale_KeyDown(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.KeyEventArgs) Handles edTotale.KeyDown
        AttivaRiga(True)
    End Sub

    ''' <summary>
    ''' The item-count field gets the same AttivaRiga(True) call on focus.
    ''' </summary>
    Private Sub edNrCapi_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles edNrCapi.GotFocus
        AttivaRiga(True)
    End Sub

    ''' <summary>
    ''' Any key on the item-count field calls AttivaRiga(True) as well.
    ''' </summary>
    Private Sub edNrCapi_KeyDown(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.KeyEventArgs) Handles edNrCapi.KeyDown
        AttivaRiga(True)
    End Sub

    Private Sub chkFiscale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFiscale.Click
        EmissioneSCFiscale()
    End Sub

    ''' <summary>
    ''' Only edits to the Barcode column are handled. A kit lookup runs first when kits are enabled;
    ''' otherwise the code goes through the article search, the season check and the split-article
    ''' choice. Every refusal puts back e.InitialValue and cancels the edit.
    ''' </summary>
    Private Sub gridArticoli_UpdatingCell(ByVal sender As Object, _
                            ByVal e As Janus.Windows.GridEX.UpdatingCellEventArgs) Handles gridArticoli.UpdatingCell
        Try
            Select Case e.Column.Key
                Case "Barcode"

                    Dim cercaArticolo As Boolean = True
                    Dim arts As List(Of SelectTaglieColori.ArticoloSelezionato)
                    If CFGManager.KitAbilita Then
                        '-------Codice GEstione Kit
                        Dim kitManage As New KitManager
                        arts = kitManage.getArticoli(gridArticoli.GetValue("Barcode").ToString)
                        If arts.Count > 0 Then
                            Dim grid As New Griglia2File("")
                            For Each mArticolo As SelectTaglieColori.ArticoloSelezionato In arts
                                grid.InserisciSingolaRiga(Nothing, mArticolo.IdArticolo + ";" + mArticolo.Quantita.ToString + ";" + CStr(mArticolo.Prezzo), New List(Of String))
                            Next
                            ' The typed barcode edit is cancelled so the code itself does not stay
                            ' as a row; AggiungiRigheArticoliDaKit adds the kit's articles
                            ' instead.
                            gridArticoli.CancelCurrentEdit()
                            AggiungiRigheArticoliDaKit(arts)
                            cercaArticolo = False
                        Else
                            cercaArticolo = True
                        End If

                    End If

                    If cercaArticolo Then

                        ' With EscludiPromoDaVendita on, the search is limited to Tipologia
                        ' '001001' or an empty Tipologia; otherwise it has no filter.
                        Dim Filtro As String = If(CFGManager.EscludiPromoDaVendita, "Tipologia = '001001' OR Tipologia =''", "")

                        Dim reso As ArticoloReso = Nothing
                        Dim PrezzoBil As Decimal = 0
                        Dim barcodeTst As String = gridArticoli.GetValue("Barcode").ToString

                        'Trovato==Nothing-->NON TROVATO
                        'Trovato==NESSUNA SELEZIONE-->Nessuna selezione effettuata nella scansione di più elementi
                        'Else tutto OK
                        Dim InserisciArticolo As String
                        ' A scale barcode is 13 characters starting with "2". The price comes from
                        ' characters 8 to 12 divided by 1000, and the article code from characters
                        ' 2 to 7. Example: "2123456125009" gives PrezzoBil 12500 / 1000 = 12.5 and
                        ' searches for "123456"; price digits that are not numeric throw into the
                        ' Catch.
                        If CFGManager.BilanciaAttiva And barcodeTst.Length = 13 And barcodeTst.Substring(0, 1) = "2" Then
                            '------------------CODICE PER GESTIONE BARCODE BILANCIA
                            PrezzoBil = (Decimal.Parse(barcodeTst.Substring(7, 5))) / 1000
                            barcodeTst = barcodeTst.Substring(1, 6)

                            InserisciArticolo = frmDorvoRio.RicercaArticolo(barcodeTst, _
                                                                    gridArticoli, True, IDNegozio, Filtro, reso)
                        Else    ' ovvero se non è un codice bilancia
                            PrezzoBil = 0
                            InserisciArticolo = frmDorvoRio.RicercaArticolo(barcodeTst, _
                                                                    gridArticoli, True, IDNegozio, Filtro, reso)
                        End If

                        ' Nothing means the code was not found. The first miss stores the code and
                        ' sets the counter to 1. Scanning the same code again raises the counter,
                        ' while a different code restarts it at 1; the row is refused in both
                        ' cases.
                        If InserisciArticolo Is Nothing Then
                            If CodiceArticoloNonRiconosciuto = gridArticoli.GetValue("Barcode").ToString Then
                                IDUltimoArticolo = Nothing
                                ArticoloNonRiconosciuto += 1
                                frmDorvoRio.segnalaErrore("Articolo NON PRESENTE in anagrafica!")
                                e.Value = e.InitialValue
                                gridArticoli.CancelCurrentEdit()
                            Else
                                CodiceArticoloNonRiconosciuto = gridArticoli.GetValue("Barcode").ToString
                                e.Value = e.InitialValue
                                gridArticoli.CancelCurrentEdit()

                                IDUltimoArticolo = Nothing
                                ArticoloNonRiconosciuto = 1
                                frmDorvoRio.segnalaErrore("Articolo NON PRESENTE in anagrafica!")
                            End If

                        Else
                            ' Any other result is the id of the article found; "NESSUNA SELEZIONE"
                            ' means the operator made no choice among several matches.
                            If InserisciArticolo <> "NESSUNA SELEZIONE" Then
                                Dim articoloTrovato As New Manager.ArticoliManager.Articolo(InserisciArticolo)

                                ' An out-of-season article the operator refuses is handled like no
                                ' selection: the edit is reverted and both counters are reset.
                                If Not inserisciArticoloPerStagione(articoloTrovato, CFGManager.StagioneCorrente) Then
                                    e.Value = e.InitialValue
                                    gridArticoli.CancelCurrentEdit()

                                    IDUltimoArticolo = Nothing

                                    ArticoloNonRiconosciuto = 0
                                    CodiceArticoloNonRiconosciuto = ""
                                Else

                                    ' For a complete article, SelezioneSpezzato decides the
                                    ' outcome. Nothing refuses the scan, a non-empty list inserts
                                    ' those split articles as sales ("VEN"), and an empty list
                                    ' inserts the article itself.
                                    If articoloTrovato IsNot Nothing AndAlso articoloTrovato.IdArticolo <> "" AndAlso articoloTrovato.Tipo = Articolo.TipoArticolo.Completo Then

                                        'Codice per gestire KIT con Spezzato
                                        Dim spezzatiScelti As List(Of Spezzato) = SelezioneSpezzato(articoloTrovato)
                                        If spezzatiScelti Is Nothing Then
                                            e.Value = e.InitialValue
                                            gridArticoli.CancelCurrentEdit()

                                            IDUltimoArticolo = Nothing

                                            ArticoloNonRiconosciuto = 0
                                            CodiceArticoloNonRiconosciuto = ""
                                        ElseIf spezzatiScelti.Count > 0 Then
                                            InserisciListaArticoli(spezzatiScelti, "VEN")
                                        Else
                                            InserisciNuovoArticolo(articoloTrovato, reso)
                                            ' A hand-typed code shorter than LunghezzaMinBarcode
                                            ' is replaced in the cell by the article's barcode, or
                                            ' by the found id when the barcode is empty. Example:
                                            ' with a minimum of 8, a typed "1234" becomes the full
                                            ' barcode.
                                            If e.Value.ToString.Length < CFGManager.LunghezzaMinBarcode Then
                                                If Not articoloTrovato.Barcode Is Nothing AndAlso articoloTrovato.Barcode <> "" Then
                                                    e.Value = articoloTrovato.Barcode
                                                Else
                                                    e.Value = InserisciArticolo
                                                End If
                                            End If
                                        End If

                                    Else

                                        'gestione spezzato normale 
                                        If PrezzoBil = 0 Then
                                            InserisciNuovoArticolo(articoloTrovato, reso)
                                        Else
                                            InserisciNuovoArticolo(articoloTrovato, reso, PrezzoBil)
                                        End If

                                        If e.Value.ToString.Length < CFGManager.LunghezzaMinBarcode Then
                                            If Not articoloTrovato.Barcode Is Nothing AndAlso articoloTrovato.Barcode <> "" Then
                                                e.Value = articoloTrovato.Barcode
                                            Else
                                                e.Value = InserisciArticolo
                                            End If
                                        End If
                                    End If
                                    'Fine gestione Codice per gestire KIT con Spezzato

                                    If ArticoloNonRiconosciuto = 1 Then
                                        ArticoloNonRiconosciuto = 0
                                    End If
                                End If
                            Else
                                IDUltimoArticolo = Nothing

                                ArticoloNonRiconosciuto = 0
                                CodiceArticoloNonRiconosciuto = ""

                                ' e.Cancel refuses the update when no article was chosen, after
                                ' both counters have been reset.
                                e.Cancel = True

                            End If
                        End If

                    End If
            End Select
        Catch ex As Exception
            ' Any error is logged and the cell value goes back to its initial value; the edit
            ' itself is not cancelled here.
            MyLog.SystemError("viewSC", "Errore in gridArticoli.UpdatingCell", ex)
            e.Value = e.InitialValue
        End Try
    End Sub

    ''' <summary>
    ''' Returns True unless the season warning is on, the article's season falls outside
    ''' stagioneRif, and no row with the same Articolo is on the receipt yet. In that case the
    ''' operator hears a sound and their Yes/No answer is returned, so later scans of the same
    ''' article go through without asking.
    ''' </summary>
    Private Function inserisciArticoloPerStagione(articolo As Manager.ArticoliManager.Articolo, stagioneRif As String) As Boolean
        If CFGManager.SegnalaArticoliNonInStagione Then
            Dim InStagione As Boolean = True

            ' Season and year are joined before the check, for example "P" + "25" = "P25", and
            ' compared with stagioneRif by valutaInStagione.
            InStagione = frmDorvoRio.valutaInStagione(
                articolo.Stagione + articolo.Anno, stagioneRif)
            If InStagione Then
                Return True
            End If

            Dim filtro As New Janus.Windows.GridEX.GridEXFilterCondition( _
                gridArticoli.RootTable.Columns("Articolo"), _
                ConditionOperator.Equal, articolo.Articolo)
            ' Counting the grid's Articolo cells under the filter tells whether this article is
            ' already on the receipt; only a count of 0 leads to the question.
            If Not InStagione AndAlso CType(gridArticoli.GetTotal( _
                gridArticoli.RootTable.Columns("Articolo"), _
                AggregateFunction.Count, filtro), Integer) = 0 Then
                ' Non esiste l'articolo nello scontrino in scanning

                My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Hand)
                Return frmMsgBox.MostraMessaggio( _
                        "L'articolo selezionato ha stagione '" + articolo.Stagione + _
                        articolo.Anno + "'" + vbCrLf + _
                        " differente dalla stagione '" + CFGManager.StagioneCorrente + _
                        "' corrente!" + vbCrLf + vbCrLf + _
                        "Inserirlo ugualmente?", _
                        frmMsgBox.tipoFinestra.SiNo, _
                        frmMsgBox.defaultposition.No, Nothing, Nothing)
            End If

            Return True

        End If

        Return True
    End Function

#Region "Gestione Cambio Panel"

    ''' <summary>
    ''' Every command of the view is disabled first. They are enabled again only when the view's
    ''' grandparent panel is the one selected, and myPanelName records that panel or is cleared. Any
    ''' error is swallowed, leaving the commands as far as the loop had set them.
    ''' </summary>
    Private Sub VistaPanelSelectedPanelChanged(ByVal selectedPanel As Janus.Windows.UI.Dock.UIPanelBase)
        Try
            For Each cmd As Janus.Windows.UI.CommandBars.UICommand In cmdViewManager.Commands
                cmd.Enabled = Janus.Windows.UI.InheritableBoolean.False
            Next
            If Parent.Parent.Name = selectedPanel.Name Then

                For Each cmd As Janus.Windows.UI.CommandBars.UICommand In cmdViewManager.Commands
                    cmd.Enabled = Janus.Windows.UI.InheritableBoolean.True
                Next
                AttivaRiga(True)
                myPanelName = selectedPanel.Name
            Else
                myPanelName = ""
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#End Region

    Private Sub cmbIDOperatore_Click(sender As Object, e As System.EventArgs) Handles cmbIDOperatore.Click
        ' Selecting all the text lets the next typed code replace the current operator instead of
        ' being appended.
        cmbIDOperatore.SelectAll()
    End Sub

    Private Sub cmbIDOperatore_CloseUp(sender As Object, e As System.EventArgs) Handles cmbIDOperatore.CloseUp
        AttivaRiga(True)
    End Sub

    Private Sub cmbIDOperatore_DropDownHide(sender As Object, e As Janus.Windows.GridEX.ComboDropDownHideEventArgs) Handles cmbIDOperatore.DropDownHide
        AttivaRiga(True)
    End Sub

    Private Sub cmbIDOperatore_GotFocus(sender As Object, e As System.EventArgs) Handles cmbIDOperatore.GotFocus
        cmbIDOperatore.SelectAll()
    End Sub

    Private Sub cmbIDOperatore_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbIDOperatore.KeyDown
        ' Enter moves on to the row only when the operator is valid, so an unknown code keeps
        ' focus on the combo.
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            If validaOperatore() Then
                AttivaRiga(True)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Returns False only when the combo has a non-empty operator list, the text is neither empty
    ''' nor the selected operator's name (compared case-insensitively), and no operator has that
    ''' code in the shop. Example: text "ab12" with no such code sets Value to Nothing, returns
    ''' False, and every row gets operator 0.
    ''' </summary>
    Private Function validaOperatore() As Boolean
        Dim valore = False
        If cmbIDOperatore.DataSource IsNot Nothing AndAlso CType(cmbIDOperatore.DataSource, List(Of Operatore)).Count > 0 Then
            If (cmbIDOperatore.Text = "" OrElse (cmbIDOperatore.SelectedItem IsNot Nothing AndAlso cmbIDOperatore.Text.ToLower = CType(cmbIDOperatore.SelectedItem, Operatore).Nome.ToLower)) = False Then
                cmbIDOperatore.Value = IDOperatoreDaCodice(IDNegozio, cmbIDOperatore.Text)
                If cmbIDOperatore.Value Is Nothing Then
                    valore = False
                Else
                    valore = True
                End If
            Else
                valore = True
            End If
        Else
            valore = True
        End If
        ' Whatever the result, the rows are updated from the combo value, with Nothing mapped to
        ' 0.
        If cmbIDOperatore.Value Is Nothing Then
            ImpostaOperatorePerTutteLeRighe(0)
        Else
            ImpostaOperatorePerTutteLeRighe(CType(cmbIDOperatore.Value, Integer))
        End If
        Return valore
    End Function

    ''' <summary>
    ''' The row operator is read again from cmbIDOperatore.Value, and a value that does not parse
    ''' gives 0. Rows are rewritten only when per-row operators are off, so with that option on each
    ''' line keeps its own operator. Errors are logged and rethrown wrapped, reaching the callers of
    ''' validaOperatore.
    ''' </summary>
    Private Sub ImpostaOperatorePerTutteLeRighe(idOperatore As Integer)
        Try
            Dim OperatoreRiga As Integer = 0
            Integer.TryParse(CStr(cmbIDOperatore.Value), OperatoreRiga)
            If CFGManager.GestioneOperatorePerRigaVendita = False Then
                For Each mRow As Janus.Windows.GridEX.GridEXRow In gridArticoli.GetDataRows
                    mRow.BeginEdit()
                    mRow.Cells("IDOperatore").Value = OperatoreRiga
                    mRow.EndEdit()
                Next

            End If
        Catch ex As Exception
            MyLog.SystemError("viewScontrini", "Errore nelle impostazioni dell'operatore", ex)
            Throw New Exception("Errore nelle impostazioni dell'operatore", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Looks up the operator by code within the shop through a parameterised query. No matching row
    ''' (ExecuteScalar returns null, so ToString throws), an id of 0 and any other error all return
    ''' Nothing.
    ''' </summary>
    Private Function IDOperatoreDaCodice(ByVal IDNegozio As String, ByVal codice As String) As Integer?
        Try
            Dim valore As Integer = 0
            Dim oCmd As DbCommand = MyCastDB.NuovoCommand("SELECT [IDOperatore] FROM [Operatore] WHERE (Codice = @Codice AND IDNegozio = @IDNegozio)", _
                                                      fendalia.common.SQLDatabase.getDefaultOpenConnection)
            oCmd.Parameters.Add(MyCastDB.NuovoParametro("@Codice", MyCastDB.tipiDati.Testo, 50))
            oCmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))

            oCmd.Parameters("@Codice").Value = codice
            oCmd.Parameters("@IDNegozio").Value = IDNegozio
            Integer.TryParse(oCmd.ExecuteScalar.ToString, valore)
            If valore = 0 Then
                Return Nothing
            End If
            Return valore
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Sub cmbIDOperatore_LostFocus(sender As Object, e As System.EventArgs) Handles cmbIDOperatore.LostFocus
        ' Leaving the combo always validates and ignores the result, so an unknown code still
        ' resets every row's operator to 0 before AttivaRiga runs.
        Call validaOperatore()
        AttivaRiga(True)
    End Sub

    ''' <summary>
    ''' Binds the size and colour dropdowns from the shared value tables, and the salespeople
    ''' dropdown from the operators of the current IDNegozio, so it reflects whichever shop is set
    ''' when it runs.
    ''' </summary>
    Private Sub caricaTaglieColori()
        Dim mgr As New fendalia.common.DesvarManager
        Dim nManager As New NegoziManager
        CType(gridArticoli.DropDowns("Taglie"), GridEX).SetDataBinding(mgr.leggi("TAGLIA", ""), "Taglia")
        CType(gridArticoli.DropDowns("Colori"), GridEX).SetDataBinding(mgr.leggi("COLORE", ""), "Colore")
        CType(gridArticoli.DropDowns("Commessi"), GridEX).SetDataBinding(nManager.ListaOperatoriNegozio(IDNegozio), "Operatori")

        nManager = Nothing
        mgr = Nothing

    End Sub

    Private Sub btnAggiornaStatistiche_Click(sender As System.Object, e As System.EventArgs) Handles btnAggiornaStatistiche.Click
        Call AggiornaStatisticheScontrino()
    End Sub

    Private Sub chkStampaScontrinoCortesia_Click(sender As System.Object, e As System.EventArgs) Handles chkStampaScontrinoSupplementareCortesia.Click
        Emissione2oScontrino()
    End Sub


    Private Sub tmrImpostaVideoDefault_Tick(sender As System.Object, e As System.EventArgs) Handles tmrImpostaVideoDefault.Tick
        ' The timer turns itself off before doing its work, so each enabling leads to one call to
        ' ImpostaVideoEsternoDefault.
        tmrImpostaVideoDefault.Enabled = False
        ImpostaVideoEsternoDefault()
    End Sub


    ''' <summary>
    ''' Returns no promotion for OMG sales, for zero quantity, or when the unit price differs from
    ''' the article's list price, unless that list price is 0. Example: list price 20 and unit price
    ''' 15 give Nothing, while list price 0 and unit price 15 go on to the lookup. The list price
    ''' uses appNegozio and the Data field, while the lookup uses IDNegozio and dataScontrino.
    ''' </summary>
    Private Function getPromoRiga(Articolo As Articolo, TipoAzione As String, prezzoUnitario As Decimal, decAppQuantita As Decimal, dataScontrino As Date) As PromoArticolo.ArticoloPromo
        Dim prezzoVenditaArticolo As Decimal = Articolo.Prezzo(appNegozio.IDNegozio, Data)

        If TipoAzione = ScontrinoManager.TipoVendita.OMG.ToString OrElse decAppQuantita = 0 _
        OrElse (prezzoVenditaArticolo <> prezzoUnitario And Not prezzoVenditaArticolo = 0) Then Return Nothing


        Dim promo As PromoArticolo.ArticoloPromo = Nothing
        Try
            promo = PromoArticolo.getArticoloPromo(Articolo.Articolo, Articolo.Taglia, Articolo.Colore, Articolo.Anno, Articolo.Collezione, prezzoUnitario, dataScontrino, IDNegozio)
            ' The promo is kept when the line's quantity fits it as applicaPromo takes it: no more
            ' than quantitaVenduta (APPL. Prom. groups such lines) or an exact multiple of it.
            ' Example with quantitaVenduta 2: quantity 1, 2, 4 or -4 keeps it, while 3 drops it.
            If promo Is Nothing OrElse Math.Abs(decAppQuantita) > promo.quantitaVenduta AndAlso Not Math.Abs(decAppQuantita) Mod CType(promo.quantitaVenduta, Decimal) = 0 Then
                promo = Nothing
            End If
        Catch ex As Exception
            ' A failed promotion lookup is treated as no promotion, so the line is priced without
            ' one.
            promo = Nothing
        End Try
        Return promo


    End Function

End Class
