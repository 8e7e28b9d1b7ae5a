' Defines two exception types, each with a fixed default Italian message and constructors for a
' custom message or a message with an inner exception.
Namespace Manager

    Public Class ClienteConNegozi_Exception
        Inherits Exception

        Public Sub New()
            MyBase.New("Cliente con Negozi Associati")
        End Sub

        Public Sub New(ByVal errMsg As String)
            MyBase.New(errMsg)
        End Sub

        ''' <summary>
        ''' Keeps the causing exception as InnerException, so callers can still see the original
        ''' error.
        ''' </summary>
        Public Sub New(ByVal errMsg As String, ByVal inner_exc As Exception)
            MyBase.New(errMsg, inner_exc)
        End Sub

    End Class

    Public Class ClienteConDocumenti_Exception
        Inherits Exception

        Public Sub New()
            MyBase.New("Cliente con Documenti Associati (scontrini/bolle/fatture)")
        End Sub

        Public Sub New(ByVal errMsg As String)
            MyBase.New(errMsg)
        End Sub

        Public Sub New(ByVal errMsg As String, ByVal inner_exc As Exception)
            MyBase.New(errMsg, inner_exc)
        End Sub

    End Class

End Namespace
