' Part of the viewScontrini view class that keeps a receipt object for event handling, plus its
' position, account type and tab number as plain stored values.
Imports DorvoRio.Manager.ScontrinoManager
Imports DorvoRio.Manager.GrigliaManager
Imports DorvoRio.Manager.ArticoloManager
Imports DorvoRio.Manager.ArticoloManager.ProdottoManager
Imports DorvoRio.Manager.ScontrinoManager.Scontrino
Imports DorvoRio.Manager.ScontrinoManager.Scontrino.ContoScontrino
Imports DorvoRio.Manager.ScontrinoManager.Scontrino.ContoScontrino.RigaScontrino

Partial Public Class viewScontrini
    Inherits viewBase

    ''' <summary>
    ''' With WithEvents, any Handles clauses on this field follow whichever object it holds, so
    ''' assigning a new receipt moves those handlers to it.
    ''' </summary>
    Public WithEvents mioSC As DorvoRio.Manager.ScontrinoManager.Scontrino
    Public Property Posizione() As Point
        Get
            Return mPosizione
        End Get
        Set(ByVal value As Point)
            mPosizione = value
        End Set
    End Property
    ''' <summary>
    ''' Stores any string unchecked, Nothing included.
    ''' </summary>
    Public Property Tipoconto() As String
        Get
            Return mTipoconto
        End Get
        Set(ByVal value As String)
            mTipoconto = value
        End Set
    End Property
    ''' <summary>
    ''' No range check, so zero or negative numbers are stored as given.
    ''' </summary>
    Public Property NumeroTabScontrino() As Int32
        Get
            Return mNumeroTabScontrino
        End Get
        Set(ByVal value As Int32)
            mNumeroTabScontrino = value
        End Set
    End Property
End Class
