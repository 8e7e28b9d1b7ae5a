' Represents one fidelity movement: the points and value for a card and promotion, with optional
' voucher and receipt details. It sends the movement to the SalvaDocumenti web service, together
' with its card when that card's marker is _NEW or _SPE. The constructor turns loosely typed
' inputs (an Object voucher value, receipt ID, date and amount) into nullable fields, and looks up
' the shop name in NegoziManager when none is given. SalvaMovimentiFidelityNelWeb runs only in
' client mode with a configured server. It moves a _NEW movement to _SPE before the call, and on
' an OK result sets both movement and card to _RIC. Apart from mSyncCS, which the send updates,
' all state is fixed at construction and exposed read-only.
Imports DorvoRio.DataLayer
Imports System.Data.Linq
Imports System.Data.Linq.SqlClient
Imports System.ServiceModel
Imports DorvoRio.fendalia.common

Namespace Manager
    Partial Public Class PromozioniManager

#Region "MovimentoFidelity"
        Public Class MovimentoFidelity
            ''' <summary>
            ''' mIDServer and mIDClient default to -1 when the caller omits them; mIDServer is the
            ''' key used to update the movement's stored sync state.
            ''' </summary>
            Private mIDServer As Long
            Private mIDClient As Long
            Private mCard As String
            Private mCircuito As String
            Private mIDPromo As Long

            Private mTipo As PromozioniManager.tipoMovimentoPromo
            ''' <summary>
            ''' Points and value are plain Decimals with no sign or range check in this class.
            ''' </summary>
            Private mPunti As Decimal
            Private mValore As Decimal
            Private mData As Date

            ''' <summary>
            ''' mIDNegozio is the key passed to leggiNegozio; mNegozio holds the description that
            ''' was supplied or looked up.
            ''' </summary>
            Private mIDNegozio As String
            Private mNegozio As String
            Private mIDBuono As String
            Private mValoreBuono As Nullable(Of Decimal)
            Private mTipoBuono As String

            ''' <summary>
            ''' The receipt ID, number, date and amount are kept only together: the constructor
            ''' fills the last three only when the ID parses to a positive number.
            ''' </summary>
            Private mIDScontrinoTClient As Nullable(Of Long)
            Private mNumeroScontrino As String
            Private mDataScontrino As Nullable(Of Date)
            Private mImportoScontrino As Nullable(Of Decimal)

            Private mNote As String
            ''' <summary>
            ''' Sync marker text, decoded through SyncManager.GetTipoSyncValore; the save method
            ''' rewrites it from _NEW to _SPE.
            ''' </summary>
            Private mSyncCS As String

            Public ReadOnly Property IDServer As Long
                Get
                    Return mIDServer
                End Get
            End Property

            Public ReadOnly Property IDClient As Long
                Get
                    Return mIDClient
                End Get
            End Property

            ''' <summary>
            ''' PROPERTY CodiceCard DI UN Movimento. IL CODICE CARD ASSOCIATO.
            ''' </summary>
            ''' <returns>STRING</returns>
            Public ReadOnly Property CodiceCard As String
                Get
                    Return mCard
                End Get
            End Property

            ''' <summary>
            ''' PROPERTY Circuito DI UN Movimento. IL CIRCUITO DELLA CARD ASSOCIATO.
            ''' </summary>
            ''' <returns>STRING</returns>
            Public ReadOnly Property Circuito As String
                Get
                    Return mCircuito
                End Get
            End Property

            ''' <summary>
            ''' PROPERTY Tipo DI UN Movimento. IL TIPO DEL MOVIMENTO.
            ''' </summary>
            ''' <returns>STRING</returns>
            Public ReadOnly Property Tipo As String
                Get
                    ' Returns the enum member's name as text, while TipoMov gives the enum value
                    ' itself. The web payload sends this text form.
                    Return mTipo.ToString
                End Get
            End Property

            ''' <summary>
            ''' PROPERTY TipoMov DI UN Movimento. IL TIPO DEL MOVIMENTO.
            ''' </summary>
            ''' <returns>tipoMovimentoPromo</returns>
            Public ReadOnly Property TipoMov As PromozioniManager.tipoMovimentoPromo
                Get
                    Return mTipo
                End Get
            End Property

            ''' <summary>
            ''' PROPERTY Punti DI UN Movimento. IL VALORE DEI PUNTI ACCUMULATI.
            ''' </summary>
            ''' <returns>DECIMALE</returns>
            Public ReadOnly Property Punti As Decimal
                Get
                    Return mPunti
                End Get
            End Property

            ''' <summary>
            ''' PROPERTY Valore DI UN Movimento. IL VALORE EQUIVALENTE ALL'ARTICOLO.
            ''' </summary>
            ''' <returns>DECIMALE</returns>
            Public ReadOnly Property Valore As Decimal
                Get
                    Return mValore
                End Get
            End Property

            ''' <summary>
            ''' PROPERTY Data DI UN Movimento. LA DATA DI ACCUMULO PUNTI.
            ''' </summary>
            ''' <returns>DATA</returns>
            Public ReadOnly Property Data As Date
                Get
                    Return mData
                End Get
            End Property

            Public ReadOnly Property IDNegozio As String
                Get
                    Return mIDNegozio
                End Get
            End Property

            Public ReadOnly Property Negozio As String
                Get
                    Return mNegozio
                End Get
            End Property

            Public ReadOnly Property Buono As String
                Get
                    Return mIDBuono
                End Get
            End Property

            Public ReadOnly Property ValoreBuono As Nullable(Of Decimal)
                Get
                    Return mValoreBuono
                End Get
            End Property

            Public ReadOnly Property TipoBuono As String
                Get
                    Return mTipoBuono
                End Get
            End Property

            Public ReadOnly Property IDScontrinoTClient As Nullable(Of Long)
                Get
                    Return mIDScontrinoTClient
                End Get
            End Property

            Public ReadOnly Property NumeroScontrino As String
                Get
                    Return mNumeroScontrino
                End Get
            End Property

            Public ReadOnly Property DataScontrino As Nullable(Of Date)
                Get
                    Return mDataScontrino
                End Get
            End Property

            Public ReadOnly Property ImportoScontrino As Nullable(Of Decimal)
                Get
                    Return mImportoScontrino
                End Get
            End Property

            Public ReadOnly Property Note As String
                Get
                    Return mNote
                End Get
            End Property

            ''' <summary>
            ''' Exposed as Nullable but backed by a plain Long, so it always has a value and
            ''' HasValue is always True.
            ''' </summary>
            Public ReadOnly Property IDPromo As Nullable(Of Long)
                Get
                    Return mIDPromo
                End Get
            End Property

            ''' <summary>
            ''' card, circuito, idpromo, tipo, data, punti and valore are required. The Object-typed
            ''' optionals accept raw column values and are converted below, and out-of-range results
            ''' become Nothing.
            ''' </summary>
            Public Sub New(ByVal card As String, _
                           ByVal circuito As String, _
                           ByVal idpromo As Long, _
                           ByVal tipo As tipoMovimentoPromo, _
                           ByVal data As Date, _
                           ByVal punti As Decimal, _
                           ByVal valore As Decimal, _
                           Optional ByVal idserver As Long = -1, _
                           Optional ByVal idclient As Long = -1, _
                           Optional ByVal idnegozio As String = Nothing, _
                           Optional ByVal descnegozio As String = Nothing, _
                           Optional ByVal codicebuono As String = Nothing, _
                           Optional ByVal valorebuono As Object = Nothing, _
                           Optional ByVal tipobuono As String = Nothing, _
                           Optional ByVal idscontrinoTclient As Object = Nothing, _
                           Optional ByVal numscontrino As String = Nothing, _
                           Optional ByVal datascontrino As Object = Nothing, _
                           Optional ByVal importoscontrino As Object = Nothing, _
                           Optional ByVal note As String = Nothing, _
                           Optional ByVal syncCS As String = Nothing)
                mIDServer = idserver
                mIDClient = idclient
                mCard = card
                mCircuito = circuito
                mIDPromo = idpromo
                mTipo = tipo
                mPunti = punti
                mValore = valore
                mData = data
                mIDNegozio = idnegozio
                ' A NegoziManager is created on every construction, but leggiNegozio is called
                ' only when no description was passed. An unknown shop yields an empty name rather
                ' than Nothing.
                Dim mgr As New NegoziManager
                If descnegozio Is Nothing Then
                    Dim negozio As NegoziManager.Negozio = mgr.leggiNegozio(mIDNegozio)
                    If negozio Is Nothing Then
                        descnegozio = ""
                    Else
                        descnegozio = negozio.Descrizione
                    End If
                    mNegozio = descnegozio
                Else
                    mNegozio = descnegozio
                End If
                mIDBuono = codicebuono
                ' DBNull is rejected as well as Nothing, so database row values can be passed
                ' straight in. The field starts at -1, a parsed value is stored via CDec, and any
                ' negative result is cleared. For example, -3 gives -3 and then Nothing, while 15
                ' keeps 15, so a stored ValoreBuono is never negative.
                If Not valorebuono Is Nothing AndAlso Not IsDBNull(valorebuono) Then
                    mValoreBuono = Decimal.MinusOne
                    If Decimal.TryParse(valorebuono, mValoreBuono) Then mValoreBuono = CDec(valorebuono)
                    If mValoreBuono < 0 Then mValoreBuono = Nothing
                End If
                mTipoBuono = tipobuono
                ' The ID starts at Long.MinValue and must end up greater than zero for any receipt
                ' data to be kept. With 0, a negative number or an unparsable value, the number,
                ' date and amount arguments are ignored.
                If Not idscontrinoTclient Is Nothing Then
                    mIDScontrinoTClient = Long.MinValue
                    If Long.TryParse(idscontrinoTclient, mIDScontrinoTClient) Then mIDScontrinoTClient = CLng(idscontrinoTclient)
                    If mIDScontrinoTClient > 0 Then
                        mNumeroScontrino = numscontrino
                        If Not datascontrino Is Nothing Then
                            ' Date.MinValue is the marker here: if parsing leaves the field at
                            ' that value, the date is stored as Nothing.
                            mDataScontrino = Date.MinValue
                            If Date.TryParse(datascontrino, mDataScontrino) Then mDataScontrino = CDate(datascontrino)
                            If mDataScontrino = Date.MinValue Then mDataScontrino = Nothing
                        End If
                        If Not importoscontrino Is Nothing Then
                            ' Same scheme as the voucher value: the field starts at -1 and
                            ' negatives become Nothing, so an amount of 0 or more is kept; for
                            ' example, 0 stays 0.
                            mImportoScontrino = Decimal.MinusOne
                            If Decimal.TryParse(importoscontrino, mImportoScontrino) Then mImportoScontrino = CDec(importoscontrino)
                            If mImportoScontrino < 0 Then mImportoScontrino = Nothing
                        End If
                    Else
                        ' A non-positive receipt ID is stored as Nothing, so IDScontrinoTClient
                        ' never holds 0 or a negative number.
                        mIDScontrinoTClient = Nothing
                    End If
                End If
                mNote = note
                mSyncCS = syncCS
            End Sub

            ''' <summary>
            ''' Sends this movement, plus its card when the card's marker is _NEW or _SPE, in a
            ''' single SalvaMovimentiFidelity call. No exception escapes this method: errors inside
            ''' the service block are logged there, and anything else is logged by the outer
            ''' handler.
            ''' </summary>
            Public Sub SalvaMovimentiFidelityNelWeb()
                Try
                    MyLog.SystemDebug("SalvaMovimentiFidelityNelWeb", "inizio")
                    ' The mode check ignores case, so client in any casing qualifies. The server
                    ' address must be non-empty because it becomes the endpoint below. When any
                    ' condition fails, the method does nothing.
                    If CFGManager.Modalita.ToUpper = "CLIENT" And _
                        CFGManager.UsaServerWebSalvaDocumenti And _
                        Not CFGManager.ServerWebSalvaDocumenti = "" Then
                        MyLog.SystemDebug("SalvaMovimentiFidelityNelWeb", "cambio stato")
                        ' The movement is marked _SPE in memory and in storage before the call, so
                        ' a failed send leaves it _SPE rather than _NEW. A movement that is
                        ' already _SPE is sent again without a state change.
                        If SyncManager.GetTipoSyncValore(mSyncCS) = TipoSync._NEW Then
                            mSyncCS = SyncManager.GetValoreTipoSync(TipoSync._SPE)
                            CambiaStatoMovimentiFidelitySync(mIDServer, mSyncCS)
                        End If

                        Dim serviceClient As New DorvoRio.SalvaDocumenti.Service1Client
                        Try

                        ' Windows credentials are set only when a username is configured;
                        ' otherwise the client keeps its defaults.
                        If Not CFGManager.UsernameWebSalvaDocumenti = "" Then
                            serviceClient.ClientCredentials.Windows.ClientCredential.UserName = CFGManager.UsernameWebSalvaDocumenti
                            serviceClient.ClientCredentials.Windows.ClientCredential.Password = CFGManager.PasswordWebSalvaDocumenti
                            serviceClient.ClientCredentials.Windows.ClientCredential.Domain = CFGManager.DominioWebSalvaDocumenti
                        End If
                        MyLog.SystemDebug("SalvaMovimentiFidelityNelWeb", "Creazione EndPoint")
                        ' The address from configuration replaces whatever address the client was
                        ' built with.
                        serviceClient.Endpoint.Address = New EndpointAddress(CFGManager.ServerWebSalvaDocumenti)

                        Dim lstdatip As Generic.List(Of String) = New Generic.List(Of String)
                        Dim lstOpdel As Generic.List(Of Long) = New Generic.List(Of Long)
                        ' The payload carries identifiers, date, points, value and type; IDClient
                        ' is converted to text and TipoMov to the enum name.
                        Dim wcfMOV As New DorvoRio.SalvaDocumenti.wcfMovimentiFidelity
                        wcfMOV.CodiceCard = mCard
                        wcfMOV.CodiceCircuito = mCircuito
                        wcfMOV.Data = mData
                        wcfMOV.IDBuono = mIDBuono
                        wcfMOV.IDClient = mIDClient.ToString
                        wcfMOV.IDNegozio = mIDNegozio
                        wcfMOV.IDPromo = mIDPromo
                        wcfMOV.IDScontrinoTClient = mIDScontrinoTClient
                        wcfMOV.IDServer = mIDServer
                        wcfMOV.Note = mNote
                        wcfMOV.Punti = mPunti
                        wcfMOV.TipoMov = mTipo.ToString
                        wcfMOV.Valore = mValore

                        ' The card goes along only while its state is _NEW or _SPE. If getFidelity
                        ' returns Nothing, reading SyncCS throws and the handler below logs it.
                        ' Nothing is sent in that case, but the movement has already been switched
                        ' to _SPE.
                        Dim fid As PromozioniManager.Fidelity = PromozioniManager.getFidelity(mCard, mCircuito)
                        Dim wcfFid As DorvoRio.SalvaDocumenti.wcfFidelity
                        Select Case SyncManager.GetTipoSyncValore(fid.SyncCS)
                            Case TipoSync._NEW, TipoSync._SPE
                                wcfFid = New DorvoRio.SalvaDocumenti.wcfFidelity
                                wcfFid.CAP = fid.CAP
                                wcfFid.Cellulare = fid.Cellulare
                                wcfFid.Citta = fid.Citta
                                wcfFid.CodiceCard = fid.Codice
                                wcfFid.CodiceCircuito = fid.Circuito
                                wcfFid.DataNascita = fid.Nascita
                                wcfFid.Email = fid.EMail
                                wcfFid.IDCliente = fid.IDCliente
                                wcfFid.Indirizzo = fid.Indirizzo
                                wcfFid.Note = fid.Note
                                wcfFid.Paese = fid.Paese
                                wcfFid.Provincia = fid.Provincia
                                wcfFid.RagioneSociale = fid.RagioneSociale
                                wcfFid.Sesso = fid.Sesso
                                wcfFid.Stato = fid.Stato
                                wcfFid.SyncCS = fid.SyncCS
                                wcfFid.Telefono = fid.Telefono
                                wcfFid.FineValidita = fid.FineValidita
                            Case Else
                                wcfFid = Nothing
                        End Select
                            MyLog.SystemDebug("SalvaMovimentiFidelityNelWeb", "Inizio Salvataggio")
                            ' A result other than the three handled ones is neither logged nor
                            ' acknowledged, so both sync markers keep their current values.
                            Select Case serviceClient.SalvaMovimentiFidelity(wcfFid, wcfMOV)
                                Case DorvoRio.SalvaDocumenti.WCFrisultato.STRUTTURADATINONCORRETTA
                                    MyLog.SystemError("MovimentoFidelity", "Errore nel salvataggio del MovimentoFidelity NEL WEB: struttura dati non corretta, IDTserver/SyncCS: " & IDServer & "/" & mSyncCS)
                                Case DorvoRio.SalvaDocumenti.WCFrisultato.ERRORE, DorvoRio.SalvaDocumenti.WCFrisultato.ERRORESERVER
                                    MyLog.SystemError("MovimentoFidelity", "Errore nel salvataggio del MovimentoFidelity NEL WEB, ID/SyncCS: " & IDServer & "/" & mSyncCS)
                                Case DorvoRio.SalvaDocumenti.WCFrisultato.OK
                                    ' On OK the movement, keyed by IDServer, is set to _RIC. The
                                    ' card is updated only if it was included in the call.
                                    If Not wcfMOV Is Nothing Then
                                        CambiaStatoMovimentiFidelitySync(wcfMOV.IDServer, SyncManager.GetValoreTipoSync(TipoSync._RIC))
                                    End If
                                    If Not wcfFid Is Nothing Then
                                        CambiaStatoFidelitySync(wcfFid.CodiceCard, wcfFid.CodiceCircuito, SyncManager.GetValoreTipoSync(TipoSync._RIC))
                                    End If
                                    MyLog.SystemDebug("SalvaMovimentiFidelityNelWeb", "Operazione effettuata")
                            End Select
                        Catch ex As Exception
                            ' Errors from credentials, payload building, the card lookup or the
                            ' service call are logged here with IDServer and the current marker.
                            ' That marker is _SPE if it was switched above.
                            MyLog.SystemError("Scontrino", "Errore nel salvataggio della promozione NEL WEB, IDTserver/SyncCS: " & IDServer & "/" & mSyncCS, ex)
                        Finally
                            ' A failed Close falls back to Abort, so close errors do not replace
                            ' the error already logged.
                            Try
                                serviceClient.Close()
                            Catch ex As Exception
                                serviceClient.Abort()
                            End Try
                        End Try
                    End If
                Catch ex As Exception
                    ' Logging is itself guarded, so a failure inside MyLog cannot reach the
                    ' caller.
                    Try
                        MyLog.SystemError("MovimentoFidelity.SalvaMovimentiFidelityNelWeb", "Impossibile salvare la promozione nel WEB.", ex)
                    Catch ex1 As Exception
                    End Try
                End Try
            End Sub
        End Class
#End Region

    End Class
End Namespace
