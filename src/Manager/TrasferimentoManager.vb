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
                ' currRow counts the rows saved so far, lastReported holds the value of currRow at
                ' the last progress event, and rowStep is how many rows must pass between events;
                ' both counters start at 0.
                Dim currRow As Integer
                Dim lastReported As Integer
                Dim rowStep As Integer

                ' VB's & treats Nothing as an empty string, so this key can be built, and logged
                ' below, even when the sending shop is Nothing.
                Dim progressivo As String = IDNegozioMittente & "_" & NumeroTrasferimentoNegozio.ToString & "_" & Anno

                ' Both shop checks run before the Try, so their NegozioNonCodificato_Exception
                ' reaches the caller unwrapped and nothing has been written yet. Each failure is
                ' recorded in the user log and in the system log before the throw.
                If IDNegozioMittente Is Nothing OrElse NegMng.leggiNegozio(IDNegozioMittente) Is Nothing Then
                    MyLog.UserError("TrasferimentoManager", "Trasferimento " & progressivo & " non inserito: Negozio mittente" & IDNegozioMittente & " non definito")
                    MyLog.SystemError("Trasferimento", "Errore in salvataggio trasferimento. Negozio mittente" & IDNegozioMittente & " non definito")
                    Throw New NegozioNonCodificato_Exception("Negozio " & IDNegozioMittente & " non definito")
                End If

                ' A missing destination shop is allowed and the transfer is still saved; only a
                ' non-empty destination that cannot be read stops the save.
                If Not (IDNegozioDestinazione Is Nothing OrElse IDNegozioDestinazione = String.Empty) And NegMng.leggiNegozio(IDNegozioDestinazione) Is Nothing Then
                    ' Checked after the sending shop, so when both shops are unknown only the
                    ' sending shop is reported.
                    MyLog.UserError("TrasferimentoManager", "Trasferimento " & progressivo & " non inserito: Negozio destinazione" & IDNegozioDestinazione & " non definito")
                    MyLog.SystemError("Trasferimento", "Errore in salvataggio trasferimento. Negozio dstinazione" & IDNegozioDestinazione & " non definito")
                    Throw New NegozioNonCodificato_Exception("Negozio " & IDNegozioDestinazione & " non definito")
                End If

                ' Server IDs of earlier copies of this transfer in the sending shop; every one of
                ' them is deleted inside the transaction below.
                Dim lstOfIDServerT As List(Of Integer)
                ' Side used only for the copy search; Modalita itself still decides the origin and
                ' the marker mapping.
                Dim ModWrk As String

                ' Any failure from here on is recorded in the system log and rethrown wrapped in a
                ' new exception that names the progressivo key, so callers see one message format
                ' whatever failed.
                Try

                    ModWrk = Modalita
                    ' The sync marker of the first row decides which side to search for earlier
                    ' copies: any marker containing "SER" searches as server, any other non-empty
                    ' marker as client, and an empty one keeps Modalita.
                    If Me.Righe.Count > 0 AndAlso Me.Righe(0) IsNot Nothing AndAlso Me.Righe(0).SyncCS <> "" Then
                        ' Contains matches "SER" anywhere in the marker, so "SERVER" searches as
                        ' server while "NEW", "CAN" or "RIC" search as client.
                        ' LoadIDTServerNegozio then tests stored markers with StartsWith("SER").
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

                        ' Each copy is removed with SoloStato False, so its rows, header and stock
                        ' movements are deleted. CancellaTrasferimento opens its scope with
                        ' Required, so it joins this transaction and the deletions roll back if
                        ' the new save fails.
                        If Not lstOfIDServerT Is Nothing Then
                            For Each row As Integer In lstOfIDServerT
                                TrasfMng.CancellaTrasferimento(row, False)
                                ' Lets the form process pending messages while a long list of
                                ' earlier copies is deleted.
                                My.Application.DoEvents()
                            Next
                        End If
                        ' Releases the list once every copy has been deleted.
                        lstOfIDServerT = Nothing

                        ' Only "SERVER" in any case means server origin; every other value means
                        ' client. Modalita must not be Nothing, as ToUpper would throw.
                        If Modalita.ToUpper = "SERVER" Then
                            ' RigaTrasferimento.Salva reads OrigineTrasferimento when it posts
                            ' stock movements, so it must be set before any row is saved.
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

                        ' Must run before the rows: it assigns IDTrasferimentoTServer, which each
                        ' row writes as its header link and uses as the movement document number.
                        ' The header's own marker is passed in and then replaced by the mapped
                        ' value.
                        Me.SalvaTestata(Modalita, dtaAzione, SyncCS)

                        ' The total is rows + 1 because step 1 is the header; row progress is
                        ' therefore reported as currRow + 1.
                        RaiseEvent SalvataggioInCorso(1, Righe.Count + 1)

                        ' Nothing when the causale is not coded, which later skips the packing
                        ' list.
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

                        ' Rows are written in list order, and each riga.Salva both inserts its row
                        ' and posts its stock movements inside this transaction.
                        For Each riga As RigaTrasferimento In Righe
                            If ForzaNuovoTrasferimento Then
                                ' Same reset as the header: with a client detail ID of 0,
                                ' riga.Salva copies the new server detail ID into it, and an empty
                                ' marker restarts as "NEW" or "SERVER".
                                riga.IDTrasferimentoDClient = 0
                                riga.SyncCS = ""
                            End If
                            ' The row's current marker goes in as CurrSync and riga.Salva
                            ' overwrites SyncCS with the mapped value.
                            riga.Salva(Me, Modalita, dtaAzione, riga.SyncCS)
                            currRow = currRow + 1

                            ' With 250 rows and a step of 2, events go out after rows 2, 4, … 250
                            ' with values 3, 5, … 251 out of 251; with 30 rows and a step of 1,
                            ' every row raises one.
                            If currRow - lastReported >= rowStep Then
                                RaiseEvent SalvataggioInCorso(currRow + 1, Righe.Count + 1)
                                lastReported = currRow
                            End If

                            ' Only the rows that were saved are summed, so after a failure
                            ' mid-loop the count is partial; the transaction rolls back anyway.
                            NumeroCapi = NumeroCapi + riga.Quantita

                        Next

                        ' Reached only after the header and every row are written; the nested
                        ' scopes of SalvaTestata and CancellaTrasferimento have already completed,
                        ' so this commits them all.
                        objTransScope.Complete()

                    End Using

                    ' Runs after the commit; a failure to send the mail goes to the user log, so the
                    ' saved transfer still counts as saved and the web upload still starts.
                    If sendMail Then
                        Try
                            ' InviaMail writes the mail date with its own connection after the
                            ' commit, so a failure there cannot undo the transfer.
                            InviaMail(Me)
                        Catch ex As Exception
                            MyLog.UserError("TrasferimentoManager", "Trasferimento " & progressivo & " salvato, mail non inviata.", ex)
                        End Try
                    End If
                    ' A failure to start the upload thread is only logged, so the local save still
                    ' counts as successful.
                    Try
                        ' The thread reads this object's fields after the commit, so it sends the
                        ' server IDs and markers assigned during this save.
                        Dim objThrSalvaWeb As New Thread(AddressOf Me.SalvaTrasferimentoNelWeb)
                        ' A background thread does not keep the application alive, so an upload
                        ' still running at exit is cut off.
                        objThrSalvaWeb.IsBackground = True
                        objThrSalvaWeb.Start()

                    Catch ex As Exception
                        MyLog.SystemError("Trasferimento", "Errore nella generazione del Trhead per il Web", ex)
                    End Try
                Catch ex As Exception
                    ' A failure in SalvaTestata has already been recorded in the system log there,
                    ' so it is recorded twice and wrapped twice.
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
                    ' CreaPL names the file from IDTrasferimentoTServer, which SalvaTestata has
                    ' already set; it needs both the creaFilePL flag of the causale and the
                    ' CreaPLdaBolla setting.
                    TrasferimentoManager.CreaPL(Me)
                End If

                ' Unlike the progress event, this is raised only when the save and packing list
                ' both succeed.
                RaiseEvent SalvataggioCompletato()

            End Sub

            ''' <summary>
            ''' Writes the header row: it takes a new server ID, derives the client ID and the
            ''' marker, stamps the user and date, fills the insert command prepared in Init and runs
            ''' it. Modalita must not be Nothing, because ToUpper would throw.
            ''' </summary>
            Private Sub SalvaTestata(ByVal Modalita As String, ByVal dtaAzione As Date, Optional ByVal CurrSync As String = "")

                ' Required joins the scope opened by Salva, so this Complete alone commits
                ' nothing; an exception here skips it and dooms the caller's transaction too.
                Using objTransScope As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                    ' Complete stands after End Try, so an exception is recorded in the system
                    ' log, rethrown, and skips Complete.
                    Try
                        ' The server ID is always overwritten from the counter, so any server ID
                        ' given to the constructor is not kept on save.
                        Me.IDTrasferimentoTServer = ContatoreManager.getInstance().getLngContatore(SQLDatabase.getDefaultOpenConnection, "TrasferimentoT")
                        ' ho creato il Testata e devo assegnare, se previsto, l'ID del Clietn al metodo che ha richiesto l'inserimento
                        ' aggiorno il testata prevedendo un ID del lato client uguale
                        If Me.IDTrasferimentoTClient = 0 Then
                            ' A new transfer whose counter returns 5120 gets 5120 as both IDs; a
                            ' transfer that already has a client ID keeps it, so copies across
                            ' sides share that client ID.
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

                        ' Insert and modify stamps get the same user and date because every save
                        ' inserts a fresh header.
                        Me.UserIns = CurrentUser.GetInstance.Nome
                        Me.DataIns = dtaAzione

                        Me.UserMod = CurrentUser.GetInstance.Nome
                        Me.DataMod = dtaAzione

                        ' Each name set here must be one of ColonneT, because Init adds exactly
                        ' one parameter for each column in that array and no other.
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
                        ' A Nothing status is written as an empty string.
                        cmdInsertT.Parameters("@StatoBolla").Value = IIf(StatoBolla Is Nothing, "", StatoBolla)
                        cmdInsertT.Parameters("@AnnoStagione").Value = Me.AnnoStagione
                        cmdInsertT.Parameters("@Stagione").Value = Me.Stagione
                        cmdInsertT.Parameters("@SyncCS").Value = Me.SyncCS


                        ' Only a positive client ID is written; 0 is stored as NULL.
                        cmdInsertT.Parameters("@IDClienteDestinazione").Value = If(IDClienteDestinazione.HasValue AndAlso IDClienteDestinazione.Value > 0, CObj(IDClienteDestinazione.Value), DBNull.Value)
                        cmdInsertT.Parameters("@Vettore").Value = Me.Vettore
                        ' Same range rule as DataBolla: the constructor default of year 1 and any
                        ' date before 1753 become NULL.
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
                            ' The command is cached per instance, so its connection is reassigned
                            ' on every save to the one opened here.
                            cmdInsertT.Connection = newOpencn
                            cmdInsertT.ExecuteNonQuery()
                        End Using
                    Catch ex As Exception
                        ' The caller's handler records this again in the system log and wraps it
                        ' again.
                        MyLog.SystemError("TrasferimentiManager", "Errore salvataggio testata trasferimento.", ex)
                        Throw New System.Exception("Errore in salvataggio testata trasferimenti.", ex)

                    End Try
                    objTransScope.Complete()
                End Using

            End Sub

            ''' <summary>
            ''' Adds a row only in memory, linked to the sending shop and without a client detail
            ''' ID, and keeps NRiga matching list order; nothing reaches the database until Salva.
            ''' </summary>
            Public Function InserisciRiga(ByVal IdArticolo As String, ByVal Prezzo As Decimal, ByVal Quantita As Decimal, ByVal Sconto As Decimal, ByVal Deduzione As Decimal, ByVal Importo As Decimal, Optional ByVal Note As String = "", Optional ByVal NumRiga As Integer = 0, Optional ByVal Sync As String = "", Optional ByVal Esclusione As Boolean = False, Optional ByVal Categoria As Long = 0, Optional ByVal Peso As Decimal = 1, Optional ByVal PrezzoArticolo As Decimal = 0, Optional ByVal CostoArticolo As Decimal = 0, Optional ByVal PrezzoFascia As Decimal = 0, Optional ByVal FasciaPrezzo As Integer = -1, Optional ByVal AnnoArticolo As String = "", Optional ByVal StagioneArticolo As String = "") As Integer
                Dim rigaIns As Integer
                Try
                    ' Positions are 1-based; 0 or a number past the end appends.
                    If NumRiga = 0 Or NumRiga > Me.Righe.Count Then
                        rigaIns = Me.Righe.Count + 1
                    Else
                        rigaIns = NumRiga
                    End If
                    ' The new row is created with NRiga already set to rigaIns.
                    Me.Righe.Insert(rigaIns - 1, New RigaTrasferimento(IdArticolo, Prezzo, Quantita, Sconto, Deduzione, Importo, Note, rigaIns, Sync, Esclusione, Categoria, Peso, PrezzoArticolo, CostoArticolo, PrezzoFascia, FasciaPrezzo, AnnoArticolo, StagioneArticolo, Me.IDNegozioMittente, Nothing))

                    ' Incremento numero capi presenti nell'ordine
                    NumeroCapi = NumeroCapi + Quantita

                    ' Renumbers the rows after the inserted one; with 3 rows and NumRiga 2, the
                    ' new row becomes 2 and the old rows 2 and 3 become 3 and 4.
                    For n As Integer = rigaIns To Righe.Count - 1
                        ' n is a 0-based index; the new row sits at rigaIns - 1, so starting at
                        ' rigaIns shifts only the rows after it, and an appended row leaves the
                        ' range empty.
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
            ''' <summary>
            ''' Copies the arguments into the fields, applying the defaults below, and ends with
            ''' Init, which creates Righe, the two managers and this instance's insert command; rows
            ''' can only be added after construction.
            ''' </summary>
            Public Sub New(ByRef lstOfThread As List(Of Thread), ByVal IDNegozio As String, ByVal NumeroTrasferimentoNegozio As Integer, ByVal Anno As String, Optional ByVal DataTrasferimentoNegozio As Date = #12:00:00 AM#, Optional ByVal DescrizioneMittente As String = "", Optional ByVal IndirizzoMittente As String = "", Optional ByVal CittaMittente As String = "", Optional ByVal CAPMittente As String = "", Optional ByVal ProvinciaMittente As String = "", Optional ByVal PaeseMittente As String = "", Optional ByVal RagSocialeDestinatario As String = "", Optional ByVal PIvaDestinatario As String = "", Optional ByVal CFDestinatario As String = "", Optional ByVal IndirizzoDestinatario As String = "", Optional ByVal CittaDestinatario As String = "", Optional ByVal CAPDestinatario As String = "", Optional ByVal ProvinciaDestinatario As String = "", Optional ByVal PaeseDestinatario As String = "", Optional ByVal TelefonoDestinatario As String = "", Optional ByVal FaxDestinatario As String = "", Optional ByVal IDNegozioDestinazione As String = "", Optional ByVal DescrizioneDestinazione As String = "", Optional ByVal IndirizzoDestinazione As String = "", Optional ByVal CittaDestinazione As String = "", Optional ByVal CAPDestinazione As String = "", Optional ByVal ProvinciaDestinazione As String = "", Optional ByVal PaeseDestinazione As String = "", Optional ByVal Mezzo As String = "", Optional ByVal Causale As String = "", Optional ByVal Aspetto As String = "", Optional ByVal Colli As Integer = 0, Optional ByVal note As String = "", Optional ByVal Porto As String = "", Optional ByVal Peso As Decimal = 0, Optional ByVal NumeroBolla As Integer = 0, Optional ByVal DataBolla As Date = #12:00:00 AM#, Optional ByVal StatoBolla As String = "", Optional ByVal IDTrServer As Integer = 0, Optional ByVal IDTrClient As Integer = 0, Optional ByVal AnnoStagione As String = "", Optional ByVal Stagione As String = "", Optional ByVal SyncCS As String = "", Optional ByVal IDClienteDestinazione As Long = 0, Optional ByVal Vettore As String = "", Optional ByVal DataMailADestinatario As Date = #12:00:00 AM#)

                ' Receives the parsed value of the date's text form.
                Dim dataWrk As Date

                ' Set by Salva from the causale.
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
                ' Becomes the CurrSync that Salva passes to SalvaTestata, unless
                ' ForzaNuovoTrasferimento clears it.
                Me.SyncCS = SyncCS
                ' Widening Integer to Integer? always gives HasValue, so the default 0 counts as
                ' set; SalvaTestata still writes it as NULL because it is not above 0.
                Me.NumeroBolla = NumeroBolla
                ' The default #12:00:00 AM# is year 1, below the SqlDateTime range, so
                ' SalvaTestata writes it as NULL and the web upload sends it as absent.
                Me.DataBolla = DataBolla
                Me.StatoBolla = StatoBolla
                Me.DataMailDestinatario = DataMailADestinatario

                ' Kept only in memory; SalvaTestata replaces it with a new counter value.
                Me.IDTrasferimentoTServer = IDTrServer
                Me.IDTrasferimentoTClient = IDTrClient

                ' Stored raw; the IDClienteDestinazione property exposes it only when positive.
                Me.mIDClienteDestinazione = IDClienteDestinazione

                ' Must come last only in the sense that Righe does not exist before it; no field
                ' set above is read by Init.
                Init(lstOfThread)

            End Sub

            Public Sub RichiediSalvaTrasferimentoNelWeb()
                ' Richiesta di salvataggio del trasferimento sul database web in asincrono
                Try
                    ' The Try covers only creating and starting the thread; errors raised inside
                    ' SalvaTrasferimentoNelWeb are not caught here.
                    Dim objThrSalvaWeb As New Thread(AddressOf Me.SalvaTrasferimentoNelWeb)
                    ' As a background thread it does not keep the process alive.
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

            ''' <summary>
            ''' Avanzamento and Totale count the header as step 1, so a transfer with n rows reports
            ''' from 1 to n + 1.
            ''' </summary>
            Public Delegate Sub SalvataggioInCorsoEventHandler(ByVal Avanzamento As Integer, ByVal Totale As Integer)
            ''' <summary>
            ''' Raised only by a Salva that finished without an exception.
            ''' </summary>
            Public Delegate Sub SalvataggioCompletatoEventHandler()
            Public Event SalvataggioInCorso As SalvataggioInCorsoEventHandler
            Public Event SalvataggioCompletato As SalvataggioCompletatoEventHandler

            ' Dati della bolla (tabella TrasferimentoT); i nomi sono quelli di SalvaDocumenti.wcfTrasferimento.
            Public IDTrasferimentoTServer As Integer
            ''' <summary>
            ''' 0 means none yet; on save it becomes the new server ID. Copies of one transfer are
            ''' matched by this value together with the sending shop.
            ''' </summary>
            Public IDTrasferimentoTClient As Integer
            ''' <summary>
            ''' Must name a shop NegMng can read, or Salva refuses to save; it also starts the
            ''' progressivo key, the web key and the copy search.
            ''' </summary>
            Public IDNegozioMittente As String
            Public NumeroTrasferimentoNegozio As Integer
            Public Anno As String
            Public DataTrasferimentoNegozio As Date
            Public DescrizioneMittente As String
            Public IndirizzoMittente As String
            Public CittaMittente As String
            Public CAPMittente As String
            Public ProvinciaMittente As String
            Public PaeseMittente As String
            Public RagioneSocialeDestinatario As String
            Public PIVADestinatario As String
            Public CFDestinatario As String
            Public IndirizzoDestinatario As String
            Public CittaDestinatario As String
            Public CAPDestinatario As String
            Public ProvinciaDestinatario As String
            Public PaeseDestinatario As String
            Public TelefonoDestinatario As String
            Public FaxDestinatario As String
            ''' <summary>
            ''' May be empty: the save goes ahead and only the sending shop's stock moves.
            ''' </summary>
            Public IDNegozioDestinazione As String
            Public DescrizioneDestinazione As String
            Public IndirizzoDestinazione As String
            Public CittaDestinazione As String
            Public CAPDestinazione As String
            Public ProvinciaDestinazione As String
            Public PaeseDestinazione As String
            Public MezzoTrasporto As String
            Public AspettoColli As String
            Public Colli As Integer
            Public Causale As String
            Public Note As String
            Public Porto As String
            Public Vettore As String
            Public Peso As Decimal
            Public AnnoStagione As String
            Public Stagione As String
            ''' <summary>
            ''' Markers seen in this code: "NEW", "SPE", "NEWELI" and "CAN" come from clients;
            ''' "SERVER", "RIC" and "ELI" are set on the server or after an accepted upload.
            ''' </summary>
            Public SyncCS As String
            ''' <summary>
            ''' Values of 0 or less are treated as no bill number both in the database and in the
            ''' web upload.
            ''' </summary>
            Public NumeroBolla As Integer?
            Public DataBolla As Date?
            Public StatoBolla As String
            Public DataMailDestinatario As Date?
            ''' Somma delle quantità delle righe.
            Public NumeroCapi As Decimal
            ''' <summary>
            ''' List order and NRiga match after InserisciRiga or CaricaTrasferimento, and rows are
            ''' saved and uploaded in this order.
            ''' </summary>
            Public Righe As List(Of RigaTrasferimento)

            ''' <summary>
            ''' Raw destination client ID; 0 means none.
            ''' </summary>
            Private mIDClienteDestinazione As Long
            Private UserIns As String
            Private DataIns As Date
            Private UserMod As String
            Private DataMod As Date
            ''' <summary>
            ''' Friend so that RigaTrasferimento.Salva can pass it to MovimentiManager; the
            ''' constructor sets Server and Salva sets it from Modalita.
            ''' </summary>
            Friend OrigineTrasferimento As MovimentiManager.TipoChiamante
            ''' <summary>
            ''' Stays Nothing until Salva reads the causale, and stays Nothing when the causale is
            ''' not coded.
            ''' </summary>
            Private mTipoTrasferimento As impostazioniTrasferimento
            Private NegMng As NegoziManager
            Private TrasfMng As TrasferimentoManager
            ''' <summary>
            ''' Built once per instance in Init and reused by each SalvaTestata.
            ''' </summary>
            Private cmdInsertT As DbCommand

            ''' Cliente destinatario, se la bolla ne ha uno (ID maggiore di zero).
            Public ReadOnly Property IDClienteDestinazione() As Long?
                Get
                    ' Returning Nothing makes HasValue False, which the mail, the web upload and
                    ' the insert all use to skip the client.
                    If mIDClienteDestinazione > 0 Then Return mIDClienteDestinazione
                    Return Nothing
                End Get
            End Property

            ''' <summary>
            ''' The INSERT column list and its parameter list are both built from this array in one
            ''' order, so columns and values always pair up; adding a column here also needs a value
            ''' in SalvaTestata.
            ''' </summary>
            Private Shared ReadOnly ColonneT As String() = {"IDTrasferimentoTServer", "IDTrasferimentoTClient", "IDNegozio", "NumeroTrasferimentoNegozio", _
                "DataTrasferimentoNegozio", "DescrizioneMittente", "IndirizzoMittente", "CittaMittente", "CAPMittente", "ProvinciaMittente", "PaeseMittente", _
                "RagSocialeDestinatario", "PIvaDestinatario", "CFDestinatario", "IndirizzoDestinatario", "CittaDestinatario", "CAPDestinatario", _
                "ProvinciaDestinatario", "PaeseDestinatario", "TelefonoDestinatario", "FaxDestinatario", "IDNegozioDestinazione", "DescrizioneDestinazione", _
                "IndirizzoDestinazione", "CittaDestinazione", "CAPDestinazione", "ProvinciaDestinazione", "PaeseDestinazione", "Mezzo", "Causale", "Porto", _
                "Aspetto", "Colli", "Peso", "Anno", "Note", "NumeroBolla", "DataBolla", "StatoBolla", "AnnoStagione", "Stagione", "SyncCS", _
                "IDClienteDestinazione", "Vettore", "DataMailDestinatario", "UserIns", "DataIns", "UserMod", "DataMod"}

            Private Sub Init(ByRef lstOfThread As List(Of Thread))
                NegMng = New NegoziManager
                TrasfMng = New TrasferimentoManager(lstOfThread)
                Righe = New List(Of RigaTrasferimento)
                ' For columns A and B this builds INSERT INTO TrasferimentoT ([A],[B]) VALUES
                ' (@A,@B).
                cmdInsertT = MyCastDB.NuovoCommand("INSERT INTO TrasferimentoT ([" & String.Join("],[", ColonneT) & "]) VALUES (@" & String.Join(",@", ColonneT) & ")")
                For Each c As String In ColonneT
                    Dim tipo As MyCastDB.tipiDati = MyCastDB.tipiDati.Testo
                    ' A column not named in a Case stays Testo.
                    Select Case c
                        Case "IDTrasferimentoTServer", "IDTrasferimentoTClient", "NumeroTrasferimentoNegozio", "Colli", "NumeroBolla", "IDClienteDestinazione"
                            tipo = MyCastDB.tipiDati.Intero
                        Case "Peso"
                            tipo = MyCastDB.tipiDati.Decimale
                        Case "DataTrasferimentoNegozio", "DataBolla", "DataMailDestinatario", "DataIns", "DataMod"
                            tipo = MyCastDB.tipiDati.Data
                    End Select
                    ' Text parameters get size 255 and all others 50.
                    cmdInsertT.Parameters.Add(MyCastDB.NuovoParametro("@" & c, tipo, If(tipo = MyCastDB.tipiDati.Testo, 255, 50)))
                Next
            End Sub

            ''' Manda la bolla per mail ai destinatari previsti dalle preferenze (negozio di destinazione,
            ''' cliente destinatario, in copia il negozio mittente) e ne segna la data di invio.
            Private Sub InviaMail(ByVal tr As Trasferimento)
                ' Collects the destination shop's address and then the client's address, each only
                ' when its setting is on and the address is not empty.
                Dim destinatari As New List(Of String)
                ' Read only to pick the sending address below.
                Dim mittente As NegoziManager.Negozio = NegMng.leggiNegozio(tr.IDNegozioMittente)
                If CFGManager.InviaMailBollaNegozioDestinatario AndAlso Not String.IsNullOrEmpty(tr.IDNegozioDestinazione) Then
                    Dim dest As NegoziManager.Negozio = NegMng.leggiNegozio(tr.IDNegozioDestinazione)
                    If dest IsNot Nothing AndAlso Not String.IsNullOrEmpty(dest.Mail) Then destinatari.Add(dest.Mail)
                End If
                If CFGManager.InviaMailBollaClienteDestinatario AndAlso tr.IDClienteDestinazione.HasValue Then
                    Dim cli As ClientiManager.Cliente = New ClientiManager().leggiCliente(tr.IDClienteDestinazione.Value)
                    If cli IsNot Nothing AndAlso Not String.IsNullOrEmpty(cli.EMail) Then destinatari.Add(cli.EMail)
                End If
                ' With no recipients no mail is sent and DataMailDestinatario stays as it was.
                If destinatari.Count = 0 Then Exit Sub
                ' Falls back to CFGManager.RecapitoMail when the sending shop has no address.
                Dim mailMittente As String = If(mittente IsNot Nothing AndAlso Not String.IsNullOrEmpty(mittente.Mail), mittente.Mail, CFGManager.RecapitoMail)
                ' The subject is the configured text, the shop's transfer number and the transfer
                ' date in short-date form.
                Dim oggetto As String = CFGManager.OggettoMailBolla & " " & tr.NumeroTrasferimentoNegozio & " del " & tr.DataTrasferimentoNegozio.ToShortDateString
                If Functions.SendMail(mailMittente, destinatari, oggetto, CFGManager.CorpoMailBolla, False, CFGManager.InviaMailBollaNegozioMittente) Then
                    ' Set only when SendMail reports success; the same value is written to the
                    ' header row below.
                    tr.DataMailDestinatario = Now
                    ' A new connection outside any transaction, since Salva has already committed
                    ' the header this UPDATE targets.
                    Using cn As DbConnection = SQLDatabase.getNewOpenConnection()
                        Dim cmd As DbCommand = MyCastDB.NuovoCommand("UPDATE TrasferimentoT SET DataMailDestinatario = @Data WHERE IDTrasferimentoTServer = @ID", cn)
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@Data", MyCastDB.tipiDati.Data, 50))
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@ID", MyCastDB.tipiDati.Intero, 50))
                        cmd.Parameters("@Data").Value = tr.DataMailDestinatario.Value
                        cmd.Parameters("@ID").Value = tr.IDTrasferimentoTServer
                        cmd.ExecuteNonQuery()
                    End Using
                End If
            End Sub

            ''' Invia la bolla al servizio web SalvaDocumenti; se il servizio la accetta lo stato di
            ''' sincronizzazione diventa RIC (ELI se era cancellata). Gli errori sono solo registrati.
            Public Sub SalvaTrasferimentoNelWeb()
                Try
                    ' Uploads only on a client with the web service enabled and its address set;
                    ' anywhere else it returns at once.
                    If CFGManager.Modalita.ToUpper <> "CLIENT" OrElse Not CFGManager.UsaServerWebSalvaDocumenti OrElse CFGManager.ServerWebSalvaDocumenti = "" Then Exit Sub
                    Dim serviceClient As New DorvoRio.SalvaDocumenti.Service1Client
                    ' Windows credentials are set only when a user name is configured; the
                    ' password and domain come with it.
                    If Not CFGManager.UsernameWebSalvaDocumenti = "" Then
                        serviceClient.ClientCredentials.Windows.ClientCredential.UserName = CFGManager.UsernameWebSalvaDocumenti
                        serviceClient.ClientCredentials.Windows.ClientCredential.Password = CFGManager.PasswordWebSalvaDocumenti
                        serviceClient.ClientCredentials.Windows.ClientCredential.Domain = CFGManager.DominioWebSalvaDocumenti
                    End If
                    serviceClient.Endpoint.Address = New System.ServiceModel.EndpointAddress(CFGManager.ServerWebSalvaDocumenti)
                    Dim w As New DorvoRio.SalvaDocumenti.wcfTrasferimento
                    w.IDTrasferimentoTServer = IDTrasferimentoTServer : w.mIDTrasferimentoTClient = IDTrasferimentoTClient
                    ' Same key format as the progressivo used in Salva's log messages.
                    w.IDTrasferimentoNegozio = IDNegozioMittente & "_" & NumeroTrasferimentoNegozio & "_" & Anno
                    w.IDNegozioMittente = IDNegozioMittente : w.NumeroTrasferimentoNegozio = NumeroTrasferimentoNegozio : w.Anno = Anno
                    w.DataTrasferimentoNegozio = DataTrasferimentoNegozio : w.DescrizioneMittente = DescrizioneMittente
                    w.IndirizzoMittente = IndirizzoMittente : w.CittaMittente = CittaMittente : w.CAPMittente = CAPMittente
                    w.ProvinciaMittente = ProvinciaMittente : w.PaeseMittente = PaeseMittente : w.RagioneSocialeDestinatario = RagioneSocialeDestinatario
                    w.PIVADestinatario = PIVADestinatario : w.CFDestinatario = CFDestinatario : w.IndirizzoDestinatario = IndirizzoDestinatario
                    w.CittaDestinatario = CittaDestinatario : w.CAPDestinatario = CAPDestinatario : w.ProvinciaDestinatario = ProvinciaDestinatario
                    w.PaeseDestinatario = PaeseDestinatario : w.TelefonoDestinatario = TelefonoDestinatario : w.FaxDestinatario = FaxDestinatario
                    w.IDNegozioDestinazione = IDNegozioDestinazione : w.DescrizioneDestinazione = DescrizioneDestinazione
                    w.IndirizzoDestinazione = IndirizzoDestinazione : w.CittaDestinazione = CittaDestinazione : w.CAPDestinazione = CAPDestinazione
                    w.ProvinciaDestinazione = ProvinciaDestinazione : w.PaeseDestinazione = PaeseDestinazione : w.MezzoTrasporto = MezzoTrasporto
                    w.AspettoColli = AspettoColli : w.Colli = Colli : w.Causale = Causale : w.Note = Note : w.Porto = Porto : w.Vettore = Vettore
                    w.Peso = Peso : w.AnnoStagione = AnnoStagione : w.Stagione = Stagione : w.SyncCS = SyncCS : w.mStatoBolla = StatoBolla
                    ' Each mEsiste flag tells the service whether the value next to it holds a
                    ' real value; a bill number of 0 is sent as absent.
                    w.mEsisteNumBolla = NumeroBolla.HasValue AndAlso NumeroBolla.Value > 0 : If w.mEsisteNumBolla Then w.mNumBolla = NumeroBolla.Value
                    ' Date.MinValue is year 1, the constructor default, so an unset bill date is
                    ' sent as absent.
                    w.mEsisteDataBolla = DataBolla.HasValue AndAlso DataBolla.Value > Date.MinValue : If w.mEsisteDataBolla Then w.mDataBolla = DataBolla.Value
                    w.mEsisteDataMailDestinatario = DataMailDestinatario.HasValue AndAlso DataMailDestinatario.Value > Date.MinValue
                    If w.mEsisteDataMailDestinatario Then w.mDataMailDestinatario = DataMailDestinatario.Value
                    ' The flag follows the property and is True only for a positive ID, while the
                    ' raw field is copied either way.
                    w.mEsisteIDClienteDestinazione = IDClienteDestinazione.HasValue : w.mIDClienteDestinazione = mIDClienteDestinazione
                    Dim wr As New List(Of DorvoRio.SalvaDocumenti.wcfRigaTrasferimento)
                    For Each r As RigaTrasferimento In Righe
                        Dim x As New DorvoRio.SalvaDocumenti.wcfRigaTrasferimento
                        x.IDTrasferimentoDServer = r.IDTrasferimentoDServer : x.IDTrasferimentoDClient = r.IDTrasferimentoDClient : x.NRiga = r.NRiga
                        x.mIDArticolo = r.IDArticolo : x.Prezzo = r.Prezzo : x.Quantita = r.Quantita : x.Sconto = r.Sconto : x.Deduzione = r.Deduzione
                        x.Importo = r.Importo : x.Note = r.Note : x.SyncCS = r.SyncCS : x.mCategoria = r.Categoria : x.mPeso = r.Peso
                        x.mPrezzoArticolo = r.PrezzoArticolo : x.mCostoArticolo = r.CostoArticolo : x.mPrezzoFascia = r.PrezzoFascia
                        x.mFasciaPrezzo = r.FasciaPrezzo : x.mAnnoArticolo = r.AnnoArticolo : x.mStagioneArticolo = r.StagioneArticolo
                        wr.Add(x)
                    Next
                    w.Righe = wr.ToArray
                    Try
                        ' Only a result of OK changes the marker; any other result is recorded in
                        ' the system log and the marker stays.
                        If serviceClient.SalvaTrasferimento(w) = DorvoRio.SalvaDocumenti.WCFrisultato.OK Then
                            ' "CAN" and "NEWELI" become "ELI", and every other marker becomes
                            ' "RIC", on both header and rows.
                            TrasfMng.CambiaStatoSync(IDTrasferimentoTServer, If(SyncCS = "CAN" OrElse SyncCS = "NEWELI", "ELI", "RIC"))
                        Else
                            MyLog.SystemError("Trasferimento", "Trasferimento " & w.IDTrasferimentoNegozio & " non accettato dal servizio web.")
                        End If
                    Finally
                        ' Close can throw when the channel is faulted; Abort then releases it
                        ' without a clean shutdown.
                        Try
                            serviceClient.Close()
                        Catch ex As Exception
                            serviceClient.Abort()
                        End Try
                    End Try
                Catch ex As Exception
                    ' Every failure ends here and goes only to the system log, so a background
                    ' upload never surfaces an error.
                    MyLog.SystemError("Trasferimento", "Errore nel salvataggio del trasferimento NEL WEB, IDTserver: " & IDTrasferimentoTServer, ex)
                End Try
            End Sub

        End Class

        ''' Riga di una bolla (tabella TrasferimentoD).
        Public Class RigaTrasferimento
            ''' <summary>
            ''' Set from the "TrasferimentoD" counter on each save.
            ''' </summary>
            Public IDTrasferimentoDServer As Integer
            ''' <summary>
            ''' 0 means none; on save it takes the server detail ID.
            ''' </summary>
            Public IDTrasferimentoDClient As Integer
            Public IDArticolo As String
            Public Prezzo As Decimal
            ''' <summary>
            ''' Summed into NumeroCapi and rounded to a whole number of pieces for stock movements.
            ''' </summary>
            Public Quantita As Decimal
            Public Sconto As Decimal
            Public Deduzione As Decimal
            ''' <summary>
            ''' Divided by Quantita to give the unit price of the stock movement.
            ''' </summary>
            Public Importo As Decimal
            Public Note As String
            ''' <summary>
            ''' 1-based position in the transfer, written to the Riga column.
            ''' </summary>
            Public NRiga As Integer
            Public SyncCS As String
            ''' Riga da non movimentare (resta sulla bolla ma non passa ai documenti derivati).
            Public Esclusione As Boolean
            Public Categoria As Long
            Public Peso As Decimal
            Public PrezzoArticolo As Decimal
            Public CostoArticolo As Decimal
            Public PrezzoFascia As Decimal
            Public FasciaPrezzo As Integer
            Public AnnoArticolo As String
            Public StagioneArticolo As String
            ''' <summary>
            ''' The sending shop, copied from the transfer when the row is built.
            ''' </summary>
            Public IDNegozio As String

            ''' <summary>
            ''' Note and Sync given as Nothing become empty strings. IDTrasferimentoDClient is an
            ''' Object so a raw reader value can be passed; DBNull, Nothing or non-numeric input
            ''' leaves it at 0.
            ''' </summary>
            Public Sub New(ByVal IdArticolo As String, ByVal Prezzo As Decimal, ByVal Quantita As Decimal, ByVal Sconto As Decimal, ByVal Deduzione As Decimal, ByVal Importo As Decimal, ByVal Note As String, ByVal NRiga As Integer, ByVal Sync As String, ByVal Esclusione As Boolean, ByVal Categoria As Long, ByVal Peso As Decimal, ByVal PrezzoArticolo As Decimal, ByVal CostoArticolo As Decimal, ByVal PrezzoFascia As Decimal, ByVal FasciaPrezzo As Integer, ByVal AnnoArticolo As String, ByVal StagioneArticolo As String, ByVal IDNegozio As String, ByVal IDTrasferimentoDClient As Object)
                Me.IDArticolo = IdArticolo : Me.Prezzo = Prezzo : Me.Quantita = Quantita : Me.Sconto = Sconto : Me.Deduzione = Deduzione
                Me.Importo = Importo : Me.Note = If(Note, "") : Me.NRiga = NRiga : Me.SyncCS = If(Sync, "") : Me.Esclusione = Esclusione
                Me.Categoria = Categoria : Me.Peso = Peso : Me.PrezzoArticolo = PrezzoArticolo : Me.CostoArticolo = CostoArticolo
                Me.PrezzoFascia = PrezzoFascia : Me.FasciaPrezzo = FasciaPrezzo : Me.AnnoArticolo = AnnoArticolo
                Me.StagioneArticolo = StagioneArticolo : Me.IDNegozio = IDNegozio
                If IsNumeric(IDTrasferimentoDClient) Then Me.IDTrasferimentoDClient = CInt(IDTrasferimentoDClient)
            End Sub

            ''' Scrive la riga in TrasferimentoD sotto la testata di tr, dentro la transazione di Trasferimento.Salva.
            Public Sub Salva(ByVal tr As Trasferimento, ByVal Modalita As String, ByVal dtaAzione As Date, ByVal CurrSync As String)
                ' Each save takes a new server detail ID, so resaving the same row never reuses
                ' its old one.
                IDTrasferimentoDServer = CInt(ContatoreManager.getInstance().getLngContatore(SQLDatabase.getDefaultOpenConnection, "TrasferimentoD"))
                If IDTrasferimentoDClient = 0 Then IDTrasferimentoDClient = IDTrasferimentoDServer
                ' Stessa regola della testata.
                If Modalita.ToUpper = "SERVER" Then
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
                    Dim cmd As DbCommand = MyCastDB.NuovoCommand("INSERT INTO TrasferimentoD ([IDTrasferimentoDServer],[IDTrasferimentoDClient],[IDTrasferimentoTServer]," & _
                        "[Riga],[IDArticolo],[Prezzo],[Quantita],[Sconto],[Deduzione],[Importo],[Note],[SyncCS],[Categoria],[Peso],[PrezzoAn],[CostoAn]," & _
                        "[PrezzoFascia],[FasciaPrezzo],[AnnoAn],[StagioneAn]) VALUES (@IDTrasferimentoDServer,@IDTrasferimentoDClient,@IDTrasferimentoTServer," & _
                        "@Riga,@IDArticolo,@Prezzo,@Quantita,@Sconto,@Deduzione,@Importo,@Note,@SyncCS,@Categoria,@Peso,@PrezzoAn,@CostoAn,@PrezzoFascia," & _
                        "@FasciaPrezzo,@AnnoAn,@StagioneAn)", cn)
                    ' Values are keyed by parameter name, and the parameters are created from this
                    ' dictionary by ScontrinoManager.Scontrino.AggiungiParametri.
                    Dim valori As New Dictionary(Of String, Object)
                    valori("@IDTrasferimentoDServer") = IDTrasferimentoDServer : valori("@IDTrasferimentoDClient") = IDTrasferimentoDClient
                    valori("@IDTrasferimentoTServer") = tr.IDTrasferimentoTServer : valori("@Riga") = NRiga : valori("@IDArticolo") = IDArticolo
                    valori("@Prezzo") = Prezzo : valori("@Quantita") = Quantita : valori("@Sconto") = Sconto : valori("@Deduzione") = Deduzione
                    valori("@Importo") = Importo : valori("@Note") = Note : valori("@SyncCS") = SyncCS : valori("@Categoria") = Categoria
                    valori("@Peso") = Peso : valori("@PrezzoAn") = PrezzoArticolo : valori("@CostoAn") = CostoArticolo
                    valori("@PrezzoFascia") = PrezzoFascia : valori("@FasciaPrezzo") = FasciaPrezzo : valori("@AnnoAn") = AnnoArticolo
                    valori("@StagioneAn") = StagioneArticolo
                    ScontrinoManager.Scontrino.AggiungiParametri(cmd, valori)
                    cmd.ExecuteNonQuery()
                End Using
                ' The line moves the stock (Movimento, Giacenza) as a receipt's line does: the pieces leave the
                ' sending shop and reach the destination shop, when there is one; a line marked Esclusione, or one
                ' of a transfer that reaches the head office cancelled (ELI), moves nothing.
                If Not Esclusione AndAlso SyncCS <> "ELI" Then
                    ' When the configured VAT rate cannot be read, the movement gets 0 as its
                    ' rate.
                    Dim iva As IvaManager.Iva = IvaManager.leggiIva(CFGManager.IVA)
                    Dim movMng As New MovimentiManager
                    ' Unit price is Importo / Quantita, so 30 over 3 pieces gives 10; a quantity
                    ' of 0 gives 0 and avoids a division by zero. Each movement is keyed to the
                    ' transfer by its server ID and to the row by its detail ID.
                    Dim muovi As Action(Of String, Integer) = Sub(negozio, pezzi) movMng.nuovo(New MovimentiManager.Movimento(negozio, IDArticolo, pezzi, tr.DataTrasferimentoNegozio,
                        MovimentiManager.Movimento.TipoDocumentoEnum.Bolla, tr.IDTrasferimentoTServer.ToString, If(Quantita = 0, 0D, Importo / Quantita), CostoArticolo,
                        If(iva Is Nothing, 0D, iva.percentuale), StagioneArticolo, AnnoArticolo, FasciaPrezzo, Peso, CInt(Categoria), tr.Causale, IDTrasferimentoDServer.ToString), tr.OrigineTrasferimento)
                    ' CInt rounds halves to even, so a fractional quantity of 2.5 moves 2 pieces;
                    ' 3 pieces move -3 from the sender and +3 to the destination.
                    muovi(tr.IDNegozioMittente, -CInt(Quantita))
                    If Not String.IsNullOrEmpty(tr.IDNegozioDestinazione) Then muovi(tr.IDNegozioDestinazione, CInt(Quantita))
                End If
            End Sub

        End Class

        ''' <summary>
        ''' Passed on to each Trasferimento that this manager builds during import and resend.
        ''' </summary>
        Public myLstOfThread As List(Of Thread)
        ''' <summary>
        ''' Totale is the number of DataTable rows, one per transfer row on the server and one per
        ''' marker update on the client.
        ''' </summary>
        Public Event ImportazioneInCorso(ByVal Avanzamento As Integer, ByVal Totale As Integer)
        Public Event ImportazioneCompletata()

        ''' <summary>
        ''' With no list given, myLstOfThread stays Nothing.
        ''' </summary>
        Public Sub New(Optional ByRef lstOfThread As List(Of Thread) = Nothing)
            myLstOfThread = lstOfThread
        End Sub

        ''' Impostazioni di una causale di trasferimento (DesVar CAUSALE, campo Lingue "TI;S;F;P;C;D").
        Public Class impostazioniTrasferimento
            ''' <summary>
            ''' Defaults to "C " when the first part is blank.
            ''' </summary>
            Public tipoImporto As String
            Public stampaCampoImporto As Boolean
            Public fattura As Boolean
            Public caricaPL As Boolean
            Public creaFilePL As Boolean
            Public datiDDTInRiga As Boolean
        End Class

        ''' Impostazioni della causale; Nothing se la causale non è codificata.
        Public Shared Function getImpostazioniTrasferimento(ByVal Causale As String) As impostazioniTrasferimento
            ' Reads every CAUSALE entry and returns the first one whose Codice matches exactly.
            For Each d As DesvarManager.DesVar In New DesvarManager().leggi("CAUSALE", "")
                If d.Codice = Causale Then
                    ' A Nothing field becomes "", and splitting "" still gives one element, so
                    ' parti(0) always exists.
                    Dim parti() As String = If(d.Lingue, "").Split(";"c)
                    Dim imp As New impostazioniTrasferimento
                    ' "X;S" gives tipoImporto "X" and stampaCampoImporto True, with every other
                    ' flag False because those parts are missing.
                    imp.tipoImporto = If(parti(0).Trim = "", "C ", parti(0))
                    imp.stampaCampoImporto = parti.Length > 1 AndAlso parti(1).Trim = "S"
                    imp.fattura = parti.Length > 2 AndAlso parti(2).Trim = "F"
                    imp.caricaPL = parti.Length > 3 AndAlso parti(3).Trim = "P"
                    ' Only a fifth part of exactly "C" (after Trim) turns on the packing-list file
                    ' that Salva creates.
                    imp.creaFilePL = parti.Length > 4 AndAlso parti(4).Trim = "C"
                    imp.datiDDTInRiga = parti.Length > 5 AndAlso parti(5).Trim = "D"
                    Return imp
                End If
            Next
            Return Nothing
        End Function

        ''' Crea il file della packing list della bolla nella cartella FilesDestPath.
        Public Shared Sub CreaPL(ByVal tr As Trasferimento)
            ' The packing-list builder takes a list, here holding only this transfer's ID.
            Dim idBolle As New List(Of Long)
            idBolle.Add(tr.IDTrasferimentoTServer)
            ' The file name is the server ID in lowercase hexadecimal, so 255 gives "ff".
            Call New PLManager().creaFilePL(idBolle, CFGManager.FilesDestPath, False, 0, 0, Hex(tr.IDTrasferimentoTServer).ToLower, PLManager.tipoOriginePL.Trasferimento)
        End Sub

        ''' Ultimo numero di bolla del negozio nell'anno solare dato; 0 se non ce ne sono.
        Public Function getUltimoNumeroTrasferimentoNegozio(ByVal IDNegozio As String, ByVal Anno As Integer) As Integer
            ' Counts by transfer date in the range from 1 January of Anno up to but not including
            ' 1 January of Anno + 1, not by the Anno column.
            Using cn As DbConnection = SQLDatabase.getNewOpenConnection()
                Dim cmd As DbCommand = MyCastDB.NuovoCommand("SELECT MAX(CONVERT(int, NumeroTrasferimentoNegozio)) FROM TrasferimentoT " & _
                    "WHERE IDNegozio = @IDNegozio AND DataTrasferimentoNegozio >= @Dal AND DataTrasferimentoNegozio < @Al", cn)
                cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
                cmd.Parameters.Add(MyCastDB.NuovoParametro("@Dal", MyCastDB.tipiDati.Data, 50))
                cmd.Parameters.Add(MyCastDB.NuovoParametro("@Al", MyCastDB.tipiDati.Data, 50))
                cmd.Parameters("@IDNegozio").Value = IDNegozio
                cmd.Parameters("@Dal").Value = New Date(Anno, 1, 1)
                cmd.Parameters("@Al").Value = New Date(Anno + 1, 1, 1)
                Dim o As Object = cmd.ExecuteScalar()
                ' With no transfers in that year MAX returns NULL, which arrives as DBNull and
                ' gives 0.
                If o Is Nothing OrElse o Is DBNull.Value Then Return 0
                Return CInt(o)
            End Using
        End Function

        ''' IDTrasferimentoTServer delle copie della bolla con questo IDTrasferimentoTClient nel negozio;
        ''' con Origine "SERVER" solo quelle emesse dal server (SER...), altrimenti solo quelle del client.
        Public Function LoadIDTServerNegozio(ByVal IDNegozio As String, ByVal IDTrasferimentoTClient As Integer, ByVal Origine As String) As List(Of Integer)
            ' Returns each matching server ID once, in reader order.
            Dim lst As New List(Of Integer)
            Using cn As DbConnection = SQLDatabase.getNewOpenConnection()
                ' The LEFT JOIN gives one record per row of the transfer, or one when it has none,
                ' and ISNULL falls back to the header marker when the row's marker is NULL or
                ' there are no rows.
                Dim cmd As DbCommand = MyCastDB.NuovoCommand("SELECT T.IDTrasferimentoTServer, ISNULL(D.SyncCS, T.SyncCS) AS SyncCS FROM TrasferimentoT AS T " & _
                    "LEFT OUTER JOIN TrasferimentoD AS D ON T.IDTrasferimentoTServer = D.IDTrasferimentoTServer " & _
                    "WHERE T.IDTrasferimentoTClient = @IDTrasferimentoTClient AND T.IDNegozio = @IDNegozio", cn)
                cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDTrasferimentoTClient", MyCastDB.tipiDati.Intero, 50))
                cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
                cmd.Parameters("@IDTrasferimentoTClient").Value = IDTrasferimentoTClient
                cmd.Parameters("@IDNegozio").Value = IDNegozio
                Using dr As DbDataReader = cmd.ExecuteReader()
                    While dr.Read()
                        Dim id As Integer = CInt(dr(0))
                        ' Compares two Booleans: with Origine "SERVER" it keeps markers starting
                        ' with "SER", and with any other Origine it keeps the rest. An ID joins
                        ' the list when any one of its records passes, and Contains stops
                        ' duplicates.
                        If dr(1).ToString.StartsWith("SER") = (Origine.ToUpper = "SERVER") AndAlso Not lst.Contains(id) Then lst.Add(id)
                    End While
                End Using
            End Using
            Return lst
        End Function

        ''' Cancella una bolla. Con SoloStato testata e righe restano e si segnano cancellate (SyncCS CAN
        ''' nel client, ELI nel server); altrimenti righe e testata sono eliminate.
        Public Sub CancellaTrasferimento(ByVal IDTrasferimentoTServer As Integer, ByVal SoloStato As Boolean)
            ' Required joins a caller's transaction when there is one, as in Salva, so the
            ' deletion commits or rolls back with it.
            Using ts As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                If SoloStato Then
                    ' A client marks "CAN" and the server marks "ELI"; the rows stay in both
                    ' tables.
                    CambiaStatoSync(IDTrasferimentoTServer, If(CFGManager.Modalita.ToUpper = "CLIENT", "CAN", "ELI"))
                Else
                    Using cn As DbConnection = SQLDatabase.getNewOpenConnection()
                        ' Rows are deleted before the header that they link to.
                        For Each tabella As String In New String() {"TrasferimentoD", "TrasferimentoT"}
                            Dim cmd As DbCommand = MyCastDB.NuovoCommand("DELETE FROM " & tabella & " WHERE IDTrasferimentoTServer = @ID", cn)
                            cmd.Parameters.Add(MyCastDB.NuovoParametro("@ID", MyCastDB.tipiDati.Intero, 50))
                            cmd.Parameters("@ID").Value = IDTrasferimentoTServer
                            cmd.ExecuteNonQuery()
                        Next
                    End Using
                End If
                ' The stock the transfer moved returns as it was, as a deleted receipt's does.
                Call New MovimentiManager().elimina(MovimentiManager.Movimento.TipoDocumentoEnum.Bolla, IDTrasferimentoTServer.ToString, If(CFGManager.Modalita.ToUpper = "SERVER", MovimentiManager.TipoChiamante.Server, MovimentiManager.TipoChiamante.Client))
                ' Reached only if the deletion or marking and the removal of movements all
                ' succeed.
                ts.Complete()
            End Using
        End Sub

        ''' Imposta lo stato di sincronizzazione di testata e righe di una bolla.
        Public Sub CambiaStatoSync(ByVal IDTrasferimentoTServer As Integer, ByVal SyncCS As String)
            ' Header and rows change together or not at all.
            Using ts As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                Using cn As DbConnection = SQLDatabase.getNewOpenConnection()
                    For Each tabella As String In New String() {"TrasferimentoT", "TrasferimentoD"}
                        Dim cmd As DbCommand = MyCastDB.NuovoCommand("UPDATE " & tabella & " SET SyncCS = @SyncCS WHERE IDTrasferimentoTServer = @ID", cn)
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@SyncCS", MyCastDB.tipiDati.Testo, 10))
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@ID", MyCastDB.tipiDati.Intero, 50))
                        cmd.Parameters("@SyncCS").Value = SyncCS
                        cmd.Parameters("@ID").Value = IDTrasferimentoTServer
                        cmd.ExecuteNonQuery()
                    Next
                End Using
                ts.Complete()
            End Using
        End Sub

        ''' Carica la bolla salvata con le sue righe; Nothing (con l'errore registrato) se non si può
        ''' leggere. Con MostraErrori l'errore va anche nel log utente.
        Public Function CaricaTrasferimento(ByVal IDTrasferimentoTServer As Integer, ByVal lstOfThread As List(Of Thread), ByVal MostraErrori As Boolean) As Trasferimento
            ' Reads the header and then the rows on one connection; any failure, including a
            ' missing header, ends in the handler below and returns Nothing.
            Try
                Dim tr As Trasferimento = Nothing
                Using cn As DbConnection = SQLDatabase.getNewOpenConnection()
                    Dim cmd As DbCommand = MyCastDB.NuovoCommand("SELECT * FROM TrasferimentoT WHERE IDTrasferimentoTServer = @ID", cn)
                    cmd.Parameters.Add(MyCastDB.NuovoParametro("@ID", MyCastDB.tipiDati.Intero, 50))
                    cmd.Parameters("@ID").Value = IDTrasferimentoTServer
                    Using dr As DbDataReader = cmd.ExecuteReader()
                        ' Thrown so the missing header is recorded by the handler like any other
                        ' error.
                        If Not dr.Read() Then Throw New Exception("Trasferimento " & IDTrasferimentoTServer & " non trovato.")
                        ' S and N turn DBNull into "" and 0 before the constructor is called; a
                        ' NULL bill or mail date is passed as Date.MinValue and reset after.
                        tr = New Trasferimento(lstOfThread, dr("IDNegozio").ToString, CInt(dr("NumeroTrasferimentoNegozio")), dr("Anno").ToString, _
                            CDate(dr("DataTrasferimentoNegozio")), S(dr("DescrizioneMittente")), S(dr("IndirizzoMittente")), S(dr("CittaMittente")), _
                            S(dr("CAPMittente")), S(dr("ProvinciaMittente")), S(dr("PaeseMittente")), S(dr("RagSocialeDestinatario")), _
                            S(dr("PIvaDestinatario")), S(dr("CFDestinatario")), S(dr("IndirizzoDestinatario")), S(dr("CittaDestinatario")), _
                            S(dr("CAPDestinatario")), S(dr("ProvinciaDestinatario")), S(dr("PaeseDestinatario")), S(dr("TelefonoDestinatario")), _
                            S(dr("FaxDestinatario")), S(dr("IDNegozioDestinazione")), S(dr("DescrizioneDestinazione")), S(dr("IndirizzoDestinazione")), _
                            S(dr("CittaDestinazione")), S(dr("CAPDestinazione")), S(dr("ProvinciaDestinazione")), S(dr("PaeseDestinazione")), _
                            S(dr("Mezzo")), S(dr("Causale")), S(dr("Aspetto")), CInt(N(dr("Colli"))), S(dr("Note")), S(dr("Porto")), N(dr("Peso")), _
                            CInt(N(dr("NumeroBolla"))), If(dr("DataBolla") Is DBNull.Value, Date.MinValue, CDate(dr("DataBolla"))), S(dr("StatoBolla")), _
                            CInt(dr("IDTrasferimentoTServer")), CInt(N(dr("IDTrasferimentoTClient"))), S(dr("AnnoStagione")), S(dr("Stagione")), _
                            S(dr("SyncCS")), CLng(N(dr("IDClienteDestinazione"))), S(dr("Vettore")), _
                            If(dr("DataMailDestinatario") Is DBNull.Value, Date.MinValue, CDate(dr("DataMailDestinatario"))))
                        ' The constructor made the bill number a value of 0; this puts back
                        ' Nothing so a NULL round-trips as NULL.
                        If dr("NumeroBolla") Is DBNull.Value Then tr.NumeroBolla = Nothing
                        If dr("DataBolla") Is DBNull.Value Then tr.DataBolla = Nothing
                        If dr("DataMailDestinatario") Is DBNull.Value Then tr.DataMailDestinatario = Nothing
                    End Using
                    cmd = MyCastDB.NuovoCommand("SELECT * FROM TrasferimentoD WHERE IDTrasferimentoTServer = @ID ORDER BY Riga", cn)
                    cmd.Parameters.Add(MyCastDB.NuovoParametro("@ID", MyCastDB.tipiDati.Intero, 50))
                    cmd.Parameters("@ID").Value = IDTrasferimentoTServer
                    Using dr As DbDataReader = cmd.ExecuteReader()
                        While dr.Read()
                            ' Rows are renumbered 1, 2, 3… in Riga order whatever Riga values are
                            ' stored, and Esclusione is always False because it is not read from
                            ' the table.
                            Dim r As New RigaTrasferimento(dr("IDArticolo").ToString, N(dr("Prezzo")), N(dr("Quantita")), N(dr("Sconto")), N(dr("Deduzione")), _
                                N(dr("Importo")), S(dr("Note")), tr.Righe.Count + 1, S(dr("SyncCS")), False, CLng(N(dr("Categoria"))), N(dr("Peso")), _
                                N(dr("PrezzoAn")), N(dr("CostoAn")), N(dr("PrezzoFascia")), CInt(N(dr("FasciaPrezzo"))), S(dr("AnnoAn")), S(dr("StagioneAn")), _
                                tr.IDNegozioMittente, dr("IDTrasferimentoDClient"))
                            ' Set after construction because the constructor takes only the client
                            ' detail ID.
                            r.IDTrasferimentoDServer = CInt(dr("IDTrasferimentoDServer"))
                            tr.Righe.Add(r)
                            ' Rebuilds the piece count from the rows just read.
                            tr.NumeroCapi += r.Quantita
                        End While
                    End Using
                End Using
                Return tr
            Catch ex As Exception
                MyLog.SystemError("TrasferimentoManager", "Errore nel caricamento del trasferimento " & IDTrasferimentoTServer, ex)
                If MostraErrori Then MyLog.UserError("TrasferimentoManager", "Trasferimento " & IDTrasferimentoTServer & " non caricato: " & ex.Message)
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Turns Nothing and DBNull into "".
        ''' </summary>
        Private Shared Function S(ByVal v As Object) As String
            If v Is Nothing OrElse v Is DBNull.Value Then Return ""
            Return v.ToString
        End Function

        ''' <summary>
        ''' Nothing, DBNull and "" give 0; any other value goes through CDec and throws when it is
        ''' not numeric.
        ''' </summary>
        Private Shared Function N(ByVal v As Object) As Decimal
            If v Is Nothing OrElse v Is DBNull.Value OrElse v.ToString = "" Then Return 0
            Return CDec(v)
        End Function

        ''' <summary>
        ''' Nel client riporta sulle proprie bolle lo stato (RIC/ELI) ricevuto dal server; nel server
        ''' salva le bolle ricevute dal client (una riga per riga di bolla), sostituendo le copie già ricevute.
        ''' </summary>
        Public Sub ImportaTrasferimenti(ByVal DT As DataTable)
            ' Counts processed DataTable rows for the progress events.
            Dim conta As Integer = 0
            RaiseEvent ImportazioneInCorso(0, DT.Rows.Count)
            ' On a client each incoming row carries a server marker, applied to every client-side
            ' copy with the same client ID in this shop.
            If CFGManager.Modalita.ToUpper = "CLIENT" Then
                For Each dr As DataRow In DT.Rows
                    For Each id As Integer In LoadIDTServerNegozio(CFGManager.IDNegozio, CInt(dr("IDTrasferimentoTClient")), "CLIENT")
                        CambiaStatoSync(id, dr("SyncCS").ToString)
                    Next
                    conta += 1
                    RaiseEvent ImportazioneInCorso(conta, DT.Rows.Count)
                Next
                RaiseEvent ImportazioneCompletata()
                Exit Sub
            End If
            Dim tr As Trasferimento = Nothing
            Dim oldID As Integer = 0
            ' "True" selects every row, sorted by server ID and then Riga, so each transfer's rows
            ' are contiguous and in order.
            For Each dr As DataRow In DT.Select("True", "IDTrasferimentoTServer, Riga")
                ' A change of ID saves the transfer built so far: IDs 7, 7, 9 save transfer 7 when
                ' the third row is read and transfer 9 after the loop.
                If oldID <> CInt(dr("IDTrasferimentoTServer")) Then
                    ' Saving with "SERVER" first deletes the copies already received for that
                    ' client ID; if Salva throws, the import stops and transfers saved before it
                    ' stay saved.
                    If tr IsNot Nothing Then tr.Salva("SERVER", Now)
                    oldID = CInt(dr("IDTrasferimentoTServer"))
                    ' Server ID 0 is passed because SalvaTestata assigns a new one; the header
                    ' marker comes from SyncCSTestata, while each row's comes from SyncCS.
                    tr = New Trasferimento(myLstOfThread, dr("IDNegozio").ToString, CInt(dr("NumeroTrasferimentoNegozio")), S(dr("Anno")), _
                        CDate(dr("DataTrasferimentoNegozio")), S(dr("DescrizioneMittente")), S(dr("IndirizzoMittente")), S(dr("CittaMittente")), _
                        S(dr("CAPMittente")), S(dr("ProvinciaMittente")), S(dr("PaeseMittente")), S(dr("RagSocialeDestinatario")), _
                        S(dr("PIvaDestinatario")), S(dr("CFDestinatario")), S(dr("IndirizzoDestinatario")), S(dr("CittaDestinatario")), _
                        S(dr("CAPDestinatario")), S(dr("ProvinciaDestinatario")), S(dr("PaeseDestinatario")), S(dr("TelefonoDestinatario")), _
                        S(dr("FaxDestinatario")), S(dr("IDNegozioDestinazione")), S(dr("DescrizioneDestinazione")), S(dr("IndirizzoDestinazione")), _
                        S(dr("CittaDestinazione")), S(dr("CAPDestinazione")), S(dr("ProvinciaDestinazione")), S(dr("PaeseDestinazione")), _
                        S(dr("Mezzo")), S(dr("Causale")), S(dr("Aspetto")), CInt(N(dr("Colli"))), S(dr("Note")), S(dr("Porto")), N(dr("Peso")), _
                        CInt(N(dr("NumeroBolla"))), If(dr("DataBolla") Is DBNull.Value, Date.MinValue, CDate(dr("DataBolla"))), S(dr("StatoBolla")), _
                        0, CInt(dr("IDTrasferimentoTClient")), S(dr("AnnoStagione")), S(dr("Stagione")), S(dr("SyncCSTestata")), _
                        CLng(N(dr("IDClienteDestinazione"))), S(dr("Vettore")), _
                        If(dr("DataMailDestinatario") Is DBNull.Value, Date.MinValue, CDate(dr("DataMailDestinatario"))))
                End If
                ' Detail columns carry different names in the DataTable (NoteRiga, PesoArticolo,
                ' PrezzoArticolo and others) than in TrasferimentoD.
                Dim r As New RigaTrasferimento(dr("IDArticolo").ToString, N(dr("Prezzo")), N(dr("Quantita")), N(dr("Sconto")), N(dr("Deduzione")), _
                    N(dr("Importo")), S(dr("NoteRiga")), tr.Righe.Count + 1, S(dr("SyncCS")), False, CLng(N(dr("Categoria"))), N(dr("PesoArticolo")), _
                    N(dr("PrezzoArticolo")), N(dr("CostoArticolo")), N(dr("PrezzoFascia")), CInt(N(dr("FasciaPrezzo"))), S(dr("AnnoArticolo")), _
                    S(dr("StagioneArticolo")), tr.IDNegozioMittente, dr("IDTrasferimentoDClient"))
                tr.Righe.Add(r)
                conta += 1
                RaiseEvent ImportazioneInCorso(conta, DT.Rows.Count)
            Next
            ' Saves the last transfer, which no change of ID has flushed; with an empty table tr
            ' stays Nothing and nothing is saved.
            If tr IsNot Nothing Then tr.Salva("SERVER", Now)
            RaiseEvent ImportazioneCompletata()
        End Sub

        ''' Nel client rimanda al servizio web fino a tre bolle non ancora accettate (NEW o CAN) e
        ''' inserite da almeno cinque minuti.
        Public Sub InviaTrasferimentoPiuVecchio()
            ' Collects the IDs first and closes the reader before any upload, since each upload
            ' opens its own connections.
            Dim lstID As New List(Of Integer)
            Using cn As DbConnection = SQLDatabase.getNewOpenConnection()
                ' At most three transfers of this shop per call, with markers "NEW" or "CAN", that
                ' were inserted at least five minutes before now.
                Dim cmd As DbCommand = MyCastDB.NuovoCommand("SELECT TOP 3 IDTrasferimentoTServer FROM TrasferimentoT WHERE DataIns <= @DataMassima " & _
                    "AND IDNegozio = @IDNegozio AND (SyncCS = 'NEW' OR SyncCS = 'CAN')", cn)
                cmd.Parameters.Add(MyCastDB.NuovoParametro("@DataMassima", MyCastDB.tipiDati.Data, 50))
                cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
                cmd.Parameters("@DataMassima").Value = Now.AddMinutes(-5)
                cmd.Parameters("@IDNegozio").Value = CFGManager.IDNegozio
                Using dr As DbDataReader = cmd.ExecuteReader()
                    While dr.Read()
                        lstID.Add(CInt(dr(0)))
                    End While
                End Using
            End Using
            For Each id As Integer In lstID
                ' MostraErrori False keeps load failures out of the user log, and a transfer that
                ' cannot be loaded is skipped.
                Dim tr As Trasferimento = CaricaTrasferimento(id, myLstOfThread, False)
                ' Runs on the calling thread; an accepted upload changes the marker to "RIC" or
                ' "ELI", so that transfer drops out of the next query.
                If tr IsNot Nothing Then tr.SalvaTrasferimentoNelWeb()
            Next
        End Sub

    End Class

End Namespace
