' Stand-in for the Janus Windows Forms controls (Janus.Windows.UI.CommandBars), built on WinForms ToolStrips:
' a command manager holds the commands, command bars show copies of them (linked by Key) as tool strips,
' shortcut keys run them while the manager's container is shown in the active window, context menus open as
' ContextMenuStrips.
Imports System.ComponentModel
Imports System.Linq
Imports Janus.Windows.Common

Namespace Janus.Windows.UI.CommandBars

    Public Enum CommandBarType
        ToolBar = 0
        Menu = 1
    End Enum

    ''' <summary>Other values (set as numbers by the designers) are shown as buttons too.</summary>
    Public Enum CommandType
        Command = 0
        Separator = 1
    End Enum

    Public Enum CommandStyle
        [Default] = 0
    End Enum

    Public Enum ContentAlignment
        [Default] = 0
    End Enum

    Public Enum TextImageRelation
        [Default] = 0
    End Enum

    Public Enum View
        Standard = 0
        Flat = 1
        Office2003 = 2
    End Enum

    Public Class CommandEventArgs
        Inherits EventArgs

        Public Sub New(command As UICommand)
            Me.Command = command
        End Sub

        Public ReadOnly Property Command As UICommand
    End Class

    ''' <summary>
    ''' A command. Copies on command bars share the Key of the manager's command and take its Text, Image,
    ''' Enabled and Visible unless they set their own.
    ''' </summary>
    Public Class UICommand
        Inherits Component

        Private mText As String = ""
        Private mToolTip As String = ""
        Private mImage As Image
        Private mIcon As Icon
        Private mImageIndex As Integer = -1
        Private mEnabled As InheritableBoolean
        Private mVisible As InheritableBoolean
        Private mType As CommandType

        Public Event Click(sender As Object, e As CommandEventArgs)
        Friend Event Changed As EventHandler

        Public Sub New(key As String)
            Me.Key = key
        End Sub

        Public Property Key As String
        Public Property Name As String
        Public Property Shortcut As Shortcut
        Public Property CommandStyle As CommandStyle
        Public Property ControlValue As String
        Public Property ControlWidth As Integer
        Public Property IsEditableControl As InheritableBoolean
        Public Property ImageAlignment As ContentAlignment
        Public Property TextAlignment As ContentAlignment
        Public Property TextImageRelation As TextImageRelation
        Public Property Size As Size
        Public Property TagString As String

        Public Property Text As String
            Get
                Return mText
            End Get
            Set(value As String)
                mText = If(value, "")
                OnChanged()
            End Set
        End Property

        Public Property ToolTipText As String
            Get
                Return mToolTip
            End Get
            Set(value As String)
                mToolTip = If(value, "")
                OnChanged()
            End Set
        End Property

        Public Property Image As Image
            Get
                Return mImage
            End Get
            Set(value As Image)
                mImage = value
                OnChanged()
            End Set
        End Property

        Public Property Icon As Icon
            Get
                Return mIcon
            End Get
            Set(value As Icon)
                mIcon = value
                OnChanged()
            End Set
        End Property

        Public Property ImageIndex As Integer
            Get
                Return mImageIndex
            End Get
            Set(value As Integer)
                mImageIndex = value
                OnChanged()
            End Set
        End Property

        Public Property Enabled As InheritableBoolean
            Get
                Return mEnabled
            End Get
            Set(value As InheritableBoolean)
                mEnabled = value
                OnChanged()
            End Set
        End Property

        Public Property Visible As InheritableBoolean
            Get
                Return mVisible
            End Get
            Set(value As InheritableBoolean)
                mVisible = value
                OnChanged()
            End Set
        End Property

        Public Property CommandType As CommandType
            Get
                Return mType
            End Get
            Set(value As CommandType)
                mType = value
                OnChanged()
            End Set
        End Property

        Private Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Friend Sub RaiseClick(e As CommandEventArgs)
            RaiseEvent Click(Me, e)
        End Sub

        ''' <summary>This command's value, else the one of the manager's command with the same key.</summary>
        Friend Function IsEnabled(master As UICommand) As Boolean
            If mEnabled <> InheritableBoolean.Default OrElse master Is Nothing OrElse master Is Me Then Return mEnabled <> InheritableBoolean.False
            Return master.Enabled <> InheritableBoolean.False
        End Function

        Friend Function IsVisible(master As UICommand) As Boolean
            If mVisible <> InheritableBoolean.Default OrElse master Is Nothing OrElse master Is Me Then Return mVisible <> InheritableBoolean.False
            Return master.Visible <> InheritableBoolean.False
        End Function

        ''' <summary>Shows this command (as seen through its master) on a tool strip item.</summary>
        Friend Sub ApplyTo(item As ToolStripItem, master As UICommand)
            If master Is Nothing Then master = Me
            item.Text = If(mText <> "", mText, master.Text)
            item.ToolTipText = If(mToolTip <> "", mToolTip, master.ToolTipText)
            Dim img As Image = If(mImage, If(mIcon IsNot Nothing, mIcon.ToBitmap(), Nothing))
            If img Is Nothing AndAlso mImageIndex < 0 Then
                img = If(master.Image, If(master.Icon IsNot Nothing, master.Icon.ToBitmap(), Nothing))
            End If
            Dim index As Integer = If(mImageIndex >= 0, mImageIndex, master.ImageIndex)
            If img IsNot Nothing Then
                item.Image = img
            ElseIf index >= 0 AndAlso item.Owner IsNot Nothing AndAlso item.Owner.ImageList IsNot Nothing Then
                item.ImageIndex = index
            Else
                item.Image = Nothing
            End If
            item.Enabled = IsEnabled(master)
            item.Visible = IsVisible(master)
        End Sub
    End Class

    Public Class UICommandCollection
        Inherits JanusCollection(Of UICommand)

        ''' <summary>The command with that key (Nothing when there is none).</summary>
        Default Public Overloads ReadOnly Property Item(key As String) As UICommand
            Get
                Return Me.FirstOrDefault(Function(c) c.Key = key)
            End Get
        End Property
    End Class

    Public Class UICommandBarCollection
        Inherits JanusCollection(Of UICommandBar)
    End Class

    Public Class UIContextMenuCollection
        Inherits JanusCollection(Of UIContextMenu)
    End Class

    Public Class PopupSettings
        Public ReadOnly Property StateStyles As New UIStateStyles
    End Class

    ''' <summary>Holds the commands of a form or view, raises CommandClick for them and runs their shortcut keys.</summary>
    Public Class UICommandManager
        Inherits Component
        Implements ISupportInitialize

        Private Shared ReadOnly Managers As New List(Of UICommandManager)
        Private Shared mFilter As ShortcutFilter

        Private ReadOnly mCommands As New UICommandCollection
        Private ReadOnly mBars As New UICommandBarCollection
        Private ReadOnly mMenus As New UIContextMenuCollection

        Public Event CommandClick(sender As Object, e As CommandEventArgs)

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
            mCommands.Added = Sub(c) AddHandler c.Changed, AddressOf CommandChanged
            mCommands.Removed = Sub(c) RemoveHandler c.Changed, AddressOf CommandChanged
            mBars.Added = Sub(b) If b.CommandManager Is Nothing Then b.CommandManager = Me
            mMenus.Added = Sub(m) If m.CommandManager Is Nothing Then m.CommandManager = Me
            SyncLock Managers
                Managers.Add(Me)
                If mFilter Is Nothing Then
                    mFilter = New ShortcutFilter
                    Application.AddMessageFilter(mFilter)
                End If
            End SyncLock
        End Sub

        Public ReadOnly Property Commands As UICommandCollection
            Get
                Return mCommands
            End Get
        End Property

        Public ReadOnly Property CommandBars As UICommandBarCollection
            Get
                Return mBars
            End Get
        End Property

        Public ReadOnly Property ContextMenus As UIContextMenuCollection
            Get
                Return mMenus
            End Get
        End Property

        ''' <summary>Shortcut keys work while this control is shown in the active window (the focus in it first).</summary>
        Public Property ContainerControl As ContainerControl
        Public Property TopRebar As UIRebar
        Public Property BottomRebar As UIRebar
        Public Property LeftRebar As UIRebar
        Public Property RightRebar As UIRebar
        Public Property AllowClose As InheritableBoolean
        ''' <summary>
        ''' The stub stores the customization settings and nothing reads them, so it offers no
        ''' customize dialog, customize button or add/remove button, unlike the Janus manager.
        ''' </summary>
        Public Property AllowCustomize As InheritableBoolean
        Public Property ShowAddRemoveButton As InheritableBoolean
        Public Property ShowCustomizeButton As InheritableBoolean
        Public Property ShowQuickCustomizeMenu As Boolean
        Public Property LockCommandBars As Boolean
        Public Property Id As Guid
        Public Property LargeImageSize As Size
        Public Property View As View
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleManager As VisualStyleManager

        ''' <summary>The manager's command with that key.</summary>
        Friend Function FindCommand(key As String) As UICommand
            For Each c As UICommand In mCommands
                If c.Key = key Then Return c
            Next
            Return Nothing
        End Function

        Private Sub CommandChanged(sender As Object, e As EventArgs)
            For Each b As UICommandBar In mBars
                b.RefreshItems()
            Next
        End Sub

        ''' <summary>Runs a command: its Click, its master's Click, the bar's and the manager's CommandClick.</summary>
        Friend Sub Execute(command As UICommand, bar As UICommandBar)
            Dim e As New CommandEventArgs(command)
            command.RaiseClick(e)
            Dim master As UICommand = FindCommand(command.Key)
            If master IsNot Nothing AndAlso master IsNot command Then master.RaiseClick(e)
            If bar IsNot Nothing Then bar.RaiseCommandClick(e)
            RaiseEvent CommandClick(Me, e)
        End Sub

        ''' <summary>Runs the enabled command bound to these keys that is shown (a hidden one's key is free), as clicked
        ''' on the first bar that shows it.</summary>
        Private Function ProcessShortcut(keys As Keys) As Boolean
            Dim master As UICommand = Nothing
            For Each c As UICommand In mCommands
                If c.Shortcut <> Shortcut.None AndAlso CType(c.Shortcut, Keys) = keys AndAlso c.CommandType <> CommandType.Separator AndAlso c.IsVisible(Nothing) Then
                    master = c
                    Exit For
                End If
            Next
            If master Is Nothing OrElse Not master.IsEnabled(Nothing) Then Return False
            For Each b As UICommandBar In mBars
                For Each c As UICommand In b.Commands
                    If c.Key = master.Key Then
                        If Not c.IsEnabled(master) Then Return False
                        Execute(c, b)
                        Return True
                    End If
                Next
            Next
            Execute(master, Nothing)
            Return True
        End Function

        ''' <summary>
        ''' The window the keys are for: a modal window open in front of the others (wherever the focus was left),
        ''' else the window of the focused control, else the active or last shown one.
        ''' </summary>
        Private Shared Function ActiveWindow(focused As Control) As Form
            Dim shown As List(Of Form) = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).ToList()
            Dim modal As Form = shown.LastOrDefault(Function(f) f.Modal)
            If modal IsNot Nothing Then Return modal
            If focused IsNot Nothing AndAlso focused.FindForm() IsNot Nothing Then Return focused.FindForm()
            Return If(Form.ActiveForm, shown.LastOrDefault())
        End Function

        ''' <summary>Managers whose container shows in the active window, the innermost containing the focus first.</summary>
        Private Shared Function Candidates(focused As Control) As List(Of UICommandManager)
            Dim form As Form = ActiveWindow(focused)
            Dim list As New List(Of UICommandManager)
            SyncLock Managers
                For Each m As UICommandManager In Managers
                    Dim c As ContainerControl = m.ContainerControl
                    If c Is Nothing OrElse c.IsDisposed OrElse Not c.Visible Then Continue For
                    If (If(TryCast(c, Form), c.FindForm())) IsNot form Then Continue For
                    list.Add(m)
                Next
            End SyncLock
            Dim depth = Function(m As UICommandManager) As Integer
                            If focused Is Nothing OrElse Not (m.ContainerControl Is focused OrElse m.ContainerControl.Contains(focused)) Then Return Integer.MaxValue
                            Dim n As Integer = 0
                            Dim p As Control = focused
                            While p IsNot m.ContainerControl
                                n += 1
                                p = p.Parent
                            End While
                            Return n
                        End Function
            Return list.OrderBy(depth).ToList()
        End Function

        Private Class ShortcutFilter
            Implements IMessageFilter

            Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
                Const WM_KEYDOWN As Integer = &H100, WM_SYSKEYDOWN As Integer = &H104
                If m.Msg <> WM_KEYDOWN AndAlso m.Msg <> WM_SYSKEYDOWN Then Return False
                Dim key As Keys = CType(m.WParam.ToInt64() And &HFFFF, Keys)
                If key = Keys.ShiftKey OrElse key = Keys.ControlKey OrElse key = Keys.Menu Then Return False
                Dim focused As Control = Control.FromChildHandle(m.HWnd)
                For Each manager As UICommandManager In Candidates(focused)
                    If manager.ProcessShortcut(key Or Control.ModifierKeys) Then Return True
                Next
                Return False
            End Function
        End Class

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            CommandChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            SyncLock Managers
                Managers.Remove(Me)
            End SyncLock
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>A tool bar showing its commands as tool strip buttons, on as many rows as they need; a click runs the command through the manager.</summary>
    Public Class UICommandBar
        Inherits ToolStrip
        Implements ISupportInitialize

        Private ReadOnly mCommands As New UICommandCollection
        Private mManager As UICommandManager

        Public Event CommandClick(sender As Object, e As CommandEventArgs)

        Public Sub New()
            MyBase.New()
            ' The bar has no grip and always flows onto further rows, whatever Wrappable or
            ' LockCommandBar say, so the user can never drag or float it as with a Janus command
            ' bar.
            GripStyle = ToolStripGripStyle.Hidden
            ' the commands that don't fit go on further rows, all in sight (Mono's overflow button leaves some drawn
            ' over others), as a wrappable bar does
            LayoutStyle = ToolStripLayoutStyle.Flow
            mCommands.Added = Sub(c)
                                  AddHandler c.Changed, AddressOf CommandChanged
                                  RebuildItems()
                              End Sub
            mCommands.Removed = Sub(c)
                                    RemoveHandler c.Changed, AddressOf CommandChanged
                                    RebuildItems()
                                End Sub
        End Sub

        Public ReadOnly Property Commands As UICommandCollection
            Get
                Return mCommands
            End Get
        End Property

        Public Property CommandManager As UICommandManager
            Get
                Return mManager
            End Get
            Set(value As UICommandManager)
                mManager = value
                If value IsNot Nothing AndAlso Not value.CommandBars.Contains(Me) Then value.CommandBars.Add(Me)
                RefreshItems()
            End Set
        End Property

        Public Property Key As String
        Public Property AllowMerge As InheritableBoolean
        ''' <summary>
        ''' A bar of type Menu is still shown as a row of buttons here, and commands have no
        ''' sub-commands, whereas a Janus menu bar opens drop-down menus.
        ''' </summary>
        Public Property CommandBarType As CommandBarType
        Public Property CommandsStyle As CommandStyle
        Public Property FloatingSize As Size
        Public Property FullRow As Boolean
        Public Property LockCommandBar As InheritableBoolean
        Public Property MergeRowOrder As Integer
        Public Property RowIndex As Integer
        Public Property ShowAddRemoveButton As InheritableBoolean
        Public Property ShowCustomizeButton As InheritableBoolean
        Public Property View As View
        Public Property VisualStyle As VisualStyle
        Public Property Wrappable As InheritableBoolean

        ''' <summary>The height the bar needs at that width: its tallest command, on each row its commands fill.</summary>
        Friend Function RowsHeight(width As Integer) As Integer
            Dim x As Integer = 0, row As Integer = 0, total As Integer = 0
            For Each item As ToolStripItem In Items
                If Not item.Available Then Continue For
                Dim s As Size = item.GetPreferredSize(Size.Empty) + item.Margin.Size
                If x > 0 AndAlso x + s.Width > width - Padding.Horizontal Then
                    total += row
                    x = 0
                    row = 0
                End If
                x += s.Width
                row = Math.Max(row, s.Height)
            Next
            Return total + row + Padding.Vertical
        End Function

        Private Sub CommandChanged(sender As Object, e As EventArgs)
            RefreshItems()
        End Sub

        ''' <summary>Visible as set on the bar itself (Visible also reads False while the form is not shown yet).</summary>
        Friend Property OwnVisible As Boolean = True

        Protected Overrides Sub SetVisibleCore(value As Boolean)
            OwnVisible = value
            MyBase.SetVisibleCore(value)
            If Parent IsNot Nothing Then Parent.PerformLayout()
        End Sub

        Private Sub RebuildItems()
            Dim old As New List(Of ToolStripItem)(Items.Cast(Of ToolStripItem)())
            Items.Clear()
            For Each i As ToolStripItem In old
                i.Dispose()
            Next
            For Each c As UICommand In mCommands
                Dim item As ToolStripItem
                If c.CommandType = CommandType.Separator Then
                    item = New ToolStripSeparator
                Else
                    item = New ToolStripButton With {.TextImageRelation = Global.System.Windows.Forms.TextImageRelation.ImageBeforeText}
                    AddHandler item.Click, AddressOf ItemClick
                End If
                item.Tag = c
                Items.Add(item)
            Next
            RefreshItems()
        End Sub

        Friend Sub RefreshItems()
            For Each item As ToolStripItem In Items
                Dim c As UICommand = TryCast(item.Tag, UICommand)
                If c Is Nothing Then Continue For
                Dim master As UICommand = If(mManager IsNot Nothing, mManager.FindCommand(c.Key), Nothing)
                If TypeOf item Is ToolStripSeparator Then
                    item.Visible = c.IsVisible(master)
                Else
                    c.ApplyTo(item, master)
                End If
            Next
            ' the band sizes the bar to the commands now shown
            If Parent IsNot Nothing Then Parent.PerformLayout()
        End Sub

        Private Sub ItemClick(sender As Object, e As EventArgs)
            Dim c As UICommand = CType(CType(sender, ToolStripItem).Tag, UICommand)
            If mManager IsNot Nothing Then
                mManager.Execute(c, Me)
            Else
                Dim args As New CommandEventArgs(c)
                c.RaiseClick(args)
                RaiseCommandClick(args)
            End If
        End Sub

        Friend Sub RaiseCommandClick(e As CommandEventArgs)
            RaiseEvent CommandClick(Me, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            RefreshItems()
        End Sub
    End Class

    ''' <summary>The band along one side of the container that holds command bars, sized to them.</summary>
    Public Class UIRebar
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly mBars As New UICommandBarCollection
        Private mSizing As Boolean

        Public Sub New()
            mBars.Added = Sub(b)
                              If b.Parent IsNot Me Then Controls.Add(b)
                          End Sub
        End Sub

        Public ReadOnly Property CommandBars As UICommandBarCollection
            Get
                Return mBars
            End Get
        End Property

        Public Property CommandManager As UICommandManager

        Private ReadOnly Property Vertical As Boolean
            Get
                Return Dock = DockStyle.Left OrElse Dock = DockStyle.Right
            End Get
        End Property

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            If TypeOf e.Control Is UICommandBar AndAlso Vertical Then e.Control.Dock = DockStyle.Left
            MyBase.OnControlAdded(e)
        End Sub

        ''' <summary>
        ''' Sizes the band to its bars: along the top or bottom the bars go one under the other by RowIndex, the width
        ''' of the band, each as high as its commands need at that width.
        ''' </summary>
        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            If Not Vertical AndAlso Dock <> DockStyle.None AndAlso Dock <> DockStyle.Fill Then
                Dim y As Integer = 0
                For Each bar As UICommandBar In Controls.OfType(Of UICommandBar)().Where(Function(b) b.OwnVisible).OrderBy(Function(b) b.RowIndex).ToList()
                    bar.AutoSize = False
                    Dim h As Integer = bar.RowsHeight(Width)
                    bar.Bounds = New Rectangle(0, y, Width, h)
                    y += h
                Next
                If Not mSizing Then
                    mSizing = True
                    Height = y
                    mSizing = False
                End If
                Exit Sub
            End If
            MyBase.OnLayout(e)
            If mSizing OrElse Dock = DockStyle.None OrElse Dock = DockStyle.Fill Then Exit Sub
            Dim total As Integer = 0
            For Each c As Control In Controls
                Dim bar As UICommandBar = TryCast(c, UICommandBar)
                If bar IsNot Nothing AndAlso bar.OwnVisible Then total += If(Vertical, c.Width, c.Height)
            Next
            mSizing = True
            If Vertical Then Width = total Else Height = total
            mSizing = False
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            PerformLayout()
        End Sub
    End Class

    ''' <summary>A pop-up menu of commands, opened by a drop-down UIButton; a click runs the command through the manager.</summary>
    Public Class UIContextMenu
        Inherits Component
        Implements ISupportInitialize

        Public ReadOnly Property Commands As New UICommandCollection
        Public ReadOnly Property PopupSettings As New PopupSettings
        Public Property CommandManager As UICommandManager
        Public Property Key As String
        Public Property UseThemes As InheritableBoolean
        Public Property VisualStyle As VisualStyle

        Friend Sub Show(control As Control, position As Point)
            Dim menu As New ContextMenuStrip
            Dim font As Font = PopupSettings.StateStyles.FormatStyle.GetFont(menu.Font)
            menu.Font = font
            For Each c As UICommand In Commands
                Dim master As UICommand = If(CommandManager IsNot Nothing, CommandManager.FindCommand(c.Key), Nothing)
                If c.CommandType = CommandType.Separator Then
                    menu.Items.Add(New ToolStripSeparator With {.Visible = c.IsVisible(master)})
                    Continue For
                End If
                Dim item As New ToolStripMenuItem
                menu.Items.Add(item)
                c.ApplyTo(item, master)
                Dim command As UICommand = c
                AddHandler item.Click, Sub()
                                           If CommandManager IsNot Nothing Then
                                               CommandManager.Execute(command, Nothing)
                                           Else
                                               command.RaiseClick(New CommandEventArgs(command))
                                           End If
                                       End Sub
            Next
            AddHandler menu.Closed, Sub() control.BeginInvoke(New MethodInvoker(AddressOf menu.Dispose))
            menu.Show(control, position)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
