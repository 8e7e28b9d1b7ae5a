' Defines read-only holders for a promotion's rules and for a promotion attached to one card. It
' also defines four exception types whose fixed messages report that a fidelity, a card promotion,
' a voucher or a promotion already exists. Promozione stores the values it is given without
' validation. PromoFidelity copies a promotion's settings for one card and circuit, turns its
' integer state into statoPromo, and gets its accumulated points and discount by calling
' PromozioniManager on each read. Attiva combines the state with the validity dates, checked
' against the current clock.
Imports DorvoRio.DataLayer
Imports System.Data.Linq
Imports System.Data.Linq.SqlClient

Namespace Manager
    Partial Public Class PromozioniManager

        ''' <summary>
        ''' Immutable description of a promotion's rules: validity window, points required, earning
        ''' rates, discount caps and purchase thresholds, all set by the constructor.
        ''' </summary>
        Public Class Promozione
            Private mID As Long
            Private mDescrizione As String
            Private mInizio As Nullable(Of Date)
            Private mFine As Nullable(Of Date)
            Private mPunti As Decimal
            Private mPuntiXEuro As Decimal
            Private mPuntiXCompleanno As Decimal
            Private mEuroXPunto As Decimal
            Private mMaxSconto As Decimal
            ''' <summary>
            ''' Several property names differ from their fields: mCumulaPunti is exposed as
            ''' PuntiCumulabili and mSingoloAcquisto as scontoSuUnicoAcquisto. Search by property
            ''' name when tracing where a value is used.
            ''' </summary>
            Private mCumulaPunti As Boolean
            Private mPercentualeSconto As Decimal
            Private mValoreSconto As Decimal
            Private mSingoloAcquisto As Boolean
            Private mAcquistoMinimo As Decimal
            Private mAcquistoMultiploDi As Decimal

            Public ReadOnly Property ID As Long
                Get
                    Return mID
                End Get
            End Property

            Public ReadOnly Property Descrizione As String
                Get
                    Return mDescrizione
                End Get
            End Property

            Public ReadOnly Property InizioValidita As Nullable(Of Date)
                Get
                    Return mInizio
                End Get
            End Property
            Public ReadOnly Property FineValidita As Nullable(Of Date)
                Get
                    Return mFine
                End Get
            End Property
            ''' <summary>
            ''' Returns the points the promotion requires, held in mPunti, not points accumulated on
            ''' any card.
            ''' </summary>
            Public ReadOnly Property PuntiRichiesti As Decimal
                Get
                    Return mPunti
                End Get
            End Property

            Public ReadOnly Property PuntiCumulabili As Boolean
                Get
                    Return mCumulaPunti
                End Get
            End Property

            Public ReadOnly Property PuntiPerEuro As Decimal
                Get
                    Return mPuntiXEuro
                End Get
            End Property

            Public ReadOnly Property PuntiPerCompleanno As Decimal
                Get
                    Return mPuntiXCompleanno
                End Get
            End Property

            Public ReadOnly Property EuroPerPunto As Decimal
                Get
                    Return mEuroXPunto
                End Get
            End Property

            Public ReadOnly Property ValoreScontoMassimo As Decimal
                Get
                    Return mMaxSconto
                End Get
            End Property

            Public ReadOnly Property PercentualeSconto As Decimal
                Get
                    Return mPercentualeSconto
                End Get
            End Property

            Public ReadOnly Property ValoreSconto As Decimal
                Get
                    Return mValoreSconto
                End Get
            End Property

            Public ReadOnly Property scontoSuUnicoAcquisto As Boolean
                Get
                    Return mSingoloAcquisto
                End Get
            End Property

            Public ReadOnly Property AcquistoMinimo As Decimal
                Get
                    Return mAcquistoMinimo
                End Get
            End Property

            Public ReadOnly Property AcqistoMultiploDi As Decimal
                Get
                    Return mAcquistoMultiploDi
                End Get
            End Property

            ''' <summary>
            ''' Arguments are stored unchanged. Nothing checks that InizioValidita precedes
            ''' FineValidita or bounds PercentualeDiSconto, so callers must supply consistent
            ''' values.
            ''' </summary>
            Public Sub New(ByVal ID As Long,
                           ByVal Descrizione As String, _
                           ByVal InizioValidita As Nullable(Of Date), _
                           ByVal FineValidita As Nullable(Of Date), _
                           ByVal PuntiRichiesti As Decimal, _
                           ByVal PuntiPerEuro As Decimal, _
                           ByVal PuntiPerCompleanno As Decimal, _
                           ByVal EuroPerPunto As Decimal, _
                           ByVal PuntiCumulabili As Boolean, _
                           ByVal ValoreScontoMassimo As Decimal, _
                           ByVal PercentualeDiSconto As Decimal, _
                           ByVal ValoreSconto As Decimal, _
                           ByVal SuSingoloAcquisto As Boolean, _
                           ByVal AcquistoMinimo As Decimal, _
                           ByVal AcquistoMultiploDi As Decimal)
                mID = ID
                mDescrizione = Descrizione
                mInizio = InizioValidita
                mFine = FineValidita
                mPunti = PuntiRichiesti
                mCumulaPunti = PuntiCumulabili
                mPuntiXEuro = PuntiPerEuro
                mPuntiXCompleanno = PuntiPerCompleanno
                mEuroXPunto = EuroPerPunto
                mMaxSconto = ValoreScontoMassimo
                mPercentualeSconto = PercentualeDiSconto
                mValoreSconto = ValoreSconto
                mSingoloAcquisto = SuSingoloAcquisto
                mAcquistoMinimo = AcquistoMinimo
                mAcquistoMultiploDi = AcquistoMultiploDi
            End Sub

        End Class

        ''' <summary>
        ''' Holds one promotion's settings for one card, identified by mCard and mCircuito; the
        ''' accumulated totals are read through PromozioniManager instead.
        ''' </summary>
        Public Class PromoFidelity
            Private mIDPromo As Long
            Private mCard As String
            Private mCircuito As String
            Private mDescrizione As String
            Private mInizioValidita As Nullable(Of Date)
            Private mFineValidita As Nullable(Of Date)
            Private mPuntiRichiesti As Decimal
            Private mPuntiCumulabili As Boolean
            Private mPuntiXEuro As Decimal
            Private mPuntiXCompleanno As Decimal
            Private mEuroXPunto As Decimal
            Private mMaxSconto As Decimal
            Private mPunti As Decimal
            Private mValore As Decimal
            ''' <summary>
            ''' Holds only a defined statoPromo value, because the constructor checks the integer
            ''' before parsing it.
            ''' </summary>
            Private mStato As PromozioniManager.statoPromo
            Private mUltimoMov As Nullable(Of Date)

            Public ReadOnly Property IDPromo As Long
                Get
                    Return mIDPromo
                End Get
            End Property

            Public ReadOnly Property CodiceCard As String
                Get
                    Return mCard
                End Get
            End Property

            Public ReadOnly Property Circuito As String
                Get
                    Return mCircuito
                End Get
            End Property

            Public ReadOnly Property Descrizione As String
                Get
                    Return mDescrizione
                End Get
            End Property

            ''' <summary>
            ''' Each read calls getPuntiPromoFidelity with this promotion ID, card and circuit. The
            ''' value therefore comes from that call rather than from construction, and repeated
            ''' reads repeat the call.
            ''' </summary>
            Public ReadOnly Property PuntiAccumulati As Decimal
                Get
                    Return PromozioniManager.getPuntiPromoFidelity(mIDPromo, mCard, mCircuito)
                End Get
            End Property

            ''' <summary>
            ''' Same pattern as PuntiAccumulati, using getValorePromoFidelity for the accumulated
            ''' discount value.
            ''' </summary>
            Public ReadOnly Property ValoreScontoAccumulato As Decimal
                Get
                    Return PromozioniManager.getValorePromoFidelity(mIDPromo, mCard, mCircuito)
                End Get
            End Property

            ''' <summary>
            ''' Reflects only the stored state; Attiva also takes the validity dates into account.
            ''' </summary>
            Public ReadOnly Property Stato As PromozioniManager.statoPromo
                Get
                    Return mStato
                End Get
            End Property

            Public ReadOnly Property Attiva As Boolean
                Get
                    ' False when the state is not ATTIVA, when a start date is set after Now, or
                    ' when an end date is set before Now; a missing date leaves that side open.
                    ' The comparison includes the time of day. A FineValidita of today at 00:00,
                    ' checked at 10:00, already counts as expired, while one at 23:59 does not.
                    If mStato <> PromozioniManager.statoPromo.ATTIVA OrElse ((mInizioValidita.HasValue AndAlso mInizioValidita.Value > Now()) OrElse (mFineValidita.HasValue AndAlso mFineValidita.Value < Now())) Then Return False
                    Return True
                End Get
            End Property

            Public ReadOnly Property InizioValidita As Nullable(Of Date)
                Get
                    Return mInizioValidita
                End Get
            End Property

            Public ReadOnly Property FineValidita As Nullable(Of Date)
                Get
                    Return mFineValidita
                End Get
            End Property

            Public ReadOnly Property PuntiRichiesti As Decimal
                Get
                    Return mPuntiRichiesti
                End Get
            End Property

            Public ReadOnly Property PuntiPerEuro As Decimal
                Get
                    Return mPuntiXEuro
                End Get
            End Property

            Public ReadOnly Property PuntiPerCompleanno As Decimal
                Get
                    Return mPuntiXCompleanno
                End Get
            End Property

            Public ReadOnly Property PuntiCumulabili As Boolean
                Get
                    Return mPuntiCumulabili
                End Get
            End Property

            Public ReadOnly Property EuroPerPunto As Decimal
                Get
                    Return mEuroXPunto
                End Get
            End Property

            Public ReadOnly Property ValoreScontoMassimo As Decimal
                Get
                    Return mMaxSconto
                End Get
            End Property

            ''' <summary>
            ''' Date.MinValue stands for no movement recorded, so callers can compare dates without
            ''' checking for Nothing.
            ''' </summary>
            Public ReadOnly Property DataUltimoMovimento As Date
                Get
                    If mUltimoMov.HasValue Then
                        Return mUltimoMov.Value
                    Else
                        Return Date.MinValue
                    End If
                End Get
            End Property

            ''' <summary>
            ''' The parameter order differs from Promozione: card and circuit come first, and
            ''' PuntiCumulabili comes before PuntiRichiesti, so positional calls must follow this
            ''' signature.
            ''' </summary>
            Public Sub New(ByVal CodiceCard As String, _
                           ByVal Circuito As String, _
                           ByVal IDPromo As Long, _
                           ByVal Descrizione As String, _
                           ByVal InizioValidita As Nullable(Of Date), _
                           ByVal FineValidita As Nullable(Of Date), _
                           ByVal PuntiCumulabili As Boolean, _
                           ByVal PuntiRichiesti As Decimal, _
                           ByVal PuntiPerEuro As Decimal, _
                           ByVal PuntiPerCompleanno As Decimal, _
                           ByVal EuroPerPunto As Decimal, _
                           ByVal ValoreScontoMassimo As Decimal, _
                           ByVal PuntiAccumulati As Decimal, _
                           ByVal ScontoAccumulato As Decimal, _
                           ByVal Stato As Integer, _
                           ByVal UltimoMovimento As Nullable(Of Date))
                mCard = CodiceCard
                mCircuito = Circuito
                mIDPromo = IDPromo
                mDescrizione = Descrizione
                mInizioValidita = InizioValidita
                mFineValidita = FineValidita
                mPuntiCumulabili = PuntiCumulabili
                mPuntiRichiesti = PuntiRichiesti
                mPuntiXEuro = PuntiPerEuro
                mPuntiXCompleanno = PuntiPerCompleanno
                mEuroXPunto = EuroPerPunto
                mMaxSconto = ValoreScontoMassimo
                mPunti = PuntiAccumulati
                mValore = ScontoAccumulato
                ' An integer that is not a defined statoPromo member becomes DISATTIVA; a defined
                ' one is parsed back from its digit string.
                If [Enum].IsDefined(GetType(PromozioniManager.statoPromo), Stato) Then
                    mStato = [Enum].Parse(GetType(PromozioniManager.statoPromo), Stato.ToString)
                Else
                    mStato = PromozioniManager.statoPromo.DISATTIVA
                End If
                mUltimoMov = UltimoMovimento
            End Sub

        End Class

        ''' <summary>
        ''' Each of these exceptions carries a fixed Italian message and takes no arguments, so the
        ''' duplicate code or circuit is not part of the exception. This one reports a fidelity code
        ''' already registered for the circuit.
        ''' </summary>
        Public Class FidelityEsistente_Exception
            Inherits Exception
            Public Sub New()
                MyBase.New("Una fidelity con questo codice è già codificata per il circuito richiesto.")
            End Sub
        End Class

        ''' <summary>
        ''' The message reports that the promotion is already active for the given fidelity card.
        ''' </summary>
        Public Class PromozioneFidelityEsistente_Exception
            Inherits Exception
            Public Sub New()
                MyBase.New("La promozione è già attiva per la fidelity indicata.")
            End Sub
        End Class

        ''' <summary>
        ''' The message reports a voucher code already issued for the circuit.
        ''' </summary>
        Public Class BuonoScontoEsistente_Exception
            Inherits Exception
            Public Sub New()
                MyBase.New("Un buono sconto con questo codice è già emesso per il circuito richiesto.")
            End Sub
        End Class

        ''' <summary>
        ''' The message reports that the requested promotion already exists.
        ''' </summary>
        Public Class PromozioneEsistente_Exception
            Inherits Exception
            Public Sub New()
                MyBase.New("La promozione richiesta è già esistente.")
            End Sub
        End Class

    End Class
End Namespace
