''' <summary>
''' One shop's stock of one article, as written to the stock export file for the inventory
''' terminals (viewInventario). Not mapped: it is built from DBGiacenza rows in the query.
''' </summary>
Public Class DBAppGiacenza

    Private _IDNegozio As String
    Private _IDArticolo As String
    Private _Giacenza As Decimal

    Public Property IDNegozio() As String
        Get
            Return _IDNegozio
        End Get
        Set(ByVal value As String)
            _IDNegozio = value
        End Set
    End Property

    Public Property IDArticolo() As String
        Get
            Return _IDArticolo
        End Get
        Set(ByVal value As String)
            _IDArticolo = value
        End Set
    End Property

    Public Property Giacenza() As Decimal
        Get
            Return _Giacenza
        End Get
        Set(ByVal value As Decimal)
            _Giacenza = value
        End Set
    End Property

End Class

''' <summary>
''' An inventory of a shop: its number and its description (DescInv: date, TAB, notes).
''' </summary>
Public Class Inv

    Public id As Integer
    Public desc As String

    Public Sub New(ByVal id As Integer, ByVal desc As String)
        Me.id = id
        Me.desc = desc
    End Sub

End Class
