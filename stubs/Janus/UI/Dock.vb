' Stand-in for the Janus Windows Forms controls (Janus.Windows.UI.Dock), built on WinForms controls:
' panels are docked controls with a caption; panel groups show their panels as tabs (a ToolStrip header)
' or side by side; the panel manager docks the top-level panels from the designer's panel info.
' Panels do not float, drag or auto-hide here.
Imports System.ComponentModel
Imports System.Linq
Imports Janus.Windows.Common

Namespace Janus.Windows.UI.Dock

    ''' <summary>
    ''' The designer's panel info sets only docking, sizes and tile shares here: the visible,
    ''' autoHide and groupStyle arguments and a child's parentId are ignored, so whether a panel is
    ''' open and which group holds it come only from Closed and the Panels collections. The library
    ''' restores panel visibility and nesting from that same info.
    ''' </summary>
    Public Enum PanelDockStyle
        Left = 0
        Right = 1
        Top = 2
        Bottom = 3
        Fill = 5
    End Enum

    ''' <summary>HorizontalTiles stacks the panels top to bottom, VerticalTiles and Standard put them side by side; the rest are tabs.</summary>
    Public Enum PanelGroupStyle
        HorizontalTiles = 0
        VerticalTiles = 1
        Tab = 2
        TabHeader = 3
        OutlookNavigator = 4
        DocumentWorkspace = 5
        Standard = 6
    End Enum

    Public Enum PanelVisualStyle
        Standard = 0
        Office2003 = 1
        Office2007 = 2
        Office2010 = 5
        OutlookPanelsDark = 6
    End Enum

    Public Enum ActiveCaptionMode
        [Default] = 0
        ActiveDocument = 1
        ActiveIfDockIsActive = 2
        ActiveRow = 4
        Always = 5
        ApplicationDefined = 6
        CaptionActive = 7
        DocumentTabSelected = 8
        HighlightIcon = 9
        Never = 10
        None = 11
        Selected = 12
        Selection = 13
        TabCaption = 14
        Thumbnail = 15
        WhenDocked = 16
        WhenVisible = 17
        WholeCaption = 18
    End Enum

    Public Enum CaptionDoubleClickAction
        [Default] = 0
        AutoHide = 2
        Close = 3
        Disabled = 4
        Dock = 5
        DockHide = 6
        DockOrCloseViaWindowStateChange = 7
        Float = 8
        FloatingAndAutoHide = 9
        HidePanel = 10
        Maximize = 11
        MaximizePanelGroup = 12
        MinimizeRestore = 13
        None = 14
        RestoreLayout = 15
        SlidingDock = 16
        TogglePanelState = 17
    End Enum

    Public Enum PanelCaptionStyle
        [Default] = 0
        Caption = 3
        Collapsed = 4
        Custom = 5
        Dark = 6
        Dialog = 7
        Dotted = 8
        Flat = 9
        Gradient = 10
        Light = 11
        NativeCaptions = 12
        Nonstandard = 13
        Normal = 14
        Office11 = 15
        Standard = 16
        Systemized = 17
        UseAreaStyle = 18
        VS2005 = 19
        VS2005ToolWindow = 20
        VisualStudio = 21
        VisualStudio2005 = 22
        VisualStudio2005ToolWindows = 23
        VisualStudio2008 = 24
        formCaption = 25
    End Enum

    Public Enum PanelInnerAreaStyle
        [Default] = 0
        ApplicationInBackColor = 3
        Border = 4
        ButtonPanel = 5
        ClientArea = 6
        Container = 7
        ContainerPanel = 8
        Control = 9
        ControlContainer = 10
        Document = 11
        Dotted = 12
        Flat = 13
        FlatBorderless = 14
        Frame = 15
        Gradient = 16
        GradientBackground = 17
        GradientGlass = 18
        IndependentGroupStyle = 19
        NoBorderNoBackground = 20
        Office11 = 21
        Office2003 = 22
        Office2003Border = 23
        Panel = 24
        RoundCorner = 25
        Standard = 26
        ThreeDBorder = 27
        Transparent = 28
        TransparentColor = 29
        UseCustomInnerAreaStyle = 30
        UseFormContainerLook = 31
        UseFormContainerStyle = 32
        UseFormDisplayLayout = 33
        UseFormStyle = 34
        UseFormStyles = 35
        UseFormatStyle = 36
        UseFormatting = 37
        UseFormattingStyle = 38
        UseHeaderFormatStyles = 39
        UseInnerAreaPadding = 40
        UseInnerContainer = 41
        UseInvokeStyle = 42
        UseLayoutStyle = 43
        UseObjectStyle = 44
        UseTabPageBackColor = 45
        UseTabPageBackgroundColor = 46
        UseTabPageCaptionStyle = 47
        UseTabPageColor = 48
        UseTabPageColors = 49
        UseTabStyle = 50
        UseUICommandsLayout = 51
        VS2003 = 52
        VS2005 = 53
        VisualStudio2008 = 54
        Window = 55
        Window3D = 56
        WithoutBorders = 57
        layout = 58
    End Enum

    Public Enum ScrollMode
        None = 0
        Both = 1
        Vertical = 2
    End Enum

    Public Enum TabAlignment
        Top = 0
        Bottom = 1
    End Enum

    Public Enum TabDisplayMode
        [Default] = 0
        ImageAndText = 1
    End Enum

    Public Class PanelActionEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>What panels take when they leave a setting at Default.</summary>
    Public Class PanelSettings
        Public Property CaptionVisible As Boolean = True
        Public Property CloseButtonVisible As Boolean = True
        Public Property AutoHideButtonVisible As Boolean = True
        Public Property ActiveCaptionMode As ActiveCaptionMode
        Public Property BorderCaption As Boolean
        Public Property BorderPanel As Boolean
        Public Property CaptionDoubleClickAction As CaptionDoubleClickAction
        Public Property CaptionStyle As PanelCaptionStyle
        Public Property ImageSize As Size
        Public Property InnerAreaStyle As PanelInnerAreaStyle
        Public Property MinimumSize As Size
        Public Property TabAlignment As TabAlignment
        Public ReadOnly Property TabStateStyles As New UIStateStyles
    End Class

    Public Class TabbedMdiSettings
        Public Property ShowCloseButton As Boolean
    End Class

    Public Class UIPanelCollection
        Inherits JanusCollection(Of UIPanelBase)
    End Class

    ''' <summary>A panel or panel group: a caption on top (Text, close button) over its content.</summary>
    Public Class UIPanelBase
        Inherits Control
        Implements ISupportInitialize

        Private mClosed As Boolean
        Private mCaptionVisible As InheritableBoolean
        Private mCloseButtonVisible As InheritableBoolean
        Private mManager As UIPanelManager
        Friend Group As UIPanelGroup
        Friend TileSize As Integer = -1
        Friend CaptionHeightValue As Integer
        Protected Initializing As Boolean

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        Public Property Id As Guid
        Public Property AllowPanelDrop As InheritableBoolean
        Public Property AllowResize As InheritableBoolean
        Public Property CaptionDoubleClickAction As CaptionDoubleClickAction
        Public Property CaptionStyle As PanelCaptionStyle
        Public ReadOnly Property TabStateStyles As New UIStateStyles

        Friend Property Manager As UIPanelManager
            Get
                Return If(mManager, If(Group IsNot Nothing, Group.Manager, Nothing))
            End Get
            Set(value As UIPanelManager)
                mManager = value
            End Set
        End Property

        ''' <summary>A closed panel is hidden (and its tab too) until it is shown again.</summary>
        Public Property Closed As Boolean
            Get
                Return mClosed
            End Get
            Set(value As Boolean)
                If mClosed = value Then Exit Property
                mClosed = value
                If Group Is Nothing Then
                    Visible = Not value
                Else
                    Group.ChildStateChanged(Me)
                End If
            End Set
        End Property

        Public Property CaptionVisible As InheritableBoolean
            Get
                Return mCaptionVisible
            End Get
            Set(value As InheritableBoolean)
                mCaptionVisible = value
                CaptionChanged()
            End Set
        End Property

        Public Property CloseButtonVisible As InheritableBoolean
            Get
                Return mCloseButtonVisible
            End Get
            Set(value As InheritableBoolean)
                mCloseButtonVisible = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Opens the panel and brings it forward in its group.</summary>
        Public Shadows Sub Show()
            Closed = False
            If Group IsNot Nothing Then
                Group.Show()
                Group.SelectedPanel = Me
            Else
                Visible = True
            End If
        End Sub

        Protected Sub CaptionChanged()
            PerformLayout()
            Invalidate()
        End Sub

        Friend ReadOnly Property ShowsCaption As Boolean
            Get
                If mCaptionVisible <> InheritableBoolean.Default Then Return mCaptionVisible = InheritableBoolean.True
                If Group IsNot Nothing AndAlso Group.IsTabbed Then Return False
                Return Manager Is Nothing OrElse Manager.DefaultPanelSettings.CaptionVisible
            End Get
        End Property

        Private ReadOnly Property ShowsCloseButton As Boolean
            Get
                If mCloseButtonVisible <> InheritableBoolean.Default Then Return mCloseButtonVisible = InheritableBoolean.True
                Return Manager Is Nothing OrElse Manager.DefaultPanelSettings.CloseButtonVisible
            End Get
        End Property

        Private ReadOnly Property CaptionBarHeight As Integer
            Get
                If Not ShowsCaption Then Return 0
                Return If(CaptionHeightValue > 0, CaptionHeightValue, Font.Height + 8)
            End Get
        End Property

        Private ReadOnly Property CloseBox As Rectangle
            Get
                Dim h As Integer = CaptionBarHeight
                Return New Rectangle(Width - h, 0, h, h)
            End Get
        End Property

        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                Dim h As Integer = CaptionBarHeight
                Return New Rectangle(0, h, Width, Math.Max(0, Height - h))
            End Get
        End Property

        Protected Overridable Function CaptionStyleFormat() As UIFormatStyle
            Return Nothing
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim h As Integer = CaptionBarHeight
            If h = 0 Then Exit Sub
            Dim style As UIFormatStyle = CaptionStyleFormat()
            Dim back As Color = If(style IsNot Nothing AndAlso Not style.BackColor.IsEmpty, style.BackColor, SystemColors.InactiveCaption)
            Dim fore As Color = If(style IsNot Nothing AndAlso Not style.ForeColor.IsEmpty, style.ForeColor, SystemColors.InactiveCaptionText)
            Dim font As Font = If(style IsNot Nothing, style.GetFont(Me.Font), Me.Font)
            Using b As New SolidBrush(back)
                e.Graphics.FillRectangle(b, 0, 0, Width, h)
            End Using
            Dim textRect As New Rectangle(4, 0, Width - 8 - If(ShowsCloseButton, h, 0), h)
            TextRenderer.DrawText(e.Graphics, Text, font, textRect, fore, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.Left)
            If ShowsCloseButton Then TextRenderer.DrawText(e.Graphics, "×", Me.Font, CloseBox, fore, TextFormatFlags.VerticalCenter Or TextFormatFlags.HorizontalCenter)
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If ShowsCaption AndAlso ShowsCloseButton AndAlso CloseBox.Contains(e.Location) Then Closed = True
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
            If Group IsNot Nothing Then Group.RefreshHeader()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            Initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Initializing = False
            PerformLayout()
        End Sub
    End Class

    ''' <summary>The client area of a panel, where its controls go.</summary>
    Public Class UIPanelInnerContainer
        Inherits Panel

        ''' <summary>
        ''' A control removed with the window's focus in it (a view closed) leaves the focus to the panel, so the window's
        ''' keys still reach it and its KeyPreview, as on Windows, where they stay with the active window: Mono drops the
        ''' focus with the control's window and gives it to no other control, and the keys went nowhere (Ctrl+Shift+Alt+I
        ''' did nothing) until a box was clicked.
        ''' </summary>
        Protected Overrides Sub OnControlRemoved(e As ControlEventArgs)
            MyBase.OnControlRemoved(e)
            Dim f As Form = FindForm()
            If f IsNot Nothing AndAlso f Is Form.ActiveForm AndAlso Not f.ContainsFocus Then Parent.Focus()
        End Sub
    End Class

    Public Class UIPanel
        Inherits UIPanelBase

        Private mInner As UIPanelInnerContainer

        Public ReadOnly Property CaptionFormatStyle As New UIFormatStyle
        Public ReadOnly Property ActiveCaptionFormatStyle As New UIFormatStyle
        Public Property AllowPanelDrag As InheritableBoolean
        Public Property AutoHideButtonVisible As InheritableBoolean
        Public Property FloatingLocation As Point
        Public Property FloatingSize As Size
        Public Property InnerAreaStyle As PanelInnerAreaStyle

        Public Property CaptionHeight As Integer
            Get
                Return CaptionHeightValue
            End Get
            Set(value As Integer)
                CaptionHeightValue = value
                CaptionChanged()
            End Set
        End Property

        ''' <summary>Where the panel's controls go: the designer gives its own; a panel made in code has one of its own.</summary>
        Public Property InnerContainer As UIPanelInnerContainer
            Get
                If mInner Is Nothing Then Me.InnerContainer = New UIPanelInnerContainer
                Return mInner
            End Get
            Set(value As UIPanelInnerContainer)
                If mInner IsNot Nothing AndAlso mInner IsNot value Then Controls.Remove(mInner)
                mInner = value
                If value IsNot Nothing Then
                    value.Dock = DockStyle.Fill
                    If value.Parent IsNot Me Then Controls.Add(value)
                End If
            End Set
        End Property

        Protected Overrides Function CaptionStyleFormat() As UIFormatStyle
            Return If(ContainsFocus, ActiveCaptionFormatStyle, CaptionFormatStyle)
        End Function
    End Class

    ''' <summary>Panels shown as tabs (one at a time) or side by side, after GroupStyle.</summary>
    Public Class UIPanelGroup
        Inherits UIPanelBase

        Private ReadOnly mPanels As New UIPanelCollection
        Private ReadOnly mHeader As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = DockStyle.None, .AutoSize = False, .CanOverflow = True}
        Private mSelected As UIPanelBase
        Private mGroupStyle As PanelGroupStyle

        Public Event SelectedPanelChanged(sender As Object, e As PanelActionEventArgs)

        Public Sub New()
            Controls.Add(mHeader)
            mPanels.Added = Sub(p)
                                p.Group = Me
                                If p.Parent IsNot Me Then Controls.Add(p)
                                If mSelected Is Nothing AndAlso Not p.Closed Then mSelected = p
                                ChildStateChanged(p)
                            End Sub
            mPanels.Removed = Sub(p)
                                  p.Group = Nothing
                                  Controls.Remove(p)
                                  If mSelected Is p Then mSelected = Nothing
                                  ChildStateChanged(p)
                              End Sub
        End Sub

        Public ReadOnly Property Panels As UIPanelCollection
            Get
                Return mPanels
            End Get
        End Property

        Public Property StaticGroup As Boolean
        Public Property TabAlignment As TabAlignment
        Public Property TabDisplay As TabDisplayMode

        Public Property GroupStyle As PanelGroupStyle
            Get
                Return mGroupStyle
            End Get
            Set(value As PanelGroupStyle)
                mGroupStyle = value
                ChildStateChanged(Nothing)
            End Set
        End Property

        Friend ReadOnly Property IsTabbed As Boolean
            Get
                Return mGroupStyle >= PanelGroupStyle.Tab AndAlso mGroupStyle <= PanelGroupStyle.DocumentWorkspace
            End Get
        End Property

        ''' <summary>The panel in front; setting a panel of an inner group selects that group too.</summary>
        Public Property SelectedPanel As UIPanelBase
            Get
                Return mSelected
            End Get
            Set(value As UIPanelBase)
                Dim child As UIPanelBase = value
                While child IsNot Nothing AndAlso child.Group IsNot Me
                    If child.Group IsNot Nothing Then child.Group.SelectedPanel = child
                    child = child.Group
                End While
                If child Is Nothing AndAlso value IsNot Nothing Then Exit Property
                Dim changed As Boolean = mSelected IsNot child
                mSelected = child
                ChildStateChanged(Nothing)
                If changed AndAlso Not Initializing AndAlso mSelected IsNot Nothing Then RaiseEvent SelectedPanelChanged(Me, New PanelActionEventArgs)
            End Set
        End Property

        Public Sub SelectPanel(panel As UIPanel, activate As Boolean)
            SelectedPanel = panel
            If activate AndAlso panel IsNot Nothing AndAlso Not panel.Closed Then panel.Select()
        End Sub

        ''' <summary>After a panel opens or closes: pick another panel if the selected one closed, redo the tabs and layout.</summary>
        Friend Sub ChildStateChanged(child As UIPanelBase)
            If mSelected IsNot Nothing AndAlso mSelected.Closed AndAlso mPanels.Any(Function(p) Not p.Closed) Then
                ' another open panel takes the place of a closed one; with none open, the closed one stays
                ' selected (a panel may be selected first and opened after)
                mSelected = mPanels.First(Function(p) Not p.Closed)
                If Not Initializing Then RaiseEvent SelectedPanelChanged(Me, New PanelActionEventArgs)
            ElseIf mSelected Is Nothing AndAlso child IsNot Nothing AndAlso Not child.Closed AndAlso mPanels.Contains(child) Then
                mSelected = child
            End If
            RefreshHeader()
            PerformLayout()
        End Sub

        Friend Sub RefreshHeader()
            Dim old As New List(Of ToolStripItem)(mHeader.Items.Cast(Of ToolStripItem)())
            mHeader.Items.Clear()
            For Each i As ToolStripItem In old
                i.Dispose()
            Next
            For Each p As UIPanelBase In mPanels
                If p.Closed Then Continue For
                Dim selected As Boolean = p Is mSelected
                Dim item As New ToolStripButton(p.Text) With {.Checked = selected, .Tag = p, .AutoToolTip = False}
                Dim normal As UIFormatStyle = p.TabStateStyles.FormatStyle
                Dim style As UIFormatStyle = If(selected, p.TabStateStyles.SelectedFormatStyle, normal)
                item.Font = normal.GetFont(Font)
                If Not style.ForeColor.IsEmpty Then
                    item.ForeColor = style.ForeColor
                ElseIf Not normal.ForeColor.IsEmpty Then
                    item.ForeColor = normal.ForeColor
                End If
                Dim panel As UIPanelBase = p
                ' a tab clicked activates its panel: it takes the focus (its GotFocus fires)
                AddHandler item.Click, Sub()
                                           SelectedPanel = panel
                                           panel.Select()
                                       End Sub
                mHeader.Items.Add(item)
            Next
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim r As Rectangle = DisplayRectangle
            Dim open As New List(Of UIPanelBase)
            For Each p As UIPanelBase In mPanels
                If Not p.Closed Then open.Add(p)
            Next
            mHeader.Visible = IsTabbed
            If IsTabbed Then
                Dim h As Integer = mHeader.GetPreferredSize(Size.Empty).Height
                If mGroupStyle = PanelGroupStyle.OutlookNavigator OrElse TabAlignment = TabAlignment.Bottom Then
                    mHeader.Bounds = New Rectangle(r.Left, r.Bottom - h, r.Width, h)
                    r.Height -= h
                Else
                    mHeader.Bounds = New Rectangle(r.Left, r.Top, r.Width, h)
                    r.Y += h
                    r.Height -= h
                End If
                For Each p As UIPanelBase In mPanels
                    p.Visible = p Is mSelected AndAlso Not p.Closed
                    If p.Visible Then p.Bounds = r
                Next
                Exit Sub
            End If
            Dim rows As Boolean = mGroupStyle = PanelGroupStyle.HorizontalTiles
            Dim total As Integer = 0
            For Each p As UIPanelBase In open
                total += If(p.TileSize > 0, p.TileSize, 100)
            Next
            Dim length As Integer = If(rows, r.Height, r.Width)
            Dim pos As Integer = 0
            For i As Integer = 0 To open.Count - 1
                Dim p As UIPanelBase = open(i)
                Dim part As Integer = If(i = open.Count - 1, length - pos, CInt(length * CLng(If(p.TileSize > 0, p.TileSize, 100)) \ total))
                p.Bounds = If(rows, New Rectangle(r.Left, r.Top + pos, r.Width, part), New Rectangle(r.Left + pos, r.Top, part, r.Height))
                p.Visible = True
                pos += part
            Next
            For Each p As UIPanelBase In mPanels
                If p.Closed Then p.Visible = False
            Next
        End Sub
    End Class

    ''' <summary>Holds the panels of a form or view and docks the top-level ones after the designer's panel info.</summary>
    Public Class UIPanelManager
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly mPanels As New UIPanelCollection
        Private ReadOnly mDock As New Dictionary(Of Guid, KeyValuePair(Of PanelDockStyle, Size))

        Public Sub New()
            mPanels.Added = Sub(p)
                                p.Manager = Me
                                AddHandler p.ParentChanged, AddressOf PanelParentChanged
                                PanelParentChanged(p, EventArgs.Empty)
                            End Sub
            mPanels.Removed = Sub(p)
                                  p.Manager = Nothing
                                  RemoveHandler p.ParentChanged, AddressOf PanelParentChanged
                                  If p.Parent IsNot Nothing Then p.Parent.Controls.Remove(p)
                              End Sub
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public ReadOnly Property Panels As UIPanelCollection
            Get
                Return mPanels
            End Get
        End Property

        Public ReadOnly Property DefaultPanelSettings As New PanelSettings
        Public ReadOnly Property TabStripFormatStyle As New UIFormatStyle
        Public ReadOnly Property TabbedMdiSettings As New TabbedMdiSettings
        Public Property ContainerControl As ContainerControl
        Public Property AllowPanelDrag As Boolean = True
        Public Property AllowPanelDrop As Boolean = True
        Public Property AllowPanelResize As Boolean = True
        Public Property AllowAutoHideAnimation As Boolean = True
        Public Property SplitterSize As Integer
        Public Property LayoutStream As IO.Stream
        Public Property VisualStyle As PanelVisualStyle
        Public Property VisualStyleManager As VisualStyleManager

        Private Function Find(id As Guid, list As UIPanelCollection) As UIPanelBase
            For Each p As UIPanelBase In list
                If p.Id = id Then Return p
                Dim g As UIPanelGroup = TryCast(p, UIPanelGroup)
                If g IsNot Nothing Then
                    Dim inner As UIPanelBase = Find(id, g.Panels)
                    If inner IsNot Nothing Then Return inner
                End If
            Next
            Return Nothing
        End Function

        Public Sub BeginPanelInfo()
            mDock.Clear()
        End Sub

        Public Sub AddDockPanelInfo(id As Guid, dockStyle As PanelDockStyle, size As Size, visible As Boolean)
            mDock(id) = New KeyValuePair(Of PanelDockStyle, Size)(dockStyle, size)
        End Sub

        Public Sub AddDockPanelInfo(id As Guid, groupStyle As PanelGroupStyle, dockStyle As PanelDockStyle, visible As Boolean, size As Size, autoHide As Boolean)
            AddDockPanelInfo(id, dockStyle, size, visible)
        End Sub

        ''' <summary>A panel inside a group; size is its share (width or height) in a tiled group.</summary>
        Public Sub AddDockPanelInfo(id As Guid, parentId As Guid, size As Integer, visible As Boolean)
            Dim p As UIPanelBase = Find(id, mPanels)
            If p IsNot Nothing Then p.TileSize = size
        End Sub

        Public Sub AddDockPanelInfo(id As Guid, parentId As Guid, groupStyle As PanelGroupStyle, visible As Boolean, size As Integer, autoHide As Boolean)
            AddDockPanelInfo(id, parentId, size, visible)
        End Sub

        Public Sub AddFloatingPanelInfo(id As Guid, location As Point, size As Size, visible As Boolean)
            Dim p As UIPanel = TryCast(Find(id, mPanels), UIPanel)
            If p Is Nothing Then Exit Sub
            p.FloatingLocation = location
            p.FloatingSize = size
        End Sub

        Public Sub AddFloatingPanelInfo(id As Guid, groupStyle As PanelGroupStyle, visible As Boolean, location As Point, size As Size, autoHide As Boolean)
            AddFloatingPanelInfo(id, location, size, visible)
        End Sub

        Public Sub EndPanelInfo()
            ApplyDocking()
        End Sub

        Private Sub PanelParentChanged(sender As Object, e As EventArgs)
            Dim container As Control = CType(sender, Control).Parent
            If container Is Nothing Then Exit Sub
            RemoveHandler container.Layout, AddressOf ContainerLayout
            AddHandler container.Layout, AddressOf ContainerLayout
        End Sub

        ''' <summary>
        ''' Before the container lays out its controls, a fill panel goes just in front of the container's other
        ''' docked controls (one brought to the front after it, such as a ribbon), so that it takes what they leave;
        ''' controls that aren't docked stay in front of it.
        ''' </summary>
        Private Sub ContainerLayout(sender As Object, e As LayoutEventArgs)
            Dim container As Control = CType(sender, Control)
            For Each p As UIPanelBase In mPanels
                If p.Parent IsNot container OrElse p.Dock <> DockStyle.Fill Then Continue For
                Dim index As Integer = container.Controls.GetChildIndex(p)
                Dim front As Integer = index
                For Each c As Control In container.Controls
                    If c.Dock <> DockStyle.None AndAlso c.Dock <> DockStyle.Fill Then front = Math.Min(front, container.Controls.GetChildIndex(c))
                Next
                If front < index Then container.Controls.SetChildIndex(p, front)
            Next
        End Sub

        ''' <summary>Docks each top-level panel as its info says (a fill panel takes what the others leave: ContainerLayout).</summary>
        Private Sub ApplyDocking()
            For Each p As UIPanelBase In mPanels
                Dim info As KeyValuePair(Of PanelDockStyle, Size)
                If Not mDock.TryGetValue(p.Id, info) Then Continue For
                Select Case info.Key
                    Case PanelDockStyle.Left, PanelDockStyle.Right
                        p.Dock = If(info.Key = PanelDockStyle.Left, DockStyle.Left, DockStyle.Right)
                        If info.Value.Width > 0 Then p.Width = info.Value.Width
                    Case PanelDockStyle.Top, PanelDockStyle.Bottom
                        p.Dock = If(info.Key = PanelDockStyle.Top, DockStyle.Top, DockStyle.Bottom)
                        If info.Value.Height > 0 Then p.Height = info.Value.Height
                    Case Else
                        p.Dock = DockStyle.Fill
                End Select
                If p.Group Is Nothing Then p.Visible = Not p.Closed
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ApplyDocking()
        End Sub
    End Class

End Namespace
