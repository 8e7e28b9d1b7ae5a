' Plain stand-in for CrystalDecisions.Shared (Crystal Reports, a renderer not to be had here): the report
' parameters and their values, as the program sets them on a report or hands them to the viewer.
Imports System.Linq

Namespace CrystalDecisions.Shared

    Public Class ParameterFields
        Inherits List(Of ParameterField)

        ''' <summary>
        ''' The parameter of that name in the report or subreport named (an empty name is the main report).
        ''' With no layout to declare them, every parameter asked for exists: it is made on first use.
        ''' </summary>
        Public Overloads Function Find(ByVal name As String, ByVal reportName As String) As ParameterField
            Return Obtain(name, reportName)
        End Function

        Friend Function Obtain(ByVal name As String, ByVal reportName As String) As ParameterField
            reportName = If(reportName, "")
            Dim f As ParameterField = Me.FirstOrDefault(Function(p) String.Equals(p.Name, name, StringComparison.OrdinalIgnoreCase) AndAlso String.Equals(p.ReportName, reportName, StringComparison.OrdinalIgnoreCase))
            If f Is Nothing Then
                f = New ParameterField With {.Name = name, .ReportName = reportName}
                Add(f)
            End If
            Return f
        End Function
    End Class

    Public Class ParameterField
        Friend ReportName As String = ""
        Public Property Name As String
        Public ReadOnly Property CurrentValues As New ParameterValues

        Friend Sub SetValue(ByVal value As Object)
            CurrentValues.Clear()
            CurrentValues.Add(New ParameterDiscreteValue With {.Value = value})
        End Sub
    End Class

    Public Class ParameterValues
        Inherits List(Of ParameterDiscreteValue)
    End Class

    Public Class ParameterDiscreteValue
        Public Property Value As Object
    End Class

End Namespace
