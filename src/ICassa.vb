Namespace Manager
Public Interface ICassa

    ''' <summary>
    ''' ByRef lets an implementation replace the caller's Scontrino instance.
    ''' </summary>
    Sub Stampa(ByRef sc As Scontrino)

    Sub FineStampa(ByRef sc As Scontrino)

    Sub ErroreStampa(ByVal ex As Exception)

    Sub ChiusuraGiornata(ByVal obj As Object)

    Sub AperturaCassetto()

End Interface
End Namespace
