' Stand-in for the Janus GridEX grid (not to be had here), built on WinForms: the inner DataGridView (virtual
' mode) that shows one table's rows of a GridEX and hands the user's input back to it.

Imports System.Collections
Imports System.ComponentModel
Imports System.Data
Imports System.Linq

Namespace Janus.Windows.GridEX

    Friend Class GridPane
        Inherits DataGridView

        Private ReadOnly mGrid As GridEX
        Friend ReadOnly IsDetail As Boolean
        Friend Shown As New List(Of GridEXRow)
        Friend Table As GridEXTable
        Friend Syncing As Boolean
        Private mEditor As Control
        ' The cell editor's KeyPress, raised as the grid's (EditorKeyPress), for the key the inner grid is processing
        Private mEditorKeyPress As KeyPressEventArgs

        Friend Sub New(grid As GridEX, isDetail As Boolean)
            mGrid = grid
            Me.IsDetail = isDetail
            VirtualMode = True
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AllowUserToResizeRows = False
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
            EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            Dock = DockStyle.Fill
            BorderStyle = System.Windows.Forms.BorderStyle.None
            BackgroundColor = SystemColors.Window
            RowHeadersWidth = 24
            DoubleBuffered = True
        End Sub

        Friend Function RowAt(index As Integer) As GridEXRow
            If index >= 0 AndAlso index < Shown.Count Then Return Shown(index)
            Return Nothing
        End Function

        Friend Function ColumnAt(index As Integer) As GridEXColumn
            If index < 0 OrElse index >= Columns.Count Then Return Nothing
            Return TryCast(Columns(index).Tag, GridEXColumn)
        End Function

        Friend Function DisplayIndexOf(col As GridEXColumn) As Integer
            For i As Integer = 0 To Columns.Count - 1
                If Columns(i).Tag Is col Then Return i
            Next
            Return -1
        End Function

        ''' <summary>Makes the inner grid's columns from the table's visible columns (and the row check column).</summary>
        Friend Sub BuildColumns(withCheck As Boolean)
            Syncing = True
            Try
                If IsCurrentCellInEditMode Then CancelEdit()
                CurrentCell = Nothing
                Columns.Clear()
                If Table Is Nothing Then Return
                If withCheck Then
                    Dim chk As New DataGridViewCheckBoxColumn()
                    chk.Name = "RowCheck"
                    chk.HeaderText = ""
                    chk.Width = 26
                    chk.ValueType = GetType(Boolean)
                    chk.SortMode = DataGridViewColumnSortMode.NotSortable
                    Columns.Add(chk)
                End If
                For Each c As GridEXColumn In Table.Columns.Shown()
                    Dim dc As DataGridViewColumn
                    Dim items As List(Of KeyValuePair(Of Object, String)) = mGrid.ComboItemsFor(c)
                    If c.IsBoolean Then
                        dc = New DataGridViewCheckBoxColumn()
                    ElseIf items IsNot Nothing Then
                        Dim cb As New DataGridViewComboBoxColumn()
                        cb.DataSource = items
                        cb.ValueMember = "Key"
                        cb.DisplayMember = "Value"
                        cb.DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing
                        dc = cb
                    Else
                        Dim tb As New DataGridViewTextBoxColumn()
                        If c.MaxLength > 0 Then tb.MaxInputLength = c.MaxLength
                        dc = tb
                    End If
                    dc.Tag = c
                    dc.Name = c.Key
                    dc.HeaderText = If(c.Caption, c.Key)
                    If TypeOf dc Is DataGridViewTextBoxColumn Then dc.ValueType = c.ValueType
                    If c.Width > 0 Then dc.Width = c.Width
                    dc.SortMode = DataGridViewColumnSortMode.Programmatic
                    If c.TextAlignment <> 0 Then
                        dc.DefaultCellStyle.Alignment = GridEXFormatStyle.ToContentAlignment(c.TextAlignment)
                    ElseIf IsNumericType(c.ValueType) Then
                        dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End If
                    If c.HeaderAlignment <> 0 Then dc.HeaderCell.Style.Alignment = GridEXFormatStyle.ToContentAlignment(c.HeaderAlignment)
                    Columns.Add(dc)
                Next
                For i As Integer = 0 To Math.Min(mGrid.FrozenColumns, Columns.Count) - 1
                    Columns(i).Frozen = True
                Next
            Finally
                Syncing = False
            End Try
        End Sub

        Private Shared Function IsNumericType(t As Type) As Boolean
            Select Case Type.GetTypeCode(t)
                Case TypeCode.Byte, TypeCode.Int16, TypeCode.Int32, TypeCode.Int64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal,
                     TypeCode.UInt16, TypeCode.UInt32, TypeCode.UInt64, TypeCode.SByte
                    Return True
            End Select
            Return False
        End Function

        ''' <summary>Shows the given rows, keeping the current row where the grid says it is.</summary>
        Friend Sub SyncRows(rows As List(Of GridEXRow), current As GridEXRow, currentColumn As GridEXColumn, selected As ICollection(Of GridEXRow), rowHeight As Integer)
            Syncing = True
            Try
                If IsCurrentCellInEditMode AndAlso (current Is Nothing OrElse RowAt(CurrentCellAddress.Y) IsNot current) Then EndEdit()
                Shown = rows
                ' Mono's DataGridView fails to add rows to a grid without columns: there is nothing to show yet.
                If Columns.Count = 0 Then Return
                If rowHeight > 0 AndAlso RowTemplate.Height <> rowHeight Then
                    ' Rows take the template's height when made: they are made again for a new height.
                    RowTemplate.Height = rowHeight
                    Me.Rows.Clear()
                End If
                If RowCount <> rows.Count Then
                    If rows.Count = 0 OrElse ColumnCount = 0 Then Me.Rows.Clear() Else RowCount = rows.Count   ' (Mono's grid takes no rows without columns)
                End If
                Dim idx As Integer = If(current Is Nothing, -1, rows.IndexOf(current))
                If idx >= 0 AndAlso Columns.Count > 0 Then
                    Dim ci As Integer = If(currentColumn Is Nothing, -1, DisplayIndexOf(currentColumn))
                    If ci < 0 AndAlso CurrentCell IsNot Nothing AndAlso CurrentCell.ColumnIndex < Columns.Count Then ci = CurrentCell.ColumnIndex
                    If ci < 0 OrElse Not Columns(ci).Visible Then ci = FirstVisibleColumn()
                    If ci >= 0 AndAlso (CurrentCell Is Nothing OrElse CurrentCell.RowIndex <> idx OrElse CurrentCell.ColumnIndex <> ci) Then
                        CurrentCell = Me.Rows(idx).Cells(ci)
                    End If
                ElseIf idx < 0 AndAlso CurrentCell IsNot Nothing Then
                    CurrentCell = Nothing
                End If
                If selected IsNot Nothing AndAlso RowCount = rows.Count Then
                    For i As Integer = 0 To rows.Count - 1
                        Dim want As Boolean = selected.Contains(rows(i))
                        If Me.Rows(i).Selected <> want Then Me.Rows(i).Selected = want
                    Next
                End If
                Invalidate()
            Finally
                Syncing = False
            End Try
        End Sub

        Private Function FirstVisibleColumn() As Integer
            For i As Integer = 0 To Columns.Count - 1
                If Columns(i).Visible AndAlso Columns(i).Tag IsNot Nothing Then Return i
            Next
            Return If(Columns.Count > 0, 0, -1)
        End Function

        Protected Overrides Sub OnCellValueNeeded(e As DataGridViewCellValueEventArgs)
            MyBase.OnCellValueNeeded(e)
            Dim row As GridEXRow = RowAt(e.RowIndex)
            If row Is Nothing Then Return
            mGrid.EnsureLoaded(row)
            Dim col As GridEXColumn = ColumnAt(e.ColumnIndex)
            If col Is Nothing Then
                e.Value = (row.RowType = RowType.Record AndAlso row.CheckState = RowCheckState.Checked)
                Return
            End If
            Select Case row.RowType
                Case RowType.GroupHeader, RowType.TotalRow
                    e.Value = Nothing
                Case Else
                    Dim v As Object = row.GetCellValue(col)
                    If col.IsBoolean Then v = (v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso CBool(v))
                    e.Value = v
            End Select
        End Sub

        Protected Overrides Sub OnCellFormatting(e As DataGridViewCellFormattingEventArgs)
            MyBase.OnCellFormatting(e)
            Dim row As GridEXRow = RowAt(e.RowIndex)
            If row Is Nothing Then Return
            Dim col As GridEXColumn = ColumnAt(e.ColumnIndex)
            If col IsNot Nothing AndAlso (TypeOf Columns(e.ColumnIndex) Is DataGridViewTextBoxColumn OrElse TypeOf Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn) Then
                e.Value = mGrid.DisplayText(row, col, e.ColumnIndex = FirstVisibleColumn())
                e.FormattingApplied = True
            End If
            mGrid.ApplyStyles(row, col, e.CellStyle)
        End Sub

        Protected Overrides Sub OnCellPainting(e As DataGridViewCellPaintingEventArgs)
            MyBase.OnCellPainting(e)
            ' The row check box belongs to records only.
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso ColumnAt(e.ColumnIndex) Is Nothing Then
                Dim row As GridEXRow = RowAt(e.RowIndex)
                If row IsNot Nothing AndAlso row.RowType <> RowType.Record Then
                    e.PaintBackground(e.ClipBounds, (e.State And DataGridViewElementStates.Selected) <> 0)
                    e.Handled = True
                End If
            ElseIf e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso TypeOf Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then
                ' Mono's combo cell draws no text in the rows of a virtual grid: the text shown is drawn here
                e.Paint(e.ClipBounds, e.PaintParts And Not DataGridViewPaintParts.ContentForeground)
                Dim colore As Color = If((e.State And DataGridViewElementStates.Selected) <> 0, e.CellStyle.SelectionForeColor, e.CellStyle.ForeColor)
                TextRenderer.DrawText(e.Graphics, Convert.ToString(e.FormattedValue), e.CellStyle.Font, e.CellBounds, colore, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix)
                e.Handled = True
            End If
        End Sub

        Protected Overrides Sub OnRowPrePaint(e As DataGridViewRowPrePaintEventArgs)
            Dim row As GridEXRow = RowAt(e.RowIndex)
            If row IsNot Nothing Then mGrid.RaiseFormattingRow(row)
            MyBase.OnRowPrePaint(e)
        End Sub

        Protected Overrides Sub OnRowPostPaint(e As DataGridViewRowPostPaintEventArgs)
            MyBase.OnRowPostPaint(e)
            Dim row As GridEXRow = RowAt(e.RowIndex)
            If row Is Nothing OrElse String.IsNullOrEmpty(row.RowHeaderText) OrElse Not RowHeadersVisible Then Return
            Dim r As New Rectangle(e.RowBounds.Left + 14, e.RowBounds.Top, RowHeadersWidth - 16, e.RowBounds.Height)
            TextRenderer.DrawText(e.Graphics, row.RowHeaderText, Font, r, ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
        End Sub

        Protected Overrides Sub OnCellValuePushed(e As DataGridViewCellValueEventArgs)
            MyBase.OnCellValuePushed(e)
            Dim row As GridEXRow = RowAt(e.RowIndex)
            If row Is Nothing Then Return
            Dim col As GridEXColumn = ColumnAt(e.ColumnIndex)
            If col Is Nothing Then
                mGrid.UserCheckRow(row, e.Value IsNot Nothing AndAlso CBool(e.Value))
            Else
                ' the item picked in a combo cell gives its value, as in .NET (Mono's cell gives the text shown)
                Dim cb As DataGridViewComboBoxColumn = TryCast(Columns(e.ColumnIndex), DataGridViewComboBoxColumn)
                If cb IsNot Nothing Then
                    Dim items As List(Of KeyValuePair(Of Object, String)) = cb.DataSource
                    If Not items.Any(Function(kv) Equals(kv.Key, e.Value)) Then e.Value = If(items.FirstOrDefault(Function(kv) kv.Value = CStr(e.Value)).Key, e.Value)
                End If
                mGrid.UserSetCell(row, col, e.Value)
            End If
        End Sub

        Protected Overrides Sub OnCellBeginEdit(e As DataGridViewCellCancelEventArgs)
            e.Cancel = Not mGrid.CanEdit(RowAt(e.RowIndex), ColumnAt(e.ColumnIndex))
            MyBase.OnCellBeginEdit(e)
        End Sub

        Protected Overrides Sub OnCurrentCellDirtyStateChanged(e As EventArgs)
            MyBase.OnCurrentCellDirtyStateChanged(e)
            If IsCurrentCellDirty AndAlso (TypeOf CurrentCell Is DataGridViewCheckBoxCell OrElse TypeOf CurrentCell Is DataGridViewComboBoxCell) Then
                CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        End Sub

        Protected Overrides Function SetCurrentCellAddressCore(columnIndex As Integer, rowIndex As Integer, setAnchorCellAddress As Boolean, validateCurrentCell As Boolean, throughMouseClick As Boolean) As Boolean
            If Not Syncing AndAlso rowIndex >= 0 AndAlso rowIndex <> CurrentCellAddress.Y Then
                If IsCurrentCellInEditMode AndAlso Not EndEdit() Then Return False
                If Not mGrid.BeforeUserMove(Me, RowAt(rowIndex)) Then Return False
            End If
            Return MyBase.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick)
        End Function

        Protected Overrides Sub OnCurrentCellChanged(e As EventArgs)
            MyBase.OnCurrentCellChanged(e)
            If Not Syncing AndAlso CurrentCell IsNot Nothing Then
                mGrid.UserMovedTo(Me, RowAt(CurrentCell.RowIndex), ColumnAt(CurrentCell.ColumnIndex))
            End If
        End Sub

        Protected Overrides Sub OnSelectionChanged(e As EventArgs)
            MyBase.OnSelectionChanged(e)
            If Not Syncing Then mGrid.UserSelectionChanged(Me)
        End Sub

        Friend Function SelectedShownRows() As List(Of GridEXRow)
            Dim l As New List(Of GridEXRow)
            For Each r As DataGridViewRow In SelectedRows
                Dim gr As GridEXRow = RowAt(r.Index)
                If gr IsNot Nothing Then l.Add(gr)
            Next
            l.Sort(Function(a, b) Shown.IndexOf(a).CompareTo(Shown.IndexOf(b)))
            Return l
        End Function

        Protected Overrides Sub OnCellMouseDoubleClick(e As DataGridViewCellMouseEventArgs)
            MyBase.OnCellMouseDoubleClick(e)
            Dim row As GridEXRow = RowAt(e.RowIndex)
            If row Is Nothing Then Return
            If row.RowType = RowType.GroupHeader Then
                row.Expanded = Not row.Expanded
            Else
                mGrid.RaiseRowDoubleClick(row)
            End If
        End Sub

        Protected Overrides Sub OnColumnHeaderMouseClick(e As DataGridViewCellMouseEventArgs)
            MyBase.OnColumnHeaderMouseClick(e)
            Dim col As GridEXColumn = ColumnAt(e.ColumnIndex)
            If col IsNot Nothing AndAlso e.Button = MouseButtons.Left Then mGrid.SortByUser(Table, col)
        End Sub

        ''' <summary>
        ''' The base method is not called, so handlers of the DataError event never run and no error
        ''' dialog is shown; a value that fails to parse is turned back, and any other data error is
        ''' dropped.
        ''' </summary>
        Protected Overrides Sub OnDataError(displayErrorDialogIfNoHandler As Boolean, e As DataGridViewDataErrorEventArgs)
            e.ThrowException = False
            If (e.Context And DataGridViewDataErrorContexts.Parsing) <> 0 Then e.Cancel = True
        End Sub

        Protected Overrides Sub OnEditingControlShowing(e As DataGridViewEditingControlShowingEventArgs)
            MyBase.OnEditingControlShowing(e)
            If mEditor IsNot e.Control Then
                If mEditor IsNot Nothing Then
                    RemoveHandler mEditor.KeyDown, AddressOf EditorKeyDown
                    RemoveHandler mEditor.KeyPress, AddressOf EditorKeyPress
                End If
                mEditor = e.Control
                AddHandler mEditor.KeyDown, AddressOf EditorKeyDown
                AddHandler mEditor.KeyPress, AddressOf EditorKeyPress
            End If
            Dim col As GridEXColumn = ColumnAt(CurrentCellAddress.X)
            Dim tb As TextBox = TryCast(e.Control, TextBox)
            If tb IsNot Nothing AndAlso col IsNot Nothing Then tb.PasswordChar = col.PasswordChar
        End Sub

        Private Sub EditorKeyDown(sender As Object, e As KeyEventArgs)
            mGrid.RaisePaneKey(e)
        End Sub

        Private Sub EditorKeyPress(sender As Object, e As KeyPressEventArgs)
            mEditorKeyPress = e
            mGrid.RaisePaneKeyPress(e)
        End Sub

        Protected Overrides Function ProcessDialogKey(keyData As Keys) As Boolean
            If keyData = Keys.Enter Then
                Dim ke As New KeyEventArgs(keyData)
                mGrid.RaisePaneKey(ke)
                If ke.Handled OrElse mGrid.OnPaneEnter(Me) Then Return True
            End If
            Return MyBase.ProcessDialogKey(keyData)
        End Function

        ' A click gives the grid the keyboard, also when its window has not had it back since a modal window closed (Mono
        ' moves the focus on a click only inside the window that holds it), and raises the grid's MouseDown before the
        ' click selects its row.
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            If Not Focused AndAlso CanFocus Then Focus()
            mGrid.RaisePaneMouseDown(Me, e)
            MyBase.OnMouseDown(e)
        End Sub

        ' A key that the cell's editor takes goes to the form first (KeyPreview), as the grid's other keys do: Mono's grid
        ' keeps it from its parents.
        Protected Overrides Function ProcessKeyPreview(ByRef m As Message) As Boolean
            Dim editor As IDataGridViewEditingControl = TryCast(EditingControl, IDataGridViewEditingControl)
            If m.Msg = &H100 AndAlso editor IsNot Nothing AndAlso editor.EditingControlWantsInputKey(CType(m.WParam.ToInt32(), Keys) Or ModifierKeys, False) Then Return mGrid.PaneKeyPreview(m)
            Return MyBase.ProcessKeyPreview(m)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            mGrid.PaneKeyDown(Me, e)
            If Not e.Handled Then MyBase.OnKeyDown(e)
        End Sub

        ' A key the inner grid gets while a cell is edited (the key that began the edit) Mono's grid passes on to the cell's
        ' editor, which raises the grid's KeyPress (EditorKeyPress), and then raises on itself as well: the grid's KeyPress
        ' comes once for a key, and a key it takes begins no edit, as in the real grid.
        Protected Overrides Function ProcessKeyEventArgs(ByRef m As Message) As Boolean
            mEditorKeyPress = Nothing
            Return MyBase.ProcessKeyEventArgs(m)
        End Function

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            If mEditorKeyPress Is Nothing Then
                mGrid.RaisePaneKeyPress(e)
            ElseIf mEditorKeyPress.Handled AndAlso IsCurrentCellInEditMode Then
                ' the editor closed, the keyboard stays with the grid
                CancelEdit()
                Focus()
            End If
            If Not e.Handled Then MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnKeyUp(e As KeyEventArgs)
            mGrid.RaisePaneKeyUp(e)
            MyBase.OnKeyUp(e)
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            mGrid.RaisePaneClick(e)
        End Sub

        ' Creating the handle or a new binding context makes the first cell current in the inner grid: that is no
        ' move of the user, the grid's current row is put back.
        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            Syncing = True
            Try
                MyBase.OnHandleCreated(e)
            Finally
                Syncing = False
            End Try
            mGrid.RequestSync()
        End Sub

        Protected Overrides Sub OnBindingContextChanged(e As EventArgs)
            Syncing = True
            Try
                MyBase.OnBindingContextChanged(e)
            Finally
                Syncing = False
            End Try
            mGrid.RequestSync()
        End Sub

        Protected Overrides Sub OnEnter(e As EventArgs)
            ' The inner grid makes its first cell current when it gets focus without one: that is no move of the user.
            Syncing = True
            Try
                MyBase.OnEnter(e)
            Finally
                Syncing = False
            End Try
            mGrid.PaneActivated(Me)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            ' columns that fill the width need no horizontal bar; with both bars, Mono's grid can show each in turn without end
            Dim bars As ScrollBars = If(AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill, ScrollBars.Vertical, ScrollBars.Both)
            If ScrollBars <> bars Then ScrollBars = bars
            Try
                MyBase.OnPaint(e)
            Catch ex As ArgumentOutOfRangeException
                ' Mono's grid can paint once more with the column indexes it had before its columns changed
                Return
            End Try
            If Not IsDetail Then mGrid.PaintWatermark(e.Graphics, ClientRectangle)
        End Sub
    End Class

End Namespace
