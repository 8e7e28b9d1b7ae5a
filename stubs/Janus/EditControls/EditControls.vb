' Stand-in for the Janus Windows Forms controls (Janus.Windows.EditControls), built on WinForms controls:
' button, check box and radio button are the WinForms ones with the Janus properties; the group box and the
' progress bar draw themselves. UIComboBox is in UIComboBox.vb.
Imports System.ComponentModel
Imports Janus.Windows.Common

Namespace Janus.Windows.EditControls

    Public Enum ButtonStyle
        Button = 0
        Borderless = 1
        DropDown = 2
        Push = 3
        Seamless = 4
        Style4 = 5
        ToolStripButton = 6
        ToolbarButton = 7
    End Enum

    Public Enum ComboStyle
        Combo = 0
        DropDownList = 1
    End Enum

    ''' <summary>Etched draws the whole frame with the text on top; Top and Bottom draw one line; None draws nothing.</summary>
    Public Enum FrameStyle
        Etched = 0
        None = 1
        Top = 2
        Bottom = 3
    End Enum

    Public Enum ImageHorizontalAlignment
        Near = 0
        Far = 1
    End Enum

    Public Enum TextAlignment
        Near = 0
        Center = 1
        Far = 2
    End Enum

    Friend Module Alignment
        ''' <summary>The WinForms alignment for a horizontal and a vertical Janus one.</summary>
        Friend Function ToContent(horizontal As TextAlignment, vertical As TextAlignment) As ContentAlignment
            Dim h As Integer = If(horizontal = TextAlignment.Center, 1, If(horizontal = TextAlignment.Far, 2, 0))
            Dim v As Integer = If(vertical = TextAlignment.Near, 0, If(vertical = TextAlignment.Far, 2, 1))
            Return CType(1 << (v * 4 + h), ContentAlignment)
        End Function

        Friend ReadOnly Tips As New ToolTip
    End Module

    ''' <summary>A button; with a VisualStyleManager it takes the colours of its ColorScheme (or the default one).</summary>
    Public Class UIButton
        Inherits Button

        Private mManager As VisualStyleManager
        Private mColorScheme As String = ""
        Private mIcon As Icon
        Private mImageAlignment As ImageHorizontalAlignment
        Private mSaved As Color() = Nothing

        ''' <summary>
        ''' Appearance, AssociatedUICommand, HighlightActiveButton, ImageSize and VisualStyle are
        ''' only stored in this stub and change nothing on screen or in behaviour, whereas the Janus
        ''' button uses them for its look and its link to a command.
        ''' </summary>
        Public Property Appearance As UI.Appearance
        Public Property AssociatedUICommand As String
        Public Property ButtonStyle As ButtonStyle
        Public Property DropDownContextMenu As UI.CommandBars.UIContextMenu
        Public Property HighlightActiveButton As Boolean
        Public Property ImageSize As Size
        Public Property VisualStyle As UI.VisualStyle

        Public Property Icon As Icon
            Get
                Return mIcon
            End Get
            Set(value As Icon)
                mIcon = value
                If value IsNot Nothing AndAlso Image Is Nothing Then Image = value.ToBitmap()
            End Set
        End Property

        Public Property ImageHorizontalAlignment As ImageHorizontalAlignment
            Get
                Return mImageAlignment
            End Get
            Set(value As ImageHorizontalAlignment)
                mImageAlignment = value
                ImageAlign = If(value = ImageHorizontalAlignment.Far, ContentAlignment.MiddleRight, ContentAlignment.MiddleLeft)
            End Set
        End Property

        Public Property ToolTipText As String
            Get
                Return Tips.GetToolTip(Me)
            End Get
            Set(value As String)
                Tips.SetToolTip(Me, value)
            End Set
        End Property

        Public Property ColorScheme As String
            Get
                Return mColorScheme
            End Get
            Set(value As String)
                mColorScheme = If(value, "")
                ApplyScheme(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property VisualStyleManager As VisualStyleManager
            Get
                Return mManager
            End Get
            Set(value As VisualStyleManager)
                If mManager IsNot Nothing Then RemoveHandler mManager.SchemeChanged, AddressOf ApplyScheme
                mManager = value
                If value IsNot Nothing Then AddHandler value.SchemeChanged, AddressOf ApplyScheme
                ApplyScheme(Me, EventArgs.Empty)
            End Set
        End Property

        Private Sub ApplyScheme(sender As Object, e As EventArgs)
            Dim scheme As JanusColorScheme = If(mManager IsNot Nothing, mManager.GetScheme(mColorScheme), Nothing)
            If scheme Is Nothing Then
                If mSaved IsNot Nothing Then
                    BackColor = mSaved(0)
                    ForeColor = mSaved(1)
                    mSaved = Nothing
                End If
                Exit Sub
            End If
            If mSaved Is Nothing Then mSaved = {BackColor, ForeColor}
            If Not scheme.ControlColor.IsEmpty Then BackColor = scheme.ControlColor
            If Not scheme.ControlTextColor.IsEmpty Then ForeColor = scheme.ControlTextColor
        End Sub

        ''' <summary>A drop-down button opens its context menu under itself instead of clicking.</summary>
        Protected Overrides Sub OnClick(e As EventArgs)
            If ButtonStyle = ButtonStyle.DropDown AndAlso DropDownContextMenu IsNot Nothing Then
                DropDownContextMenu.Show(Me, New Point(0, Height))
            Else
                MyBase.OnClick(e)
            End If
        End Sub
    End Class

    Public Class UICheckBox
        Inherits CheckBox

        Private mTextAlignment As TextAlignment

        ''' <summary>
        ''' Icon, VisualStyle and VisualStyleManager are only stored in this stub: the check box is
        ''' drawn by WinForms with no icon and takes no visual style or colour scheme, unlike the
        ''' Janus control, which draws itself from them.
        ''' </summary>
        Public Property Icon As Icon
        Public Property CheckedValue As String
        Public Property UncheckedValue As String
        Public Property VisualStyle As UI.VisualStyle
        Public Property VisualStyleManager As VisualStyleManager

        Public Property TextAlignment As TextAlignment
            Get
                Return mTextAlignment
            End Get
            Set(value As TextAlignment)
                mTextAlignment = value
                TextAlign = ToContent(value, TextAlignment.Center)
            End Set
        End Property
    End Class

    Public Class UIRadioButton
        Inherits RadioButton

        Private mTextAlignment As TextAlignment
        Private mVertical As TextAlignment = TextAlignment.Center

        ''' <summary>
        ''' Icon, ImageSize, VisualStyle and VisualStyleManager are only stored in this stub: the
        ''' radio button is drawn by WinForms with no icon and no visual style or colour scheme,
        ''' unlike the Janus control, which uses them when drawing.
        ''' </summary>
        Public Property Icon As Icon
        Public Property ImageSize As Size
        Public Property VisualStyle As UI.VisualStyle
        Public Property VisualStyleManager As VisualStyleManager

        Public Property TextAlignment As TextAlignment
            Get
                Return mTextAlignment
            End Get
            Set(value As TextAlignment)
                mTextAlignment = value
                TextAlign = ToContent(value, mVertical)
            End Set
        End Property

        Public Property TextVerticalAlignment As TextAlignment
            Get
                Return mVertical
            End Get
            Set(value As TextAlignment)
                mVertical = value
                TextAlign = ToContent(mTextAlignment, value)
            End Set
        End Property
    End Class

    ''' <summary>A container drawn with the frame its FrameStyle asks for and its Text on top.</summary>
    Public Class UIGroupBox
        Inherits Panel
        Implements ISupportInitialize

        Private mFrame As FrameStyle
        Private mBorder As Color = Color.Empty

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        ''' <summary>
        ''' VisualStyle and VisualStyleManager are only stored in this stub, and the frame is
        ''' painted from BorderColor or a system colour, whereas the Janus group box takes its look
        ''' from the style and the manager's scheme.
        ''' </summary>
        Public Property VisualStyle As UI.Dock.PanelVisualStyle
        Public Property VisualStyleManager As VisualStyleManager

        Public Property FrameStyle As FrameStyle
            Get
                Return mFrame
            End Get
            Set(value As FrameStyle)
                mFrame = value
                Invalidate()
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return mBorder
            End Get
            Set(value As Color)
                mBorder = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If mFrame = FrameStyle.None Then Exit Sub
            Dim textSize As Size = If(Text = "", Size.Empty, TextRenderer.MeasureText(Text, Font))
            Dim top As Integer = If(mFrame = FrameStyle.Bottom, Height - 1, Math.Max(textSize.Height \ 2, 0))
            Using pen As New Pen(If(mBorder.IsEmpty, SystemColors.ControlDark, mBorder))
                If mFrame = FrameStyle.Etched Then
                    e.Graphics.DrawRectangle(pen, 0, top, Width - 1, Height - top - 1)
                Else
                    e.Graphics.DrawLine(pen, 0, top, Width - 1, top)
                End If
            End Using
            If Text <> "" AndAlso mFrame <> FrameStyle.Bottom Then
                Dim r As New Rectangle(6, 0, textSize.Width, textSize.Height)
                Using b As New SolidBrush(If(BackColor.A = 0 AndAlso Parent IsNot Nothing, Parent.BackColor, BackColor))
                    e.Graphics.FillRectangle(b, r)
                End Using
                TextRenderer.DrawText(e.Graphics, Text, Font, r, ForeColor)
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub
    End Class

    ''' <summary>A bar filled from Minimum to Value (out of Maximum), with the percentage written on it when asked.</summary>
    Public Class UIProgressBar
        Inherits Control

        Private mMin As Integer
        Private mMax As Integer = 100
        Private mValue As Integer
        Private mShowPercentage As Boolean

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        End Sub

        ''' <summary>
        ''' VisualStyle and VisualStyleManager are only stored in this stub, which paints with fixed
        ''' system colours, while the Janus progress bar draws according to its visual style and
        ''' scheme.
        ''' </summary>
        Public Property VisualStyle As UI.VisualStyle
        Public Property VisualStyleManager As VisualStyleManager

        Public Property Minimum As Integer
            Get
                Return mMin
            End Get
            Set(value As Integer)
                mMin = value
                If mMax < value Then mMax = value
                If mValue < value Then mValue = value
                Invalidate()
            End Set
        End Property

        Public Property Maximum As Integer
            Get
                Return mMax
            End Get
            Set(value As Integer)
                mMax = value
                If mMin > value Then mMin = value
                If mValue > value Then mValue = value
                Invalidate()
            End Set
        End Property

        Public Property Value As Integer
            Get
                Return mValue
            End Get
            Set(value As Integer)
                If value < mMin OrElse value > mMax Then Throw New ArgumentOutOfRangeException("Value", value, "Value must be between Minimum and Maximum.")
                mValue = value
                Invalidate()
            End Set
        End Property

        Public Property ShowPercentage As Boolean
            Get
                Return mShowPercentage
            End Get
            Set(value As Boolean)
                mShowPercentage = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim r As Rectangle = ClientRectangle
            e.Graphics.Clear(SystemColors.Window)
            Dim share As Double = If(mMax > mMin, (mValue - mMin) / CDbl(mMax - mMin), 0)
            e.Graphics.FillRectangle(SystemBrushes.Highlight, 1, 1, CInt((r.Width - 2) * share), r.Height - 2)
            ControlPaint.DrawBorder(e.Graphics, r, SystemColors.ControlDark, ButtonBorderStyle.Solid)
            If mShowPercentage Then TextRenderer.DrawText(e.Graphics, CInt(share * 100) & " %", Font, r, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Sub
    End Class

End Namespace
