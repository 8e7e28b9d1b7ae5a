Imports System.Data.Common
Imports System.Threading
Imports System.Transactions
Imports DorvoRio.fendalia.common

Namespace Manager
Partial Public Class ScontrinoManager


    Partial Public Class Scontrino
        ' Istanza di alcuni Manager obbligati per chiarmare determinati metodi (se il metodo è statico non serve passare un'istanza!!)
        Private NGMng As NegoziManager
        Private SCMng As ScontrinoManager

        '' Propriet dello Scontrino
        ''' Identificativo Univoco dello scontrino generato dal server
        Public IDScontrinoTServer As Integer
        ''' Identificativo Univoco dello scontrino generato dal client
        Public IDScontrinoTClient As Integer
        ''' Identificativo Univoco del negozio a cui lo scontrino  associato
        Public IDNegozio As String
        ''' Identificativo dell'operatore che ha effettuato il login e che ha operato la vendita.
        Public IDOperatore As Integer
        ''' Numero dello scontrino fiscale dettato dal server fiscale a cui  collegato lo scontrino
        Public NumeroScFiscale As Integer
        ''' Numero dello scontrino fiscale assegnato dalla cassa client. Attualmente  obsoleto ed equivalente al NumeroScFiscale.
        Public NumeroCassa As Integer
        ''' Data dello scontrino
        Public Data As DateTime
        ''' Sconto totale effettuato sullo scontrino
        Public Sconto As Decimal
        ''' Deduzione complessiva applicata sullo scontrino
        Public Deduzione As Decimal
        ''' Importo del venduto della vendita
        Public Totale As Decimal
        ''' Importo totale del denaro versato dal cliente
        Public TotaleVersato As Decimal
        ''' Importo del resto che il cliente porta a casa alla fine della vendita
        Public Resto As Decimal
        ''' Importo del reso rimborsato al cliente in caso di annullo per reso integrale o parziale
        Public TotaleReso As Decimal
        ''' Stringa che identifica l'origine del numero di scontrino fiscale (in quale cassa  stata effettuata la vendita)
        Public OrigineNumFiscale As String
        ''' Importo del denaro versato dal cliente in contanti
        Public VersatoCONT As Decimal
        ''' Importo del denaro versato dal cliente in bancomat
        Public VersatoPOS As Decimal
        ''' Importo del denaro versato dal cliente in carta di credito
        Public VersatoCARTA As Decimal
        ''' Importo del denaro versato dal cliente in assegni
        Public VersatoASSEGNI As Decimal
        ''' Importo del denaro versato dal cliente in altre modalit di pagamento
        Public VersatoALTRO As Decimal
        ''' Codice Identificativo Univoco della carta clienti utilizzata dallo scontrino [CODICE A BARRE A TRE O QUATTRO CIFRE]
        Public CodiceCard As String
        ''' Fascia di sconto applicata automaticamente sullo scontrino che deriva in automatico dai prezzi degli articoli
        Public FasciaPrezzo As Integer
        ''' Sara utilizzato in caso di nota credito
        Public Stato As StatoScontrino
        ''' Ultimo anno applicabile su uno degli articoli acquistati sullo scontrino
        Public Anno As String
        ''' Ultima stagione applicabile su uno degli articoli acquistati sullo scontrino
        Public Stagione As String
        ''' Identifica il cliente che ha effettura ka vendita
        Public IDCliente As Integer
        ''' Stringa utilizzata per sapere lo stato del record di database rispetto a chi sta gestendo le chiusure. (Es: ELI, INS, UPD)
        Public SyncCS As String
        ''' Inidica un messaggio particoalre chh l'operatore di negozio ritiene opportuno appuntare sullo scontrino
        Public Note As String

        '' Proprieta di Gestione delscontrino
        ''' Identifica il Nome dell'utente che ha inserito lo scontrino
        Private UserIns As String
        ''' Data di inserimento dell'utente nel sistema
        Private DataIns As DateTime
        ''' Identifica il Nome dell'utente che ha modificato lo scontrino per l'ultima volta
        Private UserMod As String
        ''' Data dell'ultima modifica dell'utente nel sistema
        Private DataMod As Nullable(Of DateTime)

        '' Provenienza dello Scontrino
        ''' Identifica il tipo di applicativo che ha aperto lo Scontrino (Es: SERVER o CLIENT)
        Private OrigineScontrino As MovimentiManager.TipoChiamante

        '' Dettaglio delle Righe
        ''' Equivalente a List(Of RigaScontrino) costituisce le righe dettaglio dell'Scontrino.
        ''' Per aggiungere una riga ad uno scnontrino bisogna usare esclusivamente il metodo AggiungiRiga()
        Public Righe As List(Of Riga)

        '' Dettaglio delle Promozioni
        Public Promo As List(Of PromoScontrinoManager.PromoScontrino)

        ''' Tenere traccia dell'utlimo importo positivo (es: di VEN) aggiunto alle righe. Serve per sapere il totale da abbuonare al cliente
        Private ImportoTotaleVenduto As Decimal
        ''' Identificativo dell'Ultima riga dello scontrino inserita. Serve a tener traccia dell'utlima riga inserita per futuri annulli parziali dello scontrino
        Private UltimaRigaVenduto As Decimal

        ''' Detienne la deduzione massima equivalente che questo scontrino esegue sulle sue righe.
        Friend DeduzioneTotaleSuRighe As Decimal

        Public NumeroChiusura As Int32
        Public CodiceLotteria As String

        'Implementiamo degli eventi per aggiornare una progress bar durante il salvataggio
        'cosi riusciamo a far vedere il salvataggio che avviene in tempo reale
        Public Delegate Sub SalvataggioInCorsoEventHandler(ByVal Avanzamento As Integer, ByVal Totale As Integer)
        Public Delegate Sub SalvataggioCompletatoEventHandler()
        Public Event SalvataggioInCorso As SalvataggioInCorsoEventHandler
        Public Event SalvataggioCompletato As SalvataggioCompletatoEventHandler


        Private cmdInsertT As DbCommand
        Private cmdLoadIDTNegozio As DbCommand

        ''Viene richiamato per il salvataggio in DB dello Scontrino [Modalita] rappresenta l'origine dello scontrino (Server o Client)
        Public Sub Salva(ByVal Modalita As String, ByVal dtaAzione As DateTime, Optional ByVal ForzaNuovoScontrino As Boolean = False, Optional ByVal blnAccreditaPromozioni As Boolean = True)
            Dim LockMessage As String = ""
            ' Always False here. Set it to True to write the step logs below.
            Dim chkDrawDebug As Boolean = False
            Dim Count As Integer = 0   ' Contatore dei passaggi per il log di debug


            ' Built before anything can fail so that the error messages below name the store and
            ' the client receipt.
            LockMessage = IDNegozio & "_" & IDScontrinoTClient.ToString
            If (chkDrawDebug) Then MyLog.SystemInfo("SalvaScontrino", "Salvataggio Scontrino: " & Now() & " !! IDSCONTRINOTSERVER: " & IDScontrinoTServer)
            NGMng = New NegoziManager
            ' Checked before the Try, so a missing or unknown store raises
            ' NegozioNonCodificato_Exception unwrapped and no progress event is raised.
            If IDNegozio Is Nothing OrElse NGMng.leggiNegozio(IDNegozio) Is Nothing Then
                NGMng = Nothing
                Throw New NegozioNonCodificato_Exception("Negozio " & IDNegozio & " non definito")
            End If
            NGMng = Nothing

            Try
                ' strOrigine chooses which earlier copies are looked up. If the first line's
                ' SyncCS contains "SER" it becomes "SERVER", any other non-empty SyncCS makes it
                ' "CLIENT", and an empty one keeps Modalita. With no lines Righe(0) throws, and
                ' the Catch below logs and rethrows, so an empty receipt is never saved.
                Dim strOrigine As String = Modalita

                'Se il chiamante è il server e lo scontrino è gestito dal client
                ' devo dare priorità al check in fine di non pesature anche qualli venduti dal client
                If Not (Righe(0) Is Nothing) AndAlso Not (Righe(0).SyncCS = "") AndAlso Righe(0).SyncCS.Contains("SER") Then
                    strOrigine = "SERVER"
                ElseIf Not (Righe(0) Is Nothing) AndAlso Not (Righe(0).SyncCS = "") Then
                    strOrigine = "CLIENT"
                End If
                'Procedo alla cancellazione di eventuali righe di dettaglio dello scontrino (dovrei incontrare le righe più basse del livello di identificazione che stò analizzando)
                Dim lstOfScontrino As List(Of Integer) = Nothing
                Dim result As List(Of Integer) = Nothing
                ' Earlier saved copies of this client receipt are looked up with the current
                ' IDScontrinoTClient before the scope below is opened, and deleted inside it before
                ' the new copy is inserted, so a re-save replaces them.
                lstOfScontrino = SCMng.LoadIDTServerNegozio(IDNegozio, IDScontrinoTClient, strOrigine)
                result = lstOfScontrino

                'Inserisco Prima la riga di Testata
                Count += 1                   ' Count = 1
                If chkDrawDebug Then MyLog.SystemInfo("ScontriniSalvaDEBUG", Count)
                ' The deletion of the earlier copies, header, promotions and lines commit together
                ' only when scope.Complete runs. An exception before it leaves the scope
                ' incomplete, and its disposal rolls all of them back.
                Using scope As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                    If Not lstOfScontrino Is Nothing Then
                        For Each locIDTScontrino As Integer In lstOfScontrino
                            SCMng.CancellaScontrino(locIDTScontrino, False, blnAccreditaPromozioni)
                            ' DoEvents lets the form repaint between steps. It also processes pending
                            ' input, so UI event handlers can run in the middle of the save.
                            My.Application.DoEvents()
                        Next
                    End If
                    lstOfScontrino = Nothing

                    Dim TotaliTurni As Integer = 0
                    Dim Corrente As Integer = 0
                    Dim CorrenteNotificato As Integer = 0


                    Count += 1                  ' Count = 2
                    If chkDrawDebug Then MyLog.SystemInfo("ScontriniSalvaDEBUG", Count)
                    If Modalita.ToUpper = "SERVER" Then
                        OrigineScontrino = MovimentiManager.TipoChiamante.Server
                    Else
                        OrigineScontrino = MovimentiManager.TipoChiamante.Client
                    End If
                    Count += 1                   ' Count = 3
                    If chkDrawDebug Then MyLog.SystemInfo("ScontriniSalvaDEBUG", Count)
                    ' Clearing happens after the lookup above, so the old copies are still found
                    ' and removed. SalvaTestata then gives the header a fresh IDScontrinoTClient
                    ' equal to the new server ID and, in client mode, SyncCS "NEW".
                    If ForzaNuovoScontrino Then
                        IDScontrinoTClient = 0
                        SyncCS = ""
                    End If
                    Count += 1                   ' Count = 4
                    If chkDrawDebug Then MyLog.SystemInfo("ScontriniSALVADEBUG", "SalvaTestata " & Count)
                    If chkDrawDebug Then MyLog.SystemInfo("SalvaScontrino", "Salvataggio Testata Scontrino: ")
                    SalvaTestata(Modalita, dtaAzione, SyncCS, blnAccreditaPromozioni)
                    If chkDrawDebug Then MyLog.SystemInfo("SalvaScontrino", "FINE --- Salvataggio Testata Scontrino: ")


                    ' The header counts as one step, so the total is the number of lines plus one,
                    ' and step 1 means the header is saved.
                    RaiseEvent SalvataggioInCorso(1, Righe.Count + 1)
                    My.Application.DoEvents()

                    ' Rebuilt because SalvaTestata fills IDScontrinoTClient when it was 0, so
                    ' error messages name the saved ID.
                    LockMessage = IDNegozio & "_" & (IDScontrinoTClient.ToString)

                    ' Progress is reported about once every hundredth of the lines. Righe.Count /
                    ' 100 is a Double and CInt rounds half to even, so 250 lines give 2, 350 give
                    ' 4, and 50 lines or fewer give 0, which the next line raises to 1 so that
                    ' every line reports.
                    TotaliTurni = CInt(Righe.Count / 100)
                    If TotaliTurni < 1 Then TotaliTurni = 1

                    Count += 1  ' Count = 5
                    If chkDrawDebug Then MyLog.SystemInfo("ScontriniDEBUG", "Inizio Righe " & Count)
                    For Each RigaScontrino As Riga In Righe
                        'Inserisco la rige di dettaglio dello scontrino

                        If ForzaNuovoScontrino Then
                            RigaScontrino.IDScontrinoDClient = 0
                            RigaScontrino.SyncCS = ""
                        End If
                        If chkDrawDebug Then MyLog.SystemInfo("SalvaScontrino", "Salvataggio Riga")
                        RigaScontrino.Salva(Me, Modalita, dtaAzione, RigaScontrino.SyncCS)
                        If chkDrawDebug Then MyLog.SystemInfo("SalvaScontrino", "FINE ---- Salvataggio Riga")
                        Corrente += 1
                        If (Corrente - CorrenteNotificato) >= TotaliTurni Then
                            ' Corrente + 1 because step 1 was the header.
                            RaiseEvent SalvataggioInCorso(Corrente + 1, Righe.Count + 1)
                            CorrenteNotificato = Corrente
                        End If

                        My.Application.DoEvents()
                    Next RigaScontrino
                    Count += 1 ' Count = 6
                    If chkDrawDebug Then MyLog.SystemInfo("ScontriniDEBUG", Count)

                    scope.Complete()
                End Using
            Catch ex As Exception
                MyLog.SystemError("Scontrino", "Inserimento Scontrino " & LockMessage & " non riuscito.", ex)
                Throw New Exception("Inserimento dati Scontrino " & LockMessage & " non riuscito.", ex)
            Finally
                ' Runs on failure too, so the progress bar always reaches its total.
                ' SalvataggioCompletato is raised only on success.
                RaiseEvent SalvataggioInCorso(Righe.Count + 1, Righe.Count + 1)
            End Try

            ' This checks the configured mode, not the Modalita argument. It is reached only after
            ' the transaction committed, because a failed save rethrows above, so the web copy
            ' never starts for an unsaved receipt.
            If CFGManager.Modalita <> "SERVER" Then
                Count += 1
                If chkDrawDebug Then MyLog.SystemInfo("ScontriniDEBUG", "Inizio con il Web " & Count)
                Try
                    Dim locThread As New Thread(AddressOf SalvaScontrinoNelWeb)
                    ' A background thread does not keep the process alive, so a web copy still
                    ' running when the application exits is stopped.
                    locThread.IsBackground = True
                    SCMng.myLstOfThread.Add(locThread)
                    locThread.Start()
                Catch ex As Exception
                    MyLog.SystemError("Scontrino", "Errore nella generazione del Thread per il Web", ex)
                End Try
            End If
            ' Raised without waiting for the web copy to finish.
            RaiseEvent SalvataggioCompletato()

            Count += 1
            If chkDrawDebug Then MyLog.SystemInfo("ScontriniDEBUG", Count)
        End Sub

        Private Sub Scontrino_SalvataggioCompletato() Handles Me.SalvataggioCompletato

        End Sub

        ' Aggiunge una riga al dettaglio dello Scontrino.
        ' Ogni volta che si riceve una riga si gestisce il riavvio in automatico del contatore (di 1 per ogni Scontrino)
        Public Sub AggiungiRiga(ByVal IdArticolo As String, ByVal Prezzo As Decimal, ByVal Quantita As Decimal, Optional ByVal Sconto As Decimal = 0, Optional ByVal Deduzione As Decimal = 0, Optional ByVal Importo As Decimal = 0, Optional ByVal TipoAzione As ScontrinoManager.TipoVendita = ScontrinoManager.TipoVendita.VEN, Optional ByVal Note As String = "", Optional ByVal Stato As StatoScontrino = StatoScontrino.AT, Optional ByVal IDScontrinoDServer As Integer = 0, Optional ByVal Sync As String = "", Optional ByVal Categoria As Int64 = 0, Optional ByVal Peso As Decimal = 1, Optional ByVal FasciaPrezzo As Integer = 0, Optional ByVal PrezzoArt As Decimal = 0, Optional ByVal CostoArt As Decimal = 0, Optional ByVal PrezzoFascia As Decimal = 0, Optional ByVal AnnoArt As String = "", Optional ByVal StagioneArt As String = "", Optional ByVal codiceIva As String = "", Optional ByVal IDOperatore As Integer = 0, Optional ByVal IDNegozio As String = Nothing, Optional ByVal DataScontrino As DateTime = Nothing, Optional ByVal IDNegozioScReso As Object = Nothing, Optional ByVal NumCassaScReso As Object = Nothing, Optional ByVal DataScReso As Object = Nothing, Optional ByVal NumScReso As Object = Nothing, Optional ByVal NumChiusuraScReso As Object = Nothing, Optional ByVal NumMatricolaRT As Object = Nothing)

            Try

                ' Each line gets a 1-based progressive number equal to its position, so the third
                ' line added gets 3. Numbering relies on every line being added through this
                ' method.
                Righe.Add(New Riga(IdArticolo, Prezzo, Quantita, Sconto, Deduzione, Importo, TipoAzione, Note, Stato, IDScontrinoDServer, Sync, Righe.Count + 1, Categoria, Peso, FasciaPrezzo, PrezzoArt, CostoArt, PrezzoFascia, AnnoArt, StagioneArt, codiceIva, IDOperatore, IDNegozio, DataScontrino, IDNegozioScReso, NumCassaScReso, DataScReso, NumScReso, NumChiusuraScReso, NumMatricolaRT))
                ' Only sale (VEN) lines add to ImportoTotaleVenduto. UltimaRigaVenduto keeps the
                ' 1-based position of the last sale line, for example 4 when the fourth line added
                ' is a VEN.
                If TipoAzione = ScontrinoManager.TipoVendita.VEN Then
                    ImportoTotaleVenduto += Importo
                    UltimaRigaVenduto = Righe.Count
                End If

            Catch ex As Exception
                MyLog.SystemError("Scontrino", "Errore in inserimento riga ", ex)
                Throw New Exception("Errore in inserimento riga", ex)
            End Try
        End Sub

        Private Sub SalvaTestata(ByVal Modalita As String, ByVal dtaAzione As DateTime, Optional ByVal CurrSync As String = "", Optional ByVal blnAccreditaPromozioni As Boolean = True)
            Dim objListaPromozioni As List(Of PromoScontrinoManager.PromoScontrino) = New List(Of PromoScontrinoManager.PromoScontrino)


            Dim PromoMng As PromoScontrinoManager = New PromoScontrinoManager()

            Try

                ' Controllo se gi scaricato dal client e devo aprirne uno nuovo

                IDScontrinoTServer = ContatoreManager.getInstance.getLngContatore(SQLDatabase.getDefaultOpenConnection(), "ScontrinoT")
                ' A client ID of 0 means none was assigned, so the new server ID is reused as the
                ' client ID.
                If IDScontrinoTClient = 0 Then IDScontrinoTClient = IDScontrinoTServer
                ' Date.MinValue is the default for an unset date and is replaced by the current
                ' time.
                If Data.Equals(Date.MinValue) Then Data = Now()
                ' Insert and modify data are both set to this action, because the header is always
                ' written as a new row.
                UserIns = CurrentUser.GetInstance.Nome
                DataIns = dtaAzione
                UserMod = CurrentUser.GetInstance.Nome
                DataMod = dtaAzione


                ' On the server, client states NEW and SPE become RIC, NEWELI and CAN become ELI,
                ' and anything else becomes SERVER. On the client an empty state becomes NEW and
                ' any other state is kept.
                If Modalita.ToUpper() = "SERVER" Then
                    Select Case CurrSync
                        Case "NEW", "SPE"
                            SyncCS = "RIC"
                        Case "NEWELI", "CAN"
                            SyncCS = "ELI"
                        Case Else
                            SyncCS = "SERVER"
                    End Select
                Else
                    Select Case CurrSync
                        Case ""
                            SyncCS = "NEW"
                        Case Else
                            SyncCS = CurrSync
                    End Select
                End If    '' Da vedere cosa fare se ['Client' e sta inserendo Turni vecchi (questo non dovrebbe accadere)]

                Me.cmdInsertT.Parameters("@IDScontrinoTServer").Value = IDScontrinoTServer
                Me.cmdInsertT.Parameters("@IDScontrinoTClient").Value = IDScontrinoTClient
                Me.cmdInsertT.Parameters("@IDNegozio").Value = Me.IDNegozio
                Me.cmdInsertT.Parameters("@IDOperatore").Value = Me.IDOperatore
                Me.cmdInsertT.Parameters("@NumeroScontrinoCassa").Value = Me.NumeroScFiscale
                Me.cmdInsertT.Parameters("@Cassa").Value = Me.NumeroCassa
                Me.cmdInsertT.Parameters("@Data").Value = Me.Data
                Me.cmdInsertT.Parameters("@Sconto").Value = Me.Sconto
                Me.cmdInsertT.Parameters("@Deduzione").Value = Me.Deduzione
                Me.cmdInsertT.Parameters("@Totale").Value = Me.Totale
                Me.cmdInsertT.Parameters("@TotaleVersato").Value = Me.TotaleVersato
                Me.cmdInsertT.Parameters("@Resto").Value = Me.Resto
                Me.cmdInsertT.Parameters("@TipoPagamento").Value = Me.OrigineNumFiscale
                Me.cmdInsertT.Parameters("@VersatoCONT").Value = Me.VersatoCONT
                Me.cmdInsertT.Parameters("@VersatoPOS").Value = Me.VersatoPOS
                Me.cmdInsertT.Parameters("@VersatoCARTA").Value = Me.VersatoCARTA
                Me.cmdInsertT.Parameters("@VersatoASSEGNI").Value = Me.VersatoASSEGNI
                Me.cmdInsertT.Parameters("@VersatoALTRO").Value = Me.VersatoALTRO
                Me.cmdInsertT.Parameters("@Stato").Value = Me.Stato ' <- sar utilizzato se si implementerano le note credito
                ' A missing card code is stored as an empty string.
                Me.cmdInsertT.Parameters("@CodiceCard").Value = IIf(Me.CodiceCard Is Nothing, "", Me.CodiceCard).ToString
                Me.cmdInsertT.Parameters("@FasciaPrezzo").Value = Me.FasciaPrezzo
                Me.cmdInsertT.Parameters("@Anno").Value = Me.Anno
                Me.cmdInsertT.Parameters("@Stagione").Value = Me.Stagione
                Me.cmdInsertT.Parameters("@SyncCS").Value = SyncCS

                ' 0 means no customer, so the column gets NULL.
                If Me.IDCliente <> 0 Then
                    Me.cmdInsertT.Parameters("@IDCliente").Value = Me.IDCliente
                Else
                    Me.cmdInsertT.Parameters("@IDCliente").Value = DBNull.Value
                End If

                Me.cmdInsertT.Parameters("@Note").Value = Me.Note
                Me.cmdInsertT.Parameters("@Chiusura").Value = Me.NumeroChiusura
                Me.cmdInsertT.Parameters("@CodLotteria").Value = Me.CodiceLotteria

                Me.cmdInsertT.Parameters("@UserIns").Value = Me.UserIns
                Me.cmdInsertT.Parameters("@DataIns").Value = Me.DataIns
                Me.cmdInsertT.Parameters("@UserMod").Value = Me.UserMod
                Me.cmdInsertT.Parameters("@DataMod").Value = Me.DataMod


                ' Required joins the ambient transaction opened in Salva, so Complete here does
                ' not commit anything on its own. The outer scope decides.
                Using objTR As TransactionScope = New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)

                    ' A connection opened inside the scope enlists in the ambient transaction.
                    Using objConn As DbConnection = SQLDatabase.getNewOpenConnection()
                        Me.cmdInsertT.Connection = objConn
                        Me.cmdInsertT.ExecuteNonQuery()

                        For Each objPromo As PromoScontrinoManager.PromoScontrino In Promo

                            objListaPromozioni.Add(objPromo)

                        Next

                        ' Called after the header insert, with the new IDScontrinoTServer already
                        ' set on Me.
                        PromoMng.InserisciPromoInScontrino(Me, objListaPromozioni, blnAccreditaPromozioni)
                    End Using

                    objTR.Complete()
                End Using

            Catch ex As Exception
                ' Not logged here, because Salva logs the wrapped exception.
                Throw New Exception("Errore in SalvaTestata Scontrino.", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Returns 0 when the query gives no row or a NULL first column.
        ''' </summary>
        Public Function UltimoIDScontrinoNegozio(ByVal IDNegozio As String) As Integer
            Dim objReader As DbDataReader = Nothing
            Dim intUltimoID As Integer
            Try
                Using objLoadConn As DbConnection = SQLDatabase.getNewOpenConnection()
                    cmdLoadIDTNegozio.Connection = objLoadConn
                    Me.cmdLoadIDTNegozio.Parameters("@IDNegozio").Value = IDNegozio
                    objReader = Me.cmdLoadIDTNegozio.ExecuteReader

                    If objReader.Read() Then
                        If (Not objReader(0) Is DBNull.Value) Then
                            intUltimoID = CInt(objReader(0))
                        End If
                    End If

                    objReader.Close()
                End Using
                Return intUltimoID
            Catch ex As Exception
                MyLog.SystemError("Scontrino", "Errore in recupero dati ultimo Scontrino negozio " & IDNegozio, ex)
                Throw New Exception("Errore in recupero dati ultimo Scontrino negozio " & IDNegozio, ex)
            Finally
                ' Closes the reader even when the query throws.
                If Not objReader Is Nothing Then
                    If Not objReader.IsClosed Then objReader.Close()
                    objReader = Nothing
                End If
            End Try
        End Function

        Public Sub New(ByVal Negozio As String, ByVal TotaleVersato As Decimal, ByRef lstOfThread As List(Of Thread), Optional ByVal Totale As Decimal = 0, Optional ByVal Sconto As Decimal = 0, Optional ByVal Deduzione As Decimal = 0, Optional ByVal Resto As Decimal = 0, Optional ByVal VersatoCONT As Decimal = 0, Optional ByVal VersatoPOS As Decimal = 0, Optional ByVal VersatoCARTA As Decimal = 0, Optional ByVal VersatoASSEGNO As Decimal = 0, Optional ByVal VersatoALTRO As Decimal = 0, Optional ByVal NScontrinoFiscale As Integer = 0, Optional ByVal Cassa As Integer = 0, Optional ByVal OrigineNumFiscale As String = Nothing, Optional ByVal Data As DateTime = Nothing, Optional ByVal Operatore As Integer = 0, Optional ByVal IDScontrinoClient As Integer = 0, Optional ByVal IDScontrinoServer As Integer = 0, Optional ByVal Stato As StatoScontrino = StatoScontrino.AT, Optional ByVal CodiceCard As String = "", Optional ByVal FasciaPrezzo As Integer = 0, Optional ByVal Anno As String = Nothing, Optional ByVal stagione As String = Nothing, Optional ByVal SyncCS As String = "", Optional ByVal IDCliente As Integer = 0, Optional ByVal Note As String = "", Optional ByVal totaleReso As Decimal = 0, Optional ByVal appNumeroChiusura As Integer = 0, Optional ByVal appCodiceLotteria As String = "")

            Me.OrigineNumFiscale = "" : Me.Note = "" : Me.OrigineScontrino = MovimentiManager.TipoChiamante.Server
            Me.IDNegozio = Negozio : Me.TotaleVersato = TotaleVersato : Me.Totale = Totale
            Me.Sconto = Sconto : Me.Deduzione = Deduzione : Me.Resto = Resto : Me.VersatoCONT = VersatoCONT
            Me.VersatoPOS = VersatoPOS : Me.VersatoCARTA = VersatoCARTA : Me.VersatoASSEGNI = VersatoASSEGNO
            Me.VersatoALTRO = VersatoALTRO : Me.NumeroScFiscale = NScontrinoFiscale : Me.NumeroCassa = Cassa
            ' An omitted Data arrives as Date.MinValue and becomes the current time.
            Me.OrigineNumFiscale = OrigineNumFiscale : If Data.Equals(Date.MinValue) Then Me.Data = Now() Else Me.Data = Data
            ' Anno takes characters 5 and 6 of CFGManager.StagioneCorrente, and Stagione takes its
            ' first character. When Anno is omitted, StagioneCorrente must have at least 6
            ' characters or Substring throws.
            If Anno Is Nothing Then Me.Anno = CFGManager.StagioneCorrente.Substring(4, 2) Else Me.Anno = Anno
            If stagione Is Nothing Then Me.Stagione = CFGManager.StagioneCorrente.Substring(0, 1) Else Me.Stagione = stagione
            Me.SyncCS = SyncCS : Me.IDOperatore = Operatore : Me.IDScontrinoTClient = IDScontrinoClient
            Me.IDScontrinoTServer = IDScontrinoServer : Me.Stato = Stato : Me.CodiceCard = CodiceCard : Me.IDCliente = IDCliente
            Me.Note = Note : Me.FasciaPrezzo = FasciaPrezzo
            Me.DeduzioneTotaleSuRighe = 0 : Me.ImportoTotaleVenduto = 0 : Me.TotaleReso = totaleReso : Me.NumeroChiusura = appNumeroChiusura
            Me.CodiceLotteria = appCodiceLotteria
            init(lstOfThread)


        End Sub


        ''' Stato dello scontrino e delle sue righe: AT attivo, AN annullato, EL eliminato; la chiusura
        ''' di giornata (Tirella) porta AT a CH, AN a CH_AN ed EL a CH_EL. Nel DB si scrive il nome.
        Public Enum StatoScontrino
            AT = 0
            AN = 1
            EL = 2
            CH = 3
            CH_AN = 4
            CH_EL = 5
        End Enum

        ''' Tipi di pagamento. frmPagamentoScontrino usa le sigle, i driver delle casse i nomi estesi:
        ''' ogni nome esteso ha lo stesso valore della sua sigla (Altro e ALTRO sono lo stesso nome).
        Public Enum TipoPagamento
            CONT = 0
            POS = 1
            CARTA = 2
            ASSEG = 3
            ALTRO = 4
            Contante = CONT
            Bancomat = POS
            CartaCredito = CARTA
            Assegni = ASSEG
        End Enum

        ''' Tipo della riga come lo stampano le casse fiscali; deriva dalla TipoAzione della riga.
        Public Enum TipoVendita
            Vendita
            Reso
            Omaggio
            CapoVendita
            ReturnMerce
            ScontoMerce
        End Enum

        ''' Un pagamento dello scontrino: il tipo e l'importo versato con quel tipo.
        Public Class Pagamento
            Public TipoPagamento As TipoPagamento
            Public ImportoVersato As Decimal
            Public Sub New(ByVal Tipo As TipoPagamento, ByVal Importo As Decimal)
                TipoPagamento = Tipo : ImportoVersato = Importo
            End Sub
        End Class

        ''' I pagamenti con importo versato diverso da zero, nell'ordine contanti, bancomat, carta,
        ''' assegni, altro. Vuota se non è stato registrato alcun versamento.
        Public ReadOnly Property Pagamenti() As List(Of Pagamento)
            Get
                Dim lst As New List(Of Pagamento)
                If VersatoCONT <> 0 Then lst.Add(New Pagamento(TipoPagamento.CONT, VersatoCONT))
                If VersatoPOS <> 0 Then lst.Add(New Pagamento(TipoPagamento.POS, VersatoPOS))
                If VersatoCARTA <> 0 Then lst.Add(New Pagamento(TipoPagamento.CARTA, VersatoCARTA))
                If VersatoASSEGNI <> 0 Then lst.Add(New Pagamento(TipoPagamento.ASSEG, VersatoASSEGNI))
                If VersatoALTRO <> 0 Then lst.Add(New Pagamento(TipoPagamento.ALTRO, VersatoALTRO))
                Return lst
            End Get
        End Property

        ''' Importo da pagare: il totale, che la vista salva già al netto della deduzione sullo scontrino.
        Public ReadOnly Property TotaleFinale() As Decimal
            Get
                Return Totale
            End Get
        End Property

        ''' Somma di prezzo per quantità delle righe, prima di sconti e deduzioni; i resi sottraggono,
        ''' gli omaggi non contano.
        Public ReadOnly Property TotaleSenzaSconto() As Decimal
            Get
                Dim tot As Decimal = 0
                For Each r As Riga In Righe
                    Select Case r.TipoAzione
                        Case ScontrinoManager.TipoVendita.RES : tot -= Math.Abs(r.Prezzo * r.Quantita)
                        Case ScontrinoManager.TipoVendita.OMG
                        Case Else : tot += r.Prezzo * r.Quantita
                    End Select
                Next
                Return tot
            End Get
        End Property

        ''' Numero fiscale dato dalla cassa (NumeroScFiscale).
        Public Property Numero() As Integer
            Get
                Return NumeroScFiscale
            End Get
            Set(ByVal value As Integer)
                NumeroScFiscale = value
            End Set
        End Property

        ''' Numero di chiusura della cassa fiscale (NumeroChiusura).
        Public Property Chiusura() As Integer
            Get
                Return NumeroChiusura
            End Get
            Set(ByVal value As Integer)
                NumeroChiusura = value
            End Set
        End Property

        ''' Numero dello scontrino fiscale, salvato nella colonna NumeroScontrinoCassa.
        Public ReadOnly Property NumeroScontrinoCassa() As Integer
            Get
                Return NumeroScFiscale
            End Get
        End Property

        ''' Vero se lo scontrino ha righe e sono tutte di reso.
        Public ReadOnly Property SoloRigheDiReso() As Boolean
            Get
                If Righe.Count = 0 Then Return False
                For Each r As Riga In Righe
                    If r.TipoAzione <> ScontrinoManager.TipoVendita.RES Then Return False
                Next
                Return True
            End Get
        End Property

        ''' Importo di una riga: quantità per prezzo, meno lo sconto in percentuale, meno la deduzione.
        ''' Un omaggio (OMG) vale 0, un reso (RES) è negativo. Con Arrotonda si arrotonda a due decimali.
        Public Shared Function CalcolaImporto(ByVal Quantita As Decimal, ByVal Prezzo As Decimal, ByVal Sconto As Decimal, ByVal Deduzione As Decimal, ByVal TipoAzione As String, ByVal Arrotonda As Boolean) As Decimal
            Dim imp As Decimal = Quantita * Prezzo * (100 - Sconto) / 100 - Deduzione
            Select Case TipoAzione
                Case "OMG" : imp = 0
                Case "RES" : imp = -Math.Abs(imp)
            End Select
            If Arrotonda Then imp = Math.Round(imp, 2, MidpointRounding.AwayFromZero)
            Return imp
        End Function

        ''' Differenza fra l'importo arrotondato e quello esatto di una vendita.
        Public Shared Function CalcolaApprossimazione(ByVal Quantita As Decimal, ByVal Prezzo As Decimal, ByVal Sconto As Decimal, ByVal Deduzione As Decimal) As Decimal
            Return CalcolaImporto(Quantita, Prezzo, Sconto, Deduzione, "VEN", True) - CalcolaImporto(Quantita, Prezzo, Sconto, Deduzione, "VEN", False)
        End Function

        ''' Configurazione dei reparti letta da Generale.xml (nodo configuration).
        Public Class Reparti
            Public ReadOnly Configurazione As Xml.XmlNode
            Public Sub New(ByVal Nodo As Xml.XmlNode)
                Configurazione = Nodo
            End Sub
        End Class

        Private Sub init(ByRef lstOfThread As List(Of Thread))
            SCMng = New ScontrinoManager(lstOfThread)
            Righe = New List(Of Riga)
            Promo = New List(Of PromoScontrinoManager.PromoScontrino)

            cmdInsertT = MyCastDB.NuovoCommand("INSERT INTO ScontrinoT ([IDScontrinoTServer],[IDScontrinoTClient],[IDNegozio],[IDOperatore]," & _
                "[NumeroScontrinoCassa],[NumeroCassa],[Data],[Sconto],[Deduzione],[Totale],[TotaleVersato],[Resto],[TipoPagamento]," & _
                "[VersatoCONT],[VersatoPOS],[VersatoCARTA],[VersatoASSEGNI],[VersatoALTRO],[Stato],[CodiceCard],[FasciaPrezzo],[Anno]," & _
                "[Stagione],[SyncCS],[IDCliente],[Note],[Chiusura],[CodLotteria],[UserIns],[DataIns],[UserMod],[DataMod]) VALUES " & _
                "(@IDScontrinoTServer,@IDScontrinoTClient,@IDNegozio,@IDOperatore,@NumeroScontrinoCassa,@Cassa,@Data,@Sconto,@Deduzione," & _
                "@Totale,@TotaleVersato,@Resto,@TipoPagamento,@VersatoCONT,@VersatoPOS,@VersatoCARTA,@VersatoASSEGNI,@VersatoALTRO,@Stato," & _
                "@CodiceCard,@FasciaPrezzo,@Anno,@Stagione,@SyncCS,@IDCliente,@Note,@Chiusura,@CodLotteria,@UserIns,@DataIns,@UserMod,@DataMod)")
            For Each p As String In New String() {"@IDScontrinoTServer", "@IDScontrinoTClient", "@IDOperatore", "@NumeroScontrinoCassa", "@Cassa", "@FasciaPrezzo", "@IDCliente", "@Chiusura"}
                cmdInsertT.Parameters.Add(MyCastDB.NuovoParametro(p, tipiDati.Intero, 50))
            Next
            For Each p As String In New String() {"@Sconto", "@Deduzione", "@Totale", "@TotaleVersato", "@Resto", "@VersatoCONT", "@VersatoPOS", "@VersatoCARTA", "@VersatoASSEGNI", "@VersatoALTRO"}
                cmdInsertT.Parameters.Add(MyCastDB.NuovoParametro(p, tipiDati.Decimale, 50))
            Next
            For Each p As String In New String() {"@Data", "@DataIns", "@DataMod"}
                cmdInsertT.Parameters.Add(MyCastDB.NuovoParametro(p, tipiDati.Data, 50))
            Next
            cmdInsertT.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", tipiDati.Testo, 10))
            cmdInsertT.Parameters.Add(MyCastDB.NuovoParametro("@TipoPagamento", tipiDati.Testo, 20))
            cmdInsertT.Parameters.Add(MyCastDB.NuovoParametro("@Stato", tipiDati.Testo, 5))
            cmdInsertT.Parameters.Add(MyCastDB.NuovoParametro("@CodiceCard", tipiDati.Testo, 50))
            cmdInsertT.Parameters.Add(MyCastDB.NuovoParametro("@Anno", tipiDati.Testo, 5))
            cmdInsertT.Parameters.Add(MyCastDB.NuovoParametro("@Stagione", tipiDati.Testo, 5))
            cmdInsertT.Parameters.Add(MyCastDB.NuovoParametro("@SyncCS", tipiDati.Testo, 10))
            cmdInsertT.Parameters.Add(MyCastDB.NuovoParametro("@Note", tipiDati.Testo, 250))
            cmdInsertT.Parameters.Add(MyCastDB.NuovoParametro("@CodLotteria", tipiDati.Testo, 50))
            cmdInsertT.Parameters.Add(MyCastDB.NuovoParametro("@UserIns", tipiDati.Testo, 50))
            cmdInsertT.Parameters.Add(MyCastDB.NuovoParametro("@UserMod", tipiDati.Testo, 50))

            cmdLoadIDTNegozio = MyCastDB.NuovoCommand("SELECT MAX(IDScontrinoTClient) FROM ScontrinoT WHERE IDNegozio = @IDNegozio")
            cmdLoadIDTNegozio.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", tipiDati.Testo, 10))
        End Sub

        ''' Carica lo scontrino salvato con questo IDScontrinoTServer. SoloTestata non legge righe e
        ''' promozioni, SenzaPromo non legge le promozioni. Se lo scontrino non esiste solleva un'eccezione.
        Public Sub New(ByVal IDScontrinoTServer As Integer, ByRef lstOfThread As List(Of Thread), ByVal SoloTestata As Boolean, ByVal SenzaPromo As Boolean)
            init(lstOfThread)
            OrigineScontrino = MovimentiManager.TipoChiamante.Server
            Using cn As DbConnection = SQLDatabase.getNewOpenConnection()
                Dim cmd As DbCommand = MyCastDB.NuovoCommand("SELECT * FROM ScontrinoT WHERE IDScontrinoTServer = @ID", cn)
                cmd.Parameters.Add(MyCastDB.NuovoParametro("@ID", tipiDati.Intero, 50))
                cmd.Parameters("@ID").Value = IDScontrinoTServer
                Using dr As DbDataReader = cmd.ExecuteReader()
                    If Not dr.Read() Then Throw New Exception("Scontrino " & IDScontrinoTServer & " non trovato.")
                    Me.IDScontrinoTServer = CInt(dr("IDScontrinoTServer"))
                    IDScontrinoTClient = Val0(dr("IDScontrinoTClient")) : IDNegozio = dr("IDNegozio").ToString
                    IDOperatore = Val0(dr("IDOperatore")) : NumeroScFiscale = Val0(dr("NumeroScontrinoCassa"))
                    NumeroCassa = Val0(dr("NumeroCassa")) : Data = CDate(dr("Data"))
                    Sconto = Val0(dr("Sconto")) : Deduzione = Val0(dr("Deduzione")) : Totale = Val0(dr("Totale"))
                    TotaleVersato = Val0(dr("TotaleVersato")) : Resto = Val0(dr("Resto"))
                    OrigineNumFiscale = dr("TipoPagamento").ToString
                    VersatoCONT = Val0(dr("VersatoCONT")) : VersatoPOS = Val0(dr("VersatoPOS")) : VersatoCARTA = Val0(dr("VersatoCARTA"))
                    VersatoASSEGNI = Val0(dr("VersatoASSEGNI")) : VersatoALTRO = Val0(dr("VersatoALTRO"))
                    Stato = CType([Enum].Parse(GetType(StatoScontrino), dr("Stato").ToString), StatoScontrino)
                    CodiceCard = dr("CodiceCard").ToString : FasciaPrezzo = Val0(dr("FasciaPrezzo"))
                    Anno = dr("Anno").ToString : Stagione = dr("Stagione").ToString : SyncCS = dr("SyncCS").ToString
                    IDCliente = Val0(dr("IDCliente")) : Note = dr("Note").ToString
                    NumeroChiusura = Val0(dr("Chiusura")) : CodiceLotteria = dr("CodLotteria").ToString
                    UserIns = dr("UserIns").ToString : DataIns = CDate(dr("DataIns")) : UserMod = dr("UserMod").ToString
                    If Not dr("DataMod") Is DBNull.Value Then DataMod = CDate(dr("DataMod"))
                End Using
                If SoloTestata Then Exit Sub

                cmd = MyCastDB.NuovoCommand("SELECT D.*, R.IDNegozio AS IDNegozioScOrigine, R.NumeroCassaScOrigine, R.DataScOrigine, " & _
                    "R.NumeroScOrigine, R.NumChiusuraScOrigine, R.MatricolaRTScOrigine FROM ScontrinoD AS D LEFT OUTER JOIN ScontrinoD_DatiReso AS R " & _
                    "ON D.IDScontrinoDServer = R.IDScontrinoDServer WHERE D.IDScontrinoTServer = @ID ORDER BY D.IDScontrinoDServer", cn)
                cmd.Parameters.Add(MyCastDB.NuovoParametro("@ID", tipiDati.Intero, 50))
                cmd.Parameters("@ID").Value = IDScontrinoTServer
                Using dr As DbDataReader = cmd.ExecuteReader()
                    While dr.Read()
                        Dim r As New Riga(dr("IDArticolo").ToString, Val0(dr("Prezzo")), Val0(dr("Quantita")), Val0(dr("Sconto")), Val0(dr("Deduzione")), _
                            Val0(dr("Importo")), ScontrinoManager.String2TipoVendita(dr("TipoAzione")), dr("Note").ToString, _
                            CType([Enum].Parse(GetType(StatoScontrino), dr("Stato").ToString), StatoScontrino), Val0(dr("IDScontrinoDClient")), _
                            dr("SyncCS").ToString, Righe.Count + 1, Val0(dr("Categoria")), Val0(dr("Peso")), Val0(dr("FasciaPrezzo")), _
                            Val0(dr("PrezzoAn")), Val0(dr("CostoAn")), Val0(dr("PrezzoFascia")), dr("AnnoAn").ToString, dr("StagioneAn").ToString, _
                            dr("Iva").ToString, Val0(dr("IDOperatore")), IDNegozio, Data, dr("IDNegozioScOrigine"), dr("NumeroCassaScOrigine"), _
                            dr("DataScOrigine"), dr("NumeroScOrigine"), dr("NumChiusuraScOrigine"), dr("MatricolaRTScOrigine"))
                        r.IDScontrinoDServer = CInt(dr("IDScontrinoDServer"))
                        r.CodiceLotteria = CodiceLotteria
                        Righe.Add(r)
                    End While
                End Using
                If SenzaPromo Then Exit Sub

                cmd = MyCastDB.NuovoCommand("SELECT Tipo, Circuito, Codice, IDPromo, Sconto, Note, SyncCS FROM ScontrinoT_Promo WHERE IDScontrinoTServer = @ID", cn)
                cmd.Parameters.Add(MyCastDB.NuovoParametro("@ID", tipiDati.Intero, 50))
                cmd.Parameters("@ID").Value = IDScontrinoTServer
                Using dr As DbDataReader = cmd.ExecuteReader()
                    While dr.Read()
                        Dim p As New PromoScontrinoManager.PromoScontrino(IDScontrinoTServer, dr("Tipo").ToString, dr("Circuito").ToString, dr("Codice").ToString, _
                            If(dr("IDPromo") Is DBNull.Value, New Long?, CLng(dr("IDPromo"))), If(dr("Sconto") Is DBNull.Value, New Decimal?, CDec(dr("Sconto"))), dr("Note").ToString)
                        p.SyncCS = dr("SyncCS").ToString
                        Promo.Add(p)
                    End While
                End Using
            End Using
        End Sub

        ''' Copia dello scontrino per la cassa fiscale: stessi dati di testata, righe e promozioni.
        ''' Con RigheCopia la copia ha solo quelle righe (es. le righe di reso di uno stesso scontrino).
        Public Sub New(ByVal sc As Scontrino, Optional ByVal RigheCopia As List(Of Riga) = Nothing)
            Me.New(sc.IDNegozio, sc.TotaleVersato, sc.SCMng.myLstOfThread, sc.Totale, sc.Sconto, sc.Deduzione, sc.Resto, sc.VersatoCONT, sc.VersatoPOS, _
                   sc.VersatoCARTA, sc.VersatoASSEGNI, sc.VersatoALTRO, sc.NumeroScFiscale, sc.NumeroCassa, sc.OrigineNumFiscale, sc.Data, sc.IDOperatore, _
                   sc.IDScontrinoTClient, sc.IDScontrinoTServer, sc.Stato, sc.CodiceCard, sc.FasciaPrezzo, sc.Anno, sc.Stagione, sc.SyncCS, sc.IDCliente, _
                   sc.Note, sc.TotaleReso, sc.NumeroChiusura, sc.CodiceLotteria)
            For Each r As Riga In If(RigheCopia, sc.Righe)
                If r.CodiceLotteria Is Nothing Then r.CodiceLotteria = sc.CodiceLotteria
                Righe.Add(r)
            Next
            Promo.AddRange(sc.Promo)
            DeduzioneTotaleSuRighe = sc.DeduzioneTotaleSuRighe
        End Sub

        Private Shared Function Val0(ByVal v As Object) As Decimal
            If v Is Nothing OrElse v Is DBNull.Value Then Return 0
            Return CDec(v)
        End Function

        ''' Invia lo scontrino al servizio web SalvaDocumenti. Se il servizio lo accetta lo stato di
        ''' sincronizzazione diventa RIC (ELI se era stato cancellato). Gli errori sono solo registrati:
        ''' lo scontrino resta da inviare e parte con la sincronizzazione o con InviaScontrinoPiuVecchio.
        Public Sub SalvaScontrinoNelWeb()
            Try
                If CFGManager.Modalita.ToUpper <> "CLIENT" OrElse Not CFGManager.UsaServerWebSalvaDocumenti OrElse CFGManager.ServerWebSalvaDocumenti = "" Then Exit Sub
                Dim serviceClient As New DorvoRio.SalvaDocumenti.Service1Client
                If Not CFGManager.UsernameWebSalvaDocumenti = "" Then
                    serviceClient.ClientCredentials.Windows.ClientCredential.UserName = CFGManager.UsernameWebSalvaDocumenti
                    serviceClient.ClientCredentials.Windows.ClientCredential.Password = CFGManager.PasswordWebSalvaDocumenti
                    serviceClient.ClientCredentials.Windows.ClientCredential.Domain = CFGManager.DominioWebSalvaDocumenti
                End If
                serviceClient.Endpoint.Address = New System.ServiceModel.EndpointAddress(CFGManager.ServerWebSalvaDocumenti)
                Dim w As New DorvoRio.SalvaDocumenti.wcfScontrino
                w.IDScontrinoTServer = IDScontrinoTServer : w.IDScontrinoTClient = IDScontrinoTClient : w.IDNegozio = IDNegozio
                w.IDOperatore = IDOperatore : w.NumeroScFiscale = NumeroScFiscale : w.NumeroCassa = NumeroCassa : w.Data = Data
                w.Sconto = Sconto : w.Deduzione = Deduzione : w.Totale = Totale : w.TotaleVersato = TotaleVersato : w.Resto = Resto
                w.OrigineNumFiscale = OrigineNumFiscale : w.VersatoCONT = VersatoCONT : w.VersatoPOS = VersatoPOS
                w.VersatoCARTA = VersatoCARTA : w.VersatoASSEGNI = VersatoASSEGNI : w.VersatoALTRO = VersatoALTRO
                w.Stato = Stato.ToString : w.CodiceCard = CodiceCard : w.FasciaPrezzo = FasciaPrezzo : w.Anno = Anno : w.Stagione = Stagione
                w.IDCliente = IDCliente : w.SyncCS = SyncCS : w.Note = Note : w.NumeroChiusura = NumeroChiusura : w.CodiceLotteria = CodiceLotteria
                Dim wr As New List(Of DorvoRio.SalvaDocumenti.wcfRigaScontrino)
                For Each r As Riga In Righe
                    Dim x As New DorvoRio.SalvaDocumenti.wcfRigaScontrino
                    x.IDScontrinoDServer = r.IDScontrinoDServer : x.IDScontrinoDClient = r.IDScontrinoDClient : x.mIDArticolo = r.IDArticolo
                    x.Prezzo = r.Prezzo : x.Quantita = r.Quantita : x.Sconto = r.Sconto : x.Deduzione = r.Deduzione : x.Importo = r.Importo
                    x.TipoAzione = r.TipoAzione.ToString : x.Note = r.Note : x.Stato = r.Stato.ToString : x.SyncCS = r.SyncCS
                    x.mCategoria = r.Categoria : x.mPeso = r.Peso : x.mFasciaPrezzo = r.FasciaPrezzo : x.mPrezzoArticolo = r.PrezzoArticolo
                    x.mCostoArticolo = r.CostoArticolo : x.mPrezzoFascia = r.PrezzoFascia : x.mAnnoArticolo = r.AnnoArticolo
                    x.mStagioneArticolo = r.StagioneArticolo : x.AliquotaIva = r.AliquotaIva : x.mIDOperatore = r.IDOperatore
                    wr.Add(x)
                Next
                w.Righe = wr.ToArray
                Dim wp As New List(Of DorvoRio.SalvaDocumenti.wcfPromoScontrino)
                For Each p As PromoScontrinoManager.PromoScontrino In Promo
                    Dim x As New DorvoRio.SalvaDocumenti.wcfPromoScontrino
                    x.IDScontrino = IDScontrinoTServer : x.Tipo = p.Tipo : x.Circuito = p.Circuito : x.Codice = p.Codice
                    x.IDPromo = p.IDPromo : x.Sconto = p.Sconto : x.Note = p.Note
                    wp.Add(x)
                Next
                w.Promo = wp.ToArray
                Try
                    If serviceClient.SalvaScontrino(w) = DorvoRio.SalvaDocumenti.WCFrisultato.OK Then
                        SCMng.CambiaStatoSync(IDScontrinoTServer, If(SyncCS = "CAN" OrElse SyncCS = "NEWELI", "ELI", "RIC"))
                    Else
                        MyLog.SystemError("Scontrino", "Scontrino " & IDNegozio & "_" & IDScontrinoTClient & " non accettato dal servizio web.")
                    End If
                Finally
                    Try
                        serviceClient.Close()
                    Catch ex As Exception
                        serviceClient.Abort()
                    End Try
                End Try
            Catch ex As Exception
                MyLog.SystemError("Scontrino", "Errore nel salvataggio dello scontrino NEL WEB, IDTserver: " & IDScontrinoTServer, ex)
            End Try
        End Sub

        ''' Riga di dettaglio dello scontrino (tabella ScontrinoD). Le righe di reso di un altro
        ''' scontrino portano i dati dello scontrino d'origine (tabella ScontrinoD_DatiReso).
        Public Class Riga
            ''' Azione della riga, con gli stessi valori di ScontrinoManager.TipoVendita.
            Public Enum AzioneVendita
                VEN = ScontrinoManager.TipoVendita.VEN
                RES = ScontrinoManager.TipoVendita.RES
                OMG = ScontrinoManager.TipoVendita.OMG
                SCA = ScontrinoManager.TipoVendita.SCA
            End Enum

            Public IDScontrinoDServer As Integer
            Public IDScontrinoDClient As Integer
            Public IDArticolo As String
            Public Prezzo As Decimal
            Public Quantita As Decimal
            Public Sconto As Decimal
            Public Deduzione As Decimal
            Public Importo As Decimal
            Public TipoAzione As ScontrinoManager.TipoVendita
            Public Note As String
            Public Stato As StatoScontrino
            Public SyncCS As String
            Public NRiga As Integer
            Public Categoria As Long
            Public Peso As Decimal
            Public FasciaPrezzo As Integer
            Public PrezzoArticolo As Decimal
            Public CostoArticolo As Decimal
            Public PrezzoFascia As Decimal
            Public AnnoArticolo As String
            Public StagioneArticolo As String
            Public AliquotaIva As String
            Public IDOperatore As Integer
            Public IDNegozio As String
            Public DataScontrino As DateTime
            Public CodiceLotteria As String
            ''' Dati dello scontrino d'origine di un reso; IDNegozioSCReso è Nothing se la riga non li ha.
            Public IDNegozioSCReso As String
            Public NumCassaSCReso As Integer
            Public DataSCReso As Date
            Public NumSCReso As Integer
            Public NumChiusuraSCReso As Integer
            Public MatricolaRTSCReso As String

            Private mDatiArticolo As String() = Nothing

            Public Sub New(ByVal IdArticolo As String, ByVal Prezzo As Decimal, ByVal Quantita As Decimal, ByVal Sconto As Decimal, ByVal Deduzione As Decimal, ByVal Importo As Decimal, ByVal TipoAzione As ScontrinoManager.TipoVendita, ByVal Note As String, ByVal Stato As StatoScontrino, ByVal IDScontrinoDClient As Integer, ByVal Sync As String, ByVal NRiga As Integer, ByVal Categoria As Long, ByVal Peso As Decimal, ByVal FasciaPrezzo As Integer, ByVal PrezzoArt As Decimal, ByVal CostoArt As Decimal, ByVal PrezzoFascia As Decimal, ByVal AnnoArt As String, ByVal StagioneArt As String, ByVal codiceIva As String, ByVal IDOperatore As Integer, ByVal IDNegozio As String, ByVal DataScontrino As DateTime, ByVal IDNegozioScReso As Object, ByVal NumCassaScReso As Object, ByVal DataScReso As Object, ByVal NumScReso As Object, ByVal NumChiusuraScReso As Object, ByVal NumMatricolaRT As Object)
                Me.IDArticolo = IdArticolo : Me.Prezzo = Prezzo : Me.Quantita = Quantita : Me.Sconto = Sconto : Me.Deduzione = Deduzione
                Me.Importo = Importo : Me.TipoAzione = TipoAzione : Me.Note = If(Note, "") : Me.Stato = Stato
                Me.IDScontrinoDClient = IDScontrinoDClient : Me.SyncCS = If(Sync, "") : Me.NRiga = NRiga : Me.Categoria = Categoria
                Me.Peso = Peso : Me.FasciaPrezzo = FasciaPrezzo : Me.PrezzoArticolo = PrezzoArt : Me.CostoArticolo = CostoArt
                Me.PrezzoFascia = PrezzoFascia : Me.AnnoArticolo = AnnoArt : Me.StagioneArticolo = StagioneArt : Me.AliquotaIva = codiceIva
                Me.IDOperatore = IDOperatore : Me.IDNegozio = IDNegozio : Me.DataScontrino = DataScontrino
                If Not (IDNegozioScReso Is Nothing OrElse IDNegozioScReso Is DBNull.Value OrElse IDNegozioScReso.ToString = "") Then
                    Me.IDNegozioSCReso = IDNegozioScReso.ToString
                    If IsNumeric(NumCassaScReso) Then Me.NumCassaSCReso = CInt(NumCassaScReso)
                    If IsDate(DataScReso) Then Me.DataSCReso = CDate(DataScReso)
                    If IsNumeric(NumScReso) Then Me.NumSCReso = CInt(NumScReso)
                    If IsNumeric(NumChiusuraScReso) Then Me.NumChiusuraSCReso = CInt(NumChiusuraScReso)
                    If Not (NumMatricolaRT Is Nothing OrElse NumMatricolaRT Is DBNull.Value) Then Me.MatricolaRTSCReso = NumMatricolaRT.ToString
                End If
            End Sub

            ''' Tipo della riga per le casse fiscali.
            Public ReadOnly Property TipoDiVendita() As TipoVendita
                Get
                    Select Case TipoAzione
                        Case ScontrinoManager.TipoVendita.RES : Return TipoVendita.Reso
                        Case ScontrinoManager.TipoVendita.OMG : Return TipoVendita.Omaggio
                        Case ScontrinoManager.TipoVendita.SCA : Return TipoVendita.ScontoMerce
                        Case Else : Return TipoVendita.Vendita
                    End Select
                End Get
            End Property

            Public ReadOnly Property Articolo() As String
                Get
                    Return DatiArticolo(0)
                End Get
            End Property
            Public ReadOnly Property Taglia() As String
                Get
                    Return DatiArticolo(1)
                End Get
            End Property
            Public ReadOnly Property Colore() As String
                Get
                    Return DatiArticolo(2)
                End Get
            End Property
            ''' Descrizione dell'articolo, o quella dello spezzato per le righe con categoria.
            Public ReadOnly Property Descrizione() As String
                Get
                    Return DatiArticolo(3)
                End Get
            End Property
            Public ReadOnly Property Barcode() As String
                Get
                    Return DatiArticolo(4)
                End Get
            End Property

            ''' Articolo, taglia, colore, descrizione e primo barcode, letti una volta dall'anagrafica.
            Private Function DatiArticolo(ByVal i As Integer) As String
                If mDatiArticolo Is Nothing Then
                    mDatiArticolo = New String() {"", "", "", "", ""}
                    Using cn As DbConnection = SQLDatabase.getNewOpenConnection()
                        Dim cmd As DbCommand = MyCastDB.NuovoCommand("SELECT A.Articolo, A.Taglia, A.Colore, " & _
                            "CASE WHEN @Categoria <> 0 AND S.Descrizione IS NOT NULL THEN S.Descrizione ELSE A.Descrizione END AS Descrizione, " & _
                            "(SELECT TOP 1 B.Barcode FROM Barcode AS B WHERE B.IDArticolo = A.IDArticolo) AS Barcode FROM Articolo AS A " & _
                            "LEFT OUTER JOIN Spezzato AS S ON S.IDArticolo = A.IDArticolo AND S.Categoria = @Categoria WHERE A.IDArticolo = @IDArticolo", cn)
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@Categoria", tipiDati.Intero, 50))
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDArticolo", tipiDati.Testo, 50))
                        cmd.Parameters("@Categoria").Value = Categoria
                        cmd.Parameters("@IDArticolo").Value = IDArticolo
                        Using dr As DbDataReader = cmd.ExecuteReader()
                            If dr.Read() Then
                                For n As Integer = 0 To 4
                                    mDatiArticolo(n) = dr(n).ToString
                                Next
                            End If
                        End Using
                    End Using
                End If
                Return mDatiArticolo(i)
            End Function

            ''' Scrive la riga in ScontrinoD sotto la testata di sc (e i dati d'origine in
            ''' ScontrinoD_DatiReso); va chiamata dentro la transazione di Scontrino.Salva.
            Public Sub Salva(ByVal sc As Scontrino, ByVal Modalita As String, ByVal dtaAzione As DateTime, ByVal CurrSync As String)
                IDScontrinoDServer = CInt(ContatoreManager.getInstance.getLngContatore(SQLDatabase.getDefaultOpenConnection(), "ScontrinoD"))
                If IDScontrinoDClient = 0 Then IDScontrinoDClient = IDScontrinoDServer
                ' Stessa regola della testata: vedi Scontrino.SalvaTestata.
                If Modalita.ToUpper() = "SERVER" Then
                    Select Case CurrSync
                        Case "NEW", "SPE" : SyncCS = "RIC"
                        Case "NEWELI", "CAN" : SyncCS = "ELI"
                        Case Else : SyncCS = "SERVER"
                    End Select
                ElseIf CurrSync = "" Then
                    SyncCS = "NEW"
                Else
                    SyncCS = CurrSync
                End If
                Using cn As DbConnection = SQLDatabase.getNewOpenConnection()
                    Dim cmd As DbCommand = MyCastDB.NuovoCommand("INSERT INTO ScontrinoD ([IDScontrinoDServer],[IDScontrinoDClient],[IDScontrinoTServer]," & _
                        "[IDArticolo],[Prezzo],[Quantita],[Sconto],[Deduzione],[Importo],[TipoAzione],[Note],[Stato],[SyncCS],[Categoria],[Peso]," & _
                        "[FasciaPrezzo],[PrezzoAn],[CostoAn],[PrezzoFascia],[AnnoAn],[StagioneAn],[Iva],[IDOperatore],[ImportoVenduto],[ImportoReso]," & _
                        "[ImportoOmaggi],[UserIns],[DataIns],[UserMod],[DataMod]) VALUES (@IDScontrinoDServer,@IDScontrinoDClient,@IDScontrinoTServer," & _
                        "@IDArticolo,@Prezzo,@Quantita,@Sconto,@Deduzione,@Importo,@TipoAzione,@Note,@Stato,@SyncCS,@Categoria,@Peso,@FasciaPrezzo," & _
                        "@PrezzoAn,@CostoAn,@PrezzoFascia,@AnnoAn,@StagioneAn,@Iva,@IDOperatore,@ImportoVenduto,@ImportoReso,@ImportoOmaggi," & _
                        "@UserIns,@DataIns,@UserMod,@DataMod)", cn)
                    Dim valori As New Dictionary(Of String, Object)
                    valori("@IDScontrinoDServer") = IDScontrinoDServer : valori("@IDScontrinoDClient") = IDScontrinoDClient
                    valori("@IDScontrinoTServer") = sc.IDScontrinoTServer : valori("@Categoria") = Categoria
                    valori("@FasciaPrezzo") = FasciaPrezzo : valori("@IDOperatore") = IDOperatore
                    valori("@Prezzo") = Prezzo : valori("@Quantita") = Quantita : valori("@Sconto") = Sconto : valori("@Deduzione") = Deduzione
                    valori("@Importo") = Importo : valori("@Peso") = Peso : valori("@PrezzoAn") = PrezzoArticolo : valori("@CostoAn") = CostoArticolo
                    valori("@PrezzoFascia") = PrezzoFascia
                    valori("@ImportoVenduto") = If(TipoAzione = ScontrinoManager.TipoVendita.VEN, Importo, 0D)
                    valori("@ImportoReso") = If(TipoAzione = ScontrinoManager.TipoVendita.RES, Math.Abs(Importo), 0D)
                    valori("@ImportoOmaggi") = If(TipoAzione = ScontrinoManager.TipoVendita.OMG, Prezzo * Quantita, 0D)
                    valori("@IDArticolo") = IDArticolo : valori("@TipoAzione") = TipoAzione.ToString : valori("@Note") = Note
                    valori("@Stato") = Stato.ToString : valori("@SyncCS") = SyncCS : valori("@AnnoAn") = AnnoArticolo
                    valori("@StagioneAn") = StagioneArticolo : valori("@Iva") = AliquotaIva
                    valori("@UserIns") = CurrentUser.GetInstance.Nome : valori("@UserMod") = CurrentUser.GetInstance.Nome
                    valori("@DataIns") = dtaAzione : valori("@DataMod") = dtaAzione
                    AggiungiParametri(cmd, valori)
                    cmd.ExecuteNonQuery()

                    If IDNegozioSCReso IsNot Nothing Then
                        cmd = MyCastDB.NuovoCommand("INSERT INTO ScontrinoD_DatiReso ([IDScontrinoDServer],[IDNegozio],[NumeroCassaScOrigine]," & _
                            "[DataScOrigine],[NumeroScOrigine],[NumChiusuraScOrigine],[MatricolaRTScOrigine]) VALUES (@IDScontrinoDServer,@IDNegozio," & _
                            "@NumeroCassaScOrigine,@DataScOrigine,@NumeroScOrigine,@NumChiusuraScOrigine,@MatricolaRTScOrigine)", cn)
                        valori.Clear()
                        valori("@IDScontrinoDServer") = IDScontrinoDServer : valori("@NumeroCassaScOrigine") = NumCassaSCReso
                        valori("@NumeroScOrigine") = NumSCReso : valori("@NumChiusuraScOrigine") = NumChiusuraSCReso
                        valori("@DataScOrigine") = If(DataSCReso = Date.MinValue, CObj(DBNull.Value), DataSCReso)
                        valori("@IDNegozio") = IDNegozioSCReso : valori("@MatricolaRTScOrigine") = If(MatricolaRTSCReso, CObj(DBNull.Value))
                        AggiungiParametri(cmd, valori)
                        cmd.ExecuteNonQuery()
                    End If
                End Using
                ' The line moves the shop's stock (Movimento, Giacenza): a sale or a gift takes the
                ' pieces out, a return puts them back; annulled or deleted lines move nothing.
                If Stato = StatoScontrino.AT OrElse Stato = StatoScontrino.CH Then
                    Dim pezzi As Integer = CInt(If(TipoAzione = ScontrinoManager.TipoVendita.RES, Quantita, -Quantita))
                    Dim iva As Decimal
                    Decimal.TryParse(AliquotaIva, iva)
                    Dim movimento As New MovimentiManager.Movimento(sc.IDNegozio, IDArticolo, pezzi, sc.Data, MovimentiManager.Movimento.TipoDocumentoEnum.Scontrino,
                        sc.IDScontrinoTServer.ToString, If(Quantita = 0, 0D, Importo / Quantita), CostoArticolo, iva, StagioneArticolo, AnnoArticolo, FasciaPrezzo, Peso, CInt(Categoria), "", IDScontrinoDServer.ToString)
                    Dim movMng As New MovimentiManager
                    movMng.nuovo(movimento, sc.OrigineScontrino)
                End If
            End Sub
        End Class

        ''' Aggiunge a cmd un parametro per ogni valore, col tipo che il valore ha.
        Friend Shared Sub AggiungiParametri(ByVal cmd As DbCommand, ByVal valori As Dictionary(Of String, Object))
            For Each kv As KeyValuePair(Of String, Object) In valori
                Dim tipo As tipiDati = tipiDati.Testo
                If TypeOf kv.Value Is Integer OrElse TypeOf kv.Value Is Long Then
                    tipo = tipiDati.Intero
                ElseIf TypeOf kv.Value Is Decimal Then
                    tipo = tipiDati.Decimale
                ElseIf TypeOf kv.Value Is Date Then
                    tipo = tipiDati.Data
                End If
                Dim p As DbParameter = MyCastDB.NuovoParametro(kv.Key, tipo, If(tipo = tipiDati.Testo, 255, 50))
                p.Value = If(kv.Value, CObj(DBNull.Value))
                cmd.Parameters.Add(p)
            Next
        End Sub

        ''' Promozioni applicate allo scontrino (tabella ScontrinoT_Promo).
        Public Class PromoScontrinoManager

            Public Class PromoScontrino
                Public IDScontrino As Integer
                ''' Nome di PromozioniManager.tipoPromo (FC carta fedeltà, BS buono sconto).
                Public Tipo As String
                ''' Nome di PromozioniManager.circuitoPromo.
                Public Circuito As String
                Public Codice As String
                Public IDPromo As Long?
                ''' Negativo: sconto in percentuale (-0.15 = 15%); positivo: sconto a valore.
                Public Sconto As Decimal?
                Public Note As String
                Public SyncCS As String = ""
                ''' Compilati da InserisciPromoInScontrino per le carte fedeltà con promozione.
                Public DesPromo As String = ""
                Public punti_correnti As Decimal
                Public punti_acquisiti As Decimal
                Public punti_stornati As Decimal

                Public Sub New(ByVal IDScontrino As Integer, ByVal Tipo As String, ByVal Circuito As String, ByVal Codice As String, ByVal IDPromo As Long?, ByVal Sconto As Decimal?, ByVal Note As String)
                    Me.IDScontrino = IDScontrino : Me.Tipo = Tipo : Me.Circuito = Circuito : Me.Codice = Codice
                    Me.IDPromo = IDPromo : Me.Sconto = Sconto : Me.Note = If(Note, "")
                End Sub
            End Class

            ''' Scrive le promozioni sotto la testata appena inserita di sc. Con blnAccreditaPromozioni,
            ''' per ogni carta fedeltà registra l'acquisto e, se la carta ha una promozione a punti, carica
            ''' i punti acquisiti; punti correnti, acquisiti e stornati restano sulla promozione per la vista.
            Public Sub InserisciPromoInScontrino(ByVal sc As Scontrino, ByVal lstPromo As List(Of PromoScontrino), ByVal blnAccreditaPromozioni As Boolean)
                Using cn As DbConnection = SQLDatabase.getNewOpenConnection()
                    For Each p As PromoScontrino In lstPromo
                        p.IDScontrino = sc.IDScontrinoTServer
                        p.SyncCS = sc.SyncCS
                        Dim cmd As DbCommand = MyCastDB.NuovoCommand("INSERT INTO ScontrinoT_Promo ([IDScontrinoTServer],[Tipo],[Circuito],[Codice],[IDPromo],[Sconto],[Note],[SyncCS])" & _
                            " VALUES (@IDScontrinoTServer,@Tipo,@Circuito,@Codice,@IDPromo,@Sconto,@Note,@SyncCS)", cn)
                        Dim valori As New Dictionary(Of String, Object)
                        valori("@IDScontrinoTServer") = sc.IDScontrinoTServer : valori("@Tipo") = p.Tipo : valori("@Circuito") = p.Circuito
                        valori("@Codice") = p.Codice : valori("@Note") = p.Note : valori("@SyncCS") = p.SyncCS
                        valori("@IDPromo") = If(p.IDPromo.HasValue, CObj(p.IDPromo.Value), Nothing)
                        valori("@Sconto") = If(p.Sconto.HasValue, CObj(p.Sconto.Value), Nothing)
                        AggiungiParametri(cmd, valori)
                        If p.IDPromo Is Nothing Then cmd.Parameters("@IDPromo").DbType = DbType.Int32
                        If p.Sconto Is Nothing Then cmd.Parameters("@Sconto").DbType = DbType.Decimal
                        cmd.ExecuteNonQuery()

                        If blnAccreditaPromozioni AndAlso p.Tipo = PromozioniManager.tipoPromo.FC.ToString Then
                            PromozioniManager.creaMovimentoFidelity(PromozioniManager.tipoMovimentoPromo.REGISTRAZIONE_ACQUISTO, p.Codice, p.Circuito, sc.IDNegozio, p.Note, p.IDPromo, 0, sc.IDScontrinoTClient, sc.SyncCS)
                            Dim promozione As PromozioniManager.Promozione = If(p.IDPromo.HasValue, PromozioniManager.getPromozione(p.IDPromo.Value), Nothing)
                            If promozione IsNot Nothing Then
                                p.DesPromo = promozione.Descrizione
                                p.punti_correnti = PromozioniManager.getPuntiPromoFidelity(p.IDPromo.Value, p.Codice, p.Circuito)
                                p.punti_acquisiti = PromozioniManager.calcolaPuntiAcquisitiPromo(promozione, sc.TotaleFinale)
                                If p.Sconto.HasValue AndAlso p.Sconto.Value <> 0 Then
                                    Dim scontoValore As Decimal = If(p.Sconto.Value < 0, sc.Totale * -p.Sconto.Value, p.Sconto.Value)
                                    p.punti_stornati = PromozioniManager.calcolaPuntiStornatiPromo(promozione, scontoValore, sc.TotaleFinale)
                                End If
                                If p.punti_acquisiti > 0 Then
                                    PromozioniManager.creaMovimentoFidelity(PromozioniManager.tipoMovimentoPromo.CARICO_PER_OMAGGIO, p.Codice, p.Circuito, sc.IDNegozio, p.Note, p.IDPromo, p.punti_acquisiti, sc.IDScontrinoTClient, sc.SyncCS)
                                End If
                            End If
                        End If
                    Next
                End Using
            End Sub
        End Class

    End Class

End Class
End Namespace
