Namespace Manager
''' <summary>
''' Declares the operations a cash-register implementation must provide: serial-port setup, printing
''' and cancelling a Scontrino, error handling, day-closing and reports, plus helpers that build
''' text and compute line values; the interface itself fixes no call order or shared state.
''' </summary>
Public Interface ICassa

    ''' <summary>
    ''' ByRef lets an implementation replace the caller's Scontrino instance.
    ''' </summary>
    Sub Stampa(ByRef sc As Scontrino, Optional ByVal stampa2oScontrino As Boolean = False)

    Sub FineStampa(ByRef sc As Scontrino, Optional ByVal stampa2oScontrino As Boolean = False)

    Sub AnnullaStampa(ByRef sc As Scontrino)

    Sub ErroreStampa(ByVal ex As Exception)

    Sub ChiusuraGiornata(ByVal obj As Object)

    Sub StampaUltimoScontrino()

    Sub StampaGiornata(ByVal Data As Date)

    Sub StampaFinanziario()

    Sub AperturaCassetto()

    Function DataCassaFiscale() As Date

    ''' <summary>
    ''' Parity and StopBits come from System.IO.Ports, so an implementation is expected to talk to a
    ''' serial device configured through these values.
    ''' </summary>
    Sub ImpostaCassa(ByVal Porta As Integer, ByVal intBaudRate As Integer, ByVal Parita As System.IO.Ports.Parity, ByVal intBit As Integer, ByVal BitDiStop As System.IO.Ports.StopBits, ByVal blnStampaBarcode As Boolean)

    Sub MessaggioDebug(ByVal VisualizzaMessaggio As Boolean)

    ReadOnly Property MonoDeduzione() As Boolean

    Function ScontrinoDaStampare(ByRef sc As Scontrino) As String

    Sub StampaAVideo(ByVal strRiga1 As String, ByVal strRiga2 As String)

    ''' <summary>
    ''' ByRef lets the implementation write the computed amount back into the caller's ValoriRiga,
    ''' or replace it entirely.
    ''' </summary>
    Sub CalcolaImporto(ByRef appValoriRiga As ValoriRiga)

End Interface
End Namespace
