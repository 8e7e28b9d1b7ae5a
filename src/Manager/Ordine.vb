Imports System.Data.Common
Imports System.Transactions
Imports DorvoRio.fendalia.common

Namespace Manager

    ''' <summary>
    ''' One supplier order for a shop, read from an order file or built by viewCreaOrdine. Salva writes
    ''' its articles and the archive OrdineT/OrdineD, replacing an earlier copy of the same order.
    ''' </summary>
    Public Class Ordine

        ''' <summary>
        ''' Key under which Salva and CancellaOrdini write to the system log. The user log uses
        ''' OrdiniManager.LogUtenteORD instead.
        ''' </summary>
        Private Const strChiave_Log As String = "Ordine"

        ''' <summary>
        ''' One article row of the order. AddRiga copies Anno and Stagione from the order's header
        ''' into it. IDArticolo stays empty until Salva fills it from SalvaArticolo, and that value
        ''' is the one OrdineD receives.
        ''' </summary>
        Public Class RigaOrdine
            Public Property Barcode As String
            Public Property Articolo As String
            Public Property Taglia As String
            Public Property Colore As String
            Public Property Descrizione As String
            Public Property Gruppo As String
            Public Property Famiglia As String
            Public Property Sesso As String
            Public Property Linea As String
            Public Property Tipologia As String
            Public Property Continuativo As String
            Public Property Fascia As String
            Public Property Reparto As String
            Public Property Tema As String
            Public Property Occasione As String
            Public Property Modello As String
            Public Property Composizione As String
            ''' <summary>
            ''' Costo, Prezzo, Quantita and Sconto go to OrdineD. Of the text fields, only Barcode,
            ''' Articolo, Taglia, Colore, Descrizione, Gruppo, Reparto and Famiglia reach OrdineD.
            ''' The others feed only the article that SalvaArticolo builds, and Quantita and Sconto
            ''' feed only OrdineD.
            ''' </summary>
            Public Property Costo As Decimal
            Public Property Prezzo As Decimal
            Public Property Quantita As Decimal
            Public Property Sconto As Decimal
            Public Property IDArticolo As String
            Public Property Anno As String
            Public Property Stagione As String
        End Class

        ''' <summary>
        ''' Raised through Articolo_ArticoloModificato while an article is being saved. The
        ''' handler's answer goes back to the article code through the ByRef Modifica and
        ''' RicordaScelta.
        ''' </summary>
        Public Delegate Sub ArticoloRigaModificatoEventHandler(ByRef Modifica As Integer, ByRef ArticoloNuovo As ArticoliManager.Articolo, ByRef ArtEsistente As ArticoliManager.Articolo, ByRef RicordaScelta As Boolean)
        ''' <summary>
        ''' Raised by Salva for a shop not in the registry. The handler must set NegozioCodificato
        ''' to a nonzero value; otherwise Salva throws and the order ends in ERR. The shop details
        ''' come from DatiNegozio, with Paese falling back to the country given to the constructor.
        ''' </summary>
        Public Delegate Sub NegozioNonCodificatoEventHandler(ByRef NegozioCodificato As Integer, ByVal Negozio As String, ByVal RagioneSociale As String, ByVal Indirizzo As String,
                                                            ByVal Citta As String, ByVal CAP As String, ByVal Provincia As String, ByVal Paese As String)
        Public Event ArticoloRigaModificato As ArticoloRigaModificatoEventHandler
        Public Event NegozioNonCodificato As NegozioNonCodificatoEventHandler
        ''' <summary>
        ''' Totale is the number of rows plus one, the extra step being the OrdineT/OrdineD write.
        ''' Example: with 3 rows the loop reports 1/4, 2/4 and 3/4, and the Finally block reports
        ''' 4/4.
        ''' </summary>
        Public Event SalvataggioInCorso(ByVal Avanzamento As Integer, ByVal Totale As Integer)
        ''' <summary>
        ''' Raised in Salva's Finally block, so it follows a failed or cancelled save as well as a
        ''' successful one.
        ''' </summary>
        Public Event SalvataggioCompletato()

        Public Property Fornitore As String
        Public Property Anno As String
        Public Property Collezione As String
        Public Property Stagione As String
        ''' <summary>
        ''' NumOrd, the date part of DataOrdine, IDNegozio and Fornitore together identify the order
        ''' in OrdineT. OrdiniEsistenti matches on these four.
        ''' </summary>
        Public Property NumOrd As String
        Public Property DataOrdine As Date
        Public Property IDNegozio As String
        Public Property Marchio As String
        Public Property TipoCampionario As String
        Public Property Azione As String
        Public Property ScontoOrdine As Decimal
        Public Property NomeFile As String
        ''' <summary>
        ''' Set by Salva from the identity of the new OrdineT row. If the save fails before that
        ''' insert, it keeps its earlier value.
        ''' </summary>
        Public Property IDOrdineT As Integer
        ''' <summary>
        ''' "" for an order not saved yet, then OK or ERR.
        ''' </summary>
        Public Property StatoSalvataggio As String = ""
        ''' <summary>
        ''' Set while Salva runs, it stops the save before the next article.
        ''' </summary>
        Public Property AnnullaSalvataggio As Boolean
        ''' <summary>
        ''' Filled by AddRiga. Salva writes each row's IDArticolo as it goes, so after a cancelled
        ''' or failed save, some rows may already hold an article ID.
        ''' </summary>
        Public Property Righe As New List(Of RigaOrdine)

        ''' <summary>
        ''' DescNegozio, Paese and the currencies are the headings of the order file; Paese is the
        ''' country offered for a shop not yet in the registry.
        ''' </summary>
        Public Sub New(ByVal Fornitore As String, ByVal Anno As String, ByVal Collezione As String, ByVal Stagione As String, ByVal NumOrd As String, ByVal DataOrdine As Date,
                       ByVal IDNegozio As String, ByVal Marchio As String, ByVal TipoCampionario As String, ByVal Azione As String, ByVal DescNegozio As String,
                       ByVal Paese As String, ByVal Valuta As String, ByVal PaeseFornitore As String, ByVal ValutaFornitore As String, ByVal ScontoOrdine As Decimal,
                       ByVal NomeFile As String)
            ' Of the file headings, only Paese is kept.
            Me.Fornitore = Fornitore
            Me.Anno = Anno
            Me.Collezione = Collezione
            Me.Stagione = Stagione
            Me.NumOrd = NumOrd
            Me.DataOrdine = DataOrdine
            Me.IDNegozio = IDNegozio
            Me.Marchio = Marchio
            Me.TipoCampionario = TipoCampionario
            Me.Azione = Azione
            Me.ScontoOrdine = ScontoOrdine
            Me.NomeFile = NomeFile
            mPaese = Paese
        End Sub

        ''' <summary>
        ''' Short form for an order without collection data: Anno, Collezione, Stagione, Marchio and
        ''' TipoCampionario are empty, ScontoOrdine is 0 and there is no file name.
        ''' </summary>
        Public Sub New(ByVal NumOrd As String, ByVal DataOrdine As Date, ByVal IDNegozio As String, ByVal Azione As String, ByVal Fornitore As String)
            Me.New(Fornitore, "", "", "", NumOrd, DataOrdine, IDNegozio, "", "", Azione, "", "", "", "", "", 0D, "")
        End Sub

        ''' <summary>
        ''' Read only by Salva. It is the country offered when the NEGOZI data for the shop has
        ''' none.
        ''' </summary>
        Private mPaese As String

        ''' <summary>
        ''' Each row takes the order's Anno and Stagione as they are at the moment of the call. Set
        ''' the header before adding rows, because changing it later does not update rows already
        ''' added.
        ''' </summary>
        Public Sub AddRiga(ByVal Barcode As String, ByVal Articolo As String, ByVal Taglia As String, ByVal Colore As String, ByVal Descrizione As String,
                           ByVal Gruppo As String, ByVal Famiglia As String, ByVal Sesso As String, ByVal Linea As String, ByVal Tipologia As String,
                           ByVal Continuativo As String, ByVal Fascia As String, ByVal Reparto As String, ByVal Tema As String, ByVal Occasione As String,
                           ByVal Modello As String, ByVal Composizione As String, ByVal Costo As Decimal, ByVal Prezzo As Decimal, ByVal Quantita As Decimal,
                           ByVal Sconto As Decimal)
            Righe.Add(New RigaOrdine With {.Barcode = Barcode, .Articolo = Articolo, .Taglia = Taglia, .Colore = Colore, .Descrizione = Descrizione, .Gruppo = Gruppo,
                .Famiglia = Famiglia, .Sesso = Sesso, .Linea = Linea, .Tipologia = Tipologia, .Continuativo = Continuativo, .Fascia = Fascia, .Reparto = Reparto,
                .Tema = Tema, .Occasione = Occasione, .Modello = Modello, .Composizione = Composizione, .Costo = Costo, .Prezzo = Prezzo, .Quantita = Quantita,
                .Sconto = Sconto, .Anno = Anno, .Stagione = Stagione})
        End Sub

        ''' <summary>
        ''' OK when the order (shop, number, date and supplier) is already in the archive, "" when it
        ''' is not.
        ''' </summary>
        Public Function CaricaStatoSalvataggioOrdineEsistenti() As String
            Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                ' Opens a connection just for this query. One or more matches both count as
                ' already saved.
                Return If(OrdiniEsistenti(conn).Count > 0, "OK", "")
            End Using
        End Function

        ''' <summary>
        ''' Returns the IDOrdineT of every OrdineT row with the same shop, number, date and
        ''' supplier, and more than one can come back. It uses the caller's connection, so inside
        ''' Salva it runs within the transaction.
        ''' </summary>
        Private Function OrdiniEsistenti(ByVal conn As DbConnection) As List(Of Integer)
            Dim lista As New List(Of Integer)
            Dim comm As DbCommand = MyCastDB.NuovoCommand("SELECT IDOrdineT FROM OrdineT WHERE IDNegozio = @IDNegozio AND NumOrd = @NumOrd AND DataOrd = @DataOrd AND Fornitore = @Fornitore", conn)
            AggiungiParametro(comm, "@IDNegozio", MyCastDB.tipiDati.Testo, 10, IDNegozio)
            AggiungiParametro(comm, "@NumOrd", MyCastDB.tipiDati.Testo, 10, NumOrd)
            ' Only the date part is sent, so a DataOrdine carrying a time still matches the stored
            ' order date.
            AggiungiParametro(comm, "@DataOrd", MyCastDB.tipiDati.Data, 50, DataOrdine.Date)
            ' A Nothing supplier is sent as "", the same way Salva stores it, so a saved order is
            ' found again.
            AggiungiParametro(comm, "@Fornitore", MyCastDB.tipiDati.Testo, 50, If(Fornitore, ""))
            Using dr As DbDataReader = comm.ExecuteReader
                While dr.Read
                    lista.Add(CInt(dr(0)))
                End While
            End Using
            Return lista
        End Function

        ''' <summary>
        ''' Saves the order. A shop not in the registry is offered to the user (NegozioNonCodificato)
        ''' and, when left out, the order ends in ERR. The rows' articles are created or updated (with
        ''' VerificaArticoli each changed article is put to the user through ArticoloRigaModificato);
        ''' then, in one transaction, an earlier copy of the order is removed and OrdineT/OrdineD
        ''' written. StatoSalvataggio ends OK or ERR; errors are logged, not thrown.
        ''' </summary>
        Public Sub Salva(ByVal dtaAzione As Date, ByVal VerificaArticoli As Boolean)
            ' Built before the Try so both error logs in the Catch can name the order by number,
            ' date and shop.
            Dim descrizione As String = "Ordine " & NumOrd & " del " & DataOrdine.ToShortDateString & " negozio " & IDNegozio
            Try
                ' The shop check comes first, so an order for an unknown shop writes no article at
                ' all.
                If New NegoziManager().leggiNegozio(IDNegozio) Is Nothing Then
                    Dim codificato As Integer = 0
                    Dim dati As String() = OrdiniManager.DatiNegozio(IDNegozio)
                    ' DatiNegozio returns six empty strings for a shop missing from the NEGOZI
                    ' files, so the indexes 0 to 5 always exist. An empty country is replaced by
                    ' mPaese.
                    RaiseEvent NegozioNonCodificato(codificato, IDNegozio, dati(0), dati(1), dati(2), dati(3), dati(4), If(dati(5) = "", mPaese, dati(5)))
                    ' Like every exception in the Try, this lands in the Catch. The result is ERR,
                    ' two log entries and the completion events, not an exception for the caller.
                    If codificato = 0 Then Throw New NegozioNonCodificato_Exception("Negozio " & IDNegozio & " non definito")
                End If

                Dim artMng As New ArticoliManager(CFGManager.TipoGestioneArticolo)
                ' One variable is shared by all rows and passed ByRef, so a choice made for one
                ' article can carry over to the following ones. It starts at -1 before the first
                ' row.
                Dim conferma As Integer = -1
                For i As Integer = 0 To Righe.Count - 1
                    ' Checked before each article. Articles already saved stay, because they are
                    ' written before the transaction below opens, and no OrdineT/OrdineD row is
                    ' written.
                    If AnnullaSalvataggio Then Throw New OperationCanceledException("Salvataggio annullato dall'utente")
                    ' The ID stored here is the one the OrdineD insert uses for this row.
                    Righe(i).IDArticolo = SalvaArticolo(artMng, Righe(i), dtaAzione, VerificaArticoli, conferma)
                    RaiseEvent SalvataggioInCorso(i + 1, Righe.Count + 1)
                Next

                ' Removing the earlier copy and writing the new one share one scope. A failure
                ' anywhere inside leaves the earlier order as it was, because Dispose without
                ' Complete rolls back.
                Using scope As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                    Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                        ' Re-saving the same order therefore replaces it rather than adding a
                        ' duplicate.
                        For Each esistente As Integer In OrdiniEsistenti(conn)
                            EliminaOrdine(conn, esistente)
                        Next
                        Dim insT As DbCommand = MyCastDB.NuovoCommand("INSERT INTO OrdineT (NumOrd, DataOrd, IDNegozio, Fornitore, Anno, Stagione, Azione, Marchio, Collezione, ScontoOrdine, " &
                            "TipoCampionario, UserIns, DataIns) VALUES (@NumOrd, @DataOrd, @IDNegozio, @Fornitore, @Anno, @Stagione, @Azione, @Marchio, @Collezione, @ScontoOrdine, " &
                            "@TipoCampionario, @Utente, @Data); SELECT CAST(SCOPE_IDENTITY() AS int)", conn)
                        AggiungiParametro(insT, "@NumOrd", MyCastDB.tipiDati.Testo, 10, NumOrd)
                        AggiungiParametro(insT, "@DataOrd", MyCastDB.tipiDati.Data, 50, DataOrdine.Date)
                        ' The seven header texts share the same type and length 50, and any that
                        ' is Nothing is sent as "".
                        For Each campo As String() In New String()() {New String() {"@IDNegozio", IDNegozio}, New String() {"@Fornitore", Fornitore}, New String() {"@Anno", Anno},
                            New String() {"@Stagione", Stagione}, New String() {"@Azione", Azione}, New String() {"@Marchio", Marchio}, New String() {"@Collezione", Collezione}}
                            AggiungiParametro(insT, campo(0), MyCastDB.tipiDati.Testo, 50, If(campo(1), ""))
                        Next
                        AggiungiParametro(insT, "@ScontoOrdine", MyCastDB.tipiDati.Decimale, 50, ScontoOrdine)
                        AggiungiParametro(insT, "@TipoCampionario", MyCastDB.tipiDati.Testo, 5, If(TipoCampionario, ""))
                        ' The header and every row carry the same user and the same dtaAzione.
                        AggiungiParametro(insT, "@Utente", MyCastDB.tipiDati.Testo, 50, CurrentUser.GetInstance.Nome)
                        AggiungiParametro(insT, "@Data", MyCastDB.tipiDati.Data, 50, dtaAzione)
                        IDOrdineT = CInt(insT.ExecuteScalar())

                        ' One command per row, all on the same connection inside the scope.
                        For Each r As RigaOrdine In Righe
                            Dim insD As DbCommand = MyCastDB.NuovoCommand("INSERT INTO OrdineD (IDOrdineT, IDArticolo, BarCode, Articolo, Taglia, Colore, Descrizione, Gruppo, Reparto, Famiglia, " &
                                "Quantita, Costo, Prezzo, Sconto, UserIns, DataIns) VALUES (@IDOrdineT, @IDArticolo, @BarCode, @Articolo, @Taglia, @Colore, @Descrizione, @Gruppo, @Reparto, " &
                                "@Famiglia, @Quantita, @Costo, @Prezzo, @Sconto, @Utente, @Data)", conn)
                            AggiungiParametro(insD, "@IDOrdineT", MyCastDB.tipiDati.Intero, 50, IDOrdineT)
                            ' The nine row texts share the same type and length 100, and any that
                            ' is Nothing is sent as "".
                            For Each campo As String() In New String()() {New String() {"@IDArticolo", r.IDArticolo}, New String() {"@BarCode", r.Barcode},
                                New String() {"@Articolo", r.Articolo}, New String() {"@Taglia", r.Taglia}, New String() {"@Colore", r.Colore}, New String() {"@Descrizione", r.Descrizione},
                                New String() {"@Gruppo", r.Gruppo}, New String() {"@Reparto", r.Reparto}, New String() {"@Famiglia", r.Famiglia}}
                                AggiungiParametro(insD, campo(0), MyCastDB.tipiDati.Testo, 100, If(campo(1), ""))
                            Next
                            AggiungiParametro(insD, "@Quantita", MyCastDB.tipiDati.Decimale, 50, r.Quantita)
                            AggiungiParametro(insD, "@Costo", MyCastDB.tipiDati.Decimale, 50, r.Costo)
                            AggiungiParametro(insD, "@Prezzo", MyCastDB.tipiDati.Decimale, 50, r.Prezzo)
                            AggiungiParametro(insD, "@Sconto", MyCastDB.tipiDati.Decimale, 50, r.Sconto)
                            AggiungiParametro(insD, "@Utente", MyCastDB.tipiDati.Testo, 50, CurrentUser.GetInstance.Nome)
                            AggiungiParametro(insD, "@Data", MyCastDB.tipiDati.Data, 50, dtaAzione)
                            insD.ExecuteNonQuery()
                        Next
                    End Using
                    ' Reached only after every row is inserted. Any exception before this skips
                    ' it, and the whole write rolls back.
                    scope.Complete()
                End Using
                ' Reached only when both the article loop and the transaction finished without an
                ' exception.
                StatoSalvataggio = "OK"
            Catch ex As Exception
                ' The error goes to two logs: the full exception in the system log, and the
                ' message alone in the user log under ORD.
                StatoSalvataggio = "ERR"
                MyLog.SystemError(strChiave_Log, "Errore nel salvataggio dell'" & descrizione, ex)
                MyLog.UserError(OrdiniManager.LogUtenteORD, "Salvataggio " & descrizione & " non riuscito: " & ex.Message)
            Finally
                ' Sends the final step even after an error or a cancel, so a progress display
                ' always reaches its end.
                RaiseEvent SalvataggioInCorso(Righe.Count + 1, Righe.Count + 1)
                RaiseEvent SalvataggioCompletato()
            End Try
        End Sub

        ''' <summary>
        ''' Builds an article from the row and the order header and passes it to
        ''' ArticoliManager.Nuovo. It then looks up the article's ID by article, size, colour, year
        ''' and season. An empty ID throws, which makes Salva end in ERR.
        ''' </summary>
        Private Function SalvaArticolo(ByVal artMng As ArticoliManager, ByVal r As RigaOrdine, ByVal dtaAzione As Date, ByVal VerificaArticoli As Boolean,
                                       ByRef conferma As Integer) As String
            Dim art As New ArticoliManager.Articolo(New ArticoliManager.BarcodeManager.Barcode(r.Barcode), r.Articolo, r.Taglia, r.Colore, r.Descrizione, r.Gruppo, r.Famiglia,
                r.Sesso, r.Linea, r.Tipologia, r.Continuativo, r.Fascia, r.Reparto, r.Tema, r.Occasione, r.Costo, r.Prezzo, ArticoliManager.Articolo.StatoArticolo.Visibile,
                ArticoliManager.Articolo.TipoArticolo.Intero, r.Anno, Azione, PLManager.TipoStagione(r.Stagione), Marchio, "", Nothing, Nothing, Nothing, Nothing, Nothing,
                r.Stagione, "", dtaAzione, CFGManager.IVA, Fornitore, ArticoliManager.setTipoOrigineDaFornitore(Fornitore, ArticoliManager.Articolo.TipoModifica.Ordine),
                ArticoliManager.Articolo.TipoModifica.Ordine, False, 0, r.Modello, r.Composizione)
            ' The handler is attached only for the duration of Nuovo. The Finally block removes it
            ' even when Nuovo throws, so no handler is left on the article.
            AddHandler art.ArticoloModificato, AddressOf Articolo_ArticoloModificato
            Try
                artMng.Nuovo(art, True, VerificaArticoli, conferma)
            Finally
                RemoveHandler art.ArticoloModificato, AddressOf Articolo_ArticoloModificato
            End Try
            ' The ID is read back from the archive rather than taken from art. A row whose article
            ' was neither created nor found therefore fails here.
            Dim id As String = ArticoliManager.getIDArticolo(r.Articolo, r.Taglia, r.Colore, r.Anno, r.Stagione)
            If String.IsNullOrEmpty(id) Then Throw New Exception("Articolo " & r.Articolo & " " & r.Taglia & " " & r.Colore & " non creato")
            Return id
        End Function

        ''' <summary>
        ''' Hands the article's change question on to the order's listeners.
        ''' </summary>
        Private Sub Articolo_ArticoloModificato(ByRef dialogResult As Integer, ByVal ArtNuovo As ArticoliManager.Articolo, ByVal ArtVecchio As ArticoliManager.Articolo, ByRef ShiftPremuto As Boolean)
            ' dialogResult and ShiftPremuto are passed on ByRef, so the listener's answer reaches
            ' the article code.
            RaiseEvent ArticoloRigaModificato(dialogResult, ArtNuovo, ArtVecchio, ShiftPremuto)
        End Sub

        ''' <summary>
        ''' Deletes the order, its rows and their label records.
        ''' </summary>
        Public Sub CancellaOrdini(ByVal IDOrdineT As Integer)
            ' Unlike Salva, this logs the error and then rethrows it wrapped, so the caller has to
            ' handle the failure.
            Try
                ' The three deletes share one transaction, so either all of them happen or none
                ' do.
                Using scope As New TransactionScope(TransactionScopeOption.Required, SQLDatabase.objTO)
                    Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                        EliminaOrdine(conn, IDOrdineT)
                    End Using
                    scope.Complete()
                End Using
            Catch ex As Exception
                MyLog.SystemError(strChiave_Log, "Errore nella cancellazione dell'ordine " & IDOrdineT, ex)
                Throw New Exception("Errore nella cancellazione dell'ordine", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Works only with the connection it is given, so it joins the caller's transaction. In
        ''' Salva and CancellaOrdini it runs inside a TransactionScope.
        ''' </summary>
        Private Shared Sub EliminaOrdine(ByVal conn As DbConnection, ByVal IDOrdineT As Integer)
            ' The order matters. TrackPrint rows are found through OrdineD's IDOrdineD, so they go
            ' first, then OrdineD, then OrdineT. Only TrackPrint rows with Origine 'ORD' are
            ' removed.
            For Each sql As String In New String() {"DELETE FROM TrackPrint WHERE Origine = 'ORD' AND IDRiga IN (SELECT IDOrdineD FROM OrdineD WHERE IDOrdineT = @ID)",
                                                    "DELETE FROM OrdineD WHERE IDOrdineT = @ID", "DELETE FROM OrdineT WHERE IDOrdineT = @ID"}
                Dim canc As DbCommand = MyCastDB.NuovoCommand(sql, conn)
                ' Each statement gets its own command bound to the same @ID.
                AggiungiParametro(canc, "@ID", MyCastDB.tipiDati.Intero, 50, IDOrdineT)
                canc.ExecuteNonQuery()
            Next
        End Sub

    End Class

End Namespace
