' Stand-in for the Janus GridEX grid (not to be had here), built on WinForms: a drop-down list of a grid (a
' grid of its own, so the code may cast it to GridEX). A column of the owner grid whose key is the drop-down's
' key, or the member the code binds it with, shows the DisplayMember of the item whose ValueMember matches.

Imports System.Collections

Namespace Janus.Windows.GridEX

    Public Class GridEXDropDown
        Inherits GridEX

        Friend Key As String
        Friend OwnerGrid As GridEX
        Private mValueMember As String
        Private mDisplayMember As String
        Private mMap As Dictionary(Of String, Object)

        Public Property ValueMember As String
            Get
                Return mValueMember
            End Get
            Set(value As String)
                mValueMember = value
                Changed()
            End Set
        End Property

        Public Property DisplayMember As String
            Get
                Return mDisplayMember
            End Get
            Set(value As String)
                mDisplayMember = value
                Changed()
            End Set
        End Property

        Public Shadows Sub SetDataBinding(dataSource As Object, dataMember As String)
            MyBase.SetDataBinding(dataSource, dataMember)
            Changed()
        End Sub

        Friend ReadOnly Property HasData As Boolean
            Get
                Return DataSource IsNot Nothing OrElse RecordCount > 0
            End Get
        End Property

        Private Sub Changed()
            mMap = Nothing
            If OwnerGrid IsNot Nothing Then OwnerGrid.StructureChanged()
        End Sub

        Friend Sub ClearCache()
            mMap = Nothing
        End Sub

        ''' <summary>Value -> shown text pairs, when the drop-down knows both members.</summary>
        Friend Function Items() As List(Of KeyValuePair(Of Object, String))
            If String.IsNullOrEmpty(mValueMember) OrElse String.IsNullOrEmpty(mDisplayMember) Then Return Nothing
            Dim l As New List(Of KeyValuePair(Of Object, String))
            For Each r As GridEXRow In GetDataRows()
                Dim v As Object = r.Cells(mValueMember).Value
                Dim t As Object = r.Cells(mDisplayMember).Value
                If v IsNot Nothing AndAlso Not IsDBNull(v) Then l.Add(New KeyValuePair(Of Object, String)(v, If(t Is Nothing, "", t.ToString())))
            Next
            Return l
        End Function

        Friend Function DisplayFor(value As Object) As Object
            If String.IsNullOrEmpty(mValueMember) OrElse String.IsNullOrEmpty(mDisplayMember) Then Return Nothing
            If mMap Is Nothing Then
                mMap = New Dictionary(Of String, Object)
                For Each kv As KeyValuePair(Of Object, String) In Items()
                    Dim k As String = kv.Key.ToString()
                    If Not mMap.ContainsKey(k) Then mMap(k) = kv.Value
                Next
            End If
            Dim shown As Object = Nothing
            If mMap.TryGetValue(value.ToString(), shown) Then Return shown
            Return Nothing
        End Function
    End Class

End Namespace
