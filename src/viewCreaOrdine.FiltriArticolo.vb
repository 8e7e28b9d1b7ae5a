Imports System.Data.SqlClient
Imports Janus.Windows.GridEX
Imports DorvoRio.DocumentiManager

Partial Public Class viewCreaOrdine
    Inherits viewBase

    Partial Friend Class FiltroCodiceColore
        ''' <summary>
        ''' Set both fields before passing StessoCodiceEColore or StessoCodice as a predicate; they
        ''' hold the code and colour to match.
        ''' </summary>
        Public codice As String
        Public colore As String

        ''' <summary>
        ''' Matches only when code and colour both agree; StessoCodice ignores colour.
        ''' </summary>
        Public Function StessoCodiceEColore(obj As Articolo) As Boolean
            Return obj.codice = codice AndAlso obj.colore = colore
        End Function

        Public Function StessoCodice(obj As Articolo) As Boolean
            Return obj.codice = codice
        End Function
    End Class

    Friend Class FiltroArticolo
        Public codiceArticolo As String

        Public Sub New()
        End Sub

        ''' <summary>
        ''' A Nothing source leaves codiceArticolo unset rather than throwing.
        ''' </summary>
        Public Sub New(other As FiltroArticolo)
            If other IsNot Nothing Then
                codiceArticolo = other.codiceArticolo
            End If
        End Sub

        ''' <summary>
        ''' Each row must be bound to a DocumentiD; any other DataRow type makes the cast throw.
        ''' </summary>
        Public Function RigaDellArticolo(obj As GridEXRow) As Boolean
            Return CType(obj.DataRow, DocumentiD).Articolo = codiceArticolo
        End Function

        Public Function StessoCodice(obj As Articolo) As Boolean
            Return obj.codice = codiceArticolo
        End Function
    End Class

    Friend Class FiltroArticoloBis
        Public codiceArticolo As String

        Public Sub New()
        End Sub

        Public Sub New(other As FiltroArticoloBis)
            If other IsNot Nothing Then
                codiceArticolo = other.codiceArticolo
            End If
        End Sub

        ''' <summary>
        ''' Same rule as FiltroArticolo.RigaDellArticolo: the row must carry a DocumentiD.
        ''' </summary>
        Public Function RigaDellArticolo(obj As GridEXRow) As Boolean
            Return CType(obj.DataRow, DocumentiD).Articolo = codiceArticolo
        End Function

        Public Function StessoCodice(obj As Articolo) As Boolean
            Return obj.codice = codiceArticolo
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
