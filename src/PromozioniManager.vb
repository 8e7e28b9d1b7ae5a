Namespace Manager
Partial Public Class PromozioniManager
    ''' <summary>
    ''' Explicit values keep the numbers stable if members are reordered.
    ''' </summary>
    Public Enum tipoPromo
        ''' <summary>
        ''' ALTRO is 0, the value a tipoPromo field holds before any assignment.
        ''' </summary>
        ALTRO = 0
        FC = 1
        BS = 2
    End Enum
    Public Enum circuitoPromo
        ALTRO = 0
        NEGOZIO = 1
        ELVERIX = 2
    End Enum
    ''' <summary>
    ''' Zero maps to DISABILITATA, so an unassigned statoFidelity reads as disabled; statoPromo
    ''' below likewise defaults to DISATTIVA.
    ''' </summary>
    Public Enum statoFidelity
        DISABILITATA = 0
        ABILITATA = 1
    End Enum
    Public Enum statoPromo
        DISATTIVA = 0
        ATTIVA = 1
    End Enum
    ''' <summary>
    ''' Tipo dei movimenti fidelity, scritto per nome in MovimentiFidelity.TipoMov.
    ''' SCARICO_PUNTI_x_ANNULLO_ACQUISTO è un altro nome di SCARICO_PER_ANNULLO_ACQUISTO.
    ''' </summary>
    Public Enum tipoMovimentoPromo
        ALTRO = 0
        ''' <summary>
        ''' Values from here are implicit, each one more than the member before: CARICO_PER_CLIENTE
        ''' is 1, so inserting a member renumbers every later one.
        ''' </summary>
        CARICO_PER_CLIENTE
        SCARICO_PER_CLIENTE
        CARICO_PER_PROMO
        CARICO_PER_PROMO_PUNTI_BERSAGLIO
        CARICO_PER_ANNULLO_SCONTO_SU_ACQUISTO
        CARICO_PER_ANNULLO_SCONTO_SU_SINGOLO_ACQUISTO
        CARICO_PER_OMAGGIO
        SCARICO_PER_ANNULLO_ACQUISTO
        ''' <summary>
        ''' Both names hold 8, so which name ToString returns for 8 is not guaranteed; Enum.Parse
        ''' accepts either.
        ''' </summary>
        SCARICO_PUNTI_x_ANNULLO_ACQUISTO = SCARICO_PER_ANNULLO_ACQUISTO
        ''' <summary>
        ''' Counting resumes after the alias, so this member is 9 and SCARICO_PUNTI_MANUALE ends at
        ''' 28.
        ''' </summary>
        CARICO_PUNTI_PERDUTI_x_VOLONTARIO
        SCARICO_PUNTI_CHE_SCADONO
        ANNULLO_CARICO_PUNTI
        ANNULLO_SCARICO_PUNTI
        REGISTRAZIONE_ACQUISTO
        CARICO_PUNTI_x_ANNULLO_SCONTO_SU_ACQUISTO
        CARICO_PUNTI_x_SCONTO_SU_ACQUISTO
        SCARICO_PUNTI_x_ACQUISTO
        SCONTO_SU_ACQUISTO
        ANNULLO_SCONTO_x_ACQUISTO
        CARICO_SCONTO_PER_CLIENTE
        SCARICO_SCONTO_PER_CLIENTE
        EMISSIONE_BUONO
        UTILIZZO_BUONO
        ANNULLO_BUONO
        ATTIVAZIONE_PROMO
        DISATTIVAZIONE_PROMO
        AZZERAMENTO_PUNTI_PROMO
        CARICO_PUNTI_MANUALE
        SCARICO_PUNTI_MANUALE
    End Enum
End Class
End Namespace
