' Plain stand-in for CrystalLibrary.CrystalHelper (helper over the Crystal Reports renderer, not to be had
' here): it binds a report to the DataSet the program fills.
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalLibrary

    Public Class CrystalHelper
        Public Property DataSource As DataSet
        Public ReadOnly Property ReportSource As ReportDocument

        Public Sub New(ByVal report As ReportDocument)
            ReportSource = report
        End Sub

        ''' <summary>Hands DataSource to the report.</summary>
        Public Sub Open()
            ReportSource.SetDataSource(DataSource)
        End Sub
    End Class

End Namespace
