' Stand-in for the Janus Windows Forms controls (Janus.Windows.Common), built on standard WinForms:
' colour schemes and the visual style manager that Janus controls and forms register with.
Imports System.ComponentModel

Namespace Janus.Windows.Common

    Public Enum VisualStyle
        Standard = 0
        Office2003 = 1
        Office2007 = 2
        VS2005 = 3
    End Enum

    ''' <summary>A named set of colours; controls styled by a VisualStyleManager take theirs from it.</summary>
    Public Class JanusColorScheme
        Inherits Component
        Implements ISupportInitialize

        Public Property Name As String = ""
        Public Property UseThemes As Boolean = True
        Public Property VisualStyle As VisualStyle = VisualStyle.Office2003
        Public Property Office2007CustomColor As Color = Color.Empty
        Public Property ActiveCaptionColor As Color
        Public Property ActiveCaptionTextColor As Color
        Public Property ControlColor As Color
        Public Property ControlDarkColor As Color
        Public Property ControlTextColor As Color
        Public Property DisabledColor As Color
        Public Property GrayTextColor As Color
        Public Property HighlightColor As Color
        Public Property HighlightTextColor As Color
        Public Property InfoColor As Color
        Public Property InfoTextColor As Color
        Public Property MenuColor As Color
        Public Property MenuTextColor As Color
        Public Property WindowColor As Color
        Public Property WindowTextColor As Color

        Public Sub New()
            ResetColors()
        End Sub

        Public Sub New(name As String, baseColor As Color)
            Me.New()
            Me.Name = name
            SetColors(baseColor)
        End Sub

        ''' <summary>Back to the system colours.</summary>
        Public Sub ResetColors()
            ActiveCaptionColor = SystemColors.ActiveCaption
            ActiveCaptionTextColor = SystemColors.ActiveCaptionText
            ControlColor = SystemColors.Control
            ControlDarkColor = SystemColors.ControlDark
            ControlTextColor = SystemColors.ControlText
            DisabledColor = SystemColors.Control
            GrayTextColor = SystemColors.GrayText
            HighlightColor = SystemColors.Highlight
            HighlightTextColor = SystemColors.HighlightText
            InfoColor = SystemColors.Info
            InfoTextColor = SystemColors.InfoText
            MenuColor = SystemColors.Menu
            MenuTextColor = SystemColors.MenuText
            WindowColor = SystemColors.Window
            WindowTextColor = SystemColors.WindowText
        End Sub

        ''' <summary>Derives the control colours from one base colour.</summary>
        Public Sub SetColors(baseColor As Color)
            ControlColor = baseColor
            DisabledColor = baseColor
            ControlDarkColor = ControlPaint.Dark(baseColor)
            ActiveCaptionColor = ControlDarkColor
            GrayTextColor = ControlDarkColor
            HighlightColor = ControlPaint.Light(baseColor)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>List base of the Janus collections: AddRange, and tells its owner what comes and goes.</summary>
    <EditorBrowsable(EditorBrowsableState.Never)>
    Public Class JanusCollection(Of T)
        Inherits System.Collections.ObjectModel.Collection(Of T)

        Friend Added As Action(Of T)
        Friend Removed As Action(Of T)

        Public Sub AddRange(items As T())
            If items Is Nothing Then Exit Sub
            For Each i As T In items
                Add(i)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            If Added IsNot Nothing Then Added(item)
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As T)
            Dim old As T = Me(index)
            MyBase.SetItem(index, item)
            If Removed IsNot Nothing Then Removed(old)
            If Added IsNot Nothing Then Added(item)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim old As T = Me(index)
            MyBase.RemoveItem(index)
            If Removed IsNot Nothing Then Removed(old)
        End Sub

        Protected Overrides Sub ClearItems()
            Dim old As New List(Of T)(Me)
            MyBase.ClearItems()
            If Removed IsNot Nothing Then old.ForEach(Removed)
        End Sub
    End Class

    Public Class JanusColorSchemeCollection
        Inherits JanusCollection(Of JanusColorScheme)

        Default Public Overloads ReadOnly Property Item(name As String) As JanusColorScheme
            Get
                For Each s As JanusColorScheme In Me
                    If String.Equals(s.Name, name, StringComparison.OrdinalIgnoreCase) Then Return s
                Next
                Return Nothing
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Holds the colour schemes; controls whose VisualStyleManager property points here take the colours
    ''' of their scheme (their own ColorScheme, or DefaultColorScheme).
    ''' </summary>
    Public Class VisualStyleManager
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly mSchemes As New JanusColorSchemeCollection
        Private mDefault As String = ""

        Friend Event SchemeChanged As EventHandler

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public ReadOnly Property ColorSchemes As JanusColorSchemeCollection
            Get
                Return mSchemes
            End Get
        End Property

        Public Property DefaultColorScheme As String
            Get
                Return mDefault
            End Get
            Set(value As String)
                mDefault = value
                RaiseEvent SchemeChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>The scheme of that name, else the default one (Nothing when there is none).</summary>
        Friend Function GetScheme(name As String) As JanusColorScheme
            Dim s As JanusColorScheme = Nothing
            If Not String.IsNullOrEmpty(name) Then s = mSchemes(name)
            If s Is Nothing AndAlso Not String.IsNullOrEmpty(mDefault) Then s = mSchemes(mDefault)
            Return s
        End Function

        ''' <summary>Makes this manager style the control and, when asked, every control inside it.</summary>
        Public Sub AddControl(control As Control, includeChildren As Boolean)
            If control Is Nothing Then Exit Sub
            Dim p As PropertyDescriptor = TypeDescriptor.GetProperties(control)("VisualStyleManager")
            If p IsNot Nothing AndAlso Not p.IsReadOnly AndAlso p.PropertyType Is GetType(VisualStyleManager) Then p.SetValue(control, Me)
            If includeChildren Then
                For Each c As Control In control.Controls
                    AddControl(c, True)
                Next
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class SuperTipSettings
        Public Property HeaderText As String = ""
        Public Property Text As String = ""
        Public Property HeaderImage As Image
        Public Property ImageListProvider As Object

        ''' <summary>Header and text as one tooltip string.</summary>
        Friend Function ToolTip() As String
            If String.IsNullOrEmpty(HeaderText) Then Return Text
            If String.IsNullOrEmpty(Text) Then Return HeaderText
            Return HeaderText & vbCrLf & Text
        End Function
    End Class

    ''' <summary>Shows super tips (header and text) as tooltips on the controls given to it.</summary>
    Public Class JanusSuperTip
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly mTip As New ToolTip

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        ''' <summary>
        ''' Font and ImageList are only stored: the plain ToolTip below draws with its own defaults
        ''' and no images, unlike the library's super tip, which uses them.
        ''' </summary>
        Public Property Font As Font
        Public Property ImageList As ImageList

        Public Property AutoPopDelay As Integer
            Get
                Return mTip.AutoPopDelay
            End Get
            Set(value As Integer)
                mTip.AutoPopDelay = value
            End Set
        End Property

        Public Sub SetSuperTip(control As Label, settings As SuperTipSettings)
            If control Is Nothing Then Exit Sub
            mTip.SetToolTip(control, If(settings Is Nothing, "", settings.ToolTip()))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then mTip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace

Namespace Janus.Windows.Common.Layouts

    ''' <summary>An object a saved layout refers to by name (an image), restored with the layout.</summary>
    Public Class JanusLayoutReference
        Public Sub New(name As String)
            Me.Name = name
        End Sub

        Public ReadOnly Property Name As String
        Public Property Instance As Image
    End Class

    Public Class JanusLayoutReferenceCollection
        Inherits Janus.Windows.Common.JanusCollection(Of JanusLayoutReference)
    End Class

End Namespace
