Namespace Manager
Partial Public Class PromozioniManager
    ''' <summary>
    ''' Explicit values keep the numbers stable if members are reordered.
    ''' </summary>
    Public Enum tipoPromo
        ALTRO = 0
        FC = 1
        BS = 2
    End Enum
    Public Enum circuitoPromo
        ALTRO = 0
        NEGOZIO = 1
        ELVERIX = 2
    End Enum
End Class
End Namespace
