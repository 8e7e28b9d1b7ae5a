Imports System.Data.Common
Imports DorvoRio.fendalia.common

''' <summary>
''' Stock movements (table Movimento) and their effect on the store's stock row (Giacenza). Each
''' movement is booked with its report columns (rpt*) filled as the inventory and archiving scripts
''' fill them: loads positive, unloads negative; a sale or return counts only in rptVenduto, with the
''' opposite sign, as the reports take the stock for Disponibilita - Venduto.
''' </summary>
Public Class MovimentiManager

    ''' <summary>
    ''' Who books the movement: it picks the Server or Client columns of Giacenza.
    ''' </summary>
    Public Enum TipoChiamante
        ''' <summary>
        ''' Enum member names are used as text: ColonnaGiacenza appends them to build Giacenza
        ''' column names, so renaming one changes which column the SQL updates.
        ''' </summary>
        Client
        Server
    End Enum

    Public Class Movimento

        ''' <summary>
        ''' Names are stored in Movimento.TipoDocumento through ToString, and elimina finds rows by
        ''' that same text, so a rename would stop older rows from matching. Bolla maps to the
        ''' "Bolle" columns of Giacenza, Scontrino to "Scontrini".
        ''' </summary>
        Public Enum TipoDocumentoEnum
            Scontrino
            Bolla
            PackingList
        End Enum

        ''' <summary>
        ''' These names are written to the TipoMovimento column and also form the first part of the
        ''' Giacenza column names.
        ''' </summary>
        Public Enum TipoMovimentoEnum
            Carico
            Scarico
        End Enum

        ''' <summary>
        ''' The fields are Friend so that MovimentiManager can read them directly when it builds the
        ''' INSERT values and the Giacenza parameters.
        ''' </summary>
        Friend IDNegozio, IDArticolo, CodiceDocumento, Stagione, Anno, Causale As String
        Friend Quantita, FasciaPrezzo, Categoria As Integer
        Friend RigaDocumento As Long
        Friend Data As Date
        Friend TipoDocumento As TipoDocumentoEnum
        Friend Prezzo, Costo, PercIva, Peso As Decimal

        ''' <summary>
        ''' A negative quantity is an unload (Scarico), any other a load (Carico).
        ''' </summary>
        Public Sub New(ByVal IDNegozio As String, ByVal IDArticolo As String, ByVal Quantita As Integer, ByVal Data As Date, ByVal TipoDocumento As TipoDocumentoEnum,
                       ByVal CodiceDocumento As String, ByVal Prezzo As Decimal, ByVal Costo As Decimal, ByVal PercIva As Decimal, ByVal Stagione As String, ByVal Anno As String,
                       ByVal FasciaPrezzo As Integer, ByVal Peso As Decimal, ByVal Categoria As Integer, Optional ByVal Causale As String = "", Optional ByVal RigaDocumento As String = "")
            Me.IDNegozio = IDNegozio : Me.IDArticolo = IDArticolo : Me.Quantita = Quantita : Me.Data = Data
            Me.TipoDocumento = TipoDocumento : Me.CodiceDocumento = CodiceDocumento : Me.Prezzo = Prezzo : Me.Costo = Costo
            Me.PercIva = PercIva : Me.Stagione = Stagione : Me.Anno = Anno : Me.FasciaPrezzo = FasciaPrezzo
            Me.Peso = Peso : Me.Categoria = Categoria : Me.Causale = Causale
            ' An empty or non-numeric RigaDocumento leaves the field at 0, because TryParse writes
            ' 0 on failure and raises no error.
            Long.TryParse(RigaDocumento, Me.RigaDocumento)
        End Sub

        Friend ReadOnly Property TipoMovimento() As TipoMovimentoEnum
            Get
                ' Zero counts as Carico, so a zero-quantity movement is routed to a Carico column.
                Return If(Quantita < 0, TipoMovimentoEnum.Scarico, TipoMovimentoEnum.Carico)
            End Get
        End Property

        ''' <summary>
        ''' The Giacenza column the movement adds to, e.g. ScaricoScontriniServer for a sale booked
        ''' by the server.
        ''' </summary>
        Friend Function ColonnaGiacenza(ByVal chiamante As TipoChiamante) As String
            ' Packing lists use one column whatever the caller and the sign of the quantity.
            If TipoDocumento = TipoDocumentoEnum.PackingList Then Return "PackingList"
            ' Example: Quantita -3 on a Bolla booked by the client gives "ScaricoBolleClient";
            ' Quantita 2 on a Scontrino booked by the server gives "CaricoScontriniServer".
            Return TipoMovimento.ToString & If(TipoDocumento = TipoDocumentoEnum.Bolla, "Bolle", "Scontrini") & chiamante.ToString
        End Function
    End Class

    Private Const strChiave_Log As String = "MovimentiManager"

    ''' <summary>
    ''' Books the movement with the next Movimento number and adds its quantity to the store's
    ''' stock row, which is created when missing; all in one transaction.
    ''' </summary>
    Public Sub nuovo(ByVal mov As Movimento, ByVal chiamante As TipoChiamante)
        ' Any failure is logged and thrown again wrapped. Leaving the scope without Complete rolls
        ' back both the Movimento insert and the Giacenza change.
        Try
            ' The connection is opened inside the scope so that it enlists in the transaction.
            Using scope As New Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, SQLDatabase.objTO)
                Using cnn As DbConnection = SQLDatabase.getNewOpenConnection
                    Dim qta As Decimal = mov.Quantita
                    ' A sale or return moves stock only through rptVenduto. Its quantity is kept
                    ' out of the availability figures.
                    Dim vendita As Boolean = mov.TipoDocumento = Movimento.TipoDocumentoEnum.Scontrino
                    Dim disponibilita As Decimal = If(vendita, 0D, qta)
                    ' Example: a receipt line of -2 gives disponibilita 0 and venduto 2; a Bolla
                    ' load of 5 gives disponibilita 5 and venduto 0.
                    Dim venduto As Decimal = If(vendita, -qta, 0D)
                    ' Gross-up factor: PercIva 22 gives 1.22, used to multiply net amounts to
                    ' VAT-inclusive and to divide the price back to net.
                    Dim iva As Decimal = (100 + mov.PercIva) / 100
                    ' The values must stay index-aligned with colonne below. Example: Bolla of -3
                    ' fills only rptScarico = -3 and rptDisponibilita = -3. A packing list of 4
                    ' fills rptPackingList = 4 and rptDisponibilita = 4, with rptCarico 0. A sale
                    ' of -2 gives rptVendutoPrezzoImponibile = 2 × Prezzo / iva.
                    Dim valori As Object() = {ContatoreManager.getInstance.getLngContatore(cnn, "Movimento"), mov.IDNegozio, mov.IDArticolo, qta, mov.Data,
                        mov.TipoMovimento.ToString, mov.CodiceDocumento, mov.TipoDocumento.ToString, mov.Prezzo, mov.Costo, mov.Stagione, mov.Anno,
                        If(mov.TipoDocumento = Movimento.TipoDocumentoEnum.PackingList, qta, 0D),
                        If(mov.TipoDocumento <> Movimento.TipoDocumentoEnum.PackingList AndAlso disponibilita > 0, qta, 0D),
                        If(disponibilita < 0, qta, 0D),
                        disponibilita, disponibilita * mov.Costo, disponibilita * mov.Costo * iva,
                        venduto, venduto * mov.Prezzo, venduto * mov.Prezzo / iva, venduto * mov.Costo, venduto * mov.Costo * iva,
                        CurrentUser.GetInstance.Nome, Now, CurrentUser.GetInstance.Nome, Now, mov.FasciaPrezzo, mov.Categoria, mov.Peso, mov.RigaDocumento, mov.Causale, mov.PercIva}
                    Dim colonne As String() = {"IDMovimento", "IDNegozio", "IDArticolo", "Quantita", "Data", "TipoMovimento", "CodiceDocumento", "TipoDocumento", "Prezzo", "Costo",
                        "Stagione", "Anno", "rptPackingList", "rptCarico", "rptScarico", "rptDisponibilita", "rptDisponibilitaCostoImponibile", "rptDisponibilitaCostoIvato",
                        "rptVenduto", "rptVendutoPrezzoIvato", "rptVendutoPrezzoImponibile", "rptVendutoCostoImponibile", "rptVendutoCostoIvato",
                        "UserIns", "DataIns", "UserMod", "DataMod", "FasciaPrezzo", "Categoria", "Peso", "RigaDocumento", "Causale", "PercIva"}
                    ' Each parameter is named after its column, so adding a column means adding
                    ' one entry to each array in the same position.
                    Dim cmdMov As DbCommand = MyCastDB.NuovoCommand("INSERT INTO Movimento (" & String.Join(", ", colonne) & ") VALUES (@" & String.Join(", @", colonne) & ")", cnn)
                    For i As Integer = 0 To colonne.Length - 1
                        ' The parameter type follows the runtime type of the value: the counter
                        ' and the Integer fields fall through to Intero.
                        Dim tipo As MyCastDB.tipiDati = If(TypeOf valori(i) Is String, MyCastDB.tipiDati.Testo, If(TypeOf valori(i) Is Date, MyCastDB.tipiDati.Data,
                                                          If(TypeOf valori(i) Is Decimal, MyCastDB.tipiDati.Decimale, MyCastDB.tipiDati.Intero)))
                        cmdMov.Parameters.Add(MyCastDB.NuovoParametro("@" & colonne(i), tipo, 50))
                        ' Only Nothing becomes DBNull. An empty Causale is written as an empty
                        ' string.
                        cmdMov.Parameters("@" & colonne(i)).Value = If(valori(i), DBNull.Value)
                    Next
                    cmdMov.ExecuteNonQuery()

                    ' The column name comes from the enums above, never from data.
                    Dim colonna As String = mov.ColonnaGiacenza(chiamante)
                    ' GiacenzaTotale receives the quantity for every document type, sales and
                    ' packing lists included, alongside the specific column.
                    Dim cmdGiac As DbCommand = ComandoGiacenza("UPDATE Giacenza SET " & colonna & " = " & colonna & " + @Quantita, GiacenzaTotale = GiacenzaTotale + @Quantita2, UserMod = @Utente, DataMod = @Data WHERE IDArticolo = @IDArticolo AND IDNegozio = @IDNegozio", cnn, mov)
                    ' No row updated means the store has no stock row for this article yet, so one
                    ' is inserted with the quantity already in place.
                    If cmdGiac.ExecuteNonQuery() = 0 Then
                        ' Every name ColonnaGiacenza can return is in this list: PackingList plus
                        ' the eight Carico/Scarico, Bolle/Scontrini, Server/Client combinations.
                        Dim colonneGiacenza As String() = {"Ordinato", "PackingList", "CaricoBolleServer", "ScaricoBolleServer", "CaricoScontriniServer", "ScaricoScontriniServer",
                            "CaricoBolleClient", "ScaricoBolleClient", "CaricoScontriniClient", "ScaricoScontriniClient", "CaricoRettifica", "ScaricoRettifica"}
                        ' The target column takes @Quantita and every other column a literal 0.
                        ' The placeholders then appear in the same order as the UPDATE, which
                        ' keeps ComandoGiacenza's positional parameters valid.
                        ComandoGiacenza("INSERT INTO Giacenza (" & String.Join(", ", colonneGiacenza) & ", GiacenzaTotale, UserIns, DataIns, IDArticolo, IDNegozio) VALUES (" &
                                        String.Join(", ", colonneGiacenza.Select(Function(c) If(c = colonna, "@Quantita", "0"))) & ", @Quantita2, @Utente, @Data, @IDArticolo, @IDNegozio)", cnn, mov).ExecuteNonQuery()
                    End If
                End Using
                ' Reached only after both the insert and the stock statement have succeeded.
                scope.Complete()
            End Using
        Catch ex As Exception
            ' Logs with store and article, then rethrows with the original exception kept as the
            ' inner one.
            MyLog.SystemError(strChiave_Log, "Errore nell'inserimento del movimento dell'articolo " & mov.IDArticolo & " per il negozio " & mov.IDNegozio, ex)
            Throw New Exception("Errore nell'inserimento del movimento dell'articolo " & mov.IDArticolo, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Takes back the movements of a document that is deleted: each is removed and its quantity is
    ''' taken off the stock row it was added to.
    ''' </summary>
    Public Sub elimina(ByVal TipoDocumento As Movimento.TipoDocumentoEnum, ByVal CodiceDocumento As String, ByVal chiamante As TipoChiamante)
        ' No Try here: an exception leaves the scope uncompleted, so every stock change and the
        ' delete are rolled back together.
        Using scope As New Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, SQLDatabase.objTO)
            Using cnn As DbConnection = SQLDatabase.getNewOpenConnection
                Dim movimenti As New List(Of Movimento)
                Dim cmd As DbCommand = MyCastDB.NuovoCommand("SELECT IDNegozio, IDArticolo, Quantita FROM Movimento WHERE TipoDocumento = @TipoDocumento AND CodiceDocumento = @CodiceDocumento", cnn)
                cmd.Parameters.Add(MyCastDB.NuovoParametro("@TipoDocumento", MyCastDB.tipiDati.Testo, 50))
                cmd.Parameters.Add(MyCastDB.NuovoParametro("@CodiceDocumento", MyCastDB.tipiDati.Testo, 50))
                cmd.Parameters("@TipoDocumento").Value = TipoDocumento.ToString
                cmd.Parameters("@CodiceDocumento").Value = CodiceDocumento
                ' The rows are collected into a list and the reader closed before the updates, so
                ' no other command runs on the connection while the reader is open.
                Using rdr As DbDataReader = cmd.ExecuteReader
                    While rdr.Read
                        ' Only store, article, quantity and document type matter here. The other
                        ' arguments are placeholders, and the stored sign of the quantity restores
                        ' the Carico/Scarico choice.
                        movimenti.Add(New Movimento(CStr(rdr("IDNegozio")), CStr(rdr("IDArticolo")), CInt(rdr("Quantita")), Now, TipoDocumento, CodiceDocumento, 0D, 0D, 0D, "", "", 0, 1D, 0))
                    End While
                End Using
                For Each mov As Movimento In movimenti
                    Dim colonna As String = mov.ColonnaGiacenza(chiamante)
                    ' If the stock row is missing, the update affects no rows and no error is
                    ' raised.
                    Dim cmdGiac As DbCommand = ComandoGiacenza("UPDATE Giacenza SET " & colonna & " = " & colonna & " - @Quantita, GiacenzaTotale = GiacenzaTotale - @Quantita2, UserMod = @Utente, DataMod = @Data WHERE IDArticolo = @IDArticolo AND IDNegozio = @IDNegozio", cnn, mov)
                    cmdGiac.ExecuteNonQuery()
                Next
                ' Reuses the command and its two parameters, and deletes the movements only after
                ' their quantities have been taken off.
                cmd.CommandText = "DELETE FROM Movimento WHERE TipoDocumento = @TipoDocumento AND CodiceDocumento = @CodiceDocumento"
                cmd.ExecuteNonQuery()
            End Using
            scope.Complete()
        End Using
    End Sub

    ''' <summary>
    ''' Parameters in the order both statements use them (OleDb binds by position).
    ''' </summary>
    Private Function ComandoGiacenza(ByVal strSql As String, ByVal cnn As DbConnection, ByVal mov As Movimento) As DbCommand
        Dim cmd As DbCommand = MyCastDB.NuovoCommand(strSql, cnn)
        cmd.Parameters.Add(MyCastDB.NuovoParametro("@Quantita", MyCastDB.tipiDati.Intero))
        cmd.Parameters("@Quantita").Value = mov.Quantita
        ' The same quantity goes under a second name because each placeholder needs its own
        ' parameter when they are bound by position.
        cmd.Parameters.Add(MyCastDB.NuovoParametro("@Quantita2", MyCastDB.tipiDati.Intero))
        cmd.Parameters("@Quantita2").Value = mov.Quantita
        cmd.Parameters.Add(MyCastDB.NuovoParametro("@Utente", MyCastDB.tipiDati.Testo, 50))
        cmd.Parameters.Add(MyCastDB.NuovoParametro("@Data", MyCastDB.tipiDati.Data))
        cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDArticolo", MyCastDB.tipiDati.Testo, 50))
        ' The store ID parameter is sized 10, shorter than the 50 used for text elsewhere.
        cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
        cmd.Parameters("@Utente").Value = CurrentUser.GetInstance.Nome
        cmd.Parameters("@Data").Value = Now
        cmd.Parameters("@IDArticolo").Value = mov.IDArticolo
        cmd.Parameters("@IDNegozio").Value = mov.IDNegozio
        Return cmd
    End Function

End Class
