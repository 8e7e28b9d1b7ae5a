Imports DorvoRio.fendalia.common
Imports System.Data.Common
Imports System.Transactions

Namespace Manager

    ''' <summary>
    ''' Parametri dei comandi dei manager di anagrafica e magazzino.
    ''' </summary>
    Friend Module ParametriManager
        ''' <summary>
        ''' Shared helper for the managers' commands. It creates the parameter with NuovoParametro
        ''' using the given type and size, then sets its value by name, so the name must match the
        ''' placeholder in the SQL text.
        ''' </summary>
        Friend Sub AggiungiParametro(ByVal comm As DbCommand, ByVal nome As String, ByVal tipo As MyCastDB.tipiDati, ByVal numero As Integer, ByVal valore As Object)
            comm.Parameters.Add(MyCastDB.NuovoParametro(nome, tipo, numero))
            comm.Parameters(nome).Value = valore
        End Sub
    End Module

    ''' <summary>
    ''' Negozi (tabella Negozio), loro operatori (Operatore) e marchi (MarchioNegozio).
    ''' </summary>
    Public Class NegoziManager

        ''' <summary>
        ''' Source name passed to MyLog.SystemError for errors raised by this manager.
        ''' </summary>
        Private Const strChiave_log As String = "NegoziManager"

        ''' <summary>
        ''' One column list serves both the SELECT in leggiNegozi and the INSERT in nuovo. A column
        ''' added here needs a matching placeholder, in the same position, in the VALUES list of
        ''' nuovo, and it must also be read by name in leggiRigaNegozio.
        ''' </summary>
        Private Const strCampiNegozio As String = "IDNegozio, IDCliente, Descrizione, Indirizzo, Citta, CAP, Provincia, Paese, Telefono, Fax, Mail, Referente, " & _
                                                  "SyncCS, DataInvioAServer, DataRicezioneDaServer, ExportWeb, Disabilitato, SyncDradetix, SyncFCDradetix, " & _
                                                  "SostituitoDa, SostituitoIl, DataStartUP, Iva, Lingua"

#Region "Negozio"

        ''' <summary>
        ''' In-memory copy of one Negozio row, built by leggiRigaNegozio or by callers. Most fields
        ''' are read-only. The settable sync dates let the Imposta* methods keep the object in step
        ''' with what they write.
        ''' </summary>
        Public Class Negozio
            Private mIDNegozio As String
            Private mCliente As Integer
            Private mDescrizione As String
            Private mIndirizzo As String
            Private mCitta As String
            Private mCAP As String
            Private mProvincia As String
            Private mPaese As String
            Private mTelefono As String
            Private mFax As String
            Private mMail As String
            Private mReferente As String
            ''' <summary>
            ''' Integer flag. ListaNegozi with soloSincronizzati keeps only stores where this value
            ''' is nonzero, and NULL counts as 0 there.
            ''' </summary>
            Private mSyncCS As Integer
            Private mDataInvioAServer As Nullable(Of Date)
            Private mDataRicezioneDaServer As Nullable(Of Date)
            Private mExportWeb As Integer
            Private mDisabilitato As Integer
            ''' <summary>
            ''' A plain Date, not nullable. A NULL column is read as Date.MinValue, and DataDB
            ''' writes Date.MinValue back as NULL.
            ''' </summary>
            Private mSyncDradetix As Date
            Private mSyncFidelityDradetix As Date
            Private mSostituitoDa As String
            Private mSostituitoIl As Nullable(Of Date)
            Private mDataStartUP As Nullable(Of Date)
            Private mIva As String
            Private mLingua As String
            ''' <summary>
            ''' Stays Nothing until CaricaStagioni runs. Neither the constructor nor
            ''' leggiRigaNegozio fills it.
            ''' </summary>
            Private mStagioni As List(Of Stagione)

            ''' <summary>
            ''' Only the first twelve arguments are required. A store built without the rest gets
            ''' SyncCS 1, ExportWeb and Disabilitato 0, MinValue sync dates, and Nothing for the
            ''' other optionals.
            ''' </summary>
            Public Sub New(ByVal IDNegozio As String, ByVal IDCliente As Integer, ByVal Descrizione As String, ByVal Indirizzo As String, _
                           ByVal Citta As String, ByVal CAP As String, ByVal Provincia As String, ByVal Paese As String, _
                           ByVal Telefono As String, ByVal Fax As String, ByVal Mail As String, ByVal Referente As String, _
                           Optional ByVal SyncCS As Integer = 1, Optional ByVal dataInvioAServer As Nullable(Of Date) = Nothing, _
                           Optional ByVal dataRicezioneDaServer As Nullable(Of Date) = Nothing, Optional ByVal ExportWeb As Integer = 0, _
                           Optional ByVal Disabilitato As Integer = 0, Optional ByVal SyncDradetix As Date = Nothing, _
                           Optional ByVal SyncFidelityDradetix As Date = Nothing, Optional ByVal SostituitoDa As String = Nothing, _
                           Optional ByVal SostituitoIl As Nullable(Of Date) = Nothing, Optional ByVal DataStartUP As Nullable(Of Date) = Nothing, _
                           Optional ByVal Iva As String = Nothing, Optional ByVal Lingua As String = Nothing)
                mIDNegozio = IDNegozio
                mCliente = IDCliente
                mDescrizione = Descrizione
                mIndirizzo = Indirizzo
                mCitta = Citta
                mCAP = CAP
                mProvincia = Provincia
                mPaese = Paese
                mTelefono = Telefono
                mFax = Fax
                mMail = Mail
                mReferente = Referente
                mSyncCS = SyncCS
                mDataInvioAServer = dataInvioAServer
                mDataRicezioneDaServer = dataRicezioneDaServer
                mExportWeb = ExportWeb
                mDisabilitato = Disabilitato
                mSyncDradetix = SyncDradetix
                mSyncFidelityDradetix = SyncFidelityDradetix
                mSostituitoDa = SostituitoDa
                mSostituitoIl = SostituitoIl
                mDataStartUP = DataStartUP
                mIva = Iva
                mLingua = Lingua
            End Sub

            ''' <summary>
            ''' Codice del negozio (IDNegozio).
            ''' </summary>
            Public ReadOnly Property IDNegozio() As String
                Get
                    Return mIDNegozio
                End Get
            End Property

            ''' <summary>
            ''' Codice del negozio, con il nome di colonna usato dalle griglie.
            ''' </summary>
            Public ReadOnly Property Negozio() As String
                Get
                    Return mIDNegozio
                End Get
            End Property

            ''' <summary>
            ''' IDCliente del possessore del negozio.
            ''' </summary>
            Public ReadOnly Property Cliente() As Integer
                Get
                    Return mCliente
                End Get
            End Property

            Public ReadOnly Property Descrizione() As String
                Get
                    Return mDescrizione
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

            Public ReadOnly Property CAP() As String
                Get
                    Return mCAP
                End Get
            End Property

            Public ReadOnly Property Provincia() As String
                Get
                    Return mProvincia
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

            Public ReadOnly Property Mail() As String
                Get
                    Return mMail
                End Get
            End Property

            Public ReadOnly Property Referente() As String
                Get
                    Return mReferente
                End Get
            End Property

            Public ReadOnly Property SyncCS() As Integer
                Get
                    Return mSyncCS
                End Get
            End Property

            ''' <summary>
            ''' Has a setter so ImpostaDataInvioAServer can advance the object after updating the
            ''' row.
            ''' </summary>
            Public Property dataInvioAServer() As Nullable(Of Date)
                Get
                    Return mDataInvioAServer
                End Get
                Set(ByVal value As Nullable(Of Date))
                    mDataInvioAServer = value
                End Set
            End Property

            Public Property dataRicezioneDaServer() As Nullable(Of Date)
                Get
                    Return mDataRicezioneDaServer
                End Get
                Set(ByVal value As Nullable(Of Date))
                    mDataRicezioneDaServer = value
                End Set
            End Property

            Public ReadOnly Property exportWeb() As Integer
                Get
                    Return mExportWeb
                End Get
            End Property

            Public ReadOnly Property disabilitato() As Integer
                Get
                    Return mDisabilitato
                End Get
            End Property

            Public Property SyncDradetix() As Date
                Get
                    Return mSyncDradetix
                End Get
                Set(ByVal value As Date)
                    mSyncDradetix = value
                End Set
            End Property

            Public Property SyncFidelityDradetix() As Date
                Get
                    Return mSyncFidelityDradetix
                End Get
                Set(ByVal value As Date)
                    mSyncFidelityDradetix = value
                End Set
            End Property

            Public ReadOnly Property SostituitoDa() As String
                Get
                    Return mSostituitoDa
                End Get
            End Property

            Public ReadOnly Property SostituitoIl() As Nullable(Of Date)
                Get
                    Return mSostituitoIl
                End Get
            End Property

            Public Property DataStartUP() As Nullable(Of Date)
                Get
                    Return mDataStartUP
                End Get
                Set(ByVal value As Nullable(Of Date))
                    mDataStartUP = value
                End Set
            End Property

            ''' <summary>
            ''' Aliquota IVA del negozio letta da tblIva; Nothing se il negozio non ne ha.
            ''' </summary>
            Public ReadOnly Property IVA() As IvaManager.Iva
                Get
                    ' Queries tblIva on every read; nothing is cached. A store with no code gets
                    ' Nothing through the blank-code guard in leggiIva.
                    Return IvaManager.leggiIva(mIva)
                End Get
            End Property

            ''' <summary>
            ''' The raw code, used by aggiungiParametriNegozio to write the Iva column without a
            ''' database lookup.
            ''' </summary>
            Friend ReadOnly Property CodiceIva() As String
                Get
                    Return mIva
                End Get
            End Property

            Friend ReadOnly Property Lingua() As String
                Get
                    Return mLingua
                End Get
            End Property

            ''' <summary>
            ''' Negozio il cui listino prezzi (ListinoT.IDNegozio) vale per questo negozio.
            ''' </summary>
            Public ReadOnly Property Listino() As String
                Get
                    Return mIDNegozio
                End Get
            End Property

            ''' <summary>
            ''' Password FTP del negozio: l'utente FTP è il codice negozio, la password quella
            ''' configurata.
            ''' </summary>
            Public ReadOnly Property FTPPassword() As String
                Get
                    Return CFGManager.FTPPassword
                End Get
            End Property

            ''' <summary>
            ''' Stagioni del negozio, caricate da CaricaStagioni.
            ''' </summary>
            Public ReadOnly Property Stagioni() As List(Of Stagione)
                Get
                    Return mStagioni
                End Get
            End Property

            ''' <summary>
            ''' Replaces the list with the store's rows from Stagione, ordered by Anno and then
            ''' Stagione. DataInizio must be non-NULL, and DataFine may be NULL.
            ''' </summary>
            Public Sub CaricaStagioni()
                Dim lista As New List(Of Stagione)
                Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                    Dim comm As DbCommand = MyCastDB.NuovoCommand("SELECT Stagione, DataInizio, DataFine, Anno FROM Stagione WHERE IDNegozio = @IDNegozio ORDER BY Anno, Stagione", conn)
                    comm.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", tipiDati.Testo, 10))
                    comm.Parameters("@IDNegozio").Value = mIDNegozio
                    Using dr As DbDataReader = comm.ExecuteReader
                        While dr.Read
                            Dim fine As Nullable(Of Date) = Nothing
                            If Not dr.IsDBNull(2) Then fine = CDate(dr("DataFine"))
                            ' Enum.Parse needs the Stagione column text to be a TipoStagione
                            ' member name; any other text throws. Anno is passed as text.
                            lista.Add(New Stagione(CType([Enum].Parse(GetType(Stagione.TipoStagione), dr("Stagione").ToString), Stagione.TipoStagione), _
                                                   CDate(dr("DataInizio")), fine, dr("Anno").ToString))
                        End While
                    End Using
                End Using
                ' Assigned only after every row is read. If reading fails, the previous list is
                ' kept.
                mStagioni = lista
            End Sub

            ''' <summary>
            ''' Formats the store as its code, a spaced hyphen and its description, for example "N01
            ''' - Centro".
            ''' </summary>
            Public Overrides Function ToString() As String
                Return mIDNegozio & " - " & mDescrizione
            End Function
        End Class

        ''' <summary>
        ''' Turns a database NULL into "". Any other value is converted with ToString.
        ''' </summary>
        Private Shared Function DBNullStr(ByVal valore As Object) As String
            If valore Is DBNull.Value Then Return ""
            Return valore.ToString
        End Function

        Private Shared Function DBNullData(ByVal valore As Object) As Nullable(Of Date)
            If valore Is DBNull.Value Then Return Nothing
            Return CDate(valore)
        End Function

        ''' <summary>
        ''' Turns a database NULL into 0, so integer flags such as SyncCS and Disabilitato read as
        ''' off.
        ''' </summary>
        Private Shared Function DBNullInt(ByVal valore As Object) As Integer
            If valore Is DBNull.Value Then Return 0
            Return CInt(valore)
        End Function

        ''' <summary>
        ''' Both Nothing and Date.MinValue become NULL. This is how a MinValue read from NULL by
        ''' leggiRigaNegozio is written back as NULL.
        ''' </summary>
        Private Shared Function DataDB(ByVal valore As Nullable(Of Date)) As Object
            If Not valore.HasValue OrElse valore.Value = Date.MinValue Then Return DBNull.Value
            Return valore.Value
        End Function

        ''' <summary>
        ''' Only Nothing becomes NULL; an empty string is saved as "". That is why leggiRigaNegozio
        ''' reads SostituitoDa, Iva and Lingua as Nothing when NULL, so they round-trip as NULL.
        ''' </summary>
        Private Shared Function TestoDB(ByVal valore As String) As Object
            If valore Is Nothing Then Return DBNull.Value
            Return valore
        End Function

        ''' <summary>
        ''' Reads columns by name, so it needs every column of strCampiNegozio in the reader. Most
        ''' NULL texts become "", while SostituitoDa, Iva and Lingua stay Nothing.
        ''' </summary>
        Private Shared Function leggiRigaNegozio(ByVal dr As DbDataReader) As Negozio
            Return New Negozio(dr("IDNegozio").ToString, DBNullInt(dr("IDCliente")), DBNullStr(dr("Descrizione")), DBNullStr(dr("Indirizzo")), _
                               DBNullStr(dr("Citta")), DBNullStr(dr("CAP")), DBNullStr(dr("Provincia")), DBNullStr(dr("Paese")), _
                               DBNullStr(dr("Telefono")), DBNullStr(dr("Fax")), DBNullStr(dr("Mail")), DBNullStr(dr("Referente")), _
                               DBNullInt(dr("SyncCS")), DBNullData(dr("DataInvioAServer")), DBNullData(dr("DataRicezioneDaServer")), _
                               DBNullInt(dr("ExportWeb")), DBNullInt(dr("Disabilitato")), _
                               If(dr("SyncDradetix") Is DBNull.Value, Date.MinValue, CDate(dr("SyncDradetix"))), _
                               If(dr("SyncFCDradetix") Is DBNull.Value, Date.MinValue, CDate(dr("SyncFCDradetix"))), _
                               If(dr("SostituitoDa") Is DBNull.Value, Nothing, dr("SostituitoDa").ToString), DBNullData(dr("SostituitoIl")), _
                               DBNullData(dr("DataStartUP")), If(dr("Iva") Is DBNull.Value, Nothing, dr("Iva").ToString), _
                               If(dr("Lingua") Is DBNull.Value, Nothing, dr("Lingua").ToString))
        End Function

        Private Function leggiNegozi(ByVal strWhere As String, ByVal IDNegozio As String) As List(Of Negozio)
            Dim lista As New List(Of Negozio)
            Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                Dim comm As DbCommand = MyCastDB.NuovoCommand("SELECT " & strCampiNegozio & " FROM Negozio " & strWhere & " ORDER BY IDNegozio", conn)
                comm.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", tipiDati.Testo, 10))
                comm.Parameters("@IDNegozio").Value = If(IDNegozio, "")
                Using dr As DbDataReader = comm.ExecuteReader
                    While dr.Read
                        lista.Add(leggiRigaNegozio(dr))
                    End While
                End Using
            End Using
            Return lista
        End Function

        ''' <summary>
        ''' Negozi ordinati per codice. soloSincronizzati tiene i negozi con SyncCS attivo;
        ''' i negozi disabilitati compaiono solo con includiDisabilitati.
        ''' </summary>
        Public Function ListaNegozi(Optional ByVal soloSincronizzati As Boolean = False, Optional ByVal includiDisabilitati As Boolean = False) As List(Of Negozio)
            ' The always-true start lets each optional filter below be appended with AND.
            Dim strWhere As String = "WHERE 1 = 1"
            If soloSincronizzati Then strWhere &= " AND ISNULL(SyncCS, 0) <> 0"
            ' By default a store counts as enabled when Disabilitato is 0 or NULL.
            If Not includiDisabilitati Then strWhere &= " AND ISNULL(Disabilitato, 0) = 0"
            Return leggiNegozi(strWhere, Nothing)
        End Function

        ''' <summary>
        ''' Il negozio con il codice dato, o Nothing se non è codificato.
        ''' </summary>
        Public Function leggiNegozio(ByVal IDNegozio As String) As Negozio
            ' IDNegozio is matched exactly, so a code that doesn't exist gives an empty list and
            ' Nothing.
            Dim lista As List(Of Negozio) = leggiNegozi("WHERE IDNegozio = @IDNegozio", IDNegozio)
            If lista.Count = 0 Then Return Nothing
            Return lista(0)
        End Function

        ''' <summary>
        ''' Unlike ListaNegozi, this list has no filters, so disabled and unsynchronised stores are
        ''' included.
        ''' </summary>
        Public Function getListaCodiciNegozi() As List(Of String)
            Dim codici As New List(Of String)
            Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                Dim comm As DbCommand = MyCastDB.NuovoCommand("SELECT IDNegozio FROM Negozio ORDER BY IDNegozio", conn)
                Using dr As DbDataReader = comm.ExecuteReader
                    While dr.Read
                        codici.Add(dr("IDNegozio").ToString)
                    End While
                End Using
            End Using
            Return codici
        End Function

        ''' <summary>
        ''' Binds the values written by both aggiornaNegozio and the INSERT in nuovo. The five sync
        ''' and startup dates are left out, which is why an update never changes them; nuovo binds
        ''' them itself for the insert.
        ''' </summary>
        Private Sub aggiungiParametriNegozio(ByVal comm As DbCommand, ByVal neg As Negozio)
            AggiungiParametro(comm, "@IDNegozio", tipiDati.Testo, 10, neg.IDNegozio)
            AggiungiParametro(comm, "@IDCliente", tipiDati.Intero, 50, neg.Cliente)
            AggiungiParametro(comm, "@Descrizione", tipiDati.Testo, 150, TestoDB(neg.Descrizione))
            AggiungiParametro(comm, "@Indirizzo", tipiDati.Testo, 150, TestoDB(neg.Indirizzo))
            AggiungiParametro(comm, "@Citta", tipiDati.Testo, 50, TestoDB(neg.Citta))
            AggiungiParametro(comm, "@CAP", tipiDati.Testo, 10, TestoDB(neg.CAP))
            AggiungiParametro(comm, "@Provincia", tipiDati.Testo, 50, TestoDB(neg.Provincia))
            AggiungiParametro(comm, "@Paese", tipiDati.Testo, 50, TestoDB(neg.Paese))
            AggiungiParametro(comm, "@Telefono", tipiDati.Testo, 50, TestoDB(neg.Telefono))
            AggiungiParametro(comm, "@Fax", tipiDati.Testo, 50, TestoDB(neg.Fax))
            AggiungiParametro(comm, "@Mail", tipiDati.Testo, 100, TestoDB(neg.Mail))
            AggiungiParametro(comm, "@Referente", tipiDati.Testo, 100, TestoDB(neg.Referente))
            AggiungiParametro(comm, "@SyncCS", tipiDati.Intero, 50, neg.SyncCS)
            AggiungiParametro(comm, "@ExportWeb", tipiDati.Intero, 50, neg.exportWeb)
            AggiungiParametro(comm, "@Disabilitato", tipiDati.Intero, 50, neg.disabilitato)
            AggiungiParametro(comm, "@SostituitoDa", tipiDati.Testo, 10, TestoDB(neg.SostituitoDa))
            AggiungiParametro(comm, "@SostituitoIl", tipiDati.Data, 50, DataDB(neg.SostituitoIl))
            AggiungiParametro(comm, "@Iva", tipiDati.Testo, 50, TestoDB(neg.CodiceIva))
            AggiungiParametro(comm, "@Lingua", tipiDati.Testo, 10, TestoDB(neg.Lingua))
            AggiungiParametro(comm, "@User", tipiDati.Testo, 50, CurrentUser.GetInstance().Nome)
            AggiungiParametro(comm, "@Data", tipiDati.Data, 50, Now)
        End Sub

        ''' <summary>
        ''' Inserisce il negozio; se il codice esiste già (reimportazione dal server) ne aggiorna
        ''' l'anagrafica. Le date di sincronizzazione passate con il negozio valgono solo per
        ''' l'inserimento.
        ''' </summary>
        Public Sub nuovo(ByVal neg As Negozio)
            ' Tries aggiornaNegozio first, on the same connection and inside the same scope. Only
            ' when no row had the code does it insert, with Selezionato 0 and the dates carried by
            ' neg.
            Using scope As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                Try
                    Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                        If Not aggiornaNegozio(conn, neg) Then
                            Dim comm As DbCommand = MyCastDB.NuovoCommand("INSERT INTO Negozio (" & strCampiNegozio & ", Selezionato, UserIns, DataIns) VALUES (" & _
                                "@IDNegozio, @IDCliente, @Descrizione, @Indirizzo, @Citta, @CAP, @Provincia, @Paese, @Telefono, @Fax, @Mail, @Referente, " & _
                                "@SyncCS, @DataInvioAServer, @DataRicezioneDaServer, @ExportWeb, @Disabilitato, @SyncDradetix, @SyncFCDradetix, " & _
                                "@SostituitoDa, @SostituitoIl, @DataStartUP, @Iva, @Lingua, 0, @User, @Data)", conn)
                            aggiungiParametriNegozio(comm, neg)
                            ' Bound only on this insert path. For an existing store, the dates
                            ' passed with neg are ignored.
                            AggiungiParametro(comm, "@DataInvioAServer", tipiDati.Data, 50, DataDB(neg.dataInvioAServer))
                            AggiungiParametro(comm, "@DataRicezioneDaServer", tipiDati.Data, 50, DataDB(neg.dataRicezioneDaServer))
                            AggiungiParametro(comm, "@SyncDradetix", tipiDati.Data, 50, DataDB(neg.SyncDradetix))
                            AggiungiParametro(comm, "@SyncFCDradetix", tipiDati.Data, 50, DataDB(neg.SyncFidelityDradetix))
                            AggiungiParametro(comm, "@DataStartUP", tipiDati.Data, 50, DataDB(neg.DataStartUP))
                            comm.ExecuteNonQuery()
                        End If
                    End Using
                    scope.Complete()
                Catch ex As Exception
                    ' Logs the failure, then wraps it in a new exception. Because Complete was not
                    ' reached, any update or insert rolls back.
                    MyLog.SystemError(strChiave_log, "Errore nell'inserimento del negozio " & neg.IDNegozio, ex)
                    Throw New Exception("Errore nell'inserimento del negozio " & neg.IDNegozio, ex)
                End Try
            End Using
        End Sub

        ''' <summary>
        ''' Aggiorna l'anagrafica del negozio; le date di sincronizzazione restano quelle salvate.
        ''' </summary>
        Public Sub modifica(ByVal neg As Negozio)
            ' An update that touches no row raises NegozioNonCodificato_Exception inside the Try.
            ' The Catch logs it and rethrows the same exception, and the scope rolls back.
            Using scope As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                Try
                    Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                        If Not aggiornaNegozio(conn, neg) Then
                            Throw New NegozioNonCodificato_Exception("Negozio " & neg.IDNegozio & " non definito")
                        End If
                    End Using
                    scope.Complete()
                Catch ex As Exception
                    MyLog.SystemError(strChiave_log, "Errore nella modifica del negozio " & neg.IDNegozio, ex)
                    Throw
                End Try
            End Using
        End Sub

        ''' <summary>
        ''' Takes the caller's connection so the UPDATE joins the caller's transaction scope.
        ''' Returns True when a row with that IDNegozio exists and was updated.
        ''' </summary>
        Private Function aggiornaNegozio(ByVal conn As DbConnection, ByVal neg As Negozio) As Boolean
            Dim comm As DbCommand = MyCastDB.NuovoCommand("UPDATE Negozio SET IDCliente = @IDCliente, Descrizione = @Descrizione, Indirizzo = @Indirizzo, Citta = @Citta, " & _
                "CAP = @CAP, Provincia = @Provincia, Paese = @Paese, Telefono = @Telefono, Fax = @Fax, Mail = @Mail, Referente = @Referente, SyncCS = @SyncCS, " & _
                "ExportWeb = @ExportWeb, Disabilitato = @Disabilitato, SostituitoDa = @SostituitoDa, SostituitoIl = @SostituitoIl, Iva = @Iva, Lingua = @Lingua, " & _
                "UserMod = @User, DataMod = @Data WHERE IDNegozio = @IDNegozio", conn)
            aggiungiParametriNegozio(comm, neg)
            Return comm.ExecuteNonQuery() > 0
        End Function

        Public Sub disabilita(ByVal neg As Negozio)
            ' Marks the store without deleting anything. ListaNegozi then hides it unless
            ' includiDisabilitati is set.
            eseguiSuNegozio("UPDATE Negozio SET Disabilitato = 1, UserMod = @User, DataMod = @Data WHERE IDNegozio = @IDNegozio", neg, Nothing)
        End Sub

        ''' <summary>
        ''' Cancella il negozio con operatori, marchi, stagioni e giacenze. Un negozio con
        ''' movimenti, scontrini, trasferimenti o rettifiche non si cancella.
        ''' </summary>
        Public Sub cancella(ByVal neg As Negozio)
            ' The four counts are added into one scalar. Any movimento, scontrino, trasferimento
            ' (as source or destination) or MOMAT row blocks the delete.
            Using scope As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                    Dim comm As DbCommand = MyCastDB.NuovoCommand("SELECT (SELECT COUNT(*) FROM Movimento WHERE IDNegozio = @IDNegozio) + " & _
                        "(SELECT COUNT(*) FROM ScontrinoT WHERE IDNegozio = @IDNegozio) + " & _
                        "(SELECT COUNT(*) FROM TrasferimentoT WHERE IDNegozio = @IDNegozio OR IDNegozioDestinazione = @IDNegozio) + " & _
                        "(SELECT COUNT(*) FROM MOMAT WHERE IDNegozio = @IDNegozio)", conn)
                    AggiungiParametro(comm, "@IDNegozio", tipiDati.Testo, 10, neg.IDNegozio)
                    ' The exception leaves the scope without Complete, so nothing has been
                    ' changed.
                    If CInt(comm.ExecuteScalar()) > 0 Then
                        Throw New NegozioConMovimenti_Exception("Il negozio " & neg.IDNegozio & " ha movimenti associati")
                    End If
                    ' Dependent tables are cleared first and the Negozio row last. All five
                    ' deletes commit together or not at all.
                    For Each tabella As String In New String() {"Operatore", "MarchioNegozio", "Stagione", "Giacenza", "Negozio"}
                        comm.CommandText = "DELETE FROM " & tabella & " WHERE IDNegozio = @IDNegozio"
                        comm.ExecuteNonQuery()
                    Next
                End Using
                scope.Complete()
            End Using
        End Sub

        Private Sub eseguiSuNegozio(ByVal strSql As String, ByVal neg As Negozio, ByVal data As Nullable(Of Date))
            Using scope As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                Try
                    Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                        Dim comm As DbCommand = MyCastDB.NuovoCommand(strSql, conn)
                        AggiungiParametro(comm, "@IDNegozio", tipiDati.Testo, 10, neg.IDNegozio)
                        AggiungiParametro(comm, "@User", tipiDati.Testo, 50, CurrentUser.GetInstance().Nome)
                        AggiungiParametro(comm, "@Data", tipiDati.Data, 50, Now)
                        AggiungiParametro(comm, "@DataSync", tipiDati.Data, 50, DataDB(data))
                        ' Zero affected rows is an error only when the store doesn't exist. A
                        ' conditional update that skips an older date, while the store is present,
                        ' ends normally.
                        If comm.ExecuteNonQuery() = 0 AndAlso leggiNegozio(neg.IDNegozio) Is Nothing Then
                            Throw New NegozioNonCodificato_Exception("Negozio " & neg.IDNegozio & " non definito")
                        End If
                    End Using
                    scope.Complete()
                Catch ex As Exception
                    MyLog.SystemError(strChiave_log, "Errore nell'aggiornamento del negozio " & neg.IDNegozio, ex)
                    Throw
                End Try
            End Using
        End Sub

#End Region

#Region "Date di sincronizzazione"

        ''' <summary>
        ''' Salva la data dell'ultimo invio al server. Senza forza la data salvata avanza soltanto.
        ''' </summary>
        Public Sub ImpostaDataInvioAServer(ByVal neg As Negozio, ByVal data As Date, ByVal forza As Boolean)
            ' Without forza, the extra condition writes only when the stored date is NULL or
            ' earlier. If the stored date is later than data, no row changes and no error is
            ' raised.
            eseguiSuNegozio("UPDATE Negozio SET DataInvioAServer = @DataSync, UserMod = @User, DataMod = @Data WHERE IDNegozio = @IDNegozio" & _
                            If(forza, "", " AND (DataInvioAServer IS NULL OR DataInvioAServer < @DataSync)"), neg, data)
            ' Mirrors the SQL rule on the object, using the object's own current value. A later
            ' date, or forza, replaces it, while an earlier date leaves it unchanged.
            If forza OrElse Not neg.dataInvioAServer.HasValue OrElse neg.dataInvioAServer.Value < data Then neg.dataInvioAServer = data
        End Sub

        ''' <summary>
        ''' Salva la data dell'ultima ricezione dal server. Senza forza la data salvata avanza
        ''' soltanto.
        ''' </summary>
        Public Sub ImpostaDataRicezioneDaServer(ByVal neg As Negozio, ByVal data As Date, ByVal forza As Boolean)
            ' Same advance-only rule as ImpostaDataInvioAServer, applied to the
            ' DataRicezioneDaServer column.
            eseguiSuNegozio("UPDATE Negozio SET DataRicezioneDaServer = @DataSync, UserMod = @User, DataMod = @Data WHERE IDNegozio = @IDNegozio" & _
                            If(forza, "", " AND (DataRicezioneDaServer IS NULL OR DataRicezioneDaServer < @DataSync)"), neg, data)
            If forza OrElse Not neg.dataRicezioneDaServer.HasValue OrElse neg.dataRicezioneDaServer.Value < data Then neg.dataRicezioneDaServer = data
        End Sub

        ''' <summary>
        ''' Always overwrites DataStartUP and does not update the object. A Date.MinValue argument
        ''' is stored as NULL through DataDB.
        ''' </summary>
        Public Sub ImpostaDataStartUP(ByVal neg As Negozio, ByVal data As Date)
            eseguiSuNegozio("UPDATE Negozio SET DataStartUP = @DataSync, UserMod = @User, DataMod = @Data WHERE IDNegozio = @IDNegozio", neg, data)
        End Sub

        ''' <summary>
        ''' Writes the SyncDradetix column, which the object reads as SyncDradetix. The object
        ''' itself is not changed.
        ''' </summary>
        Public Sub ImpostaDataSyncStrategi(ByVal neg As Negozio, ByVal data As Date)
            eseguiSuNegozio("UPDATE Negozio SET SyncDradetix = @DataSync, UserMod = @User, DataMod = @Data WHERE IDNegozio = @IDNegozio", neg, data)
        End Sub

        Public Sub ImpostaDataSyncFidelityDradetix(ByVal neg As Negozio, ByVal data As Date)
            eseguiSuNegozio("UPDATE Negozio SET SyncFCDradetix = @DataSync, UserMod = @User, DataMod = @Data WHERE IDNegozio = @IDNegozio", neg, data)
        End Sub

        ''' <summary>
        ''' Annulla l'invio dati a Elverix: azzera la data di sell-out e quella di startup.
        ''' </summary>
        Public Sub ResettaSyncStrategi(ByVal neg As Negozio)
            ' Passing Nothing makes DataDB bind @DataSync as NULL, so both columns are cleared in
            ' one statement.
            eseguiSuNegozio("UPDATE Negozio SET SyncDradetix = @DataSync, DataStartUP = @DataSync, UserMod = @User, DataMod = @Data WHERE IDNegozio = @IDNegozio", neg, Nothing)
        End Sub

#End Region

#Region "Selezione negozi nelle stampe"

        ''' <summary>
        ''' Ricorda i negozi scelti (colonna Selezionato): 1 per quelli in lista, 0 per gli altri.
        ''' </summary>
        Public Sub setSelezionati(ByVal IDNegozi As List(Of String))
            Using scope As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                    ' Clears every store first, so any store not in the list ends at 0. Both steps
                    ' share the transaction, so a failure leaves the previous selection.
                    Dim comm As DbCommand = MyCastDB.NuovoCommand("UPDATE Negozio SET Selezionato = 0", conn)
                    comm.ExecuteNonQuery()
                    comm.CommandText = "UPDATE Negozio SET Selezionato = 1 WHERE IDNegozio = @IDNegozio"
                    comm.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", tipiDati.Testo, 10))
                    ' Each code is set separately. A duplicate code just sets 1 again, and a code
                    ' with no store changes nothing.
                    For Each IDNegozio As String In IDNegozi
                        comm.Parameters("@IDNegozio").Value = IDNegozio
                        comm.ExecuteNonQuery()
                    Next
                End Using
                scope.Complete()
            End Using
        End Sub

        ''' <summary>
        ''' Spunta le righe della griglia il cui codice negozio (colonna colonnaNegozio) è nella
        ''' lista data, o, senza lista, tra i negozi salvati con setSelezionati.
        ''' </summary>
        Public Sub ImpostaSelezionatiSuGriglia(ByVal griglia As Janus.Windows.GridEX.GridEX, ByVal colonnaNegozio As Integer, Optional ByVal IDNegozi As List(Of String) = Nothing)
            ' A supplied list is used as it stands and the database is not read. Only when
            ' IDNegozi is Nothing are the stores saved with Selezionato = 1 loaded.
            Dim selezionati As List(Of String) = IDNegozi
            If selezionati Is Nothing Then
                selezionati = New List(Of String)
                Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                    Dim comm As DbCommand = MyCastDB.NuovoCommand("SELECT IDNegozio FROM Negozio WHERE Selezionato = 1", conn)
                    Using dr As DbDataReader = comm.ExecuteReader
                        While dr.Read
                            selezionati.Add(dr("IDNegozio").ToString)
                        End While
                    End Using
                End Using
            End If
            For Each riga As Janus.Windows.GridEX.GridEXRow In griglia.GetRows()
                ' Matching is an exact string comparison of the cell text. A cell with a Nothing
                ' value is always unchecked.
                If riga.Cells(colonnaNegozio).Value IsNot Nothing AndAlso selezionati.Contains(riga.Cells(colonnaNegozio).Value.ToString) Then
                    riga.CheckState = Janus.Windows.GridEX.RowCheckState.Checked
                Else
                    riga.CheckState = Janus.Windows.GridEX.RowCheckState.Unchecked
                End If
            Next
        End Sub

#End Region

#Region "Marchi"

        ''' <summary>
        ''' Marchi come from Desvar rows joined through MarchioNegozio, ordered by Desvar.Codice.
        ''' Missing Codice or Descrizione values become "".
        ''' </summary>
        Public Function ListaMarchiNegozio(ByVal IDNegozio As String) As List(Of Marchio)
            Dim lista As New List(Of Marchio)
            Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                Dim comm As DbCommand = MyCastDB.NuovoCommand("SELECT Desvar.ID, Desvar.Codice, Desvar.Descrizione FROM MarchioNegozio INNER JOIN Desvar ON MarchioNegozio.IDMarchio = Desvar.ID " & _
                                                              "WHERE MarchioNegozio.IDNegozio = @IDNegozio ORDER BY Desvar.Codice", conn)
                AggiungiParametro(comm, "@IDNegozio", tipiDati.Testo, 10, IDNegozio)
                Using dr As DbDataReader = comm.ExecuteReader
                    While dr.Read
                        lista.Add(New Marchio(CInt(dr("ID")), DBNullStr(dr("Codice")), DBNullStr(dr("Descrizione"))))
                    End While
                End Using
            End Using
            Return lista
        End Function

        ''' <summary>
        ''' Built from ListaMarchiNegozio, so it keeps the same Codice order.
        ''' </summary>
        Public Function ListaCodiciMarchiNegozio(ByVal IDNegozio As String) As List(Of String)
            Dim codici As New List(Of String)
            For Each m As Marchio In ListaMarchiNegozio(IDNegozio)
                codici.Add(m.Codice)
            Next
            Return codici
        End Function

        ''' <summary>
        ''' Sostituisce i marchi associati al negozio con quelli della lista.
        ''' </summary>
        Public Sub associaMarchi(ByVal IDNegozio As String, ByVal marchi As List(Of Marchio))
            ' Replaces the set: all associations of the store are deleted, then each marchio in
            ' the list is inserted, in one transaction. An empty list leaves the store with no
            ' marchi.
            Using scope As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                    Dim comm As DbCommand = MyCastDB.NuovoCommand("DELETE FROM MarchioNegozio WHERE IDNegozio = @IDNegozio", conn)
                    AggiungiParametro(comm, "@IDNegozio", tipiDati.Testo, 10, IDNegozio)
                    ' Added once, before the command text changes, so the loop only has to set its
                    ' value for each marchio.
                    comm.Parameters.Add(MyCastDB.NuovoParametro("@IDMarchio", tipiDati.Intero))
                    comm.ExecuteNonQuery()
                    comm.CommandText = "INSERT INTO MarchioNegozio (IDNegozio, IDMarchio) VALUES (@IDNegozio, @IDMarchio)"
                    For Each m As Marchio In marchi
                        comm.Parameters("@IDMarchio").Value = m.ID
                        comm.ExecuteNonQuery()
                    Next
                End Using
                scope.Complete()
            End Using
        End Sub

        ''' <summary>
        ''' Associa al negozio il marchio (riga Desvar con chiave e codice dati) ricevuto dal
        ''' server, se non è già associato.
        ''' </summary>
        Public Sub associaMarchi(ByVal IDNegozio As String, ByVal Chiave As String, ByVal Codice As String)
            Using scope As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                    ' The SELECT inserts one row for each Desvar row matching Chiave and Codice
                    ' that is not yet linked to the store. No match inserts nothing, and calling
                    ' it again adds no duplicate.
                    Dim comm As DbCommand = MyCastDB.NuovoCommand("INSERT INTO MarchioNegozio (IDNegozio, IDMarchio) SELECT @IDNegozio, Desvar.ID FROM Desvar " & _
                        "WHERE Desvar.Chiave = @Chiave AND Desvar.Codice = @Codice AND NOT EXISTS (SELECT * FROM MarchioNegozio WHERE IDNegozio = @IDNegozio AND IDMarchio = Desvar.ID)", conn)
                    AggiungiParametro(comm, "@IDNegozio", tipiDati.Testo, 10, IDNegozio)
                    AggiungiParametro(comm, "@Chiave", tipiDati.Testo, 50, Chiave)
                    AggiungiParametro(comm, "@Codice", tipiDati.Testo, 50, Codice)
                    comm.ExecuteNonQuery()
                End Using
                scope.Complete()
            End Using
        End Sub

#End Region

#Region "Operatori"

        ''' <summary>
        ''' Read-only copy of one Operatore row. Its ID is numbered within its store, as
        ''' nuovoOperatore shows.
        ''' </summary>
        Public Class Operatore
            Private mID As Integer
            Private mIDNegozio As String
            Private mNome As String
            Private mCodice As String
            Private mPassword As String
            Private mPredefinito As Boolean

            Public Sub New(ByVal ID As Integer, ByVal IDNegozio As String, ByVal Nome As String, ByVal Codice As String, ByVal Password As String, ByVal Predefinito As Boolean)
                mID = ID
                mIDNegozio = IDNegozio
                mNome = Nome
                mCodice = Codice
                mPassword = Password
                mPredefinito = Predefinito
            End Sub

            Public ReadOnly Property ID() As Integer
                Get
                    Return mID
                End Get
            End Property

            Public ReadOnly Property IDNegozio() As String
                Get
                    Return mIDNegozio
                End Get
            End Property

            Public ReadOnly Property Nome() As String
                Get
                    Return mNome
                End Get
            End Property

            Public ReadOnly Property Codice() As String
                Get
                    Return mCodice
                End Get
            End Property

            Public ReadOnly Property Password() As String
                Get
                    Return mPassword
                End Get
            End Property

            Public ReadOnly Property Predefinito() As Boolean
                Get
                    Return mPredefinito
                End Get
            End Property
        End Class

        Public Function ListaOperatoriNegozio(ByVal IDNegozio As String) As List(Of Operatore)
            Dim lista As New List(Of Operatore)
            Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                ' Password is bracketed as a column name. A NULL Codice comes back as "" straight
                ' from the query.
                Dim comm As DbCommand = MyCastDB.NuovoCommand("SELECT IDOperatore, IDNegozio, Commesso, ISNULL(Codice,'') AS Codice, [Password] FROM Operatore WHERE IDNegozio = @IDNegozio ORDER BY Commesso", conn)
                AggiungiParametro(comm, "@IDNegozio", tipiDati.Testo, 10, IDNegozio)
                Using dr As DbDataReader = comm.ExecuteReader
                    While dr.Read
                        ' Predefinito is always False here, because the query reads no such
                        ' column.
                        lista.Add(New Operatore(CInt(dr("IDOperatore")), dr("IDNegozio").ToString, DBNullStr(dr("Commesso")), dr("Codice").ToString, DBNullStr(dr("Password")), False))
                    End While
                End Using
            End Using
            Return lista
        End Function

        ''' <summary>
        ''' Salva l'operatore: ID 0 ne crea uno nuovo con il primo ID libero del negozio, un ID
        ''' esistente lo aggiorna, un ID ricevuto dal server che manca lo inserisce.
        ''' </summary>
        Public Sub nuovoOperatore(ByVal op As Operatore)
            Using scope As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                Try
                    Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                        ' The UPDATE runs first. ID 0 skips it through OrElse, and an ID that
                        ' matches no row falls through to the INSERT.
                        Dim comm As DbCommand = MyCastDB.NuovoCommand("UPDATE Operatore SET Commesso = @Commesso, Codice = @Codice, [Password] = @Password WHERE IDNegozio = @IDNegozio AND IDOperatore = @IDOperatore", conn)
                        AggiungiParametro(comm, "@Commesso", tipiDati.Testo, 50, TestoDB(op.Nome))
                        AggiungiParametro(comm, "@Codice", tipiDati.Testo, 50, TestoDB(op.Codice))
                        AggiungiParametro(comm, "@Password", tipiDati.Testo, 50, TestoDB(op.Password))
                        AggiungiParametro(comm, "@IDNegozio", tipiDati.Testo, 10, op.IDNegozio)
                        AggiungiParametro(comm, "@IDOperatore", tipiDati.Intero, 50, op.ID)
                        If op.ID = 0 OrElse comm.ExecuteNonQuery() = 0 Then
                            If op.ID = 0 Then
                                ' The new ID is one more than the highest ID in this store only.
                                ' For example, operators 1, 2 and 5 give 6, and a store with none
                                ' gives 1.
                                comm.CommandText = "SELECT ISNULL(MAX(IDOperatore), 0) + 1 FROM Operatore WHERE IDNegozio = @IDNegozio"
                                comm.Parameters("@IDOperatore").Value = CInt(comm.ExecuteScalar())
                            End If
                            comm.CommandText = "INSERT INTO Operatore (IDOperatore, IDNegozio, Commesso, Codice, [Password]) VALUES (@IDOperatore, @IDNegozio, @Commesso, @Codice, @Password)"
                            comm.ExecuteNonQuery()
                        End If
                    End Using
                    scope.Complete()
                Catch ex As Exception
                    ' Logs the failure and wraps it. Because Complete was not reached, the update
                    ' or insert rolls back.
                    MyLog.SystemError(strChiave_log, "Errore nel salvataggio dell'operatore " & op.Nome, ex)
                    Throw New Exception("Errore nel salvataggio dell'operatore " & op.Nome, ex)
                End Try
            End Using
        End Sub

        ''' <summary>
        ''' Cancella l'operatore; uno che compare negli scontrini del negozio non si cancella.
        ''' </summary>
        Public Sub cancellaOperatore(ByVal IDNegozio As String, ByVal IDOperatore As Integer)
            Using scope As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                    ' The LEFT JOIN counts the operator either on the receipt header or on any of
                    ' its lines. One match in either place is enough to block the delete.
                    Dim comm As DbCommand = MyCastDB.NuovoCommand("SELECT COUNT(*) FROM ScontrinoT LEFT OUTER JOIN ScontrinoD ON ScontrinoD.IDScontrinoTServer = ScontrinoT.IDScontrinoTServer " & _
                        "WHERE ScontrinoT.IDNegozio = @IDNegozio AND (ScontrinoT.IDOperatore = @IDOperatore OR ScontrinoD.IDOperatore = @IDOperatore)", conn)
                    AggiungiParametro(comm, "@IDNegozio", tipiDati.Testo, 10, IDNegozio)
                    AggiungiParametro(comm, "@IDOperatore", tipiDati.Intero, 50, IDOperatore)
                    If CInt(comm.ExecuteScalar()) > 0 Then
                        ' Thrown inside the scope before the DELETE, so the operator row is left
                        ' as it was.
                        Throw New OperatoreConMovimenti_Exception
                    End If
                    comm.CommandText = "DELETE FROM Operatore WHERE IDNegozio = @IDNegozio AND IDOperatore = @IDOperatore"
                    comm.ExecuteNonQuery()
                End Using
                scope.Complete()
            End Using
        End Sub

#End Region

    End Class

End Namespace
