' Stand-in for the Janus GridEX edit controls (not to be had here), built on WinForms: text, numeric, masked
' and up-down boxes over TextBox, MaskedTextBox and NumericUpDown; a combo whose list is a GridEX; a combo of
' check boxes.

Imports System.Collections
Imports System.ComponentModel
Imports System.Linq
Imports Janus.Windows.GridEX

Namespace Janus.Windows.GridEX.EditControls

    ''' <summary>
    ''' WinForms text boxes, up-down and masked boxes, and two drop-down combos that expose the
    ''' GridEX edit-control properties and events, with every TextAlignment property mapped through
    ''' this module onto the inner control's HorizontalAlignment. NumericEditBox keeps a typed
    ''' numeric Value and its text in step: the text is rewritten from Value through ShowValue and
    ''' read back through Typed as it is typed. MultiColumnCombo hosts a GridEX in a
    ''' ToolStripDropDown and changes its choice only through Choose, which updates the shown text
    ''' and raises ValueChanged. CheckedComboBox keeps the checked values as strings and copies them
    ''' between its list and its text when the drop-down closes or the values are set.
    ''' </summary>
    Friend Module EditControlText
        Friend Function ToHorizontal(a As TextAlignment) As HorizontalAlignment
            Select Case a
                Case TextAlignment.Center : Return HorizontalAlignment.Center
                Case TextAlignment.Far : Return HorizontalAlignment.Right
                Case Else : Return HorizontalAlignment.Left
            End Select
        End Function

        Friend Function FromHorizontal(a As HorizontalAlignment) As TextAlignment
            Select Case a
                Case HorizontalAlignment.Center : Return TextAlignment.Center
                Case HorizontalAlignment.Right : Return TextAlignment.Far
                Case Else : Return TextAlignment.Near
            End Select
        End Function
    End Module

    Public Class EditControlStyle
        Public Property ControlColor As Color
    End Class

    ''' <summary>A text box; with ButtonStyle Image it shows a button at its right that raises ButtonClick.
    ''' When disabled it takes DisabledBackColor/DisabledForeColor.</summary>
    Public Class EditBox
        Inherits TextBox

        Private mButtonStyle As EditButtonStyle
        Private mButton As Button
        Private mBackColor As Color = Color.Empty
        Private mForeColor As Color = Color.Empty

        Public Event ButtonClick As EventHandler

        Public Property ButtonFont As Font
        Public Property ButtonImage As Image
        Public Property DisabledBackColor As Color
        Public Property DisabledForeColor As Color
        ''' <summary>
        ''' Stored only: nothing here reads it, so the box keeps its plain WinForms look, unlike
        ''' Janus, where a VisualStyleManager sets the control's visual style.
        ''' </summary>
        Public Property VisualStyleManager As Janus.Windows.Common.VisualStyleManager

        Public Property ButtonStyle As EditButtonStyle
            Get
                Return mButtonStyle
            End Get
            Set(value As EditButtonStyle)
                mButtonStyle = value
                If value = EditButtonStyle.Image AndAlso mButton Is Nothing Then
                    mButton = New Button() With {.Dock = DockStyle.Right, .Width = 20, .FlatStyle = FlatStyle.Flat, .Cursor = Cursors.Default, .TabStop = False}
                    mButton.FlatAppearance.BorderSize = 0
                    AddHandler mButton.Click, Sub(s, e) RaiseEvent ButtonClick(Me, EventArgs.Empty)
                    Controls.Add(mButton)
                End If
                If mButton IsNot Nothing Then
                    mButton.Visible = (value = EditButtonStyle.Image)
                    mButton.Image = ButtonImage
                    If mButton.Image Is Nothing Then mButton.Text = "..."
                End If
            End Set
        End Property

        Public Property TextAlignment As TextAlignment
            Get
                Return FromHorizontal(TextAlign)
            End Get
            Set(value As TextAlignment)
                TextAlign = ToHorizontal(value)
            End Set
        End Property

        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            If Not Enabled Then
                mBackColor = BackColor
                mForeColor = ForeColor
                If Not DisabledBackColor.IsEmpty Then BackColor = DisabledBackColor
                If Not DisabledForeColor.IsEmpty Then ForeColor = DisabledForeColor
            ElseIf Not mBackColor.IsEmpty Then
                BackColor = mBackColor
                ForeColor = mForeColor
            End If
            MyBase.OnEnabledChanged(e)
        End Sub
    End Class

    ''' <summary>A number box: Value is typed by ValueType (Decimal by default); an empty box gives 0; the text is
    ''' shown with FormatString (or FormatMask and DecimalDigits) when the box is left or the value set.</summary>
    Public Class NumericEditBox
        Inherits EditBox

        Private mValue As Object = 0D
        Private mUpdating As Boolean
        Private mDecimalDigits As Integer = 2
        Private mFormatString As String
        Private mFormatMask As NumericEditFormatMask = NumericEditFormatMask.Numeric
        Private mValueType As NumericEditValueType

        Public Event ValueChanged As EventHandler

        Public Sub New()
            TextAlign = HorizontalAlignment.Right
            ShowValue()
        End Sub

        Public Shadows Property BorderStyle As BorderStyle
            Get
                Return If(MyBase.BorderStyle = System.Windows.Forms.BorderStyle.None, BorderStyle.None, If(MyBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle, BorderStyle.Flat, BorderStyle.Sunken))
            End Get
            Set(value As BorderStyle)
                MyBase.BorderStyle = If(value = BorderStyle.None, System.Windows.Forms.BorderStyle.None, If(value = BorderStyle.Flat, System.Windows.Forms.BorderStyle.FixedSingle, System.Windows.Forms.BorderStyle.Fixed3D))
            End Set
        End Property

        Public ReadOnly Property ControlStyle As New EditControlStyle()
        ''' <summary>
        ''' EditMode, NullBehavior and VisualStyle are stored only and change nothing here. An empty
        ''' box always gives 0 and the box is drawn as a plain TextBox, whereas Janus applies these
        ''' settings to the control's editing, null handling and look.
        ''' </summary>
        Public Property EditMode As NumericEditMode
        Public Property NullBehavior As NumericEditNullBehavior
        Public Property VisualStyle As VisualStyle

        Public Property DecimalDigits As Integer
            Get
                Return mDecimalDigits
            End Get
            Set(value As Integer)
                mDecimalDigits = value
                ShowValue()
            End Set
        End Property

        Public Property FormatString As String
            Get
                Return mFormatString
            End Get
            Set(value As String)
                mFormatString = value
                ShowValue()
            End Set
        End Property

        Public Property FormatMask As NumericEditFormatMask
            Get
                Return mFormatMask
            End Get
            Set(value As NumericEditFormatMask)
                mFormatMask = value
                ShowValue()
            End Set
        End Property

        Public Property ValueType As NumericEditValueType
            Get
                Return mValueType
            End Get
            Set(value As NumericEditValueType)
                mValueType = value
                mValue = Typed(mValue)
                ShowValue()
            End Set
        End Property

        Public Property Value As Object
            Get
                Return mValue
            End Get
            Set(value As Object)
                Dim v As Object = Typed(value)
                Dim changed As Boolean = Not Equals(v, mValue)
                mValue = v
                ' what the user is typing stays as typed when the value set is the one it already holds
                If changed OrElse Not Focused Then ShowValue()
                If changed Then RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Private ReadOnly Property EffectiveFormat As String
            Get
                If Not String.IsNullOrEmpty(mFormatString) Then Return mFormatString
                Select Case mFormatMask
                    Case NumericEditFormatMask.Integer : Return "0"
                    Case NumericEditFormatMask.Currency : Return "C" & mDecimalDigits.ToString()
                    Case Else : Return "N" & mDecimalDigits.ToString()
                End Select
            End Get
        End Property

        ''' <summary>The value as the ValueType says (0 for empty or unreadable input).</summary>
        Private Function Typed(value As Object) As Object
            Dim d As Decimal = 0D
            If value IsNot Nothing AndAlso Not IsDBNull(value) Then
                Dim s As String = value.ToString().Trim()
                If TypeOf value Is String Then
                    Dim nf As Globalization.NumberFormatInfo = Globalization.CultureInfo.CurrentCulture.NumberFormat
                    s = s.Replace(nf.CurrencySymbol, "").Replace(nf.PercentSymbol, "").Trim()
                    If Not Decimal.TryParse(s, Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture, d) Then d = 0D
                Else
                    Try
                        d = Convert.ToDecimal(value)
                    Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is FormatException OrElse TypeOf ex Is OverflowException
                        d = 0D
                    End Try
                End If
            End If
            Select Case mValueType
                Case NumericEditValueType.Byte : Return CByte(Math.Max(0, Math.Min(255, Math.Round(d))))
                Case NumericEditValueType.Int16 : Return CShort(Math.Round(d))
                Case NumericEditValueType.Int32 : Return CInt(Math.Round(d))
                Case NumericEditValueType.Int64 : Return CLng(Math.Round(d))
                Case NumericEditValueType.UInt16 : Return CUShort(Math.Max(0, Math.Round(d)))
                Case NumericEditValueType.UInt32 : Return CUInt(Math.Max(0, Math.Round(d)))
                Case NumericEditValueType.UInt64 : Return CULng(Math.Max(0, Math.Round(d)))
                Case Else : Return d
            End Select
        End Function

        Private Sub ShowValue()
            mUpdating = True
            Try
                MyBase.Text = DirectCast(Convert.ToDecimal(mValue), IFormattable).ToString(EffectiveFormat, Globalization.CultureInfo.CurrentCulture)
            Catch ex As FormatException
                MyBase.Text = Convert.ToString(mValue)
            Finally
                mUpdating = False
            End Try
        End Sub

        ''' <summary>The value follows the text as it is typed, before the TextChanged handlers read it.</summary>
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            Dim changed As Boolean = False
            If Not mUpdating Then
                Dim v As Object = Typed(Text)
                changed = Not Equals(v, mValue)
                mValue = v
            End If
            MyBase.OnTextChanged(e)
            If changed Then RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Return
            Dim nf As Globalization.NumberFormatInfo = Globalization.CultureInfo.CurrentCulture.NumberFormat
            Dim s As String = e.KeyChar.ToString()
            If s = nf.NegativeSign Then Return
            If mValueType = NumericEditValueType.Decimal OrElse mValueType = NumericEditValueType.Percent Then
                If s = "." OrElse s = "," Then
                    If s <> nf.NumberDecimalSeparator Then
                        ' Either separator key types the culture's decimal separator.
                        e.Handled = True
                        SelectedText = nf.NumberDecimalSeparator
                    End If
                    Return
                End If
            End If
            e.Handled = True
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            MyBase.OnLeave(e)
            ShowValue()
        End Sub

        Public Shadows Sub Clear()
            Value = 0
        End Sub
    End Class

    ''' <summary>An up-down box of whole numbers.</summary>
    Public Class IntegerUpDown
        Inherits NumericUpDown

        Public Property NullBehavior As NumericEditNullBehavior
        ''' <summary>
        ''' Stored only: the up-down box keeps the WinForms look whatever manager is set, unlike
        ''' Janus, which styles the control from it.
        ''' </summary>
        Public Property VisualStyleManager As Janus.Windows.Common.VisualStyleManager

        Public Sub New()
            DecimalPlaces = 0
            MyBase.Maximum = Integer.MaxValue
            MyBase.Minimum = Integer.MinValue
        End Sub

        Public Shadows Property Value As Integer
            Get
                Return CInt(MyBase.Value)
            End Get
            Set(v As Integer)
                MyBase.Value = Math.Max(MyBase.Minimum, Math.Min(MyBase.Maximum, v))
            End Set
        End Property

        Public Shadows Property Maximum As Integer
            Get
                Return CInt(MyBase.Maximum)
            End Get
            Set(v As Integer)
                MyBase.Maximum = v
            End Set
        End Property

        Public Shadows Property Minimum As Integer
            Get
                Return CInt(MyBase.Minimum)
            End Get
            Set(v As Integer)
                MyBase.Minimum = v
            End Set
        End Property

        Public Shadows Property Increment As Integer
            Get
                Return CInt(MyBase.Increment)
            End Get
            Set(v As Integer)
                MyBase.Increment = v
            End Set
        End Property

        Public Property MaxLength As Integer

        ''' <summary>A text set (a binding's) gives the box its Value and ValueChanged: Mono's up-down box keeps the
        ''' mark of its own last rewrite of the text when that left the text as it was, and then takes the next
        ''' text set as its own, leaving Value behind.</summary>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                ChangingText = False
                MyBase.Text = value
            End Set
        End Property

        Public Property TextAlignment As TextAlignment
            Get
                Return FromHorizontal(TextAlign)
            End Get
            Set(value As TextAlignment)
                TextAlign = ToHorizontal(value)
            End Set
        End Property

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            If MaxLength > 0 AndAlso Char.IsDigit(e.KeyChar) AndAlso Text.Length >= MaxLength AndAlso Not String.IsNullOrEmpty(Text) Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub
    End Class

    ''' <summary>A masked box; with Numeric only digits are typed.</summary>
    Public Class MaskedEditBox
        Inherits MaskedTextBox

        Public Property Numeric As Boolean

        Public Property TextAlignment As TextAlignment
            Get
                Return FromHorizontal(TextAlign)
            End Get
            Set(value As TextAlignment)
                TextAlign = ToHorizontal(value)
            End Set
        End Property

        Public Shadows Property PromptChar As Char
            Get
                Return MyBase.PromptChar
            End Get
            Set(value As Char)
                ' A NUL prompt (no prompt shown) is a blank here: MaskedTextBox refuses control characters.
                MyBase.PromptChar = If(Char.IsControl(value), " "c, value)
            End Set
        End Property

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            If Numeric AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub
    End Class

    ''' <summary>A combo whose drop-down is a grid (DropDownList) of the bound list. Value is the ValueMember of the
    ''' chosen item and the box shows its DisplayMember; typing a shown text (or its start) chooses that item.</summary>
    Public Class MultiColumnCombo
        Inherits UserControl
        Implements ISupportInitialize

        Private ReadOnly mText As New TextBox()
        Private ReadOnly mButton As New Button()
        Private ReadOnly mList As New GridEX()
        Private ReadOnly mPopup As New DropDown()
        Private mDisplayMember As String
        Private mValueMember As String
        Private mItem As GridEXRow
        Private mPendingValue As Object
        Private mUpdating As Boolean
        Private mInitializing As Boolean
        Private mLayout As GridEXLayout

        Public Event ValueChanged As EventHandler
        Public Event CloseUp As EventHandler
        Public Event DropDownHide(sender As Object, e As ComboDropDownHideEventArgs)

        Public Sub New()
            mButton.Dock = DockStyle.Right
            mButton.Width = 18
            mButton.TabStop = False
            AddHandler mButton.Paint, Sub(s, e) ControlPaint.DrawComboButton(e.Graphics, mButton.ClientRectangle, If(mButton.Enabled, ButtonState.Normal, ButtonState.Inactive))
            mText.Dock = DockStyle.Fill
            Controls.Add(mText)
            Controls.Add(mButton)
            Height = mText.PreferredHeight
            mList.AllowEdit = InheritableBoolean.False
            mList.Size = New Size(300, 200)
            Dim host As New ToolStripControlHost(mList) With {.AutoSize = False, .Margin = Padding.Empty, .Padding = Padding.Empty}
            mPopup.Items.Add(host)
            mPopup.Padding = Padding.Empty
            mPopup.AutoClose = True
            AddHandler mButton.Click, Sub(s, e) ToggleDropDown()
            AddHandler mList.RowDoubleClick, Sub(s, e) ChooseFromList()
            AddHandler mList.Click, Sub(s, e) ChooseFromList()
            AddHandler mList.KeyDown, AddressOf ListKeyDown
            AddHandler mPopup.Closed, AddressOf PopupClosed
            AddHandler mText.KeyDown, AddressOf TextKeyDown
            ' Alt+Down opens the list (TextKeyDown): Mono's container would take it as an arrow that moves the focus on
            AddHandler mText.PreviewKeyDown, Sub(s, e) If e.KeyData = (Keys.Alt Or Keys.Down) Then e.IsInputKey = True
            AddHandler mText.KeyPress, Sub(s, e) OnKeyPress(e)
            AddHandler mText.KeyUp, Sub(s, e) OnKeyUp(e)
            AddHandler mText.TextChanged, Sub(s, e) OnTextChanged(e)
            AddHandler mText.GotFocus, Sub(s, e) OnGotFocus(e)
            AddHandler mText.LostFocus, AddressOf TextLostFocus
            AddHandler mText.Click, Sub(s, e) OnClick(e)
            AddHandler DataBindings.CollectionChanged, AddressOf BindingAdded
        End Sub

        ''' <summary>An empty box (Nothing) gives its binding's field Nothing, or DBNull where the field can't hold
        ''' Nothing, as .NET's binding does: Mono's gives DBNull, which a String property refuses, and its validation
        ''' then keeps the focus in the box.</summary>
        Private Sub BindingAdded(sender As Object, e As CollectionChangeEventArgs)
            If e.Action = CollectionChangeAction.Add Then CType(e.Element, Binding).DataSourceNullValue = Nothing
        End Sub

        Public Property CharacterCasing As CharacterCasing
            Get
                Return mText.CharacterCasing
            End Get
            Set(value As CharacterCasing)
                mText.CharacterCasing = value
            End Set
        End Property

        Public Property [ReadOnly] As Boolean
            Get
                Return mText.ReadOnly
            End Get
            Set(value As Boolean)
                mText.ReadOnly = value
                mButton.Enabled = Not value
            End Set
        End Property

        Public Property ComboStyle As ComboStyle
        ''' <summary>
        ''' SelectInDataSource is stored only and nothing here reads it. ComboStyle is read only
        ''' when typed text matches no item, which decides whether that text is put back or kept.
        ''' </summary>
        Public Property SelectInDataSource As Boolean

        ''' <summary>The drop-down's columns are the layout's, in its order (the column keys of its LayoutString).</summary>
        Public Property DesignTimeLayout As GridEXLayout
            Get
                Return mLayout
            End Get
            Set(value As GridEXLayout)
                mLayout = value
                If value Is Nothing OrElse String.IsNullOrEmpty(value.LayoutString) Then Return
                For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(value.LayoutString, "<Column\d+ ID=""([^""]+)""")
                    If mList.RootTable.Columns.Find(m.Groups(1).Value) Is Nothing Then mList.RootTable.Columns.AddColumn(m.Groups(1).Value, Nothing)
                Next
            End Set
        End Property
        ''' <summary>
        ''' VisualStyle and VisualStyleManager are stored only. The text box, button and drop-down
        ''' grid keep their WinForms look, unlike Janus, which draws the combo in the chosen style.
        ''' </summary>
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleManager As Janus.Windows.Common.VisualStyleManager

        ''' <summary>The grid shown as the drop-down list.</summary>
        Public ReadOnly Property DropDownList As GridEX
            Get
                Return mList
            End Get
        End Property

        Public Property DataSource As Object
            Get
                Return mList.DataSource
            End Get
            Set(value As Object)
                mList.DataSource = value
                ListChanged()
            End Set
        End Property

        Public Property DataMember As String
            Get
                Return mList.DataMember
            End Get
            Set(value As String)
                mList.DataMember = value
                ListChanged()
            End Set
        End Property

        Public Sub SetDataBinding(dataSource As System.Data.DataTable, dataMember As String)
            mList.SetDataBinding(dataSource, dataMember)
            ListChanged()
        End Sub

        Public Property DisplayMember As String
            Get
                Return mDisplayMember
            End Get
            Set(value As String)
                mDisplayMember = value
                ShowItem()
            End Set
        End Property

        Public Property ValueMember As String
            Get
                Return mValueMember
            End Get
            Set(value As String)
                mValueMember = value
                ListChanged()
            End Set
        End Property

        Public Property Value As Object
            Get
                If mItem Is Nothing Then Return Nothing
                Return If(String.IsNullOrEmpty(mValueMember), mItem.DataRow, mItem.Cells(mValueMember).Value)
            End Get
            Set(value As Object)
                If value Is Nothing OrElse IsDBNull(value) Then
                    mPendingValue = Nothing
                    Choose(Nothing)
                    Return
                End If
                Dim found As GridEXRow = FindByValue(value)
                mPendingValue = If(found Is Nothing, value, Nothing)
                Choose(found)
            End Set
        End Property

        ''' <summary>The chosen row's data item; a row added with AddItem has none and stands for itself.</summary>
        Public Property SelectedItem As Object
            Get
                Return If(mItem Is Nothing, Nothing, If(mItem.DataRow, mItem))
            End Get
            Set(value As Object)
                Choose(Items().FirstOrDefault(Function(r) Equals(If(r.DataRow, r), value)))
            End Set
        End Property

        Public Property SelectedIndex As Integer
            Get
                Return If(mItem Is Nothing, -1, Array.IndexOf(Items(), mItem))
            End Get
            Set(value As Integer)
                Dim rows As GridEXRow() = Items()
                Choose(If(value >= 0 AndAlso value < rows.Length, rows(value), Nothing))
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return mText.Text
            End Get
            Set(value As String)
                mText.Text = value
            End Set
        End Property

        Public Sub AppendText(text As String)
            mText.AppendText(text)
        End Sub

        Public Sub SelectAll()
            mText.SelectAll()
        End Sub

        ''' <summary>Clears the choice and the text; a value set before its list came stays for the list to choose.</summary>
        Public Sub Clear()
            Choose(Nothing)
            mText.Clear()
        End Sub

        Public Shadows Function Focus() As Boolean
            Return mText.Focus()
        End Function

        Protected Overrides Sub [Select](directed As Boolean, forward As Boolean)
            mText.Select()
        End Sub

        Private Function Items() As GridEXRow()
            Return mList.GetDataRows()
        End Function

        Private Function FindByValue(value As Object) As GridEXRow
            For Each r As GridEXRow In Items()
                Dim v As Object = If(String.IsNullOrEmpty(mValueMember), r.DataRow, r.Cells(mValueMember).Value)
                If Equals(v, value) OrElse (v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso GridEXData.CompareValues(v, value) = 0) Then Return r
            Next
            Return Nothing
        End Function

        Private Function ShownText(r As GridEXRow) As String
            If r Is Nothing Then Return ""
            If String.IsNullOrEmpty(mDisplayMember) Then Return If(r.DataRow Is Nothing, "", r.DataRow.ToString())
            Dim v As Object = r.Cells(mDisplayMember).Value
            Return If(v Is Nothing OrElse IsDBNull(v), "", v.ToString())
        End Function

        Private Sub ListChanged()
            If mInitializing Then Return
            Dim keep As Object = If(mPendingValue, Value)
            mItem = Nothing
            If keep IsNot Nothing Then
                Dim found As GridEXRow = FindByValue(keep)
                If found IsNot Nothing Then
                    mItem = found
                End If
            End If
            ShowItem()
            ' a value set before the list is the combo's value, as with Janus, once the list holds it
            If mItem IsNot Nothing AndAlso mPendingValue IsNot Nothing Then
                mPendingValue = Nothing
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End If
        End Sub

        Private Sub Choose(row As GridEXRow)
            Dim before As Object = Value
            mItem = row
            ShowItem()
            If row IsNot Nothing Then mList.MoveTo(row)
            Dim after As Object = Value
            If Not Equals(before, after) Then RaiseEvent ValueChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub ShowItem()
            mUpdating = True
            mText.Text = ShownText(mItem)
            mUpdating = False
        End Sub

        ''' <summary>Chooses the item whose shown text is the typed one, else the first that begins with it; a text
        ''' that fits none clears the choice (DropDown style) or is put back (DropDownList style).</summary>
        Private Sub MatchTypedText()
            Dim typed As String = mText.Text.Trim()
            If typed = ShownText(mItem) Then Return
            If typed.Length = 0 Then
                Choose(Nothing)
                Return
            End If
            Dim rows As GridEXRow() = Items()
            Dim hit As GridEXRow = rows.FirstOrDefault(Function(r) String.Equals(ShownText(r), typed, StringComparison.CurrentCultureIgnoreCase))
            If hit Is Nothing Then hit = rows.FirstOrDefault(Function(r) ShownText(r).StartsWith(typed, StringComparison.CurrentCultureIgnoreCase))
            If hit Is Nothing AndAlso Not String.IsNullOrEmpty(mValueMember) Then hit = FindByValue(typed)
            If hit IsNot Nothing Then
                Choose(hit)
            ElseIf ComboStyle = ComboStyle.DropDownList Then
                ShowItem()
            Else
                Dim keepText As String = mText.Text
                Choose(Nothing)
                mUpdating = True
                mText.Text = keepText
                mUpdating = False
            End If
        End Sub

        Private Sub ToggleDropDown()
            If mPopup.Visible Then
                mPopup.CloseUp()
                Return
            End If
            mList.Width = Math.Max(Width, 300)
            mPopup.Items(0).Size = mList.Size
            mPopup.Show(Me, New Point(0, Height))
            If mItem IsNot Nothing Then mList.MoveTo(mItem)
            mList.Focus()
        End Sub

        Private Sub ChooseFromList()
            Dim r As GridEXRow = mList.GetRow()
            If r Is Nothing OrElse r.RowType <> RowType.Record Then Return
            Choose(r)
            mPopup.CloseUp()
            mText.Focus()
        End Sub

        Private Sub ListKeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode = Keys.Enter Then
                ChooseFromList()
                e.Handled = True
            ElseIf e.KeyCode = Keys.Escape Then
                mPopup.CloseUp()
                e.Handled = True
            End If
        End Sub

        ''' <summary>Closed by its keys (Escape), the list gives the focus back to the box, as a picked item does.</summary>
        Private Sub PopupClosed(sender As Object, e As ToolStripDropDownClosedEventArgs)
            If e.CloseReason = ToolStripDropDownCloseReason.Keyboard Then mText.Focus()
            RaiseEvent CloseUp(Me, EventArgs.Empty)
            RaiseEvent DropDownHide(Me, New ComboDropDownHideEventArgs())
        End Sub

        Private Sub TextKeyDown(sender As Object, e As KeyEventArgs)
            OnKeyDown(e)
            If e.Handled Then Return
            If e.KeyCode = Keys.F4 OrElse (e.Alt AndAlso e.KeyCode = Keys.Down) Then
                ToggleDropDown()
                e.Handled = True
            ElseIf e.KeyCode = Keys.Enter Then
                MatchTypedText()
            ElseIf (e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up) AndAlso Not mText.ReadOnly Then
                Dim rows As GridEXRow() = Items()
                Dim i As Integer = Array.IndexOf(rows, mItem) + If(e.KeyCode = Keys.Down, 1, -1)
                If i >= 0 AndAlso i < rows.Length Then Choose(rows(i))
                e.Handled = True
            End If
        End Sub

        Private Sub TextLostFocus(sender As Object, e As EventArgs)
            If Not mPopup.Visible AndAlso Not mUpdating Then MatchTypedText()
            OnLostFocus(e)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then mPopup.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInitializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mInitializing = False
            ListChanged()
        End Sub

        ''' <summary>
        ''' The drop-down closes as its Escape key closes it: Mono's message loop gives the keyboard back from a shown
        ''' drop-down only then or at a click outside it. One closed with Close keeps it, the loop sends it the keys and
        ''' clicks, and fails on it once it is disposed with its window.
        ''' </summary>
        Private Class DropDown
            Inherits ToolStripDropDown

            Friend Sub CloseUp()
                If Not ProcessDialogKey(Keys.Escape) Then Close()
            End Sub

            ' Up and Down move through the list's rows: the tool strip would take them to move among its items (the
            ' loop gives it the keys first), which sends the focus on to the list's child rows below.
            Protected Overrides Function ProcessDialogKey(keyData As Keys) As Boolean
                If keyData = Keys.Up OrElse keyData = Keys.Down Then Return False
                Return MyBase.ProcessDialogKey(keyData)
            End Function
        End Class
    End Class

    ''' <summary>A combo of check boxes: the drop-down lists the items of DropDownDataSource (DropDownDisplayMember
    ''' shown, DropDownValueMember kept); CheckedValues are the values of the checked items.</summary>
    Public Class CheckedComboBox
        Inherits UserControl

        Private ReadOnly mText As New TextBox()
        Private ReadOnly mButton As New Button()
        Private ReadOnly mChecks As New CheckedListBox()
        Private ReadOnly mPopup As New ToolStripDropDown()
        Private mSource As Object
        Private ReadOnly mValues As New List(Of String)

        Public Sub New()
            mText.ReadOnly = True
            mText.Dock = DockStyle.Fill
            mButton.Dock = DockStyle.Right
            mButton.Width = 18
            mButton.TabStop = False
            AddHandler mButton.Paint, Sub(s, e) ControlPaint.DrawComboButton(e.Graphics, mButton.ClientRectangle, ButtonState.Normal)
            Controls.Add(mText)
            Controls.Add(mButton)
            Height = mText.PreferredHeight
            mChecks.CheckOnClick = True
            mChecks.BorderStyle = System.Windows.Forms.BorderStyle.None
            mChecks.Size = New Size(220, 160)
            Dim host As New ToolStripControlHost(mChecks) With {.AutoSize = False, .Margin = Padding.Empty, .Padding = Padding.Empty}
            mPopup.Items.Add(host)
            mPopup.Padding = Padding.Empty
            AddHandler mButton.Click, Sub(s, e) ShowDropDown()
            AddHandler mText.Click, Sub(s, e) ShowDropDown()
            AddHandler mPopup.Closed, Sub(s, e) ReadChecks()
        End Sub

        ''' <summary>
        ''' These are stored only and change nothing here, where the drop-down is a plain
        ''' CheckedListBox filled from DropDownDataSource. In Janus the drop-down is a GridEX laid
        ''' out by DesignTimeLayout, and the other settings shape its style and buttons.
        ''' </summary>
        Public Property ComboStyle As ComboStyle
        Public Property DesignTimeLayout As GridEXLayout
        Public Property DropDownButtonsVisible As Boolean
        Public Property SaveSettings As Boolean
        Public Property ValueItemDataMember As String
        Public Property ValuesDataMember As String
        Public Property DropDownDisplayMember As String
        Public Property DropDownValueMember As String

        ''' <summary>The list whose items are offered.</summary>
        Public Property DropDownDataSource As Object
            Get
                Return mSource
            End Get
            Set(value As Object)
                mSource = value
                FillItems()
            End Set
        End Property

        Public Property CheckedValues As String()
            Get
                Return mValues.ToArray()
            End Get
            Set(value As String())
                mValues.Clear()
                If value IsNot Nothing Then mValues.AddRange(value)
                ApplyChecks()
            End Set
        End Property

        Private Class Entry
            Friend Value As String
            Friend Shown As String
            Public Overrides Function ToString() As String
                Return Shown
            End Function
        End Class

        Private Sub FillItems()
            mChecks.Items.Clear()
            Dim list As IList = GridEXData.ResolveList(mSource, "")
            If list IsNot Nothing Then
                Dim props As PropertyDescriptorCollection = ListBindingHelper.GetListItemProperties(list)
                Dim pv As PropertyDescriptor = If(String.IsNullOrEmpty(DropDownValueMember), Nothing, props.Find(DropDownValueMember, True))
                Dim pt As PropertyDescriptor = If(String.IsNullOrEmpty(DropDownDisplayMember), Nothing, props.Find(DropDownDisplayMember, True))
                For Each item As Object In list
                    Dim v As Object = If(pv Is Nothing, item, pv.GetValue(item))
                    Dim t As Object = If(pt Is Nothing, v, pt.GetValue(item))
                    ' Values and shown texts pass through Convert.ToString, so CheckedValues holds
                    ' strings, and a null value gives an empty string. Two source items with the
                    ' same string value are checked and unchecked together by ApplyChecks.
                    mChecks.Items.Add(New Entry() With {.Value = Convert.ToString(v), .Shown = Convert.ToString(t)})
                Next
            End If
            ApplyChecks()
        End Sub

        Private Sub ApplyChecks()
            For i As Integer = 0 To mChecks.Items.Count - 1
                mChecks.SetItemChecked(i, mValues.Contains(DirectCast(mChecks.Items(i), Entry).Value))
            Next
            ShowText()
        End Sub

        Private Sub ReadChecks()
            mValues.Clear()
            For Each e As Entry In mChecks.CheckedItems
                mValues.Add(e.Value)
            Next
            ShowText()
        End Sub

        Private Sub ShowText()
            Dim shown As New List(Of String)
            For Each v As String In mValues
                Dim e As Entry = mChecks.Items.Cast(Of Entry)().FirstOrDefault(Function(x) x.Value = v)
                shown.Add(If(e Is Nothing, v, e.Shown))
            Next
            mText.Text = String.Join(", ", shown)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then mPopup.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Private Sub ShowDropDown()
            mChecks.Width = Math.Max(Width, 160)
            mPopup.Items(0).Size = mChecks.Size
            mPopup.Show(Me, New Point(0, Height))
            mChecks.Focus()
        End Sub
    End Class

End Namespace
