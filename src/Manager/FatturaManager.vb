Imports System.Data.Common
Imports System.Threading
Imports System.Transactions
Imports DorvoRio.fendalia.common

Namespace Manager.Fattura

    ''' <summary>
    ''' Invoices (FatturaT/FatturaD) issued by the shops for receipts and transfers: their numbering
    ''' by shop, year and prefix (ContatoreFatture), reading, cancelling and, at head office, the
    ''' import of the invoices the shops send.
    ''' </summary>
    Public Class FatturaManager

        ''' <summary>
        ''' Key passed to every MyLog.SystemError call in this class, so all of its logged errors
        ''' are grouped under one name.
        ''' </summary>
        Private Const strChiave_Log As String = "FatturaManager"

        ''' <summary>
        ''' Kind of document an invoice comes from (DocOrigineTipo).
        ''' </summary>
        Public Enum TipoDocumento
            SCONTRINO
            BOLLA
        End Enum

        ''' <summary>
        ''' Values of FatturaT.Annullata.
        ''' </summary>
        Public Enum Annullata
            ''' <summary>
            ''' Stored in FatturaT.Annullata as an integer; CancellaFattura writes
            ''' CInt(Annullata.Annullata), that is 1, and GetFatturaByID reads the column back into
            ''' the Integer Fattura.Annullata.
            ''' </summary>
            NonAnnullata = 0
            Annullata = 1
        End Enum

        ''' <summary>
        ''' One FatturaD row as GetFatturaByID loads it; the DocOrigine fields point back to the
        ''' receipt or transfer row the line came from.
        ''' </summary>
        Public Class RigaFattura
            Public Property IDFatturaDServer As Integer
            Public Property IDFatturaDClient As Integer
            Public Property IDArticolo As String
            Public Property Descrizione As String
            Public Property Sequenza As Integer
            Public Property PrezzoAnagrafica As Decimal
            Public Property Prezzo As Decimal
            Public Property Sconto As Decimal
            Public Property Deduzione As Decimal
            Public Property IVA As String
            Public Property Qta As Decimal
            Public Property Importo As Decimal
            Public Property Imponibile As Decimal
            Public Property ValoreIva As Decimal
            Public Property IDNegozioOrigine As String
            Public Property DocOrigineIDTServer As Integer
            Public Property DocOrigineIDTClient As Integer
            Public Property DocOrigineIDDClient As Integer
            Public Property DocOrigineTipo As String
            Public Property Note As String
            Public Property SyncCS As String
        End Class

        ''' <summary>
        ''' An invoice as saved: the FatturaT columns and the rows in sequence.
        ''' </summary>
        Public Class Fattura
            ''' <summary>
            ''' Key that GetFatturaByID and CancellaFattura look up; on invoices imported at head
            ''' office, IDFatturaTClient holds the shop's own IDFatturaTServer.
            ''' </summary>
            Public Property IDFatturaTServer As Integer
            Public Property IDFatturaTClient As Integer
            Public Property IDCliente As Integer
            Public Property IDNegozio As String
            Public Property Anno As Integer
            Public Property Numero As String
            Public Property Data As Date
            Public Property IDClienteFatt As Integer
            Public Property RagioneSociale As String
            Public Property Indirizzo As String
            Public Property Citta As String
            Public Property CAP As String
            Public Property Provincia As String
            Public Property Paese As String
            Public Property Telefono As String
            Public Property Fax As String
            Public Property PIVA As String
            Public Property CF As String
            Public Property TipoFattura As String
            Public Property NonModificabile As Integer
            Public Property Annullata As Integer
            Public Property TotImporto As Decimal
            Public Property TotImponibile As Decimal
            Public Property TotImposta As Decimal
            Public Property TotQta As Decimal
            Public Property TipoPagamento As String
            Public Property IVA As String
            Public Property DocOrigineTipo As String
            Public Property DocOrigineIDDocClient As Integer
            Public Property Note As String
            Public Property SyncCS As String
            ''' <summary>
            ''' Created empty with the object, so GetFatturaByID can add rows without a null check;
            ''' it fills them ordered by Sequenza, then IDFatturaDServer.
            ''' </summary>
            Public Property Righe As New List(Of RigaFattura)
        End Class

        ''' <summary>
        ''' Invoice numbering of a shop for a year: the next number, its prefix and the length the
        ''' number is padded to with PadChar.
        ''' </summary>
        Public Class contatoreFatture
            Public Property IDNegozio As String
            Public Property Anno As Integer
            ''' <summary>
            ''' Defaults to "" so getContatore works with no counter row: every number then
            ''' StartsWith the prefix and Substring(0) parses the whole number.
            ''' </summary>
            Public Property Prefisso As String = ""
            ''' <summary>
            ''' Left at 0 when there is no counter row or Lunghezza is null.
            ''' </summary>
            Public Property PadLen As Integer
            ''' <summary>
            ''' Read-only and never set by getContatore, so padding always uses '0'.
            ''' </summary>
            Public ReadOnly Property PadChar As Char = "0"c
            ''' <summary>
            ''' The number the next invoice takes.
            ''' </summary>
            Public Property Progressivo As Integer

            ''' <summary>
            ''' The next number is one past the higher of the counter (ContatoreFatture of the shop,
            ''' or of the customer when no shop is given) and the invoices already saved for the shop
            ''' and year with that prefix. A year with no counter row keeps the prefix and length of
            ''' the shop's latest earlier year and starts from 1.
            ''' </summary>
            Public Shared Function getContatore(ByVal IDCliente As Integer, ByVal Anno As Integer, ByVal IDNegozio As String) As contatoreFatture
                Dim cnt As New contatoreFatture With {.IDNegozio = IDNegozio, .Anno = Anno}
                ' Starts at 0, so a shop and year with no counter value and no parsable invoices
                ' gets Progressivo 1.
                Dim ultimo As Integer = 0
                Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                    ' Rows for the year and earlier years come in descending order, so the single
                    ' row read is the requested year if it exists, otherwise the latest earlier
                    ' year. The key column is IDCliente when IDNegozio is empty, otherwise
                    ' IDNegozio.
                    Dim leggi As DbCommand = MyCastDB.NuovoCommand("SELECT Anno, Prefisso, Progressivo, Lunghezza FROM ContatoreFatture " &
                        "WHERE Anno <= @Anno AND " & If(String.IsNullOrEmpty(IDNegozio), "IDCliente = @Chiave", "IDNegozio = @Chiave") & " ORDER BY Anno DESC", conn)
                    AggiungiParametro(leggi, "@Anno", MyCastDB.tipiDati.Intero, 50, Anno)
                    ' The parameter type follows the chosen key column: Intero with IDCliente,
                    ' Testo with IDNegozio.
                    AggiungiParametro(leggi, "@Chiave", If(String.IsNullOrEmpty(IDNegozio), MyCastDB.tipiDati.Intero, MyCastDB.tipiDati.Testo), 10,
                                      If(String.IsNullOrEmpty(IDNegozio), CObj(IDCliente), IDNegozio))
                    Using dr As DbDataReader = leggi.ExecuteReader
                        If dr.Read Then
                            cnt.Prefisso = Functions.DBNull2STR(dr("Prefisso"))
                            cnt.PadLen = If(IsDBNull(dr("Lunghezza")), 0, CInt(dr("Lunghezza")))
                            ' Only a row of the requested year gives the starting number; an
                            ' earlier year's row supplies just the prefix and length, so numbering
                            ' restarts in a new year.
                            If CInt(dr("Anno")) = Anno AndAlso Not IsDBNull(dr("Progressivo")) Then ultimo = CInt(dr("Progressivo"))
                        End If
                    End Using

                    ' Saved invoices are scanned only for a shop key; with a customer key the
                    ' counter alone decides.
                    If Not String.IsNullOrEmpty(IDNegozio) Then
                        Dim numeri As DbCommand = MyCastDB.NuovoCommand("SELECT Numero FROM FatturaT WHERE IDNegozio = @IDNegozio AND Anno = @Anno", conn)
                        AggiungiParametro(numeri, "@IDNegozio", MyCastDB.tipiDati.Testo, 10, IDNegozio)
                        AggiungiParametro(numeri, "@Anno", MyCastDB.tipiDati.Intero, 50, Anno)
                        Using dr As DbDataReader = numeri.ExecuteReader
                            While dr.Read
                                Dim numero As String = Functions.DBNull2STR(dr("Numero")).Trim
                                Dim valore As Integer
                                ' Only numbers that carry the counter's prefix and parse as an
                                ' integer after it count. With prefix "A", counter 10 and saved
                                ' numbers "A12", "A7", "B3": "B3" is skipped and ultimo becomes
                                ' Max(10, 12, 7) = 12, so Progressivo is 13.
                                If numero.StartsWith(cnt.Prefisso) AndAlso Integer.TryParse(numero.Substring(cnt.Prefisso.Length), valore) Then
                                    ultimo = Math.Max(ultimo, valore)
                                End If
                            End While
                        End Using
                    End If
                End Using
                ' The number is only computed here; nothing is written back to ContatoreFatture or
                ' FatturaT.
                cnt.Progressivo = ultimo + 1
                Return cnt
            End Function
        End Class

        Private mLstOfThread As List(Of Thread)

        ''' <summary>
        ''' Keeps the caller's list instance rather than a copy.
        ''' </summary>
        Public Sub New(ByVal lstOfThread As List(Of Thread))
            mLstOfThread = lstOfThread
        End Sub

        ''' <summary>
        ''' The invoice with its rows; Nothing, with the error logged, when it can't be read.
        ''' </summary>
        Public Function GetFatturaByID(ByVal IDFatturaTServer As Integer) As Fattura
            ' Any failure is logged and turns into Nothing, the same result as an ID that doesn't
            ' exist, which returns Nothing without a log entry.
            Try
                Dim fatt As Fattura = Nothing
                Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                    Dim leggiT As DbCommand = MyCastDB.NuovoCommand("SELECT * FROM FatturaT WHERE IDFatturaTServer = @ID", conn)
                    AggiungiParametro(leggiT, "@ID", MyCastDB.tipiDati.Intero, 50, IDFatturaTServer)
                    Using dr As DbDataReader = leggiT.ExecuteReader
                        If Not dr.Read Then Return Nothing
                        ' Null columns map to defaults: integers to 0 through Intero, text through
                        ' S, decimals through PLManager.DBNull2Dec, and a null Data to
                        ' Date.MinValue. Only IDFatturaTServer is converted directly, since the
                        ' row was found by that value.
                        fatt = New Fattura With {.IDFatturaTServer = CInt(dr("IDFatturaTServer")), .IDFatturaTClient = Intero(dr("IDFatturaTClient")), .IDCliente = Intero(dr("IDCliente")),
                            .IDNegozio = S(dr("IDNegozio")), .Anno = Intero(dr("Anno")), .Numero = S(dr("Numero")), .Data = If(IsDBNull(dr("Data")), Date.MinValue, CDate(dr("Data"))),
                            .IDClienteFatt = Intero(dr("IDClienteFatt")), .RagioneSociale = S(dr("RagioneSociale")), .Indirizzo = S(dr("Indirizzo")), .Citta = S(dr("Citta")),
                            .CAP = S(dr("CAP")), .Provincia = S(dr("Provincia")), .Paese = S(dr("Paese")), .Telefono = S(dr("Telefono")), .Fax = S(dr("Fax")),
                            .PIVA = S(dr("PIVA")), .CF = S(dr("CF")), .TipoFattura = S(dr("TipoFattura")), .NonModificabile = Intero(dr("NonModificabile")),
                            .Annullata = Intero(dr("Annullata")), .TotImporto = PLManager.DBNull2Dec(dr("TotImporto")), .TotImponibile = PLManager.DBNull2Dec(dr("TotImponibile")),
                            .TotImposta = PLManager.DBNull2Dec(dr("TotImposta")), .TotQta = PLManager.DBNull2Dec(dr("TotQta")), .TipoPagamento = S(dr("TipoPagamento")),
                            .IVA = S(dr("IVA")), .DocOrigineTipo = S(dr("DocOrigineTipo")), .DocOrigineIDDocClient = Intero(dr("DocOrigineIDDocClient")), .Note = S(dr("Note")),
                            .SyncCS = S(dr("SyncCS"))}
                    End Using
                    ' Runs on the same connection only after the header reader's Using has closed
                    ' it.
                    Dim leggiD As DbCommand = MyCastDB.NuovoCommand("SELECT * FROM FatturaD WHERE IDFatturaTServer = @ID ORDER BY Sequenza, IDFatturaDServer", conn)
                    AggiungiParametro(leggiD, "@ID", MyCastDB.tipiDati.Intero, 50, IDFatturaTServer)
                    Using dr As DbDataReader = leggiD.ExecuteReader
                        While dr.Read
                            fatt.Righe.Add(New RigaFattura With {.IDFatturaDServer = CInt(dr("IDFatturaDServer")), .IDFatturaDClient = Intero(dr("IDFatturaDClient")),
                                .IDArticolo = S(dr("IDArticolo")), .Descrizione = S(dr("Descrizione")), .Sequenza = Intero(dr("Sequenza")),
                                .PrezzoAnagrafica = PLManager.DBNull2Dec(dr("PrezzoAnagrafica")), .Prezzo = PLManager.DBNull2Dec(dr("Prezzo")),
                                .Sconto = PLManager.DBNull2Dec(dr("Sconto")), .Deduzione = PLManager.DBNull2Dec(dr("Deduzione")), .IVA = S(dr("IVA")),
                                .Qta = PLManager.DBNull2Dec(dr("Qta")), .Importo = PLManager.DBNull2Dec(dr("Importo")), .Imponibile = PLManager.DBNull2Dec(dr("Imponibile")),
                                .ValoreIva = PLManager.DBNull2Dec(dr("ValoreIva")), .IDNegozioOrigine = S(dr("IDNegozioOrigine")),
                                .DocOrigineIDTServer = Intero(dr("DocOrigineIDTServer")), .DocOrigineIDTClient = Intero(dr("DocOrigineIDTClient")),
                                .DocOrigineIDDClient = Intero(dr("DocOrigineIDDClient")), .DocOrigineTipo = S(dr("DocOrigineTipo")), .Note = S(dr("Note")), .SyncCS = S(dr("SyncCS"))})
                        End While
                    End Using
                End Using
                Return fatt
            Catch ex As Exception
                MyLog.SystemError(strChiave_Log, "Errore nel caricamento della fattura " & IDFatturaTServer, ex)
                Return Nothing
            End Try
        End Function

        Private Shared Function S(ByVal valore As Object) As String
            Return Functions.DBNull2STR(valore)
        End Function

        ''' <summary>
        ''' Nothing or DBNull gives 0; other values go through CInt, which rounds fractional numbers
        ''' and throws on text that isn't numeric.
        ''' </summary>
        Private Shared Function Intero(ByVal valore As Object) As Integer
            If valore Is Nothing OrElse IsDBNull(valore) Then Return 0
            Return CInt(valore)
        End Function

        ''' <summary>
        ''' SoloStato marks the invoice cancelled (Annullata), keeping its number; otherwise the
        ''' invoice and its rows are deleted.
        ''' </summary>
        Public Sub CancellaFattura(ByVal IDFatturaTServer As Integer, ByVal SoloStato As Boolean)
            Try
                ' The scope is opened before the connection so the connection can enlist in it. If
                ' an exception skips scope.Complete, disposing the scope rolls back the update or
                ' both deletes.
                Using scope As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                    Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                        If SoloStato Then
                            Dim annulla As DbCommand = MyCastDB.NuovoCommand("UPDATE FatturaT SET Annullata = @Annullata, UserMod = @Utente, DataMod = @Data WHERE IDFatturaTServer = @ID", conn)
                            AggiungiParametro(annulla, "@Annullata", MyCastDB.tipiDati.Intero, 50, CInt(Annullata.Annullata))
                            AggiungiParametro(annulla, "@Utente", MyCastDB.tipiDati.Testo, 50, CurrentUser.GetInstance.Nome)
                            AggiungiParametro(annulla, "@Data", MyCastDB.tipiDati.Data, 50, Now)
                            AggiungiParametro(annulla, "@ID", MyCastDB.tipiDati.Intero, 50, IDFatturaTServer)
                            ' An ID that matches no invoice updates zero rows and raises no error.
                            annulla.ExecuteNonQuery()
                        Else
                            EliminaFattura(conn, IDFatturaTServer)
                        End If
                    End Using
                    scope.Complete()
                End Using
            Catch ex As Exception
                MyLog.SystemError(strChiave_Log, "Errore nella cancellazione della fattura " & IDFatturaTServer, ex)
                ' Unlike GetFatturaByID, the error is logged and then rethrown wrapped, so callers
                ' must handle it.
                Throw New Exception("Errore nella cancellazione della fattura", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Deletes the rows (FatturaD) before the header (FatturaT) and uses the caller's
        ''' connection, so both deletes run inside the caller's transaction. The table names come
        ''' only from the fixed array.
        ''' </summary>
        Private Shared Sub EliminaFattura(ByVal conn As DbConnection, ByVal IDFatturaTServer As Integer)
            For Each tabella As String In New String() {"FatturaD", "FatturaT"}
                Dim canc As DbCommand = MyCastDB.NuovoCommand("DELETE FROM " & tabella & " WHERE IDFatturaTServer = @ID", conn)
                AggiungiParametro(canc, "@ID", MyCastDB.tipiDati.Intero, 50, IDFatturaTServer)
                canc.ExecuteNonQuery()
            Next
        End Sub

        ''' <summary>
        ''' Head office: saves the invoices a shop sent (rows of FatturaT joined to FatturaD, as
        ''' SyncManager's export selects them). Each replaces the earlier copy of the same shop
        ''' invoice; the shop's IDs become the client IDs and the rows are marked received (RIC), or
        ''' deleted (ELI) when the shop cancelled them.
        ''' </summary>
        Public Sub ImportaFatture(ByVal DT As DataTable)
            Try
                Using scope As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                    Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                        ' The mode is compared after ToUpper, so any casing of "client" takes the
                        ' shop branch.
                        If CFGManager.Modalita.ToUpper = "CLIENT" Then
                            ' Il server rimanda al negozio lo stato (RIC/ELI) delle fatture ricevute:
                            ' IDFatturaTClient e' l'ID della fattura nel negozio.
                            For Each dr As DataRow In DT.Rows
                                ' Both UPDATEs run as one batch and share the @SyncCS and @ID
                                ' parameters. The header update is also limited to @IDNegozio; the
                                ' row update is not.
                                Dim cmd As DbCommand = MyCastDB.NuovoCommand("UPDATE FatturaT SET SyncCS = @SyncCS WHERE IDFatturaTServer = @ID AND IDNegozio = @IDNegozio; " &
                                                                            "UPDATE FatturaD SET SyncCS = @SyncCS WHERE IDFatturaTServer = @ID", conn)
                                AggiungiParametro(cmd, "@SyncCS", MyCastDB.tipiDati.Testo, 10, dr("SyncCS"))
                                AggiungiParametro(cmd, "@ID", MyCastDB.tipiDati.Intero, 50, dr("IDFatturaTClient"))
                                AggiungiParametro(cmd, "@IDNegozio", MyCastDB.tipiDati.Testo, 10, dr("IDNegozio"))
                                cmd.ExecuteNonQuery()
                            Next
                            ' Complete is called before Return; leaving the Using blocks then
                            ' disposes the connection and commits the scope.
                            scope.Complete()
                            Return
                        End If
                        ' idTNegozio starts at -1 so the first row always opens a new header;
                        ' idTNuovo holds the head office ID of the header being filled.
                        Dim idTNuovo As Integer = 0
                        Dim idTNegozio As Integer = -1
                        ' An empty filter selects every row, sorted by the shop's IDFatturaTServer
                        ' and then Sequenza, so each invoice's rows are contiguous. For example,
                        ' rows (5,1), (5,2), (8,1) create two headers; the first two rows attach
                        ' to the header for 5 and the last to the header for 8.
                        For Each dr As DataRow In DT.Select("", "IDFatturaTServer, Sequenza")
                            If CInt(dr("IDFatturaTServer")) <> idTNegozio Then
                                idTNegozio = CInt(dr("IDFatturaTServer"))
                                ' Header columns are taken from the first row of each group; the
                                ' same values repeated on later rows are not read again.
                                idTNuovo = SalvaTestataImportata(conn, dr)
                            End If
                            SalvaRigaImportata(conn, dr, idTNuovo)
                        Next
                    End Using
                    scope.Complete()
                End Using
            Catch ex As Exception
                MyLog.SystemError(strChiave_Log, "Errore nell'importazione delle fatture", ex)
                Throw New Exception("Errore nell'importazione delle fatture", ex)
            End Try
        End Sub

        ''' <summary>
        ''' The shop's state "NEWELI" or "CAN" becomes "ELI"; any other value, including an empty
        ''' one, becomes "RIC". The match is case-sensitive.
        ''' </summary>
        Private Shared Function SyncRicevuto(ByVal SyncCS As String) As String
            Select Case SyncCS
                Case "NEWELI", "CAN" : Return "ELI"
                Case Else : Return "RIC"
            End Select
        End Function

        ''' <summary>
        ''' Each name is used both as a DataTable column of the import and as the FatturaT column
        ''' and parameter name, so it must exist in both places.
        ''' </summary>
        Private Shared ReadOnly CampiT As String() = {"IDCliente", "IDNegozio", "Anno", "Numero", "Data", "IDClienteFatt", "RagioneSociale", "Indirizzo", "Citta", "CAP",
            "Provincia", "Paese", "Telefono", "Fax", "PIVA", "CF", "TipoFattura", "NonModificabile", "Annullata", "DataNonModificabile", "TotImporto", "TotImponibile",
            "TotImposta", "TotQta", "TipoPagamento", "DocOrigineTipo", "DocOrigineIDDocClient", "Note"}
        ''' <summary>
        ''' The row's own DocOrigineTipo and Note are not in this list; SalvaRigaImportata reads
        ''' them from the Riga_ columns so they aren't confused with the header's columns of the
        ''' same name.
        ''' </summary>
        Private Shared ReadOnly CampiD As String() = {"IDArticolo", "Descrizione", "Sequenza", "PrezzoAnagrafica", "Prezzo", "Sconto", "Deduzione", "IVA", "Qta", "Importo",
            "Imponibile", "ValoreIva", "IDNegozioOrigine", "DocOrigineIDTClient", "DocOrigineIDDClient"}

        ''' <summary>
        ''' Finds the head office copies of this shop invoice (same IDNegozio, with IDFatturaTClient
        ''' equal to the shop's ID), deletes them with their rows, then inserts the new header and
        ''' returns its ID. The IDs are collected first because the reader must be closed before the
        ''' deletes run on the same connection.
        ''' </summary>
        Private Shared Function SalvaTestataImportata(ByVal conn As DbConnection, ByVal dr As DataRow) As Integer
            Dim esistenti As New List(Of Integer)
            Dim cerca As DbCommand = MyCastDB.NuovoCommand("SELECT IDFatturaTServer FROM FatturaT WHERE IDNegozio = @IDNegozio AND IDFatturaTClient = @IDClient", conn)
            AggiungiParametro(cerca, "@IDNegozio", MyCastDB.tipiDati.Testo, 10, dr("IDNegozio"))
            AggiungiParametro(cerca, "@IDClient", MyCastDB.tipiDati.Intero, 50, dr("IDFatturaTServer"))
            Using rd As DbDataReader = cerca.ExecuteReader
                While rd.Read
                    esistenti.Add(CInt(rd(0)))
                End While
            End Using
            For Each id As Integer In esistenti
                EliminaFattura(conn, id)
            Next

            ' The INSERT and SCOPE_IDENTITY run in one batch, so ExecuteScalar returns the
            ' identity created by this insert; the CAST makes the value an int for CInt.
            Dim ins As DbCommand = MyCastDB.NuovoCommand("INSERT INTO FatturaT (IDFatturaTClient, " & String.Join(", ", CampiT) & ", IVA, SyncCS, UserIns, DataIns) VALUES (@IDFatturaTClient, @" &
                                                         String.Join(", @", CampiT) & ", @IVA, @SyncCS, @UserIns, @DataIns); SELECT CAST(SCOPE_IDENTITY() AS int)", conn)
            AggiungiParametro(ins, "@IDFatturaTClient", MyCastDB.tipiDati.Intero, 50, dr("IDFatturaTServer"))
            For Each campo As String In CampiT
                ' Each parameter's type follows the .NET type of its DataTable column through
                ' TipoDato; the size is 250 for every field.
                AggiungiParametro(ins, "@" & campo, TipoDato(dr.Table.Columns(campo).DataType), 250, dr(campo))
            Next
            ' The header's IVA comes from column IVAT, kept apart from the row's IVA in CampiD.
            AggiungiParametro(ins, "@IVA", MyCastDB.tipiDati.Testo, 50, dr("IVAT"))
            ' The stored state is the shop's state mapped by SyncRicevuto, so a cancelled invoice
            ' is still saved but marked ELI.
            AggiungiParametro(ins, "@SyncCS", MyCastDB.tipiDati.Testo, 10, SyncRicevuto(Functions.DBNull2STR(dr("SyncCS"))))
            AggiungiParametro(ins, "@UserIns", MyCastDB.tipiDati.Testo, 50, CurrentUser.GetInstance.Nome)
            AggiungiParametro(ins, "@DataIns", MyCastDB.tipiDati.Data, 50, Now)
            Return CInt(ins.ExecuteScalar())
        End Function

        ''' <summary>
        ''' Inserts one row under the new header ID; the shop's FatturaD ID is kept in
        ''' IDFatturaDClient.
        ''' </summary>
        Private Shared Sub SalvaRigaImportata(ByVal conn As DbConnection, ByVal dr As DataRow, ByVal IDFatturaTServer As Integer)
            Dim ins As DbCommand = MyCastDB.NuovoCommand("INSERT INTO FatturaD (IDFatturaTServer, IDFatturaDClient, " & String.Join(", ", CampiD) & ", DocOrigineTipo, Note, SyncCS, UserIns, DataIns) " &
                                                         "VALUES (@IDFatturaTServer, @IDFatturaDClient, @" & String.Join(", @", CampiD) & ", @DocOrigineTipo, @Note, @SyncCS, @UserIns, @DataIns)", conn)
            AggiungiParametro(ins, "@IDFatturaTServer", MyCastDB.tipiDati.Intero, 50, IDFatturaTServer)
            AggiungiParametro(ins, "@IDFatturaDClient", MyCastDB.tipiDati.Intero, 50, dr("IDFatturaDServer"))
            For Each campo As String In CampiD
                AggiungiParametro(ins, "@" & campo, TipoDato(dr.Table.Columns(campo).DataType), 250, dr(campo))
            Next
            AggiungiParametro(ins, "@DocOrigineTipo", MyCastDB.tipiDati.Testo, 20, dr("Riga_DocOrigineTipo"))
            AggiungiParametro(ins, "@Note", MyCastDB.tipiDati.Testo, 250, dr("Riga_Note"))
            AggiungiParametro(ins, "@SyncCS", MyCastDB.tipiDati.Testo, 10, SyncRicevuto(Functions.DBNull2STR(dr("SyncCS"))))
            AggiungiParametro(ins, "@UserIns", MyCastDB.tipiDati.Testo, 50, CurrentUser.GetInstance.Nome)
            AggiungiParametro(ins, "@DataIns", MyCastDB.tipiDati.Data, 50, Now)
            ins.ExecuteNonQuery()
        End Sub

        ''' <summary>
        ''' Date gives Data; Decimal, Double and Single give Decimale; Integer, Long and Short give
        ''' Intero. Any other type, such as String or Boolean, falls through to Testo.
        ''' </summary>
        Private Shared Function TipoDato(ByVal tipo As Type) As MyCastDB.tipiDati
            If tipo Is GetType(Date) Then Return MyCastDB.tipiDati.Data
            If tipo Is GetType(Decimal) OrElse tipo Is GetType(Double) OrElse tipo Is GetType(Single) Then Return MyCastDB.tipiDati.Decimale
            If tipo Is GetType(Integer) OrElse tipo Is GetType(Long) OrElse tipo Is GetType(Short) Then Return MyCastDB.tipiDati.Intero
            Return MyCastDB.tipiDati.Testo
        End Function

    End Class

End Namespace
