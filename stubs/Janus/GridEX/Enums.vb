' Stand-in for the Janus GridEX grid (not to be had here), built on WinForms: the enumerations the program uses.
' Values left at 0 (unnamed) mean "not set" where a setting may be inherited.

Namespace Janus.Windows.GridEX

    Public Enum AggregateFunction
        Count = 1
        Sum = 2
        Max = 3
    End Enum

    Public Enum AlphaMode
        Dotted = 1
        Enable = 2
        UseAlpha = 3
    End Enum

    Public Enum BackgroundImageDrawMode
        Stretch = 1
        UpperLeft = 2
    End Enum

    Public Enum BorderStyle
        Flat = 1
        None = 2
        Sunken = 3
    End Enum

    Public Enum BoundMode
        Bound = 0
        Unbound = 1
    End Enum

    Public Enum CellSelectionMode
        SingleCell = 1
    End Enum

    Public Enum CellToolTip
        None = 0
        Cell = 1
        Control = 2
        CurrentCell = 3
        DisplayWhenCellValueTruncated = 4
        Enabled = 5
        MultipleLines = 6
        ShowAlways = 7
    End Enum

    Public Enum ColumnAutoSizeMode
        None = 0
        AllCellsBased = 1
        DataAndHeader = 2
        DataAndHeaders = 3
        DisplayedCellsAndHeader = 4
    End Enum

    Public Enum ColumnCompareTarget
        Text = 1
        ShownComboValue = 2
    End Enum

    Public Enum ColumnType
        Text = 1
    End Enum

    Public Enum ComboStyle
        DropDown = 0
        DropDownList = 1
        SuggestAppend = 2
    End Enum

    ''' <summary>Comparison of a filter or format condition. 10 (BeginsWith) is also reached as CType(10, ...)
    ''' by the log grids, which keep rows whose logger name begins with the process id.</summary>
    Public Enum ConditionOperator
        Equal = 1
        NotEqual = 2
        GreaterThan = 3
        LessThan = 5
        LessThanOrEqualTo = 6
        Contains = 7
        Between = 9
        BeginsWith = 10
        StartsWith = 10
        IsNull = 11
        NotIsNull = 12
    End Enum

    Public Enum EditMode
        EditOff = 0
        EditOn = 1
        No = 0
        Yes = 1
        Off = 0
        [On] = 1
        OnTextBoxClick = 2
    End Enum

    Public Enum EditType
        TextBox = 0
        NoEdit = 1
        Combo = 2
        DropDownList = 3
    End Enum

    Public Enum EnterKeyBehavior
        None = 0
        NextCell = 1
        MoveToNextCell = 1
        MoveToNextColumn = 1
        ImatedTab = 1
        ControlEnter = 2
    End Enum

    Public Enum ExportMode
        AllRows = 1
    End Enum

    Public Enum FilterConditionOperator
        Contains = 7
    End Enum

    Public Enum FilterEditType
        Combo = 1
        DropDownList = 2
        NoEdit = 3
        None = 4
    End Enum

    Public Enum FilterMode
        None = 0
        Automatic = 1
        Manual = 2
    End Enum

    Public Enum FilterRowButtonStyle
        ConditionOperatorDropDown = 1
        ConditionalOperator = 2
        EqualOperator = 3
    End Enum

    Public Enum FilterRowUpdateMode
        OnExit = 0
        WhenValueChanges = 1
    End Enum

    Public Enum FitColumnsMode
        SizingColumns = 0
        FitPageWidth = 1
        FitWidth = 1
    End Enum

    Public Enum FormatMode
        Custom = 1
    End Enum

    Public Enum GridLineStyle
        Solid = 0
        NoBorders = 1
    End Enum

    Public Enum GridLines
        None = 1
    End Enum

    Public Enum GroupMode
        Collapsed = 1
    End Enum

    Public Enum GroupTotals
        ExpandedGroup = 1
    End Enum

    Public Enum HideSelection
        Highlight = 0
        HighlightActive = 1
        HighlightInactive = 2
        HighlightUnfocused = 3
        WhenSelectionLostFocus = 4
        WithoutInactiveMarker = 5
    End Enum

    Public Enum IncrementalSearchMode
        StartsWith = 1
    End Enum

    ''' <summary>Same values as Janus.Windows.UI.InheritableBoolean: the code assigns one to the other.</summary>
    Public Enum InheritableBoolean
        [Default] = 0
        [False] = 1
        [True] = 2
    End Enum

    Public Enum NewRowEnterKeyBehavior
        AddRow = 1
        DuplicateValueFromCellAbove = 2
    End Enum

    Public Enum NewRowPosition
        BottomRow = 1
    End Enum

    Public Enum NumericEditFormatMask
        [Integer] = 0
        Numeric = 1
        RealNumeric = 2
        Currency = 3
    End Enum

    Public Enum NumericEditMode
        Value = 0
        IsRealNumber = 1
        Currency = 2
        Textbox = 3
    End Enum

    Public Enum NumericEditNullBehavior
        Zero = 0
        SetToValue = 1
    End Enum

    Public Enum NumericEditValueType
        [Decimal] = 0
        [Byte] = 1
        UnsignedTinyInt = 1
        Int16 = 2
        Int = 3
        Int32 = 3
        Int64 = 4
        UInt16 = 5
        UInt32 = 6
        [UInteger] = 6
        UnsignedInteger = 6
        UInt64 = 7
        Percent = 8
    End Enum

    Public Enum RowCheckState
        Unchecked = 0
        Checked = 1
    End Enum

    Public Enum RowHeaderContent
        RowIndex = 1
        SequenceNumber = 2
    End Enum

    ''' <summary>Kind of a grid row; FilterRow and TotalRow are the grid's own filter and totals rows.</summary>
    Public Enum RowType
        Record = 0
        NewRecord = 1
        GroupHeader = 2
        FilterRow = 3
        TotalRow = 4
    End Enum

    Public Enum ScrollBars
        Vertical = 2
    End Enum

    Public Enum SelectableCells
        CurrentRow = 1
    End Enum

    Public Enum SelectionMode
        SingleSelection = 0
        MultipleSelection = 1
        MultipleSelectionSameTable = 2
        SingleCellSelection = 3
    End Enum

    Public Enum SortOrder
        Ascending = 0
        Descending = 1
    End Enum

    Public Enum TabKeyBehavior
        ColumnNavigation = 0
        ColumnWise = 0
        NextCell = 0
        NextCellNextControl = 1
        ControlNavigation = 2
        NextControl = 2
    End Enum

    Public Enum TextAlignment
        Near = 1
        Center = 2
        Far = 3
    End Enum

    Public Enum TotalRowPosition
        BottomFixed = 0
        TopFixed = 1
    End Enum

    Public Enum TriState
        [False] = 1
        [True] = 2
    End Enum

    Public Enum UpdateMode
        CellUpdate = 1
        CellChanged = 1
        Immediate = 1
        LostFocus = 2
        Manual = 3
        NoCells = 3
    End Enum

    Public Enum VisualStyle
        Office2003 = 0
        Office2007 = 1
        Office2010 = 2
        OfficeXP = 3
        VS2005 = 4
    End Enum

End Namespace

Namespace Janus.Windows.GridEX.EditControls

    Public Enum EditButtonStyle
        Image = 1
    End Enum

End Namespace
