' Imports article master data from incoming DataTables into the local database in four phases.
' First, articles are upserted: an update applies only while the stored client price state is
' open, and an insert is attempted when the update affects no row. Next, barcodes are inserted one
' row at a time. Then the Spezzato table is replaced inside a transaction, and finally the listed
' barcodes are deleted. A single running counter spans all phases to raise progress events. Rows
' that fail on an existing, visible, closed article are collected instead of aborting the run, and
' these come back to the caller in two lists.
Imports DorvoRio.fendalia.common
Imports System.Transactions
Imports System.Data.Common


Namespace Manager
Partial Public Class ArticoliManager

    ''' <summary>
    ''' Returns a list of exactly two lists of the same length. Index 0 holds clones of existing
    ''' articles whose client price state is closed, and index 1 holds new Articolo objects built
    ''' from the incoming rows for those same articles, in the same order. dtArticoli and dtBarcode
    ''' are taken ByRef, but the method never reassigns them. Any failure other than the
    ''' closed-article case is logged and rethrown as a wrapped exception.
    ''' </summary>
    Public Function importaDTArticoliClient(ByRef dtArticoli As DataTable, ByRef dtBarcode As DataTable, dtSpezzato As DataTable, dtBarcodeEliminati As DataTable) As List(Of List(Of Articolo))

        ' Shared loop variable, reused by all four phases. After an exception inside a loop it
        ' still refers to the failing row, and the catch block reads that row.
        Dim line As DataRow = Nothing
        Dim cmUpdateArticolo As System.Data.Common.DbCommand
        Dim cmInsertArticolo As System.Data.Common.DbCommand
        Dim cmRifArticoloUpdatePrezzo As System.Data.Common.DbCommand

        Dim cmDeleteSpezzato As System.Data.Common.DbCommand
        Dim cmInsertSpezzato As System.Data.Common.DbCommand
        Dim Contatore As Integer = 0
        ' intIndexCompleted counts rows processed across all four tables. intLastPercCompleted
        ' holds that count at the last progress event. NumCommandsForStep is the number of rows
        ' that must pass before the next event is raised.
        Dim intIndexCompleted, intLastPercCompleted, NumCommandsForStep, itotRows As Integer
        Dim lstArticoliChiusi As New List(Of Articolo)
        Dim lstArticoliModificatiChiusi As New List(Of Articolo)
        Dim lstArticoliChiusiArray As New List(Of List(Of Articolo))
        ' Replaced with a new Barcode for every row in the barcode phase, so this initial instance
        ' is only a placeholder.
        Dim oBarcode As New BarcodeManager.Barcode
        Dim negozioData As NegoziManager.Negozio = Nothing
        ' Store-level VAT code. When it is non-empty, it overrides the Iva value of every incoming
        ' article row.
        Dim strIVA As String = Nothing
        ' Any error while reading the store is swallowed. strIVA then stays Nothing, and each row
        ' falls back to its own Iva column or to the configured default.
        Try
            Dim vMgr As New NegoziManager
            negozioData = vMgr.leggiNegozio(CFGManager.IDNegozio)
            vMgr = Nothing
            ' Each link in the chain is checked before it is dereferenced, so a missing store, a
            ' missing IVA object or an empty code all leave strIVA as Nothing.
            If Not negozioData Is Nothing AndAlso Not negozioData.IVA Is Nothing AndAlso Not negozioData.IVA.codice Is Nothing AndAlso negozioData.IVA.codice <> "" Then
                strIVA = negozioData.IVA.codice
            End If

        Catch ex As Exception

        End Try
        ' Class-level list of price-change labels, reset on every call so that it reflects only
        ' articles whose price changed in this run.
        lstArticoliPrezziAggiornati = New List(Of EtichettaArticolo)
        ' Returns the article ID only when the article exists with a price different from the
        ' incoming one. The appended Select '' guarantees at least one row, so ExecuteScalar is
        ' never Nothing and ToString yields "" when there is no match. For example, stored 10.00
        ' and incoming 12.50 gives the ID, while stored 12.50 and incoming 12.50 gives "".
        cmRifArticoloUpdatePrezzo = MyCastDB.NuovoCommand("SELECT coalesce(IDArticolo,'') as IDArticolo FROM Articolo WHERE IDArticolo = @Articolo and Prezzo<>@Prezzo union all Select ''")
        cmRifArticoloUpdatePrezzo.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", MyCastDB.tipiDati.Testo, 50))
        cmRifArticoloUpdatePrezzo.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo", MyCastDB.tipiDati.Decimale, 50))
        ' Unfiltered delete, so the Spezzato table is wiped completely before the incoming rows
        ' are written. It runs inside the transaction scope further down.
        cmDeleteSpezzato = MyCastDB.NuovoCommand("DELETE FROM [Spezzato]")
        ' Insert for one Spezzato row. Its parameters are filled from dtSpezzato columns with
        ' CInt, CDec, CStr and CDate, so a DBNull in any column throws and rolls back the whole
        ' Spezzato phase.
        cmInsertSpezzato = MyCastDB.NuovoCommand("INSERT INTO [Spezzato] ([IDSpezzato],[IDArticolo],[Descrizione],[Costo],[Prezzo],[Prezzo1],[Prezzo2],[Prezzo3],[Prezzo4],[Prezzo5],[Quantita],[Categoria],[UserIns],[DataIns]) VALUES (@IDSpezzato ,@IDArticolo,@Descrizione,@Costo,@Prezzo,@Prezzo1,@Prezzo2,@Prezzo3,@Prezzo4,@Prezzo5,@Quantita,@Categoria,@UserIns,@DataIns)")
        cmInsertSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@IDSpezzato", MyCastDB.tipiDati.Intero, 50))
        cmInsertSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@IDArticolo", MyCastDB.tipiDati.Testo, 50))
        cmInsertSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@Descrizione", MyCastDB.tipiDati.Testo, 50))
        cmInsertSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@Costo", MyCastDB.tipiDati.Decimale, 50))
        cmInsertSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo", MyCastDB.tipiDati.Decimale, 50))
        cmInsertSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo1", MyCastDB.tipiDati.Decimale, 50))
        cmInsertSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo2", MyCastDB.tipiDati.Decimale, 50))
        cmInsertSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo3", MyCastDB.tipiDati.Decimale, 50))
        cmInsertSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo4", MyCastDB.tipiDati.Decimale, 50))
        cmInsertSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo5", MyCastDB.tipiDati.Decimale, 50))
        cmInsertSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@Quantita", MyCastDB.tipiDati.Decimale, 50))
        cmInsertSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@Categoria", MyCastDB.tipiDati.Intero, 50))
        cmInsertSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@UserIns", MyCastDB.tipiDati.Testo, 50))
        cmInsertSpezzato.Parameters.Add(MyCastDB.NuovoParametro("@DataIns", MyCastDB.tipiDati.Data, 50))
        ' Fallback insert, used when the update touches no row. It is the only statement that
        ' writes StatoPrezzoClient, which it sets to the open state for every newly inserted
        ' article.
        cmInsertArticolo = MyCastDB.NuovoCommand("INSERT INTO Articolo (IDArticolo, Articolo, Taglia, Colore, Descrizione, Gruppo, " & _
                    " Famiglia, Sesso, Linea, Tipologia, Continuativo, Fascia,Reparto, Tema, Occasione, " & _
                    " Costo, Prezzo, Stato, Tipo, Prezzo1, Prezzo2, Prezzo3, Prezzo4, Prezzo5, DataUltimoPrezzo, " & _
                    " Anno, Stagione, NumStagione, Collezione, Marchio, Uscita, Azione, UserIns, DataIns, UserMod, DataMod, StatoPrezzo, LockArticolo, Categoria, StatoPrezzoClient,Iva, Modello, Composizione, Note1, Note2, Um) " & _
                    " VALUES (@IDArticolo, @Articolo, @Taglia, @Colore, @Descrizione, @Gruppo, " & _
                    " @Famiglia, @Sesso, @Linea, @Tipologia, @Continuativo, @Fascia,@Reparto, @Tema, @Occasione, " & _
                    " @Costo, @Prezzo, @Stato, @Tipo, @Prezzo1, @Prezzo2, @Prezzo3, @Prezzo4, @Prezzo5, @DataUltimoPrezzo, " & _
                    " @Anno, @Stagione, @NumStagione, @Collezione, @Marchio, @Uscita, @Azione, @UserIns, @DataIns, @UserMod, " & _
                    " @DataMod, @StatoPrezzo, @LockArticolo, @Categoria, @StatoPrezzoClient, @Iva, @Modello, @Composizione, @Note1, @Note2, @Um) ")
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@IDArticolo", MyCastDB.tipiDati.Testo, 50))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", MyCastDB.tipiDati.Testo, 50))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Taglia", MyCastDB.tipiDati.Testo, 10))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Colore", MyCastDB.tipiDati.Testo, 10))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Descrizione", MyCastDB.tipiDati.Testo, 100))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Gruppo", MyCastDB.tipiDati.Testo, 10))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Famiglia", MyCastDB.tipiDati.Testo, 10))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Sesso", MyCastDB.tipiDati.Testo, 5))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Linea", MyCastDB.tipiDati.Testo, 10))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Tipologia", MyCastDB.tipiDati.Testo, 10))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Continuativo", MyCastDB.tipiDati.Testo, 5))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Fascia", MyCastDB.tipiDati.Testo, 5))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Reparto", MyCastDB.tipiDati.Testo, 10))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Tema", MyCastDB.tipiDati.Testo, 5))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Occasione", MyCastDB.tipiDati.Testo, 50))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Costo", MyCastDB.tipiDati.Decimale, 50))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo", MyCastDB.tipiDati.Decimale, 50))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Stato", MyCastDB.tipiDati.Testo, 10))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Tipo", MyCastDB.tipiDati.Testo, 50))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo1", MyCastDB.tipiDati.Decimale, 50))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo2", MyCastDB.tipiDati.Decimale, 50))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo3", MyCastDB.tipiDati.Decimale, 50))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo4", MyCastDB.tipiDati.Decimale, 50))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo5", MyCastDB.tipiDati.Decimale, 50))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@DataUltimoPrezzo", MyCastDB.tipiDati.Data, 50))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Anno", MyCastDB.tipiDati.Testo, 5))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Stagione", MyCastDB.tipiDati.Testo, 5))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@NumStagione", MyCastDB.tipiDati.Testo, 5))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Collezione", MyCastDB.tipiDati.Testo, 5))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Marchio", MyCastDB.tipiDati.Testo, 10))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Uscita", MyCastDB.tipiDati.Testo, 5))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Azione", MyCastDB.tipiDati.Testo, 50))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@UserIns", MyCastDB.tipiDati.Testo, 50))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@DataIns", MyCastDB.tipiDati.Data, 50))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@UserMod", MyCastDB.tipiDati.Testo, 50))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@DataMod", MyCastDB.tipiDati.Data, 50))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@StatoPrezzo", MyCastDB.tipiDati.Testo, 10))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@LockArticolo", MyCastDB.tipiDati.Testo, 10))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Categoria", MyCastDB.tipiDati.Intero, 50))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@StatoPrezzoClient", MyCastDB.tipiDati.Testo, 10))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Iva", MyCastDB.tipiDati.Testo, 50))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Modello", MyCastDB.tipiDati.Testo, 5))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Composizione", MyCastDB.tipiDati.Testo, 5))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Note1", MyCastDB.tipiDati.Testo, 100))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Note2", MyCastDB.tipiDati.Testo, 100))
        cmInsertArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Um", MyCastDB.tipiDati.Testo, 5))


        ' The update matches only when IDArticolo is equal and StatoPrezzoClient equals the open
        ' state. An article that is missing, or whose price state is closed, therefore affects
        ' zero rows and sends the code to the insert path. StatoPrezzoClient is used only in the
        ' WHERE clause and is never changed here.
        cmUpdateArticolo = MyCastDB.NuovoCommand("UPDATE Articolo SET Articolo=@Articolo, Taglia=@Taglia, Colore=@Colore, Descrizione=@Descrizione, Gruppo=@Gruppo, " & _
                    " Famiglia=@Famiglia, Sesso=@Sesso, Linea=@Linea, Tipologia=@Tipologia, Continuativo=@Continuativo, Fascia=@Fascia, Reparto=@Reparto, Tema=@Tema, Occasione=@Occasione, " & _
                    " Costo=@Costo, Prezzo=@Prezzo, Stato=@Stato, Tipo=@Tipo, Prezzo1=@Prezzo1, Prezzo2=@Prezzo2, Prezzo3=@Prezzo3, Prezzo4=@Prezzo4, Prezzo5=@Prezzo5, DataUltimoPrezzo=@DataUltimoPrezzo, " & _
                    " Anno=@Anno, Stagione=@Stagione, NumStagione=@NumStagione, " & _
                    " Collezione=@Collezione, Marchio=@Marchio, Uscita=@Uscita, Azione=@Azione, UserIns=@UserIns, DataIns=@DataIns, UserMod=@UserMod, " & _
                    " DataMod=@DataMod, StatoPrezzo=@StatoPrezzo, LockArticolo=@LockArticolo, Categoria=@Categoria, Iva=@Iva, Modello=@Modello, Composizione=@Composizione, Note1=@Note1, Note2=@Note2 , Um=@Um " & _
                    " WHERE (IDArticolo=@IDArticolo) AND (StatoPrezzoClient=@StatoPrezzoClient)")

        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", MyCastDB.tipiDati.Testo, 50))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Taglia", MyCastDB.tipiDati.Testo, 10))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Colore", MyCastDB.tipiDati.Testo, 10))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Descrizione", MyCastDB.tipiDati.Testo, 100))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Gruppo", MyCastDB.tipiDati.Testo, 10))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Famiglia", MyCastDB.tipiDati.Testo, 10))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Sesso", MyCastDB.tipiDati.Testo, 5))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Linea", MyCastDB.tipiDati.Testo, 10))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Tipologia", MyCastDB.tipiDati.Testo, 10))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Continuativo", MyCastDB.tipiDati.Testo, 5))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Fascia", MyCastDB.tipiDati.Testo, 5))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Reparto", MyCastDB.tipiDati.Testo, 10))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Tema", MyCastDB.tipiDati.Testo, 5))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Occasione", MyCastDB.tipiDati.Testo, 50))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Costo", MyCastDB.tipiDati.Decimale, 50))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo", MyCastDB.tipiDati.Decimale, 50))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Stato", MyCastDB.tipiDati.Testo, 10))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Tipo", MyCastDB.tipiDati.Testo, 50))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo1", MyCastDB.tipiDati.Decimale, 50))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo2", MyCastDB.tipiDati.Decimale, 50))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo3", MyCastDB.tipiDati.Decimale, 50))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo4", MyCastDB.tipiDati.Decimale, 50))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo5", MyCastDB.tipiDati.Decimale, 50))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@DataUltimoPrezzo", MyCastDB.tipiDati.Data, 50))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Anno", MyCastDB.tipiDati.Testo, 5))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Stagione", MyCastDB.tipiDati.Testo, 5))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@NumStagione", MyCastDB.tipiDati.Testo, 5))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Collezione", MyCastDB.tipiDati.Testo, 5))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Marchio", MyCastDB.tipiDati.Testo, 10))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Uscita", MyCastDB.tipiDati.Testo, 5))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Azione", MyCastDB.tipiDati.Testo, 50))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@UserIns", MyCastDB.tipiDati.Testo, 50))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@DataIns", MyCastDB.tipiDati.Data, 50))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@UserMod", MyCastDB.tipiDati.Testo, 50))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@DataMod", MyCastDB.tipiDati.Data, 50))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@StatoPrezzo", MyCastDB.tipiDati.Testo, 10))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@LockArticolo", MyCastDB.tipiDati.Testo, 10))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Categoria", MyCastDB.tipiDati.Intero, 50))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Iva", MyCastDB.tipiDati.Testo, 50))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@IDArticolo", MyCastDB.tipiDati.Testo, 50))
        ' Used only as a filter in the WHERE clause. Its value is always the open state, set for
        ' every row in the loop.
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@StatoPrezzoClient", MyCastDB.tipiDati.Testo, 10))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Modello", MyCastDB.tipiDati.Testo, 5))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Composizione", MyCastDB.tipiDati.Testo, 5))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Note1", MyCastDB.tipiDati.Testo, 100))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Note2", MyCastDB.tipiDati.Testo, 100))
        cmUpdateArticolo.Parameters.Add(MyCastDB.NuovoParametro("@Um", MyCastDB.tipiDati.Testo, 5))

        ' Reset before the article loop. It is incremented per row, but it does not drive the
        ' progress events.
        Contatore = 0

        intIndexCompleted = 0
        intLastPercCompleted = 0
        ' The total includes all four tables, so the progress events report position within the
        ' whole import rather than within one phase.
        itotRows = dtArticoli.Rows.Count + dtBarcode.Rows.Count + dtSpezzato.Rows.Count + dtBarcodeEliminati.Rows.Count
        ' Assigning a Double to an Integer rounds to the nearest even value, aiming at about one
        ' event per 1% of rows. For example, 250 rows gives 2.5, which rounds to 2, and 350 rows
        ' gives 4. With fewer than 50 rows the step becomes 0, so an event fires after every row.
        NumCommandsForStep = itotRows / 100


        Try
            ' All three article commands share this one connection, which is closed when the Using
            ' block ends. This phase opens no transaction of its own, so each statement is
            ' committed separately.
            Using oConn As DbConnection = DorvoRio.fendalia.common.SQLDatabase.getNewOpenConnection
                cmInsertArticolo.Connection = oConn
                cmUpdateArticolo.Connection = oConn
                cmRifArticoloUpdatePrezzo.Connection = oConn
                ' Each article row runs through an optional price-label check, the conditional
                ' update and, when needed, the insert. Any exception inside the row is handled by
                ' the inner catch.
                For Each line In dtArticoli.Rows
                    ' Inserimento
                    Try
                        ' The price check runs before the update, so it compares against the price
                        ' still stored, not the price about to be written.
                        If CFGManager.StampaEtichettePrezziModificati Then
                            cmRifArticoloUpdatePrezzo.Parameters("@Articolo").Value = CStr(line.Item("IDArticolo"))
                            ' CDec throws on a DBNull or non-numeric price. That exception reaches
                            ' the row catch before any write for this row.
                            Dim dcPrezzoNew As Decimal = CDec(line.Item("Prezzo"))
                            cmRifArticoloUpdatePrezzo.Parameters("@Prezzo").Value = dcPrezzoNew
                            ' The value is read as a string: a non-empty value means an article ID
                            ' whose stored price differs, and an empty string means nothing to
                            ' label.
                            Dim strIDArticoloToLabel As String = cmRifArticoloUpdatePrezzo.ExecuteScalar.ToString
                            If strIDArticoloToLabel <> "" Then
                                lstArticoliPrezziAggiornati.Add(New EtichettaArticolo(strIDArticoloToLabel, dcPrezzoNew))
                            End If
                        End If

                        ' IDArticolo and the open state form the WHERE clause. All the other
                        ' parameters below are the SET values.
                        cmUpdateArticolo.Parameters("@IDArticolo").Value = CStr(line.Item("IDArticolo"))
                        cmUpdateArticolo.Parameters("@StatoPrezzoClient").Value = Articolo.StatoPrezzoArticolo2String(Articolo.StatoPrezzoArticolo.Aperto)

                        cmUpdateArticolo.Parameters("@Articolo").Value = CStr(line.Item("Articolo"))
                        cmUpdateArticolo.Parameters("@Taglia").Value = CStr(line.Item("Taglia"))
                        cmUpdateArticolo.Parameters("@Colore").Value = CStr(line.Item("Colore"))
                        cmUpdateArticolo.Parameters("@Descrizione").Value = CStr(line.Item("Descrizione"))
                        cmUpdateArticolo.Parameters("@Gruppo").Value = CStr(line.Item("Gruppo"))
                        cmUpdateArticolo.Parameters("@Famiglia").Value = CStr(line.Item("Famiglia"))
                        cmUpdateArticolo.Parameters("@Sesso").Value = CStr(line.Item("Sesso"))
                        cmUpdateArticolo.Parameters("@Linea").Value = CStr(line.Item("Linea"))
                        cmUpdateArticolo.Parameters("@Tipologia").Value = CStr(line.Item("Tipologia"))
                        cmUpdateArticolo.Parameters("@Continuativo").Value = CStr(line.Item("Continuativo"))
                        cmUpdateArticolo.Parameters("@Fascia").Value = CStr(line.Item("Fascia"))
                        cmUpdateArticolo.Parameters("@Reparto").Value = CStr(line.Item("Reparto"))
                        cmUpdateArticolo.Parameters("@Tema").Value = CStr(line.Item("Tema"))
                        cmUpdateArticolo.Parameters("@Occasione").Value = CStr(line.Item("Occasione"))
                        ' Costo, Prezzo and Categoria are passed as raw objects, without CStr or
                        ' CDec, so the database receives the column value unconverted.
                        cmUpdateArticolo.Parameters("@Costo").Value = line.Item("Costo")
                        cmUpdateArticolo.Parameters("@Prezzo").Value = line.Item("Prezzo")
                        cmUpdateArticolo.Parameters("@Stato").Value = CStr(line.Item("Stato"))
                        cmUpdateArticolo.Parameters("@Tipo").Value = CStr(line.Item("Tipo"))

                        cmUpdateArticolo.Parameters("@Prezzo1").Value = CDec(line.Item("Prezzo1"))
                        cmUpdateArticolo.Parameters("@Prezzo2").Value = CDec(line.Item("Prezzo2"))
                        cmUpdateArticolo.Parameters("@Prezzo3").Value = CDec(line.Item("Prezzo3"))
                        cmUpdateArticolo.Parameters("@Prezzo4").Value = CDec(line.Item("Prezzo4"))
                        cmUpdateArticolo.Parameters("@Prezzo5").Value = CDec(line.Item("Prezzo5"))

                        ' CDate and CStr throw on DBNull. A null in any of these required columns
                        ' raises an exception that the row catch handles.
                        cmUpdateArticolo.Parameters("@DataUltimoPrezzo").Value = CDate(line.Item("DataUltimoPrezzo"))
                        cmUpdateArticolo.Parameters("@Anno").Value = CStr(line.Item("Anno"))
                        cmUpdateArticolo.Parameters("@Stagione").Value = CStr(line.Item("Stagione"))
                        cmUpdateArticolo.Parameters("@NumStagione").Value = CStr(line.Item("NumStagione"))
                        cmUpdateArticolo.Parameters("@Collezione").Value = CStr(line.Item("Collezione"))
                        cmUpdateArticolo.Parameters("@Marchio").Value = CStr(line.Item("Marchio"))
                        cmUpdateArticolo.Parameters("@Uscita").Value = CStr(line.Item("Uscita"))
                        cmUpdateArticolo.Parameters("@Azione").Value = CStr(line.Item("Azione"))
                        cmUpdateArticolo.Parameters("@UserIns").Value = CStr(line.Item("UserIns"))
                        cmUpdateArticolo.Parameters("@DataIns").Value = CDate(line.Item("DataIns"))
                        cmUpdateArticolo.Parameters("@UserMod").Value = CStr(line.Item("UserMod"))
                        cmUpdateArticolo.Parameters("@DataMod").Value = CDate(line.Item("DataMod"))
                        cmUpdateArticolo.Parameters("@StatoPrezzo").Value = CStr(line.Item("StatoPrezzo"))
                        ' The optional columns LockArticolo, Modello, Composizione, Note1, Note2
                        ' and Um go through Functions.DBNull2STR instead of CStr, because CStr
                        ' would throw on DBNull.
                        cmUpdateArticolo.Parameters("@LockArticolo").Value = Functions.DBNull2STR(line.Item("LockArticolo"))
                        cmUpdateArticolo.Parameters("@Categoria").Value = line.Item("Categoria")
                        ' The VAT code is chosen by priority: the store code when it is non-empty,
                        ' else the row's own Iva, else CFGManager.IVA. For example, a store code
                        ' of "22" wins even when the row carries a different value.
                        If Not strIVA Is Nothing AndAlso strIVA <> "" Then
                            cmUpdateArticolo.Parameters("@Iva").Value = strIVA
                        ElseIf Not line.Item("Iva") Is DBNull.Value Then
                            cmUpdateArticolo.Parameters("@Iva").Value = CStr(line.Item("Iva"))
                        Else
                            cmUpdateArticolo.Parameters("@Iva").Value = CFGManager.IVA
                        End If
                        cmUpdateArticolo.Parameters("@Modello").Value = Functions.DBNull2STR(line.Item("Modello"))
                        cmUpdateArticolo.Parameters("@Composizione").Value = Functions.DBNull2STR(line.Item("Composizione"))
                        cmUpdateArticolo.Parameters("@Note1").Value = Functions.DBNull2STR(line.Item("Note1"))
                        cmUpdateArticolo.Parameters("@Note2").Value = Functions.DBNull2STR(line.Item("Note2"))
                        cmUpdateArticolo.Parameters("@Um").Value = Functions.DBNull2STR(line.Item("Um"))

                        ' Zero affected rows covers two cases: the article does not exist, or it
                        ' exists with a closed price state. In both cases an insert is attempted
                        ' with the same ID, and any exception it raises falls into the catch
                        ' below.
                        If cmUpdateArticolo.ExecuteNonQuery = 0 Then

                            ' The insert parameters mirror the update parameters one for one, plus
                            ' IDArticolo and StatoPrezzoClient, so a column added to one statement
                            ' must be added to the other.
                            cmInsertArticolo.Parameters("@IDArticolo").Value = CStr(line.Item("IDArticolo"))
                            cmInsertArticolo.Parameters("@Articolo").Value = CStr(line.Item("Articolo"))
                            cmInsertArticolo.Parameters("@Taglia").Value = CStr(line.Item("Taglia"))
                            cmInsertArticolo.Parameters("@Colore").Value = CStr(line.Item("Colore"))
                            cmInsertArticolo.Parameters("@Descrizione").Value = CStr(line.Item("Descrizione"))
                            cmInsertArticolo.Parameters("@Gruppo").Value = CStr(line.Item("Gruppo"))
                            cmInsertArticolo.Parameters("@Famiglia").Value = CStr(line.Item("Famiglia"))
                            cmInsertArticolo.Parameters("@Sesso").Value = CStr(line.Item("Sesso"))
                            cmInsertArticolo.Parameters("@Linea").Value = CStr(line.Item("Linea"))
                            cmInsertArticolo.Parameters("@Tipologia").Value = CStr(line.Item("Tipologia"))
                            cmInsertArticolo.Parameters("@Continuativo").Value = CStr(line.Item("Continuativo"))
                            cmInsertArticolo.Parameters("@Fascia").Value = CStr(line.Item("Fascia"))
                            cmInsertArticolo.Parameters("@Reparto").Value = CStr(line.Item("Reparto"))
                            cmInsertArticolo.Parameters("@Tema").Value = CStr(line.Item("Tema"))
                            cmInsertArticolo.Parameters("@Occasione").Value = CStr(line.Item("Occasione"))
                            cmInsertArticolo.Parameters("@Costo").Value = line.Item("Costo")
                            cmInsertArticolo.Parameters("@Prezzo").Value = line.Item("Prezzo")
                            cmInsertArticolo.Parameters("@Stato").Value = CStr(line.Item("Stato"))
                            cmInsertArticolo.Parameters("@Tipo").Value = CStr(line.Item("Tipo"))

                            cmInsertArticolo.Parameters("@Prezzo1").Value = CDec(line.Item("Prezzo1"))
                            cmInsertArticolo.Parameters("@Prezzo2").Value = CDec(line.Item("Prezzo2"))
                            cmInsertArticolo.Parameters("@Prezzo3").Value = CDec(line.Item("Prezzo3"))
                            cmInsertArticolo.Parameters("@Prezzo4").Value = CDec(line.Item("Prezzo4"))
                            cmInsertArticolo.Parameters("@Prezzo5").Value = CDec(line.Item("Prezzo5"))

                            cmInsertArticolo.Parameters("@DataUltimoPrezzo").Value = CDate(line.Item("DataUltimoPrezzo"))
                            cmInsertArticolo.Parameters("@Anno").Value = CStr(line.Item("Anno"))
                            cmInsertArticolo.Parameters("@Stagione").Value = CStr(line.Item("Stagione"))
                            cmInsertArticolo.Parameters("@NumStagione").Value = CStr(line.Item("NumStagione"))
                            cmInsertArticolo.Parameters("@Collezione").Value = CStr(line.Item("Collezione"))
                            cmInsertArticolo.Parameters("@Marchio").Value = CStr(line.Item("Marchio"))
                            cmInsertArticolo.Parameters("@Uscita").Value = CStr(line.Item("Uscita"))
                            cmInsertArticolo.Parameters("@Azione").Value = CStr(line.Item("Azione"))
                            cmInsertArticolo.Parameters("@UserIns").Value = CStr(line.Item("UserIns"))
                            cmInsertArticolo.Parameters("@DataIns").Value = CDate(line.Item("DataIns"))
                            cmInsertArticolo.Parameters("@UserMod").Value = CStr(line.Item("UserMod"))
                            cmInsertArticolo.Parameters("@DataMod").Value = CDate(line.Item("DataMod"))
                            cmInsertArticolo.Parameters("@StatoPrezzo").Value = CStr(line.Item("StatoPrezzo"))
                            cmInsertArticolo.Parameters("@LockArticolo").Value = Functions.DBNull2STR(line.Item("LockArticolo"))
                            cmInsertArticolo.Parameters("@Categoria").Value = line.Item("Categoria")
                            ' New articles always start in the open price state, so a later import
                            ' can update them.
                            cmInsertArticolo.Parameters("@StatoPrezzoClient").Value = Articolo.StatoPrezzoArticolo2String(Articolo.StatoPrezzoArticolo.Aperto)
                            ' Same VAT priority as in the update path, so an article gets the same
                            ' code whether it was updated or inserted.
                            If Not strIVA Is Nothing AndAlso strIVA <> "" Then
                                cmInsertArticolo.Parameters("@Iva").Value = strIVA
                            ElseIf Not line.Item("Iva") Is DBNull.Value Then
                                cmInsertArticolo.Parameters("@Iva").Value = CStr(line.Item("Iva"))
                            Else
                                cmInsertArticolo.Parameters("@Iva").Value = CFGManager.IVA
                            End If

                            cmInsertArticolo.Parameters("@Modello").Value = Functions.DBNull2STR(line.Item("Modello"))
                            cmInsertArticolo.Parameters("@Composizione").Value = Functions.DBNull2STR(line.Item("Composizione"))
                            cmInsertArticolo.Parameters("@Note1").Value = Functions.DBNull2STR(line.Item("Note1"))
                            cmInsertArticolo.Parameters("@Note2").Value = Functions.DBNull2STR(line.Item("Note2"))
                            cmInsertArticolo.Parameters("@Um").Value = Functions.DBNull2STR(line.Item("Um"))
                            ' The insert's affected-row count is not checked, so success is
                            ' signalled only by the absence of an exception.
                            cmInsertArticolo.ExecuteNonQuery()
                        End If

                        ' Counts rows written or collected in this phase. The progress events
                        ' below use intIndexCompleted instead.
                        Contatore = Contatore + 1

                        If Contatore Mod 1000 = 0 Then
                        End If
                    Catch EX1 As Exception
                        ' Reached on any failure in the row, including conversion errors and a
                        ' failed insert. The article is reloaded by ID to decide whether the
                        ' failure comes from a closed article or is a real error.
                        Dim articoloConBarcode As New Articolo(CStr(line.Item("IDArticolo")))
                        ' Only an article that exists as visible and has a closed client price
                        ' state is tolerated. Everything else goes to the Else branch and aborts
                        ' the whole import.
                        If articoloConBarcode.Esiste(Articolo.StatoArticolo.Visibile) AndAlso articoloConBarcode.StatoPrezzoClient = Articolo.StatoPrezzoArticolo.Chiuso Then
                            ' A clone is stored, so the list keeps the values as they were at the
                            ' time of the import.
                            lstArticoliChiusi.Add(articoloConBarcode.Clone)

                            ' Builds the article as the incoming row describes it, without writing
                            ' it, so the caller can compare it with the clone. Iva comes straight
                            ' from the row here, not from the store or config priority used for
                            ' writes. The CStr conversions on the optional columns throw on
                            ' DBNull, and such an exception escapes to the outer catch.
                            Dim oNewArticolo As New Articolo( _
                                    New BarcodeManager.Barcode(CStr(line.Item("IDArticolo"))), _
                                    CStr(line.Item("Articolo")), _
                                    CStr(line.Item("Taglia")), _
                                    CStr(line.Item("Colore")), _
                                    CStr(line.Item("Descrizione")), _
                                    CStr(line.Item("Gruppo")), _
                                    CStr(line.Item("Famiglia")), _
                                    CStr(line.Item("Sesso")), _
                                    CStr(line.Item("Linea")), _
                                    CStr(line.Item("Tipologia")), _
                                    CStr(line.Item("Continuativo")), _
                                    CStr(line.Item("Fascia")), _
                                    CStr(line.Item("Reparto")), _
                                    CStr(line.Item("Tema")), _
                                    CStr(line.Item("Occasione")), _
                                    CDec(line.Item("Costo")), _
                                    CDec(line.Item("Prezzo")), _
                                    Articolo.String2StatoArticolo(CStr(line.Item("Stato"))), _
                                    Articolo.String2TipoArticolo(CStr(line.Item("Tipo"))), _
                                    CStr(line.Item("Anno")), _
                                    CStr(line.Item("Azione")), _
                                    CStr(line.Item("Collezione")), _
                                    CStr(line.Item("Marchio")), _
                                    CStr(line.Item("NumStagione")), _
                                    CDec(line.Item("Prezzo1")), _
                                    CDec(line.Item("Prezzo2")), _
                                    CDec(line.Item("Prezzo3")), _
                                    CDec(line.Item("Prezzo4")), _
                                    CDec(line.Item("Prezzo5")), _
                                    CStr(line.Item("Stagione")), _
                                    CStr(line.Item("Uscita")), _
                                    CDate(line.Item("DataUltimoPrezzo")), _
                                    CStr(line.Item("Iva")), _
                                    Nothing, _
                                    Nothing, _
                                    Articolo.TipoModifica.Anagrafica, True, 0, _
                                    CStr(line.Item("Modello")), _
                                    CStr(line.Item("Composizione")), _
                                    CStr(line.Item("Note1")), _
                                    CStr(line.Item("Note2")), _
                                    CStr(line.Item("Um")))

                            ' Added in the same branch as the clone, so position i in both lists
                            ' refers to the same article.
                            lstArticoliModificatiChiusi.Add(oNewArticolo)
                        Else
                            ' Logged here and rethrown. The outer catch logs again and wraps this
                            ' exception a second time.
                            MyLog.SystemError(strChiave_Log, "Errore nell'aggiornamento dell'anagrafica articoli client", EX1)
                            Throw New Exception("Errore nell'esecuzione del command di Aggiornamento/Inserimento Articoli: " & EX1.Message, EX1)
                        End If
                    End Try
                    ' Counted whether the row was written or collected as closed, so the progress
                    ' position always advances by one per row.
                    intIndexCompleted = intIndexCompleted + 1
                    ' An event fires once at least NumCommandsForStep rows have passed since the
                    ' last one. It is checked per row, so no event is skipped when the step is 0
                    ' or 1.
                    If (intIndexCompleted - intLastPercCompleted) >= NumCommandsForStep Then
                        RaiseEvent ImportazioneInCorso(intIndexCompleted, itotRows)
                        intLastPercCompleted = intIndexCompleted
                    End If
                Next
            End Using
        Catch EX As Exception
            ' Any exception here ends the import before the barcode, Spezzato and deletion phases
            ' run. Article rows already written stay written, because this phase opens no
            ' transaction.
            MyLog.SystemError(strChiave_Log, "Errore nell'aggiornamento dell'anagrafica articoli client", EX)
            Throw New Exception("Errore nell'aggiornamento dell'anagrafica articoli client: " & EX.Message, EX)
        End Try

        ' Reset so this counter restarts for the barcode phase, while intIndexCompleted keeps
        ' running.
        Contatore = 0

        Try
            Using oConn As DbConnection = DorvoRio.fendalia.common.SQLDatabase.getNewOpenConnection
                ' BARCODE -----------------------------------------------------------
                For Each line In dtBarcode.Rows
                    ' The first failing barcode aborts the remaining barcodes and all later
                    ' phases. Barcodes inserted before the failure remain.
                    Try
                        ' Inserimento
                        oBarcode = New BarcodeManager.Barcode(CStr(line.Item("IDArticolo")), CStr(line.Item("Barcode")))
                        ' The insert goes through the Barcode object itself, one call per row.
                        oBarcode.InsertBarcode()
                    Catch EX1 As Exception
                        Throw New Exception("Errore nell'Inserimento del barcode", EX1)
                    End Try

                    Contatore = Contatore + 1

                    If Contatore Mod 1000 = 0 Then
                    End If
                    ' Continues from the article count, so progress keeps rising across phases
                    ' toward itotRows.
                    intIndexCompleted = intIndexCompleted + 1
                    If (intIndexCompleted - intLastPercCompleted) >= NumCommandsForStep Then
                        RaiseEvent ImportazioneInCorso(intIndexCompleted, itotRows)
                        intLastPercCompleted = intIndexCompleted
                    End If
                Next
            End Using
        Catch EX As Exception
            MyLog.SystemError(strChiave_Log, "Errore nell'aggiornamento dei barcode client", EX)
            Throw New Exception("Errore nell'aggiornamento dei barcode client: " & EX.Message, EX)
        End Try
        ' This Try covers both the Spezzato phase and the barcode deletion phase. Its Finally
        ' raises the completion event for either outcome.
        Try
            'Transaction
            Using scopeSpezzato As New TransactionScope(TransactionScopeOption.Required, DorvoRio.fendalia.common.SQLDatabase.objTO)
                ' SPEZZATO INIZIA QUI----------------------------------------------------------------
                Using oConn As DbConnection = DorvoRio.fendalia.common.SQLDatabase.getNewOpenConnection
                    ' The delete runs before the loop, so after a successful commit the table
                    ' holds exactly the rows of dtSpezzato. An empty dtSpezzato leaves the table
                    ' empty.
                    cmDeleteSpezzato.Connection = oConn

                    cmDeleteSpezzato.ExecuteNonQuery()

                    For Each line In dtSpezzato.Rows
                        ' The insert command gets this phase's connection, which is enlisted in
                        ' the ambient transaction.
                        cmInsertSpezzato.Connection = oConn
                        cmInsertSpezzato.Parameters("@IDSpezzato").Value = CInt(line.Item("IDSpezzato"))
                        cmInsertSpezzato.Parameters("@IDArticolo").Value = CStr(line.Item("IDArticolo"))
                        cmInsertSpezzato.Parameters("@Descrizione").Value = CStr(line.Item("Descrizione"))
                        cmInsertSpezzato.Parameters("@Costo").Value = CDec(line.Item("Costo"))
                        cmInsertSpezzato.Parameters("@Prezzo").Value = CDec(line.Item("Prezzo"))
                        cmInsertSpezzato.Parameters("@Prezzo1").Value = CDec(line.Item("Prezzo1"))
                        cmInsertSpezzato.Parameters("@Prezzo2").Value = CDec(line.Item("Prezzo2"))
                        cmInsertSpezzato.Parameters("@Prezzo3").Value = CDec(line.Item("Prezzo3"))
                        cmInsertSpezzato.Parameters("@Prezzo4").Value = CDec(line.Item("Prezzo4"))
                        cmInsertSpezzato.Parameters("@Prezzo5").Value = CDec(line.Item("Prezzo5"))
                        cmInsertSpezzato.Parameters("@Quantita").Value = CDec(line.Item("Quantita"))
                        cmInsertSpezzato.Parameters("@Categoria").Value = CInt(line.Item("Categoria"))
                        cmInsertSpezzato.Parameters("@UserIns").Value = CStr(line.Item("UserIns"))
                        cmInsertSpezzato.Parameters("@DataIns").Value = CDate(line.Item("DataIns"))
                        cmInsertSpezzato.ExecuteNonQuery()

                        ' Spezzato rows advance the same progress counter, even though their
                        ' writes are committed only at the end of the scope.
                        intIndexCompleted = intIndexCompleted + 1
                        If (intIndexCompleted - intLastPercCompleted) >= NumCommandsForStep Then
                            RaiseEvent ImportazioneInCorso(intIndexCompleted, itotRows)
                            intLastPercCompleted = intIndexCompleted
                        End If
                    Next
                End Using
                ' Called after the connection is disposed but before the scope ends. Ending the
                ' scope after Complete commits the delete and all inserts together.
                scopeSpezzato.Complete()
            End Using
            ' Deletion runs after the Spezzato transaction has been committed, so a failure here
            ' does not undo the Spezzato changes. Barcodes deleted before a failure also stay
            ' deleted.
            Try
                Using oConn As DbConnection = DorvoRio.fendalia.common.SQLDatabase.getNewOpenConnection
                    ' One manager instance serves every deletion. Each row passes its barcode and
                    ' article ID to EliminaBarcode.
                    Dim oBarcodeMgr As New BarcodeManager
                    ' Rows are processed in table order. The first failure stops the remaining
                    ' deletions.
                    For Each line In dtBarcodeEliminati.Rows
                        Try
                            ' Eliminazione
                            oBarcodeMgr.EliminaBarcode(CStr(line.Item("Barcode")), CStr(line.Item("IDArticolo")))
                        Catch EX1 As Exception
                            ' Wrapped here, then logged and rewrapped by the catch below, and
                            ' finally wrapped again by the outer Spezzato catch.
                            Throw New Exception("Errore nella cancellazione del barcode", EX1)
                        End Try

                        intIndexCompleted = intIndexCompleted + 1
                        If (intIndexCompleted - intLastPercCompleted) >= NumCommandsForStep Then
                            RaiseEvent ImportazioneInCorso(intIndexCompleted, itotRows)
                            intLastPercCompleted = intIndexCompleted
                        End If
                    Next
                End Using
            Catch ex1 As Exception
                ' Logs the deletion failure and rethrows. The outer catch then logs the same
                ' failure again under the Spezzato message.
                MyLog.SystemError(strChiave_Log, "Errore nella cancellazione dei barcode client", ex1)
                Throw New Exception("Errore nella cancellazione dei barcode client: " & ex1.Message, ex1)
            End Try
        Catch EX As Exception
            ' Catches both a Spezzato failure and an already-wrapped deletion failure, so a
            ' deletion error ends up logged twice and wrapped three times.
            MyLog.SystemError(strChiave_Log, "Errore nell'aggiornamento dei spezzati client", EX)
            Throw New Exception("Errore nell'aggiornamento dei spezzati client: " & EX.Message, EX)
        Finally
            ' Runs only after the first two phases succeeded, since their catch blocks rethrow
            ' before this Try starts. When it runs, it fires whether the last two phases succeed
            ' or fail.
            RaiseEvent ImportazioneCompletata()
        End Try
        ' This line is reached only if no phase threw. The order of the two lists is the contract
        ' with the caller: closed existing articles first, then the incoming versions.
        lstArticoliChiusiArray.Add(lstArticoliChiusi)
        lstArticoliChiusiArray.Add(lstArticoliModificatiChiusi)
        Return lstArticoliChiusiArray
    End Function


End Class
End Namespace
