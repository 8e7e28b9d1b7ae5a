Imports DorvoRio.fendalia.common
Imports System.Data.Common
Imports System.Transactions

Namespace Manager

    ''' <summary>
    ''' Clienti e fornitori (tabella Cliente). Il tipo è salvato come C, F o CF.
    ''' </summary>
    Public Class ClientiManager

        ''' <summary>
        ''' Key used with every MyLog call in this class, so that log entries from client operations
        ''' can be grouped together.
        ''' </summary>
        Private Const strChiave_log As String = "ClientiManager"

        ''' <summary>
        ''' Column list shared by the SELECT in leggiElenco and the INSERT in nuovo. It has 25
        ''' columns, and the INSERT appends UserIns and DataIns after them. The order here must
        ''' match the VALUES list in nuovo position by position, so any column added or moved has to
        ''' change both places.
        ''' </summary>
        Private Const strCampiCliente As String = "IDCliente, RagioneSociale, PIva, CodiceFiscale, Indirizzo, Citta, Provincia, CAP, Paese, Telefono, Fax, EMail, Codice, Tipo, " & _
                                                  "IndirizzoDestMerce, CittaDestMerce, ProvinciaDestMerce, CAPDestMerce, PaeseDestMerce, Iva, Pagamento, CapitaleSociale, IscrizioneRegistro, Note, Note1"

        ''' <summary>
        ''' Kept in the Tipo column as the codes "C", "F" and "CF". The two functions below are the
        ''' only mapping between the enum and those codes.
        ''' </summary>
        Public Enum TipoCliente
            Cliente
            Fornitore
            Cliente_Fornitore
        End Enum

        ''' <summary>
        ''' The match is exact and case-sensitive, and every unmatched code falls to
        ''' Cliente_Fornitore. "CF" gives Cliente_Fornitore, but so do "c", "X" and the empty string
        ''' that DBNullStr returns for a NULL Tipo.
        ''' </summary>
        Public Shared Function StringToTipoCliente(ByVal tipo As String) As TipoCliente
            Select Case tipo
                Case "C"
                    Return TipoCliente.Cliente
                Case "F"
                    Return TipoCliente.Fornitore
                Case Else
                    Return TipoCliente.Cliente_Fornitore
            End Select
        End Function

        ''' <summary>
        ''' Inverse of StringToTipoCliente. The three enum values round-trip exactly:
        ''' Cliente→"C"→Cliente, Fornitore→"F"→Fornitore, and
        ''' Cliente_Fornitore→"CF"→Cliente_Fornitore.
        ''' </summary>
        Private Shared Function TipoClienteToString(ByVal tipo As TipoCliente) As String
            Select Case tipo
                Case TipoCliente.Cliente
                    Return "C"
                Case TipoCliente.Fornitore
                    Return "F"
                Case Else
                    Return "CF"
            End Select
        End Function

        ''' <summary>
        ''' Record for one row of the Cliente table. After construction only IDCliente can change,
        ''' and only from this assembly. Every other field is read-only, so an edit means building a
        ''' new Cliente and passing it to modifica.
        ''' </summary>
        Public Class Cliente
            Private mIDCliente As Integer
            Private mRagioneSociale As String
            Private mPIva As String
            Private mCodiceFiscale As String
            Private mIndirizzo As String
            Private mCitta As String
            Private mProvincia As String
            Private mCAP As String
            Private mPaese As String
            Private mTelefono As String
            Private mFax As String
            Private mEMail As String
            Private mCodice As String
            Private mTipo As TipoCliente
            Private mIndirizzoDestMerce As String
            Private mCittaDestMerce As String
            Private mProvinciaDestMerce As String
            Private mCAPDestMerce As String
            Private mPaeseDestMerce As String
            Private mIva As String
            Private mPagamento As String
            Private mCapitaleSociale As String
            Private mIscrizioneRegistro As String
            Private mNote As String
            Private mNote1 As String

            ''' <summary>
            ''' Nuovo cliente: l'ID è assegnato da ClientiManager.nuovo.
            ''' </summary>
            Public Sub New(ByVal RagioneSociale As String, ByVal PIva As String, ByVal CodiceFiscale As String, ByVal Indirizzo As String, _
                           ByVal Citta As String, ByVal Provincia As String, ByVal CAP As String, ByVal Paese As String, ByVal Telefono As String, _
                           ByVal Fax As String, ByVal EMail As String, ByVal Codice As String, ByVal Tipo As TipoCliente, _
                           ByVal IndirizzoDestMerce As String, ByVal CittaDestMerce As String, ByVal ProvinciaDestMerce As String, _
                           ByVal CAPDestMerce As String, ByVal PaeseDestMerce As String, ByVal Iva As String, ByVal Pagamento As String, _
                           ByVal CapitaleSociale As String, ByVal IscrizioneRegistro As String, ByVal Note As String, Optional ByVal Note1 As String = "")
                ' ID 0 means "not yet saved". nuovo takes 0 as the signal to allocate the next ID
                ' instead of trying an UPDATE.
                Me.New(0, RagioneSociale, PIva, CodiceFiscale, Indirizzo, Citta, Provincia, CAP, Paese, Telefono, Fax, EMail, Codice, Tipo, _
                       IndirizzoDestMerce, CittaDestMerce, ProvinciaDestMerce, CAPDestMerce, PaeseDestMerce, Iva, Pagamento, _
                       CapitaleSociale, IscrizioneRegistro, Note, Note1)
            End Sub

            ''' <summary>
            ''' Full constructor that the others chain to, and the one leggiElenco uses. Values are
            ''' stored exactly as given, so Nothing and "" stay distinct. That difference later
            ''' decides whether TestoDB writes NULL or an empty string.
            ''' </summary>
            Public Sub New(ByVal IDCliente As Integer, ByVal RagioneSociale As String, ByVal PIva As String, ByVal CodiceFiscale As String, _
                           ByVal Indirizzo As String, ByVal Citta As String, ByVal Provincia As String, ByVal CAP As String, ByVal Paese As String, _
                           ByVal Telefono As String, ByVal Fax As String, ByVal EMail As String, ByVal Codice As String, ByVal Tipo As TipoCliente, _
                           ByVal IndirizzoDestMerce As String, ByVal CittaDestMerce As String, ByVal ProvinciaDestMerce As String, _
                           ByVal CAPDestMerce As String, ByVal PaeseDestMerce As String, ByVal Iva As String, ByVal Pagamento As String, _
                           ByVal CapitaleSociale As String, ByVal IscrizioneRegistro As String, ByVal Note As String, ByVal Note1 As String)
                mIDCliente = IDCliente
                mRagioneSociale = RagioneSociale
                mPIva = PIva
                mCodiceFiscale = CodiceFiscale
                mIndirizzo = Indirizzo
                mCitta = Citta
                mProvincia = Provincia
                mCAP = CAP
                mPaese = Paese
                mTelefono = Telefono
                mFax = Fax
                mEMail = EMail
                mCodice = Codice
                mTipo = Tipo
                mIndirizzoDestMerce = IndirizzoDestMerce
                mCittaDestMerce = CittaDestMerce
                mProvinciaDestMerce = ProvinciaDestMerce
                mCAPDestMerce = CAPDestMerce
                mPaeseDestMerce = PaeseDestMerce
                mIva = Iva
                mPagamento = Pagamento
                mCapitaleSociale = CapitaleSociale
                mIscrizioneRegistro = IscrizioneRegistro
                mNote = Note
                mNote1 = Note1
            End Sub

            ''' <summary>
            ''' Fornitore senza codice fiscale né dati amministrativi (anagrafica fornitori).
            ''' </summary>
            Public Sub New(ByVal RagioneSociale As String, ByVal PIva As String, ByVal Indirizzo As String, ByVal Citta As String, _
                           ByVal Provincia As String, ByVal CAP As String, ByVal Paese As String, ByVal Telefono As String, ByVal Fax As String, _
                           ByVal EMail As String, ByVal Codice As String, ByVal Tipo As TipoCliente, ByVal IndirizzoDestMerce As String, _
                           ByVal CittaDestMerce As String, ByVal ProvinciaDestMerce As String, ByVal CAPDestMerce As String, _
                           ByVal PaeseDestMerce As String, ByVal Note As String)
                ' Chains to the ID-taking supplier constructor below with ID 0, so nuovo will
                ' allocate the ID.
                Me.New(0, RagioneSociale, PIva, Indirizzo, Citta, Provincia, CAP, Paese, Telefono, Fax, EMail, Codice, Tipo, _
                       IndirizzoDestMerce, CittaDestMerce, ProvinciaDestMerce, CAPDestMerce, PaeseDestMerce, Note)
            End Sub

            Public Sub New(ByVal IDCliente As Integer, ByVal RagioneSociale As String, ByVal PIva As String, ByVal Indirizzo As String, _
                           ByVal Citta As String, ByVal Provincia As String, ByVal CAP As String, ByVal Paese As String, ByVal Telefono As String, _
                           ByVal Fax As String, ByVal EMail As String, ByVal Codice As String, ByVal Tipo As TipoCliente, _
                           ByVal IndirizzoDestMerce As String, ByVal CittaDestMerce As String, ByVal ProvinciaDestMerce As String, _
                           ByVal CAPDestMerce As String, ByVal PaeseDestMerce As String, ByVal Note As String)
                ' Passes Nothing for CodiceFiscale, Iva, Pagamento, CapitaleSociale,
                ' IscrizioneRegistro and Note1, which are then saved as NULL. giaPresente also
                ' skips a Nothing codice fiscale, so a supplier built this way never triggers the
                ' duplicate check in validaCF.
                Me.New(IDCliente, RagioneSociale, PIva, Nothing, Indirizzo, Citta, Provincia, CAP, Paese, Telefono, Fax, EMail, Codice, Tipo, _
                       IndirizzoDestMerce, CittaDestMerce, ProvinciaDestMerce, CAPDestMerce, PaeseDestMerce, Nothing, Nothing, _
                       Nothing, Nothing, Note, Nothing)
            End Sub

            ''' <summary>
            ''' The Friend setter lets nuovo write the allocated ID back into the caller's object.
            ''' After nuovo returns, the same instance can be passed to modifica or cancella.
            ''' </summary>
            Public Property IDCliente() As Integer
                Get
                    Return mIDCliente
                End Get
                Friend Set(ByVal value As Integer)
                    mIDCliente = value
                End Set
            End Property

            Public ReadOnly Property RagioneSociale() As String
                Get
                    Return mRagioneSociale
                End Get
            End Property

            Public ReadOnly Property PIva() As String
                Get
                    Return mPIva
                End Get
            End Property

            Public ReadOnly Property CodiceFiscale() As String
                Get
                    Return mCodiceFiscale
                End Get
            End Property

            Public ReadOnly Property Indirizzo() As String
                Get
                    Return mIndirizzo
                End Get
            End Property

            Public ReadOnly Property Citta() As String
                Get
                    Return mCitta
                End Get
            End Property

            Public ReadOnly Property Provincia() As String
                Get
                    Return mProvincia
                End Get
            End Property

            Public ReadOnly Property CAP() As String
                Get
                    Return mCAP
                End Get
            End Property

            Public ReadOnly Property Paese() As String
                Get
                    Return mPaese
                End Get
            End Property

            Public ReadOnly Property Telefono() As String
                Get
                    Return mTelefono
                End Get
            End Property

            Public ReadOnly Property Fax() As String
                Get
                    Return mFax
                End Get
            End Property

            Public ReadOnly Property EMail() As String
                Get
                    Return mEMail
                End Get
            End Property

            Public ReadOnly Property Codice() As String
                Get
                    Return mCodice
                End Get
            End Property

            Public ReadOnly Property Tipo() As TipoCliente
                Get
                    Return mTipo
                End Get
            End Property

            Public ReadOnly Property IndirizzoDestMerce() As String
                Get
                    Return mIndirizzoDestMerce
                End Get
            End Property

            Public ReadOnly Property CittaDestMerce() As String
                Get
                    Return mCittaDestMerce
                End Get
            End Property

            Public ReadOnly Property ProvinciaDestMerce() As String
                Get
                    Return mProvinciaDestMerce
                End Get
            End Property

            Public ReadOnly Property CAPDestMerce() As String
                Get
                    Return mCAPDestMerce
                End Get
            End Property

            Public ReadOnly Property PaeseDestMerce() As String
                Get
                    Return mPaeseDestMerce
                End Get
            End Property

            ''' <summary>
            ''' Aliquota IVA del cliente letta da tblIva; Nothing se non ne ha.
            ''' </summary>
            Public ReadOnly Property IVA() As IvaManager.Iva
                Get
                    ' The lookup runs again on every read of this property, because nothing is
                    ' cached here. Callers reading it in a loop query IvaManager each time.
                    Return IvaManager.leggiIva(mIva)
                End Get
            End Property

            ''' <summary>
            ''' Raw code from the Iva column. aggiungiParametriCliente writes it back, and an empty
            ''' value becomes NULL.
            ''' </summary>
            Friend ReadOnly Property CodiceIva() As String
                Get
                    Return mIva
                End Get
            End Property

            Public ReadOnly Property Pagamento() As String
                Get
                    Return mPagamento
                End Get
            End Property

            Public ReadOnly Property CapitaleSociale() As String
                Get
                    Return mCapitaleSociale
                End Get
            End Property

            Public ReadOnly Property IscrizioneRegistro() As String
                Get
                    Return mIscrizioneRegistro
                End Get
            End Property

            Public ReadOnly Property Note() As String
                Get
                    Return mNote
                End Get
            End Property

            Public ReadOnly Property Note1() As String
                Get
                    Return mNote1
                End Get
            End Property

            ''' <summary>
            ''' A Cliente shown as text displays its company name.
            ''' </summary>
            Public Overrides Function ToString() As String
                Return mRagioneSociale
            End Function
        End Class

        ''' <summary>
        ''' Maps NULL to an empty string. It is used for most columns, so a NULL Indirizzo is read
        ''' as "" and then written back as "" rather than NULL when the record is saved.
        ''' </summary>
        Private Shared Function DBNullStr(ByVal valore As Object) As String
            If valore Is DBNull.Value Then Return ""
            Return valore.ToString
        End Function

        ''' <summary>
        ''' Maps NULL to Nothing. leggiElenco uses it for PIva, CodiceFiscale, Iva and Pagamento, so
        ''' a missing value stays Nothing in memory and is saved back as NULL.
        ''' </summary>
        Private Shared Function DBNullNothing(ByVal valore As Object) As String
            If valore Is DBNull.Value Then Return Nothing
            Return valore.ToString
        End Function

        ''' <summary>
        ''' Counterpart of DBNullNothing on the way in. Nothing becomes DBNull.Value, while an empty
        ''' string passes through unchanged and is stored as ''.
        ''' </summary>
        Private Shared Function TestoDB(ByVal valore As String) As Object
            If valore Is Nothing Then Return DBNull.Value
            Return valore
        End Function

        ''' <summary>
        ''' Shared reader behind leggiCliente and leggiClienti. strWhere is appended to the SQL text
        ''' as it is, and at most one parameter is bound. Results are always ordered by
        ''' RagioneSociale, and an empty list means no row matched.
        ''' </summary>
        Private Function leggiElenco(ByVal strWhere As String, ByVal parametro As String, ByVal valore As Object) As List(Of Cliente)
            Dim lista As New List(Of Cliente)
            ' Each call opens its own connection, and the Using block closes it when the reader is
            ' finished.
            Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                Dim comm As DbCommand = MyCastDB.NuovoCommand("SELECT " & strCampiCliente & " FROM Cliente " & strWhere & " ORDER BY RagioneSociale", conn)
                If parametro IsNot Nothing Then
                    ' The parameter type follows the runtime type of valore. leggiCliente passes
                    ' an Integer ID and gets Intero; leggiClienti passes the string "C" or "F" and
                    ' gets Testo. Both use size 50.
                    AggiungiParametro(comm, parametro, If(TypeOf valore Is Integer, tipiDati.Intero, tipiDati.Testo), 50, valore)
                End If
                Using dr As DbDataReader = comm.ExecuteReader
                    While dr.Read
                        ' Argument order must follow the 25-parameter constructor. IDCliente is
                        ' cast directly with CInt, while the other columns go through DBNullStr or
                        ' DBNullNothing depending on whether NULL should become "" or Nothing.
                        lista.Add(New Cliente(CInt(dr("IDCliente")), DBNullStr(dr("RagioneSociale")), DBNullNothing(dr("PIva")), DBNullNothing(dr("CodiceFiscale")), _
                                              DBNullStr(dr("Indirizzo")), DBNullStr(dr("Citta")), DBNullStr(dr("Provincia")), DBNullStr(dr("CAP")), _
                                              DBNullStr(dr("Paese")), DBNullStr(dr("Telefono")), DBNullStr(dr("Fax")), DBNullStr(dr("EMail")), _
                                              DBNullStr(dr("Codice")), StringToTipoCliente(DBNullStr(dr("Tipo"))), DBNullStr(dr("IndirizzoDestMerce")), _
                                              DBNullStr(dr("CittaDestMerce")), DBNullStr(dr("ProvinciaDestMerce")), DBNullStr(dr("CAPDestMerce")), _
                                              DBNullStr(dr("PaeseDestMerce")), DBNullNothing(dr("Iva")), DBNullNothing(dr("Pagamento")), _
                                              DBNullStr(dr("CapitaleSociale")), DBNullStr(dr("IscrizioneRegistro")), DBNullStr(dr("Note")), DBNullStr(dr("Note1"))))
                    End While
                End Using
            End Using
            ' Never Nothing: an empty list when no row matches.
            Return lista
        End Function

        ''' <summary>
        ''' Il cliente con l'ID dato, o Nothing se manca o l'ID non è un numero.
        ''' </summary>
        Public Function leggiCliente(ByVal IDCliente As String) As Cliente
            ' The string is parsed before any query. "abc" or "" returns Nothing with no database
            ' access, and " 12 " parses to 12 because TryParse accepts surrounding whitespace.
            Dim id As Integer
            If Not Integer.TryParse(IDCliente, id) Then Return Nothing
            Dim lista As List(Of Cliente) = leggiElenco("WHERE IDCliente = @IDCliente", "@IDCliente", id)
            If lista.Count = 0 Then Return Nothing
            ' If several rows ever shared one ID, only the first in RagioneSociale order would be
            ' returned.
            Return lista(0)
        End Function

        ''' <summary>
        ''' Clienti o fornitori: chi è entrambi compare in tutte e due le liste;
        ''' Cliente_Fornitore le dà tutti.
        ''' </summary>
        Public Function leggiClienti(ByVal tipo As TipoCliente) As List(Of Cliente)
            ' Cliente_Fornitore skips the WHERE clause and the parameter entirely and returns
            ' every row.
            If tipo = TipoCliente.Cliente_Fornitore Then Return leggiElenco("", Nothing, Nothing)
            ' Cliente binds "C" and gives the rows with Tipo 'C' or 'CF'. A row whose Tipo is NULL
            ' or lowercase appears in neither filtered list, even though StringToTipoCliente reads
            ' it as Cliente_Fornitore. Such rows appear only in the unfiltered list.
            Return leggiElenco("WHERE Tipo = @Tipo OR Tipo = 'CF'", "@Tipo", TipoClienteToString(tipo))
        End Function

        ''' <summary>
        ''' Negozi, anche disabilitati, di cui il cliente è possessore.
        ''' </summary>
        Public Function LeggiListaNegozi(ByVal IDCliente As Integer) As List(Of NegoziManager.Negozio)
            ' All negozi are loaded with the arguments shown, and the filtering on Cliente happens
            ' in memory, not in SQL.
            Return New NegoziManager().ListaNegozi(False, True).FindAll(Function(n) n.Cliente = IDCliente)
        End Function

        Private Sub aggiungiParametriCliente(ByVal comm As DbCommand, ByVal cl As Cliente)
            AggiungiParametro(comm, "@IDCliente", tipiDati.Intero, 50, cl.IDCliente)
            AggiungiParametro(comm, "@RagioneSociale", tipiDati.Testo, 150, TestoDB(cl.RagioneSociale))
            AggiungiParametro(comm, "@PIva", tipiDati.Testo, 20, TestoDB(cl.PIva))
            AggiungiParametro(comm, "@CodiceFiscale", tipiDati.Testo, 20, TestoDB(cl.CodiceFiscale))
            AggiungiParametro(comm, "@Indirizzo", tipiDati.Testo, 150, TestoDB(cl.Indirizzo))
            AggiungiParametro(comm, "@Citta", tipiDati.Testo, 50, TestoDB(cl.Citta))
            AggiungiParametro(comm, "@Provincia", tipiDati.Testo, 50, TestoDB(cl.Provincia))
            AggiungiParametro(comm, "@CAP", tipiDati.Testo, 10, TestoDB(cl.CAP))
            AggiungiParametro(comm, "@Paese", tipiDati.Testo, 50, TestoDB(cl.Paese))
            AggiungiParametro(comm, "@Telefono", tipiDati.Testo, 50, TestoDB(cl.Telefono))
            AggiungiParametro(comm, "@Fax", tipiDati.Testo, 50, TestoDB(cl.Fax))
            AggiungiParametro(comm, "@EMail", tipiDati.Testo, 100, TestoDB(cl.EMail))
            AggiungiParametro(comm, "@Codice", tipiDati.Testo, 50, TestoDB(cl.Codice))
            ' Tipo is never NULL. The code is always "C", "F" or "CF", whatever string was
            ' originally read.
            AggiungiParametro(comm, "@Tipo", tipiDati.Testo, 2, TipoClienteToString(cl.Tipo))
            AggiungiParametro(comm, "@IndirizzoDestMerce", tipiDati.Testo, 150, TestoDB(cl.IndirizzoDestMerce))
            AggiungiParametro(comm, "@CittaDestMerce", tipiDati.Testo, 50, TestoDB(cl.CittaDestMerce))
            AggiungiParametro(comm, "@ProvinciaDestMerce", tipiDati.Testo, 50, TestoDB(cl.ProvinciaDestMerce))
            AggiungiParametro(comm, "@CAPDestMerce", tipiDati.Testo, 10, TestoDB(cl.CAPDestMerce))
            AggiungiParametro(comm, "@PaeseDestMerce", tipiDati.Testo, 50, TestoDB(cl.PaeseDestMerce))
            ' Unlike the other text fields, Iva and Pagamento use IsNullOrEmpty, so both Nothing
            ' and "" become NULL. A Cliente built with Iva "" is stored with Iva NULL, and reading
            ' it back gives Nothing, not "".
            AggiungiParametro(comm, "@Iva", tipiDati.Testo, 50, If(String.IsNullOrEmpty(cl.CodiceIva), DBNull.Value, cl.CodiceIva))
            AggiungiParametro(comm, "@Pagamento", tipiDati.Testo, 50, If(String.IsNullOrEmpty(cl.Pagamento), DBNull.Value, cl.Pagamento))
            AggiungiParametro(comm, "@CapitaleSociale", tipiDati.Testo, 50, TestoDB(cl.CapitaleSociale))
            AggiungiParametro(comm, "@IscrizioneRegistro", tipiDati.Testo, 150, TestoDB(cl.IscrizioneRegistro))
            AggiungiParametro(comm, "@Note", tipiDati.Testo, 255, TestoDB(cl.Note))
            AggiungiParametro(comm, "@Note1", tipiDati.Testo, 255, TestoDB(cl.Note1))
            AggiungiParametro(comm, "@User", tipiDati.Testo, 50, CurrentUser.GetInstance().Nome)
            ' Now is the local time at the moment the parameters are built, so it serves as the
            ' modification or insertion timestamp.
            AggiungiParametro(comm, "@Data", tipiDati.Data, 50, Now)
        End Sub

        ''' <summary>
        ''' Uses the caller's connection so that it runs inside the caller's transaction scope.
        ''' Returns True when at least one row had that IDCliente, and False when none matched and
        ''' nothing was changed.
        ''' </summary>
        Private Function aggiornaCliente(ByVal conn As DbConnection, ByVal cl As Cliente) As Boolean
            Dim comm As DbCommand = MyCastDB.NuovoCommand("UPDATE Cliente SET RagioneSociale = @RagioneSociale, PIva = @PIva, CodiceFiscale = @CodiceFiscale, Indirizzo = @Indirizzo, " & _
                "Citta = @Citta, Provincia = @Provincia, CAP = @CAP, Paese = @Paese, Telefono = @Telefono, Fax = @Fax, EMail = @EMail, Codice = @Codice, Tipo = @Tipo, " & _
                "IndirizzoDestMerce = @IndirizzoDestMerce, CittaDestMerce = @CittaDestMerce, ProvinciaDestMerce = @ProvinciaDestMerce, CAPDestMerce = @CAPDestMerce, " & _
                "PaeseDestMerce = @PaeseDestMerce, Iva = @Iva, Pagamento = @Pagamento, CapitaleSociale = @CapitaleSociale, IscrizioneRegistro = @IscrizioneRegistro, " & _
                "Note = @Note, Note1 = @Note1, UserMod = @User, DataMod = @Data WHERE IDCliente = @IDCliente", conn)
            aggiungiParametriCliente(comm, cl)
            ' ExecuteNonQuery returns the number of affected rows, so 0 means "no such ID".
            Return comm.ExecuteNonQuery() > 0
        End Function

        ''' <summary>
        ''' Inserisce il cliente. Senza ID gliene assegna uno nuovo; con un ID (ricevuto dal
        ''' server) aggiorna il cliente se esiste già.
        ''' </summary>
        Public Sub nuovo(ByVal cl As Cliente)
            ' The update attempt, the ID allocation and the insert run on one connection opened
            ' inside this scope. They commit together only if scope.Complete is reached.
            Using scope As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                Try
                    Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                        ' Three cases. With ID 0, the OrElse short-circuits past the UPDATE, and
                        ' the code allocates an ID and inserts. With a nonzero ID whose row
                        ' exists, the UPDATE succeeds and nothing is inserted. With a nonzero ID
                        ' and no row, the UPDATE changes nothing and the row is inserted with the
                        ' given ID.
                        If cl.IDCliente = 0 OrElse Not aggiornaCliente(conn, cl) Then
                            If cl.IDCliente = 0 Then
                                ' The next ID is the current maximum plus one. ISNULL makes an
                                ' empty table start at 1, and a table whose highest ID is 41 gives
                                ' 42. The value is stored in cl before the insert runs, so the
                                ' object keeps it even if the insert then throws.
                                cl.IDCliente = CInt(MyCastDB.NuovoCommand("SELECT ISNULL(MAX(IDCliente), 0) + 1 FROM Cliente", conn).ExecuteScalar())
                            End If
                            Dim comm As DbCommand = MyCastDB.NuovoCommand("INSERT INTO Cliente (" & strCampiCliente & ", UserIns, DataIns) VALUES (" & _
                                "@IDCliente, @RagioneSociale, @PIva, @CodiceFiscale, @Indirizzo, @Citta, @Provincia, @CAP, @Paese, @Telefono, @Fax, @EMail, @Codice, @Tipo, " & _
                                "@IndirizzoDestMerce, @CittaDestMerce, @ProvinciaDestMerce, @CAPDestMerce, @PaeseDestMerce, @Iva, @Pagamento, @CapitaleSociale, " & _
                                "@IscrizioneRegistro, @Note, @Note1, @User, @Data)", conn)
                            aggiungiParametriCliente(comm, cl)
                            ' Runs the INSERT with the same parameter set used by aggiornaCliente.
                            ' @User and @Data go into UserIns and DataIns.
                            comm.ExecuteNonQuery()
                        End If
                    End Using
                    ' Reached only when every step succeeded. Any exception leaves the scope
                    ' without Complete, so its Dispose rolls the work back.
                    scope.Complete()
                Catch ex As Exception
                    ' The failure is logged before it is rethrown, so it is recorded even if the
                    ' caller swallows it.
                    MyLog.SystemError(strChiave_log, "Errore nell'inserimento del cliente " & cl.RagioneSociale, ex)
                    ' The company name is added to the message, and the original exception is kept
                    ' as InnerException.
                    Throw New Exception("Errore nell'inserimento del cliente " & cl.RagioneSociale, ex)
                End Try
            End Using
        End Sub

        ''' <summary>
        ''' Unlike nuovo, this never inserts. A Cliente whose ID has no row is an error.
        ''' </summary>
        Public Sub modifica(ByVal cl As Cliente)
            Using scope As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                Try
                    Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                        If Not aggiornaCliente(conn, cl) Then
                            ' This "not found" exception is caught by the Catch below, logged and
                            ' wrapped. Callers therefore see the generic modification message,
                            ' with "Cliente N non trovato" as the InnerException.
                            Throw New Exception("Cliente " & cl.IDCliente & " non trovato")
                        End If
                    End Using
                    scope.Complete()
                Catch ex As Exception
                    ' Same logging as in nuovo, with the company name in the message.
                    MyLog.SystemError(strChiave_log, "Errore nella modifica del cliente " & cl.RagioneSociale, ex)
                    Throw New Exception("Errore nella modifica del cliente " & cl.RagioneSociale, ex)
                End Try
            End Using
        End Sub

        ''' <summary>
        ''' Cancella il cliente. Non si cancella chi possiede negozi (ClienteConNegozi_Exception)
        ''' o compare in scontrini, fatture o bolle (ClienteConDocumenti_Exception).
        ''' </summary>
        Public Sub cancella(ByVal cl As Cliente)
            ' There is no Try here, so both domain exceptions and database errors reach the caller
            ' unwrapped and unlogged. The scope rolls back whenever Complete is not reached.
            Using scope As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                    ' One command object is reused for all three statements. Only CommandText
                    ' changes, so the single @IDCliente parameter bound below serves every query.
                    Dim comm As DbCommand = MyCastDB.NuovoCommand("SELECT COUNT(*) FROM Negozio WHERE IDCliente = @IDCliente", conn)
                    AggiungiParametro(comm, "@IDCliente", tipiDati.Intero, 50, cl.IDCliente)
                    ' The negozi check runs first. A client that owns a negozio and also has
                    ' documents gets ClienteConNegozi_Exception.
                    If CInt(comm.ExecuteScalar()) > 0 Then
                        Throw New ClienteConNegozi_Exception
                    End If
                    ' The three counts are summed, so a single scontrino, fattura or trasferimento
                    ' is enough to block deletion. For trasferimenti, the match is on
                    ' IDClienteDestinazione.
                    comm.CommandText = "SELECT (SELECT COUNT(*) FROM ScontrinoT WHERE IDCliente = @IDCliente) + (SELECT COUNT(*) FROM FatturaT WHERE IDCliente = @IDCliente) + " & _
                                       "(SELECT COUNT(*) FROM TrasferimentoT WHERE IDClienteDestinazione = @IDCliente)"
                    If CInt(comm.ExecuteScalar()) > 0 Then
                        Throw New ClienteConDocumenti_Exception
                    End If
                    comm.CommandText = "DELETE FROM Cliente WHERE IDCliente = @IDCliente"
                    ' Reached only when both counts were zero. A missing ID deletes nothing and
                    ' raises no error.
                    comm.ExecuteNonQuery()
                End Using
                ' Committing here makes the checks and the DELETE one unit.
                scope.Complete()
            End Using
        End Sub

        ''' <summary>
        ''' Messaggi sulla partita IVA: formato errato, o già usata (come partita IVA o codice
        ''' fiscale) da un altro cliente. Lista vuota se va bene.
        ''' </summary>
        Public Function validaPIVA(ByVal piva As String, ByVal IDCliente As Integer) As List(Of String)
            ' Format messages come first, then duplicate messages. The value is checked against
            ' both the PIva and the CodiceFiscale columns, so a partita IVA already stored as some
            ' client's codice fiscale is also reported.
            Dim messaggi As List(Of String) = ValidaFormato.CheckPIVA(piva)
            ' The messages from giaPresente are appended to the list that CheckPIVA returned.
            messaggi.AddRange(giaPresente("(PIva = @Valore OR CodiceFiscale = @Valore)", piva, IDCliente, "La partita IVA"))
            Return messaggi
        End Function

        ''' <summary>
        ''' Messaggi sul codice fiscale: formato errato, o già usato da un altro cliente.
        ''' </summary>
        Public Function validaCF(ByVal cf As String, ByVal IDCliente As Integer) As List(Of String)
            ' Searches only the CodiceFiscale column, unlike validaPIVA.
            Dim messaggi As List(Of String) = ValidaFormato.CheckCodiceFiscale(cf)
            messaggi.AddRange(giaPresente("CodiceFiscale = @Valore", cf, IDCliente, "Il codice fiscale"))
            Return messaggi
        End Function

        ''' <summary>
        ''' Returns one message per other client whose row matches. Passing the client's own
        ''' IDCliente keeps a record being edited from matching itself. For a new client, ID 0
        ''' excludes no saved row.
        ''' </summary>
        Private Function giaPresente(ByVal condizione As String, ByVal valore As String, ByVal IDCliente As Integer, ByVal cosa As String) As List(Of String)
            Dim messaggi As New List(Of String)
            ' Nothing skips the query and adds no duplicate message. An empty string is still
            ' queried and matches rows that store ''.
            If valore Is Nothing Then Return messaggi
            Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                ' condizione is inserted into the SQL text as it is. Both callers pass fixed
                ' strings from this class, and the compared value itself is bound as @Valore.
                Dim comm As DbCommand = MyCastDB.NuovoCommand("SELECT RagioneSociale FROM Cliente WHERE " & condizione & " AND IDCliente <> @IDCliente", conn)
                ' @Valore is bound with size 20.
                AggiungiParametro(comm, "@Valore", tipiDati.Testo, 20, valore)
                AggiungiParametro(comm, "@IDCliente", tipiDati.Intero, 50, IDCliente)
                Using dr As DbDataReader = comm.ExecuteReader
                    While dr.Read
                        ' Each match produces one message of the form "<cosa> <value> è già
                        ' presente per <RagioneSociale>.", where a NULL company name is shown as
                        ' empty.
                        messaggi.Add(cosa & " " & valore & " è già presente per " & DBNullStr(dr("RagioneSociale")) & ".")
                    End While
                End Using
            End Using
            Return messaggi
        End Function

    End Class

End Namespace
