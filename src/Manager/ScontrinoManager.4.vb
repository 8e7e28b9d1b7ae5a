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
        Public Righe As List(Of RigaScontrino)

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
                ' IDScontrinoTClient and deleted before the new copy is inserted, so a re-save
                ' replaces them. The lookup and the deletions run before the scope below is
                ' opened.
                lstOfScontrino = SCMng.LoadIDTServerNegozio(IDNegozio, IDScontrinoTClient, strOrigine)
                result = lstOfScontrino
                If Not lstOfScontrino Is Nothing Then
                    For Each locIDTScontrino As Integer In lstOfScontrino
                        SCMng.CancellaScontrino(locIDTScontrino, False, blnAccreditaPromozioni)
                        ' DoEvents lets the form repaint between steps. It also processes pending
                        ' input, so UI event handlers can run in the middle of the save.
                        My.Application.DoEvents()
                    Next
                End If
                lstOfScontrino = Nothing

                'Inserisco Prima la riga di Testata
                Count += 1                   ' Count = 1
                If chkDrawDebug Then MyLog.SystemInfo("ScontriniSalvaDEBUG", Count)
                ' Header, promotions and lines commit together only when scope.Complete runs. An
                ' exception before it leaves the scope incomplete, and its disposal rolls all of
                ' them back.
                Using scope As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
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
                    For Each RigaScontrino As RigaScontrino In Righe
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

        ' Aggiunge una riga al dettaglio dello Scontrino.
        ' Ogni volta che si riceve una riga si gestisce il riavvio in automatico del contatore (di 1 per ogni Scontrino)
        Public Sub AggiungiRiga(ByVal IdArticolo As String, ByVal Prezzo As Decimal, ByVal Quantita As Decimal, Optional ByVal Sconto As Decimal = 0, Optional ByVal Deduzione As Decimal = 0, Optional ByVal Importo As Decimal = 0, Optional ByVal TipoAzione As TipoVendita = TipoVendita.VEN, Optional ByVal Note As String = "", Optional ByVal Stato As StatoScontrino = StatoScontrino.AT, Optional ByVal IDScontrinoDServer As Integer = 0, Optional ByVal Sync As String = "", Optional ByVal Categoria As Int64 = 0, Optional ByVal Peso As Decimal = 1, Optional ByVal FasciaPrezzo As Integer = 0, Optional ByVal PrezzoArt As Decimal = 0, Optional ByVal CostoArt As Decimal = 0, Optional ByVal PrezzoFascia As Decimal = 0, Optional ByVal AnnoArt As String = "", Optional ByVal StagioneArt As String = "", Optional ByVal codiceIva As String = "", Optional ByVal IDOperatore As Integer = 0, Optional ByVal IDNegozio As String = Nothing, Optional ByVal DataScontrino As DateTime = Nothing, Optional ByVal IDNegozioScReso As Object = Nothing, Optional ByVal NumCassaScReso As Object = Nothing, Optional ByVal DataScReso As Object = Nothing, Optional ByVal NumScReso As Object = Nothing, Optional ByVal NumChiusuraScReso As Object = Nothing, Optional ByVal NumMatricolaRT As Object = Nothing)

            Try

                ' Each line gets a 1-based progressive number equal to its position, so the third
                ' line added gets 3. Numbering relies on every line being added through this
                ' method.
                Righe.Add(New RigaScontrino(IdArticolo, Prezzo, Quantita, Sconto, Deduzione, Importo, TipoAzione, Note, Stato, IDScontrinoDServer, Sync, Righe.Count + 1, Categoria, Peso, FasciaPrezzo, PrezzoArt, CostoArt, PrezzoFascia, AnnoArt, StagioneArt, codiceIva, IDOperatore, IDNegozio, DataScontrino, IDNegozioScReso, NumCassaScReso, DataScReso, NumScReso, NumChiusuraScReso, NumMatricolaRT))
                ' Only sale (VEN) lines add to ImportoTotaleVenduto. UltimaRigaVenduto keeps the
                ' 1-based position of the last sale line, for example 4 when the fourth line added
                ' is a VEN.
                If TipoAzione = TipoVendita.VEN Then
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

    End Class

End Class
End Namespace
