Imports System.Data.Linq
Imports DorvoRio.fendalia.common
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Transactions
Imports System.Threading


Namespace Manager

    Partial Public Class TrasferimentoManager


        Partial Public Class Trasferimento

            'Modifica inserimento del 13-2-2008
            'Ipotizzato che il negozio debba comunque inserire il trasferimento in locale anche se manca il
            'negozio destinazione definito
            Public Sub Salva(ByVal Modalita As String, ByVal dtaAzione As Date, Optional ByVal ForzaNuovoTrasferimento As Boolean = False, Optional ByVal sendMail As Boolean = False)
                Dim currRow As Integer
                Dim lastReported As Integer
                Dim rowStep As Integer

                ' VB's & treats Nothing as an empty string, so this key can be built, and logged
                ' below, even when the sending shop is Nothing.
                Dim progressivo As String = IDNegozioMittente & "_" & NumeroTrasferimentoNegozio.ToString & "_" & Anno

                If IDNegozioMittente Is Nothing OrElse NegMng.leggiNegozio(IDNegozioMittente) Is Nothing Then
                    MyLog.UserError("TrasferimentoManager", "Trasferimento " & progressivo & " non inserito: Negozio mittente" & IDNegozioMittente & " non definito")
                    MyLog.SystemError("Trasferimento", "Errore in salvataggio trasferimento. Negozio mittente" & IDNegozioMittente & " non definito")
                    Throw New NegozioNonCodificato_Exception("Negozio " & IDNegozioMittente & " non definito")
                End If

                ' A missing destination shop is allowed and the transfer is still saved; only a
                ' non-empty destination that cannot be read stops the save.
                If Not (IDNegozioDestinazione Is Nothing OrElse IDNegozioDestinazione = String.Empty) And NegMng.leggiNegozio(IDNegozioDestinazione) Is Nothing Then
                    MyLog.UserError("TrasferimentoManager", "Trasferimento " & progressivo & " non inserito: Negozio destinazione" & IDNegozioDestinazione & " non definito")
                    MyLog.SystemError("Trasferimento", "Errore in salvataggio trasferimento. Negozio dstinazione" & IDNegozioDestinazione & " non definito")
                    Throw New NegozioNonCodificato_Exception("Negozio " & IDNegozioDestinazione & " non definito")
                End If

                Dim lstOfIDServerT As List(Of Integer)
                Dim ModWrk As String

                Try

                    ModWrk = Modalita
                    ' The sync marker of the first row decides which side to search for earlier
                    ' copies: any marker containing "SER" searches as server, any other non-empty
                    ' marker as client, and an empty one keeps Modalita.
                    If Me.Righe(0) IsNot Nothing AndAlso Me.Righe(0).SyncCS <> "" Then
                        If Me.Righe(0).SyncCS.Contains("SER") Then
                            ModWrk = "SERVER"
                        Else
                            ModWrk = "CLIENT"
                        End If
                    End If

                    ' Read before the transaction starts; every ID returned is deleted inside it,
                    ' so a resynchronised transfer replaces its earlier copies instead of
                    ' duplicating them.
                    lstOfIDServerT = TrasfMng.LoadIDTServerNegozio(IDNegozioMittente, IDTrasferimentoTClient, ModWrk)

                    ' Everything up to Complete, including deleting the earlier copies, commits
                    ' together; any exception skips Complete and the whole set rolls back, so
                    ' earlier copies are never removed unless the new header and rows are also
                    ' written.
                    Using objTransScope As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)

                        If Not lstOfIDServerT Is Nothing Then
                            For Each row As Integer In lstOfIDServerT
                                TrasfMng.CancellaTrasferimento(row, False)
                                ' Lets the form process pending messages while a long list of
                                ' earlier copies is deleted.
                                My.Application.DoEvents()
                            Next
                        End If
                        lstOfIDServerT = Nothing

                        ' Only "SERVER" in any case means server origin; every other value means
                        ' client. Modalita must not be Nothing, as ToUpper would throw.
                        If Modalita.ToUpper = "SERVER" Then
                            OrigineTrasferimento = MovimentiManager.TipoChiamante.Server
                        Else
                            OrigineTrasferimento = MovimentiManager.TipoChiamante.Client
                        End If


                        ' Clearing the client ID and marker makes SalvaTestata treat this as a
                        ' brand-new transfer: the client ID mirrors the new server ID and the
                        ' marker restarts as "NEW" or "SERVER".
                        If ForzaNuovoTrasferimento Then
                            Me.IDTrasferimentoTClient = 0
                            SyncCS = ""

                        End If

                        Me.SalvaTestata(Modalita, dtaAzione, SyncCS)

                        ' The total is rows + 1 because step 1 is the header; row progress is
                        ' therefore reported as currRow + 1.
                        RaiseEvent SalvataggioInCorso(1, Righe.Count + 1)

                        mTipoTrasferimento = TrasferimentoManager.getImpostazioniTrasferimento(Causale)

                        ' CInt rounds halves to even, so 250 rows give a step of 2 and 350 give 4,
                        ' while 1000 rows give 10; under 50 rows the result is 0 and is raised to
                        ' 1, so at most about 100 progress events are raised.
                        rowStep = CInt(Righe.Count / 100)
                        If rowStep < 1 Then
                            rowStep = 1
                        End If
                        ' Reset before summing because InserisciRiga already adds quantities;
                        ' without it the total would be counted twice.
                        NumeroCapi = 0

                        For Each riga As RigaTrasferimento In Righe
                            If ForzaNuovoTrasferimento Then
                                riga.IDTrasferimentoDClient = 0
                                riga.SyncCS = ""
                            End If
                            riga.Salva(Me, Modalita, dtaAzione, riga.SyncCS)
                            currRow = currRow + 1

                            If currRow - lastReported >= rowStep Then
                                RaiseEvent SalvataggioInCorso(currRow + 1, Righe.Count + 1)
                                lastReported = currRow
                            End If

                            NumeroCapi = NumeroCapi + riga.Quantita

                        Next

                        objTransScope.Complete()

                    End Using

                    ' Runs after the commit; an exception here still reaches the outer Catch and
                    ' is reported as a failed insert while the transfer stays saved, and the web
                    ' upload is not started.
                    If sendMail Then
                        InviaMail(Me)
                    End If
                    ' A failure to start the upload thread is only logged, so the local save still
                    ' counts as successful.
                    Try
                        Dim objThrSalvaWeb As New Thread(AddressOf Me.SalvaTrasferimentoNelWeb)
                        ' A background thread does not keep the application alive, so an upload
                        ' still running at exit is cut off.
                        objThrSalvaWeb.IsBackground = True
                        objThrSalvaWeb.Start()

                    Catch ex As Exception
                        MyLog.SystemError("Trasferimento", "Errore nella generazione del Trhead per il Web", ex)
                    End Try
                Catch ex As Exception
                    MyLog.SystemError("Trasferimento", "Inserimento Trasferimento " & progressivo & " non riuscito.", ex)
                    Throw New System.Exception("Inserimento dati Trasferimento " & progressivo & " non riuscito.", ex)
                Finally
                    ' Raised in Finally so the progress display always reaches the end, even when
                    ' the save fails.
                    RaiseEvent SalvataggioInCorso(Righe.Count + 1, Righe.Count + 1)
                End Try
                ' Outside the Try, so packing-list errors are neither logged nor wrapped here; it
                ' runs only when the save did not throw.
                If Not mTipoTrasferimento Is Nothing AndAlso mTipoTrasferimento.creaFilePL AndAlso CFGManager.CreaPLdaBolla Then
                    TrasferimentoManager.CreaPL(Me)
                End If

                ' Unlike the progress event, this is raised only when the save and packing list
                ' both succeed.
                RaiseEvent SalvataggioCompletato()

            End Sub

            Private Sub SalvaTestata(ByVal Modalita As String, ByVal dtaAzione As Date, Optional ByVal CurrSync As String = "")

                ' Required joins the scope opened by Salva, so this Complete alone commits
                ' nothing; an exception here skips it and dooms the caller's transaction too.
                Using objTransScope As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                    Try
                        ' The server ID is always overwritten from the counter, so any server ID
                        ' given to the constructor is not kept on save.
                        Me.IDTrasferimentoTServer = ContatoreManager.getInstance().getLngContatore(SQLDatabase.getDefaultOpenConnection, "TrasferimentoT")
                        ' ho creato il Testata e devo assegnare, se previsto, l'ID del Clietn al metodo che ha richiesto l'inserimento
                        ' aggiorno il testata prevedendo un ID del lato client uguale
                        If Me.IDTrasferimentoTClient = 0 Then
                            Me.IDTrasferimentoTClient = Me.IDTrasferimentoTServer
                        End If
                        If Modalita.ToUpper = "SERVER" Then
                            ' Server-side mapping of the incoming sync marker: "" and unknown
                            ' values become "SERVER", "NEW"/"SPE" become "RIC", "NEWELI"/"CAN"
                            ' become "ELI". Client side keeps any non-empty marker and turns ""
                            ' into "NEW".
                            Select Case CurrSync
                                Case ""
                                    Me.SyncCS = "SERVER"
                                Case "NEW", "SPE"
                                    Me.SyncCS = "RIC"
                                Case "NEWELI", "CAN"
                                    Me.SyncCS = "ELI"
                                Case Else
                                    Me.SyncCS = "SERVER"
                            End Select
                        Else
                            Select Case CurrSync
                                Case ""
                                    Me.SyncCS = "NEW"
                                Case Else
                                    Me.SyncCS = CurrSync
                            End Select
                        End If

                        Me.UserIns = CurrentUser.GetInstance.Nome
                        Me.DataIns = dtaAzione

                        Me.UserMod = CurrentUser.GetInstance.Nome
                        Me.DataMod = dtaAzione

                        cmdInsertT.Parameters("@IDTrasferimentoTServer").Value = Me.IDTrasferimentoTServer
                        cmdInsertT.Parameters("@IDTrasferimentoTClient").Value = Me.IDTrasferimentoTClient
                        cmdInsertT.Parameters("@IDNegozio").Value = Me.IDNegozioMittente
                        cmdInsertT.Parameters("@NumeroTrasferimentoNegozio").Value = Me.NumeroTrasferimentoNegozio
                        cmdInsertT.Parameters("@DataTrasferimentoNegozio").Value = Me.DataTrasferimentoNegozio
                        cmdInsertT.Parameters("@DescrizioneMittente").Value = Me.DescrizioneMittente
                        cmdInsertT.Parameters("@IndirizzoMittente").Value = Me.IndirizzoMittente
                        cmdInsertT.Parameters("@CittaMittente").Value = Me.CittaMittente
                        cmdInsertT.Parameters("@CAPMittente").Value = Me.CAPMittente
                        cmdInsertT.Parameters("@ProvinciaMittente").Value = Me.ProvinciaMittente
                        cmdInsertT.Parameters("@PaeseMittente").Value = Me.PaeseMittente
                        cmdInsertT.Parameters("@RagSocialeDestinatario").Value = Me.RagioneSocialeDestinatario
                        cmdInsertT.Parameters("@PIvaDestinatario").Value = Me.PIVADestinatario
                        cmdInsertT.Parameters("@CFDestinatario").Value = Me.CFDestinatario
                        cmdInsertT.Parameters("@IndirizzoDestinatario").Value = Me.IndirizzoDestinatario
                        cmdInsertT.Parameters("@CittaDestinatario").Value = Me.CittaDestinatario
                        cmdInsertT.Parameters("@CAPDestinatario").Value = Me.CAPDestinatario
                        cmdInsertT.Parameters("@ProvinciaDestinatario").Value = Me.ProvinciaDestinatario
                        cmdInsertT.Parameters("@PaeseDestinatario").Value = Me.PaeseDestinatario
                        cmdInsertT.Parameters("@TelefonoDestinatario").Value = Me.TelefonoDestinatario
                        cmdInsertT.Parameters("@FaxDestinatario").Value = Me.FaxDestinatario
                        cmdInsertT.Parameters("@IDNegozioDestinazione").Value = Me.IDNegozioDestinazione
                        cmdInsertT.Parameters("@DescrizioneDestinazione").Value = Me.DescrizioneDestinazione
                        cmdInsertT.Parameters("@IndirizzoDestinazione").Value = Me.IndirizzoDestinazione
                        cmdInsertT.Parameters("@CittaDestinazione").Value = Me.CittaDestinazione
                        cmdInsertT.Parameters("@CAPDestinazione").Value = Me.CAPDestinazione
                        cmdInsertT.Parameters("@ProvinciaDestinazione").Value = Me.ProvinciaDestinazione
                        cmdInsertT.Parameters("@PaeseDestinazione").Value = Me.PaeseDestinazione
                        cmdInsertT.Parameters("@Mezzo").Value = Me.MezzoTrasporto
                        cmdInsertT.Parameters("@Causale").Value = Me.Causale
                        cmdInsertT.Parameters("@Porto").Value = Me.Porto
                        cmdInsertT.Parameters("@Aspetto").Value = Me.AspettoColli
                        cmdInsertT.Parameters("@Colli").Value = Me.Colli
                        cmdInsertT.Parameters("@Peso").Value = Me.Peso
                        cmdInsertT.Parameters("@Anno").Value = Me.Anno
                        cmdInsertT.Parameters("@Note").Value = Me.Note
                        ' Zero or negative means no bill number and is stored as NULL, which is
                        ' what the constructor default of 0 produces.
                        If NumeroBolla.HasValue AndAlso NumeroBolla.Value > 0 Then
                            cmdInsertT.Parameters("@NumeroBolla").Value = NumeroBolla.Value
                        Else
                            cmdInsertT.Parameters("@NumeroBolla").Value = DBNull.Value
                        End If
                        ' Dates outside the SqlDateTime range (1753-01-01 to 9999-12-31) are
                        ' stored as NULL; the constructor default #12:00:00 AM# is year 1, so an
                        ' unset bill date becomes NULL.
                        If DataBolla.HasValue AndAlso (DataBolla.Value >= CType(SqlDateTime.MinValue, Date) And DataBolla.Value <= CType(SqlDateTime.MaxValue, Date)) Then
                            cmdInsertT.Parameters("@DataBolla").Value = DataBolla.Value
                        Else
                            cmdInsertT.Parameters("@DataBolla").Value = DBNull.Value
                        End If
                        cmdInsertT.Parameters("@StatoBolla").Value = IIf(StatoBolla Is Nothing, "", StatoBolla)
                        cmdInsertT.Parameters("@AnnoStagione").Value = Me.AnnoStagione
                        cmdInsertT.Parameters("@Stagione").Value = Me.Stagione
                        cmdInsertT.Parameters("@SyncCS").Value = Me.SyncCS


                        ' Only a positive client ID is written; 0 is stored as NULL.
                        cmdInsertT.Parameters("@IDClienteDestinazione").Value = IIf(IDClienteDestinazione.HasValue AndAlso IDClienteDestinazione.Value > 0, IDClienteDestinazione.Value, DBNull.Value)
                        cmdInsertT.Parameters("@Vettore").Value = Me.Vettore
                        If DataMailDestinatario.HasValue AndAlso (DataMailDestinatario.Value >= CType(SqlDateTime.MinValue, Date) And DataMailDestinatario.Value <= CType(SqlDateTime.MaxValue, Date)) Then
                            cmdInsertT.Parameters("@DataMailDestinatario").Value = DataMailDestinatario.Value
                        Else
                            cmdInsertT.Parameters("@DataMailDestinatario").Value = DBNull.Value
                        End If
                        cmdInsertT.Parameters("@UserIns").Value = Me.UserIns
                        cmdInsertT.Parameters("@DataIns").Value = Me.DataIns
                        cmdInsertT.Parameters("@UserMod").Value = Me.UserMod
                        cmdInsertT.Parameters("@DataMod").Value = Me.DataMod

                        ' A connection opened inside the scope joins the ambient transaction, so
                        ' the header rolls back with the rows.
                        Using newOpencn As DbConnection = SQLDatabase.getNewOpenConnection
                            cmdInsertT.Connection = newOpencn
                            cmdInsertT.ExecuteNonQuery()
                        End Using
                    Catch ex As Exception
                        MyLog.SystemError("TrasferimentiManager", "Errore salvataggio testata trasferimento.", ex)
                        Throw New System.Exception("Errore in salvataggio testata trasferimenti.", ex)

                    End Try
                    objTransScope.Complete()
                End Using

            End Sub

            Public Function InserisciRiga(ByVal IdArticolo As String, ByVal Prezzo As Decimal, ByVal Quantita As Decimal, ByVal Sconto As Decimal, ByVal Deduzione As Decimal, ByVal Importo As Decimal, Optional ByVal Note As String = "", Optional ByVal NumRiga As Integer = 0, Optional ByVal Sync As String = "", Optional ByVal Esclusione As Boolean = False, Optional ByVal Categoria As Long = 0, Optional ByVal Peso As Decimal = 1, Optional ByVal PrezzoArticolo As Decimal = 0, Optional ByVal CostoArticolo As Decimal = 0, Optional ByVal PrezzoFascia As Decimal = 0, Optional ByVal FasciaPrezzo As Integer = -1, Optional ByVal AnnoArticolo As String = "", Optional ByVal StagioneArticolo As String = "") As Integer
                Dim rigaIns As Integer
                Try
                    ' Positions are 1-based; 0 or a number past the end appends.
                    If NumRiga = 0 Or NumRiga > Me.Righe.Count Then
                        rigaIns = Me.Righe.Count + 1
                    Else
                        rigaIns = NumRiga
                    End If
                    Me.Righe.Insert(rigaIns - 1, New RigaTrasferimento(IdArticolo, Prezzo, Quantita, Sconto, Deduzione, Importo, Note, rigaIns, Sync, Esclusione, Categoria, Peso, PrezzoArticolo, CostoArticolo, PrezzoFascia, FasciaPrezzo, AnnoArticolo, StagioneArticolo, Me.IDNegozioMittente, Nothing))

                    ' Incremento numero capi presenti nell'ordine
                    NumeroCapi = NumeroCapi + Quantita

                    ' Renumbers the rows after the inserted one; with 3 rows and NumRiga 2, the
                    ' new row becomes 2 and the old rows 2 and 3 become 3 and 4.
                    For n As Integer = rigaIns To Righe.Count - 1
                        Righe(n).NRiga += 1
                    Next

                    ' Returns the 1-based position actually used, which differs from NumRiga when
                    ' the row was appended.
                    Return rigaIns
                Catch ex As Exception
                    ' rigaIns is still 0 here if the failure happened before it was assigned.
                    MyLog.SystemError("Trasferimento", "Errore in inserimento riga " & rigaIns.ToString, ex)
                    Throw New System.Exception("Errore in inserimento riga", ex)
                End Try

            End Function
            Public Sub New(ByRef lstOfThread As List(Of Thread), ByVal IDNegozio As String, ByVal NumeroTrasferimentoNegozio As Integer, ByVal Anno As String, Optional ByVal DataTrasferimentoNegozio As Date = #12:00:00 AM#, Optional ByVal DescrizioneMittente As String = "", Optional ByVal IndirizzoMittente As String = "", Optional ByVal CittaMittente As String = "", Optional ByVal CAPMittente As String = "", Optional ByVal ProvinciaMittente As String = "", Optional ByVal PaeseMittente As String = "", Optional ByVal RagSocialeDestinatario As String = "", Optional ByVal PIvaDestinatario As String = "", Optional ByVal CFDestinatario As String = "", Optional ByVal IndirizzoDestinatario As String = "", Optional ByVal CittaDestinatario As String = "", Optional ByVal CAPDestinatario As String = "", Optional ByVal ProvinciaDestinatario As String = "", Optional ByVal PaeseDestinatario As String = "", Optional ByVal TelefonoDestinatario As String = "", Optional ByVal FaxDestinatario As String = "", Optional ByVal IDNegozioDestinazione As String = "", Optional ByVal DescrizioneDestinazione As String = "", Optional ByVal IndirizzoDestinazione As String = "", Optional ByVal CittaDestinazione As String = "", Optional ByVal CAPDestinazione As String = "", Optional ByVal ProvinciaDestinazione As String = "", Optional ByVal PaeseDestinazione As String = "", Optional ByVal Mezzo As String = "", Optional ByVal Causale As String = "", Optional ByVal Aspetto As String = "", Optional ByVal Colli As Integer = 0, Optional ByVal note As String = "", Optional ByVal Porto As String = "", Optional ByVal Peso As Decimal = 0, Optional ByVal NumeroBolla As Integer = 0, Optional ByVal DataBolla As Date = #12:00:00 AM#, Optional ByVal StatoBolla As String = "", Optional ByVal IDTrServer As Integer = 0, Optional ByVal IDTrClient As Integer = 0, Optional ByVal AnnoStagione As String = "", Optional ByVal Stagione As String = "", Optional ByVal SyncCS As String = "", Optional ByVal IDClienteDestinazione As Long = 0, Optional ByVal Vettore As String = "", Optional ByVal DataMailADestinatario As Date = #12:00:00 AM#)

                Dim dataWrk As Date

                mTipoTrasferimento = Nothing
                ' Stays Server until Salva sets it from Modalita.
                OrigineTrasferimento = MovimentiManager.TipoChiamante.Server
                Me.IDNegozioMittente = IDNegozio
                Me.NumeroTrasferimentoNegozio = NumeroTrasferimentoNegozio
                Me.Anno = Anno
                ' The date goes through its text form in the current culture; only a failed round
                ' trip falls back to today.
                If Date.TryParse(DataTrasferimentoNegozio.ToString, dataWrk) Then
                    Me.DataTrasferimentoNegozio = dataWrk
                Else
                    Me.DataTrasferimentoNegozio = Now.Date
                End If
                Me.DescrizioneMittente = DescrizioneMittente
                Me.IndirizzoMittente = IndirizzoMittente
                Me.CittaMittente = CittaMittente
                Me.CAPMittente = CAPMittente
                Me.ProvinciaMittente = ProvinciaMittente
                Me.PaeseMittente = PaeseMittente
                Me.RagioneSocialeDestinatario = RagSocialeDestinatario
                Me.IndirizzoDestinatario = IndirizzoDestinatario
                Me.CittaDestinatario = CittaDestinatario
                Me.CAPDestinatario = CAPDestinatario
                Me.ProvinciaDestinatario = ProvinciaDestinatario
                Me.PaeseDestinatario = PaeseDestinatario
                ' Phone, fax and tax code are turned from Nothing into ""; the other strings are
                ' stored as passed.
                If TelefonoDestinatario Is Nothing Then
                    Me.TelefonoDestinatario = ""
                Else
                    Me.TelefonoDestinatario = TelefonoDestinatario
                End If

                If FaxDestinatario Is Nothing Then
                    Me.FaxDestinatario = ""
                Else
                    Me.FaxDestinatario = FaxDestinatario
                End If

                Me.PIVADestinatario = PIvaDestinatario

                If CFDestinatario Is Nothing Then
                    Me.CFDestinatario = ""
                Else
                    Me.CFDestinatario = CFDestinatario
                End If
                Me.IDNegozioDestinazione = IDNegozioDestinazione
                Me.DescrizioneDestinazione = DescrizioneDestinazione
                Me.IndirizzoDestinazione = IndirizzoDestinazione
                Me.CittaDestinazione = CittaDestinazione
                Me.CAPDestinazione = CAPDestinazione
                Me.ProvinciaDestinazione = ProvinciaDestinazione
                Me.PaeseDestinazione = PaeseDestinazione
                Me.MezzoTrasporto = Mezzo
                Me.AspettoColli = Aspetto
                Me.Colli = Colli
                Me.Causale = Causale
                Me.Note = note
                Me.Porto = Porto
                Me.Vettore = Vettore
                Me.Peso = Peso
                Me.AnnoStagione = AnnoStagione
                Me.Stagione = Stagione
                Me.SyncCS = SyncCS
                Me.NumeroBolla = NumeroBolla
                Me.DataBolla = DataBolla
                Me.StatoBolla = StatoBolla
                Me.DataMailDestinatario = DataMailADestinatario

                Me.IDTrasferimentoTServer = IDTrServer
                Me.IDTrasferimentoTClient = IDTrClient

                Me.mIDClienteDestinazione = IDClienteDestinazione

                Init(lstOfThread)

            End Sub

            Public Sub RichiediSalvaTrasferimentoNelWeb()
                ' Richiesta di salvataggio del trasferimento sul database web in asincrono
                Try
                    ' The Try covers only creating and starting the thread; errors raised inside
                    ' SalvaTrasferimentoNelWeb are not caught here.
                    Dim objThrSalvaWeb As New Thread(AddressOf Me.SalvaTrasferimentoNelWeb)
                    objThrSalvaWeb.IsBackground = True
                    objThrSalvaWeb.Start()

                Catch ex As Exception
                    MyLog.SystemError("Scontrino", "Errore nella generazione del Thread per il Web", ex)
                End Try

            End Sub

            ''' <summary>
            ''' Runs on the calling thread, so the caller waits until the upload returns.
            ''' </summary>
            Public Sub RichiediSalvaTrasferimentoNelWebNoThread()
                Me.SalvaTrasferimentoNelWeb()
            End Sub

        End Class

    End Class

End Namespace
