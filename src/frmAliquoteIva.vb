' Lets the user maintain the VAT rate table (code, percentage, non-deductible percentage, exempt
' and plafond flags) through a Janus GridEX bound to a typed dataset. Grid events check each cell
' edit, new row and deletion: values must be in range, codes unique, and a code that is already in
' use may not be renamed or deleted. On confirmation, each added or modified rate is first passed
' to the IvaManager XML routine, then the table adapter saves the dataset and the grid is
' reloaded. Cancelling with pending changes offers to save them before closing.
Imports Janus.Windows.GridEX

Public Class frmAliquoteIva

    Private Sub frmAliquoteIva_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        frmDorvoRio.VisualStyleManager1.AddControl(Me, True)

        'impostazione valori su colonne tabella
        gridIva.RootTable.Columns("UserIns").DefaultValue = fendalia.common.CurrentUser.GetInstance.Nome
        ' Defaults fill the audit columns and keep new rows from starting with null percentages or
        ' flags; the flags are string "0", not numeric.
        gridIva.RootTable.Columns("DataIns").DefaultValue = Now
        gridIva.RootTable.Columns("prc_iva").DefaultValue = 0
        gridIva.RootTable.Columns("prc_indetraibile").DefaultValue = 0
        gridIva.RootTable.Columns("flg_iva_esente").DefaultValue = "0"
        gridIva.RootTable.Columns("flg_plafond").DefaultValue = "0"

        ' The data is loaded only after the defaults are set, so rows the user adds later pick
        ' them up.
        Me.IvaTableAdapter.Fill(Me.IvaDataSet.tblIva)

    End Sub


#Region "-----------    Richieste All'utente    -----------"

    Private Sub Annulla()

        ' GetChanges returns Nothing when there are no pending edits, so the form closes at once
        ' without asking.
        If Me.IvaDataSet.GetChanges() IsNot Nothing Then

            If frmMsgBox.MostraMessaggio("Hai effettuato delle modifiche!" & vbCrLf & "Le confermo?", frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.Si) = True Then
                'confermo i dati presenti nella griglia
                ConfermaDati()
            End If

        End If

        ' The form closes whether the user answers yes or no, and also when ConfermaDati failed,
        ' because that method catches and shows its own errors.
        Me.Close()


    End Sub

    ''' <summary>
    ''' Saves in a fixed order: end the current edit, pass added and modified rows to the XML
    ''' routine, write to the database, accept changes and reload. If any step throws, the later
    ''' steps do not run and the error is shown.
    ''' </summary>
    Private Sub ConfermaDati()

        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            'chiusura posizione in inserimento nella griglia
            gridIva.CurrentRow.EndEdit()

            ' Editing stays off after this point and nothing in this form turns it back on.
            gridIva.EditMode = EditMode.EditOff

            'REPARTI IVA
            Dim aliquotaIva As IvaDataSet.tblIvaRow = Nothing
            ' GetChanges returns a copy of the table's rows, so each row can be cast to tblIvaRow
            ' to read its typed fields. Deleted rows are not passed to the XML routine.
            Dim dt As DataTable

            'faccio un ciclo su tutte le righe del datatable per inserire nel file
            'i reparti iva dichiarati nella tabella
            dt = Me.IvaDataSet.tblIva.GetChanges(DataRowState.Added)
            If dt IsNot Nothing Then
                For Each r As DataRow In dt.Rows
                    aliquotaIva = r
                    Manager.IvaManager.impostaRepartoIvaXml(aliquotaIva.cod_iva, aliquotaIva.prc_iva)
                Next
            End If

            dt = Me.IvaDataSet.tblIva.GetChanges(DataRowState.Modified)
            If dt IsNot Nothing Then
                For Each r As IvaDataSet.tblIvaRow In dt.Rows
                    aliquotaIva = r
                    Manager.IvaManager.impostaRepartoIvaXml(aliquotaIva.cod_iva, aliquotaIva.prc_iva)
                Next
            End If

            ' This runs after the XML calls, so if Update throws, those calls have already been
            ' made.
            Me.IvaTableAdapter.Update(Me.IvaDataSet.tblIva)
            ' AcceptChanges must follow a successful Update; otherwise the next save would send
            ' the same rows again.
            Me.IvaDataSet.AcceptChanges()

            ' Refilling loads the rows as the database now stores them.
            Me.AggiornaGriglia()

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

            ' If the form was opened with ShowDialog, setting DialogResult also closes it.
            DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            frmMsgBox.MostraMessaggio("Errore : " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Reloads tblIva from the database and shows any error without rethrowing.
    ''' </summary>
    Private Sub AggiornaGriglia()

        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            Me.IvaTableAdapter.Fill(Me.IvaDataSet.tblIva)

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Catch ex As Exception
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            frmMsgBox.MostraMessaggio(ex.Message)
        End Try

    End Sub


#End Region


#Region "--------------      Gestione Pulsanti      --------------"

    Private Sub btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnulla.Click
        Annulla()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ConfermaDati()
    End Sub

#End Region


#Region "-----------------      Gestione GridEX      -----------------"

    ''' <summary>
    ''' Checks a new row before it is committed: the code must not be blank, no grid row may already
    ''' have the same code (counted with GetTotal and an equality filter), and both percentages must
    ''' be between 0 and 100 inclusive. For example, 22 and 100 pass, while -1 or 100.5 are
    ''' rejected. Setting Cancel keeps the row in edit so the user can correct it.
    ''' </summary>
    Private Sub gridIva_AddingRecord(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gridIva.AddingRecord

        'verifica inserimento codice iva
        If gridIva.GetValue("cod_iva") Is DBNull.Value OrElse CStr(gridIva.GetValue("cod_iva")).Trim = "" Then

            e.Cancel = True
            frmMsgBox.MostraMessaggio("Inserire il codice iva.")
            Exit Sub

        End If

        'verifica duplicazioni codici iva
        If CInt(gridIva.GetTotal(gridIva.RootTable.Columns("cod_iva"), AggregateFunction.Count, New GridEXFilterCondition(gridIva.RootTable.Columns("cod_iva"), ConditionOperator.Equal, CStr(gridIva.GetValue("cod_iva"))))) > 0 Then

            e.Cancel = True
            frmMsgBox.MostraMessaggio("Codice iva già presente.")
            Exit Sub

        End If

        'verifica valutazione percentuale iva
        If gridIva.GetValue("prc_iva") Is DBNull.Value OrElse CDec(gridIva.GetValue("prc_iva")) < 0 OrElse CDec(gridIva.GetValue("prc_iva")) > 100 Then

            e.Cancel = True
            frmMsgBox.MostraMessaggio("La percentuale iva deve avere un valore tra 0 e 100.")
            Exit Sub

        End If

        'verifica valutazione percentuale indetraibile
        If gridIva.GetValue("prc_indetraibile") Is DBNull.Value OrElse CDec(gridIva.GetValue("prc_indetraibile")) < 0 OrElse CDec(gridIva.GetValue("prc_indetraibile")) > 100 Then

            e.Cancel = True
            frmMsgBox.MostraMessaggio("La percentuale indetraibile deve avere un valore tra 0 e 100.")
            Exit Sub

        End If

    End Sub

    ''' <summary>
    ''' A deletion needs a Yes answer and a code that IvaManager.utilizzata reports as unused. The
    ''' check reads cod_iva from the current row.
    ''' </summary>
    Private Sub gridIva_DeletingRecords(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gridIva.DeletingRecords
        If MsgBox("Sei sicuro di cancellare la riga?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            e.Cancel = True
        Else

            If Manager.IvaManager.utilizzata(CStr(gridIva.GetValue("cod_iva"))) = True Then
                frmMsgBox.MostraMessaggio("Il codice iva è utilizzato in alcuni documenti/articoli." & vbCrLf & "Impossibile cancellare un codice utilizzato.")
                e.Cancel = True
            End If

        End If


    End Sub

    ''' <summary>
    ''' After a row is added, focus moves to the code column, which the AddingRecord check requires.
    ''' </summary>
    Private Sub gridIva_RecordAdded(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridIva.RecordAdded

        'posiziono il cursore sulla prima cella editabile dopo l'aggiunta di un record
        gridIva.Col = gridIva.RootTable.Columns("cod_iva").Position

    End Sub

    ''' <summary>
    ''' Checks each cell edit. The "in use" checks run only for real Record rows, so values typed in
    ''' the new-row line are checked only for range or blank.
    ''' </summary>
    Private Sub gridIva_UpdatingCell(ByVal sender As Object, ByVal e As Janus.Windows.GridEX.UpdatingCellEventArgs) Handles gridIva.UpdatingCell

        Select Case e.Column.Key

            ' A percentage on a code that is already in use can still change, but only after the
            ' user confirms. The dialog defaults to No.
            Case "prc_iva"
                'verifica percentuale iva
                If e.Value Is DBNull.Value OrElse CDec(e.Value) > 100 OrElse CDec(e.Value) < 0 Then

                    e.Cancel = True
                    MsgBox("Inserire un valore iva tra 0 e 100.")
                    Exit Sub

                End If

                '' controllo propagazione modifica
                If gridIva.GetRow.RowType = RowType.Record AndAlso
                    Manager.IvaManager.utilizzata(CStr(gridIva.GetValue("cod_iva"))) Then
                    If frmMsgBox.MostraMessaggio("Il codice iva è utilizzato in alcuni articoli/documenti." & vbCrLf & _
                                         "Sei sicuro di volerne cambiare il valore dell'IVA?", _
                                         frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) = False Then
                        ' If the user declines, the old value is restored and the cell's
                        ' DataChanged flag is cleared, so the row is not left marked as modified.
                        e.Value = e.InitialValue
                        Me.gridIva.GetRow.Cells("prc_iva").DataChanged = False
                        e.Cancel = True
                    End If
                End If

            ' Same flow as prc_iva, applied to the non-deductible percentage.
            Case "prc_indetraibile"
                'verifica percentuale indetraibile
                If e.Value Is DBNull.Value OrElse CDec(e.Value) > 100 OrElse CDec(e.Value) < 0 Then

                    e.Cancel = True
                    MsgBox("Inserire un valore indetraibile tra 0 e 100.")
                    Exit Sub

                End If

                '' controllo propagazione modifica
                If gridIva.GetRow.RowType = RowType.Record AndAlso
                    Manager.IvaManager.utilizzata(CStr(gridIva.GetValue("cod_iva"))) Then
                    If frmMsgBox.MostraMessaggio("Il codice iva è utilizzato in alcuni articoli/documenti." & vbCrLf & _
                                         "Sei sicuro di volerne cambiare il valore dell'Indetraibilità?", _
                                         frmMsgBox.tipoFinestra.SiNo, frmMsgBox.defaultposition.No) = False Then
                        e.Cancel = True
                        e.Value = e.InitialValue
                        Me.gridIva.GetRow.Cells("prc_indetraibile").DataChanged = False
                    End If
                End If

            Case "cod_iva"
                'verifica inserimento codice iva
                If e.Value Is DBNull.Value OrElse CStr(e.Value).Trim = "" Then

                    e.Cancel = True
                    Me.gridIva.GetRow.Cells("cod_iva").DataChanged = False
                    MsgBox("Inserire il codice iva.")
                    Exit Sub

                End If

                '' controllo propagazione modifica
                If gridIva.GetRow.RowType = RowType.Record AndAlso
                    Manager.IvaManager.utilizzata(CStr(e.InitialValue)) Then
                    ' The usage check looks up the old value (InitialValue), because that is the
                    ' code already stored in articles and documents. The new code has no such
                    ' references yet.
                    frmMsgBox.MostraMessaggio("Il codice iva è utilizzato in alcuni articoli/documenti." & vbCrLf & _
                                         "Impossibile cambiarne il codice!")
                    e.Value = e.InitialValue
                    Me.gridIva.GetRow.Cells("cod_iva").DataChanged = False
                    e.Cancel = True
                    Exit Sub
                End If

                ' Comparing with InitialValue first means that confirming a cell without changing
                ' the code does not count the row against itself. For example, editing "22" into
                ' "22" skips the count, while editing it into an existing "10" finds 1 and is
                ' rejected.
                If Not Object.Equals(e.Value, e.InitialValue) AndAlso CInt(gridIva.GetTotal(gridIva.RootTable.Columns("cod_iva"), AggregateFunction.Count, New GridEXFilterCondition(gridIva.RootTable.Columns("cod_iva"), ConditionOperator.Equal, CStr(e.Value)))) > 0 Then

                    e.Cancel = True
                    Me.gridIva.GetRow.Cells("cod_iva").DataChanged = False
                    frmMsgBox.MostraMessaggio("Codice iva già presente.")
                    Exit Sub

                End If

        End Select

    End Sub

#End Region

    '' Sostituisce una aliquota iva in tutte le tabelle in cui è utilizzata
    Private Sub btnSostituisci_Click(sender As Object, e As EventArgs) Handles btnSostituisci.Click
        ' Works only when a data record is selected; on the new-row line or with no row selected,
        ' nothing happens.
        If gridIva.GetRow Is Nothing OrElse gridIva.GetRow.RowType <> Janus.Windows.GridEX.RowType.Record Then Return
        ' The selected code is passed to the replacement dialog, which runs modally.
        Dim f As New frmSostituzioneAliquotaIva(CStr(gridIva.GetValue("cod_iva")))
        f.ShowDialog()

    End Sub
End Class
