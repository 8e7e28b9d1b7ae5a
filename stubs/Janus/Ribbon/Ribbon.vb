' Stand-in for the Janus Windows Forms controls (Janus.Windows.Ribbon), built on WinForms ToolStrips:
' the ribbon is a tab strip (with the application menu first) over a tool strip that shows the selected
' tab's groups and commands; the status bar is a tool strip of its left and right panel commands.
Imports System.ComponentModel
Imports System.Linq
Imports Janus.Windows.Common

Namespace Janus.Windows.Ribbon

    Public Enum CommandSizeStyle
        [Default] = 0
        Small = 1
        Large = 2
    End Enum

    Public Enum CommandStyle
        [Default] = 0
        TextImage = 1
    End Enum

    Public Enum ControlBoxDoubleClickAction
        [Default] = 0
        Minimize = 1
    End Enum

    Public Enum Office2007ColorScheme
        [Default] = 0
        Black = 1
        Silver = 2
    End Enum

    Public Class TextStyle
        Public Property FontItalic As Boolean
    End Class

    Public Class CommandEventArgs
        Inherits EventArgs

        Public Sub New(command As CommandBase)
            Me.Command = command
        End Sub

        Public ReadOnly Property Command As CommandBase
    End Class

    Public Class TabEventArgs
        Inherits EventArgs
    End Class

    Public Class TabCancelEventArgs
        Inherits CancelEventArgs
    End Class

    ''' <summary>What shows commands: runs their clicks and finds images by key.</summary>
    Friend Interface ICommandHost
        Sub RunCommand(command As CommandBase)
        Function GetImage(key As String) As Image
    End Interface

    ''' <summary>A command; each change shows at once on every tool strip item made for it.</summary>
    Public Class CommandBase
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly mItems As New List(Of ToolStripItem)
        Private ReadOnly mHosts As New Dictionary(Of ToolStripItem, ICommandHost)
        Private mText As String = ""
        Private mVisible As Boolean = True
        Private mEnabled As Boolean = True
        Private mImage As Image

        Public Property Key As String = ""
        Public Property Name As String = ""
        Public Property ImageKey As String = ""
        Public Property KeyTip As String
        Public Property SizeStyle As CommandSizeStyle
        Public Property Style As CommandStyle
        Public Property AllowAddToQuickAccessBar As Boolean
        Public ReadOnly Property SuperTipSettings As New SuperTipSettings

        Public Property Text As String
            Get
                Return mText
            End Get
            Set(value As String)
                mText = If(value, "")
                Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                mVisible = value
                Changed()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(value As Boolean)
                mEnabled = value
                Changed()
            End Set
        End Property

        Public Property Image As Image
            Get
                Return mImage
            End Get
            Set(value As Image)
                mImage = value
                Changed()
            End Set
        End Property

        Protected Sub Changed()
            For Each item As ToolStripItem In mItems.ToArray()
                Apply(item, mHosts(item))
            Next
        End Sub

        ''' <summary>Makes the items that show this command on a strip (or in a drop-down menu).</summary>
        Friend Function CreateItems(host As ICommandHost, inMenu As Boolean) As ToolStripItem()
            Dim items As ToolStripItem() = MakeItems(host, inMenu)
            For Each item As ToolStripItem In items
                mItems.Add(item)
                mHosts(item) = host
                AddHandler item.Disposed, Sub(s, e) Release(CType(s, ToolStripItem))
                Apply(item, host)
            Next
            Return items
        End Function

        Friend Sub Release(item As ToolStripItem)
            mItems.Remove(item)
            mHosts.Remove(item)
        End Sub

        Friend Overridable Function MakeItems(host As ICommandHost, inMenu As Boolean) As ToolStripItem()
            Dim item As ToolStripItem = If(inMenu, New ToolStripMenuItem, CType(New ToolStripLabel, ToolStripItem))
            Return {item}
        End Function

        Friend Overridable Sub Apply(item As ToolStripItem, host As ICommandHost)
            item.Text = mText
            item.Visible = mVisible
            item.Enabled = mEnabled
            Dim img As Image = If(mImage, host.GetImage(ImageKey))
            item.Image = img
            item.DisplayStyle = If(img Is Nothing, ToolStripItemDisplayStyle.Text, ToolStripItemDisplayStyle.ImageAndText)
            item.TextImageRelation = If(SizeStyle = CommandSizeStyle.Large AndAlso Not TypeOf item.Owner Is ToolStripDropDown, TextImageRelation.ImageAboveText, TextImageRelation.ImageBeforeText)
            ' A super tip shows here only as the item's plain tool tip text; its other settings
            ' have no effect on the strip.
            item.ToolTipText = SuperTipSettings.ToolTip()
            item.AutoToolTip = False
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Changed()
        End Sub
    End Class

    Public Class CommandCollection
        Inherits JanusCollection(Of CommandBase)
    End Class

    ''' <summary>A button; a click (after CheckOnClick toggles Checked) raises Click and the host's CommandClick.</summary>
    Public Class ButtonCommand
        Inherits CommandBase

        Private mChecked As Boolean
        Private mIcon As Icon

        Public Event Click(sender As Object, e As CommandEventArgs)

        Public Property CheckOnClick As Boolean
        Public Property Description As String = ""
        Public ReadOnly Property DescriptionForegroundStyle As New TextStyle

        Public Property Checked As Boolean
            Get
                Return mChecked
            End Get
            Set(value As Boolean)
                mChecked = value
                Changed()
            End Set
        End Property

        Public Property Icon As Icon
            Get
                Return mIcon
            End Get
            Set(value As Icon)
                mIcon = value
                Changed()
            End Set
        End Property

        Friend Sub RaiseClick(e As CommandEventArgs)
            RaiseEvent Click(Me, e)
        End Sub

        Friend Overrides Function MakeItems(host As ICommandHost, inMenu As Boolean) As ToolStripItem()
            Dim item As ToolStripItem = If(inMenu, New ToolStripMenuItem, CType(New ToolStripButton, ToolStripItem))
            AddHandler item.Click, Sub()
                                       If CheckOnClick Then Checked = Not Checked
                                       host.RunCommand(Me)
                                   End Sub
            Return {item}
        End Function

        Friend Overrides Sub Apply(item As ToolStripItem, host As ICommandHost)
            MyBase.Apply(item, host)
            If item.Image Is Nothing AndAlso mIcon IsNot Nothing Then
                item.Image = mIcon.ToBitmap()
                item.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            End If
            If item.ToolTipText = "" Then item.ToolTipText = Description
            If TypeOf item Is ToolStripButton Then CType(item, ToolStripButton).Checked = mChecked
            If TypeOf item Is ToolStripMenuItem Then CType(item, ToolStripMenuItem).Checked = mChecked
        End Sub
    End Class

    ''' <summary>A button that opens a menu of its commands.</summary>
    Public Class DropDownCommand
        Inherits CommandBase

        Public ReadOnly Property Commands As New CommandCollection
        Public Property CommandsSizeStyle As CommandSizeStyle

        Friend Overrides Function MakeItems(host As ICommandHost, inMenu As Boolean) As ToolStripItem()
            Dim item As ToolStripDropDownItem = If(inMenu, New ToolStripMenuItem, CType(New ToolStripDropDownButton, ToolStripDropDownItem))
            For Each c As CommandBase In Commands
                item.DropDownItems.AddRange(c.CreateItems(host, True))
            Next
            ' one with no commands of its own is clicked as a button is
            If Commands.Count = 0 Then AddHandler item.Click, Sub() host.RunCommand(Me)
            Return {item}
        End Function
    End Class

    Public Class SeparatorCommand
        Inherits CommandBase

        Friend Overrides Function MakeItems(host As ICommandHost, inMenu As Boolean) As ToolStripItem()
            Return {New ToolStripSeparator}
        End Function

        Friend Overrides Sub Apply(item As ToolStripItem, host As ICommandHost)
            item.Visible = Visible
        End Sub
    End Class

    Public Class LabelCommand
        Inherits CommandBase

        ''' <summary>
        ''' LargeImage is only kept: Apply shows the command's Image, or else the image found by
        ''' ImageKey, and never this one.
        ''' </summary>
        Public Property LargeImage As Image
    End Class

    ''' <summary>A label (Text) followed by a hosted control, ControlWidth wide.</summary>
    Public Class ContainerControlCommand
        Inherits CommandBase

        Public Property Control As Control
        Public Property ControlWidth As Integer

        Friend Overrides Function MakeItems(host As ICommandHost, inMenu As Boolean) As ToolStripItem()
            If Control Is Nothing Then Return {New ToolStripLabel}
            If ControlWidth > 0 Then Control.Width = ControlWidth
            Return {New ToolStripLabel, New ToolStripControlHost(Control) With {.AutoSize = False, .Size = Control.Size}}
        End Function

        Friend Overrides Sub Apply(item As ToolStripItem, host As ICommandHost)
            If TypeOf item Is ToolStripControlHost Then
                item.Visible = Visible
                item.Enabled = Enabled
                If ControlWidth > 0 Then item.Width = ControlWidth
            Else
                MyBase.Apply(item, host)
            End If
        End Sub
    End Class

    Public Class RibbonGroup
        Inherits Component

        Friend Tab As RibbonTab

        Public Sub New()
            Commands.Added = Sub(c) If Tab IsNot Nothing AndAlso Tab.Ribbon IsNot Nothing Then Tab.Ribbon.RefreshTabs()
            Commands.Removed = Commands.Added
        End Sub

        Public ReadOnly Property Commands As New CommandCollection
        Public ReadOnly Property SuperTipSettings As New SuperTipSettings
        Public ReadOnly Property DialogButtonSuperTipSettings As New SuperTipSettings
        Public Property Key As String = ""
        Public Property Name As String = ""
        Public Property ImageKey As String = ""
    End Class

    Public Class RibbonGroupCollection
        Inherits JanusCollection(Of RibbonGroup)
    End Class

    Public Class RibbonTab
        Inherits Component

        Private mText As String = ""
        Private mVisible As Boolean = True
        Private mEnabled As Boolean = True

        Public Sub New()
            Groups.Added = Sub(g)
                               g.Tab = Me
                               If Ribbon IsNot Nothing Then Ribbon.RefreshTabs()
                           End Sub
            Groups.Removed = Sub(g) If Ribbon IsNot Nothing Then Ribbon.RefreshTabs()
        End Sub

        Public ReadOnly Property Groups As New RibbonGroupCollection
        Public Property Key As String = ""
        Public Property Name As String = ""
        Public Property ImageKey As String = ""
        Public Property KeyTip As String
        Public Property AllowMerge As Boolean

        Public Property Ribbon As Ribbon

        Public Property Text As String
            Get
                Return mText
            End Get
            Set(value As String)
                mText = If(value, "")
                If Ribbon IsNot Nothing Then Ribbon.RefreshTabs()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                mVisible = value
                If Ribbon IsNot Nothing Then Ribbon.RefreshTabs()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(value As Boolean)
                mEnabled = value
                If Ribbon IsNot Nothing Then Ribbon.RefreshTabs()
            End Set
        End Property
    End Class

    Public Class RibbonTabCollection
        Inherits JanusCollection(Of RibbonTab)
    End Class

    ''' <summary>The application menu: its commands open from the first button of the tab strip.</summary>
    Public Class ControlBoxMenu
        Public ReadOnly Property LeftCommands As New CommandCollection
        Public ReadOnly Property BottomCommands As New CommandCollection
        Public ReadOnly Property SuperTipSettings As New SuperTipSettings
    End Class

    Public Class Ribbon
        Inherits Control
        Implements ISupportInitialize, ICommandHost

        Private ReadOnly mTabs As New RibbonTabCollection
        Private ReadOnly mHeader As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = DockStyle.Top}
        Private ReadOnly mBody As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = DockStyle.Fill, .AutoSize = False, .ImageScalingSize = New Size(24, 24)}
        Private ReadOnly mMenu As New ToolStripDropDownButton("Menu") With {.ShowDropDownArrow = False, .AutoToolTip = False}
        Private mSelected As RibbonTab
        Private mScheme As Office2007ColorScheme
        Private mInitializing As Boolean

        Public Event CommandClick(sender As Object, e As CommandEventArgs)
        Public Event ChangingSelectedTab(sender As Object, e As TabCancelEventArgs)
        Public Event SelectedTabChanged(sender As Object, e As TabEventArgs)

        Public Sub New()
            Dock = DockStyle.Top
            Height = 118
            Controls.Add(mBody)
            Controls.Add(mHeader)
            mHeader.Items.Add(mMenu)
            For Each list As CommandCollection In {ControlBoxMenu.LeftCommands, ControlBoxMenu.BottomCommands}
                list.Added = Sub(c) BuildMenu()
                list.Removed = list.Added
            Next
            mTabs.Added = Sub(t)
                              t.Ribbon = Me
                              If mSelected Is Nothing AndAlso t.Visible Then mSelected = t
                              RefreshTabs()
                          End Sub
            mTabs.Removed = Sub(t)
                                t.Ribbon = Nothing
                                If mSelected Is t Then mSelected = Nothing
                                RefreshTabs()
                            End Sub
            Office2007ColorScheme = Office2007ColorScheme.Default
        End Sub

        Public ReadOnly Property Tabs As RibbonTabCollection
            Get
                Return mTabs
            End Get
        End Property

        Public ReadOnly Property ControlBoxMenu As New ControlBoxMenu
        Public ReadOnly Property SuperTipComponent As New JanusSuperTip(Nothing)
        Public Property ImageList As ImageList
        Public Property BuiltInTextsData As String
        Public Property ControlBoxDoubleClickAction As ControlBoxDoubleClickAction
        ''' <summary>
        ''' EnableGlassEffect, ItemRows, ShowCustomizeButton, ShowQuickCustomizeMenu, SmallImageSize
        ''' and TabMinWidth are only kept here: nothing in this stub reads them, so setting them
        ''' leaves the tab strip and command area as they are.
        ''' </summary>
        Public Property EnableGlassEffect As Boolean
        Public Property ItemRows As Integer
        Public Property ShowCustomizeButton As Boolean
        Public Property ShowQuickCustomizeMenu As Boolean
        Public Property SmallImageSize As Size
        Public Property TabMinWidth As Integer

        Public Property LargeImageSize As Size
            Get
                Return mBody.ImageScalingSize
            End Get
            Set(value As Size)
                mBody.ImageScalingSize = value
            End Set
        End Property

        ''' <summary>Colours the tab strip and the command area.</summary>
        Public Property Office2007ColorScheme As Office2007ColorScheme
            Get
                Return mScheme
            End Get
            Set(value As Office2007ColorScheme)
                mScheme = value
                Dim back As Color = Color.FromArgb(191, 219, 255)
                If value = Office2007ColorScheme.Black Then back = Color.FromArgb(83, 83, 83)
                If value = Office2007ColorScheme.Silver Then back = Color.FromArgb(208, 212, 221)
                Dim fore As Color = If(value = Office2007ColorScheme.Black, Color.White, Color.Black)
                For Each s As ToolStrip In {mHeader, mBody}
                    s.RenderMode = ToolStripRenderMode.System
                    s.BackColor = back
                    s.ForeColor = fore
                Next
                mBody.BackColor = ControlPaint.LightLight(back)
                mBody.ForeColor = Color.Black
            End Set
        End Property

        ''' <summary>The tab whose groups are shown; setting it raises SelectedTabChanged.</summary>
        Public Property SelectedTab As RibbonTab
            Get
                Return mSelected
            End Get
            Set(value As RibbonTab)
                If value Is mSelected Then Exit Property
                mSelected = value
                RefreshTabs()
                If Not mInitializing Then RaiseEvent SelectedTabChanged(Me, New TabEventArgs)
            End Set
        End Property

        Private Sub TabClick(tab As RibbonTab)
            If tab Is mSelected Then Exit Sub
            Dim e As New TabCancelEventArgs
            RaiseEvent ChangingSelectedTab(Me, e)
            If e.Cancel Then
                RefreshTabs()
            Else
                SelectedTab = tab
            End If
        End Sub

        ''' <summary>Redoes the tab buttons, and the command area when the shown tab changed.</summary>
        Friend Sub RefreshTabs()
            If mInitializing Then Exit Sub
            While mHeader.Items.Count > 1
                mHeader.Items(1).Dispose()
            End While
            If mSelected IsNot Nothing AndAlso Not mSelected.Visible Then mSelected = mTabs.FirstOrDefault(Function(t) t.Visible)
            For Each t As RibbonTab In mTabs
                Dim tab As RibbonTab = t
                Dim b As New ToolStripButton(t.Text) With {.AutoToolTip = False, .Visible = t.Visible, .Enabled = t.Enabled, .Checked = t Is mSelected, .Image = GetImage(t.ImageKey)}
                AddHandler b.Click, Sub() TabClick(tab)
                mHeader.Items.Add(b)
            Next
            ShowTab()
        End Sub

        Private Sub ShowTab()
            Dim old As ToolStripItem() = mBody.Items.Cast(Of ToolStripItem)().ToArray()
            mBody.Items.Clear()
            For Each i As ToolStripItem In old
                If TypeOf i Is ToolStripControlHost Then
                    CType(i.Tag, CommandBase).Release(i)
                Else
                    i.Dispose()
                End If
            Next
            If mSelected Is Nothing Then Exit Sub
            For Each g As RibbonGroup In mSelected.Groups
                If mBody.Items.Count > 0 Then mBody.Items.Add(New ToolStripSeparator)
                For Each c As CommandBase In g.Commands
                    For Each i As ToolStripItem In c.CreateItems(Me, False)
                        i.Tag = c
                        mBody.Items.Add(i)
                    Next
                Next
            Next
        End Sub

        Private Sub BuildMenu()
            Dim old As ToolStripItem() = mMenu.DropDownItems.Cast(Of ToolStripItem)().ToArray()
            mMenu.DropDownItems.Clear()
            For Each i As ToolStripItem In old
                i.Dispose()
            Next
            For Each c As CommandBase In ControlBoxMenu.LeftCommands
                mMenu.DropDownItems.AddRange(c.CreateItems(Me, True))
            Next
            If ControlBoxMenu.BottomCommands.Count > 0 Then mMenu.DropDownItems.Add(New ToolStripSeparator)
            For Each c As CommandBase In ControlBoxMenu.BottomCommands
                mMenu.DropDownItems.AddRange(c.CreateItems(Me, True))
            Next
        End Sub

        Private Sub RunCommand(command As CommandBase) Implements ICommandHost.RunCommand
            Dim e As New CommandEventArgs(command)
            TryCast(command, ButtonCommand)?.RaiseClick(e)
            RaiseEvent CommandClick(Me, e)
        End Sub

        Private Function GetImage(key As String) As Image Implements ICommandHost.GetImage
            If String.IsNullOrEmpty(key) OrElse ImageList Is Nothing OrElse Not ImageList.Images.ContainsKey(key) Then Return Nothing
            Return ImageList.Images(key)
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInitializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mInitializing = False
            BuildMenu()
            RefreshTabs()
        End Sub
    End Class

    ''' <summary>The bar at the bottom of the form: left panel commands from the left, right panel ones from the right.</summary>
    Public Class RibbonStatusBar
        Inherits Control
        Implements ISupportInitialize, ICommandHost

        Private ReadOnly mStrip As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = DockStyle.Fill, .AutoSize = False, .RenderMode = ToolStripRenderMode.System}

        Public Sub New()
            Dock = DockStyle.Bottom
            Height = 26
            Controls.Add(mStrip)
            LeftPanelCommands.Added = Sub(c) Rebuild()
            LeftPanelCommands.Removed = Sub(c) Rebuild()
            RightPanelCommands.Added = Sub(c) Rebuild()
            RightPanelCommands.Removed = Sub(c) Rebuild()
        End Sub

        Public ReadOnly Property LeftPanelCommands As New CommandCollection
        Public ReadOnly Property RightPanelCommands As New CommandCollection
        Public ReadOnly Property SuperTipComponent As New JanusSuperTip(Nothing)
        Public Property ImageSize As Size
        ''' <summary>
        ''' Unlike the Ribbon's scheme in this stub, this one and Office2007CustomColor are only
        ''' kept: the status bar's strip keeps its system colours whatever is set.
        ''' </summary>
        Public Property Office2007ColorScheme As Office2007ColorScheme
        Public Property Office2007CustomColor As Color

        Public Property ShowToolTips As Boolean
            Get
                Return mStrip.ShowItemToolTips
            End Get
            Set(value As Boolean)
                mStrip.ShowItemToolTips = value
            End Set
        End Property

        Public Property UseCompatibleTextRendering As Boolean

        Private Sub Rebuild()
            Dim old As ToolStripItem() = mStrip.Items.Cast(Of ToolStripItem)().ToArray()
            mStrip.Items.Clear()
            For Each i As ToolStripItem In old
                If TypeOf i Is ToolStripControlHost Then
                    CType(i.Tag, CommandBase).Release(i)
                Else
                    i.Dispose()
                End If
            Next
            For Each c As CommandBase In LeftPanelCommands
                For Each i As ToolStripItem In c.CreateItems(Me, False)
                    i.Tag = c
                    mStrip.Items.Add(i)
                Next
            Next
            For Each c As CommandBase In RightPanelCommands.Reverse()
                For Each i As ToolStripItem In c.CreateItems(Me, False).Reverse()
                    i.Tag = c
                    i.Alignment = ToolStripItemAlignment.Right
                    mStrip.Items.Add(i)
                Next
            Next
        End Sub

        Private Sub RunCommand(command As CommandBase) Implements ICommandHost.RunCommand
            TryCast(command, ButtonCommand)?.RaiseClick(New CommandEventArgs(command))
        End Sub

        ''' <summary>
        ''' No image is looked up by key on the status bar, so its commands show an image only when
        ''' Image is set on the command, or for a button, Icon.
        ''' </summary>
        Private Function GetImage(key As String) As Image Implements ICommandHost.GetImage
            Return Nothing
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>Gives a form the Office look in the original; here it keeps the form and colour it is given.</summary>
    Public Class OfficeFormAdorner
        Inherits Component
        Implements ISupportInitialize

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Property Form As Object
        Public Property Office2007CustomColor As Color

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
