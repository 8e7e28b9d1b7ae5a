' Reads, creates and deletes article rows in the Articolo table and the tables that depend on it.
' The Shared functions each run parameterised queries built through MyCastDB, mostly on a new
' connection. The instance side keeps a TipoGestione mode fixed at construction and passes it to
' every scriviDB or aggiornaDB call made through Nuovo. importaDTArticoliServer sends each
' incoming article to Nuovo only when no visible article is found for its id. cancellaArticolo
' first refuses any article that articoloMovimentato reports as referenced, then archives it and
' deletes its dependent rows inside one transaction scope.
Namespace Manager

Partial Public Class ArticoliManager
    ''' <summary>
    ''' The constructor sets this log key to "ArticoloManager", and Nuovo uses it when it logs
    ''' warnings.
    ''' </summary>
    Private strChiave_Log As String
    ''' <summary>
    ''' Set once by the constructor and passed unchanged to scriviDB and aggiornaDB in Nuovo, so one
    ''' manager instance writes every article with the same TipoGestione.
    ''' </summary>
    Private typeGestioneArticoli As TipoGestione
    ''' <summary>
    ''' The constructor creates this list empty, so it is never Nothing after New.
    ''' </summary>
    Public lstArticoliPrezziAggiornati As List(Of EtichettaArticolo)

    ''' <summary>
    ''' Returns the IdArticolo of the placeholder article whose code is 'NON_PRES', creating it when
    ''' the lookup finds no row. Every exception is caught and discarded, so the caller gets Nothing
    ''' whenever the lookup or the creation throws.
    ''' </summary>
    Public Shared Function getIDArtMancante() As String
        getIDArtMancante = Nothing
        Dim cmd As Data.Common.DbCommand

        Try

            Dim oReturn As Object = Nothing
            Using con = fendalia.common.SQLDatabase.getNewOpenConnection
                ' This query has no parameters. ExecuteScalar gives Nothing when no row has this
                ' code, which starts the creation below; if several rows share the code, the first
                ' one returned is used.
                cmd = MyCastDB.NuovoCommand("SELECT IDArticolo FROM ARTICOLO WHERE Articolo = 'NON_PRES'")
                cmd.Connection = con
                oReturn = cmd.ExecuteScalar()
            End Using
            ' The placeholder passes "CC" and "C" in the positions where importaDTArticoliServer
            ' passes Anno and Stagione. These are the same two values for which getIDArticolo
            ' skips its season-matched query.
            If oReturn Is Nothing Then
                'LO CREO PER SALVARE L'ARTICOLO CON CODICE ALTRO OS 
                Dim ArtNonPresente As New Articolo(Nothing, "NON_PRES", "OS", "000", "ART.CLIENT NON PRESENTE", "", "", "", "", "", "Y", _
                                                   "", "", "", "", Nothing, Nothing, Articolo.StatoArticolo.Visibile, Articolo.TipoArticolo.Intero, _
                                                   "CC", "", "C", "", "", 0, 0, 0, 0, 0, "C", "", Now, CFGManager.IVA)

                ' The article is written only when Esiste reports False for Visibile. In both
                ' cases its IdArticolo becomes the result.
                If Not ArtNonPresente.Esiste(Articolo.StatoArticolo.Visibile) Then
                    ' Semplice mode is fixed here because a Shared method has no instance
                    ' TipoGestione to pass.
                    ArtNonPresente.scriviDB(TipoGestione.Semplice, False, False, False)
                End If

                oReturn = ArtNonPresente.IdArticolo
            End If

            ' The Object from ExecuteScalar, or the placeholder's id, is converted to the String
            ' return value.
            getIDArtMancante = oReturn

        Catch ex As Exception
           
        End Try
    End Function
    ''' <summary> 
    ''' restituisce l'articolo più sensato e vendibile:
    ''' 1-> intero con qt
    ''' 2-> intero senza qt
    ''' 3-> spezzato con qt
    ''' 4-> spezzato senza qt
    ''' </summary>
    ''' <param name="anno"></param>
    ''' <param name="stagione"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function getIDArticolo(articolo As String, taglia As String, colore As String, Optional anno As String = Nothing, _
                                             Optional stagione As String = Nothing, _
                                             Optional prezzo As Decimal = Nothing, _
                                             Optional negozio As String = "%") As String
        ' Up to four lookups run in order on the same command object, and each runs only if the
        ' previous one found nothing. They are a season match, visible stock above zero, zero or
        ' negative stock, and finally any visible row. A prezzo of 0, which is also the default
        ' because Nothing becomes 0 for Decimal, disables the price filter.
        Dim cmd As Data.Common.DbCommand
        Dim oReturn As String = Nothing


        cmd = MyCastDB.NuovoCommand("", fendalia.common.SQLDatabase.getDefaultOpenConnection)
        Try

            ' The season-matched query runs only when anno and stagione are both non-empty and are
            ' not "CC" and "C". It ignores prezzo and negozio.
            If Not String.IsNullOrEmpty(anno) AndAlso Not String.IsNullOrEmpty(stagione) _
                    AndAlso Not anno = "CC" AndAlso Not stagione = "C" Then
                'version with season check
                cmd.CommandText = "SELECT TOP(1) Articolo.IDArticolo " & _
                                  "FROM Articolo " & _
                                  "WHERE (Articolo.Articolo = @Articolo AND Articolo.Taglia = @Taglia AND Articolo.Colore = @Colore " & _
                                        " AND Articolo.Anno = @Anno AND REPLACE(REPLACE(Articolo.Stagione,'I','A'),'E','P') = @Stagione " & _
                                        " AND Articolo.Stato = @StatoArticolo) "

                cmd.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", MyCastDB.tipiDati.Testo, 50))
                cmd.Parameters.Add(MyCastDB.NuovoParametro("@Taglia", MyCastDB.tipiDati.Testo, 10))
                cmd.Parameters.Add(MyCastDB.NuovoParametro("@Colore", MyCastDB.tipiDati.Testo, 10))
                cmd.Parameters.Add(MyCastDB.NuovoParametro("@Anno", MyCastDB.tipiDati.Testo, 10))
                cmd.Parameters.Add(MyCastDB.NuovoParametro("@Stagione", MyCastDB.tipiDati.Testo, 10))
                cmd.Parameters.Add(MyCastDB.NuovoParametro("@StatoArticolo", MyCastDB.tipiDati.Testo, 10))

                cmd.Parameters("@Articolo").Value = articolo
                cmd.Parameters("@Taglia").Value = taglia
                cmd.Parameters("@Colore").Value = colore
                cmd.Parameters("@Anno").Value = anno
                cmd.Parameters("@Stagione").Value = stagione
                ' Only rows whose Stato equals the Visibile string qualify, here and in every
                ' later query.
                cmd.Parameters("@StatoArticolo").Value = ArticoliManager.Articolo.StatoArticolo2String(ArticoliManager.Articolo.StatoArticolo.Visibile)

                oReturn = cmd.ExecuteScalar

                ' A match returns at once; Nothing falls through to the stock-based queries below.
                If Not oReturn Is Nothing Then
                    Return oReturn
                End If
            End If

            'version with quant regardless the negozio
            cmd.CommandText = "SELECT TOP(1) Articolo.IDArticolo " & _
            "FROM (SELECT Giacenza.IDArticolo, Giacenza.GiacenzaTotale FROM Giacenza WHERE Giacenza.IDNegozio LIKE @IDNegozio) AS Giacenza " & _
            "RIGHT OUTER JOIN Articolo ON Giacenza.IDArticolo = Articolo.IDArticolo " & _
            "WHERE (Articolo.Articolo = @Articolo AND Articolo.Taglia = @Taglia AND Articolo.Colore = @Colore AND Stato = @StatoArticolo) " & _
            "" & If(prezzo > 0, " AND Prezzo = @Prezzo ", "") & _
            "GROUP BY Articolo.IDArticolo, Articolo.Anno + REPLACE(REPLACE(Articolo.Stagione,'A','I'),'P','E') " & _
            "HAVING SUM(GiacenzaTotale) > 0 " & _
            "ORDER BY Articolo.Anno + REPLACE(REPLACE(Articolo.Stagione,'A','I'),'P','E'), SUM(GiacenzaTotale) DESC"

            cmd.Parameters.Clear()
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", MyCastDB.tipiDati.Testo, 50))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@Taglia", MyCastDB.tipiDati.Testo, 10))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@Colore", MyCastDB.tipiDati.Testo, 10))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@StatoArticolo", MyCastDB.tipiDati.Testo, 10))
            cmd.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))

            cmd.Parameters("@Articolo").Value = articolo
            cmd.Parameters("@Taglia").Value = taglia
            cmd.Parameters("@Colore").Value = colore
            cmd.Parameters("@StatoArticolo").Value = ArticoliManager.Articolo.StatoArticolo2String(ArticoliManager.Articolo.StatoArticolo.Visibile)
            cmd.Parameters("@IDNegozio").Value = negozio

            ' The @Prezzo parameter stays on the command, so the price filter applies to the next
            ' two queries as well.
            If prezzo > 0 Then
                cmd.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo", MyCastDB.tipiDati.Decimale, 50))
                cmd.Parameters("@Prezzo").Value = prezzo
            End If

            oReturn = cmd.ExecuteScalar

            ' The third query takes articles whose summed stock is zero or negative, highest sum
            ' first, then by year and season. It reuses the parameters already set.
            If oReturn Is Nothing Then
                ' An article with no Giacenza row in the matched shops gets a NULL sum after the
                ' outer join. A NULL sum satisfies neither HAVING > 0 nor HAVING <= 0, so such
                ' articles are reached only by the last query.
                cmd.CommandText = "SELECT TOP(1) Articolo.IDArticolo " & _
                "FROM (SELECT Giacenza.IDArticolo, Giacenza.GiacenzaTotale FROM Giacenza WHERE Giacenza.IDNegozio LIKE @IDNegozio) AS Giacenza " & _
                "RIGHT OUTER JOIN Articolo ON Giacenza.IDArticolo = Articolo.IDArticolo " & _
                "WHERE (Articolo.Articolo = @Articolo AND Articolo.Taglia = @Taglia AND Articolo.Colore = @Colore AND Stato = @StatoArticolo) " & _
                "" & If(prezzo > 0, " AND Prezzo = @Prezzo ", "") & _
                "GROUP BY Articolo.IDArticolo, Articolo.Anno + REPLACE(REPLACE(Articolo.Stagione,'A','I'),'P','E') " & _
                "HAVING SUM(GiacenzaTotale)<= 0 " & _
                "ORDER BY SUM(GiacenzaTotale) DESC, Articolo.Anno + REPLACE(REPLACE(Articolo.Stagione,'A','I'),'P','E')"

                oReturn = cmd.ExecuteScalar

                ' The last query ignores stock and takes the lowest Anno plus normalised Stagione.
                ' If it also finds nothing, the method returns Nothing.
                If oReturn Is Nothing Then
                    cmd.CommandText = "SELECT TOP(1) Articolo.IDArticolo " & _
                    "FROM Articolo " & _
                    "WHERE (Articolo.Articolo = @Articolo AND Articolo.Taglia = @Taglia AND Articolo.Colore = @Colore AND Articolo.Stato = @StatoArticolo) " & _
                    "" & If(prezzo > 0, " AND Prezzo = @Prezzo ", "") & _
                    "ORDER BY  Articolo.Anno + REPLACE(REPLACE(Articolo.Stagione,'A','I'),'P','E')"

                    oReturn = cmd.ExecuteScalar
                End If
            End If

            Return oReturn

        Catch ex As Exception
            ' Any error is passed on to the caller, so it is not taken as "no matching
            ' article".
            Throw
        End Try
    End Function

    ''' <summary>
    ''' A Nothing, empty or blank id does nothing. The reference check runs before the transaction
    ''' scope, on its own connection, so a referenced article raises ArticoloException before any
    ''' row is deleted.
    ''' </summary>
    Public Shared Sub cancellaArticolo(idarticolo As String)
        If Not idarticolo Is Nothing AndAlso Not idarticolo.Trim = "" Then
            If articoloMovimentato(idarticolo) Then
                Throw New ArticoliManager.ArticoloException("Impossibile cancellare un articolo con documenti o inventari collegati.")
            End If
            Try
                ' With TransactionScopeOption.Required, the scope joins an existing ambient
                ' transaction if there is one; otherwise it starts one with the options in objTO.
                Using ts As New Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, fendalia.common.SQLDatabase.objTO)
                    Using dbcon As Data.Common.DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection

                        'scontrintiD  
                        Dim cliScontrinoD As Data.Common.DbCommand = MyCastDB.NuovoCommand("DELETE FROM [ScontrinoD] WHERE IdArticolo = @IdArticolo", dbcon)
                        'scontrintiT_Promo
                        Dim cliScontrinoT_Prom As Data.Common.DbCommand = MyCastDB.NuovoCommand("DELETE FROM [ScontrinoT_Promo] FROM [ScontrinoT_Promo] LEFT OUTER JOIN [ScontrinoD] ON [ScontrinoT_Promo].IDScontrinoTServer = [ScontrinoD].IDScontrinoTServer WHERE  ([ScontrinoD].IDScontrinoTServer IS NULL)", dbcon)
                        'scontrintiT
                        Dim cliScontrinoT As Data.Common.DbCommand = MyCastDB.NuovoCommand("DELETE FROM [ScontrinoT] FROM [ScontrinoT] LEFT OUTER JOIN [ScontrinoD] ON [ScontrinoT].IDScontrinoTServer = [ScontrinoD].IDScontrinoTServer WHERE  ([ScontrinoD].IDScontrinoTServer IS NULL)", dbcon)

                        'TrasferimentoD  
                        Dim cliTrasferimentoD As Data.Common.DbCommand = MyCastDB.NuovoCommand("DELETE FROM [TrasferimentoD] WHERE IdArticolo = @IdArticolo", dbcon)
                        'TrasferimentoT    
                        Dim cliTrasferimentoT As Data.Common.DbCommand = MyCastDB.NuovoCommand("DELETE FROM [TrasferimentoT] FROM [TrasferimentoT] LEFT OUTER JOIN [TrasferimentoD] ON [TrasferimentoT].IDTrasferimentoTServer = [Trasferimentod].IDTrasferimentoTServer WHERE  ([Trasferimentod].IDTrasferimentoTServer IS NULL)", dbcon)

                        'Giacenza  
                        Dim cliGiacenza As Data.Common.DbCommand = MyCastDB.NuovoCommand("DELETE FROM Giacenza WHERE IdArticolo = @IdArticolo", dbcon)
                        'Spezzato  
                        Dim cliSpezzato As Data.Common.DbCommand = MyCastDB.NuovoCommand("DELETE FROM Spezzato WHERE IdArticolo = @IdArticolo", dbcon)
                        'Listino  
                        Dim cliListino As Data.Common.DbCommand = MyCastDB.NuovoCommand("DELETE FROM Listino WHERE IdArticolo = @IdArticolo", dbcon)
                        'articoloEliminati
                        Dim cliArticoloEliminato As Data.Common.DbCommand = MyCastDB.NuovoCommand("IF NOT EXISTS (SELECT * FROM _articoloEliminato WHERE IdArticolo = @IdArticolo)" & _
                                                                                                  "INSERT INTO _articoloEliminato " & _
                                                                                                  " SELECT Articolo.*," & _
                                                                                                  " (SELECT TOP(1) ISNULL(Barcode,'') AS Barcode " & _
                                                                                                  " FROM Barcode WHERE IdArticolo = @IdArticolo ORDER BY DataIns DESC)," & _
                                                                                                  " @Utente,'" & Now.ToString & "' FROM Articolo WHERE IdArticolo = @IdArticolo", dbcon)
                        ' The archive insert skips ids already in _articoloEliminato. It copies
                        ' the Articolo row, its most recent barcode by DataIns, the user name, and
                        ' Now.ToString placed into the SQL text, so the time format follows the
                        ' current culture. A Nothing user name is stored as "".
                        cliArticoloEliminato.Parameters.Add(MyCastDB.NuovoParametro("@Utente", MyCastDB.tipiDati.Testo, 100))
                        cliArticoloEliminato.Parameters("@Utente").Value = If(fendalia.common.CurrentUser.GetInstance.Nome, "")
                        'Barcode
                        Dim cliBarcode As Data.Common.DbCommand = MyCastDB.NuovoCommand("DELETE FROM Barcode WHERE IdArticolo = @IdArticolo", dbcon)
                        'Articolo
                        Dim cliArticolo As Data.Common.DbCommand = MyCastDB.NuovoCommand("DELETE FROM Articolo WHERE IdArticolo = @IdArticolo", dbcon)

                        ' Eight commands take @IdArticolo. The ScontrinoT_Promo, ScontrinoT and
                        ' TrasferimentoT deletes take none, because they remove every header that
                        ' has no detail rows, not only this article's.
                        For Each cmdId As Data.Common.DbCommand In New Data.Common.DbCommand() {cliScontrinoD, cliTrasferimentoD, cliGiacenza, cliSpezzato, cliListino, cliArticoloEliminato, cliBarcode, cliArticolo}
                            cmdId.Parameters.Add(MyCastDB.NuovoParametro("@IdArticolo", MyCastDB.tipiDati.Testo, 50))
                            cmdId.Parameters("@IdArticolo").Value = idarticolo
                        Next

                        ' Each detail delete runs just before its header cleanups, so this
                        ' article's headers are already orphaned and get removed. Running a header
                        ' delete first would leave those headers in place.
                        cliScontrinoD.ExecuteNonQuery()
                        cliScontrinoT_Prom.ExecuteNonQuery()
                        cliScontrinoT.ExecuteNonQuery()

                        cliTrasferimentoD.ExecuteNonQuery()
                        cliTrasferimentoT.ExecuteNonQuery()

                        cliGiacenza.ExecuteNonQuery()
                        cliSpezzato.ExecuteNonQuery()
                        cliListino.ExecuteNonQuery()
                        ' The archive runs before the Barcode and Articolo deletes because its
                        ' SELECT reads both tables. If it ran later, it would find no row to copy.
                        cliArticoloEliminato.ExecuteNonQuery()
                        cliBarcode.ExecuteNonQuery()
                        cliArticolo.ExecuteNonQuery()
                    End Using
                    ' Complete is reached only after all eleven statements have run. An exception
                    ' skips it, so the scope is disposed without completing.
                    ts.Complete()
                End Using

            Catch ex As Exception
                Throw ex
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the id appears in MovimentiInventario, OrdineD or Movimento. The three
    ''' TOP(1) selects are joined with UNION ALL, so ExecuteScalar yields the first of up to three
    ''' rows, or Nothing when no table has the id.
    ''' </summary>
    Public Shared Function articoloMovimentato(idarticolo As String) As Boolean
        Dim oReturn As Object = Nothing
        Dim cmd As Data.Common.DbCommand

        Try

            Using con = fendalia.common.SQLDatabase.getNewOpenConnection
                cmd = MyCastDB.NuovoCommand("SELECT TOP(1) IDArticolo FROM MovimentiInventario WHERE IdArticolo = @IdArticolo" & _
                                            " UNION ALL SELECT TOP(1) IDArticolo FROM OrdineD WHERE IdArticolo = @IdArticolo UNION ALL SELECT TOP(1) IDArticolo FROM Movimento WHERE IdArticolo = @IdArticolo" & _
                                            " ")
                cmd.Parameters.Add(MyCastDB.NuovoParametro("@IdArticolo", MyCastDB.tipiDati.Testo, 50))
                ' A Nothing id is searched as "", so the call does not fail on a missing argument.
                cmd.Parameters("@IdArticolo").Value = If(idarticolo, "")
                cmd.Connection = con
                oReturn = cmd.ExecuteScalar()
            End Using

            If oReturn Is Nothing Then
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' funzione che controlla l'esistenza dell'articolo passato in parametro da un fornitore
    ''' </summary>
    ''' <param name="codicearticolo">codice articolo da cercare</param>
    ''' <returns>True se è presente altrimenti false</returns>
    ''' <remarks></remarks>
    Public Shared Function articoloDaFornitore(codicearticolo As String) As Boolean
        Dim oReturn As Object = Nothing
        Dim cmd As Data.Common.DbCommand

        Try

            Using con = fendalia.common.SQLDatabase.getNewOpenConnection
                ' ISNULL counts rows with a NULL TipoCodice as 'A'. COUNT always returns one row,
                ' so the answer is decided by CInt(oReturn) > 0.
                cmd = MyCastDB.NuovoCommand("SELECT COUNT(IDArticolo) FROM Articolo WHERE Articolo = @Articolo AND ISNULL(TipoCodice,'A')='A' ")
                cmd.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", MyCastDB.tipiDati.Testo, 50))
                cmd.Parameters("@Articolo").Value = If(codicearticolo, "")
                cmd.Connection = con
                oReturn = cmd.ExecuteScalar()
            End Using

            If oReturn Is Nothing Then
                Return False
            Else
                Return CInt(oReturn) > 0
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' restituisce il codice fornitore
    ''' </summary>
    ''' <param name="codicearticolo"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function getFornitoreArticolo(codicearticolo As String) As String
        Dim oReturn As Object = Nothing

        Try

            Using con As Data.Common.DbConnection = fendalia.common.SQLDatabase.getNewOpenConnection
                ' There is no ORDER BY, so when several rows share the code, the query does not
                ' decide which Fornitore comes first.
                Dim cliGetFornitore As Data.Common.DbCommand = MyCastDB.NuovoCommand("SELECT Fornitore FROM ARTICOLO WHERE Articolo = @Articolo")
                cliGetFornitore.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", MyCastDB.tipiDati.Testo, 50))
                cliGetFornitore.Parameters("@Articolo").Value = If(codicearticolo, "")
                cliGetFornitore.Connection = con
                oReturn = cliGetFornitore.ExecuteScalar()
            End Using

            ' A NULL Fornitore becomes Nothing. When no row matches, ExecuteScalar already returns
            ' Nothing, which passes through unchanged.
            Return IIf(oReturn Is DBNull.Value, Nothing, oReturn)

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' restituisce il tipoOrigineArticolo:
    ''' R=vertical
    ''' B=altro os
    ''' A=normale con tagine e colori
    ''' </summary>
    ''' <param name="codicefornitore"></param>
    ''' <param name="origine"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function setTipoOrigineDaFornitore(codicefornitore As String, origine As Articolo.TipoModifica) As Articolo.CodiceTipoOrigineArticolo
        ' A Nothing or empty codicefornitore skips this block and gives R.
        If Not codicefornitore Is Nothing AndAlso Not codicefornitore = String.Empty Then
            ' Only the exact value "B" depends on origine: Ordine or PackingList give A, and any
            ' other TipoModifica gives B.
            If codicefornitore = "B" Then
                If origine = Articolo.TipoModifica.Ordine OrElse origine = Articolo.TipoModifica.PackingList Then
                    Return Articolo.CodiceTipoOrigineArticolo.A
                Else
                    Return Articolo.CodiceTipoOrigineArticolo.B
                End If
            Else
                ' Any other non-empty code gives N. For example, "X" with Ordine gives N, not A.
                Return Articolo.CodiceTipoOrigineArticolo.N
            End If
        End If

        Return Articolo.CodiceTipoOrigineArticolo.R
    End Function

    ''' Semplice: articoli senza gestione per negozio; Negozi: con gestione per negozio.
    Public Enum TipoGestione
        Semplice = 0
        Negozi = 1
    End Enum
    Public Delegate Sub ImportazioneInCorsoEventHandler(ByVal Avanzamento As Integer, ByVal Totale As Integer)
    Public Delegate Sub ImportazioneCompletataEventHandler()
    Public Event ImportazioneInCorso As ImportazioneInCorsoEventHandler
    Public Event ImportazioneCompletata As ImportazioneCompletataEventHandler

    '---------------MANAGER FUNCTION -------------------------------------------
    Public Sub New(apptipoGestione As TipoGestione)
        ' The fields are set before init runs, and typeGestioneArticoli cannot be changed after
        ' construction.
        Me.strChiave_Log = "ArticoloManager"
        Me.typeGestioneArticoli = apptipoGestione
        Me.lstArticoliPrezziAggiornati = New List(Of EtichettaArticolo)
        init()
    End Sub

    Private comCercaIdArticolo As Data.Common.DbCommand

    ''' <summary>
    ''' Builds a command that counts visible articles with a given IdArticolo and stores it in
    ''' comCercaIdArticolo.
    ''' </summary>
    Private Sub init()
        Dim stm1 As String
        Dim cli As Data.Common.DbCommand
        stm1 = " SELECT COUNT(*) AS Esiste" & _
               " FROM Articolo " & _
               " WHERE (IdArticolo = @IdArticolo)" & _
               " AND (Articolo.Stato=@StatoArticolo)"

        cli = MyCastDB.NuovoCommand(stm1)
        cli.Parameters.Add(MyCastDB.NuovoParametro("@IdArticolo", MyCastDB.tipiDati.Testo, 50))
        cli.Parameters.Add(MyCastDB.NuovoParametro("@StatoArticolo", MyCastDB.tipiDati.Testo, 10))
        ' Only @StatoArticolo gets a value here. @IdArticolo and a connection must be set on the
        ' stored command before it is executed.
        cli.Parameters("@StatoArticolo").Value = Articolo.StatoArticolo2String(Articolo.StatoArticolo.Visibile)

        comCercaIdArticolo = cli
    End Sub


    ''' <summary>
    ''' Articles are processed in list order. An exception stops the loop, and articles already
    ''' written by Nuovo remain written.
    ''' </summary>
    Public Sub importaDTArticoliServer(ByRef lstArticoli As List(Of Articolo))

        Try
            For Each drart In lstArticoli
                ' Each incoming article is looked up by its own IdArticolo, so a match means the
                ' same id, not the same code.
                Dim oldart As New Articolo(drart.IdArticolo)

                If oldart.Esiste(Articolo.StatoArticolo.Visibile) Then
                    ' Same id with the same code, size and colour counts as already imported and
                    ' is skipped without updating.
                    If oldart.Articolo = drart.Articolo And oldart.Taglia = drart.Taglia And _
                        oldart.Colore = drart.Colore Then
                        Continue For
                    Else
                        ' Same id with a different code, size or colour is only logged. The server
                        ' article is left unchanged and the loop continues.
                        fendalia.common.MyLog.SystemError("Articolo", "Errore nella Creazione Articolo Client a Server: articolo" & _
                            " già presente nel server e differente: articolo client:" & drart.Articolo & " taglia:" & drart.Taglia & _
                            " colore:" & drart.Colore & " ID:" & drart.IdArticolo & "; articolo server:" & oldart.Articolo & _
                            " taglia:" & oldart.Taglia & " colore:" & oldart.Colore & " ID:" & oldart.IdArticolo & " ")
                    End If
                Else
                    'creo l'articolo 
                    Dim artNuovoArticolo As New Articolo(New BarcodeManager.Barcode(drart.IdArticolo), _
                                                  drart.Articolo, _
                                                  drart.Taglia, _
                                                  drart.Colore, _
                                                  drart.Descrizione, _
                                                  drart.Gruppo, _
                                                  drart.Famiglia, _
                                                  drart.Sesso, _
                                                  drart.Linea, _
                                                  drart.Tipologia, _
                                                  drart.Continuativo, _
                                                  drart.Fascia, _
                                                  drart.Reparto, _
                                                  drart.Tema, _
                                                  drart.Occasione, _
                                                  drart.Costo, _
                                                  drart.Prezzo, _
                                                  Articolo.StatoArticolo.Visibile, _
                                                  Articolo.TipoArticolo.Intero, _
                                                  drart.Anno, _
                                                  drart.Azione, _
                                                  drart.Collezione, _
                                                  drart.Marchio, _
                                                  drart.NumStagione, _
                                                  drart.Prezzo1, _
                                                  drart.Prezzo2, _
                                                  drart.Prezzo3, _
                                                  drart.Prezzo4, _
                                                  drart.Prezzo5, _
                                                  drart.Stagione, _
                                                  drart.Uscita, _
                                                  drart.DataUltimoPrezzo, _
                                                  drart.AliquotaIva, _
                                                  Nothing, _
                                                  Nothing, _
                                                  Articolo.TipoModifica.Altro, _
                                                  drart.StatoPrezzoClient, _
                                                  drart.StampaInStagione, _
                                                  , , , , _
                                                  drart.Um)


                    ' AggiornaEsistenti is False, and the new article is created Visibile, Intero
                    ' and with TipoModifica.Altro. Its barcode is built from the incoming
                    ' IdArticolo.
                    Me.Nuovo(artNuovoArticolo, False)
                End If
            Next
        Catch ex1 As ArticoloException
            ' The ArticoloException is logged here but not attached to the exception thrown next,
            ' so callers see only the generic message.
            fendalia.common.MyLog.SystemError("Articolo", "Errore in importaDTArticoliServer", ex1)
            Throw New ArticoloException("Errore creazione articono in importaDTArticoliServer.")
        Catch ex As Exception
            fendalia.common.MyLog.SystemError("Articolo", "Errore in importaDTArticoliServer", ex)
            ' Any other exception is wrapped with the original as InnerException.
            Throw New Exception("Errore in importaDTArticoliServer.", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the article when CountArticolo is 0 and returns the result of scriviDB. Otherwise it
    ''' updates the article and returns True. confermaPrecedente is ByRef so aggiornaDB can pass a
    ''' confirmation choice back to the caller.
    ''' </summary>
    Public Function Nuovo(ByRef artNuovoArticolo As Articolo, Optional ByVal AggiornaEsistenti As Boolean = True, Optional ByVal chiediConfermaUtente As Boolean = False, _
                          Optional ByRef confermaPrecedente As Integer = -1) As Boolean
        Try


            ' CountArticolo decides between insert and update, so an article already in the table
            ' always goes through aggiornaDB.
            If artNuovoArticolo.CountArticolo = 0 Then
                'Articolo non esistente faccio la scrittura
                Return artNuovoArticolo.scriviDB(Me.typeGestioneArticoli, , AggiornaEsistenti, chiediConfermaUtente)
            Else
                ' When the id is empty, Esiste is called on the article before aggiornaDB, and its
                ' Boolean result is discarded.
                If artNuovoArticolo.IdArticolo = "" Then
                    artNuovoArticolo.Esiste(Articolo.StatoArticolo.Visibile)
                End If
                artNuovoArticolo.aggiornaDB(Me.typeGestioneArticoli, , AggiornaEsistenti, chiediConfermaUtente, confermaPrecedente, )
                Return True
            End If
        Catch ex As ArticoloException
            ' ArticoloException is logged as a warning under strChiave_Log and rethrown, so
            ' callers can still catch it by type.
            fendalia.common.MyLog.SystemWarnig(Me.strChiave_Log, "Errore nella creazione degli articoli", ex)
            Throw ex
        Catch ex As Exception
            ' Other exceptions are wrapped with the original kept as InnerException.
            Throw New Exception("Errore in ArticoliManager.Nuovo.", ex)
        End Try

    End Function

    '------------------------------------FINE MANAGER FUNCTION --------------------------------------

End Class
End Namespace
