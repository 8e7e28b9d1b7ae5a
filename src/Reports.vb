''' <summary>
''' The typed reports that frmStampa places on its form, each made from its layout (ResourceName).
''' </summary>
Public Class rptPackingList
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' The layout name is set in the constructor, so each instance already names its .rpt before
    ''' any caller loads or fills it; the string must match the layout file's name exactly, or the
    ''' report has no design to load.
    ''' </summary>
    Public Sub New()
        ResourceName = "rptPackingList.rpt"
    End Sub
End Class

Public Class rptOrdini
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        ResourceName = "rptOrdini.rpt"
    End Sub
End Class

Public Class rptGiacenza
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        ResourceName = "rptGiacenza.rpt"
    End Sub
End Class

Public Class rptStatisticaVenduto
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        ResourceName = "rptStatisticaVenduto.rpt"
    End Sub
End Class

''' <summary>
''' rptStatisticaVendutoPerPeriodo has its own layout name, distinct from rptStatisticaVenduto, so
''' the two are changed independently.
''' </summary>
Public Class rptStatisticaVendutoPerPeriodo
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        ResourceName = "rptStatisticaVendutoPerPeriodo.rpt"
    End Sub
End Class

Public Class rptCaricatoOrdinato
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        ResourceName = "rptCaricatoOrdinato.rpt"
    End Sub
End Class

Public Class rptCaricatoVenduto
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        ResourceName = "rptCaricatoVenduto.rpt"
    End Sub
End Class

Public Class rptScontrini
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        ResourceName = "rptScontrini.rpt"
    End Sub
End Class

''' <summary>
''' Like the classes above, rptStatisticaTheBestOf adds nothing but its layout name; a new report
''' follows the same pattern.
''' </summary>
Public Class rptStatisticaTheBestOf
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        ResourceName = "rptStatisticaTheBestOf.rpt"
    End Sub
End Class
