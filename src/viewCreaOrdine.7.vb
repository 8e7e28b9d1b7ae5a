Imports System.Data.SqlClient
Imports Janus.Windows.GridEX
Imports DorvoRio.DocumentiManager

Partial Public Class viewCreaOrdine
    Inherits viewBase

    Partial Friend Class i
        ''' <summary>
        ''' Set both fields before passing gp or gq as a predicate; they hold the code and
        ''' colour to match.
        ''' </summary>
        Public gk As String
        Public gl As String

        ''' <summary>
        ''' Matches only when code and colour both agree; gq ignores colour.
        ''' </summary>
        Public Function gp(obj As Articolo) As Boolean
            Return obj.codice = gk AndAlso obj.colore = gl
        End Function

        Public Function gq(obj As Articolo) As Boolean
            Return obj.codice = gk
        End Function
    End Class

    Friend Class j
        Public gr As String

        Public Sub New()
        End Sub

        ''' <summary>
        ''' A Nothing source leaves gr unset rather than throwing.
        ''' </summary>
        Public Sub New(other As j)
            If other IsNot Nothing Then
                gr = other.gr
            End If
        End Sub

        ''' <summary>
        ''' Each row must be bound to a DocumentiD; any other DataRow type makes the cast throw.
        ''' </summary>
        Public Function gs(obj As GridEXRow) As Boolean
            Return CType(obj.DataRow, DocumentiD).Articolo = gr
        End Function

        Public Function gt(obj As Articolo) As Boolean
            Return obj.codice = gr
        End Function
    End Class

    Friend Class k
        Public gu As String

        Public Sub New()
        End Sub

        Public Sub New(other As k)
            If other IsNot Nothing Then
                gu = other.gu
            End If
        End Sub

        ''' <summary>
        ''' Same rule as j.gs: the row must carry a DocumentiD.
        ''' </summary>
        Public Function gv(obj As GridEXRow) As Boolean
            Return CType(obj.DataRow, DocumentiD).Articolo = gu
        End Function

        Public Function gw(obj As Articolo) As Boolean
            Return obj.codice = gu
        End Function
    End Class

    Friend Class l
        Public gx As Integer

        Public Sub New()
        End Sub

        Public Sub New(other As l)
            If other IsNot Nothing Then
                gx = other.gx
            End If
        End Sub
    End Class
End Class
