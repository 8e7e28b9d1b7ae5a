' Holds one price-list row as getRigaListino returns it: store, item, price, discount, deduction
' and note. Each value is set once by the constructor and exposed through read-only properties.
Namespace Manager
Public Class RigaListinoPrezzi
    Public ReadOnly Property IdNegozio As String
        Get
            Return mIdNegozio
        End Get
    End Property
    Private mIdNegozio As String

    Public ReadOnly Property IdArticolo As String
        Get
            Return mIdArticolo
        End Get
    End Property
    Private mIdArticolo As String

    Public ReadOnly Property Prezzo As Decimal
        Get
            Return mPrezzo
        End Get
    End Property
    Private mPrezzo As Decimal

    Public ReadOnly Property Sconto As Decimal
        Get
            Return mSconto
        End Get
    End Property
    Private mSconto As Decimal

    Public ReadOnly Property Deduzione As Decimal
        Get
            Return mDeduzione
        End Get
    End Property
    Private mDeduzione As Decimal

    Public ReadOnly Property Note As String
        Get
            Return mNote
        End Get
    End Property
    Private mNote As String

    ''' <summary>
    ''' Arguments are stored as given; the lookups pass discount, deduction and note already wrapped
    ''' in ISNULL, so none of them is DBNull there.
    ''' </summary>
    Public Sub New(ByVal IDNegozio As String, ByVal IDArticolo As String, ByVal Prezzo As Decimal, ByVal Sconto As Decimal, ByVal Deduzione As Decimal, ByVal Note As String)
        mIdNegozio = IDNegozio
        mIdArticolo = IDArticolo
        mPrezzo = Prezzo
        mSconto = Sconto
        mDeduzione = Deduzione
        mNote = Note
    End Sub
End Class
End Namespace
