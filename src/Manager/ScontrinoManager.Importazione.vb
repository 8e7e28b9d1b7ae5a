' Moves tirella records, receipts with their lines, and receipt promotions between client and
' server databases, with the path chosen by CFGManager.Modalita. On a server, rows sent by a
' client are inserted or updated and marked RIC or ELI. On a client, the RIC/ELI state returned by
' the server is written back onto the matching local records. Each import walks its DataTable row
' by row, reusing the class's shared commands by reassigning their connection and parameters, and
' reports progress through the two events declared here. Receipts can also be cancelled, have
' their sync state changed across header, lines and promotions, and be resent to the web while
' still unaccepted.
Imports System.Data.Common
Imports DorvoRio.fendalia.common
Namespace Manager
Partial Public Class ScontrinoManager

    ''' <summary>
    ''' Thread list handed to every Scontrino built in this file (imports, cancellation, web
    ''' resend); it is whatever the constructor received and may be Nothing.
    ''' </summary>
    Public myLstOfThread As List(Of Threading.Thread)

    ''' <summary>
    ''' Progress callback: Avanzamento is the current step and Totale the step count. The imports
    ''' below report rows as count+1 out of rows+1, so the first report is 1 of n+1 and the last n+1
    ''' of n+1.
    ''' </summary>
    Public Delegate Sub ImportazioneInCorsoEventHandler(ByVal Avanzamento As Integer, ByVal Totale As Integer)
    ''' <summary>
    ''' Raised once at the end of a successful import; it is not raised when the import throws.
    ''' </summary>
    Public Delegate Sub ImportazioneCompletataEventHandler()
    ''' <summary>
    ''' Raised from the import loops, at most once per processed row and sometimes less often, so
    ''' handlers run on the importing thread inside the loop.
    ''' </summary>
    Public Event ImportazioneInCorso As ImportazioneInCorsoEventHandler
    Public Event ImportazioneCompletata As ImportazioneCompletataEventHandler

    ''' <remarks>
    ''' Importa la tirrella come record da aggiornare con campooo di sincronizzazione. Aggiornato in questa sede
    ''' </remarks>
    Public Sub ImportaTirella(ByVal DT As DataTable)
        ' countOK counts processed rows; oldcountOK is the count at the last progress report, so
        ' the gap between them decides when to report again.
        Dim countOK As Integer = 0
        Dim oldcountOK As Integer = 0
        ' About one report per percent of rows. CInt rounds to even, so 150 rows gives 2 and 249
        ' rows gives 2, while fewer than 51 rows gives 0, which the next line raises to 1.
        Dim incValue As Integer = CInt(DT.Rows.Count / 100)
        If incValue < 1 Then incValue = 1

        Try
            Dim ope As String = ""
            ' The mode check is case-insensitive. Any value other than CLIENT takes the server
            ' branch below.
            If CFGManager.Modalita.ToUpper = "CLIENT" Then

                ' One connection serves the whole loop; each shared command is pointed at it
                ' before it runs.
                Using cn As DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection()
                    ' The shared command's text is kept so the per-row state conditions appended
                    ' below never pile up across rows or across calls.
                    Dim baseCommandText As String = cmdAggiornaSyncCS.CommandText
                    Try
                    For Each dr As DataRow In DT.Rows
                        ope = dr.Item("SyncCS").ToString
                        ' The text is reset every row before a condition is appended, so a RIC row
                        ' following an ELI row gets only its own clause.
                        cmdAggiornaSyncCS.CommandText = baseCommandText
                        ' RIC updates only a record still in SPE, and ELI updates one in SPE or
                        ' CAN. Any other SyncCS value runs the base update with no extra state
                        ' guard.
                        If ope = "RIC" Then
                            cmdAggiornaSyncCS.CommandText += " AND SyncCS='SPE'"
                        End If
                        If ope = "ELI" Then
                            cmdAggiornaSyncCS.CommandText += " AND (SyncCS='SPE' OR SyncCS='CAN')"
                        End If

                        cmdAggiornaSyncCS.Parameters("@SyncCS").Value = ope
                        cmdAggiornaSyncCS.Parameters("@UserMod").Value = CurrentUser.GetInstance.Nome
                        cmdAggiornaSyncCS.Parameters("@DataMod").Value = Now
                        cmdAggiornaSyncCS.Parameters("@IDTirella").Value = dr.Item("IDTirella")
                        cmdAggiornaSyncCS.Parameters("@IDNegozio").Value = dr.Item("IDNegozio")
                        cmdAggiornaSyncCS.Connection = cn
                        cmdAggiornaSyncCS.ExecuteNonQuery()

                        countOK += 1
                        ' Example with 300 rows (incValue 3): reports go out at rows 3, 6, … 300,
                        ' each as count+1 of 301.
                        If (countOK - oldcountOK) >= incValue Then ' ogni x cicli aggiorno visualizzazione e oldValore
                            RaiseEvent ImportazioneInCorso(countOK + 1, DT.Rows.Count + 1)
                            oldcountOK = countOK
                        End If

                    Next
                    Finally
                    ' Restores the base text even when a row throws, so later callers of
                    ' cmdAggiornaSyncCS do not inherit a leftover state clause.
                    cmdAggiornaSyncCS.CommandText = baseCommandText
                    End Try

                End Using

                'completata importazione
                RaiseEvent ImportazioneCompletata()

            Else


                Using cn As DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection()
                    For Each dr As DataRow In DT.Rows

                        ' On the server, a client row marked CAN becomes ELI and every other state
                        ' becomes RIC; the insert path below uses the same value.
                        ope = IIf(dr.Item("SyncCS").ToString = "CAN", "ELI", "RIC")
                        cmdAggiornaTirella.Parameters("@Data").Value = dr.Item("Data")
                        cmdAggiornaTirella.Parameters("@TotaleCONT").Value = dr.Item("TotaleCONT")
                        cmdAggiornaTirella.Parameters("@TotalePOS").Value = dr.Item("TotalePOS")
                        cmdAggiornaTirella.Parameters("@TotaleCARTA").Value = dr.Item("TotaleCARTA")
                        cmdAggiornaTirella.Parameters("@TotaleASSEGNI").Value = dr.Item("TotaleASSEGNI")
                        cmdAggiornaTirella.Parameters("@TotaleALTRO").Value = dr.Item("TotaleALTRO")
                        cmdAggiornaTirella.Parameters("@ConfermatoCONT").Value = dr.Item("ConfermatoCONT")
                        cmdAggiornaTirella.Parameters("@ConfermatoPOS").Value = dr.Item("ConfermatoPOS")
                        cmdAggiornaTirella.Parameters("@ConfermatoCARTA").Value = dr.Item("ConfermatoCARTA")
                        cmdAggiornaTirella.Parameters("@ConfermatoASSEGNI").Value = dr.Item("ConfermatoASSEGNI")
                        cmdAggiornaTirella.Parameters("@ConfermatoALTRO").Value = dr.Item("ConfermatoALTRO")
                        cmdAggiornaTirella.Parameters("@Utente").Value = dr.Item("Utente")
                        cmdAggiornaTirella.Parameters("@Note").Value = dr.Item("Note")

                        cmdAggiornaTirella.Parameters("@SyncCS").Value = ope
                        cmdAggiornaTirella.Parameters("@UserMod").Value = CurrentUser.GetInstance.Nome
                        cmdAggiornaTirella.Parameters("@DataMod").Value = Now
                        cmdAggiornaTirella.Parameters("@IDTirella").Value = dr.Item("IDTirella")
                        cmdAggiornaTirella.Parameters("@IDNegozio").Value = dr.Item("IDNegozio")
                        cmdAggiornaTirella.Connection = cn

                        ' The update is tried first. Zero affected rows means no tirella with this
                        ' IDTirella and IDNegozio exists yet, so the same row is inserted. A
                        ' second import of the same row therefore updates instead of duplicating.
                        If cmdAggiornaTirella.ExecuteNonQuery = 0 Then ' se il record non esiste lo inserisco

                            cmdInserisciTirella.Parameters("@IDTirella").Value = dr.Item("IDTirella")
                            cmdInserisciTirella.Parameters("@IDNegozio").Value = dr.Item("IDNegozio")
                            cmdInserisciTirella.Parameters("@Data").Value = dr.Item("Data")
                            cmdInserisciTirella.Parameters("@TotaleCONT").Value = dr.Item("TotaleCONT")
                            cmdInserisciTirella.Parameters("@TotalePOS").Value = dr.Item("TotalePOS")
                            cmdInserisciTirella.Parameters("@TotaleCARTA").Value = dr.Item("TotaleCARTA")
                            cmdInserisciTirella.Parameters("@TotaleASSEGNI").Value = dr.Item("TotaleASSEGNI")
                            cmdInserisciTirella.Parameters("@TotaleALTRO").Value = dr.Item("TotaleALTRO")
                            cmdInserisciTirella.Parameters("@ConfermatoCONT").Value = dr.Item("ConfermatoCONT")
                            cmdInserisciTirella.Parameters("@ConfermatoPOS").Value = dr.Item("ConfermatoPOS")
                            cmdInserisciTirella.Parameters("@ConfermatoCARTA").Value = dr.Item("ConfermatoCARTA")
                            cmdInserisciTirella.Parameters("@ConfermatoASSEGNI").Value = dr.Item("ConfermatoASSEGNI")
                            cmdInserisciTirella.Parameters("@ConfermatoALTRO").Value = dr.Item("ConfermatoALTRO")
                            cmdInserisciTirella.Parameters("@Utente").Value = dr.Item("Utente")
                            cmdInserisciTirella.Parameters("@Note").Value = dr.Item("Note")
                            cmdInserisciTirella.Parameters("@SyncCS").Value = ope
                            ' A new record gets the current user and time as both creator and last
                            ' modifier.
                            cmdInserisciTirella.Parameters("@UserIns").Value = CurrentUser.GetInstance.Nome
                            cmdInserisciTirella.Parameters("@DataIns").Value = Now
                            cmdInserisciTirella.Parameters("@UserMod").Value = CurrentUser.GetInstance.Nome
                            cmdInserisciTirella.Parameters("@DataMod").Value = Now
                            cmdInserisciTirella.Connection = cn

                            cmdInserisciTirella.ExecuteNonQuery()

                        End If

                        countOK += 1
                        If (countOK - oldcountOK) >= incValue Then ' ogni x cicli aggiorno visualizzazione e oldValore
                            RaiseEvent ImportazioneInCorso(countOK + 1, DT.Rows.Count + 1)
                            oldcountOK = countOK
                        End If

                    Next
                End Using

                'completata importazione
                RaiseEvent ImportazioneCompletata()

            End If

        Catch ex As Exception
            ' Errors from either branch are logged and rethrown. Rows already written before the
            ' failure stay written, because no transaction wraps this method.
            MyLog.SystemError("SCMng", "Errore in importazione tirella da client in server.", ex)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    '''  Funzione per l'importazione di Scontini nel Client e nel Server
    ''' </summary>
    ''' <param name="DT">Tabella da passare per l'importazione</param>
    ''' <returns>Lista con gli id delle righe inserite</returns>
    Public Function ImportaScontrini(ByVal DT As DataTable) As List(Of Long)
        ' Dispatches on CFGManager.Modalita, case-insensitively: CLIENT applies server replies
        ' locally, anything else imports client receipts. Both return the affected
        ' IDScontrinoTServer values.
        Try
            Dim retVal As List(Of Long) = Nothing
            If CFGManager.Modalita.ToUpper = "CLIENT" Then
                retVal = ImportaScontriniNelClient(DT)
            Else
                retVal = ImportaScontriniNelServer(DT)
            End If
            Return retVal
        Catch ex As Exception
            MyLog.SystemError("Scontrino", "Errore durante l'importazione di Scontrini ", ex)
            ' The caller receives a new exception with the original as InnerException, after it
            ' has been logged.
            Throw New Exception("Errore durante l'importazione di Scontrini", ex)
        End Try
    End Function

#Region "IMPORTAZIONE NEL SERVER"
    ''' <summary>
    '''  Funzione per l'importazione di Scontini nel Sever dal Client
    ''' </summary>
    ''' <param name="DT">Tabella da passare per l'importazione</param>
    Private Function ImportaScontriniNelServer(ByVal DT As DataTable) As List(Of Long)
        Dim sortField As String = ""
        ' Tracks the IDScontrinoTServer of the receipt being built. It starts at 0, so a first row
        ' with ID 0 opens no receipt and its line is skipped by the Nothing check further down.
        Dim oldID As Integer = 0
        Dim scontrini As New List(Of Scontrino)
        Dim recordset As DbDataReader = Nothing
        Dim countOK As Integer = 0
        Dim oldcountOK As Integer = 0
        ' Unlike ImportaTirella, this value is not raised to 1. With fewer than 51 rows it is 0,
        ' so the progress check below passes and reports on every row.
        Dim incValue As Integer = CInt(DT.Rows.Count / 100)
        Dim lstID As New List(Of Long)
        Try

            RaiseEvent ImportazioneInCorso(1, DT.Rows.Count + 1)

            sortField = "IDScontrinoTServer DESC"
            ' The filter "True" keeps every row. Sorting by IDScontrinoTServer descending puts all
            ' line rows of one receipt next to each other, which the header-change test in the
            ' loop relies on.
            Dim rows As DataRow() = DT.Select("True", sortField)
            Dim currSC As Scontrino = Nothing

            For Each dr As DataRow In rows

                'ScontrinoTestata
                If oldID <> CInt(dr("IDScontrinoTServer")) Then

                    'conclude scontrino precedente (se esisteva)
                    If Not currSC Is Nothing Then
                        scontrini.Add(currSC)
                        currSC = Nothing
                    End If

                    Dim chiusura As Integer = 0
                    ' An empty Chiusura stays 0. Otherwise the text is converted implicitly to
                    ' Integer, which throws if it is not numeric.
                    If dr("Chiusura").ToString() <> "" Then chiusura = dr("Chiusura").ToString()

                    currSC = New Scontrino _
                                    (
                                        dr("IDNegozio"),
                                        dr("TotaleVersato"),
                                        myLstOfThread,
                                        dr("Totale"),
                                        dr("ScontoTestata"),
                                        dr("DeduzioneTestata"),
                                        dr("Resto"),
                                        dr("VersatoCONT"),
                                        dr("VersatoPOS"),
                                        dr("VersatoCARTA"),
                                        dr("VersatoASSEGNI"),
                                        dr("VersatoALTRO"),
                                        dr("NumeroScontrinoCassa"),
                                        dr("NumeroCassa"),
                                        dr("TipoPagamento"),
                                        dr("Data"),
                                        dr("IDOperatore"),
                                        dr("IDScontrinoTClient"),
                                        dr("IDScontrinoTServer"),
                                        CType([Enum].Parse(GetType(Scontrino.StatoScontrino), dr("StatoTestata")), Scontrino.StatoScontrino),
                                        IIf(dr("CodiceCard") Is DBNull.Value, "", dr("CodiceCard").ToString()),
                                        dr("FasciaPrezzoTestata"),
                                        dr("Anno"), dr("Stagione"),
                                        "",
                                        IIf(dr("IDCliente") Is DBNull.Value, "0", dr("IDCliente").ToString()),
                                        IIf(dr("NoteTestata") Is DBNull.Value, "", dr("NoteTestata").ToString()),
                                        0,
                                        chiusura, dr("CodLotteria").ToString())

                    ' Anno, Stagione and IDCliente are read again with DBNull checks and overwrite
                    ' what the constructor got. Any conversion error is swallowed, leaving "" or
                    ' 0.
                    Dim Anno As String = ""
                    Dim Stagione As String = ""
                    Dim IDCliente As Integer = 0
                    Try
                        If dr("Anno") IsNot Nothing AndAlso Not dr("Anno") Is DBNull.Value Then Anno = dr("Anno")
                        If dr("Stagione") IsNot Nothing AndAlso Not dr("Stagione") Is DBNull.Value Then Stagione = dr("Stagione")
                        If dr("IDCliente") IsNot Nothing AndAlso Not dr("IDCliente") Is DBNull.Value Then IDCliente = CInt(dr("IDCliente"))

                    Catch ex As Exception
                    End Try
                    currSC.Anno = Anno
                    currSC.Stagione = Stagione
                    currSC.IDCliente = IDCliente
                    ' The header's SyncCS is taken from the first row of the receipt; each line
                    ' gets its own row's SyncCS below.
                    currSC.SyncCS = dr("SyncCS")
                    oldID = dr("IDScontrinoTServer")

                End If


                ' Adds the row's line to the receipt being built, using the header's IDNegozio and
                ' Data. A null Iva falls back to CFGManager.IVA.
                If Not currSC Is Nothing Then
                    currSC.AggiungiRiga _
                                (
                                dr("IDArticolo"),
                                dr("Prezzo"),
                                dr("Quantita"),
                                dr("ScontoRiga"),
                                dr("DeduzioneRiga"),
                                dr("Importo"),
                                String2TipoVendita(dr("TipoAzione")),
                                dr("Note"),
                                CType([Enum].Parse(GetType(Scontrino.StatoScontrino), dr("StatoRiga")), Scontrino.StatoScontrino),
                                dr("IDScontrinoDClient"),
                                dr("SyncCS"),
                                dr("Categoria"),
                                dr("Peso"),
                                dr("FasciaPrezzo"),
                                dr("PrezzoAn"),
                                dr("CostoAn"),
                                dr("PrezzoFascia"),
                                dr("AnnoAn"),
                                dr("StagioneAn"),
                                IIf(dr("Iva") Is DBNull.Value, CFGManager.IVA, dr("Iva").ToString()),
                                dr("IDOperatore"), currSC.IDNegozio, currSC.Data, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

                End If

                countOK += 1
                If (countOK - oldcountOK) >= incValue Then ' ogni x cicli aggiorno visualizzazione e oldValore
                    RaiseEvent ImportazioneInCorso(countOK + 1, DT.Rows.Count + 1)
                    oldcountOK = countOK
                End If
            Next

            'aggiunge l'ultimo scontrino
            If Not currSC Is Nothing Then scontrini.Add(currSC)

            ' Saving happens only after every row is grouped, so a parse error in any row stops
            ' the import before anything is written.
            If scontrini.Count > 0 Then
                'carica le informazioni degli scontrini nel server

                RaiseEvent ImportazioneInCorso(1, scontrini.Count)
                Dim currScCountOK As Integer = 0
                For Each currSC In scontrini

                    currScCountOK += 1
                    'Inserimento nel server
                    ImportaScontrinoNelServer(currSC)
                    ' The receipt's IDScontrinoTServer as it stands after the save is what the
                    ' caller gets back.
                    lstID.Add(currSC.IDScontrinoTServer)
                    RaiseEvent ImportazioneInCorso(currScCountOK, scontrini.Count)

                Next
            End If

            currSC = Nothing

            scontrini = Nothing

            'completata importazione
            RaiseEvent ImportazioneCompletata()

            Return lstID


        Catch ex As Exception
            MyLog.SystemError("SCMng", "Errore in importazione scontrini in server da client.", ex)
            Console.WriteLine(ex.Message)
            Throw ex
        End Try

    End Function

#End Region
    ''' <summary>
    ''' The list is stored as a reference and shared with every Scontrino created here, then init()
    ''' is called.
    ''' </summary>
    Public Sub New(Optional ByRef lstOfThread As List(Of Threading.Thread) = Nothing)
        myLstOfThread = lstOfThread
        init()
    End Sub

    ''' <summary>
    ''' IDScontrinoTServer degli scontrini (non eliminati) del negozio con questo IDScontrinoTClient.
    ''' Con Origine "SERVER" solo quelli emessi dal server (righe SER...), altrimenti solo quelli del client.
    ''' </summary>
    Public Function LoadIDTServerNegozio(ByVal IDNegozio As String, ByVal IDScontrinoTClient As Integer, ByVal Origine As String) As List(Of Integer)
        Dim lst As New List(Of Integer)
        Using cn As DbConnection = SQLDatabase.getNewOpenConnection()
            ' Uses its own open connection; the reader is closed before the connection is
            ' disposed.
            cmdLoadIDT.Connection = cn
            cmdLoadIDT.Parameters("@IDScontrinoTClient").Value = IDScontrinoTClient
            cmdLoadIDT.Parameters("@IDNegozio").Value = IDNegozio
            Using dr As DbDataReader = cmdLoadIDT.ExecuteReader()
                While dr.Read()
                    Dim id As Integer = CInt(dr("IDScontrinoTServer"))
                    ' A SyncCS starting with SER marks a server-issued receipt. It is kept when
                    ' that flag matches Origine being SERVER (case-insensitive), e.g. Origine
                    ' "server" keeps "SER…" rows and drops "NEW" rows.
                    Dim delServer As Boolean = dr("SyncCS").ToString.StartsWith("SER")
                    ' Contains keeps each ID once even if the query returns it on several rows.
                    If delServer = (Origine.ToUpper = "SERVER") AndAlso Not lst.Contains(id) Then lst.Add(id)
                End While
            End Using
        End Using
        Return lst
    End Function

    ''' <summary>
    ''' Cancella uno scontrino. Con SoloStato testata e righe restano e passano allo stato EL (nel
    ''' client con SyncCS CAN, da comunicare al server); altrimenti righe, dati di reso, promozioni e
    ''' testata sono eliminati. Con AccreditaPromozioni prima si stornano i movimenti fidelity dello scontrino.
    ''' </summary>
    Public Sub CancellaScontrino(ByVal IDScontrinoTServer As Integer, ByVal SoloStato As Boolean, ByVal AccreditaPromozioni As Boolean)
        ' Promotion reversal runs before the transaction scope opens, so it is not rolled back if
        ' the deletion below fails.
        If AccreditaPromozioni Then PromozioniManager.AnnullaPromozioniScontrino(New Scontrino(IDScontrinoTServer, myLstOfThread, True, True))
        ' Everything from here to Complete commits or rolls back together, including the stock and
        ' sync-state changes that open their own scopes and join this one.
        Using ts As New System.Transactions.TransactionScope(System.Transactions.TransactionScopeOption.Required, SQLDatabase.objTO)
            Using cn As DbConnection = SQLDatabase.getNewOpenConnection()
                If SoloStato Then
                    ' Header and line rows are both set to EL with the same parameters, so both
                    ' commands must declare @Stato, @UserMod, @DataMod and @IDScontrinoTServer.
                    For Each cmd As DbCommand In New DbCommand() {cmdAggiornaStatoT, cmdAggiornaStatoD}
                        cmd.Connection = cn
                        cmd.Parameters("@Stato").Value = Scontrino.StatoScontrino.EL.ToString
                        cmd.Parameters("@UserMod").Value = CurrentUser.GetInstance.Nome
                        cmd.Parameters("@DataMod").Value = Now
                        cmd.Parameters("@IDScontrinoTServer").Value = IDScontrinoTServer
                        cmd.ExecuteNonQuery()
                    Next
                Else
                    ' These two deletions are built on the spot and need their single parameter
                    ' added before use.
                    Dim cmdReso As DbCommand = MyCastDB.NuovoCommand("DELETE FROM ScontrinoD_DatiReso WHERE IDScontrinoDServer IN " & _
                        "(SELECT IDScontrinoDServer FROM ScontrinoD WHERE IDScontrinoTServer = @IDScontrinoTServer)", cn)
                    Dim cmdPromo As DbCommand = MyCastDB.NuovoCommand("DELETE FROM ScontrinoT_Promo WHERE IDScontrinoTServer = @IDScontrinoTServer", cn)
                    For Each cmd As DbCommand In New DbCommand() {cmdReso, cmdPromo}
                        cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDScontrinoTServer", MyCastDB.tipiDati.Intero, 50))
                    Next
                    ' Children go first (return data, then lines, then promotions) and the header
                    ' last, so no child row is left pointing at a removed header.
                    For Each cmd As DbCommand In New DbCommand() {cmdReso, cmdDeleteD, cmdPromo, cmdDeleteT}
                        cmd.Connection = cn
                        cmd.Parameters("@IDScontrinoTServer").Value = IDScontrinoTServer
                        cmd.ExecuteNonQuery()
                    Next
                End If
            End Using
            ' The stock the receipt took out (or put back) returns as it was.
            Dim movMng As New MovimentiManager
            ' Stock movements of the receipt are removed in both modes; the caller type follows
            ' the configured mode.
            movMng.elimina(MovimentiManager.Movimento.TipoDocumentoEnum.Scontrino, IDScontrinoTServer.ToString, If(CFGManager.Modalita.ToUpper = "SERVER", MovimentiManager.TipoChiamante.Server, MovimentiManager.TipoChiamante.Client))
            ' Only a client marks a state-only cancellation as CAN, so the next sync tells the
            ' server; a server cancellation keeps its sync state.
            If SoloStato AndAlso CFGManager.Modalita.ToUpper = "CLIENT" Then CambiaStatoSync(IDScontrinoTServer, "CAN")
            ' Without Complete, disposing the scope rolls back every change above.
            ts.Complete()
        End Using
    End Sub

    ''' <summary>
    ''' Imposta lo stato di sincronizzazione di testata, righe e promozioni di uno scontrino.
    ''' </summary>
    Public Sub CambiaStatoSync(ByVal IDScontrinoTServer As Integer, ByVal SyncCS As String)
        ' Header, lines and promotions change together; if one update fails, none is kept.
        Using ts As New System.Transactions.TransactionScope(System.Transactions.TransactionScopeOption.Required, SQLDatabase.objTO)
            Using cn As DbConnection = SQLDatabase.getNewOpenConnection()
                For Each cmd As DbCommand In New DbCommand() {cmdUpdateSyncCSTestata, cmdUpdateSyncCSRighe, cmdUpdateSyncCSPromo}
                    cmd.Connection = cn
                    cmd.Parameters("@SyncCS").Value = SyncCS
                    cmd.Parameters("@IDScontrinoTServer").Value = IDScontrinoTServer
                    ' The promotion command has no audit parameters, so only the header and line
                    ' commands receive @UserMod and @DataMod.
                    If cmd IsNot cmdUpdateSyncCSPromo Then
                        cmd.Parameters("@UserMod").Value = CurrentUser.GetInstance.Nome
                        cmd.Parameters("@DataMod").Value = Now
                    End If
                    cmd.ExecuteNonQuery()
                Next
            End Using
            ts.Complete()
        End Using
    End Sub

    ''' <summary>
    ''' Nel client rimanda al servizio web fino a tre scontrini del negozio non ancora accettati (NEW o
    ''' CAN) e inseriti da almeno MinutiAttesaInvioScontriniNoninInviati minuti, così da non sovrapporsi all'invio fatto dal salvataggio.
    ''' </summary>
    Public Sub InviaScontrinoPiuVecchio()
        Dim lstID As New List(Of Integer)
        ' The IDs are read first and the connection is closed before sending, so each send works
        ' without this reader still open.
        Using cn As DbConnection = SQLDatabase.getNewOpenConnection()
            cmdElencoScontriniDaInviareViaWeb.Connection = cn
            ' Only receipts older than the wait are picked. With a wait of 10 minutes, anything
            ' inserted in the last 10 minutes is left for the save-time send.
            cmdElencoScontriniDaInviareViaWeb.Parameters("@DataMassima").Value = Now.AddMinutes(-CFGManager.MinutiAttesaInvioScontriniNoninInviati)
            cmdElencoScontriniDaInviareViaWeb.Parameters("@IDNegozio").Value = CFGManager.IDNegozio
            cmdElencoScontriniDaInviareViaWeb.Parameters("@SyncAttivo").Value = "NEW"
            cmdElencoScontriniDaInviareViaWeb.Parameters("@SyncEliminato").Value = "CAN"
            Using dr As DbDataReader = cmdElencoScontriniDaInviareViaWeb.ExecuteReader()
                While dr.Read()
                    lstID.Add(CInt(dr(0)))
                End While
            End Using
        End Using
        For Each id As Integer In lstID
            ' A failure on one receipt is logged and the loop moves on, so one bad receipt does
            ' not block the rest.
            Try
                ' Loads the stored receipt by ID; the two False flags are passed as they stand to
                ' the Scontrino constructor.
                Dim sc As New Scontrino(id, myLstOfThread, False, False)
                sc.SalvaScontrinoNelWeb()
            Catch ex As Exception
                MyLog.SystemError("Scontrino", "Errore nell'invio al web dello scontrino " & id, ex)
            End Try
        Next
    End Sub

#Region "IMPORTAZIONE NEL CLIENT"
    ''' <summary>
    ''' Il client riceve dal server lo stato (RIC o ELI) degli scontrini che gli ha spedito
    ''' (IDScontrinoTServer, IDScontrinoTClient, SyncCS) e lo riporta sui propri scontrini.
    ''' </summary>
    ''' <returns>IDScontrinoTServer locali aggiornati</returns>
    Private Function ImportaScontriniNelClient(ByVal DT As DataTable) As List(Of Long)
        Dim lstID As New List(Of Long)
        Dim countOK As Integer = 0
        RaiseEvent ImportazioneInCorso(1, DT.Rows.Count + 1)
        For Each dr As DataRow In DT.Rows
            Dim idLocale As Integer = 0
            ' A connection is opened and closed per row, so it is released before CambiaStatoSync
            ' opens its own.
            Using cn As DbConnection = SQLDatabase.getNewOpenConnection()
                cmdEsisteScontrinoClient.Connection = cn
                cmdEsisteScontrinoClient.Parameters("@IDNegozio").Value = CFGManager.IDNegozio
                cmdEsisteScontrinoClient.Parameters("@IDScontrinoTClient").Value = CInt(dr("IDScontrinoTClient"))
                Dim o As Object = cmdEsisteScontrinoClient.ExecuteScalar()
                ' A missing or null result leaves idLocale at 0, meaning the server reported a
                ' receipt this client does not have; that row is skipped.
                If o IsNot Nothing AndAlso o IsNot DBNull.Value Then idLocale = CInt(o)
            End Using
            ' When the same client ID appears more than once, only the first row's SyncCS is
            ' applied.
            If idLocale <> 0 AndAlso Not lstID.Contains(idLocale) Then
                CambiaStatoSync(idLocale, dr("SyncCS").ToString)
                lstID.Add(idLocale)
            End If
            countOK += 1
            ' Reports every row, not every percent, as count+1 of rows+1.
            RaiseEvent ImportazioneInCorso(countOK + 1, DT.Rows.Count + 1)
        Next
        RaiseEvent ImportazioneCompletata()
        Return lstID
    End Function
#End Region

    ''' <summary>
    ''' Salva nel server uno scontrino ricevuto dal client; Salva sostituisce le copie già ricevute
    ''' dello stesso scontrino. I movimenti fidelity arrivano dal client a parte, quindi qui non si accreditano.
    ''' </summary>
    Private Sub ImportaScontrinoNelServer(ByVal sc As Scontrino)
        ' Hands the whole receipt to Scontrino.Salva in SERVER mode, stamped with the current
        ' time.
        sc.Salva("SERVER", Now, False, False)
    End Sub

    ''' <summary>
    ''' Promozioni degli scontrini. Nel server le righe spedite dal client (SPE/CAN) sono scritte sotto
    ''' lo scontrino già importato con lo stesso IDScontrinoTClient (RIC/ELI), se non le ha già; nel
    ''' client lo stato RIC/ELI ricevuto dal server passa alle promozioni dello scontrino locale.
    ''' </summary>
    Public Sub ImportaPromoScontrini(ByVal DT As DataTable)
        Dim countOK As Integer = 0
        ' Unlike the receipt import, all promotion rows run in a single transaction, so one
        ' failing row rolls back every row of the table.
        RaiseEvent ImportazioneInCorso(1, DT.Rows.Count + 1)
        Using ts As New System.Transactions.TransactionScope(System.Transactions.TransactionScopeOption.Required, SQLDatabase.objTO)
            Using cn As DbConnection = SQLDatabase.getNewOpenConnection()
                For Each dr As DataRow In DT.Rows
                    ' The mode is checked per row, case-insensitively; anything other than CLIENT
                    ' takes the server path.
                    If CFGManager.Modalita.ToUpper = "CLIENT" Then
                        cmdEsistePromoScontrinoClient.Connection = cn
                        cmdEsistePromoScontrinoClient.Parameters("@IDNegozio").Value = CFGManager.IDNegozio
                        ' The client matches on its own configured shop and the row's client
                        ' receipt ID; the server path uses the shop carried by each row.
                        cmdEsistePromoScontrinoClient.Parameters("@IDScontrinoTClient").Value = CInt(dr("IDScontrinoTClient"))
                        Dim o As Object = cmdEsistePromoScontrinoClient.ExecuteScalar()
                        ' With no local receipt for that client ID, the row is ignored.
                        If o IsNot Nothing AndAlso o IsNot DBNull.Value Then
                            cmdUpdateSyncCSPromo.Connection = cn
                            cmdUpdateSyncCSPromo.Parameters("@SyncCS").Value = dr("SyncCS").ToString
                            cmdUpdateSyncCSPromo.Parameters("@IDScontrinoTServer").Value = CInt(o)
                            cmdUpdateSyncCSPromo.ExecuteNonQuery()
                        End If
                    Else
                        cmdEsisteScontrino.Connection = cn
                        cmdEsisteScontrino.Parameters("@IDNegozio").Value = dr("IDNegozio").ToString
                        cmdEsisteScontrino.Parameters("@IDScontrinoTClient").Value = CInt(dr("IDScontrinoTClient"))
                        Dim o As Object = cmdEsisteScontrino.ExecuteScalar()
                        ' A promotion whose receipt has not been imported yet is skipped, so
                        ' receipts must be imported before their promotions.
                        If o IsNot Nothing AndAlso o IsNot DBNull.Value Then
                            ' Built per row. A promotion counts as already present when the same
                            ' receipt has a row with the same Tipo, Circuito and Codice, so
                            ' re-sending a table inserts nothing twice.
                            Dim cmdEsiste As DbCommand = MyCastDB.NuovoCommand("SELECT COUNT(*) FROM ScontrinoT_Promo WHERE IDScontrinoTServer = @ID AND Tipo = @Tipo AND Circuito = @Circuito AND Codice = @Codice", cn)
                            cmdEsiste.Parameters.Add(MyCastDB.NuovoParametro("@ID", MyCastDB.tipiDati.Intero, 50))
                            cmdEsiste.Parameters.Add(MyCastDB.NuovoParametro("@Tipo", MyCastDB.tipiDati.Testo, 20))
                            cmdEsiste.Parameters.Add(MyCastDB.NuovoParametro("@Circuito", MyCastDB.tipiDati.Testo, 20))
                            cmdEsiste.Parameters.Add(MyCastDB.NuovoParametro("@Codice", MyCastDB.tipiDati.Testo, 50))
                            cmdEsiste.Parameters("@ID").Value = CInt(o)
                            cmdEsiste.Parameters("@Tipo").Value = dr("Tipo").ToString
                            cmdEsiste.Parameters("@Circuito").Value = dr("Circuito").ToString
                            cmdEsiste.Parameters("@Codice").Value = dr("Codice").ToString
                            If CInt(cmdEsiste.ExecuteScalar()) = 0 Then
                                cmdInserisciPromo.Connection = cn
                                cmdInserisciPromo.Parameters("@IDScontrinoTServer").Value = CInt(o)
                                cmdInserisciPromo.Parameters("@Tipo").Value = dr("Tipo").ToString
                                cmdInserisciPromo.Parameters("@Circuito").Value = dr("Circuito").ToString
                                cmdInserisciPromo.Parameters("@Codice").Value = dr("Codice").ToString
                                ' An IDPromo of 0 is stored as NULL rather than as a zero
                                ' reference.
                                cmdInserisciPromo.Parameters("@IDPromo").Value = If(CLng(dr("IDPromo")) = 0, DBNull.Value, dr("IDPromo"))
                                cmdInserisciPromo.Parameters("@Sconto").Value = dr("Sconto")
                                cmdInserisciPromo.Parameters("@Note").Value = dr("Note").ToString
                                ' CAN from the client becomes ELI; every other state becomes RIC,
                                ' the same mapping used for tirella and receipts.
                                cmdInserisciPromo.Parameters("@SyncCS").Value = If(dr("SyncCS").ToString = "CAN", "ELI", "RIC")
                                cmdInserisciPromo.ExecuteNonQuery()
                            End If
                        End If
                    End If
                    countOK += 1
                    RaiseEvent ImportazioneInCorso(countOK + 1, DT.Rows.Count + 1)
                Next
            End Using
            ' Reached only when every row succeeded; otherwise disposing the scope discards all
            ' inserts and updates.
            ts.Complete()
        End Using
        ' Raised after the commit, so handlers see the imported promotions in the database.
        RaiseEvent ImportazioneCompletata()
    End Sub

End Class
End Namespace
