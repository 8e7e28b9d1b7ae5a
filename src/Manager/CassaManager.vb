Imports DorvoRio.fendalia.common
Imports System.IO.Ports
Imports System.Drawing.Printing

Namespace Manager

    ''' <summary>
    ''' Sceglie il driver della cassa fiscale (ICassa) secondo il tipo impostato in TipoCassa e
    ''' gli passa le richieste della vendita. I tipi senza driver sollevano CassaException.
    ''' </summary>
    Public Class CassaManager

        Private Const strChiave_log As String = "CassaManager"

        ''' <summary>
        ''' Modelli di cassa; il valore è quello salvato in TipoCassa.
        ''' </summary>
        Public Enum TipoCassa
            RCH2000 = 0
            GLOBE = 1
            CUSTOMKUBE = 2
            XONDA = 3
            ONDA = 4
            RS40 = 5
            MIZAR = 6
            ELAOLIVETTI = 7
            ELAMANAGER = 8
            SWEDAMICROPOS = 9
            MICROLECEDIPOS = 10
            SAREMAXONXOFF = 11
            EPSON_FP = 12
            ALTRA = 13
            WINECR_DITRON = 14
            NIXDORF_SMARTCOMM = 15
            FASY_VOLA = 16
            SWING = 17
            CUSTOM = 18
            OPOS = 19
            XONXOFF = 20
            EDIT = 21
            SERIALE_XONXOFF = 22
        End Enum

        Public Class CassaException
            Inherits Exception

            Public Sub New(ByVal errMsg As String)
                MyBase.New(errMsg)
            End Sub

            Public Sub New(ByVal errMsg As String, ByVal inner_exc As Exception)
                MyBase.New(errMsg, inner_exc)
            End Sub
        End Class

        Private Shared mCassaFiscale As CassaManager
        ' il driver dello scontrino che Stampa ha lasciato aperto sulla cassa
        Private Shared mCassaAperta As ICassa

        Private mTipo As Integer
        Private mCassa As ICassa
        Private mMessaggiDebug As Boolean

        Public Sub New(ByVal Tipo As Integer, ByVal Porta As Integer, ByVal Velocita As Integer, ByVal Parita As Parity, _
                       ByVal DataBits As Integer, ByVal BitDiStop As StopBits, ByVal StampaBarcode As Boolean)
            mTipo = Tipo
            Select Case Tipo
                Case TipoCassa.SWEDAMICROPOS
                    mCassa = New SWEDAMICROPOS_PRECEDENTE_PRIRIMEX_DA_RIPRISTINARE()
                Case TipoCassa.EPSON_FP
                    mCassa = New EPSON_FP_POS()
                Case TipoCassa.FASY_VOLA
                    mCassa = New FASY_ASEM()
                Case TipoCassa.OPOS
                    mCassa = New OPOS()
            End Select
            If mCassa IsNot Nothing Then
                mCassa.ImpostaCassa(Porta, Velocita, Parita, DataBits, BitDiStop, StampaBarcode)
            End If
        End Sub

        ''' <summary>
        ''' La cassa fiscale configurata, condivisa; nuova la ricrea dalle impostazioni correnti.
        ''' </summary>
        Public Shared Function GetCassaFiscale(ByVal nuova As Boolean) As CassaManager
            If nuova OrElse mCassaFiscale Is Nothing Then
                mCassaFiscale = New CassaManager(CFGManager.TipoCassa, CFGManager.COMPorta, CFGManager.COMVelocita, CFGManager.GetCOMParita, _
                                                 CFGManager.COMDataBits, CFGManager.GetCOMStop, CFGManager.StampaBarcodeInScontrino)
            End If
            Return mCassaFiscale
        End Function

        Private ReadOnly Property NomeTipo() As String
            Get
                If [Enum].IsDefined(GetType(TipoCassa), mTipo) Then Return [Enum].GetName(GetType(TipoCassa), mTipo)
                Return mTipo.ToString
            End Get
        End Property

        Private ReadOnly Property Driver() As ICassa
            Get
                If mCassa Is Nothing Then
                    Throw New CassaException("Cassa " & NomeTipo & " non gestita: nessun driver per questo tipo di cassa.")
                End If
                Return mCassa
            End Get
        End Property

        ''' <summary>
        ''' Riallinea il driver alle impostazioni di porta e di debug della configurazione.
        ''' </summary>
        Public Sub CorreggiImpostazioni()
            If mCassa Is Nothing Then
                MyLog.SystemInfo(strChiave_log, "Cassa " & NomeTipo & " senza driver: la stampa fiscale non è disponibile.", Nothing)
            Else
                mCassa.ImpostaCassa(CFGManager.COMPorta, CFGManager.COMVelocita, CFGManager.GetCOMParita, CFGManager.COMDataBits, _
                                    CFGManager.GetCOMStop, CFGManager.StampaBarcodeInScontrino)
                MessaggiDebug = CFGManager.MessaggiDebugCassa
            End If
        End Sub

        Public Property MessaggiDebug() As Boolean
            Get
                Return mMessaggiDebug
            End Get
            Set(ByVal value As Boolean)
                mMessaggiDebug = value
                If mCassa IsNot Nothing Then mCassa.MessaggioDebug(value)
            End Set
        End Property

        Public ReadOnly Property MonoDeduzione() As Boolean
            Get
                Return Driver.MonoDeduzione
            End Get
        End Property

        Public Function DataCassaFiscale() As Date
            Return Driver.DataCassaFiscale()
        End Function

        ''' <summary>
        ''' Senza ChiudiScontrino lo scontrino resta aperto sulla cassa dopo il subtotale: il driver che
        ''' lo tiene aperto passa a FineStampa o AnnullaStampa, anche se chiamati da un altro CassaManager.
        ''' </summary>
        Public Sub Stampa(ByRef sc As Scontrino, ByVal stampa2oScontrino As Boolean)
            mCassaAperta = Nothing
            Driver.Stampa(sc, stampa2oScontrino)
            If Not CFGManager.ChiudiScontrino Then mCassaAperta = mCassa
        End Sub

        Public Sub FineStampa(ByRef sc As Scontrino, ByVal stampa2oScontrino As Boolean)
            Try
                DriverScontrino.FineStampa(sc, stampa2oScontrino)
            Finally
                mCassaAperta = Nothing
            End Try
        End Sub

        Public Sub AnnullaStampa(ByRef sc As Scontrino)
            Try
                DriverScontrino.AnnullaStampa(sc)
            Finally
                mCassaAperta = Nothing
            End Try
        End Sub

        ''' <summary>
        ''' Il driver con lo scontrino aperto sulla cassa, altrimenti il proprio.
        ''' </summary>
        Private ReadOnly Property DriverScontrino() As ICassa
            Get
                If mCassaAperta IsNot Nothing Then Return mCassaAperta
                Return Driver
            End Get
        End Property

        Public Sub AperturaCassetto()
            Driver.AperturaCassetto()
        End Sub

        ''' <summary>
        ''' Chiusura fiscale (Z) della giornata sulla cassa.
        ''' </summary>
        Public Sub ChiusuraGiornata()
            Driver.ChiusuraGiornata(Nothing)
        End Sub

        ''' <summary>
        ''' Ristampa dell'ultimo scontrino della cassa.
        ''' </summary>
        Public Sub StampaUltimoScontrino()
            Driver.StampaUltimoScontrino()
        End Sub

        ''' <summary>
        ''' Stampa sulla cassa degli scontrini della giornata indicata.
        ''' </summary>
        Public Sub StampaGiornata(ByVal Data As Date)
            Driver.StampaGiornata(Data)
        End Sub

        ''' <summary>
        ''' Rapporto finanziario (X) della giornata: non la chiude.
        ''' </summary>
        Public Sub StampaFinanziario()
            Driver.StampaFinanziario()
        End Sub

        ''' <summary>
        ''' Scrive due righe sul display del cliente: quello della cassa, o quello esterno se la
        ''' cassa non ha driver.
        ''' </summary>
        Public Sub StampaAVideo(ByVal strRiga1 As String, ByVal strRiga2 As String)
            If mCassa Is Nothing Then
                StampaSuDisplayEsterno(strRiga1, strRiga2)
            Else
                mCassa.StampaAVideo(strRiga1, strRiga2)
            End If
        End Sub

        ''' <summary>
        ''' Scontrino di cortesia stampato dal driver (ogni driver ha StampaScontrinoSupplementare).
        ''' Cassa, chiusura e data sono quelle dello scontrino fiscale appena chiuso e finiscono nel
        ''' log di debug. Ogni copia va a un driver suo, come ogni operazione sulla cassa: il driver OPOS
        ''' rilascia e lascia il suo dispositivo alla fine di ognuna.
        ''' </summary>
        Public Sub StampaScontrinoSupplementare(ByVal sc As Scontrino, ByVal scegliElementi As Boolean, ByVal numeroCassa As Integer, ByVal chiusura As Integer, ByVal data As Date)
            Dim cassa As Object = New CassaManager(mTipo, CFGManager.COMPorta, CFGManager.COMVelocita, CFGManager.GetCOMParita, CFGManager.COMDataBits, CFGManager.GetCOMStop, CFGManager.StampaBarcodeInScontrino).Driver
            If mMessaggiDebug Then
                MyLog.SystemDebug(strChiave_log, "Scontrino di cortesia cassa " & numeroCassa & " chiusura " & chiusura & " del " & data.ToString & If(scegliElementi, " (elementi scelti)", ""), Nothing)
            End If
            cassa.StampaScontrinoSupplementare(sc)
        End Sub

        ''' <summary>
        ''' Stampa testo libero (la comanda) sulla stampante dello scontrino aggiuntivo, o su quella
        ''' predefinita se non è impostata.
        ''' </summary>
        Public Sub StampaScontrinoLibero(ByVal testata As List(Of String), ByVal corpo As List(Of String), ByVal piede As List(Of String))
            Dim righe As New List(Of String)
            righe.AddRange(testata)
            righe.AddRange(corpo)
            righe.AddRange(piede)
            Dim prossima As Integer = 0
            Using documento As New PrintDocument
                If CFGManager.NomeStampanteScontrinoAggiuntivo <> "" Then
                    documento.PrinterSettings.PrinterName = CFGManager.NomeStampanteScontrinoAggiuntivo
                End If
                AddHandler documento.PrintPage, _
                    Sub(sender As Object, e As PrintPageEventArgs)
                        Using carattere As New Font(FontFamily.GenericMonospace, 9)
                            Dim y As Single = e.MarginBounds.Top
                            While prossima < righe.Count AndAlso y + carattere.GetHeight(e.Graphics) <= e.MarginBounds.Bottom
                                e.Graphics.DrawString(righe(prossima), carattere, Brushes.Black, e.MarginBounds.Left, y)
                                y += carattere.GetHeight(e.Graphics)
                                prossima += 1
                            End While
                        End Using
                        e.HasMorePages = prossima < righe.Count
                    End Sub
                Try
                    documento.Print()
                Catch ex As Exception
                    Throw New CassaException("Errore nella stampa della comanda", ex)
                End Try
            End Using
        End Sub

        ''' <summary>
        ''' Scrive due righe di 20 caratteri sul display cliente collegato alla seriale
        ''' SerialePerDisplayCassaAutonomo; il carattere 12 pulisce il display.
        ''' </summary>
        Public Shared Sub StampaSuDisplayEsterno(ByVal strRiga1 As String, ByVal strRiga2 As String)
            Using porta As New SerialPort(CFGManager.SerialePerDisplayCassaAutonomo)
                porta.WriteTimeout = CFGManager.TimeoutConnessioneCassa
                porta.Open()
                porta.Write(Chr(12) & (If(strRiga1, "") & New String(" "c, 20)).Substring(0, 20) & (If(strRiga2, "") & New String(" "c, 20)).Substring(0, 20))
                porta.Close()
            End Using
        End Sub

    End Class

End Namespace
