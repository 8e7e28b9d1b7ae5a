' Edits article promotions as one header (gridPromo, bound to ArticoliPromoTBindingSource), its
' article rows (gridRighe) and the shops it is enabled for (grdNegozi, stored in the Accesso
' table). Changing the selected header copies its fields into the editors, reloads its rows by
' header ID, checks its shops and then runs the price recalculation once. Editor changes
' recalculate the promo price and write the editor values back into the in-memory header row
' through AssegnaTestata. Saving writes the header from the editors, deletes rows flagged
' eliminato, inserts rows with negative IDs and rewrites the shop rows. Two flags,
' blnRicalcoloAutomatico and blnCambioInCorso, stop the recalculation and write-back while the
' editors are being filled.
Imports System.Data.Common
Imports DorvoRio.PromoArticoli

Public Class viewArticoliPromo
    Inherits viewBase
    'Variabili private

    Private IDTSel As Integer = 0
    ''' <summary>
    ''' While False, calcolaPrzPromo and AssegnaTestata do nothing. The constructor and the start of
    ''' each selection change set it False, and the selection change's Finally sets it True.
    ''' </summary>
    Private blnRicalcoloAutomatico As Boolean

    ''' <summary>
    ''' While True, AssegnaCampi skips its work and AssegnaTestata does not write to the header row.
    ''' It is set during AssegnaCampi and around the final recalculation of a selection change.
    ''' </summary>
    Private blnCambioInCorso As Boolean

    'Metodi Privati


    Private Sub viewPromoArticoli_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Grid column defaults and permissions are not set here but in VistaCaricata, which runs
        ' once the main form raises LoadedObjectView for this view.
        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
        caricaDefinizioniArticoli()
        CaricaNegozi()
        AddHandler frmDorvoRio.objCurrentView.LoadedObjectView, AddressOf VistaCaricata
    End Sub

    Private Sub CaricaNegozi()
        Dim gestoreNegozi As New Manager.NegoziManager

        Try
            Dim listanegozi As List(Of Manager.NegoziManager.Negozio)
            ' Both settings are compared in upper case, so "server" also matches. Only when both
            ' are SERVER are all shops listed; any other setup shows only the configured shop.
            If Manager.CFGManager.Modalita.ToUpper = "SERVER" AndAlso Manager.CFGManager.IDNegozio.ToUpper = "SERVER" Then
                listanegozi = gestoreNegozi.ListaNegozi(False, False)
            Else
                listanegozi = New List(Of Manager.NegoziManager.Negozio)
                listanegozi.Add(gestoreNegozi.leggiNegozio(Manager.CFGManager.IDNegozio))
            End If
            grdNegozi.DataSource = listanegozi
            listanegozi = Nothing
            gestoreNegozi = Nothing
        Catch ex As Exception
            ' Load failures are shown to the user and leave grdNegozi unbound.
            frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End Try
    End Sub
    Private Sub VistaCaricata(vista As String)
        ' Contains is a substring test, so any reported view name that includes this form's name
        ' runs the setup.
        If vista.Contains(Me.Name) Then
            Try
                frmDorvoRio.VisualStyleManager1.AddControl(Me, True)
                ' These defaults fill rows typed directly into the grid: ID 0, so they are neither
                ' counted as pending by controllaDatiDaSalvare nor inserted by salva, and IDT set
                ' to the header selected at this moment.
                gridRighe.RootTable.Columns("ID").DefaultValue = 0
                gridRighe.RootTable.Columns("IDT").DefaultValue = IDTSel
                gridRighe.RootTable.Columns("Articolo").DefaultValue = Nothing
                If Manager.CFGManager.LunghezzaMaxCodiceArticolo > 0 Then
                    ' Set only when a code length is configured, and then the larger of code and
                    ' barcode length is used, e.g. 10 and 13 give 13, so a full barcode can be
                    ' typed.
                    gridRighe.RootTable.Columns("Articolo").MaxLength = Math.Max(Manager.CFGManager.LunghezzaMaxCodiceArticolo, Manager.CFGManager.LunghezzaMaxBarcode)
                End If
                ' When size and colour are disabled, new rows take the configured defaults and the
                ' columns are hidden, because the user can no longer enter them.
                gridRighe.RootTable.Columns("Taglia").DefaultValue = If(Manager.CFGManager.DisabilitaTagliaColore, Manager.CFGManager.TagliaDefault, Nothing)
                gridRighe.RootTable.Columns("Colore").DefaultValue = If(Manager.CFGManager.DisabilitaTagliaColore, Manager.CFGManager.ColoreDefault, Nothing)
                gridRighe.RootTable.Columns("Anno").DefaultValue = "CC"
                gridRighe.RootTable.Columns("Stagione").DefaultValue = "C"
                gridRighe.RootTable.Columns("UserIns").DefaultValue = My.User.Name
                ' Now() is evaluated once here, so every row added later carries the time this
                ' setup ran, not the time it was added.
                gridRighe.RootTable.Columns("DataIns").DefaultValue = Now()
                gridRighe.RootTable.Columns("UserMod").DefaultValue = My.User.Name
                gridRighe.RootTable.Columns("DataMod").DefaultValue = Now()
                If Manager.CFGManager.DisabilitaTagliaColore Then
                    gridRighe.RootTable.Columns("Taglia").Visible = False
                    gridRighe.RootTable.Columns("Colore").Visible = False
                End If
                If Manager.CFGManager.DisabilitaStagione Then
                    gridRighe.RootTable.Columns("Anno").Visible = False
                    gridRighe.RootTable.Columns("Stagione").Visible = False
                End If
                caricaPromozioni(chkAttive.Checked)


                ' AndAlso binds tighter than OrElse, so editing is locked for every user in CLIENT
                ' mode, and in SERVER mode only for operator users.
                If (Manager.CFGManager.Modalita.ToUpper = "CLIENT" OrElse Manager.CFGManager.Modalita.ToUpper = "SERVER" AndAlso fendalia.common.CurrentUser.GetInstance.Tipo = fendalia.common.CurrentUser.TipoUtente.operatore) Then
                    cmdNuovo.Enabled = Janus.Windows.UI.InheritableBoolean.[False]
                    cmdCancella.Enabled = Janus.Windows.UI.InheritableBoolean.[False]
                    cmdViewManager.Commands("cmdSalva").Enabled = Janus.Windows.UI.InheritableBoolean.[False]
                    btnOK.Enabled = False
                    btnAggiungiArticolo.Enabled = False
                    btnRimuoviArticolo.Enabled = False
                End If

            Catch ex As Exception
                ' Errors are logged only; the view stays open with whatever part of the setup had
                ' already run.
                fendalia.common.MyLog.SystemError("viewCreaPromo", "Errore in VistaCaricata", ex)
            End Try
        End If
    End Sub

    Private Sub caricaDefinizioniArticoli()
        Dim desvarManager As New fendalia.common.DesvarManager
        ' Each dropdown is bound to the list read with its own code (MAR, REP, GRP, FAM, TAGLIA,
        ' COLORE) under the matching data member name.
        DirectCast(gridRighe.DropDowns("Marchio"), Janus.Windows.GridEX.GridEX).SetDataBinding(desvarManager.leggi("MAR", ""), "Marchio")
        DirectCast(gridRighe.DropDowns("Reparto"), Janus.Windows.GridEX.GridEX).SetDataBinding(desvarManager.leggi("REP", ""), "Reparto")
        DirectCast(gridRighe.DropDowns("Gruppo"), Janus.Windows.GridEX.GridEX).SetDataBinding(desvarManager.leggi("GRP", ""), "Gruppo")
        DirectCast(gridRighe.DropDowns("Famiglia"), Janus.Windows.GridEX.GridEX).SetDataBinding(desvarManager.leggi("FAM", ""), "Famiglia")
        DirectCast(gridRighe.DropDowns("Taglia"), Janus.Windows.GridEX.GridEX).SetDataBinding(desvarManager.leggi("TAGLIA", ""), "Taglia")
        DirectCast(gridRighe.DropDowns("Colore"), Janus.Windows.GridEX.GridEX).SetDataBinding(desvarManager.leggi("COLORE", ""), "Colore")
        desvarManager = Nothing
    End Sub

    Public Sub New()

        Try
            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
            Me.blnRicalcoloAutomatico = False
            frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        Catch ex As Exception
            ' A failure during construction is logged and not rethrown, so the caller still gets
            ' an instance.
            fendalia.common.MyLog.SystemError("viewPromoArticoli", "Errore in creazione finestra", ex)
        End Try
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' salva reports its own errors, so the message is shown only on success.
        If salva() Then
            frmMsgBox.MostraMessaggio("Dati correttamente salvati.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
        End If
    End Sub
    Private Sub nuovo(blnDaFormPrincipale As Boolean)
        Try
            Using nuovaPromoPL As New frmNuovaPromoArticoli
                ' The dialog creates the promotion itself; on OK the headers are reloaded and the
                ' binding source moves to its last row.
                If nuovaPromoPL.ShowDialog(Me) = DialogResult.OK Then
                    'Carico nuovamente l'elenco delle promo presenti
                    caricaPromozioni(chkAttive.Checked)
                    ArticoliPromoTBindingSource.MoveLast()
                End If
            End Using
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("viewCreaPromo", "Errore in creazione nuova Promo", ex)
        End Try

    End Sub

    Private Sub cmdViewManager_CommandClick(sender As Object, e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles cmdViewManager.CommandClick
        ' The command keys map to save, new and delete; cmdSalva shows its message only when salva
        ' returns True.
        Select Case e.Command.Key
            Case "cmdSalva"
                If salva() Then
                    frmMsgBox.MostraMessaggio("Dati salvati.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, Nothing, Nothing)
                End If
            Case "cmdNuovo"
                nuovo(False)
            Case "cmdCancella"
                cancella()
        End Select
    End Sub

    ''' <summary>
    ''' Deletes the selected article rows after confirmation. Saved rows are only flagged eliminato,
    ''' and salva later deletes them from the database; a row still in the new-record position is
    ''' simply cancelled.
    ''' </summary>
    Private Sub cancellaRiga()
        ' A pending edit is cancelled first, so it is not committed when the loop below moves the
        ' current row.
        gridRighe.CancelCurrentEdit()
        ' The selection is copied into a list before the loop, because the loop moves the current
        ' row with each step.
        Dim listaSelezione As New List(Of Janus.Windows.GridEX.GridEXRow)
        For Each sel As Janus.Windows.GridEX.GridEXSelectedItem In gridRighe.SelectedItems
            listaSelezione.Add(sel.GetRow)
        Next

        Dim blnEsito As Boolean = False
        ' The prompt wording follows the number of selected rows; the default button is No.
        If listaSelezione.Count > 1 Then
            blnEsito = frmMsgBox.MostraMessaggio("Cancello le righe selezionate?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing)
        Else
            blnEsito = frmMsgBox.MostraMessaggio("Cancello la riga selezionata?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing)
        End If
        If blnEsito Then
            For Each r As Janus.Windows.GridEX.GridEXRow In listaSelezione
                gridRighe.Row = r.Position
                If gridRighe.GetRow.RowType = Janus.Windows.GridEX.RowType.Record Then
                    gridRighe.GetRow.BeginEdit()
                    gridRighe.GetRow.Cells("eliminato").Value = True
                    gridRighe.GetRow.EndEdit()
                ElseIf gridRighe.GetRow.RowType = Janus.Windows.GridEX.RowType.NewRecord Then
                    gridRighe.GetRow.CancelEdit()
                End If
            Next
        End If
    End Sub
    Private Sub gridPromo_CurrentCellChanging(sender As Object, e As Janus.Windows.GridEX.CurrentCellChangingEventArgs) Handles gridPromo.CurrentCellChanging
        ' Acts only when the user moves to a different header row and there are article rows still
        ' to save.
        If gridPromo.GetRow IsNot Nothing AndAlso e.Row IsNot Nothing Then
            If e.Row.AbsolutePosition <> gridPromo.GetRow.AbsolutePosition Then
                'qui mando il messaggio se voglio salvare
                If controllaDatiDaSalvare() Then
                    frmDorvoRio.segnalaErrore(Nothing)
                    If frmMsgBox.MostraMessaggio("I dati correnti sono stati modificati." & vbCrLf & "Vuoi salvare i dati modificati?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si, Nothing, Nothing) Then
                        ' Answering Yes cancels the move and saves the current header. Answering
                        ' No lets the move go ahead, and the selection change then refills the
                        ' article rows for the new header.
                        e.Cancel = True
                        salva()
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub gridPromo_FilterApplied(sender As Object, e As EventArgs) Handles gridPromo.FilterApplied
        ' After a filter, the last remaining header becomes current.
        gridPromo.MoveLast()
    End Sub

    ''' <summary>
    ''' Counts article rows with a negative ID (rows added by VisualizzaArticoloScelto and not yet
    ''' saved) plus rows flagged eliminato. For example, 2 new rows and 1 flagged row give 3, so the
    ''' result is True. Header edits are not part of this check.
    ''' </summary>
    Private Function controllaDatiDaSalvare() As Boolean
        Dim filtro As New Janus.Windows.GridEX.GridEXFilterCondition(gridRighe.RootTable.Columns("ID"), Janus.Windows.GridEX.ConditionOperator.LessThan, 0)
        Dim nuovi As Integer = CInt(gridRighe.GetTotal(gridRighe.RootTable.Columns("ID"), Janus.Windows.GridEX.AggregateFunction.Count, filtro))

        Dim filtroElim As New Janus.Windows.GridEX.GridEXFilterCondition(gridRighe.RootTable.Columns("eliminato"), Janus.Windows.GridEX.ConditionOperator.Equal, True)

        Dim elimNuovo As Integer = CInt(gridRighe.GetTotal(gridRighe.RootTable.Columns("eliminato"), Janus.Windows.GridEX.AggregateFunction.Count, filtroElim))

        Return nuovi + elimNuovo > 0
    End Function

    Private Sub gridPromo_SelectionChanged(sender As Object, e As EventArgs) Handles gridPromo.SelectionChanged
        ' Both flags are cleared so the editor ValueChanged events raised while loading the header
        ' neither recalculate nor write back into the row.
        Me.blnRicalcoloAutomatico = False
        Me.blnCambioInCorso = False
        Try


            Try
                Dim testata As PromoArticoli.ArticoliPromoTRow = Nothing

                If ArticoliPromoTBindingSource.Current IsNot Nothing Then
                    testata = DirectCast(ArticoliPromoTBindingSource.Current, DataRowView).Row
                    Me.IDTSel = testata.ID
                Else
                    ' -1 is used for no selection, so the fill below loads no rows for a missing
                    ' header.
                    Me.IDTSel = -1
                End If

                Me.edID.Text = IDTSel
                ' AssegnaCampi runs with blnCambioInCorso False, as set above, and sets that flag
                ' itself while it fills the editors.
                If IDTSel <> -1 Then AssegnaCampi(testata)
                gridRighe.RootTable.Columns("IDT").DefaultValue = IDTSel
                ' The requested amount is reset to 0 so calcolaPrzPromo seeds it from the header's
                ' promo total, which AssegnaCampi just put in edImportoPromo.
                edImportoPromoRichiesto.Value = 0.0

                ' Replaces the article rows in the dataset with those of the selected header.
                Me.ArticoliPromoDTableAdapter.FillByIDT(Me.PromoArticoli.ArticoliPromoD, IDTSel)

                gridRighe.Refetch()
                gridRighe.Refresh()

                ' The fcPrezzo format condition compares row prices with the header's sale price;
                ' edPrzVendita_ValueChanged updates it as well.
                gridRighe.RootTable.FormatConditions("fcPrezzo").Value1 = CDec(edPrzVendita.Value)

                'Visualizzazione dei negozi
                Selezionanegozi()
            Catch ex As Exception
                frmDorvoRio.segnalaErrore(ex.Message)
                fendalia.common.MyLog.SystemError("viewCreaPromo", "Errore nel cambio di selezione nelle celle", ex)
            End Try
        Finally
            ' The recalculation runs once with both flags True: prices and quantities are
            ' refreshed in the editors, but AssegnaTestata does not write them into the row, so
            ' merely selecting a header does not change its data.
            Me.blnRicalcoloAutomatico = True
            Me.blnCambioInCorso = True
            calcolaPrzPromo()
            Me.blnCambioInCorso = False
        End Try
    End Sub

    ''' <summary>
    ''' Copies the header row into the editors. Any exception stops the copy, and the remaining
    ''' editors keep their previous values. The Finally always clears blnCambioInCorso, even when it
    ''' was already True on entry from the selection change.
    ''' </summary>
    Private Sub AssegnaCampi(testata As ArticoliPromoTRow)
        If Not Me.blnCambioInCorso Then
            Try
                ' Set while the editors change, so their TextChanged handlers call AssegnaTestata
                ' without writing half-copied values into the row.
                blnCambioInCorso = True
                Me.edCodice.Text = testata.Codice
                Me.edDescrizione.Text = testata.Descrizione
                Me.edPrzPromo.Value = testata.PrzPromo
                Me.edPrzVendita.Value = testata.PrzVendita
                Me.edQtaPromo.Value = testata.QtaPromo
                Me.edQtaVendita.Value = testata.QtaVendita
                Me.edImportoPromo.Value = testata.PrzTotPromo
                Me.edImportoVendita.Value = testata.PrzTotVendita
                Me.ccInizioValidita.Value = testata.InizioValidita
                Me.ccFineValidita.Value = testata.FineValidita
            Catch ex As Exception
            Finally
                Me.blnCambioInCorso = False
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shows which shops the selected header is enabled for. Every shop is checked first, and only
    ''' when Accesso holds rows with Accesso=1 for this key is the stored list applied. A header
    ''' with no stored rows therefore shows all shops checked.
    ''' </summary>
    Private Sub Selezionanegozi()
        Dim gestoreNegozi As New Manager.NegoziManager
        ' The connection comes already open and is disposed in the Finally below, on success or
        ' failure.
        Dim codaTo As DbConnection = fendalia.common.SQLDatabase.getDefaultOpenConnection
        Try
            Dim cmSelectAbilitati As DbCommand = MyCastDB.NuovoCommand("SELECT [IDNegozio] FROM [Accesso] " & _
                                                                       "WHERE Tabella='PromoArticoli' AND Chiave=@Chiave AND Accesso=1")
            cmSelectAbilitati.Connection = codaTo
            cmSelectAbilitati.Parameters.Add(MyCastDB.NuovoParametro("@Chiave", MyCastDB.tipiDati.Intero, 50))
            cmSelectAbilitati.Parameters("@Chiave").Value = Me.IDTSel

            For Each r As Janus.Windows.GridEX.GridEXRow In grdNegozi.GetRows()
                r.CheckState = Janus.Windows.GridEX.RowCheckState.Checked
            Next
            grdNegozi.SelectedItems.Clear()
            Try

                Dim drAbilitati As DbDataReader = cmSelectAbilitati.ExecuteReader()
                Dim ListaNegoziSelezionati As New List(Of String)
                Do While drAbilitati.Read
                    ' The first column, IDNegozio, is read as a string, so it must be a text
                    ' column.
                    ListaNegoziSelezionati.Add(drAbilitati.GetString(0))
                Loop
                If grdNegozi.GetRows.Length > 0 And ListaNegoziSelezionati.Count > 0 Then
                    gestoreNegozi.ImpostaSelezionatiSuGriglia(grdNegozi, grdNegozi.CurrentTable.Columns("Negozio").Index, ListaNegoziSelezionati)
                End If
            Catch ex As Exception
                ' A query failure is logged; the grid keeps the all-checked state set above.
                fendalia.common.MyLog.SystemError("viewCreaPromo", "Errore nella selezione dei negozi abilitati", ex)
            End Try
            grdNegozi.Refresh()
        Finally
            If codaTo IsNot Nothing Then codaTo.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the shop access rows of the selected header: the existing rows for the key are
    ''' deleted, then one row with Accesso=1 is inserted for each checked shop.
    ''' </summary>
    Private Sub ImpostaNegozi()
        Dim codaTo As DbConnection = fendalia.common.SQLDatabase.getDefaultOpenConnection
        Try
            'Cancello gli attuali abilitati
            Dim cmDelAbilitati As DbCommand = MyCastDB.NuovoCommand("DELETE FROM [Accesso] WHERE [Tabella]='PromoArticoli' AND [Chiave] = @Chiave")
            cmDelAbilitati.Connection = codaTo
            cmDelAbilitati.Parameters.Add(MyCastDB.NuovoParametro("@Chiave", MyCastDB.tipiDati.Intero, 50))
            cmDelAbilitati.Parameters("@Chiave").Value = Me.IDTSel

            ' An error from this first delete reaches salva's handler; errors inside the inner
            ' block below are only logged, so salva still returns True.
            cmDelAbilitati.ExecuteNonQuery()

            Dim cmInsAbilitati As DbCommand = MyCastDB.NuovoCommand("INSERT INTO [Accesso] ([Tabella],[Chiave],[IDNegozio],[Accesso]) VALUES ('PromoArticoli',@Chiave,@IDNegozio,1)")
            cmInsAbilitati.Connection = codaTo
            cmInsAbilitati.Parameters.Add(MyCastDB.NuovoParametro("@Chiave", MyCastDB.tipiDati.Intero, 50))
            cmInsAbilitati.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
            cmInsAbilitati.Parameters("@Chiave").Value = Me.IDTSel
            Try
                cmDelAbilitati.ExecuteNonQuery()
                Dim abilitati As List(Of String) = RitornaListaNegozi()
                For Each idNegozioAbilitato As String In abilitati
                    cmInsAbilitati.Parameters("@IDNegozio").Value = idNegozioAbilitato
                    cmInsAbilitati.ExecuteNonQuery()
                Next
            Catch ex As Exception
                fendalia.common.MyLog.SystemError("viewCreaPromo", "Errore nell'impostaizone dei negozi abilitati", ex)
            End Try
        Finally
            If codaTo IsNot Nothing Then codaTo.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Takes the value of the second cell of each checked shop row, so the shop code must stay the
    ''' second column of grdNegozi.
    ''' </summary>
    Private Function RitornaListaNegozi() As List(Of String)
        Dim lista As New List(Of String)
        For Each r As Janus.Windows.GridEX.GridEXRow In grdNegozi.GetCheckedRows
            lista.Add(r.Cells(1).Value.ToString)
        Next
        Return lista
    End Function

    Private Sub cancella()
        ' Needs a current header. The manager deletes it by its ID, and only after that succeeds
        ' is the row removed from the binding source; on failure the row stays and the error is
        ' shown.
        If gridPromo.GetRow() IsNot Nothing Then
            If frmMsgBox.MostraMessaggio("Sei proprio sicuro di voler cancellare la promozione selezionata?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No, Nothing, Nothing) Then
                Try
                    Manager.PromoArticolo.cancellaArticoloPromoT(CInt(gridPromo.GetValue("ID")))
                    ArticoliPromoTBindingSource.RemoveCurrent()
                Catch ex As Exception
                    frmDorvoRio.segnalaErrore("Errore nella cancellazione della promozione: " & ex.Message)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' With nuovaRiga, moves to the position just after the last data row with editing on;
    ''' otherwise moves to the last data row with editing off. Returns the resulting row position,
    ''' or -1 when there are no data rows or an error occurs.
    ''' </summary>
    Private Function AttivaRiga(Optional nuovaRiga As Boolean = False) As Integer
        Try
            If nuovaRiga Then
                gridRighe.Row = gridRighe.GetDataRows.Length
                gridRighe.EditMode = Janus.Windows.GridEX.EditMode.EditOn
                gridRighe.Select()
                Return gridRighe.Row
            Else
                If gridRighe.GetDataRows.Length > 0 Then
                    gridRighe.Row = gridRighe.GetDataRows.Length - 1
                    gridRighe.EditMode = Janus.Windows.GridEX.EditMode.EditOff
                    gridRighe.Select()
                    Return gridRighe.Row
                End If
                Return -1
            End If
        Catch ex As Exception
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Adds one article row for the given article ID. It returns True only when a row was added,
    ''' and False when the article is not found or a row with the same Articolo, Taglia and Colore
    ''' already exists.
    ''' </summary>
    Private Function VisualizzaArticoloScelto(ByVal IDArticolo As String, Optional quantita As Decimal = 1) As Boolean
        Try
            Dim ordine As New Manager.ArticoliManager.Articolo(IDArticolo)
            ' The ID is the negative of the row count plus one: with 3 rows, the new row gets -4.
            ' A negative ID marks a row that salva must insert and that controllaDatiDaSalvare
            ' counts as pending.
            Dim id As Integer = gridRighe.GetRows.Count + 1
            If id <= 0 Then
                id = 1
            End If
            ' The article is treated as not found when the loaded IdArticolo is Nothing or empty.
            If ordine.IdArticolo IsNot Nothing AndAlso Not ordine.IdArticolo = "" Then


                ' The search uses Articolo, Taglia and Colore, so the same article in another size
                ' or colour is still added.
                Dim filtro As New Janus.Windows.GridEX.GridEXFilterCondition(gridRighe.RootTable.Columns("Articolo"), Janus.Windows.GridEX.ConditionOperator.Equal, ordine.Articolo)
                filtro.AddCondition(New Janus.Windows.GridEX.GridEXFilterCondition(gridRighe.RootTable.Columns("Taglia"), Janus.Windows.GridEX.ConditionOperator.Equal, ordine.Taglia))
                filtro.AddCondition(New Janus.Windows.GridEX.GridEXFilterCondition(gridRighe.RootTable.Columns("Colore"), Janus.Windows.GridEX.ConditionOperator.Equal, ordine.Colore))
                If Not gridRighe.Find(filtro, 0, 1) Then
                    'Impostazione dei valori sulla griglia delle righe
                    gridRighe.MoveToNewRecord()
                    gridRighe.SetValue("ID", -1 * id)
                    gridRighe.SetValue("Articolo", ordine.Articolo)
                    gridRighe.SetValue("Taglia", ordine.Taglia)
                    gridRighe.SetValue("Colore", ordine.Colore)
                    gridRighe.SetValue("Descrizione", ordine.Descrizione)
                    gridRighe.SetValue("Marchio", ordine.Marchio)
                    gridRighe.SetValue("Reparto", ordine.Reparto)
                    gridRighe.SetValue("Gruppo", ordine.Gruppo)
                    gridRighe.SetValue("Famiglia", ordine.Famiglia)
                    gridRighe.SetValue("Prezzo", ordine.Prezzo)
                    ordine = Nothing
                    Return True
                Else
                    ordine = Nothing
                    Return False
                End If

            Else
                ordine = Nothing
                Return False
            End If
        Catch ex As Exception
            VisualizzaArticoloScelto = False
            fendalia.common.MyLog.SystemError("viewCreaPromo", "Errore in VisualizzaDatiArticoloScelto", ex)
            ' The error is logged and then rethrown wrapped, so aggiungiArticoloTagliaColore's
            ' handler shows its message and stops adding the remaining articles.
            Throw New Exception("Errore in Visualizza Dati Articolo Scelto", ex)
        End Try

    End Function

    ''' <summary>
    ''' Saves the current header from the editors, then its article rows, then its shops, and
    ''' reloads the grids. With no current header nothing is saved and the function returns False.
    ''' </summary>
    Private Function salva() As Boolean
        If Not gridPromo.GetRow() Is Nothing Then
            Dim rigaSelezionata As Janus.Windows.GridEX.GridEXRow = gridPromo.GetRow
            Try
                ' In value mode edPrzPromo is stored as the promo price; in percentage mode the
                ' percentage is stored negated, e.g. 20% becomes -20. calcolaPrzPromo reads a
                ' negative PrzPromo back as a percentage.
                If Me.optValore.Checked Then
                    Manager.PromoArticolo.salvaArticoloPromoT(edCodice.Text, _
                                                      edDescrizione.Text, _
                                                      If(ccInizioValidita.IsNullDate, Date.MinValue, ccInizioValidita.Value.Date), _
                                                      If(ccFineValidita.IsNullDate, Date.MinValue, ccFineValidita.Value.Date), _
                                                      CInt(edQtaVendita.Value), _
                                                      CInt(edQtaPromo.Value), _
                                                      CDec(edPrzVendita.Value), _
                                                      CDec(edPrzPromo.Value), _
                                                      "", _
                                                      0, _
                                                      CInt(edID.Text))
                Else
                    Manager.PromoArticolo.salvaArticoloPromoT(edCodice.Text, _
                                                       edDescrizione.Text, _
                                                        If(ccInizioValidita.IsNullDate, Date.MinValue, ccInizioValidita.Value.Date), _
                                                        If(ccFineValidita.IsNullDate, Date.MinValue, ccFineValidita.Value.Date), _
                                                        CInt(edQtaVendita.Value), _
                                                        CInt(edQtaPromo.Value), _
                                                        CDec(edPrzVendita.Value), _
                                                        CDec(edScontoPercentuale.Value) * -1, _
                                                       "", _
                                                       0, _
                                                       CInt(edID.Text))
                End If


                '' salvataggio delle righe.
                For Each r As Janus.Windows.GridEX.GridEXRow In gridRighe.GetDataRows
                    ' Flagged rows are deleted by ID. Unflagged rows with a negative ID are
                    ' inserted under the IDT stored in the row. Rows with a positive or zero ID
                    ' are not written again.
                    If CBool(r.Cells("eliminato").Value) Then
                        Manager.PromoArticolo.cancellaArticoloPromoD(CInt(r.Cells("ID").Value))
                    Else
                        If CInt(r.Cells("ID").Value) < 0 Then
                            Manager.PromoArticolo.salvaArticoloPromoD(CInt(r.Cells("IDT").Value), CStr(r.Cells("Articolo").Value), CStr(r.Cells("Taglia").Value), CStr(r.Cells("Colore").Value), CStr(r.Cells("Anno").Value), CStr(r.Cells("Stagione").Value), 0, -1)
                        End If
                    End If
                Next
                ' Shops are written last, using IDTSel. The grids are then reloaded and the
                ' previously selected header is made current again.
                ImpostaNegozi()
                gridPromo.Refetch()
                gridPromo.Refresh()
                gridPromo.MoveTo(rigaSelezionata)
                gridRighe.Refetch()
                gridRighe.Refresh()
                Return True
            Catch ex As Exception
                fendalia.common.MyLog.SystemError("viewCreaPromo", "Errore in salvataggio dati", ex)
                frmDorvoRio.segnalaErrore("Errore nel salvataggio dei dati: " & ex.Message)
                Return False
            End Try
        End If
    End Function


    Private Sub caricaPromozioni(attive As Boolean)
        Try
            ' Filters are cleared before the reload. Checked uses Fill and unchecked uses FillAll
            ' on the table adapter.
            gridPromo.RemoveFilters()
            If attive Then
                Me.ArticoliPromoTTableAdapter.Fill(Me.PromoArticoli.ArticoliPromoT)
            Else
                Me.ArticoliPromoTTableAdapter.FillAll(Me.PromoArticoli.ArticoliPromoT)
            End If

        Catch ex As Exception
            frmDorvoRio.segnalaErrore(ex.Message)
            fendalia.common.MyLog.SystemError("viewPromoArticoli", "Errore nel carico di tutti i docuemnti", ex)
        End Try
    End Sub

    Private Sub chkAttive_CheckedChanged(sender As Object, e As EventArgs) Handles chkAttive.CheckedChanged
        caricaPromozioni(chkAttive.Checked)
    End Sub

    Private Sub btnAggiungiArticolo_Click(sender As Object, e As EventArgs) Handles btnAggiungiArticolo.Click
        aggiungiArticoloTagliaColore()

    End Sub

    ''' <summary>
    ''' Lets the user pick an article code and then sizes and colours, and adds one row per picked
    ''' item through VisualizzaArticoloScelto. Duplicate items are skipped. Any error, including a
    ''' StagioneCorrente shorter than six characters, is shown and logged by the outer handler.
    ''' </summary>
    Private Sub aggiungiArticoloTagliaColore()
        ''gestione della scelta dell'articolo.
        Try
            Dim seleziona As frmCodiceArticolo
            Dim articoliSelezionabile As List(Of SelectTaglieColori.ArticoloSelezionato) = Nothing
            Try
                'Apertura della finestra articoli
                If gridRighe.GetRow Is Nothing Then
                    gridRighe.MoveToNewRecord()
                End If
                seleziona = New frmCodiceArticolo(Not Manager.CFGManager.DisabilitaStagione, If(gridRighe.GetValue("Articolo"), ""), "%", "Disponibilita Taglia/Colore", Manager.CFGManager.StagioneCorrente.Substring(4, 2), Manager.CFGManager.StagioneCorrente.Substring(0, 2))
                seleziona.ShowDialog(Me)
                If seleziona.DialogResult = DialogResult.OK Then
                    Dim CodiceArticoloSelezionato As String = seleziona.CodiceArticolo
                    ' Nothing means the code is not in the registry; "NESSUNA SELEZIONE" or an
                    ' empty code means the user picked nothing, and no size/colour dialog is
                    ' opened.
                    If CodiceArticoloSelezionato Is Nothing Then
                        frmDorvoRio.segnalaErrore("Articolo NON PRESENTE in anagrafica!")
                    ElseIf CodiceArticoloSelezionato <> "NESSUNA SELEZIONE" And CodiceArticoloSelezionato <> "" Then

                        Dim selezioneTC As New SelectTaglieColori(CodiceArticoloSelezionato, Nothing, seleziona.Anno, seleziona.Stagione, seleziona.UsaStagioneArticolo, False, False)
                        selezioneTC.ShowDialog(Me)
                        articoliSelezionabile = selezioneTC.ArticoliSelezionati
                        selezioneTC.Dispose()
                    End If
                End If

                seleziona.Dispose()
                If articoliSelezionabile IsNot Nothing AndAlso articoliSelezionabile.Count > 0 Then
                    ' riga tracks the last row actually added, so skipped duplicates do not move
                    ' it, and the grid returns to that row at the end.
                    Dim riga As Janus.Windows.GridEX.GridEXRow = gridRighe.GetRow
                    For Each art As SelectTaglieColori.ArticoloSelezionato In articoliSelezionabile
                        If VisualizzaArticoloScelto(art.IdArticolo) Then
                            riga = gridRighe.GetRow
                            gridRighe.Row += 1
                        End If
                    Next
                    gridRighe.MoveTo(riga)
                End If

            Finally

            End Try

        Catch ex As Exception
            frmDorvoRio.segnalaErrore("Impossibile visualizzazione i dati di disponibilità Taglia/Colore.")
            fendalia.common.MyLog.SystemError("viewPromoArticoli", "Errore nella visualizzazione dei dati di disponibilità.", ex)
        End Try
    End Sub

    Private Sub edQtaVendita_ValueChanged(sender As Object, e As EventArgs) Handles edQtaVendita.ValueChanged
        ' The sale total is quantity times unit price, e.g. 3 × 19.90 = 59.70. It is computed
        ' before the recalculation, which reads it.
        edImportoVendita.Value = CInt(edQtaVendita.Value) * CDec(edPrzVendita.Value)

        calcolaPrzPromo()
        ' In percentage mode the discount covers every unit sold, so the promo quantity follows
        ' the sale quantity.
        If optPercentuale.Checked Then edQtaPromo.Value = edQtaVendita.Value
    End Sub

    Private Sub edImportoPromoRichiesto_ValueChanged(sender As Object, e As EventArgs) Handles edImportoPromoRichiesto.ValueChanged
        ' A zero amount is skipped because the selection change resets it to 0, and
        ' calcolaPrzPromo itself then seeds it from the stored promo total.
        If Convert.ToDouble(CDec(edImportoPromoRichiesto.Value)) <> 0 Then calcolaPrzPromo()
    End Sub

    Private Sub edPrzVendita_ValueChanged(sender As Object, e As EventArgs) Handles edPrzVendita.ValueChanged
        ' The sale total is refreshed before the recalculation, and the price format condition is
        ' kept in step with the new price.
        edImportoVendita.Value = CInt(edQtaVendita.Value) * CDec(edPrzVendita.Value)
        calcolaPrzPromo()
        gridRighe.RootTable.FormatConditions("fcPrezzo").Value1 = CDec(edPrzVendita.Value)
    End Sub

    Private Sub resetValori()
        If Me.blnRicalcoloAutomatico Then
        End If
    End Sub

    ''' <summary>
    ''' Works out how many units get the promo price, and at what price, so that QtaPromo units at
    ''' PrzPromo plus the other units at full price add up to the requested amount. A negative
    ''' PrzPromo means percentage mode, where only the percentage is shown and nothing is computed.
    ''' </summary>
    Private Sub calcolaPrzPromo()
        If Me.blnRicalcoloAutomatico Then
            Try


                ' Seeds the requested amount from the current promo total when it is still 0.
                If Convert.ToDouble(CDec(edImportoPromoRichiesto.Value)) = 0 And Convert.ToDouble(CDec(edImportoPromo.Value)) <> 0 Then
                    edImportoPromoRichiesto.Value = CDec(edImportoPromo.Value)
                End If
                Dim qtaPromoDaConsiderare As Integer = 1
                Dim qtavendita As Integer = CInt(edQtaVendita.Value)
                Dim przVendita As Decimal = CDec(edPrzVendita.Value)
                Dim impPromoRich As Decimal = CDec(edImportoPromoRichiesto.Value)
                Dim impVend As Decimal = CDec(edImportoVendita.Value)
                If CDec(edPrzPromo.Value) < 0 Then
                    optValore.Checked = False
                    optPercentuale.Checked = True
                    edScontoPercentuale.Value = CDec(edPrzPromo.Value) * -1
                Else

                    optPercentuale.Checked = False
                    optValore.Checked = True
                    edScontoPercentuale.Value = Nothing
                    ' Value mode: the requested amount becomes the promo total, and the colour is
                    ' reset from any earlier red warning.
                    edImportoPromo.Value = edImportoPromoRichiesto.Value
                    edImportoPromo.BackColor = edImportoVendita.BackColor

                    If qtavendita > 0 Then
                        ' The request is capped at the sale total, so the discount is never
                        ' negative.
                        If impPromoRich > impVend Then impPromoRich = impVend
                        ' When an even split works, every unit gets the same price: qty 3 and a
                        ' request of 24.00 give 8.00 × 3 = 24.00, so QtaPromo is 3 and PrzPromo is
                        ' 8.00.
                        Dim przPromosingolo As Decimal = Math.Round(impPromoRich / qtavendita, 2, MidpointRounding.AwayFromZero)
                        Dim nuovoPrzTot As Decimal = przPromosingolo * qtavendita
                        If nuovoPrzTot = impPromoRich Then
                            qtaPromoDaConsiderare = qtavendita
                        Else
                            ' The discount D = sale total − request is spread over units. When D
                            ' exceeds one unit's price, several units must be discounted: start
                            ' with D/price rounded up, then add units until the per-unit discount
                            ' in whole cents times the units equals D exactly.
                            If przVendita < (impVend - impPromoRich) Then
                                'scarto fra le qta di vendita=1 e qta promo pari a qtavendita-1
                                'mi muovo di 0.01 di centesimo
                                If Fix((impVend - impPromoRich) / przVendita) < ((impVend - impPromoRich) / przVendita) Then
                                    qtaPromoDaConsiderare = CInt(Fix((impVend - impPromoRich) / przVendita)) + 1
                                Else
                                    qtaPromoDaConsiderare = CInt(Fix((impVend - impPromoRich) / przVendita))
                                End If
                                ' Example: qty 4, price 10, request 15.01 gives D = 24.99. Then
                                ' 2.499 rounds up to 3 units and 24.99/3 = 8.33 exactly, so 3
                                ' units at 10 − 8.33 = 1.67 plus 1 unit at 10 gives 15.01.
                                przPromosingolo = Fix(Math.Round(((impVend - impPromoRich) * 100) / (qtaPromoDaConsiderare))) / 100
                                Do While przPromosingolo * qtaPromoDaConsiderare <> (impVend - impPromoRich) And qtaPromoDaConsiderare < qtavendita
                                    qtaPromoDaConsiderare = qtaPromoDaConsiderare + 1
                                    przPromosingolo = Fix(Math.Round(((impVend - impPromoRich) * 100) / (qtaPromoDaConsiderare))) / 100
                                Loop
                                ' No exact split was found before reaching the sale quantity, so
                                ' the count reverts to the rounded-up one, the promo total is
                                ' recomputed from whole-cent discounts and it is shown in red,
                                ' since it now differs from the request.
                                If qtaPromoDaConsiderare = qtavendita Then
                                    If Fix((impVend - impPromoRich) / przVendita) < ((impVend - impPromoRich) / przVendita) Then
                                        qtaPromoDaConsiderare = CInt(Fix((impVend - impPromoRich) / przVendita)) + 1
                                    Else
                                        qtaPromoDaConsiderare = CInt(Fix((impVend - impPromoRich) / przVendita))
                                    End If
                                    przPromosingolo = Fix(Math.Round(((impVend - impPromoRich) * 100) / (qtaPromoDaConsiderare))) / 100
                                    impPromoRich = impVend - (qtaPromoDaConsiderare * przPromosingolo)
                                    edImportoPromo.Value = impPromoRich
                                    edImportoPromo.BackColor = Color.Red
                                End If
                                przPromosingolo = przVendita - przPromosingolo 'scarto rischio variazione di prezzo dell'articolo!
                            Else
                                ' When D fits within one unit, only one unit is discounted, e.g.
                                ' qty 3, price 10, request 25.01: D = 4.99, so one unit at 5.01
                                ' plus two at 10 gives 25.01. A negative result is clamped to 0.
                                przPromosingolo = przVendita - (impVend - impPromoRich)
                                If przPromosingolo < 0 Then przPromosingolo = 0
                            End If
                        End If
                        edPrzPromo.Value = przPromosingolo
                        edQtaPromo.Value = qtaPromoDaConsiderare
                    End If
                End If

                ' Pushes the recomputed values into the current header row, unless a selection
                ' change is in progress.
                AssegnaTestata()
            Catch ex As Exception
                MessageBox.Show("Errore nella visualizzazione" & vbCrLf & ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Copies the editors into the bound header row so the header grid shows the edits. Nothing
    ''' reaches the database here; salva reads the editors, not this row.
    ''' </summary>
    Private Sub AssegnaTestata()
        If Not blnCambioInCorso And Me.blnRicalcoloAutomatico Then
            Dim testata As PromoArticoli.ArticoliPromoTRow = Nothing
            If ArticoliPromoTBindingSource.Current IsNot Nothing Then
                testata = DirectCast(ArticoliPromoTBindingSource.Current, DataRowView).Row


                testata.Codice = edCodice.Text
                testata.Descrizione = edDescrizione.Text
                testata.PrzPromo = Convert.ToDecimal(edPrzPromo.Value)
                testata.PrzVendita = Convert.ToDecimal(edPrzVendita.Value)
                testata.QtaPromo = Convert.ToInt32(edQtaPromo.Value)
                testata.QtaVendita = Convert.ToInt32(edQtaVendita.Value)
                testata.PrzTotPromo = Convert.ToDecimal(edImportoPromo.Value)
                testata.PrzTotVendita = Convert.ToDecimal(edImportoVendita.Value)
                testata.InizioValidita = Convert.ToDateTime(ccInizioValidita.Value)
                testata.FineValidita = Convert.ToDateTime(ccFineValidita.Value)

            End If
        End If
    End Sub

    Private Sub UiButton2_Click(sender As Object, e As EventArgs) Handles btnRimuoviArticolo.Click
        ' Removes the selected article rows through cancellaRiga.
        cancellaRiga()
    End Sub

    Private Sub edImportoPromo_Click(sender As Object, e As EventArgs) Handles edImportoPromo.Click

    End Sub

    Private Sub gridPromo_FormattingRow(sender As Object, e As Janus.Windows.GridEX.RowLoadEventArgs) Handles gridPromo.FormattingRow

    End Sub


    Private Sub edQtaVendita_Click(sender As Object, e As EventArgs) Handles edQtaVendita.Click

    End Sub

    Private Sub otpPercentuale_CheckedChanged(sender As Object, e As EventArgs) Handles optPercentuale.CheckedChanged
        ' Percentage mode: the value group is disabled, and the promo quantity becomes editable
        ' because it is no longer computed.
        If optPercentuale.Checked Then
            grpValore.Enabled = False
            grpSconto.Enabled = True
            edQtaPromo.ReadOnly = False
        End If
    End Sub

    Private Sub optValore_CheckedChanged(sender As Object, e As EventArgs) Handles optValore.CheckedChanged
        ' Value mode: the promo quantity is read-only because calcolaPrzPromo computes it.
        If optValore.Checked Then
            grpValore.Enabled = True
            grpSconto.Enabled = False
            edQtaPromo.ReadOnly = True
        End If
    End Sub

    Private Sub gridPromo_Click(sender As Object, e As EventArgs) Handles gridPromo.Click

    End Sub

    Private Sub ccInizioValidita_ValueChanged(sender As Object, e As EventArgs) Handles ccInizioValidita.ValueChanged
        ' Date edits are written through to the header row, subject to AssegnaTestata's flags.
        AssegnaTestata()
    End Sub

    Private Sub ccFineValidita_ValueChanged(sender As Object, e As EventArgs) Handles ccFineValidita.ValueChanged
        AssegnaTestata()
    End Sub

    Private Sub edDescrizione_TextChanged(sender As Object, e As EventArgs) Handles edDescrizione.TextChanged
        ' Text edits are written through to the header row, subject to AssegnaTestata's flags.
        AssegnaTestata()
    End Sub


    Private Sub edCodice_TextChanged(sender As Object, e As EventArgs) Handles edCodice.TextChanged
        AssegnaTestata()
    End Sub
End Class
