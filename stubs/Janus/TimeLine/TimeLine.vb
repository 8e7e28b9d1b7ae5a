' Stand-in for the Janus Windows Forms controls (Janus.Windows.TimeLine), built on a WinForms control that
' draws itself: a month scale from MinDate to MaxDate and one coloured bar per item, cascading down.
Imports System.ComponentModel

Namespace Janus.Windows.TimeLine

    Public Enum AllowItemDrag
        None = 0
        SameGroup = 1
    End Enum

    Public Enum BorderStyle
        None = 0
        FixedSingle = 1
    End Enum

    Public Enum ItemSizeMode
        [Default] = 0
        CascadeSingleLine = 1
    End Enum

    Public Enum TimeLineInterval
        Day = 0
        Month = 1
    End Enum

    Public Enum VisualStyle
        Standard = 0
        Office2007 = 1
    End Enum

    Public Class TimeLineFormatStyle
        Public Property BackColor As Color = Color.Empty
    End Class

    Public Class TimeLineTier
        Public Property CustomFormat As String = ""
        Public Property Interval As TimeLineInterval
    End Class

    Public Class TimeLineDropDownCalendar
        Public Property Name As String
    End Class

    Public Class TimeLineItem
        Public Property StartTime As Date
        Public Property EndTime As Date
        Public Property Text As String = ""
        Public ReadOnly Property ItemBarFomatStyle As New TimeLineFormatStyle
    End Class

    Public Class TimeLineItemCollection
        Inherits Common.JanusCollection(Of TimeLineItem)
    End Class

    Public Class TimeLine
        Inherits Control
        Implements ISupportInitialize

        Private mMin As Date = Date.Today
        Private mMax As Date = Date.Today.AddMonths(1)
        Private mBorder As BorderStyle

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
            Items.Added = Sub(i) Invalidate()
            Items.Removed = Sub(i) Invalidate()
        End Sub

        Public ReadOnly Property Items As New TimeLineItemCollection
        Public ReadOnly Property BottomTier As New TimeLineTier
        Public ReadOnly Property MiddleTier As New TimeLineTier
        Public ReadOnly Property DropDownCalendar As New TimeLineDropDownCalendar
        ''' <summary>
        ''' The stub keeps these settings but never reads them, so nothing here lets the user edit
        ''' or drag items, indents groups or sizes rows by RowHeight. Row height comes from the
        ''' control's height divided among the items, whereas the Janus control acts on these
        ''' settings.
        ''' </summary>
        Public Property AllowEdit As Boolean
        Public Property AllowExpandRowHeader As Boolean
        Public Property AllowItemDrag As AllowItemDrag
        Public Property FirstDate As Date
        Public Property GroupIndent As Integer
        Public Property ItemSizeMode As ItemSizeMode
        Public Property MinItemWidth As Integer
        Public Property RowHeaderWidth As Integer
        Public Property RowHeight As Integer
        Public Property ToolTipDelay As Integer
        Public Property TooltipFont As Font
        Public Property VisualStyle As VisualStyle

        Public Property BorderStyle As BorderStyle
            Get
                Return mBorder
            End Get
            Set(value As BorderStyle)
                mBorder = value
                Invalidate()
            End Set
        End Property

        Public Property MinDate As Date
            Get
                Return mMin
            End Get
            Set(value As Date)
                mMin = value
                Invalidate()
            End Set
        End Property

        Public Property MaxDate As Date
            Get
                Return mMax
            End Get
            Set(value As Date)
                mMax = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.Clear(SystemColors.Window)
            Dim span As Double = Math.Max(1, (mMax - mMin).TotalDays)
            Dim x = Function(d As Date) CInt(Math.Max(-1, Math.Min(Width + 1, (d - mMin).TotalDays / span * Width)))
            Dim scaleHeight As Integer = Font.Height + 4
            Dim format As String = If(MiddleTier.CustomFormat <> "", MiddleTier.CustomFormat, "MMM yy")
            Dim month As New Date(mMin.Year, mMin.Month, 1)
            Dim free As Integer = 0
            ' Labels come one per month, in MiddleTier's format, whatever either tier's Interval
            ' says, and BottomTier is never drawn; the Janus control draws each tier at its own
            ' interval.
            While month <= mMax
                Dim left As Integer = x(month)
                g.DrawLine(SystemPens.ControlDark, left, 0, left, Height)
                Dim label As String = month.ToString(format)
                If left + 2 >= free Then
                    TextRenderer.DrawText(g, label, Font, New Point(left + 2, 2), SystemColors.ControlText)
                    free = left + 6 + TextRenderer.MeasureText(label, Font).Width
                End If
                month = month.AddMonths(1)
            End While
            g.DrawLine(SystemPens.ControlDark, 0, scaleHeight, Width, scaleHeight)
            If Items.Count > 0 Then
                Dim rowHeight As Integer = Math.Max(4, (Height - scaleHeight - 2) \ Items.Count)
                For i As Integer = 0 To Items.Count - 1
                    Dim item As TimeLineItem = Items(i)
                    Dim r As New Rectangle(x(item.StartTime), scaleHeight + 1 + i * rowHeight, Math.Max(2, x(item.EndTime) - x(item.StartTime)), rowHeight - 1)
                    Using b As New SolidBrush(If(item.ItemBarFomatStyle.BackColor.IsEmpty, SystemColors.Highlight, item.ItemBarFomatStyle.BackColor))
                        g.FillRectangle(b, r)
                    End Using
                    TextRenderer.DrawText(g, item.Text, Font, r, SystemColors.ControlText, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
                Next
            End If
            If mBorder = BorderStyle.FixedSingle Then ControlPaint.DrawBorder(g, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub
    End Class

End Namespace
