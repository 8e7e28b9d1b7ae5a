Namespace Manager

    ''' <summary>
    ''' Eccezione che segnala che il negozio scelto non è codificato nel sistema
    ''' </summary>
    Public Class NegozioNonCodificato_Exception
        Inherits Exception				' Must inherits from Exception class
        ''' <summary>
        ''' This fixed text is used when the caller gives no message.
        ''' </summary>
        Public Sub New()
            MyBase.New("Negozio non codificato")
        End Sub
        ''' <summary>
        ''' The caller's text replaces the fixed message, and InnerException stays Nothing. If
        ''' errMsg is Nothing, Message falls back to the framework's generic text naming this type.
        ''' </summary>
        Public Sub New(ByVal errMsg As String)
            MyBase.New(errMsg)
        End Sub
        ''' <summary>
        ''' Keeps the original error as InnerException, so its cause and stack trace stay reachable
        ''' after it is rethrown as this type.
        ''' </summary>
        Public Sub New(ByVal errMsg As String, ByVal inner_exc As Exception)
            MyBase.New(errMsg, inner_exc)
        End Sub
    End Class

    ''' <summary>
    ''' Eccezione che segnala che il negozio scelto ha movimenti associati (in pratica non si può cancellare)
    ''' </summary>
    Public Class NegozioConMovimenti_Exception
        Inherits Exception				' Must inherits from Exception class
        Public Sub New()
            MyBase.New("Negozio con Movimenti Associati")
        End Sub
        Public Sub New(ByVal errMsg As String)
            MyBase.New(errMsg)
        End Sub
        Public Sub New(ByVal errMsg As String, ByVal inner_exc As Exception)
            MyBase.New(errMsg, inner_exc)
        End Sub
    End Class

    ''' <summary>
    ''' Eccezione che segnala che l'operatore scelto ha movimenti associati (in pratica non si può cancellare)
    ''' </summary>
    Public Class OperatoreConMovimenti_Exception
        Inherits Exception				' Must inherits from Exception class
        Public Sub New()
            MyBase.New("Operatore con Movimenti Associati")
        End Sub
        Public Sub New(ByVal errMsg As String)
            MyBase.New(errMsg)
        End Sub
        Public Sub New(ByVal errMsg As String, ByVal inner_exc As Exception)
            MyBase.New(errMsg, inner_exc)
        End Sub
    End Class

End Namespace
