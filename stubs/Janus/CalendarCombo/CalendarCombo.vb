' Stand-in for the Janus Windows Forms controls (Janus.Windows.CalendarCombo), built on a WinForms
' DateTimePicker; a null date (IsNullDate) shows an empty box, and Delete empties a Nullable one.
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

        Private ReadOnly mPicker As New DateTimePicker With {.Dock = DockStyle.Fill, .Format = DateTimePickerFormat.Short}
        Private mNull As Boolean
        Private mFormat As DateFormat
        Private mReadOnly As Boolean

        Public Event ValueChanged As EventHandler
        Public Event CloseUp As EventHandler

        Public Sub New()
            Controls.Add(mPicker)
            Height = mPicker.Height
            AddHandler mPicker.ValueChanged, Sub()
                                                 mNull = False
                                                 ApplyFormat()
                                                 RaiseEvent ValueChanged(Me, EventArgs.Empty)
                                             End Sub
            AddHandler mPicker.CloseUp, Sub() RaiseEvent CloseUp(Me, EventArgs.Empty)
            AddHandler mPicker.KeyDown, AddressOf PickerKeyDown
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

        Private Sub ApplyFormat()
            If mNull Then
                mPicker.Format = DateTimePickerFormat.Custom
                mPicker.CustomFormat = " "
            ElseIf mFormat = DateFormat.Long OrElse mFormat = DateFormat.Day Then
                mPicker.Format = DateTimePickerFormat.Long
            Else
                mPicker.Format = DateTimePickerFormat.Short
            End If
        End Sub

        Private Sub PickerKeyDown(sender As Object, e As KeyEventArgs)
            OnKeyDown(e)
            If Nullable AndAlso Not e.Handled AndAlso (e.KeyCode = Keys.Delete OrElse e.KeyCode = Keys.Back) Then IsNullDate = True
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
