' Stand-in for the Janus GridEX grid (not to be had here), built on WinForms: rows and cells, and the helpers
' that reach the bound data (lists, values, comparisons).

Imports System.Collections
Imports System.ComponentModel
Imports System.Data
Imports System.Linq

Namespace Janus.Windows.GridEX

    ''' <summary>A row of the grid: a record of a table (a data item, or an unbound record), the new-record row,
    ''' a group header, the filter row or the totals row.</summary>
    Public Class GridEXRow
        Friend ReadOnly Grid As GridEX
        Private ReadOnly mTable As GridEXTable
        Private ReadOnly mType As RowType
        Friend Item As Object
        Friend ParentRow As GridEXRow
        Friend GroupObject As GridEXGroup
        Friend GroupValue As Object
        Friend GroupPath As String
        Friend GroupCount As Integer
        Friend DisplayIndex As Integer = -1
        Friend Loaded As Boolean
        Friend InEdit As Boolean
        Friend ExplicitEdit As Boolean
        Friend ReadOnly Values As New Dictionary(Of GridEXColumn, Object)
        Friend ReadOnly Texts As New Dictionary(Of GridEXColumn, String)
        Friend ReadOnly Styles As New Dictionary(Of GridEXColumn, GridEXFormatStyle)
        Friend ReadOnly Changed As New HashSet(Of GridEXColumn)
        Private mCells As GridEXCellCollection
        Private mChecked As Boolean

        Friend Sub New(grid As GridEX, table As GridEXTable, type As RowType, item As Object)
            Me.Grid = grid
            mTable = table
            mType = type
            Me.Item = item
        End Sub

        Public ReadOnly Property Table As GridEXTable
            Get
                Return mTable
            End Get
        End Property

        Public ReadOnly Property RowType As RowType
            Get
                Return mType
            End Get
        End Property

        Public ReadOnly Property Cells As GridEXCellCollection
            Get
                If mCells Is Nothing Then mCells = New GridEXCellCollection(Me)
                Return mCells
            End Get
        End Property

        ''' <summary>The bound data item (a DataRowView for tables, the object for lists).</summary>
        Public ReadOnly Property DataRow As Object
            Get
                If Item Is Nothing OrElse TypeOf Item Is UnboundRecord Then Return Nothing
                Return Item
            End Get
        End Property

        Public ReadOnly Property Position As Integer
            Get
                Return DisplayIndex
            End Get
        End Property

        Public ReadOnly Property RowIndex As Integer
            Get
                Return DisplayIndex
            End Get
        End Property

        ''' <summary>1-based place of the row among the grid's rows.</summary>
        Public ReadOnly Property AbsolutePosition As Integer
            Get
                Return DisplayIndex + 1
            End Get
        End Property

        Public ReadOnly Property Parent As GridEXRow
            Get
                Return ParentRow
            End Get
        End Property

        Public ReadOnly Property Group As GridEXGroup
            Get
                Return GroupObject
            End Get
        End Property

        Public ReadOnly Property Selected As Boolean
            Get
                Return Grid.SelectedRowList().Contains(Me)
            End Get
        End Property

        Public Property RowHeaderText As String

        Public Property Expanded As Boolean
            Get
                If mType = RowType.GroupHeader Then Return Grid.IsGroupExpanded(Me)
                Return Grid.CurrentRootRecord() Is Me
            End Get
            Set(value As Boolean)
                If mType = RowType.GroupHeader Then
                    Grid.SetGroupExpanded(Me, value)
                ElseIf value AndAlso mTable.ParentTable Is Nothing Then
                    Grid.MoveTo(Me)
                End If
            End Set
        End Property

        ''' <summary>Rows under this row: the rows of a group, or the child-table records of a record.</summary>
        Public ReadOnly Property Children As Integer
            Get
                If mType = RowType.GroupHeader Then Return GroupCount
                Return Grid.ChildRowsOf(Me).Count
            End Get
        End Property

        Public Property CheckState As RowCheckState
            Get
                Return If(mChecked, RowCheckState.Checked, RowCheckState.Unchecked)
            End Get
            Set(value As RowCheckState)
                Grid.UseCheckColumn()
                mChecked = (value = RowCheckState.Checked)
                Grid.InvalidateRow(Me)
            End Set
        End Property

        Public Property IsChecked As Boolean
            Get
                Grid.UseCheckColumn()
                Return mChecked
            End Get
            Set(value As Boolean)
                CheckState = If(value, RowCheckState.Checked, RowCheckState.Unchecked)
            End Set
        End Property

        Friend Sub SetCheckedSilently(value As Boolean)
            mChecked = value
        End Sub

        Public Function GetChildRows() As GridEXRow()
            If mType = RowType.GroupHeader Then Return Grid.GroupMembers(Me).ToArray()
            Return Grid.ChildRowsOf(Me).ToArray()
        End Function

        Public Function GetChildRecords() As GridEXRow()
            Dim l As New List(Of GridEXRow)
            For Each r As GridEXRow In GetChildRows()
                If r.RowType = RowType.Record Then l.Add(r)
            Next
            Return l.ToArray()
        End Function

        Public Sub BeginEdit()
            ExplicitEdit = True
            StartEdit()
        End Sub

        Public Sub EndEdit()
            ExplicitEdit = False
            If mType = RowType.NewRecord Then
                Grid.CommitNewRecord(Me)
            Else
                Grid.CommitRecord(Me)
            End If
        End Sub

        Public Sub CancelEdit()
            ExplicitEdit = False
            CancelChanges()
            Grid.InvalidateRow(Me)
        End Sub

        Public Sub Delete()
            Grid.DeleteRows(New List(Of GridEXRow) From {Me})
        End Sub

        ''' <summary>Applies the row's formatting again (FormattingRow, conditions, styles).</summary>
        Public Sub Format()
            Grid.InvalidateRow(Me)
        End Sub

        Friend ReadOnly Property IsDirty As Boolean
            Get
                For Each kv As KeyValuePair(Of GridEXColumn, Object) In Values
                    If Not GridEXData.IsEmpty(kv.Value) Then Return True
                Next
                Return False
            End Get
        End Property

        Friend Sub StartEdit()
            If InEdit OrElse mType <> RowType.Record Then Return
            Dim eo As IEditableObject = TryCast(Item, IEditableObject)
            If eo IsNot Nothing Then eo.BeginEdit()
            InEdit = True
        End Sub

        Friend Sub CancelChanges()
            If mType = RowType.NewRecord Then
                Values.Clear()
            ElseIf InEdit Then
                Dim eo As IEditableObject = TryCast(Item, IEditableObject)
                If eo IsNot Nothing Then eo.CancelEdit()
            End If
            InEdit = False
            Changed.Clear()
        End Sub

        Friend Sub AcceptChanges()
            If InEdit Then
                Dim eo As IEditableObject = TryCast(Item, IEditableObject)
                If eo IsNot Nothing Then eo.EndEdit()
            End If
            InEdit = False
            Changed.Clear()
        End Sub

        ''' <summary>The value of a column in this row.</summary>
        Friend Function GetCellValue(col As GridEXColumn) As Object
            If col Is Nothing Then Return Nothing
            If col.Selector AndAlso mType = RowType.Record Then Return IsChecked
            Select Case mType
                Case RowType.GroupHeader
                    Return If(GroupObject IsNot Nothing AndAlso GroupObject.Column Is col, GroupValue, Nothing)
                Case RowType.NewRecord
                    Dim v As Object = Nothing
                    If Values.TryGetValue(col, v) Then Return v
                    Return Grid.NewRecordDefault(col)
                Case RowType.Record
                    If col.Descriptor IsNot Nothing AndAlso Item IsNot Nothing AndAlso Not TypeOf Item Is UnboundRecord Then
                        Try
                            Return col.Descriptor.GetValue(Item)
                        Catch ex As Exception When TypeOf ex Is DeletedRowInaccessibleException OrElse TypeOf ex Is RowNotInTableException OrElse TypeOf ex Is ArgumentException OrElse TypeOf ex Is IndexOutOfRangeException
                            Return Nothing
                        End Try
                    End If
            End Select
            Dim u As Object = Nothing
            ' with row checks, an unbound column holding nothing of its own is the layout's selector column
            If Not Values.TryGetValue(col, u) AndAlso mType = RowType.Record AndAlso Grid.ShowsCheckColumn() Then Return IsChecked
            Return u
        End Function

        ''' <summary>Sets a column's value: into the data item for bound columns of records, else in the row.
        ''' With pending (user edits, SetValue) or a row already in edit, the change stays in the row's edit until
        ''' the row is left or the data updated; otherwise it is written through at once.</summary>
        Friend Sub SetCellValue(col As GridEXColumn, value As Object, Optional pending As Boolean = False)
            If col Is Nothing Then Return
            If mType = RowType.Record AndAlso col.Descriptor IsNot Nothing AndAlso Item IsNot Nothing AndAlso Not TypeOf Item Is UnboundRecord Then
                Dim wasEditing As Boolean = InEdit
                StartEdit()
                col.Descriptor.SetValue(Item, GridEXData.ConvertTo(value, col.Descriptor.PropertyType, TypeOf Item Is DataRowView))
                If Not (pending OrElse wasEditing OrElse ExplicitEdit) Then AcceptChanges()
            Else
                Values(col) = value
            End If
            Changed.Add(col)
            If mType = RowType.FilterRow Then Grid.FilterRowChanged()
            Grid.InvalidateRow(Me)
        End Sub

        Friend Sub ResetCellValue(col As GridEXColumn, hadValue As Boolean, oldValue As Object)
            If mType <> RowType.Record OrElse col.Descriptor Is Nothing Then
                If hadValue Then Values(col) = oldValue Else Values.Remove(col)
                Grid.InvalidateRow(Me)
            Else
                SetCellValue(col, oldValue, True)
            End If
        End Sub
    End Class

    ''' <summary>A record added with AddItem (values kept in its row).</summary>
    Friend Class UnboundRecord
    End Class

    Public Class GridEXCell
        Private ReadOnly mRow As GridEXRow

        Friend Sub New(row As GridEXRow, column As GridEXColumn)
            mRow = row
            Me.Column = column
        End Sub

        Public ReadOnly Property Column As GridEXColumn

        Public Property Value As Object
            Get
                Return mRow.GetCellValue(Column)
            End Get
            Set(value As Object)
                mRow.SetCellValue(Column, value)
            End Set
        End Property

        ''' <summary>The text shown: one set by the code (e.g. in LoadingRow), else the formatted value.</summary>
        Public Property Text As String
            Get
                Dim t As String = Nothing
                If mRow.Texts.TryGetValue(Column, t) Then Return t
                Return Column.FormatValue(Value)
            End Get
            Set(value As String)
                mRow.Texts(Column) = value
                mRow.Grid.InvalidateRow(mRow)
            End Set
        End Property

        Public Property FormatStyle As GridEXFormatStyle
            Get
                Dim s As GridEXFormatStyle = Nothing
                mRow.Styles.TryGetValue(Column, s)
                Return s
            End Get
            Set(value As GridEXFormatStyle)
                If value Is Nothing Then mRow.Styles.Remove(Column) Else mRow.Styles(Column) = value
                mRow.Grid.InvalidateRow(mRow)
            End Set
        End Property

        Public Property DataChanged As Boolean
            Get
                Return mRow.Changed.Contains(Column)
            End Get
            Set(value As Boolean)
                If value Then mRow.Changed.Add(Column) Else mRow.Changed.Remove(Column)
            End Set
        End Property
    End Class

    ''' <summary>The cells of a row, one per column of its table.</summary>
    Public Class GridEXCellCollection
        Implements IEnumerable(Of GridEXCell)

        Private ReadOnly mRow As GridEXRow
        Private ReadOnly mCells As New Dictionary(Of GridEXColumn, GridEXCell)

        Friend Sub New(row As GridEXRow)
            mRow = row
        End Sub

        Default Public ReadOnly Property Item(index As Integer) As GridEXCell
            Get
                Return Item(mRow.Table.Columns(index))
            End Get
        End Property

        Default Public ReadOnly Property Item(key As String) As GridEXCell
            Get
                Return Item(mRow.Table.Columns(key))
            End Get
        End Property

        Default Public ReadOnly Property Item(column As GridEXColumn) As GridEXCell
            Get
                Dim c As GridEXCell = Nothing
                If Not mCells.TryGetValue(column, c) Then
                    c = New GridEXCell(mRow, column)
                    mCells(column) = c
                End If
                Return c
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of GridEXCell) Implements IEnumerable(Of GridEXCell).GetEnumerator
            Dim l As New List(Of GridEXCell)
            For Each col As GridEXColumn In mRow.Table.Columns
                l.Add(Item(col))
            Next
            Return l.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>Reaching bound data: the list behind a data source, item identity, value conversion and comparison.</summary>
    Friend Module GridEXData

        ''' <summary>The list a data source and member stand for. A member that names no list of the source
        ''' (callers pass a column name with a plain table) is ignored.</summary>
        Friend Function ResolveList(source As Object, member As String) As IList
            If source Is Nothing Then Return Nothing
            If TypeOf source Is DataSet AndAlso Not String.IsNullOrEmpty(member) Then
                Dim ds As DataSet = DirectCast(source, DataSet)
                Dim tableName As String = member.Split("."c)(0)
                If ds.Tables.Contains(tableName) Then
                    If member.Contains(".") Then Return DirectCast(ListBindingHelper.GetList(source, member), IList)
                    Return ds.Tables(tableName).DefaultView
                End If
                If ds.Tables.Count > 0 Then Return ds.Tables(0).DefaultView
                Return Nothing
            End If
            Dim list As Object = ListBindingHelper.GetList(source)
            If Not String.IsNullOrEmpty(member) AndAlso Not TypeOf source Is BindingSource Then
                Dim pd As PropertyDescriptor = ListBindingHelper.GetListItemProperties(list).Find(member, True)
                If pd IsNot Nothing AndAlso IsListProperty(pd) Then list = ListBindingHelper.GetList(source, member)
            End If
            If TypeOf list Is IList Then Return DirectCast(list, IList)
            If TypeOf list Is IEnumerable AndAlso Not TypeOf list Is String Then
                Dim l As New ArrayList()
                For Each o As Object In DirectCast(list, IEnumerable)
                    l.Add(o)
                Next
                Return l
            End If
            Return New ArrayList From {list}
        End Function

        ''' <summary>True for a property holding a list of child items (a relation, or a list property).</summary>
        Friend Function IsListProperty(pd As PropertyDescriptor) As Boolean
            Dim t As Type = pd.PropertyType
            If t Is GetType(String) OrElse t.IsArray Then Return False
            ' a list of plain values (List(Of String)) holds no records to show as a child table
            Dim elemento As Type = If(t.IsGenericType AndAlso t.GetGenericArguments().Length = 1, t.GetGenericArguments()(0), GetType(Object))
            If elemento Is GetType(String) OrElse elemento.IsPrimitive Then Return False
            Return GetType(IList).IsAssignableFrom(t) OrElse GetType(IListSource).IsAssignableFrom(t)
        End Function

        ''' <summary>Identity of a data item across refreshes (the DataRow behind a DataRowView).</summary>
        Friend Function ItemKey(item As Object) As Object
            Dim drv As DataRowView = TryCast(item, DataRowView)
            If drv IsNot Nothing Then Return drv.Row
            Return item
        End Function

        Friend Function IsEmpty(v As Object) As Boolean
            Return v Is Nothing OrElse IsDBNull(v) OrElse (TypeOf v Is String AndAlso DirectCast(v, String).Length = 0)
        End Function

        Friend Function ConvertTo(value As Object, target As Type, dbNulls As Boolean) As Object
            Dim t As Type = If(Nullable.GetUnderlyingType(target), target)
            If value Is Nothing OrElse IsDBNull(value) Then
                If dbNulls Then Return DBNull.Value
                Return Nothing
            End If
            If t.IsInstanceOfType(value) OrElse t Is GetType(Object) Then Return value
            If TypeOf value Is String AndAlso DirectCast(value, String).Length = 0 AndAlso t IsNot GetType(String) Then
                Return If(dbNulls, CObj(DBNull.Value), Nothing)
            End If
            If t.IsEnum Then Return [Enum].Parse(t, value.ToString())
            If t Is GetType(String) Then Return value.ToString()
            Return Convert.ChangeType(value, t, Globalization.CultureInfo.CurrentCulture)
        End Function

        Private Function IsNumber(v As Object) As Boolean
            Select Case Type.GetTypeCode(v.GetType())
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                     TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                    Return True
            End Select
            Return False
        End Function

        ''' <summary>Orders two values: empty first, numbers, booleans and dates by value, else text without case.</summary>
        Friend Function CompareValues(a As Object, b As Object) As Integer
            Dim ea As Boolean = a Is Nothing OrElse IsDBNull(a)
            Dim eb As Boolean = b Is Nothing OrElse IsDBNull(b)
            If ea OrElse eb Then Return If(ea AndAlso eb, 0, If(ea, -1, 1))
            Try
                If IsNumber(a) AndAlso (IsNumber(b) OrElse IsNumeric(b)) Then Return Convert.ToDecimal(a).CompareTo(Convert.ToDecimal(b))
                If IsNumber(b) AndAlso IsNumeric(a) Then Return Convert.ToDecimal(a).CompareTo(Convert.ToDecimal(b))
                If TypeOf a Is Boolean OrElse TypeOf b Is Boolean Then Return CBool(a).CompareTo(CBool(b))
                If TypeOf a Is Date OrElse TypeOf b Is Date Then Return CDate(a).CompareTo(CDate(b))
            Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is FormatException OrElse TypeOf ex Is OverflowException
            End Try
            Return String.Compare(a.ToString(), b.ToString(), StringComparison.CurrentCultureIgnoreCase)
        End Function

        Friend Function Matches(value As Object, op As ConditionOperator, v1 As Object, v2 As Object) As Boolean
            Dim text As String = If(value Is Nothing OrElse IsDBNull(value), "", value.ToString())
            Dim t1 As String = If(v1 Is Nothing OrElse IsDBNull(v1), "", v1.ToString())
            Select Case op
                Case ConditionOperator.IsNull : Return IsEmpty(value)
                Case ConditionOperator.NotIsNull : Return Not IsEmpty(value)
                Case ConditionOperator.Contains : Return text.IndexOf(t1, StringComparison.CurrentCultureIgnoreCase) >= 0
                Case ConditionOperator.BeginsWith : Return text.StartsWith(t1, StringComparison.CurrentCultureIgnoreCase)
                Case ConditionOperator.Between : Return CompareValues(value, v1) >= 0 AndAlso CompareValues(value, v2) <= 0
                Case ConditionOperator.NotEqual : Return CompareValues(value, v1) <> 0
                Case ConditionOperator.GreaterThan : Return CompareValues(value, v1) > 0
                Case ConditionOperator.LessThan : Return CompareValues(value, v1) < 0
                Case ConditionOperator.LessThanOrEqualTo : Return CompareValues(value, v1) <= 0
                Case Else : Return CompareValues(value, v1) = 0
            End Select
        End Function
    End Module

End Namespace
