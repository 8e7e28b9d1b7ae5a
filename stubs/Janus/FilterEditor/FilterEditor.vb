' Stand-in for the Janus Windows Forms controls (Janus.Windows.FilterEditor), built on WinForms controls:
' a field list and a text box that filter the rows of the source grid's data (a DataView or BindingSource
' behind its DataSource): text fields by "contains", other fields by equality.
Imports System.ComponentModel

Namespace Janus.Windows.FilterEditor

    Public Class FilterEditor
        Inherits UserControl

        Private ReadOnly mField As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Dock = DockStyle.Left, .Width = 160}
        Private ReadOnly mText As New TextBox With {.Dock = DockStyle.Fill}
        Private ReadOnly mApply As New Button With {.Text = "Filtra", .Dock = DockStyle.Right, .Width = 60}

        Public Sub New()
            Controls.Add(mText)
            Controls.Add(mApply)
            Controls.Add(mField)
            Height = mText.Height + 4
            AddHandler mField.DropDown, Sub() LoadFields()
            AddHandler mApply.Click, Sub() ApplyFilter()
            AddHandler mText.TextChanged, Sub()
                                              If AutoApply Then ApplyFilter()
                                          End Sub
            AddHandler mField.SelectedIndexChanged, Sub()
                                                        If AutoApply Then ApplyFilter()
                                                    End Sub
        End Sub

        ''' <summary>The grid whose rows are filtered.</summary>
        Public Property SourceControl As Control
        ''' <summary>
        ''' Of the settings that follow, only AutoApply and SortFieldList are read in this stub; the
        ''' rest, such as AllowNegateRootCondition, ShowChildTables and ScrollMode, are stored and
        ''' ignored, whereas the Janus filter editor uses them to shape its condition editor.
        ''' </summary>
        Public Property AutoApply As Boolean
        Public Property AllowFilterByFieldValue As Boolean
        Public Property AllowNegateRootCondition As Boolean
        Public Property AutomaticHeightResize As Boolean
        Public Property BuiltInTextsData As String
        Public Property InnerAreaStyle As UI.Dock.PanelInnerAreaStyle
        Public Property MinSize As Size
        Public Property ScrollMode As UI.Dock.ScrollMode
        Public Property ScrollStep As Integer
        Public Property ShowChildTables As Boolean
        Public Property SortFieldList As Boolean
        Public Property VisualStyle As Common.VisualStyle

        ''' <summary>The rows behind the source grid, when they can be filtered.</summary>
        Private Function SourceList() As IBindingListView
            If SourceControl Is Nothing Then Return Nothing
            Dim props As PropertyDescriptorCollection = TypeDescriptor.GetProperties(SourceControl)
            Dim ds As PropertyDescriptor = props("DataSource")
            If ds Is Nothing Then Return Nothing
            Dim dm As PropertyDescriptor = props("DataMember")
            Dim source As Object = ds.GetValue(SourceControl)
            If TypeOf source Is IBindingListView Then Return CType(source, IBindingListView)
            Return TryCast(ListBindingHelper.GetList(source, If(dm Is Nothing, "", CStr(dm.GetValue(SourceControl)))), IBindingListView)
        End Function

        Private Sub LoadFields()
            Dim list As IBindingListView = SourceList()
            Dim current As Object = mField.SelectedItem
            mField.Items.Clear()
            If list Is Nothing Then Exit Sub
            Dim names As New List(Of String)
            For Each p As PropertyDescriptor In ListBindingHelper.GetListItemProperties(list)
                names.Add(p.Name)
            Next
            If SortFieldList Then names.Sort()
            mField.Items.AddRange(names.ToArray())
            If current IsNot Nothing Then mField.SelectedItem = current
        End Sub

        Private Sub ApplyFilter()
            Dim list As IBindingListView = SourceList()
            If list Is Nothing OrElse Not list.SupportsFiltering Then Exit Sub
            Dim name As String = TryCast(mField.SelectedItem, String)
            If name Is Nothing OrElse mText.Text = "" Then
                list.RemoveFilter()
                Exit Sub
            End If
            Dim p As PropertyDescriptor = ListBindingHelper.GetListItemProperties(list).Find(name, False)
            Dim text As String = mText.Text.Replace("'", "''")
            If p IsNot Nothing AndAlso p.PropertyType Is GetType(String) Then
                list.Filter = String.Format("[{0}] LIKE '%{1}%'", name, text.Replace("[", "[[]").Replace("%", "[%]").Replace("*", "[*]"))
            Else
                list.Filter = String.Format("CONVERT([{0}], 'System.String') = '{1}'", name, text)
            End If
        End Sub
    End Class

End Namespace
