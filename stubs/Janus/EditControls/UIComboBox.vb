' Stand-in for the Janus Windows Forms controls (Janus.Windows.EditControls.UIComboBox), built on a WinForms
' ComboBox: items carry Text and Value (and the data row or object they came from); with a DataSource the
' items are read from the list through DisplayMember and ValueMember.
Imports System.ComponentModel
Imports Janus.Windows.Common

Namespace Janus.Windows.EditControls

    Public Class UIComboBoxItem
        Friend Owner As UIComboBoxItemCollection

        Public Sub New()
        End Sub

        Friend Sub New(text As String, value As Object, row As Object)
            Me.Text = text
            Me.Value = value
            DataRowValue = row
        End Sub

        Friend DataRowValue As Object

        Public Property Text As String = ""
        Public Property Value As Object
        ''' <summary>
        ''' IsSeparator is only stored in this stub: a separator item shows up as an ordinary,
        ''' selectable entry with its Text, unlike the Janus combo, which draws separators as
        ''' dividers between items.
        ''' </summary>
        Public Property IsSeparator As Boolean
        ''' <summary>
        ''' FormatStyle is kept on the item but never read in this stub, so every item is drawn with
        ''' the combo's own font and colours, whereas the Janus combo formats each item with its
        ''' style.
        ''' </summary>
        Public ReadOnly Property FormatStyle As New UI.UIFormatStyle

        ''' <summary>The data row (or list object) the item was made from.</summary>
        Public ReadOnly Property DataRow As Object
            Get
                Return DataRowValue
            End Get
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return If(Owner Is Nothing, -1, Owner.IndexOf(Me))
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Public Class UIComboBoxItemCollection
        Inherits JanusCollection(Of UIComboBoxItem)

        Private ReadOnly mCombo As UIComboBox

        Friend Sub New(combo As UIComboBox)
            mCombo = combo
        End Sub

        ''' <summary>Adds an item, or an object shown through the combo's DisplayMember and ValueMember.</summary>
        Public Overloads Sub Add(value As Object)
            Dim item As UIComboBoxItem = TryCast(value, UIComboBoxItem)
            If item Is Nothing Then item = mCombo.MakeItem(value)
            MyBase.Add(item)
        End Sub

        Public Overloads Sub Add(text As String, value As Object)
            MyBase.Add(New UIComboBoxItem(text, value, Nothing))
        End Sub

        ''' <summary>The item with that text (or else that value), Nothing when there is none.</summary>
        Default Public Overloads ReadOnly Property Item(text As String) As UIComboBoxItem
            Get
                For Each i As UIComboBoxItem In Me
                    If i.Text = text Then Return i
                Next
                For Each i As UIComboBoxItem In Me
                    If i.Value IsNot Nothing AndAlso i.Value.ToString() = text Then Return i
                Next
                Return Nothing
            End Get
        End Property
    End Class

    <DefaultEvent("SelectedIndexChanged")>
    Public Class UIComboBox
        Inherits UserControl
        Implements ISupportInitialize

        Private ReadOnly mCombo As New ComboBox With {.Dock = DockStyle.Fill, .DropDownStyle = ComboBoxStyle.DropDown}
        Private ReadOnly mItems As UIComboBoxItemCollection
        Private mDataSource As Object
        Private mDataMember As String = ""
        Private mDisplayMember As String = ""
        Private mValueMember As String = ""
        Private mBoundList As IBindingList
        Private mComboStyle As ComboStyle
        Private mReadOnly As Boolean
        Private mSyncing As Boolean
        Private mNullValue As Object

        Public Event SelectedIndexChanged As EventHandler
        Public Event SelectedItemChanged As EventHandler
        Public Event SelectedValueChanged As EventHandler

        Public Sub New()
            mItems = New UIComboBoxItemCollection(Me)
            mItems.Added = Sub(i)
                               i.Owner = mItems
                               SyncItems()
                           End Sub
            mItems.Removed = Sub(i)
                                 i.Owner = Nothing
                                 SyncItems()
                             End Sub
            Controls.Add(mCombo)
            Height = mCombo.Height
            AddHandler mCombo.SelectedIndexChanged, AddressOf InnerSelectedIndexChanged
            AddHandler mCombo.TextChanged, Sub(s, e) OnTextChanged(e)
            AddHandler mCombo.Click, Sub(s, e) OnClick(e)
            AddHandler mCombo.KeyDown, AddressOf InnerKeyDown
            AddHandler mCombo.KeyUp, Sub(s, e) OnKeyUp(e)
            AddHandler mCombo.KeyPress, AddressOf InnerKeyPress
            AddHandler mCombo.LostFocus, Sub(s, e) OnLostFocus(e)
            AddHandler mCombo.DropDown, Sub()
                                            If mReadOnly Then BeginInvoke(New MethodInvoker(Sub() mCombo.DroppedDown = False))
                                        End Sub
        End Sub

        Public ReadOnly Property Items As UIComboBoxItemCollection
            Get
                Return mItems
            End Get
        End Property

        ''' <summary>
        ''' StateStyles, BorderStyle, CharacterCasing, DropListFont, TextAlignment, VisualStyle and
        ''' VisualStyleManager are only stored in this stub: typed text keeps its case, the list
        ''' uses the control's font and the text keeps the WinForms alignment, unlike the Janus
        ''' combo, which applies these settings.
        ''' </summary>
        Public ReadOnly Property StateStyles As New UI.UIStateStyles
        Public Property BorderStyle As UI.BorderStyle
        Public Property CharacterCasing As CharacterCasing
        Public Property DropListFont As Font
        Public Property TextAlignment As TextAlignment
        Public Property VisualStyle As UI.VisualStyle
        Public Property VisualStyleManager As VisualStyleManager

        Public Property ComboStyle As ComboStyle
            Get
                Return mComboStyle
            End Get
            Set(value As ComboStyle)
                mComboStyle = value
                mCombo.DropDownStyle = If(value = ComboStyle.DropDownList, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
            End Set
        End Property

        ''' <summary>Shows the value but lets the user neither type nor open the list.</summary>
        Public Property [ReadOnly] As Boolean
            Get
                Return mReadOnly
            End Get
            Set(value As Boolean)
                mReadOnly = value
            End Set
        End Property

        Public Property DataSource As Object
            Get
                Return mDataSource
            End Get
            Set(value As Object)
                mDataSource = value
                Bind()
            End Set
        End Property

        Public Property DataMember As String
            Get
                Return mDataMember
            End Get
            Set(value As String)
                mDataMember = If(value, "")
                Bind()
            End Set
        End Property

        Public Property DisplayMember As String
            Get
                Return mDisplayMember
            End Get
            Set(value As String)
                mDisplayMember = If(value, "")
                Bind()
            End Set
        End Property

        Public Property ValueMember As String
            Get
                Return mValueMember
            End Get
            Set(value As String)
                mValueMember = If(value, "")
                Bind()
            End Set
        End Property

        Public Property SelectedIndex As Integer
            Get
                Return mCombo.SelectedIndex
            End Get
            Set(value As Integer)
                mNullValue = Nothing
                mCombo.SelectedIndex = value
            End Set
        End Property

        Public Property SelectedItem As UIComboBoxItem
            Get
                Return TryCast(mCombo.SelectedItem, UIComboBoxItem)
            End Get
            Set(value As UIComboBoxItem)
                mNullValue = Nothing
                mCombo.SelectedIndex = If(value Is Nothing, -1, mItems.IndexOf(value))
            End Set
        End Property

        ''' <summary>The Value of the selected item; setting it selects the first item with that value (none if no item has it).
        ''' Set to DBNull (a binding's empty field), it selects none and reads DBNull until an item is chosen.</summary>
        Public Property SelectedValue As Object
            Get
                Dim item As UIComboBoxItem = SelectedItem
                Return If(item Is Nothing, mNullValue, item.Value)
            End Get
            Set(value As Object)
                mNullValue = If(Convert.IsDBNull(value), value, Nothing)
                Dim index As Integer = -1
                If value IsNot Nothing AndAlso Not Convert.IsDBNull(value) Then
                    For i As Integer = 0 To mItems.Count - 1
                        Dim v As Object = mItems(i).Value
                        If v IsNot Nothing AndAlso (v.Equals(value) OrElse v.ToString() = value.ToString()) Then
                            index = i
                            Exit For
                        End If
                    Next
                End If
                mCombo.SelectedIndex = index
            End Set
        End Property

        <Browsable(True), EditorBrowsable(EditorBrowsableState.Always)>
        Public Overrides Property Text As String
            Get
                Return mCombo.Text
            End Get
            Set(value As String)
                mCombo.Text = value
            End Set
        End Property

        ''' <summary>An item for an object: its DisplayMember and ValueMember properties, or the object itself.</summary>
        Friend Function MakeItem(row As Object) As UIComboBoxItem
            Dim text As Object = Member(row, mDisplayMember)
            Return New UIComboBoxItem(If(text Is Nothing OrElse Convert.IsDBNull(text), "", text.ToString()), Member(row, mValueMember), row)
        End Function

        Private Shared Function Member(row As Object, name As String) As Object
            If row Is Nothing OrElse name = "" Then Return row
            Dim p As PropertyDescriptor = TypeDescriptor.GetProperties(row).Find(name, True)
            Return If(p Is Nothing, row, p.GetValue(row))
        End Function

        ''' <summary>Reads the items again from the data source (when there is one).</summary>
        Private Sub Bind()
            If mBoundList IsNot Nothing Then RemoveHandler mBoundList.ListChanged, AddressOf BoundListChanged
            mBoundList = Nothing
            If mDataSource Is Nothing Then Exit Sub
            Dim list As System.Collections.IList = ListBindingHelper.GetList(mDataSource, mDataMember)
            mBoundList = TryCast(list, IBindingList)
            If mBoundList IsNot Nothing Then AddHandler mBoundList.ListChanged, AddressOf BoundListChanged
            Dim value As Object = SelectedValue
            mSyncing = True
            mItems.Clear()
            If list IsNot Nothing Then
                For Each row As Object In list
                    mItems.Add(MakeItem(row))
                Next
            End If
            mSyncing = False
            SyncItems()
            If value IsNot Nothing Then SelectedValue = value
        End Sub

        Private Sub BoundListChanged(sender As Object, e As ListChangedEventArgs)
            If e.ListChangedType <> ListChangedType.ItemChanged OrElse e.PropertyDescriptor Is Nothing OrElse e.PropertyDescriptor.Name = mDisplayMember OrElse e.PropertyDescriptor.Name = mValueMember Then Bind()
        End Sub

        ''' <summary>Puts the items into the inner combo, keeping the selected item when it is still there.</summary>
        Private Sub SyncItems()
            If mSyncing Then Exit Sub
            Dim selected As Object = mCombo.SelectedItem
            mSyncing = True
            mCombo.BeginUpdate()
            mCombo.Items.Clear()
            For Each i As UIComboBoxItem In mItems
                mCombo.Items.Add(i)
            Next
            mCombo.EndUpdate()
            Dim index As Integer = If(selected Is Nothing, -1, mItems.IndexOf(TryCast(selected, UIComboBoxItem)))
            mCombo.SelectedIndex = index
            mSyncing = False
            If (index < 0) <> (selected Is Nothing) Then InnerSelectedIndexChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub InnerSelectedIndexChanged(sender As Object, e As EventArgs)
            If mSyncing Then Exit Sub
            RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
            RaiseEvent SelectedItemChanged(Me, EventArgs.Empty)
            RaiseEvent SelectedValueChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub InnerKeyDown(sender As Object, e As KeyEventArgs)
            OnKeyDown(e)
            If mReadOnly AndAlso Not e.Handled AndAlso e.KeyCode <> Keys.Tab Then e.SuppressKeyPress = True
        End Sub

        Private Sub InnerKeyPress(sender As Object, e As KeyPressEventArgs)
            OnKeyPress(e)
            If mReadOnly Then e.Handled = True
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            mCombo.Focus()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            SyncItems()
        End Sub
    End Class

End Namespace
