' Stand-in for the Janus GridEX grid (not to be had here), built on WinForms: a control that binds a list
' (DataTable, DataView, DataSet + member, BindingSource, List) or holds unbound records, builds its columns from
' the data, keeps its own order (sort keys, groups), filters (filter condition, filter row) and current row, and
' shows them in a DataGridView in virtual mode. A table with a child table (a DataRelation or a list property)
' shows the child rows of the current record in a second grid below.

Imports System.Collections
Imports System.ComponentModel
Imports System.Data
Imports System.Linq

Namespace Janus.Windows.GridEX

    Public Class GridEX
        Inherits Control
        Implements ISupportInitialize

#Region "Events"
        Public Event AddingRecord(sender As Object, e As CancelEventArgs)
        Public Event CellEdited(sender As Object, e As ColumnActionEventArgs)
        Public Event CellUpdated(sender As Object, e As ColumnActionEventArgs)
        Public Event CellValueChanged(sender As Object, e As ColumnActionEventArgs)
        Public Event ColumnButtonClick(sender As Object, e As ColumnActionEventArgs)
        Public Event CurrentCellChanged As EventHandler
        Public Event CurrentCellChanging(sender As Object, e As CurrentCellChangingEventArgs)
        Public Event DeletingRecord(sender As Object, e As RowActionCancelEventArgs)
        Public Event DeletingRecords(sender As Object, e As CancelEventArgs)
        Public Event FilterApplied As EventHandler
        Public Event FormattingRow(sender As Object, e As RowLoadEventArgs)
        Public Event GetChildList(sender As Object, e As GetChildListEventArgs)
        Public Event LoadingRow(sender As Object, e As RowLoadEventArgs)
        Public Event RecordAdded As EventHandler
        Public Event RowCheckStateChanged(sender As Object, e As RowCheckStateChangeEventArgs)
        Public Event RowCollapsed(sender As Object, e As RowActionEventArgs)
        Public Event RowDoubleClick(sender As Object, e As RowActionEventArgs)
        Public Event RowExpanded(sender As Object, e As RowActionEventArgs)
        Public Event SelectionChanged As EventHandler
        Public Event UpdatingCell(sender As Object, e As UpdatingCellEventArgs)
        Public Event UpdatingRecord(sender As Object, e As CancelEventArgs)
#End Region

        Private ReadOnly mMain As GridPane
        Private mDetail As GridPane
        Private mSplit As SplitContainer

        Private mDataSource As Object
        Private mDataMember As String = ""
        Private mList As IList
        Private mBindingList As IBindingList
        Private ReadOnly mUnbound As New List(Of Object)
        Private mBoundMode As BoundMode
        Private mRoot As GridEXTable

        Private mRows As New List(Of GridEXRow)
        Private mPosizione As CurrencyManager
        Private ReadOnly mRecords As New List(Of GridEXRow)
        Private ReadOnly mCache As New Dictionary(Of Object, GridEXRow)
        Private ReadOnly mChildCache As New Dictionary(Of Object, GridEXRow)
        Private ReadOnly mGroupMembers As New Dictionary(Of GridEXRow, List(Of GridEXRow))
        Private ReadOnly mGroupState As New Dictionary(Of String, Boolean)
        Private ReadOnly mGroupHeaders As New Dictionary(Of String, GridEXRow)
        Private mGroupsDefault As Boolean = True
        Private mNewRow As GridEXRow
        Private mFilterRow As GridEXRow
        Private mTotalRow As GridEXRow
        Private mCurrent As GridEXRow
        Private mCurrentColumn As GridEXColumn
        Private mDetailRows As New List(Of GridEXRow)
        Private mDetailCurrent As GridEXRow
        Private mDetailParent As GridEXRow
        Private mDetailActive As Boolean
        Private mSelected As New List(Of GridEXRow)
        Private mLastRaisedCurrent As GridEXRow
        Private mLastRaisedSelection As New List(Of GridEXRow)
        Private mBound As GridEXRow

        Private mRowsDirty As Boolean = True
        Private mColumnsDirty As Boolean = True
        Private mSyncPosted As Boolean
        Private mInitializing As Boolean
        Private mFormatting As Boolean
        Private mUseCheck As Boolean
        Private mSelectionPosted As Boolean
        Private mListPosted As Boolean
        Private mFirstRow As Integer = -1

        Private mAllowAddNew As InheritableBoolean
        Private mAllowEdit As InheritableBoolean
        Private mAllowDelete As InheritableBoolean
        Private mFilterMode As FilterMode
        Private mTotalRowShown As InheritableBoolean
        Private mColumnAutoResize As Boolean
        Private mEditMode As EditMode
        Private mRowHeaders As InheritableBoolean
        Private mSelectionMode As SelectionMode
        Private mAlternatingColors As Boolean

        Public Sub New()
            mRoot = New GridEXTable(Me, "Root", Nothing)
            mMain = New GridPane(Me, False)
            mMain.Table = mRoot
            mMain.MultiSelect = False
            Controls.Add(mMain)
            DropDowns = New GridEXDropDownCollection(Me)
            SelectedItems = New GridEXSelectedItemCollection(Me)
            WatermarkImage = New GridEXWatermarkImage()
            WatermarkImage.Owner = Me
            Size = New Size(240, 150)
        End Sub

#Region "Plain settings"
        Public Property AcceptsEscape As Boolean
        Public Property AllowChildTableGroups As Boolean
        Public Property AutoEdit As Boolean
        Public Property AutomaticSort As Boolean = True
        Public Property BuiltInTextsData As String
        Public Property CellSelectionMode As CellSelectionMode
        Public Property CellToolTip As CellToolTip
        Public Property ColumnAutoSizeMode As ColumnAutoSizeMode
        Public Property DefaultAlphaMode As AlphaMode
        Public Property DefaultFilterRowComparison As FilterConditionOperator = FilterConditionOperator.Contains
        Public Property DynamicFiltering As Boolean
        Public Property EmptyRows As Boolean
        Public Property EnterKeyBehavior As EnterKeyBehavior
        Public Property ExpandableGroups As InheritableBoolean
        Public Property FilterRowButtonStyle As FilterRowButtonStyle
        Public Property FilterRowUpdateMode As FilterRowUpdateMode
        Public Property FrozenColumns As Integer
        Public Property GridLineStyle As GridLineStyle
        Public Property GridLines As GridLines
        ''' <summary>
        ''' Setting this only stores the value; this stub draws nothing for it. Janus GridEX shows
        ''' or hides the box above the column headers, where columns are dragged to group by them.
        ''' </summary>
        Public Property GroupByBoxVisible As Boolean = True
        Public Property GroupTotals As GroupTotals
        Public Property HideColumnsWhenGrouped As InheritableBoolean
        Public Property HideSelection As HideSelection
        Public Property Hierarchical As Boolean
        Public Property ImageList As ImageList
        Public Property IncrementalSearchMode As IncrementalSearchMode
        Public Property KeepRowSettings As Boolean
        Public Property NewRowEnterKeyBehavior As NewRowEnterKeyBehavior
        Public Property NewRowPosition As NewRowPosition
        ''' <summary>
        ''' Setting this only stores the value; this stub shows no navigator. Janus GridEX shows a
        ''' record navigator bar with move buttons along the bottom of the grid when this is True.
        ''' </summary>
        Public Property RecordNavigator As Boolean
        Public Property RepeatHeaders As InheritableBoolean
        Public Property RowHeaderContent As RowHeaderContent
        Public Property ScrollBarWidth As Integer
        Public Property ScrollBars As ScrollBars
        Public Property SelectOnExpand As Boolean
        Public Property TabKeyBehavior As TabKeyBehavior
        Public Property TotalRowPosition As TotalRowPosition
        Public Property TreeLineColor As Color
        Public Property UpdateMode As UpdateMode
        Public Property UpdateOnLeave As Boolean = True
        ''' <summary>
        ''' Setting this only stores the value; this stub keeps the inner DataGridView's own look.
        ''' Janus GridEX draws the grid in the chosen visual style.
        ''' </summary>
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleManager As Janus.Windows.Common.VisualStyleManager
        Public Property CurrentLayout As GridEXLayout
        Public ReadOnly Property Layouts As New GridEXLayoutCollection()
        Public ReadOnly Property DropDowns As GridEXDropDownCollection
        Public ReadOnly Property SelectedItems As GridEXSelectedItemCollection
        Public ReadOnly Property WatermarkImage As GridEXWatermarkImage
        Public ReadOnly Property FormatStyles As New GridEXFormatStyleCollection()
        Public ReadOnly Property RowFormatStyle As New GridEXFormatStyle()
        Public ReadOnly Property AlternatingRowFormatStyle As New GridEXFormatStyle()
        Public ReadOnly Property GroupRowFormatStyle As New GridEXFormatStyle()
        Public ReadOnly Property GroupTotalRowFormatStyle As New GridEXFormatStyle()
        Public ReadOnly Property HeaderFormatStyle As New GridEXFormatStyle()
        Public ReadOnly Property RowHeaderFormatStyle As New GridEXFormatStyle()
        Public ReadOnly Property SelectedFormatStyle As New GridEXFormatStyle()
        Public ReadOnly Property SelectedInactiveFormatStyle As New GridEXFormatStyle()
        Public ReadOnly Property TotalRowFormatStyle As New GridEXFormatStyle()
#End Region

#Region "Settings that change the view"
        Private mDesignTimeLayout As GridEXLayout

        ''' <summary>The designer's layout: the columns its LayoutString holds are the grid's (ReadLayout).</summary>
        Public Property DesignTimeLayout As GridEXLayout
            Get
                Return mDesignTimeLayout
            End Get
            Set(value As GridEXLayout)
                mDesignTimeLayout = value
                If value IsNot Nothing Then ReadLayout(value.LayoutString)
            End Set
        End Property

        ''' <summary>True once a layout gave the root table its columns: the data's other fields are hidden columns.</summary>
        Friend Property HasLayout As Boolean

        ''' <summary>Reads the columns of a layout (GridEXLayoutData/RootTable/Columns): key, caption, data member,
        ''' position, visibility, total, edit type, drop-down (the layout's DropDowns give its value and display members),
        ''' check box type, and the row selector column (ActAsSelector), which shows the row checks.</summary>
        Private Sub ReadLayout(layoutString As String)
            If String.IsNullOrEmpty(layoutString) Then Return
            Dim doc As New Xml.XmlDocument()
            doc.LoadXml(layoutString)
            Dim columns As Xml.XmlNode = doc.SelectSingleNode("/GridEXLayoutData/RootTable/Columns")
            If columns Is Nothing Then Return
            For Each n As Xml.XmlNode In doc.SelectNodes("/GridEXLayoutData/DropDowns/*")
                Dim dd As GridEXDropDown = DropDowns(n.SelectSingleNode("Key").InnerText)
                dd.ValueMember = n.SelectSingleNode("ValueMember").InnerText
                dd.DisplayMember = n.SelectSingleNode("DisplayMember").InnerText
            Next
            For Each n As Xml.XmlNode In columns.ChildNodes
                Dim key As String = n.SelectSingleNode("Key").InnerText
                Dim c As GridEXColumn = If(mRoot.Columns.Find(key), mRoot.Columns.AddColumn(key, Nothing))
                Dim v As Xml.XmlNode = n.SelectSingleNode("Caption")
                If v IsNot Nothing Then c.Caption = v.InnerText
                v = n.SelectSingleNode("DataMember")
                If v IsNot Nothing Then c.Campo = v.InnerText
                v = n.SelectSingleNode("Position")
                If v IsNot Nothing Then c.Position = CInt(v.InnerText)
                v = n.SelectSingleNode("Visible")
                If v IsNot Nothing Then c.Visible = CBool(v.InnerText)
                v = n.SelectSingleNode("AggregateFunction")
                If v IsNot Nothing Then c.Aggregate = CType([Enum].Parse(GetType(AggregateFunction), v.InnerText), AggregateFunction)
                v = n.SelectSingleNode("EditType")
                If v IsNot Nothing Then c.EditType = CType([Enum].Parse(GetType(EditType), v.InnerText), EditType)
                v = n.SelectSingleNode("DropDown")
                If v IsNot Nothing Then c.DropDown = DropDowns(v.InnerText)
                v = n.SelectSingleNode("ColumnType")
                If v IsNot Nothing AndAlso v.InnerText = "CheckBox" Then c.ValueType = GetType(Boolean)
                v = n.SelectSingleNode("ActAsSelector")
                If v IsNot Nothing AndAlso v.InnerText = "True" Then
                    c.Selector = True
                    UseCheckColumn()
                End If
            Next
            HasLayout = True
        End Sub

        Public Property AllowAddNew As InheritableBoolean
            Get
                Return mAllowAddNew
            End Get
            Set(value As InheritableBoolean)
                mAllowAddNew = value
                DataViewChanged()
            End Set
        End Property

        Public Property AllowEdit As InheritableBoolean
            Get
                Return mAllowEdit
            End Get
            Set(value As InheritableBoolean)
                mAllowEdit = value
            End Set
        End Property

        Public Property AllowDelete As InheritableBoolean
            Get
                Return mAllowDelete
            End Get
            Set(value As InheritableBoolean)
                mAllowDelete = value
            End Set
        End Property

        Public Property BorderStyle As BorderStyle
            Get
                Return If(mMain.BorderStyle = System.Windows.Forms.BorderStyle.None, BorderStyle.None, If(mMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D, BorderStyle.Sunken, BorderStyle.Flat))
            End Get
            Set(value As BorderStyle)
                mMain.BorderStyle = If(value = BorderStyle.None, System.Windows.Forms.BorderStyle.None, If(value = BorderStyle.Sunken, System.Windows.Forms.BorderStyle.Fixed3D, System.Windows.Forms.BorderStyle.FixedSingle))
            End Set
        End Property

        Public Property ColumnHeaders As InheritableBoolean
            Get
                Return If(mMain.ColumnHeadersVisible, InheritableBoolean.True, InheritableBoolean.False)
            End Get
            Set(value As InheritableBoolean)
                mMain.ColumnHeadersVisible = (value <> InheritableBoolean.False)
            End Set
        End Property

        Public Property AllowColumnDrag As Boolean
            Get
                Return mMain.AllowUserToOrderColumns
            End Get
            Set(value As Boolean)
                mMain.AllowUserToOrderColumns = value
            End Set
        End Property

        Public Property AlternatingColors As Boolean
            Get
                Return mAlternatingColors
            End Get
            Set(value As Boolean)
                mAlternatingColors = value
                InvalidateGrid()
            End Set
        End Property

        Public Property ColumnAutoResize As Boolean
            Get
                Return mColumnAutoResize
            End Get
            Set(value As Boolean)
                mColumnAutoResize = value
                StructureChanged()
            End Set
        End Property

        Public Property FilterMode As FilterMode
            Get
                Return mFilterMode
            End Get
            Set(value As FilterMode)
                mFilterMode = value
                DataViewChanged()
            End Set
        End Property

        Public Property TotalRow As InheritableBoolean
            Get
                Return mTotalRowShown
            End Get
            Set(value As InheritableBoolean)
                mTotalRowShown = value
                DataViewChanged()
            End Set
        End Property

        Public Property RowHeaders As InheritableBoolean
            Get
                Return mRowHeaders
            End Get
            Set(value As InheritableBoolean)
                mRowHeaders = value
                StructureChanged()
            End Set
        End Property

        Public Property SelectionMode As SelectionMode
            Get
                Return mSelectionMode
            End Get
            Set(value As SelectionMode)
                mSelectionMode = value
                mMain.MultiSelect = (value = SelectionMode.MultipleSelection OrElse value = SelectionMode.MultipleSelectionSameTable)
            End Set
        End Property

        Public Property GroupMode As GroupMode
            Get
                Return If(mGroupsDefault, CType(0, GroupMode), GroupMode.Collapsed)
            End Get
            Set(value As GroupMode)
                mGroupsDefault = (value <> GroupMode.Collapsed)
                DataViewChanged()
            End Set
        End Property

        ''' <summary>Whether the current cell is being edited; On starts editing it, Off ends the edit.</summary>
        Public Property EditMode As EditMode
            Get
                Return mEditMode
            End Get
            Set(value As EditMode)
                mEditMode = value
                If value = EditMode.Off AndAlso ActivePane().IsCurrentCellInEditMode AndAlso Not ActivePane().Syncing Then ActivePane().EndEdit()
                RequestSync()
            End Set
        End Property

        Public Property BoundMode As BoundMode
            Get
                Return mBoundMode
            End Get
            Set(value As BoundMode)
                mBoundMode = value
                DataViewChanged()
            End Set
        End Property
#End Region

#Region "Binding and structure"
        Public Property DataSource As Object
            Get
                Return mDataSource
            End Get
            Set(value As Object)
                mDataSource = value
                Bind()
            End Set
        End Property

        Public Property DataMember As String
            Get
                Return mDataMember
            End Get
            Set(value As String)
                mDataMember = If(value, "")
                Bind()
            End Set
        End Property

        Public Sub SetDataBinding(dataSource As Object, dataMember As String)
            mDataSource = dataSource
            mDataMember = If(dataMember, "")
            Bind()
        End Sub

        Friend ReadOnly Property BoundMember As String
            Get
                Return mDataMember
            End Get
        End Property

        Public ReadOnly Property RootTable As GridEXTable
            Get
                Return mRoot
            End Get
        End Property

        Public ReadOnly Property CurrentTable As GridEXTable
            Get
                Dim r As GridEXRow = GetRow()
                Return If(r Is Nothing, mRoot, r.Table)
            End Get
        End Property

        Public ReadOnly Property Tables As GridEXTableCollection
            Get
                Return New GridEXTableCollection(mRoot, mRoot.ChildTables)
            End Get
        End Property

        ''' <summary>Binds the data; the first row becomes current (SelectionChanged fires, except while the
        ''' designer initializes the grid).</summary>
        Private Sub Bind(Optional raise As Boolean = True)
            If mInitializing Then Return
            EndCellEdit()
            If mBindingList IsNot Nothing Then RemoveHandler mBindingList.ListChanged, AddressOf OnListChanged
            mBindingList = Nothing
            mList = Nothing
            Try
                mList = GridEXData.ResolveList(mDataSource, mDataMember)
            Catch ex As ArgumentException
                mList = Nothing
            End Try
            mBindingList = TryCast(mList, IBindingList)
            If mBindingList IsNot Nothing Then AddHandler mBindingList.ListChanged, AddressOf OnListChanged
            If mPosizione IsNot Nothing Then RemoveHandler mPosizione.PositionChanged, AddressOf OnPositionChanged
            mPosizione = If(TypeOf mDataSource Is BindingSource, DirectCast(mDataSource, BindingSource).CurrencyManager, Nothing)
            If mPosizione IsNot Nothing Then AddHandler mPosizione.PositionChanged, AddressOf OnPositionChanged
            mCache.Clear()
            mChildCache.Clear()
            mCurrent = Nothing
            mDetailCurrent = Nothing
            mDetailParent = Nothing
            mSelected.Clear()
            If mList IsNot Nothing Then MergeStructure(mRoot, ListBindingHelper.GetListItemProperties(mList), New PropertyDescriptor() {}, 0)
            mRowsDirty = True
            EnsureRows()
            MoveToRowCore(FirstRecordRow(), raise)
            mBound = mCurrent
            StructureChanged()
        End Sub

        ''' <summary>Builds the table's columns (and child tables) from the data's properties, keeping the settings
        ''' of columns that are already there; a child table of a list the items no longer have (the items the source held
        ''' before: headers, whose lines are the items now) goes.</summary>
        Private Sub MergeStructure(table As GridEXTable, props As PropertyDescriptorCollection, accessors As PropertyDescriptor(), depth As Integer)
            Dim seen As New HashSet(Of GridEXColumn)
            Dim tables As New HashSet(Of GridEXTable)
            For Each pd As PropertyDescriptor In props
                If GridEXData.IsListProperty(pd) Then
                    If depth >= 2 Then Continue For
                    Dim t As GridEXTable = table.ChildTables.Find(pd.Name)
                    If t Is Nothing Then
                        For Each ct As GridEXTable In table.ChildTables
                            If ct.Relation Is Nothing Then t = ct : Exit For
                        Next
                    End If
                    If t Is Nothing Then
                        t = table.ChildTables.Add(pd.Name, pd)
                        If table Is mRoot Then ExpandRecords()
                    End If
                    t.Relation = pd
                    tables.Add(t)
                    Dim acc As New List(Of PropertyDescriptor)(accessors)
                    acc.Add(pd)
                    Try
                        MergeStructure(t, ListBindingHelper.GetListItemProperties(mList, acc.ToArray()), acc.ToArray(), depth + 1)
                    Catch ex As Exception When TypeOf ex Is ArgumentException OrElse TypeOf ex Is NullReferenceException OrElse TypeOf ex Is InvalidCastException
                        ' The child schema is taken from the first child list instead (ChildRowsOf).
                    End Try
                Else
                    Dim c As GridEXColumn = table.Columns.Find(pd.Name)
                    If c Is Nothing Then
                        c = table.Columns.AddColumn(pd.Name, pd)
                    Else
                        c.Descriptor = pd
                        c.ValueType = If(Nullable.GetUnderlyingType(pd.PropertyType), pd.PropertyType)
                    End If
                    seen.Add(c)
                    ' columns of other keys set to show this field (DataMember)
                    For Each altra As GridEXColumn In table.Columns
                        If altra IsNot c AndAlso String.Equals(altra.Campo, pd.Name, StringComparison.OrdinalIgnoreCase) Then
                            altra.Descriptor = pd
                            altra.ValueType = c.ValueType
                            seen.Add(altra)
                        End If
                    Next
                End If
            Next
            For Each c As GridEXColumn In table.Columns
                If c.Descriptor IsNot Nothing AndAlso Not seen.Contains(c) Then
                    If c.Campo IsNot Nothing Then
                        c.Descriptor = Nothing
                    ElseIf depth = 0 OrElse props.Count > 0 Then
                        table.Columns.Remove(c)
                    End If
                End If
            Next
            For Each t As GridEXTable In table.ChildTables
                If t.Relation IsNot Nothing AndAlso Not tables.Contains(t) AndAlso props.Count > 0 Then
                    table.ChildTables.Remove(t)
                    ' the lower grid of child rows shows while the root has a child table
                    If table Is mRoot AndAlso table.ChildTables.Count = 0 Then CollapseRecords()
                End If
            Next
        End Sub

        ''' <summary>The edit of the current cell ends in the row it was made in before the grid takes another list (a new
        ''' data source or member, or its source's list of another shape): no pending edit is carried over to the new data.</summary>
        Private Sub EndCellEdit()
            Dim p As GridPane = ActivePane()
            If p.IsCurrentCellInEditMode AndAlso Not p.Syncing Then p.EndEdit()
        End Sub

        ''' <summary>Builds the columns again from the bound data, dropping settings made so far.</summary>
        Public Sub RetrieveStructure()
            HasLayout = False
            mRoot = New GridEXTable(Me, "Root", Nothing)
            mMain.Table = mRoot
            Bind()
        End Sub

        ''' <summary>The grid follows its BindingSource's position (MoveLast, MoveFirst… called on the source).</summary>
        Private Sub OnPositionChanged(sender As Object, e As EventArgs)
            If mPosizione.Position < 0 OrElse mPosizione.Position >= mPosizione.Count Then Return
            EnsureRows()
            For Each r As GridEXRow In mRows
                If r.RowType = RowType.Record AndAlso r.Item Is mPosizione.Current Then
                    If r IsNot mCurrent Then MoveToRowCore(r, True)
                    Exit For
                End If
            Next
        End Sub

        Private Sub OnListChanged(sender As Object, e As ListChangedEventArgs)
            Select Case e.ListChangedType
                Case ListChangedType.ItemChanged
                    InvalidateGrid()
                Case ListChangedType.PropertyDescriptorAdded, ListChangedType.PropertyDescriptorChanged, ListChangedType.PropertyDescriptorDeleted
                    EndCellEdit()
                    MergeStructure(mRoot, ListBindingHelper.GetListItemProperties(mList), New PropertyDescriptor() {}, 0)
                    DataViewChanged()
                Case ListChangedType.Reset
                    If StructureDiffers() Then MergeStructure(mRoot, ListBindingHelper.GetListItemProperties(mList), New PropertyDescriptor() {}, 0)
                    DataViewChanged()
                    PostListSettled()
                Case Else
                    DataViewChanged()
                    PostListSettled()
            End Select
        End Sub

        ''' <summary>Once the data has stopped changing (after a fill, an add or a delete), the current row is the
        ''' one now shown at its place (the first row for data that arrived) and SelectionChanged tells of a move.</summary>
        Private Sub PostListSettled()
            If mListPosted OrElse Not IsHandleCreated OrElse IsDisposed Then Return
            mListPosted = True
            BeginInvoke(New MethodInvoker(Sub()
                                              mListPosted = False
                                              EnsureRows()
                                              If GetRow() IsNot mLastRaisedCurrent Then
                                                  LoadDetail()
                                                  SyncBindingPosition()
                                                  RaiseMoveEvents()
                                              End If
                                          End Sub))
        End Sub

        Private Function StructureDiffers() As Boolean
            Dim props As PropertyDescriptorCollection = ListBindingHelper.GetListItemProperties(mList)
            Dim n As Integer = 0
            For Each pd As PropertyDescriptor In props
                If GridEXData.IsListProperty(pd) Then Continue For
                n += 1
                Dim c As GridEXColumn = mRoot.Columns.Find(pd.Name)
                If c Is Nothing OrElse c.Descriptor Is Nothing Then Return True
            Next
            Dim bound As Integer = 0
            For Each c As GridEXColumn In mRoot.Columns
                If c.Descriptor IsNot Nothing Then bound += 1
            Next
            Return bound <> n
        End Function

        ''' <summary>Reads the data again: the rows are made anew and loaded (LoadingRow fires again); the current row is
        ''' the new one at its place, which a move of the code to it tells of (SelectionChanged).</summary>
        Public Sub Refetch()
            mCache.Clear()
            mChildCache.Clear()
            DataViewChanged()
            EnsureRows()
        End Sub

        Public Sub SuspendBinding()
            If mBindingList IsNot Nothing Then RemoveHandler mBindingList.ListChanged, AddressOf OnListChanged
        End Sub

        Public Sub ResumeBinding()
            If mBindingList IsNot Nothing Then
                RemoveHandler mBindingList.ListChanged, AddressOf OnListChanged
                AddHandler mBindingList.ListChanged, AddressOf OnListChanged
            End If
            DataViewChanged()
        End Sub

        Private Function RecordSource() As IList
            If mBoundMode = BoundMode.Unbound OrElse (mList Is Nothing AndAlso mUnbound.Count > 0) Then Return mUnbound
            Return mList
        End Function

        ''' <summary>Adds an unbound record with the values in column order (columns are added when missing).</summary>
        Public Function AddItem(ParamArray values As Object()) As GridEXRow
            Dim item As New UnboundRecord()
            mUnbound.Add(item)
            Dim row As New GridEXRow(Me, mRoot, RowType.Record, item)
            mCache(item) = row
            If values IsNot Nothing Then
                For i As Integer = 0 To values.Length - 1
                    Dim col As GridEXColumn = If(i < mRoot.Columns.Count, mRoot.Columns(i), mRoot.Columns.AddColumn("Column" & (i + 1).ToString(), Nothing))
                    If values(i) IsNot Nothing AndAlso col.ValueType Is GetType(Object) AndAlso col.Descriptor Is Nothing AndAlso i >= 0 Then
                        If TypeOf values(i) Is Boolean Then col.ValueType = GetType(Boolean)
                    End If
                    row.Values(col) = values(i)
                Next
            End If
            ' the current row stays (the first record becomes current without events: a move to it raises them)
            DataViewChanged()
            EnsureRows()
            Return row
        End Function

        Public Sub ClearItems()
            mUnbound.Clear()
            For Each k As Object In mCache.Keys.ToList()
                If TypeOf k Is UnboundRecord Then mCache.Remove(k)
            Next
            DataViewChanged()
            EnsureRows()
        End Sub
#End Region

#Region "Rows"
        Friend Sub DataViewChanged()
            mRowsDirty = True
            RequestSync()
        End Sub

        Friend Sub FilterChanged()
            DataViewChanged()
            EnsureRows()
            RaiseEvent FilterApplied(Me, EventArgs.Empty)
        End Sub

        Friend Sub StructureChanged()
            mColumnsDirty = True
            InvalidateDropDownCaches()
            RequestSync()
        End Sub

        Private Function RowFor(table As GridEXTable, item As Object, cache As Dictionary(Of Object, GridEXRow), parent As GridEXRow) As GridEXRow
            Dim key As Object = GridEXData.ItemKey(item)
            Dim r As GridEXRow = Nothing
            If key IsNot Nothing AndAlso cache.TryGetValue(key, r) AndAlso r.Table Is table Then
                r.Item = item
                r.ParentRow = parent
                Return r
            End If
            r = New GridEXRow(Me, table, RowType.Record, item)
            r.ParentRow = parent
            If key IsNot Nothing Then cache(key) = r
            Return r
        End Function

        ''' <summary>Rebuilds the grid's rows from the data: filter, sort keys, groups, new-record and totals rows.</summary>
        Friend Sub EnsureRows()
            If Not mRowsDirty Then Return
            mRowsDirty = False
            Dim src As IList = RecordSource()
            Dim records As New List(Of GridEXRow)
            Dim order As New Dictionary(Of GridEXRow, Integer)
            Dim seen As New HashSet(Of Object)
            If src IsNot Nothing Then
                For i As Integer = 0 To src.Count - 1
                    Dim item As Object = src(i)
                    If item Is Nothing Then Continue For
                    Dim row As GridEXRow = RowFor(mRoot, item, mCache, Nothing)
                    seen.Add(GridEXData.ItemKey(item))
                    order(row) = i
                    If PassesFilter(row) Then records.Add(row)
                Next
            End If
            For Each k As Object In mCache.Keys.ToList()
                If Not seen.Contains(k) Then mCache.Remove(k)
            Next
            Dim keys As List(Of KeyValuePair(Of GridEXColumn, Integer)) = SortColumns(mRoot)
            If keys.Count > 0 Then records.Sort(Function(a, b) CompareRows(a, b, keys, order))
            mRecords.Clear()
            mRecords.AddRange(records)

            Dim rows As New List(Of GridEXRow)
            mGroupMembers.Clear()
            mGroupHeaders.Clear()
            Dim groups As List(Of GridEXGroup) = ActiveGroups(mRoot)
            If groups.Count = 0 Then
                rows.AddRange(records)
            Else
                AddGroupRows(rows, records, groups, 0, "", Nothing, True)
            End If
            If mAllowAddNew = InheritableBoolean.True Then
                If mNewRow Is Nothing Then mNewRow = New GridEXRow(Me, mRoot, RowType.NewRecord, Nothing)
                rows.Add(mNewRow)
            End If
            For i As Integer = 0 To rows.Count - 1
                rows(i).DisplayIndex = i
            Next
            If mTotalRowShown = InheritableBoolean.True Then
                If mTotalRow Is Nothing Then mTotalRow = New GridEXRow(Me, mRoot, RowType.TotalRow, Nothing)
                mTotalRow.DisplayIndex = rows.Count
            End If
            If mFilterMode = FilterMode.Automatic AndAlso mFilterRow Is Nothing Then
                mFilterRow = New GridEXRow(Me, mRoot, RowType.FilterRow, Nothing)
                mFilterRow.DisplayIndex = -2
            End If
            mRows = rows
            ValidateCurrent()
            RequestSync()
        End Sub

        ''' <summary>A current row that is no longer shown (deleted, filtered out) gives way to the row now at its place.</summary>
        Private Sub ValidateCurrent()
            If mCurrent Is Nothing AndAlso mRows.Count > 0 Then
                mCurrent = mRows(0)
                mSelected.Clear()
                mSelected.Add(mCurrent)
            ElseIf mCurrent IsNot Nothing AndAlso mCurrent IsNot mFilterRow AndAlso Not mRows.Contains(mCurrent) Then
                Dim idx As Integer = Math.Min(Math.Max(mCurrent.DisplayIndex, 0), mRows.Count - 1)
                mCurrent = If(idx >= 0, mRows(idx), Nothing)
                mSelected.Clear()
                If mCurrent IsNot Nothing Then mSelected.Add(mCurrent)
            End If
            mSelected.RemoveAll(Function(r) Not mRows.Contains(r))
            If mDetailParent IsNot Nothing AndAlso mDetailParent IsNot mCurrent Then LoadDetail()
        End Sub

        Private Sub AddGroupRows(rows As List(Of GridEXRow), records As List(Of GridEXRow), groups As List(Of GridEXGroup), level As Integer, path As String, parentHeader As GridEXRow, visible As Boolean)
            Dim g As GridEXGroup = groups(level)
            Dim i As Integer = 0
            While i < records.Count
                Dim v As Object = records(i).GetCellValue(g.Column)
                Dim j As Integer = i
                While j < records.Count AndAlso GridEXData.CompareValues(records(j).GetCellValue(g.Column), v) = 0
                    j += 1
                End While
                Dim p As String = path & "|" & level.ToString() & ":" & If(v Is Nothing OrElse IsDBNull(v), "", v.ToString())
                Dim h As GridEXRow = Nothing
                If Not mGroupHeaders.TryGetValue(p, h) Then h = New GridEXRow(Me, mRoot, RowType.GroupHeader, Nothing)
                h.GroupObject = g
                h.GroupValue = v
                h.GroupPath = p
                h.GroupCount = j - i
                mGroupHeaders(p) = h
                mGroupMembers(h) = New List(Of GridEXRow)
                If parentHeader IsNot Nothing Then mGroupMembers(parentHeader).Add(h)
                If visible Then rows.Add(h)
                Dim part As List(Of GridEXRow) = records.GetRange(i, j - i)
                Dim open As Boolean = visible AndAlso IsGroupExpanded(h)
                If level + 1 < groups.Count Then
                    AddGroupRows(rows, part, groups, level + 1, p, h, open)
                Else
                    mGroupMembers(h).AddRange(part)
                    If open Then rows.AddRange(part)
                End If
                i = j
            End While
        End Sub

        Private Function ActiveGroups(table As GridEXTable) As List(Of GridEXGroup)
            Dim l As New List(Of GridEXGroup)
            For Each g As GridEXGroup In table.Groups
                If g.Column IsNot Nothing Then l.Add(g)
            Next
            Return l
        End Function

        Private Function SortColumns(table As GridEXTable) As List(Of KeyValuePair(Of GridEXColumn, Integer))
            Dim keys As New List(Of KeyValuePair(Of GridEXColumn, Integer))
            For Each g As GridEXGroup In ActiveGroups(table)
                keys.Add(New KeyValuePair(Of GridEXColumn, Integer)(g.Column, 1))
            Next
            For Each k As GridEXSortKey In table.SortKeys
                If k.Column IsNot Nothing Then keys.Add(New KeyValuePair(Of GridEXColumn, Integer)(k.Column, If(k.Order = SortOrder.Descending, -1, 1)))
            Next
            Return keys
        End Function

        Private Shared Function CompareRows(a As GridEXRow, b As GridEXRow, keys As List(Of KeyValuePair(Of GridEXColumn, Integer)), order As Dictionary(Of GridEXRow, Integer)) As Integer
            For Each k As KeyValuePair(Of GridEXColumn, Integer) In keys
                Dim r As Integer = GridEXData.CompareValues(a.GetCellValue(k.Key), b.GetCellValue(k.Key))
                If r <> 0 Then Return r * k.Value
            Next
            Dim ia As Integer = 0, ib As Integer = 0
            order.TryGetValue(a, ia)
            order.TryGetValue(b, ib)
            Return ia.CompareTo(ib)
        End Function

        Private Function PassesFilter(row As GridEXRow) As Boolean
            If row.Table.FilterCondition IsNot Nothing AndAlso Not row.Table.FilterCondition.Evaluate(row) Then Return False
            If mFilterRow IsNot Nothing AndAlso mFilterMode = FilterMode.Automatic AndAlso row.Table Is mRoot Then
                For Each kv As KeyValuePair(Of GridEXColumn, Object) In mFilterRow.Values
                    If GridEXData.IsEmpty(kv.Value) Then Continue For
                    Dim op As ConditionOperator = kv.Key.FilterRowComparison
                    If Not kv.Key.FilterRowComparisonSet Then
                        op = If(kv.Key.ValueType Is GetType(String), CType(CInt(DefaultFilterRowComparison), ConditionOperator), ConditionOperator.Equal)
                    End If
                    If Not GridEXData.Matches(row.GetCellValue(kv.Key), op, kv.Value, Nothing) Then Return False
                Next
            End If
            Return True
        End Function

        Friend Sub FilterRowChanged()
            FilterChanged()
        End Sub

        Public Sub RemoveFilters()
            mRoot.FilterCondition = Nothing
            If mFilterRow IsNot Nothing Then mFilterRow.Values.Clear()
            FilterChanged()
        End Sub

        Public ReadOnly Property FilterRow As GridEXRow
            Get
                If mFilterRow Is Nothing Then
                    mFilterRow = New GridEXRow(Me, mRoot, RowType.FilterRow, Nothing)
                    mFilterRow.DisplayIndex = -2
                End If
                Return mFilterRow
            End Get
        End Property

        ''' <summary>The rows of the child table under a record (from GetChildList, else its relation or list property).</summary>
        Friend Function ChildRowsOf(parent As GridEXRow) As List(Of GridEXRow)
            Dim result As New List(Of GridEXRow)
            If parent Is Nothing OrElse parent.RowType <> RowType.Record OrElse parent.Table.ChildTables.Count = 0 Then Return result
            Dim table As GridEXTable = parent.Table.ChildTables(0)
            Dim e As New GetChildListEventArgs(parent)
            RaiseEvent GetChildList(Me, e)
            Dim childList As Object = e.ChildList
            If childList Is Nothing AndAlso table.Relation IsNot Nothing AndAlso parent.DataRow IsNot Nothing Then
                Try
                    childList = table.Relation.GetValue(parent.DataRow)
                Catch ex As Exception When TypeOf ex Is ArgumentException OrElse TypeOf ex Is InvalidCastException
                    childList = Nothing
                End Try
            End If
            Dim list As IList = GridEXData.ResolveList(childList, "")
            If list Is Nothing Then Return result
            Dim hasBound As Boolean = False
            For Each c As GridEXColumn In table.Columns
                If c.Descriptor IsNot Nothing Then hasBound = True : Exit For
            Next
            If Not hasBound Then MergeStructure(table, ListBindingHelper.GetListItemProperties(list), New PropertyDescriptor() {}, 1)
            Dim order As New Dictionary(Of GridEXRow, Integer)
            For i As Integer = 0 To list.Count - 1
                If list(i) Is Nothing Then Continue For
                Dim r As GridEXRow = RowFor(table, list(i), mChildCache, parent)
                order(r) = i
                If table.FilterCondition Is Nothing OrElse table.FilterCondition.Evaluate(r) Then result.Add(r)
            Next
            Dim keys As List(Of KeyValuePair(Of GridEXColumn, Integer)) = SortColumns(table)
            If keys.Count > 0 Then result.Sort(Function(a, b) CompareRows(a, b, keys, order))
            For i As Integer = 0 To result.Count - 1
                result(i).DisplayIndex = i
            Next
            Return result
        End Function

        Friend Function GroupMembers(header As GridEXRow) As List(Of GridEXRow)
            EnsureRows()
            Dim l As List(Of GridEXRow) = Nothing
            If mGroupMembers.TryGetValue(header, l) Then Return New List(Of GridEXRow)(l)
            Return New List(Of GridEXRow)
        End Function

        Friend Function IsGroupExpanded(header As GridEXRow) As Boolean
            Dim v As Boolean
            If header.GroupPath IsNot Nothing AndAlso mGroupState.TryGetValue(header.GroupPath, v) Then Return v
            Return mGroupsDefault
        End Function

        Friend Sub SetGroupExpanded(header As GridEXRow, value As Boolean)
            If header.GroupPath Is Nothing OrElse IsGroupExpanded(header) = value Then Return
            mGroupState(header.GroupPath) = value
            DataViewChanged()
            EnsureRows()
            If value Then RaiseEvent RowExpanded(Me, New RowActionEventArgs(header)) Else RaiseEvent RowCollapsed(Me, New RowActionEventArgs(header))
        End Sub

        Friend Sub SetGroupsExpanded(group As GridEXGroup, value As Boolean)
            EnsureRows()
            For Each h As GridEXRow In mGroupHeaders.Values
                If h.GroupObject Is group Then mGroupState(h.GroupPath) = value
            Next
            DataViewChanged()
        End Sub

        Public Sub ExpandGroups()
            mGroupState.Clear()
            mGroupsDefault = True
            DataViewChanged()
        End Sub

        Public Sub CollapseGroups()
            mGroupState.Clear()
            mGroupsDefault = False
            DataViewChanged()
        End Sub

        ''' <summary>Shows the child rows of the current record (the lower grid).</summary>
        Public Sub ExpandRecords()
            ' In this stub this only opens the lower pane that holds the current record's child
            ' rows. Janus GridEX instead expands the parent records so their child rows show
            ' beneath them inside the grid.
            If mSplit IsNot Nothing Then mSplit.Panel2Collapsed = False
        End Sub

        ''' <summary>Hides the child rows of the current record (the lower grid).</summary>
        Public Sub CollapseRecords()
            ' In this stub this only hides the lower pane of child rows. Janus GridEX instead
            ' collapses the parent records inside the grid.
            If mSplit IsNot Nothing Then mSplit.Panel2Collapsed = True
        End Sub

        Private Function FirstRecordRow() As GridEXRow
            EnsureRows()
            Return If(mRows.Count > 0, mRows(0), Nothing)
        End Function

        ''' <summary>The root-level rows: group headers of the first level when grouped, else the records.</summary>
        Public Function GetRows() As GridEXRow()
            EnsureRows()
            Dim l As New List(Of GridEXRow)
            If mGroupMembers.Count > 0 Then
                For Each h As GridEXRow In mGroupHeaders.Values
                    If h.GroupPath.LastIndexOf("|"c) = 0 Then l.Add(h)
                Next
                Return l.ToArray()
            End If
            Return mRecords.ToArray()
        End Function

        ''' <summary>All records of the root table that pass the filters, in display order (also inside closed groups).</summary>
        Public Function GetDataRows() As GridEXRow()
            EnsureRows()
            Return mRecords.ToArray()
        End Function

        Public Function GetCheckedRows() As GridEXRow()
            UseCheckColumn()
            EnsureRows()
            Return mRecords.Where(Function(r) r.CheckState = RowCheckState.Checked).ToArray()
        End Function

        Public Sub CheckAllRecords()
            UseCheckColumn()
            EnsureRows()
            For Each r As GridEXRow In mRecords
                r.SetCheckedSilently(True)
            Next
            InvalidateGrid()
        End Sub

        Public Sub UnCheckAllRecords()
            UseCheckColumn()
            EnsureRows()
            For Each r As GridEXRow In mRecords
                r.SetCheckedSilently(False)
            Next
            InvalidateGrid()
        End Sub

        Public ReadOnly Property RowCount As Integer
            Get
                EnsureRows()
                Return mRows.Count - If(mRows.Contains(mNewRow), 1, 0)
            End Get
        End Property

        Public ReadOnly Property RecordCount As Integer
            Get
                EnsureRows()
                Return mRecords.Count
            End Get
        End Property

        Public Function GetRow() As GridEXRow
            EnsureRows()
            If mDetailActive AndAlso mDetailCurrent IsNot Nothing Then Return mDetailCurrent
            Return mCurrent
        End Function

        Public Function GetRow(position As Integer) As GridEXRow
            EnsureRows()
            If position = -2 Then Return FilterRow
            If position >= 0 AndAlso position < mRows.Count Then Return mRows(position)
            Return Nothing
        End Function

        Public ReadOnly Property CurrentRow As GridEXRow
            Get
                Return GetRow()
            End Get
        End Property

        Friend Function CurrentRootRecord() As GridEXRow
            Return mCurrent
        End Function

        Public Function GetTotalRow() As GridEXRow
            If mTotalRow Is Nothing Then mTotalRow = New GridEXRow(Me, mRoot, RowType.TotalRow, Nothing)
            Return mTotalRow
        End Function

        ''' <summary>Sum, count or highest value of a column over the filtered records, limited to those meeting the condition.</summary>
        Public Function GetTotal(column As GridEXColumn, aggregateFunction As AggregateFunction, Optional filter As GridEXFilterCondition = Nothing) As Object
            EnsureRows()
            Dim rows As List(Of GridEXRow) = If(column IsNot Nothing AndAlso column.Table IsNot mRoot AndAlso column.Table IsNot Nothing, ChildRowsOf(mCurrent), mRecords)
            Dim count As Integer = 0
            Dim sum As Decimal = 0, max As Decimal? = Nothing
            For Each r As GridEXRow In rows
                If filter IsNot Nothing AndAlso Not filter.Evaluate(r) Then Continue For
                count += 1
                If aggregateFunction = AggregateFunction.Sum OrElse aggregateFunction = AggregateFunction.Max Then
                    Dim v As Object = r.GetCellValue(column)
                    If Not GridEXData.IsEmpty(v) AndAlso IsNumeric(v) Then
                        Dim d As Decimal = Convert.ToDecimal(v)
                        sum += d
                        If Not max.HasValue OrElse d > max.Value Then max = d
                    End If
                End If
            Next
            If aggregateFunction = AggregateFunction.Max Then Return If(max, 0D)
            If aggregateFunction = AggregateFunction.Count Then Return count
            Return sum
        End Function

        ''' <summary>Moves to the next record (from startRow, forward or backward) whose column meets the condition.</summary>
        Public Function Find(column As GridEXColumn, conditionOperator As ConditionOperator, value As Object, Optional startRow As Integer = -1, Optional direction As Integer = 1) As Boolean
            Return Find(New GridEXFilterCondition(column, conditionOperator, value), startRow, direction)
        End Function

        Public Function Find(condition As GridEXFilterCondition, startRow As Integer, direction As Integer) As Boolean
            EnsureRows()
            Dim stepBy As Integer = If(direction < 0, -1, 1)
            Dim i As Integer = startRow + stepBy
            If startRow < 0 AndAlso stepBy < 0 Then i = mRows.Count - 1
            While i >= 0 AndAlso i < mRows.Count
                If mRows(i).RowType = RowType.Record AndAlso condition.Evaluate(mRows(i)) Then
                    MoveToRow(mRows(i))
                    Return True
                End If
                i += stepBy
            End While
            Return False
        End Function

        Friend Function NewRecordDefault(col As GridEXColumn) As Object
            If col.DefaultValueSet Then Return col.DefaultValue
            Dim dv As DataView = TryCast(If(TypeOf mList Is BindingSource, DirectCast(mList, BindingSource).List, mList), DataView)
            If dv IsNot Nothing AndAlso col.Descriptor IsNot Nothing AndAlso dv.Table.Columns.Contains(col.Descriptor.Name) Then
                Return dv.Table.Columns(col.Descriptor.Name).DefaultValue
            End If
            Return Nothing
        End Function
#End Region

#Region "Current row and moving"
        Public Property Row As Integer
            Get
                EnsureRows()
                If mCurrent Is Nothing Then Return -1
                Return mCurrent.DisplayIndex
            End Get
            Set(value As Integer)
                EnsureRows()
                If value = -2 AndAlso mFilterMode = FilterMode.Automatic Then
                    MoveToRow(FilterRow)
                    Return
                End If
                If mCurrent IsNot Nothing AndAlso mCurrent.RowType = RowType.NewRecord AndAlso mCurrent.IsDirty AndAlso value <> mCurrent.DisplayIndex Then
                    If Not CommitNewRecord(mCurrent) Then Return
                    EnsureRows()
                End If
                If mRows.Count = 0 Then Return
                MoveToRow(mRows(Math.Max(0, Math.Min(value, mRows.Count - 1))))
            End Set
        End Property

        Public Property Col As Integer
            Get
                Return If(mCurrentColumn Is Nothing, 0, mCurrentColumn.Index)
            End Get
            Set(value As Integer)
                If value >= 0 AndAlso value < CurrentTable.Columns.Count Then
                    mCurrentColumn = CurrentTable.Columns(value)
                    RequestSync()
                End If
            End Set
        End Property

        Public Property FirstRow As Integer
            Get
                If mMain.FirstDisplayedScrollingRowIndex >= 0 Then Return mMain.FirstDisplayedScrollingRowIndex - PaneOffset()
                Return Math.Max(0, mFirstRow)
            End Get
            Set(value As Integer)
                mFirstRow = value
                RequestSync()
            End Set
        End Property

        Public Function LastVisibleRow(includePartial As Boolean) As Integer
            Dim shown As Integer = mMain.DisplayedRowCount(includePartial)
            Return Math.Min(FirstRow + Math.Max(shown, 1) - 1, mRows.Count - 1)
        End Function

        ''' <summary>Moves to a row; a row read before a Refetch stands for its record's row now.</summary>
        Public Sub MoveTo(row As GridEXRow)
            Dim ora As GridEXRow = Nothing
            EnsureRows()
            If row IsNot Nothing AndAlso row.RowType = RowType.Record AndAlso row.Table Is mRoot AndAlso mCache.TryGetValue(GridEXData.ItemKey(row.Item), ora) Then row = ora
            MoveToRow(row)
        End Sub

        Public Sub MoveTo(position As Integer)
            Row = position
        End Sub

        Public Sub MoveToRowIndex(rowIndex As Integer)
            Row = rowIndex
        End Sub

        Public Sub MoveFirst()
            EnsureRows()
            If mRows.Count > 0 Then MoveToRow(mRows(0))
        End Sub

        Public Sub MoveLast()
            EnsureRows()
            For i As Integer = mRows.Count - 1 To 0 Step -1
                If mRows(i).RowType <> RowType.NewRecord Then MoveToRow(mRows(i)) : Return
            Next
        End Sub

        Public Sub MoveNext()
            Row = Row + 1
        End Sub

        Public Sub MoveToNewRecord()
            EnsureRows()
            ' On a new record already filled in, the record is added first: the cursor goes to an empty new-record row.
            If mNewRow IsNot Nothing AndAlso GetRow() Is mNewRow AndAlso mNewRow.IsDirty AndAlso Not CommitNewRecord(mNewRow) Then Return
            If mNewRow IsNot Nothing AndAlso mRows.Contains(mNewRow) Then MoveToRow(mNewRow)
        End Sub

        ''' <summary>Moves the current row: CurrentCellChanging (may cancel), commit of the row left, then the move.</summary>
        Friend Function MoveToRow(target As GridEXRow) As Boolean
            If target Is Nothing Then Return False
            If target.Table IsNot mRoot Then
                mDetailActive = True
                If target Is mDetailCurrent Then Return True
                If Not LeaveRow(mDetailCurrent, target) Then Return False
                mDetailCurrent = target
                RequestSync()
                RaiseMoveEvents()
                Return True
            End If
            mDetailActive = False
            If target Is mCurrent Then
                ' a row made current without events (the first rows added) gets them when the code moves to it; so
                ' does the row a new data source made current, told of while it bound (MoveFirst after DataSource),
                ' and the new-record row a record was just added from
                If target Is mBound Then mLastRaisedCurrent = Nothing
                mBound = Nothing
                RaiseMoveEvents()
                Return True
            End If
            If Not LeaveRow(mCurrent, target) Then Return False
            MoveToRowCore(target, True)
            Return True
        End Function

        Private Function LeaveRow(current As GridEXRow, target As GridEXRow) As Boolean
            Dim e As New CurrentCellChangingEventArgs(target)
            RaiseEvent CurrentCellChanging(Me, e)
            If e.Cancel Then Return False
            If current Is Nothing Then Return True
            If current.RowType = RowType.NewRecord Then Return CommitNewRecord(current)
            If current.RowType = RowType.Record Then Return CommitRecord(current)
            Return True
        End Function

        Private Sub MoveToRowCore(target As GridEXRow, raise As Boolean)
            mCurrent = target
            mBound = Nothing
            mSelected.Clear()
            If target IsNot Nothing AndAlso target.RowType <> RowType.FilterRow Then mSelected.Add(target)
            LoadDetail()
            SyncBindingPosition()
            RequestSync()
            If raise Then RaiseMoveEvents()
        End Sub

        Private Sub RaiseMoveEvents()
            Dim cur As GridEXRow = GetRow()
            Dim sel As List(Of GridEXRow) = SelectedRowList()
            If cur Is mLastRaisedCurrent AndAlso sel.SequenceEqual(mLastRaisedSelection) Then Return
            Dim moved As Boolean = cur IsNot mLastRaisedCurrent
            mLastRaisedCurrent = cur
            mLastRaisedSelection = sel
            If moved Then RaiseEvent CurrentCellChanged(Me, EventArgs.Empty)
            RaiseEvent SelectionChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub SyncBindingPosition()
            If mCurrent Is Nothing OrElse mCurrent.RowType <> RowType.Record OrElse mList Is Nothing OrElse TypeOf mCurrent.Item Is UnboundRecord Then Return
            Dim idx As Integer = mList.IndexOf(mCurrent.Item)
            If idx < 0 Then Return
            Dim cm As CurrencyManager = Nothing
            Try
                If TypeOf mDataSource Is BindingSource Then
                    cm = DirectCast(mDataSource, BindingSource).CurrencyManager
                ElseIf BindingContext IsNot Nothing AndAlso mDataSource IsNot Nothing Then
                    cm = TryCast(BindingContext(mDataSource, mDataMember), CurrencyManager)
                End If
                If cm IsNot Nothing AndAlso idx < cm.Count AndAlso cm.Position <> idx Then cm.Position = idx
            Catch ex As ArgumentException
                ' The data member names no list of the source: there is no position to follow.
            End Try
        End Sub

        Private Sub LoadDetail()
            If mRoot.ChildTables.Count = 0 Then Return
            Dim parent As GridEXRow = If(mCurrent IsNot Nothing AndAlso mCurrent.RowType = RowType.Record, mCurrent, Nothing)
            If parent Is mDetailParent AndAlso parent IsNot Nothing Then Return
            mDetailParent = parent
            mDetailRows = ChildRowsOf(parent)
            mDetailCurrent = If(mDetailRows.Count > 0, mDetailRows(0), Nothing)
            EnsureDetailPane()
        End Sub

        ''' <summary>Commits a record's pending edit: UpdatingRecord (may cancel), then the data item's EndEdit.</summary>
        Friend Function CommitRecord(row As GridEXRow) As Boolean
            If row Is Nothing OrElse Not row.InEdit Then Return True
            Dim ce As New CancelEventArgs()
            RaiseEvent UpdatingRecord(Me, ce)
            If ce.Cancel Then Return False
            Try
                row.AcceptChanges()
            Catch ex As Exception When TypeOf ex Is DataException OrElse TypeOf ex Is ArgumentException OrElse TypeOf ex Is InvalidOperationException
                MessageBox.Show(ex.Message, Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
            InvalidateRow(row)
            Return True
        End Function

        ''' <summary>Adds the new-record row's values as a record: AddingRecord (may cancel), the new data item, RecordAdded.</summary>
        Friend Function CommitNewRecord(row As GridEXRow) As Boolean
            If row Is Nothing OrElse Not row.IsDirty Then Return True
            Dim ce As New CancelEventArgs()
            mAdding = True
            Try
                RaiseEvent AddingRecord(Me, ce)
            Finally
                mAdding = False
            End Try
            If ce.Cancel Then Return False
            Dim src As IList = RecordSource()
            Dim added As GridEXRow
            If src Is mUnbound OrElse src Is Nothing Then
                Dim item As New UnboundRecord()
                mUnbound.Add(item)
                added = RowFor(mRoot, item, mCache, Nothing)
                For Each kv As KeyValuePair(Of GridEXColumn, Object) In row.Values
                    added.Values(kv.Key) = kv.Value
                Next
            Else
                Dim item As Object = Nothing
                Try
                    Dim bl As IBindingList = TryCast(src, IBindingList)
                    If bl IsNot Nothing AndAlso bl.AllowNew Then
                        item = bl.AddNew()
                    Else
                        item = Activator.CreateInstance(ListBindingHelper.GetListItemType(src))
                        src.Add(item)
                    End If
                    For Each kv As KeyValuePair(Of GridEXColumn, Object) In row.Values
                        If kv.Key.Descriptor IsNot Nothing AndAlso kv.Key.Table Is mRoot AndAlso Not kv.Key.Descriptor.IsReadOnly Then
                            kv.Key.Descriptor.SetValue(item, GridEXData.ConvertTo(kv.Value, kv.Key.Descriptor.PropertyType, TypeOf item Is DataRowView))
                        End If
                    Next
                    For Each c As GridEXColumn In mRoot.Columns
                        If c.Descriptor IsNot Nothing AndAlso c.DefaultValue IsNot Nothing AndAlso Not row.Values.ContainsKey(c) AndAlso Not c.Descriptor.IsReadOnly Then
                            c.Descriptor.SetValue(item, GridEXData.ConvertTo(c.DefaultValue, c.Descriptor.PropertyType, TypeOf item Is DataRowView))
                        End If
                    Next
                    Dim eo As IEditableObject = TryCast(item, IEditableObject)
                    If eo IsNot Nothing Then eo.EndEdit()
                    Dim bs As BindingSource = TryCast(mDataSource, BindingSource)
                    If bs IsNot Nothing Then bs.EndEdit()
                Catch ex As Exception When TypeOf ex Is DataException OrElse TypeOf ex Is ArgumentException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is FormatException OrElse TypeOf ex Is MissingMethodException OrElse TypeOf ex Is InvalidOperationException
                    Dim eo As IEditableObject = TryCast(item, IEditableObject)
                    If eo IsNot Nothing Then eo.CancelEdit() Else If item IsNot Nothing AndAlso src.Contains(item) Then src.Remove(item)
                    MessageBox.Show(ex.Message, Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End Try
                added = RowFor(mRoot, item, mCache, Nothing)
                For Each kv As KeyValuePair(Of GridEXColumn, Object) In row.Values
                    If kv.Key.Descriptor Is Nothing Then added.Values(kv.Key) = kv.Value
                Next
            End If
            row.Values.Clear()
            row.Texts.Clear()
            row.Changed.Clear()
            ' the new-record row left current is a fresh row now: a move to it tells of it (SelectionChanged)
            If row Is mCurrent Then mBound = row
            DataViewChanged()
            EnsureRows()
            RaiseEvent RecordAdded(Me, EventArgs.Empty)
            Return True
        End Function

        ''' <summary>Ends the edit of the current cell and commits the current row.</summary>
        Public Sub UpdateData()
            Dim p As GridPane = ActivePane()
            If p.IsCurrentCellInEditMode AndAlso Not p.Syncing Then p.EndEdit()
            Dim r As GridEXRow = GetRow()
            If r Is Nothing Then Return
            If r.RowType = RowType.NewRecord Then
                CommitNewRecord(r)
            ElseIf r.RowType = RowType.Record Then
                CommitRecord(r)
            End If
        End Sub

        ''' <summary>Drops the pending changes of the current row (and the edit of its current cell).</summary>
        Public Sub CancelCurrentEdit()
            Dim p As GridPane = ActivePane()
            If p.IsCurrentCellInEditMode AndAlso Not p.Syncing Then p.CancelEdit()
            Dim r As GridEXRow = GetRow()
            If r IsNot Nothing Then
                r.CancelChanges()
                InvalidateRow(r)
            End If
        End Sub

        Public Function GetValue(columnKey As String) As Object
            Dim r As GridEXRow = GetRow()
            If r Is Nothing Then Return Nothing
            Return r.GetCellValue(r.Table.Columns(columnKey))
        End Function

        Public Sub SetValue(columnKey As String, value As Object)
            Dim r As GridEXRow = GetRow()
            If r Is Nothing Then Return
            SetValue(r.Table.Columns(columnKey), value)
        End Sub

        Public Sub SetValue(column As GridEXColumn, value As Object)
            Dim r As GridEXRow = GetRow()
            If r Is Nothing Then Return
            r.SetCellValue(column, value, True)
            If r.RowType = RowType.NewRecord AndAlso UpdateMode = UpdateMode.CellUpdate AndAlso mUserEdits = 0 AndAlso Not mAdding Then PostNewRecord()
        End Sub

        Private mUserEdits As Integer
        Private mAdding As Boolean
        Private mNewRecordPosted As Boolean

        ''' <summary>With cell updates, the new-record row the code filled (outside the user's edits) is added once the
        ''' code yields to the message loop, and the grid stays on a fresh new-record row for the next line; not while
        ''' a modal window waits for the user (the code's next value posts it again).</summary>
        Private Sub PostNewRecord()
            If mNewRecordPosted OrElse Not IsHandleCreated OrElse IsDisposed Then Return
            mNewRecordPosted = True
            BeginInvoke(New MethodInvoker(Sub()
                                              mNewRecordPosted = False
                                              If Application.OpenForms.Cast(Of Form).Any(Function(f) f.Modal AndAlso f.Visible AndAlso f IsNot FindForm()) Then Return
                                              If mNewRow IsNot Nothing AndAlso GetRow() Is mNewRow Then CommitNewRecord(mNewRow)
                                          End Sub))
        End Sub

        ''' <summary>Deletes the selected rows (or the current one): DeletingRecords, DeletingRecord per row.</summary>
        Public Sub Delete()
            Dim rows As List(Of GridEXRow) = SelectedRowList()
            If rows.Count = 0 AndAlso GetRow() IsNot Nothing Then rows.Add(GetRow())
            DeleteRows(rows)
        End Sub

        Friend Sub DeleteRows(rows As List(Of GridEXRow))
            If rows.Count = 0 Then Return
            Dim ce As New CancelEventArgs()
            RaiseEvent DeletingRecords(Me, ce)
            If ce.Cancel Then Return
            For Each r As GridEXRow In rows
                If r.RowType = RowType.NewRecord Then
                    r.CancelChanges()
                    Continue For
                End If
                If r.RowType <> RowType.Record Then Continue For
                Dim e As New RowActionCancelEventArgs(r)
                RaiseEvent DeletingRecord(Me, e)
                If e.Cancel Then Continue For
                r.CancelChanges()
                Dim drv As DataRowView = TryCast(r.Item, DataRowView)
                If drv IsNot Nothing Then
                    drv.Delete()
                ElseIf TypeOf r.Item Is UnboundRecord Then
                    mUnbound.Remove(r.Item)
                Else
                    Dim owner As IList = If(r.Table Is mRoot, RecordSource(), GridEXData.ResolveList(r.Table.Relation.GetValue(r.ParentRow.DataRow), ""))
                    If owner IsNot Nothing AndAlso owner.Contains(r.Item) Then owner.Remove(r.Item)
                End If
                If r.Table IsNot mRoot Then mDetailParent = Nothing
            Next
            DataViewChanged()
            EnsureRows()
            LoadDetail()
        End Sub
#End Region

#Region "Selection and check column"
        Friend Function SelectedRowList() As List(Of GridEXRow)
            EnsureRows()
            Return New List(Of GridEXRow)(mSelected)
        End Function

        Friend Sub SelectRow(position As Integer, add As Boolean)
            EnsureRows()
            If position < 0 OrElse position >= mRows.Count Then Return
            If Not add Then mSelected.Clear()
            If Not mSelected.Contains(mRows(position)) Then mSelected.Add(mRows(position))
            RequestSync()
        End Sub

        Friend Sub ClearSelection()
            mSelected.Clear()
            RequestSync()
        End Sub

        ''' <summary>The row check column is shown once the code works with checked rows (the layout that would
        ''' say so is missing) or handles RowCheckStateChanged.</summary>
        Friend Sub UseCheckColumn()
            If mUseCheck Then Return
            mUseCheck = True
            StructureChanged()
        End Sub

        Friend Function ShowsCheckColumn() As Boolean
            Return mUseCheck OrElse RowCheckStateChangedEvent IsNot Nothing
        End Function
#End Region

#Region "Input from the panes"
        Friend Function BeforeUserMove(pane As GridPane, target As GridEXRow) As Boolean
            If target Is Nothing Then Return True
            If pane.IsDetail Then
                mDetailActive = True
                Return LeaveRow(mDetailCurrent, target)
            End If
            mDetailActive = False
            Return LeaveRow(mCurrent, target)
        End Function

        Friend Sub UserMovedTo(pane As GridPane, target As GridEXRow, column As GridEXColumn)
            If target Is Nothing Then Return
            Dim columnMoved As Boolean = column IsNot Nothing AndAlso column IsNot mCurrentColumn
            If column IsNot Nothing Then mCurrentColumn = column
            If pane.IsDetail Then
                mDetailActive = True
                If target IsNot mDetailCurrent Then
                    mDetailCurrent = target
                    RaiseMoveEvents()
                End If
            Else
                mDetailActive = False
                If target IsNot mCurrent Then
                    mCurrent = target
                    mBound = Nothing
                    ' a move without Ctrl or Shift selects the row alone (the inner grid changes its selection after it)
                    mSelected = If(pane.MultiSelect AndAlso ModifierKeys <> Keys.None, pane.SelectedShownRows(), New List(Of GridEXRow))
                    If Not mSelected.Contains(target) AndAlso target.RowType <> RowType.FilterRow Then mSelected.Add(target)
                    LoadDetail()
                    SyncBindingPosition()
                    If mDetail IsNot Nothing Then RequestSync()
                    RaiseMoveEvents()
                    Return
                End If
            End If
            If columnMoved Then RaiseEvent CurrentCellChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Selection made by the user with several rows allowed (single selection follows the current row).
        ''' The inner grid clears and sets its selection in steps: the final state is taken once they are done.</summary>
        Friend Sub UserSelectionChanged(pane As GridPane)
            If pane.IsDetail OrElse Not pane.MultiSelect OrElse mSelectionPosted OrElse Not IsHandleCreated OrElse IsDisposed Then Return
            mSelectionPosted = True
            BeginInvoke(New MethodInvoker(Sub()
                                              mSelectionPosted = False
                                              Dim sel As List(Of GridEXRow) = pane.SelectedShownRows()
                                              sel.Remove(mFilterRow)
                                              If sel.Count = 0 AndAlso mCurrent IsNot Nothing AndAlso mCurrent IsNot mFilterRow Then sel.Add(mCurrent)
                                              mSelected = sel
                                              RaiseMoveEvents()
                                          End Sub))
        End Sub

        Friend Sub PaneActivated(pane As GridPane)
            If mDetailActive = pane.IsDetail Then Return
            mDetailActive = pane.IsDetail
            RaiseMoveEvents()
        End Sub

        Friend Sub UserCheckRow(row As GridEXRow, value As Boolean)
            If row.RowType <> RowType.Record Then Return
            row.SetCheckedSilently(value)
            RaiseEvent RowCheckStateChanged(Me, New RowCheckStateChangeEventArgs(row, row.CheckState))
            InvalidateGrid()
        End Sub

        Friend Function CanEdit(row As GridEXRow, col As GridEXColumn) As Boolean
            If row Is Nothing Then Return False
            If col Is Nothing Then Return row.RowType = RowType.Record
            Select Case row.RowType
                Case RowType.FilterRow : Return True
                Case RowType.GroupHeader, RowType.TotalRow : Return False
            End Select
            If col.IsReadOnly OrElse Not col.Selectable Then Return False
            If row.RowType = RowType.NewRecord Then Return mAllowAddNew = InheritableBoolean.True
            Return mAllowEdit <> InheritableBoolean.False
        End Function

        ''' <summary>A value the user entered: set, CellValueChanged, UpdatingCell (may cancel or change it), then
        ''' CellUpdated and CellEdited. During UpdatingCell GetValue already returns the new value.</summary>
        Friend Sub UserSetCell(row As GridEXRow, col As GridEXColumn, value As Object)
            mUserEdits += 1
            Try
                UserSetCellCore(row, col, value)
            Finally
                mUserEdits -= 1
            End Try
        End Sub

        Private Sub UserSetCellCore(row As GridEXRow, col As GridEXColumn, value As Object)
            If row.RowType = RowType.FilterRow Then
                row.SetCellValue(col, value)
                Return
            End If
            Dim hadValue As Boolean = row.Values.ContainsKey(col)
            Dim old As Object = row.GetCellValue(col)
            If Equals(old, value) OrElse (GridEXData.IsEmpty(old) AndAlso GridEXData.IsEmpty(value)) Then Return
            Try
                row.SetCellValue(col, value, True)
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is ArgumentException OrElse TypeOf ex Is OverflowException OrElse TypeOf ex Is DataException
                MessageBox.Show(ex.Message, Name, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End Try
            RaiseEvent CellValueChanged(Me, New ColumnActionEventArgs(col))
            Dim e As New UpdatingCellEventArgs(col, old, value)
            RaiseEvent UpdatingCell(Me, e)
            If e.Cancel OrElse (e.Value IsNot value AndAlso Equals(e.Value, old)) Then
                row.ResetCellValue(col, hadValue, old)
                Return
            End If
            If e.Value IsNot value Then row.SetCellValue(col, e.Value, True)
            RaiseEvent CellUpdated(Me, New ColumnActionEventArgs(col))
            RaiseEvent CellEdited(Me, New ColumnActionEventArgs(col))
            If UpdateMode = UpdateMode.CellUpdate AndAlso row.RowType = RowType.Record Then CommitRecord(row)
        End Sub

        Friend Sub RaiseRowDoubleClick(row As GridEXRow)
            If row.RowType = RowType.FilterRow Then Return
            RaiseEvent RowDoubleClick(Me, New RowActionEventArgs(row))
            OnDoubleClick(EventArgs.Empty)
        End Sub

        Friend Sub SortByUser(table As GridEXTable, col As GridEXColumn)
            If Not AutomaticSort Then Return
            Dim order As SortOrder = SortOrder.Ascending
            For Each k As GridEXSortKey In table.SortKeys
                If k.Column Is col AndAlso k.Order = SortOrder.Ascending Then order = SortOrder.Descending
            Next
            table.SortKeys.Clear()
            table.SortKeys.Add(New GridEXSortKey(col, order))
            If table Is mRoot Then
                EnsureRows()
            Else
                mDetailParent = Nothing
                LoadDetail()
                RequestSync()
            End If
        End Sub

        ''' <summary>Enter on the new-record row adds the record and stays on a fresh new row.</summary>
        Friend Function OnPaneEnter(pane As GridPane) As Boolean
            Dim r As GridEXRow = pane.RowAt(pane.CurrentCellAddress.Y)
            If r Is Nothing Then Return False
            If r.RowType = RowType.GroupHeader Then
                r.Expanded = Not r.Expanded
                Return True
            End If
            If r.RowType = RowType.FilterRow Then
                ' Enter in the filter row applies the typed value and stays there.
                If pane.IsCurrentCellInEditMode Then pane.EndEdit()
                Return True
            End If
            If r.RowType <> RowType.NewRecord Then Return False
            If pane.IsCurrentCellInEditMode AndAlso Not pane.EndEdit() Then Return True
            ' a row the code refuses stays as the user typed it, not selected again
            If r.IsDirty AndAlso Not CommitNewRecord(r) Then Return True
            MoveToRow(mNewRow)
            Return True
        End Function

        Friend Sub PaneKeyDown(pane As GridPane, e As KeyEventArgs)
            OnKeyDown(e)
            If e.Handled Then Return
            Dim r As GridEXRow = pane.RowAt(pane.CurrentCellAddress.Y)
            Select Case e.KeyCode
                Case Keys.Delete
                    If mAllowDelete = InheritableBoolean.True AndAlso Not pane.IsCurrentCellInEditMode AndAlso r IsNot Nothing Then
                        Delete()
                        e.Handled = True
                    End If
                Case Keys.F4
                    Dim c As GridEXColumn = pane.ColumnAt(pane.CurrentCellAddress.X)
                    If c IsNot Nothing Then
                        RaiseEvent ColumnButtonClick(Me, New ColumnActionEventArgs(c))
                        e.Handled = True
                    End If
                Case Keys.Left, Keys.Right
                    If r IsNot Nothing AndAlso r.RowType = RowType.GroupHeader Then
                        r.Expanded = (e.KeyCode = Keys.Right)
                        e.Handled = True
                    End If
                Case Keys.Escape
                    If r IsNot Nothing AndAlso (r.InEdit OrElse r.RowType = RowType.NewRecord) Then
                        CancelCurrentEdit()
                        e.Handled = True
                    End If
            End Select
        End Sub

        Friend Sub RaisePaneKey(e As KeyEventArgs)
            OnKeyDown(e)
        End Sub

        ''' <summary>A key of the pane's cell editor, to the grid's parents and the form's KeyPreview.</summary>
        Friend Function PaneKeyPreview(ByRef m As Message) As Boolean
            Return ProcessKeyPreview(m)
        End Function

        Friend Sub RaisePaneKeyPress(e As KeyPressEventArgs)
            OnKeyPress(e)
        End Sub

        Friend Sub RaisePaneKeyUp(e As KeyEventArgs)
            OnKeyUp(e)
        End Sub

        Friend Sub RaisePaneClick(e As EventArgs)
            OnClick(e)
        End Sub

        Friend Sub RaisePaneMouseDown(pane As GridPane, e As MouseEventArgs)
            Dim p As Point = PointToClient(pane.PointToScreen(e.Location))
            OnMouseDown(New MouseEventArgs(e.Button, e.Clicks, p.X, p.Y, e.Delta))
        End Sub
#End Region

#Region "Display"
        Private Function PaneOffset() As Integer
            Return If(mFilterMode = FilterMode.Automatic, 1, 0)
        End Function

        Private Function ActivePane() As GridPane
            Return If(mDetailActive AndAlso mDetail IsNot Nothing, mDetail, mMain)
        End Function

        Friend Sub RequestSync()
            If mSyncPosted OrElse Not IsHandleCreated OrElse IsDisposed Then Return
            mSyncPosted = True
            BeginInvoke(New MethodInvoker(AddressOf DoSync))
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            mSyncPosted = False
            mColumnsDirty = True
            DoSync()
        End Sub

        ''' <summary>Brings the inner grids in line with the grid's rows, columns, current row and selection.</summary>
        Private Sub DoSync()
            mSyncPosted = False
            If IsDisposed Then Return
            EnsureRows()
            If mColumnsDirty Then
                mColumnsDirty = False
                mMain.Table = mRoot
                mMain.RowHeadersVisible = (mRowHeaders <> InheritableBoolean.False AndAlso mRoot.RowHeaders <> InheritableBoolean.False)
                mMain.BuildColumns(ShowsCheckColumn())
                mMain.AutoSizeColumnsMode = If(mColumnAutoResize, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
                If mDetail IsNot Nothing AndAlso mRoot.ChildTables.Count > 0 Then
                    mDetail.Table = mRoot.ChildTables(0)
                    mDetail.BuildColumns(False)
                    mDetail.AutoSizeColumnsMode = mMain.AutoSizeColumnsMode
                End If
            End If
            Dim size As Single = If(mRoot.RowFormatStyle.FontSize > 0, mRoot.RowFormatStyle.FontSize, RowFormatStyle.FontSize)
            ' a row is as high as the largest font of its cells (a column's own larger font would not be drawn)
            If size > 0 Then size = Math.Max(size, mRoot.Columns.Shown().Select(Function(c) c.CellStyle.FontSize).DefaultIfEmpty(0).Max())
            If mRoot.RowHeaderWidth > 0 Then mMain.RowHeadersWidth = mRoot.RowHeaderWidth
            Dim shown As New List(Of GridEXRow)
            If mFilterMode = FilterMode.Automatic Then shown.Add(FilterRow)
            shown.AddRange(mRows)
            If mTotalRowShown = InheritableBoolean.True Then shown.Add(GetTotalRow())
            ValidateCurrent()
            mMain.SyncRows(shown, mCurrent, If(mDetailActive, Nothing, mCurrentColumn), mSelected, If(size > 0, CInt(size * 2.2F), 0))
            If mFirstRow >= 0 AndAlso mFirstRow + PaneOffset() < mMain.RowCount Then
                mMain.FirstDisplayedScrollingRowIndex = mFirstRow + PaneOffset()
                mFirstRow = -1
            End If
            If mDetail IsNot Nothing Then
                Dim childSize As Single = If(mDetail.Table Is Nothing, 0, mDetail.Table.RowFormatStyle.FontSize)
                mDetail.SyncRows(mDetailRows, mDetailCurrent, If(mDetailActive, mCurrentColumn, Nothing), Nothing, If(childSize > 0, CInt(childSize * 2.2F), 0))
            End If
            Dim p As GridPane = ActivePane()
            If mEditMode = EditMode.On AndAlso Not p.IsCurrentCellInEditMode AndAlso p.CurrentCell IsNot Nothing AndAlso p.ContainsFocus Then p.BeginEdit(False)
        End Sub

        Private Sub EnsureDetailPane()
            If mDetail IsNot Nothing OrElse mRoot.ChildTables.Count = 0 Then Return
            mDetail = New GridPane(Me, True)
            mDetail.MultiSelect = False
            mDetail.Table = mRoot.ChildTables(0)
            mSplit = New SplitContainer()
            mSplit.Dock = DockStyle.Fill
            mSplit.Orientation = Orientation.Horizontal
            Controls.Remove(mMain)
            mSplit.Panel1.Controls.Add(mMain)
            mSplit.Panel2.Controls.Add(mDetail)
            Controls.Add(mSplit)
            If Height > 100 Then mSplit.SplitterDistance = Height * 3 \ 5
            mColumnsDirty = True
        End Sub

        Public Overrides Sub Refresh()
            If Not mMain.Syncing Then
                EnsureRows()
                If IsHandleCreated Then DoSync()
            End If
            MyBase.Refresh()
        End Sub

        Friend Sub InvalidateGrid()
            If mFormatting Then Return
            mMain.Invalidate()
            If mDetail IsNot Nothing Then mDetail.Invalidate()
        End Sub

        Friend Sub InvalidateRow(row As GridEXRow)
            If mFormatting OrElse row Is Nothing Then Return
            Dim p As GridPane = If(row.Table Is mRoot, mMain, mDetail)
            If p Is Nothing Then Return
            Dim i As Integer = p.Shown.IndexOf(row)
            If i >= 0 AndAlso i < p.RowCount Then p.InvalidateRow(i)
        End Sub

        Friend Sub EnsureLoaded(row As GridEXRow)
            If row.Loaded Then Return
            row.Loaded = True
            If row.RowType = RowType.Record OrElse row.RowType = RowType.GroupHeader Then
                mFormatting = True
                Try
                    RaiseEvent LoadingRow(Me, New RowLoadEventArgs(row))
                Finally
                    mFormatting = False
                End Try
            End If
        End Sub

        Friend Sub RaiseFormattingRow(row As GridEXRow)
            EnsureLoaded(row)
            If row.RowType = RowType.FilterRow Then Return
            mFormatting = True
            Try
                RaiseEvent FormattingRow(Me, New RowLoadEventArgs(row))
            Finally
                mFormatting = False
            End Try
        End Sub

        ''' <summary>The text a cell shows (group caption in the first column of a group header).</summary>
        Friend Function DisplayText(row As GridEXRow, col As GridEXColumn, firstColumn As Boolean) As String
            Dim t As String = Nothing
            ' a column with a total shows it, over any text the code left in the total row
            If row.RowType = RowType.TotalRow AndAlso col.Aggregate <> 0 Then
                Dim total As Object = GetTotal(col, col.Aggregate)
                Return If(String.IsNullOrEmpty(col.TotalFormatString), total.ToString(), CDec(total).ToString(col.TotalFormatString))
            End If
            If row.Texts.TryGetValue(col, t) Then Return t
            Select Case row.RowType
                Case RowType.GroupHeader
                    If Not firstColumn OrElse row.GroupObject Is Nothing Then Return ""
                    Dim g As GridEXColumn = row.GroupObject.Column
                    Return If(g.Caption, g.Key) & ": " & g.FormatValue(row.GroupValue) & " (" & row.GroupCount.ToString() & ")"
                Case RowType.TotalRow
                    Return ""
            End Select
            Return col.FormatValue(row.GetCellValue(col))
        End Function

        ''' <summary>The row's style: grid and table row styles, alternating colour and the format conditions for the row.</summary>
        Public Function GetRowFormatStyle(row As GridEXRow) As GridEXFormatStyle
            Dim s As New GridEXFormatStyle()
            Dim layers As New List(Of GridEXFormatStyle) From {RowFormatStyle, row.Table.RowFormatStyle}
            If mAlternatingColors AndAlso row.DisplayIndex Mod 2 = 1 Then layers.Add(AlternatingRowFormatStyle)
            For Each fc As GridEXFormatCondition In row.Table.FormatConditions
                If fc.TargetColumn Is Nothing AndAlso fc.Applies(row) Then layers.Add(fc.FormatStyle)
            Next
            For Each l As GridEXFormatStyle In layers
                If Not l.BackColor.IsEmpty Then s.BackColor = l.BackColor
                If Not l.ForeColor.IsEmpty Then s.ForeColor = l.ForeColor
                If l.Font IsNot Nothing Then s.Font = l.Font
                If l.FontBold <> 0 Then s.FontBold = l.FontBold
                If l.FontSize > 0 Then s.FontSize = l.FontSize
                If l.TextAlignment <> 0 Then s.TextAlignment = l.TextAlignment
                If l.BackColorAlphaMode <> 0 Then s.BackColorAlphaMode = l.BackColorAlphaMode : s.Alpha = l.Alpha
            Next
            Return s
        End Function

        ''' <summary>Lays the row's and cell's styles over a cell style; a printout takes no selection style.</summary>
        Friend Sub ApplyStyles(row As GridEXRow, col As GridEXColumn, style As DataGridViewCellStyle, Optional printing As Boolean = False)
            Select Case row.RowType
                Case RowType.FilterRow
                    style.BackColor = Color.LightYellow
                    Return
                Case RowType.GroupHeader
                    style.BackColor = Color.Gainsboro
                    style.Font = GridEXFormatStyle.CachedFont(If(style.Font, Font).FontFamily, If(style.Font, Font).Size, FontStyle.Bold)
                    GroupRowFormatStyle.ApplyTo(style)
                    Return
                Case RowType.TotalRow
                    style.BackColor = Color.WhiteSmoke
                    TotalRowFormatStyle.ApplyTo(style)
                    Return
            End Select
            GetRowFormatStyle(row).ApplyTo(style)
            If col Is Nothing Then Return
            col.CellStyle.ApplyTo(style)
            For Each fc As GridEXFormatCondition In row.Table.FormatConditions
                If fc.TargetColumn Is col AndAlso fc.Applies(row) Then fc.FormatStyle.ApplyTo(style)
            Next
            Dim cs As GridEXFormatStyle = Nothing
            If row.Styles.TryGetValue(col, cs) AndAlso cs IsNot Nothing Then cs.ApplyTo(style)
            If mSelected.Contains(row) AndAlso Not printing Then SelectedFormatStyle.ApplyTo(style)
        End Sub

        ''' <summary>Items of a combo column: the column's value list, or its drop-down's ValueMember/DisplayMember.</summary>
        Friend Function ComboItemsFor(col As GridEXColumn) As List(Of KeyValuePair(Of Object, String))
            If col.ListValues IsNot Nothing AndAlso col.ListValues.Count > 0 Then
                Return col.ListValues.Select(Function(kv) New KeyValuePair(Of Object, String)(kv.Key, If(kv.Value Is Nothing, "", kv.Value.ToString()))).ToList()
            End If
            Dim dd As GridEXDropDown = col.EffectiveDropDown()
            If dd Is Nothing Then Return Nothing
            Return dd.Items()
        End Function

        Friend ReadOnly Property HasNoDropDowns As Boolean
            Get
                Return DropDowns.Count = 0
            End Get
        End Property

        Private Sub InvalidateDropDownCaches()
            If HasNoDropDowns Then Return
            For Each c As GridEXColumn In mRoot.Columns
                Dim dd As GridEXDropDown = c.EffectiveDropDown()
                If dd IsNot Nothing Then dd.ClearCache()
            Next
        End Sub

        Friend Sub PaintWatermark(g As Graphics, bounds As Rectangle)
            Dim img As Image = WatermarkImage.Image
            If img Is Nothing Then Return
            Dim sz As Size = If(WatermarkImage.Size.IsEmpty, img.Size, WatermarkImage.Size)
            Dim x As Integer = bounds.Left + (bounds.Width - sz.Width) \ 2
            Dim y As Integer = bounds.Top + (bounds.Height - sz.Height) \ 2
            Select Case WatermarkImage.ImageAlign
                Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft : x = bounds.Left
                Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight : x = bounds.Right - sz.Width
            End Select
            Select Case WatermarkImage.ImageAlign
                Case ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight : y = bounds.Top
                Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight : y = bounds.Bottom - sz.Height
            End Select
            Using ia As New Drawing.Imaging.ImageAttributes()
                Dim cm As New Drawing.Imaging.ColorMatrix()
                cm.Matrix33 = Math.Max(0, Math.Min(255, WatermarkImage.Alpha)) / 255.0F
                ia.SetColorMatrix(cm)
                g.DrawImage(img, New Rectangle(x, y, sz.Width, sz.Height), 0, 0, img.Width, img.Height, GraphicsUnit.Pixel, ia)
            End Using
        End Sub

        ''' <summary>Rows to print or export, in display order: group headers and records (also those of closed
        ''' groups when asked), each record followed by its child records when asked. Rows are loaded first.</summary>
        Friend Function PrintableRows(includeCollapsed As Boolean, includeChildren As Boolean) As List(Of GridEXRow)
            EnsureRows()
            Dim source As New List(Of GridEXRow)
            If includeCollapsed AndAlso mGroupMembers.Count > 0 Then
                For Each h As GridEXRow In GetRows()
                    AddGroupTree(source, h)
                Next
            Else
                source.AddRange(mRows.Where(Function(r) r.RowType = RowType.Record OrElse r.RowType = RowType.GroupHeader))
            End If
            Dim result As New List(Of GridEXRow)
            For Each r As GridEXRow In source
                EnsureLoaded(r)
                result.Add(r)
                If includeChildren AndAlso r.RowType = RowType.Record Then
                    For Each c As GridEXRow In ChildRowsOf(r)
                        EnsureLoaded(c)
                        result.Add(c)
                    Next
                End If
            Next
            Return result
        End Function

        Private Sub AddGroupTree(result As List(Of GridEXRow), header As GridEXRow)
            result.Add(header)
            For Each m As GridEXRow In GroupMembers(header)
                If m.RowType = RowType.GroupHeader Then AddGroupTree(result, m) Else result.Add(m)
            Next
        End Sub

        ''' <summary>The width a column has on screen (0 when it is not shown yet).</summary>
        Friend Function ShownWidth(col As GridEXColumn) As Single
            Dim p As GridPane = If(col.Table Is mRoot, mMain, mDetail)
            If p IsNot Nothing Then
                Dim i As Integer = p.DisplayIndexOf(col)
                If i >= 0 Then Return p.Columns(i).Width
            End If
            Return col.Width
        End Function

        Public Sub AutoSizeColumns()
            If Not mMain.Syncing Then
                If IsHandleCreated Then DoSync()
                mMain.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
            End If
        End Sub

        Public Sub SelectCurrentCellText()
            Dim p As GridPane = ActivePane()
            If p.Syncing OrElse p.CurrentCell Is Nothing Then Return
            If Not p.IsCurrentCellInEditMode Then p.BeginEdit(True)
            Dim tb As TextBox = TryCast(p.EditingControl, TextBox)
            If tb IsNot Nothing Then tb.SelectAll()
        End Sub

        Public Shadows ReadOnly Property Focused As Boolean
            Get
                Return ContainsFocus
            End Get
        End Property

        Protected Overrides Sub OnBackColorChanged(e As EventArgs)
            MyBase.OnBackColorChanged(e)
            mMain.BackgroundColor = BackColor
            If mDetail IsNot Nothing Then mDetail.BackgroundColor = BackColor
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            ActivePane().Focus()
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            MyBase.OnLeave(e)
            If UpdateOnLeave AndAlso Not mMain.Syncing Then UpdateData()
        End Sub
#End Region

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInitializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mInitializing = False
            If mDataSource IsNot Nothing Then Bind(False)
        End Sub

    End Class

End Namespace
