Namespace Manager

    ''' <summary>
    ''' Valori calcolati di una riga di scontrino. Prezzo è il prezzo unitario di listino, Sconto
    ''' la percentuale, Deduzione la deduzione unitaria (negativa sui resi come la quantità).
    ''' </summary>
    Public Class ValoriRiga

        Private mPrezzo As Decimal
        Private mQuantita As Decimal
        Private mSconto As Decimal
        Private mDeduzionePrezzo As Decimal
        Private mTipoVendita As ScontrinoManager.TipoVendita

        Private mPrezzoScontato As Decimal
        Private mApprossimazione As Decimal
        Private mDeduzioneImporto As Decimal
        Private mImportoFinale As Decimal
        Private mPrezzoFinale As Decimal

        Public Sub New(ByVal Prezzo As Decimal, ByVal Quantita As Decimal, ByVal Sconto As Decimal, ByVal Deduzione As Decimal, ByVal TipoVendita As ScontrinoManager.TipoVendita)
            mPrezzo = Prezzo
            mQuantita = Quantita
            mSconto = Sconto
            mDeduzionePrezzo = Deduzione
            mTipoVendita = TipoVendita
            RicalcolaBase()
        End Sub

        ''' <summary>
        ''' Arrotonda valore a decimali cifre, per difetto (verso lo zero) se tronca, altrimenti
        ''' al più vicino con le metà lontano dallo zero.
        ''' </summary>
        Public Shared Function TroncaDecimali(ByVal valore As Decimal, ByVal decimali As Integer, ByVal tronca As Boolean) As Decimal
            If tronca Then
                Dim fattore As Decimal = CDec(Math.Pow(10, decimali))
                Return Decimal.Truncate(valore * fattore) / fattore
            End If
            Return Math.Round(valore, decimali, MidpointRounding.AwayFromZero)
        End Function

        ''' <summary>
        ''' Ricalcola i valori della riga. Sui resi la quantità è negativa. L'importo è il prezzo
        ''' scontato esatto per la quantità, arrotondato al centesimo, meno la deduzione; la
        ''' differenza tra prezzo scontato arrotondato per quantità e quell'importo è
        ''' l'approssimazione.
        ''' </summary>
        Public Sub RicalcolaBase()
            If mTipoVendita = ScontrinoManager.TipoVendita.RES Then
                mQuantita = -Math.Abs(mQuantita)
            End If
            Dim prezzoScontatoEsatto As Decimal = mPrezzo * (100 - mSconto) / 100
            mPrezzoScontato = TroncaDecimali(prezzoScontatoEsatto, CFGManager.DecimaliInPrezzo, CFGManager.TroncaDecimali)
            Dim importoScontato As Decimal = Math.Round(prezzoScontatoEsatto * mQuantita, 2, MidpointRounding.AwayFromZero)
            mApprossimazione = mPrezzoScontato * mQuantita - importoScontato
            mDeduzioneImporto = mDeduzionePrezzo * Math.Abs(mQuantita)
            mImportoFinale = importoScontato - mDeduzioneImporto
            mPrezzoFinale = If(mQuantita < 0, -mPrezzoScontato, mPrezzoScontato) - mDeduzionePrezzo
        End Sub

        Public ReadOnly Property Quantita() As Decimal
            Get
                Return mQuantita
            End Get
        End Property

        Public ReadOnly Property Sconto() As Decimal
            Get
                Return mSconto
            End Get
        End Property

        ''' <summary>
        ''' Prezzo unitario dopo lo sconto percentuale, arrotondato come da impostazioni.
        ''' </summary>
        Public ReadOnly Property PrezzoScontato() As Decimal
            Get
                Return mPrezzoScontato
            End Get
        End Property

        ''' <summary>
        ''' Prezzo unitario finale, dopo sconto e deduzione, con il segno della quantità.
        ''' </summary>
        Public ReadOnly Property PrezzoFinale() As Decimal
            Get
                Return mPrezzoFinale
            End Get
        End Property

        Public ReadOnly Property Approssimazione() As Decimal
            Get
                Return mApprossimazione
            End Get
        End Property

        Public ReadOnly Property DeduzionePrezzo() As Decimal
            Get
                Return mDeduzionePrezzo
            End Get
        End Property

        Public ReadOnly Property DeduzioneImporto() As Decimal
            Get
                Return mDeduzioneImporto
            End Get
        End Property

        Public ReadOnly Property ImportoFinale() As Decimal
            Get
                Return mImportoFinale
            End Get
        End Property

    End Class

End Namespace
