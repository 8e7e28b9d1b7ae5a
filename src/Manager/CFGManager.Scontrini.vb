' Holds a block of application-wide settings as shared properties of the partial class CFGManager,
' all saved in one XML file. Each getter only returns its shared backing field and never touches
' the file. Each setter opens PathCartellaFileXML\ConfigurationFiles\Generale.xml, writes the
' value under a key spelled like the property, and then updates the field.
' caricaImpostazioni(path) sets PathCartellaFileXML and hands off to the parameterless overload,
' so it must run before any setter for writes to land in the intended folder. No value is
' validated here: whatever is assigned is both stored and cached.
Imports System.Management
Imports DorvoRio.fendalia
Imports System.ServiceProcess
Imports DorvoRio.fendalia.common

Namespace Manager
Partial Public Class CFGManager


#Region "Variabili Locali Classe"

    
    
#End Region

#Region "Funzioni Pubbliche"

    ''' <summary>
    ''' The getter returns the cached field only, so it reflects the last assignment made through
    ''' this class rather than a fresh read of Generale.xml. The setter writes the file first and
    ''' assigns the field second. If SetSetting throws, the field keeps its old value and stays in
    ''' step with what the file last accepted. Every property below follows this same order.
    ''' </summary>
    Public Shared Property ScontriniNascondiPrezzoAn() As Boolean
        Get
            Return mScontriniNascondiPrezzoAn
        End Get
        Set(ByVal value As Boolean)
            ' A new XMLFileConfig is built on every assignment. With PathCartellaFileXML set to
            ' "C:\Prg", the file opened is "C:\Prg\ConfigurationFiles\Generale.xml".
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            ' The key is a literal that matches the property name. Changing the literal makes
            ' later writes go to a different key than the entries already stored in Generale.xml.
            Xc.SetSetting("ScontriniNascondiPrezzoAn", value)
            mScontriniNascondiPrezzoAn = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' No comparison with the current field is made. Assigning the value the flag already holds
    ''' still opens and rewrites the file.
    ''' </summary>
    Public Shared Property ScontriniNascondiOperatore() As Boolean
        Get
            Return mScontriniNascondiOperatore
        End Get
        Set(ByVal value As Boolean)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("ScontriniNascondiOperatore", value)
            mScontriniNascondiOperatore = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Each flag in this group has its own key, so assigning one never changes the stored value of
    ''' the others.
    ''' </summary>
    Public Shared Property ScontriniNascondiStagione() As Boolean
        Get
            Return mScontriniNascondiStagione
        End Get
        Set(ByVal value As Boolean)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("ScontriniNascondiStagione", value)
            mScontriniNascondiStagione = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Follows the same write-then-cache order as ScontriniNascondiPrezzoAn. An exception from the
    ''' XML write leaves mScontriniNascondiTaglia at its previous value.
    ''' </summary>
    Public Shared Property ScontriniNascondiTaglia() As Boolean
        Get
            Return mScontriniNascondiTaglia
        End Get
        Set(ByVal value As Boolean)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("ScontriniNascondiTaglia", value)
            mScontriniNascondiTaglia = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A separate file open and write happens per flag. Toggling several of these flags means one
    ''' Generale.xml write for each assignment.
    ''' </summary>
    Public Shared Property ScontriniNascondiColore() As Boolean
        Get
            Return mScontriniNascondiColore
        End Get
        Set(ByVal value As Boolean)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("ScontriniNascondiColore", value)
            mScontriniNascondiColore = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A plain Boolean stored under its own key. No other setting is read or adjusted when it
    ''' changes.
    ''' </summary>
    Public Shared Property ScontriniNascondiApprossimazione() As Boolean
        Get
            Return mScontriniNascondiApprossimazione
        End Get
        Set(ByVal value As Boolean)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("ScontriniNascondiApprossimazione", value)
            mScontriniNascondiApprossimazione = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Stored as given. The setter does nothing to re-style any grid or view when the value
    ''' changes; it only persists and caches it.
    ''' </summary>
    Public Shared Property ScontriniRighePariDispari() As Boolean
        Get
            Return mScontriniRighePariDispari
        End Get
        Set(ByVal value As Boolean)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("ScontriniRighePariDispari", value)
            mScontriniRighePariDispari = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' There is no range check. Zero, negative or very large font sizes are written to the file and
    ''' cached exactly as assigned.
    ''' </summary>
    Public Shared Property ScontriniDimensioniFontGriglia() As Integer
        Get
            Return mScontriniDimensioniFontGriglia
        End Get
        Set(ByVal value As Integer)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("ScontriniDimensioniFontGriglia", value)
            mScontriniDimensioniFontGriglia = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A single Boolean under its own key. Setting it does not touch RepartoDefaultCassa or any
    ''' other related entry.
    ''' </summary>
    Public Shared Property UsaGruppoComeReparto() As Boolean
        Get
            Return mUsaGruppoComeReparto
        End Get
        Set(ByVal value As Boolean)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("UsaGruppoComeReparto", value)
            mUsaGruppoComeReparto = value
            Xc = Nothing
        End Set
    End Property


    ''' <summary>
    ''' The string is stored as text only. The setter does not check that a file exists at that
    ''' location, and a Nothing value is passed straight to SetSetting.
    ''' </summary>
    Public Shared Property FileLogo() As String
        Get
            Return mFileLogo
        End Get
        Set(ByVal value As String)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("FileLogo", value)
            mFileLogo = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The value is kept as free text with no lookup or validation. An empty string is written and
    ''' cached like any other value.
    ''' </summary>
    Public Shared Property RepartoDefaultCassa() As String
        Get
            Return mRepartoDefaultCassa
        End Get
        Set(ByVal value As String)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("RepartoDefaultCassa", value)
            mRepartoDefaultCassa = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The address and the UsaServerWebGiacenze flag are saved by separate setters. Assigning an
    ''' address does not switch the flag on, and setting both costs two file writes.
    ''' </summary>
    Public Shared Property ServerWebGiacenze() As String
        Get
            Return mServerWebGiacenze
        End Get
        Set(ByVal value As String)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("ServerWebGiacenze", value)
            mServerWebGiacenze = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Independent of ServerWebGiacenze. The flag can be true while the stored address is empty,
    ''' because neither setter checks the other.
    ''' </summary>
    Public Shared Property UsaServerWebGiacenze() As Boolean
        Get
            Return mUsaServerWebGiacenze
        End Get
        Set(ByVal value As Boolean)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("UsaServerWebGiacenze", value)
            mUsaServerWebGiacenze = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' This is a Long, unlike the Integer settings around it. Values beyond the Integer range can
    ''' therefore be stored, and no lower or upper bound is applied.
    ''' </summary>
    Public Shared Property ServerWebDimensioneMassimoperRisposta() As Long
        Get
            Return mServerWebDimensioneMassimoperRisposta
        End Get
        Set(ByVal value As Long)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("ServerWebDimensioneMassimoperRisposta", value)
            mServerWebDimensioneMassimoperRisposta = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The value is kept in whole seconds with no conversion. For example, assigning 30 stores and
    ''' caches 30, and zero or negative numbers are accepted as they are.
    ''' </summary>
    Public Shared Property ServerWebTimeoutAperturaSecondi() As Integer
        Get
            Return mServerWebTimeoutAperturaSecondi
        End Get
        Set(ByVal value As Integer)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("ServerWebTimeoutAperturaSecondi", value)
            mServerWebTimeoutAperturaSecondi = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' This setting has the same split as ServerWebGiacenze: the address and its Usa flag are
    ''' written independently.
    ''' </summary>
    Public Shared Property ServerWebSalvaDocumenti() As String
        Get
            Return mServerWebSalvaDocumenti
        End Get
        Set(ByVal value As String)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("ServerWebSalvaDocumenti", value)
            mServerWebSalvaDocumenti = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Independent of ServerWebSalvaDocumenti. Turning this on does not require, or check for, an
    ''' address.
    ''' </summary>
    Public Shared Property UsaServerWebSalvaDocumenti() As Boolean
        Get
            Return mUsaServerWebSalvaDocumenti
        End Get
        Set(ByVal value As Boolean)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("UsaServerWebSalvaDocumenti", value)
            mUsaServerWebSalvaDocumenti = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The username, password and domain are each written by their own setter with its own file
    ''' open. If the second of three assignments fails, the first is already saved.
    ''' </summary>
    Public Shared Property UsernameWebSalvaDocumenti() As String
        Get
            Return mUsernameWebSalvaDocumenti
        End Get
        Set(ByVal value As String)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("UsernameWebSalvaDocumenti", value)
            mUsernameWebSalvaDocumenti = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The value is written to Generale.xml exactly as assigned. This setter applies no
    ''' transformation before SetSetting.
    ''' </summary>
    Public Shared Property PasswordWebSalvaDocumenti() As String
        Get
            Return mPasswordWebSalvaDocumenti
        End Get
        Set(ByVal value As String)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("PasswordWebSalvaDocumenti", value)
            mPasswordWebSalvaDocumenti = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Stored as text. An empty or Nothing domain is passed to SetSetting unchanged.
    ''' </summary>
    Public Shared Property DominioWebSalvaDocumenti() As String
        Get
            Return mDominioWebSalvaDocumenti
        End Get
        Set(ByVal value As String)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("DominioWebSalvaDocumenti", value)
            mDominioWebSalvaDocumenti = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' This Integer has no bounds check. A length of 0 or a negative number is saved and cached.
    ''' </summary>
    Public Shared Property LunghezzaTestoEtichettaCodiceArticolo() As Integer
        Get
            Return mLunghezzaTestoEtichettaCodiceArticolo
        End Get
        Set(ByVal value As Integer)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("LunghezzaTestoEtichettaCodiceArticolo", value)
            mLunghezzaTestoEtichettaCodiceArticolo = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Only persists and caches the Boolean. No label is re-laid out here.
    ''' </summary>
    Public Shared Property CentraTestoEtichetta() As Boolean
        Get
            Return mCentraTestoEtichetta
        End Get
        Set(ByVal value As Boolean)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("CentraTestoEtichetta", value)
            mCentraTestoEtichetta = value
            Xc = Nothing
        End Set
    End Property


    ''' <summary>
    ''' Normalises the root folder before any settings are loaded. Because VB's = "" comparison
    ''' treats Nothing as empty, both Nothing and "" fall back to Application.StartupPath.
    ''' </summary>
    Public Shared Sub caricaImpostazioni(ByVal strPathRootFilePRG As String)
        If strPathRootFilePRG = "" Then strPathRootFilePRG = Application.StartupPath
        ' Removes at most one trailing backslash, because every setter appends
        ' "\ConfigurationFiles\Generale.xml" itself. For example, "C:\Prg\" becomes "C:\Prg",
        ' giving "C:\Prg\ConfigurationFiles\Generale.xml". "C:\" becomes "C:", which still yields
        ' "C:\ConfigurationFiles\Generale.xml", while "C:\Prg\\" keeps one backslash.
        If strPathRootFilePRG.Substring(Len(strPathRootFilePRG) - 1) = "\" Then
            strPathRootFilePRG = strPathRootFilePRG.Substring(0, Len(strPathRootFilePRG) - 1)
        End If
        ' The normalised path is stored before the overload is called. Both the load and every
        ' later setter then build the same file path from it.
        PathCartellaFileXML = strPathRootFilePRG
        ' Hands off to the parameterless overload, which works from the PathCartellaFileXML just
        ' assigned.
        caricaImpostazioni()
    End Sub

    ''' <summary>
    ''' The receipt number flag and the barcode flag below use separate keys. Each can be on without
    ''' the other, and neither setter enforces any dependency.
    ''' </summary>
    Public Shared Property StampaNumeroScontrino() As Boolean
        Get
            Return mStampaNumeroScontrino
        End Get
        Set(ByVal value As Boolean)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("StampaNumeroScontrino", value)
            mStampaNumeroScontrino = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' This is an independent Boolean, with one file write per assignment like the rest.
    ''' </summary>
    Public Shared Property StampaBarcodeNumeroScontrino() As Boolean
        Get
            Return mStampaBarcodeNumeroScontrino
        End Get
        Set(ByVal value As Boolean)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("StampaBarcodeNumeroScontrino", value)
            mStampaBarcodeNumeroScontrino = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The flag and TestoDataDiRestituzione are saved separately. The text is kept even while the
    ''' flag is false.
    ''' </summary>
    Public Shared Property StampaDataDiRestituzione() As Boolean
        Get
            Return mStampaDataDiRestituzione
        End Get
        Set(ByVal value As Boolean)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("StampaDataDiRestituzione", value)
            mStampaDataDiRestituzione = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Free text stored unchanged. An empty string is written as-is.
    ''' </summary>
    Public Shared Property TestoDataDiRestituzione() As String
        Get
            Return mTestoDataDiRestituzione
        End Get
        Set(ByVal value As String)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("TestoDataDiRestituzione", value)
            mTestoDataDiRestituzione = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' There is no range check. A maximum of 0 or a negative value is accepted and cached.
    ''' </summary>
    Public Shared Property NumeroMassimoRigheFineScontrino() As Integer
        Get
            Return mNumeroMassimoRigheFineScontrino
        End Get
        Set(ByVal value As Integer)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("NumeroMassimoRigheFineScontrino", value)
            mNumeroMassimoRigheFineScontrino = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Saved independently of the waiting minutes below. Changing one does not rewrite the other.
    ''' </summary>
    Public Shared Property TentaDiInviareScontriniNonSpediti() As Boolean
        Get
            Return mTentaDiInviareScontriniNonSpediti
        End Get
        Set(ByVal value As Boolean)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("TentaDiInviareScontriniNonSpediti", value)
            mTentaDiInviareScontriniNonSpediti = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The value is kept in minutes as assigned, with no conversion to seconds or milliseconds and
    ''' no lower bound.
    ''' </summary>
    Public Shared Property MinutiAttesaInvioScontriniNoninInviati() As Integer
        Get
            Return mMinutiAttesaInvioScontriniNoninInviati
        End Get
        Set(ByVal value As Integer)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("MinutiAttesaInvioScontriniNoninInviati", value)
            mMinutiAttesaInvioScontriniNoninInviati = value
            Xc = Nothing
        End Set
    End Property


    ''' <summary>
    ''' Stored as a bare Integer. No mapping to any handshake type happens in this setter, so any
    ''' Integer is accepted.
    ''' </summary>
    Public Shared Property HandShakeCOM() As Integer
        Get
            Return mHandShakeCOM
        End Get
        Set(ByVal value As Integer)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("HandShakeCOM", value)
            mHandShakeCOM = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Five numbered StatisticaScontrini settings follow, each under its own key from 1 to 5. No
    ''' check stops two of them from holding the same value.
    ''' </summary>
    Public Shared Property StatisticaScontrini1() As Integer
        Get
            Return mStatisticaScontrini1
        End Get
        Set(ByVal value As Integer)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("StatisticaScontrini1", value)
            mStatisticaScontrini1 = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Same pattern as StatisticaScontrini1. Only key 2 is rewritten.
    ''' </summary>
    Public Shared Property StatisticaScontrini2() As Integer
        Get
            Return mStatisticaScontrini2
        End Get
        Set(ByVal value As Integer)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("StatisticaScontrini2", value)
            mStatisticaScontrini2 = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Only key 3 is written. The other four entries in the file are left as they were.
    ''' </summary>
    Public Shared Property StatisticaScontrini3() As Integer
        Get
            Return mStatisticaScontrini3
        End Get
        Set(ByVal value As Integer)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("StatisticaScontrini3", value)
            mStatisticaScontrini3 = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Follows the write-then-cache order. If the write fails, mStatisticaScontrini4 keeps its old
    ''' number.
    ''' </summary>
    Public Shared Property StatisticaScontrini4() As Integer
        Get
            Return mStatisticaScontrini4
        End Get
        Set(ByVal value As Integer)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("StatisticaScontrini4", value)
            mStatisticaScontrini4 = value
            Xc = Nothing
        End Set
    End Property


    ''' <summary>
    ''' This is the last of the five numbered entries, and it too has no range check.
    ''' </summary>
    Public Shared Property StatisticaScontrini5() As Integer
        Get
            Return mStatisticaScontrini5
        End Get
        Set(ByVal value As Integer)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("StatisticaScontrini5", value)
            mStatisticaScontrini5 = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Kept as an Integer rather than a Char, so any Integer value is stored. No conversion to a
    ''' character happens here.
    ''' </summary>
    Public Shared Property CarattereSeparatore() As Integer
        Get
            Return mCarattereSeparatore
        End Get
        Set(ByVal value As Integer)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("CarattereSeparatore", value)
            mCarattereSeparatore = value
            Xc = Nothing
        End Set
    End Property


    ''' <summary>
    ''' A single Boolean with its own key, persisted and cached.
    ''' </summary>
    Public Shared Property NascondiCostoSeClient() As Boolean
        Get
            Return mNascondiCostoSeClient
        End Get
        Set(ByVal value As Boolean)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("NascondiCostoSeClient", value)
            mNascondiCostoSeClient = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The three CarattereResetVideo values are stored under separate keys. Setting one rewrites
    ''' only its own entry.
    ''' </summary>
    Public Shared Property CarattereResetVideo1() As Integer
        Get
            Return mCarattereResetVideo1
        End Get
        Set(ByVal value As Integer)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("CarattereResetVideo1", value)
            mCarattereResetVideo1 = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Same as CarattereResetVideo1, an unchecked Integer under key 2.
    ''' </summary>
    Public Shared Property CarattereResetVideo2() As Integer
        Get
            Return mCarattereResetVideo2
        End Get
        Set(ByVal value As Integer)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("CarattereResetVideo2", value)
            mCarattereResetVideo2 = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The third value of the set, also stored unchecked.
    ''' </summary>
    Public Shared Property CarattereResetVideo3() As Integer
        Get
            Return mCarattereResetVideo3
        End Get
        Set(ByVal value As Integer)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("CarattereResetVideo3", value)
            mCarattereResetVideo3 = value
            Xc = Nothing
        End Set
    End Property


    ''' <summary>
    ''' This flag and ScegliSempreTuttiElementiInScontrinoDiCortesia are independent. No setter
    ''' prevents both from being true at once.
    ''' </summary>
    Public Shared Property ScegliElementiInScontrinoDiCortesia() As Boolean
        Get
            Return mScegliElementiInScontrinoDiCortesia
        End Get
        Set(ByVal value As Boolean)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("ScegliElementiInScontrinoDiCortesia", value)
            mScegliElementiInScontrinoDiCortesia = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The fidelity print flag and TestoStampaScontrinoFidelity are saved separately, so the text
    ''' survives while the flag is off.
    ''' </summary>
    Public Shared Property StampaScontrinoFidelity() As Boolean
        Get
            Return mStampaScontrinoFidelity
        End Get
        Set(ByVal value As Boolean)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("StampaScontrinoFidelity", value)
            mStampaScontrinoFidelity = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Free text stored exactly as assigned, including empty strings.
    ''' </summary>
    Public Shared Property TestoStampaScontrinoFidelity() As String
        Get
            Return mTestoStampaScontrinoFidelity
        End Get
        Set(ByVal value As String)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("TestoStampaScontrinoFidelity", value)
            mTestoStampaScontrinoFidelity = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The four AvvisaPuntiFide flags each have their own key. Enabling one leaves the other three
    ''' untouched.
    ''' </summary>
    Public Shared Property AvvisaPuntiFideDaAcquisire() As Boolean
        Get
            Return mAvvisaPuntiFideDaAcquisire
        End Get
        Set(ByVal value As Boolean)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("AvvisaPuntiFideDaAcquisire", value)
            mAvvisaPuntiFideDaAcquisire = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Same single-key write as AvvisaPuntiFideDaAcquisire.
    ''' </summary>
    Public Shared Property AvvisaPuntiFideDaStornare() As Boolean
        Get
            Return mAvvisaPuntiFideDaStornare
        End Get
        Set(ByVal value As Boolean)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("AvvisaPuntiFideDaStornare", value)
            mAvvisaPuntiFideDaStornare = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' An independent Boolean in the same AvvisaPuntiFide group.
    ''' </summary>
    Public Shared Property AvvisaPuntiFideAcquisiti() As Boolean
        Get
            Return mAvvisaPuntiFideAcquisiti
        End Get
        Set(ByVal value As Boolean)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("AvvisaPuntiFideAcquisiti", value)
            mAvvisaPuntiFideAcquisiti = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The last flag of the group, written and cached like the others.
    ''' </summary>
    Public Shared Property AvvisaPuntiFideStornati() As Boolean
        Get
            Return mAvvisaPuntiFideStornati
        End Get
        Set(ByVal value As Boolean)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("AvvisaPuntiFideStornati", value)
            mAvvisaPuntiFideStornati = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Saved independently of ScegliElementiInScontrinoDiCortesia, with no consistency check
    ''' between the two.
    ''' </summary>
    Public Shared Property ScegliSempreTuttiElementiInScontrinoDiCortesia() As Boolean
        Get
            Return mScegliSempreTuttiElementiInScontrinoDiCortesia
        End Get
        Set(ByVal value As Boolean)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("ScegliSempreTuttiElementiInScontrinoDiCortesia", value)
            mScegliSempreTuttiElementiInScontrinoDiCortesia = value
            Xc = Nothing
        End Set
    End Property


    ''' <summary>
    ''' Stored as a plain Integer with no set of allowed values enforced here.
    ''' </summary>
    Public Shared Property StampaFidelitySe() As Integer
        Get
            Return mStampaFidelitySe
        End Get
        Set(ByVal value As Integer)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("StampaFidelitySe", value)
            mStampaFidelitySe = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A single Boolean, persisted and cached.
    ''' </summary>
    Public Shared Property AbilitaPromoArticolo() As Boolean
        Get
            Return mAbilitaPromoArticolo
        End Get
        Set(ByVal value As Boolean)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("AbilitaPromoArticolo", value)
            mAbilitaPromoArticolo = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A single Boolean, persisted and cached, with no effect on other keys.
    ''' </summary>
    Public Shared Property DisabilitaFornitore() As Boolean
        Get
            Return mDisabilitaFornitore
        End Get
        Set(ByVal value As Boolean)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("DisabilitaFornitore", value)
            mDisabilitaFornitore = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The LAN flag, CassaIP and CassaIPPorta are three separate writes. Setting the flag does not
    ''' require an address to be present.
    ''' </summary>
    Public Shared Property CassaCollegataInLan() As Boolean
        Get
            Return mCassaCollegataInLan
        End Get
        Set(ByVal value As Boolean)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("CassaCollegataInLan", value)
            mCassaCollegataInLan = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The address is kept as a string with no format check. Any text, including an empty one, is
    ''' written to the file.
    ''' </summary>
    Public Shared Property CassaIP() As String
        Get
            Return mCassaIP
        End Get
        Set(ByVal value As String)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("CassaIP", value)
            mCassaIP = value
            Xc = Nothing
        End Set
    End Property


    ''' <summary>
    ''' The port is held as a String, so no numeric range check applies. Both "9100" and "abc" would
    ''' be stored.
    ''' </summary>
    Public Shared Property CassaIPPorta() As String
        Get
            Return mCassaIPPorta
        End Get
        Set(ByVal value As String)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("CassaIPPorta", value)
            mCassaIPPorta = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A single Boolean, persisted and cached.
    ''' </summary>
    Public Shared Property VisualizzaOperazioniCassa() As Boolean
        Get
            Return mVisualizzaOperazioniCassa
        End Get
        Set(ByVal value As Boolean)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("VisualizzaOperazioniCassa", value)
            mVisualizzaOperazioniCassa = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' This flag, the service name and the waiting seconds are saved by three separate setters. The
    ''' flag can be true while the name is empty.
    ''' </summary>
    Public Shared Property ControllaServizioDatabase() As Boolean
        Get
            Return mControllaServizioDatabase
        End Get
        Set(ByVal value As Boolean)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("ControllaServizioDatabase", value)
            mControllaServizioDatabase = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The service name is stored as given. Nothing here checks that such a service exists.
    ''' </summary>
    Public Shared Property ControllaServizioDatabaseNomeServizio() As String
        Get
            Return mControllaServizioDatabaseNomeServizio
        End Get
        Set(ByVal value As String)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("ControllaServizioDatabaseNomeServizio", value)
            mControllaServizioDatabaseNomeServizio = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The value is kept in whole seconds with no lower bound. For example, 0 or -5 is written and
    ''' cached unchanged.
    ''' </summary>
    Public Shared Property ControllaServizioDatabaseSecondiDiAttesa() As Integer
        Get
            Return mControllaServizioDatabaseSecondiDiAttesa
        End Get
        Set(ByVal value As Integer)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("ControllaServizioDatabaseSecondiDiAttesa", value)
            mControllaServizioDatabaseSecondiDiAttesa = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' A single Boolean under its own key, unrelated to CassaCollegataInLan in this code.
    ''' </summary>
    Public Shared Property CassaInvioSenzaControllo() As Boolean
        Get
            Return mCassaInvioSenzaControllo
        End Get
        Set(ByVal value As Boolean)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("CassaInvioSenzaControllo", value)
            mCassaInvioSenzaControllo = value
            Xc = Nothing
        End Set
    End Property

    ''' <summary>
    ''' The last setting in this block, following the same write-then-cache order as every property
    ''' above.
    ''' </summary>
    Public Shared Property DisplayCassaIntegrato() As Boolean
        Get
            Return mDisplayCassaIntegrato
        End Get
        Set(ByVal value As Boolean)
            Dim Xc As New XMLFileConfig(PathCartellaFileXML & "\ConfigurationFiles\Generale.xml")
            Xc.SetSetting("DisplayCassaIntegrato", value)
            mDisplayCassaIntegrato = value
            Xc = Nothing
        End Set
    End Property

#End Region

#Region "Funzioni Private"
    

#End Region


End Class

End Namespace
