' Looks up and saves store price lists kept in a header table, ListinoT, and a detail table,
' ListinoD. Each getRigaListino runs one SQL query. The query keeps active rows for a store and
' item that are valid at the given date and quantity, takes the single best one by priority and
' range order, and returns it as a RigaListinoPrezzi or Nothing. Each getPrezzo calls the matching
' getRigaListino and turns the row into an amount through Scontrino.CalcolaImporto. When no row
' matches and a configuration flag allows it, getPrezzo falls back to the item's own Prezzo in
' Articolo, with an optional price band. One overload of each pair takes an item ID, the other the
' five attributes Articolo, Taglia, Colore, Anno and Stagione, while the two save methods upsert a
' header or detail row and fill the same columns the lookups filter and sort on.
Imports System.Data.Common
Imports DorvoRio.fendalia.common

Namespace Manager
Public Class ListinoPrezziManager

    ''' <summary>
    ''' Key passed to MyLog.SystemError, so errors from the save methods are logged under this
    ''' class.
    ''' </summary>
    Private Const strChiave_Log As String = "ListinoPrezziManager"

    ''' <summary>
    ''' Restituisce la riga di listino prezzi che ha validità alla data di movimento e alla quantità indicata
    ''' </summary>
    ''' <param name="IDNegozio">Negozio per il quale calcolare il prezzo</param>
    ''' <param name="IDArticolo">Articolo da prezzare</param>
    ''' <param name="DataMovimento">Data/ora di competenza del prezzo</param>
    ''' <param name="QtaMovimento">Quantità del prodotto per cui calcolare il prezzo</param>
    ''' <returns>Riga di listino del prodotto o Nothing se non disponibile</returns>
    Public Shared Function getRigaListino(ByVal IDNegozio As String, ByVal IDArticolo As String, ByVal DataMovimento As Date, ByVal QtaMovimento As Decimal, Optional ByVal includiPromo As Boolean = False) As RigaListinoPrezzi
        ' Len returns 0 for Nothing as well as for an empty string, so a missing store or item ID
        ' returns Nothing without touching the database.
        If Len(IDNegozio) = 0 OrElse Len(IDArticolo) = 0 Then
            Return Nothing
        End If

        ' Declared outside the Try so the Finally block can close the reader whichever path the
        ' code takes.
        Dim dr As DbDataReader = Nothing
        Dim RiturnoListino As RigaListinoPrezzi = Nothing

        ' Any exception raised inside, including one while opening the connection, is caught and
        ' turns the result into Nothing.
        Try
            Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                ' NULL bounds become open ranges: a missing DaData counts as the earliest date, a
                ' missing AData as the latest, a missing DaQta as 0 and a missing AQta as 9999999,
                ' so a detail row saved without limits matches every date and quantity. Among
                ' matches, higher Priorita wins, then the latest start date, the earliest end
                ' date, the highest minimum quantity and the smallest maximum quantity, so the
                ' narrowest range is preferred. Example: for quantity 12 with equal priority and
                ' dates, a row for 10 to 50 beats a row for 1 to unbounded because its DaQta is
                ' higher.
                Dim comm As DbCommand = MyCastDB.NuovoCommand("SELECT TOP (1) Prezzo, ISNULL(Sconto,0) AS Sconto, ISNULL(Deduzione,0) AS Deduzione, ISNULL(LsD.Note,'') AS Note " & _
                                                              " FROM ListinoT AS LsT INNER JOIN ListinoD AS LsD ON LsT.IDListT = LsD.IDListT " & _
                                                              " WHERE (IDNegozio = @IDNegozio) AND (ISNULL(LsT.Attivo, 0) = 1) AND (ISNULL(LsD.Attivo, 0) = 1)" & _
                                                              "      AND (ISNULL(DaData, CONVERT(datetime, '1900-01-01', 102)) <= @data) AND (ISNULL(AData, CONVERT(datetime,'2999-12-31 23:59:59', 102)) >= @data)" & _
                                                              "      AND (IDArticolo = @IDArticolo) AND (ISNULL(DaQta,0) <= @qta) AND (ISNULL(AQta,9999999) >= @qta)" & _
                                                              IIf(Not includiPromo, " AND ISNULL(Promozione,0)= 0 ", "") & _
                                                              "ORDER BY Priorita DESC, DaData DESC, AData, DaQta DESC, AQta", conn)

                ' When includiPromo is False the query text above carries an extra filter, so rows
                ' of promotional lists (Promozione not 0) are never chosen; when True they compete
                ' on the same ordering.
                comm.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
                comm.Parameters.Add(MyCastDB.NuovoParametro("@IDArticolo", MyCastDB.tipiDati.Testo, 50))
                comm.Parameters.Add(MyCastDB.NuovoParametro("@data", MyCastDB.tipiDati.Data, 50))
                comm.Parameters.Add(MyCastDB.NuovoParametro("@qta", MyCastDB.tipiDati.Decimale, 50))

                comm.Parameters("@IDNegozio").Value = IDNegozio
                comm.Parameters("@IDArticolo").Value = IDArticolo
                comm.Parameters("@data").Value = DataMovimento
                comm.Parameters("@qta").Value = QtaMovimento

                dr = comm.ExecuteReader

                ' TOP (1) with the ORDER BY returns at most one row, so a single Read is enough;
                ' no row leaves the result as Nothing.
                If dr.Read Then
                    Dim prezzo As Decimal = dr.Item("Prezzo")
                    ' Sconto, Deduzione and Note are wrapped in ISNULL in the query, so these
                    ' conversions see 0 or an empty string instead of DBNull.
                    Dim sconto As Decimal = dr.Item("Sconto")
                    Dim deduzione As Decimal = dr.Item("Deduzione")
                    Dim note As String = dr.Item("Note")

                    ' The returned row carries the IDs passed in, not values read back from the
                    ' database.
                    RiturnoListino = New RigaListinoPrezzi(IDNegozio, IDArticolo, prezzo, sconto, deduzione, note)
                End If
            End Using
        Catch ex As Exception
            RiturnoListino = Nothing
        Finally
            ' Also closes the reader when a conversion failed after ExecuteReader had opened it.
            If Not dr Is Nothing AndAlso Not dr.IsClosed Then dr.Close()
        End Try

        Return RiturnoListino
    End Function

    ''' <summary>
    ''' Looks up the best list row first; fasciaPrezzo only matters in the fallback to the item's
    ''' base price, never when a list row is found. Returning Nothing from this Decimal function
    ''' yields 0, the same value as the no-price cases below.
    ''' </summary>
    Public Shared Function getPrezzo(ByVal IDNegozio As String, ByVal IDArticolo As String, ByVal DataMovimento As Date, ByVal QtaMovimento As Decimal, Optional ByVal includiPromo As Boolean = False, Optional fasciaPrezzo As Integer = 0) As Decimal
        If Len(IDNegozio) = 0 OrElse Len(IDArticolo) = 0 Then
            Return Nothing
        End If

        Dim RetPrezzo As Decimal

        Try
            Dim rigaListino As RigaListinoPrezzi = getRigaListino(IDNegozio, IDArticolo, DataMovimento, QtaMovimento, includiPromo)
            If Not rigaListino Is Nothing Then
                ' The row's price, discount and deduction go to Scontrino.CalcolaImporto together
                ' with 1 and "VEN", so the returned value is the computed amount rather than the
                ' raw Prezzo column.
                RetPrezzo = Scontrino.CalcolaImporto(1, rigaListino.Prezzo, rigaListino.Sconto, rigaListino.Deduzione, "VEN", False)

            ElseIf CFGManager.GetPrezzoAnagraficaDaListino = True Then
                'nel caso non trovi un prezzo valido nel listino ripiega sul prezzo base di anagrafica
                '**** QUESTO ELSEIF SERVIVA PER ALCUNI CLIENTI, MA SE NON PRESENTE NEL LISTINO DEVE DARE ERRORE ******

                Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                    ' Fallback: reads the base price straight from the item record by ID, on a new
                    ' connection.
                    Dim comm As DbCommand = MyCastDB.NuovoCommand("SELECT Prezzo FROM Articolo WHERE IDArticolo = @IDArticolo", conn)

                    comm.Parameters.Add(MyCastDB.NuovoParametro("@IDArticolo", MyCastDB.tipiDati.Testo, 50))
                    comm.Parameters("@IDArticolo").Value = IDArticolo

                    ' ExecuteScalar returns Nothing when no item row exists, and RetPrezzo then
                    ' keeps its default 0; when the value does not parse, TryParse itself sets
                    ' RetPrezzo to 0.
                    Dim objPrezzo As Object = comm.ExecuteScalar

                    'Applicazione o meno del prezzo della fascia, in caso di listini futuri per gestirne un utilizzo globale
                    If Not objPrezzo Is Nothing AndAlso Decimal.TryParse(objPrezzo, RetPrezzo) Then
                        ' A nonzero fasciaPrezzo up to 5 is appended to the column name, so 3
                        ' reads column Prezzo3 of the same item; the default 0 keeps the base
                        ' price. The same command and its bound @IDArticolo parameter are reused
                        ' with the new text.
                        If fasciaPrezzo <> 0 AndAlso fasciaPrezzo <= 5 Then

                            Dim mRetPrezzo As Decimal
                            comm.CommandText = "SELECT Prezzo" & fasciaPrezzo & " FROM Articolo WHERE IDArticolo = @IDArticolo"
                            objPrezzo = comm.ExecuteScalar

                            'Determina se il valore è decimale o percentuale
                            If Not objPrezzo Is Nothing AndAlso Decimal.TryParse(objPrezzo, mRetPrezzo) Then
                                ' The band value is read three ways. A positive value replaces the
                                ' base price outright. A value above -1 and not above 0 is a
                                ' fraction turned into a percentage, e.g. -0.15 passes 15, and 0
                                ' passes 0. A value of -1 or less passes its magnitude, e.g. -20
                                ' passes 20. Both negative cases put the number in the same
                                ' argument position of Scontrino.CalcolaImporto, applied to the
                                ' base price.
                                If mRetPrezzo <= 0 Then
                                    If Math.Abs(mRetPrezzo) < 1 Then
                                        'Percentuale
                                        RetPrezzo = Scontrino.CalcolaImporto(1, RetPrezzo, Math.Abs(mRetPrezzo) * 100, 0, "VEN", False)
                                    Else
                                        'Deduzione
                                        RetPrezzo = Scontrino.CalcolaImporto(1, RetPrezzo, Math.Abs(mRetPrezzo), 0, "VEN", False)
                                    End If
                                Else
                                    'Il prezzo è decimale
                                    RetPrezzo = mRetPrezzo
                                End If
                            End If
                        End If
                    End If
                End Using
            Else
                ' No list row and the fallback switched off in configuration: the price is 0.
                RetPrezzo = 0
            End If
        Catch ex As Exception
            ' Any exception yields 0, because Nothing converts to 0 for Decimal, the same result
            ' as a missing price.
            RetPrezzo = Nothing
        End Try

        Return RetPrezzo
    End Function

    ''' <summary>
    ''' Restituisce la riga di listino prezzi che ha validità alla data ed alla quantità indicate e per la matricola completa indicata
    ''' </summary>
    ''' <param name="IDNegozio">Negozio per cui recuiperare il listino</param>
    ''' <param name="Articolo">Parte univoca del codice articolo</param>
    ''' <param name="Taglia">Taglia</param>
    ''' <param name="Colore">Colore</param>
    ''' <param name="Anno">Anno</param>
    ''' <param name="Stagione">Stagione</param>
    ''' <param name="DataMovimento">Data di validità del prezzo</param>
    ''' <param name="QtaMovimento">Quantità per cui validare il prezzo</param>
    ''' <returns>Oggetto che rappresenta la riga di listino</returns>
    Public Shared Function getRigaListino(ByVal IDNegozio As String, ByVal Articolo As String, ByVal Taglia As String, ByVal Colore As String, ByVal Anno As String, ByVal Stagione As String, ByVal DataMovimento As Date, ByVal QtaMovimento As Decimal, Optional ByVal includiPromo As Boolean = False) As RigaListinoPrezzi
        ' All six identifying values must be non-empty; Len of Nothing is 0, so any missing part
        ' returns Nothing before a connection is opened.
        If Len(IDNegozio) = 0 OrElse Len(Articolo) = 0 OrElse Len(Taglia) = 0 OrElse Len(Colore) = 0 OrElse Len(Anno) = 0 OrElse Len(Stagione) = 0 Then
            Return Nothing
        End If

        Dim dr As DbDataReader = Nothing
        Dim RiturnoListino As RigaListinoPrezzi = Nothing

        ' Unlike the ID overload, the connection is opened outside the Try, so a failure to
        ' connect propagates to the caller instead of becoming Nothing.
        Using conn As DbConnection = SQLDatabase.getNewOpenConnection
            Try
                ' Same filters, promo switch and ordering as the ID overload, but the item is
                ' matched through a join on Articolo by its five attribute columns, and the
                ' matched row's IDArticolo is read back with the price.
                Dim comm As DbCommand = MyCastDB.NuovoCommand("SELECT TOP (1) Art. IDArticolo, LsD.Prezzo, ISNULL(Sconto,0) AS Sconto, ISNULL(Deduzione,0) AS Deduzione, ISNULL(LsD.Note,'') AS Note " & _
                                                              " FROM ListinoT AS LsT INNER JOIN ListinoD AS LsD ON LsT.IDListT = LsD.IDListT INNER JOIN Articolo AS Art ON LsD.IDArticolo = Art.IDArticolo " & _
                                                              " WHERE (IDNegozio = @IDNegozio) AND (ISNULL(LsT.Attivo, 0) = 1) AND (ISNULL(LsD.Attivo, 0) = 1)" & _
                                                              "      AND (ISNULL(DaData, CONVERT(datetime, '1900-01-01', 102)) <= @data) AND (ISNULL(AData, CONVERT(datetime,'2999-12-31 23:59:59', 102)) >= @data)" & _
                                                              "      AND (Art.Articolo= @Articolo) AND (Art.Taglia=@Taglia) AND (Art.Colore=@Colore) AND (Art.Anno=@Anno) AND (Art.Stagione=@Stagione)" & _
                                                              "      AND (ISNULL(DaQta,0) <= @qta) AND (ISNULL(AQta,9999999) >= @qta)" & _
                                                              IIf(Not includiPromo, " AND ISNULL(Promozione,0)= 0 ", "") & _
                                                              "ORDER BY Priorita DESC, DaData DESC, AData, DaQta DESC, AQta", conn)

                comm.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
                comm.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", MyCastDB.tipiDati.Testo, 50))
                comm.Parameters.Add(MyCastDB.NuovoParametro("@Taglia", MyCastDB.tipiDati.Testo, 5))
                comm.Parameters.Add(MyCastDB.NuovoParametro("@Colore", MyCastDB.tipiDati.Testo, 5))
                comm.Parameters.Add(MyCastDB.NuovoParametro("@Anno", MyCastDB.tipiDati.Testo, 5))
                comm.Parameters.Add(MyCastDB.NuovoParametro("@Stagione", MyCastDB.tipiDati.Testo, 5))
                comm.Parameters.Add(MyCastDB.NuovoParametro("@data", MyCastDB.tipiDati.Data, 50))
                comm.Parameters.Add(MyCastDB.NuovoParametro("@qta", MyCastDB.tipiDati.Decimale, 50))

                comm.Parameters("@IDNegozio").Value = IDNegozio
                comm.Parameters("@Articolo").Value = Articolo
                comm.Parameters("@Taglia").Value = Taglia
                comm.Parameters("@Colore").Value = Colore
                comm.Parameters("@Anno").Value = Anno
                comm.Parameters("@Stagione").Value = Stagione
                comm.Parameters("@data").Value = DataMovimento
                comm.Parameters("@qta").Value = QtaMovimento

                dr = comm.ExecuteReader

                If dr.Read Then
                    ' The item ID comes from the database here, so the returned row names the
                    ' resolved item rather than an input value.
                    Dim IDArticolo As String = dr.Item("IDArticolo")
                    Dim prezzo As Decimal = dr.Item("Prezzo")
                    Dim sconto As Decimal = dr.Item("Sconto")
                    Dim deduzione As Decimal = dr.Item("Deduzione")
                    Dim note As String = dr.Item("Note")

                    RiturnoListino = New RigaListinoPrezzi(IDNegozio, IDArticolo, prezzo, sconto, deduzione, note)
                End If

                ' Closing and clearing the reader here leaves the Finally block nothing to close
                ' on the normal path.
                dr.Close()
                dr = Nothing

            Catch ex As Exception
                RiturnoListino = Nothing
            Finally
                If Not dr Is Nothing AndAlso Not dr.IsClosed Then dr.Close()
            End Try
        End Using

        Return RiturnoListino
    End Function

    ''' <summary>
    ''' Attribute-based twin of the ID getPrezzo: same list-row, fallback and band rules. The
    ''' fallback and band reads match Articolo, Taglia, Colore, Anno and Stagione instead of an ID.
    ''' </summary>
    Public Shared Function getPrezzo(ByVal IDNegozio As String, ByVal Articolo As String, ByVal Taglia As String, ByVal Colore As String, ByVal Anno As String, ByVal Stagione As String, ByVal DataMovimento As Date, ByVal QtaMovimento As Decimal, Optional ByVal includiPromo As Boolean = False, Optional fasciaPrezzo As Integer = 0) As Decimal
        Dim RetPrezzo As Decimal

        If Len(IDNegozio) = 0 OrElse Len(Articolo) = 0 OrElse Len(Taglia) = 0 OrElse Len(Colore) = 0 OrElse Len(Anno) = 0 OrElse Len(Stagione) = 0 Then
            Return Nothing
        End If

        Try
            Dim rigaListino As RigaListinoPrezzi = getRigaListino(IDNegozio, Articolo, Taglia, Colore, Anno, Stagione, DataMovimento, QtaMovimento, includiPromo)
            If Not rigaListino Is Nothing Then
                RetPrezzo = Scontrino.CalcolaImporto(1, rigaListino.Prezzo, rigaListino.Sconto, rigaListino.Deduzione, "VEN", False)
            ElseIf CFGManager.GetPrezzoAnagraficaDaListino = True Then
                'nel caso non trovi un prezzo valido nel listino ripiega sul prezzo base di anagrafica
                '**** QUESTO ELSEIF SERVIVA PER ALCUNI CLIENTI, MA SE NON PRESENTE NEL LISTINO DEVE DARE ERRORE ******

                Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                    ' If several item records share these attributes, ExecuteScalar returns the
                    ' first column of the first row returned, and no ORDER BY fixes which one that
                    ' is.
                    Dim comm As DbCommand = MyCastDB.NuovoCommand("SELECT Prezzo FROM Articolo WHERE (Articolo= @Articolo) AND (Taglia=@Taglia) AND (Colore=@Colore) AND (Anno=@Anno) AND (Stagione=@Stagione)", conn)

                    comm.Parameters.Add(MyCastDB.NuovoParametro("@Articolo", MyCastDB.tipiDati.Testo, 50))
                    comm.Parameters.Add(MyCastDB.NuovoParametro("@Taglia", MyCastDB.tipiDati.Testo, 5))
                    comm.Parameters.Add(MyCastDB.NuovoParametro("@Colore", MyCastDB.tipiDati.Testo, 5))
                    comm.Parameters.Add(MyCastDB.NuovoParametro("@Anno", MyCastDB.tipiDati.Testo, 5))
                    comm.Parameters.Add(MyCastDB.NuovoParametro("@Stagione", MyCastDB.tipiDati.Testo, 5))

                    comm.Parameters("@Articolo").Value = Articolo
                    comm.Parameters("@Taglia").Value = Taglia
                    comm.Parameters("@Colore").Value = Colore
                    comm.Parameters("@Anno").Value = Anno
                    comm.Parameters("@Stagione").Value = Stagione

                    Dim objPrezzo As Object = comm.ExecuteScalar
                    'Applicazione o meno del prezzo della fascia, in caso di listini futuri per gestirne un utilizzo globale
                    If Not objPrezzo Is Nothing AndAlso Decimal.TryParse(objPrezzo, RetPrezzo) Then
                        If fasciaPrezzo <> 0 AndAlso fasciaPrezzo <= 5 Then

                            Dim mRetPrezzo As Decimal
                            ' Band column chosen as in the ID overload, e.g. fasciaPrezzo 2 reads
                            ' Prezzo2; the five attribute parameters bound above are reused.
                            comm.CommandText = "SELECT Prezzo" & fasciaPrezzo & " FROM Articolo WHERE (Articolo= @Articolo) AND (Taglia=@Taglia) AND (Colore=@Colore) AND (Anno=@Anno) AND (Stagione=@Stagione)"
                            objPrezzo = comm.ExecuteScalar

                            'Determina se il valore è decimale o percentuale
                            If Not objPrezzo Is Nothing AndAlso Decimal.TryParse(objPrezzo, mRetPrezzo) Then
                                ' Same reading of the band value as the ID overload: positive
                                ' replaces the price, above -1 is a fraction scaled by 100, and -1
                                ' or below passes its magnitude.
                                If mRetPrezzo <= 0 Then
                                    If Math.Abs(mRetPrezzo) < 1 Then
                                        'Percentuale
                                        RetPrezzo = Scontrino.CalcolaImporto(1, RetPrezzo, Math.Abs(mRetPrezzo) * 100, 0, "VEN", False)
                                    Else
                                        'Deduzione
                                        RetPrezzo = Scontrino.CalcolaImporto(1, RetPrezzo, Math.Abs(mRetPrezzo), 0, "VEN", False)
                                    End If
                                Else
                                    'Il prezzo è decimale
                                    RetPrezzo = mRetPrezzo
                                End If
                            End If
                        End If
                    End If
                End Using
            Else
                ' No list row and no configured fallback gives 0.
                RetPrezzo = 0
            End If
        Catch ex As Exception
            ' An exception also gives 0, as Nothing converts to 0 for Decimal.
            RetPrezzo = Nothing
        End Try

        Return RetPrezzo
    End Function

    ''' <summary>
    ''' Saves a price-list header by trying an UPDATE on IDListT and, when no row was updated,
    ''' inserting one with the caller's ID; returns True when either statement touched a row. Any
    ''' exception is logged and rethrown wrapped with the ID, so False comes back only when the
    ''' INSERT affects no row.
    ''' </summary>
    Public Shared Function salvaListinoPrezziT(ByVal ID As Long, ByVal IDNegozio As String, ByVal Nome As String, ByVal DaData As Nullable(Of Date), ByVal AData As Nullable(Of Date), ByVal Attivo As Boolean, ByVal Promozione As Boolean, ByVal Priorita As Nullable(Of Long), ByVal Note As String) As Boolean
        Dim esito As Boolean = False

        Try
            Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                Try
                    ' The command is created without a connection; conn is attached just before
                    ' execution.
                    Dim comm As DbCommand = MyCastDB.NuovoCommand("UPDATE ListinoT " & _
                                                                  " SET IDNegozio = @IDNegozio, Nome = @Nome, DaData = @DaData, AData = @AData, " & _
                                                                  " Attivo = @Attivo, Promozione = @Promozione, Priorita = @Priorita, Note = @Note, DataMod = @Data, UserMod = @User " & _
                                                                  " WHERE IDListT= @ID")

                    comm.Parameters.Add(MyCastDB.NuovoParametro("@IDNegozio", MyCastDB.tipiDati.Testo, 10))
                    comm.Parameters.Add(MyCastDB.NuovoParametro("@Nome", MyCastDB.tipiDati.Testo, 50))
                    comm.Parameters.Add(MyCastDB.NuovoParametro("@DaData", MyCastDB.tipiDati.Data, 50))
                    comm.Parameters.Add(MyCastDB.NuovoParametro("@AData", MyCastDB.tipiDati.Data, 50))
                    comm.Parameters.Add(MyCastDB.NuovoParametro("@Attivo", MyCastDB.tipiDati.Intero, 50))
                    comm.Parameters.Add(MyCastDB.NuovoParametro("@Promozione", MyCastDB.tipiDati.Intero, 50))
                    comm.Parameters.Add(MyCastDB.NuovoParametro("@Priorita", MyCastDB.tipiDati.Intero, 50))
                    comm.Parameters.Add(MyCastDB.NuovoParametro("@Note", MyCastDB.tipiDati.Testo, 250))
                    comm.Parameters.Add(MyCastDB.NuovoParametro("@User", MyCastDB.tipiDati.Testo, 50))
                    comm.Parameters.Add(MyCastDB.NuovoParametro("@Data", MyCastDB.tipiDati.Data, 50))
                    comm.Parameters.Add(MyCastDB.NuovoParametro("@ID", MyCastDB.tipiDati.Intero, 50))

                    comm.Parameters("@IDNegozio").Value = IDNegozio
                    ' Values without content are written as DBNull through the Functions helpers;
                    ' the lookup queries treat a NULL DaData or AData as an open date bound.
                    comm.Parameters("@Nome").Value = Functions.NullString2DBNull(Nome)
                    comm.Parameters("@DaData").Value = Functions.NullDate2DBNull(DaData)
                    comm.Parameters("@AData").Value = Functions.NullDate2DBNull(AData)
                    ' Booleans go into integer-typed parameters; the lookups keep a header only
                    ' when Attivo is 1 and, unless promotions are included, when Promozione is 0.
                    comm.Parameters("@Attivo").Value = Attivo
                    comm.Parameters("@Promozione").Value = Promozione
                    comm.Parameters("@Priorita").Value = Functions.NullLong2DBNull(Priorita)
                    comm.Parameters("@Note").Value = Functions.NullString2DBNull(Note)
                    ' The same timestamp and user fill DataMod and UserMod in the UPDATE and,
                    ' through the same parameters, DataIns and UserIns in the INSERT.
                    comm.Parameters("@Data").Value = Now
                    comm.Parameters("@User").Value = CurrentUser.GetInstance.Nome
                    comm.Parameters("@ID").Value = ID

                    comm.Connection = conn

                    ' Zero affected rows means no header with this ID exists; changing CommandText
                    ' keeps the parameter collection, so the INSERT reuses every value already
                    ' bound.
                    If comm.ExecuteNonQuery = 0 Then
                        comm.CommandText = "INSERT INTO ListinoT " & _
                                           " (IDListT, IDNegozio,Nome,DaData,AData,Attivo,Promozione,Priorita,Note,DataIns,UserIns) " & _
                                           " VALUES(@ID, @IDNegozio, @Nome, @DaData, @AData, @Attivo, @Promozione, @Priorita, @Note, @Data, @User)"
                        esito = comm.ExecuteNonQuery > 0
                    Else
                        esito = True
                    End If
                Catch ex As Exception
                    Throw ex
                End Try
            End Using
        Catch ex As Exception
            esito = False
            ' The error is logged under strChiave_Log and then thrown again, wrapped with the
            ' header ID and the original message.
            MyLog.SystemError(strChiave_Log, "Eccezione nell'aggiornamento/inserimento della testata listino " & ID, ex)
            Throw New Exception("Eccezione nell'aggiornamento/inserimento della testata listino " & ID & ": " & ex.Message, ex)
        End Try

        Return esito
    End Function

    ''' <summary>
    ''' Upserts one detail row the same way as salvaListinoPrezziT: UPDATE by IDListD, INSERT with
    ''' the caller's ID when nothing was updated, and log and rethrow on error.
    ''' </summary>
    Public Shared Function salvaListinoPrezziD(ByVal IDListD As Long, ByVal IDListT As Long, ByVal IDArticolo As String, ByVal Prezzo As Decimal, ByVal Sconto As Nullable(Of Decimal), ByVal Deduzione As Nullable(Of Decimal), ByVal DaQta As Nullable(Of Decimal), ByVal AQta As Nullable(Of Decimal), ByVal Attivo As Boolean, ByVal Note As String) As Boolean
        Dim esito As Boolean = False

        Try
            Using conn As DbConnection = SQLDatabase.getNewOpenConnection
                Try
                    Dim comm As DbCommand = MyCastDB.NuovoCommand("UPDATE ListinoD " & _
                                                                  " SET IDListT = @IDListT, IDArticolo = @IDArticolo, Prezzo = @Prezzo, Sconto = @Sconto, Deduzione = @Deduzione, " & _
                                                                  " DaQta = @DaQta, AQta = @AQta, Attivo = @Attivo, Note = @Note, DataMod = @Data, UserMod = @User " & _
                                                                  " WHERE IDListD = @IDListD")

                    comm.Parameters.Add(MyCastDB.NuovoParametro("@IDListT", MyCastDB.tipiDati.Intero, 50))
                    comm.Parameters.Add(MyCastDB.NuovoParametro("@IDArticolo", MyCastDB.tipiDati.Testo, 50))
                    comm.Parameters.Add(MyCastDB.NuovoParametro("@Prezzo", MyCastDB.tipiDati.Decimale, 50))
                    comm.Parameters.Add(MyCastDB.NuovoParametro("@Sconto", MyCastDB.tipiDati.Decimale, 50))
                    comm.Parameters.Add(MyCastDB.NuovoParametro("@Deduzione", MyCastDB.tipiDati.Decimale, 50))
                    comm.Parameters.Add(MyCastDB.NuovoParametro("@DaQta", MyCastDB.tipiDati.Decimale, 50))
                    comm.Parameters.Add(MyCastDB.NuovoParametro("@AQta", MyCastDB.tipiDati.Decimale, 50))
                    comm.Parameters.Add(MyCastDB.NuovoParametro("@Attivo", MyCastDB.tipiDati.Intero, 50))
                    comm.Parameters.Add(MyCastDB.NuovoParametro("@Note", MyCastDB.tipiDati.Testo, 250))
                    comm.Parameters.Add(MyCastDB.NuovoParametro("@User", MyCastDB.tipiDati.Testo, 50))
                    comm.Parameters.Add(MyCastDB.NuovoParametro("@Data", MyCastDB.tipiDati.Data, 50))
                    comm.Parameters.Add(MyCastDB.NuovoParametro("@IDListD", MyCastDB.tipiDati.Intero, 50))

                    comm.Parameters("@IDListT").Value = IDListT
                    comm.Parameters("@IDArticolo").Value = IDArticolo
                    comm.Parameters("@Prezzo").Value = Prezzo
                    ' Missing discount, deduction and quantity bounds are stored as DBNull; the
                    ' lookup queries then read them as 0 discount, 0 deduction, a minimum of 0 and
                    ' a maximum of 9999999.
                    comm.Parameters("@Sconto").Value = Functions.NullDec2DBNull(Sconto)
                    comm.Parameters("@Deduzione").Value = Functions.NullDec2DBNull(Deduzione)
                    comm.Parameters("@DaQta").Value = Functions.NullDec2DBNull(DaQta)
                    comm.Parameters("@AQta").Value = Functions.NullDec2DBNull(AQta)
                    ' Attivo must be 1 on both this row and its header for getRigaListino to pick
                    ' the row.
                    comm.Parameters("@Attivo").Value = Attivo
                    comm.Parameters("@Note").Value = Functions.NullString2DBNull(Note)
                    comm.Parameters("@Data").Value = Now
                    comm.Parameters("@User").Value = CurrentUser.GetInstance.Nome
                    comm.Parameters("@IDListD").Value = IDListD

                    comm.Connection = conn

                    ' No row with this IDListD: insert it with the already bound parameters, so
                    ' the timestamp and user become the insertion data.
                    If comm.ExecuteNonQuery = 0 Then
                        comm.CommandText = "INSERT INTO ListinoD " & _
                                           " (IDListD,IDListT,IDArticolo,Prezzo,Sconto,Deduzione,DaQta,AQta,Attivo,Note,DataIns,UserIns) " & _
                                           " VALUES (@IDListD,@IDListT,@IDArticolo,@Prezzo,@Sconto,@Deduzione,@DaQta,@AQta,@Attivo,@Note,@Data,@User)"
                        esito = comm.ExecuteNonQuery > 0
                    Else
                        esito = True
                    End If
                Catch ex As Exception
                    Throw ex
                End Try

            End Using
        Catch ex As Exception
            esito = False
            ' Logged with the detail row ID, then rethrown wrapped with that ID and the original
            ' message.
            MyLog.SystemError(strChiave_Log, "Eccezione nell'aggiornamento/inserimento della riga listino " & IDListD, ex)
            Throw New Exception("Eccezione nell'aggiornamento/inserimento della riga listino " & IDListD & ": " & ex.Message, ex)
        End Try

        Return esito
    End Function

End Class
End Namespace
