' Holds a fidelity card's owner data, state and sync marker, and pushes the card alone to the
' SalvaDocumenti web service. Both constructors take the same fields and turn the integer state
' into a statoFidelity value. Unless told not to, they then load the card's promotions through
' elencaPromoFidelity, using the code and circuit they have just assigned. SalvaFidelityNelWeb
' reads the sync marker to decide whether the card is sent. After a successful save it calls
' CambiaStatoFidelitySync to set the stored marker to _RIC.
Imports DorvoRio.DataLayer
Imports System.Data.Linq
Imports System.Data.Linq.SqlClient
Imports DorvoRio.fendalia.common

Namespace Manager
    Partial Public Class PromozioniManager
        Partial Public Class Fidelity

            ''' <summary>
            ''' Builds a card without an insertion date; the second constructor differs only in also
            ''' storing DataIns.
            ''' </summary>
            Public Sub New(ByVal codice As String, ByVal circuito As String, ByVal stato As Integer, ByVal IDCliente As Nullable(Of Long), ByVal RagioneSociale As String, ByVal Indirizzo As String, ByVal Citta As String, ByVal Provincia As String, ByVal Cap As String, ByVal Paese As String, ByVal Telefono As String, ByVal Cellulare As String, ByVal Email As String, ByVal Nascita As Nullable(Of Date), ByVal Sesso As String, ByVal Note As String, ByVal FineValidita As Nullable(Of Date), ByVal SyncCS As String, Optional ByVal elencaPromo As Boolean = True)
                mCodice = codice
                mCircuito = circuito
                ' An integer that is not a defined member of statoFidelity falls back to
                ' DISABILITATA, so Parse never stores an unnamed value. A defined value is parsed
                ' back from its digit string.
                If [Enum].IsDefined(GetType(PromozioniManager.statoFidelity), stato) Then
                    mStato = [Enum].Parse(GetType(PromozioniManager.statoFidelity), stato.ToString)
                Else
                    mStato = statoFidelity.DISABILITATA
                End If
                mIDCliente = IDcliente

                mRagioneSociale = RagioneSociale
                mIndirizzo = Indirizzo
                mCitta = Citta
                mProvincia = Provincia
                mCAP = Cap
                mPaese = Paese
                mTelefono = Telefono
                mCellulare = Cellulare
                mEMail = Email
                mNascita = Nascita
                mSesso = Sesso
                mNote = Note
                mFineValidita = FineValidita
                mSyncCS = SyncCS

                ' Runs after mCodice and mCircuito are set because the lookup is keyed on them.
                ' Passing elencaPromo as False skips it and leaves mPromo unassigned.
                If elencaPromo Then mPromo = PromozioniManager.elencaPromoFidelity(mCodice, mCircuito)
            End Sub

            ''' <summary>
            ''' Same as the first constructor plus DataIns; the state check and the promotion lookup
            ''' follow the same rules.
            ''' </summary>
            Public Sub New(ByVal codice As String, ByVal circuito As String, ByVal stato As Integer, ByVal IDCliente As Nullable(Of Long), ByVal RagioneSociale As String, ByVal Indirizzo As String, ByVal Citta As String, ByVal Provincia As String, ByVal Cap As String, ByVal Paese As String, ByVal Telefono As String, ByVal Cellulare As String, ByVal Email As String, ByVal Nascita As Nullable(Of Date), ByVal Sesso As String, ByVal Note As String, ByVal FineValidita As Nullable(Of Date), ByVal SyncCS As String, ByVal DataIns As Nullable(Of Date), Optional ByVal elencaPromo As Boolean = True)
                mCodice = codice
                mCircuito = circuito
                If [Enum].IsDefined(GetType(PromozioniManager.statoFidelity), stato) Then
                    mStato = [Enum].Parse(GetType(PromozioniManager.statoFidelity), stato.ToString)
                Else
                    mStato = statoFidelity.DISABILITATA
                End If
                mIDCliente = IDcliente
                mRagioneSociale = RagioneSociale
                mIndirizzo = Indirizzo
                mCitta = Citta
                mProvincia = Provincia
                mCap = Cap
                mPaese = Paese
                mTelefono = Telefono
                mCellulare = Cellulare
                mEMail = Email
                mNascita = Nascita
                mSesso = Sesso
                mNote = Note
                mFineValidita = FineValidita
                mSyncCS = SyncCS
                mDataIns = DataIns

                If elencaPromo Then mPromo = PromozioniManager.elencaPromoFidelity(mCodice, mCircuito)
            End Sub

            Public Sub SalvaFidelityNelWeb()
                Dim wcfFid As DorvoRio.SalvaDocumenti.wcfFidelity
                Dim serviceClient As New DorvoRio.SalvaDocumenti.Service1Client
                ' Debug logging is off here: the two SystemDebug calls run only if this flag is
                ' set to True.
                Dim Log As Boolean = False
                ' Only a card whose SyncCS maps to _NEW or _SPE is copied into a wcfFidelity. For
                ' any other marker wcfFid stays Nothing, and the service is still called, with no
                ' card to save.
                Select Case SyncManager.GetTipoSyncValore(SyncCS)
                    Case TipoSync._NEW, TipoSync._SPE
                        wcfFid = New DorvoRio.SalvaDocumenti.wcfFidelity
                        wcfFid.CAP = CAP
                        wcfFid.Cellulare = Cellulare
                        wcfFid.Citta = Citta
                        wcfFid.CodiceCard = Codice
                        wcfFid.CodiceCircuito = Circuito
                        wcfFid.DataNascita = Nascita
                        wcfFid.Email = EMail
                        wcfFid.IDCliente = IDCliente
                        wcfFid.Indirizzo = Indirizzo
                        wcfFid.Note = Note
                        wcfFid.Paese = Paese
                        wcfFid.Provincia = Provincia
                        wcfFid.RagioneSociale = RagioneSociale
                        wcfFid.Sesso = Sesso
                        wcfFid.Stato = Stato
                        wcfFid.SyncCS = SyncCS
                        wcfFid.Telefono = Telefono
                        wcfFid.FineValidita = FineValidita
                    Case Else
                        wcfFid = Nothing
                End Select
                Try
                    If Log Then MyLog.SystemDebug("SalvaFidelityNelWeb", "Inizio Salvataggio")
                    ' Passes Nothing for the movement, so this call carries at most the card. No
                    ' endpoint address or credentials are set on this client before the call. A
                    ' result other than the three handled cases is not logged.
                    Select Case serviceClient.SalvaMovimentiFidelity(wcfFid, Nothing)
                        Case DorvoRio.SalvaDocumenti.WCFrisultato.STRUTTURADATINONCORRETTA
                            MyLog.SystemError("Fidelity", "Errore nel salvataggio del Fidelity NEL WEB: struttura dati non corretta, Codice/Circutio: " & Codice & "/" & Circuito)
                        Case DorvoRio.SalvaDocumenti.WCFrisultato.ERRORE, DorvoRio.SalvaDocumenti.WCFrisultato.ERRORESERVER
                            MyLog.SystemError("Fidelity", "Errore nel salvataggio del Fidelity NEL WEB, Codice/Circutio: " & Codice & "/" & Circuito)
                        Case DorvoRio.SalvaDocumenti.WCFrisultato.OK
                            ' The card is marked _RIC only when it was built and sent; a Nothing
                            ' wcfFid leaves the stored marker untouched.
                            If Not wcfFid Is Nothing Then PromozioniManager.CambiaStatoFidelitySync(wcfFid.CodiceCard, wcfFid.CodiceCircuito, SyncManager.GetValoreTipoSync(TipoSync._RIC))
                            If Log Then MyLog.SystemDebug("SalvaMovimentiFidelityNelWeb", "Operazione effettuata")
                    End Select
                Catch ex As Exception
                    MyLog.SystemError("Fidelity", "Errore nel salvataggio della Fidelity NEL WEB, Codice/Circutio: " & Codice & "/" & Circuito, ex)
                Finally
                    ' Close can throw on a faulted channel; Abort then releases the channel, so
                    ' cleanup does not replace the outcome already logged.
                    Try
                        serviceClient.Close()
                    Catch ex1 As Exception
                        serviceClient.Abort()
                    End Try
                End Try
            End Sub

        End Class

    End Class
End Namespace
