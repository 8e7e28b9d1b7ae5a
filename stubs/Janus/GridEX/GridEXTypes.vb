' Stand-in for the Janus GridEX grid (not to be had here), built on WinForms: the grid's structure objects
' (tables, columns, styles, sort keys, groups, filter and format conditions, layouts, drop-downs, event data).
' A table's columns are those of the designer's layout where the form's .resx holds one, else they are built from
' the bound data; a column the code names that the data lacks is made as an unbound column (as a layout holds it).

Imports System.Collections
Imports System.ComponentModel
Imports System.Data
Imports System.Linq

Namespace Janus.Windows.GridEX

#Region "Styles"

    ''' <summary>Colours and font of rows or cells. Unset values (Color.Empty, 0) inherit.</summary>
    Public Class GridEXFormatStyle
        Public Property BackColor As Color
        Public Property BackColorGradient As Color
        Public Property ForeColor As Color
        Public Property Alpha As Integer = 255
        Public Property BackColorAlphaMode As AlphaMode
        Public Property BackgroundImageDrawMode As BackgroundImageDrawMode
        Public Property Font As Font
        Public Property FontBold As TriState
        Public Property FontSize As Single
        Public Property TextAlignment As TextAlignment

        ''' <summary>Lays this style over a cell style of the inner grid.</summary>
        Friend Sub ApplyTo(style As DataGridViewCellStyle)
            If Not BackColor.IsEmpty Then
                Dim c As Color = BackColor
                If BackColorAlphaMode = AlphaMode.UseAlpha AndAlso Alpha < 255 Then
                    ' Blend over white, as a translucent colour on the grid's background would show.
                    Dim a As Integer = Math.Max(0, Alpha)
                    c = Color.FromArgb(255, (c.R * a + 255 * (255 - a)) \ 255, (c.G * a + 255 * (255 - a)) \ 255, (c.B * a + 255 * (255 - a)) \ 255)
                End If
                style.BackColor = c
                style.SelectionBackColor = ControlPaint.Dark(c, 0.1F)
            End If
            If Not ForeColor.IsEmpty Then
                style.ForeColor = ForeColor
                style.SelectionForeColor = ForeColor
            End If
            If Font IsNot Nothing OrElse FontSize > 0 OrElse FontBold <> 0 Then
                Dim baseFont As Font = If(Font, style.Font)
                If baseFont IsNot Nothing Then
                    Dim size As Single = If(FontSize > 0, FontSize, baseFont.Size)
                    Dim fs As FontStyle = baseFont.Style
                    If FontBold = TriState.True Then fs = fs Or FontStyle.Bold
                    If FontBold = TriState.False Then fs = fs And Not FontStyle.Bold
                    style.Font = CachedFont(baseFont.FontFamily, size, fs)
                End If
            End If
            If TextAlignment <> 0 Then style.Alignment = ToContentAlignment(TextAlignment)
        End Sub

        Private Shared ReadOnly Fonts As New Dictionary(Of String, Font)

        ''' <summary>One font per family, size and style, shared by all cells that use it.</summary>
        Friend Shared Function CachedFont(family As FontFamily, size As Single, style As FontStyle) As Font
            Dim key As String = family.Name & "|" & size.ToString(Globalization.CultureInfo.InvariantCulture) & "|" & CInt(style).ToString()
            Dim f As Font = Nothing
            If Not Fonts.TryGetValue(key, f) Then
                f = New Font(family, size, style)
                Fonts(key) = f
            End If
            Return f
        End Function

        Friend Shared Function ToContentAlignment(a As TextAlignment) As DataGridViewContentAlignment
            Select Case a
                Case TextAlignment.Center : Return DataGridViewContentAlignment.MiddleCenter
                Case TextAlignment.Far : Return DataGridViewContentAlignment.MiddleRight
                Case Else : Return DataGridViewContentAlignment.MiddleLeft
            End Select
        End Function
    End Class

    ''' <summary>Named styles of the grid; a name not yet known gets an empty style.</summary>
    Public Class GridEXFormatStyleCollection
        Private ReadOnly mStyles As New Dictionary(Of String, GridEXFormatStyle)(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(key As String) As GridEXFormatStyle
            Get
                Dim s As GridEXFormatStyle = Nothing
                If Not mStyles.TryGetValue(key, s) Then
                    s = New GridEXFormatStyle()
                    mStyles(key) = s
                End If
                Return s
            End Get
        End Property
    End Class

    Public Class GridEXWatermarkImage
        Friend Owner As GridEX
        Private mImage As Image

        Public Property Alpha As Integer = 255
        Public Property ImageAlign As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property Size As Size

        Public Property Image As Image
            Get
                Return mImage
            End Get
            Set(value As Image)
                mImage = value
                If Owner IsNot Nothing Then Owner.InvalidateGrid()
            End Set
        End Property
    End Class

#End Region

#Region "Columns"

    ''' <summary>A column of a table: bound to a property of the data (DataMember) or unbound (values kept per row).</summary>
    Public Class GridEXColumn
        Friend Table As GridEXTable
        Friend Descriptor As PropertyDescriptor
        Friend ValueType As Type = GetType(Object)
        Friend ListValues As Dictionary(Of Object, Object)
        Private mKey As String
        Private mCaption As String
        Private mVisible As Boolean = True
        Private mWidth As Integer
        Private mPosition As Integer = -1
        Private mEditType As EditType
        Private mFormatString As String
        Private mTextAlignment As TextAlignment
        Private mDropDown As GridEXDropDown

        Friend Sub New(table As GridEXTable, key As String)
            Me.Table = table
            mKey = key
            mCaption = key
            ' beside a layout's columns, the data's other fields and the keys the code names are hidden
            mVisible = table.ParentTable IsNot Nothing OrElse table.Grid Is Nothing OrElse Not table.Grid.HasLayout
        End Sub

        ''' <summary>The layout's row selector column: its cells are the rows' check states (shown by the row check column).</summary>
        Friend Selector As Boolean

        ''' <summary>Made because the code named its key, which the data didn't hold then.</summary>
        Friend Implicit As Boolean

        ''' <summary>A key that neither the layout nor the data holds: the real grid has no such column, so a
        ''' condition on it names no column.</summary>
        Friend ReadOnly Property Unknown As Boolean
            Get
                Return Implicit AndAlso Descriptor Is Nothing AndAlso Table.Grid IsNot Nothing AndAlso Table.Grid.HasLayout
            End Get
        End Property

        Public ReadOnly Property Key As String
            Get
                Return mKey
            End Get
        End Property

        ''' <summary>The field of the data the column shows: its own key unless set (as a layout sets it).</summary>
        Public Property DataMember As String
            Get
                Return If(Descriptor Is Nothing, If(Campo, ""), Descriptor.Name)
            End Get
            Set(value As String)
                Campo = value
                If Table IsNot Nothing AndAlso Table.Grid IsNot Nothing Then Table.Grid.StructureChanged()
            End Set
        End Property
        Friend Campo As String

        Public ReadOnly Property Index As Integer
            Get
                Return Table.Columns.IndexOf(Me)
            End Get
        End Property

        Public ReadOnly Property DataTypeCode As TypeCode
            Get
                Return Type.GetTypeCode(ValueType)
            End Get
        End Property

        Public Property Caption As String
            Get
                Return mCaption
            End Get
            Set(value As String)
                mCaption = value
                Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                If mVisible <> value Then
                    mVisible = value
                    Changed()
                End If
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return mWidth
            End Get
            Set(value As Integer)
                mWidth = value
                Changed()
            End Set
        End Property

        ''' <summary>Display order among the table's columns (-1 = the column's index).</summary>
        Public Property Position As Integer
            Get
                Return If(mPosition < 0, Index, mPosition)
            End Get
            Set(value As Integer)
                mPosition = value
                Changed()
            End Set
        End Property

        Public Property EditType As EditType
            Get
                Return mEditType
            End Get
            Set(value As EditType)
                mEditType = value
                Changed()
            End Set
        End Property

        Public Property FormatString As String
            Get
                Return mFormatString
            End Get
            Set(value As String)
                mFormatString = value
                Changed()
            End Set
        End Property

        Public Property TextAlignment As TextAlignment
            Get
                Return mTextAlignment
            End Get
            Set(value As TextAlignment)
                mTextAlignment = value
                Changed()
            End Set
        End Property

        Public Property DropDown As GridEXDropDown
            Get
                Return mDropDown
            End Get
            Set(value As GridEXDropDown)
                mDropDown = value
                Changed()
            End Set
        End Property

        Public Property FormatMode As FormatMode
        Public Property HeaderAlignment As TextAlignment
        Public Property Selectable As Boolean = True
        Public Property SelectableCells As SelectableCells
        Private mDefaultValue As Object
        ''' <summary>A new record's value; once set, Nothing included, it stands in place of the data column's default.</summary>
        Public Property DefaultValue As Object
            Get
                Return mDefaultValue
            End Get
            Set(value As Object)
                mDefaultValue = value
                DefaultValueSet = True
            End Set
        End Property
        Friend DefaultValueSet As Boolean
        Public Property HasValueList As Boolean
        Public Property MaxLength As Integer
        Public Property PasswordChar As Char
        Public Property CompareTarget As ColumnCompareTarget
        Public Property AutoSizeMode As ColumnAutoSizeMode
        Public Property FilterEditType As FilterEditType
        Public Property HideWhenGrouped As InheritableBoolean
        Public Property TotalFormatString As String
        ''' <summary>What the total row shows under the column (the layout's AggregateFunction; 0: nothing).</summary>
        Friend Aggregate As AggregateFunction
        Public ReadOnly Property CellStyle As New GridEXFormatStyle()
        Public ReadOnly Property ValueList As New GridEXValueListItemCollection(Me)

        Friend FilterRowComparisonSet As Boolean
        Private mFilterRowComparison As ConditionOperator = ConditionOperator.Equal
        Public Property FilterRowComparison As ConditionOperator
            Get
                Return mFilterRowComparison
            End Get
            Set(value As ConditionOperator)
                mFilterRowComparison = value
                FilterRowComparisonSet = True
            End Set
        End Property

        Friend ReadOnly Property IsBoolean As Boolean
            Get
                Return ValueType Is GetType(Boolean)
            End Get
        End Property

        Friend ReadOnly Property IsReadOnly As Boolean
            Get
                Return mEditType = EditType.NoEdit OrElse (Descriptor IsNot Nothing AndAlso Descriptor.IsReadOnly)
            End Get
        End Property

        ''' <summary>The drop-down that shows this column's values: its own, or the grid's drop-down named by the key
        ''' or data member the code binds it with.</summary>
        Friend Function EffectiveDropDown() As GridEXDropDown
            If mDropDown IsNot Nothing Then Return mDropDown
            Dim g As GridEX = Table.Grid
            If g Is Nothing OrElse g.HasNoDropDowns Then Return Nothing
            Return g.DropDowns.FindFor(mKey)
        End Function

        ''' <summary>The text a value shows in this column (value list and drop-down mapping, format string).</summary>
        Friend Function FormatValue(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            If ListValues IsNot Nothing Then
                Dim shown As Object = Nothing
                If ListValues.TryGetValue(value, shown) Then Return If(shown Is Nothing, "", shown.ToString())
            End If
            Dim dd As GridEXDropDown = EffectiveDropDown()
            If dd IsNot Nothing Then
                Dim shown As Object = dd.DisplayFor(value)
                If shown IsNot Nothing Then Return shown.ToString()
            End If
            If Not String.IsNullOrEmpty(mFormatString) AndAlso TypeOf value Is IFormattable Then
                Return DirectCast(value, IFormattable).ToString(mFormatString, Globalization.CultureInfo.CurrentCulture)
            End If
            Return value.ToString()
        End Function

        Private Sub Changed()
            If Table IsNot Nothing AndAlso Table.Grid IsNot Nothing Then Table.Grid.StructureChanged()
        End Sub
    End Class

    ''' <summary>Columns of a table by index or key (keys compare without case).</summary>
    Public Class GridEXColumnCollection
        Implements IEnumerable(Of GridEXColumn)

        Private ReadOnly mTable As GridEXTable
        Private ReadOnly mList As New List(Of GridEXColumn)

        Friend Sub New(table As GridEXTable)
            mTable = table
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As GridEXColumn
            Get
                Return mList(index)
            End Get
        End Property

        ''' <summary>The column with this key; a key the data lacks gets an unbound column, as in the layout.</summary>
        Default Public ReadOnly Property Item(key As String) As GridEXColumn
            Get
                Dim c As GridEXColumn = Find(key)
                If c Is Nothing AndAlso Not String.IsNullOrEmpty(key) Then
                    c = AddColumn(key, Nothing)
                    c.Implicit = True
                End If
                Return c
            End Get
        End Property

        ''' <summary>
        ''' The column type argument is ignored in this stub, so a column added here gets no check
        ''' box, image or other cell kind from it, unlike GridEX, whose Add gives the new column the
        ''' type passed.
        ''' </summary>
        Public Sub Add(key As String, columnType As ColumnType, editType As EditType)
            Dim c As GridEXColumn = If(Find(key), AddColumn(key, Nothing))
            c.EditType = editType
        End Sub

        Friend Function Find(key As String) As GridEXColumn
            For Each c As GridEXColumn In mList
                If String.Equals(c.Key, key, StringComparison.OrdinalIgnoreCase) Then Return c
            Next
            For Each c As GridEXColumn In mList
                If String.Equals(c.DataMember, key, StringComparison.OrdinalIgnoreCase) Then Return c
            Next
            Return Nothing
        End Function

        Friend Function AddColumn(key As String, pd As PropertyDescriptor) As GridEXColumn
            Dim c As New GridEXColumn(mTable, key)
            c.Descriptor = pd
            If pd IsNot Nothing Then
                c.ValueType = If(Nullable.GetUnderlyingType(pd.PropertyType), pd.PropertyType)
                If Not String.IsNullOrEmpty(pd.DisplayName) Then c.Caption = pd.DisplayName
            End If
            mList.Add(c)
            If mTable.Grid IsNot Nothing Then mTable.Grid.StructureChanged()
            Return c
        End Function

        Friend Sub Remove(c As GridEXColumn)
            mList.Remove(c)
        End Sub

        Friend Function IndexOf(c As GridEXColumn) As Integer
            Return mList.IndexOf(c)
        End Function

        ''' <summary>The visible columns in display order.</summary>
        Friend Function Shown() As List(Of GridEXColumn)
            Dim l As New List(Of GridEXColumn)
            For Each c As GridEXColumn In mList
                If c.Visible AndAlso Not c.Selector Then l.Add(c)
            Next
            Dim order As New Dictionary(Of GridEXColumn, Integer)
            For i As Integer = 0 To mList.Count - 1
                order(mList(i)) = i
            Next
            l.Sort(Function(a, b)
                       Dim r As Integer = a.Position.CompareTo(b.Position)
                       Return If(r <> 0, r, order(a).CompareTo(order(b)))
                   End Function)
            Return l
        End Function

        Public Function GetEnumerator() As IEnumerator(Of GridEXColumn) Implements IEnumerable(Of GridEXColumn).GetEnumerator
            Return mList.ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>Values shown instead of the stored ones (PopulateValueList: value member -> display member).</summary>
    Public Class GridEXValueListItemCollection
        Private ReadOnly mColumn As GridEXColumn

        Friend Sub New(column As GridEXColumn)
            mColumn = column
        End Sub

        Public Sub Clear()
            mColumn.ListValues = Nothing
            mColumn.HasValueList = False
            If mColumn.Table.Grid IsNot Nothing Then mColumn.Table.Grid.InvalidateGrid()
        End Sub

        Public Sub PopulateValueList(dataSource As Object, valueMember As String, displayMember As String)
            Dim map As New Dictionary(Of Object, Object)
            Dim list As IList = GridEXData.ResolveList(dataSource, "")
            If list IsNot Nothing Then
                Dim props As PropertyDescriptorCollection = ListBindingHelper.GetListItemProperties(list)
                Dim pv As PropertyDescriptor = props.Find(valueMember, True)
                Dim pt As PropertyDescriptor = props.Find(displayMember, True)
                For Each item As Object In list
                    Dim v As Object = If(pv Is Nothing, item, pv.GetValue(item))
                    If v IsNot Nothing AndAlso Not map.ContainsKey(v) Then map(v) = If(pt Is Nothing, v, pt.GetValue(item))
                Next
            End If
            mColumn.ListValues = map
            mColumn.HasValueList = True
            If mColumn.Table.Grid IsNot Nothing Then mColumn.Table.Grid.InvalidateGrid()
        End Sub
    End Class

#End Region

#Region "Tables"

    ''' <summary>A level of the grid: the root table (the bound list) or a child table (a list under each row).</summary>
    Public Class GridEXTable
        Friend Grid As GridEX
        Friend ParentTable As GridEXTable
        Friend Relation As PropertyDescriptor
        Friend ReadOnly Key As String
        Private mFilterCondition As GridEXFilterCondition
        Private mRowHeaders As InheritableBoolean

        Friend Sub New(grid As GridEX, key As String, parent As GridEXTable)
            Me.Grid = grid
            Me.Key = key
            ParentTable = parent
            Columns = New GridEXColumnCollection(Me)
            ChildTables = New GridEXTableCollection(Me)
            SortKeys = New GridEXSortKeyCollection(Me)
            Groups = New GridEXGroupCollection(Me)
            FormatConditions = New GridEXFormatConditionCollection(Me)
            CustomGroups = New GridEXCustomGroupCollection()
        End Sub

        Public ReadOnly Property Columns As GridEXColumnCollection
        Public ReadOnly Property ChildTables As GridEXTableCollection
        Public ReadOnly Property SortKeys As GridEXSortKeyCollection
        Public ReadOnly Property Groups As GridEXGroupCollection
        Public ReadOnly Property FormatConditions As GridEXFormatConditionCollection
        Public ReadOnly Property CustomGroups As GridEXCustomGroupCollection
        Public ReadOnly Property GroupHeaderTotals As New GridEXGroupHeaderTotalCollection()
        Public ReadOnly Property RowFormatStyle As New GridEXFormatStyle()
        Public Property RowHeaderWidth As Integer

        Public Property RowHeaders As InheritableBoolean
            Get
                Return mRowHeaders
            End Get
            Set(value As InheritableBoolean)
                mRowHeaders = value
                If Grid IsNot Nothing Then Grid.StructureChanged()
            End Set
        End Property

        Public Property FilterCondition As GridEXFilterCondition
            Get
                Return mFilterCondition
            End Get
            Set(value As GridEXFilterCondition)
                mFilterCondition = value
                If Grid IsNot Nothing Then Grid.FilterChanged()
            End Set
        End Property

        Public Sub RemoveFilter()
            FilterCondition = Nothing
        End Sub

        Friend Sub Changed()
            If Grid IsNot Nothing Then Grid.DataViewChanged()
        End Sub
    End Class

    Public Class GridEXTableCollection
        Implements IEnumerable(Of GridEXTable)

        Private ReadOnly mOwner As GridEXTable
        Private ReadOnly mList As New List(Of GridEXTable)
        Private ReadOnly mWithOwner As Boolean

        Friend Sub New(owner As GridEXTable)
            mOwner = owner
        End Sub

        ''' <summary>The tables of a grid (GridEX.Tables): the root's children, and the root itself.</summary>
        Friend Sub New(root As GridEXTable, children As GridEXTableCollection)
            mOwner = root
            mList = children.mList
            mWithOwner = True
        End Sub

        ''' <summary>A child table by index; the first child of a table with none is made empty (no rows) so that
        ''' settings the layout would have held can be applied.</summary>
        Default Public ReadOnly Property Item(index As Integer) As GridEXTable
            Get
                If index = mList.Count AndAlso index = 0 Then Return Add("Child" & mOwner.Key, Nothing)
                Return mList(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(key As String) As GridEXTable
            Get
                Dim t As GridEXTable = Find(key)
                ' GridEX.Tables holds the root table too: with no layout to name it, a flat grid's only
                ' table answers to the key the code gives it.
                If t Is Nothing AndAlso mWithOwner AndAlso mList.Count = 0 Then Return mOwner
                Return If(t, Add(key, Nothing))
            End Get
        End Property

        Friend ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Friend Function Find(key As String) As GridEXTable
            For Each t As GridEXTable In mList
                If String.Equals(t.Key, key, StringComparison.OrdinalIgnoreCase) Then Return t
            Next
            Return Nothing
        End Function

        Friend Function Add(key As String, relation As PropertyDescriptor) As GridEXTable
            Dim t As New GridEXTable(mOwner.Grid, key, mOwner)
            t.Relation = relation
            mList.Add(t)
            If mOwner.Grid IsNot Nothing Then mOwner.Grid.StructureChanged()
            Return t
        End Function

        Friend Sub Remove(t As GridEXTable)
            mList.Remove(t)
            If mOwner.Grid IsNot Nothing Then mOwner.Grid.StructureChanged()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of GridEXTable) Implements IEnumerable(Of GridEXTable).GetEnumerator
            Return mList.ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

#End Region

#Region "Sorting and grouping"

    Public Class GridEXSortKey
        Friend ReadOnly Column As GridEXColumn
        Friend ReadOnly Order As SortOrder

        Public Sub New(column As GridEXColumn, sortOrder As SortOrder)
            Me.Column = column
            Order = sortOrder
        End Sub
    End Class

    Public Class GridEXSortKeyCollection
        Implements IEnumerable(Of GridEXSortKey)

        Private ReadOnly mTable As GridEXTable
        Private ReadOnly mList As New List(Of GridEXSortKey)

        Friend Sub New(table As GridEXTable)
            mTable = table
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Public Sub Add(key As GridEXSortKey)
            mList.Add(key)
            mTable.Changed()
        End Sub

        Public Sub Add(columnKey As String, Optional sortOrder As SortOrder = SortOrder.Ascending)
            Add(New GridEXSortKey(mTable.Columns(columnKey), sortOrder))
        End Sub

        Public Sub Clear()
            mList.Clear()
            mTable.Changed()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of GridEXSortKey) Implements IEnumerable(Of GridEXSortKey).GetEnumerator
            Return mList.ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>A grouping level: rows with the same value of the column (or of the column named like the
    ''' custom group) come together under a group header row.</summary>
    Public Class GridEXGroup
        Friend Table As GridEXTable
        Private ReadOnly mColumn As GridEXColumn

        Public Sub New(column As GridEXColumn)
            mColumn = column
        End Sub

        Public Sub New(customGroup As GridEXCustomGroup)
            Me.CustomGroup = customGroup
        End Sub

        Public ReadOnly Property CustomGroup As GridEXCustomGroup

        Public ReadOnly Property Column As GridEXColumn
            Get
                If mColumn Is Nothing AndAlso CustomGroup IsNot Nothing AndAlso Table IsNot Nothing Then
                    Return Table.Columns.Find(CustomGroup.Key)
                End If
                Return mColumn
            End Get
        End Property

        Public Sub Collapse()
            If Table IsNot Nothing AndAlso Table.Grid IsNot Nothing Then Table.Grid.SetGroupsExpanded(Me, False)
        End Sub

        Public Sub Expand()
            If Table IsNot Nothing AndAlso Table.Grid IsNot Nothing Then Table.Grid.SetGroupsExpanded(Me, True)
        End Sub
    End Class

    Public Class GridEXGroupCollection
        Implements IEnumerable(Of GridEXGroup)

        Private ReadOnly mTable As GridEXTable
        Private ReadOnly mList As New List(Of GridEXGroup)

        Friend Sub New(table As GridEXTable)
            mTable = table
        End Sub

        Friend ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Public Sub Add(group As GridEXGroup)
            group.Table = mTable
            mList.Add(group)
            mTable.Changed()
        End Sub

        Public Sub Remove(group As GridEXGroup)
            mList.Remove(group)
            mTable.Changed()
        End Sub

        Public Sub Clear()
            mList.Clear()
            mTable.Changed()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of GridEXGroup) Implements IEnumerable(Of GridEXGroup).GetEnumerator
            Return mList.ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class GridEXCustomGroup
        Friend Sub New(key As String)
            Me.Key = key
        End Sub

        Public ReadOnly Property Key As String
    End Class

    ''' <summary>Custom groups of the layout; without the layout each key names the column it groups by.</summary>
    Public Class GridEXCustomGroupCollection
        Private ReadOnly mGroups As New Dictionary(Of String, GridEXCustomGroup)(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(key As String) As GridEXCustomGroup
            Get
                Dim g As GridEXCustomGroup = Nothing
                If Not mGroups.TryGetValue(key, g) Then
                    g = New GridEXCustomGroup(key)
                    mGroups(key) = g
                End If
                Return g
            End Get
        End Property
    End Class

    ''' <summary>Totals shown in group headers (the layout's; the code only clears them).</summary>
    Public Class GridEXGroupHeaderTotalCollection
        ''' <summary>
        ''' This stub offers no Add, so the list only ever stays empty and no group header shows a
        ''' total, unlike GridEX, whose collection also takes totals and shows them in the group
        ''' headers.
        ''' </summary>
        Private ReadOnly mList As New List(Of Object)

        Public Sub Clear()
            mList.Clear()
        End Sub
    End Class

#End Region

#Region "Conditions"

    ''' <summary>A filter: column, operator, one or two values, and further conditions joined with AND.</summary>
    Public Class GridEXFilterCondition
        Friend ReadOnly Column As GridEXColumn
        Friend ReadOnly ConditionOperator As ConditionOperator
        Friend ReadOnly Value2 As Object
        Private ReadOnly mConditions As New List(Of GridEXFilterCondition)

        Public Sub New(column As GridEXColumn, conditionOperator As ConditionOperator, value1 As Object)
            Me.New(column, conditionOperator, value1, Nothing)
        End Sub

        Public Sub New(column As GridEXColumn, conditionOperator As ConditionOperator, value1 As Object, value2 As Object)
            Me.Column = column
            Me.ConditionOperator = conditionOperator
            Me.Value1 = value1
            Me.Value2 = value2
        End Sub

        Public Property Value1 As Object

        Public Sub AddCondition(condition As GridEXFilterCondition)
            mConditions.Add(condition)
        End Sub

        Friend Function Evaluate(row As GridEXRow) As Boolean
            If Column IsNot Nothing AndAlso Not Column.Unknown AndAlso Not GridEXData.Matches(row.GetCellValue(Column), ConditionOperator, Value1, Value2) Then Return False
            For Each c As GridEXFilterCondition In mConditions
                If Not c.Evaluate(row) Then Return False
            Next
            Return True
        End Function
    End Class

    ''' <summary>Rows (or the target column's cells) whose column value meets the condition take its style.</summary>
    Public Class GridEXFormatCondition
        Friend ReadOnly Column As GridEXColumn
        Friend ReadOnly ConditionOperator As ConditionOperator

        Public Sub New(column As GridEXColumn, conditionOperator As ConditionOperator, value1 As Object)
            Me.Column = column
            Me.ConditionOperator = conditionOperator
            Me.Value1 = value1
        End Sub

        Public Property Key As String = ""
        Public Property Value1 As Object
        Public Property TargetColumn As GridEXColumn
        Public Property Enabled As Boolean = True
        Public Property AllowMerge As Boolean
        Public ReadOnly Property FormatStyle As New GridEXFormatStyle()

        Friend Function Applies(row As GridEXRow) As Boolean
            Return Enabled AndAlso Column IsNot Nothing AndAlso GridEXData.Matches(row.GetCellValue(Column), ConditionOperator, Value1, Nothing)
        End Function
    End Class

    Public Class GridEXFormatConditionCollection
        Implements IEnumerable(Of GridEXFormatCondition)

        Private ReadOnly mTable As GridEXTable
        Private ReadOnly mList As New List(Of GridEXFormatCondition)

        Friend Sub New(table As GridEXTable)
            mTable = table
        End Sub

        Public Sub Add(condition As GridEXFormatCondition)
            mList.Add(condition)
            If mTable.Grid IsNot Nothing Then mTable.Grid.InvalidateGrid()
        End Sub

        Public Sub Clear()
            mList.Clear()
            If mTable.Grid IsNot Nothing Then mTable.Grid.InvalidateGrid()
        End Sub

        ''' <summary>The condition of that key. One that only the grid's saved layout (not in the checkout) held is
        ''' made here on no column, so it formats no row while the code sets its values.</summary>
        Default Public ReadOnly Property Item(key As String) As GridEXFormatCondition
            Get
                Dim c As GridEXFormatCondition = mList.Find(Function(x) x.Key = key)
                If c Is Nothing Then
                    c = New GridEXFormatCondition(Nothing, ConditionOperator.Equal, Nothing) With {.Key = key}
                    mList.Add(c)
                End If
                Return c
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of GridEXFormatCondition) Implements IEnumerable(Of GridEXFormatCondition).GetEnumerator
            Return mList.ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

#End Region

#Region "Layouts, drop-downs, selection"

    ''' <summary>A saved grid layout. Its LayoutString comes from the form's .resx (Nothing where that holds none);
    ''' the grid then keeps the structure it built from the data.</summary>
    Public Class GridEXLayout
        Public Property Key As String
        Public Property Description As String
        Public Property IsCurrentLayout As Boolean
        Public Property LayoutString As String
        Public Property DataSource As BindingSource
        Public ReadOnly Property LayoutReferences As New Janus.Windows.Common.Layouts.JanusLayoutReferenceCollection()
    End Class

    Public Class GridEXLayoutCollection
        Private ReadOnly mList As New List(Of GridEXLayout)

        Public Sub AddRange(layouts As GridEXLayout())
            If layouts IsNot Nothing Then mList.AddRange(layouts)
        End Sub

        ''' <summary>A layout by index; an index past the designer's layouts gets a new empty layout.</summary>
        Default Public ReadOnly Property Item(index As Integer) As GridEXLayout
            Get
                While mList.Count <= index
                    mList.Add(New GridEXLayout())
                End While
                Return mList(index)
            End Get
        End Property
    End Class

    ''' <summary>Drop-down lists of the grid by key; a key not yet known gets a new drop-down.</summary>
    Public Class GridEXDropDownCollection
        Private ReadOnly mOwner As GridEX
        Private ReadOnly mList As New Dictionary(Of String, GridEXDropDown)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New(owner As GridEX)
            mOwner = owner
        End Sub

        Friend ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        Public Function Add(key As String) As GridEXDropDown
            Dim d As New GridEXDropDown()
            d.Key = key
            d.OwnerGrid = mOwner
            mList(key) = d
            Return d
        End Function

        Default Public ReadOnly Property Item(key As String) As GridEXDropDown
            Get
                Dim d As GridEXDropDown = Nothing
                If mList.TryGetValue(key, d) Then Return d
                Return Add(key)
            End Get
        End Property

        ''' <summary>The drop-down bound for the column with this key (by its key or by the member it was bound with).</summary>
        Friend Function FindFor(columnKey As String) As GridEXDropDown
            Dim d As GridEXDropDown = Nothing
            If mList.TryGetValue(columnKey, d) AndAlso d.HasData Then Return d
            For Each dd As GridEXDropDown In mList.Values
                If dd.HasData AndAlso String.Equals(dd.BoundMember, columnKey, StringComparison.OrdinalIgnoreCase) Then Return dd
            Next
            Return Nothing
        End Function
    End Class

    Public Class GridEXSelectedItem
        Private ReadOnly mRow As GridEXRow

        Friend Sub New(row As GridEXRow)
            mRow = row
        End Sub

        Public ReadOnly Property Position As Integer
            Get
                Return mRow.Position
            End Get
        End Property

        Public Function GetRow() As GridEXRow
            Return mRow
        End Function
    End Class

    ''' <summary>The selected rows of the grid, in row order.</summary>
    Public Class GridEXSelectedItemCollection
        Implements IEnumerable(Of GridEXSelectedItem)

        Private ReadOnly mGrid As GridEX

        Friend Sub New(grid As GridEX)
            mGrid = grid
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mGrid.SelectedRowList().Count
            End Get
        End Property

        Public Sub Add(position As Integer)
            mGrid.SelectRow(position, True)
        End Sub

        Public Sub Clear()
            mGrid.ClearSelection()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of GridEXSelectedItem) Implements IEnumerable(Of GridEXSelectedItem).GetEnumerator
            Dim l As New List(Of GridEXSelectedItem)
            For Each r As GridEXRow In mGrid.SelectedRowList()
                l.Add(New GridEXSelectedItem(r))
            Next
            Return l.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

#End Region

#Region "Event data"

    Public Class ColumnActionEventArgs
        Inherits EventArgs

        Public Sub New(column As GridEXColumn)
            Me.Column = column
        End Sub

        Public ReadOnly Property Column As GridEXColumn
    End Class

    Public Class ComboDropDownHideEventArgs
        Inherits EventArgs
    End Class

    Public Class CurrentCellChangingEventArgs
        Inherits EventArgs

        Public Sub New(row As GridEXRow)
            Me.Row = row
        End Sub

        Public ReadOnly Property Row As GridEXRow
        Public Property Cancel As Boolean
    End Class

    Public Class GetChildListEventArgs
        Inherits EventArgs

        Public Sub New(parentRow As GridEXRow)
            Me.ParentRow = parentRow
        End Sub

        Public ReadOnly Property ParentRow As GridEXRow
        Public Property ChildList As Object
    End Class

    Public Class RowActionCancelEventArgs
        Inherits CancelEventArgs

        Public Sub New(row As GridEXRow)
            Me.Row = row
        End Sub

        Public ReadOnly Property Row As GridEXRow
    End Class

    Public Class RowActionEventArgs
        Inherits EventArgs

        Public Sub New(row As GridEXRow)
            Me.Row = row
        End Sub

        Public ReadOnly Property Row As GridEXRow
    End Class

    Public Class RowCheckStateChangeEventArgs
        Inherits EventArgs

        Public Sub New(row As GridEXRow, checkState As RowCheckState)
            Me.Row = row
            Me.CheckState = checkState
        End Sub

        Public ReadOnly Property Row As GridEXRow
        Public ReadOnly Property CheckState As RowCheckState
    End Class

    Public Class RowLoadEventArgs
        Inherits EventArgs

        Public Sub New(row As GridEXRow)
            Me.Row = row
        End Sub

        Public ReadOnly Property Row As GridEXRow
    End Class

    Public Class UpdatingCellEventArgs
        Inherits EventArgs

        Public Sub New(column As GridEXColumn, initialValue As Object, value As Object)
            Me.Column = column
            Me.InitialValue = initialValue
            Me.Value = value
        End Sub

        Public ReadOnly Property Column As GridEXColumn
        Public ReadOnly Property InitialValue As Object
        Public Property Value As Object
        Public Property Cancel As Boolean
    End Class

#End Region

End Namespace
