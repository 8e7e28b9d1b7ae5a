Namespace Manager

    ''' <summary>
    ''' Movimenti di magazzino manuali (MOMAT/MOMAD): carichi e scarichi di rettifica.
    ''' </summary>
    Public Class MomaManager

        ''' <summary>
        ''' I nomi sono i valori di MOMAD.TipoAzione e Movimento.TipoMovimento.
        ''' </summary>
        Public Enum TipoMovimento
            Carico
            Scarico
        End Enum

        Public Shared Function TipoMovimento2String(ByVal tipo As TipoMovimento) As String
            Return [Enum].GetName(GetType(TipoMovimento), tipo)
        End Function

        ''' <summary>
        ''' Movimento selezionato (frmDorvoRio.MovSel); nessun chiamante ne legge i membri.
        ''' </summary>
        Public Class Movimento
        End Class

    End Class

End Namespace
