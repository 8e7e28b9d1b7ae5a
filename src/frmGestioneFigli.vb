' Lets the user split a parent article into child pieces, add, edit or delete them in a grid with
' running price and cost totals, and pass the resulting list to the articles manager on
' confirmation. The list lstFigli and the grid rows are kept in step. Additions go to both at
' once. Edits and deletions change only the grid, and RiCaricaFigli then rebuilds the list from
' it. The remaining-amount fields always show the parent's cost and price minus the grid totals,
' which is what is still unallocated. At load, a movement check and the parent's lock state decide
' whether editing is allowed; the result is stored in AbilitaPulsanti and used by the buttons and
' function keys.
Imports System.Data.Common

Public Class frmGestioneFigli
    ''' <summary>
    ''' Parent article, built by the constructor and read in Load, Conferma and the remaining-amount
    ''' calculations.
    ''' </summary>
    Private mArticoloPadre As DorvoRio.Manager.ArticoliManager.Articolo
    ''' <summary>
    ''' Pieces to pass to Esplodi. Load replaces this list with the parent's stored pieces, and from
    ''' then on it must mirror the grid's record rows.
    ''' </summary>
    Private lstFigli As List(Of DorvoRio.Manager.ArticoliManager.Spezzato) = Nothing
    Private lstGruppo As List(Of DorvoRio.fendalia.common.DesvarManager.DesVar)
    Private lstFamiglia As List(Of DorvoRio.fendalia.common.DesvarManager.DesVar)
    Private ARTMng As DorvoRio.Manager.ArticoliManager
    Private DVMng As DorvoRio.fendalia.common.DesvarManager
    Private lstDescTaglie As List(Of DorvoRio.fendalia.common.DesvarManager.DesVar)
    Private lstDescColore As List(Of DorvoRio.fendalia.common.DesvarManager.DesVar)
    ''' <summary>
    ''' Stays True unless Load finds movements for the article or sees it locked; it gates the F7 to
    ''' F10 keys and the enabling of add and delete.
    ''' </summary>
    Private AbilitaPulsanti As Boolean = True


    ''' <summary>
    ''' Carica le DesVar in una ComboBox
    ''' </summary>
    ''' <param name="Codice">Codice DesVar da caricare</param>
    ''' <param name="combo">ComboBox in cui caricare la DesVar</param>
    Private Sub CaricaDesVar(ByVal Codice As String, ByVal combo As Janus.Windows.EditControls.UIComboBox, Optional ByVal TipoSelezionato As String = "")
        ' Reads every entry for the code and remembers the one whose code equals TipoSelezionato;
        ' when no entry matches, a placeholder whose code and description both equal
        ' TipoSelezionato is appended, so the combo can still select that value.
        Dim lst As List(Of DorvoRio.fendalia.common.DesvarManager.DesVar) = DVMng.leggi(Codice, "")
        Dim selezionato As DorvoRio.fendalia.common.DesvarManager.DesVar = Nothing

        combo.Items.Clear()
        ' Items are DesVar objects, so these bindings make the combo show Descrizione and map
        ' SelectedValue to Codice.
        combo.DisplayMember = "Descrizione"
        combo.ValueMember = "Codice"

        For Each el As DorvoRio.fendalia.common.DesvarManager.DesVar In lst
            combo.Items.Add(el)
            If TipoSelezionato <> "" AndAlso TipoSelezionato = el.Codice Then selezionato = el
        Next

        If selezionato Is Nothing Then
            selezionato = New DorvoRio.fendalia.common.DesvarManager.DesVar(Codice, TipoSelezionato, TipoSelezionato, "", "")
            combo.Items.Add(selezionato)
        End If

        If selezionato IsNot Nothing Then combo.SelectedValue = selezionato.Codice

        selezionato = Nothing
        lst = Nothing
    End Sub

    ''' <summary>
    ''' Calcola e visualizza nel TotalRow della Griglia i Totali di Prezzo e Costo.
    ''' </summary>
    Private Sub VisualizzaTotali()

        ' Sums the column over the grid rows and writes it into the total row as text with two
        ' decimals; pieces priced 30 and 45.5 show "75.50".
        Dim PrezzoTotale As Decimal = CDec(gridFigli.GetTotal(gridFigli.RootTable.Columns("Prezzo"), Janus.Windows.GridEX.AggregateFunction.Sum))
        gridFigli.GetTotalRow().Cells("Prezzo").Text = PrezzoTotale.ToString("#0.00")
        Dim CostoTotale As Decimal = CDec(gridFigli.GetTotal(gridFigli.RootTable.Columns("Costo"), Janus.Windows.GridEX.AggregateFunction.Sum))
        gridFigli.GetTotalRow().Cells("Costo").Text = CostoTotale.ToString("#0.00")

    End Sub

    ''' <summary>
    ''' Asks for any needed confirmations, runs the split behind a wait splash and closes with OK;
    ''' answering No or a failure leaves the form open.
    ''' </summary>
    Private Sub Conferma()
        Dim sp As New frmSplashWait
        Try

            ' With pieces present, a whole article first needs explicit consent, then each
            ' mismatch between totals and the parent gets its own warning; any No returns before
            ' anything is saved.
            If lstFigli.Count > 0 Then
                If Me.mArticoloPadre.Tipo = Manager.ArticoliManager.Articolo.TipoArticolo.Intero Then
                    If Not frmMsgBox.MostraMessaggio("SEI SICURO DI VOLER ESPLODERE L'ARTICOLO?", DorvoRio.frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                        Return
                    End If
                End If

                Dim PrezzoTotale As Decimal = CDec(gridFigli.GetTotal(gridFigli.RootTable.Columns("Prezzo"), Janus.Windows.GridEX.AggregateFunction.Sum))
                Dim CostoTotale As Decimal = CDec(gridFigli.GetTotal(gridFigli.RootTable.Columns("Costo"), Janus.Windows.GridEX.AggregateFunction.Sum))
                ' For example, a parent priced 100 with pieces at 60 and 30 gives a total of 90,
                ' so the price warning appears; matching totals skip it silently.
                If mArticoloPadre.Prezzo <> PrezzoTotale Then
                    If Not frmMsgBox.MostraMessaggio("ATTENZIONE: la somma dei prezzi degli spezzati è diversa dal prezzo del completo!" & _
                                                         vbCr & "SEI SICURO DI VOLER SALVARE I DATI INSERITI?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                        Return
                    End If
                End If

                If Me.mArticoloPadre.Costo <> CostoTotale Then
                    If Not frmMsgBox.MostraMessaggio("ATTENZIONE: la somma dei costi degli spezzati è diversa dal costo del completo!" & _
                                                     vbCr & "SEI SICURO DI VOLER SALVARE I DATI INSERITI?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                        Return
                    End If
                End If


                ' The DoEvents calls around showing the splash let it paint before the blocking
                ' Esplodi call holds the UI thread.
                My.Application.DoEvents()
                Me.Cursor = Cursors.WaitCursor
                sp.Show(frmDorvoRio)
                sp.Update()
                My.Application.DoEvents()
                ' Passes the configured management type, the parent and the current list; the list
                ' must already reflect every grid edit, which RiCaricaFigli guarantees.
                ARTMng.Esplodi(Manager.CFGManager.TipoGestioneArticolo, mArticoloPadre, lstFigli)
                My.Application.DoEvents()
                sp.Close()
                sp.Dispose()
                sp = Nothing
            Else
                My.Application.DoEvents()
                Me.Cursor = Cursors.WaitCursor
                sp.Show(frmDorvoRio)
                sp.Update()
                My.Application.DoEvents()
                ARTMng.Esplodi(Manager.CFGManager.TipoGestioneArticolo, mArticoloPadre, lstFigli)
                My.Application.DoEvents()
                sp.Close()
                sp.Dispose()
                sp = Nothing
            End If
            ' Reached only if Esplodi did not throw; on an exception the message is shown and the
            ' dialog stays open for another try.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("frmGestioneFigli", "Errore nella Creazione degli articoli figli.", ex)
            frmMsgBox.MostraMessaggio("Errore nella Creazione degli articoli figli." & vbCrLf, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        Finally
            ' On success the splash is already disposed and set to Nothing, so this block acts
            ' only after an early Return or an exception.
            If sp IsNot Nothing Then
                sp.Close()
                sp.Dispose()
                sp = Nothing
            End If
        End Try
    End Sub

    Private Sub Annulla()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmGestioneFigli_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F10 confirms, F7 adds, F8 modifies and F9 deletes, each only when its button is enabled
        ' and editing is allowed; F4 cancels in every case.
        Select Case e.KeyCode
            Case Keys.F10
                If AbilitaPulsanti Then
                    Conferma()
                End If
            Case Keys.F7
                If btnAggiungiFiglio.Enabled And AbilitaPulsanti Then
                    AggiungiFiglio()
                End If
            Case Keys.F8
                If btnModifica.Enabled And AbilitaPulsanti Then
                    ModificaFiglio()
                End If
            Case Keys.F9
                If btnCancella.Enabled And AbilitaPulsanti Then
                    CancellaFiglio()
                End If

            Case Keys.F4
                Annulla()
        End Select
    End Sub

#Region "Funzioni di Load"

    ''' <summary>
    ''' Fills the header fields from the parent, loads its pieces into the grid and list, fills the
    ''' remaining amounts, then decides what editing is allowed.
    ''' </summary>
    Private Sub frmGestioneFigli_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        If mArticoloPadre IsNot Nothing Then
            edArticolo.Text = mArticoloPadre.Articolo
            ' Colour and size codes are shown as descriptions from the lists loaded in the
            ' constructor, falling back to the raw code.
            edColore.Text = descrizioneColore(mArticoloPadre.Colore)
            edTaglia.Text = descrizioneTaglia(mArticoloPadre.Taglia)
            edDescrizione.Text = mArticoloPadre.Descrizione
            edCosto.Text = mArticoloPadre.Costo.ToString
            edPrezzo.Text = mArticoloPadre.Prezzo.ToString
            chkContinuativo.Checked = mArticoloPadre.Continuativo = "Y"

            ' Replaces the empty list made by the constructor with the parent's stored pieces.
            lstFigli = mArticoloPadre.leggiSpezzati

            For Each sp As DorvoRio.Manager.ArticoliManager.Spezzato In lstFigli
                ' The order must match the grid columns Descrizione, Costo, Prezzo, Quantita,
                ' Categoria, because RiCaricaFigli reads them back by those names.
                gridFigli.AddItem(New Object() {sp.Descrizione, sp.Costo, sp.Prezzo, sp.Quantita, sp.Categoria})
            Next
            Me.VisualizzaTotali()
            Dim PrezzoTotale As Decimal = CDec(gridFigli.GetTotal(gridFigli.RootTable.Columns("Prezzo"), Janus.Windows.GridEX.AggregateFunction.Sum))
            Dim CostoTotale As Decimal = CDec(gridFigli.GetTotal(gridFigli.RootTable.Columns("Costo"), Janus.Windows.GridEX.AggregateFunction.Sum))
            ' Remaining cost example: parent cost 50 with pieces at 20 and 15 gives 35, so this
            ' shows 15.00 as the suggested cost of the next piece.
            edCostoFiglio.Text = (mArticoloPadre.Costo - CostoTotale).ToString("#0.00")
            edPrezzoFiglio.Text = (mArticoloPadre.Prezzo - PrezzoTotale).ToString("#0.00")

            ' The movement check runs only when pieces already exist; with none, AbilitaPulsanti
            ' stays True and the buttons keep their designer state.
            If lstFigli IsNot Nothing AndAlso lstFigli.Count > 0 Then
                ' True when no qualifying movements exist for the article code, so pieces may
                ' still be added or deleted; an error in the check yields False and locks editing.
                AbilitaPulsanti = ArticoloMovimentato(mArticoloPadre.Articolo)
                btnAggiungiFiglio.Enabled = AbilitaPulsanti
                btnCancella.Enabled = AbilitaPulsanti

                edCostoFiglio.Enabled = True
                edPrezzoFiglio.Enabled = True
                edDescrizioneFiglio.Enabled = AbilitaPulsanti

                ' Modify stays off until a record row is selected, which SelectionChanged handles.
                btnModifica.Enabled = False
                btnOK.Enabled = True
            End If

            ' A locked parent overrides all earlier choices and also disables confirmation.
            If mArticoloPadre.LockArticolo = Manager.ArticoliManager.Articolo.StatoLockArticolo.Bloccato Then
                AbilitaPulsanti = False
                btnOK.Enabled = AbilitaPulsanti
                btnAggiungiFiglio.Enabled = AbilitaPulsanti
                btnCancella.Enabled = AbilitaPulsanti
                btnModifica.Enabled = AbilitaPulsanti
            End If
        End If
    End Sub

    ''' <summary>
    ''' Counts Movimento rows joined to Articolo by article code with Categoria greater than zero
    ''' and returns True only when the count is zero; any exception returns False.
    ''' </summary>
    Private Function ArticoloMovimentato(ByVal Articolo As String) As Boolean
        Try
            Using cmd As DbCommand = MyCastDB.NuovoCommand("SELECT COUNT(Movimento.IDArticolo) AS Expr1 FROM Articolo INNER JOIN Movimento ON Articolo.IDArticolo = Movimento.IDArticolo WHERE (Movimento.Categoria > 0) AND (Articolo.Articolo = @Articolo)")
            ' The parameter is declared as text of length 50 and given its value once the
            ' connection is open.
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", MyCastDB.tipiDati.Testo, 50))
            Using cn As DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
                cmd.Connection = cn
                cmd.Parameters("@Articolo").Value = Articolo
                Return (CInt(cmd.ExecuteScalar) = 0)
            End Using
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region


    ''' <summary>
    ''' Aggiunge Figli alla Lista
    ''' </summary>
    Private Sub AggiungiFiglio()
        ' Checks in order: a missing description stops the addition, while a zero cost or price
        ' asks whether to continue; on a stop, the offending field turns yellow and gets focus,
        ' and nothing is added.
        If edDescrizioneFiglio.Text = "" Then
            frmMsgBox.MostraMessaggio("DESCRIZIONE Articolo NON IMPOSTATA.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            edDescrizioneFiglio.BackColor = Color.Yellow
            edDescrizioneFiglio.Focus()
        ElseIf CDec(edCostoFiglio.Text) = 0 AndAlso Not frmMsgBox.MostraMessaggio("COSTO Articolo NON IMPOSTATO." & vbCrLf & vbCrLf & _
                        "Proseguire?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
            edCostoFiglio.BackColor = Color.Yellow
            edCostoFiglio.Focus()
        ElseIf CDec(edPrezzoFiglio.Text) = 0 AndAlso Not frmMsgBox.MostraMessaggio("PREZZO Articolo NON IMPOSTATO." & vbCrLf & vbCrLf & _
                                "Proseguire?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
            edPrezzoFiglio.BackColor = Color.Yellow
            edPrezzoFiglio.Focus()
        Else
            Try
                ' The new piece takes the parent's id, the cost and price from the editors' Value,
                ' zeros for the other numeric arguments and -1 as the last one.
                Dim sp As New DorvoRio.Manager.ArticoliManager.Spezzato(mArticoloPadre.IdArticolo, edDescrizioneFiglio.Text, CDec(edCostoFiglio.Value), CDec(edPrezzoFiglio.Value), 0, 0, 0, 0, 0, 0, -1)
                lstFigli.Add(sp)
                ' The grid row gets 0 in Categoria, so after a later rebuild from the grid that
                ' piece carries 0 there rather than -1.
                gridFigli.AddItem(New Object() {sp.Descrizione, sp.Costo, sp.Prezzo, sp.Quantita, 0})
                Me.VisualizzaTotali()
                ' Clears the description and refills the remaining amounts, so the editors suggest
                ' the rest of the parent's cost and price for the next piece.
                edDescrizioneFiglio.Text = ""
                Dim PrezzoTotale As Decimal = CDec(gridFigli.GetTotal(gridFigli.RootTable.Columns("Prezzo"), Janus.Windows.GridEX.AggregateFunction.Sum))
                Dim CostoTotale As Decimal = CDec(gridFigli.GetTotal(gridFigli.RootTable.Columns("Costo"), Janus.Windows.GridEX.AggregateFunction.Sum))
                edCostoFiglio.Text = (mArticoloPadre.Costo - CostoTotale).ToString("#0.00")
                edPrezzoFiglio.Text = (mArticoloPadre.Prezzo - PrezzoTotale).ToString("#0.00")
            Catch ex As Exception
                fendalia.common.MyLog.SystemError("frmGestioneFigli", "Errore nell'aggiunta degli articoli figli.", ex)
                frmMsgBox.MostraMessaggio("Errore nella Creazione degli articoli figli:" & vbCrLf & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Writes the editors' description, price and cost into the current record row, keeping its
    ''' Quantita and Categoria, then updates totals and the list.
    ''' </summary>
    Private Sub ModificaFiglio()
        If gridFigli.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then
            gridFigli.GetRow.BeginEdit()
            gridFigli.GetRow.Cells("Descrizione").Value = edDescrizioneFiglio.Text
            gridFigli.GetRow.Cells("Prezzo").Value = CDec(edPrezzoFiglio.Text)
            gridFigli.GetRow.Cells("Costo").Value = CDec(edCostoFiglio.Text)
            gridFigli.GetRow.EndEdit()
            Me.VisualizzaTotali()

            ' The edit changed only the grid, so the list is rebuilt to match it.
            Me.RiCaricaFigli()
        End If
    End Sub

    ''' <summary>
    ''' Cancella un Figlio dalla Lista
    ''' </summary>
    Private Sub CancellaFiglio()
        ' Deletes the current record row, skipping the total row, then rebuilds the list from what
        ' remains.
        If gridFigli.GetRow() IsNot Nothing AndAlso gridFigli.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then
            gridFigli.GetRow.Delete()
            Me.RiCaricaFigli()
        End If
    End Sub

    ''' <summary>
    ''' Ricarica lstFigli con i dati della Grid
    ''' </summary>
    Private Sub RiCaricaFigli()
        ' Rebuilds the list from scratch using only record rows; Quantita and Categoria come from
        ' the cells and the other numeric arguments are zero.
        lstFigli.Clear()
        For Each row As Janus.Windows.GridEX.GridEXRow In gridFigli.GetRows()
            If row.RowType = Janus.Windows.GridEX.RowType.Record Then
                lstFigli.Add(New DorvoRio.Manager.ArticoliManager.Spezzato(mArticoloPadre.IdArticolo, CStr(row.Cells("Descrizione").Value), CDec(row.Cells("Costo").Value), CDec(row.Cells("Prezzo").Value), 0, 0, 0, 0, 0, CDec(row.Cells("Quantita").Value), CLng(row.Cells("Categoria").Value)))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Dato un codice di una DesVar e una Lista restituisce la Descrizione
    ''' </summary>
    ''' <param name="Codice">Codice da Cercare nella Lista</param>
    ''' <param name="lstDV">Lista in cui cercare</param>
    ''' <returns>Descrizione estratta dalla Lista se trovato il codice altrimenti passa il codice</returns>
    Private Function CaricaDescrizione(ByVal Codice As String, ByVal lstDV As List(Of DorvoRio.fendalia.common.DesvarManager.DesVar)) As String
        ' Linear search that returns the first matching description; a Nothing list or no match
        ' returns the code itself.
        If lstDV Is Nothing = False Then
            For Each dv As DorvoRio.fendalia.common.DesvarManager.DesVar In lstDV
                If dv.Codice = Codice Then
                    Return dv.Descrizione
                End If
            Next
        End If
        Return Codice
    End Function

    ''' <summary>
    ''' Loads the lookup lists before the parent, so Load can translate size and colour codes, then
    ''' loads the parent by its id.
    ''' </summary>
    Public Sub New(ByVal IDArticoloPadre As String, ByVal appTipoGestione As DorvoRio.Manager.ArticoliManager.TipoGestione)
        MyBase.New()
        Me.InitializeComponent()
        Me.ARTMng = New Manager.ArticoliManager(appTipoGestione)
        Me.DVMng = New fendalia.common.DesvarManager

        lstGruppo = DVMng.leggi("GRP", "")
        lstFamiglia = DVMng.leggi("FAM", "")
        lstDescTaglie = DVMng.leggi("TAGLIA", "")
        lstDescColore = DVMng.leggi("COLORE", "")

        Me.lstFigli = New List(Of Manager.ArticoliManager.Spezzato)
        mArticoloPadre = New Manager.ArticoliManager.Articolo(IDArticoloPadre)
    End Sub

    Public Sub New(ByVal ArticoloPadre As String, ByVal TagliaPadre As String, ByVal ColorePadre As String, ByVal appTipoGestione As DorvoRio.Manager.ArticoliManager.TipoGestione)
        MyBase.New()
        Me.InitializeComponent()
        Me.ARTMng = New Manager.ArticoliManager(appTipoGestione)
        Me.DVMng = New fendalia.common.DesvarManager

        lstGruppo = DVMng.leggi("GRP", "")
        lstFamiglia = DVMng.leggi("FAM", "")
        lstDescTaglie = DVMng.leggi("TAGLIA", "")
        lstDescColore = DVMng.leggi("COLORE", "")

        Me.lstFigli = New List(Of Manager.ArticoliManager.Spezzato)
        ' An empty size or colour is replaced by the configured default before the parent is built
        ' from code, size and colour.
        If TagliaPadre Is Nothing OrElse TagliaPadre = "" Then TagliaPadre = Manager.CFGManager.TagliaDefault
        If ColorePadre Is Nothing OrElse ColorePadre = "" Then ColorePadre = Manager.CFGManager.ColoreDefault
        mArticoloPadre = New Manager.ArticoliManager.Articolo(ArticoloPadre, TagliaPadre, ColorePadre, "", "")
    End Sub

    Private Sub btnAggiungiFiglio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAggiungiFiglio.Click
        AggiungiFiglio()
    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Annulla()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Conferma()
    End Sub

    Private Sub uiPanel0Container_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uiPanel0Container.Click
    End Sub

    Private Sub btnModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModifica.Click
        ModificaFiglio()
    End Sub

    ''' <summary>
    ''' A selected record row copies its values into the editors and allows modify and delete but
    ''' not add; with no record row selected, the editors reset to the remaining amounts and add
    ''' becomes allowed if editing is permitted.
    ''' </summary>
    Private Sub gridFigli_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gridFigli.SelectionChanged
        Dim st As Boolean = True

        ' Checks that the grid has rows before reading the type of the current row.
        If gridFigli.GetRows.Length > 0 AndAlso gridFigli.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then
            edDescrizioneFiglio.Text = gridFigli.GetValue("Descrizione").ToString()
            edPrezzoFiglio.Text = gridFigli.GetValue("Prezzo").ToString()
            edCostoFiglio.Text = gridFigli.GetValue("Costo").ToString()

            btnModifica.Enabled = True
            btnCancella.Enabled = st And AbilitaPulsanti
            btnAggiungiFiglio.Enabled = False
        Else
            btnModifica.Enabled = False
            btnCancella.Enabled = False
            btnAggiungiFiglio.Enabled = st And AbilitaPulsanti

            Dim PrezzoTotale As Decimal = CDec(gridFigli.GetTotal(gridFigli.RootTable.Columns("Prezzo"), Janus.Windows.GridEX.AggregateFunction.Sum))
            Dim CostoTotale As Decimal = CDec(gridFigli.GetTotal(gridFigli.RootTable.Columns("Costo"), Janus.Windows.GridEX.AggregateFunction.Sum))
            edCostoFiglio.Text = (mArticoloPadre.Costo - CostoTotale).ToString("#0.00")
            edPrezzoFiglio.Text = (mArticoloPadre.Prezzo - PrezzoTotale).ToString("#0.00")
            edDescrizioneFiglio.Text = ""
        End If

        Me.VisualizzaTotali()
    End Sub

    Private Sub btnCancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancella.Click
        CancellaFiglio()
    End Sub

    ''' <summary>
    ''' Returns the description of the first size entry with this code, or the code itself when none
    ''' matches.
    ''' </summary>
    Private Function descrizioneTaglia(ByVal codiceTaglia As String) As String

        For Each tg As DorvoRio.fendalia.common.DesvarManager.DesVar In lstDescTaglie
            If tg.Codice = codiceTaglia Then
                Return tg.Descrizione
            End If
        Next

        Return codiceTaglia

    End Function

    ''' <summary>
    ''' Returns the description of the first colour entry with this code, or the code itself when
    ''' none matches.
    ''' </summary>
    Private Function descrizioneColore(ByVal codiceColore As String) As String

        For Each cs As DorvoRio.fendalia.common.DesvarManager.DesVar In lstDescColore
            If cs.Codice = codiceColore Then
                Return cs.Descrizione
            End If
        Next

        Return codiceColore

    End Function

End Class
