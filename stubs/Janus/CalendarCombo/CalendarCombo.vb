' Stand-in for the Janus Windows Forms controls (Janus.Windows.CalendarCombo), built on a WinForms
' DateTimePicker; a null date (IsNullDate) shows an empty box, Delete empties a Nullable one, and typing a date or
' picking a day fills it.
Imports System.ComponentModel
Imports Janus.Windows.Common

Namespace Janus.Windows.CalendarCombo

    ''' <summary>Other values (set as numbers by the designers) show the short date.</summary>
    Public Enum DateFormat
        [Default] = 0
        [Short] = 1
        [Long] = 2
        ShortDate = 3
        Day = 4
    End Enum

    Public Enum BorderStyle
        [Default] = 0
        Flat = 1
        FlatOuterBold = 2
        FlatTopBorder = 3
        None = 4
        Sunken = 6
        UI = 7
    End Enum

    Public Enum VisualStyle
        Standard = 0
        Office2003 = 1
        Office2007 = 2
    End Enum

    Public Class DropDownCalendarSettings
        Public Property BackColor As Color
        Public Property FirstMonth As Date
        Public Property Name As String
        Public Property Visible As Boolean = True
        Public Property VisualStyle As VisualStyle
        Public Property WeekNumbers As Boolean
    End Class

    <DefaultEvent("ValueChanged")>
    Public Class CalendarCombo
        Inherits UserControl
        Implements ISupportInitialize

        Private ReadOnly mPicker As New DateTimePicker With {.Dock = DockStyle.Fill, .Format = DateTimePickerFormat.Custom}
        Private mNull As Boolean
        Private mFormat As DateFormat
        Private mReadOnly As Boolean

        Public Event ValueChanged As EventHandler
        Public Event CloseUp As EventHandler

        Public Sub New()
            Controls.Add(mPicker)
            ApplyFormat()
            Height = mPicker.Height
            AddHandler mPicker.ValueChanged, Sub()
                                                 mNull = False
                                                 ApplyFormat()
                                                 RaiseEvent ValueChanged(Me, EventArgs.Empty)
                                             End Sub
            AddHandler mPicker.CloseUp, Sub() RaiseEvent CloseUp(Me, EventArgs.Empty)
            ' a day picked in the drop-down calendar (Mono's, inside the picker), Today too, fills an empty box even
            ' when it is the date the picker already holds
            Dim calendar As MonthCalendar = TryCast(GetType(DateTimePicker).GetField("month_calendar", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)?.GetValue(mPicker), MonthCalendar)
            If calendar IsNot Nothing Then AddHandler calendar.DateSelected, Sub() IsNullDate = False
            ' Mono's calendar draws no day whose text is taller than its cells, as in the fallback font here
            ' (DejaVu Sans); Arial's metrics fit them
            AddHandler mPicker.FontChanged, Sub() mPicker.CalendarFont = New Font("Arial", mPicker.Font.SizeInPoints)
            mPicker.CalendarFont = New Font("Arial", mPicker.Font.SizeInPoints)
            AddHandler mPicker.KeyDown, AddressOf PickerKeyDown
            ' a date separator typed moves on to the next part, so that a date is typed as it reads (15/12/2026)
            AddHandler mPicker.KeyPress, Sub(s, e)
                                             If "/.-".Contains(e.KeyChar) OrElse e.KeyChar.ToString() = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.DateSeparator Then
                                                 PickerPart("SelectNextPart")
                                             End If
                                         End Sub
            AddHandler mPicker.KeyUp, Sub(s, e) OnKeyUp(e)
            AddHandler mPicker.LostFocus, Sub(s, e) OnLostFocus(e)
        End Sub

        Public ReadOnly Property DropDownCalendar As New DropDownCalendarSettings
        Public Property Nullable As Boolean
        Public Property ShowNullButton As Boolean
        Public Property NullButtonText As String
        Public Property TodayButtonText As String
        Public Property DisabledBackColor As Color
        Public Property DisabledForeColor As Color
        Public Property BorderStyle As BorderStyle
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleManager As VisualStyleManager

        ''' <summary>The date shown; a date outside MinDate..MaxDate (such as a zero date from a null field) makes it a null date.</summary>
        Public Property Value As Date
            Get
                Return mPicker.Value
            End Get
            Set(value As Date)
                If value < mPicker.MinDate OrElse value > mPicker.MaxDate Then
                    IsNullDate = True
                    Exit Property
                End If
                Dim wasNull As Boolean = mNull
                Dim same As Boolean = mPicker.Value = value
                mPicker.Value = value
                If same AndAlso wasNull Then
                    mNull = False
                    ApplyFormat()
                    RaiseEvent ValueChanged(Me, EventArgs.Empty)
                End If
            End Set
        End Property

        Public Property IsNullDate As Boolean
            Get
                Return mNull
            End Get
            Set(value As Boolean)
                If mNull = value Then Exit Property
                mNull = value
                ApplyFormat()
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Checked As Boolean
            Get
                Return mPicker.Checked
            End Get
            Set(value As Boolean)
                mPicker.Checked = value
            End Set
        End Property

        Public Property ShowCheckBox As Boolean
            Get
                Return mPicker.ShowCheckBox
            End Get
            Set(value As Boolean)
                mPicker.ShowCheckBox = value
            End Set
        End Property

        Public Property MinDate As Date
            Get
                Return mPicker.MinDate
            End Get
            Set(value As Date)
                mPicker.MinDate = If(value < DateTimePicker.MinimumDateTime, DateTimePicker.MinimumDateTime, value)
            End Set
        End Property

        Public Property MaxDate As Date
            Get
                Return mPicker.MaxDate
            End Get
            Set(value As Date)
                mPicker.MaxDate = If(value > DateTimePicker.MaximumDateTime, DateTimePicker.MaximumDateTime, value)
            End Set
        End Property

        Public Property DateFormat As DateFormat
            Get
                Return mFormat
            End Get
            Set(value As DateFormat)
                mFormat = value
                ApplyFormat()
            End Set
        End Property

        ''' <summary>Shows the date but lets the user not change it.</summary>
        Public Property [ReadOnly] As Boolean
            Get
                Return mReadOnly
            End Get
            Set(value As Boolean)
                mReadOnly = value
                mPicker.Enabled = Not value
            End Set
        End Property

        ''' <summary>
        ''' The picker keeps its custom format (a change of format makes it anew, and the focus is lost while the user
        ''' types): the date's pattern, or nothing for a null date.
        ''' </summary>
        Private Sub ApplyFormat()
            Dim dates As Globalization.DateTimeFormatInfo = Globalization.CultureInfo.CurrentCulture.DateTimeFormat
            mPicker.CustomFormat = If(mNull, " ", If(mFormat = DateFormat.Long OrElse mFormat = DateFormat.Day, dates.LongDatePattern, dates.ShortDatePattern))
            mPicker.Invalidate()
        End Sub

        ''' <summary>
        ''' Delete empties a Nullable box; in an empty box a digit or an arrow key first shows the date, which the
        ''' picker then edits (it types digits after its own KeyDown).
        ''' </summary>
        Private Sub PickerKeyDown(sender As Object, e As KeyEventArgs)
            OnKeyDown(e)
            If Nullable AndAlso Not e.Handled AndAlso (e.KeyCode = Keys.Delete OrElse e.KeyCode = Keys.Back) Then
                IsNullDate = True
            ElseIf mNull AndAlso (e.KeyCode >= Keys.D0 AndAlso e.KeyCode <= Keys.D9 OrElse e.KeyCode >= Keys.NumPad0 AndAlso e.KeyCode <= Keys.NumPad9 OrElse e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down) Then
                IsNullDate = False
                ' the picker types into its selected part: the first one, as an empty box had none to select
                PickerPart("SelectPart", 0)
            End If
        End Sub

        ''' <summary>Moves the part of the date that the picker (Mono's) types into.</summary>
        Private Sub PickerPart(move As String, ParamArray index() As Object)
            GetType(DateTimePicker).GetMethod(move, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)?.Invoke(mPicker, index)
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            mPicker.Focus()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ApplyFormat()
        End Sub
    End Class

End Namespace
