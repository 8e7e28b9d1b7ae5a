Namespace Manager
Partial Public Class CFGManager
#Region "Generale"

#Region "Varabili"
#End Region


    ''' <summary>
    ''' Every setter runs in the same order: open Generale.xml, write the key, then assign the
    ''' field. Because the field is assigned only after SetSetting returns, an exception from the
    ''' write leaves the field at its old value, so the cached value is never ahead of the file. New
    ''' properties should keep this order.
    ''' </summary>
    Public Shared Property CassaPredefinita() As Integer
        Get
            ' The getter returns only the cached field and never opens Generale.xml. A value
            ' changed in the file by other means is not seen here until the field itself is
            ' reassigned.
            Return mCassaPredefinita
        End Get
        Set(ByVal value As Integer)
            ' A new XMLFileConfig is built on every assignment. Setting ten properties in a row
            ' opens and writes the file ten times, and assigning the value a property already
            ' holds still goes through SetSetting.
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' Here the key equals the property name. Changing it would leave values saved earlier
            ' under the old key, and a lookup by the new one would not find them.
            Call config.SetSetting("CassaPredefinita", value)
            mCassaPredefinita = value
            ' This only drops the local reference. The object is not used again after SetSetting.
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' Stored as a String exactly as passed. Nothing or an empty string reaches SetSetting
    ''' unchanged, and the getter then hands back that same value.
    ''' </summary>
    Public Shared Property StagioneCorrente() As String
        Get
            Return mStagioneCorrente
        End Get
        Set(ByVal value As String)
            ' The path is rebuilt from PathCartellaFileXML on each assignment. If that value
            ' changes, later writes go to a different Generale.xml, while the cached fields keep
            ' whatever was last assigned to them.
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("StagioneCorrente", value)
            mStagioneCorrente = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' No check ties this Integer to any existing operator, so 0 or a negative number is written
    ''' and cached as given.
    ''' </summary>
    Public Shared Property OperatorePredefinito() As Integer
        Get
            Return mOperatorePredefinito
        End Get
        Set(ByVal value As Integer)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("OperatorePredefinito", value)
            mOperatorePredefinito = value
            config = Nothing
        End Set
    End Property
#End Region

#Region "Smartcard"
#Region "Varabili"

#End Region

    ''' <summary>
    ''' Sconto1, Sconto2 and Sconto3 are independent Decimals, each under its own key. Nothing here
    ''' limits their range, so 150 or -5 is saved as is.
    ''' </summary>
    Public Shared Property Sconto1() As Decimal
        Get
            Return mSconto1
        End Get
        Set(ByVal value As Decimal)
            ' Assigning all three discounts in a row builds three XMLFileConfig objects and writes
            ' the file three times. If the second write throws, Sconto1 is already saved and
            ' Sconto3 is untouched.
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("Sconto1", value)
            mSconto1 = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' The Decimal is handed to SetSetting as it is, with no rounding or formatting in this setter.
    ''' How it appears as text in the file is up to XMLFileConfig.
    ''' </summary>
    Public Shared Property Sconto2() As Decimal
        Get
            Return mSconto2
        End Get
        Set(ByVal value As Decimal)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("Sconto2", value)
            mSconto2 = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' The three discounts are never summed or compared here. Setting 10, 20 and 30 stores three
    ''' separate keys, and nothing stops the third from being smaller than the first.
    ''' </summary>
    Public Shared Property Sconto3() As Decimal
        Get
            Return mSconto3
        End Get
        Set(ByVal value As Decimal)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("Sconto3", value)
            mSconto3 = value
            config = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The day count is an Integer saved unchecked, so zero or a negative number is stored as is.
    ''' </summary>
    Public Shared Property GiorniRicercaResi() As Integer
        Get
            Return mGiorniRicercaResi
        End Get
        Set(ByVal value As Integer)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("GiorniRicercaResi", value)
            mGiorniRicercaResi = value
            config = Nothing
        End Set
    End Property

    ''' <summary>
    ''' An unchecked Integer: 0, negatives and values outside any expected set of price bands are
    ''' written as given.
    ''' </summary>
    Public Shared Property FasciaPrezzo() As Integer
        Get
            Return mFasciaPrezzo
        End Get
        Set(ByVal value As Integer)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("FasciaPrezzo", value)
            mFasciaPrezzo = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' DecimaliInPrezzo and TroncaDecimali live under separate keys. Setting DecimaliInPrezzo = 2
    ''' and then TroncaDecimali = True opens the file twice. Between the two calls the file holds
    ''' the new count with the old flag.
    ''' </summary>
    Public Shared Property DecimaliInPrezzo() As Integer
        Get
            Return mDecimaliInPrezzo
        End Get
        Set(ByVal value As Integer)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' No range check on the decimal count, so a negative value is written as given.
            Call config.SetSetting("DecimaliInPrezzo", value)
            mDecimaliInPrezzo = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' Setting the flag to the value it already holds still rewrites the key, because the setter
    ''' does not compare against mTroncaDecimali first.
    ''' </summary>
    Public Shared Property TroncaDecimali() As Boolean
        Get
            Return mTroncaDecimali
        End Get
        Set(ByVal value As Boolean)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("TroncaDecimali", value)
            mTroncaDecimali = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' Kept apart from DecimaliInPrezzo, so unit prices and totals can use different counts, for
    ''' example 3 and 2. Neither setter reads the other value.
    ''' </summary>
    Public Shared Property DecimaliInPrezzoTotale() As Integer
        Get
            Return mDecimaliInPrezzoTotale
        End Get
        Set(ByVal value As Integer)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("DecimaliInPrezzoTotale", value)
            mDecimaliInPrezzoTotale = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' Independent of TroncaDecimali. Each flag is saved under its own key, and changing one leaves
    ''' the other in the file and in memory as it was.
    ''' </summary>
    Public Shared Property TroncaDecimaliPrezzoTotale() As Boolean
        Get
            Return mTroncaDecimaliPrezzoTotale
        End Get
        Set(ByVal value As Boolean)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("TroncaDecimaliPrezzoTotale", value)
            mTroncaDecimaliPrezzoTotale = value
            config = Nothing
        End Set
    End Property

    ''' <summary>
    ''' This Integer threshold and Soglia2AvvisoGiacenza are never compared here. Setting this one
    ''' to 10 and the second to 5 stores both values unchanged.
    ''' </summary>
    Public Shared Property SogliaAvvisoGiacenza() As Integer
        Get
            Return mSogliaAvvisoGiacenza
        End Get
        Set(ByVal value As Integer)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("SogliaAvvisoGiacenza", value)
            mSogliaAvvisoGiacenza = value
            config = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Saved under its own key, so updating both thresholds takes two setter calls and two file
    ''' writes. A failure on the second leaves the first already saved.
    ''' </summary>
    Public Shared Property Soglia2AvvisoGiacenza() As Integer
        Get
            Return mSoglia2AvvisoGiacenza
        End Get
        Set(ByVal value As Integer)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("Soglia2AvvisoGiacenza", value)
            mSoglia2AvvisoGiacenza = value
            config = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A plain Boolean flag under a key equal to its name. The setter writes True or False as
    ''' given, with no dependency on the payment settings below.
    ''' </summary>
    Public Shared Property EmettiScontrinoFiscale() As Boolean
        Get
            Return mEmettiScontrinoFiscale
        End Get
        Set(ByVal value As Boolean)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("EmettiScontrinoFiscale", value)
            mEmettiScontrinoFiscale = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' ChiediImporto, ChiediDatiPagamento and SuddividiImportoPagamento are separate keys. Enabling
    ''' one does not change the others in the file or in their fields.
    ''' </summary>
    Public Shared Property ChiediImporto() As Boolean
        Get
            Return mChiediImporto
        End Get
        Set(ByVal value As Boolean)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("ChiediImporto", value)
            mChiediImporto = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' Written unconditionally, even when the new value equals mChiediDatiPagamento, so each
    ''' assignment costs a file open and write.
    ''' </summary>
    Public Shared Property ChiediDatiPagamento() As Boolean
        Get
            Return mChiediDatiPagamento
        End Get
        Set(ByVal value As Boolean)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("ChiediDatiPagamento", value)
            mChiediDatiPagamento = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' Independent of ChiediImporto. Both can be True, both False, or one of each, since neither
    ''' setter looks at the other.
    ''' </summary>
    Public Shared Property SuddividiImportoPagamento() As Boolean
        Get
            Return mSuddividiImportoPagamento
        End Get
        Set(ByVal value As Boolean)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("SuddividiImportoPagamento", value)
            mSuddividiImportoPagamento = value
            config = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The four TipoPagamento properties are separate Booleans. Setting one to True does not clear
    ''' the other three, so any combination can be saved, including all four False.
    ''' </summary>
    Public Shared Property TipoPagamentoPOS() As Boolean
        Get
            Return mTipoPagamentoPOS
        End Get
        Set(ByVal value As Boolean)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("TipoPagamentoPOS", value)
            mTipoPagamentoPOS = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' Same pattern as TipoPagamentoPOS. The key equals the property name, including its upper-case
    ''' suffix, and SetSetting looks keys up by this exact string.
    ''' </summary>
    Public Shared Property TipoPagamentoCARTA() As Boolean
        Get
            Return mTipoPagamentoCARTA
        End Get
        Set(ByVal value As Boolean)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("TipoPagamentoCARTA", value)
            mTipoPagamentoCARTA = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' Saved under TipoPagamentoASSEGNO. An assignment here touches only this key and
    ''' mTipoPagamentoASSEGNO.
    ''' </summary>
    Public Shared Property TipoPagamentoASSEGNO() As Boolean
        Get
            Return mTipoPagamentoASSEGNO
        End Get
        Set(ByVal value As Boolean)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("TipoPagamentoASSEGNO", value)
            mTipoPagamentoASSEGNO = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' Completes the set of payment-type flags. Turning the other three off does not switch this
    ''' one on, because no setter here reacts to another.
    ''' </summary>
    Public Shared Property TipoPagamentoALTRO() As Boolean
        Get
            Return mTipoPagamentoALTRO
        End Get
        Set(ByVal value As Boolean)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("TipoPagamentoALTRO", value)
            mTipoPagamentoALTRO = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' This flag is not linked to OperatorePredefinito in this code. Changing one leaves the
    ''' other's key and field as they were.
    ''' </summary>
    Public Shared Property ChiediOperatore() As Boolean
        Get
            Return mChiediOperatore
        End Get
        Set(ByVal value As Boolean)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("ChiediOperatore", value)
            mChiediOperatore = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' Written under its own name as a Boolean. The setter does not check ChiediOperatore, so both
    ''' can be set in any combination.
    ''' </summary>
    Public Shared Property GestioneOperatorePerRigaVendita() As Boolean
        Get
            Return mGestioneOperatorePerRigaVendita
        End Get
        Set(ByVal value As Boolean)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("GestioneOperatorePerRigaVendita", value)
            mGestioneOperatorePerRigaVendita = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' A Boolean saved under LeggiDatiDaCassa. As with every setter here, the cached field changes
    ''' only after the write returns.
    ''' </summary>
    Public Shared Property LeggiDatiDaCassa() As Boolean
        Get
            Return mLeggiDatiDaCassa
        End Get
        Set(ByVal value As Boolean)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("LeggiDatiDaCassa", value)
            mLeggiDatiDaCassa = value
            config = Nothing
        End Set
    End Property

#End Region

#Region "Buoni Sconto Negozio"

#Region "Variabili"
#End Region

    ''' <summary>
    ''' Setting this to True writes MostraCampoCodiceCard=True. Searching Generale.xml for the
    ''' property name therefore finds nothing, because only the other key is stored.
    ''' </summary>
    Public Shared Property AbilitaCardNegozio() As Boolean
        Get
            Return mAbilitaCardNegozio
        End Get
        Set(ByVal value As Boolean)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' The key is MostraCampoCodiceCard, not the property name. Values already saved in
            ' Generale.xml sit under this key, so renaming it here would leave them under the old
            ' key, where a lookup by the new name would not find them.
            Call config.SetSetting("MostraCampoCodiceCard", value)
            mAbilitaCardNegozio = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' The field is mAbilitaBuoniNegozio, but the stored key is the singular
    ''' AbilitaBuonoScontoNegozio. Field name, property name and key all differ.
    ''' </summary>
    Public Shared Property AbilitaBuoniNegozio() As Boolean
        Get
            Return mAbilitaBuoniNegozio
        End Get
        Set(ByVal value As Boolean)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' Saved under AbilitaBuonoScontoNegozio, which differs from the property name. Keep
            ' the spelling so existing files still match.
            Call config.SetSetting("AbilitaBuonoScontoNegozio", value)
            mAbilitaBuoniNegozio = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' The getter reads mMinLenBSNeg, so field, key and property no longer share a name. The
    ''' Integer length is not checked, and 0 or a negative value is saved as is.
    ''' </summary>
    Public Shared Property LunghezzaMinimaBuoniNegozio() As Integer
        Get
            Return mMinLenBSNeg
        End Get
        Set(ByVal value As Integer)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' Saved under MinLenBSNeg, the field's suffix rather than the property name. The key
            ' string, not the property, is what the file holds.
            Call config.SetSetting("MinLenBSNeg", value)
            mMinLenBSNeg = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' A Decimal discount with no range check. For example, 12.5 is passed to SetSetting as 12.5
    ''' under ScontoBSNeg and cached in mScontoBSNeg.
    ''' </summary>
    Public Shared Property ScontoBuoniNegozio() As Decimal
        Get
            Return mScontoBSNeg
        End Get
        Set(ByVal value As Decimal)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' Saved under ScontoBSNeg. As with the other voucher settings, the file key and the
            ' property name differ.
            Call config.SetSetting("ScontoBSNeg", value)
            mScontoBSNeg = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' The limit is not compared with ScontoBuoniNegozio or any other value here, so 0 or a
    ''' negative amount is written as given.
    ''' </summary>
    Public Shared Property MaxAcquistoBuoniNegozio() As Decimal
        Get
            Return mMaxAcquistoBSNeg
        End Get
        Set(ByVal value As Decimal)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' Saved under MaxAcquistoBSNeg. The property name can change freely, but this string
            ' cannot without orphaning saved values.
            Call config.SetSetting("MaxAcquistoBSNeg", value)
            mMaxAcquistoBSNeg = value
            config = Nothing
        End Set
    End Property

#End Region

#Region "Sincronizzazione dati B.En."

#Region "Variabili"
#End Region

    ''' <summary>
    ''' AbilitaSyncFCDradetix and AbilitaSyncBSDradetix are independent flags. Each setter writes
    ''' only its own key, and the key matches the property name.
    ''' </summary>
    Public Shared Property AbilitaSyncFCDradetix() As Boolean
        Get
            Return mAbilitaSyncFCDradetix
        End Get
        Set(ByVal value As Boolean)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("AbilitaSyncFCDradetix", value)
            mAbilitaSyncFCDradetix = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' Turning this on does not switch on AbilitaSyncFCDradetix or AbilitaSyncDradetix, since no
    ''' setter in this class reads another flag.
    ''' </summary>
    Public Shared Property AbilitaSyncBSDradetix() As Boolean
        Get
            Return mAbilitaSyncBSDradetix
        End Get
        Set(ByVal value As Boolean)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("AbilitaSyncBSDradetix", value)
            mAbilitaSyncBSDradetix = value
            config = Nothing
        End Set
    End Property
    Public Shared Property PrefissoFidelityCardBenetton() As String
        Get
            ' The getter reads mPrefissoFCDradetix, so the field follows the key's naming, not the
            ' property's. It returns exactly the string last assigned, Nothing included.
            Return mPrefissoFCDradetix
        End Get
        Set(ByVal value As String)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' The key is PrefissoFCDradetix, not the property name. The prefix is a String written as
            ' given, so Nothing or an empty prefix is saved without complaint.
            Call config.SetSetting("PrefissoFCDradetix", value)
            mPrefissoFCDradetix = value
            config = Nothing
        End Set
    End Property

#End Region

#Region "Opzioni vendita e bolle"

#Region "Varabili"
    ''' <summary>
    ''' As a Shared Boolean this field starts as False, and its value is shared by every caller in
    ''' the process, like the other cached settings.
    ''' </summary>
    Private Shared mUsaDescrizioneNelleStringheDiInserimentoVelocizzato As Boolean

#End Region

    Public Shared Property Multiscontrini() As Boolean
        Get
            ' Reads mMultiscontrini, whose casing matches the property. Only the file key uses the
            ' capital S.
            Return mMultiscontrini
        End Get
        Set(ByVal value As Boolean)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' The key is MultiScontrini with a capital S, unlike the property. Keep the exact
            ' spelling, since the lookup is by this string.
            Call config.SetSetting("MultiScontrini", value)
            mMultiscontrini = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' A Boolean under a key equal to its name. The setter does not compare it with
    ''' StagioneCorrente. It only stores the flag.
    ''' </summary>
    Public Shared Property AvvisaStagioneNonCorrente() As Boolean
        Get
            Return mAvvisaStagioneNonCorrente
        End Get
        Set(ByVal value As Boolean)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("AvvisaStagioneNonCorrente", value)
            mAvvisaStagioneNonCorrente = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' ChiediStagionePL and ChiediStagioneTR are separate keys. Setting one leaves the other as it
    ''' was in both the file and memory.
    ''' </summary>
    Public Shared Property ChiediStagionePL() As Boolean
        Get
            Return mChiediStagionePL
        End Get
        Set(ByVal value As Boolean)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("ChiediStagionePL", value)
            mChiediStagionePL = value
            config = Nothing
        End Set
    End Property
    Public Shared Property ChiediStagioneTR() As Boolean
        Get
            Return mChiediStagioneTR
        End Get
        Set(ByVal value As Boolean)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("ChiediStagioneTR", value)
            mChiediStagioneTR = value
            config = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Written as given, with no link to RaggruppaBolle or the print-detail settings further down.
    ''' </summary>
    Public Shared Property ChiediStampaAlSalvaBolla() As Boolean
        Get
            Return mChiediStampaAlSalvaBolla
        End Get
        Set(ByVal value As Boolean)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("ChiediStampaAlSalvaBolla", value)
            mChiediStampaAlSalvaBolla = value
            config = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Saved under its own name. Like every property here, it is Shared, so one assignment changes
    ''' the value seen by all code in the process.
    ''' </summary>
    Public Shared Property ModificaArticoliDaOrdine() As Boolean
        Get
            Return mModificaArticoliDaOrdine
        End Get
        Set(ByVal value As Boolean)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("ModificaArticoliDaOrdine", value)
            mModificaArticoliDaOrdine = value
            config = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The retry count is saved unchecked as well, so zero or a negative value reaches the file as
    ''' given.
    ''' </summary>
    Public Shared Property NrTentativiLetturaBarcode() As Integer
        Get
            Return mNrTentativiLetturaBarcode
        End Get
        Set(ByVal value As Integer)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("NrTentativiLetturaBarcode", value)
            mNrTentativiLetturaBarcode = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' The String is stored unchanged, so an empty value or Nothing is saved as is and the getter
    ''' returns it as is. No format is checked here.
    ''' </summary>
    Public Shared Property IVA() As String
        Get
            Return mIVA
        End Get
        Set(ByVal value As String)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("IVA", value)
            mIVA = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' The getter reads mCodIVAOmaggi while the key is the full CodiceIVAOmaggi. Only the key
    ''' string has to stay as it is to match existing files.
    ''' </summary>
    Public Shared Property CodiceIVAOmaggi() As String
        Get
            Return mCodIVAOmaggi
        End Get
        Set(ByVal value As String)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("CodiceIVAOmaggi", value)
            mCodIVAOmaggi = value
            config = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A Boolean under RaggruppaBolle. It is written independently of DettaglioStampaBolle and
    ''' OrdinamentoStampaBolle.
    ''' </summary>
    Public Shared Property RaggruppaBolle() As Boolean
        Get
            Return mRaggruppaBolle
        End Get
        Set(ByVal value As Boolean)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("RaggruppaBolle", value)
            mRaggruppaBolle = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' A free String with no allowed set of values checked here. Whatever text is assigned is
    ''' written and cached exactly.
    ''' </summary>
    Public Shared Property DettaglioStampaBolle() As String
        Get
            Return mDettaglioStampaBolle
        End Get
        Set(ByVal value As String)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("DettaglioStampaBolle", value)
            mDettaglioStampaBolle = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' Stored like DettaglioStampaBolle, under its own key. Changing print detail and ordering
    ''' together takes two separate file writes.
    ''' </summary>
    Public Shared Property OrdinamentoStampaBolle() As String
        Get
            Return mOrdinamentoStampaBolle
        End Get
        Set(ByVal value As String)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("OrdinamentoStampaBolle", value)
            mOrdinamentoStampaBolle = value
            config = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A Boolean saved under ScaricaBollaAlCosto. Assigning the same value again still rewrites the
    ''' key.
    ''' </summary>
    Public Shared Property ScaricaBollaAlCosto() As Boolean
        Get
            Return mScaricaBollaAlCosto
        End Get
        Set(ByVal value As Boolean)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("ScaricaBollaAlCosto", value)
            mScaricaBollaAlCosto = value
            config = Nothing
        End Set
    End Property


    ''' <summary>
    ''' A Decimal threshold with no range check. For example, assigning 0.5 writes 0.5 under
    ''' SogliaReportStatVenduto and caches it in mSogliaReportStatVenduto.
    ''' </summary>
    Public Shared Property SogliaReportStatVenduto() As Decimal
        Get
            Return mSogliaReportStatVenduto
        End Get
        Set(ByVal value As Decimal)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("SogliaReportStatVenduto", value)
            mSogliaReportStatVenduto = value
            config = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Independent of SogliaReportStatVenduto. The two thresholds are never compared, so either may
    ''' be larger.
    ''' </summary>
    Public Shared Property SogliaReportRiordino() As Decimal
        Get
            Return mSogliaReportRiordino
        End Get
        Set(ByVal value As Decimal)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("SogliaReportRiordino", value)
            mSogliaReportRiordino = value
            config = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Typed as Decimal, so whole numbers beyond the Integer range can be held. The value is
    ''' written and cached as given, with no uniqueness check.
    ''' </summary>
    Public Shared Property IDProcesso() As Decimal
        Get
            Return mIDProcesso
        End Get
        Set(ByVal value As Decimal)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("IDProcesso", value)
            mIDProcesso = value
            config = Nothing
        End Set
    End Property

#End Region

#Region "Import Export"
#Region "Varabili"

#End Region
    ''' <summary>
    ''' A Boolean flag under AbilitaImportExport. Enabling it does not require or change cnnWeb.
    ''' </summary>
    Public Shared Property AbilitaImportExport() As Boolean
        Get
            Return mAbilitaImportExport
        End Get
        Set(ByVal value As Boolean)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("AbilitaImportExport", value)
            mAbilitaImportExport = value
            config = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The String is written and cached exactly as assigned. An empty value is saved without
    ''' complaint, and the key keeps the lower-case spelling cnnWeb.
    ''' </summary>
    Public Shared Property cnnWeb() As String
        Get
            Return mcnnWeb
        End Get
        Set(ByVal value As String)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("cnnWeb", value)
            mcnnWeb = value
            config = Nothing
        End Set
    End Property
#End Region

#Region "Sincronizzazione FTP"

#Region "Variabili"

#End Region
    ''' <summary>
    ''' The general sync flag is separate from AbilitaSyncFCDradetix and AbilitaSyncBSDradetix. Each
    ''' keeps its own key.
    ''' </summary>
    Public Shared Property AbilitaSyncDradetix() As Boolean
        Get
            Return mAbilitaSyncDradetix
        End Get
        Set(ByVal value As Boolean)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("AbilitaSyncDradetix", value)
            mAbilitaSyncDradetix = value
            config = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Path, folder, user and password for one sync target are four separate keys. A full change
    ''' takes four setter calls, and if the third throws, the first two are already saved.
    ''' </summary>
    Public Shared Property SyncDradetixFTPPath() As String
        Get
            Return mSyncDradetixFTPPath
        End Get
        Set(ByVal value As String)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("SyncDradetixFTPPath", value)
            mSyncDradetixFTPPath = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' The FC variant repeats the plain variant's pattern under its own keys. Changing it never
    ''' touches SyncDradetixFTPPath.
    ''' </summary>
    Public Shared Property SyncFCDradetixFTPPath() As String
        Get
            Return mSyncFCDradetixFTPPath
        End Get
        Set(ByVal value As String)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("SyncFCDradetixFTPPath", value)
            mSyncFCDradetixFTPPath = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' Keys that contain an underscore, such as SyncDradetixFTP_PRIRIMEXPath, must be kept exactly.
    ''' The lookup is by the full string.
    ''' </summary>
    Public Shared Property SyncDradetixFTP_PRIRIMEXPath() As String
        Get
            Return mSyncDradetixFTP_PRIRIMEXPath
        End Get
        Set(ByVal value As String)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("SyncDradetixFTP_PRIRIMEXPath", value)
            mSyncDradetixFTP_PRIRIMEXPath = value
            config = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Stored as given. The folder String is not joined to SyncDradetixFTPPath or checked against
    ''' it here.
    ''' </summary>
    Public Shared Property SyncDradetixFTPFolder() As String
        Get
            Return mSyncDradetixFTPFolder
        End Get
        Set(ByVal value As String)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("SyncDradetixFTPFolder", value)
            mSyncDradetixFTPFolder = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' Saved under its own key, independent of the non-FC folder. An empty or Nothing value is
    ''' written as is.
    ''' </summary>
    Public Shared Property SyncFCDradetixFTPFolder() As String
        Get
            Return mSyncFCDradetixFTPFolder
        End Get
        Set(ByVal value As String)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("SyncFCDradetixFTPFolder", value)
            mSyncFCDradetixFTPFolder = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' Another folder setting under its own key. Changing it touches only
    ''' SyncDradetixFTP_PRIRIMEXFolder.
    ''' </summary>
    Public Shared Property SyncDradetixFTP_PRIRIMEXFolder() As String
        Get
            Return mSyncDradetixFTP_PRIRIMEXFolder
        End Get
        Set(ByVal value As String)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("SyncDradetixFTP_PRIRIMEXFolder", value)
            mSyncDradetixFTP_PRIRIMEXFolder = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' Combines the FC and _PRIRIMEX parts in one key name. As with the others, only this exact
    ''' string finds the stored value.
    ''' </summary>
    Public Shared Property SyncFCDradetixFTP_PRIRIMEXFolder() As String
        Get
            Return mSyncFCDradetixFTP_PRIRIMEXFolder
        End Get
        Set(ByVal value As String)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("SyncFCDradetixFTP_PRIRIMEXFolder", value)
            mSyncFCDradetixFTP_PRIRIMEXFolder = value
            config = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The user String is written and cached exactly as assigned, with no trimming or empty check
    ''' in the setter.
    ''' </summary>
    Public Shared Property SyncDradetixFTPUser() As String
        Get
            Return mSyncDradetixFTPUser
        End Get
        Set(ByVal value As String)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("SyncDradetixFTPUser", value)
            mSyncDradetixFTPUser = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' Independent of SyncDradetixFTPUser. Updating both users takes two calls and two file writes.
    ''' </summary>
    Public Shared Property SyncFCDradetixFTPUser() As String
        Get
            Return mSyncFCDradetixFTPUser
        End Get
        Set(ByVal value As String)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("SyncFCDradetixFTPUser", value)
            mSyncFCDradetixFTPUser = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' Saved under SyncDradetixFTP_PRIRIMEXUser. The getter returns the field, not a fresh read
    ''' from the file.
    ''' </summary>
    Public Shared Property SyncDradetixFTP_PRIRIMEXUser() As String
        Get
            Return mSyncDradetixFTP_PRIRIMEXUser
        End Get
        Set(ByVal value As String)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("SyncDradetixFTP_PRIRIMEXUser", value)
            mSyncDradetixFTP_PRIRIMEXUser = value
            config = Nothing
        End Set
    End Property


    ''' <summary>
    ''' The password String is passed to SetSetting exactly as assigned, with no change made in this
    ''' setter, and cached in mSyncDradetixFTPPsw.
    ''' </summary>
    Public Shared Property SyncDradetixFTPPsw() As String
        Get
            Return mSyncDradetixFTPPsw
        End Get
        Set(ByVal value As String)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("SyncDradetixFTPPsw", value)
            mSyncDradetixFTPPsw = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' Kept under its own key, separate from SyncDradetixFTPPsw. Setting one password leaves the
    ''' others as they were.
    ''' </summary>
    Public Shared Property SyncFCDradetixFTPPsw() As String
        Get
            Return mSyncFCDradetixFTPPsw
        End Get
        Set(ByVal value As String)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("SyncFCDradetixFTPPsw", value)
            mSyncFCDradetixFTPPsw = value
            config = Nothing
        End Set
    End Property
    ''' <summary>
    ''' The last of the password settings, written the same way under SyncDradetixFTP_PRIRIMEXPsw.
    ''' The field is updated only once the write returns.
    ''' </summary>
    Public Shared Property SyncDradetixFTP_PRIRIMEXPsw() As String
        Get
            Return mSyncDradetixFTP_PRIRIMEXPsw
        End Get
        Set(ByVal value As String)
            Dim config As New fendalia.common.XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Call config.SetSetting("SyncDradetixFTP_PRIRIMEXPsw", value)
            mSyncDradetixFTP_PRIRIMEXPsw = value
            config = Nothing
        End Set
    End Property

#End Region


End Class
End Namespace
