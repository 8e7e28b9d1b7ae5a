' Lets the user edit lookup definitions stored in one Desvar table, grouped by a Chiave code
' chosen in a combo, and saves them back through a table adapter. The constructor picks which
' groups appear from tipoDefinizioni. Choosing a group does four things: it filters the binding
' source, sets the Chiave default for new rows, toggles group-specific columns and sets the
' blnControllaElementoUsato flag that the delete, edit and formatting handlers read. Grid events
' validate codes, fill in Sequenza, Descrizione and Note, and pack causale flags or colour codes
' into the Lingue column, which LoadingRow unpacks for display. Saving commits the current row,
' updates and reloads the table, then has SyncManager rebuild tables derived from Desvar, while
' printing and export work on the grid as currently filtered.
Imports Janus.Windows.GridEX
Imports DorvoRio.Manager

Public Class frmDefinizioni

#Region " variabili di classe "
    ''' <summary>
    ''' True only while the COLORE or TAGLIA group is selected, as set in
    ''' cmbGruppi_SelectedValueChanged. When set, an existing row whose Usato count is above zero
    ''' has Codice and Descrizione locked, gets the ElementiUsati style and cannot be deleted.
    ''' </summary>
    Private blnControllaElementoUsato As Boolean

    ''' <summary>
    ''' Immutable code/description pair, used both as an item of the group combo (ValueMember
    ''' Codice, DisplayMember Descrizione) and as an item of the TipoImporto drop-down.
    ''' </summary>
    Private Class Gruppo
        Private mCodice As String
        Public ReadOnly Property Codice() As String
            Get
                Return mCodice
            End Get
        End Property

        Private mDescrizione As String
        Public ReadOnly Property Descrizione() As String
            Get
                Return mDescrizione
            End Get
        End Property

        Public Sub New(ByVal Codice As String, ByVal Descrizione As String)
            mCodice = Codice
            mDescrizione = Descrizione
        End Sub
    End Class
    ''' <summary>
    ''' Built in the constructor from the tipoDefinizioni argument and bound to cmbGruppi on load;
    ''' each Codice is the Chiave value that filters the grid.
    ''' </summary>
    Private GruppiDefinizioni As List(Of Gruppo)

#End Region


#Region " load & closing form "
    Private Sub frmDefinizioniCampiArticolo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F10
                'salva
                ConfermaModifiche()
            Case Keys.F4
                'esci
                Annulla()
        End Select
    End Sub

    Private Sub frmDefinizioniCampiArticolo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        'carica le definizioni
        DesvarTableAdapter.Fill(Me.DesVarDS.Desvar)

        'set default values
        GridDesVar.Tables("DesVar").Columns("ID").DefaultValue = Nothing
        ' These defaults fill each new grid row. Codice starts empty, so AddingRecord's blank-code
        ' check rejects a row whose code was never typed, and TipoImporto starts as the
        ' two-character code "C " used by the drop-down and by LoadingRow's fallback.
        GridDesVar.Tables("DesVar").Columns("UserIns").DefaultValue = fendalia.common.CurrentUser.GetInstance().Nome
        GridDesVar.Tables("DesVar").Columns("DataIns").DefaultValue = Now
        GridDesVar.Tables("DesVar").Columns("Note").DefaultValue = ""
        GridDesVar.Tables("DesVar").Columns("Codice").DefaultValue = ""
        GridDesVar.Tables("DesVar").Columns("TipoImporto").DefaultValue = "C "
        GridDesVar.Tables("DesVar").Columns("StampaImporto").DefaultValue = False
        GridDesVar.Tables("DesVar").Columns("Fattura").DefaultValue = False
        GridDesVar.Tables("DesVar").Columns("CaricaPL").DefaultValue = False
        GridDesVar.Tables("DesVar").Columns("CreaFilePL").DefaultValue = False
        GridDesVar.Tables("DesVar").Columns("DatiDDTInRiga").DefaultValue = False

        'carica la combo
        cmbGruppi.ValueMember = "Codice"
        cmbGruppi.DisplayMember = "Descrizione"
        cmbGruppi.DataSource = GruppiDefinizioni
        ' Selecting index 0 runs cmbGruppi_SelectedValueChanged for the first group, so the
        ' filter, Chiave default and column layout are in place before the user edits.
        cmbGruppi.SelectedIndex = 0

    End Sub

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Annulla()
    End Sub

    ''' <summary>
    ''' Closes the form, first offering to save pending changes. If the user accepts and
    ''' ConfermaModifiche fails, its catch leaves the table with changes because AcceptChanges was
    ''' not reached, so the second GetChanges check keeps the form open; if the user declines, the
    ''' form closes and the unsaved changes are dropped.
    ''' </summary>
    Private Sub Annulla()
        'controlla se ci sono state modifiche
        If Not DesVarDS.Desvar.GetChanges Is Nothing Then
            If frmMsgBox.MostraMessaggio("Hai effettuato delle modifiche!" & Chr(13) & Chr(10) & "Le confermo?", _
                frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si) Then
                ConfermaModifiche()
                If Not DesVarDS.Desvar.GetChanges Is Nothing Then Exit Sub
            End If
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes all pending edits to the database and refreshes dependent data. Every failure is
    ''' caught and shown here, so callers can detect a failure only through
    ''' DesVarDS.Desvar.GetChanges still being non-null.
    ''' </summary>
    Private Sub ConfermaModifiche()
        Try
            Cursor.Current = Cursors.WaitCursor
            ' EndEdit commits the row being edited into the data table so the adapter sees it;
            ' without it the last typed values would be left out of the update.
            GridDesVar.CurrentRow.EndEdit()
            GridDesVar.EditMode = EditMode.EditOn
            DesvarTableAdapter.Update(Me.DesVarDS.Desvar)
            ' Runs only after Update succeeds, so after a failure the rows keep their pending
            ' state and Annulla can tell the save did not complete.
            Me.DesVarDS.AcceptChanges()
            ' Reloads the table so the grid shows the rows as they are now stored.
            AggiornaGriglia()
            'aggiorna le definizioni
            Dim sm As New SyncManager(Nothing)
            sm.caricaTabelleDaDesVar()
            sm.caricaTabellaCausaliBolleDaDesVar()
            sm = Nothing
            Cursor.Current = Cursors.Default
            frmMsgBox.MostraMessaggio("Modifiche salvate con successo", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            frmMsgBox.MostraMessaggio("Errore : " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        End Try
    End Sub

    ''' <summary>
    ''' Refills Desvar from the database; the binding source filter and sort set by the group combo
    ''' stay in force, so only the selected group is shown again.
    ''' </summary>
    Private Sub AggiornaGriglia()
        Try
            Cursor.Current = Cursors.WaitCursor
            DesvarTableAdapter.Fill(Me.DesVarDS.Desvar)
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        End Try
    End Sub

#End Region



#Region " grid methods "
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ConfermaModifiche()
    End Sub

    ''' <summary>
    ''' Runs before a new row is added. It rejects a blank code, then fills in a missing Sequenza,
    ''' Descrizione and, for VETTORE, Note. Finally, when the configuration asks for it, it rejects
    ''' a Descrizione already present in the grid.
    ''' </summary>
    Private Sub GridDesVar_AddingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GridDesVar.AddingRecord

        ' A code that is DBNull, Nothing or only spaces counts as missing; the OrElse order avoids
        ' calling ToString on a null value.
        If (GridDesVar.GetValue("codice") Is DBNull.Value OrElse GridDesVar.GetValue("codice") Is Nothing) OrElse _
           GridDesVar.GetValue("codice").ToString.Trim = String.Empty Then
            frmMsgBox.MostraMessaggio("codice non definito!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            e.Cancel = True
            Exit Sub
        End If

        If GridDesVar.GetValue("Sequenza") Is DBNull.Value Then
            ' The next sequence is one past the highest Sequenza among grid rows, and rows without
            ' a sequence count as -99. So if no row has one, the new row gets -98, and with rows
            ' at 3 and 7 it gets 8.
            GridDesVar.SetValue("Sequenza", CLng(GridDesVar.GetRows.Max(Function(r) If(DBNull2NullLong(r.Cells("Sequenza").Value).HasValue, r.Cells("Sequenza").Value, -99))) + 1)
        End If

        If GridDesVar.GetValue("Descrizione") Is DBNull.Value Then
            ' A missing description defaults to the code, so a row saved with only a code still
            ' has a readable Descrizione.
            GridDesVar.SetValue("Descrizione", GridDesVar.GetValue("Codice"))
        End If

        ' For VETTORE rows, Note is captioned as the address or description printed in the bolla,
        ' so an empty Note is filled from Descrizione.
        If GridDesVar.GetValue("Chiave").ToString() = "VETTORE" AndAlso String.IsNullOrEmpty(GridDesVar.GetValue("Note").ToString()) Then
            GridDesVar.SetValue("Note", GridDesVar.GetValue("Descrizione"))
        End If

        ' The duplicate check compares Descrizione case-insensitively, so 'Rosso' and 'ROSSO'
        ' clash; only Record rows are compared, and any single match cancels the add.
        If CFGManager.DesVarSegnalazioneDoppia Then
            Dim s As String = GridDesVar.GetValue("Descrizione")
            Dim okDoppia As Boolean = False
            For Each row As GridEXRow In GridDesVar.GetDataRows()
                If row.RowType = Janus.Windows.GridEX.RowType.Record Then
                    If s.ToUpper() = row.Cells("Descrizione").Text.ToUpper Then
                        okDoppia = True
                    End If
                End If
            Next

            If okDoppia Then
                frmMsgBox.MostraMessaggio("ATTENZIONE! Il valore inserito esiste già. Impossibile creare un duplicato.", _
                    frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si, "Descrizione doppia")
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the packed Lingue string in step with the six causale columns after any of them
    ''' changes, and refills Sequenza when it is cleared.
    ''' </summary>
    Private Sub GridDesVar_CellUpdated(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles GridDesVar.CellUpdated
        Try
            '
            ' Controlla modifiche al campo
            '
            Select Case e.Column.Key
                Case "TipoImporto", "StampaImporto", "Fattura", "CaricaPL", "CreaFilePL", "DatiDDTInRiga"
                    ' Lingue becomes six fields separated by ';': the TipoImporto code, then one
                    ' letter per flag or a space when off. For example, TipoImporto 'P ' with
                    ' StampaImporto and DatiDDTInRiga true and the rest false gives 'P ;S; ; ;
                    ' ;D', which LoadingRow splits back into the same values.
                    GridDesVar.SetValue("Lingue", CStr(GridDesVar.GetValue("TipoImporto")) & ";" & _
                                           CStr(IIf(CBool(GridDesVar.GetValue("StampaImporto")), "S", " ")) & ";" & _
                                           CStr(IIf(CBool(GridDesVar.GetValue("Fattura")), "F", " ")) & ";" & _
                                           CStr(IIf(CBool(GridDesVar.GetValue("CaricaPL")), "P", " ")) & ";" & _
                                           CStr(IIf(CBool(GridDesVar.GetValue("CreaFilePL")), "C", " ")) & ";" & _
                                           CStr(IIf(CBool(GridDesVar.GetValue("DatiDDTInRiga")), "D", " ")))

                Case "Sequenza"
                    If GridDesVar.GetValue("Sequenza") Is DBNull.Value Then
                        ' Clearing Sequenza puts back the next free number, computed as in
                        ' AddingRecord, so the row keeps a place in the Sequenza sort.
                        GridDesVar.SetValue("Sequenza", CLng(GridDesVar.GetRows.Max(Function(r) If(DBNull2NullLong(r.Cells("Sequenza").Value).HasValue, r.Cells("Sequenza").Value, -99))) + 1)
                    End If
            End Select
        Catch ex As Exception
            frmMsgBox.MostraMessaggio(ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
        End Try
    End Sub

    ''' <summary>
    ''' The column button opens the same colour picker as btnColore.
    ''' </summary>
    Private Sub GridDesVar_ColumnButtonClick(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.ColumnActionEventArgs) Handles GridDesVar.ColumnButtonClick
        ' chiama lasegnalazione colore
        scegliColore()
    End Sub

    ''' <summary>
    ''' Asks before deleting a Record row, with behaviour that depends on blnControllaElementoUsato.
    ''' With the check on, a row whose Usato is above zero cannot be deleted and any other row needs
    ''' confirmation. With it off, only rows with Usato above zero ask for confirmation, and the
    ''' rest are deleted without a prompt.
    ''' </summary>
    Private Sub GridDesVar_DeletingRecord(ByVal sender As System.Object, ByVal e As Janus.Windows.GridEX.RowActionCancelEventArgs) Handles GridDesVar.DeletingRecord
        '
        ' Controllo se la riga è già usata dove possibile
        '
        If e.Row.RowType = Janus.Windows.GridEX.RowType.Record Then
            If blnControllaElementoUsato Then
                'controllo se è usato 
                Try
                    ' If Usato cannot be converted, for example when it is DBNull, the catch
                    ' cancels the deletion rather than allowing it.
                    If CInt(e.Row.Cells("Usato").Value) > 0 Then
                        frmMsgBox.MostraMessaggio("La riga è gia usata nelle definizioni. Impossibile eliminare il dato.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                        e.Cancel = True
                    Else
                        If Not frmMsgBox.MostraMessaggio("Sei sicuro di cancellare la riga?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si) Then
                            e.Cancel = True
                        Else
                            e.Cancel = False
                        End If
                    End If
                Catch ex As Exception
                    e.Cancel = True
                End Try
            Else
                'controllo se è usato 
                If CInt(e.Row.Cells("Usato").Value) > 0 Then
                    If Not frmMsgBox.MostraMessaggio("Sei sicuro di cancellare la riga?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si) Then
                        e.Cancel = True
                    Else
                        e.Cancel = False
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies per-row styling each time a row is formatted. In the COLORE group the Lingue cell
    ''' shows its stored colour as background, and when usage checking is on, used rows get the
    ''' ElementiUsati style on Codice and Descrizione. Errors are ignored, so a bad value only
    ''' leaves the row unstyled.
    ''' </summary>
    Private Sub GridDesVar_FormattingRow(ByVal sender As Object, ByVal e As RowLoadEventArgs) Handles GridDesVar.FormattingRow
        Try
            '- colore per la griglia dei colori; si tratta di codice esadecimale ARGB a formato stringa 8 caratteri
            If Not cmbGruppi.SelectedValue Is Nothing AndAlso CType(cmbGruppi.SelectedValue, String) = "COLORE" Then
                If Not e.Row.Cells("Lingue").Text = "" Then
                    e.Row.Cells("Lingue").FormatStyle = GridDesVar.GetRowFormatStyle(e.Row)
                    Dim fs As New GridEXFormatStyle
                    ' Six-digit codes lack an alpha byte, so 'FF' is prepended to make them fully
                    ' opaque; eight-digit codes written by scegliColore already carry alpha and
                    ' are used as they are.
                    Dim codColore As String = If(e.Row.Cells("Lingue").Text.Length = 6, "FF" & e.Row.Cells("Lingue").Text, e.Row.Cells("Lingue").Text)
                    ' Convert.ToInt32 with base 16 reads the eight digits as a signed ARGB value,
                    ' which Color.FromArgb accepts directly; a non-hex string throws and is
                    ' swallowed by the outer catch.
                    fs.BackColor = Color.FromArgb(Convert.ToInt32(codColore, 16))
                    e.Row.Cells("Lingue").FormatStyle = fs
                End If
            End If
            'controllo se è usato 
            If blnControllaElementoUsato Then
                Try
                    ' Only Record rows with Usato above zero are marked; a non-numeric Usato makes
                    ' CInt throw, and the inner catch leaves the row unmarked.
                    If CInt(e.Row.Cells("Usato").Value) > 0 And e.Row.RowType = Janus.Windows.GridEX.RowType.Record Then
                        Dim col As GridEXCell
                        For Each col In e.Row.Cells
                            Select Case col.Column.Key
                                Case "Codice", "Descrizione"
                                    col.FormatStyle = GridDesVar.FormatStyles("ElementiUsati")
                            End Select

                        Next
                    End If
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception
            'Non considero errori : ho sbagliato qualcosa durante la formattazione dei rows ...
        End Try
    End Sub

    ''' <summary>
    ''' For the CAUSALE group, splits the packed Lingue string into the six flag columns shown in
    ''' the grid, reversing the packing done in CellUpdated.
    ''' </summary>
    Private Sub GridDesVar_LoadingRow(ByVal sender As Object, ByVal e As RowLoadEventArgs) Handles GridDesVar.LoadingRow
        Try
            '
            ' Decodifica la descrizione in colonne separate
            '
            If Not cmbGruppi.SelectedValue Is Nothing AndAlso CType(cmbGruppi.SelectedValue, String) = "CAUSALE" Then
                Dim parti() As String = Split(e.Row.Cells("Lingue").Text, ";")
                ' GetUpperBound is the part count minus one, so 5 means all six fields. Shorter
                ' strings set the trailing flags to False, and fewer than three parts, including
                ' an empty Lingue that splits into one part, reset every column to its default.
                Select Case parti.GetUpperBound(0)
                    Case 5
                        ' TipoImporto keeps the stored part untrimmed, because drop-down codes
                        ' such as 'C ' include a trailing space; a blank part falls back to 'C '.
                        e.Row.Cells("TipoImporto").Value = CStr(IIf(parti(0).Trim = "", "C ", parti(0)))
                        e.Row.Cells("StampaImporto").Value = (parti(1).Trim = "S")
                        e.Row.Cells("Fattura").Value = (parti(2).Trim = "F")
                        e.Row.Cells("CaricaPL").Value = (parti(3).Trim = "P")
                        e.Row.Cells("CreaFilePL").Value = (parti(4).Trim = "C")
                        e.Row.Cells("DatiDDTInRiga").Value = (parti(5).Trim = "D")
                    Case 4
                        e.Row.Cells("TipoImporto").Value = CStr(IIf(parti(0).Trim = "", "C ", parti(0)))
                        e.Row.Cells("StampaImporto").Value = (parti(1).Trim = "S")
                        e.Row.Cells("Fattura").Value = (parti(2).Trim = "F")
                        e.Row.Cells("CaricaPL").Value = (parti(3).Trim = "P")
                        e.Row.Cells("CreaFilePL").Value = (parti(4).Trim = "C")
                        e.Row.Cells("DatiDDTInRiga").Value = False
                    Case 3
                        e.Row.Cells("TipoImporto").Value = CStr(IIf(parti(0).Trim = "", "C ", parti(0)))
                        e.Row.Cells("StampaImporto").Value = (parti(1).Trim = "S")
                        e.Row.Cells("Fattura").Value = (parti(2).Trim = "F")
                        e.Row.Cells("CaricaPL").Value = (parti(3).Trim = "P")
                        e.Row.Cells("CreaFilePL").Value = False
                        e.Row.Cells("DatiDDTInRiga").Value = False
                    Case 2
                        e.Row.Cells("TipoImporto").Value = CStr(IIf(parti(0).Trim = "", "C ", parti(0)))
                        e.Row.Cells("StampaImporto").Value = (parti(1).Trim = "S")
                        e.Row.Cells("Fattura").Value = (parti(2).Trim = "F")
                        e.Row.Cells("CaricaPL").Value = False
                        e.Row.Cells("CreaFilePL").Value = False
                        e.Row.Cells("DatiDDTInRiga").Value = False
                    Case Else
                        e.Row.Cells("TipoImporto").Value = "C "
                        e.Row.Cells("StampaImporto").Value = False
                        e.Row.Cells("Fattura").Value = False
                        e.Row.Cells("CaricaPL").Value = False
                        e.Row.Cells("CreaFilePL").Value = False
                        e.Row.Cells("DatiDDTInRiga").Value = False
                End Select
            End If
        Catch ex As Exception
            'Non considero errori : ho sbagliato qualcosa durante la decodifica del ROW o della decodifica della lingua
        End Try
    End Sub

    ''' <summary>
    ''' Guards edits to Codice and Descrizione. blnPermetti is false only for an existing row with
    ''' Usato above zero while usage checking is on, so the new-record row can always be edited.
    ''' </summary>
    Private Sub GridDesVar_UpdatingCell(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.UpdatingCellEventArgs) Handles GridDesVar.UpdatingCell
        Dim blnPermetti As Boolean = True
        If Not e.Column Is Nothing Then
            Dim intUsato As Integer
            ' A Usato value that does not parse as an integer counts as 0, so such rows stay
            ' editable.
            If Not Integer.TryParse(GridDesVar.GetRow.Cells("Usato").Value.ToString, intUsato) Then intUsato = 0
            ' Example: in COLORE, an existing row with Usato 2 gives Not(True) Or False = False
            ' and the edit is cancelled, while the same values on the new-record row give True.
            blnPermetti = Not ((blnControllaElementoUsato And intUsato > 0)) Or GridDesVar.GetRow.RowType = Janus.Windows.GridEX.RowType.NewRecord
            Select Case e.Column.Key
                Case "Codice"
                    If Not blnPermetti Then
                        e.Cancel = True
                        Exit Sub
                    End If

                    If GridDesVar.GetValue("codice") Is DBNull.Value OrElse GridDesVar.GetValue("codice") Is Nothing OrElse _
                       GridDesVar.GetValue("codice").ToString.Trim = String.Empty Then
                        frmMsgBox.MostraMessaggio("codice non definito!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                        e.Cancel = True
                    Else
                        ' Uniqueness is tested by counting grid rows whose codice equals the value
                        ' GetValue returns, through a GridEX filter condition and a Count
                        ' aggregate; any count above zero cancels the edit with a message.
                        Dim filter As New Janus.Windows.GridEX.GridEXFilterCondition(GridDesVar.RootTable.Columns("codice"), Janus.Windows.GridEX.ConditionOperator.Equal, GridDesVar.GetValue("codice"))
                        If CInt(GridDesVar.GetTotal(GridDesVar.RootTable.Columns("codice"), Janus.Windows.GridEX.AggregateFunction.Count, filter)) > 0 Then
                            frmMsgBox.MostraMessaggio("codice " & CStr(GridDesVar.GetValue("codice")) & " già presente!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
                            e.Cancel = True
                        End If
                    End If
                Case "Descrizione"
                    If Not blnPermetti Then
                        e.Cancel = True
                        Exit Sub
                    End If

                    ' For VETTORE, Note follows a Descrizione change only while Note still equals
                    ' the old description, so a Note the user changed by hand is kept.
                    If GridDesVar.GetValue("Chiave").ToString() = "VETTORE" AndAlso e.InitialValue.ToString() = GridDesVar.GetValue("Note").ToString() Then
                        GridDesVar.SetValue("Note", e.Value)
                    End If
                Case Else
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Runs before an edited row is committed. It rejects a blank code, stamps UserMod and DataMod
    ''' with the current user and time, then applies the same VETTORE Note and Sequenza fill-ins as
    ''' AddingRecord.
    ''' </summary>
    Private Sub GridDesVar_UpdatingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GridDesVar.UpdatingRecord
        If (GridDesVar.GetValue("codice") Is DBNull.Value OrElse GridDesVar.GetValue("codice") Is Nothing) OrElse _
          GridDesVar.GetValue("codice").ToString.Trim = String.Empty Then
            frmMsgBox.MostraMessaggio("codice non definito!", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            e.Cancel = True
        Else
            GridDesVar.CurrentRow.Cells("UserMod").Value = fendalia.common.CurrentUser.GetInstance().Nome
            GridDesVar.CurrentRow.Cells("DataMod").Value = Now

            If GridDesVar.GetValue("Chiave").ToString() = "VETTORE" AndAlso String.IsNullOrEmpty(GridDesVar.GetValue("Note").ToString()) Then
                GridDesVar.SetValue("Note", GridDesVar.GetValue("Descrizione"))
            End If

            If GridDesVar.GetValue("Sequenza") Is DBNull.Value Then
                GridDesVar.SetValue("Sequenza", CLng(GridDesVar.GetRows.Max(Function(r) If(DBNull2NullLong(r.Cells("Sequenza").Value).HasValue, r.Cells("Sequenza").Value, -99))) + 1)
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Builds the group list for the requested kind of definitions before the form loads; the load
    ''' handler binds it to cmbGruppi, so it must exist by then.
    ''' </summary>
    Public Sub New(ByVal tipo As tipoDefinizioni)

        ' Chiamata richiesta da Progettazione.
        InitializeComponent()

        GruppiDefinizioni = New List(Of Gruppo)
        If tipo = tipoDefinizioni.Articolo Then
            GruppiDefinizioni.Add(New Gruppo("TAGLIA", "TAGLIA"))
            GruppiDefinizioni.Add(New Gruppo("COLORE", "COLORE"))
            GruppiDefinizioni.Add(New Gruppo("MAR", "MARCHIO"))
            GruppiDefinizioni.Add(New Gruppo("GRP", "GRUPPO"))
            GruppiDefinizioni.Add(New Gruppo("FAM", "FAMIGLIA"))
            GruppiDefinizioni.Add(New Gruppo("FAS", "FASCIA DI ETA'"))
            GruppiDefinizioni.Add(New Gruppo("SES", "SESSO"))
            GruppiDefinizioni.Add(New Gruppo("REP", "REPARTO"))
            GruppiDefinizioni.Add(New Gruppo("TIP", "TIPOLOGIA"))
            GruppiDefinizioni.Add(New Gruppo("OCC", "OCCASIONE D'USO"))
            GruppiDefinizioni.Add(New Gruppo("TEM", "TEMA"))
            GruppiDefinizioni.Add(New Gruppo("RAV", "USCITA"))
            GruppiDefinizioni.Add(New Gruppo("MOD", "MODELLO"))
            GruppiDefinizioni.Add(New Gruppo("COM", "COMPOSIZIONE"))
        ElseIf tipo = tipoDefinizioni.Bolla Then
            GruppiDefinizioni.Add(New Gruppo("ASPETTO", "ASPETTO DEI BENI"))
            GruppiDefinizioni.Add(New Gruppo("CAUSALE", "CAUSALE TRASPORTO"))
            GruppiDefinizioni.Add(New Gruppo("PORTO", "SPESE DI TRASPORTO (PORTO)"))
            GruppiDefinizioni.Add(New Gruppo("MEZZO", "TRASPORTO A MEZZO"))
            GruppiDefinizioni.Add(New Gruppo("VETTORE", "VETTORE"))
        ElseIf tipo = tipoDefinizioni.Cliente Then
            GruppiDefinizioni.Add(New Gruppo("PAGAMENTO", "MODALITA' DI PAGAMENTO"))

        End If

        ' TipoImporto values are two-character codes ('C ', 'P ', 'P0'); they must match exactly
        ' the values packed into Lingue and the 'C ' defaults used elsewhere.
        Dim descrizioneImporto As New List(Of Gruppo)
        descrizioneImporto.Add(New Gruppo("C ", "Costo"))
        descrizioneImporto.Add(New Gruppo("P ", "Prezzo"))
        descrizioneImporto.Add(New Gruppo("P0", "Prezzo a 0"))
        CType(GridDesVar.DropDowns("TipoImporto"), GridEXDropDown).SetDataBinding(descrizioneImporto, "TipoImporto")
    End Sub


    ''' <summary>
    ''' Switches the grid to the selected group. The binding source filter shows only rows with that
    ''' Chiave, sorted by Sequenza, and new rows inherit the Chiave through its default value.
    ''' Column visibility, the Note caption and usage checking are also set per group.
    ''' </summary>
    Private Sub cmbGruppi_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGruppi.SelectedValueChanged

        ' The filter text is built from SelectedValue, which is one of the fixed codes from
        ' GruppiDefinizioni.
        DesvarBindingSource.Filter() = "Chiave= '" & cmbGruppi.SelectedValue.ToString & "'"
        DesvarBindingSource.Sort = "Sequenza ASC"

        '- Colore solo per codice COL
        GridDesVar.Tables("DesVar").Columns("Chiave").DefaultValue = cmbGruppi.SelectedValue.ToString
        GridDesVar.Select()

        btnColore.Visible = cmbGruppi.SelectedValue.ToString = "COLORE"
        GridDesVar.RootTable.Columns("Lingue").Visible = cmbGruppi.SelectedValue.ToString = "COLORE"

        GridDesVar.RootTable.Columns("TipoImporto").Visible = (cmbGruppi.SelectedValue.ToString = "CAUSALE")
        GridDesVar.RootTable.Columns("StampaImporto").Visible = (cmbGruppi.SelectedValue.ToString = "CAUSALE")
        GridDesVar.RootTable.Columns("Fattura").Visible = (cmbGruppi.SelectedValue.ToString = "CAUSALE")
        GridDesVar.RootTable.Columns("CaricaPL").Visible = (cmbGruppi.SelectedValue.ToString = "CAUSALE")
        GridDesVar.RootTable.Columns("CreaFilePL").Visible = (cmbGruppi.SelectedValue.ToString = "CAUSALE")
        GridDesVar.RootTable.Columns("DatiDDTInRiga").Visible = (cmbGruppi.SelectedValue.ToString = "CAUSALE")

        If cmbGruppi.SelectedValue.ToString() = "VETTORE" Then
            GridDesVar.RootTable.Columns("Note").Caption = "Indirizzo/Descrizione in bolla"
        Else
            GridDesVar.RootTable.Columns("Note").Caption = "Note"
        End If

        ' Only COLORE and TAGLIA enable usage checking and set a configured maximum Codice length;
        ' every other group turns the check off.
        Select Case cmbGruppi.SelectedValue.ToString().ToUpper()
            Case "COLORE"
                blnControllaElementoUsato = True
                GridDesVar.RootTable.Columns("Codice").MaxLength = CFGManager.LunghezzaMaxCOL
            Case "TAGLIA"
                blnControllaElementoUsato = True
                GridDesVar.RootTable.Columns("Codice").MaxLength = CFGManager.LunghezzaMaxTG
            Case Else
                blnControllaElementoUsato = False

        End Select
        ' Moves to the first row so the row-dependent handlers act on the new group's data.
        GridDesVar.Row = 0
    End Sub

    Private Sub btnColore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColore.Click
        ' chiama lasegnalazione colore
        scegliColore()
    End Sub

    ''' <summary>
    ''' Opens the colour dialog for the current row and stores the chosen colour in Lingue as eight
    ''' hex digits in A, R, G, B order; the dialog starts from the stored colour only when Lingue
    ''' holds six digits.
    ''' </summary>
    Private Sub scegliColore()
        If Not GridDesVar.GetValue("Lingue") Is DBNull.Value AndAlso CStr(GridDesVar.GetValue("Lingue")).Trim.Length = 6 Then ColorDialog1.Color = Color.FromArgb(Convert.ToInt32(CType(GridDesVar.GetValue("Lingue"), String), 16))
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Risalita al codice esadecimale
            Dim codColore As String = Hex(ColorDialog1.Color.A).PadLeft(2, "0"c) & Hex(ColorDialog1.Color.R).PadLeft(2, "0"c) & Hex(ColorDialog1.Color.G).PadLeft(2, "0"c) & Hex(ColorDialog1.Color.B).PadLeft(2, "0"c)
            GridDesVar.SetValue("Lingue", codColore)
            ' Format makes FormattingRow run again, so the cell background shows the new colour at
            ' once.
            GridDesVar.GetRow.Format()
        End If
    End Sub


    ''' <summary>
    ''' Prints the grid through a preview dialog sized and placed over the main form, using the page
    ''' settings of PageSetupDialog1 and the current group name in the title and header.
    ''' </summary>
    Private Sub StampaArchivio()

        Me.Cursor = Cursors.WaitCursor

        GridEXPrintDocument1.GridEX = GridDesVar
        GridEXPrintDocument1.DocumentName = "Stampa " & cmbGruppi.Text

        GridEXPrintDocument1.PrintCellBackground = False

        GridEXPrintDocument1.DefaultPageSettings = PageSetupDialog1.PageSettings
        ' Header and footer sit halfway into the top and bottom margins; with a margin of 100 the
        ' distance is 50, and the \ operator drops any remainder.
        GridEXPrintDocument1.HeaderDistance = PageSetupDialog1.PageSettings.Margins.Top \ 2
        GridEXPrintDocument1.FooterDistance = PageSetupDialog1.PageSettings.Margins.Bottom \ 2
        GridEXPrintDocument1.PageHeaderCenter = "Stampa elenco per " & cmbGruppi.Text

        PrintPreviewDialog1.Width = frmDorvoRio.Width
        PrintPreviewDialog1.Height = frmDorvoRio.Height
        PrintPreviewDialog1.Top = frmDorvoRio.Top
        PrintPreviewDialog1.Left = frmDorvoRio.Left

        PrintPreviewDialog1.ShowDialog(frmDorvoRio)

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub cmdStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStampa.Click
        StampaArchivio()
    End Sub

    ''' <summary>
    ''' Exports the grid to a file chosen by the user; if the dialog is cancelled, the stream stays
    ''' Nothing and nothing is written.
    ''' </summary>
    Private Sub Esporta()

        Try
            Dim filestream As System.IO.FileStream = Nothing

            Dim dlgEsporta As New SaveFileDialog()
            dlgEsporta.Filter = "Cartella di lavoro di Excel 97-2003 (*.xls)|*.xls|Tutti i files (*.*)|*.*"
            dlgEsporta.FilterIndex = 0
            dlgEsporta.DefaultExt = "xls"
            dlgEsporta.AddExtension = True
            dlgEsporta.RestoreDirectory = True
            dlgEsporta.Title = "File di esportazione per " & cmbGruppi.Text

            dlgEsporta.FileName = cmbGruppi.Text

            If dlgEsporta.ShowDialog() = System.Windows.Forms.DialogResult.OK AndAlso dlgEsporta.FileName IsNot Nothing Then
                ' FileMode.Create overwrites an existing file of the same name.
                filestream = New System.IO.FileStream(dlgEsporta.FileName, System.IO.FileMode.Create)
            End If

            Me.Refresh()

            If Not filestream Is Nothing Then

                Try
                    Cursor.Current = Cursors.WaitCursor

                    GridEXExporter1.GridEX = GridDesVar
                    GridEXExporter1.IncludeChildTables = True
                    GridEXExporter1.IncludeCollapsedRows = True
                    GridEXExporter1.IncludeFormatStyle = True
                    GridEXExporter1.IncludeHeaders = True
                    GridEXExporter1.Export(filestream)

                Catch ex As Exception
                    ' Rethrown to the outer catch, which shows the error; the inner Finally still
                    ' disposes the stream first.
                    Throw ex

                Finally
                    filestream.Dispose()
                End Try

                Cursor.Current = Cursors.Default

                frmMsgBox.MostraMessaggio("Esportazione completata.", frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)
            End If

        Catch ex As Exception
            frmMsgBox.MostraMessaggio("Errore in esportazione dati: " & ex.Message, frmMsgBox.tipoFinestra.Ok, frmMsgBox.defaultposition.Si)

        Finally
            ' Runs on every path, restoring the cursor even when the export fails.
            Cursor.Current = Cursors.Default

        End Try

    End Sub

    Private Sub cmbEsporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbEsporta.Click
        Esporta()
    End Sub

    ''' <summary>
    ''' Chooses which set of groups the constructor adds to the combo.
    ''' </summary>
    Public Enum tipoDefinizioni
        Articolo
        Bolla
        Cliente
    End Enum

    Private Sub cmbGruppi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGruppi.SelectedIndexChanged

    End Sub
End Class
